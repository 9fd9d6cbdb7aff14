Imports System.IO
Imports Xunit

' The drive jobs of "Drive communication" run from their buttons against the drive stand-in:
' COM1 an S drive on an echoing RS232 line, COM2 an R drive on RS485. The drives keep their
' settings for the whole run, so no test checks a value that another one changes, and a test that
' changes a drive's ID gives it back.
Public Class DriveTests

    <Fact>
    Public Sub UploadFillsTheControlsFromEitherDrive()
        Using form As fclsFormMain = TestForm.Start()
            For Each port As String In {"COM1", "COM2"}
                ChoosePort(form, port)
                form.mnuDefault.PerformClick()
                Click(form, form.btnRead, "Upload Data")
                Assert.Equal({"04.000", "0.250", " Upload complete."}, {form.txtStroke.Text, form.txtLead.Text, form.lblMainStatus.Text})
                Assert.Equal({-5, 8}, {form.hsbOffset.Value, CInt(form.nudMPoles.Value)})
                Assert.True(form.optFailRet.Checked And form.optHomeExt.Checked)
                ' A retract speed shown for another lead reads at the uploaded lead after the upload.
                form.TabControl1.SelectedTab = form.tpgTuning
                form.txtLead.Focus()
                form.txtLead.Text = "0.500"
                form.txtStroke.Focus()
                Click(form, form.btnRead, "Upload Data")
                Assert.Equal(If(port = "COM1", "09.38", "05.68"), form.lblSpdRet.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DownloadedValuesComeBackAfterRestoringTheDefaults()
        Using form As fclsFormMain = TestForm.Start()
            For Each port As String In {"COM1", "COM2"}
                Manual(form, port)
                Click(form, form.btnRead, "Upload Data")
                form.hsbGainProp.Value = 150
                form.hsbSpdExt.Value = 1241
                form.hsbOffsetHome.Value = -300
                Click(form, form.btnSend, "Download Data")
                Assert.Equal(" Download complete.", form.lblMainStatus.Text)
                form.mnuDefault.PerformClick()
                Click(form, form.btnRead, "Upload Data")
                Assert.Equal({150, 1241, -300}, {form.hsbGainProp.Value, form.hsbSpdExt.Value, form.hsbOffsetHome.Value})
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DriveIdReadsAndSendsOnEitherDrive()
        Using form As fclsFormMain = TestForm.Start()
            ' The S drive with auto-detect off, the R drive with it on.
            For Each drive As String() In {({"COM1", "05", "4", "12"}), ({"COM2", "03", "2", "0A"})}
                If drive(0) = "COM1" Then Manual(form, "COM1")
                If drive(0) = "COM2" Then ChoosePort(form, "COM2") : form.mnuAutoDetect.PerformClick()
                Click(form, form.btnReadIDNum, "Read ID number")
                Assert.Equal({drive(1), drive(2)}, {form.txtIDNumber.Text, form.lblVersion.Text})
                form.txtIDNumber.Text = drive(3)
                Click(form, form.btnSendIDNum, "Read ID number")
                form.txtIDNumber.Text = "00"
                Click(form, form.btnReadIDNum, "Read ID number")
                Assert.Equal(drive(3), form.txtIDNumber.Text)
                Click(form, form.btnRead, "Upload Data")
                Assert.Equal(" Upload complete.", form.lblMainStatus.Text)
                form.txtIDNumber.Text = drive(1)
                Click(form, form.btnSendIDNum, "Read ID number")
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AutoDetectTakesFamilyAndLineTypeFromWhatItHears()
        Using form As fclsFormMain = TestForm.Start()
            ' Each port starts with the other family's settings chosen by hand.
            For Each isS As Boolean In {True, False}
                Manual(form, If(isS, "COM1", "COM2"))
                If isS Then form.mnuRS485.PerformClick() : form.optVersionR.PerformClick()
                If Not isS Then form.mnuRS232.PerformClick() : form.optVersionS.PerformClick()
                form.mnuAutoDetect.PerformClick()
                Click(form, form.btnReadIDNum, "Read ID number")
                Assert.Equal({isS, isS, Not isS}, {form.optVersionS.Checked, form.mnuRS232.Checked, form.mnuRS485.Checked})
                Assert.Equal(If(isS, &H208, &H108), form.hsbGainProp.Maximum)
                Assert.Contains(If(isS, """LINETYPE=0""", """LINETYPE=1"""), File.ReadAllLines(Path.Combine(form.g_AppFolder, "CUSTOMER.INI")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CrcIsModbusOverTheFrameBytesAndSixFailuresGiveUp()
        Using form As fclsFormMain = TestForm.Start()
            Dim crc As String = ""
            form.CRC16(Frame(&H99, 3, 0, &H3F, 0, 1), crc)
            Assert.Equal(Frame(&HA8, &H1E), crc)
            form.CRC16(Frame(&H99, &H10, 0, &H3E, 0, 1, 2, 0, 5), crc)
            Assert.Equal(Frame(&HA9, &H4B), crc)

            Using boxes As New Dialogs(DialogResult.OK)
                For attempt As Integer = 1 To 6
                    form.gblnWaiting = False
                    form.gblnOkCRC = False
                    form.WaitOKCRC()
                    Assert.Equal(If(attempt < 6, "<<CRC checksum failure. . .", "<<Communication failure."), form.lblMainStatus.Text)
                Next
                Assert.Equal({"Communication Status"}, boxes.Titles)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EchoAheadOfAnUnexpectedReplyFailsItsCrc()
        Using form As fclsFormMain = TestForm.Start()
            Manual(form, "COM1")
            form.mnuRS485.PerformClick()
            Click(form, form.btnRead, "Upload Data", "Communication Status")
            Assert.Equal({"06.000", "<<Communication failure."}, {form.txtStroke.Text, form.lblMainStatus.Text})
            ' Echo and reply together are more bytes than the reply's threshold: they are read.
            Assert.NotEmpty(form.gstrRxd)

            form.mnuRS232.PerformClick()
            Click(form, form.btnRead, "Upload Data")
            Assert.Equal("04.000", form.txtStroke.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RDriveReadBackFormsVerifyAtTheirByteEdges()
        Using form As fclsFormMain = TestForm.Start()
            ChoosePort(form, "COM2")
            Click(form, form.btnRead, "Upload Data")
            form.hsbGainIntg.Value = &HF
            form.hsbGainDerv.Value = &HF0
            form.hsbPwrOnDelay.Value = 109
            form.hsbCutoffLT.Value = 13
            form.hsbFollowError.Value = 4104
            form.hsbOffsetHome.Value = -1
            Click(form, form.btnSend, "Download Data")
            Assert.Equal(" Download complete.", form.lblMainStatus.Text)
            form.mnuDefault.PerformClick()
            Click(form, form.btnRead, "Upload Data")
            Assert.Equal({&HF, &HF0, 109, 13, 4104, -1}, {form.hsbGainIntg.Value, form.hsbGainDerv.Value,
                form.hsbPwrOnDelay.Value, form.hsbCutoffLT.Value, form.hsbFollowError.Value, form.hsbOffsetHome.Value})
        End Using
    End Sub

    <Fact>
    Public Sub OneDigitIdVerifiesAgainstItsTwoDigitReadBack()
        Using form As fclsFormMain = TestForm.Start()
            ChoosePort(form, "COM2")
            form.txtIDNumber.Text = "A"
            Click(form, form.btnSendIDNum, "Read ID number")
            Assert.Equal(" Download complete.", form.lblMainStatus.Text)
            form.txtIDNumber.Text = "03"
            Click(form, form.btnSendIDNum, "Read ID number")
            Assert.Equal(" Download complete.", form.lblMainStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NoReplyAtTheIdIsDriveNotResponding()
        Using form As fclsFormMain = TestForm.Start()
            Manual(form, "COM2")
            form.txtIDNumber.Text = "0E"
            Click(form, form.btnRead, "Upload Data", "Communication Error")
            Assert.Equal({"06.000", " Communication error."}, {form.txtStroke.Text, form.lblMainStatus.Text})
            ' ID 99 on R, as an opened settings file can set it: its address byte passes &HFF,
            ' and the frames take the low byte, &H29, where no drive answers.
            form.txtIDNumber.Text = "99"
            Click(form, form.btnRead, "Upload Data", "Communication Error")
            Click(form, form.btnSend, "Download Data", "Communication Error")
            Assert.Equal(" Communication error.", form.lblMainStatus.Text)
        End Using
    End Sub

    ' Auto-detect on a port that is gone (named in CUSTOMER.INI) reports the error once and sends
    ' nothing.
    <Fact>
    Public Sub AutoDetectOnAPortThatIsGoneStopsTheJob()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "TordaTec.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "CUSTOMER.INI"), {"""Maker""", """www.maker.example""", """COMPORT=COM3""", """LINETYPE=0""", """OPTION=1XRS"""})
        Using form As fclsFormMain = TestForm.Start(folder)
            Click(form, form.btnReadIDNum, "Read ID number", "General Error")
        End Using
    End Sub

    ' Clicks a button on the Upload/Download tab, answers the ID prompt and closes any message
    ' after it; the boxes shown must have the titles given.
    Private Shared Sub Click(ByVal form As fclsFormMain, ByVal button As Button, ByVal ParamArray titles As String())
        form.TabControl1.SelectedTab = form.tpgUDLoad
        Using boxes As New Dialogs(If(titles(0) = "Read ID number", DialogResult.OK, DialogResult.Yes))
            button.PerformClick()
            Assert.Equal(titles, boxes.Titles)
        End Using
    End Sub

    ' Auto-detect off, with the port's line type and drive family chosen by hand.
    Private Shared Sub Manual(ByVal form As fclsFormMain, ByVal port As String)
        If form.mnuAutoDetect.Checked Then form.mnuAutoDetect.PerformClick()
        ChoosePort(form, port)
    End Sub

    ' Bytes as the program's frames carry them, one Windows-1252 character each.
    Private Shared Function Frame(ByVal ParamArray bytes As Byte()) As String
        Return Text.Encoding.GetEncoding(1252).GetString(bytes)
    End Function

    <Fact>
    Public Sub AccelSplitsIntoWholePartAndPositiveFraction()
        Using form As fclsFormMain = TestForm.Start()
            form.hsbAccel.Value = 40                        ' 51.2 / (40 / 6) = 7.68
            Dim drive As String = "", file As String = ""
            form.DataDownload(drive)
            form.DataSave2(file)
            For Each data As String In {drive, file}
                Dim b As Byte() = Text.Encoding.GetEncoding(form.gstrEncoding).GetBytes(data)
                Assert.Equal(7, b(10) * 256 + b(11))
                Assert.InRange(b(12) * 256 + b(13), 679 * 65, 680 * 65)
            Next
        End Using
    End Sub

End Class
