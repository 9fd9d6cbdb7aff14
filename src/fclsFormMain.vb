' Option Compare Text makes =, <>, Like, InStr and similar string comparisons written in this file
' ignore case, so "COM1" equals "com1" here. The rest declares the fields of the main form class.
' Public flags, strings, a byte and two arrays serve as shared state that other code in the class,
' or any holder of a form reference, reads and writes. One field is declared for each control and
' component the form uses: a serial port, menu items, four tab pages (tpgModel, tpgTuning,
' tpgMonDrive, tpgUDLoad), a status bar, file dialogs and a print document. A method can declare
' Handles on any WithEvents field, and its handler attaches only when an object is assigned to
' that field, moving to any later object assigned. No field here has an initializer, so each
' starts at its type's default until code sets it.
Option Compare Text
Imports System
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.IO.IsolatedStorage
Imports System.IO.Ports
Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region "GLOBAL"
    ''' <summary>
    ''' Each Boolean starts False. Being Public fields rather than properties, any code holding the
    ''' form can set them, and nothing runs when they change, so code that depends on one must read
    ''' it again to see a new value.
    ''' </summary>
    Public gblnFromScan As Boolean
    Public gblnSaved As Boolean
    Public gblnStopped As Boolean
    Public gblnNeeded As Boolean
    Public gblnWaiting As Boolean
    Public gblnOkCRC As Boolean
    Public gblnFileSave As Boolean
    Public gblnReceived As Boolean
    Public gblnVersionS As Boolean
    Public gblnSent As Boolean
    ''' <summary>
    ''' Each String starts as Nothing. VB operators such as &amp; and = treat Nothing like a
    ''' zero-length string, but calling an instance member such as .Length or .Trim() on one that
    ''' was never assigned throws NullReferenceException.
    ''' </summary>
    Public gstrModel As String
    Public gstrTimes As String
    Public gstrRxd As String
    Public gstrTemp As String
    Public gstrPort As String
    Public gstrLine As String
    Public gstrOption As String
    Public gstrFormName As String
    Public gstrMailName As String
    ''' <summary>
    ''' A Byte holds 0 to 255 and starts at 0; with VB's default overflow checking, storing 255 + 1
    ''' or a negative value raises OverflowException rather than wrapping.
    ''' </summary>
    Public gbytEcho As Byte
    ''' <summary>
    ''' These two arrays are declared without bounds, so each is Nothing until ReDim gives it a
    ''' size. Indexing one or reading its Length before then throws NullReferenceException. ReDim
    ''' without Preserve discards the existing contents.
    ''' </summary>
    Public gstrPar() As String
    ''' <summary>
    ''' Elements are Byte, so each entry is limited to 0 to 255. The two arrays are sized by
    ''' separate ReDim statements, so code that walks both with one index relies on them having been
    ''' given matching bounds.
    ''' </summary>
    Public gbytParLen() As Byte

#End Region

    ''' <summary>
    ''' SerialPort raises DataReceived, ErrorReceived and PinChanged on a thread-pool thread, not
    ''' the UI thread. A handler attached through this WithEvents field must therefore marshal any
    ''' update to the form's controls through Invoke or BeginInvoke. Opening the port throws if it
    ''' is already open or its PortName is in use by another process.
    ''' </summary>
    Friend WithEvents srlPort As System.IO.Ports.SerialPort
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPortSet As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These five menu items are separate fields rather than an array, so code that must act on all
    ''' of them, such as changing each one's Checked state, has to name every field.
    ''' </summary>
    Friend WithEvents mnuCom1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCom2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCom3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCom4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCom5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLineSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRS232 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRS485 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDuplex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHyphen1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAutoDetect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIDPrompt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgModel As System.Windows.Forms.TabPage
    Friend WithEvents gpbSVModelSelect As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RadioButton with AutoCheck on clears only the other radio buttons in the same parent
    ''' container. Buttons placed in different group boxes are therefore not mutually exclusive with
    ''' each other, and code must clear the other group itself if only one selection may stand.
    ''' </summary>
    Friend WithEvents optSV2035 As System.Windows.Forms.RadioButton
    Friend WithEvents optSV4020 As System.Windows.Forms.RadioButton
    Friend WithEvents optSV201510v As System.Windows.Forms.RadioButton
    Friend WithEvents optSV200810v As System.Windows.Forms.RadioButton
    Friend WithEvents optSV2015 As System.Windows.Forms.RadioButton
    Friend WithEvents optSV2008 As System.Windows.Forms.RadioButton
    Friend WithEvents tpgTuning As System.Windows.Forms.TabPage
    Friend WithEvents gpbMPoles As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept within Minimum and Maximum; assigning a value outside
    ''' that range in code throws ArgumentOutOfRangeException instead of clamping.
    ''' </summary>
    Friend WithEvents nudMPoles As System.Windows.Forms.NumericUpDown
    Friend WithEvents gpbDrivetune As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblDeadband As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Code can set an HScrollBar's Value anywhere from Minimum to Maximum, but user dragging stops
    ''' at Maximum - LargeChange + 1. With Minimum 0, Maximum 100 and LargeChange 10, the thumb
    ''' reaches 91 at most. Setting Value outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException, and the same holds for each scroll bar in this group.
    ''' </summary>
    Friend WithEvents hsbDeadband As System.Windows.Forms.HScrollBar
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents hsbOffset As System.Windows.Forms.HScrollBar
    Friend WithEvents lblGainScale As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents hsbGainScale As System.Windows.Forms.HScrollBar
    Friend WithEvents lblGainDerv As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents hsbGainDerv As System.Windows.Forms.HScrollBar
    Friend WithEvents lblGainIntg As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents hsbGainIntg As System.Windows.Forms.HScrollBar
    Friend WithEvents lblGainProp As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents hsbGainProp As System.Windows.Forms.HScrollBar
    Friend WithEvents gpbPwrOnDelay As System.Windows.Forms.GroupBox
    Friend WithEvents lblPwrOnDelay As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents hsbPwrOnDelay As System.Windows.Forms.HScrollBar
    Friend WithEvents gpbActuatorSU As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblAccel As System.Windows.Forms.Label
    Friend WithEvents lblCurrentPeak As System.Windows.Forms.Label
    Friend WithEvents lblSpdRet As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSpdExt As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkFltOutput11 As System.Windows.Forms.CheckBox
    Friend WithEvents tpgMonDrive As System.Windows.Forms.TabPage
    Friend WithEvents lblLiteStop As System.Windows.Forms.Label
    Friend WithEvents lblLiteMon As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents lblCRC As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents lblNumBytes As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents lblFCode As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents lblIDNum As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents lblMonData As System.Windows.Forms.Label
    Friend WithEvents btnMonStop As System.Windows.Forms.Button
    Friend WithEvents btnMonStart As System.Windows.Forms.Button
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    ''' <summary>
    ''' The output, input and fault labels come in sets of sixteen, numbered 0 to 15, and are
    ''' declared as separate fields. A loop over one set needs an array built from these fields or a
    ''' lookup by control name.
    ''' </summary>
    Friend WithEvents lblOutput15 As System.Windows.Forms.Label
    Friend WithEvents lblOutput14 As System.Windows.Forms.Label
    Friend WithEvents lblOutput13 As System.Windows.Forms.Label
    Friend WithEvents lblOutput12 As System.Windows.Forms.Label
    Friend WithEvents lblOutput11 As System.Windows.Forms.Label
    Friend WithEvents lblOutput10 As System.Windows.Forms.Label
    Friend WithEvents lblOutput9 As System.Windows.Forms.Label
    Friend WithEvents lblOutput8 As System.Windows.Forms.Label
    Friend WithEvents lblOutput7 As System.Windows.Forms.Label
    Friend WithEvents lblOutput6 As System.Windows.Forms.Label
    Friend WithEvents lblOutput5 As System.Windows.Forms.Label
    Friend WithEvents lblOutput4 As System.Windows.Forms.Label
    Friend WithEvents lblOutput3 As System.Windows.Forms.Label
    Friend WithEvents lblOutput2 As System.Windows.Forms.Label
    Friend WithEvents lblOutput1 As System.Windows.Forms.Label
    Friend WithEvents lblOutput0 As System.Windows.Forms.Label
    Friend WithEvents lblInput15 As System.Windows.Forms.Label
    Friend WithEvents lblInput14 As System.Windows.Forms.Label
    Friend WithEvents lblInput13 As System.Windows.Forms.Label
    Friend WithEvents lblInput12 As System.Windows.Forms.Label
    Friend WithEvents lblInput11 As System.Windows.Forms.Label
    Friend WithEvents lblInput10 As System.Windows.Forms.Label
    Friend WithEvents lblInput9 As System.Windows.Forms.Label
    Friend WithEvents lblInput8 As System.Windows.Forms.Label
    Friend WithEvents lblInput7 As System.Windows.Forms.Label
    Friend WithEvents lblInput6 As System.Windows.Forms.Label
    Friend WithEvents lblInput5 As System.Windows.Forms.Label
    Friend WithEvents lblInput4 As System.Windows.Forms.Label
    Friend WithEvents lblInput3 As System.Windows.Forms.Label
    Friend WithEvents lblInput2 As System.Windows.Forms.Label
    Friend WithEvents lblInput1 As System.Windows.Forms.Label
    Friend WithEvents lblInput0 As System.Windows.Forms.Label
    Friend WithEvents lblFault15 As System.Windows.Forms.Label
    Friend WithEvents lblFault14 As System.Windows.Forms.Label
    Friend WithEvents lblFault13 As System.Windows.Forms.Label
    Friend WithEvents lblFault12 As System.Windows.Forms.Label
    Friend WithEvents lblFault11 As System.Windows.Forms.Label
    Friend WithEvents lblFault10 As System.Windows.Forms.Label
    Friend WithEvents lblFault9 As System.Windows.Forms.Label
    Friend WithEvents lblFault8 As System.Windows.Forms.Label
    Friend WithEvents lblFault7 As System.Windows.Forms.Label
    Friend WithEvents lblFault6 As System.Windows.Forms.Label
    Friend WithEvents lblFault5 As System.Windows.Forms.Label
    Friend WithEvents lblFault4 As System.Windows.Forms.Label
    Friend WithEvents lblFault3 As System.Windows.Forms.Label
    Friend WithEvents lblFault2 As System.Windows.Forms.Label
    Friend WithEvents lblFault1 As System.Windows.Forms.Label
    Friend WithEvents lblFault0 As System.Windows.Forms.Label
    Friend WithEvents gpbMonStatus As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents btnResetPlus As System.Windows.Forms.Button
    Friend WithEvents btnResetMinus As System.Windows.Forms.Button
    Friend WithEvents chkTempF As System.Windows.Forms.CheckBox
    Friend WithEvents lblTemperature As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblPeakPlus As System.Windows.Forms.Label
    Friend WithEvents lblPeakMinus As System.Windows.Forms.Label
    Friend WithEvents lblCurrentMon As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblReadError As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblAbsPos As System.Windows.Forms.Label
    Friend WithEvents lblZeroOS As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblLVDTPos As System.Windows.Forms.Label
    Friend WithEvents lblActualPos As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblFeedbackOut As System.Windows.Forms.Label
    Friend WithEvents lblCommandPos As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tpgUDLoad As System.Windows.Forms.TabPage
    Friend WithEvents gpbVersion As System.Windows.Forms.GroupBox
    Friend WithEvents optVersionS As System.Windows.Forms.RadioButton
    Friend WithEvents optVersionR As System.Windows.Forms.RadioButton
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents gpbScan As System.Windows.Forms.GroupBox
    Friend WithEvents btnScanStop As System.Windows.Forms.Button
    Friend WithEvents lblNumFound As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, so reading Items(SelectedIndex) without
    ''' checking it first throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents lstDriveID As System.Windows.Forms.ListBox
    Friend WithEvents btnScanStart As System.Windows.Forms.Button
    Friend WithEvents gpbIDNumber As System.Windows.Forms.GroupBox
    Friend WithEvents txtIDNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnReadIDNum As System.Windows.Forms.Button
    Friend WithEvents btnSendIDNum As System.Windows.Forms.Button
    Friend WithEvents gpbDriveComm As System.Windows.Forms.GroupBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    ''' <summary>
    ''' ProgressBar.Value must stay within Minimum and Maximum, which are 0 and 100 unless changed.
    ''' Assigning outside that range throws ArgumentOutOfRangeException, while Increment and
    ''' PerformStep stop at the bounds instead.
    ''' </summary>
    Friend WithEvents pgbCommStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents lblFileStatus As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents lblMainStatus As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents optSV4075 As System.Windows.Forms.RadioButton
    Friend WithEvents optSV4050 As System.Windows.Forms.RadioButton
    Friend WithEvents gpbSLModelSelect As System.Windows.Forms.GroupBox
    Friend WithEvents optSL4008 As System.Windows.Forms.RadioButton
    Friend WithEvents optSL4075 As System.Windows.Forms.RadioButton
    Friend WithEvents optSL4050 As System.Windows.Forms.RadioButton
    Friend WithEvents optSL2035 As System.Windows.Forms.RadioButton
    Friend WithEvents optSL4020 As System.Windows.Forms.RadioButton
    Friend WithEvents optSL2015 As System.Windows.Forms.RadioButton
    Friend WithEvents optSL2008 As System.Windows.Forms.RadioButton
    Friend WithEvents mnuDefault As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is Private, unlike the control fields, so only code inside this class can reach
    ''' this container of components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' FileName reflects a user choice only when ShowDialog has returned DialogResult.OK, so
    ''' callers check that result before reading it.
    ''' </summary>
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' StatusBar shows these panels only while its ShowPanels property is True; otherwise it
    ''' displays its own Text and the panels stay hidden.
    ''' </summary>
    Friend WithEvents sbpPanel0 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpPanel3 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' PrintDocument.Print raises PrintPage once per page and keeps raising it while the handler
    ''' sets e.HasMorePages to True. A multi-page handler must therefore keep its position between
    ''' calls in fields outside the event arguments.
    ''' </summary>
    Friend WithEvents docPrinter As System.Drawing.Printing.PrintDocument

End Class
