Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsFormMain))
        '
        'lblNumFound
        '
        Me.lblNumFound.ForeColor = System.Drawing.Color.Black
        Me.lblNumFound.Location = New System.Drawing.Point(184, 42)
        Me.lblNumFound.Name = "lblNumFound"
        Me.lblNumFound.Size = New System.Drawing.Size(36, 18)
        Me.lblNumFound.TabIndex = 16
        Me.lblNumFound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(150, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Number detected :"
        '
        'Label85
        '
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Location = New System.Drawing.Point(20, 174)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(187, 12)
        Me.Label85.TabIndex = 14
        Me.Label85.Text = "( Double-Click listed item to select. )"
        '
        'lstDriveID
        '
        Me.lstDriveID.BackColor = System.Drawing.Color.White
        Me.lstDriveID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDriveID.Location = New System.Drawing.Point(27, 24)
        Me.lstDriveID.Name = "lstDriveID"
        Me.lstDriveID.Size = New System.Drawing.Size(117, 121)
        Me.lstDriveID.TabIndex = 2
        '
        'btnScanStart
        '
        Me.btnScanStart.BackColor = System.Drawing.Color.LightGray
        Me.btnScanStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnScanStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanStart.ForeColor = System.Drawing.Color.Black
        Me.btnScanStart.Location = New System.Drawing.Point(164, 78)
        Me.btnScanStart.Name = "btnScanStart"
        Me.btnScanStart.Size = New System.Drawing.Size(80, 25)
        Me.btnScanStart.TabIndex = 1
        Me.btnScanStart.Text = "Start s&can"
        Me.btnScanStart.UseVisualStyleBackColor = False
        '
        'gpbIDNumber
        '
        Me.gpbIDNumber.BackColor = System.Drawing.Color.Silver
        Me.gpbIDNumber.Controls.Add(Me.txtIDNumber)
        Me.gpbIDNumber.Controls.Add(Me.btnReadIDNum)
        Me.gpbIDNumber.Controls.Add(Me.btnSendIDNum)
        Me.gpbIDNumber.ForeColor = System.Drawing.Color.Navy
        Me.gpbIDNumber.Location = New System.Drawing.Point(466, 160)
        Me.gpbIDNumber.Name = "gpbIDNumber"
        Me.gpbIDNumber.Size = New System.Drawing.Size(306, 95)
        Me.gpbIDNumber.TabIndex = 19
        Me.gpbIDNumber.TabStop = False
        Me.gpbIDNumber.Text = "Drive ID No."
        '
        'txtIDNumber
        '
        Me.txtIDNumber.BackColor = System.Drawing.Color.White
        Me.txtIDNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDNumber.Location = New System.Drawing.Point(153, 36)
        Me.txtIDNumber.Name = "txtIDNumber"
        Me.txtIDNumber.Size = New System.Drawing.Size(47, 26)
        Me.txtIDNumber.TabIndex = 3
        Me.txtIDNumber.Text = "99"
        Me.txtIDNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReadIDNum
        '
        Me.btnReadIDNum.BackColor = System.Drawing.Color.LightGray
        Me.btnReadIDNum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadIDNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadIDNum.ForeColor = System.Drawing.Color.Black
        Me.btnReadIDNum.Location = New System.Drawing.Point(40, 60)
        Me.btnReadIDNum.Name = "btnReadIDNum"
        Me.btnReadIDNum.Size = New System.Drawing.Size(73, 25)
        Me.btnReadIDNum.TabIndex = 1
        Me.btnReadIDNum.Text = "&Read"
        Me.btnReadIDNum.UseVisualStyleBackColor = False
        '
        'btnSendIDNum
        '
        Me.btnSendIDNum.BackColor = System.Drawing.Color.LightGray
        Me.btnSendIDNum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendIDNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendIDNum.ForeColor = System.Drawing.Color.Black
        Me.btnSendIDNum.Location = New System.Drawing.Point(40, 24)
        Me.btnSendIDNum.Name = "btnSendIDNum"
        Me.btnSendIDNum.Size = New System.Drawing.Size(73, 25)
        Me.btnSendIDNum.TabIndex = 0
        Me.btnSendIDNum.Text = "&Send"
        Me.btnSendIDNum.UseVisualStyleBackColor = False
        '
        'gpbDriveComm
        '
        Me.gpbDriveComm.Controls.Add(Me.btnRead)
        Me.gpbDriveComm.Controls.Add(Me.btnSend)
        Me.gpbDriveComm.ForeColor = System.Drawing.Color.Navy
        Me.gpbDriveComm.Location = New System.Drawing.Point(466, 46)
        Me.gpbDriveComm.Name = "gpbDriveComm"
        Me.gpbDriveComm.Size = New System.Drawing.Size(306, 109)
        Me.gpbDriveComm.TabIndex = 18
        Me.gpbDriveComm.TabStop = False
        Me.gpbDriveComm.Text = "Drive communication"
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.Color.LightGray
        Me.btnRead.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRead.ForeColor = System.Drawing.Color.Black
        Me.btnRead.Location = New System.Drawing.Point(43, 66)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(147, 25)
        Me.btnRead.TabIndex = 1
        Me.btnRead.Text = "&Upload from drive"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.Color.LightGray
        Me.btnSend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSend.ForeColor = System.Drawing.Color.Black
        Me.btnSend.Location = New System.Drawing.Point(43, 24)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(147, 25)
        Me.btnSend.TabIndex = 0
        Me.btnSend.Text = "&Download to drive"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'pgbCommStatus
        '
        Me.pgbCommStatus.BackColor = System.Drawing.Color.Silver
        Me.pgbCommStatus.Location = New System.Drawing.Point(15, 106)
        Me.pgbCommStatus.Maximum = 32
        Me.pgbCommStatus.Name = "pgbCommStatus"
        Me.pgbCommStatus.Size = New System.Drawing.Size(417, 12)
        Me.pgbCommStatus.TabIndex = 17
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.LightGray
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(320, 235)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(63, 20)
        Me.btnClear.TabIndex = 16
        Me.btnClear.Text = "&Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'Label83
        '
        Me.Label83.ForeColor = System.Drawing.Color.Navy
        Me.Label83.Location = New System.Drawing.Point(16, 244)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(83, 11)
        Me.Label83.TabIndex = 15
        Me.Label83.Text = "Comments :"
        '
        'txtComments
        '
        Me.txtComments.BackColor = System.Drawing.Color.White
        Me.txtComments.Location = New System.Drawing.Point(15, 256)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(417, 204)
        Me.txtComments.TabIndex = 14
        '
        'lblFileStatus
        '
        Me.lblFileStatus.BackColor = System.Drawing.Color.Silver
        Me.lblFileStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileStatus.ForeColor = System.Drawing.Color.Navy
        Me.lblFileStatus.Location = New System.Drawing.Point(15, 136)
        Me.lblFileStatus.Name = "lblFileStatus"
        Me.lblFileStatus.Size = New System.Drawing.Size(417, 30)
        Me.lblFileStatus.TabIndex = 11
        '
        'Label80
        '
        Me.Label80.ForeColor = System.Drawing.Color.Navy
        Me.Label80.Location = New System.Drawing.Point(16, 124)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(83, 12)
        Me.Label80.TabIndex = 10
        Me.Label80.Text = "File :"
        '
        'lblMainStatus
        '
        Me.lblMainStatus.BackColor = System.Drawing.Color.White
        Me.lblMainStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMainStatus.ForeColor = System.Drawing.Color.Black
        Me.lblMainStatus.Location = New System.Drawing.Point(15, 58)
        Me.lblMainStatus.Name = "lblMainStatus"
        Me.lblMainStatus.Size = New System.Drawing.Size(417, 48)
        Me.lblMainStatus.TabIndex = 9
        '
        'Label73
        '
        Me.Label73.ForeColor = System.Drawing.Color.Navy
        Me.Label73.Location = New System.Drawing.Point(16, 46)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(83, 12)
        Me.Label73.TabIndex = 8
        Me.Label73.Text = "Status :"
        '
        'fclsFormMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(794, 575)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.StatusBar1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fclsFormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prirerel Design"
        CType(Me.sbpPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpgModel.ResumeLayout(False)
        Me.gpbSLModelSelect.ResumeLayout(False)
        Me.gpbSLModelSelect.PerformLayout()
        Me.gpbSVModelSelect.ResumeLayout(False)
        Me.gpbSVModelSelect.PerformLayout()
        Me.tpgTuning.ResumeLayout(False)
        Me.gpbMPoles.ResumeLayout(False)
        CType(Me.nudMPoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbDrivetune.ResumeLayout(False)
        Me.gpbPwrOnDelay.ResumeLayout(False)
        Me.gpbActuatorSU.ResumeLayout(False)
        Me.gpbValveSpec.ResumeLayout(False)
        Me.gpbValveSpec.PerformLayout()
        Me.tpgHoming.ResumeLayout(False)
        Me.gpbHomeOffset.ResumeLayout(False)
        Me.gpbHomeDir.ResumeLayout(False)
        Me.gpbLVDTSU.ResumeLayout(False)
        Me.gpbSetReadPos.ResumeLayout(False)
        Me.gpbHomeMode.ResumeLayout(False)
        Me.tpgCommand.ResumeLayout(False)
        Me.gpbEmgPosition.ResumeLayout(False)
        Me.gpbCommandLoss.ResumeLayout(False)
        Me.gpbValveSeat.ResumeLayout(False)
        Me.gpbCommandSource.ResumeLayout(False)
        Me.gpbCommandDir.ResumeLayout(False)
        Me.tpgFault.ResumeLayout(False)
        Me.gpbFaultOc.ResumeLayout(False)
        Me.gpbFollowError.ResumeLayout(False)
        Me.gpbFaultAssign.ResumeLayout(False)
        Me.tpgMonDrive.ResumeLayout(False)
        Me.gpbMonStatus.ResumeLayout(False)
        Me.tpgUDLoad.ResumeLayout(False)
        Me.tpgUDLoad.PerformLayout()
        Me.gpbVersion.ResumeLayout(False)
        Me.gpbVersion.PerformLayout()
        Me.gpbScan.ResumeLayout(False)
        Me.gpbIDNumber.ResumeLayout(False)
        Me.gpbIDNumber.PerformLayout()
        Me.gpbDriveComm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
