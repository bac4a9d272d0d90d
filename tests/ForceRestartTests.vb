Public Class ForceRestartTests

    ' Starts the built program as a user does, with stubs/ first on PATH, so the stand-in answers for shutdown.
    <Fact>
    Public Sub StartAsksForAnImmediateForcedRestartAndEnds()
        Dim root As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))
        Dim start As New ProcessStartInfo("mono", IO.Path.Combine(root, "src", "bin", "Debug", "net48", "ForceRestart.exe"))
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        start.Environment("PATH") = IO.Path.Combine(root, "stubs") & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH")
        Using program As Process = Process.Start(start)
            Dim output As String = program.StandardOutput.ReadToEnd()
            program.WaitForExit()
            Assert.Equal(0, program.ExitCode)
            Assert.Equal("shutdown -r -f -t 00", output.Trim())
        End Using
    End Sub

End Class
