' Stand-in for System.IO.Ports.SerialPort, compiled in only off Windows (TordaTec.vbproj).
' Mono's SerialPort cannot serve this program: ReceivedBytesThreshold throws
' NotImplementedException, DataReceived is never raised and Open fails on a pseudo-terminal.
' Visual Basic binds System.IO.Ports.SerialPort to this class ahead of System.dll's, so the form's
' code is unchanged. Its ports are those of the drive stand-in (DriveStandIn.vb): each frame
' written goes to the drive on the port, and what comes back waits in the input buffer.
Imports System.ComponentModel
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs

        Public ReadOnly Property EventType As SerialData = SerialData.Chars
    End Class

    Public Class SerialPort
        Inherits Component

        Public Property BaudRate As Integer = 9600
        Public Property DtrEnable As Boolean
        Public Property RtsEnable As Boolean
        Public Property ReadBufferSize As Integer = 4096
        Public Property WriteBufferSize As Integer = 2048
        Public Property ReceivedBytesThreshold As Integer = 1
        Public Property Encoding As Text.Encoding = New Text.ASCIIEncoding
        Public Property PortName As String = "COM1"
        Public ReadOnly Property IsOpen As Boolean
        Public ReadOnly Property BytesToWrite As Integer = 0

        Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Private ReadOnly mInput As New List(Of Byte)
        Private mDrive As TordaTec.DriveStandIn
        Private mLine As Concurrent.BlockingCollection(Of Byte())

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Shared Function GetPortNames() As String()
            Return TordaTec.DriveStandIn.PortNames
        End Function

        Public Sub Open()
            If _IsOpen Then Throw New InvalidOperationException("The port is already open.")
            If Array.IndexOf(GetPortNames(), PortName) < 0 Then Throw New IOException("The port '" & PortName & "' does not exist.")
            mDrive = TordaTec.DriveStandIn.OnPort(PortName)
            mLine = New Concurrent.BlockingCollection(Of Byte())
            Dim worker As New Thread(AddressOf Carry) With {.IsBackground = True}
            _IsOpen = True
            worker.Start(mLine)
        End Sub

        Public Sub Close()
            If Not _IsOpen Then Exit Sub
            _IsOpen = False
            mLine.CompleteAdding()
            DiscardInBuffer()
        End Sub

        Public Sub Write(ByVal text As String)
            If Not _IsOpen Then Throw New InvalidOperationException("The port is closed.")
            mLine.Add(Encoding.GetBytes(text))
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock mInput
                    Return mInput.Count
                End SyncLock
            End Get
        End Property

        Public Function ReadExisting() As String
            SyncLock mInput
                Dim text As String = Encoding.GetString(mInput.ToArray())
                mInput.Clear()
                Return text
            End SyncLock
        End Function

        Public Sub DiscardInBuffer()
            SyncLock mInput
                mInput.Clear()
            End SyncLock
        End Sub

        Public Sub DiscardOutBuffer()
        End Sub

        ' Worker thread: takes each written frame off the line in order, lets the drive answer
        ' after the frame's transmission time at 19200 baud, buffers what comes back and raises
        ' DataReceived once the buffered count reaches ReceivedBytesThreshold.
        Private Sub Carry(ByVal line As Object)
            For Each frame As Byte() In CType(line, Concurrent.BlockingCollection(Of Byte())).GetConsumingEnumerable()
                Thread.Sleep(1 + frame.Length \ 2)
                If mDrive Is Nothing OrElse Not _IsOpen Then Continue For
                Dim back As Byte() = mDrive.Answer(frame)
                If back.Length = 0 Then Continue For
                Thread.Sleep(1 + back.Length \ 2)
                SyncLock mInput
                    mInput.AddRange(back)
                End SyncLock
                If _IsOpen AndAlso BytesToRead >= ReceivedBytesThreshold Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs)
            Next
        End Sub
    End Class

End Namespace
