' Moves controller settings between the main form's controls and a unit on the serial port.
' DataOpen2 unpacks a 74-character settings record into scrollbars, checkboxes, option buttons and
' text boxes. Each character is treated as one byte under gstrEncoding. It calls FaultUncheck
' first so the fault-output boxes show only the record's set bits. OmniSend and OmniRead build
' write and read requests from a station byte, function code, register address, count and a CRC16
' suffix, then wait on the shared flags gblnWaiting and gblnOkCRC, which other code updates as
' replies arrive. Both open srlPort when needed, close it after success, and size their receive
' threshold with gbytEcho to allow for bytes echoed back over RS232.
Option Compare Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each field is a 16-bit word stored as two consecutive characters, high byte first:
    ''' characters with byte values 1 and 44 give 1*256+44 = 300. Only the first byte of each
    ''' one-character GetBytes result is used, so the offsets line up only when gstrEncoding maps
    ''' every character to a single byte. Assigning a word outside a scrollbar's Minimum..Maximum
    ''' throws, and with no handler here the rest of the record is left unapplied.
    ''' </summary>
    Public Sub DataOpen2(ByVal strHexData2 As String)
        Dim abData As Byte()
        Dim abData1(0) As Byte

        ReDim abData(0)


        'For D2 files
        If strHexData2.Length <> 74 Then
            Exit Sub
        End If

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(0, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(1, 1))
        hsbGainProp.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(2, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(3, 1))
        hsbGainIntg.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(4, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(5, 1))
        hsbGainDerv.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(6, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(7, 1))
        hsbCurrentPeak.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(8, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(9, 1))
        Dim lngWord As Long = abData(0) * 256 + abData1(0)
        ' The word passes through hex text so that Val reads it as a signed 16-bit number: 0xFFFE
        ' gives -2. This lets the offset be negative, where the plain fields stay in 0..65535.
        hsbOffset.Value = Val("&H" & Hex(lngWord))

        ' Characters 10 to 13 are skipped; the home offset is the word at 14-15, sign-converted
        ' the same way.
        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(14, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(15, 1))
        lngWord = abData(0) * 256 + abData1(0)
        hsbOffsetHome.Value = Val("&H" & Hex(lngWord))

        ' Only the low character of this pair, 21, is read; position 4 of BitSet's string for it
        ' drives the reset-to-zero checkbox.
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(21, 1))
        If BitSet(abData1(0)).Substring(4, 1) = "1" Then
            chkResZero.Checked = True
        Else
            chkResZero.Checked = False
        End If

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(22, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(23, 1))
        hsbGainScale.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(24, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(25, 1))
        hsbSpdExt.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(26, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(27, 1))
        hsbDeadband.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(28, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(29, 1))
        hsbSpdHome.Value = abData(0) * 256 + abData1(0)


        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(30, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(31, 1))
        hsbCurrentHome.Value = abData(0) * 256 + abData1(0)

        ' Character 33 alone selects the failure action. Values above 3 match no case and leave
        ' whichever option was already selected.
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(33, 1))
        Select Case abData1(0)
            Case 0
                optFailExt.Checked = True
            Case 1
                optFailRet.Checked = True
            Case 2
                optFailHold.Checked = True
            Case 3
                optFailDisengage.Checked = True
        End Select

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(34, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(35, 1))
        hsbCurrentSeat.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(36, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(37, 1))
        hsbSpdMoveLOR.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(38, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(39, 1))
        hsbSpdRet.Value = abData(0) * 256 + abData1(0)

        ' Character 41 packs several settings into one byte, each tested by its position in the
        ' string BitSet returns.
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(41, 1))

        ' Position 0 overrides the home mode. Only when it is 0 do positions 4-5 pick one of four
        ' modes as a two-character code; for example, "10" selects optHomeLVDT.
        If BitSet(abData1(0)).Substring(0, 1) = "1" Then
            optHomeStallLimit.Checked = True
        Else
            Select Case BitSet(abData1(0)).Substring(4, 2)
                Case "00"
                    optHomeLimit.Checked = True
                Case "01"
                    optHomeStall.Checked = True
                Case "10"
                    optHomeLVDT.Checked = True
                Case "11"
                    optUseLVDT.Checked = True
            End Select
        End If

        ' Select and PerformClick run the button's click handling as if the user had chosen it, so
        ' whatever that handler updates follows the loaded value, not just the Checked state.
        If BitSet(abData1(0)).Substring(1, 1) = "1" Then
            optFollow10v.Checked = True
            optFollow10v.Select()
            optFollow10v.PerformClick()
        Else
            optFollow420.Checked = True
            optFollow420.Select()
            optFollow420.PerformClick()
        End If

        ' The sense is inverted here: a 1 at position 2 clears the torque checkbox.
        If BitSet(abData1(0)).Substring(2, 1) = "1" Then
            chkTorque.Checked = False
        Else
            chkTorque.Checked = True
        End If

        If BitSet(abData1(0)).Substring(3, 1) = "1" Then
            optHomeExt.Checked = True
        Else
            optHomeRet.Checked = True
        End If

        If BitSet(abData1(0)).Substring(6, 1) = "1" Then
            mnuDuplex.Checked = True
        Else
            mnuDuplex.Checked = False
        End If


        ' 4-20 milliAmp or Dual
        If BitSet(abData1(0)).Substring(7, 1) = "1" Then
            opt4maExt.Checked = True
        Else
            opt4maRet.Checked = True
        End If

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(42, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(43, 1))
        hsbCutoffLT.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(44, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(45, 1))
        hsbCutoffUT.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(46, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(47, 1))
        hsbPositionEmg.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(48, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(49, 1))
        hsbPwrOnDelay.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(50, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(51, 1))
        hsbFaultDelay.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(52, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(53, 1))
        hsbFollowError.Value = abData(0) * 256 + abData1(0)


        ' All 24 fault-output boxes are cleared first because the checks below only ever set
        ' boxes. Without this, boxes from a previously loaded record would stay checked.
        FaultUncheck()
        ' In characters 54-55, positions 7, 6, 5 of the second character set chkFltOutput13, 12,
        ' 11, and positions 3, 2, 1 set 23, 22, 21. The first character does the same for the 3x
        ' and 4x boxes. Positions 0 and 4 are never read.
        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(54, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(55, 1))
        If BitSet(abData1(0)).Substring(7, 1) = "1" Then
            chkFltOutput13.Checked = True
        End If

        If BitSet(abData1(0)).Substring(6, 1) = "1" Then
            chkFltOutput12.Checked = True
        End If

        If BitSet(abData1(0)).Substring(5, 1) = "1" Then
            chkFltOutput11.Checked = True
        End If

        If BitSet(abData1(0)).Substring(3, 1) = "1" Then
            chkFltOutput23.Checked = True
        End If

        If BitSet(abData1(0)).Substring(2, 1) = "1" Then
            chkFltOutput22.Checked = True
        End If

        If BitSet(abData1(0)).Substring(1, 1) = "1" Then
            chkFltOutput21.Checked = True
        End If

        If BitSet(abData(0)).Substring(7, 1) = "1" Then
            chkFltOutput33.Checked = True
        End If

        If BitSet(abData(0)).Substring(6, 1) = "1" Then
            chkFltOutput32.Checked = True
        End If

        If BitSet(abData(0)).Substring(5, 1) = "1" Then
            chkFltOutput31.Checked = True
        End If

        If BitSet(abData(0)).Substring(3, 1) = "1" Then
            chkFltOutput43.Checked = True
        End If

        If BitSet(abData(0)).Substring(2, 1) = "1" Then
            chkFltOutput42.Checked = True
        End If

        If BitSet(abData(0)).Substring(1, 1) = "1" Then
            chkFltOutput41.Checked = True
        End If

        ' Characters 56-57 use the same layout: the second character feeds the 5x and 6x boxes,
        ' and the first feeds 7x and 8x.
        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(56, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(57, 1))

        If BitSet(abData1(0)).Substring(7, 1) = "1" Then
            chkFltOutput53.Checked = True
        End If

        If BitSet(abData1(0)).Substring(6, 1) = "1" Then
            chkFltOutput52.Checked = True
        End If

        If BitSet(abData1(0)).Substring(5, 1) = "1" Then
            chkFltOutput51.Checked = True
        End If

        If BitSet(abData1(0)).Substring(3, 1) = "1" Then
            chkFltOutput63.Checked = True
        End If

        If BitSet(abData1(0)).Substring(2, 1) = "1" Then
            chkFltOutput62.Checked = True
        End If

        If BitSet(abData1(0)).Substring(1, 1) = "1" Then
            chkFltOutput61.Checked = True
        End If

        If BitSet(abData(0)).Substring(7, 1) = "1" Then
            chkFltOutput73.Checked = True
        End If

        If BitSet(abData(0)).Substring(6, 1) = "1" Then
            chkFltOutput72.Checked = True
        End If

        If BitSet(abData(0)).Substring(5, 1) = "1" Then
            chkFltOutput71.Checked = True
        End If

        If BitSet(abData(0)).Substring(3, 1) = "1" Then
            chkFltOutput83.Checked = True
        End If

        If BitSet(abData(0)).Substring(2, 1) = "1" Then
            chkFltOutput82.Checked = True
        End If

        If BitSet(abData(0)).Substring(1, 1) = "1" Then
            chkFltOutput81.Checked = True
        End If

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(58, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(59, 1))

        ' A zero word is treated as absent, so the scrollbar keeps its current value instead of
        ' being set to 0.
        If abData(0) * 256 + abData1(0) <> 0 Then
            hsbPositionSer.Value = abData(0) * 256 + abData1(0)
        End If

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(60, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(61, 1))
        hsbAccel.Value = abData(0) * 256 + abData1(0)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(62, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(63, 1))
        ' This word is the whole part of the stroke; it is combined below with the thousandths
        ' word at 64-65.
        lngWord = abData(0) * 256 + abData1(0)

        Dim intThousandths As Integer
        Dim sngDistance As Single
        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(64, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(65, 1))
        intThousandths = abData(0) * 256 + abData1(0)
        ' Whole 12 and thousandths 345 give 12.345, shown as "12.345". A thousandths word of 1000
        ' or more carries into the whole part: 12 and 1500 give "13.500".
        sngDistance = lngWord + (intThousandths / 1000)
        txtStroke.Text = Format(sngDistance, "00.000")

        Dim sngLead As Single
        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(66, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(67, 1))
        ' Lead is stored in thousandths: a word of 1500 becomes 1.5 and displays as "1.500".
        sngLead = (CSng(abData(0) * 256 + abData1(0)) / 1000)
        txtLead.Text = Format(sngLead, "0.000")

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(68, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(69, 1))
        ' Only the low character, 69, counts here; its byte is doubled, so a stored 4 shows as 8.
        nudMPoles.Value = (abData1(0) * 2)

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(70, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(71, 1))
        hsbPositionRet.Value = (abData(0) * 256 + abData1(0))

        abData = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(72, 1))
        abData1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(73, 1))
        hsbPositionExt.Value = (abData(0) * 256 + abData1(0))


    End Sub

    ''' <summary>
    ''' Clears every fault-output checkbox. DataOpen2 calls it before applying fault bits because
    ''' its own checks can only set boxes.
    ''' </summary>
    Public Sub FaultUncheck()
        chkFltOutput13.Checked = False
        chkFltOutput12.Checked = False
        chkFltOutput11.Checked = False

        chkFltOutput23.Checked = False
        chkFltOutput22.Checked = False
        chkFltOutput21.Checked = False

        chkFltOutput33.Checked = False
        chkFltOutput32.Checked = False
        chkFltOutput31.Checked = False

        chkFltOutput43.Checked = False
        chkFltOutput42.Checked = False
        chkFltOutput41.Checked = False

        chkFltOutput53.Checked = False
        chkFltOutput52.Checked = False
        chkFltOutput51.Checked = False

        chkFltOutput63.Checked = False
        chkFltOutput62.Checked = False
        chkFltOutput61.Checked = False

        chkFltOutput73.Checked = False
        chkFltOutput72.Checked = False
        chkFltOutput71.Checked = False

        chkFltOutput83.Checked = False
        chkFltOutput82.Checked = False
        chkFltOutput81.Checked = False


    End Sub


    ''' <summary>
    ''' Writes strDataset to bytRegisters registers starting at bytStartAddr, in a frame laid out
    ''' like a Modbus write-multiple-registers request (function 0x10), and resends until the reply
    ''' passes the CRC check. The byte count sent is bytRegisters*2 whatever strDataset's length is,
    ''' so callers must pass exactly two characters per register. More than 127 registers overflows
    ''' the Byte and ends in MainErrTrap.
    ''' </summary>
    Public Sub OmniSend(ByVal bytStartAddr As Byte, ByVal bytRegisters As Byte, ByVal strDataset As String)
        Dim bytDataLength As Byte
        Dim abCommand() As Byte
        ' Only the first seven header bytes of this array are used; the data is appended as text
        ' rather than copied in.
        ReDim abCommand(0 To 6 + strDataset.Length)
        Dim abData() As Byte
        ReDim abData(0 To strDataset.Length - 1)
        Dim dblDeadline As Double
        Dim strCRC As String = ""
        Dim strCompleteCommand As String
        Dim strNoCRC As String = ""


        Try
            gbytEcho = 0
            Cursor.Current = Cursors.WaitCursor

            bytDataLength = bytRegisters * 2

            lblMainStatus.Text = ">>Downloading. . ."
            lblMainStatus.Refresh()

            ' The station number is the ID textbox read as hex. A value above 255 cannot fit the
            ' Byte, and the resulting exception goes to MainErrTrap.
            abCommand(0) = Val("&h" & txtIDNumber.Text)

            ' Address 0x3E is always sent to station 0x99 whatever the ID box holds; OmniRead does
            ' the same.
            If bytStartAddr = &H3E Then
                abCommand(0) = &H99
            End If

            gblnOkCRC = False
            gblnWaiting = True
            gblnVersionS = True ' the ack is an S reply: DataReceived CRC-checks it only under this flag

            abCommand(1) = &H10
            abCommand(2) = &H0

            abCommand(3) = bytStartAddr
            abCommand(4) = 0
            abCommand(5) = bytRegisters
            abCommand(6) = bytDataLength

            ' The header bytes are turned back into text with gstrEncoding so they can be joined
            ' with the dataset and passed to CRC16 as one string.
            strNoCRC = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(abCommand, 0, 7)
            strNoCRC = strNoCRC & strDataset
            ' Over RS232 the sent frame comes back ahead of the reply, so gbytEcho counts the
            ' frame plus its two CRC characters. For example, 4 registers make an 8-character
            ' dataset, a 15-character frame and an echo of 17.
            If mnuRS232.Checked Then
                gbytEcho = strNoCRC.Length + 2
            End If

            CRC16(strNoCRC, strCRC)

            strCompleteCommand = strNoCRC & strCRC


            If srlPort.IsOpen = False Then
                srlPort.Open()
            End If
            Do
                With srlPort
                    .DiscardInBuffer()
                    .DiscardOutBuffer()
                End With

                ' The acknowledgement is 8 bytes, so the receive event waits for echo plus reply:
                ' 25 bytes in the 4-register example.
                srlPort.ReceivedBytesThreshold = 8 + gbytEcho

                srlPort.Write(strCompleteCommand)
                ' Busy-waits until the output buffer drains, then waits a fixed 0.2 s before
                ' polling for the reply.
                Do Until srlPort.BytesToWrite = 0
                Loop
                dblDeadline = DateAndTime.Timer + 0.2
                Do Until TimeUp(dblDeadline)
                Loop
                ' DoEvents keeps the form responsive for up to 0.5 s; the loop ends early once the
                ' reply handling clears gblnWaiting.
                dblDeadline = DateAndTime.Timer + 0.5
                Do
                    Application.DoEvents()
                    If gblnWaiting = False Then
                        Exit Do
                    End If
                Loop Until TimeUp(dblDeadline)
                ' Apart from an exception, a closed port is the only exit from the retry loop
                ' other than a good CRC. That exit skips the success status, gblnSent and the
                ' close below.
                WaitOKCRC()

                If srlPort.IsOpen = False Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            Loop Until gblnOkCRC = True
            If srlPort.IsOpen = True Then
                srlPort.Close()
            End If
            lblMainStatus.Text = ">>Download successful."
            ' gblnSent is set only here, after a confirmed write.
            gblnSent = True
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MainErrTrap()
        End Try
    End Sub

    ''' <summary>
    ''' Reads bytRegisters registers from bytStartAddr with a request laid out like a Modbus
    ''' read-holding-registers frame (function 3), and returns the reply's data in strRxData. It
    ''' retries until the CRC is good, unless gblnFromScan is set, in which case it makes one
    ''' attempt.
    ''' </summary>
    Public Sub OmniRead(ByVal bytStartAddr As Byte, ByVal bytRegisters As Byte, ByRef strRxData As String)

        Dim bytDataLength As Byte
        Dim strRequest As String
        Dim abCommand() As Byte
        Dim dblDeadline As Double
        Dim abCommand0 As Integer = Val("&H" & txtIDNumber.Text)
        Dim strCRC As String = ""
        ReDim abCommand(0 To 5)

        Try
            gbytEcho = 0
            If mnuRS232.Checked = True Then
                ' The 6-byte request plus its 2 CRC characters come back as an 8-byte echo over
                ' RS232.
                gbytEcho = 8
            End If
            lblMainStatus.Text = "<<Uploading. . ."
            lblMainStatus.Refresh()

            If bytStartAddr = &H3E Then
                abCommand0 = &H99
            End If
            gblnOkCRC = False
            gblnWaiting = True

            bytDataLength = bytRegisters * 2

            abCommand(0) = abCommand0
            abCommand(1) = 3
            abCommand(2) = 0
            abCommand(3) = bytStartAddr
            abCommand(4) = 0
            abCommand(5) = bytRegisters
            strRequest = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(abCommand, 0, 6)
            CRC16(strRequest, strCRC)
            ' The reply is 3 header bytes, the data and 2 trailing bytes. For example, 10
            ' registers give 20+5 = 25 bytes, or 33 with the RS232 echo.
            srlPort.ReceivedBytesThreshold = bytDataLength + 5 + gbytEcho


            If srlPort.IsOpen = False Then
                srlPort.Open()
            End If
            Do
                With srlPort
                    .DiscardInBuffer()
                    .DiscardOutBuffer()
                End With

                srlPort.Write(strRequest & strCRC)
                Do Until srlPort.BytesToWrite = 0
                Loop

                dblDeadline = DateAndTime.Timer + 0.5
                ' Unlike OmniSend, this wait does not pump messages, so only code running off the
                ' UI thread can clear gblnWaiting before the 0.5 s deadline.
                Do
                    If gblnWaiting = False Then
                        Exit Do
                    End If

                Loop Until TimeUp(dblDeadline)

                ' During a scan the CRC wait is skipped, and the loop condition ends after a
                ' single attempt whether or not it succeeded.
                If gblnFromScan = False Then
                    If gblnWaiting = True Or gblnOkCRC = False Then
                        WaitOKCRC()
                    End If
                End If
                If srlPort.IsOpen = False Then
                    Exit Sub
                End If
            Loop Until gblnOkCRC = True Or gblnFromScan = True
            If srlPort.IsOpen = True Then
                srlPort.Close()
            End If

            ' Monitor and scan callers get the raw receive buffer, echo and header included, and
            ' the status labels are left unchanged.
            If gblnFromMonitor = True Or gblnFromScan = True Then
                strRxData = gstrRxd
                Exit Sub
            End If
            ' Skips the echo and the 3 header bytes: with RS232 and 10 registers, the data is 20
            ' characters starting at index 11. A shorter buffer makes Substring throw, which goes
            ' to MainErrTrap.
            strRxData = gstrRxd.Substring(3 + gbytEcho, bytDataLength)


            lblMainStatus.Text = "<<Upload successful."
            lblFileStatus.Text = " (Read from unit)"
            lblFileStatus.ForeColor = Color.Black

        Catch ex As Exception
            MainErrTrap()
        End Try
    End Sub


End Class
