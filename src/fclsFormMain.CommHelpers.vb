' Serial helpers for the main form: CommSetup probes the unit and picks the line type and slider
' ranges from the reply length, SingleSend writes one parameter frame and reads it back to verify
' it, and UniRead sends a request and trims the reply held in gstrRxd. The RS232 menu check is the
' shared switch: CommSetup sets it by clicking a menu item, SingleSend derives the echo count from
' it, and UniRead strips the echoed request only when it is set. Timing rests on busy loops around
' TimeUp, while WaitOKCRC counts timeouts and CRC failures between calls. CRC16 builds on
' ShiftRight and BitSet, and the Hsb routines turn slider values into scaled label text. Option
' Compare Text makes every string = or <> here ignore case, including the menu-text and model
' tests.
Option Compare Text
Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes parameter intIndex as ID byte, its characters and CR, then sends a four-byte read
    ''' request for the same two-character name and compares the reply with the expected form of the
    ''' parameter. gstrPar(intIndex) must be at least two characters long. For indices 21 to 31 it
    ''' is first rewritten into the form the unit sends back. gblnSent is set only when the
    ''' read-back matches; exceptions go to MainErrTrap.
    ''' </summary>
    Public Sub SingleSend(ByVal intIndex As Integer)
        Dim sngStopTimer As Double
        Dim bytHexIDCode As Integer
        Dim bytParPrm As Integer
        Dim bytParBit8 As Integer
        Dim strStart As String
        Dim strEnd As String
        Dim strRxData As String = ""
        Dim bytParByte(1) As Byte
        Dim intX As Integer = 0
        ' The first byte of every frame is the hex ID plus &H90, so ID "09" gives &H99, the same
        ' first byte the auto-detect probe uses. IDs above "6F" exceed &HFF, and the frame takes
        ' the low byte.
        bytHexIDCode = Val("&H" + Me.txtIDNumber.Text) + &H90
        Try
            Call PCodeLoad()
            Call OldDataDL()
            gblnFileSave = False
            gblnReceived = False
            gblnVersionS = False
            ' gbytEcho counts extra bytes in the reply; on RS232 it is 4, the length of the ID,
            ' two-character name and CR read request that UniRead later strips from the front.
            gbytEcho = 0
            If mnuRS232.Checked Then
                gbytEcho = 4
            End If
            ' The port opened here is closed on every exit path below, including through
            ' MainErrTrap.
            If srlPort.IsOpen = False Then
                srlPort.Open()
            End If
            With srlPort
                .DiscardInBuffer()
                .DiscardOutBuffer()
            End With
            Dim bytPtcolTXBuff() As Byte
            Dim strParToSend As String
            ' ReDim (n + 1) gives n + 2 slots: ID, n parameter bytes and CR; e.g. a
            ' three-character parameter sends 5 bytes.
            ReDim bytPtcolTXBuff(gstrPar(intIndex).Length + 1)
            bytParByte = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(intIndex))
            bytPtcolTXBuff(0) = CByte(bytHexIDCode And 255)
            For intX = 0 To gstrPar(intIndex).Length - 1
                bytPtcolTXBuff(intX + 1) = bytParByte(intX)
            Next
            ' After the loop intX equals the parameter length, so intX + 1 is the slot after the
            ' last character and intX + 2 is the frame length.
            bytPtcolTXBuff(intX + 1) = &HD
            ' The port is written with a String, so the frame bytes are turned back into
            ' characters with gstrEncoding first.
            strParToSend = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytPtcolTXBuff, 0, intX + 2))
            srlPort.Write(strParToSend) 'ID, parameter, CR
            ' Spins until the driver's output buffer is empty; the 50 ms wait that follows runs
            ' before the stored value is touched.
            Do
            Loop While srlPort.BytesToWrite <> 0
            sngStopTimer = DateAndTime.Timer + 0.05
            Do Until TimeUp(sngStopTimer)
            Loop
            Select Case intIndex
                Case 21 To 31
                    ' Clear bit 8 of the third character
                    strStart = gstrPar(intIndex).Substring(0, 2)
                    bytParPrm = Asc(gstrPar(intIndex).Substring(2, 1))
                    ' E.g. a third character with code 200 becomes 72.
                    bytParPrm = bytParPrm - 128
                    Select Case intIndex
                        ' The expected string keeps only three characters; anything after the
                        ' third is dropped.
                        Case 21    ' Power-on delay DY
                            bytParByte(0) = CByte((bytParPrm And &HFF))
                            gstrPar(intIndex) = strStart & New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytParByte, 0, 1))
                        Case 22 To 24
                            ' Both the third and fourth characters get 48 added, the third after
                            ' losing bit 8; e.g. codes 130 and 5 become 50 and 53. A fourth code
                            ' above 207 overflows CByte and ends in MainErrTrap.
                            bytParBit8 = Asc(gstrPar(intIndex).Substring(3, 1)) + 48
                            bytParPrm = bytParPrm + 48
                            bytParByte(0) = CByte(bytParPrm)
                            bytParByte(1) = CByte(bytParBit8)
                            gstrPar(intIndex) = strStart & New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytParByte, 0, 2))
                        Case 25, 26, 27, 28, 29, 30, 31
                            ' Only the third character is replaced and the fourth is kept, so the
                            ' expected string is four characters long.
                            strEnd = gstrPar(intIndex).Substring(3, 1)
                            bytParByte(0) = CByte((bytParPrm And &HFF))
                            gstrPar(intIndex) = strStart & New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytParByte, 0, 1)) & strEnd
                    End Select
            End Select
            sngStopTimer = DateAndTime.Timer + 0.05
            Do Until TimeUp(sngStopTimer)
            Loop
            With srlPort
                .DiscardInBuffer()
                .DiscardOutBuffer()
                ' DataReceived is raised once this many bytes wait: the expected length plus the
                ' echo, e.g. 4 + 4 = 8 on RS232.
                .ReceivedBytesThreshold = gbytParLen(intIndex) + gbytEcho
            End With
            ' The read request reuses the first four slots of the frame buffer: ID, the
            ' two-character name, CR.
            strStart = gstrPar(intIndex).Substring(0, 2)
            bytParByte = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strStart)
            bytPtcolTXBuff(0) = CByte(bytHexIDCode And 255)
            bytPtcolTXBuff(1) = bytParByte(0)
            bytPtcolTXBuff(2) = bytParByte(1)
            bytPtcolTXBuff(3) = &HD
            strParToSend = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytPtcolTXBuff, 0, 4))
            ' send out first byte, wait here until response is received to second byte
            Call UniRead(gblnReceived, strRxData, strParToSend)
            ' UniRead has already shown a message and closed the port when nothing arrived outside
            ' a scan; here the status text is replaced.
            If gblnReceived = False Then
                Me.lblMainStatus.Text = " Communication error."
                If srlPort.IsOpen Then
                    srlPort.Close()
                End If
                Exit Sub
            End If
            ' Under Option Compare Text the read-back matches regardless of letter case.
            If strRxData <> gstrPar(intIndex) Then
                MessageBox.Show("Verify error.", "Communication error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If srlPort.IsOpen Then
                    srlPort.Close()
                End If
                Me.lblMainStatus.Text = " Verify error, Parameter >(" & intIndex.ToString & ")"
                Exit Sub
            Else
                ' Both arrays are erased after a match, so they must be filled again before the
                ' next call, or indexing gstrPar throws.
                Erase gstrPar
                Erase gbytParLen
            End If
            If srlPort.IsOpen Then
                srlPort.Close()
            End If
            gblnSent = True
        Catch ex As Exception
            Call MainErrTrap()
        End Try
    End Sub
#Region "Sub routines used"
    ''' <summary>
    ''' Handles both line-type menu items: the clicked item's text, including its &amp; access-key
    ''' marker, decides which item is checked, the status panel text and gstrLine, and InitWrite
    ''' runs after either. CommSetup reaches here through PerformClick, so detection sets these too.
    ''' Unmatched text leaves them unchanged but still calls InitWrite.
    ''' </summary>
    Public Sub MenuLineSelect(sender As Object, e As EventArgs) Handles mnuRS232.Click, mnuRS485.Click
        Dim strInput As String
        strInput = CType(sender, ToolStripMenuItem).Text
        If strInput = "RS&232" Then
            mnuRS232.Checked = True
            mnuRS485.Checked = False
            sbpPanel0.Text = " Line type: RS232 "
            gstrLine = "LINETYPE=0"
        ElseIf strInput = "RS&485" Then
            mnuRS232.Checked = False
            mnuRS485.Checked = True
            sbpPanel0.Text = " Line type: RS485 "
            gstrLine = "LINETYPE=1"
        End If
        Call InitWrite()
    End Sub
    ''' <summary>
    ''' The static counters persist between calls. A call that finds gblnWaiting still True counts a
    ''' timeout; one that finds it False rearms it and checks gblnOkCRC. Six consecutive timeouts,
    ''' or six consecutive CRC failures, show a message and close the port: the fifth call brings
    ''' the counter to 5 and the sixth sees 5. Each kind of result resets the other counter.
    ''' </summary>
    Public Sub WaitOKCRC()
        Static intCrcFailures As Integer
        Static intTimeouts As Integer
        If gblnWaiting = True Then
            If intTimeouts = 5 Then
                MessageBox.Show("Unit has stopped reponding.", "Communication Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.lblMainStatus.Text = "<<Communication failure."
                If srlPort.IsOpen Then
                    srlPort.Close()
                End If
                intTimeouts = 0
                intCrcFailures = 0
            Else
                intTimeouts = intTimeouts + 1
                With Me.lblMainStatus
                    .Text = "<<Timeout. . ."
                    .Refresh()
                End With
                intCrcFailures = 0
            End If
        Else
            gblnWaiting = True
            intTimeouts = 0
            If gblnOkCRC = False Then
                If intCrcFailures = 5 Then
                    MessageBox.Show("CRC checksum failure.", "Communication Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.lblMainStatus.Text = "<<Communication failure."
                    If srlPort.IsOpen Then
                        srlPort.Close()
                    End If
                    intCrcFailures = 0
                    intTimeouts = 0
                Else
                    intCrcFailures = intCrcFailures + 1
                    With Me.lblMainStatus
                        .Text = "<<CRC checksum failure. . ."
                        .Refresh()
                    End With
                End If
            Else
                intCrcFailures = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes strTxd, then polls up to 1 s for the flag passed as gblnReceived, which shadows the
    ''' global of the same name. The reply text comes from gstrRxd, not from the port, and both
    ''' gstrRxd and strRxData receive the trimmed text.
    ''' </summary>
    Public Sub UniRead(ByRef gblnReceived As Boolean, ByRef strRxData As String, ByVal strTxd As String)
        Dim sngwait As Double
        Dim intleno As Integer
        With srlPort
            .Write(strTxd)
            Do
            Loop While .BytesToWrite <> 0
            sngwait = DateAndTime.Timer + 1
            ' Or evaluates both sides; the loop ends at the deadline or once the flag becomes
            ' True.
            Do Until TimeUp(sngwait) Or gblnReceived
            Loop
        End With
        ' During a scan a missing reply raises no message, and an empty gstrRxd then ends the call
        ' with strRxData unchanged.
        If gblnReceived = False And gblnFromScan = False Then
            If srlPort.IsOpen Then
                srlPort.Close()
            End If
            MessageBox.Show("Drive is not responding.", "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.lblMainStatus.Text = " Upload failure. . ."
            Exit Sub
        End If
        intleno = gstrRxd.Length
        If intleno = 0 And gblnFromScan = True Then
            Exit Sub
        End If
        ' RS232 replies start with the 4-byte echo of the request and end with one extra byte;
        ' e.g. 8 characters yield Substring(4, 3). RS485 drops only the last byte. A reply shorter
        ' than 5 on RS232, or an empty one on RS485, makes Substring throw to the caller.
        If mnuRS232.Checked = True Then
            gstrRxd = gstrRxd.Substring(4, intleno - 5)
        Else
            gstrRxd = gstrRxd.Substring(0, intleno - 1)
        End If
        strRxData = gstrRxd
    End Sub
    ''' <summary>
    ''' Auto-detects the unit: up to two passes of six probes each, 200 ms apart, and the first
    ''' reply whose length matches a known form sets line type, version text and slider maxima.
    ''' blnSetup is set False on failure or exception and otherwise left as passed in.
    ''' </summary>
    Public Sub CommSetup(ByRef blnSetup As Boolean)
        Dim blnStop As Boolean = False
        Dim strMsg As String
        Dim bytWrTempBuff(3) As Byte
        Dim strsend As String
        Dim intY As Integer
        Dim sngStopTimer As Double
        Dim intX As Integer
        Try
            gblnVersionS = False
            sbpPanel3.Text = "Auto-detecting. . ."
            If srlPort.IsOpen = False Then
                srlPort.Open()
            End If
            ' DataReceived is raised only once 256 bytes wait, far more than the 15 characters at
            ' most matched below, so probe replies are collected with ReadExisting.
            srlPort.ReceivedBytesThreshold = 256
            Do
                gstrRxd = ""
                intX = intX + 1
                bytWrTempBuff(0) = &H99
                bytWrTempBuff(1) = &H52
                bytWrTempBuff(2) = &H56
                bytWrTempBuff(3) = &HD
                ' Only the first four bytes are sent, so the buffer still serves on the second
                ' pass after being grown to eight.
                strsend = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytWrTempBuff, 0, 4))
                For intY = 1 To 6
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                    End With
                    srlPort.Write(strsend)
                    Do
                    Loop While srlPort.BytesToWrite <> 0
                    sngStopTimer = DateAndTime.Timer + 0.2 ' allow 200ms for response
                    Do Until TimeUp(sngStopTimer)
                    Loop
                    gstrRxd = srlPort.ReadExisting
                    ' A reply longer than 4 characters ends this pass's probes; shorter ones are
                    ' discarded, leaving gstrRxd empty if all six fail.
                    If gstrRxd.Length > 4 Then
                        Exit For
                    Else
                        gstrRxd = ""
                    End If
                    ' From the fourth probe on, the eight-byte frame below is sent instead; the
                    ' next pass restores the four-byte probe first.
                    If intY = 3 Then
                        ReDim bytWrTempBuff(7)
                        bytWrTempBuff(0) = &H99
                        bytWrTempBuff(1) = 3
                        bytWrTempBuff(2) = 0
                        bytWrTempBuff(3) = &H3F
                        bytWrTempBuff(4) = 0
                        bytWrTempBuff(5) = 1
                        bytWrTempBuff(6) = &HA8
                        bytWrTempBuff(7) = &H1E
                        strsend = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytWrTempBuff))
                    End If
                Next intY
                ' RS232 lengths are the RS485 ones plus the echoed probe: 5 + 4 = 9 for the
                ' four-byte probe and 7 + 8 = 15 for the eight-byte one, and the version offsets
                ' move by the same 4 or 8. Any other length leaves blnStop False.
                Select Case gstrRxd.Length
                    Case 5
                        ' PerformClick runs MenuLineSelect, which sets gstrLine and calls
                        ' InitWrite.
                        mnuRS485.PerformClick()
                        gstrVersion = gstrRxd.Substring(2, 2)
                        hsbGainProp.Maximum = &H108
                        hsbGainIntg.Maximum = &H108
                        hsbGainDerv.Maximum = &H108
                        hsbSpdExt.Maximum = &H100A
                        hsbSpdRet.Maximum = &H100A
                        blnStop = True
                    ' The seven- and fifteen-character forms set gblnVersionS and raise the gain
                    ' and speed maxima.
                    Case 7
                        mnuRS485.PerformClick()
                        gstrVersion = gstrRxd.Substring(3, 2)
                        hsbGainProp.Maximum = &H208
                        hsbGainIntg.Maximum = &H208
                        hsbGainDerv.Maximum = &H208
                        hsbSpdExt.Maximum = &H2008
                        hsbSpdRet.Maximum = &H2008
                        blnStop = True
                        gblnVersionS = True
                    Case 9
                        mnuRS232.PerformClick()
                        gstrVersion = gstrRxd.Substring(6, 2)
                        hsbGainProp.Maximum = &H108
                        hsbGainIntg.Maximum = &H108
                        hsbGainDerv.Maximum = &H108
                        hsbSpdExt.Maximum = &H100A
                        hsbSpdRet.Maximum = &H100A
                        blnStop = True
                    Case 15
                        mnuRS232.PerformClick()
                        gstrVersion = gstrRxd.Substring(11, 2)
                        gblnVersionS = True
                        hsbGainProp.Maximum = &H208
                        hsbGainIntg.Maximum = &H208
                        hsbGainDerv.Maximum = &H208
                        hsbSpdExt.Maximum = &H2008
                        hsbSpdRet.Maximum = &H2008
                        blnStop = True
                End Select
            Loop While blnStop = False And intX <> 2
            If blnStop = False Then
                strMsg = "Unit is not responding." & vbCrLf
                strMsg = strMsg & "Verify cable and connections, unit is powered up?"
                MessageBox.Show(strMsg, "Auto-Detect - failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                sbpPanel3.Text = "Auto-detect failed"
                blnSetup = False
                Exit Sub
            Else
                ' ID "99" would make SingleSend's first byte &H99 + &H90 = &H129, of which the
                ' frame takes the low byte &H29; "09" gives &H99.
                If gstrVersion.Substring(1, 1) = "R" And Me.txtIDNumber.Text = "99" Then
                    ' set default comport address to 09
                    With Me.txtIDNumber
                        .Text = "09"
                        .Refresh()
                    End With
                    Me.sbpPanel2.Text = "  Current Unit ID# 09  "
                End If
                ' gblnFromScan is cleared here only on success.
                gblnFromScan = False
                sbpPanel3.Text = "Auto-detect enabled"
                Call ScaleFactor()
                Exit Sub
            End If
        Catch ex As Exception
            blnSetup = False
            MainErrTrap()
        End Try
    End Sub
    ''' <summary>
    ''' Shows slider bytIndex as a scaled position, with the gsngScaleFact entry chosen by slider
    ''' and by optFollow420; other indices change nothing.
    ''' </summary>
    Public Sub AllPositionHsb(ByVal bytIndex As Byte)
        Dim intPosition As Integer
        Dim strFormatted As String
        Select Case bytIndex
            Case 1  ' home offset value
                intPosition = Me.hsbOffsetHome.Value
                Me.lblOffsetHome.Text = Format$(intPosition * gsngScaleFact(0), "00.000")
            Case 2 ' emergency position value
                intPosition = Me.hsbPositionEmg.Value
                If Me.optFollow420.Checked Then
                    ' With optFollow420 checked the value is offset by 819 first, so a slider
                    ' value of 819 shows 00.000.
                    strFormatted = Format$((intPosition - 819) * gsngScaleFact(3), "00.000")
                Else
                    strFormatted = Format$(intPosition * gsngScaleFact(0), "00.000")
                End If
                Me.lblPositionEmg.Text = strFormatted
            Case 3 ' series Position Value
                intPosition = Me.hsbPositionSer.Value
                If Me.optFollow420.Checked Then
                    strFormatted = Format$((intPosition - 819) * gsngScaleFact(2), "00.000")
                    ' 818 would give minus one times the factor, so it is shown as zero instead.
                    If intPosition = 818 Then strFormatted = "00.000"
                Else
                    strFormatted = Format$(intPosition * gsngScaleFact(1), "00.000")
                End If
                Me.lblPositionSer.Text = strFormatted
                ' The mode buttons are enabled only while the series slider sits at its zero
                ' point: 0 with optFollow10v checked, 818 otherwise.
                If Me.optFollow10v.Checked Then
                    If Me.hsbPositionSer.Value = 0 Then
                        Me.optFollow420.Enabled = True
                        Me.optFollow10v.Enabled = True
                    Else
                        Me.optFollow420.Enabled = False
                        Me.optFollow10v.Enabled = False
                    End If
                Else
                    If Me.hsbPositionSer.Value = 818 Then
                        Me.optFollow420.Enabled = True
                        Me.optFollow10v.Enabled = True
                    Else
                        Me.optFollow420.Enabled = False
                        Me.optFollow10v.Enabled = False
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Converts the chosen current slider with a per-model factor and shows it as 00.00; e.g. model
    ''' 8 at 256 gives 1.000448, shown as 01.00. A zero slider or an unmatched gstrModel leaves 0,
    ''' and an index outside 1 to 3 updates no label.
    ''' </summary>
    Public Sub AllCurrentHsb(ByVal bytindex As Byte)
        Dim CurrentHSBVal As Integer
        Select Case bytindex
            Case 1 'Peak Current Value
                CurrentHSBVal = Me.hsbCurrentPeak.Value
            Case 2 'Home Stall Current Value
                CurrentHSBVal = Me.hsbCurrentHome.Value
            Case 3 'Seating Current Value
                CurrentHSBVal = Me.hsbCurrentSeat.Value
        End Select
        Dim sngTempCur As Single
        If CurrentHSBVal <> 0 Then
            If gstrModel = "8" Or gstrModel = "8v" Then
                sngTempCur = CurrentHSBVal * 0.003908
            ElseIf gstrModel = "15" Or gstrModel = "15v" Then
                sngTempCur = CurrentHSBVal * 0.007328
            ElseIf gstrModel = "35" Then
                sngTempCur = CurrentHSBVal * 0.017098
            ElseIf gstrModel = "20" Then
                sngTempCur = CurrentHSBVal * 0.0097703
            ElseIf gstrModel = "50" Then
                sngTempCur = CurrentHSBVal * 0.024425
            ElseIf gstrModel = "75" Then
                sngTempCur = CurrentHSBVal * 0.0366375
            End If
        End If
        Select Case bytindex
            Case 1 'Peak Current Value
                Me.lblCurrentPeak.Text = Format$(sngTempCur, "00.00")
            Case 2 'Home Stall Current Value
                Me.lblCurrentHome.Text = Format$(sngTempCur, "00.00")
            Case 3 'Seating Current Value
                Me.lblCurrentSeat.Text = Format$(sngTempCur, "00.00")
        End Select
    End Sub
    ''' <summary>
    ''' Speed is slider times 0.02443 times the lead parsed from txtLead through FormatNumber and
    ''' Val; e.g. 100 with lead 0.5 gives 1.2215, shown as 01.22. Text Val cannot read gives lead 0
    ''' and so 00.00. The label turns yellow, which ResetColor turns back to white, and
    ''' ChangeIndicator runs for any index.
    ''' </summary>
    Public Sub AllSpeedHsb(ByVal bytIndex As Byte)
        Dim SpeedHSBVal As Integer
        Dim sngLead As Single
        Dim sngTemp As Single
        Dim strinput As String = ""
        FormatNumber(Me.txtLead.Text, strinput)
        sngLead = CType(Val(strinput), Single)
        Select Case bytIndex
            Case 1 'Extend Speed
                SpeedHSBVal = Me.hsbSpdExt.Value
                Me.lblSpdExt.BackColor = Color.Yellow
                sngTemp = (SpeedHSBVal * 0.02443 * sngLead)
                Me.lblSpdExt.Text = Format$(sngTemp, "00.00")
            Case 2 'Home speed
                SpeedHSBVal = Me.hsbSpdHome.Value
                Me.lblSpdHome.BackColor = Color.Yellow
                sngTemp = (SpeedHSBVal * 0.02443 * sngLead)
                Me.lblSpdHome.Text = Format$(sngTemp, "00.00")
            Case 3 'Move from Emg Position
                SpeedHSBVal = Me.hsbSpdMoveLOR.Value
                Me.lblSpdMoveLOR.BackColor = Color.Yellow
                sngTemp = (SpeedHSBVal * 0.02443 * sngLead)
                Me.lblSpdMoveLOR.Text = Format$(sngTemp, "00.00") 'Set the percentage
            Case 4 'Retract Speed
                SpeedHSBVal = Me.hsbSpdRet.Value
                Me.lblSpdRet.BackColor = Color.Yellow
                sngTemp = (SpeedHSBVal * 0.02443 * sngLead)
                Me.lblSpdRet.Text = Format$(sngTemp, "00.00") 'Set the percentage
        End Select
        Call ChangeIndicator()
    End Sub
    ''' <summary>
    ''' One step of a right shift through a carry: the incoming carry becomes bit 7 and the bit
    ''' shifted out of bit 0 is returned in blnCarry. E.g. &amp;H03 with carry False gives &amp;H01
    ''' and carry True; &amp;H02 with carry True gives &amp;H81 and carry False.
    ''' </summary>
    Public Function ShiftRight(ByVal bytHexbyte As Byte, ByRef blnCarry As Boolean) As Byte
        Dim bytbyte As Byte
        bytbyte = Int(bytHexbyte / 2)
        If blnCarry = True Then
            bytbyte = bytbyte + 128
        End If
        ' The old carry must be applied above before it is overwritten here; BitSet's last
        ' character is bit 0.
        If BitSet(bytHexbyte).Substring(7, 1) = "1" Then
            blnCarry = True
        Else
            blnCarry = False
        End If
        ShiftRight = bytbyte
    End Function
    ''' <summary>
    ''' True once Timer has passed dblDeadline. Timer counts seconds since midnight and wraps to
    ''' zero there, so a Timer more than 2 s below the deadline (the waits are 1 s at most) also
    ''' counts as passed.
    ''' </summary>
    Public Function TimeUp(ByVal dblDeadline As Double) As Boolean
        ' E.g. a deadline of 86399.5 set just before midnight is met once Timer reads 0.2, since
        ' 0.2 is below 86397.5.
        Return DateAndTime.Timer > dblDeadline Or DateAndTime.Timer < dblDeadline - 2
    End Function
    ''' <summary>
    ''' Reads Err, which the calling Catch blocks have just set, closes the port and restores the
    ''' cursor, then adds port advice for the listed codes. Code 5 replaces the whole message.
    ''' </summary>
    Public Sub MainErrTrap()
        If srlPort.IsOpen Then
            srlPort.Close()
        End If
        Cursor.Current = Cursors.Default
        Dim strErrMsg As String
        strErrMsg = "Error #" & Err.Number.ToString & vbCrLf
        strErrMsg = strErrMsg & Err.Description
        Select Case Err.Number
            Case 8006, 8010  ' timed out - write; timed out - read
                strErrMsg = strErrMsg & "." & vbCrLf & " Change comport and retry."
                Me.lblMainStatus.Text = " Communication terminated . . ."
            Case 8002  ' invalid COM port number
                strErrMsg = "Selected comport is not available"
                strErrMsg = strErrMsg & "." & vbCrLf & " Change comport and retry."
                Me.lblMainStatus.Text = " Communication terminated . . ."
            Case 8012 ' port is in use
                strErrMsg = strErrMsg & "." & vbCrLf & " Another application/device is using" & vbCrLf & " the selected port."
                Me.lblMainStatus.Text = " Communication terminated . . ."
            Case 5
                strErrMsg = " Invalid data received."
        End Select
        MessageBox.Show(strErrMsg, "General Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    ''' <summary>
    ''' FileClose with no arguments closes every file opened through FileOpen before the message is
    ''' shown; Str puts a leading space before a positive number.
    ''' </summary>
    Public Sub FileErrTrap()
        Dim strErrMsg As String
        FileClose()
        strErrMsg = "Error #" & Str((Err.Number)) & vbCr
        strErrMsg = strErrMsg & Err.Description
        MessageBox.Show(strErrMsg, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    ''' <summary>
    ''' Computes the reflected CRC-16 with start value &amp;HFFFF and polynomial &amp;HA001:
    ''' bytReg1(1) is the high byte, bytReg1(2) the low byte, and index 0 of both arrays is unused.
    ''' Each character is encoded and only its first byte is XORed into the low byte before eight
    ''' shifts. The result string holds the low byte first, then the high byte.
    ''' </summary>
    Public Sub CRC16(ByVal strHexData2 As String, ByRef strCRCCode As String)
        Dim blnCarry As Boolean
        Dim bytPoly(2) As Byte
        Dim bytReg1(2) As Byte
        Dim bytNewByte(0) As Byte
        Dim bytCRC(1) As Byte
        Dim bytmax As Byte
        Dim bytCount1 As Byte
        Dim bytCount2 As Byte
        Dim bytCharIndex As Byte
        Dim strChar As String
        ' CByte makes any string over 255 characters throw an OverflowException.
        bytmax = CByte(strHexData2.Length)
        For bytCount1 = 1 To 2
            bytReg1(bytCount1) = &HFF
        Next
        bytPoly(1) = &HA0
        bytPoly(2) = 1
        For bytCharIndex = 0 To bytmax - 1
            strChar = strHexData2.Substring(bytCharIndex, 1)
            bytNewByte = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strChar)
            bytReg1(2) = bytNewByte(0) Xor bytReg1(2)
            For bytCount1 = 1 To 8
                ' The high byte is shifted first, so its bit 0 moves through blnCarry into bit 7
                ' of the low byte, and the low byte's bit 0 ends in blnCarry, giving one 16-bit
                ' shift.
                For bytCount2 = 1 To 2
                    bytReg1(bytCount2) = ShiftRight(bytReg1(bytCount2), blnCarry)
                Next bytCount2
                ' A 1 shifted out of the register applies the polynomial.
                If blnCarry = True Then
                    For bytCount2 = 1 To 2
                        bytReg1(bytCount2) = bytPoly(bytCount2) Xor bytReg1(bytCount2)
                    Next
                End If
                ' Clearing the carry makes the next high-byte shift bring in a 0.
                blnCarry = False
            Next bytCount1
        Next bytCharIndex
        bytCRC(0) = bytReg1(2)
        bytCRC(1) = bytReg1(1)
        strCRCCode = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytCRC))
    End Sub
    ''' <summary>
    ''' Returns the byte as eight 0 or 1 characters, most significant bit first, by subtracting
    ''' masks from &amp;H80 down to 1; e.g. &amp;HA5 gives 10100101.
    ''' </summary>
    Public Function BitSet(ByVal bytDecbyte As Byte) As String
        Dim intCount As Byte
        Dim intTempByte As Byte
        Dim bytMask As Byte
        bytMask = &H80
        intTempByte = bytDecbyte
        Dim strrtnvalue As String
        strrtnvalue = "00000000"
        For intCount = 1 To 8
            If intTempByte >= bytMask Then
                Mid(strrtnvalue, intCount, 1) = "1"
                intTempByte = intTempByte - bytMask
            End If
            bytMask = bytMask / 2
        Next intCount
        BitSet = strrtnvalue
    End Function
    ''' <summary>
    ''' Returns the option and check controls to silver and the value labels to white, undoing the
    ''' yellow set by AllSpeedHsb; the stroke and lead boxes are reset only when gblnReset is True.
    ''' </summary>
    Public Sub ResetColor()
        With Me
            .chkResZero.BackColor = Color.Silver
            .chkTorque.BackColor = Color.Silver
            .opt4maExt.BackColor = Color.Silver
            .opt4maRet.BackColor = Color.Silver
            .optFailRet.BackColor = Color.Silver
            .optFailExt.BackColor = Color.Silver
            .optFailDisengage.BackColor = Color.Silver
            .optFailHold.BackColor = Color.Silver
            .optFollow420.BackColor = Color.Silver
            .optFollow10v.BackColor = Color.Silver
            .optHomeRet.BackColor = Color.Silver
            .optHomeExt.BackColor = Color.Silver
            .optHomeStallLimit.BackColor = Color.Silver
            .optHomeLimit.BackColor = Color.Silver
            .optHomeStall.BackColor = Color.Silver
            .optHomeLVDT.BackColor = Color.Silver
            .optUseLVDT.BackColor = Color.Silver
            If gblnReset = True Then
                .txtStroke.BackColor = Color.White
                .txtLead.BackColor = Color.White
            End If
            .lblAccel.BackColor = Color.White
            .lblGainScale.BackColor = Color.White
            .lblGainDerv.BackColor = Color.White
            .lblGainIntg.BackColor = Color.White
            .lblGainProp.BackColor = Color.White
            .lblCurrentPeak.BackColor = Color.White
            .lblCurrentHome.BackColor = Color.White
            .lblCurrentSeat.BackColor = Color.White
            .lblCutoffLT.BackColor = Color.White
            .lblCutoffUT.BackColor = Color.White
            .lblDeadband.BackColor = Color.White
            .lblFaultDelay.BackColor = Color.White
            .lblFollowError.BackColor = Color.White
            .lblOffset.BackColor = Color.White
            .lblOffsetHome.BackColor = Color.White
            .lblPositionEmg.BackColor = Color.White
            .lblPositionExt.BackColor = Color.White
            .lblPositionRet.BackColor = Color.White
            .lblPositionSer.BackColor = Color.White
            .lblPwrOnDelay.BackColor = Color.White
            .lblSpdExt.BackColor = Color.White
            .lblSpdRet.BackColor = Color.White
            .lblSpdMoveLOR.BackColor = Color.White
            .lblSpdHome.BackColor = Color.White
        End With
    End Sub
#End Region

End Class
