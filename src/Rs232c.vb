Imports System.IO.Ports

''' <summary>
''' One serial line to a rotator controller. Send, Read and Close do nothing while the line is not
''' open, so the windows may call them after a failed Connect or after Close.
''' </summary>
Public Class Rs232c
    Private port As SerialPort

    ''' <summary>
    ''' Opens the line. parity: 0 none, 1 odd, 2 even; stopBits: 0 one, 2 two. A "\\.\" device
    ''' prefix (for COM10 and above) is dropped, since SerialPort takes the plain name.
    ''' </summary>
    Public Function Connect(ByVal portName As String, ByVal baudRate As Integer, ByVal dataBits As Integer, ByVal parity As Integer, ByVal stopBits As Integer) As Boolean
        Close()
        If portName.StartsWith("\\.\") Then portName = portName.Substring(4)
        Try
            port = New SerialPort(portName, baudRate, CType(parity, Parity), dataBits, If(stopBits = 2, IO.Ports.StopBits.Two, IO.Ports.StopBits.One))
            port.Open()
            Return True
        Catch ex As Exception
            port = Nothing
            Return False
        End Try
    End Function

    Public Sub Send(ByVal text As String)
        If port IsNot Nothing Then port.Write(text)
    End Sub

    ''' <summary>Sets text to what has arrived since the last Read, "" when nothing has; it does not wait.</summary>
    Public Sub Read(ByRef text As String)
        text = If(port IsNot Nothing AndAlso port.BytesToRead > 0, port.ReadExisting(), "")
    End Sub

    Public Sub Close()
        If port IsNot Nothing Then port.Close()
        port = Nothing
    End Sub
End Class
