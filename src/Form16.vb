''' <summary>
''' A settings dialog for one value, RTYPE_3 in section FUN232RT of SolteVel.INI in the startup
''' folder. On load it checks the radio button that matches the stored value and disables Button1 on
''' the opening Form14. Button1 writes the chosen value back, re-reads it into strRtype_3 and
''' closes. Button2 closes without saving. Every exit re-enables the opener's Button1 and its
''' settings menu items.
''' </summary>
Public Class Form16

    Public Opener As System.Windows.Forms.Form
    Dim frmForm14 As Form14

    Private Sub Form16_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cIni As Class1
        cIni = New Class1(Application.StartupPath + "\SolteVel.INI")

        ' Each value "0" to "4" checks one button, so "2" checks RadioButton3; a missing or other
        ' value leaves no button checked.
        strRtype_3 = cIni.GetIniString("FUN232RT", "RTYPE_3", Nothing)

        If strRtype_3 = "0" Then
            RadioButton1.Checked = True
        End If


        If strRtype_3 = "1" Then
            RadioButton2.Checked = True
        End If

        If strRtype_3 = "2" Then
            RadioButton3.Checked = True
        End If

        If strRtype_3 = "3" Then
            RadioButton4.Checked = True
        End If

        If strRtype_3 = "4" Then
            RadioButton5.Checked = True
        End If

        ' Opener must be set to the calling Form14 before the dialog is shown, since its controls
        ' are reached through it here and in every handler below.
        frmForm14 = Me.Opener
        frmForm14.Button1.Enabled = False

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim cIni As Class1
        cIni = New Class1(Application.StartupPath + "\SolteVel.INI")

        ' If no button is checked, this empty string is what gets written.
        Dim sType As String = ""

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

        cIni.SetIniString("FUN232RT", "RTYPE_3", sType)

        ' Reading back keeps strRtype_3 equal to what the file now holds.
        strRtype_3 = cIni.GetIniString("FUN232RT", "RTYPE_3", Nothing)

        frmForm14 = Me.Opener

        frmForm14.設定ToolStripMenuItem.Enabled = True
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmForm14 = Me.Opener
        frmForm14.設定ToolStripMenuItem.Enabled = True
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Me.Close in both buttons also raises this event, and so does closing from the title bar, so
    ''' the opener is restored however the dialog ends.
    ''' </summary>
    Private Sub Form16_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

        frmForm14 = Me.Opener
        frmForm14.設定ToolStripMenuItem.Enabled = True
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True

    End Sub
End Class
