''' <summary>
''' What the tests share: the reader stand-in on free loopback ports, pumping the window's messages until a
''' reply has arrived, and answering the message boxes that the windows and the library raise.
''' </summary>
Public Module Harness
    Public Class Reader
        Implements IDisposable
        Public ReadOnly Port As Integer
        Public ReadOnly WebPort As Integer
        Private ReadOnly proc As Process

        Public Sub New(Optional ByVal user As String = "admin", Optional ByVal password As String = "admin")
            Port = FreePort()
            WebPort = FreePort()
            Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "reader.exe")
            Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" --port {1} --web-port {2} --user {3} --password {4}", exe, Port, WebPort, user, password))
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            proc = Process.Start(info)
            Assert.StartsWith("listening", proc.StandardOutput.ReadLine())
        End Sub

        ''' <summary>The address the windows' web jobs call: their IP box with the web port.</summary>
        Public ReadOnly Property WebHost As String
            Get
                Return "127.0.0.1:" & WebPort
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Try : proc.Kill() : Catch : End Try
            proc.WaitForExit(5000)
        End Sub
    End Class

    Public Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Pumps messages until the condition holds; fails the test after the time limit.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        While Not condition() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition(), "timed out waiting")
    End Sub

    ''' <summary>Pumps messages for a while, for the replies that a job waits for without showing them.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim limit As Date = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The texts of the message boxes answered since the last Answer call.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private answerWith As DialogResult = DialogResult.OK
    Private WithEvents boxCloser As Timer
    Private closerThread As Threading.Thread
    Private fileToPick As String

    ''' <summary>From now on every message box is answered with the given button and its text kept in Messages.</summary>
    Public Sub Answer(ByVal result As DialogResult)
        Messages.Clear()
        answerWith = result
        StartCloser()
    End Sub

    ''' <summary>From now on every open or save dialog gets this file name and is confirmed, as a user types it and clicks.</summary>
    Public Sub PickFile(ByVal path As String)
        fileToPick = path
        StartCloser()
    End Sub

    Private Sub StartCloser()
        ' A timer ticks in the message loop of the thread that made it, and a test may run on another thread.
        If boxCloser Is Nothing OrElse closerThread IsNot Threading.Thread.CurrentThread Then
            If boxCloser IsNot Nothing Then boxCloser.Dispose()
            closerThread = Threading.Thread.CurrentThread
            boxCloser = New Timer() With {.Interval = 100}
            boxCloser.Start()
        End If
    End Sub

    Private Sub boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxCloser.Tick
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim forms As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        ' A message box first: a file dialog asks through one whether to overwrite the file.
        Dim box As Form = forms.FirstOrDefault(Function(f) f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm")
        Dim dialog As Form = forms.FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
        If box IsNot Nothing Then
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", flags).GetValue(box)))
            box.DialogResult = answerWith
        ElseIf dialog IsNot Nothing AndAlso fileToPick IsNot Nothing Then
            ' Mono keeps a file dialog's form, hidden, once it has been used.
            Dim d As Object = dialog.GetType().GetField("owner", flags).GetValue(dialog)
            CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(d), ComboBox).Text = fileToPick
            ' Clicked after this tick: a timer does not tick again while its handler waits in a modal box.
            dialog.BeginInvoke(New MethodInvoker(AddressOf CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(d), Button).PerformClick))
        End If
    End Sub
End Module
