' Drives the RFID reader page of the form: CheckedChanged handlers enable or disable input
' controls so that only the inputs of the chosen operation can be edited, and two click handlers
' turn the current selection into a telegram through the shared RFIDLibrary RFID functions.
' cmdCTag_Click covers tag change, Q value, memory bank, number tag and detail queries.
' cmdReadWrite_Click covers fixcode, special fixcode and word reads and writes, whose list of
' operations is rebuilt by optFix_CheckedChanged. Both click handlers reset the form field
' telegramm before building it, and log to txtAnzeige only when a command came back.
Imports System.Threading.Thread
Imports System.IO.Ports

Imports supervisor.classTag
Imports RFIDLibrary.RFIDControl.RFID
Imports System.Data.OleDb

Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

#Region "controls Automatics"

    ''' <summary>
    ''' Switches the tag source for a change-tag command. When checked, cmdCTag_Click takes the ID
    ''' typed into mtbCTag; otherwise it takes the one picked in cmbTags. Only the source in use
    ''' stays editable.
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
    ''' Selecting change-tag opens its group and locks the Q value, memory bank and number tag
    ''' inputs. Deselecting it also drops manual entry, so the next time it is selected the tag
    ''' comes from the list.
    ''' </summary>
    Private Sub rbctag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbctag.CheckedChanged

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
            ' Unchecking raises chkCTManual_CheckedChanged only if the box was checked, which
            ' re-enables cmbTags. mtbCTag is disabled on the next line in either case.
            chkCTManual.Checked = False
            mtbCTag.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the Q value group and its read/write choice. There is no Else branch, so deselecting
    ''' leaves the controls to the handler of the newly selected option.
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
            ' The value field is needed only for a write; a read sends the system code alone.
            If rbreadqval.Checked = True Then
                nudQW.Enabled = False
            Else
                nudQW.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the memory bank group and enables rbreadqval and rbwriteqval. The bank list is
    ''' editable only while rbreadqval is not checked, matching the write path in cmdCTag_Click,
    ''' which is the only one that uses cmbmemb.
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
            If rbreadqval.Checked = True Then
                cmbmemb.Enabled = False

            Else
                cmbmemb.Enabled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when rbreadqval becomes checked and again when it becomes unchecked. While reading,
    ''' both value inputs are locked. Otherwise only the input of the active mode opens, and both
    ''' open when neither rbqval nor rbmemb is selected.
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
    ''' A detail query needs only the channel and system code, so every operation-specific input is
    ''' locked. Nothing is re-enabled here when the option is left; that is left to the other
    ''' options' handlers.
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

    ''' <summary>
    ''' Builds one telegram from the selected option and its read/write sub-option, then logs the
    ''' outcome. Every branch except the detail query requires a channel chosen from cmbChannel; the
    ''' detail query only needs non-empty channel text.
    ''' </summary>
    Private Sub cmdCTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTag.Click

        ' Cleared first so a telegram from an earlier click is never reported again when no branch
        ' below produces one.
        telegramm = Nothing
        If rbctag.Checked = True And (cmbChannel.SelectedIndex <> -1) Then
            'IDs
            If chkCTManual.Checked = True Then
                ' The tag ID is entered as readable text and converted by get_ascii2hex before it
                ' goes to the library.
                telegramm = RFIDLibrary.RFIDControl.RFID.change_tag(cmbChannel.Text, get_ascii2hex(mtbCTag.Text))
            Else
                telegramm = RFIDLibrary.RFIDControl.RFID.change_tag(cmbChannel.Text, get_ascii2hex(cmbTags.Text))
            End If

        ElseIf rbqval.Checked = True And (cmbChannel.SelectedIndex <> -1) Then
            'Qvalue
            If rbreadqval.Checked = True Then
                ' Read Qvalue
                telegramm = RFIDLibrary.RFIDControl.RFID.read_qvalue(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ElseIf rbwriteqval.Checked = True Then
                ' Write Qvalue
                telegramm = RFIDLibrary.RFIDControl.RFID.write_qvalue(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudQW.Text))
            End If
        ElseIf rbmemb.Checked = True And (cmbChannel.SelectedIndex <> -1) Then
            ' Memory Bank

            If rbreadMemb.Checked = True Then
                ' read memory bank
                telegramm = RFIDLibrary.RFIDControl.RFID.read_memory_bank(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ElseIf rbwriteMemb.Checked = True Then
                ' write memory bank
                telegramm = RFIDLibrary.RFIDControl.RFID.write_memory_bank(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(Mid(cmbmemb.Text, 1, 1)))
                ' The first character of the selected bank entry is sent, as a decimal through
                ' get_Dec2Hex2, and the text from the fifth character on is shown as the current
                ' bank. An entry whose fifth character is missing leaves the field empty.
                txtcurrentBank.Text = Mid(cmbmemb.Text, 5)
            End If
        ElseIf rbNumbTag.Checked = True And (cmbChannel.SelectedIndex <> -1) Then
            'Numbertag
            If rbRdNT.Checked = True Then
                ' Number tag read and write mirror the Q value pair: both send the system code,
                ' and only the write adds the value from nudNT.
                telegramm = RFIDLibrary.RFIDControl.RFID.read_NumbTag(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ElseIf rbWrNT.Checked = True Then
                telegramm = RFIDLibrary.RFIDControl.RFID.write_NumbTag(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_Dec2Hex2(nudNT.Text))
            End If
        ElseIf rbMD.Checked = True And cmbChannel.Text <> "" Then
            ' more Details
            telegramm = RFIDLibrary.RFIDControl.RFID.read_more_information(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text))
            ' Form-level flag set as soon as the detail request is built, whether or not sending
            ' succeeds. Nothing in this file clears it.
            MD_Help = True
        End If
        ' Reached with no command when no channel was chosen or no read/write sub-option was
        ' checked. The handler then ends silently.
        If telegramm.command Is Nothing Then Exit Sub

        ' Only a success of 1 or 0 is logged; any other value passes without a message.
        If telegramm.success = 1 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = 0 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
            Exit Sub
        End If


    End Sub
#End Region

#Region "control Reading and writing"

    ''' <summary>
    ''' Handles all three mode buttons. Switching modes raises the event for the button being
    ''' unchecked as well as for the one being checked, so this may run twice. Each run rebuilds the
    ''' operation list and control states from whichever button is checked at that moment.
    ''' </summary>
    Private Sub optFix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSFix.CheckedChanged, optFix.CheckedChanged, optWords.CheckedChanged
        If optFix.Checked = True Then
            cmbReadWrite.Items.Clear()
            cmbReadWrite.Items.Add("single read fixcode")
            cmbReadWrite.Items.Add("enhanced read fixcode")
            ' After Items.Clear, setting Text to an item name selects that item, which raises
            ' cmbReadWrite_SelectedIndexChanged for the default operation.
            cmbReadWrite.Text = "single read fixcode"
            cmbReadWrite.Enabled = True
            gbxWTag.Enabled = False
            ListViewTID.Enabled = True
            lvEPC.Visible = False
            cmdSaveList.Visible = False
            cmdClearList.Visible = True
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
            gbxWTag.Enabled = True
            chkWHex.Enabled = False
            lvEPC.Visible = True
            cmdSaveList.Visible = True
            cmdClearList.Visible = True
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
            cmdSaveList.Visible = False
            cmdClearList.Visible = True
            cmdDisFilt.Visible = False
            cmdRSSI.Visible = False
            chkWAscii.Enabled = False
            chkWHex.Enabled = False
            txtWData.Enabled = False
            lvEPC.Enabled = False
            ListViewTID.Enabled = False
            chk16Bit.Enabled = True
        Else
            cmbReadWrite.Enabled = False
            lvEPC.Enabled = False
            ListViewTID.Enabled = False
            lvEPC.Visible = False
            cmdSaveList.Visible = False
            cmdClearList.Visible = False
            cmdRSSI.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Adjusts the write group for the chosen operation. Every case first checks that the matching
    ''' mode button is active, and closes gbxWTag otherwise. The case strings must match the items
    ''' added in optFix_CheckedChanged and the cases in cmdReadWrite_Click exactly.
    ''' </summary>
    Private Sub cmbReadWrite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReadWrite.SelectedIndexChanged
        Select Case cmbReadWrite.Text
            Case "single write words"
                gbxWTag.Enabled = True
                If optWords.Checked = True Then
                    cmbNmbrWords.Enabled = False
                    chkWAscii.Enabled = True
                    chkWHex.Enabled = True
                    ' Both coding boxes are cleared on entering a write, so the user has to pick
                    ' ASCII or hex again. txtWData is opened only by that choice, in the chkW
                    ' handlers.
                    chkWAscii.Checked = False
                    chkWHex.Checked = False
                    txtWordAddr.Enabled = True
                Else
                    gbxWTag.Enabled = False
                End If
            Case "single write special fixcode"
                gbxWTag.Enabled = True
                If optSFix.Checked = True Then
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
                    ' Reads start from a default count of one word, which the user can change
                    ' because cmbNmbrWords is enabled.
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
    ''' Makes hex and ASCII coding mutually exclusive and opens the data field once a coding is
    ''' chosen.
    ''' </summary>
    Private Sub chkWHex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWHex.CheckedChanged

        If chkWHex.Checked = True Then
            ' Unchecking chkWAscii raises its handler, which takes its Else branch. Assigning
            ' False to a box that is already unchecked raises no further event, so the two
            ' handlers do not loop.
            chkWAscii.Checked = False
            txtWData.Enabled = True
        Else
            ' Unchecking leaves txtWData enabled; it is closed again only by the read cases of
            ' cmbReadWrite_SelectedIndexChanged.
            chkWHex.Checked = False
        End If
    End Sub

    Private Sub chkWAscii_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWAscii.CheckedChanged
        If chkWAscii.Checked = True Then
            chkWHex.Checked = False
            txtWData.Enabled = True
        Else
            chkWAscii.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Sends the operation chosen in cmbReadWrite, but only if the matching mode button is still
    ''' checked. Writes add the system code and the data from txtWData, encoded according to the
    ''' coding box.
    ''' </summary>
    Private Sub cmdReadWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadWrite.Click

        ' The word address is typed in decimal, as the reads send it; the writes take it as one hex byte.
        Dim hex_wordaddr As String = Mid(get_Dec2Hex2(txtWordAddr.Text), 2)
        telegramm = Nothing
        ' Operation names are compared as literal text, so an item renamed in
        ' optFix_CheckedChanged must be renamed here too.
        Select Case cmbReadWrite.Text
            Case "single read fixcode"
                If optFix.Checked = True Then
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
                    ' Flag set whenever an enhanced special fixcode read is built, before the send
                    ' result is known. This file never resets it.
                    help_more_info = True
                End If
            Case "single read words"
                ' chk16Bit picks the 16-bit library variant. The two Ifs cannot both match, so at
                ' most one telegram is built. Reads pass the word count and decimal address
                ' exactly as typed.
                If optWords.Checked = True And chk16Bit.Checked = False Then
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
                        ' ASCII data is converted with get_ascii2hex, while hex data is passed
                        ' exactly as typed.
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        ' With no coding chosen, telegramm stays Nothing, so the command check
                        ' after the Select ends the handler without sending.
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If

                If optWords.Checked = True And chk16Bit.Checked = True Then
                    If chkWAscii.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.single_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If


            Case "enhanced write words"
                If optWords.Checked = True And chk16Bit.Checked = False Then
                    If chkWAscii.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' Ends the handler at once; the single-write paths reach the same end
                        ' through the command check after the Select.
                        Exit Sub
                    End If
                End If
                If optWords.Checked = True And chk16Bit.Checked = True Then
                    If chkWAscii.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, get_ascii2hex(txtWData.Text))
                    ElseIf chkWHex.Checked = True Then
                        telegramm = RFIDLibrary.RFIDControl.RFID.enhanced_write_words16(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), hex_wordaddr, txtWData.Text)
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                End If
            Case "single write special fixcode"
                If optSFix.Checked = True Then
                    If chkWHex.Checked = True Then
                        ' Dots are ignored and two hex digits make one byte, for example
                        ' "01.02.03" gives six digits, that is 3 bytes. The division is floating,
                        ' so 24 digits (12 bytes) pass but 25 digits give 12.5 and are rejected.
                        If Len(txtWData.Text.Replace(".", "")) / 2 <= 12 Then

                            telegramm = RFIDLibrary.RFIDControl.RFID.single_write_specialfixcode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), txtWData.Text)
                        Else
                            MessageBox.Show("Entered data must not exceed 12 Byte length", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    ElseIf chkWAscii.Checked = True Then
                        ' In ASCII each character becomes one byte after get_ascii2hex, so the
                        ' limit is 12 characters.
                        If Len(txtWData.Text) <= 12 Then
                            telegramm = RFIDLibrary.RFIDControl.RFID.single_write_specialfixcode(cmbChannel.Text, get_ascii2hex(cmbSysCode.Text), get_ascii2hex(txtWData.Text))
                        Else
                            MessageBox.Show("Entered data must not exceed 12 Byte length", "information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        MessageBox.Show("Please select coding of entered data", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
        End Select 'cmbReadWrite.Text
        ' Also reached after a rejected length or missing coding, since no telegram was built in
        ' those cases.
        If telegramm.command Is Nothing Then Exit Sub

        If telegramm.success = 1 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Sending: " & telegramm.command & vbNewLine)
        ElseIf telegramm.success = 0 Then
            txtAnzeige.AppendText(Date.Now & " : " & "Unable to send." & vbNewLine)
            Exit Sub
        End If
    End Sub

#End Region
End Class
