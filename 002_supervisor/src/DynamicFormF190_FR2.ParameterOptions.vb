' Keeps the enabled state of the form's parameter controls consistent as the user picks options,
' and sends an RFID quit command whose outcome is logged to txtAnzeige. Radio buttons choose which
' group box is editable, and the paired checkboxes chkRPolar/chkCPolar and chkRPower/chkCPower act
' as either-or switches. The ten chkCTP checkboxes form a ladder: checking step n also checks
' every lower step and unlocks step n+1, while unchecking a step clears and locks the steps above
' it. Setting Checked in code raises CheckedChanged again, so one click can cascade through
' several handlers. ApplyPowerSteps then recomputes which cmbPTTrans boxes may be edited.
Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

#Region "Read / Write Quit"


    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        ' The quit command is sent on the channel named by the combo text, and the result is kept
        ' in the shared telegramm field, whose success and command are read below.
        telegramm = RFIDLibrary.RFIDControl.RFID.quit(cmbChannel.Text)
        If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
            ' Concatenating with "" turns the current time into a string in the current culture's
            ' format. A status other than ok or failed writes nothing to the log.
            txtAnzeige.AppendText("" & System.DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
            txtAnzeige.AppendText("" & System.DateTime.Now & " : Unable to send." & vbNewLine)
        End If
    End Sub

#End Region

#Region "Enable and disable Groupboxes"

    ''' <summary>
    ''' This handler runs for both optPolar and optERP, so switching between them calls it twice:
    ''' once for the button losing its check and once for the button gaining it.
    ''' </summary>
    Private Sub optPolar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPolar.CheckedChanged, optERP.CheckedChanged
        If optPolar.Checked = True Then

            gbxAPolar.Enabled = True
            gbxPTrans.Enabled = False
            gbxReflection.Enabled = False

        Else

            ' When optPolar is cleared, only gbxPTrans is closed here. gbxReflection keeps
            ' whatever state it already had, and gbxAPolar is closed below only if optERP is the
            ' new choice.
            gbxPTrans.Enabled = False


        End If

        ' optERP.CheckedChanged is also handled by optERP_CheckedChanged, which sets these
        ' same combo boxes from the step chain, so change the two handlers together.
        If optERP.Checked = True Then
            Dim ctl As Control

            gbxAPolar.Enabled = False
            gbxPTrans.Enabled = True

            ' Every combo box in gbxPTrans is locked first. ApplyPowerSteps then sets cmbPTTrans1
            ' to cmbPTTrans10 from the step chain, and any other combo box in the group stays
            ' locked.
            For Each ctl In gbxPTrans.Controls
                If TypeOf ctl Is ComboBox Then
                    ctl.Enabled = False
                End If
            Next
            ApplyPowerSteps()
        End If

    End Sub

    Private Sub chkRPolar_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkRPolar.CheckedChanged

        If chkRPolar.Checked = True Then
            ' Unchecking chkCPolar here raises its handler, whose Else branch also disables
            ' cmbPolar. Clearing chkRPolar itself does nothing, so cmbPolar keeps its prior state.
            chkCPolar.Checked = False
            cmbPolar.Enabled = False
        End If

    End Sub

    Private Sub chkCPolar_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkCPolar.CheckedChanged
        If chkCPolar.Checked = True Then
            ' The two polar checkboxes exclude each other: checking one clears the other, and
            ' cmbPolar is editable only while chkCPolar is checked.
            chkRPolar.Checked = False
            cmbPolar.Enabled = True
        Else
            cmbPolar.Enabled = False

        End If
    End Sub

    Private Sub rbMF_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbMF.CheckedChanged
        ' Selecting rbMF leaves only gbxReflection usable. Clearing rbMF closes gbxReflection but
        ' leaves gbxAPolar and gbxPTrans as they were.
        If rbMF.Checked = True Then

            gbxAPolar.Enabled = False
            gbxPTrans.Enabled = False
            gbxReflection.Enabled = True

        Else

            gbxReflection.Enabled = False

        End If

    End Sub

#End Region

#Region "Read Param Menu Io Callbacks"

    Private Sub rbPM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Choosing rbPM opens GroupBox8 and clears rbRdIF and rbWrIF, so neither choice carries
        ' over. Leaving rbPM only closes GroupBox8.
        If rbPM.Checked = True Then

            GroupBox8.Enabled = True
            rbRdIF.Checked = False
            rbWrIF.Checked = False

        Else

            GroupBox8.Enabled = False

        End If
    End Sub
#End Region

#Region "Callback Write NT"

    Private Sub rbNumbTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNumbTag.CheckedChanged
        ' Choosing rbNumbTag leaves gbxNT as the only open box among these, and rbRdNT and rbWrNT
        ' are the only inputs turned on. nudNT stays locked until rbWrNT is chosen. Clearing
        ' rbNumbTag changes nothing here.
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
    Private Sub rbWrNT_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbWrNT.CheckedChanged
        ' nudNT is editable only while rbWrNT is checked. cmbmemb and nudQW are closed so no other
        ' value field stays open beside it.
        If rbWrNT.Checked = True Then
            nudNT.Enabled = True
            cmbmemb.Enabled = False
            nudQW.Enabled = False
        Else
            nudNT.Enabled = False
        End If

    End Sub


#End Region

#Region "Callback Write Parameter"


#Region "Sende Parameter Callbacks"


    Private Sub optERP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optERP.CheckedChanged
        Dim ctl As Control

        ' All combo boxes in gbxPTrans are enabled first, then ApplyPowerSteps overrides
        ' cmbPTTrans1 to cmbPTTrans10. The net result for those ten depends only on chkCPower and
        ' each chkCTP box.
        For Each ctl In gbxPTrans.Controls
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = True
            End If
            ' Combo boxes are enabled above and then set from the step chain below; the step
            ' checkboxes stay usable only while chkCPower is selected.
            If chkCPower.Checked = False Then
                If TypeOf ctl Is CheckBox Then
                    ctl.Enabled = False
                End If
            End If
        Next
        ApplyPowerSteps()

    End Sub

    Private Sub chkRPower_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkRPower.CheckedChanged

        ' Choosing chkRPower clears chkCPower, whose handler has no branch for an uncheck. It then
        ' locks every checkbox and combo box inside gbxPTrans. Unchecking chkRPower restores
        ' nothing.
        If chkRPower.Checked = True Then
            chkCPower.Checked = False
            Dim ctl As Control
            For Each ctl In gbxPTrans.Controls
                If TypeOf ctl Is CheckBox Then
                    ctl.Enabled = False
                End If
                If TypeOf ctl Is ComboBox Then
                    ctl.Enabled = False
                End If
            Next
        End If
    End Sub

    Private Sub chkCPower_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkCPower.CheckedChanged

        ' The step checkboxes are switched on, and each combo box follows its checked step in the
        ' chkCTP chain.
        If chkCPower.Checked = True Then
            Dim ctl As Control
            For Each ctl In gbxPTrans.Controls
                If TypeOf ctl Is CheckBox Then
                    ctl.Enabled = True
                End If
            Next
            ' This call comes after the step boxes are enabled. For example, with chkCTP1 and
            ' chkCTP2 already checked, cmbPTTrans1 and cmbPTTrans2 reopen and the other eight stay
            ' locked. Clearing chkCPower takes no action in this handler.
            ApplyPowerSteps()
        End If

    End Sub

    ''' <summary>
    ''' Each cmbPTTrans box is set to chkCPower AND its own step box, pairing the two arrays by
    ''' index, so both lists must keep the same order. For example, with chkCPower on and chkCTP1 to
    ''' chkCTP3 checked, cmbPTTrans1 to 3 are enabled and 4 to 10 disabled; with chkCPower off, all
    ''' ten are disabled. Only each step's Checked state is read, not its Enabled state.
    ''' </summary>
    Private Sub ApplyPowerSteps()
        Dim chks() As CheckBox = {chkCTP1, chkCTP2, chkCTP3, chkCTP4, chkCTP5, chkCTP6, chkCTP7, chkCTP8, chkCTP9, chkCTP10}
        Dim cmbs() As Control = {cmbPTTrans1, cmbPTTrans2, cmbPTTrans3, cmbPTTrans4, cmbPTTrans5, cmbPTTrans6, cmbPTTrans7, cmbPTTrans8, cmbPTTrans9, cmbPTTrans10}
        ' The loop bound comes from chks, so cmbs needs at least as many entries or the indexing
        ' fails.
        For i As Integer = 0 To chks.Length - 1
            cmbs(i).Enabled = chkCPower.Checked AndAlso chks(i).Checked
        Next
    End Sub
    Private Sub chkSSM_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSSM.CheckedChanged
        ' nudSM opens only when chkSSM is both enabled and checked. This runs only on Checked
        ' changes, so disabling chkSSM by itself does not rerun it.
        If chkSSM.Enabled = True AndAlso chkSSM.Checked = True Then
            nudSM.Enabled = True
        Else
            nudSM.Enabled = False
        End If
    End Sub
    Private Sub chkWRC_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWRC.CheckedChanged
        ' cmbRC follows the same rule, requiring chkWRC to be enabled as well as checked.
        If chkWRC.Enabled = True AndAlso chkWRC.Checked = True Then
            cmbRC.Enabled = True
        Else
            cmbRC.Enabled = False
        End If
    End Sub


    ' Parameter Transmition Reflection
    Private Sub chkCTP1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTP1.CheckedChanged

        ' Step 1 is the base of the ladder: checking it opens cmbPTTrans1 and unlocks chkCTP2.
        ' Unchecking it clears chkCTP2 to chkCTP10, each raising its own handler. It then locks
        ' every step box except itself, along with all ten combo boxes.
        If chkCTP1.Checked = True Then
            cmbPTTrans1.Enabled = True
            chkCTP2.Enabled = True
        Else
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

    Private Sub chkCTP2_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP2.CheckedChanged
        If chkCTP2.Checked = True Then

            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            ' Checking a higher step also checks the lower ones. Here chkCTP1's handler runs on
            ' that change and re-enables chkCTP2. Example: checking chkCTP2 while chkCTP1 is clear
            ' checks chkCTP1, leaving cmbPTTrans1 and cmbPTTrans2 open and chkCTP3 unlocked.
            chkCTP1.Checked = True


            chkCTP3.Enabled = True

        Else
            ' Unchecking step 2 keeps chkCTP1 and cmbPTTrans1 as they are, and closes cmbPTTrans2
            ' and every combo box above it.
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

    Private Sub chkCTP3_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP3.CheckedChanged

        If chkCTP3.Checked = True Then

            cmbPTTrans3.Enabled = True
            cmbPTTrans2.Enabled = True
            cmbPTTrans1.Enabled = True
            ' Lower steps are checked in ascending order. Each change raises that step's handler,
            ' which opens its combo box and unlocks the next step box, so steps 1 and 2 end
            ' checked and open.
            chkCTP1.Checked = True
            chkCTP2.Checked = True


            chkCTP4.Enabled = True


        Else


            ' Unchecking step 3 clears steps 4 to 10 and closes cmbPTTrans3 upward, while steps 1
            ' and 2 keep their checks and their combo boxes.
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

    Private Sub chkCTP4_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP4.CheckedChanged
        ' Checking step 4 checks steps 1 to 3 and unlocks chkCTP5. Unchecking it clears steps 5 to
        ' 10 and closes cmbPTTrans4 upward, leaving steps 1 to 3 untouched.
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

    Private Sub chkCTP5_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP5.CheckedChanged
        ' Checking step 5 checks steps 1 to 4 in order and unlocks chkCTP6. Unchecking it clears
        ' and locks steps 6 to 10 and closes cmbPTTrans5 to cmbPTTrans10.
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

    Private Sub chkCTP6_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP6.CheckedChanged
        ' Checking step 6 checks steps 1 to 5 and unlocks chkCTP7. Unchecking it clears and locks
        ' steps 7 to 10 and closes cmbPTTrans6 upward.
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

    Private Sub chkCTP7_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP7.CheckedChanged
        ' Checking step 7 checks steps 1 to 6 and unlocks chkCTP8. Unchecking it clears and locks
        ' steps 8 to 10 and closes cmbPTTrans7 to cmbPTTrans10.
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

    Private Sub chkCTP8_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP8.CheckedChanged
        ' Checking step 8 checks steps 1 to 7 and unlocks chkCTP9. Unchecking it clears and locks
        ' steps 9 and 10 and closes cmbPTTrans8 upward.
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

    Private Sub chkCTP9_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP9.CheckedChanged
        ' Checking step 9 checks steps 1 to 8 and unlocks chkCTP10. Unchecking it has only
        ' chkCTP10 above it to clear and lock, and it closes cmbPTTrans9 and cmbPTTrans10.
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

    Private Sub chkCTP10_CheckedChanged(sender As Object, e As EventArgs) Handles chkCTP10.CheckedChanged
        ' Step 10 is the top of the ladder, so checking it unlocks no further step. Unchecking it
        ' only closes cmbPTTrans10 and leaves steps 1 to 9 as they are.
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

            cmbPTTrans10.Enabled = False

        End If
    End Sub


#End Region

#End Region

End Class
