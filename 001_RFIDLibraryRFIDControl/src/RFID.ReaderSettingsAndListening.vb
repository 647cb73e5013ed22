' Builds reader configuration commands, sends them, and receives replies over TCP/IP for the
' shared RFID class. Each public function checks its text inputs and builds a dotted-hex command
' string with Send. The string is made of a length byte, BE in the read_ functions or BF in the
' write_ functions and reset_to_default, the channel from get_channel, the system code and a
' two-byte parameter code. The function then returns a sendcommand holding that string and Send's
' status. Empty or non-numeric input shows a modal message box and returns lack_of_input with
' command left empty. ListenTCPIP runs on its own, blocking on the shared Stream and storing each
' reply in RFIDreply.reply as dotted hex, until bListenTCPIP is cleared or the connection ends.
Imports System.IO.Ports
Imports System.IO
Imports System.Net.Sockets

Partial Public Class RFID

    ''' <summary>
    ''' Reads parameter .45.35, using BE and a trailing .00.00. There is no As clause, so callers
    ''' get the sendcommand back typed as Object and must cast it. The channel is tested first, so
    ''' when both inputs are missing only the channel message appears.
    ''' </summary>
    Public Shared Function read_enhanced_status_5(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        ' Starting from an empty command means every early return hands back a sendcommand whose
        ' command is "", so a caller can tell that nothing was built or sent.
        cmd.command = ""
        ' IsNumeric is False for an empty string, so this one test covers both a missing channel
        ' and non-numeric text.
        If (IsNumeric(channel) = True) Then
            ' Only emptiness is tested. hex_syscode is appended straight after ".00" with no
            ' separator, so it must carry its own leading dots, as in ".12.34", to keep the dotted
            ' pattern.
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                ' The length byte is get_HexSize's count for the system code plus 9 for the fixed
                ' bytes of this layout. If get_HexSize returns 2, HexSize is 11 and goes out as
                ' "0B" via ToString("X2"). It must stay at or below 255 to fit the two-digit
                ' field.
                HexSize = get_HexSize(hex_syscode) + 9

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".45.35.00.00"
                ' success takes whatever Send reports, and the built command text stays on cmd
                ' whatever that result is.
                cmd.success = Send(cmd.command)
            Else
                ' MessageBox.Show is modal, so the call blocks here until the user closes the
                ' dialog.
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Writes parameter .45.35 with BF and sub-field .00.01, followed by the new value. The layout
    ''' is otherwise the same as read_enhanced_status_5.
    ''' </summary>
    Public Shared Function write_enhanced_status_5(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_enhanced_status_5 As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                ' Only emptiness is tested. The value is appended unchanged after .00.01, so, like
                ' hex_syscode, it must bring its own leading dot, for example ".7F".
                If (hex_enhanced_status_5 <> "") Then
                    Dim HexSize As Integer

                    ' The constant is 10, one above the reader's 9, so the appended value is
                    ' counted as one byte. With get_HexSize at 2 this gives 12, sent as "0C".
                    HexSize = get_HexSize(hex_syscode) + 10
                    cmd.command = ".00." & HexSize.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".45.35.00.01" & hex_enhanced_status_5
                    cmd.success = Send(cmd.command)
                Else
                    MessageBox.Show("Please enter a value between 0 - 255!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Same frame as read_enhanced_status_5; only the parameter code differs, here .41.50.
    ''' </summary>
    Public Shared Function read_antenna_polarisation(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                HexSize = get_HexSize(hex_syscode) + 9

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".41.50.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Writer for parameter .41.50; its frame and length rule match write_enhanced_status_5.
    ''' </summary>
    Public Shared Function write_antenna_polarisation(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_antenna_polarisation As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                If (hex_antenna_polarisation <> "") Then
                    Dim HexSize As Integer
                    HexSize = get_HexSize(hex_syscode) + 10

                    cmd.command = ".00." & HexSize.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".41.50.00.01" & hex_antenna_polarisation
                    cmd.success = Send(cmd.command)
                Else
                    MessageBox.Show("Please enter antenna polarisation!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Unlike most readers here, this one puts no ".00" byte between the channel and the system
    ''' code, and its parameter code is .41.43.
    ''' </summary>
    Public Shared Function read_anti_collision(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                ' The constant is 8 rather than 9 because this layout has one fewer fixed byte.
                ' With get_HexSize at 2 the length is 10, sent as "0A".
                HexSize = get_HexSize(hex_syscode) + 8

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & hex_syscode & ".41.43.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Writer for .41.43, also without the ".00" byte. Its constant of 9 is one above the reader's
    ''' 8, to cover the appended value.
    ''' </summary>
    Public Shared Function write_anti_collision(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_anti_collision As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                If (hex_anti_collision <> "") Then
                    Dim HexSize As Integer
                    HexSize = get_HexSize(hex_syscode) + 9

                    cmd.command = ".00." & HexSize.ToString("X2") & ".BF" & get_channel(channel) & hex_syscode & ".41.43.00.01" & hex_anti_collision
                    cmd.success = Send(cmd.command)
                Else
                    MessageBox.Show("Please enter anti_collision!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Reads parameter .51.57 using the standard layout, with ".00" before the system code.
    ''' </summary>
    Public Shared Function read_qvalue(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                HexSize = get_HexSize(hex_syscode) + 9

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".51.57.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Writes parameter .51.57. hex_qvalue is appended unchanged after .00.01 and counted as one
    ''' byte by the constant 10.
    ''' </summary>
    Public Shared Function write_qvalue(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_qvalue As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                If (hex_qvalue <> "") Then
                    Dim HexSize As Integer
                    HexSize = get_HexSize(hex_syscode) + 10

                    cmd.command = ".00." & HexSize.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".51.57.00.01" & hex_qvalue
                    cmd.success = Send(cmd.command)
                Else
                    MessageBox.Show("Please enter a q-value!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Reads parameter .4D.42 using the standard layout and constant 9.
    ''' </summary>
    Public Shared Function read_memory_bank(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                HexSize = get_HexSize(hex_syscode) + 9

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".4D.42.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Writes parameter .4D.42. hex_mb must carry its own leading dot, because nothing separates it
    ''' from .00.01.
    ''' </summary>
    Public Shared Function write_memory_bank(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_mb As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                If (hex_mb <> "") Then
                    Dim HexSize As Integer
                    HexSize = get_HexSize(hex_syscode) + 10

                    cmd.command = ".00." & HexSize.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".4D.42.00.01" & hex_mb
                    cmd.success = Send(cmd.command)
                Else
                    MessageBox.Show("Please enter memory bank!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Uses the shorter layout, like read_anti_collision: no ".00" before the system code and
    ''' constant 8. Its parameter code is .53.43.
    ''' </summary>
    Public Shared Function read_stored_configuration(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                HexSize = get_HexSize(hex_syscode) + 8

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & hex_syscode & ".53.43.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Sends BF like the writers, yet ends in .00.00 with no value, so its constant is 9, the same
    ''' as a standard read. Its parameter code is .52.44.
    ''' </summary>
    Public Shared Function reset_to_default(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                HexSize = get_HexSize(hex_syscode) + 9

                cmd.command = ".00." & HexSize.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".52.44.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Receive loop over the shared TCP Stream. Each pass of the outer loop does two blocking
    ''' reads, turns each into a dotted-hex string stored in RFIDreply.reply, then pumps window
    ''' messages once. It stops when bListenTCPIP is False at the top of a pass, when a read returns
    ''' 0 bytes, or on an IOException.
    ''' </summary>
    Private Shared Sub ListenTCPIP()
        ' The flag is tested only once per two reads, and each Read blocks. Clearing it elsewhere
        ' therefore takes effect only after data arrives or the read is interrupted.
        While bListenTCPIP = True
            For I As Short = 0 To 1
                Dim response As String
                Dim bytes As Int32
                response = ""
                ' Reads up to Client.ReceiveBufferSize bytes into ReceiveBytesTCPIP, so that array
                ' must be at least that long before listening starts or Read throws. The call
                ' blocks until data arrives.
                ' disconnect aborts the thread inside Read; Mono raises that as an IOException.
                Try
                    bytes = Stream.Read(ReceiveBytesTCPIP, 0, Client.ReceiveBufferSize)
                    If bytes = 0 Then
                        bListenTCPIP = False
                        Return
                    End If
                Catch ex As IOException
                    ' Unlike the zero-byte case, this return leaves bListenTCPIP unchanged.
                    Return
                End Try
                Dim count As Integer = 0
                ' Byte 1 of a reply is taken as its length, the same position the command builders
                ' put HexSize in. A read of 0 bytes means the peer closed the connection and ends
                ' listening; a read of 1 byte leaves count at 0 and publishes an empty reply.
                If bytes > 1 Then
                    ' count is clamped to the stated length, the bytes actually read, and the
                    ' array size. Example: a 20-byte read whose byte 1 is 0C gives count 12, so
                    ' bytes 0 to 11 form the reply and the other 8 are dropped. If byte 1 says 30
                    ' but only 20 arrived, count is 20.
                    count = Math.Min(CInt(ReceiveBytesTCPIP(1)), Math.Min(bytes, ReceiveBytesTCPIP.Length))
                End If
                ' Each byte becomes "." plus two uppercase hex digits, the same dotted form the
                ' command builders produce. Bytes 0 and 1 are kept, so bytes 00 0C at the start
                ' give ".00.0C".
                For i0 As Integer = 0 To count - 1
                    response = response & "." & ReceiveBytesTCPIP(i0).ToString("X2")
                Next
                ' Each read overwrites the shared reply. If two replies arrive in one pass and
                ' nothing reads in between, only the second is seen.
                RFIDreply.reply = response
            Next
            ' Processes pending window messages for this thread only after both reads have
            ' returned, so it does nothing while Read is waiting.
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Writes parameter .51.56. The mode check runs after HexSize is computed but before the
    ''' command is built, so an empty mode returns lack_of_input with command still "".
    ''' </summary>
    Public Shared Function write_protocol_mode(ByVal channel As String, ByVal hex_syscode As String, ByVal prtcl_mode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                ' The write constant 10 counts the mode value as one byte, the same as in the
                ' other standard writers.
                HexSize = get_HexSize(hex_syscode) + 10

                If (prtcl_mode = "") Then
                    MessageBox.Show("Please enter a protocol mode!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
                ' Unlike the other writers, this one inserts a "." before the value, so prtcl_mode
                ' must be bare hex digits such as "01".
                cmd.command = ".00." & HexSize.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".51.56.00.01." & prtcl_mode
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Reads parameter .51.56 with the standard layout and constant 9.
    ''' </summary>
    Public Shared Function read_protocol_mode(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                HexSize = get_HexSize(hex_syscode) + 9

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".51.56.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function

    ''' <summary>
    ''' Reads parameter .49.46 with the standard layout: ".00" before the system code and constant
    ''' 9.
    ''' </summary>
    Public Shared Function read_IF(ByVal channel As String, ByVal hex_syscode As String)
        Dim cmd As New sendcommand()
        cmd.command = ""
        If (IsNumeric(channel) = True) Then
            If (hex_syscode <> "") Then
                Dim HexSize As Integer
                HexSize = get_HexSize(hex_syscode) + 9

                cmd.command = ".00." & HexSize.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".49.46.00.00"
                cmd.success = Send(cmd.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If

        Return cmd
    End Function
End Class
