' Declares the controls, timers, one private event and the state fields of a Windows Forms form,
' as the designer-generated half of a partial class. Control fields are Friend WithEvents, so code
' anywhere in the assembly can reach them, and methods with Handles clauses on them receive their
' events. Shared fields hold one value for all instances, while the Dim and Public fields belong
' to each form object. Nothing here assigns a field, so controls and strings start as Nothing,
' Booleans as False and Integers as 0.
Imports RFIDLibrary
Imports System.ComponentModel
Imports System.IO.Ports
Imports RFIDLibrary.RFIDControl
Imports RFIDLibrary.RFIDControl.RFID

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer 'Erforderlich für den Windows Form-Designer.
    ''' <summary>
    ''' WithEvents ties Handles clauses to the field rather than to one object, so assigning a new
    ''' control to any of these fields detaches those handlers from the old control and attaches
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents cmdRSSIstop As System.Windows.Forms.Button
    Friend WithEvents cmdRSSIstart As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    ''' <summary>
    ''' The Chart type lives in System.Windows.Forms.DataVisualization, so the project must
    ''' reference that assembly for this declaration to compile.
    ''' </summary>
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtRefresh As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoLog As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAutoRefresh As System.Windows.Forms.Button
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents cmdRefreshDataLog As System.Windows.Forms.Button
    Friend WithEvents cmdSaveLog As System.Windows.Forms.Button
    Friend WithEvents gbxLogin As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLogin As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtPWLogging As System.Windows.Forms.TextBox
    Friend WithEvents txtUserLogging As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtVers As System.Windows.Forms.TextBox
    Friend WithEvents rbMultiFrm As System.Windows.Forms.RadioButton
    Friend WithEvents rbSingleFrm As System.Windows.Forms.RadioButton
    Friend WithEvents cmbIP As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbSysCode As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChannel As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRcvHData As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHChannel As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHCount As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHLength As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvHCmd As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lnkStatus As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCommand As System.Windows.Forms.LinkLabel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents tipOne As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread through the message loop, so its
    ''' handlers can touch controls directly; ticks never overlap, and a slow handler delays the
    ''' next tick instead of running beside it.
    ''' </summary>
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents tmrDataLogging As System.Windows.Forms.Timer
    Friend WithEvents tmrRSSI As System.Windows.Forms.Timer
    Friend WithEvents txtChn1 As System.Windows.Forms.TextBox
    Friend WithEvents txtChn2 As System.Windows.Forms.TextBox
    Friend WithEvents txtChn3 As System.Windows.Forms.TextBox
    Friend WithEvents txtChn4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLobe As System.Windows.Forms.Button
    Friend WithEvents cmdLog As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents bnConnectedDev As System.Windows.Forms.Button
    Friend WithEvents cmdDisFilt As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbdataascii As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents gbxNT As System.Windows.Forms.GroupBox
    Friend WithEvents gbxMemBank As System.Windows.Forms.GroupBox
    Friend WithEvents rbwriteMemb As System.Windows.Forms.RadioButton
    Friend WithEvents rbreadMemb As System.Windows.Forms.RadioButton
    Friend WithEvents gbxQVal As System.Windows.Forms.GroupBox
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents bnWAC As System.Windows.Forms.RadioButton
    Friend WithEvents bnRAC As System.Windows.Forms.RadioButton
    Friend WithEvents cmbProtocolModeSelect As System.Windows.Forms.ComboBox
    Friend WithEvents cmbIF As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAntennaPol As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkqVal As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Declaration order has no effect on layout or tab order; chkCTP10 appearing before chkCTP9
    ''' changes nothing, because position and tab index come from properties set on each control.
    ''' </summary>
    Friend WithEvents chkCTP1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTP2 As System.Windows.Forms.CheckBox
    Friend WithEvents lnkPTransmit As System.Windows.Forms.LinkLabel
    Friend WithEvents txtWordAddr As System.Windows.Forms.TextBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so storing one of these values in an Integer needs a
    ''' conversion, and a Decimal value that has a fraction is rounded during that conversion.
    ''' </summary>
    Friend WithEvents nudSM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSE5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTA As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk16Bit As System.Windows.Forms.CheckBox
    Friend WithEvents nudNT As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudQW As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the fields above, the type name is unqualified, so it must resolve through an
    ''' imported namespace for this line to compile.
    ''' </summary>
    Friend WithEvents txtcurrentBank As TextBox

    ''' <summary>
    ''' Being Private, the event can only be raised by this class, and AddHandler or RemoveHandler
    ''' on it compile only inside this class.
    ''' </summary>
    Private Event MyEvent As MyEventEventHandler
    '***************Declaration
    ''' <summary>
    ''' Public and Shared: any code can read and write it without an instance. All instances of this
    ''' form share the one value, and it outlives a closed form.
    ''' </summary>
    Public Shared strStatF190 As String

    ''' <summary>
    ''' Shared, so every instance of the form reads and replaces the same sendcommand reference; one
    ''' form assigning it changes what all the others see.
    ''' </summary>
    Private Shared telegramm As sendcommand

    ''' <summary>
    ''' Shares the lifetime and visibility rules of strStatF190, and it is Nothing, not an empty
    ''' string, until something assigns it.
    ''' </summary>
    Public Shared strChannelF190 As String

    ''' <summary>
    ''' The As clause applies to both names, so MD_Help and MF_Help are both Boolean; a class-level
    ''' Dim is Private, and each form instance has its own copy.
    ''' </summary>
    Dim MD_Help, MF_Help As Boolean
    Dim activebank As String
    Dim hlp_count As Integer

    Dim ID_of_tag As String
    ''' <summary>
    ''' An instance field, unlike the Shared strings above, so each open form keeps its own value,
    ''' and it is Public, so any code holding the form can read or write it.
    ''' </summary>
    Public valRSSI As Integer

    Dim Copy, Copy2 As Boolean

End Class
