' Takes replies from an RFID reader and sends configuration commands built from the form's
' controls. Reply events are passed to the UI thread for display. The option handlers enable or
' clear groups of controls, so only the inputs for the chosen command can be edited. The command
' button reads the selected option, turns control text into library arguments and sends the
' command through the RFIDLibrary.RFID helpers, storing each result in the shared telegramm field
' and logging it to txtAnzeige. Only the filter list read waits for answers: it pumps messages so
' that reply handling can run and counter can advance before each result is copied.
Imports System
Imports System.Linq
Imports RFIDLibrary
Imports RFIDLibrary.RFIDControl
Imports System.Threading.Thread
Imports System.Timers
Imports System.IO.Ports

Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

#Region "Implementation of IRFIDreply - dataflow from reader"
    ''' <summary>
    ''' Runs on every replychanged event of reply. While the form is hidden, replies are not shown
    ''' at all.
    ''' </summary>
    Private Sub reply_changed() Handles reply.replychanged
        If Me.Visible Then
            ' Control.Invoke runs refreshMonitor on the thread that owns the form's handle and
            ' waits for it to finish. The reply text and the ASCII/hex choice are read at the
            ' moment of the call.
            Invoke(New refreshMonitorDel(AddressOf refreshMonitor), RFIDreply.reply, rbdataascii.Checked)
        End If
    End Sub
#End Region


#Region "new commands"
    'select option antiCollision 
    Private Sub optAC_CheckedChanged(sender As Object, e As EventArgs) Handles optAC.CheckedChanged
        ' This handler is attached only to optAC. The other two branches therefore run when optAC
        ' becomes unchecked, and they enable the group box of whichever option took over. Each
        ' branch enables exactly one of the three group boxes. If none of the options is checked,
        ' the boxes keep their current state.
        If optAC.Checked = True Then
            gbxACollision.Enabled = True
            gbxTAllowed.Enabled = False
            gbxEStatus5.Enabled = False
        ElseIf optTA.Checked = True Then
            gbxACollision.Enabled = False
            gbxTAllowed.Enabled = True
            gbxEStatus5.Enabled = False
        ElseIf optE5.Checked = True Then
            gbxACollision.Enabled = False
            gbxTAllowed.Enabled = False
            gbxEStatus5.Enabled = True
        End If
    End Sub

    'select option single/multi FrameSyncMode
    Private Sub rbSingleFrm_CheckedChanged(sender As Object, e As EventArgs) Handles rbSingleFrm.CheckedChanged
        If rbSingleFrm.Checked = True Then
            ' rbMD can be changed by the user only while single frame mode is selected.
            rbMD.Enabled = True
        Else
            rbMD.Enabled = False
        End If
    End Sub

    Private Sub rbMultiFrm_CheckedChanged(sender As Object, e As EventArgs) Handles rbMultiFrm.CheckedChanged
        If rbMultiFrm.Checked = True Then
            ' rbIF selects the read/write branches in cmdFilterNumb_Click, and the user can change
            ' it only while multi frame mode is chosen.
            rbIF.Enabled = True
        Else
            rbIF.Enabled = False
        End If
    End Sub

    'Filtermode on/off
    Private Sub rbfiltermodeON_CheckedChanged(sender As Object, e As EventArgs) Handles rbfiltermodeON.CheckedChanged
        If rbfiltermodeON.Checked = True Then
            cmdFilterNumb.Enabled = True

            ' Both texts are cleared, so a later set filter command is blocked by the non-empty
            ' check until bank and filter number are chosen again.
            cmbBank.Text = ""
            cmbFilterNo.Text = ""
        End If
    End Sub
    Private Sub rbfiltermodeOFF_CheckedChanged(sender As Object, e As EventArgs) Handles rbfiltermodeOFF.CheckedChanged
        If rbfiltermodeOFF.Checked = True Then
            cmdFilterNumb.Enabled = True

            ' Switching filter mode off clears the same two inputs as switching it on.
            cmbBank.Text = ""
            cmbFilterNo.Text = ""
        End If
    End Sub

    Private Sub cmdAntenna2_Click(sender As Object, e As EventArgs)
        ' Sends nothing itself; it only logs the status of whatever telegramm currently holds. A
        ' status other than OK or failed logs nothing.
        If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
            Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
            Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
        End If
    End Sub

    Private Sub chkRCD_CheckedChanged(sender As Object, e As EventArgs)
        ' Checking chkRCD clears chkSCD, but unchecking chkRCD leaves chkSCD as it is.
        If chkRCD.Checked = True Then
            chkSCD.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' The ElseIf chain is tested in order and the first true condition decides the action, so the
    ''' option order matters when several controls are checked. Every branch passes cmbChannel.Text
    ''' unchanged and the system code through get_ascii2hex, except output mode. Each result goes
    ''' into telegramm and is logged the same way.
    ''' </summary>
    Private Sub cmdFilterNumb_Click(sender As Object, e As EventArgs) Handles cmdFilterNumb.Click
        Dim bank As String
        Dim lAND As String
        Dim ltruncate As String
        Dim lnegated As String
        Dim lfilterNumber As String

        ' Filter list reads three records one after another, "01", "02" and "03", and copies the
        ' answers into txtFL1, txtFL2 and txtFL3 in that order.
        If rbFilterlist.Checked Then
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "01")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
            ' Each request waits until counter has moved on by two from its value after sending.
            ' The loop pumps messages with DoEvents so the reply event can still be handled on
            ' this thread. A failed send, or five seconds without the replies, ends it.
            Dim i As Integer
            i = counter + 2
            i = counter + 2
            ' replyDeadline is a field, and it is set again before every wait. This gives each
            ' request its own five seconds.
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                ' This method never changes counter. The loop can end early only because counter
                ' moves on while DoEvents lets other handlers run.
                Application.DoEvents()
            Loop Until counter >= i OrElse telegramm.success <> RFIDLibrary.RFIDControl.RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            ' The reply is taken from txtRcvHData only after the wait, and before the next request
            ' is sent, so each filter box gets its own answer. The first six characters are
            ' dropped; a text shorter than six gives an empty box.
            txtFL1.Text = Mid(txtRcvHData.Text, 7)
            ' Same send, wait and copy pattern as for record "01". The target count is taken from
            ' counter after this send, not from the earlier one.
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "02")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= i OrElse telegramm.success <> RFIDLibrary.RFIDControl.RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            ' If the wait ended on the deadline or on a failed send, this box still receives
            ' whatever txtRcvHData holds at that moment.
            txtFL2.Text = Mid(txtRcvHData.Text, 7)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "03")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= i OrElse telegramm.success <> RFIDLibrary.RFIDControl.RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            txtFL3.Text = Mid(txtRcvHData.Text, 7)

        ElseIf rbFiltermode.Checked And rbfiltermodeON.Checked Then
            ' Filter mode on sends "01" as the mode value; the branch below sends "00" for off.
            telegramm = RFIDLibrary.RFIDControl.RFID.set_filtermode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "01")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbFiltermode.Checked And rbfiltermodeOFF.Checked Then
            telegramm = RFIDLibrary.RFIDControl.RFID.set_filtermode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "00")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbSetfilter.Checked And Not cmbFilterNo.Text = "" And Not cmbBank.Text = "" Then
            ' The displayed filter number is turned into a zero-based value: "02" becomes "01".
            ' Any text outside "01" to "03" falls back to "00", the same as filter "01".
            Select Case cmbFilterNo.Text
                Case "01"
                    lfilterNumber = "00"
                Case "02"
                    lfilterNumber = "01"
                Case "03"
                    lfilterNumber = "02"
                Case Else
                    lfilterNumber = "00"
            End Select

            ' Each bank name maps to a two-character code: "TID" gives "10". Any unlisted text is
            ' sent as "11", the same code as "User Memory".
            Select Case cmbBank.Text
                Case "UII/EPC"
                    bank = "01"
                Case "TID"
                    bank = "10"
                Case "User Memory"
                    bank = "11"
                Case Else
                    bank = "11"
            End Select

            ' Negation, AND and truncation are each sent as a single character, "1" when their
            ' radio button is checked and "0" otherwise.
            Select Case rbNegOn.Checked
                Case False
                    lnegated = "0"
                Case True
                    lnegated = "1"
                Case Else
                    lnegated = "0"
            End Select

            Select Case rbAND.Checked
                Case False
                    lAND = "0"
                Case True
                    lAND = "1"
                Case Else
                    lAND = "0"
            End Select

            Select Case rbTruncOn.Checked
                Case False
                    ltruncate = "0"
                Case True
                    ltruncate = "1"
                Case Else
                    ltruncate = "0"
            End Select

            ' The mask data text is passed exactly as typed.
            telegramm = RFIDLibrary.RFIDControl.RFID.set_filter(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), lfilterNumber, bank, lnegated, lAND, ltruncate, txtMaskdata.Text)
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbPM.Checked And chkRdPrtc.Checked Then
            telegramm = RFIDLibrary.RFIDControl.RFID.read_protocol_mode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbPM.Checked And chkWrPrtc.Checked Then
            ' An empty selection shows a message and sends nothing. Otherwise the first two
            ' characters of the selected text are sent, so the text must have at least two.
            If Not cmbProtocolModeSelect.Text = "" Then
                telegramm = RFIDLibrary.RFIDControl.RFID.write_protocol_mode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), cmbProtocolModeSelect.Text.Substring(0, 2))
                If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
                End If
            Else
                MessageBox.Show("Enter available protocol!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf rbIF.Checked And rbRdIF.Checked Then
            telegramm = RFIDLibrary.RFIDControl.RFID.read_IF(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbIF.Checked And rbWrIF.Checked Then
            If Not cmbIF.Text = "" Then
                ' As with protocol mode, only the first two characters of cmbIF.Text are sent, and
                ' an empty text stops the send with a message.
                telegramm = RFIDLibrary.RFIDControl.RFID.write_IF(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), cmbIF.Text.Substring(0, 2))
                If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
                End If
            Else
                MessageBox.Show("Enter available value!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf optAC.Checked And bnRAC.Checked Then
            telegramm = RFIDLibrary.RFIDControl.RFID.read_anti_collision(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf optAC.Checked And bnWAC.Checked Then
            ' Builds the value from ".0" and the first character of cmbAC.Text; "3" gives ".03".
            ' Mid returns an empty string for empty text, so ".0" alone is sent in that case.
            telegramm = RFIDLibrary.RFIDControl.RFID.write_anti_collision(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), ".0" & Mid(cmbAC.Text, 1, 1))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbOM.Checked Then
            ' Unlike the other branches, output mode skips the system code. It passes
            ' cmbOMOut.Text as it stands and up to two leading characters of cmbOM.Text, which Mid
            ' cuts without failing on shorter text.
            telegramm = RFIDLibrary.RFIDControl.RFID.write_output_mode(cmbChannel.Text, cmbOMOut.Text, Mid(cmbOM.Text, 1, 2))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbNC.Checked And rbNCRead.Checked Then
            telegramm = RFIDLibrary.RFIDControl.RFID.read_NumbofChannels(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
        ElseIf rbNC.Checked And rbNCWrite.Checked Then
            ' The value is taken from nudNC's text and passed through get_Dec2Hex2 before sending,
            ' not from its numeric Value property.
            telegramm = RFIDLibrary.RFIDControl.RFID.write_NumbofChannels(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDLibrary.RFIDControl.RFID.get_Dec2Hex2(nudNC.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.OK Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                Me.txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If

        End If

    End Sub
#End Region

End Class
