' Turns the settings chosen on the form into reader command telegrams when cmdAntenna1 is clicked,
' and logs each attempt to txtAnzeige. Option buttons pick a parameter group, and within a group
' check boxes pick whether a write, a read or both are requested. Each command is built by a
' write_ or read_ function from the imported RFID library. That function gets the channel text as
' typed and the system code converted by get_ascii2hex, and its result is stored in the telegramm
' field, which is not declared in this handler. That result's success flag then decides whether a
' time-stamped "Sending:" line with the command text or an "Unable to send." line is appended.
Imports RFIDLibrary.RFIDControl.RFID   'Das RFIDControl wird eingebunden

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polarisation is tested in its own If, outside the If/ElseIf chain that starts at optTA, so
    ''' it is evaluated even when a later group also matches; within that chain only the first
    ''' matching branch runs. Inside a group, write and read boxes are mostly tested separately, so
    ''' checking both sends the write first and then the read in the same click. A checked option
    ''' whose check boxes are all clear sends nothing, except rbMF, which needs no check box.
    ''' </summary>
    Private Sub cmdAntenna1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAntenna1.Click


        'Einstellungen
        If optPolar.Checked = True Then

            If chkCPolar.Checked = True Then
                ' Only the first character of the polarisation selection is converted and sent; an
                ' empty selection makes Mid return an empty string, which is what reaches
                ' get_ascii2hex.
                telegramm = write_antenna_polarisation(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_ascii2hex(Mid(cmbPolar.Text, 1, 1)))
                If telegramm.success = sendstatus.ok Then
                    ' Only the ok and failed states produce a log line; any other success value
                    ' adds nothing. The same two-way log pattern follows every send below, writing
                    ' the current time and then the command text the library built.
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            ' The read request carries no value, only channel and system code.
            If chkRPolar.Checked = True Then
                telegramm = read_antenna_polarisation(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

        End If

        ' Start of the exclusive chain: from here on only the first branch whose condition holds
        ' is executed, so the order of the ElseIf tests decides priority.
        If optTA.Checked = True Then

            If chkSTA.Checked = True Then
                ' The tries-allowed count from nudTA goes through get_Dec2Hex2, and Remove(0, 1)
                ' then drops the first character of that result, so one character fewer is sent
                ' than enhanced status 5 sends from the same conversion. If the conversion
                ' returned an empty string, Remove would throw ArgumentOutOfRangeException.
                telegramm = write_tries_allowed(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudTA.Text).Remove(0, 1))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkRTA.Checked = True Then
                telegramm = read_tries_allowed(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

        ElseIf optE5.Checked = True Then


            If chkSE5.Checked = True Then
                ' Here the full get_Dec2Hex2 result is sent, with no character removed.
                telegramm = write_enhanced_status_5(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudSE5.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkRE5.Checked = True Then
                telegramm = read_enhanced_status_5(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

        ElseIf optDRM.Checked = True And chkSCD.Checked = True Then

            ' For DRM the write takes priority over the read: this branch requires chkSCD, and the
            ' read branch below is reached only when chkSCD is clear, so checking both sends only
            ' the write. String1 holds the text that marks an unused DRM slot.
            Dim String1 As String = "none"
            Dim DRMString As String

            ' The four DRM selections are joined with dots in slot order, so A, B, none, none
            ' gives "A.B.none.none" before clean-up.
            DRMString = Me.cmbDRM1.Text + "." + Me.cmbDRM2.Text + "." + Me.cmbDRM3.Text + "." + Me.cmbDRM4.Text

            ' Clean-up runs only when "none" occurs somewhere. Otherwise the joined string is sent
            ' unchanged, including any empty slots, so A, empty, C, D gives "A..C.D". Replace
            ' removes every occurrence of the substring, also inside a longer entry, and four
            ' "none" slots leave an empty string.
            If InStr(DRMString, String1) > 0 Then

                DRMString = String.Join(".", Replace(DRMString, String1, "").Split(New Char() {"."c}, StringSplitOptions.RemoveEmptyEntries))
                ' The "none" parts and the empty parts they leave are dropped and the rest is
                ' rejoined with dots, so "A.none.C.none" becomes "A.C" and "A.none.none.none"
                ' becomes "A". No stray dot is left.
            End If
            ' The dotted list is passed as plain text, not converted to hex like the system code.
            telegramm = write_channelDRM(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), DRMString)
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If

        ElseIf optDRM.Checked = True And chkRCD.Checked = True Then
            ' Reached only when chkSCD is clear, because the write branch above is tested first.
            telegramm = read_channelDRM(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If

        ElseIf rbSM.Checked = True And chkRSM.Checked = True Then

            ' For sensing mode the order is reversed and the read wins. The write branch below
            ' also requires chkSSM, but it is skipped once this branch matches with chkRSM set.
            telegramm = read_sensing_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If

        ElseIf rbSM.Checked = True And chkSSM.Checked = True Then

            If chkSSM.Checked = True Then
                ' The sensing mode value from nudSM goes through get_Dec5Hex4 rather than the
                ' Dec2Hex converters used by the other groups.
                telegramm = write_sensing_mode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec5Hex4(nudSM.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If


        ElseIf optERP.Checked = True Then

            ' Each of the ten power blocks requires CTP1 through CTPk checked and every higher box
            ' clear, so at most one matches. That block sends k transmit values in slot order via
            ' write_power_transmitk. Example: CTP1 to CTP3 checked and the rest clear matches only
            ' the third block, which calls write_power_transmit3 with three values. A selection
            ' with a gap, such as CTP1 and CTP3, or one without CTP1, matches no block and sends
            ' no write. chkCPower must be checked in every case.
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = False And chkCTP3.Checked = False And chkCTP4.Checked = False And chkCTP5.Checked = False And chkCTP6.Checked = False And chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit1(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            ' Two slots: the same pattern as above, with cmbPTTrans2 appended after cmbPTTrans1.
            ' Each later block lengthens the argument list by one, in the same order.
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = False And chkCTP4.Checked = False And chkCTP5.Checked = False And chkCTP6.Checked = False And chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit2(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = False And chkCTP5.Checked = False And chkCTP6.Checked = False And chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit3(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = False And chkCTP6.Checked = False And chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit4(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = False And chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit5(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And chkCTP7.Checked = False And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit6(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And chkCTP7.Checked = True And chkCTP8.Checked = False And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit7(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And chkCTP7.Checked = True And chkCTP8.Checked = True And chkCTP9.Checked = False And chkCTP10.Checked = False Then
                telegramm = write_power_transmit8(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text), get_Dec2Hex4(cmbPTTrans8.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And chkCTP7.Checked = True And chkCTP8.Checked = True And chkCTP9.Checked = True And chkCTP10.Checked = False Then
                telegramm = write_power_transmit9(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text), get_Dec2Hex4(cmbPTTrans8.Text), get_Dec2Hex4(cmbPTTrans9.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            ' All ten boxes checked: the only block with no condition that needs a box to be
            ' clear.
            If chkCPower.Checked = True And chkCTP1.Checked = True And chkCTP2.Checked = True And chkCTP3.Checked = True And chkCTP4.Checked = True And chkCTP5.Checked = True And chkCTP6.Checked = True And chkCTP7.Checked = True And chkCTP8.Checked = True And chkCTP9.Checked = True And chkCTP10.Checked = True Then
                telegramm = write_power_transmit10(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex4(cmbPTTrans1.Text), get_Dec2Hex4(cmbPTTrans2.Text), get_Dec2Hex4(cmbPTTrans3.Text), get_Dec2Hex4(cmbPTTrans4.Text), get_Dec2Hex4(cmbPTTrans5.Text), get_Dec2Hex4(cmbPTTrans6.Text), get_Dec2Hex4(cmbPTTrans7.Text), get_Dec2Hex4(cmbPTTrans8.Text), get_Dec2Hex4(cmbPTTrans9.Text), get_Dec2Hex4(cmbPTTrans10.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            ' The power read is independent of the write blocks and runs after whichever write
            ' matched, if any.
            If chkRPower.Checked = True Then
                telegramm = read_power_transmit(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

        ElseIf rbMF.Checked = True Then
            ' Measure reflection is a read with no check box, so selecting rbMF alone sends it.
            telegramm = read_measure_reflection(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ' MF_Help is set on every rbMF click, before the send status is checked, so it is True
            ' even when the send failed. It is not a local, so its value outlives this click.
            MF_Help = True
            If telegramm.success = sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
            End If

        ElseIf rbRC.Checked = True Then

            ' Region code read and write are tested independently; with both checked the read is
            ' sent first.
            If chkRRC.Checked = True Then
                telegramm = read_regioncode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            End If

            ' The write needs a region code. The cmbRC text is passed unconverted, and an empty
            ' box sends nothing and leads to the warning below instead.
            If chkWRC.Checked = True And cmbRC.Text <> "" Then
                telegramm = write_regioncode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), cmbRC.Text)
                If telegramm.success = sendstatus.ok Then
                    txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbNewLine)
                ElseIf telegramm.success = sendstatus.failed Then
                    txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbNewLine)
                End If
            ElseIf chkWRC.Checked = True And cmbRC.Text = "" Then
                ' Only the write is blocked here; a read requested in the same click has already
                ' been sent above.
                MessageBox.Show("Please enter a valid region code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

End Class
