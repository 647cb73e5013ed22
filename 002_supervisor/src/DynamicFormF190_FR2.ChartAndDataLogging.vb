Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.Net
Imports Microsoft.VisualBasic
Imports System.Array
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Threading.Thread
Imports System.Threading.ThreadPool
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Diagnostics
Imports RFIDLibrary.RFIDControl
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class DynamicFormF190_FR2
    Inherits System.Windows.Forms.Form

#Region "Reading of Membank"
    ''' <summary>
    ''' Stopping only disables tmrRSSI and swaps which buttons are usable. The points already
    ''' plotted stay in Chart1, which is why saving the chart becomes available here.
    ''' </summary>
    Private Sub cmdRSSIstop_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRSSIstop.Click
        'stoppt den timer 
        txtResult.Text = "Process stopped"
        cmdRSSIstart.Enabled = True
        tmrRSSI.Enabled = False
        cmdRSSIstop.Enabled = False
        cmdSaveChart.Enabled = True
    End Sub
    Private Sub cmdSaveChart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Dim filename As String
        Dim savefile As New SaveFileDialog
        ' The timestamp is appended to whatever name the user picks, so repeated saves do not
        ' collide. Choosing "TagName" gives a file of the form "TagName_dd.MM.yyyy_HHmmss.jpg". If
        ' the chosen name already ends in ".jpg", the stamp and a second ".jpg" follow it.
        filename = Date.Now.ToString("dd.MM.yyyy") + "_" + Date.Now.ToString("HHmmss")
        savefile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        savefile.FileName = "TagName"
        savefile.Title = "Save Chart as JPEG"
        If savefile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Chart1.SaveImage(savefile.FileName + "_" & filename & ".jpg", Imaging.ImageFormat.Jpeg)
        End If
    End Sub
    Private Sub cmdClearChart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearChart.Click
        ' Clearing removes every point of the "RSSI-Value" series and hides the chart and its
        ' labels. index_counter goes back to 0, and saving is disabled until a new measurement is
        ' stopped.
        Chart1.Series("RSSI-Value").Points.Clear()
        Chart1.Visible = False
        index_counter = 0
        txtCycle.Visible = False
        txtCycle.Visible = False
        Label2.Visible = False
        txtResult.Visible = False
        cmdSaveChart.Enabled = False
    End Sub

#End Region ' reading of membank

#Region "Datalogging"
    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        'Daten auslesen
        Dim Logging_Name As String = txtUserLogging.Text
        Dim Logging_Passwort As String = txtPWLogging.Text
        'überprüfe, ob Eingaben leer
        Try
            ' Both fields must be non-empty before any request is made. Otherwise only the prompt
            ' in the Else branch is shown.
            If (Logging_Name <> "") And (Logging_Passwort <> "") Then
                ' Standard HTTP Basic credentials: "name:password" is Base64-encoded with the
                ' system default encoding. For name "a" and password "b", "a:b" becomes "YTpi",
                ' giving "Basic YTpi".
                Dim sBase64Auth As String = "Basic " & Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(Logging_Name & ":" & Logging_Passwort))
                Dim cookieJar As New CookieContainer()
                Dim httpReq As HttpWebRequest = HttpWebRequest.Create("http://" + cmbIP.Text + "/datalogging.htm")
                httpReq.Method = "POST"  'Post is more secured as data is not showen in the URL
                httpReq.ContentType = "text/html"
                httpReq.CookieContainer = cookieJar
                httpReq.PreAuthenticate = True
                httpReq.AuthenticationLevel = System.Net.Security.AuthenticationLevel.MutualAuthRequested
                httpReq.Headers.Add("Authorization", sBase64Auth)
                httpReq.UserAgent = "Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0"

                ' The request body carries the same Authorization string as the header.
                ' ContentLength must be set from these bytes before GetRequestStream is called, or
                ' the write cannot match the declared length.
                Dim postBytes As Byte() = System.Text.Encoding.Default.GetBytes(sBase64Auth)
                httpReq.ContentLength = postBytes.Length
                Dim postReqStream As Stream = httpReq.GetRequestStream()
                postReqStream.Write(postBytes, 0, postBytes.Length)
                postReqStream.Close()


                ' GetResponse throws a WebException on HTTP error codes as well as on network
                ' failures. Both cases land in the Catch block below.
                Dim httpResp As HttpWebResponse = httpReq.GetResponse()
                Dim responseReader As New StreamReader(httpResp.GetResponseStream())
                Dim htmlStr As String = responseReader.ReadToEnd()
                responseReader.Close()
                httpResp.Close()

                ' Login is judged only by the returned page text. The page must contain "Show
                ' logged lines" to count as success; any other page, including a different error
                ' page, counts as a failed login.
                If htmlStr.Contains("Show logged lines") Then
                    MessageBox.Show("Login successful!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' On success, every data-logging control is unlocked. The refresh,
                    ' auto-refresh, save and auto-log features all depend on this step having
                    ' passed once.
                    cmdRefreshDataLog.Enabled = True
                    cmdAutoRefresh.Enabled = True
                    txtRefresh.Enabled = True
                    cmdSaveLog.Enabled = True
                    chkAutoLog.Enabled = True
                    ListBox3.Enabled = True

                Else
                    MessageBox.Show("Login failed!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else : MessageBox.Show("Enter User and password!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

        Catch ex As Exception
            ' The error response of a WebException is closed so its connection is released. The
            ' same message is then shown for every kind of exception.
            If TypeOf ex Is WebException AndAlso DirectCast(ex, WebException).Response IsNot Nothing Then DirectCast(ex, WebException).Response.Close()
            MessageBox.Show("Server not responding" & vbNewLine & " Invalid username or password", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches up to 200 lines of the device's system log and shows only lines not seen before.
    ''' list3 holds every line collected on earlier refreshes and list2 holds the new lines of this
    ''' call.
    ''' </summary>
    Private Sub cmdRefreshDataLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshDataLog.Click
        Dim counter As Integer
        counter = 0

        ' datalogging
        Dim Logging_Name As String = txtUserLogging.Text
        Dim Logging_Passwort As String = txtPWLogging.Text
        Try
            If (Logging_Name <> "") And (Logging_Passwort <> "") Then
                Dim sBase64Auth As String = "Basic " & Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(Logging_Name & ":" & Logging_Passwort))
                Dim httpReq As HttpWebRequest = HttpWebRequest.Create("http://" + cmbIP.Text + "/frmActSysLog")
                httpReq.Method = "POST"  'Post is more secured as data is not showen in the URL
                httpReq.ContentType = "application/x-www-form-urlencoded"
                httpReq.PreAuthenticate = True
                httpReq.AuthenticationLevel = System.Net.Security.AuthenticationLevel.MutualAuthRequested
                httpReq.Headers.Add("Authorization", sBase64Auth)
                httpReq.UserAgent = "Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0"

                ' Form fields posted to frmActSysLog: the number of log lines requested and the
                ' Refresh action.
                Dim postData As String = "cmdLogLineNum=200&Refresh=Refresh"
                Dim postBytes As Byte() = System.Text.Encoding.Default.GetBytes(postData)
                httpReq.ContentLength = postBytes.Length

                Dim reqStream As Stream = httpReq.GetRequestStream()
                reqStream.Write(postBytes, 0, postBytes.Length)

                ' The request stream is still open here and is closed only after the response has
                ' been read.
                Dim httpResp As HttpWebResponse = httpReq.GetResponse()
                Dim responseReader As New StreamReader(httpResp.GetResponseStream())
                Dim htmlStr As String = responseReader.ReadToEnd()

                responseReader.Close()
                reqStream.Close()
                httpResp.Close()

                Dim RegExp As Regex
                ' Matches a whitespace character, any two characters, a digit, then the rest of
                ' that line. "." does not match a newline, so each match ends at a line break.
                ' Each match is taken as one log line.
                RegExp = New Regex("\s..[0-9].+", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

                Dim LineCount As Integer
                Dim i As Integer
                Dim matchedData As MatchCollection = RegExp.Matches(htmlStr)


                LineCount = 0
                Dim stringer As String = ""

                ' list2 is rebuilt from scratch on each call, while list3 is only ever added to.
                ' The "already seen" check therefore covers every earlier refresh.
                list2.Clear()

                '------------- Clearing Listbox ------
                ListBox3.Items.Clear()

                'Start a new loop
                For i = 0 To matchedData.Count - 1 Step 1

                    ' Lines already stored in list3 are skipped, so only lines that are new since
                    ' the last refresh reach list2.
                    If list3.Contains(matchedData.Item(i).Value) = False Then
                        stringer = (matchedData.Item(i).Value).ToString
                        list2.Add(stringer)
                    End If
                Next i     'End the Loop

                Dim x As Integer = 0
                ' Matches containing any of these words are dropped from list2.
                Dim strings() = {"TABLE2", "Transitional", "Rights"}
                Dim searchstring As String
                ' x advances only when nothing was removed. RemoveAt shifts the following entry
                ' into position x, and that entry still has to be checked.
                While x < list2.Count
                    Dim removed As Boolean = False
                    For Each searchstring In strings
                        If list2(x).Contains(searchstring) Then
                            list2.RemoveAt(x)
                            removed = True
                            Exit For
                        End If
                    Next
                    If Not removed Then x = x + 1
                End While


                'compare List 2 & List 3 -------------------
                Dim sum = list2.Except(list3)

                For Each item As String In sum
                    ' The first item adds a timestamp line to the list box and counts it in
                    ' LineCount.
                    If LineCount = 0 Then
                        ListBox3.Items.Add(Now & Environment.NewLine)
                        LineCount = LineCount + 1
                    End If

                    ' The Or means an item is listed unless it contains both "AD" and "WEB". An
                    ' item with only one of the two is still shown.
                    If (item.Contains("AD") = False) Or (item.Contains("WEB") = False) Then
                        'Write data into listbox
                        ListBox3.Items.Add(item)
                        LineCount = LineCount + 1
                        counter = counter + 1


                    End If
                Next

                ' LineCount is 0 when nothing was new and 1 when only the timestamp was added.
                ' Both cases show the "No new data" line.
                If LineCount <= 1 Then
                    ListBox3.Items.Add("No new data since last update!")
                End If


                ' After display, all new lines are merged into list3 so the next refresh reports
                ' only later entries.
                For Each item As String In list2
                    list3.Add(item)
                Next


            Else : MessageBox.Show("Enter User and password!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ' Any failure, network or parsing, is reported through a message box with the
            ' exception text.
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles tmrDataLogging. While it runs, txtRefresh is locked, so the interval it feeds to
    ''' each tick cannot change meanwhile.
    ''' </summary>
    Private Sub cmdAutoRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoRefresh.Click
        ' Auto Refresh

        If tmrDataLogging.Enabled = False Then
            tmrDataLogging.Enabled = True
            txtRefresh.Enabled = False
            cmdAutoRefresh.BackColor = Color.Green
            cmdAutoRefresh.Text = "Refreshing..."
        Else
            tmrDataLogging.Enabled = False
            txtRefresh.Enabled = True
            cmdAutoRefresh.BackColor = Color.Red
            cmdAutoRefresh.Text = "Auto Refresh"
        End If
    End Sub

    Private Sub tmrDataLogging_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDataLogging.Tick
        Dim refreshInterval As Integer
        ' The interval is read from txtRefresh on every tick and applied only when it parses as a
        ' positive integer. Otherwise the previous interval stays. A timer Interval is in
        ' milliseconds, so "5000" means one refresh every five seconds.
        If Integer.TryParse(txtRefresh.Text, refreshInterval) AndAlso refreshInterval > 0 Then tmrDataLogging.Interval = refreshInterval ' Timer Interval wird mittels 
        Dim counter As Integer
        Dim i As Integer
        counter = 0
        Dim Logging_Name As String = txtUserLogging.Text
        Dim Logging_Passwort As String = txtPWLogging.Text
        Try
            If (Logging_Name <> "") And (Logging_Passwort <> "") Then
                Dim sBase64Auth As String = "Basic " & Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(Logging_Name & ":" & Logging_Passwort))
                ' The request, parsing and filtering below repeat the manual refresh, sharing
                ' list2 and list3 with it. A manual refresh and the timer therefore never report
                ' the same line twice.
                Dim httpReq As HttpWebRequest = HttpWebRequest.Create("http://" + cmbIP.Text + "/frmActSysLog")
                httpReq.Method = "POST"  'Post is more secured as data is not showen in the URL
                httpReq.ContentType = "application/x-www-form-urlencoded"
                httpReq.PreAuthenticate = True
                httpReq.AuthenticationLevel = System.Net.Security.AuthenticationLevel.MutualAuthRequested
                httpReq.Headers.Add("Authorization", sBase64Auth)
                httpReq.UserAgent = "Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0"

                Dim postData As String = "cmdLogLineNum=200&Refresh=Refresh"
                Dim postBytes As Byte() = System.Text.Encoding.Default.GetBytes(postData)
                httpReq.ContentLength = postBytes.Length

                Dim reqStream As Stream = httpReq.GetRequestStream()
                reqStream.Write(postBytes, 0, postBytes.Length)

                Dim httpResp As HttpWebResponse = httpReq.GetResponse()
                Dim responseReader As New StreamReader(httpResp.GetResponseStream())
                Dim htmlStr As String = responseReader.ReadToEnd()

                responseReader.Close()
                reqStream.Close()
                httpResp.Close()

                Dim RegExp As Regex
                RegExp = New Regex("\s..[0-9].+", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

                Dim LineCount As Integer
                Dim matchedData As MatchCollection = RegExp.Matches(htmlStr)


                LineCount = 0
                Dim stringer As String = ""

                list2.Clear() 'clearing the list2, so that it's always empty before it fills with data

                '------------- Clearing Listbox ------
                ListBox3.Items.Clear()

                'Start a new loop
                For i = 0 To matchedData.Count - 1 Step 1
                    If list3.Contains(matchedData.Item(i).Value) = False Then
                        stringer = (matchedData.Item(i).Value).ToString
                        list2.Add(stringer)
                    End If
                Next i     'End the Loop

                Dim x As Integer = 0
                Dim strings() = {"TABLE2", "Transitional", "Rights"}
                Dim searchstring As String
                While x < list2.Count
                    Dim removed As Boolean = False
                    For Each searchstring In strings
                        If list2(x).Contains(searchstring) Then
                            list2.RemoveAt(x)
                            removed = True
                            Exit For
                        End If
                    Next
                    If Not removed Then x = x + 1
                End While


                'compare List 2 & List 3 -------------------
                Dim sum = list2.Except(list3)

                ' Enumerable.Reverse returns the new lines in the opposite order to the manual
                ' refresh.
                sum = sum.Reverse()

                For Each item As String In sum
                    If LineCount = 0 Then
                        ListBox3.Items.Add(Now & Environment.NewLine)
                        LineCount = LineCount + 1
                    End If

                    If (item.Contains("AD") = False) Or (item.Contains("WEB") = False) Then
                        'Write data into listbox
                        ListBox3.Items.Add(item)
                        LineCount = LineCount + 1
                        counter = counter + 1

                    End If
                Next

                ' Unlike the manual refresh, only LineCount = 1 triggers the "No new data" line.
                ' When no item is new, the list box stays empty.
                If LineCount = 1 Then
                    ListBox3.Items.Add("No new data since last update!")
                End If


                For Each item As String In list2
                    list3.Add(item)
                Next

                ' Checking if Logging was selected
                If chkAutoLog.Checked = True Then

                    ' The full path which is wanted has to been combined with the filename
                    Dim path = String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "\Autolog.txt")
                    ' The log file is fixed as Autolog.txt on the desktop. It is created with a
                    ' title line only if missing, then appended to on every tick while chkAutoLog
                    ' is checked.
                    Dim writeTitle As String

                    ' Checking for existence of the SaveFile, as on Windows a new file will be created if the programm is started again. Solution could be a pre-given File on the drive
                    If System.IO.File.Exists(path) = False Then

                        ' The header is written once, when the file is first created. Later ticks
                        ' only append.
                        writeTitle = "Auto-Logfile:" + Environment.NewLine
                        ' Creating a new File with the given title
                        System.IO.File.WriteAllText(path, writeTitle)

                    End If

                    ' In Visual Basic, "\r\n" is the four literal characters, not an escape. Each
                    ' block therefore starts with those characters, a real line break and the same
                    ' four characters again.
                    Dim strWrite As String

                    ' Adding the new data. \r\n is necessary, as address-reading has issues 
                    System.IO.File.AppendAllText(path, ("\r\n") + Environment.NewLine + ("\r\n"))

                    ' The new data will be added to the existing File line by line
                    For i = 0 To ListBox3.Items.Count - 1 Step 1
                        ' Items are appended without a separator. Only the timestamp item carries
                        ' its own line break, so the log lines of one tick follow each other on
                        ' the same text line.
                        strWrite = ListBox3.Items(i)
                        System.IO.File.AppendAllText(path, strWrite)
                    Next i
                End If

            Else : MessageBox.Show("Enter User and password!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ' Errors during auto refresh go into the list box with a timestamp rather than a
            ' message box. A failing tick does not stop the timer or block the form.
            ListBox3.Items.Add(Now & ": " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Appends to the chosen file (True) using the system default encoding. Each save adds a
    ''' timestamp heading followed by the filtered list box contents.
    ''' </summary>
    Private Sub cmdSaveLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveLog.Click
        Dim savefile As New SaveFileDialog

        savefile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        savefile.Filter = "Text-Files (*.txt)|*.txt"
        savefile.Title = "Save Log"
        If savefile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim sw As StreamWriter = New StreamWriter(savefile.FileName, True, System.Text.Encoding.Default)
            sw.WriteLine(vbNewLine + Date.Now + ":")

            For i = 0 To ListBox3.Items.Count - 1 Step 1
                ' filter for unwanted data
                If ListBox3.Items.Item(i).ToString.Contains("-") = False And ListBox3.Items.Item(i).ToString.Contains("AD") = False Then
                    ' Items containing "-" or "AD" and empty items are not written. Everything
                    ' else is written one per line.
                    If ListBox3.Items.Item(i).ToString = "" Then
                    Else : sw.WriteLine(ListBox3.Items.Item(i))
                    End If
                End If
            Next
            sw.Close()
        Else
            Exit Sub
        End If
    End Sub
#End Region

#Region "Write read Membank & write read Interface"
    Private Sub rbreadMemb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbreadMemb.CheckedChanged
        'bei Auswahl der Lesefunktion oder beim Starten der Application soll Bank deaktiviert sein 
        If rbreadMemb.Checked = True Then
            ' Choosing read locks the bank selection; only choosing write unlocks it again.
            cmbmemb.Enabled = False
        End If
    End Sub
    Private Sub rbwriteMemb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbwriteMemb.CheckedChanged
        'wenn auf Schreiben geklickt, dann kann bank beschrieben werden und Protokolle können ausgewählt werden 
        If rbwriteMemb.Checked = True Then
            cmbmemb.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' cmbProtocolModeSelect is usable only while chkWrPrtc is checked.
    ''' </summary>
    Private Sub chkWrPrtc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWrPrtc.CheckedChanged

        'deaktiviert im Startbild die Combobox mit Zahlen von "0-5"
        'wenn der Haken entfernt wird
        If chkWrPrtc.Checked = True Then
            cmbProtocolModeSelect.Enabled = True
        Else
            cmbProtocolModeSelect.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' cmbIF follows rbWrIF: enabled when the radio button is checked, disabled otherwise.
    ''' </summary>
    Private Sub rbWrIF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWrIF.CheckedChanged

        'aktivieren von Combobox mit Zahlen "0-128"
        If rbWrIF.Checked = True Then
            cmbIF.Enabled = True
        Else
            cmbIF.Enabled = False

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Enter fires when focus moves into the group box. cmbReadWrite then mirrors the group box's
    ''' Enabled state.
    ''' </summary>
    Private Sub gbxaReadWrite_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbxaReadWrite.Enter
        'Wird aufgerugen, sobald das Feld angeklickt wird 
        If gbxaReadWrite.Enabled = True Then
            cmbReadWrite.Enabled = True
        Else
            cmbReadWrite.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sends set_filtermode for the selected channel with the system code converted to hex and "00"
    ''' as the mode value. The returned telegramm replaces the shared one.
    ''' </summary>
    Private Sub cmdDisFilt_Click(sender As Object, e As EventArgs) Handles cmdDisFilt.Click

        'Call the RFID library to set the filter mode
        'Passing the parameters Channel and SysCode
        telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "00")

        ' A success of 1 logs the sent command and 0 logs a failure. Any other status adds nothing
        ' to txtAnzeige.
        If telegramm.success = 1 Then
            txtAnzeige.AppendText(Date.Now & " : Sending: " & telegramm.command & ControlChars.CrLf)

        ElseIf telegramm.success = 0 Then
            txtAnzeige.AppendText(Date.Now & " : Unable to send." & ControlChars.CrLf)
        End If

    End Sub
End Class
