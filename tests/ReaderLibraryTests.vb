''' <summary>The library's connect / send / reply path against the reader stand-in.</summary>
Public Class ReaderLibraryTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts its own reader process on
    ''' fresh ports.
    ''' </summary>
    Private ReadOnly head As New Reader()
    ''' <summary>
    ''' The event may be raised off the test thread, hence a concurrent queue.
    ''' </summary>
    Private ReadOnly replies As New Concurrent.ConcurrentQueue(Of String)
    Private ReadOnly collect As RFIDreply.replychangedEventHandler = Sub() replies.Enqueue(RFIDreply.reply)

    Public Sub New()
        AddHandler RFIDreply.replychanged, collect
        Assert.True(RFID.connect("127.0.0.1", head.Port.ToString()))
    End Sub

    ''' <summary>
    ''' Undoes the constructor in reverse: unhook the handler, close the connection, then stop the
    ''' process.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler RFIDreply.replychanged, collect
        RFID.disconnect()
        head.Dispose()
    End Sub

    ''' <summary>Sends through the builder and returns the result frame that follows the acknowledge.</summary>
    Private Function Result(ByVal sent As RFID.sendcommand) As String
        ' A builder that refused its input sends nothing, so this fails at once rather than after
        ' the wait times out.
        Assert.Equal(RFID.sendstatus.ok, sent.success)
        Dim ack As String = Nothing, reply As String = Nothing
        ' Each command yields two frames, the acknowledge and then the result; WaitUntil pumps
        ' messages for up to ten seconds.
        WaitUntil(Function() replies.Count >= 2)
        replies.TryDequeue(ack)
        replies.TryDequeue(reply)
        Assert.EndsWith(".FF.00", ack)
        Return reply
    End Function

    <Fact>
    Public Sub A_Q_value_written_reads_back_as_the_reply_the_windows_parse()
        Assert.Equal(".00.06.BF.02.00.00", Result(RFID.write_qvalue("1", ".00", ".05")))
        Assert.Equal(".00.09.BE.02.00.00.00.01.05", Result(RFID.read_qvalue("1", ".00")))
    End Sub

    <Fact>
    Public Sub Words_written_read_back_and_disconnect_leaves_the_process_running()
        Assert.StartsWith(".00.06.40", Result(RFID.single_write_words("1", "2", "00", ".DE.AD.BE.EF.01.02.03.04")))
        Assert.EndsWith(".DE.AD.BE.EF.01.02.03.04", Result(RFID.single_read_words("1", "2", "0")))
        ' After the pause, reconnecting to the same port shows the reader process still serving
        ' and still holding the written words.
        Assert.True(RFID.disconnect())
        Pump(300)
        Assert.True(RFID.connect("127.0.0.1", head.Port.ToString()))
        Assert.EndsWith(".01.02.03.04", Result(RFID.single_read_words("1", "2", "0")))
    End Sub

    <Fact>
    Public Sub The_calls_no_window_uses_are_answered()
        Assert.Equal(".00.06.0D.62.00.00", Result(RFID.single_program_special_fixcode_UHF("1", ".30.00", ".AA.BB.CC.DD")))
        Assert.StartsWith(".00.", Result(RFID.enhanced_program_special_fixcode_UHF("1", ".30.00", ".AA.BB.CC.DD")))
        Assert.Matches("^\.00\.[0-9A-F]{2}\.BE\.02\.00\.00\.", Result(RFID.read_stored_configuration("1", ".00")))
    End Sub
End Class
