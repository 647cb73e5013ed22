''' <summary>
''' Shows a help grid with one operation, direct sending of a telegram, and a multi-line description
''' with example telegrams. The description is copied from a local 2 by 3 array into a row buffer
''' and added to dgvInfo. The row's height is then set by measuring the wrapped text against the
''' column width.
''' </summary>
Public Class frmValue

    Private Sub frmValues_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only row 0 is filled, and the loop below stops at index 0, so exactly one grid row is
        ' added.
        Dim Standardoperationen(1, 2) As String
        Dim str_Anzahl_Spalten As Integer = Standardoperationen.GetUpperBound(1) + 1
        Dim row(str_Anzahl_Spalten) As String
        Standardoperationen(0, 0) = "Direct send telegramm"
        ' Each example is a sequence of dot-separated hexadecimal bytes, with vbCrLf separating
        ' the lines.
        Standardoperationen(0, 1) = "For further commands see IDENTControl manual" & vbCrLf & _
                                        "Examples for channel 1:" & vbCrLf & _
                                        ".00.04.02.02 - quit command" & vbCrLf & _
                                        ".00.04.01.02 - single read fixcode" & vbCrLf & _
                                        ".00.04.1D.02 - enhanced read fixcode" & vbCrLf & _
                                        ".00.06.10.12.00.01 - single read words (Num=1, Addr=1)" & vbCrLf & _
                                        ".00.06.19.52.00.01 - enhanced read words (Num=5, Addr=1)" & vbCrLf & _
                                        ".00.0A.40.12.00.00.11.22.33.44 - single write words (Num=1, Addr=0, Data=11.22.33.44)"

        With dgvInfo
            For i As Integer = 0 To Standardoperationen.GetUpperBound(0) - 1
                For k As Integer = 0 To str_Anzahl_Spalten - 1
                    row(k) = Standardoperationen(i, k)
                Next
                .Rows.Add(row)
                ' Mono does not grow the added row to its text wrapped in the column, as AutoSizeRowsMode asks and Windows does.
                .Rows(i).Height = TextRenderer.MeasureText(row(1), .DefaultCellStyle.Font, New Size(clmninfo.Width - 4, 0), TextFormatFlags.WordBreak).Height + 6
            Next
        End With
    End Sub
End Class
