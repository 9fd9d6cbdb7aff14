' Stand-in for the servo drives behind the serial ports (a device is not rebuilt): each port that
' SerialPort.GetPortNames lists has one drive on its line.
Public Class DriveStandIn

    Public Shared ReadOnly PortNames As String() = {"COM1", "COM2"}

    ' The drive on the named port, or Nothing where none is attached.
    Public Shared Function OnPort(ByVal portName As String) As DriveStandIn
        Return Nothing
    End Function

    ' Everything that comes back on the line for one written frame (echo included).
    Public Function Answer(ByVal frame As Byte()) As Byte()
        Return New Byte() {}
    End Function
End Class
