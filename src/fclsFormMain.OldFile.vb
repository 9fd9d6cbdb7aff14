' Loads an older .sv2 settings file, picked in the open dialog, into the main form's controls. The
' method reads comma-delimited fields in this order: 33 parameter fields, then version, stroke and
' lead fields, then comment text until the end of the file. Each parameter's value starts at
' character 10 of its field. Values are rescaled, hex-decoded or split into flag bits before they
' set scrollbars, options and checkboxes, and any exception is rethrown to the caller.
' ChangeIndicator marks the display as modified, and PCodeLoad fills the parallel parameter-code
' and field-length arrays.
Option Compare Text
Option Explicit On
Imports System.IO.Ports

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region " FOR LOADING AN OLD VERSION OF .SV2 FILE "
    ''' <summary>
    ''' Needs dlgOpenFile.FileName to be set already and file number 1 to be free. A field shorter
    ''' than a Substring offset, or a scrollbar value outside its range, raises an exception that
    ''' goes to the Catch.
    ''' </summary>
    Sub OldFile()
        ' Sized 0 to 33 so that field numbers match indexes 1 to 33; index 0 is never filled.
        Dim strFileSV2(33) As String
        Dim strTemp As String
        Dim strBitEval As String
        Dim Idx As Byte
        Dim sngTemp As Single
        Dim intTemp As Integer
        Dim strComment As String = ""
        Dim strStroke As String = ""
        Dim strVer As String = ""
        Dim strLead As String = ""
        Dim Getdata As String = ""
        Dim bytFlags As Byte
        Dim FltByte_Hi As Byte
        Dim FltByte_Lo As Byte
        '-----------------------------------------------(variables defined)

        Try
            '------------------------------------------------------------ (open file from dialog box)
            FileOpen(1, dlgOpenFile.FileName, OpenMode.Input, OpenAccess.Read)

            For Idx = 1 To 33
                Input(1, strFileSV2(Idx))
            Next Idx

            ' These three fields must follow the 33 parameter fields exactly, because Input reads
            ' strictly in sequence.
            Input(1, strVer)
            Input(1, strStroke)
            Input(1, strLead)

            ' Input splits on commas, so a comma inside the comment text turns into a line break
            ' in the rebuilt comment.
            Do While Not EOF(1)
                Input(1, Getdata)
                strComment = strComment & Getdata & vbCrLf
            Loop

            FileClose(1)

            ' Fixed offsets: the stroke is six characters from position 10, and the lead is five
            ' characters from position 11.
            txtStroke.Text = strStroke.Substring(10, 6)
            txtLead.Text = strLead.Substring(11, 5)

            lblVersion.Text = strVer.Substring(10, 1)

            txtComments.Text = strComment
            ' PerformClick also runs the option's Click handler, not just its checked state.
            optVersionR.Checked = True
            optVersionR.PerformClick()


            ' A two-digit 0 to 99 value is mapped onto 0 to 2047. For example, "50" gives
            ' 2047*50/99 = 1033.8, which rounds to 1034 when assigned to Value.
            sngTemp = Val(strFileSV2(2).Substring(10, 2))
            hsbSpdExt.Value = 2047 * sngTemp / 99


            intTemp = Val(strFileSV2(3).Substring(10, 2))
            ' Here 0 to 99 maps onto 0 to 255. For example, 40 gives 255*40/99 = 103.03, which
            ' becomes 103.
            hsbGainScale.Value = 255 * intTemp / 99


            sngTemp = Val(strFileSV2(4).Substring(10, 2))
            hsbCurrentPeak.Value = 2047 * sngTemp / 99

            ' The whole rest of the field from position 10 is used unscaled, so its width can
            ' vary.
            intTemp = Val(strFileSV2(5).Substring(10, strFileSV2(5).Length - 10))
            hsbGainProp.Value = intTemp

            intTemp = Val(strFileSV2(6).Substring(10, strFileSV2(6).Length - 10))
            hsbGainIntg.Value = intTemp

            intTemp = Val(strFileSV2(7).Substring(10, strFileSV2(7).Length - 10))
            hsbGainDerv.Value = intTemp

            sngTemp = Val(strFileSV2(8).Substring(10, 2))
            hsbSpdHome.Value = 2047 * sngTemp / 99


            sngTemp = Val(strFileSV2(9).Substring(10, 2))
            hsbCurrentHome.Value = 2047 * sngTemp / 99

            ' A failure-mode code outside 00 to 03 leaves all four options unchanged.
            Select Case strFileSV2(10).Substring(10, 2)

                Case "00"
                    optFailExt.Checked = True

                Case "01"
                    optFailRet.Checked = True

                Case "02"
                    optFailHold.Checked = True

                Case "03"
                    optFailDisengage.Checked = True

            End Select

            strTemp = strFileSV2(11).Substring(10, 3)
            ' A three-digit value scaled by 5.1. For example, "050" gives 255.
            hsbOffset.Value = Val(strTemp) * 5.1


            intTemp = Val(strFileSV2(12).Substring(10, 2))
            hsbDeadband.Value = 255 * intTemp / 99


            sngTemp = Val(strFileSV2(13).Substring(10, 2))
            hsbSpdMoveLOR.Value = 2047 * sngTemp / 99


            sngTemp = Val(strFileSV2(14).Substring(10, 2))
            hsbSpdRet.Value = 2047 * sngTemp / 99


            ' The value is multiplied by 5 and capped at 1000. For example, "0250" gives 1250,
            ' which is clamped to 1000.
            intTemp = Val(strFileSV2(15).Substring(10, 4))
            intTemp = intTemp * 5
            If intTemp > 1000 Then intTemp = 1000
            hsbAccel.Value = intTemp


            ' The hex flag byte is decoded, and each character position 0 to 7 of the string
            ' BitSet returns is then tested for "1".
            bytFlags = Val("&H" & strFileSV2(16).Substring(10, 2))
            strBitEval = BitSet(bytFlags)

            If (strBitEval.Substring(6, 1)) = "1" Then
                mnuDuplex.Checked = True
            Else
                mnuDuplex.Checked = False
            End If

            If (strBitEval.Substring(7, 1)) = "1" Then
                opt4maExt.Checked = True
            Else
                opt4maRet.Checked = True
            End If


            ' Position 1 picks the follow mode. This must happen before field 20 is read, because
            ' that field checks optFollow420.
            If (strBitEval.Substring(1, 1)) = "1" Then
                optFollow10v.Checked = True
                optFollow10v.PerformClick()
            Else
                optFollow420.Checked = True
                optFollow420.PerformClick()
            End If


            If (strBitEval.Substring(3, 1)) = "1" Then
                optHomeExt.Checked = True
            Else
                optHomeRet.Checked = True
            End If

            ' Position 0 takes priority over the two-character code at positions 4 and 5. Code
            ' "11" selects no home option.
            If (strBitEval.Substring(0, 1)) = "1" Then
                optHomeStallLimit.Checked = True
            Else
                Select Case strBitEval.Substring(4, 2)
                    Case "00"
                        optHomeLimit.Checked = True
                    Case "01"
                        optHomeStall.Checked = True
                    Case "10"
                        optHomeLVDT.Checked = True
                End Select
            End If

            ' The sense is inverted: a set bit clears the torque checkbox.
            If (strBitEval.Substring(2, 1)) = "1" Then
                chkTorque.Checked = False
            Else
                chkTorque.Checked = True
            End If


            sngTemp = Val(strFileSV2(17).Substring(10, 2))
            hsbCurrentSeat.Value = 2047 * sngTemp / 99


            strTemp = strFileSV2(18).Substring(10, 4)
            ' Four hex digits. For example, "03FF" gives 1023.
            intTemp = Val("&H" & strTemp)
            hsbCutoffLT.Value = intTemp


            strTemp = strFileSV2(19).Substring(10, 4)
            intTemp = Val("&H" & strTemp)
            hsbCutoffUT.Value = intTemp


            strTemp = strFileSV2(20).Substring(10, 4)
            ' Unlike its neighbours, this field is read as decimal. In 4-20 follow mode, a zero is
            ' replaced by 818.
            If (optFollow420.Checked) And Val(strTemp) = 0 Then
                hsbPositionSer.Value = 818
            Else
                hsbPositionSer.Value = Val(strTemp)
            End If


            strTemp = strFileSV2(21).Substring(10, 4)
            hsbPositionRet.Value = Val("&H" & strTemp)

            strTemp = strFileSV2(22).Substring(10, 4)
            hsbPositionExt.Value = Val("&H" & strTemp)


            ' Codes 0 and 8 give 8 poles, and 1 and 9 give 6 poles; 8 and 9 also set chkResZero.
            ' Any other character leaves both controls unchanged.
            Select Case strFileSV2(25).Substring(10, 1)

                Case "0"
                    nudMPoles.Value = 8
                    chkResZero.Checked = False

                Case "1"
                    nudMPoles.Value = 6
                    chkResZero.Checked = False

                Case "8"
                    nudMPoles.Value = 8
                    chkResZero.Checked = True

                Case "9"
                    nudMPoles.Value = 6
                    chkResZero.Checked = True

            End Select


            strTemp = strFileSV2(26).Substring(10, 4)
            hsbOffsetHome.Value = Val("&H" & strTemp)


            strTemp = strFileSV2(27).Substring(10, 4)
            hsbPositionEmg.Value = Val("&H" & strTemp)


            ' Only two hex digits here, so the delay is at most 255.
            intTemp = Val("&H" & strFileSV2(28).Substring(10, 2))
            hsbPwrOnDelay.Value = intTemp


            '----------------------------------------(RESET fault checkbox unchecked)
            FaultUncheck()

            ' The boxes are cleared first, so afterwards only set bits check a box. Each
            ' four-hex-digit field splits into a high byte (characters 10 and 11) and a low byte
            ' (characters 12 and 13).
            FltByte_Hi = Val("&H" & strFileSV2(30).Substring(10, 2))
            FltByte_Lo = Val("&H" & strFileSV2(30).Substring(12, 2))


            ' Each byte drives two outputs with three boxes each. Positions 7 to 5 serve one
            ' output and 3 to 1 the other, while positions 0 and 4 are not tested.
            strBitEval = BitSet(FltByte_Lo)
            If strBitEval.Substring(7, 1) = "1" Then chkFltOutput13.Checked = True
            If strBitEval.Substring(6, 1) = "1" Then chkFltOutput12.Checked = True
            If strBitEval.Substring(5, 1) = "1" Then chkFltOutput11.Checked = True
            If strBitEval.Substring(3, 1) = "1" Then chkFltOutput23.Checked = True
            If strBitEval.Substring(2, 1) = "1" Then chkFltOutput22.Checked = True
            If strBitEval.Substring(1, 1) = "1" Then chkFltOutput21.Checked = True


            strBitEval = BitSet(FltByte_Hi)
            If strBitEval.Substring(7, 1) = "1" Then chkFltOutput33.Checked = True
            If strBitEval.Substring(6, 1) = "1" Then chkFltOutput32.Checked = True
            If strBitEval.Substring(5, 1) = "1" Then chkFltOutput31.Checked = True
            If strBitEval.Substring(3, 1) = "1" Then chkFltOutput43.Checked = True
            If strBitEval.Substring(2, 1) = "1" Then chkFltOutput42.Checked = True
            If strBitEval.Substring(1, 1) = "1" Then chkFltOutput41.Checked = True


            FltByte_Hi = Val("&H" & strFileSV2(31).Substring(10, 2))
            FltByte_Lo = Val("&H" & strFileSV2(31).Substring(12, 2))


            strBitEval = BitSet(FltByte_Lo)
            If strBitEval.Substring(7, 1) = "1" Then chkFltOutput53.Checked = True
            If strBitEval.Substring(6, 1) = "1" Then chkFltOutput52.Checked = True
            If strBitEval.Substring(5, 1) = "1" Then chkFltOutput51.Checked = True
            If strBitEval.Substring(3, 1) = "1" Then chkFltOutput63.Checked = True
            If strBitEval.Substring(2, 1) = "1" Then chkFltOutput62.Checked = True
            If strBitEval.Substring(1, 1) = "1" Then chkFltOutput61.Checked = True


            strBitEval = BitSet(FltByte_Hi)
            If strBitEval.Substring(7, 1) = "1" Then chkFltOutput73.Checked = True
            If strBitEval.Substring(6, 1) = "1" Then chkFltOutput72.Checked = True
            If strBitEval.Substring(5, 1) = "1" Then chkFltOutput71.Checked = True
            If strBitEval.Substring(3, 1) = "1" Then chkFltOutput83.Checked = True
            If strBitEval.Substring(2, 1) = "1" Then chkFltOutput82.Checked = True
            If strBitEval.Substring(1, 1) = "1" Then chkFltOutput81.Checked = True


            '----------------------------------------(Follow error value)
            strTemp = strFileSV2(32).Substring(10, 4)
            hsbFollowError.Value = Val("&H" & strTemp)


            '----------------------------------------(Fault delay value)
            strTemp = strFileSV2(33).Substring(10, 4)
            ' Hex value divided by 10.92, then multiplied by 4.094. For example, "0444" is 1092,
            ' which gives 100*4.094 = 409.4, so the value is 409.
            hsbFaultDelay.Value = (Val("&H" & strTemp) / 10.92) * 4.094


            ' Runs only after every control has its loaded value.
            Call ResetColor()

        Catch eFile As Exception
            ' Passed on to mnuOpen, whose Catch shows it, so that no success is reported.
            Throw
        End Try

    End Sub
#End Region

#Region " CHANGE INDICATOR: SETS INDICATORS TO 'MODIFIED' (FOR LOADED FILE ONLY) "
    ''' <summary>
    ''' Does nothing unless gblnNeeded is set. When it is set, it clears gblnSaved and shows the
    ''' yellow modified status in both labels.
    ''' </summary>
    Sub ChangeIndicator()

        If gblnNeeded Then
            gblnSaved = False
            lblMainStatus.Text = " Displaying modified values."
            With lblFileStatus
                .Text = "(modified values)"
                .ForeColor = Color.Yellow
            End With

        End If

    End Sub
#End Region

#Region " PARAMETER CODE TABLE "
    '   PRE      : None
    '   POST     : Propagates global string variable "gstrPar with PCode abbreviations
    '           : Gets the byte Length Array "gbytParLen" for use in data Field routine
    '    RETURN   : None

    Sub PCodeLoad()


        ' ReDim without Preserve throws away earlier contents. Both arrays get indexes 0 to 32,
        ' and only 1 to 32 are filled.
        ReDim gstrPar(32)
        ReDim gbytParLen(32)


        ' Each code and its length share an index, so the two arrays must be edited together to
        ' stay aligned. Lengths range from 4 to 8.
        gstrPar(1) = "RC" : gbytParLen(1) = 7
        gstrPar(2) = "MV" : gbytParLen(2) = 5
        gstrPar(3) = "LG" : gbytParLen(3) = 5
        gstrPar(4) = "CL" : gbytParLen(4) = 5
        gstrPar(5) = "HV" : gbytParLen(5) = 5
        gstrPar(6) = "HC" : gbytParLen(6) = 5
        gstrPar(7) = "RF" : gbytParLen(7) = 5
        gstrPar(8) = "OF" : gbytParLen(8) = 6
        gstrPar(9) = "DB" : gbytParLen(9) = 5
        gstrPar(10) = "VL" : gbytParLen(10) = 5
        gstrPar(11) = "MR" : gbytParLen(11) = 5
        gstrPar(12) = "AC" : gbytParLen(12) = 7
        gstrPar(13) = "NP" : gbytParLen(13) = 4
        gstrPar(14) = "SC" : gbytParLen(14) = 5
        gstrPar(15) = "TS" : gbytParLen(15) = 8
        gstrPar(16) = "TL" : gbytParLen(16) = 7
        gstrPar(17) = "MD" : gbytParLen(17) = 4
        gstrPar(18) = "O1" : gbytParLen(18) = 5
        gstrPar(19) = "O2" : gbytParLen(19) = 5
        gstrPar(20) = "HO" : gbytParLen(20) = 6
        gstrPar(21) = "DY" : gbytParLen(21) = 4
        gstrPar(22) = "PG" : gbytParLen(22) = 5
        gstrPar(23) = "IG" : gbytParLen(23) = 5
        gstrPar(24) = "DG" : gbytParLen(24) = 5
        gstrPar(25) = "DP" : gbytParLen(25) = 5
        gstrPar(26) = "LC" : gbytParLen(26) = 5
        gstrPar(27) = "UC" : gbytParLen(27) = 5
        gstrPar(28) = "FE" : gbytParLen(28) = 5
        gstrPar(29) = "FT" : gbytParLen(29) = 5
        gstrPar(30) = "SL" : gbytParLen(30) = 5
        gstrPar(31) = "SH" : gbytParLen(31) = 5
        gstrPar(32) = "SS" : gbytParLen(32) = 7

    End Sub
#End Region

End Class
