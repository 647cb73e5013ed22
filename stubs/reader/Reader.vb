' Stand-in for the UHF RFID read/write head that RFIDLibrary.RFIDControl.RFID talks to (a device, not its
' firmware): a console program for Mono that answers the library's telegrams on 127.0.0.1 (TCP, default port
' 10000) as the library builds and parses them, keeps parameters, config blocks, filters, password and tags (EPC, TID,
' user memory) per channel for the life of the process, and serves the head's web pages (/, /datalogging.htm,
' /frmActSysLog) on 127.0.0.1 (default port 80).
' Usage: mono reader.exe [--port N] [--web-port N] [--user U] [--password P]   (defaults 10000, 80, admin, admin)
Imports System
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Reader
    ' Pause between two reply frames: the library reads one frame per Read.
    Const GapMs As Integer = 50
    ' Idle time after which the buffered input is cut into frames.
    Const IdleMs As Integer = 30
    Dim User As String = "admin"
    Dim Password As String = "admin"
    ReadOnly Lock As New Object
    ReadOnly LogLines As New List(Of String)
    ReadOnly Chs(7) As Channel
    Dim Pwd() As Byte = {0, 0, 0, 0}

    ' Parameter codes of BE/BF with their defaults. FL, MF, MD and SC can only be read; RD only written.
    ReadOnly Defaults As New Dictionary(Of String, Byte()) From {
        {"PT", {&H0, &HC8}}, {"TA", {&H3}}, {"QW", {&H2}}, {"MB", {&H3}}, {"SM", {&H0, &H0}}, {"NT", {&HFF}},
        {"QV", {&H4D}}, {"CD", {&H4, &H7, &HA, &HD}}, {"IF", {&H0}}, {"E5", {&H0}}, {"AP", {&H52}}, {"AC", {&H1}},
        {"RC", {&H0, &H1}}, {"NC", {&H4}}, {"MF", {&H6E, &H6E, &H6E, &H6E}}, {"SC", {}}}
    ReadOnly ReadOnlyCodes() As String = {"FL", "MF", "MD", "SC"}

    Class Tag
        ' Bank 0 reserved (8 bytes), bank 1 CRC + PC + EPC, bank 2 TID (also the fixcode), bank 3 user memory.
        Public Banks(3) As List(Of Byte)
        Public Rssi As Byte
        ' Locked 4-byte words, as bank * 1000 + word.
        Public Locked As New HashSet(Of Integer)
    End Class

    Class Channel
        Public Params As New Dictionary(Of String, Byte())
        Public Config As New Dictionary(Of Integer, Byte())
        Public Filters As New Dictionary(Of Byte, Byte())
        Public FilterMode As Byte
        ' Bytes of the commands that are only stored (02, 04, 17, 18, 9B, 9C, AC, B7, BC), by code.
        Public Stored As New Dictionary(Of Byte, Byte())
        Public Tags As New List(Of Tag)

        Public Sub New()
            ResetParams()
        End Sub

        Public Sub ResetParams()
            Params.Clear()
            For Each kv In Defaults
                Params(kv.Key) = kv.Value
            Next
        End Sub

        Public Function P(ByVal code As String, ByVal i As Integer) As Byte
            Dim v = Params(code)
            Return If(i < v.Length, v(i), CByte(0))
        End Function
    End Class

    Sub Main(ByVal args() As String)
        Dim port As Integer = 10000, webPort As Integer = 80
        Try
            For i As Integer = 0 To args.Length - 1 Step 2
                Select Case args(i)
                    Case "--port" : port = CInt(args(i + 1))
                    Case "--web-port" : webPort = CInt(args(i + 1))
                    Case "--user" : User = args(i + 1)
                    Case "--password" : Password = args(i + 1)
                    Case Else : Throw New ArgumentException(args(i))
                End Select
            Next
        Catch ex As Exception
            Console.Error.WriteLine("usage: mono reader.exe [--port N] [--web-port N] [--user U] [--password P]")
            Environment.Exit(2)
        End Try

        For i As Integer = 0 To Chs.Length - 1
            Chs(i) = New Channel
        Next
        ' Channel 1: tag A, channel 2: tag B, channel 3: tags C and D, the others empty. EPCs hold no byte E2,
        ' so the first E2 of a record is the TID start.
        Chs(1).Tags.Add(NewTag(1, &H80, &H11, &H5, &H20, &H3A))
        Chs(2).Tags.Add(NewTag(2, &H80, &H11, &H5, &H20, &H30))
        Chs(3).Tags.Add(NewTag(3, &H0, &H68, &H6, &H0, &H28))
        Chs(3).Tags.Add(NewTag(4, &H0, &H68, &H6, &H0, &H20))

        Dim tcp As New TcpListener(IPAddress.Loopback, port)
        Dim web As New TcpListener(IPAddress.Loopback, webPort)
        tcp.Start()
        web.Start()
        Console.WriteLine("listening " & port & " " & webPort)
        Console.Out.Flush()

        Dim webThread As New Thread(Sub() Accept(web, AddressOf ServeWeb)) With {.IsBackground = True}
        webThread.Start()
        Accept(tcp, AddressOf ServeTelegrams)
    End Sub

    Function NewTag(ByVal last As Byte, ByVal t1 As Byte, ByVal t2 As Byte, ByVal t3 As Byte, ByVal t4 As Byte, ByVal rssi As Byte) As Tag
        Dim t As New Tag With {.Rssi = rssi}
        t.Banks(0) = New List(Of Byte)(New Byte(7) {})
        t.Banks(1) = New List(Of Byte)({0, 0, &H30, 0, &H11, &H22, &H33, &H44, &H55, &H66, &H77, &H88, &H99, &HAA, &HBB, last})
        t.Banks(2) = New List(Of Byte)({&HE2, t1, t2, t3, t4, 0, 0, 0, 0, 0, 0, last})
        t.Banks(3) = New List(Of Byte)(New Byte(63) {})
        Return t
    End Function

    Sub Accept(ByVal listener As TcpListener, ByVal serve As Action(Of TcpClient))
        Do
            Dim c As TcpClient = listener.AcceptTcpClient()
            Dim th As New Thread(Sub() serve(c)) With {.IsBackground = True}
            th.Start()
        Loop
    End Sub

#Region "Telegrams"
    ' One connection of the library. The connection stays open until the client closes it.
    Sub ServeTelegrams(ByVal c As TcpClient)
        Try
            c.NoDelay = True
            Dim s As NetworkStream = c.GetStream()
            Dim buf As New List(Of Byte)
            Dim rb(4095) As Byte
            Do
                If c.Client.Poll(IdleMs * 1000, SelectMode.SelectRead) Then
                    Dim n As Integer = s.Read(rb, 0, rb.Length)
                    If n <= 0 Then Exit Do
                    buf.AddRange(rb.Take(n))
                ElseIf buf.Count > 0 Then
                    For Each f In Cut(buf)
                        Dim replies As List(Of Byte())
                        SyncLock Lock
                            AddLog("RX " & Hx(f))
                            replies = Answer(f)
                        End SyncLock
                        For Each r In replies
                            s.Write(r, 0, r.Length)
                            Thread.Sleep(GapMs)
                        Next
                    Next
                    buf.Clear()
                End If
            Loop
        Catch ex As Exception
        End Try
        c.Close()
    End Sub

    ' Cuts the buffered input at the length byte. A tail of 1 to 3 bytes joins the last frame, and a buffer
    ' shorter than its length byte is taken whole (the library's length bytes are sometimes off by one).
    Function Cut(ByVal buf As List(Of Byte)) As List(Of Byte())
        Dim frames As New List(Of Byte())
        Dim i As Integer = 0
        While i < buf.Count
            Dim rest As Integer = buf.Count - i
            Dim l As Integer = If(rest > 1, CInt(buf(i + 1)), rest)
            If l < 4 OrElse l > rest OrElse rest - l <= 3 Then l = rest
            frames.Add(buf.GetRange(i, l).ToArray())
            i += l
        End While
        Return frames
    End Function

    ' Reply frame: 00 LEN CMD B3 ST 00 DATA.
    Function Frame(ByVal f() As Byte, ByVal st As Byte, ByVal data As IEnumerable(Of Byte)) As Byte()
        Dim r As New List(Of Byte)({0, 0, If(f.Length > 2, f(2), CByte(0)), If(f.Length > 3, f(3), CByte(0)), st, 0})
        If data IsNot Nothing Then r.AddRange(data)
        r(1) = CByte(r.Count)
        Return r.ToArray()
    End Function

    ' Every telegram gets the acknowledge frame (status FF) and then its result frame(s). Anything the frame
    ' lacks for its code, and any range error, gives status 04.
    Function Answer(ByVal f() As Byte) As List(Of Byte())
        Dim out As New List(Of Byte())
        out.Add(Frame(f, &HFF, Nothing))
        Try
            Dim cmd As Byte = f(2)
            Dim ch As Channel = Chs((f(3) And &HF) >> 1)
            Select Case cmd
                Case &H1, &H1D, &HA, &H71, &H10, &H19, &H49, &H4B
                    ReadTags(f, ch, out)
                Case &HBD
                    Dim tags = Visible(ch)
                    For Each t In tags
                        out.Add(Frame(f, 0, Rec(t)))
                    Next
                    out.Add(Frame(f, &HF, Ascii4(tags.Count)))
                Case &H40, &H1A, &H47, &H48, &H4A, &H4C, &HAA, &H6B, &H1F, &H24, &HD, &H75
                    WriteTag(f, ch, out)
                Case &H2, &H4, &H17, &H18, &H9B, &H9C, &HAC, &HB7, &HBC
                    ch.Stored(cmd) = Part(f, 4, f.Length - 4)
                    out.Add(Frame(f, 0, Nothing))
                Case &HCA
                    ch.Filters(f(4)) = Part(f, 4, f.Length - 4)
                    out.Add(Frame(f, 0, Nothing))
                Case &HCB
                    ch.FilterMode = f(4)
                    out.Add(Frame(f, 0, Nothing))
                Case &H16
                    out.Add(Frame(f, 2, Nothing))
                Case &H41
                    If Part(f, 4, 4).SequenceEqual(Pwd) Then
                        Pwd = Part(f, 8, 4)
                        out.Add(Frame(f, 0, Nothing))
                    Else
                        out.Add(Frame(f, 4, Nothing))
                    End If
                Case &H42
                    Pwd = Part(f, 6, 4)
                    out.Add(Frame(f, 0, Nothing))
                Case &H61, &H68
                    Dim v() As Byte = Nothing
                    If Not ch.Config.TryGetValue(f(4) * 256 + f(5), v) Then v = New Byte(3) {}
                    out.Add(Frame(f, 0, v))
                Case &H12, &H66
                    ch.Config(f(4) * 256 + f(5)) = Part(f, 6, 4)
                    out.Add(Frame(f, 0, Nothing))
                Case &HBE, &HBF
                    Param(f, ch, out)
                Case Else
                    out.Add(Frame(f, 4, Nothing))
            End Select
        Catch ex As Exception
            out.RemoveRange(1, out.Count - 1)
            out.Add(Frame(f, 4, Nothing))
        End Try
        Return out
    End Function

    Function Part(ByVal f() As Byte, ByVal start As Integer, ByVal count As Integer) As Byte()
        If count < 0 OrElse start + count > f.Length Then Throw New ArgumentException("short frame")
        Return f.Skip(start).Take(count).ToArray()
    End Function

    Function Ascii4(ByVal n As Integer) As Byte()
        Return Encoding.ASCII.GetBytes(n.ToString("0000"))
    End Function

    ' Multi-frame record of a tag: 00, byte count, PC + EPC.
    Function Rec(ByVal t As Tag) As List(Of Byte)
        Dim r As New List(Of Byte)({0, CByte(t.Banks(1).Count - 2)})
        r.AddRange(t.Banks(1).Skip(2))
        Return r
    End Function

    ' The channel's tags; with filter mode 01 only those whose record holds one of the stored masks (CA bytes 10…).
    Function Visible(ByVal ch As Channel) As List(Of Tag)
        If ch.FilterMode <> 1 OrElse ch.Filters.Count = 0 Then Return ch.Tags
        Return ch.Tags.Where(Function(t) ch.Filters.Values.Any(Function(m) Holds(Rec(t), m.Skip(6).ToArray()))).ToList()
    End Function

    Function Holds(ByVal a As List(Of Byte), ByVal m() As Byte) As Boolean
        For i As Integer = 0 To a.Count - m.Length
            Dim k As Integer = 0
            While k < m.Length AndAlso a(i + k) = m(k)
                k += 1
            End While
            If k = m.Length Then Return True
        Next
        Return False
    End Function

    ' Memory bank of the word commands, from parameter MB.
    Function Bank(ByVal ch As Channel) As Integer
        Dim b As Integer = ch.P("MB", ch.Params("MB").Length - 1)
        If b > 3 Then Throw New ArgumentException("bank")
        Return b
    End Function

    Sub ReadTags(ByVal f() As Byte, ByVal ch As Channel, ByVal out As List(Of Byte()))
        Dim cmd As Byte = f(2)
        Dim words As Integer = f(3) >> 4
        Dim addr As Integer = 0
        If cmd = &H10 OrElse cmd = &H19 OrElse cmd = &H49 OrElse cmd = &H4B Then
            addr = f(4) * 256 + f(5)
            If words = 0 Then Throw New ArgumentException("no words")
        End If
        Dim size As Integer = If(cmd = &H49 OrElse cmd = &H4B, 2, 4)
        Dim payload = Function(t As Tag) As Byte()
                          Select Case cmd
                              Case &H1, &H1D : Return t.Banks(2).ToArray()
                              Case &HA, &H71 : Return t.Banks(1).Skip(2).ToArray()
                          End Select
                          Dim b = t.Banks(Bank(ch))
                          If addr * size + words * size > b.Count Then Throw New ArgumentException("range")
                          Return b.GetRange(addr * size, words * size).ToArray()
                      End Function
        Dim tags = Visible(ch)
        If ch.P("QV", 0) = &H53 Then
            If tags.Count = 0 Then
                out.Add(Frame(f, 5, Nothing))
            ElseIf tags.Count > 1 Then
                out.Add(Frame(f, &HA, Nothing))
            Else
                out.Add(Frame(f, 0, payload(tags(0))))
            End If
            Return
        End If
        For Each t In tags
            Dim data = Rec(t)
            If cmd <> &HA AndAlso cmd <> &H71 Then
                Dim p = payload(t)
                data.Add(0)
                data.Add(CByte(p.Length))
                data.AddRange(p)
            End If
            out.Add(Frame(f, 0, data))
            If ch.P("IF", 0) = 1 Then
                out.Add(Frame(f, &HB, {4, t.Rssi, ch.P("CD", 0), ch.P("PT", 0), ch.P("PT", 1)}))
            End If
        Next
        out.Add(Frame(f, &HF, Ascii4(tags.Count)))
    End Sub

    Sub WriteTag(ByVal f() As Byte, ByVal ch As Channel, ByVal out As List(Of Byte()))
        Dim tags = Visible(ch)
        If tags.Count <> 1 Then
            out.Add(Frame(f, If(tags.Count = 0, CByte(5), CByte(&HA)), Nothing))
            Return
        End If
        Dim t As Tag = tags(0)
        Select Case f(2)
            Case &H40, &H1A, &H47, &H48
                Put(t, Bank(ch), (f(4) * 256 + f(5)) * 4, Part(f, 6, f.Length - 6), f(2) = &H47 OrElse f(2) = &H48)
            Case &H4A, &H4C
                Put(t, Bank(ch), (f(4) * 256 + f(5)) * 2, Part(f, 6, f.Length - 6), False)
            Case &HAA
                Put(t, Bank(ch), (f(4) * 256 + f(5)) * 4, Enumerable.Repeat(f(8), (f(6) * 256 + f(7)) * 4).ToArray(), False)
            Case &H6B
                t.Banks(3) = New List(Of Byte)(New Byte(t.Banks(3).Count - 1) {})
            Case &H1F, &H24
                Dim v = Part(f, 6, f.Length - 6)
                If v.Length = 0 Then Throw New ArgumentException("no fixcode")
                t.Banks(2) = New List(Of Byte)(v)
            Case &HD, &H75
                Dim p = Part(f, 4, f.Length - 4).ToList()
                If p.Count >= 2 AndAlso p(0) = 0 AndAlso p(1) = 0 Then p.RemoveRange(0, 2)
                If p.Count < 2 OrElse p.Count > 64 Then Throw New ArgumentException("range")
                p.InsertRange(0, {0, 0})
                t.Banks(1) = p
        End Select
        out.Add(Frame(f, 0, Nothing))
    End Sub

    ' Writes data at a byte offset of a bank. Bank 1 may grow up to 66 bytes; a locked word refuses the write.
    Sub Put(ByVal t As Tag, ByVal b As Integer, ByVal off As Integer, ByVal data() As Byte, ByVal lockIt As Boolean)
        Dim m = t.Banks(b)
        Dim limit As Integer = If(b = 1, 66, m.Count)
        If data.Length = 0 OrElse off + data.Length > limit Then Throw New ArgumentException("range")
        For w As Integer = off \ 4 To (off + data.Length - 1) \ 4
            If t.Locked.Contains(b * 1000 + w) Then Throw New ArgumentException("locked")
        Next
        While m.Count < off + data.Length
            m.Add(0)
        End While
        For i As Integer = 0 To data.Length - 1
            m(off + i) = data(i)
        Next
        If lockIt Then
            For w As Integer = off \ 4 To (off + data.Length - 1) \ 4
                t.Locked.Add(b * 1000 + w)
            Next
        End If
    End Sub

    ' BE/BF: CH, [00], system code (any 1-2 bytes), P1 P2, LH LL, value. The value is the real tail.
    Sub Param(ByVal f() As Byte, ByVal ch As Channel, ByVal out As List(Of Byte()))
        Dim p As Integer = If(f(4) = 0, 5, 4)
        While p + 4 <= f.Length AndAlso Not IsCode(Chr(f(p)) & Chr(f(p + 1)))
            p += 1
        End While
        If p + 4 > f.Length Then
            out.Add(Frame(f, 4, {0, 0}))
            Return
        End If
        Dim code As String = Chr(f(p)) & Chr(f(p + 1))
        Dim v() As Byte = Part(f, p + 4, f.Length - p - 4)
        If f(2) = &HBF Then
            If code = "RD" Then
                ch.ResetParams()
            ElseIf ReadOnlyCodes.Contains(code) OrElse v.Length = 0 Then
                out.Add(Frame(f, 4, {0, 0}))
                Return
            Else
                ch.Params(code) = v
            End If
            out.Add(Frame(f, 0, Nothing))
            Return
        End If
        Select Case code
            Case "RD"
                out.Add(Frame(f, 4, {0, 0}))
                Return
            Case "MD"
                Dim tags = Visible(ch)
                v = {If(tags.Count > 0, tags(0).Rssi, CByte(0)), ch.P("CD", 0), ch.P("PT", 0), ch.P("PT", 1)}
            Case "FL"
                Dim fl() As Byte = Nothing
                If v.Length = 0 OrElse Not ch.Filters.TryGetValue(v(v.Length - 1), fl) Then fl = {}
                v = fl
            Case Else
                v = ch.Params(code)
        End Select
        Dim data As New List(Of Byte)({CByte(v.Length >> 8), CByte(v.Length And &HFF)})
        data.AddRange(v)
        out.Add(Frame(f, 0, data))
    End Sub

    Function IsCode(ByVal code As String) As Boolean
        Return Defaults.ContainsKey(code) OrElse code = "FL" OrElse code = "MD" OrElse code = "RD"
    End Function

    Function Hx(ByVal f As IEnumerable(Of Byte)) As String
        Return String.Join(" ", f.Select(Function(b) b.ToString("X2")))
    End Function

    Sub AddLog(ByVal text As String)
        LogLines.Add(DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff", CultureInfo.InvariantCulture) & " " & text)
        If LogLines.Count > 1000 Then LogLines.RemoveAt(0)
    End Sub
#End Region

#Region "Web pages"
    ' One HTTP request, answered and closed: / (version and heads), /datalogging.htm and /frmActSysLog
    ' (Basic authentication with --user/--password, else 401).
    Sub ServeWeb(ByVal c As TcpClient)
        Try
            Dim s As NetworkStream = c.GetStream()
            s.ReadTimeout = 5000
            Dim head As New StringBuilder
            While Not head.ToString().EndsWith(vbCrLf & vbCrLf)
                Dim b As Integer = s.ReadByte()
                If b < 0 Then Exit While
                head.Append(ChrW(b))
            End While
            Dim lines() As String = head.ToString().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If lines.Length = 0 Then Exit Try
            Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each l In lines.Skip(1)
                Dim k As Integer = l.IndexOf(":"c)
                If k > 0 Then headers(l.Substring(0, k).Trim()) = l.Substring(k + 1).Trim()
            Next
            Dim h As String = Nothing, body As String = ""
            If headers.TryGetValue("Expect", h) AndAlso h.ToLower().Contains("100-continue") Then
                Dim cont() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                s.Write(cont, 0, cont.Length)
            End If
            If headers.TryGetValue("Content-Length", h) Then
                Dim bb(CInt(h) - 1) As Byte
                Dim got As Integer = 0
                While got < bb.Length
                    Dim n As Integer = s.Read(bb, got, bb.Length - got)
                    If n <= 0 Then Exit While
                    got += n
                End While
                body = Encoding.ASCII.GetString(bb, 0, got)
            End If
            Dim path As String = lines(0).Split(" "c)(1).Split("?"c)(0)
            Dim status As String = "200 OK", page As String
            If path = "/" Then
                page = HomePage()
            ElseIf path <> "/datalogging.htm" AndAlso path <> "/frmActSysLog" Then
                status = "404 Not Found" : page = "<html><body>Not found</body></html>"
            ElseIf Not headers.TryGetValue("Authorization", h) OrElse h <> "Basic " & Convert.ToBase64String(Encoding.Default.GetBytes(User & ":" & Password)) Then
                status = "401 Unauthorized" : page = "<html><body>Unauthorized</body></html>"
            ElseIf path = "/datalogging.htm" Then
                page = "<html><head><title>Data logging</title></head><body>" & vbCrLf &
                    "<form action=""frmActSysLog"" method=""post"">Lines: <input name=""cmdLogLineNum"" value=""200"">" &
                    "<input type=""submit"" name=""Refresh"" value=""Show logged lines""></form>" & vbCrLf & "</body></html>"
            Else
                page = LogPage(body)
            End If
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(page)
            Dim resp As String = "HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html" & vbCrLf &
                "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf &
                If(status.StartsWith("401"), "WWW-Authenticate: Basic realm=""RFID head""" & vbCrLf, "") & vbCrLf
            s.Write(Encoding.ASCII.GetBytes(resp), 0, resp.Length)
            s.Write(bytes, 0, bytes.Length)
            s.Flush()
        Catch ex As Exception
        End Try
        c.Close()
    End Sub

    ' Cell 0 holds the version; each channel 1-4 then has seven cells, of which the windows show the 1st, 6th
    ' and 7th (a connected head's text holds "#"). One cell per line, as the windows' pattern is greedy.
    Function HomePage() As String
        Dim sb As New StringBuilder
        sb.AppendLine("<html><head><title>RFID head</title></head><body><table>")
        sb.AppendLine("<tr><td class=""inputdescription"">RFID head stand-in<br>Version 1.00 &copy; stand-in</td></tr>")
        SyncLock Lock
            For n As Integer = 1 To 4
                Dim ch As Channel = Chs(n)
                Dim cells() As String = {"Channel " & n, "Tags: " & Visible(ch).Count, "Protocol mode: " & Hx(ch.Params("QV")),
                    "Power: " & Hx(ch.Params("PT")), "Region: " & Hx(ch.Params("RC")), "UHF read/write head", "#" & (1000 + n)}
                sb.AppendLine("<tr>")
                For Each cell In cells
                    sb.AppendLine("<td class=""inputdescription"">" & cell & "</td>")
                Next
                sb.AppendLine("</tr>")
            Next
        End SyncLock
        sb.AppendLine("</table></body></html>")
        Return sb.ToString()
    End Function

    ' The last cmdLogLineNum (default 200) telegrams received, one per line, indented: the windows' pattern
    ' (\s..[0-9].+) then starts at the indent, not at the line break, which a list box would show as a blank line.
    Function LogPage(ByVal body As String) As String
        Dim count As Integer = 200
        For Each kv In body.Split("&"c)
            If kv.StartsWith("cmdLogLineNum=") Then Integer.TryParse(kv.Substring(14), count)
        Next
        Dim sb As New StringBuilder
        sb.AppendLine("<html><head><title>System log</title></head><body><p>Show logged lines</p><pre>")
        SyncLock Lock
            For Each l In LogLines.Skip(Math.Max(0, LogLines.Count - count))
                sb.AppendLine("   " & l)
            Next
        End SyncLock
        sb.AppendLine("</pre></body></html>")
        Return sb.ToString()
    End Function
#End Region
End Module
