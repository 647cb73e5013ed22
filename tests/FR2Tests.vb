''' <summary>
''' The jobs of the extended FR2 window, run as a user runs them: the launcher opens the window, it connects
''' to the reader stand-in on 127.0.0.1, and each job is clicked through and checked on what the window shows.
''' </summary>
Public Class FR2Tests

    ''' <summary>Opens FR2 from the launcher and connects it (single-frame answers the mode prompt with OK).</summary>
    Private Shared Function Open(ByVal r As Reader, Optional ByVal singleFrame As Boolean = False) As DynamicFormF190_FR2
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.Show()
        launcher.rbExtended.Checked = True
        launcher.rbF190FR2.Checked = True
        launcher.cmdVersion.PerformClick()
        ' Single() throws unless exactly one FR2 window is open, so every earlier test has to
        ' close its own window. Run does this in its Finally block.
        Dim w As DynamicFormF190_FR2 = Application.OpenForms.OfType(Of DynamicFormF190_FR2)().Single()
        w.cmbIP.Text = "127.0.0.1"
        w.txtPort.Text = CStr(r.Port)
        ' Both radio buttons are set explicitly so the window starts in the requested mode
        ' whatever state it was left in.
        w.rbSingleFrm.Checked = singleFrame
        w.rbMultiFrm.Checked = Not singleFrame
        ' The answer is set before the click because the protocol-mode prompt appears inside the
        ' cmdOpen handler when the chosen mode differs from the preset. With singleFrame True that
        ' prompt gets OK and the connect goes ahead.
        Answer(DialogResult.OK)
        w.cmdOpen.PerformClick()
        ' Open fails at once if the connect did not succeed, so a job never runs against a
        ' disconnected window.
        Assert.Equal("Connected : YES", w.tsslblStatus.Text)
        Return w
    End Function

    ''' <summary>Runs a job in a connected window, then closes the window and the launcher.</summary>
    Private Shared Sub Run(ByVal job As Action(Of DynamicFormF190_FR2, Reader), Optional ByVal singleFrame As Boolean = False)
        ' The Using block disposes the reader only after the Finally block has closed the window,
        ' so the window is not left holding a connection to a reader that is gone.
        Using r As New Reader()
            Dim w As DynamicFormF190_FR2 = Open(r, singleFrame)
            Try
                job(w, r)
            Finally
                ' An OK answer is set here too, as Open does before connecting, so a dialog shown
                ' during the shutdown steps below has an answer.
                Answer(DialogResult.OK)
                ' Both timers are switched off before Close so that neither fires against a
                ' closing window or a disposed reader.
                w.tmrRSSI.Enabled = False
                w.tmrDataLogging.Enabled = False
                w.Close()
                ' Closing the launcher as well leaves no forms open, which the Single() call in
                ' the next test's Open depends on.
                supervisor.My.MyProject.Forms.FormMain.Close()
                Pump(100)
            End Try
        End Using
    End Sub

    ''' <summary>Clicks and waits until the monitor shows the given number of further received frames.</summary>
    Private Shared Sub Click(ByVal w As DynamicFormF190_FR2, ByVal b As Button, Optional ByVal frames As Integer = 2)
        ' The count is taken before the click, so the wait targets only frames caused by this
        ' click. For example, with 4 received entries and frames 3, the wait ends once the monitor
        ' shows 7.
        Dim n As Integer = Received(w)
        b.PerformClick()
        WaitUntil(Function() Received(w) >= n + frames)
        ' The short pump gives the handlers time to fill the header and data boxes after the last
        ' frame appears in the monitor text.
        Pump(50)
    End Sub

    ''' <summary>
    ''' Counts how many received frames the monitor text shows; Click and several tests compare this
    ''' count before and after an action.
    ''' </summary>
    Private Shared Function Received(ByVal w As DynamicFormF190_FR2) As Integer
        ' Each "Received:" is 9 characters, so removing every occurrence shortens the text by 9
        ' per frame. For example, two occurrences cut the length by 18, and 18 \ 9 gives 2.
        Return (w.txtAnzeige.Text.Length - w.txtAnzeige.Text.Replace("Received:", "").Length) \ 9
    End Function

    ''' <summary>
    ''' Builds a unique path in the temp folder; GUID format "N" is 32 hex digits without hyphens.
    ''' The extension may be empty, as it is where the result is used as a folder name or a chart
    ''' base name.
    ''' </summary>
    Private Shared Function TempFile(ByVal ext As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "fr2_" & Guid.NewGuid().ToString("N") & ext)
    End Function

    <Fact>
    Public Sub Connect_checks_the_protocol_and_keeps_the_IP_history()
        ' The IP history is emptied first, so the Contains check after closing shows that this
        ' connect added 127.0.0.1.
        supervisor.My.Settings.IP.Clear()
        Using r As New Reader()
            Dim w As DynamicFormF190_FR2 = Open(r, True)
            ' SingleOrDefault gives Nothing when there is no message, so Contains then fails. This
            ' asserts that exactly one prompt, the mode-mismatch one, was shown while connecting
            ' in single-frame mode.
            Assert.Contains("Selected protocol mode differs from preset!", Messages.SingleOrDefault())
            Assert.Equal("User Memory", w.txtcurrentBank.Text)
            Assert.True(w.cmdReadWrite.Enabled AndAlso w.gbxaTransponder.Enabled)
            Assert.Equal("Disconnect", w.cmdOpen.Text)
            ' The same button now reads Disconnect, so this click disconnects and the next click
            ' reconnects.
            w.cmdOpen.PerformClick()
            Assert.Equal("Connected : NO", w.tsslblStatus.Text)
            Assert.False(w.cmdReadWrite.Enabled)
            Answer(DialogResult.OK)
            w.cmdOpen.PerformClick()
            Assert.Empty(Messages)
            Assert.Equal("Connected : YES", w.tsslblStatus.Text)
            ' The history is checked only after Close, so this asserts that the IP is stored by
            ' the time the window is gone.
            w.Close()
            Pump(100)
            Assert.Contains("127.0.0.1", supervisor.My.Settings.IP.Cast(Of String)())
            Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
            ' A new window is opened from the launcher to show that its IP list is loaded from the
            ' saved history.
            launcher.cmdVersion.PerformClick()
            w = Application.OpenForms.OfType(Of DynamicFormF190_FR2)().Single()
            Assert.Contains("127.0.0.1", w.cmbIP.Items.Cast(Of String)())
            w.Close()
            launcher.Close()
            Pump(100)
        End Using
    End Sub

    ''' <summary>
    ''' Tests that the monitor writes its text to a log file and that Clear empties the monitor.
    ''' </summary>
    <Fact>
    Public Sub Monitor_writes_the_log_file_and_clears()
        Run(Sub(w, r)
                Dim file As String = TempFile(".txt")
                ' The path is handed over before cmdLog is clicked, because the file dialog is
                ' shown during the click.
                PickFile(file)
                w.cmdLog.PerformClick()
                Assert.Contains("Initialization complete", IO.File.ReadAllText(file))
                IO.File.Delete(file)
                w.cmdClear.PerformClick()
                Assert.Equal("", w.txtAnzeige.Text)
                ' Waits for the status-bar date to show the current year, which shows the clock
                ' label is being updated while connected.
                WaitUntil(Function() w.tsslblDate.Text.Contains(Date.Now.Year.ToString()))
            End Sub)
    End Sub

    <Fact>
    Public Sub Direct_telegram_is_sent_and_a_wrong_length_refused()
        Run(Sub(w, r)
                ' The first two bytes give the telegram length: .00.0A is 10, which matches the
                ' ten bytes typed, so this telegram is sent.
                w.txtManual.Text = ".00.0A.BE.02.00.55.51.56.00.00"
                Click(w, w.cmdManual)
                ' The reader answers with data .00.01.4D, which is one byte, 4D; the protocol-mode
                ' combo elsewhere labels 4D as Multiframe.
                Assert.Equal(".00.01.4D", w.txtRcvHData.Text)
                Dim n As Integer = Received(w)
                ' The same telegram now claims .00.0B, which is 11 bytes, but holds only 10, so
                ' the window must refuse it.
                w.txtManual.Text = ".00.0B.BE.02.00.55.51.56.00.00"
                ' PerformClick is used here instead of Click because no answer is expected, and
                ' the Click helper would wait for frames that do not come.
                w.cmdManual.PerformClick()
                Assert.Contains("Incorrect telegram", Messages.Single())
                ' After the pump, an unchanged received count shows that the refused telegram drew
                ' no reply.
                Pump(200)
                Assert.Equal(n, Received(w))
            End Sub)
    End Sub

    <Fact>
    Public Sub Reset_to_default_sets_multiframe_again()
        Run(Sub(w, r)
                ' Yes answers the reset confirmation. The window was opened single-frame, and the
                ' manual telegram afterwards reads back 4D, the multiframe value.
                Answer(DialogResult.Yes)
                Click(w, w.cmdReset)
                Assert.Equal("BF", w.txtRcvHCmd.Text)
                Assert.Equal("00", w.txtRcvHStatus.Text)
                w.txtManual.Text = ".00.0A.BE.02.00.55.51.56.00.00"
                Click(w, w.cmdManual)
                Assert.Equal(".00.01.4D", w.txtRcvHData.Text)
            End Sub, True)
    End Sub

    <Fact>
    Public Sub Transponder_settings_are_written_and_read_back()
        ' Each transponder setting is written, then switched to read, and the one-byte value read
        ' back is checked in data of the form .00.01.xx.
        Run(Sub(w, r)
                w.tc1.SelectedTab = w.TabPage2
                w.rbctag.Checked = True
                w.cmbTags.Text = "80"
                Click(w, w.cmdCTag)
                Assert.Equal("04", w.txtRcvHCmd.Text)
                Assert.Equal("00", w.txtRcvHStatus.Text)
                w.rbqval.Checked = True
                w.rbwriteqval.Checked = True
                w.nudQW.Value = 5
                Click(w, w.cmdCTag)
                w.rbreadqval.Checked = True
                Click(w, w.cmdCTag)
                ' Quality value 5, written just before, comes back as .00.01.05.
                Assert.Equal(".00.01.05", w.txtRcvHData.Text)
                w.rbmemb.Checked = True
                w.rbwriteMemb.Checked = True
                ' Only the text after "1 - " appears as the current bank below, and the read-back
                ' byte is 01.
                w.cmbmemb.Text = "1 - UII/EPC"
                Click(w, w.cmdCTag)
                Assert.Equal("UII/EPC", w.txtcurrentBank.Text)
                w.rbreadMemb.Checked = True
                Click(w, w.cmdCTag)
                Assert.Equal(".00.01.01", w.txtRcvHData.Text)
                w.rbNumbTag.Checked = True
                w.rbWrNT.Checked = True
                w.nudNT.Value = 7
                Click(w, w.cmdCTag)
                w.rbRdNT.Checked = True
                Click(w, w.cmdCTag)
                Assert.Equal(".00.01.07", w.txtRcvHData.Text)
                w.rbMD.Checked = True
                ' The OK answer is set before this click because the result is shown as a message
                ' box.
                Answer(DialogResult.OK)
                Click(w, w.cmdCTag)
                ' The message can appear after the frames are counted, so the test waits for it
                ' before checking its text.
                WaitUntil(Function() Messages.Count = 1)
                Assert.Equal("RSSI:58" & vbCrLf & "TXChan:4" & vbCrLf & "TXPower:200 mW", Messages(0))
            End Sub, True)
    End Sub

    <Fact>
    Public Sub Read_write_data_fills_the_lists_and_writes_the_tag()
        Run(Sub(w, r)
                w.tc1.SelectedTab = w.TabPage3
                w.optFix.Checked = True
                ' A fixcode read is waited on for 3 received frames, not the default 2; the same
                ' count is used for every read that fills a list.
                Click(w, w.cmdReadWrite, 3)
                ' The first TID row holds the ID in its main text and the chip name in column 1.
                Assert.Equal("Monza 4QT", w.ListViewTID.Items(0).SubItems(1).Text)
                Assert.StartsWith("E2.80.11.05", w.ListViewTID.Items(0).Text)
                w.optSFix.Checked = True
                Click(w, w.cmdReadWrite, 3)
                Assert.Equal(".30.00", w.lvEPC.Items(0).SubItems(2).Text)
                Assert.Equal("12 Byte", w.lvEPC.Items(0).SubItems(3).Text)
                w.cmbReadWrite.Text = "single write special fixcode"
                w.chkWHex.Checked = True
                ' Twelve bytes is the largest amount allowed; the error test expects a refusal
                ' when 13 are entered.
                w.txtWData.Text = "11.22.33.44.55.66.77.88.99.AA.BB.CC"
                Click(w, w.cmdReadWrite)
                Assert.Equal("00", w.txtRcvHStatus.Text)
                w.cmbReadWrite.Text = "single read special fixcode"
                Click(w, w.cmdReadWrite, 3)
                ' Items(1) is checked because the earlier special-fixcode read already filled row
                ' 0, so the re-read adds a second row holding the written bytes.
                Assert.Contains("99.AA.BB.CC", w.lvEPC.Items(1).SubItems(1).Text)
                Dim file As String = TempFile(".txt")
                PickFile(file)
                w.cmdSaveList.PerformClick()
                Assert.Contains("99.AA.BB.CC", IO.File.ReadAllText(file))
                IO.File.Delete(file)
                w.cmdClearList.PerformClick()
                ' The sum of both counts is zero only if both lists are empty.
                Assert.Equal(0, w.lvEPC.Items.Count + w.ListViewTID.Items.Count)
                Click(w, w.cmdDisFilt)
                Assert.Equal("CB", w.txtRcvHCmd.Text)
                Click(w, w.cmdQuit)
                Assert.Equal("02", w.txtRcvHCmd.Text)
                w.optWords.Checked = True
                w.cmbReadWrite.Text = "single write words"
                w.chkWAscii.Checked = True
                ' The ASCII "ABCD" written at word address 12 is sent as bytes 41 42 43 44.
                w.txtWordAddr.Text = "12"
                w.txtWData.Text = "ABCD"
                Click(w, w.cmdReadWrite)
                Assert.Equal("00", w.txtRcvHStatus.Text)
                w.cmbReadWrite.Text = "single read words"
                w.cmbNmbrWords.Text = "1"
                Click(w, w.cmdReadWrite, 3)
                ' The whole frame is checked. The length .00.1C is 28, and it counts the ten
                ' header bytes through .30.00, then the twelve written fixcode bytes, then
                ' .00.04.41.42.43.44. That last part is 4 bytes of data spelling ABCD.
                Assert.Contains("Received: .00.1C.10.12.00.00.00.0E.30.00.11.22.33.44.55.66.77.88.99.AA.BB.CC.00.04.41.42.43.44", w.txtAnzeige.Text)
            End Sub)
    End Sub

    ''' <summary>Ticks the write box and clicks, then the read box alone and clicks; returns the data read back.</summary>
    Private Shared Function WriteRead(ByVal w As DynamicFormF190_FR2, ByVal send As Button, ByVal write As ButtonBase, ByVal read As ButtonBase) As String
        ' Asserting both boxes are enabled checks that the option chosen before the call has
        ' unlocked this pair.
        Assert.True(write.Enabled AndAlso read.Enabled)
        ' Exactly one of the pair is ticked for each click, so the first send is a pure write and
        ' the second a pure read.
        SetChecked(write, True) : SetChecked(read, False)
        Click(w, send)
        Assert.Equal("00", w.txtRcvHStatus.Text)
        SetChecked(write, False) : SetChecked(read, True)
        Click(w, send)
        ' The data box holds the result of the read, so callers compare it with the value they
        ' wrote.
        Return w.txtRcvHData.Text
    End Function

    ''' <summary>
    ''' Some write/read pairs are check boxes and others radio buttons, so this takes ButtonBase and
    ''' sets Checked on whichever type it is.
    ''' </summary>
    Private Shared Sub SetChecked(ByVal b As ButtonBase, ByVal value As Boolean)
        ' Any other ButtonBase type reaches the RadioButton cast and throws an
        ' InvalidCastException.
        If TypeOf b Is CheckBox Then CType(b, CheckBox).Checked = value Else CType(b, RadioButton).Checked = value
    End Sub

    <Fact>
    Public Sub Reader_parameters_1_are_written_and_read_back()
        Run(Sub(w, r)
                w.tc1.SelectedTab = w.TabPage4
                w.optPolar.Checked = True
                w.cmbPolar.Text = "V - Linear Vertical"
                Assert.Equal(".00.01.56", WriteRead(w, w.cmdAntenna1, w.chkCPolar, w.chkRPolar))
                w.optPolar.Checked = False
                w.optTA.Checked = True
                w.nudTA.Value = 5
                Assert.Equal(".00.01.05", WriteRead(w, w.cmdAntenna1, w.chkSTA, w.chkRTA))
                w.optE5.Checked = True
                w.nudSE5.Value = 3
                Assert.Equal(".00.01.03", WriteRead(w, w.cmdAntenna1, w.chkSE5, w.chkRE5))
                w.optDRM.Checked = True
                w.cmbDRM1.Text = "01" : w.cmbDRM2.Text = "02" : w.cmbDRM3.Text = "0A"
                Assert.Equal(".00.03.01.02.0A", WriteRead(w, w.cmdAntenna1, w.chkSCD, w.chkRCD))
                w.cmbDRM2.Text = "none"
                ' With the middle value set to none it is left out, so the length drops from
                ' .00.03 to .00.02 and only 01 and 0A remain.
                Assert.Equal(".00.02.01.0A", WriteRead(w, w.cmdAntenna1, w.chkSCD, w.chkRCD))
                w.rbSM.Checked = True
                w.nudSM.Value = 300
                ' 300 is sent as the two bytes 01 2C, because 0x012C is 300.
                Assert.Equal(".00.02.01.2C", WriteRead(w, w.cmdAntenna1, w.chkSSM, w.chkRSM))
                w.optERP.Checked = True
                w.chkCTP1.Checked = True : w.chkCTP2.Checked = True
                w.cmbPTTrans1.Text = "100" : w.cmbPTTrans2.Text = "300"
                ' Both power values are two bytes each: 100 is 00 64 and 300 is 01 2C, giving a
                ' length of 4.
                Assert.Equal(".00.04.00.64.01.2C", WriteRead(w, w.cmdAntenna1, w.chkCPower, w.chkRPower))
                w.rbMF.Checked = True
                Click(w, w.cmdAntenna1)
                Assert.Equal("10", w.txtRcVMF1.Text)
                Assert.Equal("10", w.txtRcVMF4.Text)
                w.rbRC.Checked = True
                w.cmbRC.Text = "USA"
                ' The region codes are not compared against fixed bytes. The test only checks that
                ' USA and Europe read back differently.
                Dim usa As String = WriteRead(w, w.cmdAntenna1, w.chkWRC, w.chkRRC)
                w.cmbRC.Text = "Europe"
                Assert.NotEqual(usa, WriteRead(w, w.cmdAntenna1, w.chkWRC, w.chkRRC))
            End Sub)
    End Sub

    <Fact>
    Public Sub Reader_parameters_2_are_written_and_read_back()
        Run(Sub(w, r)
                w.tc1.SelectedTab = w.TabPage7
                w.rbSetfilter.Checked = True
                w.cmbFilterNo.Text = "01"
                w.cmbBank.Text = "UII/EPC"
                w.txtMaskdata.Text = "99.99"
                Click(w, w.cmdFilterNumb)
                Assert.Equal("00", w.txtRcvHStatus.Text)
                w.rbFilterlist.Checked = True
                ' Reading the filter list is waited on for 6 frames. The first entry holds the
                ' mask set above, and the second entry stays empty.
                Click(w, w.cmdFilterNumb, 6)
                Assert.Contains("99.99", w.txtFL1.Text)
                Assert.Equal("", w.txtFL2.Text)
                w.rbFiltermode.Checked = True
                w.rbfiltermodeON.Checked = True
                Click(w, w.cmdFilterNumb)
                w.tc1.SelectedTab = w.TabPage3
                w.optSFix.Checked = True
                Click(w, w.cmdReadWrite)
                ' With the filter mode on, the special-fixcode read is checked against
                ' .30.30.30.30.
                Assert.Equal(".30.30.30.30", w.txtRcvHData.Text)
                w.tc1.SelectedTab = w.TabPage7
                w.rbfiltermodeOFF.Checked = True
                Click(w, w.cmdFilterNumb)
                w.tc1.SelectedTab = w.TabPage3
                Click(w, w.cmdReadWrite, 3)
                ' With the filter off again, the read adds exactly one row to lvEPC.
                Assert.Equal(1, w.lvEPC.Items.Count)
                w.tc1.SelectedTab = w.TabPage7
                w.rbPM.Checked = True
                w.cmbProtocolModeSelect.Text = "53 - Singleframe"
                Assert.Equal(".00.01.53", WriteRead(w, w.cmdFilterNumb, w.chkWrPrtc, w.chkRdPrtc))
                ' The protocol mode is written back to 4D so the reader ends in multiframe mode,
                ' the mode Run opened the window in.
                w.cmbProtocolModeSelect.Text = "4D - Multiframe"
                Assert.Equal(".00.01.4D", WriteRead(w, w.cmdFilterNumb, w.chkWrPrtc, w.chkRdPrtc))
                w.rbIF.Checked = True
                w.cmbIF.Text = "01 - on"
                ' rbWrIF and rbRdIF are radio buttons, which is why WriteRead accepts ButtonBase.
                Assert.Equal(".00.01.01", WriteRead(w, w.cmdFilterNumb, w.rbWrIF, w.rbRdIF))
                w.rbOM.Checked = True
                w.cmbOMOut.Text = "1"
                w.cmbOM.Text = "01 - Mode 1"
                Click(w, w.cmdFilterNumb)
                Assert.Equal("B7", w.txtRcvHCmd.Text)
                Assert.Equal("00", w.txtRcvHStatus.Text)
                w.rbNC.Checked = True
                w.nudNC.Value = 2
                Assert.Equal(".00.01.02", WriteRead(w, w.cmdFilterNumb, w.rbNCWrite, w.rbNCRead))
            End Sub)
    End Sub

    <Fact>
    Public Sub Read_all_parameters_fills_every_box()
        Run(Sub(w, r)
                ' Reading all parameters is waited on for 24 frames, and each box is then compared
                ' in the order of the two arrays. For example, .00.C8 is 200 and .4D is the
                ' multiframe mode.
                Click(w, w.cmdReadAllParam, 24)
                Assert.Equal({".00.C8", ".03", ".02", ".03", ".00.00", ".FF", ".4D", ".04.07.0A.0D", ".52", ".00", ".00.01", ".00"},
                             {w.txtALLPT.Text, w.txtALLTA.Text, w.txtALLQW.Text, w.txtALLMB.Text, w.txtALLSM.Text, w.txtALLNT.Text,
                              w.txtALLQV.Text, w.txtALLCD.Text, w.txtALLAP.Text, w.txtALLE5.Text, w.txtALLRC.Text, w.txtALLIF.Text})
                ' A head that has gone away: the waits give up and the later sends report that they failed.
                r.Dispose()
                ' PerformClick is used because the reader is gone and no frames will arrive for
                ' Click to wait on.
                w.cmdReadAllParam.PerformClick()
                Assert.Contains("Unable to send.", w.txtAnzeige.Text)
            End Sub)
    End Sub

    ''' <summary>Writes tries allowed on Parameter -1-, or reads it when n is 0; returns the data shown.</summary>
    Private Shared Function Tries(ByVal w As DynamicFormF190_FR2, ByVal n As Integer) As String
        ' Sets up a tries-allowed write or read on Parameter -1- and returns to TabPage1
        ' afterwards. For example, Tries(w, 9) writes 9, and Tries(w, 0) reads it back as
        ' .00.01.09.
        w.tc1.SelectedTab = w.TabPage4
        w.optTA.Checked = True
        ' The spinner is only set when writing, so a read leaves it as it was.
        If n > 0 Then w.nudTA.Value = n
        w.chkSTA.Checked = n > 0
        w.chkRTA.Checked = n = 0
        Click(w, w.cmdAntenna1)
        w.tc1.SelectedTab = w.TabPage1
        Return w.txtRcvHData.Text
    End Function

    ''' <summary>
    ''' Exports the configuration to a new temp .xls file and returns its path.
    ''' </summary>
    Private Shared Function Export(ByVal w As DynamicFormF190_FR2) As String
        Dim file As String = TempFile(".xls")
        PickFile(file)
        ' The export reads the configuration with 32 frames before writing the file.
        Click(w, w.cmdwconf, 32)
        ' The file is waited for separately because the frames can appear in the monitor before
        ' the file exists.
        WaitUntil(Function() IO.File.Exists(file))
        Return file
    End Function

    <Fact>
    Public Sub Export_writes_the_configuration_to_xls()
        Run(Sub(w, r)
                Tries(w, 9)
                Dim file As String = Export(w)
                ' The sheet is opened through Excel by late binding; A4 holds the tries-allowed
                ' label, and B4 holds the 9 written just before the export.
                Dim sheet As Object = CreateObject("Excel.Application").Workbooks.Open(file).Worksheets(1)
                Assert.Equal("tries-allowed -TA:", sheet.Range("A4").Value)
                Assert.Equal({".00.C8", ".09", ".4D", ".6E.6E.6E.6E"}, {sheet.Range("B3").Value, sheet.Range("B4").Value, sheet.Range("B9").Value, sheet.Range("B20").Value})
                IO.File.Delete(file)
            End Sub)
    End Sub

    <Fact>
    Public Sub Import_writes_the_configuration_back()
        Run(Sub(w, r)
                Tries(w, 9)
                Dim file As String = Export(w)
                ' The value is changed to 4 after exporting, so reading back 9 below can only come
                ' from the import.
                Tries(w, 4)
                PickFile(file)
                Answer(DialogResult.OK)
                Click(w, w.cmdimconf, 22)
                ' The import shows one confirmation message naming the IDENTControl channel, which
                ' the OK set above answers.
                Assert.Contains("Make sure that the correct IDENTControl channel", Messages.Single())
                Assert.Equal(".00.01.09", Tries(w, 0))
                IO.File.Delete(file)
            End Sub)
    End Sub

    <Fact>
    Public Sub RSSI_chart_plots_the_selected_tag()
        Run(Sub(w, r)
                w.tc1.SelectedTab = w.TabPage3
                w.optSFix.Checked = True
                Click(w, w.cmdReadWrite, 3)
                ' A row is selected first because cmdRSSI refuses to run without a selected tag,
                ' as the input-error test expects.
                w.lvEPC.Items(0).Selected = True
                Answer(DialogResult.OK)
                Click(w, w.cmdRSSI, 10)
                Assert.Same(w.TabPage5, w.tc1.SelectedTab)
                w.cmdRSSIstart.PerformClick()
                ' The point values are read by reflection from the non-public Values field of the
                ' series points. The same list object is kept, so the waits and the Empty check
                ' below see its current contents.
                Dim points As List(Of Double) = w.Chart1.Series("RSSI-Value").Points.GetType().GetField("Values", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w.Chart1.Series("RSSI-Value").Points)
                ' 58 is the RSSI value the reader reports, the same one shown in the transponder
                ' test's message.
                WaitUntil(Function() points.Contains(58))
                w.cmdRSSIstop.PerformClick()
                Assert.Equal("Process stopped", w.txtResult.Text)
                ' Once stopped, the cycle box shows the number of plotted points.
                Assert.Equal(CStr(points.Count), w.txtCycle.Text)
                Dim file As String = TempFile("")
                PickFile(file)
                w.cmdSaveChart.PerformClick()
                ' The chart is saved under the chosen base name plus "_" and a suffix with the
                ' .jpg extension, so the test searches by pattern and requires exactly one match.
                Dim saved As String() = IO.Directory.GetFiles(IO.Path.GetDirectoryName(file), IO.Path.GetFileName(file) & "_*.jpg")
                Assert.True(New IO.FileInfo(saved.Single()).Length > 0)
                IO.File.Delete(saved(0))
                w.cmdClearChart.PerformClick()
                Assert.Empty(points)
                Assert.False(w.Chart1.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub Data_logging_logs_in_shows_saves_and_auto_logs_the_head_log()
        Run(Sub(w, r)
                ' The data-logging login goes to the reader's web host, not to 127.0.0.1.
                w.cmbIP.Text = r.WebHost
                w.tc1.SelectedTab = w.TabPage6
                w.txtUserLogging.Text = "admin"
                w.txtPWLogging.Text = "wrong"
                w.cmdLogin.PerformClick()
                Assert.Contains("Invalid username or password", Messages.Single())
                ' After a failed login the log list stays disabled.
                Assert.False(w.ListBox3.Enabled)
                w.txtPWLogging.Text = "admin"
                Answer(DialogResult.OK)
                w.cmdLogin.PerformClick()
                Assert.Equal("Login successful!", Messages.Single())
                w.cmdRefreshDataLog.PerformClick()
                Assert.Contains(w.ListBox3.Items.Cast(Of Object)(), Function(i) i.ToString().Contains("RX 00 0A BE 02 00 55 51 56"))
                ' No log entry may start with a line feed.
                Assert.DoesNotContain(w.ListBox3.Items.Cast(Of Object)(), Function(i) i.ToString().StartsWith(vbLf))
                Dim file As String = TempFile(".txt")
                PickFile(file)
                w.cmdSaveLog.PerformClick()
                Assert.Contains("RX 00 0A BE 02 00 55 51 56", IO.File.ReadAllText(file))
                IO.File.Delete(file)
                Dim desktop As String = TempFile("")
                IO.Directory.CreateDirectory(desktop)
                ' XDG_DESKTOP_DIR is pointed at a fresh temp folder so that the auto log,
                ' Autolog.txt, is written there; it is cleared at the end of the job.
                Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
                w.chkAutoLog.Checked = True
                w.txtRefresh.Text = "300"
                w.cmdAutoRefresh.PerformClick()
                Assert.Equal("Refreshing...", w.cmdAutoRefresh.Text)
                w.tc1.SelectedTab = w.TabPage1
                w.txtManual.Text = ".00.04.02.04"
                Click(w, w.cmdManual)
                Dim autolog As String = IO.Path.Combine(desktop, "Autolog.txt")
                ' The manual telegram sent while auto refresh runs must reach Autolog.txt, which
                ' shows that refreshes append new head-log lines.
                WaitUntil(Function() IO.File.Exists(autolog) AndAlso IO.File.ReadAllText(autolog).Contains("RX 00 04 02 04"))
                w.tc1.SelectedTab = w.TabPage6
                ' A second click stops auto refresh, restores the button text and turns off the
                ' logging timer.
                w.cmdAutoRefresh.PerformClick()
                Assert.Equal("Auto Refresh", w.cmdAutoRefresh.Text)
                Assert.False(w.tmrDataLogging.Enabled)
                IO.Directory.Delete(desktop, True)
                Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
            End Sub)
    End Sub

    <Fact>
    Public Sub Check_version_shows_the_heads_from_the_web_page()
        Run(Sub(w, r)
                w.cmbIP.Text = r.WebHost
                w.bnConnectedDev.PerformClick()
                ' The version and channel boxes are filled from the web page on the reader's web
                ' host.
                Assert.StartsWith("RFID head stand-in Version 1.00", w.txtVers.Text)
                Assert.Equal("Channel 1 UHF read/write head#1001", w.txtChn1.Text)
                Assert.Equal(Drawing.Color.Green, w.txtChn4.BackColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub Init_tags_and_copy_data_from_head_1_to_head_2()
        Run(Sub(w, r)
                w.tc1.SelectedTab = w.TabPage3
                w.optWords.Checked = True
                w.cmbReadWrite.Text = "single write words"
                w.chkWHex.Checked = True
                w.txtWordAddr.Text = "0"
                w.txtWData.Text = "41.42.43.44"
                Click(w, w.cmdReadWrite)
                w.tc1.SelectedTab = w.TabPage7
                ' Channel 2 is set to single-frame mode, and channel 1 is selected again before
                ' the tag steps. The window itself was opened single-frame, as the last Run
                ' argument shows.
                w.cmbChannel.Text = "2"
                w.rbPM.Checked = True
                w.chkWrPrtc.Checked = True
                w.cmbProtocolModeSelect.Text = "53 - Singleframe"
                Click(w, w.cmdFilterNumb)
                w.cmbChannel.Text = "1"
                w.tc1.SelectedTab = w.TabPage8
                w.txtTag1.Text = "80"
                w.txtTag2.Text = "80"
                Click(w, w.cmdInitTags, 4)
                Assert.Equal({"04", "04", "00"}, {w.txtRcvHCmd.Text, w.txtRcvHChannel.Text, w.txtRcvHStatus.Text})
                w.txtWordAdd.Text = "00"
                w.txtNmbrWords.Text = "1"
                ' The copy is waited on for 6 frames, and head 2's box must then show the bytes
                ' written to head 1.
                Click(w, w.cmdCopyData, 6)
                Assert.Equal(".41.42.43.44", w.txtCopy2.Text)
                Assert.Equal("Copy process successful", w.txtSuccessCopy.Text)
            End Sub, True)
    End Sub

    <Fact>
    Public Sub Check_lobe_shows_a_tag_in_the_field()
        Run(Sub(w, r)
                w.cmdLobe.PerformClick()
                Dim lobe As frmLobe = Application.OpenForms.OfType(Of frmLobe)().Single()
                ' The lobe check runs on its own once frmLobe opens, so the test waits for a
                ' specific received frame instead of clicking.
                WaitUntil(Function() w.txtAnzeige.Text.Contains("Received: .00.14.71.02.00.00.30.00.11.22"))
                Pump(50)
                Assert.Equal(Drawing.Color.LimeGreen, lobe.Panel1.BackColor)
                Dim n As Integer = Received(w)
                lobe.Close()
                ' Closing the lobe form sends one more exchange, which shows 2 more received
                ' entries, and the last command shown is 02.
                WaitUntil(Function() Received(w) = n + 2)
                Assert.Equal("02", w.txtRcvHCmd.Text)
            End Sub, True)
    End Sub

    Private Shared Sub ClickLink(ByVal l As LinkLabel)
        ' OnLinkClicked is protected, so it is called by reflection with the label's first link,
        ' which raises LinkClicked as a user click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
        Pump(50)
    End Sub

    <Fact>
    Public Sub Help_links_open_their_dialogs_and_tooltips_switch()
        Run(Sub(w, r)
                ' Each of these 12 links shows one help message, so the messages line up with the
                ' array: index 0 comes from lnkTAllowed and index 11 from lnkOM.
                Dim boxes As LinkLabel() = {w.lnkTAllowed, w.lnkEnhanced5, w.lnkPTransmit, w.lnkHelp, w.lnkDisplayNT, w.lnkPM, w.lnkIF, w.lnkMemoryBnk, w.lnkAntennaPol, w.lnkqVal, w.lnkRC, w.lnkOM}
                For Each l In boxes
                    ClickLink(l)
                Next
                Assert.Equal(boxes.Length, Messages.Count)
                Assert.StartsWith("Sets the permitted number", Messages(0))
                Assert.StartsWith("Tun on/off voltage", Messages(11))
                ' These three links open forms, not messages, and the forms are then found among
                ' the open forms.
                ClickLink(w.lnkCommand)
                ClickLink(w.lnkStatus)
                ClickLink(w.lnkDSend)
                Dim cmd As frmCommand = Application.OpenForms.OfType(Of frmCommand)().Single()
                Dim stat As frmStatus = Application.OpenForms.OfType(Of frmStatus)().Single()
                Dim value As frmValue = Application.OpenForms.OfType(Of frmValue)().Single()
                Assert.Equal("single read fixcode", cmd.dgvCommand.Rows(0).Cells(2).Value)
                Assert.True(stat.dgvStatus.Rows.Count > 10)
                Assert.Contains(".00.04.02.02 - quit command", CStr(value.dgvInfo.Rows(0).Cells(1).Value))
                cmd.Close() : stat.Close() : value.Close()
                ' Switching the check box off and on toggles the tooltip component's Active flag.
                w.chkTooltips.Checked = False
                Assert.False(w.tipOne.Active)
                w.chkTooltips.Checked = True
                Assert.True(w.tipOne.Active)
                Assert.Equal("Enter used tag-type in front of Head1.", w.tipOne.GetToolTip(w.txtTag1))
            End Sub)
    End Sub

    ''' <summary>
    ''' Tests failed or cancelled connects, then a working connect, with the launcher and window
    ''' opened by hand instead of through Open.
    ''' </summary>
    <Fact>
    Public Sub Errors_connect_refused_or_cancelled_leaves_the_window_disconnected_and_the_next_click_connects()
        Dim launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
        launcher.Show()
        launcher.rbExtended.Checked = True
        launcher.rbF190FR2.Checked = True
        launcher.cmdVersion.PerformClick()
        Dim w As DynamicFormF190_FR2 = Application.OpenForms.OfType(Of DynamicFormF190_FR2)().Single()
        w.cmbIP.Text = "127.0.0.1"
        ' The port comes from FreePort, and the assertions below expect the connect to it to fail.
        w.txtPort.Text = CStr(FreePort())
        Answer(DialogResult.OK)
        w.cmdOpen.PerformClick()
        Assert.Equal("Unable to connect!", Messages.Single())
        Assert.Contains("Connection failed.", w.txtAnzeige.Text)
        ' After a failed connect the address fields stay editable, and the read/write controls
        ' stay disabled.
        Assert.True(w.cmbIP.Enabled AndAlso w.txtPort.Enabled)
        Assert.False(w.cmdReadWrite.Enabled)
        Using r As New Reader()
            w.txtPort.Text = CStr(r.Port)
            w.rbSingleFrm.Checked = True
            ' Cancel answers the single-frame mode prompt, which aborts the connect; the next
            ' click, answered with OK, connects.
            Answer(DialogResult.Cancel)
            w.cmdOpen.PerformClick()
            Assert.Contains("Connection establishment aborted", w.txtAnzeige.Text)
            Assert.False(w.cmdReadWrite.Enabled)
            Answer(DialogResult.OK)
            w.cmdOpen.PerformClick()
            Assert.Equal("Connected : YES", w.tsslblStatus.Text)
            ' The window and launcher are closed by hand because Run's Finally block is not used
            ' here.
            w.Close()
            launcher.Close()
            Pump(100)
        End Using
    End Sub

    <Fact>
    Public Sub Errors_missing_or_wrong_input_is_refused_without_sending()
        Run(Sub(w, r)
                Dim n As Integer = Received(w)
                w.tc1.SelectedTab = w.TabPage3
                w.optWords.Checked = True
                w.cmbReadWrite.Text = "single write words"
                w.cmdReadWrite.PerformClick()
                w.optSFix.Checked = True
                w.cmbReadWrite.Text = "single write special fixcode"
                w.chkWAscii.Checked = True
                ' "THIRTEEN_CHAR" is 13 ASCII characters, one more than the 12-byte limit.
                w.txtWData.Text = "THIRTEEN_CHAR"
                w.cmdReadWrite.PerformClick()
                ' This click gives two messages: the multiframe/IF notice at index 2, then the
                ' missing-tag message at index 3. That is why six clicks give seven messages.
                w.cmdRSSI.PerformClick()
                w.tc1.SelectedTab = w.TabPage8
                w.txtWordAdd.Text = ""
                w.cmdCopyData.PerformClick()
                w.cmdInitTags.PerformClick()
                w.tc1.SelectedTab = w.TabPage6
                w.cmdLogin.PerformClick()
                Assert.StartsWith("Multiframe-Mode and parameter 'IF'", Messages(2))
                ' Where with an index skips only message 2, which is checked separately with
                ' StartsWith; the other six must match in order.
                Assert.Equal({"Please select coding of entered data", "Entered data must not exceed 12 Byte length", "Please select a Tag from list first!",
                              "Please enter WordAddress and Number of Words to read!", "Please enter TagType!", "Enter User and password!"},
                             Messages.Where(Function(m, i) i <> 2))
                ' The pump gives any stray send time to draw a reply before the count is compared.
                Pump(200)
                Assert.Equal(n, Received(w))
            End Sub)
    End Sub
End Class
