Imports System.Text
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Partial Public Class RFID


    ''' <summary>
    ''' Write words in low memory of data carrier
    ''' </summary>
    ''' <param name="channel">channel</param>
    ''' <param name="hex_syscode">system code</param>
    ''' <param name="hex_wordaddr">word address</param>
    ''' <param name="hex_words">words to write</param>
    ''' <returns>sendcommand structure</returns>
    Public Shared Function single_write_words_copy(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_wordaddr As String, ByVal hex_words As String)
        Dim return_value As sendcommand
        ' The word field is built before the input checks run. A Nothing hex_words throws here
        ' instead of reaching the "missing input" message.
        Dim getwords As String = Len(hex_words.Replace(".", "")) / 2
        Dim a As String
        Dim b As String
        ' Convert the byte count to a whole number from 1 to 15 by rounding up. For example,
        ' ".11.22.33.44.55.66" has 12 digits, so 6 bytes, then 1.5, which becomes 2. Above 60
        ' bytes the value is left unchanged.
        getwords = getwords / 4
        For i = 1 To 15
            If getwords <= i Then
                getwords = i
                Exit For
            End If
        Next
        a = dec2bin(getwords).PadLeft(4, "0")
        b = dec2bin(get_channel_X(channel)).PadLeft(3, "0")
        ' Join the word count and the channel digit into one field, with the word count first.
        getwords = BinToHex(a) & BinToHex(b)

        ' The command starts out empty, so a call that fails a check returns "" as its command and
        ' sends nothing.
        return_value.command = ""
        ' Only the first missing input is reported, in the order channel, system code, data. Each
        ' one shows a message box and returns lack_of_input.
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_words = "" Then
                    ' Only data digits count toward the length, with dots removed and two digits
                    ' per byte. For example, syscode ".01.02" and 4 data bytes give 2 + 6 + 4 =
                    ' 12, sent as "0C".
                    Dim sendlen As Integer = get_HexSize(hex_syscode) + 6 + (Len(hex_words.Replace(".", "")) / 2)

                    ' The template already puts a dot before the data. A leading dot here would
                    ' leave an empty field between two dots.
                    If hex_words.StartsWith(".") Then
                        hex_words = hex_words.Remove(0, 1)
                    End If
                    return_value.command = ".00." & sendlen.ToString("X2") & ".40." & getwords & ".00." & hex_wordaddr & "." & hex_words
                    return_value.success = CByte(Send(return_value.command))
                Else : MessageBox.Show("No Tag detected in front of Head1!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    return_value.success = sendstatus.lack_of_input
                    Return return_value
                End If
            Else : MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' read the region code of a RFID-coupling
    ''' </summary>
    ''' <param name="channel">channel where the region code should be read</param>
    ''' <param name="hex_syscode">system code of the data carrier</param>
    ''' <returns>sendcommand structure</returns>
    Public Shared Function read_regioncode(ByVal channel As String, ByVal hex_syscode As String)
        Dim return_value As sendcommand
        Dim sendlen As Integer
        return_value.command = ""
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                ' The length counts the whole frame, including the leading 00 and the length byte
                ' itself. With hex_syscode ".01.02", the frame is 00 LL BE ch 00 01 02 52 43 00
                ' 00, which is 11 bytes, or 2 + 9.
                sendlen = get_HexSize(hex_syscode) + 9
                ' hex_syscode must begin with a dot, because it is appended straight after ".00".
                return_value.command = (".00." & sendlen.ToString("X2") & ".BE") & get_channel(channel) & ".00" & hex_syscode & ".52.43.00.00"
                return_value.success = CByte(Send(return_value.command))
            Else : MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' write region code to a RFID-coupling
    ''' </summary>
    ''' <param name="channel">channel where the region code should be written</param>
    ''' <param name="hex_syscode">system code of the data carrier</param>
    ''' <param name="hex_RC">region code to write</param>
    ''' <returns>sendcommand structure</returns>

    Public Shared Function write_regioncode(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_RC As String)
        Dim return_value As sendcommand
        Dim sendlen As Integer
        ' Names must match exactly. Any other text is sent as typed, so a raw region code can be
        ' passed in directly.
        Select Case hex_RC
            Case "Europe"
                hex_RC = "01"
            Case "USA"
                hex_RC = "02"
            Case "China"
                hex_RC = "03"
            Case "India"
                hex_RC = "04"
            Case "Singapore/Vietnam"
                hex_RC = "05"
            Case "Russia"
                hex_RC = "06"
            Case "Brazil"
                hex_RC = "07"
            Case "Japan"
                hex_RC = "08"
            Case "South Korea"
                hex_RC = "09"
            Case "Australia"
                hex_RC = "10"
            Case "New Zealand"
                hex_RC = "11"
            Case "Thailand"
                hex_RC = "12"
            Case "Hong Kong/Malaysia"
                hex_RC = "13"
            Case "Singapore/Vietnam"
                hex_RC = "14"
            Case Else : hex_RC = hex_RC

        End Select
        return_value.command = ""
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                sendlen = get_HexSize(hex_syscode) + 11
                return_value.command = (".00." & sendlen.ToString("X2") & ".BF") & get_channel(channel) & ".00" & hex_syscode & ".52.43.00.02.00." & hex_RC
                return_value.success = CByte(Send(return_value.command))
            Else : MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' read number of channels to a RFID-coupling
    ''' </summary>
    ''' <param name="channel">channel where the number of channels shall be read</param>
    ''' <param name="hex_syscode">system code of the data carrier</param>
    ''' <returns>sendcommand structure</returns>

    Public Shared Function read_NumbofChannels(ByVal channel As String, ByVal hex_syscode As String)
        Dim return_value As sendcommand
        Dim sendlen As Integer
        return_value.command = ""
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                sendlen = get_HexSize(hex_syscode) + 9
                return_value.command = (".00." & sendlen.ToString("X2") & ".BE") & get_channel(channel) & ".00" & hex_syscode & ".4E.43.00.00"
                return_value.success = CByte(Send(return_value.command))
            Else : MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' write number of channels to a RFID-coupling
    ''' </summary>
    ''' <param name="channel">channel where number of channels shall be written</param>
    ''' <param name="hex_syscode">system code of the data carrier</param>
    ''' <param name="hex_NC">number of channels to write</param>
    ''' <returns>sendcommand structure</returns>

    Public Shared Function write_NumbofChannels(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_NC As String)
        Dim return_value As sendcommand
        Dim sendlen As Integer
        return_value.command = ""
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_NC = "" Then
                    sendlen = get_HexSize(hex_syscode) + 10

                    ' hex_NC is appended straight after "01" with no dot, so it must bring its own
                    ' leading dot to stay a separate field.
                    return_value.command = (".00." & sendlen.ToString("X2") & ".BF") & get_channel(channel) & ".00" & hex_syscode & ".4E.43.00.01" & hex_NC
                    return_value.success = CByte(Send(return_value.command))
                Else : MessageBox.Show("Please enter amount of channels!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    return_value.success = sendstatus.lack_of_input
                    Return return_value
                End If
            Else : MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' write the output mode to a RFID-coupling
    ''' </summary>
    ''' <param name="channel">channel where the output mode should be written</param>
    ''' <param name="out_channel">output channel</param>
    ''' <param name="output_mode">output mode</param>
    ''' <returns>sendcommand structure</returns>

    Public Shared Function write_output_mode(ByVal channel As String, ByVal out_channel As String, ByVal output_mode As String)
        Dim return_value As sendcommand
        Dim sendlen As Integer
        return_value.command = ""
        If IsNumeric(channel) Then
            ' The length is fixed at 5 bytes (00 05 B7 xx mode), so output_mode must be a single
            ' byte field without a leading dot. out_channel is not checked.
            sendlen = 5
            ' get_NmbrWords gives ".N" and get_chnnl gives a bare digit, so together they make one
            ' byte with channel first and output channel second. For example, channel "1" with
            ' out_channel "2" gives ".14".
            return_value.command = (".00." & sendlen.ToString("X2") & ".B7") & get_NmbrWords(channel) & get_chnnl(out_channel) & "." & output_mode
            return_value.success = CByte(Send(return_value.command))
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' read n words in low memory from a data carrier
    ''' </summary>
    ''' <param name="channel">channel where the words should be read</param>
    ''' <param name="nmbrwords">number of words to read</param>
    ''' <param name="wordaddress">address of the words</param>
    ''' <returns>sendcommand structure</returns>

    Public Shared Function single_read_words16(ByVal channel As String, ByVal nmbrwords As String, ByVal wordaddress As String)
        Dim return_value As sendcommand
        return_value.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(nmbrwords) Then
                If IsNumeric(wordaddress) Then
                    ' The word count nibble comes first and the channel digit second. For example,
                    ' 3 words on channel 1 gives ".32". Counts above 15 are returned as typed,
                    ' with no dot.
                    return_value.command = (".00.06.49" & get_NmbrWords(nmbrwords)) & get_chnnl(channel) & get_Dec2Hex4(wordaddress)
                    return_value.success = CByte(Send(return_value.command))
                Else : MessageBox.Show("Please enter a wordaddress", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    return_value.success = sendstatus.lack_of_input
                    Return return_value
                End If
            Else : MessageBox.Show("Please enter a number of words", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' read n words in low memory from a data carrier
    ''' </summary>
    ''' <param name="channel">channel where the words should be read</param>
    ''' <param name="nmbrwords">number of words to read</param>
    ''' <param name="wordaddress">address of the words</param>
    ''' <returns>sendcommand structure</returns>

    Public Shared Function enhanced_read_words16(ByVal channel As String, ByVal nmbrwords As String, ByVal wordaddress As String)
        Dim return_value As sendcommand
        return_value.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(nmbrwords) Then
                If IsNumeric(wordaddress) Then
                    return_value.command = (".00.06.4B" & get_NmbrWords(nmbrwords)) & get_chnnl(channel) & get_Dec2Hex4(wordaddress)
                    return_value.success = CByte(Send(return_value.command))
                Else : MessageBox.Show("Please enter a wordaddress", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    return_value.success = sendstatus.lack_of_input
                    Return return_value
                End If
            Else : MessageBox.Show("Please enter a number of words", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function


    ''' <summary>
    ''' Write 16 bit words in low memory area of data carrier
    ''' </summary>
    ''' <param name="channel">channel</param>
    ''' <param name="hex_syscode">system code</param>
    ''' <param name="hex_wordaddr">word address</param>
    ''' <param name="hex_words">words to write</param>
    ''' <returns>sendcommand structure</returns>
    Public Shared Function single_write_words16(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_wordaddr As String, ByVal hex_words As String)
        Dim return_value As sendcommand
        ' A 16-bit word is four hex digits, so round up. For example, ".11.22.33" has 6 digits and
        ' gives 2 words.
        Dim getwords As String = Math.Ceiling(Len(hex_words.Replace(".", "")) / 4)
        Dim a As String
        Dim b As String
        a = dec2bin(getwords).PadLeft(4, "0")
        b = dec2bin(get_channel_X(channel)).PadLeft(3, "0")
        ' The word count and channel digit form one byte field. For example, 2 words on channel 1
        ' gives "2" and "2".
        getwords = Hex(BinToDec(a)) & Hex(BinToDec(b))
        return_value.command = ""
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_words = "" Then
                    ' The length grows with the data bytes only. The system code adds its byte
                    ' count but is not itself put into the frame.
                    Dim sendlen As Integer = get_HexSize(hex_syscode) + 5 + (Len(hex_words.Replace(".", "")) / 2)

                    If hex_words.StartsWith(".") Then
                        hex_words = hex_words.Remove(0, 1)
                    End If
                    return_value.command = ".00." & sendlen.ToString("X2") & ".4A." & getwords & ".00." & hex_wordaddr & "." & hex_words
                    return_value.success = CByte(Send(return_value.command))
                Else : MessageBox.Show("Please enter Data!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    return_value.success = sendstatus.lack_of_input
                    Return return_value
                End If
            Else : MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value
        End If
        Return return_value
    End Function
    ''' <summary>
    ''' Write 16 bit words in low memory area of data carrier (high speed)
    ''' </summary>
    ''' <param name="channel">channel</param>
    ''' <param name="hex_syscode">system code</param>
    ''' <param name="hex_wordaddr">word address</param>
    ''' <param name="hex_words">words to write</param>
    ''' <returns>sendcommand structure</returns>
    Public Shared Function enhanced_write_words16(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_wordaddr As String, ByVal hex_words As String)
        Dim return_value As sendcommand
        Dim getwords As String = Math.Ceiling(Len(hex_words.Replace(".", "")) / 4)
        Dim a As String
        Dim b As String
        a = dec2bin(getwords).PadLeft(4, "0")
        b = dec2bin(get_channel_X(channel)).PadLeft(3, "0")
        getwords = Hex(BinToDec(a)) & Hex(BinToDec(b))
        return_value.command = ""

        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_words = "" Then
                    Dim sendlen As Integer = get_HexSize(hex_syscode) + 5 + (Len(hex_words.Replace(".", "")) / 2)

                    If hex_words.StartsWith(".") Then
                        hex_words = hex_words.Remove(0, 1)
                    End If
                    return_value.command = ".00." & sendlen.ToString("X2") & ".4C." & getwords & ".00." & hex_wordaddr & "." & hex_words
                    return_value.success = CByte(Send(return_value.command))
                Else : MessageBox.Show("Please enter Data!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    return_value.success = sendstatus.lack_of_input
                    Return return_value
                End If
            Else : MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                return_value.success = sendstatus.lack_of_input
                Return return_value
            End If
        Else : MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            return_value.success = sendstatus.lack_of_input
            Return return_value

        End If
        Return return_value
    End Function
    ''' <summary>
    ''' convert dezimal to hex (16)
    ''' </summary>
    ''' <param name="text">channel as dezimal in to a hex channel</param>
    ''' <returns>channel in hex format</returns>
    Private Shared Function get_channel(ByVal text As String)
        Select Case text

            Case "0" : Return ".00"
            Case "1" : Return ".02"
            Case "2" : Return ".04"
            Case "3" : Return ".06"
            Case "4" : Return ".08"
            ' Only 0 to 4 map to a dotted field holding twice the channel number. Any other
            ' numeric channel passes the IsNumeric check and comes back as typed, with no dot, so
            ' it joins the preceding field.
            Case Else
                Return text
        End Select
    End Function
    ''' <summary>
    ''' Get the X value of a channel
    ''' </summary>
    ''' <param name="text">channel</param>
    ''' <returns>X value of a channel</returns>
    Public Shared Function get_channel_X(ByVal text As String)
        Select Case text

            ' Returns twice the channel number for 0 to 4 and the input unchanged otherwise. The
            ' result feeds dec2bin as the 3-bit channel field.
            Case "0" : Return "0"
            Case "1" : Return "2"
            Case "2" : Return "4"
            Case "3" : Return "6"
            Case "4" : Return "8"
            Case Else
                Return text
        End Select
    End Function

    ''' <summary>
    ''' creates a byte array (for network conection) out of a .asc-datastream
    ''' returns the created byte array
    ''' </summary>
    Private Shared Function sending(ByVal text As String)
        Dim index As Integer = 0
        Dim i As Integer
        Dim send_bytes() As Byte
        Dim asc_ersatz As String
        Dim cmd() As String

        asc_ersatz = text
        ' The text must start with a dot. Field 0 is the empty text before it and is skipped,
        ' field 1 is the leading 00 and field 2 is the length.
        cmd = asc_ersatz.Split(".")
        ' ReDim takes the upper bound, so the array is one byte longer than the length field:
        ' ".00.05.B7.14.01" gives six bytes, and the last stays 0. A frame with more fields than
        ' the length allows throws IndexOutOfRangeException.
        ReDim send_bytes(CInt(HexToDec(cmd(2))))

        For i = 1 To cmd.Count - 1
            ' An empty field between two dots makes HexToDec return "", and CByte("") throws
            ' InvalidCastException.
            send_bytes(index) = CByte(HexToDec(cmd(i)))
            index += 1
        Next
        Return send_bytes
    End Function

    ''' <summary>
    ''' convert dezimal to hex (8)
    ''' </summary>
    ''' <param name="text">number as dezimal</param>
    ''' <returns>number of words in hex format</returns>
    Private Shared Function get_NmbrWords(ByVal text As String)
        Select Case text
            ' The digit is not padded, so that the caller can append a second hex digit and form
            ' one byte.
            Case "0" : Return ".0"
            Case "1" : Return ".1"
            Case "2" : Return ".2"
            Case "3" : Return ".3"
            Case "4" : Return ".4"
            Case "5" : Return ".5"
            Case "6" : Return ".6"
            Case "7" : Return ".7"
            Case "8" : Return ".8"
            Case "9" : Return ".9"
            Case "10" : Return ".A"
            Case "11" : Return ".B"
            Case "12" : Return ".C"
            Case "13" : Return ".D"
            Case "14" : Return ".E"
            Case "15" : Return ".F"
            Case Else
                Return text
        End Select


    End Function

    ''' <summary>
    ''' return the channel as an X
    ''' </summary>
    ''' <param name="text">output channel as integer</param>
    ''' <returns>output channel as X</returns>
    Private Shared Function get_chnnl(ByVal text As String)
        Select Case text
            ' Same mapping as get_channel_X but without a dot, for use as the low digit of a
            ' shared byte.
            Case "0" : Return "0"
            Case "1" : Return "2"
            Case "2" : Return "4"
            Case "3" : Return "6"
            Case "4" : Return "8"
            Case Else
                Return text
        End Select
    End Function

    ''' <summary>
    ''' Calculates the number of Bytes for the length field of a send-command
    ''' </summary>
    ''' <param name="text">Systemcode</param>
    ''' <returns>Length of a Systemcode converted in number of Bytes</returns>
    Public Shared Function get_HexSize(ByVal text As String)
        Dim i As Integer
        Dim zaehler As Integer = 0
        Dim cmd() As String
        ' The count is the number of fields minus one, so every byte needs its own leading dot:
        ' ".01.02" gives 2, "01.02" gives 1, "0102" and "" give 0.
        cmd = text.Split(".")

        For i = 1 To cmd.Count - 1

            zaehler += 1

        Next

        Return zaehler
    End Function

    '_____________________Conversions_________________________________________________________________________'
    ''' <summary>
    ''' Convert Hexadecimal to Dezimal
    ''' </summary>
    ''' <param name="hex_val">Hexadecimal value</param>
    ''' <returns>Dezimal value</returns>
    Public Shared Function HexToDec(ByVal hex_val As String)
        If Not hex_val = "" Then
            ' For example, "1F" gives 31. Text that is not hex throws InvalidCastException.
            Return CInt("&H" + hex_val)
        Else
            ' An empty input returns "" instead of a number, so callers get a String here and an
            ' Integer otherwise.
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Convert the first hex byte to a character
    ''' </summary>
    ''' <param name="hextext">hex</param>
    ''' <returns>text</returns>
    Public Shared Function hex2ascii(ByVal hextext As String) As String
        Dim ascii_out As String
        Dim primer As String
        Dim value As String = ""
        Dim pointer As Integer = 1
        ' Only the first two hex digits are read: "4142" gives "A" and the rest is ignored.
        primer = CStr(Mid(hextext, pointer, 2))
        ' Val stops at the first character it cannot read, so an empty input or a non-hex pair
        ' gives Chr(0).
        value = Chr(Val("&h" + primer))
        ascii_out = value
        Return ascii_out
    End Function


    ''' <summary>
    ''' Convert string to hex string
    ''' </summary>
    ''' <param name="ascii_wert">string</param>
    ''' <returns>hex string</returns>
    Public Shared Function ascii2byte_2hex(ByVal ascii_wert As String)
        Dim MyASCIIEncoding As Encoding
        Dim myByteValue As Byte
        Dim myByteArray As Byte()
        Dim result As String = ""
        MyASCIIEncoding = Encoding.ASCII
        ' Encoding.ASCII turns every character above 127 into "?" (3F). A Nothing input throws
        ' ArgumentNullException.
        myByteArray = MyASCIIEncoding.GetBytes(ascii_wert)

        For Each myByteValue In myByteArray
            ' Each byte gets a leading dot, for example "AB" gives ".41.42". This matches the
            ' dotted field format that get_HexSize and the frame builders expect. An empty input
            ' gives "".
            result &= "." & myByteValue.ToString("X2")
        Next

        Return result
    End Function

End Class
