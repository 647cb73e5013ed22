''' <summary>
''' The extended window IUH-F190-V1-FR1, opened from the launcher as the program does and run job by job
''' against the reader stand-in (the job numbers are those of notes/FR1.md).
''' </summary>
Public Class FR1Tests
    Implements IDisposable
    Private ReadOnly rd As New Reader()
    Private ReadOnly w As DynamicFormF190_FR1
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "fr1tests")
    Private WithEvents fileAnswer As New Timer() With {.Interval = 100}
    Private dialogFile As String

    Public Sub New()
        Answer(DialogResult.OK)
        IO.Directory.CreateDirectory(dir)
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.Show()
        launcher.rbExtended.Checked = True
        launcher.rbF190FR1.Checked = True
        launcher.cmdVersion.PerformClick()
        Pump(100)
        w = Application.OpenForms.OfType(Of DynamicFormF190_FR1)().Single(Function(f) f.Visible)
        w.cmbIP.Text = "127.0.0.1"
        w.txtPort.Text = rd.Port.ToString()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        fileAnswer.Dispose()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot supervisor.My.MyProject.Forms.FormMain).ToList()
            f.Close()
        Next
        Pump(100)
        rd.Dispose()
    End Sub

    ''' <summary>Answers the next open or save dialog with this file, as a user would pick it.</summary>
    Private Sub PickFile(ByVal name As String)
        dialogFile = IO.Path.Combine(dir, name)
        If IO.File.Exists(dialogFile) AndAlso Not name.EndsWith("in.xls") Then IO.File.Delete(dialogFile)
        fileAnswer.Start()
    End Sub

    Private Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Private Sub fileAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles fileAnswer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "DialogForm" Then
                Dim d As Object = f.GetType().GetField("owner", flags).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(d), ComboBox).Text = dialogFile
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(d), Button).PerformClick()
                fileAnswer.Stop()
                Exit For
            End If
        Next
    End Sub

    Private Sub Connect()
        w.cmdOpen.PerformClick()
        Assert.Equal("Connected : YES", w.tsslblStatus.Text)
    End Sub

    Private Function Log() As String
        Return w.txtAnzeige.Text
    End Function

    Private Function Received() As Integer
        Return Text.RegularExpressions.Regex.Matches(Log(), "Received:").Count
    End Function

    ''' <summary>Shows the tab and clicks the button as a user would, then waits for that many replies.</summary>
    Private Sub Click(ByVal tab As TabPage, ByVal b As Button, Optional ByVal replies As Integer = 2)
        w.tc1.SelectedTab = tab
        Dim n As Integer = Received()
        b.PerformClick()
        WaitUntil(Function() Received() >= n + replies)
        Pump(100)
    End Sub

    ' 1-2
    <Fact>
    Public Sub Connect_checks_the_frame_mode_and_disconnect_ends_it()
        Connect()
        Assert.Contains("Initialization complete", Log())
        Assert.Equal("User Memory", w.txtcurrentBank.Text)
        Assert.True(w.cmdCTag.Enabled)
        Assert.Empty(Messages)
        w.cmdOpen.PerformClick()
        Assert.Equal("Connected : NO", w.tsslblStatus.Text)
        Assert.False(w.cmdReadWrite.Enabled)
        ' Single-frame while the head is in multi-frame mode: the prompt, and on OK the head is switched.
        w.rbSingleFrm.Checked = True
        Connect()
        Assert.Equal({"Selected protocol mode differs from preset! Would you like to continue anyway?"}, Messages)
        w.cmdOpen.PerformClick()
        Messages.Clear()
        Connect()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Cancel_at_the_frame_mode_prompt_aborts_and_a_dead_port_is_refused()
        Answer(DialogResult.Cancel)
        w.rbSingleFrm.Checked = True
        w.cmdOpen.PerformClick()
        Assert.Contains("Connection establishment aborted", Log())
        Assert.NotEqual("Connected : YES", w.tsslblStatus.Text)
        RFID.disconnect()
        Answer(DialogResult.OK)
        w.Close()
        Pump(100)
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.cmdVersion.PerformClick()
        Pump(100)
        Dim w2 = Application.OpenForms.OfType(Of DynamicFormF190_FR1)().Single(Function(f) f.Visible)
        w2.cmbIP.Text = "127.0.0.1"
        w2.txtPort.Text = FreePort().ToString()
        w2.cmdOpen.PerformClick()
        Assert.Equal({"Unable to connect!"}, Messages)
        Assert.Contains("Connection failed.", w2.txtAnzeige.Text)
    End Sub

    <Fact>
    Public Sub The_IP_history_is_saved_on_closing_and_offered_again()
        Connect()
        w.Close()
        Pump(100)
        Assert.Contains("127.0.0.1", supervisor.My.Settings.IP.Cast(Of String)())
        supervisor.My.MyProject.Forms.FormMain.cmdVersion.PerformClick()
        Pump(100)
        Dim w2 = Application.OpenForms.OfType(Of DynamicFormF190_FR1)().Single(Function(f) f.Visible)
        Assert.Contains("127.0.0.1", w2.cmbIP.Items.Cast(Of String)())
    End Sub

    ' 3
    <Fact>
    Public Sub Monitor_is_written_to_a_log_file_and_cleared()
        Connect()
        PickFile("monitor.txt")
        w.cmdLog.PerformClick()
        Assert.Equal(Log(), IO.File.ReadAllText(dialogFile, Text.Encoding.GetEncoding(1252)))
        Assert.Contains("Initialization complete", IO.File.ReadAllText(dialogFile))
        w.cmdClear.PerformClick()
        Assert.Equal("", Log())
    End Sub

    ' 4
    <Fact>
    Public Sub A_typed_telegram_is_sent_and_a_wrong_length_refused()
        Connect()
        w.tc1.SelectedTab = w.TabPage1
        w.txtManual.Text = ".00.0B.BE.02.00.55.51.57.00.00"
        w.cmdManual.PerformClick()
        Assert.Equal({"Incorrect telegram, check notation and length!"}, Messages)
        Assert.DoesNotContain("Sending:", Log())
        w.txtManual.Text = ".00.0A.BE.02.00.55.51.57.00.00"
        Click(w.TabPage1, w.cmdManual)
        Assert.Contains("Sending: .00.0A.BE.02.00.55.51.57.00.00", Log())
        Assert.Equal(".00.01.02", w.txtRcvHData.Text)
    End Sub

    ' 5-6
    <Fact>
    Public Sub Reset_to_default_and_quit_operation()
        Answer(DialogResult.Yes)
        Connect()
        Click(w.TabPage1, w.cmdReset)
        Assert.Contains("Do you really want to reset to default?", Messages.Single())
        Assert.Contains("Sending: .00.0A.BF.02.00.55.52.44.00.00", Log())
        Assert.Equal("00", w.txtRcvHStatus.Text)
        Click(w.TabPage3, w.cmdQuit)
        Assert.Contains("Sending: .00.04.02.02", Log())
        Assert.Equal("02", w.txtRcvHCmd.Text)
    End Sub
End Class
