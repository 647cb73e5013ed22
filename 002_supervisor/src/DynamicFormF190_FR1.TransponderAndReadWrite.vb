' Drives the transponder-parameter and read/write panels of the form. Option-button and checkbox
' handlers enable or lock the inputs that fit the chosen operation. Two buttons turn the current
' selections into a request through helper calls such as change_tag or single_read_words. Both
' buttons store the result in the shared telegramm field and log to txtAnzeige either the sent
' command or a failure note. optFix_CheckedChanged refills cmbReadWrite, so
' cmbReadWrite_SelectedIndexChanged and cmdReadWrite_Click only ever see the entries of the
' current mode.
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

#Region "Manager"

    ''' <summary>
    ''' Keeps one tag source editable at a time: when checked, cmdCTag_Click sends the text typed in
    ''' mtbCTag; when unchecked, it sends the entry chosen in cmbTags.
    ''' </summary>
    Private Sub chkCTManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCTManual.CheckedChanged
        'If to change membank or QValue you can enter your data manual

        If chkCTManual.Checked = True Then
            mtbCTag.Enabled = True
            cmbTags.Enabled = False
        Else
            mtbCTag.Enabled = False
            cmbTags.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Radio buttons raise CheckedChanged both when selected and when deselected, so this handler
    ''' also runs when another parameter option takes over; the Else branch then locks the
    ''' manual-entry controls.
    ''' </summary>
    Private Sub rbctag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbctag.CheckedChanged
        'Option button ChangeTag

        If rbctag.Checked = True Then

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

            chkCTManual.Enabled = False
            ' Unchecking raises chkCTManual_CheckedChanged, which disables mtbCTag and enables
            ' cmbTags; the next line disables mtbCTag again for the case where the box was already
            ' unchecked and no event fired.
            chkCTManual.Checked = False
            mtbCTag.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Only the checked case is handled; on deselection, the control states are left to the handler
    ''' of the newly selected option.
    ''' </summary>
    Private Sub rbqval_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbqval.CheckedChanged

        'Option button QValue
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

            ' The Q value input is used only by write_qvalue, so it stays locked while read is
            ' selected.
            If rbreadqval.Checked = True Then
                nudQW.Enabled = False
            Else nudQW.Enabled = True
            End If


        End If
    End Sub

    ''' <summary>
    ''' As with QValue, only selection is handled; deselection changes nothing here.
    ''' </summary>
    Private Sub rbmemb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbmemb.CheckedChanged

        'Option button Membank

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

            ' The bank combo is read only by the write_memory_bank branch of cmdCTag_Click; here
            ' it is editable only while rbreadqval is unchecked.
            If rbreadqval.Checked = True Then
                cmbmemb.Enabled = False
            Else
                cmbmemb.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles only rbreadqval. When it is not checked, the ElseIf branches unlock the input of
    ''' whichever parameter option is active. For example, with rbqval checked, nudQW becomes
    ''' editable and cmbmemb stays locked; with neither option checked, both inputs are unlocked.
    ''' </summary>
    Private Sub rbread_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbreadqval.CheckedChanged

        'Option button Read 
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
    ''' Help / more data needs only the channel and system code, so every parameter-specific input
    ''' is locked; deselection changes nothing here.
    ''' </summary>
    Private Sub rbMD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMD.CheckedChanged

        'Option button Help MoreData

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

    ''' <summary>
    ''' The first matching branch wins. The first four branches need an item selected in cmbChannel,
    ''' while the more-data branch only needs non-empty channel text. The system code and tag text
    ''' go through get_ascii2hex before the request is built; numbers go through get_Dec2Hex2.
    ''' </summary>
    Private Sub cmdCTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTag.Click
        'Button ParameterSet
        'Here select and set the parameter

        telegramm = Nothing
        'Parameter ChangeTag
        If rbctag.Checked = True And Not cmbChannel.SelectedIndex = -1 Then
            If chkCTManual.Checked Then
                ' Typed tag text is converted the same way as a tag picked from cmbTags.
                telegramm = change_tag(cmbChannel.Text, get_ascii2hex(mtbCTag.Text))
            Else
                telegramm = change_tag(cmbChannel.Text, get_ascii2hex(cmbTags.Text))
            End If


            'Parameter QValue
        ElseIf rbqval.Checked = True And Not cmbChannel.SelectedIndex = -1 Then
            ' If neither read nor write is checked, telegramm stays reset, and the check at the
            ' end of the method skips logging.
            If rbreadqval.Checked = True Then
                telegramm = read_qvalue(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ElseIf rbwriteqval.Checked = True Then
                telegramm = write_qvalue(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudQW.Text))
            End If


            'Parameter Membank
        ElseIf rbmemb.Checked = True And Not cmbChannel.SelectedIndex = -1 Then

            If rbreadMemb.Checked = True Then
                telegramm = read_memory_bank(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ElseIf rbwriteMemb.Checked = True Then
                ' The bank number is the first character of the selected item, so an item text
                ' such as "2 - XYZ" sends get_Dec2Hex2("2").
                telegramm = write_memory_bank(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(Mid(cmbmemb.Text, 1, 1)))
                ' Everything from the fifth character is shown as the current bank ("XYZ" for the
                ' example above), whatever the send status turns out to be.
                txtcurrentBank.Text = Mid(cmbmemb.Text, 5)
            End If


            'Parameter NumbTag
        ElseIf rbNumbTag.Checked = True And Not cmbChannel.SelectedIndex = -1 Then

            If rbRdNT.Checked = True Then
                telegramm = read_NumbTag(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ElseIf rbWrNT.Checked = True Then
                telegramm = write_NumbTag(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudNT.Text))
            End If

            'Parameter More Data / Help
        ElseIf rbMD.Checked = True And cmbChannel.Text <> "" Then
            telegramm = read_more_information(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ' MD_Help is set whenever this branch runs, whether or not the send succeeded.
            MD_Help = True
        End If

        ' telegramm is a field shared by both send buttons and is cleared above, so a path that
        ' assigns nothing logs nothing. A status other than sent or notsent writes no line.
        If telegramm.command Is Nothing Then Exit Sub
        If telegramm.success = RFID.sendstatus.ok Then
            ' Chr(13) & Chr(10) ends each entry with a CR/LF pair, so the next entry starts on its
            ' own line of the text box.
            txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & Chr(13) & Chr(10))
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & Chr(13) & Chr(10))
        End If
    End Sub

    ''' <summary>
    ''' Shared by the three mode buttons. A switch raises it for both the deselected and the
    ''' selected button, and each run rebuilds the panel from whichever button is checked, so the
    ''' final state follows the new mode. The Else branch runs only while none of the three is
    ''' checked.
    ''' </summary>
    Private Sub optFix_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFix.CheckedChanged, optSFix.CheckedChanged, optWords.CheckedChanged

        'Option button Fixcode
        If optFix.Checked = True Then
            ' Refilling limits cmbReadWrite to the operations of this mode, which are the texts
            ' that cmbReadWrite_SelectedIndexChanged and cmdReadWrite_Click switch on.
            cmbReadWrite.Items.Clear()
            cmbReadWrite.Items.Add("single read fixcode")
            cmbReadWrite.Items.Add("enhanced read fixcode")

            ' Setting Text to an exact item text selects that item, so the default read entry
            ' becomes the current operation.
            cmbReadWrite.Text = "single read fixcode"
            cmbReadWrite.Enabled = True

            ' Plain fixcode has no write operation, so the write-data group is locked.
            gbxWTag.Enabled = False

            ListViewTID.Enabled = True

            lvEPC.Visible = False
            bnSaveList.Visible = False
            bnClearList.Visible = True
            cmdDisFilt.Visible = False
            cmdRSSI.Visible = False

            ' chk16Bit is consulted only by the word operations, so it is locked outside the Words
            ' mode.
            chk16Bit.Enabled = False
            'Option button Special Fixcode

        ElseIf optSFix.Checked = True Then


            cmbReadWrite.Items.Clear()
            cmbReadWrite.Items.Add("single read special fixcode")
            cmbReadWrite.Items.Add("enhanced read special fixcode")
            cmbReadWrite.Items.Add("single write special fixcode")

            cmbReadWrite.Text = "single read special fixcode"
            cmbReadWrite.Enabled = True

            txtWordAddr.Enabled = False
            cmbNmbrWords.Enabled = False

            gbxWTag.Enabled = True
            ' Hex coding stays locked until "single write special fixcode" is chosen in
            ' cmbReadWrite.
            chkWHex.Enabled = False

            lvEPC.Visible = True
            bnSaveList.Visible = True
            bnClearList.Visible = True
            cmdRSSI.Visible = True

            lvEPC.Enabled = True

            ListViewTID.Enabled = False

            cmdDisFilt.Visible = True

            chk16Bit.Enabled = False
            'Option button Words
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


            ' The coding checkboxes and the data box start locked because the default entry is a
            ' read; the write cases of cmbReadWrite_SelectedIndexChanged unlock the checkboxes.
            chkWAscii.Enabled = False
            chkWHex.Enabled = False
            txtWData.Enabled = False

            lvEPC.Enabled = False

            ListViewTID.Enabled = False

            ' Only the Words mode offers the 16-bit variants of the read and write calls.
            chk16Bit.Enabled = True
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
    ''' Each case checks that the mode button matching its entry is checked and otherwise locks
    ''' gbxWTag. The plain fixcode entries match no case and change nothing.
    ''' </summary>
    Private Sub cmbReadWrite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReadWrite.SelectedIndexChanged

        'Different read/write functions, dependent on chosen option button

        Select Case cmbReadWrite.Text

            Case "single write words"

                gbxWTag.Enabled = True

                If optWords.Checked = True Then

                    cmbNmbrWords.Enabled = False

                    chkWAscii.Enabled = True
                    chkWHex.Enabled = True

                    ' Both codings are cleared on every switch to a write, so the user must pick
                    ' ASCII or hex again; cmdReadWrite_Click builds no write without one.
                    chkWAscii.Checked = False
                    chkWHex.Checked = False

                    txtWordAddr.Enabled = True

                Else
                    gbxWTag.Enabled = False
                End If

            Case "single write special fixcode"

                gbxWTag.Enabled = True

                If optSFix.Checked = True Then

                    ' Special fixcode writes take neither a word count nor a word address, so both
                    ' inputs are locked.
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

                    cmbNmbrWords.Enabled = False
                    ' The word address stays editable for the enhanced write, as it does for the
                    ' single write.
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

                Else : gbxWTag.Enabled = False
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

                    ' Reads start with a count of one word, which the user can then change in
                    ' cmbNmbrWords.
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
    ''' Hex and ASCII exclude each other: checking one unchecks the other, which runs the other
    ''' handler's Else branch. Unchecking does not disable txtWData.
    ''' </summary>
    Private Sub chkWHex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWHex.CheckedChanged
        'Option button Hex

        If chkWHex.Checked = True Then
            chkWAscii.Checked = False
            txtWData.Enabled = True
        Else
            chkWHex.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Mirror of chkWHex_CheckedChanged; either checked box enables txtWData.
    ''' </summary>
    Private Sub chkWAscii_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWAscii.CheckedChanged
        'Option button Ascii

        If chkWAscii.Checked = True Then
            chkWHex.Checked = False
            txtWData.Enabled = True
        Else
            chkWAscii.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the text of cmbReadWrite and checks the mode button again, so an entry is sent
    ''' only while its mode is selected. chk16Bit picks the 16-bit variant of each word operation.
    ''' Reads pass cmbNmbrWords.Text and txtWordAddr.Text unchanged. Writes pass the system code
    ''' through get_ascii2hex, and pass the data through it only when ASCII coding is chosen.
    ''' </summary>
    Private Sub cmdReadWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadWrite.Click

        'Button ReadWrite; All Fix/Word-functions are implemented here

        ' The word address is typed in decimal, as the reads send it; the writes take it as one hex byte.
        Dim hex_wordaddr As String = Mid(get_Dec2Hex2(txtWordAddr.Text), 2)
        ' hex_wordaddr keeps get_Dec2Hex2's result without its first character; it is computed on
        ' every press but used only by the word writes.
        telegramm = Nothing

        Select Case (cmbReadWrite.Text)


#Region "singe read fixcode"
            Case "single read fixcode"


                If optFix.Checked = True Then

                    telegramm = single_read_fixcode(cmbChannel.Text)
                End If

#End Region

#Region "enhanced read fixcode"
            Case "enhanced read fixcode"

                If optFix.Checked = True Then

                    telegramm = enhanced_read_fixcode(cmbChannel.Text)
                End If
#End Region

#Region "single read special fixcode"
            Case "single read special fixcode"

                If optSFix.Checked = True Then

                    telegramm = single_read_special_fixcode_UHF(cmbChannel.Text)

                End If
#End Region

#Region "enhanced read special fixcode"
            Case "enhanced read special fixcode"

                If optSFix.Checked = True Then

                    telegramm = enhanced_read_special_fixcode_UHF(cmbChannel.Text)
                    ' help_more_info is set whenever this request is built, regardless of its send
                    ' status.
                    help_more_info = True
                End If
#End Region

#Region "single read words"
            Case "single read words"


                ' The two If blocks test opposite chk16Bit states, so exactly one of them runs
                ' while optWords is checked.
                If optWords.Checked = True AndAlso chk16Bit.Checked = False Then

                    telegramm = single_read_words(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)

                End If

                If optWords.Checked = True AndAlso chk16Bit.Checked = True Then

                    telegramm = single_read_words16(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)

                End If

#End Region

#Region "enhanced read words"
            Case "enhanced read words"

                If optWords.Checked = True AndAlso chk16Bit.Checked = False Then

                    telegramm = enhanced_read_words(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)

                End If

                If optWords.Checked = True AndAlso chk16Bit.Checked = True Then

                    telegramm = enhanced_read_words16(cmbChannel.Text, cmbNmbrWords.Text, txtWordAddr.Text)

                End If


#End Region

#Region "single write words"
            Case "single write words"

                If optWords.Checked = True AndAlso chk16Bit.Checked = False Then

                    If chkWAscii.Checked = True Then

                        ' ASCII data is converted to hex here, while hex data below is passed
                        ' exactly as typed.
                        telegramm = single_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))

                    ElseIf chkWHex.Checked = True Then
                        telegramm = single_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        ' Without a coding, the warning is shown and execution falls through to
                        ' the logging check, which finds no command.
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                End If


                If optWords.Checked = True AndAlso chk16Bit.Checked = True Then


                    If chkWAscii.Checked = True Then

                        telegramm = single_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))

                    ElseIf chkWHex.Checked = True Then
                        telegramm = single_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                End If
#End Region

#Region "enhanced write words"
            Case "enhanced write words"

                If optWords.Checked = True AndAlso chk16Bit.Checked = False Then

                    If chkWAscii.Checked = True Then

                        telegramm = enhanced_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))

                    ElseIf chkWHex.Checked = True Then
                        telegramm = enhanced_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Return leaves before the logging check; the single-write branch reaches
                        ' that check instead, with nothing assigned.
                        Return
                    End If
                End If


                If optWords.Checked = True AndAlso chk16Bit.Checked = True Then


                    If chkWAscii.Checked = True Then

                        telegramm = enhanced_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))

                    ElseIf chkWHex.Checked = True Then
                        telegramm = enhanced_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                End If


#End Region

#Region "single write special fixcode"
            Case "single write special fixcode"

                If optSFix.Checked = True Then

                    If chkWHex.Checked = True Then

                        ' Hex input may use dots as separators. After they are removed, two
                        ' characters make one byte, so "01.02.03" counts 6 / 2 = 3 bytes and up to
                        ' 24 hex digits pass. The division is floating-point, so 25 digits give
                        ' 12.5 and are rejected.
                        If Len(txtWData.Text.Replace(".", "")) / 2 <= 12 Then

                            ' The length check removes dots, but txtWData.Text is passed on as
                            ' typed, dots included.
                            telegramm = single_write_specialfixcode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), txtWData.Text)

                        Else
                            MessageBox.Show("Entered data must not exceed 12 Byte length", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If

                    ElseIf chkWAscii.Checked = True Then

                        ' ASCII text counts one byte per character before get_ascii2hex, so up to
                        ' 12 characters pass.
                        If Len(txtWData.Text) <= 12 Then
                            telegramm = single_write_specialfixcode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_ascii2hex(txtWData.Text))
                        Else
                            MessageBox.Show("Entered data must not exceed 12 Byte length", "information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If

                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
#End Region

        End Select

        ' The same logging rule applies as for cmdCTag. If no Case or inner branch assigns
        ' telegramm, nothing is logged.
        If telegramm.command Is Nothing Then Exit Sub
        ' The logging rule matches cmdCTag_Click, so both buttons write identical entry formats to
        ' txtAnzeige.
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & Chr(13) & Chr(10))
        ElseIf telegramm.success = RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & Chr(13) & Chr(10))
        End If

    End Sub

#End Region
End Class
