Imports System.Reflection
Imports Xunit

' Issue 4's drive jobs from the form's own buttons against the drive stand-in (S drive on COM1 on
' an echoing RS232 line, R drive on COM2 on RS485): stored and LVDT positions and the command
' reference, single-value sends by label double-click, the monitor, the scan and fault occurrence.
Public Class MonitorTests

    <Fact>
    Public Sub PositionsAndReferenceWithAutoDetect()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            PositionsAndReference(form)
            Assert.True(form.optVersionS.Checked)
            ChoosePort(form, "COM2")
            PositionsAndReference(form)
            Assert.True(form.optVersionR.Checked)
        Finally
            form.Dispose()
        End Try
    End Sub

    ' With auto-detect off the user picks family and line type; S first, then R in the same session.
    <Fact>
    Public Sub PositionsAndReferenceWithoutAutoDetect()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.mnuAutoDetect.PerformClick()
            PositionsAndReference(form)
            ChoosePort(form, "COM2")
            PositionsAndReference(form)
        Finally
            form.Dispose()
        End Try
    End Sub

    ' Reads the stored positions, captures the LVDT position into them and reads them again, sends
    ' new ones and reads them back, then sends the command reference and reads it back.
    Private Shared Sub PositionsAndReference(ByVal form As fclsFormMain)
        Using boxes As New Dialogs(DialogResult.OK)
            form.TabControl1.SelectedTab = form.tpgHoming
            For Each read As Button In {form.btnReadPosExt, form.btnReadPosRet}
                Dim stored As HScrollBar = If(read Is form.btnReadPosExt, form.hsbPositionExt, form.hsbPositionRet)
                stored.Value = 0
                read.PerformClick()
                Assert.NotEqual(0, stored.Value)
                If read Is form.btnReadPosExt Then form.btnReadLVDTExt.PerformClick() Else form.btnReadLVDTRet.PerformClick()
                Dim captured As Integer = stored.Value
                stored.Value = 0
                read.PerformClick()
                Assert.Equal(captured, stored.Value)
            Next

            form.hsbPositionExt.Value = 3500
            form.btnSendPosExt.PerformClick()
            form.hsbPositionRet.Value = 600
            form.btnSendPosRet.PerformClick()
            form.hsbPositionExt.Value = 0
            form.hsbPositionRet.Value = 0
            form.btnReadPosExt.PerformClick()
            form.btnReadPosRet.PerformClick()
            Assert.Equal({3500, 600}, {form.hsbPositionExt.Value, form.hsbPositionRet.Value})

            form.TabControl1.SelectedTab = form.tpgCommand
            form.hsbPositionSer.Value = 2000
            form.btnSendRefSource.PerformClick()
            form.hsbPositionSer.Value = 3000
            form.btnReadRefSource.PerformClick()
            Assert.Equal(2000, form.hsbPositionSer.Value)
            Assert.Empty(boxes.Titles)
        End Using
    End Sub

    ' A changed value goes out on its own when its highlighted label is double-clicked; an upload
    ' then brings it back from the drive. S right after the program starts, then R.
    <Fact>
    Public Sub LabelDoubleClickSendsOneValue()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            Using boxes As New Dialogs(DialogResult.Yes)
                For Each port As String In {"COM1", "COM2"}
                    ChoosePort(form, port)
                    If port = "COM2" Then Upload(form)
                    form.TabControl1.SelectedTab = form.tpgTuning
                    form.hsbGainProp.Value = If(port = "COM1", 77, 66)
                    Assert.Equal(Color.Yellow, form.lblGainProp.BackColor)
                    DoubleClick(form.lblGainProp)
                    Assert.Equal(Color.White, form.lblGainProp.BackColor)
                    form.hsbGainProp.Value = 1
                    Upload(form)
                    Assert.Equal(If(port = "COM1", 77, 66), form.hsbGainProp.Value)
                    If port = "COM2" Then Continue For
                    ' The S drive's registers 5 and 6 take the acceleration as 51.2 / (40 / 6) =
                    ' 7.68: whole part 7 and a positive fraction word.
                    form.hsbAccel.Value = 40
                    DoubleClick(form.lblAccel)
                    Dim registers As Integer() = CType(GetType(SDrive).GetField("mRegs", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(DriveStandIn.OnPort("COM1")), Integer())
                    Assert.Equal(7, registers(5))
                    Assert.InRange(registers(6), 679 * 65, 680 * 65)
                Next
                Assert.Equal({"Upload Data", "Upload Data", "Upload Data"}, boxes.Titles)
            End Using
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The monitor polls until Stop or until the user leaves its tab; its labels decode the live
    ' words it shows, and the peak buttons clear the peaks.
    <Fact>
    Public Sub MonitorFollowsTheDriveUntilStopped()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.mnuAutoDetect.PerformClick()
            form.TabControl1.SelectedTab = form.tpgHoming
            form.hsbPositionRet.Value = 500
            form.btnSendPosRet.PerformClick()
            form.hsbPositionExt.Value = 3500
            form.btnSendPosExt.PerformClick()
            form.TabControl1.SelectedTab = form.tpgMonDrive
            Dim positions As New HashSet(Of String)
            Dim peaks As String = ""
            Using ticker As New Ticker(Sub(n)
                                           positions.Add(form.lblLVDTPos.Text)
                                           If n = 40 Then
                                               peaks = form.lblPeakPlus.Text & " " & form.lblPeakMinus.Text
                                               form.btnResetPlus.PerformClick()
                                               form.btnResetMinus.PerformClick()
                                               peaks &= " / " & form.lblPeakPlus.Text & " " & form.lblPeakMinus.Text
                                           End If
                                           If n = 45 Then form.btnMonStop.PerformClick()
                                       End Sub)
                form.btnMonStart.PerformClick()
                Assert.InRange(ticker.Count, 45, 47)
            End Using
            Assert.True(positions.Count > 10)
            Assert.Matches("^\d\d\.\d\d -\d\d\.\d\d / 00\.00 -00\.00$", peaks)
            Assert.NotEqual("00.00 -00.00 / 00.00 -00.00", peaks)
            Assert.NotEqual("00.0", form.lblTemperature.Text)
            Dim words As Integer() = form.lblMonData.Text.Trim().Split(":"c).Select(Function(w) Convert.ToInt32(w, 16)).ToArray()
            Assert.Equal(Format(Int(words(0) * 0.1221), "000").Insert(1, "."), form.lblLVDTPos.Text)
            Assert.Equal((words(1) - 2048).ToString(), form.lblZeroOS.Text)
            Assert.Equal(words(11).ToString(), form.lblAbsPos.Text)
            Assert.True(form.btnMonStart.Enabled)
            Assert.Equal(Color.Red, form.lblLiteStop.BackColor)

            Using ticker As New Ticker(Sub(n)
                                           If n = 5 Then form.TabControl1.SelectedTab = form.tpgFault
                                           If n = 50 Then form.btnMonStop.PerformClick()
                                       End Sub)
                form.TabControl1.SelectedTab = form.tpgMonDrive
                form.btnMonStart.PerformClick()
                Assert.InRange(ticker.Count, 5, 20)
            End Using
            Assert.False(form.srlPort.IsOpen)

            ' Model 75 shows a full-speed current past 100 mA with its three whole digits.
            form.TabControl1.SelectedTab = form.tpgModel
            form.optSL4075.PerformClick()
            form.TabControl1.SelectedTab = form.tpgMonDrive
            Dim currents As New HashSet(Of String)
            Using ticker As New Ticker(Sub(n)
                                           currents.Add(form.lblCurrentMon.Text)
                                           If n = 30 Then form.btnMonStop.PerformClick()
                                       End Sub)
                form.btnMonStart.PerformClick()
            End Using
            Assert.Contains(currents, Function(c) c Like "*1##.##")
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The scan (auto-detect off) on each port, stopped once it has found the drive there; a
    ' double-click on the found ID selects it, and a job then reaches the drive at that ID.
    <Fact>
    Public Sub ScanFindsTheDriveOnEachPort()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.mnuAutoDetect.PerformClick()
            For Each port As String In {"COM1", "COM2"}
                ChoosePort(form, port)
                form.TabControl1.SelectedTab = form.tpgUDLoad
                Using ticker As New Ticker(Sub(n) If form.lstDriveID.Items.Count > 0 Then form.btnScanStop.PerformClick())
                    form.btnScanStart.PerformClick()
                End Using
                Assert.Equal(1, form.lstDriveID.Items.Count)
                Assert.Equal("1", form.lblNumFound.Text)
                form.txtIDNumber.Text = "0E"
                form.lstDriveID.SelectedIndex = 0
                DoubleClick(form.lstDriveID)
                Assert.Equal(form.lstDriveID.Items(0).ToString(), form.txtIDNumber.Text)
                Using boxes As New Dialogs(DialogResult.OK)
                    form.TabControl1.SelectedTab = form.tpgHoming
                    form.hsbPositionExt.Value = 0
                    form.btnReadPosExt.PerformClick()
                    Assert.Empty(boxes.Titles)
                    Assert.NotEqual(0, form.hsbPositionExt.Value)
                End Using
            Next
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The drive's fault history shows; the reset writes the present date and zero counters, and
    ' the re-read that follows shows them. One prompt each.
    <Fact>
    Public Sub FaultOccurrenceReadAndReset()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.TabControl1.SelectedTab = form.tpgFault
            Using boxes As New Dialogs(DialogResult.Yes)
                form.btnReadFaultOc.PerformClick()
                Assert.Equal("Thursday  March 12, 2026 14:07", form.lblDate.Text & " " & form.lblTime.Text)
                Assert.Equal({"3", "0", "1", "0", "2", "0", "0", "5", "1"}, Counters(form))
                Dim before As DateTime = DateTime.Now
                form.btnResetFaultOc.PerformClick()
                Dim after As DateTime = DateTime.Now
                Assert.Contains(form.lblDate.Text & " " & form.lblTime.Text,
                    {before, after}.Select(Function(d) d.ToString("dddd  MMMM d, yyyy HH:mm", Globalization.CultureInfo.InvariantCulture)))
                Assert.Equal(Enumerable.Repeat("0", 9), Counters(form))
                Assert.Equal({"Fault occurence", "Fault occurence"}, boxes.Titles)
                Assert.True(form.mnuIDPrompt.Checked)
            End Using
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The LVDT capture is taken only while its high byte is at most &H0F (12 bits); a larger one
    ' (a reading past the LVDT's range, set here on the stand-in's actuator) is reported as a
    ' blank register and the control keeps its value.
    <Fact>
    Public Sub LvdtReadTakesTwelveBitsOnly()
        Dim lvdt As SimulatedActuator = CType(GetType(DriveStandIn).GetField("Actuator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(DriveStandIn.OnPort("COM1")), SimulatedActuator)
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.mnuAutoDetect.PerformClick()
            form.TabControl1.SelectedTab = form.tpgHoming
            For Each reading As Integer In {4104, 4095}
                lvdt.Position = reading - 60 : lvdt.Target = 9999    ' one step (60) before the capture
                form.hsbPositionExt.Value = 1000
                Using boxes As New Dialogs(DialogResult.OK)
                    form.btnReadLVDTExt.PerformClick()
                    Assert.Equal(If(reading > 4095, {"Extend/retract position"}, {}), boxes.Titles)
                    Assert.Equal(If(reading > 4095, 1000, reading), form.hsbPositionExt.Value)
                End Using
            Next
        Finally
            lvdt.Position = 2048 : lvdt.Target = 3686
            form.Dispose()
        End Try
    End Sub

    ' In 4-20 mA mode the reference's lowest value, 818, goes to the drive as 0, and 0 reads back
    ' as 818; both families.
    <Fact>
    Public Sub ReferenceOf818TravelsAsZero()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.mnuAutoDetect.PerformClick()
            Using boxes As New Dialogs(DialogResult.OK)
                For Each port As String In {"COM1", "COM2"}
                    ChoosePort(form, port)
                    form.TabControl1.SelectedTab = form.tpgCommand
                    form.hsbPositionSer.Value = 818
                    form.btnSendRefSource.PerformClick()
                    form.hsbPositionSer.Value = 2000
                    form.btnReadRefSource.PerformClick()
                    Assert.Equal(818, form.hsbPositionSer.Value)
                Next
                Assert.Empty(boxes.Titles)
            End Using
        Finally
            form.Dispose()
        End Try
    End Sub

    ' One short reply ends monitoring: no drive has ID 07, so only the line's echo comes back.
    <Fact>
    Public Sub MonitorStopsOnAShortReply()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.TabControl1.SelectedTab = form.tpgMonDrive
            form.txtIDNumber.Text = "07"
            Using boxes As New Dialogs(DialogResult.OK), ticker As New Ticker(Sub(n) If n = 100 Then form.btnMonStop.PerformClick())
                form.btnMonStart.PerformClick()
                Assert.Equal({"Read Error"}, boxes.Titles)
                Assert.True(ticker.Count < 100)
            End Using
            Assert.True(form.btnMonStart.Enabled)
            Assert.Equal(Color.Red, form.lblLiteStop.BackColor)
            Assert.False(form.srlPort.IsOpen)
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The scan lists only IDs that answer (on the echoing line every poll comes back), the first
    ' found becomes the current ID, and a new scan starts from an empty list.
    <Fact>
    Public Sub ScanListsOnlyTheDrivesThatAnswer()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.mnuAutoDetect.PerformClick()
            form.TabControl1.SelectedTab = form.tpgUDLoad
            Dim found As String = ""
            Using ticker As New Ticker(Sub(n)
                                           If form.lstDriveID.Items.Count > 0 Then found = form.lstDriveID.Items(0).ToString()
                                           If found <> "" And form.txtIDNumber.Text <> found Then form.btnScanStop.PerformClick()
                                       End Sub)
                form.btnScanStart.PerformClick()
            End Using
            Assert.Equal({found}, form.lstDriveID.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Assert.Equal("1", form.lblNumFound.Text)
            Assert.Equal(found, form.txtIDNumber.Text)
            Using ticker As New Ticker(Sub(n) form.btnScanStop.PerformClick())
                form.btnScanStart.PerformClick()
            End Using
            Assert.Empty(form.lstDriveID.Items)
            Assert.Equal("", form.lblNumFound.Text)
        Finally
            form.Dispose()
        End Try
    End Sub

    Private Shared Function Counters(ByVal form As fclsFormMain) As String()
        Return form.lstFaultOc.Items.Cast(Of Object).Select(Function(i) i.ToString().Split(" "c).Last()).ToArray()
    End Function

    Private Shared Sub Upload(ByVal form As fclsFormMain)
        form.TabControl1.SelectedTab = form.tpgUDLoad
        form.btnRead.PerformClick()
    End Sub

    ' A Label or ListBox has no PerformClick: raise its DoubleClick as a user's double-click does.
    Private Shared Sub DoubleClick(ByVal c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

End Class

' Runs an action on each tick of a 20 ms timer while a job loops on the UI thread (the monitor
' and the scan pump messages between polls), as a user's clicks arrive then.
Class Ticker
    Implements IDisposable

    Public Count As Integer
    Private ReadOnly mAction As Action(Of Integer)
    Private WithEvents mTimer As New Timer With {.Interval = 20}

    Sub New(ByVal action As Action(Of Integer))
        mAction = action
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        Count += 1
        mAction(Count)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
