Imports RFIDLibrary.RFIDControl

Partial Public Class DynamicFormF190_EU
    Inherits System.Windows.Forms.Form

    ' global definitions

    Private Sub cmdDisFilt_Click(sender As System.Object, e As System.EventArgs) Handles cmdDisFilt.Click
        'Steuerung der Filterung

        telegramm = RFID.set_filtermode(cmbChannel.Text, RFID.get_ascii2hex(cmbSysCode.Text), "00")

        ' Only the send result of the filter telegram is checked, and no reply is awaited. FAILED
        ' is the same enum member as failed, because Visual Basic names are not case-sensitive.
        ' Any other send status adds nothing to the log.
        If telegramm.success = RFID.sendstatus.ok Then
            txtAnzeige.AppendText(DateTime.Now & " : Sending: " & telegramm.command & Chr(13) + Chr(10))
        ElseIf telegramm.success = RFID.sendstatus.FAILED Then
            txtAnzeige.AppendText(DateTime.Now & " : Unable to send." + Chr(13) + Chr(10))
        End If
    End Sub

#Region "Startseite"
    ''' <summary>
    ''' Logs in to the reader's web page at the address in cmbIP. Success is judged only by whether
    ''' the returned page contains "Show logged lines", and on success the data-log controls are
    ''' enabled. Any exception, including an HTTP error status raised by GetResponse, ends in the
    ''' same message box.
    ''' </summary>
    Private Sub cmdLogin_Click(sender As System.Object, e As System.EventArgs) Handles cmdLogin.Click
        Dim user As String = txtUserLogging.Text
        Dim password As String = txtPWLogging.Text

        Try
            ' Both fields must be non-empty. Otherwise only a prompt is shown and no request is
            ' sent.
            If user <> "" And password <> "" Then
                ' Basic credentials are the Base64 of "user:password" in the system's default code
                ' page. For example, user "a" and password "b" give "a:b", which becomes "Basic
                ' YTpi".
                Dim Authorisationcode As String = "Basic " + Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(user & ":" & password))
                Dim bytesToSend As Byte()

                ' The container is local to this click, so no cookie from the login carries over
                ' to the refresh requests, which set no container.
                Dim testcookie As New System.Net.CookieContainer

                Dim request As Net.HttpWebRequest = Net.WebRequest.Create("http://" & cmbIP.Text & "/datalogging.htm")

                request.Method = "POST"
                request.ContentType = "text/html"
                request.CookieContainer = testcookie
                request.PreAuthenticate = True
                request.AuthenticationLevel = Net.Security.AuthenticationLevel.MutualAuthRequested
                ' No Credentials object is set, so the Authorization header is added by hand. That
                ' way it goes out with the first request instead of waiting for a challenge.
                request.Headers.Add("Authorization", Authorisationcode)
                request.UserAgent = "Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0"
                ' The body is the same authorization string. ContentLength must be set before
                ' GetRequestStream and must equal the number of bytes written.
                bytesToSend = System.Text.Encoding.Default.GetBytes(Authorisationcode)
                request.ContentLength = bytesToSend.Length

                Dim requestStream As IO.Stream = request.GetRequestStream()
                ' Finally closes the request stream even when Write throws. The request is only
                ' completed by the GetResponse call that follows.
                Try
                    requestStream.Write(bytesToSend, 0, bytesToSend.Length)
                Finally
                    requestStream.Close()
                End Try

                Dim stringResponse As String
                ' Using disposes the response after reading. An error status such as 401 throws a
                ' WebException here, which is handled by the Catch below.
                Using response As Net.HttpWebResponse = CType(request.GetResponse(), Net.HttpWebResponse)
                    Dim sr As New System.IO.StreamReader(response.GetResponseStream)

                    stringResponse = sr.ReadToEnd() 'Hier wird die Antwort der SE ausgelesen
                    sr.Close()
                End Using
                If stringResponse.Contains("Show logged lines") Then

                    MessageBox.Show("Login successful!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    'Buttons freigeben
                    cmdRefreshDataLog.Enabled = True
                    cmdAutoRefresh.Enabled = True
                    txtRefresh.Enabled = True
                    cmdSaveLog.Enabled = True
                    chkAutoLog.Enabled = True
                    ListBox3.Enabled = True
                Else
                    MessageBox.Show("Login failed!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Enter User and password!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' When the exception carries a response, it is closed so the connection is released.
            ' The message does not tell a network failure apart from a rejected login.
            Dim webEx As Net.WebException = TryCast(ex, Net.WebException)
            If webEx IsNot Nothing AndAlso webEx.Response IsNot Nothing Then webEx.Response.Close()
            MessageBox.Show("Server not responding" & vbNewLine & " Invalid username or password", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Posts the log form for the last 200 lines and pulls candidate entries out of the HTML with a
    ''' regex. It shows only entries not seen in earlier rounds. list3 keeps every entry seen across
    ''' refreshes and timer ticks, while list2 holds this round's new ones.
    ''' </summary>
    Private Sub cmdRefreshDataLog_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefreshDataLog.Click
        Dim user As String = txtUserLogging.Text
        Dim password As String = txtPWLogging.Text

        Try
            If user <> "" And password <> "" Then
                Dim Authorisationcode As String = "Basic " + Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(user & ":" & password))
                Dim bytesToSend As Byte()

                Dim request As Net.HttpWebRequest = Net.WebRequest.Create("http://" & cmbIP.Text & "/frmActSysLog")
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                request.PreAuthenticate = True
                request.AuthenticationLevel = Net.Security.AuthenticationLevel.MutualAuthRequested
                request.Headers.Add("Authorization", Authorisationcode)
                request.UserAgent = "Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0"

                ' The form fields ask the page for 200 log lines and press its Refresh button.
                Dim data = "cmdLogLineNum=200&Refresh=Refresh"
                bytesToSend = System.Text.Encoding.Default.GetBytes(data)
                request.ContentLength = bytesToSend.Length

                Dim requestStream As IO.Stream = request.GetRequestStream()

                requestStream.Write(bytesToSend, 0, bytesToSend.Length)

                Dim response As Net.HttpWebResponse = CType(request.GetResponse(), Net.HttpWebResponse)

                Dim sr As New System.IO.StreamReader(response.GetResponseStream)

                Dim stringResponse As String
                stringResponse = sr.ReadToEnd() 'Hier wird die Antwort der SE ausgelesen
                sr.Close()
                requestStream.Close()
                response.Close()

                'Einlesen der DivsPayload bzw. der letzten 200 Zeilen:
                Dim myRegex As New Text.RegularExpressions.Regex("\s..[0-9].+", System.Text.RegularExpressions.RegexOptions.IgnoreCase _
    Or System.Text.RegularExpressions.RegexOptions.Compiled)
                ' A match is one whitespace character, any two characters and a digit, then the
                ' rest of that line, because "." stops at a line break. For example, " AB1 start"
                ' matches in full.
                Dim m As Text.RegularExpressions.MatchCollection = myRegex.Matches(stringResponse)


                ' notadded counts the rows added to ListBox3, including the timestamp row. A value
                ' of 1 therefore means only the timestamp was written.
                Dim notadded As Integer = 0
                Dim datediv As String = ""

                ' Both are rebuilt each round, so the list box shows only this round's result.
                list2.Clear()
                ListBox3.Items.Clear()
                ' Matches already in list3 are skipped. Two equal matches in one response are both
                ' added, since only list3 is checked and not list2.
                For i = 0 To m.Count - 1
                    If Not list3.Contains(m(i).Value) Then
                        datediv = m(i).Value.ToString
                        list2.Add(datediv)
                    End If
                Next
                Dim j As Integer = 0
                ' Drops entries that contain any of these markers. j only moves on when nothing
                ' was removed, because RemoveAt shifts the next item into index j. For example,
                ' with [TABLE2 row, y, Rights row]: index 0 is removed, y is kept at 0, the Rights
                ' row is then removed at 1, and the loop ends.
                Dim strArray2 = New String() {"TABLE2", "Transitional", "Rights"}
                While j < list2.Count
                    Dim removed As Boolean = False
                    For Each substring In strArray2
                        If list2(j).Contains(substring) Then
                            list2.RemoveAt(j)
                            removed = True
                            Exit For
                        End If
                    Next
                    If Not removed Then j += 1
                End While

                ' Except returns the distinct items of list2 that are not in list3. Since list2
                ' already excludes list3 entries, this mainly drops repeats within the round.
                Dim difference As IEnumerable(Of String) = list2.Except(list3) 'Unterschiedsmenge bilden; neue Einträge
                For Each element In difference 'mit forschleife Einträge in Listbox schreiben 
                    ' The timestamp row is written once, before the first new entry. This happens
                    ' even if that entry is then hidden by the check below.
                    If notadded = 0 Then ' if you can have new and the same datetime
                        ListBox3.Items.Add(Now & Environment.NewLine) 'hier soll nur die zeit eingetragen werden
                        notadded += 1
                    End If

                    ' Entries containing both "AD" and "WEB" (case-sensitive) are hidden. They
                    ' still go into list3 below, so they are never shown in later rounds either.
                    If Not (element.Contains("AD") And element.Contains("WEB")) Then
                        ListBox3.Items.Add(element)
                        notadded += 1
                    End If
                Next

                ' Covers 0, when there were no new entries, and 1, when only the timestamp row was
                ' added. For example, a round whose new entries are all AD/WEB rows gives 1.
                If notadded <= 1 Then
                    ListBox3.Items.Add("No new data since last update!")
                End If

                ' Adding this round's entries to list3 is what makes the next round skip them.
                ' list3 is not cleared here.
                For Each element In list2
                    list3.Add(element)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Refresh failed:" & vbNewLine & ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the timer. txtRefresh is locked while the timer runs, and each tick reads its value
    ''' as the next interval in milliseconds.
    ''' </summary>
    Private Sub cmdAutoRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdAutoRefresh.Click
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

    ''' <summary>
    ''' Does the same fetch and filtering as the manual refresh, on each timer tick. It optionally
    ''' appends the result to a desktop file. Failures show no message, so the timer keeps ticking
    ''' quietly.
    ''' </summary>
    Private Sub tmrDataLogging_Tick(sender As System.Object, e As System.EventArgs) Handles tmrDataLogging.Tick
        Dim user As String = txtUserLogging.Text
        Dim password As String = txtPWLogging.Text

        Try
            ' CInt("2000") gives a two-second interval, which takes effect from the next tick.
            ' Text that is not numeric, or a value below 1, throws. The Catch then skips the whole
            ' tick and the old interval stays.
            tmrDataLogging.Interval = CInt(txtRefresh.Text)
            If user <> "" And password <> "" Then
                Dim Authorisationcode As String = "Basic " + Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(user & ":" & password))
                Dim bytesToSend As Byte()

                Dim request As Net.HttpWebRequest = Net.WebRequest.Create("http://" & cmbIP.Text & "/frmActSysLog")
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                request.PreAuthenticate = True
                request.AuthenticationLevel = Net.Security.AuthenticationLevel.MutualAuthRequested
                request.Headers.Add("Authorization", Authorisationcode)
                request.UserAgent = "Mozilla/5.0 (Windows NT 5.1; rv:21.0) Gecko/20100101 Firefox/21.0"

                Dim data = "cmdLogLineNum=200&Refresh=Refresh"
                bytesToSend = System.Text.Encoding.Default.GetBytes(data)
                request.ContentLength = bytesToSend.Length

                Dim requestStream As IO.Stream = request.GetRequestStream()
                Try
                    requestStream.Write(bytesToSend, 0, bytesToSend.Length)
                Finally
                    requestStream.Close()
                End Try

                Dim stringResponse As String
                Using response As Net.HttpWebResponse = CType(request.GetResponse(), Net.HttpWebResponse)
                    Dim sr As New System.IO.StreamReader(response.GetResponseStream)

                    stringResponse = sr.ReadToEnd()
                    sr.Close()
                End Using

                Dim myRegex As New Text.RegularExpressions.Regex("\s..[0-9].+", System.Text.RegularExpressions.RegexOptions.IgnoreCase _
    Or System.Text.RegularExpressions.RegexOptions.Compiled)
                Dim m As Text.RegularExpressions.MatchCollection = myRegex.Matches(stringResponse)

                Dim notadded As Integer = 0
                Dim datediv As String = ""

                list2.Clear()
                ListBox3.Items.Clear()
                For i = 0 To m.Count - 1
                    If Not list3.Contains(m(i).Value) Then
                        datediv = m(i).Value.ToString
                        list2.Add(datediv)
                    End If
                Next
                Dim j As Integer = 0
                Dim strArray2 = New String() {"TABLE2", "Transitional", "Rights"}
                While j < list2.Count
                    Dim removed As Boolean = False
                    For Each substring In strArray2
                        If list2(j).Contains(substring) Then
                            list2.RemoveAt(j)
                            removed = True
                            Exit For
                        End If
                    Next
                    If Not removed Then j += 1
                End While

                Dim difference As IEnumerable(Of String) = list2.Except(list3)
                For Each element In difference
                    If notadded = 0 Then
                        ListBox3.Items.Add(Now & Environment.NewLine)
                        notadded += 1
                    End If

                    If Not (element.Contains("AD") And element.Contains("WEB")) Then
                        ListBox3.Items.Add(element)
                        notadded += 1
                    End If
                Next

                ' Unlike the manual refresh, the message appears only when the timestamp row alone
                ' was added. With no new entries at all, the list stays empty.
                If notadded = 1 Then
                    ListBox3.Items.Add("No new data since last update!")
                End If

                For Each element In list2
                    list3.Add(element)
                Next

                ' Autolog.txt on the desktop gets its header only when the file is first created.
                ' Each logged tick appends a blank-line separator and then every list row.
                If chkAutoLog.Checked Then
                    Dim logPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\Autolog.txt"
                    If Not IO.File.Exists(logPath) Then
                        Dim header As String = "Auto-Logfile:" & Environment.NewLine
                        IO.File.WriteAllText(logPath, header)
                    End If
                    IO.File.AppendAllText(logPath, vbCrLf & Environment.NewLine & vbCrLf)
                    ' Rows are appended one after another with no separator added between them;
                    ' only the timestamp row carries its own line break. Each AppendAllText call
                    ' opens and closes the file.
                    For k As Integer = 0 To ListBox3.Items.Count - 1
                        Dim line As String = CStr(ListBox3.Items(k))
                        IO.File.AppendAllText(logPath, line)
                    Next
                End If
            End If
        Catch ex As Exception
            Dim webEx As Net.WebException = TryCast(ex, Net.WebException)
            If webEx IsNot Nothing AndAlso webEx.Response IsNot Nothing Then webEx.Response.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Appends to the chosen file (True) in the system default encoding, under a line with the
    ''' current time. Rows that contain "-" or "AD", or that are empty, are not written.
    ''' </summary>
    Private Sub cmdSaveLog_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveLog.Click
        Dim sfd = New SaveFileDialog()
        sfd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        sfd.Filter = "Text-Files (*.txt)|*.txt"
        sfd.Title = "Save Log"

        If sfd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim outFile As New System.IO.StreamWriter(sfd.FileName, True, System.Text.Encoding.Default)
            outFile.WriteLine(vbCrLf & (DateTime.Now) & ":")
            For i As Integer = 0 To ListBox3.Items.Count - 1
                ' All three conditions must hold. Mixing And with AndAlso does not change the
                ' result here, since the operands have no side effects.
                If Not ListBox3.Items(i).ToString.Contains("-") And Not ListBox3.Items(i).ToString.Contains("AD") AndAlso ListBox3.Items(i).ToString <> "" Then
                    outFile.WriteLine(ListBox3.Items(i))
                End If
            Next

            outFile.Close()
        End If
    End Sub

    ''' <summary>
    ''' cmbmemb is only usable in write mode. Checking read disables it, and checking write enables
    ''' it again.
    ''' </summary>
    Private Sub rbreadMemb_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbreadMemb.CheckedChanged
        If rbreadMemb.Checked = True Then
            cmbmemb.Enabled = False
        End If
    End Sub

    Private Sub rbwriteMemb_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbwriteMemb.CheckedChanged
        If rbwriteMemb.Checked = True Then
            cmbmemb.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The protocol mode list follows the checkbox, both on and off.
    ''' </summary>
    Private Sub chkWrPrtc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkWrPrtc.CheckedChanged
        If chkWrPrtc.Checked = True Then
            cmbProtocolModeSelect.Enabled = True
        Else
            cmbProtocolModeSelect.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' cmbIF is usable only while rbWrIF is checked.
    ''' </summary>
    Private Sub rbWrIF_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbWrIF.CheckedChanged
        If rbWrIF.Checked = True Then
            cmbIF.Enabled = True
        Else
            cmbIF.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When focus enters the group, cmbReadWrite takes on the group's Enabled state. The disconnect
    ''' path in the connection handler disables cmbReadWrite directly.
    ''' </summary>
    Private Sub gbxaReadWrite_Enter(sender As System.Object, e As System.EventArgs) Handles gbxaReadWrite.Enter
        If gbxaReadWrite.Enabled = True Then
            cmbReadWrite.Enabled = True
        Else
            cmbReadWrite.Enabled = False
        End If
    End Sub
#End Region

End Class
