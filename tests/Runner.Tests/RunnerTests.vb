' Runner started as a user starts it, in a copy of the install. Data\FM2.exe is replaced by
' this test program, which, started with FM_PROBE set, writes the arguments it got there.
Public Class RunnerTests
    Private Shared Function MakeInstall() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "runner" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(Environment.GetEnvironmentVariable("FM_INSTALL"), root)
        File.Copy(Reflection.Assembly.GetExecutingAssembly().Location, root & "/Data/FM2.exe", True)
        Return root
    End Function

    Private Shared Function StartRunner(ByVal root As String, ByVal probe As String, ByVal ParamArray args() As String) As Process
        Dim start As New ProcessStartInfo("mono", """" & root & "/Runner.exe"" " & String.Join(" ", args.Select(Function(a) """" & a & """")))
        start.UseShellExecute = False
        start.EnvironmentVariables("FM_PROBE") = probe
        Return Process.Start(start)
    End Function

    Public Sub TestStartsFM2WithThePath()
        Dim root As String = MakeInstall()
        Dim probe As String = root & "/probe.txt"
        Dim handoff As String = Path.GetTempPath() & "FKZL2ZVASRRQWX/pch.pxd"
        Directory.CreateDirectory(Path.GetDirectoryName(handoff))
        File.WriteAllText(handoff, "left over")
        Dim runner As Process = StartRunner(root, probe, "/tmp/clip one.swf")
        Check(runner.WaitForExit(20000), "Runner ends after starting FM2")
        Check(WaitFor(Function() File.Exists(probe) AndAlso File.ReadAllText(probe) <> ""), "FM2 was started")
        Check(File.ReadAllText(probe) = root & "/Data/" & vbLf & "|z/tmp/clip one.swf", "FM2 got " & File.ReadAllText(probe))
        Check(File.ReadAllText(handoff) = "", "the handoff file is cleared")
        File.Delete(probe)
        StartRunner(root, probe).WaitForExit(20000)
        Check(WaitFor(Function() File.Exists(probe) AndAlso File.ReadAllText(probe) <> ""), "FM2 was started without a path")
        Check(File.ReadAllText(probe).EndsWith("/Data/" & vbLf & "|z"), "FM2 got " & File.ReadAllText(probe))
    End Sub

    Public Sub TestRefusesWhenAFileIsMissing()
        Dim root As String = MakeInstall()
        File.Delete(root & "/Data/SSE.exe")
        Dim probe As String = root & "/probe.txt"
        Dim runner As Process = StartRunner(root, probe, "/tmp/a.swf")
        Try
            Check(WaitFor(Function() WindowNames().Contains("Flash Manager"), 20), "the missing files message is shown")
            Check(Not runner.HasExited AndAlso Not File.Exists(probe), "FM2 is not started")
        Finally
            If Not runner.HasExited Then runner.Kill()
        End Try
    End Sub

    ''' <summary>The names of the top-level windows on the display.</summary>
    Friend Shared Function WindowNames() As String
        Dim tree As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return Process.Start(tree).StandardOutput.ReadToEnd()
    End Function
End Class
