Imports RFIDLibrary.RFIDControl

Imports RFIDLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

#Region " Components "

    ''' <summary>
    ''' Components that the designer creates with this container, such as the timers, tooltip and
    ''' error provider, are disposed along with it. Anything created outside it has to be stopped
    ''' and disposed by hand.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are real CheckBoxes, so any number of them can be checked at once, unlike the
    ''' RadioButton groups above.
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
    Friend WithEvents gbxNC As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The Value of a NumericUpDown is a Decimal, kept within Minimum and Maximum. It needs an
    ''' explicit conversion before use as an Integer or Byte, and setting it outside that range
    ''' throws.
    ''' </summary>
    Friend WithEvents nudNC As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbNCWrite As System.Windows.Forms.RadioButton
    Friend WithEvents rbNCRead As System.Windows.Forms.RadioButton
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents rbNC As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This plain TextBox is separate from the masked txtWordAdd, so its text is not checked
    ''' against a mask.
    ''' </summary>
    Friend WithEvents txtWordAddr As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The same rules as nudNC apply here: the Value is a Decimal, limited to Minimum and Maximum.
    ''' </summary>
    Friend WithEvents nudSM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSE5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTA As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk16Bit As System.Windows.Forms.CheckBox
    Friend WithEvents nudNT As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudQW As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtcurrentBank As System.Windows.Forms.TextBox

#End Region

#Region " Code "

#Region " Fields "

    ' My Event declaration for comm between Forms
    Public Event MyEvent As MyEventEventHandler
    ''' <summary>
    ''' A Boolean field starts as False until code sets it.
    ''' </summary>
    Private connection As Boolean

    ' new variables defined to implement the RFID Presenter
    Private Shared telegramm As RFID.sendcommand

#End Region

#End Region

#Region " Begin of RFID Functions"

    ' New Variables
#Region " Variables "
    ''' <summary>
    ''' At class level, Dim declares a Private field, the same as the Private ones around it. Both
    ''' flags start as False.
    ''' </summary>
    Dim MD_Help As Boolean
    Dim MF_Help As Boolean
    ' index depending on active membank select #|BNK/EPC/TID/USER/NUMB
    Private activebank As String

    ' new variables from RFIDMotherform
    Private help_more_info As Boolean
    ''' <summary>
    ''' This starts as False, like every Boolean field here.
    ''' </summary>
    Private help1 As Boolean
    '  Must be defined to store hlp_count
    Private hlp_count As Integer
    ' So gespeicherte Liste aufrufen/uebertragen (Lesen vom Tag)
    Private Count_list As Integer
    ' Aufruf fuer "onClick" event !!!
    Private Count2_list As Integer
    ' Liste gelesen?
    Private read_information As Boolean
    ''' <summary>
    ''' The list is created here with New, so Add and Count work from the start.
    ''' </summary>
    Private Commands As New List(Of String)

#End Region

#Region " RSSI / QV / RC / CNT / Temp  "

    ' new varibales for QVal and RSSI
    Private _source1 As List(Of String)
    ''' <summary>
    ''' Like _source1, this list is Nothing until it is created. Check for Nothing before reading it
    ''' when a refresh runs before the first assignment.
    ''' </summary>
    Private _source2 As List(Of String)

    ' new variable (should keep active ID)
    ' used as membank is the same for ACTIVE / STORED
    Private ID_of_tag As String

    ' variable holding RSSI values
    Public valRSSI As Integer

    ' index to show how many values are read
    Private index_counter As Integer
    Private k As Integer
    ''' <summary>
    ''' This list is also created here with New, so items can be added from the start.
    ''' </summary>
    Private list2 As New List(Of String)
    ''' <summary>
    ''' This list is created here with New, just like list2.
    ''' </summary>
    Private list3 As New List(Of String)
    ''' <summary>
    ''' Both copy flags start as False, and this class never resets them on its own.
    ''' </summary>
    Private Copy As Boolean
    Private Copy2 As Boolean
    ''' <summary>
    ''' Shared fields belong to the class, not to a form instance. Every DynamicFormF190_FR2 and any
    ''' outside code read and overwrite the same value, and opening a second form does not reset it.
    ''' The starting value is Nothing.
    ''' </summary>
    Public Shared strStatF190 As String
    ''' <summary>
    ''' This is shared across all instances in the same way as strStatF190, and it also starts as
    ''' Nothing. String concatenation with &amp; treats Nothing as an empty string, but member calls
    ''' such as .Length on it throw.
    ''' </summary>
    Public Shared strChannelF190 As String
#End Region

#End Region
End Class
