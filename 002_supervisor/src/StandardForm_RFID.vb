' Drives an RFID device through the RFIDControl library from one window. The user connects to an
' address and port, picks a command group and then a command, fills up to three parameter fields
' and sends, or types a whole dot-separated telegram by hand. Picking a command reconfigures the
' labels, lists, input styles and enabled state of the parameter fields, and cmdSData_Click then
' maps the same command name to its builder call. Replies arrive through the replychanged event,
' are marshalled onto the form's thread, and are shown both in the log and split into header and
' data boxes. The connection flag and the Connect button's caption track the link, telegramm keeps
' the last command and its send status, and the address history is saved to My.Settings when the
' form closes. Command names are matched as exact strings in three handlers, so a renamed entry
' must be changed in all of them.
Imports System.IO
Imports rfidlibrary
Imports System.Net.Dns
Imports System.Net

Public Class StandardForm_RFID

    'Connection holds the status
    Dim connection As Boolean = False

    ''' <summary>
    ''' Declared WithEvents so that reply_changed can handle its replychanged event. That handler
    ''' reads the reply text from RFIDControl.RFIDreply.reply through the type, not through this
    ''' instance.
    ''' </summary>
    Dim WithEvents reply As New RFIDControl.RFIDreply
    ''' <summary>
    ''' Last command built in this form, shared by cmdSData_Click and cmdQuit_Click. Its command
    ''' field holds the telegram text that gets logged, and its success field holds the status that
    ''' decides whether anything is logged at all.
    ''' </summary>
    Private telegramm As RFIDControl.RFID.sendcommand

    ''' <summary>
    ''' Shared, so it can be read without a form instance. refreshMonitor sets it to the status
    ''' field of the latest reply, or to an empty string when the reply could not be parsed that
    ''' far.
    ''' </summary>
    Public Shared strStatForm1 As String

    ''' <summary>
    ''' Stores SomeData, shows this form without waiting, then hides and closes the calling form if
    ''' one was given. Because Show returns at once, the returned value is the same object that was
    ''' passed in; nothing on this form changes _data afterwards.
    ''' </summary>
    Public Function ShowWithParams(ByVal CallForm As Form, ByVal SomeData As Object) As Object
        _data = SomeData
        Me.Show()
        If (Not (CallForm Is Nothing)) Then
            CallForm.Hide()
            CallForm.Close()
        End If
        Return Me._data
    End Function
    ''' <summary>
    ''' Holds the object handed to ShowWithParams; it is only read back by that method's return.
    ''' </summary>
    Dim _data As Object

    ''' <summary>
    ''' Signature of refreshMonitor, so reply_changed can pass it to Invoke with the reply string as
    ''' its single argument.
    ''' </summary>
    Public Delegate Function refreshMonitorDel(ByVal lstnng As String) As Object
    ''' <summary>
    ''' Fills the fixed lists at load: channels 0 to 4 with 1 preselected, the six command groups,
    ''' and the address history saved by Form1_FormClosing. The parameter fields keep their designed
    ''' state until a command is picked.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Add items to combobox for selecting a channel
        cmbChannel.Items.Add("0")
        cmbChannel.Items.Add("1")
        cmbChannel.Items.Add("2")
        cmbChannel.Items.Add("3")
        cmbChannel.Items.Add("4")

        'Set default to 1
        cmbChannel.Text = "1"

        'Add items to combobox for selecting an Operation
        cmbOperation1.Items.Add("System Commands")
        ' These group names must equal the Case labels in cmbOperation1_SelectedIndexChanged
        ' letter for letter. A name with no match leaves the command list unchanged, because that
        ' Select Case has no Case Else.
        cmbOperation1.Items.Add("Standard Read/Write Commands")
        cmbOperation1.Items.Add("IPC03 Commands")
        cmbOperation1.Items.Add("IPC11 / IDC-...-1K Fixcode Commands")
        cmbOperation1.Items.Add("IDC-...-1K Commands")
        cmbOperation1.Items.Add("IQC Commands")


            Dim x As Integer

            ' Each saved address becomes one combo entry, in saved order. An empty collection
            ' leaves the address list empty, so the user must type an address.
            For x = 0 To My.Settings.IP.Count - 1

                cmbIP.Items.Add(My.Settings.IP(x))

            Next


    End Sub

    ''' <summary>
    ''' Brings FormMain back, persists the address history and closes the link. FormMain is shown
    ''' here because ShowWithParams hid its caller when this form opened.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        FormMain.Visible = True


        ' Clears the list.
        My.Settings.IP.Clear()
        Dim i As Integer
        'Loops through the ComboBox items and gets their values.
        For i = 0 To cmbIP.Items.Count - 1

            ' The saved list is rebuilt from scratch. Clearing first and then copying every combo
            ' entry in order makes the setting an exact copy of the combo, including addresses
            ' added by connect attempts in this session.
            My.Settings.IP.Add(CStr(cmbIP.Items.Item(i)))

        Next i

        My.Settings.Save()

        ' Called whether or not a connection is open, and its result is ignored, so closing the
        ' form always ends with a disconnect request.
        Call RFIDControl.RFID.disconnect()
    End Sub

    ''' <summary>
    ''' Keeps the Connect button usable only while the address box has text; a single space counts
    ''' as text.
    ''' </summary>
    Private Sub cmbIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIP.TextChanged
        'Enable button only if IP-address is entered
        If cmbIP.Text <> "" Then
            cmdOpen.Enabled = True
        Else
            cmdOpen.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' One button toggles the link: when connection is False it tries to connect, otherwise it asks
    ''' the library to disconnect. The UI only switches to the disconnected state when disconnect
    ''' returns True. On False the form stays in its connected state and only logs the failure.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click


        'Connecting if we aren't already connected
        If connection = False Then
            ' The address box is locked during the attempt so the address cannot change between
            ' logging and the connect call. The port is passed as text and left to the library to
            ' interpret.
            cmbIP.Enabled = False
            'Write in monitor
            txtAnzeige.AppendText(DateTime.Now & " : Attempting To Connect..." & VbCrLf)
            'Testing connecting
            connection = RFIDControl.RFID.connect(cmbIP.Text, txtPort.Text)


            ' On success the port box locks, and the send group and the lobe button become usable.
            ' The two panels act as a status lamp, with the second one turning green.
            If connection = True Then
                txtAnzeige.AppendText(DateTime.Now & " : Connected" & VbCrLf)
                txtPort.Enabled = False
                cmdLobe.Enabled = True
                gbxSendData.Enabled = True
                'Change statusbar
                tsslblStatus.Text = "Connected : YES"

                Panel1.BackColor = System.Drawing.Color.Black
                Panel2.BackColor = System.Drawing.Color.LimeGreen

                ' The caption doubles as a connection flag: LinkLabel1_LinkClicked compares it
                ' with the exact text Disconnect.
                cmdOpen.Text = "Disconnect"

            Else
                'Write in monitor
                txtAnzeige.AppendText(DateTime.Now & " : " & "Connection failed." & VbCrLf)
                ' Only the address box is unlocked again. The address is still added to the
                ' history below, so a failed attempt is also saved on close. Contains compares
                ' strings exactly, so the same address typed with different spacing becomes a
                ' second entry.
                cmbIP.Enabled = True
            End If

            ' check if the item is in the ComboBox, if not add it to the list.
            If cmbIP.Items.Contains(cmbIP.Text) = False Then

                ' adds the item to the ComboBox
                cmbIP.Items.Add(cmbIP.Text)

            End If


            'Disconnecting if we're already connected
        ElseIf RFIDControl.RFID.disconnect() = True Then
            'Write in monitor
            txtAnzeige.AppendText(DateTime.Now & " : Connection closed." & VbCrLf)
            ' Reverses each change the connect branch made: the address and port unlock, sending
            ' and the lobe button lock, and the first panel turns red.
            cmbIP.Enabled = True
            txtPort.Enabled = True
            gbxSendData.Enabled = False
            cmdLobe.Enabled = False
            ' Reset only here, after the library has confirmed the disconnect, so the next click
            ' goes to the connect branch.
            connection = False
            'Change statusbar
            tsslblStatus.Text = "Connected : NO"


            Panel1.BackColor = System.Drawing.Color.Red
            Panel2.BackColor = System.Drawing.Color.Black
            cmdOpen.Text = "Connect"
        Else
            'Write in monitor
            txtAnzeige.AppendText(DateTime.Now & " : Disconnecting failed" & VbCrLf)
        End If

    End Sub


    ''' <summary>
    ''' Replaces the command list with the commands of the chosen group. Each entry ends with two
    ''' letters in brackets. Every entry text must match a branch in cmbOperation2_TextChanged and a
    ''' Case in cmdSData_Click; otherwise the command is listed but gets no parameter setup or no
    ''' telegram.
    ''' </summary>
    Private Sub cmbOperation1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOperation1.SelectedIndexChanged

        Select Case cmbOperation1.Text
            Case "System Commands"
                cmbOperation2.Items.Clear()
                cmbOperation2.Items.Add("change tag (CT)")
                cmbOperation2.Items.Add("quit (QU)")
                cmbOperation2.Items.Add("configuration store (CS)")
                cmbOperation2.Items.Add("reset (RS)")
                cmbOperation2.Items.Add("set multiplexed mode (MM)")
                cmbOperation2.Items.Add("set triggermode (TM)")
                cmbOperation2.Items.Add("command list (CL)")
            Case "Standard Read/Write Commands"
                cmbOperation2.Items.Clear()
                cmbOperation2.Items.Add("single read fixcode (SF)")
                cmbOperation2.Items.Add("enhanced read fixcode (EF)")
                cmbOperation2.Items.Add("single read words (SR)")
                cmbOperation2.Items.Add("enhanced read words (ER)")
                cmbOperation2.Items.Add("single write words (SW)")
                cmbOperation2.Items.Add("enhanced write words (EW)")
            Case "IPC03 Commands"
                cmbOperation2.Items.Clear()
                cmbOperation2.Items.Add("set password mode (PM)")
                cmbOperation2.Items.Add("change password (PC)")
                cmbOperation2.Items.Add("set password (PS)")
                cmbOperation2.Items.Add("single get configuration (SG)")
                cmbOperation2.Items.Add("enhanced get configuration (EG)")
                cmbOperation2.Items.Add("single write configuration (SC)")
                cmbOperation2.Items.Add("enhanced write configuration (EC)")
            Case "IPC11 / IDC-...-1K Fixcode Commands"
                cmbOperation2.Items.Clear()
                cmbOperation2.Items.Add("single write fixcode (SX)")
                cmbOperation2.Items.Add("enhanced write fixcode (EX)")
                cmbOperation2.Items.Add("fill datacarrier (S#)")
            Case "IDC-...-1K Commands"
                cmbOperation2.Items.Clear()
                cmbOperation2.Items.Add("single read special fixcode (SS)")
                cmbOperation2.Items.Add("enhanced read special fixcode (ES)")
                cmbOperation2.Items.Add("single program special fixcode (SP)")
                cmbOperation2.Items.Add("enhanced program special fixcode (EP)")
                cmbOperation2.Items.Add("initialize datacarrier (SI)")
            Case "IQC Commands"
                cmbOperation2.Items.Clear()
                cmbOperation2.Items.Add("single write words with lock (SL)")
                cmbOperation2.Items.Add("enhanced write words with lock (EL)")
                cmbOperation2.Items.Add("inventory (IV)")
                cmbOperation2.Items.Add("set tag ID code (TI)")
        End Select


    End Sub

    ''' <summary>
    ''' VB allows this handler to omit the event parameters, which lets chkDSend_CheckedChanged call
    ''' it directly. Every branch clears the three parameter fields, unchecks both format radios and
    ''' disables txtParam3. The input rules of the newly chosen operation then start from an empty
    ''' state. Mono raises no TextChanged when a DropDownList's selection changes, so the handler
    ''' also listens to SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbOperation2_TextChanged() Handles cmbOperation2.TextChanged, cmbOperation2.SelectedIndexChanged

        ' Each branch below sets the complete field state for one command or group of commands:
        ' the three labels, which inputs are enabled, the list contents and the list style.
        ' DropDownList allows only listed values, DropDown lists values but also accepts typing,
        ' and Simple is a plain text box.
        If cmbOperation2.Text = "change tag (CT)" Then
                lblParam1.Text = "Select transponder"
                lblParam2.Text = ""
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False

                ' Editable list of transponder types, each entry being a two-digit code, a dash
                ' and a name. cmdSData_Click passes the whole entry text to get_ascii2hex with 2
                ' as the second argument, and a typed value takes the same path.
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDown
                cmbParam1.Items.Add("02 - EM 4001 Unique, EM4102 (EM Microelectronic)")
                cmbParam1.Items.Add("03 - EM4450 (EM Microelectronic), Titan")
                cmbParam1.Items.Add("11 - Q5 (Sokymat)")
                cmbParam1.Items.Add("12 - N+S FRAM")
                cmbParam1.Items.Add("20 - ISO 15693")
                cmbParam1.Items.Add("21 - I-Code SLI (NXP)")
                cmbParam1.Items.Add("22 - Tag-it HF-I Plus (Texas Instruments)")
                cmbParam1.Items.Add("23 - my-D SRF55V02P (Infinion)")
                cmbParam1.Items.Add("24 - my-D SRF55V10P (Infinion)")
                cmbParam1.Items.Add("31 - Tag-it HF-I Standard (Texas Instruments)")
                cmbParam1.Items.Add("33 - FRAM MB89R118 (Fujitsu)")
                cmbParam1.Items.Add("34 - FRAM MB89R118 (Fujitsu)")
                cmbParam1.Items.Add("35 - I-Code SLI-S (NXP)")
                cmbParam1.Items.Add("40 - ISO 14443A")
                cmbParam1.Items.Add("41 - Mifare UltraLight MF0 IC U1 (NXP)")
                cmbParam1.Items.Add("42 - Mifare Classic MF1 IC S50 (NXP)")
                cmbParam1.Items.Add("43 - Mifare Classic MF1 IC S70 (NXP)")
                cmbParam1.Items.Add("50 - IDC")
                cmbParam1.Items.Add("52 - ICC")
                cmbParam1.Items.Add("60 - MVC")
                cmbParam1.Items.Add("62 - MVC 64K")
                cmbParam1.Items.Add("70 - ISO 18000-6B and ISO 18000-6C")
                cmbParam1.Items.Add("71 - UCode-HSL (NXP)")
                cmbParam1.Items.Add("72 - UCode-EPC-G2XM (NXP)")
                cmbParam1.Items.Add("73 - Higgs-2 (Alien)")
                cmbParam1.Items.Add("74 - UCode-EPC-G2 (NXP)")
                cmbParam1.Items.Add("75 - Monza 2.0 (Impinj)")
                cmbParam1.Items.Add("76 - Higgs-3 (Alien)")
                cmbParam1.Items.Add("99 - ")

        ElseIf cmbOperation2.Text = "quit (QU)" Or cmbOperation2.Text = "reset (RS)" Or cmbOperation2.Text = "single read fixcode (SF)" Or cmbOperation2.Text = "enhanced read fixcode (EF)" Or cmbOperation2.Text = "single read special fixcode (SS)" Or cmbOperation2.Text = "enhanced read special fixcode (ES)" Or cmbOperation2.Text = "inventory (IV)" Then
                ' These commands take nothing but the channel. Every parameter input and both
                ' format radios are disabled, so cmdSData_Click only reads cmbChannel for them.
                lblParam1.Text = ""
                lblParam2.Text = ""
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = False
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False

        ElseIf cmbOperation2.Text = "configuration store (CS)" Or cmbOperation2.Text = "set password mode (PM)" Then
                ' Both commands take a single switch value. The list offers 1 first and 0 second,
                ' in the order of the On / Off label.
                lblParam1.Text = "On / Off"
                lblParam2.Text = ""
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDownList
                cmbParam1.Items.Add("1")
                cmbParam1.Items.Add("0")

        ElseIf cmbOperation2.Text = "set multiplexed mode (MM)" Then
                lblParam1.Text = "On / Off"
                lblParam2.Text = ""
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                ' The channel box is disabled because cmdSData_Click calls set_multiplexed_mode
                ' with cmbParam1 only. This is the one command branch that switches the channel
                ' off.
                cmbChannel.Enabled = False
                cmbParam1.Enabled = True
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDownList
                cmbParam1.Items.Add("1")
                cmbParam1.Items.Add("0")


        ElseIf cmbOperation2.Text = "set triggermode (TM)" Then
                ' Two lists: the sensor channel 0 to 4, and the mode with 1, 0 and 2 listed in the
                ' order of the label On / Off / Inverted. Both are DropDownList, so only these
                ' values reach set_triggermode.
                lblParam1.Text = "Sensorchannel"
                lblParam2.Text = "On / Off / Inverted"
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = True
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDownList
                cmbParam2.DropDownStyle = ComboBoxStyle.DropDownList
                cmbParam1.Items.Add("0")
                cmbParam1.Items.Add("1")
                cmbParam1.Items.Add("2")
                cmbParam1.Items.Add("3")
                cmbParam1.Items.Add("4")
                cmbParam2.Items.Add("1")
                cmbParam2.Items.Add("0")
                cmbParam2.Items.Add("2")

        ElseIf cmbOperation2.Text = "command list (CL)" Then
                ' List number 0 or 1 and list mode 0 to 3. cmdSData_Click converts both with
                ' get_Dec2Hex2 before calling command_list.
                lblParam1.Text = "Listnum"
                lblParam2.Text = "Listmode"
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = True
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDownList
                cmbParam2.DropDownStyle = ComboBoxStyle.DropDownList
                cmbParam1.Items.Add("0")
                cmbParam1.Items.Add("1")
                cmbParam2.Items.Add("0")
                cmbParam2.Items.Add("1")
                cmbParam2.Items.Add("2")
                cmbParam2.Items.Add("3")

        ElseIf cmbOperation2.Text = "single read words (SR)" Or cmbOperation2.Text = "enhanced read words (ER)" Then
                ' The word count offers 0 to 15 but also accepts typed values, and the word
                ' address is a free text box. For these two reads, both values are passed to the
                ' builder as typed, without conversion.
                lblParam1.Text = "Number of Words"
                lblParam2.Text = "Wordaddress"
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = True
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDown
                cmbParam2.DropDownStyle = ComboBoxStyle.Simple
                cmbParam1.Items.Add("0")
                cmbParam1.Items.Add("1")
                cmbParam1.Items.Add("2")
                cmbParam1.Items.Add("3")
                cmbParam1.Items.Add("4")
                cmbParam1.Items.Add("5")
                cmbParam1.Items.Add("6")
                cmbParam1.Items.Add("7")
                cmbParam1.Items.Add("8")
                cmbParam1.Items.Add("9")
                cmbParam1.Items.Add("10")
                cmbParam1.Items.Add("11")
                cmbParam1.Items.Add("12")
                cmbParam1.Items.Add("13")
                cmbParam1.Items.Add("14")
                cmbParam1.Items.Add("15")

        ElseIf cmbOperation2.Text = "single write words (SW)" Or cmbOperation2.Text = "enhanced write words (EW)" Then
                ' Same inputs as the reads, plus Data. Unlike the reads, cmdSData_Click converts
                ' both numbers with get_Dec2Hex2 for these two writes.
                lblParam1.Text = "Number of words"
                lblParam2.Text = "Wordaddress"
                lblParam3.Text = "Data"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDown
                cmbParam2.DropDownStyle = ComboBoxStyle.Simple
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = True
                ' Data entry opens only through the format radios; their CheckedChanged handlers
                ' enable this box.
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.Items.Add("0")
                cmbParam1.Items.Add("1")
                cmbParam1.Items.Add("2")
                cmbParam1.Items.Add("3")
                cmbParam1.Items.Add("4")
                cmbParam1.Items.Add("5")
                cmbParam1.Items.Add("6")
                cmbParam1.Items.Add("7")
                cmbParam1.Items.Add("8")
                cmbParam1.Items.Add("9")
                cmbParam1.Items.Add("10")
                cmbParam1.Items.Add("11")
                cmbParam1.Items.Add("12")
                cmbParam1.Items.Add("13")
                cmbParam1.Items.Add("14")
                cmbParam1.Items.Add("15")

        ElseIf cmbOperation2.Text = "change password (PC)" Then
                lblParam1.Text = ""
                lblParam2.Text = ""
                ' Only the data field is used, holding the old and new password back to back, so 8
                ' bytes in all. The byte counts appear in the label only; nothing in this form
                ' checks the length.
                lblParam3.Text = "Data (<old password><new password>, 4 bytes per password)"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = False
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False

        ElseIf cmbOperation2.Text = "set password (PS)" Then
                lblParam1.Text = ""
                lblParam2.Text = ""
                ' Like change password, only the data field is used; the 4-byte length is shown
                ' but not checked.
                lblParam3.Text = "Data (password 4 bytes)"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = False
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False

        ElseIf cmbOperation2.Text = "single get configuration (SG)" Or cmbOperation2.Text = "enhanced get configuration (EG)" Then
                ' The configuration address is a free text box with no list, and it is passed to
                ' the builder as typed. No data is sent, so the format radios stay off.
                lblParam1.Text = "Configaddress"
                lblParam2.Text = ""
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbParam1.DropDownStyle = ComboBoxStyle.Simple
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False

        ElseIf cmbOperation2.Text = "single write configuration (SC)" Or cmbOperation2.Text = "enhanced write configuration (EC)" Then
                lblParam1.Text = "Configaddress"
                lblParam2.Text = ""
                ' Same address box as the get commands, plus 4 bytes of configuration data in
                ' either format.
                lblParam3.Text = "Config Data (4 bytes)"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbParam1.DropDownStyle = ComboBoxStyle.Simple
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False

        ElseIf cmbOperation2.Text = "single write fixcode (SX)" Or cmbOperation2.Text = "enhanced write fixcode (EX)" Then
                ' Tag type list of 02, 11, 50 and 52. The data label stays Data until a type is
                ' chosen; cmbParam1_SelectedIndexChanged then sets the expected fixcode length.
                lblParam1.Text = "Fix Tagtype"
                lblParam2.Text = ""
                lblParam3.Text = "Data"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDownList
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.Items.Add("02")
                cmbParam1.Items.Add("11")
                cmbParam1.Items.Add("50")
                cmbParam1.Items.Add("52")

        ElseIf cmbOperation2.Text = "fill datacarrier (S#)" Then
                ' Word count, word address and a fill value. cmdSData_Click passes the count and
                ' address as typed, without the get_Dec2Hex2 conversion used for the write words
                ' commands.
                lblParam1.Text = "Number of Words"
                lblParam2.Text = "Wordaddress"
                lblParam3.Text = "Data (Fill Sign)"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDown
                cmbParam2.DropDownStyle = ComboBoxStyle.Simple
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = True
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.Items.Add("0")
                cmbParam1.Items.Add("1")
                cmbParam1.Items.Add("2")
                cmbParam1.Items.Add("3")
                cmbParam1.Items.Add("4")
                cmbParam1.Items.Add("5")
                cmbParam1.Items.Add("6")
                cmbParam1.Items.Add("7")
                cmbParam1.Items.Add("8")
                cmbParam1.Items.Add("9")
                cmbParam1.Items.Add("10")
                cmbParam1.Items.Add("11")
                cmbParam1.Items.Add("12")
                cmbParam1.Items.Add("13")
                cmbParam1.Items.Add("14")
                cmbParam1.Items.Add("15")

        ElseIf cmbOperation2.Text = "single program special fixcode (SP)" Or cmbOperation2.Text = "enhanced program special fixcode (EP)" Then
                lblParam1.Text = ""
                lblParam2.Text = ""
                ' Data only, labelled as a 6-byte special fixcode in either format; the channel is
                ' the only other input.
                lblParam3.Text = "Data (special fixcode 6 bytes)"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = False
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False

        ElseIf cmbOperation2.Text = "initialize datacarrier (SI)" Then
                ' Takes only the channel, like the read commands, but has its own branch with the
                ' same settings.
                lblParam1.Text = ""
                lblParam2.Text = ""
                lblParam3.Text = ""
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbChannel.Enabled = True
                cmbParam1.Enabled = False
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = False
                rbHex.Enabled = False
                rbASCII.Checked = False
                rbHex.Checked = False

        ElseIf cmbOperation2.Text = "single write words with lock (SL)" Or cmbOperation2.Text = "enhanced write words with lock (EL)" Then
                ' Same field layout as write words, but cmdSData_Click passes the count and
                ' address as typed, without get_Dec2Hex2.
                lblParam1.Text = "Number of Words"
                lblParam2.Text = "Wordaddress"
                lblParam3.Text = "Data"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDown
                cmbParam2.DropDownStyle = ComboBoxStyle.Simple
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = True
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.Items.Add("0")
                cmbParam1.Items.Add("1")
                cmbParam1.Items.Add("2")
                cmbParam1.Items.Add("3")
                cmbParam1.Items.Add("4")
                cmbParam1.Items.Add("5")
                cmbParam1.Items.Add("6")
                cmbParam1.Items.Add("7")
                cmbParam1.Items.Add("8")
                cmbParam1.Items.Add("9")
                cmbParam1.Items.Add("10")
                cmbParam1.Items.Add("11")
                cmbParam1.Items.Add("12")
                cmbParam1.Items.Add("13")
                cmbParam1.Items.Add("14")
                cmbParam1.Items.Add("15")

        ElseIf cmbOperation2.Text = "set tag ID code (TI)" Then
                ' The ID code length is offered as 0, 4 or 8 and can also be typed; the data field
                ' holds the ID code itself.
                lblParam1.Text = "Bytenum (Length ID Code)"
                lblParam2.Text = ""
                lblParam3.Text = "Data (ID Code)"
                cmbParam1.Text = ""
                cmbParam2.Text = ""
                txtParam3.Text = ""
                cmbParam1.Items.Clear()
                cmbParam2.Items.Clear()
                cmbParam1.DropDownStyle = ComboBoxStyle.DropDown
                cmbChannel.Enabled = True
                cmbParam1.Enabled = True
                cmbParam2.Enabled = False
                txtParam3.Enabled = False
                rbASCII.Enabled = True
                rbHex.Enabled = True
                rbASCII.Checked = False
                rbHex.Checked = False
                cmbParam1.Items.Add("0")
                cmbParam1.Items.Add("4")
                cmbParam1.Items.Add("8")


        End If

    End Sub

    ''' <summary>
    ''' Switches between sending a hand-typed telegram and using the command builder. When checked,
    ''' only txtParam3 stays open for the whole telegram, and the command selectors are locked so
    ''' that cmdSData_Click takes the raw path.
    ''' </summary>
    Private Sub chkDSend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDSend.CheckedChanged

        If chkDSend.Checked = True Then
            lblParam1.Text = ""
            lblParam2.Text = ""
            lblParam3.Text = "Telegramm"
            cmbParam1.Items.Clear()
            cmbParam2.Items.Clear()
            cmbParam1.Text = ""
            cmbParam2.Text = ""
            txtParam3.Text = ""
            cmbChannel.Enabled = False
            cmbOperation1.Enabled = False
            cmbOperation2.Enabled = False
            cmbParam1.Enabled = False
            cmbParam2.Enabled = False
            txtParam3.Enabled = True
            rbASCII.Enabled = False
            rbHex.Enabled = False


        Else
            ' The channel and parameter boxes are first disabled, then cmbOperation2_TextChanged
            ' restores the setup of whichever command is still selected. For example, with command
            ' list (CL) selected it re-enables the channel and both lists. If no matching command
            ' is selected, nothing re-enables them, and lblParam1 and lblParam2 keep their empty
            ' text.
            cmbChannel.Enabled = False
            cmbOperation1.Enabled = True
            cmbOperation2.Enabled = True
            cmbParam1.Enabled = False
            cmbParam2.Enabled = False
            txtParam3.Enabled = False
            lblParam3.Text = ""
            cmbOperation2_TextChanged()
        End If
    End Sub


    ''' <summary>
    ''' Builds and sends one telegram. A checked chkDSend takes priority and sends txtParam3 as
    ''' typed. Otherwise a command picked from the list is built from the parameter fields, and
    ''' without either a warning is shown. The log line at the end depends only on
    ''' telegramm.success.
    ''' </summary>
    Private Sub cmdSData_Click() Handles cmdSData.Click


        'Reset telegramm.command, else old command string will be sent again if operation fails
        telegramm.command = ""
        telegramm.success = RFIDControl.RFID.sendstatus.lack_of_input

        Dim Param() As String

        'Send Telegramm
        If chkDSend.Checked = True Then

            'Split to proof if notation is hex, by default counter is separated by .
            Param = txtParam3.Text.Split(".")
            ' Length check for a raw telegram: there must be at least three dot-separated fields,
            ' and the third one, passed through HexToDec, must equal get_HexSize of the whole
            ' text. For example, ab.cd. splits into three fields with an empty third one and is
            ' rejected before either function is called.
            If Param.Length > 2 AndAlso Param(2) <> "" AndAlso RFIDControl.RFID.get_HexSize(txtParam3.Text) = RFIDControl.RFID.HexToDec(Param(2)) Then
                telegramm.command = txtParam3.Text
                telegramm.success = RFIDControl.RFID.Send(telegramm.command)
            Else
                ' Exit Sub skips the logging at the end, so a rejected telegram produces only the
                ' message box.
                MessageBox.Show("Incorrect telegram, check notation and length!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        ElseIf cmbOperation2.SelectedIndex <> -1 Then

            Dim selected_operation As String
            selected_operation = cmbOperation2.Text

            ' Each Case hands the current field texts to the matching RFIDControl.RFID builder and
            ' stores the returned sendcommand. Outside the raw path this handler makes no Send
            ' call itself, so the status logged below is whatever the builder returned.
            Select Case selected_operation
                Case "change tag (CT)"
                    telegramm = RFIDControl.RFID.change_tag(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(cmbParam1.Text, 2))
                Case "quit (QU)"
                    telegramm = RFIDControl.RFID.quit(cmbChannel.Text)
                Case "configuration store (CS)"
                    telegramm = RFIDControl.RFID.configuration_store(cmbChannel.Text, cmbParam1.Text)
                Case "reset (RS)"
                    ' reset takes no arguments, so the channel box is ignored for this command
                    ' even though its branch leaves it enabled.
                    telegramm = RFIDControl.RFID.reset()
                Case "set multiplexed mode (MM)"
                    telegramm = RFIDControl.RFID.set_multiplexed_mode(cmbParam1.Text)
                Case "set triggermode (TM)"
                    telegramm = RFIDControl.RFID.set_triggermode(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text)
                Case "command list (CL)"
                    ' List number and list mode are picked as decimal text and converted with
                    ' get_Dec2Hex2 before command_list receives them.
                    telegramm = RFIDControl.RFID.command_list(cmbChannel.Text, RFIDControl.RFID.get_Dec2Hex2(cmbParam1.Text), RFIDControl.RFID.get_Dec2Hex2(cmbParam2.Text))
                Case "single read fixcode (SF)"
                    telegramm = RFIDControl.RFID.single_read_fixcode(cmbChannel.Text)
                Case "enhanced read fixcode (EF)"
                    telegramm = RFIDControl.RFID.enhanced_read_fixcode(cmbChannel.Text)
                Case "single read words (SR)"
                    telegramm = RFIDControl.RFID.single_read_words(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text)
                Case "enhanced read words (ER)"
                    telegramm = RFIDControl.RFID.enhanced_read_words(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text)

                Case "single write words (SW)"
                    ' ASCII input goes through get_ascii2hex first, while hex input is passed as
                    ' typed. txtParam3 stays disabled until one of the two radios is checked, so
                    ' data can only be entered with a format chosen. The builder takes the word
                    ' address in hex, typed here in decimal as for the reads.
                    ' The number of words goes in the system code's place as one byte, so the length byte counts it.
                    If rbASCII.Checked = True Then
                        ' Mid with start 2 keeps the converted address from its second character
                        ' on and drops the first. For a three-character result, only the last two
                        ' characters are passed.
                        telegramm = RFIDControl.RFID.single_write_words(cmbChannel.Text, RFIDControl.RFID.get_Dec2Hex2(cmbParam1.Text), Mid(RFIDControl.RFID.get_Dec2Hex2(cmbParam2.Text), 2), RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.single_write_words(cmbChannel.Text, RFIDControl.RFID.get_Dec2Hex2(cmbParam1.Text), Mid(RFIDControl.RFID.get_Dec2Hex2(cmbParam2.Text), 2), txtParam3.Text)
                    End If

                Case "enhanced write words (EW)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_words(cmbChannel.Text, RFIDControl.RFID.get_Dec2Hex2(cmbParam1.Text), Mid(RFIDControl.RFID.get_Dec2Hex2(cmbParam2.Text), 2), RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_words(cmbChannel.Text, RFIDControl.RFID.get_Dec2Hex2(cmbParam1.Text), Mid(RFIDControl.RFID.get_Dec2Hex2(cmbParam2.Text), 2), txtParam3.Text)
                    End If

                Case "set password mode (PM)"
                    telegramm = RFIDControl.RFID.set_password_mode(cmbChannel.Text, cmbParam1.Text)
                Case "change password (PC)"
                    ' If neither radio is checked, no assignment in this Case runs, so telegramm
                    ' keeps the empty command and lack_of_input set at the top, and nothing is
                    ' logged. The same holds for every Case below that takes data.
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.change_password(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.change_password(cmbChannel.Text, txtParam3.Text)
                    End If
                Case "set password (PS)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.set_password(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.set_password(cmbChannel.Text, txtParam3.Text)
                    End If
                Case "single get configuration (SG)"
                    ' The configuration address goes to the builder exactly as typed in the free
                    ' text box.
                    telegramm = RFIDControl.RFID.single_get_configuration(cmbChannel.Text, cmbParam1.Text)
                Case "enhanced get configuration (EG)"
                    telegramm = RFIDControl.RFID.enhanced_get_configuration(cmbChannel.Text, cmbParam1.Text)
                Case "single write configuration (SC)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.single_write_configuration(cmbChannel.Text, cmbParam1.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.single_write_configuration(cmbChannel.Text, cmbParam1.Text, txtParam3.Text)
                    End If
                Case "enhanced write configuration (EC)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_configuration(cmbChannel.Text, cmbParam1.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_configuration(cmbChannel.Text, cmbParam1.Text, txtParam3.Text)
                    End If
                Case "single write fixcode (SX)"
                    If rbASCII.Checked = True Then
                        ' cmbParam1 holds one of the four listed tag types, because its branch
                        ' makes the list DropDownList.
                        telegramm = RFIDControl.RFID.single_write_fixcode(cmbChannel.Text, cmbParam1.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.single_write_fixcode(cmbChannel.Text, cmbParam1.Text, txtParam3.Text)
                    End If
                Case "enhanced write fixcode (EX)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_fixcode(cmbChannel.Text, cmbParam1.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_fixcode(cmbChannel.Text, cmbParam1.Text, txtParam3.Text)
                    End If
                Case "fill datacarrier (S#)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.fill_datacarrier(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.fill_datacarrier(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text, txtParam3.Text)
                    End If
                Case "single read special fixcode (SS)"
                    telegramm = RFIDControl.RFID.single_read_special_fixcode(cmbChannel.Text)
                Case "enhanced read special fixcode (ES)"
                    telegramm = RFIDControl.RFID.enhanced_read_special_fixcode(cmbChannel.Text)
                Case "single program special fixcode (SP)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.single_program_special_fixcode(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex((txtParam3.Text)))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.single_program_special_fixcode(cmbChannel.Text, txtParam3.Text)
                    End If
                Case "enhanced program special fixcode (EP)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_program_special_fixcode(cmbChannel.Text, RFIDControl.RFID.get_ascii2hex((txtParam3.Text)))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_program_special_fixcode(cmbChannel.Text, txtParam3.Text)
                    End If

                Case "initialize datacarrier (SI)"
                    telegramm = RFIDControl.RFID.initialize_datacarrier(cmbChannel.Text)
                Case "single write words with lock (SL)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.single_write_words_with_lock(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.single_write_words_with_lock(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text, txtParam3.Text)
                    End If

                Case "enhanced write words with lock (EL)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_words_with_lock(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.enhanced_write_words_with_lock(cmbChannel.Text, cmbParam1.Text, cmbParam2.Text, txtParam3.Text)
                    End If
                Case "inventory (IV)"
                    telegramm = RFIDControl.RFID.inventory(cmbChannel.Text)
                Case "set tag ID code (TI)"
                    If rbASCII.Checked = True Then
                        telegramm = RFIDControl.RFID.set_tag_ID_code(cmbChannel.Text, cmbParam1.Text, RFIDControl.RFID.get_ascii2hex(txtParam3.Text))
                    ElseIf rbHex.Checked = True Then
                        telegramm = RFIDControl.RFID.set_tag_ID_code(cmbChannel.Text, cmbParam1.Text, txtParam3.Text)
                    End If
            End Select

        Else
            ' SelectedIndex is -1 when no command was picked from the list. Clearing the items on
            ' a group change also resets it, so the command must be picked again after switching
            ' groups.
            MessageBox.Show("Please select a operation!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' Only ok and failed produce a log line. lack_of_input, as left by the reset at the top
        ' when a write has no format chosen, logs nothing.
        If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
        ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send. " & vbCrLf)
        End If


    End Sub
    ''' <summary>
    ''' Runs when the reply object raises replychanged. While the form is hidden the reply is
    ''' neither shown nor parsed here. When the form is visible, Invoke runs refreshMonitor on the
    ''' thread that owns the form's controls and waits until it returns.
    ''' </summary>
    Private Sub reply_changed() Handles reply.replychanged

        If Me.Visible Then
            ' The reply is read from the shared RFIDControl.RFIDreply.reply at the moment of the
            ' call and handed over as the only element of the argument array.
            Me.Invoke(New refreshMonitorDel(AddressOf refreshMonitor), New Object() {RFIDControl.RFIDreply.reply})
        End If

    End Sub

    ''' <summary>
    ''' Only enables the data box. Clearing a radio does not disable the box again;
    ''' cmbOperation2_TextChanged does that when the command changes.
    ''' </summary>
    Private Sub rbASCII_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbASCII.CheckedChanged
        If rbASCII.Checked = True Then
            txtParam3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same as rbASCII_CheckedChanged, for the hex format.
    ''' </summary>
    Private Sub rbHex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHex.CheckedChanged
        If rbHex.Checked = True Then
            txtParam3.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Updates the data label for the two write fixcode commands. Tag types 02 and 11 expect 5
    ''' bytes, and any other choice, that is 50 or 52, expects 7. For other commands the label stays
    ''' as their branch set it.
    ''' </summary>
    Private Sub cmbParam1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbParam1.SelectedIndexChanged

        'Dynamic labels
        If cmbOperation2.Text = "single write fixcode (SX)" Or cmbOperation2.Text = "enhanced write fixcode (EX)" Then
            If cmbParam1.Text = "02" Or cmbParam1.Text = "11" Then
                lblParam3.Text = "Data (Fixcode 5 bytes)"
            Else
                lblParam3.Text = "Data (Fixcode 7 bytes)"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Sends quit on the current channel outside the command list, with the same logging as
    ''' cmdSData_Click. It does not check the connection flag first.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        telegramm = RFIDControl.RFID.quit(cmbChannel.Text)
        If telegramm.success = RFIDControl.RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Sending: " & telegramm.command & vbCrLf)
        ElseIf telegramm.success = RFIDControl.RFID.sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : " & "Unable to send. " & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Writes the whole log text to a chosen .txt file, replacing any existing content, using code
    ''' page 1252, so the file is not UTF-8. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub cmdLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLog.Click

        Dim speichern As New SaveFileDialog '"Speichern"-Dialog

        'Standartverzeichnis
        speichern.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        'Dateityp
        speichern.Filter = "Textdateien (*.txt)|*.txt"
        'Titel des Dialogs
        speichern.Title = "Datei zum Speichern auswählen"

        'Dialog anzeigen
        If speichern.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            'Writer deklarieren
            Dim log_file As New StreamWriter(speichern.FileName, False, System.Text.Encoding.GetEncoding(1252))

            'Datei schreiben
            log_file.Write(txtAnzeige.Text)

            'Datei speichern
            log_file.Close()

        End If
    End Sub

    ''' <summary>
    ''' Clears only the log; the receive boxes keep the last parsed reply.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtAnzeige.Clear()

    End Sub

    ''' <summary>
    ''' Opens frmLobe only after the user confirms with Yes. The button itself is only enabled while
    ''' connected.
    ''' </summary>
    Private Sub cmdLobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLobe.Click
        Dim result As DialogResult
        result = MessageBox.Show("Did you activate enhanced read mode?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result = DialogResult.Yes Then
            frmLobe.Show()
        End If
    End Sub
    ''' <summary>
    ''' Called through Invoke from reply_changed with the raw reply. It logs the reply, then splits
    ''' it at dots: fields 2 to 6 fill the header boxes and fields 7 onward are data. Returns
    ''' Nothing so that its shape fits refreshMonitorDel.
    ''' </summary>
    Public Function refreshMonitor(ByVal lstnng As String)

        Try
            txtAnzeige.AppendText(DateTime.Now & " : " & "Recieved: " & lstnng & vbCrLf)
        Catch ex As Exception
            txtAnzeige.AppendText(DateTime.Now & " : " & "Failure." & vbCrLf)
        End Try

        ' The data boxes and the header boxes are cleared here. The header boxes are then filled
        ' field by field below.
        txtRcvData.Clear()
        txtRcvHData.Clear()
        txtRcvHWords.Text = ""
        txtRcvWord.Text = ""
        txtRcvHCmd.Text = ""
        txtRcvCmd.Text = ""
        txtRcvHChannel.Text = ""
        txtRcvChannel.Text = ""
        txtRcvHStatus.Text = ""
        txtRcvStatus.Text = ""
        txtRcvHCount.Text = ""
        txtRcvCount.Text = ""

        Dim data As String
        Dim hexdata As String
        Dim ele() As String
        Dim i As Integer

        data = ""
        hexdata = ""
        ' Field indexes are fixed. For a reply with nine fields, fields 2 to 6 go to the header
        ' boxes and fields 7 and 8 are data. A reply that starts with a dot gives an empty field
        ' 0.
        ele = lstnng.Split(".")

        ' A reply with too few fields throws part way through. The header boxes after the failing
        ' field then stay empty, and strStatForm1 is cleared.
        Try
            ' Each header value is shown twice, raw and interpreted. The word count and counter go
            ' through HexToDec and the command goes through get_Command, while the channel and
            ' status are copied unchanged to both boxes.
            txtRcvHWords.Text = "" & ele(2)
            txtRcvWord.Text = "" & RFIDControl.RFID.HexToDec(ele(2))

            txtRcvHCmd.Text = "" & ele(3)
            ' get_Command receives the command field with a leading dot put back, because Split
            ' removed it.
            txtRcvCmd.Text = "" & get_Command("." & ele(3))

            txtRcvHChannel.Text = "" & ele(4)
            txtRcvChannel.Text = "" & ele(4)

            txtRcvHStatus.Text = "" & ele(5)
            txtRcvStatus.Text = "" & ele(5)

            txtRcvHCount.Text = "" & ele(6)
            txtRcvCount.Text = "" & RFIDControl.RFID.HexToDec(ele(6))

            ' Only reached when all five header fields have been parsed, so strStatForm1 never
            ' holds a partial header.
            strStatForm1 = txtRcvHStatus.Text
        Catch ex As Exception
            strStatForm1 = ""
            txtAnzeige.AppendText(DateTime.Now & " : " & "Failure." & vbCrLf)
        End Try

        ' Runs even when the header failed; with seven or fewer fields the range 7 to Count - 1 is
        ' empty and no data is shown. Each field is appended twice: converted by hex2ascii into
        ' txtRcvData with nothing in between, and raw with a leading dot into txtRcvHData, so
        ' fields 41 and 42 give .41.42 in the hex box.
        For i = 7 To ele.Count - 1
            data = RFIDControl.RFID.hex2ascii(ele(i))
            hexdata = ele(i)
            txtRcvData.Text &= "" & data
            txtRcvHData.Text &= "." & hexdata
        Next

        Return Nothing
       
    End Function

    ''' <summary>
    ''' frmValue, frmStatus and frmCommand are opened as default form instances without waiting, so
    ''' they stay open beside this form.
    ''' </summary>
    Private Sub lnkDSend_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDSend.LinkClicked
        frmValue.Show()
    End Sub

    ''' <summary>
    ''' Forces the label back to the fixed program name whenever its text changes.
    ''' </summary>
    Private Sub tsslblProgram_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslblProgram.TextChanged
        tsslblProgram.Text = "RFID Supervisor"
    End Sub

    ''' <summary>
    ''' Resolves this computer's name through Dns.GetHostEntry and writes the chosen address back
    ''' into the same label.
    ''' </summary>
    Private Sub tsslblIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslblIP.TextChanged
        ' The first IPv4 non-loopback address the resolver lists, else the first address. This
        ' only runs when the label text changes.
        Dim addrs As IPAddress() = Dns.GetHostEntry(My.Computer.Name).AddressList
        Dim IP = If(Array.Find(addrs, Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(a)), addrs(0))
        tsslblIP.Text = IP.ToString
    End Sub

    ''' <summary>
    ''' Refreshes the date label on each timer tick with the current date and time, turned into text
    ''' in the current culture's format.
    ''' </summary>
    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        tsslblDate.Text = DateTime.Now

    End Sub


    Private Sub lnkStatus_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStatus.LinkClicked
        frmStatus.Show()
    End Sub

    Private Sub lnkCommand_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCommand.LinkClicked
        frmCommand.Show()

    End Sub


    ''' <summary>
    ''' Acts only when the Connect button's caption is Disconnect. It then starts the browser at a
    ''' fixed program path with the connected address as its argument.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked

        If cmdOpen.Text = "Disconnect" Then
            Dim Foo As Integer
            Dim Browser As String
            ' Quotes typed into the address are removed before it is wrapped in quotes, so the
            ' address stays one argument; a typed a"b is passed as "ab".
            Browser = "C:\Program Files\Internet Explorer\iexplore.exe """ & cmbIP.Text.Replace("""", "") & """"
            ' Shell starts the program without waiting and returns its process ID, which Foo keeps
            ' but nothing reads.
            Foo = Shell(Browser, vbNormalFocus)
        Else
            MessageBox.Show("Please connect to your IDENT Control", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Starts explorer.exe with a fixed shell namespace path, whether or not a connection is open.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNetw.LinkClicked
        Dim Foo As Integer
        Dim Browser As String
        Browser = "explorer.exe ::{20D04FE0-3AEA-1069-A2D8-08002B30309D}\::{21EC2020-3AEA-1069-A2DD-08002B30309D}\::{7007acc7-3202-11d1-aad2-00805fc1270e}"
        Foo = Shell(Browser, vbNormalFocus)
    End Sub

    ''' <summary>
    ''' This empty overload also handles TextChanged; the parameterless overload above does the
    ''' actual work for the same event.
    ''' </summary>
    Private Sub cmbOperation2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOperation2.TextChanged

    End Sub


    ''' <summary>
    ''' Empty overload on the same Click event; the parameterless cmdSData_Click does the sending.
    ''' </summary>
    Private Sub cmdSData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSData.Click

    End Sub

    ''' <summary>
    ''' This handler and the group box handlers that follow are empty.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
