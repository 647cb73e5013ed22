' Opens and closes the reader connection from one button, and keeps the form's controls enabled
' only while connected. Initialization sends up to three telegrams in a fixed order: read the
' protocol mode, optionally write the mode chosen by the frame radio buttons, then read the memory
' bank. After each send it pumps window messages until counter has advanced by two, the send has
' failed or five seconds have passed. The form-level connection flag picks the branch, and
' telegramm holds the status of the latest send, which the wait loops test. Other handlers send a
' hand-typed telegram after a length check, request a factory reset, save or clear the log box and
' open the lobe form.
Imports RFIDLibrary.RFIDControl ' Namespace importieren

Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    ' init needed variables

#Region "Connect/Disconnect"

    Private Sub cmdOpen_Click(sender As System.Object, e As System.EventArgs) Handles cmdOpen.Click

        ' The same button connects or disconnects depending on connection. The IP and port boxes
        ' stay locked for the whole attempt and are unlocked again on failure or abort.
        If connection = False Then

            cmbIP.Enabled = False
            txtPort.Enabled = False
            txtAnzeige.AppendText(Date.Now & " : " & "Attempting To Connect..." & vbCrLf)

            Try ' open connection
                ' An exception from connect is swallowed, so connection keeps its previous False
                ' value and a throw is handled like a refused connection in the failure branch
                ' below.
                connection = RFID.connect(cmbIP.Text, txtPort.Text)
            Catch ex As Exception
            End Try


            If connection Then txtAnzeige.AppendText(Date.Now & " : " & "Connected" & vbCrLf)
            ' This line is logged even when the connect failed, just before the failure message.
            txtAnzeige.AppendText(Date.Now & " : " & "Initialize..." & vbCrLf)

            ' Initialization runs only when connected and one of the two frame radio buttons is
            ' checked; any other combination falls to the "Unable to connect" branch.
            If (connection And rbSingleFrm.Checked) Or (connection And rbMultiFrm.Checked) Then

                If rbSingleFrm.Checked Then

                    ' The current mode is read first so its reply can be compared with the
                    ' single-frame preset before anything is written.
                    telegramm = RFID.read_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    ' Wait until counter has moved at least two steps past its current value, e.g.
                    ' 5 waits for 7. DoEvents keeps window messages flowing so counter and the
                    ' reply boxes can change. A failed send, or five seconds without the replies, ends it.
                    Dim waitSingle As Integer = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < waitSingle AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' A prompt appears only when the reply status is "00" and the data differs
                    ' from ".00.01.53". With any other status the mode is left alone and
                    ' initialization goes straight on to the memory bank.
                    If txtRcvHStatus.Text = "00" And txtRcvHData.Text <> ".00.01.53" Then
                        If MessageBox.Show("Selected protocol mode differs from preset! Would you like to continue anyway?", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                            ' Writes "53", the same mode value the comparison above expects, then
                            ' waits under the same counter-plus-two rule.
                            telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "53")
                            Dim waitSingleWrite As Integer = counter + 2
                            replyDeadline = Date.Now.AddSeconds(5)
                            Do
                                Application.DoEvents()
                            Loop While counter < waitSingleWrite AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
                        Else
                            ' Leaving here skips enabling the controls; the connection is closed
                            ' again so that the next click connects.
                            txtAnzeige.AppendText(Date.Now & " : " & "Connection establishment aborted" & vbCrLf)
                            RFID.disconnect() : connection = False : cmbIP.Enabled = True : txtPort.Enabled = True
                            Exit Sub
                        End If
                    End If
                    ' waitSingle is reused for this last wait. When it ends, initialization
                    ' continues whether or not the replies arrived.
                    telegramm = RFID.read_memory_bank(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    waitSingle = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < waitSingle AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline

                    txtAnzeige.AppendText(Date.Now & " : " & "Initialization complete" & vbCrLf)

                Else

                    ' The multi-frame branch repeats the single-frame steps with preset
                    ' ".00.01.4D" and write value "4D".
                    telegramm = RFID.read_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    Dim waitMulti As Integer = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < waitMulti AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline

                    If txtRcvHStatus.Text = "00" And txtRcvHData.Text <> ".00.01.4D" Then
                        If MessageBox.Show("Selected protocol mode differs from preset! Would you like to continue anyway?", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                            telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "4D")
                            Dim waitMultiWrite As Integer = counter + 2
                            replyDeadline = Date.Now.AddSeconds(5)
                            Do
                                Application.DoEvents()
                            Loop While counter < waitMultiWrite AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
                        Else
                            txtAnzeige.AppendText(Date.Now & " : " & "Connection establishment aborted" & vbCrLf)
                            RFID.disconnect() : connection = False : cmbIP.Enabled = True : txtPort.Enabled = True
                            Exit Sub
                        End If
                    End If
                    telegramm = RFID.read_memory_bank(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    waitMulti = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < waitMulti AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline

                    txtAnzeige.AppendText(Date.Now & " : " & "Initialization complete" & vbCrLf)

                End If

                ' activebank is shown even when the memory bank wait ended by its five-second
                ' deadline instead of by counter.
                txtAnzeige.AppendText(Date.Now & " : " & "Currently used Bank: " & activebank & vbCrLf)
                txtcurrentBank.Text = activebank

                ' Enable elements after successful connection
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
                ' The frame radio buttons stay locked while connected, so the mode checked at init
                ' cannot change mid-session. Both the disconnect branch and the failure branch
                ' unlock them.
                rbSingleFrm.Enabled = False
                rbMultiFrm.Enabled = False

                ' GroupBoxes Enabling
                gbxLogin.Enabled = True
                bnConnectedDev.Enabled = True
                gbxaTransponder.Enabled = True
                gbxaReadWrite.Enabled = True
                gbxaAntenna1.Enabled = True
                gbxaProtocol.Enabled = True
                gbxaDirectSend.Enabled = True
                gbxCopyData.Enabled = True
                gbxErstbeschriftung.Enabled = True

            Else ' no connection

                ' Show warning/error
                MessageBox.Show("Unable to connect!", "Warning!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtAnzeige.AppendText(Date.Now & " : " & "Connection failed." & vbCrLf)
                cmbIP.Enabled = True
                txtPort.Enabled = True
                rbSingleFrm.Enabled = True
                rbMultiFrm.Enabled = True
            End If

            ' write recent IP's to combobox
            If cmbIP.Items.Contains(cmbIP.Text) = False Then
                cmbIP.Items.Add(cmbIP.Text)
            End If

        Else ' disconnecting...

            ' The controls are reset only when disconnect returns True. On False, connection stays
            ' True and the button still reads "Disconnect", so the next click tries again.
            If RFID.disconnect() Then

                ' disconnected
                txtAnzeige.AppendText(Date.Now & " : " & "Connection closed." & vbCrLf)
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
                bnReadAllParam.Enabled = False
                cmdQuit.Enabled = False

                gbxCDRM.Enabled = False
                gbxLogin.Enabled = False

                connection = False
                tsslblStatus.Text = "Connected : NO"
                tsslblStatus.BackColor = Color.Red
                cmdOpen.Text = "Connect"
                rbSingleFrm.Enabled = True
                rbMultiFrm.Enabled = True


                ' Stops the data-logging timer so it does not keep ticking after the link is
                ' closed.
                tmrDataLogging.Enabled = False

                ' GroupBoxes Disabling
                bnConnectedDev.Enabled = False
                gbxaTransponder.Enabled = False
                gbxaReadWrite.Enabled = False
                gbxaAntenna1.Enabled = False
                gbxaProtocol.Enabled = False
                gbxCopyData.Enabled = False
                gbxErstbeschriftung.Enabled = False
                cmbReadWrite.Enabled = False
                gbxaDirectSend.Enabled = False

            Else
                txtAnzeige.AppendText(Date.Now & " : " & "Disconnecting failed." & vbCrLf)
            End If
        End If

    End Sub

#End Region

#Region "Manual key in of telegramms"
    Private Sub txtManual_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtManual.TextChanged
        ' cmdManual can only be clicked while the box holds text.
        If txtManual.Text <> "" Then
            cmdManual.Enabled = True
        Else
            cmdManual.Enabled = False
        End If
    End Sub

    Private Sub cmdManual_Click(sender As System.Object, e As System.EventArgs) Handles cmdManual.Click
        Dim gesamtbeschreibung As String = txtManual.Text
        Dim beschreibungsteile As String() = gesamtbeschreibung.Split("."c)
        If txtManual.Text <> "" Then
            ' The text is split on dots, and element 2 must read as hex equal to the size
            ' get_HexSize reports for the whole telegram. With the reply notation ".00.01.53",
            ' element 0 is empty and element 2 is "01". AndAlso stops index 2 from being read when
            ' there are fewer than three parts.
            If beschreibungsteile.Length > 2 AndAlso RFID.get_HexSize(txtManual.Text) = RFID.HexToDec(beschreibungsteile(2)) Then

                ' Command to send
                telegramm.command = txtManual.Text

                ' Send telegramm
                telegramm.success = RFID.Send(telegramm.command)

                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                Else
                    ' A status other than ok or failed writes no log line.
                    If telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send" & vbCrLf)
                    End If
                End If
            Else
                MessageBox.Show("Incorrect telegram, check notation and length!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            MessageBox.Show("Insert telegram!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub
#End Region

#Region "defaults and logs"

    ' FACTORY SETTINGS RESET 
    Private Sub cmdReset_Click(sender As System.Object, e As System.EventArgs) Handles cmdReset.Click

        ' Nothing is sent unless the user answers Yes.
        Dim antwortQ As DialogResult = MessageBox.Show("Do you really want to reset to default?" + vbCrLf + "Be advised: output-protocol will be changed to MULTIFRAME-mode!", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If antwortQ = DialogResult.Yes Then

            ' No reply wait follows, unlike initialization. Only the send status is logged.
            telegramm = RFID.reset_to_default(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))

            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            Else
                If telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
        End If

    End Sub



    Private Sub cmdLog_Click(sender As System.Object, e As System.EventArgs) Handles cmdLog.Click
        Dim SaveFileDlg As New SaveFileDialog
        ' The save dialog opens in the user's Documents folder, and only .txt files are offered.
        SaveFileDlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDlg.Filter = "Textdateien (*.txt)|*.txt"
        SaveFileDlg.Title = "Datei zum Speichern auswählen"
        If SaveFileDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' False overwrites an existing file instead of appending. Code page 1252 is used, so
            ' characters outside it are not kept as typed.
            Dim writer As New IO.StreamWriter(SaveFileDlg.FileName, False, System.Text.Encoding.GetEncoding(1252))
            writer.Write(txtAnzeige.Text)
            writer.Close()
        End If
    End Sub

    Private Sub cmdClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdClear.Click
        txtAnzeige.Clear()
    End Sub
#End Region

#Region "Lobe"
    Private Sub cmdLobe_Click(sender As System.Object, e As System.EventArgs) Handles cmdLobe.Click
        ' The shared channel field is set before frmLobe is shown, so the value is already in
        ' place when that form opens.
        DynamicFormF190_EU.strChannelF190 = cmbChannel.Text
        frmLobe.Show()
    End Sub
#End Region

End Class
