''' <summary>
''' Starts the real UserFileDelete.exe under the current X display with a temporary HOME and
''' answers its message boxes by clicking their buttons with xdotool.
''' </summary>
Public Class ResetTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary HOME, so the settings folder starts empty in every
    ''' test and runs cannot touch each other.
    ''' </summary>
    Private ReadOnly home As String = Path.Combine(Path.GetTempPath(), "ufd-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly settingsDir As String = Path.Combine(home, ".config", "NormelorFileManeger")

    ''' <summary>
    ''' The program is found relative to the test assembly: three folders up from its directory,
    ''' then src/bin/Debug.
    ''' </summary>
    Private Shared ReadOnly Exe As String = Path.GetFullPath(Path.Combine(
        Path.GetDirectoryName(GetType(ResetTests).Assembly.Location), "..", "..", "..", "src", "bin", "Debug", "UserFileDelete.exe"))

    Public Sub New()
        Directory.CreateDirectory(home)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes recursively, removing whatever settings the program left under the temporary
        ' HOME.
        Directory.Delete(home, True)
    End Sub

    Private Sub MakeSettings()
        Directory.CreateDirectory(settingsDir)
        File.WriteAllText(Path.Combine(settingsDir, "Sys_Config.ini"), "[Common]" & vbLf)
    End Sub

    Private Function Start() As Process
        Dim psi As New ProcessStartInfo("mono", """" & Exe & """")
        psi.UseShellExecute = False
        psi.EnvironmentVariables("HOME") = home
        ' Mono takes the config folder from XDG_CONFIG_HOME when it is set, so removing it leaves
        ' only HOME/.config.
        psi.EnvironmentVariables.Remove("XDG_CONFIG_HOME")
        Return Process.Start(psi)
    End Function

    Private Shared Function Xdotool(args As String) As String
        Dim psi As New ProcessStartInfo("xdotool", args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p As Process = Process.Start(psi)
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text.Trim()
        End Using
    End Function

    ''' <summary>Waits for a visible button with this caption and clicks it.</summary>
    Private Shared Sub Click(caption As String)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do
            ' The anchored pattern matches the whole window name, so a search for "Yes" does not
            ' also match a longer caption that contains it.
            Dim ids As String = Xdotool("search --onlyvisible --name ""^" & caption & "$""")
            If ids <> "" Then
                ' Gives the newly visible window half a second before it is clicked.
                Threading.Thread.Sleep(500)
                ' xdotool prints one id per line; the first is clicked at 8,8 inside that window.
                Xdotool("mousemove --window " & ids.Split(ControlChars.Lf)(0) & " 8 8 click 1")
                Return
            End If
            Threading.Thread.Sleep(200)
        Loop While DateTime.Now < deadline
        Throw New TimeoutException("no button " & caption)
    End Sub

    Private Shared Sub Finish(p As Process)
        ' Allows 30 seconds for the program to exit, then requires exit code 0.
        Assert.True(p.WaitForExit(30000), "the program did not end")
        Assert.Equal(0, p.ExitCode)
    End Sub

    <Fact>
    Public Sub YesRemovesTheSettingsFolder()
        MakeSettings()
        Dim p As Process = Start()
        Click("Yes")
        ' After Yes, a second box needs OK before the program exits.
        Click("OK")
        Finish(p)
        Assert.False(Directory.Exists(settingsDir))
    End Sub

    <Fact>
    Public Sub NoKeepsTheSettingsFolder()
        MakeSettings()
        Dim p As Process = Start()
        Click("No")
        Finish(p)
        Assert.True(File.Exists(Path.Combine(settingsDir, "Sys_Config.ini")))
    End Sub

    <Fact>
    Public Sub WithoutSettingsFolderItOnlyReports()
        Dim p As Process = Start()
        Click("OK")
        Finish(p)
        Assert.False(Directory.Exists(settingsDir))
    End Sub

    <Fact>
    Public Sub RefusesWhilePelnoTecRuns()
        MakeSettings()
        ' A copy of sleep named PelnoTec runs for 60 seconds, giving the program a running process
        ' with that name.
        Dim fake As String = Path.Combine(home, "PelnoTec")
        File.Copy("/bin/sleep", fake)
        Dim chmod As Process = Process.Start("chmod", "+x """ & fake & """")
        chmod.WaitForExit()
        Dim running As Process = Process.Start(New ProcessStartInfo(fake, "60") With {.UseShellExecute = False})
        Try
            Dim p As Process = Start()
            Click("OK")
            Finish(p)
            Assert.True(File.Exists(Path.Combine(settingsDir, "Sys_Config.ini")))
        Finally
            running.Kill()
            running.WaitForExit()
        End Try
    End Sub
End Class
