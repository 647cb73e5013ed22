''' <summary>
''' Declares the form class and adds no fields, methods or handlers.
''' </summary>
Public Class frmSFix

End Class
