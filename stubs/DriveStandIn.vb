' Stand-in for the servo drives behind the serial ports (a device is not rebuilt): each port that
' SerialPort.GetPortNames lists has one drive on its line. COM1 holds an "S" drive (Modbus-RTU
' frames with CRC16) on an RS232 line that echoes every frame ahead of the reply; COM2 holds an
' "R" drive (address byte, two command letters, payload, CR) on an RS485 line without echo. Each
' drive answers its own address and &H99, stays silent on everything else, keeps its settings for
' the whole process and computes every reply from them and from a small simulated actuator.
Imports System.Linq

Public MustInherit Class DriveStandIn

    Public Shared ReadOnly PortNames As String() = {"COM1", "COM2"}
    Private Shared ReadOnly Drives As New Dictionary(Of String, DriveStandIn) From {{"COM1", New SDrive}, {"COM2", New RDrive}}

    Protected Echoes As Boolean
    Protected ReadOnly Actuator As New SimulatedActuator

    ' The drive on the named port, or Nothing where none is attached.
    Public Shared Function OnPort(ByVal portName As String) As DriveStandIn
        Dim drive As DriveStandIn = Nothing
        Drives.TryGetValue(portName, drive)
        Return drive
    End Function

    ' Everything that comes back on the line for one written frame (echo included). A frame the
    ' drive cannot take is ignored, as a drive ignores line noise.
    Public Function Answer(ByVal frame As Byte()) As Byte()
        Dim back As Byte() = Nothing
        SyncLock Me
            Try
                back = Reply(frame)
            Catch ex As Exception
            End Try
        End SyncLock
        Return If(Echoes, frame, New Byte() {}).Concat(If(back, New Byte() {})).ToArray()
    End Function

    ' The drive's own reply to a frame, or Nothing when it stays silent.
    Protected MustOverride Function Reply(ByVal frame As Byte()) As Byte()

    ' One byte per character, for the ASCII letters and raw payload bytes of the frames.
    Protected Shared Function Bytes(ByVal text As String) As Byte()
        Return text.Select(Function(c) CByte(AscW(c))).ToArray()
    End Function
End Class

' The actuator the drive moves: it travels back and forth between 10 % and 90 % of its LVDT range,
' dwells at each end, warms while it moves and cools while it dwells. It takes one step for each
' frame its drive takes.
Public Class SimulatedActuator
    Public Position As Integer = 2048            ' LVDT counts, 0..4095
    Public Target As Integer = 3686
    Public Speed As Integer                      ' counts per step, signed
    Public Temperature As Double = 312           ' tenths of a degree Celsius
    Private mDwell As Integer

    Public ReadOnly Property Extending As Boolean
        Get
            Return Target > 2048
        End Get
    End Property

    Public Sub [Step]()
        If Position = Target Then
            mDwell += 1
            If mDwell > 5 Then Target = 4096 - Target : mDwell = 0
        End If
        Speed = Math.Max(-60, Math.Min(60, Target - Position))
        Position += Speed
        Temperature += Math.Abs(Speed) / 10 - (Temperature - 280) / 50
    End Sub
End Class

' The "S" drive: holding registers 0..36 (parameter block), &H30..&H3C (fault occurrence date and
' nine counters), &H3E (00 ID) and &H3F (version); &H80 takes the LVDT capture commands.
Friend Class SDrive
    Inherits DriveStandIn

    Private ReadOnly mRegs(&H3F) As Integer

    Sub New()
        Echoes = True
        ' Factory set: stroke 4.000, lead 0.250, 8 poles, accel 1.50, every value inside the
        ' program's slider ranges.
        Dim factory As Integer() = {&H64, &H28, &H5, &H500, &HFFFB, &H2, &HC30, &HC8, &H271, &H619,
            &H8, &H5, &H800, &H2, &H100, &H100, &H1, &H120, &H200, &H600, &H0, &H10, &HF00, &H400,
            &H14, &H400, &H800, &H4442, &H4444, &H34, &H96, &H4, &H0, &HFA, &H4, &H300, &HD00}
        factory.CopyTo(mRegs, 0)
        ' Last fault: Thursday 12 March 2026, 14:07; counters motor thermal .. overload.
        Dim history As Integer() = {&H40C, &H3, 2026, &HE07, 3, 0, 1, 0, 2, 0, 0, 5, 1}
        history.CopyTo(mRegs, &H30)
        mRegs(&H3E) = &H5
        mRegs(&H3F) = &H3453                     ' "4S"
    End Sub

    Protected Overrides Function Reply(ByVal f As Byte()) As Byte()
        If f.Length < 8 OrElse Crc(f, f.Length - 2) <> f(f.Length - 2) + 256 * f(f.Length - 1) Then Return Nothing
        If f(0) <> mRegs(&H3E) And f(0) <> &H99 Then Return Nothing
        Actuator.Step()
        Dim start As Integer = f(2) * 256 + f(3), count As Integer = f(4) * 256 + f(5)
        Select Case f(1)
            Case 3
                If start + count > mRegs.Length Then Return Nothing
                Return WithCrc({f(0), f(1), CByte(2 * count)}.Concat(Words(mRegs.Skip(start).Take(count))))
            Case 4
                If start + count > 12 Then Return Nothing
                Return WithCrc({f(0), f(1), CByte(2 * count)}.Concat(Words(Inputs().Skip(start).Take(count))))
            Case &H10
                If f.Length <> 9 + 2 * count OrElse f(6) <> 2 * count Then Return Nothing
                For i As Integer = 0 To count - 1
                    Store(start + i, f(7 + 2 * i) * 256 + f(8 + 2 * i))
                Next
                Return WithCrc(f.Take(6))
        End Select
        Return Nothing
    End Function

    Private Sub Store(ByVal register As Integer, ByVal value As Integer)
        Select Case register
            Case &H80                            ' "RE" / "RR": capture the LVDT position
                If value = &H5245 Then mRegs(36) = Actuator.Position
                If value = &H5252 Then mRegs(35) = Actuator.Position
            Case &H3E                            ' the drive's ID; it answers there at once
                mRegs(register) = value And &HFF
            Case Is < &H3F
                mRegs(register) = value
        End Select
    End Sub

    ' Input registers 0..11 as the monitor reads them, from the actuator's present state.
    Private Function Inputs() As Integer()
        Dim a As SimulatedActuator = Actuator
        Dim atStop As Boolean = a.Position = a.Target
        Dim current As Integer = 2048 + 30 * a.Speed + If(a.Speed = 0, 40, 0)
        Return {a.Position, 2048 + (a.Target - a.Position) \ 8, a.Target \ 2, CInt(a.Temperature), current,
            1200 + Math.Abs(a.Speed) * 10, a.Position, If(a.Temperature > 500, &H20, 0),
            If(a.Extending, 1, 2), If(atStop, If(a.Extending, 1, 2), 4),
            0, a.Position}
    End Function

    Private Shared Function Words(ByVal values As IEnumerable(Of Integer)) As IEnumerable(Of Byte)
        Return values.SelectMany(Function(v) {CByte((v >> 8) And &HFF), CByte(v And &HFF)})
    End Function

    Private Shared Function WithCrc(ByVal body As IEnumerable(Of Byte)) As Byte()
        Dim frame As Byte() = body.ToArray()
        Dim crc16 As Integer = Crc(frame, frame.Length)
        Return frame.Concat({CByte(crc16 And &HFF), CByte(crc16 >> 8)}).ToArray()
    End Function

    ' CRC-16 as Modbus RTU computes it (start &HFFFF, reflected polynomial &HA001).
    Private Shared Function Crc(ByVal data As Byte(), ByVal length As Integer) As Integer
        Dim value As Integer = &HFFFF
        For i As Integer = 0 To length - 1
            value = value Xor data(i)
            For bit As Integer = 1 To 8
                value = If((value And 1) = 1, (value >> 1) Xor &HA001, value >> 1)
            Next
        Next
        Return value
    End Function
End Class

' The "R" drive: the 32 parameters of the program's PCodeLoad, kept in the form they are read back
' in, its raw ID, version "RV" and the LVDT capture commands RH / RL into SH / SL.
Friend Class RDrive
    Inherits DriveStandIn

    Private mID As Byte = 3
    Private ReadOnly mPars As New Dictionary(Of String, Byte())

    Sub New()
        ' Factory set, as read back: stroke 4.000, lead 0.250, 8 poles with resolver zero.
        For Each p As String In {"RC0625", "MV40", "LG02", "CL60", "HV08", "HC12", "RF01", "OF-05", "DB02",
                "VL15", "MR45", "AC0300", "NP4", "SC14", "TS04000", "TL0250", "MD8", "O1DB", "O2DD",
                "HOO" & ChrW(0) & ChrW(200), "DY" & ChrW(20), "PG64", "IG28", "DG05", "DP" & ChrW(4) & ChrW(0),
                "LC" & ChrW(0) & ChrW(16), "UC" & ChrW(15) & ChrW(0), "FE" & ChrW(8) & ChrW(0),
                "FT" & ChrW(4) & ChrW(43), "SL" & ChrW(3) & ChrW(0), "SH" & ChrW(13) & ChrW(0), "SS0000"}
            mPars(p.Substring(0, 2)) = Bytes(p.Substring(2))
        Next
    End Sub

    Protected Overrides Function Reply(ByVal f As Byte()) As Byte()
        If f.Length < 4 OrElse f(f.Length - 1) <> 13 OrElse (f(0) <> mID + &H90 And f(0) <> &H99) Then Return Nothing
        Dim code As String = ChrW(f(1)) & ChrW(f(2))
        Dim payload As Byte() = f.Skip(3).Take(f.Length - 4).ToArray()
        Actuator.Step()
        If payload.Length > 0 Then              ' a write: no reply
            If code = "ID" Then mID = payload(0)
            If mPars.ContainsKey(code) Then mPars(code) = ReadBack(code, payload)
            Return Nothing
        End If
        Select Case code
            Case "RV"
                Return Bytes("RV2R" & vbCr)
            Case "ID"
                Return Bytes("ID" & ChrW(mID) & vbCr)
            Case "RH", "RL"                      ' capture the LVDT position; no reply
                mPars(If(code = "RH", "SH", "SL")) = {CByte(Actuator.Position >> 8), CByte(Actuator.Position And &HFF)}
                Return Nothing
        End Select
        If Not mPars.ContainsKey(code) Then Return Nothing
        Return Bytes(code).Concat(mPars(code)).Concat({CByte(13)}).ToArray()
    End Function

    ' The drive keeps values: bit 7 of a written DY byte and of the first byte of the two-byte
    ' values is a write marker, and the gains come back as two digits offset from "0".
    Private Shared Function ReadBack(ByVal code As String, ByVal p As Byte()) As Byte()
        Select Case code
            Case "DY"
                Return {CByte((p(0) - 128) And &HFF)}
            Case "PG", "IG", "DG"
                Return {CByte((p(0) - 128 + 48) And &HFF), CByte((p(1) + 48) And &HFF)}
            Case "DP", "LC", "UC", "FE", "FT", "SL", "SH"
                Return {CByte((p(0) - 128) And &HFF), p(1)}
        End Select
        Return p
    End Function
End Class
