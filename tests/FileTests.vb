Imports System.IO
Imports Xunit

' The jobs that need no drive (issue 5): files, printing, the menus and the setup screens.
Public Class FileTests

    ' The settings file of file-formats.md 2.4 with distinctive values.
    Private Const Example As String = """007B002D000605DCFFFB00000000FED4000000000000000407D00028019001F40003057802580BB8005F03E80BB80064003704D208AE6013053008000096000C01F400FA000403E80BB8""" & vbCrLf &
        """15""" & vbCrLf & """0A""" & vbCrLf & """3R""" & vbCrLf & """Line one, with a comma" & vbCrLf & "line two""" & vbCrLf

    ' An old "par" file (OldFile): 33 records with a ten-character prefix, then version, stroke,
    ' lead and a comment. Record 16 holds the mode flags and record 20 the series position.
    Private Shared Function OldFormat(ByVal flags As String, ByVal series As String) As String
        ' The position of each entry in this array sets its record number, so it must keep exactly
        ' 33 entries in this order. Index 11 holds "20", which becomes the line "par12     20";
        ' the bad-file test replaces that text, so changing it breaks that test.
        Dim values As String() = {"0000", "50", "10", "60", "120", "40", "5", "20", "30", "03", "008", "20", "25", "75",
            "0150", flags, "40", "0100", "0F00", series, "0400", "0C00", "0000", "0000", "8", "FF38", "0400", "20", "0000",
            "1243", "0000", "0800", "0444"}
        ' The Select overload with an index numbers the records from 1 with two digits and puts
        ' five spaces before the value. For example, index 0 gives "par01     0000" and index 15
        ' gives "par16     " followed by the flags.
        Dim lines = values.Select(Function(v, i) "par" & (i + 1).ToString("00") & "     " & v).ToList()
        ' The version, stroke, lead and comment lines come after the 33 records. The old-format
        ' test expects stroke "08.000", lead "0.250" and this comment text back on the screen.
        lines.AddRange({"VERSION : 2", "STROKE  : 08.000", "LEAD     : 0.250", "Old-format test file"})
        ' The final vbCrLf ends the last line too. The old-format test expects the loaded comment
        ' to keep that trailing line break.
        Return String.Join(vbCrLf, lines) & vbCrLf
    End Function

    ' Every value the setup tabs show, by control name (not the status lines; nor the hidden SV
    ' model buttons, which Open sets from the model line while the SL buttons show the model).
    Private Shared Function Screen(ByVal form As fclsFormMain) As List(Of String)
        ' A menu item is not a Control, so the walk below never reaches it; its state is added
        ' here first.
        Dim values As New List(Of String) From {"duplex=" & form.mnuDuplex.Checked}
        ' The walk uses an explicit stack rather than recursion. Children are pushed in collection
        ' order and popped in reverse, so the same control tree always yields the same list order,
        ' and two snapshots of one form can be compared as lists.
        Dim controls As New Stack(Of Control)({form})
        Do While controls.Count > 0
            Dim c As Control = controls.Pop()
            ' Every child is pushed, whatever its type, so tab pages and group boxes are walked
            ' into. A container only adds a value of its own if it matches one of the types tested
            ' below.
            For Each child As Control In c.Controls
                controls.Push(child)
            Next
            If TypeOf c Is HScrollBar Then values.Add(c.Name & "=" & CType(c, HScrollBar).Value)
            ' The tests are separate Ifs rather than ElseIf. No control matches more than one of
            ' them, because RadioButton and CheckBox do not derive from each other.
            If TypeOf c Is RadioButton AndAlso Not c.Name.StartsWith("optSV") Then values.Add(c.Name & "=" & CType(c, RadioButton).Checked)
            If TypeOf c Is CheckBox Then values.Add(c.Name & "=" & CType(c, CheckBox).Checked)
            If TypeOf c Is NumericUpDown Then values.Add(c.Name & "=" & CType(c, NumericUpDown).Value)
            ' Names ending in "Status" (such as lblMainStatus and lblFileStatus) change on every
            ' open and save. Leaving them out lets a snapshot taken before a save equal one taken
            ' after the reopen.
            If (TypeOf c Is TextBox OrElse TypeOf c Is Label) AndAlso Not c.Name.EndsWith("Status") Then values.Add(c.Name & "=" & c.Text)
        Loop
        Return values
    End Function

    ' Opens a file of the given text from the form's settings folder.
    Private Shared Sub Open(ByVal form As fclsFormMain, ByVal name As String, ByVal text As String)
        ' WriteAllText overwrites any earlier file of the same name, so a test may open several
        ' texts in turn.
        Dim file As String = Path.Combine(form.g_AppFolder, name)
        IO.File.WriteAllText(file, text)
        ' The path is set on the dialog beforehand; the OK answer from Dialogs makes the form read
        ' exactly this file.
        form.dlgOpenFile.FileName = file
        Using boxes As New Dialogs(DialogResult.OK)
            form.mnuOpen.PerformClick()
            ' Only the "Load Setup" box may appear. A "File Error" box makes this assert fail, so
            ' this helper suits only files that should load; the error test calls the menu
            ' directly.
            Assert.Equal({"Load Setup"}, boxes.Titles)
        End Using
    End Sub

    ' Saves to the form's settings folder; a new file brings the create prompt.
    Private Shared Sub Save(ByVal form As fclsFormMain, ByVal name As String)
        ' Every caller passes a name not yet used in the folder (saved.dat, changed.dat,
        ' hires.dat), so both boxes below are expected.
        form.dlgSaveFile.FileName = Path.Combine(form.g_AppFolder, name)
        Using boxes As New Dialogs(DialogResult.OK)
            form.mnuSave.PerformClick()
            Assert.Equal({"Save Setup", "Save"}, boxes.Titles)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheSettingsFile()
        ' A freshly started form holds its start values, so the saved file's content is fixed and
        ' can be compared line for line.
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.txtComments.Text = "Saved, with a comma"
            Save(form, "saved.dat")
            ' The file has five lines, each wrapped in double quotes: one long data line, three
            ' short value lines and the comment. The quotes let the comma in the comment survive
            ' the write.
            Assert.Equal({"""0050001E00000400000007FFFFFF0000014D03210008000304000000007B00CD000200CD00E30400002400000FFF0333000A07FF0FFF44444444000000000006000000C8000303330CCC""",
                          """8""", """99""", """??S""", """Saved, with a comma"""}, IO.File.ReadAllLines(form.dlgSaveFile.FileName))
            Assert.Equal(" File save successful.", form.lblMainStatus.Text)
            ' A successful save sets the saved flag; the editing and cancelling tests check the
            ' opposite case.
            Assert.True(form.gblnSaved)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OpenShowsTheFileOnTheScreen()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            Open(form, "example.dat", Example)
            ' The expected numbers pair by position with the 24 bars listed after them. Reordering
            ' either list without the other breaks the check.
            Assert.Equal({123, 45, 6, 1500, -5, -300, 4, 2000, 40, 400, 500, 1400, 600, 3000, 1000, 3000, 100, 55, 1234, 2222, 2048, 150, 1000, 3000},
                         {form.hsbGainProp, form.hsbGainIntg, form.hsbGainDerv, form.hsbCurrentPeak, form.hsbOffset, form.hsbOffsetHome, form.hsbGainScale,
                          form.hsbSpdExt, form.hsbDeadband, form.hsbSpdHome, form.hsbCurrentHome, form.hsbCurrentSeat, form.hsbSpdMoveLOR, form.hsbSpdRet,
                          form.hsbCutoffLT, form.hsbCutoffUT, form.hsbPositionEmg, form.hsbPwrOnDelay, form.hsbFaultDelay, form.hsbFollowError,
                          form.hsbPositionSer, form.hsbAccel, form.hsbPositionRet, form.hsbPositionExt}.Select(Function(bar) bar.Value))
            Assert.True(form.optFailDisengage.Checked AndAlso form.optUseLVDT.Checked AndAlso form.optFollow10v.Checked AndAlso form.chkTorque.Checked AndAlso
                        form.optHomeExt.Checked AndAlso form.mnuDuplex.Checked AndAlso form.opt4maExt.Checked AndAlso form.optVersionR.Checked)
            ' Screen is reused here to find the ticked fault boxes. Entries that start with
            ' "chkFlt" and end with "True" are kept and cut at "=". They are then sorted, because
            ' the walk order is not alphabetical.
            Assert.Equal({"chkFltOutput12", "chkFltOutput13", "chkFltOutput23", "chkFltOutput41", "chkFltOutput42", "chkFltOutput62", "chkFltOutput63", "chkFltOutput71", "chkFltOutput73"},
                         Screen(form).Where(Function(v) v.StartsWith("chkFlt") AndAlso v.EndsWith("True")).Select(Function(v) v.Split("="c)(0)).OrderBy(Function(n) n))
            ' The file's version line "3R" shows here as label "3", while the R choice is checked
            ' (asserted above). So the line carries both the label and the family letter; the S
            ' test swaps it to "3S". The two comment lines come back joined by vbCrLf.
            Assert.Equal({"12.500", "0.250", "8", "0A", "3", "Line one, with a comma" & vbCrLf & "line two"},
                         {form.txtStroke.Text, form.txtLead.Text, form.nudMPoles.Value.ToString(), form.txtIDNumber.Text, form.lblVersion.Text, form.txtComments.Text})
            Assert.Equal(" File read successful.", form.lblMainStatus.Text)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OpenReadsTheOldParFormat()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            Open(form, "old.dat", OldFormat("13", "0000"))
            ' The bars are listed in a different order than in the new-format test, so the
            ' expected values must be read against this list.
            Assert.Equal({1034, 26, 1241, 120, 40, 5, 414, 620, 41, 52, 517, 1551, 750, 827, 256, 3840, 818, 1024, 3072, -200, 1024, 32, 2048, 409},
                         {form.hsbSpdExt, form.hsbGainScale, form.hsbCurrentPeak, form.hsbGainProp, form.hsbGainIntg, form.hsbGainDerv, form.hsbSpdHome,
                          form.hsbCurrentHome, form.hsbOffset, form.hsbDeadband, form.hsbSpdMoveLOR, form.hsbSpdRet, form.hsbAccel, form.hsbCurrentSeat,
                          form.hsbCutoffLT, form.hsbCutoffUT, form.hsbPositionSer, form.hsbPositionRet, form.hsbPositionExt, form.hsbOffsetHome,
                          form.hsbPositionEmg, form.hsbPwrOnDelay, form.hsbFollowError, form.hsbFaultDelay}.Select(Function(bar) bar.Value))
            Assert.True(form.optFailDisengage.Checked AndAlso form.optFollow420.Checked AndAlso form.chkTorque.Checked AndAlso form.optHomeExt.Checked AndAlso
                        form.optHomeLimit.Checked AndAlso form.mnuDuplex.Checked AndAlso form.opt4maExt.Checked AndAlso form.chkResZero.Checked)
            Assert.True(form.chkFltOutput13.Checked AndAlso form.chkFltOutput12.Checked AndAlso form.chkFltOutput21.Checked AndAlso
                        form.chkFltOutput32.Checked AndAlso form.chkFltOutput43.Checked AndAlso Not form.chkFltOutput11.Checked)
            ' An old file is an R file: the R click sets the version, the ID and the R ranges.
            Assert.Equal({"08.000", "0.250", "8", "2", "09", "R", "264"}, {form.txtStroke.Text, form.txtLead.Text, form.nudMPoles.Value.ToString(),
                         form.lblVersion.Text, form.txtIDNumber.Text, form.gstrVersion, form.hsbGainProp.Maximum.ToString()})
            ' The trailing vbCrLf written by OldFormat stays part of the comment.
            Assert.Equal("Old-format test file" & vbCrLf, form.txtComments.Text)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PrintDrawsTheTwoPageReport()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            ' A PreviewPrintController draws pages into memory instead of sending them to a
            ' printer. GetPreviewPageInfo then holds one entry per page drawn.
            Dim preview As New Drawing.Printing.PreviewPrintController
            form.docPrinter.PrintController = preview
            Using boxes As New Dialogs(DialogResult.OK)
                form.mnuPrint.PerformClick()
                ' Exactly one box, the print dialog titled "Print", is answered OK before the
                ' document is drawn.
                Assert.Equal({"Print"}, boxes.Titles)
            End Using
            Assert.Equal(2, preview.GetPreviewPageInfo().Length)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PortAndLineChoicesAreKeptForTheNextStart()
        Dim form As fclsFormMain = TestForm.Start()
        ' The folder is kept before the form is disposed, so a second form can start on the same
        ' folder and read the INI written by the first.
        Dim folder As String = form.g_AppFolder
        Try
            ' The menus are opened and the item selected before the click, as a user's mouse would
            ' do.
            form.mnuComm.ShowDropDown()
            form.mnuPortSet.ShowDropDown()
            Dim com2 As ToolStripItem = form.mnuPortSet.DropDownItems("mnuCOM2")
            com2.Select()
            com2.PerformClick()
            form.mnuRS485.PerformClick()
            Assert.Equal({" Line type: RS485 ", "  Port setting: COM2  "}, {form.StatusBar1.Panels(0).Text, form.StatusBar1.Panels(1).Text})
            ' The port and line type sit on the third and fourth INI lines, each in quotes. The
            ' lines before them are skipped.
            Assert.Equal({"""COMPORT=COM2""", """LINETYPE=1"""}, File.ReadAllLines(Path.Combine(folder, "CUSTOMER.INI")).Skip(2).Take(2))
        Finally
            form.Dispose()
        End Try
        ' The restart reuses the folder, so only the saved INI can explain the restored port and
        ' line type.
        form = TestForm.Start(folder)
        Try
            Assert.True(CType(form.mnuPortSet.DropDownItems("mnuCOM2"), ToolStripMenuItem).Checked)
            Assert.True(form.mnuRS485.Checked AndAlso Not form.mnuRS232.Checked)
            Assert.Equal({"COM2", " Line type: RS485 "}, {form.srlPort.PortName, form.StatusBar1.Panels(0).Text})
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OptionsMenuAndTheVersionChoice()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.TabControl1.SelectedTab = form.tpgUDLoad
            ' Duplex is hidden under the start options; the INI test shows it available once an
            ' OPTION line is present.
            Assert.False(form.mnuDuplex.Available)
            ' The first click turns auto-detect off and enables the version group; the second
            ' click near the end restores it.
            form.mnuAutoDetect.PerformClick()
            Assert.True(form.gpbVersion.Enabled)
            form.optVersionR.PerformClick()
            ' Choosing R sets the ID to 09, the family to R and the gain range to 264. The status
            ' bar shows the new ID.
            Assert.Equal({"09", "R", "264", "  Current Unit ID# 09 "}, {form.txtIDNumber.Text, form.gstrVersion, form.hsbGainProp.Maximum.ToString(), form.StatusBar1.Panels(2).Text})
            form.optVersionS.PerformClick()
            ' Choosing S moves the ID to 99 and widens the gain range to 520.
            Assert.Equal({"99", "S", "520"}, {form.txtIDNumber.Text, form.gstrVersion, form.hsbGainProp.Maximum.ToString()})
            form.mnuAutoDetect.PerformClick()
            ' The ID prompt starts checked, so one click clears it.
            form.mnuIDPrompt.PerformClick()
            Assert.False(form.gpbVersion.Enabled OrElse form.mnuIDPrompt.Checked)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub EditingTheSetupTabsMarksTheScreenModified()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.TabControl1.SelectedTab = form.tpgModel
            ' Picking the 35 model sets the model string and the window title suffix.
            form.optSL2035.PerformClick()
            form.TabControl1.SelectedTab = form.tpgTuning
            Assert.Equal("35", form.gstrModel)
            Assert.EndsWith("SL4P/SL4Px-35-230", form.Text)
            ' The label echoes the slider value, and any edit sets the file status to modified.
            form.hsbGainProp.Value = 200
            Assert.Equal({"200", "(modified values)"}, {form.lblGainProp.Text, form.lblFileStatus.Text})
            form.hsbOffsetHome.Value = 100
            ' Focus moves are part of the test: the stroke text is asserted as "12.000" only after
            ' focus has moved to txtLead.
            form.txtStroke.Focus()
            form.txtStroke.Text = "12"
            form.txtLead.Focus()
            ' The home offset label is consistent with 100 of 4095 counts over the new stroke: 100
            ' × 12 / 4095 ≈ 0.293, shown as "00.293".
            Assert.Equal({"12.000", "00.293"}, {form.txtStroke.Text, form.lblOffsetHome.Text})
            form.TabControl1.SelectedTab = form.tpgCommand
            form.optFailRet.PerformClick()
            ' A changed choice is highlighted in yellow, as changed values are elsewhere on the
            ' form.
            Assert.True(form.optFailRet.Checked AndAlso form.optFailRet.BackColor = Color.Yellow)
            form.gblnSaved = True
            form.chkFltOutput52.CheckState = CheckState.Checked
            ' Checking any fault box clears the saved flag, even right after it was set.
            Assert.False(form.gblnSaved)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ExitOffersToSaveChangesAndOtherwiseAsks()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.hsbGainProp.Value = 200
            form.dlgSaveFile.FileName = Path.Combine(form.g_AppFolder, "exit.dat")
            ' The five answers are used in order by the five boxes asserted at the end. Yes saves
            ' on exit, and OK, OK go to the save and create boxes. No at the next Confirm Exit
            ' keeps the form open, and Yes at the last lets it close.
            Using boxes As New Dialogs(DialogResult.Yes, DialogResult.OK, DialogResult.OK, DialogResult.No, DialogResult.Yes)
                form.mnuExit.PerformClick()
                ' The Yes answer at exit wrote the file under the preset name.
                Assert.True(File.Exists(form.dlgSaveFile.FileName))
                form.Close()
                Assert.False(form.IsDisposed)
                form.Close()
                Assert.True(form.IsDisposed)
                Assert.Equal({"Confirm Exit", "Save Setup", "Save", "Confirm Exit", "Confirm Exit"}, boxes.Titles)
            End Using
        Finally
            form.Dispose()
        End Try
    End Sub

    ' The rules the jobs rest on.

    <Fact>
    Public Sub SaveThenOpenBringsBackEveryChangedValue()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.optFollow10v.PerformClick()
            ' Each tuple holds a bar and a new value; the values differ from the start values so
            ' the reopen has something to restore.
            For Each change In {(form.hsbGainProp, 300), (form.hsbGainIntg, 45), (form.hsbGainDerv, 6), (form.hsbCurrentPeak, 1500), (form.hsbOffset, -200),
                                (form.hsbOffsetHome, -300), (form.hsbGainScale, 4), (form.hsbSpdExt, 2000), (form.hsbDeadband, 40), (form.hsbSpdHome, 400),
                                (form.hsbCurrentHome, 500), (form.hsbCurrentSeat, 1400), (form.hsbSpdMoveLOR, 600), (form.hsbSpdRet, 3000), (form.hsbCutoffLT, 1000),
                                (form.hsbCutoffUT, 3000), (form.hsbPositionEmg, 20000), (form.hsbPwrOnDelay, 55), (form.hsbFaultDelay, 1234),
                                (form.hsbFollowError, 2222), (form.hsbPositionSer, 2048), (form.hsbAccel, 150), (form.hsbPositionRet, 1000), (form.hsbPositionExt, 3000)}
                change.Item1.Value = change.Item2
            Next
            ' PerformClick on a radio button checks it and clears the others in its group.
            For Each choice As RadioButton In {form.optFailDisengage, form.optHomeLimit, form.optHomeExt, form.opt4maExt}
                choice.PerformClick()
            Next
            form.mnuDuplex.PerformClick()
            form.chkTorque.Checked = True
            form.chkResZero.Checked = False
            ' Each box is flipped, so it differs from its start state whatever that was.
            For Each box As CheckBox In {form.chkFltOutput11, form.chkFltOutput12, form.chkFltOutput23, form.chkFltOutput31, form.chkFltOutput43, form.chkFltOutput52, form.chkFltOutput73, form.chkFltOutput81}
                box.Checked = Not box.Checked
            Next
            form.TabControl1.SelectedTab = form.tpgTuning
            ' The focus moves commit each edited box, as in the editing test.
            form.txtStroke.Focus()
            form.txtStroke.Text = "12.500"
            form.txtLead.Focus()
            form.txtLead.Text = "0.250"
            form.txtStroke.Focus()
            form.nudMPoles.Value = 8
            form.txtIDNumber.Text = "0A"
            form.lblVersion.Text = "3"
            form.txtComments.Text = "round trip"
            ' The snapshot is taken before the save, so the status lines are the only entries that
            ' may differ, and Screen leaves them out.
            Dim changed As List(Of String) = Screen(form)
            Save(form, "changed.dat")
            ' Restoring defaults between save and open means a matching snapshot can only come
            ' from the file, not from controls left unchanged.
            form.mnuDefault.PerformClick()
            form.dlgOpenFile.FileName = form.dlgSaveFile.FileName
            Using boxes As New Dialogs(DialogResult.OK)
                form.mnuOpen.PerformClick()
            End Using
            ' The whole snapshot is compared in walk order, so any value the file fails to carry
            ' shows up as a mismatch.
            Assert.Equal(changed, Screen(form))
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OldTenVoltFileLoadsWholly()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            ' Mode flags "53" and series "0100" are given in place of the "13" and "0000" used in
            ' the other old-file tests.
            Open(form, "old10v.dat", OldFormat("53", "0100"))
            Assert.True(form.optFollow10v.Checked)
            Assert.Equal({100, 1024, 409}, {form.hsbPositionSer.Value, form.hsbPositionEmg.Value, form.hsbFaultDelay.Value})
            Assert.Equal(" File read successful.", form.lblMainStatus.Text)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AnSFileOpensWithTheSRangesAfterAnRFile()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            Open(form, "old.dat", OldFormat("13", "0000"))
            ' The first data word 007B loads as gain 123 in the open test; 012C gives 300. That is
            ' above R's maximum of 264 but within S's 520, so the value only survives if the S
            ' ranges are set before the bars are filled.
            Open(form, "s.dat", Example.Replace("""007B", """012C").Replace("""3R""", """3S"""))
            Assert.Equal({300, 520}, {form.hsbGainProp.Value, form.hsbGainProp.Maximum})
            Assert.True(form.optVersionS.Checked)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub IniOptionsAreReadAndWrittenBack()
        ' A new GUID names the folder, so no INI from an earlier run is found there.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "TordaTec.Tests", Guid.NewGuid().ToString("N"))
        Dim ini As String() = {"""Maker""", """www.maker.example""", """COMPORT=COM2""", """LINETYPE=1""", """OPTION=2XRD"""}
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "CUSTOMER.INI"), ini)
        Dim form As fclsFormMain = TestForm.Start(folder)
        Try
            Assert.True(form.mnuDuplex.Available AndAlso form.mnuRS485.Checked)
            ' The first character of the OPTION value, "2", is kept as gstrTimes.
            Assert.Equal({"2", "COM2"}, {form.gstrTimes, form.srlPort.PortName})
            ' Model 8 with OPTION digit 2 saves the high-resolution bit (64) in byte 21.
            Save(form, "hires.dat")
            ' The data line starts with a quote, and byte 21 sits at hex offset 21 × 2 = 42 after
            ' it. So 1 + 42 is its start and two characters are read. 64 + 8 = 72, which is "48"
            ' in hex.
            Assert.Equal("48", File.ReadAllLines(Path.Combine(folder, "hires.dat"))(0).Substring(1 + 42, 2))
            form.mnuRS485.PerformClick()
            ' Rewriting the INI keeps every line, including the first two and the OPTION line,
            ' exactly as written.
            Assert.Equal(ini, File.ReadAllLines(Path.Combine(folder, "CUSTOMER.INI")))
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub KeyOKAcceptsDigitsPointCommaAndBackspaceOnly()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            ' The nine characters pair in order with the nine results: backspace (code 8), "0",
            ' "9", "." and "," pass, while "a", "-", space and "/" are refused.
            Assert.Equal({True, True, True, True, True, False, False, False, False}, (ChrW(8) & "09.,a- /").Select(Function(c) form.KeyOK(AscW(c))))
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ScaleFactorFollowsTheVersion()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.hsbOffset.Value = 55
            form.gstrVersion = "3R"
            form.ScaleFactor()
            ' The factors are kept as Single, so they are widened to Double and compared through
            ' SingleComparer; exact Double equality with these quotients would fail on rounding.
            Assert.Equal({6 / 4095, 6 / 4095, 6 / 3276, 6 / 3276}, form.gsngScaleFact.Take(4).Select(Function(f) CDbl(f)), New SingleComparer())
            ' ScaleFactor leaves the offset at 0 even though 55 lies inside R's range of -50 to
            ' 59.
            Assert.Equal({264, -50, 59, 4104, 0}, {form.hsbGainProp.Maximum, form.hsbOffset.Minimum, form.hsbOffset.Maximum, form.hsbPositionEmg.Maximum, form.hsbOffset.Value})
            form.gstrVersion = "S"
            form.ScaleFactor()
            Assert.Equal({48 / 32767, 6 / 4095, 6 / 3276, 48 / 26208}, form.gsngScaleFact.Take(4).Select(Function(f) CDbl(f)), New SingleComparer())
            Assert.Equal({520, -255, 264, 27032}, {form.hsbGainProp.Maximum, form.hsbOffset.Minimum, form.hsbOffset.Maximum, form.hsbPositionEmg.Maximum})
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AFileErrorStopsTheOpenWithoutReportingSuccess()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            ' A first line too short for the "par" check; an old file whose deadband (record 12)
            ' is past the slider's range.
            For Each text As String In {"ab" & vbCrLf, OldFormat("13", "0000").Replace("par12     20", "par12     50")}
                ' Both texts go through the same path. The first fails on length, and the second
                ' fails on a record value past the deadband slider's range.
                File.WriteAllText(Path.Combine(form.g_AppFolder, "bad.dat"), text)
                form.dlgOpenFile.FileName = Path.Combine(form.g_AppFolder, "bad.dat")
                Using boxes As New Dialogs(DialogResult.OK)
                    form.mnuOpen.PerformClick()
                    Assert.Equal({"Load Setup", "File Error"}, boxes.Titles)
                End Using
                ' Status text is checked rather than values, since a failed open may leave some
                ' bars already changed.
                Assert.NotEqual(" File read successful.", form.lblMainStatus.Text)
            Next
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CancellingOpenOrSaveKeepsTheChangesUnsaved()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.hsbGainProp.Value = 200
            form.dlgSaveFile.FileName = Path.Combine(form.g_AppFolder, "cancelled.dat")
            ' Cancel answers both dialogs, so each menu shows only its first box and the save's
            ' create prompt never comes.
            Using boxes As New Dialogs(DialogResult.Cancel)
                form.mnuOpen.PerformClick()
                form.mnuSave.PerformClick()
                Assert.Equal({"Load Setup", "Save Setup"}, boxes.Titles)
            End Using
            Assert.Equal(" Displaying modified values.", form.lblMainStatus.Text)
            ' Neither cancelled job may clear the modified state or create the file.
            Assert.False(form.gblnSaved OrElse File.Exists(form.dlgSaveFile.FileName))
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RestoreDefaultsRescalesTheSpeedsToTheDefaultLead()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.TabControl1.SelectedTab = form.tpgTuning
            form.txtLead.Focus()
            form.txtLead.Text = "0.5"
            form.txtStroke.Focus()
            ' The speed label follows the lead. After restoring defaults it is consistent with
            ' scaling by the new lead: 12.51 × 0.200 / 0.5 ≈ 5.00, shown as "05.00".
            Assert.Equal("12.51", form.lblSpdExt.Text)
            form.mnuDefault.PerformClick()
            Assert.Equal({"0.200", "05.00", "(default values)"}, {form.txtLead.Text, form.lblSpdExt.Text, form.lblFileStatus.Text})
        Finally
            form.Dispose()
        End Try
    End Sub

End Class

' Compares scale factors to the precision of the Single they are kept in.
Class SingleComparer
    Implements IEqualityComparer(Of Double)

    Public Overloads Function Equals(ByVal x As Double, ByVal y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
        ' Both values are rounded to Single, so Doubles that differ only beyond Single precision
        ' compare equal.
        Return CSng(x) = CSng(y)
    End Function

    Public Overloads Function GetHashCode(ByVal value As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
        ' The hash also rounds to Single first, so any two values Equals accepts give the same
        ' hash code.
        Return CSng(value).GetHashCode()
    End Function
End Class
