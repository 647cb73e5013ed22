' Drives one settings page of an RFID reader form: option buttons and check boxes enable or
' disable the controls that belong to each setting, and one button turns the current selection
' into a single reader command. Commands are built by library calls that take the channel text and
' the hex-converted system code, and their outcome is kept in the shared telegramm field, which
' each branch logs to txtAnzeige. Only the filter-list read waits for answers, pumping messages
' while the shared counter advances. Replies reach the form through the reply object's
' replychanged event, which is passed to refreshMonitor on the form's thread.
Imports RFIDLibrary.RFIDControl.RFID
Imports System.IO.Ports
Imports System.String
Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region

    ''' <summary>
    ''' Only optAC's event is wired here, but it also fires when optAC is cleared, so the ElseIf
    ''' branches enable the group of whichever other option is then checked. If none of the three is
    ''' checked, the groups keep their current enabled state.
    ''' </summary>
    Private Sub optAC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optAC.CheckedChanged
        If optAC.Checked Then
            gbxACollision.Enabled = True
            gbxTAllowed.Enabled = False
            gbxEStatus5.Enabled = False
        ElseIf optTA.Checked Then
            gbxACollision.Enabled = False
            gbxTAllowed.Enabled = True
            gbxEStatus5.Enabled = False
        ElseIf optE5.Checked Then
            gbxACollision.Enabled = False
            gbxTAllowed.Enabled = False
            gbxEStatus5.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The numeric box for this setting is editable only while its check box is ticked. The chkSE5
    ''' handler below does the same for nudSE5.
    ''' </summary>
    Private Sub chkSTA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSTA.CheckedChanged
        If chkSTA.Checked Then
            nudTA.Enabled = True
        Else
            nudTA.Enabled = False
        End If
    End Sub

    Private Sub chkSE5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSE5.CheckedChanged
        If chkSE5.Checked Then
            nudSE5.Enabled = True
        Else
            nudSE5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Disabling rbMD or rbIF does not clear its Checked state. A disabled rbIF that stays checked
    ''' still selects the interrogator branches in cmdFilterNumb_Click.
    ''' </summary>
    Private Sub rbSingleFrm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbSingleFrm.CheckedChanged
        If rbSingleFrm.Checked Then
            rbMD.Enabled = True
        Else
            rbMD.Enabled = False
        End If
    End Sub

    Private Sub rbMultiFrm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbMultiFrm.CheckedChanged
        If rbMultiFrm.Checked Then
            rbIF.Enabled = True
        Else
            rbIF.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Both filter-mode handlers clear the bank and filter-number boxes. The set-filter branch
    ''' needs both boxes non-empty, so it cannot run again until they are re-selected.
    ''' </summary>
    Private Sub rbfiltermodeON_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbfiltermodeON.CheckedChanged
        If rbfiltermodeON.Checked Then
            cmdFilterNumb.Enabled = True
            cmbBank.Text = ""
            cmbFilterNo.Text = ""
        End If
    End Sub

    Private Sub rbfiltermodeOFF_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbfiltermodeOFF.CheckedChanged
        If rbfiltermodeOFF.Checked Then
            cmdFilterNumb.Enabled = True
            cmbBank.Text = ""
            cmbFilterNo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The four cmbDRM boxes are enabled and disabled together, following chkSCD.
    ''' </summary>
    Private Sub chkSCD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSCD.CheckedChanged
        If chkSCD.Checked Then
            cmbDRM1.Enabled = True
            cmbDRM2.Enabled = True
            cmbDRM3.Enabled = True
            cmbDRM4.Enabled = True

        Else
            cmbDRM1.Enabled = False
            cmbDRM2.Enabled = False
            cmbDRM3.Enabled = False
            cmbDRM4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tests the page's selections in a fixed order, and only the first matching branch sends its
    ''' command, so an earlier test wins whenever several selections hold. Each branch logs
    ''' "Sending" on ok or "Unable to send" on failed, and logs nothing for any other status. Apart
    ''' from the filter-list read, the method returns at once and leaves the answer to
    ''' reply_changed.
    ''' </summary>
    Private Sub cmdFilterNumb_Click(sender As System.Object, e As System.EventArgs) Handles cmdFilterNumb.Click
        ' Holds True so that the Select Case blocks below can use it as the case label matching a
        ' checked button.
        Dim checkstate As Boolean
        checkstate = True

        Dim i As Integer
        Dim FNO, DSB, NEG, AON, TRC As String
        '*******************************************FILTERLIST*************************************************
        If rbFilterlist.Checked Then
            ''read filter list 1
            telegramm = read_filterlist(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), "01")
            ' telegramm is form-level state, so each new command overwrites the previous outcome,
            ' and every wait loop tests the outcome of the command just sent.
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)

            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)

            End If
            ' Waits until counter has moved on by at least two from its value here.
            ' Application.DoEvents keeps the form pumping messages so the reply can arrive and
            ' update the text boxes. It waits only when the command was sent, and five seconds at most.
            i = counter + 2
            i = counter + 2
            ' replyDeadline is reset before each wait, so each of the three list reads gets its
            ' own five-second limit.
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' Drops the first six characters of the received data and keeps the rest as the list
            ' contents. A text shorter than six characters gives an empty box.
            txtFL1.Text = Mid(txtRcvHData.Text, 7)
            ''read filter list 2
            telegramm = read_filterlist(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), "02")
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            ' List 2 repeats the same send, wait and trim steps as list 1.
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' If the wait ends by deadline without a new reply, txtRcvHData still holds the
            ' previous contents, for example list 1's data, and that is what lands in txtFL2.
            txtFL2.Text = Mid(txtRcvHData.Text, 7)
            ''read filter list 3
            telegramm = read_filterlist(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), "03")
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline
            txtFL3.Text = Mid(txtRcvHData.Text, 7)

            '*********************************set filtermode on/off***********!*******************************************
        ElseIf (rbFiltermode.Checked = True) And (rbfiltermodeON.Checked = True) Then
            ' Filter mode on sends "01" and off sends "00". Both use the same call and differ only
            ' in this argument.
            telegramm = set_filtermode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), "01")
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
        ElseIf (rbFiltermode.Checked = True) And (rbfiltermodeOFF.Checked = True) Then
            telegramm = set_filtermode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), "00")
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If

            '********************************************client set filter*****************************************

        ElseIf (rbSetfilter.Checked = True) And (cmbFilterNo.Text <> "") And (cmbBank.Text <> "") Then

            ''New client set filter parameter!! - Long Telegramm plz consider it. 

            FNO = cmbFilterNo.Text

            ' The displayed filter number is shifted down by one: "02" sends "01" and "03" sends
            ' "02". Both "01" and any other text send "00".
            Select Case FNO

                Case "01"
                    FNO = "00"
                Case "02"
                    FNO = "01"
                Case "03"
                    FNO = "02"
                Case Else
                    FNO = "00"
            End Select
            DSB = cmbBank.Text
            ' Maps the chosen memory bank name to a two-character code: "UII/EPC" gives "01" and
            ' "TID" gives "10". Both "User Memory" and any other text give "11".
            Select Case DSB
                Case "UII/EPC"
                    DSB = "01"
                Case "TID"
                    DSB = "10"
                Case "User Memory"
                    DSB = "11"
                Case Else
                    DSB = "11"
            End Select
            '''negated
            Select Case rbNegOn.Checked
                ' Each flag becomes "1" when its button is checked and "0" otherwise. For example,
                ' rbNegOn checked, rbAND cleared and rbTruncOn checked give NEG "1", AON "0" and
                ' TRC "1".
                Case False
                    NEG = "0"
                Case checkstate
                    NEG = "1"
                Case Else
                    NEG = "0"
            End Select
            ''and operation-04-05
            Select Case rbAND.Checked

                Case False
                    AON = "0"
                Case checkstate
                    AON = "1"
                Case Else
                    AON = "0"
            End Select
            '''truncated
            Select Case rbTruncOn.Checked
                Case False
                    TRC = "0"
                Case checkstate
                    TRC = "1"
                Case Else
                    TRC = "0"
            End Select
            ' The mask text from txtMaskdata is passed exactly as typed, with no length or format
            ' check here.
            telegramm = set_filter(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), FNO, DSB, NEG, AON, TRC, txtMaskdata.Text)
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            '********************************************read protocol mode*****************************************
        ElseIf (rbPM.Checked = True) And (chkRdPrtc.Checked = True) Then
            ''read protocol mode
            telegramm = read_protocol_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ' The read branches send only the channel and system code. The reader's answer is
            ' shown later through reply_changed.
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            ''*********************************write protocol mode********************************!
        ElseIf (rbPM.Checked = True) And (chkWrPrtc.Checked = True) Then
            ''write protocol mode
            If cmbProtocolModeSelect.Text <> "" Then
                ' Only empty text is caught above. The selection must start with at least two
                ' characters, because Substring(0, 2) raises an exception on shorter text.
                telegramm = write_protocol_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), cmbProtocolModeSelect.Text.Substring(0, 2))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                End If
            Else
                MessageBox.Show("Enter available protocol!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            '*************************************16 Bit adressing---if read interrogator identification value "00"*******
        ElseIf (rbIF.Checked = True) And (rbRdIF.Checked = True) Then
            ' This branch needs both rbIF and rbRdIF checked. Its write counterpart below needs
            ' both rbIF and rbWrIF checked.
            telegramm = read_IF(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            ''****************************************set interrogator identification value******************************!
        ElseIf (rbIF.Checked = True) And (rbWrIF.Checked = True) Then
            If cmbIF.Text <> "" Then
                ' As with the protocol mode, the first two characters of the selection are sent,
                ' and text of one character makes Substring raise an exception.
                telegramm = write_IF(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), cmbIF.Text.Substring(0, 2))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                End If
            Else
                MessageBox.Show("Enter available value!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ''*****************************anticollision restriction count*************************************************

        ElseIf (optAC.Checked = True) And (bnRAC.Checked = True) Then
            ' The read and write anti-collision branches are reached only while optAC is checked.
            telegramm = read_anti_collision(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            ''*****************************anticollision restriction count*************************************************
        ElseIf (optAC.Checked = True) And (bnWAC.Checked = True) Then
            ' Sends ".0" followed by the first character of cmbAC. For example, a selection
            ' starting with "3" sends ".03", and an empty box sends ".0".
            telegramm = write_anti_collision(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), ".0" & Mid(cmbAC.Text, 1, 1))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            '***************************************************output mode*************************************************
        ElseIf rbOM.Checked = True Then
            ' Unlike the other branches, this one passes no system code. It sends the cmbOMOut
            ' text unchanged and the first two characters of cmbOM, or fewer if the text is
            ' shorter.
            telegramm = write_output_mode(cmbChannel.Text, (cmbOMOut.Text), Mid(cmbOM.Text, 1, 2))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for every replychanged event but updates the display only while the form is visible, so
    ''' replies that arrive while it is hidden are not shown.
    ''' </summary>
    Private Sub reply_changed() Handles reply.replychanged
        ' Invoke runs refreshMonitor on the thread that owns the form's handle and blocks until it
        ' returns, passing the reply text and whether ASCII display is selected. The filter-list
        ' wait loop in cmdFilterNumb_Click pumps messages so that these calls can run during the
        ' wait.
        If (Me.Visible) Then Invoke(New refreshMonitorDel(AddressOf refreshMonitor), reply.reply, rbdataascii.Checked)
    End Sub
End Class
