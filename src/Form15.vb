''' <summary>
''' CH3 serial-port settings in the RS232SET section of SolteVel.INI. Opener must be set to the
''' Form14 that shows it before Load runs.
''' </summary>
Public Class Form15
    ''' <summary>
    ''' Load, both buttons and Closed each assign Opener to a Form14 variable and then use that
    ''' form's controls, so Opener must hold the Form14 for the whole time this form is open.
    ''' </summary>
    Public Opener As Form
    Private frmForm14 As Form14

    Private Sub Form15_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' The list holds the ports present right now. The saved port is set afterwards as Text, so
        ' a port that is no longer present still shows as typed text.
        ComboBox1.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ' These _3 keys are the ones Form18 reads when it opens the CH3 port, so a change here
        ' applies the next time that form loads.
        ComboBox1.Text = objClass1.GetIniString("RS232SET", "RS232PRT_3", Nothing)
        ComboBox2.Text = objClass1.GetIniString("RS232SET", "RS232BAU_3", Nothing)
        ComboBox3.Text = objClass1.GetIniString("RS232SET", "RS232DAT_3", Nothing)
        ComboBox4.Text = objClass1.GetIniString("RS232SET", "RS232PARITY_3", Nothing)
        ComboBox5.Text = objClass1.GetIniString("RS232SET", "RS232STP_3", Nothing)

        frmForm14 = Me.Opener
        frmForm14.Button1.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' Text is saved exactly as shown, with no checks. Form18 passes baud, data and stop bits
        ' through Val, and matches parity only against lower-case even, odd or none.
        objClass1.SetIniString("RS232SET", "RS232PRT_3", ComboBox1.Text)
        objClass1.SetIniString("RS232SET", "RS232BAU_3", ComboBox2.Text)
        objClass1.SetIniString("RS232SET", "RS232DAT_3", ComboBox3.Text)
        objClass1.SetIniString("RS232SET", "RS232PARITY_3", ComboBox4.Text)
        objClass1.SetIniString("RS232SET", "RS232STP_3", ComboBox5.Text)

        frmForm14 = Me.Opener
        ' Closing then raises Form15_Closed, which sets these same six properties again.
        frmForm14.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True '調整
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel writes nothing, so the file keeps the values that Load showed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmForm14 = Me.Opener
        frmForm14.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True '調整
        Me.Close()

    End Sub

    ''' <summary>
    ''' This runs on every way out, including the title-bar button. Load disables only Button1, but
    ''' this handler enables all six controls.
    ''' </summary>
    Private Sub Form15_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        frmForm14 = Me.Opener
        frmForm14.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True '調整

    End Sub
End Class
