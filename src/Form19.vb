''' <summary>
''' Editor for the two CH3 azimuth stop-angle corrections in the ROADJUST section of SolteVel.INI.
''' While the program runs they are kept in the shared intADJazr_3 and intADJazl_3.
''' </summary>
Public Class Form19
    ''' <summary>
    ''' Must be set to the Form14 before the dialog is shown. Load, Cancel and Closed all treat
    ''' it as Form14 and use its controls.
    ''' </summary>
    Public Opener As Form
    Private frmForm14 As Form14

    Private Sub Form19_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' This overwrites the shared values from the file on every open. Val reads the leading
        ' number, so a stored "+3" or "3" both give 3.
        intADJazr_3 = Val(objClass1.GetIniString("ROADJUST", "AZR_3", Nothing))
        intADJazl_3 = Val(objClass1.GetIniString("ROADJUST", "AZL_3", Nothing))

        ' Item index i stands for 5 - i degrees, e.g. index 7 is -2. The OK handler depends on
        ' this order, so change both together.
        ComboBox1.Items.Insert(0, "+5")
        ComboBox1.Items.Insert(1, "+4")
        ComboBox1.Items.Insert(2, "+3")
        ComboBox1.Items.Insert(3, "+2")
        ComboBox1.Items.Insert(4, "+1")
        ComboBox1.Items.Insert(5, "0")
        ComboBox1.Items.Insert(6, "-1")
        ComboBox1.Items.Insert(7, "-2")
        ComboBox1.Items.Insert(8, "-3")
        ComboBox1.Items.Insert(9, "-4")
        ComboBox1.Items.Insert(10, "-5")
        ComboBox1.Text = intADJazr_3

        ComboBox2.Items.Insert(0, "+5")
        ComboBox2.Items.Insert(1, "+4")
        ComboBox2.Items.Insert(2, "+3")
        ComboBox2.Items.Insert(3, "+2")
        ComboBox2.Items.Insert(4, "+1")
        ComboBox2.Items.Insert(5, "0")
        ComboBox2.Items.Insert(6, "-1")
        ComboBox2.Items.Insert(7, "-2")
        ComboBox2.Items.Insert(8, "-3")
        ComboBox2.Items.Insert(9, "-4")
        ComboBox2.Items.Insert(10, "-5")
        ComboBox2.Text = intADJazl_3

        ' Only Button1 is disabled here. Closed enables it again along with the settings menu
        ' items.
        frmForm14 = Opener
        frmForm14.Button1.Enabled = False

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        Dim myIndex1 As Integer
        ' With no item picked the index is -1 and no branch matches, so the value read at Load is
        ' kept. Typed text is never used.
        myIndex1 = ComboBox1.SelectedIndex
        If myIndex1 = 0 Then intADJazr_3 = 5
        If myIndex1 = 1 Then intADJazr_3 = 4
        If myIndex1 = 2 Then intADJazr_3 = 3
        If myIndex1 = 3 Then intADJazr_3 = 2
        If myIndex1 = 4 Then intADJazr_3 = 1
        If myIndex1 = 5 Then intADJazr_3 = 0
        If myIndex1 = 6 Then intADJazr_3 = -1
        If myIndex1 = 7 Then intADJazr_3 = -2
        If myIndex1 = 8 Then intADJazr_3 = -3
        If myIndex1 = 9 Then intADJazr_3 = -4
        If myIndex1 = 10 Then intADJazr_3 = -5

        Dim myIndex2 As Integer
        myIndex2 = ComboBox2.SelectedIndex
        If myIndex2 = 0 Then intADJazl_3 = 5
        If myIndex2 = 1 Then intADJazl_3 = 4
        If myIndex2 = 2 Then intADJazl_3 = 3
        If myIndex2 = 3 Then intADJazl_3 = 2
        If myIndex2 = 4 Then intADJazl_3 = 1
        If myIndex2 = 5 Then intADJazl_3 = 0
        If myIndex2 = 6 Then intADJazl_3 = -1
        If myIndex2 = 7 Then intADJazl_3 = -2
        If myIndex2 = 8 Then intADJazl_3 = -3
        If myIndex2 = 9 Then intADJazl_3 = -4
        If myIndex2 = 10 Then intADJazl_3 = -5

        ' Save both, then read them back, so the shared values hold what the file now holds.
        Call objClass1.SetIniString("ROADJUST", "AZR_3", intADJazr_3)
        Call objClass1.SetIniString("ROADJUST", "AZL_3", intADJazl_3)

        intADJazr_3 = Val(objClass1.GetIniString("ROADJUST", "AZR_3", Nothing))
        intADJazl_3 = Val(objClass1.GetIniString("ROADJUST", "AZL_3", Nothing))

        ' Closing fires Form19_Closed, which gives the main window its controls back. OK does not
        ' do that itself.
        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Cancel saves nothing, so the shared values keep what Load read from the file.
        frmForm14 = Opener
        frmForm14.設定ToolStripMenuItem.Enabled = True
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs however the dialog is closed, including the title-bar button, so the main window's
    ''' controls come back on every way out.
    ''' </summary>
    Private Sub Form19_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

        frmForm14 = Opener
        frmForm14.設定ToolStripMenuItem.Enabled = True
        frmForm14.Button1.Enabled = True
        frmForm14.シリアルポートToolStripMenuItem.Enabled = True
        frmForm14.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm14.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm14.フルスケール調整ToolStripMenuItem.Enabled = True

    End Sub
End Class
