' Drives an RFID reader from a form with three button actions. One reads twelve reader settings in
' turn, one sends change_tag for targets "1" and "2", and one copies words from "1" to "2" and
' reads them back to check. Every step asks the RFID object for a telegramm, logs the sent command
' or a send failure to txtAnzeige, then pumps messages until the shared counter has risen by two,
' the send is not ok, or five seconds pass. Replies are taken from txtRcvHData only after that
' wait. Closing the form disconnects the reader.
Imports RFIDLibrary.RFIDControl
Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

    Public Delegate Sub MyEventEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Function refreshMonitorDel(ByVal lstnng As String, ByVal ascii_or_dec As Boolean) As Object

    ''' <summary>
    ''' Runs twelve read commands strictly one after another, each with the same four steps: get a
    ''' telegramm from an RFID read_* call, log it, wait, then copy the reply payload into that
    ''' command's own result box. Each step starts only after the previous wait ends. A step with no
    ''' reply costs up to five seconds, so a silent reader holds the button for about a minute (12 ×
    ''' 5 s).
    ''' </summary>
    Private Sub bnReadAllParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadAllParam.Click

        ' Holds the counter value the current wait aims for. It is recomputed just before each
        ' wait from the counter value at that moment.
        Dim returnValue As Integer

        ' Channel and system code are read from the combo boxes at each call, not once at the
        ' start, so a change made during a wait applies to the remaining commands. The system code
        ' text is passed through get_ascii2hex first.
        telegramm = RFID.read_power_transmit(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        ' Only ok and failed are logged. Any other status logs nothing, and because it is not ok
        ' the following wait ends at once.
        If telegramm.success = RFID.sendstatus.ok Then
            ' Concatenating Date.Now gives the local date and time in the current culture's
            ' default format.
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        ' The loop exits once counter reaches the captured value plus two, after a failed send,
        ' or after five seconds without the replies. DoEvents keeps the form
        ' pumping messages meanwhile, so counter can advance on the UI thread.
        returnValue = counter + 2
        ' replyDeadline is a form field, not a local. A nested click that sets its own deadline
        ' therefore also moves this wait's deadline later.
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            ' Buttons stay clickable during the wait, so a second click can start a nested
            ' sequence on the shared telegramm and counter; the waits end once counter reaches or
            ' passes their target, so the outer one still ends after it.
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        ' Keeps everything after the first six characters of the reply, e.g. "ABCDEF0123" gives
        ' "0123". A reply shorter than six characters gives an empty box.
        txtALLPT.Text = Mid(txtRcvHData.Text, 7)

        ' Every later block repeats the same send, log, wait and copy steps. Only the read_* call
        ' and the box that receives the payload change.
        telegramm = RFID.read_tries_allowed(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        ' Same six-character cut as the first step, applied to whatever txtRcvHData holds when the
        ' wait ends.
        txtALLTA.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_qvalue(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLQW.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_memory_bank(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLMB.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_sensing_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLSM.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_NumbTag(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLNT.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLQV.Text = Mid(txtRcvHData.Text, 7)

        ' The channel comes from cmbChannel as before, while read_channelDRM is the command
        ' itself.
        telegramm = RFID.read_channelDRM(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLCD.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_antenna_polarisation(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLAP.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_enhanced_status_5(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLE5.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_regioncode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        txtALLRC.Text = Mid(txtRcvHData.Text, 7)

        telegramm = RFID.read_IF(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
        End If

        returnValue = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        ' Last step. The handler ends without any summary, so only the twelve boxes and the
        ' txtAnzeige log show which reads went through.
        txtALLIF.Text = Mid(txtRcvHData.Text, 7)

    End Sub

    ''' <summary>
    ''' Sends change_tag to target "1" with txtTag1 and to target "2" with txtTag2, both converted
    ''' by get_ascii2hex. A wait separates the two sends, so the second command is issued only after
    ''' the first has been answered, refused or timed out.
    ''' </summary>
    Private Sub bnInitTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInitTags.Click

        Dim returnValue As Integer

        ' And evaluates both sides, and both boxes must be non-empty. If either is empty, nothing
        ' is sent and only the message box appears.
        If txtTag1.Text <> "" And txtTag2.Text <> "" Then

            telegramm = RFID.change_tag("1", RFID.get_ascii2hex(txtTag1.Text))
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Waiting here keeps the second command from going out before the first reply arrives
            ' or the five seconds run out.
            returnValue = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

            ' No wait follows this send, so the handler returns as soon as the second command has
            ' been issued and logged.
            telegramm = RFID.change_tag("2", RFID.get_ascii2hex(txtTag2.Text))
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

        Else
            MessageBox.Show("Please enter TagType!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Copies a range of words from "1" to "2" in three waited steps. It reads from "1" while Copy
    ''' is True, writes the text of txtCopy1 to "2", then reads "2" while Copy2 is True. Finally it
    ''' compares txtCopy1 with txtCopy2 and colours the status box green or red. Each flag is True
    ''' only for its own read and wait.
    ''' </summary>
    Private Sub bnCopyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyData.Click

        Dim returnValue As Integer

        ' Earlier results are cleared first. The final comparison then only sees text produced
        ' during this run, and the status box starts uncoloured.
        txtCopy1.Text = ""
        txtCopy2.Text = ""
        txtSuccessCopy.Text = ""
        txtSuccessCopy.BackColor = SystemColors.Control

        ' Both the word address and the number of words must be non-empty. Otherwise nothing is
        ' sent and no status is shown.
        If txtWordAdd.Text <> "" And txtNmbrWords.Text <> "" Then

            Copy = True

            ' Number of words and start address are passed exactly as typed.
            telegramm = RFID.single_read_words("1", txtNmbrWords.Text, txtWordAdd.Text)
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            returnValue = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

            ' Copy is lowered after the first wait, however that wait ended: reply, failed send or
            ' timeout.
            Copy = False

            ' The write uses txtCopy1 exactly as it stands after the first read, so an empty box
            ' passes an empty string. The address goes through get_Dec2Hex2 and Mid(..., 2) drops
            ' its first character; for example, a returned "01A" becomes "1A".
            telegramm = RFID.single_write_words_copy("2", txtNmbrWords.Text, Mid(get_Dec2Hex2(txtWordAdd.Text), 2), txtCopy1.Text)
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            returnValue = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

            Copy2 = True

            ' The verify read passes the address as typed, whereas the write above took it through
            ' get_Dec2Hex2.
            telegramm = RFID.single_read_words("2", txtNmbrWords.Text, txtWordAdd.Text)
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            returnValue = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop Until counter >= returnValue OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

            ' Copy2 is lowered before the comparison, however the wait ended.
            Copy2 = False

            ' Plain text equality. If neither read filled its box, the result is reported as
            ' failed.
            If txtCopy1.Text <> "" And txtCopy1.Text = txtCopy2.Text Then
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
    ''' The label is set to the 2-byte wording first and overwritten only when the box is unchecked.
    ''' Checked therefore shows 2-byte blocks and unchecked shows 4-byte blocks.
    ''' </summary>
    Private Sub chk16Bit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk16Bit.CheckedChanged

        Label11.Text = "Number of blocks (2-Byte)"
        If chk16Bit.Checked = False Then Label11.Text = "Number of blocks (4-Byte)"

    End Sub

    ''' <summary>
    ''' Runs on FormClosed, after the form has already closed, and disconnects the RFID object
    ''' whatever the reason for closing.
    ''' </summary>
    Private Sub DynamicForm_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        RFID.disconnect()

    End Sub

End Class
