Partial Class DynamicFormF190_FR1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        
		 
		Me.rbRC.UseVisualStyleBackColor = True
		 
		 
		Me.optDRM.AutoSize = True
		Me.optDRM.Location = New System.Drawing.Point(8, 226)
		Me.optDRM.Margin = New System.Windows.Forms.Padding(4)
		Me.optDRM.Name = "optDRM"
		Me.optDRM.Size = New System.Drawing.Size(176, 24)
		Me.optDRM.TabIndex = 3
		Me.optDRM.TabStop = True
		Me.optDRM.Text = "Channel DRM - CD"
		Me.tipOne.SetToolTip(Me.optDRM, "Allows several read/write heads to be operated close to each other simultaneousl" & _
        "y without interference.")
		Me.optDRM.UseVisualStyleBackColor = True
		 
		 
		Me.rbSM.AutoSize = True
		Me.rbSM.Location = New System.Drawing.Point(8, 193)
		Me.rbSM.Margin = New System.Windows.Forms.Padding(4)
		Me.rbSM.Name = "rbSM"
		Me.rbSM.Size = New System.Drawing.Size(177, 24)
		Me.rbSM.TabIndex = 37
		Me.rbSM.Text = "Sensing Mode - SM"
		Me.tipOne.SetToolTip(Me.rbSM, "The parameter SM defines a pause time in milliseconds. This pause time is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "executed once all runs are complete.")
		Me.rbSM.UseVisualStyleBackColor = True
		 
		 
		Me.optE5.AutoSize = True
		Me.optE5.Location = New System.Drawing.Point(8, 161)
		Me.optE5.Margin = New System.Windows.Forms.Padding(4)
		Me.optE5.Name = "optE5"
		Me.optE5.Size = New System.Drawing.Size(193, 24)
		Me.optE5.TabIndex = 2
		Me.optE5.Text = "Enhanced Status - E5"
		Me.tipOne.SetToolTip(Me.optE5, "This parameter sets the number of unsuccessful read/write attempts until a statu"& _ 
        "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5 is output for an enhanced command, or outputs the number.")
		Me.optE5.UseVisualStyleBackColor = True
		 
		 
		Me.rbMF.AutoSize = True
		Me.rbMF.Location = New System.Drawing.Point(8, 96)
		Me.rbMF.Margin = New System.Windows.Forms.Padding(4)
		Me.rbMF.Name = "rbMF"
		Me.rbMF.Size = New System.Drawing.Size(197, 24)
		Me.rbMF.TabIndex = 2
		Me.rbMF.Text = "Measure Reflect. - MF"
		Me.tipOne.SetToolTip(Me.rbMF, "This parameter measures the reflected transmitting power of the antenna and the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "environment.")
		Me.rbMF.UseVisualStyleBackColor = True
		 
		 
		Me.optTA.AutoSize = True
		Me.optTA.Location = New System.Drawing.Point(8, 129)
		Me.optTA.Margin = New System.Windows.Forms.Padding(4)
		Me.optTA.Name = "optTA"
		Me.optTA.Size = New System.Drawing.Size(166, 24)
		Me.optTA.TabIndex = 1
		Me.optTA.Text = "Tries allowed - TA"
		Me.tipOne.SetToolTip(Me.optTA, "This parameter sets the permitted number of write or read attempts, or outputs th"& _ 
        "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "permitted number of attempts.")
		Me.optTA.UseVisualStyleBackColor = True
		 
		 
		Me.optERP.AutoSize = True
		Me.optERP.Location = New System.Drawing.Point(8, 32)
		Me.optERP.Margin = New System.Windows.Forms.Padding(4)
		Me.optERP.Name = "optERP"
		Me.optERP.Size = New System.Drawing.Size(185, 24)
		Me.optERP.TabIndex = 1
		Me.optERP.Text = "Power Transmit - PT"
		Me.tipOne.SetToolTip(Me.optERP, "This parameter sets the transmitting power in mWerp or reads out the set" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "transmitting power.")
		Me.optERP.UseVisualStyleBackColor = True
		 
		 
		Me.optPolar.AutoSize = True
		Me.optPolar.Location = New System.Drawing.Point(8, 64)
		Me.optPolar.Margin = New System.Windows.Forms.Padding(4)
		Me.optPolar.Name = "optPolar"
		Me.optPolar.Size = New System.Drawing.Size(162, 24)
		Me.optPolar.TabIndex = 0
		Me.optPolar.Text = "Antenna Pol. - AP"
		Me.tipOne.SetToolTip(Me.optPolar, "This parameter switches polarization to linear/circular or reads out the current"& _ 
        "ly" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "set polarization." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only works with IUH-F190-V1-FR*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "No support for IUH-F190-V1-EU.")
		Me.optPolar.UseVisualStyleBackColor = True
		 
		 
		Me.cmdAntenna1.Enabled = False
		Me.cmdAntenna1.Location = New System.Drawing.Point(1273, 22)
		Me.cmdAntenna1.Margin = New System.Windows.Forms.Padding(4)
		Me.cmdAntenna1.Name = "cmdAntenna1"
		Me.cmdAntenna1.Size = New System.Drawing.Size(178, 95)
		Me.cmdAntenna1.TabIndex = 6
		Me.cmdAntenna1.TabStop = False
		Me.cmdAntenna1.Text = "Transmit"
		Me.cmdAntenna1.UseVisualStyleBackColor = True
		 
		 
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans10)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans9)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans8)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans7)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans6)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans5)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans4)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans3)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans2)
		Me.gbxPTrans.Controls.Add(Me.cmbPTTrans1)
		Me.gbxPTrans.Controls.Add(Me.chkCTP1)
		Me.gbxPTrans.Controls.Add(Me.chkCTP10)
		Me.gbxPTrans.Controls.Add(Me.chkCTP9)
		Me.gbxPTrans.Controls.Add(Me.chkCTP8)
		Me.gbxPTrans.Controls.Add(Me.chkCTP7)
		Me.gbxPTrans.Controls.Add(Me.chkCTP6)
		Me.gbxPTrans.Controls.Add(Me.chkCTP5)
		Me.gbxPTrans.Controls.Add(Me.chkCTP4)
		Me.gbxPTrans.Controls.Add(Me.chkCTP3)
		Me.gbxPTrans.Controls.Add(Me.chkCTP2)
		Me.gbxPTrans.Controls.Add(Me.lnkPTransmit)
		Me.gbxPTrans.Controls.Add(Me.chkCPower)
		Me.gbxPTrans.Controls.Add(Me.chkRPower)
		Me.gbxPTrans.Enabled = False
		Me.gbxPTrans.Location = New System.Drawing.Point(244, 22)
		Me.gbxPTrans.Margin = New System.Windows.Forms.Padding(4)
		Me.gbxPTrans.Name = "gbxPTrans"
		Me.gbxPTrans.Padding = New System.Windows.Forms.Padding(4)
		Me.gbxPTrans.Size = New System.Drawing.Size(1013, 91)
		Me.gbxPTrans.TabIndex = 5
		Me.gbxPTrans.TabStop = False
		Me.gbxPTrans.Text = "Power Transmit - PT"
		 
		 
		Me.cmbPTTrans10.Enabled = False
		Me.cmbPTTrans10.FormattingEnabled = True
		Me.cmbPTTrans10.Location = New System.Drawing.Point(875, 55)
		Me.cmbPTTrans10.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans10.Name = "cmbPTTrans10"
		Me.cmbPTTrans10.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans10.TabIndex = 73
		 
		 
		Me.cmbPTTrans9.Enabled = False
		Me.cmbPTTrans9.FormattingEnabled = True
		Me.cmbPTTrans9.Location = New System.Drawing.Point(875, 19)
		Me.cmbPTTrans9.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans9.Name = "cmbPTTrans9"
		Me.cmbPTTrans9.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans9.TabIndex = 72
		 
		 
		Me.cmbPTTrans8.Enabled = False
		Me.cmbPTTrans8.FormattingEnabled = True
		Me.cmbPTTrans8.Location = New System.Drawing.Point(729, 54)
		Me.cmbPTTrans8.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans8.Name = "cmbPTTrans8"
		Me.cmbPTTrans8.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans8.TabIndex = 71
		 
		 
		Me.cmbPTTrans7.Enabled = False
		Me.cmbPTTrans7.FormattingEnabled = True
		Me.cmbPTTrans7.Location = New System.Drawing.Point(729, 19)
		Me.cmbPTTrans7.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans7.Name = "cmbPTTrans7"
		Me.cmbPTTrans7.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans7.TabIndex = 70
		 
		 
		Me.cmbPTTrans6.Enabled = False
		Me.cmbPTTrans6.FormattingEnabled = True
		Me.cmbPTTrans6.Location = New System.Drawing.Point(579, 54)
		Me.cmbPTTrans6.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans6.Name = "cmbPTTrans6"
		Me.cmbPTTrans6.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans6.TabIndex = 69
		 
		 
		Me.cmbPTTrans5.Enabled = False
		Me.cmbPTTrans5.FormattingEnabled = True
		Me.cmbPTTrans5.Location = New System.Drawing.Point(579, 18)
		Me.cmbPTTrans5.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans5.Name = "cmbPTTrans5"
		Me.cmbPTTrans5.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans5.TabIndex = 68
		 
		 
		Me.cmbPTTrans4.Enabled = False
		Me.cmbPTTrans4.FormattingEnabled = True
		Me.cmbPTTrans4.Location = New System.Drawing.Point(438, 55)
		Me.cmbPTTrans4.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans4.Name = "cmbPTTrans4"
		Me.cmbPTTrans4.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans4.TabIndex = 67
		 
		 
		Me.cmbPTTrans3.Enabled = False
		Me.cmbPTTrans3.FormattingEnabled = True
		Me.cmbPTTrans3.Location = New System.Drawing.Point(438, 19)
		Me.cmbPTTrans3.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans3.Name = "cmbPTTrans3"
		Me.cmbPTTrans3.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans3.TabIndex = 66
		 
		 
		Me.cmbPTTrans2.Enabled = False
		Me.cmbPTTrans2.FormattingEnabled = True
		Me.cmbPTTrans2.Location = New System.Drawing.Point(296, 56)
		Me.cmbPTTrans2.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans2.Name = "cmbPTTrans2"
		Me.cmbPTTrans2.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans2.TabIndex = 65
		 
		 
		Me.cmbPTTrans1.Enabled = False
		Me.cmbPTTrans1.FormattingEnabled = True
		Me.cmbPTTrans1.Location = New System.Drawing.Point(296, 20)
		Me.cmbPTTrans1.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPTTrans1.Name = "cmbPTTrans1"
		Me.cmbPTTrans1.Size = New System.Drawing.Size(72, 28)
		Me.cmbPTTrans1.TabIndex = 64
		 
		 
		Me.chkCTP1.Location = New System.Drawing.Point(238, 23)
		Me.chkCTP1.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP1.Name = "chkCTP1"
		Me.chkCTP1.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP1.TabIndex = 63
		Me.chkCTP1.TabStop = False
		Me.chkCTP1.Text = "PT1"
		Me.chkCTP1.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP10.AutoSize = True
		Me.chkCTP10.Location = New System.Drawing.Point(811, 57)
		Me.chkCTP10.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP10.Name = "chkCTP10"
		Me.chkCTP10.Size = New System.Drawing.Size(70, 24)
		Me.chkCTP10.TabIndex = 62
		Me.chkCTP10.TabStop = False
		Me.chkCTP10.Text = "PT10"
		Me.chkCTP10.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP9.Location = New System.Drawing.Point(811, 23)
		Me.chkCTP9.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP9.Name = "chkCTP9"
		Me.chkCTP9.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP9.TabIndex = 61
		Me.chkCTP9.TabStop = False
		Me.chkCTP9.Text = "PT9"
		Me.chkCTP9.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP8.Location = New System.Drawing.Point(666, 55)
		Me.chkCTP8.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP8.Name = "chkCTP8"
		Me.chkCTP8.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP8.TabIndex = 60
		Me.chkCTP8.TabStop = False
		Me.chkCTP8.Text = "PT8"
		Me.chkCTP8.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP7.Location = New System.Drawing.Point(666, 23)
		Me.chkCTP7.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP7.Name = "chkCTP7"
		Me.chkCTP7.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP7.TabIndex = 59
		Me.chkCTP7.TabStop = False
		Me.chkCTP7.Text = "PT7"
		Me.chkCTP7.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP6.Location = New System.Drawing.Point(521, 58)
		Me.chkCTP6.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP6.Name = "chkCTP6"
		Me.chkCTP6.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP6.TabIndex = 58
		Me.chkCTP6.TabStop = False
		Me.chkCTP6.Text = "PT6"
		Me.chkCTP6.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP5.Location = New System.Drawing.Point(521, 23)
		Me.chkCTP5.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP5.Name = "chkCTP5"
		Me.chkCTP5.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP5.TabIndex = 57
		Me.chkCTP5.TabStop = False
		Me.chkCTP5.Text = "PT5"
		Me.chkCTP5.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP4.Location = New System.Drawing.Point(376, 55)
		Me.chkCTP4.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP4.Name = "chkCTP4"
		Me.chkCTP4.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP4.TabIndex = 56
		Me.chkCTP4.TabStop = False
		Me.chkCTP4.Text = "PT4"
		Me.chkCTP4.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP3.Location = New System.Drawing.Point(376, 22)
		Me.chkCTP3.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP3.Name = "chkCTP3"
		Me.chkCTP3.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP3.TabIndex = 55
		Me.chkCTP3.TabStop = False
		Me.chkCTP3.Text = "PT3"
		Me.chkCTP3.UseVisualStyleBackColor = True
		 
		 
		Me.chkCTP2.Location = New System.Drawing.Point(238, 59)
		Me.chkCTP2.Margin = New System.Windows.Forms.Padding(4)
		Me.chkCTP2.Name = "chkCTP2"
		Me.chkCTP2.Size = New System.Drawing.Size(68, 25)
		Me.chkCTP2.TabIndex = 54
		Me.chkCTP2.TabStop = False
		Me.chkCTP2.Text = "PT2"
		Me.chkCTP2.UseVisualStyleBackColor = True
		 
		 
		Me.lnkPTransmit.AutoSize = True
		Me.lnkPTransmit.Location = New System.Drawing.Point(129, 26)
		Me.lnkPTransmit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lnkPTransmit.Name = "lnkPTransmit"
		Me.lnkPTransmit.Size = New System.Drawing.Size(98, 20)
		Me.lnkPTransmit.TabIndex = 53
		Me.lnkPTransmit.TabStop = True
		Me.lnkPTransmit.Text = "Enter value:"
		 
		 
		Me.chkCPower.AutoSize = True
		Me.chkCPower.Location = New System.Drawing.Point(28, 51)
		Me.chkCPower.Name = "chkCPower"
		Me.chkCPower.Size = New System.Drawing.Size(87, 24)
		Me.chkCPower.TabIndex = 40
		Me.chkCPower.Text = "Change"
		Me.chkCPower.UseVisualStyleBackColor = True
		 
		 
		Me.chkRPower.AutoSize = True
		Me.chkRPower.Checked = True
		Me.chkRPower.Location = New System.Drawing.Point(28, 26)
		Me.chkRPower.Name = "chkRPower"
		Me.chkRPower.Size = New System.Drawing.Size(69, 24)
		Me.chkRPower.TabIndex = 37
		Me.chkRPower.TabStop = True
		Me.chkRPower.Text = "Read"
		Me.chkRPower.UseVisualStyleBackColor = True
		 
		 
		Me.gbxAPolar.Controls.Add(Me.chkCPolar)
		Me.gbxAPolar.Controls.Add(Me.chkRPolar)
		Me.gbxAPolar.Controls.Add(Me.lnkAntennaPol)
		Me.gbxAPolar.Controls.Add(Me.cmbPolar)
		Me.gbxAPolar.Controls.Add(Me.Label3)
		Me.gbxAPolar.Enabled = False
		Me.gbxAPolar.Location = New System.Drawing.Point(242, 121)
		Me.gbxAPolar.Margin = New System.Windows.Forms.Padding(4)
		Me.gbxAPolar.Name = "gbxAPolar"
		Me.gbxAPolar.Padding = New System.Windows.Forms.Padding(4)
		Me.gbxAPolar.Size = New System.Drawing.Size(596, 129)
		Me.gbxAPolar.TabIndex = 4
		Me.gbxAPolar.TabStop = False
		Me.gbxAPolar.Text = "Antenna Polarization - AP"
		 
		 
		Me.chkCPolar.AutoSize = True
		Me.chkCPolar.Location = New System.Drawing.Point(30, 51)
		Me.chkCPolar.Name = "chkCPolar"
		Me.chkCPolar.Size = New System.Drawing.Size(87, 24)
		Me.chkCPolar.TabIndex = 42
		Me.chkCPolar.Text = "Change"
		Me.chkCPolar.UseVisualStyleBackColor = True
		 
		 
		Me.chkRPolar.AutoSize = True
		Me.chkRPolar.Checked = True
		Me.chkRPolar.Location = New System.Drawing.Point(30, 26)
		Me.chkRPolar.Name = "chkRPolar"
		Me.chkRPolar.Size = New System.Drawing.Size(69, 24)
		Me.chkRPolar.TabIndex = 41
		Me.chkRPolar.TabStop = True
		Me.chkRPolar.Text = "Read"
		Me.chkRPolar.UseVisualStyleBackColor = True
		 
		 
		Me.lnkAntennaPol.AutoSize = True
		Me.lnkAntennaPol.Location = New System.Drawing.Point(181, 60)
		Me.lnkAntennaPol.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lnkAntennaPol.Name = "lnkAntennaPol"
		Me.lnkAntennaPol.Size = New System.Drawing.Size(129, 20)
		Me.lnkAntennaPol.TabIndex = 37
		Me.lnkAntennaPol.TabStop = True
		Me.lnkAntennaPol.Text = "Choose a value:"
		 
		 
		Me.cmbPolar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbPolar.Enabled = False
		Me.cmbPolar.FormattingEnabled = True
		Me.cmbPolar.Location = New System.Drawing.Point(185, 88)
		Me.cmbPolar.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbPolar.Name = "cmbPolar"
		Me.cmbPolar.Size = New System.Drawing.Size(240, 28)
		Me.cmbPolar.TabIndex = 5
		Me.cmbPolar.TabStop = False
		 
		 
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(26, 96)
		Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(152, 20)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "Select polarization:"
		 
		 
		Me.TabPage7.Controls.Add(Me.gbxOM)
		Me.TabPage7.Controls.Add(Me.gbxACollision)
		Me.TabPage7.Controls.Add(Me.gbxaProtocol)
		Me.TabPage7.Controls.Add(Me.gbxAddInfo)
		Me.TabPage7.Controls.Add(Me.GroupBox8)
		Me.TabPage7.Controls.Add(Me.GroupBox7)
		Me.TabPage7.Controls.Add(Me.GroupBox6)
		Me.TabPage7.Controls.Add(Me.GroupBox15)
		Me.TabPage7.Controls.Add(Me.cmdFilterNumb)
		Me.TabPage7.Location = New System.Drawing.Point(4, 29)
		Me.TabPage7.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPage7.Name = "TabPage7"
		Me.TabPage7.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPage7.Size = New System.Drawing.Size(1479, 483)
		Me.TabPage7.TabIndex = 9
		Me.TabPage7.Text = "Parameter -2-"
		Me.TabPage7.UseVisualStyleBackColor = True
		 
		 
		Me.gbxOM.Controls.Add(Me.lnkOM)
		Me.gbxOM.Controls.Add(Me.Label57)
		Me.gbxOM.Controls.Add(Me.cmbOMOut)
		Me.gbxOM.Controls.Add(Me.Label56)
		Me.gbxOM.Controls.Add(Me.cmbOM)
		Me.gbxOM.Enabled = False
		Me.gbxOM.Location = New System.Drawing.Point(1078, 250)
		Me.gbxOM.Margin = New System.Windows.Forms.Padding(4)
		Me.gbxOM.Name = "gbxOM"
		Me.gbxOM.Padding = New System.Windows.Forms.Padding(4)
		Me.gbxOM.Size = New System.Drawing.Size(193, 201)
		Me.gbxOM.TabIndex = 37
		Me.gbxOM.TabStop = False
		Me.gbxOM.Text = "Output Mode - OM"
		 
		 
		Me.lnkOM.Location = New System.Drawing.Point(8, 166)
		Me.lnkOM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lnkOM.Name = "lnkOM"
		Me.lnkOM.Size = New System.Drawing.Size(111, 31)
		Me.lnkOM.TabIndex = 32
		Me.lnkOM.TabStop = True
		Me.lnkOM.Text = "Help"
		 
		 
		Me.Label57.AutoSize = True
		Me.Label57.Location = New System.Drawing.Point(4, 26)
		Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label57.Name = "Label57"
		Me.Label57.Size = New System.Drawing.Size(183, 20)
		Me.Label57.TabIndex = 13
		Me.Label57.Text = "Select Output-Channel:"
		 
		 
		Me.cmbOMOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbOMOut.FormattingEnabled = True
		Me.cmbOMOut.Location = New System.Drawing.Point(8, 58)
		Me.cmbOMOut.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbOMOut.Name = "cmbOMOut"
		Me.cmbOMOut.Size = New System.Drawing.Size(126, 28)
		Me.cmbOMOut.TabIndex = 12
		Me.cmbOMOut.TabStop = False
		 
		 
		Me.Label56.AutoSize = True
		Me.Label56.Location = New System.Drawing.Point(4, 100)
		Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label56.Name = "Label56"
		Me.Label56.Size = New System.Drawing.Size(135, 20)
		Me.Label56.TabIndex = 11
		Me.Label56.Text = "Select operation:"
		 
		 
		Me.cmbOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbOM.FormattingEnabled = True
		Me.cmbOM.Location = New System.Drawing.Point(8, 132)
		Me.cmbOM.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbOM.Name = "cmbOM"
		Me.cmbOM.Size = New System.Drawing.Size(126, 28)
		Me.cmbOM.TabIndex = 10
		Me.cmbOM.TabStop = False
		 
		 
		Me.gbxACollision.Controls.Add(Me.bnWAC)
		Me.gbxACollision.Controls.Add(Me.bnRAC)
		Me.gbxACollision.Controls.Add(Me.Label17)
		Me.gbxACollision.Controls.Add(Me.cmbAC)
		Me.gbxACollision.Enabled = False
		Me.gbxACollision.Location = New System.Drawing.Point(910, 250)
		Me.gbxACollision.Margin = New System.Windows.Forms.Padding(4)
		Me.gbxACollision.Name = "gbxACollision"
		Me.gbxACollision.Padding = New System.Windows.Forms.Padding(4)
		Me.gbxACollision.Size = New System.Drawing.Size(160, 201)
		Me.gbxACollision.TabIndex = 36
		Me.gbxACollision.TabStop = False
		Me.gbxACollision.Text = "Anti collision - AC"
		 
		 
		Me.bnWAC.AutoSize = True
		Me.bnWAC.Location = New System.Drawing.Point(8, 62)
		Me.bnWAC.Margin = New System.Windows.Forms.Padding(4)
		Me.bnWAC.Name = "bnWAC"
		Me.bnWAC.Size = New System.Drawing.Size(87, 24)
		Me.bnWAC.TabIndex = 33
		Me.bnWAC.Text = "Change"
		Me.bnWAC.UseVisualStyleBackColor = True
		 
		 
		Me.bnRAC.AutoSize = True
		Me.bnRAC.Checked = True
		Me.bnRAC.Location = New System.Drawing.Point(8, 30)
		Me.bnRAC.Margin = New System.Windows.Forms.Padding(4)
		Me.bnRAC.Name = "bnRAC"
		Me.bnRAC.Size = New System.Drawing.Size(69, 24)
		Me.bnRAC.TabIndex = 30
		Me.bnRAC.TabStop = True
		Me.bnRAC.Text = "Read"
		Me.bnRAC.UseVisualStyleBackColor = True
		 
		 
		Me.Label17.AutoSize = True
		Me.Label17.Location = New System.Drawing.Point(4, 100)
		Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(135, 20)
		Me.Label17.TabIndex = 11
		Me.Label17.Text = "Select operation:"
		 
		 
		Me.cmbAC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbAC.Enabled = False
		Me.cmbAC.FormattingEnabled = True
		Me.cmbAC.Location = New System.Drawing.Point(8, 132)
		Me.cmbAC.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbAC.Name = "cmbAC"
		Me.cmbAC.Size = New System.Drawing.Size(126, 28)
		Me.cmbAC.TabIndex = 10
		Me.cmbAC.TabStop = False
		 
		 
		Me.gbxaProtocol.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.gbxaProtocol.Controls.Add(Me.rbOM)
		Me.gbxaProtocol.Controls.Add(Me.optAC)
		Me.gbxaProtocol.Controls.Add(Me.rbFilterlist)
		Me.gbxaProtocol.Controls.Add(Me.rbSetfilter)
		Me.gbxaProtocol.Controls.Add(Me.rbFiltermode)
		Me.gbxaProtocol.Controls.Add(Me.rbIF)
		Me.gbxaProtocol.Controls.Add(Me.rbPM)
		Me.gbxaProtocol.Enabled = False
		Me.gbxaProtocol.Location = New System.Drawing.Point(8, 130)
		Me.gbxaProtocol.Margin = New System.Windows.Forms.Padding(4)
		Me.gbxaProtocol.Name = "gbxaProtocol"
		Me.gbxaProtocol.Padding = New System.Windows.Forms.Padding(4)
		Me.gbxaProtocol.Size = New System.Drawing.Size(194, 280)
		Me.gbxaProtocol.TabIndex = 35
		Me.gbxaProtocol.TabStop = False
		Me.gbxaProtocol.Text = "Select Operation"
		 
		 
		Me.rbOM.AutoSize = True
		Me.rbOM.Location = New System.Drawing.Point(8, 242)
		Me.rbOM.Margin = New System.Windows.Forms.Padding(4)
		Me.rbOM.Name = "rbOM"
		Me.rbOM.Size = New System.Drawing.Size(169, 24)
		Me.rbOM.TabIndex = 5
		Me.rbOM.Text = "Output Mode - OM"
		Me.tipOne.SetToolTip(Me.rbOM, "Tun on/off voltage on chosen 'Output-Channel' according to the selected Mode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
		Me.rbOM.UseVisualStyleBackColor = True
		 
		 
		Me.optAC.AutoSize = True
		Me.optAC.Enabled = False
		Me.optAC.Location = New System.Drawing.Point(8, 210)
		Me.optAC.Margin = New System.Windows.Forms.Padding(4)
		Me.optAC.Name = "optAC"
		Me.optAC.Size = New System.Drawing.Size(167, 24)
		Me.optAC.TabIndex = 0
		Me.optAC.Text = "Anti Collision - AC"
		Me.tipOne.SetToolTip(Me.optAC, "Not yet implemented for IUH!")
		Me.optAC.UseVisualStyleBackColor = True
		 
		 
		Me.rbFilterlist.AutoSize = True
		Me.rbFilterlist.Location = New System.Drawing.Point(9, 22)
		Me.rbFilterlist.Margin = New System.Windows.Forms.Padding(4)
		Me.rbFilterlist.Name = "rbFilterlist"
		Me.rbFilterlist.Size = New System.Drawing.Size(132, 24)
		Me.rbFilterlist.TabIndex = 4
		Me.rbFilterlist.TabStop = True
		Me.rbFilterlist.Text = "Filter List -FL"
		Me.tipOne.SetToolTip(Me.rbFilterlist, "Read out one of the three filter.")
		Me.rbFilterlist.UseVisualStyleBackColor = True
		 
		 
		Me.rbSetfilter.AutoSize = True
		Me.rbSetfilter.Location = New System.Drawing.Point(8, 59)
		Me.rbSetfilter.Margin = New System.Windows.Forms.Padding(4)
		Me.rbSetfilter.Name = "rbSetfilter"
		Me.rbSetfilter.Size = New System.Drawing.Size(128, 24)
		Me.rbSetfilter.TabIndex = 3
		Me.rbSetfilter.TabStop = True
		Me.rbSetfilter.Text = "Set Filter - Fl"
		Me.tipOne.SetToolTip(Me.rbSetfilter, "Define a filter mask for accessing tags according to Mask-Data located in the me" & _
        "asurement area.")
		Me.rbSetfilter.UseVisualStyleBackColor = True
		 
		 
		Me.rbFiltermode.AutoSize = True
		Me.rbFiltermode.Location = New System.Drawing.Point(8, 96)
		Me.rbFiltermode.Margin = New System.Windows.Forms.Padding(4)
		Me.rbFiltermode.Name = "rbFiltermode"
		Me.rbFiltermode.Size = New System.Drawing.Size(154, 24)
		Me.rbFiltermode.TabIndex = 2
		Me.rbFiltermode.TabStop = True
		Me.rbFiltermode.Text = "Filter Mode - MF"
		Me.tipOne.SetToolTip(Me.rbFiltermode, "Command MF activates or deactivates the filter masks.")
		Me.rbFiltermode.UseVisualStyleBackColor = True
		 
		 
		Me.rbIF.AutoSize = True
		Me.rbIF.Enabled = False
		Me.rbIF.Location = New System.Drawing.Point(8, 171)
		Me.rbIF.Margin = New System.Windows.Forms.Padding(4)
		Me.rbIF.Name = "rbIF"
		Me.rbIF.Size = New System.Drawing.Size(143, 24)
		Me.rbIF.TabIndex = 1
		Me.rbIF.Text = "Information - IF"
		Me.tipOne.SetToolTip(Me.rbIF, "Parameter IF allows you to output additional information providing that the readi" & _
        "ng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "was successful, and the multiframe protocol is set.")
		Me.rbIF.UseVisualStyleBackColor = True
		 
		 
		Me.rbPM.AutoSize = True
		Me.rbPM.Location = New System.Drawing.Point(8, 132)
		Me.rbPM.Margin = New System.Windows.Forms.Padding(4)
		Me.rbPM.Name = "rbPM"
		Me.rbPM.Size = New System.Drawing.Size(178, 24)
		Me.rbPM.TabIndex = 0
		Me.rbPM.TabStop = True
		Me.rbPM.Text = "Protocol Mode - QV"
		Me.tipOne.SetToolTip(Me.rbPM, "Toggles the output protocol between single frame and multiframe.")
		Me.rbPM.UseVisualStyleBackColor = True
		 
		 
		Me.gbxAddInfo.Controls.Add(Me.cmbIF)
		Me.gbxAddInfo.Controls.Add(Me.lnkIF)
		Me.gbxAddInfo.Controls.Add(Me.Label19)
		Me.gbxAddInfo.Controls.Add(Me.rbRdIF)
		Me.gbxAddInfo.Controls.Add(Me.rbWrIF)
		Me.gbxAddInfo.Enabled = False
		Me.gbxAddInfo.Location = New System.Drawing.Point(554, 250)
		Me.gbxAddInfo.Margin = New System.Windows.Forms.Padding(4)
		Me.gbxAddInfo.Name = "gbxAddInfo"
		Me.gbxAddInfo.Padding = New System.Windows.Forms.Padding(4)
		Me.gbxAddInfo.Size = New System.Drawing.Size(348, 201)
		Me.gbxAddInfo.TabIndex = 34
		Me.gbxAddInfo.TabStop = False
		Me.gbxAddInfo.Text = "Additional Information - IF"
		 
		 
		Me.cmbIF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbIF.Enabled = False
		Me.cmbIF.FormattingEnabled = True
		Me.cmbIF.Location = New System.Drawing.Point(26, 126)
		Me.cmbIF.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbIF.Name = "cmbIF"
		Me.cmbIF.Size = New System.Drawing.Size(160, 28)
		Me.cmbIF.TabIndex = 33
		 
		 
		Me.lnkIF.Location = New System.Drawing.Point(22, 166)
		Me.lnkIF.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lnkIF.Name = "lnkIF"
		Me.lnkIF.Size = New System.Drawing.Size(111, 31)
		Me.lnkIF.TabIndex = 31
		Me.lnkIF.TabStop = True
		Me.lnkIF.Text = "Help"
		 
		 
		Me.Label19.AutoSize = True
		Me.Label19.Location = New System.Drawing.Point(22, 102)
		Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(97, 20)
		Me.Label19.TabIndex = 32
		Me.Label19.Text = "Information:"
		 
		 
		Me.rbRdIF.AutoSize = True
		Me.rbRdIF.Checked = True
		Me.rbRdIF.Location = New System.Drawing.Point(26, 24)
		Me.rbRdIF.Margin = New System.Windows.Forms.Padding(4)
		Me.rbRdIF.Name = "rbRdIF"
		Me.rbRdIF.Size = New System.Drawing.Size(69, 24)
		Me.rbRdIF.TabIndex = 29
		Me.rbRdIF.TabStop = True
		Me.rbRdIF.Text = "Read"
		Me.rbRdIF.UseVisualStyleBackColor = True
		 
		 
		Me.rbWrIF.AutoSize = True
		Me.rbWrIF.Location = New System.Drawing.Point(26, 56)
		Me.rbWrIF.Margin = New System.Windows.Forms.Padding(4)
		Me.rbWrIF.Name = "rbWrIF"
		Me.rbWrIF.Size = New System.Drawing.Size(87, 24)
		Me.rbWrIF.TabIndex = 30
		Me.rbWrIF.Text = "Change"
		Me.rbWrIF.UseVisualStyleBackColor = True
		 
		 
		Me.GroupBox8.Controls.Add(Me.cmbProtocolModeSelect)
		Me.GroupBox8.Controls.Add(Me.chkRdPrtc)
		Me.GroupBox8.Controls.Add(Me.lnkPM)
		Me.GroupBox8.Controls.Add(Me.chkWrPrtc)
		Me.GroupBox8.Controls.Add(Me.Label18)
		Me.GroupBox8.Enabled = False
		Me.GroupBox8.Location = New System.Drawing.Point(224, 250)
		Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
		Me.GroupBox8.Size = New System.Drawing.Size(322, 201)
		Me.GroupBox8.TabIndex = 33
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "Protocol Mode - QV"
		 
		 
		Me.cmbProtocolModeSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbProtocolModeSelect.Enabled = False
		Me.cmbProtocolModeSelect.FormattingEnabled = True
		Me.cmbProtocolModeSelect.Location = New System.Drawing.Point(26, 126)
		Me.cmbProtocolModeSelect.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbProtocolModeSelect.Name = "cmbProtocolModeSelect"
		Me.cmbProtocolModeSelect.Size = New System.Drawing.Size(221, 28)
		Me.cmbProtocolModeSelect.TabIndex = 31
		 
		 
		Me.chkRdPrtc.AutoSize = True
		Me.chkRdPrtc.Checked = True
		Me.chkRdPrtc.Location = New System.Drawing.Point(26, 24)
		Me.chkRdPrtc.Margin = New System.Windows.Forms.Padding(4)
		Me.chkRdPrtc.Name = "chkRdPrtc"
		Me.chkRdPrtc.Size = New System.Drawing.Size(69, 24)
		Me.chkRdPrtc.TabIndex = 29
		Me.chkRdPrtc.TabStop = True
		Me.chkRdPrtc.Text = "Read"
		Me.chkRdPrtc.UseVisualStyleBackColor = True
		 
		 
		Me.lnkPM.Location = New System.Drawing.Point(22, 166)
		Me.lnkPM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lnkPM.Name = "lnkPM"
		Me.lnkPM.Size = New System.Drawing.Size(125, 31)
		Me.lnkPM.TabIndex = 29
		Me.lnkPM.TabStop = True
		Me.lnkPM.Text = "Help"
		 
		 
		Me.chkWrPrtc.AutoSize = True
		Me.chkWrPrtc.Location = New System.Drawing.Point(26, 56)
		Me.chkWrPrtc.Margin = New System.Windows.Forms.Padding(4)
		Me.chkWrPrtc.Name = "chkWrPrtc"
		Me.chkWrPrtc.Size = New System.Drawing.Size(87, 24)
		Me.chkWrPrtc.TabIndex = 30
		Me.chkWrPrtc.Text = "Change"
		Me.chkWrPrtc.UseVisualStyleBackColor = True
		 
		 
		Me.Label18.AutoSize = True
		Me.Label18.Location = New System.Drawing.Point(22, 102)
		Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(184, 20)
		Me.Label18.TabIndex = 27
		Me.Label18.Text = "Choose Protocol Mode:"
		 
		 
		Me.GroupBox7.Controls.Add(Me.Label31)
		Me.GroupBox7.Controls.Add(Me.txtMaskdata)
		Me.GroupBox7.Controls.Add(Me.Label30)
		Me.GroupBox7.Controls.Add(Me.Label29)
		Me.GroupBox7.Controls.Add(Me.cmbBank)
		Me.GroupBox7.Controls.Add(Me.cmbFilterNo)
		Me.GroupBox7.Controls.Add(Me.GroupBox12)
		Me.GroupBox7.Controls.Add(Me.GroupBox11)
		Me.GroupBox7.Controls.Add(Me.GroupBox10)
		Me.GroupBox7.Enabled = False
		Me.GroupBox7.Location = New System.Drawing.Point(659, 32)
		Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
		Me.GroupBox7.Size = New System.Drawing.Size(459, 191)
		Me.GroupBox7.TabIndex = 6
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "Set Filter - FI"
		 
		 
		Me.Label31.AutoSize = True
		Me.Label31.Location = New System.Drawing.Point(35, 160)
		Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(96, 20)
		Me.Label31.TabIndex = 8
		Me.Label31.Text = "Mask-Data:"
		 
		 
		Me.txtMaskdata.Location = New System.Drawing.Point(136, 156)
		Me.txtMaskdata.Margin = New System.Windows.Forms.Padding(4)
		Me.txtMaskdata.Name = "txtMaskdata"
		Me.txtMaskdata.Size = New System.Drawing.Size(314, 26)
		Me.txtMaskdata.TabIndex = 7
		Me.tipOne.SetToolTip(Me.txtMaskdata, "Enter Data in Hexadecimal." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E.g. Hex: AA.BB.11.22")
		 
		 
		Me.Label30.AutoSize = True
		Me.Label30.Location = New System.Drawing.Point(4, 22)
		Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(52, 20)
		Me.Label30.TabIndex = 6
		Me.Label30.Text = "Filter:"
		 
		 
		Me.Label29.AutoSize = True
		Me.Label29.Location = New System.Drawing.Point(4, 89)
		Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(52, 20)
		Me.Label29.TabIndex = 5
		Me.Label29.Text = "Bank:"
		 
		 
		Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbBank.FormattingEnabled = True
		Me.cmbBank.Location = New System.Drawing.Point(8, 116)
		Me.cmbBank.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbBank.Name = "cmbBank"
		Me.cmbBank.Size = New System.Drawing.Size(102, 28)
		Me.cmbBank.TabIndex = 4
		 
		 
		Me.cmbFilterNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFilterNo.FormattingEnabled = True
		Me.cmbFilterNo.Location = New System.Drawing.Point(8, 52)
		Me.cmbFilterNo.Margin = New System.Windows.Forms.Padding(4)
		Me.cmbFilterNo.Name = "cmbFilterNo"
		Me.cmbFilterNo.Size = New System.Drawing.Size(102, 28)
		Me.cmbFilterNo.TabIndex = 3
		 
		 
		Me.GroupBox12.Controls.Add(Me.rbTruncOff)
		Me.GroupBox12.Controls.Add(Me.rbTruncOn)
		Me.GroupBox12.Enabled = False
		Me.GroupBox12.Location = New System.Drawing.Point(341, 26)
		Me.GroupBox12.Margin = New System.Windows.Forms.Padding(4)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.Padding = New System.Windows.Forms.Padding(4)
		Me.GroupBox12.Size = New System.Drawing.Size(110, 125)
		Me.GroupBox12.TabIndex = 2
		Me.GroupBox12.TabStop = False
		Me.GroupBox12.Text = "Truncation"
		 
		 
		Me.rbTruncOff.AutoSize = True
		Me.rbTruncOff.Checked = True
		Me.rbTruncOff.Location = New System.Drawing.Point(9, 90)
		Me.rbTruncOff.Margin = New System.Windows.Forms.Padding(4)
		Me.rbTruncOff.Name = "rbTruncOff"
		Me.rbTruncOff.Size = New System.Drawing.Size(53, 24)
		Me.rbTruncOff.TabIndex = 1
		Me.rbTruncOff.TabStop = True
		Me.rbTruncOff.Text = "Off"
		Me.rbTruncOff.UseVisualStyleBackColor = True
		 
		 
		Me.rbTruncOn.AutoSize = True
		Me.rbTruncOn.Location = New System.Drawing.Point(9, 44)
		Me.rbTruncOn.Margin = New System.Windows.Forms.Padding(4)
		Me.rbTruncOn.Name = "rbTruncOn"
		Me.rbTruncOn.Size = New System.Drawing.Size(52, 24)
		Me.rbTruncOn.TabIndex = 0
		Me.rbTruncOn.TabStop = True
		Me.rbTruncOn.Text = "On"
		Me.rbTruncOn.UseVisualStyleBackColor = True
		 
		 
		Me.GroupBox11.Controls.Add(Me.rbOR)
		Me.GroupBox11.Controls.Add(Me.rbAND)
		Me.GroupBox11.Location = New System.Drawing.Point(246, 26)
		Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4)
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4)
		Me.GroupBox11.Size = New System.Drawing.Size(88, 125)
		Me.GroupBox11.TabIndex = 1
		Me.GroupBox11.TabStop = False
		Me.GroupBox11.Text = "Logic"
		 
		 
		Me.rbOR.AutoSize = True
		Me.rbOR.Checked = True
		Me.rbOR.Location = New System.Drawing.Point(9, 88)
		Me.rbOR.Margin = New System.Windows.Forms.Padding(4)
		Me.rbOR.Name = "rbOR"
		Me.rbOR.Size = New System.Drawing.Size(55, 24)
		Me.rbOR.TabIndex = 1
		Me.rbOR.TabStop = True
		Me.rbOR.Text = "OR"
		Me.rbOR.UseVisualStyleBackColor = True
		 
		 
		Me.rbAND.AutoSize = True
		Me.rbAND.Location = New System.Drawing.Point(9, 41)
		Me.rbAND.Margin = New System.Windows.Forms.Padding(4)
		Me.rbAND.Name = "rbAND"
		Me.rbAND.Size = New System.Drawing.Size(66, 24)
		Me.rbAND.TabIndex = 0
		Me.rbAND.TabStop = True
		Me.rbAND.Text = "AND"
		Me.rbAND.UseVisualStyleBackColor = True
		 
		 
		Me.GroupBox10.Controls.Add(Me.rbNegOff)
		Me.GroupBox10.Controls.Add(Me.rbNegOn)
		Me.GroupBox10.Location = New System.Drawing.Point(136, 26)
		Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4)
		Me.GroupBox10.Size = New System.Drawing.Size(102, 125)
		Me.GroupBox10.TabIndex = 0
		Me.GroupBox10.TabStop = False
		Me.GroupBox10.Text = "Negation"
		 
		 
		Me.rbNegOff.AutoSize = True
		Me.rbNegOff.Checked = True
		Me.rbNegOff.Location = New System.Drawing.Point(9, 85)
		Me.rbNegOff.Margin = New System.Windows.Forms.Padding(4)
		Me.rbNegOff.Name = "rbNegOff"
		Me.rbNegOff.Size = New System.Drawing.Size(53, 24)
		Me.rbNegOff.TabIndex = 1
		Me.rbNegOff.TabStop = True
		Me.rbNegOff.Text = "Off"
		Me.rbNegOff.UseVisualStyleBackColor = True
		 
		 
		Me.rbNegOn.AutoSize = True
		Me.rbNegOn.Location = New System.Drawing.Point(9, 39)
		Me.rbNegOn.Margin = New System.Windows.Forms.Padding(4)
		Me.rbNegOn.Name = "rbNegOn"
		Me.rbNegOn.Size = New System.Drawing.Size(52, 24)
		Me.rbNegOn.TabIndex = 0
		Me.rbNegOn.Text = "On"
		Me.rbNegOn.UseVisualStyleBackColor = True
		 
		 
		Me.GroupBox6.Controls.Add(Me.rbfiltermodeOFF)
		Me.GroupBox6.Controls.Add(Me.rbfiltermodeON)
		Me.GroupBox6.Enabled = False
		Me.GroupBox6.Location = New System.Drawing.Point(1125, 32)
		Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
		Me.GroupBox6.Size = New System.Drawing.Size(146, 191)
		Me.GroupBox6.TabIndex = 5
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Filter Mode -MF"
		 
		 
		Me.rbfiltermodeOFF.AutoSize = True
		Me.rbfiltermodeOFF.Location = New System.Drawing.Point(12, 98)
		Me.rbfiltermodeOFF.Margin = New System.Windows.Forms.Padding(4)
		Me.rbfiltermodeOFF.Name = "rbfiltermodeOFF"
		Me.rbfiltermodeOFF.Size = New System.Drawing.Size(87, 24)
		Me.rbfiltermodeOFF.TabIndex = 1
		Me.rbfiltermodeOFF.Text = "Disable"
		Me.rbfiltermodeOFF.UseVisualStyleBackColor = True
		 
		 
		Me.rbfiltermodeON.AutoSize = True
		Me.rbfiltermodeON.Checked = True
		Me.rbfiltermodeON.Location = New System.Drawing.Point(12, 59)
		End Sub
    End Class
