Imports System.IO.Ports
Imports System.Windows.Forms

Partial Public Class RFID

#Region "RFID Setting Command - LEVEL 1"
    ''' <summary>
    ''' 33-6 Writing Immunity Field The controller writes IF to the tag(s) (Note below). By limiting tags from taking part in the Inventory Process, the Immunity Field (IF) can be set. Only undesignated and designated tags are available as a target for Immunity Field. For undesignated tags, a change in the contents of Immunity Field occurs, and programdesignated tags change according to the Immunity Field attributes specified by the program. Refer to "30 Identifying a New Tag(s)", or "GetNewTag" command in the reference manual of a reader to set the Immunity Field (tags that are not targeted by IF.) The controller’s instructions contain forced destruction password (DKPW) as well. Thus, IF can be set without depending on the status of RFID tags as long as IF is properly set.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used10</param>
    ''' <param name="hex_syscode">A tag’s system code that will be programmed. Every tag’s contents stored in the whole or specified areas of all banks will be cleared. In Programming, set password (PW) as needed.</param>
    ''' <param name="hex_IF">Immunity Field (00 to FF) Refer to "23-7 Reading from Immunity Field". When Immunity Field’s contents are set to F0, the content of immunity field will not be changed.</param>
    ''' <returns></returns>
    Public Shared Function write_IF(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_IF As String)
        ' No return type is declared, so callers receive an Object that holds the sendcommand.
        ' Its success is lack_of_input when input is missing; otherwise it is the Send result
        ' cast to sendstatus.
        Dim srcmd As New sendcommand
        srcmd.command = ""
        ' Only the numeric form of the channel is checked, and the string reaches get_channel
        ' as typed. This check runs first, so a missing channel is reported even when the
        ' system code is also missing.
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        ' Nothing compares equal to "" in Visual Basic, so a null system code also takes the
        ' warning branch.
        If hex_syscode <> "" Then
            ' Size is the system code size plus fixed bytes. Reads with a 00.00 trailer use 9,
            ' and each data byte declared in the trailing length field adds one, so this
            ' one-byte IF write uses 10. ToString("X2") gives two uppercase hex digits up to
            ' 255. For example, 12 becomes 0C.
            Dim Size As Integer = get_HexSize(hex_syscode) + 10
            srcmd.command = ".00." & Size.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".49.46.00.01." & hex_IF
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' 35-1-1 Single tag Controller measures the number of tags in the electromagnetic wave.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used10</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <returns></returns>
    Public Shared Function read_NumbTag(ByVal channel As String, ByVal hex_syscode As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            ' No data bytes follow the 00.00 trailer, so the fixed part is 9.
            Dim Size As Integer = get_HexSize(hex_syscode) + 9
            srcmd.command = ".00." & Size.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".4E.54.00.00"
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' Tag cannot be sensed for a period of IDLETIME. If IDLETIME is set, the number of tags that fail to conform to Immunity Field Access (unselected or immune tags) can become fixed at low power.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used10</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <param name="hex_NT">Number of tags '0': Measure all tags; but if the set number of tags is 0x100 in the Single tag, measure 256 tags. '1' ~ '255': Set the number of tags. [Default: 0] This describes the condition that 3 tags would be measured.</param>
    ''' <returns></returns>
    Public Shared Function write_NumbTag(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_NT As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            Dim Size As Integer = get_HexSize(hex_syscode) + 10
            srcmd.command = ".00." & Size.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".4E.54.00.01" & hex_NT
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' A tag is sensed even in the Immunity Field or Filter. A tag is NOT sensed if it has been sensed once previously for a period of TAGIDLETIME.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used10</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <returns></returns>
    Public Shared Function read_sensing_mode(ByVal channel As String, ByVal hex_syscode As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            Dim Size As Integer = get_HexSize(hex_syscode) + 9
            srcmd.command = ".00." & Size.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".53.4D.00.00"
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' A tag is sensed even within the time of TAGIDLETIME since the tag has been sensed once previously for a period of TAGIDLETIME.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used10</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <param name="hex_idletime_ms">The time interval between readings (Unit: ms) HEX [01 to FF] This describes the condition that the time interval would be set to 0xFF(255ms).</param>
    ''' <returns></returns>
    Public Shared Function write_sensing_mode(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_idletime_ms As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            ' Size is 11 here, two above the reads that carry no data, which matches the 00.02
            ' length field. Keep the constant and that field in step if the payload changes.
            Dim Size As Integer = get_HexSize(hex_syscode) + 11
            srcmd.command = ".00." & Size.ToString("X2") & ".BF" & get_channel(channel) & ".00" & hex_syscode & ".53.4D.00.02." & hex_idletime_ms
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' 35-5-2 Measuring Reflection Intensity Controller measures reflection intensity of the carrier wave. (basic range setting: 0 to 63) Measure reflection intensity from the tag(s) in the response range 
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used10</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <returns></returns>
    Public Shared Function read_measure_reflection(ByVal channel As String, ByVal hex_syscode As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            Dim Size As Integer = get_HexSize(hex_syscode) + 9
            srcmd.command = ".00." & Size.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".4D.46.00.00"
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' 36-2-1 Reading antenna status Controller monitors antenna’s status embedded in a reader module for errors. Any error that has occured is memorized as an antenna status and the following steps will be executed. When multiple errors have been occuring, antenna status will contain all past error status. The method is as follows: '0': Antenna OK The monitored antenna status is normal. When an error has occured at least once before, the value will not be normal. '1': Antenna NG 1 The monitored antenna status is normal. When an error has occured at least once before, the value will not be normal. '2': Antenna NG 2 The monitored antenna status is normal. When an error has occured at least once before, the value will not be normal. '3': Antenna NG 3 The mornitored antenna status is normal. When an error has occured at least once before, the value will not be normal
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used10</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <returns></returns>
    Public Shared Function read_more_information(ByVal channel As String, ByVal hex_syscode As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            ' This .BE read still carries one data byte (01) after its 00.01 length field, so
            ' Size uses 10 like the one-byte writes rather than 9.
            Dim Size As Integer = get_HexSize(hex_syscode) + 10
            srcmd.command = ".00." & Size.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".4D.44.00.01.01"
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' 46-6-1 Reading the Filter List In Filtering, the status of a filter list that is or was – by an instruction from a program – embedded inside the controller’s filter memory will be sent.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <param name="hex_filternumber">Range of filtered tags (HEX format) [Filter 1 this describes the condition that the filter number would be set to 01]</param>
    ''' <returns></returns>
    Public Shared Function read_filterlist(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_filternumber As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            ' Callers number filters from 01, while the reader numbers them from 00 (Filter 1
            ' is 00). Values other than 01 to 03 are sent as typed, so "00" also reaches the
            ' reader as 00 and "04" is not remapped.
            Select Case hex_filternumber
                Case "01"
                    hex_filternumber = "00"
                Case "02"
                    hex_filternumber = "01"
                Case "03"
                    hex_filternumber = "02"
            End Select
            Dim Size As Integer = get_HexSize(hex_syscode) + 10
            srcmd.command = ".00." & Size.ToString("X2") & ".BE" & get_channel(channel) & ".00" & hex_syscode & ".46.4C.00.01." & hex_filternumber
            srcmd.success = CType(Send(srcmd.command), sendstatus)
        Else
            MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' 46-7 Writing Filter Mode
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <param name="hex_filtermode">Applicable Filter(s) (HEX format) 00: Filter Numbers 1 to 3, each effective 01: Filter Numbers 1 to 3, all in effect 02: No filters </param>
    ''' <returns></returns>
    Public Shared Function set_filtermode(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_filtermode As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            If hex_filtermode <> "" Then
                ' hex_syscode is required here and feeds Size, but it does not appear in the
                ' .CB command. Only the channel and the filter mode are sent.
                Dim Size As Integer = get_HexSize(hex_syscode) + 4
                srcmd.command = ".00." & Size.ToString("X2") & ".CB" & get_channel(channel) & "." & hex_filtermode
                srcmd.success = CType(Send(srcmd.command), sendstatus)
            Else
                MessageBox.Show("Please enter a Filter Mode!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                srcmd.success = sendstatus.lack_of_input
                Return srcmd
            End If
        Else
            MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' 46-6-2 Writing a Filter
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used according to the setting.</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <param name="hex_filternum">Target filter number (Format: HEX) (Filter 1:00, Filter 2:01, Filter 3:02)</param>
    ''' <param name="bin_bank">Setting the Filter Bank Selects the Filter bank in object memory (Format: BINARY) [00: FILTERBANK (Filtering tags according to the filter bank selected. 01: EPCBANK (Filtering tags according to the EPC bank.]</param>
    ''' <param name="bin_negation">Negation (Format: BINARY) [0: Positive condition 1: Negative condition] The default setting is “0” (positive, in effect). EPC is the target object of negation. The mask data and control bit are normalized.</param>
    ''' <param name="bin_logic">Filter Logic (Format: BINARY) 0: Outputs [True] when positive/negative conditions are matched, [False] when they are not. 1: Outputs [True] when positive/negative conditions are not matched, [False] when they are. The default setting is “0” (positive, in effect).</param>
    ''' <param name="bin_trunction">(Format: BINARY) [0: No Truncation] [1: Truncation Mode] After Filtering, when Immunity Field is enabled and a tag is responding, the format of EPC code will be modified to...</param>
    ''' <param name="maskdata">Mask Data (Format: binary)</param>
    ''' <returns></returns>
    Public Shared Function set_filter(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_filternum As String, ByVal bin_bank As String, ByVal bin_negation As String, ByVal bin_logic As String, ByVal bin_trunction As String, ByVal maskdata As String)
        ' The control byte is eight bits: three zero bits, then the two-character bank, then
        ' one character each for negation, logic and truncation. For example, bank 01 with
        ' negation 0, logic 1 and truncation 0 gives 00001010, which is 10.
        Dim ctl_word_bin As String = "000" & bin_bank & bin_negation & bin_logic & bin_trunction
        ' This runs before any input check, so the binary conversion sees the flags even when
        ' the call later ends with lack_of_input.
        Dim ctl_word As String = get_Dec2Hex2(CStr(BinToDec(ctl_word_bin)))
        ' A single hex digit is padded so the control byte stays two characters wide. For
        ' example, 10 becomes 0A.
        If Len(ctl_word) < 2 Then
            ctl_word = "0" & ctl_word
        End If
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            If hex_filternum <> "" Then
                If maskdata <> "" Then
                    Dim Result_maskdata As String = maskdata.Replace(".", "")
                    ' The mask byte count is half its hex characters after dots are removed.
                    ' For example, "AA.BB" gives 4 characters, 2 bytes and 16 bits. CInt
                    ' rounds a half to even, so 5 characters count as 2 bytes and 7 count as
                    ' 4.
                    Dim bytelen_maskdata As Integer = CInt(Len(Result_maskdata) / 2)
                    Dim bitlen_maskdata As String = get_Dec2Hex2(CStr(Len(Result_maskdata) * 4))
                    bitlen_maskdata = bitlen_maskdata.Replace(".", "")
                    Dim Size As Integer = get_HexSize(hex_syscode) + 9 + bytelen_maskdata
                    ' Only the exact string "01" selects the .00.10 field. Any other bank
                    ' value, including "1" or an empty string, takes .00.00.
                    If bin_bank = "01" Then
                        srcmd.command = ".00." & Size.ToString("X2") & ".CA" & get_channel(channel) & "." & hex_filternum & ctl_word & ".00.10." & bitlen_maskdata & ".00." & maskdata
                    Else
                        srcmd.command = ".00." & Size.ToString("X2") & ".CA" & get_channel(channel) & "." & hex_filternum & ctl_word & ".00.00." & bitlen_maskdata & ".00." & maskdata
                    End If
                    srcmd.success = CType(Send(srcmd.command), sendstatus)
                Else
                    MessageBox.Show("Please enter Mask-Data!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    srcmd.success = sendstatus.lack_of_input
                End If
            Else
                MessageBox.Show("Please enter a Filter Number!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                srcmd.success = sendstatus.lack_of_input
                Return srcmd
            End If
        Else
            MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function

    ''' <summary>
    ''' In order to write specialfixed EPC data, set PC word upstream of the EPC data, such as the PC word be acted as Control Word.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used.</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <param name="hex_specialfix">False PC word (Format: HEX)</param>
    ''' <returns></returns>
    Public Shared Function single_write_specialfixcode(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_specialfix As String)
        Dim specialfix As String = hex_specialfix.Replace(".", "")
        Dim srcmd As New sendcommand
        ' Dots are removed before measuring, so the length counts only hex characters, and
        ' four characters make one 16-bit word. An empty EPC passes this test and is rejected
        ' further down.
        If Len(specialfix) Mod 4 = 0 Then
            ' Convert the EPC length to 16-bit words. For example, 24 hex characters are 96
            ' bits, so Math.Ceiling(24 * 4 / 16) gives 6. The Mod 4 check above makes this
            ' division exact.
            specialfix = dec2bin(CLng(Math.Ceiling(Len(specialfix) * 4 / 16)))
            ' Pad to five bits and append three zero bits, so the word count fills the top
            ' five bits of one byte. For example, 6 becomes 00110, then 00110000, which is 48,
            ' and Hex gives "30". PadLeft never shortens a string, so a word count above 31
            ' produces more than eight bits.
            Dim true_PCWORD As String = specialfix.PadLeft(5, "0"c)
            true_PCWORD = true_PCWORD & "000"
            true_PCWORD = Hex(BinToDec(true_PCWORD))
            If Len(true_PCWORD) < 2 Then
                true_PCWORD = "0" & true_PCWORD
            End If
            srcmd.command = ""
            If IsNumeric(channel) = False Then
                MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                srcmd.success = sendstatus.lack_of_input
                Return srcmd
            End If
            If hex_syscode <> "" Then
                If hex_specialfix <> "" Then
                    Dim Size As Integer = get_HexSize(hex_syscode) + 7 + (Len(hex_specialfix.Replace(".", "")) / 2)
                    ' The command already puts a dot before the EPC, so a leading dot in the
                    ' input is removed to avoid an empty field. Size is taken before this
                    ' step, but it counts with dots removed and is not affected.
                    If hex_specialfix.StartsWith(".") Then
                        hex_specialfix = hex_specialfix.Remove(0, 1)
                    End If
                    ' The byte after .0D is the EPC byte count plus 2 for the PC word, written
                    ' without padding. For example, a 12-byte EPC gives Hex(14) = "E". The
                    ' computed PC byte is followed by .00, so a 96-bit EPC sends its PC word
                    ' as 30.00.
                    srcmd.command = ".00." & Size.ToString("X2") & ".0D." & Hex((Len(hex_specialfix.Replace(".", "")) / 2) + 2) & get_channel_X(channel) & ".00.00." & true_PCWORD & ".00." & hex_specialfix
                    srcmd.success = CType(Send(srcmd.command), sendstatus)
                Else
                    MessageBox.Show("Please enter EPC!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    srcmd.success = sendstatus.lack_of_input
                    Return srcmd
                End If
            Else
                MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                srcmd.success = sendstatus.lack_of_input
                Return srcmd
            End If
            Return srcmd
        Else
            MessageBox.Show("The data length must be a whole number multiple of 2 bytes [EPC Gen 2 (ISO/IEC 18000-63)]", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
    End Function

    ''' <summary>
    ''' In order to write specialfixed EPC data, set PC word upstream of the EPC data, such as the PC word be acted as Control Word.
    ''' </summary>
    ''' <param name="channel">The number of antennas (channel) to be used.</param>
    ''' <param name="hex_syscode">Target tags’ system codes</param>
    ''' <param name="hex_true_PCWord">True PC Word (Format: HEX) This describes the condition that the data would be set to 0x1800. calculate by Mfg's software to PC word</param>
    ''' <param name="hex_specialfix">False PC word (Format: HEX)</param>
    ''' <returns></returns>
    Public Shared Function single_write_specialfixcodeFAKE(ByVal channel As String, ByVal hex_syscode As String, ByVal hex_true_PCWord As String, ByVal hex_specialfix As String)
        Dim srcmd As New sendcommand
        srcmd.command = ""
        If IsNumeric(channel) = False Then
            MessageBox.Show("Please enter a channel!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        If hex_syscode <> "" Then
            If hex_specialfix <> "" Then
                ' Unlike single_write_specialfixcode, this method makes no whole-word length
                ' check. The PC word is taken as typed rather than computed from the EPC
                ' length.
                Dim Size As Integer = get_HexSize(hex_syscode) + 7 + (Len(hex_specialfix.Replace(".", "")) / 2)
                If hex_specialfix.StartsWith(".") Then
                    hex_specialfix = hex_specialfix.Remove(0, 1)
                End If
                ' hex_true_PCWord is inserted as typed between .00.00 and .00, in the slot
                ' that holds the computed PC byte in single_write_specialfixcode.
                srcmd.command = ".00." & Size.ToString("X2") & ".0D." & Hex((Len(hex_specialfix.Replace(".", "")) / 2) + 2) & get_channel_X(channel) & ".00.00." & hex_true_PCWord & ".00." & hex_specialfix
                srcmd.success = CType(Send(srcmd.command), sendstatus)
            Else
                MessageBox.Show("Please enter EPC!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                srcmd.success = sendstatus.lack_of_input
                Return srcmd
            End If
        Else
            MessageBox.Show("Please enter a system Code!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            srcmd.success = sendstatus.lack_of_input
            Return srcmd
        End If
        Return srcmd
    End Function
#End Region

End Class
