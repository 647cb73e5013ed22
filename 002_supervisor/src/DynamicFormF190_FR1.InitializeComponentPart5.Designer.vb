Partial Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DynamicFormF190_FR1))
        '
        'txtRcvHData
        '
        Me.txtRcvHData.Location = New System.Drawing.Point(415, 51)
        Me.txtRcvHData.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHData.Name = "txtRcvHData"
        Me.txtRcvHData.ReadOnly = True
        Me.txtRcvHData.Size = New System.Drawing.Size(1063, 26)
        Me.txtRcvHData.TabIndex = 23
        '
        'txtRcvHChannel
        '
        Me.txtRcvHChannel.Location = New System.Drawing.Point(181, 51)
        Me.txtRcvHChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHChannel.Name = "txtRcvHChannel"
        Me.txtRcvHChannel.ReadOnly = True
        Me.txtRcvHChannel.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHChannel.TabIndex = 21
        '
        'txtRcvHCount
        '
        Me.txtRcvHCount.Location = New System.Drawing.Point(324, 51)
        Me.txtRcvHCount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHCount.Name = "txtRcvHCount"
        Me.txtRcvHCount.ReadOnly = True
        Me.txtRcvHCount.Size = New System.Drawing.Size(79, 26)
        Me.txtRcvHCount.TabIndex = 19
        '
        'txtRcvHStatus
        '
        Me.txtRcvHStatus.Location = New System.Drawing.Point(252, 51)
        Me.txtRcvHStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHStatus.Name = "txtRcvHStatus"
        Me.txtRcvHStatus.ReadOnly = True
        Me.txtRcvHStatus.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHStatus.TabIndex = 18
        '
        'txtRcvHLength
        '
        Me.txtRcvHLength.Location = New System.Drawing.Point(15, 51)
        Me.txtRcvHLength.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHLength.Name = "txtRcvHLength"
        Me.txtRcvHLength.ReadOnly = True
        Me.txtRcvHLength.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHLength.TabIndex = 17
        '
        'txtRcvHCmd
        '
        Me.txtRcvHCmd.Location = New System.Drawing.Point(86, 51)
        Me.txtRcvHCmd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRcvHCmd.Name = "txtRcvHCmd"
        Me.txtRcvHCmd.ReadOnly = True
        Me.txtRcvHCmd.Size = New System.Drawing.Size(63, 26)
        Me.txtRcvHCmd.TabIndex = 16
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(178, 27)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(70, 20)
        Me.Label45.TabIndex = 15
        Me.Label45.Text = "Channel"
        '
        'lnkStatus
        '
        Me.lnkStatus.AutoSize = True
        Me.lnkStatus.Location = New System.Drawing.Point(249, 27)
        Me.lnkStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkStatus.Name = "lnkStatus"
        Me.lnkStatus.Size = New System.Drawing.Size(57, 20)
        Me.lnkStatus.TabIndex = 13
        Me.lnkStatus.TabStop = True
        Me.lnkStatus.Text = "Status"
        '
        'lnkCommand
        '
        Me.lnkCommand.AutoSize = True
        Me.lnkCommand.Location = New System.Drawing.Point(82, 27)
        Me.lnkCommand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkCommand.Name = "lnkCommand"
        Me.lnkCommand.Size = New System.Drawing.Size(85, 20)
        Me.lnkCommand.TabIndex = 12
        Me.lnkCommand.TabStop = True
        Me.lnkCommand.Text = "Command"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(320, 27)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(68, 20)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Counter"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(11, 27)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(60, 20)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Length"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox19, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox18, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tc1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.60414!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 63.8246!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.57125!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1495, 1047)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(415, 75)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(511, 22)
        Me.TextBox1.TabIndex = 23
        '
        'tipOne
        '
        Me.tipOne.AutoPopDelay = 10000
        Me.tipOne.InitialDelay = 1
        Me.tipOne.ReshowDelay = 1
        Me.tipOne.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Enabled = True
        Me.tmrUpdate.Interval = 50
        '
        'tmrDataLogging
        '
        Me.tmrDataLogging.Interval = 5000
        '
        'tmrRSSI
        '
        Me.tmrRSSI.Interval = 1000
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(82, 29)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(85, 20)
        Me.LinkLabel2.TabIndex = 12
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Command"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(8, 8)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(162, 20)
        Me.Label60.TabIndex = 56
        Me.Label60.Text = "Current active Bank:"
        '
        'txtcurrentBank
        '
        Me.txtcurrentBank.Location = New System.Drawing.Point(12, 31)
        Me.txtcurrentBank.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcurrentBank.Name = "txtcurrentBank"
        Me.txtcurrentBank.ReadOnly = True
        Me.txtcurrentBank.Size = New System.Drawing.Size(199, 26)
        Me.txtcurrentBank.TabIndex = 55
        '
        'DynamicFormF190_FR1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1495, 1047)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DynamicFormF190_FR1"
        Me.Text = "RFID Supervisor - DORVENEX-F190-V1-FR1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.tc1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.gbxaDirectSend.ResumeLayout(False)
        Me.gbxaDirectSend.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.gbxNT.ResumeLayout(False)
        Me.gbxNT.PerformLayout()
        CType(Me.nudNT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxMemBank.ResumeLayout(False)
        Me.gbxMemBank.PerformLayout()
        Me.gbxQVal.ResumeLayout(False)
        Me.gbxQVal.PerformLayout()
        CType(Me.nudQW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxaTransponder.ResumeLayout(False)
        Me.gbxaTransponder.PerformLayout()
        Me.gbxCTag.ResumeLayout(False)
        Me.gbxCTag.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.gbxWTag.ResumeLayout(False)
        Me.gbxWTag.PerformLayout()
        Me.gbxaReadWrite.ResumeLayout(False)
        Me.gbxaReadWrite.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.gbxRegionCode.ResumeLayout(False)
        Me.gbxRegionCode.PerformLayout()
        Me.gbxSensingMode.ResumeLayout(False)
        Me.gbxSensingMode.PerformLayout()
        CType(Me.nudSM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxCDRM.ResumeLayout(False)
        Me.gbxCDRM.PerformLayout()
        Me.gbxReflection.ResumeLayout(False)
        Me.gbxReflection.PerformLayout()
        Me.gbxEStatus5.ResumeLayout(False)
        Me.gbxEStatus5.PerformLayout()
        CType(Me.nudSE5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxTAllowed.ResumeLayout(False)
        Me.gbxTAllowed.PerformLayout()
        CType(Me.nudTA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxaAntenna1.ResumeLayout(False)
        Me.gbxaAntenna1.PerformLayout()
        Me.gbxPTrans.ResumeLayout(False)
        Me.gbxPTrans.PerformLayout()
        Me.gbxAPolar.ResumeLayout(False)
        Me.gbxAPolar.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.gbxOM.ResumeLayout(False)
        Me.gbxOM.PerformLayout()
        Me.gbxACollision.ResumeLayout(False)
        Me.gbxACollision.PerformLayout()
        Me.gbxaProtocol.ResumeLayout(False)
        Me.gbxaProtocol.PerformLayout()
        Me.gbxAddInfo.ResumeLayout(False)
        Me.gbxAddInfo.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.gbxLogin.ResumeLayout(False)
        Me.gbxLogin.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.gbxCopyData.ResumeLayout(False)
        Me.gbxCopyData.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
