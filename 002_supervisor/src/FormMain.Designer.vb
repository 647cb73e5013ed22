<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.rbStandard = New System.Windows.Forms.RadioButton()
        Me.rbExtended = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdVersion = New System.Windows.Forms.Button()
        Me.cmdAdmin = New System.Windows.Forms.Button()
        Me.rbF190EU = New System.Windows.Forms.RadioButton()
        Me.gbxUHFModel = New System.Windows.Forms.GroupBox()
        Me.rbF190FR2 = New System.Windows.Forms.RadioButton()
        Me.rbF190FR1 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxUHFModel.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbStandard
        '
        Me.rbStandard.AutoSize = True
        Me.rbStandard.Checked = True
        Me.rbStandard.Location = New System.Drawing.Point(112, 63)
        Me.rbStandard.Margin = New System.Windows.Forms.Padding(4)
        Me.rbStandard.Name = "rbStandard"
        Me.rbStandard.Size = New System.Drawing.Size(159, 24)
        Me.rbStandard.TabIndex = 0
        Me.rbStandard.TabStop = True
        Me.rbStandard.Text = "Standard Version"
        Me.rbStandard.UseVisualStyleBackColor = True
        '
        'rbExtended
        '
        Me.rbExtended.AutoSize = True
        Me.rbExtended.Location = New System.Drawing.Point(112, 91)
        Me.rbExtended.Margin = New System.Windows.Forms.Padding(4)
        Me.rbExtended.Name = "rbExtended"
        Me.rbExtended.Size = New System.Drawing.Size(201, 24)
        Me.rbExtended.TabIndex = 1
        Me.rbExtended.Text = "Extended UHF Version"
        Me.rbExtended.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(108, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please choose Version:"
        '
        'cmdVersion
        '
        Me.cmdVersion.Location = New System.Drawing.Point(112, 123)
        Me.cmdVersion.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdVersion.Name = "cmdVersion"
        Me.cmdVersion.Size = New System.Drawing.Size(164, 57)
        Me.cmdVersion.TabIndex = 3
        Me.cmdVersion.Text = "Start"
        Me.cmdVersion.UseVisualStyleBackColor = True
        '
        'cmdAdmin
        '
        Me.cmdAdmin.Location = New System.Drawing.Point(173, 231)
        Me.cmdAdmin.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAdmin.Name = "cmdAdmin"
        Me.cmdAdmin.Size = New System.Drawing.Size(126, 28)
        Me.cmdAdmin.TabIndex = 4
        Me.cmdAdmin.Text = "Admin-Login"
        Me.cmdAdmin.UseVisualStyleBackColor = True
        Me.cmdAdmin.Visible = False
        '
        'rbF190EU
        '
        Me.rbF190EU.AutoSize = True
        Me.rbF190EU.Location = New System.Drawing.Point(6, 21)
        Me.rbF190EU.Name = "rbF190EU"
        Me.rbF190EU.Size = New System.Drawing.Size(157, 24)
        Me.rbF190EU.TabIndex = 5
        Me.rbF190EU.TabStop = True
        Me.rbF190EU.Text = "IUH-F190-V1-EU"
        Me.ToolTip1.SetToolTip(Me.rbF190EU, "Single-Frame mode allowed.")
        Me.rbF190EU.UseVisualStyleBackColor = True
        '
        'gbxUHFModel
        '
        Me.gbxUHFModel.Controls.Add(Me.rbF190FR2)
        Me.gbxUHFModel.Controls.Add(Me.rbF190FR1)
        Me.gbxUHFModel.Controls.Add(Me.rbF190EU)
        Me.gbxUHFModel.Location = New System.Drawing.Point(349, 39)
        Me.gbxUHFModel.Name = "gbxUHFModel"
        Me.gbxUHFModel.Size = New System.Drawing.Size(180, 108)
        Me.gbxUHFModel.TabIndex = 6
        Me.gbxUHFModel.TabStop = False
        Me.gbxUHFModel.Text = "UHF-Type"
        Me.gbxUHFModel.Visible = False
        '
        'rbF190FR2
        '
        Me.rbF190FR2.AutoSize = True
        Me.rbF190FR2.Location = New System.Drawing.Point(6, 74)
        Me.rbF190FR2.Name = "rbF190FR2"
        Me.rbF190FR2.Size = New System.Drawing.Size(165, 24)
        Me.rbF190FR2.TabIndex = 7
        Me.rbF190FR2.TabStop = True
        Me.rbF190FR2.Text = "IUH-F190-V1-FR2"
        Me.ToolTip1.SetToolTip(Me.rbF190FR2, "Single-Frame/Multi-Frame mode allowed.")
        Me.rbF190FR2.UseVisualStyleBackColor = True
        '
        'rbF190FR1
        '
        Me.rbF190FR1.AutoSize = True
        Me.rbF190FR1.Location = New System.Drawing.Point(6, 47)
        Me.rbF190FR1.Name = "rbF190FR1"
        Me.rbF190FR1.Size = New System.Drawing.Size(165, 24)
        Me.rbF190FR1.TabIndex = 6
        Me.rbF190FR1.TabStop = True
        Me.rbF190FR1.Text = "IUH-F190-V1-FR1"
        Me.ToolTip1.SetToolTip(Me.rbF190FR1, "Single-Frame/Multi-Frame mode allowed.")
        Me.rbF190FR1.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 296)
        Me.Controls.Add(Me.gbxUHFModel)
        Me.Controls.Add(Me.cmdAdmin)
        Me.Controls.Add(Me.cmdVersion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbExtended)
        Me.Controls.Add(Me.rbStandard)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.Text = "RFID Supervisor"
        Me.gbxUHFModel.ResumeLayout(False)
        Me.gbxUHFModel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbStandard As System.Windows.Forms.RadioButton
    Friend WithEvents rbExtended As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdVersion As System.Windows.Forms.Button
    Friend WithEvents cmdAdmin As System.Windows.Forms.Button
    Friend WithEvents rbF190EU As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gbxUHFModel As System.Windows.Forms.GroupBox
    Friend WithEvents rbF190FR1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbF190FR2 As System.Windows.Forms.RadioButton

End Class
