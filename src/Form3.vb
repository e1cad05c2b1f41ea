''' <summary>
''' Lets the user choose one of five rotator display types, stored as "0" to "4" under
''' FUN232RT/RTYPE in SolteVel.INI in the startup folder and copied into strRtype. Opener must hold
''' a Form1 before loading, because Load assigns it to frmForm1 and disables that form's Button1. OK
''' saves the choice and Cancel discards it. OK, Cancel and the Closed handler all re-enable Button1
''' and the settings menu items on the opener.
''' </summary>
Public Class Form3
    Public Opener As Form
    Private frmForm1 As Form1

    Private Sub Form3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim cIni As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' If the key is missing or holds any value other than "0" to "4", none of these lines
        ' checks a button.
        strRtype = cIni.GetIniString("FUN232RT", "RTYPE", Nothing)
        If strRtype = "0" Then RadioButton1.Checked = True '360度（北中心表示）
        If strRtype = "1" Then RadioButton2.Checked = True '360度（南中心表示）
        If strRtype = "2" Then RadioButton3.Checked = True '450度
        If strRtype = "3" Then RadioButton4.Checked = True '450度（南中心、水平ローター）
        If strRtype = "4" Then RadioButton5.Checked = True '450度（北中心、水平ローター）

        frmForm1 = Me.Opener
        frmForm1.Button1.Enabled = False
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim cIni As New Class1(Application.StartupPath & "\SolteVel.INI")

        Dim sType As String = ""

        ' A later checked test overwrites sType; if no button is checked, an empty string is
        ' written.
        If RadioButton1.Checked = True Then
            sType = "0"
        End If
        If RadioButton2.Checked = True Then
            sType = "1"
        End If
        If RadioButton3.Checked = True Then
            sType = "2"
        End If
        If RadioButton4.Checked = True Then
            sType = "3"
        End If
        If RadioButton5.Checked = True Then
            sType = "4"
        End If

        cIni.SetIniString("FUN232RT", "RTYPE", sType)
        ' Reading the key back keeps strRtype equal to what the INI file actually holds.
        strRtype = cIni.GetIniString("FUN232RT", "RTYPE", Nothing)

        frmForm1 = Me.Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True '調整
        ' Close raises Closed, which enables these same controls again.
        Me.Close()

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmForm1 = Me.Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True '調整
        Me.Close()

    End Sub
    ''' <summary>
    ''' Closing by the title bar also lands here, so the opener's controls are restored however the
    ''' form is closed.
    ''' </summary>
    Private Sub Form3_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        frmForm1 = Me.Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True '調整

    End Sub
End Class
