' Parses each dot-separated reply string passed to refreshMonitor. It writes the fields into the
' receive text boxes and a timestamped line into txtAnzeige. Then, depending on the status field
' and on which radio buttons, tab and flags are set, it fills the MF and MD readouts, updates
' valRSSI, feeds the tag list routines, sets activebank and mirrors the data into the copy boxes.
' The one-shot flags MF_Help and MD_Help must be set true before a reply arrives, and they are
' cleared here after use. The remaining handlers keep the status strip labels current, show fixed
' help texts, open helper forms and lock some controls for one port value.
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    'Posting of F190 Client Commands

    '------------------Variables for F701 device----------------------------
    '-----------------------------------------------------------------------

#Region "Methods"

    ''' <summary>
    ''' Takes one raw reply; ascii_or_dec is not read anywhere in this method. Fields are indexed
    ''' from the split result, so result(0), the text before the first dot, is never shown. Every
    ''' path that reaches the end returns Nothing, so callers get no value back.
    ''' </summary>
    Public Function refreshMonitor(ByVal lstnng As String, ByVal ascii_or_dec As Boolean)
        Try
            ' The raw reply is logged before any parsing, so it appears in the board even when
            ' later steps fail.
            txtAnzeige.AppendText(DateTime.Now & " : Received: " & lstnng & vbNewLine)
        Catch ex As Exception
            txtAnzeige.AppendText(DateTime.Now & " : Failure." & vbNewLine)
        End Try
        ' The data box is cleared first because the loop below rebuilds it by appending to its
        ' current text.
        txtRcvHData.Clear()


        Dim output As String = ""
        Dim substring As String = ""
        Dim element As String = ""
        Dim Parameters(4) As String
        Dim values(5) As String
        Dim index_Para As Integer = 0
        Dim index_Val As Integer = 0
        Dim sep As String = "."

        ' Split string received based on "." to get Length, Command, Channel, Status and Data

        Dim result As String() = lstnng.Split(sep)

        ' Fields are read in order. A short reply fills the boxes up to the first missing index,
        ' and the rest, including strStatF190, are left empty.
        txtRcvHLength.Text = ""
        txtRcvHCmd.Text = ""
        txtRcvHChannel.Text = ""
        txtRcvHStatus.Text = ""
        txtRcvHCount.Text = ""
        strStatF190 = ""
        Try
            ' For a reply "X.00.0C.MR.01.00.02.30.31" the boxes get length "00.0C", command "MR",
            ' channel "01", status "00" and count "02". The length box joins two fields with a dot
            ' again because the split removed it.
            txtRcvHLength.Text = "" & result(1) & "." & result(2)
            txtRcvHCmd.Text = "" & result(3)
            txtRcvHChannel.Text = "" & result(4)

            txtRcvHStatus.Text = "" & result(5)
            strStatF190 = txtRcvHStatus.Text
            txtRcvHCount.Text = "" & result(6)


        Catch exz As Exception

        End Try

        ' Each field from index 7 on is appended with a leading dot, so for the example above the
        ' data text becomes ".30.31". A reply of seven fields or fewer leaves it empty.
        For i As Integer = 7 To result.Count() - 1
            substring = result(i)
            txtRcvHData.Text = txtRcvHData.Text & "." & substring
        Next


        'select status and print corresponding text to information board

        Try

            ' If the reply has fewer than six fields, result(5) throws and the empty catch at the
            ' end skips every step below, including the activebank and copy-box updates. Status
            ' codes not listed here add no line.
            Select Case result(5)
                Case "00" ' Transmission successful
                    txtAnzeige.AppendText(DateTime.Now & " : Transmission successful." + vbNewLine)


                Case "04"
                    txtAnzeige.AppendText(DateTime.Now & " : Invalid or incomplete command." & vbNewLine)

                Case "05"
                    txtAnzeige.AppendText(DateTime.Now & " : No datacarrier in field." & vbNewLine)


                Case "0F"
                    ' Drops the first 11 characters of the dot-prefixed data text before logging.
                    ' If the data text is shorter, Remove throws and the rest of this Try block is
                    ' skipped.
                    txtAnzeige.AppendText(DateTime.Now & " : Read datacarrier: " & txtRcvHData.Text.Remove(0, 11) & vbNewLine)

                Case "0A"
                    txtAnzeige.AppendText(DateTime.Now & " : Multiple datacarrier in field." & vbNewLine)


                Case "06"
                    txtAnzeige.AppendText(DateTime.Now & " : Hardware failure." & vbNewLine)


                Case "07"
                    txtAnzeige.AppendText(DateTime.Now & " : Internal device failure." & vbNewLine)

                Case "09"
                    txtAnzeige.AppendText(DateTime.Now & " : Datacarrier invalid for reader." & vbNewLine)

                Case "0E"
                    txtAnzeige.AppendText(DateTime.Now & " : Internal cache full " & vbNewLine)


            End Select


            ' MF: filter info from received string
            If result(5) = "00" And rbMF.Checked = True And MF_Help = True Then


                ' Fields from index 9 go into Parameters, which holds five entries (0 to 4). A
                ' sixth field raises an exception before the boxes are set, so MF_Help stays true
                ' and nothing after this point in the Try block runs.
                For i As Integer = 9 To result.Count() - 1
                    'information is at position 9 in result (split string) - until last substring (result.count()-1)
                    Parameters(index_Para) = result(i)
                    index_Para += 1

                Next

                ' Each of the first four parameters is passed to HexToDec and 100 is subtracted
                ' from the result before it is shown.
                txtRcVMF1.Text = RFID.HexToDec(Parameters(0)) - 100
                txtRcVMF2.Text = RFID.HexToDec(Parameters(1)) - 100
                txtRcVMF3.Text = RFID.HexToDec(Parameters(2)) - 100
                txtRcVMF4.Text = RFID.HexToDec(Parameters(3)) - 100

                ' Clearing MF_Help makes the readout one-shot: later 00 replies skip this block
                ' until MF_Help is set true again.
                MF_Help = False

            End If


            'MD:

            If result(5) = "00" And rbMD.Checked = True And MD_Help = True And tc1.SelectedTab Is TabPage2 Then


                ' This runs on a status 00 reply while MD and TabPage2 are selected and MD_Help
                ' is set.
                For i As Integer = 7 To result.Count() - 1
                    'information starts at position 7 in result (split string) - until last substring is result.count()-1
                    values(index_Val) = result(i)
                    ' values holds six entries, so this loop takes at most the fields at indices 7
                    ' to 12. More fields raise an exception, which leaves MD_Help set and shows no
                    ' message box.
                    index_Val += 1
                Next

                ' In this layout RSSI is result(9) and the channel is result(10). Power is
                ' result(11) and result(12) joined, e.g. "01" and "F4" become "01F4" before
                ' HexToDec.
                Dim RSSI As Integer = RFID.HexToDec(values(2))
                Dim Channel As Integer = RFID.HexToDec(values(3))
                substring = values(4) + values(5)

                If InStr(substring, sep) > 0 Then
                    substring = Replace(substring, sep, "")
                End If

                Dim TXPower As Integer = RFID.HexToDec(substring)

                MessageBox.Show("RSSI:" & RSSI & vbNewLine & "TXChan:" & Channel & vbNewLine & "TXPower:" & TXPower & " mW", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' One-shot like the MF readout: the message box appears once per setting of
                ' MD_Help.
                MD_Help = False
            End If

            ' add tuning info info to parameter window: (MT cmd)
            If result(5) = "0B" Then


                ' The 0B layout sits one field earlier than the MD one: RSSI is result(8), the
                ' channel result(9) and power result(10) plus result(11). This branch and the MD
                ' block need different status values, so they never share index_Val on the same
                ' reply.
                For i As Integer = 7 To result.Count() - 1
                    'information starts at position 7 in result (split string) - until last substring is result.count()-1
                    values(index_Val) = result(i)
                    index_Val += 1
                Next

                Dim RSSI As Integer = RFID.HexToDec(values(1))
                ' valRSSI is a field, so the RSSI taken from a 0B reply outlives this call.
                valRSSI = RSSI
                Dim Channel As Integer = RFID.HexToDec(values(2))
                substring = values(3) + values(4)

                If InStr(substring, sep) > 0 Then
                    substring = Replace(substring, sep, "")
                End If

                Dim TXPower As Integer = RFID.HexToDec(substring)


                ' A 0B reply also clears MD_Help, so a pending MD request shows no message box on
                ' a later 00 reply.
                MD_Help = False
            ElseIf result(5) = "0F" And txtRcvHData.Text = ".30.30.30.30" Then
                valRSSI = 0
            End If


            ' Multiframe replies go to ReadList_Multiframe only on the Read/Write Data tab. The
            ' ElseIf clears lvEPC for a status 05 single-frame reply of the enhanced read special
            ' fixcode command.
            If optSFix.Checked = True And rbMultiFrm.Checked = True And tc1.SelectedTab.Text = "Read/Write Data" Then
                ReadList_Multiframe(txtRcvHData.Text, txtRcvHStatus.Text)

            ElseIf cmbReadWrite.Text = "enhanced read special fixcode" And txtRcvHStatus.Text = "05" And rbSingleFrm.Checked = True Then

                lvEPC.Items.Clear()

            End If


            If optSFix.Checked = True And rbSingleFrm.Checked = True And (txtRcvHData.Text <> "" Or txtRcvHStatus.Text <> "") Then
                ' Runs in addition to the block above. With optSFix on, a status 05 single-frame
                ' reply first clears lvEPC and is then passed here, since its status text is not
                ' empty.
                ReadList_Singleframe(txtRcvHData.Text, txtRcvHStatus.Text)
            End If


            ' AndAlso stops at the first false test, so result(7) is read only when optFix is on
            ' and the reply has at least eight fields.
            If optFix.Checked AndAlso result.Count() > 7 AndAlso result(7) = "E2" AndAlso tc1.SelectedTab.Text = "Read/Write Data" Then
                readtolist_taginfo_singleframe(txtRcvHData.Text)

            End If


            If optFix.Checked = True And rbMultiFrm.Checked = True Then

                For n As Integer = 7 To result.Count() - 1
                    If result(n).Contains("E2") Then
                        ' Called once for each data field containing "E2", each time with the
                        ' whole data text, so a reply with two such fields passes the same text
                        ' twice.
                        readtolist_taginfo_multiframe(txtRcvHData.Text)
                    End If
                Next

            End If


            'show active bank in status bar at left

            If connection = True Then
                activebank = txtRcvHData.Text

                ' Takes the last two characters of the data text, e.g. ".30.02" gives "02", shown
                ' as TID. Codes outside 00 to 03 stay as those two characters. Data text shorter
                ' than two characters makes Substring throw, which also skips the copy-box updates
                ' below.
                activebank = activebank.Substring(activebank.Length - 2)

                Select Case activebank

                    Case "00"
                        activebank = "reserved - password area"

                    Case "01"
                        activebank = "UII/EPC"

                    Case "02"
                        activebank = "TID"

                    Case "03"
                        activebank = "User Memory"

                End Select

            End If


            ' Shows the values in copy-textbox:


            If Copy = True Then
                ' Copy and Copy2 are checked separately, so both boxes can receive the same data
                ' from one reply.
                txtCopy1.Text = txtRcvHData.Text
            End If

            If Copy2 = True Then
                txtCopy2.Text = txtRcvHData.Text
            End If

        Catch e As Exception

        End Try

        ' counter grows once per call that gets this far; exceptions inside the Try blocks are
        ' swallowed and do not stop it.
        counter += 1
        Return Nothing

    End Function


    Private Sub tsslblProgram_TextChanged(sender As System.Object, e As System.EventArgs) Handles tsslblProgram.TextChanged
        ' Any text written to this label is replaced by the fixed program string.
        tsslblProgram.Text = "RFID Supervisor 1.8.1"
    End Sub

    Private Sub tsslblIP_TextChanged(sender As System.Object, e As System.EventArgs) Handles tsslblIP.TextChanged
        Dim ipAddress As System.Net.IPAddress
        ' The first resolved IPv4 non-loopback address is shown, else the first address. On a host
        ' with several adapters it may not be the one facing the reader.
        ipAddress = Array.Find(System.Net.Dns.GetHostEntry(My.Computer.Name).AddressList, Function(a) a.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork AndAlso Not System.Net.IPAddress.IsLoopback(a))
        ' Runs when the first lookup found no IPv4 non-loopback address. It repeats the DNS lookup
        ' and takes entry 0, which throws if the host resolves to no address at all.
        If ipAddress Is Nothing Then ipAddress = System.Net.Dns.GetHostEntry(My.Computer.Name).AddressList(0)
        tsslblIP.Text = ipAddress.ToString
    End Sub

    Private Sub tmrUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles tmrUpdate.Tick
        ' The date is turned into text with the current culture's format on every timer tick.
        tsslblDate.Text = DateTime.Now
    End Sub

    Private Sub lnkTAllowed_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTAllowed.LinkClicked
        ' The help links only show fixed text and change no reader setting.
        MessageBox.Show("Sets the permitted number of write or read attempts, or outputs the permitted number of attempts" & vbNewLine & "Possible values: 1 - 255", "Tries Allowed", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkEnhanced5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEnhanced5.LinkClicked
        MessageBox.Show("Sets the number of unsuccessful read/write attempts until a status 5 is output for an enhanced command, or outputs the number" & vbNewLine & "Possible values: 0 - 252", "Enhanced Status 5", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkCommand_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCommand.LinkClicked
        ' Show opens the helper form modelessly, so this form stays usable while it is open.
        frmCommand.Show()
    End Sub

    Private Sub lnkStatus_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStatus.LinkClicked
        frmStatus.Show()
    End Sub

    Private Sub lnkDRMChannel_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDRMChannel.LinkClicked
        frmDRM.Show()
    End Sub

    Private Sub lnkDRM_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDRM.LinkClicked
        frmChannel.Show()
    End Sub

    Private Sub lnkDSend_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDSend.LinkClicked
        frmValue.Show()
    End Sub

    Private Sub lnkPTransmit_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPTransmit.LinkClicked
        MessageBox.Show("Sets the transmitting power in mWerp or reads out the set transmitting power." & vbNewLine & "Possible values:" & vbNewLine & "Europe/India/Russia/Singapore/Vietnam: 20 - 200 mW" & vbNewLine & "China: 30 - 300 mW" & vbNewLine & "USA: 50 - 500 mW", "Power Transmit", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkHelp_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        MessageBox.Show("Adds a non-transmission period [in ms]" & vbNewLine & "Possible values:" & vbNewLine & "0 - 65535", "Sensing Mode", MessageBoxButtons.OK)
    End Sub

    Private Sub LinkLabel2_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDisplayNT.LinkClicked
        MessageBox.Show("Number of estimated Tags in field" & vbNewLine & "Possible values:" & vbNewLine & "1 - 255" & vbNewLine & "255 = off", "Number of Tags", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkPM_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPM.LinkClicked
        MessageBox.Show("Select between Single- and Multiframe" & vbNewLine & "53 = Single Frame Protocol" & vbNewLine & "4D = Multi Frame Protocol" & vbNewLine & "default = 0x4D", "Protocol Mode", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkIF_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIF.LinkClicked
        MessageBox.Show("Display additional information in case of successful reading-operation and activated Multiframe-Protocol" & vbNewLine & _
                        "00 = no additional information" & vbNewLine & _
                        "01 = additional information" & vbNewLine & "default = 00", "Additional Information", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkMemoryBnk_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMemoryBnk.LinkClicked
        MessageBox.Show("Select bank for Read/Write access" & vbNewLine & "Possible values:" & vbNewLine & "1 = UII/EPC" & vbNewLine & "2 = TID" & vbNewLine & "3 = User Memory", "Sensing Mode", MessageBoxButtons.OK)
    End Sub


    Private Sub lnkAntennaPol_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAntennaPol.LinkClicked
        MessageBox.Show("Switches polarization to linear/circular or reads out the currently set polarization" & vbNewLine & "R = Right-handed circular" & vbNewLine & "V = Vertically linear" & vbNewLine & "H = Horizontally linear", "Antenna Polarization", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkqVal_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkqVal.LinkClicked
        ' With the default Q of 2 the text means 2^2 = 4 time slots; Q = 7 gives 128.
        MessageBox.Show("QW defines the Q value used for anticollision. The number of time slots is defined as 2^Q." & vbNewLine & "Possible values: 0 - 7" & vbNewLine & "Default: 2", "Q-Value", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkRC_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRC.LinkClicked
        MessageBox.Show("Country identifier to operate within a maximum frequency range with the appropriate settings for the relevant country." & vbNewLine & "Europe: 865 MHz ... 868 MHz" & vbNewLine &
                        "USA: 902 MHz ... 928 MHz" & vbNewLine & "China: 920 MHz ... 925 MHz" & vbNewLine & "India: 865 MHz ... 867 MHz" & vbNewLine & "Singapur/Vietnam: 866 MHz ... 868 MHz",
                        "Region Code", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkOM_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOM.LinkClicked
        MessageBox.Show("Tun on/off voltage on chosen 'Output-Channel' according to the selected Mode:" & vbNewLine & _
                        "00 = off" & vbNewLine & _
                        "01 = Output signal follows yellow LED" & vbNewLine & _
                        "02 = Output signal inverted to Mode 1", "Additional Information", MessageBoxButtons.OK)
    End Sub

    Private Sub txtPort_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPort.TextChanged
        ' The comparison is on the exact text and reruns on every keystroke. Any other value,
        ' including an empty box or one with spaces, enables the five controls again.
        If txtPort.Text = "10005" Then
            cmdManual.Enabled = False
            cmdCTag.Enabled = False
            cmbReadWrite.Enabled = False
            cmdQuit.Enabled = False
            cmdAntenna1.Enabled = False
        Else
            cmdManual.Enabled = True
            cmdCTag.Enabled = True
            cmbReadWrite.Enabled = True
            cmdQuit.Enabled = True
            cmdAntenna1.Enabled = True
        End If
    End Sub

#End Region

End Class
