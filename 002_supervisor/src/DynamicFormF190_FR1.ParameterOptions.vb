' Keeps the enabled state of the form's parameter panels consistent with the user's radio and
' check box choices, and sends a quit telegram on request. Each handler runs on a CheckedChanged
' event and only sets Enabled or Checked on other controls. Setting Checked from code raises that
' control's own CheckedChanged when the value actually changes, so handlers call each other in
' cascades. This is most visible in the chkCTP1 to chkCTP10 chain, where each box unlocks the next
' and clearing a box clears everything after it. The telegramm field holds the result of the last
' quit call, which is then logged to txtAnzeige.
Imports RFIDLibrary.RFIDControl
Imports RFIDLibrary.RFIDControl.RFID
Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    'Für die Anzeige der RückMeldungen wird eine Variable benötigt.

#Region "Methoden von allen Commands"

    ''' <summary>
    ''' Sends the quit command for the channel named in cmbChannel and writes a timestamped line to
    ''' txtAnzeige describing the outcome.
    ''' </summary>
    Private Sub cmdQuit_Click(sender As System.Object, e As System.EventArgs) Handles cmdQuit.Click
        ' The returned record is stored in the shared telegramm field, replacing any earlier
        ' result, so the log lines below read success and command from this call.
        telegramm = quit(cmbChannel.Text)

        'Abfrage des Sende Status
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
        End If
    End Sub


#End Region

#Region "Methoden für Commands f190"

    ''' <summary>
    ''' Handles both optPolar and optERP, so switching between the two radios can run it once for
    ''' each radio. optERP also has its own handler below, which sets the same combo boxes in the
    ''' opposite way, so the final combo state depends on which handler runs last.
    ''' </summary>
    Private Sub optPolar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPolar.CheckedChanged, optERP.CheckedChanged

        If optPolar.Checked = True Then
            gbxAPolar.Enabled = True
            gbxPTrans.Enabled = False
            gbxReflection.Enabled = False
        Else
            gbxPTrans.Enabled = False
        End If

        ' Example: the user moves from optPolar to optERP. The else branch disables gbxPTrans,
        ' then this block disables gbxAPolar and enables gbxPTrans again. gbxReflection keeps the
        ' state it had.
        If optERP.Checked = True Then
            gbxAPolar.Enabled = False
            gbxPTrans.Enabled = True
            ' Controls holds only the direct children of gbxPTrans, so combo boxes nested in inner
            ' containers are not affected here.
            For Each controlin As System.Windows.Forms.Control In gbxPTrans.Controls
                If TypeOf controlin Is System.Windows.Forms.ComboBox Then
                    controlin.Enabled = False
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Makes chkRPolar and chkCPolar mutually exclusive. Clearing chkCPolar raises its handler,
    ''' which disables cmbPolar through its else branch. Clearing chkRPolar does nothing.
    ''' </summary>
    Private Sub chkRPolar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRPolar.CheckedChanged
        If chkRPolar.Checked = True Then
            chkCPolar.Checked = False
            cmbPolar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' cmbPolar is usable only while chkCPolar is checked. Checking it clears chkRPolar, whose
    ''' handler does nothing on a cleared state, so the two handlers do not loop.
    ''' </summary>
    Private Sub chkCPolar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCPolar.CheckedChanged
        If chkCPolar.Checked = True Then
            chkRPolar.Checked = False
            cmbPolar.Enabled = True
        Else
            cmbPolar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Selecting rbMF enables only the reflection group. Leaving rbMF disables only gbxReflection;
    ''' the other groups are left to whichever handler the newly selected radio raises.
    ''' </summary>
    Private Sub rbMF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMF.CheckedChanged
        If rbMF.Checked = True Then
            gbxAPolar.Enabled = False
            gbxPTrans.Enabled = False
            gbxReflection.Enabled = True
        Else
            gbxReflection.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checking chkRRC disables cmbRC but does not clear chkWRC. Clearing chkRRC changes nothing,
    ''' so cmbRC stays disabled until chkWRC changes.
    ''' </summary>
    Private Sub chkRRC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRRC.CheckedChanged
        If chkRRC.Checked = True Then
            cmbRC.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' chkWRC has a second handler, chkWRC_Checked, that also sets cmbRC. Whenever the two
    ''' disagree, the one that runs last decides.
    ''' </summary>
    Private Sub chkWRC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWRC.CheckedChanged
        If chkWRC.Checked = True Then
            cmbRC.Enabled = True
        Else
            cmbRC.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Acts only when rbNumbTag becomes checked. It enables the tag-count group and its read/write
    ''' radios, and disables the other tag groups and their inputs. nudNT starts disabled until
    ''' rbWrNT is chosen. Unchecking rbNumbTag leaves every control as it was.
    ''' </summary>
    Private Sub rbNumbTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNumbTag.CheckedChanged
        If rbNumbTag.Checked = True Then
            gbxNT.Enabled = True
            gbxCTag.Enabled = False
            gbxQVal.Enabled = False
            gbxMemBank.Enabled = False
            rbreadqval.Enabled = False
            rbwriteqval.Enabled = False
            nudNT.Enabled = False
            rbRdNT.Enabled = True
            rbWrNT.Enabled = True
            cmbTags.Enabled = False
            chkCTManual.Enabled = False
            mtbCTag.Enabled = False
            nudQW.Enabled = False
            cmbmemb.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' nudNT is editable only while the write radio is selected. Selecting write also disables the
    ''' memory bank combo and the Q value input; deselecting write disables only nudNT.
    ''' </summary>
    Private Sub rbWrNT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWrNT.CheckedChanged
        If rbWrNT.Checked = True Then
            nudNT.Enabled = True
            cmbmemb.Enabled = False
            nudQW.Enabled = False
        Else
            nudNT.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking optERP. On either transition it enables every direct
    ''' combo box child of gbxPTrans and disables every check box child unless chkCPower is checked.
    ''' </summary>
    Private Sub optERP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optERP.CheckedChanged
        For Each controlin3 As System.Windows.Forms.Control In gbxPTrans.Controls
            If TypeOf controlin3 Is System.Windows.Forms.ComboBox Then
                controlin3.Enabled = True
            End If

            ' Example: with chkCPower cleared, every check box directly in gbxPTrans is disabled,
            ' and the user must check chkCPower to unlock them.
            If chkCPower.Checked = False AndAlso TypeOf controlin3 Is System.Windows.Forms.CheckBox Then
                controlin3.Enabled = False
            End If


        Next
    End Sub

    ''' <summary>
    ''' Choosing chkRPower clears chkCPower, which raises its handler with no effect because that
    ''' handler acts only when checked. All direct check box and combo box children of gbxPTrans are
    ''' then disabled.
    ''' </summary>
    Private Sub chkRPower_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRPower.CheckedChanged
        If chkRPower.Checked = True Then
            chkCPower.Checked = False
            For Each controlin4 As System.Windows.Forms.Control In gbxPTrans.Controls
                If TypeOf controlin4 Is System.Windows.Forms.CheckBox Then
                    controlin4.Enabled = False
                End If
                If TypeOf controlin4 Is System.Windows.Forms.ComboBox Then
                    controlin4.Enabled = False
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Checking chkCPower enables the direct check box children of gbxPTrans but leaves the combo
    ''' boxes as they were. Clearing it changes nothing here.
    ''' </summary>
    Private Sub chkCPower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCPower.CheckedChanged
        If chkCPower.Checked = True Then
            For Each controlin5 As System.Windows.Forms.Control In gbxPTrans.Controls
                If TypeOf controlin5 Is System.Windows.Forms.CheckBox Then
                    controlin5.Enabled = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' nudSM follows chkSSM only while chkSSM itself is enabled. A checked but disabled chkSSM
    ''' still leaves nudSM disabled.
    ''' </summary>
    Private Sub chkSSM_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSSM.CheckedChanged
        If chkSSM.Enabled = True AndAlso chkSSM.Checked = True Then
            nudSM.Enabled = True
        Else
            nudSM.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same rule as chkWRC_CheckedChanged, but a disabled chkWRC also keeps cmbRC disabled.
    ''' </summary>
    Private Sub chkWRC_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWRC.CheckedChanged
        If chkWRC.Enabled = True AndAlso chkWRC.Checked = True Then
            cmbRC.Enabled = True
        Else
            cmbRC.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Start of the chain chkCTP1 to chkCTP10. Each box enables only the next box. Checking box N
    ''' forces boxes 1 to N-1 checked and enables combos 1 to N. Clearing box N clears and disables
    ''' every later box. Checking chkCTP1 enables cmbPTTrans1 and chkCTP2 but does not check
    ''' chkCTP2.
    ''' </summary>
    Private Sub chkCTP1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP1.CheckedChanged
        If chkCTP1.Checked = True Then
            cmbPTTrans1.Enabled = True
            chkCTP2.Enabled = True

        Else
            ' Clearing chkCTP2 raises its own handler, which clears the boxes after it in turn.
            ' The cascade stops at the first box that was already clear, because setting Checked
            ' to its current value raises no event.
            chkCTP2.Checked = False
            chkCTP3.Checked = False
            chkCTP4.Checked = False
            chkCTP5.Checked = False
            chkCTP6.Checked = False
            chkCTP7.Checked = False
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            ' chkCTP1 stays enabled so the chain can always be restarted. Every later box and
            ' every combo, including cmbPTTrans1, is disabled.
            chkCTP1.Enabled = True
            chkCTP2.Enabled = False
            chkCTP3.Enabled = False
            chkCTP4.Enabled = False
            chkCTP5.Enabled = False
            chkCTP6.Enabled = False
            chkCTP7.Enabled = False
            chkCTP8.Enabled = False
            chkCTP9.Enabled = False
            chkCTP10.Enabled = False

            cmbPTTrans1.Enabled = False
            cmbPTTrans2.Enabled = False
            cmbPTTrans3.Enabled = False
            cmbPTTrans4.Enabled = False
            cmbPTTrans5.Enabled = False
            cmbPTTrans6.Enabled = False
            cmbPTTrans7.Enabled = False
            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Checking chkCTP2 also checks chkCTP1. If chkCTP1 was clear, its handler runs and enables
    ''' cmbPTTrans1 and chkCTP2 again, which is harmless.
    ''' </summary>
    Private Sub chkCTP2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP2.CheckedChanged
        If chkCTP2.Checked = True Then
            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP3.Enabled = True


        Else
            ' chkCTP1, its combo and chkCTP2's own enabled state are left alone, so the user can
            ' check box 2 again.
            cmbPTTrans2.Enabled = False
            chkCTP3.Checked = False
            chkCTP4.Checked = False
            chkCTP5.Checked = False
            chkCTP6.Checked = False
            chkCTP7.Checked = False
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            chkCTP1.Enabled = True
            chkCTP3.Enabled = False
            chkCTP4.Enabled = False
            chkCTP5.Enabled = False
            chkCTP6.Enabled = False
            chkCTP7.Enabled = False
            chkCTP8.Enabled = False
            chkCTP9.Enabled = False
            chkCTP10.Enabled = False

            cmbPTTrans3.Enabled = False
            cmbPTTrans4.Enabled = False
            cmbPTTrans5.Enabled = False
            cmbPTTrans6.Enabled = False
            cmbPTTrans7.Enabled = False
            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' Example: boxes 1 to 5 are checked and the user clears chkCTP3. This branch clears 4 to 10,
    ''' which runs chkCTP4's else branch, then chkCTP5's. The cascade stops at 6, which was already
    ''' clear. Afterwards boxes 1 and 2 stay checked with cmbPTTrans1 and 2 enabled, and cmbPTTrans3
    ''' to 10 are disabled.
    ''' </summary>
    Private Sub chkCTP3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP3.CheckedChanged
        If chkCTP3.Checked = True Then
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            ' Forcing the earlier boxes checked keeps the chain contiguous: no box is ever checked
            ' while an earlier one is clear.
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP4.Enabled = True


        Else
            ' chkCTP3 itself stays enabled because only chkCTP2's handler disables it.
            chkCTP4.Checked = False
            chkCTP5.Checked = False
            chkCTP6.Checked = False
            chkCTP7.Checked = False
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            chkCTP4.Enabled = False
            chkCTP5.Enabled = False
            chkCTP6.Enabled = False
            chkCTP7.Enabled = False
            chkCTP8.Enabled = False
            chkCTP9.Enabled = False
            chkCTP10.Enabled = False

            cmbPTTrans3.Enabled = False
            cmbPTTrans4.Enabled = False
            cmbPTTrans5.Enabled = False
            cmbPTTrans6.Enabled = False
            cmbPTTrans7.Enabled = False
            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Same pattern one step further along: checking box 4 fills 1 to 3 and unlocks box 5, and
    ''' clearing it clears 5 to 10 and disables combos 4 to 10.
    ''' </summary>
    Private Sub chkCTP4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP4.CheckedChanged
        If chkCTP4.Checked = True Then
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True

            chkCTP5.Enabled = True

        Else
            chkCTP5.Checked = False
            chkCTP6.Checked = False
            chkCTP7.Checked = False
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            chkCTP5.Enabled = False
            chkCTP6.Enabled = False
            chkCTP7.Enabled = False
            chkCTP8.Enabled = False
            chkCTP9.Enabled = False
            chkCTP10.Enabled = False

            cmbPTTrans4.Enabled = False
            cmbPTTrans5.Enabled = False
            cmbPTTrans6.Enabled = False
            cmbPTTrans7.Enabled = False
            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Checking box 5 enables combos 1 to 5, forces boxes 1 to 4 checked, and unlocks box 6.
    ''' </summary>
    Private Sub chkCTP5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP5.CheckedChanged
        If chkCTP5.Checked = True Then
            cmbPTTrans5.Enabled = True
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
        cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True
            chkCTP4.Checked = True

            chkCTP6.Enabled = True

        Else
            chkCTP6.Checked = False
            chkCTP7.Checked = False
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            chkCTP6.Enabled = False
            chkCTP7.Enabled = False
            chkCTP8.Enabled = False
            chkCTP9.Enabled = False
            chkCTP10.Enabled = False

            cmbPTTrans5.Enabled = False
            cmbPTTrans6.Enabled = False
            cmbPTTrans7.Enabled = False
            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Checking box 6 fills boxes 1 to 5 and unlocks box 7. Clearing it leaves combos 1 to 5
    ''' enabled and disables 6 to 10.
    ''' </summary>
    Private Sub chkCTP6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP6.CheckedChanged
        If chkCTP6.Checked = True Then
            cmbPTTrans6.Enabled = True
            cmbPTTrans5.Enabled = True
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
        cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True
            chkCTP4.Checked = True
            chkCTP5.Checked = True

            chkCTP7.Enabled = True

        Else
            chkCTP7.Checked = False
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            chkCTP7.Enabled = False
            chkCTP8.Enabled = False
            chkCTP9.Enabled = False
            chkCTP10.Enabled = False


            cmbPTTrans6.Enabled = False
            cmbPTTrans7.Enabled = False
            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Checking box 7 fills boxes 1 to 6 and unlocks box 8. Clearing it clears boxes 8 to 10 and
    ''' disables combos 7 to 10.
    ''' </summary>
    Private Sub chkCTP7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP7.CheckedChanged
        If chkCTP7.Checked = True Then
            cmbPTTrans7.Enabled = True
            cmbPTTrans6.Enabled = True
            cmbPTTrans5.Enabled = True
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
        cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True
            chkCTP4.Checked = True
            chkCTP5.Checked = True
            chkCTP6.Checked = True

            chkCTP8.Enabled = True

        Else
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            chkCTP8.Enabled = False
            chkCTP9.Enabled = False
            chkCTP10.Enabled = False


            cmbPTTrans7.Enabled = False
            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Checking box 8 fills boxes 1 to 7 and unlocks box 9. Clearing it affects only boxes 9 and 10
    ''' and combos 8 to 10.
    ''' </summary>
    Private Sub chkCTP8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP8.CheckedChanged
        If chkCTP8.Checked = True Then
            cmbPTTrans8.Enabled = True
            cmbPTTrans7.Enabled = True
            cmbPTTrans6.Enabled = True
            cmbPTTrans5.Enabled = True
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
        cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True
            chkCTP4.Checked = True
            chkCTP5.Checked = True
            chkCTP6.Checked = True
            chkCTP7.Checked = True

            chkCTP9.Enabled = True

        Else
            chkCTP9.Checked = False
            chkCTP10.Checked = False

            chkCTP9.Enabled = False
            chkCTP10.Enabled = False



            cmbPTTrans8.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Checking box 9 fills boxes 1 to 8 and unlocks box 10. Clearing it clears and disables box 10
    ''' and disables combos 9 and 10.
    ''' </summary>
    Private Sub chkCTP9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP9.CheckedChanged
        If chkCTP9.Checked = True Then
            cmbPTTrans9.Enabled = True
            cmbPTTrans8.Enabled = True
            cmbPTTrans7.Enabled = True
            cmbPTTrans6.Enabled = True
            cmbPTTrans5.Enabled = True
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
        cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True
            chkCTP4.Checked = True
            chkCTP5.Checked = True
            chkCTP6.Checked = True
            chkCTP7.Checked = True
            chkCTP8.Checked = True

            chkCTP10.Enabled = True

        Else
            chkCTP10.Checked = False

            chkCTP10.Enabled = False



            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Last link in the chain. Checking it enables all ten combos and checks boxes 1 to 9, and
    ''' there is no next box to unlock.
    ''' </summary>
    Private Sub chkCTP10_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCTP10.CheckedChanged
        If chkCTP10.Checked = True Then
            cmbPTTrans10.Enabled = True
            cmbPTTrans9.Enabled = True
            cmbPTTrans8.Enabled = True
            cmbPTTrans7.Enabled = True
            cmbPTTrans6.Enabled = True
            cmbPTTrans5.Enabled = True
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
        cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True
            chkCTP4.Checked = True
            chkCTP5.Checked = True
            chkCTP6.Checked = True
            chkCTP7.Checked = True
            chkCTP8.Checked = True
            chkCTP9.Checked = True


        Else
            ' With no later boxes, clearing box 10 only disables its own combo. Boxes 1 to 9 and
            ' their combos keep their state.
            cmbPTTrans10.Enabled = False
        End If
    End Sub


#End Region

End Class
