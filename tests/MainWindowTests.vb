''' <summary>
''' Drives the channel 1 main window through its buttons and menu items, then checks what reaches
''' the controller and what the window shows. Tests that depend on settings reset Ini first. The
''' Using blocks dispose the controller and forms even when an assertion fails. WaitFor polls for
''' results that arrive asynchronously.
''' </summary>
Public Class MainWindowTests
    Inherits UiTest
    <Theory>
    <InlineData("1", "P36", "ZS")>
    <InlineData("4", "P45", "ZN")>
    Public Sub StartShowsAzimuthAndElevationAndStopGivesTheMenuBack(type As String, range As String, centre As String)
        Ini.Reset()
        Ini.SetValue("FUN232RT", "RTYPE", type)
        Using c As New Controller(1, 90, 30), f As New Form1
            f.Show()
            f.Button1.PerformClick()
            ' Rotator type 1 expects P36 and ZS first, and type 4 expects P45 and ZN.
            c.WaitFor(range, centre, "VA0", "VE0", "C2")
            WaitFor(Function() f.Label3.Text = "90°" AndAlso f.Label4.Text = "30°")
            ' Start and the settings menu stay disabled until Stop sends A, E and S.
            Assert.False(f.Button1.Enabled)
            Assert.False(f.設定ToolStripMenuItem.Enabled)
            f.Button13.PerformClick()
            c.WaitFor("A", "E", "S")
            Assert.True(f.Button1.Enabled)
            Assert.True(f.設定ToolStripMenuItem.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WithoutAControllerStartSaysSoAndElevenEmptyReadsShowTheReadError()
        Ini.Reset()
        Ini.SetValue("RS232SET", "RS232PRT", "/tmp/SolteVel-test-none")
        Using f As New Form1, boxes As New MessageBoxes
            f.Show()
            f.Button1.PerformClick()
            Assert.Equal(1, boxes.Closed)
            ' Stopping the timer lets the test run ticks by hand: ten empty reads leave Label5
            ' blank, and the eleventh shows the error.
            f.Timer1.Enabled = False
            For i = 1 To 10
                Invoke(f, "Timer1_Tick")
            Next
            Assert.Equal("", f.Label5.Text)
            Invoke(f, "Timer1_Tick")
            Assert.Equal("CH1 RS-232C read ERR", f.Label5.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheVersionWindowShowsTheVersion()
        Using f As New Form1
            f.バージョン情報ToolStripMenuItem.PerformClick()
            Dim about = OpenForm(Of Form6)()
            Assert.Equal(strVERSION, about.Label1.Text)
            about.Button1.PerformClick()
            Assert.True(about.IsDisposed)
        End Using
    End Sub
End Class
