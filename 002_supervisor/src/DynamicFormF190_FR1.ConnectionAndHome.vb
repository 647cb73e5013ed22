' Handles connecting to and disconnecting from an RFID reader over a host and port, and handles
' the form's small utility buttons: manual telegram send, reset to defaults, log save and clear,
' and opening the lobe form. On connect, a fixed sequence of telegrams is sent: read the protocol
' mode, optionally rewrite it to match the checked radio button, then read the memory bank. After
' each send, the code waits on the shared counter, telegramm and replyDeadline fields. Reply
' handling elsewhere updates counter, the received status and data text boxes, and activebank;
' this code reads them after each wait. Controls are enabled or disabled to match the connection
' state.
Imports System.IO
Imports System.Threading
Imports System.Text
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

#Region "General Procedures"
    'Serial and Socket Open and Close
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click

        ' The connection flag chooses the direction, so the same button either connects or
        ' disconnects and relabels itself to match.
        If connection = False Then 'Disconnect -> Connect
            cmbIP.Enabled = False
            txtPort.Enabled = False

            txtAnzeige.AppendText(Date.Now + " : Attempting To Connect..." + vbNewLine)
            Try
                ' If RFID.connect throws, connection keeps its previous False value and the
                ' failure branch below runs.
                connection = RFID.connect(cmbIP.Text, txtPort.Text)
            Catch ex As Exception
                'Do Nothing
            End Try
            If connection Then txtAnzeige.AppendText(Date.Now + " : Connected" + vbNewLine)

            'Connection, initialize output screen and buttons
            txtAnzeige.AppendText(Date.Now + " : Initialize..." + vbNewLine)
            ' This is the same as connection And (single Or multi); connected with neither mode
            ' checked also lands in the Else branch below, which reports failure while connection
            ' stays True.
            If (connection And rbSingleFrm.Checked) Or (connection And rbMultiFrm.Checked) Then
                If rbSingleFrm.Checked = True Then

                    Dim tmpTelegram As New RFID.sendcommand
                    ' Each step stores its returned sendcommand in telegramm, so the wait loop can
                    ' see a failed send through telegramm.success.
                    tmpTelegram = RFID.read_protocol_mode(cmbChannel.Text, (RFID.get_ascii2hex(cmbSysCode.Text)))
                    telegramm = tmpTelegram

                    Dim goal As Integer
                    goal = counter + 2
                    ' Waits until counter has advanced by at least two from its value here, for
                    ' example 5 to a goal of 7. The loop exits once counter reaches or passes goal,
                    ' after a failed send, or after five seconds. Application.DoEvents keeps the
                    ' message loop running so the code that advances counter can run during the
                    ' wait. Other clicks on this form can also run in that time.
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= goal OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                    ' The prompt only appears when the protocol-mode read replied with status "00"
                    ' and its data differs from the reply for single-frame mode, the code written
                    ' below as "53". Any other status skips the prompt, and the memory bank read
                    ' still follows.
                    If txtRcvHStatus.Text = "00" And txtRcvHData.Text <> ".00.01.53" Then
                        If MessageBox.Show("Selected protocol mode differs from preset! Would you like to continue anyway?", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then

                            Dim tmpTelegram2 As New RFID.sendcommand
                            ' Writes the single-frame code and waits the same way, so the memory
                            ' bank read below starts only after this reply or timeout.
                            tmpTelegram2 = RFID.write_protocol_mode(cmbChannel.Text, (RFID.get_ascii2hex(cmbSysCode.Text)), "53")
                            telegramm = tmpTelegram2

                            goal = counter + 2
                            replyDeadline = Date.Now.AddSeconds(5)
                            Do
                                Application.DoEvents()
                            Loop Until counter >= goal OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                        Else
                            txtAnzeige.AppendText(Date.Now + " : Connection establishment aborted" + vbNewLine)
                            ' Aborting undoes the connection here; the mode radio buttons have not
                            ' been disabled yet, so they need no reset.
                            RFID.disconnect() : connection = False : cmbIP.Enabled = True : txtPort.Enabled = True
                            Exit Sub
                        End If
                    End If

                    Dim tmpTelegram3 As New RFID.sendcommand
                    ' The memory bank read is sent in either case, whether the mode matched, was
                    ' rewritten, or the read failed or timed out.
                    tmpTelegram3 = RFID.read_memory_bank(cmbChannel.Text, (RFID.get_ascii2hex(cmbSysCode.Text)))
                    telegramm = tmpTelegram3

                    goal = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= goal OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                    txtAnzeige.AppendText(Date.Now + " : Initialization complete" + vbNewLine)
                Else
                    'MULTIFRAMEMODE

                    Dim tmpTelegram As New RFID.sendcommand
                    ' Multi-frame path: the same three-step sequence as single-frame, but compared
                    ' against and written with "4D".
                    tmpTelegram = RFID.read_protocol_mode(cmbChannel.Text, (RFID.get_ascii2hex(cmbSysCode.Text)))
                    telegramm = tmpTelegram

                    Dim goal As Integer
                    goal = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= goal OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                    ' Only a "00" status with data other than ".00.01.4D" prompts; for example a
                    ' reply ending in 53 here would offer to rewrite to 4D.
                    If txtRcvHStatus.Text = "00" And txtRcvHData.Text <> ".00.01.4D" Then
                        If MessageBox.Show("Selected protocol mode differs from preset! Would you like to continue anyway?", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then

                            Dim tmpTelegram2 As New RFID.sendcommand
                            tmpTelegram2 = RFID.write_protocol_mode(cmbChannel.Text, (RFID.get_ascii2hex(cmbSysCode.Text)), "4D")
                            telegramm = tmpTelegram2

                            goal = counter + 2
                            replyDeadline = Date.Now.AddSeconds(5)
                            Do
                                Application.DoEvents()
                            Loop Until counter >= goal OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                        Else
                            txtAnzeige.AppendText(Date.Now + " : Connection establishment aborted" + vbNewLine)
                            RFID.disconnect() : connection = False : cmbIP.Enabled = True : txtPort.Enabled = True
                            Exit Sub
                        End If
                    End If

                    Dim tmpTelegram3 As New RFID.sendcommand
                    tmpTelegram3 = RFID.read_memory_bank(cmbChannel.Text, (RFID.get_ascii2hex(cmbSysCode.Text)))
                    telegramm = tmpTelegram3

                    goal = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= goal OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                    txtAnzeige.AppendText(Date.Now + " : Initialization complete" + vbNewLine)
                End If

                ' activebank is shown as it stands after the memory bank wait; if that wait timed
                ' out, it may still hold an earlier value.
                txtAnzeige.AppendText(Date.Now + " : Currently used Bank: " + activebank + vbNewLine)
                txtcurrentBank.Text = activebank

                txtManual.Enabled = True
                cmdReset.Enabled = True
                cmdCTag.Enabled = True
                cmdReadWrite.Enabled = True
                cmdAntenna1.Enabled = True
                cmdFilterNumb.Enabled = True
                cmdLobe.Enabled = True
                bnwconf.Enabled = True
                bnimconf.Enabled = True
                bnReadAllParam.Enabled = True
                cmdQuit.Enabled = True
                tsslblStatus.Text = "Connected : YES"
                tsslblStatus.BackColor = Color.Green
                cmdOpen.Text = "Disconnect"
                ' The mode radio buttons stay locked while connected, because the mode was checked
                ' and possibly written only at connect time.
                rbSingleFrm.Enabled = False
                rbMultiFrm.Enabled = False

                'Enable grouboxes
                gbxLogin.Enabled = True
                bnConnectedDev.Enabled = True
                gbxaTransponder.Enabled = True
                gbxaReadWrite.Enabled = True
                gbxaAntenna1.Enabled = True
                gbxaProtocol.Enabled = True
                gbxaDirectSend.Enabled = True
                gbxCopyData.Enabled = True
            Else
                ' Only the mode radio buttons and the address fields are restored; the command
                ' buttons were never enabled on this path.
                MessageBox.Show("Unable to connect!", "Warning!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtAnzeige.AppendText(Date.Now + " : Connection failed." + vbNewLine)
                cmbIP.Enabled = True
                txtPort.Enabled = True
                rbSingleFrm.Enabled = True
                rbMultiFrm.Enabled = True
            End If

            ' The entered address is added to the drop-down after every connect attempt,
            ' successful or not, with duplicates skipped.
            If Not cmbIP.Items.Contains(cmbIP.Text) Then
                cmbIP.Items.Add(cmbIP.Text)
            End If
            Exit Sub

        Else
            ' When RFID.disconnect returns False, nothing is reset and the form stays in its
            ' connected state with a logged failure.
            If RFID.disconnect() Then  'Connect -> Disconnect
                txtAnzeige.AppendText(Date.Now + " : Connection closed." + vbNewLine)
                cmbIP.Enabled = True
                txtPort.Enabled = True
                cmdManual.Enabled = False
                cmdReset.Enabled = False
                cmdCTag.Enabled = False
                cmdReadWrite.Enabled = False
                cmdAntenna1.Enabled = False
                cmdLobe.Enabled = False
                cmdFilterNumb.Enabled = False
                bnwconf.Enabled = False
                bnimconf.Enabled = False
                bnReadAllParam.Enabled = False  'Disable Readall Feature
                cmdQuit.Enabled = False
                gbxCDRM.Enabled = False
                gbxLogin.Enabled = False

                ' Clearing the flag makes the next click of cmdOpen take the connect branch again.
                connection = False
                tsslblStatus.Text = "Connected : NO"
                tsslblStatus.BackColor = Color.Red
                cmdOpen.Text = "Connect"

                'Enable radiobuttons (protocol mode)
                rbSingleFrm.Enabled = True
                rbMultiFrm.Enabled = True

                'Reset data logging timer
                tmrDataLogging.Enabled = False

                'Disable grouboxes
                bnConnectedDev.Enabled = False

                ' Not every group enabled on connect is disabled here, and gbxCDRM and
                ' cmbReadWrite, which the connect path does not enable, are disabled.
                gbxaTransponder.Enabled = False
                gbxaReadWrite.Enabled = False
                gbxaAntenna1.Enabled = False
                gbxaProtocol.Enabled = False
                gbxCopyData.Enabled = False

                'Disable other 
                cmbReadWrite.Enabled = False
                gbxaDirectSend.Enabled = False
                Exit Sub
            Else
                txtAnzeige.AppendText(Date.Now + " : Disconnecting failed." + vbNewLine)
            End If
        End If
    End Sub

    'Manual Send
    Private Sub txtManual_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtManual.TextChanged
        ' Keeps the send button disabled while the manual telegram box is empty.
        If txtManual.Text <> "" Then
            cmdManual.Enabled = True
        Else
            cmdManual.Enabled = False
        End If
    End Sub

    Private Sub cmdManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManual.Click
        ' The split runs before the empty check; an empty string yields a single field, so it
        ' would fail the length test anyway.
        Dim splittedTelegramm As String = txtManual.Text
        Dim TelLength As String() = splittedTelegramm.Split(".")

        If txtManual.Text <> "" Then
            ' The text is treated as dot-separated hex fields. The third field, for example 0A in
            ' 02.00.0A..., goes through RFID.HexToDec and must equal RFID.get_HexSize of the whole
            ' text. Fewer than three fields is rejected before indexing.
            If TelLength.Length > 2 AndAlso (RFID.get_HexSize(txtManual.Text)) = RFID.HexToDec(TelLength(2)) Then
                telegramm.command = txtManual.Text
                ' The manual send reuses the shared telegramm field, so it replaces whatever
                ' command was last stored there.
                telegramm.success = RFID.Send(telegramm.command)

                ' Only success values 1 and 0 are logged; any other value leaves no entry.
                If telegramm.success = 1 Then
                    txtAnzeige.AppendText(Date.Now + " : Sending: " + telegramm.command + vbNewLine)
                ElseIf telegramm.success = 0 Then
                    txtAnzeige.AppendText(Date.Now + " : Unable to send" + vbNewLine)
                End If

            Else
                MessageBox.Show("Incorrect telegram, check notation and length!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            MessageBox.Show("Insert telegram!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        Dim dlgResult As DialogResult
        ' The prompt's text warns that a reset changes the output protocol to multi-frame.
        dlgResult = MessageBox.Show("Do you really want to reset to default?" + vbNewLine + "Be advised: output-protocol will be changed to MULTIFRAME-mode!", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If dlgResult = DialogResult.Yes Then
            ' No reply wait follows; the telegram is logged as sent, and any reply is left to the
            ' reply handling elsewhere.
            telegramm = RFID.reset_to_default(cmbChannel.Text, (RFID.get_ascii2hex(cmbSysCode.Text)))
            If telegramm.success = 1 Then
                txtAnzeige.AppendText(Date.Now + " : Sending: " + telegramm.command + vbNewLine)
            ElseIf telegramm.success = 0 Then
                txtAnzeige.AppendText(Date.Now + " : Unable to send." + vbNewLine)
            End If
        End If
    End Sub

    'Log
    Private Sub cmdLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLog.Click

        Dim dialog As New SaveFileDialog()
        dialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        dialog.Filter = "Textdateien (*.txt)|*.txt"
        dialog.Title = "Datei zum Speichern auswählen"

        If dialog.ShowDialog(Me) = DialogResult.OK Then
            ' Passing False overwrites an existing file, and code page 1252 sets the encoding of
            ' the saved log text.
            Dim writer As StreamWriter = New StreamWriter(dialog.FileName, False, System.Text.Encoding.GetEncoding(1252))
            writer.Write(txtAnzeige.Text)
            writer.Close()
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtAnzeige.Clear()
    End Sub

    Private Sub cmdLobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLobe.Click
        ' Copies the current channel into strChannelF190 so it holds the current selection when
        ' frmLobe is shown.
        strChannelF190 = cmbChannel.Text
        frmLobe.Show()
    End Sub
#End Region

End Class
