' Connects the form to an RFID reader at the typed address and port, brings the reader's protocol
' mode in line with the single- or multi-frame choice, reads the memory bank and then unlocks the
' controls. A second click on the same button disconnects and locks them again. Each request goes
' through RFID and returns into telegramm. The code then waits for the shared counter to advance
' and reads the reply text boxes. The other handlers send a hand-typed telegram, reset the reader,
' save or clear the log, and open the lobe form with the current channel.
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The connection flag decides the direction: when False the handler connects and initialises,
    ''' when True it disconnects. Setup sends up to three requests (read mode, an optional write
    ''' mode, read bank), each with a five-second wait, so one click can block for about fifteen
    ''' seconds.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOpen.Click
        Dim zst As Integer
        If connection = False Then
            ' Address and port are locked before the attempt. The failure and abort paths both
            ' unlock them again.
            cmbIP.Enabled = False
            txtPort.Enabled = False

            txtAnzeige.AppendText(Date.Now & " : Attempting To Connect..." & vbNewLine)
            Try
                ' Any exception from connect is swallowed. The assignment then never happens, so
                ' connection keeps its False value and the code reaches the failure branch.
                connection = RFID.connect(cmbIP.Text, txtPort.Text)
            Catch ex As Exception
            End Try


            If connection Then txtAnzeige.AppendText(Date.Now & " : Connected" & vbNewLine)

            'Readers System Code and protocol mode channel x/y
            txtAnzeige.AppendText(Date.Now & " : Initialize..." & vbNewLine)
            ' Initialization runs only when the connection succeeded and one of the two frame
            ' modes is checked. In every other case the Else branch below reports failure and
            ' unlocks the connection inputs.
            If (connection = True And rbSingleFrm.Checked = True) Or (connection = True And rbMultiFrm.Checked = True) Then
                ' The single- and multi-frame branches differ only in the expected mode value,
                ' "53" or "4D". That value is used both for the comparison and for the write.
                If rbSingleFrm.Checked = True Then

                    'compare actual value with pre set singleframe
                    telegramm = RFID.read_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    ' Waits until the shared counter has advanced by at least two from its current
                    ' value. Application.DoEvents keeps the form pumping messages so the counter
                    ' can change meanwhile. A failed send, or five seconds without the replies, ends it.
                    zst = counter + 2 * 1
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= zst OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                    ' The mode is compared only when the status box holds "00". Any other status,
                    ' including text left over when the wait ended by timeout or a failed send,
                    ' skips the question and initialization continues with the reader's mode
                    ' unchanged.
                    If txtRcvHStatus.Text = "00" And txtRcvHData.Text <> ".00.01." & "53" Then
                        If MessageBox.Show("Selected protocol mode differs from preset! Would you like to continue anyway?", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                            ' After the write, the code moves on to the memory-bank read once the
                            ' wait ends, whatever the reply contains.
                            telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "53")
                            zst = counter + 2 * 1
                            replyDeadline = Date.Now.AddSeconds(5)
                            Do
                                Application.DoEvents()
                            Loop Until counter >= zst OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                        Else
                            ' Leaving here skips enabling the controls; the connection is closed
                            ' again so that the next click connects.
                            txtAnzeige.AppendText(Date.Now & " : " & "Connection establishment aborted" & vbNewLine)
                            RFID.disconnect() : connection = False : cmbIP.Enabled = True : txtPort.Enabled = True
                            Exit Sub
                        End If
                    End If
                    'continue initialization
                    telegramm = RFID.read_memory_bank(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    ' The bank read gets the same bounded wait, so activebank is shown only after
                    ' its reply has had up to five seconds to arrive.
                    zst = counter + 2 * 1
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= zst OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    ' This is logged however the wait ended, whether by counter, send failure or
                    ' timeout.
                    txtAnzeige.AppendText(Date.Now & " : Initialization complete" & vbNewLine)
                Else

                    telegramm = RFID.read_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    zst = counter + 2 * 1
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= zst OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                    ' Multi-frame counterpart of the single-frame check, with "4D" as the expected
                    ' value in the reply data.
                    If txtRcvHStatus.Text = "00" And txtRcvHData.Text <> ".00.01." & "4D" Then
                        If MessageBox.Show("Selected protocol mode differs from preset! Would you like to continue anyway?", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                            telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "4D")
                            zst = counter + 2 * 1
                            replyDeadline = Date.Now.AddSeconds(5)
                            Do
                                Application.DoEvents()
                            Loop Until counter >= zst OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                        Else
                            txtAnzeige.AppendText(Date.Now & " : " & "Connection establishment aborted" & vbNewLine)
                            RFID.disconnect() : connection = False : cmbIP.Enabled = True : txtPort.Enabled = True
                            Exit Sub
                        End If

                    End If

                    'continue initialization
                    telegramm = RFID.read_memory_bank(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                    zst = counter + 2 * 1
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()

                    Loop Until counter >= zst OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    txtAnzeige.AppendText(Date.Now & " : " & "Initialization complete" & vbNewLine)
                End If

                'show active bank in log and textbox
                txtAnzeige.AppendText(Date.Now & " : Currently used Bank: " & activebank & vbNewLine)
                ' activebank is shown as it stands when the last wait ends.
                txtcurrentBank.Text = activebank

                'activate buttons after established reader&protocol connection
                txtManual.Enabled = True
                cmdReset.Enabled = True
                cmdCTag.Enabled = True
                cmdReadWrite.Enabled = True
                cmdAntenna1.Enabled = True
                cmdFilterNumb.Enabled = True
                cmdLobe.Enabled = True
                cmdwconf.Enabled = True
                cmdimconf.Enabled = True
                cmdReadAllParam.Enabled = True
                cmdQuit.Enabled = True

                'change status label color to green and status of Connected to YES
                tsslblStatus.Text = "Connected : YES"
                tsslblStatus.BackColor = Color.Green

                'change button 'cmdOpen' text to disconnect

                cmdOpen.Text = "Disconnect"

                'disable Single/Multiframe radiobuttons while connected
                rbSingleFrm.Enabled = False
                ' The frame choice is frozen while connected because it decided which mode was
                ' checked or written to the reader.
                rbMultiFrm.Enabled = False

                'enable login groupbox ,bntconnecteddev-button
                gbxLogin.Enabled = True
                bnConnectedDev.Enabled = True

                'enable tranponder groupbox 
                gbxaTransponder.Enabled = True

                'enable groupboxes while connected
                gbxaReadWrite.Enabled = True
                gbxaAntenna1.Enabled = True
                gbxaProtocol.Enabled = True
                gbxaDirectSend.Enabled = True

                'enable copy groupbox
                gbxCopyData.Enabled = True
            Else
                'Unable To connect
                MessageBox.Show("Unable to connect!", "Warning!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The failure path also re-enables the frame radio buttons, so the user can change
                ' mode before trying again.
                txtAnzeige.AppendText(Date.Now & " : " & "Connection failed." & vbNewLine)

                'activate dropdown connectiondata after its disconnected
                cmbIP.Enabled = True
                txtPort.Enabled = True
                rbSingleFrm.Enabled = True
                rbMultiFrm.Enabled = True
            End If

            'Insert IP into list
            If cmbIP.Items.Contains(cmbIP.Text) = False Then
                ' The typed address is added after both success and failure. Contains compares
                ' whole strings exactly, so an address that differs only in case or spacing is
                ' added again.
                cmbIP.Items.Add(cmbIP.Text)
            End If

        Else

            ' The controls are reset only when disconnect reports success. Otherwise connection
            ' stays True and the button still reads Disconnect, so the next click tries to
            ' disconnect again.
            If RFID.disconnect() Then

                txtAnzeige.AppendText(Date.Now & " : " & "Connection closed." & vbNewLine)
                cmbIP.Enabled = True
                txtPort.Enabled = True

                'disable cmd-buttons while not connected
                cmdManual.Enabled = False
                cmdReset.Enabled = False
                cmdCTag.Enabled = False
                cmdReadWrite.Enabled = False
                cmdAntenna1.Enabled = False
                cmdLobe.Enabled = False
                cmdFilterNumb.Enabled = False
                cmdwconf.Enabled = False
                cmdimconf.Enabled = False
                cmdReadAllParam.Enabled = False
                cmdQuit.Enabled = False

                'disable cdrm-groupbox
                gbxCDRM.Enabled = False

                'disable login-groupbox
                gbxLogin.Enabled = False

                'reset connection flag
                connection = 0

                'change status label color to red and status of Connected to NO
                tsslblStatus.Text = "Connected : NO"
                tsslblStatus.BackColor = Color.Red

                'change button 'cmdOpen' text to connect

                cmdOpen.Text = "Connect"

                'enable Single/Multiframe radiobuttons while not connected
                rbSingleFrm.Enabled = True
                rbMultiFrm.Enabled = True

                'disable uitimer that has been enabled to capture data if reader is not connected
                tmrDataLogging.Enabled = False

                'disable bntconnecteddev-button
                bnConnectedDev.Enabled = False

                'disable groupboxes while not connected
                gbxaTransponder.Enabled = False
                gbxaReadWrite.Enabled = False
                gbxaAntenna1.Enabled = False
                gbxaProtocol.Enabled = False

                'disable copy groupbox
                gbxCopyData.Enabled = False

                'disable manual readwrite
                cmbReadWrite.Enabled = False

                'disable direct send groupbox
                gbxaDirectSend.Enabled = False
            Else
                txtAnzeige.AppendText(Date.Now & " : " & "Disconnecting failed." & vbNewLine)
            End If
        End If
    End Sub

    Private Sub txtManual_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtManual.TextChanged
        ' The manual send button is usable only while the box holds text.
        If txtManual.Text <> "" Then
            cmdManual.Enabled = True
        Else
            cmdManual.Enabled = False
        End If
    End Sub

    Private Sub cmdManual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdManual.Click
        Dim blaetter As String = txtManual.Text
        Dim manlength As String()
        Dim ret As Char() = New Char() {"."c}
        ' Dots separate the fields of a telegram. The field at index 2 is taken as its declared
        ' length.
        manlength = blaetter.Split(ret)

        If txtManual.Text <> "" Then
            ' AndAlso stops the check when there are fewer than three fields. For example, "12.34"
            ' splits into two, so the warning is shown without touching manlength(2). Otherwise
            ' get_HexSize of the whole text must equal the third field converted by HexToDec.
            If manlength.Length > 2 AndAlso RFID.get_HexSize(txtManual.Text) = RFID.HexToDec(manlength(2)) Then

                telegramm.command = txtManual.Text


                ' The send result is stored as a Byte. Only ok and failed are logged; any other
                ' status leaves the log unchanged and the handler simply ends.
                telegramm.success = CByte(RFID.Send(telegramm.command))
                If telegramm.success = RFID.sendstatus.ok Then

                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send" & vbNewLine)
                    Exit Sub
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

    Private Sub cmdReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdReset.Click
        Dim result As DialogResult = MessageBox.Show("Do you really want to reset to default?" & vbNewLine & "Be advised: output-protocol will be changed to MULTIFRAME-mode!", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result = Windows.Forms.DialogResult.Yes Then
            ' The reset request goes out only after Yes. Unlike the connection sequence there is
            ' no wait for a reply; only the send status is logged.
            telegramm = RFID.reset_to_default(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))

            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
            End If

        End If

    End Sub

    Private Sub cmdLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLog.Click
        Dim saveLogDialog As New SaveFileDialog
        saveLogDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        saveLogDialog.Filter = "Textdateien (*.txt)|*.txt"
        saveLogDialog.Title = "Datei zum Speichern auswählen"


        If saveLogDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The False argument overwrites an existing file instead of appending. The log text is
            ' written in code page 1252.
            Dim sw As New System.IO.StreamWriter(saveLogDialog.FileName, False, System.Text.Encoding.GetEncoding(1252))
            sw.Write(txtAnzeige.Text)
            sw.Close()

        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClear.Click
        txtAnzeige.Clear()
    End Sub

    Private Sub cmdLobe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLobe.Click
        ' The channel is copied into strChannelF190 before frmLobe is shown, so the value is
        ' current each time the lobe form opens.
        strChannelF190 = cmbChannel.Text
        frmLobe.Show()
    End Sub
End Class
