Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Text


Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form

#Region "Member Events"

    ''' <summary>
    ''' For version S the acceleration goes out twice: once as the four-byte converted value with
    ''' first argument 5, then as the raw slider value with first argument 30. Version R sends
    ''' through SingleSend(12).
    ''' </summary>
    Private Sub lblAccel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAccel.DoubleClick
        'populate multiple values to SV-2008

        'do not continue if field was not modified
        If lblAccel.BackColor = Color.White Then Exit Sub

        ' The wait cursor is put back only on the path where the send succeeded.
        Cursor.Current = Cursors.WaitCursor

        ' Cleared before sending so that a True value below can only come from this send.
        gblnSent = False

        Dim intTempSlew As Integer
        Dim sngFastFeed As Single
        Dim strAccel2008 As String


        Dim bytFracLow As Byte
        Dim bytWholeLow As Byte
        Dim bytWholeHigh As Byte
        Dim bytFracHigh As Byte

        Dim lngAccel2008 As Integer

        Dim strTemp As String
        Dim lngFraction As Long
        Dim strA As String
        Dim strB As String

        ' Select Case True takes the first checked option. If neither S nor R is checked, nothing
        ' is sent and the method exits at the gblnSent test.
        Select Case True

            Case optVersionS.Checked

                intTempSlew = hsbAccel.Value
                ' Slider value divided by 6, held as a Single. For example, 6 gives 1.0 and 12
                ' gives 2.0.
                sngFastFeed = CSng(intTempSlew / 6.0R)
                If intTempSlew <> 0 Then
                    ' Int keeps the whole part; the rest goes in the fraction word below. For
                    ' example, slider 6 gives a feed of 1.0, 51.2 / 1.0 = 51.2,
                    ' and Int gives 51 = &H33, so the bytes are 00 and 33.
                    lngAccel2008 = Int(51.2R / sngFastFeed)
                    strTemp = Hex(lngAccel2008)
                    ' PadLeft(4) puts the high byte in digits 0-1 and the low byte in digits 2-3.
                    ' The value has to stay below &H10000 or the substrings pick the wrong digits.
                    ' Slider 1 gives 51.2 / 0.1667, which gives 307, well inside that range.
                    strTemp = strTemp.PadLeft(4, "0")
                    strA = strTemp.Substring(0, 2)
                    strB = strTemp.Substring(2, 2)
                    bytWholeHigh = CByte(Val("&H" & strA))
                    bytWholeLow = CByte(Val("&H" & strB))

                    ' Fraction part: the remainder of 51.2 / feed over the integer part, in whole
                    ' thousandths, times 65. With slider 6 the remainder is 0.2, so Int gives 200,
                    ' and 200 * 65 = 13000 = &H32C8, giving bytes 32 and C8. The largest Int
                    ' result, 999, gives 64935, which still fits in four hex digits.
                    lngFraction = CLng(Int((51.2R / sngFastFeed - lngAccel2008) * 1000.0R) * 65.0R)

                    strTemp = Hex(lngFraction)
                    strTemp = strTemp.PadLeft(4, "0")
                    strA = strTemp.Substring(0, 2)
                    strB = strTemp.Substring(2, 2)
                    bytFracHigh = CByte(Val("&H" & strA))
                    bytFracLow = CByte(Val("&H" & strB))

                    ' Order on the wire is integer high, integer low, fraction high, fraction low.
                    ' These four characters go out with a count of 2, while the two-character
                    ' values below use 1.
                    strAccel2008 = Chr(bytWholeHigh) & Chr(bytWholeLow) & Chr(bytFracHigh) & Chr(bytFracLow)
                Else
                    ' A zero slider would divide by zero in 51.2 / feed, so this fixed four-byte
                    ' pattern is sent instead.
                    strAccel2008 = Chr(7) & Chr(255) & Chr(255) & Chr(255)
                End If
                OmniSend(5, 2, strAccel2008)

                ' The same slider value is also sent unconverted with first argument 30, after the
                ' converted one.
                OmniSend(30, 1, CharData(intTempSlew))

            Case optVersionR.Checked

                SingleSend(12)

        End Select

        ' White means nothing is left to send. The highlight is cleared only when gblnSent comes
        ' back True, so a send that doesn't report success leaves the field marked for another
        ' double-click.
        If gblnSent = False Then Exit Sub

        lblAccel.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblCurrentHome_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCurrentHome.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblCurrentHome.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(15, 1, CharData(hsbCurrentHome.Value))

            Case optVersionR.Checked

                SingleSend(6)

        End Select

        If gblnSent = False Then Exit Sub

        lblCurrentHome.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblCurrentPeak_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCurrentPeak.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblCurrentPeak.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(3, 1, CharData(hsbCurrentPeak.Value))

            Case optVersionR.Checked

                SingleSend(4)

        End Select

        If gblnSent = False Then Exit Sub

        lblCurrentPeak.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblCurrentSeat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCurrentSeat.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblCurrentSeat.BackColor = Color.White Then Exit Sub


        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(17, 1, CharData(hsbCurrentSeat.Value))

            Case optVersionR.Checked

                SingleSend(14)

        End Select

        If gblnSent = False Then Exit Sub

        lblCurrentSeat.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblCutoffLT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCutoffLT.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblCutoffLT.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(21, 1, CharData(hsbCutoffLT.Value))

            Case optVersionR.Checked

                SingleSend(26)

        End Select

        If gblnSent = False Then Exit Sub

        lblCutoffLT.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblCutoffUT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCutoffUT.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblCutoffUT.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(22, 1, CharData(hsbCutoffUT.Value))

            Case optVersionR.Checked

                SingleSend(27)

        End Select

        If gblnSent = False Then Exit Sub

        lblCutoffUT.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblDeadband_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDeadband.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblDeadband.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Dim bytTempSlew As Byte
        Dim strDeadband8v As String

        Select Case True

            Case optVersionS.Checked

                ' CByte throws OverflowException if the slider is outside 0..255. The value goes
                ' out as a zero high byte followed by this byte.
                bytTempSlew = CByte(hsbDeadband.Value)
                strDeadband8v = Chr(0) & Chr(bytTempSlew)
                OmniSend(13, 1, strDeadband8v)

            Case optVersionR.Checked

                SingleSend(9)

        End Select

        If gblnSent = False Then Exit Sub

        lblDeadband.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblFaultDelay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFaultDelay.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblFaultDelay.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(25, 1, CharData(hsbFaultDelay.Value))

            Case optVersionR.Checked

                SingleSend(29)

        End Select

        If gblnSent = False Then Exit Sub

        lblFaultDelay.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblFollowError_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFollowError.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblFollowError.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(26, 1, CharData(hsbFollowError.Value))

            Case optVersionR.Checked

                SingleSend(28)

        End Select

        If gblnSent = False Then Exit Sub

        lblFollowError.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblGainDerv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGainDerv.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblGainDerv.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(2, 1, CharData(hsbGainDerv.Value))

            Case optVersionR.Checked

                SingleSend(24)

        End Select

        If gblnSent = False Then Exit Sub

        lblGainDerv.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblGainIntg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGainIntg.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblGainIntg.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(1, 1, CharData(hsbGainIntg.Value))

            Case optVersionR.Checked

                SingleSend(23)

        End Select

        If gblnSent = False Then Exit Sub

        lblGainIntg.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblGainProp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGainProp.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblGainProp.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(0, 1, CharData(hsbGainProp.Value))

            Case optVersionR.Checked

                SingleSend(22)

        End Select

        If gblnSent = False Then Exit Sub

        lblGainProp.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblGainScale_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGainScale.DoubleClick
        Dim bytTempData As Byte
        Dim strGainScale As String

        'populate value to SV-2008/8v
        'do not continue if field was not modified
        If lblGainScale.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                ' Same one-byte rule as the deadband: the slider must stay within 0..255 for
                ' CByte, and the high byte sent is always 0.
                bytTempData = CByte(hsbGainScale.Value)


                strGainScale = Chr(0) & Chr(bytTempData)

                OmniSend(11, 1, strGainScale)

            Case optVersionR.Checked

                SingleSend(3)

        End Select

        If gblnSent = False Then Exit Sub

        lblGainScale.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblOffset_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOffset.DoubleClick
        Dim bytLow As Byte
        Dim bytHigh As Byte

        Dim strHex As String
        Dim strA As String
        Dim strB As String

        Dim intTempSlew As Integer
        Dim strOffset As String

        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblOffset.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                intTempSlew = hsbOffset.Value
                ' Hex of a negative Integer gives eight digits in two's complement, so padding to
                ' 8 and taking digits 4-7 yields the low 16 bits for either sign. For example, 300
                ' gives "0000012C" and bytes 01 2C; -2 gives "FFFFFFFE" and bytes FF FE. Values
                ' outside -32768..65535 lose their upper bits.
                strHex = Hex(intTempSlew)
                strHex = strHex.PadLeft(8, "0")
                strA = strHex.Substring(4, 2)
                strB = strHex.Substring(6, 2)
                bytHigh = CByte(Val("&H" & strA))
                bytLow = CByte(Val("&H" & strB))
                strOffset = Chr(bytHigh) & Chr(bytLow)

                OmniSend(4, 1, strOffset)

            Case optVersionR.Checked

                SingleSend(8)

        End Select

        If gblnSent = False Then Exit Sub

        lblOffset.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblOffsetHome_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOffsetHome.DoubleClick
        Dim bytLow As Byte
        Dim bytHigh As Byte

        Dim strHex As String
        Dim strA As String
        Dim strB As String

        Dim intTempSlew As Integer
        Dim strOffsetHome As String

        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblOffsetHome.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                intTempSlew = hsbOffsetHome.Value

                ' Same 16-bit split as lblOffset, high byte first, sent with first argument 7.
                strHex = Hex(intTempSlew)
                strHex = strHex.PadLeft(8, "0")

                strA = strHex.Substring(4, 2)
                strB = strHex.Substring(6, 2)

                bytHigh = CByte(Val("&H" & strA))
                bytLow = CByte(Val("&H" & strB))

                strOffsetHome = Chr(bytHigh) & Chr(bytLow)

                OmniSend(7, 1, strOffsetHome)

            Case optVersionR.Checked

                SingleSend(20)

        End Select

        If gblnSent = False Then Exit Sub

        lblOffsetHome.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblPositionEmg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPositionEmg.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblPositionEmg.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(23, 1, CharData(hsbPositionEmg.Value))

            Case optVersionR.Checked

                SingleSend(25)

        End Select

        If gblnSent = False Then Exit Sub

        lblPositionEmg.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblPwrOnDelay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPwrOnDelay.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblPwrOnDelay.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(24, 1, CharData(hsbPwrOnDelay.Value))

            Case optVersionR.Checked

                SingleSend(21)

        End Select

        If gblnSent = False Then Exit Sub

        lblPwrOnDelay.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblSpdExt_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSpdExt.DoubleClick
        'do not continue if field was not modified
        If lblSpdExt.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(12, 1, CharData(hsbSpdExt.Value))
                ' Here a good CRC after the send clears the highlight by itself, even if gblnSent
                ' stays False below.
                If gblnOkCRC = True Then
                    lblSpdExt.BackColor = Color.White
                    Cursor.Current = Cursors.Default
                End If

            Case optVersionR.Checked

                SingleSend(2)

        End Select

        If gblnSent = False Then Exit Sub

        lblSpdExt.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblSpdHome_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSpdHome.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblSpdHome.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(14, 1, CharData(hsbSpdHome.Value))

            Case optVersionR.Checked

                SingleSend(5)

        End Select

        If gblnSent = False Then Exit Sub

        lblSpdHome.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblSpdMoveLOR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSpdMoveLOR.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblSpdMoveLOR.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(18, 1, CharData(hsbSpdMoveLOR.Value))

            Case optVersionR.Checked

                SingleSend(10)

        End Select

        If gblnSent = False Then Exit Sub

        lblSpdMoveLOR.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblSpdRet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSpdRet.DoubleClick
        'populate value to SV-2008/8v

        'do not continue if field was not modified
        If lblSpdRet.BackColor = Color.White Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        gblnSent = False

        Select Case True

            Case optVersionS.Checked

                OmniSend(19, 1, CharData(hsbSpdRet.Value))

            Case optVersionR.Checked

                SingleSend(11)

        End Select

        If gblnSent = False Then Exit Sub

        lblSpdRet.BackColor = Color.White
        Cursor.Current = Cursors.Default

    End Sub

#End Region

#Region "File Menu Events"

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        AboutBox1.ShowDialog(Me)

    End Sub

    Private Sub mnuDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDefault.Click

        DefaultScreen()
        ' Runs the stroke box's Leave rescaling and raises txtLead's LostFocus event, as if the user
        ' had left both boxes, so positions and speeds are rescaled to the default values.
        ScaleAll()
        Me.InvokeLostFocus(txtLead, e)

        'reset colors
        ResetColor()

        'update status bar messages
        lblMainStatus.Text = " Displaying default values."
        With lblFileStatus
            .Text = "(default values)"
            .ForeColor = Color.Black
        End With

        ' Defaults count as saved, so the screen doesn't show pending changes right after reset.
        gblnSaved = True

    End Sub

    Private Sub mnuDuplex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDuplex.Click

        ' Only toggles the check mark; the checked state is the setting itself.
        mnuDuplex.Checked = Not (mnuDuplex.Checked)

    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Const FILE_NUMBER As Integer = 1
        Dim bytLoop As Byte = 0
        Dim intLoop As Integer = 0
        Dim strTempComment As String = ""
        Dim strID As String = ""
        Dim strAscii As String = ""
        Dim strHexData As String = ""
        Dim strVersion As String = ""
        Dim bytConvert(73) As Byte

        Try

            'display open file dialog box
            If dlgOpenFile.ShowDialog = DialogResult.OK Then

                ' Fields are read in the order mnuSave writes them: hex data, model, ID, version
                ' plus type letter, comment. Input strips the quotes that WriteLine adds.
                'open file for input
                FileSystem.FileOpen(FILE_NUMBER, dlgOpenFile.FileName, OpenMode.Input, OpenAccess.Read)

                'get hex data first
                FileSystem.Input(FILE_NUMBER, strHexData)

                ' A first line starting with "par" marks the older file format. A first line
                ' shorter than three characters makes Substring throw, which the Catch passes to
                ' FileErrTrap.
                If strHexData.Substring(0, 3) = "par" Then
                    'if opening old file type

                    'reset file number
                    FileSystem.FileClose(FILE_NUMBER)

                    'load old file type
                    OldFile()

                Else

                    'get app number
                    FileSystem.Input(FILE_NUMBER, gstrModel)

                    'get id number
                    FileSystem.Input(FILE_NUMBER, strID)

                    'get version next
                    FileSystem.Input(FILE_NUMBER, strVersion)

                    'get comment last
                    FileSystem.Input(FILE_NUMBER, strTempComment)

                    'reset file number
                    FileSystem.FileClose(FILE_NUMBER)

                    'update app #/id/comments on screen
                    txtIDNumber.Text = strID
                    gstrVersion = strVersion
                    ' The version field needs at least two characters: the version digit, then S
                    ' or R. Any other second letter leaves both version buttons as they were.
                    lblVersion.Text = strVersion.Substring(0, 1)
                    Select Case strVersion.Substring(1, 1)
                        Case "S"
                            optVersionS.Checked = True
                        Case "R"
                            optVersionR.Checked = True
                    End Select
                    txtComments.Text = strTempComment

                    'flag appropriate radio button for app number
                    Select Case gstrModel
                        ' These model strings are the same ones mnuSave writes, and anything
                        ' unrecognised falls to SV-2015.
                        Case "8"
                            optSV2008.Checked = True
                        Case "8v"
                            optSV200810v.Checked = True
                        Case "15"
                            optSV2015.Checked = True
                        Case "15v"
                            optSV201510v.Checked = True
                        Case "35"
                            optSV2035.Checked = True
                        Case "20"
                            optSV4020.Checked = True
                        Case "50"
                            optSV4050.Checked = True
                        Case "75"
                            optSV4075.Checked = True
                        Case Else  'default to SV-2015
                            optSV2015.Checked = True
                    End Select

                    'load asciimap
                    intLoop = 0
                    ' Reads 74 two-digit pairs (0 to 146 step 2, which is 148 hex digits) into
                    ' bytConvert(0..73), matching the 74 characters mnuSave writes. A shorter
                    ' first line throws. The bytes are then decoded with gstrEncoding, so that
                    ' encoding has to agree with the character codes Asc produced on save.
                    For bytLoop = 0 To 146 Step 2

                        'convert hex back to decimal
                        bytConvert(intLoop) = CByte(Val("&h" & _
                                                        strHexData.Substring(bytLoop, 2)))
                        'increment index
                        intLoop += 1

                    Next bytLoop

                    'convert data to ascii
                    strAscii = Encoding.GetEncoding(gstrEncoding).GetChars(bytConvert)

                    'read data
                    ' The ranges of the file's version (gstrVersion) must be in force before its
                    ' values load; those of the version shown before would reject them.
                    ScaleFactor()
                    Call DataOpen2(strAscii)
                    ' Runs after DataOpen2 so the scaling uses the values just loaded.
                    ScaleAll()

                End If

            'rescale the speed trackbars on the screen
            Me.InvokeLostFocus(txtLead, e)

            'reset all colors
            Call ResetColor()

            'update status bar messages
            lblMainStatus.Text = " File read successful."
            With lblFileStatus
                .Text = dlgOpenFile.FileName
                .ForeColor = Color.Black
            End With

            gblnSaved = True
            End If

        Catch objException As Exception 'Handle errors

            Call FileErrTrap()

        End Try

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        Dim dlgPrint As PrintDialog = New PrintDialog()

        Try

            ' Hides the print-to-file choice, so output always goes to a printer.
            dlgPrint.AllowPrintToFile = False
            ' Assigning Document lets the dialog edit docPrinter's printer settings, so Print uses
            ' the printer and options the user picked.
            dlgPrint.Document = docPrinter

            'display print dialog box
            If dlgPrint.ShowDialog() = DialogResult.OK Then
                'print
                docPrinter.Print()
            End If

        Catch objException As Exception 'Handle errors

            Call MainErrTrap()

        End Try

    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        Dim strData As String = ""
        Dim bytLoop As Byte
        Dim strHex As String
        Dim strAllHex As String = ""
        Dim strFileType As String = ""


        Try

            ' Set before the dialog opens and cleared only after the save path completes without
            ' an exception.
            gblnFileSave = True

            'display save file dialog box
            If dlgSaveFile.ShowDialog = DialogResult.OK Then

                'open the file
                ' File number 2 here, 1 in mnuOpen. The WriteLine calls below must keep the order
                ' mnuOpen reads them back in.
                FileSystem.FileOpen(2, dlgSaveFile.FileName, OpenMode.Output)

                'get data from screen
                Call DataSave2(strData)

                'get type letter (S or R)
                Select Case True
                    ' The type letter is appended to the version number on the version line. If
                    ' neither option is checked it stays empty, and that line is too short for
                    ' mnuOpen's Substring(1, 1).
                    Case optVersionS.Checked
                        strFileType = "S"
                    Case optVersionR.Checked
                        strFileType = "R"
                End Select

                'get app number from screen
                Select Case True
                    ' If no model button is checked, gstrModel keeps whatever value it last held.
                    Case optSV2008.Checked
                        gstrModel = "8"
                    Case optSV200810v.Checked
                        gstrModel = "8v"
                    Case optSV2015.Checked
                        gstrModel = "15"
                    Case optSV201510v.Checked
                        gstrModel = "15v"
                    Case optSV2035.Checked
                        gstrModel = "35"
                    Case optSV4020.Checked
                        gstrModel = "20"
                    Case optSV4050.Checked
                        gstrModel = "50"
                    Case optSV4075.Checked
                        gstrModel = "75"
                End Select

                'convert data to hex
                For bytLoop = 0 To 73

                    'convert ascii to hex
                    strHex = Hex(Asc(strData.Substring(bytLoop, 1)))
                    ' Padding keeps every code at two digits, for example 10 becomes "0A". mnuOpen
                    ' relies on this, because it steps through the line two digits at a time.
                    ' Taking characters 0..73 means DataSave2 must return at least 74 characters,
                    ' or Substring throws.
                    strHex = strHex.PadLeft(2, "0")

                    'add data
                    strAllHex = strAllHex & strHex

                Next bytLoop

                'output for melvanex program (hex version)
                FileSystem.WriteLine(2, strAllHex)

                'output app number
                FileSystem.WriteLine(2, gstrModel)

                'output id number
                FileSystem.WriteLine(2, txtIDNumber.Text)

                'output version
                FileSystem.WriteLine(2, lblVersion.Text & strFileType)

                'output comments
                FileSystem.WriteLine(2, txtComments.Text)

                'reset file number
                FileSystem.FileClose(2)

            'update markers
            gblnSaved = True

            'update status bar message
            lblMainStatus.Text = " File save successful."
            End If
            ' An exception before this line skips the reset, so the flag stays True.
            gblnFileSave = False

        Catch objException As Exception 'Handle errors

            Call FileErrTrap()

        End Try

    End Sub

#End Region

#Region "Extend/Retract Events"

    Private Sub opt4maExt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt4maExt.Click

        ' ChangeIndicator runs on every click, then the chosen button turns yellow and the other
        ' turns silver.
        Call ChangeIndicator()

        'switch colors
        opt4maExt.BackColor = Color.Yellow
        opt4maRet.BackColor = Color.Silver

    End Sub

    Private Sub opt4maRet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt4maRet.Click

        Call ChangeIndicator()

        'switch colors
        opt4maRet.BackColor = Color.Yellow
        opt4maExt.BackColor = Color.Silver

    End Sub

    Private Sub optFailDisengage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFailDisengage.Click

        ' Same pattern for the four fail options: the clicked one is yellow, the other three
        ' silver.
        Call ChangeIndicator()

        'switch colors
        optFailDisengage.BackColor = Color.Yellow
        optFailExt.BackColor = Color.Silver
        optFailHold.BackColor = Color.Silver
        optFailRet.BackColor = Color.Silver

    End Sub

    Private Sub optFailExt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFailExt.Click

        Call ChangeIndicator()

        'switch colors
        optFailExt.BackColor = Color.Yellow
        optFailDisengage.BackColor = Color.Silver
        optFailHold.BackColor = Color.Silver
        optFailRet.BackColor = Color.Silver

    End Sub

    Private Sub optFailHold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFailHold.Click

        Call ChangeIndicator()

        'switch colors
        optFailHold.BackColor = Color.Yellow
        optFailDisengage.BackColor = Color.Silver
        optFailExt.BackColor = Color.Silver
        optFailRet.BackColor = Color.Silver

    End Sub

#End Region

End Class
