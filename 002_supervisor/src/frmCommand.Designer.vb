<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommand
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommand))
        Me.dgvCommand = New System.Windows.Forms.DataGridView()
        Me.clmnHex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnSignification = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCommand
        '
        Me.dgvCommand.AllowUserToAddRows = False
        Me.dgvCommand.AllowUserToDeleteRows = False
        Me.dgvCommand.AllowUserToResizeColumns = False
        Me.dgvCommand.AllowUserToResizeRows = False
        Me.dgvCommand.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCommand.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnHex, Me.clmnStatus, Me.clmnSignification})
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCommand.DefaultCellStyle = dataGridViewCellStyle1
        Me.dgvCommand.Location = New System.Drawing.Point(16, 15)
        Me.dgvCommand.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvCommand.MultiSelect = False
        Me.dgvCommand.Name = "dgvCommand"
        Me.dgvCommand.ReadOnly = True
        Me.dgvCommand.RowHeadersVisible = False
        Me.dgvCommand.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCommand.Size = New System.Drawing.Size(532, 401)
        Me.dgvCommand.TabIndex = 1
        '
        'clmnHex
        '
        dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmnHex.DefaultCellStyle = dataGridViewCellStyle5
        Me.clmnHex.HeaderText = "Hex"
        Me.clmnHex.Name = "clmnHex"
        Me.clmnHex.ReadOnly = True
        Me.clmnHex.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmnHex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmnHex.Width = 50
        '
        'clmnStatus
        '
        dataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmnStatus.DefaultCellStyle = dataGridViewCellStyle6
        Me.clmnStatus.HeaderText = "Code"
        Me.clmnStatus.Name = "clmnStatus"
        Me.clmnStatus.ReadOnly = True
        Me.clmnStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmnStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmnStatus.Width = 50
        '
        'clmnSignification
        '
        Me.clmnSignification.HeaderText = "Signification"
        Me.clmnSignification.Name = "clmnSignification"
        Me.clmnSignification.ReadOnly = True
        Me.clmnSignification.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmnSignification.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clmnSignification.Width = 280
        '
        'frmCommand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 433)
        Me.Controls.Add(Me.dgvCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmCommand"
        Me.Text = "Information"
        Me.TopMost = True
        CType(Me.dgvCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvCommand As System.Windows.Forms.DataGridView
    Friend WithEvents clmnHex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnSignification As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
