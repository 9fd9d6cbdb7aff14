' Handles the main form's report printing, several settings controls, the Mode menu and incoming
' serial replies, mostly by reading control state and setting shared g-prefixed flags that other
' code reads. Printing runs as two PrintPage calls: a static page counter picks the settings page
' first, then the fault-count and comments page, and resets itself after the second. Serial data
' arrives on the port's event thread, is stored in gstrRxd and checked against its trailing CRC,
' and the result is published through gblnOkCRC and gblnWaiting. Option Compare Text makes the
' string comparisons in this file case-insensitive, including the model, ID and CRC checks.
Option Compare Text
Imports System.Math
Imports System.Threading

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one page of the settings report per call. Each call first turns the current control
    ''' states into readable text in strReport, then lays page 1 or page 2 out as a single
    ''' multi-line string drawn with one DrawString call.
    ''' </summary>
    Private Sub docPrinter_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docPrinter.PrintPage

        ' A fixed-pitch font keeps the values after the padded labels lined up in one column.
        Const mc_cstrFONT_NAME As String = "Courier New"
        Const mc_lFONT_SIZE As Long = 10
        ' The font is created on every call and disposed at the end of the handler.
        Dim fntPrintFont As New Font(mc_cstrFONT_NAME, mc_lFONT_SIZE, FontStyle.Regular)

        Dim strPrintItem As String
        ' Indices 0 to 17 give 18 entries: 0 is the model, 1 the poles, 2 to 9 option texts, and
        ' 10 to 17 the fault output rows. An entry left unset stays Nothing, which & concatenation
        ' treats as an empty string, so that report line prints with a blank value.
        Dim strReport(17) As String
        Dim strLine As String

        ' Static keeps the page number between PrintPage calls: 1 on the first call of a job, 2 on
        ' the call raised by HasMorePages, then reset to 1 for the next job.
        Static s_lPage As Long = 1

        strPrintItem = ""
        strLine = ControlChars.NewLine

        ' Any model code not listed leaves strReport(0) Nothing and the model line blank; under
        ' Option Compare Text "8V" matches "8v".
        Select Case gstrModel
            Case "8"
                strReport(0) = "SV2008-S-S"
            Case "8v"
                strReport(0) = "SV2008-10v"
            Case "15"
                strReport(0) = "SV2015-S-S"
            Case "15v"
                strReport(0) = "SV2015-10v"
            Case "35"
                strReport(0) = "SV2035-S-S"
            Case "20"
                strReport(0) = "SV4020-S-S"
            Case "50"
                strReport(0) = "SV4050-S-S"
            Case "75"
                strReport(0) = "SV4075-S-S"
        End Select

        strReport(1) = nudMPoles.Value.ToString

        ' Duplex is read from the menu item's check mark rather than from a control on the form.
        If mnuDuplex.Checked Then
            strReport(2) = "Enabled"
        Else
            strReport(2) = "Disabled"
        End If

        ' Select Case True takes the first option button that is checked; if none is, the entry
        ' stays blank.
        Select Case True
            Case optHomeRet.Checked
                strReport(3) = "Retract"
            Case optHomeExt.Checked
                strReport(3) = "Extend"
        End Select

        ' The mapping is inverted: a checked box reports Disabled. optUseLVDT_Click checks and
        ' locks this box, so after that click this line reads Disabled unless other code changes
        ' the box.
        If chkResZero.Checked Then
            strReport(4) = "Disabled"
        Else
            strReport(4) = "Enabled"
        End If

        Select Case True
            Case optHomeStall.Checked
                strReport(5) = "Home to stall"
            Case optHomeLimit.Checked
                strReport(5) = "Home to limit switch"
            Case optHomeStallLimit.Checked
                strReport(5) = "Home to stall w/limit switch"
            Case optHomeLVDT.Checked
                strReport(5) = "Home using LVDT feedback"
        End Select

        Select Case True
            Case opt4maRet.Checked
                strReport(6) = "Retract"
            Case opt4maExt.Checked
                strReport(6) = "Extend"
        End Select

        ' The source text is the checked option button's own caption.
        Select Case True
            Case optFollow420.Checked
                strReport(7) = optFollow420.Text
            Case optFollow10v.Checked
                strReport(7) = optFollow10v.Text
        End Select
        ' A disabled 4-20 option overrides whichever source was chosen above with the text direct
        ' serial.
        If Not optFollow420.Enabled Then
            strReport(7) = "direct serial"
        End If

        Select Case True
            Case optFailRet.Checked
                strReport(8) = "Full retract"
            Case optFailExt.Checked
                strReport(8) = "Full extend"
            Case optFailHold.Checked
                strReport(8) = "Hold position"
            Case optFailDisengage.Checked
                strReport(8) = "Disengage"
        End Select

        If chkTorque.Checked Then
            strReport(9) = "go to torque mode w/warning"
        Else
            strReport(9) = "warning only"
        End If

        ' Each fault row (strReport 10 to 17) is built from its three checkboxes in order, so all
        ' three checked gives "Fault relay, TB2-5, TB2-4", only the first gives "Fault relay, ",
        ' and none leaves the row blank.
        If chkFltOutput11.Checked = True Then
            strReport(10) = "Fault relay, "
        End If
        If chkFltOutput12.Checked = True Then
            strReport(10) = strReport(10) & "TB2-5, "
        End If
        If chkFltOutput13.Checked = True Then
            strReport(10) = strReport(10) & "TB2-4"
        End If
        If chkFltOutput21.Checked = True Then
            strReport(11) = "Fault relay, "
        End If
        If chkFltOutput22.Checked = True Then
            strReport(11) = strReport(11) & "TB2-5, "
        End If
        If chkFltOutput23.Checked = True Then
            strReport(11) = strReport(11) & "TB2-4"
        End If
        If chkFltOutput31.Checked = True Then
            strReport(12) = "Fault relay, "
        End If
        If chkFltOutput32.Checked = True Then
            strReport(12) = strReport(12) & "TB2-5, "
        End If
        If chkFltOutput33.Checked = True Then
            strReport(12) = strReport(12) & "TB2-4"
        End If
        If chkFltOutput41.Checked = True Then
            strReport(13) = "Fault relay, "
        End If
        If chkFltOutput42.Checked = True Then
            strReport(13) = strReport(13) & "TB2-5, "
        End If
        If chkFltOutput43.Checked = True Then
            strReport(13) = strReport(13) & "TB2-4"
        End If
        If chkFltOutput51.Checked = True Then
            strReport(14) = "Fault relay, "
        End If
        If chkFltOutput52.Checked = True Then
            strReport(14) = strReport(14) & "TB2-5, "
        End If
        If chkFltOutput53.Checked = True Then
            strReport(14) = strReport(14) & "TB2-4"
        End If
        If chkFltOutput61.Checked = True Then
            strReport(15) = "Fault relay, "
        End If
        If chkFltOutput62.Checked = True Then
            strReport(15) = strReport(15) & "TB2-5, "
        End If
        If chkFltOutput63.Checked = True Then
            strReport(15) = strReport(15) & "TB2-4"
        End If
        If chkFltOutput71.Checked = True Then
            strReport(16) = "Fault relay, "
        End If
        If chkFltOutput72.Checked = True Then
            strReport(16) = strReport(16) & "TB2-5, "
        End If
        If chkFltOutput73.Checked = True Then
            strReport(16) = strReport(16) & "TB2-4"
        End If
        If chkFltOutput81.Checked = True Then
            strReport(17) = "Fault relay, "
        End If
        If chkFltOutput82.Checked = True Then
            strReport(17) = strReport(17) & "TB2-5, "
        End If
        If chkFltOutput83.Checked = True Then
            strReport(17) = strReport(17) & "TB2-4"
        End If

        ' Only values 1 and 2 draw anything; the fault-output rows built above appear on page 1,
        ' the counts and comments on page 2.
        Select Case s_lPage
            Case 1
                strPrintItem = "<- Unit information ->" & strLine
                strPrintItem = strPrintItem & " Model number          : " & strReport(0) & strLine
                strPrintItem = strPrintItem & " Firmware version      : " & lblVersion.Text & strLine
                strPrintItem = strPrintItem & " Unit ID number        : " & txtIDNumber.Text & strLine
                strPrintItem = strPrintItem & " Valve stroke(in)      : " & txtStroke.Text & strLine
                strPrintItem = strPrintItem & " Screw lead            : " & txtLead.Text & strLine
                strPrintItem = strPrintItem & " Motor poles           : " & strReport(1) & strLine
                strPrintItem = strPrintItem & " Duplex operation      : " & strReport(2) & strLine
                strPrintItem = strPrintItem & strLine
                strPrintItem = strPrintItem & "<- Tuning Setup ->" & strLine
                strPrintItem = strPrintItem & " Extend speed(in/sec)  : " & lblSpdExt.Text & strLine
                strPrintItem = strPrintItem & " Retract speed(in/sec) : " & lblSpdRet.Text & strLine
                strPrintItem = strPrintItem & " Motor current(amp)    : " & lblCurrentPeak.Text & strLine
                strPrintItem = strPrintItem & " Accel rate(sec)       : " & lblAccel.Text & strLine
                strPrintItem = strPrintItem & " Power on delay(sec)   : " & lblPwrOnDelay.Text & strLine
                strPrintItem = strPrintItem & " Prop. gain(%)         : " & lblGainProp.Text & strLine
                strPrintItem = strPrintItem & " Intg. gain(%)         : " & lblGainIntg.Text & strLine
                strPrintItem = strPrintItem & " Derv. gain(%)         : " & lblGainDerv.Text & strLine
                strPrintItem = strPrintItem & " Gain scaling(%)       : " & lblGainScale.Text & strLine
                strPrintItem = strPrintItem & " Deadband((+/-)%)      : " & lblDeadband.Text & strLine
                strPrintItem = strPrintItem & " Offset((+/-)%)        : " & lblOffset.Text & strLine
                strPrintItem = strPrintItem & strLine
                strPrintItem = strPrintItem & "<- Home Setup ->" & strLine
                strPrintItem = strPrintItem & " Home direction        : " & strReport(3) & strLine
                strPrintItem = strPrintItem & " Home offset(in)       : " & lblOffsetHome.Text & strLine
                strPrintItem = strPrintItem & " Use resolver 0 offset : " & strReport(4) & strLine
                strPrintItem = strPrintItem & " Home mode             : " & strReport(5) & strLine
                strPrintItem = strPrintItem & " Home current(amp)     : " & lblCurrentHome.Text & strLine
                strPrintItem = strPrintItem & " Home speed(in/sec)    : " & lblSpdHome.Text & strLine
                strPrintItem = strPrintItem & " LVDT retract position : " & lblPositionRet.Text & strLine
                strPrintItem = strPrintItem & " LVDT extend position  : " & lblPositionExt.Text & strLine
                strPrintItem = strPrintItem & strLine
                strPrintItem = strPrintItem & "<- Command Setup ->" & strLine
                strPrintItem = strPrintItem & " Command direction     : " & strReport(6) & strLine
                strPrintItem = strPrintItem & " Command source        :" & strReport(7) & strLine
                strPrintItem = strPrintItem & " LOC fail position     : " & strReport(8) & strLine
                strPrintItem = strPrintItem & " LOC move speed(in/sec): " & lblSpdMoveLOR.Text & strLine
                strPrintItem = strPrintItem & " Emergency position(in): " & lblPositionEmg.Text & strLine
                strPrintItem = strPrintItem & " Upper travel cutoff   : " & lblCutoffUT.Text & strLine
                strPrintItem = strPrintItem & " Lower travel cutoff   : " & lblCutoffLT.Text & strLine
                strPrintItem = strPrintItem & " Seating current       : " & lblCurrentSeat.Text & strLine
                strPrintItem = strPrintItem & " Travel cutoff exceeded: " & strReport(9) & strLine
                strPrintItem = strPrintItem & strLine
                strPrintItem = strPrintItem & "<- Fault Setup ->" & strLine
                strPrintItem = strPrintItem & " Following error(%)    : " & lblFollowError.Text & strLine
                strPrintItem = strPrintItem & " Fault delay(sec)      : " & lblFaultDelay.Text & strLine
                strPrintItem = strPrintItem & strLine
                strPrintItem = strPrintItem & "< Fault Output Assignment >" & strLine
                strPrintItem = strPrintItem & " Overload after 1 sec  : " & strReport(10) & strLine
                strPrintItem = strPrintItem & " Watchdog timer        : " & strReport(11) & strLine
                strPrintItem = strPrintItem & " Upper travel cutoff   : " & strReport(12) & strLine
                strPrintItem = strPrintItem & " Lower travel cutoff   : " & strReport(13) & strLine
                strPrintItem = strPrintItem & " Following error       : " & strReport(14) & strLine
                strPrintItem = strPrintItem & " Heatsink overtemp.    : " & strReport(15) & strLine
                strPrintItem = strPrintItem & " Loss of LVDT feedback : " & strReport(16) & strLine
                strPrintItem = strPrintItem & " Loss of reference     : " & strReport(17) & strLine

                'Print information...
                e.Graphics.DrawString(strPrintItem, fntPrintFont, Brushes.Black, 20, 30)
                ' Setting HasMorePages makes the print document raise PrintPage again, and the
                ' incremented counter sends that call to page 2.
                e.HasMorePages = True
                s_lPage = s_lPage + 1


            ' Page 2 reads lstFaultOc items 0 to 8 by index, so the list must hold at least nine
            ' items or the indexer throws ArgumentOutOfRangeException.
            Case 2
                strPrintItem = strPrintItem & "< Fault Occurence Count >" & strLine
                strPrintItem = strPrintItem & " Last count reset      : " & lblDate.Text & " " & lblTime.Text & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(0).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(1).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(2).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(3).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(4).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(5).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(6).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(7).ToString & strLine
                strPrintItem = strPrintItem & " " & Me.lstFaultOc.Items(8).ToString & strLine
                strPrintItem = strPrintItem & strLine
                strPrintItem = strPrintItem & "Comments:" & strLine
                strPrintItem = strPrintItem & Me.txtComments.Text & strLine

                'Print information...
                e.Graphics.DrawString(strPrintItem, fntPrintFont, Brushes.Black, 20, 50)
                ' Ending the job here and resetting the counter lets the next print start again at
                ' page 1.
                e.HasMorePages = False
                s_lPage = 1

        End Select
        fntPrintFont.Dispose()
    End Sub

    ''' <summary>
    ''' Marks the LVDT choice yellow and the four home-mode buttons silver, and ties the resolver
    ''' zero offset to it by checking and locking chkResZero.
    ''' </summary>
    Private Sub optUseLVDT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optUseLVDT.Click

        ChangeIndicator()

        optUseLVDT.BackColor = Color.Yellow
        optHomeStallLimit.BackColor = Color.Silver
        optHomeLimit.BackColor = Color.Silver
        optHomeStall.BackColor = Color.Silver
        optHomeLVDT.BackColor = Color.Silver

        With Me.chkResZero
            .Checked = True
            .Enabled = False
            .BackColor = Color.Silver
        End With

    End Sub

    ''' <summary>
    ''' Normalises the screw lead to three decimals, then recalculates the dependent speed limits
    ''' and the colour state.
    ''' </summary>
    Private Sub txtLead_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLead.LostFocus
        'Make sure the value is formatted to appropriate decimal places
        Dim lCtr As Byte
        Dim strLead As String = ""
        Dim sngValue As Single

        'Format entered value so that it is a valid number
        FormatNumber(Me.txtLead.Text, strLead)
        ' Val reads only the leading numeric part of strLead and gives 0 for empty or non-numeric
        ' text, so 0.2 becomes "0.200", 1.23456 rounds to "1.235", and "abc" becomes "0.000".
        sngValue = Val(strLead)
        Me.txtLead.Text = sngValue.ToString("0.000")

        'Recalc the high speed limits when value is changed.
        For lCtr = 1 To 4
            ' AllSpeedHsb is called once for each index 1 to 4, after the new lead has been
            ' written back to the text box.
            AllSpeedHsb(lCtr)
        Next

        ' ResetColor runs with gblnReset cleared, and the flag is set again right after it
        ' returns.
        gblnReset = False
        ResetColor()
        gblnReset = True
    End Sub

#Region "Serial Port Incoming Data Handler"

    ''' <summary>
    ''' Runs on the serial port's event thread, not the UI thread, and passes its results on through
    ''' gstrRxd and the shared flags rather than through controls.
    ''' </summary>
    Private Sub srlPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles srlPort.DataReceived

        Dim byteLength As Byte
        Dim crcValue As String
        Dim checkString As String
        Dim strCalcCRC As String = ""

        If srlPort.IsOpen = False Then Exit Sub

        ' An end-of-file event carries no reply, so it is ignored.
        If e.EventType = System.IO.Ports.SerialData.Eof Then
            Exit Sub
        End If
        'If All characters are not available, wait for the next DataReceived event
        If (Me.srlPort.BytesToRead < Me.srlPort.ReceivedBytesThreshold) Then
            ' A reply counts as complete once the buffered count reaches ReceivedBytesThreshold.
            ' Fewer bytes wait for a later event.
            Exit Sub
        End If

        ' ReadExisting takes everything buffered, and the split below treats the last two
        ' characters of that read as the CRC, so the whole reply has to be in this one read.
        gstrRxd = srlPort.ReadExisting()

        ' Unless version S or a monitor read is active, received data only raises gblnReceived,
        ' with no CRC check.
        If gblnVersionS = False And gblnFromMonitor = False Then
            'Flag version R that something was received
            gblnReceived = True
            Exit Sub
        End If


        ' The last two characters are the received CRC: for a 10-character reply byteLength is 8
        ' and crcValue is characters 8 and 9.
        byteLength = gstrRxd.Length - 2
        crcValue = gstrRxd.Substring(byteLength, 2)

        'Removes echo characters from the string
        checkString = gstrRxd.Substring(gbytEcho, byteLength - gbytEcho)

        ' strCalcCRC starts empty and is compared after this call with the received CRC. The check
        ' covers only the text after the echo; e.g. with gbytEcho 3 and 10 characters, it covers
        ' characters 3 to 7.
        CRC16(checkString, strCalcCRC)

        ' If an incorrect CRC is retrieved...
        If crcValue <> strCalcCRC Then
            ' A bad CRC leaves gblnWaiting as it was, so code waiting on the reply is not released
            ' by this event. Under Option Compare Text the CRC comparison ignores letter case.
            gblnOkCRC = False
        Else
            'Complete this sequence if CRC returned is correct
            gblnOkCRC = True
            ' gblnOkCRC is set before gblnWaiting is cleared, so the result flag is already in
            ' place when the wait flag drops.
            gblnWaiting = False
        End If

    End Sub

#End Region

#Region "Peak buttons"

    ''' <summary>
    ''' Puts the minus peak display back to its zero text; the plus button below does the same with
    ''' an unsigned zero.
    ''' </summary>
    Private Sub btnResetMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetMinus.Click
        'Set peak minus iinner value
        Me.lblPeakMinus.Text = "-00.00"

    End Sub

    Private Sub btnResetPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetPlus.Click
        'Set peak plus inner value
        Me.lblPeakPlus.Text = "00.00"

    End Sub

#End Region

#Region "Status flag change"
    ''' <summary>
    ''' Each of these eight handlers covers the three checkboxes of one fault row and only marks the
    ''' settings as unsaved.
    ''' </summary>
    Private Sub chkFltOutput11_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput11.CheckStateChanged, chkFltOutput13.CheckStateChanged, chkFltOutput12.CheckStateChanged
        gblnSaved = False
    End Sub

    Private Sub chkFltOutput21_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput21.CheckStateChanged, chkFltOutput23.CheckStateChanged, chkFltOutput22.CheckStateChanged
        gblnSaved = False
    End Sub

    Private Sub chkFltOutput31_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput31.CheckStateChanged, chkFltOutput33.CheckStateChanged, chkFltOutput32.CheckStateChanged
        gblnSaved = False
    End Sub

    Private Sub chkFltOutput41_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput41.CheckStateChanged, chkFltOutput43.CheckStateChanged, chkFltOutput42.CheckStateChanged
        gblnSaved = False
    End Sub

    Private Sub chkFltOutput51_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput51.CheckStateChanged, chkFltOutput53.CheckStateChanged, chkFltOutput52.CheckStateChanged
        gblnSaved = False
    End Sub

    Private Sub chkFltOutput61_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput61.CheckStateChanged, chkFltOutput63.CheckStateChanged, chkFltOutput62.CheckStateChanged
        gblnSaved = False
    End Sub

    Private Sub chkFltOutput71_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput71.CheckStateChanged, chkFltOutput73.CheckStateChanged, chkFltOutput72.CheckStateChanged
        gblnSaved = False
    End Sub

    Private Sub chkFltOutput81_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFltOutput81.CheckStateChanged, chkFltOutput83.CheckStateChanged, chkFltOutput82.CheckStateChanged
        gblnSaved = False
    End Sub

#End Region

#Region "Version Selection on Mode Menu"

    ''' <summary>
    ''' The menu check is toggled in code here, and the manual version group is usable only while
    ''' auto-detect is off.
    ''' </summary>
    Private Sub mnuAutoDetect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoDetect.Click

        'Toggle the flag for auto-detection and set the status bar text accordingly
        mnuAutoDetect.Checked = Not mnuAutoDetect.Checked

        Select Case mnuAutoDetect.Checked
            Case False
                gpbVersion.Enabled = True
                sbpPanel3.Text = "Auto-detect disabled."
            Case True
                gpbVersion.Enabled = False
                sbpPanel3.Text = "Auto-detect enabled."
        End Select
    End Sub

    ''' <summary>
    ''' Swaps the default unit ID 99 for 09 when switching to version R; any other ID is kept,
    ''' though the status bar always shows 09.
    ''' </summary>
    Private Sub optVersionR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optVersionR.Click
        If Me.txtIDNumber.Text = "99" Then
            Me.txtIDNumber.Text = "09"
        End If
        Me.sbpPanel2.Text = "  Current Unit ID# 09 "
        gstrVersion = "R"

        ScaleAll()
    End Sub

    ''' <summary>
    ''' Mirror of optVersionR_Click: 09 becomes 99, other IDs are kept, and the status bar shows 99.
    ''' gstrVersion is assigned before ScaleAll is called.
    ''' </summary>
    Private Sub optVersionS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optVersionS.Click
        If Me.txtIDNumber.Text = "09" Then
            Me.txtIDNumber.Text = "99"
        End If
        Me.sbpPanel2.Text = "  Current Unit ID# 99 "
        gstrVersion = "S"

        ScaleAll()
    End Sub

    ''' <summary>
    ''' Only the check mark is toggled here; nothing in this file reads it.
    ''' </summary>
    Private Sub mnuIDPrompt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIDPrompt.Click
        'toggle flag
        mnuIDPrompt.Checked = Not mnuIDPrompt.Checked
    End Sub

#End Region

#Region "Monitor drive tab"
    ''' <summary>
    ''' Monitoring is stopped through the Stop button so the monitor loop does the shutdown.
    ''' </summary>
    Private Sub tpgMonDrive_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpgMonDrive.Leave
        'Disable monitoring when leaving tab.
        Me.btnMonStop.PerformClick()
    End Sub
#End Region

#Region "COM Menu on Mode Menu"
    ''' <summary>
    ''' The port list is rebuilt every time the menu drops down rather than once at startup.
    ''' </summary>
    Private Sub mnuComm_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuComm.DropDownOpened
        'Fill with valid ports available when user opens the menu.
        FillCOMMenu()
    End Sub

#End Region

End Class
