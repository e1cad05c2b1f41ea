Imports System.Collections
Imports System.Reflection
Imports Microsoft.VisualBasic.PowerPacks

''' <summary>The CH2 (Form8) or CH3 (Form14) window opened from Form1's menu, with its controller.</summary>
Public Class Dial
    Implements IDisposable
    ''' <summary>
    ''' Form1 opens the dial from its CH2 or CH3 menu item; StopStartAndClose shows that item is
    ''' disabled while the dial runs and enabled again after Button2.
    ''' </summary>
    Public ReadOnly Opener As New Form1
    Public ReadOnly Controller As Controller
    Public ReadOnly Window As Form

    ''' <summary>Opens the window on the INI as it stands; the controller starts at the azimuth.</summary>
    Public Sub New(channel As Integer, azimuth As Integer)
        ' The controller is started before the menu click because its constructor waits until the
        ' pty link exists, and the INI written by Ini.Reset already names that link as the
        ' channel's port.
        Controller = New Controller(channel, azimuth)
        If channel = 2 Then
            Opener.CH2ToolStripMenuItem.PerformClick()
            ' OpenForm pumps messages until the form appears in Application.OpenForms and fails
            ' unless exactly one such form is open.
            Window = OpenForm(Of Form8)()
        Else
            Opener.CH3ToolStripMenuItem.PerformClick()
            Window = OpenForm(Of Form14)()
        End If
    End Sub

    Public Function Text(name As String) As String
        Return Find(Of Control)(Window, name).Text
    End Function

    Public Sub Click(button As String)
        Ui.Click(Window, button)
    End Sub

    ''' <summary>
    ''' Unlike Text, this reads any field or property by reflection, so it also reaches line shapes,
    ''' timers, the Rs232c object and menu items.
    ''' </summary>
    Public Function Shape(Of T)(name As String) As T
        Return Member(Of T)(Window, name)
    End Function

    ''' <summary>
    ''' The window is closed before the controller process is killed, and Form1 is disposed last;
    ''' the IsDisposed check covers a window that is already gone.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Window.IsDisposed Then Window.Close()
        Controller.Dispose()
        Opener.Dispose()
    End Sub
End Class

Public Class DialWindowTests
    Inherits UiTest
    <Theory, InlineData(2), InlineData(3)>
    Public Sub OpeningDrawsTheDialSetsUpTheControllerAndFollowsIt(n As Integer)
        Ini.Reset()
        Using d As New Dial(n, 45)
            ' The controller matches these in order but allows other commands between them, so
            ' this checks the set-up sequence that ends with the first C2 position request.
            d.Controller.WaitFor("P36", "ZS", "X4", "VA0", "C2")
            ' The controller's reply AZ=045 is shown without leading zeros, as "45°".
            WaitFor(Function() d.Text("Label3") = "45°")
            ' The canvas keeps its shapes in a non-public Items list; every item is cast to
            ' LineShape, so any other kind of shape there would fail the test.
            Dim ticks = Member(Of IList)(Member(Of ShapeContainer)(d.Window, "canvas").Shapes, "Items").Cast(Of LineShape)()
            ' Each tick's angle about the centre (160,185) is taken with Y reversed, then turned
            ' into 5-degree steps and folded into 0..71: a tick straight right gives 0/5+72 mod 72
            ' = 0, one straight above gives 90/5+72 mod 72 = 18.
            Dim steps = ticks.Select(Function(t) CInt(Math.Atan2(185 - t.Y1, t.X1 - 160) * 180 / Math.PI / 5 + 72) Mod 72)
            Assert.Equal(72, steps.Distinct().Count())
            ' The start point is 77 pixels right of and 77 above the centre (160,185), so the
            ' pointer sits at 45 degrees.
            Assert.Equal(New Point(237, 108), d.Shape(Of LineShape)("LineShape2").StartPoint)
            Assert.Equal(45, Find(Of TrackBar)(d.Window, "TrackBar2").Value)
            Assert.Equal(Color.Maroon, d.Shape(Of RectangleShape)("RectangleShape1").FillColor)
            Assert.Equal("360度 南中心表示モード", d.Text("Label1"))
            Assert.Equal("", d.Text("Label5"))
        End Using
    End Sub

    ''' <summary>
    ''' Type 4 shows the controller value 180 degrees round, so 90 becomes 270 and 400 becomes 220.
    ''' The trackbar keeps the controller value, and the marker turns red once that value is past
    ''' 360.
    ''' </summary>
    <Theory>
    <InlineData(2, "4", 90, "270°", 90, False)>
    <InlineData(3, "4", 90, "270°", 90, False)>
    <InlineData(2, "4", 400, "220°", 400, True)>
    <InlineData(3, "4", 400, "220°", 400, True)>
    <InlineData(2, "2", 400, "400°", 400, True)>
    <InlineData(3, "2", 400, "400°", 400, True)>
    Public Sub TypeFourShowsTheShiftedAzimuthAndPastThreeSixtyTheMarkerTurnsRed(n As Integer, type As String, azimuth As Integer, shown As String, bar As Integer, red As Boolean)
        Ini.Reset()
        ' RTYPE is written before the Dial is built, so the window reads the type as it opens.
        Ini.SetValue("FUN232RT", "RTYPE" & Suffix(n), type)
        Using d As New Dial(n, azimuth)
            WaitFor(Function() d.Text("Label3") = shown)
            Assert.Equal(bar, Find(Of TrackBar)(d.Window, "TrackBar2").Value)
            Assert.Equal(If(red, Color.Red, Color.Maroon), d.Shape(Of RectangleShape)("RectangleShape1").FillColor)
        End Using
    End Sub

    <Theory, InlineData(2), InlineData(3)>
    Public Sub ElevenEmptyReadsInARowShowTheReadError(n As Integer)
        Ini.Reset()
        Using d As New Dial(n, 45)
            WaitFor(Function() d.Text("Label3") = "45°")
            ' The timer is stopped so the test drives each tick itself. Closing the port makes
            ' every read come back empty, as Rs232cTests shows for a closed port.
            d.Shape(Of Timer)("Timer1").Enabled = False
            d.Shape(Of Rs232c)("obj").Close()
            For i = 1 To 10
                ' Ten empty reads in a row leave the error label blank; the eleventh shows the
                ' error.
                Invoke(d.Window, "Timer1_Tick")
            Next
            Assert.Equal("", d.Text("Label5"))
            Invoke(d.Window, "Timer1_Tick")
            Assert.Equal("CH" & n & " RS-232C read ERR", d.Text("Label5"))
        End Using
    End Sub

    <Theory, InlineData(2), InlineData(3)>
    Public Sub TurningByHandAndTheSpeedButtons(n As Integer)
        Ini.Reset()
        Using d As New Dial(n, 45)
            d.Click("Button4")
            ' Val stops at the degree sign, so "52°" reads as 52.
            WaitFor(Function() Val(d.Text("Label3")) > 50)
            d.Click("Button7")
            d.Click("Button3")
            WaitFor(Function() Val(d.Text("Label3")) < 45)
            d.Click("Button7")
            ' R and L come from Button4 and Button3, and each A comes from Button7.
            d.Controller.WaitFor("R", "A", "L", "A")
            d.Click("Button10")
            d.Controller.WaitFor("X2")
            ' Only the button for the chosen speed is lit, and that speed is also stored as
            ' RSPEED.
            Assert.Equal({Color.LightGray, Color.LightGreen, Color.LightGray, Color.LightGray},
                         {"Button9", "Button10", "Button11", "Button12"}.Select(Function(b) Find(Of Button)(d.Window, b).BackColor))
            Assert.Equal("2", Ini.Value("FUN232RT", "RSPEED" & Suffix(n)))
        End Using
    End Sub

    <Theory, InlineData(2), InlineData(3)>
    Public Sub PresetByEntryCopyStartAndStop(n As Integer)
        Ini.Reset()
        Ini.SetValue("ROADJUST", "AZR" & Suffix(n), "3")
        ' MessageBoxes closes and counts any message box the entry checks raise.
        Using d As New Dial(n, 45), boxes As New MessageBoxes
            WaitFor(Function() d.Text("Label3") = "45°")
            Dim entry = Find(Of TextBox)(d.Window, "TextBox1")
            ' Each rejected entry raises one message box and clears the box: "4a" is not a number,
            ' and 361 is past the 360-degree range of the default type.
            entry.Text = "4a"
            Assert.Equal(1, boxes.Closed)
            Assert.Equal("", entry.Text)
            entry.Text = "361"
            Assert.Equal(2, boxes.Closed)
            Assert.Equal("", entry.Text)
            ' Neither rejected entry reaches the stored preset.
            Assert.Equal("0", Ini.Value("PRESET", "AZ" & Suffix(n)))
            ' Button16 copies the current azimuth into the entry, and the entry's value is written
            ' to PRESET at once.
            d.Click("Button16")
            Assert.Equal("45", entry.Text)
            Assert.Equal("45", Ini.Value("PRESET", "AZ" & Suffix(n)))
            entry.Text = "100"
            Assert.Equal("100", Ini.Value("PRESET", "AZ" & Suffix(n)))
            ' Clearing first means the M command below cannot match anything sent while the window
            ' opened.
            d.Controller.Clear()
            d.Click("Button14")
            ' A preset of 100 lies clockwise of 45, so the AZR correction of 3 is added: 100 + 3
            ' gives M103.
            d.Controller.WaitFor("M103")
            d.Click("Button15")
            d.Controller.WaitFor("M103", "S")
            ' START and STOP raise no message box beyond the two earlier rejections.
            Assert.Equal(2, boxes.Closed)
        End Using
    End Sub

    ' The stored preset is checked against the range of the window's own type, not that of a
    ' 360-degree window opened before it.
    <Theory, InlineData(2), InlineData(3)>
    Public Sub TheFourFiftyTypesTakeEntriesUpToFourFifty(n As Integer)
        Ini.Reset()
        Ini.SetValue("FUN232RT", "RTYPE" & Suffix(n), "2")
        Ini.SetValue("PRESET", "AZ" & Suffix(n), "400")
        ' Both module flags are set before the window opens; they outlive any window, which is why
        ' the tests run one at a time.
        bo3645_2 = True : bo3645_3 = True
        ' MessageBoxes is created first, so it is already counting while the window loads the
        ' stored 400.
        Using boxes As New MessageBoxes, d As New Dial(n, 45)
            Dim entry = Find(Of TextBox)(d.Window, "TextBox1")
            Assert.Equal("400", entry.Text)
            Assert.Equal("400", Ini.Value("PRESET", "AZ" & Suffix(n)))
            entry.Text = "450"
            Assert.Equal(0, boxes.Closed)
            ' 450 is the top of the type 2 range, so 451 is the first value rejected.
            entry.Text = "451"
            Assert.Equal(1, boxes.Closed)
            Assert.Equal("", entry.Text)
        End Using
    End Sub

    ' START corrects the preset by ROADJUST in the direction of travel. Types 0 and 4 compare on
    ' the folded north-centred scale, clamp at 0 and 360, and type 4 maps the target back to the
    ' controller's scale; types 2 and 3 clamp at 450.
    <Theory>
    <InlineData(2, "0", 45, 1, "M000")>
    <InlineData(3, "0", 45, 1, "M000")>
    <InlineData(2, "0", 45, 359, "M360")>
    <InlineData(3, "0", 45, 359, "M360")>
    <InlineData(2, "4", 45, 90, "M273")>
    <InlineData(3, "4", 45, 90, "M273")>
    <InlineData(2, "2", 45, 449, "M450")>
    <InlineData(3, "2", 45, 449, "M450")>
    Public Sub StartCorrectsThePresetForTheDirectionAndType(n As Integer, type As String, azimuth As Integer, preset As Integer, sent As String)
        Ini.Reset()
        Ini.SetValue("FUN232RT", "RTYPE" & Suffix(n), type)
        Ini.SetValue("PRESET", "AZ" & Suffix(n), preset)
        Ini.SetValue("ROADJUST", "AZR" & Suffix(n), "3")
        Ini.SetValue("ROADJUST", "AZL" & Suffix(n), "-2")
        Using d As New Dial(n, azimuth)
            ' Two C2 requests, followed by a short pump, give the window time to take in the
            ' azimuth before START compares the preset against it.
            d.Controller.WaitFor("C2", "C2")
            Pump(0.3)
            ' Worked rows: type 0 gives 1 - 2 = -1, clamped to M000, and 359 + 3 = 362, clamped to
            ' M360. Type 4 gives 90 + 3 = 93, then 93 + 180 = M273. Type 2 gives 449 + 3 = 452,
            ' clamped to M450.
            d.Click("Button14")
            d.Controller.WaitFor(sent)
        End Using
    End Sub

    ' The pointer resting on the very centre of the dial leaves the bearing as it was; type 0
    ' clamps the corrected target at 360.
    <Theory>
    <InlineData(2, "1", 45, 100, 0, "90", "M092")>
    <InlineData(3, "1", 45, 100, 0, "90", "M092")>
    <InlineData(2, "0", 350, -2, -100, "359", "M360")>
    <InlineData(3, "0", 350, -2, -100, "359", "M360")>
    Public Sub PresetByTheDial(n As Integer, type As String, azimuth As Integer, dx As Integer, dy As Integer, bearing As String, sent As String)
        Ini.Reset()
        Ini.SetValue("FUN232RT", "RTYPE" & Suffix(n), type)
        Ini.SetValue("ROADJUST", "AZR" & Suffix(n), "2")
        Using d As New Dial(n, azimuth)
            WaitFor(Function() d.Text("Label3") = azimuth & "°")
            ' The dial centre is the same point (160,185) used for the ticks, turned into screen
            ' coordinates for the pointer.
            Dim centre = d.Window.PointToScreen(New Point(160, 185))
            Cursor.Position = centre
            Pump(0.3)
            ' In the first row the pointer is 100 pixels straight right, giving bearing 90; in the
            ' second it is just left of straight up, giving 359.
            Cursor.Position = New Point(centre.X + dx, centre.Y + dy)
            WaitFor(Function() d.Text("Label22") = bearing)
            Assert.True(d.Shape(Of LineShape)("LineShape3").Visible)
            ' The click as the shape container hands it to OvalShape3.
            Dim container = d.Shape(Of ShapeContainer)("ShapeContainer1")
            container.GetType().GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(container, {New MouseEventArgs(MouseButtons.Left, 1, 160 + dx, 185 + dy, 0)})
            ' The click first stops the controller, then sends the corrected target: 90 + 2 gives
            ' M092, and 359 + 2 = 361 is clamped to M360.
            d.Controller.WaitFor("S", sent)
            Assert.True(d.Shape(Of LineShape)("LineShape4").Visible)
            ' The controller moves until its azimuth reaches the target, so the label ends at the
            ' target's number, for example "92°".
            WaitFor(Function() d.Text("Label3") = Val(sent.Substring(1)) & "°")
            ' Moving the pointer 200 pixels right leaves the dial, which clears the bearing and
            ' hides the target line.
            Cursor.Position = New Point(centre.X + 200, centre.Y)
            WaitFor(Function() d.Text("Label22") = "")
            Assert.False(d.Shape(Of LineShape)("LineShape4").Visible)
        End Using
    End Sub

    <Theory, InlineData(2), InlineData(3)>
    Public Sub WithoutTheControllerTheWindowOpensStoppedAndStartsOnceThePortIsSet(n As Integer)
        Ini.Reset()
        Ini.SetValue("RS232SET", "RS232PRT" & Suffix(n), "/tmp/SolteVel-test-none")
        Using boxes As New MessageBoxes, d As New Dial(n, 45)
            ' The failed connection shows exactly one message box, leaves the timer stopped, and
            ' keeps the settings menu and Button1 usable.
            Assert.Equal(1, boxes.Closed)
            Assert.False(d.Shape(Of Timer)("Timer1").Enabled)
            Assert.True(d.Shape(Of ToolStripMenuItem)("設定ToolStripMenuItem").Enabled)
            Assert.True(Find(Of Button)(d.Window, "Button1").Enabled)
            ' Pointing the INI back at the live port is enough: Button1 connects again and sends
            ' the full set-up sequence without reopening the window.
            Ini.SetValue("RS232SET", "RS232PRT" & Suffix(n), Controller.PortOf(n))
            d.Click("Button1")
            d.Controller.WaitFor("P36", "ZS", "X4", "VA0", "C2")
            WaitFor(Function() d.Text("Label3") = "45°")
        End Using
    End Sub

    <Theory, InlineData(2), InlineData(3)>
    Public Sub StopStartAndClose(n As Integer)
        Ini.Reset()
        Using d As New Dial(n, 45), boxes As New MessageBoxes
            d.Click("Button13")
            ' Button13 sends stop azimuth, stop elevation and stop all, in that order.
            d.Controller.WaitFor("A", "E", "S")
            Assert.True(Find(Of Button)(d.Window, "Button1").Enabled)
            Assert.True(d.Shape(Of ToolStripMenuItem)("設定ToolStripMenuItem").Enabled)
            d.Controller.Clear()
            Pump(0.5)
            ' Once stopped, the window sends nothing more, not even position requests.
            Assert.Empty(d.Controller.Commands)
            Ini.SetValue("FUN232RT", "RTYPE" & Suffix(n), "2")
            d.Click("Button1")
            Assert.Equal(1, boxes.Closed)
            ' With type 2 written to the INI, starting again sends P45 in place of P36, and the
            ' settings menu is locked while the dial runs.
            d.Controller.WaitFor("P45", "ZS", "X4", "VA0", "C2")
            Assert.Equal("450度表示モード", d.Text("Label1"))
            Assert.False(d.Shape(Of ToolStripMenuItem)("設定ToolStripMenuItem").Enabled)
            Dim item = If(n = 2, d.Opener.CH2ToolStripMenuItem, d.Opener.CH3ToolStripMenuItem)
            Assert.False(item.Enabled)
            d.Click("Button2")
            Assert.True(item.Enabled)
        End Using
    End Sub
End Class
