' Stand-in for the rotator controller at the other end of a serial line, a device that is not
' here. It talks on stdin/stdout (socat puts it behind a pty), keeps an azimuth, and an elevation
' when one is given, moves the azimuth over time and answers what the SolteVel windows send.
'   Rotator.exe [azimuth] [elevation]
' Commands end with CR: C2 position, R / L turn, A stop turning, E stop the elevation, S stop all
' and end O2, M### turn to ###, X1..X4 speed, P36 / P45 range, ZN / ZS centre, VA# / VE#, and O2,
' after which a reading line goes out every 500 ms.
Imports System.IO
Imports System.Text
Imports System.Threading

Module Rotator
    Private ReadOnly gate As New Object
    Private output As Stream
    Private az As Double
    Private el As Integer = -1
    Private turn As Integer          '+1 clockwise, -1 anticlockwise, 0 still
    Private target As Integer = -1   'M### target, -1 when none
    Private speed As Integer = 2     'degrees a 100 ms step
    Private maxAz As Integer = 450
    Private o2 As Boolean

    Sub Main(args As String())
        If args.Length > 0 Then az = CInt(args(0))
        If args.Length > 1 Then el = CInt(args(1))
        output = Console.OpenStandardOutput()
        Dim reader As New Thread(AddressOf ReadCommands) With {.IsBackground = True}
        reader.Start()
        Dim tick As Integer
        Do While reader.IsAlive
            Thread.Sleep(100)
            SyncLock gate
                Move()
                tick += 1
                If o2 AndAlso tick Mod 5 = 0 Then Write(Reading())
            End SyncLock
        Loop
    End Sub

    Private Sub ReadCommands()
        Dim input = Console.OpenStandardInput()
        Dim line As New StringBuilder
        Do
            Dim b = input.ReadByte()
            If b < 0 Then Return
            If b = 13 Then
                ' Each command is logged on stderr, so that a run can be followed.
                Console.Error.WriteLine(line.ToString())
                SyncLock gate
                    Handle(line.ToString().Trim())
                End SyncLock
                line.Clear()
            ElseIf b <> 10 Then
                line.Append(ChrW(b))
            End If
        Loop
    End Sub

    Private Sub Handle(cmd As String)
        Select Case True
            Case cmd = "C2"
                Write("C2" & vbCrLf & "AZ=" & Deg(az) & If(el >= 0, "  EL=" & Deg(el), "") & vbCrLf)
            Case cmd = "R" : turn = 1 : target = -1
            Case cmd = "L" : turn = -1 : target = -1
            Case cmd = "A" : turn = 0 : target = -1
            Case cmd = "S" : turn = 0 : target = -1 : o2 = False
            Case cmd = "O2" : o2 = True
            Case cmd = "P36" : maxAz = 360 : az = Math.Min(az, maxAz)
            Case cmd = "P45" : maxAz = 450
            Case cmd.StartsWith("X") AndAlso cmd.Length = 2 AndAlso cmd(1) >= "1"c AndAlso cmd(1) <= "4"c
                speed = AscW(cmd(1)) - AscW("0"c)
            Case cmd.StartsWith("M") AndAlso cmd.Length = 4 AndAlso IsNumeric(cmd.Substring(1))
                target = Math.Min(CInt(cmd.Substring(1)), maxAz) : turn = 0
        End Select
        ' E (the elevation does not move here), ZN, ZS, VA# and VE# need no answer.
    End Sub

    Private Sub Move()
        If target >= 0 Then
            Dim d = target - az
            If Math.Abs(d) <= speed Then
                az = target : target = -1
            Else
                az += Math.Sign(d) * speed
            End If
        ElseIf turn <> 0 Then
            az = Math.Max(0, Math.Min(maxAz, az + turn * speed))
        End If
    End Sub

    ' Seven characters, then 19: "AZ", the A and B readings and, with an elevation, C and D.
    Private Function Reading() As String
        Return "O2DATA " & ("AZ " & Deg(az) & " " & Deg(az) & If(el >= 0, "  " & Deg(el) & " " & Deg(el), "")).PadRight(19) & vbCrLf
    End Function

    Private Function Deg(value As Double) As String
        Return CInt(Math.Round(value)).ToString("000")
    End Function

    Private Sub Write(text As String)
        Dim bytes = Encoding.ASCII.GetBytes(text)
        output.Write(bytes, 0, bytes.Length)
        output.Flush()
    End Sub
End Module
