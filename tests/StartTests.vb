''' <summary>The program's start: the launcher, as the program runs it, opens each work window.</summary>
Public Class StartTests
    <Fact>
    Public Sub Start_opens_the_standard_window_and_each_extended_window()
        ' The program's own default FormMain instance is used, as the program shows it.
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.Show()
        ' Each model radio button is mapped to the window type it must open.
        Dim choices As New Dictionary(Of RadioButton, Type) From {
            {launcher.rbF190EU, GetType(DynamicFormF190_EU)},
            {launcher.rbF190FR1, GetType(DynamicFormF190_FR1)},
            {launcher.rbF190FR2, GetType(DynamicFormF190_FR2)}}
        launcher.rbStandard.Checked = True
        OpenAndClose(launcher, GetType(StandardForm_RFID))
        launcher.rbExtended.Checked = True
        For Each choice In choices
            choice.Key.Checked = True
            OpenAndClose(launcher, choice.Value)
        Next
        launcher.Close()
    End Sub

    ''' <summary>
    ''' Single with the expected type proves exactly one such window opened.
    ''' </summary>
    Private Sub OpenAndClose(ByVal launcher As FormMain, ByVal window As Type)
        launcher.cmdVersion.PerformClick()
        Pump(200)
        Dim opened As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType() Is window)
        Assert.True(opened.Visible)
        opened.Close()
        ' Pump runs after Close so the window is gone before the next click, which would otherwise
        ' only warn.
        Pump(200)
    End Sub
End Class
