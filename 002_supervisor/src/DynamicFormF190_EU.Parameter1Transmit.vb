' Handles the one button on the parameter page of this form: it reads which option button and
' check boxes are selected, builds the matching reader telegrams through the RFIDControl.RFID
' helper functions and records the outcome of each send in the txtAnzeige log. Each send uses the
' same pattern: the channel text goes in unchanged, the system code is converted with
' get_ascii2hex, and any parameter values are converted by the helper that fits their width. Every
' result is stored in the form-level field telegramm, so after the click that field holds only the
' last telegram sent. Polarisation is handled apart from the other settings, so it can go out in
' the same click as one of them. The remaining settings form one If/ElseIf chain, so at most one
' of their branches runs per click.
Imports RFIDLibrary
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends zero, one or several telegrams per click, depending on the selection. A write and a
    ''' read for the same setting can both go out, with the write always first. Nothing is sent back
    ''' to the caller; the only outputs are the telegramm field, the log lines, the MF_Help flag
    ''' and, for an empty region code, a warning box.
    ''' </summary>
    Private Sub cmdAntenna1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAntenna1.Click
        ' Marker text for an unused DRM field. Every occurrence of it is removed from the joined
        ' DRM string before the write, so the combo box entries must use this exact lower-case
        ' spelling to be dropped.
        Dim DRM As String = "none"
        ' VB names are not case-sensitive, so this is the same variable that is used below as
        ' DRMread.
        Dim DRMREAD As String

        ' A separate If and not part of the ElseIf chain below, so a polarisation write or read is
        ' sent in addition to whatever that chain sends in the same click.
        If optPolar.Checked = True Then
            If chkCPolar.Checked = True Then
                ' Only the first character of the polarisation combo box text is sent, after hex
                ' conversion, so entries that begin with the same letter give the same telegram.
                telegramm = RFIDControl.RFID.write_antenna_polarisation(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_ascii2hex(Mid(cmbPolar.Text, 1, 1))) '8F00001112C5..
                ' Only the ok and failed statuses write to the log. Any other status value leaves
                ' no log line for this send, and the same holds for every send below.
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            ' Checked after the write, so when both boxes are ticked the write is logged before
            ' the read and telegramm ends up holding the read.
            If chkRPolar.Checked = True Then
                telegramm = RFIDControl.RFID.read_antenna_polarisation(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)) '8F00001112C6
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

        End If


        '##########################################################################
        If optTA.Checked = True Then
            ' The optTA test above starts the If/ElseIf chain. Only the first branch whose
            ' condition holds runs, so the order of the branches decides what is sent when more
            ' than one option is set.
            If chkSTA.Checked = True Then
                ' The first character of the get_Dec2Hex2 result is removed before sending, so the
                ' value is one character shorter here than in the enhanced status write below. If
                ' the helper returns an empty string, Remove(0, 1) throws.
                telegramm = RFIDControl.RFID.write_tries_allowed(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex2(nudTA.Text).Remove(0, 1)) '8F00001112E400..
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            ' The read is independent of the write box above, so both can go out in one click.
            If chkRTA.Checked = True Then
                telegramm = RFIDControl.RFID.read_tries_allowed(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)) '8F00001112E5
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
        ElseIf optE5.Checked = True Then
            If chkSE5.Checked = True Then
                ' The get_Dec2Hex2 result is passed without trimming, unlike the tries-allowed
                ' value above.
                telegramm = RFIDControl.RFID.write_enhanced_status_5(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex2(nudSE5.Text)) '8F00001112F8..
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            ' As for tries allowed, the read is sent after any write in the same click.
            If chkRE5.Checked = True Then
                telegramm = RFIDControl.RFID.read_enhanced_status_5(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)) '8F00001112F9
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            '##########################################################################
        ElseIf optDRM.Checked = True And chkSCD.Checked = True Then
            ' Example: "12.34.none.none" becomes "12.34" and "12.none.56.none" becomes "12.56".
            DRMread = cmbDRM1.Text & "." & cmbDRM2.Text & "." & cmbDRM3.Text & "." & cmbDRM4.Text
            If InStr(DRMread, DRM) > 0 Then
                ' The "none" parts and the empty parts they leave are dropped and the rest is
                ' rejoined with dots, so no stray dot is left.
                DRMread = String.Join(".", Replace(DRMread, DRM, "").Split(New Char() {"."c}, StringSplitOptions.RemoveEmptyEntries))
            End If
            ' If all four combo boxes hold the marker, the string "none.none.none.none" becomes
            ' "..." after the Replace, the split returns no entries, and an empty string is
            ' passed. VB's Replace compares case-sensitively by default, so "None" would stay in
            ' the text.
            telegramm = RFIDControl.RFID.write_channelDRM(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), DRMread) '8F00001112EA0012345678901234
            If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If
        ElseIf optDRM.Checked = True And chkRCD.Checked = True Then
            ' Reached only when the write box chkSCD is clear. With both DRM boxes ticked, the
            ' branch above wins and only the write is sent.
            telegramm = RFIDControl.RFID.read_channelDRM(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)) '8F00001112EC
            If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If

        ElseIf rbSM.Checked = True And chkRSM.Checked = True Then
            ' The read test comes first, so when both sensing-mode boxes are ticked only the read
            ' is sent and the write branch below is skipped.
            telegramm = RFIDControl.RFID.read_sensing_mode(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If

        ElseIf rbSM.Checked = True And chkSSM.Checked = True Then
            If chkSSM.Checked = True Then
                ' The sensing mode value is converted with get_Dec5Hex4, a different helper from
                ' the power values, so the field width sent here follows that helper and not
                ' get_Dec2Hex4.
                telegramm = RFIDControl.RFID.write_sensing_mode(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec5Hex4(nudSM.Text)) '8F00001112EB..
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            '##########################################################################
        ElseIf optERP.Checked = True Then
            ' Each write block accepts only one exact pattern: chkCPower, the first n power boxes
            ' ticked and all later ones clear. The ten patterns exclude each other, so at most one
            ' power write goes out. Example: boxes 1 to 3 ticked and 4 to 10 clear gives
            ' write_power_transmit3 with the values from cmbPTTrans1 to cmbPTTrans3. Ticking boxes
            ' 1 and 3 but not 2, or no box at all, matches no block and sends no write.
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = False And chkCTP3.Checked = False And chkCTP4.Checked = False And chkCTP5.Checked = False And chkCTP6.Checked = False And _
                chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                ' Each power value is read from its combo box and converted on its own with
                ' get_Dec2Hex4. The write_power_transmitN function is picked by how many values
                ' there are, not by an argument count.
                telegramm = RFIDControl.RFID.write_power_transmit1(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text))  '8F00001112D900FF
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            ' Adding box 2 to the first pattern selects the two-value function. Each further block
            ' below extends the ticked run by one box and passes one more cmbPTTrans value.
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = False And chkCTP4.Checked = False And chkCTP5.Checked = False And chkCTP6.Checked = False And _
               chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = RFIDControl.RFID.write_power_transmit2(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text))  '8F00001112D9FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = False And chkCTP5.Checked = False And chkCTP6.Checked = False And _
               chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = RFIDControl.RFID.write_power_transmit3(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text)) '8F00001112D9FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = False And chkCTP6.Checked = False And _
               chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                ' Box 4 extends the run. The values are passed in box order 1 to 4, so their
                ' positions in the telegram follow the combo box numbers.
                telegramm = RFIDControl.RFID.write_power_transmit4(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans4.Text)) '8F00001112D9FF00FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = False And _
              chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = RFIDControl.RFID.write_power_transmit5(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans4.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans5.Text)) '8F00001112D9FF00FF00FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And _
               chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                ' A run of six boxes. The tests use the non-short-circuit And, so every box is
                ' read on every click, which has no side effect here.
                telegramm = RFIDControl.RFID.write_power_transmit6(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans4.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans5.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans6.Text)) '8F00001112D9FF00FF00FF00FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And _
            chkCTP7.Checked = True And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = RFIDControl.RFID.write_power_transmit7(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans4.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans5.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans6.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans7.Text)) '8F00001112D9FF00FF00FF00FF00FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            ' A run of eight boxes, with 9 and 10 required to be clear.
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And _
            chkCTP7.Checked = True And chkCTP8.Checked = True And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = RFIDControl.RFID.write_power_transmit8(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans4.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans5.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans6.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans7.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans8.Text)) '8F00001112D9FF00FF00FF00FF00FF00FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And _
            chkCTP7.Checked = True And chkCTP8.Checked = True And chkCTP9.Checked = True And chkCTP10.Checked = False Then
                telegramm = RFIDControl.RFID.write_power_transmit9(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans4.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans5.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans6.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans7.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans8.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans9.Text)) '8F00001112D9FF00FF00FF00FF00FF00FF00FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            ' All ten boxes ticked, which is the only pattern that sends the ten-value telegram.
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And _
            chkCTP7.Checked = True And chkCTP8.Checked = True And chkCTP9.Checked = True And chkCTP10.Checked = True Then
                telegramm = RFIDControl.RFID.write_power_transmit10(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans1.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans2.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans3.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans4.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans5.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans6.Text), _
                RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans7.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans8.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans9.Text), RFIDControl.RFID.get_Dec2Hex4(cmbPTTrans10.Text)) '8F00001112D9FF00FF00FF00FF00FF00FF00FF00FF00FF00FF00
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            ' Tested on its own after the write blocks, so the power read can be sent in the same
            ' click as a power write, or alone when no write pattern matches.
            If chkRPower.Checked = True Then
                telegramm = RFIDControl.RFID.read_power_transmit(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)) '8F00001112DA
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If


            '#######################################################################
        ElseIf rbMF.Checked = True Then
            '8F00001112DF
            telegramm = RFIDControl.RFID.read_measure_reflection(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))

            ' This flag is set as soon as the telegram has been built, before the status is
            ' checked, so it is True even when the send failed. No check box is involved here:
            ' selecting rbMF alone is enough to send the reflection read.
            MF_Help = True
            If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If
            '#######################################################################
        ElseIf rbRC.Checked = True Then
            ' The region code read and write are each gated by their own box. When both are
            ' ticked, the read is sent first and then the write.
            If chkRRC.Checked = True Then
                telegramm = RFIDControl.RFID.read_regioncode(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If
            If chkWRC.Checked = True Then
                ' Only a truly empty text is rejected. Whitespace or any other non-empty text is
                ' passed on unchanged.
                If cmbRC.Text <> "" Then
                    ' Unlike the other values, the region code text is passed without a hex or
                    ' number conversion helper.
                    telegramm = RFIDControl.RFID.write_regioncode(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), cmbRC.Text)
                    If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                    End If
                ElseIf cmbRC.Text = "" Then
                    ' With the write box ticked and no region code, nothing is written, but a read
                    ' already sent in this click stays sent.
                    MessageBox.Show("Please enter a valid region code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If

    End Sub

End Class
