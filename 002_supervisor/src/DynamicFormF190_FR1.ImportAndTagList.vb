' Handles several user actions on the form. It imports a reader configuration from an Excel sheet
' and sends it to the selected channel, opens helper windows, turns tag reply frames into rows of
' the lvEPC list, and saves or clears that list. The import reads twelve cells first and closes
' the workbook. It then sends one setting per cell in a fixed order, pausing after each of the
' first eleven until the shared counter shows that replies have arrived. ReadList_Singleframe and
' ReadList_Multiframe decode the same flag byte from different offsets of a frame, append to lvEPC
' and Commands, and increase Count_list. bnClearList resets lvEPC, ListViewTID and Commands
' together, and lvw_SaveData writes lvEPC to a tab-separated text file.
Imports RFIDLibrary.RFIDControl
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the user confirms the channel warning and picks a file; cancelling either
    ''' dialog sends nothing. Cells B3 to B14 of the first worksheet map by position to
    ''' Config_File(0) to Config_File(11), and each index feeds one write call below, so moving a
    ''' row in the sheet changes which setting receives its value.
    ''' </summary>
    Private Sub bnimconf_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles bnimconf.Click
        ' Config_File(11) declares twelve entries, indexes 0 to 11, one for each cell read below.
        Dim Config_File(11) As String, AnswerA As System.Windows.Forms.DialogResult
        '========================================================
        Dim openfile As OpenFileDialog = New OpenFileDialog

        AnswerA = MessageBox.Show("Make sure that the correct IDENTControl channel is selected before you continue to load the Import-File!", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        If AnswerA = Windows.Forms.DialogResult.OK Then
            With openfile
                .Filter = "Excel-Files (*.xls)|*.xls|Alle Dateien (*.*)|*.*"
                ' FilterIndex is 1-based, so 1 preselects the .xls entry; the second entry lets
                ' any file be picked, and Workbooks.Open then decides whether it can be read.
                .FilterIndex = 1
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Title = "Choose Excel-File"

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim objWorkbook As Microsoft.Office.Interop.Excel.Workbook
                    Dim objWorksheet As Microsoft.Office.Interop.Excel.Worksheet
                    Dim objApp As Microsoft.Office.Interop.Excel.Application

                    ' Starts an Excel instance through COM interop, so Excel must be installed; an
                    ' exception from this line or from Open is not caught in this handler.
                    objApp = New Microsoft.Office.Interop.Excel.Application()

                    objWorkbook = objApp.Workbooks.Open(.FileName)
                    ' Worksheets(1) is 1-based, so this is the first sheet of the workbook
                    ' whatever its name.
                    objWorksheet = objWorkbook.Worksheets(1)

                    ' Range.Value returns the cell content as an Object, and assigning it to a
                    ' String converts it implicitly, so a numeric cell such as 3 arrives as "3".
                    ' Every cell is read before Close, because only these strings are used
                    ' afterwards.
                    Config_File(0) = objWorksheet.Range("B3").Value
                    Config_File(1) = objWorksheet.Range("B4").Value
                    Config_File(2) = objWorksheet.Range("B5").Value
                    Config_File(3) = objWorksheet.Range("B6").Value
                    Config_File(4) = objWorksheet.Range("B7").Value
                    Config_File(5) = objWorksheet.Range("B8").Value
                    Config_File(6) = objWorksheet.Range("B9").Value
                    Config_File(7) = objWorksheet.Range("B10").Value
                    Config_File(8) = objWorksheet.Range("B11").Value
                    Config_File(9) = objWorksheet.Range("B12").Value
                    Config_File(10) = objWorksheet.Range("B13").Value
                    Config_File(11) = objWorksheet.Range("B14").Value


                    objWorkbook.Close()

                    objApp = Nothing
                    objWorkbook = Nothing
                    objWorksheet = Nothing

                    '#############################################################################################################################################
                    '#############################################################################################################################################


                    telegramm = RFID.write_power_transmit(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), Mid(Config_File(0), 2))


                    ' write_power_transmit was just called with the channel text, the system code
                    ' converted by RFID.get_ascii2hex, and Config_File(0) without its first
                    ' character: Mid is 1-based, so Mid("x27", 2) gives "27". Only OK and failed
                    ' are logged; any other status logs nothing.
                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)

                    End If


                    ' Blocks until the shared counter is at least two more than its value here.
                    ' DoEvents keeps the form handling messages, so code elsewhere that raises
                    ' counter can run. A failed send, or five seconds without the replies, ends the
                    ' wait. The same wait follows every setting except the last, so
                    ' settings go out one at a time.
                    Dim fix As Integer = counter + 2
                    ' Resetting the deadline before each wait gives every setting its own five
                    ' seconds, so eleven unanswered settings can hold the form for about 55
                    ' seconds in total.
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                    '#####################################################################################################################################

                    telegramm = RFID.write_tries_allowed(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), Mid(Config_File(1), 2))

                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If

                    ' fix is recomputed from the current counter, so replies counted during the
                    ' previous wait do not satisfy this one.
                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    '#####################################################################################################################################


                    telegramm = RFID.write_qvalue(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "." & Mid(Config_File(2), 2))

                    ' Here a period is prefixed after the first character is dropped, so a cell
                    ' "x5" is sent as ".5". Indexes 2, 3, 5, 9 and 10 get this prefix; indexes 0,
                    ' 1, 4, 6, 7 and 8 are sent without it.
                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If

                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                    '#####################################################################################################################################


                    telegramm = RFID.write_memory_bank(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "." & Mid(Config_File(3), 2))

                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)

                    End If

                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                    '#####################################################################################################################################


                    telegramm = RFID.write_sensing_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), Mid(Config_File(4), 2))

                    ' Each call reads cmbChannel.Text and cmbSysCode.Text at the moment it runs.
                    ' Because DoEvents in the earlier waits lets the user interact with the form,
                    ' changing either box mid-sequence sends the remaining settings with the new
                    ' values.
                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If

                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    '#####################################################################################################################################


                    telegramm = RFID.write_NumbTag(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "." & Mid(Config_File(5), 2))

                    ' If write_NumbTag returns a status other than OK, the wait below ends on its
                    ' first check, because the loop also stops whenever success is not OK.
                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If
                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    '#####################################################################################################################################


                    telegramm = RFID.write_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), Mid(Config_File(6), 2))

                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If

                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    '#####################################################################################################################################


                    telegramm = RFID.write_channelDRM(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), Mid(Config_File(7), 2))

                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If

                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    '#####################################################################################################################################

                    telegramm = RFID.write_IF(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), Mid(Config_File(8), 2))

                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If


                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    '#####################################################################################################################################


                    telegramm = RFID.write_enhanced_status_5(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "." & Mid(Config_File(9), 2))

                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If


                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline


                    '#####################################################################################################################################


                    telegramm = RFID.write_antenna_polarisation(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "." & Mid(Config_File(10), 2))

                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)

                    End If


                    ' A failed send only shortens the wait; the next setting is still sent, so the
                    ' sequence never stops early and always reaches the region code.
                    fix = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= fix OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline

                    '#####################################################################################################################################


                    telegramm = RFID.write_regioncode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), Mid(Config_File(11), 5))

                    ' Region code is the last setting. Its cell loses its first four characters
                    ' (Mid from position 5 turns "abcd12" into "12"), and no wait follows, so the
                    ' handler returns without waiting for this reply.
                    If telegramm.success = RFID.sendstatus.OK Then
                        txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbNewLine)
                    ElseIf telegramm.success = RFID.sendstatus.failed Then
                        txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbNewLine)
                    End If

                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens Internet Explorer at the address in cmbIP only while connected, which the code detects
    ''' from the connect button's caption reading "Disconnect". Double quotes are stripped so the
    ''' address stays one quoted argument, and style 1 is AppWinStyle.NormalFocus.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs _
      ) Handles lnkWeb.LinkClicked
        If cmdOpen.Text = "Disconnect" Then
            Shell("C:\Program Files\Internet Explorer\iexplore.exe """ & cmbIP.Text.Replace("""", "") & """", 1)
        Else
            MessageBox.Show("Please connect to your IDENT Control", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs _
      ) Handles lnkNet.LinkClicked
        ' Opens an Explorer window on a shell namespace path given as a chain of class
        ' identifiers, shown normal and focused.
        Shell("explorer.exe ::{20D04FE0-3AEA-1069-A2D8-08002B30309D}\::{21EC2020-3AEA-1069-A2DD-08002B30309D}\::{7007acc7-3202-11d1-aad2-00805fc1270e}", 1)
    End Sub
    ''' <summary>
    ''' Decodes one single-frame reply. The first six characters become PC_EPC_ID, and the
    ''' characters at offsets 1 and 2 are read as a hex byte whose bits give a length and three
    ''' flags.
    ''' </summary>
    Private Sub ReadList_Singleframe(command As String, Full_cmd As String)
        Dim Value As String, Lenght As String, PC_EPC_ID As String, Value_1 As String
        Dim XPC_Ind As String, UMI As String, EPC_Ind As String
        Dim lvi As ListViewItem, lvi1 As ListViewItem
        '#####################################################################################################################################################
        Try
            PC_EPC_ID = command.Substring(0, 6)
            ' Substring(1, 2) skips the first character: for a command starting "x30", the byte
            ' text is "30".
            Value = command.Substring(1, 2)
            Value = RFID.get_HexToBin(Value)
            ' Left-padding keeps bit positions fixed when the binary text is shorter than eight
            ' digits, so "110000" becomes "00110000". The top five digits then hold the length
            ' count and the last three hold the UMI, XPC and EPC flags.
            Value = Value.PadLeft(8, CChar("0"))
            Value_1 = Value.Substring(0, 5)
            UMI = Value.Substring(5, 1)
            XPC_Ind = Value.Substring(6, 1)
            EPC_Ind = Value.Substring(7, 1)

            ' The one-character digit is compared with the number 1 through implicit conversion,
            ' so "1" gives ON and "0" gives OFF.
            Select Case UMI
                Case 1
                    UMI = "ON"
                Case Else
                    UMI = "OFF"
            End Select

            Select Case XPC_Ind
                Case 1
                    XPC_Ind = "ON"
                Case Else
                    XPC_Ind = "OFF"
            End Select

            Select Case EPC_Ind
                Case 1
                    EPC_Ind = "ON"
                Case Else
                    EPC_Ind = "OFF"
            End Select

            ' The five-bit count times 16 bits, divided by 8, gives bytes, which is the count
            ' times two: "00110" is 6, so Lenght becomes 12 and the row shows "12 Byte". Lenght is
            ' a String, so the Double is stored as text.
            Lenght = CDbl(RFID.BinToDec(Value_1) * 16) / 8

            ' InStr returns the match position, and And with a Boolean works bitwise. The row is
            ' added when "00" occurs anywhere in Full_cmd and optSFix is checked; a position of 0
            ' or an unchecked option makes the result zero, which is False.
            If InStr(Full_cmd, "00") And optSFix.Checked = True Then

                ' Commands and lvEPC grow together here, which is why bnClearList clears both.
                Commands.Add(command)
                lvi = New ListViewItem
                lvi.Text = DateTime.Now.ToString
                ' Remove(0, 7) drops the first seven characters, so the command column starts at
                ' offset 7 of the frame; a command that is too short throws, and no row is added.
                lvi.SubItems.Add(command.Remove(0, 7))
                lvi.SubItems.Add(PC_EPC_ID)
                lvi.SubItems.Add(Lenght & " Byte")
                lvi.SubItems.Add(UMI)
                lvi.SubItems.Add(XPC_Ind)
                lvi.SubItems.Add(EPC_Ind)
                lvEPC.Items.Add(lvi)
            End If

            ' A "05" in Full_cmd marks rows instead of adding one: every existing row whose
            ' command column contains "05" turns red, and lvEPC takes focus.
            If InStr(Full_cmd, "05") And optSFix.Checked = True Then

                For Each lvi1 In lvEPC.Items

                    If lvi1.SubItems(1).Text.Contains("05") = True Then

                        lvEPC.Select()
                        lvi1.BackColor = Drawing.Color.Red
                    End If
                Next
            End If


            ' Count_list rises only when decoding gets this far; any exception above skips it and
            ' is discarded without a message.
            Count_list = Count_list + 1
        Catch ex As Exception

        End Try

        ' Scrolling to the newest row runs even when the Try block failed.
        If lvEPC.Items.Count > 0 Then
            lvEPC.Items(lvEPC.Items.Count - 1).EnsureVisible()
        End If
        '#####################################################################################################################################################
    End Sub
    ''' <summary>
    ''' Same decoding as ReadList_Singleframe, except that PC_EPC_ID is read at offset 6 and the
    ''' flag byte comes from its characters 1 and 2, which are command offsets 7 and 8.
    ''' </summary>
    Private Sub ReadList_Multiframe(command As String, Full_cmd As String)
        Dim Value As String, Lenght As String, PC_EPC_ID As String, Value_1 As String, EPC As String
        Dim XPC_Ind As String, UMI As String, EPC_Ind As String
        Dim lvi As ListViewItem, lvi1 As ListViewItem
        '#####################################################################################################################################################
        Try
            PC_EPC_ID = command.Substring(6, 6)
            Value = PC_EPC_ID.Substring(1, 2)
            Value = RFID.get_HexToBin(Value)
            Value = Value.PadLeft(8, CChar("0"))
            ' EPC is the same text stored in the command column of added rows, so the red marking
            ' below matches rows whose command text contains this frame's text.
            EPC = command.Remove(0, 7)
            Value_1 = Value.Substring(0, 5)
            UMI = Value.Substring(5, 1)
            XPC_Ind = Value.Substring(6, 1)
            EPC_Ind = Value.Substring(7, 1)

            Select Case UMI
                Case 1
                    UMI = "ON"
                Case Else
                    UMI = "OFF"
            End Select

            Select Case XPC_Ind
                Case 1
                    XPC_Ind = "ON"
                Case Else
                    XPC_Ind = "OFF"
            End Select

            Select Case EPC_Ind
                Case 1
                    EPC_Ind = "ON"
                Case Else
                    EPC_Ind = "OFF"
            End Select

            Lenght = CDbl(RFID.BinToDec(Value_1) * 16) / 8

            If InStr(Full_cmd, "00") And optSFix.Checked = True Then
                Commands.Add(command)
                lvi = New ListViewItem
                lvi.Text = DateTime.Now.ToString
                lvi.SubItems.Add(command.Remove(0, 7))
                lvi.SubItems.Add(PC_EPC_ID)
                lvi.SubItems.Add(Lenght & " Byte")
                lvi.SubItems.Add(UMI)
                lvi.SubItems.Add(XPC_Ind)
                lvi.SubItems.Add(EPC_Ind)
                lvEPC.Items.Add(lvi)
            End If

            If InStr(Full_cmd, "05") And optSFix.Checked = True Then

                For Each lvi1 In lvEPC.Items

                    ' The single-frame version searches for "05", but this one searches for EPC,
                    ' so a repeated frame marks the row it added earlier.
                    If lvi1.SubItems(1).Text.Contains(EPC) = True Then
                        lvEPC.Select()
                        lvi1.BackColor = Drawing.Color.Red
                    End If
                Next
            End If

            Count_list = Count_list + 1
        Catch ex As Exception

        End Try

        If lvEPC.Items.Count > 0 Then
            lvEPC.Items(lvEPC.Items.Count - 1).EnsureVisible()
        End If
        '#####################################################################################################################################################
    End Sub
    ''' <summary>
    ''' Returns True after a successful write, and False if anything throws; the error message is
    ''' shown in that case. Cancelling the dialog reaches Return Nothing, which as a Boolean is
    ''' False, so a caller cannot tell a cancel from a failure by the result.
    ''' </summary>
    Public Function lvw_SaveData(lvw As ListView) As Boolean
        '-----------------------------------------------------------------------
        'Übergebe eine Listview und die Einträge der Listview
        'werden mit tabulatoren als begrenzung in eine Textdatei geschrieben.
        'Kopfzeile mit werten gefüllt die in der LVW vorhanden sind
        '-----------------------------------------------------------------------
        Dim saveDialog As SaveFileDialog = New SaveFileDialog()
        saveDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        saveDialog.Filter = "Text-Files (*.txt)|*.txt"
        saveDialog.Title = "Save Data"
        If saveDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim sw As System.IO.StreamWriter = Nothing
            Dim ret = False
            Try

                'anzahl der Spaltenüberschriften
                Dim columns As Integer = lvw.Columns.Count

                'StringBuilder für die daten
                Dim data As New Text.StringBuilder

                'die daten loopen
                For i As Integer = 0 To lvw.Items.Count - 1
                    'StringBuilder mit den werten füllen
                    data.Append(lvw.Items.Item(i).Text) '<-Die erste Spalte ist immer dabei! (Textfeld der LVW)

                    'all anderen Spalten Begrenzt mit Tab "\t"
                    For j As Integer = 1 To columns - 1
                        ' SubItems(j) must exist for every column. A row with fewer sub-items than
                        ' lvw has columns throws here, before the file is opened, so the error is
                        ' shown and no file is written.
                        data.Append("" & vbTab & lvw.Items.Item(i).SubItems(j).Text)  '<-SubItem 1 = Spalte 2 usw..
                    Next

                    data.AppendLine() 'Neue Zeile

                Next
                ' The file is opened only after all rows are built. Append is False, so an
                ' existing file is overwritten, and the text is written with Encoding.Default.
                sw = New System.IO.StreamWriter(saveDialog.FileName, False, System.Text.Encoding.Default)
                ' The header is fixed text, not read from lvw.Columns, so renaming or adding
                ' columns does not change it.
                sw.Write("Cycle    Date                    Command                                 PC     Length  UMI     XPC     EPC")
                sw.Write(vbNewLine)
                sw.Write(data.ToString)
                sw.Flush()
                ret = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                'StreamWriter nur sofern er verwendet wurde schliessen.
                If Not IsNothing(sw) Then
                    ' Finally closes the writer after both success and error; sw is still Nothing
                    ' when the failure happened before the file was opened.
                    sw.Close()
                End If
            End Try
            Return ret
        End If

        Return Nothing
    End Function
    '------------------------------------------------------------------------------------------
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles bnSaveList.Click
        '------------------------------------------------------------------------------------------------------------------------------
        lvw_SaveData(lvEPC)
    End Sub
    '--------------------------------------------------------------------------------------------------
    'Clear the ListView
    '--------------------------------------------------------------------------------------------------
    Private Sub bnClearList_Click(sender As System.Object, e As System.EventArgs) Handles bnClearList.Click
        ' Clearing lvEPC, ListViewTID and Commands together keeps the stored commands in step with
        ' the visible rows; Count_list is not reset here.
        lvEPC.Items.Clear()
        ListViewTID.Items.Clear()
        Commands.Clear()


    End Sub

End Class
