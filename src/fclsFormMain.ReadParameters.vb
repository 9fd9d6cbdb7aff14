Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region "Read Parameters"

    ''' <summary>
    ''' Decodes the replies in gstrPar(2) to gstrPar(32) into the form controls; each reply has a
    ''' two-character prefix before its payload. It must run only after the R upload loop has
    ''' replaced the commands with replies, and a reply shorter than the positions read throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub OldDataUL()

        'these values from r2
        'upload stroke (2.5) 
        'upload  lead screw size (3 - 0.5)
        'scale factor
        'stat delay
        'stream

        Dim bytCheck1() As Byte
        Dim bytCheck2() As Byte
        Dim intTemp As Integer
        'used to store upload characters

        ReDim bytCheck1(0)
        ReDim bytCheck2(0)

        Dim strStroke As String
        Dim strLead As String
        'strip out stroke and lead screw from unit info

        strStroke = gstrPar(15).Substring(2, 5)
        ' Stroke takes five payload digits and lead four. A point is inserted after the first two
        ' and the first one, so "12345" shows as 12.345 and "0500" as 0.500.
        strLead = gstrPar(16).Substring(2, 4)

        'put into stroke and pitch text fields

        txtStroke.Text = strStroke.Substring(0, 2) & "." & strStroke.Substring(2, 3)
        txtLead.Text = strLead.Substring(0, 1) & "." & strLead.Substring(1, 3)

        ScaleFactor()

        ' Raw two-digit values are divided by the step size and rounded to Integer on assignment:
        ' "10" / 0.048363 = 206.8, shown as 207. Val yields 0 for non-numeric text. A result
        ' outside the scroll bar's Minimum..Maximum throws ArgumentOutOfRangeException.
        intTemp = Val(gstrPar(2).Substring(2, 2)) / 0.048363
        hsbSpdExt.Value = intTemp

        ' "50" / 0.38824 = 128.8, shown as 129.
        intTemp = Val(gstrPar(3).Substring(2, 2)) / 0.38824
        hsbGainScale.Value = intTemp

        intTemp = Val(gstrPar(4).Substring(2, 2)) / 0.048363
        hsbCurrentPeak.Value = intTemp

        intTemp = Val(gstrPar(5).Substring(2, 2)) / 0.048363
        hsbSpdHome.Value = intTemp

        intTemp = Val(gstrPar(6).Substring(2, 2)) / 0.048363
        hsbCurrentHome.Value = intTemp

        ' The whole reply is compared, prefix included, and Option Compare Text makes the match
        ' case-insensitive. Any other reply leaves all four options as they were.
        Select Case gstrPar(7)
            Case "RF00"
                optFailExt.Checked = True
            Case "RF01"
                optFailRet.Checked = True
            Case "RF02"
                optFailHold.Checked = True
            Case "RF03"
                optFailDisengage.Checked = True
        End Select

        intTemp = Val(gstrPar(8).Substring(2, 3))
        hsbOffset.Value = intTemp

        intTemp = Val(gstrPar(9).Substring(2, 2))
        hsbDeadband.Value = intTemp

        intTemp = Val(gstrPar(10).Substring(2, 2)) / 0.048363
        hsbSpdMoveLOR.Value = intTemp

        intTemp = Val(gstrPar(11).Substring(2, 2)) / 0.048363
        hsbSpdRet.Value = intTemp

        ' Four digits are halved, and Integer conversion rounds halves to even, so "1001" gives
        ' 500.
        intTemp = Val(gstrPar(12).Substring(2, 4)) / 2
        hsbAccel.Value = intTemp

        'GetBytes in VB.NET returns an array
        'workaround for missing digit in 'vary' stream when read from unit
        If gstrPar(13).Length = 2 Then  'vary stream has been received
            ' A two-character reply has no flag character, and padding with vbNullChar keeps
            ' Substring(2, 1) from throwing. With an ASCII-compatible gstrEncoding the null
            ' encodes to byte 0, so every flag below reads as "0".
            gstrPar(13) = gstrPar(13) & vbNullChar
        End If
        ' Position n of the BitSet string for this flag byte is read with Substring(n - 1, 1).
        ' Positions 1 to 8 are all used, so BitSet must return at least eight characters. Option
        ' Compare Text also applies to these "1" comparisons and to the Select Case strings.
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(13).Substring(2, 1))
        'hex to binary  duplex
        If BitSet(bytCheck1(0)).Substring(7 - 1, 1) = "1" Then
            mnuDuplex.Checked = True
        Else
            mnuDuplex.Checked = False
        End If

        'external reference
        If BitSet(bytCheck1(0)).Substring(8 - 1, 1) = "1" Then
            opt4maExt.Checked = True
        Else  'local reference
            opt4maRet.Checked = True
        End If

        'external input
        If BitSet(bytCheck1(0)).Substring(2 - 1, 1) = "1" Then
            ' PerformClick raises the Click event so the option's handler runs. Setting Checked
            ' alone raises only CheckedChanged.
            optFollow10v.Checked = True
            optFollow10v.Select()
            optFollow10v.PerformClick()
        Else  'local
            optFollow420.Checked = True
            optFollow420.Select()
            optFollow420.PerformClick()
        End If

        'Homing
        If BitSet(bytCheck1(0)).Substring(1 - 1, 1) = "1" Then
            optHomeStallLimit.Checked = True
        Else  'using limit switches
            ' When position 1 is "0", positions 5 and 6 select the homing mode as a two-bit code,
            ' e.g. "01" selects stall.
            Select Case BitSet(bytCheck1(0)).Substring(5 - 1, 2)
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

        'homing direction
        If BitSet(bytCheck1(0)).Substring(4 - 1, 1) = "1" Then
            optHomeExt.Checked = True
        Else  'retract
            optHomeRet.Checked = True
        End If

        'release at stall  (Torque limit in software)
        If BitSet(bytCheck1(0)).Substring(3 - 1, 1) = "1" Then
            ' This flag is inverted: a "1" clears chkTorque.
            chkTorque.Checked = False
        Else
            chkTorque.Checked = True
        End If  'other variable latching for version R2 is handled when conficuration is received


        'current at seat
        intTemp = Val(gstrPar(14).Substring(2, 2)) / 0.048363
        hsbCurrentSeat.Value = intTemp
        'mpoles and resolver zero
        chkResZero.Checked = False
        ' chkResZero is cleared first so only MD8 or MD9 sets it; they give the same pole counts
        ' as MD0 and MD1. Other codes leave nudMPoles unchanged.
        Select Case gstrPar(17)
            Case "MD0", "MD8"
                nudMPoles.Value = 8
                If gstrPar(17) = "MD8" Then chkResZero.Checked = True
            Case "MD1", "MD9"
                nudMPoles.Value = 6
                If gstrPar(17) = "MD9" Then chkResZero.Checked = True
        End Select

        'fault output assignments
        'clear all boxes for check
        FaultUncheck()

        ' FaultUncheck must run first because the boxes below are only ever set. In each flag
        ' character, positions 2-4 and 6-8 set two outputs' boxes 1 to 3, and positions 1 and 5
        ' are unused. gstrPar(18) covers outputs 4 and 3, then 2 and 1; gstrPar(19) covers 8 and
        ' 7, then 6 and 5.
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(18).Substring(2, 1))

        If BitSet(bytCheck1(0)).Substring(2 - 1, 1) = "1" Then
            chkFltOutput41.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(3 - 1, 1) = "1" Then
            chkFltOutput42.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(4 - 1, 1) = "1" Then
            chkFltOutput43.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(6 - 1, 1) = "1" Then
            chkFltOutput31.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(7 - 1, 1) = "1" Then
            chkFltOutput32.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(8 - 1, 1) = "1" Then
            chkFltOutput33.Checked = True
        End If

        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(18).Substring(3, 1))

        If BitSet(bytCheck1(0)).Substring(2 - 1, 1) = "1" Then
            chkFltOutput21.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(3 - 1, 1) = "1" Then
            chkFltOutput22.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(4 - 1, 1) = "1" Then
            chkFltOutput23.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(6 - 1, 1) = "1" Then
            chkFltOutput11.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(7 - 1, 1) = "1" Then
            chkFltOutput12.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(8 - 1, 1) = "1" Then
            chkFltOutput13.Checked = True
        End If

        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(19).Substring(2, 1))

        If BitSet(bytCheck1(0)).Substring(2 - 1, 1) = "1" Then
            chkFltOutput81.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(3 - 1, 1) = "1" Then
            chkFltOutput82.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(4 - 1, 1) = "1" Then
            chkFltOutput83.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(6 - 1, 1) = "1" Then
            chkFltOutput71.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(7 - 1, 1) = "1" Then
            chkFltOutput72.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(8 - 1, 1) = "1" Then
            chkFltOutput73.Checked = True
        End If

        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(19).Substring(3, 1))

        If BitSet(bytCheck1(0)).Substring(2 - 1, 1) = "1" Then
            chkFltOutput61.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(3 - 1, 1) = "1" Then
            chkFltOutput62.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(4 - 1, 1) = "1" Then
            chkFltOutput63.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(6 - 1, 1) = "1" Then
            chkFltOutput51.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(7 - 1, 1) = "1" Then
            chkFltOutput52.Checked = True
        End If

        If BitSet(bytCheck1(0)).Substring(8 - 1, 1) = "1" Then
            chkFltOutput53.Checked = True
        End If

        'offset at home
        'mask sign (MSB), split bytes, add twos complement if negative
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(20).Substring(3, 1))  'HiByte
        ' The hi byte is payload character 3 and the lo byte character 4, one position later than
        ' the other two-byte values. 256 is an Integer literal, so the product does not overflow a
        ' Byte. Example: &H01 and &H2C give 300, while &HFF and &HFE give 65534 - 65536 = -2.
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(20).Substring(4, 1))  'LoByte
        If bytCheck1(0) > 127 Then
            hsbOffsetHome.Value = (bytCheck1(0) * 256) + bytCheck2(0) - 65536 '  OK
        Else
            hsbOffsetHome.Value = (bytCheck1(0) * 256) + bytCheck2(0)
        End If

        'power on delay

        intTemp = Asc(gstrPar(21).Substring(2, 1))
        ' Asc uses the system ANSI code page rather than gstrEncoding.
        hsbPwrOnDelay.Value = intTemp

        'gains
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(22).Substring(2, 1))
        ' Each gain character is taken as an offset from "0", and the pair is combined as high and
        ' low nibbles: "2" and "5" give 2 * 16 + 5 = 37. Characters after "9" continue the count,
        ' so ":" gives 10. A character below "0" makes the difference negative, which does not fit
        ' back into the Byte and throws OverflowException.
        bytCheck1(0) = bytCheck1(0) - 48  '"0" = 48
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(22).Substring(3, 1))
        bytCheck2(0) = bytCheck2(0) - 48
        hsbGainProp.Value = bytCheck1(0) * 16 + bytCheck2(0)

        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(23).Substring(2, 1))
        bytCheck1(0) = bytCheck1(0) - 48
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(23).Substring(3, 1))
        bytCheck2(0) = bytCheck2(0) - 48
        hsbGainIntg.Value = bytCheck1(0) * 16 + bytCheck2(0)

        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(24).Substring(2, 1))
        bytCheck1(0) = bytCheck1(0) - 48
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(24).Substring(3, 1))
        bytCheck2(0) = bytCheck2(0) - 48
        hsbGainDerv.Value = bytCheck1(0) * 16 + bytCheck2(0)


        'position at emerg stop
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(25).Substring(2, 1))
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(25).Substring(3, 1))
        ' Unsigned 16-bit value from payload characters 2 and 3: &H03 and &HE8 give 1000.
        hsbPositionEmg.Value = bytCheck1(0) * 256 + bytCheck2(0)  ' OK

        'lower travel cutoff
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(26).Substring(2, 1))
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(26).Substring(3, 1))
        hsbCutoffLT.Value = bytCheck1(0) * 256 + bytCheck2(0)

        'upper travel cutoff
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(27).Substring(2, 1))
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(27).Substring(3, 1))
        hsbCutoffUT.Value = bytCheck1(0) * 256 + bytCheck2(0)

        'Follow error max
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(28).Substring(2, 1))
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(28).Substring(3, 1))
        hsbFollowError.Value = bytCheck1(0) * 256 + bytCheck2(0)

        ' fault delay
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(29).Substring(2, 1))
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(29).Substring(3, 1))
        ' A raw 1000 / 2.66731 = 374.9, shown as 375.
        hsbFaultDelay.Value = ((bytCheck1(0) * 256 + bytCheck2(0)) / 2.66731)

        'position at retract stop
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(30).Substring(2, 1))
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(30).Substring(3, 1))
        hsbPositionRet.Value = bytCheck1(0) * 256 + bytCheck2(0)


        'position at extend stop
        bytCheck1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(31).Substring(2, 1))
        bytCheck2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(31).Substring(3, 1))
        hsbPositionExt.Value = bytCheck1(0) * 256 + bytCheck2(0)

        'average output
        'issue with 4-20 with no avg output figure in r2 and above, just fixed message width
        If optFollow420.Checked And Val(gstrPar(32).Substring(2, 4)) = 0 Then
            hsbPositionSer.Value = 818  'lowest point which might be read
        Else
            hsbPositionSer.Value = Val(gstrPar(32).Substring(2, 4))
        End If

    End Sub

    ''' <summary>
    ''' Reads every parameter from the unit, either as one S block or as 32 R command exchanges,
    ''' then decodes and scales them onto the form.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim blnStatus As Boolean
        Dim bytParArray() As Byte
        Dim bytTxd() As Byte
        Dim intCount As Integer
        Dim strRxdData As String = ""
        Dim intUnitID As Integer
        Dim intPar As Integer
        Dim strCommand As String


        blnStatus = True
        ReDim bytParArray(1)
        ReDim bytTxd(8)
        intCount = 0

        Try
            'if prompt not selected, txtIDNumber already contains the number displayed
            'on the main form.  Otherwise operator is asked if the number should be used.
            If mnuIDPrompt.Checked = True Then
                ' Answering No exits before the port or cursor is touched.
                If MessageBox.Show("Communicate using the current ID number?", "Upload Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                Me.Refresh()
            End If

            gblnFileSave = False
            gblnReceived = False
            gstrRxd = ""


            Cursor.Current = Cursors.WaitCursor

            If mnuAutoDetect.Checked = True Then
                CommSetup(blnStatus)

                'error trap is in commsetup
                If blnStatus = False Then
                    If srlPort.IsOpen = True Then srlPort.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                'pick up first component of version
                'determine number from SV2000-R24, take only the 'R' term

                lblVersion.Text = gstrVersion.Substring(0, 1)
                ' The first character of CommSetup's version text goes to lblVersion, and the
                ' second replaces gstrVersion and picks R or S. Fewer than two characters throws
                ' into the Catch.
                gstrVersion = gstrVersion.Substring(1, 1)

                Select Case gstrVersion
                    Case Is = "R"
                        optVersionR.Checked = True
                    Case Is = "S"
                        optVersionS.Checked = True
                End Select
            Else        'not autodetect
                If srlPort.IsOpen = False Then srlPort.Open()
                ' Select Case True takes the first checked option. With neither checked,
                ' gstrVersion keeps its previous value and may fall to Case Else below.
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
            ' "S" reads 37 values from address 0 in one OmniRead, and "R" exchanges one command
            ' per parameter. Any other value ends as an upload failure.
            Select Case gstrVersion

                Case Is = "S"
                    gblnVersionS = True
                    'call the omni read function, append results to the stored string
                    OmniRead(0, 37, strRxdData)
                    If strRxdData = "" Then
                        'message already flagged in read function
                        Exit Sub
                    End If


                    gblnNeeded = False
                    DataUpload(strRxdData)

                    'force update of scale factor on params
                    Me.InvokeLostFocus(txtLead, e)
                    ' InvokeLostFocus runs txtLead's LostFocus handler before ScaleAll.
                    ScaleAll()


                Case Is = "R"

                    ' Val with the "&H" prefix reads the ID box as hexadecimal, so "05" gives 5 +
                    ' &H90 = &H95. IDs above &H6F push the sum past 255; the frame takes its low
                    ' byte, so ID 70 gives &H00.
                    intUnitID = Val("&H" & txtIDNumber.Text) + &H90

                    'fill the array of command strings
                    PCodeLoad()

                    gbytEcho = 0
                    ' With RS-232 selected, four more bytes are added to every receive threshold.
                    If mnuRS232.Checked Then gbytEcho = 4

                    'fault codes inserted are not for SV2000



                    gblnVersionS = False
                    ' Slots 1 to 32 are sent in order, so gstrPar and gbytParLen need index 32 and
                    ' pgbCommStatus must allow 32 steps. OldDataUL decodes only slots 2 to 32.
                    For intPar = 1 To 32
                        With lblMainStatus
                            .Text = " Uploading. . . Parameter " & " (" & intPar.ToString & ")"
                            .Refresh()
                        End With

                        With srlPort
                            .DiscardInBuffer()              'Flush the Receive Buffer 
                            .DiscardOutBuffer()             'Flush the Transmit Buffer
                            ' DataReceived fires once this many bytes are buffered, and the value
                            ' must be at least 1 or the setter throws. Flushing first keeps bytes
                            ' left over from the previous reply out of the count.
                            .ReceivedBytesThreshold = gbytParLen(intPar) + gbytEcho
                        End With

                        'string into byte array for base unit
                        ReDim bytParArray(gstrPar(intPar).Length - 1)
                        bytParArray = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(gstrPar(intPar))
                        bytTxd(0) = CByte(intUnitID And 255)
                        ' After this loop intCount equals bytParArray.Length, so the carriage return
                        ' lands right after the last command byte and intCount + 2 is the whole
                        ' frame length. A two-byte command gives the ID at 0, the command at 1 and
                        ' 2 and the CR at 3, four bytes in all. bytTxd holds nine bytes, so a
                        ' command longer than seven bytes runs past its end.
                        For intCount = 0 To bytParArray.Length - 1
                            bytTxd(intCount + 1) = bytParArray(intCount)
                        Next

                        'carriage return terminates the message
                        bytTxd(intCount + 1) = &HD

                        'add the preceeding ID number and command character to make a
                        'complete copy of the command to go across the serial port
                        'no conversion to string is necessary, as it is sent binary
                        'not ASCII
                        strCommand = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxd, 0, intCount + 2)

                        'add to the produce message flow control so character is only returned
                        'after the entire message has been executed in the PLuS5.3
                        'new subroutine should detect timeout condition
                        UniRead(gblnReceived, strRxdData, strCommand)

                        ' Leaving here leaves the earlier slots holding replies and the later ones
                        ' still holding commands.
                        If gblnReceived = False Then
                            pgbCommStatus.Value = 0
                            lblMainStatus.Text = " Communication error."
                            If srlPort.IsOpen = True Then srlPort.Close()
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                        ' The reply overwrites the command in the same gstrPar slot, so after the
                        ' loop slots 1 to 32 hold replies and a new read needs PCodeLoad again.
                        gblnReceived = False
                        'write string into array
                        gstrPar(intPar) = strRxdData
                        ' don't write out files, kills compact flash - 
                        pgbCommStatus.Value += 1
                    Next
                    'analyze data that has arrived
                    OldDataUL()

                    Me.InvokeLostFocus(txtLead, e)
                    'scale and display all data
                    ScaleAll()

                    ' Both arrays are set to Nothing after decoding, so anything reading them
                    ' before PCodeLoad runs again gets Nothing.
                    gstrPar = Nothing
                    gbytParLen = Nothing
                    'not a valid version
                Case Else
                    ResetColor()
                    If srlPort.IsOpen = True Then srlPort.Close()
                    pgbCommStatus.Value = 0
                    lblMainStatus.Text = " Upload failure."
                    Cursor.Current = Cursors.Default
                    Exit Sub
            End Select

            ResetColor()
            If srlPort.IsOpen = True Then srlPort.Close()
            lblMainStatus.Text = " Upload complete."
            With lblFileStatus
                .Text = "(read from unit)"
                .ForeColor = Color.Black
            End With

        Catch ex As Exception
            MainErrTrap()
        End Try

        pgbCommStatus.Value = 0
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the unit's ID and two-character version. On success it shows the ID as two hex digits
    ''' and sets the version option.
    ''' </summary>
    Private Sub btnReadIDNum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadIDNum.Click
        Dim blnStatus As Boolean
        Dim strTemp As String = ""
        Dim strTempS As String = ""
        Dim strRxdVer As String = ""
        Dim bytTxd(3) As Byte
        Dim bytCheck() As Byte


        blnStatus = True

        Try
            If mnuIDPrompt.Checked = True Then
                If MessageBox.Show("Verify connection to a SINGLE UNIT ONLY.", "Read ID number", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Exit Sub
                Me.Refresh()
            End If

            Cursor.Current = Cursors.WaitCursor

            If mnuAutoDetect.Checked = True Then
                CommSetup(blnStatus)

                'error trap in commsetup
                If blnStatus = False Then
                    If srlPort.IsOpen = True Then srlPort.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                'pick up first component of version
                'determine number from SV2000-R24, take only the 'R' term

                lblVersion.Text = gstrVersion.Substring(0, 1)
                gstrVersion = gstrVersion.Substring(1, 1)

                Select Case gstrVersion
                    Case Is = "R"
                        optVersionR.Checked = True
                    Case Is = "S"
                        optVersionS.Checked = True
                End Select
            Else        'not autodetect
                If srlPort.IsOpen = False Then srlPort.Open()
                Select Case True
                    Case optVersionR.Checked
                        gstrVersion = "R"
                    Case optVersionS.Checked
                        gstrVersion = "S"
                End Select

                ScaleFactor()
            End If

            'mark windows to show request pending
            With txtIDNumber
                ' A black box marks a request in progress; CloseAndExit restores white on success
                ' and on an empty reply.
                .BackColor = Color.Black
                .ForeColor = Color.White
                .Refresh()
            End With

            gstrRxd = ""
            gblnReceived = False
            Select Case gstrVersion
                Case Is = "S"
                    ' The S reply has the ID code in character 1 and the version pair in
                    ' characters 2 and 3, so it needs at least four characters.
                    gblnVersionS = True
                    'call the omni read function, append results to the stored string
                    OmniRead(&H3E, 2, strTemp)
                    If strTemp = "" Then
                        'message already flagged in read function
                        GoTo CloseAndExit
                    Else  'ID number has been received
                        gblnReceived = True

                        'come up with the PC format ID number
                        bytCheck = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strTemp)
                        strTempS = Hex(bytCheck(1))  ' center bytes of three
                        strTempS = Hex(Asc(strTemp.Substring(1, 1)))

                        strRxdVer = strTemp.Substring(2, 2)
                    End If

                Case Is = "R"

                    'if valid, there are 4 characters:  &H64 (or 100d) chr(34) "A1" cr

                    gbytEcho = 0
                    If mnuRS232.Checked Then gbytEcho = 4

                    gblnVersionS = False

                    'send out the string
                    With srlPort
                        .DiscardInBuffer()    'Flush the Receive Buffer 
                        .DiscardOutBuffer()             'Flush the Transmit Buffer
                        .ReceivedBytesThreshold = 4 + gbytEcho
                    End With

                    ' The frame is address byte &H99, "ID" and CR; the ID code comes back in reply
                    ' character 2.
                    bytTxd(0) = &H99
                    bytTxd(1) = &H49    ' "I"
                    bytTxd(2) = &H44    '"D"
                    bytTxd(3) = &HD     ' carriage return

                    'add to the produce message flow control so character is only 
                    'returned after the entire message has been executed in the PLuS5.3
                    Dim strTemp1 As String
                    strTemp1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxd, 0, 4)
                    UniRead(gblnReceived, strTemp, strTemp1)

                    If gblnReceived = False Then
                        pgbCommStatus.Value = 0
                        lblMainStatus.Text = " Communication error."
                        If srlPort.IsOpen = True Then srlPort.Close()
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    'id number has arrived
                    strTempS = Hex(Asc(strTemp.Substring(2, 1)))

                    ' strTemp is reused for the version reply, so the ID code must be taken out
                    ' before the second request.
                    gblnReceived = False

                    With srlPort
                        .DiscardInBuffer()    'Flush the Receive Buffer 
                        .DiscardOutBuffer()             'Flush the Transmit Buffer
                        ' The RV reply is one byte longer, with the version pair in characters 2
                        ' and 3.
                        .ReceivedBytesThreshold = 5 + gbytEcho
                    End With

                    bytTxd(0) = &H99
                    bytTxd(1) = &H52    ' "R"   (lowercase r unavailable - uppercase OK)
                    bytTxd(2) = &H56    '"V"
                    bytTxd(3) = &HD     ' carriage return

                    strTemp1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetChars(bytTxd)
                    'serial port 1 write then read
                    UniRead(gblnReceived, strTemp, strTemp1)

                    If gblnReceived = False Then
                        pgbCommStatus.Value = 0
                        lblMainStatus.Text = " Communication error."
                        If srlPort.IsOpen = True Then srlPort.Close()
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    strRxdVer = strTemp.Substring(2, 2)

            End Select

' Reached by fall-through from both branches and by GoTo on an empty S reply. An unmatched version
' leaves strTemp empty and also exits here.
CloseAndExit:
            If srlPort.IsOpen = True Then srlPort.Close()

            'mark windows notation if no comm
            If strTemp = "" Or gblnReceived = False Then
                txtIDNumber.BackColor = Color.White
                txtIDNumber.ForeColor = Color.Black
                Exit Sub
            End If

            ' Hex gives no leading zero, so code 5 becomes "05".
            strTempS = strTempS.PadLeft(2, "0"c)
            With txtIDNumber
                .Text = strTempS
                .BackColor = Color.White
                .ForeColor = Color.Black
            End With

            sbpPanel2.Text = "  Current Unit ID# " & strTempS & " "


            ' The first version character labels the version and the second picks R or S; any
            ' other character leaves both options as they were.
            lblMainStatus.Text = " Upload complete."
            lblVersion.Text = strRxdVer.Substring(0, 1)

            'pick up second version component
            Select Case strRxdVer.Substring(1, 1)
                Case Is = "R"
                    optVersionR.Checked = True
                Case Is = "S"
                    optVersionS.Checked = True
            End Select

        Catch ex As Exception
            MainErrTrap()
            'resume not required after message
        End Try
    End Sub
#End Region

End Class
