' Sets up a window for configuring and talking to an RFID head and cleans up when it closes. On
' load it fills every selection box with fixed choices and some defaults, and reads remembered IP
' addresses from the application settings into the address box. On closing it writes the address
' box's list back to those settings, saves them and disconnects the reader. While the window is
' open, the connect button is enabled only when an address is present.
Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

#Region "globale Variablen"
    ''' <summary>
    ''' Shared, so every instance of this window sees one value, and it lasts past closing and
    ''' reopening the window for as long as the program runs.
    ''' </summary>
    Private Shared counter As Integer = 0
    ' A wait for the head's replies gives up at this time, so a head that never answers does not hang the window.
    Private replyDeadline As Date
#End Region

#Region "RFIDreply"
    'RFID EPC Eventhandler
    Private WithEvents reply As New RFIDreply
#End Region


#Region "Form"
    Private Sub DynamicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Form1 vorbereiten
        'Kanalwahl
        cmbChannel.Items.Add("0")
        cmbChannel.Items.Add("1")
        cmbChannel.Items.Add("2")
        cmbChannel.Items.Add("3")
        cmbChannel.Items.Add("4")

        ' Channel 1 is the default, picked from the offered channels 0 to 4.
        cmbChannel.Text = "1"

        'SysCode
        cmbSysCode.Items.Add("U")
        cmbSysCode.Items.Add("Q")
        cmbSysCode.Items.Add("P0")
        cmbSysCode.Text = "U"

        'cmbMemBank
        cmbmemb.Items.Add("1 - UII/EPC")
        cmbmemb.Items.Add("2 - TID")
        cmbmemb.Items.Add("3 - User Memory")
        'txt/cmbNmbrWords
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

        'Polarization
        cmbPolar.Items.Add("R - Circular")
        cmbPolar.Items.Add("V - Linear Vertical")
        cmbPolar.Items.Add("H - Linear Horizontal")
        'antenna coupling
        cmbAC.Items.Add("1 - on")
        cmbAC.Items.Add("0 - off")

        'Anzahl zu lesender tags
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

        cmbTags.Text = "80"

        'Daten-Rate-Multiplikatoren (DRM)
        Dim Richtung(10) As String
        Richtung(0) = "none"
        Richtung(1) = "01"
        Richtung(2) = "02"
        Richtung(3) = "03"
        Richtung(4) = "04"
        Richtung(5) = "05"
        Richtung(6) = "06"
        Richtung(7) = "07"
        Richtung(8) = "08"
        Richtung(9) = "09"
        Richtung(10) = "0A"

        cmbDRM1.Items.AddRange(Richtung)
        cmbDRM2.Items.AddRange(Richtung)
        cmbDRM3.Items.AddRange(Richtung)
        cmbDRM4.Items.AddRange(Richtung)
        cmbDRM5.Items.AddRange(Richtung)
        cmbDRM6.Items.AddRange(Richtung)
        cmbDRM7.Items.AddRange(Richtung)
        cmbDRM8.Items.AddRange(Richtung)
        cmbDRM9.Items.AddRange(Richtung)
        cmbDRM10.Items.AddRange(Richtung)

        cmbDRM1.Text = "none"
        cmbDRM2.Text = "none"
        cmbDRM3.Text = "none"
        cmbDRM4.Text = "none"
        cmbDRM5.Text = "none"
        cmbDRM6.Text = "none"
        cmbDRM7.Text = "none"
        cmbDRM8.Text = "none"
        cmbDRM9.Text = "none"
        cmbDRM10.Text = "none"

        'Protocol Mode Select
        cmbProtocolModeSelect.Items.Add("53 - Singleframe")
        cmbProtocolModeSelect.Items.Add("4D - Multiframe")
        'Inventory Flag
        cmbIF.Items.Add("00 - off")
        cmbIF.Items.Add("01 - on")

        'cmbBank - Memory Bank
        cmbBank.Items.Add("UII/EPC")
        cmbBank.Items.Add("TID")
        cmbBank.Items.Add("User Memory")

        'cmbFilterNo - Filter number
        cmbFilterNo.Items.Add("01")
        cmbFilterNo.Items.Add("02")
        cmbFilterNo.Items.Add("03")
        cmbFilterNo.Text = "01"

        'Regions comboBox
        cmbRC.Items.Add("Europe")
        cmbRC.Items.Add("USA")
        cmbRC.Items.Add("China")
        cmbRC.Items.Add("India")
        cmbRC.Items.Add("Singapore/Vietnam")
        cmbRC.Items.Add("Russia")
        cmbRC.Items.Add("Brazil")
        cmbRC.Items.Add("Japan")
        cmbRC.Items.Add("South Korea")
        cmbRC.Items.Add("Australia")
        cmbRC.Items.Add("New Zealand")
        cmbRC.Items.Add("Thailand")
        cmbRC.Items.Add("Hong Kong/Malaysia")

        cmbRC.Text = "Europe"

        'Power & Transmission
        Dim Sollleistung As Object
        For Each Sollleistung In gbxPTrans.Controls
            If TypeName(Sollleistung) = "ComboBox" Then
                ' The default 50 is set before the list is filled, and it is one of the seven
                ' values added below.
                Sollleistung.Text = "50"
                With Sollleistung
                    .Items.Add("20")
                    .Items.Add("30")
                    .Items.Add("50")
                    .Items.Add("100")
                    .Items.Add("200")
                    .Items.Add("300")
                    .Items.Add("500")
                End With
            End If
        Next

        'Online Mode
        cmbOM.Items.Add("00 - off")
        cmbOM.Items.Add("01 - Mode 1")
        cmbOM.Items.Add("02 - Mode 2")

        'Online Mode Outputs
        cmbOMOut.Items.Add("0")
        cmbOMOut.Items.Add("1")
        cmbOMOut.Items.Add("2")
        cmbOMOut.Items.Add("3")
        cmbOMOut.Items.Add("4")

        'Bestimmt Default des cmbIP
        cmbIP.Text = "169.254.10.12"

        Dim i As Integer
        'IPs einlesen aus My.Settings, bezieht sich auf liste IP: IP adresses in .setting (Project properties), geht vom anfangsindex bis
        'zum Endindex 
        For i = 0 To My.Settings.IP.Count - 1
            cmbIP.Items.Add(My.Settings.IP(i))
        Next

        'ListView1
        With lvEPC
            .Columns.Clear()
            ' Widths are in pixels. Columns appear only because View is set to Details below.
            .Columns.Add("Date", 140)
            .Columns.Add("Command", 250)
            .Columns.Add("PC", 60)
            .Columns.Add("Length", 60)
            .Columns.Add("UMI", 60)
            .Columns.Add("XPC", 60)
            .Columns.Add("EPC", 60)
            .View = View.Details
            .Items.Clear()
        End With

        'ListViewTID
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

    Private Sub DynamicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Brings the main window back into view as this one closes.
        FormMain.Visible = True
        ' The saved list is replaced by the box's current entries, in the same order. An address
        ' that was only typed into the text, and never added as an item, is not kept.
        My.Settings.IP.Clear()
        Dim i As Integer
        For i = 0 To Me.cmbIP.Items.Count - 1
            My.Settings.IP.Add(CStr(Me.cmbIP.Items(i)))
        Next
        ' Saving here is what lets the next load find these addresses.
        My.Settings.Save()
        ' The reader is disconnected only after the settings are saved, so the addresses are
        ' already stored even if disconnecting fails.
        RFID.disconnect()
    End Sub

    Private Sub cmbIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIP.TextChanged
        ' Any non-empty text enables the connect button. The address format is not checked here.
        If Me.cmbIP.Text <> "" Then
            cmdOpen.Enabled = True
        Else
            cmdOpen.Enabled = False
        End If
    End Sub

#End Region


End Class
