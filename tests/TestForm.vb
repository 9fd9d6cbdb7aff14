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

End Module
