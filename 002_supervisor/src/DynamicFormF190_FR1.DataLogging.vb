Imports System.Net
Imports System.Text
Imports RFIDLibrary.RFIDControl.RFID
Imports RFIDLibrary.RFIDControl
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Threading.Thread
Imports System.Threading
Imports System.Drawing
Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

#Region "Tab Data Logging"
    ''' <summary>
    ''' Sends the set_filtermode telegram for the channel and system code currently in the combo
    ''' boxes, with the fixed third argument "00". Only the OK and failed statuses are logged to
    ''' txtAnzeige; any other status writes nothing.
    ''' </summary>
    Private Sub cmdDisFilt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisFilt.Click
        telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "00")
        If telegramm.success = sendstatus.OK Then
            txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & vbCrLf)
        ElseIf telegramm.success = sendstatus.failed Then
            txtAnzeige.AppendText(DateTime.Now & " : Unable to send." & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Only a WebException can carry a server response, for example from a 401 reply. Closing that
    ''' response releases its connection before the error is reported, so the next request to the
    ''' device does not wait on it.
    ''' </summary>
    Private Sub CloseErrorResponse(ByVal ex As Exception)
        Dim wex As WebException = TryCast(ex, WebException)
        If wex IsNot Nothing AndAlso wex.Response IsNot Nothing Then
            wex.Response.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks the credentials by posting to datalogging.htm and looking for a marker text in the
    ''' returned page. The data-log controls are enabled only when the marker is found.
    ''' </summary>
    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        Dim user As String = txtUserLogging.Text
        Dim pw As String = txtPWLogging.Text

        Try
            ' Both fields must be non-empty; otherwise no request is sent and the user is prompted
            ' instead.
            If user <> "" And pw <> "" Then
                ' Builds the Basic header from "user:password" bytes in the system's default code
                ' page. For example, user "a" and password "b" give "a:b", which becomes "Basic
                ' YTpi".
                Dim autorisierung As String = ("Basic " + Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(user & ":" & pw)))

                ' The cookie container is local and is dropped when the method returns, so no
                ' cookies carry over to the refresh requests.
                Dim cookieJar As New CookieContainer
                Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://" & cmbIP.Text & "/datalogging.htm"), HttpWebRequest)
                request.Method = "POST"
                request.ContentType = "text/html"
                request.CookieContainer = cookieJar
                request.PreAuthenticate = True
                request.AuthenticationLevel = Security.AuthenticationLevel.MutualAuthRequested
                ' The header is added directly, so it goes out with this first request instead of
                ' after an authentication challenge.
                request.Headers.Add("Authorization", autorisierung)
                request.UserAgent = ("Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0")


                ' The request body is the same Basic header string; its byte count sets
                ' ContentLength.
                Dim sendByte As Byte() = System.Text.Encoding.Default.GetBytes(autorisierung)
                ' ContentLength must be set before GetRequestStream, and the bytes written must
                ' match it exactly.
                request.ContentLength = sendByte.Length

                Dim sendStream As Stream = request.GetRequestStream()
                Try
                    sendStream.Write(sendByte, 0, sendByte.Length)
                Finally
                    sendStream.Close()
                End Try

                ' An error status such as 401 makes GetResponse throw a WebException, which lands
                ' in the Catch below.
                Dim returnResponse As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Dim page As String = ""
                Try
                    Dim sr As System.IO.StreamReader = New System.IO.StreamReader(returnResponse.GetResponseStream())

                    page = sr.ReadToEnd()

                    sr.Close()
                Finally
                    returnResponse.Close()
                End Try

                ' Success is decided only by this text appearing in the page, not by the HTTP
                ' status.
                If page.Contains("Show logged lines") Then
                    System.Windows.Forms.MessageBox.Show("Login successful!", "Information", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)

                    'Buttons enablen
                    Me.cmdRefreshDataLog.Enabled = True
                    ' These controls are enabled only on a successful login; a failed one leaves
                    ' them as they were.
                    Me.cmdAutoRefresh.Enabled = True
                    Me.txtRefresh.Enabled = True
                    Me.cmdSaveLog.Enabled = True
                    Me.chkAutoLog.Enabled = True
                    Me.ListBox3.Enabled = True
                Else
                    System.Windows.Forms.MessageBox.Show("Login failed!", "Information", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                End If

            Else
                System.Windows.Forms.MessageBox.Show("Enter User and password!", "Information", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ' The response is closed before the modal message box is shown.
            CloseErrorResponse(ex)
            System.Windows.Forms.MessageBox.Show("Server not responding\n Invalid username or password", "Information", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Fetches the device's log page, extracts lines with a regex, and shows only lines not seen in
    ''' earlier refreshes. list3 holds every line seen so far, and list2 holds this refresh's new
    ''' lines.
    ''' </summary>
    Private Sub cmdRefreshDataLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshDataLog.Click
        Dim user As String = txtUserLogging.Text
        Dim pw As String = txtPWLogging.Text

        Try
            If user <> "" And pw <> "" Then
                Dim autorisierung As String = ("Basic " + Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(user & ":" & pw)))

                ' Uses a different endpoint from the login and sends a form-encoded body.
                Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://" & cmbIP.Text & "/frmActSysLog"), HttpWebRequest)
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                request.PreAuthenticate = True
                request.AuthenticationLevel = Security.AuthenticationLevel.MutualAuthRequested
                request.Headers.Add("Authorization", autorisierung)
                request.UserAgent = ("Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0")


                ' A fixed form body, identical to the one the timer handler sends.
                Dim postData As String = "cmdLogLineNum=200&Refresh=Refresh"
                Dim sendByte As Byte() = System.Text.Encoding.Default.GetBytes(postData)
                request.ContentLength = sendByte.Length

                Dim sendStream As Stream = request.GetRequestStream()
                sendStream.Write(sendByte, 0, sendByte.Length)

                Dim returnResponse As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)

                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(returnResponse.GetResponseStream())

                Dim page As String = sr.ReadToEnd()

                sr.Close()
                sendStream.Close()
                returnResponse.Close()

                ' Each match starts at a whitespace character, then takes any two characters and a
                ' digit, then the rest of that line. For example, " Ab3 text" matches in full.
                ' Because .+ stops at a line break, a line yields at most one match.
                Dim pattern4 As Regex = New Regex("\s..[0-9].+", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim mymatch4 As MatchCollection = pattern4.Matches(page)
                Dim count As Integer = 0
                Dim line4 As String = ""
                ' list2 is rebuilt on every refresh, while list3 keeps all earlier lines.
                list2.Clear()
                ListBox3.Items.Clear()
                For i2 As Integer = 0 To mymatch4.Count - 1
                    ' Lines already in list3 are skipped, so only unseen lines reach list2.
                    If list3.Contains(mymatch4(i2).Value) = True Then

                    Else
                        line4 = mymatch4(i2).Value.ToString
                        list2.Add(line4)
                    End If
                Next
                Dim Counter2 As Integer
                Counter2 = 0

                Dim myArray As String()
                ' Any line containing one of these words is removed from list2 below.
                myArray = New String() {"TABLE2", "Transitional", "Rights"}

                ' The index advances only when nothing was removed, because RemoveAt shifts the
                ' later items down. For example, with [x TABLE2, y Rights, z], index 0 is removed
                ' twice and then z is kept at index 0.
                While Counter2 < list2.Count
                    Dim removed As Boolean = False
                    For Each value In myArray
                        If list2(Counter2).Contains(value) Then
                            list2.RemoveAt(Counter2)
                            removed = True
                            Exit For
                        End If
                    Next

                    If Not removed Then Counter2 += 1
                End While
                ' list2 already excludes list3's lines, so Except here mainly removes duplicates,
                ' since it yields each distinct value once.
                Dim missing As IEnumerable(Of String) = list2.Except(list3)

                For Each lines As String In missing
                    ' The timestamp header is added once, before the first line. It takes count to
                    ' 1, so count is then the number of shown lines plus one.
                    If count = 0 Then
                        ListBox3.Items.Add(Now & Environment.NewLine)
                        count += 1
                    End If
                    ' A line is skipped only when it contains both "AD" and "WEB". "AD x" is
                    ' shown, and "AD WEB x" is not.
                    If lines.Contains("AD") = False Or lines.Contains("WEB") = False Then
                        ListBox3.Items.Add(lines)
                        count += 1
                    End If

                Next
                ' count is 0 when nothing was new and 1 when every new line was skipped; both
                ' cases add the message.
                If count <= 1 Then
                    ListBox3.Items.Add("No new data since last update!")
                End If


                ' list3 is never cleared here, so a line shown once is not shown by any later
                ' refresh.
                For Each line2 As String In list2
                    list3.Add(line2)
                Next
            End If
        Catch ex As Exception
            ' Errors are shown in a message box that includes the exception text.
            System.Windows.Forms.MessageBox.Show("Unable to refresh data log: " & ex.Message, "Information", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles periodic refresh: green with "Refreshing..." while running, red with "Auto Refresh"
    ''' when stopped.
    ''' </summary>
    Private Sub cmdAutoRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoRefresh.Click
        If tmrDataLogging.Enabled = False Then
            tmrDataLogging.Enabled = True
            ' txtRefresh is locked while the timer runs, so the interval read at each tick stays
            ' the same.
            Me.txtRefresh.Enabled = False
            cmdAutoRefresh.BackColor = Color.Green
            Me.cmdAutoRefresh.Text = "Refreshing..."
        Else
            tmrDataLogging.Enabled = False
            Me.txtRefresh.Enabled = True
            cmdAutoRefresh.BackColor = Color.Red
            Me.cmdAutoRefresh.Text = "Auto Refresh"
        End If
    End Sub

    ''' <summary>
    ''' Does the same fetch and filtering as the refresh button on each tick, and can also append
    ''' the shown lines to a desktop file.
    ''' </summary>
    Private Sub tmrDataLogging_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDataLogging.Tick
        Dim refreshInterval As Integer
        ' Timer.Interval is in milliseconds, so "1500" gives 1.5 s. Text that is not a number, or
        ' a value of 0 or less, keeps the current interval. A new value applies to the next tick,
        ' not to the one now running.
        If Integer.TryParse(txtRefresh.Text, refreshInterval) AndAlso refreshInterval > 0 Then
            Me.tmrDataLogging.Interval = refreshInterval
        End If
        Dim user As String = txtUserLogging.Text
        Dim pw As String = txtPWLogging.Text

        Try
            If user <> "" And pw <> "" Then
                Dim autorisierung As String = ("Basic " + Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(user & ":" & pw)))

                Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://" & cmbIP.Text & "/frmActSysLog"), HttpWebRequest)
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                request.PreAuthenticate = True
                request.AuthenticationLevel = Security.AuthenticationLevel.MutualAuthRequested

                request.Headers.Add("Authorization", autorisierung)
                request.UserAgent = ("Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0")


                Dim postData As String = "cmdLogLineNum=200&Refresh=Refresh"
                Dim sendByte As Byte() = System.Text.Encoding.Default.GetBytes(postData)
                request.ContentLength = sendByte.Length

                Dim sendStream As Stream = request.GetRequestStream()
                Try
                    sendStream.Write(sendByte, 0, sendByte.Length)
                Finally
                    sendStream.Close()
                End Try

                Dim returnResponse As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Dim page As String = ""
                Try
                    Dim sr As System.IO.StreamReader = New System.IO.StreamReader(returnResponse.GetResponseStream())

                    page = sr.ReadToEnd()

                    sr.Close()
                Finally
                    returnResponse.Close()
                End Try

                ' Uses the same line extraction and word filter as cmdRefreshDataLog_Click, so
                ' both handlers share list2 and list3.
                Dim pattern4 As Regex = New Regex("\s..[0-9].+", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim mymatch4 As MatchCollection = pattern4.Matches(page)
                Dim count As Integer = 0
                Dim line4 As String = ""
                list2.Clear()
                ListBox3.Items.Clear()
                For i2 As Integer = 0 To mymatch4.Count - 1
                    If list3.Contains(mymatch4(i2).Value) = True Then

                    Else
                        line4 = mymatch4(i2).Value.ToString
                        list2.Add(line4)

                    End If
                Next

                Dim Counter2 As Integer
                Counter2 = 0

                Dim myArray As String()
                myArray = New String() {"TABLE2", "Transitional", "Rights"}

                While Counter2 < list2.Count
                    Dim removed As Boolean = False
                    For Each value In myArray
                        If list2(Counter2).Contains(value) Then
                            list2.RemoveAt(Counter2)
                            removed = True
                            Exit For
                        End If
                    Next

                    If Not removed Then Counter2 += 1
                End While

                Dim missing As IEnumerable(Of String) = list2.Except(list3)
                ' Unlike the button handler, the new lines are shown in reverse order.
                missing = missing.Reverse()


                For Each lines As String In missing
                    If count = 0 Then
                        ListBox3.Items.Add(Now & Environment.NewLine)
                        count += 1
                    End If
                    If lines.Contains("AD") = False Or lines.Contains("WEB") = False Then
                        ListBox3.Items.Add(lines)
                        count += 1
                    End If

                Next

                ' An empty result leaves count at 0 here, so ListBox3 stays empty with no message.
                ' The message appears only when every new line was skipped.
                If count = 1 Then
                    ListBox3.Items.Add("No new data since last update!")
                End If


                For Each line2 As String In list2
                    list3.Add(line2)
                Next
                ' With autolog checked, each tick appends the current list contents to Autolog.txt
                ' on the desktop.
                If chkAutoLog.Checked = True Then
                    Dim dateStr As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\Autolog.txt"
                    ' The header line is written only when the file does not yet exist; after that
                    ' the file is only appended to.
                    If (System.IO.File.Exists(dateStr) = False) Then
                        Dim str As String = ("Auto-Logfile:" + Environment.NewLine)
                        System.IO.File.WriteAllText(dateStr, str)
                    End If

                    ' Separates this tick's block from the previous one with blank lines.
                    System.IO.File.AppendAllText(dateStr, vbNewLine & Environment.NewLine & vbNewLine)
                    For i As Integer = 0 To Me.ListBox3.Items.Count - 1
                        ' Every item added above is a String, so this assignment does not fail.
                        ' The first item already ends in a line break from its header.
                        Dim zeile As String = Me.ListBox3.Items(i)
                        System.IO.File.AppendAllText(dateStr, zeile & vbNewLine)

                    Next

                End If
            End If
        Catch ex As Exception
            ' Failures go to txtAnzeige rather than a dialog, so the timer keeps running and tries
            ' again on the next tick.
            CloseErrorResponse(ex)
            txtAnzeige.AppendText(DateTime.Now & " : Data logging refresh failed: " & ex.Message & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' Appends the filtered ListBox3 contents to a text file the user chooses.
    ''' </summary>
    Private Sub cmdSaveLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveLog.Click

        Dim SaveFileDialog As New SaveFileDialog()

        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop

        SaveFileDialog.Filter = "Text-Files (*.txt)|*.txt"
        SaveFileDialog.Title = "Save Log"

        If SaveFileDialog.ShowDialog(Me) = DialogResult.OK Then

            ' True opens the file in append mode and creates it if missing, so each save adds a
            ' new block under a timestamp line.
            Dim strmWriter As New StreamWriter(SaveFileDialog.FileName, True, System.Text.Encoding.Default)
            strmWriter.WriteLine(vbCrLf + System.DateTime.Now + ":")
            For i As Integer = 0 To ListBox3.Items.Count - 1
                ' Items that contain "-" or "AD", and empty items, are not written. This also
                ' drops the list's timestamp header whenever its text contains "-".
                If ListBox3.Items(i).ToString.Contains("-") = False And ListBox3.Items(i).ToString.Contains("AD") = False AndAlso ListBox3.Items(i).ToString <> "" Then
                    strmWriter.WriteLine(ListBox3.Items(i))

                End If
            Next

            strmWriter.Close()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Read mode disables cmbmemb and write mode (rbwriteMemb_CheckedChanged) enables it. Each
    ''' handler acts only when its own button becomes checked.
    ''' </summary>
    Private Sub rbreadMemb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbreadMemb.CheckedChanged
        If rbreadMemb.Checked = True Then
            cmbmemb.Enabled = False
        End If
    End Sub

    Private Sub rbwriteMemb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbwriteMemb.CheckedChanged
        If rbwriteMemb.Checked = True Then
            cmbmemb.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The rule works one way: checking chkRSM clears chkSSM, but this handler does not react to
    ''' chkSSM.
    ''' </summary>
    Private Sub chkRSM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRSM.CheckedChanged
        If chkRSM.Checked = True Then
            chkSSM.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' cmbProtocolModeSelect is usable only while chkWrPrtc is checked.
    ''' </summary>
    Private Sub chkWrPrtc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWrPrtc.CheckedChanged
        If chkWrPrtc.Checked = True Then
            cmbProtocolModeSelect.Enabled = True
        Else
            cmbProtocolModeSelect.Enabled = False


        End If


    End Sub

    ''' <summary>
    ''' cmbIF follows rbWrIF, enabled only while it is checked.
    ''' </summary>
    Private Sub rbWrIF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWrIF.CheckedChanged
        If rbWrIF.Checked = True Then
            cmbIF.Enabled = True
        Else
            cmbIF.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' cmbReadWrite's state is copied from the group only when focus enters the group, not when the
    ''' group's Enabled changes.
    ''' </summary>
    Private Sub gbxaReadWrite_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbxaReadWrite.Enter
        If gbxaReadWrite.Enabled = True Then
            cmbReadWrite.Enabled = True
        Else
            cmbReadWrite.Enabled = False
        End If

    End Sub
End Class
