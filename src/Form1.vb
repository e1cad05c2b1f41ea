''' <summary>
''' CH1 window (azimuth and elevation) that the program starts with. It opens the CH1 settings
''' windows, the CH2 and CH3 windows and the version window.
''' </summary>
Public Class Form1
    Dim obj As New Rs232c         'RS232C通信クラスのインスタンス生成
    Private intERRcount As Integer = 10
    Private str1 As String

    Private Sub シリアルポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles シリアルポートToolStripMenuItem.Click
        Dim frm As New Form2()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub ローテーターの種類ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ローテーターの種類ToolStripMenuItem.Click
        Dim frm As New Form3()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub オフセット調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles オフセット調整ToolStripMenuItem.Click
        Dim frm As New Form4()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub フルスケール調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles フルスケール調整ToolStripMenuItem.Click
        Dim frm As New Form5()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    Private Sub 停止角度の補正ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 停止角度の補正ToolStripMenuItem.Click
        Dim frm As New Form7()
        frm.Opener = Me
        frm.Show()
        設定ToolStripMenuItem.Enabled = False    '設定メニュー使用不可
    End Sub

    ''' <summary>
    ''' The CH2 and CH3 windows enable their item again when they close.
    ''' </summary>
    Private Sub CH2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CH2ToolStripMenuItem.Click
        Dim frm As New Form8()
        frm.Opener = Me
        frm.Show()
        CH2ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub CH3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CH3ToolStripMenuItem.Click
        Dim frm As New Form14()
        frm.Opener = Me
        frm.Show()
        CH3ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        Dim frm As New Form6()
        frm.Show()
    End Sub

    ''' <summary>
    ''' 開始: reads the CH1 settings, connects, sends the range, centre and voltage detection
    ''' commands, then polls the position.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim c As New Class1(Application.StartupPath & "\SolteVel.INI")
        strCOMno = c.GetIniString("RS232SET", "RS232PRT", Nothing)
        intBAURATE = Val(c.GetIniString("RS232SET", "RS232BAU", Nothing))
        intDATA = Val(c.GetIniString("RS232SET", "RS232DAT", Nothing))
        strPARITY = c.GetIniString("RS232SET", "RS232PARITY", Nothing)
        intSTOP = Val(c.GetIniString("RS232SET", "RS232STP", Nothing))
        strRtype = c.GetIniString("FUN232RT", "RTYPE", Nothing)
        intVDET_AZ = Val(c.GetIniString("VDET", "AZ", Nothing))
        intVDET_EL = Val(c.GetIniString("VDET", "EL", Nothing))

        Me.Text = "CH1 SolteVel    " & strCOMno
        Dim intPARITY_Set As Integer
        If strPARITY = "even" Then intPARITY_Set = 2
        If strPARITY = "odd" Then intPARITY_Set = 1
        If strPARITY = "none" Then intPARITY_Set = 0
        Dim intSTOP_Set As Integer
        If intSTOP = 1 Then intSTOP_Set = 0
        If intSTOP = 2 Then intSTOP_Set = 2
        If strCOMno.Length >= 5 Then strCOMno = "\\.\" & strCOMno
        If obj.Connect(strCOMno, intBAURATE, intDATA, intPARITY_Set, intSTOP_Set) = False Then
            MsgBox("CH1 RS-232C Not Connected")
            Exit Sub
        End If

        Nop()

        ' Types 0 and 1 turn 360 degrees and the others 450; types 0 and 4 are north-centred.
        If strRtype = "0" Or strRtype = "1" Then obj.Send("P36" & vbCr) Else obj.Send("P45" & vbCr)
        If strRtype = "0" Or strRtype = "4" Then obj.Send("ZN" & vbCr) Else obj.Send("ZS" & vbCr)
        obj.Send("VA" & intVDET_AZ & vbCr)
        obj.Send("VE" & intVDET_EL & vbCr)

        Timer1.Enabled = True

        Button1.Enabled = False
        Button13.Enabled = True
        設定ToolStripMenuItem.Enabled = False
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        obj.Send("C2" & vbCr)
        obj.Read(str1)
        ' The reply carries "AZ=" at characters 5 to 7 and "EL=" at 13 to 15, each followed by
        ' three digits.
        If Mid(str1, 5, 3) = "AZ=" Then Label3.Text = Val(Mid(str1, 8, 3)) & "°"
        If Mid(str1, 13, 3) = "EL=" Then Label4.Text = Val(Mid(str1, 16, 3)) & "°"
        ' The error text appears after 11 empty polls in a row; any reply clears it.
        If str1 = "" Then
            intERRcount = intERRcount - 1
            If intERRcount < 0 Then
                Label5.Text = "CH1 RS-232C read ERR"
            End If
        Else
            Label5.Text = ""
            intERRcount = 10
        End If
        str1 = ""
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Timer1.Enabled = False
        obj.Send("A" & vbCr)
        obj.Send("E" & vbCr)
        obj.Send("S" & vbCr)
        obj.Close()

        Button1.Enabled = True
        Button13.Enabled = False
        設定ToolStripMenuItem.Enabled = True
    End Sub

    Private Sub Form1_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        obj.Close()
    End Sub

    Private Sub Nop()
        System.Threading.Thread.Sleep(2000)
    End Sub
End Class
