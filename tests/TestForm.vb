Imports System.IO

' Creates the main form as the program does, with its settings folder in the given folder or a
' fresh temporary one instead of the real home.
Module TestForm

    Function Start(Optional ByVal folder As String = Nothing) As fclsFormMain
        Dim form As New fclsFormMain
        form.g_AppFolder = If(folder, Path.Combine(Path.GetTempPath(), "TordaTec.Tests", Guid.NewGuid().ToString("N")))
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
' is recorded and the box answered with the next answer (the last answer serves every later box).
' An OK answer to a box with an accept button presses that button: Mono's file dialogs give OK
' only through their Save/Open button, which takes the FileName the test has set. The press is
' posted, so that a box it opens (the create prompt) is answered by a later tick. A box counts as
' answered while it stays shown, since a file dialog shown again keeps its last DialogResult.
Class Dialogs
    Implements IDisposable

    Public ReadOnly Titles As New List(Of String)
    Private ReadOnly mAnswers As DialogResult()
    Private ReadOnly mAnswered As New List(Of Form)
    Private WithEvents mTimer As New Timer With {.Interval = 20}

    Sub New(ByVal ParamArray answers As DialogResult())
        mAnswers = answers
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        mAnswered.RemoveAll(Function(box) Not box.Visible)
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If box.Modal AndAlso box.Visible AndAlso Not mAnswered.Contains(box) Then
                mAnswered.Add(box)
                Titles.Add(box.Text)
                Dim answer As DialogResult = mAnswers(Math.Min(Titles.Count, mAnswers.Length) - 1)
                If answer = DialogResult.OK AndAlso box.AcceptButton IsNot Nothing Then
                    box.BeginInvoke(New Action(AddressOf box.AcceptButton.PerformClick))
                Else
                    box.DialogResult = answer
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
