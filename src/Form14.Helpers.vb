Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    Private Sub Nop()
        ' Blocks the calling thread for two seconds.
        System.Threading.Thread.Sleep(2000)
    End Sub

    ''' <summary>
    ''' Shifts the angle by 180 and writes it back through ByRef, changing the caller's variable; 90
    ''' gives 270, 200 gives 20.
    ''' </summary>
    Public Function S2n(ByRef s_deg As Integer) As Integer

        If s_deg < 180 Then
            s_deg += 180
        ElseIf s_deg > 180 Then
            s_deg -= 180

        ElseIf s_deg = 180 Then
            s_deg = 0
        ElseIf s_deg = 0 Then
            s_deg = 180
        End If
        Return s_deg
    End Function


End Class
