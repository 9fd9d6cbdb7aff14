Imports System.IO

' Creates the main form as the program does, with its settings folder in a fresh temporary folder
' instead of the real home.
Module TestForm

    Function Start() As fclsFormMain
        Dim form As New fclsFormMain
        form.g_AppFolder = Path.Combine(Path.GetTempPath(), "TordaTec.Tests", Guid.NewGuid().ToString("N"))
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Picks a port from the Communication menu as a user does; with auto-detect off the user also
    ' picks the line type and family of the drive on it (COM1: S on RS232, COM2: R on RS485).
    Sub ChoosePort(ByVal form As fclsFormMain, ByVal name As String)
        form.mnuComm.ShowDropDown()
        form.mnuPortSet.ShowDropDown()
        Dim item As ToolStripItem = form.mnuPortSet.DropDownItems("mnu" & name)
        item.Select()
        item.PerformClick()
        If Not form.mnuAutoDetect.Checked Then
            form.TabControl1.SelectedTab = form.tpgUDLoad
            If name = "COM1" Then form.mnuRS232.PerformClick() : form.optVersionS.PerformClick()
            If name = "COM2" Then form.mnuRS485.PerformClick() : form.optVersionR.PerformClick()
        End If
    End Sub

End Module

' Answers the modal boxes that the form shows while it is alive, as a user would: each box's title
' is recorded and the box closed with the next answer (the last answer serves every later box).
Class Dialogs
    Implements IDisposable

    Public ReadOnly Titles As New List(Of String)
    Private ReadOnly mAnswers As DialogResult()
    Private WithEvents mTimer As New Timer With {.Interval = 20}

    Sub New(ByVal ParamArray answers As DialogResult())
        mAnswers = answers
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If box.Modal AndAlso box.DialogResult = DialogResult.None Then
                Titles.Add(box.Text)
                box.DialogResult = mAnswers(Math.Min(Titles.Count, mAnswers.Length) - 1)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
