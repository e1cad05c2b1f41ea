Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Threading

' The windows share module values and one INI file, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A stand-in rotator controller (stubs/Rotator) behind a pty at /tmp/SolteVel-test-CHn, and the
''' commands that it has received.
''' </summary>
Public Class Controller
    Implements IDisposable
    Private ReadOnly proc As Process
    ''' <summary>
    ''' Lines read from the process's standard error, where the Rotator program logs each command
    ''' line it receives; the list is written from the event thread and read from the test thread,
    ''' hence the locks.
    ''' </summary>
    Private ReadOnly received As New List(Of String)

    ''' <summary>
    ''' Ini.Reset uses these same paths for the three channels' port keys.
    ''' </summary>
    Public Shared Function PortOf(channel As Integer) As String
        Return "/tmp/SolteVel-test-CH" & channel
    End Function

    Public Sub New(channel As Integer, azimuth As Integer, Optional elevation As Integer = -1)
        Dim port = PortOf(channel)
        ' A leftover link from an earlier run would satisfy the File.Exists wait below before the
        ' new pty is ready.
        File.Delete(port)
        Dim rotator = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Rotator.exe")
        ' For channel 2 at 45 this gives pty,link=/tmp/SolteVel-test-CH2,raw,echo=0 followed by
        ' "EXEC:mono <dir>/Rotator.exe 45"; raw and echo=0 keep the bytes unchanged and stop them
        ' being echoed back.
        Dim args = "pty,link=" & port & ",raw,echo=0 ""EXEC:mono " & rotator & " " & azimuth & If(elevation >= 0, " " & elevation, "") & """"
        proc = Process.Start(New ProcessStartInfo("socat", args) With {.UseShellExecute = False, .RedirectStandardError = True})
        AddHandler proc.ErrorDataReceived, Sub(s, e)
                                               ' Data is Nothing once the stream ends, and that is
                                               ' not a command.
                                               If e.Data Is Nothing Then Return
                                               SyncLock received
                                                   received.Add(e.Data)
                                               End SyncLock
                                           End Sub
        proc.BeginErrorReadLine()
        ' socat creates the link only once the pty is open, so waiting for it means the port can
        ' be connected.
        Ui.WaitFor(Function() File.Exists(port))
    End Sub

    Public ReadOnly Property Commands As String()
        Get
            SyncLock received
                ' A copy is returned so callers can iterate without holding the lock while more
                ' lines arrive.
                Return received.ToArray()
            End SyncLock
        End Get
    End Property

    Public Sub Clear()
        SyncLock received
            received.Clear()
        End SyncLock
    End Sub

    ''' <summary>Waits until the controller has received these commands, in this order.</summary>
    Public Sub WaitFor(ParamArray expected As String())
        ' On time-out the message lists both the expected commands and those actually received.
        Ui.WaitFor(Function() Contains(expected), 10, "commands " & String.Join(" ", expected) & " in " & String.Join(" ", Commands))
    End Sub

    ''' <summary>
    ''' Received commands are walked once, advancing through expected on each match and skipping
    ''' others. "R","A" matches R C2 A, "C2","C2" needs two C2s, and an empty list is matched at
    ''' once.
    ''' </summary>
    Private Function Contains(expected As String()) As Boolean
        Dim i = 0
        For Each c In Commands
            If i < expected.Length AndAlso c = expected(i) Then i += 1
        Next
        Return i = expected.Length
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            proc.Kill()
            proc.WaitForExit()
        Catch ex As InvalidOperationException
        End Try
    End Sub
End Class

Public Module Ui
    ''' <summary>Runs the message loop until the condition holds; fails after the time-out.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10, Optional what As String = "condition")
        ' The condition is checked before any pumping; DoEvents lets the forms' timers and
        ' handlers run on this thread between 20 ms sleeps.
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > limit Then Throw New TimeoutException("waited for " & what)
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Pump(seconds As Double)
        Dim limit = DateTime.Now.AddSeconds(seconds)
        ' The limit is one second beyond the pump time, so the pump itself never times out.
        WaitFor(Function() DateTime.Now > limit, seconds + 1)
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        WaitFor(Function() Application.OpenForms.OfType(Of T)().Any(), 10, GetType(T).Name)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Public Function Member(Of T)(owner As Object, name As String) As T
        Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p = owner.GetType().GetProperty(name, flags)
        ' A property is tried first, then a field; a name that is neither makes GetField return
        ' Nothing, and the call then fails.
        Return If(p IsNot Nothing, p.GetValue(owner), owner.GetType().GetField(name, flags).GetValue(owner))
    End Function

    Public Sub Invoke(owner As Object, name As String)
        ' The handler is called with the owner as sender and empty event arguments, matching the
        ' usual event signature.
        owner.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(owner, {owner, EventArgs.Empty})
    End Sub

    Public Function Find(Of T As Control)(form As Form, name As String) As T
        ' The search takes in nested controls, and Single fails if the name is missing or appears
        ' more than once.
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    Public Sub Click(form As Form, button As String)
        Find(Of Button)(form, button).PerformClick()
    End Sub
End Module

''' <summary>Closes the windows that a test leaves open, after each test.</summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied first because closing a form removes it from OpenForms.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub
End Class

''' <summary>Closes each message box as it opens, and counts them.</summary>
Public Class MessageBoxes
    Implements IDisposable
    ''' <summary>
    ''' A Windows Forms timer ticks only while a message loop runs, such as WaitFor's DoEvents or
    ''' the loop of a modal message box.
    ''' </summary>
    Private WithEvents timer As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
    Public Closed As Integer

    Private Sub Tick(sender As Object, e As EventArgs) Handles timer.Tick
        ' Message boxes are recognised by the name of their form type, and each one found on a
        ' tick is closed and counted.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Closed += 1
            f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>The program's SolteVel.INI beside it, put back as shipped with the ports of the test controllers.</summary>
Public Module Ini
    Public ReadOnly Property FileName As String = Path.Combine(Application.StartupPath, "SolteVel.INI")

    Public Sub Reset()
        ' The shipped INI overwrites any changes made by the previous test, and the ports of
        ' channels 1 to 3 are then pointed at the test ptys.
        IO.File.Copy(Path.Combine(Application.StartupPath, "shipped", "SolteVel.INI"), FileName, True)
        SetValue("RS232SET", "RS232PRT", Controller.PortOf(1))
        SetValue("RS232SET", "RS232PRT_2", Controller.PortOf(2))
        SetValue("RS232SET", "RS232PRT_3", Controller.PortOf(3))
    End Sub

    ''' <summary>What the INI keys of channel n end in: nothing for CH1, _2 and _3.</summary>
    Public Function Suffix(n As Integer) As String
        Return If(n = 1, "", "_" & n)
    End Function

    Public Function Value(section As String, key As String) As String
        ' Passing Nothing as the default means a missing key gives Nothing, as IniTests shows.
        Return New Class1(FileName).GetIniString(section, key, Nothing)
    End Function

    Public Sub SetValue(section As String, key As String, value As String)
        Call New Class1(FileName).SetIniString(section, key, value)
    End Sub
End Module
