''' <summary>
''' Translates a telegram's command byte, written as a dot followed by two hexadecimal digits, into
''' a two-letter command abbreviation. get_Command compares the whole input string against a fixed
''' list of cases and returns the matching abbreviation. Any input not in the list, including longer
''' strings or other formats, is returned unchanged. This lets callers display either a known
''' abbreviation or the raw byte without checking first.
''' </summary>
Module Functions

    ''' <summary>
    ''' No return type is declared, so the result is typed Object even though every path returns a
    ''' string.
    ''' </summary>
    Function get_Command(ByVal text As String)
        ' The match is exact on the whole string, so ".1D" gives "EF", but ".00.04.1D" matches
        ' nothing.
        Select Case text
            Case ".01"
                Return "SF"
            Case ".1D"
                Return "EF"
            Case ".0A"
                Return "SS"
            Case ".71"
                Return "ES"
            Case ".0D"
                Return "SP"
            Case ".75"
                Return "EP"
            Case ".10"
                Return "SR"
            Case ".19"
                Return "ER"
            Case ".40"
                Return "SW"
            Case ".1A"
                Return "EW"
            Case ".BD"
                Return "IV"
            Case ".04"
                Return "CT"
            Case ".BE"
                Return "RP"
            Case ".BF"
                Return "WP"
            Case ".17"
                Return "CS"
            Case ".16"
                Return "RS"
            Case ".9B"
                Return "MM"
            Case ".9C"
                Return "TM"
            Case ".18"
                Return "PM"
            Case ".41"
                Return "PC"
            Case ".42"
                Return "PS"
            Case ".61"
                Return "SG"
            Case ".68"
                Return "EG"
            Case ".12"
                Return "SC"
            Case ".66"
                Return "EC"
            Case ".1F"
                Return "SX"
            Case ".24"
                Return "EX"
            Case ".0A"
                Return "SS"
            Case ".71"
                Return "ES"
            Case ".0D"
                Return "SP"
            Case ".75"
                Return "EP"
            Case ".6B"
                Return "SI"
            Case ".47"
                Return "SL"
            Case ".48"
                Return "EL"
            Case ".BD"
                Return "IV"
            Case ".BC"
                Return "TI"
            Case ".AC"
                Return "CL"
        End Select
        ' Unknown input falls through to here, so ".99" comes back as ".99".
        Return text
    End Function


End Module
