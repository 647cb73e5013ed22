' Keeps the parameter-option controls of the form consistent with each other, and sends a quit
' command for the channel typed in cmbChannel. Choosing a channel, reflection, tag or power option
' enables the inputs that go with it and disables the others. The enabled and checked states of
' the controls are the shared state that all the handlers read and write. The ten port check boxes
' chkCTP1 to chkCTP10 and their combo boxes cmbPTTrans1 to cmbPTTrans10 sit in gbxPTrans. optERP,
' chkRPower and chkCPower lock or unlock that group, and the chkCTP handlers keep the checked
' ports a run that starts at port 1.
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

#Region "Menu_Channel"

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        ' telegramm is not declared here, so this assignment replaces the value that any other
        ' code sharing it last stored.
        telegramm = RFID.quit(cmbChannel.Text)
        ' Only success values 1 and 0 are handled; any other value writes nothing to txtAnzeige.
        If telegramm.success = 1 Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = 0 Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
        End If
    End Sub

#End Region

#Region "Menu_Reflection"

    ''' <summary>
    ''' This handler runs for both optPolar and optERP. The else branch disables gbxPTrans, and the
    ''' second block enables it again when optERP is checked. So with neither option checked,
    ''' gbxPTrans ends disabled and gbxAPolar keeps its previous state.
    ''' </summary>
    Private Sub optPolar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optERP.CheckedChanged, optPolar.CheckedChanged
        If optPolar.Checked = True Then
            gbxAPolar.Enabled = True
            gbxPTrans.Enabled = False
            gbxReflection.Enabled = False
        Else
            gbxPTrans.Enabled = False
        End If

        If optERP.Checked = True Then
            gbxAPolar.Enabled = False
            gbxPTrans.Enabled = True

            ' optERP_CheckedChanged handles the same optERP event and sets each of these combo
            ' boxes from its port check box instead of disabling it. The combo state after an ERP
            ' change therefore depends on which handler runs last.
            For Each c As Control In gbxPTrans.Controls
                If TypeOf c Is ComboBox Then
                    c.Enabled = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' When rbMF is checked, gbxReflection is the only one of the three groups left enabled.
    ''' Clearing rbMF disables gbxReflection alone and leaves gbxAPolar and gbxPTrans unchanged.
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

#End Region

#Region "Menu_InvTag"

    Private Sub rbNumbTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNumbTag.CheckedChanged
        ' This acts only when rbNumbTag becomes checked; clearing it changes nothing here. nudNT
        ' starts disabled and is enabled only by rbWrNT_CheckedChanged, so the count becomes
        ' editable only once the write option is chosen.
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

    Private Sub rbWrNT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWrNT.CheckedChanged
        ' Clearing rbWrNT disables nudNT only, and leaves cmbmemb and nudQW as they were.
        If rbWrNT.Checked = True Then
            nudNT.Enabled = True
            cmbmemb.Enabled = False
            nudQW.Enabled = False
        Else
            nudNT.Enabled = False
        End If
    End Sub

#End Region

#Region "Menu_Power"

    ''' <summary>
    ''' This never reads optERP.Checked, so it runs on both checking and clearing optERP, and every
    ''' switch away from ERP also sets each combo box to follow its port check box. The check boxes are locked only while
    ''' chkCPower is not checked.
    ''' </summary>
    Private Sub optERP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optERP.CheckedChanged
        For Each c As Control In gbxPTrans.Controls
            If TypeOf c Is ComboBox Then
                ' Each combo box is paired with its check box by name, so cmbPTTrans4 looks up
                ' chkCTP4 anywhere on the form, including nested containers. A combo box whose
                ' name lacks cmbPTTrans keeps its own name, so Find returns the combo box itself,
                ' which is not a CheckBox. Such a combo box ends disabled, and so does one whose
                ' name matches no control and leaves port empty.
                Dim port As Control() = Me.Controls.Find(c.Name.Replace("cmbPTTrans", "chkCTP"), True)
                c.Enabled = port.Length > 0 AndAlso TypeOf port(0) Is CheckBox AndAlso DirectCast(port(0), CheckBox).Checked
            End If
            ' Disabling a check box does not change its Checked value. Ports already chosen stay
            ' checked, and their combo boxes stay enabled by the line above.
            If chkCPower.Checked = False Then
                If TypeOf c Is CheckBox Then
                    c.Enabled = False
                End If
            End If
        Next
    End Sub

    Private Sub chkRPower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRPower.CheckedChanged
        If chkRPower.Checked = True Then
            ' Clearing chkCPower raises chkCPower_CheckedChanged, which acts only on checking, so
            ' nothing is enabled again before the loop locks every check box and combo box in
            ' gbxPTrans. Clearing chkRPower does nothing here.
            chkCPower.Checked = False
            For Each c As Control In gbxPTrans.Controls
                If TypeOf c Is CheckBox Then
                    c.Enabled = False
                End If
                If TypeOf c Is ComboBox Then
                    c.Enabled = False
                End If
            Next
        End If
    End Sub

    Private Sub chkCPower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCPower.CheckedChanged
        ' Every check box in gbxPTrans is enabled at once, bypassing the one-after-another
        ' enabling that the chkCTP handlers use. The run rule still holds, because checking any
        ' port, for example chkCTP7, also checks chkCTP1 to chkCTP6. Combo boxes are left alone,
        ' and clearing chkCPower does not lock the boxes again.
        If chkCPower.Checked = True Then
            For Each c As Control In gbxPTrans.Controls
                If TypeOf c Is CheckBox Then
                    c.Enabled = True
                End If
            Next
        End If
    End Sub

    Private Sub chkSSM_Checked(sender As System.Object, e As System.EventArgs) Handles chkSSM.CheckedChanged
        ' This runs only when Checked changes, so a later change to chkSSM.Enabled on its own
        ' leaves nudSM as it was.
        If chkSSM.Enabled = True AndAlso chkSSM.Checked = True Then
            nudSM.Enabled = True
        Else
            nudSM.Enabled = False
        End If
    End Sub

    Private Sub chkWRC_Checked(sender As System.Object, e As System.EventArgs) Handles chkWRC.CheckedChanged
        ' This follows the same rule as chkSSM_Checked, applied to cmbRC.
        If chkWRC.Enabled = True AndAlso chkWRC.Checked = True Then
            cmbRC.Enabled = True
        Else
            cmbRC.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Checking port k checks every lower port and enables only box k+1, and clearing port k clears
    ''' every higher port. Setting Checked raises CheckedChanged only when the value changes, so
    ''' these handlers call one another in a chain that stops at boxes that already hold the value.
    ''' </summary>
    Private Sub chkCTP1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP1.CheckedChanged
        If chkCTP1.Checked = True Then
            cmbPTTrans1.Enabled = True
            chkCTP2.Enabled = True
        Else
            ' Clearing port 1 clears every later port, and each of those runs its own handler for
            ' the ports after it. Then every port box except chkCTP1 and all ten combo boxes are
            ' disabled, which leaves chkCTP1 as the only way to start again.
            chkCTP2.Checked = False
            chkCTP3.Checked = False
            chkCTP4.Checked = False
            chkCTP5.Checked = False
            chkCTP6.Checked = False
            chkCTP7.Checked = False
            chkCTP8.Checked = False
            chkCTP9.Checked = False
            chkCTP10.Checked = False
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

    Private Sub chkCTP2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP2.CheckedChanged
        If chkCTP2.Checked = True Then
            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            ' Setting chkCTP1 runs its handler, which enables chkCTP2 again before the next line
            ' enables chkCTP3.
            chkCTP1.Checked = True
            chkCTP3.Enabled = True
        Else
            ' Clearing port 2 leaves port 1 checked with cmbPTTrans1 still enabled, so a run of
            ' one port remains.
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

    Private Sub chkCTP3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP3.CheckedChanged
        ' Worked example with nothing checked: checking chkCTP3 enables combo boxes 1 to 3, and
        ' setting chkCTP1 runs its handler, which enables chkCTP2. Setting chkCTP2 then runs its
        ' handler, which finds chkCTP1 already checked and enables chkCTP3. The result is ports 1
        ' to 3 checked and chkCTP4 enabled.
        If chkCTP3.Checked = True Then
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP4.Enabled = True
        Else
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
            ' From port 3 onward, clearing port k disables its combo box and every later box but
            ' leaves chkCTPk enabled, so the port can be checked again.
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

    Private Sub chkCTP4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP4.CheckedChanged
        If chkCTP4.Checked = True Then
            cmbPTTrans4.Enabled = True
            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            chkCTP1.Checked = True
            chkCTP2.Checked = True
            chkCTP3.Checked = True
            ' Only the next box is enabled, so ports are added in order unless chkCPower has
            ' enabled all the boxes.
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

    Private Sub chkCTP5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP5.CheckedChanged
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
            ' If port 6 was checked, clearing it first runs chkCTP6's handler, which repeats the
            ' clearing for ports 7 to 10. The nested calls only set values, so the final state is
            ' the same either way.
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

    Private Sub chkCTP6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP6.CheckedChanged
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
            ' Enabling chkCTP7 here gives the user the next port. Its combo box stays disabled
            ' until chkCTP7 itself is checked.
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

    Private Sub chkCTP7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP7.CheckedChanged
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
            ' Clearing port 7 leaves ports 1 to 6 and their combo boxes untouched, so the run
            ' shrinks to six ports.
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

    Private Sub chkCTP8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP8.CheckedChanged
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
            ' Box 9 becomes the next choice. Its handler is the last one that enables a further
            ' box.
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

    Private Sub chkCTP9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP9.CheckedChanged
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
            ' chkCTP10 is the final port, so this is the last box the chain enables.
            chkCTP10.Enabled = True
        Else
            chkCTP10.Checked = False
            chkCTP10.Enabled = False
            cmbPTTrans9.Enabled = False
            cmbPTTrans10.Enabled = False
        End If
    End Sub

    Private Sub chkCTP10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP10.CheckedChanged
        ' Checking the last port enables all ten combo boxes and checks ports 1 to 9. Their
        ' handlers find most values already set and fill in any gap in the run.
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
            ' There are no later ports, so clearing port 10 only disables its own combo box.
            cmbPTTrans10.Enabled = False
        End If
    End Sub

#End Region

End Class
