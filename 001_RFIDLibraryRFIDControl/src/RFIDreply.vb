''' <summary>
''' The last reply read by the listener thread. Setting it raises replychanged on that thread.
''' </summary>
Public Class RFIDreply
    Private Shared _reply As String = ""
    Public Shared Event replychanged()

    Public Shared Property reply() As String
        Get
            Return _reply
        End Get
        Set(ByVal value As String)
            _reply = value
            RaiseEvent replychanged()
        End Set
    End Property
End Class
