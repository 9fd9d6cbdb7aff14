Option Compare Text

Imports System.Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    '  Stop monitoring.
    Private Sub btnMonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnMonStop.Click

        ' Sets the flag the monitor loop polls, so a click ends monitoring at its next check.
        gblnStopped = True

    End Sub

#Region " DRIVE MODEL "
    ''' <summary>
    ''' Runs when the Model tab loses focus. It sets the caption, the analog-input label text and
    ''' gstrModel from whichever model option is checked, then repaints.
    ''' </summary>
    Private Sub tpgModel_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpgModel.Leave

        Dim lngI As Byte

        ' The SL block runs after this one, so if an option in each block is checked, the SL
        ' setting wins. A block with no checked option leaves Me.Text and gstrModel unchanged.
        Select Case True
            Case optSV2008.Checked            'setting for SV2008
                Me.Text = gstrFormName & " - Model SV2008"
                optFollow10v.Text = " Follow external -10v to +10v"
                ' Model codes are shared between the SV and SL options: "8", "15", "35", "20",
                ' "50" and "75" each come from two models, so gstrModel alone cannot tell them
                ' apart.
                gstrModel = "8"

            Case optSV200810v.Checked         'setting for SV2008-10V
                Me.Text = gstrFormName & " - Model SV2008-10V"
                optFollow10v.Text = " Follow external 0v to +10v"
                gstrModel = "8v"

            Case optSV2015.Checked            'setting for SV2015
                Me.Text = gstrFormName & " - Model SV2015"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "15"

            Case optSV201510v.Checked         'setting for SV2015-10V
                Me.Text = gstrFormName & " - Model SV2015V"
                optFollow10v.Text = " Follow external 0v to +10v"
                gstrModel = "15v"

            Case optSV2035.Checked            'setting for SV2035
                Me.Text = gstrFormName & " - Model SV2035"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "35"

            Case optSV4020.Checked            'setting for SV4020
                Me.Text = gstrFormName & " - Model SV4020"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "20"

            Case optSV4050.Checked            'setting for SV4050
                Me.Text = gstrFormName & " - Model SV4050"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "50"

            Case optSV4075.Checked            'setting for SV4075
                Me.Text = gstrFormName & " - Model SV4075"
                optFollow10v.Text = " Follow external - 10v to +10v"
                gstrModel = "75"

        End Select

        Select Case True
            Case optSL2008.Checked            'setting for SL3/SL3x2008-08-230
                Me.Text = gstrFormName & " - SL3P/SL3Px-08-230"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "8"

            Case optSL4008.Checked            'setting for SL4/SL4X4008-08-460
                Me.Text = gstrFormName & " - SL4P/SL4Px-08-460"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "8_4"

            Case optSL2015.Checked            'setting for SL3/SL3x2015-15-230
                Me.Text = gstrFormName & " - SL3P/SL3Px-15-230"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "15"

            Case optSL2035.Checked            'setting for SL4/SL4x4035-35-230
                Me.Text = gstrFormName & " - SL4P/SL4Px-35-230"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "35"

            Case optSL4020.Checked            'setting for SL4020
                Me.Text = gstrFormName & " - SL4P/SL4Px-20-460"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "20"

            Case optSL4050.Checked            'setting for SL4050
                Me.Text = gstrFormName & " - SL5P/SL5Px-50-460"
                optFollow10v.Text = " Follow external -10v to +10v"
                gstrModel = "50"

            Case optSL4075.Checked            'setting for SL5075
                Me.Text = gstrFormName & " - SL5P/SL5Px-75-460"
                optFollow10v.Text = " Follow external - 10v to +10v"
                gstrModel = "75"

        End Select

        ' Calls AllCurrentHsb with 1, 2 and 3.
        For lngI = 1 To 3 Step 1             'paint current hsb in the main window
            AllCurrentHsb(lngI)              'all current HSB's need repainted (there are 3 here)
        Next lngI

        ResetColor()

    End Sub


#End Region

#Region "SCAN DRIVES"
    '  Addresses are scanned one by one to search for connected drives.
    Private Sub btnScanStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnScanStart.Click

        Dim lngI As Byte                                            'multi-purpose counter
        Dim lngJ As Integer                                         'retry counter
        Dim strCommand As String                                    'outgoing command string
        Dim strIDNumber As String                                   'number of each drive formatted like: '01', '44', etc.
        Dim strEcho As String = ""                                  'expected echo string
        Dim bytTemp(8) As Byte                                      'array to build outgoing strings

        Dim intNumFound As Integer                                  'number of drives found

        ' The Finally block also runs on the Auto-Detect early exit, so controls are re-enabled
        ' and gblnFromScan is cleared even when no scan started.
        Try

            'Auto detect must be disabled if running scan
            If mnuAutoDetect.Checked Then
                MessageBox.Show("'Auto-Detect' must be disabled.", "Scan", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'STEP 1: Wait until ready
            btnScanStart.Enabled = False                            'disable scan start button
            gpbDriveComm.Enabled = False                            'disable controls group
            gpbIDNumber.Enabled = False                             'disable edit ID group
            tpgCommand.Enabled = False                              'disable command tab control
            tpgFault.Enabled = False                                'disable fault/f.o. tab control
            tpgHoming.Enabled = False                               'disable homing tab control
            tpgModel.Enabled = False                                'disable model tab control
            tpgMonDrive.Enabled = False                             'disable monitor tab control
            tpgTuning.Enabled = False                               'disable tuning tab control

            lstDriveID.Items.Clear()                                'Clear the listbox
            lstDriveID.Refresh()                                    'force a repaint
            lblNumFound.Text = ""                                   'show the number of drives found
            lblNumFound.Refresh()                                   'force a repaint

            If srlPort.IsOpen = False Then srlPort.Open()           'opens 'srlPort' if it's not already open
            ' If neither version option is checked, gstrVersion keeps its previous value, and the
            ' Select below may match neither case, so no ID is polled.
            Select Case True
                Case optVersionR.Checked                             'setting for version "R"
                    gstrVersion = "R"

                Case optVersionS.Checked                             'setting for version "S"
                    gstrVersion = "S"

            End Select

            'STEP 2:  Write a message to form and start the scan routine
            With lblMainStatus
                .Text = "<<Scanning. . . Please wait."
                .Refresh()                                          'the label isn't refreshing quickly enough
            End With

            With btnScanStop
                .Enabled = True                                     'allow scan button enabled
                .Focus()                                            'focus is on the stop scan button
            End With

            Cursor.Current = Cursors.WaitCursor                     'change mouse icon to hour class
            gstrRxd = ""                                            'make it so
            gblnFromScan = True                                     'true if from scan button
            gblnStopped = False                                     'false, not stopped
            gblnOkCRC = False                                       'for serial/parallel drivers request CRC response
            gblnWaiting = True                                      'for serial, set flag; cleared when response is received

            Select Case gstrVersion                                     'which version to run
                Case "S"                                            'version S scan routine here

                    gblnVersionS = True                             'true if using 'S' firmware
                    'look for Version S drives
                    For lngI = 1 To &H32 Step 1                     'for each incremented ID number, first HEX, then convert to string
                        gblnReceived = False                        'make false
                        gstrRxd = ""                                'make it so
                        ' Hex adds no leading zero: 10 gives "A", padded to "0A", and 50 gives
                        ' "32".
                        strIDNumber = Hex(lngI)                     'first HEX
                        strIDNumber = strIDNumber.PadLeft(2, "0")   'fill 0 char before number for example "3" will be "03"
                        With txtIDNumber                            'display ID number currently being looked at
                            .Text = strIDNumber                     'OmniRead takes the ID from this text box
                            .Refresh()
                        End With

                        Call OmniRead(&H3F, 1, strEcho)             'query drive command
                        'Version S scan

                        If strEcho <> "" Then                       'if an echo was received, then the drive was found
                            lstDriveID.Items.Add(strIDNumber)       'add it to the list of found drives
                            intNumFound = intNumFound + 1           'keep track of the number found
                            lblNumFound.Text = intNumFound.ToString 'place number in the message
                        End If
                        ' DoEvents lets a pending Stop click run and set gblnStopped. The flag is
                        ' checked once per ID, so a stop takes effect only after the current ID's
                        ' exchange ends.
                        Application.DoEvents()
                        If gblnStopped Then Exit For                'if stop is clicked then happens here, terminate
                    Next lngI

                Case "R"
                    gblnVersionS = False                            'R replies are not CRC-checked (DataReceived)
                    gbytEcho = 0                                    'no echo expected
                    ' The 4 echoed bytes are the 4 command bytes sent below.
                    If mnuRS232.Checked Then gbytEcho = 4           'RS232 connection: echo expected
                    ' R IDs are a single hex digit, so "0" & Hex gives "01" through "0F".
                    For lngI = 1 To &HF Step 1
                        gblnReceived = False                        'make false
                        strIDNumber = "0" & Hex(lngI)               'first HEX
                        With txtIDNumber                            'display ID number currently being looked at
                            .Text = strIDNumber
                            .Refresh()
                        End With

                        ' Each ID gets at most 2 attempts, counted by lngJ.
                        Do                                                      'read it in if the answer is correct
                            With srlPort
                                .DiscardInBuffer()                              'just make sure to clear out the port
                                .DiscardOutBuffer()                             ' -
                                ' 5 reply bytes plus any echo: the threshold is 5 without echo and
                                ' 9 over RS232.
                                .ReceivedBytesThreshold = 5 + gbytEcho
                            End With
                            ' The address byte is the ID plus &H90: ID 3 gives &H93 and ID &HF
                            ' gives &H9F. The highest value is &H9F, so the &HFF mask never
                            ' changes it.
                            bytTemp(0) = CByte((lngI + &H90) And &HFF)
                            bytTemp(1) = &H52                                   'fill buffer with command: read register r command
                            bytTemp(2) = &H56                                   'fill buffer with command: read register v command
                            bytTemp(3) = &HD                                    'fill buffer with command: terminator
                            ' The four bytes are address, "R", "V" and carriage return, decoded
                            ' with gstrEncoding. The Char array that GetChars returns becomes the
                            ' command String.
                            strCommand = Encoding.GetEncoding(gstrEncoding).GetChars(bytTemp, 0, 4)
                            'Version R scan

                            Call UniRead(gblnReceived, strEcho, strCommand)

                            If gblnReceived = True Then
                                lstDriveID.Items.Add(strIDNumber)               'add it to the list of found drives
                                intNumFound = intNumFound + 1                   'keep track of the number found
                                lblNumFound.Text = intNumFound.ToString         'place number in the message
                                ' Resetting lngJ here does not extend the loop, because
                                ' gblnReceived = True already ends it.
                                lngJ = 0                                        'prepare for next attempt, for a for/next loop
                                gstrRxd = ""                                    'prepare for next attempt
                            End If
                            lngJ = lngJ + 1                                     'prepare for next attempt
                        Loop While gblnReceived = False And lngJ < 2

                        ' Resets the counter so the next ID gets its full 2 attempts.
                        lngJ = 0                                        'prepare for next attempt, for a for/next loop
                        Application.DoEvents()
                        If gblnStopped Then Exit For                    'if stop is clicked then happens here, terminate
                        ' Changing the loop variable inside the For shifts the sequence. After ID
                        ' 8 the counter becomes 9 and Next moves it to 10, so ID 9 is never
                        ' polled. In the same way 12 becomes 13 and then 14, so 0D, which
                        ' txtIDNumber_Leave rejects as reserved, is never polled.
                        If lngI = 8 Then lngI = 9                       'skip 09
                        If lngI = 12 Then lngI = 13                     'skip 0D

                    Next lngI

            End Select

            ' The first found ID becomes the current ID. When none is found, txtIDNumber keeps the
            ' last ID written by the loop.
            If lstDriveID.Items.Count <> 0 Then txtIDNumber.Text = lstDriveID.Items(0).ToString

            If srlPort.IsOpen Then srlPort.Close()                  'serial port is closed
            lblMainStatus.Text = "<<Scan complete."
            Cursor.Current = Cursors.Default                        'change mouse icon to default

        Catch ex As Exception                                       'error trap
            MainErrTrap()

        Finally
            ' This block runs on every exit path, including after an exception handled by
            ' MainErrTrap.
            btnScanStart.Enabled = True                             'scan start button enabled
            btnScanStop.Enabled = True                              'scan stop button enabled
            gpbDriveComm.Enabled = True                             'controls group enabled
            gpbIDNumber.Enabled = True                              'edit ID group enabled
            tpgCommand.Enabled = True                               'command tab control enabled
            tpgFault.Enabled = True                                 'fault/f.o. tab control enabled
            tpgHoming.Enabled = True                                'homing tab control enabled
            tpgModel.Enabled = True                                 'model tab control enabled
            tpgMonDrive.Enabled = True                              'monitor tab control enabled
            tpgTuning.Enabled = True                                'tuning tab control enabled
            gblnFromScan = False                                    'no longer from scan

        End Try
    End Sub

    '  Abort scan.  
    Private Sub btnScanStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnScanStop.Click

        ' The scan checks this flag once per ID, after Application.DoEvents.
        gblnStopped = True                              'tell the world I've been stopped

    End Sub

    '  Set ID to the drive that is double-clicked in the list box.
    Private Sub lstDriveID_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lstDriveID.DoubleClick

        If lstDriveID.SelectedItem Is Nothing Then Exit Sub                             'nothing selected
        txtIDNumber.Text = lstDriveID.SelectedItem.ToString                             'write value from list to current ID
        sbpPanel2.Text = "  Current Unit ID# " & txtIDNumber.Text & "   "              'set textbox statusbar

    End Sub

    '  Change ID to this number.  
    Private Sub txtIDNumber_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtIDNumber.Leave
        'checks validity of this Id number, taking into account firmware type - version R or version S
        'changes ID number for future commands
        Dim strVersion As String = ""                                'for which firmware: R or S
        Dim strTemp As String                                        'multipurpose

        ' If neither option is checked, strVersion stays "" and no range check applies.
        Select Case True
            Case optVersionS.Checked
                strVersion = "S"

            Case optVersionR.Checked
                strVersion = "R"

        End Select

        txtIDNumber.Text = txtIDNumber.Text.ToUpper                     'change all to uppercase
        strTemp = txtIDNumber.Text
        ' An empty entry reverts to the previous ID held in gstrTemp.
        If strTemp = "" Then
            strTemp = gstrTemp
            txtIDNumber.Text = gstrTemp
            txtIDNumber.BackColor = Color.White
        End If

        ' PadLeft only pads, so "3" becomes "03" while longer entries are kept as typed.
        strTemp = strTemp.PadLeft(2, "0")                              'fill 0 if only 1 digit

        ' Option Compare Text makes these string matches case-insensitive.
        Select Case strVersion
            Case "S"                                                    'check to see if ID number is within range
                ' The limit is read as hex: "33" gives &H33 = 51 and is rejected. "99" is exempt
                ' because the exception tests it as decimal 99, even though &H99 = 153.
                If Val("&H" & strTemp) > &H32 And Val(strTemp) <> 99 Then
                    MessageBox.Show("ID number cannot exceed 32h.", "ID number", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Every rejection restores gstrTemp and exits before the status bar is
                    ' updated.
                    strTemp = gstrTemp
                    txtIDNumber.Text = gstrTemp
                    txtIDNumber.BackColor = Color.White
                    Exit Sub
                End If

            Case "R"                                                    'check to see if ID number is within range
                ' R accepts 0 to F only, so "10" (16) is rejected.
                If Val("&H" & strTemp) > &HF Then
                    MessageBox.Show("ID number cannot exceed 0Fh.", "ID number", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    strTemp = gstrTemp
                    txtIDNumber.Text = gstrTemp
                    txtIDNumber.BackColor = Color.White
                    Exit Sub
                ElseIf Val("&H" & strTemp) = &HD Then                   '&HD is reserved
                    MessageBox.Show("0D is reserved, select another number.", "ID number", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    strTemp = gstrTemp
                    txtIDNumber.Text = gstrTemp
                    txtIDNumber.BackColor = Color.White
                    Exit Sub
                End If
        End Select

        ' Writes the padded form back, so "A" is shown as "0A".
        txtIDNumber.Text = strTemp
        sbpPanel2.Text = "Current ID number:" & strTemp                 'inform the user
        'complete the change
    End Sub

#End Region

#Region "FAULT/F.O."

    '  Handles a tab change within tab control; forces a monitor stop by hitting the Monitor Tab's Stop button
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TabControl1.SelectedIndexChanged

        ' PerformClick raises Click only when the button can be selected (enabled and visible).
        ' Otherwise gblnStopped is left unchanged.
        btnMonStop.PerformClick()       'force a stop by clicking the 'stop' button

    End Sub

    '  Read fault/f.o. and then manipulate it for display
    Private Sub btnReadFaultOc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnReadFaultOc.Click

        'Only version 'S' posesses an RTC
        If optVersionS.Checked = False Then
            MessageBox.Show("This feature is only available with 'S' version firmware.", _
                "Fault occurence", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub                                            'in an inappropriate situation, so:EXIT
        End If

        'some local variables
        Dim bytYearLow(0) As Byte                               'small array for the byte pulled from fault data
        Dim bytTemp1(0) As Byte                                 'array for the 1st byte for word variables
        Dim bytTemp2(0) As Byte                                 'array for the 2nd byte for word variables
        Dim strReply As String = ""                             'reply from fault - F.O.
        Dim lngTemp As Long                                     'another temporary variable
        Dim lngInt9_Year As Integer                             'temporary variable for the year
        Dim strInt0_Day_of_week As String = ""                  'temporary variable for sunday, monday...
        Dim strInt1_Month As String = ""                        'temporary variable for  January, February...
        Dim strInt3_Hour As String                              'Hour
        Dim strInt4_Minute As String                            'Minutes


        Try

            'STEP 1:  Make sure user knows they're executing a command.
            If mnuIDPrompt.Checked Then                             'send message if enabled in menu
                If MessageBox.Show("Communicate using the current ID number?", _
                    "Fault occurence", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                    = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            ' The flag must be set before OmniRead is called.
            gblnVersionS = True                                 'true if using 'S' firmware; for monitoring actual time
            OmniRead(&H30, &HD, strReply)
            ' Reply layout by character index: 0 day of week (0 = Sunday), 1 day of month, 3 month
            ' (1 to 12), 4 and 5 year high and low, 6 hour, 7 minute, 8 to 25 nine counters as
            ' high/low byte pairs. A reply shorter than 26 characters makes Substring throw, so
            ' MainErrTrap runs with the display possibly partly updated.
            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(1, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(4, 1))
            bytYearLow = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(5, 1))
            ' Year is high * 256 + low.
            lngInt9_Year = bytTemp2(0) * 256 + bytYearLow(0)
            ' Format "00" pads single digits, so 5 shows as "05".
            strInt3_Hour = Format(Asc(strReply.Substring(6, 1)), "00")   'Hour
            strInt4_Minute = Format(Asc(strReply.Substring(7, 1)), "00") 'Minute
            ' A value outside 0 to 6 leaves the day name empty.
            Select Case Asc(strReply.Substring(0, 1))                    'Day of week... Int0
                Case 0
                    strInt0_Day_of_week = "Sunday"
                Case 1
                    strInt0_Day_of_week = "Monday"
                Case 2
                    strInt0_Day_of_week = "Tuesday"
                Case 3
                    strInt0_Day_of_week = "Wednesday"
                Case 4
                    strInt0_Day_of_week = "Thursday"
                Case 5
                    strInt0_Day_of_week = "Friday"
                Case 6
                    strInt0_Day_of_week = "Saturday"
            End Select
            ' A value outside 1 to 12 leaves the month name empty.
            Select Case Asc(strReply.Substring(3, 1))                    'Month... Int1
                Case 1
                    strInt1_Month = "January"
                Case 2
                    strInt1_Month = "February"
                Case 3
                    strInt1_Month = "March"
                Case 4
                    strInt1_Month = "April"
                Case 5
                    strInt1_Month = "May"
                Case 6
                    strInt1_Month = "June"
                Case 7
                    strInt1_Month = "July"
                Case 8
                    strInt1_Month = "August"
                Case 9
                    strInt1_Month = "September"
                Case 10
                    strInt1_Month = "October"
                Case 11
                    strInt1_Month = "November"
                Case 12
                    strInt1_Month = "December"
            End Select

            With lblDate
                ' bytTemp1(0) still holds the day of month from index 1.
                .Text = strInt0_Day_of_week & "  " & strInt1_Month & " " & bytTemp1(0) & ", " & lngInt9_Year
            End With

            lblTime.Text = strInt3_Hour & ":" & strInt4_Minute          'timestamp (G,H)

            'STEP 2: Format and list the current faults
            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(8, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(9, 1))
            ' Counters are big-endian: bytes 1 and 44 give 1 * 256 + 44 = 300. Format "####0"
            ' always shows at least one digit, so zero displays as "0".
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            ' Items 0 to 8 are replaced in place, so lstFaultOc must already hold at least nine
            ' items, or the assignment throws.
            lstFaultOc.Items(0) = "Motor thermal              " & Format(lngTemp, "####0")   'motor thermal (I,J)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(10, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(11, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(1) = "LVDT signal loss           " & Format(lngTemp, "####0")   'LVDT signal loss (K,L)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(12, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(13, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(2) = "Over current               " & Format(lngTemp, "####0")   'over current (M,N)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(14, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(15, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(3) = "Bus overvoltage            " & Format(lngTemp, "####0")   'Bus overvoltage (O,P)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(16, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(17, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(4) = "Bus undervoltage           " & Format(lngTemp, "####0")   'Bus undervoltage (Q,R)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(18, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(19, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(5) = "Heatsink overtemperature   " & Format(lngTemp, "####0")   'heatsink overtemperature (S,T)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(20, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(21, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(6) = "Command loss               " & Format(lngTemp, "####0")   'command loss (U,V)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(22, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(23, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(7) = "Following error            " & Format(lngTemp, "####0")   'following error (W,X)

            bytTemp1 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(24, 1))
            bytTemp2 = Encoding.GetEncoding(gstrEncoding).GetBytes(strReply.Substring(25, 1))
            lngTemp = bytTemp1(0) * 256 + bytTemp2(0)
            lstFaultOc.Items(8) = "Overload                   " & Format(lngTemp, "####0")   'Overload (Y,Z)

            ' Cleared only when all nine counters were parsed without an exception.
            gblnNeeded = False

        Catch ex As Exception
            MainErrTrap()

        End Try

    End Sub

    '  Reset fault/f.o.  
    Private Sub btnResetFaultOc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnResetFaultOc.Click

        'Should only be executed if firmware type 'S' is used.  If firmware type 'R' is used
        'then end sub right here, only version 'S' posesses an RTC
        If optVersionS.Checked = False Then
            MessageBox.Show("This feature is only available with version 'S' firmware .", _
                "Fault occurence", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub                                                    'in an inappropriate situation, so:EXIT
        End If

        Dim blnCurrentID As Boolean = True                              'True if user happy with current number
        Dim bytTemp(7) As Byte                                          'array to build outgoing strings
        Dim lngI As Integer = 0                                         'multi-purpose variable
        Dim strPacket As String                                         'multi-purpose

        Try
            'STEP 1: Make sure user knows they're executing a command.
            If mnuIDPrompt.Checked Then                                 'present a MsgBox if enabled in menu
                If MessageBox.Show("Communicate using the current ID number?", _
                    "Fault occurence", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                    = DialogResult.No Then Exit Sub
                ' False here records that the prompt was on and the user answered Yes. It decides
                ' below whether the prompt is switched back on.
                blnCurrentID = False                                    'not using the current ID number
            End If

            gblnFileSave = False                                        'not saving to disk

            'Date reset
            Dim dteDate As Date = DateTime.Now
            ' DayOfWeek numbers Sunday as 0, matching the read's decoding. Day and month go to
            ' indexes 1 and 3, where the read takes them.
            bytTemp(0) = dteDate.DayOfWeek
            bytTemp(1) = dteDate.Day
            ' Index 2 is sent as zero. The read never decodes it.
            bytTemp(2) = &H0
            bytTemp(3) = dteDate.Month
            strPacket = Encoding.GetEncoding(gstrEncoding).GetChars(bytTemp, 0, 4)
            ' The read takes the year from indexes 4 and 5 and hour and minute from 6 and 7.
            ' CharData's text must therefore be exactly two characters for the later fields to
            ' line up.
            strPacket = strPacket & CharData(dteDate.Year)
            'end date reset

            'time reset
            bytTemp(0) = dteDate.Hour
            bytTemp(1) = dteDate.Minute
            strPacket = strPacket & Encoding.GetEncoding(gstrEncoding).GetChars(bytTemp, 0, 2)
            'end time reset

            bytTemp(0) = &H0
            lngI = strPacket.Length

            ' Appends zero characters while the length is 25 (&H19) or less, so the packet ends at
            ' exactly 26 characters. With an 8-character header, 18 zeros fill indexes 8 to 25,
            ' which the read decodes as the nine counters, so every counter is sent as 0.
            Do While lngI <= &H19
                strPacket = strPacket & Encoding.GetEncoding(gstrEncoding).GetChars(bytTemp, 0, 1)
                lngI = lngI + 1

            Loop

            ' Same command and length as the read, so the drive receives a packet in the same
            ' 26-byte layout the read decodes.
            Call OmniSend(&H30, &HD, strPacket)
            ' The prompt is turned off so the follow-up read does not ask again. It is turned back
            ' on only if it was on before.
            mnuIDPrompt.Checked = False                                 'disable the ID number prompt taken care of here
            ' PerformClick does nothing unless btnReadFaultOc is enabled and visible, and then the
            ' display is not refreshed.
            btnReadFaultOc.PerformClick()                               'force a fault/f.o. refresh
            If blnCurrentID = False Then mnuIDPrompt.Checked = True     'reset the boolean

        Catch ex As Exception
            MainErrTrap()
        End Try

    End Sub

#End Region

End Class
