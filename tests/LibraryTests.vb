<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The RFID and RFIDreply calls are shared, with no instance, so the assembly attribute above makes
''' these tests run one after another instead of racing over one connection and one reply.
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub Send_writes_one_byte_per_dotted_field_of_the_telegram()
        ' Port 0 lets the system pick a free loopback port, which is read back from LocalEndpoint
        ' two lines down.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        ' connect probes with a throwaway socket first, then connects for real.
        Dim accepting = listener.AcceptSocketAsync().ContinueWith(Function(t) listener.AcceptSocket())
        Assert.True(RFID.connect("127.0.0.1", port.ToString()))
        ' Result waits for the second accept, the connection the library keeps.
        Dim peer As Net.Sockets.Socket = accepting.Result
        Try
            Dim cmd = RFID.read_qvalue("1", ".12.34")
            ' The builder returns the telegram as dotted hex, and the data fields passed in appear
            ' in it unchanged.
            Assert.Equal(".00.0B.BE.02.00.12.34.51.57.00.00", cmd.command)
            Assert.Equal(RFID.sendstatus.ok, cmd.success)
            Dim buf(63) As Byte
            Dim n As Integer = 0
            ' The timeout makes Receive throw instead of hanging if fewer than eleven bytes ever
            ' arrive.
            peer.ReceiveTimeout = 5000
            ' TCP may deliver the bytes in pieces, so receiving continues at offset n until all
            ' eleven are in.
            While n < 11
                n += peer.Receive(buf, n, buf.Length - n, Net.Sockets.SocketFlags.None)
            End While
            ' Eleven dotted fields become eleven bytes, in the same order.
            Assert.Equal(New Byte() {&H0, &HB, &HBE, &H2, &H0, &H12, &H34, &H51, &H57, &H0, &H0}, buf.Take(n).ToArray())
        Finally
            ' Runs even when an assertion fails, so the next test does not find this connection
            ' still open.
            RFID.disconnect()
            peer.Close()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub A_head_that_closes_the_connection_ends_the_listening()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        Dim accepting = listener.AcceptSocketAsync().ContinueWith(Function(t) listener.AcceptSocket())
        Dim replies As Integer = 0
        Dim handler As RFIDreply.replychangedEventHandler = Sub() Threading.Interlocked.Increment(replies)
        AddHandler RFIDreply.replychanged, handler
        Try
            Assert.True(RFID.connect("127.0.0.1", port.ToString()))
            ' Closing the accepted socket plays a reader that drops the connection.
            accepting.Result.Close()
            Threading.Thread.Sleep(500)
            ' Half a second after the close no reply event has fired, so a closed connection does
            ' not produce an empty reply.
            Assert.Equal(0, replies)
        Finally
            RemoveHandler RFIDreply.replychanged, handler
            RFID.disconnect()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Send_without_a_connection_reports_failed()
        ' Disconnecting first rules out a connection left by an earlier test.
        RFID.disconnect()
        Assert.Equal(0, CInt(RFID.Send(".00.06.04.02.00.00")))
    End Sub

    <Fact>
    Public Sub A_builder_with_no_channel_says_so_and_sends_nothing()
        ' Without this the builder's message box would block the test; the harness clicks OK and
        ' keeps the text.
        Answer(DialogResult.OK)
        Dim cmd = RFID.read_qvalue("", ".12.34")
        Assert.Equal(RFID.sendstatus.lack_of_input, cmd.success)
        Assert.Equal("", cmd.command)
        Assert.Equal({"Please enter a channel!"}, Messages)
        ' An EPC that is no whole number of words is refused with the same status.
        Assert.Equal(RFID.sendstatus.lack_of_input, RFID.single_write_specialfixcode("1", ".12", ".01.02.03").success)
    End Sub

    <Fact>
    Public Sub HexSize_counts_the_dotted_fields()
        ' The fields are counted by their dots, so undotted hex counts as 0.
        Assert.Equal(2, RFID.get_HexSize(".01.02"))
        Assert.Equal(0, RFID.get_HexSize("0102"))
    End Sub

    <Fact>
    Public Sub Conversions_give_the_dotted_hex_the_windows_build_telegrams_from()
        ' 300 is 012C in hex, split into two fields; text that is not a number gives an empty
        ' string.
        Assert.Equal(".01.2C", RFID.get_Dec2Hex4("300"))
        Assert.Equal("", RFID.get_Dec2Hex4("x"))
        Assert.Equal(".FF", RFID.get_Dec2Hex2("255"))
        Assert.Equal(".41.42", RFID.get_ascii2hex("AB"))
        ' The second argument limits the conversion to the first character.
        Assert.Equal(".41", RFID.get_ascii2hex("AB", 1))
        Assert.Equal(31, RFID.HexToDec("1F"))
        Assert.Equal("", RFID.HexToDec(""))
        Assert.Equal("A", RFID.hex2ascii("4142"))
    End Sub

    <Fact>
    Public Sub A_reply_set_on_RFIDreply_reaches_a_replychanged_handler()
        Dim seen As String = Nothing
        Dim handler As RFIDreply.replychangedEventHandler = Sub() seen = RFIDreply.reply
        AddHandler RFIDreply.replychanged, handler
        Try
            ' The handler is removed before the check below, so the event must fire during this
            ' assignment.
            RFIDreply.reply = ".00.06.BE.02.FF.00"
        Finally
            RemoveHandler RFIDreply.replychanged, handler
        End Try
        Assert.Equal(".00.06.BE.02.FF.00", seen)
    End Sub
End Class
