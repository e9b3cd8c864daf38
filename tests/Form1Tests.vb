' Each test starts the built program under mono and clicks its windows with xdotool, since End
' ends the process it runs in.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly app As Process = Process.Start(New ProcessStartInfo("mono", "WindowsApplication1.exe") With {.UseShellExecute = False})

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not app.HasExited Then app.Kill()
        app.WaitForExit()
    End Sub

    ' Runs xdotool, giving up after 20 seconds, and returns what it printed.
    Private Shared Function Xdo(ByVal args As String) As String
        Dim p = Process.Start(New ProcessStartInfo("timeout", "20 xdotool " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
        Return output.Trim()
    End Function

    Private Shared Sub Click(ByVal name As String)
        Dim window = Xdo("search --sync --onlyvisible --name """ & name & """")
        Xdo("mousemove --window " & window & " 5 5 click 1")
    End Sub

    <Fact>
    Public Sub TestLockRefusesAndEndsTheProgram()
        Click("^Test Lock$")
        Click("^OK$")
        Assert.True(app.WaitForExit(20000))
        Assert.Equal(0, app.ExitCode)
    End Sub

    <Fact>
    Public Sub ShowRegInfoOpensTheRegistrationWindowAndKeepsRunning()
        Click("^Show Reg Info$")
        Xdo("search --sync --onlyvisible --name ^CoLockTest$")
        Click("^OK$")
        Assert.False(app.WaitForExit(2000))
    End Sub

End Class
