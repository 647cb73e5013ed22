' Imports reader settings from the first worksheet of an Excel workbook and sends them to the
' channel chosen in cmbChannel as a fixed sequence of write commands. It also maintains the tag
' list that incoming frames fill. The import reads cells B3 to B14 and quits Excel, then issues
' each command in turn and pumps messages until one of three things happens: the shared counter
' has grown by two, the send failed, or replyDeadline passes. ReadList_Singleframe and
' ReadList_Multiframe decode one header byte of a frame into a byte count and three ON/OFF flags,
' append a row to lvEPC and the frame to Commands, and colour matching rows red. lvw_SaveData
' writes lvEPC to a tab-separated text file, and the clear button empties both list views and
' Commands.
Imports Microsoft.Office.Interop

Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    '#######################################  F190 #################################################

    '##########################################Read from Excel file and configure the reader########################################################
    Private Sub bnimconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnimconf.Click
        ' Nothing happens unless the user confirms the warning and then picks a file; cancelling
        ' either dialog ends the handler before Excel is started or any command is sent.
        ' Import_data has twelve slots, indexes 0 to 11, and index n is filled from cell B(n+3),
        ' so index 0 is B3 and index 11 is B14.
        Dim Message As String
        Dim Title As String
        Dim dialog1 As DialogResult
        Dim Import_data(11) As String
        Dim OpenFileDialogImport As OpenFileDialog = New OpenFileDialog()

        Message = "Make sure that the correct IDENTControl channel is selected before you continue to load the Import-File!"
        Title = "Warning"

        dialog1 = MessageBox.Show(Message, Title, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

        If dialog1 = DialogResult.OK Then
            With OpenFileDialogImport
                .Filter = "Excel-Files (*.xls)|*.xls|Alle Dateien (*.*)|*.*"
                .FilterIndex = 1
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Title = "Choose Excel-File"

                If .ShowDialog() = DialogResult.OK Then

                    ' Excel is started before the Try so that the Finally block always calls Quit.
                    ' An error while opening or reading the workbook still quits Excel, and the
                    ' exception then leaves this handler before any command is sent.
                    Dim xlsApp As New Excel.Application
                    Try
                    Dim xlsBook As Excel.Workbook = xlsApp.Workbooks.Open(OpenFileDialogImport.FileName)
                    ' Only the first worksheet is read, whatever its name. Each cell's Value is an
                    ' Object that is converted to String on assignment, so an empty cell leaves
                    ' its slot as Nothing.
                    Dim xlsSheet As Excel.Worksheet = xlsBook.Worksheets.Item(1)
                    'Read the Cells from Excel file
                    Import_data(0) = xlsSheet.Range("B3").Value
                    Import_data(1) = xlsSheet.Range("B4").Value
                    Import_data(2) = xlsSheet.Range("B5").Value
                    Import_data(3) = xlsSheet.Range("B6").Value
                    Import_data(4) = xlsSheet.Range("B7").Value
                    Import_data(5) = xlsSheet.Range("B8").Value
                    Import_data(6) = xlsSheet.Range("B9").Value
                    Import_data(7) = xlsSheet.Range("B10").Value
                    Import_data(8) = xlsSheet.Range("B11").Value
                    Import_data(9) = xlsSheet.Range("B12").Value
                    Import_data(10) = xlsSheet.Range("B13").Value
                    Import_data(11) = xlsSheet.Range("B14").Value

                    ' The workbook can be closed here because every needed value has already been
                    ' copied into Import_data, and the sends below never touch Excel again.
                    xlsBook.Close()
                    xlsBook = Nothing
                    xlsSheet = Nothing
                    Finally
                    xlsApp.Quit()
                    End Try
                    xlsApp = Nothing
                    OpenFileDialogImport = Nothing

                    'Power Transmit
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_power_transmit(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), Mid(Import_data(0), 2))

                    ' Every command below is built the same way. It takes the channel from
                    ' cmbChannel, the system code from cmbSysCode converted by get_ascii2hex, and
                    ' one imported value with its first character dropped by Mid(..., 2), so a
                    ' cell reading x25 is sent as 25. A success of 1 logs the command text to
                    ' txtAnzeige and 0 logs the failure; any other value logs nothing.
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If

                    '####################################### Necessary waiting time #####################################
                    Dim cnt2 As Integer
                    ' Waits until the shared counter has risen by at least 2, pumping messages so
                    ' it can change, but not after a failed send nor longer than five seconds.
                    ' Clicks and other events on this form run during the wait.
                    cnt2 = counter + 2
                    ' replyDeadline is a form field that is rewritten before every wait, so each
                    ' limit counts from that command's own send. Example: with counter at 7, cnt2
                    ' becomes 9, and any counter value of 9 or more ends the loop.
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt2 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '####################################################################################################
                    'Tries Allowed
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_tries_allowed(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), Mid(Import_data(1), 2))

                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt3 As Integer
                    ' Tries Allowed comes from B4 (index 1). The target is recomputed from the
                    ' current counter rather than chained from cnt2, so if the previous wait timed
                    ' out, a late increment from the previous command counts toward this one.
                    cnt3 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt3 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '####################################################################################################
                    'Q Value
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_qvalue(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), "." & Mid(Import_data(2), 2))

                    ' Q Value comes from B5 (index 2). Unlike the first two values, it is sent
                    ' with a dot in place of the dropped first character, so x25 becomes .25.
                    ' Memory Bank, Number of Tags and Delay are sent the same way.
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt4 As Integer
                    ' Same pacing as the earlier waits: it ends when counter reaches cnt4, after a
                    ' failed send, or when the five-second deadline passes.
                    cnt4 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt4 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '####################################################################################################
                    'Memory Bank
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_memory_bank(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), "." & Mid(Import_data(3), 2))

                    ' Memory Bank comes from B6 (index 3) and is sent with a leading dot.
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt5 As Integer
                    cnt5 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt5 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '####################################################################################################
                    'Sensing Mode
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_sensing_mode(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), Mid(Import_data(4), 2))

                    ' Sensing Mode comes from B7 (index 4) and, like Protocol Mode, Channel DRM
                    ' and Interface Frequency after it, is sent without a dot.
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt6 As Integer
                    cnt6 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt6 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '####################################################################################################
                    'Number of Tags
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_NumbTag(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), "." & Mid(Import_data(5), 2))

                    ' Number of Tags comes from B8 (index 5) and is sent with a leading dot.
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt7 As Integer
                    cnt7 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt7 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '#########################################################################################################
                    'Protokoll Mode
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_protocol_mode(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), Mid(Import_data(6), 2))

                    ' Protocol Mode comes from B9 (index 6).
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt8 As Integer
                    cnt8 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt8 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '#########################################################################################################
                    'Channel DRM
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_channelDRM(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), Mid(Import_data(7), 2))

                    ' Channel DRM comes from B10 (index 7).
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt9 As Integer
                    cnt9 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt9 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '#########################################################################################################
                    'Interface Frequency
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_IF(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), Mid(Import_data(8), 2))

                    ' Interface Frequency comes from B11 (index 8).
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                    '####################################### Necessary waiting time #####################################
                    Dim cnt10 As Integer
                    cnt10 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop Until counter >= cnt10 OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
                    '####################################################################################################
                    'Delay
                    telegramm = RFIDLibrary.RFIDControl.RFID.write_enhanced_status_5(cmbChannel.Text, (RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text)), "." & Mid(Import_data(9), 2))

                    ' The cell holds the hex value as exported, sent with its dot like Q Value. No
                    ' wait follows, since it is the last command.
                    If telegramm.success = 1 Then
                        ' Delay comes from B12 (index 9). Its result is logged like the others,
                        ' and the handler then returns.
                        txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)

                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked
        ' A cmdOpen caption of Disconnect is taken as the sign of an open connection. Quote marks
        ' are stripped from cmbIP so the address stays one quoted argument, and Shell returns
        ' without waiting for the browser to close.
        If cmdOpen.Text = "Disconnect" Then
            Shell("C:\Program Files\Internet Explorer\iexplore.exe """ & cmbIP.Text.Replace("""", "") & """", AppWinStyle.NormalFocus, False, -1)
        Else
            MessageBox.Show("Please connect to your IDENT Control", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNet.LinkClicked
        ' Starts Explorer on the fixed shell namespace path built from the three class identifiers
        ' and returns at once; unlike the web link, it does not check the connection state.
        Shell("explorer.exe ::{20D04FE0-3AEA-1069-A2D8-08002B30309D}\::{21EC2020-3AEA-1069-A2DD-08002B30309D}\::{7007acc7-3202-11d1-aad2-00805fc1270e}", AppWinStyle.NormalFocus, False, -1)
    End Sub
    ''' <summary>
    ''' Decodes one frame. The first six characters are kept as the response column, and characters
    ''' 1 and 2 are read as a hex byte whose bits give a size and three flags. Full_cmd is only
    ''' searched for the texts 00 and 05, which decide whether a row is added, coloured, or both.
    ''' </summary>
    Private Sub ReadList_Singleframe(ByVal command As String, ByVal Full_cmd As String)

        Dim response As String
        Dim length As String
        Dim UMI_Bit As String
        Dim Flag_UMI As String
        Dim Flag_XPC As String
        Dim Flag_NSI As String

        Try

            response = command.Substring(0, 6)
            length = command.Substring(1, 2)
            length = RFIDLibrary.RFIDControl.RFID.get_HexToBin(length)
            ' Padding to eight digits keeps the bit positions fixed when the conversion yields
            ' fewer digits; for example, 110000 becomes 00110000.
            length = length.PadLeft(8, "0"c)

            ' The five leading bits form the size field, and the remaining three bits, in order,
            ' are the UMI, XPC and NSI flags.
            UMI_Bit = length.Substring(0, 5)
            Flag_UMI = length.Substring(5, 1)
            Flag_XPC = length.Substring(6, 1)
            Flag_NSI = length.Substring(7, 1)

            ' Each flag digit is compared with the number 1, so a digit of 1 gives ON and any
            ' other digit gives OFF.
            Select Case Flag_UMI
                Case 1
                    Flag_UMI = "ON"
                Case Else
                    Flag_UMI = "OFF"
            End Select

            Select Case Flag_XPC
                Case 1
                    Flag_XPC = "ON"
                Case Else
                    Flag_XPC = "OFF"
            End Select

            Select Case Flag_NSI
                Case 1
                    Flag_NSI = "ON"
                Case Else
                    Flag_NSI = "OFF"
            End Select

            ' The five-bit count is multiplied by 16 and divided by 8, which gives two bytes per
            ' unit. For example, 00110 is 6 and gives 12, shown as 12 Byte; the largest count,
            ' 11111, gives 62.
            UMI_Bit = (RFIDLibrary.RFIDControl.RFID.BinToDec(UMI_Bit) * 16) / 8

            ' InStr finds 00 anywhere in Full_cmd, not only at its start, and rows are added only
            ' while optSFix is checked. The command column drops the first seven characters of the
            ' frame, while Commands keeps the whole frame.
            If InStr(Full_cmd, "00") > 0 And optSFix.Checked = True Then
                Commands.Add(command)
                Dim lvItem As New ListViewItem
                lvItem.Text = Date.Now.ToString
                lvItem.SubItems.Add(command.Remove(0, 7))
                lvItem.SubItems.Add(response)
                lvItem.SubItems.Add(UMI_Bit & " Byte")
                lvItem.SubItems.Add(Flag_UMI)
                lvItem.SubItems.Add(Flag_XPC)
                lvItem.SubItems.Add(Flag_NSI)
                lvEPC.Items.Add(lvItem)

            End If
            '##############################################################################
            'RFID Tag fehlerhaft
            If InStr(Full_cmd, "05") > 0 And optSFix.Checked = True Then
                ' Colours the rows whose command column contains the text after the first 7
                ' characters of this frame.
                For Each lvItem As ListViewItem In lvEPC.Items
                    ' Contains matches part of a cell, so any earlier row whose text includes this
                    ' text is coloured as well. When Full_cmd contains both 00 and 05, the row
                    ' added just above is coloured at once.
                    If lvItem.SubItems(1).Text.Contains(command.Remove(0, 7)) Then
                        lvEPC.Select()
                        lvItem.BackColor = Color.Red
                    End If
                Next
            End If

            ' Count_list rises once for each frame that decodes without error. A frame too short
            ' for the Substring or Remove calls throws, the empty Catch skips the remaining steps,
            ' and Count_list is not raised.
            Count_list = Count_list + 1
        Catch ex As Exception
        End Try
        ' This runs after the Try, so the list scrolls to its newest row even when the frame
        ' failed to decode.
        If lvEPC.Items.Count > 0 Then lvEPC.Items(lvEPC.Items.Count - 1).EnsureVisible()
    End Sub
    ''' <summary>
    ''' Same as ReadList_Singleframe, but the response and length byte sit 6 characters further in.
    ''' Faulty rows are matched by this frame's own text.
    ''' </summary>
    Private Sub ReadList_Multiframe(ByVal command As String, ByVal Full_cmd As String)

        Dim response As String
        Dim length As String
        Dim command_list As String
        Dim UMI_Bit As String
        Dim Flag_UMI As String
        Dim Flag_XPC As String
        Dim Flag_NSI As String

        Try

            ' Worked example: for a frame ABCDEF123456, the response is 123456 and the length byte
            ' is 23. Both command_list and the command column start at character 7, inside the
            ' response field, so here they read 23456.
            response = command.Substring(6, 6)
            length = response.Substring(1, 2)
            length = RFIDLibrary.RFIDControl.RFID.get_HexToBin(length)
            length = length.PadLeft(8, "0"c)
            command_list = command.Remove(0, 7)

            UMI_Bit = length.Substring(0, 5)
            Flag_UMI = length.Substring(5, 1)
            Flag_XPC = length.Substring(6, 1)
            Flag_NSI = length.Substring(7, 1)

            Select Case Flag_UMI
                Case 1
                    Flag_UMI = "ON"
                Case Else
                    Flag_UMI = "OFF"
            End Select

            Select Case Flag_XPC
                Case 1
                    Flag_XPC = "ON"
                Case Else
                    Flag_XPC = "OFF"
            End Select

            Select Case Flag_NSI
                Case 1
                    Flag_NSI = "ON"
                Case Else
                    Flag_NSI = "OFF"
            End Select

            ' Same scaling as in ReadList_Singleframe: the five-bit count times 16, divided by 8.
            UMI_Bit = (RFIDLibrary.RFIDControl.RFID.BinToDec(UMI_Bit) * 16) / 8

            If InStr(Full_cmd, "00") > 0 And optSFix.Checked = True Then
                Commands.Add(command)
                Dim lvItem As New ListViewItem
                lvItem.Text = Date.Now.ToString
                lvItem.SubItems.Add(command.Remove(0, 7))
                lvItem.SubItems.Add(response)
                lvItem.SubItems.Add(UMI_Bit & " Byte")
                lvItem.SubItems.Add(Flag_UMI)
                lvItem.SubItems.Add(Flag_XPC)
                lvItem.SubItems.Add(Flag_NSI)
                lvEPC.Items.Add(lvItem)

            End If

            If InStr(Full_cmd, "05") > 0 And optSFix.Checked = True Then
                For Each lvItem As ListViewItem In lvEPC.Items
                    ' command_list is the same text as the command column of a row added from this
                    ' same frame, so the test matches that row and any row whose text contains it.
                    If lvItem.SubItems(1).Text.Contains(command_list) Then
                        lvEPC.Select()
                        lvItem.BackColor = Color.Red
                    End If
                Next
            End If

            ' As in ReadList_Singleframe, a frame too short for these substrings stops in the
            ' empty Catch and is not counted.
            Count_list = Count_list + 1
        Catch ex As Exception
        End Try
        ' Scrolls to the newest row whether or not decoding succeeded.
        If lvEPC.Items.Count > 0 Then lvEPC.Items(lvEPC.Items.Count - 1).EnsureVisible()

    End Sub
    ''' <summary>
    ''' Returns True only when the user picks a file and the text is written; cancelling the dialog
    ''' returns False without writing. The whole text is built before the StreamWriter is created,
    ''' so a row with fewer subitems than there are columns throws while building, its message is
    ''' shown, and any existing file is left untouched.
    ''' </summary>
    Public Function lvw_SaveData(ByVal lvw As ListView) As Boolean
        Dim sfdat As New SaveFileDialog
        With sfdat
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            .Filter = "Text-Files (*.txt)|*.txt"
            .Title = "Save Data"
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim sw As System.IO.StreamWriter = Nothing
                lvw_SaveData = False
                Try
                    Dim max_columns As Integer = lvw.Columns.Count
                    Dim strb As New System.Text.StringBuilder
                    With lvw.Items
                        ' Each row becomes its Text followed by subitems 1 to Columns.Count - 1,
                        ' joined by tabs and ended by a line break. The column count, not each
                        ' row's own subitem count, sets how many fields are read.
                        For i As Integer = 0 To .Count - 1
                            strb.Append(.Item(i).Text)
                            For i2 As Integer = 1 To max_columns - 1
                                strb.Append(vbTab & .Item(i).SubItems(i2).Text)
                            Next
                            strb.AppendLine()
                        Next
                    End With
                    ' Passing False replaces any existing file rather than appending to it. The
                    ' fixed header line is written before the rows.
                    sw = New System.IO.StreamWriter(.FileName, False, System.Text.Encoding.Default)
                    'add Header styled information into the first line of the created  txt file. {Does not affect the code in any how}
                    sw.Write("Cycle    Date                    Command                                 PC     Length  UMI     XPC     EPC")
                    sw.Write(vbCrLf)
                    sw.Write(strb.ToString)
                    sw.Flush()
                    ' The result is set only after Flush succeeds, so any write error leaves it
                    ' False.
                    lvw_SaveData = True
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' sw is still Nothing if the failure came before the writer was created, hence
                    ' the check before Close.
                    If Not IsNothing(sw) Then sw.Close()
                End Try
                Return lvw_SaveData
            End If
        End With
        Return False
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSaveList.Click
        ' The returned flag is ignored here, because lvw_SaveData already shows its own error
        ' message.
        lvw_SaveData(lvEPC)
    End Sub
    Private Sub bnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnClearList.Click
        ' Clears both list views and Commands together, leaving the stored frames empty along with
        ' the rows; Count_list keeps its value.
        lvEPC.Items.Clear()
        ListViewTID.Items.Clear()
        Commands.Clear()
    End Sub


End Class
