' Holds a result type for sent commands and shared helpers that convert decimal, binary and hex
' text into one another. The decimal-to-hex helpers produce dot-separated byte pairs that can be
' joined into a dotted hex string. get_HexToBin and BinToHex check every character first and
' return Nothing on bad input, while BinToDec and dec2bin assume their input is valid.
Partial Public Class RFID

#Region "CMD16 Frm Counter 0x16"
    Public Enum sendstatus As Byte
        failed = &H0
        ok = &H1
        lack_of_input = &H2
    End Enum

    Public Structure sendcommand
        Public success As sendstatus
        Public command As String
    End Structure

#End Region

#Region "Conversions"
    Public Shared Function get_ascii2hex(ByVal text As String)
        Dim ret As String = ""
        Dim text_temp As String = text
        ' Walks the text one character at a time with 1-based Mid, so empty text returns an empty
        ' string.
        For z = 1 To Len(text_temp)
            Dim char_temp As String = Mid(text_temp, z, 1)
            ret = ret + ascii2byte_2hex(char_temp)
        Next
        Return ret
    End Function

    Public Shared Function get_ascii2hex(ByVal text As String, ByVal Length As Integer)
        Return ascii2byte_2hex(Mid(text, 1, Length))
    End Function

    Public Shared Function get_Dec2Hex4(ByVal dezi As String)
        Dim tmp As String = ""
        If IsNumeric(dezi) Then
            ' Splits the four-digit hex into high and low bytes; e.g. 300 gives 012C, so the
            ' result is .01.2C.
            tmp = tmp + "." + Mid(CInt(dezi).ToString("X4"), 1, 2)
            tmp = tmp + "." + Mid(CInt(dezi).ToString("X4"), 3, 2)
            Return tmp
        End If
        Return ""
    End Function

    Public Shared Function get_Dec5Hex4(ByVal dezi As String)
        'Umrechnung Dezimal zu Hex ( 0 - 32767 )
        Dim tmp As String = ""
        If IsNumeric(dezi) Then
            Dim d_string As String = "0000"
            Dim da_string As String = ""
            tmp = Hex(dezi)
            ' Pads the hex to four digits by dropping as many zeros as it has digits; e.g. 255
            ' gives FF, then 00FF, then 00.FF, with no leading dot.
            da_string = d_string.Remove(4 - Len(tmp), Len(tmp))

            da_string = da_string + tmp
            da_string = da_string.Insert(2, ".")
            Return da_string
        End If
        Return ""
    End Function

    Public Shared Function get_Dec2Hex2(ByVal dezi As String) As String
        If IsNumeric(dezi) Then
            ' e.g. 10 gives .0A.
            Return "." + Mid(CInt(dezi).ToString("X2"), 1, 2)
        End If
        Return ""
    End Function

    Public Shared Function get_HexToBin(ByVal HexNum As String) As String
        Dim TempNum As Long
        Dim BinNum As String
        Dim Pointer As Integer
        On Error GoTo HexToBin_Err
        For Pointer = 1 To Len(HexNum)
            ' Allows only 0-9 and A-F in either case; anything else raises error 1016 and jumps to
            ' the empty handler.
            If (Asc(Mid$(HexNum, Pointer, 1)) < 48 Or Asc(Mid(HexNum, Pointer, 1)) > 57) And (Asc(UCase(Mid(HexNum, Pointer, 1))) < 65 Or Asc(UCase(Mid(HexNum, Pointer, 1))) > 70) Then
                BinNum = ""
                Err.Raise(1016, "HexToBin", "Invalid Input")
            End If
        Next Pointer
        Pointer = 0
        TempNum = Val("&h" & HexNum)
        Do
            ' Prepends each bit from the lowest up and stops once 2^Pointer exceeds the value;
            ' e.g. 5 gives 101, and 0 gives a single 0.
            If TempNum And CLng(2 ^ Pointer) Then
                BinNum = "1" & BinNum
            Else
                BinNum = "0" & BinNum
            End If
            Pointer = Pointer + 1
            If 2 ^ Pointer > TempNum Then
                Exit Do
            End If
        Loop

        get_HexToBin = BinNum

        Exit Function
HexToBin_Err:
    End Function

    Public Shared Function BinToDec(ByVal BinVal As String) As Long
        Dim nDecInt, nDecVal As Long
        Dim i As Integer

        nDecInt = 1
        nDecVal = 0

        ' Reads digits from right to left, doubling the place value each step; e.g. 110 gives
        ' 2+4=6, and empty input gives 0.
        For i = BinVal.Length - 1 To 0 Step -1
            nDecVal = nDecVal + CLng(BinVal.Substring(i, 1)) * nDecInt
            nDecInt = nDecInt * 2
        Next i

        BinToDec = nDecVal
    End Function

    'Umwandlung von Binär in Hexadezimal
    Public Shared Function BinToHex(ByVal BinNum As String) As String
        Dim Temp As Object

        On Error GoTo BinToHex_Err
        Dim Pointer As Integer
        Temp = 0
        Pointer = Len(BinNum)
        Do While Pointer >= 1
            If Asc(Mid$(BinNum, Pointer, 1)) < 48 Or Asc(Mid(BinNum, Pointer, 1)) > 49 Then
                Temp = ""
                Err.Raise(1002, "BinToHex", "Invalid Input")
            End If

            ' Each 1 adds two to the power of its distance from the right end; e.g. 1010 sums
            ' 2+8=10, which Hex turns into A.
            If CLng(Mid(BinNum, Pointer, 1)) And 1 Then Temp = Temp + 2 ^ Math.Abs(Len(BinNum) - Pointer)
            Pointer = Pointer - 1
        Loop

        BinToHex = Hex(Temp)

        Exit Function
BinToHex_Err:
    End Function

    'Umwandlung von Dezimal in Binär
    Public Shared Function dec2bin(ByVal lngZahl As Long) As String

        ' Recurses on the quotient by two and appends the remainder bit; e.g. 6 becomes dec2bin(3)
        ' & 0, which is 110.
        Select Case lngZahl
            Case 0
                dec2bin = "0"
            Case 1
                dec2bin = "1"
            Case Else
                'rekursive funktion-Aufruf solange bis juhu das hier dasteht!
                dec2bin = dec2bin(lngZahl \ 2) & IIf(lngZahl Mod 2, "1", "0")
        End Select
    End Function

#End Region

End Class
