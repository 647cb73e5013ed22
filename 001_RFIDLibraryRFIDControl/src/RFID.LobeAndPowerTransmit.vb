Imports System.IO.Ports
Imports RFIDLibrary.Debugger
Imports System.Threading
Imports System.Windows.Forms

Partial Public Class RFID
    ''' <summary>
    ''' Enhanced read of special fixcode to get the Lobe value from the database.
    ''' Answer:
    ''' Without error: a320 (+ Lobe + Length + Data)
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    '''<history>
    ''' 10.12.2013 created
    ''' 22.07.2013 comment command
    ''' </history>
    Public Shared Function enhanced_read_special_fixcode_Lobe(ByVal channel As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""
        ' Unlike the writing functions, channel is not checked here and no dialog is shown, so the
        ' frame is sent at once. The length byte is fixed at 04.
        protocol.command = ".00" & ".04" & ".71" & ".0" & get_chnnl(channel)
        ' success carries whatever Send returns, because this function never sets lack_of_input
        ' itself.
        protocol.success = Send(protocol.command)

        Return protocol
    End Function

    ''' <summary>
    ''' This command may only be used as an exception, since this command deletes the commandlist completely.
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 10.12.2013 created
    ''' 22.07.2013 comment command
    ''' </history>
    Public Shared Function quit_Lobe(ByVal channel As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""
        ' This frame appends get_channel directly, while enhanced_read_special_fixcode_Lobe writes
        ' .0 and then get_chnnl. The frame is sent without any check on channel.
        protocol.command = ".00" & ".04" & ".02" & get_channel(channel)
        protocol.success = Send(protocol.command)

        Return protocol
    End Function

    ''' <summary>
    ''' Study command has to be changed to "list command"; 
    ''' Write of special fixcode
    ''' Answer: 
    ''' Without error: a380 (+ reserved 0x00)
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_pcw">Set the length of the special fixcode and PC-word to 00 3C 00 00. No variable to set.</param>
    ''' <param name="hex_special_fixcode">Data value between 00 3C to 38 3C.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 02.07.2013 new sub modul "hex_pcw"
    ''' 07.02.2013 deleted sub modul "hex_parameter"
    ''' 06.02.2013 change command and create sub modul "hex_parameter"
    ''' </history>
    Public Shared Function single_program_special_fixcode_UHF(ByVal channel As String, ByVal hex_pcw As String, ByVal hex_special_fixcode As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""
        Dim channel_FVal As Integer
        Dim hexSize As Integer

        ' IsNumeric also accepts text such as "-1" or "2.5", so this checks only that channel
        ' parses as a number, not its range.
        If IsNumeric(channel) Then
            ' In Visual Basic a Nothing string compares equal to "", so Nothing is rejected here
            ' the same as an empty string.
            If hex_pcw <> "" Then
                If hex_special_fixcode <> "" Then

                    ' The size byte is the data size plus 6, and channel_FVal is that minus 4, so
                    ' it equals the data size plus 2. Example: a data size of 4 gives hexSize 10,
                    ' written 0A, and channel_FVal 6.
                    hexSize = get_HexSize(hex_special_fixcode) + 6
                    channel_FVal = hexSize - 4


                    ' X1 sets only a minimum width. channel_FVal stays one hex digit while
                    ' get_HexSize returns 13 or less (13 + 2 = 15 = F), and from 14 on it becomes
                    ' two digits. hexSize likewise stays two digits only up to 255. The channel
                    ' text follows that digit with no dot between them.
                    protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "0D" & "." + channel_FVal.ToString("X1") & get_chnnl(channel) & hex_pcw & hex_special_fixcode
                    protocol.success = Send(protocol.command)

                Else
                    ' Each failed check shows a modal warning that blocks until it is dismissed.
                    ' It then sets lack_of_input and returns before any frame is built or sent.
                    ' Only the first missing input is reported.
                    MessageBox.Show("Please enter data!", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                    Return protocol
                End If

            Else
                MessageBox.Show("Please enter the length of your special fixcode!", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If

        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' Write of special fixcode with return value and timeout enhancment
    ''' Answer: 
    ''' Without error: a3a0 (+ reserved 0x00)
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_pcw">Set the length of the special fixcode and PC-word to 00 3C 00 00. No variable to set.</param>
    ''' <param name="hex_special_fixcode">Data value between 00 3C to 38 3C.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 02.07.2013 new sub modul "hex_pcw"
    ''' 07.02.2013 deleted sub modul "hex_parameter"
    ''' 06.02.2013 change command and create sub modul "hex_parameter"
    ''' </history>
    Public Shared Function enhanced_program_special_fixcode_UHF(ByVal channel As String, ByVal hex_pcw As String, ByVal hex_special_fixcode As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""
        Dim channel_FVal As Integer
        Dim hexSize As Integer

        If IsNumeric(channel) Then
            If hex_pcw <> "" Then
                If hex_special_fixcode <> "" Then

                    ' Same size rules as single_program_special_fixcode_UHF: channel_FVal stays
                    ' one hex digit only while get_HexSize returns 13 or less.
                    hexSize = get_HexSize(hex_special_fixcode) + 6
                    channel_FVal = hexSize - 4


                    ' Built the same way as in single_program_special_fixcode_UHF, with command
                    ' byte 75 in place of 0D.
                    protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "75" & "." + channel_FVal.ToString("X1") & get_chnnl(channel) & hex_pcw & hex_special_fixcode
                    protocol.success = Send(protocol.command)

                Else
                    MessageBox.Show("Please enter data!", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                    Return protocol
                End If

            Else
                MessageBox.Show("Please enter the length of your special fixcode!", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If

        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' List up to 171 commands.
    ''' Answer: 
    ''' Without error: 15b0 (+ commandlist command)
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_listnum">This value represents the command list user number. Just any number will do it.</param>
    ''' <param name="hex_listmode">In this parameter one can define whether commands listed in “LISTEN” or “STUDY” will be executed.
    ''' Please note that command to cancel listing operations, 0f01 must be transferred to reset 
    ''' RFID-reader or prefix the command designated to be listed with a “00.00.0f.01”.
    ''' 00 - LISTEN (without PCW): start of command list.
    ''' 01 - LISTEN (with PCW): start of command list after successful execution of PCW commands.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' </history>
    Public Shared Function command_list(ByVal channel As String, ByVal hex_listnum As String, ByVal hex_listmode As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_listnum <> "" Then
                If hex_listmode <> "" Then

                    ' The length byte stays 06 whatever hex_listnum and hex_listmode hold, because
                    ' it is not derived from them.
                    protocol.command = ".00" & ".06" & ".AC" & get_channel(channel) & hex_listnum & hex_listmode
                    protocol.success = Send(protocol.command)
                Else
                    MessageBox.Show("Please enter listmode!", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                    Return protocol
                End If
            Else
                MessageBox.Show("Please enter listnum!", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function


    ''' <summary>
    ''' Name was changed to READ POWER TRANSMITTING VALUE
    ''' Answer:
    ''' 3 bytes with information for one power division:
    ''' Number of power divisions = (Len-19) / 3.
    ''' Without error (37 divisions): bea0 (+ reserved 0x00 + number of 3-byte blocks + 3-byte blocks).
    ''' Variables:
    ''' Multipurpose filter A
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_syscode">System Code</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 06.02.2013 function renamed "read power transmit"
    ''' </history> 
    Public Shared Function read_power_transmit(ByVal channel As String, ByVal hex_syscode As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                ' The size is the system code size plus 9, and the trailing .50.54.00.00 is fixed.
                ' Example: if get_HexSize returns 2, the size byte is 0B.
                Dim hexSize As Integer = get_HexSize(hex_syscode) + 9
                protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BE" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00.00"
                protocol.success = Send(protocol.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' Name was changed to WRITE POWER TRANSMITTING VALUE
    ''' Answer:
    ''' Without error (37 divisions): bfa0 (+ reserved 0x00 + number of 3-byte blocks + 3-byte blocks).
    ''' Variables:
    ''' update Sep 22, 2010
    ''' for more than 176 bytes (command buffer) we have to use behaviour similar as 
    ''' for header codes or special fix codes
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_syscode">System Code</param>
    ''' <param name="hex_power_transmit">Power Transmit</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 06.02.2013 function renamed "write power transmit"
    ''' </history>
    Public Shared Function write_power_transmit(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_power_transmit <> "" Then
                    Dim LenPower_transmit As Integer = Len(hex_power_transmit)

                    ' Maps the character length of hex_power_transmit to the count byte sent in
                    ' the frame. From 5 to 59, each step of 6 characters adds 2, so the count is
                    ' (length + 1) / 3; for example, 17 characters give 6. A length of 2 also
                    ' gives 2. Any other length is left unchanged, so the raw character count
                    ' becomes the count.
                    Select Case LenPower_transmit
                        Case 2
                            LenPower_transmit = 2
                        Case 5
                            LenPower_transmit = 2
                        Case 11
                            LenPower_transmit = 4
                        Case 17
                            LenPower_transmit = 6
                        Case 23
                            LenPower_transmit = 8
                        Case 29
                            LenPower_transmit = 10
                        Case 35
                            LenPower_transmit = 12
                        Case 41
                            LenPower_transmit = 14
                        Case 47
                            LenPower_transmit = 16
                        Case 53
                            LenPower_transmit = 18
                        Case 59
                            LenPower_transmit = 20
                    End Select

                    ' The size adds 9 and the count to the system code size. Example: if
                    ' get_HexSize returns 2 and the count is 4, hexSize is 15 and is written 0F.
                    Dim hexSize As Integer = get_HexSize(hex_syscode) + 9 + LenPower_transmit
                    ' Lenformat holds the count converted from its decimal string. Only the branch
                    ' for counts of 10 and above uses it.
                    Dim Lenformat As String = get_Dec2Hex2(CStr(LenPower_transmit))


                    ' get_Dec2Hex2 gets the count already formatted with X2 in this branch. For
                    ' counts below 10, the hex digits are the same as the decimal ones. From 10
                    ' on, the other branch passes the decimal string held in Lenformat.
                    If LenPower_transmit < 10 Then
                        ' A dot is put before hex_power_transmit here, while write_power_transmit1
                        ' to 5 append their power values directly.
                        protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00" & get_Dec2Hex2(LenPower_transmit.ToString("X2")) & "." & hex_power_transmit
                        protocol.success = Send(protocol.command)
                    Else
                        protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00" & Lenformat & "." & hex_power_transmit
                        protocol.success = Send(protocol.command)
                    End If
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                    Return protocol
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' Name was changed to WRITE POWER TRANSMIT1
    ''' Answer:
    ''' Without error (37 divisions): bfa0 (+ reserved 0x00 + number of 3-byte blocks + 3-byte blocks).
    ''' Variables:
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_syscode">System Code</param>
    ''' <param name="hex_power_transmit">Power Transmit</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 06.02.2013 renamed Function "write power transmit1"
    ''' </history>
    Public Shared Function write_power_transmit1(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_power_transmit <> "" Then


                    ' The size is the system code size plus 9 plus 2 for the one power value,
                    ' which matches the count byte .02. Each power value counts as 2 whatever the
                    ' length of the string passed. Each further value in write_power_transmit2 to
                    ' 5 adds 2 to both the size and the count byte.
                    Dim hexSize As Integer = get_HexSize(hex_syscode) + 11
                    protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00" & ".02" & hex_power_transmit
                    protocol.success = Send(protocol.command)

                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                    Return protocol
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' There is no early Return here, so the function falls through to the final Return,
            ' which gives the same result.
            protocol.success = sendstatus.lack_of_input
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' Name was changed to WRITE POWER TRANSMIT2
    ''' Answer:
    ''' Without error (37 divisions): bfa0 (+ reserved 0x00 + number of 3-byte blocks + 3-byte blocks).
    ''' Variables:
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_syscode">System Code</param>
    ''' <param name="hex_power_transmit">Power Transmit 1</param>
    ''' <param name="hex_power_transmit2">Power Transmit 2</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 06.02.2013 renamed Function "write power transmit2"
    ''' </history>
    Public Shared Function write_power_transmit2(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_power_transmit <> "" Then
                    If hex_power_transmit2 <> "" Then

                        ' 13 = 9 + 2 x 2, matching the count byte .04 for two power values.
                        Dim hexSize As Integer = get_HexSize(hex_syscode) + 13
                        protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00" & ".04" & hex_power_transmit & hex_power_transmit2
                        protocol.success = Send(protocol.command)
                    Else
                        MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        protocol.success = sendstatus.lack_of_input
                        Return protocol
                    End If
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' Name was changed to WRITE POWER TRANSMIT3
    ''' Answer:
    ''' Without error (37 divisions): bfa0 (+ reserved 0x00 + number of 3-byte blocks + 3-byte blocks).
    ''' Variables:
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_syscode">System Code</param>
    ''' <param name="hex_power_transmit">Power Transmit 1</param>
    ''' <param name="hex_power_transmit2">Power Transmit 2</param>
    ''' <param name="hex_power_transmit3">Power Transmit 3</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 06.02.2013 renamed Function "write power transmit"
    ''' </history>
    Public Shared Function write_power_transmit3(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_power_transmit <> "" Then
                    If hex_power_transmit2 <> "" Then
                        If hex_power_transmit3 <> "" Then

                            ' 15 = 9 + 3 x 2, matching the count byte .06 for three power values.
                            Dim hexSize As Integer = get_HexSize(hex_syscode) + 15
                            protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00" & ".06" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3
                            protocol.success = Send(protocol.command)
                        Else
                            MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            protocol.success = sendstatus.lack_of_input
                            Return protocol
                        End If
                    Else
                        MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        protocol.success = sendstatus.lack_of_input
                    End If
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' Name was changed to WRITE POWER TRANSMIT4
    ''' Answer:
    ''' Without error (37 divisions): bfa0 (+ reserved 0x00 + number of 3-byte blocks + 3-byte blocks).
    ''' Variables:
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_syscode">System Code</param>
    ''' <param name="hex_power_transmit">Power Transmit 1</param>
    ''' <param name="hex_power_transmit2">Power Transmit 2</param>
    ''' <param name="hex_power_transmit3">Power Transmit 3</param>
    ''' <param name="hex_power_transmit4">Power Transmit 4</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 06.02.2013 renamed Function "write power transmit4"
    ''' </history>
    Public Shared Function write_power_transmit4(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String, ByVal hex_power_transmit4 As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_power_transmit <> "" Then
                    If hex_power_transmit2 <> "" AndAlso hex_power_transmit3 <> "" Then
                        If hex_power_transmit4 <> "" Then

                            ' 17 = 9 + 4 x 2, matching the count byte .08 for four power values.
                            Dim hexSize As Integer = get_HexSize(hex_syscode) + 17
                            protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00" & ".08" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3 & hex_power_transmit4
                            protocol.success = Send(protocol.command)
                        Else
                            MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            protocol.success = sendstatus.lack_of_input
                            Return protocol
                        End If
                    Else
                        MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        protocol.success = sendstatus.lack_of_input
                    End If
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function

    ''' <summary>
    ''' Name was changed to WRITE POWER TRANSMIT5
    ''' Answer:
    ''' Without error (37 divisions): bfa0 (+ reserved 0x00 + number of 3-byte blocks + 3-byte blocks).
    ''' Variables:
    ''' </summary>
    ''' <param name="channel">Select the channel for which to execute the command.</param>
    ''' <param name="hex_syscode">System Code</param>
    ''' <param name="hex_power_transmit">Power Transmit 1</param>
    ''' <param name="hex_power_transmit2">Power Transmit 2</param>
    ''' <param name="hex_power_transmit3">Power Transmit 3</param>
    ''' <param name="hex_power_transmit4">Power Transmit 4</param>
    ''' <param name="hex_power_transmit5">Power Transmit 5</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 09.12.2013 comment command
    ''' 06.02.2013 renamed Function "write power transmit5"
    ''' 
    ''' </history>
    Public Shared Function write_power_transmit5(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String, ByVal hex_power_transmit4 As String, ByVal hex_power_transmit5 As String) As Object
        Dim protocol As sendcommand
        protocol.command = ""

        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_power_transmit <> "" Then
                    If hex_power_transmit2 <> "" AndAlso hex_power_transmit3 <> "" AndAlso hex_power_transmit4 <> "" Then
                        If hex_power_transmit5 <> "" Then

                            ' 19 = 9 + 5 x 2, matching the count byte .0A (10) for five power
                            ' values.
                            Dim hexSize As Integer = get_HexSize(hex_syscode) + 19
                            protocol.command = ".00" & "." & hexSize.ToString("X2") & "." & "BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00" & ".0A" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3 & hex_power_transmit4 & hex_power_transmit5
                            protocol.success = Send(protocol.command)
                        Else
                            MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            protocol.success = sendstatus.lack_of_input
                            Return protocol
                        End If
                    Else
                        MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        protocol.success = sendstatus.lack_of_input
                    End If
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    protocol.success = sendstatus.lack_of_input
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                protocol.success = sendstatus.lack_of_input
                Return protocol
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            protocol.success = sendstatus.lack_of_input
            Return protocol
        End If

        Return protocol
    End Function
End Class
