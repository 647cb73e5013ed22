' Imports a reader configuration from an Excel sheet and sends it to the device, and keeps the EPC
' tag list of the form. The import handler reads cells B3 to B14 into an array and passes them one
' at a time to the write_* calls, logging each send to txtAnzeige. Between sends it waits until
' the shared counter has risen. ReadList_Singleframe and ReadList_Multiframe take a tag reply
' apart into PC, length and flag bits. They add a row to lvEPC and to Commands when the reply
' holds "00", and mark matching rows red when it holds "05". lvw_SaveData writes lvEPC as
' tab-separated text, and the clear handler empties both list views and Commands together.
Imports System.IO
Imports RFIDLibrary.RFIDControl.RFID
Imports Microsoft.Office.Interop

Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each cell value has its first character dropped by Mid(value, 2) before it is sent; a cell
    ''' holding "x12" sends "12". Some settings are also given a leading ".", so the same cell would
    ''' send ".12".
    ''' </summary>
    Private Sub bnimconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimconf.Click
        ' Holds twelve slots, indices 0 to 11, one for each cell from B3 to B14 in row order, so
        ' the sheet layout decides which setting each index holds.
        Dim m_UnitConfiguration(11) As String
        Dim file As New OpenFileDialog
        Dim DialogOK As DialogResult
        ' If the user picks Cancel here, or in the file dialog below, the handler ends without
        ' touching Excel or the device.
        DialogOK = MessageBox.Show("Make sure that the correct IDENTControl channel is selected before you continue to load the Import-File!", "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        If DialogOK = Windows.Forms.DialogResult.OK Then
            With file
                ' The first filter, *.xls, is the default, and the second lets the user choose any
                ' file.
                .Filter = "Excel-Files (*.xls)|*.xls|Alle Dateien (*.*)|*.*"
                .FilterIndex = 1
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .Title = "Choose Excel-File"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' Excel is started before the Try so that the Finally block can quit it even
                    ' when opening or reading throws. Because there is no Catch, such an exception
                    ' still leaves the handler after Quit, and no settings are sent.
                    Dim appExcel As New Excel.Application
                    Try

                    Dim objBK As Excel.Workbook
                    Dim objWS As Excel.Worksheet

                    objBK = appExcel.Workbooks.Open(file.FileName)
                    ' Worksheets is indexed from one, so this is the first sheet of the workbook.
                    objWS = objBK.Worksheets(1)

                    ' Each Range.Value is converted implicitly into a String slot, so a numeric
                    ' cell arrives as its text form.
                    m_UnitConfiguration(0) = objWS.Range("B3").Value
                    m_UnitConfiguration(1) = objWS.Range("B4").Value
                    m_UnitConfiguration(2) = objWS.Range("B5").Value
                    m_UnitConfiguration(3) = objWS.Range("B6").Value
                    m_UnitConfiguration(4) = objWS.Range("B7").Value
                    m_UnitConfiguration(5) = objWS.Range("B8").Value
                    m_UnitConfiguration(6) = objWS.Range("B9").Value
                    m_UnitConfiguration(7) = objWS.Range("B10").Value
                    m_UnitConfiguration(8) = objWS.Range("B11").Value
                    m_UnitConfiguration(9) = objWS.Range("B12").Value
                    m_UnitConfiguration(10) = objWS.Range("B13").Value
                    m_UnitConfiguration(11) = objWS.Range("B14").Value

                    'END OF EXCEL IMPORT
                    objBK.Close()
                    objBK = Nothing
                    objWS = Nothing
                    Finally
                    ' Quitting in Finally ends the Excel instance on both the success path and the
                    ' failure path.
                    appExcel.Quit()
                    appExcel = Nothing
                    End Try

                    ' Every send uses the channel text and the system code from the combo boxes,
                    ' and the code is passed through get_ascii2hex and CStr. This first send uses
                    ' index 0, cell B3.
                    telegramm = write_power_transmit(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), Mid(m_UnitConfiguration(0), 2))
                    ' A success of 1 logs the command text and 0 logs a failure. Any other value
                    ' logs nothing.
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    Dim tempZ1 As Integer
                    ' counter is read here and not reset. If it is 40 now, the loop below waits
                    ' until it reaches 42.
                    tempZ1 = counter + 2
                    ' Busy-wait until counter has risen by at least 2 from the value taken above, but
                    ' not after a failed send nor longer than five seconds. DoEvents lets pending
                    ' events run so counter can change, and each setting is sent after this wait,
                    ' in sheet order.
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Sends index 1 (B4) with its first character dropped.
                    telegramm = write_tries_allowed(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), Mid(m_UnitConfiguration(1), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Index 2 (B5) is sent with a "." in front of the stripped text.
                    telegramm = write_qvalue(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), "." & Mid(m_UnitConfiguration(2), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Index 3 (B6) also gets the "." prefix.
                    telegramm = write_memory_bank(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), "." & Mid(m_UnitConfiguration(3), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Index 4 (B7) is sent with its first character dropped and no prefix.
                    telegramm = write_sensing_mode(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), Mid(m_UnitConfiguration(4), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Index 5 (B8) gets the "." prefix.
                    telegramm = write_NumbTag(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), "." & Mid(m_UnitConfiguration(5), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Index 6 (B9) is sent stripped, without a prefix.
                    telegramm = write_protocol_mode(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), Mid(m_UnitConfiguration(6), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' The next send after index 6 uses index 8, cell B11.
                    telegramm = write_IF(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), Mid(m_UnitConfiguration(8), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Index 9 (B12) is stripped and then passed through get_Dec2Hex2 before
                    ' sending, so this is the one value whose text is converted.
                    telegramm = write_enhanced_status_5(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), get_Dec2Hex2(Mid(m_UnitConfiguration(9), 2)))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Index 10 (B13) gets the "." prefix.
                    telegramm = write_antenna_polarisation(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), "." & Mid(m_UnitConfiguration(10), 2))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                    tempZ1 = counter + 2
                    replyDeadline = Date.Now.AddSeconds(5)
                    Do
                        Application.DoEvents()
                    Loop While counter < tempZ1 AndAlso telegramm.success = sendstatus.ok AndAlso Date.Now <= replyDeadline

                    ' Mid(value, 5) drops the first four characters, so "abcd12" sends "12". No
                    ' wait follows this last send, and the handler returns at once.
                    telegramm = write_regioncode(cmbChannel.Text, CStr(get_ascii2hex(cmbSysCode.Text)), Mid(m_UnitConfiguration(11), 5))
                    If telegramm.success = 1 Then
                        txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
                    ElseIf telegramm.success = 0 Then
                        txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' The connection state is judged only by the caption of cmdOpen. When it reads "Disconnect",
    ''' Internet Explorer is launched at the text in cmbIP.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked
        If cmdOpen.Text = "Disconnect" Then
            ' Quotes are removed from the address before it is wrapped in quotes, so it reaches
            ' the browser as a single argument. Passing False for Wait means the handler does not
            ' block while the browser runs.
            Call Shell("C:\Program Files\Internet Explorer\iexplore.exe " & """" & cmbIP.Text.Replace("""", "") & """", AppWinStyle.NormalFocus, False)
        Else
            MessageBox.Show("Please connect to your IDENT Control", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNet.LinkClicked
        ' Explorer is started with the given shell namespace path, and the handler does not wait
        ' for it.
        Call Shell("explorer.exe ::{20D04FE0-3AEA-1069-A2D8-08002B30309D}\::{21EC2020-3AEA-1069-A2DD-08002B30309D}\::{7007acc7-3202-11d1-aad2-00805fc1270e}", AppWinStyle.NormalFocus)
    End Sub
    ''' <summary>
    ''' The PC byte is taken from characters 1 to 2 of command. If get_HexToBin turns "30" into
    ''' "110000", padding gives "00110000". The top five bits "00110" give the length, and the last
    ''' three bits give UMI, XPC and the EPC flag.
    ''' </summary>
    Private Sub ReadList_Singleframe(ByVal command As String, ByVal Full_cmd As String)
        Dim a_pc As String
        Dim length As String
        Dim epc As String
        Dim tempPC, UMI, xpc As String
        Dim item As ListViewItem
        Dim CO As ListViewItem
        Try
            ' Substring and Remove need command to be at least seven characters long. Any
            ' exception is swallowed by the empty Catch, so a short reply adds no row and does not
            ' raise Count_list.
            a_pc = command.Substring(0, 6)
            length = command.Substring(1, 2)
            length = get_HexToBin(length)
            length = length.PadLeft(8, "0")
            tempPC = length.Substring(0, 5)
            UMI = length.Substring(5, 1)
            xpc = length.Substring(6, 1)
            epc = length.Substring(7, 1)

            ' The one-character strings are compared with the number 1 through implicit
            ' conversion, so "1" gives ON and any other digit gives OFF.
            Select Case UMI
                Case 1
                    UMI = "ON"
                Case Else
                    UMI = "OFF"
            End Select
            Select Case xpc
                Case 1
                    xpc = "ON"
                Case Else
                    xpc = "OFF"
            End Select
            Select Case epc
                Case 1
                    epc = "ON"
                Case Else
                    epc = "OFF"
            End Select
            ' The five-bit word count is multiplied by 16 bits and divided by 8 to give bytes, so
            ' 6 words gives 12. The result of / is a Double and is stored as text in tempPC.
            tempPC = (BinToDec(tempPC) * 16) / 8
            'If result returns a RFID tag then
            If InStr(Full_cmd, "00") And Me.optSFix.Checked = True Then
                ' Commands receives the raw command at the same moment as the row, so the two grow
                ' together until bnClearList_Click empties them.
                Commands.Add(command)
                item = New ListViewItem
                item.Text = Date.Now.ToString
                ' Column 1 holds the command without its first seven characters. The "05" branch
                ' matches against this column, and lvw_SaveData writes the columns in this order.
                item.SubItems.Add(command.Remove(0, 7))
                item.SubItems.Add(a_pc)
                item.SubItems.Add(tempPC & " Byte")
                item.SubItems.Add(UMI)
                item.SubItems.Add(xpc)
                item.SubItems.Add(epc)
                Me.lvEPC.Items.Add(item)

            End If
            If InStr(Full_cmd, "05") And Me.optSFix.Checked = True Then
                For Each CO In Me.lvEPC.Items
                    ' Single frames mark only rows whose command text contains this tag's EPC,
                    ' which is command minus its first 7 characters.
                    If CO.SubItems(1).Text.Contains(command.Remove(0, 7)) Then
                        ' Select gives focus to the list view, and the matching row is then
                        ' coloured red.
                        Me.lvEPC.Select()
                        CO.BackColor = Color.Red
                    End If
                Next

            End If

            ' Count_list goes up once for each reply parsed without an exception, whether or not a
            ' row was added.
            Count_list = Count_list + 1

        Catch ex As Exception

        End Try
        ' This runs outside the Try, so it also runs after a swallowed exception, and it scrolls
        ' the newest row into view.
        If Me.lvEPC.Items.Count > 0 Then
            Me.lvEPC.Items(Me.lvEPC.Items.Count - 1).EnsureVisible()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the single-frame parser, the PC field here is characters 6 to 11 of command. The
    ''' length byte comes from characters 1 to 2 of that field, and the EPC used for matching is
    ''' worked out once as command without its first seven characters.
    ''' </summary>
    Private Sub ReadList_Multiframe(ByVal command As String, ByVal Full_cmd As String)
        Dim a_pc As String
        Dim length As String
        Dim epc As String
        Dim tempPC, UMI, xpc, q_value_in_epc As String
        Dim item As ListViewItem
        Dim CO As ListViewItem
        Try
            a_pc = command.Substring(6, 6)
            length = a_pc.Substring(1, 2)
            length = get_HexToBin(length)
            length = length.PadLeft(8, "0")
            epc = command.Remove(0, 7)
            tempPC = length.Substring(0, 5)
            UMI = length.Substring(5, 1)
            xpc = length.Substring(6, 1)
            ' The last PC bit fills the same column as the EPC flag does in the single-frame
            ' parser.
            q_value_in_epc = length.Substring(7, 1)

            Select Case UMI
                Case 1
                    UMI = "ON"
                Case Else
                    UMI = "OFF"
            End Select
            Select Case xpc
                Case 1
                    xpc = "ON"
                Case Else
                    xpc = "OFF"
            End Select
            Select Case q_value_in_epc
                Case 1
                    q_value_in_epc = "ON"
                Case Else
                    q_value_in_epc = "OFF"
            End Select
            tempPC = (BinToDec(tempPC) * 16) / 8
            'If result returns a RFID tag then
            If InStr(Full_cmd, "00") And Me.optSFix.Checked = True Then
                Commands.Add(command)
                item = New ListViewItem
                item.Text = Date.Now.ToString
                item.SubItems.Add(command.Remove(0, 7))
                item.SubItems.Add(a_pc)
                item.SubItems.Add(tempPC & " Byte")
                item.SubItems.Add(UMI)
                item.SubItems.Add(xpc)
                item.SubItems.Add(q_value_in_epc)
                Me.lvEPC.Items.Add(item)

            End If
            If InStr(Full_cmd, "05") And Me.optSFix.Checked = True Then
                For Each CO In Me.lvEPC.Items
                    If CO.SubItems(1).Text.Contains(epc) Then
                        Me.lvEPC.Select()
                        CO.BackColor = Color.Red
                    End If
                Next
            End If

            Count_list = Count_list + 1
        Catch ex As Exception

        End Try
        If Me.lvEPC.Items.Count > 0 Then
            Me.lvEPC.Items(Me.lvEPC.Items.Count - 1).EnsureVisible()
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when the file has been written. It returns False when the dialog is
    ''' cancelled or when writing throws, and in that case the exception message is shown.
    ''' </summary>
    Public Function lvw_SaveData(ByVal lvw As ListView) As Boolean
        Dim dlgSave As New SaveFileDialog     ' Object des Dialogs erzeugen

        ' Pfade und Titel für den Dialog
        dlgSave.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        dlgSave.Filter = "Text-Files (*.txt)|*.txt"
        dlgSave.Title = "Save Data"
        If (dlgSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            Dim sw As StreamWriter = Nothing  ' StreamWriter-Objekt definieren
            lvw_SaveData = False
            Try
                ' Anzahl Spalten bestimmen
                Dim intCols As Integer = lvw.Columns.Count
                ' All rows are built in memory before the file is opened. Each line has the item
                ' text, then SubItems 1 up to the column count minus one, separated by tabs. A row
                ' with fewer subitems than columns throws, and that is reported by the Catch.
                Dim sbItem As New System.Text.StringBuilder
                ' Datenspalten
                With lvw.Items
                    For i As Integer = 0 To .Count - 1
                        sbItem.Append(.Item(i).Text)
                        For j As Integer = 1 To intCols - 1
                            sbItem.Append(vbTab & .Item(i).SubItems(j).Text)
                        Next
                        sbItem.AppendLine()
                    Next
                End With
                ' StreamWriter erzeugen
                sw = New StreamWriter(dlgSave.FileName, False, System.Text.Encoding.Default)
                sw.Write("Cycle    Date                    Command                                 PC     Length  UMI     XPC     EPC")
                sw.Write(vbNewLine)

                sw.Write(sbItem.ToString) ' sbItem zu text hinzufügen
                sw.Flush()      ' Puffer leeren
                lvw_SaveData = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' sw is still Nothing if the StreamWriter constructor failed, so Close is skipped
                ' in that case.
                If Not IsNothing(sw) Then
                    sw.Close()
                End If
            End Try
        Else
            Return False
        End If
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveList.Click
        ' The result is ignored; a failed save is reported inside lvw_SaveData.
        lvw_SaveData(Me.lvEPC)
    End Sub

    ''' <summary>
    ''' The EPC list, the TID list and Commands are cleared together, so Commands stays in step with
    ''' the rows of lvEPC.
    ''' </summary>
    Private Sub bnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearList.Click
        Me.lvEPC.Items.Clear()
        Me.ListViewTID.Items.Clear()
        Commands.Clear()
    End Sub

End Class
