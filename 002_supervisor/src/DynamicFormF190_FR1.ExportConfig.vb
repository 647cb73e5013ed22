' Reads sixteen configuration parameters from an RFID device one by one and writes them into a new
' Excel workbook, which is then saved to a file the user picks. Excel is driven by late-bound
' automation through Object variables. Each read sends a request through RFID, logs the attempt to
' txtAnzeige, and pumps the message loop until the form-level counter has advanced by two, the
' send did not succeed, or five seconds pass. It then copies the text in txtRcvHData into column
' B. The reads run strictly one after another because they share telegramm, counter, replyDeadline
' and txtRcvHData.
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs entirely on the UI thread when bnwconf is clicked, so the form stays responsive only
    ''' through the DoEvents loops below. The workbook is saved only after all sixteen reads have
    ''' finished.
    ''' </summary>
    Private Sub cmdWSC_Click(sender As Object, e As EventArgs) Handles bnwconf.Click
        ' Despite the names, bookE1 ends up holding the Excel application object and sheetE1_1 the
        ' new workbook. Both are typed Object, so every member call on them is resolved at run
        ' time, which requires Option Strict Off.
        Dim bookE1 As Object
        Dim sheetE1_1 As Object
        ' The dialog starts in My Documents and only offers .xls. Its FileName is used unchanged
        ' as the SaveAs target at the end.
        Dim savex As New SaveFileDialog
        savex.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        savex.Filter = "Excel-Files (*.xls)|*.xls"
        savex.Title = "Save config to Excel-File"
        ' If the user cancels, nothing else happens: Excel is not started and no request is sent
        ' to the reader.
        If savex.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            'Start Excel
            bookE1 = CreateObject("Excel.Application")
            'add table 
            sheetE1_1 = bookE1.Workbooks.Add
            ' All writes go to the first worksheet of the newly added workbook.
            With sheetE1_1.Worksheets(1)
                .Columns("A").ColumnWidth = 30
                .Columns("B").ColumnWidth = 50
                .Range("A1").Value = "Parameter Config-File:"
                ' DateTime.Now.ToString uses the current culture, so the timestamp format in B1
                ' depends on the machine's regional settings.
                .Range("B1").Value = "created: " & DateTime.Now.ToString
                .Range("A3").Value = "power transmit- PT:"
                .Range("A4").Value = "tries-allowed -TA:"
                .Range("A5").Value = "q-value - QW:"
                .Range("A6").Value = "memory bank - MB:"
                .Range("A7").Value = "sensing mode (idle time) -SM:"
                .Range("A8").Value = "number of tags - NT:"
                .Range("A9").Value = "protocol mode - QV:"
                .Range("A10").Value = "channel dense reader mode - CD:"
                .Range("A11").Value = "information - IF:"
                .Range("A12").Value = "enhanced status 5 - E5:"
                .range("A13").value = "antenna polarization - AP:"
                .range("A14").Value = "region code - RC:"
                ' Row 15 stays empty and B16 is never filled. Only B3 to B14 and B17 to B20
                ' receive device values.
                .Range("A16").Value = "Read-Only:"
                .Range("A17").Value = "Filterlist 01 - FL:"
                .Range("A18").Value = "Filterlist 02 - FL:"
                .Range("A19").Value = "Filterlist 03 - FL:"
                .Range("A20").Value = "measure reflection - MF:"
                ' Only the labels in column A and the header in B1 are bold. The values copied
                ' from the device stay in normal weight.
                .Range("A1:A20").Font.Bold = True
                .Range("B1").Font.Bold = True
                ' The Excel number format "@" makes B3:B20 text cells, so a reply such as "0010"
                ' is stored as typed rather than converted to the number 10.
                .Range("B3:B20").NumberFormat = "@"
                ' Each block from here follows the same order: send the request, log it, wait,
                ' then copy the reply. The channel and system code are read from the combo boxes
                ' again for every request, so a change made during an earlier wait affects all
                ' later reads.
                telegramm = RFID.read_power_transmit(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                ' Only success and failed are logged; any other status writes nothing. The copy
                ' into the sheet still runs either way; a failed send ends the wait at once.
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                ' tm is the counter value that marks the reply as complete. For example, if
                ' counter is 10 when the request goes out, the wait ends once counter reaches 12.
                Dim tm As Integer
                tm = counter + 2
                ' DoEvents keeps the form's message loop running while waiting, so whatever
                ' advances counter and fills txtRcvHData can run. The loop ends once counter reaches
                ' tm, or after five seconds without the replies. The user can also interact with the form
                ' here, including changing the channel or system code used by the later reads.
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                ' The first six characters of the received text are dropped and the rest goes into
                ' the cell. For example, "ABCDEF0123" gives Substring(6, 4) = "0123". At least six
                ' characters must be present. If the wait timed out, the cell gets whatever
                ' txtRcvHData still holds, which may be the previous parameter's reply.
                .Range("B3").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The same send, wait and copy pattern fills B4 with the tries-allowed value. tm
                ' and replyDeadline are recalculated from the current counter and clock for this
                ' request.
                telegramm = RFID.read_tries_allowed(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B4").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The q-value read writes to B5, matching the label in A5.
                telegramm = RFID.read_qvalue(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B5").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The memory bank read fills B6.
                telegramm = RFID.read_memory_bank(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B6").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The sensing-mode read fills B7.
                telegramm = RFID.read_sensing_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B7").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The number-of-tags read fills B8.
                telegramm = RFID.read_NumbTag(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B8").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The protocol-mode read fills B9, matching the label in A9.
                telegramm = RFID.read_protocol_mode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B9").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The channel dense reader mode read fills B10.
                telegramm = RFID.read_channelDRM(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B10").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The information read fills B11.
                telegramm = RFID.read_IF(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B11").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The enhanced status 5 read fills B12.
                telegramm = RFID.read_enhanced_status_5(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B12").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The antenna polarisation read fills B13.
                telegramm = RFID.read_antenna_polarisation(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B13").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The region code read fills B14. It is the last read before the skipped rows 15
                ' and 16.
                telegramm = RFID.read_regioncode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B14").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' read_filterlist takes a third argument, "01", "02" or "03", which selects the
                ' list. The three results go to B17, B18 and B19, in that order.
                telegramm = RFID.read_filterlist(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "01")
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B17").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The second filter list request differs from the first only in the "02" argument,
                ' and its reply goes to B18.
                telegramm = RFID.read_filterlist(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "02")
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B18").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The third filter list request, "03", fills B19.
                telegramm = RFID.read_filterlist(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "03")
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                .Range("B19").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
                ' The measure reflection read is the sixteenth and last request. Its reply fills
                ' B20, the bottom row of the formatted range B3:B20.
                telegramm = RFID.read_measure_reflection(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text))
                If telegramm.success = RFID.sendstatus.ok Then
                    txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFID.sendstatus.failed Then
                    txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                tm = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                Loop Until counter >= tm OrElse telegramm.success <> RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                ' If this assignment or any earlier one raises an exception, the method exits
                ' before SaveAs and Quit, so no file is written.
                .Range("B20").Value = txtRcvHData.Text.Substring(6, Len(txtRcvHData.Text) - 6)
            End With
            ' SaveAs runs only after every cell has been written, so the file holds either all
            ' sixteen values or is not created at all.
            sheetE1_1.SaveAs(savex.FileName)
            ' Quit comes after SaveAs so that closing Excel does not discard the workbook that was
            ' just filled.
            bookE1.Quit()
        End If

    End Sub
End Class
