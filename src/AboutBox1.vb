''' <summary>
''' Fills the dialog's caption and labels from the application's assembly information when it loads,
''' and closes it when OK is clicked.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Text = "About " & .Title
            lblTitle.Text = .Title
            lblVersion.Text = "Version " & .Version.ToString
            lblCopyright.Text = .Copyright
            lblCompany.Text = .CompanyName
            lblDescription.Text = .Description
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub

End Class
