''' <summary>
''' Dialog for the CH2 rotator type. Opener must be set to the Form8 that shows it before Load
''' runs.
''' </summary>
Public Class Form10

    Public Opener As System.Windows.Forms.Form
    ''' <summary>
    ''' Set from Opener in each handler; the implicit conversion from Form needs Opener to be a
    ''' Form8, or the assignment throws.
    ''' </summary>
    Dim frmForm8 As Form8

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cIni As Class1
        cIni = New Class1(Application.StartupPath + "\SolteVel.INI")

        strRtype_2 = cIni.GetIniString("FUN232RT", "RTYPE_2", Nothing)

        ' RTYPE_2 values "0" to "4" check RadioButton1 to RadioButton5; any other value, or a
        ' missing key, leaves the radios as the designer set them.
        If strRtype_2 = "0" Then
            RadioButton1.Checked = True
        End If


        If strRtype_2 = "1" Then
            RadioButton2.Checked = True
        End If

        If strRtype_2 = "2" Then
            RadioButton3.Checked = True
        End If

        If strRtype_2 = "3" Then
            RadioButton4.Checked = True
        End If

        If strRtype_2 = "4" Then
            RadioButton5.Checked = True
        End If

        ' Form8's Button1 stays disabled while this dialog is open; every way of leaving the
        ' dialog enables it again.
        frmForm8 = Me.Opener
        frmForm8.Button1.Enabled = False

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim cIni As Class1
        cIni = New Class1(Application.StartupPath + "\SolteVel.INI")

        ' Stays empty when no radio is checked, so the file then gets the line "RTYPE_2=" and the
        ' shared value reads back as an empty string.
        Dim sType As String = ""

        ' These codes must match the mapping in Form10_Load.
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

        cIni.SetIniString("FUN232RT", "RTYPE_2", sType)

        ' Reading back, trimmed by GetIniString, makes the shared strRtype_2 match what the file
        ' now holds.
        strRtype_2 = cIni.GetIniString("FUN232RT", "RTYPE_2", Nothing)

        frmForm8 = Me.Opener

        frmForm8.設定ToolStripMenuItem.Enabled = True
        frmForm8.Button1.Enabled = True
        frmForm8.シリアルポートToolStripMenuItem.Enabled = True
        frmForm8.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm8.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm8.フルスケール調整ToolStripMenuItem.Enabled = True

        ' Closing raises Form10_Closed, which enables the same six controls again.
        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmForm8 = Me.Opener
        frmForm8.設定ToolStripMenuItem.Enabled = True
        frmForm8.Button1.Enabled = True
        frmForm8.シリアルポートToolStripMenuItem.Enabled = True
        frmForm8.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm8.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm8.フルスケール調整ToolStripMenuItem.Enabled = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs however the dialog closes, including the title-bar button, so Form8 gets its controls
    ''' back even without OK or Cancel.
    ''' </summary>
    Private Sub Form10_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

        frmForm8 = Me.Opener
        frmForm8.設定ToolStripMenuItem.Enabled = True
        frmForm8.Button1.Enabled = True
        frmForm8.シリアルポートToolStripMenuItem.Enabled = True
        frmForm8.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm8.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm8.フルスケール調整ToolStripMenuItem.Enabled = True

    End Sub
End Class
