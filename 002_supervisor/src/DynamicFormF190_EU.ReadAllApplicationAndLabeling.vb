' Handlers for a form that drives an RFID reader through RFIDLibrary. They read twelve settings in
' one pass, initialise two tags, copy words from tag 1 to tag 2, scan and label tags, and
' disconnect when the form closes. Each request goes through a library helper that returns a
' telegram, and the telegram's status is logged to txtAnzeige. Most requests are followed by a
' wait that pumps messages until the form's counter has risen by two, the send has failed, or five
' seconds have passed. Results pass through shared form state: txtRcvHData, txtCopy1 and txtCopy2,
' and the flags Copy, Copy2, bScanTags and bLabeling, which the handlers set around their
' requests.
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends twelve read requests, one after another, to the channel and system code chosen in the
    ''' combo boxes, and fills one text box per setting from the reply text. Every step has the same
    ''' shape: send, log, wait, then copy txtRcvHData from its seventh character on. A further
    ''' setting is added by repeating one block with its own helper and target box.
    ''' </summary>
    Private Sub bnReadAllParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnReadAllParam.Click
        Dim iStart As Integer

        ' ALL PT - Power Transmit
        telegramm = read_power_transmit(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        ' Only OK and failed are logged. Any other status writes no log line, and because it is
        ' not OK the wait below ends at once.
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        ' Busy-waits while pumping messages until counter has moved on by at least two. A failed
        ' send, or five seconds without the replies, ends the wait; this step and all later
        ' ones still run.
        iStart = counter + 2
        ' replyDeadline is a form field that is reset for every request, so each request gets its
        ' own five seconds. Worked case: if counter is 10 when the request goes out, iStart is 12,
        ' and the loop runs until counter reaches 12 or more.
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            ' Pumping messages keeps the window responsive and lets other queued UI events run
            ' during the wait. Without it, nothing on the UI thread could run until the handler
            ' returned.
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        ' Drops the first six characters of the received text and shows the rest. A reply shorter
        ' than six characters gives an empty box.
        txtALLPT.Text = Mid(txtRcvHData.Text, 7)

        ' ALL TA - Tries Allowed
        telegramm = read_tries_allowed(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        ' Nothing in this method clears txtRcvHData between steps. If a wait ended by timeout or a
        ' failed send, this box gets whatever text the previous step left there.
        txtALLTA.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Q Value
        telegramm = read_qvalue(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLQW.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Memory Bank
        telegramm = read_memory_bank(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLMB.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Sensing Mode
        telegramm = read_sensing_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLSM.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Tag Count 
        telegramm = read_NumbTag(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLNT.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Protocol Mode
        telegramm = read_protocol_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLQV.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Channel DRM
        telegramm = read_channelDRM(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLCD.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Antenna Polarisation
        telegramm = read_antenna_polarisation(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLAP.Text = Mid(txtRcvHData.Text, 7)

        ' ALL EX5
        telegramm = read_enhanced_status_5(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLE5.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Region Code
        telegramm = read_regioncode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLRC.Text = Mid(txtRcvHData.Text, 7)

        ' ALL Interface
        telegramm = read_IF(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select
        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
        txtALLIF.Text = Mid(txtRcvHData.Text, 7)

    End Sub

    ''' <summary>
    ''' Requires both tag fields. It sends tag 1's text, converted with get_ascii2hex, to "1" and
    ''' waits as elsewhere, then sends tag 2's text to "2".
    ''' </summary>
    Private Sub bnInitTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnInitTags.Click

        Dim iStart As Integer

        ' And evaluates both sides. If either field is empty, nothing is sent and only the warning
        ' appears.
        If txtTag1.Text <> "" And txtTag2.Text <> "" Then

            telegramm = change_tag("1", get_ascii2hex(txtTag1.Text))
            Select Case telegramm.success
                Case sendstatus.OK
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                Case sendstatus.failed
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
            End Select
            iStart = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline

            ' No wait follows this request, so the handler returns while its reply may still be
            ' pending.
            telegramm = change_tag("2", get_ascii2hex(txtTag2.Text))
            Select Case telegramm.success
                Case sendstatus.OK
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                Case sendstatus.failed
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
            End Select

        Else

            MessageBox.Show("Please enter TagType!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If


    End Sub

    ''' <summary>
    ''' Reads words from "1", writes them to "2", reads "2" back, and compares the two read results
    ''' to show success or failure in txtSuccessCopy.
    ''' </summary>
    Private Sub bnCopyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCopyData.Click
        Dim iStart As Integer

        ' Both copy boxes and the result box are cleared first, so text from an earlier run cannot
        ' satisfy the comparison at the end.
        txtCopy1.Text = ""
        txtCopy2.Text = ""
        txtSuccessCopy.Text = ""
        txtSuccessCopy.BackColor = SystemColors.Control

        ' Copy is True only from here until the first read's wait ends, or until the input check
        ' below fails. It therefore brackets exactly that one read.
        Copy = True

        If txtWordAdd.Text <> "" And txtNmbrWords.Text <> "" Then

            ' Both reads pass txtNmbrWords and txtWordAdd exactly as typed. Only the write
            ' transforms the address, dropping the first character of get_Dec2Hex2's result.
            telegramm = single_read_words("1", txtNmbrWords.Text, txtWordAdd.Text)
            Select Case telegramm.success
                Case sendstatus.OK
                    txtAnzeige.AppendText(System.DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                Case sendstatus.failed
                    txtAnzeige.AppendText(System.DateTime.Now & " : Unable to send." & vbCrLf)
            End Select
            iStart = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline

            Copy = False

            ' Writes whatever txtCopy1 holds once the first wait has ended. txtCopy1 was cleared
            ' above, so an unanswered read passes an empty string. The address goes in decimal, as read.
            telegramm = single_write_words_copy("2", txtNmbrWords.Text, Mid(get_Dec2Hex2(txtWordAdd.Text), 2), txtCopy1.Text)
            Select Case telegramm.success
                Case sendstatus.OK
                    txtAnzeige.AppendText(System.DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                Case sendstatus.failed
                    txtAnzeige.AppendText(System.DateTime.Now & " : Unable to send." & vbCrLf)
            End Select
            iStart = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline

            ' Copy2 brackets the read-back from "2" the same way Copy bracketed the first read,
            ' and it is cleared once that wait ends.
            Copy2 = True

            telegramm = single_read_words("2", txtNmbrWords.Text, txtWordAdd.Text)
            Select Case telegramm.success
                Case sendstatus.OK
                    txtAnzeige.AppendText(System.DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                Case sendstatus.failed
                    txtAnzeige.AppendText(System.DateTime.Now & " : Unable to send." & vbCrLf)
            End Select
            iStart = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline

            Copy2 = False

            ' The copy counts as good only if tag 1 gave data and the text read back from tag 2
            ' matches the text read from tag 1 exactly.
            If txtCopy1.Text <> "" And txtCopy1.Text = txtCopy2.Text Then
                txtSuccessCopy.Text = "Copy process successful"
                txtSuccessCopy.BackColor = Color.Green
            Else
                txtSuccessCopy.Text = "Copy process failed"
                txtSuccessCopy.BackColor = Color.Red
            End If

        Else

            ' Copy was set before the input check, so it is cleared here; otherwise it would be
            ' left True although nothing was sent.
            Copy = False
            MessageBox.Show("Please enter WordAddress and Number of Words to read!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

    End Sub

    ''' <summary>
    ''' Runs after the form has closed and disconnects through the RFID type of RFIDLibrary rather
    ''' than through a form member.
    ''' </summary>
    Private Sub DynamicForm_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed

        RFIDLibrary.RFIDControl.RFID.disconnect()

    End Sub

    'use only for VarioCommand
    Private Sub bnScanTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnScanTags.Click

        ' bScanTags is set before the request goes out and is not cleared in this handler. There
        ' is no wait, so the handler returns before any reply.
        bScanTags = True

        telegramm = single_read_fixcode(cmbChannel.Text)
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(System.DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(System.DateTime.Now & " : Unable to send." & vbCrLf)
        End Select


    End Sub

    'use only for VarioCommand
    Private Sub bnLabeling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLabeling.Click
        ' Builds a fixcode from container number, container code and dummy number, writes it to
        ' the channel with the system code, waits, then reads the fixcode back. ASCII_StringSnd
        ' holds the readable form of the same three parts.
        Dim iStart As Integer
        Dim ConCode As String
        Dim ConNo As String
        Dim DummyNo As String

        ' Items.Contains compares strings exactly, so a code that differs only in case is added as
        ' a new entry. An empty text is added as well.
        If Not cmbContainerCode.Items.Contains(cmbContainerCode.Text) Then
            cmbContainerCode.Items.Add(cmbContainerCode.Text)
        End If

        ' Codes shorter than eight characters are padded with NUL characters to eight; for
        ' example, "ABC" gets five NULs appended before conversion. Codes of eight or more
        ' characters go through whole, without truncation.
        If cmbContainerCode.Text.Length < 8 Then
            ConCode = CStr(get_ascii2hex(cmbContainerCode.Text.PadRight(8, Convert.ToChar(0))))
        Else
            ConCode = CStr(get_ascii2hex(cmbContainerCode.Text))
        End If

        ' ConNo and DummyNo both come from get_Dec2Hex4. The joined hex_String puts them in the
        ' order ConNo, ConCode, DummyNo, and that order is what single_write_specialfixcode
        ' receives.
        ConNo = CStr(get_Dec2Hex4(mtbContainerNo.Text))

        ' Both masked numbers are also passed to FormatNumber with zero decimals and digit
        ' grouping off, so 1234 appears as 1234 with no separator. Non-numeric text there makes
        ' FormatNumber raise an exception.
        DummyNo = CStr(get_Dec2Hex4(mtbDummyNo.Text))

        'zusammengefügter Teil fürs separate SendeTelegramm
        hex_String = ConNo + ConCode + DummyNo

        'zusammengefügter Teil als Strings, NICHT Hexwerte, für den ANZEIGENBreich im Labelling
        ' Example in Ascii characters will appear like %i22%i11c: "ContainerNo" "ContainerCode""DummyNo"
        ASCII_StringSnd = FormatNumber(mtbContainerNo.Text, 0, TriState.False, TriState.UseDefault, TriState.False) & cmbContainerCode.Text & FormatNumber(mtbDummyNo.Text, 0, TriState.False, TriState.UseDefault, TriState.False)


        telegramm = single_write_specialfixcode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_String)
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select

        iStart = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= iStart OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline

        ' bLabeling becomes True only after the write's wait has ended, just before the read
        ' request, and this handler does not clear it.
        bLabeling = True

        ' No wait follows this read, so the handler returns before its reply arrives.
        telegramm = single_read_fixcode(cmbChannel.Text)
        Select Case telegramm.success
            Case sendstatus.OK
                txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
            Case sendstatus.failed
                txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End Select

    End Sub

End Class
