<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatus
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatus))
        Me.dgvStatus = New System.Windows.Forms.DataGridView()
        Me.clmnStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnSignification = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvStatus
        '
        Me.dgvStatus.AllowUserToAddRows = False
        Me.dgvStatus.AllowUserToDeleteRows = False
        Me.dgvStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnStatus, Me.clmnSignification})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStatus.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvStatus.Enabled = False
        Me.dgvStatus.Location = New System.Drawing.Point(16, 15)
        Me.dgvStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvStatus.MultiSelect = False
        Me.dgvStatus.Name = "dgvStatus"
        Me.dgvStatus.ReadOnly = True
        Me.dgvStatus.RowHeadersVisible = False
        Me.dgvStatus.RowTemplate.Height = 24
        Me.dgvStatus.Size = New System.Drawing.Size(504, 363)
        Me.dgvStatus.TabIndex = 0
        '
        'clmnStatus
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.clmnStatus.DefaultCellStyle = DataGridViewCellStyle2
        Me.clmnStatus.HeaderText = "Status"
        Me.clmnStatus.Name = "clmnStatus"
        Me.clmnStatus.ReadOnly = True
        Me.clmnStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmnStatus.Width = 50
        '
        'clmnSignification
        '
        Me.clmnSignification.HeaderText = "Signification"
        Me.clmnSignification.Name = "clmnSignification"
        Me.clmnSignification.ReadOnly = True
        Me.clmnSignification.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmnSignification.Width = 450
        '
        'frmStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 391)
        Me.Controls.Add(Me.dgvStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmStatus"
        Me.Text = "Information"
        Me.TopMost = True
        CType(Me.dgvStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvStatus As System.Windows.Forms.DataGridView
    Friend WithEvents clmnStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnSignification As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
