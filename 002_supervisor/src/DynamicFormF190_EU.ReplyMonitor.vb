Imports Microsoft.Office.Interop
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    'boolean check if all information are received

    Public Function refreshMonitor(ByVal lstnng As String, ByVal ascii_or_dec As Boolean)
        Dim bCreateFiles As Boolean 'create .txt and/or .xls after labeling

        'Try/Catch to prevent crash if Port is closed and single read command is given
        'otherwise CrossThreadExeption due to single tasking
        Try
            txtAnzeige.AppendText(DateTime.Now & " : Received: " & lstnng & vbNewLine)
        Catch ex As Exception
            txtAnzeige.AppendText(DateTime.Now & " : Failure." & vbNewLine)
        End Try

        ' Cleared first because the loop below only appends. A reply without data parts leaves it
        ' empty.
        txtRcvHData.Clear() 'to clear Data-Line for new data
        Dim var_ASCII As Char 'to have variable for ascii conversion
        Dim tmstr As String 'to handle one tag per loop
        tmstr = ""
        Dim rcv_sting As String
        rcv_sting = ""
        Dim rcv_help_MF(4) As String 'help array to buffer storage container for easier address access in multiframe cmd
        Dim rcv_help_MD(5) As String 'help array to buffer storage container for easier address access in extended cmd

        Dim MF_countHelp As Integer 'help count for index assignment to buffer array
        MF_countHelp = 0 'help count for index assignment to buffer array
        Dim MD_countHelp As Integer ' counter, so Help array can be filled without gaps
        MD_countHelp = 0 ' counter, so Help array can be filled without gaps
        Dim count As Integer ' counter to adress all data in string

        Dim RSSI_Value As Integer 'for MD CMD 0x0F
        Dim Channel_Value As Integer
        Dim Power_Value As Integer
        Dim Replace_string As String = "."

        Dim sText As String = lstnng
        ' Field positions after the split: 1 and 2 length, 3 command, 4 channel, 5 status, 6
        ' count, 7 onward data. Element 0 is whatever precedes the first dot and is never shown.
        Dim rcvstring() As String = sText.Split(".") 'repeated spilt to get rid of dot
        'the rcvstring is the whole string to analyse. it is splitted up each time it hits a dot '.'

        'to get rid of dot an print in listbox/TextLine(s):
        Try
            'Select the listed (splitted) data and put it into the texting fields
            txtRcvHLength.Text = "" & rcvstring(1) & "." & rcvstring(2)
            txtRcvHCmd.Text = "" & rcvstring(3)
            txtRcvHChannel.Text = "" & rcvstring(4)
            txtRcvHStatus.Text = "" & rcvstring(5)
            txtRcvHCount.Text = "" & rcvstring(6)
            ' Reached only when all six header parts exist. A shorter reply leaves the remaining
            ' boxes and this shared status as they were.
            strStatF190 = txtRcvHStatus.Text

        Catch ex As Exception
        End Try

        'to get rid of dot
        'The actual information is being in a loop, so it can be filled 
        'into the Data Textbox in a loop each time it hits a dot.
        For count = 7 To rcvstring.Count - 1
            tmstr = rcvstring(count)
            ' Each part is written with a leading dot, e.g. parts 30 and 31 give .30.31. The
            ' comparisons with .30.30.30.30 below depend on that leading dot.
            txtRcvHData.Text += "." & tmstr
        Next

        Try
            ' A reply with fewer than six parts throws here, so nothing from this point to the
            ' catch runs.
            Select Case rcvstring(5)

                Case "00"
                    txtAnzeige.AppendText(DateTime.Now & " : Transmission successful." & vbNewLine)
                Case "04"
                    txtAnzeige.AppendText(DateTime.Now & " : Invalid or incomplete command." & vbNewLine)
                Case "05"
                    txtAnzeige.AppendText(DateTime.Now & " : No datacarrier in field." & vbNewLine)
                Case "0F"
                    ' Remove(0, 11) throws when the data text is shorter than 11 characters, and
                    ' the catch then skips all later handling of this reply.
                    txtAnzeige.AppendText(DateTime.Now & " : Read datacarrier: " & txtRcvHData.Text.Remove(0, 11) & vbNewLine)
                Case "0A"
                    txtAnzeige.AppendText(DateTime.Now & " : Multiple datacarrier in field." & vbNewLine)
                    txtStatusContainer.BackColor = Color.Red
                    txtStatusContainer.Text = "FEHLER - Mehrere Datenträger"
                Case "06"
                    txtAnzeige.AppendText(DateTime.Now & " : Hardware failure." & vbNewLine)
                Case "07"
                    txtAnzeige.AppendText(DateTime.Now & " : Internal device failure." & vbNewLine)
                Case "09"
                    txtAnzeige.AppendText(DateTime.Now & " : Datacarrier invalid for reader." & vbNewLine)
                Case "0E"
                    txtAnzeige.AppendText(DateTime.Now & " : Internal cache full " & vbNewLine)

            End Select

            If rcvstring(5) = "00" And rbMF.Checked = True And MF_Help = True Then
                For count = 9 To rcvstring.Count - 1 '4th to last element 'to get only needed parameters
                    ' rcv_help_MF has five slots (0 to 4), so a reply with more than 14 parts
                    ' throws here. With fewer than 13 parts, the unfilled slots stay Nothing.
                    rcv_help_MF(MF_countHelp) = rcvstring(count)
                    MF_countHelp = MF_countHelp + 1
                Next

                ' Each value is shown with 100 subtracted, e.g. a part worth 100 in decimal shows
                ' as 0.
                txtRcVMF1.Text = HexToDec(rcv_help_MF(0)) - 100
                txtRcVMF2.Text = HexToDec(rcv_help_MF(1)) - 100
                txtRcVMF3.Text = HexToDec(rcv_help_MF(2)) - 100
                txtRcVMF4.Text = HexToDec(rcv_help_MF(3)) - 100
                ' Cleared so later replies leave these boxes alone until MF_Help is set again.
                MF_Help = False
            End If

            'events that only occur if specific command is activated:
            'reading MD command 0x0F ==> refer to legacy Sensormanager. RSSI is not part anymore!
            If rcvstring(5) = "00" And rbMD.Checked = True And MD_Help = True And tc1.SelectedTab Is TabPage2 Then
                For count = 7 To rcvstring.Count - 1 '4th to last element 'to get only needed parameters
                    ' rcv_help_MD has six slots, so more than 13 parts throws. Slot n holds
                    ' rcvstring(n + 7), making RSSI part 9, channel part 10 and power parts 11 and
                    ' 12.
                    rcv_help_MD(MD_countHelp) = rcvstring(count)
                    MD_countHelp = MD_countHelp + 1
                Next

                'get values into to seperate textboxes
                RSSI_Value = HexToDec(rcv_help_MD(2))
                Channel_Value = HexToDec(rcv_help_MD(3))
                Dim rcv_help_Help_MD As String
                ' The two power parts are joined high part first, e.g. 00 and C8 give 00C8, which
                ' is 200 when read as hex.
                rcv_help_Help_MD = rcv_help_MD(4) + rcv_help_MD(5)
                'Change the hex to dec over HexToDec
                'to see if there's a dot in this variable
                If InStr(rcv_help_Help_MD, Replace_string) > 0 Then
                    rcv_help_Help_MD = Replace(rcv_help_Help_MD, Replace_string, "") 'remove dot
                End If
                'Show all necessary values in a MessageBox
                Power_Value = HexToDec(rcv_help_Help_MD)
                MessageBox.Show("RSSI:" & RSSI_Value & vbNewLine & "TXChan:" & Channel_Value & vbNewLine & "TXPower:" & Power_Value & " mW", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

                MD_Help = False
            End If

            'reading 0x0B command for same ListBox index. for MD CMD 0x0B => It's in the name that it's listed by 0B, not by 0F
            If rcvstring(5) = "0B" Then
                'this loop is only for MD :) CMD 0x0B
                For count = 7 To rcvstring.Count - 1 '4th to last element 'to get only needed parameters
                    ' Same buffer as the 0x00 case but one place earlier: RSSI is part 8, channel
                    ' part 9 and power parts 10 and 11.
                    rcv_help_MD(MD_countHelp) = rcvstring(count)
                    MD_countHelp = MD_countHelp + 1
                Next

                'get values into to seperate textboxes
                RSSI_Value = HexToDec(rcv_help_MD(1))
                ' valRSSI is public and keeps this reading until a 0F reply with data .30.30.30.30
                ' resets it to 0.
                valRSSI = RSSI_Value
                Channel_Value = HexToDec(rcv_help_MD(2))
                Dim rcv_help_Help_MD As String
                rcv_help_Help_MD = rcv_help_MD(3) + rcv_help_MD(4)
                'Change the hex to dec over HexToDec
                'to see if there's a dot in this variable
                If InStr(rcv_help_Help_MD, Replace_string) > 0 Then
                    rcv_help_Help_MD = Replace(rcv_help_Help_MD, Replace_string, "") 'remove dot
                End If
                Power_Value = HexToDec(rcv_help_Help_MD)

                MD_Help = False
            ElseIf rcvstring(5) = "0F" And txtRcvHData.Text = ".30.30.30.30" Then 'Clear RSSI-Value
                valRSSI = 0
            End If

            'Perform Read Word Multiframe tag into list
            'Read command, multiframe protocol, MSB Memory Area (word) and LSB Memory Area (word)
            If optSFix.Checked = True And rbMultiFrm.Checked = True And tc1.SelectedTab.Text = "Read/Write Data" Then
                ReadList_Multiframe(txtRcvHData.Text, txtRcvHStatus.Text)
                'Perform Read Word Single frame tag into list
                'Clear content of lvEPC singleframe only for reading
            Else
                If cmbReadWrite.Text = "enhanced read special fixcode" And txtRcvHStatus.Text = "05" And rbSingleFrm.Checked = True Then
                    lvEPC.Items.Clear()
                End If
            End If

            If optSFix.Checked = True And rbSingleFrm.Checked = True And (txtRcvHData.Text <> "" Or txtRcvHStatus.Text <> "") Then
                ReadList_Singleframe(txtRcvHData.Text, txtRcvHStatus.Text)
            End If

            ' AndAlso stops at the first false part, and a reply with fewer than eight parts is
            ' passed over here instead of being read past its end.
            If optFix.Checked = True AndAlso rcvstring.Count > 7 AndAlso rcvstring(7) = "E2" AndAlso tc1.SelectedTab.Text = "Read/Write Data" Then
                readtolist_taginfo_singleframe(txtRcvHData.Text)
            End If

            If optFix.Checked = True And rbMultiFrm.Checked = True Then
                ' readtolist_taginfo_multiframe gets the whole data text once per part containing
                ' E2, so several such parts pass the same text several times.
                For count = 7 To rcvstring.Count - 1 '4th to last element 'to get only needed parameters
                    If rcvstring(count).Contains("E2") Then
                        readtolist_taginfo_multiframe(txtRcvHData.Text)
                    End If
                Next
            End If

            If connection = True Then
                activebank = txtRcvHData.Text
                ' Throws when the data text is shorter than two characters, which ends this
                ' reply's processing. Codes other than 00 to 03 stay as the raw two characters.
                activebank = activebank.Substring(activebank.Length - 2) 'keep only the last two characters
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

            'to copy received data, e.g. after read frame
            '==> formerly used for teach in
            If Copy = True Then
                txtCopy1.Text = txtRcvHData.Text
            End If
            If Copy2 = True Then
                txtCopy2.Text = txtRcvHData.Text
            End If

            ' bScanTags is cleared only by a 0F reply, so other statuses leave Check Tags waiting.
            If bScanTags = True Then 'If "Check Tags" was clicked
                If rcvstring(5) = "0F" AndAlso txtRcvHData.Text = ".30.30.30.30" Then
                    txtStatusContainer.Text = "Kein Datenträger im Feld"
                    txtStatusContainer.BackColor = Color.Orange
                    bScanTags = False
                ElseIf rcvstring(5) = "0F" AndAlso txtRcvHData.Text = ".30.30.30.31" Then
                    txtStatusContainer.Text = "Ein Datenträger im Feld"
                    txtStatusContainer.BackColor = Color.LightGreen
                    bScanTags = False
                ElseIf rcvstring(5) = "0F" AndAlso txtRcvHData.Text <> ".30.30.30.31" Then
                    txtStatusContainer.Text = "Zu viele Datenträger im Feld"
                    txtStatusContainer.BackColor = Color.Red
                    bScanTags = False
                End If
            End If

            'for labeling
            If bLabeling = True And rcvstring(5) = "00" And txtRcvHData.Text.Contains(hex_String) Then
                txtStatusContainer.BackColor = Color.LightGreen
                txtStatusContainer.Text = "OK"
                MyRcvString = txtRcvHData.Text
                bLabeling = False
                bCreateFiles = True
                ' This branch reads parts 11 to 22, so it needs at least 23 parts. bLabeling is
                ' already cleared above, so a shorter reply ends labeling with OK shown and no
                ' file written.
                rcv_sting = HexToDec(rcvstring(11) + rcvstring(12)) 'container number, written as 2 bytes
                ASCII_StringRcv = rcv_sting & ""

                For count = 13 To 20
                    If rcvstring(count) <> "00" Then
                        ' Parts 13 to 20 become characters, skipping 00 parts, e.g. 41 42 00 gives
                        ' AB. Parts 11-12 before them and parts 21 and 22 after them are added as
                        ' numbers.
                        var_ASCII = Convert.ToChar(Convert.ToUInt32(rcvstring(count), 16))
                        ASCII_StringRcv = ASCII_StringRcv & "" & var_ASCII
                    End If
                Next
                rcv_sting = HexToDec(rcvstring(21) + rcvstring(22))
                ASCII_StringRcv = ASCII_StringRcv & "" & rcv_sting
            ElseIf bLabeling = True And rcvstring(5) = "0F" Then
                txtStatusContainer.BackColor = Color.Red
                txtStatusContainer.Text = "FEHLER"
                MyRcvString = txtStatusContainer.Text
                bLabeling = False
                bCreateFiles = True
            ElseIf bLabeling = True And rcvstring(5) = "0A" Then
                txtStatusContainer.BackColor = Color.Red
                txtStatusContainer.Text = "FEHLER - Mehrere Datenträger"
                MyRcvString = txtStatusContainer.Text
                bLabeling = False
                bCreateFiles = True
            End If


            'create .txt and create .xls depending on check box
            If bCreateFiles = True Then
                If chkCreatetxt.Checked = True Then
                    'Append following text to existing .txt every loop a new Tag got splitted into complete data set, thus written
                    'So each data set as one data line would be added automatically
                    IO.File.AppendAllText(DirectorySFD, vbNewLine & Environment.NewLine & vbNewLine)
                    'Add this code to the same text file every loop:
                    'The here scanned information, e.g. the rcv_String("EPC") of the tag
                    'The date of scanning
                    Dim sIEC As String = "Geschrieben (EPC):" & vbTab & ASCII_StringSnd & vbNewLine _
                                       & "Gelesen (EPC):" & vbTab & vbTab & ASCII_StringRcv & vbNewLine _
                                       & "Gelesen (TID):" & vbTab & vbTab & If(MyRcvString.Length > 55, MyRcvString.Remove(0, 55), MyRcvString) & vbNewLine _
                                       & "hinzugefügt am:" & vbTab & vbTab & DateTime.Now.ToString & vbNewLine
                    'VbTab, only in VB possible instead of '\t'
                    IO.File.AppendAllText(DirectorySFD, sIEC)

                End If

                If chkCreateXLS.Checked = True Then
                    'Excel Export
                    Dim ExcelObj As Excel.Application
                    Dim clsidExcel As System.Guid = New Guid("00024500-0000-0000-C000-000000000046")
                    ' A new Excel instance is made for each record and quit after saving.
                    ExcelObj = CreateObject("Excel.Application")
                    'This is the assigned object

                    'On an open excel file 
                    Dim oWB As Excel.Workbook
                    'Define Worksheets
                    Dim oSheet As Excel.Worksheet

                    'define the application again to open the .xls file
                    With ExcelObj
                        'Open the .xls file as an worksheet object (excel)
                        oWB = .Workbooks.Open(DirectorySFD)
                        'Open specific sheet 1
                        oSheet = oWB.Sheets(1)

                        oSheet.Cells(MyLine, 1) = ASCII_StringSnd
                        oSheet.Cells(MyLine, 2) = ASCII_StringRcv
                        ' Same 55-character rule as the text record. On the FEHLER paths the
                        ' shorter text is written whole.
                        oSheet.Cells(MyLine, 3) = If(MyRcvString.Length > 55, MyRcvString.Remove(0, 55), MyRcvString)
                        oSheet.Cells(MyLine, 4) = DateTime.Now.ToString 'zeit abspeichern
                        ' MyLine lives on the form, so rows continue across calls, one row per
                        ' record.
                        MyLine += 1

                        'Save at the end of every loop
                        oWB.Save()
                        'Quit App
                        .Quit()
                    End With
                End If
                bCreateFiles = False
            End If

        Catch ex As Exception
            ' Short replies end their handling here by design; a record that could not be written is reported.
            If bCreateFiles Then txtAnzeige.AppendText(DateTime.Now & " : Failure: " & ex.Message & vbNewLine)
        End Try

        'convert rcvString (hex, but ascii...) into ascii data
        If chkData2ASCII.Checked = True AndAlso rcvstring(5) = "00" AndAlso optWords.Checked = True AndAlso (cmbReadWrite.Text = "single read words" _
            Or cmbReadWrite.Text = "enhanced read words") Then

            ASCII_StringRcv = "" 'empty string, so in next loop, it's empty, if enhanced cmd, then it will be filled
            ' Parts from 25 on with values 32 to 126 become characters, and others are written as
            ' decimal numbers, e.g. 48 0A gives H10.
            For count = 25 To rcvstring.Count - 1 'data to ASCII-Table
                If HexToDec(rcvstring(count)) > 31 AndAlso HexToDec(rcvstring(count)) < 127 Then
                    var_ASCII = Convert.ToChar(Convert.ToUInt32(rcvstring(count), 16))
                    ASCII_StringRcv = ASCII_StringRcv & "" & var_ASCII
                Else
                    rcv_sting = HexToDec(rcvstring(count))
                    ASCII_StringRcv = ASCII_StringRcv & "" & rcv_sting
                End If
            Next
            txtAnzeige.AppendText(DateTime.Now & " : Data in ASCII: " & ASCII_StringRcv & vbNewLine)
        End If

        ' Shared, so calls from every instance of this form add to one count.
        counter = counter + 1
        ' Always returns Nothing, so callers get nothing from the return value.
        Return Nothing
    End Function

    Private Sub tsslblProgram_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslblProgram.TextChanged
        ' Any text put on this label is replaced by the fixed program name.
        tsslblProgram.Text = "RFID Supervisor 1.8.1" 'Program-Name updated
    End Sub

    Private Sub tsslblIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslblIP.TextChanged
        ' IP-Adresse holen
        ' The first IPv4 non-loopback address, else the first address.
        Dim addrs As System.Net.IPAddress() = System.Net.Dns.GetHostEntry(My.Computer.Name).AddressList
        Dim address As System.Net.IPAddress = If(Array.Find(addrs, Function(a) a.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork AndAlso Not System.Net.IPAddress.IsLoopback(a)), addrs(0))
        tsslblIP.Text = address.ToString  'IP-Adresse in Statusleiste schreiben
    End Sub

    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        tsslblDate.Text = DateTime.Now
    End Sub

    Private Sub lnkTAllowed_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTAllowed.LinkClicked
        MessageBox.Show("Sets the permitted number of write or read attempts, or outputs the permitted number of attempts" _
                   & vbNewLine & "Possible values: 1 - 255", "Tries Allowed", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkEnhanced5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEnhanced5.LinkClicked
        MessageBox.Show("Sets the number of unsuccessful read/write attempts until a status 5 is output for an enhanced command, or outputs the number" _
                   & vbNewLine & "Possible values: 0 - 252", "Enhanced Status 5", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkCommand_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCommand.LinkClicked
        frmCommand.Show()
    End Sub

    Private Sub lnkStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStatus.LinkClicked
        frmStatus.Show()
    End Sub

    Private Sub lnkDRMChannel_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDRMChannel.LinkClicked
        frmDRM.Show()
    End Sub

    Private Sub lnkDRM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDRM.LinkClicked
        frmChannel.Show()
    End Sub

    Private Sub lnkDSend_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDSend.LinkClicked
        frmValue.Show()
    End Sub

    Private Sub lnkPTransmit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPTransmit.LinkClicked
        MessageBox.Show("Sets the transmitting power in mWerp or reads out the set transmitting power." _
                        & vbNewLine & "Possible values:" _
                        & vbNewLine & "Europe/India/Russia/Singapore/Vietnam: 20 - 200 mW" _
                        & vbNewLine & "China: 30 - 300 mW" _
                        & vbNewLine & "USA: 50 - 500 mW", "Power Transmit", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        MessageBox.Show("Adds a non-transmission period [in ms]" _
                        & vbNewLine & "Possible values:" _
                        & vbNewLine & "0 - 65535", "Sensing Mode", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Bound to lnkDisplayNT by the Handles clause, whatever the method is named.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDisplayNT.LinkClicked
        MessageBox.Show("Number of estimated Tags in field" _
                        & vbNewLine & "Possible values:" _
                        & vbNewLine & "1 - 255" _
                        & vbNewLine & "255 = off", "Number of Tags", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkPM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPM.LinkClicked
        MessageBox.Show("Select between Single- and Multiframe" _
                        & vbNewLine & "53 = Single Frame Protocol" _
                        & vbNewLine & "4D = Multi Frame Protocol" _
                        & vbNewLine & "default = 0x4D", "Protocol Mode", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkIF_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIF.LinkClicked
        MessageBox.Show("Display additional information in case of successful reading-operation and activated Multiframe-Protocol" _
                        & vbNewLine & "00 = no additional information" _
                        & vbNewLine & "01 = additional information" _
                        & vbNewLine & "default = 00", "Additional Information", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkMemoryBnk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMemoryBnk.LinkClicked
        MessageBox.Show("Select bank for Read/Write access" _
                        & vbNewLine & "Possible values:" _
                        & vbNewLine & "1 = UII/EPC" _
                        & vbNewLine & "2 = TID" _
                        & vbNewLine & "3 = User Memory", "Sensing Mode", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkAntennaPol_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAntennaPol.LinkClicked
        MessageBox.Show("Switches polarization to linear/circular or reads out the currently set polarization" _
                        & vbNewLine & "R = Right-handed circular" _
                        & vbNewLine & "V = Vertically linear" _
                        & vbNewLine & "H = Horizontally linear", "Antenna Polarization", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkqVal_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkqVal.LinkClicked
        MessageBox.Show("QW defines the Q value used for anticollision. The number of time slots is defined as 2^Q." _
                   & vbNewLine & "Possible values: 0 - 7" _
                   & vbNewLine & "Default: 2", "Q-Value", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRC.LinkClicked
        MessageBox.Show("Country identifier to operate within a maximum frequency range with the appropriate settings for the relevant country." _
                        & vbNewLine & "Europe: 865 MHz ... 868 MHz" _
                        & vbNewLine & "USA: 902 MHz ... 928 MHz" _
                        & vbNewLine & "China: 920 MHz ... 925 MHz" _
                        & vbNewLine & "India: 865 MHz ... 867 MHz" _
                        & vbNewLine & "Singapur/Vietnam: 866 MHz ... 868 MHz", "Region Code", MessageBoxButtons.OK)
    End Sub

    Private Sub lnkOM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOM.LinkClicked
        MessageBox.Show("Tun on/off voltage on chosen 'Output-Channel' according to the selected Mode:" _
                        & vbNewLine & "00 = off" _
                        & vbNewLine & "01 = Output signal follows yellow LED" _
                        & vbNewLine & "02 = Output signal inverted to Mode 1", "Additional Information", MessageBoxButtons.OK)
    End Sub

    Private Sub txtPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPort.TextChanged
        'Disable other Buttons if Port =10005
        If txtPort.Text = "10005" Then
            cmdManual.Enabled = False
            cmdCTag.Enabled = False
            cmbReadWrite.Enabled = False
            cmdQuit.Enabled = False
            cmdAntenna1.Enabled = False
        Else
            ' The match is on exact text, so any other text, including an empty box, enables all
            ' five controls again.
            cmdManual.Enabled = True
            cmdCTag.Enabled = True
            cmbReadWrite.Enabled = True
            cmdQuit.Enabled = True
            cmdAntenna1.Enabled = True
        End If
    End Sub
End Class
