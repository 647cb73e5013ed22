Partial Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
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
        Me.bnReadAllParam = New System.Windows.Forms.Button()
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
        Me.bnwconf = New System.Windows.Forms.Button()
        Me.bnimconf = New System.Windows.Forms.Button()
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
        Me.chkData2ASCII = New System.Windows.Forms.CheckBox()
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
        Me.bnClearList = New System.Windows.Forms.Button()
        Me.bnSaveList = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.gbxRegionCode = New System.Windows.Forms.GroupBox()
        Me.chkWRC = New System.Windows.Forms.RadioButton()
        Me.chkRRC = New System.Windows.Forms.RadioButton()
        Me.cmbRC = New System.Windows.Forms.ComboBox()
        Me.lnkRC = New System.Windows.Forms.LinkLabel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.gbxSensingMode = New System.Windows.Forms.GroupBox()
        Me.nudSM = New System.Windows.Forms.NumericUpDown()
        Me.chkSSM = New System.Windows.Forms.RadioButton()
        Me.chkRSM = New System.Windows.Forms.RadioButton()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.gbxCDRM = New System.Windows.Forms.GroupBox()
        Me.chkSCD = New System.Windows.Forms.RadioButton()
        Me.chkRCD = New System.Windows.Forms.RadioButton()
        Me.cmbDRM1 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM4 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM3 = New System.Windows.Forms.ComboBox()
        Me.cmbDRM2 = New System.Windows.Forms.ComboBox()
        Me.lnkDRMChannel = New System.Windows.Forms.LinkLabel()
        Me.lnkDRM = New System.Windows.Forms.LinkLabel()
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
        Me.nudSE5 = New System.Windows.Forms.NumericUpDown()
        Me.chkSE5 = New System.Windows.Forms.RadioButton()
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
        Me.chkCPower = New System.Windows.Forms.RadioButton()
        Me.chkCTP1 = New System.Windows.Forms.CheckBox()
        Me.chkRPower = New System.Windows.Forms.RadioButton()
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
        Me.gbxAPolar = New System.Windows.Forms.GroupBox()
        Me.chkCPolar = New System.Windows.Forms.RadioButton()
        Me.chkRPolar = New System.Windows.Forms.RadioButton()
        Me.lnkAntennaPol = New System.Windows.Forms.LinkLabel()
        Me.cmbPolar = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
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
        Me.bnCopyData = New System.Windows.Forms.Button()
        Me.bnInitTags = New System.Windows.Forms.Button()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.gbxErstbeschriftung = New System.Windows.Forms.GroupBox()
        Me.chkCreatetxt = New System.Windows.Forms.CheckBox()
        Me.mtbContainerNo = New System.Windows.Forms.MaskedTextBox()
        Me.bnScanTags = New System.Windows.Forms.Button()
        Me.bnLabeling = New System.Windows.Forms.Button()
        Me.chkCreateXLS = New System.Windows.Forms.CheckBox()
        Me.txtStatusContainer = New System.Windows.Forms.TextBox()
        Me.mtbDummyNo = New System.Windows.Forms.MaskedTextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cmbContainerCode = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.bnLongEPC = New System.Windows.Forms.Button()
        Me.txtLongEPCData = New System.Windows.Forms.TextBox()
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
        Me.Label64 = New System.Windows.Forms.Label()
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
        Me.TabPage9.SuspendLayout()
        Me.gbxErstbeschriftung.SuspendLayout()
        Me.TabPage10.SuspendLayout()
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
        Me.tsslblCopyright.Text = "Copyright (2015) by Example Devices Ltd."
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
        Me.tipOne.SetToolTip(Me.cmdLog, "Create Text-File containing all visible commands shown in the monitoring window.")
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
        Me.tc1.Controls.Add(Me.TabPage9)
        Me.tc1.Controls.Add(Me.TabPage10)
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
        Me.TabPage1.Controls.Add(Me.bnReadAllParam)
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
        'bnReadAllParam
        '
        Me.bnReadAllParam.Enabled = False
        Me.bnReadAllParam.Location = New System.Drawing.Point(1040, 362)
        Me.bnReadAllParam.Name = "bnReadAllParam"
        Me.bnReadAllParam.Size = New System.Drawing.Size(204, 73)
        Me.bnReadAllParam.TabIndex = 28
        Me.bnReadAllParam.Text = "Read all Parameter"
        Me.bnReadAllParam.UseVisualStyleBackColor = True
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
        Me.GroupBox9.Controls.Add(Me.bnwconf)
        Me.GroupBox9.Controls.Add(Me.bnimconf)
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
        'bnwconf
        '
        Me.bnwconf.Enabled = False
        Me.bnwconf.Location = New System.Drawing.Point(53, 35)
        Me.bnwconf.Margin = New System.Windows.Forms.Padding(4)
        Me.bnwconf.Name = "bnwconf"
        Me.bnwconf.Size = New System.Drawing.Size(145, 65)
        Me.bnwconf.TabIndex = 3
        Me.bnwconf.TabStop = False
        Me.bnwconf.Text = "Export config-file"
        Me.tipOne.SetToolTip(Me.bnwconf, "Creates Excel-File with all adjusted parameters.")
        Me.bnwconf.UseVisualStyleBackColor = True
        '
        'bnimconf
        '
        Me.bnimconf.Enabled = False
        Me.bnimconf.Location = New System.Drawing.Point(278, 34)
        Me.bnimconf.Margin = New System.Windows.Forms.Padding(4)
        Me.bnimconf.Name = "bnimconf"
        Me.bnimconf.Size = New System.Drawing.Size(144, 65)
        Me.bnimconf.TabIndex = 10
        Me.bnimconf.Text = "Import config-file"
        Me.tipOne.SetToolTip(Me.bnimconf, "Import a predefined Excel-File to config R/W head in a single process.")
        Me.bnimconf.UseVisualStyleBackColor = True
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
        Me.nudNT.Location = New System.Drawing.Point(165, 46)
        Me.nudNT.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudNT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNT.Name = "nudNT"
        Me.nudNT.Size = New System.Drawing.Size(66, 26)
        Me.nudNT.TabIndex = 51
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
        Me.lnkDisplayNT.Location = New System.Drawing.Point(237, 46)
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
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
