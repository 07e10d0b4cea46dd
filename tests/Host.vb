<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out the stand-in Windows host (stubs/make-host.py) in a fresh folder and points the
''' program's environment at it, before the program first reads its paths.
''' </summary>
Public Module Host
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "wdp-tests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly StubLog As String = Path.Combine(Root, "stubs.log")
    Private Made As Boolean

    Public Function Stubs() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dir, "stubs", "make-host.py"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Return Path.Combine(dir, "stubs")
    End Function

    Public Sub Ready()
        If Made Then Return
        Run("/usr/bin/python3", """" & Path.Combine(Stubs(), "make-host.py") & """ """ & Root & """")
        Environment.SetEnvironmentVariable("windir", Root & "/Windows")
        Environment.SetEnvironmentVariable("ProgramFiles", Root & "/ProgramFiles")
        Environment.SetEnvironmentVariable("CommonProgramFiles", Root & "/CommonFiles")
        Environment.SetEnvironmentVariable("WDP_STUB_LOG", StubLog)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Stubs(), "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Made = True
    End Sub

    Public Function Run(ByVal file As String, ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Assert.True(p.ExitCode = 0, file & " " & args & " failed")
        Return output
    End Function

    Public Function Log() As String
        Return If(File.Exists(StubLog), File.ReadAllText(StubLog), "")
    End Function
End Module
