''' <summary>
''' Declares the frmChannel class with an empty body, adding no behavior.
''' </summary>
Public Class frmChannel

End Class
