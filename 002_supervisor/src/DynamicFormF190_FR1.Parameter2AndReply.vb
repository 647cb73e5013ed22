' Partial form code that keeps the RFID parameter controls consistent with each other and sends
' the selected parameter command to the reader. The CheckedChanged handlers enable or disable
' groups and inputs, and they keep pairs of checkboxes mutually exclusive. cmdFilterNumb_Click
' decides which command to send from the current radio and checkbox state, builds it through RFID,
' stores it in the shared telegramm and logs the outcome to txtAnzeige. Only the filter-list read
' waits for answers. It watches the shared counter and replyDeadline and copies txtRcvHData after
' each wait. reply_changed forwards each reply to refreshMonitor on the form's thread.
Imports RFIDLibrary.RFIDControl
Imports System
Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

#Region "GUI-Ausfuehrungen"
    ''' <summary>
    ''' Handles optAC, optTA and optE5 changes, so the groups follow whichever option is selected
    ''' and exactly one of the three groups is enabled.
    ''' </summary>
    Private Sub optAC_CheckedChanged(sender As Object, e As EventArgs) Handles optAC.CheckedChanged, optTA.CheckedChanged, optE5.CheckedChanged
        ' If none of the three options is checked, the group boxes keep whatever enabled state
        ' they already had.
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

    ''' <summary>
    ''' Checking optPolar disables gbxReflection and gbxPTrans. Unchecking it only disables
    ''' gbxAPolar, so those two groups stay disabled until other code enables them.
    ''' </summary>
    Private Sub optPolar1_CheckedChanged(sender As Object, e As EventArgs) Handles optPolar.CheckedChanged
        If optPolar.Checked = True Then
            gbxAPolar.Enabled = True
            gbxReflection.Enabled = False
            gbxPTrans.Enabled = False
        Else
            gbxAPolar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Together with chkSTA_CheckedChanged this makes the read and set checkboxes mutually
    ''' exclusive, though both may be unchecked.
    ''' </summary>
    Private Sub chkRTA_CheckedChanged(sender As Object, e As EventArgs) Handles chkRTA.CheckedChanged
        If chkRTA.Checked = True Then
            ' Clearing chkSTA raises its CheckedChanged, which disables nudTA. There is no loop,
            ' because that handler only touches chkRTA when chkSTA becomes checked.
            chkSTA.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' nudTA is editable only while a set is requested. Unchecking chkSTA by hand or through chkRTA
    ''' disables it.
    ''' </summary>
    Private Sub chkSTA_CheckedChanged(sender As Object, e As EventArgs) Handles chkSTA.CheckedChanged
        If chkSTA.Checked = True Then
            chkRTA.Checked = False
            nudTA.Enabled = True
        Else
            nudTA.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pairing as chkRTA and chkSTA: checking the read box clears the set box, whose handler
    ''' then disables nudSE5.
    ''' </summary>
    Private Sub chkRE5_CheckedChanged(sender As Object, e As EventArgs) Handles chkRE5.CheckedChanged
        If chkRE5.Checked = True Then
            chkSE5.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' nudSE5 follows chkSE5, so the value input is available only for the set operation.
    ''' </summary>
    Private Sub chkSE5_CheckedChanged(sender As Object, e As EventArgs) Handles chkSE5.CheckedChanged
        If chkSE5.Checked = True Then
            chkRE5.Checked = False
            nudSE5.Enabled = True
        Else
            nudSE5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' rbMD is offered only while single-frame mode is selected.
    ''' </summary>
    Private Sub rbSingleFrm_CheckedChanged(sender As Object, e As EventArgs) Handles rbSingleFrm.CheckedChanged
        If rbSingleFrm.Checked = True Then
            rbMD.Enabled = True
        Else
            rbMD.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' rbIF is offered only in multi-frame mode. cmdFilterNumb_Click sends the read or write IF
    ''' command only when rbIF is checked.
    ''' </summary>
    Private Sub rbMultiFrm_CheckedChanged(sender As Object, e As EventArgs) Handles rbMultiFrm.CheckedChanged
        If rbMultiFrm.Checked = True Then
            rbIF.Enabled = True
        Else
            rbIF.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Switching the filter mode clears the bank and filter-number selections. The set-filter
    ''' branch needs both to be non-empty, so a new filter cannot be sent until they are chosen
    ''' again.
    ''' </summary>
    Private Sub rbfiltermodeON_CheckedChanged(sender As Object, e As EventArgs) Handles rbfiltermodeON.CheckedChanged
        If rbfiltermodeON.Checked = True Then
            cmdFilterNumb.Enabled = True
            cmbBank.Text = ""
            cmbFilterNo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Identical to the ON handler, so either mode change resets the same two combos and enables
    ''' the send button.
    ''' </summary>
    Private Sub rbfiltermodeOFF_CheckedChanged(sender As Object, e As EventArgs) Handles rbfiltermodeOFF.CheckedChanged
        If rbfiltermodeOFF.Checked = True Then
            cmdFilterNumb.Enabled = True
            cmbBank.Text = ""
            cmbFilterNo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Read and set of the DRM settings are mutually exclusive; the set handler controls the four
    ''' DRM combos.
    ''' </summary>
    Private Sub chkRCD_CheckedChanged(sender As Object, e As EventArgs) Handles chkRCD.CheckedChanged
        If chkRCD.Checked = True Then
            chkSCD.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The four DRM combos can be edited only while the set box is checked. Clearing it, directly
    ''' or through chkRCD, disables them.
    ''' </summary>
    Private Sub chkSCD_CheckedChanged(sender As Object, e As EventArgs) Handles chkSCD.CheckedChanged
        If chkSCD.Checked = True Then
            chkRCD.Checked = False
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
#End Region


#Region "Device-specific"

#Region "Functions"




    ''' <summary>
    ''' The ElseIf chain is tested in order and only the first matching branch sends. If nothing
    ''' matches, nothing is sent. Every send logs "Sending" on ok and "Unable to send." on failed.
    ''' Any other status logs nothing.
    ''' </summary>
    Private Sub cmdFilterNumb_Click(sender As Object, e As EventArgs) Handles cmdFilterNumb.Click
        Dim counterTarget As Integer
        Dim filternumber As String
        Dim filtermode As String
        Dim Bank As String
        Dim Nconcatenate As String
        Dim Aconcatenate As String
        Dim Tconcatenate As String
        ' The filter-list read sends three requests, for lists "01", "02" and "03", one after
        ' another. Each reply is shown in txtFL1, txtFL2 and txtFL3.
        If rbFilterlist.Checked = True Then
            telegramm = RFID.read_filterlist(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "01")
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
            ' The wait needs two increments of counter past its value now. For example, with
            ' counter at 10 the loop ends once counter reaches 12.
            counterTarget = counter + 2
            counterTarget = counter + 2
            ' This loop returns once counter reaches counterTarget, at once after a failed
            ' send, or after five seconds. Application.DoEvents keeps messages pumping so the reply
            ' handling can run while the loop spins.
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= counterTarget OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            ' Keeps the reply text after its first six characters. Text shorter than six
            ' characters gives an empty result.
            txtFL1.Text = Mid(txtRcvHData.Text, 7)
            ' The second list uses the same send-and-wait pattern. If the wait ends by timeout or
            ' failed send, txtFL2 gets whatever txtRcvHData holds at that moment, which may be the
            ' previous reply.
            telegramm = RFID.read_filterlist(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "02")
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
            counterTarget = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= counterTarget OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            txtFL2.Text = Mid(txtRcvHData.Text, 7)
            ' The third list repeats the pattern, and txtFL3 likewise takes txtRcvHData as it
            ' stands when the wait ends.
            telegramm = RFID.read_filterlist(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "03")
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
            counterTarget = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= counterTarget OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            txtFL3.Text = Mid(txtRcvHData.Text, 7)
        ElseIf rbFiltermode.Checked = True And rbfiltermodeON.Checked = True Then
            telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "01")
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbFiltermode.Checked = True And rbfiltermodeOFF.Checked = True Then
            telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "00")
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbSetfilter.Checked = True And cmbFilterNo.Text <> "" And cmbBank.Text <> "" Then
            ' The displayed filter number is one-based and the command value is zero-based. For
            ' example, "02" becomes "01". Any unlisted text falls back to "00", the same as "01".
            Select Case cmbFilterNo.Text
                Case "01"
                    filternumber = "00"
                Case "02"
                    filternumber = "01"
                Case "03"
                    filternumber = "02"
                Case Else
                    filternumber = "00"
            End Select

            'bank
            Select Case cmbBank.Text
                Case "UII/EPC"
                    Bank = "01"
                Case "TID"
                    Bank = "10"
                Case "User Memory"
                    Bank = "11"
                Case Else
                    Bank = "11"
            End Select

            'negLaut
            Select Case rbNegOn.Checked
                Case False
                    Nconcatenate = "0"
                Case True
                    Nconcatenate = "1"
                Case Else
                    Nconcatenate = "0"
            End Select
            'andLaut
            Select Case rbAND.Checked
                Case False
                    Aconcatenate = "0"
                Case True
                    Aconcatenate = "1"
                Case Else
                    Aconcatenate = "0"
            End Select
            'Truncate
            Select Case rbTruncOn.Checked
                Case False
                    Tconcatenate = "0"
                Case True
                    Tconcatenate = "1"
                Case Else
                    Tconcatenate = "0"
            End Select
            ' The arguments are positional: filter number, bank code, the three one-character
            ' flags, then the mask data text exactly as typed.
            telegramm = RFID.set_filter(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), filternumber, Bank, Nconcatenate, Aconcatenate, Tconcatenate, txtMaskdata.Text)
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbPM.Checked = True And chkRdPrtc.Checked = True Then
            telegramm = RFID.read_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbPM.Checked = True And chkWrPrtc.Checked = True Then

            If cmbProtocolModeSelect.Text <> "" Then
                ' Only the first two characters of the selected entry go to the reader. For
                ' example, an entry beginning "03" sends "03".
                telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), cmbProtocolModeSelect.Text.Substring(0, 2))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            Else
                MessageBox.Show("Enter available protocol!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        ElseIf rbIF.Checked = True And rbRdIF.Checked = True Then
            telegramm = RFID.read_IF(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbIF.Checked = True And rbWrIF.Checked = True Then

            If cmbIF.Text <> "" Then
                ' As with the protocol mode, the first two characters of the chosen IF entry are
                ' sent.
                telegramm = RFID.write_IF(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), cmbIF.Text.Substring(0, 2))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            Else
                MessageBox.Show("Enter available value!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        ElseIf optAC.Checked = True And bnRAC.Checked = True Then
            telegramm = RFID.read_anti_collision(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf optAC.Checked = True And bnWAC.Checked = True Then
            ' The value is ".0" followed by the first character of cmbAC. For example, "3" gives
            ' ".03". An empty combo gives ".0", because Mid returns an empty string.
            telegramm = RFID.write_anti_collision(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), ".0" & Mid(cmbAC.Text, 1, 1))
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbOM.Checked = True Then
            ' Unlike the other commands, this one gets no system code. Mid takes up to two
            ' characters of cmbOM, so shorter text is passed as it is.
            telegramm = RFID.write_output_mode(cmbChannel.Text, cmbOMOut.Text, Mid(cmbOM.Text, 1, 2))
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        End If
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Control.Invoke runs refreshMonitor on the form's UI thread and waits for it. It passes the
    ''' current reply and whether ASCII display is selected.
    ''' </summary>
    Private Sub reply_changed() Handles reply.replychanged
        ' When the form is hidden, the reply is not shown in the monitor at all.
        If Me.Visible Then Me.Invoke(New refreshMonitorDel(AddressOf refreshMonitor), RFIDreply.reply, rbdataascii.Checked)
    End Sub
#End Region

#End Region

End Class
