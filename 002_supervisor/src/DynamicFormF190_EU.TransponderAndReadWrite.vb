' Drives the transponder-configuration and read/write panels of the form: radio buttons and check
' boxes decide which inputs are enabled, and two buttons turn the chosen mode and those inputs
' into a telegram through the shared RFIDLibrary.RFIDControl.RFID helpers. Each send handler first
' clears the form's telegramm field and lets at most one branch fill it from a helper call. It
' then logs the helper's send status with a timestamp to txtAnzeige. The enabling handlers and the
' send handlers read the same radio buttons, so a mode picked in the UI decides both which inputs
' are open and which helper is called. The flags MD_Help and help_more_info are raised on the form
' when their matching request is built.
Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

#Region " Member events "

    ''' <summary>
    ''' Manual entry and the tag list exclude each other: when the box is checked the masked text
    ''' box is the tag source for cmdCTag_Click, otherwise the combo box is.
    ''' </summary>
    Private Sub chkCTManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCTManual.CheckedChanged
        If chkCTManual.Checked = True Then
            mtbCTag.Enabled = True
            cmbTags.Enabled = False
        Else
            mtbCTag.Enabled = False
            cmbTags.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being checked and for the one being unchecked, so
    ''' this runs when change-tag mode is entered and again when another mode is picked.
    ''' </summary>
    Private Sub rbctag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbctag.CheckedChanged

        If rbctag.Checked = True Then

            ' chkCTManual is cleared whenever this mode is left, so on re-entry the list is
            ' normally the active tag source.
            cmbTags.Enabled = True
            gbxQVal.Enabled = False
            gbxMemBank.Enabled = False
            gbxNT.Enabled = False
            gbxCTag.Enabled = True
            chkCTManual.Enabled = True
            nudQW.Enabled = False
            cmbmemb.Enabled = False
            rbreadqval.Enabled = False
            rbwriteqval.Enabled = False
            nudNT.Enabled = False

        Else

            ' If the manual box was checked, clearing it raises chkCTManual_CheckedChanged, which
            ' turns cmbTags on and mtbCTag off; mtbCTag is switched off here as well for the case
            ' where the box was already clear and no event fires.
            chkCTManual.Enabled = False
            chkCTManual.Checked = False
            mtbCTag.Enabled = False

        End If


    End Sub

    ''' <summary>
    ''' Q-value mode opens the shared read/write pair and closes the other groups. The value box is
    ''' editable only for writes, because a read sends only the channel and system code.
    ''' </summary>
    Private Sub rbqval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbqval.CheckedChanged

        If rbqval.Checked = True Then

            gbxQVal.Enabled = True
            rbreadqval.Enabled = True
            rbwriteqval.Enabled = True
            gbxCTag.Enabled = False
            gbxMemBank.Enabled = False
            gbxNT.Enabled = False
            cmbmemb.Enabled = False
            nudNT.Enabled = False
            rbRdNT.Enabled = False
            rbWrNT.Enabled = False

            ' With read chosen nudQW stays off; a later switch to write is handled by
            ' rbread_CheckedChanged.
            If rbreadqval.Checked = True Then
                nudQW.Enabled = False
            Else
                nudQW.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Memory-bank mode reuses the same read/write pair as Q-value mode; here that pair decides
    ''' whether the bank combo is editable.
    ''' </summary>
    Private Sub rbmemb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbmemb.CheckedChanged

        If rbmemb.Checked = True Then
            gbxMemBank.Enabled = True
            rbreadqval.Enabled = True
            rbwriteqval.Enabled = True
            gbxCTag.Enabled = False
            gbxQVal.Enabled = False
            gbxNT.Enabled = False
            nudQW.Enabled = False
            nudNT.Enabled = False
            rbRdNT.Enabled = False
            rbWrNT.Enabled = False

            ' A read needs no bank choice, so cmbmemb is usable only while write is selected.
            If rbreadqval.Checked = True Then
                cmbmemb.Enabled = False
            Else
                cmbmemb.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles only rbreadqval, which also fires when it becomes unchecked because write was
    ''' chosen. A read disables both value inputs; otherwise the current mode decides which input
    ''' opens: nudQW for Q-value, cmbmemb for memory bank, and both when neither mode is checked.
    ''' </summary>
    Private Sub rbread_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbreadqval.CheckedChanged
        If rbreadqval.Checked = True Then
            nudQW.Enabled = False
            cmbmemb.Enabled = False
        ElseIf rbqval.Checked = True Then
            nudQW.Enabled = True
            cmbmemb.Enabled = False
        ElseIf rbmemb.Checked = True Then
            nudQW.Enabled = False
            cmbmemb.Enabled = True
        Else
            nudQW.Enabled = True
            cmbmemb.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Read-more-data mode sends only channel and system code, so every per-mode input is disabled.
    ''' There is no Else, so leaving this mode changes nothing here; the handler of the newly
    ''' checked mode re-enables its own inputs.
    ''' </summary>
    Private Sub rbMD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMD.CheckedChanged
        If rbMD.Checked = True Then
            cmbTags.Enabled = False
            chkCTManual.Enabled = False
            mtbCTag.Enabled = False
            rbreadqval.Enabled = False
            rbwriteqval.Enabled = False
            nudQW.Enabled = False
            cmbmemb.Enabled = False
            rbRdNT.Enabled = False
            rbWrNT.Enabled = False
            nudNT.Enabled = False
        End If
    End Sub

#End Region

#Region " Sending data "

    ''' <summary>
    ''' Builds one configuration telegram from the checked mode. The first four modes require a
    ''' selected cmbChannel entry, while the last only requires non-empty channel text. The system
    ''' code and tag text go through get_ascii2hex, and numeric values go through get_Dec2Hex2.
    ''' </summary>
    Private Sub cmdCTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTag.Click
        ' Clearing first means a click that matches no branch cannot log the command left over
        ' from an earlier click.
        telegramm = Nothing
        If rbctag.Checked = True And Not cmbChannel.SelectedIndex = -1 Then
            ' The tag source follows chkCTManual: typed text when checked, the selected list entry
            ' otherwise.
            If chkCTManual.Checked Then
                telegramm = RFIDLibrary.RFIDControl.RFID.change_tag(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(mtbCTag.Text))
            Else
                telegramm = RFIDLibrary.RFIDControl.RFID.change_tag(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbTags.Text))
            End If
        ElseIf rbqval.Checked = True And Not cmbChannel.SelectedIndex = -1 Then
            If rbreadqval.Checked = True Then
                telegramm = RFIDLibrary.RFIDControl.RFID.read_qvalue(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ElseIf rbwriteqval.Checked = True Then
                ' nudQW.Text is the decimal Q value as displayed; get_Dec2Hex2 converts it before
                ' it is passed to the helper.
                telegramm = RFIDLibrary.RFIDControl.RFID.write_qvalue(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDLibrary.RFIDControl.RFID.get_Dec2Hex2(nudQW.Text))
            End If
        ElseIf rbmemb.Checked = True And Not cmbChannel.SelectedIndex = -1 Then
            If rbreadMemb.Checked = True Then
                telegramm = RFIDLibrary.RFIDControl.RFID.read_memory_bank(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ElseIf rbwriteMemb.Checked = True Then
                ' Only the first character of the bank entry is sent as the bank number, and the
                ' text from the fifth character on is shown as the current bank; for an entry "2 -
                ' abc" the helper gets get_Dec2Hex2("2") and the box shows "abc".
                telegramm = RFIDLibrary.RFIDControl.RFID.write_memory_bank(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDLibrary.RFIDControl.RFID.get_Dec2Hex2(Mid(cmbmemb.Text, 1, 1)))
                txtcurrentBank.Text = Mid(cmbmemb.Text, 5)
            End If
        ElseIf rbNumbTag.Checked = True And Not cmbChannel.SelectedIndex = -1 Then
            If rbRdNT.Checked = True Then
                telegramm = RFIDLibrary.RFIDControl.RFID.read_NumbTag(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ElseIf rbWrNT.Checked = True Then
                ' The number-of-tags value from nudNT is converted with get_Dec2Hex2, like the Q
                ' value.
                telegramm = RFIDLibrary.RFIDControl.RFID.write_NumbTag(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDLibrary.RFIDControl.RFID.get_Dec2Hex2(nudNT.Text))
            End If
        ElseIf rbMD.Checked = True And Not cmbChannel.Text = "" Then
            telegramm = RFIDLibrary.RFIDControl.RFID.read_more_information(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text))
            ' The flag is raised as soon as the request is built, whatever send status the helper
            ' returns below.
            MD_Help = True
        End If

        ' telegramm is assigned only when a branch above runs. If none does, nothing was sent
        ' and nothing is logged.
        If telegramm.command Is Nothing Then Exit Sub
        If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
            ' The helper reports ok or failed; any other status leaves the log unchanged.
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If
    End Sub

#End Region

#Region " Picking options "

    ''' <summary>
    ''' One handler serves all three data options. It also runs for the option being unchecked, so a
    ''' switch runs it twice, and each run rebuilds the panel from whichever option is checked at
    ''' that moment.
    ''' </summary>
    Private Sub optFix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFix.CheckedChanged, optWords.CheckedChanged, optSFix.CheckedChanged
        If optFix.Checked = True Then
            ' Clearing the list and then setting Text to one of the new entries selects that
            ' entry, which raises cmbReadWrite_SelectedIndexChanged and sets the write controls
            ' for the default read operation.
            cmbReadWrite.Items.Clear()
            cmbReadWrite.Items.Add("single read fixcode")
            cmbReadWrite.Items.Add("enhanced read fixcode")
            cmbReadWrite.Text = "single read fixcode"
            cmbReadWrite.Enabled = True
            ' Fixcode reads take no write data, so the write group is closed and results are shown
            ' in ListViewTID.
            gbxWTag.Enabled = False
            ListViewTID.Enabled = True
            lvEPC.Visible = False
            bnSaveList.Visible = False
            bnClearList.Visible = True
            cmdDisFilt.Visible = False
            cmdRSSI.Visible = False
            chk16Bit.Enabled = False
        ElseIf optSFix.Checked = True Then
            cmbReadWrite.Items.Clear()
            cmbReadWrite.Items.Add("single read special fixcode")
            cmbReadWrite.Items.Add("enhanced read special fixcode")
            cmbReadWrite.Items.Add("single write special fixcode")
            cmbReadWrite.Text = "single read special fixcode"
            cmbReadWrite.Enabled = True
            txtWordAddr.Enabled = False
            cmbNmbrWords.Enabled = False
            ' Special fixcode commands take neither an address nor a word count, since
            ' cmdReadWrite_Click passes only channel, system code and data. Results use lvEPC
            ' together with its save, filter and RSSI buttons.
            gbxWTag.Enabled = True
            chkWHex.Enabled = False
            lvEPC.Visible = True
            bnSaveList.Visible = True
            bnClearList.Visible = True
            cmdRSSI.Visible = True
            lvEPC.Enabled = True
            ListViewTID.Enabled = False
            cmdDisFilt.Visible = True
            chk16Bit.Enabled = False
        ElseIf optWords.Checked = True Then
            cmbReadWrite.Items.Clear()
            cmbReadWrite.Items.Add("single read words")
            cmbReadWrite.Items.Add("enhanced read words")
            cmbReadWrite.Items.Add("single write words")
            cmbReadWrite.Items.Add("enhanced write words")
            cmbReadWrite.Text = "single read words"
            cmbReadWrite.Enabled = True
            gbxWTag.Enabled = True
            txtWordAddr.Enabled = True
            cmbNmbrWords.Enabled = True
            lvEPC.Visible = False
            bnSaveList.Visible = False
            bnClearList.Visible = True
            cmdDisFilt.Visible = False
            cmdRSSI.Visible = False
            ' The coding boxes and data field stay off until cmbReadWrite_SelectedIndexChanged
            ' selects a write operation.
            chkWAscii.Enabled = False
            chkWHex.Enabled = False
            txtWData.Enabled = False
            lvEPC.Enabled = False
            ListViewTID.Enabled = False
            chkData2ASCII.Enabled = True
            ' 16-bit access is offered only for word operations; cmdReadWrite_Click reads chk16Bit
            ' to choose between the plain and the *16 helpers.
            chk16Bit.Enabled = True
        ElseIf optWords.Checked = False Then
            chkData2ASCII.Enabled = True
            chkData2ASCII.Checked = False
        Else
            cmbReadWrite.Enabled = False
            lvEPC.Enabled = False
            ListViewTID.Enabled = False
            lvEPC.Visible = False
            bnSaveList.Visible = False
            bnClearList.Visible = False
            cmdRSSI.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sets the write controls for the chosen operation. Each case checks that the matching data
    ''' option is checked and otherwise closes gbxWTag, so an entry left over from another option
    ''' cannot open the write group.
    ''' </summary>
    Private Sub cmbReadWrite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReadWrite.SelectedIndexChanged
        Select Case cmbReadWrite.Text
            Case "single write words"
                gbxWTag.Enabled = True
                If optWords.Checked = True Then
                    cmbNmbrWords.Enabled = False
                    chkWAscii.Enabled = True
                    chkWHex.Enabled = True
                    ' Both coding boxes are cleared so the user must pick ASCII or hex again;
                    ' txtWData opens only once one of them is checked.
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    txtWordAddr.Enabled = True
                Else
                    gbxWTag.Enabled = False
                End If
            Case "single write special fixcode"
                gbxWTag.Enabled = True
                If optSFix.Checked = True Then
                    ' Special fixcode writes use neither word count nor address, only the data
                    ' field.
                    cmbNmbrWords.Enabled = False
                    chkWAscii.Enabled = True
                    chkWHex.Enabled = True
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    txtWordAddr.Enabled = False
                Else
                    gbxWTag.Enabled = False
                End If
            Case "enhanced write words"
                If optWords.Checked = True Then
                    chkWAscii.Enabled = True
                    chkWHex.Enabled = True
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    ' As with single writes, the count is not offered; the write helpers are
                    ' called without a word count.
                    cmbNmbrWords.Enabled = False
                    txtWordAddr.Enabled = True
                Else
                    gbxWTag.Enabled = False
                End If
            Case "single read special fixcode"
                If optSFix.Checked = True Then
                    gbxWTag.Enabled = False
                    txtWData.Enabled = False
                    chkWAscii.Enabled = False
                    chkWHex.Enabled = False
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    cmbNmbrWords.Enabled = False
                    txtWordAddr.Enabled = False
                Else
                    gbxWTag.Enabled = False
                End If
            Case "enhanced read special fixcode"
                gbxWTag.Enabled = False
                If optSFix.Checked = True Then
                    cmbNmbrWords.Enabled = False
                    chkWAscii.Enabled = False
                    chkWHex.Enabled = False
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    txtWordAddr.Enabled = False
                Else
                    gbxWTag.Enabled = False
                End If
            Case "single read words"
                gbxWTag.Enabled = True
                If optWords.Checked = True Then
                    ' A read starts from one word, and the count box stays editable so the user
                    ' can change it.
                    cmbNmbrWords.Text = "1"
                    txtWData.Enabled = False
                    chkWAscii.Enabled = False
                    chkWHex.Enabled = False
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    cmbNmbrWords.Enabled = True
                    txtWordAddr.Enabled = True
                Else
                    gbxWTag.Enabled = False
                End If
            Case "enhanced read words"
                If optWords.Checked = True Then
                    cmbNmbrWords.Text = "1"
                    gbxWTag.Enabled = True
                    txtWData.Enabled = False
                    chkWAscii.Enabled = False
                    chkWHex.Enabled = False
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    cmbNmbrWords.Enabled = True
                    txtWordAddr.Enabled = True
                Else
                    gbxWTag.Enabled = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Hex and ASCII coding exclude each other: checking one clears the other, whose handler then
    ''' takes its Else path, and opens the data field. Unchecking leaves txtWData as it was.
    ''' </summary>
    Private Sub chkWHex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWHex.CheckedChanged
        If chkWHex.Checked = True Then
            chkWAscii.Checked = False
            txtWData.Enabled = True
        Else
            chkWHex.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of chkWHex_CheckedChanged for ASCII coding.
    ''' </summary>
    Private Sub chkWAscii_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWAscii.CheckedChanged
        If chkWAscii.Checked = True Then
            chkWHex.Checked = False
            txtWData.Enabled = True
        Else
            chkWAscii.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Builds one read or write telegram from the operation in cmbReadWrite. Each case also
    ''' requires the matching data option, and the word cases choose the plain or *16 helper by
    ''' chk16Bit. hex_wordaddr is computed on every click, even for operations that never use it.
    ''' </summary>
    Private Sub cmdReadWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadWrite.Click
        ' The word address is typed in decimal, as the reads send it; the writes take it as one hex byte.
        Dim hex_wordaddr As String = Mid(RFIDLibrary.RFIDControl.RFID.get_Dec2Hex2(txtWordAddr.Text), 2)
        ' Reset so that a click where no case applies, or where a coding warning is shown, logs
        ' nothing.
        telegramm = Nothing
        Select Case cmbReadWrite.Text
            Case "single read fixcode"
                If optFix.Checked = True Then
                    ' Fixcode reads need only the channel.
                    telegramm = RFIDLibrary.RFIDControl.RFID.single_read_fixcode(cmbChannel.Text)
                End If
            Case "enhanced read fixcode"
                If optFix.Checked = True Then
                    telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_read_fixcode(cmbChannel.Text)
                End If
            Case "single read special fixcode"
                If optSFix.Checked = True Then
                    telegramm = RFIDLibrary.RFIDControl.RFID.single_read_special_fixcode_UHF(cmbChannel.Text)
                End If
            Case "enhanced read special fixcode"
                If optSFix.Checked = True Then
                    telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_read_special_fixcode_UHF(cmbChannel.Text)
                    ' Raised only for the enhanced special fixcode read, before its send status is
                    ' known.
                    help_more_info = True
                End If
            Case "single read words"
                If optWords.Checked = True And chk16Bit.Checked = False Then
                    ' Reads pass the count and address as typed decimal text. The two If blocks
                    ' exclude each other through chk16Bit.
                    telegramm = RFIDLibrary.RFIDControl.RFID.single_read_words(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)
                End If
                If optWords.Checked = True And chk16Bit.Checked = True Then
                    telegramm = RFIDLibrary.RFIDControl.RFID.single_read_words16(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)
                End If
            Case "enhanced read words"
                If optWords.Checked = True And chk16Bit.Checked = False Then
                    telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_read_words(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)
                End If
                If optWords.Checked = True And chk16Bit.Checked = True Then
                    telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_read_words16(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)
                End If
            Case "single write words"
                If optWords.Checked = True And chk16Bit.Checked = False Then
                    If chkWAscii.Checked = True Then
                        ' With ASCII coding the typed text is converted with get_ascii2hex; with
                        ' hex coding it is sent unchanged.
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        ' Without a coding choice no telegram is built, so telegramm stays cleared
                        ' and the check after the Select ends the handler.
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
                If optWords.Checked = True And chk16Bit.Checked = True Then
                    If chkWAscii.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words16(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words16(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Case "enhanced write words"
                If optWords.Checked = True And chk16Bit.Checked = False Then
                    If chkWAscii.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
                If optWords.Checked = True And chk16Bit.Checked = True Then
                    If chkWAscii.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words16(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words16(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Case "single write special fixcode"
                If optSFix.Checked = True Then
                    If chkWHex.Checked = True Then
                        ' Dots in hex input are dropped as separators, and two hex characters
                        ' count as one byte. "/" is floating-point division, so 24 characters (12
                        ' bytes) pass while 25 (12.5) are refused; "01.02.03" counts as 3 bytes.
                        If Len(txtWData.Text.Replace(".", "")) / 2 <= 12 Then
                            telegramm = RFIDLibrary.RFIDControl.RFID.single_write_specialfixcode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), txtWData.Text)
                        Else
                            MessageBox.Show("Entered data must not exceed 12 Byte length", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    ElseIf chkWAscii.Checked = True Then
                        ' In ASCII each character becomes one byte, so at most 12 characters are
                        ' accepted.
                        If Len(txtWData.Text) <= 12 Then
                            telegramm = RFIDLibrary.RFIDControl.RFID.single_write_specialfixcode(cmbChannel.Text, RFIDLibrary.RFIDControl.RFID.get_ascii2hex(cmbSysCode.Text), RFIDLibrary.RFIDControl.RFID.get_ascii2hex(txtWData.Text))
                        Else
                            MessageBox.Show("Entered data must not exceed 12 Byte length", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
        End Select
        ' Logs the send status the same way as cmdCTag_Click.
        If telegramm.command Is Nothing Then Exit Sub
        If telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.ok Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = RFIDLibrary.RFIDControl.RFID.sendstatus.failed Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
        End If

    End Sub
#End Region

End Class
