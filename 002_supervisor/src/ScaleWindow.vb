''' <summary>
''' Rescales forms and every nested control from a 1280x1024 design resolution to the primary
''' screen's size. SetDeviceIndependentWindow computes the factors X and Y, resizes each form, then
''' hands each top-level control to CtlLoop. CtlLoop resizes a control through ControlResize and
''' then recurses into its children. X and Y are public fields shared by all three methods, so
''' CtlLoop and ControlResize only scale correctly after SetDeviceIndependentWindow has set them.
''' </summary>
Public Class ScaleWindow

    ' Standardauflösung der zu testenden Applikation
    Private Const X_RESOLUTION As Short = 1280
    Private Const Y_RESOLUTION As Short = 1024

    ' Berechnung der Skalierungsfaktoren
    Public X, Y As Double

    Public Sub SetDeviceIndependentWindow(ByVal ParamArray FormNamen() As Form)
        Dim Form As Form
        Dim heightPixels, widthPixels As Integer
        Dim diffY, diffX As Integer

        ' Skalierungsfaktoren
        X = Screen.PrimaryScreen.Bounds.Width / X_RESOLUTION
        Y = Screen.PrimaryScreen.Bounds.Height / Y_RESOLUTION

        ' A screen exactly at the design resolution gives factors of 1, so every form is left
        ' untouched.
        If X = 1 And Y = 1 Then Exit Sub

        For Each Form In FormNamen

            heightPixels = Form.Height
            widthPixels = Form.Width

            ' neue Höhe und Breite setzen
            Form.Height = Form.Height * Y
            Form.Width = Form.Width * X

            ' Differnz zur alten Höhe und Breite
            diffY = Form.Height - heightPixels
            diffX = Form.Width - widthPixels

            ' Veränderung an die alte Position anpassen
            Form.Left = (Form.Left - CInt(diffX / 2))
            Form.Top = (Form.Top - CInt(diffY / 2))

            For Each Ctl As Control In Form.Controls
                CtlLoop(Ctl)
            Next
        Next

    End Sub
    Sub CtlLoop(ByVal Ctl As Control)

        Dim ctlTmp As Control

        ControlResize(Ctl)

        If Ctl.HasChildren Then
            For Each ctlTmp In Ctl.Controls
                CtlLoop(ctlTmp)
            Next
        End If

    End Sub
    Sub ControlResize(ByVal Ctl As Control)

        With Ctl
            Try    ' nicht alle Controls haben eine Schriftart
                ' Font size follows only the horizontal factor X.
                .Font = New System.Drawing.Font(.Font.FontFamily, .Font.Size * CSng(X), .Font.Style, GraphicsUnit.Point)
            Catch
            End Try

            ' Left and Top are relative to the parent, so scaling them keeps each child in the
            ' same place inside its scaled container.
            .SetBounds(.Left * X, .Top * Y, .Width * X, .Height * Y)
        End With

    End Sub

End Class
