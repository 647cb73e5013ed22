Imports RFIDLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkSSM As System.Windows.Forms.RadioButton
    Friend WithEvents chkRSM As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cmbContainerCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtStatusContainer As System.Windows.Forms.TextBox
    Friend WithEvents bnLabeling As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    ''' <summary>
    ''' With the default TextMaskFormat, the Text of both masked boxes includes mask literals, so
    ''' the raw digits must be taken from it separately.
    ''' </summary>
    Friend WithEvents mtbDummyNo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbContainerNo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkCreateXLS As System.Windows.Forms.CheckBox
    Friend WithEvents bnScanTags As System.Windows.Forms.Button
    Friend WithEvents gbxErstbeschriftung As System.Windows.Forms.GroupBox
    Friend WithEvents chkData2ASCII As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreatetxt As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPTTrans2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPTTrans3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtWordAddr As System.Windows.Forms.TextBox
    ''' <summary>
    ''' NumericUpDown holds a Decimal limited by Minimum and Maximum. Setting Value outside that
    ''' range in code throws ArgumentOutOfRangeException instead of clamping it.
    ''' </summary>
    Friend WithEvents nudSM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSE5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTA As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk16Bit As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents bnLongEPC As System.Windows.Forms.Button
    Friend WithEvents txtLongEPCData As System.Windows.Forms.TextBox
    Friend WithEvents nudNT As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudQW As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtcurrentBank As System.Windows.Forms.TextBox

#Region "DECLARATION"

#Region "Events"

    ' declare an new event
    Public Event MyEvent As MyEventEventHandler

#End Region

#Region "Helpfunctions"

    ' help field for updating the autoReadPara (Reading out of parameter)

    ' telegramm which should be sent - static to avoid creating process (but only shared items are allowed in structure)
    Private Shared telegramm As RFIDControl.RFID.sendcommand

    '' definition of automatical searching of Multiple Destinaton and Multiple Available Memory Bank
    Private MD_Help As Boolean  ' as true the Multiple Destination Value was already read (request by timer) and/or changed
    ''' <summary>
    ''' Both flags start False, so both values count as unread until code sets them.
    ''' </summary>
    Private MF_Help As Boolean  ' as true the Multiple Available Memory Bank read (request by timer) and/or changed 
#End Region

#Region "TMWrite"
    ''' <summary>
    ''' Nothing until first assigned, so string members called on it before a bank is chosen throw
    ''' NullReferenceException.
    ''' </summary>
    Private activebank As String ' is needed to indicate which Memory Bank is requested later- by timer or other events

    ''' <summary>
    ''' Starts at 0 and keeps its value for the lifetime of the form instance.
    ''' </summary>
    Private hlp_count As Integer


#End Region

#Region "SearchTag"

    ''' <summary>
    ''' Nothing until a tag has been found and its ID stored.
    ''' </summary>
    Private ID_of_tag As String               ' needed to read out the whole list after searching
#End Region

#Region "RSSI Measurement"
    ' help field for ChartView
    Public valRSSI As Integer
#End Region

#Region "tm_Longepc"
#End Region

#Region "MoveCopyData"

    ''' <summary>
    ''' Both flags are Boolean and start False.
    ''' </summary>
    Dim Copy, Copy2 As Boolean

    Dim bLabeling As Boolean   ' to distinguish wheater labeling is started or not

#End Region

#Region "Labeling"

    ''' <summary>
    ''' Nothing until first assigned.
    ''' </summary>
    Dim hex_String As String

    Dim MyRcvString As String
    Dim DirectorySFD As String

    ''' <summary>
    ''' All three flags are Boolean. They start False and keep their value until code resets them.
    ''' </summary>
    Dim bScanTags, bChkExclFileExist, bChkCSVFileExist As Boolean

#End Region

#Region "ASCII"
    ''' <summary>
    ''' Both strings are Nothing until assigned.
    ''' </summary>
    Dim ASCII_StringSnd, ASCII_StringRcv As String
#End Region

#End Region

#Region "SharedVariables"

    ''' <summary>
    ''' Shared, so every instance of this form reads and writes the same value, and other classes
    ''' reach it through the class name without an instance. The last instance to write wins.
    ''' </summary>
    Public Shared strStatF190 As String
    ''' <summary>
    ''' Like strStatF190, this holds one value for the whole program run and keeps it after a form
    ''' instance is closed.
    ''' </summary>
    Public Shared strChannelF190 As String

#End Region

End Class
