' Drives an RFID reader over TCP: connect opens a shared TcpClient and NetworkStream and starts a
' listener thread, and disconnect tears them down. The command methods check their string
' arguments with IsNumeric or emptiness tests, build a dotted hex command string and pass it to
' Send, which writes the converted bytes to the shared stream. Each returns a sendcommand holding
' the command text and a status: Send's 1 or 0, or sendstatus.lack_of_input after a message box
' when input is missing. Every field is Shared, so there is one connection per process, and
' connect must succeed before commands can reach the reader.
Imports System.Threading
Imports System.IO.Ports
Partial Public Class RFID
    ''' <summary>
    ''' Replaced with a fresh TcpClient on every connect call; this first instance also fixes the
    ''' size of ReceiveBytesTCPIP.
    ''' </summary>
    Private Shared Client As New System.Net.Sockets.TcpClient
    Private Shared Stream As System.Net.Sockets.NetworkStream
    ''' <summary>
    ''' A placeholder thread created at type initialisation; connect swaps in a new Thread before
    ''' starting it.
    ''' </summary>
    Private Shared ListenTCPIPThread As New System.Threading.Thread(AddressOf ListenTCPIP)
    ''' <summary>
    ''' The bounds 0 To ReceiveBufferSize give ReceiveBufferSize + 1 elements, sized once from the
    ''' initial client and not resized when connect replaces Client.
    ''' </summary>
    Private Shared ReceiveBytesTCPIP(0 To Client.ReceiveBufferSize) As Byte
    ''' <summary>
    ''' Set True just before the listener thread starts, and False when a connect attempt throws or
    ''' when disconnect runs.
    ''' </summary>
    Private Shared bListenTCPIP As Boolean
    ''' <summary>
    ''' Returns True only when the probe socket connects within the timeout and the real TcpClient
    ''' then connects; the port string is converted implicitly to the integer the socket APIs take.
    ''' </summary>
    Public Shared Function connect(ByVal IP As String, ByVal port As String)

        ' A throwaway socket used only to test reachability with a time limit, since
        ' TcpClient.Connect offers no timeout of its own.
        Dim Client1 As New System.Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
        Dim ConnectResult As IAsyncResult
        ConnectResult = Client1.BeginConnect(IP, port, Nothing, Nothing)
        ' Blocks for at most 10000 ms; on timeout the probe is closed and connect returns False
        ' without touching Client or Stream.
        Dim success As Boolean = ConnectResult.AsyncWaitHandle.WaitOne(10000, True)
        If Not success Then
            Client1.Close()
            Return False
        End If
        ' The probe is closed even after success; the real connection is made again on a new
        ' TcpClient below.
        Client1.Close()

        Client = New System.Net.Sockets.TcpClient
        Try
            Client.Connect(IP, port)
        Catch ex As SystemException
            bListenTCPIP = False
            If Stream IsNot Nothing Then Stream.Close()
            Client.Close()
            Return False
        End Try

        If Client.Connected = True Then
            Stream = Client.GetStream()
            bListenTCPIP = True
            ' A fresh Thread is required because a Thread object that has already been started
            ' cannot be started again.
            ListenTCPIPThread = New System.Threading.Thread(AddressOf ListenTCPIP)
            ListenTCPIPThread.Start()
            Return True
        Else
            Stream.Close()
            Client.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Clears the listener flag first, then aborts the thread and closes stream and client; returns
    ''' False if either close throws, e.g. a NullReferenceException when connect never succeeded and
    ''' Stream is Nothing.
    ''' </summary>
    Public Shared Function disconnect()
        bListenTCPIP = False

        ' Any failure to abort the listener is swallowed so the stream and client are still
        ' closed.
        Try : ListenTCPIPThread.Abort() : Catch ex As SystemException : End Try
        Try : Stream.Close() : Catch ex As SystemException : Return False : End Try
        Try : Client.Close() : Catch ex As SystemException : Return False : End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns the Byte 1 on success and 0 when writing throws any SystemException, including the
    ''' NullReferenceException raised when no connection was ever opened.
    ''' </summary>
    Public Shared Function Send(ByVal command As String)
        Dim success As Byte = 1
        Try
            ' Writes the bytes produced by sending(command), using get_HexSize(command) as the
            ' count.
            Stream.Write(sending(command), 0, get_HexSize(command))
        Catch ex As SystemException
            success = 0
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Only checks that channel is numeric and hex_tag is non-empty; hex_tag is appended exactly as
    ''' typed after the prefix and the get_channel result.
    ''' </summary>
    Public Shared Function change_tag(ByVal channel As String, ByVal hex_tag As String)
        Dim cmd As sendcommand
        ' Starting empty means every early return for bad input carries an empty command string.
        cmd.command = ""
        If IsNumeric(channel) Then
            If hex_tag <> "" Then
                cmd.command = ".00.06.04" & get_channel(channel) & hex_tag
                ' CByte turns Send's 1 or 0 into the Byte status field; the same pattern is used
                ' by every builder below.
                cmd.success = CByte(Send(cmd.command))
            Else
                MessageBox.Show("Please enter a Transponder", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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

    Public Shared Function quit(ByVal channel As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            cmd.command = ".00.04.02" & get_channel(channel)
            cmd.success = CByte(Send(cmd.command))
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If
        Return cmd
    End Function

    ''' <summary>
    ''' mode follows a literal ".0", so a single-digit mode forms one two-digit byte, e.g. mode "3"
    ''' gives ".03".
    ''' </summary>
    Public Shared Function configuration_store(ByVal channel As String, ByVal mode As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(mode) Then
                cmd.command = ".00.05.17" & get_channel(channel) & ".0" & mode
                cmd.success = CByte(Send(cmd.command))
            Else
                MessageBox.Show("Please enter a mode!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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
    ''' Takes no input, so there is no validation and the command text is fixed.
    ''' </summary>
    Public Shared Function reset()
        Dim cmd As sendcommand
        cmd.command = ".00.04.16.00"
        cmd.success = CByte(Send(cmd.command))
        Return cmd
    End Function

    Public Shared Function set_multiplexed_mode(ByVal mode As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(mode) Then
            ' Same ".0" & mode convention as configuration_store; mode "1" yields
            ' ".00.05.9B.00.01".
            cmd.command = ".00.05.9B.00.0" & mode
            cmd.success = CByte(Send(cmd.command))
        Else
            MessageBox.Show("Please enter a multiplexed Mode", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If
        Return cmd
    End Function

    Public Shared Function set_triggermode(ByVal identchannel As String, ByVal sensorchannel As String, ByVal mode As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(identchannel) Then
            If IsNumeric(sensorchannel) Then
                If IsNumeric(mode) Then
                    ' identchannel is inserted raw after the dot while sensorchannel goes through
                    ' get_chnnl; e.g. identchannel "1", mode "2" gives ".00.05.9C.1" followed by
                    ' the sensor part and ".02".
                    cmd.command = ".00.05.9C." & identchannel & get_chnnl(sensorchannel) & ".0" & mode
                    cmd.success = CByte(Send(cmd.command))
                Else
                    MessageBox.Show("Please enter a triggermode!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter sensorchannel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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
    ''' Identical in shape to enhanced_read_fixcode; only the opcode after the length field differs
    ''' (01 here, 1D there).
    ''' </summary>
    Public Shared Function single_read_fixcode(ByVal channel As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            cmd.command = ".00.04.01" & get_channel(channel)
            cmd.success = CByte(Send(cmd.command))
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If
        Return cmd
    End Function

    Public Shared Function enhanced_read_fixcode(ByVal channel As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            cmd.command = ".00.04.1D" & get_channel(channel)
            cmd.success = CByte(Send(cmd.command))
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If
        Return cmd
    End Function

    Public Shared Function single_read_words(ByVal channel As String, ByVal nmbrwords As String, ByVal wordaddress As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(nmbrwords) Then
                If IsNumeric(wordaddress) Then
                    ' Argument order in the command is word count, then channel via get_chnnl (not
                    ' get_channel as elsewhere), then the word address via get_Dec2Hex4.
                    cmd.command = ".00.06.10" & get_NmbrWords(nmbrwords) & get_chnnl(channel) & get_Dec2Hex4(wordaddress)
                    cmd.success = CByte(Send(cmd.command))
                Else
                    MessageBox.Show("Please enter a wordaddress", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a number of words", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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
    ''' Same layout as single_read_words with opcode 19 instead of 10.
    ''' </summary>
    Public Shared Function enhanced_read_words(ByVal channel As String, ByVal nmbrwords As String, ByVal wordaddress As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(nmbrwords) Then
                If IsNumeric(wordaddress) Then
                    cmd.command = ".00.06.19" & get_NmbrWords(nmbrwords) & get_chnnl(channel) & get_Dec2Hex4(wordaddress)
                    cmd.success = CByte(Send(cmd.command))
                Else
                    MessageBox.Show("Please enter a wordaddress", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a number of words", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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

    Public Shared Function single_write_words(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_wordaddr As String, ByVal hex_words As String)
        Dim channelBits, sizeBits As String
        ' Counts eight-character groups of data with the dots stripped: ".01.02.03.04" has 8 hex
        ' digits and gives Ceiling(8/8) = 1, while 12 digits gives Ceiling(12/8) = 2.
        Dim controlByte As String = CStr(Math.Ceiling(Len(hex_words.Replace(".", "")) / 8))
        ' The group count becomes a binary string padded to 4 digits and the channel one padded to
        ' 3; each is read back as a number and written as a hex digit, and the two digits are
        ' joined into controlByte.
        sizeBits = dec2bin(CLng(controlByte)).PadLeft(4, "0"c)
        channelBits = dec2bin(CLng(get_channel_X(channel))).PadLeft(3, "0"c)
        controlByte = Hex(BinToDec(sizeBits)) & Hex(BinToDec(channelBits))
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_words <> "" Then
                    ' The data term counts bytes as hex digits / 2, so 8 digits add 4; CInt rounds
                    ' any half, e.g. 7 digits give 3.5, rounded to 4. The rest is
                    ' get_HexSize(hex_syscode) + 5, so hex_syscode affects only this length and is
                    ' not written into the command.
                    Dim length As Integer = CInt(get_HexSize(hex_syscode) + 5 + Len(hex_words.Replace(".", "")) / 2)
                    ' The literal before hex_words already ends with ".", so a leading dot is
                    ' dropped to avoid "..".
                    If hex_words.StartsWith(".") Then
                        hex_words = hex_words.Remove(0, 1)
                    End If
                    ' The length is written as two uppercase hex digits, e.g. 12 becomes "0C";
                    ' hex_wordaddr is inserted without any check.
                    cmd.command = ".00." & length.ToString("X2") & ".40." & controlByte & ".00." & hex_wordaddr & "." & hex_words
                    cmd.success = CByte(Send(cmd.command))
                Else
                    MessageBox.Show("Please enter Data!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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
    ''' Builds the same frame as single_write_words, with the same control byte and length rules;
    ''' only the opcode differs (1A instead of 40).
    ''' </summary>
    Public Shared Function enhanced_write_words(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_wordaddr As String, ByVal hex_words As String)
        Dim channelBits, sizeBits As String
        Dim controlByte As String = CStr(Math.Ceiling(Len(hex_words.Replace(".", "")) / 8))
        sizeBits = dec2bin(CLng(controlByte)).PadLeft(4, "0"c)
        channelBits = dec2bin(CLng(get_channel_X(channel))).PadLeft(3, "0"c)
        controlByte = Hex(BinToDec(sizeBits)) & Hex(BinToDec(channelBits))
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If hex_syscode <> "" Then
                If hex_words <> "" Then
                    Dim length As Integer = CInt(get_HexSize(hex_syscode) + 5 + Len(hex_words.Replace(".", "")) / 2)
                    If hex_words.StartsWith(".") Then
                        hex_words = hex_words.Remove(0, 1)
                    End If
                    cmd.command = ".00." & length.ToString("X2") & ".1A." & controlByte & ".00." & hex_wordaddr & "." & hex_words
                    cmd.success = CByte(Send(cmd.command))
                Else
                    MessageBox.Show("Please enter Data!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmd.success = sendstatus.lack_of_input
                    Return cmd
                End If
            Else
                MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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

    Public Shared Function set_password_mode(ByVal channel As String, ByVal mode As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(mode) Then
                ' mode is appended after ".0", so a one-digit mode becomes a single byte, as in
                ' configuration_store.
                cmd.command = ".00.05.18" & get_channel(channel) & ".0" & mode
                cmd.success = CByte(Send(cmd.command))
            Else
                MessageBox.Show("Please enter a password mode!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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

    Public Shared Function change_password(ByVal channel As String, ByVal hex_both_passwords As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            ' Requires exactly 8 as reported by get_HexSize, meant as old and new passwords of 4
            ' bytes each, concatenated in one string.
            If Not hex_both_passwords = "" And get_HexSize(hex_both_passwords) = 8 Then
                ' The length field is fixed at 0C because the password size is enforced by the
                ' check above.
                cmd.command = ".00.0C.41" & get_channel(channel) & hex_both_passwords
                cmd.success = CByte(Send(cmd.command))
            Else
                MessageBox.Show("Please enter an old and a new password with the length of 4 bytes per password!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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

    Public Shared Function set_password(ByVal channel As String, ByVal password As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            ' Same rule with a size of exactly 4; the password is appended after a fixed ".00.00".
            If Not password = "" And get_HexSize(password) = 4 Then
                cmd.command = ".00.0A.42" & get_channel(channel) & ".00.00" & password
                cmd.success = CByte(Send(cmd.command))
            Else
                MessageBox.Show("Please enter a password with lenght of 4 bytes!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If
        Return cmd
    End Function

    Public Shared Function single_get_configuration(ByVal channel As String, ByVal configaddress As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(configaddress) Then
                ' configaddress is converted by get_Dec2Hex2 and placed after a literal ".00".
                cmd.command = ".00.06.61" & get_channel(channel) & ".00" & get_Dec2Hex2(configaddress)
                cmd.success = CByte(Send(cmd.command))
            Else
                MessageBox.Show("Please enter a configaddress!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If
        Return cmd
    End Function

    ''' <summary>
    ''' Same layout as single_get_configuration with opcode 68 instead of 61.
    ''' </summary>
    Public Shared Function enhanced_get_configuration(ByVal channel As String, ByVal configaddress As String)
        Dim cmd As sendcommand
        cmd.command = ""
        If IsNumeric(channel) Then
            If IsNumeric(configaddress) Then
                cmd.command = ".00.06.68" & get_channel(channel) & ".00" & get_Dec2Hex2(configaddress)
                cmd.success = CByte(Send(cmd.command))
            Else
                MessageBox.Show("Please enter a configaddress!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmd.success = sendstatus.lack_of_input
                Return cmd
            End If
        Else
            MessageBox.Show("Please select a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmd.success = sendstatus.lack_of_input
            Return cmd
        End If
        Return cmd
    End Function

End Class
