Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        '
        'lblOutput5
        '
        Me.lblOutput5.Text = "(5) (not assigned)"
        Me.lblOutput5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput4
        '
        Me.lblOutput4.BackColor = System.Drawing.Color.Black
        Me.lblOutput4.ForeColor = System.Drawing.Color.White
        Me.lblOutput4.Location = New System.Drawing.Point(579, 273)
        Me.lblOutput4.Name = "lblOutput4"
        Me.lblOutput4.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput4.TabIndex = 49
        Me.lblOutput4.Text = "(4) DO-2 TB2-4"
        Me.lblOutput4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput3
        '
        Me.lblOutput3.BackColor = System.Drawing.Color.Black
        Me.lblOutput3.ForeColor = System.Drawing.Color.White
        Me.lblOutput3.Location = New System.Drawing.Point(579, 261)
        Me.lblOutput3.Name = "lblOutput3"
        Me.lblOutput3.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput3.TabIndex = 48
        Me.lblOutput3.Text = "(3) (Int)Power transistors enabled"
        Me.lblOutput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput2
        '
        Me.lblOutput2.BackColor = System.Drawing.Color.Black
        Me.lblOutput2.ForeColor = System.Drawing.Color.White
        Me.lblOutput2.Location = New System.Drawing.Point(579, 250)
        Me.lblOutput2.Name = "lblOutput2"
        Me.lblOutput2.Size = New System.Drawing.Size(194, 11)
        Me.lblOutput2.TabIndex = 47
        Me.lblOutput2.Text = "(2) TB3-4 Current limit"
        Me.lblOutput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput1
        '
        Me.lblOutput1.BackColor = System.Drawing.Color.Black
        Me.lblOutput1.ForeColor = System.Drawing.Color.White
        Me.lblOutput1.Location = New System.Drawing.Point(579, 238)
        Me.lblOutput1.Name = "lblOutput1"
        Me.lblOutput1.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput1.TabIndex = 46
        Me.lblOutput1.Text = "(1) DO-3A Firmware generated fault"
        Me.lblOutput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput0
        '
        Me.lblOutput0.BackColor = System.Drawing.Color.Black
        Me.lblOutput0.ForeColor = System.Drawing.Color.White
        Me.lblOutput0.Location = New System.Drawing.Point(579, 225)
        Me.lblOutput0.Name = "lblOutput0"
        Me.lblOutput0.Size = New System.Drawing.Size(194, 13)
        Me.lblOutput0.TabIndex = 45
        Me.lblOutput0.Text = "(0) DO-1 TB2-5"
        Me.lblOutput0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput15
        '
        Me.lblInput15.BackColor = System.Drawing.Color.Black
        Me.lblInput15.ForeColor = System.Drawing.Color.White
        Me.lblInput15.Location = New System.Drawing.Point(300, 406)
        Me.lblInput15.Name = "lblInput15"
        Me.lblInput15.Size = New System.Drawing.Size(187, 12)
        Me.lblInput15.TabIndex = 44
        Me.lblInput15.Text = "(15) (not assigned)"
        Me.lblInput15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput14
        '
        Me.lblInput14.BackColor = System.Drawing.Color.Black
        Me.lblInput14.ForeColor = System.Drawing.Color.White
        Me.lblInput14.Location = New System.Drawing.Point(300, 394)
        Me.lblInput14.Name = "lblInput14"
        Me.lblInput14.Size = New System.Drawing.Size(187, 12)
        Me.lblInput14.TabIndex = 43
        Me.lblInput14.Text = "(14) (not assigned)"
        Me.lblInput14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput13
        '
        Me.lblInput13.BackColor = System.Drawing.Color.Black
        Me.lblInput13.ForeColor = System.Drawing.Color.White
        Me.lblInput13.Location = New System.Drawing.Point(300, 381)
        Me.lblInput13.Name = "lblInput13"
        Me.lblInput13.Size = New System.Drawing.Size(187, 13)
        Me.lblInput13.TabIndex = 42
        Me.lblInput13.Text = "(13) (not assigned)"
        Me.lblInput13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput12
        '
        Me.lblInput12.BackColor = System.Drawing.Color.Black
        Me.lblInput12.ForeColor = System.Drawing.Color.White
        Me.lblInput12.Location = New System.Drawing.Point(300, 369)
        Me.lblInput12.Name = "lblInput12"
        Me.lblInput12.Size = New System.Drawing.Size(187, 12)
        Me.lblInput12.TabIndex = 41
        Me.lblInput12.Text = "(12) (not assigned)"
        Me.lblInput12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput11
        '
        Me.lblInput11.BackColor = System.Drawing.Color.Black
        Me.lblInput11.ForeColor = System.Drawing.Color.White
        Me.lblInput11.Location = New System.Drawing.Point(300, 357)
        Me.lblInput11.Name = "lblInput11"
        Me.lblInput11.Size = New System.Drawing.Size(187, 12)
        Me.lblInput11.TabIndex = 40
        Me.lblInput11.Text = "(11) (not assigned)"
        Me.lblInput11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput10
        '
        Me.lblInput10.BackColor = System.Drawing.Color.Black
        Me.lblInput10.ForeColor = System.Drawing.Color.White
        Me.lblInput10.Location = New System.Drawing.Point(300, 346)
        Me.lblInput10.Name = "lblInput10"
        Me.lblInput10.Size = New System.Drawing.Size(187, 11)
        Me.lblInput10.TabIndex = 39
        Me.lblInput10.Text = "(10) (not assigned)"
        Me.lblInput10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput9
        '
        Me.lblInput9.BackColor = System.Drawing.Color.Black
        Me.lblInput9.ForeColor = System.Drawing.Color.White
        Me.lblInput9.Location = New System.Drawing.Point(300, 334)
        Me.lblInput9.Name = "lblInput9"
        Me.lblInput9.Size = New System.Drawing.Size(187, 12)
        Me.lblInput9.TabIndex = 38
        Me.lblInput9.Text = "(9) (not assigned)"
        Me.lblInput9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput8
        '
        Me.lblInput8.BackColor = System.Drawing.Color.Black
        Me.lblInput8.ForeColor = System.Drawing.Color.White
        Me.lblInput8.Location = New System.Drawing.Point(300, 322)
        Me.lblInput8.Name = "lblInput8"
        Me.lblInput8.Size = New System.Drawing.Size(187, 12)
        Me.lblInput8.TabIndex = 37
        Me.lblInput8.Text = "(8) (not assigned)"
        Me.lblInput8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput7
        '
        Me.lblInput7.BackColor = System.Drawing.Color.Black
        Me.lblInput7.ForeColor = System.Drawing.Color.White
        Me.lblInput7.Location = New System.Drawing.Point(300, 309)
        Me.lblInput7.Name = "lblInput7"
        Me.lblInput7.Size = New System.Drawing.Size(187, 13)
        Me.lblInput7.TabIndex = 36
        Me.lblInput7.Text = "(7) (not assigned)"
        Me.lblInput7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput6
        '
        Me.lblInput6.BackColor = System.Drawing.Color.Black
        Me.lblInput6.ForeColor = System.Drawing.Color.White
        Me.lblInput6.Location = New System.Drawing.Point(300, 297)
        Me.lblInput6.Name = "lblInput6"
        Me.lblInput6.Size = New System.Drawing.Size(187, 12)
        Me.lblInput6.TabIndex = 35
        Me.lblInput6.Text = "(6) (not assigned)"
        Me.lblInput6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput5
        '
        Me.lblInput5.BackColor = System.Drawing.Color.Black
        Me.lblInput5.ForeColor = System.Drawing.Color.White
        Me.lblInput5.Location = New System.Drawing.Point(300, 285)
        Me.lblInput5.Name = "lblInput5"
        Me.lblInput5.Size = New System.Drawing.Size(187, 12)
        Me.lblInput5.TabIndex = 34
        Me.lblInput5.Text = "(5) (Int) Power transistors enabled"
        Me.lblInput5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput4
        '
        Me.lblInput4.BackColor = System.Drawing.Color.Black
        Me.lblInput4.ForeColor = System.Drawing.Color.White
        Me.lblInput4.Location = New System.Drawing.Point(300, 273)
        Me.lblInput4.Name = "lblInput4"
        Me.lblInput4.Size = New System.Drawing.Size(187, 12)
        Me.lblInput4.TabIndex = 33
        Me.lblInput4.Text = "(4) DI-5 Motor thermal switch"
        Me.lblInput4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput3
        '
        Me.lblInput3.BackColor = System.Drawing.Color.Black
        Me.lblInput3.ForeColor = System.Drawing.Color.White
        Me.lblInput3.Location = New System.Drawing.Point(300, 261)
        Me.lblInput3.Name = "lblInput3"
        Me.lblInput3.Size = New System.Drawing.Size(187, 12)
        Me.lblInput3.TabIndex = 32
        Me.lblInput3.Text = "(3) DI-2 Reset/Re-Home"
        Me.lblInput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput2
        '
        Me.lblInput2.BackColor = System.Drawing.Color.Black
        Me.lblInput2.ForeColor = System.Drawing.Color.White
        Me.lblInput2.Location = New System.Drawing.Point(300, 250)
        Me.lblInput2.Name = "lblInput2"
        Me.lblInput2.Size = New System.Drawing.Size(187, 11)
        Me.lblInput2.TabIndex = 31
        Me.lblInput2.Text = "(2) DI-1 Home limit switch"
        Me.lblInput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput1
        '
        Me.lblInput1.BackColor = System.Drawing.Color.Black
        Me.lblInput1.ForeColor = System.Drawing.Color.White
        Me.lblInput1.Location = New System.Drawing.Point(300, 238)
        Me.lblInput1.Name = "lblInput1"
        Me.lblInput1.Size = New System.Drawing.Size(187, 12)
        Me.lblInput1.TabIndex = 30
        Me.lblInput1.Text = "(1) DI-4 Emergency position"
        Me.lblInput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput0
        '
        Me.lblInput0.BackColor = System.Drawing.Color.Black
        Me.lblInput0.ForeColor = System.Drawing.Color.White
        Me.lblInput0.Location = New System.Drawing.Point(300, 225)
        Me.lblInput0.Name = "lblInput0"
        Me.lblInput0.Size = New System.Drawing.Size(187, 13)
        Me.lblInput0.TabIndex = 29
        Me.lblInput0.Text = "(0) DI-3 Run/Stop"
        Me.lblInput0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault15
        '
        Me.lblFault15.BackColor = System.Drawing.Color.Black
        Me.lblFault15.ForeColor = System.Drawing.Color.White
        Me.lblFault15.Location = New System.Drawing.Point(34, 406)
        Me.lblFault15.Name = "lblFault15"
        Me.lblFault15.Size = New System.Drawing.Size(166, 12)
        Me.lblFault15.TabIndex = 28
        Me.lblFault15.Text = "(15) Overload/current foldback"
        Me.lblFault15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault14
        '
        Me.lblFault14.BackColor = System.Drawing.Color.Black
        Me.lblFault14.ForeColor = System.Drawing.Color.White
        Me.lblFault14.Location = New System.Drawing.Point(34, 394)
        Me.lblFault14.Name = "lblFault14"
        Me.lblFault14.Size = New System.Drawing.Size(166, 12)
        Me.lblFault14.TabIndex = 27
        Me.lblFault14.Text = "(14) Heatsink temp. over 80 C."
        Me.lblFault14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault13
        '
        Me.lblFault13.BackColor = System.Drawing.Color.Black
        Me.lblFault13.ForeColor = System.Drawing.Color.White
        Me.lblFault13.Location = New System.Drawing.Point(34, 381)
        Me.lblFault13.Name = "lblFault13"
        Me.lblFault13.Size = New System.Drawing.Size(166, 13)
        Me.lblFault13.TabIndex = 26
        Me.lblFault13.Text = "(13) Following error"
        Me.lblFault13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault12
        '
        Me.lblFault12.BackColor = System.Drawing.Color.Black
        Me.lblFault12.ForeColor = System.Drawing.Color.White
        Me.lblFault12.Location = New System.Drawing.Point(34, 369)
        Me.lblFault12.Name = "lblFault12"
        Me.lblFault12.Size = New System.Drawing.Size(166, 12)
        Me.lblFault12.TabIndex = 25
        Me.lblFault12.Text = "(12) Unit not homed"
        Me.lblFault12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault11
        '
        Me.lblFault11.BackColor = System.Drawing.Color.Black
        Me.lblFault11.ForeColor = System.Drawing.Color.White
        Me.lblFault11.Location = New System.Drawing.Point(34, 357)
        Me.lblFault11.Name = "lblFault11"
        Me.lblFault11.Size = New System.Drawing.Size(166, 12)
        Me.lblFault11.TabIndex = 24
        Me.lblFault11.Text = "(11) not assigned"
        Me.lblFault11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault10
        '
        Me.lblFault10.BackColor = System.Drawing.Color.Black
        Me.lblFault10.ForeColor = System.Drawing.Color.White
        Me.lblFault10.Location = New System.Drawing.Point(34, 346)
        Me.lblFault10.Name = "lblFault10"
        Me.lblFault10.Size = New System.Drawing.Size(166, 11)
        Me.lblFault10.TabIndex = 23
        Me.lblFault10.Text = "(10) LVDT signal loss"
        Me.lblFault10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault9
        '
        Me.lblFault9.BackColor = System.Drawing.Color.Black
        Me.lblFault9.ForeColor = System.Drawing.Color.White
        Me.lblFault9.Location = New System.Drawing.Point(34, 334)
        Me.lblFault9.Name = "lblFault9"
        Me.lblFault9.Size = New System.Drawing.Size(166, 12)
        Me.lblFault9.TabIndex = 22
        Me.lblFault9.Text = "(9) Upper travel cutoff"
        Me.lblFault9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault8
        '
        Me.lblFault8.BackColor = System.Drawing.Color.Black
        Me.lblFault8.ForeColor = System.Drawing.Color.White
        Me.lblFault8.Location = New System.Drawing.Point(34, 322)
        Me.lblFault8.Name = "lblFault8"
        Me.lblFault8.Size = New System.Drawing.Size(166, 12)
        Me.lblFault8.TabIndex = 21
        Me.lblFault8.Text = "(8) Lower travel cutoff"
        Me.lblFault8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault7
        '
        Me.lblFault7.BackColor = System.Drawing.Color.Black
        Me.lblFault7.ForeColor = System.Drawing.Color.White
        Me.lblFault7.Location = New System.Drawing.Point(34, 309)
        Me.lblFault7.Name = "lblFault7"
        Me.lblFault7.Size = New System.Drawing.Size(166, 13)
        Me.lblFault7.TabIndex = 20
        Me.lblFault7.Text = "(7) Loss of command"
        Me.lblFault7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault6
        '
        Me.lblFault6.BackColor = System.Drawing.Color.Black
        Me.lblFault6.ForeColor = System.Drawing.Color.White
        Me.lblFault6.Location = New System.Drawing.Point(34, 297)
        Me.lblFault6.Name = "lblFault6"
        Me.lblFault6.Size = New System.Drawing.Size(166, 12)
        Me.lblFault6.TabIndex = 19
        Me.lblFault6.Text = "(6) Heatsink over temperature"
        Me.lblFault6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault5
        '
        Me.lblFault5.BackColor = System.Drawing.Color.Black
        Me.lblFault5.ForeColor = System.Drawing.Color.White
        Me.lblFault5.Location = New System.Drawing.Point(34, 285)
        Me.lblFault5.Name = "lblFault5"
        Me.lblFault5.Size = New System.Drawing.Size(166, 12)
        Me.lblFault5.TabIndex = 18
        Me.lblFault5.Text = "(5) DC bus under voltage"
        Me.lblFault5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault4
        '
        Me.lblFault4.BackColor = System.Drawing.Color.Black
        Me.lblFault4.ForeColor = System.Drawing.Color.White
        Me.lblFault4.Location = New System.Drawing.Point(34, 273)
        Me.lblFault4.Name = "lblFault4"
        Me.lblFault4.Size = New System.Drawing.Size(166, 12)
        Me.lblFault4.TabIndex = 17
        Me.lblFault4.Text = "(4) DC bus over voltage"
        Me.lblFault4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault3
        '
        Me.lblFault3.BackColor = System.Drawing.Color.Black
        Me.lblFault3.ForeColor = System.Drawing.Color.White
        Me.lblFault3.Location = New System.Drawing.Point(34, 261)
        Me.lblFault3.Name = "lblFault3"
        Me.lblFault3.Size = New System.Drawing.Size(166, 12)
        Me.lblFault3.TabIndex = 16
        Me.lblFault3.Text = "(3) Over current"
        Me.lblFault3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault2
        '
        Me.lblFault2.BackColor = System.Drawing.Color.Black
        Me.lblFault2.ForeColor = System.Drawing.Color.White
        Me.lblFault2.Location = New System.Drawing.Point(34, 250)
        Me.lblFault2.Name = "lblFault2"
        Me.lblFault2.Size = New System.Drawing.Size(166, 11)
        Me.lblFault2.TabIndex = 15
        Me.lblFault2.Text = "(2) No LVDT input"
        Me.lblFault2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault1
        '
        Me.lblFault1.BackColor = System.Drawing.Color.Black
        Me.lblFault1.ForeColor = System.Drawing.Color.White
        Me.lblFault1.Location = New System.Drawing.Point(34, 238)
        Me.lblFault1.Name = "lblFault1"
        Me.lblFault1.Size = New System.Drawing.Size(166, 12)
        Me.lblFault1.TabIndex = 14
        Me.lblFault1.Text = "(1) Power interrupted"
        Me.lblFault1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFault0
        '
        Me.lblFault0.BackColor = System.Drawing.Color.Black
        Me.lblFault0.ForeColor = System.Drawing.Color.White
        Me.lblFault0.Location = New System.Drawing.Point(34, 225)
        Me.lblFault0.Name = "lblFault0"
        Me.lblFault0.Size = New System.Drawing.Size(166, 13)
        Me.lblFault0.TabIndex = 13
        Me.lblFault0.Text = "(0) Motor thermal"
        Me.lblFault0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gpbMonStatus
        '
        Me.gpbMonStatus.Controls.Add(Me.Label47)
        Me.gpbMonStatus.Controls.Add(Me.btnResetPlus)
        Me.gpbMonStatus.Controls.Add(Me.btnResetMinus)
        Me.gpbMonStatus.Controls.Add(Me.chkTempF)
        Me.gpbMonStatus.Controls.Add(Me.lblTemperature)
        Me.gpbMonStatus.Controls.Add(Me.Label46)
        Me.gpbMonStatus.Controls.Add(Me.lblPeakPlus)
        Me.gpbMonStatus.Controls.Add(Me.lblPeakMinus)
        Me.gpbMonStatus.Controls.Add(Me.lblCurrentMon)
        Me.gpbMonStatus.Controls.Add(Me.Label37)
        Me.gpbMonStatus.Controls.Add(Me.Label30)
        Me.gpbMonStatus.Controls.Add(Me.lblReadError)
        Me.gpbMonStatus.Controls.Add(Me.Label29)
        Me.gpbMonStatus.Controls.Add(Me.lblAbsPos)
        Me.gpbMonStatus.Controls.Add(Me.lblZeroOS)
        Me.gpbMonStatus.Controls.Add(Me.Label23)
        Me.gpbMonStatus.Controls.Add(Me.Label26)
        Me.gpbMonStatus.Controls.Add(Me.lblLVDTPos)
        Me.gpbMonStatus.Controls.Add(Me.lblActualPos)
        Me.gpbMonStatus.Controls.Add(Me.Label15)
        Me.gpbMonStatus.Controls.Add(Me.Label17)
        Me.gpbMonStatus.Controls.Add(Me.lblFeedbackOut)
        Me.gpbMonStatus.Controls.Add(Me.lblCommandPos)
        Me.gpbMonStatus.Controls.Add(Me.Label5)
        Me.gpbMonStatus.Controls.Add(Me.Label4)
        Me.gpbMonStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbMonStatus.ForeColor = System.Drawing.Color.Navy
        Me.gpbMonStatus.Location = New System.Drawing.Point(20, 45)
        Me.gpbMonStatus.Name = "gpbMonStatus"
        Me.gpbMonStatus.Size = New System.Drawing.Size(563, 156)
        Me.gpbMonStatus.TabIndex = 0
        Me.gpbMonStatus.TabStop = False
        Me.gpbMonStatus.Text = "Operating Status"
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Red
        Me.Label47.Location = New System.Drawing.Point(340, 96)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(93, 12)
        Me.Label47.TabIndex = 24
        Me.Label47.Text = "Peak reading -->"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnResetPlus
        '
        Me.btnResetPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPlus.ForeColor = System.Drawing.Color.Black
        Me.btnResetPlus.Location = New System.Drawing.Point(445, 102)
        Me.btnResetPlus.Name = "btnResetPlus"
        Me.btnResetPlus.Size = New System.Drawing.Size(20, 18)
        Me.btnResetPlus.TabIndex = 23
        Me.btnResetPlus.Text = "R"
        '
        'btnResetMinus
        '
        Me.btnResetMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetMinus.ForeColor = System.Drawing.Color.Black
        Me.btnResetMinus.Location = New System.Drawing.Point(445, 84)
        Me.btnResetMinus.Name = "btnResetMinus"
        Me.btnResetMinus.Size = New System.Drawing.Size(20, 17)
        Me.btnResetMinus.TabIndex = 22
        Me.btnResetMinus.Text = "R"
        '
        'chkTempF
        '
        Me.chkTempF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTempF.ForeColor = System.Drawing.Color.Black
        Me.chkTempF.Location = New System.Drawing.Point(453, 127)
        Me.chkTempF.Name = "chkTempF"
        Me.chkTempF.Size = New System.Drawing.Size(33, 17)
        Me.chkTempF.TabIndex = 21
        Me.chkTempF.Text = "F."
        '
        'lblTemperature
        '
        Me.lblTemperature.BackColor = System.Drawing.Color.White
        Me.lblTemperature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperature.ForeColor = System.Drawing.Color.Black
        Me.lblTemperature.Location = New System.Drawing.Point(486, 127)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.Size = New System.Drawing.Size(54, 17)
        Me.lblTemperature.TabIndex = 20
        Me.lblTemperature.Text = "00.0"
        Me.lblTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(320, 127)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(126, 11)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "Heatsink temperature :"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPeakPlus
        '
        Me.lblPeakPlus.BackColor = System.Drawing.Color.White
        Me.lblPeakPlus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPeakPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeakPlus.ForeColor = System.Drawing.Color.Black
        Me.lblPeakPlus.Location = New System.Drawing.Point(466, 102)
        Me.lblPeakPlus.Name = "lblPeakPlus"
        Me.lblPeakPlus.Size = New System.Drawing.Size(74, 18)
        Me.lblPeakPlus.TabIndex = 18
        Me.lblPeakPlus.Text = "00.00"
        Me.lblPeakPlus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPeakMinus
        '
        Me.lblPeakMinus.BackColor = System.Drawing.Color.White
        Me.lblPeakMinus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPeakMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeakMinus.ForeColor = System.Drawing.Color.Black
        Me.lblPeakMinus.Location = New System.Drawing.Point(466, 84)
        Me.lblPeakMinus.Name = "lblPeakMinus"
        Me.lblPeakMinus.Size = New System.Drawing.Size(74, 18)
        Me.lblPeakMinus.TabIndex = 17
        Me.lblPeakMinus.Text = "-00.00"
        Me.lblPeakMinus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCurrentMon
        '
        Me.lblCurrentMon.BackColor = System.Drawing.Color.White
        Me.lblCurrentMon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentMon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentMon.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentMon.Location = New System.Drawing.Point(466, 66)
        Me.lblCurrentMon.Name = "lblCurrentMon"
        Me.lblCurrentMon.Size = New System.Drawing.Size(74, 18)
        Me.lblCurrentMon.TabIndex = 16
        Me.lblCurrentMon.Text = "00.00"
        Me.lblCurrentMon.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(313, 66)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(147, 12)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Current ------------ (amps.) :"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(7, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(166, 12)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "< Resolver >"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReadError
        '
        Me.lblReadError.BackColor = System.Drawing.Color.White
        Me.lblReadError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReadError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReadError.ForeColor = System.Drawing.Color.Black
        Me.lblReadError.Location = New System.Drawing.Point(180, 127)
        Me.lblReadError.Name = "lblReadError"
        Me.lblReadError.Size = New System.Drawing.Size(67, 17)
        Me.lblReadError.TabIndex = 13
        Me.lblReadError.Text = "00"
        Me.lblReadError.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(13, 127)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(160, 11)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Read error ----- (occurences) :"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAbsPos
        '
        Me.lblAbsPos.BackColor = System.Drawing.Color.White
        Me.lblAbsPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAbsPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbsPos.ForeColor = System.Drawing.Color.Black
        Me.lblAbsPos.Location = New System.Drawing.Point(180, 108)
        Me.lblAbsPos.Name = "lblAbsPos"
        Me.lblAbsPos.Size = New System.Drawing.Size(67, 19)
        Me.lblAbsPos.TabIndex = 11
        Me.lblAbsPos.Text = "0000"
        Me.lblAbsPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZeroOS
        '
        Me.lblZeroOS.BackColor = System.Drawing.Color.White
        Me.lblZeroOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZeroOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZeroOS.ForeColor = System.Drawing.Color.Black
        Me.lblZeroOS.Location = New System.Drawing.Point(180, 90)
        Me.lblZeroOS.Name = "lblZeroOS"
        Me.lblZeroOS.Size = New System.Drawing.Size(67, 18)
        Me.lblZeroOS.TabIndex = 10
        Me.lblZeroOS.Text = "0000"
        Me.lblZeroOS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 108)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(166, 12)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Absolute position --- (counts) :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(7, 90)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(166, 12)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Zero offset ----------- (counts) :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLVDTPos
        '
        Me.lblLVDTPos.BackColor = System.Drawing.Color.White
        Me.lblLVDTPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLVDTPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLVDTPos.ForeColor = System.Drawing.Color.Black
        Me.lblLVDTPos.Location = New System.Drawing.Point(466, 42)
        Me.lblLVDTPos.Name = "lblLVDTPos"
        Me.lblLVDTPos.Size = New System.Drawing.Size(74, 18)
        Me.lblLVDTPos.TabIndex = 7
        Me.lblLVDTPos.Text = "0.00"
        Me.lblLVDTPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActualPos
        '
        Me.lblActualPos.BackColor = System.Drawing.Color.White
        Me.lblActualPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActualPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualPos.ForeColor = System.Drawing.Color.Black
        Me.lblActualPos.Location = New System.Drawing.Point(466, 24)
        Me.lblActualPos.Name = "lblActualPos"
        Me.lblActualPos.Size = New System.Drawing.Size(74, 18)
        Me.lblActualPos.TabIndex = 6
        Me.lblActualPos.Text = "00.000"
        Me.lblActualPos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(313, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(147, 12)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "LVDT position ----- (volts) :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(313, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(147, 12)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Actual position ------- (in.) :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFeedbackOut
        '
        Me.lblFeedbackOut.BackColor = System.Drawing.Color.White
        Me.lblFeedbackOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeedbackOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeedbackOut.ForeColor = System.Drawing.Color.Black
        Me.lblFeedbackOut.Location = New System.Drawing.Point(180, 42)
        Me.lblFeedbackOut.Name = "lblFeedbackOut"
        Me.lblFeedbackOut.Size = New System.Drawing.Size(67, 18)
        Me.lblFeedbackOut.TabIndex = 3
        Me.lblFeedbackOut.Text = "00.00"
        Me.lblFeedbackOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCommandPos
        '
        Me.lblCommandPos.BackColor = System.Drawing.Color.White
        Me.lblCommandPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCommandPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommandPos.ForeColor = System.Drawing.Color.Black
        Me.lblCommandPos.Location = New System.Drawing.Point(180, 24)
        Me.lblCommandPos.Name = "lblCommandPos"
        Me.lblCommandPos.Size = New System.Drawing.Size(67, 18)
        Me.lblCommandPos.TabIndex = 2
        Me.lblCommandPos.Text = "00.00"
        Me.lblCommandPos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Feedback output ------- (mA.) :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(166, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Command position ----- (mA.) :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpgUDLoad
        '
        Me.tpgUDLoad.BackColor = System.Drawing.Color.Silver
        Me.tpgUDLoad.Controls.Add(Me.gpbVersion)
        Me.tpgUDLoad.Controls.Add(Me.gpbScan)
        Me.tpgUDLoad.Controls.Add(Me.gpbIDNumber)
        Me.tpgUDLoad.Controls.Add(Me.gpbDriveComm)
        Me.tpgUDLoad.Controls.Add(Me.pgbCommStatus)
        Me.tpgUDLoad.Controls.Add(Me.btnClear)
        Me.tpgUDLoad.Controls.Add(Me.Label83)
        Me.tpgUDLoad.Controls.Add(Me.txtComments)
        Me.tpgUDLoad.Controls.Add(Me.lblFileStatus)
        Me.tpgUDLoad.Controls.Add(Me.Label80)
        Me.tpgUDLoad.Controls.Add(Me.lblMainStatus)
        Me.tpgUDLoad.Controls.Add(Me.Label73)
        Me.tpgUDLoad.Location = New System.Drawing.Point(4, 22)
        Me.tpgUDLoad.Name = "tpgUDLoad"
        Me.tpgUDLoad.Size = New System.Drawing.Size(786, 507)
        Me.tpgUDLoad.TabIndex = 3
        Me.tpgUDLoad.Text = "Upload/Download"
        '
        'gpbVersion
        '
        Me.gpbVersion.Controls.Add(Me.optVersionS)
        Me.gpbVersion.Controls.Add(Me.optVersionR)
        Me.gpbVersion.Controls.Add(Me.lblVersion)
        Me.gpbVersion.Controls.Add(Me.Label82)
        Me.gpbVersion.Enabled = False
        Me.gpbVersion.ForeColor = System.Drawing.Color.Navy
        Me.gpbVersion.Location = New System.Drawing.Point(15, 172)
        Me.gpbVersion.Name = "gpbVersion"
        Me.gpbVersion.Size = New System.Drawing.Size(417, 61)
        Me.gpbVersion.TabIndex = 25
        Me.gpbVersion.TabStop = False
        Me.gpbVersion.Text = "Firmware"
        '
        'optVersionS
        '
        Me.optVersionS.AutoSize = True
        Me.optVersionS.Checked = True
        Me.optVersionS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVersionS.ForeColor = System.Drawing.Color.Black
        Me.optVersionS.Location = New System.Drawing.Point(67, 36)
        Me.optVersionS.Name = "optVersionS"
        Me.optVersionS.Size = New System.Drawing.Size(91, 17)
        Me.optVersionS.TabIndex = 28
        Me.optVersionS.TabStop = True
        Me.optVersionS.Text = "Version ""S"""
        Me.optVersionS.UseVisualStyleBackColor = True
        '
        'optVersionR
        '
        Me.optVersionR.AutoSize = True
        Me.optVersionR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVersionR.ForeColor = System.Drawing.Color.Black
        Me.optVersionR.Location = New System.Drawing.Point(67, 12)
        Me.optVersionR.Name = "optVersionR"
        Me.optVersionR.Size = New System.Drawing.Size(92, 17)
        Me.optVersionR.TabIndex = 27
        Me.optVersionR.Text = "Version ""R"""
        Me.optVersionR.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(237, 30)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(46, 24)
        Me.lblVersion.TabIndex = 26
        Me.lblVersion.Text = "??"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label82
        '
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Navy
        Me.Label82.Location = New System.Drawing.Point(199, 12)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(120, 12)
        Me.Label82.TabIndex = 25
        Me.Label82.Text = "Firmware revision"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbScan
        '
        Me.gpbScan.Controls.Add(Me.btnScanStop)
        Me.gpbScan.Controls.Add(Me.lblNumFound)
        Me.gpbScan.Controls.Add(Me.Label8)
        Me.gpbScan.Controls.Add(Me.Label85)
        Me.gpbScan.Controls.Add(Me.lstDriveID)
        Me.gpbScan.Controls.Add(Me.btnScanStart)
        Me.gpbScan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbScan.ForeColor = System.Drawing.Color.Navy
        Me.gpbScan.Location = New System.Drawing.Point(466, 262)
        Me.gpbScan.Name = "gpbScan"
        Me.gpbScan.Size = New System.Drawing.Size(306, 198)
        Me.gpbScan.TabIndex = 22
        Me.gpbScan.TabStop = False
        Me.gpbScan.Text = "Scan for all connected drives"
        '
        'btnScanStop
        '
        Me.btnScanStop.BackColor = System.Drawing.Color.LightGray
        Me.btnScanStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnScanStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanStop.ForeColor = System.Drawing.Color.Black
        Me.btnScanStop.Location = New System.Drawing.Point(164, 120)
        Me.btnScanStop.Name = "btnScanStop"
        Me.btnScanStop.Size = New System.Drawing.Size(80, 25)
        Me.btnScanStop.TabIndex = 17
        Me.btnScanStop.Text = "S&top scan"
        Me.btnScanStop.UseVisualStyleBackColor = False
        '
        'lblNumFound
        '
        Me.lblNumFound.BackColor = System.Drawing.Color.White
        Me.lblNumFound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
