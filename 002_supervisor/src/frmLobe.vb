' Shows as a panel colour whether a tag answers on the RFID channel of an open device window. Load
' clears the shared status strings of the three F190 device forms and the standard form, turns the
' panel red, and sends a Lobe read on the channel of each open device form. Closing sends
' quit_Lobe on the same channels. The tick handler polls those status strings: it turns the panel
' green on "00" and red on other codes, and leaves it unchanged on "FF", "0B" or "0F".
Imports RFIDLibrary


Public Class frmLobe

    ''' <summary>
    ''' Holds the return value of the last RFIDControl call made here. It is Shared, so all
    ''' instances use one slot, and each send in Load or in closing overwrites it.
    ''' </summary>
    Private Shared telegramm As RFIDControl.RFID.sendcommand



    Private Sub frmLobe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim frmDevice As Form

        ' Statuses left by earlier replies or windows must not colour this check; red until a tag is read.
        DynamicFormF190_FR2.strStatF190 = "" : DynamicFormF190_FR1.strStatF190 = "" : DynamicFormF190_EU.strStatF190 = "" : StandardForm_RFID.strStatForm1 = ""
        Panel1.BackColor = Color.Red

        ' Every open form is compared by Name with each device form. When several device windows
        ' are open, each channel gets the read, and telegramm keeps the last one.
        For Each frmDevice In Application.OpenForms

            With frmDevice
                If .Name = DynamicFormF190_EU.Name Then
                    telegramm = RFIDControl.RFID.enhanced_read_special_fixcode_Lobe(DynamicFormF190_EU.strChannelF190)
                End If

                If .Name = DynamicFormF190_FR1.Name Then
                    telegramm = RFIDControl.RFID.enhanced_read_special_fixcode_Lobe(DynamicFormF190_FR1.strChannelF190)
                End If

                If .Name = DynamicFormF190_FR2.Name Then
                    telegramm = RFIDControl.RFID.enhanced_read_special_fixcode_Lobe(DynamicFormF190_FR2.strChannelF190)
                End If
            End With
        Next
    End Sub

    Private Sub frmLobe_FormClosing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing

        Dim frmDevice As Form

        ' Uses the same matching as Load, so each channel that got the Lobe read gets quit_Lobe,
        ' as long as its device window is still open.
        For Each frmDevice In Application.OpenForms
            With frmDevice
                If .Name = DynamicFormF190_EU.Name Then
                    telegramm = RFIDControl.RFID.quit_Lobe(DynamicFormF190_EU.strChannelF190)
                End If

                If .Name = DynamicFormF190_FR1.Name Then
                    telegramm = RFIDControl.RFID.quit_Lobe(DynamicFormF190_FR1.strChannelF190)
                End If

                If .Name = DynamicFormF190_FR2.Name Then
                    telegramm = RFIDControl.RFID.quit_Lobe(DynamicFormF190_FR2.strChannelF190)
                End If
            End With
        Next
    End Sub

    Public Sub tmrLobe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLobe.Tick

        ' Only the first non-empty status is evaluated, in the order FR2, FR1, EU, standard form.
        ' For example, if FR2 is at "0B" and FR1 is at "00", the colour is kept and FR1 is not
        ' checked on this tick.
        If DynamicFormF190_FR2.strStatF190 <> "" Then
            Select Case DynamicFormF190_FR2.strStatF190
                Case "00"
                    Panel1.BackColor = Color.LimeGreen
                Case "FF", "0B", "0F" ' acknowledge, additional information, end of a multi-frame read: colour kept
                Case Else
                    Panel1.BackColor = Color.Red
            End Select

        ElseIf DynamicFormF190_FR1.strStatF190 <> "" Then
            Select Case DynamicFormF190_FR1.strStatF190
                Case "00"
                    Panel1.BackColor = Color.Green
                Case "FF", "0B", "0F" ' acknowledge, additional information, end of a multi-frame read: colour kept
                Case Else
                    Panel1.BackColor = Color.Red
            End Select

        ElseIf DynamicFormF190_EU.strStatF190 <> "" Then
            Select Case DynamicFormF190_EU.strStatF190
                Case "00" 'EU = green
                    Panel1.BackColor = Color.Green
                Case "FF", "0B", "0F" ' acknowledge, additional information, end of a multi-frame read: colour kept
                Case Else
                    Panel1.BackColor = Color.Red
            End Select

        ElseIf StandardForm_RFID.strStatForm1 <> "" Then ' the standard window: the user sends the read himself
            Select Case StandardForm_RFID.strStatForm1
                Case "00"
                    Panel1.BackColor = Color.Green
                Case "FF", "0B", "0F" ' acknowledge, additional information, end of a multi-frame read: colour kept
                Case Else
                    Panel1.BackColor = Color.Red
            End Select
        End If

    End Sub

End Class
