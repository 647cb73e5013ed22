Partial Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslblProgram = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblIP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblCopyright = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdLobe = New System.Windows.Forms.Button()
        Me.cmdLog = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.txtAnzeige = New System.Windows.Forms.TextBox()
        Me.tc1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdReadAllParam = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtALLRC = New System.Windows.Forms.TextBox()
        Me.txtALLIF = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtALLPT = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtALLCD = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtALLE5 = New System.Windows.Forms.TextBox()
        Me.txtALLAP = New System.Windows.Forms.TextBox()
        Me.txtALLQV = New System.Windows.Forms.TextBox()
        Me.txtALLNT = New System.Windows.Forms.TextBox()
        Me.txtALLSM = New System.Windows.Forms.TextBox()
        Me.txtALLMB = New System.Windows.Forms.TextBox()
        Me.txtALLQW = New System.Windows.Forms.TextBox()
        Me.txtALLTA = New System.Windows.Forms.TextBox()
        Me.rbdataascii = New System.Windows.Forms.RadioButton()
        Me.chkTooltips = New System.Windows.Forms.CheckBox()
        Me.lnkNet = New System.Windows.Forms.LinkLabel()
        Me.lnkWeb = New System.Windows.Forms.LinkLabel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmdwconf = New System.Windows.Forms.Button()
        Me.cmdimconf = New System.Windows.Forms.Button()
        Me.gbxaDirectSend = New System.Windows.Forms.GroupBox()
        Me.lnkDSend = New System.Windows.Forms.LinkLabel()
        Me.cmdManual = New System.Windows.Forms.Button()
        Me.txtManual = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gbxNT = New System.Windows.Forms.GroupBox()
        Me.nudNT = New System.Windows.Forms.NumericUpDown()
        Me.rbWrNT = New System.Windows.Forms.RadioButton()
        Me.rbRdNT = New System.Windows.Forms.RadioButton()
        Me.lnkDisplayNT = New System.Windows.Forms.LinkLabel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.gbxMemBank = New System.Windows.Forms.GroupBox()
        Me.rbwriteMemb = New System.Windows.Forms.RadioButton()
        Me.rbreadMemb = New System.Windows.Forms.RadioButton()
        Me.lnkMemoryBnk = New System.Windows.Forms.LinkLabel()
        Me.cmbmemb = New System.Windows.Forms.ComboBox()
        Me.gbxQVal = New System.Windows.Forms.GroupBox()
        Me.nudQW = New System.Windows.Forms.NumericUpDown()
        Me.lnkqVal = New System.Windows.Forms.LinkLabel()
        Me.rbwriteqval = New System.Windows.Forms.RadioButton()
        Me.rbreadqval = New System.Windows.Forms.RadioButton()
        Me.gbxaTransponder = New System.Windows.Forms.GroupBox()
        Me.rbMD = New System.Windows.Forms.RadioButton()
        Me.rbNumbTag = New System.Windows.Forms.RadioButton()
        Me.rbmemb = New System.Windows.Forms.RadioButton()
        Me.rbqval = New System.Windows.Forms.RadioButton()
        Me.rbctag = New System.Windows.Forms.RadioButton()
        Me.cmdCTag = New System.Windows.Forms.Button()
        Me.gbxCTag = New System.Windows.Forms.GroupBox()
        Me.mtbCTag = New System.Windows.Forms.MaskedTextBox()
        Me.chkCTManual = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbTags = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmdDisFilt = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.cmdReadWrite = New System.Windows.Forms.Button()
        Me.gbxWTag = New System.Windows.Forms.GroupBox()
        Me.chk16Bit = New System.Windows.Forms.CheckBox()
        Me.txtWordAddr = New System.Windows.Forms.TextBox()
        Me.chkWHex = New System.Windows.Forms.CheckBox()
        Me.chkWAscii = New System.Windows.Forms.CheckBox()
        Me.cmbNmbrWords = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtWData = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ListViewTID = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbReadWrite = New System.Windows.Forms.ComboBox()
        Me.gbxaReadWrite = New System.Windows.Forms.GroupBox()
        Me.optWords = New System.Windows.Forms.RadioButton()
        Me.optSFix = New System.Windows.Forms.RadioButton()
        Me.optFix = New System.Windows.Forms.RadioButton()
        Me.lvEPC = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdRSSI = New System.Windows.Forms.Button()
        Me.cmdClearList = New System.Windows.Forms.Button()
        Me.cmdSaveList = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.gbxRegionCode = New System.Windows.Forms.GroupBox()
        Me.chkWRC = New System.Windows.Forms.RadioButton()
        Me.chkRRC = New System.Windows.Forms.RadioButton()
        Me.cmbRC = New System.Windows.Forms.ComboBox()
        Me.lnkRC = New System.Windows.Forms.LinkLabel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.gbxSensingMode = New System.Windows.Forms.GroupBox()
        Me.chkSSM = New System.Windows.Forms.RadioButton()
        Me.chkRSM = New System.Windows.Forms.RadioButton()
        Me.nudSM = New System.Windows.Forms.NumericUpDown()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.gbxCDRM = New System.Windows.Forms.GroupBox()
        Me.chkSCD = New System.Windows.Forms.RadioButton()
        Me.chkRCD = New System.Windows.Forms.RadioButton()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cmbDRM10 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM9 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM5 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM8 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM7 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM6 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM1 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM4 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM3 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM2 = New System.Windows.Forms.ComboBox()
        Me.gbxReflection = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtRcVMF4 = New System.Windows.Forms.TextBox()
        Me.txtRcVMF3 = New System.Windows.Forms.TextBox()
        Me.txtRcVMF2 = New System.Windows.Forms.TextBox()
        Me.txtRcVMF1 = New System.Windows.Forms.TextBox()
        Me.gbxEStatus5 = New System.Windows.Forms.GroupBox()
        Me.chkSE5 = New System.Windows.Forms.RadioButton()
        Me.nudSE5 = New System.Windows.Forms.NumericUpDown()
        Me.chkRE5 = New System.Windows.Forms.RadioButton()
        Me.lnkEnhanced5 = New System.Windows.Forms.LinkLabel()
        Me.gbxTAllowed = New System.Windows.Forms.GroupBox()
        Me.nudTA = New System.Windows.Forms.NumericUpDown()
        Me.chkSTA = New System.Windows.Forms.RadioButton()
        Me.chkRTA = New System.Windows.Forms.RadioButton()
        Me.lnkTAllowed = New System.Windows.Forms.LinkLabel()
        Me.gbxaAntenna1 = New System.Windows.Forms.GroupBox()
        Me.rbRC = New System.Windows.Forms.RadioButton()
        Me.optDRM = New System.Windows.Forms.RadioButton()
        Me.rbSM = New System.Windows.Forms.RadioButton()
        Me.optE5 = New System.Windows.Forms.RadioButton()
        Me.rbMF = New System.Windows.Forms.RadioButton()
        Me.optTA = New System.Windows.Forms.RadioButton()
        Me.optERP = New System.Windows.Forms.RadioButton()
        Me.optPolar = New System.Windows.Forms.RadioButton()
        Me.cmdAntenna1 = New System.Windows.Forms.Button()
        Me.gbxPTrans = New System.Windows.Forms.GroupBox()
        Me.cmbPTTrans10 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans9 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans8 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans7 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans6 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans5 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans4 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans3 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans2 = New System.Windows.Forms.ComboBox()
        Me.cmbPTTrans1 = New System.Windows.Forms.ComboBox()
        Me.chkCTP1 = New System.Windows.Forms.CheckBox()
        Me.chkCTP10 = New System.Windows.Forms.CheckBox()
        Me.chkCTP9 = New System.Windows.Forms.CheckBox()
        Me.chkCTP8 = New System.Windows.Forms.CheckBox()
        Me.chkCTP7 = New System.Windows.Forms.CheckBox()
        Me.chkCTP6 = New System.Windows.Forms.CheckBox()
        Me.chkCTP5 = New System.Windows.Forms.CheckBox()
        Me.chkCTP4 = New System.Windows.Forms.CheckBox()
        Me.chkCTP3 = New System.Windows.Forms.CheckBox()
        Me.chkCTP2 = New System.Windows.Forms.CheckBox()
        Me.lnkPTransmit = New System.Windows.Forms.LinkLabel()
        Me.chkCPower = New System.Windows.Forms.RadioButton()
        Me.chkRPower = New System.Windows.Forms.RadioButton()
        Me.gbxAPolar = New System.Windows.Forms.GroupBox()
        Me.chkCPolar = New System.Windows.Forms.RadioButton()
        Me.chkRPolar = New System.Windows.Forms.RadioButton()
        Me.lnkAntennaPol = New System.Windows.Forms.LinkLabel()
        Me.cmbPolar = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.gbxNC = New System.Windows.Forms.GroupBox()
        Me.nudNC = New System.Windows.Forms.NumericUpDown()
        Me.rbNCWrite = New System.Windows.Forms.RadioButton()
        Me.rbNCRead = New System.Windows.Forms.RadioButton()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.gbxOM = New System.Windows.Forms.GroupBox()
        Me.lnkOM = New System.Windows.Forms.LinkLabel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cmbOMOut = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cmbOM = New System.Windows.Forms.ComboBox()
        Me.gbxACollision = New System.Windows.Forms.GroupBox()
        Me.bnWAC = New System.Windows.Forms.RadioButton()
        Me.bnRAC = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbAC = New System.Windows.Forms.ComboBox()
        Me.gbxaProtocol = New System.Windows.Forms.GroupBox()
        Me.rbNC = New System.Windows.Forms.RadioButton()
        Me.rbOM = New System.Windows.Forms.RadioButton()
        Me.optAC = New System.Windows.Forms.RadioButton()
        Me.rbFilterlist = New System.Windows.Forms.RadioButton()
        Me.rbSetfilter = New System.Windows.Forms.RadioButton()
        Me.rbFiltermode = New System.Windows.Forms.RadioButton()
        Me.rbIF = New System.Windows.Forms.RadioButton()
        Me.rbPM = New System.Windows.Forms.RadioButton()
        Me.gbxAddInfo = New System.Windows.Forms.GroupBox()
        Me.cmbIF = New System.Windows.Forms.ComboBox()
        Me.lnkIF = New System.Windows.Forms.LinkLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.rbRdIF = New System.Windows.Forms.RadioButton()
        Me.rbWrIF = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbProtocolModeSelect = New System.Windows.Forms.ComboBox()
        Me.chkRdPrtc = New System.Windows.Forms.RadioButton()
        Me.lnkPM = New System.Windows.Forms.LinkLabel()
        Me.chkWrPrtc = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtMaskdata = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmbBank = New System.Windows.Forms.ComboBox()
        Me.cmbFilterNo = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.rbTruncOff = New System.Windows.Forms.RadioButton()
        Me.rbTruncOn = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.rbOR = New System.Windows.Forms.RadioButton()
        Me.rbAND = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.rbNegOff = New System.Windows.Forms.RadioButton()
        Me.rbNegOn = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rbfiltermodeOFF = New System.Windows.Forms.RadioButton()
        Me.rbfiltermodeON = New System.Windows.Forms.RadioButton()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtFL3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtFL2 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtFL1 = New System.Windows.Forms.TextBox()
        Me.cmdFilterNumb = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCycle = New System.Windows.Forms.TextBox()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.cmdSaveChart = New System.Windows.Forms.Button()
        Me.cmdClearChart = New System.Windows.Forms.Button()
        Me.cmdRSSIstop = New System.Windows.Forms.Button()
        Me.cmdRSSIstart = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtRefresh = New System.Windows.Forms.TextBox()
        Me.chkAutoLog = New System.Windows.Forms.CheckBox()
        Me.cmdAutoRefresh = New System.Windows.Forms.Button()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.cmdRefreshDataLog = New System.Windows.Forms.Button()
        Me.cmdSaveLog = New System.Windows.Forms.Button()
        Me.gbxLogin = New System.Windows.Forms.GroupBox()
        Me.cmdLogin = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtPWLogging = New System.Windows.Forms.TextBox()
        Me.txtUserLogging = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.gbxCopyData = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtNmbrWords = New System.Windows.Forms.ComboBox()
        Me.txtWordAdd = New System.Windows.Forms.MaskedTextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtSuccessCopy = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtTag2 = New System.Windows.Forms.TextBox()
        Me.txtTag1 = New System.Windows.Forms.TextBox()
        Me.txtCopy2 = New System.Windows.Forms.TextBox()
        Me.txtCopy1 = New System.Windows.Forms.TextBox()
        Me.cmdCopyData = New System.Windows.Forms.Button()
        Me.cmdInitTags = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbMultiFrm = New System.Windows.Forms.RadioButton()
        Me.rbSingleFrm = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bnConnectedDev = New System.Windows.Forms.Button()
        Me.txtChn4 = New System.Windows.Forms.TextBox()
        Me.txtChn3 = New System.Windows.Forms.TextBox()
        Me.txtChn2 = New System.Windows.Forms.TextBox()
        Me.txtChn1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtVers = New System.Windows.Forms.TextBox()
        Me.cmbIP = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbSysCode = New System.Windows.Forms.ComboBox()
        Me.cmbChannel = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRcvHData = New System.Windows.Forms.TextBox()
        Me.txtRcvHChannel = New System.Windows.Forms.TextBox()
        Me.txtRcvHCount = New System.Windows.Forms.TextBox()
        Me.txtRcvHStatus = New System.Windows.Forms.TextBox()
        Me.txtRcvHLength = New System.Windows.Forms.TextBox()
        Me.txtRcvHCmd = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lnkStatus = New System.Windows.Forms.LinkLabel()
        Me.lnkCommand = New System.Windows.Forms.LinkLabel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.tipOne = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDataLogging = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRSSI = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtcurrentBank = New System.Windows.Forms.TextBox()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tc1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.gbxaDirectSend.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gbxNT.SuspendLayout()
        CType(Me.nudNT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxMemBank.SuspendLayout()
        Me.gbxQVal.SuspendLayout()
        CType(Me.nudQW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxaTransponder.SuspendLayout()
        Me.gbxCTag.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.gbxWTag.SuspendLayout()
        Me.gbxaReadWrite.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.gbxRegionCode.SuspendLayout()
        Me.gbxSensingMode.SuspendLayout()
        CType(Me.nudSM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxCDRM.SuspendLayout()
        Me.gbxReflection.SuspendLayout()
        Me.gbxEStatus5.SuspendLayout()
        CType(Me.nudSE5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxTAllowed.SuspendLayout()
        CType(Me.nudTA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxaAntenna1.SuspendLayout()
        Me.gbxPTrans.SuspendLayout()
        Me.gbxAPolar.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.gbxNC.SuspendLayout()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxOM.SuspendLayout()
        Me.gbxACollision.SuspendLayout()
        Me.gbxaProtocol.SuspendLayout()
        Me.gbxAddInfo.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.gbxLogin.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.gbxCopyData.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AllowMerge = False
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblProgram, Me.tsslblDate, Me.tsslblStatus, Me.tsslblIP, Me.tsslblCopyright})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1019)
        Me.StatusStrip1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1495, 28)
        Me.StatusStrip1.TabIndex = 1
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
        Me.tsslblProgram.Size = New System.Drawing.Size(200, 24)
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
        Me.tsslblDate.Size = New System.Drawing.Size(160, 24)
        Me.tsslblDate.Text = "Date/Time"
        '
        'tsslblStatus
        '
        Me.tsslblStatus.AutoSize = False
        Me.tsslblStatus.BackColor = System.Drawing.Color.Red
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
        Me.tsslblCopyright.Text = "Copyright (2015) by Example Sensors GmbH"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.txtAnzeige)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 825)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1487, 189)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Monitor"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdLobe)
        Me.GroupBox3.Controls.Add(Me.cmdLog)
        Me.GroupBox3.Controls.Add(Me.cmdClear)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(1211, 24)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(267, 157)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Useful"
        '
        'cmdLobe
        '
        Me.cmdLobe.Enabled = False
        Me.cmdLobe.Location = New System.Drawing.Point(15, 32)
        Me.cmdLobe.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLobe.Name = "cmdLobe"
        Me.cmdLobe.Size = New System.Drawing.Size(235, 30)
        Me.cmdLobe.TabIndex = 2
        Me.cmdLobe.TabStop = False
        Me.cmdLobe.Text = "Check lobe"
        Me.cmdLobe.UseVisualStyleBackColor = True
        '
        'cmdLog
        '
        Me.cmdLog.Location = New System.Drawing.Point(15, 70)
        Me.cmdLog.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLog.Name = "cmdLog"
        Me.cmdLog.Size = New System.Drawing.Size(235, 29)
        Me.cmdLog.TabIndex = 1
        Me.cmdLog.TabStop = False
        Me.cmdLog.Text = "Write Log-File"
        Me.tipOne.SetToolTip(Me.cmdLog, "Create Text-File containing all visible commands shown in the monitoring window." & _
        "")
        Me.cmdLog.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(15, 107)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(235, 31)
        Me.cmdClear.TabIndex = 0
        Me.cmdClear.TabStop = False
        Me.cmdClear.Text = "Clear Monitor"
        Me.tipOne.SetToolTip(Me.cmdClear, "Clear all commands shown in the monitoring window.")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'txtAnzeige
        '
        Me.txtAnzeige.Location = New System.Drawing.Point(4, 24)
        Me.txtAnzeige.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnzeige.Multiline = True
        Me.txtAnzeige.Name = "txtAnzeige"
        Me.txtAnzeige.ReadOnly = True
        Me.txtAnzeige.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnzeige.Size = New System.Drawing.Size(1188, 159)
        Me.txtAnzeige.TabIndex = 32
        Me.txtAnzeige.TabStop = False
        '
        'tc1
        '
        Me.tc1.Controls.Add(Me.TabPage1)
        Me.tc1.Controls.Add(Me.TabPage2)
        Me.tc1.Controls.Add(Me.TabPage3)
        Me.tc1.Controls.Add(Me.TabPage4)
        Me.tc1.Controls.Add(Me.TabPage7)
        Me.tc1.Controls.Add(Me.TabPage5)
        Me.tc1.Controls.Add(Me.TabPage6)
        Me.tc1.Controls.Add(Me.TabPage8)
        Me.tc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc1.HotTrack = True
        Me.tc1.Location = New System.Drawing.Point(4, 206)
        Me.tc1.Margin = New System.Windows.Forms.Padding(4)
        Me.tc1.Name = "tc1"
        Me.tc1.SelectedIndex = 0
        Me.tc1.Size = New System.Drawing.Size(1487, 516)
        Me.tc1.TabIndex = 52
        Me.tc1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmdReadAllParam)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.rbdataascii)
        Me.TabPage1.Controls.Add(Me.chkTooltips)
        Me.TabPage1.Controls.Add(Me.lnkNet)
        Me.TabPage1.Controls.Add(Me.lnkWeb)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.gbxaDirectSend)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Home"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmdReadAllParam
        '
        Me.cmdReadAllParam.Enabled = False
        Me.cmdReadAllParam.Location = New System.Drawing.Point(1040, 362)
        Me.cmdReadAllParam.Name = "cmdReadAllParam"
        Me.cmdReadAllParam.Size = New System.Drawing.Size(204, 73)
        Me.cmdReadAllParam.TabIndex = 28
        Me.cmdReadAllParam.Text = "Read all Parameter"
        Me.cmdReadAllParam.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label58)
        Me.GroupBox4.Controls.Add(Me.txtALLRC)
        Me.GroupBox4.Controls.Add(Me.txtALLIF)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.txtALLPT)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.txtALLCD)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txtALLE5)
        Me.GroupBox4.Controls.Add(Me.txtALLAP)
        Me.GroupBox4.Controls.Add(Me.txtALLQV)
        Me.GroupBox4.Controls.Add(Me.txtALLNT)
        Me.GroupBox4.Controls.Add(Me.txtALLSM)
        Me.GroupBox4.Controls.Add(Me.txtALLMB)
        Me.GroupBox4.Controls.Add(Me.txtALLQW)
        Me.GroupBox4.Controls.Add(Me.txtALLTA)
        Me.GroupBox4.Location = New System.Drawing.Point(852, 29)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(586, 327)
        Me.GroupBox4.TabIndex = 69
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Read all Parameter"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 283)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 20)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "Region Code"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(357, 284)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(92, 20)
        Me.Label58.TabIndex = 29
        Me.Label58.Text = "Information"
        '
        'txtALLRC
        '
        Me.txtALLRC.Location = New System.Drawing.Point(150, 277)
        Me.txtALLRC.Name = "txtALLRC"
        Me.txtALLRC.ReadOnly = True
        Me.txtALLRC.Size = New System.Drawing.Size(137, 26)
        Me.txtALLRC.TabIndex = 28
        '
        'txtALLIF
        '
        Me.txtALLIF.Location = New System.Drawing.Point(468, 281)
        Me.txtALLIF.Name = "txtALLIF"
        Me.txtALLIF.ReadOnly = True
        Me.txtALLIF.Size = New System.Drawing.Size(90, 26)
        Me.txtALLIF.TabIndex = 27
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(353, 81)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(109, 20)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "Enh. Status 5"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(344, 29)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(118, 20)
        Me.Label37.TabIndex = 25
        Me.Label37.Text = "Antenna Polar."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(7, 236)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(60, 20)
        Me.Label35.TabIndex = 24
        Me.Label35.Text = "CDRM"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(7, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(117, 20)
        Me.Label34.TabIndex = 23
        Me.Label34.Text = "Protocol Mode"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(333, 240)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(129, 20)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Number of Tags"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(347, 184)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(115, 20)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "Sensing Mode"
        '
        'txtALLPT
        '
        Me.txtALLPT.Location = New System.Drawing.Point(150, 182)
        Me.txtALLPT.Name = "txtALLPT"
        Me.txtALLPT.ReadOnly = True
        Me.txtALLPT.Size = New System.Drawing.Size(137, 26)
        Me.txtALLPT.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(350, 134)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 20)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "Memory Bank"
        '
        'txtALLCD
        '
        Me.txtALLCD.Location = New System.Drawing.Point(150, 230)
        Me.txtALLCD.Name = "txtALLCD"
        Me.txtALLCD.ReadOnly = True
        Me.txtALLCD.Size = New System.Drawing.Size(137, 26)
        Me.txtALLCD.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 140)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 20)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Q-Value"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 188)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(127, 20)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Power Transmit"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 87)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 20)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Tries Allowed"
        '
        'txtALLE5
        '
        Me.txtALLE5.Location = New System.Drawing.Point(468, 78)
        Me.txtALLE5.Name = "txtALLE5"
        Me.txtALLE5.ReadOnly = True
        Me.txtALLE5.Size = New System.Drawing.Size(90, 26)
        Me.txtALLE5.TabIndex = 10
        '
        'txtALLAP
        '
        Me.txtALLAP.Location = New System.Drawing.Point(468, 26)
        Me.txtALLAP.Name = "txtALLAP"
        Me.txtALLAP.ReadOnly = True
        Me.txtALLAP.Size = New System.Drawing.Size(90, 26)
        Me.txtALLAP.TabIndex = 9
        '
        'txtALLQV
        '
        Me.txtALLQV.Location = New System.Drawing.Point(150, 30)
        Me.txtALLQV.Name = "txtALLQV"
        Me.txtALLQV.ReadOnly = True
        Me.txtALLQV.Size = New System.Drawing.Size(137, 26)
        Me.txtALLQV.TabIndex = 7
        '
        'txtALLNT
        '
        Me.txtALLNT.Location = New System.Drawing.Point(468, 234)
        Me.txtALLNT.Name = "txtALLNT"
        Me.txtALLNT.ReadOnly = True
        Me.txtALLNT.Size = New System.Drawing.Size(90, 26)
        Me.txtALLNT.TabIndex = 5
        '
        'txtALLSM
        '
        Me.txtALLSM.Location = New System.Drawing.Point(468, 181)
        Me.txtALLSM.Name = "txtALLSM"
        Me.txtALLSM.ReadOnly = True
        Me.txtALLSM.Size = New System.Drawing.Size(90, 26)
        Me.txtALLSM.TabIndex = 4
        '
        'txtALLMB
        '
        Me.txtALLMB.Location = New System.Drawing.Point(468, 130)
        Me.txtALLMB.Name = "txtALLMB"
        Me.txtALLMB.ReadOnly = True
        Me.txtALLMB.Size = New System.Drawing.Size(90, 26)
        Me.txtALLMB.TabIndex = 3
        '
        'txtALLQW
        '
        Me.txtALLQW.Location = New System.Drawing.Point(150, 134)
        Me.txtALLQW.Name = "txtALLQW"
        Me.txtALLQW.ReadOnly = True
        Me.txtALLQW.Size = New System.Drawing.Size(137, 26)
        Me.txtALLQW.TabIndex = 2
        '
        'txtALLTA
        '
        Me.txtALLTA.Location = New System.Drawing.Point(150, 81)
        Me.txtALLTA.Name = "txtALLTA"
        Me.txtALLTA.ReadOnly = True
        Me.txtALLTA.Size = New System.Drawing.Size(137, 26)
        Me.txtALLTA.TabIndex = 1
        '
        'rbdataascii
        '
        Me.rbdataascii.AutoSize = True
        Me.rbdataascii.Location = New System.Drawing.Point(128, 437)
        Me.rbdataascii.Name = "rbdataascii"
        Me.rbdataascii.Size = New System.Drawing.Size(170, 24)
        Me.rbdataascii.TabIndex = 68
        Me.rbdataascii.TabStop = True
        Me.rbdataascii.Text = "dataascci_connect"
        Me.rbdataascii.UseVisualStyleBackColor = True
        Me.rbdataascii.Visible = False
        '
        'chkTooltips
        '
        Me.chkTooltips.AutoSize = True
        Me.chkTooltips.Checked = True
        Me.chkTooltips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTooltips.Location = New System.Drawing.Point(132, 292)
        Me.chkTooltips.Margin = New System.Windows.Forms.Padding(4)
        Me.chkTooltips.Name = "chkTooltips"
        Me.chkTooltips.Size = New System.Drawing.Size(148, 24)
        Me.chkTooltips.TabIndex = 38
        Me.chkTooltips.Text = "Tool-Tips on/off"
        Me.chkTooltips.UseVisualStyleBackColor = True
        '
        'lnkNet
        '
        Me.lnkNet.AutoSize = True
        Me.lnkNet.Location = New System.Drawing.Point(549, 292)
        Me.lnkNet.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkNet.Name = "lnkNet"
        Me.lnkNet.Size = New System.Drawing.Size(122, 40)
        Me.lnkNet.TabIndex = 37
        Me.lnkNet.TabStop = True
        Me.lnkNet.Text = "Show Network-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "connections"
        '
        'lnkWeb
        '
        Me.lnkWeb.AutoSize = True
        Me.lnkWeb.Location = New System.Drawing.Point(336, 292)
        Me.lnkWeb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.Size = New System.Drawing.Size(116, 20)
        Me.lnkWeb.TabIndex = 36
        Me.lnkWeb.TabStop = True
        Me.lnkWeb.Text = "Show Website"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cmdReset)
        Me.GroupBox9.Controls.Add(Me.cmdwconf)
        Me.GroupBox9.Controls.Add(Me.cmdimconf)
        Me.GroupBox9.Location = New System.Drawing.Point(132, 140)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(685, 128)
        Me.GroupBox9.TabIndex = 35
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "IUH"
        '
        'cmdReset
        '
        Me.cmdReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdReset.Enabled = False
        Me.cmdReset.Location = New System.Drawing.Point(495, 35)
        Me.cmdReset.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(144, 66)
        Me.cmdReset.TabIndex = 7
        Me.cmdReset.TabStop = False
        Me.cmdReset.Text = "Reset to default"
        Me.tipOne.SetToolTip(Me.cmdReset, "This command terminates all active commands. The device settings are reloaded.")
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'cmdwconf
        '
        Me.cmdwconf.Enabled = False
        Me.cmdwconf.Location = New System.Drawing.Point(53, 35)
        Me.cmdwconf.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdwconf.Name = "cmdwconf"
        Me.cmdwconf.Size = New System.Drawing.Size(145, 65)
        Me.cmdwconf.TabIndex = 3
        Me.cmdwconf.TabStop = False
        Me.cmdwconf.Text = "Export config-file"
        Me.tipOne.SetToolTip(Me.cmdwconf, "Creates Excel-File with all adjusted parameters.")
        Me.cmdwconf.UseVisualStyleBackColor = True
        '
        'cmdimconf
        '
        Me.cmdimconf.Enabled = False
        Me.cmdimconf.Location = New System.Drawing.Point(278, 34)
        Me.cmdimconf.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdimconf.Name = "cmdimconf"
        Me.cmdimconf.Size = New System.Drawing.Size(144, 65)
        Me.cmdimconf.TabIndex = 10
        Me.cmdimconf.Text = "Import config-file"
        Me.tipOne.SetToolTip(Me.cmdimconf, "Import a predefined Excel-File to config R/W head in a single process.")
        Me.cmdimconf.UseVisualStyleBackColor = True
        '
        'gbxaDirectSend
        '
        Me.gbxaDirectSend.Controls.Add(Me.lnkDSend)
        Me.gbxaDirectSend.Controls.Add(Me.cmdManual)
        Me.gbxaDirectSend.Controls.Add(Me.txtManual)
        Me.gbxaDirectSend.Enabled = False
        Me.gbxaDirectSend.Location = New System.Drawing.Point(132, 28)
        Me.gbxaDirectSend.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxaDirectSend.Name = "gbxaDirectSend"
        Me.gbxaDirectSend.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxaDirectSend.Size = New System.Drawing.Size(685, 105)
        Me.gbxaDirectSend.TabIndex = 5
        Me.gbxaDirectSend.TabStop = False
        Me.gbxaDirectSend.Text = "Direct send"
        '
        'lnkDSend
        '
        Me.lnkDSend.AutoSize = True
        Me.lnkDSend.Location = New System.Drawing.Point(16, 30)
        Me.lnkDSend.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDSend.Name = "lnkDSend"
        Me.lnkDSend.Size = New System.Drawing.Size(124, 20)
        Me.lnkDSend.TabIndex = 7
        Me.lnkDSend.TabStop = True
        Me.lnkDSend.Text = "Enter telegram:"
        '
        'cmdManual
        '
        Me.cmdManual.Enabled = False
        Me.cmdManual.Location = New System.Drawing.Point(471, 46)
        Me.cmdManual.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdManual.Name = "cmdManual"
        Me.cmdManual.Size = New System.Drawing.Size(192, 44)
        Me.cmdManual.TabIndex = 6
        Me.cmdManual.Text = "Send telegram"
        Me.cmdManual.UseVisualStyleBackColor = True
        '
        'txtManual
        '
        Me.txtManual.Enabled = False
        Me.txtManual.Location = New System.Drawing.Point(20, 54)
        Me.txtManual.Margin = New System.Windows.Forms.Padding(4)
        Me.txtManual.Name = "txtManual"
        Me.txtManual.Size = New System.Drawing.Size(436, 26)
        Me.txtManual.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gbxNT)
        Me.TabPage2.Controls.Add(Me.gbxMemBank)
        Me.TabPage2.Controls.Add(Me.gbxQVal)
        Me.TabPage2.Controls.Add(Me.gbxaTransponder)
        Me.TabPage2.Controls.Add(Me.cmdCTag)
        Me.TabPage2.Controls.Add(Me.gbxCTag)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Transponder"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gbxNT
        '
        Me.gbxNT.Controls.Add(Me.nudNT)
        Me.gbxNT.Controls.Add(Me.rbWrNT)
        Me.gbxNT.Controls.Add(Me.rbRdNT)
        Me.gbxNT.Controls.Add(Me.lnkDisplayNT)
        Me.gbxNT.Controls.Add(Me.Label20)
        Me.gbxNT.Enabled = False
        Me.gbxNT.Location = New System.Drawing.Point(282, 283)
        Me.gbxNT.Name = "gbxNT"
        Me.gbxNT.Size = New System.Drawing.Size(553, 82)
        Me.gbxNT.TabIndex = 44
        Me.gbxNT.TabStop = False
        Me.gbxNT.Text = "Number of Tags"
        '
        'nudNT
        '
        Me.nudNT.Enabled = False
        Me.nudNT.Location = New System.Drawing.Point(165, 43)
        Me.nudNT.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudNT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNT.Name = "nudNT"
        Me.nudNT.Size = New System.Drawing.Size(66, 26)
        Me.nudNT.TabIndex = 53
        Me.nudNT.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'rbWrNT
        '
        Me.rbWrNT.AutoSize = True
        Me.rbWrNT.Enabled = False
        Me.rbWrNT.Location = New System.Drawing.Point(87, 37)
        Me.rbWrNT.Margin = New System.Windows.Forms.Padding(4)
        Me.rbWrNT.Name = "rbWrNT"
        Me.rbWrNT.Size = New System.Drawing.Size(70, 24)
        Me.rbWrNT.TabIndex = 37
        Me.rbWrNT.Text = "Write"
        Me.rbWrNT.UseVisualStyleBackColor = True
        '
        'rbRdNT
        '
        Me.rbRdNT.Checked = True
        Me.rbRdNT.Enabled = False
        Me.rbRdNT.Location = New System.Drawing.Point(4, 37)
        Me.rbRdNT.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRdNT.Name = "rbRdNT"
        Me.rbRdNT.Size = New System.Drawing.Size(75, 21)
        Me.rbRdNT.TabIndex = 36
        Me.rbRdNT.TabStop = True
        Me.rbRdNT.Text = "Read"
        Me.rbRdNT.UseVisualStyleBackColor = True
        '
        'lnkDisplayNT
        '
        Me.lnkDisplayNT.Location = New System.Drawing.Point(242, 46)
        Me.lnkDisplayNT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDisplayNT.Name = "lnkDisplayNT"
        Me.lnkDisplayNT.Size = New System.Drawing.Size(199, 31)
        Me.lnkDisplayNT.TabIndex = 38
        Me.lnkDisplayNT.TabStop = True
        Me.lnkDisplayNT.Text = "Number of Tags"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(161, 20)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(134, 20)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Number of Tags:"
        '
        'gbxMemBank
        '
        Me.gbxMemBank.Controls.Add(Me.rbwriteMemb)
        Me.gbxMemBank.Controls.Add(Me.rbreadMemb)
        Me.gbxMemBank.Controls.Add(Me.lnkMemoryBnk)
        Me.gbxMemBank.Controls.Add(Me.cmbmemb)
        Me.gbxMemBank.Enabled = False
        Me.gbxMemBank.Location = New System.Drawing.Point(280, 186)
        Me.gbxMemBank.Name = "gbxMemBank"
        Me.gbxMemBank.Size = New System.Drawing.Size(555, 91)
        Me.gbxMemBank.TabIndex = 43
        Me.gbxMemBank.TabStop = False
        Me.gbxMemBank.Text = "Memory Bank"
        '
        'rbwriteMemb
        '
        Me.rbwriteMemb.AutoSize = True
        Me.rbwriteMemb.Location = New System.Drawing.Point(88, 27)
        Me.rbwriteMemb.Margin = New System.Windows.Forms.Padding(4)
        Me.rbwriteMemb.Name = "rbwriteMemb"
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
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.chkSTA.Location = New System.Drawing.Point(28, 56)
        Me.chkSTA.Name = "chkSTA"
        Me.chkSTA.Size = New System.Drawing.Size(87, 24)
        Me.chkSTA.TabIndex = 43
        Me.chkSTA.Text = "Change"
        Me.chkSTA.UseVisualStyleBackColor = True
        '
        'chkRTA
        '
        Me.chkRTA.AutoSize = True
        Me.chkRTA.Checked = True
        Me.chkRTA.Location = New System.Drawing.Point(28, 26)
        Me.chkRTA.Name = "chkRTA"
        Me.chkRTA.Size = New System.Drawing.Size(69, 24)
        Me.chkRTA.TabIndex = 42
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
        Me.lnkTAllowed.TabStop = True
        Me.lnkTAllowed.Text = "Enter a value:"
        '
        'gbxaAntenna1
        '
        Me.gbxaAntenna1.Controls.Add(Me.rbRC)
        Me.gbxaAntenna1.Controls.Add(Me.optDRM)
        Me.gbxaAntenna1.Controls.Add(Me.rbSM)
        Me.gbxaAntenna1.Controls.Add(Me.optE5)
        Me.gbxaAntenna1.Controls.Add(Me.rbMF)
        Me.gbxaAntenna1.Controls.Add(Me.optTA)
        Me.gbxaAntenna1.Controls.Add(Me.optERP)
        Me.gbxaAntenna1.Controls.Add(Me.optPolar)
        Me.gbxaAntenna1.Enabled = False
        Me.gbxaAntenna1.Location = New System.Drawing.Point(11, 121)
        Me.gbxaAntenna1.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxaAntenna1.Name = "gbxaAntenna1"
        Me.gbxaAntenna1.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxaAntenna1.Size = New System.Drawing.Size(206, 303)
        Me.gbxaAntenna1.TabIndex = 9
        Me.gbxaAntenna1.TabStop = False
        Me.gbxaAntenna1.Text = "Select operation:"
        '
        'rbRC
        '
        Me.rbRC.AutoSize = True
        Me.rbRC.Location = New System.Drawing.Point(8, 258)
        Me.rbRC.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRC.Name = "rbRC"
        Me.rbRC.Size = New System.Drawing.Size(166, 24)
        Me.rbRC.TabIndex = 38
        Me.rbRC.TabStop = True
        Me.rbRC.Text = "Region Code - RC"
        Me.tipOne.SetToolTip(Me.rbRC, "Country identifier to operate within a maximum frequency range with the appropria" & _
                "te settings for the relevant country." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rbRC.UseVisualStyleBackColor = True
        '
        'optDRM
        '
        Me.optDRM.AutoSize = True
        Me.optDRM.Location = New System.Drawing.Point(8, 226)
        Me.optDRM.Margin = New System.Windows.Forms.Padding(4)
        Me.optDRM.Name = "optDRM"
        Me.optDRM.Size = New System.Drawing.Size(176, 24)
        Me.optDRM.TabIndex = 3
        Me.optDRM.TabStop = True
        Me.optDRM.Text = "Channel DRM - CD"
        Me.tipOne.SetToolTip(Me.optDRM, "Allows several read/write heads to be operated close to each other simultaneousl" & _
                "y without interference.")
        Me.optDRM.UseVisualStyleBackColor = True
        '
        'rbSM
        '
        Me.rbSM.AutoSize = True
        Me.rbSM.Location = New System.Drawing.Point(8, 193)
        Me.rbSM.Margin = New System.Windows.Forms.Padding(4)
        Me.rbSM.Name = "rbSM"
        Me.rbSM.Size = New System.Drawing.Size(177, 24)
        Me.rbSM.TabIndex = 37
        Me.rbSM.Text = "Sensing Mode - SM"
        Me.tipOne.SetToolTip(Me.rbSM, "The parameter SM defines a pause time in milliseconds. This pause time is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "executed o" & _
                "nce all runs are complete.")
        Me.rbSM.UseVisualStyleBackColor = True
        '
        'optE5
        '
        Me.optE5.AutoSize = True
        Me.optE5.Location = New System.Drawing.Point(8, 161)
        Me.optE5.Margin = New System.Windows.Forms.Padding(4)
        Me.optE5.Name = "optE5"
        Me.optE5.Size = New System.Drawing.Size(193, 24)
        Me.optE5.TabIndex = 2
        Me.optE5.Text = "Enhanced Status - E5"
        Me.tipOne.SetToolTip(Me.optE5, "This parameter sets the number of unsuccessful read/write attempts until a statu" & _
                "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5 is output for an enhanced command, or outputs the number.")
        Me.optE5.UseVisualStyleBackColor = True
        '
        'rbMF
        '
        Me.rbMF.AutoSize = True
        Me.rbMF.Location = New System.Drawing.Point(8, 96)
        Me.rbMF.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMF.Name = "rbMF"
        Me.rbMF.Size = New System.Drawing.Size(197, 24)
        Me.rbMF.TabIndex = 2
        Me.rbMF.Text = "Measure Reflect. - MF"
        Me.tipOne.SetToolTip(Me.rbMF, "This parameter measures the reflected transmitting power of the antenna and the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "environment." & _
                "")
        Me.rbMF.UseVisualStyleBackColor = True
        '
        'optTA
        '
        Me.optTA.AutoSize = True
        Me.optTA.Location = New System.Drawing.Point(8, 129)
        Me.optTA.Margin = New System.Windows.Forms.Padding(4)
        Me.optTA.Name = "optTA"
        Me.optTA.Size = New System.Drawing.Size(166, 24)
        Me.optTA.TabIndex = 1
        Me.optTA.Text = "Tries allowed - TA"
        Me.tipOne.SetToolTip(Me.optTA, "This parameter sets the permitted number of write or read attempts, or outputs th" & _
                "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "permitted number of attempts.")
        Me.optTA.UseVisualStyleBackColor = True
        '
        'optERP
        '
        Me.optERP.AutoSize = True
        Me.optERP.Location = New System.Drawing.Point(8, 32)
        Me.optERP.Margin = New System.Windows.Forms.Padding(4)
        Me.optERP.Name = "optERP"
        Me.optERP.Size = New System.Drawing.Size(185, 24)
        Me.optERP.TabIndex = 1
        Me.optERP.Text = "Power Transmit - PT"
        Me.tipOne.SetToolTip(Me.optERP, "This parameter sets the transmitting power in mWerp or reads out the set" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "transmitting pow" & _
                "er.")
        Me.optERP.UseVisualStyleBackColor = True
        '
        'optPolar
        '
        Me.optPolar.AutoSize = True
        Me.optPolar.Location = New System.Drawing.Point(8, 64)
        Me.optPolar.Margin = New System.Windows.Forms.Padding(4)
        Me.optPolar.Name = "optPolar"
        Me.optPolar.Size = New System.Drawing.Size(162, 24)
        Me.optPolar.TabIndex = 0
        Me.optPolar.Text = "Antenna Pol. - AP"
        Me.tipOne.SetToolTip(Me.optPolar, "This parameter switches polarization to linear/circular or reads out the current" & _
                "ly" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "set polarization." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only works with IUH-F190-V1-FR*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "No support for IUH-F" & _
                "190-V1-EU.")
        Me.optPolar.UseVisualStyleBackColor = True
        '
        'cmdAntenna1
        '
        Me.cmdAntenna1.Enabled = False
        Me.cmdAntenna1.Location = New System.Drawing.Point(1293, 18)
        Me.cmdAntenna1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAntenna1.Name = "cmdAntenna1"
        Me.cmdAntenna1.Size = New System.Drawing.Size(178, 95)
        Me.cmdAntenna1.TabIndex = 6
        Me.cmdAntenna1.TabStop = False
        Me.cmdAntenna1.Text = "Transmit"
        Me.cmdAntenna1.UseVisualStyleBackColor = True
        '
        'gbxPTrans
        '
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans10)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans9)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans8)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans7)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans6)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans5)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans4)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans3)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans2)
        Me.gbxPTrans.Controls.Add(Me.cmbPTTrans1)
        Me.gbxPTrans.Controls.Add(Me.chkCTP1)
        Me.gbxPTrans.Controls.Add(Me.chkCTP10)
        Me.gbxPTrans.Controls.Add(Me.chkCTP9)
        Me.gbxPTrans.Controls.Add(Me.chkCTP8)
        Me.gbxPTrans.Controls.Add(Me.chkCTP7)
        Me.gbxPTrans.Controls.Add(Me.chkCTP6)
        Me.gbxPTrans.Controls.Add(Me.chkCTP5)
        Me.gbxPTrans.Controls.Add(Me.chkCTP4)
        Me.gbxPTrans.Controls.Add(Me.chkCTP3)
        Me.gbxPTrans.Controls.Add(Me.chkCTP2)
        Me.gbxPTrans.Controls.Add(Me.chkCPower)
        Me.gbxPTrans.Controls.Add(Me.chkRPower)
        Me.gbxPTrans.Controls.Add(Me.lnkPTransmit)
        Me.gbxPTrans.Enabled = False
        Me.gbxPTrans.Location = New System.Drawing.Point(244, 22)
        Me.gbxPTrans.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxPTrans.Name = "gbxPTrans"
        Me.gbxPTrans.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxPTrans.Size = New System.Drawing.Size(1030, 91)
        Me.gbxPTrans.TabIndex = 5
        Me.gbxPTrans.TabStop = False
        Me.gbxPTrans.Text = "Power Transmit - PT"
        '
        'cmbPTTrans10
        '
        Me.cmbPTTrans10.Enabled = False
        Me.cmbPTTrans10.FormattingEnabled = True
        Me.cmbPTTrans10.Location = New System.Drawing.Point(865, 54)
        Me.cmbPTTrans10.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans10.Name = "cmbPTTrans10"
        Me.cmbPTTrans10.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans10.TabIndex = 72
        '
        'cmbPTTrans9
        '
        Me.cmbPTTrans9.Enabled = False
        Me.cmbPTTrans9.FormattingEnabled = True
        Me.cmbPTTrans9.Location = New System.Drawing.Point(865, 18)
        Me.cmbPTTrans9.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans9.Name = "cmbPTTrans9"
        Me.cmbPTTrans9.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans9.TabIndex = 71
        '
        'cmbPTTrans8
        '
        Me.cmbPTTrans8.Enabled = False
        Me.cmbPTTrans8.FormattingEnabled = True
        Me.cmbPTTrans8.Location = New System.Drawing.Point(719, 53)
        Me.cmbPTTrans8.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans8.Name = "cmbPTTrans8"
        Me.cmbPTTrans8.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans8.TabIndex = 70
        '
        'cmbPTTrans7
        '
        Me.cmbPTTrans7.Enabled = False
        Me.cmbPTTrans7.FormattingEnabled = True
        Me.cmbPTTrans7.Location = New System.Drawing.Point(719, 18)
        Me.cmbPTTrans7.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans7.Name = "cmbPTTrans7"
        Me.cmbPTTrans7.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans7.TabIndex = 69
        '
        'cmbPTTrans6
        '
        Me.cmbPTTrans6.Enabled = False
        Me.cmbPTTrans6.FormattingEnabled = True
        Me.cmbPTTrans6.Location = New System.Drawing.Point(569, 53)
        Me.cmbPTTrans6.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans6.Name = "cmbPTTrans6"
        Me.cmbPTTrans6.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans6.TabIndex = 68
        '
        'cmbPTTrans5
        '
        Me.cmbPTTrans5.Enabled = False
        Me.cmbPTTrans5.FormattingEnabled = True
        Me.cmbPTTrans5.Location = New System.Drawing.Point(569, 17)
        Me.cmbPTTrans5.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans5.Name = "cmbPTTrans5"
        Me.cmbPTTrans5.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans5.TabIndex = 67
        '
        'cmbPTTrans4
        '
        Me.cmbPTTrans4.Enabled = False
        Me.cmbPTTrans4.FormattingEnabled = True
        Me.cmbPTTrans4.Location = New System.Drawing.Point(428, 54)
        Me.cmbPTTrans4.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans4.Name = "cmbPTTrans4"
        Me.cmbPTTrans4.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans4.TabIndex = 66
        '
        'cmbPTTrans3
        '
        Me.cmbPTTrans3.Enabled = False
        Me.cmbPTTrans3.FormattingEnabled = True
        Me.cmbPTTrans3.Location = New System.Drawing.Point(428, 18)
        Me.cmbPTTrans3.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans3.Name = "cmbPTTrans3"
        Me.cmbPTTrans3.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans3.TabIndex = 65
        '
        'cmbPTTrans2
        '
        Me.cmbPTTrans2.Enabled = False
        Me.cmbPTTrans2.FormattingEnabled = True
        Me.cmbPTTrans2.Location = New System.Drawing.Point(286, 55)
        Me.cmbPTTrans2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans2.Name = "cmbPTTrans2"
        Me.cmbPTTrans2.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans2.TabIndex = 64
        '
        'cmbPTTrans1
        '
        Me.cmbPTTrans1.Enabled = False
        Me.cmbPTTrans1.FormattingEnabled = True
        Me.cmbPTTrans1.Location = New System.Drawing.Point(286, 19)
        Me.cmbPTTrans1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPTTrans1.Name = "cmbPTTrans1"
        Me.cmbPTTrans1.Size = New System.Drawing.Size(72, 28)
        Me.cmbPTTrans1.TabIndex = 63
        '
        'chkCTP1
        '
        Me.chkCTP1.Location = New System.Drawing.Point(228, 22)
        Me.chkCTP1.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP1.Name = "chkCTP1"
        Me.chkCTP1.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP1.TabIndex = 62
        Me.chkCTP1.TabStop = False
        Me.chkCTP1.Text = "PT1"
        Me.chkCTP1.UseVisualStyleBackColor = True
        '
        'chkCTP10
        '
        Me.chkCTP10.AutoSize = True
        Me.chkCTP10.Location = New System.Drawing.Point(801, 56)
        Me.chkCTP10.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP10.Name = "chkCTP10"
        Me.chkCTP10.Size = New System.Drawing.Size(70, 24)
        Me.chkCTP10.TabIndex = 61
        Me.chkCTP10.TabStop = False
        Me.chkCTP10.Text = "PT10"
        Me.chkCTP10.UseVisualStyleBackColor = True
        '
        'chkCTP9
        '
        Me.chkCTP9.Location = New System.Drawing.Point(801, 22)
        Me.chkCTP9.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP9.Name = "chkCTP9"
        Me.chkCTP9.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP9.TabIndex = 60
        Me.chkCTP9.TabStop = False
        Me.chkCTP9.Text = "PT9"
        Me.chkCTP9.UseVisualStyleBackColor = True
        '
        'chkCTP8
        '
        Me.chkCTP8.Location = New System.Drawing.Point(656, 54)
        Me.chkCTP8.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP8.Name = "chkCTP8"
        Me.chkCTP8.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP8.TabIndex = 59
        Me.chkCTP8.TabStop = False
        Me.chkCTP8.Text = "PT8"
        Me.chkCTP8.UseVisualStyleBackColor = True
        '
        'chkCTP7
        '
        Me.chkCTP7.Location = New System.Drawing.Point(656, 22)
        Me.chkCTP7.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP7.Name = "chkCTP7"
        Me.chkCTP7.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP7.TabIndex = 58
        Me.chkCTP7.TabStop = False
        Me.chkCTP7.Text = "PT7"
        Me.chkCTP7.UseVisualStyleBackColor = True
        '
        'chkCTP6
        '
        Me.chkCTP6.Location = New System.Drawing.Point(511, 57)
        Me.chkCTP6.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP6.Name = "chkCTP6"
        Me.chkCTP6.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP6.TabIndex = 57
        Me.chkCTP6.TabStop = False
        Me.chkCTP6.Text = "PT6"
        Me.chkCTP6.UseVisualStyleBackColor = True
        '
        'chkCTP5
        '
        Me.chkCTP5.Location = New System.Drawing.Point(511, 22)
        Me.chkCTP5.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP5.Name = "chkCTP5"
        Me.chkCTP5.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP5.TabIndex = 56
        Me.chkCTP5.TabStop = False
        Me.chkCTP5.Text = "PT5"
        Me.chkCTP5.UseVisualStyleBackColor = True
        '
        'chkCTP4
        '
        Me.chkCTP4.Location = New System.Drawing.Point(366, 54)
        Me.chkCTP4.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP4.Name = "chkCTP4"
        Me.chkCTP4.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP4.TabIndex = 55
        Me.chkCTP4.TabStop = False
        Me.chkCTP4.Text = "PT4"
        Me.chkCTP4.UseVisualStyleBackColor = True
        '
        'chkCTP3
        '
        Me.chkCTP3.Location = New System.Drawing.Point(366, 21)
        Me.chkCTP3.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP3.Name = "chkCTP3"
        Me.chkCTP3.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP3.TabIndex = 54
        Me.chkCTP3.TabStop = False
        Me.chkCTP3.Text = "PT3"
        Me.chkCTP3.UseVisualStyleBackColor = True
        '
        'chkCTP2
        '
        Me.chkCTP2.Location = New System.Drawing.Point(228, 58)
        Me.chkCTP2.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCTP2.Name = "chkCTP2"
        Me.chkCTP2.Size = New System.Drawing.Size(68, 25)
        Me.chkCTP2.TabIndex = 53
        Me.chkCTP2.TabStop = False
        Me.chkCTP2.Text = "PT2"
        Me.chkCTP2.UseVisualStyleBackColor = True
        '
        'chkCPower
        '
        Me.chkCPower.AutoSize = True
        Me.chkCPower.Location = New System.Drawing.Point(28, 53)
        Me.chkCPower.Name = "chkCPower"
        Me.chkCPower.Size = New System.Drawing.Size(87, 24)
        Me.chkCPower.TabIndex = 41
        Me.chkCPower.Text = "Change"
        Me.chkCPower.UseVisualStyleBackColor = True
        '
        'chkRPower
        '
        Me.chkRPower.AutoSize = True
        Me.chkRPower.Checked = True
        Me.chkRPower.Location = New System.Drawing.Point(28, 23)
        Me.chkRPower.Name = "chkRPower"
        Me.chkRPower.Size = New System.Drawing.Size(69, 24)
        Me.chkRPower.TabIndex = 40
        Me.chkRPower.TabStop = True
        Me.chkRPower.Text = "Read"
        Me.chkRPower.UseVisualStyleBackColor = True
        '
        'lnkPTransmit
        '
        Me.lnkPTransmit.AutoSize = True
        Me.lnkPTransmit.Location = New System.Drawing.Point(116, 25)
        Me.lnkPTransmit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkPTransmit.Name = "lnkPTransmit"
        Me.lnkPTransmit.Size = New System.Drawing.Size(98, 20)
        Me.lnkPTransmit.TabIndex = 16
        Me.lnkPTransmit.TabStop = True
        Me.lnkPTransmit.Text = "Enter value:"
        '
        'gbxAPolar
        '
        Me.gbxAPolar.Controls.Add(Me.chkCPolar)
        Me.gbxAPolar.Controls.Add(Me.chkRPolar)
        Me.gbxAPolar.Controls.Add(Me.lnkAntennaPol)
        Me.gbxAPolar.Controls.Add(Me.cmbPolar)
        Me.gbxAPolar.Controls.Add(Me.Label3)
        Me.gbxAPolar.Enabled = False
        Me.gbxAPolar.Location = New System.Drawing.Point(242, 121)
        Me.gbxAPolar.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxAPolar.Name = "gbxAPolar"
        Me.gbxAPolar.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxAPolar.Size = New System.Drawing.Size(440, 129)
        Me.gbxAPolar.TabIndex = 4
        Me.gbxAPolar.TabStop = False
        Me.gbxAPolar.Text = "Antenna Polarization - AP"
        '
        'chkCPolar
        '
        Me.chkCPolar.AutoSize = True
        Me.chkCPolar.Location = New System.Drawing.Point(30, 56)
        Me.chkCPolar.Name = "chkCPolar"
        Me.chkCPolar.Size = New System.Drawing.Size(87, 24)
        Me.chkCPolar.TabIndex = 43
        Me.chkCPolar.Text = "Change"
        Me.chkCPolar.UseVisualStyleBackColor = True
        '
        'chkRPolar
        '
        Me.chkRPolar.AutoSize = True
        Me.chkRPolar.Checked = True
        Me.chkRPolar.Location = New System.Drawing.Point(30, 26)
        Me.chkRPolar.Name = "chkRPolar"
        Me.chkRPolar.Size = New System.Drawing.Size(69, 24)
        Me.chkRPolar.TabIndex = 42
        Me.chkRPolar.TabStop = True
        Me.chkRPolar.Text = "Read"
        Me.chkRPolar.UseVisualStyleBackColor = True
        '
        'lnkAntennaPol
        '
        Me.lnkAntennaPol.AutoSize = True
        Me.lnkAntennaPol.Location = New System.Drawing.Point(181, 60)
        Me.lnkAntennaPol.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkAntennaPol.Name = "lnkAntennaPol"
        Me.lnkAntennaPol.Size = New System.Drawing.Size(129, 20)
        Me.lnkAntennaPol.TabIndex = 37
        Me.lnkAntennaPol.TabStop = True
        Me.lnkAntennaPol.Text = "Choose a value:"
        '
        'cmbPolar
        '
        Me.cmbPolar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPolar.Enabled = False
        Me.cmbPolar.FormattingEnabled = True
        Me.cmbPolar.Location = New System.Drawing.Point(185, 88)
        Me.cmbPolar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPolar.Name = "cmbPolar"
        Me.cmbPolar.Size = New System.Drawing.Size(240, 28)
        Me.cmbPolar.TabIndex = 5
        Me.cmbPolar.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 96)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Select polarization:"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.gbxNC)
        Me.TabPage7.Controls.Add(Me.gbxOM)
        Me.TabPage7.Controls.Add(Me.gbxACollision)
        Me.TabPage7.Controls.Add(Me.gbxaProtocol)
        Me.TabPage7.Controls.Add(Me.gbxAddInfo)
        Me.TabPage7.Controls.Add(Me.GroupBox8)
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Controls.Add(Me.GroupBox6)
        Me.TabPage7.Controls.Add(Me.GroupBox15)
        Me.TabPage7.Controls.Add(Me.cmdFilterNumb)
        Me.TabPage7.Location = New System.Drawing.Point(4, 29)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Size = New System.Drawing.Size(1479, 483)
        Me.TabPage7.TabIndex = 9
        Me.TabPage7.Text = "Parameter -2-"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'gbxNC
        '
        Me.gbxNC.Controls.Add(Me.nudNC)
        Me.gbxNC.Controls.Add(Me.rbNCWrite)
        Me.gbxNC.Controls.Add(Me.rbNCRead)
        Me.gbxNC.Controls.Add(Me.Label61)
        Me.gbxNC.Enabled = False
        Me.gbxNC.Location = New System.Drawing.Point(1106, 250)
        Me.gbxNC.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxNC.Name = "gbxNC"
        Me.gbxNC.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxNC.Size = New System.Drawing.Size(193, 201)
        Me.gbxNC.TabIndex = 38
        Me.gbxNC.TabStop = False
        Me.gbxNC.Text = "No. of Channels - NC"
        '
        'nudNC
        '
        Me.nudNC.Location = New System.Drawing.Point(8, 132)
        Me.nudNC.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudNC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNC.Name = "nudNC"
        Me.nudNC.Size = New System.Drawing.Size(70, 26)
        Me.nudNC.TabIndex = 36
        Me.nudNC.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'rbNCWrite
        '
        Me.rbNCWrite.AutoSize = True
        Me.rbNCWrite.Location = New System.Drawing.Point(8, 62)
        Me.rbNCWrite.Margin = New System.Windows.Forms.Padding(4)
        Me.rbNCWrite.Name = "rbNCWrite"
        Me.rbNCWrite.Size = New System.Drawing.Size(87, 24)
        Me.rbNCWrite.TabIndex = 35
        Me.rbNCWrite.TabStop = True
        Me.rbNCWrite.Text = "Change"
        Me.rbNCWrite.UseVisualStyleBackColor = True
        '
        'rbNCRead
        '
        Me.rbNCRead.AutoSize = True
        Me.rbNCRead.Location = New System.Drawing.Point(8, 30)
        Me.rbNCRead.Margin = New System.Windows.Forms.Padding(4)
        Me.rbNCRead.Name = "rbNCRead"
        Me.rbNCRead.Size = New System.Drawing.Size(69, 24)
        Me.rbNCRead.TabIndex = 34
        Me.rbNCRead.TabStop = True
        Me.rbNCRead.Text = "Read"
        Me.rbNCRead.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(4, 100)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(140, 20)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "Select operation :"
        '
        'gbxOM
        '
        Me.gbxOM.Controls.Add(Me.lnkOM)
        Me.gbxOM.Controls.Add(Me.Label57)
        Me.gbxOM.Controls.Add(Me.cmbOMOut)
        Me.gbxOM.Controls.Add(Me.Label56)
        Me.gbxOM.Controls.Add(Me.cmbOM)
        Me.gbxOM.Enabled = False
        Me.gbxOM.Location = New System.Drawing.Point(905, 250)
        Me.gbxOM.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxOM.Name = "gbxOM"
        Me.gbxOM.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxOM.Size = New System.Drawing.Size(193, 201)
        Me.gbxOM.TabIndex = 37
        Me.gbxOM.TabStop = False
        Me.gbxOM.Text = "Output Mode - OM"
        '
        'lnkOM
        '
        Me.lnkOM.Location = New System.Drawing.Point(8, 166)
        Me.lnkOM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkOM.Name = "lnkOM"
        Me.lnkOM.Size = New System.Drawing.Size(111, 31)
        Me.lnkOM.TabIndex = 32
        Me.lnkOM.TabStop = True
        Me.lnkOM.Text = "Help"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(4, 26)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(183, 20)
        Me.Label57.TabIndex = 13
        Me.Label57.Text = "Select Output-Channel:"
        '
        'cmbOMOut
        '
        Me.cmbOMOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOMOut.FormattingEnabled = True
        Me.cmbOMOut.Location = New System.Drawing.Point(8, 58)
        Me.cmbOMOut.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOMOut.Name = "cmbOMOut"
        Me.cmbOMOut.Size = New System.Drawing.Size(126, 28)
        Me.cmbOMOut.TabIndex = 12
        Me.cmbOMOut.TabStop = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(4, 100)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(135, 20)
        Me.Label56.TabIndex = 11
        Me.Label56.Text = "Select operation:"
        '
        'cmbOM
        '
        Me.cmbOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOM.FormattingEnabled = True
        Me.cmbOM.Location = New System.Drawing.Point(8, 132)
        Me.cmbOM.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOM.Name = "cmbOM"
        Me.cmbOM.Size = New System.Drawing.Size(126, 28)
        Me.cmbOM.TabIndex = 10
        Me.cmbOM.TabStop = False
        '
        'gbxACollision
        '
        Me.gbxACollision.Controls.Add(Me.bnWAC)
        Me.gbxACollision.Controls.Add(Me.bnRAC)
        Me.gbxACollision.Controls.Add(Me.Label17)
        Me.gbxACollision.Controls.Add(Me.cmbAC)
        Me.gbxACollision.Enabled = False
        Me.gbxACollision.Location = New System.Drawing.Point(737, 250)
        Me.gbxACollision.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxACollision.Name = "gbxACollision"
        Me.gbxACollision.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxACollision.Size = New System.Drawing.Size(160, 201)
        Me.gbxACollision.TabIndex = 36
        Me.gbxACollision.TabStop = False
        Me.gbxACollision.Text = "Anti collision - AC"
        '
        'bnWAC
        '
        Me.bnWAC.AutoSize = True
        Me.bnWAC.Location = New System.Drawing.Point(8, 62)
        Me.bnWAC.Margin = New System.Windows.Forms.Padding(4)
        Me.bnWAC.Name = "bnWAC"
        Me.bnWAC.Size = New System.Drawing.Size(87, 24)
        Me.bnWAC.TabIndex = 33
        Me.bnWAC.Text = "Change"
        Me.bnWAC.UseVisualStyleBackColor = True
        '
        'bnRAC
        '
        Me.bnRAC.AutoSize = True
        Me.bnRAC.Checked = True
        Me.bnRAC.Location = New System.Drawing.Point(8, 30)
        Me.bnRAC.Margin = New System.Windows.Forms.Padding(4)
        Me.bnRAC.Name = "bnRAC"
        Me.bnRAC.Size = New System.Drawing.Size(69, 24)
        Me.bnRAC.TabIndex = 30
        Me.bnRAC.TabStop = True
        Me.bnRAC.Text = "Read"
        Me.bnRAC.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 100)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(135, 20)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Select operation:"
        '
        'cmbAC
        '
        Me.cmbAC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAC.Enabled = False
        Me.cmbAC.FormattingEnabled = True
        Me.cmbAC.Location = New System.Drawing.Point(8, 132)
        Me.cmbAC.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAC.Name = "cmbAC"
        Me.cmbAC.Size = New System.Drawing.Size(126, 28)
        Me.cmbAC.TabIndex = 10
        Me.cmbAC.TabStop = False
        '
        'gbxaProtocol
        '
        Me.gbxaProtocol.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbxaProtocol.Controls.Add(Me.rbNC)
        Me.gbxaProtocol.Controls.Add(Me.rbOM)
        Me.gbxaProtocol.Controls.Add(Me.optAC)
        Me.gbxaProtocol.Controls.Add(Me.rbFilterlist)
        Me.gbxaProtocol.Controls.Add(Me.rbSetfilter)
        Me.gbxaProtocol.Controls.Add(Me.rbFiltermode)
        Me.gbxaProtocol.Controls.Add(Me.rbIF)
        Me.gbxaProtocol.Controls.Add(Me.rbPM)
        Me.gbxaProtocol.Enabled = False
        Me.gbxaProtocol.Location = New System.Drawing.Point(8, 130)
        Me.gbxaProtocol.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxaProtocol.Name = "gbxaProtocol"
        Me.gbxaProtocol.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxaProtocol.Size = New System.Drawing.Size(194, 317)
        Me.gbxaProtocol.TabIndex = 35
        Me.gbxaProtocol.TabStop = False
        Me.gbxaProtocol.Text = "Select Operation"
        '
        'rbNC
        '
        Me.rbNC.AutoSize = True
        Me.rbNC.Location = New System.Drawing.Point(6, 274)
        Me.rbNC.Margin = New System.Windows.Forms.Padding(4)
        Me.rbNC.Name = "rbNC"
        Me.rbNC.Size = New System.Drawing.Size(189, 24)
        Me.rbNC.TabIndex = 6
        Me.rbNC.Text = "No. of Channels - NC"
        Me.tipOne.SetToolTip(Me.rbNC, "Tun on/off voltage on chosen 'Output-Channel' according to the selected Mode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rbNC.UseVisualStyleBackColor = True
        '
        'rbOM
        '
        Me.rbOM.AutoSize = True
        Me.rbOM.Location = New System.Drawing.Point(8, 242)
        Me.rbOM.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOM.Name = "rbOM"
        Me.rbOM.Size = New System.Drawing.Size(169, 24)
        Me.rbOM.TabIndex = 5
        Me.rbOM.Text = "Output Mode - OM"
        Me.tipOne.SetToolTip(Me.rbOM, "Tun on/off voltage on chosen 'Output-Channel' according to the selected Mode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.rbOM.UseVisualStyleBackColor = True
        '
        'optAC
        '
        Me.optAC.AutoSize = True
        Me.optAC.Enabled = False
        Me.optAC.Location = New System.Drawing.Point(8, 210)
        Me.optAC.Margin = New System.Windows.Forms.Padding(4)
        Me.optAC.Name = "optAC"
        Me.optAC.Size = New System.Drawing.Size(167, 24)
        Me.optAC.TabIndex = 0
        Me.optAC.Text = "Anti Collision - AC"
        Me.tipOne.SetToolTip(Me.optAC, "Not yet implemented for IUH!")
        Me.optAC.UseVisualStyleBackColor = True
        '
        'rbFilterlist
        '
        Me.rbFilterlist.AutoSize = True
        Me.rbFilterlist.Location = New System.Drawing.Point(9, 22)
        Me.rbFilterlist.Margin = New System.Windows.Forms.Padding(4)
        Me.rbFilterlist.Name = "rbFilterlist"
        Me.rbFilterlist.Size = New System.Drawing.Size(132, 24)
        Me.rbFilterlist.TabIndex = 4
        Me.rbFilterlist.TabStop = True
        Me.rbFilterlist.Text = "Filter List -FL"
        Me.tipOne.SetToolTip(Me.rbFilterlist, "Read out one of the three filter.")
        Me.rbFilterlist.UseVisualStyleBackColor = True
        '
        'rbSetfilter
        '
        Me.rbSetfilter.AutoSize = True
        Me.rbSetfilter.Location = New System.Drawing.Point(8, 59)
        Me.rbSetfilter.Margin = New System.Windows.Forms.Padding(4)
        Me.rbSetfilter.Name = "rbSetfilter"
        Me.rbSetfilter.Size = New System.Drawing.Size(128, 24)
        Me.rbSetfilter.TabIndex = 3
        Me.rbSetfilter.TabStop = True
        Me.rbSetfilter.Text = "Set Filter - Fl"
        Me.tipOne.SetToolTip(Me.rbSetfilter, "Define a filter mask for accessing tags according to Mask-Data located in the me" & _
                "asurement area.")
        Me.rbSetfilter.UseVisualStyleBackColor = True
        '
        'rbFiltermode
        '
        Me.rbFiltermode.AutoSize = True
        Me.rbFiltermode.Location = New System.Drawing.Point(8, 96)
        Me.rbFiltermode.Margin = New System.Windows.Forms.Padding(4)
        Me.rbFiltermode.Name = "rbFiltermode"
        Me.rbFiltermode.Size = New System.Drawing.Size(154, 24)
        Me.rbFiltermode.TabIndex = 2
        Me.rbFiltermode.TabStop = True
        Me.rbFiltermode.Text = "Filter Mode - MF"
        Me.tipOne.SetToolTip(Me.rbFiltermode, "Command MF activates or deactivates the filter masks.")
        Me.rbFiltermode.UseVisualStyleBackColor = True
        '
        'rbIF
        '
        Me.rbIF.AutoSize = True
        Me.rbIF.Enabled = False
        Me.rbIF.Location = New System.Drawing.Point(8, 171)
        Me.rbIF.Margin = New System.Windows.Forms.Padding(4)
        Me.rbIF.Name = "rbIF"
        Me.rbIF.Size = New System.Drawing.Size(143, 24)
        Me.rbIF.TabIndex = 1
        Me.rbIF.Text = "Information - IF"
        Me.tipOne.SetToolTip(Me.rbIF, "Parameter IF allows you to output additional information providing that the readi" & _
                "ng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "was successful, and the multiframe protocol is set.")
        Me.rbIF.UseVisualStyleBackColor = True
        '
        'rbPM
        '
        Me.rbPM.AutoSize = True
        Me.rbPM.Location = New System.Drawing.Point(8, 132)
        Me.rbPM.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPM.Name = "rbPM"
        Me.rbPM.Size = New System.Drawing.Size(178, 24)
        Me.rbPM.TabIndex = 0
        Me.rbPM.TabStop = True
        Me.rbPM.Text = "Protocol Mode - QV"
        Me.tipOne.SetToolTip(Me.rbPM, "Toggles the output protocol between single frame and multiframe.")
        Me.rbPM.UseVisualStyleBackColor = True
        '
        'gbxAddInfo
        '
        Me.gbxAddInfo.Controls.Add(Me.cmbIF)
        Me.gbxAddInfo.Controls.Add(Me.lnkIF)
        Me.gbxAddInfo.Controls.Add(Me.Label19)
        Me.gbxAddInfo.Controls.Add(Me.rbRdIF)
        Me.gbxAddInfo.Controls.Add(Me.rbWrIF)
        Me.gbxAddInfo.Enabled = False
        Me.gbxAddInfo.Location = New System.Drawing.Point(495, 250)
        Me.gbxAddInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxAddInfo.Name = "gbxAddInfo"
        Me.gbxAddInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxAddInfo.Size = New System.Drawing.Size(228, 201)
        Me.gbxAddInfo.TabIndex = 34
        Me.gbxAddInfo.TabStop = False
        Me.gbxAddInfo.Text = "Additional Information - IF"
        '
        'cmbIF
        '
        Me.cmbIF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIF.Enabled = False
        Me.cmbIF.FormattingEnabled = True
        Me.cmbIF.Location = New System.Drawing.Point(26, 126)
        Me.cmbIF.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbIF.Name = "cmbIF"
        Me.cmbIF.Size = New System.Drawing.Size(160, 28)
        Me.cmbIF.TabIndex = 33
        '
        'lnkIF
        '
        Me.lnkIF.Location = New System.Drawing.Point(22, 166)
        Me.lnkIF.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkIF.Name = "lnkIF"
        Me.lnkIF.Size = New System.Drawing.Size(111, 31)
        Me.lnkIF.TabIndex = 31
        Me.lnkIF.TabStop = True
        Me.lnkIF.Text = "Help"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(22, 102)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 20)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Information:"
        '
        'rbRdIF
        '
        Me.rbRdIF.AutoSize = True
        Me.rbRdIF.Checked = True
        Me.rbRdIF.Location = New System.Drawing.Point(26, 24)
        Me.rbRdIF.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRdIF.Name = "rbRdIF"
        Me.rbRdIF.Size = New System.Drawing.Size(69, 24)
        Me.rbRdIF.TabIndex = 29
        Me.rbRdIF.TabStop = True
        Me.rbRdIF.Text = "Read"
        Me.rbRdIF.UseVisualStyleBackColor = True
        '
        'rbWrIF
        '
        Me.rbWrIF.AutoSize = True
        Me.rbWrIF.Location = New System.Drawing.Point(26, 56)
        Me.rbWrIF.Margin = New System.Windows.Forms.Padding(4)
        Me.rbWrIF.Name = "rbWrIF"
        Me.rbWrIF.Size = New System.Drawing.Size(87, 24)
        Me.rbWrIF.TabIndex = 30
        Me.rbWrIF.Text = "Change"
        Me.rbWrIF.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbProtocolModeSelect)
        Me.GroupBox8.Controls.Add(Me.chkRdPrtc)
        Me.GroupBox8.Controls.Add(Me.lnkPM)
        Me.GroupBox8.Controls.Add(Me.chkWrPrtc)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Enabled = False
        Me.GroupBox8.Location = New System.Drawing.Point(224, 250)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(263, 201)
        Me.GroupBox8.TabIndex = 33
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Protocol Mode - QV"
        '
        'cmbProtocolModeSelect
        '
        Me.cmbProtocolModeSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProtocolModeSelect.Enabled = False
        Me.cmbProtocolModeSelect.FormattingEnabled = True
        Me.cmbProtocolModeSelect.Location = New System.Drawing.Point(26, 126)
        Me.cmbProtocolModeSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbProtocolModeSelect.Name = "cmbProtocolModeSelect"
        Me.cmbProtocolModeSelect.Size = New System.Drawing.Size(221, 28)
        Me.cmbProtocolModeSelect.TabIndex = 31
        '
        'chkRdPrtc
        '
        Me.chkRdPrtc.AutoSize = True
        Me.chkRdPrtc.Checked = True
        Me.chkRdPrtc.Location = New System.Drawing.Point(26, 24)
        Me.chkRdPrtc.Margin = New System.Windows.Forms.Padding(4)
        Me.chkRdPrtc.Name = "chkRdPrtc"
        Me.chkRdPrtc.Size = New System.Drawing.Size(69, 24)
        Me.chkRdPrtc.TabIndex = 29
        Me.chkRdPrtc.TabStop = True
        Me.chkRdPrtc.Text = "Read"
        Me.chkRdPrtc.UseVisualStyleBackColor = True
        '
        'lnkPM
        '
        Me.lnkPM.Location = New System.Drawing.Point(22, 166)
        Me.lnkPM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkPM.Name = "lnkPM"
        Me.lnkPM.Size = New System.Drawing.Size(125, 31)
        Me.lnkPM.TabIndex = 29
        Me.lnkPM.TabStop = True
        Me.lnkPM.Text = "Help"
        '
        'chkWrPrtc
        '
        Me.chkWrPrtc.AutoSize = True
        Me.chkWrPrtc.Location = New System.Drawing.Point(26, 56)
        Me.chkWrPrtc.Margin = New System.Windows.Forms.Padding(4)
        Me.chkWrPrtc.Name = "chkWrPrtc"
        Me.chkWrPrtc.Size = New System.Drawing.Size(87, 24)
        Me.chkWrPrtc.TabIndex = 30
        Me.chkWrPrtc.Text = "Change"
        Me.chkWrPrtc.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(22, 102)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(184, 20)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Choose Protocol Mode:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.txtMaskdata)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.cmbBank)
        Me.GroupBox7.Controls.Add(Me.cmbFilterNo)
        Me.GroupBox7.Controls.Add(Me.GroupBox12)
        Me.GroupBox7.Controls.Add(Me.GroupBox11)
        Me.GroupBox7.Controls.Add(Me.GroupBox10)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.Location = New System.Drawing.Point(659, 32)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(459, 191)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Set Filter - FI"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(35, 160)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 20)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "Mask-Data:"
        '
        'txtMaskdata
        '
        Me.txtMaskdata.Location = New System.Drawing.Point(136, 156)
        Me.txtMaskdata.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMaskdata.Name = "txtMaskdata"
        Me.txtMaskdata.Size = New System.Drawing.Size(314, 26)
        Me.txtMaskdata.TabIndex = 7
        Me.tipOne.SetToolTip(Me.txtMaskdata, "Enter Data in Hexadecimal." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E.g. Hex: AA.BB.11.22")
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(4, 22)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 20)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Filter:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 89)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 20)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Bank:"
        '
        'cmbBank
        '
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.FormattingEnabled = True
        Me.cmbBank.Location = New System.Drawing.Point(8, 116)
        Me.cmbBank.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbBank.Name = "cmbBank"
        Me.cmbBank.Size = New System.Drawing.Size(102, 28)
        Me.cmbBank.TabIndex = 4
        '
        'cmbFilterNo
        '
        Me.cmbFilterNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilterNo.FormattingEnabled = True
        Me.cmbFilterNo.Location = New System.Drawing.Point(8, 52)
        Me.cmbFilterNo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbFilterNo.Name = "cmbFilterNo"
    End Sub


End Class
