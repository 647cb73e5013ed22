' Turns each reply frame from the reader, a period-separated string, into what the form shows.
' refreshMonitor logs the raw frame and splits it on periods. It fills the header boxes from
' fields 1 to 6 and the data box from field 7 onward. It then uses the status field to log a
' message, decode parameter replies, feed the tag lists and set the active memory bank. Its later
' steps read back the dotted text it built in txtRcvHData, so that box must be filled first. The
' other handlers keep the status strip current, lock controls for one port value, and open help
' text or helper forms.
Imports System.Net
Imports System.Net.Sockets
Imports RFIDLibrary.RFIDControl.RFID

Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Called with one received frame; the flags MF_Help and MD_Help make the multiframe and
    ''' parameter decodes run once and then switch off. valRSSI, activebank, strStatF190 and counter
    ''' are form state it updates for other code.
    ''' </summary>
    Function refreshMonitor(ByVal lstnng As String, ByVal ascii_or_dec As Boolean) 'lstnng represents the incoming datastring

        ' refreshing monitor section

        Try
            ' The raw frame is logged before any parsing, so even a frame that fails to parse
            ' leaves a trace in the log.
            txtAnzeige.AppendText(DateTime.Now & " : " & "Received: " & lstnng & Chr(13) & Chr(10))
        Catch ex As Exception
            txtAnzeige.AppendText(DateTime.Now & " : " & "Failure." & Chr(13) & Chr(10))
        End Try

        ' Cleared because the loop below appends to this box; without it, fields from the previous
        ' frame would stay in front.
        txtRcvHData.Clear()

        Dim substr As String = ""
        Dim strHelp As String = ""
        Dim strHelp2 As String = ""
        Dim strStatus As String = ""

        ' VB array bounds are upper indexes, so MFdata has five slots (0 to 4) and MDdata has six
        ' (0 to 5).
        Dim MFdata(4) As String
        Dim MDdata(5) As String

        Dim temp_MF As Integer = 0
        Dim temp_MD As Integer = 0
        Dim temp_MDC As Integer = 0
        Dim temp_MDT As Integer = 0
        Dim temp_MDP As Integer = 0
        Dim period As String = "."

        Dim message As String = lstnng
        Dim splitstr() As String
        ' For example, "02.00.0C.52.01.00.01.E2.80" gives length "00.0C", command "52", channel
        ' "01", status "00", count "01" and data fields "E2" and "80"; field 0 is never displayed.
        splitstr = message.Split(".")
        'init
        Try

            ' A frame with too few fields throws partway through, which leaves the later header
            ' boxes and strStatF190 unchanged.
            txtRcvHLength.Text = "" & splitstr(1) & "." & splitstr(2)
            txtRcvHCmd.Text = "" & splitstr(3)
            txtRcvHChannel.Text = "" & splitstr(4)
            txtRcvHStatus.Text = "" & splitstr(5)
            txtRcvHCount.Text = "" & splitstr(6)

            'public variable
            strStatF190 = txtRcvHStatus.Text

        Catch ex As Exception
        End Try

        'display of ID
        For i = 7 To splitstr.Count - 1
            strHelp = splitstr(i)
            ' Each field gets a leading period, so the example frame produces ".E2.80"; the later
            ' exact-text comparisons depend on this format.
            txtRcvHData.Text &= "." & strHelp
        Next

        'display of status
        Try
            ' With fewer than six fields, splitstr(5) throws here, and control jumps to the final
            ' Catch, past all status, list, bank and copy steps.
            Select Case splitstr(5)
                Case "00"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Transmission successful." & Chr(13) & Chr(10))
                Case "04"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Invalid or incomplete command." & Chr(13) & Chr(10))
                Case "05"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "No datacarrier in field." & Chr(13) & Chr(10))
                Case "0F"
                    ' Drops the first 11 characters of the dotted data text; text shorter than
                    ' that throws, and the outer Catch then skips every later step.
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Read datacarrier: " & txtRcvHData.Text.Remove(0, 11) & Chr(13) & Chr(10))
                Case "0A"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Multiple datacarrier in field." & Chr(13) & Chr(10))
                Case "06"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Hardware failure." & Chr(13) & Chr(10))
                Case "07"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Internal device failure." & Chr(13) & Chr(10))
                Case "09"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Datacarrier invalid for reader." & Chr(13) & Chr(10))
                Case "0E"
                    txtAnzeige.AppendText(DateTime.Now & " : " & "Internal cache full " & Chr(13) & Chr(10))
            End Select


            'displaying multiframe parameter
            If splitstr(5) = "00" And rbMF.Checked = True And MF_Help = True Then
                ' Multiframe values start at field 9, two fields after the start of data; a sixth
                ' value would overflow MFdata and end in the outer Catch.
                For i = 9 To splitstr.Count - 1
                    MFdata(temp_MF) = splitstr(i)
                    temp_MF += 1
                Next

                ' Each box shows the HexToDec result of its field minus 100.
                txtRcVMF1.Text = HexToDec(MFdata(0)) - 100
                txtRcVMF2.Text = HexToDec(MFdata(1)) - 100
                txtRcVMF3.Text = HexToDec(MFdata(2)) - 100
                txtRcVMF4.Text = HexToDec(MFdata(3)) - 100

                ' Clearing the flag means later status 00 frames are not decoded as multiframe
                ' parameters until MF_Help is set again.
                MF_Help = False
            End If


            ' MDdata has six slots, so only the first six data fields are taken. This tab check
            ' compares by reference, while the list checks below compare the tab's Text.
            If splitstr(5) = "00" And rbMD.Checked = True And MD_Help = True And tc1.SelectedTab Is TabPage2 Then
                For i = 7 To Math.Min(splitstr.Count - 1, 6 + MDdata.Length)
                    MDdata(temp_MD) = splitstr(i)
                    temp_MD += 1
                Next

                ' MDdata(2) and MDdata(3) hold fields 9 and 10 of the frame.
                temp_MDC = HexToDec(MDdata(2)) 'RSSI
                temp_MDT = HexToDec(MDdata(3)) 'Channel

                'Power
                strHelp2 = MDdata(4) + MDdata(5)
                If (InStr(strHelp2, period) > 0) Then
                    strHelp2 = Replace(strHelp2, period, "") 'remove period frm hex string
                End If
                ' Power is spread over two fields that are joined before conversion; for example,
                ' "00" and "C8" become "00C8" and are converted as one value.
                temp_MDP = HexToDec(strHelp2) 'dec value

                MessageBox.Show("RSSI:" & temp_MDC & vbCrLf & "TXChan:" & temp_MDT & vbCrLf & "TXPower:" & temp_MDP & " mW", "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                MD_Help = False
            End If

            ' Status 0B replies carry the same values one field earlier: RSSI in field 8, channel
            ' in 9 and power in 10 and 11. This loop has no upper limit, so more than six data
            ' fields overflow MDdata and end in the outer Catch.
            If splitstr(5) = "0B" Then
                For i = 7 To splitstr.Count - 1
                    MDdata(temp_MD) = splitstr(i)
                    temp_MD += 1
                Next

                temp_MDC = HexToDec(MDdata(1)) 'RSSI
                ' Only the RSSI from this reply is kept in form state; the channel and power
                ' values computed here stay local.
                valRSSI = temp_MDC
                temp_MDT = HexToDec(MDdata(2)) 'Channel

                'Power
                strHelp2 = MDdata(3) + MDdata(4)
                If (InStr(strHelp2, period) > 0) Then
                    strHelp2 = Replace(strHelp2, period, "") 'remove period frm hex string
                End If
                temp_MDP = HexToDec(strHelp2) 'dec value

                MD_Help = False

            ElseIf splitstr(5) = "0F" And txtRcvHData.Text = ".30.30.30.30" Then
                ' A status 0F reply whose data is exactly four "30" fields resets the stored RSSI
                ' to 0.
                valRSSI = 0
            End If


            'function to add entries to list
            If optSFix.Checked = True And rbMultiFrm.Checked = True And tc1.SelectedTab.Text = "Read/Write Data" Then

                ' Multiframe list entries are added only while the tab named "Read/Write Data" is
                ' selected.
                ReadList_Multiframe(txtRcvHData.Text, txtRcvHStatus.Text)

            ElseIf cmbReadWrite.Text = "enhanced read special fixcode" And txtRcvHStatus.Text = "05" And rbSingleFrm.Checked = True Then
                ' A status 05 reply to the enhanced special fixcode read in single-frame mode
                ' empties the EPC list view.
                lvEPC.Items.Clear()        'listview0 clear
            End If

            If optSFix.Checked = True And rbSingleFrm.Checked = True And (txtRcvHData.Text <> "" Or txtRcvHStatus.Text <> "") Then

                ' The status box is filled from field 5 whenever the header parsed, so in practice
                ' this runs for every parsed frame in this mode.
                ReadList_Singleframe(txtRcvHData.Text, txtRcvHStatus.Text)

            End If

            ' AndAlso short-circuits, so splitstr(7) is read only when optFix is checked and the
            ' frame has data fields.
            If optFix.Checked = True AndAlso splitstr.Count > 7 AndAlso splitstr(7) = "E2" AndAlso tc1.SelectedTab.Text = "Read/Write Data" Then
                'listview1
                readtolist_taginfo_singleframe(txtRcvHData.Text)
            End If

            If optFix.Checked = True And rbMultiFrm.Checked Then
                For i = 7 To splitstr.Count - 1
                    ' The call runs once for every field that contains "E2", each time with the
                    ' whole data text, so a frame with two such fields calls it twice.
                    If splitstr(i).Contains("E2") Then
                        'listview2
                        readtolist_taginfo_multiframe(txtRcvHData.Text)
                    End If
                Next
            End If

            'displaying which bank is currently read/write-accessed
            If connection = True Then

                activebank = txtRcvHData.Text
                ' The bank is taken from the last two characters of the data text; for example,
                ' ".30.03" gives "03", which becomes "User Memory". Empty data text makes
                ' Substring throw, so the copy steps are skipped.
                activebank = activebank.Substring(activebank.Length - 2)

                ' Codes other than 00 to 03 leave the two raw characters in activebank.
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

            ' Copy and Copy2 each mirror the data text into their own box, independently of each
            ' other.
            If Copy = True Then
                txtCopy1.Text = txtRcvHData.Text
            End If


            If Copy2 = True Then
                txtCopy2.Text = txtRcvHData.Text
            End If

        Catch ex As Exception

        End Try

        ' Placed outside the Try, so every call is counted, including frames that failed to parse.
        counter = counter + 1

        ' The function has no declared return type and always gives callers Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' Whatever text is assigned to this label, this handler replaces it with the fixed program
    ''' caption.
    ''' </summary>
    Private Sub tsslblProgram_TextChanged(sender As Object, e As EventArgs) Handles tsslblProgram.TextChanged

        tsslblProgram.Text = "RFID Supervisor 1.8.1"

    End Sub

    ''' <summary>
    ''' Resolves the local host name on every change of this label's text; resolver failures and an
    ''' empty address list are not caught here.
    ''' </summary>
    Private Sub tsslblIP_TextChanged(sender As Object, e As EventArgs) Handles tsslblIP.TextChanged

        ' Takes the first IPv4 non-loopback address the resolver lists, or the first address if there is none.
        Dim addrs As IPAddress() = Dns.GetHostEntry(My.Computer.Name).AddressList
        ' The two-argument If returns Array.Find's result unless it is Nothing, in which case it
        ' falls back to addrs(0).
        Dim ip As IPAddress = If(Array.Find(addrs, Function(a) a.AddressFamily = AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(a)), addrs(0))
        tsslblIP.Text = ip.ToString

    End Sub

    ''' <summary>
    ''' Assigning the DateTime to Text converts it implicitly, so the format follows the current
    ''' culture.
    ''' </summary>
    Private Sub tmrUpdate_Tick(sender As Object, e As EventArgs) Handles tmrUpdate.Tick

        tsslblDate.Text = DateTime.Now

    End Sub


    Private Sub lnkTAllowed_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkTAllowed.LinkClicked
        ' The help link handlers only show fixed explanatory text and change no settings.
        MessageBox.Show("Sets the permitted number of write or read attempts, or outputs the permitted number of attempts" & vbCrLf & "Possible values: 1 - 255", "Tries Allowed", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkEnhanced5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkEnhanced5.LinkClicked
        MessageBox.Show("Sets the number of unsuccessful read/write attempts until a status 5 is output for an enhanced command, or outputs the number" & vbCrLf & "Possible values: 0 - 252", "Enhanced Status 5", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkCommand_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCommand.LinkClicked
        ' Uses the VB default form instance, so clicks while the form is open show the same window
        ' instead of creating new ones.
        Call frmCommand.Show()
    End Sub

    Private Sub lnkStatus_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkStatus.LinkClicked
        Call frmStatus.Show()
    End Sub

    Private Sub lnkDRMChannel_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call frmDRM.Show()
    End Sub

    Private Sub lnkDRM_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call frmChannel.Show()
    End Sub

    Private Sub lnkSFixcode_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call frmSFix.Show()
    End Sub

    Private Sub lnkDSend_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDSend.LinkClicked
        Call frmValue.Show()
    End Sub

    Private Sub lnkPTransmit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPTransmit.LinkClicked
        MessageBox.Show("Sets the transmitting power in mWerp or reads out the set transmitting power." & vbCrLf & "Possible values:" & vbCrLf & "Europe/India/Russia/Singapore/Vietnam: 20 - 200 mW" & vbCrLf & "China: 30 - 300 mW" & vbCrLf & "USA: 50 - 500 mW", "Power Transmit", MessageBoxButtons.OK)


    End Sub

    Private Sub lnkHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        MessageBox.Show("Adds a non-transmission period [in ms]" & vbCrLf & "Possible values:" & vbCrLf & "0 - 65535", "Sensing Mode", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to lnkDisplayNT through its Handles clause.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDisplayNT.LinkClicked
        MessageBox.Show("Number of estimated Tags in field" & vbCrLf & "Possible values:" & vbCrLf & "1 - 255" & vbCrLf & "255 = off", "Number of Tags", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkPM_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPM.LinkClicked
        MessageBox.Show("Select between Single- and Multiframe" & vbCrLf & "53 = Single Frame Protocol" & vbCrLf & "4D = Multi Frame Protocol" & vbCrLf & "default = 0x4D", "Protocol Mode", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkIF_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkIF.LinkClicked
        MessageBox.Show("Display additional information in case of successful reading-operation and activated Multiframe-Protocol" & vbCrLf & "00 = no additional information" & vbCrLf & "01 = additional information" & vbCrLf & "default = 00", "Additional Information", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkMemoryBnk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMemoryBnk.LinkClicked
        MessageBox.Show("Select bank for Read/Write access" & vbCrLf & "Possible values:" & vbCrLf & "1 = UII/EPC" & vbCrLf & "2 = TID" & vbCrLf & "3 = User Memory", "Sensing Mode", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkAntennaPol_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAntennaPol.LinkClicked
        MessageBox.Show("Switches polarization to linear/circular or reads out the currently set polarization" & vbCrLf & "R = Right-handed circular" & vbCrLf & "V = Vertically linear" & vbCrLf & "H = Horizontally linear", "Antenna Polarization", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkqVal_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkqVal.LinkClicked
        MessageBox.Show("QW defines the Q value used for anticollision. The number of time slots is defined as 2^Q." & vbCrLf & "Possible values: 0 - 7" & vbCrLf & "Default: 2", "Q-Value", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkRC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkRC.LinkClicked
        MessageBox.Show("Country identifier to operate within a maximum frequency range with the appropriate settings for the relevant country." & vbCrLf & "Europe: 865 MHz ... 868 MHz" & vbCrLf & "USA: 902 MHz ... 928 MHz" & vbCrLf & "China: 920 MHz ... 925 MHz" & vbCrLf & "India: 865 MHz ... 867 MHz" & vbCrLf & "Singapur/Vietnam: 866 MHz ... 868 MHz", "Region Code", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkOM_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkOM.LinkClicked
        MessageBox.Show("Tun on/off voltage on chosen 'Output-Channel' according to the selected Mode:" & vbCrLf & "00 = off" & vbCrLf & "01 = Output signal follows yellow LED" & vbCrLf & "02 = Output signal inverted to Mode 1", "Additional Information", MessageBoxButtons.OK)
    End Sub

    Private Sub txtPort_TextChanged(sender As Object, e As EventArgs) Handles txtPort.TextChanged

        ' The match is an exact string comparison, so any other text, including "1000" part-way
        ' through typing or "10005" with spaces around it, re-enables all five controls.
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

End Class
