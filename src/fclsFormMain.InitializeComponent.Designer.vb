Partial Class fclsFormMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.sbpPanel0 = New System.Windows.Forms.StatusBarPanel
        Me.sbpPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.sbpPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.sbpPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.docPrinter = New System.Drawing.Printing.PrintDocument
        Me.srlPort = New System.IO.Ports.SerialPort(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCom1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCom2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCom3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCom4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCom5 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLineSet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRS232 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRS485 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDuplex = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAutoDetect = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuIDPrompt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpgModel = New System.Windows.Forms.TabPage
        Me.gpbSLModelSelect = New System.Windows.Forms.GroupBox
        Me.optSL4008 = New System.Windows.Forms.RadioButton
        Me.optSL4075 = New System.Windows.Forms.RadioButton
        Me.optSL4050 = New System.Windows.Forms.RadioButton
        Me.optSL2035 = New System.Windows.Forms.RadioButton
        Me.optSL4020 = New System.Windows.Forms.RadioButton
        Me.optSL2015 = New System.Windows.Forms.RadioButton
        Me.optSL2008 = New System.Windows.Forms.RadioButton
        Me.gpbSVModelSelect = New System.Windows.Forms.GroupBox
        Me.optSV4075 = New System.Windows.Forms.RadioButton
        Me.optSV4050 = New System.Windows.Forms.RadioButton
        Me.optSV2035 = New System.Windows.Forms.RadioButton
        Me.optSV4020 = New System.Windows.Forms.RadioButton
        Me.optSV201510v = New System.Windows.Forms.RadioButton
        Me.optSV200810v = New System.Windows.Forms.RadioButton
        Me.optSV2015 = New System.Windows.Forms.RadioButton
        Me.optSV2008 = New System.Windows.Forms.RadioButton
        Me.tpgTuning = New System.Windows.Forms.TabPage
        Me.gpbMPoles = New System.Windows.Forms.GroupBox
        Me.nudMPoles = New System.Windows.Forms.NumericUpDown
        Me.gpbDrivetune = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblDeadband = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.hsbDeadband = New System.Windows.Forms.HScrollBar
        Me.lblOffset = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.hsbOffset = New System.Windows.Forms.HScrollBar
        Me.lblGainScale = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.hsbGainScale = New System.Windows.Forms.HScrollBar
        Me.lblGainDerv = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.hsbGainDerv = New System.Windows.Forms.HScrollBar
        Me.lblGainIntg = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.hsbGainIntg = New System.Windows.Forms.HScrollBar
        Me.lblGainProp = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.hsbGainProp = New System.Windows.Forms.HScrollBar
        Me.gpbPwrOnDelay = New System.Windows.Forms.GroupBox
        Me.lblPwrOnDelay = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.hsbPwrOnDelay = New System.Windows.Forms.HScrollBar
        Me.gpbActuatorSU = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblAccel = New System.Windows.Forms.Label
        Me.lblCurrentPeak = New System.Windows.Forms.Label
        Me.lblSpdRet = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSpdExt = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.hsbAccel = New System.Windows.Forms.HScrollBar
        Me.hsbCurrentPeak = New System.Windows.Forms.HScrollBar
        Me.hsbSpdRet = New System.Windows.Forms.HScrollBar
        Me.hsbSpdExt = New System.Windows.Forms.HScrollBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.gpbValveSpec = New System.Windows.Forms.GroupBox
        Me.txtLead = New System.Windows.Forms.TextBox
        Me.txtStroke = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tpgHoming = New System.Windows.Forms.TabPage
        Me.gpbHomeOffset = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.chkResZero = New System.Windows.Forms.CheckBox
        Me.lblOffsetHome = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.hsbOffsetHome = New System.Windows.Forms.HScrollBar
        Me.gpbHomeDir = New System.Windows.Forms.GroupBox
        Me.optHomeExt = New System.Windows.Forms.RadioButton
        Me.optHomeRet = New System.Windows.Forms.RadioButton
        Me.gpbLVDTSU = New System.Windows.Forms.GroupBox
        Me.gpbSetReadPos = New System.Windows.Forms.GroupBox
        Me.btnSendPosExt = New System.Windows.Forms.Button
        Me.btnReadPosExt = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblPositionExt = New System.Windows.Forms.Label
        Me.hsbPositionExt = New System.Windows.Forms.HScrollBar
        Me.btnSendPosRet = New System.Windows.Forms.Button
        Me.btnReadPosRet = New System.Windows.Forms.Button
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblPositionRet = New System.Windows.Forms.Label
        Me.hsbPositionRet = New System.Windows.Forms.HScrollBar
        Me.btnReadLVDTExt = New System.Windows.Forms.Button
        Me.btnReadLVDTRet = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.gpbHomeMode = New System.Windows.Forms.GroupBox
        Me.optUseLVDT = New System.Windows.Forms.RadioButton
        Me.optHomeLVDT = New System.Windows.Forms.RadioButton
        Me.optHomeStallLimit = New System.Windows.Forms.RadioButton
        Me.optHomeStall = New System.Windows.Forms.RadioButton
        Me.optHomeLimit = New System.Windows.Forms.RadioButton
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblSpdHome = New System.Windows.Forms.Label
        Me.lblCurrentHome = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.hsbSpdHome = New System.Windows.Forms.HScrollBar
        Me.hsbCurrentHome = New System.Windows.Forms.HScrollBar
        Me.tpgCommand = New System.Windows.Forms.TabPage
        Me.gpbEmgPosition = New System.Windows.Forms.GroupBox
        Me.lblPositionEmg = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.hsbPositionEmg = New System.Windows.Forms.HScrollBar
        Me.gpbCommandLoss = New System.Windows.Forms.GroupBox
        Me.optFailDisengage = New System.Windows.Forms.RadioButton
        Me.optFailHold = New System.Windows.Forms.RadioButton
        Me.optFailRet = New System.Windows.Forms.RadioButton
        Me.optFailExt = New System.Windows.Forms.RadioButton
        Me.lblSpdMoveLOR = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.hsbSpdMoveLOR = New System.Windows.Forms.HScrollBar
        Me.gpbValveSeat = New System.Windows.Forms.GroupBox
        Me.lblCurrentSeat = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.hsbCurrentSeat = New System.Windows.Forms.HScrollBar
        Me.lblCutoffLT = New System.Windows.Forms.Label
        Me.lblIdCutoffLT = New System.Windows.Forms.Label
        Me.hsbCutoffLT = New System.Windows.Forms.HScrollBar
        Me.chkTorque = New System.Windows.Forms.CheckBox
        Me.lblCutoffUT = New System.Windows.Forms.Label
        Me.lblIdCutoffUT = New System.Windows.Forms.Label
        Me.hsbCutoffUT = New System.Windows.Forms.HScrollBar
        Me.gpbCommandSource = New System.Windows.Forms.GroupBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.optFollow10v = New System.Windows.Forms.RadioButton
        Me.optFollow420 = New System.Windows.Forms.RadioButton
        Me.btnSendRefSource = New System.Windows.Forms.Button
        Me.btnReadRefSource = New System.Windows.Forms.Button
        Me.lblPositionSer = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.hsbPositionSer = New System.Windows.Forms.HScrollBar
        Me.gpbCommandDir = New System.Windows.Forms.GroupBox
        Me.opt4maExt = New System.Windows.Forms.RadioButton
        Me.opt4maRet = New System.Windows.Forms.RadioButton
        Me.tpgFault = New System.Windows.Forms.TabPage
        Me.gpbFaultOc = New System.Windows.Forms.GroupBox
        Me.lstFaultOc = New System.Windows.Forms.ListBox
        Me.btnResetFaultOc = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.btnReadFaultOc = New System.Windows.Forms.Button
        Me.gpbFollowError = New System.Windows.Forms.GroupBox
        Me.lblFaultDelay = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.hsbFaultDelay = New System.Windows.Forms.HScrollBar
        Me.lblFollowError = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.hsbFollowError = New System.Windows.Forms.HScrollBar
        Me.gpbFaultAssign = New System.Windows.Forms.GroupBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.chkFltOutput83 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput82 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput73 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput72 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput63 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput62 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput53 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput52 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput43 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput42 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput33 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput32 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput23 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput22 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput13 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput12 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput81 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput71 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput61 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput51 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput41 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput31 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput21 = New System.Windows.Forms.CheckBox
        Me.chkFltOutput11 = New System.Windows.Forms.CheckBox
        Me.tpgMonDrive = New System.Windows.Forms.TabPage
        Me.lblLiteStop = New System.Windows.Forms.Label
        Me.lblLiteMon = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.lblCRC = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.lblNumBytes = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.lblFCode = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.lblIDNum = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.lblMonData = New System.Windows.Forms.Label
        Me.btnMonStop = New System.Windows.Forms.Button
        Me.btnMonStart = New System.Windows.Forms.Button
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.lblOutput15 = New System.Windows.Forms.Label
        Me.lblOutput14 = New System.Windows.Forms.Label
        Me.lblOutput13 = New System.Windows.Forms.Label
        Me.lblOutput12 = New System.Windows.Forms.Label
        Me.lblOutput11 = New System.Windows.Forms.Label
        Me.lblOutput10 = New System.Windows.Forms.Label
        Me.lblOutput9 = New System.Windows.Forms.Label
        Me.lblOutput8 = New System.Windows.Forms.Label
        Me.lblOutput7 = New System.Windows.Forms.Label
        Me.lblOutput6 = New System.Windows.Forms.Label
        Me.lblOutput5 = New System.Windows.Forms.Label
        Me.lblOutput4 = New System.Windows.Forms.Label
        Me.lblOutput3 = New System.Windows.Forms.Label
        Me.lblOutput2 = New System.Windows.Forms.Label
        Me.lblOutput1 = New System.Windows.Forms.Label
        Me.lblOutput0 = New System.Windows.Forms.Label
        Me.lblInput15 = New System.Windows.Forms.Label
        Me.lblInput14 = New System.Windows.Forms.Label
        Me.lblInput13 = New System.Windows.Forms.Label
        Me.lblInput12 = New System.Windows.Forms.Label
        Me.lblInput11 = New System.Windows.Forms.Label
        Me.lblInput10 = New System.Windows.Forms.Label
        Me.lblInput9 = New System.Windows.Forms.Label
        Me.lblInput8 = New System.Windows.Forms.Label
        Me.lblInput7 = New System.Windows.Forms.Label
        Me.lblInput6 = New System.Windows.Forms.Label
        Me.lblInput5 = New System.Windows.Forms.Label
        Me.lblInput4 = New System.Windows.Forms.Label
        Me.lblInput3 = New System.Windows.Forms.Label
        Me.lblInput2 = New System.Windows.Forms.Label
        Me.lblInput1 = New System.Windows.Forms.Label
        Me.lblInput0 = New System.Windows.Forms.Label
        Me.lblFault15 = New System.Windows.Forms.Label
        Me.lblFault14 = New System.Windows.Forms.Label
        Me.lblFault13 = New System.Windows.Forms.Label
        Me.lblFault12 = New System.Windows.Forms.Label
        Me.lblFault11 = New System.Windows.Forms.Label
        Me.lblFault10 = New System.Windows.Forms.Label
        Me.lblFault9 = New System.Windows.Forms.Label
        Me.lblFault8 = New System.Windows.Forms.Label
        Me.lblFault7 = New System.Windows.Forms.Label
        Me.lblFault6 = New System.Windows.Forms.Label
        Me.lblFault5 = New System.Windows.Forms.Label
        Me.lblFault4 = New System.Windows.Forms.Label
        Me.lblFault3 = New System.Windows.Forms.Label
        Me.lblFault2 = New System.Windows.Forms.Label
        Me.lblFault1 = New System.Windows.Forms.Label
        Me.lblFault0 = New System.Windows.Forms.Label
        Me.gpbMonStatus = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.btnResetPlus = New System.Windows.Forms.Button
        Me.btnResetMinus = New System.Windows.Forms.Button
        Me.chkTempF = New System.Windows.Forms.CheckBox
        Me.lblTemperature = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblPeakPlus = New System.Windows.Forms.Label
        Me.lblPeakMinus = New System.Windows.Forms.Label
        Me.lblCurrentMon = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblReadError = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblAbsPos = New System.Windows.Forms.Label
        Me.lblZeroOS = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblLVDTPos = New System.Windows.Forms.Label
        Me.lblActualPos = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblFeedbackOut = New System.Windows.Forms.Label
        Me.lblCommandPos = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tpgUDLoad = New System.Windows.Forms.TabPage
        Me.gpbVersion = New System.Windows.Forms.GroupBox
        Me.optVersionS = New System.Windows.Forms.RadioButton
        Me.optVersionR = New System.Windows.Forms.RadioButton
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.gpbScan = New System.Windows.Forms.GroupBox
        Me.btnScanStop = New System.Windows.Forms.Button
        Me.lblNumFound = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.lstDriveID = New System.Windows.Forms.ListBox
        Me.btnScanStart = New System.Windows.Forms.Button
        Me.gpbIDNumber = New System.Windows.Forms.GroupBox
        Me.txtIDNumber = New System.Windows.Forms.TextBox
        Me.btnReadIDNum = New System.Windows.Forms.Button
        Me.btnSendIDNum = New System.Windows.Forms.Button
        Me.gpbDriveComm = New System.Windows.Forms.GroupBox
        Me.btnRead = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.pgbCommStatus = New System.Windows.Forms.ProgressBar
        Me.btnClear = New System.Windows.Forms.Button
        Me.Label83 = New System.Windows.Forms.Label
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.lblFileStatus = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.lblMainStatus = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        CType(Me.sbpPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgModel.SuspendLayout()
        Me.gpbSLModelSelect.SuspendLayout()
        Me.gpbSVModelSelect.SuspendLayout()
        Me.tpgTuning.SuspendLayout()
        Me.gpbMPoles.SuspendLayout()
        CType(Me.nudMPoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbDrivetune.SuspendLayout()
        Me.gpbPwrOnDelay.SuspendLayout()
        Me.gpbActuatorSU.SuspendLayout()
        Me.gpbValveSpec.SuspendLayout()
        Me.tpgHoming.SuspendLayout()
        Me.gpbHomeOffset.SuspendLayout()
        Me.gpbHomeDir.SuspendLayout()
        Me.gpbLVDTSU.SuspendLayout()
        Me.gpbSetReadPos.SuspendLayout()
        Me.gpbHomeMode.SuspendLayout()
        Me.tpgCommand.SuspendLayout()
        Me.gpbEmgPosition.SuspendLayout()
        Me.gpbCommandLoss.SuspendLayout()
        Me.gpbValveSeat.SuspendLayout()
        Me.gpbCommandSource.SuspendLayout()
        Me.gpbCommandDir.SuspendLayout()
        Me.tpgFault.SuspendLayout()
        Me.gpbFaultOc.SuspendLayout()
        Me.gpbFollowError.SuspendLayout()
        Me.gpbFaultAssign.SuspendLayout()
        Me.tpgMonDrive.SuspendLayout()
        Me.gpbMonStatus.SuspendLayout()
        Me.tpgUDLoad.SuspendLayout()
        Me.gpbVersion.SuspendLayout()
        Me.gpbScan.SuspendLayout()
        Me.gpbIDNumber.SuspendLayout()
        Me.gpbDriveComm.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 557)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpPanel0, Me.sbpPanel1, Me.sbpPanel2, Me.sbpPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(794, 18)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 1
        '
        'sbpPanel0
        '
        Me.sbpPanel0.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbpPanel0.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpPanel0.Name = "sbpPanel0"
        Me.sbpPanel0.Text = " Line setting :"
        Me.sbpPanel0.Width = 85
        '
        'sbpPanel1
        '
        Me.sbpPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbpPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpPanel1.Name = "sbpPanel1"
        Me.sbpPanel1.Text = " Port setting :"
        Me.sbpPanel1.Width = 84
        '
        'sbpPanel2
        '
        Me.sbpPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbpPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpPanel2.Name = "sbpPanel2"
        Me.sbpPanel2.Text = " Current Unit ID# 99"
        Me.sbpPanel2.Width = 119
        '
        'sbpPanel3
        '
        Me.sbpPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpPanel3.Name = "sbpPanel3"
        Me.sbpPanel3.Width = 506
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.DefaultExt = "dat"
        Me.dlgOpenFile.Filter = "Data Files(*.dat)|*.dat"
        Me.dlgOpenFile.InitialDirectory = "c:\exlardata"
        Me.dlgOpenFile.Title = "Load Setup"
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.CreatePrompt = True
        Me.dlgSaveFile.DefaultExt = "dat"
        Me.dlgSaveFile.FileName = "default1.dat"
        Me.dlgSaveFile.Filter = "(*.dat)|*.dat"
        Me.dlgSaveFile.InitialDirectory = "c:\exlardata"
        Me.dlgSaveFile.RestoreDirectory = True
        Me.dlgSaveFile.Title = "Save Setup"
        '
        'srlPort
        '
        Me.srlPort.BaudRate = 19200
        Me.srlPort.DtrEnable = True
        Me.srlPort.ReadBufferSize = 64
        Me.srlPort.ReceivedBytesThreshold = 256
        Me.srlPort.RtsEnable = True
        Me.srlPort.WriteBufferSize = 64
        '
        'mnuMain
        '
        Me.mnuMain.BackColor = System.Drawing.Color.LightSteelBlue
        Me.mnuMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuComm, Me.mnuOptions, Me.mnuAbout})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(794, 24)
        Me.mnuMain.TabIndex = 2
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSave, Me.ToolStripMenuItem1, Me.mnuPrint, Me.ToolStripMenuItem2, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(129, 22)
        Me.mnuOpen.Text = "&Open. . ."
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(129, 22)
        Me.mnuSave.Text = "&Save As. . ."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(126, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(129, 22)
        Me.mnuPrint.Text = "&Print. . ."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(126, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(129, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuComm
        '
        Me.mnuComm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPortSet, Me.mnuLineSet})
        Me.mnuComm.Name = "mnuComm"
        Me.mnuComm.Size = New System.Drawing.Size(91, 20)
        Me.mnuComm.Text = "&Communication"
        '
        'mnuPortSet
        '
        Me.mnuPortSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCom1, Me.mnuCom2, Me.mnuCom3, Me.mnuCom4, Me.mnuCom5})
        Me.mnuPortSet.Name = "mnuPortSet"
        Me.mnuPortSet.Size = New System.Drawing.Size(128, 22)
        Me.mnuPortSet.Text = "&Port setting"
        '
        'mnuCom1
        '
        Me.mnuCom1.Name = "mnuCom1"
        Me.mnuCom1.Size = New System.Drawing.Size(101, 22)
        Me.mnuCom1.Text = "Com&1"
        '
        'mnuCom2
        '
        Me.mnuCom2.Name = "mnuCom2"
        Me.mnuCom2.Size = New System.Drawing.Size(101, 22)
        Me.mnuCom2.Text = "Com&2"
        '
        'mnuCom3
        '
        Me.mnuCom3.Name = "mnuCom3"
        Me.mnuCom3.Size = New System.Drawing.Size(101, 22)
        Me.mnuCom3.Text = "Com&3"
        '
        'mnuCom4
        '
        Me.mnuCom4.Name = "mnuCom4"
        Me.mnuCom4.Size = New System.Drawing.Size(101, 22)
        Me.mnuCom4.Text = "Com&4"
        '
        'mnuCom5
        '
        Me.mnuCom5.Name = "mnuCom5"
        Me.mnuCom5.Size = New System.Drawing.Size(101, 22)
        Me.mnuCom5.Text = "Com&5"
        '
        'mnuLineSet
        '
        Me.mnuLineSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRS232, Me.mnuRS485})
        Me.mnuLineSet.Name = "mnuLineSet"
        Me.mnuLineSet.Size = New System.Drawing.Size(128, 22)
        Me.mnuLineSet.Text = "&Line setting"
        '
        'mnuRS232
        '
        Me.mnuRS232.Name = "mnuRS232"
        Me.mnuRS232.Size = New System.Drawing.Size(107, 22)
        Me.mnuRS232.Text = "RS&232"
        '
        'mnuRS485
        '
        Me.mnuRS485.Name = "mnuRS485"
        Me.mnuRS485.Size = New System.Drawing.Size(107, 22)
        Me.mnuRS485.Text = "RS&485"
        '
        'mnuOptions
        '
        Me.mnuOptions.Checked = True
        Me.mnuOptions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDuplex, Me.mnuHyphen1, Me.mnuDefault, Me.ToolStripMenuItem3, Me.mnuAutoDetect, Me.ToolStripMenuItem4, Me.mnuIDPrompt})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(55, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuDuplex
        '
        Me.mnuDuplex.Name = "mnuDuplex"
        Me.mnuDuplex.Size = New System.Drawing.Size(188, 22)
        Me.mnuDuplex.Text = "&Enable duplex operation"
        '
        'mnuHyphen1
        '
        Me.mnuHyphen1.Name = "mnuHyphen1"
        Me.mnuHyphen1.Size = New System.Drawing.Size(185, 6)
        '
        'mnuDefault
        '
        Me.mnuDefault.Name = "mnuDefault"
        Me.mnuDefault.Size = New System.Drawing.Size(188, 22)
        Me.mnuDefault.Text = "&Restore default values"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(185, 6)
        '
        'mnuAutoDetect
        '
        Me.mnuAutoDetect.Checked = True
        Me.mnuAutoDetect.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuAutoDetect.Name = "mnuAutoDetect"
        Me.mnuAutoDetect.Size = New System.Drawing.Size(188, 22)
        Me.mnuAutoDetect.Text = "Enable Auto-Detect"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(185, 6)
        '
        'mnuIDPrompt
        '
        Me.mnuIDPrompt.Checked = True
        Me.mnuIDPrompt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuIDPrompt.Name = "mnuIDPrompt"
        Me.mnuIDPrompt.Size = New System.Drawing.Size(188, 22)
        Me.mnuIDPrompt.Text = "Prompt for ID number"
        '
        'mnuAbout
        '
        Me.mnuAbout.Enabled = False
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(47, 20)
        Me.mnuAbout.Text = "&About"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(794, 533)
        Me.Panel1.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpgModel)
        Me.TabControl1.Controls.Add(Me.tpgTuning)
        Me.TabControl1.Controls.Add(Me.tpgHoming)
        Me.TabControl1.Controls.Add(Me.tpgCommand)
        Me.TabControl1.Controls.Add(Me.tpgFault)
        Me.TabControl1.Controls.Add(Me.tpgMonDrive)
        Me.TabControl1.Controls.Add(Me.tpgUDLoad)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(794, 533)
        Me.TabControl1.TabIndex = 1
        '
        'tpgModel
        '
        Me.tpgModel.BackColor = System.Drawing.Color.Gainsboro
        Me.tpgModel.Controls.Add(Me.gpbSLModelSelect)
        Me.tpgModel.Controls.Add(Me.gpbSVModelSelect)
        Me.tpgModel.Location = New System.Drawing.Point(4, 22)
        Me.tpgModel.Name = "tpgModel"
        Me.tpgModel.Size = New System.Drawing.Size(786, 507)
        Me.tpgModel.TabIndex = 6
        Me.tpgModel.Text = "Model Selection"
        '
        'gpbSLModelSelect
        '
        Me.gpbSLModelSelect.BackColor = System.Drawing.Color.Silver
        Me.gpbSLModelSelect.Controls.Add(Me.optSL4008)
        Me.gpbSLModelSelect.Controls.Add(Me.optSL4075)
        Me.gpbSLModelSelect.Controls.Add(Me.optSL4050)
        Me.gpbSLModelSelect.Controls.Add(Me.optSL2035)
        Me.gpbSLModelSelect.Controls.Add(Me.optSL4020)
        Me.gpbSLModelSelect.Controls.Add(Me.optSL2015)
        Me.gpbSLModelSelect.Controls.Add(Me.optSL2008)
        Me.gpbSLModelSelect.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbSLModelSelect.ForeColor = System.Drawing.Color.Navy
        Me.gpbSLModelSelect.Location = New System.Drawing.Point(240, 80)
        Me.gpbSLModelSelect.Name = "gpbSLModelSelect"
        Me.gpbSLModelSelect.Size = New System.Drawing.Size(306, 346)
        Me.gpbSLModelSelect.TabIndex = 1
        Me.gpbSLModelSelect.TabStop = False
        Me.gpbSLModelSelect.Text = "Select Model"
        '
        'optSL4008
        '
        Me.optSL4008.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSL4008.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSL4008.ForeColor = System.Drawing.Color.Black
        Me.optSL4008.Location = New System.Drawing.Point(55, 155)
        Me.optSL4008.Name = "optSL4008"
        Me.optSL4008.Size = New System.Drawing.Size(197, 21)
        Me.optSL4008.TabIndex = 7
        Me.optSL4008.Text = "SL4P/SL4Px-08-460"
        '
        'optSL4075
        '
        Me.optSL4075.AutoSize = True
        Me.optSL4075.ForeColor = System.Drawing.Color.Black
        Me.optSL4075.Location = New System.Drawing.Point(55, 274)
        Me.optSL4075.Name = "optSL4075"
        Me.optSL4075.Size = New System.Drawing.Size(178, 24)
        Me.optSL4075.TabIndex = 6
        Me.optSL4075.Text = "SL5P/SL5Px-75-460"
        Me.optSL4075.UseVisualStyleBackColor = True
        '
        'optSL4050
        '
        Me.optSL4050.AutoSize = True
        Me.optSL4050.ForeColor = System.Drawing.Color.Black
        Me.optSL4050.Location = New System.Drawing.Point(55, 232)
        Me.optSL4050.Name = "optSL4050"
        Me.optSL4050.Size = New System.Drawing.Size(178, 24)
        Me.optSL4050.TabIndex = 5
        Me.optSL4050.Text = "SL5P/SL5Px-50-460"
        Me.optSL4050.UseVisualStyleBackColor = True
        '
        'optSL2035
        '
        Me.optSL2035.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSL2035.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSL2035.ForeColor = System.Drawing.Color.Black
        Me.optSL2035.Location = New System.Drawing.Point(55, 116)
        Me.optSL2035.Name = "optSL2035"
        Me.optSL2035.Size = New System.Drawing.Size(197, 21)
        Me.optSL2035.TabIndex = 3
        Me.optSL2035.Text = "SL4P/SL4Px-35-230"
        '
        'optSL4020
        '
        Me.optSL4020.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSL4020.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSL4020.ForeColor = System.Drawing.Color.Black
        Me.optSL4020.Location = New System.Drawing.Point(55, 194)
        Me.optSL4020.Name = "optSL4020"
        Me.optSL4020.Size = New System.Drawing.Size(197, 20)
        Me.optSL4020.TabIndex = 4
        Me.optSL4020.Text = "SL4P/SL4Px-20-460"
        '
        'optSL2015
        '
        Me.optSL2015.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSL2015.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSL2015.ForeColor = System.Drawing.Color.Black
        Me.optSL2015.Location = New System.Drawing.Point(55, 77)
        Me.optSL2015.Name = "optSL2015"
        Me.optSL2015.Size = New System.Drawing.Size(197, 21)
        Me.optSL2015.TabIndex = 2
        Me.optSL2015.Text = "SL3P/SL3Px-15-230"
        '
        'optSL2008
        '
        Me.optSL2008.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSL2008.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSL2008.ForeColor = System.Drawing.Color.Black
        Me.optSL2008.Location = New System.Drawing.Point(55, 39)
        Me.optSL2008.Name = "optSL2008"
        Me.optSL2008.Size = New System.Drawing.Size(197, 20)
        Me.optSL2008.TabIndex = 1
        Me.optSL2008.Text = "SL3P/SL3Px-08-230"
        '
        'gpbSVModelSelect
        '
        Me.gpbSVModelSelect.BackColor = System.Drawing.Color.Silver
        Me.gpbSVModelSelect.Controls.Add(Me.optSV4075)
        Me.gpbSVModelSelect.Controls.Add(Me.optSV4050)
        Me.gpbSVModelSelect.Controls.Add(Me.optSV2035)
        Me.gpbSVModelSelect.Controls.Add(Me.optSV4020)
        Me.gpbSVModelSelect.Controls.Add(Me.optSV201510v)
        Me.gpbSVModelSelect.Controls.Add(Me.optSV200810v)
        Me.gpbSVModelSelect.Controls.Add(Me.optSV2015)
        Me.gpbSVModelSelect.Controls.Add(Me.optSV2008)
        Me.gpbSVModelSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbSVModelSelect.ForeColor = System.Drawing.Color.Navy
        Me.gpbSVModelSelect.Location = New System.Drawing.Point(240, 80)
        Me.gpbSVModelSelect.Name = "gpbSVModelSelect"
        Me.gpbSVModelSelect.Size = New System.Drawing.Size(306, 346)
        Me.gpbSVModelSelect.TabIndex = 0
        Me.gpbSVModelSelect.TabStop = False
        Me.gpbSVModelSelect.Text = "Select Model"
        '
        'optSV4075
        '
        Me.optSV4075.AutoSize = True
        Me.optSV4075.ForeColor = System.Drawing.Color.Black
        Me.optSV4075.Location = New System.Drawing.Point(103, 299)
        Me.optSV4075.Name = "optSV4075"
        Me.optSV4075.Size = New System.Drawing.Size(88, 22)
        Me.optSV4075.TabIndex = 7
        Me.optSV4075.Text = " SV4075"
        Me.optSV4075.UseVisualStyleBackColor = True
        '
        'optSV4050
        '
        Me.optSV4050.AutoSize = True
        Me.optSV4050.ForeColor = System.Drawing.Color.Black
        Me.optSV4050.Location = New System.Drawing.Point(103, 258)
        Me.optSV4050.Name = "optSV4050"
        Me.optSV4050.Size = New System.Drawing.Size(88, 22)
        Me.optSV4050.TabIndex = 6
        Me.optSV4050.Text = " SV4050"
        Me.optSV4050.UseVisualStyleBackColor = True
        '
        'optSV2035
        '
        Me.optSV2035.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSV2035.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSV2035.ForeColor = System.Drawing.Color.Black
        Me.optSV2035.Location = New System.Drawing.Point(103, 185)
        Me.optSV2035.Name = "optSV2035"
        Me.optSV2035.Size = New System.Drawing.Size(141, 31)
        Me.optSV2035.TabIndex = 5
        Me.optSV2035.Text = " SV2035"
        '
        'optSV4020
        '
        Me.optSV4020.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSV4020.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSV4020.ForeColor = System.Drawing.Color.Black
        Me.optSV4020.Location = New System.Drawing.Point(103, 222)
        Me.optSV4020.Name = "optSV4020"
        Me.optSV4020.Size = New System.Drawing.Size(141, 31)
        Me.optSV4020.TabIndex = 4
        Me.optSV4020.Text = " SV4020"
        '
        'optSV201510v
        '
        Me.optSV201510v.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSV201510v.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSV201510v.ForeColor = System.Drawing.Color.Black
        Me.optSV201510v.Location = New System.Drawing.Point(103, 148)
        Me.optSV201510v.Name = "optSV201510v"
        Me.optSV201510v.Size = New System.Drawing.Size(141, 31)
        Me.optSV201510v.TabIndex = 3
        Me.optSV201510v.Text = " SV2015 - 10v"
        '
        'optSV200810v
        '
        Me.optSV200810v.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSV200810v.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSV200810v.ForeColor = System.Drawing.Color.Black
        Me.optSV200810v.Location = New System.Drawing.Point(103, 73)
        Me.optSV200810v.Name = "optSV200810v"
        Me.optSV200810v.Size = New System.Drawing.Size(141, 31)
        Me.optSV200810v.TabIndex = 2
        Me.optSV200810v.Text = " SV2008 - 10v"
        '
        'optSV2015
        '
        Me.optSV2015.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSV2015.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSV2015.ForeColor = System.Drawing.Color.Black
        Me.optSV2015.Location = New System.Drawing.Point(103, 110)
        Me.optSV2015.Name = "optSV2015"
        Me.optSV2015.Size = New System.Drawing.Size(141, 31)
        Me.optSV2015.TabIndex = 1
        Me.optSV2015.Text = " SV2015"
        '
        'optSV2008
        '
        Me.optSV2008.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optSV2008.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSV2008.ForeColor = System.Drawing.Color.Black
        Me.optSV2008.Location = New System.Drawing.Point(103, 36)
        Me.optSV2008.Name = "optSV2008"
        Me.optSV2008.Size = New System.Drawing.Size(141, 31)
        Me.optSV2008.TabIndex = 0
        Me.optSV2008.Text = " SV2008"
        '
        'tpgTuning
        '
        Me.tpgTuning.BackColor = System.Drawing.Color.Silver
        Me.tpgTuning.Controls.Add(Me.gpbMPoles)
        Me.tpgTuning.Controls.Add(Me.gpbDrivetune)
        Me.tpgTuning.Controls.Add(Me.gpbPwrOnDelay)
        Me.tpgTuning.Controls.Add(Me.gpbActuatorSU)
        Me.tpgTuning.Controls.Add(Me.gpbValveSpec)
        Me.tpgTuning.Location = New System.Drawing.Point(4, 22)
        Me.tpgTuning.Name = "tpgTuning"
        Me.tpgTuning.Size = New System.Drawing.Size(786, 507)
        Me.tpgTuning.TabIndex = 0
        Me.tpgTuning.Text = "Tuning Setup"
        '
        'gpbMPoles
        '
        Me.gpbMPoles.Controls.Add(Me.nudMPoles)
        Me.gpbMPoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbMPoles.ForeColor = System.Drawing.Color.Navy
        Me.gpbMPoles.Location = New System.Drawing.Point(253, 49)
        Me.gpbMPoles.Name = "gpbMPoles"
        Me.gpbMPoles.Size = New System.Drawing.Size(120, 138)
        Me.gpbMPoles.TabIndex = 4
        Me.gpbMPoles.TabStop = False
        Me.gpbMPoles.Text = "Motor poles"
        '
        'nudMPoles
        '
        Me.nudMPoles.BackColor = System.Drawing.Color.White
        Me.nudMPoles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudMPoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMPoles.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudMPoles.Location = New System.Drawing.Point(30, 56)
        Me.nudMPoles.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudMPoles.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudMPoles.Name = "nudMPoles"
        Me.nudMPoles.ReadOnly = True
        Me.nudMPoles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudMPoles.Size = New System.Drawing.Size(63, 28)
        Me.nudMPoles.TabIndex = 0
        Me.nudMPoles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMPoles.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'gpbDrivetune
        '
        Me.gpbDrivetune.Controls.Add(Me.Label25)
        Me.gpbDrivetune.Controls.Add(Me.lblDeadband)
        Me.gpbDrivetune.Controls.Add(Me.Label24)
        Me.gpbDrivetune.Controls.Add(Me.hsbDeadband)
        Me.gpbDrivetune.Controls.Add(Me.lblOffset)
        Me.gpbDrivetune.Controls.Add(Me.Label22)
        Me.gpbDrivetune.Controls.Add(Me.hsbOffset)
        Me.gpbDrivetune.Controls.Add(Me.lblGainScale)
        Me.gpbDrivetune.Controls.Add(Me.Label20)
        Me.gpbDrivetune.Controls.Add(Me.hsbGainScale)
        Me.gpbDrivetune.Controls.Add(Me.lblGainDerv)
        Me.gpbDrivetune.Controls.Add(Me.Label18)
        Me.gpbDrivetune.Controls.Add(Me.hsbGainDerv)
        Me.gpbDrivetune.Controls.Add(Me.lblGainIntg)
        Me.gpbDrivetune.Controls.Add(Me.Label16)
        Me.gpbDrivetune.Controls.Add(Me.hsbGainIntg)
        Me.gpbDrivetune.Controls.Add(Me.lblGainProp)
        Me.gpbDrivetune.Controls.Add(Me.Label14)
        Me.gpbDrivetune.Controls.Add(Me.hsbGainProp)
        Me.gpbDrivetune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbDrivetune.ForeColor = System.Drawing.Color.Navy
        Me.gpbDrivetune.Location = New System.Drawing.Point(410, 127)
        Me.gpbDrivetune.Name = "gpbDrivetune"
        Me.gpbDrivetune.Size = New System.Drawing.Size(325, 330)
        Me.gpbDrivetune.TabIndex = 3
        Me.gpbDrivetune.TabStop = False
        Me.gpbDrivetune.Text = "Drive tuning"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(134, 289)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 12)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "-< 0 >+"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeadband
        '
        Me.lblDeadband.BackColor = System.Drawing.Color.White
        Me.lblDeadband.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeadband.ForeColor = System.Drawing.Color.Black
        Me.lblDeadband.Location = New System.Drawing.Point(262, 228)
        Me.lblDeadband.Name = "lblDeadband"
        Me.lblDeadband.Size = New System.Drawing.Size(47, 17)
        Me.lblDeadband.TabIndex = 23
        Me.lblDeadband.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(16, 234)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 12)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Deadband (% +/-)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbDeadband
        '
        Me.hsbDeadband.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbDeadband.Location = New System.Drawing.Point(16, 246)
        Me.hsbDeadband.Maximum = 107
        Me.hsbDeadband.Name = "hsbDeadband"
        Me.hsbDeadband.Size = New System.Drawing.Size(293, 18)
        Me.hsbDeadband.TabIndex = 21
        Me.hsbDeadband.Value = 1
        '
        'lblOffset
        '
        Me.lblOffset.BackColor = System.Drawing.Color.White
        Me.lblOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOffset.ForeColor = System.Drawing.Color.Black
        Me.lblOffset.Location = New System.Drawing.Point(262, 283)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(47, 17)
        Me.lblOffset.TabIndex = 20
        Me.lblOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(16, 289)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 12)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Offset (% / 1rev.)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbOffset
        '
        Me.hsbOffset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbOffset.Location = New System.Drawing.Point(16, 301)
        Me.hsbOffset.Maximum = 264
        Me.hsbOffset.Minimum = -255
        Me.hsbOffset.Name = "hsbOffset"
        Me.hsbOffset.Size = New System.Drawing.Size(293, 17)
        Me.hsbOffset.TabIndex = 18
        Me.hsbOffset.Value = 1
        '
        'lblGainScale
        '
        Me.lblGainScale.BackColor = System.Drawing.Color.White
        Me.lblGainScale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGainScale.ForeColor = System.Drawing.Color.Black
        Me.lblGainScale.Location = New System.Drawing.Point(262, 174)
        Me.lblGainScale.Name = "lblGainScale"
        Me.lblGainScale.Size = New System.Drawing.Size(47, 18)
        Me.lblGainScale.TabIndex = 17
        Me.lblGainScale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(16, 180)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 12)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Gain scaling factor (%)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbGainScale
        '
        Me.hsbGainScale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbGainScale.Location = New System.Drawing.Point(16, 192)
        Me.hsbGainScale.Maximum = 264
        Me.hsbGainScale.Name = "hsbGainScale"
        Me.hsbGainScale.Size = New System.Drawing.Size(293, 19)
        Me.hsbGainScale.TabIndex = 15
        '
        'lblGainDerv
        '
        Me.lblGainDerv.BackColor = System.Drawing.Color.White
        Me.lblGainDerv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGainDerv.ForeColor = System.Drawing.Color.Black
        Me.lblGainDerv.Location = New System.Drawing.Point(262, 127)
        Me.lblGainDerv.Name = "lblGainDerv"
        Me.lblGainDerv.Size = New System.Drawing.Size(47, 17)
        Me.lblGainDerv.TabIndex = 14
        Me.lblGainDerv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(16, 133)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 11)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Derivative gain (%)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hsbGainDerv
        '
        Me.hsbGainDerv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.hsbGainDerv.Location = New System.Drawing.Point(16, 144)
        Me.hsbGainDerv.Maximum = 520
        Me.hsbGainDerv.Name = "hsbGainDerv"
        Me.hsbGainDerv.Size = New System.Drawing.Size(293, 18)
        Me.hsbGainDerv.TabIndex = 12
        Me.hsbGainDerv.Value = 1
        '
        'lblGainIntg
        '
        Me.lblGainIntg.BackColor = System.Drawing.Color.White
        Me.lblGainIntg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGainIntg.ForeColor = System.Drawing.Color.Black
        Me.lblGainIntg.Location = New System.Drawing.Point(262, 72)
        Me.lblGainIntg.Name = "lblGainIntg"
        Me.lblGainIntg.Size = New System.Drawing.Size(47, 17)
        Me.lblGainIntg.TabIndex = 11
        Me.lblGainIntg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
