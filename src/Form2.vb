''' <summary>
''' CH1 serial-port settings in the RS232SET section of SolteVel.INI. Opener must be set to the
''' Form1 that shows it before Load runs.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Load, both buttons and Closed each assign Opener to a Form1 variable and use its controls,
    ''' so it must stay the Form1 while this form is open.
    ''' </summary>
    Public Opener As Form
    Private frmForm1 As Form1

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' The list holds the ports present now. The saved name is set as Text afterwards, so a
        ' port that is missing still appears as typed text.
        ComboBox1.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ' These CH1 keys have no suffix. Form5 reads the same keys to open its port, so the next
        ' Form5 load picks up any saved change.
        ComboBox1.Text = objClass1.GetIniString("RS232SET", "RS232PRT", Nothing)
        ComboBox2.Text = objClass1.GetIniString("RS232SET", "RS232BAU", Nothing)
        ComboBox3.Text = objClass1.GetIniString("RS232SET", "RS232DAT", Nothing)
        ComboBox4.Text = objClass1.GetIniString("RS232SET", "RS232PARITY", Nothing)
        ComboBox5.Text = objClass1.GetIniString("RS232SET", "RS232STP", Nothing)

        frmForm1 = Me.Opener
        frmForm1.Button1.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' Text is written unchecked. Form5 reads baud, data and stop bits with Val and accepts
        ' parity only as lower-case even, odd or none.
        objClass1.SetIniString("RS232SET", "RS232PRT", ComboBox1.Text)
        objClass1.SetIniString("RS232SET", "RS232BAU", ComboBox2.Text)
        objClass1.SetIniString("RS232SET", "RS232DAT", ComboBox3.Text)
        objClass1.SetIniString("RS232SET", "RS232PARITY", ComboBox4.Text)
        objClass1.SetIniString("RS232SET", "RS232STP", ComboBox5.Text)

        frmForm1 = Me.Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True '調整
        ' Close raises Form2_Closed, which enables the same six controls a second time.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel saves nothing; the file keeps what Load showed.
    ''' </summary>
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
    ''' This runs however the dialog closes, including the title-bar button, so the Form1 controls
    ''' come back on every path.
    ''' </summary>
    Private Sub Form2_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        frmForm1 = Me.Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True '調整

    End Sub
End Class
