Partial Class fclsFormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 78)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 12)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Integral gain (%)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbGainIntg
        '
        Me.hsbGainIntg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbGainIntg.Location = New System.Drawing.Point(16, 90)
        Me.hsbGainIntg.Maximum = 520
        Me.hsbGainIntg.Name = "hsbGainIntg"
        Me.hsbGainIntg.Size = New System.Drawing.Size(293, 18)
        Me.hsbGainIntg.TabIndex = 9
        '
        'lblGainProp
        '
        Me.lblGainProp.BackColor = System.Drawing.Color.White
        Me.lblGainProp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGainProp.ForeColor = System.Drawing.Color.Black
        Me.lblGainProp.Location = New System.Drawing.Point(262, 18)
        Me.lblGainProp.Name = "lblGainProp"
        Me.lblGainProp.Size = New System.Drawing.Size(47, 18)
        Me.lblGainProp.TabIndex = 8
        Me.lblGainProp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(16, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Proportional gain (%)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbGainProp
        '
        Me.hsbGainProp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbGainProp.Location = New System.Drawing.Point(16, 36)
        Me.hsbGainProp.Maximum = 520
        Me.hsbGainProp.Name = "hsbGainProp"
        Me.hsbGainProp.Size = New System.Drawing.Size(293, 18)
        Me.hsbGainProp.TabIndex = 6
        '
        'gpbPwrOnDelay
        '
        Me.gpbPwrOnDelay.Controls.Add(Me.lblPwrOnDelay)
        Me.gpbPwrOnDelay.Controls.Add(Me.Label12)
        Me.gpbPwrOnDelay.Controls.Add(Me.hsbPwrOnDelay)
        Me.gpbPwrOnDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbPwrOnDelay.ForeColor = System.Drawing.Color.Navy
        Me.gpbPwrOnDelay.Location = New System.Drawing.Point(410, 49)
        Me.gpbPwrOnDelay.Name = "gpbPwrOnDelay"
        Me.gpbPwrOnDelay.Size = New System.Drawing.Size(325, 66)
        Me.gpbPwrOnDelay.TabIndex = 2
        Me.gpbPwrOnDelay.TabStop = False
        Me.gpbPwrOnDelay.Text = "Power On delay"
        '
        'lblPwrOnDelay
        '
        Me.lblPwrOnDelay.BackColor = System.Drawing.Color.White
        Me.lblPwrOnDelay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPwrOnDelay.ForeColor = System.Drawing.Color.Black
        Me.lblPwrOnDelay.Location = New System.Drawing.Point(262, 15)
        Me.lblPwrOnDelay.Name = "lblPwrOnDelay"
        Me.lblPwrOnDelay.Size = New System.Drawing.Size(47, 17)
        Me.lblPwrOnDelay.TabIndex = 8
        Me.lblPwrOnDelay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(16, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 12)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Power on delay (sec.)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbPwrOnDelay
        '
        Me.hsbPwrOnDelay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbPwrOnDelay.Location = New System.Drawing.Point(16, 33)
        Me.hsbPwrOnDelay.Maximum = 109
        Me.hsbPwrOnDelay.Minimum = 1
        Me.hsbPwrOnDelay.Name = "hsbPwrOnDelay"
        Me.hsbPwrOnDelay.Size = New System.Drawing.Size(293, 18)
        Me.hsbPwrOnDelay.TabIndex = 6
        Me.hsbPwrOnDelay.Value = 1
        '
        'gpbActuatorSU
        '
        Me.gpbActuatorSU.Controls.Add(Me.Label10)
        Me.gpbActuatorSU.Controls.Add(Me.lblAccel)
        Me.gpbActuatorSU.Controls.Add(Me.lblCurrentPeak)
        Me.gpbActuatorSU.Controls.Add(Me.lblSpdRet)
        Me.gpbActuatorSU.Controls.Add(Me.Label6)
        Me.gpbActuatorSU.Controls.Add(Me.lblSpdExt)
        Me.gpbActuatorSU.Controls.Add(Me.Label3)
        Me.gpbActuatorSU.Controls.Add(Me.hsbAccel)
        Me.gpbActuatorSU.Controls.Add(Me.hsbCurrentPeak)
        Me.gpbActuatorSU.Controls.Add(Me.hsbSpdRet)
        Me.gpbActuatorSU.Controls.Add(Me.hsbSpdExt)
        Me.gpbActuatorSU.Controls.Add(Me.Label7)
        Me.gpbActuatorSU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbActuatorSU.ForeColor = System.Drawing.Color.Navy
        Me.gpbActuatorSU.Location = New System.Drawing.Point(51, 211)
        Me.gpbActuatorSU.Name = "gpbActuatorSU"
        Me.gpbActuatorSU.Size = New System.Drawing.Size(325, 246)
        Me.gpbActuatorSU.TabIndex = 1
        Me.gpbActuatorSU.TabStop = False
        Me.gpbActuatorSU.Text = "Actuator setup"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(16, 198)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Acceleration time (sec.)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblAccel
        '
        Me.lblAccel.BackColor = System.Drawing.Color.White
        Me.lblAccel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAccel.ForeColor = System.Drawing.Color.Black
        Me.lblAccel.Location = New System.Drawing.Point(262, 192)
        Me.lblAccel.Name = "lblAccel"
        Me.lblAccel.Size = New System.Drawing.Size(47, 18)
        Me.lblAccel.TabIndex = 9
        Me.lblAccel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCurrentPeak
        '
        Me.lblCurrentPeak.BackColor = System.Drawing.Color.White
        Me.lblCurrentPeak.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentPeak.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentPeak.Location = New System.Drawing.Point(262, 138)
        Me.lblCurrentPeak.Name = "lblCurrentPeak"
        Me.lblCurrentPeak.Size = New System.Drawing.Size(47, 17)
        Me.lblCurrentPeak.TabIndex = 8
        Me.lblCurrentPeak.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpdRet
        '
        Me.lblSpdRet.BackColor = System.Drawing.Color.White
        Me.lblSpdRet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpdRet.ForeColor = System.Drawing.Color.Black
        Me.lblSpdRet.Location = New System.Drawing.Point(262, 78)
        Me.lblSpdRet.Name = "lblSpdRet"
        Me.lblSpdRet.Size = New System.Drawing.Size(47, 17)
        Me.lblSpdRet.TabIndex = 7
        Me.lblSpdRet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Rated motor current (amps.)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSpdExt
        '
        Me.lblSpdExt.BackColor = System.Drawing.Color.White
        Me.lblSpdExt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpdExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpdExt.ForeColor = System.Drawing.Color.Black
        Me.lblSpdExt.Location = New System.Drawing.Point(262, 24)
        Me.lblSpdExt.Name = "lblSpdExt"
        Me.lblSpdExt.Size = New System.Drawing.Size(47, 18)
        Me.lblSpdExt.TabIndex = 5
        Me.lblSpdExt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Extend speed (in./sec.)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbAccel
        '
        Me.hsbAccel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbAccel.Location = New System.Drawing.Point(16, 211)
        Me.hsbAccel.Maximum = 1009
        Me.hsbAccel.Name = "hsbAccel"
        Me.hsbAccel.Size = New System.Drawing.Size(293, 17)
        Me.hsbAccel.TabIndex = 3
        Me.hsbAccel.Value = 1
        '
        'hsbCurrentPeak
        '
        Me.hsbCurrentPeak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbCurrentPeak.Location = New System.Drawing.Point(16, 156)
        Me.hsbCurrentPeak.Maximum = 2056
        Me.hsbCurrentPeak.Name = "hsbCurrentPeak"
        Me.hsbCurrentPeak.Size = New System.Drawing.Size(293, 18)
        Me.hsbCurrentPeak.TabIndex = 2
        '
        'hsbSpdRet
        '
        Me.hsbSpdRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbSpdRet.Location = New System.Drawing.Point(16, 96)
        Me.hsbSpdRet.Maximum = 8200
        Me.hsbSpdRet.Minimum = 1
        Me.hsbSpdRet.Name = "hsbSpdRet"
        Me.hsbSpdRet.Size = New System.Drawing.Size(293, 18)
        Me.hsbSpdRet.TabIndex = 1
        Me.hsbSpdRet.Value = 1
        '
        'hsbSpdExt
        '
        Me.hsbSpdExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbSpdExt.Location = New System.Drawing.Point(16, 42)
        Me.hsbSpdExt.Maximum = 8200
        Me.hsbSpdExt.Minimum = 1
        Me.hsbSpdExt.Name = "hsbSpdExt"
        Me.hsbSpdExt.Size = New System.Drawing.Size(293, 18)
        Me.hsbSpdExt.TabIndex = 0
        Me.hsbSpdExt.Value = 1
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(16, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Retract speed (in./sec.)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'gpbValveSpec
        '
        Me.gpbValveSpec.Controls.Add(Me.txtLead)
        Me.gpbValveSpec.Controls.Add(Me.txtStroke)
        Me.gpbValveSpec.Controls.Add(Me.Label2)
        Me.gpbValveSpec.Controls.Add(Me.Label1)
        Me.gpbValveSpec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbValveSpec.ForeColor = System.Drawing.Color.Navy
        Me.gpbValveSpec.Location = New System.Drawing.Point(53, 49)
        Me.gpbValveSpec.Name = "gpbValveSpec"
        Me.gpbValveSpec.Size = New System.Drawing.Size(180, 138)
        Me.gpbValveSpec.TabIndex = 0
        Me.gpbValveSpec.TabStop = False
        Me.gpbValveSpec.Text = "Valve specifications"
        '
        'txtLead
        '
        Me.txtLead.BackColor = System.Drawing.Color.White
        Me.txtLead.Location = New System.Drawing.Point(48, 102)
        Me.txtLead.Name = "txtLead"
        Me.txtLead.Size = New System.Drawing.Size(84, 20)
        Me.txtLead.TabIndex = 3
        Me.txtLead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStroke
        '
        Me.txtStroke.BackColor = System.Drawing.Color.White
        Me.txtStroke.Location = New System.Drawing.Point(48, 48)
        Me.txtStroke.Name = "txtStroke"
        Me.txtStroke.Size = New System.Drawing.Size(84, 20)
        Me.txtStroke.TabIndex = 2
        Me.txtStroke.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(30, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Screw lead (in./rev.) :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(30, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Valve stroke (inches) :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpgHoming
        '
        Me.tpgHoming.BackColor = System.Drawing.Color.Silver
        Me.tpgHoming.Controls.Add(Me.gpbHomeOffset)
        Me.tpgHoming.Controls.Add(Me.gpbHomeDir)
        Me.tpgHoming.Controls.Add(Me.gpbLVDTSU)
        Me.tpgHoming.Controls.Add(Me.gpbHomeMode)
        Me.tpgHoming.Location = New System.Drawing.Point(4, 22)
        Me.tpgHoming.Name = "tpgHoming"
        Me.tpgHoming.Size = New System.Drawing.Size(786, 507)
        Me.tpgHoming.TabIndex = 1
        Me.tpgHoming.Text = "Homing Setup"
        '
        'gpbHomeOffset
        '
        Me.gpbHomeOffset.Controls.Add(Me.Label40)
        Me.gpbHomeOffset.Controls.Add(Me.chkResZero)
        Me.gpbHomeOffset.Controls.Add(Me.lblOffsetHome)
        Me.gpbHomeOffset.Controls.Add(Me.Label39)
        Me.gpbHomeOffset.Controls.Add(Me.hsbOffsetHome)
        Me.gpbHomeOffset.ForeColor = System.Drawing.Color.Navy
        Me.gpbHomeOffset.Location = New System.Drawing.Point(51, 126)
        Me.gpbHomeOffset.Name = "gpbHomeOffset"
        Me.gpbHomeOffset.Size = New System.Drawing.Size(325, 90)
        Me.gpbHomeOffset.TabIndex = 15
        Me.gpbHomeOffset.TabStop = False
        Me.gpbHomeOffset.Text = "Home offset"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(119, 48)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(87, 12)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = " - <0> +"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkResZero
        '
        Me.chkResZero.Checked = True
        Me.chkResZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkResZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkResZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkResZero.ForeColor = System.Drawing.Color.Black
        Me.chkResZero.Location = New System.Drawing.Point(67, 18)
        Me.chkResZero.Name = "chkResZero"
        Me.chkResZero.Size = New System.Drawing.Size(206, 18)
        Me.chkResZero.TabIndex = 12
        Me.chkResZero.Text = " Do not use resolver zero home offset"
        '
        'lblOffsetHome
        '
        Me.lblOffsetHome.BackColor = System.Drawing.Color.White
        Me.lblOffsetHome.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOffsetHome.ForeColor = System.Drawing.Color.Black
        Me.lblOffsetHome.Location = New System.Drawing.Point(250, 42)
        Me.lblOffsetHome.Name = "lblOffsetHome"
        Me.lblOffsetHome.Size = New System.Drawing.Size(56, 17)
        Me.lblOffsetHome.TabIndex = 11
        Me.lblOffsetHome.Text = "00.000"
        Me.lblOffsetHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(20, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 12)
        Me.Label39.TabIndex = 10
        Me.Label39.Text = "Home offset (in.)"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbOffsetHome
        '
        Me.hsbOffsetHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbOffsetHome.Location = New System.Drawing.Point(19, 60)
        Me.hsbOffsetHome.Maximum = 32776
        Me.hsbOffsetHome.Minimum = -32767
        Me.hsbOffsetHome.Name = "hsbOffsetHome"
        Me.hsbOffsetHome.Size = New System.Drawing.Size(287, 18)
        Me.hsbOffsetHome.TabIndex = 9
        '
        'gpbHomeDir
        '
        Me.gpbHomeDir.BackColor = System.Drawing.Color.Silver
        Me.gpbHomeDir.Controls.Add(Me.optHomeExt)
        Me.gpbHomeDir.Controls.Add(Me.optHomeRet)
        Me.gpbHomeDir.ForeColor = System.Drawing.Color.Navy
        Me.gpbHomeDir.Location = New System.Drawing.Point(51, 48)
        Me.gpbHomeDir.Name = "gpbHomeDir"
        Me.gpbHomeDir.Size = New System.Drawing.Size(325, 66)
        Me.gpbHomeDir.TabIndex = 14
        Me.gpbHomeDir.TabStop = False
        Me.gpbHomeDir.Text = "Home direction"
        '
        'optHomeExt
        '
        Me.optHomeExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optHomeExt.ForeColor = System.Drawing.Color.Black
        Me.optHomeExt.Location = New System.Drawing.Point(105, 41)
        Me.optHomeExt.Name = "optHomeExt"
        Me.optHomeExt.Size = New System.Drawing.Size(130, 18)
        Me.optHomeExt.TabIndex = 14
        Me.optHomeExt.Text = " Extend to home"
        '
        'optHomeRet
        '
        Me.optHomeRet.BackColor = System.Drawing.Color.Silver
        Me.optHomeRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optHomeRet.ForeColor = System.Drawing.Color.Black
        Me.optHomeRet.Location = New System.Drawing.Point(105, 16)
        Me.optHomeRet.Name = "optHomeRet"
        Me.optHomeRet.Size = New System.Drawing.Size(130, 19)
        Me.optHomeRet.TabIndex = 13
        Me.optHomeRet.Text = " Retract to home"
        Me.optHomeRet.UseVisualStyleBackColor = False
        '
        'gpbLVDTSU
        '
        Me.gpbLVDTSU.Controls.Add(Me.gpbSetReadPos)
        Me.gpbLVDTSU.Controls.Add(Me.btnReadLVDTExt)
        Me.gpbLVDTSU.Controls.Add(Me.btnReadLVDTRet)
        Me.gpbLVDTSU.Controls.Add(Me.Label42)
        Me.gpbLVDTSU.Controls.Add(Me.Label41)
        Me.gpbLVDTSU.ForeColor = System.Drawing.Color.Navy
        Me.gpbLVDTSU.Location = New System.Drawing.Point(410, 48)
        Me.gpbLVDTSU.Name = "gpbLVDTSU"
        Me.gpbLVDTSU.Size = New System.Drawing.Size(325, 410)
        Me.gpbLVDTSU.TabIndex = 13
        Me.gpbLVDTSU.TabStop = False
        Me.gpbLVDTSU.Text = "LVDT feedback input setup"
        '
        'gpbSetReadPos
        '
        Me.gpbSetReadPos.Controls.Add(Me.btnSendPosExt)
        Me.gpbSetReadPos.Controls.Add(Me.btnReadPosExt)
        Me.gpbSetReadPos.Controls.Add(Me.Label43)
        Me.gpbSetReadPos.Controls.Add(Me.lblPositionExt)
        Me.gpbSetReadPos.Controls.Add(Me.hsbPositionExt)
        Me.gpbSetReadPos.Controls.Add(Me.btnSendPosRet)
        Me.gpbSetReadPos.Controls.Add(Me.btnReadPosRet)
        Me.gpbSetReadPos.Controls.Add(Me.Label45)
        Me.gpbSetReadPos.Controls.Add(Me.lblPositionRet)
        Me.gpbSetReadPos.Controls.Add(Me.hsbPositionRet)
        Me.gpbSetReadPos.ForeColor = System.Drawing.Color.Navy
        Me.gpbSetReadPos.Location = New System.Drawing.Point(13, 174)
        Me.gpbSetReadPos.Name = "gpbSetReadPos"
        Me.gpbSetReadPos.Size = New System.Drawing.Size(300, 229)
        Me.gpbSetReadPos.TabIndex = 19
        Me.gpbSetReadPos.TabStop = False
        Me.gpbSetReadPos.Text = "Set/Read stored position directly"
        '
        'btnSendPosExt
        '
        Me.btnSendPosExt.BackColor = System.Drawing.Color.LightGray
        Me.btnSendPosExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendPosExt.ForeColor = System.Drawing.Color.Black
        Me.btnSendPosExt.Location = New System.Drawing.Point(180, 192)
        Me.btnSendPosExt.Name = "btnSendPosExt"
        Me.btnSendPosExt.Size = New System.Drawing.Size(80, 25)
        Me.btnSendPosExt.TabIndex = 28
        Me.btnSendPosExt.Text = "Download"
        Me.btnSendPosExt.UseVisualStyleBackColor = False
        '
        'btnReadPosExt
        '
        Me.btnReadPosExt.BackColor = System.Drawing.Color.LightGray
        Me.btnReadPosExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadPosExt.ForeColor = System.Drawing.Color.Black
        Me.btnReadPosExt.Location = New System.Drawing.Point(53, 192)
        Me.btnReadPosExt.Name = "btnReadPosExt"
        Me.btnReadPosExt.Size = New System.Drawing.Size(80, 25)
        Me.btnReadPosExt.TabIndex = 27
        Me.btnReadPosExt.Text = "Upload"
        Me.btnReadPosExt.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(10, 144)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(137, 12)
        Me.Label43.TabIndex = 26
        Me.Label43.Text = "Set extend position (HEX)"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblPositionExt
        '
        Me.lblPositionExt.BackColor = System.Drawing.Color.White
        Me.lblPositionExt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPositionExt.ForeColor = System.Drawing.Color.Black
        Me.lblPositionExt.Location = New System.Drawing.Point(240, 138)
        Me.lblPositionExt.Name = "lblPositionExt"
        Me.lblPositionExt.Size = New System.Drawing.Size(47, 17)
        Me.lblPositionExt.TabIndex = 25
        Me.lblPositionExt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'hsbPositionExt
        '
        Me.hsbPositionExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbPositionExt.Location = New System.Drawing.Point(13, 156)
        Me.hsbPositionExt.Maximum = 4104
        Me.hsbPositionExt.Name = "hsbPositionExt"
        Me.hsbPositionExt.Size = New System.Drawing.Size(274, 18)
        Me.hsbPositionExt.TabIndex = 24
        '
        'btnSendPosRet
        '
        Me.btnSendPosRet.BackColor = System.Drawing.Color.LightGray
        Me.btnSendPosRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendPosRet.ForeColor = System.Drawing.Color.Black
        Me.btnSendPosRet.Location = New System.Drawing.Point(180, 90)
        Me.btnSendPosRet.Name = "btnSendPosRet"
        Me.btnSendPosRet.Size = New System.Drawing.Size(80, 24)
        Me.btnSendPosRet.TabIndex = 23
        Me.btnSendPosRet.Text = "Download"
        Me.btnSendPosRet.UseVisualStyleBackColor = False
        '
        'btnReadPosRet
        '
        Me.btnReadPosRet.BackColor = System.Drawing.Color.LightGray
        Me.btnReadPosRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadPosRet.ForeColor = System.Drawing.Color.Black
        Me.btnReadPosRet.Location = New System.Drawing.Point(53, 90)
        Me.btnReadPosRet.Name = "btnReadPosRet"
        Me.btnReadPosRet.Size = New System.Drawing.Size(80, 24)
        Me.btnReadPosRet.TabIndex = 22
        Me.btnReadPosRet.Text = "Upload"
        Me.btnReadPosRet.UseVisualStyleBackColor = False
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(10, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(130, 12)
        Me.Label45.TabIndex = 21
        Me.Label45.Text = "Set retract position (HEX)"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblPositionRet
        '
        Me.lblPositionRet.BackColor = System.Drawing.Color.White
        Me.lblPositionRet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPositionRet.ForeColor = System.Drawing.Color.Black
        Me.lblPositionRet.Location = New System.Drawing.Point(240, 36)
        Me.lblPositionRet.Name = "lblPositionRet"
        Me.lblPositionRet.Size = New System.Drawing.Size(47, 18)
        Me.lblPositionRet.TabIndex = 20
        Me.lblPositionRet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'hsbPositionRet
        '
        Me.hsbPositionRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbPositionRet.Location = New System.Drawing.Point(13, 54)
        Me.hsbPositionRet.Maximum = 4104
        Me.hsbPositionRet.Name = "hsbPositionRet"
        Me.hsbPositionRet.Size = New System.Drawing.Size(274, 18)
        Me.hsbPositionRet.TabIndex = 19
        '
        'btnReadLVDTExt
        '
        Me.btnReadLVDTExt.BackColor = System.Drawing.Color.LightGray
        Me.btnReadLVDTExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadLVDTExt.ForeColor = System.Drawing.Color.Black
        Me.btnReadLVDTExt.Location = New System.Drawing.Point(107, 127)
        Me.btnReadLVDTExt.Name = "btnReadLVDTExt"
        Me.btnReadLVDTExt.Size = New System.Drawing.Size(120, 24)
        Me.btnReadLVDTExt.TabIndex = 10
        Me.btnReadLVDTExt.Text = "Read Extend"
        Me.btnReadLVDTExt.UseVisualStyleBackColor = False
        '
        'btnReadLVDTRet
        '
        Me.btnReadLVDTRet.BackColor = System.Drawing.Color.LightGray
        Me.btnReadLVDTRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadLVDTRet.ForeColor = System.Drawing.Color.Black
        Me.btnReadLVDTRet.Location = New System.Drawing.Point(107, 54)
        Me.btnReadLVDTRet.Name = "btnReadLVDTRet"
        Me.btnReadLVDTRet.Size = New System.Drawing.Size(120, 24)
        Me.btnReadLVDTRet.TabIndex = 9
        Me.btnReadLVDTRet.Text = "Read Retract"
        Me.btnReadLVDTRet.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(13, 96)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(300, 12)
        Me.Label42.TabIndex = 8
        Me.Label42.Text = "Read LVDT input and store as maximum EXTEND position."
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(13, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(307, 12)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "Read LVDT input and store as maximum RETRACT position."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbHomeMode
        '
        Me.gpbHomeMode.Controls.Add(Me.optUseLVDT)
        Me.gpbHomeMode.Controls.Add(Me.optHomeLVDT)
        Me.gpbHomeMode.Controls.Add(Me.optHomeStallLimit)
        Me.gpbHomeMode.Controls.Add(Me.optHomeStall)
        Me.gpbHomeMode.Controls.Add(Me.optHomeLimit)
        Me.gpbHomeMode.Controls.Add(Me.Label34)
        Me.gpbHomeMode.Controls.Add(Me.lblSpdHome)
        Me.gpbHomeMode.Controls.Add(Me.lblCurrentHome)
        Me.gpbHomeMode.Controls.Add(Me.Label38)
        Me.gpbHomeMode.Controls.Add(Me.hsbSpdHome)
        Me.gpbHomeMode.Controls.Add(Me.hsbCurrentHome)
        Me.gpbHomeMode.ForeColor = System.Drawing.Color.Navy
        Me.gpbHomeMode.Location = New System.Drawing.Point(51, 229)
        Me.gpbHomeMode.Name = "gpbHomeMode"
        Me.gpbHomeMode.Size = New System.Drawing.Size(325, 229)
        Me.gpbHomeMode.TabIndex = 12
        Me.gpbHomeMode.TabStop = False
        Me.gpbHomeMode.Text = "Homing mode"
        '
        'optUseLVDT
        '
        Me.optUseLVDT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optUseLVDT.ForeColor = System.Drawing.Color.Black
        Me.optUseLVDT.Location = New System.Drawing.Point(83, 114)
        Me.optUseLVDT.Name = "optUseLVDT"
        Me.optUseLVDT.Size = New System.Drawing.Size(174, 19)
        Me.optUseLVDT.TabIndex = 15
        Me.optUseLVDT.Text = " Use LVDT for position"
        '
        'optHomeLVDT
        '
        Me.optHomeLVDT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optHomeLVDT.ForeColor = System.Drawing.Color.Black
        Me.optHomeLVDT.Location = New System.Drawing.Point(83, 90)
        Me.optHomeLVDT.Name = "optHomeLVDT"
        Me.optHomeLVDT.Size = New System.Drawing.Size(174, 18)
        Me.optHomeLVDT.TabIndex = 14
        Me.optHomeLVDT.Text = " Home using LVDT feedback"
        '
        'optHomeStallLimit
        '
        Me.optHomeStallLimit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optHomeStallLimit.ForeColor = System.Drawing.Color.Black
        Me.optHomeStallLimit.Location = New System.Drawing.Point(83, 66)
        Me.optHomeStallLimit.Name = "optHomeStallLimit"
        Me.optHomeStallLimit.Size = New System.Drawing.Size(174, 18)
        Me.optHomeStallLimit.TabIndex = 13
        Me.optHomeStallLimit.Text = " Home to stall w/limit switch"
        '
        'optHomeStall
        '
        Me.optHomeStall.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optHomeStall.ForeColor = System.Drawing.Color.Black
        Me.optHomeStall.Location = New System.Drawing.Point(83, 42)
        Me.optHomeStall.Name = "optHomeStall"
        Me.optHomeStall.Size = New System.Drawing.Size(174, 18)
        Me.optHomeStall.TabIndex = 12
        Me.optHomeStall.Text = " Home to stall"
        '
        'optHomeLimit
        '
        Me.optHomeLimit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optHomeLimit.ForeColor = System.Drawing.Color.Black
        Me.optHomeLimit.Location = New System.Drawing.Point(83, 18)
        Me.optHomeLimit.Name = "optHomeLimit"
        Me.optHomeLimit.Size = New System.Drawing.Size(174, 18)
        Me.optHomeLimit.TabIndex = 11
        Me.optHomeLimit.Text = " Home to limit switch"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(16, 192)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(126, 13)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "Home speed (in./sec.)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSpdHome
        '
        Me.lblSpdHome.BackColor = System.Drawing.Color.White
        Me.lblSpdHome.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpdHome.ForeColor = System.Drawing.Color.Black
        Me.lblSpdHome.Location = New System.Drawing.Point(262, 186)
        Me.lblSpdHome.Name = "lblSpdHome"
        Me.lblSpdHome.Size = New System.Drawing.Size(47, 18)
        Me.lblSpdHome.TabIndex = 9
        Me.lblSpdHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCurrentHome
        '
        Me.lblCurrentHome.BackColor = System.Drawing.Color.White
        Me.lblCurrentHome.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentHome.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentHome.Location = New System.Drawing.Point(262, 138)
        Me.lblCurrentHome.Name = "lblCurrentHome"
        Me.lblCurrentHome.Size = New System.Drawing.Size(47, 17)
        Me.lblCurrentHome.TabIndex = 8
        Me.lblCurrentHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(16, 144)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(146, 12)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "Home current (amps.)"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbSpdHome
        '
        Me.hsbSpdHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbSpdHome.Location = New System.Drawing.Point(16, 205)
        Me.hsbSpdHome.Maximum = 2056
        Me.hsbSpdHome.Minimum = 1
        Me.hsbSpdHome.Name = "hsbSpdHome"
        Me.hsbSpdHome.Size = New System.Drawing.Size(293, 18)
        Me.hsbSpdHome.TabIndex = 3
        Me.hsbSpdHome.Value = 1
        '
        'hsbCurrentHome
        '
        Me.hsbCurrentHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbCurrentHome.Location = New System.Drawing.Point(16, 156)
        Me.hsbCurrentHome.Maximum = 2056
        Me.hsbCurrentHome.Name = "hsbCurrentHome"
        Me.hsbCurrentHome.Size = New System.Drawing.Size(293, 18)
        Me.hsbCurrentHome.TabIndex = 2
        '
        'tpgCommand
        '
        Me.tpgCommand.BackColor = System.Drawing.Color.Silver
        Me.tpgCommand.Controls.Add(Me.gpbEmgPosition)
        Me.tpgCommand.Controls.Add(Me.gpbCommandLoss)
        Me.tpgCommand.Controls.Add(Me.gpbValveSeat)
        Me.tpgCommand.Controls.Add(Me.gpbCommandSource)
        Me.tpgCommand.Controls.Add(Me.gpbCommandDir)
        Me.tpgCommand.Location = New System.Drawing.Point(4, 22)
        Me.tpgCommand.Name = "tpgCommand"
        Me.tpgCommand.Size = New System.Drawing.Size(786, 507)
        Me.tpgCommand.TabIndex = 2
        Me.tpgCommand.Text = "Command Setup"
        '
        'gpbEmgPosition
        '
        Me.gpbEmgPosition.Controls.Add(Me.lblPositionEmg)
        Me.gpbEmgPosition.Controls.Add(Me.Label63)
        Me.gpbEmgPosition.Controls.Add(Me.hsbPositionEmg)
        Me.gpbEmgPosition.ForeColor = System.Drawing.Color.Navy
        Me.gpbEmgPosition.Location = New System.Drawing.Point(410, 175)
        Me.gpbEmgPosition.Name = "gpbEmgPosition"
        Me.gpbEmgPosition.Size = New System.Drawing.Size(325, 73)
        Me.gpbEmgPosition.TabIndex = 20
        Me.gpbEmgPosition.TabStop = False
        Me.gpbEmgPosition.Text = "Emergency input target position"
        '
        'lblPositionEmg
        '
        Me.lblPositionEmg.BackColor = System.Drawing.Color.White
        Me.lblPositionEmg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPositionEmg.ForeColor = System.Drawing.Color.Black
        Me.lblPositionEmg.Location = New System.Drawing.Point(262, 18)
        Me.lblPositionEmg.Name = "lblPositionEmg"
        Me.lblPositionEmg.Size = New System.Drawing.Size(47, 18)
        Me.lblPositionEmg.TabIndex = 14
        Me.lblPositionEmg.Text = "00.000"
        Me.lblPositionEmg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(16, 24)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(134, 12)
        Me.Label63.TabIndex = 13
        Me.Label63.Text = "Emergency setpoint (in.)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbPositionEmg
        '
        Me.hsbPositionEmg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbPositionEmg.LargeChange = 5
        Me.hsbPositionEmg.Location = New System.Drawing.Point(16, 36)
        Me.hsbPositionEmg.Maximum = 32776
        Me.hsbPositionEmg.Minimum = 819
        Me.hsbPositionEmg.Name = "hsbPositionEmg"
        Me.hsbPositionEmg.Size = New System.Drawing.Size(293, 18)
        Me.hsbPositionEmg.TabIndex = 12
        Me.hsbPositionEmg.Value = 819
        '
        'gpbCommandLoss
        '
        Me.gpbCommandLoss.Controls.Add(Me.optFailDisengage)
        Me.gpbCommandLoss.Controls.Add(Me.optFailHold)
        Me.gpbCommandLoss.Controls.Add(Me.optFailRet)
        Me.gpbCommandLoss.Controls.Add(Me.optFailExt)
        Me.gpbCommandLoss.Controls.Add(Me.lblSpdMoveLOR)
        Me.gpbCommandLoss.Controls.Add(Me.Label62)
        Me.gpbCommandLoss.Controls.Add(Me.hsbSpdMoveLOR)
        Me.gpbCommandLoss.ForeColor = System.Drawing.Color.Navy
        Me.gpbCommandLoss.Location = New System.Drawing.Point(410, 49)
        Me.gpbCommandLoss.Name = "gpbCommandLoss"
        Me.gpbCommandLoss.Size = New System.Drawing.Size(325, 120)
        Me.gpbCommandLoss.TabIndex = 19
        Me.gpbCommandLoss.TabStop = False
        Me.gpbCommandLoss.Text = "Loss of command - Fail position"
        '
        'optFailDisengage
        '
        Me.optFailDisengage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optFailDisengage.ForeColor = System.Drawing.Color.Black
        Me.optFailDisengage.Location = New System.Drawing.Point(186, 48)
        Me.optFailDisengage.Name = "optFailDisengage"
        Me.optFailDisengage.Size = New System.Drawing.Size(114, 18)
        Me.optFailDisengage.TabIndex = 19
        Me.optFailDisengage.Text = " Disengage"
        '
        'optFailHold
        '
        Me.optFailHold.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optFailHold.ForeColor = System.Drawing.Color.Black
        Me.optFailHold.Location = New System.Drawing.Point(186, 24)
        Me.optFailHold.Name = "optFailHold"
        Me.optFailHold.Size = New System.Drawing.Size(114, 18)
        Me.optFailHold.TabIndex = 18
        Me.optFailHold.Text = " Hold position"
        '
        'optFailRet
        '
        Me.optFailRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optFailRet.ForeColor = System.Drawing.Color.Black
        Me.optFailRet.Location = New System.Drawing.Point(55, 48)
        Me.optFailRet.Name = "optFailRet"
        Me.optFailRet.Size = New System.Drawing.Size(114, 18)
        Me.optFailRet.TabIndex = 17
        Me.optFailRet.Text = " Full retract"
        '
        'optFailExt
        '
        Me.optFailExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optFailExt.ForeColor = System.Drawing.Color.Black
        Me.optFailExt.Location = New System.Drawing.Point(55, 24)
        Me.optFailExt.Name = "optFailExt"
        Me.optFailExt.Size = New System.Drawing.Size(114, 18)
        Me.optFailExt.TabIndex = 16
        Me.optFailExt.Text = " Full extend"
        '
        'lblSpdMoveLOR
        '
        Me.lblSpdMoveLOR.BackColor = System.Drawing.Color.White
        Me.lblSpdMoveLOR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpdMoveLOR.ForeColor = System.Drawing.Color.Black
        Me.lblSpdMoveLOR.Location = New System.Drawing.Point(262, 72)
        Me.lblSpdMoveLOR.Name = "lblSpdMoveLOR"
        Me.lblSpdMoveLOR.Size = New System.Drawing.Size(47, 17)
        Me.lblSpdMoveLOR.TabIndex = 11
        Me.lblSpdMoveLOR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(16, 78)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(113, 12)
        Me.Label62.TabIndex = 10
        Me.Label62.Text = "Move speed (in./sec.)"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbSpdMoveLOR
        '
        Me.hsbSpdMoveLOR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbSpdMoveLOR.Location = New System.Drawing.Point(16, 90)
        Me.hsbSpdMoveLOR.Maximum = 2056
        Me.hsbSpdMoveLOR.Minimum = 1
        Me.hsbSpdMoveLOR.Name = "hsbSpdMoveLOR"
        Me.hsbSpdMoveLOR.Size = New System.Drawing.Size(293, 18)
        Me.hsbSpdMoveLOR.TabIndex = 9
        Me.hsbSpdMoveLOR.Value = 1
        '
        'gpbValveSeat
        '
        Me.gpbValveSeat.Controls.Add(Me.lblCurrentSeat)
        Me.gpbValveSeat.Controls.Add(Me.Label59)
        Me.gpbValveSeat.Controls.Add(Me.hsbCurrentSeat)
        Me.gpbValveSeat.Controls.Add(Me.lblCutoffLT)
        Me.gpbValveSeat.Controls.Add(Me.lblIdCutoffLT)
        Me.gpbValveSeat.Controls.Add(Me.hsbCutoffLT)
        Me.gpbValveSeat.Controls.Add(Me.chkTorque)
        Me.gpbValveSeat.Controls.Add(Me.lblCutoffUT)
        Me.gpbValveSeat.Controls.Add(Me.lblIdCutoffUT)
        Me.gpbValveSeat.Controls.Add(Me.hsbCutoffUT)
        Me.gpbValveSeat.ForeColor = System.Drawing.Color.Navy
        Me.gpbValveSeat.Location = New System.Drawing.Point(410, 259)
        Me.gpbValveSeat.Name = "gpbValveSeat"
        Me.gpbValveSeat.Size = New System.Drawing.Size(325, 198)
        Me.gpbValveSeat.TabIndex = 18
        Me.gpbValveSeat.TabStop = False
        Me.gpbValveSeat.Text = "Valve seating"
        '
        'lblCurrentSeat
        '
        Me.lblCurrentSeat.BackColor = System.Drawing.Color.White
        Me.lblCurrentSeat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentSeat.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentSeat.Location = New System.Drawing.Point(262, 150)
        Me.lblCurrentSeat.Name = "lblCurrentSeat"
        Me.lblCurrentSeat.Size = New System.Drawing.Size(47, 17)
        Me.lblCurrentSeat.TabIndex = 18
        Me.lblCurrentSeat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(16, 156)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(173, 12)
        Me.Label59.TabIndex = 17
        Me.Label59.Text = "Seating foldback current (amps.)"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbCurrentSeat
        '
        Me.hsbCurrentSeat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbCurrentSeat.Location = New System.Drawing.Point(16, 168)
        Me.hsbCurrentSeat.Maximum = 2056
        Me.hsbCurrentSeat.Name = "hsbCurrentSeat"
        Me.hsbCurrentSeat.Size = New System.Drawing.Size(293, 18)
        Me.hsbCurrentSeat.TabIndex = 16
        Me.hsbCurrentSeat.Value = 10
        '
        'lblCutoffLT
        '
        Me.lblCutoffLT.BackColor = System.Drawing.Color.White
        Me.lblCutoffLT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCutoffLT.ForeColor = System.Drawing.Color.Black
        Me.lblCutoffLT.Location = New System.Drawing.Point(262, 102)
        Me.lblCutoffLT.Name = "lblCutoffLT"
        Me.lblCutoffLT.Size = New System.Drawing.Size(47, 18)
        Me.lblCutoffLT.TabIndex = 15
        Me.lblCutoffLT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIdCutoffLT
        '
        Me.lblIdCutoffLT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdCutoffLT.ForeColor = System.Drawing.Color.Black
        Me.lblIdCutoffLT.Location = New System.Drawing.Point(16, 108)
        Me.lblIdCutoffLT.Name = "lblIdCutoffLT"
        Me.lblIdCutoffLT.Size = New System.Drawing.Size(146, 12)
        Me.lblIdCutoffLT.TabIndex = 14
        Me.lblIdCutoffLT.Text = "Lower travel cutoff (mA)"
        Me.lblIdCutoffLT.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbCutoffLT
        '
        Me.hsbCutoffLT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbCutoffLT.Location = New System.Drawing.Point(16, 120)
        Me.hsbCutoffLT.Maximum = 2056
        Me.hsbCutoffLT.Name = "hsbCutoffLT"
        Me.hsbCutoffLT.Size = New System.Drawing.Size(293, 18)
        Me.hsbCutoffLT.TabIndex = 13
        Me.hsbCutoffLT.Value = 819
        '
        'chkTorque
        '
        Me.chkTorque.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTorque.ForeColor = System.Drawing.Color.Black
        Me.chkTorque.Location = New System.Drawing.Point(40, 24)
        Me.chkTorque.Name = "chkTorque"
        Me.chkTorque.Size = New System.Drawing.Size(257, 18)
        Me.chkTorque.TabIndex = 12
        Me.chkTorque.Text = " Use torque mode if travel cutoffs are exceeded"
        '
        'lblCutoffUT
        '
        Me.lblCutoffUT.BackColor = System.Drawing.Color.White
        Me.lblCutoffUT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCutoffUT.ForeColor = System.Drawing.Color.Black
        Me.lblCutoffUT.Location = New System.Drawing.Point(262, 54)
        Me.lblCutoffUT.Name = "lblCutoffUT"
        Me.lblCutoffUT.Size = New System.Drawing.Size(47, 17)
        Me.lblCutoffUT.TabIndex = 11
        Me.lblCutoffUT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIdCutoffUT
        '
        Me.lblIdCutoffUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdCutoffUT.ForeColor = System.Drawing.Color.Black
        Me.lblIdCutoffUT.Location = New System.Drawing.Point(16, 60)
        Me.lblIdCutoffUT.Name = "lblIdCutoffUT"
        Me.lblIdCutoffUT.Size = New System.Drawing.Size(153, 12)
        Me.lblIdCutoffUT.TabIndex = 10
        Me.lblIdCutoffUT.Text = "Upper travel cutoff (mA)"
        Me.lblIdCutoffUT.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbCutoffUT
        '
        Me.hsbCutoffUT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbCutoffUT.Location = New System.Drawing.Point(16, 72)
        Me.hsbCutoffUT.Maximum = 4105
        Me.hsbCutoffUT.Minimum = 2048
        Me.hsbCutoffUT.Name = "hsbCutoffUT"
        Me.hsbCutoffUT.Size = New System.Drawing.Size(293, 18)
        Me.hsbCutoffUT.TabIndex = 9
        Me.hsbCutoffUT.Value = 2048
        '
        'gpbCommandSource
        '
        Me.gpbCommandSource.Controls.Add(Me.Label51)
        Me.gpbCommandSource.Controls.Add(Me.optFollow10v)
        Me.gpbCommandSource.Controls.Add(Me.optFollow420)
        Me.gpbCommandSource.Controls.Add(Me.btnSendRefSource)
        Me.gpbCommandSource.Controls.Add(Me.btnReadRefSource)
        Me.gpbCommandSource.Controls.Add(Me.lblPositionSer)
        Me.gpbCommandSource.Controls.Add(Me.Label53)
        Me.gpbCommandSource.Controls.Add(Me.hsbPositionSer)
        Me.gpbCommandSource.ForeColor = System.Drawing.Color.Navy
        Me.gpbCommandSource.Location = New System.Drawing.Point(53, 175)
        Me.gpbCommandSource.Name = "gpbCommandSource"
        Me.gpbCommandSource.Size = New System.Drawing.Size(325, 282)
        Me.gpbCommandSource.TabIndex = 17
        Me.gpbCommandSource.TabStop = False
        Me.gpbCommandSource.Text = "Command source"
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.Navy
        Me.Label51.Location = New System.Drawing.Point(16, 120)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(293, 18)
        Me.Label51.TabIndex = 18
        Me.Label51.Text = "_________ Direct serial command position __________"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optFollow10v
        '
        Me.optFollow10v.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optFollow10v.ForeColor = System.Drawing.Color.Black
        Me.optFollow10v.Location = New System.Drawing.Point(76, 72)
        Me.optFollow10v.Name = "optFollow10v"
        Me.optFollow10v.Size = New System.Drawing.Size(211, 18)
        Me.optFollow10v.TabIndex = 17
        Me.optFollow10v.Text = " Follow external +10v to -10v"
        '
        'optFollow420
        '
        Me.optFollow420.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub

End Class
