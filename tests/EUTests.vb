''' <summary>
''' The extended window IUH-F190-V1-EU, opened from the launcher as a user does and run job by job against the
''' reader stand-in (job numbers as in notes/EU.md and the issue).
''' </summary>
Public Class EUTests
    Implements IDisposable
    Private ReadOnly rd As New Reader()
    Private w As DynamicFormF190_EU
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "eutests")
    Private WithEvents fileAnswer As New Timer() With {.Interval = 100}
    Private dialogFile As String
    Private Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Public Sub New()
        Answer(DialogResult.OK)
        IO.Directory.CreateDirectory(dir)
        Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        fileAnswer.Dispose()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot supervisor.My.MyProject.Forms.FormMain).ToList()
            f.Close()
        Next
        Pump(100)
        rd.Dispose()
    End Sub

    ''' <summary>Launcher: Extended UHF Version, IUH-F190-V1-EU, Start; then IP and port of the stand-in.</summary>
    Private Sub Open()
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.Show()
        launcher.rbExtended.Checked = True
        launcher.rbF190EU.Checked = True
        launcher.cmdVersion.PerformClick()
        Pump(100)
        w = Application.OpenForms.OfType(Of DynamicFormF190_EU)().Single(Function(f) f.Visible)
        w.cmbIP.Text = "127.0.0.1"
        w.txtPort.Text = rd.Port.ToString()
    End Sub

    ''' <summary>Answers the next open or save dialog with this file of the test folder, as a user picks it.</summary>
    Private Function PickFile(ByVal name As String) As String
        dialogFile = IO.Path.Combine(dir, name)
        IO.File.Delete(dialogFile)
        fileAnswer.Start()
        Return dialogFile
    End Function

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

    ''' <summary>A job that waits for the head ends only when its replies come; a hang fails the run.</summary>
    Private Function Watchdog(Optional ByVal seconds As Integer = 60) As IDisposable
        Return New Threading.Timer(Sub(s) Environment.FailFast("EU test hung"), Nothing, seconds * 1000, -1)
    End Function

    Private Sub Connect(Optional ByVal singleFrame As Boolean = False)
        w.rbSingleFrm.Checked = singleFrame
        w.rbMultiFrm.Checked = Not singleFrame
        Using Watchdog()
            w.cmdOpen.PerformClick()
        End Using
        Assert.Equal("Connected : YES", w.tsslblStatus.Text)
    End Sub

    Private Function Log() As String
        Return w.txtAnzeige.Text
    End Function

    Private Function Received() As Integer
        Return Text.RegularExpressions.Regex.Matches(Log(), "Received:").Count
    End Function

    ''' <summary>Shows the tab and clicks the button as a user does, then waits for that many replies.</summary>
    Private Sub Click(ByVal tab As TabPage, ByVal b As Button, Optional ByVal replies As Integer = 2)
        If tab IsNot Nothing Then w.tc1.SelectedTab = tab
        Dim n As Integer = Received()
        Using Watchdog()
            b.PerformClick()
        End Using
        WaitUntil(Function() Received() >= n + replies)
        Pump(100)
    End Sub

    ' 1
    <Fact>
    Public Sub Connect_checks_the_frame_mode_shows_the_bank_and_keeps_IP_and_codes()
        Connect(True)
        Assert.Equal({"Selected protocol mode differs from preset! Would you like to continue anyway?"}, Messages)
        Assert.Equal("User Memory", w.txtcurrentBank.Text)
        Assert.True(w.bnReadAllParam.Enabled)
        w.cmdOpen.PerformClick()
        Assert.Equal("Connected : NO", w.tsslblStatus.Text)
        Assert.False(w.bnReadAllParam.Enabled)
        ' The head is single-frame now: no prompt.
        Messages.Clear()
        Connect(True)
        Assert.Empty(Messages)
        w.cmbContainerCode.Items.Add("EUTEST01")
        w.Close()
        Pump(100)
        Assert.Contains("127.0.0.1", supervisor.My.MySettings.Default.IP.Cast(Of String)())
        Assert.Contains("EUTEST01", supervisor.My.MySettings.Default.AddCmds.Cast(Of String)())
        Open()
        Assert.Contains("127.0.0.1", w.cmbIP.Items.Cast(Of String)())
        Assert.Contains("EUTEST01", w.cmbContainerCode.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Cancel_at_the_frame_mode_prompt_aborts_and_the_next_click_connects()
        Answer(DialogResult.Cancel)
        w.rbSingleFrm.Checked = True
        Using Watchdog()
            w.cmdOpen.PerformClick()
        End Using
        Assert.Contains("Connection establishment aborted", Log())
        Assert.Equal("Connect", w.cmdOpen.Text)
        Answer(DialogResult.OK)
        Connect(True)
    End Sub

    ' 2
    <Fact>
    Public Sub Send_telegram_sends_it_and_refuses_a_wrong_length()
        Connect()
        w.txtManual.Text = ".00.04.02.02"
        Click(Nothing, w.cmdManual)
        Assert.Contains("Sending: .00.04.02.02", Log())
        Assert.Contains("Received: .00.06.02.02.00.00", Log())
        w.txtManual.Text = ".00.05.02.02"
        w.cmdManual.PerformClick()
        Assert.Equal({"Incorrect telegram, check notation and length!"}, Messages)
    End Sub

    ' 3
    <Fact>
    Public Sub Reset_to_default_restores_the_heads_defaults()
        Connect(True)
        Answer(DialogResult.Yes)
        Click(Nothing, w.cmdReset)
        Assert.Equal({"Do you really want to reset to default?" & vbCrLf & "Be advised: output-protocol will be changed to MULTIFRAME-mode!"}, Messages)
        Assert.Equal("BF", w.txtRcvHCmd.Text)
        Assert.Equal("00", w.txtRcvHStatus.Text)
        Assert.Contains("Protocol mode: 4D", New Net.WebClient().DownloadString("http://" & rd.WebHost & "/"))
    End Sub

    ' 4
    <Fact>
    Public Sub Write_log_file_saves_the_monitor_and_clear_empties_it()
        Connect()
        Dim file As String = PickFile("monitor.txt")
        w.cmdLog.PerformClick()
        Assert.Equal(w.txtAnzeige.Text, IO.File.ReadAllText(file, Text.Encoding.GetEncoding(1252)))
        Assert.Contains("Initialization complete", IO.File.ReadAllText(file))
        w.cmdClear.PerformClick()
        Assert.Equal("", w.txtAnzeige.Text)
    End Sub

    ' 5
    <Fact>
    Public Sub Check_lobe_is_green_with_a_tag_red_without_and_closing_quits()
        Connect()
        w.cmdLobe.PerformClick()
        Dim lobe As frmLobe = Application.OpenForms.OfType(Of frmLobe)().Single()
        ' Multi-frame: the tag's record (00), then the end of the output (0F).
        WaitUntil(Function() w.txtRcvHCmd.Text = "71" AndAlso w.txtRcvHStatus.Text = "0F")
        Pump(200)
        Assert.Equal(Drawing.Color.Green, lobe.Panel1.BackColor)
        lobe.Close()
        WaitUntil(Function() w.txtRcvHCmd.Text = "02" AndAlso w.txtRcvHStatus.Text = "00")
        w.cmbChannel.Text = "0"
        w.cmdLobe.PerformClick()
        lobe = Application.OpenForms.OfType(Of frmLobe)().Single()
        WaitUntil(Function() w.txtRcvHCmd.Text = "71" AndAlso w.txtRcvHStatus.Text = "0F")
        Pump(200)
        Assert.Equal(Drawing.Color.Red, lobe.Panel1.BackColor)
        lobe.Close()
    End Sub
End Class
