' Builds dotted hex command frames for an RFID device from user-entered strings and hands each
' frame to Send. Every public function follows one pattern. It checks its inputs in a fixed nested
' order, and on the first bad field it shows a message box and returns a sendcommand with an empty
' command and success set to sendstatus.lack_of_input. Otherwise it assembles the frame, sends it,
' and returns the frame together with Send's result. Frames begin with 00 and a length byte, which
' is a constant for fixed-size frames and is computed from the payload size for variable ones; the
' single and enhanced pairs build identical frames apart from the command byte.
Imports System.IO.Ports

Partial Public Class RFID
    ''' <summary>
    ''' The frame is 00, the constant length 0A, command 12, the channel from get_channel, a 00
    ''' byte, the config address from get_Dec2Hex2, and then the data. Because the length byte is a
    ''' constant, the four-byte data check below and the 0A belong together and must change
    ''' together.
    ''' </summary>
    Public Shared Function single_write_configuration(ByVal channel As String, ByVal configaddress As String, hex_data As String)

        ' sendcommand is a value type here, since its fields are assigned without New. With no As
        ' clause on the function, callers receive it boxed as Object.
        Dim returnstruct As sendcommand
        ' command starts empty, so every rejected input comes back with an empty frame next to
        ' lack_of_input.
        returnstruct.command = ""

        ' IsNumeric accepts any numeric text, such as "1.5" or " 3 ", so what channel byte is
        ' written depends on get_channel's conversion, not on this check.
        If IsNumeric(channel) = True Then

            If IsNumeric(configaddress) = True Then

                ' And is not short-circuit, so get_HexSize also runs when hex_data is empty. The
                ' size must be exactly 4: a 3-byte or 5-byte value gets the same message.
                If hex_data <> "" And get_HexSize(hex_data) = 4 Then
                    ' Here get_channel follows a whole byte (.12), whereas get_chnnl in the
                    ' fixcode frames always follows a single hex digit. The two helpers therefore
                    ' cannot be swapped without reshaping the frame.
                    returnstruct.command = ".00.0A.12" & get_channel(channel) & ".00" & get_Dec2Hex2(configaddress) & hex_data
                    ' Send's status is stored as returned and not inspected here, so a failed
                    ' transmission reaches the caller only through success.
                    returnstruct.success = Send(returnstruct.command)

                Else
                    MessageBox.Show("Please enter config Data (4 bytes)!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If

            Else
                MessageBox.Show("Please enter a configaddress!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            ' The channel is checked first, so when several fields are bad only the channel
            ' message is shown.
            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        ' Reached only after a send, because each rejection has already returned.
        Return returnstruct

    End Function
    ''' <summary>
    ''' Same frame and checks as single_write_configuration, with command byte 66 in place of 12.
    ''' </summary>
    Public Shared Function enhanced_write_configuration(ByVal channel As String, ByVal configaddress As String, hex_config As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            If IsNumeric(configaddress) = True Then

                If hex_config <> "" And get_HexSize(hex_config) = 4 Then
                    returnstruct.command = ".00.0A.66" & get_channel(channel) & ".00" & get_Dec2Hex2(configaddress) & hex_config
                    returnstruct.success = Send(returnstruct.command)

                Else
                    MessageBox.Show("Please enter config Data (4 bytes)!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If

            Else
                MessageBox.Show("Please enter a configaddress!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' The tag type picks the fixcode size: "02" or "11" need 5 bytes, and "50" or "52" need 7.
    ''' Matching is on exact text, so "2" or " 02" fall through to the tag type message.
    ''' </summary>
    Public Shared Function single_write_fixcode(ByVal channel As String, ByVal tagtype As String, hex_fixcode As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            If tagtype = "02" Or tagtype = "11" Then

                If hex_fixcode <> "" And get_HexSize(hex_fixcode) = 5 Then
                    ' The length 0B and the digit 5 placed before get_chnnl's output go with the
                    ' 5-byte check above. The 7-byte branch raises both by two, to 0D and 7. The
                    ' tag type is sent through get_ascii2hex, not as a raw byte.
                    returnstruct.command = ".00.0B.1F.5" & get_chnnl(channel) & get_ascii2hex(tagtype) & hex_fixcode
                    returnstruct.success = Send(returnstruct.command)
                Else
                    MessageBox.Show("Please enter Fixcode with a length of 5 bytes!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If

            ElseIf tagtype = "50" Or tagtype = "52" Then

                ' Seven-byte branch: length 0D and digit 7 must stay in step with this size check.
                If hex_fixcode <> "" And get_HexSize(hex_fixcode) = 7 Then
                    returnstruct.command = ".00.0D.1F.7" & get_chnnl(channel) & get_ascii2hex(tagtype) & hex_fixcode
                    returnstruct.success = Send(returnstruct.command)
                Else
                    MessageBox.Show("Please enter Fixcode with a length of 7 bytes!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If
            Else
                MessageBox.Show("Please enter a Fix Tagtype!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct

        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Same as single_write_fixcode, but with command byte 24 in place of 1F.
    ''' </summary>
    Public Shared Function enhanced_write_fixcode(ByVal channel As String, ByVal tagtype As String, hex_fixcode As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            If tagtype = "02" Or tagtype = "11" Then

                If hex_fixcode <> "" And get_HexSize(hex_fixcode) = 5 Then
                    returnstruct.command = ".00.0B.24.5" & get_chnnl(channel) & get_ascii2hex(tagtype) & hex_fixcode
                    returnstruct.success = Send(returnstruct.command)
                Else
                    MessageBox.Show("Please enter Fixcode with a length of 5 bytes!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If

            ElseIf tagtype = "50" Or tagtype = "52" Then

                If hex_fixcode <> "" And get_HexSize(hex_fixcode) = 7 Then
                    returnstruct.command = ".00.0D.24.7" & get_chnnl(channel) & get_ascii2hex(tagtype) & hex_fixcode
                    returnstruct.success = Send(returnstruct.command)
                Else
                    MessageBox.Show("Please enter Fixcode with a length of 7 bytes!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If
            Else

                MessageBox.Show("Please enter a Fix Tagtype!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Fills words on the carrier with one repeated byte. Both numeric fields are only checked with
    ''' IsNumeric, so their ranges are left to get_Dec2Hex4.
    ''' </summary>
    Public Shared Function fill_datacarrier(ByVal channel As String, ByVal nmbrwords As String, ByVal wordaddress As String, hex_fillsign As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            If IsNumeric(nmbrwords) = True Then

                If IsNumeric(wordaddress) = True Then

                    ' The fill sign must be exactly one byte, because the frame length is the
                    ' fixed constant 09.
                    If hex_fillsign <> "" And get_HexSize(hex_fillsign) = 1 Then
                        ' The word address goes into the frame before the word count, which is the
                        ' reverse of the parameter order.
                        returnstruct.command = ".00.09.AA" & get_channel(channel) & get_Dec2Hex4(wordaddress) & get_Dec2Hex4(nmbrwords) & hex_fillsign
                        returnstruct.success = Send(returnstruct.command)
                    Else
                        MessageBox.Show("Please enter a fill sign!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        returnstruct.success = sendstatus.lack_of_input
                        Return returnstruct
                    End If

                Else
                    MessageBox.Show("Please enter a wordadress!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If
            Else
                MessageBox.Show("Please enter a number of words!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else

            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct

        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' A fixed frame of length 04 with command 0A. The digit 6 before get_chnnl's output is what
    ''' separates it from the UHF variant, which sends 0 there.
    ''' </summary>
    Public Shared Function single_read_special_fixcode(ByVal channel As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then
            returnstruct.command = ".00.04.0A.6" & get_chnnl(channel)
            returnstruct.success = Send(returnstruct.command)
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Enhanced counterpart of single_read_special_fixcode, with command byte 71.
    ''' </summary>
    Public Shared Function enhanced_read_special_fixcode(ByVal channel As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            returnstruct.command = ".00.04.71.6" & get_chnnl(channel)
            returnstruct.success = Send(returnstruct.command)
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Programs a special fixcode of any size. The frame is 00, a computed length, command 0D, the
    ''' size digit joined to get_chnnl's output, a 00 00 pair, and then the code.
    ''' </summary>
    Public Shared Function single_program_special_fixcode(ByVal channel As String, ByVal hex_special_fixcode As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            ' Only emptiness is checked; the payload size comes from get_HexSize and feeds both
            ' the length byte and the size digit.
            If hex_special_fixcode <> "" Then
                Dim datalength As Int32
                ' For a 4-byte code, datalength is 4 + 6 = 10, which X2 formats as "0A". X2 only
                ' pads to two digits, so a 250-byte payload gives 256 and three digits, "100".
                datalength = get_HexSize(hex_special_fixcode) + 6
                ' The byte count is written as a hex digit right before get_chnnl's
                ' output, like the fixed ".5" and ".7" in the fixcode writers. So it stays one
                ' digit only for sizes 0 to 15.
                returnstruct.command = ".00." & datalength.ToString("X2") & ".0D." & Hex(get_HexSize(hex_special_fixcode)) & get_chnnl(channel) & ".00.00" & hex_special_fixcode
                returnstruct.success = Send(returnstruct.command)

            Else
                MessageBox.Show("Please enter data!", "information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Identical to single_program_special_fixcode except for command byte 75 in place of 0D.
    ''' </summary>
    Public Shared Function enhanced_program_special_fixcode(ByVal channel As String, ByVal hex_special_fixcode As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            If hex_special_fixcode <> "" Then

                Dim datalength As Int32
                datalength = get_HexSize(hex_special_fixcode) + 6
                returnstruct.command = ".00." & datalength.ToString("X2") & ".75." & Hex(get_HexSize(hex_special_fixcode)) & get_chnnl(channel) & ".00.00" & hex_special_fixcode
                returnstruct.success = Send(returnstruct.command)

            Else
                MessageBox.Show("Please enter data!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' A fixed frame 00 04 6B followed by the channel byte from get_channel; no other input is
    ''' needed.
    ''' </summary>
    Public Shared Function initialize_datacarrier(ByVal channel As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then
            returnstruct.command = ".00.04.6B" & get_channel(channel)
            returnstruct.success = Send(returnstruct.command)
        Else
            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Writes words with command 47. nmbrwords is only checked for being numeric. get_NmbrWords's
    ''' output sits where other frames put a single hex digit before get_chnnl's output, and nothing
    ''' here compares the count with the amount of data in hex_words.
    ''' </summary>
    Public Shared Function single_write_words_with_lock(ByVal channel As String, ByVal nmbrwords As String, ByVal wordaddress As String, hex_words As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            If IsNumeric(nmbrwords) = True Then

                If IsNumeric(wordaddress) = True Then

                    ' Only emptiness is checked, so the data size alone sets the length byte.
                    If hex_words <> "" Then
                        Dim datalength As Int32
                        ' Six fixed bytes plus the data: 8 bytes of data give 8 + 6 = 14, which is
                        ' written as "0E".
                        datalength = get_HexSize(hex_words) + 6
                        returnstruct.command = ".00." & datalength.ToString("X2") & ".47" & get_NmbrWords(nmbrwords) & get_chnnl(channel) & get_Dec2Hex4(wordaddress) & hex_words
                        returnstruct.success = Send(returnstruct.command)

                    Else
                        MessageBox.Show("Please enter data!", "information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        returnstruct.success = sendstatus.lack_of_input
                        Return returnstruct
                    End If

                Else
                    MessageBox.Show("Please enter a wordaddress!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If

            Else
                MessageBox.Show("Please enter a number of words!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Enhanced counterpart of single_write_words_with_lock, with command byte 48; the length rule
    ''' is the same.
    ''' </summary>
    Public Shared Function enhanced_write_words_with_lock(ByVal channel As String, ByVal nmbrwords As String, ByVal wordaddress As String, hex_words As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            If IsNumeric(nmbrwords) = True Then

                If IsNumeric(wordaddress) = True Then

                    If hex_words <> "" Then
                        Dim datalength As Int32
                        datalength = get_HexSize(hex_words) + 6
                        returnstruct.command = ".00." & datalength.ToString("X2") & ".48" & get_NmbrWords(nmbrwords) & get_chnnl(channel) & get_Dec2Hex4(wordaddress) & hex_words
                        returnstruct.success = Send(returnstruct.command)

                    Else
                        MessageBox.Show("Please enter data!", "information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        returnstruct.success = sendstatus.lack_of_input
                        Return returnstruct
                    End If

                Else
                    MessageBox.Show("Please enter a wordaddress!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    returnstruct.success = sendstatus.lack_of_input
                    Return returnstruct
                End If
            Else
                MessageBox.Show("Please enter a number of words!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct
            End If

        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' A fixed frame 00 04 BD followed by the channel byte from get_channel.
    ''' </summary>
    Public Shared Function inventory(ByVal channel As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            returnstruct.command = ".00.04.BD" & get_channel(channel)
            returnstruct.success = Send(returnstruct.command)

        Else

            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' Writes an ID code whose size the caller states in bytenum. The code is sent only when
    ''' get_HexSize of hex_IDcode equals that number.
    ''' </summary>
    Public Shared Function set_tag_ID_code(ByVal channel As String, bytenum As String, hex_IDcode As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then

            ' Comparing an Integer with the String bytenum converts bytenum to a number. Text
            ' that is not numeric is turned away first and shows the message.
            If IsNumeric(bytenum) AndAlso get_HexSize(hex_IDcode) = bytenum Then

                Dim datalength As Int32
                ' Four fixed bytes plus the code, two fewer than the special fixcode frames
                ' because no 00 00 pair follows the channel. A 6-byte code gives 6 + 4 = 10,
                ' written "0A".
                datalength = get_HexSize(hex_IDcode) + 4
                ' As in the special fixcode frames, the size is a hex digit written
                ' directly before get_chnnl's output.
                returnstruct.command = ".00." & datalength.ToString("X2") & ".BC." & Hex(get_HexSize(hex_IDcode)) & get_chnnl(channel) & hex_IDcode
                returnstruct.success = Send(returnstruct.command)

            Else

                MessageBox.Show("Please enter an ID code fitting to bytenum!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                returnstruct.success = sendstatus.lack_of_input
                Return returnstruct

            End If

        Else

            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' UHF form of single_read_special_fixcode. It uses the same command 0A, but the digit before
    ''' get_chnnl's output is 0, not 6.
    ''' </summary>
    Public Shared Function single_read_special_fixcode_UHF(ByVal channel As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then
            returnstruct.command = ".00.04.0A.0" & get_chnnl(channel)
            returnstruct.success = Send(returnstruct.command)
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function
    ''' <summary>
    ''' UHF form of enhanced_read_special_fixcode: command 71 with the digit 0 before get_chnnl's
    ''' output.
    ''' </summary>
    Public Shared Function enhanced_read_special_fixcode_UHF(ByVal channel As String)

        Dim returnstruct As sendcommand
        returnstruct.command = ""

        If IsNumeric(channel) = True Then
            returnstruct.command = ".00.04.71.0" & get_chnnl(channel)
            returnstruct.success = Send(returnstruct.command)
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            returnstruct.success = sendstatus.lack_of_input
            Return returnstruct
        End If

        Return returnstruct

    End Function

End Class
