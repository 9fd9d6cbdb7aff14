' Polls a serial device for monitor data and shows the decoded values live on the form, from the
' moment the start button is clicked until monitoring stops. Each pass sends a fixed request with
' a CRC appended and waits up to 0.1 second for a fixed-length reply. It removes the echo, shows
' the header bytes and a hex dump, and splits the 24 data bytes into twelve two-byte fields,
' refreshing a field's labels only when its bytes differ from the previous pass. The loop ends
' when the reply is too short, when gblnStopped is set while DoEvents runs, or when an exception
' reaches the Catch. The Finally block always restores the buttons, the lights and the port.
' Option Compare Text makes every string comparison here case-insensitive, including the gstrModel
' checks.
Option Compare Text
Option Explicit On

Imports System.IO.Ports
Imports System.Text
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Security.Permissions

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole monitor session inside this one Click handler, so the UI stays responsive
    ''' only through the Application.DoEvents call in each pass. The handler shares gblnStopped,
    ''' gblnFromMonitor, gblnOkCRC, gbytEcho, gstrModel and gstrEncoding with the rest of the form
    ''' and returns only after the loop has been left.
    ''' </summary>
    Private Sub btnMonStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMonStart.Click

        Dim blnMinus As Boolean
        Dim bytX, bytY As Integer
        Dim bytCount As Byte
        Dim strOut As String
        Dim strInString As String
        Dim strbyte As String
        Dim dblNum As Double
        Dim bytTemp() As Byte
        Dim dblTime As Double
        Dim bytID As Integer
        Dim bytNum As Integer
        Dim bytReadTo As Integer
        Dim intCount As Integer
        Dim singTemp, sngPosScale As Single
        Dim strRaw As String
        Dim strSign As String
        Dim strPayload As String
        ' Holds the last raw two-character pair seen for each payload field, at index 1 to 12, so
        ' each field's labels are redrawn only on change. A new array starts as Nothing, and VB
        ' compares Nothing like an empty string, so every field is drawn on the first pass.
        Dim strLast(12) As String

        Dim strData As String

        Dim strFaultBit As String
        Dim strInputBit As String
        Dim strOutputBit As String
        Dim strCRC As String

        ' Reads the text box as hex, so "1A" gives 26. A value above 255 makes the later store
        ' into the Byte array throw, which sends control to the Catch.
        bytID = Val("&H" & txtIDNumber.Text)
        ' Expected reply length on RS485 is 29 bytes. Decoding always takes 29 characters starting
        ' at offset gbytEcho.
        bytReadTo = 29   'Normal return @ RS485

        strCRC = ""

        strData = ""
        strRaw = ""
        strInString = ""
        ReDim bytTemp(6)

        ' FormatNumber fills strRaw from the stroke text, and Val then parses it. An empty or
        ' non-numeric result gives 0.
        FormatNumber(txtStroke.Text, strRaw)
        sngPosScale = Val(strRaw)

        Try

            ' On RS232 the sent request comes back ahead of the reply, so the read length becomes
            ' 37: 8 echoed characters followed by the 29-character reply.
            If mnuRS232.Checked Then
                bytReadTo = 37   'Normal return @ RS232
                gbytEcho = 8
            End If

            ' gblnStopped must start False, or the loop would exit after its first pass.
            ' gblnFromMonitor stays True until the Finally block clears it.
            gblnStopped = False
            gblnFromMonitor = True

            'Return variables if previous setup was not saved properly
            gblnVersionS = True
            ' Decoding below only happens while gblnOkCRC is True, so it is forced on before the
            ' loop starts.
            gblnOkCRC = True

            ' Turns the stroke into counts per thousandth. For a stroke of 10 this gives 4095 / 10
            ' * 0.001 = 0.4095. A stroke of 0 makes this Single division give infinity rather than
            ' throw, and every actual position then shows as zero.
            sngPosScale = 4095 / sngPosScale * 0.001

            btnMonStart.Enabled = False
            btnMonStop.Enabled = True

            lblLiteStop.BackColor = Color.Black
            lblLiteMon.BackColor = Color.LightGreen

            'Monitor command 
            bytTemp(0) = bytID
            ' The six request bytes are fixed apart from the ID in byte 0. They are turned into
            ' characters with gstrEncoding so that Write sends them back as the same byte values.
            bytTemp(1) = &H4
            bytTemp(2) = &H0
            bytTemp(3) = &H0
            bytTemp(4) = &H0
            bytTemp(5) = &HC

            'Insert microprocessor ID
            strOut = New String(Encoding.GetEncoding(gstrEncoding).GetChars(bytTemp, 0, 6))

            ' CRC16 fills strCRC for the six-character request, and the result is appended to form
            ' the frame that is sent on every pass.
            CRC16(strOut, strCRC)

            strOut = strOut & strCRC

            'Need to empty serial port buffer first
            srlPort.ReceivedBytesThreshold = 256

            ' The port is opened once, outside the loop. Both the stop branch and the Finally
            ' block close it again.
            If Not srlPort.IsOpen Then srlPort.Open()
            ' Runs with no exit condition of its own. The only ways out are Exit Do in the stop
            ' branch and an exception.
            Do

                With srlPort
                    ' Clearing both buffers before each request keeps leftover bytes from a
                    ' previous pass from shifting the reply.
                    .DiscardInBuffer()
                    .DiscardOutBuffer()
                End With

                srlPort.Write(strOut)

                ' VB.Timer counts seconds since midnight, so the deadline is 0.1 second from now.
                ' TimeUp decides when it has passed.
                dblTime = VB.Timer + 0.1

                ' Busy-polls without sleeping. The wait ends early only when exactly bytReadTo
                ' bytes are waiting; with more bytes than that, it runs until the timeout.
                Do : Loop Until (srlPort.BytesToRead = bytReadTo) Or TimeUp(dblTime)

                ' ReadExisting returns whatever has arrived, which may be fewer characters than
                ' expected if the deadline passed first.
                strInString = srlPort.ReadExisting

                ' A short reply is reported to the user and ends the session through the same
                ' gblnStopped path that other handlers can use while DoEvents runs.
                If strInString = "" Or strInString.Length < bytReadTo Then

                    MessageBox.Show("Insufficient data received", "Read Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    gblnStopped = True

                End If

                ' Lets pending UI events run, such as a stop click that sets gblnStopped, before
                ' the flag is checked just below.
                Application.DoEvents()

                ' Clears the flag, restores the idle state of the buttons and lights, and closes
                ' the port before leaving the loop. The Finally block then repeats the same
                ' cleanup.
                If gblnStopped Then

                    gblnStopped = False

                    btnMonStart.Enabled = True
                    btnMonStop.Enabled = False
                    lblLiteMon.BackColor = Color.Black
                    lblLiteStop.BackColor = Color.Red
                    If srlPort.IsOpen Then
                        srlPort.Close()
                    End If
                    Exit Do

                End If

                ' Substring needs at least gbytEcho + 29 characters. If fewer are present it
                ' throws, and control goes to the Catch, which ends the session.
                If gblnOkCRC And strInString <> "" Then

                    'Remove echo
                    strInString = strInString.Substring(gbytEcho, 29)

                    'Convert to hex
                    For bytCount = 0 To 28
                        ' Each character's code becomes two uppercase hex digits, with a leading
                        ' zero added by PadLeft, so the 29 reply characters build a 58-digit
                        ' string.
                        strbyte = Hex(Asc(strInString.Substring(bytCount, 1)))
                        strbyte = strbyte.PadLeft(2, "0")
                        strData = strData & strbyte
                    Next

                    ' In the 58-digit hex string, digits 54 to 57 are the last two reply bytes.
                    ' Digits 0 to 5 are bytes 0, 1 and 2, shown as the ID, the function code and
                    ' the byte count.
                    lblCRC.Text = strData.Substring(54, 4)
                    lblCRC.Refresh()
                    lblIDNum.Text = strData.Substring(0, 2)
                    lblIDNum.Refresh()
                    lblFCode.Text = strData.Substring(2, 2)
                    lblFCode.Refresh()
                    lblNumBytes.Text = strData.Substring(4, 2)
                    lblNumBytes.Refresh()

                    strbyte = ""
                    ' Keeps the 48 hex digits of bytes 3 to 26, which are the same 24 bytes that
                    ' strPayload takes below.
                    strData = strData.Substring(6, 48)

                    ' Builds twelve four-digit words, each with a leading colon, giving 60
                    ' characters. Dropping the first colon leaves 59, for example "0FFF:0800:...".
                    For bytCount = 0 To 44 Step 4

                        strbyte = strbyte & ":" & (strData.Substring(bytCount, 4))

                    Next

                    strData = strbyte.Substring(1, 59) & " "

                    lblMonData.Text = strData
                    lblMonData.Refresh()

                    ' Holds the same 24 data bytes as raw characters. Field n sits at offset 2 *
                    ' (n - 1) and uses strLast(n). In each field the first character is the high
                    ' byte (bytX) and the second is the low byte (bytY).
                    strPayload = strInString.Substring(3, 24)

                    'LVDT Position
                    strbyte = strPayload.Substring(0, 2)
                    ' Converts the 12-bit count to hundredths with 500/4095. Count 4095 gives
                    ' Int(499.99) = 499, shown as "4.99". Count 40 gives 4, padded to "004" and
                    ' shown as "0.04".
                    If strbyte <> strLast(1) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        dblNum = (bytX * 256 + bytY)

                        dblNum = Int(dblNum * 0.1221)  '500/4095

                        strData = dblNum
                        strData = strData.PadLeft(3, "0")
                        strData = strData.Substring(0, 1) & "." & strData.Substring(1, 2)

                        lblLVDTPos.Text = strData

                        strLast(1) = strbyte

                    End If
                    'OpAmp Feedback (Zero OpAmp)
                    strbyte = strPayload.Substring(2, 2)
                    If strbyte <> strLast(2) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        dblNum = (bytX * 256 + bytY)
                        ' Shows the signed offset from mid-scale. Count 2000 displays as -48, and
                        ' count 2100 as 52.
                        dblNum = dblNum - 2048 '4095/2

                        strData = dblNum

                        lblZeroOS.Text = strData

                        strLast(2) = strbyte

                    End If
                    'Command Position
                    strbyte = strPayload.Substring(4, 2)
                    If strbyte <> strLast(3) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' The 8v and 15v models in 10 V follow mode use half the scale of every
                        ' other case. Count 2048 gives Int(500.12) = 500 there, shown as "05.00".
                        ' Otherwise it gives 1000, shown as "10.00".
                        If gstrModel = "8v" And optFollow10v.Checked Then
                            dblNum = Int((bytX * 256 + bytY) * 0.2442) '1000/4095
                        ElseIf gstrModel = "15v" And optFollow10v.Checked Then
                            dblNum = Int((bytX * 256 + bytY) * 0.2442)
                        Else
                            dblNum = Int((bytX * 256 + bytY) * 0.4884)
                        End If
                        ' Only models other than 8v and 15v in 10 V follow mode get a 1000 offset.
                        ' Abs then removes the sign, and blnMinus alone decides whether a "-" is
                        ' prefixed below.
                        blnMinus = False
                        If optFollow10v.Checked Then
                            If gstrModel <> "8v" And gstrModel <> "15v" Then
                                dblNum = dblNum - 1000
                                blnMinus = True
                                If dblNum < 0 Then blnMinus = False
                                dblNum = Math.Abs(dblNum)
                            End If
                        End If

                        ' Pads the hundredths value to four digits and puts the decimal point
                        ' after the first two, so 999 becomes "09.99".
                        strData = dblNum
                        strData = strData.PadLeft(4, "0")
                        strData = strData.Substring(0, 2) & "." & strData.Substring(2, 2)

                        If blnMinus Then strData = "-" & strData

                        lblCommandPos.Text = strData

                        strLast(3) = strbyte

                    End If
                    'Temperature in Celsius
                    strbyte = strPayload.Substring(6, 2)
                    If strbyte <> strLast(4) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' Sums raw readings and shows their mean after ten are collected. The
                        ' count only advances on passes where this field's bytes changed, and
                        ' singTemp and intCount keep their values across passes because they live
                        ' outside the loop.
                        dblNum = bytX * 256 + bytY
                        singTemp = singTemp + dblNum
                        intCount = intCount + 1
                        If intCount = 10 Then
                            singTemp = Int(singTemp / 10)
                            ' The averaged value is in tenths, so Fahrenheit uses *1.8 and adds
                            ' 320 tenths. A mean of 250 shows "25.0" in Celsius, or Int(450) + 320
                            ' = 770, shown as "77.0", in Fahrenheit.
                            If chkTempF.Checked Then singTemp = Int((singTemp * 1.8)) + 320

                            'Check placement of decimals
                            strData = singTemp
                            ' Puts a decimal point before the last digit. A single-digit value
                            ' such as 5 shows as ".5".
                            strData = strData.Substring(0, strData.Length - 1) & "." & strData.Substring(strData.Length - 1, 1)
                            lblTemperature.Text = strData
                            singTemp = 0
                            intCount = 0
                        End If
                        strLast(4) = strbyte
                    End If
                    'Intensity
                    strbyte = strPayload.Substring(8, 2)
                    If strbyte <> strLast(5) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' 0.01465 is about 60/4095, so 0 to 4095 spans -30 to +30, with zero near
                        ' count 2048. The sign is kept in blnMinus before Abs, and models not
                        ' listed keep the unscaled value. For model "20", count 3000 gives 43.95 -
                        ' 30 = 13.95, times 1.333 is 18.595, shown as "18.59".
                        dblNum = (bytX * 256 + bytY) * 0.01465 'Decayed to 30mA
                        dblNum = dblNum - 30
                        blnMinus = False
                        If dblNum < 0 Then blnMinus = True
                        dblNum = Math.Abs(dblNum)
                        If gstrModel = "8" Then
                            dblNum = dblNum * 0.533
                        ElseIf gstrModel = "8v" Then
                            dblNum = dblNum * 0.533
                        ElseIf gstrModel = "20" Then
                            dblNum = dblNum * 1.333
                        ElseIf gstrModel = "35" Then
                            dblNum = dblNum * 2.333
                        ElseIf gstrModel = "50" Then
                            dblNum = dblNum * 3.333
                        ElseIf gstrModel = "75" Then
                            dblNum = dblNum * 4.999
                        End If
                        ' Keeps two decimals as an integer number of hundredths. After padding to
                        ' four digits, the point goes before the last two, so 5 becomes "00.05".
                        dblNum = Int(dblNum * 100)

                        strData = dblNum
                        strData = strData.PadLeft(4, "0")
                        strData = strData.Substring(0, strData.Length - 2) & "." & strData.Substring(strData.Length - 2, 2)

                        If blnMinus Then strData = "-" & strData

                        lblCurrentMon.Text = strData

                        ' Tracks peaks by numeric value. A negative reading replaces lblPeakMinus
                        ' when it is lower, and any other reading replaces lblPeakPlus when it is
                        ' higher. Val of a blank peak label is 0.
                        If blnMinus Then

                            If Val(strData) < Val(lblPeakMinus.Text) Then lblPeakMinus.Text = strData

                        Else

                            If Val(strData) > Val(lblPeakPlus.Text) Then lblPeakPlus.Text = strData

                        End If

                        strLast(5) = strbyte

                    End If
                    'Magnetic Intensity Feedback Out
                    strbyte = strPayload.Substring(10, 2)
                    If strbyte <> strLast(6) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' Uses the same 2000/4095 scale and format as the command position. Count
                        ' 1024 gives Int(500.12) = 500, shown as "05.00".
                        dblNum = Int((bytX * 256 + bytY) * 0.4884)

                        strData = dblNum
                        strData = strData.PadLeft(4, "0")
                        strData = strData.Substring(0, 2) & "." & strData.Substring(2, 2)

                        lblFeedbackOut.Text = strData

                        strLast(6) = strbyte

                    End If
                    'Actual Position
                    strbyte = strPayload.Substring(12, 2)
                    If strbyte <> strLast(7) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        dblNum = (bytX * 256 + bytY)

                        strSign = "+"

                        ' Treats the field as a signed 16-bit value, with the top bit of the high
                        ' byte marking a negative. The magnitude is 65536 minus the count, so FF
                        ' FF gives 1 with a "-" sign.
                        If bytX >= 128 Then

                            dblNum = 65536 - dblNum

                            strSign = "-"

                        End If

                        ' Divides by counts per thousandth and shows three decimals. With a stroke
                        ' of 10, count 4095 gives 10000, shown as "+10.000". The -1 case above
                        ' gives Int(2.44) = 2, shown as "-00.002".
                        dblNum = Int(dblNum / sngPosScale)

                        strData = dblNum
                        strData = strData.PadLeft(5, "0")
                        strData = strSign & strData.Substring(0, 2) & "." & strData.Substring(2, 3)

                        lblActualPos.Text = strData

                        strLast(7) = strbyte

                    End If
                    'Fault Positions
                    strbyte = strPayload.Substring(14, 2)
                    If strbyte <> strLast(8) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' All sixteen fault labels go back to white first, so only bits that are
                        ' set in this reading end up coloured.
                        lblFault0.ForeColor = Color.White
                        lblFault1.ForeColor = Color.White
                        lblFault2.ForeColor = Color.White
                        lblFault3.ForeColor = Color.White
                        lblFault4.ForeColor = Color.White
                        lblFault5.ForeColor = Color.White
                        lblFault6.ForeColor = Color.White
                        lblFault7.ForeColor = Color.White
                        lblFault8.ForeColor = Color.White
                        lblFault9.ForeColor = Color.White
                        lblFault10.ForeColor = Color.White
                        lblFault11.ForeColor = Color.White
                        lblFault12.ForeColor = Color.White
                        lblFault13.ForeColor = Color.White
                        lblFault14.ForeColor = Color.White
                        lblFault15.ForeColor = Color.White

                        ' The loop visits each of BitSet's eight positions once. Position 7 of the
                        ' low byte drives lblFault0 and position 0 drives lblFault7. Faults 0 to 6
                        ' turn red and fault 7 turns yellow.
                        strFaultBit = BitSet(bytY)
                        For bytCount = 0 To 7
                            Select Case bytCount
                                Case 7
                                    If strFaultBit.Substring(7, 1) = "1" Then lblFault0.ForeColor = Color.Red
                                    lblFault0.Refresh()
                                Case 6
                                    If strFaultBit.Substring(6, 1) = "1" Then lblFault1.ForeColor = Color.Red
                                    lblFault1.Refresh()
                                Case 5
                                    If strFaultBit.Substring(5, 1) = "1" Then lblFault2.ForeColor = Color.Red
                                    lblFault2.Refresh()
                                Case 4
                                    If strFaultBit.Substring(4, 1) = "1" Then lblFault3.ForeColor = Color.Red
                                    lblFault3.Refresh()
                                Case 3
                                    If strFaultBit.Substring(3, 1) = "1" Then lblFault4.ForeColor = Color.Red
                                    lblFault4.Refresh()
                                Case 2
                                    If strFaultBit.Substring(2, 1) = "1" Then lblFault5.ForeColor = Color.Red
                                    lblFault5.Refresh()
                                Case 1
                                    If strFaultBit.Substring(1, 1) = "1" Then lblFault6.ForeColor = Color.Red
                                    lblFault6.Refresh()
                                Case 0
                                    If strFaultBit.Substring(0, 1) = "1" Then lblFault7.ForeColor = Color.Yellow
                                    lblFault7.Refresh()
                            End Select
                        Next

                        ' The high byte uses the same order for lblFault8 to lblFault15, all shown
                        ' in yellow.
                        strFaultBit = BitSet(bytX)
                        For bytCount = 0 To 7
                            Select Case bytCount
                                Case 7
                                    If strFaultBit.Substring(7, 1) = "1" Then lblFault8.ForeColor = Color.Yellow
                                    lblFault8.Refresh()
                                Case 6
                                    If strFaultBit.Substring(6, 1) = "1" Then lblFault9.ForeColor = Color.Yellow
                                    lblFault9.Refresh()
                                Case 5
                                    If strFaultBit.Substring(5, 1) = "1" Then lblFault10.ForeColor = Color.Yellow
                                    lblFault10.Refresh()
                                Case 4
                                    If strFaultBit.Substring(4, 1) = "1" Then lblFault11.ForeColor = Color.Yellow
                                    lblFault11.Refresh()
                                Case 3
                                    If strFaultBit.Substring(3, 1) = "1" Then lblFault12.ForeColor = Color.Yellow
                                    lblFault12.Refresh()
                                Case 2
                                    If strFaultBit.Substring(2, 1) = "1" Then lblFault13.ForeColor = Color.Yellow
                                    lblFault13.Refresh()
                                Case 1
                                    If strFaultBit.Substring(1, 1) = "1" Then lblFault14.ForeColor = Color.Yellow
                                    lblFault14.Refresh()
                                Case 0
                                    If strFaultBit.Substring(0, 1) = "1" Then lblFault15.ForeColor = Color.Yellow
                                    lblFault15.Refresh()
                            End Select
                        Next

                        strLast(8) = strbyte

                    End If
                    'Input Positions
                    strbyte = strPayload.Substring(16, 2)
                    If strbyte <> strLast(9) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' Reset to white first, then only set bits turn green, using the same byte
                        ' and position order as the fault labels.
                        lblInput0.ForeColor = Color.White
                        lblInput1.ForeColor = Color.White
                        lblInput2.ForeColor = Color.White
                        lblInput3.ForeColor = Color.White
                        lblInput4.ForeColor = Color.White
                        lblInput5.ForeColor = Color.White
                        lblInput6.ForeColor = Color.White
                        lblInput7.ForeColor = Color.White
                        lblInput8.ForeColor = Color.White
                        lblInput9.ForeColor = Color.White
                        lblInput10.ForeColor = Color.White
                        lblInput11.ForeColor = Color.White
                        lblInput12.ForeColor = Color.White
                        lblInput13.ForeColor = Color.White
                        lblInput14.ForeColor = Color.White
                        lblInput15.ForeColor = Color.White

                        ' Low byte: position 7 maps to lblInput0, through position 0 to lblInput7.
                        strInputBit = BitSet(bytY)
                        For bytCount = 0 To 7
                            Select Case bytCount
                                Case 7
                                    If strInputBit.Substring(7, 1) = "1" Then lblInput0.ForeColor = Color.Green
                                    lblInput0.Refresh()
                                Case 6
                                    If strInputBit.Substring(6, 1) = "1" Then lblInput1.ForeColor = Color.Green
                                    lblInput1.Refresh()
                                Case 5
                                    If strInputBit.Substring(5, 1) = "1" Then lblInput2.ForeColor = Color.Green
                                    lblInput2.Refresh()
                                Case 4
                                    If strInputBit.Substring(4, 1) = "1" Then lblInput3.ForeColor = Color.Green
                                    lblInput3.Refresh()
                                Case 3
                                    If strInputBit.Substring(3, 1) = "1" Then lblInput4.ForeColor = Color.Green
                                    lblInput4.Refresh()
                                Case 2
                                    If strInputBit.Substring(2, 1) = "1" Then lblInput5.ForeColor = Color.Green
                                    lblInput5.Refresh()
                                Case 1
                                    If strInputBit.Substring(1, 1) = "1" Then lblInput6.ForeColor = Color.Green
                                    lblInput6.Refresh()
                                Case 0
                                    If strInputBit.Substring(0, 1) = "1" Then lblInput7.ForeColor = Color.Green
                                    lblInput7.Refresh()
                            End Select
                        Next

                        ' High byte: position 7 maps to lblInput8, through position 0 to
                        ' lblInput15.
                        strInputBit = BitSet(bytX)
                        For bytCount = 0 To 7
                            Select Case bytCount
                                Case 7
                                    If strInputBit.Substring(7, 1) = "1" Then lblInput8.ForeColor = Color.Green
                                    lblInput8.Refresh()
                                Case 6
                                    If strInputBit.Substring(6, 1) = "1" Then lblInput9.ForeColor = Color.Green
                                    lblInput9.Refresh()
                                Case 5
                                    If strInputBit.Substring(5, 1) = "1" Then lblInput10.ForeColor = Color.Green
                                    lblInput10.Refresh()
                                Case 4
                                    If strInputBit.Substring(4, 1) = "1" Then lblInput11.ForeColor = Color.Green
                                    lblInput11.Refresh()
                                Case 3
                                    If strInputBit.Substring(3, 1) = "1" Then lblInput12.ForeColor = Color.Green
                                    lblInput12.Refresh()
                                Case 2
                                    If strInputBit.Substring(2, 1) = "1" Then lblInput13.ForeColor = Color.Green
                                    lblInput13.Refresh()
                                Case 1
                                    If strInputBit.Substring(1, 1) = "1" Then lblInput14.ForeColor = Color.Green
                                    lblInput14.Refresh()
                                Case 0
                                    If strInputBit.Substring(0, 1) = "1" Then lblInput15.ForeColor = Color.Green
                                    lblInput15.Refresh()
                            End Select
                        Next

                        strLast(9) = strbyte

                    End If
                    'Output Positions
                    strbyte = strPayload.Substring(18, 2)
                    If strbyte <> strLast(10) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' Reset to white first, then only set bits turn cyan, using the same byte
                        ' and position order as the fault and input labels.
                        lblOutput0.ForeColor = Color.White
                        lblOutput1.ForeColor = Color.White
                        lblOutput2.ForeColor = Color.White
                        lblOutput3.ForeColor = Color.White
                        lblOutput4.ForeColor = Color.White
                        lblOutput5.ForeColor = Color.White
                        lblOutput6.ForeColor = Color.White
                        lblOutput7.ForeColor = Color.White
                        lblOutput8.ForeColor = Color.White
                        lblOutput9.ForeColor = Color.White
                        lblOutput10.ForeColor = Color.White
                        lblOutput11.ForeColor = Color.White
                        lblOutput12.ForeColor = Color.White
                        lblOutput13.ForeColor = Color.White
                        lblOutput14.ForeColor = Color.White
                        lblOutput15.ForeColor = Color.White

                        ' Low byte: position 7 maps to lblOutput0, through position 0 to
                        ' lblOutput7.
                        strOutputBit = BitSet(bytY)
                        For bytCount = 0 To 7
                            Select Case bytCount
                                Case 7
                                    If strOutputBit.Substring(7, 1) = "1" Then lblOutput0.ForeColor = Color.Cyan
                                    lblOutput0.Refresh()
                                Case 6
                                    If strOutputBit.Substring(6, 1) = "1" Then lblOutput1.ForeColor = Color.Cyan
                                    lblOutput1.Refresh()
                                Case 5
                                    If strOutputBit.Substring(5, 1) = "1" Then lblOutput2.ForeColor = Color.Cyan
                                    lblOutput2.Refresh()
                                Case 4
                                    If strOutputBit.Substring(4, 1) = "1" Then lblOutput3.ForeColor = Color.Cyan
                                    lblOutput3.Refresh()
                                Case 3
                                    If strOutputBit.Substring(3, 1) = "1" Then lblOutput4.ForeColor = Color.Cyan
                                    lblOutput4.Refresh()
                                Case 2
                                    If strOutputBit.Substring(2, 1) = "1" Then lblOutput5.ForeColor = Color.Cyan
                                    lblOutput5.Refresh()
                                Case 1
                                    If strOutputBit.Substring(1, 1) = "1" Then lblOutput6.ForeColor = Color.Cyan
                                    lblOutput6.Refresh()
                                Case 0
                                    If strOutputBit.Substring(0, 1) = "1" Then lblOutput7.ForeColor = Color.Cyan
                                    lblOutput7.Refresh()
                            End Select
                        Next

                        ' High byte: position 7 maps to lblOutput8, through position 0 to
                        ' lblOutput15.
                        strOutputBit = BitSet(bytX)
                        For bytCount = 0 To 7
                            Select Case bytCount
                                Case 7
                                    If strOutputBit.Substring(7, 1) = "1" Then lblOutput8.ForeColor = Color.Cyan
                                    lblOutput8.Refresh()
                                Case 6
                                    If strOutputBit.Substring(6, 1) = "1" Then lblOutput9.ForeColor = Color.Cyan
                                    lblOutput9.Refresh()
                                Case 5
                                    If strOutputBit.Substring(5, 1) = "1" Then lblOutput10.ForeColor = Color.Cyan
                                    lblOutput10.Refresh()
                                Case 4
                                    If strOutputBit.Substring(4, 1) = "1" Then lblOutput11.ForeColor = Color.Cyan
                                    lblOutput11.Refresh()
                                Case 3
                                    If strOutputBit.Substring(3, 1) = "1" Then lblOutput12.ForeColor = Color.Cyan
                                    lblOutput12.Refresh()
                                Case 2
                                    If strOutputBit.Substring(2, 1) = "1" Then lblOutput13.ForeColor = Color.Cyan
                                    lblOutput13.Refresh()
                                Case 1
                                    If strOutputBit.Substring(1, 1) = "1" Then lblOutput14.ForeColor = Color.Cyan
                                    lblOutput14.Refresh()
                                Case 0
                                    If strOutputBit.Substring(0, 1) = "1" Then lblOutput15.ForeColor = Color.Cyan
                                    lblOutput15.Refresh()
                            End Select
                        Next

                        strLast(10) = strbyte

                    End If
                    'Read Error
                    strbyte = strPayload.Substring(20, 2)
                    If strbyte <> strLast(11) Then
                        ' Only the first character's code is displayed. The second character
                        ' affects only the change check.
                        strData = Asc(strbyte.Substring(0, 1))
                        lblReadError.Text = strData
                        strLast(11) = strbyte
                    End If
                    'Absolute Position
                    strbyte = strPayload.Substring(22, 2)
                    If strbyte <> strLast(12) Then

                        bytX = Asc(strbyte.Substring(0, 1))
                        bytY = Asc(strbyte.Substring(1, 1))

                        ' Shown as the raw unsigned count from 0 to 65535, with no scaling or
                        ' sign.
                        dblNum = (bytX * 256 + bytY)

                        strData = dblNum
                        lblAbsPos.Text = strData
                        strLast(12) = strbyte
                    End If

                End If
                ' Blinks the monitor light on a cycle of eight passes. bytNum reaching 4 turns it
                ' black, and reaching 8 turns it green and resets the counter, which the line
                ' below then raises to 1.
                If bytNum = 4 Then
                    lblLiteMon.BackColor = Color.Black
                    lblLiteMon.Refresh()
                ElseIf bytNum = 8 Then
                    lblLiteMon.BackColor = Color.LightGreen
                    lblLiteMon.Refresh()
                    bytNum = 0
                End If
                bytNum = bytNum + 1

                ' strData must be emptied each pass because the hex dump is built by appending to
                ' it. Without this the hex string would grow and the label offsets above would
                ' read stale bytes.
                strData = ""
                strInString = ""

            Loop

        Catch ex As Exception
            ' After MainErrTrap, the stop button's click is triggered. The Finally block still
            ' restores the UI and closes the port whatever happens here.
            Call MainErrTrap()
            btnMonStop.PerformClick()

        Finally
            ' Runs on every exit from the Try. It clears the shared flags, puts the buttons and
            ' lights back in their idle state, and closes the port if it is still open.
            gblnFromMonitor = False
            gblnStopped = False
            btnMonStart.Enabled = True
            btnMonStop.Enabled = False
            lblLiteMon.BackColor = Color.Black
            lblLiteStop.BackColor = Color.Red
            If srlPort.IsOpen Then
                srlPort.Close()
            End If

        End Try

    End Sub

End Class
