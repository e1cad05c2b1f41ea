''' <summary>
''' CH2 serial-port settings in the RS232SET section of SolteVel.INI. Opener must be set to the
''' Form8 that shows it before Load runs.
''' </summary>
Public Class Form9
    ''' <summary>
    ''' Must be the Form8 that opened this window, because Load and every close path convert it to
    ''' Form8 and use its members. With no Opener, Load fails at the Button1 line.
    ''' </summary>
    Public Opener As Form
    Private frmForm8 As Form8

    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' The list holds the ports present now, but Text is then set from the INI. A saved port
        ' that is absent still shows, and OK writes it back unchanged.
        ComboBox1.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ComboBox1.Text = objClass1.GetIniString("RS232SET", "RS232PRT_2", Nothing)
        ComboBox2.Text = objClass1.GetIniString("RS232SET", "RS232BAU_2", Nothing)
        ComboBox3.Text = objClass1.GetIniString("RS232SET", "RS232DAT_2", Nothing)
        ComboBox4.Text = objClass1.GetIniString("RS232SET", "RS232PARITY_2", Nothing)
        ComboBox5.Text = objClass1.GetIniString("RS232SET", "RS232STP_2", Nothing)

        frmForm8 = Me.Opener
        ' Form8's Button1 stays disabled while this window is open. The OK, Cancel and Closed
        ' paths each enable it again.
        frmForm8.Button1.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' Each combo box's text is written with no check, so an empty box stores an empty value
        ' under its key.
        objClass1.SetIniString("RS232SET", "RS232PRT_2", ComboBox1.Text)
        objClass1.SetIniString("RS232SET", "RS232BAU_2", ComboBox2.Text)
        objClass1.SetIniString("RS232SET", "RS232DAT_2", ComboBox3.Text)
        objClass1.SetIniString("RS232SET", "RS232PARITY_2", ComboBox4.Text)
        objClass1.SetIniString("RS232SET", "RS232STP_2", ComboBox5.Text)

        frmForm8 = Me.Opener
        frmForm8.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm8.Button1.Enabled = True
        frmForm8.シリアルポートToolStripMenuItem.Enabled = True
        frmForm8.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm8.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm8.フルスケール調整ToolStripMenuItem.Enabled = True '調整
        ' Close raises Closed, so Form9_Closed enables the same items a second time after this.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel closes without writing the INI, so any change made in the combo boxes is dropped.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmForm8 = Me.Opener
        frmForm8.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm8.Button1.Enabled = True
        frmForm8.シリアルポートToolStripMenuItem.Enabled = True
        frmForm8.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm8.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm8.フルスケール調整ToolStripMenuItem.Enabled = True '調整
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing from the title bar reaches only this handler, so it enables Form8's items just as
    ''' the buttons do.
    ''' </summary>
    Private Sub Form9_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        frmForm8 = Me.Opener
        frmForm8.設定ToolStripMenuItem.Enabled = True '設定をEnabled
        frmForm8.Button1.Enabled = True
        frmForm8.シリアルポートToolStripMenuItem.Enabled = True
        frmForm8.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm8.オフセット調整ToolStripMenuItem.Enabled = True '調整
        frmForm8.フルスケール調整ToolStripMenuItem.Enabled = True '調整

    End Sub
End Class
