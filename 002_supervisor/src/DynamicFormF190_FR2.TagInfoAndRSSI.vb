' Turns tag-information replies into rows of ListViewTID, runs an RSSI chart for one tag chosen in
' lvEPC, reads channel status from a device web page, and enables or disables option controls to
' match the radio buttons and check boxes. Tag replies come as single-frame or multi-frame text.
' Both parsers map a type code to a tag model through the same table, and both skip any reply
' already held in Commands. RSSI setup runs in a fixed order: cmdRSSI_Click sets the protocol mode
' and IF, RSSI_into_Graph_Init then filters on ID_of_tag, and cmdRSSIstart starts tmrRSSI, which
' sends a read and plots valRSSI on each tick. Between telegrams the code busy-waits on the shared
' counter and replyDeadline fields.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports RFIDLibrary.RFIDControl
Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form
#Region "F190_FR2_InventoryID"

    ''' <summary>
    ''' Parses one single-frame reply into a tag row. The fields sit at fixed character positions,
    ''' so a command that is too short makes Substring throw. The empty Catch swallows that, and no
    ''' row is added.
    ''' </summary>
    Private Sub readtolist_taginfo_singleframe(command As String)
        Try
            ' The vendor code is the one character at index 7. The type code is the four
            ' characters from index 8, and the PC/EPC data is everything from index 13 on. Each of
            ' these sits 6, 7 and 12 characters after index 1, where the row text starts.
            Dim dsfid As String = command.Substring(7, 1)
            Dim tagtype As String = command.Substring(8, 4)
            Dim PC_EPC As String = command.Substring(13)
            Dim bit_len As String
            ' Dots between the hex digits are removed first, so the length below counts hex digits
            ' only. The type code also loses its dot, which is why the cases below are three
            ' characters long.
            PC_EPC = PC_EPC.Replace(".", "")
            tagtype = tagtype.Replace(".", "")
            ' Two hex digits make one byte of eight bits. For example, 24 digits give (24 / 2) * 8
            ' = 96. The division is a Double, so an odd count such as 25 still gives a whole
            ' number, 100, and that number is stored as text.
            bit_len = (Len(PC_EPC) / 2) * 8
            Dim dsfid_name As String
            ' The character is compared as text, so any other character, a hex letter included,
            ' is shown as unknown.
            Select Case dsfid
                Case "1"
                    dsfid_name = "Impinj"
                Case "3"
                    dsfid_name = "Alien"
                Case "6"
                    dsfid_name = "NXP"
                Case "7"
                    dsfid_name = "ST"
                Case Else
                    dsfid_name = "unknown"
            End Select
            Dim tagname As String
            Dim orig_epc As String
            Dim orig_tid As String
            ' Looks up the model name and the EPC and TID sizes as display text. A hyphen means
            ' the table gives no TID size. A range such as "96..480" is shown as written. The
            ' four-character field only matches a case if removing dots leaves exactly three
            ' characters. Any other code shows unknown in all three columns.
            Select Case tagtype
                Case "001"
                    tagname = "UCode G2"
                    orig_epc = "96"
                    orig_tid = "224"
                Case "003"
                    tagname = "UCode G2XM"
                    orig_epc = "240"
                    orig_tid = "512"
                Case "004"
                    tagname = "UCode G2XL"
                    orig_epc = "240"
                    orig_tid = "-"
                Case "806"
                    tagname = "UCode G2iL"
                    orig_epc = "128"
                    orig_tid = "-"
                Case "807"
                    tagname = "UCode G2iL+"
                    orig_epc = "128"
                    orig_tid = "-"
                Case "80D"
                    tagname = "UCode I2C 4011"
                    orig_epc = "160"
                    orig_tid = "3328"
                Case "88D"
                    tagname = "UCode I2C 4021"
                    orig_epc = "160"
                    orig_tid = "3328"
                Case "050"
                    tagname = "Monaco64"
                    orig_epc = "96"
                    orig_tid = "64"
                Case "071"
                    tagname = "Monza 2.0"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "093"
                    tagname = "Monza 3.0"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "100"
                    tagname = "Monza 4D"
                    orig_epc = "128"
                    orig_tid = "32"
                Case "10C"
                    tagname = "Monza 4E"
                    orig_epc = "496"
                    orig_tid = "128"
                Case "105"
                    tagname = "Monza 4QT"
                    orig_epc = "128"
                    orig_tid = "512"
                Case "104"
                    tagname = "Monza 4U"
                    orig_epc = "128"
                    orig_tid = "512"
                Case "130"
                    tagname = "Monza 5"
                    orig_epc = "128"
                    orig_tid = "32"
                Case "140"
                    tagname = "Monza X-2K Dura"
                    orig_epc = "128"
                    orig_tid = "2176"
                Case "FF0"
                    tagname = "Monza X-8K Dura"
                    orig_epc = "128"
                    orig_tid = "8192"
                Case "160"
                    tagname = "Monza R6"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "411"
                    tagname = "Higgs2"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "412"
                    tagname = "Higgs3"
                    orig_epc = "96..480"
                    orig_tid = "64..512"
                Case "240"
                    tagname = "XRAG2"
                    orig_epc = "176"
                    orig_tid = "128"
                Case Else
                    tagname = "unknown"
                    orig_epc = "unknown"
                    orig_tid = "unknown"
            End Select
            ' The whole raw command is the duplicate key. Reading the same tag again with an
            ' identical reply adds no second row, but any change in the text counts as a new tag.
            If Commands.Contains(command) = False Then
                Commands.Add(command)
                Dim new_tagid As New ListViewItem
                ' Drops the first character of the command. The columns follow the ListViewTID
                ' order: row text, model, vendor, bit length, EPC size, TID size, time first seen.
                new_tagid.Text = command.Substring(1)
                new_tagid.SubItems.Add(tagname)
                new_tagid.SubItems.Add(dsfid_name)
                new_tagid.SubItems.Add(bit_len)
                new_tagid.SubItems.Add(orig_epc)
                new_tagid.SubItems.Add(orig_tid)
                new_tagid.SubItems.Add(DateTime.Now.ToString)
                ListViewTID.Items.Add(new_tagid)
            End If

            
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Parses a multi-frame reply. The tag data is found by searching for "E2" rather than by a
    ''' fixed start, because data comes before it in the frame.
    ''' </summary>
    Private Sub readtolist_taginfo_multiframe(command As String)
        Try
            ' InStr is 1-based and returns 0 when "E2" is missing. The result is kept as a String,
            ' and each "i + n" below converts it back to a number.
            Dim i As String = InStr(command, "E2")
            ' The offsets equal the single-frame ones measured from the "E2" position (zero-based
            ' i - 1). For example, i + 5 = (i - 1) + 6 matches index 7 in a frame whose row text
            ' starts at index 1.
            Dim dsfid As String = command.Substring(i + 5, 1)
            Dim tagtype As String = command.Substring(i + 6, 4)
            Dim PC_EPC As String = command.Substring(i + 11)
            Dim bit_len As String
            PC_EPC = PC_EPC.Replace(".", "")
            tagtype = tagtype.Replace(".", "")
            bit_len = (Len(PC_EPC) / 2) * 8
            Dim dsfid_name As String
            ' Unlike the single-frame parser, these cases are numbers. The character is converted
            ' to a number for the comparison, so a non-digit throws and the outer Catch drops the
            ' whole reply.
            Select Case dsfid
                Case 1
                    dsfid_name = "Impinj"
                Case 3
                    dsfid_name = "Alien"
                Case 6
                    dsfid_name = "NXP"
                Case 7
                    dsfid_name = "ST"
                Case Else
                    dsfid_name = "unknown"
            End Select
            Dim tagname As String
            Dim orig_epc As String
            Dim orig_tid As String
            ' Same model table as in readtolist_taginfo_singleframe. A change to one must be made
            ' to the other, or the two modes will report different models for one code.
            Select Case tagtype
                Case "001"
                    tagname = "UCode G2"
                    orig_epc = "96"
                    orig_tid = "224"
                Case "003"
                    tagname = "UCode G2XM"
                    orig_epc = "240"
                    orig_tid = "512"
                Case "004"
                    tagname = "UCode G2XL"
                    orig_epc = "240"
                    orig_tid = "-"
                Case "806"
                    tagname = "UCode G2iL"
                    orig_epc = "128"
                    orig_tid = "-"
                Case "807"
                    tagname = "UCode G2iL+"
                    orig_epc = "128"
                    orig_tid = "-"
                Case "80D"
                    tagname = "UCode I2C 4011"
                    orig_epc = "160"
                    orig_tid = "3328"
                Case "88D"
                    tagname = "UCode I2C 4021"
                    orig_epc = "160"
                    orig_tid = "3328"
                Case "050"
                    tagname = "Monaco64"
                    orig_epc = "96"
                    orig_tid = "64"
                Case "071"
                    tagname = "Monza 2.0"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "093"
                    tagname = "Monza 3.0"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "100"
                    tagname = "Monza 4D"
                    orig_epc = "128"
                    orig_tid = "32"
                Case "10C"
                    tagname = "Monza 4E"
                    orig_epc = "496"
                    orig_tid = "128"
                Case "105"
                    tagname = "Monza 4QT"
                    orig_epc = "128"
                    orig_tid = "512"
                Case "104"
                    tagname = "Monza 4U"
                    orig_epc = "128"
                    orig_tid = "512"
                Case "130"
                    tagname = "Monza 5"
                    orig_epc = "128"
                    orig_tid = "32"
                Case "140"
                    tagname = "Monza X-2K Dura"
                    orig_epc = "128"
                    orig_tid = "2176"
                Case "FF0"
                    tagname = "Monza X-8K Dura"
                    orig_epc = "128"
                    orig_tid = "8192"
                Case "160"
                    tagname = "Monza R6"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "411"
                    tagname = "Higgs2"
                    orig_epc = "96"
                    orig_tid = "-"
                Case "412"
                    tagname = "Higgs3"
                    orig_epc = "96..480"
                    orig_tid = "64..512"
                Case "240"
                    tagname = "XRAG2"
                    orig_epc = "176"
                    orig_tid = "128"
                Case Else
                    tagname = "unknown"
                    orig_epc = "unknown"
                    orig_tid = "unknown"
            End Select
            If Commands.Contains(command) = False Then
                Commands.Add(command)
                Dim new_tagid As New ListViewItem
                ' The row text starts at the "E2" itself, because InStr's 1-based position minus
                ' one gives the zero-based index.
                new_tagid.Text = command.Substring(i - 1)
                new_tagid.SubItems.Add(tagname)
                new_tagid.SubItems.Add(dsfid_name)
                new_tagid.SubItems.Add(bit_len)
                new_tagid.SubItems.Add(orig_epc)
                new_tagid.SubItems.Add(orig_tid)
                new_tagid.SubItems.Add(DateTime.Now.ToString)
                ListViewTID.Items.Add(new_tagid)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Records which tag the RSSI setup should filter on. The handler also fires when the selection
    ''' is cleared, so the count check keeps the previous ID_of_tag instead of indexing an empty
    ''' selection.
    ''' </summary>
    Private Sub lvEPC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvEPC.SelectedIndexChanged

        If lvEPC.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' The second column of the selected lvEPC row holds the tag ID. This field is what
        ' cmdRSSI_Click later passes to RSSI_into_Graph_Init.
        ID_of_tag = lvEPC.SelectedItems.Item(0).SubItems(1).Text
    End Sub
    ''' <summary>
    ''' Sends three telegrams in a fixed order: filter mode 00, then the filter for tagtofilter,
    ''' then filter mode 01. It returns right after the third send without waiting, so the caller
    ''' must wait for that reply before sending more.
    ''' </summary>
    Private Sub RSSI_into_Graph_Init(ByVal tagtofilter As String)
        '**********Set filtermode to 00*********

        telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "00")
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
        End If

        ' Busy-waits with DoEvents until counter has advanced by at least two before the next
        ' telegram is sent, five seconds at most, and does not wait after a failed send. DoEvents
        ' also lets other form events run during the wait.
        Dim count As Integer = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= count OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        '**********Set filter*************

        telegramm = RFID.set_filter(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "00", "01", "0", "0", "0", tagtofilter)
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
           
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
        End If

        ' Rebased on the current counter, so replies that arrived during the first wait do not
        ' count toward this one.
        count = counter + 2

        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()
        Loop Until counter >= count OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
        '************Set Filtermode 01***********

        telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "01")
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
            
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
        End If
    End Sub
    ''' <summary>
    ''' Prepares the reader and chart for RSSI reading of the tag selected in lvEPC. It does not
    ''' start polling; cmdRSSIstart does that.
    ''' </summary>
    Private Sub cmdRSSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRSSI.Click
        Dim answer As DialogResult
        answer = MessageBox.Show("Multiframe-Mode and parameter 'IF' need to be set in order to read RSSI!" + vbNewLine + "RFID Supervisor will set up these parameter automatically.", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        ' Pressing Cancel leaves here, so the Else branch below only shows the select-a-tag
        ' prompt when no tag is selected.
        If answer <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' With Cancel already handled, this test in practice only checks that a tag is selected.
        If answer = Windows.Forms.DialogResult.OK And lvEPC.SelectedItems.Count > 0 Then
            '**********Set Multiframe Mode***********
            telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "4D")
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
               
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
            Dim count As Integer = counter + 2

            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= count OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
            '************Set IF mode=1*************
            telegramm = RFID.write_IF(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "01")
            If telegramm.success = RFID.sendstatus.ok Then
                txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
                
            ElseIf telegramm.success = RFID.sendstatus.failed Then
                txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
            End If
            count = counter + 2

            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= count OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

            ' ID_of_tag comes from lvEPC_SelectedIndexChanged. A tag selected in the list
            ' therefore always has a value here.
            RSSI_into_Graph_Init(ID_of_tag)


            ' Waits for the reply to the last telegram sent inside RSSI_into_Graph_Init. That is
            ' why telegramm, which now holds that telegram, is tested here.
            count = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= count OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


            ' The points are cleared and index_counter is reset, so cycle numbering and the
            ' axis window start again from the beginning.
            Chart1.Series("RSSI-Value").Points.Clear()
            index_counter = 0
            Chart1.Enabled = True

            txtCycle.Visible = True
            txtResult.Visible = True

            ' Both start and stop are enabled here; cmdRSSIstart_Click then disables start while
            ' polling runs.
            cmdRSSIstop.Enabled = True
            cmdRSSIstart.Enabled = True
            cmdSaveChart.Enabled = True
            cmdClearChart.Enabled = True


            ' Switches the form to the chart tab so the user can start polling from there.
            tc1.SelectedTab = TabPage5
        Else
            MessageBox.Show("Please select a Tag from list first!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Each tick sends one read and plots the current valRSSI. The send does not wait for a reply,
    ''' so the point added is whatever valRSSI holds at this moment.
    ''' </summary>
    Private Sub tmrRSSI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRSSI.Tick
        telegramm = RFID.single_read_special_fixcode_UHF(cmbChannel.Text)

        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
          
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send." & vbNewLine)
        End If
        Try
            ' Any chart error, such as a missing "RSSI-Value" series, is swallowed by the Catch.
            ' The cycle count is then not advanced for that tick.
            Chart1.Series("RSSI-Value").Points.AddY(valRSSI)
            Chart1.Series("RSSI-Value").Points.Invalidate()

            ' Shifts the x-axis window every 30 points. At index_counter 0 the window is 0..30, at
            ' 30 it becomes 30..60, and so on, so only the latest block of up to 30 points is in
            ' view.
            If (index_counter Mod 30 = 0) Then

                Chart1.ChartAreas(0).AxisX.Maximum = index_counter + 30
                Chart1.ChartAreas(0).AxisX.Minimum = index_counter

            End If
            index_counter = index_counter + 1
            txtCycle.Text = index_counter
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Sets tipOne.Active to the check box state, so every tooltip on the form turns on or off
    ''' together.
    ''' </summary>
    Private Sub chkTooltips_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTooltips.CheckedChanged
        If chkTooltips.Checked = True Then
            tipOne.Active = True
        Else
            tipOne.Active = False
        End If
    End Sub
    ''' <summary>
    ''' Selecting polarisation disables the reflection and transmit-power groups. Clearing it only
    ''' disables its own group and leaves those two as they are.
    ''' </summary>
    Private Sub optPolar1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPolar.CheckedChanged
        If optPolar.Checked = True Then
            gbxAPolar.Enabled = True
            gbxReflection.Enabled = False
            gbxPTrans.Enabled = False
        Else
            gbxAPolar.Enabled = False
        End If
    End Sub
    Private Sub optTA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTA.CheckedChanged
        If optTA.Checked = True Then
            gbxTAllowed.Enabled = True
            gbxReflection.Enabled = False
            gbxPTrans.Enabled = False
        Else
            gbxTAllowed.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Selecting this option also disables gbxTAllowed as well as the reflection and transmit-power
    ''' groups.
    ''' </summary>
    Private Sub optE5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optE5.CheckedChanged
        If optE5.Checked = True Then
            gbxEStatus5.Enabled = True
            gbxTAllowed.Enabled = False
            gbxReflection.Enabled = False
            gbxPTrans.Enabled = False
        Else
            gbxEStatus5.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Checking "set" unchecks the matching "read" box chkRTA, so set and read are never both
    ''' checked. Only the set option enables the value field.
    ''' </summary>
    Private Sub chkSTA_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSTA.CheckedChanged
        If chkSTA.Checked = True Then
            nudTA.Enabled = True
            chkRTA.Checked = False
        Else
            nudTA.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same pairing as chkSTA: checking set unchecks chkRE5 and enables nudSE5.
    ''' </summary>
    Private Sub chkSE5_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSE5.CheckedChanged
        If chkSE5.Checked = True Then
            nudSE5.Enabled = True
            chkRE5.Checked = False
        Else
            nudSE5.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only the ComboBox children of gbxCDRM are toggled. Other controls in the group keep their
    ''' state, and checking also unchecks the read box chkRCD.
    ''' </summary>
    Private Sub chkSCD_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSCD.CheckedChanged
        Dim ctrl As Control

        If chkSCD.Checked = True Then
            For Each ctrl In gbxCDRM.Controls
                If TypeOf (ctrl) Is ComboBox Then
                    ctrl.Enabled = True
                End If
            Next
            chkRCD.Checked = False
        Else
            For Each ctrl In gbxCDRM.Controls
                If TypeOf (ctrl) Is ComboBox Then
                    ctrl.Enabled = False
                End If
            Next
        End If

    End Sub
    Private Sub optDRM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDRM.CheckedChanged
        If optDRM.Checked = True Then
            gbxCDRM.Enabled = True
        Else
            gbxCDRM.Enabled = False
        End If
    End Sub
    Private Sub rbPM_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPM.CheckedChanged
        If rbPM.Checked = True Then
            GroupBox8.Enabled = True
        Else
            GroupBox8.Enabled = False
        End If
    End Sub
    Private Sub rbIF_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIF.CheckedChanged
        If rbIF.Checked = True Then
            gbxAddInfo.Enabled = True
        Else
            gbxAddInfo.Enabled = False
        End If
    End Sub
    Private Sub rbFilterlist_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFilterlist.CheckedChanged
        If rbFilterlist.Checked = True Then
            GroupBox15.Enabled = True
        Else
            GroupBox15.Enabled = False
        End If
    End Sub
    Private Sub rbSetfilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSetfilter.CheckedChanged
        If rbSetfilter.Checked = True Then
            GroupBox7.Enabled = True
        Else
            GroupBox7.Enabled = False
        End If
    End Sub
    Private Sub rbFiltermode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFiltermode.CheckedChanged
        If rbFiltermode.Checked = True Then
            GroupBox6.Enabled = True
        Else
            GroupBox6.Enabled = False
        End If
    End Sub
    Private Sub optAC_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAC.CheckedChanged
        If optAC.Checked = True Then
            gbxACollision.Enabled = True
        Else
            gbxACollision.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so this runs only if it is attached to an event somewhere else.
    ''' Checking bnWAC enables cmbAC and unchecks bnRAC.
    ''' </summary>
    Private Sub chkWAC_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bnWAC.Checked = True Then
            cmbAC.Enabled = True
            bnRAC.Checked = False
        Else
            cmbAC.Enabled = False
        End If
    End Sub
  
    Private Sub rbSM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSM.CheckedChanged
        If rbSM.Checked = True Then
            gbxSensingMode.Enabled = True
        Else
            gbxSensingMode.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The region-code group is enabled but its combo box is disabled, so the region code is shown
    ''' but cannot be chosen here.
    ''' </summary>
    Private Sub rbRC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRC.CheckedChanged
        If rbRC.Checked = True Then
            gbxRegionCode.Enabled = True
            cmbRC.Enabled = False
        Else
            gbxRegionCode.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Enables or disables the group and its combo box together. Unlike rbRC, cmbOM is editable
    ''' whenever the group is.
    ''' </summary>
    Private Sub rbOM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOM.CheckedChanged
        If rbOM.Checked = True Then
            gbxOM.Enabled = True
            cmbOM.Enabled = True
        Else
            gbxOM.Enabled = False
            cmbOM.Enabled = False
        End If
    End Sub
    Private Sub rbNC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNC.CheckedChanged
        If rbNC.Checked = True Then
            gbxNC.Enabled = True
            nudNC.Enabled = True
        Else
            gbxNC.Enabled = False
            nudNC.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fetches the root page of the device at cmbIP over HTTP and reads the version and four
    ''' channel descriptions from it. It colours each channel field green if the text contains "#"
    ''' and red otherwise.
    ''' </summary>
    Private Sub bnConnectedDev_Click(sender As System.Object, e As System.EventArgs) Handles bnConnectedDev.Click
        Dim strHTML As String
        Dim objHttpWebRequest As HttpWebRequest
        Dim objHttpWebResponse As HttpWebResponse
        Dim listOfString As New List(Of String)

        ' GetResponse throws on an unreachable address or an error status. The message is then
        ' shown and the handler leaves without updating any channel field.
        Try
            objHttpWebRequest = HttpWebRequest.Create("http://" & cmbIP.Text & "/")
            objHttpWebResponse = objHttpWebRequest.GetResponse()
        Catch ex As WebException
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        Dim objStreamReader As StreamReader
        objStreamReader = New StreamReader(objHttpWebResponse.GetResponseStream())
        strHTML = objStreamReader.ReadToEnd()
        ' The reader and the response are closed right after reading, before parsing, so the
        ' connection is released even if parsing later fails.
        objStreamReader.Close()
        objHttpWebResponse.Close()

        ' Captures the contents of each td cell with class inputdescription, ignoring case. The
        ' (.*) part is greedy and does not cross line breaks, so with two such cells on one line a
        ' single match runs up to the last closing cell tag.
        Dim match_hyperlink_rx As New Regex("<td class=\""inputdescription\""\>(?<string>(.*))\<\/td\>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim matches As MatchCollection = match_hyperlink_rx.Matches(strHTML)

        listOfString.Clear()

        For Each _match As Match In matches
            listOfString.Add(_match.Groups("string").Value)
        Next

        ' The channel fields are cleared first, so values from an earlier query cannot survive a
        ' page with fewer cells. Cleared fields end up as "Not connected" below.
        txtChn1.Text = ""
        txtChn2.Text = ""
        txtChn3.Text = ""
        txtChn4.Text = ""
        Try
            ' Entry 0 is the version. Each channel then uses a block of seven entries starting at
            ' 1 + 7k, joining entries base, base + 5 and base + 6. For example, channel 3 (k = 2)
            ' uses 15, 20 and 21. The last two are joined without a space.
            txtVers.Text = listOfString(0).ToString().Replace("<br>", " ").Replace("&copy;", "").Trim

            txtChn1.Text = listOfString(1).ToString().Replace("<br>", " ").Trim + " " + listOfString(6).ToString().Replace("<br>", " ").Trim + listOfString(7).ToString().Replace("<br>", " ").Trim
            txtChn2.Text = listOfString(8).ToString().Replace("<br>", " ").Trim + " " + listOfString(13).ToString().Replace("<br>", " ").Trim + listOfString(14).ToString().Replace("<br>", " ").Trim
            txtChn3.Text = listOfString(15).ToString().Replace("<br>", " ").Trim + " " + listOfString(20).ToString().Replace("<br>", " ").Trim + listOfString(21).ToString().Replace("<br>", " ").Trim
            ' If the page has fewer than 29 matches, indexing throws and the Catch stops here.
            ' Fields already filled keep their text, and the rest stay empty.
            txtChn4.Text = listOfString(22).ToString().Replace("<br>", " ").Trim + " " + listOfString(27).ToString().Replace("<br>", " ").Trim + listOfString(28).ToString().Replace("<br>", " ").Trim

        Catch ex As Exception

        End Try

        ' A field counts as connected only if its text contains "#". Empty or failed fields are
        ' set to red with the text "Not connected".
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

    ''' <summary>
    ''' Starts the RSSI polling timer and shows the chart. Saving is disabled while polling runs,
    ''' and start is disabled so a second click cannot restart it.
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

        ' The axis is only initialised on the first start after setup. Later starts keep the window
        ' last set by tmrRSSI_Tick.
        If index_counter = 0 Then
            Chart1.ChartAreas(0).AxisX.Maximum = 30
        End If
    End Sub
End Class
