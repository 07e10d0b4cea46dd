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

''' <summary>Helpers that act on the program as a user or an outside reader would.</summary>
Public Module Act
    ''' <summary>Clicks a control: raises its Click event, so the handlers the form joins to it run.</summary>
    Public Sub Click(ByVal ctrl As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {EventArgs.Empty})
    End Sub

    ''' <summary>The path as the file system names it (the program writes Windows separators).</summary>
    Public Function Unix(ByVal path As String) As String
        Return path.Replace("\"c, "/"c).Replace("//", "/")
    End Function

    ''' <summary>A PE file's string table (id TAB text lines), read with python3-pefile, not with the program's reader.</summary>
    Public Function PeStrings(ByVal file As String) As String
        Return Host.Run("/usr/bin/python3", "-c ""import pefile,sys" & vbLf &
            "pe=pefile.PE(sys.argv[1])" & vbLf &
            "for t in [t for t in pe.DIRECTORY_ENTRY_RESOURCE.entries if t.id==6]:" & vbLf &
            " for n in t.directory.entries:" & vbLf &
            "  e=n.directory.entries[0].data.struct; d=pe.get_data(e.OffsetToData,e.Size); o=0" & vbLf &
            "  for i in range(16):" & vbLf &
            "   k=int.from_bytes(d[o:o+2],'little'); print('%d\t%s'%((n.id-1)*16+i,d[o+2:o+2+2*k].decode('utf-16-le'))); o+=2+2*k"" """ & Unix(file) & """")
    End Function
End Module

Partial Public Module HostLog
    ''' <summary>Waits up to ten seconds for text to appear in the stand-ins' log, and returns the log.</summary>
    Public Function WaitForLog(ByVal text As String) As String
        For i As Integer = 1 To 100
            If Host.Log().Contains(text) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Host.Log()
    End Function
End Module
