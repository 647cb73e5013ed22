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

    ''' <summary>From now on every message box is answered with the given button and its text kept in Messages.</summary>
    Public Sub Answer(ByVal result As DialogResult)
        Messages.Clear()
        answerWith = result
        ' A timer ticks in the message loop of the thread that made it, and a test may run on another thread.
        If boxCloser Is Nothing OrElse closerThread IsNot Threading.Thread.CurrentThread Then
            If boxCloser IsNot Nothing Then boxCloser.Dispose()
            closerThread = Threading.Thread.CurrentThread
            boxCloser = New Timer() With {.Interval = 100}
            boxCloser.Start()
        End If
    End Sub

    Private Sub boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxCloser.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = answerWith
                Exit For
            End If
        Next
    End Sub
End Module
