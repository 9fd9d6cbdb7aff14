Imports System.IO
Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub LoadWritesTheIniAndShowsTheDefaults()
        ' Start shows the form and pumps messages once, so loading has run before the checks.
        Dim form As fclsFormMain = TestForm.Start()
        Try
            ' Start gave g_AppFolder a fresh temporary folder, so this INI can only be the one the
            ' form wrote while loading; every line stays in double quotes.
            Dim ini As String() = File.ReadAllLines(Path.Combine(form.g_AppFolder, "CUSTOMER.INI"))
            Assert.Equal({"""Prirerel Design, Inc""", """www.PrirerelDesign.example""", """COMPORT=COM1""", """LINETYPE=0""", """OPTION=1XRS"""}, ini)
            Assert.Equal("06.000", form.txtStroke.Text)
            Assert.Equal("0.200", form.txtLead.Text)
            Assert.Equal(7, form.TabControl1.TabPages.Count)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ClearCommentsAsksFirst()
        Dim form As fclsFormMain = TestForm.Start()
        Try
            form.TabControl1.SelectedTab = form.tpgUDLoad
            form.txtComments.Text = "keep"
            ' The first box gets No and the second Yes, so the first click must keep the text and
            ' the second must clear it.
            Using boxes As New Dialogs(DialogResult.No, DialogResult.Yes)
                form.btnClear.PerformClick()
                Assert.Equal("keep", form.txtComments.Text)
                form.btnClear.PerformClick()
                Assert.Equal("", form.txtComments.Text)
                Assert.Equal({"Clear comments", "Clear comments"}, boxes.Titles)
            End Using
        Finally
            form.Dispose()
        End Try
    End Sub

End Class
