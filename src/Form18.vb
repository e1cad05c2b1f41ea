' Runs the CH3 azimuth full-scale check. Load reads the CH3 port settings and azimuth detection
' value from SolteVel.INI into shared fields, opens the port, sends VA, pauses two seconds, sends
' O2 and starts Timer1. Each tick shows the azimuth part of one reply in Label1 and, after a run
' of empty reads, an error in Label7. Cancel and closing send S, close the port, stop the timer
' and enable the settings menu and Button1 of the Form14 held in Opener.
Imports System.Threading


Public Class Form18
    Dim obj As New Rs232c
    Public Opener As Form
    Private frmForm14 As Form14

    Dim intERRcount As Integer = 10
    Dim str1 As String

    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objClass As New Class1(Application.StartupPath & "\SolteVel.INI")

        'Communication With Fun-232RT-3
        strCOMno_3 = objClass.GetIniString("RS232SET", "RS232PRT_3", Nothing)
        intBAURATE_3 = Val(objClass.GetIniString("RS232SET", "RS232BAU_3", Nothing))
        intDATA_3 = Val(objClass.GetIniString("RS232SET", "RS232DAT_3", Nothing))
        strPARITY_3 = objClass.GetIniString("RS232SET", "RS232PARITY_3", Nothing)
        intSTOP_3 = Val(objClass.GetIniString("RS232SET", "RS232STP_3", Nothing))
        strRtype_3 = objClass.GetIniString("FUN232RT", "RTYPE_3", Nothing)

        'VDET Adjust
        intVDET_AZ_3 = Val(objClass.GetIniString("VDET", "AZ_3", Nothing))

        Dim iParity As Integer
        Dim iStopbit As Integer

        ' even, odd and none give 2, 1 and 0; other text leaves 0, as does a stop-bit value other
        ' than 1 or 2.
        If strPARITY_3 = "even" Then
            iParity = 2
        End If

        If strPARITY_3 = "odd" Then
            iParity = 1
        End If

        If strPARITY_3 = "none" Then
            iParity = 0
        End If

        If intSTOP_3 = 1 Then
            iStopbit = 0
        End If
        If intSTOP_3 = 2 Then
            iStopbit = 2
        End If


        ' A port name of five characters or more such as COM10 gets the "\\.\" prefix, while COM1
        ' to COM9 pass unchanged.
        If strCOMno_3.Length >= 5 Then
            strCOMno_3 = "\\.\" & strCOMno_3
        End If
        ' CByte throws OverflowException for a data-bit value outside 0 to 255; a failed connect
        ' only shows a message and Load carries on with the sends.
        If obj.Connect(strCOMno_3, intBAURATE_3, CByte(intDATA_3), iParity, iStopbit) = False Then
            MsgBox("CH3 RS-232C Connect ERR")
        End If

        obj.Send("VA" & intVDET_AZ_3 & vbCr) 'CH3のメータ指示値
        Label2.Text = "<フルスケール調整>" & vbLf & vbLf &
            "水平ローターの表示メーター調整を確認します。" &
            "RIGHTスイッチを押し、コントローラーの水平指示が(360度または450度)の位置になるまで水平ローターを回転させます。" & vbLf & vbLf &
            "A表示部とB表示部が同じ数値になるようにFun-232INFの基板上にあるAZの各ボリュームを調整します。" & vbLf

        '処理の間をあける(2000ms=2秒)
        Call Nop2000()

        obj.Send("O2" & vbCr) 'CH3監視のみ
        Timer1.Enabled = True

        Label5.Visible = False
        Label6.Visible = False

        ' Opener must be a Form14 set before the window is shown, or this conversion fails.
        frmForm14 = Opener
        frmForm14.Button1.Enabled = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        obj.Send("S" & vbCr)
        obj.Close()

        Timer1.Enabled = False

        frmForm14 = Opener

        frmForm14.設定ToolStripMenuItem.Enabled = True

        frmForm14.Button1.Enabled = True

        ' Closing raises Form18_Closed, which sends S, closes the port and enables the same
        ' controls again.
        Me.Close()
    End Sub

    Private Sub Form18_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        obj.Send("S" & vbCr)
        obj.Close()

        Timer1.Enabled = False

        frmForm14 = Opener

        frmForm14.設定ToolStripMenuItem.Enabled = True

        frmForm14.Button1.Enabled = True

    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        obj.Read(str1)
        If Mid$(str1, 8, 2) = "AZ" Then
            Label1.Text = Mid$(str1, 8, 19)
        End If

        ' From 10, the eleventh empty read in a row takes the count to -1 and shows the error; any
        ' reply resets it to 10.
        If str1 = "" Then
            intERRcount = intERRcount - 1
            If intERRcount < 0 Then
                Label7.Text = "CH3 RS-232C ERR"
            End If
        Else
            Label7.Text = ""
            intERRcount = 10
        End If

        ' Emptied each tick, so the next tick sees only what Read puts into it.
        str1 = ""
    End Sub

    'このサブルーチンを呼び出すと、自動的に処理の流れが2秒間停止する
    Private Sub Nop2000()
        Thread.Sleep(2000)
    End Sub
End Class
