Imports System.IO

Public Class IniTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own fresh temp file.
    ''' </summary>
    Private ReadOnly path As String = IO.Path.GetTempFileName()

    <Fact>
    Public Sub AbsentKeySectionOrFileGivesTheDefault()
        File.WriteAllLines(path, {"[RS232SET]", "RS232PRT=COM3"})
        Dim ini As New Class1(path)
        ' Section and key names are matched regardless of case.
        Assert.Equal("COM3", ini.GetIniString("rs232set", "rs232prt", Nothing))
        Assert.Null(ini.GetIniString("RS232SET", "RS232BAU", Nothing))
        Assert.Equal("x", ini.GetIniString("VDET", "RS232PRT", "x"))
        ' A missing key, a missing section and a missing file each return the caller's default.
        Assert.Equal("y", New Class1(path & ".none").GetIniString("RS232SET", "RS232PRT", "y"))
    End Sub

    <Fact>
    Public Sub WriteReplacesTheKeyAndKeepsTheRest()
        File.WriteAllLines(path, {"[PRESET]", "AZ_2=10", "AZ_3=20", "", "[VDET]", "AZ=1"})
        Dim ini As New Class1(path)
        ini.SetIniString("PRESET", "AZ_2", "90")
        ini.SetIniString("VDET", "EL", "5")
        ini.SetIniString("ROADJUST", "AZR", "-2")
        ' The existing key is replaced in place, a new key goes at the end of its section, and a
        ' new section is added at the end of the file.
        Assert.Equal({"[PRESET]", "AZ_2=90", "AZ_3=20", "", "[VDET]", "AZ=1", "EL=5", "[ROADJUST]", "AZR=-2"}, File.ReadAllLines(path))
    End Sub
End Class

Public Class Rs232cTests
    <Fact>
    Public Sub TalksToTheControllerAndIsQuietOnceClosed()
        Using c As New Controller(2, 45)
            Dim port As New Rs232c
            Assert.True(port.Connect("\\.\" & Controller.PortOf(2), 9600, 8, 0, 0))
            port.Send("C2" & vbCr)
            Dim text = ""
            ' The reply can arrive in pieces, so reads are added together until the azimuth shows
            ' up.
            Ui.WaitFor(Function()
                           Dim part = ""
                           port.Read(part)
                           text &= part
                           Return text.Contains("AZ=045")
                       End Function)
            port.Read(text)
            ' No O2 was sent, so nothing follows the C2 reply.
            Assert.Equal("", text)
            ' After Close, Send and Read do nothing and a second Close is harmless, so only C2
            ' ever reaches the controller.
            port.Close()
            port.Send("R" & vbCr)
            port.Read(text)
            port.Close()
            Assert.Equal("", text)
            Ui.Pump(0.3)
            Assert.Equal({"C2"}, c.Commands)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectToAMissingPortFails()
        Dim port As New Rs232c
        Assert.False(port.Connect("/tmp/SolteVel-test-none", 9600, 8, 0, 0))
        ' Sending on a port that never connected does not throw.
        port.Send("C2" & vbCr)
    End Sub
End Class
