' Handles the labeling part of the form. It lets the user pick an Excel or text log file, keeps
' the container-code list, enables buttons from the status text and file flags, and writes a long
' EPC to a tag in word blocks. The two file check boxes exclude each other. Each one that succeeds
' sets its file flag and DirectorySFD, and the status handler reads those flags together with the
' status text to decide whether labeling may start. The long-EPC writer sends a length header, a
' memory-bank write and then one or more block writes through RFIDLibrary. After each send it
' waits until the shared counter has advanced by two, the send has failed or five seconds have
' passed.
Imports System.IO
Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    Public Delegate Sub MyEventEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Function refreshMonitorDel(ByVal lstnng As String, ByVal ascii_or_dec As Boolean) As Object


    ''' <summary>
    ''' Acts only when the box becomes checked. Clearing the text box first fires that box's
    ''' handler, which does nothing when unchecked. The workbook is built through late-bound COM
    ''' calls, so Excel must be installed and each member is resolved at run time.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCreateXLS.CheckedChanged
        If Me.chkCreateXLS.Checked Then
            Me.chkCreatetxt.Checked = False
            Dim objxls As Object
            Dim objwb As Object
            Dim objws As Object

            Dim saveFileDialog1 As New SaveFileDialog()
            MyLine = 4 'Übergabeaufforderungen innerhalb der tabelle werden erst ab zeile 4 gemacht

            saveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            saveFileDialog1.Filter = "Excel-File (*.xls)|*.xls"
            saveFileDialog1.Title = "Speichern unter"
            If saveFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                'Excel Objekt wird erzeugt 
                objxls = CreateObject("Excel.Application")

                'ein neues Excel-File wird angelegt
                objwb = objxls.Workbooks.Add()

                'das erste worsheet wird selektiert
                objws = objwb.Worksheets(1)

                ' Columns A to D hold written EPC, read EPC, read TID and an added marker. Row 1
                ' carries a time stamp and row 2 the headers.
                objws.Columns("A").ColumnWidth = 50
                objws.Columns("B").ColumnWidth = 30
                objws.columns("C").columnwidth = 50
                objws.columns("D").columnwidth = 30
                objws.Range("A1").Value = "Erstbeschriftungen vom " & DateTime.Now.ToString
                objws.range("A2").value = "Geschrieben (EPC)"
                objws.Range("B2").Value = "Gelesen (EPC)"
                objws.Range("C2").Value = "Gelesen (TID)"
                objws.Range("D2").Value = "hinzugefügt"
                ' The workbook is saved before Excel quits, so the file can exist when the check
                ' below runs.
                objwb.SaveAs(saveFileDialog1.FileName)

                'Applikation Quit
                objxls.Quit()

                Me.txtStatusContainer.Text = "Excel-File erfolgreich erstellt"
            End If
            'check if created file exists
            If File.Exists(Path.Combine(Application.StartupPath, saveFileDialog1.FileName)) = True Then
                ' Path.Combine returns the dialog's path unchanged when it is rooted, so the
                ' chosen file is what gets checked. After a cancelled dialog the flag and
                ' DirectorySFD keep their earlier values.
                bChkExclFileExist = True
                DirectorySFD = saveFileDialog1.FileName

            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like the Excel handler but for a plain text log. The file is overwritten (append
    ''' False) with one dated header line, and the scan button is enabled only after the file is
    ''' confirmed to exist.
    ''' </summary>
    Private Sub chkCSV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCreatetxt.CheckedChanged
        If Me.chkCreatetxt.Checked Then
            Me.chkCreateXLS.Checked = False
            Dim saveFileDialog1 As New SaveFileDialog()

            saveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            saveFileDialog1.Filter = "Text-File (*.txt)|*.txt"
            saveFileDialog1.Title = "Speichern unter"
            If saveFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, "Erstbeschriftung vom: " + DateTime.Now.ToString + vbCrLf, False)
                If File.Exists(Path.Combine(Application.StartupPath, saveFileDialog1.FileName)) = True Then
                    bChkCSVFileExist = True
                    DirectorySFD = saveFileDialog1.FileName
                    Me.txtStatusContainer.Text = "Text-File erfolgreich erstellt"
                    Me.bnScanTags.Enabled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Delete removes the selected entry only while the list is dropped down and more than one item
    ''' remains, so this key never empties the list. Enter adds the typed text only if it is not
    ''' empty and not already listed, so duplicates are not stored.
    ''' </summary>
    Private Sub ComboContainerCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbContainerCode.KeyUp
        If e.KeyCode = Keys.Delete Then
            If cmbContainerCode.DroppedDown Then
                If cmbContainerCode.Items.Count > 1 Then
                    If cmbContainerCode.SelectedIndex > -1 Then
                        cmbContainerCode.Items.RemoveAt(cmbContainerCode.SelectedIndex)
                        cmbContainerCode.Refresh()
                    End If
                End If
            End If
        End If

        If e.KeyCode = Keys.Enter Then
            If cmbContainerCode.Text <> "" Then
                If cmbContainerCode.Items.Contains(cmbContainerCode.Text) = False Then
                    cmbContainerCode.Items.Add(cmbContainerCode.Text)
                End If
            End If
        End If
    End Sub

    Private Sub txtStatusContainer_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtStatusContainer.TextChanged
        ' Labeling is allowed only when the status reads exactly the one-carrier message and a log
        ' file of either kind exists. Any other status, including the file-created messages set by
        ' the handlers above, disables the button.
        If Me.txtStatusContainer.Text = "Ein Datenträger im Feld" And (bChkExclFileExist Or bChkCSVFileExist) Then
            Me.bnLabeling.Enabled = True
        Else
            Me.bnLabeling.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Shares the event with CheckBox1_CheckedChanged and enables scanning on both checking and
    ''' clearing the box.
    ''' </summary>
    Private Sub chkCreateXLS_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCreateXLS.CheckedChanged
        Me.bnScanTags.Enabled = True
    End Sub

    ''' <summary>
    ''' The label defaults to 2-byte blocks and switches to 4-byte when the box is clear.
    ''' </summary>
    Private Sub chk16Bit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk16Bit.CheckedChanged
        Me.Label11.Text = "Number of blocks (2-Byte)"
        If Me.chk16Bit.Checked = False Then
            Me.Label11.Text = "Number of blocks (4-Byte)"

        End If
    End Sub

    Private Sub bnLongEPC_Click(sender As System.Object, e As System.EventArgs) Handles bnLongEPC.Click
        'sendet 1 Long EPC blockweise mit verifizierung (falls mehr als 15 Blöcke ohne verifizierung!)

        Dim EL, EPC_neu, PLenHex As String

        ' Dots are only separators, so the length after removing them is the number of hex digits;
        ' four digits make one 16-bit word.
        Dim LongEPCData As String = Me.txtLongEPCData.Text.Replace(".", "")
        Dim incLastWordAtZero As Integer
        EL = "01" 'ab dem 2ten Wort(1ter Block) wird gestartet 
        ' Example: 24 hex digits give 24 × 4 / 16 = 6 words. The count goes through dec2bin, is
        ' padded to five characters and gets "000" appended, then becomes hex for the header byte.
        ' A length like 6 digits (3 bytes) is rejected here before anything is sent.
        If Len(LongEPCData) Mod 4 = 0 Then
            'aufrunden der Anzahl der zu sendenden Blöcke 
            LongEPCData = RFIDLibrary.RFIDControl.RFID.dec2bin(CLng(Math.Ceiling((Len(LongEPCData) * 4) / 16)))
            EPC_neu = LongEPCData.PadLeft(5, "0"c)
            'Am Ende EPC das alte geschriebene EPC anhängen
            EPC_neu += "000"
            '/////////////////////////////////////////////////////////////////////////////////////////

            ' BinToHex
            '///////////////////////////////////////////////////////////////////////////////////////// 
            EPC_neu = Hex(RFIDLibrary.RFIDControl.RFID.BinToDec(EPC_neu))
            ' Hex drops leading zeros, so a value below 16 is padded to two digits.
            If Len(EPC_neu) < 2 Then EPC_neu = "0" & EPC_neu
        Else
            MessageBox.Show("The data length must be a whole number multiple of 2 bytes [EPC Gen 2 (ISO/IEC 18000-63)]", "Information",
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        'get EPC length
        PLenHex = CStr(Math.Ceiling(Len(Me.txtLongEPCData.Text.Replace(".", "")) / 4)) 'runde immer auf volle wörter auf damit auch paddings 1x wiederholt werden


        'mehr als 15 Blöcke vorhanden? Wenn ja bestimme menge von 15Block-Durchläufen
        If CDbl(PLenHex) > 15 Then

            ' PLenHex holds the decimal word count as text. Each block write carries 15 words, so
            ' 40 words need Ceiling(40 / 15) = 3 passes, and 15 or fewer need one.
            incLastWordAtZero = CInt(Math.Ceiling((CDbl(PLenHex) / 15))) 'Anzahl der Wiederholungen
        Else
            incLastWordAtZero = 1
        End If

        '1.schreibe Länge in Kopf 
        '*****************************************************************************
        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_specialfixcodeFAKE(Me.cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(Me.cmbSysCode.Text), EPC_neu, "FF.FF.FF.FF.FF.FF.FF.FF.FF.FF.FF.FF")
        ' Only ok and failed are logged; any other status leaves no line in the display.
        If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
            Me.txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
        ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
            Me.txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)

        End If
        ' The loop ends when counter reaches t, after a failed send or after five seconds; DoEvents keeps the form handling
        ' messages while it waits.
        Dim t As Integer = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()


        Loop Until counter >= t OrElse telegramm.success <> RFIDLibrary.RFIDControl.RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        '2. force PC Bit to zero 
        '*****************************************************************************
        telegramm = RFIDLibrary.RFIDControl.RFID.write_memory_bank(Me.cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(Me.cmbSysCode.Text), RFIDLibrary.RFIDControl.RFID.get_Dec2Hex2("1"))
        If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
            Me.txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
        ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
            Me.txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)

        End If
        ' The wait is reset for the memory-bank write, so the block writes start only after its
        ' replies, a failed send or the timeout.
        t = counter + 2
        replyDeadline = Date.Now.AddSeconds(5)
        Do
            Application.DoEvents()

        Loop Until counter >= t OrElse telegramm.success <> RFIDLibrary.RFIDControl.RFID.sendstatus.ok OrElse Date.Now > replyDeadline

        '3.Wort 2 beginnend 
        Dim k, l As Integer
        l = 1
        ' Pass 1 writes from word 1, and later passes write 15-word blocks backward from the end
        ' of the data, so the last block may overlap the first pass. Example with 40 words: pass 1
        ' covers words 1 to 15, pass 2 starts at EL = 40 − 15 + 2 = 27 and pass 3 at 40 − 30 + 2 =
        ' 12.
        For k = 1 To incLastWordAtZero

            If k = 1 Then 'bei erster wort iteration soll mit Wort2 begonnen werden
                ' First pass joins the header byte, a 00 byte and the first 83 dotted characters,
                ' which are 28 bytes (28 × 3 − 1). A text shorter than 83 characters is taken
                ' whole.
                telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words16(Me.cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(Me.cmbSysCode.Text), "01", (EPC_neu & ".00." & Me.txtLongEPCData.Text.Substring(0, Math.Min(83, Me.txtLongEPCData.Text.Length))))
                If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If
                t = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()


                Loop Until counter >= t OrElse telegramm.success <> RFIDLibrary.RFIDControl.RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                ' l is still 1 here, so EL becomes the start word of the last 15-word block for
                ' the next pass.
                EL = CStr(CInt(PLenHex) - 15 * l + 2)
            Else
                ' Takes the 90 dotted characters (30 bytes, 15 words) that end 90 × (l − 1)
                ' characters before the end of the text. EL is converted to hex for the start
                ' word.
                telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words16(Me.cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(Me.cmbSysCode.Text), RFIDLibrary.RFIDControl.RFID.get_Dec2Hex2(EL), Me.txtLongEPCData.Text.Substring(Me.txtLongEPCData.Text.Length - (90 * l), 90))
                If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
                ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
                    Me.txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
                End If


                t = counter + 2
                replyDeadline = Date.Now.AddSeconds(5)
                Do
                    Application.DoEvents()


                Loop Until counter >= t OrElse telegramm.success <> RFIDLibrary.RFIDControl.RFID.sendstatus.ok OrElse Date.Now > replyDeadline
                ' l advances only in this branch, so each later pass moves one block further
                ' toward the start of the data.
                l = l + 1
                EL = CStr(CInt(PLenHex) - 15 * l + 2)
            End If

        Next
    End Sub

    Private Sub nudQW_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudQW.ValueChanged

    End Sub


End Class
