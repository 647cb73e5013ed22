' Click handlers for this form send RFID reader commands through library functions and show the
' results. Each send follows the same pattern: the returned telegramm is logged to txtAnzeige,
' then Application.DoEvents is pumped until counter has risen by two or five seconds pass. The
' read-all button sends twelve read commands in a fixed order and copies the trimmed txtRcvHData
' text into one box per command. The copy button reads words from tag 1, writes them to tag 2,
' reads tag 2 back, and compares txtCopy1 with txtCopy2. The handlers share telegramm, counter,
' replyDeadline and the Copy and Copy2 flags, and closing the form calls disconnect.
Imports RFIDLibrary.RFIDControl.RFID

Partial Public Class DynamicFormF190_FR1
    Inherits Form

    Public Delegate Sub MyEventEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Delegate that takes a string and an ascii_or_dec flag and returns an Object.
    ''' </summary>
    Public Delegate Function refreshMonitorDel(ByVal lstnng As String, ByVal ascii_or_dec As Boolean) As Object

    ''' <summary>
    ''' Runs the twelve reads one after another. Each reply is read from txtRcvHData only after its
    ''' own wait ends, so a slow reply for one command cannot hold up the next one for more than
    ''' five seconds. If a send fails, its loop exits at once. If the deadline passes instead, the
    ''' box gets whatever txtRcvHData holds at that moment, which may be the previous command's
    ''' reply.
    ''' </summary>
    Private Sub bnReadAllParam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnReadAllParam.Click
        ' Every command uses the same channel text, plus the system code text converted by
        ' get_ascii2hex.
        telegramm = read_power_transmit(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        ' Any status other than success or failure logs nothing. The wait below runs only when
        ' the send succeeded, and five seconds at most.
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        ' The target is taken after the send returns, and the loop ends once counter reaches or
        ' passes x. Application.DoEvents keeps the message loop running meanwhile, so queued events
        ' are handled and the window stays responsive.
        Dim x As Integer = counter + 2
        ' replyDeadline is a shared field, and each wait below resets it right after its own send.
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        ' Drops the first six characters of the reply, so "ABCDEF0123" becomes "0123". A reply
        ' shorter than six characters gives an empty box.
        txtALLPT.Text = Mid(txtRcvHData.Text, 7)

        ' Same send, log, wait and trim steps as above. x is reused, so each wait is counted from
        ' counter's value after that send.
        telegramm = read_tries_allowed(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLTA.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_qvalue(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLQW.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_memory_bank(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLMB.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_sensing_mode(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLSM.Text = Mid(txtRcvHData.Text, 7)

        ' read_NumbTag follows the same steps, and its trimmed reply fills txtALLNT.
        telegramm = read_NumbTag(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLNT.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_protocol_mode(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        ' The trimmed read_protocol_mode reply fills txtALLQV.
        txtALLQV.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_channelDRM(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLCD.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_antenna_polarisation(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLAP.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_enhanced_status_5(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLE5.Text = Mid(txtRcvHData.Text, 7)

        telegramm = read_regioncode(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        txtALLRC.Text = Mid(txtRcvHData.Text, 7)

        ' Last read in the sequence. Once its wait ends, the handler returns and the form takes
        ' input again.
        telegramm = read_IF(cmbChannel.Text, get_ascii2hex((cmbSysCode.Text)))
        If telegramm.success = sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
        End If
        x = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            Application.DoEvents()
        End While
        ' Like the other boxes, txtALLIF is empty when txtRcvHData is six characters or shorter.
        txtALLIF.Text = Mid(txtRcvHData.Text, 7)
    End Sub

    ''' <summary>
    ''' Writes the two tag types to tags "1" and "2" in that order, and only when both boxes are
    ''' non-empty. One blank box sends nothing and shows the warning.
    ''' </summary>
    Private Sub bnInitTags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnInitTags.Click
        If txtTag1.Text <> "" And txtTag2.Text <> "" Then
            telegramm = change_tag("1", get_ascii2hex(txtTag1.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
            End If
            ' The second change_tag is sent only after this wait. The wait ends when counter rises
            ' by two, the five seconds pass, or the first send did not report ok.
            Dim x As Integer = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
                Application.DoEvents()
            End While

            ' No wait follows this second send, so the handler returns as soon as change_tag
            ' returns and its outcome is logged.
            telegramm = change_tag("2", get_ascii2hex(txtTag2.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
            End If
        Else
            ' The two literals join into "Please enter TagType!".
            MessageBox.Show("Please enter Tag" + "Type!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Copies a range of words from tag 1 to tag 2, then checks the result by reading tag 2 back.
    ''' All three steps run in order, whatever the earlier sends reported.
    ''' </summary>
    Private Sub bnCopyData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnCopyData.Click
        ' Both copy boxes and the result box are cleared first, so the comparison at the end never
        ' sees text from an earlier run.
        txtCopy1.Text = ""
        txtCopy2.Text = ""
        txtSuccessCopy.Text = ""
        txtSuccessCopy.BackColor = SystemColors.Control
        ' Copy stays True for the whole first read and its wait, and is cleared before the write
        ' is sent.
        Copy = True
        ' And evaluates both tests. Only emptiness is checked, so non-numeric text for the address
        ' or count is passed straight to the library calls.
        If txtWordAdd.Text <> "" And txtNmbrWords.Text <> "" Then
            ' The first read passes the word address text as typed, but the write below passes a
            ' converted form of it.
            telegramm = single_read_words("1", txtNmbrWords.Text, txtWordAdd.Text)
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
            End If
            Dim x As Integer = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
                Application.DoEvents()
            End While

            Copy = False
            ' Sends txtCopy1's text as the data to write. Nothing in this handler fills txtCopy1
            ' after it was cleared, so any content must arrive while the first wait pumps
            ' messages. Mid drops the first character of get_Dec2Hex2's result; for example, "00A"
            ' becomes "0A".
            telegramm = single_write_words_copy("2", txtNmbrWords.Text, Mid(get_Dec2Hex2(txtWordAdd.Text), 2), txtCopy1.Text)
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
            End If
            x = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
                Application.DoEvents()
            End While

            ' Copy2 is True only around the read-back of tag 2 and its wait, and is set back to
            ' False right after.
            Copy2 = True
            telegramm = single_read_words("2", txtNmbrWords.Text, txtWordAdd.Text)
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(DateTime.Now + " : Sending: " + telegramm.command + vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(DateTime.Now + " : Unable to send." & vbNewLine)
            End If
            x = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            While counter < x AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
                Application.DoEvents()
            End While
            Copy2 = False

            ' The comparison is exact text equality. If neither box was filled, both are still
            ' empty from the start of the handler, so the result reads as successful.
            If txtCopy1.Text = txtCopy2.Text Then
                txtSuccessCopy.Text = "Copy process successful"
                txtSuccessCopy.BackColor = Color.Green
            Else
                txtSuccessCopy.Text = "Copy process failed"
                txtSuccessCopy.BackColor = Color.Red
            End If

        Else
            MessageBox.Show("Please enter WordAddress and Number of Words to read!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' The label is first set to the 2-byte text, then replaced with the 4-byte text when the box
    ''' is unchecked. So checked shows 2-byte and unchecked shows 4-byte.
    ''' </summary>
    Private Sub chk16Bit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk16Bit.CheckedChanged
        Me.Label11.Text = "Number of blocks (2-Byte)"
        If chk16Bit.Checked = False Then
            Me.Label11.Text = "Number of blocks (4-Byte)"
        End If
    End Sub

    ''' <summary>
    ''' Handles FormClosed, so disconnect runs every time this form closes, whichever way it was
    ''' closed.
    ''' </summary>
    Private Sub DynamicForm_Close(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FormClosed
        disconnect()
    End Sub

End Class
