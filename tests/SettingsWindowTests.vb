''' <summary>
''' The settings windows of each channel, opened from the 設定 menu of the channel's window:
''' Form1 (CH1), Form8 (CH2) or Form14 (CH3).
''' </summary>
Public Class SettingsWindowTests
    Inherits UiTest
    ''' <summary>
    ''' Any n other than 1 or 2 yields Form14, so the tests pass only 1 to 3.
    ''' </summary>
    Private Shared Function OpenerOf(n As Integer) As Form
        If n = 1 Then Return New Form1
        If n = 2 Then Return New Form8
        Return New Form14
    End Function

    ''' <summary>
    ''' Clicks the menu item and checks at once that the settings menu is disabled. It then waits
    ''' for a form whose type name equals window, and Single fails the test if more than one such
    ''' form is open.
    ''' </summary>
    Private Shared Function Open(opener As Form, item As String, window As String) As Form
        Member(Of ToolStripMenuItem)(opener, item).PerformClick()
        Assert.False(Member(Of ToolStripMenuItem)(opener, "設定ToolStripMenuItem").Enabled)
        Dim isIt = Function(f As Form) f.GetType().Name = window
        WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(isIt), 10, window)
        Dim w = Application.OpenForms.Cast(Of Form)().Single(isIt)
        ' Button1 of the opener must also be disabled while the settings window is open.
        Assert.False(Find(Of Button)(opener, "Button1").Enabled)
        Return w
    End Function

    Private Shared Sub AssertMenuGivenBack(opener As Form)
        Assert.True(Member(Of ToolStripMenuItem)(opener, "設定ToolStripMenuItem").Enabled)
        Assert.True(Find(Of Button)(opener, "Button1").Enabled)
    End Sub

    <Theory>
    <InlineData(1, "Form3")>
    <InlineData(2, "Form10")>
    <InlineData(3, "Form16")>
    Public Sub RotatorTypeOkWritesTheTypeAndGivesTheMenuBack(n As Integer, window As String)
        Ini.Reset()
        Using opener = OpenerOf(n)
            Dim w = Open(opener, "ローテーターの種類ToolStripMenuItem", window)
            ' After Ini.Reset the type window starts with RadioButton2 checked, and choosing
            ' RadioButton3 must store 2.
            Assert.True(Find(Of RadioButton)(w, "RadioButton2").Checked)
            Find(Of RadioButton)(w, "RadioButton3").Checked = True
            Click(w, "Button1")
            ' Suffix(n) gives each channel its own key, and the stored value must also reach that
            ' channel's variable.
            Assert.Equal("2", Ini.Value("FUN232RT", "RTYPE" & Suffix(n)))
            Assert.Equal("2", {strRtype, strRtype_2, strRtype_3}(n - 1))
            AssertMenuGivenBack(opener)
        End Using
    End Sub

    <Theory>
    <InlineData(1, "Form2")>
    <InlineData(2, "Form9")>
    <InlineData(3, "Form15")>
    Public Sub SerialPortOkWritesTheFiveKeysAndCancelNone(n As Integer, window As String)
        Ini.Reset()
        ' The five keys get the channel suffix, in the same order as ComboBox1 to ComboBox5.
        Dim keys = {"RS232PRT", "RS232BAU", "RS232DAT", "RS232PARITY", "RS232STP"}.Select(Function(k) k & Suffix(n)).ToArray()
        Using opener = OpenerOf(n)
            Dim w = Open(opener, "シリアルポートToolStripMenuItem", window)
            Dim combos = Enumerable.Range(1, 5).Select(Function(i) Find(Of ComboBox)(w, "ComboBox" & i)).ToArray()
            Assert.Equal({Controller.PortOf(n), "9600", "8", "none", "1"}, combos.Select(Function(c) c.Text))
            Dim chosen = {"/tmp/ttyS9", "4800", "7", "even", "2"}
            For i = 0 To 4
                combos(i).Text = chosen(i)
            Next
            Click(w, "Button1")
            Assert.Equal(chosen, keys.Select(Function(k) Ini.Value("RS232SET", k)))
            AssertMenuGivenBack(opener)

            ' Ini is reset before Cancel, so reading 9600 rather than the 4800 just written shows
            ' that the 1200 typed was not saved.
            Ini.Reset()
            w = Open(opener, "シリアルポートToolStripMenuItem", window)
            Find(Of ComboBox)(w, "ComboBox2").Text = "1200"
            Click(w, "Button2")
            Assert.Equal("9600", Ini.Value("RS232SET", keys(1)))
            AssertMenuGivenBack(opener)
        End Using
    End Sub

    <Theory>
    <InlineData(1, "Form7")>
    <InlineData(2, "Form13")>
    <InlineData(3, "Form19")>
    Public Sub StopAngleOkWritesTheChosenCorrectionsAndCancelNone(n As Integer, window As String)
        Ini.Reset()
        ' Channel 1 also stores the elevation corrections ELU and ELD, while channels 2 and 3
        ' store only the azimuth pair.
        Dim keys = If(n = 1, {"AZR", "AZL", "ELU", "ELD"}, {"AZR" & Suffix(n), "AZL" & Suffix(n)})
        Dim chosen = {2, 7, 0, 10}
        Using opener = OpenerOf(n)
            Dim w = Open(opener, "停止角度の補正ToolStripMenuItem", window)
            For i = 0 To keys.Length - 1
                Find(Of ComboBox)(w, "ComboBox" & (i + 1)).SelectedIndex = chosen(i)
            Next
            Click(w, "Button1")
            ' Indices 2, 7, 0 and 10 must store 3, -2, 5 and -5, and Take keeps just the first two
            ' expected values for channels 2 and 3.
            Assert.Equal({"3", "-2", "5", "-5"}.Take(keys.Length), keys.Select(Function(k) Ini.Value("ROADJUST", k)))
            AssertMenuGivenBack(opener)

            Ini.Reset()
            w = Open(opener, "停止角度の補正ToolStripMenuItem", window)
            ' After the reset the stored AZR correction reads 0, and Cancel must keep it whatever
            ' index is chosen.
            Find(Of ComboBox)(w, "ComboBox1").SelectedIndex = 0
            Click(w, "Button2")
            Assert.Equal("0", Ini.Value("ROADJUST", keys(0)))
            AssertMenuGivenBack(opener)
        End Using
    End Sub

    ' The offset and full-scale windows show the readings that the controller sends after O2, and
    ' send S when they close.
    <Theory>
    <InlineData(1, "オフセット調整ToolStripMenuItem", "Form4", "AZ 090 090  030 030")>
    <InlineData(1, "フルスケール調整ToolStripMenuItem", "Form5", "AZ 090 090  030 030")>
    <InlineData(2, "オフセット調整ToolStripMenuItem", "Form11", "AZ 090 090")>
    <InlineData(2, "フルスケール調整ToolStripMenuItem", "Form12", "AZ 090 090")>
    <InlineData(3, "オフセット調整ToolStripMenuItem", "Form17", "AZ 090 090")>
    <InlineData(3, "フルスケール調整ToolStripMenuItem", "Form18", "AZ 090 090")>
    Public Sub AdjustmentWindowsShowTheReadings(n As Integer, item As String, window As String, readings As String)
        Ini.Reset()
        ' For channels 2 and 3 the controller gets -1 as its elevation, and only the azimuth
        ' commands and reading are expected.
        Using c As New Controller(n, 90, If(n = 1, 30, -1)), opener = OpenerOf(n)
            Dim w = Open(opener, item, window)
            c.WaitFor(If(n = 1, {"VA0", "VE0", "O2"}, {"VA0", "O2"}))
            ' TrimEnd drops trailing whitespace before the label text is compared with the
            ' expected reading.
            WaitFor(Function() Find(Of Label)(w, "Label1").Text.TrimEnd() = readings)
            ' Label7 must stay empty while the readings arrive.
            Assert.Equal("", Find(Of Label)(w, "Label7").Text)
            Click(w, "Button2")
            c.WaitFor("O2", "S")
            AssertMenuGivenBack(opener)
        End Using
    End Sub
End Class
