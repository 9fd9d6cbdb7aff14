Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        'optFollow420
        Me.optFollow420.ForeColor = System.Drawing.Color.Black
        Me.optFollow420.Location = New System.Drawing.Point(76, 30)
        Me.optFollow420.Name = "optFollow420"
        Me.optFollow420.Size = New System.Drawing.Size(211, 18)
        Me.optFollow420.TabIndex = 16
        Me.optFollow420.Text = " Follow external 4-20 ma"
        '
        'btnSendRefSource
        '
        Me.btnSendRefSource.BackColor = System.Drawing.Color.LightGray
        Me.btnSendRefSource.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendRefSource.ForeColor = System.Drawing.Color.Black
        Me.btnSendRefSource.Location = New System.Drawing.Point(189, 223)
        Me.btnSendRefSource.Name = "btnSendRefSource"
        Me.btnSendRefSource.Size = New System.Drawing.Size(87, 28)
        Me.btnSendRefSource.TabIndex = 15
        Me.btnSendRefSource.Text = "Download"
        Me.btnSendRefSource.UseVisualStyleBackColor = False
        '
        'btnReadRefSource
        '
        Me.btnReadRefSource.BackColor = System.Drawing.Color.LightGray
        Me.btnReadRefSource.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadRefSource.ForeColor = System.Drawing.Color.Black
        Me.btnReadRefSource.Location = New System.Drawing.Point(49, 223)
        Me.btnReadRefSource.Name = "btnReadRefSource"
        Me.btnReadRefSource.Size = New System.Drawing.Size(87, 28)
        Me.btnReadRefSource.TabIndex = 14
        Me.btnReadRefSource.Text = "Upload"
        Me.btnReadRefSource.UseVisualStyleBackColor = False
        '
        'lblPositionSer
        '
        Me.lblPositionSer.BackColor = System.Drawing.Color.White
        Me.lblPositionSer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPositionSer.ForeColor = System.Drawing.Color.Black
        Me.lblPositionSer.Location = New System.Drawing.Point(262, 162)
        Me.lblPositionSer.Name = "lblPositionSer"
        Me.lblPositionSer.Size = New System.Drawing.Size(47, 17)
        Me.lblPositionSer.TabIndex = 11
        Me.lblPositionSer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(16, 168)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(113, 12)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "Serial position (in.)"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbPositionSer
        '
        Me.hsbPositionSer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbPositionSer.Location = New System.Drawing.Point(16, 180)
        Me.hsbPositionSer.Maximum = 4104
        Me.hsbPositionSer.Minimum = 818
        Me.hsbPositionSer.Name = "hsbPositionSer"
        Me.hsbPositionSer.Size = New System.Drawing.Size(293, 18)
        Me.hsbPositionSer.TabIndex = 9
        Me.hsbPositionSer.Value = 818
        '
        'gpbCommandDir
        '
        Me.gpbCommandDir.Controls.Add(Me.opt4maExt)
        Me.gpbCommandDir.Controls.Add(Me.opt4maRet)
        Me.gpbCommandDir.ForeColor = System.Drawing.Color.Navy
        Me.gpbCommandDir.Location = New System.Drawing.Point(51, 55)
        Me.gpbCommandDir.Name = "gpbCommandDir"
        Me.gpbCommandDir.Size = New System.Drawing.Size(325, 90)
        Me.gpbCommandDir.TabIndex = 16
        Me.gpbCommandDir.TabStop = False
        Me.gpbCommandDir.Text = "Command direction"
        '
        'opt4maExt
        '
        Me.opt4maExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opt4maExt.ForeColor = System.Drawing.Color.Black
        Me.opt4maExt.Location = New System.Drawing.Point(82, 60)
        Me.opt4maExt.Name = "opt4maExt"
        Me.opt4maExt.Size = New System.Drawing.Size(161, 18)
        Me.opt4maExt.TabIndex = 14
        Me.opt4maExt.Text = " 4 mA extend/20 mA retract"
        '
        'opt4maRet
        '
        Me.opt4maRet.BackColor = System.Drawing.Color.Silver
        Me.opt4maRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opt4maRet.ForeColor = System.Drawing.Color.Black
        Me.opt4maRet.Location = New System.Drawing.Point(83, 24)
        Me.opt4maRet.Name = "opt4maRet"
        Me.opt4maRet.Size = New System.Drawing.Size(160, 18)
        Me.opt4maRet.TabIndex = 13
        Me.opt4maRet.Text = " 4 mA retract/20 mA extend"
        Me.opt4maRet.UseVisualStyleBackColor = False
        '
        'tpgFault
        '
        Me.tpgFault.BackColor = System.Drawing.Color.Silver
        Me.tpgFault.Controls.Add(Me.gpbFaultOc)
        Me.tpgFault.Controls.Add(Me.gpbFollowError)
        Me.tpgFault.Controls.Add(Me.gpbFaultAssign)
        Me.tpgFault.Location = New System.Drawing.Point(4, 22)
        Me.tpgFault.Name = "tpgFault"
        Me.tpgFault.Size = New System.Drawing.Size(786, 507)
        Me.tpgFault.TabIndex = 4
        Me.tpgFault.Text = "Fault Setup"
        '
        'gpbFaultOc
        '
        Me.gpbFaultOc.Controls.Add(Me.lstFaultOc)
        Me.gpbFaultOc.Controls.Add(Me.btnResetFaultOc)
        Me.gpbFaultOc.Controls.Add(Me.Label9)
        Me.gpbFaultOc.Controls.Add(Me.lblTime)
        Me.gpbFaultOc.Controls.Add(Me.lblDate)
        Me.gpbFaultOc.Controls.Add(Me.btnReadFaultOc)
        Me.gpbFaultOc.ForeColor = System.Drawing.Color.Navy
        Me.gpbFaultOc.Location = New System.Drawing.Point(400, 190)
        Me.gpbFaultOc.Name = "gpbFaultOc"
        Me.gpbFaultOc.Size = New System.Drawing.Size(372, 264)
        Me.gpbFaultOc.TabIndex = 21
        Me.gpbFaultOc.TabStop = False
        Me.gpbFaultOc.Text = "Fault Occurence"
        '
        'lstFaultOc
        '
        Me.lstFaultOc.BackColor = System.Drawing.Color.White
        Me.lstFaultOc.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFaultOc.Items.AddRange(New Object() {"Motor Thermal", "LVDT signal loss", "Over current", "Bus overvoltage", "Bus undervoltage", "Heatsink overtemperature", "Command loss", "Following error", "Overload"})
        Me.lstFaultOc.Location = New System.Drawing.Point(19, 133)
        Me.lstFaultOc.Name = "lstFaultOc"
        Me.lstFaultOc.Size = New System.Drawing.Size(336, 95)
        Me.lstFaultOc.TabIndex = 20
        '
        'btnResetFaultOc
        '
        Me.btnResetFaultOc.BackColor = System.Drawing.Color.LightGray
        Me.btnResetFaultOc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnResetFaultOc.ForeColor = System.Drawing.Color.Black
        Me.btnResetFaultOc.Location = New System.Drawing.Point(166, 107)
        Me.btnResetFaultOc.Name = "btnResetFaultOc"
        Me.btnResetFaultOc.Size = New System.Drawing.Size(59, 20)
        Me.btnResetFaultOc.TabIndex = 19
        Me.btnResetFaultOc.Text = "Reset"
        Me.btnResetFaultOc.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(134, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 12)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Last fault count reset :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.White
        Me.lblTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTime.ForeColor = System.Drawing.Color.Black
        Me.lblTime.Location = New System.Drawing.Point(103, 85)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(187, 17)
        Me.lblTime.TabIndex = 2
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.White
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDate.ForeColor = System.Drawing.Color.Black
        Me.lblDate.Location = New System.Drawing.Point(103, 67)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(187, 17)
        Me.lblDate.TabIndex = 1
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReadFaultOc
        '
        Me.btnReadFaultOc.BackColor = System.Drawing.Color.LightGray
        Me.btnReadFaultOc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadFaultOc.ForeColor = System.Drawing.Color.Black
        Me.btnReadFaultOc.Location = New System.Drawing.Point(121, 19)
        Me.btnReadFaultOc.Name = "btnReadFaultOc"
        Me.btnReadFaultOc.Size = New System.Drawing.Size(150, 23)
        Me.btnReadFaultOc.TabIndex = 0
        Me.btnReadFaultOc.Text = "Read fault occurence"
        Me.btnReadFaultOc.UseVisualStyleBackColor = False
        '
        'gpbFollowError
        '
        Me.gpbFollowError.Controls.Add(Me.lblFaultDelay)
        Me.gpbFollowError.Controls.Add(Me.Label75)
        Me.gpbFollowError.Controls.Add(Me.hsbFaultDelay)
        Me.gpbFollowError.Controls.Add(Me.lblFollowError)
        Me.gpbFollowError.Controls.Add(Me.Label77)
        Me.gpbFollowError.Controls.Add(Me.hsbFollowError)
        Me.gpbFollowError.ForeColor = System.Drawing.Color.Navy
        Me.gpbFollowError.Location = New System.Drawing.Point(400, 53)
        Me.gpbFollowError.Name = "gpbFollowError"
        Me.gpbFollowError.Size = New System.Drawing.Size(372, 132)
        Me.gpbFollowError.TabIndex = 20
        Me.gpbFollowError.TabStop = False
        Me.gpbFollowError.Text = "Following error"
        '
        'lblFaultDelay
        '
        Me.lblFaultDelay.BackColor = System.Drawing.Color.White
        Me.lblFaultDelay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFaultDelay.ForeColor = System.Drawing.Color.Black
        Me.lblFaultDelay.Location = New System.Drawing.Point(308, 79)
        Me.lblFaultDelay.Name = "lblFaultDelay"
        Me.lblFaultDelay.Size = New System.Drawing.Size(47, 17)
        Me.lblFaultDelay.TabIndex = 18
        Me.lblFaultDelay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(16, 84)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(173, 12)
        Me.Label75.TabIndex = 17
        Me.Label75.Text = "Delay before fault (sec.)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbFaultDelay
        '
        Me.hsbFaultDelay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbFaultDelay.Location = New System.Drawing.Point(16, 96)
        Me.hsbFaultDelay.Maximum = 2056
        Me.hsbFaultDelay.Name = "hsbFaultDelay"
        Me.hsbFaultDelay.Size = New System.Drawing.Size(339, 18)
        Me.hsbFaultDelay.TabIndex = 16
        '
        'lblFollowError
        '
        Me.lblFollowError.BackColor = System.Drawing.Color.White
        Me.lblFollowError.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFollowError.ForeColor = System.Drawing.Color.Black
        Me.lblFollowError.Location = New System.Drawing.Point(308, 24)
        Me.lblFollowError.Name = "lblFollowError"
        Me.lblFollowError.Size = New System.Drawing.Size(47, 18)
        Me.lblFollowError.TabIndex = 15
        Me.lblFollowError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(16, 30)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(146, 12)
        Me.Label77.TabIndex = 14
        Me.Label77.Text = "Following error (%)"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbFollowError
        '
        Me.hsbFollowError.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbFollowError.Location = New System.Drawing.Point(16, 42)
        Me.hsbFollowError.Maximum = 4104
        Me.hsbFollowError.Name = "hsbFollowError"
        Me.hsbFollowError.Size = New System.Drawing.Size(339, 18)
        Me.hsbFollowError.TabIndex = 13
        '
        'gpbFaultAssign
        '
        Me.gpbFaultAssign.Controls.Add(Me.Label70)
        Me.gpbFaultAssign.Controls.Add(Me.Label69)
        Me.gpbFaultAssign.Controls.Add(Me.Label68)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput83)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput82)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput73)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput72)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput63)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput62)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput53)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput52)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput43)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput42)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput33)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput32)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput23)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput22)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput13)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput12)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput81)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput71)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput61)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput51)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput41)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput31)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput21)
        Me.gpbFaultAssign.Controls.Add(Me.chkFltOutput11)
        Me.gpbFaultAssign.ForeColor = System.Drawing.Color.Navy
        Me.gpbFaultAssign.Location = New System.Drawing.Point(14, 53)
        Me.gpbFaultAssign.Name = "gpbFaultAssign"
        Me.gpbFaultAssign.Size = New System.Drawing.Size(358, 277)
        Me.gpbFaultAssign.TabIndex = 19
        Me.gpbFaultAssign.TabStop = False
        Me.gpbFaultAssign.Text = "Fault output assignment"
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(267, 24)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(53, 12)
        Me.Label70.TabIndex = 38
        Me.Label70.Text = "TB2-4"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(203, 24)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(58, 12)
        Me.Label69.TabIndex = 37
        Me.Label69.Text = "TB2-5"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(127, 24)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(70, 12)
        Me.Label68.TabIndex = 36
        Me.Label68.Text = "Fault relay"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkFltOutput83
        '
        Me.chkFltOutput83.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput83.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput83.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput83.Location = New System.Drawing.Point(290, 244)
        Me.chkFltOutput83.Name = "chkFltOutput83"
        Me.chkFltOutput83.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput83.TabIndex = 35
        '
        'chkFltOutput82
        '
        Me.chkFltOutput82.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput82.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput82.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput82.Location = New System.Drawing.Point(227, 244)
        Me.chkFltOutput82.Name = "chkFltOutput82"
        Me.chkFltOutput82.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput82.TabIndex = 34
        '
        'chkFltOutput73
        '
        Me.chkFltOutput73.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput73.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput73.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput73.Location = New System.Drawing.Point(290, 217)
        Me.chkFltOutput73.Name = "chkFltOutput73"
        Me.chkFltOutput73.Size = New System.Drawing.Size(13, 17)
        Me.chkFltOutput73.TabIndex = 33
        '
        'chkFltOutput72
        '
        Me.chkFltOutput72.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput72.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput72.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput72.Location = New System.Drawing.Point(227, 217)
        Me.chkFltOutput72.Name = "chkFltOutput72"
        Me.chkFltOutput72.Size = New System.Drawing.Size(13, 17)
        Me.chkFltOutput72.TabIndex = 32
        '
        'chkFltOutput63
        '
        Me.chkFltOutput63.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput63.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput63.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput63.Location = New System.Drawing.Point(290, 186)
        Me.chkFltOutput63.Name = "chkFltOutput63"
        Me.chkFltOutput63.Size = New System.Drawing.Size(13, 19)
        Me.chkFltOutput63.TabIndex = 31
        '
        'chkFltOutput62
        '
        Me.chkFltOutput62.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput62.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput62.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput62.Location = New System.Drawing.Point(227, 186)
        Me.chkFltOutput62.Name = "chkFltOutput62"
        Me.chkFltOutput62.Size = New System.Drawing.Size(13, 19)
        Me.chkFltOutput62.TabIndex = 30
        '
        'chkFltOutput53
        '
        Me.chkFltOutput53.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput53.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput53.Location = New System.Drawing.Point(290, 156)
        Me.chkFltOutput53.Name = "chkFltOutput53"
        Me.chkFltOutput53.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput53.TabIndex = 29
        '
        'chkFltOutput52
        '
        Me.chkFltOutput52.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput52.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput52.Location = New System.Drawing.Point(227, 156)
        Me.chkFltOutput52.Name = "chkFltOutput52"
        Me.chkFltOutput52.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput52.TabIndex = 28
        '
        'chkFltOutput43
        '
        Me.chkFltOutput43.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput43.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput43.Location = New System.Drawing.Point(290, 129)
        Me.chkFltOutput43.Name = "chkFltOutput43"
        Me.chkFltOutput43.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput43.TabIndex = 27
        '
        'chkFltOutput42
        '
        Me.chkFltOutput42.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput42.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput42.Location = New System.Drawing.Point(227, 129)
        Me.chkFltOutput42.Name = "chkFltOutput42"
        Me.chkFltOutput42.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput42.TabIndex = 26
        '
        'chkFltOutput33
        '
        Me.chkFltOutput33.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput33.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput33.Location = New System.Drawing.Point(290, 102)
        Me.chkFltOutput33.Name = "chkFltOutput33"
        Me.chkFltOutput33.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput33.TabIndex = 25
        '
        'chkFltOutput32
        '
        Me.chkFltOutput32.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput32.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput32.Location = New System.Drawing.Point(227, 102)
        Me.chkFltOutput32.Name = "chkFltOutput32"
        Me.chkFltOutput32.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput32.TabIndex = 24
        '
        'chkFltOutput23
        '
        Me.chkFltOutput23.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput23.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput23.Location = New System.Drawing.Point(290, 75)
        Me.chkFltOutput23.Name = "chkFltOutput23"
        Me.chkFltOutput23.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput23.TabIndex = 23
        '
        'chkFltOutput22
        '
        Me.chkFltOutput22.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput22.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput22.Location = New System.Drawing.Point(227, 75)
        Me.chkFltOutput22.Name = "chkFltOutput22"
        Me.chkFltOutput22.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput22.TabIndex = 22
        '
        'chkFltOutput13
        '
        Me.chkFltOutput13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput13.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput13.Location = New System.Drawing.Point(290, 48)
        Me.chkFltOutput13.Name = "chkFltOutput13"
        Me.chkFltOutput13.Size = New System.Drawing.Size(13, 18)
        Me.chkFltOutput13.TabIndex = 21
        '
        'chkFltOutput12
        '
        Me.chkFltOutput12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput12.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput12.Location = New System.Drawing.Point(219, 48)
        Me.chkFltOutput12.Name = "chkFltOutput12"
        Me.chkFltOutput12.Size = New System.Drawing.Size(21, 18)
        Me.chkFltOutput12.TabIndex = 20
        '
        'chkFltOutput81
        '
        Me.chkFltOutput81.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput81.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput81.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput81.Location = New System.Drawing.Point(13, 244)
        Me.chkFltOutput81.Name = "chkFltOutput81"
        Me.chkFltOutput81.Size = New System.Drawing.Size(154, 18)
        Me.chkFltOutput81.TabIndex = 19
        Me.chkFltOutput81.Text = "Loss of reference"
        '
        'chkFltOutput71
        '
        Me.chkFltOutput71.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput71.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput71.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput71.Location = New System.Drawing.Point(13, 217)
        Me.chkFltOutput71.Name = "chkFltOutput71"
        Me.chkFltOutput71.Size = New System.Drawing.Size(154, 17)
        Me.chkFltOutput71.TabIndex = 18
        Me.chkFltOutput71.Text = "Loss of LVDT feedback"
        '
        'chkFltOutput61
        '
        Me.chkFltOutput61.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput61.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput61.Location = New System.Drawing.Point(13, 183)
        Me.chkFltOutput61.Name = "chkFltOutput61"
        Me.chkFltOutput61.Size = New System.Drawing.Size(154, 24)
        Me.chkFltOutput61.TabIndex = 17
        Me.chkFltOutput61.Text = "Drive heatsink over-temperature"
        '
        'chkFltOutput51
        '
        Me.chkFltOutput51.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput51.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput51.Location = New System.Drawing.Point(13, 156)
        Me.chkFltOutput51.Name = "chkFltOutput51"
        Me.chkFltOutput51.Size = New System.Drawing.Size(154, 18)
        Me.chkFltOutput51.TabIndex = 16
        Me.chkFltOutput51.Text = "Following error"
        '
        'chkFltOutput41
        '
        Me.chkFltOutput41.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput41.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput41.Location = New System.Drawing.Point(13, 129)
        Me.chkFltOutput41.Name = "chkFltOutput41"
        Me.chkFltOutput41.Size = New System.Drawing.Size(154, 18)
        Me.chkFltOutput41.TabIndex = 15
        Me.chkFltOutput41.Text = "Lower travel cutoff"
        '
        'chkFltOutput31
        '
        Me.chkFltOutput31.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput31.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput31.Location = New System.Drawing.Point(13, 102)
        Me.chkFltOutput31.Name = "chkFltOutput31"
        Me.chkFltOutput31.Size = New System.Drawing.Size(154, 18)
        Me.chkFltOutput31.TabIndex = 14
        Me.chkFltOutput31.Text = "Upper travel cutoff"
        '
        'chkFltOutput21
        '
        Me.chkFltOutput21.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput21.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput21.Location = New System.Drawing.Point(13, 75)
        Me.chkFltOutput21.Name = "chkFltOutput21"
        Me.chkFltOutput21.Size = New System.Drawing.Size(154, 18)
        Me.chkFltOutput21.TabIndex = 13
        Me.chkFltOutput21.Text = "Watchdog timer"
        '
        'chkFltOutput11
        '
        Me.chkFltOutput11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFltOutput11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFltOutput11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFltOutput11.ForeColor = System.Drawing.Color.Black
        Me.chkFltOutput11.Location = New System.Drawing.Point(13, 48)
        Me.chkFltOutput11.Name = "chkFltOutput11"
        Me.chkFltOutput11.Size = New System.Drawing.Size(154, 18)
        Me.chkFltOutput11.TabIndex = 12
        Me.chkFltOutput11.Text = "Overload - after 1 sec."
        '
        'tpgMonDrive
        '
        Me.tpgMonDrive.BackColor = System.Drawing.Color.Silver
        Me.tpgMonDrive.Controls.Add(Me.lblLiteStop)
        Me.tpgMonDrive.Controls.Add(Me.lblLiteMon)
        Me.tpgMonDrive.Controls.Add(Me.Label124)
        Me.tpgMonDrive.Controls.Add(Me.lblCRC)
        Me.tpgMonDrive.Controls.Add(Me.Label122)
        Me.tpgMonDrive.Controls.Add(Me.lblNumBytes)
        Me.tpgMonDrive.Controls.Add(Me.Label120)
        Me.tpgMonDrive.Controls.Add(Me.lblFCode)
        Me.tpgMonDrive.Controls.Add(Me.Label119)
        Me.tpgMonDrive.Controls.Add(Me.lblIDNum)
        Me.tpgMonDrive.Controls.Add(Me.Label117)
        Me.tpgMonDrive.Controls.Add(Me.lblMonData)
        Me.tpgMonDrive.Controls.Add(Me.btnMonStop)
        Me.tpgMonDrive.Controls.Add(Me.btnMonStart)
        Me.tpgMonDrive.Controls.Add(Me.Label115)
        Me.tpgMonDrive.Controls.Add(Me.Label114)
        Me.tpgMonDrive.Controls.Add(Me.Label113)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput15)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput14)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput13)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput12)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput11)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput10)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput9)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput8)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput7)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput6)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput5)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput4)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput3)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput2)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput1)
        Me.tpgMonDrive.Controls.Add(Me.lblOutput0)
        Me.tpgMonDrive.Controls.Add(Me.lblInput15)
        Me.tpgMonDrive.Controls.Add(Me.lblInput14)
        Me.tpgMonDrive.Controls.Add(Me.lblInput13)
        Me.tpgMonDrive.Controls.Add(Me.lblInput12)
        Me.tpgMonDrive.Controls.Add(Me.lblInput11)
        Me.tpgMonDrive.Controls.Add(Me.lblInput10)
        Me.tpgMonDrive.Controls.Add(Me.lblInput9)
        Me.tpgMonDrive.Controls.Add(Me.lblInput8)
        Me.tpgMonDrive.Controls.Add(Me.lblInput7)
        Me.tpgMonDrive.Controls.Add(Me.lblInput6)
        Me.tpgMonDrive.Controls.Add(Me.lblInput5)
        Me.tpgMonDrive.Controls.Add(Me.lblInput4)
        Me.tpgMonDrive.Controls.Add(Me.lblInput3)
        Me.tpgMonDrive.Controls.Add(Me.lblInput2)
        Me.tpgMonDrive.Controls.Add(Me.lblInput1)
        Me.tpgMonDrive.Controls.Add(Me.lblInput0)
        Me.tpgMonDrive.Controls.Add(Me.lblFault15)
        Me.tpgMonDrive.Controls.Add(Me.lblFault14)
        Me.tpgMonDrive.Controls.Add(Me.lblFault13)
        Me.tpgMonDrive.Controls.Add(Me.lblFault12)
        Me.tpgMonDrive.Controls.Add(Me.lblFault11)
        Me.tpgMonDrive.Controls.Add(Me.lblFault10)
        Me.tpgMonDrive.Controls.Add(Me.lblFault9)
        Me.tpgMonDrive.Controls.Add(Me.lblFault8)
        Me.tpgMonDrive.Controls.Add(Me.lblFault7)
        Me.tpgMonDrive.Controls.Add(Me.lblFault6)
        Me.tpgMonDrive.Controls.Add(Me.lblFault5)
        Me.tpgMonDrive.Controls.Add(Me.lblFault4)
        Me.tpgMonDrive.Controls.Add(Me.lblFault3)
        Me.tpgMonDrive.Controls.Add(Me.lblFault2)
        Me.tpgMonDrive.Controls.Add(Me.lblFault1)
        Me.tpgMonDrive.Controls.Add(Me.lblFault0)
        Me.tpgMonDrive.Controls.Add(Me.gpbMonStatus)
        Me.tpgMonDrive.Location = New System.Drawing.Point(4, 22)
        Me.tpgMonDrive.Name = "tpgMonDrive"
        Me.tpgMonDrive.Size = New System.Drawing.Size(786, 507)
        Me.tpgMonDrive.TabIndex = 5
        Me.tpgMonDrive.Text = "Drive Monitor"
        '
        'lblLiteStop
        '
        Me.lblLiteStop.BackColor = System.Drawing.Color.Red
        Me.lblLiteStop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLiteStop.Font = New System.Drawing.Font("Courier New", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiteStop.ForeColor = System.Drawing.Color.Black
        Me.lblLiteStop.Location = New System.Drawing.Point(624, 129)
        Me.lblLiteStop.Name = "lblLiteStop"
        Me.lblLiteStop.Size = New System.Drawing.Size(14, 18)
        Me.lblLiteStop.TabIndex = 77
        Me.lblLiteStop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLiteMon
        '
        Me.lblLiteMon.BackColor = System.Drawing.Color.Black
        Me.lblLiteMon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLiteMon.Font = New System.Drawing.Font("Courier New", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiteMon.ForeColor = System.Drawing.Color.Black
        Me.lblLiteMon.Location = New System.Drawing.Point(624, 75)
        Me.lblLiteMon.Name = "lblLiteMon"
        Me.lblLiteMon.Size = New System.Drawing.Size(14, 18)
        Me.lblLiteMon.TabIndex = 76
        Me.lblLiteMon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.Navy
        Me.Label124.Location = New System.Drawing.Point(660, 426)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(40, 12)
        Me.Label124.TabIndex = 75
        Me.Label124.Text = "CRC : "
        '
        'lblCRC
        '
        Me.lblCRC.BackColor = System.Drawing.Color.White
        Me.lblCRC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCRC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCRC.ForeColor = System.Drawing.Color.Black
        Me.lblCRC.Location = New System.Drawing.Point(700, 426)
        Me.lblCRC.Name = "lblCRC"
        Me.lblCRC.Size = New System.Drawing.Size(73, 18)
        Me.lblCRC.TabIndex = 74
        Me.lblCRC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Navy
        Me.Label122.Location = New System.Drawing.Point(443, 426)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(80, 12)
        Me.Label122.TabIndex = 73
        Me.Label122.Text = "No. of bytes :"
        '
        'lblNumBytes
        '
        Me.lblNumBytes.BackColor = System.Drawing.Color.White
        Me.lblNumBytes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumBytes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumBytes.ForeColor = System.Drawing.Color.Black
        Me.lblNumBytes.Location = New System.Drawing.Point(523, 426)
        Me.lblNumBytes.Name = "lblNumBytes"
        Me.lblNumBytes.Size = New System.Drawing.Size(60, 18)
        Me.lblNumBytes.TabIndex = 72
        Me.lblNumBytes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label120
        '
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Navy
        Me.Label120.Location = New System.Drawing.Point(227, 426)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(58, 12)
        Me.Label120.TabIndex = 71
        Me.Label120.Text = "Function code :"
        '
        'lblFCode
        '
        Me.lblFCode.BackColor = System.Drawing.Color.White
        Me.lblFCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFCode.ForeColor = System.Drawing.Color.Black
        Me.lblFCode.Location = New System.Drawing.Point(291, 426)
        Me.lblFCode.Name = "lblFCode"
        Me.lblFCode.Size = New System.Drawing.Size(60, 18)
        Me.lblFCode.TabIndex = 70
        Me.lblFCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label119
        '
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Navy
        Me.Label119.Location = New System.Drawing.Point(14, 426)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(40, 12)
        Me.Label119.TabIndex = 69
        Me.Label119.Text = "ID No."
        '
        'lblIDNum
        '
        Me.lblIDNum.BackColor = System.Drawing.Color.White
        Me.lblIDNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIDNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDNum.ForeColor = System.Drawing.Color.Black
        Me.lblIDNum.Location = New System.Drawing.Point(54, 426)
        Me.lblIDNum.Name = "lblIDNum"
        Me.lblIDNum.Size = New System.Drawing.Size(54, 18)
        Me.lblIDNum.TabIndex = 68
        Me.lblIDNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.Navy
        Me.Label117.Location = New System.Drawing.Point(14, 444)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(40, 12)
        Me.Label117.TabIndex = 67
        Me.Label117.Text = "Data :"
        '
        'lblMonData
        '
        Me.lblMonData.BackColor = System.Drawing.Color.White
        Me.lblMonData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMonData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonData.ForeColor = System.Drawing.Color.Black
        Me.lblMonData.Location = New System.Drawing.Point(54, 444)
        Me.lblMonData.Name = "lblMonData"
        Me.lblMonData.Size = New System.Drawing.Size(719, 18)
        Me.lblMonData.TabIndex = 66
        Me.lblMonData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMonStop
        '
        Me.btnMonStop.BackColor = System.Drawing.Color.LightGray
        Me.btnMonStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMonStop.Location = New System.Drawing.Point(663, 123)
        Me.btnMonStop.Name = "btnMonStop"
        Me.btnMonStop.Size = New System.Drawing.Size(80, 30)
        Me.btnMonStop.TabIndex = 65
        Me.btnMonStop.Text = "&Stop"
        Me.btnMonStop.UseVisualStyleBackColor = False
        '
        'btnMonStart
        '
        Me.btnMonStart.BackColor = System.Drawing.Color.LightGray
        Me.btnMonStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMonStart.Location = New System.Drawing.Point(663, 69)
        Me.btnMonStart.Name = "btnMonStart"
        Me.btnMonStart.Size = New System.Drawing.Size(80, 30)
        Me.btnMonStart.TabIndex = 64
        Me.btnMonStart.Text = "&Monitor"
        Me.btnMonStart.UseVisualStyleBackColor = False
        '
        'Label115
        '
        Me.Label115.ForeColor = System.Drawing.Color.Navy
        Me.Label115.Location = New System.Drawing.Point(579, 213)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(194, 12)
        Me.Label115.TabIndex = 63
        Me.Label115.Text = "(bit)               Output Status"
        '
        'Label114
        '
        Me.Label114.ForeColor = System.Drawing.Color.Navy
        Me.Label114.Location = New System.Drawing.Point(300, 213)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(180, 12)
        Me.Label114.TabIndex = 62
        Me.Label114.Text = "(bit)              Input Status"
        '
        'Label113
        '
        Me.Label113.ForeColor = System.Drawing.Color.Navy
        Me.Label113.Location = New System.Drawing.Point(34, 213)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(160, 12)
        Me.Label113.TabIndex = 61
        Me.Label113.Text = "(bit)    Warning/Fault Status"
        '
        'lblOutput15
        '
        Me.lblOutput15.BackColor = System.Drawing.Color.Black
        Me.lblOutput15.ForeColor = System.Drawing.Color.White
        Me.lblOutput15.Location = New System.Drawing.Point(579, 406)
        Me.lblOutput15.Name = "lblOutput15"
        Me.lblOutput15.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput15.TabIndex = 60
        Me.lblOutput15.Text = "(15) (not assigned)"
        Me.lblOutput15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput14
        '
        Me.lblOutput14.BackColor = System.Drawing.Color.Black
        Me.lblOutput14.ForeColor = System.Drawing.Color.White
        Me.lblOutput14.Location = New System.Drawing.Point(579, 394)
        Me.lblOutput14.Name = "lblOutput14"
        Me.lblOutput14.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput14.TabIndex = 59
        Me.lblOutput14.Text = "(14) (not assigned)"
        Me.lblOutput14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput13
        '
        Me.lblOutput13.BackColor = System.Drawing.Color.Black
        Me.lblOutput13.ForeColor = System.Drawing.Color.White
        Me.lblOutput13.Location = New System.Drawing.Point(579, 381)
        Me.lblOutput13.Name = "lblOutput13"
        Me.lblOutput13.Size = New System.Drawing.Size(194, 13)
        Me.lblOutput13.TabIndex = 58
        Me.lblOutput13.Text = "(13) (not assigned)"
        Me.lblOutput13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput12
        '
        Me.lblOutput12.BackColor = System.Drawing.Color.Black
        Me.lblOutput12.ForeColor = System.Drawing.Color.White
        Me.lblOutput12.Location = New System.Drawing.Point(579, 369)
        Me.lblOutput12.Name = "lblOutput12"
        Me.lblOutput12.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput12.TabIndex = 57
        Me.lblOutput12.Text = "(12) (not assigned)"
        Me.lblOutput12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput11
        '
        Me.lblOutput11.BackColor = System.Drawing.Color.Black
        Me.lblOutput11.ForeColor = System.Drawing.Color.White
        Me.lblOutput11.Location = New System.Drawing.Point(579, 357)
        Me.lblOutput11.Name = "lblOutput11"
        Me.lblOutput11.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput11.TabIndex = 56
        Me.lblOutput11.Text = "(11) (not assigned)"
        Me.lblOutput11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput10
        '
        Me.lblOutput10.BackColor = System.Drawing.Color.Black
        Me.lblOutput10.ForeColor = System.Drawing.Color.White
        Me.lblOutput10.Location = New System.Drawing.Point(579, 346)
        Me.lblOutput10.Name = "lblOutput10"
        Me.lblOutput10.Size = New System.Drawing.Size(194, 11)
        Me.lblOutput10.TabIndex = 55
        Me.lblOutput10.Text = "(10) (not assigned)"
        Me.lblOutput10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput9
        '
        Me.lblOutput9.BackColor = System.Drawing.Color.Black
        Me.lblOutput9.ForeColor = System.Drawing.Color.White
        Me.lblOutput9.Location = New System.Drawing.Point(579, 334)
        Me.lblOutput9.Name = "lblOutput9"
        Me.lblOutput9.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput9.TabIndex = 54
        Me.lblOutput9.Text = "(9) (not assigned)"
        Me.lblOutput9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput8
        '
        Me.lblOutput8.BackColor = System.Drawing.Color.Black
        Me.lblOutput8.ForeColor = System.Drawing.Color.White
        Me.lblOutput8.Location = New System.Drawing.Point(579, 322)
        Me.lblOutput8.Name = "lblOutput8"
        Me.lblOutput8.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput8.TabIndex = 53
        Me.lblOutput8.Text = "(8) (not assigned)"
        Me.lblOutput8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput7
        '
        Me.lblOutput7.BackColor = System.Drawing.Color.Black
        Me.lblOutput7.ForeColor = System.Drawing.Color.White
        Me.lblOutput7.Location = New System.Drawing.Point(579, 309)
        Me.lblOutput7.Name = "lblOutput7"
        Me.lblOutput7.Size = New System.Drawing.Size(194, 13)
        Me.lblOutput7.TabIndex = 52
        Me.lblOutput7.Text = "(7) (not assigned)"
        Me.lblOutput7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput6
        '
        Me.lblOutput6.BackColor = System.Drawing.Color.Black
        Me.lblOutput6.ForeColor = System.Drawing.Color.White
        Me.lblOutput6.Location = New System.Drawing.Point(579, 297)
        Me.lblOutput6.Name = "lblOutput6"
        Me.lblOutput6.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput6.TabIndex = 51
        Me.lblOutput6.Text = "(6) (not assigned)"
        Me.lblOutput6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput5
        '
        Me.lblOutput5.BackColor = System.Drawing.Color.Black
        Me.lblOutput5.ForeColor = System.Drawing.Color.White
        Me.lblOutput5.Location = New System.Drawing.Point(579, 285)
        Me.lblOutput5.Name = "lblOutput5"
        Me.lblOutput5.Size = New System.Drawing.Size(194, 12)
        Me.lblOutput5.TabIndex = 50
    End Sub

End Class
