' Handlers for a reader form that turn tag-information replies into rows of ListViewTID, plot the
' signal strength of one chosen tag, query a device web page for channel status, and switch
' settings group boxes on and off. Replies reach the two parsing methods as whole command strings,
' and the shared Commands list keeps each distinct string from being listed twice. The
' signal-strength path depends on order: pick a tag in lvEPC, which sets ID_of_tag; then cmdRSSI
' sends setup commands and waits on the counter field after each one; then the start button runs
' tmrRSSI, which plots valRSSI. The fields telegramm, replyDeadline, index_counter and valRSSI are
' shared between these handlers.
Imports System.Drawing.Imaging
Imports System.Net
Imports System.Text.RegularExpressions
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_FR1
    Inherits Form

    ''' <summary>
    ''' Reads fields at fixed offsets: the manufacturer code at index 7, the type code at 8 to 11,
    ''' and the tag id from 13 onward. A command shorter than 13 characters makes Substring throw,
    ''' and the empty Catch ends the method without adding a row.
    ''' </summary>
    Private Sub readtolist_taginfo_singleframe(ByVal command As String)

        Dim SINGULAS As String
        Dim TagType_index As String
        Dim UID_length As String
        Dim type As String
        Dim manufacturer As String
        Dim wafer As String
        Dim user As String
        Dim TAGTYP As String

        Try
            '########### UHF SIGULAS MODE ################
            TagType_index = command.Substring(7, 1) ' Tag Type
            SINGULAS = command.Substring(8, 4) ' 0000=ALL, 0200=Attenuation, 0400=EMD, 0001 = Tag-ID
            TAGTYP = command.Substring(13) ' Tag ID
            TAGTYP = TAGTYP.Replace(".", "")
            ' The type cases below have three characters, so the four-character slice only matches
            ' after Replace removes exactly one dot; for example "8.06" becomes "806".
            SINGULAS = SINGULAS.Replace(".", "")
            ' Counts the id's characters as two per byte and eight bits per byte, so 24 characters
            ' give 24 / 2 * 8 = 96. The Double result is stored as text, and an odd count such as
            ' 25 gives "100".
            UID_length = Len(TAGTYP) / 2 * 8
            ' Select of Tag-Manufacturer
            Select Case TagType_index
                ' The one-character string is compared as text against these cases. Any other
                ' character, including a hexadecimal letter, shows as unknown.
                Case "1"
                    manufacturer = "Impinj"
                Case "3"
                    manufacturer = "Alien"
                Case "6"
                    manufacturer = "NXP"
                Case "7"
                    manufacturer = "ST"
                Case Else
                    manufacturer = "unknown"
            End Select
            ' Select of Tag-Type and present by id, User- and EPC-memory
            Select Case SINGULAS
                ' Each code sets three display strings, not numbers. That is why "-" and ranges
                ' such as "96..480" can appear. The codes are matched as exact text, so letter
                ' case in the reply must agree.
                Case "001"
                    type = "UCode G2"
                    user = "96"
                    wafer = "224"
                Case "003"
                    type = "UCode G2XM"
                    user = "240"
                    wafer = "512"
                Case "004"
                    type = "UCode G2XL"
                    user = "240"
                    wafer = "-"

                Case "806"
                    type = "UCode G2iL"
                    user = "128"
                    wafer = "-"
                Case "807"
                    type = "UCode G2iL+"
                    user = "128"
                    wafer = "-"

                Case "80D"
                    type = "UCode I2C 4011"
                    user = "160"
                    wafer = "3328"
                Case "88D"
                    type = "UCode I2C 4021"
                    user = "160"
                    wafer = "3328"

                Case "050"
                    type = "Monaco64"
                    user = "96"
                    wafer = "64"
                Case "071"
                    type = "Monza 2.0"
                    user = "96"
                    wafer = "-"
                Case "093"
                    type = "Monza 3.0"
                    user = "96"
                    wafer = "-"
                Case "100"
                    type = "Monza 4D"
                    user = "128"
                    wafer = "32"
                Case "10C"
                    type = "Monza 4E"
                    user = "496"
                    wafer = "128"
                Case "105"
                    type = "Monza 4QT"
                    user = "128"
                    wafer = "512"
                Case "104"
                    type = "Monza 4U"
                    user = "128"
                    wafer = "512"
                Case "130"
                    type = "Monza 5"
                    user = "128"
                    wafer = "32"
                Case "140"
                    type = "Monza X-2K Dura"
                    user = "128"
                    wafer = "2176"
                Case "FF0"
                    type = "Monza X-8K Dura"
                    user = "128"
                    wafer = "8192"
                Case "160"
                    type = "Monza R6"
                    user = "96"
                    wafer = "-"

                Case "411"
                    type = "Higgs2"
                    user = "96"
                    wafer = "-"
                Case "412"
                    type = "Higgs3"
                    user = "96..480"
                    wafer = "64..512"

                Case "240"
                    type = "XRAG2"
                    user = "176"
                    wafer = "128"

                ' An unlisted code, including one that still contains a dot, puts "unknown" in all
                ' three columns, and the row is still added.
                Case Else
                    type = "unknown"
                    user = "unknown"
                    wafer = "unknown"
            End Select

            ' Duplicates are judged on the whole raw command. A byte-for-byte repeat adds nothing,
            ' but the same tag arriving with any other difference gets a second row. Commands is a
            ' field that both parsing methods share and that is never cleared here.
            If Not Commands.Contains(command) Then
                Commands.Add(command)

                Dim listitemTID As New ListViewItem
                ' The first character is dropped. The shown text keeps its dots even though the
                ' parsed fields had them removed.
                listitemTID.Text = command.Substring(1)
                listitemTID.SubItems.Add(type)
                listitemTID.SubItems.Add(manufacturer)
                listitemTID.SubItems.Add(UID_length)
                listitemTID.SubItems.Add(user)
                listitemTID.SubItems.Add(wafer)
                ' Records when the command was first seen; later repeats are skipped above, so
                ' this time is never updated.
                listitemTID.SubItems.Add(Date.Now.ToString)
                ListViewTID.Items.Add(listitemTID)


            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Does the same as the single-frame parser, but anchors the fields on the first "E2" in the
    ''' command. Measured from that zero-based position, the type digit sits 6 characters on, the
    ''' code 7 to 10 characters on, and the id from 12 characters on. These match the single-frame
    ''' offsets when "E2" starts at index 1.
    ''' </summary>
    Private Sub readtolist_taginfo_multiframe(ByVal command As String)

        Dim SINGULAS As String
        Dim type_index As String
        Dim UID_length As String
        Dim type As String
        Dim manufacturer As String
        Dim wafer As String
        Dim user As String
        Dim TAGTYP As String
        Dim startstring As String

        Try
            '########### UHF SIGULAS MODE ################
            startstring = InStr(command, "E2")
            ' Worked example: with "E2" at index 4, InStr gives 5. The type digit is then read at
            ' 10, the code at 11 to 14, and the id from 16.
            type_index = command.Substring(startstring + 5, 1) ' Type
            SINGULAS = command.Substring(startstring + 6, 4) ' 0000=ALL, 0200=Attenuation, 0400=EMD, 0001 = Tag-ID
            TAGTYP = command.Substring(startstring + 11) ' Tag ID
            TAGTYP = TAGTYP.Replace(".", "")
            SINGULAS = SINGULAS.Replace(".", "")
            UID_length = Len(TAGTYP) / 2 * 8

            ' Select of Tag-Manufacturer 
            Select Case type_index
                ' Unlike the single-frame version, these cases are numbers rather than text, so
                ' the character is compared as a number.
                Case 1
                    manufacturer = "Impinj"
                Case 3
                    manufacturer = "Alien"
                Case 6
                    manufacturer = "NXP"
                Case 7
                    manufacturer = "ST"
                Case Else
                    manufacturer = "unknown"
            End Select
            ' Select of Tag-Type and present by id, User- and EPC-memory
            Select Case SINGULAS
                Case "001"
                    type = "UCode G2"
                    user = "96"
                    wafer = "224"
                Case "003"
                    type = "UCode G2XM"
                    user = "240"
                    wafer = "512"
                Case "004"
                    type = "UCode G2XL"
                    user = "240"
                    wafer = "-"

                Case "806"
                    type = "UCode G2iL"
                    user = "128"
                    wafer = "-"
                Case "807"
                    type = "UCode G2iL+"
                    user = "128"
                    wafer = "-"

                Case "80D"
                    type = "UCode I2C 4011"
                    user = "160"
                    wafer = "3328"
                Case "88D"
                    type = "UCode I2C 4021"
                    user = "160"
                    wafer = "3328"

                Case "050"
                    type = "Monaco64"
                    user = "96"
                    wafer = "64"
                Case "071"
                    type = "Monza 2.0"
                    user = "96"
                    wafer = "-"
                Case "093"
                    type = "Monza 3.0"
                    user = "96"
                    wafer = "-"
                Case "100"
                    type = "Monza 4D"
                    user = "128"
                    wafer = "32"
                Case "10C"
                    type = "Monza 4E"
                    user = "496"
                    wafer = "128"
                Case "105"
                    type = "Monza 4QT"
                    user = "128"
                    wafer = "512"
                Case "104"
                    type = "Monza 4U"
                    user = "128"
                    wafer = "512"
                Case "130"
                    type = "Monza 5"
                    user = "128"
                    wafer = "32"
                Case "140"
                    type = "Monza X-2K Dura"
                    user = "128"
                    wafer = "2176"
                Case "FF0"
                    type = "Monza X-8K Dura"
                    user = "128"
                    wafer = "8192"
                Case "160"
                    type = "Monza R6"
                    user = "96"
                    wafer = "-"

                Case "411"
                    type = "Higgs2"
                    user = "96"
                    wafer = "-"
                Case "412"
                    type = "Higgs3"
                    user = "96..480"
                    wafer = "64..512"

                Case "240"
                    type = "XRAG2"
                    user = "176"
                    wafer = "128"

                Case Else
                    type = "unknown"
                    user = "unknown"
                    wafer = "unknown"
            End Select

            If Not Commands.Contains(command) Then
                Commands.Add(command)

                Dim listitemTID As New ListViewItem
                ' InStr's 1-based result minus one is the zero-based index of "E2". The row text
                ' therefore starts at "E2" and leaves out anything before it.
                listitemTID.Text = command.Substring(startstring - 1)
                listitemTID.SubItems.Add(type)
                listitemTID.SubItems.Add(manufacturer)
                listitemTID.SubItems.Add(UID_length)
                listitemTID.SubItems.Add(user)
                listitemTID.SubItems.Add(wafer)
                listitemTID.SubItems.Add(Date.Now.ToString)
                ListViewTID.Items.Add(listitemTID)


            End If
        Catch ex As Exception

        End Try
    End Sub
 
    ''' <summary>
    ''' Stores the second column of the first selected row as the tag to filter on for the
    ''' signal-strength reading. When the selection is cleared, the count is 0 and the earlier
    ''' ID_of_tag is kept.
    ''' </summary>
    Private Sub lvEPC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvEPC.SelectedIndexChanged
        If (lvEPC.SelectedItems.Count = 0) Then

            Exit Sub
        End If

        ID_of_tag = lvEPC.SelectedItems(0).SubItems(1).Text

    End Sub
    ''' <summary>
    ''' Sends two commands: first a filter naming the tag, then a filter mode. It waits for replies
    ''' only after the first one; the caller waits after the second.
    ''' </summary>
    Private Sub RSSI_into_Graph_Init(ByVal tagtofilter As String)
        ' MultiFrame mode
        telegramm = RFID.set_filter(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "00", "01", "0", "0", "0", tagtofilter)

        ' Only the ok and failed statuses are logged. Any other status leaves txtAnzeige
        ' unchanged.
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If

        ' super simple loop ------ 
        Dim index As Integer = 0

        ' The next command waits until counter has risen by at least two from here, but not
        ' after a failed send nor longer than five seconds. Only code outside this method
        ' changes counter. DoEvents lets queued messages run meanwhile, including other clicks on
        ' this form.
        index = counter + 2


        ' replyDeadline is a field, so each later wait in cmdRSSI_Click sets it again before
        ' looping.
        replyDeadline = Date.Now.AddSeconds(5)
        While (counter < index AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline)

            System.Windows.Forms.Application.DoEvents()

        End While
        'single filter mode
        telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "01")

        ' Nothing waits for this command's reply inside this method. The loop that follows the
        ' call in cmdRSSI_Click does that, and it tests telegramm, which by then holds this send's
        ' status.
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If
    End Sub
    ''' <summary>
    ''' Prepares the reader in a fixed order: protocol mode "4D", then IF "01", then the tag filter
    ''' and filter mode. Each step waits for the counter to advance, for a failed send, or for five
    ''' seconds before the next is sent. After that it resets the chart and enables its buttons.
    ''' </summary>
    Private Sub cmdRSSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRSSI.Click
        Dim result As DialogResult
        result = MessageBox.Show("Multiframe-Mode and parameter 'IF' need to be set in order to read RSSI!" & vbNewLine & "RFID Supervisor will set up these parameter automatically.", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        Dim index As Integer = 0

        ' Cancel does nothing. OK with no tag selected in lvEPC only shows the prompt in the
        ' ElseIf branch.
        If result = DialogResult.OK And lvEPC.SelectedItems.Count > 0 Then
            'set multiframe-mode
            telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "4D")

            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
            End If

            ' super simple loop ------ 
            index = counter + 2
            ' Each wait sets its target from the current counter. If counter is 10 here, the loop
            ' runs until it reaches 12 or the deadline passes.
            replyDeadline = Date.Now.AddSeconds(5)
            While (counter < index AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline)

                System.Windows.Forms.Application.DoEvents()

            End While

            'set parameter "IF" (additional information about tag)
            telegramm = RFID.write_IF(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "01")

            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
            End If

            ' super simple loop ------ 
            index = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            While (counter < index AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline)

                System.Windows.Forms.Application.DoEvents()

            End While
            ' The tag id comes from the last lvEPC selection, stored in ID_of_tag.
            RSSI_into_Graph_Init(ID_of_tag)
            ' This wait covers the filter-mode command that RSSI_into_Graph_Init sent last.
            index = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            While (counter < index AndAlso telegramm.success = RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline)

                System.Windows.Forms.Application.DoEvents()

            End While
            ' Clearing the points also resets index_counter, so the X-axis window starts again
            ' at 0 on the next tick.
            Chart1.Series("RSSI-Value").Points.Clear()
            index_counter = 0
            ' The chart and buttons are made ready, but tmrRSSI is not started here; plotting
            ' begins only when cmdRSSIstart is clicked.
            Chart1.Enabled = True
            txtCycle.Visible = True
            txtResult.Visible = True
            cmdRSSIstop.Enabled = True
            cmdRSSIstart.Enabled = True
            cmdSaveChart.Enabled = True
            cmdClearChart.Enabled = True
            ' Moves the user to the tab that holds the chart.
            tc1.SelectedTab = TabPage5

        ElseIf result = DialogResult.OK Then
            MessageBox.Show("Please select a Tag from list first!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' On each tick, sends one read on the selected channel and then plots valRSSI straight away,
    ''' without waiting for a reply.
    ''' </summary>
    Private Sub tmrRSSI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRSSI.Tick

        'Telegramm senden
        telegramm = RFID.single_read_special_fixcode_UHF(cmbChannel.Text)

        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If


        Try
            ' valRSSI is not assigned anywhere in this file, so each point shows whatever value
            ' the field holds when the tick runs. Errors from the chart are ignored by the empty
            ' Catch.
            Chart1.Series("RSSI-Value").Points.AddY(valRSSI)
            Chart1.Series("RSSI-Value").Points.Invalidate()
            ' Every 30 points the visible X range moves one full window. When index_counter is 30,
            ' the axis shows 30 to 60, and points 31 to 59 stay inside that range.
            If index_counter Mod 30 = 0 Then
                Chart1.ChartAreas(0).AxisX.Maximum = index_counter + 30
                Chart1.ChartAreas(0).AxisX.Minimum = index_counter
            End If
            index_counter += 1
            ' The running point count is shown as text.
            txtCycle.Text = index_counter
        Catch ex As Exception

        End Try

    End Sub
 
    ''' <summary>
    ''' Turns all tipOne tooltips on or off together.
    ''' </summary>
    Private Sub chkTooltips_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTooltips.CheckedChanged

        If chkTooltips.Checked = True Then
            tipOne.Active = True
        Else : tipOne.Active = False
        End If
    End Sub
 
    ''' <summary>
    ''' Checking this option enables its own box and disables two others. Unchecking it disables
    ''' only its own box and does not enable the others again.
    ''' </summary>
    Private Sub optTA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTA.CheckedChanged
        If optTA.Checked = True Then
            gbxTAllowed.Enabled = True
            gbxReflection.Enabled = False
            gbxPTrans.Enabled = False
        Else
            gbxTAllowed.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Checking this option enables its own box and disables three others. Unchecking it disables
    ''' only gbxEStatus5.
    ''' </summary>
    Private Sub optE5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optE5.CheckedChanged
        If optE5.Checked = True Then
            gbxEStatus5.Enabled = True
            gbxTAllowed.Enabled = False
            gbxReflection.Enabled = False
            gbxPTrans.Enabled = False

        Else : gbxEStatus5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is tied to optDRM.CheckedChanged and controls gbxCDRM.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDRM.CheckedChanged
        If optDRM.Checked = True Then
            gbxCDRM.Enabled = True

        Else
            gbxCDRM.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' GroupBox8 follows the state of rbPM.
    ''' </summary>
    Private Sub rbPM_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPM.CheckedChanged
        If rbPM.Checked = True Then
            GroupBox8.Enabled = True
        Else
            GroupBox8.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' gbxAddInfo is editable only while rbIF is checked.
    ''' </summary>
    Private Sub rbIF_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIF.CheckedChanged
        If rbIF.Checked = True Then
            gbxAddInfo.Enabled = True
        Else
            gbxAddInfo.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' GroupBox15 follows the state of rbFilterlist.
    ''' </summary>
    Private Sub rbFilterlist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFilterlist.CheckedChanged
        If rbFilterlist.Checked = True Then
            GroupBox15.Enabled = True
        Else
            GroupBox15.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' GroupBox7 follows the state of rbSetfilter.
    ''' </summary>
    Private Sub rbSetfilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSetfilter.CheckedChanged
        If rbSetfilter.Checked = True Then
            GroupBox7.Enabled = True
        Else
            GroupBox7.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' GroupBox6 follows the state of rbFiltermode.
    ''' </summary>
    Private Sub rbFiltermode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFiltermode.CheckedChanged
        If rbFiltermode.Checked = True Then
            GroupBox6.Enabled = True
        Else
            GroupBox6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' gbxACollision follows the state of optAC.
    ''' </summary>
    Private Sub optAC_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAC.CheckedChanged
        If optAC.Checked = True Then
            gbxACollision.Enabled = True
        Else
            gbxACollision.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' gbxSensingMode follows the state of rbSM.
    ''' </summary>
    Private Sub rbSM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSM.CheckedChanged
        If rbSM.Checked = True Then
            gbxSensingMode.Enabled = True
        Else
            gbxSensingMode.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checking this option enables the box but disables cmbRC inside it. Nothing in this handler
    ''' enables cmbRC again.
    ''' </summary>
    Private Sub rbRC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRC.CheckedChanged
        If rbRC.Checked = True Then
            gbxRegionCode.Enabled = True
            cmbRC.Enabled = False
        Else
            gbxRegionCode.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Both the box and its combo box follow the state of rbOM, so cmbOM is always editable while
    ''' rbOM is checked.
    ''' </summary>
    Private Sub rbOM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOM.CheckedChanged
        If rbOM.Checked = True Then
            gbxOM.Enabled = True
            cmbOM.Enabled = True
        Else

            gbxOM.Enabled = False
            cmbOM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fetches the device's root page over HTTP and takes the text of each td cell with class
    ''' "inputdescription". It fills the version and four channel boxes from fixed positions in that
    ''' list, then colours each channel box by whether its text contains "#".
    ''' </summary>
    Private Sub bnConnectedDev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnConnectedDev.Click
        Dim response As String
        Dim list As New List(Of String)

        Dim request As HttpWebRequest = WebRequest.Create("http://" & cmbIP.Text & "/")

        ' GetResponse throws WebException on a failed connection or an error status; the handler
        ' then shows the message and stops.
        Try
            Using web As HttpWebResponse = request.GetResponse
                Using sr As New IO.StreamReader(web.GetResponseStream)
                    response = sr.ReadToEnd()
                End Using
            End Using
        Catch ex As WebException
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' The pattern (.*) is greedy, and "." does not cross line breaks. If two such cells share
        ' one line, a single match runs up to the last "</td>" on that line.
        Dim regex As Regex = New Regex("<td class=\""inputdescription\""\>(?<string>(.*))\<\/td\>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim mcol As MatchCollection = regex.Matches(response)

        list.Clear()

        For Each m As Match In mcol
            list.Add(m.Groups("string").Value)
        Next

        ' The channel boxes are emptied first, so any box the fills below do not reach ends up in
        ' the red "Not connected" branch. txtVers is not emptied and keeps its earlier text in
        ' that case.
        txtChn1.Text = ""
        txtChn2.Text = ""
        txtChn3.Text = ""
        txtChn4.Text = ""

        'TEXTBOX FOR RFID-RADIO MODULE STARTS HERE

        Try
            ' Entry 0 is the version. Channel n uses entries 7n-6, 7n-1 and 7n, so channel 2 uses
            ' 8, 13 and 14. A list that is too short throws at the first missing index, and the
            ' empty Catch leaves all later boxes blank.
            txtVers.Text = list(0).ToString.Replace("<br>", " ").Replace("&copy;", "").Trim
            ' A space is placed only between the first and second parts; the second and third
            ' parts are joined directly.
            txtChn1.Text = list(1).ToString.Replace("<br>", " ").Trim & " " & list(6).ToString.Replace("<br>", " ").Trim & list(7).ToString.Replace("<br>", " ").Trim
            txtChn2.Text = list(8).ToString.Replace("<br>", " ").Trim & " " & list(13).ToString.Replace("<br>", " ").Trim & list(14).ToString.Replace("<br>", " ").Trim
            txtChn3.Text = list(15).ToString.Replace("<br>", " ").Trim & " " & list(20).ToString.Replace("<br>", " ").Trim & list(21).ToString.Replace("<br>", " ").Trim
            txtChn4.Text = list(22).ToString.Replace("<br>", " ").Trim & " " & list(27).ToString.Replace("<br>", " ").Trim & list(28).ToString.Replace("<br>", " ").Trim
        Catch ex As Exception
        End Try


        ' A box counts as connected only if its text contains "#". Any other box is turned red and
        ' its text is replaced.
        If txtChn1.Text.Contains("#") And txtChn1.Text <> "" Then
            txtChn1.BackColor = Color.Green
        Else : txtChn1.BackColor = Color.Red : txtChn1.Text = "Not connected"
        End If
        If txtChn2.Text.Contains("#") And txtChn2.Text <> "" Then
            txtChn2.BackColor = Color.Green
        Else : txtChn2.BackColor = Color.Red : txtChn2.Text = "Not connected"
        End If
        If txtChn3.Text.Contains("#") And txtChn3.Text <> "" Then
            txtChn3.BackColor = Color.Green
        Else : txtChn3.BackColor = Color.Red : txtChn3.Text = "Not connected"
        End If
        If txtChn4.Text.Contains("#") And txtChn4.Text <> "" Then
            txtChn4.BackColor = Color.Green
        Else : txtChn4.BackColor = Color.Red : txtChn4.Text = "Not connected"
        End If
        'TEXTBOX FOR RFID-RADIO MODULE ENDS HERE

    End Sub

    ''' <summary>
    ''' Starts the plotting timer and disables saving while points are still being added.
    ''' </summary>
    Private Sub cmdRSSIstart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRSSIstart.Click
        txtResult.Text = "In progress..."
        cmdRSSIstart.Enabled = False
        cmdRSSIstop.Enabled = True
        tmrRSSI.Enabled = True
        Chart1.Visible = True

        txtCycle.Visible = True
        txtResult.Visible = True
        cmdSaveChart.Enabled = False
        ' The axis maximum is set to 30 only for a fresh run. When resuming, the window that the
        ' last tick set is kept.
        If index_counter = 0 Then
            Chart1.ChartAreas(0).AxisX.Maximum = 30
        End If
    End Sub

    ''' <summary>
    ''' Stopping keeps the points and index_counter, so starting again continues the numbering where
    ''' it stopped.
    ''' </summary>
    Private Sub cmdRSSIstop_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRSSIstop.Click
        txtResult.Text = "Process stopped"
        cmdRSSIstart.Enabled = True
        tmrRSSI.Enabled = False
        cmdRSSIstop.Enabled = False
        cmdSaveChart.Enabled = True
    End Sub
    ''' <summary>
    ''' Saves the chart as JPEG after the user picks a file name in a save dialog.
    ''' </summary>
    Private Sub cmdSaveChart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Dim sd As New SaveFileDialog()

        ' The timestamp is taken when the button is clicked, before the dialog opens.
        Dim timestemp_date As String = Date.Now.ToString("dd.MM.yyyy")
        Dim divider As String = "_"
        Dim timestemp_time As String = Date.Now.ToString("HHmmss")
        Dim concatenated_timestemp As String = timestemp_date & divider & timestemp_time
        ' Default file name
        sd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        sd.FileName = "TagName"
        sd.Title = "Save Chart as JPEG"

        If sd.ShowDialog(Me) = DialogResult.OK Then
            ' The suffix is added after the whole chosen path. Entering "run1" saves "run1_" plus
            ' the date, "_", the time and ".jpg". An extension the user types stays in place
            ' before the suffix.
            Chart1.SaveImage(sd.FileName & "_" & concatenated_timestemp & ".jpg", ImageFormat.Jpeg)

        End If
    End Sub
    ''' <summary>
    ''' Empties and hides the chart and resets the point count to 0. tmrRSSI is left in its current
    ''' state.
    ''' </summary>
    Private Sub cmdClearChart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearChart.Click
        Chart1.Series("RSSI-Value").Points.Clear()
        Chart1.Visible = False

        index_counter = 0
        txtCycle.Visible = False
        txtCycle.Visible = False
        Label2.Visible = False
        txtResult.Visible = False
        cmdSaveChart.Enabled = False
    End Sub
 
End Class
