Public Class FormMain

    ''' <summary>
    ''' Keeps the last instance of each work window, so pressing Start again reuses it instead of
    ''' opening a second copy.
    ''' </summary>
    Dim frmStan As StandardForm_RFID
    Dim frmEU As DynamicFormF190_EU
    Dim frmFR1 As DynamicFormF190_FR1
    Dim frmFR2 As DynamicFormF190_FR2

    Private Sub cmdVersion_Click(sender As System.Object, e As System.EventArgs) Handles cmdVersion.Click

        If FormIsLoaded(frmStan) = True OrElse FormIsLoaded(frmEU) = True OrElse FormIsLoaded(frmFR1) = True OrElse FormIsLoaded(frmFR2) = True Then
            MessageBox.Show("Please close active RFID-Supervisor window!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If rbStandard.Checked Then
                ' A closed form is disposed and cannot be shown again, so a fresh instance
                ' replaces it.
                If frmStan Is Nothing OrElse frmStan.IsDisposed Then
                    frmStan = New StandardForm_RFID       'Creates Object if not exists
                Else
                    If frmStan.Visible = True Then
                        Exit Sub           'avoids exception “Cannot Show Formname as MDIChild when MDI Parent is Minimized”
                    End If
                End If
                ' Passing Me makes the launcher the owner, so the work window stays in front of it
                ' and closes with it.
                frmStan.Show(Me)       'shows formname
            ElseIf rbExtended.Checked And rbF190FR1.Checked Then
                If frmFR1 Is Nothing OrElse frmFR1.IsDisposed Then
                    frmFR1 = New DynamicFormF190_FR1       'Creates Object if not exists
                Else
                    If frmFR1.Visible = True Then
                        Exit Sub           'avoids exception “Cannot Show Formname as MDIChild when MDI Parent is Minimized”
                    End If
                End If
                frmFR1.Show(Me)       'shows formname
            ElseIf rbExtended.Checked And rbF190FR2.Checked Then
                If frmFR2 Is Nothing OrElse frmFR2.IsDisposed Then
                    frmFR2 = New DynamicFormF190_FR2        'Creates Object if not exists
                Else
                    If frmFR2.Visible = True Then
                        Exit Sub           'avoids exception “Cannot Show Formname as MDIChild when MDI Parent is Minimized”
                    End If
                End If
                frmFR2.Show(Me)        'shows formname
            ElseIf rbExtended.Checked And rbF190EU.Checked Then
                If frmEU Is Nothing OrElse frmEU.IsDisposed Then
                    frmEU = New DynamicFormF190_EU        'Creates Object if not exists
                Else
                    If frmEU.Visible = True Then
                        Exit Sub           'avoids exception “Cannot Show Formname as MDIChild when MDI Parent is Minimized”
                    End If
                End If
                frmEU.Show(Me)        'shows formname
            Else
                MessageBox.Show("Please choose connected reading-head!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If
       
    End Sub

    Private Sub rbExtended_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbExtended.CheckedChanged
        ' The model choice only matters for Extended; a hidden selection remains, but rbStandard
        ' is tested first.
        If rbExtended.Checked Then
            gbxUHFModel.Visible = True
        Else
            gbxUHFModel.Visible = False
        End If
    End Sub

    ' Windows closes the owned work windows with the launcher, raising their FormClosing; Mono does neither.
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        For Each frm As Form In Me.OwnedForms
            frm.Close()
        Next
    End Sub

    Public Function FormIsLoaded(ByVal fName As Form) As Boolean
        Dim bFlag As Boolean
        bFlag = False
        ' The flag is set only when the given form is among the open forms.
        For Each frm As Form In Application.OpenForms
            If frm Is fName Then
                bFlag = True
            End If
        Next
        Return bFlag
    End Function
End Class
