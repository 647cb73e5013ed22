''' <summary>
''' The launcher's and the standard window's jobs, run through the window as the launcher opens it, against the
''' reader stand-in (channel 1 holds one tag; the head answers each telegram with FF and then its result).
''' </summary>
Public Class StandardTests
    Implements IDisposable
    Private ReadOnly r As New Reader()
    Private ReadOnly launcher As FormMain = supervisor.My.MyProject.Forms.FormMain
    Private w As StandardForm_RFID

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the launcher shown in
    ''' standard mode and exactly one standard window already open in w.
    ''' </summary>
    Public Sub New()
        Answer(DialogResult.OK)
        launcher.Show()
        launcher.rbStandard.Checked = True
        ' With rbStandard checked, Start's click on cmdVersion is what opens the StandardForm_RFID
        ' that w holds.
        w = Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot launcher).ToList()
            f.Close()
        Next
        launcher.Close()
        Pump(100)
        r.Dispose()
    End Sub

    ''' <summary>
    ''' Single fails the test if the click opened no window or more than one, so it also proves that
    ''' any earlier window was closed.
    ''' </summary>
    Private Function Start() As StandardForm_RFID
        launcher.cmdVersion.PerformClick()
        Pump(100)
        Return Application.OpenForms.OfType(Of StandardForm_RFID)().Single()
    End Function

    Private Sub Connect(Optional ByVal port As Integer = 0)
        w.cmbIP.Text = "127.0.0.1"
        w.txtPort.Text = CStr(If(port = 0, r.Port, port))
        w.cmdOpen.PerformClick()
    End Sub

    ''' <summary>Chooses the operation and fills its fields as a user does.</summary>
    Private Sub Choose(ByVal op As String, Optional ByVal p1 As String = "", Optional ByVal p2 As String = "", Optional ByVal data As String = Nothing, Optional ByVal hex As Boolean = True)
        ' This relies on cmbOperation2's items changing with the group chosen in cmbOperation1.
        ' The loop stops at the first group whose list holds op, leaving that group selected.
        For Each g In w.cmbOperation1.Items
            w.cmbOperation1.SelectedItem = g
            If w.cmbOperation2.Items.Contains(op) Then Exit For
        Next
        w.cmbOperation2.SelectedItem = op
        ' Only what the chosen operation enables can be filled in.
        For Each p In {New With {.c = w.cmbParam1, .v = p1}, New With {.c = w.cmbParam2, .v = p2}}
            Assert.True(p.v = "" OrElse p.c.Enabled, "field disabled")
            ' A value already in the list, such as a tag type, is selected; any other value, such
            ' as a word count of "1", is typed.
            If p.c.Items.Contains(p.v) Then p.c.SelectedItem = p.v Else p.c.Text = p.v
        Next
        ' Nothing leaves the format buttons and txtParam3 untouched, while an empty string still
        ' requires them to be enabled.
        If data IsNot Nothing Then
            Dim format As RadioButton = If(hex, w.rbHex, w.rbASCII)
            Assert.True(format.Enabled, "format disabled")
            format.Checked = True
            Assert.True(w.txtParam3.Enabled, "data disabled")
            w.txtParam3.Text = data
        End If
    End Sub

    ''' <summary>Clicks the button and returns the monitor's new text once a reply "CMD.B3.ST" has arrived.</summary>
    Private Function Click(ByVal reply As String, Optional ByVal button As Button = Nothing) As String
        ' Only the text added after this point is searched, so an earlier reply with the same code
        ' cannot end the wait.
        Dim start As Integer = w.txtAnzeige.TextLength
        If button Is Nothing Then button = w.cmdSData
        button.PerformClick()
        ' For a reply of "01.02.0F", this waits until ".01.02.0F.00" appears.
        WaitUntil(Function() w.txtAnzeige.Text.Substring(start).Contains("." & reply & ".00"))
        Return w.txtAnzeige.Text.Substring(start)
    End Function

    Private Function Send(ByVal reply As String, ByVal op As String, Optional ByVal p1 As String = "", Optional ByVal p2 As String = "", Optional ByVal data As String = Nothing, Optional ByVal hex As Boolean = True) As String
        Choose(op, p1, p2, data, hex)
        Return Click(reply)
    End Function

    ''' <summary>
    ''' LinkLabel has no PerformClick, so its protected OnLinkClicked is invoked on the first link,
    ''' raising LinkClicked as a user's click would.
    ''' </summary>
    Private Sub ClickLink(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Pump(100)
    End Sub

    <Fact>
    Public Sub Launcher_opens_the_window_warns_while_it_is_open_and_asks_for_a_model()
        Assert.True(w.Visible)
        ' A second click while the window is open must only warn; it must not open a second
        ' window.
        launcher.cmdVersion.PerformClick()
        Pump(300)
        Assert.Equal({"Please close active RFID-Supervisor window!"}, Messages)
        w.Close()
        launcher.rbExtended.Checked = True
        ' In extended mode with no model chosen, the launcher asks for one and opens nothing, so
        ' only the launcher remains open.
        launcher.rbF190EU.Checked = False : launcher.rbF190FR1.Checked = False : launcher.rbF190FR2.Checked = False
        Messages.Clear()
        launcher.cmdVersion.PerformClick()
        Pump(300)
        Assert.Equal({"Please choose connected reading-head!"}, Messages)
        Assert.Single(Application.OpenForms.Cast(Of Form)())
    End Sub

    <Fact>
    Public Sub Connect_and_disconnect_and_a_port_where_nothing_listens()
        ' A first connect of the program: the library has no stream yet.
        GetType(RFID).GetField("Stream", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        ' FreePort gives a port where nothing listens, so the connect fails and the button keeps
        ' "Connect".
        Connect(FreePort())
        Assert.Contains("Connection failed.", w.txtAnzeige.Text)
        Assert.Equal("Connect", w.cmdOpen.Text)
        Connect()
        Assert.Contains("Connected" & vbCrLf, w.txtAnzeige.Text)
        Assert.Equal("Connected : YES", w.tsslblStatus.Text)
        Assert.Equal("Disconnect", w.cmdOpen.Text)
        Assert.True(w.gbxSendData.Enabled)
        ' Only a successful connect adds the address to the IP list.
        Assert.Equal({"127.0.0.1"}, w.cmbIP.Items.Cast(Of String)())
        w.cmdOpen.PerformClick()
        Assert.Contains("Connection closed.", w.txtAnzeige.Text)
        Assert.Equal("Connected : NO", w.tsslblStatus.Text)
        Assert.False(w.gbxSendData.Enabled)
    End Sub

    <Fact>
    Public Sub Reads_show_the_reply_decoded()
        Connect()
        Dim tid As String = ".00.0C.E2.80.11.05.20.00.00.00.00.00.00.01" & vbCrLf
        Dim epc As String = ".00.0E.30.00.11.22.33.44.55.66.77.88.99.AA.BB.01" & vbCrLf
        ' Each row holds the command, the reply code, the operation, two parameters and the
        ' expected monitor text.
        For Each c In {({"SF", "01.02.0F", "single read fixcode (SF)", "", "", tid}), ({"EF", "1D.02.0F", "enhanced read fixcode (EF)", "", "", tid}),
                       ({"SR", "10.12.0F", "single read words (SR)", "1", "0", ".00.04.00.00.00.00" & vbCrLf}),
                       ({"ER", "19.22.0F", "enhanced read words (ER)", "2", "1", ".00.08.00.00.00.00.00.00.00.00" & vbCrLf}),
                       ({"SS", "0A.62.0F", "single read special fixcode (SS)", "", "", epc}), ({"ES", "71.62.0F", "enhanced read special fixcode (ES)", "", "", epc}),
                       ({"IV", "BD.02.0F", "inventory (IV)", "", "", epc})}
            Assert.Contains(c(5), Send(c(1), c(2), c(3), c(4)))
            Assert.Equal(c(0), w.txtRcvCmd.Text)
            ' The head command field shows the reply code's first byte, e.g. "01" for SF.
            Assert.Equal(c(1).Substring(0, 2), w.txtRcvHCmd.Text)
            Assert.Equal("0A", w.txtRcvHWords.Text)
            Assert.Equal("10", w.txtRcvWord.Text)
            Assert.Equal("0F", w.txtRcvStatus.Text)
            ' txtRcvData shows "0001", and txtRcvHData shows the same four characters as hex: "0"
            ' is 30 and "1" is 31.
            Assert.Equal("0001", w.txtRcvData.Text)
            Assert.Equal(".30.30.30.31", w.txtRcvHData.Text)
        Next
    End Sub

    <Fact>
    Public Sub Writes_read_back_in_ascii_and_hex()
        Connect()
        ' ASCII "ABCD" goes out as .41.42.43.44, and word address 12 as 0C. The length byte 0A
        ' counts all ten bytes of the telegram.
        Assert.Contains("Sending: .00.0A.40.12.00.0C.41.42.43.44", Send("40.12.00", "single write words (SW)", "1", "12", "ABCD", False))
        Assert.Contains(".00.04.41.42.43.44" & vbCrLf, Send("10.12.0F", "single read words (SR)", "1", "12"))
        Assert.Contains("Sending: .00.0A.1A.12.00.0D.11.22.33.44", Send("1A.12.00", "enhanced write words (EW)", "1", "13", ".11.22.33.44"))
        Assert.Contains(".00.04.11.22.33.44" & vbCrLf, Send("19.12.0F", "enhanced read words (ER)", "1", "13"))
        Send("AA.02.00", "fill datacarrier (S#)", "2", "14", "Z", False)
        ' Filling two words with "Z" reads back as eight bytes of 5A, four bytes per word,
        ' matching the four bytes that one word reads.
        Assert.Contains(".00.08.5A.5A.5A.5A.5A.5A.5A.5A" & vbCrLf, Send("10.22.0F", "single read words (SR)", "2", "14"))
        Send("47.12.00", "single write words with lock (SL)", "1", "3", ".0A.0B.0C.0D")
        Assert.Contains(".00.04.0A.0B.0C.0D" & vbCrLf, Send("10.12.0F", "single read words (SR)", "1", "3"))
        ' A second locked write to address 3 is answered with status 04 instead of 00.
        Send("47.12.04", "single write words with lock (SL)", "1", "3", ".01.02.03.04")
        Send("48.12.00", "enhanced write words with lock (EL)", "1", "4", "WXYZ", False)
        Assert.Contains(".00.04.57.58.59.5A" & vbCrLf, Send("10.12.0F", "single read words (SR)", "1", "4"))
        Send("6B.02.00", "initialize datacarrier (SI)")
        ' After the initialize, address 4, written just before, reads back as zeros.
        Assert.Contains(".00.04.00.00.00.00" & vbCrLf, Send("10.12.0F", "single read words (SR)", "1", "4"))
        Send("1F.52.00", "single write fixcode (SX)", "02", "", ".01.02.03.04.05")
        Assert.Contains(".00.05.01.02.03.04.05" & vbCrLf, Send("01.02.0F", "single read fixcode (SF)"))
        Send("24.72.00", "enhanced write fixcode (EX)", "50", "", "ABCDEFG", False)
        Assert.Contains(".00.07.41.42.43.44.45.46.47" & vbCrLf, Send("1D.02.0F", "enhanced read fixcode (EF)"))
        Send("0D.62.00", "single program special fixcode (SP)", "", "", ".30.00.AB.CD.EF.01")
        Assert.Contains(".00.06.30.00.AB.CD.EF.01" & vbCrLf, Send("0A.62.0F", "single read special fixcode (SS)"))
        ' With ten data bytes instead of six, the telegram's length becomes 10 and its second byte
        ' A2 instead of 62.
        Assert.Contains("Sending: .00.10.0D.A2.00.00.30.00.01.02.03.04.05.06.07.08" & vbCrLf, Send("0D.A2.00", "single program special fixcode (SP)", "", "", ".30.00.01.02.03.04.05.06.07.08"))
        Send("75.62.00", "enhanced program special fixcode (EP)", "", "", "ABCDEF", False)
        Assert.Contains(".00.06.41.42.43.44.45.46" & vbCrLf, Send("71.62.0F", "enhanced read special fixcode (ES)"))
        ' The tag ID code takes four bytes, given either as hex or as ASCII.
        Send("BC.42.00", "set tag ID code (TI)", "4", "", ".01.02.03.04")
        Send("BC.42.00", "set tag ID code (TI)", "4", "", "ABCD", False)
    End Sub

    <Fact>
    Public Sub Reader_and_password_settings_and_configuration_blocks()
        Connect()
        Send("04.02.00", "change tag (CT)", "02 - EM 4001 Unique, EM4102 (EM Microelectronic)")
        Send("02.02.00", "quit (QU)")
        Send("17.02.00", "configuration store (CS)", "1")
        Send("16.00.02", "reset (RS)")
        Send("9B.00.00", "set multiplexed mode (MM)", "1")
        Send("9C.10.00", "set triggermode (TM)", "0", "1")
        Send("AC.02.00", "command list (CL)", "1", "2")
        Send("18.02.00", "set password mode (PM)", "1")
        Send("42.02.00", "set password (PS)", "", "", "WXYZ", False)
        Send("41.02.00", "change password (PC)", "", "", ".57.58.59.5A.11.22.33.44")
        Send("41.02.04", "change password (PC)", "", "", ".57.58.59.5A.11.22.33.44")
        Send("12.02.00", "single write configuration (SC)", "5", "", ".01.02.03.04")
        ' The block written to configuration 5 is echoed in the get reply's data.
        Assert.Contains(".00.0A.61.02.00.00.01.02.03.04" & vbCrLf, Send("61.02.00", "single get configuration (SG)", "5"))
        Send("66.02.00", "enhanced write configuration (EC)", "6", "", "ABCD", False)
        Assert.Contains(".00.0A.68.02.00.00.41.42.43.44" & vbCrLf, Send("68.02.00", "enhanced get configuration (EG)", "6"))
    End Sub

    <Fact>
    Public Sub Direct_telegram_is_sent_or_refused_for_its_length()
        Connect()
        w.chkDSend.Checked = True
        ' In direct mode txtParam3 is the whole telegram; its length byte 04 matches the four
        ' bytes given, so it is sent.
        w.txtParam3.Text = ".00.04.01.02"
        Assert.Contains("Sending: .00.04.01.02", Click("01.02.0F"))
        ' Here the length byte says 05 while only four bytes are given, so the telegram is refused
        ' with a message.
        w.txtParam3.Text = ".00.05.01.02"
        w.cmdSData.PerformClick()
        Assert.Equal({"Incorrect telegram, check notation and length!"}, Messages)
    End Sub

    <Fact>
    Public Sub Quit_operation_and_lack_of_input()
        Connect()
        ' The quit button sends its telegram without any operation being chosen.
        Assert.Contains("Sending: .00.04.02.02", Click("02.02.00", w.cmdQuit))
        w.cmdSData.PerformClick()
        ' The three clicks fail in turn: no operation, a read with no word count, and a write with
        ' no system code.
        Choose("single read words (SR)", "", "0")
        w.cmdSData.PerformClick()
        Choose("single write words (SW)", "", "0", "ABCD", False)
        w.cmdSData.PerformClick()
        Assert.Equal({"Please select a operation!", "Please enter a number of words", "Please enter a system Code!"}, Messages)
        ' None of the refused clicks leaves an empty "Sending:" line in the monitor.
        Assert.DoesNotContain("Sending: " & vbCrLf, w.txtAnzeige.Text)
    End Sub

    <Fact>
    Public Sub Monitor_is_written_to_a_log_file_and_cleared()
        Connect()
        Dim file As String = IO.Path.GetTempFileName()
        PickFile(file)
        w.cmdLog.PerformClick()
        Assert.Contains("Connected", w.txtAnzeige.Text)
        ' The whole monitor text must equal the file, read back as code page 1252.
        Assert.Equal(w.txtAnzeige.Text, IO.File.ReadAllText(file, Text.Encoding.GetEncoding(1252)))
        IO.File.Delete(file)
        w.cmdClear.PerformClick()
        Assert.Equal("", w.txtAnzeige.Text)
    End Sub

    <Fact>
    Public Sub Help_dialogs_fill_their_tables_and_the_direct_send_row_shows_its_lines()
        Connect()
        ClickLink(w.lnkDSend)
        Dim info As DataGridViewRow = Application.OpenForms.OfType(Of frmValue)().Single().dgvInfo.Rows(0)
        ' The third line of the direct-send help text starts with the quit telegram.
        Assert.StartsWith(".00.04.02.02", CStr(info.Cells(1).Value).Split({vbCrLf}, StringSplitOptions.None)(2))
        ' Taller than its eight lines of text alone, which leave the last line no room inside the cell's margins.
        Assert.True(info.Height > TextRenderer.MeasureText(CStr(info.Cells(1).Value), info.DataGridView.DefaultCellStyle.Font).Height, "the row shows its eight lines")
        ClickLink(w.lnkStatus)
        Assert.Equal("00", Application.OpenForms.OfType(Of frmStatus)().Single().dgvStatus.Rows(0).Cells(0).Value)
        ClickLink(w.lnkCommand)
        Dim cmds As DataGridView = Application.OpenForms.OfType(Of frmCommand)().Single().dgvCommand
        ' The grid's new-row placeholder is left out of the count of 33 commands.
        Assert.Equal(33, cmds.Rows.Cast(Of DataGridViewRow)().Count(Function(x) Not x.IsNewRow))
        Assert.Equal("SF", cmds.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub Check_lobe_turns_green_on_a_read_tag_and_stays_red_without()
        Connect()
        ' Channel 1 in single-frame mode (the record is the last frame); channel 4 stays in multi-frame mode.
        w.chkDSend.Checked = True
        ' The telegram's length byte 0B matches its eleven bytes.
        w.txtParam3.Text = ".00.0B.BF.02.00.55.51.56.00.01.53"
        Click("BF.02.00")
        w.chkDSend.Checked = False
        ' The lobe button's question, checked below, is to be answered Yes.
        Answer(DialogResult.Yes)
        ' A reply to a read on channel 1 turns the lobe green, while channel 4's reply, with
        ' status 0F, leaves it red.
        For Each c In {({"1", "1D.02.00", Drawing.Color.Green}), ({"4", "1D.08.0F", Drawing.Color.Red})}
            w.cmdLobe.PerformClick()
            Pump(100)
            Assert.Equal({"Did you activate enhanced read mode?"}, Messages)
            Messages.Clear()
            Dim lobe As frmLobe = Application.OpenForms.OfType(Of frmLobe)().Single()
            Choose("enhanced read fixcode (EF)")
            w.cmbChannel.Text = c(0)
            Click(c(1))
            ' Pump gives the lobe time to repaint before its color is checked.
            Pump(200)
            Assert.Equal(c(2), lobe.Panel1.BackColor)
            lobe.Close()
        Next
        With supervisor.My.MyProject.Forms
            ' Setting a My.Forms default instance to Nothing disposes it, and the next access
            ' creates a fresh one.
            .DynamicFormF190_EU = Nothing : .DynamicFormF190_FR1 = Nothing : .DynamicFormF190_FR2 = Nothing
        End With
    End Sub

    <Fact>
    Public Sub Closing_saves_the_IP_history_and_disconnects()
        w.Close()
        ' A first start: no saved settings yet (Mono keeps the tests' settings in <company>/Tests_*/user.config).
        Dim local As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        ' Deleting each test user.config and reloading brings back default settings, so the new
        ' window's IP list starts empty.
        For Each d In IO.Directory.GetDirectories(local).SelectMany(Function(x) IO.Directory.GetDirectories(x, "Tests_*"))
            IO.File.Delete(IO.Path.Combine(d, "user.config"))
        Next
        supervisor.My.Settings.Reload()
        w = Start()
        Assert.Empty(w.cmbIP.Items)
        Connect()
        ' RFID.Send returns 1 while connected and 0 once closing the window has disconnected.
        Assert.Equal(1, CInt(RFID.Send(".00.04.02.02")))
        w.Close()
        Assert.Equal(0, CInt(RFID.Send(".00.04.02.02")))
        supervisor.My.Settings.Reload()
        w = Start()
        ' After a reload, the list holds the address that closing the window saved.
        Assert.Equal({"127.0.0.1"}, w.cmbIP.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Closing_the_launcher_closes_the_window_which_saves_the_IP_history_and_disconnects()
        ' Clearing and saving first means the final check can only see what the launcher's close
        ' saved.
        supervisor.My.Settings.IP.Clear()
        supervisor.My.Settings.Save()
        Connect()
        ' Closing the launcher closes and disposes w, which saves the IP list and disconnects.
        launcher.Close()
        Pump(100)
        Assert.True(w.IsDisposed)
        Assert.Equal(0, CInt(RFID.Send(".00.04.02.02")))
        supervisor.My.Settings.Reload()
        Assert.Equal({"127.0.0.1"}, supervisor.My.Settings.IP.Cast(Of String)())
    End Sub
End Class
