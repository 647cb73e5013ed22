' Fills the window's selection boxes with fixed choices and defaults when it loads, prepares the
' columns of the two result lists and restores the saved reader IP addresses. On closing it shows
' the main window again, writes the IP list back to the application settings and disconnects the
' reader. Load and closing share the My.Settings.IP collection: closing replaces its whole content
' with the items of the IP box, so the next load offers exactly those entries below the default
' address. The IP box's text also decides whether the open button can be used.
Imports RFIDLibrary

Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    Private Shared counter As Integer = 0
    ' A wait for the head's replies gives up at this time, so a head that never answers does not hang the window.
    Private replyDeadline As Date


    ''' <summary>
    ''' Declared WithEvents so that methods of this class can handle its events through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents reply As New RFIDControl.RFIDreply

    ''' <summary>
    ''' Runs once, before the window is first shown. Boxes that get no Text value here start out
    ''' empty.
    ''' </summary>
    Private Sub DynamicForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Einstellen der ComboBoxen
        ' Basics Start
        cmbChannel.Items.Add("0")
        cmbChannel.Items.Add("1")
        cmbChannel.Items.Add("2")
        cmbChannel.Items.Add("3")
        cmbChannel.Items.Add("4")
        ' The default is given as display text rather than as an index; "1" is one of the added
        ' items.
        cmbChannel.Text = "1"

        cmbSysCode.Items.Add("U")
        cmbSysCode.Items.Add("Q")
        cmbSysCode.Items.Add("P0")

        cmbSysCode.Text = "U"

        cmbmemb.Items.Add("1 - UII/EPC")
        cmbmemb.Items.Add("2 - TID")
        cmbmemb.Items.Add("3 - User Memory")

        ' This box offers 1 to 15 and the next one offers 0 to 15. Neither gets a default, so both
        ' start empty.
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


        ' Basics End
        ' Sendeparameter Start

        cmbPolar.Items.Add("R - Circular")
        cmbPolar.Items.Add("V - Linear Vertical")
        cmbPolar.Items.Add("H - Linear Horizontal")

        cmbAC.Items.Add("1 - on")
        cmbAC.Items.Add("0 - off")

        ' Offers 70 through 89, one item per value; 80 is then set as the shown default.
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

        ' Each of the four DRM boxes gets the same five choices and starts at "none".
        cmbDRM1.Items.Add("04")
        cmbDRM1.Items.Add("07")
        cmbDRM1.Items.Add("0A")
        cmbDRM1.Items.Add("0D")
        cmbDRM1.Items.Add("none")
        cmbDRM1.Text = "none"

        cmbDRM2.Items.Add("04")
        cmbDRM2.Items.Add("07")
        cmbDRM2.Items.Add("0A")
        cmbDRM2.Items.Add("0D")
        cmbDRM2.Items.Add("none")
        cmbDRM2.Text = "none"

        cmbDRM3.Items.Add("04")
        cmbDRM3.Items.Add("07")
        cmbDRM3.Items.Add("0A")
        cmbDRM3.Items.Add("0D")
        cmbDRM3.Items.Add("none")
        cmbDRM3.Text = "none"

        cmbDRM4.Items.Add("04")
        cmbDRM4.Items.Add("07")
        cmbDRM4.Items.Add("0A")
        cmbDRM4.Items.Add("0D")
        cmbDRM4.Items.Add("none")
        cmbDRM4.Text = "none"

        cmbProtocolModeSelect.Items.Add("53 - Singleframe")
        cmbProtocolModeSelect.Items.Add("4D - Multiframe")

        ' Sendeparameter End
        ' Empfangsparameter Start

        cmbIF.Items.Add("00 - off")
        cmbIF.Items.Add("01 - on")

        cmbBank.Items.Add("UII/EPC")
        cmbBank.Items.Add("TID")
        cmbBank.Items.Add("User Memory")
        cmbFilterNo.Items.Add("01")
        cmbFilterNo.Items.Add("02")
        cmbFilterNo.Items.Add("03")

        cmbFilterNo.Text = "01"

        cmbRC.Items.Add("Europe")
        cmbRC.Items.Add("India")
        cmbRC.Items.Add("Singapore/Vietnam")
        cmbRC.Items.Add("Russia")
        cmbRC.Text = "Europe"
        ' Empfangsparameter End
        For Each obj In gbxPTrans.Controls
            If TypeName(obj) = "ComboBox" Then
                obj.Text = "50"
                obj.Items.Add("20")
                obj.Items.Add("30")
                obj.Items.Add("50")
                obj.Items.Add("100")
                obj.Items.Add("200")
                obj.Items.Add("300")
                obj.Items.Add("500")
            End If
        Next
        cmbOM.Items.Add("00 - off")
        cmbOM.Items.Add("01 - Mode 1")
        cmbOM.Items.Add("02 - Mode 2")

        cmbOMOut.Items.Add("0")
        cmbOMOut.Items.Add("1")


        cmbOMOut.Items.Add("2")
        cmbOMOut.Items.Add("3")

        cmbOMOut.Items.Add("4")


        ' Setting this text raises TextChanged, so cmdOpen is already enabled when the window
        ' opens. The saved addresses are then added as list entries and do not replace this text.
        cmbIP.Text = "169.254.10.12"
        Dim iCount As Integer
        ' If no addresses are saved, Count is 0 and the loop does not run.
        For iCount = 0 To My.Settings.IP.Count - 1
            cmbIP.Items.Add(My.Settings.IP(iCount))
        Next iCount

        With lvEPC
            ' Clearing first means the column set is rebuilt from scratch, so a second load cannot
            ' add duplicate columns.
            .Columns.Clear()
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
        ' Zeige Hauptmaske an
        FormMain.Visible = True

        ' Loesche vorhandene IP-Adressen aus MySettings
        ' Und fuege neu Eingetragene hinzu
        My.Settings.IP.Clear()
        ' Only entries in the list are stored, in list order. Text typed into the box but never
        ' added to Items is not saved.
        For I = 0 To cmbIP.Items.Count - 1
            My.Settings.IP.Add(cmbIP.Items(I))
        Next I
        ' Comes after the loop, so the file holds the refreshed list for the next start.
        My.Settings.Save()

        ' Trenne Verbindung zum Reader
        RFIDControl.RFID.disconnect()

    End Sub
    Private Sub cmbIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIP.TextChanged
        ' Any non-empty text enables opening, and the text is not checked to be a valid address.
        ' Only an empty box blocks a connection attempt.
        If cmbIP.Text <> "" Then
            cmdOpen.Enabled = True
        Else
            cmdOpen.Enabled = False
        End If
    End Sub

End Class
