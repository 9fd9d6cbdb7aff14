' Handles the main form's send buttons, its sliders and its startup and shutdown. Each send button
' resolves the unit version letter into gstrVersion, either through CommSetup when auto-detect is
' on or from the option buttons, then clears gstrRxd and gblnReceived and sends the value by the S
' path or the R path. Each slider handler turns the raw scroll value into display text, calls
' ChangeIndicator and paints its label yellow. Load runs folder creation, the INI file, the COM
' menu, InitRead and the defaults in a fixed order. Option Compare Text makes every string
' comparison here case-insensitive, so gstrModel "8V" also matches "8v".
Option Compare Text
Imports System.Windows.Forms.Control
Imports System.IO.Ports
Imports System.Threading
Imports System.Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the hex unit ID typed in txtIDNumber to the unit. On the R path it reads the ID back
    ''' and compares it with what was typed.
    ''' </summary>
    Private Sub btnSendIDNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendIDNum.Click
        Dim blnPort As Boolean = True
        Dim bytNum As Byte
        Dim bytSend(0 To 4) As Byte
        Dim strSend As String
        Dim strNumSend As String
        Dim strReceive As String = ""
        Dim sngWaitTime As Double

        bytNum = 0

        Try
            ' The single-unit warning appears only when mnuIDPrompt is checked. Cancel leaves the
            ' port and the text box untouched.
            If mnuIDPrompt.Checked Then
                If MessageBox.Show("Verify connection to a SINGLE UNIT ONLY.", "Read ID number", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Cancel Then Exit Sub
                Refresh()
            End If

            ' blnPort starts True and is tested after CommSetup, so a False value means
            ' communications failed; the port is closed and the click ends before anything is
            ' sent.
            If mnuAutoDetect.Checked Then
                Call CommSetup(blnPort) 'check communications
                If blnPort = False Then
                    If srlPort.IsOpen Then srlPort.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                ' After CommSetup, gstrVersion must hold at least two characters: the first goes
                ' to lblVersion and the second becomes the version letter, so "xR" shows "x" and
                ' selects R. A shorter string makes Substring throw, which lands in MainErrTrap.
                lblVersion.Text = gstrVersion.Substring(0, 1)
                gstrVersion = gstrVersion.Substring(1, 1)

                ' A letter other than R or S leaves both option buttons as they were, and nothing
                ' is sent below.
                Select Case gstrVersion
                    Case "R"
                        optVersionR.Checked = True
                    Case "S"
                        optVersionS.Checked = True
                End Select

            Else
                ' In manual mode the version comes from the option buttons. If neither is checked,
                ' gstrVersion keeps whatever value it already had.
                If srlPort.IsOpen = False Then srlPort.Open()

                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select

                ' The 256-byte threshold set here is lowered to 4 plus the echo count on the R
                ' path just before the read-back.
                srlPort.ReceivedBytesThreshold = 256
                Call ScaleFactor()
            End If

            ' The raw entry is kept so it can be put back into the box and compared with the
            ' echoed ID, even if later steps change the text.
            strNumSend = txtIDNumber.Text

            ' The entry is read as hex, for example "1F" gives &h1F = 31. An empty box gives
            ' Val("&h") = 0. Anything above FF overflows CByte and goes to the Catch.
            bytSend(0) = CByte(Val("&h" & txtIDNumber.Text))
            bytNum = bytSend(0)
            ' strSend is the one ID byte as a character in gstrEncoding, used only by the S path.
            strSend = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytSend, 0, 1)

            ' Shared receive state is cleared before any exchange, so a reply left from an earlier
            ' command is not taken as this one's.
            gstrRxd = ""
            gblnReceived = False

            ' Black on the box marks a transfer in progress. The success path and both R failure
            ' paths set it back to white.
            With txtIDNumber
                .BackColor = Color.Black
                .ForeColor = Color.White
                .Refresh()
            End With

            Select Case gstrVersion
                ' The S payload is two characters: a zero byte, then the ID byte. The bytSend
                ' buffer and strReceive are reused here to build it before OmniSend gets code 62.
                Case "S"
                    gblnVersionS = True
                    bytSend(0) = 0
                    strReceive = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytSend, 0, 1)
                    strReceive = strReceive & strSend
                    Call OmniSend(62, 1, strReceive)

                Case "R"
                    ' gbytEcho is 4 when RS232 is checked and 0 otherwise. It is added to the
                    ' expected reply length so that echoed bytes count toward the threshold.
                    gbytEcho = 0
                    If mnuRS232.Checked Then gbytEcho = 4

                    gblnVersionS = False
                    ' Both buffers are emptied so leftover bytes are not mixed into the write
                    ' command or its reply.
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                    End With

                    ' The write frame is five bytes: header &H99, two command bytes, the ID byte,
                    ' then &HD.
                    bytSend(0) = &H99  'set up write ID command
                    bytSend(1) = &H49
                    bytSend(2) = &H44
                    bytSend(3) = bytNum
                    bytSend(4) = &HD
                    srlPort.Write(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytSend, 0, 5))  'send ID command
                    ' Spins until the output buffer is empty, so the 0.2 s pause is counted from
                    ' the end of transmission rather than from the Write call.
                    Do
                    Loop Until srlPort.BytesToWrite = 0

                    ' DateAndTime.Timer is seconds since midnight, so adding 0.2 sets a deadline
                    ' 200 ms ahead. The loop below runs until TimeUp reports that deadline.
                    sngWaitTime = DateAndTime.Timer + 0.2 'determine pause length
                    Do
                        If TimeUp(sngWaitTime) Then Exit Do 'pause
                    Loop

                    ' Whatever arrived during the pause is thrown away before the read command,
                    ' and the threshold is set to the read reply size: 4 bytes, or 8 when echo is
                    ' on.
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                        .ReceivedBytesThreshold = 4 + gbytEcho
                    End With

                    ' The read frame is the write frame without the ID byte: header, the same two
                    ' command bytes, and &HD.
                    bytSend(0) = &H99  'set up read ID command
                    bytSend(1) = &H49
                    bytSend(2) = &H44
                    bytSend(3) = &HD
                    ' UniRead is given gblnReceived and strReceive as variables, and both are
                    ' tested after the call to decide success.
                    Call UniRead(gblnReceived, strReceive, System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytSend, 0, 4)) 'read ID number
                    ' On a failed read only the box colours are restored. The port stays open and
                    ' the status labels keep their old text.
                    If gblnReceived = False Then 'read error
                        With txtIDNumber
                            .BackColor = Color.White
                            .ForeColor = Color.Black
                        End With
                        Exit Sub 'exit
                    End If

                    ' The ID is taken from the reply character at index 2, then Asc and Hex turn
                    ' it into uppercase hex without leading zeros. For example, code 10 becomes
                    ' "A" and is then padded to "0A".
                    strReceive = Hex(Asc(strReceive.Substring(2, 1))) 'return received value if no error
                    strReceive = strReceive.PadLeft(2, "0"c)
                    ' The comparison is case-insensitive under Option Compare Text, and the entry
                    ' is padded to the echo's two digits. So "0a" and "A" both verify against "0A".
                    If strReceive <> strNumSend.PadLeft(2, "0"c) Then
                        MessageBox.Show("Verify error.", "Download failure", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        If srlPort.IsOpen Then srlPort.Close()

                        With txtIDNumber
                            .Text = strNumSend
                            .BackColor = Color.White
                            .ForeColor = Color.Black
                        End With

                        lblMainStatus.Text = " Download failure."
                        Exit Sub
                    End If
            End Select

            ' Shared success path for S and R. The S path reaches it with no read-back, so an S
            ' send is reported complete once OmniSend returns.
            If srlPort.IsOpen Then srlPort.Close()
            With txtIDNumber
                .Text = strNumSend
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With
            sbpPanel2.Text = "  Current Unit ID# " & strNumSend & "  "
            lblMainStatus.Text = " Download complete."

        Catch Ex As Exception
            ' Any exception, including a bad hex entry or a port error, goes to MainErrTrap. The
            ' box then keeps its black highlight and the port stays in whatever state it had at
            ' the throw.
            MainErrTrap()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the extended position. It uses the same version preamble as the ID send, then code 36
    ''' with the slider value through CharData on S, or SingleSend(31) on R. Blue on the label marks
    ''' the send in progress.
    ''' </summary>
    Private Sub btnSendPosExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendPosExt.Click
        Dim blnPort As Boolean = True

        Try
            If mnuAutoDetect.Checked Then
                Call CommSetup(blnPort) 'check communications
                If blnPort = False Then
                    If srlPort.IsOpen Then srlPort.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                lblVersion.Text = gstrVersion.Substring(0, 1)
                gstrVersion = gstrVersion.Substring(1, 1)

                Select Case gstrVersion
                    Case "R"
                        optVersionR.Checked = True
                    Case "S"
                        optVersionS.Checked = True
                End Select
            Else
                If srlPort.IsOpen = False Then srlPort.Open()

                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select

                srlPort.ReceivedBytesThreshold = 256
                Call ScaleFactor()
            End If

            gstrRxd = ""
            gblnReceived = False

            With lblPositionExt
                .BackColor = Color.Blue
                .ForeColor = Color.White
                .Refresh()
            End With

            ' If gstrVersion is neither S nor R, nothing is sent but the label colours are still
            ' restored.
            Select Case gstrVersion
                Case "S"
                    gblnVersionS = True
                    Call OmniSend(36, 1, CharData(hsbPositionExt.Value))

                Case "R"
                    Call SingleSend(31)
            End Select

            With lblPositionExt
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With
        Catch Ex As Exception
            Call MainErrTrap()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the extended-position send, but for the retracted slider: code 35 on S and
    ''' SingleSend(30) on R.
    ''' </summary>
    Private Sub btnSendPosRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendPosRet.Click
        Dim blnPort As Boolean = True

        Try
            If mnuAutoDetect.Checked Then
                Call CommSetup(blnPort) 'check communications
                If blnPort = False Then
                    If srlPort.IsOpen Then srlPort.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                lblVersion.Text = gstrVersion.Substring(0, 1)
                gstrVersion = gstrVersion.Substring(1, 1)

                Select Case gstrVersion
                    Case "R"
                        optVersionR.Checked = True
                    Case "S"
                        optVersionS.Checked = True
                End Select
            Else
                If srlPort.IsOpen = False Then srlPort.Open()

                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select

                srlPort.ReceivedBytesThreshold = 256
                Call ScaleFactor()
            End If

            gstrRxd = ""
            gblnReceived = False

            With lblPositionRet
                .BackColor = Color.Blue
                .ForeColor = Color.White
                .Refresh()
            End With

            Select Case gstrVersion
                Case "S"
                    gblnVersionS = True
                    Call OmniSend(35, 1, CharData(hsbPositionRet.Value))

                Case "R"
                    Call SingleSend(30)
            End Select

            With lblPositionRet
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With
        Catch Ex As Exception
            Call MainErrTrap()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the reference-source position. The slider value is captured at click time, before any
    ''' port setup runs.
    ''' </summary>
    Private Sub btnSendRefSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendRefSource.Click
        Dim blnPort As Boolean = True
        Dim intPoint As Integer = hsbPositionSer.Value
        Dim strPoint As String
        Dim bytData2(0 To 6) As Byte

        Try

            If mnuAutoDetect.Checked Then
                Call CommSetup(blnPort) 'check communications
                If blnPort = False Then
                    If srlPort.IsOpen Then srlPort.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                lblVersion.Text = gstrVersion.Substring(0, 1)
                gstrVersion = gstrVersion.Substring(1, 1)

                Select Case gstrVersion
                    Case "R"
                        optVersionR.Checked = True
                    Case "S"
                        optVersionS.Checked = True
                End Select
            Else
                If srlPort.IsOpen = False Then srlPort.Open()

                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select

                srlPort.ReceivedBytesThreshold = 256
                Call ScaleFactor()
            End If

            gstrRxd = ""
            gblnReceived = False

            Select Case gstrVersion
                Case "S"
                    gblnVersionS = True

                    ' 818 is sent as two zero bytes instead of through CharData. It is the same
                    ' value that hsbPositionSer_ValueChanged shows as 00.000 under optFollow420,
                    ' and the value at which it re-enables the follow-mode options.
                    If intPoint <> 818 Then
                        strPoint = CharData(intPoint)
                    Else
                        bytData2(0) = 0
                        bytData2(1) = 0
                        strPoint = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData2, 0, 2)
                    End If

                    Call OmniSend(20, 1, strPoint)
                    ' Unlike the other sends, there is no blue highlight first. Only the
                    ' background is reset, which clears the yellow change marker.
                    lblPositionSer.BackColor = Color.White

                Case "R"
                    Call SingleSend(32)
                    lblPositionSer.BackColor = Color.White
            End Select
        Catch Ex As Exception
            Call MainErrTrap()
        End Try
    End Sub

    ''' <summary>
    ''' Yellow background marks the checkbox as changed, the same way the slider handlers mark their
    ''' labels.
    ''' </summary>
    Private Sub chkResZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkResZero.Click
        Call ChangeIndicator()
        chkResZero.BackColor = Color.Yellow
    End Sub

    Private Sub chkTorque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTorque.Click
        Call ChangeIndicator()
        chkTorque.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' The confirmation is shown only when there is text to clear.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If txtComments.Text = "" Then Exit Sub
        If MessageBox.Show("Are you sure?", "Clear comments", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        txtComments.Text = ""
    End Sub

    ''' <summary>
    ''' Unsaved changes give Yes/No/Cancel. Yes runs mnuSave and still cancels the close, so the
    ''' user must close again after saving. No closes without saving. With nothing unsaved, a plain
    ''' Yes/No confirmation decides.
    ''' </summary>
    Private Sub fclsFormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case gblnSaved
            Case False
                Select Case MessageBox.Show("Control values have changed, save before exiting?", "Confirm Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        Call mnuSave.PerformClick()
                        e.Cancel = True
                    Case Windows.Forms.DialogResult.No
                        e.Cancel = False
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            Case True
                Select Case MessageBox.Show("Are you sure?", "Confirm Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        e.Cancel = False
                    Case Windows.Forms.DialogResult.No
                        e.Cancel = True
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Turns decimal commas into points, for example "12,5" becomes "12.5", and returns the result
    ''' through strReturn.
    ''' </summary>
    Sub FormatNumber(ByVal strNumber As String, ByRef strReturn As String)
        strReturn = Replace(strNumber, ",", ".")
    End Sub

    ''' <summary>
    ''' Creates the default INI file in g_AppFolder only when it does not already exist, so an
    ''' existing file is never overwritten. Any I/O error is caught and ignored, so Load carries on
    ''' even if the file could not be created.
    ''' </summary>
    Sub CreateINI()
        Dim strIniFile As String = g_AppFolder + "\" + "CUSTOMER.INI"
        Dim objFS As System.IO.FileStream

        Try
            If Not System.IO.File.Exists(strIniFile) Then
                ' File.Create returns an open stream, and it is closed so FileOpen can reopen the
                ' file by number.
                objFS = System.IO.File.Create(strIniFile)
                objFS.Close()
                ' The VB WriteLine statement writes each string inside double quotes, so every
                ' line, including COMPORT=COM1, is stored quoted.
                FileOpen(1, strIniFile, OpenMode.Output)
                WriteLine(1, "Prirerel Design, Inc")
                WriteLine(1, "www.PrirerelDesign.example")
                WriteLine(1, "COMPORT=COM1")
                WriteLine(1, "LINETYPE=0")
                WriteLine(1, "OPTION=1XRS")
                FileClose(1)
            End If
        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Brings the SV model selector to the front, selects its first model option, sets the window
    ''' title and enables the About menu. Load calls only SLSoftware.
    ''' </summary>
    Sub SVSoftware()
        gpbSVModelSelect.BringToFront()
        optSV2008.Checked = True
        Text = "Melvanex Corporation"
        mnuAbout.Enabled = True
    End Sub

    ''' <summary>
    ''' The SL counterpart: shows the SL model selector, selects its first model and disables the
    ''' About menu.
    ''' </summary>
    Sub SLSoftware()
        gpbSLModelSelect.BringToFront()
        optSL2008.Checked = True
        Text = "Prirerel Design"
        mnuAbout.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the COM port submenu from SerialPort.GetPortNames. It remembers the Name of the
    ''' checked item, clears the list, adds one item per distinct port name (for example COM3
    ''' becomes "mnuCOM3"), and re-checks the remembered one. If that port is gone, no item is left
    ''' checked.
    ''' </summary>
    Sub FillCOMMenu()
        Dim blnNew As Boolean
        Dim i, j As Integer
        Dim mnuCOMItem As Windows.Forms.ToolStripMenuItem
        Dim strPortNames() As String = SerialPort.GetPortNames
        Dim strExisting As String = ""

        Try
            If mnuPortSet.DropDownItems.Count > 0 Then
                For i = 0 To mnuPortSet.DropDownItems.Count - 1
                    ' The cast holds because this method adds only ToolStripMenuItem entries to
                    ' the submenu.
                    mnuCOMItem = mnuPortSet.DropDownItems(i)
                    If mnuCOMItem.Checked = True Then strExisting = mnuPortSet.DropDownItems(i).Name
                Next
            End If
            mnuPortSet.DropDownItems.Clear()

            For j = 0 To strPortNames.Length - 1
                mnuCOMItem = New Windows.Forms.ToolStripMenuItem
                mnuCOMItem.Name = "mnu" & strPortNames(j)
                mnuCOMItem.Text = strPortNames(j)
                blnNew = True         'see if name is in the list already
                For i = 0 To mnuPortSet.DropDownItems.Count - 1
                    If mnuCOMItem.Name = mnuPortSet.DropDownItems(i).Name Then blnNew = False
                Next
                If blnNew = True Then
                    mnuPortSet.DropDownItems.Add(mnuCOMItem)
                    If strExisting <> "" AndAlso mnuCOMItem.Name = strExisting Then mnuCOMItem.Checked = True
                End If
            Next
        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Makes the clicked port the only checked one and points srlPort at it. gstrPort uses the same
    ''' COMPORT= form that CreateINI writes, and InitWrite runs last.
    ''' </summary>
    Private Sub mnuPortSet_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuPortSet.DropDownItemClicked
        Dim i As Integer

        Try
            Dim mnuCOMItem As Windows.Forms.ToolStripMenuItem
            Dim intSelected As Integer = 0

            ' If no item reports Selected, intSelected stays 0 and the first port is chosen. Exactly
            ' one item is left checked.
            For i = 0 To mnuPortSet.DropDownItems.Count - 1
                If mnuPortSet.DropDownItems(i).Selected = True Then intSelected = i
                mnuCOMItem = mnuPortSet.DropDownItems(i)
                mnuCOMItem.Checked = False
            Next
            mnuCOMItem = mnuPortSet.DropDownItems(intSelected)
            mnuCOMItem.Checked = True

            ' SerialPort throws when PortName is changed while the port is open. The Catch then
            ' skips the status text and InitWrite, although the menu checkmark has already moved.
            srlPort.PortName = mnuCOMItem.Text
            gstrPort = "COMPORT=" & mnuCOMItem.Text
            sbpPanel1.Text = "  Port setting: " & mnuCOMItem.Text & "  "
            InitWrite()
        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The folder must exist before CreateINI writes into it, and the INI must
    ''' exist before InitRead. gstrModel is set before mnuDefault runs so the defaults see a model.
    ''' The port encoding uses whatever gstrEncoding holds after these calls.
    ''' </summary>
    Private Sub fclsFormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If System.IO.Directory.Exists(g_AppFolder) = False Then System.IO.Directory.CreateDirectory(g_AppFolder)

        Call CreateINI()
        Call SLSoftware()
        Call FillCOMMenu()
        Call InitRead()

        gblnNeeded = True

        tpgModel.Select()

        gstrModel = "15"
        mnuDefault.PerformClick()

        srlPort.Encoding = System.Text.Encoding.GetEncoding(gstrEncoding)
    End Sub

    Private Sub hsbAccel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbAccel.ValueChanged
        Dim intPoint As Integer = hsbAccel.Value

        ' Shows the raw value scaled by 0.01, so 250 is displayed as "02.50".
        lblAccel.Text = Format(intPoint * 0.01, "00.00")

        Call ChangeIndicator()
        lblAccel.BackColor = Color.Yellow
    End Sub

    Private Sub hsbCurrentHome_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbCurrentHome.ValueChanged
        ' The current sliders share AllCurrentHsb by index: 1 for peak, 2 for home, 3 for seat.
        Call AllCurrentHsb(2)
        Call ChangeIndicator()

        lblCurrentHome.BackColor = Color.Yellow
    End Sub

    Private Sub hsbCurrentPeak_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbCurrentPeak.ValueChanged
        Dim intPoint As Integer = hsbCurrentPeak.Value

        ' Seat's maximum follows peak and stays 9 above it, so peak 100 allows seat up to 109.
        hsbCurrentSeat.Maximum = intPoint + 9

        Call AllCurrentHsb(1)
        Call ChangeIndicator()

        lblCurrentPeak.BackColor = Color.Yellow
    End Sub

    Private Sub hsbCurrentSeat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbCurrentSeat.ValueChanged
        Call AllCurrentHsb(3)
        Call ChangeIndicator()

        lblCurrentSeat.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' In 10v mode the value becomes a distance from the midpoint: 4096 with a 409.6 divisor for
    ''' the 8v and 15v models, otherwise 2048 with 204.8 and a "+" prefix. For example, 3072 gives
    ''' 1024 and then "+05.00". In the other mode it shows value/256+4, so 1024 gives "08.00".
    ''' Math.Abs drops the side of the midpoint, so the sign prefix stays the same whichever side
    ''' the value is on.
    ''' </summary>
    Private Sub hsbCutoffLT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbCutoffLT.ValueChanged
        Dim intPoint As Integer = hsbCutoffLT.Value
        Dim strPoint As String
        Dim strSign As String = ""

        If optFollow10v.Checked Then
            If gstrModel = "8v" Or gstrModel = "15v" Then
                intPoint = Math.Abs(intPoint - 4096)
            Else
                intPoint = Math.Abs(intPoint - 2048)
                strSign = "+"
            End If
        End If

        If optFollow10v.Checked Then
            If gstrModel = "8v" Or gstrModel = "15v" Then
                strPoint = Format(intPoint / 409.6, "00.00")
            Else
                strPoint = Format(intPoint / 204.8, "00.00")
            End If
        Else
            strPoint = Format((intPoint / 256) + 4, "00.00")
        End If

        lblCutoffLT.Text = strSign & strPoint
        Call ChangeIndicator()
        lblCutoffLT.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Same conversion as the lower threshold, but with a "-" prefix for models other than 8v and
    ''' 15v. For example, 2048+1024 on such a model shows "-05.00".
    ''' </summary>
    Private Sub hsbCutoffUT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbCutoffUT.ValueChanged
        Dim intPoint As Integer = hsbCutoffUT.Value
        Dim strPoint As String
        Dim strSign As String = ""

        If optFollow10v.Checked Then
            If gstrModel = "8v" Or gstrModel = "15v" Then
                intPoint = Math.Abs(intPoint - 4096)
            Else
                intPoint = Math.Abs(intPoint - 2048)
                strSign = "-"
            End If
        End If

        If optFollow10v.Checked Then
            If gstrModel = "8v" Or gstrModel = "15v" Then
                strPoint = Format(intPoint / 409.6, "00.00")
            Else
                strPoint = Format(intPoint / 204.8, "00.00")
            End If
        Else
            strPoint = Format((intPoint / 256) + 4, "00.00")
        End If

        lblCutoffUT.Text = strSign & strPoint
        Call ChangeIndicator()
        lblCutoffUT.BackColor = Color.Yellow
    End Sub

    Private Sub hsbDeadband_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbDeadband.ValueChanged
        Dim intPoint As Integer = hsbDeadband.Value
        Dim sngPoint As Single

        ' Scales by 0.02448 and shows two decimals, so 100 gives 2.448 and displays "2.45".
        sngPoint = intPoint * 0.02448

        lblDeadband.Text = Format(sngPoint, "0.00")
        Call ChangeIndicator()
        lblDeadband.BackColor = Color.Yellow
    End Sub

    Private Sub hsbFaultDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbFaultDelay.ValueChanged
        Dim intPoint As Integer = hsbFaultDelay.Value

        ' Divides by 409.4, so 4094 shows "10.00".
        lblFaultDelay.Text = Format(intPoint / 409.4, "0.00")
        Call ChangeIndicator()
        lblFaultDelay.BackColor = Color.Yellow
    End Sub

    Private Sub hsbFollowError_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbFollowError.ValueChanged
        Dim intPoint As Integer = hsbFollowError.Value

        ' Divides by 40.95 and rounds to a whole number, so 4095 shows "100".
        lblFollowError.Text = Format(intPoint / 40.95, "000")
        Call ChangeIndicator()
        lblFollowError.BackColor = Color.Yellow
    End Sub

    Private Sub hsbGainDerv_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbGainDerv.ValueChanged
        Dim intPoint As Integer = hsbGainDerv.Value

        ' Gains are shown unscaled with three-digit padding, so 7 displays as "007".
        lblGainDerv.Text = Format(intPoint, "000")
        Call ChangeIndicator()
        lblGainDerv.BackColor = Color.Yellow
    End Sub

    Private Sub hsbGainIntg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbGainIntg.ValueChanged
        Dim intPoint As Integer = hsbGainIntg.Value

        lblGainIntg.Text = Format(intPoint, "000")
        Call ChangeIndicator()
        lblGainIntg.BackColor = Color.Yellow
    End Sub

    Private Sub hsbGainProp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbGainProp.ValueChanged
        Dim intPoint As Integer = hsbGainProp.Value

        lblGainProp.Text = Format(intPoint, "000")
        Call ChangeIndicator()
        lblGainProp.BackColor = Color.Yellow
    End Sub

    Private Sub hsbGainScale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbGainScale.ValueChanged
        Dim intPoint As Integer = hsbGainScale.Value

        ' Scales by 0.3882 and rounds to whole digits, so 255 gives 98.99 and shows "99".
        lblGainScale.Text = Format(intPoint * 0.3882, "00")
        Call ChangeIndicator()
        lblGainScale.BackColor = Color.Yellow
    End Sub

    Private Sub hsbOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbOffset.ValueChanged
        Dim intPoint As Integer = hsbOffset.Value
        Dim strPoint As String
        Dim strSign As String

        ' The sign is chosen before Math.Abs removes it. Zero shows "00" with no sign, -5 shows
        ' "-05" and 12 shows "+12".
        If intPoint < 0 Then
            strSign = "-"
        Else
            strSign = "+"
        End If

        intPoint = Math.Abs(intPoint)
        strPoint = Format(intPoint, "00")
        If strPoint <> "00" Then strPoint = strSign & strPoint
        lblOffset.Text = strPoint
        Call ChangeIndicator()
        lblOffset.BackColor = Color.Yellow
    End Sub

    Private Sub hsbOffsetHome_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbOffsetHome.ValueChanged
        ' The home offset and emergency position share AllPositionHsb, with index 1 and index 2.
        Call AllPositionHsb(1)
        Call ChangeIndicator()

        lblOffsetHome.BackColor = Color.Yellow
    End Sub

    Private Sub hsbPositionEmg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbPositionEmg.ValueChanged
        Call AllPositionHsb(2)
        Call ChangeIndicator()

        lblPositionEmg.BackColor = Color.Yellow
    End Sub

    Private Sub hsbPositionExt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbPositionExt.ValueChanged
        Dim intPoint As Integer = hsbPositionExt.Value
        Dim strPoint As String

        ' Shows the raw position as at least four hex digits, so 255 becomes "00FF".
        strPoint = Hex(intPoint)
        strPoint = strPoint.PadLeft(4, "0"c)
        lblPositionExt.Text = strPoint
        Call ChangeIndicator()
        lblPositionExt.BackColor = Color.Yellow
    End Sub

    Private Sub hsbPositionRet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbPositionRet.ValueChanged
        Dim intPoint As Integer = hsbPositionRet.Value
        Dim strPoint As String

        strPoint = Hex(intPoint)
        strPoint = strPoint.PadLeft(4, "0"c)
        lblPositionRet.Text = strPoint
        Call ChangeIndicator()
        lblPositionRet.BackColor = Color.Yellow
    End Sub

    Private Sub hsbPositionSer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbPositionSer.ValueChanged
        Dim intPoint As Integer = hsbPositionSer.Value
        Dim strPoint As String

        ' Under optFollow420 the display is offset by 819 and scaled by gsngScaleFact(2); 818
        ' would come out negative, so it is forced to "00.000". Otherwise the value is scaled by
        ' gsngScaleFact(1), and gsngScaleFact must already be filled.
        If optFollow420.Checked Then
            strPoint = Format((intPoint - 819) * gsngScaleFact(2), "00.000")
            If intPoint = 818 Then strPoint = "00.000"
        Else
            strPoint = Format(intPoint * gsngScaleFact(1), "00.000")
        End If
        lblPositionSer.Text = strPoint

        ' The follow-mode options can be changed only while the slider sits at its rest value: 0
        ' in 10v mode, 818 otherwise. Any other value locks both options.
        If optFollow10v.Checked Then
            If hsbPositionSer.Value = 0 Then
                optFollow420.Enabled = True
                optFollow10v.Enabled = True
            Else
                optFollow420.Enabled = False
                optFollow10v.Enabled = False
            End If
        Else
            If hsbPositionSer.Value = 818 Then
                optFollow420.Enabled = True
                optFollow10v.Enabled = True
            Else
                optFollow420.Enabled = False
                optFollow10v.Enabled = False
            End If
        End If


        Call ChangeIndicator()
        lblPositionSer.BackColor = Color.Yellow
    End Sub

    Private Sub hsbPwrOnDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbPwrOnDelay.ValueChanged
        Dim intPoint As Integer = hsbPwrOnDelay.Value

        ' Shows tenths, so 35 displays as "03.5".
        lblPwrOnDelay.Text = Format(intPoint / 10, "00.0")
        Call ChangeIndicator()
        lblPwrOnDelay.BackColor = Color.Yellow
    End Sub

    Private Sub hsbSpdExt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbSpdExt.ValueChanged
        ' The speed sliders delegate entirely to AllSpeedHsb (1 extend, 2 home, 3 LOR, 4 retract).
        ' Unlike the other handlers, they do not call ChangeIndicator or colour a label here.
        Call AllSpeedHsb(1)
    End Sub

    Private Sub hsbSpdHome_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbSpdHome.ValueChanged
        Call AllSpeedHsb(2)
    End Sub

    Private Sub hsbSpdMoveLOR_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbSpdMoveLOR.ValueChanged
        Call AllSpeedHsb(3)
    End Sub

    Private Sub hsbSpdRet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbSpdRet.ValueChanged
        Call AllSpeedHsb(4)
    End Sub
End Class
