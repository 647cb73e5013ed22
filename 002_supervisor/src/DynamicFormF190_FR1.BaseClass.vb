Partial Public Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

End Class
