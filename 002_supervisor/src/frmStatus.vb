''' <summary>
''' Fills the dgvStatus grid with a fixed table of two-character hexadecimal status codes and their
''' English messages when the form loads. The table lives in a private string array sized 16 by 3
''' and is rebuilt on each Load. Each table row is copied into a reusable row buffer and added to
''' the grid only if it has a code, so the grid shows the entries in the order they are written, not
''' sorted by code.
''' </summary>
Public Class frmStatus
    ''' <summary>
    ''' Column 0 holds the status code and column 1 its message.
    ''' </summary>
    Private Statusmeldung(15, 2) As String

    Private Sub frmStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' GetUpperBound(1) is 2, so this yields 3 columns.
        Dim str_Anzahl_Spalten As Integer = Statusmeldung.GetUpperBound(1) + 1


        Dim row(str_Anzahl_Spalten) As String

        ' Codes are stored as text exactly as they appear, for example "0A" rather than a number.
        Statusmeldung(0, 0) = "00"
        Statusmeldung(0, 1) = "The command has been executed without error."

        Statusmeldung(1, 0) = "01"
        Statusmeldung(1, 1) = "Battery low on transponder."

        Statusmeldung(2, 0) = "02"
        Statusmeldung(2, 1) = "Switch-on message, reset has been executed."

        Statusmeldung(3, 0) = "04"
        Statusmeldung(3, 1) = "Incorrect/Incomplete command or parameter not valid."

        Statusmeldung(4, 0) = "40"
        Statusmeldung(4, 1) = "Incorrect/Incomplete telegram length."

        Statusmeldung(5, 0) = "05"
        Statusmeldung(5, 1) = "No data carrier in the detection range."

        Statusmeldung(6, 0) = "06"
        Statusmeldung(6, 1) = "Hardware error."

        Statusmeldung(7, 0) = "07"
        Statusmeldung(7, 1) = "Internal device error."

        Statusmeldung(8, 0) = "09"
        Statusmeldung(8, 1) = "The parametrized data carrier type is not compatible with connected read head."

        Statusmeldung(9, 0) = "0A"
        Statusmeldung(9, 1) = "Several tags with similar EPC in detection range (UHF)."

        Statusmeldung(10, 0) = "0B"
        Statusmeldung(10, 1) = "Indicates the output of additional information."

        Statusmeldung(11, 0) = "0E"
        Statusmeldung(11, 1) = "Buffer overflow."

        Statusmeldung(12, 0) = "0F"
        Statusmeldung(12, 1) = "Indicates the end of an output in the multiframe protocol."

        Statusmeldung(13, 0) = "FF"
        Statusmeldung(13, 1) = "Command confirmed and currently executed."

        With dgvStatus
            ' The loop runs i from 0 to 14. Entries 0 to 13 are filled. Entry 14 has no code and
            ' is dropped by the Nothing check below.
            For i As Integer = 0 To Statusmeldung.GetUpperBound(0) - 1
                For k As Integer = 0 To str_Anzahl_Spalten - 1
                    row(k) = Statusmeldung(i, k)
                Next
                If Statusmeldung(i, 0) IsNot Nothing Then
                    .Rows.Add(row)
                End If
            Next
        End With
    End Sub
End Class
