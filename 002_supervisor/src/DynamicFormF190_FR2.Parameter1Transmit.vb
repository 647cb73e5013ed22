Imports RFIDLibrary
Imports RFIDLibrary.RFIDControl.RFID
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.DateTime


Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the read or write telegram for the option selected on the form. It goes to the channel
    ''' in cmbChannel, with the system code from cmbSysCode converted by get_ascii2hex. Where write
    ''' and read are both ticked, the write is sent first except for sensing mode and region code.
    ''' </summary>
    Private Sub cmdAntenna1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAntenna1.Click
        ' The polarisation write and read are tested one after the other, not as alternatives.
        ' Ticking both boxes queues the write and then the read in the same click. With neither
        ' ticked, the block sends nothing even though optPolar is selected.
        If optPolar.Checked Then
            If chkCPolar.Checked Then
                ' Only the first character of the polarisation choice is sent. Mid returns an
                ' empty string when the box is empty.
                telegramm = write_antenna_polarisation(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_ascii2hex(Mid(cmbPolar.Text, 1, 1)))
                ' Only queued and not_clear are logged; any other status writes no line. Each
                ' later send overwrites telegramm, so only the last attempt stays in it.
                If telegramm.success = sendstatus.ok Then
                    ' On ok, the timestamp from Date.Now, in the current culture's default format,
                    ' is joined with the command text the library returned in telegramm.command.
                    ' The same pattern logs every send in this method.
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    ' A failed send logs a fixed message without the command, so the log line
                    ' alone does not show which request failed.
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            If chkRPolar.Checked Then
                ' The read request carries only the channel and the converted system code;
                ' cmbPolar is not consulted for it.
                telegramm = read_antenna_polarisation(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
        End If
        ' This starts a new If chain, separate from the polarisation block above. Polarisation can
        ' therefore be sent together with one option below. Within this chain only the first
        ' selected option is handled.
        If optTA.Checked Then
            ' As with polarisation, the tries-allowed write and read checks are independent, so
            ' one click can queue both, write first.
            If chkSTA.Checked Then
                ' Remove(0, 1) drops the first character of the converted value. The conversion
                ' must return at least one character, or Remove throws. Enhanced status below
                ' sends the same conversion without this cut.
                telegramm = write_tries_allowed(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudTA.Text).Remove(0, 1))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' chkRTA is tested whether or not the write above succeeded, so a failed write does
            ' not stop the read from being attempted.
            If chkRTA.Checked Then
                ' Like every read in this method, this request needs nothing from the form beyond
                ' channel and system code.
                telegramm = read_tries_allowed(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
        ElseIf optE5.Checked Then
            ' Enhanced status 5 is only reached when optTA is not checked, because the chain
            ' handles only the first selected option.
            If chkSE5.Checked Then
                ' nudSE5.Text goes through get_Dec2Hex2 and is passed whole, unlike the
                ' tries-allowed value above, which loses its first character.
                telegramm = write_enhanced_status_5(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudSE5.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' The read does not depend on chkSE5, so both can be sent in one click with the write
            ' first.
            If chkRE5.Checked Then
                telegramm = read_enhanced_status_5(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
        ElseIf optDRM.Checked And chkSCD.Checked Then
            ' The "none" entries and the empty parts they leave are dropped and the rest is
            ' rejoined with dots, as in the other windows: values 1, 2 and 3 followed by seven
            ' "none" give "1.2.3", and ten "none" give an empty list.
            Dim sendingdrm As String = cmbDRM1.Text & "." & cmbDRM2.Text & "." & cmbDRM3.Text & "." & cmbDRM4.Text & "." & cmbDRM5.Text & "." & cmbDRM6.Text & "." & cmbDRM7.Text & "." & cmbDRM8.Text & "." & cmbDRM9.Text & "." & cmbDRM10.Text
            ' Replace works on the whole joined text, so it also strips the letters "none" from
            ' inside any longer entry. An empty combo leaves an empty part that is dropped just
            ' like a "none" entry. For example, "5..none.7" becomes "5...7", which splits into 5
            ' and 7 and rejoins as "5.7".
            sendingdrm = String.Join(".", Replace(sendingdrm, "none", "").Split(New Char() {"."c}, StringSplitOptions.RemoveEmptyEntries))
            ' The cleaned list goes to write_channelDRM as plain text, without get_ascii2hex, and
            ' an empty list is still sent.
            telegramm = write_channelDRM(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), sendingdrm)
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf optDRM.Checked And chkRCD.Checked Then
            ' This read is only reached when chkSCD is clear. If both DRM boxes are ticked, the
            ' write branch above runs instead and no read is sent.
            telegramm = read_channelDRM(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbSM.Checked And chkRSM.Checked Then
            ' The sensing-mode read is tested before the write. With both boxes ticked, only this
            ' read is sent and the write branch below is never reached.
            telegramm = read_sensing_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbSM.Checked And chkSSM.Checked Then
            ' This inner test repeats the ElseIf condition, so it is always true when reached.
            If chkSSM.Checked Then
                ' The sensing-mode value goes through get_Dec5Hex4, a different conversion from
                ' the two-digit ones used for tries allowed and enhanced status.
                telegramm = write_sensing_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec5Hex4(nudSM.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
        ElseIf optERP.Checked Then
            ' Each power branch needs exactly the first N boxes ticked and every later box clear,
            ' for N from 1 to 10. A gap matches no branch, such as boxes 1 and 3 ticked without 2,
            ' or box 1 clear. In that case nothing is sent or logged.
            If chkCPower.Checked And chkCTP1.Checked And Not chkCTP2.Checked And Not chkCTP3.Checked And Not chkCTP4.Checked And Not chkCTP5.Checked And Not chkCTP6.Checked And Not chkCTP7.Checked And Not chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                ' Every power write also needs chkCPower. With it clear, no power value is sent
                ' whatever the numbered boxes show. The ten conditions exclude each other, so at
                ' most one power write is queued per click.
                telegramm = write_power_transmit1(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' Worked case: boxes 1 and 2 ticked and 3 to 10 clear match only this branch. It sends
            ' cmbPTTrans1 and cmbPTTrans2, each through get_Dec2Hex4, and ignores any text left in
            ' cmbPTTrans3 to cmbPTTrans10.
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And Not chkCTP3.Checked And Not chkCTP4.Checked And Not chkCTP5.Checked And Not chkCTP6.Checked And Not chkCTP7.Checked And Not chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit2(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' Each further branch adds one ticked box and one more value, in box order, and keeps
            ' this pattern up to ten.
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And Not chkCTP4.Checked And Not chkCTP5.Checked And Not chkCTP6.Checked And Not chkCTP7.Checked And Not chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit3(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' The four-value branch receives cmbPTTrans1 to cmbPTTrans4. Ticking box 5 as well
            ' moves the match to the next branch rather than sending both.
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And chkCTP4.Checked And Not chkCTP5.Checked And Not chkCTP6.Checked And Not chkCTP7.Checked And Not chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit4(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And chkCTP4.Checked And chkCTP5.Checked And Not chkCTP6.Checked And Not chkCTP7.Checked And Not chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit5(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And chkCTP4.Checked And chkCTP5.Checked And chkCTP6.Checked And Not chkCTP7.Checked And Not chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit6(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And chkCTP4.Checked And chkCTP5.Checked And chkCTP6.Checked And chkCTP7.Checked And Not chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit7(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And chkCTP4.Checked And chkCTP5.Checked And chkCTP6.Checked And chkCTP7.Checked And chkCTP8.Checked And Not chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit8(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text), get_Dec2Hex4(cmbPTTrans8.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' Nine boxes ticked with box 10 clear sends the first nine values. Ticking box 10 too
            ' switches to the ten-value call below instead of adding to this one.
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And chkCTP4.Checked And chkCTP5.Checked And chkCTP6.Checked And chkCTP7.Checked And chkCTP8.Checked And chkCTP9.Checked And Not chkCTP10.Checked Then
                telegramm = write_power_transmit9(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text), get_Dec2Hex4(cmbPTTrans8.Text), get_Dec2Hex4(cmbPTTrans9.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' All ten boxes ticked is the only case with no Not term, and it sends every
            ' cmbPTTrans value in order from 1 to 10.
            If chkCPower.Checked And chkCTP1.Checked And chkCTP2.Checked And chkCTP3.Checked And chkCTP4.Checked And chkCTP5.Checked And chkCTP6.Checked And chkCTP7.Checked And chkCTP8.Checked And chkCTP9.Checked And chkCTP10.Checked Then
                telegramm = write_power_transmit10(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text), get_Dec2Hex4(cmbPTTrans8.Text), get_Dec2Hex4(cmbPTTrans9.Text), get_Dec2Hex4(cmbPTTrans10.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' This read does not depend on the write branches above, so one click can queue a
            ' power write and then a power read.
            If chkRPower.Checked Then
                ' The power read depends only on chkRPower; chkCPower and the numbered boxes do
                ' not affect it.
                telegramm = read_power_transmit(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
        ElseIf rbMF.Checked Then
            ' Reflection measurement has no read or write boxes, so selecting rbMF alone sends
            ' this request on every click.
            telegramm = read_measure_reflection(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ' This flag is set after every reflection request, whatever status the send returned.
            MF_Help = True
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
            End If
        ElseIf rbRC.Checked Then
            ' The region-code read is handled before the write check. A ticked read is therefore
            ' still sent when the write below stops at the warning for a blank code.
            If chkRRC.Checked Then
                ' Only channel and system code go with the read; cmbRC is not used for it.
                telegramm = read_regioncode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            End If
            ' A blank code shows a warning instead of sending. Text made only of spaces is not
            ' blank and is sent. Unlike the other parameters, the code is passed as typed, without
            ' get_ascii2hex. When both boxes are ticked, the read above is queued first.
            If chkWRC.Checked And cmbRC.Text <> "" Then
                telegramm = write_regioncode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), cmbRC.Text)
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbCrLf)
                End If
            ElseIf chkWRC.Checked And cmbRC.Text = "" Then
                ' The warning blocks only the write, and nothing is logged for it. No telegram is
                ' built, so telegramm keeps whatever the last send in this click or an earlier one
                ' left in it.
                MessageBox.Show("Please enter a valid region code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

End Class
