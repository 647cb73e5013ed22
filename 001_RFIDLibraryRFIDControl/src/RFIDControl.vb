' Builds dotted-hex command frames for transmit-power, DRM-sequence and tries-allowed settings,
' passes each to Send, and returns a sendcommand holding the frame text and a status. Each
' function checks its inputs in a fixed order before building anything: a numeric channel, then a
' non-empty system code, then any data values. At the first gap it shows a warning box and returns
' lack_of_input, and nothing is sent. Every frame has the same layout: a length byte, BE for reads
' or BF for writes, the get_channel text, the system code, a two-byte tag, a two-byte data length
' and the data. The length byte is get_HexSize of the system code plus 9 plus the data length.
Imports System.Windows.Forms
Partial Public Class RFID
    ''' <summary>
    ''' Sends six power values in one BF write under tag 50.54. The data-length field is 0C (12), so
    ''' each value counts as two bytes. The length byte is the system code size plus 9 plus 12,
    ''' which gives the plus 21 below. The larger variants follow the same rule with 0E/23, 10/25,
    ''' 12/27 and 14/29.
    ''' </summary>
    Public Shared Function write_power_transmit6(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String, ByVal hex_power_transmit4 As String, ByVal hex_power_transmit5 As String, ByVal hex_power_transmit6 As String)
        ' command starts empty, so a call rejected by any check below returns a blank frame
        ' together with lack_of_input.
        Dim new_sendcommand As New sendcommand With {.command = ""}
        ' IsNumeric rejects an empty or non-numeric channel before get_channel is ever reached.
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                ' Only emptiness is checked for the values; their hex content and size are not.
                ' The length fields always count two bytes per value whatever the strings hold.
                If Not hex_power_transmit = "" AndAlso Not hex_power_transmit2 = "" AndAlso Not hex_power_transmit3 = "" AndAlso Not hex_power_transmit4 = "" AndAlso Not hex_power_transmit5 = "" AndAlso Not hex_power_transmit6 = "" Then
                    ' Example: if get_HexSize gives 2 for the system code, tmp is 23 and is
                    ' written as 17. X2 pads to at least two digits, so a total above 255 would
                    ' print three.
                    Dim tmp As Integer = get_HexSize(hex_syscode) + 21
                    ' The system code and the power values are appended with no dot added between
                    ' them. Each one must therefore begin with its own dot to keep the dotted byte
                    ' layout, unlike the tries and sequence values further down, which get a dot
                    ' inserted.
                    new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00.0C" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3 & hex_power_transmit4 & hex_power_transmit5 & hex_power_transmit6
                    ' Send's result becomes the status. The frame text stays in command either
                    ' way, so the caller can see what was built.
                    new_sendcommand.success = Send(new_sendcommand.command)
                Else
                    ' Only the first failing check, in the order channel, system code, values,
                    ' produces a message. Later fields are not examined once one fails.
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' lack_of_input tells the caller nothing was sent. command is still the empty
                    ' string set at the top.
                    new_sendcommand.success = sendstatus.lack_of_input
                    Return new_sendcommand
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        ' Reached only on the path that called Send; every rejection has already returned above.
        Return new_sendcommand
    End Function
    ''' <summary>
    ''' Seven-value form: the six-value frame with one more value appended, so the data length
    ''' becomes 0E (14) and the offset becomes 23.
    ''' </summary>
    Public Shared Function write_power_transmit7(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String, ByVal hex_power_transmit4 As String, ByVal hex_power_transmit5 As String, ByVal hex_power_transmit6 As String, ByVal hex_power_transmit7 As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                ' All seven values must be non-empty; one blank value blocks the whole write.
                If Not hex_power_transmit = "" AndAlso Not hex_power_transmit2 = "" AndAlso Not hex_power_transmit3 = "" AndAlso Not hex_power_transmit4 = "" AndAlso Not hex_power_transmit5 = "" AndAlso Not hex_power_transmit6 = "" AndAlso Not hex_power_transmit7 = "" Then
                    Dim tmp As Integer = get_HexSize(hex_syscode) + 23
                    new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00.0E" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3 & hex_power_transmit4 & hex_power_transmit5 & hex_power_transmit6 & hex_power_transmit7
                    new_sendcommand.success = Send(new_sendcommand.command)
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    new_sendcommand.success = sendstatus.lack_of_input
                    Return new_sendcommand
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        Return new_sendcommand
    End Function
    ''' <summary>
    ''' Eight-value form: data length 10 (16) and offset 25, again two bytes per value plus the
    ''' fixed 9.
    ''' </summary>
    Public Shared Function write_power_transmit8(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String, ByVal hex_power_transmit4 As String, ByVal hex_power_transmit5 As String, ByVal hex_power_transmit6 As String, ByVal hex_power_transmit7 As String, ByVal hex_power_transmit8 As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_power_transmit = "" AndAlso Not hex_power_transmit2 = "" AndAlso Not hex_power_transmit3 = "" AndAlso Not hex_power_transmit4 = "" AndAlso Not hex_power_transmit5 = "" AndAlso Not hex_power_transmit6 = "" AndAlso Not hex_power_transmit7 = "" AndAlso Not hex_power_transmit8 = "" Then
                    Dim tmp As Integer = get_HexSize(hex_syscode) + 25
                    new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00.10" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3 & hex_power_transmit4 & hex_power_transmit5 & hex_power_transmit6 & hex_power_transmit7 & hex_power_transmit8
                    new_sendcommand.success = Send(new_sendcommand.command)
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    new_sendcommand.success = sendstatus.lack_of_input
                    Return new_sendcommand
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        Return new_sendcommand
    End Function
    ''' <summary>
    ''' Nine-value form: data length 12 (18) and offset 27.
    ''' </summary>
    Public Shared Function write_power_transmit9(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String, ByVal hex_power_transmit4 As String, ByVal hex_power_transmit5 As String, ByVal hex_power_transmit6 As String, ByVal hex_power_transmit7 As String, ByVal hex_power_transmit8 As String, ByVal hex_power_transmit9 As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_power_transmit = "" AndAlso Not hex_power_transmit2 = "" AndAlso Not hex_power_transmit3 = "" AndAlso Not hex_power_transmit4 = "" AndAlso Not hex_power_transmit5 = "" AndAlso Not hex_power_transmit6 = "" AndAlso Not hex_power_transmit7 = "" AndAlso Not hex_power_transmit8 = "" AndAlso Not hex_power_transmit9 = "" Then
                    Dim tmp As Integer = get_HexSize(hex_syscode) + 27
                    new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00.12" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3 & hex_power_transmit4 & hex_power_transmit5 & hex_power_transmit6 & hex_power_transmit7 & hex_power_transmit8 & hex_power_transmit9
                    new_sendcommand.success = Send(new_sendcommand.command)
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    new_sendcommand.success = sendstatus.lack_of_input
                    Return new_sendcommand
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        Return new_sendcommand
    End Function
    ''' <summary>
    ''' Ten-value form: data length 14 (20) and offset 29. Each value added across these variants
    ''' raises both numbers by two.
    ''' </summary>
    Public Shared Function write_power_transmit10(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_power_transmit As String, ByVal hex_power_transmit2 As String, ByVal hex_power_transmit3 As String, ByVal hex_power_transmit4 As String, ByVal hex_power_transmit5 As String, ByVal hex_power_transmit6 As String, ByVal hex_power_transmit7 As String, ByVal hex_power_transmit8 As String, ByVal hex_power_transmit9 As String, ByVal hex_power_transmit10 As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_power_transmit = "" AndAlso Not hex_power_transmit2 = "" AndAlso Not hex_power_transmit3 = "" AndAlso Not hex_power_transmit4 = "" AndAlso Not hex_power_transmit5 = "" AndAlso Not hex_power_transmit6 = "" AndAlso Not hex_power_transmit7 = "" AndAlso Not hex_power_transmit8 = "" AndAlso Not hex_power_transmit9 = "" AndAlso Not hex_power_transmit10 = "" Then
                    Dim tmp As Integer = get_HexSize(hex_syscode) + 29
                    new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".50.54.00.14" & hex_power_transmit & hex_power_transmit2 & hex_power_transmit3 & hex_power_transmit4 & hex_power_transmit5 & hex_power_transmit6 & hex_power_transmit7 & hex_power_transmit8 & hex_power_transmit9 & hex_power_transmit10
                    new_sendcommand.success = Send(new_sendcommand.command)
                Else
                    MessageBox.Show("Please enter power transmit!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    new_sendcommand.success = sendstatus.lack_of_input
                    Return new_sendcommand
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        Return new_sendcommand
    End Function

    ''' <summary>
    ''' Reads the DRM setting with a BE frame under tag 43.44 and data length 00.00. With no data,
    ''' the length byte is just the system code size plus 9.
    ''' </summary>
    Public Shared Function read_channelDRM(ByVal channel As String, ByVal hex_syscode As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                Dim tmp As Integer = get_HexSize(hex_syscode) + 9
                new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".43.44.00.00"
                new_sendcommand.success = Send(new_sendcommand.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        Return new_sendcommand
    End Function
    ''' <summary>
    ''' Writes a DRM sequence of one to ten bytes under tag 43.44. The byte count used in both
    ''' length fields is worked out from the text length of the sequence.
    ''' </summary>
    Public Shared Function write_channelDRM(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_sequence As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_sequence = "" Then
                    ' Len counts characters including the dots. A dotted sequence of n two-digit
                    ' bytes has 3n-1 characters, and the cases below map that length back to n.
                    Dim count As Integer = Len(hex_sequence)
                    ' Example: 01.02.03 has 8 characters, so count becomes 3. The data-length
                    ' field then reads 03, and tmp is the system code size plus 12. Only the
                    ' length is tested, so any 8-character text passes as three bytes.
                    Select Case count
                        Case 2
                            count = 1
                        Case 5
                            count = 2
                        Case 8
                            count = 3
                        Case 11
                            count = 4
                        Case 14
                            count = 5
                        Case 17
                            count = 6
                        Case 20
                            count = 7
                        Case 23
                            count = 8
                        Case 26
                            count = 9
                        Case 29
                            count = 10
                        Case Else
                            ' Lengths not of the 3n-1 form, or longer than ten bytes (29
                            ' characters), stop here and nothing is sent.
                            MessageBox.Show("Please enter a sequence of one to ten bytes!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            new_sendcommand.success = sendstatus.lack_of_input
                            Return new_sendcommand
                    End Select

                    ' count now holds bytes, not characters, since the Select replaced the Len
                    ' result.
                    Dim tmp As Integer = get_HexSize(hex_syscode) + 9 + count
                    ' A dot is inserted before hex_sequence, so the sequence is expected without a
                    ' leading dot, in the form AA.BB.
                    new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".43.44.00." & count.ToString("X2") & "." & hex_sequence
                    new_sendcommand.success = Send(new_sendcommand.command)
                Else
                    MessageBox.Show("Please enter sequence!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    new_sendcommand.success = sendstatus.lack_of_input
                    Return new_sendcommand
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        Return new_sendcommand
    End Function
    ''' <summary>
    ''' Reads tries-allowed with a BE frame under tag 54.41 and zero data length. It is built like
    ''' read_channelDRM apart from the tag.
    ''' </summary>
    Public Shared Function read_tries_allowed(ByVal channel As String, ByVal hex_syscode As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                Dim tmp As Integer = get_HexSize(hex_syscode) + 9
                ' The offset of 9 matches the empty data length 00.00, as in the other reads.
                new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".54.41.00.00"
                new_sendcommand.success = Send(new_sendcommand.command)
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        Return new_sendcommand
    End Function
    ''' <summary>
    ''' Writes tries-allowed as a single data byte, so the data length is 00.01 and the offset is 9
    ''' plus one, giving 10.
    ''' </summary>
    Public Shared Function write_tries_allowed(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_triesallowed As String)
        Dim new_sendcommand As New sendcommand With {.command = ""}
        If IsNumeric(channel) Then
            If Not hex_syscode = "" Then
                If Not hex_triesallowed = "" Then
                    ' The length fields count exactly one byte whatever hex_triesallowed holds,
                    ' since only emptiness is checked above.
                    Dim tmp As Integer = get_HexSize(hex_syscode) + 10
                    ' A dot is added before hex_triesallowed, so it is passed as bare hex digits
                    ' without a leading dot.
                    new_sendcommand.command = ".00." & tmp.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".54.41.00.01." & hex_triesallowed
                    new_sendcommand.success = Send(new_sendcommand.command)
                Else
                    MessageBox.Show("Please enter tries allowed!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    new_sendcommand.success = sendstatus.lack_of_input
                    Return new_sendcommand
                End If
            Else
                MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                new_sendcommand.success = sendstatus.lack_of_input
                Return new_sendcommand
            End If
        Else
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            new_sendcommand.success = sendstatus.lack_of_input
            Return new_sendcommand
        End If
        ' Reached only after Send has run; the rejections above each return their own
        ' lack_of_input result.
        Return new_sendcommand
    End Function
End Class
