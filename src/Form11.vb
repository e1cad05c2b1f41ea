' Runs an offset-adjustment screen for a second serial channel. Load reads that channel's port
' settings from SolteVel.INI, opens the port, sends two commands two seconds apart and starts
' Timer1. Timer1 then polls the port and shows replies that carry "AZ". While this form is open,
' the opener's Button1 stays disabled. Button2 and the Closed handler both send "S", close the
' port, stop the timer and re-enable the opener's controls. Opener must hold a Form8 before Load
' runs.
Imports System.Threading

Public Class Form11
    Dim obj As New Rs232c
    Public Opener As Form
    Dim frmForm8 As Form8
    ''' <summary>
    ''' Counts down on empty reads: starting from 10, the error label appears only on the 11th empty
    ''' read in a row (10 down to -1).
    ''' </summary>
    Dim intERRcount As Integer = 10
    Dim str1 As String

    Private Sub Form11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objClass1 As New Class1(Application.StartupPath & "\" & "SolteVel.INI")

        strCOMno_2 = objClass1.GetIniString("RS232SET", "RS232PRT_2", Nothing)
        intBAURATE_2 = Val(objClass1.GetIniString("RS232SET", "RS232BAU_2", Nothing))
        intDATA_2 = Val(objClass1.GetIniString("RS232SET", "RS232DAT_2", Nothing))
        strPARITY_2 = objClass1.GetIniString("RS232SET", "RS232PARITY_2", Nothing)
        intSTOP_2 = Val(objClass1.GetIniString("RS232SET", "RS232STP_2", Nothing))
        strRtype_2 = objClass1.GetIniString("FUN232RT", "RTYPE_2", Nothing)
        intVDET_AZ_2 = Val(objClass1.GetIniString("VDET", "AZ_2", Nothing))

        Dim iParity As Integer
        Dim iStopbit As Integer
        ' Other parity texts leave iParity at 0, and stop-bit values other than 1 or 2 leave
        ' iStopbit at 0, the same as one stop bit.
        If strPARITY_2 = "even" Then iParity = 2
        If strPARITY_2 = "odd" Then iParity = 1
        If strPARITY_2 = "none" Then iParity = 0

        If intSTOP_2 = 1 Then iStopbit = 0
        If intSTOP_2 = 2 Then iStopbit = 2

        '■RS-232C（２Ｆ/Ａ-２３２ＮＴＲ２）ポートオープン
        If strCOMno_2.Length >= 5 Then
            ' Names of five or more characters, such as COM10, get the \\.\ device prefix, while
            ' COM3 stays as is.
            strCOMno_2 = "\\.\" & strCOMno_2
        End If
        ' A failed connect only shows a message, and Load still sends its commands afterwards.
        If obj.Connect(strCOMno_2, intBAURATE_2, intDATA_2, iParity, iStopbit) = False Then
            MsgBox("CH2 RS-232C Connect ERR")
        End If

        '電圧入力測定モード
        obj.Send("VA" & intVDET_AZ_2 & vbCr)

        Label2.Text = "<オフセット調整>" & vbLf & vbLf &
            "水平ローターの表示メーター調整を確認します。LEFTスイッチを押し、コントローラーの水平指示が(0度または180度)の位置になるまで水平ローターを回転させます。" & vbLf & vbLf &
            "A表示部とB表示部が同じ数値になるようにFun-232INFの基板上にあるAZの各ボリュームを調整します。" & vbLf
        ' Blocks the UI thread for two seconds between the two commands.
        Nop2000()
        obj.Send("O2" & vbCr)
        Timer1.Enabled = True

        Label5.Visible = False
        Label6.Visible = False

        frmForm8 = Opener
        frmForm8.Button1.Enabled = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        obj.Send("S" & vbCr)
        obj.Close()
        Timer1.Enabled = False

        frmForm8 = Opener
        frmForm8.設定ToolStripMenuItem.Enabled = True
        frmForm8.Button1.Enabled = True

        Me.Close()
    End Sub

    Private Sub Form11_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' Closing through Button2 also raises Closed, so a second "S" and Close follow Button2's
        ' own.
        obj.Send("S" & vbCr)
        obj.Close()
        Timer1.Enabled = False

        frmForm8 = Opener
        frmForm8.設定ToolStripMenuItem.Enabled = True
        frmForm8.Button1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        obj.Read(str1)
        ' Mid is 1-based, so characters 8 and 9 must be "AZ", and the label then shows up to 19
        ' characters from there.
        If Mid(str1, 8, 2) = "AZ" Then
            Label1.Text = Mid(str1, 8, 19)
        End If
        '受信データ空読みカウント
        If str1 = "" Then
            intERRcount = intERRcount - 1
            If intERRcount < 0 Then
                Label7.Text = "CH2 RS-232C ERR"
            End If
        Else
            Label7.Text = ""
            intERRcount = 10
        End If
        ' Cleared so that the next tick judges only what its own read returns.
        str1 = ""
    End Sub

    Private Sub Nop2000()
        Thread.Sleep(2000)
    End Sub
End Class
