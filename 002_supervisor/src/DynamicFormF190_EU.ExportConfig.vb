' Exports the connected reader's settings to an Excel workbook that the user picks. After the save
' dialog it starts Excel through late-bound automation and writes labels into column A and
' text-formatted values into column B. It then queries sixteen parameters one after another. Each
' query sends a request for the channel and system code chosen in the combo boxes, logs it in
' txtAnzeige, pumps the message loop until counter shows the replies or five seconds pass, and
' then copies txtRcvHData from its seventh character into the matching B cell. Finally the
' workbook is saved and Excel is told to quit.
Partial Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    Private Sub cmdWSC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnwconf.Click
    ' A new dialog is built on each click, and nothing else starts unless the user confirms with
    ' OK, so cancelling neither launches Excel nor sends anything to the reader.
    Dim saveDialog As New SaveFileDialog

        ' Browsing starts in the current user's Documents folder, but the user can still choose
        ' any location.
        saveDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Only .xls is offered as a filter. The chosen name is handed unchanged to the workbook's
        ' SaveAs at the end, and no file format argument is passed there.
        saveDialog.Filter = "Excel-Files (*.xls)|*.xls"
        saveDialog.Title = "Save config to Excel-File"

        ' Passing Me makes the dialog modal to this form. Everything below, including all reader
        ' traffic, runs only when the result is OK.
        If saveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' CreateObject binds to Excel through COM at run time, so Excel must be installed.
            ' Every member call on oapp, owb and owssConfig is resolved late, which is why the
            ' mixed casing of range and value further down still works, and a misspelt member
            ' fails only when its line runs.
            Dim oapp = CreateObject("Excel.Application")
            Dim owb As Object = oapp.Workbooks.Add()
            ' Worksheets(1) is the first sheet of the freshly added workbook, and every label and
            ' value of the export goes onto this one sheet.
            Dim owssConfig = owb.Worksheets(1)
            Dim i As Integer
            ' Column widths are in Excel character units: 30 for the labels and 50 for the longer
            ' reply strings.
            owssConfig.Columns("A").ColumnWidth = 30
            owssConfig.Columns("B").ColumnWidth = 50
            owssConfig.Range("A1").Value = "Parameter Config-File:"
            ' Date.Now.ToString follows the current culture, so the timestamp format depends on
            ' the machine running the export.
            owssConfig.Range("B1").Value = "created: " & Date.Now.ToString
            ' Rows 3 to 14 hold one parameter each. The two-letter code in each label pairs it
            ' with the read call whose reply is written into the same row of column B.
            owssConfig.Range("A3").Value = "power transmit- PT:"
            owssConfig.Range("A4").Value = "tries-allowed -TA:"
            owssConfig.Range("A5").Value = "q-value - QW:"
            owssConfig.Range("A6").Value = "memory bank - MB:"
            owssConfig.Range("A7").Value = "sensing mode (idle time) -SM:"
            owssConfig.Range("A8").Value = "number of tags - NT:"
            owssConfig.Range("A9").Value = "protocol mode - QV:"
            owssConfig.Range("A10").Value = "channel dense reader mode - CD:"
            owssConfig.Range("A11").Value = "information - IF:"
            owssConfig.Range("A12").Value = "enhanced status 5 - E5:"
            owssConfig.range("A13").value = "antenna polarization - AP:"
            owssConfig.range("A14").Value = "region code - RC:"
            ' Row 15 stays empty and row 16 is only a heading, so B15 and B16 receive no value.
            ' The three filter lists and the reflection measurement fill rows 17 to 20.
            owssConfig.Range("A16").Value = "Read-Only:"
            owssConfig.Range("A17").Value = "Filterlist 01 - FL:"
            owssConfig.Range("A18").Value = "Filterlist 02 - FL:"
            owssConfig.Range("A19").Value = "Filterlist 03 - FL:"
            owssConfig.Range("A20").Value = "measure reflection - MF:"


            ' Bolds every label cell from A1 to A20, including the empty A2 and A15, plus the
            ' timestamp in B1.
            owssConfig.Range("A1:A20").Font.Bold = True
            owssConfig.Range("B1").Font.Bold = True
            ' Text format keeps Excel from converting replies that look numeric into numbers,
            ' which could drop leading zeros or switch to scientific notation. The format is
            ' applied before any value is written so that each value is stored as typed.
            owssConfig.Range("B3:B20").NumberFormat = "@" 'fields as textfields
            '#################################################################
            '-------------get config data from reader
            telegramm = RFIDLibrary.RFIDControl.RFID.read_power_transmit(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ' A failed send is only logged. The wait then ends at once and the cell write still runs, so the cell
            ' gets whatever reply text is present at that moment. A status other than sendOK or
            ' sendError logs nothing.
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            ' läuft auf Timeout
            i = counter + 2
            ' The loop ends when counter reaches the value captured above it, two more than before
            ' the request, or after a failed send or five seconds without the replies. Nothing in
            ' this method changes counter, so it must be advanced by handlers that DoEvents lets
            ' run. Every read below repeats this wait.
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline

            ' Substring(6) drops the first six characters of the reply text and keeps the rest as
            ' the value. Text shorter than six characters raises ArgumentOutOfRangeException,
            ' which ends the handler before SaveAs. If the wait ended by deadline, the cell gets
            ' whatever txtRcvHData still shows, which can be the previous request's reply.
            owssConfig.Range("B3").Value = txtRcvHData.Text.Substring(6)
            ' Every block from here on repeats the same steps: send, log, wait, copy. Only the
            ' read call and the target cell differ, and each target row must match the label
            ' written for it above.
            telegramm = RFIDLibrary.RFIDControl.RFID.read_tries_allowed(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            ' Example: if counter is 40 here, i becomes 42, and the wait lasts until handlers
            ' raise counter to 42 or more. Recapturing from the current counter is required,
            ' because the previous i has already been reached and would end the wait at once.
            i = counter + 2
            ' The deadline is reset for every request, so the five seconds apply per read. With
            ' sixteen reads, an unanswering reader can hold the export for about eighty seconds in
            ' total.
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            owssConfig.Range("B4").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_qvalue(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The q-value reply lands in B5, beside the QW label.
            owssConfig.Range("B5").Value = txtRcvHData.Text.Substring(6)

            telegramm = RFIDLibrary.RFIDControl.RFID.read_memory_bank(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The memory bank reply lands in B6, beside the MB label.
            owssConfig.Range("B6").Value = txtRcvHData.Text.Substring(6)

            telegramm = RFIDLibrary.RFIDControl.RFID.read_sensing_mode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            owssConfig.Range("B7").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_NumbTag(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The reply of read_NumbTag fills B8, the row labelled with the number of tags.
            owssConfig.Range("B8").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_protocol_mode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            owssConfig.Range("B9").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_channelDRM(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The channel dense reader mode reply fills B10, the row labelled CD.
            owssConfig.Range("B10").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_IF(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            owssConfig.Range("B11").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_enhanced_status_5(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            owssConfig.Range("B12").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_antenna_polarisation(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            owssConfig.Range("B13").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_regioncode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The region code reply fills B14, the last row of the contiguous parameter block.
            ' Rows 15 and 16 are skipped before the filter lists.
            owssConfig.Range("B14").Value = txtRcvHData.Text.Substring(6)

            ' The third argument selects the filter list to read. The strings "01", "02" and "03"
            ' are passed in that order, and their replies fill B17, B18 and B19.
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "01")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The reply for list 01 goes to B17, the first row under the Read-Only heading.
            owssConfig.Range("B17").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "02")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The reply for list 02 goes to B18.
            owssConfig.Range("B18").Value = txtRcvHData.Text.Substring(6)
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "03")
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' The reply for list 03 goes to B19.
            owssConfig.Range("B19").Value = txtRcvHData.Text.Substring(6)

            ' The reflection measurement is the last read and goes to B20, the bottom of both the
            ' bold range and the text-format range set above. A row added below 20 would need
            ' those ranges widened.
            telegramm = RFIDLibrary.RFIDControl.RFID.read_measure_reflection(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & vbCrLf)
            ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                txtAnzeige.AppendText(Date.Now & " : Unable to send." & vbCrLf)
            End If
            i = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While counter < i AndAlso telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok AndAlso Date.Now <= replyDeadline
            ' After this write all sixteen values are in place, and the same stale-text case
            ' applies if this reply did not arrive before the deadline.
            owssConfig.Range("B20").Value = txtRcvHData.Text.Substring(6)


            ' Saving happens only after every read has finished. An exception in any block above
            ' skips both SaveAs and Quit.
            owb.SaveAs(saveDialog.FileName)
            ' Quit closes the Excel instance started by CreateObject. The workbook was saved just
            ' before, so its contents are already in the chosen file.
            oapp.Quit()
        End If

    End Sub

End Class
