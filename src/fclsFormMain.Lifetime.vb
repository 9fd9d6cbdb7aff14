Option Compare Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    Public gblnReset As Boolean = True
    Public gblnFromMonitor As Boolean = False
    Public gstrVersion As String = "S" 'Set at startup either "S" or "R"
    ''' <summary>
    ''' Windows-1252 stores every character in exactly one byte, so a string's length equals its
    ''' byte count when sent.
    ''' </summary>
    Public gstrEncoding As String = "Windows-1252" 'Internal representation single byte storage (needed in order to send serial data)
    ''' <summary>
    ''' The VB bound 3 gives four entries, indices 0 to 3, and all start at zero until set.
    ''' </summary>
    Public gsngScaleFact() As Single = New Single(3) {} 'Global scale factors for each axis
    ''' <summary>
    ''' The path is only built here and the folder is not created. Anything that writes under it
    ''' must create the folder first.
    ''' </summary>
    Public g_AppFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Contoso Engineering\SL3Px Positioner"

    ''' <summary>
    ''' The controls exist only after InitializeComponent runs, so no code may use them before this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. On the finalizer path they
        ' may already be gone. components stays Nothing when the form holds no designer
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both paths so the form's window handle is always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
