Imports System.IO
Imports Xunit

''' <summary>
''' Each program is started the way the README starts it, as a child process on the test's display:
''' MainMenu_Load ends the process with Environment.Exit, which would end the test runner too.
''' </summary>
Public Class StartTests
    ''' <summary>Starts an exe of the output folder in a fresh working folder and returns the process.</summary>
    Friend Shared Function StartProgram(exe As String, work As String) As Process
        Dim bin = Path.GetDirectoryName(GetType(StartTests).Assembly.Location)
        Dim psi As New ProcessStartInfo("mono", Path.Combine(bin, exe)) With {.UseShellExecute = False, .WorkingDirectory = work}
        psi.EnvironmentVariables("LANG") = "en_IN.UTF-8"
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ''' <summary>Runs xdotool (for at most a minute) and returns what it printed.</summary>
    Friend Shared Function XDoTool(args As String) As String
        Dim psi As New ProcessStartInfo("timeout", "60 xdotool " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>
    ''' Today is past the expiry date: the program shows the Developer notice and, once it is closed,
    ''' ends with exit code 0 before any login.
    ''' </summary>
    <Theory>
    <InlineData("StoreApp.exe")>
    <InlineData("AlraBex.exe")>
    Public Sub StartShowsTheExpiryNoticeAndEnds(exe As String)
        Dim work = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "start-" & Guid.NewGuid().ToString("N"))).FullName
        Using p = StartProgram(exe, work)
            Dim window = XDoTool("search --sync --onlyvisible --name ""^Developer$""")
            Assert.NotEqual("", window)
            Assert.False(p.HasExited)
            XDoTool("windowfocus " & window.Split(ControlChars.Lf)(0))
            XDoTool("key Return")
            Assert.True(p.WaitForExit(30000), "the program did not end after the notice was closed")
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub
End Class
