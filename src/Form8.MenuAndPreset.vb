' Wires Form8's settings menu to its sub-forms and sends a preset azimuth to the rotator through
' the shared Rs232c object. Each menu click opens one of Form9 to Form13 without blocking, hands
' it this form as its Opener, and greys out the settings menu. The preset-2 button reads a target
' azimuth from SolteVel.INI. It adds a clockwise or counter-clockwise adjustment, chosen from the
' rotator type in strRtype_2 and the current angle in PB_AZ_deg_2, and sends the result as an M
' command. The other button sends a bare S command.
Option Strict Off
Option Explicit On
Partial Public Class Form8
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' One Rs232c instance serves both button handlers, so the M and S commands go out through the
    ''' same object.
    ''' </summary>
    Dim obj As New Rs232c      '通信用オブジェクト
    Public Opener As System.Windows.Forms.Form

    ''' <summary>
    ''' The next four handlers follow the same pattern: the form is shown modeless, and disabling 設定
    ''' stops another settings form being opened from this menu while this one is up.
    ''' </summary>
    Private Sub シリアルポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles シリアルポートToolStripMenuItem.Click
        Dim frm As New Form9()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub ローテーターの種類ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ローテーターの種類ToolStripMenuItem.Click
        Dim frm As New Form10()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub オフセット調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles オフセット調整ToolStripMenuItem.Click
        Dim frm As New Form11()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub フルスケール調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles フルスケール調整ToolStripMenuItem.Click
        Dim frm As New Form12()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub 停止角度の補正ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 停止角度の補正ToolStripMenuItem.Click
        Dim frm As New Form13()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub
    ''' <summary>
    ''' Direction comes from comparing the preset with PB_AZ_deg_2, and equal values get no
    ''' adjustment. Type values 0 to 4 each have a block, and any other value sends the INI value
    ''' unchanged.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        '_______________________________________________________
        'プリセット2ボタンクリック
        Dim INIfile As String                                 'iniﾌｧｲﾙ

        Dim clsIni As Class1
        INIfile = Application.StartupPath & "\SolteVel.INI"
        clsIni = New Class1(INIfile)

        ' The INI file is read again on every click, so a preset edited in SolteVel.INI takes
        ' effect without a restart. Option Strict Off lets the returned string be used as a number
        ' below.
        intPRESET_AZ_2 = clsIni.GetIniString("PRESET", "AZ_2", Nothing)            'iniから読
        '__________________________________________________________________________________
        '研磨角度
        '__________________________________________________________________________________

        '360°AZ

        If strRtype_2 = 0 Then
            Dim SUB_BUF As Integer                            'プリセット値

            SUB_BUF = intPRESET_AZ_2

            ' For types 0 and 4, both angles in 0 to 359 are folded into 180 to 359: 180 is
            ' subtracted above 179, then 180 is added below 180. The fold writes back into
            ' PB_AZ_deg_2 itself, so the stored angle stays folded after this click.
            If PB_AZ_deg_2 > 179 Then
                PB_AZ_deg_2 = PB_AZ_deg_2 - 180
            End If

            If SUB_BUF > 179 Then
                SUB_BUF = SUB_BUF - 180
            End If

            If PB_AZ_deg_2 < 180 Then
                PB_AZ_deg_2 = PB_AZ_deg_2 + 180
            End If

            If SUB_BUF < 180 Then
                SUB_BUF = SUB_BUF + 180
            End If

            ' Example: preset 90 folds to 270, and PB 300 folds to 120 and then back to 300. Since
            ' 270 < 300, the counter-clockwise adjustment is added.
            If SUB_BUF > PB_AZ_deg_2 Then    '時計回り

                ' The adjustment goes onto the unfolded intPRESET_AZ_2, not onto SUB_BUF, and the
                ' result is clamped to 0 to 360.
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2  '研磨角度調整
                If intPRESET_AZ_2 > 360 Then
                    intPRESET_AZ_2 = 360
                End If
            End If

            If SUB_BUF < PB_AZ_deg_2 Then    '反時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2  '研磨角度調整
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If

        '___________________________________________________
        '180°AZ
        If strRtype_2 = 1 Then
            ' Type 1 compares the raw values with no folding and clamps to 0 to 360.
            If intPRESET_AZ_2 > PB_AZ_deg_2 Then    '時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2  '研磨角度調整
                If intPRESET_AZ_2 > 360 Then
                    intPRESET_AZ_2 = 360
                End If
            End If

            If intPRESET_AZ_2 < PB_AZ_deg_2 Then    '反時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2  '研磨角度調整
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If


        '長島180°AZ
        If strRtype_2 = 2 Then

            ' Types 2 and 3 use the same direct comparison but allow values up to 450.
            If intPRESET_AZ_2 > PB_AZ_deg_2 Then    '時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2  '研磨角度調整
                If intPRESET_AZ_2 > 450 Then
                    intPRESET_AZ_2 = 450
                End If
            End If

            If intPRESET_AZ_2 < PB_AZ_deg_2 Then    '反時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2  '研磨角度調整
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If

        '長島360°AZ
        If strRtype_2 = 3 Then

            If intPRESET_AZ_2 > PB_AZ_deg_2 Then    '時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2  '研磨角度調整
                If intPRESET_AZ_2 > 450 Then
                    intPRESET_AZ_2 = 450
                End If
            End If

            If intPRESET_AZ_2 < PB_AZ_deg_2 Then    '反時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2  '研磨角度調整
                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If
        End If

        '___________________________________________________________________________
        '180°EL
        If strRtype_2 = 4 Then
            Dim SUB_BUF As Integer                                  'プリセット値

            SUB_BUF = intPRESET_AZ_2

            If PB_AZ_deg_2 > 179 Then
                PB_AZ_deg_2 = PB_AZ_deg_2 - 180                  '研磨角度調整
            End If
            If SUB_BUF > 179 Then
                SUB_BUF = SUB_BUF - 180                           '研磨角度調整
            End If

            If PB_AZ_deg_2 < 180 Then
                PB_AZ_deg_2 = PB_AZ_deg_2 + 180                  '研磨角度調整
            End If
            If SUB_BUF < 180 Then
                SUB_BUF = SUB_BUF + 180                           '研磨角度調整
            End If

            If SUB_BUF > PB_AZ_deg_2 Then             '時計回り
                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazr_2  '研磨角度調整
                If intPRESET_AZ_2 > 360 Then
                    intPRESET_AZ_2 = 360
                End If
            End If
            If SUB_BUF < PB_AZ_deg_2 Then             '反時計回り

                intPRESET_AZ_2 = intPRESET_AZ_2 + intADJazl_2  '研磨角度調整

                If intPRESET_AZ_2 < 0 Then
                    intPRESET_AZ_2 = 0
                End If
            End If

            ' Type 4 then remaps the result: values above 179 drop by 360, and anything below 180
            ' gains 180. For example, 200 becomes -160 and then 20, and 90 becomes 270.
            If intPRESET_AZ_2 > 179 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 - 360                 '研磨角度調整
            End If
            If intPRESET_AZ_2 < 180 Then
                intPRESET_AZ_2 = intPRESET_AZ_2 + 180                 '研磨角度調整
            End If
        End If
        '_________________________________________________________________________

        strPRESET_AZ_2 = CStr(intPRESET_AZ_2)                   '文字変換

        ' Zero-padding gives a three-digit angle, e.g. 5 becomes "005" and 45 becomes "045", so
        ' the command reads M005 followed by CR.
        If Len(strPRESET_AZ_2) = 1 Then                '角度がイチの位の数字の場合
            strPRESET_AZ_2 = "00" & strPRESET_AZ_2      '３文字セットにOOつける
        End If
        If Len(strPRESET_AZ_2) = 2 Then                '角度がイチの位の数字の場合
            strPRESET_AZ_2 = "0" & strPRESET_AZ_2       '３文字セットに0つける
        End If

        ' A string longer than three characters, such as "1000", is not sent, and no message is
        ' shown.
        If Len(strPRESET_AZ_2) <= 3 Then
            obj.Send("M")
            obj.Send(strPRESET_AZ_2)
            obj.Send(vbCr)
        End If
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        ' S and CR go out in one Send call, whereas the M command uses three separate calls.
        obj.Send("S" & vbCr)

    End Sub

End Class
