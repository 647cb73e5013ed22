''' <summary>
''' The extended window IUH-F190-V1-FR1, opened from the launcher as the program does and run job by job
''' against the reader stand-in.
''' </summary>
Public Class FR1Tests
    Implements IDisposable
    Private ReadOnly rd As New Reader()
    ''' <summary>
    ''' ReadOnly, so tests that reopen the window use a local variable for the new one.
    ''' </summary>
    Private ReadOnly w As DynamicFormF190_FR1
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "fr1tests")
    Private dialogFile As String
    ''' <summary>
    ''' A WinForms timer raises Tick on the UI thread. It can only fire while a running click
    ''' handler pumps messages, which is when a job waits for replies.
    ''' </summary>
    Private WithEvents guard As New Timer() With {.Interval = 100}
    ''' <summary>
    ''' Deadline set by Run. Ticks before it do nothing.
    ''' </summary>
    Private guardUntil As Date
    ''' <summary>
    ''' Set by a tick after the deadline. Run fails the test when it is set.
    ''' </summary>
    Private stuck As Boolean

    Public Sub New()
        Answer(DialogResult.OK)
        ' The folder is wiped and recreated for each test, so Single on saved files finds only
        ' this test's output.
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.Show()
        launcher.rbExtended.Checked = True
        launcher.rbF190FR1.Checked = True
        launcher.cmdVersion.PerformClick()
        Pump(100)
        ' Single throws unless exactly one visible DynamicFormF190_FR1 was opened by the
        ' launcher's button.
        w = Application.OpenForms.OfType(Of DynamicFormF190_FR1)().Single(Function(f) f.Visible)
        w.cmbIP.Text = "127.0.0.1"
        w.txtPort.Text = rd.Port.ToString()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is disposed before the forms close, so no late tick can change the reply while
        ' they close.
        guard.Dispose()
        ' ToList copies OpenForms first, because closing a form changes that collection. The
        ' launcher stays open for the next test.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot supervisor.My.MyProject.Forms.FormMain).ToList()
            f.Close()
        Next
        Pump(100)
        rd.Dispose()
    End Sub

    ''' <summary>Answers the next open or save dialog with this file, as a user would pick it.</summary>
    Private Sub PickFile(ByVal name As String)
        dialogFile = IO.Path.Combine(dir, name)
        ' Unlike the EU helper, the file is not deleted first, because the constructor wiped the
        ' folder.
        Harness.PickFile(dialogFile)
    End Sub

    Private Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>Clicks; a job still waiting for replies after 20 s is fed empty ones, so it ends and the test fails.</summary>
    Private Sub Run(ByVal b As Button)
        ' Each run resets stuck and gives the click 20 s. The guard is stopped as soon as
        ' PerformClick returns, so only this click is watched.
        stuck = False
        guardUntil = Date.Now.AddSeconds(20)
        guard.Start()
        b.PerformClick()
        guard.Stop()
        Assert.False(stuck, "the window waited for replies that never came")
    End Sub

    Private Sub guard_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles guard.Tick
        ' Ticks come every 100 ms. After the deadline every tick marks the run as stuck and
        ' empties RFIDreply.reply, so each later wait also gets an empty reply and the click can
        ' return.
        If Date.Now < guardUntil Then Exit Sub
        stuck = True
        RFIDreply.reply = ""
    End Sub

    Private Sub Connect()
        Run(w.cmdOpen)
        ' The status text is the only check that the connection succeeded.
        Assert.Equal("Connected : YES", w.tsslblStatus.Text)
    End Sub

    Private Function Log() As String
        Return w.txtAnzeige.Text
    End Function

    Private Function Received() As Integer
        ' Counts the "Received:" lines in the monitor. Click compares this count before and after
        ' the click.
        Return Text.RegularExpressions.Regex.Matches(Log(), "Received:").Count
    End Function

    ''' <summary>Shows the tab and clicks the button as a user would, then waits for that many replies.</summary>
    Private Sub Click(ByVal tab As TabPage, ByVal b As Button, Optional ByVal replies As Integer = 2)
        ' SelectedTab is set unconditionally, so every caller passes a tab.
        w.tc1.SelectedTab = tab
        Dim n As Integer = Received()
        Run(b)
        ' Waits until the count has grown by the given number; for example, 5 before and replies =
        ' 2 waits for 7. With 0 it returns at once.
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
        ' Connecting in the default mode raises no prompt.
        Assert.Empty(Messages)
        ' Clicking while connected disconnects, and the read/write button is disabled.
        w.cmdOpen.PerformClick()
        Assert.Equal("Connected : NO", w.tsslblStatus.Text)
        Assert.False(w.cmdReadWrite.Enabled)
        ' Single-frame while the head is in multi-frame mode: the prompt, and on OK the head is switched.
        w.rbSingleFrm.Checked = True
        Connect()
        Assert.Equal({"Selected protocol mode differs from preset! Would you like to continue anyway?"}, Messages)
        ' Disconnect, then connect again in single-frame. The head was switched on OK, so there is
        ' no prompt this time.
        w.cmdOpen.PerformClick()
        Messages.Clear()
        Connect()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Cancel_at_the_frame_mode_prompt_aborts_the_next_click_connects_and_a_dead_port_is_refused()
        Answer(DialogResult.Cancel)
        w.rbSingleFrm.Checked = True
        ' PerformClick, not Run, because Cancel ends the attempt without waiting for replies.
        w.cmdOpen.PerformClick()
        Assert.Contains("Connection establishment aborted", Log())
        Assert.NotEqual("Connected : YES", w.tsslblStatus.Text)
        Answer(DialogResult.OK)
        Connect()
        Messages.Clear()
        ' After the window closes, the launcher's button opens a new one, kept in a local because
        ' w is ReadOnly.
        w.Close()
        Pump(100)
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.cmdVersion.PerformClick()
        Pump(100)
        Dim w2 = Application.OpenForms.OfType(Of DynamicFormF190_FR1)().Single(Function(f) f.Visible)
        w2.cmbIP.Text = "127.0.0.1"
        ' FreePort gives a port nothing listens on, so connecting fails. The window must show the
        ' message and log the failure.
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
        ' Closing the window stores its IP history in the settings. A new window must offer it
        ' again in the IP list.
        Assert.Contains("127.0.0.1", supervisor.My.Settings.IP.Cast(Of String)())
        supervisor.My.MyProject.Forms.FormMain.cmdVersion.PerformClick()
        Pump(100)
        Dim w2 = Application.OpenForms.OfType(Of DynamicFormF190_FR1)().Single(Function(f) f.Visible)
        Assert.Contains("127.0.0.1", w2.cmbIP.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Monitor_is_written_to_a_log_file_and_cleared()
        Connect()
        PickFile("monitor.txt")
        w.cmdLog.PerformClick()
        ' Read as Windows-1252, the file must equal the monitor text exactly.
        Assert.Equal(Log(), IO.File.ReadAllText(dialogFile, Text.Encoding.GetEncoding(1252)))
        Assert.Contains("Initialization complete", IO.File.ReadAllText(dialogFile))
        w.cmdClear.PerformClick()
        Assert.Equal("", Log())
    End Sub

    <Fact>
    Public Sub A_typed_telegram_is_sent_and_a_wrong_length_refused()
        Connect()
        w.tc1.SelectedTab = w.TabPage1
        ' The telegram has ten byte groups but says .0B (11) in its second group. It is refused
        ' and nothing is sent; the same groups with .0A (10) are sent.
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
        ' Answer is set to Yes before connecting so that the reset question is answered Yes.
        Answer(DialogResult.Yes)
        Connect()
        Click(w.TabPage1, w.cmdReset)
        Assert.Contains("Do you really want to reset to default?", Messages.Single())
        Assert.Contains("Sending: .00.0A.BF.02.00.55.52.44.00.00", Log())
        Assert.Equal("00", w.txtRcvHStatus.Text)
        ' Quit sends .00.04.02.02, and its reply reports command 02.
        Click(w.TabPage3, w.cmdQuit)
        Assert.Contains("Sending: .00.04.02.02", Log())
        Assert.Equal("02", w.txtRcvHCmd.Text)
    End Sub

    <Fact>
    Public Sub Transponder_settings_are_written_and_read_back()
        Connect()
        w.tc1.SelectedTab = w.TabPage2
        ' With no operation chosen nothing is sent, and the last telegram is not logged again.
        Dim before As String = Log()
        ' With no operation chosen, clicking sends nothing, so the monitor text stays the same.
        w.cmdCTag.PerformClick()
        Assert.Equal(before, Log())
        w.rbctag.Checked = True
        w.cmbTags.Text = "85"
        Click(w.TabPage2, w.cmdCTag)
        ' 38 and 35 are the ASCII codes of the digits 8 and 5 typed into the tag box.
        Assert.Contains("Sending: .00.06.04.02.38.35", Log())
        Assert.Equal("00", w.txtRcvHStatus.Text)
        w.rbqval.Checked = True
        w.rbwriteqval.Checked = True
        w.nudQW.Value = 5
        Click(w.TabPage2, w.cmdCTag)
        w.rbreadqval.Checked = True
        Click(w.TabPage2, w.cmdCTag)
        Assert.Equal(".00.01.05", w.txtRcvHData.Text)
        w.rbmemb.Checked = True
        w.rbwriteMemb.Checked = True
        w.cmbmemb.Text = "2 - TID"
        Click(w.TabPage2, w.cmdCTag)
        Assert.Equal("TID", w.txtcurrentBank.Text)
        w.rbreadMemb.Checked = True
        Click(w.TabPage2, w.cmdCTag)
        Assert.Equal(".00.01.02", w.txtRcvHData.Text)
        w.rbNumbTag.Checked = True
        w.rbWrNT.Checked = True
        ' 10 is 0A in hex, read back as .00.01.0A.
        w.nudNT.Value = 10
        Click(w.TabPage2, w.cmdCTag)
        w.rbRdNT.Checked = True
        Click(w.TabPage2, w.cmdCTag)
        Assert.Equal(".00.01.0A", w.txtRcvHData.Text)
    End Sub

    <Fact>
    Public Sub More_information_shows_RSSI_channel_and_power_in_single_frame_mode()
        w.rbSingleFrm.Checked = True
        Connect()
        ' Clears the frame-mode prompt from connecting, so only the More information message is
        ' compared.
        Messages.Clear()
        w.tc1.SelectedTab = w.TabPage2
        w.rbMD.Checked = True
        Click(w.TabPage2, w.cmdCTag)
        Assert.Equal({"RSSI:58" & vbNewLine & "TXChan:4" & vbNewLine & "TXPower:200 mW"}, Messages)
    End Sub

    Private Sub ReadWrite(ByVal opt As RadioButton, ByVal operation As String, Optional ByVal replies As Integer = 2)
        w.tc1.SelectedTab = w.TabPage3
        opt.Checked = True
        w.cmbReadWrite.Text = operation
        Click(w.TabPage3, w.cmdReadWrite, replies)
    End Sub

    <Fact>
    Public Sub Read_TID_lists_the_chip()
        Connect()
        ReadWrite(w.optFix, "single read fixcode", 3)
        Dim row = w.ListViewTID.Items.Cast(Of ListViewItem)().Single()
        Assert.StartsWith("E2.80.11.05.20", row.Text)
        Assert.Equal("Monza 4QT", row.SubItems(1).Text)
        Assert.Equal("Impinj", row.SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub Scan_lists_the_EPCs_of_the_tags_in_the_field()
        Connect()
        w.cmbChannel.Text = "3"
        ReadWrite(w.optSFix, "single read special fixcode", 4)
        Dim rows = w.lvEPC.Items.Cast(Of ListViewItem)().ToList()
        Assert.Equal(2, rows.Count)
        Assert.Equal("30.00.11.22.33.44.55.66.77.88.99.AA.BB.03", rows(0).SubItems(1).Text)
        Assert.Equal(".30.00", rows(0).SubItems(2).Text)
        Assert.Equal("12 Byte", rows(0).SubItems(3).Text)
        Assert.EndsWith(".04", rows(1).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub Write_EPC_is_read_back_by_a_scan()
        Connect()
        w.tc1.SelectedTab = w.TabPage3
        w.optSFix.Checked = True
        w.cmbReadWrite.Text = "single write special fixcode"
        w.chkWHex.Checked = True
        w.txtWData.Text = "12.34.56.78"
        Click(w.TabPage3, w.cmdReadWrite)
        Assert.Equal("00", w.txtRcvHStatus.Text)
        ' Thirteen ASCII characters exceed 12 bytes. The write is refused with a message before
        ' sending, so PerformClick is used and no reply is awaited.
        w.chkWAscii.Checked = True
        w.txtWData.Text = "ABCDEFGHIJKLM"
        w.cmdReadWrite.PerformClick()
        Assert.Equal({"Entered data must not exceed 12 Byte length"}, Messages)
        ReadWrite(w.optSFix, "single read special fixcode", 3)
        Assert.Equal("10.00.12.34.56.78", w.lvEPC.Items(0).SubItems(1).Text)
        ' The four written bytes are listed after 10.00, and the length column says 4 Byte.
        Assert.Equal("4 Byte", w.lvEPC.Items(0).SubItems(3).Text)
    End Sub

    ''' <summary>
    ''' Sets the words option, the operation, the word size, the address and the word count. The
    ''' count defaults to one word.
    ''' </summary>
    Private Sub Words(ByVal operation As String, ByVal bits16 As Boolean, ByVal address As String, Optional ByVal count As String = "1")
        w.tc1.SelectedTab = w.TabPage3
        w.optWords.Checked = True
        w.cmbReadWrite.Text = operation
        w.chk16Bit.Checked = bits16
        w.txtWordAddr.Text = address
        w.cmbNmbrWords.Text = count
    End Sub

    <Fact>
    Public Sub Read_words_shows_the_user_memory()
        Connect()
        Words("single read words", False, "2", "2")
        Click(w.TabPage3, w.cmdReadWrite, 3)
        Assert.Contains("Sending: .00.06.10.22.00.02", Log())
        Assert.Contains(".00.0E.30.00.11.22.33.44.55.66.77.88.99.AA.BB.01.00.08.00.00.00.00.00.00.00.00", Log())
        ' The same address is read again with the enhanced read in 16-bit mode and a count of
        ' three.
        Words("enhanced read words", True, "2", "3")
        Click(w.TabPage3, w.cmdReadWrite, 3)
        Assert.Contains("Sending: .00.06.4B.32.00.02", Log())
        Assert.Contains(".BB.01.00.06.00.00.00.00.00.00", Log())
    End Sub

    <Theory>
    <InlineData("single write words", False, "enhanced read words")>
    <InlineData("enhanced write words", True, "single read words")>
    Public Sub Written_words_read_back_at_the_same_address(ByVal write As String, ByVal bits16 As Boolean, ByVal read As String)
        Connect()
        ' Four hex bytes go to address 12, then the ASCII WXYZ to address 14. The read from 12
        ' covers both.
        Words(write, bits16, "12")
        w.chkWHex.Checked = True
        w.txtWData.Text = "A1.B2.C3.D4"
        Click(w.TabPage3, w.cmdReadWrite)
        Assert.Equal("00", w.txtRcvHStatus.Text)
        Words(write, bits16, "14")
        w.chkWAscii.Checked = True
        w.txtWData.Text = "WXYZ"
        Click(w.TabPage3, w.cmdReadWrite)
        ' With 16-bit words, address 14 is four bytes after 12, so four words read 8 contiguous
        ' bytes. Otherwise address 14 lies 8 bytes on, and three words read 12 bytes with four
        ' zero bytes between.
        Words(read, bits16, "12", If(bits16, "4", "3"))
        Click(w.TabPage3, w.cmdReadWrite, 3)
        Dim expected As String = If(bits16, ".A1.B2.C3.D4.57.58.59.5A", ".A1.B2.C3.D4.00.00.00.00.57.58.59.5A")
        ' Hex of the byte count builds the length: 24 characters / 3 = 8 gives ".BB.01.00.08". 36
        ' / 3 = 12 gives Hex "C", so ".BB.01.00.0C".
        Assert.Contains(".BB.01.00.0" & Hex(expected.Length \ 3) & expected & vbNewLine, Log())
    End Sub

    <Fact>
    Public Sub Save_List_writes_the_EPC_rows_and_Clear_empties_the_lists()
        Connect()
        ' The TID read and the channel 3 scan fill both lists, so Clear must empty both.
        ReadWrite(w.optFix, "single read fixcode", 3)
        w.cmbChannel.Text = "3"
        ReadWrite(w.optSFix, "single read special fixcode", 4)
        PickFile("list.txt")
        w.bnSaveList.PerformClick()
        Dim lines = IO.File.ReadAllLines(dialogFile)
        ' The saved file has three lines. The second holds the first EPC row, tab-separated.
        Assert.Equal(3, lines.Length)
        Assert.Contains(vbTab & "30.00.11.22.33.44.55.66.77.88.99.AA.BB.03" & vbTab & ".30.00" & vbTab & "12 Byte" & vbTab & "OFF", lines(1))
        ' A file that another program holds open is not written, and the window says so.
        Using New IO.FileStream(dialogFile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            Messages.Clear()
            w.bnSaveList.PerformClick()
        End Using
        ' The save fails while the file is held with FileShare.None. The window reports a sharing
        ' violation.
        Assert.Contains(Messages, Function(m) m.StartsWith("Sharing violation"))
        w.bnClearList.PerformClick()
        Assert.Equal(0, w.lvEPC.Items.Count)
        Assert.Equal(0, w.ListViewTID.Items.Count)
    End Sub

    Private Sub Parameter2(ByVal opt As RadioButton, Optional ByVal replies As Integer = 2)
        w.tc1.SelectedTab = w.TabPage7
        opt.Checked = True
        ' The tab is selected before the option is set, and Click selects it again.
        Click(w.TabPage7, w.cmdFilterNumb, replies)
    End Sub

    <Fact>
    Public Sub Disable_filter_lets_every_tag_through_again()
        Connect()
        w.cmbChannel.Text = "3"
        w.tc1.SelectedTab = w.TabPage7
        w.rbSetfilter.Checked = True
        w.cmbFilterNo.Text = "01"
        w.cmbBank.Text = "UII/EPC"
        ' Filter 01 masks the EPC bank with BB.04. With filter mode on, a scan of channel 3 lists
        ' only the tag ending .BB.04.
        w.txtMaskdata.Text = "BB.04"
        Parameter2(w.rbSetfilter)
        w.rbfiltermodeON.Checked = True
        Parameter2(w.rbFiltermode)
        ReadWrite(w.optSFix, "single read special fixcode", 3)
        Assert.EndsWith(".BB.04", w.lvEPC.Items.Cast(Of ListViewItem)().Single().SubItems(1).Text)
        Click(w.TabPage3, w.cmdDisFilt)
        ' Disable filter sends .00.05.CB.06.00. After clearing the list, the same scan lists both
        ' tags again.
        Assert.Contains("Sending: .00.05.CB.06.00", Log())
        w.bnClearList.PerformClick()
        ReadWrite(w.optSFix, "single read special fixcode", 4)
        Assert.Equal(2, w.lvEPC.Items.Count)
    End Sub

    ''' <summary>On the Parameter -1- tab: ticks Change (after setting the value) and Transmit, then Read and Transmit.</summary>
    Private Function Parameter1(ByVal opt As RadioButton, ByVal change As RadioButton, ByVal read As RadioButton, ByVal setValue As Action) As String
        ' The value is set after Change is ticked and before Transmit. The read reply's data is
        ' returned.
        w.tc1.SelectedTab = w.TabPage4
        opt.Checked = True
        change.Checked = True
        setValue()
        Click(w.TabPage4, w.cmdAntenna1)
        read.Checked = True
        Click(w.TabPage4, w.cmdAntenna1)
        Return w.txtRcvHData.Text
    End Function

    <Fact>
    Public Sub Parameter_set_1_is_written_and_read_back()
        Connect()
        Assert.Equal(".00.01.56", Parameter1(w.optPolar, w.chkCPolar, w.chkRPolar, Sub() w.cmbPolar.Text = "V - Linear Vertical"))
        ' 7 is .07 and 12 is .0C in hex.
        Assert.Equal(".00.01.07", Parameter1(w.optTA, w.chkSTA, w.chkRTA, Sub() w.nudTA.Value = 7))
        Assert.Equal(".00.01.0C", Parameter1(w.optE5, w.chkSE5, w.chkRE5, Sub() w.nudSE5.Value = 12))
        Assert.Equal(".00.02.0A.0D", Parameter1(w.optDRM, w.chkSCD, w.chkRCD, Sub()
                                                                                  w.cmbDRM1.Text = "0A"
                                                                                  w.cmbDRM2.Text = "0D"
                                                                              End Sub))
        ' With the second box set to "none", only the first and third channels, 0A and 04, are
        ' read back.
        Assert.Equal(".00.02.0A.04", Parameter1(w.optDRM, w.chkSCD, w.chkRCD, Sub()
                                                                                  w.cmbDRM2.Text = "none"
                                                                                  w.cmbDRM3.Text = "04"
                                                                              End Sub))
        ' 300 is 12C in hex, read back as .01.2C.
        Assert.Equal(".00.02.01.2C", Parameter1(w.rbSM, w.chkSSM, w.chkRSM, Sub() w.nudSM.Value = 300))
        ' Two channels are ticked: 100 is .00.64 and 200 is .00.C8.
        Assert.Equal(".00.04.00.64.00.C8", Parameter1(w.optERP, w.chkCPower, w.chkRPower, Sub()
                                                                                            w.chkCTP2.Checked = True
                                                                                            w.cmbPTTrans1.Text = "100"
                                                                                            w.cmbPTTrans2.Text = "200"
                                                                                        End Sub))
        Assert.Equal(".00.02.00.04", Parameter1(w.rbRC, w.chkWRC, w.chkRRC, Sub() w.cmbRC.Text = "India"))
        w.rbMF.Checked = True
        ' The MF read reports 10 in all four boxes.
        Click(w.TabPage4, w.cmdAntenna1)
        Assert.Equal({"10", "10", "10", "10"}, {w.txtRcVMF1.Text, w.txtRcVMF2.Text, w.txtRcVMF3.Text, w.txtRcVMF4.Text})
    End Sub

    <Fact>
    Public Sub Parameter_set_2_is_written_and_read_back()
        Connect()
        w.tc1.SelectedTab = w.TabPage7
        w.rbSetfilter.Checked = True
        w.cmbFilterNo.Text = "02"
        w.cmbBank.Text = "UII/EPC"
        w.txtMaskdata.Text = "BB.04"
        Parameter2(w.rbSetfilter)
        ' Reading the filter list waits for six replies. Only the second filter, set above, shows
        ' data.
        Parameter2(w.rbFilterlist, 6)
        Assert.Equal({"", ".01.08.00.10.10.00.BB.04", ""}, {w.txtFL1.Text, w.txtFL2.Text, w.txtFL3.Text})
        w.rbfiltermodeOFF.Checked = True
        Parameter2(w.rbFiltermode)
        ' Filter mode off sends .CB.02.00.
        Assert.Contains("Sending: .00.05.CB.02.00", Log())
        w.rbPM.Checked = True
        w.chkWrPrtc.Checked = True
        w.cmbProtocolModeSelect.Text = "53 - Singleframe"
        Parameter2(w.rbPM)
        w.chkRdPrtc.Checked = True
        Parameter2(w.rbPM)
        Assert.Equal(".00.01.53", w.txtRcvHData.Text)
        w.rbIF.Checked = True
        w.rbWrIF.Checked = True
        w.cmbIF.Text = "01 - on"
        Parameter2(w.rbIF)
        w.rbRdIF.Checked = True
        Parameter2(w.rbIF)
        Assert.Equal(".00.01.01", w.txtRcvHData.Text)
        w.rbOM.Checked = True
        w.cmbOMOut.Text = "2"
        w.cmbOM.Text = "01 - Mode 1"
        Parameter2(w.rbOM)
        Assert.Contains("Sending: .00.05.B7.14.01", Log())
        Assert.Equal("00", w.txtRcvHStatus.Text)
    End Sub

    <Fact>
    Public Sub Read_all_parameters_fills_the_home_tab()
        Connect()
        w.tc1.SelectedTab = w.TabPage1
        ' Run alone waits only for the click to return; Received() is not counted here.
        Run(w.bnReadAllParam)
        Assert.Equal({".00.C8", ".03", ".02", ".03", ".00.00", ".FF", ".4D", ".04.07.0A.0D", ".52", ".00", ".00.01", ".00"},
                     {w.txtALLPT.Text, w.txtALLTA.Text, w.txtALLQW.Text, w.txtALLMB.Text, w.txtALLSM.Text, w.txtALLNT.Text,
                      w.txtALLQV.Text, w.txtALLCD.Text, w.txtALLAP.Text, w.txtALLE5.Text, w.txtALLRC.Text, w.txtALLIF.Text})
        ' A head that has gone away: the waits give up and the later sends report that they failed.
        rd.Dispose()
        Run(w.bnReadAllParam)
        Assert.Contains("Unable to send.", Log())
    End Sub

    Private Sub Export(ByVal name As String)
        w.tc1.SelectedTab = w.TabPage1
        PickFile(name)
        Run(w.bnwconf)
    End Sub

    <Fact>
    Public Sub Export_writes_the_parameters_into_an_xls_file()
        Connect()
        Export("config.xls")
        Dim sheet = CreateObject("Excel.Application").Workbooks.Open(dialogFile).Worksheets(1)
        ' B1 holds a "created: " stamp, and the picked cells hold the head's values; an empty B17
        ' reads back as "".
        Assert.StartsWith("created: ", CStr(sheet.Range("B1").Value))
        Assert.Equal({".00.C8", ".03", ".4D", ".04.07.0A.0D", ".00.01", "", ".6E.6E.6E.6E"},
                     {"B3", "B4", "B9", "B10", "B14", "B17", "B20"}.Select(Function(c) CStr(sheet.Range(c).Value)))
    End Sub

    <Fact>
    Public Sub Import_writes_an_exported_configuration_back()
        Connect()
        ' 12 and 9 are written first, so the exported workbook holds values that differ from the
        ' defaults.
        Parameter1(w.optE5, w.chkSE5, w.chkRE5, Sub() w.nudSE5.Value = 12)
        Parameter1(w.optTA, w.chkSTA, w.chkRTA, Sub() w.nudTA.Value = 9)
        Export("saved.xls")
        ' Yes answers the reset question; OK is restored before the import shows its message.
        Answer(DialogResult.Yes)
        Click(w.TabPage1, w.cmdReset)
        Answer(DialogResult.OK)
        PickFile("saved.xls")
        Run(w.bnimconf)
        ' The pump lets the import finish before Messages and the parameters are checked.
        Pump(500)
        Assert.Equal({"Make sure that the correct IDENTControl channel is selected before you continue to load the Import-File!"}, Messages)
        Run(w.bnReadAllParam)
        ' After the reset, only the import can have brought back 12 (.0C) and 9 (.09).
        Assert.Equal(".0C", w.txtALLE5.Text)
        Assert.Equal(".09", w.txtALLTA.Text)
        Assert.Equal(".4D", w.txtALLQV.Text)
    End Sub

    <Theory>
    <InlineData("1", "Green")>
    <InlineData("4", "Red")>
    Public Sub Check_lobe_shows_whether_a_tag_is_in_the_field(ByVal channel As String, ByVal colour As String)
        w.rbSingleFrm.Checked = True
        w.cmbChannel.Text = channel
        Connect()
        w.cmdLobe.PerformClick()
        Dim lobe = Application.OpenForms.OfType(Of frmLobe)().Single()
        ' The colour name from the inline data is turned into a Color. Channel 1 has a tag and
        ' goes green; channel 4 goes red.
        WaitUntil(Function() lobe.Panel1.BackColor = Drawing.Color.FromName(colour))
        lobe.Close()
        ' Closing sends one more telegram. CInt(channel) * 2 gives 2 or 8, so the reply awaited is
        ' .00.06.02.02.00.00 or .00.06.02.08.00.00.
        WaitUntil(Function() Log().Contains("Received: .00.06.02.0" & CInt(channel) * 2 & ".00.00"))
    End Sub

    <Fact>
    Public Sub RSSI_chart_of_a_selected_tag_is_started_stopped_saved_and_cleared()
        Connect()
        ReadWrite(w.optSFix, "single read special fixcode", 3)
        w.lvEPC.Items(0).Selected = True
        Click(w.TabPage3, w.cmdRSSI, 8)
        Assert.Same(w.TabPage5, w.tc1.SelectedTab)
        ' The sent telegram ends with the selected tag's EPC,
        ' 30.00.11.22.33.44.55.66.77.88.99.AA.BB.01.
        Assert.Contains("Sending: .00.18.CA.02.00.08.00.10.70.00.30.00.11.22.33.44.55.66.77.88.99.AA.BB.01", Log())
        ' Reflection reads the points collection's non-public Values list. It is the chart's own
        ' object, so the waits see points being added.
        Dim points = CType(w.Chart1.Series("RSSI-Value").Points.GetType().GetField("Values", flags).GetValue(w.Chart1.Series("RSSI-Value").Points), List(Of Double))
        w.cmdRSSIstart.PerformClick()
        WaitUntil(Function() points.Count >= 3)
        w.cmdRSSIstop.PerformClick()
        Assert.Equal(58.0, points.Last())
        Assert.Equal("Process stopped", w.txtResult.Text)
        Dim cycles As String = w.txtCycle.Text
        ' After stop, the cycle counter must not move during 1.5 s of pumping.
        Pump(1500)
        Assert.Equal(cycles, w.txtCycle.Text)
        PickFile("chart")
        w.cmdSaveChart.PerformClick()
        ' The folder was wiped in the constructor, so exactly one chart_*.jpg must exist.
        Assert.Single(IO.Directory.GetFiles(dir, "chart_*.jpg"))
        w.cmdClearChart.PerformClick()
        Assert.Empty(points)
        Assert.False(w.Chart1.Visible)
    End Sub

    <Fact>
    Public Sub Check_version_shows_the_version_and_the_connected_heads()
        Connect()
        w.cmbIP.Text = rd.WebHost
        Run(w.bnConnectedDev)
        Assert.Equal("RFID head stand-in Version 1.00  stand-in", w.txtVers.Text)
        Assert.Equal("Channel 2 UHF read/write head#1002", w.txtChn2.Text)
        Assert.Equal(Drawing.Color.Green, w.txtChn4.BackColor)
    End Sub

    <Fact>
    Public Sub Data_logging_shows_saves_and_auto_logs_the_heads_log()
        Connect()
        w.cmbIP.Text = rd.WebHost
        w.tc1.SelectedTab = w.TabPage6
        w.txtUserLogging.Text = "admin"
        w.txtPWLogging.Text = "wrong"
        w.cmdLogin.PerformClick()
        Assert.Equal({"Server not responding\n Invalid username or password"}, Messages)
        ' A failed login leaves the log list disabled.
        Assert.False(w.ListBox3.Enabled)
        w.txtPWLogging.Text = "admin"
        w.cmdLogin.PerformClick()
        Assert.Equal("Login successful!", Messages.Last())
        ' The lambda re-reads the list each call, so later checks see refreshed items.
        Dim lines = Function() w.ListBox3.Items.Cast(Of Object)().Select(Function(l) l.ToString()).ToList()
        w.cmdRefreshDataLog.PerformClick()
        Dim read As String = lines().Single(Function(l) l.Contains(" RX 00 0A BE 02 00 55 4D 42 00 00"))
        ' The log line must start with optional spaces, then four digits and a slash.
        Assert.Matches("^ *\d{4}/", read)
        PickFile("log.txt")
        w.cmdSaveLog.PerformClick()
        Assert.Contains(read, IO.File.ReadAllText(dialogFile))
        w.cmdRefreshDataLog.PerformClick()
        ' A second refresh with nothing new replaces the list with that single line.
        Assert.Equal({"No new data since last update!"}, lines())
        ' Quit sends .00.04.02.02. Its entry in the head's log, RX 00 04 02 02, is what auto
        ' refresh must pick up.
        Click(w.TabPage3, w.cmdQuit)
        ' CreateDirectory makes sure the Desktop folder exists. It returns the folder in both
        ' cases.
        Dim autolog As String = IO.Path.Combine(IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)).FullName, "Autolog.txt")
        w.tc1.SelectedTab = w.TabPage6
        w.chkAutoLog.Checked = True
        w.cmdAutoRefresh.PerformClick()
        WaitUntil(Function() lines().Any(Function(l) l.Contains(" RX 00 04 02 02")), 8)
        w.cmdAutoRefresh.PerformClick()
        Assert.Equal("Auto Refresh", w.cmdAutoRefresh.Text)
        ' The same line must appear in Autolog.txt, preceded by a line feed and followed by a
        ' newline.
        Assert.Contains(vbLf & lines().Single(Function(l) l.Contains(" RX 00 04 02 02")) & vbNewLine, IO.File.ReadAllText(autolog))
    End Sub

    <Fact>
    Public Sub Copy_data_copies_words_from_head_1_to_head_2()
        ' Head 2 is connected in single-frame, and head 1 is then switched to single-frame through
        ' a protocol-mode write.
        w.rbSingleFrm.Checked = True
        w.cmbChannel.Text = "2"
        Connect()
        w.cmbChannel.Text = "1"
        w.chkWrPrtc.Checked = True
        w.cmbProtocolModeSelect.Text = "53 - Singleframe"
        Parameter2(w.rbPM)
        ' Four hex bytes at word address 12 on head 1 are the data the copy must carry.
        Words("single write words", False, "12")
        w.chkWHex.Checked = True
        w.txtWData.Text = "A1.B2.C3.D4"
        Click(w.TabPage3, w.cmdReadWrite)
        w.tc1.SelectedTab = w.TabPage8
        w.txtTag1.Text = "80"
        w.txtTag2.Text = "81"
        Click(w.TabPage8, w.bnInitTags, 4)
        Assert.Contains("Sending: .00.06.04.04.38.31", Log())
        w.txtNmbrWords.Text = "1"
        w.txtWordAdd.Text = "12"
        ' The copy is run with Run alone. Both copy boxes must show the same four bytes.
        Run(w.bnCopyData)
        Assert.Equal(".A1.B2.C3.D4", w.txtCopy1.Text)
        Assert.Equal(w.txtCopy1.Text, w.txtCopy2.Text)
        Assert.Equal("Copy process successful", w.txtSuccessCopy.Text)
    End Sub

    Private Sub ClickLink(ByVal link As LinkLabel)
        ' OnLinkClicked is protected, so reflection raises LinkClicked with the label's first
        ' link, as a click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", flags).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Pump(100)
    End Sub

    <Fact>
    Public Sub Help_links_open_their_info_windows_and_boxes()
        Dim dialogs As New Dictionary(Of LinkLabel, Type) From {{w.lnkStatus, GetType(frmStatus)}, {w.lnkCommand, GetType(frmCommand)},
            {w.lnkDSend, GetType(frmValue)}, {w.lnkDRMChannel, GetType(frmDRM)}, {w.lnkDRM, GetType(frmChannel)}}
        For Each d In dialogs
            ClickLink(d.Key)
            ' Each of the five links must open a visible window of its paired type. They stay open
            ' until Dispose closes them.
            Assert.True(Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType() Is d.Value).Visible)
        Next
        For Each l In {w.lnkTAllowed, w.lnkEnhanced5, w.lnkHelp, w.lnkDisplayNT, w.lnkPM, w.lnkIF, w.lnkMemoryBnk, w.lnkAntennaPol, w.lnkqVal, w.lnkRC, w.lnkOM, w.lnkPTransmit}
            ClickLink(l)
        Next
        ' The twelve remaining links each show one message box. The last, lnkPTransmit, explains
        ' transmitting power.
        Assert.Equal(12, Messages.Count)
        Assert.StartsWith("Sets the transmitting power in mWerp", Messages.Last())
    End Sub

    <Fact>
    Public Sub Tooltips_switch_and_the_status_bar_shows_program_time_IP_and_connection()
        Assert.Equal("The command running on this channel is interrupted.", w.tipOne.GetToolTip(w.cmdQuit))
        w.chkTooltips.Checked = False
        Assert.False(w.tipOne.Active)
        w.chkTooltips.Checked = True
        Assert.True(w.tipOne.Active)
        Assert.Equal("RFID Supervisor 1.8.1", w.tsslblProgram.Text)
        Assert.True(Net.IPAddress.TryParse(w.tsslblIP.Text, Nothing))
        ' Before connecting, the status bar reports no connection and shows a parseable local IP.
        Assert.Equal("Connected: NO", w.tsslblStatus.Text)
        Connect()
        Assert.Equal(Drawing.Color.Green, w.tsslblStatus.BackColor)
        Dim shown As String = w.tsslblDate.Text
        ' The clock in the status bar must change within 3 s. Its time must lie within the last
        ' five seconds.
        WaitUntil(Function() w.tsslblDate.Text <> shown, 3)
        Assert.InRange(Date.Parse(w.tsslblDate.Text), Date.Now.AddSeconds(-5), Date.Now)
    End Sub
End Class
