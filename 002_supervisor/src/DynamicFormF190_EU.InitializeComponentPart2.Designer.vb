Partial Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'rbwriteMemb
        '
        Me.rbwriteMemb.Size = New System.Drawing.Size(70, 24)
        Me.rbwriteMemb.TabIndex = 41
        Me.rbwriteMemb.Text = "Write"
        Me.rbwriteMemb.UseVisualStyleBackColor = True
        '
        'rbreadMemb
        '
        Me.rbreadMemb.AutoSize = True
        Me.rbreadMemb.Checked = True
        Me.rbreadMemb.Location = New System.Drawing.Point(5, 27)
        Me.rbreadMemb.Margin = New System.Windows.Forms.Padding(4)
        Me.rbreadMemb.Name = "rbreadMemb"
        Me.rbreadMemb.Size = New System.Drawing.Size(69, 24)
        Me.rbreadMemb.TabIndex = 40
        Me.rbreadMemb.TabStop = True
        Me.rbreadMemb.Text = "Read"
        Me.rbreadMemb.UseVisualStyleBackColor = True
        '
        'lnkMemoryBnk
        '
        Me.lnkMemoryBnk.Location = New System.Drawing.Point(172, 54)
        Me.lnkMemoryBnk.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkMemoryBnk.Name = "lnkMemoryBnk"
        Me.lnkMemoryBnk.Size = New System.Drawing.Size(199, 31)
        Me.lnkMemoryBnk.TabIndex = 39
        Me.lnkMemoryBnk.TabStop = True
        Me.lnkMemoryBnk.Text = "Memory Bank"
        '
        'cmbmemb
        '
        Me.cmbmemb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmemb.FormattingEnabled = True
        Me.cmbmemb.Location = New System.Drawing.Point(176, 22)
        Me.cmbmemb.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbmemb.Name = "cmbmemb"
        Me.cmbmemb.Size = New System.Drawing.Size(150, 28)
        Me.cmbmemb.TabIndex = 1
        '
        'gbxQVal
        '
        Me.gbxQVal.Controls.Add(Me.nudQW)
        Me.gbxQVal.Controls.Add(Me.lnkqVal)
        Me.gbxQVal.Controls.Add(Me.rbwriteqval)
        Me.gbxQVal.Controls.Add(Me.rbreadqval)
        Me.gbxQVal.Enabled = False
        Me.gbxQVal.Location = New System.Drawing.Point(276, 103)
        Me.gbxQVal.Name = "gbxQVal"
        Me.gbxQVal.Size = New System.Drawing.Size(560, 74)
        Me.gbxQVal.TabIndex = 42
        Me.gbxQVal.TabStop = False
        Me.gbxQVal.Text = "Q-Value"
        '
        'nudQW
        '
        Me.nudQW.Enabled = False
        Me.nudQW.Location = New System.Drawing.Point(178, 31)
        Me.nudQW.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudQW.Name = "nudQW"
        Me.nudQW.Size = New System.Drawing.Size(91, 26)
        Me.nudQW.TabIndex = 52
        Me.nudQW.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lnkqVal
        '
        Me.lnkqVal.Location = New System.Drawing.Point(283, 33)
        Me.lnkqVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkqVal.Name = "lnkqVal"
        Me.lnkqVal.Size = New System.Drawing.Size(158, 31)
        Me.lnkqVal.TabIndex = 41
        Me.lnkqVal.TabStop = True
        Me.lnkqVal.Text = "Q-Value"
        '
        'rbwriteqval
        '
        Me.rbwriteqval.AutoSize = True
        Me.rbwriteqval.Enabled = False
        Me.rbwriteqval.Location = New System.Drawing.Point(92, 31)
        Me.rbwriteqval.Margin = New System.Windows.Forms.Padding(4)
        Me.rbwriteqval.Name = "rbwriteqval"
        Me.rbwriteqval.Size = New System.Drawing.Size(70, 24)
        Me.rbwriteqval.TabIndex = 11
        Me.rbwriteqval.Text = "Write"
        Me.rbwriteqval.UseVisualStyleBackColor = True
        '
        'rbreadqval
        '
        Me.rbreadqval.AutoSize = True
        Me.rbreadqval.Checked = True
        Me.rbreadqval.Location = New System.Drawing.Point(9, 31)
        Me.rbreadqval.Margin = New System.Windows.Forms.Padding(4)
        Me.rbreadqval.Name = "rbreadqval"
        Me.rbreadqval.Size = New System.Drawing.Size(69, 24)
        Me.rbreadqval.TabIndex = 10
        Me.rbreadqval.TabStop = True
        Me.rbreadqval.Text = "Read"
        Me.rbreadqval.UseVisualStyleBackColor = True
        '
        'gbxaTransponder
        '
        Me.gbxaTransponder.Controls.Add(Me.rbMD)
        Me.gbxaTransponder.Controls.Add(Me.rbNumbTag)
        Me.gbxaTransponder.Controls.Add(Me.rbmemb)
        Me.gbxaTransponder.Controls.Add(Me.rbqval)
        Me.gbxaTransponder.Controls.Add(Me.rbctag)
        Me.gbxaTransponder.Enabled = False
        Me.gbxaTransponder.Location = New System.Drawing.Point(24, 44)
        Me.gbxaTransponder.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxaTransponder.Name = "gbxaTransponder"
        Me.gbxaTransponder.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxaTransponder.Size = New System.Drawing.Size(211, 172)
        Me.gbxaTransponder.TabIndex = 9
        Me.gbxaTransponder.TabStop = False
        Me.gbxaTransponder.Text = "Select operation"
        '
        'rbMD
        '
        Me.rbMD.AutoSize = True
        Me.rbMD.Enabled = False
        Me.rbMD.Location = New System.Drawing.Point(14, 140)
        Me.rbMD.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMD.Name = "rbMD"
        Me.rbMD.Size = New System.Drawing.Size(199, 24)
        Me.rbMD.TabIndex = 7
        Me.rbMD.Text = "More Information - MD"
        Me.tipOne.SetToolTip(Me.rbMD, "This parameter allows you to retrieve information about the last successful tag. Only available in singleframe protoc" & _
        "ol.")
        Me.rbMD.UseVisualStyleBackColor = True
        '
        'rbNumbTag
        '
        Me.rbNumbTag.AutoSize = True
        Me.rbNumbTag.Location = New System.Drawing.Point(14, 110)
        Me.rbNumbTag.Margin = New System.Windows.Forms.Padding(4)
        Me.rbNumbTag.Name = "rbNumbTag"
        Me.rbNumbTag.Size = New System.Drawing.Size(169, 24)
        Me.rbNumbTag.TabIndex = 6
        Me.rbNumbTag.Text = "Number Tags - NT"
        Me.tipOne.SetToolTip(Me.rbNumbTag, "Parameter NT specifies the number of tags in the measurement range that the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "read/write head se" & _
        "arches for.")
        Me.rbNumbTag.UseVisualStyleBackColor = True
        '
        'rbmemb
        '
        Me.rbmemb.AutoSize = True
        Me.rbmemb.Location = New System.Drawing.Point(12, 80)
        Me.rbmemb.Margin = New System.Windows.Forms.Padding(4)
        Me.rbmemb.Name = "rbmemb"
        Me.rbmemb.Size = New System.Drawing.Size(175, 24)
        Me.rbmemb.TabIndex = 5
        Me.rbmemb.Text = "Memory Bank - MB"
        Me.tipOne.SetToolTip(Me.rbmemb, "This parameter specifies the bank accessed by the read/write commands.")
        Me.rbmemb.UseVisualStyleBackColor = True
        '
        'rbqval
        '
        Me.rbqval.AutoSize = True
        Me.rbqval.Location = New System.Drawing.Point(14, 51)
        Me.rbqval.Margin = New System.Windows.Forms.Padding(4)
        Me.rbqval.Name = "rbqval"
        Me.rbqval.Size = New System.Drawing.Size(146, 24)
        Me.rbqval.TabIndex = 4
        Me.rbqval.Text = "Q - Value - QW"
        Me.tipOne.SetToolTip(Me.rbqval, "QW defines the Q value used for anticollision. The number of time slots is defin" & _
        "ed as 2^Q.")
        Me.rbqval.UseVisualStyleBackColor = True
        '
        'rbctag
        '
        Me.rbctag.AutoSize = True
        Me.rbctag.Location = New System.Drawing.Point(14, 22)
        Me.rbctag.Margin = New System.Windows.Forms.Padding(4)
        Me.rbctag.Name = "rbctag"
        Me.rbctag.Size = New System.Drawing.Size(153, 24)
        Me.rbctag.TabIndex = 3
        Me.rbctag.Text = "Change tag - CT"
        Me.tipOne.SetToolTip(Me.rbctag, "This command defines the tag type used for the read/write head on the relevant c" & _
        "hannel.")
        Me.rbctag.UseVisualStyleBackColor = True
        '
        'cmdCTag
        '
        Me.cmdCTag.Enabled = False
        Me.cmdCTag.Location = New System.Drawing.Point(874, 154)
        Me.cmdCTag.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCTag.Name = "cmdCTag"
        Me.cmdCTag.Size = New System.Drawing.Size(144, 84)
        Me.cmdCTag.TabIndex = 6
        Me.cmdCTag.Text = "Transmit"
        Me.cmdCTag.UseVisualStyleBackColor = True
        '
        'gbxCTag
        '
        Me.gbxCTag.Controls.Add(Me.mtbCTag)
        Me.gbxCTag.Controls.Add(Me.chkCTManual)
        Me.gbxCTag.Controls.Add(Me.Label8)
        Me.gbxCTag.Controls.Add(Me.cmbTags)
        Me.gbxCTag.Enabled = False
        Me.gbxCTag.Location = New System.Drawing.Point(276, 10)
        Me.gbxCTag.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxCTag.Name = "gbxCTag"
        Me.gbxCTag.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxCTag.Size = New System.Drawing.Size(561, 86)
        Me.gbxCTag.TabIndex = 1
        Me.gbxCTag.TabStop = False
        Me.gbxCTag.Text = "Change Tag - CT"
        '
        'mtbCTag
        '
        Me.mtbCTag.Enabled = False
        Me.mtbCTag.HidePromptOnLeave = True
        Me.mtbCTag.Location = New System.Drawing.Point(449, 44)
        Me.mtbCTag.Margin = New System.Windows.Forms.Padding(4)
        Me.mtbCTag.Mask = "00"
        Me.mtbCTag.Name = "mtbCTag"
        Me.mtbCTag.PromptChar = Global.Microsoft.VisualBasic.ChrW(120)
        Me.mtbCTag.Size = New System.Drawing.Size(99, 26)
        Me.mtbCTag.TabIndex = 4
        Me.mtbCTag.TabStop = False
        '
        'chkCTManual
        '
        Me.chkCTManual.AutoSize = True
        Me.chkCTManual.Location = New System.Drawing.Point(230, 46)
        Me.chkCTManual.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTManual.Name = "chkCTManual"
        Me.chkCTManual.Size = New System.Drawing.Size(211, 24)
        Me.chkCTManual.TabIndex = 2
        Me.chkCTManual.TabStop = False
        Me.chkCTManual.Text = "Enter tag type manually:"
        Me.chkCTManual.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 20)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(155, 20)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Select transponder:"
        '
        'cmbTags
        '
        Me.cmbTags.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTags.FormattingEnabled = True
        Me.cmbTags.Location = New System.Drawing.Point(35, 44)
        Me.cmbTags.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTags.Name = "cmbTags"
        Me.cmbTags.Size = New System.Drawing.Size(150, 28)
        Me.cmbTags.TabIndex = 0
        Me.cmbTags.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label64)
        Me.TabPage3.Controls.Add(Me.txtcurrentBank)
        Me.TabPage3.Controls.Add(Me.chkData2ASCII)
        Me.TabPage3.Controls.Add(Me.cmdDisFilt)
        Me.TabPage3.Controls.Add(Me.cmdQuit)
        Me.TabPage3.Controls.Add(Me.cmdReadWrite)
        Me.TabPage3.Controls.Add(Me.gbxWTag)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.ListViewTID)
        Me.TabPage3.Controls.Add(Me.cmbReadWrite)
        Me.TabPage3.Controls.Add(Me.gbxaReadWrite)
        Me.TabPage3.Controls.Add(Me.lvEPC)
        Me.TabPage3.Controls.Add(Me.cmdRSSI)
        Me.TabPage3.Controls.Add(Me.bnClearList)
        Me.TabPage3.Controls.Add(Me.bnSaveList)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Read/Write Data"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkData2ASCII
        '
        Me.chkData2ASCII.AutoSize = True
        Me.chkData2ASCII.Enabled = False
        Me.chkData2ASCII.Location = New System.Drawing.Point(1092, 420)
        Me.chkData2ASCII.Margin = New System.Windows.Forms.Padding(4)
        Me.chkData2ASCII.Name = "chkData2ASCII"
        Me.chkData2ASCII.Size = New System.Drawing.Size(193, 24)
        Me.chkData2ASCII.TabIndex = 24
        Me.chkData2ASCII.Text = "Display Data in ASCII"
        Me.tipOne.SetToolTip(Me.chkData2ASCII, "$ symbolizes following hex-value")
        Me.chkData2ASCII.UseVisualStyleBackColor = True
        '
        'cmdDisFilt
        '
        Me.cmdDisFilt.Location = New System.Drawing.Point(894, 395)
        Me.cmdDisFilt.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDisFilt.Name = "cmdDisFilt"
        Me.cmdDisFilt.Size = New System.Drawing.Size(156, 49)
        Me.cmdDisFilt.TabIndex = 17
        Me.cmdDisFilt.Text = "Disable filter"
        Me.tipOne.SetToolTip(Me.cmdDisFilt, "Turn of possible active filter.")
        Me.cmdDisFilt.UseVisualStyleBackColor = True
        Me.cmdDisFilt.Visible = False
        '
        'cmdQuit
        '
        Me.cmdQuit.Enabled = False
        Me.cmdQuit.Location = New System.Drawing.Point(736, 181)
        Me.cmdQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(150, 35)
        Me.cmdQuit.TabIndex = 9
        Me.cmdQuit.TabStop = False
        Me.cmdQuit.Text = "Quit operation"
        Me.tipOne.SetToolTip(Me.cmdQuit, "The command running on this channel is interrupted.")
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'cmdReadWrite
        '
        Me.cmdReadWrite.Enabled = False
        Me.cmdReadWrite.Location = New System.Drawing.Point(736, 74)
        Me.cmdReadWrite.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdReadWrite.Name = "cmdReadWrite"
        Me.cmdReadWrite.Size = New System.Drawing.Size(150, 92)
        Me.cmdReadWrite.TabIndex = 8
        Me.cmdReadWrite.TabStop = False
        Me.cmdReadWrite.Text = "Transmit"
        Me.cmdReadWrite.UseVisualStyleBackColor = True
        '
        'gbxWTag
        '
        Me.gbxWTag.Controls.Add(Me.chk16Bit)
        Me.gbxWTag.Controls.Add(Me.txtWordAddr)
        Me.gbxWTag.Controls.Add(Me.chkWHex)
        Me.gbxWTag.Controls.Add(Me.chkWAscii)
        Me.gbxWTag.Controls.Add(Me.cmbNmbrWords)
        Me.gbxWTag.Controls.Add(Me.Label13)
        Me.gbxWTag.Controls.Add(Me.Label12)
        Me.gbxWTag.Controls.Add(Me.Label11)
        Me.gbxWTag.Controls.Add(Me.txtWData)
        Me.gbxWTag.Enabled = False
        Me.gbxWTag.Location = New System.Drawing.Point(244, 65)
        Me.gbxWTag.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxWTag.Name = "gbxWTag"
        Me.gbxWTag.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxWTag.Size = New System.Drawing.Size(468, 151)
        Me.gbxWTag.TabIndex = 7
        Me.gbxWTag.TabStop = False
        Me.gbxWTag.Text = "Adjustment"
        '
        'chk16Bit
        '
        Me.chk16Bit.AutoSize = True
        Me.chk16Bit.Location = New System.Drawing.Point(146, 54)
        Me.chk16Bit.Margin = New System.Windows.Forms.Padding(4)
        Me.chk16Bit.Name = "chk16Bit"
        Me.chk16Bit.Size = New System.Drawing.Size(163, 24)
        Me.chk16Bit.TabIndex = 29
        Me.chk16Bit.Text = "16-Bit commands"
        Me.chk16Bit.UseVisualStyleBackColor = True
        '
        'txtWordAddr
        '
        Me.txtWordAddr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWordAddr.Location = New System.Drawing.Point(326, 54)
        Me.txtWordAddr.MaxLength = 2
        Me.txtWordAddr.Name = "txtWordAddr"
        Me.txtWordAddr.Size = New System.Drawing.Size(100, 26)
        Me.txtWordAddr.TabIndex = 25
        Me.txtWordAddr.Text = "00"
        Me.tipOne.SetToolTip(Me.txtWordAddr, "Enter start-address (decimal)")
        '
        'chkWHex
        '
        Me.chkWHex.AutoSize = True
        Me.chkWHex.Enabled = False
        Me.chkWHex.Location = New System.Drawing.Point(252, 86)
        Me.chkWHex.Margin = New System.Windows.Forms.Padding(4)
        Me.chkWHex.Name = "chkWHex"
        Me.chkWHex.Size = New System.Drawing.Size(61, 24)
        Me.chkWHex.TabIndex = 14
        Me.chkWHex.Text = "Hex"
        Me.chkWHex.UseVisualStyleBackColor = True
        '
        'chkWAscii
        '
        Me.chkWAscii.AutoSize = True
        Me.chkWAscii.Enabled = False
        Me.chkWAscii.Location = New System.Drawing.Point(146, 86)
        Me.chkWAscii.Margin = New System.Windows.Forms.Padding(4)
        Me.chkWAscii.Name = "chkWAscii"
        Me.chkWAscii.Size = New System.Drawing.Size(73, 24)
        Me.chkWAscii.TabIndex = 13
        Me.chkWAscii.Text = "ASCII"
        Me.chkWAscii.UseVisualStyleBackColor = True
        '
        'cmbNmbrWords
        '
        Me.cmbNmbrWords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNmbrWords.Enabled = False
        Me.cmbNmbrWords.FormattingEnabled = True
        Me.cmbNmbrWords.Location = New System.Drawing.Point(24, 52)
        Me.cmbNmbrWords.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbNmbrWords.Name = "cmbNmbrWords"
        Me.cmbNmbrWords.Size = New System.Drawing.Size(114, 28)
        Me.cmbNmbrWords.TabIndex = 10
        Me.cmbNmbrWords.TabStop = False
        Me.tipOne.SetToolTip(Me.cmbNmbrWords, "Select how much double-words you want to read out. Beginning from entered Wordadd" & _
        "ress.")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 88)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 20)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Data:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(322, 29)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 20)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Wordaddress:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 29)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(211, 20)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Number of blocks (4-Byte):"
        '
        'txtWData
        '
        Me.txtWData.Enabled = False
        Me.txtWData.Location = New System.Drawing.Point(24, 112)
        Me.txtWData.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWData.Name = "txtWData"
        Me.txtWData.Size = New System.Drawing.Size(435, 26)
        Me.txtWData.TabIndex = 5
        Me.txtWData.TabStop = False
        Me.tipOne.SetToolTip(Me.txtWData, "Enter Data in ASCII or Hexadecimal." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E.g AsCII.: Tag123" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E.g. Hex: AA.BB.1" & _
        "1.22")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(240, 8)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(145, 20)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Choose operation:"
        '
        'ListViewTID
        '
        Me.ListViewTID.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListViewTID.Enabled = False
        Me.ListViewTID.FullRowSelect = True
        Me.ListViewTID.Location = New System.Drawing.Point(894, 8)
        Me.ListViewTID.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewTID.MultiSelect = False
        Me.ListViewTID.Name = "ListViewTID"
        Me.ListViewTID.Size = New System.Drawing.Size(577, 225)
        Me.ListViewTID.TabIndex = 12
        Me.ListViewTID.UseCompatibleStateImageBehavior = False
        Me.ListViewTID.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Tag = "Cycle"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Tag = "Date"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Tag = "Code"
        '
        'cmbReadWrite
        '
        Me.cmbReadWrite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadWrite.Enabled = False
        Me.cmbReadWrite.FormattingEnabled = True
        Me.cmbReadWrite.Location = New System.Drawing.Point(244, 31)
        Me.cmbReadWrite.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbReadWrite.Name = "cmbReadWrite"
        Me.cmbReadWrite.Size = New System.Drawing.Size(296, 28)
        Me.cmbReadWrite.TabIndex = 2
        Me.cmbReadWrite.TabStop = False
        Me.tipOne.SetToolTip(Me.cmbReadWrite, "Single: The R/W head makes only one attempt to read/write." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enhanced: The R/W head" & _
        " repeatedly attempts to read/write until successful.")
        '
        'gbxaReadWrite
        '
        Me.gbxaReadWrite.Controls.Add(Me.optWords)
        Me.gbxaReadWrite.Controls.Add(Me.optSFix)
        Me.gbxaReadWrite.Controls.Add(Me.optFix)
        Me.gbxaReadWrite.Enabled = False
        Me.gbxaReadWrite.Location = New System.Drawing.Point(11, 79)
        Me.gbxaReadWrite.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxaReadWrite.Name = "gbxaReadWrite"
        Me.gbxaReadWrite.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxaReadWrite.Size = New System.Drawing.Size(201, 126)
        Me.gbxaReadWrite.TabIndex = 1
        Me.gbxaReadWrite.TabStop = False
        Me.gbxaReadWrite.Text = "Select operation:"
        '
        'optWords
        '
        Me.optWords.AutoSize = True
        Me.optWords.Location = New System.Drawing.Point(18, 89)
        Me.optWords.Margin = New System.Windows.Forms.Padding(4)
        Me.optWords.Name = "optWords"
        Me.optWords.Size = New System.Drawing.Size(131, 24)
        Me.optWords.TabIndex = 2
        Me.optWords.Text = "User Memory"
        Me.tipOne.SetToolTip(Me.optWords, "The R/W head makes an operation to read <Number of Words> 32-bit words from the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "address <WordAddr" & _
        ">.")
        Me.optWords.UseVisualStyleBackColor = True
        '
        'optSFix
        '
        Me.optSFix.AutoSize = True
        Me.optSFix.Location = New System.Drawing.Point(19, 60)
        Me.optSFix.Margin = New System.Windows.Forms.Padding(4)
        Me.optSFix.Name = "optSFix"
        Me.optSFix.Size = New System.Drawing.Size(107, 24)
        Me.optSFix.TabIndex = 1
        Me.optSFix.Text = "EPC Bank"
        Me.tipOne.SetToolTip(Me.optSFix, "This operation attempts to read/write a UII/EPC code from tags according to EPC " & _
        "Gen 2 (ISO/IEC 18000-63).")
        Me.optSFix.UseVisualStyleBackColor = True
        '
        'optFix
        '
        Me.optFix.AutoSize = True
        Me.optFix.Location = New System.Drawing.Point(19, 31)
        Me.optFix.Margin = New System.Windows.Forms.Padding(4)
        Me.optFix.Name = "optFix"
        Me.optFix.Size = New System.Drawing.Size(132, 24)
        Me.optFix.TabIndex = 0
        Me.optFix.Text = "Fixcode (TID)"
        Me.tipOne.SetToolTip(Me.optFix, "The R/W head makes an operation on read only codes (TID).")
        Me.optFix.UseVisualStyleBackColor = True
        '
        'lvEPC
        '
        Me.lvEPC.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader1, Me.ColumnHeader3})
        Me.lvEPC.Enabled = False
        Me.lvEPC.FullRowSelect = True
        Me.lvEPC.Location = New System.Drawing.Point(10, 224)
        Me.lvEPC.Margin = New System.Windows.Forms.Padding(4)
        Me.lvEPC.MultiSelect = False
        Me.lvEPC.Name = "lvEPC"
        Me.lvEPC.Size = New System.Drawing.Size(878, 220)
        Me.lvEPC.TabIndex = 1
        Me.lvEPC.UseCompatibleStateImageBehavior = False
        Me.lvEPC.View = System.Windows.Forms.View.Details
        Me.lvEPC.Visible = False
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Tag = "Cycle"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Tag = "Date"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Tag = "Code"
        '
        'cmdRSSI
        '
        Me.cmdRSSI.Location = New System.Drawing.Point(1224, 241)
        Me.cmdRSSI.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRSSI.Name = "cmdRSSI"
        Me.cmdRSSI.Size = New System.Drawing.Size(156, 49)
        Me.cmdRSSI.TabIndex = 14
        Me.cmdRSSI.Text = "Initialize RSSI"
        Me.tipOne.SetToolTip(Me.cmdRSSI, "Selected tag is used for RSSI analysis." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Select tag from list first")
        Me.cmdRSSI.UseVisualStyleBackColor = True
        Me.cmdRSSI.Visible = False
        '
        'bnClearList
        '
        Me.bnClearList.Location = New System.Drawing.Point(896, 241)
        Me.bnClearList.Margin = New System.Windows.Forms.Padding(4)
        Me.bnClearList.Name = "bnClearList"
        Me.bnClearList.Size = New System.Drawing.Size(156, 49)
        Me.bnClearList.TabIndex = 11
        Me.bnClearList.Text = "Clear/Refresh"
        Me.tipOne.SetToolTip(Me.bnClearList, "Clear and refresh all EPC codes. Also delete Tag-Types.")
        Me.bnClearList.UseVisualStyleBackColor = True
        Me.bnClearList.Visible = False
        '
        'bnSaveList
        '
        Me.bnSaveList.Location = New System.Drawing.Point(1060, 241)
        Me.bnSaveList.Margin = New System.Windows.Forms.Padding(4)
        Me.bnSaveList.Name = "bnSaveList"
        Me.bnSaveList.Size = New System.Drawing.Size(156, 49)
        Me.bnSaveList.TabIndex = 9
        Me.bnSaveList.Text = "Save List"
        Me.tipOne.SetToolTip(Me.bnSaveList, "Save displayed EPC-List into Text-File.")
        Me.bnSaveList.UseVisualStyleBackColor = True
        Me.bnSaveList.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.gbxRegionCode)
        Me.TabPage4.Controls.Add(Me.gbxSensingMode)
        Me.TabPage4.Controls.Add(Me.gbxCDRM)
        Me.TabPage4.Controls.Add(Me.gbxReflection)
        Me.TabPage4.Controls.Add(Me.gbxEStatus5)
        Me.TabPage4.Controls.Add(Me.gbxTAllowed)
        Me.TabPage4.Controls.Add(Me.gbxaAntenna1)
        Me.TabPage4.Controls.Add(Me.cmdAntenna1)
        Me.TabPage4.Controls.Add(Me.gbxPTrans)
        Me.TabPage4.Controls.Add(Me.gbxAPolar)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Parameter -1-"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'gbxRegionCode
        '
        Me.gbxRegionCode.Controls.Add(Me.chkWRC)
        Me.gbxRegionCode.Controls.Add(Me.chkRRC)
        Me.gbxRegionCode.Controls.Add(Me.cmbRC)
        Me.gbxRegionCode.Controls.Add(Me.lnkRC)
        Me.gbxRegionCode.Controls.Add(Me.Label55)
        Me.gbxRegionCode.Enabled = False
        Me.gbxRegionCode.Location = New System.Drawing.Point(850, 258)
        Me.gbxRegionCode.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxRegionCode.Name = "gbxRegionCode"
        Me.gbxRegionCode.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxRegionCode.Size = New System.Drawing.Size(260, 162)
        Me.gbxRegionCode.TabIndex = 39
        Me.gbxRegionCode.TabStop = False
        Me.gbxRegionCode.Text = "Region Code"
        '
        'chkWRC
        '
        Me.chkWRC.AutoSize = True
        Me.chkWRC.Location = New System.Drawing.Point(13, 61)
        Me.chkWRC.Name = "chkWRC"
        Me.chkWRC.Size = New System.Drawing.Size(87, 24)
        Me.chkWRC.TabIndex = 42
        Me.chkWRC.Text = "Change"
        Me.chkWRC.UseVisualStyleBackColor = True
        '
        'chkRRC
        '
        Me.chkRRC.AutoSize = True
        Me.chkRRC.Checked = True
        Me.chkRRC.Location = New System.Drawing.Point(13, 32)
        Me.chkRRC.Name = "chkRRC"
        Me.chkRRC.Size = New System.Drawing.Size(69, 24)
        Me.chkRRC.TabIndex = 41
        Me.chkRRC.TabStop = True
        Me.chkRRC.Text = "Read"
        Me.chkRRC.UseVisualStyleBackColor = True
        '
        'cmbRC
        '
        Me.cmbRC.FormattingEnabled = True
        Me.cmbRC.Location = New System.Drawing.Point(13, 124)
        Me.cmbRC.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbRC.Name = "cmbRC"
        Me.cmbRC.Size = New System.Drawing.Size(211, 28)
        Me.cmbRC.TabIndex = 40
        '
        'lnkRC
        '
        Me.lnkRC.AutoSize = True
        Me.lnkRC.Location = New System.Drawing.Point(8, 101)
        Me.lnkRC.Name = "lnkRC"
        Me.lnkRC.Size = New System.Drawing.Size(107, 20)
        Me.lnkRC.TabIndex = 39
        Me.lnkRC.TabStop = True
        Me.lnkRC.Text = "Region code:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(89, 132)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(32, 20)
        Me.Label55.TabIndex = 18
        Me.Label55.Text = "ms"
        '
        'gbxSensingMode
        '
        Me.gbxSensingMode.Controls.Add(Me.nudSM)
        Me.gbxSensingMode.Controls.Add(Me.chkSSM)
        Me.gbxSensingMode.Controls.Add(Me.chkRSM)
        Me.gbxSensingMode.Controls.Add(Me.lnkHelp)
        Me.gbxSensingMode.Controls.Add(Me.Label22)
        Me.gbxSensingMode.Enabled = False
        Me.gbxSensingMode.Location = New System.Drawing.Point(690, 258)
        Me.gbxSensingMode.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxSensingMode.Name = "gbxSensingMode"
        Me.gbxSensingMode.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxSensingMode.Size = New System.Drawing.Size(149, 162)
        Me.gbxSensingMode.TabIndex = 38
        Me.gbxSensingMode.TabStop = False
        Me.gbxSensingMode.Text = "Sensing Mode"
        '
        'nudSM
        '
        Me.nudSM.Enabled = False
        Me.nudSM.Location = New System.Drawing.Point(12, 128)
        Me.nudSM.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudSM.Name = "nudSM"
        Me.nudSM.Size = New System.Drawing.Size(87, 26)
        Me.nudSM.TabIndex = 52
        '
        'chkSSM
        '
        Me.chkSSM.AutoSize = True
        Me.chkSSM.Location = New System.Drawing.Point(12, 60)
        Me.chkSSM.Name = "chkSSM"
        Me.chkSSM.Size = New System.Drawing.Size(87, 24)
        Me.chkSSM.TabIndex = 41
        Me.chkSSM.Text = "Change"
        Me.chkSSM.UseVisualStyleBackColor = True
        '
        'chkRSM
        '
        Me.chkRSM.AutoSize = True
        Me.chkRSM.Checked = True
        Me.chkRSM.Location = New System.Drawing.Point(12, 31)
        Me.chkRSM.Name = "chkRSM"
        Me.chkRSM.Size = New System.Drawing.Size(69, 24)
        Me.chkRSM.TabIndex = 40
        Me.chkRSM.TabStop = True
        Me.chkRSM.Text = "Read"
        Me.chkRSM.UseVisualStyleBackColor = True
        '
        'lnkHelp
        '
        Me.lnkHelp.AutoSize = True
        Me.lnkHelp.Location = New System.Drawing.Point(8, 101)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(122, 20)
        Me.lnkHelp.TabIndex = 39
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Enter idle time:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(100, 132)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 20)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "ms"
        '
        'gbxCDRM
        '
        Me.gbxCDRM.Controls.Add(Me.chkSCD)
        Me.gbxCDRM.Controls.Add(Me.chkRCD)
        Me.gbxCDRM.Controls.Add(Me.cmbDRM1)
        Me.gbxCDRM.Controls.Add(Me.cmbDRM4)
        Me.gbxCDRM.Controls.Add(Me.cmbDRM3)
        Me.gbxCDRM.Controls.Add(Me.cmbDRM2)
        Me.gbxCDRM.Controls.Add(Me.lnkDRMChannel)
        Me.gbxCDRM.Controls.Add(Me.lnkDRM)
        Me.gbxCDRM.Enabled = False
        Me.gbxCDRM.Location = New System.Drawing.Point(849, 121)
        Me.gbxCDRM.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxCDRM.Name = "gbxCDRM"
        Me.gbxCDRM.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxCDRM.Size = New System.Drawing.Size(624, 102)
        Me.gbxCDRM.TabIndex = 36
        Me.gbxCDRM.TabStop = False
        Me.gbxCDRM.Text = "Channel Dense Reader Mode - CD"
        '
        'chkSCD
        '
        Me.chkSCD.AutoSize = True
        Me.chkSCD.Location = New System.Drawing.Point(13, 55)
        Me.chkSCD.Name = "chkSCD"
        Me.chkSCD.Size = New System.Drawing.Size(87, 24)
        Me.chkSCD.TabIndex = 39
        Me.chkSCD.Text = "Change"
        Me.chkSCD.UseVisualStyleBackColor = True
        '
        'chkRCD
        '
        Me.chkRCD.AutoSize = True
        Me.chkRCD.Checked = True
        Me.chkRCD.Location = New System.Drawing.Point(13, 26)
        Me.chkRCD.Name = "chkRCD"
        Me.chkRCD.Size = New System.Drawing.Size(69, 24)
        Me.chkRCD.TabIndex = 38
        Me.chkRCD.TabStop = True
        Me.chkRCD.Text = "Read"
        Me.chkRCD.UseVisualStyleBackColor = True
        '
        'cmbDRM1
        '
        Me.cmbDRM1.Enabled = False
        Me.cmbDRM1.FormattingEnabled = True
        Me.cmbDRM1.Location = New System.Drawing.Point(354, 55)
        Me.cmbDRM1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDRM1.Name = "cmbDRM1"
        Me.cmbDRM1.Size = New System.Drawing.Size(60, 28)
        Me.cmbDRM1.TabIndex = 33
        '
        'cmbDRM4
        '
        Me.cmbDRM4.Enabled = False
        Me.cmbDRM4.FormattingEnabled = True
        Me.cmbDRM4.Location = New System.Drawing.Point(560, 55)
        Me.cmbDRM4.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDRM4.Name = "cmbDRM4"
        Me.cmbDRM4.Size = New System.Drawing.Size(60, 28)
        Me.cmbDRM4.TabIndex = 32
        '
        'cmbDRM3
        '
        Me.cmbDRM3.Enabled = False
        Me.cmbDRM3.FormattingEnabled = True
        Me.cmbDRM3.Location = New System.Drawing.Point(491, 55)
        Me.cmbDRM3.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDRM3.Name = "cmbDRM3"
        Me.cmbDRM3.Size = New System.Drawing.Size(60, 28)
        Me.cmbDRM3.TabIndex = 31
        '
        'cmbDRM2
        '
        Me.cmbDRM2.Enabled = False
        Me.cmbDRM2.FormattingEnabled = True
        Me.cmbDRM2.Location = New System.Drawing.Point(422, 55)
        Me.cmbDRM2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDRM2.Name = "cmbDRM2"
        Me.cmbDRM2.Size = New System.Drawing.Size(60, 28)
        Me.cmbDRM2.TabIndex = 30
        '
        'lnkDRMChannel
        '
        Me.lnkDRMChannel.AutoSize = True
        Me.lnkDRMChannel.Location = New System.Drawing.Point(185, 34)
        Me.lnkDRMChannel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDRMChannel.Name = "lnkDRMChannel"
        Me.lnkDRMChannel.Size = New System.Drawing.Size(306, 20)
        Me.lnkDRMChannel.TabIndex = 14
        Me.lnkDRMChannel.TabStop = True
        Me.lnkDRMChannel.Text = "Display channel of Dense Reader Mode"
        '
        'lnkDRM
        '
        Me.lnkDRM.AutoSize = True
        Me.lnkDRM.Location = New System.Drawing.Point(185, 61)
        Me.lnkDRM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDRM.Name = "lnkDRM"
        Me.lnkDRM.Size = New System.Drawing.Size(170, 20)
        Me.lnkDRM.TabIndex = 13
        Me.lnkDRM.TabStop = True
        Me.lnkDRM.Text = "Sequence of channel:"
        '
        'gbxReflection
        '
        Me.gbxReflection.Controls.Add(Me.Label27)
        Me.gbxReflection.Controls.Add(Me.Label26)
        Me.gbxReflection.Controls.Add(Me.Label25)
        Me.gbxReflection.Controls.Add(Me.Label24)
        Me.gbxReflection.Controls.Add(Me.txtRcVMF4)
        Me.gbxReflection.Controls.Add(Me.txtRcVMF3)
        Me.gbxReflection.Controls.Add(Me.txtRcVMF2)
        Me.gbxReflection.Controls.Add(Me.txtRcVMF1)
        Me.gbxReflection.Enabled = False
        Me.gbxReflection.Location = New System.Drawing.Point(1127, 236)
        Me.gbxReflection.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxReflection.Name = "gbxReflection"
        Me.gbxReflection.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxReflection.Size = New System.Drawing.Size(186, 184)
        Me.gbxReflection.TabIndex = 35
        Me.gbxReflection.TabStop = False
        Me.gbxReflection.Text = "Measured Reflection"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(51, 152)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 20)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "dBm Ch13"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(51, 116)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 20)
        Me.Label26.TabIndex = 31
        Me.Label26.Text = "dBm Ch10"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(51, 80)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(79, 20)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "dBm Ch7"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(51, 46)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(79, 20)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "dBm Ch4"
        '
        'txtRcVMF4
        '
        Me.txtRcVMF4.Location = New System.Drawing.Point(8, 144)
        Me.txtRcVMF4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcVMF4.Name = "txtRcVMF4"
        Me.txtRcVMF4.ReadOnly = True
        Me.txtRcVMF4.Size = New System.Drawing.Size(43, 26)
        Me.txtRcVMF4.TabIndex = 28
        Me.txtRcVMF4.Text = "0"
        '
        'txtRcVMF3
        '
        Me.txtRcVMF3.Location = New System.Drawing.Point(8, 109)
        Me.txtRcVMF3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcVMF3.Name = "txtRcVMF3"
        Me.txtRcVMF3.ReadOnly = True
        Me.txtRcVMF3.Size = New System.Drawing.Size(43, 26)
        Me.txtRcVMF3.TabIndex = 27
        Me.txtRcVMF3.Text = "0"
        '
        'txtRcVMF2
        '
        Me.txtRcVMF2.Location = New System.Drawing.Point(8, 74)
        Me.txtRcVMF2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcVMF2.Name = "txtRcVMF2"
        Me.txtRcVMF2.ReadOnly = True
        Me.txtRcVMF2.Size = New System.Drawing.Size(43, 26)
        Me.txtRcVMF2.TabIndex = 26
        Me.txtRcVMF2.Text = "0"
        '
        'txtRcVMF1
        '
        Me.txtRcVMF1.Location = New System.Drawing.Point(8, 39)
        Me.txtRcVMF1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcVMF1.Name = "txtRcVMF1"
        Me.txtRcVMF1.ReadOnly = True
        Me.txtRcVMF1.Size = New System.Drawing.Size(43, 26)
        Me.txtRcVMF1.TabIndex = 25
        Me.txtRcVMF1.Text = "0"
        '
        'gbxEStatus5
        '
        Me.gbxEStatus5.Controls.Add(Me.nudSE5)
        Me.gbxEStatus5.Controls.Add(Me.chkSE5)
        Me.gbxEStatus5.Controls.Add(Me.chkRE5)
        Me.gbxEStatus5.Controls.Add(Me.lnkEnhanced5)
        Me.gbxEStatus5.Enabled = False
        Me.gbxEStatus5.Location = New System.Drawing.Point(476, 258)
        Me.gbxEStatus5.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxEStatus5.Name = "gbxEStatus5"
        Me.gbxEStatus5.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxEStatus5.Size = New System.Drawing.Size(206, 162)
        Me.gbxEStatus5.TabIndex = 34
        Me.gbxEStatus5.TabStop = False
        Me.gbxEStatus5.Text = "Enhanced Status 5"
        '
        'nudSE5
        '
        Me.nudSE5.Enabled = False
        Me.nudSE5.Location = New System.Drawing.Point(51, 128)
        Me.nudSE5.Maximum = New Decimal(New Integer() {252, 0, 0, 0})
        Me.nudSE5.Name = "nudSE5"
        Me.nudSE5.Size = New System.Drawing.Size(99, 26)
        Me.nudSE5.TabIndex = 51
        Me.nudSE5.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkSE5
        '
        Me.chkSE5.AutoSize = True
        Me.chkSE5.Location = New System.Drawing.Point(7, 61)
        Me.chkSE5.Name = "chkSE5"
        Me.chkSE5.Size = New System.Drawing.Size(87, 24)
        Me.chkSE5.TabIndex = 41
        Me.chkSE5.Text = "Change"
        Me.chkSE5.UseVisualStyleBackColor = True
        '
        'chkRE5
        '
        Me.chkRE5.AutoSize = True
        Me.chkRE5.Checked = True
        Me.chkRE5.Location = New System.Drawing.Point(7, 32)
        Me.chkRE5.Name = "chkRE5"
        Me.chkRE5.Size = New System.Drawing.Size(69, 24)
        Me.chkRE5.TabIndex = 40
        Me.chkRE5.TabStop = True
        Me.chkRE5.Text = "Read"
        Me.chkRE5.UseVisualStyleBackColor = True
        '
        'lnkEnhanced5
        '
        Me.lnkEnhanced5.AutoSize = True
        Me.lnkEnhanced5.Location = New System.Drawing.Point(48, 101)
        Me.lnkEnhanced5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkEnhanced5.Name = "lnkEnhanced5"
        Me.lnkEnhanced5.Size = New System.Drawing.Size(112, 20)
        Me.lnkEnhanced5.TabIndex = 15
        Me.lnkEnhanced5.TabStop = True
        Me.lnkEnhanced5.Text = "Enter a value:"
        '
        'gbxTAllowed
        '
        Me.gbxTAllowed.Controls.Add(Me.nudTA)
        Me.gbxTAllowed.Controls.Add(Me.chkSTA)
        Me.gbxTAllowed.Controls.Add(Me.chkRTA)
        Me.gbxTAllowed.Controls.Add(Me.lnkTAllowed)
        Me.gbxTAllowed.Enabled = False
        Me.gbxTAllowed.Location = New System.Drawing.Point(244, 258)
        Me.gbxTAllowed.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxTAllowed.Name = "gbxTAllowed"
        Me.gbxTAllowed.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxTAllowed.Size = New System.Drawing.Size(206, 162)
        Me.gbxTAllowed.TabIndex = 33
        Me.gbxTAllowed.TabStop = False
        Me.gbxTAllowed.Text = "Tries Allowed - TA"
        '
        'nudTA
        '
        Me.nudTA.Enabled = False
        Me.nudTA.Location = New System.Drawing.Point(52, 128)
        Me.nudTA.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTA.Name = "nudTA"
        Me.nudTA.Size = New System.Drawing.Size(99, 26)
        Me.nudTA.TabIndex = 50
        Me.nudTA.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkSTA
        '
        Me.chkSTA.AutoSize = True
        Me.chkSTA.Location = New System.Drawing.Point(9, 61)
        Me.chkSTA.Name = "chkSTA"
        Me.chkSTA.Size = New System.Drawing.Size(87, 24)
        Me.chkSTA.TabIndex = 41
        Me.chkSTA.Text = "Change"
        Me.chkSTA.UseVisualStyleBackColor = True
        '
        'chkRTA
        '
        Me.chkRTA.AutoSize = True
        Me.chkRTA.Checked = True
        Me.chkRTA.Location = New System.Drawing.Point(9, 32)
        Me.chkRTA.Name = "chkRTA"
        Me.chkRTA.Size = New System.Drawing.Size(69, 24)
        Me.chkRTA.TabIndex = 40
        Me.chkRTA.TabStop = True
        Me.chkRTA.Text = "Read"
        Me.chkRTA.UseVisualStyleBackColor = True
        '
        'lnkTAllowed
        '
        Me.lnkTAllowed.AutoSize = True
        Me.lnkTAllowed.Location = New System.Drawing.Point(48, 101)
        Me.lnkTAllowed.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkTAllowed.Name = "lnkTAllowed"
        Me.lnkTAllowed.Size = New System.Drawing.Size(112, 20)
        Me.lnkTAllowed.TabIndex = 14
    End Sub
End Class
