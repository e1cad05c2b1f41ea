' Drives the rotator window's settings menu and two command buttons. Each settings menu item opens
' its own settings form modelessly, passes this form as Opener and then disables the settings
' menu. Button14 reads a stored preset azimuth from an INI file in the startup folder. It adds a
' right or left correction, chosen by comparing the preset with the current azimuth PB_AZ_deg_3
' under the rules of rotator type strRtype_3, then sends the result through obj as "M", three
' digits and a carriage return. Button15 sends "S" and a carriage return through obj.
Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The settings menu is disabled only after Show, so a second settings form cannot be opened
    ''' from this menu.
    ''' </summary>
    Private Sub シリアルポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles シリアルポートToolStripMenuItem.Click
        Dim frm As New Form15
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub ローテーターの種類ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ローテーターの種類ToolStripMenuItem.Click
        Dim frm As New Form16
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub オフセット調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles オフセット調整ToolStripMenuItem.Click
        Dim frm As New Form17
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub フルスケール調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles フルスケール調整ToolStripMenuItem.Click
        Dim frm As New Form18
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub 停止角度の補正ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 停止角度の補正ToolStripMenuItem.Click
        Dim frm As New Form19
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim clsIni As Class1, INIfile As String
        INIfile = Application.StartupPath & "\SolteVel.INI"
        clsIni = New Class1(INIfile)
        ' The preset comes from the AZ_3 key in the PRESET section and replaces any earlier value.
        intPRESET_AZ_3 = CInt(clsIni.GetIniString("PRESET", "AZ_3", Nothing))

        '方位角---------------------------------------------------

        If strRtype_3 = 0 Then
            ' SUB_BUF holds the preset, so the shift below changes only the copy used for
            ' comparison.
            Dim SUB_BUF As Integer
            SUB_BUF = intPRESET_AZ_3
            ' These two steps keep values from 180 upward and add 180 to values below 180, for
            ' example 200 gives 20 and then 200 again, and 10 gives 190; the shifted value is
            ' written back into PB_AZ_deg_3.
            If PB_AZ_deg_3 > 179 Then PB_AZ_deg_3 -= 180
            If SUB_BUF > 179 Then SUB_BUF -= 180
            If PB_AZ_deg_3 < 180 Then PB_AZ_deg_3 += 180
            If SUB_BUF < 180 Then SUB_BUF += 180
            ' The correction depends on direction; intADJazr_3 is added when the preset lies above
            ' the current position and intADJazl_3 when it lies below, and equal values get no
            ' correction.
            If SUB_BUF > PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazr_3
                If intPRESET_AZ_3 > 360 Then intPRESET_AZ_3 = 360
            End If
            If SUB_BUF < PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazl_3
                If intPRESET_AZ_3 < 0 Then intPRESET_AZ_3 = 0
            End If
        End If

        ' Types 1 to 3 compare raw values, with 0 to 360 limits for types 1 and 4 and 0 to 450 for
        ' types 2 and 3.
        If strRtype_3 = 1 Then
            If intPRESET_AZ_3 > PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazr_3
                If intPRESET_AZ_3 > 360 Then intPRESET_AZ_3 = 360
            End If
            If intPRESET_AZ_3 < PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazl_3
                If intPRESET_AZ_3 < 0 Then intPRESET_AZ_3 = 0
            End If
        End If

        If strRtype_3 = 2 Then
            If intPRESET_AZ_3 > PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazr_3
                If intPRESET_AZ_3 > 450 Then intPRESET_AZ_3 = 450
            End If
            If intPRESET_AZ_3 < PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazl_3
                If intPRESET_AZ_3 < 0 Then intPRESET_AZ_3 = 0
            End If
        End If

        If strRtype_3 = 3 Then
            If intPRESET_AZ_3 > PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazr_3
                If intPRESET_AZ_3 > 450 Then intPRESET_AZ_3 = 450
            End If
            If intPRESET_AZ_3 < PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazl_3
                If intPRESET_AZ_3 < 0 Then intPRESET_AZ_3 = 0
            End If
        End If

        If strRtype_3 = 4 Then
            Dim SUB_BUF As Integer
            SUB_BUF = intPRESET_AZ_3
            If PB_AZ_deg_3 > 179 Then PB_AZ_deg_3 -= 180
            If SUB_BUF > 179 Then SUB_BUF -= 180
            If PB_AZ_deg_3 < 180 Then PB_AZ_deg_3 += 180
            If SUB_BUF < 180 Then SUB_BUF += 180
            If SUB_BUF > PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazr_3
                If intPRESET_AZ_3 > 360 Then intPRESET_AZ_3 = 360
            End If
            If SUB_BUF < PB_AZ_deg_3 Then
                intPRESET_AZ_3 += intADJazl_3
                If intPRESET_AZ_3 < 0 Then intPRESET_AZ_3 = 0
            End If
            ' These two steps map the corrected value back, for example 200 becomes -160 and then
            ' 20, and 100 becomes 280.
            If intPRESET_AZ_3 > 179 Then intPRESET_AZ_3 -= 360
            If intPRESET_AZ_3 < 180 Then intPRESET_AZ_3 += 180
        End If

        ' Values are padded with zeros to three characters, for example 5 becomes "005".
        strPRESET_AZ_3 = CStr(intPRESET_AZ_3)
        If Len(strPRESET_AZ_3) = 1 Then strPRESET_AZ_3 = "00" & strPRESET_AZ_3
        If Len(strPRESET_AZ_3) = 2 Then strPRESET_AZ_3 = "0" & strPRESET_AZ_3
        ' A string longer than three characters, such as "-160", leaves the method before anything
        ' is sent.
        If Len(strPRESET_AZ_3) > 3 Then Exit Sub
        ' The command goes out as three writes: "M", then the digits, then a carriage return.
        obj.Send("M")
        obj.Send(strPRESET_AZ_3)
        obj.Send(vbCr)

    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' "S" and the carriage return are sent in a single write.
        obj.Send("S" & vbCr)
    End Sub

End Class
