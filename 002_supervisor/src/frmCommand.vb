''' <summary>
''' Fills a grid with a fixed table of 33 reader commands when the form loads. Load writes each
''' entry into the two-dimensional field as a dotted code, a two-letter mnemonic and a description.
''' It then copies the table into dgvCommand row by row in index order, reusing one string buffer
''' for every row. Nothing else in the class reads or changes the table.
''' </summary>
Public Class frmCommand
    ''' <summary>
    ''' The table has 33 rows (0 to 32) and 3 columns: column 0 holds the dotted code, column 1 the
    ''' two-letter mnemonic and column 2 the description. The row order here is the row order shown
    ''' in the grid.
    ''' </summary>
    Private Befehlscode(32, 2) As String


    Private Sub frmCommand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i, j As Integer
        Dim dgvRows() As String
        ' GetUpperBound(1) is 2 for the column dimension, so iRows is 3, the number of values in
        ' each row.
        Dim iRows As Integer = Befehlscode.GetUpperBound(1) + 1 'counts number of columns

        ' An upper bound of iRows gives four slots, indexes 0 to 3, and the inner loop writes only
        ' indexes 0 to 2.
        ReDim dgvRows(iRows)
        ' Every entry keeps the same layout: code, then mnemonic, then description. To add a
        ' command, raise the first bound of the field above 32 and add three assignments here; the
        ' loop below picks up the new bound by itself.
        Befehlscode(0, 0) = ".01"
        Befehlscode(0, 1) = "SF"
        Befehlscode(0, 2) = "single read fixcode"
        Befehlscode(1, 0) = ".1D"
        Befehlscode(1, 1) = "EF"
        Befehlscode(1, 2) = "enhanced read fixcode"
        Befehlscode(2, 0) = ".0A"
        Befehlscode(2, 1) = "SS"
        Befehlscode(2, 2) = "single read special fixcode"
        Befehlscode(3, 0) = ".71"
        Befehlscode(3, 1) = "ES"
        Befehlscode(3, 2) = "enhanced read special fixcode"
        Befehlscode(4, 0) = ".0D"
        Befehlscode(4, 1) = "SP"
        Befehlscode(4, 2) = "single write special fixcode"
        Befehlscode(5, 0) = ".75"
        Befehlscode(5, 1) = "EP"
        Befehlscode(5, 2) = "enhanced write special fixcode"
        Befehlscode(6, 0) = ".10"
        Befehlscode(6, 1) = "SR"
        Befehlscode(6, 2) = "single read words"
        Befehlscode(7, 0) = ".19"
        Befehlscode(7, 1) = "ER"
        Befehlscode(7, 2) = "enhanced read words"
        Befehlscode(8, 0) = ".40"
        Befehlscode(8, 1) = "SW"
        Befehlscode(8, 2) = "single write words"
        Befehlscode(9, 0) = ".1A"
        Befehlscode(9, 1) = "EW"
        Befehlscode(9, 2) = "enhanced write words"
        Befehlscode(10, 0) = ".04"
        Befehlscode(10, 1) = "CT"
        Befehlscode(10, 2) = "change tag"
        Befehlscode(11, 0) = ".BD"
        Befehlscode(11, 1) = "IV"
        Befehlscode(11, 2) = "inventory"
        Befehlscode(12, 0) = ".17"
        Befehlscode(12, 1) = "CS"
        Befehlscode(12, 2) = "configration store"
        Befehlscode(13, 0) = ".16"
        Befehlscode(13, 1) = "RS"
        Befehlscode(13, 2) = "reset"
        Befehlscode(14, 0) = ".9B"
        Befehlscode(14, 1) = "MM"
        Befehlscode(14, 2) = "set multiplexed mode"
        Befehlscode(15, 0) = ".9C"
        Befehlscode(15, 1) = "TM"
        Befehlscode(15, 2) = "set triggermode"
        Befehlscode(16, 0) = ".18"
        Befehlscode(16, 1) = "PM"
        Befehlscode(16, 2) = "set password mode"
        Befehlscode(17, 0) = ".41"
        Befehlscode(17, 1) = "PC"
        Befehlscode(17, 2) = "change password"
        Befehlscode(18, 0) = ".42"
        Befehlscode(18, 1) = "PS"
        Befehlscode(18, 2) = "set password"
        Befehlscode(19, 0) = ".61"
        Befehlscode(19, 1) = "SG"
        Befehlscode(19, 2) = "single get configuration"
        Befehlscode(20, 0) = ".68"
        Befehlscode(20, 1) = "EG"
        Befehlscode(20, 2) = "enhanced get configuration"
        Befehlscode(21, 0) = ".12"
        Befehlscode(21, 1) = "SC"
        Befehlscode(21, 2) = "single write configuration"
        Befehlscode(22, 0) = ".66"
        Befehlscode(22, 1) = "EC"
        Befehlscode(22, 2) = "enhanced write configuration"
        Befehlscode(23, 0) = ".1F"
        Befehlscode(23, 1) = "SX"
        Befehlscode(23, 2) = "single write fixcode"
        Befehlscode(24, 0) = ".24"
        Befehlscode(24, 1) = "EX"
        Befehlscode(24, 2) = "enhanced write fixcode"
        Befehlscode(25, 0) = ".6B"
        Befehlscode(25, 1) = "SI"
        Befehlscode(25, 2) = "initialize datacarrier"
        Befehlscode(26, 0) = ".47"
        Befehlscode(26, 1) = "SL"
        Befehlscode(26, 2) = "single write words with lock"
        Befehlscode(27, 0) = ".48"
        Befehlscode(27, 1) = "EL"
        Befehlscode(27, 2) = "enhanced write words with lock"
        Befehlscode(28, 0) = ".BC"
        Befehlscode(28, 1) = "TI"
        Befehlscode(28, 2) = "set tag ID code"
        Befehlscode(29, 0) = ".BE"
        Befehlscode(29, 1) = "RP"
        Befehlscode(29, 2) = "read parameter"
        Befehlscode(30, 0) = ".BF"
        Befehlscode(30, 1) = "WP"
        Befehlscode(30, 2) = "write parameter"
        Befehlscode(31, 0) = ".CA"
        Befehlscode(31, 1) = "FI"
        Befehlscode(31, 2) = "set up filtermask"
        Befehlscode(32, 0) = ".CB"
        Befehlscode(32, 1) = "MF"
        Befehlscode(32, 2) = "enable/disable filter"

        'Insert values of array into dgv
        With Me.dgvCommand
            ' The outer loop walks rows 0 to 32, and GetUpperBound(0) follows the declared size,
            ' so no row count is hard-coded.
            For i = 0 To Befehlscode.GetUpperBound(0)
                For j = 0 To iRows - 1
                    ' Copies column j of row i into the shared buffer, overwriting the values left
                    ' by the previous row.
                    dgvRows(j) = Befehlscode(i, j)
                Next
                ' Rows.Add takes the buffer's current values as the cells of one new row, so
                ' refilling the buffer on the next pass does not change rows already added.
                .Rows.Add(dgvRows)
            Next
        End With
    End Sub

End Class
