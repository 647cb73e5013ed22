' Decodes tag-info telegrams into rows of the ListViewTID table, drives an RSSI chart for one
' selected tag, toggles option group boxes, and reads channel status from the device's web page.
' The RSSI path runs in order: lvEPC_SelectedIndexChanged stores ID_of_tag, cmdRSSI_Click sends
' protocol mode, IF and filter commands with a wait after each, cmdRSSIstart enables tmrRSSI, and
' each tick sends a read and plots valRSSI. The shared fields telegramm, counter, replyDeadline
' and index_counter tie these steps together. Commands remembers each decoded telegram so that a
' repeat adds no second row, and the two decoding subs share one chip table, differing only in
' where they find the fields.
Imports System.Threading
Imports System.Net
Imports System.IO
Imports System.Security.Permissions
Imports System.Text.RegularExpressions
Imports System.Runtime.CompilerServices
Imports RFIDLibrary.RFIDControl


Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    'Sub to analyze received telegramms and extract respective content; maximum size of TID memory in Monza4E
    Private Sub readtolist_taginfo_singleframe(ByVal command As String)
        ' The fields sit at fixed character positions: index 7 selects the tagtype, indices 8 to
        ' 11 hold the chip code, and everything from index 13 on is the remaining data. A
        ' Substring past the end raises an exception that the empty Catch swallows, so no row is
        ' added. So does a non-numeric character at index 7, because the Case values are numbers
        ' and the string is converted for the comparison.
        Dim tagtype, arbischeID0807, arbischeID, models0807, model, xxc, xxd, xxe As String
        Try
            arbischeID0807 = command.Substring(7, 1)
            xxc = command.Substring(8, 4)
            ' Dots are removed only after slicing, so a slice such as "10.C" compares as "10C";
            ' the offsets themselves still count the dots.
            xxd = command.Substring(13) : xxd = xxd.Replace(".", "") : xxc = xxc.Replace(".", "")
            ' models0807 is the data length in bits: two hex characters per byte, eight bits per
            ' byte. Example: 24 characters left after removing dots give 24 / 2 * 8 = 96, stored
            ' as the string "96".
            models0807 = Len(xxd) / 2 * 8
            Select Case arbischeID0807
                Case 1
                    tagtype = "Impinj"
                Case 3
                    tagtype = "Alien"
                Case 6
                    tagtype = "NXP"
                Case 7
                    tagtype = "ST"
                Case Else
                    tagtype = "unknown"
            End Select
            ' The chip code is matched as a string against this table, and an unmatched code fills
            ' arbischeID, model and xxe with "unknown".
            Select Case xxc
                Case "001"
                    arbischeID = "UCode G2" : model = "96" : xxe = "224"
                Case "003"
                    arbischeID = "UCode G2XM" : model = "240" : xxe = "512"
                Case "004"
                    arbischeID = "UCode G2XL" : model = "240" : xxe = "-"
                Case "806"
                    arbischeID = "UCode G2iL" : model = "128" : xxe = "-"
                Case "807"
                    arbischeID = "UCode G2iL+" : model = "128" : xxe = "-"
                Case "80D"
                    arbischeID = "UCode I2C 4011" : model = "160" : xxe = "3328"
                Case "88D"
                    arbischeID = "UCode I2C 4021" : model = "160" : xxe = "3328"
                Case "050"
                    arbischeID = "Monaco64" : model = "96" : xxe = "64"
                Case "071"
                    arbischeID = "Monza 2.0" : model = "96" : xxe = "-"
                Case "093"
                    arbischeID = "Monza 3.0" : model = "96" : xxe = "-"
                Case "100"
                    arbischeID = "Monza 4D" : model = "128" : xxe = "32"
                Case "10C"
                    arbischeID = "Monza 4E" : model = "496" : xxe = "128"
                Case "105"
                    arbischeID = "Monza 4QT" : model = "128" : xxe = "512"
                Case "104"
                    arbischeID = "Monza 4U" : model = "128" : xxe = "512"
                Case "130"
                    arbischeID = "Monza 5" : model = "128" : xxe = "32"
                Case "140"
                    arbischeID = "Monza X-2K Dura" : model = "128" : xxe = "2176"
                Case "FF0"
                    arbischeID = "Monza X-8K Dura" : model = "128" : xxe = "8192"
                Case "160"
                    arbischeID = "Monza R6" : model = "96" : xxe = "-"
                Case "411"
                    arbischeID = "Higgs2" : model = "96" : xxe = "-"
                Case "412"
                    arbischeID = "Higgs3" : model = "96..480" : xxe = "64..512"
                Case "240"
                    arbischeID = "XRAG2" : model = "176" : xxe = "128"
                Case Else
                    arbischeID = "unknown" : model = "unknown" : xxe = "unknown"
            End Select
            ' Commands holds every telegram already shown, so an identical full string adds no
            ' second row, while a telegram differing in any character does add one. The string is
            ' recorded before the row is built.
            If Not Commands.Contains(command) Then
                Commands.Add(command)
                Dim lvi As ListViewItem = New ListViewItem
                ' The first character is dropped from the row text. The sub-items follow in column
                ' order: arbischeID, tagtype, bit count, model, xxe, and the local time the
                ' telegram was first seen.
                lvi.Text = command.Substring(1)
                lvi.SubItems.Add(arbischeID)
                lvi.SubItems.Add(tagtype)
                lvi.SubItems.Add(models0807)
                lvi.SubItems.Add(model)
                lvi.SubItems.Add(xxe)
                lvi.SubItems.Add(Date.Now.ToString)

                ListViewTID.Items.Add(lvi)
            End If
        Catch ex As Exception

        End Try
    End Sub
    'Sub to analyze received telegramms (multiframe) and extract respective content; maximum size of TID memory in Monza4E
    Private Sub readtolist_taginfo_multiframe(ByVal command As String)
        ' Same decoding as the single-frame sub, but the offsets are measured from the first "E2"
        ' instead of from index 1. InStr gives a 1-based position p, so p + 5, p + 6 and p + 11
        ' match the single-frame indices 7, 8 and 13 when "E2" starts at index 1. Example: "E2" at
        ' 0-based index 4 gives p = 5, so the tagtype character is at 10, the chip code starts at
        ' 11 and the data at 16.
        Dim tagtype, arbischeID0807, arbischeID, models0807, model, xxc, xxd, xxe, xxf As String
        Try

            ' InStr's result is kept in a String variable, and the additions below convert it back
            ' to a number.
            arbischeID0807 = InStr(command, "E2")
            xxf = command.Substring(CInt(arbischeID0807 + 5), 1)
            xxc = command.Substring(CInt(arbischeID0807 + 6), 4)
            xxd = command.Substring(CInt(arbischeID0807 + 11)) : xxd = xxd.Replace(".", "") : xxc = xxc.Replace(".", "")
            models0807 = Len(xxd) / 2 * 8
            Select Case xxf
                Case 1
                    tagtype = "Impinj"
                Case 3
                    tagtype = "Alien"
                Case 6
                    tagtype = "NXP"
                Case 7
                    tagtype = "ST"
                Case Else
                    tagtype = "unknown"
            End Select
            Select Case xxc
                Case "001"
                    arbischeID = "UCode G2" : model = "96" : xxe = "224"
                Case "003"
                    arbischeID = "UCode G2XM" : model = "240" : xxe = "512"
                Case "004"
                    arbischeID = "UCode G2XL" : model = "240" : xxe = "-"
                Case "806"
                    arbischeID = "UCode G2iL" : model = "128" : xxe = "-"
                Case "807"
                    arbischeID = "UCode G2iL+" : model = "128" : xxe = "-"
                Case "80D"
                    arbischeID = "UCode I2C 4011" : model = "160" : xxe = "3328"
                Case "88D"
                    arbischeID = "UCode I2C 4021" : model = "160" : xxe = "3328"
                Case "050"
                    arbischeID = "Monaco64" : model = "96" : xxe = "64"
                Case "071"
                    arbischeID = "Monza 2.0" : model = "96" : xxe = "-"
                Case "093"
                    arbischeID = "Monza 3.0" : model = "96" : xxe = "-"
                Case "100"
                    arbischeID = "Monza 4D" : model = "128" : xxe = "32"
                Case "10C"
                    arbischeID = "Monza 4E" : model = "496" : xxe = "128"
                Case "105"
                    arbischeID = "Monza 4QT" : model = "128" : xxe = "512"
                Case "104"
                    arbischeID = "Monza 4U" : model = "128" : xxe = "512"
                Case "130"
                    arbischeID = "Monza 5" : model = "128" : xxe = "32"
                Case "140"
                    arbischeID = "Monza X-2K Dura" : model = "128" : xxe = "2176"
                Case "FF0"
                    arbischeID = "Monza X-8K Dura" : model = "128" : xxe = "8192"
                Case "160"
                    arbischeID = "Monza R6" : model = "96" : xxe = "-"
                Case "411"
                    arbischeID = "Higgs2" : model = "96" : xxe = "-"
                Case "412"
                    arbischeID = "Higgs3" : model = "96..480" : xxe = "64..512"
                Case "240"
                    arbischeID = "XRAG2" : model = "176" : xxe = "128"
                Case Else
                    arbischeID = "unknown" : model = "unknown" : xxe = "unknown"
            End Select
            If Not Commands.Contains(command) Then
                Commands.Add(command)
                Dim lvi As ListViewItem = New ListViewItem
                ' Row text starts at "E2" (0-based index p - 1), dropping any prefix before it.
                lvi.Text = command.Substring(CInt(arbischeID0807 - 1))
                lvi.SubItems.Add(arbischeID)
                lvi.SubItems.Add(tagtype)
                lvi.SubItems.Add(models0807)
                lvi.SubItems.Add(model)
                lvi.SubItems.Add(xxe)
                lvi.SubItems.Add(Date.Now.ToString)

                ListViewTID.Items.Add(lvi)
            End If
        Catch ex As Exception

        End Try
    End Sub
    'Sub to get the selected tag-ID from Inventory list
    Private Sub lvEPC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvEPC.SelectedIndexChanged
        ' An empty selection returns before reading, so ID_of_tag keeps the last selected tag.
        If lvEPC.SelectedItems.Count = 0 Then Return
        ' cmdRSSI_Click later passes this column-1 text to RSSI_into_Graph_Init as the filter
        ' value.
        ID_of_tag = lvEPC.SelectedItems(0).SubItems(1).Text
    End Sub
    'Sub to specify values when graphing RSSI values; graph is pooling current RSSI values periodically
    Private Sub RSSI_into_Graph_Init(ByVal tagtofilter As String)
        telegramm = RFID.set_filter(Me.cmbChannel.Text, RFID.get_ascii2hex(Me.cmbSysCode.Text), "00", "01", "0", "0", "0", tagtofilter)    'Set filter value to specified Tag-ID
        ' Only the values 1 and 0 write a log line; any other status is logged nowhere.
        If telegramm.success = 1 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = 0 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If
        ' This waits until counter is at least 2 above its current value, but not after a failed
        ' send nor longer than five seconds. Another handler advances counter, and DoEvents
        ' lets it run. It also lets other clicks and timer ticks run during the wait.
        Dim loopcancel = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= loopcancel OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
        ' The reply to this command is not awaited here. The third wait loop in cmdRSSI_Click
        ' covers it, and that loop reads the telegramm field set by this line.
        telegramm = RFID.set_filtermode(Me.cmbChannel.Text, RFID.get_ascii2hex(Me.cmbSysCode.Text), "01")    'Set filtermode value to EPC TID USER = 0x01
        If telegramm.success = 1 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = 0 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If
    End Sub
    'Click event which first triggers writing filter value, then initiates pooling
    Private Sub cmdRSSI_Click(sender As Object, e As EventArgs) Handles cmdRSSI.Click
        ' The setup steps run strictly in order, each followed by the same bounded wait: protocol
        ' mode "4D", IF "01", then filter and filter mode for ID_of_tag. The confirmation comes
        ' before the selection check, so cancelling, or having no selected row, sends nothing. The
        ' timer is not started here; cmdRSSIstart does that.
        Dim result As DialogResult
        Dim loopcancel As Integer
        result = MessageBox.Show("Multiframe-Mode and parameter 'IF' need to be set in order to read RSSI!" & vbCrLf & "RFID Supervisor will set up these parameter automatically.", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        If result <> DialogResult.OK Then Exit Sub
        If lvEPC.SelectedItems.Count > 0 Then
            telegramm = RFID.write_protocol_mode(Me.cmbChannel.Text, RFID.get_ascii2hex(Me.cmbSysCode.Text), "4D")    'Turn multiframe-mode on
            If telegramm.success = 1 Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = 0 Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
            End If
            ' Each wait takes its target from counter at that moment, so replies counted during an
            ' earlier wait do not shorten this one.
            loopcancel = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= loopcancel OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            telegramm = RFID.write_IF(Me.cmbChannel.Text, RFID.get_ascii2hex(Me.cmbSysCode.Text), "01")      'Turn IF-mode on
            If telegramm.success = 1 Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = 0 Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
            End If
            loopcancel = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= loopcancel OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            ' The filter goes to whichever tag lvEPC_SelectedIndexChanged stored last.
            RSSI_into_Graph_Init(ID_of_tag)
            ' This wait tests telegramm as left by set_filtermode inside RSSI_into_Graph_Init,
            ' since both methods write the same field.
            loopcancel = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= loopcancel OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            ' The points are cleared and index_counter is reset, so the axis window and cycle
            ' count start again from the beginning.
            Chart1.Series("RSSI-Value").Points.Clear()
            index_counter = 0
            Chart1.Enabled = True
            Me.txtCycle.Visible = True
            Me.txtResult.Visible = True
            ' Start and stop are both enabled, so either may be pressed first; points appear only
            ' after cmdRSSIstart enables tmrRSSI.
            Me.cmdRSSIstop.Enabled = True
            Me.cmdRSSIstart.Enabled = True
            Me.cmdSaveChart.Enabled = True
            Me.cmdClearChart.Enabled = True
            Me.tc1.SelectedTab = Me.TabPage5
        Else
            MessageBox.Show("Please select a Tag from list first!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub
    'Event triggered by timer; creates a graph of RSSI values
    Private Sub tmrRSSI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRSSI.Tick
        'Keep in mind to remove tag-filter (set to blank) when changing the value of a parameter!
        telegramm = RFID.single_read_special_fixcode_UHF(Me.cmbChannel.Text)
        ' This tick only sends the read and does not wait for its reply. The point added below is
        ' whatever valRSSI holds at this moment.
        If telegramm.success = 1 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = 0 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If
        ' Any exception here, such as a missing "RSSI-Value" series, skips the point and leaves
        ' index_counter unchanged.
        Try
            Chart1.Series("RSSI-Value").Points.AddY(valRSSI)
            Chart1.Series("RSSI-Value").Points.Invalidate()
            ' Every 30 points the visible X range jumps to the next block of 30. Example: when
            ' index_counter is 30 the axis becomes 30 to 60, and the 31st through 60th points fill
            ' it before the next jump at 60.
            If index_counter Mod 30 = 0 Then
                Chart1.ChartAreas(0).AxisX.Maximum = index_counter + 30
                Chart1.ChartAreas(0).AxisX.Minimum = index_counter
            End If
            ' index_counter counts points plotted since the last reset and is shown in txtCycle;
            ' cmdRSSI_Click and cmdClearChart set it back to 0.
            index_counter += 1
            Me.txtCycle.Text = index_counter
        Catch ex As Exception
        End Try
    End Sub
    'Managing tooltips
    Private Sub chkTooltips_CheckedChanged(sender As Object, e As EventArgs) Handles chkTooltips.CheckedChanged
        ' tipOne.Active follows the checkbox directly; inactive tool tips stay assigned but are
        ' not shown.
        If chkTooltips.Checked = True Then
            tipOne.Active = True
        Else
            tipOne.Active = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub optPolar1_CheckedChanged(sender As Object, e As EventArgs) Handles optPolar.CheckedChanged
        ' Checking enables gbxAPolar and disables gbxReflection and gbxPTrans. Unchecking disables
        ' only gbxAPolar and does not re-enable the other two.
        If optPolar.Checked = True Then
            gbxAPolar.Enabled = True
            gbxReflection.Enabled = False : gbxPTrans.Enabled = False
        Else
            gbxAPolar.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub optTA_CheckedChanged(sender As Object, e As EventArgs) Handles optTA.CheckedChanged
        ' Follows the same pattern as optPolar: gbxReflection and gbxPTrans stay disabled after
        ' optTA is unchecked.
        If optTA.Checked = True Then
            gbxTAllowed.Enabled = True
            gbxReflection.Enabled = False : gbxPTrans.Enabled = False
        Else
            gbxTAllowed.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub optE5_CheckedChanged(sender As Object, e As EventArgs) Handles optE5.CheckedChanged
        ' Besides its own group, this also disables gbxTAllowed, which optTA enables. On uncheck,
        ' none of the other three groups is re-enabled.
        If optE5.Checked = True Then
            gbxEStatus5.Enabled = True
            gbxTAllowed.Enabled = False
            gbxReflection.Enabled = False
            gbxPTrans.Enabled = False
        Else
            gbxEStatus5.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub RadioButton1_CheckedChanged_1(sender As Object, e As EventArgs) Handles optDRM.CheckedChanged
        If optDRM.Checked = True Then
            gbxCDRM.Enabled = True
        Else
            gbxCDRM.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbPM_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbPM.CheckedChanged
        ' Like most handlers below, this ties one group box's Enabled state to one radio button in
        ' both directions.
        If rbPM.Checked = True Then
            Me.GroupBox8.Enabled = True
        Else
            Me.GroupBox8.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbIF_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbIF.CheckedChanged
        If rbIF.Checked = True Then
            gbxAddInfo.Enabled = True
        Else
            gbxAddInfo.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbFilterlist_CheckedChanged(sender As Object, e As EventArgs) Handles rbFilterlist.CheckedChanged
        If rbFilterlist.Checked = True Then
            Me.GroupBox15.Enabled = True
        Else
            Me.GroupBox15.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbSetfilter_CheckedChanged(sender As Object, e As EventArgs) Handles rbSetfilter.CheckedChanged
        If rbSetfilter.Checked = True Then
            Me.GroupBox7.Enabled = True
        Else
            Me.GroupBox7.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbFiltermode_CheckedChanged(sender As Object, e As EventArgs) Handles rbFiltermode.CheckedChanged
        If rbFiltermode.Checked = True Then
            Me.GroupBox6.Enabled = True
        Else
            Me.GroupBox6.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub optAC_CheckedChanged_1(sender As Object, e As EventArgs) Handles optAC.CheckedChanged
        If optAC.Checked = True Then
            gbxACollision.Enabled = True
        Else
            gbxACollision.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbSM_CheckedChanged(sender As Object, e As EventArgs) Handles rbSM.CheckedChanged
        If rbSM.Checked = True Then
            gbxSensingMode.Enabled = True
        Else
            gbxSensingMode.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbRC_CheckedChanged(sender As Object, e As EventArgs) Handles rbRC.CheckedChanged
        If rbRC.Checked = True Then
            gbxRegionCode.Enabled = True
        Else
            gbxRegionCode.Enabled = False
            ' cmbRC is disabled on uncheck, but this handler does not enable it again when rbRC is
            ' checked.
            cmbRC.Enabled = False
        End If
    End Sub
    'Managing pnl visibility
    Private Sub rbOM_CheckedChanged(sender As Object, e As EventArgs) Handles rbOM.CheckedChanged
        ' Unlike rbRC, both gbxOM and cmbOM follow the button in both directions.
        If rbOM.Checked = True Then
            Me.gbxOM.Enabled = True
            Me.cmbOM.Enabled = True
        Else
            Me.gbxOM.Enabled = False
            Me.cmbOM.Enabled = False
        End If
    End Sub
    'Retrieving values from the device webserver
    Private Sub bnConnectedDev_Click(sender As Object, e As EventArgs) Handles bnConnectedDev.Click
        ' Fetches the device's root page over HTTP and pulls out the text of every cell with class
        ' inputdescription, in page order. Fixed positions in that list then fill the version box
        ' and the four channel boxes.
        Dim page As String
        'List used to save the Values of the tables TD-Class
        Dim ValueList As List(Of String) = New List(Of String)
        'Sending an request to the called Webserver page (Homepage)
        Dim Request As HttpWebRequest = WebRequest.Create("http://" + cmbIP.Text + "/")  'Not done via WebClient(add reference to System.Net)
        ' Only a WebException raised inside this Try is handled: its message is shown and every
        ' text box is left unchanged.
        Try
            'Getting Answer of that Request
            Using Response As HttpWebResponse = Request.GetResponse()
                'Getting the Stream of the Page
                Using sr As StreamReader = New StreamReader(Response.GetResponseStream())
                    'Reading the Stream as String
                    page = sr.ReadToEnd()
                End Using
            End Using
        Catch ex As WebException
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        'Defining the REGEX-Pattern we want to search in the homepage
        Dim pattern As New Regex("<td class=\""inputdescription\""\>(?<string>(.*))\<\/td\>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        'Searching in the stream of the Webserver page and putting the result in matches
        Dim matches As MatchCollection
        ' Matching ignores case. The .* is greedy and stops at line breaks, so each match runs to
        ' the last "</td>" on its line; two such cells on one line would end up in one match.
        matches = pattern.Matches(page)
        'Emptying the List (Needed because all values from the last reload are contained in the list)
        ValueList.Clear()
        'Searching for the defined pattern in the stream of the webserver
        Dim match As Match
        'For each match within the stream we add the value in the TD-Class which is recognized by the regex to
        'the valuelist which is object of the collection we searched in (matches)
        For Each match In matches
            ValueList.Add(match.Groups("string").Value)
        Next
        ' Clearing first means that any channel whose entries are not reached below stays empty
        ' and is then marked "Not connected".
        txtChn1.Text = ""
        txtChn2.Text = ""
        txtChn3.Text = ""
        txtChn4.Text = ""

        Try
            ' Values sit at fixed positions: index 0 is the version text, and channel n (1 to 4)
            ' joins entries 7n - 6, 7n - 1 and 7n. Example: channel 2 uses 8, 13 and 14. "<br>"
            ' becomes a space and "&copy;" is dropped. If the list is shorter, the first missing
            ' index ends the Try and leaves the later boxes empty.
            txtVers.Text = ValueList.Item(0).ToString.Replace("<br>", " ").Replace("&copy;", "").Trim
            txtChn1.Text = ValueList.Item(1).ToString.Replace("<br>", " ").Trim & " " & ValueList.Item(6).ToString.Replace("<br>", " ").Trim & ValueList.Item(7).ToString.Replace("<br>", " ").Trim
            txtChn2.Text = ValueList.Item(8).ToString.Replace("<br>", " ").Trim & " " & ValueList.Item(13).ToString.Replace("<br>", " ").Trim & ValueList.Item(14).ToString.Replace("<br>", " ").Trim
            txtChn3.Text = ValueList.Item(15).ToString.Replace("<br>", " ").Trim & " " & ValueList.Item(20).ToString.Replace("<br>", " ").Trim & ValueList.Item(21).ToString.Replace("<br>", " ").Trim
            txtChn4.Text = ValueList.Item(22).ToString.Replace("<br>", " ").Trim & " " & ValueList.Item(27).ToString.Replace("<br>", " ").Trim & ValueList.Item(28).ToString.Replace("<br>", " ").Trim
        Catch ex As Exception
        End Try
        ' A channel counts as connected only when its text contains "#"; otherwise the box turns
        ' red and its text is replaced.
        If txtChn1.Text.Contains("#") And txtChn1.Text <> "" Then
            txtChn1.BackColor = Color.Green
        Else
            txtChn1.BackColor = Color.Red
            txtChn1.Text = "Not connected"
        End If
        If txtChn2.Text.Contains("#") And txtChn2.Text <> "" Then
            txtChn2.BackColor = Color.Green
        Else
            txtChn2.BackColor = Color.Red
            txtChn2.Text = "Not connected"
        End If
        If txtChn3.Text.Contains("#") And txtChn3.Text <> "" Then
            txtChn3.BackColor = Color.Green
        Else
            txtChn3.BackColor = Color.Red
            txtChn3.Text = "Not connected"
        End If
        If txtChn4.Text.Contains("#") And txtChn4.Text <> "" Then
            txtChn4.BackColor = Color.Green
        Else
            txtChn4.BackColor = Color.Red
            txtChn4.Text = "Not connected"
        End If
    End Sub
    'Sub to start pooling process
    Private Sub cmdRSSIstart_Click_1(sender As Object, e As EventArgs) Handles cmdRSSIstart.Click
        ' Resumes from the current index_counter, so Stop then Start continues the same chart.
        ' Only a counter of 0 sets the first window's maximum to 30 before the first tick. Saving
        ' stays blocked while the timer runs.
        Me.txtResult.Text = "In progress..."
        Me.cmdRSSIstart.Enabled = False
        Me.cmdRSSIstop.Enabled = True
        Me.tmrRSSI.Enabled = True
        Chart1.Visible = True
        Me.txtCycle.Visible = True
        Me.Label2.Visible = True 'hidden by Clear Chart
        Me.txtResult.Visible = True
        Me.cmdSaveChart.Enabled = False
        If index_counter = 0 Then
            Chart1.ChartAreas(0).AxisX.Maximum = 30
        End If
    End Sub
    'Sub to stop pooling process
    Private Sub cmdRSSIstop_Click_1(sender As Object, e As EventArgs) Handles cmdRSSIstop.Click
        ' Only the timer is stopped; points and index_counter are kept so a later start continues,
        ' and saving is allowed again.
        Me.txtResult.Text = "Process stopped"
        Me.cmdRSSIstart.Enabled = True
        Me.tmrRSSI.Enabled = False
        Me.cmdRSSIstop.Enabled = False
        Me.cmdSaveChart.Enabled = True
    End Sub
    'Sub to save graph as *.jpg in desired directory
    Private Sub cmdSaveChart_Click_1(sender As Object, e As EventArgs) Handles cmdSaveChart.Click
        Dim filename As String
        Dim myFileDialog As New SaveFileDialog
        ' The saved name is the full path chosen in the dialog, then "_", the date as dd.MM.yyyy,
        ' "_", the time as HHmmss and ".jpg". The date and time come from two separate Date.Now
        ' calls.
        filename = Date.Now.ToString("dd.MM.yyyy") & "_" & Date.Now.ToString("HHmmss")

        myFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        myFileDialog.FileName = "TagName"
        myFileDialog.Title = "Save Chart as JPEG"
        If myFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Chart1.SaveImage(myFileDialog.FileName & "_" & filename & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        End If
    End Sub
    'Sub to remove all values from chart
    Private Sub cmdClearChart_Click_1(sender As Object, e As EventArgs) Handles cmdClearChart.Click
        ' Resetting index_counter makes the next cmdRSSIstart set the first axis window again. The
        ' chart, cycle count, label and result box stay hidden until cmdRSSIstart shows them.
        Chart1.Series("RSSI-Value").Points.Clear()
        Chart1.Visible = False
        index_counter = 0   'Reset counter
        Me.txtCycle.Visible = False
        Me.txtCycle.Visible = False
        Me.Label2.Visible = False
        Me.txtResult.Visible = False
        Me.cmdSaveChart.Enabled = False
    End Sub
End Class
