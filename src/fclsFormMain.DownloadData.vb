' Reads the actuator set-up form and turns its values into controller parameters in two formats.
' OldDataDL fills the shared array gstrPar(1..32), giving each parameter a two-letter code and a
' value that is either decimal text or raw bytes. DataDownload returns one binary string in its
' ByRef argument, built in a fixed order, mostly from CharData and from byte pairs decoded with
' the encoding named by gstrEncoding. Both methods read the same controls and pack the same
' fault-output and home/follow flag bits. Option Compare Text makes string comparisons here
' case-insensitive, so the gstrModel test also matches "8V".
Option Compare Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds each gstrPar entry from the current control values, with the two-letter code first.
    ''' Sliders become two- or four-digit decimal text, byte pairs, or single flag characters.
    ''' Stroke and lead text must hold at least six and five characters, or the Substring calls for
    ''' TS and TL throw.
    ''' </summary>
    Public Sub OldDataDL()
        ' ReDim throws away any earlier contents, so an entry that a Select Case below never
        ' assigns stays Nothing. Index 0 is never filled.
        ReDim gstrPar(32) 'parameter string array
        Dim bytData1 As Byte
        Dim bytData2 As Byte
        Dim bytData(5) As Byte
        Dim intLoop As Integer
        Dim sngRevPerStroke As Single
        Dim sngRes As Single
        Dim sngStroke As Single
        Dim sngLead As Single
        Dim strTemp As String

        Dim mstrTemp As String
        mstrTemp = ""
        FormatNumber(txtStroke.Text, mstrTemp)
        ' Val reads only the leading numeric part of the formatted text, and gives 0 when there is
        ' none.
        sngStroke = Val(mstrTemp)
        FormatNumber(txtLead.Text, mstrTemp)
        sngLead = Val(mstrTemp)
        mstrTemp = ""

        ' Example: stroke 12.000 and lead 0.200 give 60 revolutions. The RC value is then
        ' Fix(10000 / 60) = 166, sent as "RC0166".
        sngRevPerStroke = sngStroke / sngLead
        ' Exits before any entry is built, so after a rejected entry every element of gstrPar is
        ' Nothing.
        If sngRevPerStroke <= 1 Then
            MessageBox.Show("Motor revolutions must be greater than 1", "Entry error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        sngRes = 10000 / sngRevPerStroke
        sngRes = Fix(sngRes)
        gstrPar(1) = "RC" & Format(sngRes, "0000") 'PROGRAM RESOLUTION

        ' The slider value is scaled and rounded by CInt. For example, 500 * 0.048363 = 24.18,
        ' which becomes "MV24". Format "00" only pads, so a result of 100 or more gives three
        ' digits.
        intLoop = CInt(hsbSpdExt.Value * 0.048363) '1% to 50% duty cycle
        gstrPar(2) = "MV" & Format(intLoop, "00") 'SPEED EXTEND / 20

        'MUST BE DONE BEFORE CURRENT LIMIT
        intLoop = CInt(hsbGainScale.Value * 0.38824) '255 to 511 resolution
        ' Example: 200 * 0.38824 = 77.648, which CInt rounds to 78, giving "LG78". Keep this entry
        ' at a lower index than CL, because the note above requires it to go first.
        gstrPar(3) = "LG" & Format(intLoop, "00") 'GAIN SCALE / 2

        intLoop = CInt(hsbCurrentPeak.Value * 0.048363) '2% to 100% duty cycle
        gstrPar(4) = "CL" & Format(intLoop, "00") 'CURRENT PEAK / 20

        intLoop = CInt(hsbSpdHome.Value * 0.048363) '2% to 100% duty cycle
        gstrPar(5) = "HV" & Format(intLoop, "00") 'SPEED HOME / 20

        intLoop = CInt(hsbCurrentHome.Value * 0.048363) '2% to 100% duty cycle
        gstrPar(6) = "HC" & Format(intLoop, "00") 'CURRENT HOME / 20

        ' Select Case True takes the first checked option. If none of the four is checked, entry 7
        ' is left unset.
        Select Case True
            Case optFailExt.Checked
                gstrPar(7) = "RF00" 'FAULT RESPONSE
            Case optFailRet.Checked 'RET
                gstrPar(7) = "RF01" 'FAULT RESPONSE
            Case optFailHold.Checked 'HOLD
                gstrPar(7) = "RF02" 'FAULT RESPONSE
            Case optFailDisengage.Checked 'Disengage
                gstrPar(7) = "RF03" 'FAULT RESPONSE
        End Select

        Dim signchar As String
        intLoop = hsbOffset.Value 'OFFSET
        ' The sign is written out explicitly and the magnitude is padded to two digits. For
        ' example, -5 gives "OF-05" and 0 gives "OF+00".
        If intLoop >= 0 Then signchar = "+" Else signchar = "-"
        strTemp = Math.Abs(intLoop)
        strTemp = strTemp.PadLeft(2, "0"c)
        gstrPar(8) = "OF" & signchar & strTemp 'OFFSET

        intLoop = hsbDeadband.Value '10 to 80 range
        gstrPar(9) = "DB" & Format(intLoop, "00") 'DEADBAND

        intLoop = CInt(hsbSpdMoveLOR.Value * 0.048363) '2% to 100% duty cycle
        gstrPar(10) = "VL" & Format(intLoop, "00") 'SPEED MOVE LIMIT OR ROD OVER PRESSURE

        intLoop = CInt(hsbSpdRet.Value * 0.048363) '2% to 100% duty cycle
        gstrPar(11) = "MR" & Format(intLoop, "00") 'MOVE SPEED RETRACT

        ' Doubles the slider value into four digits, so 150 becomes "AC0300".
        intLoop = hsbAccel.Value * 2 'ACCEL / DECEL IN MILLISECONDS
        gstrPar(12) = "AC" & Format(intLoop, "0000")

        ' Packs the mode options into one byte. Bit 1 means 4-20mA on extend, bit 2 duplex, bit 16
        ' extend after home, bit 32 torque shutoff off, and bit 64 follow 10V. The home type uses
        ' 4, 8, 12 or 128, and only one of these is chosen. Example: 4-20 extend, LVDT home and
        ' torque unchecked give 1 + 8 + 32 = 41.
        bytData1 = 0
        If opt4maExt.Checked = True Then bytData1 += 1 '1 = 4-20mA on extend
        If mnuDuplex.Checked = True Then bytData1 += 2  'MENU/"BUT IMPEMENT ON SINGLE, DUPLEX, DUAL
        Select Case True
            Case optHomeStall.Checked
                bytData1 += 4 '4 'HOME TYPE is hybrid limit switch/torque
            Case optHomeLVDT.Checked
                bytData1 += 8 ' '3 'HOME TYPE is LVDT
            Case optUseLVDT.Checked
                bytData1 += 12
            Case optHomeStallLimit.Checked
                bytData1 += 128 'HOME TYPE is STALL LIMIT
        End Select
        If optHomeExt.Checked Then bytData1 += 16  'SEQUENCEG RESPONSE.
        'Retract after home is 0
        '1 = Extend after Home
        'Duplex additional bit is 2
        If chkTorque.Checked = False Then bytData1 += 32 'TORQUE SHUTOFF
        If optFollow10v.Checked Then bytData1 += 64 'FOLLOW BY
        bytData(0) = bytData1
        ' Turns the flag byte into a single character through the configured encoding. Which
        ' character the 128 bit maps to depends on gstrEncoding.
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 1)
        gstrPar(13) = "NP" & strTemp 'TRANSDUCER MENU

        intLoop = CInt(hsbCurrentSeat.Value * 0.048363) '2% to 100% duty cycle
        gstrPar(14) = "SC" & Format(intLoop, "00") 'CURRENT SEAT / 20

        strTemp = txtStroke.Text
        ' Skips the character at position 2 of the text. For example, "12.500" becomes "TS12500",
        ' and "0.200" for the lead becomes "TL0200".
        gstrPar(15) = "TS" & strTemp.Substring(0, 2) & strTemp.Substring(3, 3) 'TOTAL STROKE LENGTH

        strTemp = txtLead.Text
        gstrPar(16) = "TL" & strTemp.Substring(0, 1) & strTemp.Substring(2, 3) 'LEAD SCREW PITCH

        ' Only 6 and 8 poles are handled. Any other value leaves entry 17 unset. With resolver
        ' zero checked, 6 poles send MD9 instead of MD1, and 8 poles send MD8 instead of MD0.
        Select Case nudMPoles.Value
            Case 6 'CHANGE to 6 pole
                gstrPar(17) = "MD1" 'MOTOR POLES
                If chkResZero.Checked = True Then gstrPar(17) = "MD9" 'MOTOR POLES
            Case 8 'CHANGE to 8 pole
                gstrPar(17) = "MD0" 'MOTOR POLES
                If chkResZero.Checked = True Then gstrPar(17) = "MD8" 'MOTOR POLES
        End Select

        bytData1 = 0
        bytData2 = 0

        ' Each output group takes one nibble. Check boxes ending in 3, 2 and 1 set bits 1, 2 and 4
        ' of the low nibble for the first group, and bits 16, 32 and 64 of the high nibble for the
        ' second. Bits 8 and 128 are never set.
        If chkFltOutput13.Checked = True Then bytData1 += 1
        If chkFltOutput12.Checked = True Then bytData1 += 2
        If chkFltOutput11.Checked = True Then bytData1 += 4
        If chkFltOutput23.Checked = True Then bytData1 += 16
        If chkFltOutput22.Checked = True Then bytData1 += 32
        If chkFltOutput21.Checked = True Then bytData1 += 64

        If chkFltOutput33.Checked = True Then bytData2 += 1
        If chkFltOutput32.Checked = True Then bytData2 += 2
        If chkFltOutput31.Checked = True Then bytData2 += 4
        If chkFltOutput43.Checked = True Then bytData2 += 16
        If chkFltOutput42.Checked = True Then bytData2 += 32
        If chkFltOutput41.Checked = True Then bytData2 += 64
        ' The byte for outputs 3 and 4 goes first and the byte for outputs 1 and 2 second. For
        ' example, checking only 11 and 41 sends bytes 64 then 4.
        bytData(0) = bytData2
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(18) = "O1" & strTemp 'universal input/output only on 8 amp unit

        bytData1 = 0
        bytData2 = 0

        If chkFltOutput53.Checked = True Then bytData1 += 1
        If chkFltOutput52.Checked = True Then bytData1 += 2
        If chkFltOutput51.Checked = True Then bytData1 += 4
        If chkFltOutput63.Checked = True Then bytData1 += 16
        If chkFltOutput62.Checked = True Then bytData1 += 32
        If chkFltOutput61.Checked = True Then bytData1 += 64

        If chkFltOutput73.Checked = True Then bytData2 += 1
        If chkFltOutput72.Checked = True Then bytData2 += 2
        If chkFltOutput71.Checked = True Then bytData2 += 4
        If chkFltOutput83.Checked = True Then bytData2 += 16
        If chkFltOutput82.Checked = True Then bytData2 += 32
        If chkFltOutput81.Checked = True Then bytData2 += 64
        bytData(0) = bytData2
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(19) = "O2" & strTemp 'universal input/output only on 8 amp unit

        intLoop = hsbOffsetHome.Value

        ' Hex of an Integer is padded to eight digits, and characters 4-7 form the low 16 bits as
        ' a high byte and a low byte. A negative value is kept in two's complement form, so -2
        ' gives "FFFFFFFE", which sends FF then FE.
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(8, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(4, 2))
        bytData1 = Val("&H" & strTemp.Substring(6, 2))
        ' The literal "O" byte comes before the two offset bytes, so this entry carries three
        ' characters after "HO".
        bytData(0) = Asc("O")
        bytData(1) = bytData2
        bytData(2) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 3)
        gstrPar(20) = "HO" & strTemp 'Home Offset Parameter


        intLoop = hsbPwrOnDelay.Value
        ' The 128 is added before masking to one byte. For example, 20 sends 148, while 200 gives
        ' 328 And 255 = 72.
        intLoop += 128
        bytData(0) = intLoop And 255
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 1)
        gstrPar(21) = "DY" & strTemp 'POWER ON DELAY + 128

        intLoop = hsbGainProp.Value
        ' Splits one byte into two hex nibbles and sends them as separate bytes, with 128 added to
        ' the high one. For example, 58 is "3A", which sends 131 and then 10. This assumes the
        ' slider value is 255 or less.
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(2, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 1))
        bytData1 = Val("&H" & strTemp.Substring(1, 1))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(22) = "PG" & strTemp 'PROPORTIONAL GAIN + 128

        intLoop = hsbGainIntg.Value
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(2, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 1))
        bytData1 = Val("&H" & strTemp.Substring(1, 1))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(23) = "IG" & strTemp 'INTEGRAL GAIN + 128

        intLoop = hsbGainDerv.Value
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(2, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 1))
        bytData1 = Val("&H" & strTemp.Substring(1, 1))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(24) = "DG" & strTemp 'DERIVATIVE GAIN + 128

        intLoop = hsbPositionEmg.Value
        ' Splits a 16-bit value into a high byte plus 128 and a low byte. For example, 1000 is
        ' "03E8", which sends 131 and 232. A value of &H8000 or more pushes the high byte past
        ' 255, and storing it in a Byte raises an overflow.
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(4, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 2))
        bytData1 = Val("&H" & strTemp.Substring(2, 2))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(25) = "DP" & strTemp 'STROKE EMERGENCY STOP POSITION + 32k

        intLoop = hsbCutoffLT.Value
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(4, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 2))
        bytData1 = Val("&H" & strTemp.Substring(2, 2))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(26) = "LC" & strTemp 'LOAD CUTOFF LOWER TOLERANCE + 32k

        intLoop = hsbCutoffUT.Value
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(4, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 2))
        bytData1 = Val("&H" & strTemp.Substring(2, 2))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(27) = "UC" & strTemp 'LOAD CUTOFF UPPER TOLERANCE + 32k

        intLoop = hsbFollowError.Value
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(4, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 2))
        bytData1 = Val("&H" & strTemp.Substring(2, 2))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(28) = "FE" & strTemp 'FOLLOW ERROR + 32k

        ' The slider value is scaled before the same 16-bit split. For example, 100 * 2.66731
        ' rounds to 267, which is "010B" and sends 129 and 11.
        intLoop = CInt(hsbFaultDelay.Value * 2.66731) '375ms is total parameter
        strTemp = Hex(intLoop)   'FAULT HOLD-OFF TIME + 32k
        strTemp = strTemp.PadLeft(4, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 2))
        bytData1 = Val("&H" & strTemp.Substring(2, 2))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(29) = "FT" & strTemp 'FAULT TIME DELAY + 32k

        intLoop = hsbPositionRet.Value
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(4, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 2))
        bytData1 = Val("&H" & strTemp.Substring(2, 2))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(30) = "SL" & strTemp 'STROKE LOWER + 32k

        intLoop = hsbPositionExt.Value
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(4, "0"c)
        bytData2 = Val("&H" & strTemp.Substring(0, 2))
        bytData1 = Val("&H" & strTemp.Substring(2, 2))
        bytData(0) = bytData2 + 128
        bytData(1) = bytData1
        strTemp = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        gstrPar(31) = "SH" & strTemp 'STROKE UPPER + 32k

        intLoop = hsbPositionSer.Value 'ANALOG SERVO INPUT (20% to  80%)
        If optFollow420.Checked Then
            ' In 4-20mA follow mode, readings below 819 are sent as 0. The value is plain
            ' four-digit decimal, so 500 gives "SS0000" and 2000 gives "SS2000".
            If intLoop < 819 Then intLoop = 0
        End If
        strTemp = CStr(intLoop)
        strTemp = strTemp.PadLeft(4, "0"c)
        gstrPar(32) = "SS" & strTemp 'ANALOG SERVO INPUT

    End Sub

    ''' <summary>
    ''' Builds the binary download string in strDataset, clearing it first. The order of appends
    ''' defines the layout, so inserting or moving a field shifts every field after it. The two
    ''' stroke limits are added only when gblnFileSave is True.
    ''' </summary>
    Public Sub DataDownload(ByRef strDataset As String)
        'This Sub reads the screen values and builds a string.
        Dim bytData1 As Byte
        Dim bytData2 As Byte
        Dim bytData3 As Byte
        Dim bytData4 As Byte
        Dim bytData(8) As Byte
        strDataset = ""
        Dim intLoop As Integer
        Dim intLoop2 As Integer
        Dim intStrokeDeg As Integer
        Dim intStrokeRes As Integer
        Dim sngAccel As Single
        Dim sngStroke As Single
        Dim sngLead As Single
        Dim longAmt As Long
        Dim strTemp As String
        Dim strHigh As String
        Dim strLow As String
        '////////////////////////////////////////////////////
        'SET LOOP PARAMETERS MUST BE FIRST
        'Proportional gain
        intLoop = hsbGainProp.Value
        ' Every CharData call appends its encoded result directly. The gains and peak current must
        ' stay as the first four fields.
        strDataset = CharData(intLoop)
        'Integral gain
        intLoop = hsbGainIntg.Value
        strDataset = strDataset & CharData(intLoop)
        'Derivative gain
        intLoop = hsbGainDerv.Value
        strDataset = strDataset & CharData(intLoop)
        'IQ maximum command
        intLoop = hsbCurrentPeak.Value
        strDataset = strDataset & CharData(intLoop)
        '/////////////////////////////////////////////////
        'Offset
        intLoop = hsbOffset.Value
        ' Sends only the low 16 bits of the offset, high byte first, with no 128 bias unlike the
        ' OldDataDL gain fields. For example, -1 sends FF FF.
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(8, "0"c)
        strHigh = strTemp.Substring(4, 2)
        strLow = strTemp.Substring(6, 2)
        bytData2 = Val("&H" & strHigh)
        bytData1 = Val("&H" & strLow)
        bytData(0) = bytData2
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        '///////////////////////////////////////////////////
        'Acceleration
        intLoop = hsbAccel.Value

        ' Each field is two 16-bit words. The first holds the whole part of 51.2 / (value / 6),
        ' and the second holds the fraction in thousandths multiplied by 65. The largest fraction,
        ' 999 * 65 = 64935, still fits in four hex digits.
        sngAccel = intLoop / 6 ' 1 revolution = 6cm

        If intLoop <> 0 Then
            ' Int keeps the whole part; the rest goes in the fraction word below.
            intStrokeRes = Int(51.2 / sngAccel)
            strTemp = Hex(intStrokeRes)
            strTemp = strTemp.PadLeft(4, "0"c)
            strHigh = strTemp.Substring(0, 2)
            strLow = strTemp.Substring(2, 2)
            bytData4 = Val("&H" & strHigh)
            bytData3 = Val("&H" & strLow)

            ' Example: a slider value of 12 gives 2, and 51.2 / 2 = 25.6. The whole part 25 is
            ' 0019, giving bytes 00 and 19. The fraction gives 600 * 65 = 39000, which is 9858 and
            ' gives bytes 98 and 58.
            longAmt = CLng(Int((51.2 / sngAccel - intStrokeRes) * 1000) * 65)
            strTemp = Hex(longAmt)
            strTemp = strTemp.PadLeft(4, "0"c)
            strHigh = strTemp.Substring(0, 2)
            strLow = strTemp.Substring(2, 2)
            bytData2 = Val("&H" & strHigh)
            bytData1 = Val("&H" & strLow)

            bytData(0) = bytData4
            bytData(1) = bytData3
            bytData(2) = bytData2
            bytData(3) = bytData1
            strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 4)
        Else
            ' A zero slider would divide by zero above, so a fixed four-byte pattern is sent
            ' instead.
            bytData(0) = &H7S 'Set accel to mininimum value when a zero value is sent
            bytData(1) = &HFFS
            bytData(2) = &HFFS
            bytData(3) = &HFFS
            strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 4)
        End If

        '/////////////////////////////////////////////////
        'REVERSE OFFSET-- ACTUAL NOT DOCUMENTED
        intLoop = hsbOffsetHome.Value

        ' Same low-16-bit split as the offset field, applied to the home offset slider.
        strTemp = Hex(intLoop)
        strTemp = strTemp.PadLeft(8, "0"c)
        strHigh = strTemp.Substring(4, 2)
        strLow = strTemp.Substring(6, 2)
        bytData2 = Val("&H" & strHigh)
        bytData1 = Val("&H" & strLow)
        bytData(0) = bytData2
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)

        '///////////////////////////////////////////////////
        'Program resolution in counts per revolution
        FormatNumber(txtStroke.Text, strTemp)
        sngStroke = Val(strTemp)
        FormatNumber(txtLead.Text, strTemp)
        sngLead = Val(strTemp)
        ' The same resolution formula as RC in OldDataDL, but without the revolutions check. It is
        ' appended twice: once through CharData, and once as two decimal digit pairs.
        intLoop = CInt(Fix(10000 / (sngStroke / sngLead)))
        strDataset = strDataset & CharData(intLoop)
        ' The digit pairs are read as decimal, not hex. For example, 166 gives "0166", which sends
        ' bytes 1 and 66.
        strTemp = Format(intLoop, "0000")
        strHigh = strTemp.Substring(0, 2)
        strLow = strTemp.Substring(2, 2)
        bytData2 = Val(strHigh)
        bytData1 = Val(strLow)
        bytData(0) = bytData2
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        '////////////////////////////////////////////////////
        'Result zero
        bytData1 = 0 'high bit=auto, res zero, rev, ,,,,,,12 bit = thru other 11 bits
        ' Resolver zero sets bit 8. Bit 64 is set only for model "8" or "8v" when gstrTimes is
        ' "2". The high byte is always 0.
        If chkResZero.Checked = True Then bytData1 += 8
        If (gstrModel = "8" Or gstrModel = "8v") And gstrTimes = "2" Then bytData1 += 64 'hi res
        bytData(0) = 0
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        '////////////////////////
        'Gain scale
        bytData1 = hsbGainScale.Value

        ' The slider value goes straight into the low byte after a zero high byte. A value above
        ' 255 would overflow the Byte assignment.
        bytData(0) = 0
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        '//////////////////////////////////////////////////
        'Extend speed
        intLoop = hsbSpdExt.Value
        strDataset = strDataset & CharData(intLoop)
        '//////////////////////////////////////////////////
        'Deadband
        bytData1 = hsbDeadband.Value
        ' The same zero-high-byte layout as the gain scale field.
        bytData(0) = 0
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        '//////////////////////////////////////////////////
        'Home speed
        intLoop = hsbSpdHome.Value
        strDataset = strDataset & CharData(intLoop)
        '//////////////////////////////////////////////////
        'Home current
        intLoop = hsbCurrentHome.Value
        strDataset = strDataset & CharData(intLoop)
        '//////////////////////////////////////////////////
        'Failure response
        bytData1 = 0
        ' Sends the fault response codes 0 to 3. If no option is checked, bytData1 stays 0, which
        ' matches the extend response.
        Select Case True
            Case optFailExt.Checked
                bytData1 = 0
            Case optFailRet.Checked
                bytData1 = 1
            Case optFailHold.Checked
                bytData1 = 2
            Case optFailDisengage.Checked
                bytData1 = 3
        End Select
        bytData(0) = 0
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        '//////////////////////////////////////////////////
        'Seat current
        intLoop = hsbCurrentSeat.Value
        strDataset = strDataset & CharData(intLoop)
        '/////////////////////////////////////
        'Move speed
        intLoop = hsbSpdMoveLOR.Value
        strDataset = strDataset & CharData(intLoop)
        '//////
        'Retract speed
        'Program speed/pump stroke speed
        intLoop = hsbSpdRet.Value
        strDataset = strDataset & CharData(intLoop)
        '/////////////////////////////////////////////////
        'Analog input for service
        intLoop = hsbPositionSer.Value
        ' A service value of exactly 818 sends two zero bytes instead of the CharData encoding.
        ' Every other value goes through CharData.
        If intLoop <> 818 Then
            strDataset = strDataset & CharData(intLoop)
        Else
            bytData(0) = 0
            bytData(1) = 0
            strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        End If
        '/////////////////////////////////////////////////////////////////////////
        'Cutoff value lower tolerance  (Cutoff LT)
        intLoop = hsbCutoffLT.Value
        strDataset = strDataset & CharData(intLoop)
        '//////////////////////////////////////////////////////////////////
        'Cutoff value upper tolerance  (cutoff ut)
        intLoop = hsbCutoffUT.Value

        strDataset = strDataset & CharData(intLoop)
        '/////////////////////////////////////////////////////
        'Stroke emergency stop
        intLoop = hsbPositionEmg.Value
        strDataset = strDataset & CharData(intLoop)
        '///////////////////////////////////////////////////////////////
        'Power on delay
        intLoop = hsbPwrOnDelay.Value

        strDataset = strDataset & CharData(intLoop)
        '//////////////////////////////////////////////////////////
        'Fault time delay
        intLoop = hsbFaultDelay.Value
        strDataset = strDataset & CharData(intLoop)
        ''''''''''''''''''''''''''''''
        'Follow error
        intLoop = hsbFollowError.Value
        strDataset = strDataset & CharData(intLoop)
        'Fault Output High
        bytData1 = 0
        ' The same nibble layout and byte order as O1 and O2 in OldDataDL.
        bytData2 = 0
        If chkFltOutput13.Checked = True Then bytData1 += 1
        If chkFltOutput12.Checked = True Then bytData1 += 2
        If chkFltOutput11.Checked = True Then bytData1 += 4
        If chkFltOutput23.Checked = True Then bytData1 += 16
        If chkFltOutput22.Checked = True Then bytData1 += 32
        If chkFltOutput21.Checked = True Then bytData1 += 64

        If chkFltOutput33.Checked = True Then bytData2 += 1
        If chkFltOutput32.Checked = True Then bytData2 += 2
        If chkFltOutput31.Checked = True Then bytData2 += 4
        If chkFltOutput43.Checked = True Then bytData2 += 16
        If chkFltOutput42.Checked = True Then bytData2 += 32
        If chkFltOutput41.Checked = True Then bytData2 += 64
        bytData(0) = bytData2
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)
        '''''''''''''''''''''''''''''''''''
        bytData1 = 0
        bytData2 = 0
        '''''''''''''''''''''''''''''''''''''
        'Fault output states
        If chkFltOutput53.Checked = True Then bytData1 += 1
        If chkFltOutput52.Checked = True Then bytData1 += 2
        If chkFltOutput51.Checked = True Then bytData1 += 4
        If chkFltOutput63.Checked = True Then bytData1 += 16
        If chkFltOutput62.Checked = True Then bytData1 += 32
        If chkFltOutput61.Checked = True Then bytData1 += 64

        If chkFltOutput73.Checked = True Then bytData2 += 1
        If chkFltOutput72.Checked = True Then bytData2 += 2
        If chkFltOutput71.Checked = True Then bytData2 += 4
        If chkFltOutput83.Checked = True Then bytData2 += 16
        If chkFltOutput82.Checked = True Then bytData2 += 32
        If chkFltOutput81.Checked = True Then bytData2 += 64
        bytData(0) = bytData2
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)

        ' Builds the same flag bits as NP in OldDataDL and sends them as the low byte after a zero
        ' high byte. Here the home-type, follow and sequence options each have an explicit case
        ' that adds nothing.
        bytData1 = 0
        Select Case True
            Case optHomeLimit.Checked
                'dont add anything
            Case optHomeStall.Checked
                bytData1 += 4 '4 'HOME TYPE is hybrid limit switch/torque
            Case optHomeLVDT.Checked '3 'HOME TYPE is LVDT
                bytData1 += 8
            Case optUseLVDT.Checked
                bytData1 += 12
            Case optHomeStallLimit.Checked
                bytData1 += 128 'HOME TYPE is STALL LIMIT
        End Select

        '''''''''''''''''''''''''''''''''''''''''''''''
        'add 64 for continious
        Select Case True
            Case optFollow420.Checked
                'dont add anything 
            Case optFollow10v.Checked
                bytData1 += 64 ' 'FOLLOW BY  IS CONTINUOUS ANALOG
        End Select

        '32 for torque shutoff
        If chkTorque.Checked = False Then bytData1 += 32 'TORQUE SHUTOFF
        '''''''''''''''''''''''''''''''''''''''''''''''
        'SEQUENCEG RESPONSE.
        'Retract after home is 0
        'Extend after Home is 16 (&H10)
        '0 for retract after home
        Select Case True
            Case optHomeRet.Checked
                'dont add anything
            Case optHomeExt.Checked
                bytData1 += 16
        End Select
        '(Retract after home is 0  1 = Extend after Home   Duplex additional bit is 2)
        If mnuDuplex.Checked = True Then bytData1 += 2 'DUPLE MENUBUT IMPEMENT ON SINGLE, DUPLEX, DUAL
        '0 for 0-4ma retract signal
        '1 = 4-20ma signal
        Select Case True
            ' Because the first checked case wins, bit 1 is set only when opt4maRet is unchecked
            ' and opt4maExt is checked. OldDataDL looks only at opt4maExt.
            Case opt4maRet.Checked '0 'CAN BE SET SEPARATELY FOR EXTEND AND RETRACT
                bytData1 += 0
            Case opt4maExt.Checked '0 'CAN BE SET SEPARATELY FOR EXTEND AND RETRACT
                bytData1 += 1
        End Select

        bytData(0) = 0
        bytData(1) = bytData1
        strDataset = strDataset & System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytData, 0, 2)

        'Accel
        intLoop = hsbAccel.Value
        ' The raw acceleration slider value is also appended through CharData, in addition to the
        ' computed words above.
        strDataset = strDataset & CharData(intLoop)
        ' Splits the stroke text around position 2. For example, "12.500" gives 12 and 500, and
        ' these go as two separate CharData fields.
        intStrokeDeg = CInt(Val(txtStroke.Text.Substring(0, 2)))
        intStrokeRes = CInt(Val(txtStroke.Text.Substring(3, 3)))
        'Stroke
        strDataset = strDataset & CharData(intStrokeDeg)
        strDataset = strDataset & CharData(intStrokeRes)
        'Lead
        strTemp = txtLead.Text.Substring(0, 1) & txtLead.Text.Substring(2, 3)
        ' Drops the character at position 1 of the lead text, so "0.200" becomes "0200", which is
        ' 200.
        intLoop2 = CInt(Val(strTemp))
        strDataset = strDataset & CharData(intLoop2)
        'POLES
        intLoop2 = nudMPoles.Value / 2
        ' Halves the pole count, so 8 poles send 4 and 6 poles send 3.
        strDataset = strDataset & CharData(intLoop2)
        ' Only file saves carry the stroke limits, so a saved dataset is two CharData fields
        ' longer than a download.
        If gblnFileSave = True Then
            'STROKE LOWER
            intLoop = hsbPositionRet.Value
            strDataset = strDataset & CharData(intLoop)
            'STROKE UPPER
            intLoop = hsbPositionExt.Value
            strDataset = strDataset & CharData(intLoop)
        End If
    End Sub


End Class
