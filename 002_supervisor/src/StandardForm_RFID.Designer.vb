<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StandardForm_RFID
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StandardForm_RFID))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnkNetw = New System.Windows.Forms.LinkLabel()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.lnkWeb = New System.Windows.Forms.LinkLabel()
        Me.cmbIP = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbChannel = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRcvHChannel = New System.Windows.Forms.TextBox()
        Me.txtRcvHData = New System.Windows.Forms.TextBox()
        Me.txtRcvHCount = New System.Windows.Forms.TextBox()
        Me.txtRcvHStatus = New System.Windows.Forms.TextBox()
        Me.txtRcvHWords = New System.Windows.Forms.TextBox()
        Me.txtRcvHCmd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRcvChannel = New System.Windows.Forms.TextBox()
        Me.lnkStatus = New System.Windows.Forms.LinkLabel()
        Me.lnkCommand = New System.Windows.Forms.LinkLabel()
        Me.txtRcvData = New System.Windows.Forms.TextBox()
        Me.txtRcvCount = New System.Windows.Forms.TextBox()
        Me.txtRcvStatus = New System.Windows.Forms.TextBox()
        Me.txtRcvWord = New System.Windows.Forms.TextBox()
        Me.txtRcvCmd = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdLobe = New System.Windows.Forms.Button()
        Me.cmdLog = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtAnzeige = New System.Windows.Forms.TextBox()
        Me.gbxSendData = New System.Windows.Forms.GroupBox()
        Me.rbHex = New System.Windows.Forms.RadioButton()
        Me.rbASCII = New System.Windows.Forms.RadioButton()
        Me.cmbParam2 = New System.Windows.Forms.ComboBox()
        Me.lblParam2 = New System.Windows.Forms.Label()
        Me.lblParam3 = New System.Windows.Forms.Label()
        Me.txtParam3 = New System.Windows.Forms.TextBox()
        Me.lblParam1 = New System.Windows.Forms.Label()
        Me.cmbParam1 = New System.Windows.Forms.ComboBox()
        Me.cmbOperation1 = New System.Windows.Forms.ComboBox()
        Me.lnkDSend = New System.Windows.Forms.LinkLabel()
        Me.chkDSend = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbOperation2 = New System.Windows.Forms.ComboBox()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.cmdSData = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslblProgram = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblIP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblCopyright = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbxSendData.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(835, 14)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(265, 125)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lnkNetw)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.lnkWeb)
        Me.GroupBox1.Controls.Add(Me.cmbIP)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.cmdOpen)
        Me.GroupBox1.Controls.Add(Me.lblPort)
        Me.GroupBox1.Controls.Add(Me.lblIP)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 14)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(812, 125)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Network"
        '
        'lnkNetw
        '
        Me.lnkNetw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkNetw.AutoSize = True
        Me.lnkNetw.Location = New System.Drawing.Point(639, 71)
        Me.lnkNetw.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkNetw.Name = "lnkNetw"
        Me.lnkNetw.Size = New System.Drawing.Size(122, 40)
        Me.lnkNetw.TabIndex = 39
        Me.lnkNetw.TabStop = True
        Me.lnkNetw.Text = "Show Network-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "connections"
        '
        'txtPort
        '
        Me.txtPort.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPort.Location = New System.Drawing.Point(125, 71)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(150, 26)
        Me.txtPort.TabIndex = 33
        Me.txtPort.Text = "10000"
        '
        'lnkWeb
        '
        Me.lnkWeb.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkWeb.AutoSize = True
        Me.lnkWeb.Location = New System.Drawing.Point(639, 36)
        Me.lnkWeb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.Size = New System.Drawing.Size(116, 20)
        Me.lnkWeb.TabIndex = 38
        Me.lnkWeb.TabStop = True
        Me.lnkWeb.Text = "Show Website"
        '
        'cmbIP
        '
        Me.cmbIP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbIP.FormattingEnabled = True
        Me.cmbIP.Location = New System.Drawing.Point(125, 35)
        Me.cmbIP.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbIP.Name = "cmbIP"
        Me.cmbIP.Size = New System.Drawing.Size(150, 28)
        Me.cmbIP.TabIndex = 32
        Me.cmbIP.Text = "172.16.177.0"
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(479, 71)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(142, 38)
        Me.Panel2.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel1.BackColor = System.Drawing.Color.Red
        Me.Panel1.Location = New System.Drawing.Point(479, 26)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(142, 38)
        Me.Panel1.TabIndex = 0
        '
        'cmdOpen
        '
        Me.cmdOpen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdOpen.Enabled = False
        Me.cmdOpen.Location = New System.Drawing.Point(301, 26)
        Me.cmdOpen.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(150, 82)
        Me.cmdOpen.TabIndex = 2
        Me.cmdOpen.Text = "Connect"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'lblPort
        '
        Me.lblPort.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(9, 71)
        Me.lblPort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(110, 20)
        Me.lblPort.TabIndex = 29
        Me.lblPort.Text = "Port-Number:"
        '
        'lblIP
        '
        Me.lblIP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblIP.AutoSize = True
        Me.lblIP.Location = New System.Drawing.Point(9, 35)
        Me.lblIP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(97, 20)
        Me.lblIP.TabIndex = 28
        Me.lblIP.Text = "IP-Address:"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(326, 68)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 20)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Channel IC:"
        '
        'cmbChannel
        '
        Me.cmbChannel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel.FormattingEnabled = True
        Me.cmbChannel.Location = New System.Drawing.Point(330, 91)
        Me.cmbChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbChannel.Name = "cmbChannel"
        Me.cmbChannel.Size = New System.Drawing.Size(69, 28)
        Me.cmbChannel.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtRcvHChannel)
        Me.GroupBox4.Controls.Add(Me.txtRcvHData)
        Me.GroupBox4.Controls.Add(Me.txtRcvHCount)
        Me.GroupBox4.Controls.Add(Me.txtRcvHStatus)
        Me.GroupBox4.Controls.Add(Me.txtRcvHWords)
        Me.GroupBox4.Controls.Add(Me.txtRcvHCmd)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtRcvChannel)
        Me.GroupBox4.Controls.Add(Me.lnkStatus)
        Me.GroupBox4.Controls.Add(Me.lnkCommand)
        Me.GroupBox4.Controls.Add(Me.txtRcvData)
        Me.GroupBox4.Controls.Add(Me.txtRcvCount)
        Me.GroupBox4.Controls.Add(Me.txtRcvStatus)
        Me.GroupBox4.Controls.Add(Me.txtRcvWord)
        Me.GroupBox4.Controls.Add(Me.txtRcvCmd)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(15, 429)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1085, 170)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Received data"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 91)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(289, 20)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Recieved data in hexadecimal values:"
        '
        'txtRcvHChannel
        '
        Me.txtRcvHChannel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvHChannel.Location = New System.Drawing.Point(175, 115)
        Me.txtRcvHChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHChannel.Name = "txtRcvHChannel"
        Me.txtRcvHChannel.ReadOnly = True
        Me.txtRcvHChannel.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHChannel.TabIndex = 21
        '
        'txtRcvHData
        '
        Me.txtRcvHData.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvHData.Location = New System.Drawing.Point(409, 115)
        Me.txtRcvHData.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHData.Name = "txtRcvHData"
        Me.txtRcvHData.ReadOnly = True
        Me.txtRcvHData.Size = New System.Drawing.Size(668, 26)
        Me.txtRcvHData.TabIndex = 20
        '
        'txtRcvHCount
        '
        Me.txtRcvHCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvHCount.Location = New System.Drawing.Point(320, 115)
        Me.txtRcvHCount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHCount.Name = "txtRcvHCount"
        Me.txtRcvHCount.ReadOnly = True
        Me.txtRcvHCount.Size = New System.Drawing.Size(79, 26)
        Me.txtRcvHCount.TabIndex = 19
        '
        'txtRcvHStatus
        '
        Me.txtRcvHStatus.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvHStatus.Location = New System.Drawing.Point(250, 115)
        Me.txtRcvHStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHStatus.Name = "txtRcvHStatus"
        Me.txtRcvHStatus.ReadOnly = True
        Me.txtRcvHStatus.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHStatus.TabIndex = 18
        '
        'txtRcvHWords
        '
        Me.txtRcvHWords.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvHWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRcvHWords.Location = New System.Drawing.Point(11, 115)
        Me.txtRcvHWords.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHWords.Name = "txtRcvHWords"
        Me.txtRcvHWords.ReadOnly = True
        Me.txtRcvHWords.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHWords.TabIndex = 17
        '
        'txtRcvHCmd
        '
        Me.txtRcvHCmd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvHCmd.Location = New System.Drawing.Point(84, 115)
        Me.txtRcvHCmd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHCmd.Name = "txtRcvHCmd"
        Me.txtRcvHCmd.ReadOnly = True
        Me.txtRcvHCmd.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHCmd.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(171, 35)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Channel"
        '
        'txtRcvChannel
        '
        Me.txtRcvChannel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvChannel.Location = New System.Drawing.Point(175, 59)
        Me.txtRcvChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvChannel.Name = "txtRcvChannel"
        Me.txtRcvChannel.ReadOnly = True
        Me.txtRcvChannel.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvChannel.TabIndex = 14
        '
        'lnkStatus
        '
        Me.lnkStatus.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkStatus.AutoSize = True
        Me.lnkStatus.Location = New System.Drawing.Point(246, 35)
        Me.lnkStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkStatus.Name = "lnkStatus"
        Me.lnkStatus.Size = New System.Drawing.Size(57, 20)
        Me.lnkStatus.TabIndex = 13
        Me.lnkStatus.TabStop = True
        Me.lnkStatus.Text = "Status"
        '
        'lnkCommand
        '
        Me.lnkCommand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkCommand.AutoSize = True
        Me.lnkCommand.Location = New System.Drawing.Point(80, 35)
        Me.lnkCommand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkCommand.Name = "lnkCommand"
        Me.lnkCommand.Size = New System.Drawing.Size(85, 20)
        Me.lnkCommand.TabIndex = 12
        Me.lnkCommand.TabStop = True
        Me.lnkCommand.Text = "Command"
        '
        'txtRcvData
        '
        Me.txtRcvData.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvData.Location = New System.Drawing.Point(409, 59)
        Me.txtRcvData.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvData.Name = "txtRcvData"
        Me.txtRcvData.ReadOnly = True
        Me.txtRcvData.Size = New System.Drawing.Size(668, 26)
        Me.txtRcvData.TabIndex = 11
        '
        'txtRcvCount
        '
        Me.txtRcvCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvCount.Location = New System.Drawing.Point(321, 59)
        Me.txtRcvCount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvCount.Name = "txtRcvCount"
        Me.txtRcvCount.ReadOnly = True
        Me.txtRcvCount.Size = New System.Drawing.Size(79, 26)
        Me.txtRcvCount.TabIndex = 10
        '
        'txtRcvStatus
        '
        Me.txtRcvStatus.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvStatus.Location = New System.Drawing.Point(250, 59)
        Me.txtRcvStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvStatus.Name = "txtRcvStatus"
        Me.txtRcvStatus.ReadOnly = True
        Me.txtRcvStatus.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvStatus.TabIndex = 9
        '
        'txtRcvWord
        '
        Me.txtRcvWord.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRcvWord.Location = New System.Drawing.Point(12, 59)
        Me.txtRcvWord.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvWord.Name = "txtRcvWord"
        Me.txtRcvWord.ReadOnly = True
        Me.txtRcvWord.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvWord.TabIndex = 7
        '
        'txtRcvCmd
        '
        Me.txtRcvCmd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRcvCmd.Location = New System.Drawing.Point(84, 59)
        Me.txtRcvCmd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvCmd.Name = "txtRcvCmd"
        Me.txtRcvCmd.ReadOnly = True
        Me.txtRcvCmd.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvCmd.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(405, 35)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Data"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(316, 35)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Counter"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Length"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdLobe)
        Me.GroupBox3.Controls.Add(Me.cmdLog)
        Me.GroupBox3.Controls.Add(Me.cmdClear)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(835, 606)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(265, 204)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Useful"
        '
        'cmdLobe
        '
        Me.cmdLobe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdLobe.Enabled = False
        Me.cmdLobe.Location = New System.Drawing.Point(15, 44)
        Me.cmdLobe.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLobe.Name = "cmdLobe"
        Me.cmdLobe.Size = New System.Drawing.Size(235, 40)
        Me.cmdLobe.TabIndex = 2
        Me.cmdLobe.TabStop = False
        Me.cmdLobe.Text = "Check lobe"
        Me.cmdLobe.UseVisualStyleBackColor = True
        '
        'cmdLog
        '
        Me.cmdLog.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdLog.Location = New System.Drawing.Point(15, 91)
        Me.cmdLog.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLog.Name = "cmdLog"
        Me.cmdLog.Size = New System.Drawing.Size(235, 40)
        Me.cmdLog.TabIndex = 1
        Me.cmdLog.TabStop = False
        Me.cmdLog.Text = "Write Log-File"
        Me.cmdLog.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdClear.Location = New System.Drawing.Point(15, 139)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(235, 40)
        Me.cmdClear.TabIndex = 0
        Me.cmdClear.TabStop = False
        Me.cmdClear.Text = "Clear Monitor"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtAnzeige)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(15, 606)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(812, 204)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Monitor"
        '
        'txtAnzeige
        '
        Me.txtAnzeige.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtAnzeige.Location = New System.Drawing.Point(12, 40)
        Me.txtAnzeige.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnzeige.Multiline = True
        Me.txtAnzeige.Name = "txtAnzeige"
        Me.txtAnzeige.ReadOnly = True
        Me.txtAnzeige.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnzeige.Size = New System.Drawing.Size(792, 139)
        Me.txtAnzeige.TabIndex = 32
        Me.txtAnzeige.TabStop = False
        '
        'gbxSendData
        '
        Me.gbxSendData.Controls.Add(Me.rbHex)
        Me.gbxSendData.Controls.Add(Me.rbASCII)
        Me.gbxSendData.Controls.Add(Me.cmbParam2)
        Me.gbxSendData.Controls.Add(Me.Label9)
        Me.gbxSendData.Controls.Add(Me.lblParam2)
        Me.gbxSendData.Controls.Add(Me.lblParam3)
        Me.gbxSendData.Controls.Add(Me.txtParam3)
        Me.gbxSendData.Controls.Add(Me.cmbChannel)
        Me.gbxSendData.Controls.Add(Me.lblParam1)
        Me.gbxSendData.Controls.Add(Me.cmbParam1)
        Me.gbxSendData.Controls.Add(Me.cmbOperation1)
        Me.gbxSendData.Controls.Add(Me.lnkDSend)
        Me.gbxSendData.Controls.Add(Me.chkDSend)
        Me.gbxSendData.Controls.Add(Me.Label3)
        Me.gbxSendData.Controls.Add(Me.cmbOperation2)
        Me.gbxSendData.Controls.Add(Me.cmdQuit)
        Me.gbxSendData.Controls.Add(Me.cmdSData)
        Me.gbxSendData.Enabled = False
        Me.gbxSendData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxSendData.Location = New System.Drawing.Point(15, 146)
        Me.gbxSendData.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxSendData.Name = "gbxSendData"
        Me.gbxSendData.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxSendData.Size = New System.Drawing.Size(1085, 275)
        Me.gbxSendData.TabIndex = 11
        Me.gbxSendData.TabStop = False
        Me.gbxSendData.Text = "Send Data"
        '
        'rbHex
        '
        Me.rbHex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.rbHex.AutoSize = True
        Me.rbHex.Enabled = False
        Me.rbHex.Location = New System.Drawing.Point(382, 158)
        Me.rbHex.Margin = New System.Windows.Forms.Padding(4)
        Me.rbHex.Name = "rbHex"
        Me.rbHex.Size = New System.Drawing.Size(60, 24)
        Me.rbHex.TabIndex = 18
        Me.rbHex.TabStop = True
        Me.rbHex.Text = "Hex"
        Me.rbHex.UseVisualStyleBackColor = True
        '
        'rbASCII
        '
        Me.rbASCII.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.rbASCII.AutoSize = True
        Me.rbASCII.Enabled = False
        Me.rbASCII.Location = New System.Drawing.Point(382, 125)
        Me.rbASCII.Margin = New System.Windows.Forms.Padding(4)
        Me.rbASCII.Name = "rbASCII"
        Me.rbASCII.Size = New System.Drawing.Size(72, 24)
        Me.rbASCII.TabIndex = 17
        Me.rbASCII.TabStop = True
        Me.rbASCII.Text = "ASCII"
        Me.rbASCII.UseVisualStyleBackColor = True
        '
        'cmbParam2
        '
        Me.cmbParam2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbParam2.FormattingEnabled = True
        Me.cmbParam2.Location = New System.Drawing.Point(675, 91)
        Me.cmbParam2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbParam2.Name = "cmbParam2"
        Me.cmbParam2.Size = New System.Drawing.Size(212, 28)
        Me.cmbParam2.TabIndex = 16
        '
        'lblParam2
        '
        Me.lblParam2.AutoSize = True
        Me.lblParam2.Location = New System.Drawing.Point(671, 68)
        Me.lblParam2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblParam2.Name = "lblParam2"
        Me.lblParam2.Size = New System.Drawing.Size(0, 20)
        Me.lblParam2.TabIndex = 15
        '
        'lblParam3
        '
        Me.lblParam3.AutoSize = True
        Me.lblParam3.Location = New System.Drawing.Point(464, 125)
        Me.lblParam3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblParam3.Name = "lblParam3"
        Me.lblParam3.Size = New System.Drawing.Size(0, 20)
        Me.lblParam3.TabIndex = 14
        '
        'txtParam3
        '
        Me.txtParam3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtParam3.Location = New System.Drawing.Point(468, 150)
        Me.txtParam3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtParam3.Name = "txtParam3"
        Me.txtParam3.Size = New System.Drawing.Size(419, 26)
        Me.txtParam3.TabIndex = 13
        '
        'lblParam1
        '
        Me.lblParam1.AutoSize = True
        Me.lblParam1.Location = New System.Drawing.Point(464, 68)
        Me.lblParam1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblParam1.Name = "lblParam1"
        Me.lblParam1.Size = New System.Drawing.Size(0, 20)
        Me.lblParam1.TabIndex = 12
        '
        'cmbParam1
        '
        Me.cmbParam1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbParam1.FormattingEnabled = True
        Me.cmbParam1.Location = New System.Drawing.Point(468, 91)
        Me.cmbParam1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbParam1.Name = "cmbParam1"
        Me.cmbParam1.Size = New System.Drawing.Size(199, 28)
        Me.cmbParam1.TabIndex = 11
        '
        'cmbOperation1
        '
        Me.cmbOperation1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbOperation1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperation1.FormattingEnabled = True
        Me.cmbOperation1.Location = New System.Drawing.Point(20, 91)
        Me.cmbOperation1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOperation1.Name = "cmbOperation1"
        Me.cmbOperation1.Size = New System.Drawing.Size(302, 28)
        Me.cmbOperation1.TabIndex = 10
        '
        'lnkDSend
        '
        Me.lnkDSend.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkDSend.AutoSize = True
        Me.lnkDSend.Location = New System.Drawing.Point(16, 191)
        Me.lnkDSend.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDSend.Name = "lnkDSend"
        Me.lnkDSend.Size = New System.Drawing.Size(187, 20)
        Me.lnkDSend.TabIndex = 9
        Me.lnkDSend.TabStop = True
        Me.lnkDSend.Text = "Direct Send Telegramm"
        '
        'chkDSend
        '
        Me.chkDSend.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkDSend.AutoSize = True
        Me.chkDSend.Location = New System.Drawing.Point(20, 162)
        Me.chkDSend.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDSend.Name = "chkDSend"
        Me.chkDSend.Size = New System.Drawing.Size(209, 24)
        Me.chkDSend.TabIndex = 7
        Me.chkDSend.Text = "Direct Send Telegramm"
        Me.chkDSend.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 68)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Choose Operation:"
        '
        'cmbOperation2
        '
        Me.cmbOperation2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbOperation2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperation2.FormattingEnabled = True
        Me.cmbOperation2.Location = New System.Drawing.Point(20, 125)
        Me.cmbOperation2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOperation2.Name = "cmbOperation2"
        Me.cmbOperation2.Size = New System.Drawing.Size(302, 28)
        Me.cmbOperation2.TabIndex = 2
        '
        'cmdQuit
        '
        Me.cmdQuit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdQuit.Location = New System.Drawing.Point(895, 140)
        Me.cmdQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(174, 55)
        Me.cmdQuit.TabIndex = 1
        Me.cmdQuit.Text = "Quit Operation"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'cmdSData
        '
        Me.cmdSData.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSData.Location = New System.Drawing.Point(895, 78)
        Me.cmdSData.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSData.Name = "cmdSData"
        Me.cmdSData.Size = New System.Drawing.Size(174, 55)
        Me.cmdSData.TabIndex = 0
        Me.cmdSData.Text = "Send Telegramm"
        Me.cmdSData.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AllowMerge = False
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblProgram, Me.tsslblDate, Me.tsslblStatus, Me.tsslblIP, Me.tsslblCopyright})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 816)
        Me.StatusStrip1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1118, 28)
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslblProgram
        '
        Me.tsslblProgram.AutoSize = False
        Me.tsslblProgram.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblProgram.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslblProgram.Margin = New System.Windows.Forms.Padding(0, 3, 1, 1)
        Me.tsslblProgram.Name = "tsslblProgram"
        Me.tsslblProgram.Size = New System.Drawing.Size(140, 24)
        Me.tsslblProgram.Text = "Programversion"
        '
        'tsslblDate
        '
        Me.tsslblDate.AutoSize = False
        Me.tsslblDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblDate.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslblDate.Margin = New System.Windows.Forms.Padding(0, 3, 1, 1)
        Me.tsslblDate.Name = "tsslblDate"
        Me.tsslblDate.Size = New System.Drawing.Size(140, 24)
        Me.tsslblDate.Text = "Date/Time"
        '
        'tsslblStatus
        '
        Me.tsslblStatus.AutoSize = False
        Me.tsslblStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslblStatus.Margin = New System.Windows.Forms.Padding(0, 3, 1, 1)
        Me.tsslblStatus.Name = "tsslblStatus"
        Me.tsslblStatus.Size = New System.Drawing.Size(140, 24)
        Me.tsslblStatus.Text = "Connected: NO"
        '
        'tsslblIP
        '
        Me.tsslblIP.AutoSize = False
        Me.tsslblIP.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblIP.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslblIP.Margin = New System.Windows.Forms.Padding(0, 3, 1, 1)
        Me.tsslblIP.Name = "tsslblIP"
        Me.tsslblIP.Size = New System.Drawing.Size(140, 24)
        Me.tsslblIP.Text = "Your IP"
        '
        'tsslblCopyright
        '
        Me.tsslblCopyright.AutoSize = False
        Me.tsslblCopyright.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblCopyright.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslblCopyright.Margin = New System.Windows.Forms.Padding(0, 3, 1, 1)
        Me.tsslblCopyright.Name = "tsslblCopyright"
        Me.tsslblCopyright.Size = New System.Drawing.Size(300, 24)
        Me.tsslblCopyright.Text = "Copyright (2012) by Nordwerk Sensorik GmbH"
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Enabled = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1118, 844)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.gbxSendData)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "RFID Supervisor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbxSendData.ResumeLayout(False)
        Me.gbxSendData.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmbChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRcvHChannel As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHData As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHCount As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHWords As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHCmd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRcvChannel As System.Windows.Forms.TextBox
    Friend WithEvents lnkStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCommand As System.Windows.Forms.LinkLabel
    Friend WithEvents txtRcvData As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvCount As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvWord As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvCmd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLobe As System.Windows.Forms.Button
    Friend WithEvents cmdLog As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAnzeige As System.Windows.Forms.TextBox
    Friend WithEvents gbxSendData As System.Windows.Forms.GroupBox
    Friend WithEvents cmbOperation2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents cmdSData As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslblProgram As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblIP As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblCopyright As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkDSend As System.Windows.Forms.CheckBox
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents lnkDSend As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbOperation1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblParam1 As System.Windows.Forms.Label
    Friend WithEvents cmbParam1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblParam3 As System.Windows.Forms.Label
    Friend WithEvents txtParam3 As System.Windows.Forms.TextBox
    Friend WithEvents lblParam2 As System.Windows.Forms.Label
    Friend WithEvents cmbParam2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents rbHex As System.Windows.Forms.RadioButton
    Friend WithEvents rbASCII As System.Windows.Forms.RadioButton
    Friend WithEvents lnkNetw As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
    Public WithEvents txtRcvHStatus As System.Windows.Forms.TextBox
    Friend WithEvents cmbIP As System.Windows.Forms.ComboBox
End Class
