' Builds and stores the controller settings for the main form. DataSave2 reads the form's scroll
' bars, option buttons and check boxes and packs them into a string of big-endian byte pairs. Each
' pair is decoded through the encoding named by gstrEncoding, with CharData doing the common
' 16-bit split. InitWrite and InitRead save and reload five connection strings in CUSTOMER.INI,
' and InitRead then sets the port, line-type menus and status panels from fixed character
' positions in them. DefaultScreen resets the controls to fixed values, calling ScaleFactor first
' so that stroke-dependent factors and scroll ranges follow the version. Option Compare Text makes
' the string tests here, such as the model, option code and version checks, ignore case.
Option Compare Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region


#Region "Data Handling"

    ''' <summary>
    ''' Fills strDataset2, which is passed ByRef and cleared first, with the settings in a fixed
    ''' field order that the receiver must match. Most fields are two bytes, high byte first, and
    ''' the acceleration block is four bytes. Fields are only appended, so inserting or reordering a
    ''' step shifts every later field.
    ''' </summary>
    Public Sub DataSave2(ByRef strDataset2 As String)

        Dim lnghighbyte, lnglowbyte As Byte
        Dim bytBuff(3) As Byte
        Dim bytHighTemp, bytLowTemp As Byte
        Dim lngBuff As Integer
        Dim strTemp As String
        Dim strHigh, strLow As String
        Dim sngLead, sngStroke As Single
        Dim lngBuff2 As Integer
        Dim lngScale As Long
        Dim sngBuff As Single

        strDataset2 = ""

        lngBuff = hsbGainProp.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbGainIntg.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbGainDerv.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbCurrentPeak.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbOffset.Value
        ' Hex of a negative Integer gives its 32-bit two's complement, so keeping the last four
        ' hex digits keeps the low 16 bits. For example, -50 gives FFFFFFCE, which is sent as the
        ' bytes FF CE. CharData splits by division and could not take such a value.
        strTemp = Hex(lngBuff)
        strTemp = strTemp.PadLeft(8, "0")
        strHigh = strTemp.Substring(4, 2)
        strLow = strTemp.Substring(6, 2)
        bytHighTemp = Val("&H" & strHigh)
        bytLowTemp = Val("&H" & strLow)
        bytBuff(0) = bytHighTemp
        bytBuff(1) = bytLowTemp
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        lngBuff = hsbAccel.Value
        ' Acceleration is sent as 51.2 divided by (value / 6), as a 16-bit integer part and then a
        ' 16-bit fraction. For value 6, 51.2 / 1 gives 51, sent as 00 33. The fraction 0.2 gives
        ' Int(200) * 65 = 13000, sent as 32 C8. Thousandths run from 0 to 999, so the second word
        ' is at most 64935 and fits four hex digits.
        sngBuff = lngBuff / 6
        If lngBuff <> 0 Then

            lngBuff2 = Int(51.2 / sngBuff)
            strTemp = Hex(lngBuff2)
            strTemp = strTemp.PadLeft(4, "0")
            strHigh = strTemp.Substring(0, 2)
            strLow = strTemp.Substring(2, 2)
            lnghighbyte = Val("&H" & strHigh)
            lnglowbyte = Val("&H" & strLow)

            lngScale = Int((51.2 / sngBuff - lngBuff2) * 1000) * 65
            strTemp = Hex(lngScale)
            strTemp = strTemp.PadLeft(4, "0")
            strHigh = strTemp.Substring(0, 2)
            strLow = strTemp.Substring(2, 2)
            bytHighTemp = Val("&H" & strHigh)
            bytLowTemp = Val("&H" & strLow)

            bytBuff(0) = lnghighbyte
            bytBuff(1) = lnglowbyte
            bytBuff(2) = bytHighTemp
            bytBuff(3) = bytLowTemp
            strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 4))
        Else
            ' A zero acceleration would divide by zero, so the fixed bytes 07 FF FF FF are sent in
            ' its place.
            bytBuff(0) = 7
            bytBuff(1) = 255
            bytBuff(2) = 255
            bytBuff(3) = 255
            strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 4))
        End If

        'Find the offset home position
        lngBuff = hsbOffsetHome.Value
        ' Uses the same low-16-bit hex split as the offset above, so negative values go out in
        ' two's complement.
        strTemp = Hex(lngBuff)
        strTemp = strTemp.PadLeft(8, "0")
        strHigh = strTemp.Substring(4, 2)
        strLow = strTemp.Substring(6, 2)
        bytHighTemp = Val("&H" & strHigh)
        bytLowTemp = Val("&H" & strLow)
        bytBuff(0) = bytHighTemp
        bytBuff(1) = bytLowTemp
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        FormatNumber(txtStroke.Text, strTemp)
        sngStroke = Val(strTemp)
        FormatNumber(txtLead.Text, strTemp)
        sngLead = Val(strTemp)

        ' Sends 10000 * lead / stroke, truncated. With stroke 6.000 and lead 0.200 this is
        ' Fix(333.33) = 333, sent as 01 4D.
        lngBuff2 = Fix(10000 / (sngStroke / sngLead))
        strDataset2 = strDataset2 & CharData(lngBuff2)

        ' The same value is sent again as two decimal digit pairs rather than in binary: Format
        ' gives 0333, so the bytes are 3 and 33.
        strTemp = Format(lngBuff2, "0000")
        strHigh = strTemp.Substring(0, 2)
        strLow = strTemp.Substring(2, 2)
        lnghighbyte = Val(strHigh)
        lnglowbyte = Val(strLow)
        bytBuff(0) = lnghighbyte
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        ' In this flag word, bit 3 stands for chkResZero and bit 6 for model 8 or 8v when
        ' gstrTimes is 2. The high byte is always 0.
        lnglowbyte = 0

        If chkResZero.Checked = True Then
            lnglowbyte = lnglowbyte + 8
        End If

        If (gstrModel = "8" Or gstrModel = "8v") And gstrTimes = "2" Then
            lnglowbyte = lnglowbyte + 64
        End If

        bytBuff(0) = 0
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        ' Gain scale, deadband and the fail mode below go in the low byte only, so these values
        ' must stay within 0 to 255 to fit the Byte variable.
        lnglowbyte = hsbGainScale.Value
        bytBuff(0) = 0
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        lngBuff = hsbSpdExt.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lnglowbyte = hsbDeadband.Value
        bytBuff(0) = 0
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        lngBuff = hsbSpdHome.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbCurrentHome.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lnglowbyte = 0
        ' Select Case True takes the first checked option. With none checked, the code stays 0,
        ' the same as extend.
        Select Case True
            Case optFailExt.Checked
                lnglowbyte = 0
            Case optFailRet.Checked
                lnglowbyte = 1
            Case optFailHold.Checked
                lnglowbyte = 2
            Case optFailDisengage.Checked
                lnglowbyte = 3
        End Select

        bytBuff(0) = 0
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        lngBuff = hsbCurrentSeat.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbSpdMoveLOR.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbSpdRet.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        ' In this mode byte, the homing source takes bits 2 and 3 (limit 0, stall 4, LVDT 8, use
        ' LVDT 12), or bit 7 for stall plus limit. The 10 V follow option sets bit 6, torque off
        ' bit 5, home extend bit 4, duplex bit 1 and 4 mA extend bit 0. Each Select Case adds only
        ' for its first checked option. The DefaultScreen choices give 4 + 32 = 36, hex 24.
        lnglowbyte = 0
        Select Case True
            Case optHomeLimit.Checked
            Case optHomeStall.Checked
                lnglowbyte = lnglowbyte + 4
            Case optHomeLVDT.Checked
                lnglowbyte = lnglowbyte + 8
            Case optUseLVDT.Checked
                lnglowbyte = lnglowbyte + 12
            Case optHomeStallLimit.Checked
                lnglowbyte = lnglowbyte + 128
        End Select
        Select Case True
            Case optFollow420.Checked
            Case optFollow10v.Checked
                lnglowbyte = lnglowbyte + 64
        End Select
        If chkTorque.Checked = False Then
            lnglowbyte = lnglowbyte + 32
        End If
        Select Case True
            Case optHomeRet.Checked
            Case optHomeExt.Checked
                lnglowbyte = lnglowbyte + 16
        End Select
        If mnuDuplex.Checked = True Then
            lnglowbyte = lnglowbyte + 2
        End If
        Select Case True
            Case opt4maRet.Checked
                lnglowbyte = lnglowbyte + 0
            Case opt4maExt.Checked
                lnglowbyte = lnglowbyte + 1
        End Select
        bytBuff(0) = 0
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        lngBuff = hsbCutoffLT.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbCutoffUT.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbPositionEmg.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbPwrOnDelay.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbFaultDelay.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        lngBuff = hsbFollowError.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        'Fault out find
        lnglowbyte = 0
        ' Each fault output has three boxes mapped to one nibble: box 3 to bit 0, box 2 to bit 1
        ' and box 1 to bit 2, with bit 3 left clear. Outputs 1 and 2 fill the low and high nibbles
        ' of the low byte, and outputs 3 and 4 those of the high byte. With only box 1 of each
        ' output checked, the word is 44 44 in hex.
        lnghighbyte = 0
        If chkFltOutput13.Checked = True Then
            lnglowbyte = lnglowbyte + 1
        End If
        If chkFltOutput12.Checked = True Then
            lnglowbyte = lnglowbyte + 2
        End If
        If chkFltOutput11.Checked = True Then
            lnglowbyte = lnglowbyte + 4
        End If
        If chkFltOutput23.Checked = True Then
            lnglowbyte = lnglowbyte + 16
        End If
        If chkFltOutput22.Checked = True Then
            lnglowbyte = lnglowbyte + 32
        End If
        If chkFltOutput21.Checked = True Then
            lnglowbyte = lnglowbyte + 64
        End If
        If chkFltOutput33.Checked = True Then
            lnghighbyte = lnghighbyte + 1
        End If
        If chkFltOutput32.Checked = True Then
            lnghighbyte = lnghighbyte + 2
        End If
        If chkFltOutput31.Checked = True Then
            lnghighbyte = lnghighbyte + 4
        End If
        If chkFltOutput43.Checked = True Then
            lnghighbyte = lnghighbyte + 16
        End If
        If chkFltOutput42.Checked = True Then
            lnghighbyte = lnghighbyte + 32
        End If
        If chkFltOutput41.Checked = True Then
            lnghighbyte = lnghighbyte + 64
        End If
        bytBuff(0) = lnghighbyte
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))


        ' The second fault word uses the same layout for outputs 5 to 8.
        lnglowbyte = 0
        lnghighbyte = 0
        If chkFltOutput53.Checked = True Then
            lnglowbyte = lnglowbyte + 1
        End If
        If chkFltOutput52.Checked = True Then
            lnglowbyte = lnglowbyte + 2
        End If
        If chkFltOutput51.Checked = True Then
            lnglowbyte = lnglowbyte + 4
        End If
        If chkFltOutput63.Checked = True Then
            lnglowbyte = lnglowbyte + 16
        End If
        If chkFltOutput62.Checked = True Then
            lnglowbyte = lnglowbyte + 32
        End If
        If chkFltOutput61.Checked = True Then
            lnglowbyte = lnglowbyte + 64
        End If
        If chkFltOutput73.Checked = True Then
            lnghighbyte = lnghighbyte + 1
        End If
        If chkFltOutput72.Checked = True Then
            lnghighbyte = lnghighbyte + 2
        End If
        If chkFltOutput71.Checked = True Then
            lnghighbyte = lnghighbyte + 4
        End If
        If chkFltOutput83.Checked = True Then
            lnghighbyte = lnghighbyte + 16
        End If
        If chkFltOutput82.Checked = True Then
            lnghighbyte = lnghighbyte + 32
        End If
        If chkFltOutput81.Checked = True Then
            lnghighbyte = lnghighbyte + 64
        End If
        bytBuff(0) = lnghighbyte
        bytBuff(1) = lnglowbyte
        strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))

        lngBuff = hsbPositionSer.Value
        ' 818 is the minimum DefaultScreen gives this scroll bar, and that value is sent as 00 00
        ' instead of its number.
        If lngBuff <> 818 Then
            strDataset2 = strDataset2 & CharData(lngBuff)
        Else
            bytBuff(0) = 0
            bytBuff(1) = 0
            strDataset2 = strDataset2 & New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff, 0, 2))
        End If
        ' The raw acceleration setting is sent here as well, after the derived form written
        ' earlier.
        lngBuff = hsbAccel.Value
        strDataset2 = strDataset2 & CharData(lngBuff)

        Dim int1, int2 As Integer

        ' Stroke text is read by position: two integer digits at index 0 and three decimals at
        ' index 3. So 06.000 sends 6 and then 0, and text shorter than six characters makes
        ' Substring throw.
        int1 = Val(txtStroke.Text.Substring(0, 2))
        int2 = Val(txtStroke.Text.Substring(3, 3))
        strDataset2 = strDataset2 & CharData(int1)
        strDataset2 = strDataset2 & CharData(int2)

        ' Lead text keeps its digit at index 0 and the three decimals after the point, dropping
        ' the point. So 0.200 becomes 0200, sent as 200.
        strTemp = (txtLead.Text.Substring(0, 1)) & (txtLead.Text.Substring(2, 3))
        int1 = Val(strTemp)
        strDataset2 = strDataset2 & CharData(int1)
        ' The pole count is sent halved, so 6 gives 3. An odd count is rounded by the conversion
        ' to Integer.
        int1 = nudMPoles.Value / 2
        strDataset2 = strDataset2 & CharData(int1)
        ' Retract and extend positions are appended only when gblnFileSave is set, so file output
        ' is four bytes longer than other output.
        If gblnFileSave = True Then
            lngBuff = hsbPositionRet.Value
            strDataset2 = strDataset2 & CharData(lngBuff)
            lngBuff = hsbPositionExt.Value
            strDataset2 = strDataset2 & CharData(lngBuff)
        End If

    End Sub

    ''' <summary>
    ''' Splits a value into the high byte Int(x / 256) and the low byte x Mod 256, then decodes both
    ''' with gstrEncoding. For example, 4095 gives 0F FF. Values below 0 or above 65535 do not fit
    ''' the bytes and raise an overflow.
    ''' </summary>
    Public Function CharData(ByVal intDecimal As Integer) As String

        Dim bytBuff(1) As Byte

        bytBuff(0) = Int(intDecimal / 256)
        bytBuff(1) = intDecimal Mod 256

        Return New String(System.Text.Encoding.GetEncoding(Me.gstrEncoding).GetChars(bytBuff))

    End Function

    ''' <summary>
    ''' Writes the five connection strings to CUSTOMER.INI under file number 1, and WriteLine quotes
    ''' each one. InitRead reads them back with Input in this same order, so the two lists must
    ''' change together. Any failure goes to FileErrTrap.
    ''' </summary>
    Public Sub InitWrite()

        Try
            FileOpen(1, g_AppFolder & "\" & "CUSTOMER.INI", OpenMode.Output)
            WriteLine(1, gstrFormName)
            WriteLine(1, gstrMailName)
            WriteLine(1, gstrPort)
            WriteLine(1, gstrLine)
            WriteLine(1, gstrOption)
            FileClose(1)

        Catch ex As Exception
            FileErrTrap()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the five strings that InitWrite saves, then reads settings from fixed positions: index
    ''' 9 of gstrLine, three characters at index 8 of gstrOption and four at index 8 of gstrPort. A
    ''' missing file or a string too short for these positions ends in FileErrTrap, and the rest of
    ''' the setup is skipped.
    ''' </summary>
    Public Sub InitRead()

        Dim intCount As Integer
        Dim iLine As Byte
        Dim port As New ToolStripMenuItem
        Try
            FileOpen(2, g_AppFolder & "\" & "CUSTOMER.INI", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
            Input(2, gstrFormName)
            Input(2, gstrMailName)
            Input(2, gstrPort)
            Input(2, gstrLine)
            Input(2, gstrOption)
            FileClose(2)

            ' The character is converted to a number here, so a non-digit raises an error that the
            ' outer Catch handles.
            iLine = Me.gstrLine.Substring(9, 1)
            ' XRS hides mnuDuplex and mnuHyphen1, and XRD shows them. Any other code leaves them
            ' as they were.
            Select Case Me.gstrOption.Substring(8, 3)
                Case "XRS"
                    Me.mnuDuplex.Visible = False
                    Me.mnuHyphen1.Visible = False
                Case "XRD"
                    Me.mnuDuplex.Visible = True
                    Me.mnuHyphen1.Visible = True
            End Select

            ' Mid is 1-based, so this is the character at index 7, the digit after "OPTION=".
            Me.gstrTimes = Mid(Me.gstrOption, 8, 1)

            Try
                ' Checks only the drop-down item named mnu plus the four-character port name and
                ' unchecks the rest. Errors in this loop, such as an item that is not a
                ' ToolStripMenuItem, are ignored, so the line type and port are still set.
                If Me.mnuPortSet.DropDownItems.Count > 0 Then
                    For intCount = 0 To Me.mnuPortSet.DropDownItems.Count - 1
                        port = Me.mnuPortSet.DropDownItems.Item(intCount)
                        port.Checked = False
                        If port.Name = "mnu" & Me.gstrPort.Substring(8, 4) Then
                            port.Checked = True
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try

            ' Line type 0 is RS232 and 1 is RS485. Any other digit changes neither the menus nor
            ' the panel.
            Select Case iLine
                Case 0
                    Me.mnuRS232.Checked = True
                    Me.mnuRS485.Checked = False
                    Me.sbpPanel0.Text = " Line type: RS232 "
                Case 1
                    Me.mnuRS485.Checked = True
                    Me.mnuRS232.Checked = False
                    Me.sbpPanel0.Text = " Line type: RS485 "
            End Select

            ' The port name comes from the same four characters used to pick the menu item, and
            ' the baud rate is fixed at 19200.
            With Me.srlPort
                .PortName = Me.gstrPort.Substring(8, 4)
                .BaudRate = 19200
            End With

            Me.sbpPanel1.Text = "  Port setting: " & Me.gstrPort.Substring(8, 4) & "  "
        Catch ex As Exception
            FileErrTrap()
        End Try

    End Sub


    ''' <summary>
    ''' Restores default settings and marks them as saved. The stroke and lead texts are set and
    ''' ScaleFactor runs before the scroll values, so the version-dependent maximums and offset
    ''' range are in place when values are assigned.
    ''' </summary>
    Public Sub DefaultScreen()


        gblnSaved = True

        txtStroke.Text = "06.000"
        txtLead.Text = "0.200"
        ScaleFactor()

        hsbGainProp.Value = 80
        hsbGainIntg.Value = 30
        hsbGainDerv.Value = 0
        hsbCurrentPeak.Value = 1024
        hsbOffset.Value = 0
        hsbAccel.Value = 0

        hsbOffsetHome.Value = 0
        nudMPoles.Value = 6
        chkResZero.Checked = True
        hsbGainScale.Value = 3

        hsbSpdExt.Value = 1024
        hsbDeadband.Value = 0
        hsbSpdHome.Value = 123
        hsbCurrentHome.Value = 205
        optFailHold.Checked = True
        hsbCurrentSeat.Value = 205
        hsbSpdMoveLOR.Value = 227
        hsbSpdRet.Value = 1024
        opt4maRet.Checked = True
        mnuDuplex.Checked = False

        optHomeStall.Checked = True
        optHomeRet.Checked = True
        chkTorque.Checked = False

        ' Select and PerformClick run the option's click handling as a user click would, rather
        ' than only setting Checked.
        With optFollow420
            .Select()
            .PerformClick()
        End With

        hsbCutoffLT.Value = 0
        hsbCutoffUT.Value = 4095
        hsbPositionRet.Value = 819
        hsbPositionExt.Value = 3276
        ' Minimum is set before Value so that 819 is inside the range when it is assigned, since a
        ' scroll bar rejects a Value below its Minimum.
        With hsbPositionEmg
            .Minimum = 819
            .Value = 819
        End With

        hsbPwrOnDelay.Value = 10
        hsbFaultDelay.Value = 2047
        hsbFollowError.Value = 4095
        ' Box 1 of each of the eight outputs is checked next. If FaultUncheck has cleared the
        ' others, DataSave2 packs each fault word as 44 44.
        FaultUncheck()
        chkFltOutput11.Checked = True
        chkFltOutput21.Checked = True
        chkFltOutput31.Checked = True
        chkFltOutput41.Checked = True
        chkFltOutput51.Checked = True
        chkFltOutput61.Checked = True
        chkFltOutput71.Checked = True
        chkFltOutput81.Checked = True
        ' 818 is both the new minimum and the value that DataSave2 sends as 00 00.
        With hsbPositionSer
            .Minimum = 818
            .Value = 818
        End With

    End Sub

    ''' <summary>
    ''' Sets scale factors from the stroke text divided by fixed counts, and sets scroll ranges from
    ''' the last character of gstrVersion. R divides by 4095 and 3276, while S uses stroke * 8 over
    ''' 32767 and 26208. For stroke 6.000, factor 0 is about 0.001465 under either version. Any
    ''' other letter leaves factors 0 and 3 and the ranges unchanged.
    ''' </summary>
    Public Sub ScaleFactor()
        Dim sngStroke As Single
        Dim strTemp As String = ""
        Dim strVersion As String

        FormatNumber(txtStroke.Text, strTemp)
        sngStroke = Val(strTemp)

        strVersion = gstrVersion.Substring(gstrVersion.Length - 1, 1)

        If strVersion = "R" Then
            gsngScaleFact(0) = sngStroke / 4095
            gsngScaleFact(3) = sngStroke / 3276
            Me.hsbPositionEmg.Maximum = 4104

            Me.hsbGainDerv.Maximum = 264
            Me.hsbGainIntg.Maximum = 264
            Me.hsbGainProp.Maximum = 264

            ' An offset outside plus or minus 50, left over from the wider "S" range, is reset to
            ' 0 before the range narrows (narrowing first clamps it to 50 under Mono).
            If (Me.hsbOffset.Value > 50 Or Me.hsbOffset.Value < -50) Then Me.hsbOffset.Value = 0
            With Me.hsbOffset
                .Minimum = -50
                .Maximum = 59
            End With

        ElseIf strVersion = "S" Then
            gsngScaleFact(0) = sngStroke * 8 / 32767
            gsngScaleFact(3) = sngStroke * 8 / 26208
            Me.hsbPositionEmg.Maximum = 27032
            Me.hsbGainDerv.Maximum = 520
            Me.hsbGainIntg.Maximum = 520
            Me.hsbGainProp.Maximum = 520

            With Me.hsbOffset
                .Minimum = -255
                .Maximum = 264
            End With

        End If

        ' Factors 1 and 2 use the 4095 and 3276 divisors under every version, so under R they
        ' equal factors 0 and 3.
        gsngScaleFact(1) = sngStroke / 4095
        gsngScaleFact(2) = sngStroke / 3276

    End Sub

    ''' <summary>
    ''' Returns True for digits, backspace, point and comma, and False for any other key code. The
    ''' early Exit Function keeps the True already assigned.
    ''' </summary>
    Public Function KeyOK(ByVal KeyAscii As Integer) As Boolean
        KeyOK = True

        If KeyAscii = Asc(ControlChars.Back) Or KeyAscii = Asc(".") Or KeyAscii = Asc(",") Then Exit Function
        If KeyAscii < Asc("0") Or KeyAscii > Asc("9") Then KeyOK = False

    End Function

#End Region

End Class
