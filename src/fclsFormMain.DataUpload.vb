' Unpacks a fixed 74-character settings record into the controls of the main form, filling
' sliders, option buttons, check boxes, menu checks and text boxes. Each character stands for one
' byte, and most settings are two-byte, big-endian values that are written straight to a scroll
' bar's Value. The flag bytes are tested through the string that BitSet returns, one character per
' flag. Controls are set in the order shown, so any change handlers they have run while later
' fields are still unread. Option Compare Text makes the "1" and "00" tests below
' case-insensitive.
Option Compare Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the record by fixed character positions. Positions 10–13, 16–20 and 58 are never read,
    ''' and of positions 32 and 68 only the partner character at 33 or 69 is used. A scroll bar or
    ''' NumericUpDown throws ArgumentOutOfRangeException when it is given a value outside its
    ''' Minimum and Maximum, so values from the record must fit the ranges set on those controls.
    ''' </summary>
    Public Sub DataUpload(ByVal strHexData2 As String)
        ' Each of these arrays is replaced by the array that GetBytes returns. Only element 0 is
        ' ever read: the high byte in barrHexByte1 and the low byte in barrHexByte2.
        Dim barrHexByte1(0 To 0) As Byte
        Dim barrHexByte2(0 To 0) As Byte

        ' Any other length leaves every control as it was, because every position up to 73 is read
        ' below.
        If strHexData2.Length <> 74 Then
            Exit Sub
        End If

        ' Each character is encoded with gstrEncoding and only its first byte is kept. For a
        ' character that the encoding maps to a single byte, this gives one value from 0 to 255.
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(0, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(1, 1))
        ' Two characters combine as high*256+low. For example, bytes 3 and 232 give 3*256+232 =
        ' 1000.
        Me.hsbGainProp.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(2, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(3, 1))
        Me.hsbGainIntg.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(4, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(5, 1))
        Me.hsbGainDerv.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(6, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(7, 1))
        Me.hsbCurrentPeak.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(8, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(9, 1))
        Dim lngHex As Long = barrHexByte1(0) * 256 + barrHexByte2(0)
        ' Unlike most fields, this 16-bit value passes through Hex and Val with an "&H" prefix
        ' before CInt. For example, 500 becomes "1F4", then "&H1F4", which Val reads back as 500.
        Me.hsbOffset.Value = CInt(Val("&H" + (Hex(lngHex))))


        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(14, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(15, 1))
        lngHex = barrHexByte1(0) * 256 + barrHexByte2(0)
        Me.hsbOffsetHome.Value = CInt(Val("&H" + (Hex(lngHex))))
        ' Only the low byte at position 21 is read. Character 4 of its BitSet string drives
        ' chkResZero.
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(21, 1))

        If Me.BitSet(barrHexByte2(0)).Substring(4, 1) = "1" Then
            Me.chkResZero.Checked = True
        Else
            Me.chkResZero.Checked = False
        End If

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(22, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(23, 1))
        Me.hsbGainScale.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(24, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(25, 1))
        Me.hsbSpdExt.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(26, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(27, 1))
        Me.hsbDeadband.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(28, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(29, 1))
        Me.hsbSpdHome.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        Dim sngDistance As Single
        Dim sngLead As Single

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(30, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(31, 1))
        Me.hsbCurrentHome.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        ' Only position 33, the low byte, picks the failure option.
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(33, 1))

        ' Values 0 to 3 each select one option button. Any other value matches no case, so the
        ' option chosen before this call stays selected.
        Select Case barrHexByte2(0)
            Case 0
                Me.optFailExt.Checked = True
            Case 1
                Me.optFailRet.Checked = True
            Case 2
                Me.optFailHold.Checked = True
            Case 3
                Me.optFailDisengage.Checked = True
        End Select

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(34, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(35, 1))
        Me.hsbCurrentSeat.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(36, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(37, 1))
        Me.hsbSpdMoveLOR.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(38, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(39, 1))
        Me.hsbSpdRet.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        ' Position 59 packs several flags, and each one is read from one character of BitSet's
        ' string.
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(59, 1))

        ' Flag 0 takes priority. When it is "1", characters 4 and 5 are not used to choose the
        ' home mode.
        If Me.BitSet(barrHexByte2(0)).Substring(0, 1) = "1" Then
            Me.optHomeStallLimit.Checked = True
        Else
            ' The two-character code at characters 4 and 5 picks one of four home modes, from "00"
            ' to "11".
            Select Case Me.BitSet(barrHexByte2(0)).Substring(4, 2)
                Case "00"
                    Me.optHomeLimit.Checked = True
                Case "01"
                    Me.optHomeStall.Checked = True
                Case "10"
                    Me.optHomeLVDT.Checked = True
                Case "11"
                    Me.optUseLVDT.Checked = True
            End Select
        End If

        If Me.BitSet(barrHexByte2(0)).Substring(1, 1) = "1" Then
            ' Select and PerformClick run after Checked is set. PerformClick raises Click on the
            ' chosen option button, so its click handling runs, which setting Checked alone does
            ' not do.
            Me.optFollow10v.Checked = True
            Me.optFollow10v.Select()
            Me.optFollow10v.PerformClick()
        Else
            Me.optFollow420.Checked = True
            Me.optFollow420.Select()
            Me.optFollow420.PerformClick()
        End If

        ' This flag is inverted: "1" clears chkTorque and "0" checks it.
        If Me.BitSet(barrHexByte2(0)).Substring(2, 1) = "1" Then
            Me.chkTorque.Checked = False
        Else
            Me.chkTorque.Checked = True
        End If

        If Me.BitSet(barrHexByte2(0)).Substring(3, 1) = "1" Then
            Me.optHomeExt.Checked = True
        Else
            Me.optHomeRet.Checked = True
        End If

        If Me.BitSet(barrHexByte2(0)).Substring(6, 1) = "1" Then
            ' Unlike the other flags, this one sets the check on a menu item.
            Me.mnuDuplex.Checked = True
        Else
            Me.mnuDuplex.Checked = False
        End If

        If Me.BitSet(barrHexByte2(0)).Substring(7, 1) = "1" Then
            Me.opt4maExt.Checked = True
        Else
            Me.opt4maRet.Checked = True
        End If

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(42, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(43, 1))
        ' Positions 40 and 41 are skipped here and read after the fault-output bytes.
        Me.hsbCutoffLT.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(44, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(45, 1))
        Me.hsbCutoffUT.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(46, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(47, 1))
        Me.hsbPositionEmg.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(48, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(49, 1))
        Me.hsbPwrOnDelay.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(50, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(51, 1))
        Me.hsbFaultDelay.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(52, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(53, 1))
        Me.hsbFollowError.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
        ' FaultUncheck runs before the fault-output blocks below. Those blocks only ever set check
        ' boxes to True and never clear them.
        FaultUncheck()


        ' Positions 54 and 55 carry fault outputs for groups 1 to 4. The low byte at 55 holds
        ' groups 1 and 2, and the high byte at 54 holds groups 3 and 4. Character 0 and character
        ' 4 of each BitSet string are not tested.
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(54, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(55, 1))

        ' Within each byte, characters 7, 6 and 5 map to outputs 3, 2 and 1 of one group, and
        ' characters 3, 2 and 1 map to outputs 3, 2 and 1 of the next group.
        If Me.BitSet(barrHexByte2(0)).Substring(7, 1) = "1" Then
            Me.chkFltOutput13.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(6, 1) = "1" Then
            Me.chkFltOutput12.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(5, 1) = "1" Then
            Me.chkFltOutput11.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(3, 1) = "1" Then
            Me.chkFltOutput23.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(2, 1) = "1" Then
            Me.chkFltOutput22.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(1, 1) = "1" Then
            Me.chkFltOutput21.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(7, 1) = "1" Then
            Me.chkFltOutput33.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(6, 1) = "1" Then
            Me.chkFltOutput32.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(5, 1) = "1" Then
            Me.chkFltOutput31.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(3, 1) = "1" Then
            Me.chkFltOutput43.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(2, 1) = "1" Then
            Me.chkFltOutput42.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(1, 1) = "1" Then
            Me.chkFltOutput41.Checked = True
        End If

        ' Positions 56 and 57 follow the same layout for groups 5 to 8. The low byte at 57 holds
        ' groups 5 and 6, and the high byte at 56 holds groups 7 and 8.
        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(56, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(57, 1))

        If Me.BitSet(barrHexByte2(0)).Substring(7, 1) = "1" Then
            Me.chkFltOutput53.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(6, 1) = "1" Then
            Me.chkFltOutput52.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(5, 1) = "1" Then
            Me.chkFltOutput51.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(3, 1) = "1" Then
            Me.chkFltOutput63.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(2, 1) = "1" Then
            Me.chkFltOutput62.Checked = True
        End If
        If Me.BitSet(barrHexByte2(0)).Substring(1, 1) = "1" Then
            Me.chkFltOutput61.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(7, 1) = "1" Then
            Me.chkFltOutput73.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(6, 1) = "1" Then
            Me.chkFltOutput72.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(5, 1) = "1" Then
            Me.chkFltOutput71.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(3, 1) = "1" Then
            Me.chkFltOutput83.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(2, 1) = "1" Then
            Me.chkFltOutput82.Checked = True
        End If
        If Me.BitSet(barrHexByte1(0)).Substring(1, 1) = "1" Then
            Me.chkFltOutput81.Checked = True
        End If

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(40, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(41, 1))
        ' A stored value of zero leaves hsbPositionSer at its current value. Any other value is
        ' written, so zero can never be loaded into this slider from the record.
        If barrHexByte1(0) * 256 + barrHexByte2(0) <> 0 Then
            Me.hsbPositionSer.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
        End If

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(60, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(61, 1))
        Me.hsbAccel.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(62, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(63, 1))
        ' lngHex is reused here as the whole-number part of the stroke.
        lngHex = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(64, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(65, 1))

        ' Positions 62–63 give the whole part and positions 64–65 give thousandths. For example, 2
        ' and 500 give 2 + 500/1000 = 2.5. The VB "/" operator divides in floating point before
        ' CSng is applied.
        sngDistance = CSng(lngHex + (barrHexByte1(0) * 256 + barrHexByte2(0)) / 1000)
        ' The "00.000" format shows 2.5 as "02.500".
        Me.txtStroke.Text = Format(sngDistance, "00.000")

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(66, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(67, 1))
        ' The value is in thousandths. For example, 1250 becomes 1.25, which the "0.000" format
        ' shows as "1.250".
        sngLead = CSng(barrHexByte1(0) * 256 + barrHexByte2(0)) / 1000
        Me.txtLead.Text = Format(sngLead, "0.000")

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(68, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(69, 1))
        ' Only the byte at position 69 is used, doubled. For example, 4 sets nudMPoles to 8, so an
        ' odd value can never be loaded from the record.
        Me.nudMPoles.Value = barrHexByte2(0) * 2

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(70, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(71, 1))
        ' The last two pairs, 70–71 and 72–73, are the final characters that the length check at
        ' the top guarantees exist.
        Me.hsbPositionRet.Value = barrHexByte1(0) * 256 + barrHexByte2(0)

        barrHexByte1 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(72, 1))
        barrHexByte2 = System.Text.Encoding.GetEncoding(gstrEncoding).GetBytes(strHexData2.Substring(73, 1))
        Me.hsbPositionExt.Value = barrHexByte1(0) * 256 + barrHexByte2(0)
    End Sub

End Class
