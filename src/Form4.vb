''' <summary>
''' Drives an offset-adjustment screen over a serial link, showing instructions in Label2 and
''' incoming readings in Label1. Load reads port settings and two values from the INI file next to
''' the program, opens the port through Rs232c, sends the two values, waits, sends "O2" and starts
''' Timer1. Each tick reads the port, shows a matching reply and tracks empty reads. Closing sends
''' "S", closes the port and re-enables the opener's controls, so Opener must hold a Form1 before
''' the form is shown.
''' </summary>
Public Class Form4
    Dim obj As New Rs232c
    Public Opener As Form
    Private frmForm1 As Form1
    Private str1 As String
    ''' <summary>
    ''' Starts at 10 and is reset to 10 by every non-empty read.
    ''' </summary>
    Private intERRcount As Integer = 10
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ini As New Class1(Application.StartupPath & "\SolteVel.INI")
        strCOMno = ini.GetIniString("RS232SET", "RS232PRT", Nothing)
        intBAURATE = Val(ini.GetIniString("RS232SET", "RS232BAU", Nothing))
        intDATA = Val(ini.GetIniString("RS232SET", "RS232DAT", Nothing))
        strPARITY = ini.GetIniString("RS232SET", "RS232PARITY", Nothing)
        intSTOP = Val(ini.GetIniString("RS232SET", "RS232STP", Nothing))
        strRtype = ini.GetIniString("FUN232RT", "RTYPE", Nothing)
        intVDET_AZ = Val(ini.GetIniString("VDET", "AZ", Nothing))
        intVDET_EL = Val(ini.GetIniString("VDET", "EL", Nothing))

        Dim intPARITY_Set As Integer
        ' Unrecognised parity text leaves the default 0.
        If strPARITY = "even" Then intPARITY_Set = 2
        If strPARITY = "odd" Then intPARITY_Set = 1
        If strPARITY = "none" Then intPARITY_Set = 0
        Dim intSTOP_Set As Integer
        ' Any stop count other than 1 or 2 also leaves 0.
        If intSTOP = 1 Then intSTOP_Set = 0
        If intSTOP = 2 Then intSTOP_Set = 2
        ' A name of five characters or more such as COM10 gets the \\.\ prefix Windows needs for
        ' port numbers above 9.
        If strCOMno.Length >= 5 Then strCOMno = "\\.\" & strCOMno
        ' A failed connect only shows a message, and loading continues with the sends below.
        If obj.Connect(strCOMno, intBAURATE, CByte(intDATA), intPARITY_Set, intSTOP_Set) = False Then
            MsgBox("CH1 RS-232C Connect ERR")
        End If

        obj.Send("VA" & intVDET_AZ & vbCr)
        obj.Send("VE" & intVDET_EL & vbCr)
        Label2.Text = "<オフセット調整>" & vbLf & vbLf &
                      "水平および仰角ローターの各表示メーター調整を" &
                      "確認します。LEFTスイッチを押し、コントローラー" &
                      "の水平指示が(0度または180度)の位置になるまで" &
                      "水平ローターを回転させます。次にDOWNスイッチを" &
                      "押し、コントローラーの仰角指示が(0度)の位置に" &
                      "なるまで仰角ローターを回転させます。" & vbLf & vbLf &
                      "A表示部とB表示部、同様にC表示部とD表示部が同じ" &
                      "数値になるようにFun-232INFの基板上にあるAZ、EL" &
                      "の各ボリュームを調整します。" & vbLf
        ' Blocks the calling thread for two seconds between the VA/VE sends and the "O2" send.
        Call Nop2000()
        obj.Send("O2" & vbCr)
        Timer1.Enabled = True
        ' If Opener is Nothing, the next line throws.
        frmForm1 = Opener
        frmForm1.Button1.Enabled = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        obj.Send("S" & vbCr)
        obj.Close()
        Timer1.Enabled = False
        frmForm1 = Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True
        ' Closing raises Closed, so that handler repeats the send, close and re-enable steps.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs when the window is closed without Button2, so the port is released either way.
    ''' </summary>
    Private Sub Form4_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        obj.Send("S" & vbCr)
        obj.Close()
        Timer1.Enabled = False
        frmForm1 = Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        obj.Read(str1)
        ' Mid is 1-based, so this checks characters 8 and 9 and shows up to 19 characters from
        ' position 8.
        If Mid(str1, 8, 2) = "AZ" Then
            Label1.Text = Mid(str1, 8, 19)
        End If
        ' Example: from 10, eleven empty ticks in a row bring the count to -1 and show the error
        ' until a non-empty read clears it.
        If str1 = "" Then
            intERRcount = intERRcount - 1
            If intERRcount < 0 Then
                Label7.Text = "CH1 RS-232C ERR"
            End If
        Else
            Label7.Text = ""
            intERRcount = 10
        End If
        ' Cleared so the next tick's test depends only on what that tick reads.
        str1 = ""

    End Sub

    Private Sub Nop2000()
        ' 2秒間スリープさせる 
        System.Threading.Thread.Sleep(2000)
    End Sub
End Class
