' Reads the current parameter set from an RFID reader and saves it as an Excel workbook. After the
' user picks a target file, Excel is started through late-bound COM, and column A is filled with
' parameter labels. Each parameter is then handled the same way: a read telegram is sent on the
' selected channel, the code waits for the shared counter to move on, and the text in txtRcvHData,
' minus its first six characters, is copied into column B. The counter and txtRcvHData are changed
' outside this method, so each read depends on the receive side running while the wait loop
' yields.
Imports RFIDLibrary.RFIDControl
Imports RFIDLibrary.RFIDControl.RFID
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class DynamicFormF190_FR2
    Inherits Form

    ''' <summary>
    ''' Runs entirely on the UI thread. The fifteen reads happen strictly one after another, because
    ''' each one reuses the same telegramm, ix_zeile and replyDeadline fields and reads the shared
    ''' txtRcvHData box. If the dialog is cancelled, nothing is sent and Excel is never started.
    ''' </summary>
    Private Sub cmdWSC_Click(sender As Object, e As EventArgs) Handles cmdwconf.Click
        ' hier soll eine Datei mit einer toll geformten Tabelle erzeugt werden.
        ' in Zelle A1 soll. uuhhh, ja stimmt das Feld soll mit Inhalt beschrieben werden...

        Dim mysaveconf As New SaveFileDialog()
        ' The dialog starts in the user's Documents folder, and the filter limits the suggested
        ' files to the .xls extension.
        mysaveconf.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        mysaveconf.Filter = "Excel-Files (*.xls)|*.xls"
        mysaveconf.Title = "Save config to Excel-File"

        ' showing filebrowser and after that getting filename for saving
        If mysaveconf.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' define variable xlapp as an Excel application object.

            Dim XLAPP As Object
            Dim XLBOOKS As Object
            Dim xlsheet As Object

            ' CreateObject needs Excel to be installed and registered for COM. Because the
            ' variables are typed Object, every Excel member below is resolved at run time, so a
            ' misspelled member only fails when that line runs.
            XLAPP = CreateObject("Excel.Application")
            XLBOOKS = XLAPP.Workbooks.Add
            ' Excel collections are 1-based, so index 1 is the first sheet of the new workbook.
            xlsheet = XLBOOKS.Worksheets(1)

            ' Widths are set so that column A fits the longest label and column B fits the reply
            ' strings.
            xlsheet.Columns("A").ColumnWidth = 30
            xlsheet.Columns("B").ColumnWidth = 50

            xlsheet.Range("A1").Value = "Parameter Config-File:"
            ' The timestamp is formatted with the current culture, so the header text changes with
            ' the machine's regional settings.
            xlsheet.Range("B1").Value = "created: " + System.DateTime.Now.ToString

            ' es gibt pro Block jeweils Kopfdaten incl. Auslesen und Schreiben = beides mit einem Mal ausgeben
            ' 1: Abfrageteil , 2: Antwortteil

            xlsheet.Range("A3").Value = "power transmit- PT:"
            ' Labels in rows 3 to 14 match the reads that fill B3 to B14 below, in the same order.
            ' Row 15 stays empty as a separator.
            xlsheet.Range("A4").Value = "tries-allowed -TA:"
            xlsheet.Range("A5").Value = "q-value - QW:"
            xlsheet.Range("A6").Value = "memory bank - MB:"
            xlsheet.Range("A7").Value = "sensing mode (idle time) -SM:"
            xlsheet.Range("A8").Value = "number of tags - NT:"
            xlsheet.Range("A9").Value = "protocol mode - QV:"
            xlsheet.Range("A10").Value = "channel dense reader mode - CD:"
            xlsheet.Range("A11").Value = "information - IF:"
            xlsheet.Range("A12").Value = "enhanced status 5 - E5:"
            xlsheet.range("A13").value = "antenna polarization - AP:"
            xlsheet.range("A14").Value = "region code - RC:"
            ' Row 16 holds only a heading, and B16 is never written. The rows below it receive the
            ' filter lists and the reflection measurement.
            xlsheet.Range("A16").Value = "Read-Only:"
            xlsheet.Range("A17").Value = "Filterlist 01 - FL:"
            xlsheet.Range("A18").Value = "Filterlist 02 - FL:"
            xlsheet.Range("A19").Value = "Filterlist 03 - FL:"
            xlsheet.Range("A20").Value = "measure reflection - MF:"

            ' The bold range also covers the empty cells A2 and A15, which is harmless.
            xlsheet.Range("A1:A20").Font.Bold = True
            xlsheet.Range("B1").Font.Bold = True
            ' The text format "@" is applied before any values are written. This makes Excel keep
            ' replies such as leading-zero hex strings exactly as received, rather than turning
            ' them into numbers.
            xlsheet.Range("B3:B20").NumberFormat = "@"

            ' Every read in this method takes the channel text unchanged and the system code
            ' converted by get_ascii2hex. The returned telegramm carries both the send status and
            ' the command string that is logged.
            telegramm = RFIDLibrary.RFIDControl.RFID.read_power_transmit(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ' Only the two sendstatus values tested here write to txtAnzeige. Any other value is
            ' logged nowhere. The wait below is skipped after a failed send.
            If telegramm.success = sendstatus.ok Then
                ' Date.Now is turned into text by the & operator, so the log prefix follows the
                ' current culture.
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            Dim ix_zeile As Integer = counter + 2
            ' The wait ends once counter reaches two more than its value before the send. For
            ' example, with counter at 10 the loop runs until counter reads 12 or more. It ends
            ' after five seconds without the replies, and at once after a failed send.
            replyDeadline = Date.Now.AddSeconds(5)
            ' Because the loop polls instead of blocking, the form keeps repainting, and the
            ' receive handling can run between checks. Any send status other than ok ends the loop
            ' on its first check, not only failed.
            Do
                ' Without DoEvents the UI thread would never process the events that raise
                ' counter. The loop would then always run until the five-second deadline.
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The reply is read whether or not the wait succeeded. After a timeout or a failed
            ' send, B3 receives whatever txtRcvHData already held, which may be the previous
            ' reply. Substring(6) drops the first six characters, and text shorter than six
            ' characters makes it throw, ending the export before SaveAs.
            xlsheet.Range("B3").Value = txtRcvHData.Text.Substring(6)

            ' read_tries_allowed
            telegramm = RFIDLibrary.RFIDControl.RFID.read_tries_allowed(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ' Same pattern as above, now for the tries-allowed parameter. Status ok logs the
            ' command, failed logs the error, and any other status is silent.
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            ' The deadline is reset for each read, so every parameter gets its own five seconds. A
            ' full export with no replies can therefore take about fifteen times five seconds.
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' Written only after the wait above has ended, so the cell takes the reply that
            ' arrived during that wait, if any.
            xlsheet.Range("B4").Value = txtRcvHData.Text.Substring(6)

            ' read_qvalue
            telegramm = RFIDLibrary.RFIDControl.RFID.read_qvalue(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ' Q-value read, whose reply goes to B5.
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The memory bank reply follows in B6, keeping rows in step with the labels written
            ' above.
            xlsheet.Range("B5").Value = txtRcvHData.Text.Substring(6)

            ' read_memory_bank
            telegramm = RFIDLibrary.RFIDControl.RFID.read_memory_bank(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The sensing-mode reply lands in B7, next to its label in A7.
            xlsheet.Range("B6").Value = txtRcvHData.Text.Substring(6)

            ' read_sensing_mode
            telegramm = RFIDLibrary.RFIDControl.RFID.read_sensing_mode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The number-of-tags reply goes to B8.
            xlsheet.Range("B7").Value = txtRcvHData.Text.Substring(6)

            ' read_NumbTag
            telegramm = RFIDLibrary.RFIDControl.RFID.read_NumbTag(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The protocol-mode reply goes to B9.
            xlsheet.Range("B8").Value = txtRcvHData.Text.Substring(6)

            ' read_protocol_mode
            telegramm = RFIDLibrary.RFIDControl.RFID.read_protocol_mode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The channel dense reader mode reply goes to B10.
            xlsheet.Range("B9").Value = txtRcvHData.Text.Substring(6)

            ' read_channelDRM
            telegramm = RFIDLibrary.RFIDControl.RFID.read_channelDRM(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The information read fills B11.
            xlsheet.Range("B10").Value = txtRcvHData.Text.Substring(6)

            ' read_IF
            telegramm = RFIDLibrary.RFIDControl.RFID.read_IF(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The enhanced status 5 reply goes to B12.
            xlsheet.Range("B11").Value = txtRcvHData.Text.Substring(6)

            ' read_enhanced_status_5
            telegramm = RFIDLibrary.RFIDControl.RFID.read_enhanced_status_5(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The antenna polarization reply goes to B13.
            xlsheet.Range("B12").Value = txtRcvHData.Text.Substring(6)

            ' read_antenna_polarisation
            telegramm = RFIDLibrary.RFIDControl.RFID.read_antenna_polarisation(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The region code reply goes to B14, the last row before the empty row 15 and the
            ' Read-Only heading.
            xlsheet.Range("B13").Value = txtRcvHData.Text.Substring(6)

            ' read_regioncode
            telegramm = RFIDLibrary.RFIDControl.RFID.read_regioncode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            xlsheet.Range("B14").Value = txtRcvHData.Text.Substring(6)

            ' read_filterlist '01'
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "01")
            ' The three filter lists share one read call, whose third argument "01", "02" or "03"
            ' selects the list. Their replies fill B17 to B19 in that order.
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' If a filter-list reply times out, the cell repeats the region-code text or the
            ' previous list's text still shown in txtRcvHData.
            xlsheet.Range("B17").Value = txtRcvHData.Text.Substring(6)

            ' read_filterlist '02'
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "02")
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The second filter list goes to B18.
            xlsheet.Range("B18").Value = txtRcvHData.Text.Substring(6)

            ' read_filterlist '03'
            telegramm = RFIDLibrary.RFIDControl.RFID.read_filterlist(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), "03")
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' The third filter list goes to B19.
            xlsheet.Range("B19").Value = txtRcvHData.Text.Substring(6)

            ' read_measure_reflection
            telegramm = RFIDLibrary.RFIDControl.RFID.read_measure_reflection(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ' Last read of the export. Its status is logged the same way as all the others.
            If telegramm.success = sendstatus.ok Then
                Me.txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.NewLine)
            ElseIf telegramm.success = sendstatus.failed Then
                Me.txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.NewLine)
            End If

            ' Do a Little Counter:
            ix_zeile = counter + 2
            replyDeadline = Date.Now.AddSeconds(5)
            Do
                Application.DoEvents()
            Loop Until counter >= ix_zeile OrElse telegramm.success <> sendstatus.ok OrElse Date.Now > replyDeadline
            ' B20 is the final value cell, so the sheet is complete once this line runs.
            xlsheet.Range("B20").Value = txtRcvHData.Text.Substring(6)

            ' The workbook is saved under the path chosen in the dialog. An exception at any
            ' earlier point skips both this call and Quit below.
            XLBOOKS.SaveAs(mysaveconf.FileName)
            ' Quit closes the Excel instance started above once the file has been saved. The
            ' workbook was never shown to the user.
            XLAPP.Quit()
        End If


    End Sub

End Class
