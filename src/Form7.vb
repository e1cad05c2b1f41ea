''' <summary>
''' Editor for the four stop-angle corrections in the ROADJUST section of SolteVel.INI. While the
''' program runs they are kept in the shared intADJ values.
''' </summary>
Public Class Form7
    ''' <summary>
    ''' Must hold the Form1 that shows this editor before it loads: Load assigns it to a Form1 field
    ''' and disables its Button1, so a Nothing or non-Form1 value makes Load throw.
    ''' </summary>
    Public Opener As Form
    Private frmForm1 As Form1

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        ' The values are read fresh from the file each time the form opens. Val takes the leading
        ' number of the stored text, so "+3" gives 3 and text with no number gives 0.
        intADJazr = Val(objClass1.GetIniString("ROADJUST", "AZR", Nothing))
        intADJazl = Val(objClass1.GetIniString("ROADJUST", "AZL", Nothing))
        intADJelu = Val(objClass1.GetIniString("ROADJUST", "ELU", Nothing))
        intADJeld = Val(objClass1.GetIniString("ROADJUST", "ELD", Nothing))

        ' Every box lists +5 at index 0 down to -5 at index 10, so index i stands for 5 - i.
        ' Button1_Click depends on this order, and the four lists must keep it.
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
        ' The integer is shown as plain text, so a positive value appears without the plus sign
        ' that the list items carry.
        ComboBox1.Text = intADJazr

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
        ComboBox2.Text = intADJazl

        ComboBox3.Items.Insert(0, "+5")
        ComboBox3.Items.Insert(1, "+4")
        ComboBox3.Items.Insert(2, "+3")
        ComboBox3.Items.Insert(3, "+2")
        ComboBox3.Items.Insert(4, "+1")
        ComboBox3.Items.Insert(5, "0")
        ComboBox3.Items.Insert(6, "-1")
        ComboBox3.Items.Insert(7, "-2")
        ComboBox3.Items.Insert(8, "-3")
        ComboBox3.Items.Insert(9, "-4")
        ComboBox3.Items.Insert(10, "-5")
        ComboBox3.Text = intADJelu

        ComboBox4.Items.Insert(0, "+5")
        ComboBox4.Items.Insert(1, "+4")
        ComboBox4.Items.Insert(2, "+3")
        ComboBox4.Items.Insert(3, "+2")
        ComboBox4.Items.Insert(4, "+1")
        ComboBox4.Items.Insert(5, "0")
        ComboBox4.Items.Insert(6, "-1")
        ComboBox4.Items.Insert(7, "-2")
        ComboBox4.Items.Insert(8, "-3")
        ComboBox4.Items.Insert(9, "-4")
        ComboBox4.Items.Insert(10, "-5")
        ComboBox4.Text = intADJeld

        ' Only the opener's Button1 is disabled here. Form7_Closed enables it again, together with
        ' the opener's menu items, on every way out of this form.
        frmForm1 = Opener
        frmForm1.Button1.Enabled = False

    End Sub

    ''' <summary>
    ''' Each selected index is turned back into a value of 5 - index, so index 7 gives -2 and index
    ''' 0 gives +5. A box with no selection reports -1, matches no branch and keeps the value read
    ''' on load, which is then written back unchanged.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim objClass1 As New Class1(Application.StartupPath & "\SolteVel.INI")

        Dim myIndex1 As Integer
        myIndex1 = ComboBox1.SelectedIndex
        If myIndex1 = 0 Then intADJazr = 5
        If myIndex1 = 1 Then intADJazr = 4
        If myIndex1 = 2 Then intADJazr = 3
        If myIndex1 = 3 Then intADJazr = 2
        If myIndex1 = 4 Then intADJazr = 1
        If myIndex1 = 5 Then intADJazr = 0
        If myIndex1 = 6 Then intADJazr = -1
        If myIndex1 = 7 Then intADJazr = -2
        If myIndex1 = 8 Then intADJazr = -3
        If myIndex1 = 9 Then intADJazr = -4
        If myIndex1 = 10 Then intADJazr = -5

        Dim myIndex2 As Integer
        myIndex2 = ComboBox2.SelectedIndex
        If myIndex2 = 0 Then intADJazl = 5
        If myIndex2 = 1 Then intADJazl = 4
        If myIndex2 = 2 Then intADJazl = 3
        If myIndex2 = 3 Then intADJazl = 2
        If myIndex2 = 4 Then intADJazl = 1
        If myIndex2 = 5 Then intADJazl = 0
        If myIndex2 = 6 Then intADJazl = -1
        If myIndex2 = 7 Then intADJazl = -2
        If myIndex2 = 8 Then intADJazl = -3
        If myIndex2 = 9 Then intADJazl = -4
        If myIndex2 = 10 Then intADJazl = -5

        Dim myIndex3 As Integer
        myIndex3 = ComboBox3.SelectedIndex
        If myIndex3 = 0 Then intADJelu = 5
        If myIndex3 = 1 Then intADJelu = 4
        If myIndex3 = 2 Then intADJelu = 3
        If myIndex3 = 3 Then intADJelu = 2
        If myIndex3 = 4 Then intADJelu = 1
        If myIndex3 = 5 Then intADJelu = 0
        If myIndex3 = 6 Then intADJelu = -1
        If myIndex3 = 7 Then intADJelu = -2
        If myIndex3 = 8 Then intADJelu = -3
        If myIndex3 = 9 Then intADJelu = -4
        If myIndex3 = 10 Then intADJelu = -5

        Dim myIndex4 As Integer
        myIndex4 = ComboBox4.SelectedIndex
        If myIndex4 = 0 Then intADJeld = 5
        If myIndex4 = 1 Then intADJeld = 4
        If myIndex4 = 2 Then intADJeld = 3
        If myIndex4 = 3 Then intADJeld = 2
        If myIndex4 = 4 Then intADJeld = 1
        If myIndex4 = 5 Then intADJeld = 0
        If myIndex4 = 6 Then intADJeld = -1
        If myIndex4 = 7 Then intADJeld = -2
        If myIndex4 = 8 Then intADJeld = -3
        If myIndex4 = 9 Then intADJeld = -4
        If myIndex4 = 10 Then intADJeld = -5

        ' All four keys are written on every save, including those left unchanged. The section and
        ' key names must match the ones Form7_Load reads.
        Call objClass1.SetIniString("ROADJUST", "AZR", intADJazr)
        Call objClass1.SetIniString("ROADJUST", "AZL", intADJazl)
        Call objClass1.SetIniString("ROADJUST", "ELU", intADJelu)
        Call objClass1.SetIniString("ROADJUST", "ELD", intADJeld)

        ' Reading the keys back after the write means the shared values hold what the file now
        ' contains, parsed by Val in the same way as on load.
        intADJazr = Val(objClass1.GetIniString("ROADJUST", "AZR", Nothing))
        intADJazl = Val(objClass1.GetIniString("ROADJUST", "AZL", Nothing))
        intADJelu = Val(objClass1.GetIniString("ROADJUST", "ELU", Nothing))
        intADJeld = Val(objClass1.GetIniString("ROADJUST", "ELD", Nothing))

        ' Closing raises Closed, and that handler re-enables the opener's controls, so Save needs
        ' no re-enabling code of its own.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel writes nothing to the file, so the shared values keep what Load read. The re-enabling
    ''' done here is repeated by Form7_Closed when Close runs.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmForm1 = Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs for Save, for Cancel and for the window's close box, so the opener's Button1 and its
    ''' listed menu items are enabled again however this editor is dismissed.
    ''' </summary>
    Private Sub Form7_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

        frmForm1 = Opener
        frmForm1.設定ToolStripMenuItem.Enabled = True
        frmForm1.Button1.Enabled = True
        frmForm1.シリアルポートToolStripMenuItem.Enabled = True
        frmForm1.ローテーターの種類ToolStripMenuItem.Enabled = True
        frmForm1.オフセット調整ToolStripMenuItem.Enabled = True
        frmForm1.フルスケール調整ToolStripMenuItem.Enabled = True

    End Sub
End Class
