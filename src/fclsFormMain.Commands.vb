Option Compare Text
Option Strict On
Option Explicit On

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region "Commands"

    ''' <summary>
    ''' Reads the stored extend position into hsbPositionExt. S uses register 36; R sends a
    ''' four-byte frame and takes the value from offset 2.
    ''' </summary>
    Private Sub btnReadPosExt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadPosExt.Click

        ' Both paths end in the same decoding step: bytOffsetA stays 0 for an S reply and is set
        ' to 2 for an R reply. bytValueH and bytValueL start as one-element zero arrays.
        ' bytTxArray holds six bytes, of which only four are sent.
        Dim booValid As Boolean = True
        Dim bytOffsetA As Byte = 0
        Dim bytValueH(0) As Byte
        Dim bytValueL(0) As Byte
        Dim strRcvd As String = ""
        Dim bytTxArray(5) As Byte
        Dim intUnitID As Integer = 0
        Dim strMessage As String

        Try

            ' With auto-detect on, CommSetup reports through booValid. On failure the port is
            ' closed if it is open, the cursor is restored and the click ends without touching the
            ' labels.
            If mnuAutoDetect.Checked = True Then
                CommSetup(booValid)
                If booValid = False Then
                    If srlPort.IsOpen = True Then
                        srlPort.Close()
                    End If
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ' gstrVersion must hold at least two characters here. The first goes to
                ' lblVersion, and the second replaces gstrVersion as the single letter that the
                ' Select statements below test. A shorter string makes Substring throw, which
                ' lands in MainErrTrap.
                lblVersion.Text = gstrVersion.Substring(0, 1)
                gstrVersion = gstrVersion.Substring(1, 1)
                ' Setting the option buttons means a later click with auto-detect off uses the
                ' same version that was detected.
                Select Case gstrVersion
                    Case "R"
                        optVersionR.Checked = True
                    Case "S"
                        optVersionS.Checked = True
                End Select
            Else
                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                ' Select Case True takes the first checked option. If neither button is checked,
                ' gstrVersion keeps whatever letter it held from an earlier click, and ScaleFactor
                ' runs only on this manual path.
                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select
                ScaleFactor()
            End If

            gstrRxd = ""
            gblnReceived = False
            ' The label turns blue while the request runs. Refresh forces the repaint now, because
            ' the serial exchange that follows keeps the UI thread busy until the click ends.
            With lblPositionExt
                .BackColor = Color.Blue
                .ForeColor = Color.White
                .Refresh()
            End With

            ' A letter other than S or R matches neither case, so strRcvd stays empty and the
            ' blank-register message is shown.
            Select Case gstrVersion
                Case "S"
                    gblnVersionS = True
                    OmniRead(36, 1, strRcvd)
                Case "R"
                    ' Val reads the ID box as hexadecimal and adds 144, and the low eight bits
                    ' become the address byte. For example, "5" gives 5 + 144 = 149, and "7F"
                    ' gives 127 + 144 = 271, whose low byte is 15. An empty box parses as 0,
                    ' giving 144.
                    intUnitID = CInt(Val("&H" & txtIDNumber.Text) + 144)
                    bytTxArray(0) = CByte(intUnitID And 255)
                    ' The frame is the address byte, the ASCII letters S and H, and a carriage
                    ' return (13). Only these four bytes are turned into the string that is sent.
                    bytTxArray(1) = Asc("S")
                    bytTxArray(2) = Asc("H")
                    bytTxArray(3) = 13
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))
                    gblnVersionS = False ' an R reply is not CRC-checked (DataReceived)
                    gbytEcho = 0
                    If mnuRS232.Checked = True Then
                        gbytEcho = 4
                    End If
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                        ' SerialPort raises DataReceived once this many bytes are buffered.
                        ' gbytEcho adds 4 when the RS232 menu item is checked, the same length as
                        ' the four-byte frame, so the count is 5 or 9.
                        .ReceivedBytesThreshold = 5 + gbytEcho
                    End With
                    UniRead(gblnReceived, strRcvd, strMessage)
                    bytOffsetA = 2
            End Select

            gblnNeeded = False
            If strRcvd <> "" Then
                ' The two characters are turned back into bytes with the same encoding and read as
                ' big-endian: bytes 3 and 232 give 3 * 256 + 232 = 1000. A reply shorter than the
                ' offset plus two characters makes Substring throw. A value outside the
                ' scrollbar's Minimum to Maximum makes the Value setter throw. Both go to
                ' MainErrTrap with the label still blue.
                bytValueH = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA, 1))
                bytValueL = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA + 1, 1))
                hsbPositionExt.Value = bytValueH(0) * 256 + bytValueL(0)
            Else
                MessageBox.Show("Position data register blank.", "Extend/retract position", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            With lblPositionExt
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With
        Catch ex As Exception
            ' ex is not passed on. The port stays as it was, and the label keeps whatever colours
            ' it had when the exception was raised.
            MainErrTrap()
        End Try

    End Sub

    ''' <summary>
    ''' Retract counterpart of btnReadPosExt_Click: S uses register 35, and R changes the third
    ''' frame byte.
    ''' </summary>
    Private Sub btnReadPosRet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadPosRet.Click

        ' This handler has the same locals and flow as btnReadPosExt_Click. Only the S register,
        ' the R command letter, the slider and the label differ, so the two must be kept in step
        ' when the frame or the decoding changes.
        Dim booValid As Boolean = True
        Dim bytOffsetA As Byte = 0
        Dim bytValueH(0) As Byte
        Dim bytValueL(0) As Byte
        Dim strRcvd As String = ""
        Dim bytTxArray(5) As Byte
        Dim intUnitID As Integer = 0
        Dim strMessage As String

        Try

            If mnuAutoDetect.Checked = True Then
                CommSetup(booValid)
                If booValid = False Then
                    If srlPort.IsOpen = True Then
                        srlPort.Close()
                    End If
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
                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select
                ScaleFactor()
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
                    OmniRead(35, 1, strRcvd)
                Case "R"
                    intUnitID = CInt(Val("&H" & txtIDNumber.Text) + 144)
                    bytTxArray(0) = CByte(intUnitID And 255)
                    bytTxArray(1) = Asc("S")
                    ' L in place of H is the only frame difference from the extend read: address
                    ' byte, S, L, carriage return.
                    bytTxArray(2) = Asc("L")
                    bytTxArray(3) = 13
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))
                    gblnVersionS = False ' an R reply is not CRC-checked (DataReceived)
                    gbytEcho = 0
                    If mnuRS232.Checked = True Then
                        gbytEcho = 4
                    End If
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                        .ReceivedBytesThreshold = 5 + gbytEcho
                    End With
                    UniRead(gblnReceived, strRcvd, strMessage)
                    bytOffsetA = 2
            End Select

            gblnNeeded = False
            If strRcvd <> "" Then
                bytValueH = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA, 1))
                bytValueL = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA + 1, 1))
                ' This is the same big-endian decode as the extend read, written to hsbPositionRet
                ' instead.
                hsbPositionRet.Value = bytValueH(0) * 256 + bytValueL(0)
            Else
                MessageBox.Show("Position data register blank.", "Extend/retract position", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            With lblPositionRet
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With
        Catch ex As Exception
            MainErrTrap()
        End Try

    End Sub

    ''' <summary>
    ''' Sends the extend-side command bytes, then reads the stored extend position into
    ''' hsbPositionExt. S writes the letters R and E to register 128 through OmniSend and then reads
    ''' register 36. R writes the raw frame R H, waits, and then sends the same S H read that
    ''' btnReadPosExt_Click uses. Unlike that plain read, a reply whose high byte is above 15 is
    ''' refused.
    ''' </summary>
    Private Sub btnReadLVDTExt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadLVDTExt.Click

        Dim booValid As Boolean = True
        Dim bytOffsetA As Byte = 0
        Dim bytValueH(0) As Byte
        Dim bytValueL(0) As Byte
        Dim bytTxArray() As Byte
        Dim dblPause As Double
        Dim strRcvd As String = ""
        Dim intUnitID As Integer
        Dim strMessage As String

        Try

            ' Seven bytes are allocated; each frame here uses at most four.
            ReDim bytTxArray(6)

            If mnuAutoDetect.Checked = True Then
                CommSetup(booValid)
                If booValid = False Then
                    If srlPort.IsOpen = True Then
                        srlPort.Close()
                    End If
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
                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select
                ScaleFactor()
            End If

            gstrRxd = ""
            gblnReceived = False
            With lblPositionExt
                .BackColor = Color.Blue
                .ForeColor = Color.White
                .Refresh()
            End With

            Select Case gstrVersion
                Case "S"
                    gblnVersionS = True

                    ' For S, the two command bytes are written to register 128. The stored value is
                    ' read back only if that send passed its CRC check, and only after a 0.2 s
                    ' pause.
                    bytTxArray(0) = Asc("R")
                    bytTxArray(1) = Asc("E")
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 2))
                    OmniSend(128, 1, strMessage)

                    ' A failed CRC ends the click silently: no message is shown, no read is made,
                    ' and lblPositionExt stays blue.
                    If gblnOkCRC = False Then Exit Sub
                    ' dblPause is a deadline 0.2 s past DateAndTime.Timer, which counts seconds
                    ' since midnight. The empty loop polls TimeUp with it and holds the UI thread
                    ' for the whole wait.
                    dblPause = DateAndTime.Timer + 0.2
                    Do Until TimeUp(dblPause)
                    Loop
                    OmniRead(36, 1, strRcvd)
                    gblnNeeded = False

                Case "R"
                    intUnitID = CInt(Val("&H" & txtIDNumber.Text) + 144)
                    bytTxArray(0) = CByte(intUnitID And 255)
                    bytTxArray(1) = Asc("R")
                    bytTxArray(2) = Asc("H")
                    bytTxArray(3) = 13
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))

                    ' This first R frame is written straight to the port rather than through
                    ' UniRead, so no reply to it is awaited or parsed.
                    gblnVersionS = False
                    gbytEcho = 0
                    If mnuRS232.Checked = True Then
                        gbytEcho = 4
                    End If
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                    End With
                    srlPort.Write(strMessage)
                    ' Spinning until BytesToWrite reaches 0 makes the 0.2 s pause start only after
                    ' the frame has left the output buffer.
                    Do Until srlPort.BytesToWrite = 0
                    Loop
                    dblPause = DateAndTime.Timer + 0.2
                    Do Until TimeUp(dblPause)
                    Loop

                    With srlPort
                        ' The second discard drops anything received during the pause, such as an
                        ' echo or a reply to R H, so the following read sees only the reply to S
                        ' H.
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                        .ReceivedBytesThreshold = 5 + gbytEcho
                    End With

                    ' bytTxArray is reused: bytes 0 to 3 are overwritten with the same read frame
                    ' that btnReadPosExt_Click sends.
                    bytTxArray(0) = CByte(intUnitID And 255)
                    bytTxArray(1) = Asc("S")
                    bytTxArray(2) = Asc("H")
                    bytTxArray(3) = 13
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))
                    UniRead(gblnReceived, strRcvd, strMessage)
                    ' Here a missing reply is reported and the click ends before the label colours
                    ' are restored. The plain position reads do not test gblnReceived.
                    If gblnReceived = False Then
                        MessageBox.Show("Unit is not responding.", "Extend/retract position", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    bytOffsetA = 2
            End Select

            ' Decoding runs only for a non-empty reply. Otherwise bytValueH keeps its initial
            ' single zero byte, so the test below can read bytValueH(0) even though And evaluates
            ' both sides.
            If strRcvd <> "" Then
                bytValueH = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA, 1))
                bytValueL = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA + 1, 1))
            End If

            ' A high byte of 0 to 15 limits the value to 0 to 4095 (15 * 256 + 255). Any higher
            ' byte, or an empty reply, is reported as a blank register.
            If strRcvd.Length > 0 And bytValueH(0) <= 15 Then
                hsbPositionExt.Value = bytValueH(0) * 256 + bytValueL(0)
            Else
                MessageBox.Show("Position data register is blank.", "Extend/retract position", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            With lblPositionExt
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With
        Catch ex As Exception
            MainErrTrap()
        End Try

    End Sub

    ''' <summary>
    ''' Retract counterpart of btnReadLVDTExt_Click, with register 35 and different command bytes.
    ''' </summary>
    Private Sub btnReadLVDTRet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadLVDTRet.Click

        ' This handler has the same flow as btnReadLVDTExt_Click. The S command is R R and the
        ' read is register 35, while the R path writes R L, waits, and reads with S L.
        Dim booValid As Boolean = True
        Dim bytOffsetA As Byte = 0
        Dim bytValueH(0) As Byte
        Dim bytValueL(0) As Byte
        Dim bytTxArray() As Byte
        Dim dblPause As Double
        Dim strRcvd As String = ""
        Dim intUnitID As Integer
        Dim strMessage As String

        Try

            ' Six bytes are allocated here; each frame uses at most four.
            ReDim bytTxArray(5)

            If mnuAutoDetect.Checked = True Then
                CommSetup(booValid)
                If booValid = False Then
                    If srlPort.IsOpen = True Then
                        srlPort.Close()
                    End If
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
                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select
                ScaleFactor()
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

                    bytTxArray(0) = Asc("R")
                    bytTxArray(1) = Asc("R")
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 2))
                    OmniSend(128, 1, strMessage)

                    ' As on the extend side, a failed CRC leaves with no message and with
                    ' lblPositionRet still blue.
                    If gblnOkCRC = False Then Exit Sub
                    dblPause = DateAndTime.Timer + 0.2
                    Do Until TimeUp(dblPause)
                    Loop
                    OmniRead(35, 1, strRcvd)
                    gblnNeeded = False

                Case "R"
                    intUnitID = CInt(Val("&H" & txtIDNumber.Text) + 144)
                    bytTxArray(0) = CByte(intUnitID And 255)
                    bytTxArray(1) = Asc("R")
                    bytTxArray(2) = Asc("L")
                    bytTxArray(3) = 13
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))

                    gblnVersionS = False
                    gbytEcho = 0
                    If mnuRS232.Checked = True Then
                        gbytEcho = 4
                    End If
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                    End With
                    ' The frame is written, drained, and followed by a 0.2 s pause, as for R H on
                    ' the extend side. The discards after the pause throw away whatever arrived
                    ' meanwhile.
                    srlPort.Write(strMessage)
                    Do Until srlPort.BytesToWrite = 0
                    Loop
                    dblPause = DateAndTime.Timer + 0.2
                    Do Until TimeUp(dblPause)
                    Loop

                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                        .ReceivedBytesThreshold = 5 + gbytEcho
                    End With

                    bytTxArray(0) = CByte(intUnitID And 255)
                    bytTxArray(1) = Asc("S")
                    bytTxArray(2) = Asc("L")
                    bytTxArray(3) = 13
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))
                    UniRead(gblnReceived, strRcvd, strMessage)
                    ' A missing reply to S L is reported and ends the click, leaving the label
                    ' blue.
                    If gblnReceived = False Then
                        MessageBox.Show("Unit is not responding.", "Extend/retract position", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    bytOffsetA = 2
            End Select

            If strRcvd <> "" Then
                bytValueH = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA, 1))
                bytValueL = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(bytOffsetA + 1, 1))
            End If

            ' This is the same 0 to 15 high-byte gate as the extend LVDT read, applied to
            ' hsbPositionRet.
            If strRcvd.Length > 0 And bytValueH(0) <= 15 Then
                hsbPositionRet.Value = bytValueH(0) * 256 + bytValueL(0)
            Else
                MessageBox.Show("Position data register is blank.", "Extend/retract position", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            With lblPositionRet
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With
        Catch ex As Exception
            MainErrTrap()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the reference source value into hsbPositionSer. S reads register 20 and decodes a
    ''' big-endian byte pair from the start of the reply. R sends an S S frame and parses four text
    ''' digits from the reply. With optFollow420 checked, a value of 0 is shown as 818.
    ''' </summary>
    Private Sub btnReadRefSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadRefSource.Click

        Dim booValid As Boolean = True
        ' Seven bytes are allocated, and the R frame uses four. bytValueH and bytValueL start as
        ' Nothing and are sized only on the S path, the one that uses them.
        Dim bytTxArray(6) As Byte
        Dim intValue As Integer
        Dim strRcvd As String = ""
        Dim intUnitID As Integer = 0
        Dim bytValueH() As Byte
        Dim bytValueL() As Byte
        Dim strMessage As String

        Try

            If mnuAutoDetect.Checked = True Then
                CommSetup(booValid)
                If booValid = False Then
                    If srlPort.IsOpen = True Then
                        srlPort.Close()
                    End If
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
                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select
                ScaleFactor()
            End If

            ' No label turns blue in this handler. On S success, lblPositionSer is set to white
            ' after the slider is updated.
            gstrRxd = ""
            gblnReceived = False

            Select Case gstrVersion
                Case "S"
                    ReDim bytValueH(0)
                    ReDim bytValueL(0)
                    gblnVersionS = True

                    OmniRead(20, 1, strRcvd)
                    ' An empty reply ends the click with no message and leaves the slider
                    ' unchanged. Length, as Option Compare Text takes the bytes 00 00 for "".
                    If strRcvd.Length = 0 Then Exit Sub
                    bytValueH = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(0, 1))
                    bytValueL = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strRcvd.Substring(1, 1))
                    ' The S value is big-endian from offset 0, with no address or command bytes
                    ' ahead of it: bytes 1 and 44 give 256 + 44 = 300.
                    intValue = bytValueH(0) * 256 + bytValueL(0)
                    hsbPositionSer.Value = If(optFollow420.Checked And intValue = 0, 818, intValue) ' 818 is sent as 0
                    lblPositionSer.BackColor = Color.White

                Case "R"
                    intUnitID = CInt(Val("&H" & txtIDNumber.Text) + 144)
                    bytTxArray(0) = CByte(intUnitID And 255)
                    bytTxArray(1) = Asc("S")
                    bytTxArray(2) = Asc("S")
                    bytTxArray(3) = 13
                    strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))
                    gblnVersionS = False ' an R reply is not CRC-checked (DataReceived)
                    gbytEcho = 0
                    If mnuRS232.Checked = True Then
                        gbytEcho = 4
                    End If
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                        ' The threshold is 7 bytes plus the echo, two more than the position
                        ' reads. The reply must hold at least six characters for Substring(2, 4)
                        ' below.
                        .ReceivedBytesThreshold = 7 + gbytEcho
                    End With
                    UniRead(gblnReceived, strRcvd, strMessage)
                    If gblnReceived = False Then
                        MessageBox.Show("Unit is not responding.", "Extend/retract position", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' The R reply carries the value as text: Val parses the four characters from
                    ' offset 2, so "0512" gives 512. Val stops at the first character it cannot
                    ' read, and text with no leading number gives 0, which becomes 818 when
                    ' optFollow420 is checked. A reply under six characters makes Substring throw
                    ' into MainErrTrap.
                    If optFollow420.Checked = True And Val(strRcvd.Substring(2, 4)) = 0 Then
                        hsbPositionSer.Value = 818
                    Else
                        ' CInt converts the Double from Val. A value outside the slider's range
                        ' makes the Value setter throw.
                        hsbPositionSer.Value = CInt(Val(strRcvd.Substring(2, 4)))
                    End If
            End Select
        Catch ex As Exception
            MainErrTrap()
        End Try

    End Sub

    ''' <summary>
    ''' Downloads parameters to the unit. S builds the data with DataDownload and hands it to
    ''' OmniSend(0, 35, ...). R writes each of the 32 strings in gstrPar as a frame and rewrites
    ''' entries 21 to 31 into the form used for comparison. It then requests each parameter by its
    ''' two-character code and compares the reply with the stored string, stopping at the first
    ''' missing or differing reply.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Dim booValid As Boolean = True
        Dim strRcvd As String = ""
        ' bytTxArray has nine bytes, so a download frame of address, parameter and carriage return
        ' fits a parameter of up to seven bytes. A longer one raises an index error that
        ' MainErrTrap handles.
        Dim bytTxArray(8) As Byte
        Dim bytParArray(1) As Byte
        Dim intUnitID As Integer = 0
        Dim bytValueH() As Byte
        Dim bytValueL() As Byte
        Dim dblPause As Double
        Dim bytI As Integer
        Dim intX As Integer
        Dim strParCode As String
        Dim strFourthChar As String
        Dim strMessage As String

        Try

            ' With ID prompting on, answering No ends the click before the port is touched.
            ' Refresh repaints the form once the dialog closes.
            If mnuIDPrompt.Checked = True Then
                If MessageBox.Show("Communicate using the current ID number?", "Download Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                Me.Refresh()
            End If

            ' Each normal exit below restores the default cursor.
            Cursor.Current = Cursors.WaitCursor

            If mnuAutoDetect.Checked = True Then
                CommSetup(booValid)
                If booValid = False Then
                    If srlPort.IsOpen = True Then
                        srlPort.Close()
                    End If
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
                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select
                ' On the manual path the threshold is set to 256 before anything is sent. The R
                ' branch sets its own threshold for each parameter during verification.
                srlPort.ReceivedBytesThreshold = 256
                ScaleFactor()
            End If

            Select Case gstrVersion
                Case "S"
                    gblnVersionS = True
                    ' strRcvd is handed to DataDownload and then passed as the data for OmniSend.
                    ' ResetColor runs here and again after the port is closed below.
                    DataDownload(strRcvd)
                    OmniSend(0, 35, strRcvd)
                    ResetColor()

                Case "R"

                    ReDim bytValueH(0)
                    ReDim bytValueL(0)
                    ' The address byte is computed as in the read handlers: the hex ID plus 144,
                    ' keeping the low eight bits.
                    intUnitID = CInt(Val("&H" & txtIDNumber.Text) + 144)
                    ' PCodeLoad and OldDataDL run before any frame is built. The loops below read
                    ' gstrPar(1 to 32) and gbytParLen(1 to 32), which must be filled by then.
                    PCodeLoad()

                    OldDataDL()

                    gbytEcho = 0
                    If mnuRS232.Checked = True Then
                        gbytEcho = 4
                    End If
                    With srlPort
                        .DiscardInBuffer()
                        .DiscardOutBuffer()
                    End With
                    gblnVersionS = False

                    For bytI = 1 To 32
                        With lblMainStatus
                            .Text = " Downloading. . . Parameter  (" & bytI.ToString & ")"
                            .Refresh()
                        End With
                        ReDim bytParArray(gstrPar(bytI).Length - 1)
                        bytParArray = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(bytI))
                        bytTxArray(0) = CByte(intUnitID And 255)
                        For intX = 0 To bytParArray.Length - 1
                            bytTxArray(intX + 1) = bytParArray(intX)
                        Next
                        ' After the For loop, intX equals bytParArray.Length, one past the last
                        ' index. The carriage return therefore lands right after the last
                        ' parameter byte, and intX + 2 counts the address, the parameter and the
                        ' CR. For a four-byte parameter, bytes 1 to 4 are filled, the CR goes at
                        ' 5, and six bytes are sent.
                        bytTxArray(intX + 1) = 13
                        strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, intX + 2))

                        ' Each frame is drained and followed by a 0.05 s pause. Nothing is read
                        ' back here, so an unanswered frame shows up only in the verify pass.
                        srlPort.Write(strMessage)
                        Do Until srlPort.BytesToWrite = 0
                        Loop
                        dblPause = DateAndTime.Timer + 0.05
                        Do Until TimeUp(dblPause)
                        Loop
                        ' pgbCommStatus advances one step per parameter and is cleared after the
                        ' loop; the verify pass uses it the same way.
                        pgbCommStatus.Value += 1
                    Next
                    pgbCommStatus.Value = 0

                    ' After the download, entries 21 to 31 are rewritten in place so the verify
                    ' loop compares replies against this form; entries 1 to 20 and 32 stay as
                    ' sent. Each entry keeps its two-character code and takes its third byte minus
                    ' 128, so that byte must be at least 128 or CByte overflows.
                    For bytI = 21 To 31
                        strParCode = gstrPar(bytI).Substring(0, 2)
                        bytValueH = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(bytI).Substring(2, 1))
                        bytValueH(0) = CByte(bytValueH(0) - 128)
                        strFourthChar = ""
                        Select Case bytI
                            ' Entry 21 becomes the code plus the reduced byte alone, dropping any
                            ' characters after the third.
                            Case 21
                                bytTxArray(0) = bytValueH(0)
                                gstrPar(bytI) = strParCode & New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 1))
                            ' Entries 22 to 24 turn the third and fourth bytes into digit
                            ' characters. A third byte of 131 gives 3, plus 48 gives 51, the
                            ' character 3; a fourth byte of 5 plus 48 gives 53, the character 5;
                            ' so the entry ends in "35". A fourth byte above 207 overflows CByte.
                            Case 22, 23, 24
                                bytValueL = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(bytI).Substring(3, 1))
                                bytValueL(0) = CByte(bytValueL(0) + 48)
                                bytValueH(0) = CByte(bytValueH(0) + 48)
                                bytTxArray(0) = bytValueH(0)
                                bytTxArray(1) = bytValueL(0)
                                gstrPar(bytI) = strParCode & New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 2))
                            ' Entries 25 to 31 keep their fourth character and replace only the
                            ' third, so a third byte of 133 becomes the byte 5, not the digit.
                            ' Anything after the fourth character is dropped.
                            Case 25, 26, 27, 28, 29, 30, 31
                                strFourthChar = gstrPar(bytI).Substring(3, 1)
                                bytTxArray(0) = bytValueH(0)
                                gstrPar(bytI) = strParCode & New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 1)) & strFourthChar
                        End Select
                    Next

                    ' Verification requests each parameter with the address, its two-character
                    ' code and a CR. The threshold is gbytParLen for that parameter plus the echo,
                    ' so DataReceived waits for that many bytes.
                    gblnReceived = False
                    For bytI = 1 To 32
                        With lblMainStatus
                            .Text = " Verifying. . . Parameter  (" & bytI.ToString & ")"
                            .Refresh()
                        End With
                        With srlPort
                            .DiscardInBuffer()
                            .DiscardOutBuffer()
                            .ReceivedBytesThreshold = gbytParLen(bytI) + gbytEcho
                        End With
                        strParCode = gstrPar(bytI).Substring(0, 2)
                        bytParArray = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strParCode)
                        bytTxArray(0) = CByte(intUnitID And 255)
                        bytTxArray(1) = bytParArray(0)
                        bytTxArray(2) = bytParArray(1)
                        bytTxArray(3) = 13
                        strMessage = New String(System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxArray, 0, 4))
                        ' A missing reply clears the progress bar, closes the port and ends with a
                        ' status message but no dialog.
                        UniRead(gblnReceived, strRcvd, strMessage)
                        If gblnReceived = False Then
                            pgbCommStatus.Value = 0
                            lblMainStatus.Text = " Communication error."
                            If srlPort.IsOpen = True Then
                                srlPort.Close()
                            End If
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                        gblnReceived = False
                        ' Under Option Compare Text this <> ignores letter case, so a reply that
                        ' differs from gstrPar only in case passes. The first real mismatch shows
                        ' a dialog, closes the port and names the parameter number in the status
                        ' line.
                        If strRcvd <> gstrPar(bytI) Then
                            MessageBox.Show("Verify error.", "Communication error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            If srlPort.IsOpen = True Then
                                srlPort.Close()
                            End If
                            pgbCommStatus.Value = 0
                            lblMainStatus.Text = " Verify error, Parameter  (" & bytI.ToString & ")"
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                        pgbCommStatus.Value += 1
                    Next
                    pgbCommStatus.Value = 0

                    ' The parameter arrays are erased only after every parameter has verified. The
                    ' early exits above leave them in place, with entries 21 to 31 in rewritten
                    ' form, and each R download calls PCodeLoad and OldDataDL before reading them
                    ' again.
                    Erase gstrPar
                    Erase gbytParLen

            End Select

            ' The read handlers leave srlPort open, but the download closes it after either branch
            ' before reporting completion.
            If srlPort.IsOpen = True Then
                srlPort.Close()
            End If
            ResetColor()
            lblMainStatus.Text = " Download complete."
            lblFileStatus.ForeColor = Color.Black
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MainErrTrap()
        End Try

    End Sub

#End Region

End Class
