Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono saves a collection that still holds its default value as <value />, even after items were
        ' added to it. Setting it again marks it as changed, so the IP history and the added commands are written.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            Me("IP") = Me("IP")
            Me("AddCmds") = Me("AddCmds")
        End Sub
    End Class
End Namespace
