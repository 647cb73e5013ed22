''' <summary>
''' The extended window IUH-F190-V1-EU, opened from the launcher as a user does and run job by job against the
''' reader stand-in.
''' </summary>
Public Class EUTests
    Implements IDisposable
    Private ReadOnly rd As New Reader()
    ''' <summary>
    ''' Not ReadOnly because a test closes the window and calls Open again. Every helper reads
    ''' whichever window is current through this field.
    ''' </summary>
    Private w As DynamicFormF190_EU
    ''' <summary>
    ''' The folder is never wiped between runs, so PickFile deletes each file before a click is
    ''' expected to write it. The chart test deletes the .jpg it made.
    ''' </summary>
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "eutests")
    ''' <summary>
    ''' Holds the path last armed by PickFile. The import test arms the same path a second time
    ''' after it has written the workbook there.
    ''' </summary>
    Private dialogFile As String
    ''' <summary>
    ''' Non-public instance members. Reflection needs them to reach LinkLabel.OnLinkClicked and the
    ''' chart points' Values field.
    ''' </summary>
    Private Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' xUnit makes a new instance for each test. Answer is set to OK before anything can prompt,
    ''' and tests that need Cancel or Yes switch it.
    ''' </summary>
    Public Sub New()
        Answer(DialogResult.OK)
        ' The folder must exist before PickFile deletes inside it, because File.Delete needs an
        ' existing directory.
        IO.Directory.CreateDirectory(dir)
        Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies OpenForms first, since closing a form removes it from the collection being
        ' enumerated. The launcher is left open because the next test's Open shows and uses it
        ' again.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot supervisor.My.MyProject.Forms.FormMain).ToList()
            f.Close()
        Next
        Pump(100)
        rd.Dispose()
    End Sub

    ''' <summary>Launcher: Extended UHF Version, IUH-F190-V1-EU, Start; then IP and port of the stand-in.</summary>
    Private Sub Open()
        ' The window is opened through the launcher's radio buttons and its version button, not by
        ' constructing it. That way the launcher's own choice of window class is part of the test.
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.Show()
        launcher.rbExtended.Checked = True
        launcher.rbF190EU.Checked = True
        launcher.cmdVersion.PerformClick()
        Pump(100)
        ' Single throws unless exactly one visible DynamicFormF190_EU is open. A failed launch
        ' therefore fails here instead of in a later step.
        w = Application.OpenForms.OfType(Of DynamicFormF190_EU)().Single(Function(f) f.Visible)
        w.cmbIP.Text = "127.0.0.1"
        w.txtPort.Text = rd.Port.ToString()
    End Sub

    ''' <summary>Answers the next open or save dialog with this file of the test folder, as a user picks it.</summary>
    Private Function PickFile(ByVal name As String) As String
        ' Deleting first means any file found afterwards was written by this test's click.
        ' File.Delete does nothing when the file does not exist.
        dialogFile = IO.Path.Combine(dir, name)
        IO.File.Delete(dialogFile)
        Harness.PickFile(dialogFile)
        Return dialogFile
    End Function

    ''' <summary>A job that waits for the head ends only when its replies come; a hang fails the run.</summary>
    Private Function Watchdog(Optional ByVal seconds As Integer = 60) As IDisposable
        ' A Threading.Timer with period -1 fires once, on a pool thread, so it can act even while
        ' the UI thread is blocked inside PerformClick. Disposing it at the end of the Using
        ' cancels it. FailFast ends the whole process, since a blocked click cannot be failed by
        ' an assertion.
        Return New Threading.Timer(Sub(s) Environment.FailFast("EU test hung"), Nothing, seconds * 1000, -1)
    End Function

    Private Sub Connect(Optional ByVal singleFrame As Boolean = False)
        w.rbSingleFrm.Checked = singleFrame
        w.rbMultiFrm.Checked = Not singleFrame
        Using Watchdog()
            w.cmdOpen.PerformClick()
        End Using
        ' The status text is the only check of success, so a connect that fails stops the test
        ' here.
        Assert.Equal("Connected : YES", w.tsslblStatus.Text)
    End Sub

    Private Function Log() As String
        Return w.txtAnzeige.Text
    End Function

    ''' <summary>
    ''' Counts the "Received:" lines in the monitor. Click takes this count before the click and
    ''' waits for it to grow; clearing the monitor resets it to zero.
    ''' </summary>
    Private Function Received() As Integer
        Return Text.RegularExpressions.Regex.Matches(Log(), "Received:").Count
    End Function

    ''' <summary>Shows the tab and clicks the button as a user does, then waits for that many replies.</summary>
    Private Sub Click(ByVal tab As TabPage, ByVal b As Button, Optional ByVal replies As Integer = 2)
        ' Passing Nothing keeps whatever tab is already selected.
        If tab IsNot Nothing Then w.tc1.SelectedTab = tab
        Dim n As Integer = Received()
        Using Watchdog()
            b.PerformClick()
        End Using
        ' Waits for at least the given number of new replies; for example, 4 before and replies =
        ' 3 waits until 7. With replies = 0 the condition already holds, so only the click's own
        ' return is awaited.
        WaitUntil(Function() Received() >= n + replies)
        ' The pump gives the window time to fill its reply boxes after the last counted reply.
        Pump(100)
    End Sub

    <Fact>
    Public Sub Connect_checks_the_frame_mode_shows_the_bank_and_keeps_IP_and_codes()
        ' The head is in multi-frame and single-frame is asked for, so the prompt appears. Answer
        ' is OK, so connecting goes on and the head is switched.
        Connect(True)
        Assert.Equal({"Selected protocol mode differs from preset! Would you like to continue anyway?"}, Messages)
        Assert.Equal("User Memory", w.txtcurrentBank.Text)
        Assert.True(w.bnReadAllParam.Enabled)
        ' The same button disconnects when clicked while connected, and the read-all button is
        ' disabled again.
        w.cmdOpen.PerformClick()
        Assert.Equal("Connected : NO", w.tsslblStatus.Text)
        Assert.False(w.bnReadAllParam.Enabled)
        ' The head is single-frame now: no prompt.
        Messages.Clear()
        Connect(True)
        Assert.Empty(Messages)
        ' A code added only to the drop-down must still be saved. Closing stores the IP and
        ' container codes in My.MySettings, and the reopened window loads both lists from there.
        w.cmbContainerCode.Items.Add("EUTEST01")
        w.Close()
        Pump(100)
        Assert.Contains("127.0.0.1", supervisor.My.MySettings.Default.IP.Cast(Of String)())
        Assert.Contains("EUTEST01", supervisor.My.MySettings.Default.AddCmds.Cast(Of String)())
        ' Open replaces w, so the asserts that follow read the new window.
        Open()
        Assert.Contains("127.0.0.1", w.cmbIP.Items.Cast(Of String)())
        Assert.Contains("EUTEST01", w.cmbContainerCode.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Cancel_at_the_frame_mode_prompt_aborts_and_the_next_click_connects()
        ' Cancel at the frame-mode prompt aborts the attempt. The button text returning to
        ' "Connect" shows that a later click can connect.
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

    <Fact>
    Public Sub Send_telegram_sends_it_and_refuses_a_wrong_length()
        Connect()
        ' This telegram has four byte groups and its second group is .04, so it is sent and
        ' answered. The next one says .05 with four groups and is refused before sending, so
        ' PerformClick is used and no reply is awaited.
        w.txtManual.Text = ".00.04.02.02"
        Click(Nothing, w.cmdManual)
        Assert.Contains("Sending: .00.04.02.02", Log())
        Assert.Contains("Received: .00.06.02.02.00.00", Log())
        w.txtManual.Text = ".00.05.02.02"
        w.cmdManual.PerformClick()
        Assert.Equal({"Incorrect telegram, check notation and length!"}, Messages)
    End Sub

    <Fact>
    Public Sub Reset_to_default_restores_the_heads_defaults()
        Connect(True)
        ' Yes answers the reset question that the click shows.
        Answer(DialogResult.Yes)
        Click(Nothing, w.cmdReset)
        Assert.Equal({"Do you really want to reset to default?" & vbCrLf & "Be advised: output-protocol will be changed to MULTIFRAME-mode!"}, Messages)
        Assert.Equal("BF", w.txtRcvHCmd.Text)
        Assert.Equal("00", w.txtRcvHStatus.Text)
        Assert.Contains("Protocol mode: 4D", New Net.WebClient().DownloadString("http://" & rd.WebHost & "/"))
    End Sub

    <Fact>
    Public Sub Write_log_file_saves_the_monitor_and_clear_empties_it()
        Connect()
        Dim file As String = PickFile("monitor.txt")
        w.cmdLog.PerformClick()
        ' The saved file, read as Windows-1252, must match the monitor text exactly. The next line
        ' checks that the connect messages are part of it.
        Assert.Equal(w.txtAnzeige.Text, IO.File.ReadAllText(file, Text.Encoding.GetEncoding(1252)))
        Assert.Contains("Initialization complete", IO.File.ReadAllText(file))
        w.cmdClear.PerformClick()
        Assert.Equal("", w.txtAnzeige.Text)
    End Sub

    <Fact>
    Public Sub Check_lobe_is_green_with_a_tag_red_without_and_closing_quits()
        Connect()
        ' The lobe window opens at once, but its colour is only set after the replies are awaited.
        w.cmdLobe.PerformClick()
        Dim lobe As frmLobe = Application.OpenForms.OfType(Of frmLobe)().Single()
        ' Multi-frame: the tag's record (00), then the end of the output (0F).
        WaitUntil(Function() w.txtRcvHCmd.Text = "71" AndAlso w.txtRcvHStatus.Text = "0F")
        Pump(200)
        Assert.Equal(Drawing.Color.Green, lobe.Panel1.BackColor)
        lobe.Close()
        ' Closing the lobe window sends one more telegram; its reply (02, 00) must arrive before
        ' the channel is changed.
        WaitUntil(Function() w.txtRcvHCmd.Text = "02" AndAlso w.txtRcvHStatus.Text = "00")
        ' The labeling test scans channel 0 as holding no carrier, so here the lobe must turn red.
        w.cmbChannel.Text = "0"
        w.cmdLobe.PerformClick()
        lobe = Application.OpenForms.OfType(Of frmLobe)().Single()
        WaitUntil(Function() w.txtRcvHCmd.Text = "71" AndAlso w.txtRcvHStatus.Text = "0F")
        Pump(200)
        Assert.Equal(Drawing.Color.Red, lobe.Panel1.BackColor)
        lobe.Close()
    End Sub

    ''' <summary>Column B of the first sheet of an .xls, rows 3 to 20, read through the Excel stand-in.</summary>
    Private Function Cells(ByVal file As String) As String()
        Dim sheet As Object = CreateObject("Excel.Application").Workbooks.Open(file).Worksheets(1)
        ' Range(3, 18) yields rows 3 to 20. Appending "" turns an empty cell's Nothing into an
        ' empty string, so blank rows compare equal to "".
        Return Enumerable.Range(3, 18).Select(Function(r) CStr(sheet.Range("B" & r).Value & "")).ToArray()
    End Function

    <Fact>
    Public Sub Export_config_file_holds_the_values_the_head_reports()
        Connect()
        Dim file As String = PickFile("export.xls")
        ' Zero replies: Click only waits for the export click itself to return.
        Click(Nothing, w.bnwconf, 0)
        ' Eighteen cells are compared: rows 3 to 14 are filled, rows 15 to 19 are empty, and row
        ' 20 holds the last value.
        Assert.Equal({".00.C8", ".03", ".02", ".03", ".00.00", ".FF", ".4D", ".04.07.0A.0D", ".00", ".00", ".52", ".00.01",
                      "", "", "", "", "", ".6E.6E.6E.6E"}, Cells(file))
    End Sub

    <Fact>
    Public Sub Import_config_file_writes_its_values_to_the_head()
        Connect()
        Dim file As String = PickFile("import.xls")
        ' Ten values fill rows 3 to 12 of column B, the same rows and order that Cells reads back.
        Dim values() As String = {".01.2C", ".05", ".04", ".01", ".01.F4", ".10", ".4D", ".04.0D", ".01", ".0C"}
        Dim book As Object = CreateObject("Excel.Application").Workbooks.Add()
        For i As Integer = 0 To values.Length - 1
            book.Worksheets(1).Range("B" & (i + 3)).Value = values(i)
        Next
        book.SaveAs(file)
        ' PickFile deleted the file and armed the dialog before the workbook existed. It is armed
        ' again with the saved file just before the import click.
        Harness.PickFile(dialogFile)
        ' The import waits for twenty new replies.
        Click(Nothing, w.bnimconf, 20)
        ' Single also proves the import showed exactly one message.
        Assert.Equal("Make sure that the correct IDENTControl channel is selected before you continue to load the Import-File!", Messages.Single())
        file = PickFile("readback.xls")
        Click(Nothing, w.bnwconf, 0)
        ' Only the first ten exported cells are compared, the rows the imported workbook filled.
        Assert.Equal(values, Cells(file).Take(10))
    End Sub

    <Fact>
    Public Sub Read_all_parameter_shows_the_twelve_values_of_the_head()
        Connect()
        Click(Nothing, w.bnReadAllParam, 0)
        Assert.Equal({".00.C8", ".03", ".02", ".03", ".00.00", ".FF", ".4D", ".04.07.0A.0D", ".52", ".00", ".00.01", ".00"},
                     {w.txtALLPT.Text, w.txtALLTA.Text, w.txtALLQW.Text, w.txtALLMB.Text, w.txtALLSM.Text, w.txtALLNT.Text,
                      w.txtALLQV.Text, w.txtALLCD.Text, w.txtALLAP.Text, w.txtALLE5.Text, w.txtALLRC.Text, w.txtALLIF.Text})
        ' A head that has gone away: the waits give up and the later sends report that they failed.
        rd.Dispose()
        Click(Nothing, w.bnReadAllParam, 0)
        Assert.Contains("Unable to send.", Log())
    End Sub

    ''' <summary>Transmit on the Transponder tab; returns the data of the reply.</summary>
    Private Function Transmit(ByVal opt As RadioButton, ByVal choice As RadioButton) As String
        ' The operation radio button is set first, then the write/read choice if one is given. The
        ' Transmit click waits for the default two replies.
        opt.Checked = True
        If choice IsNot Nothing Then choice.Checked = True
        Click(w.TabPage2, w.cmdCTag)
        Return w.txtRcvHData.Text
    End Function

    <Fact>
    Public Sub Transponder_tab_changes_tag_and_writes_and_reads_Q_bank_and_number_of_tags()
        Connect(True)
        ' With no operation chosen nothing is sent, and the last telegram is not logged again.
        w.tc1.SelectedTab = w.TabPage2
        ' Snapshot of the monitor. It must stay unchanged when Transmit is clicked with no
        ' operation chosen.
        Dim before As String = Log()
        w.cmdCTag.PerformClick()
        Assert.Equal(before, Log())
        Transmit(w.rbctag, Nothing)
        ' The sent telegram ends in .38.30, the ASCII codes of the digits 8 and 0.
        Assert.Contains("Sending: .00.06.04.02.38.30", Log())
        Assert.Equal({"04", "00"}, {w.txtRcvHCmd.Text, w.txtRcvHStatus.Text})
        ' 5 is .05 in hex, so the read reply carries .00.01.05.
        w.nudQW.Value = 5
        Transmit(w.rbqval, w.rbwriteqval)
        Assert.Equal(".00.01.05", Transmit(w.rbqval, w.rbreadqval))
        ' "2 - TID" is read back as .02, and the bank box switches to TID.
        w.cmbmemb.Text = "2 - TID"
        Transmit(w.rbmemb, w.rbwriteMemb)
        Assert.Equal("TID", w.txtcurrentBank.Text)
        Assert.Equal(".00.01.02", Transmit(w.rbmemb, w.rbreadMemb))
        ' 7 is .07 in hex.
        w.nudNT.Value = 7
        Transmit(w.rbNumbTag, w.rbWrNT)
        Assert.Equal(".00.01.07", Transmit(w.rbNumbTag, w.rbRdNT))
        ' Clears earlier messages so the only message left is the one from More information.
        Messages.Clear()
        Transmit(w.rbMD, Nothing)
        Assert.Equal({"RSSI:58" & vbNewLine & "TXChan:4" & vbNewLine & "TXPower:200 mW"}, Messages)
    End Sub

    ''' <summary>Transmit on the Read/Write Data tab with this option and operation.</summary>
    Private Sub ReadWrite(ByVal opt As RadioButton, ByVal operation As String, Optional ByVal replies As Integer = 2)
        ' The tab is selected before the radio button and operation are set, and Click selects it
        ' again before clicking.
        w.tc1.SelectedTab = w.TabPage3
        opt.Checked = True
        w.cmbReadWrite.Text = operation
        Click(w.TabPage3, w.cmdReadWrite, replies)
    End Sub

    <Fact>
    Public Sub Read_write_tab_lists_TID_and_EPC_saves_and_clears_the_list()
        Connect()
        ' A read waits for three replies, not the default two.
        ReadWrite(w.optFix, "single read fixcode", 3)
        Dim tid As ListViewItem = w.ListViewTID.Items.Cast(Of ListViewItem)().Single()
        ' The TID row holds the ID, then the chip name and maker as the window shows them.
        Assert.Equal({"E2.80.11.05.20.00.00.00.00.00.00.01", "Monza 4QT", "Impinj"}, {tid.Text, tid.SubItems(1).Text, tid.SubItems(2).Text})
        ReadWrite(w.optSFix, "single read special fixcode", 3)
        Dim epc As ListViewItem = w.lvEPC.Items.Cast(Of ListViewItem)().Single()
        Assert.Equal({"30.00.11.22.33.44.55.66.77.88.99.AA.BB.01", "12 Byte"}, {epc.SubItems(1).Text, epc.SubItems(3).Text})
        ' The saved list is tab-separated, so the EPC must appear between two tabs.
        Dim file As String = PickFile("list.txt")
        w.bnSaveList.PerformClick()
        Assert.Contains(vbTab & "30.00.11.22.33.44.55.66.77.88.99.AA.BB.01" & vbTab, IO.File.ReadAllText(file))
        w.bnClearList.PerformClick()
        ' Both lists must be empty, so the sum of their counts is zero.
        Assert.Equal(0, w.lvEPC.Items.Count + w.ListViewTID.Items.Count)
    End Sub

    <Fact>
    Public Sub Read_write_tab_writes_the_EPC_and_user_memory_words()
        Connect()
        ' 4-byte words in hex, then in ASCII shown back as ASCII, then 2-byte words (decimal addresses); then the EPC
        Choose(w.optWords, "single write words", w.chkWHex, "11.22.33.44", "12")
        ' Writes wait for the default two replies, reads for three.
        Click(w.TabPage3, w.cmdReadWrite)
        Choose(w.optWords, "single read words", Nothing, Nothing, "12")
        Click(w.TabPage3, w.cmdReadWrite, 3)
        Assert.Contains(".00.04.11.22.33.44" & vbNewLine, Log())
        Choose(w.optWords, "single write words", w.chkWAscii, "ABCD", "2")
        Click(w.TabPage3, w.cmdReadWrite)
        ' With this box checked, the read-back data is also shown as ASCII in the monitor.
        w.chkData2ASCII.Checked = True
        Choose(w.optWords, "single read words", Nothing, Nothing, "2")
        Click(w.TabPage3, w.cmdReadWrite, 3)
        Assert.Contains("Data in ASCII: ABCD" & vbNewLine, Log())
        w.chkData2ASCII.Checked = False
        w.chk16Bit.Checked = True
        Choose(w.optWords, "single write words", w.chkWHex, "AB.CD", "17")
        Click(w.TabPage3, w.cmdReadWrite)
        Choose(w.optWords, "single read words", Nothing, Nothing, "17")
        Click(w.TabPage3, w.cmdReadWrite, 3)
        Assert.Contains(".00.02.AB.CD" & vbNewLine, Log())
        ' Writing the special fixcode changes the EPC. The next read lists it as 10.00 followed by
        ' the written bytes.
        Choose(w.optSFix, "single write special fixcode", w.chkWHex, "12.34.56.78")
        Click(w.TabPage3, w.cmdReadWrite)
        ReadWrite(w.optSFix, "single read special fixcode", 3)
        ' Last takes the newest row the read added.
        Assert.Equal("10.00.12.34.56.78", w.lvEPC.Items.Cast(Of ListViewItem)().Last().SubItems(1).Text)
    End Sub

    ''' <summary>On the Read/Write Data tab: option, operation, then coding, data and word address.</summary>
    Private Sub Choose(ByVal opt As RadioButton, ByVal operation As String, ByVal coding As CheckBox, ByVal data As String, Optional ByVal address As String = Nothing)
        ' Nothing leaves the coding box, data and address as they were. A read after a write
        ' therefore keeps the write's data box unchanged.
        w.tc1.SelectedTab = w.TabPage3
        opt.Checked = True
        w.cmbReadWrite.Text = operation
        If coding IsNot Nothing Then coding.Checked = True
        If data IsNot Nothing Then w.txtWData.Text = data
        If address IsNot Nothing Then w.txtWordAddr.Text = address
    End Sub

    <Fact>
    Public Sub Read_write_tab_disables_the_filter_and_quits_the_operation()
        Connect()
        w.optSFix.Checked = True
        Click(w.TabPage3, w.cmdDisFilt)
        ' The disable-filter reply reports CB and status 00, and Quit's reply reports 02 and 00.
        Assert.Equal({"CB", "00"}, {w.txtRcvHCmd.Text, w.txtRcvHStatus.Text})
        Click(w.TabPage3, w.cmdQuit)
        Assert.Equal({"02", "00"}, {w.txtRcvHCmd.Text, w.txtRcvHStatus.Text})
    End Sub

    ''' <summary>Transmit on the Parameter -1- tab with this option, write then read; returns the data read.</summary>
    Private Function Antenna(ByVal opt As RadioButton, ByVal write As RadioButton, ByVal read As RadioButton) As String
        ' With write Nothing only the read is sent. After a write, status 00 is required before
        ' the read.
        w.tc1.SelectedTab = w.TabPage4
        opt.Checked = True
        If write IsNot Nothing Then
            write.Checked = True
            Click(w.TabPage4, w.cmdAntenna1)
            Assert.Equal("00", w.txtRcvHStatus.Text)
        End If
        read.Checked = True
        Click(w.TabPage4, w.cmdAntenna1)
        Return w.txtRcvHData.Text
    End Function

    <Fact>
    Public Sub Parameter_1_tab_writes_and_reads_each_antenna_and_RF_setting()
        Connect()
        ' Antenna Pol. and Region Code are disabled by the first commit's designer; their branches are checked directly.
        w.cmbPolar.Text = "V - Linear Vertical"
        ' 56 is the ASCII code of V in hex, matching "V - Linear Vertical".
        Assert.Equal(".00.01.56", Antenna(w.optPolar, w.chkCPolar, w.chkRPolar))
        w.nudTA.Value = 5
        Assert.Equal(".00.01.05", Antenna(w.optTA, w.chkSTA, w.chkRTA))
        w.nudSE5.Value = 12
        Assert.Equal(".00.01.0C", Antenna(w.optE5, w.chkSE5, w.chkRE5))
        w.optDRM.Checked = True
        w.chkSCD.Checked = True
        ' Channels 0D and 04 are read back as .00.02.0D.04. Setting the second box to "none" and
        ' the third to 0A then gives .0D.0A, so the "none" box is left out of the data.
        w.cmbDRM1.Text = "0D" : w.cmbDRM2.Text = "04"
        Assert.Equal(".00.02.0D.04", Antenna(w.optDRM, w.chkSCD, w.chkRCD))
        w.cmbDRM2.Text = "none" : w.cmbDRM3.Text = "0A"
        Assert.Equal(".00.02.0D.0A", Antenna(w.optDRM, w.chkSCD, w.chkRCD))
        w.rbSM.Checked = True
        w.chkSSM.Checked = True
        ' 500 is 1F4 in hex, read back as .01.F4.
        w.nudSM.Value = 500
        Assert.Equal(".00.02.01.F4", Antenna(w.rbSM, w.chkSSM, w.chkRSM))
        w.optERP.Checked = True
        w.chkCPower.Checked = True
        w.chkCTP1.Checked = True
        w.cmbPTTrans1.Text = "100"
        ' 100 is 64 in hex, read back as .00.64.
        Assert.Equal(".00.02.00.64", Antenna(w.optERP, w.chkCPower, w.chkRPower))
        w.chkCPower.Checked = True
        w.chkCTP10.Checked = True
        w.cmbPTTrans10.Text = "300"
        ' Channel 1 keeps 100 (.00.64) and channel 10 gets 300 (.01.2C). The eight channels
        ' between them are read back as .00.32 each.
        Assert.Equal(".00.14.00.64" & String.Concat(Enumerable.Repeat(".00.32", 8)) & ".01.2C", Antenna(w.optERP, w.chkCPower, w.chkRPower))
        ' rbMF serves as both option and read button with no write, so this is a single read.
        Antenna(w.rbMF, Nothing, w.rbMF)
        Assert.Equal({"10", "10", "10", "10"}, {w.txtRcVMF1.Text, w.txtRcVMF2.Text, w.txtRcVMF3.Text, w.txtRcVMF4.Text})
        w.rbRC.Checked = True
        w.chkWRC.Checked = True
        w.cmbRC.Text = "India"
        Assert.Equal(".00.02.00.04", Antenna(w.rbRC, w.chkWRC, w.chkRRC))
    End Sub

    ''' <summary>Transmit on the Parameter -2- tab with this option and choice; returns the data of the reply.</summary>
    Private Function Protocol(ByVal opt As RadioButton, ByVal choice As RadioButton, Optional ByVal replies As Integer = 2) As String
        w.tc1.SelectedTab = w.TabPage7
        opt.Checked = True
        If choice IsNot Nothing Then choice.Checked = True
        Click(w.TabPage7, w.cmdFilterNumb, replies)
        Assert.Equal("00", w.txtRcvHStatus.Text)
        Return w.txtRcvHData.Text
    End Function

    <Fact>
    Public Sub Parameter_2_tab_sets_filters_and_writes_and_reads_the_protocol_settings()
        Connect()
        w.rbSetfilter.Checked = True
        w.cmbFilterNo.Text = "02"
        w.cmbBank.Text = "UII/EPC"
        w.txtMaskdata.Text = "11.22.33"
        Protocol(w.rbSetfilter, Nothing)
        Protocol(w.rbFilterlist, Nothing, 0)
        ' Right takes the last eight characters, so only the mask data at the end of the second
        ' filter line is compared.
        Assert.Equal({"", "11.22.33", ""}, {w.txtFL1.Text, Right(w.txtFL2.Text, 8), w.txtFL3.Text})
        Protocol(w.rbFiltermode, w.rbfiltermodeON)
        ' Filter mode ON sends .CB.02.01 and OFF sends .CB.02.00. The trailing newline makes sure
        ' each is the end of a logged telegram.
        Assert.Contains(".CB.02.01" & vbNewLine, Log())
        Protocol(w.rbFiltermode, w.rbfiltermodeOFF)
        Assert.Contains(".CB.02.00" & vbNewLine, Log())
        w.rbPM.Checked = True
        w.chkWrPrtc.Checked = True
        w.cmbProtocolModeSelect.Text = "53 - Singleframe"
        Protocol(w.rbPM, w.chkWrPrtc)
        ' 53 in hex is the value of "53 - Singleframe" read back.
        Assert.Equal(".00.01.53", Protocol(w.rbPM, w.chkRdPrtc))
        w.rbIF.Checked = True
        w.rbWrIF.Checked = True
        w.cmbIF.Text = "01 - on"
        Protocol(w.rbIF, w.rbWrIF)
        Assert.Equal(".00.01.01", Protocol(w.rbIF, w.rbRdIF))
        w.optAC.Checked = True ' disabled by the designer, as in the first commit
        w.bnWAC.Checked = True
        w.cmbAC.Text = "0 - off"
        Protocol(w.optAC, w.bnWAC)
        Assert.Equal(".00.01.00", Protocol(w.optAC, w.bnRAC))
        w.rbOM.Checked = True
        w.cmbOMOut.Text = "2"
        w.cmbOM.Text = "01 - Mode 1"
        Protocol(w.rbOM, Nothing)
        ' Only the output-mode command byte .B7 is checked in the sent telegram.
        Assert.Contains(".B7.", Log())
    End Sub

    <Fact>
    Public Sub RSSI_chart_initializes_on_a_tag_draws_saves_and_clears()
        Connect()
        ReadWrite(w.optSFix, "single read special fixcode", 3)
        w.lvEPC.Items(0).Selected = True
        ' RSSI needs a selected EPC, so the first listed tag is selected. Eight replies are
        ' awaited, then a prompt appears and the window switches to the chart tab.
        Click(w.TabPage3, w.cmdRSSI, 8)
        Assert.StartsWith("Multiframe-Mode and parameter 'IF' need to be set", Messages.Single())
        Assert.Same(w.TabPage5, w.tc1.SelectedTab)
        w.cmdRSSIstart.PerformClick()
        ' Reflection reads the points collection's non-public Values field as a List(Of Double).
        ' It is the same object the chart keeps, so later waits see points as they are added.
        Dim points = CType(w.Chart1.Series("RSSI-Value").Points.GetType().GetField("Values", flags).GetValue(w.Chart1.Series("RSSI-Value").Points), List(Of Double))
        WaitUntil(Function() points.Contains(58), 15)
        w.cmdRSSIstop.PerformClick()
        Assert.Equal("Process stopped", w.txtResult.Text)
        Dim n As Integer = points.Count
        ' After 1.5 s of pumping the count must be unchanged, which shows that stopping really
        ' ends sampling.
        Pump(1500)
        Assert.Equal(n, points.Count)
        ' The chart is saved as a .jpg whose name starts with "chart_". FF D8 are the JPEG
        ' start-of-image bytes. The file is deleted so the next run's Single finds only its own.
        PickFile("chart")
        w.cmdSaveChart.PerformClick()
        Dim jpg As String = IO.Directory.GetFiles(dir, "chart_*.jpg").Single()
        Assert.Equal({&HFF, &HD8}, IO.File.ReadAllBytes(jpg).Take(2).Select(Function(b) CInt(b)))
        IO.File.Delete(jpg)
        ' Clearing empties the list read by reflection and hides the chart. Starting again makes
        ' it visible.
        w.cmdClearChart.PerformClick()
        Assert.Empty(points)
        Assert.False(w.Chart1.Visible)
        w.cmdRSSIstart.PerformClick()
        Assert.True(w.Chart1.Visible AndAlso w.Label2.Visible)
        w.cmdRSSIstop.PerformClick()
    End Sub

    <Fact>
    Public Sub Check_version_shows_the_version_and_the_connected_heads()
        Connect()
        w.cmbIP.Text = rd.WebHost
        w.bnConnectedDev.PerformClick()
        Assert.Equal("RFID head stand-in Version 1.00  stand-in", w.txtVers.Text)
        Assert.Equal({"Channel 1 UHF read/write head#1001", "Channel 4 UHF read/write head#1004"}, {w.txtChn1.Text, w.txtChn4.Text})
        Assert.Equal(Drawing.Color.Green, w.txtChn2.BackColor)
    End Sub

    <Fact>
    Public Sub Data_logging_logs_in_refreshes_saves_and_writes_the_auto_log()
        Connect()
        w.cmbIP.Text = rd.WebHost
        w.tc1.SelectedTab = w.TabPage6
        w.txtUserLogging.Text = "admin"
        w.txtPWLogging.Text = "wrong"
        w.cmdLogin.PerformClick()
        ' A wrong password gives exactly this one message. The next login must give only the
        ' success message.
        Assert.Equal({"Server not responding" & vbNewLine & " Invalid username or password"}, Messages)
        Messages.Clear()
        w.txtPWLogging.Text = "admin"
        w.cmdLogin.PerformClick()
        Assert.Equal({"Login successful!"}, Messages)
        w.cmdRefreshDataLog.PerformClick()
        ' The head's log includes a received telegram, matched by the end of its line.
        Assert.Contains(w.ListBox3.Items.Cast(Of String)(), Function(l) l.EndsWith(" RX 00 0A BE 02 00 55 4D 42 00 00"))
        Dim file As String = PickFile("log.txt")
        w.cmdSaveLog.PerformClick()
        Assert.Contains(" RX 00 0A BE 02 00 55 4D 42 00 00", IO.File.ReadAllText(file))
        ' Auto refresh every txtRefresh ms (first after the timer's 5 s) into the list and the Desktop's Autolog.txt
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' The Desktop folder may be missing. CreateDirectory returns it either way, and the
        ' Finally deletes the folder only if this test created it.
        Dim made As Boolean = Not IO.Directory.Exists(desktop)
        Dim autolog As String = IO.Path.Combine(IO.Directory.CreateDirectory(desktop).FullName, "Autolog.txt")
        IO.File.Delete(autolog)
        Try
            w.chkAutoLog.Checked = True
            w.txtManual.Text = ".00.04.02.02"
            ' This telegram's reply must later appear in the automatic log, both in the list and
            ' in Autolog.txt.
            Click(w.TabPage1, w.cmdManual)
            w.tc1.SelectedTab = w.TabPage6
            w.cmdAutoRefresh.PerformClick()
            WaitUntil(Function() w.ListBox3.Items.Cast(Of String)().Any(Function(l) l.EndsWith(" RX 00 04 02 02")), 8)
            Assert.Contains(" RX 00 04 02 02", IO.File.ReadAllText(autolog))
            ' A second click stops auto refresh, and the button text goes back to "Auto Refresh".
            w.cmdAutoRefresh.PerformClick()
            Assert.Equal("Auto Refresh", w.cmdAutoRefresh.Text)
        Finally
            ' The file is deleted first because Directory.Delete without recursion needs an empty
            ' folder.
            IO.File.Delete(autolog)
            If made Then IO.Directory.Delete(desktop)
        End Try
    End Sub

    <Fact>
    Public Sub Application_tab_inits_the_tags_and_copies_data_from_head_1_to_head_2()
        Connect(True)
        w.tc1.SelectedTab = w.TabPage8
        w.txtTag1.Text = "80"
        w.txtTag2.Text = "81"
        ' Initializing both tags waits for four replies. The log then shows the 80 telegram and
        ' its reply.
        Click(w.TabPage8, w.bnInitTags, 4)
        Assert.Contains("Sending: .00.06.04.02.38.30", Log())
        Assert.Contains("Received: .00.06.04.04.00.00", Log())
        ' Four bytes written at word address 12 on head 1 become the data the copy must carry.
        Choose(w.optWords, "single write words", w.chkWHex, "11.22.33.44", "12")
        Click(w.TabPage3, w.cmdReadWrite)
        ' Head 2 to single-frame too, as the copy compares the data frames.
        w.cmbChannel.Text = "2"
        w.rbPM.Checked = True
        w.chkWrPrtc.Checked = True
        w.cmbProtocolModeSelect.Text = "53 - Singleframe"
        Protocol(w.rbPM, w.chkWrPrtc)
        w.tc1.SelectedTab = w.TabPage8
        w.txtNmbrWords.Text = "1"
        w.txtWordAdd.Text = "12"
        ' The copy click runs to its end with no replies awaited. The results are read from the
        ' copy boxes afterwards.
        Click(w.TabPage8, w.bnCopyData, 0)
        Assert.Equal({".11.22.33.44", ".11.22.33.44", "Copy process successful"}, {w.txtCopy1.Text, w.txtCopy2.Text, w.txtSuccessCopy.Text})
        Assert.Equal(Drawing.Color.Green, w.txtSuccessCopy.BackColor)
    End Sub

    ''' <summary>Scan on the Erstbeschriftung tab on this channel; returns what the status box says.</summary>
    Private Function Scan(ByVal channel As String, ByVal replies As Integer) As String
        ' The channel is chosen before scanning. The status box text is the result.
        w.cmbChannel.Text = channel
        Click(w.TabPage9, w.bnScanTags, replies)
        Return w.txtStatusContainer.Text
    End Function

    ''' <summary>Labels the one carrier on channel 1 and waits for the read-back.</summary>
    Private Sub Label(ByVal code As String, ByVal number As String, ByVal dummy As String)
        ' Exactly one carrier on channel 1 is required before the code, number and dummy are
        ' written. Labeling waits for five replies.
        Assert.Equal("Ein Datenträger im Feld", Scan("1", 3))
        w.cmbContainerCode.Text = code
        w.mtbContainerNo.Text = number
        w.mtbDummyNo.Text = dummy
        Click(w.TabPage9, w.bnLabeling, 5)
        Assert.Equal("OK", w.txtStatusContainer.Text)
    End Sub

    <Fact>
    Public Sub Labeling_scans_the_field_writes_the_code_and_appends_the_record()
        Connect()
        w.tc1.SelectedTab = w.TabPage9
        Dim txt As String = PickFile("labels.txt")
        w.chkCreatetxt.Checked = True
        Assert.Equal("Text-File erfolgreich erstellt", w.txtStatusContainer.Text)
        ' Channel 0 has no carrier and channel 3 has too many. Both leave labeling disabled.
        Assert.Equal("Kein Datenträger im Feld", Scan("0", 2))
        Assert.Equal("Zu viele Datenträger im Feld", Scan("3", 4))
        Assert.False(w.bnLabeling.Enabled)
        Label("FKB9LA", "300", "0042")
        Dim record As String = IO.File.ReadAllText(txt)
        ' The written EPC joins the number, the code and the dummy without its leading zeros, for
        ' example "300", "FKB9LA", "0042" giving 300FKB9LA42.
        Assert.Contains("Geschrieben (EPC):" & vbTab & "300FKB9LA42" & vbNewLine, record)
        Assert.Contains("Gelesen (EPC):" & vbTab & vbTab & "300FKB9LA42" & vbNewLine, record)
        Assert.Contains("Gelesen (TID):" & vbTab & vbTab & "E2.80.11.05.20.00.00.00.00.00.00.01" & vbNewLine, record)
        Dim xls As String = PickFile("labels.xls")
        w.chkCreateXLS.Checked = True
        Assert.Equal("Excel-File erfolgreich erstellt", w.txtStatusContainer.Text)
        ' "007", "HKB9LI", "0001" gives 7HKB9LI1, so leading zeros are dropped from the number
        ' too. The record lands in row 4 of the workbook.
        Label("HKB9LI", "007", "0001")
        Dim sheet As Object = CreateObject("Excel.Application").Workbooks.Open(xls).Worksheets(1)
        Assert.Equal({"7HKB9LI1", "7HKB9LI1", "E2.80.11.05.20.00.00.00.00.00.00.01"},
                     {sheet.Range("A4").Value, sheet.Range("B4").Value, sheet.Range("C4").Value})
    End Sub

    ''' <summary>Clicks a link label as a user does.</summary>
    Private Sub Follow(ByVal link As LinkLabel)
        ' OnLinkClicked is protected, so reflection raises LinkClicked with the label's first
        ' link, as a click would. The pump lets the window or box appear.
        GetType(LinkLabel).GetMethod("OnLinkClicked", flags).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Pump(50)
    End Sub

    <Fact>
    Public Sub Help_links_open_their_dialogs_and_boxes_and_tooltips_switch()
        For Each dialog In {New KeyValuePair(Of LinkLabel, Type)(w.lnkCommand, GetType(frmCommand)), New KeyValuePair(Of LinkLabel, Type)(w.lnkStatus, GetType(frmStatus)),
                            New KeyValuePair(Of LinkLabel, Type)(w.lnkDSend, GetType(frmValue)), New KeyValuePair(Of LinkLabel, Type)(w.lnkDRMChannel, GetType(frmDRM)),
                            New KeyValuePair(Of LinkLabel, Type)(w.lnkDRM, GetType(frmChannel))}
            ' Each link must open exactly one visible window of its paired type. It is closed
            ' again so the next Single is not confused.
            Follow(dialog.Key)
            Dim shown As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType() Is dialog.Value)
            Assert.True(shown.Visible)
            shown.Close()
        Next
        Dim boxes() As LinkLabel = {w.lnkTAllowed, w.lnkEnhanced5, w.lnkPTransmit, w.lnkHelp, w.lnkDisplayNT, w.lnkPM, w.lnkIF, w.lnkMemoryBnk, w.lnkAntennaPol, w.lnkqVal, w.lnkRC, w.lnkOM}
        For Each l In boxes
            Follow(l)
        Next
        ' Each of the twelve links shows one message box, so Messages holds twelve in link order.
        ' Index 0 is lnkTAllowed, 7 is lnkMemoryBnk and 11 is lnkOM.
        Assert.Equal(boxes.Length, Messages.Count)
        Assert.StartsWith("Sets the permitted number of write or read attempts", Messages(0))
        Assert.StartsWith("Select bank for Read/Write access", Messages(7))
        Assert.Contains("02 = Output signal inverted to Mode 1", Messages(11))
        ' Unchecking the tooltips box deactivates tipOne, and checking it turns it on again.
        w.chkTooltips.Checked = False
        Assert.False(w.tipOne.Active)
        w.chkTooltips.Checked = True
        Assert.True(w.tipOne.Active)
    End Sub
End Class
