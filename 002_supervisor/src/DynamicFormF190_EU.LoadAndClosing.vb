' Sets up the RFID head's window: on load it fills every drop-down with its fixed choices and
' defaults, builds the columns of the two list views, and restores the remembered reader IPs and
' container codes from My.Settings. Container codes are saved ones first, then built-in ones, with
' duplicates dropped through MyTempList. On closing it shows FormMain again, writes the IP and
' container-code drop-downs back into My.Settings, saves them and disconnects the reader. Whatever
' the user adds to those two drop-downs during a session is kept for the next load.
Imports System.IO
Imports System.Threading.Thread
Imports System.Timers
Imports System.String

Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    Private Shared counter As Integer = 0
    ' A wait for the head's replies gives up at this time, so a head that never answers does not hang the window.
    Private replyDeadline As Date

    ''' <summary>
    ''' Declared WithEvents so that methods of this class can handle its events with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents reply As New RFIDLibrary.RFIDControl.RFIDreply

    ''' <summary>
    ''' Runs once when the form loads, before the user can act. It only sets up controls and reads
    ''' My.Settings, and it sends nothing to the reader.
    ''' </summary>
    Private Sub DynamicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ComboboxChannel
        cmbChannel.Items.Add("0")
        cmbChannel.Items.Add("1")
        cmbChannel.Items.Add("2")
        cmbChannel.Items.Add("3")
        cmbChannel.Items.Add("4")
        ' The default is set as text, and it matches one of the listed items.
        cmbChannel.Text = "1"

        'System Code
        cmbSysCode.Items.Add("U")
        cmbSysCode.Items.Add("Q")
        cmbSysCode.Items.Add("P0")
        cmbSysCode.Text = "U"

        'Set Parameter
        'cmbmembank
        cmbmemb.Items.Add("1 - UII/EPC")
        cmbmemb.Items.Add("2 - TID")
        cmbmemb.Items.Add("3 - User Memory")

        'Servival Memory Number Words
        txtNmbrWords.Items.Add("1")
        txtNmbrWords.Items.Add("2")
        txtNmbrWords.Items.Add("3")
        txtNmbrWords.Items.Add("4")
        txtNmbrWords.Items.Add("5")
        txtNmbrWords.Items.Add("6")
        txtNmbrWords.Items.Add("7")
        txtNmbrWords.Items.Add("8")
        txtNmbrWords.Items.Add("9")
        txtNmbrWords.Items.Add("10")
        txtNmbrWords.Items.Add("11")
        txtNmbrWords.Items.Add("12")
        txtNmbrWords.Items.Add("13")
        txtNmbrWords.Items.Add("14")
        txtNmbrWords.Items.Add("15")

        'Tag number
        cmbNmbrWords.Items.Add("0")
        cmbNmbrWords.Items.Add("1")
        cmbNmbrWords.Items.Add("2")
        cmbNmbrWords.Items.Add("3")
        cmbNmbrWords.Items.Add("4")
        cmbNmbrWords.Items.Add("5")
        cmbNmbrWords.Items.Add("6")
        cmbNmbrWords.Items.Add("7")
        cmbNmbrWords.Items.Add("8")
        cmbNmbrWords.Items.Add("9")
        cmbNmbrWords.Items.Add("10")
        cmbNmbrWords.Items.Add("11")
        cmbNmbrWords.Items.Add("12")
        cmbNmbrWords.Items.Add("13")
        cmbNmbrWords.Items.Add("14")
        cmbNmbrWords.Items.Add("15")


        'Polar
        cmbPolar.Items.Add("R - Circular")
        cmbPolar.Items.Add("V - Linear Vertical")
        cmbPolar.Items.Add("H - Linear Horizontal")

        'AC On/Off
        cmbAC.Items.Add("1 - on")
        cmbAC.Items.Add("0 - off")

        'cmbtags
        cmbTags.Items.Add("70")
        cmbTags.Items.Add("71")
        cmbTags.Items.Add("72")
        cmbTags.Items.Add("73")
        cmbTags.Items.Add("74")
        cmbTags.Items.Add("75")
        cmbTags.Items.Add("76")
        cmbTags.Items.Add("77")
        cmbTags.Items.Add("78")
        cmbTags.Items.Add("79")
        cmbTags.Items.Add("80")
        cmbTags.Items.Add("81")
        cmbTags.Items.Add("82")
        cmbTags.Items.Add("83")
        cmbTags.Items.Add("84")
        cmbTags.Items.Add("85")
        cmbTags.Items.Add("86")
        cmbTags.Items.Add("87")
        cmbTags.Items.Add("88")
        cmbTags.Items.Add("89")
        ' The default "80" lies inside the listed range of 70 to 89.
        cmbTags.Text = "80"

        'DRM1
        cmbDRM1.Items.Add("04")
        cmbDRM1.Items.Add("07")
        cmbDRM1.Items.Add("0A")
        cmbDRM1.Items.Add("0D")
        cmbDRM1.Items.Add("none")
        ' Each DRM box starts at "none", the last of its five choices.
        cmbDRM1.Text = "none"

        'DRM2
        cmbDRM2.Items.Add("04")
        cmbDRM2.Items.Add("07")
        cmbDRM2.Items.Add("0A")
        cmbDRM2.Items.Add("0D")
        cmbDRM2.Items.Add("none")
        cmbDRM2.Text = "none"

        'DRM3
        cmbDRM3.Items.Add("04")
        cmbDRM3.Items.Add("07")
        cmbDRM3.Items.Add("0A")
        cmbDRM3.Items.Add("0D")
        cmbDRM3.Items.Add("none")
        cmbDRM3.Text = "none"

        'DRM4
        cmbDRM4.Items.Add("04")
        cmbDRM4.Items.Add("07")
        cmbDRM4.Items.Add("0A")
        cmbDRM4.Items.Add("0D")
        cmbDRM4.Items.Add("none")
        cmbDRM4.Text = "none"

        'Protocol Mode Select
        cmbProtocolModeSelect.Items.Add("53 - Singleframe")
        cmbProtocolModeSelect.Items.Add("4D - Multiframe")

        'IF
        cmbIF.Items.Add("00 - off")
        cmbIF.Items.Add("01 - on")

        'cmbbank
        'IS 18000-63
        cmbBank.Items.Add("UII/EPC")
        cmbBank.Items.Add("TID")
        cmbBank.Items.Add("User Memory")

        'cmbFilterno
        cmbFilterNo.Items.Add("01")
        cmbFilterNo.Items.Add("02")
        cmbFilterNo.Items.Add("03")
        cmbFilterNo.Text = "01"

        'Regional code
        cmbRC.Items.Add("Europe")
        cmbRC.Items.Add("India")
        cmbRC.Items.Add("Singapore/Vietnam")
        cmbRC.Items.Add("Russia")
        cmbRC.Text = "Europe"

        'PT-Trans-Value
        For Each conObj In gbxPTrans.Controls
            ' conObj is untyped, so only ComboBoxes in the group box are picked by type name, and
            ' their Items are reached through late binding. Other controls in the box are left
            ' alone.
            If TypeName(conObj) = "ComboBox" Then
                ' The text is set before the items exist, and "50" is also one of the seven
                ' choices added below.
                conObj.Text = "50"
                conObj.Items.Add("20")
                conObj.Items.Add("30")
                conObj.Items.Add("50")
                conObj.Items.Add("100")
                conObj.Items.Add("200")
                conObj.Items.Add("300")
                conObj.Items.Add("500")
            End If
        Next

        'cmbBit String Multipart mode select
        cmbOM.Items.Add("00 - off")
        cmbOM.Items.Add("01 - Mode 1")
        cmbOM.Items.Add("02 - Mode 2")

        cmbOMOut.Items.Add("0")
        cmbOMOut.Items.Add("1")
        cmbOMOut.Items.Add("2")
        cmbOMOut.Items.Add("3")
        cmbOMOut.Items.Add("4")

        'Beschriftung
        cmbContainerCode.ResetText()
        cmbContainerCode.Items.Clear()

        ' Saved commands are added before the built-in codes, so they come first in the list.
        For i = 0 To My.Settings.AddCmds.Count - 1
            cmbContainerCode.Items.Add(My.Settings.AddCmds(i))
        Next
        cmbContainerCode.Items.Add("FKB9LA_A")
        cmbContainerCode.Items.Add("FKB9LA_I")
        cmbContainerCode.Items.Add("HKB9LI_I")
        cmbContainerCode.Items.Add("TVB9LALA")
        cmbContainerCode.Items.Add("TVB9LARA")
        cmbContainerCode.Items.Add("TVB9LALI")
        cmbContainerCode.Items.Add("KFB9LAR")
        cmbContainerCode.Items.Add("HKB9LIOA")
        cmbContainerCode.Items.Add("FKB9LA")
        cmbContainerCode.Items.Add("HKB9LI")

        ' Keeps the first copy of each code in its order. A saved "FKB9LA" followed by the
        ' built-in "FKB9LA" ends up as one entry, at the saved position. Entries already held in
        ' MyTempList are kept too.
        For Each MyMember As String In cmbContainerCode.Items
            If Not MyTempList.Contains(MyMember) Then MyTempList.Add(MyMember)
        Next

        ' The box is refilled from the de-duplicated list. Closing saves these items, so
        ' duplicates do not build up in the settings.
        cmbContainerCode.Items.Clear()
        cmbContainerCode.Items.AddRange(MyTempList.ToArray)

        mtbContainerNo.Text = "000"
        mtbDummyNo.Text = "0000"

        txtStatusContainer.Text = "Erstelle Text-File/Excel-File vor Scan!"

        'IP
        cmbIP.Text = "169.254.10.12"
        For i = 0 To My.Settings.IP.Count - 1
            cmbIP.Items.Add(My.Settings.IP(i))
        Next

        'Set up ListView Header
        With lvEPC
            'add Columns for Different TagPopulations
            .Columns.Clear()
            .Columns.Add("Date", 140)
            .Columns.Add("Command", 250)
            .Columns.Add("PC", 60)
            .Columns.Add("Length", 60)
            .Columns.Add("UMI", 60)
            .Columns.Add("XPC", 60)
            .Columns.Add("EPC", 60)
            ' Details view is needed for the added columns and their headers to show.
            .View = View.Details
            .Items.Clear()
        End With

        'Listview for TID
        With ListViewTID
            .Columns.Clear()
            .Columns.Add("TID", 200)
            .Columns.Add("Chipname", 140)
            .Columns.Add("Manufacturer", 50)
            .Columns.Add("available UID (Bit)", 100)
            .Columns.Add("available EPC (Bit)", 100)
            .Columns.Add("available User Memory (bit)", 100)
            .View = View.Details
            .Items.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Runs on every close. It stores the drop-down contents as they are at that moment, including
    ''' entries added during the session.
    ''' </summary>
    Private Sub DynamicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormMain.Visible = True

        'For Cleaninng Reasons
        My.Settings.IP.Clear()
        My.Settings.AddCmds.Clear()

        'Save reader information in Settings -> IP
        Dim counter As Integer
        ' This local variable hides the shared field of the same name within this method.
        For counter = 0 To cmbIP.Items.Count - 1
            My.Settings.IP.Add(cmbIP.Items(counter))
        Next

        'AddCmd
        For I = 0 To cmbContainerCode.Items.Count - 1
            My.Settings.AddCmds.Add(cmbContainerCode.Items(I))
        Next

        'Save all settings
        My.Settings.Save()
        RFIDLibrary.RFIDControl.RFID.disconnect()
    End Sub

    Private Sub cmbIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIP.TextChanged
        ' Open is enabled only while the IP box has text. Whitespace counts as text here, and the
        ' address is not checked.
        If cmbIP.Text <> "" Then
            cmdOpen.Enabled = True
        Else
            cmdOpen.Enabled = False
        End If
    End Sub

End Class
