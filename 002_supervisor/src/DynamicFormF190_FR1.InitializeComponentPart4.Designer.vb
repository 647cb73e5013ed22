Partial Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DynamicFormF190_FR1))
        Me.rbfiltermodeON.Margin = New System.Windows.Forms.Padding(4)
        Me.rbfiltermodeON.Name = "rbfiltermodeON"
        Me.rbfiltermodeON.Size = New System.Drawing.Size(90, 24)
        Me.rbfiltermodeON.TabIndex = 0
        Me.rbfiltermodeON.TabStop = True
        Me.rbfiltermodeON.Text = "Activate"
        Me.rbfiltermodeON.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label41)
        Me.GroupBox15.Controls.Add(Me.txtFL3)
        Me.GroupBox15.Controls.Add(Me.Label40)
        Me.GroupBox15.Controls.Add(Me.txtFL2)
        Me.GroupBox15.Controls.Add(Me.Label39)
        Me.GroupBox15.Controls.Add(Me.txtFL1)
        Me.GroupBox15.Enabled = False
        Me.GroupBox15.Location = New System.Drawing.Point(228, 32)
        Me.GroupBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox15.Size = New System.Drawing.Size(422, 191)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Filter List - FL"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 140)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(61, 20)
        Me.Label41.TabIndex = 37
        Me.Label41.Text = "Filter 3"
        '
        'txtFL3
        '
        Me.txtFL3.Location = New System.Drawing.Point(81, 134)
        Me.txtFL3.Name = "txtFL3"
        Me.txtFL3.ReadOnly = True
        Me.txtFL3.Size = New System.Drawing.Size(319, 26)
        Me.txtFL3.TabIndex = 36
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 89)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(61, 20)
        Me.Label40.TabIndex = 35
        Me.Label40.Text = "Filter 2"
        '
        'txtFL2
        '
        Me.txtFL2.Location = New System.Drawing.Point(81, 83)
        Me.txtFL2.Name = "txtFL2"
        Me.txtFL2.ReadOnly = True
        Me.txtFL2.Size = New System.Drawing.Size(319, 26)
        Me.txtFL2.TabIndex = 34
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(7, 34)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(61, 20)
        Me.Label39.TabIndex = 33
        Me.Label39.Text = "Filter 1"
        '
        'txtFL1
        '
        Me.txtFL1.Location = New System.Drawing.Point(81, 31)
        Me.txtFL1.Name = "txtFL1"
        Me.txtFL1.ReadOnly = True
        Me.txtFL1.Size = New System.Drawing.Size(319, 26)
        Me.txtFL1.TabIndex = 32
        '
        'cmdFilterNumb
        '
        Me.cmdFilterNumb.Enabled = False
        Me.cmdFilterNumb.Location = New System.Drawing.Point(1279, 192)
        Me.cmdFilterNumb.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFilterNumb.Name = "cmdFilterNumb"
        Me.cmdFilterNumb.Size = New System.Drawing.Size(188, 108)
        Me.cmdFilterNumb.TabIndex = 0
        Me.cmdFilterNumb.Text = "Transmit"
        Me.cmdFilterNumb.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.txtCycle)
        Me.TabPage5.Controls.Add(Me.txtResult)
        Me.TabPage5.Controls.Add(Me.cmdSaveChart)
        Me.TabPage5.Controls.Add(Me.cmdClearChart)
        Me.TabPage5.Controls.Add(Me.cmdRSSIstop)
        Me.TabPage5.Controls.Add(Me.cmdRSSIstart)
        Me.TabPage5.Controls.Add(Me.Button6)
        Me.TabPage5.Controls.Add(Me.Chart1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage5.TabIndex = 10
        Me.TabPage5.Text = "RSSI"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1285, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 20)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Cycle:"
        '
        'txtCycle
        '
        Me.txtCycle.Location = New System.Drawing.Point(1289, 112)
        Me.txtCycle.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCycle.Name = "txtCycle"
        Me.txtCycle.ReadOnly = True
        Me.txtCycle.Size = New System.Drawing.Size(125, 26)
        Me.txtCycle.TabIndex = 32
        Me.txtCycle.Visible = False
        '
        'txtResult
        '
        Me.txtResult.Location = New System.Drawing.Point(1304, 505)
        Me.txtResult.Margin = New System.Windows.Forms.Padding(4)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        Me.txtResult.Size = New System.Drawing.Size(204, 26)
        Me.txtResult.TabIndex = 31
        Me.txtResult.Visible = False
        '
        'cmdSaveChart
        '
        Me.cmdSaveChart.Enabled = False
        Me.cmdSaveChart.Location = New System.Drawing.Point(1289, 265)
        Me.cmdSaveChart.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveChart.Name = "cmdSaveChart"
        Me.cmdSaveChart.Size = New System.Drawing.Size(127, 29)
        Me.cmdSaveChart.TabIndex = 30
        Me.cmdSaveChart.Text = "Save Chart"
        Me.cmdSaveChart.UseVisualStyleBackColor = True
        '
        'cmdClearChart
        '
        Me.cmdClearChart.Enabled = False
        Me.cmdClearChart.Location = New System.Drawing.Point(1289, 314)
        Me.cmdClearChart.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClearChart.Name = "cmdClearChart"
        Me.cmdClearChart.Size = New System.Drawing.Size(127, 29)
        Me.cmdClearChart.TabIndex = 29
        Me.cmdClearChart.Text = "Clear Chart"
        Me.cmdClearChart.UseVisualStyleBackColor = True
        '
        'cmdRSSIstop
        '
        Me.cmdRSSIstop.Enabled = False
        Me.cmdRSSIstop.Location = New System.Drawing.Point(1289, 218)
        Me.cmdRSSIstop.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRSSIstop.Name = "cmdRSSIstop"
        Me.cmdRSSIstop.Size = New System.Drawing.Size(127, 29)
        Me.cmdRSSIstop.TabIndex = 27
        Me.cmdRSSIstop.Text = "Stop"
        Me.cmdRSSIstop.UseVisualStyleBackColor = True
        '
        'cmdRSSIstart
        '
        Me.cmdRSSIstart.Enabled = False
        Me.cmdRSSIstart.Location = New System.Drawing.Point(1289, 172)
        Me.cmdRSSIstart.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRSSIstart.Name = "cmdRSSIstart"
        Me.cmdRSSIstart.Size = New System.Drawing.Size(127, 29)
        Me.cmdRSSIstart.TabIndex = 26
        Me.cmdRSSIstart.Text = "Start"
        Me.cmdRSSIstart.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(-610, 594)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(121, 29)
        Me.Button6.TabIndex = 25
        Me.Button6.Text = "Initialize RSSI"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Chart1
        '
        Me.Chart1.BorderSkin.PageColor = System.Drawing.Color.LightGray
        Me.Chart1.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.FrameThin6
        ChartArea1.AxisX.Interval = 1
        ChartArea1.AxisX.IsStartedFromZero = False
        ChartArea1.AxisX.Maximum = 30
        ChartArea1.AxisX.Title = "Cycle"
        ChartArea1.AxisY.Maximum = 100
        ChartArea1.AxisY.Minimum = 0
        ChartArea1.AxisY.Title = "RSSI"
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(11, 4)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(4)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.EmptyPointStyle.CustomProperties = "DrawingStyle=Cylinder"
        Series1.Legend = "Legend1"
        Series1.Name = "RSSI-Value"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(1468, 464)
        Me.Chart1.TabIndex = 28
        Me.Chart1.Text = "RSSI-Value"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label44)
        Me.TabPage6.Controls.Add(Me.txtRefresh)
        Me.TabPage6.Controls.Add(Me.chkAutoLog)
        Me.TabPage6.Controls.Add(Me.cmdAutoRefresh)
        Me.TabPage6.Controls.Add(Me.ListBox3)
        Me.TabPage6.Controls.Add(Me.cmdRefreshDataLog)
        Me.TabPage6.Controls.Add(Me.cmdSaveLog)
        Me.TabPage6.Controls.Add(Me.gbxLogin)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage6.TabIndex = 11
        Me.TabPage6.Text = "Data Logging"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(36, 351)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(163, 20)
        Me.Label44.TabIndex = 10
        Me.Label44.Text = "Timer-Interval in ms:"
        '
        'txtRefresh
        '
        Me.txtRefresh.Location = New System.Drawing.Point(40, 377)
        Me.txtRefresh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRefresh.Name = "txtRefresh"
        Me.txtRefresh.Size = New System.Drawing.Size(160, 26)
        Me.txtRefresh.TabIndex = 9
        Me.txtRefresh.Text = "5000"
        '
        'chkAutoLog
        '
        Me.chkAutoLog.AutoSize = True
        Me.chkAutoLog.Location = New System.Drawing.Point(40, 418)
        Me.chkAutoLog.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAutoLog.Name = "chkAutoLog"
        Me.chkAutoLog.Size = New System.Drawing.Size(226, 24)
        Me.chkAutoLog.TabIndex = 6
        Me.chkAutoLog.Text = "Create/Write Auto-LogFile"
        Me.chkAutoLog.UseVisualStyleBackColor = True
        '
        'cmdAutoRefresh
        '
        Me.cmdAutoRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAutoRefresh.Location = New System.Drawing.Point(221, 370)
        Me.cmdAutoRefresh.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAutoRefresh.Name = "cmdAutoRefresh"
        Me.cmdAutoRefresh.Size = New System.Drawing.Size(148, 40)
        Me.cmdAutoRefresh.TabIndex = 5
        Me.cmdAutoRefresh.Text = "Auto Refresh"
        Me.cmdAutoRefresh.UseVisualStyleBackColor = False
        '
        'ListBox3
        '
        Me.ListBox3.Enabled = False
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 20
        Me.ListBox3.Location = New System.Drawing.Point(400, 35)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(1074, 404)
        Me.ListBox3.TabIndex = 4
        '
        'cmdRefreshDataLog
        '
        Me.cmdRefreshDataLog.Location = New System.Drawing.Point(40, 260)
        Me.cmdRefreshDataLog.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefreshDataLog.Name = "cmdRefreshDataLog"
        Me.cmdRefreshDataLog.Size = New System.Drawing.Size(148, 44)
        Me.cmdRefreshDataLog.TabIndex = 3
        Me.cmdRefreshDataLog.Text = "Refresh List"
        Me.cmdRefreshDataLog.UseVisualStyleBackColor = True
        '
        'cmdSaveLog
        '
        Me.cmdSaveLog.Location = New System.Drawing.Point(221, 260)
        Me.cmdSaveLog.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveLog.Name = "cmdSaveLog"
        Me.cmdSaveLog.Size = New System.Drawing.Size(148, 44)
        Me.cmdSaveLog.TabIndex = 2
        Me.cmdSaveLog.Text = "Save Log"
        Me.cmdSaveLog.UseVisualStyleBackColor = True
        '
        'gbxLogin
        '
        Me.gbxLogin.Controls.Add(Me.cmdLogin)
        Me.gbxLogin.Controls.Add(Me.Label43)
        Me.gbxLogin.Controls.Add(Me.Label42)
        Me.gbxLogin.Controls.Add(Me.txtPWLogging)
        Me.gbxLogin.Controls.Add(Me.txtUserLogging)
        Me.gbxLogin.Location = New System.Drawing.Point(40, 25)
        Me.gbxLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxLogin.Name = "gbxLogin"
        Me.gbxLogin.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxLogin.Size = New System.Drawing.Size(329, 211)
        Me.gbxLogin.TabIndex = 0
        Me.gbxLogin.TabStop = False
        Me.gbxLogin.Text = "Login"
        '
        'cmdLogin
        '
        Me.cmdLogin.Location = New System.Drawing.Point(81, 159)
        Me.cmdLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLogin.Name = "cmdLogin"
        Me.cmdLogin.Size = New System.Drawing.Size(159, 45)
        Me.cmdLogin.TabIndex = 4
        Me.cmdLogin.Text = "Login"
        Me.cmdLogin.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(24, 84)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(88, 20)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Password:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(24, 28)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 20)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Username:"
        '
        'txtPWLogging
        '
        Me.txtPWLogging.Location = New System.Drawing.Point(24, 109)
        Me.txtPWLogging.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPWLogging.Name = "txtPWLogging"
        Me.txtPWLogging.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPWLogging.Size = New System.Drawing.Size(259, 26)
        Me.txtPWLogging.TabIndex = 1
        '
        'txtUserLogging
        '
        Me.txtUserLogging.Location = New System.Drawing.Point(24, 52)
        Me.txtUserLogging.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserLogging.Name = "txtUserLogging"
        Me.txtUserLogging.Size = New System.Drawing.Size(259, 26)
        Me.txtUserLogging.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.gbxCopyData)
        Me.TabPage8.Location = New System.Drawing.Point(4, 29)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage8.TabIndex = 12
        Me.TabPage8.Text = "Application"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'gbxCopyData
        '
        Me.gbxCopyData.Controls.Add(Me.Label49)
        Me.gbxCopyData.Controls.Add(Me.Label48)
        Me.gbxCopyData.Controls.Add(Me.Label50)
        Me.gbxCopyData.Controls.Add(Me.Label53)
        Me.gbxCopyData.Controls.Add(Me.txtNmbrWords)
        Me.gbxCopyData.Controls.Add(Me.txtWordAdd)
        Me.gbxCopyData.Controls.Add(Me.Label51)
        Me.gbxCopyData.Controls.Add(Me.Label52)
        Me.gbxCopyData.Controls.Add(Me.txtSuccessCopy)
        Me.gbxCopyData.Controls.Add(Me.Label54)
        Me.gbxCopyData.Controls.Add(Me.txtTag2)
        Me.gbxCopyData.Controls.Add(Me.txtTag1)
        Me.gbxCopyData.Controls.Add(Me.txtCopy2)
        Me.gbxCopyData.Controls.Add(Me.txtCopy1)
        Me.gbxCopyData.Controls.Add(Me.bnCopyData)
        Me.gbxCopyData.Controls.Add(Me.bnInitTags)
        Me.gbxCopyData.Enabled = False
        Me.gbxCopyData.Location = New System.Drawing.Point(8, 6)
        Me.gbxCopyData.Name = "gbxCopyData"
        Me.gbxCopyData.Size = New System.Drawing.Size(705, 282)
        Me.gbxCopyData.TabIndex = 65
        Me.gbxCopyData.TabStop = False
        Me.gbxCopyData.Text = "Copy Data"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(11, 218)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(177, 20)
        Me.Label49.TabIndex = 63
        Me.Label49.Text = "Data copied to Head2:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(447, 34)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(62, 20)
        Me.Label48.TabIndex = 64
        Me.Label48.Text = "Status:"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(11, 162)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(197, 20)
        Me.Label50.TabIndex = 62
        Me.Label50.Text = "Data copied from Head1:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(291, 36)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(137, 20)
        Me.Label53.TabIndex = 56
        Me.Label53.Text = "Head 2 TagType:"
        '
        'txtNmbrWords
        '
        Me.txtNmbrWords.FormattingEnabled = True
        Me.txtNmbrWords.Location = New System.Drawing.Point(147, 113)
        Me.txtNmbrWords.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNmbrWords.Name = "txtNmbrWords"
        Me.txtNmbrWords.Size = New System.Drawing.Size(120, 28)
        Me.txtNmbrWords.TabIndex = 61
        '
        'txtWordAdd
        '
        Me.txtWordAdd.HidePromptOnLeave = True
        Me.txtWordAdd.Location = New System.Drawing.Point(449, 115)
        Me.txtWordAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWordAdd.Mask = "00"
        Me.txtWordAdd.Name = "txtWordAdd"
        Me.txtWordAdd.PromptChar = Global.Microsoft.VisualBasic.ChrW(120)
        Me.txtWordAdd.Size = New System.Drawing.Size(99, 26)
        Me.txtWordAdd.TabIndex = 60
        Me.txtWordAdd.TabStop = False
        Me.txtWordAdd.Text = "00"
        Me.tipOne.SetToolTip(Me.txtWordAdd, "Enter start-address for reading (hexadecimal)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(445, 89)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(114, 20)
        Me.Label51.TabIndex = 59
        Me.Label51.Text = "Wordaddress:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(143, 89)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(263, 20)
        Me.Label52.TabIndex = 58
        Me.Label52.Text = "Number of double-words (4-Byte):"
        '
        'txtSuccessCopy
        '
        Me.txtSuccessCopy.Location = New System.Drawing.Point(447, 58)
        Me.txtSuccessCopy.Name = "txtSuccessCopy"
        Me.txtSuccessCopy.Size = New System.Drawing.Size(209, 26)
        Me.txtSuccessCopy.TabIndex = 57
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(147, 37)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(132, 20)
        Me.Label54.TabIndex = 55
        Me.Label54.Text = "Head1 TagType:"
        '
        'txtTag2
        '
        Me.txtTag2.Location = New System.Drawing.Point(295, 59)
        Me.txtTag2.Name = "txtTag2"
        Me.txtTag2.Size = New System.Drawing.Size(126, 26)
        Me.txtTag2.TabIndex = 54
        Me.tipOne.SetToolTip(Me.txtTag2, "Enter used tag-type in front of Head2.")
        '
        'txtTag1
        '
        Me.txtTag1.Location = New System.Drawing.Point(147, 60)
        Me.txtTag1.Name = "txtTag1"
        Me.txtTag1.Size = New System.Drawing.Size(126, 26)
        Me.txtTag1.TabIndex = 53
        Me.tipOne.SetToolTip(Me.txtTag1, "Enter used tag-type in front of Head1.")
        '
        'txtCopy2
        '
        Me.txtCopy2.Location = New System.Drawing.Point(15, 242)
        Me.txtCopy2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCopy2.Name = "txtCopy2"
        Me.txtCopy2.ReadOnly = True
        Me.txtCopy2.Size = New System.Drawing.Size(656, 26)
        Me.txtCopy2.TabIndex = 52
        '
        'txtCopy1
        '
        Me.txtCopy1.Location = New System.Drawing.Point(15, 186)
        Me.txtCopy1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCopy1.Name = "txtCopy1"
        Me.txtCopy1.ReadOnly = True
        Me.txtCopy1.Size = New System.Drawing.Size(656, 26)
        Me.txtCopy1.TabIndex = 51
        '
        'bnCopyData
        '
        Me.bnCopyData.Location = New System.Drawing.Point(15, 103)
        Me.bnCopyData.Name = "bnCopyData"
        Me.bnCopyData.Size = New System.Drawing.Size(114, 39)
        Me.bnCopyData.TabIndex = 50
        Me.bnCopyData.Text = "Copy Data"
        Me.bnCopyData.UseVisualStyleBackColor = True
        '
        'bnInitTags
        '
        Me.bnInitTags.Location = New System.Drawing.Point(15, 46)
        Me.bnInitTags.Name = "bnInitTags"
        Me.bnInitTags.Size = New System.Drawing.Size(114, 39)
        Me.bnInitTags.TabIndex = 49
        Me.bnInitTags.Text = "Init Tags"
        Me.bnInitTags.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.bnConnectedDev)
        Me.GroupBox1.Controls.Add(Me.txtChn4)
        Me.GroupBox1.Controls.Add(Me.txtChn3)
        Me.GroupBox1.Controls.Add(Me.txtChn2)
        Me.GroupBox1.Controls.Add(Me.txtChn1)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.txtVers)
        Me.GroupBox1.Controls.Add(Me.cmbIP)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cmbSysCode)
        Me.GroupBox1.Controls.Add(Me.cmbChannel)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.cmdOpen)
        Me.GroupBox1.Controls.Add(Me.lblPort)
        Me.GroupBox1.Controls.Add(Me.lblIP)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1487, 194)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Network + Initialization "
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbMultiFrm)
        Me.GroupBox5.Controls.Add(Me.rbSingleFrm)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 105)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(276, 69)
        Me.GroupBox5.TabIndex = 63
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Protocol Mode"
        '
        'rbMultiFrm
        '
        Me.rbMultiFrm.AutoSize = True
        Me.rbMultiFrm.Checked = True
        Me.rbMultiFrm.Location = New System.Drawing.Point(149, 36)
        Me.rbMultiFrm.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMultiFrm.Name = "rbMultiFrm"
        Me.rbMultiFrm.Size = New System.Drawing.Size(120, 24)
        Me.rbMultiFrm.TabIndex = 35
        Me.rbMultiFrm.TabStop = True
        Me.rbMultiFrm.Text = "Multi-Frame"
        Me.rbMultiFrm.UseVisualStyleBackColor = True
        '
        'rbSingleFrm
        '
        Me.rbSingleFrm.AutoSize = True
        Me.rbSingleFrm.Location = New System.Drawing.Point(4, 36)
        Me.rbSingleFrm.Margin = New System.Windows.Forms.Padding(4)
        Me.rbSingleFrm.Name = "rbSingleFrm"
        Me.rbSingleFrm.Size = New System.Drawing.Size(130, 24)
        Me.rbSingleFrm.TabIndex = 25
        Me.rbSingleFrm.Text = "Single-Frame"
        Me.rbSingleFrm.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(960, 154)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 20)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Chn4:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(960, 124)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 20)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Chn3:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(960, 92)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 20)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Chn2:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(960, 63)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 20)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Chn1:"
        '
        'bnConnectedDev
        '
        Me.bnConnectedDev.Enabled = False
        Me.bnConnectedDev.Location = New System.Drawing.Point(867, 60)
        Me.bnConnectedDev.Name = "bnConnectedDev"
        Me.bnConnectedDev.Size = New System.Drawing.Size(86, 77)
        Me.bnConnectedDev.TabIndex = 58
        Me.bnConnectedDev.Text = "Check Version"
        Me.bnConnectedDev.UseVisualStyleBackColor = True
        '
        'txtChn4
        '
        Me.txtChn4.Location = New System.Drawing.Point(1021, 151)
        Me.txtChn4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChn4.Name = "txtChn4"
        Me.txtChn4.ReadOnly = True
        Me.txtChn4.Size = New System.Drawing.Size(462, 26)
        Me.txtChn4.TabIndex = 57
        '
        'txtChn3
        '
        Me.txtChn3.Location = New System.Drawing.Point(1021, 118)
        Me.txtChn3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChn3.Name = "txtChn3"
        Me.txtChn3.ReadOnly = True
        Me.txtChn3.Size = New System.Drawing.Size(462, 26)
        Me.txtChn3.TabIndex = 56
        '
        'txtChn2
        '
        Me.txtChn2.Location = New System.Drawing.Point(1021, 89)
        Me.txtChn2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChn2.Name = "txtChn2"
        Me.txtChn2.ReadOnly = True
        Me.txtChn2.Size = New System.Drawing.Size(462, 26)
        Me.txtChn2.TabIndex = 55
        '
        'txtChn1
        '
        Me.txtChn1.Location = New System.Drawing.Point(1021, 60)
        Me.txtChn1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChn1.Name = "txtChn1"
        Me.txtChn1.ReadOnly = True
        Me.txtChn1.Size = New System.Drawing.Size(462, 26)
        Me.txtChn1.TabIndex = 54
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(885, 27)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(118, 20)
        Me.Label36.TabIndex = 53
        Me.Label36.Text = "IDENTControl:"
        '
        'txtVers
        '
        Me.txtVers.Location = New System.Drawing.Point(1021, 26)
        Me.txtVers.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVers.Name = "txtVers"
        Me.txtVers.ReadOnly = True
        Me.txtVers.Size = New System.Drawing.Size(462, 26)
        Me.txtVers.TabIndex = 52
        '
        'cmbIP
        '
        Me.cmbIP.FormattingEnabled = True
        Me.cmbIP.Location = New System.Drawing.Point(132, 39)
        Me.cmbIP.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbIP.Name = "cmbIP"
        Me.cmbIP.Size = New System.Drawing.Size(150, 28)
        Me.cmbIP.TabIndex = 34
        Me.cmbIP.Text = "172.16.177.0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(438, 22)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 20)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Channel IC:"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(132, 72)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(150, 26)
        Me.txtPort.TabIndex = 31
        Me.txtPort.TabStop = False
        Me.txtPort.Text = "10000"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(438, 71)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 20)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "System code:"
        '
        'cmbSysCode
        '
        Me.cmbSysCode.FormattingEnabled = True
        Me.cmbSysCode.Location = New System.Drawing.Point(574, 68)
        Me.cmbSysCode.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSysCode.Name = "cmbSysCode"
        Me.cmbSysCode.Size = New System.Drawing.Size(69, 28)
        Me.cmbSysCode.TabIndex = 4
        '
        'cmbChannel
        '
        Me.cmbChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel.FormattingEnabled = True
        Me.cmbChannel.Location = New System.Drawing.Point(574, 19)
        Me.cmbChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbChannel.Name = "cmbChannel"
        Me.cmbChannel.Size = New System.Drawing.Size(69, 28)
        Me.cmbChannel.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(651, 26)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(206, 99)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'cmdOpen
        '
        Me.cmdOpen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdOpen.Enabled = False
        Me.cmdOpen.Location = New System.Drawing.Point(291, 21)
        Me.cmdOpen.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(139, 121)
        Me.cmdOpen.TabIndex = 2
        Me.cmdOpen.Text = "Connect"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(8, 76)
        Me.lblPort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(110, 20)
        Me.lblPort.TabIndex = 29
        Me.lblPort.Text = "Port-Number:"
        '
        'lblIP
        '
        Me.lblIP.AutoSize = True
        Me.lblIP.Location = New System.Drawing.Point(8, 42)
        Me.lblIP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(97, 20)
        Me.lblIP.TabIndex = 28
        Me.lblIP.Text = "IP-Address:"
        '
        'GroupBox18
        '
        Me.GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(4, 1030)
        Me.GroupBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox18.Size = New System.Drawing.Size(611, 13)
        Me.GroupBox18.TabIndex = 56
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Monitor"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label1)
        Me.GroupBox19.Controls.Add(Me.txtRcvHData)
        Me.GroupBox19.Controls.Add(Me.txtRcvHChannel)
        Me.GroupBox19.Controls.Add(Me.txtRcvHCount)
        Me.GroupBox19.Controls.Add(Me.txtRcvHStatus)
        Me.GroupBox19.Controls.Add(Me.txtRcvHLength)
        Me.GroupBox19.Controls.Add(Me.txtRcvHCmd)
        Me.GroupBox19.Controls.Add(Me.Label45)
        Me.GroupBox19.Controls.Add(Me.lnkStatus)
        Me.GroupBox19.Controls.Add(Me.lnkCommand)
        Me.GroupBox19.Controls.Add(Me.Label46)
        Me.GroupBox19.Controls.Add(Me.Label47)
        Me.GroupBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(4, 730)
        Me.GroupBox19.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox19.Size = New System.Drawing.Size(1487, 87)
        Me.GroupBox19.TabIndex = 57
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Received data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(411, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Data"
    End Sub

End Class
