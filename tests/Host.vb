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

    ''' <summary>Waits up to ten seconds for text to appear in the stand-ins' log, and returns the log.</summary>
    Public Function WaitForLog(ByVal text As String) As String
        For i As Integer = 1 To 100
            If Host.Log().Contains(text) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Host.Log()
    End Function
End Module

''' <summary>Helpers that act on the program as a user or an outside reader would.</summary>
Public Module Act
    ''' <summary>Clicks a control: raises its Click event, so the handlers the form joins to it run.</summary>
    Public Sub Click(ByVal ctrl As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Closes a form as Windows does, also when the program left it disabled: Mono's Close ignores a
    ''' disabled form, and a later test would go on with it (and with its state). My.Forms then makes a new one.
    ''' </summary>
    Public Sub CloseForm(ByVal form As Form)
        form.Enabled = True
        form.Close()
    End Sub

    ''' <summary>The path as the file system names it (the program writes Windows separators).</summary>
    Public Function Unix(ByVal path As String) As String
        Return path.Replace("\"c, "/"c).Replace("//", "/")
    End Function

    ''' <summary>A PE file's resources as tests/peread.py lists them with python3-pefile, not with the program's reader.</summary>
    Public Function PeRead(ByVal file As String) As String
        Return Host.Run("/usr/bin/python3", """" & Path.Combine(Stubs(), "..", "tests", "peread.py") & """ """ & Unix(file) & """")
    End Function
End Module

''' <summary>Answers the dialogs the program opens (Mono's own dialog forms), from within their modal loop.</summary>
Public Module Dialogs
    Public Function Descendants(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Descendants(c))
        Next
        Return all
    End Function

    ''' <summary>
    ''' Runs open, which makes the program show a dialog, and answers that dialog (a visible modal dialog
    ''' form), pressed only once ready says its state is the one wanted. The answer ends with open, so it
    ''' never reaches a later dialog. Returns the dialog form; fails if none was answered.
    ''' </summary>
    Private Function OnDialog(ByVal open As Action, ByVal ready As Func(Of Form, Boolean), ByVal press As Action(Of Form)) As Form
        Dim answer As Form = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().FullName.StartsWith("System.Windows.Forms.") AndAlso f.Visible AndAlso f.Modal Then
                                       If Not ready(f) Then Return
                                       t.Stop()
                                       answer = f
                                       press(f)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            open()
        Finally
            t.Stop()
        End Try
        Assert.True(answer IsNot Nothing, "the program opened no dialog to answer")
        Assert.True(answer.DialogResult = DialogResult.OK, "the dialog was not closed with OK")
        Return answer
    End Function

    ''' <summary>Runs open and answers the file dialog it shows with path: typed into the file-name box, Open or Save pressed once the box holds it.</summary>
    Public Sub AnswerFile(ByVal path As String, ByVal open As Action)
        Dim answer As Form = OnDialog(open,
                                      Function(f)
                                          Dim box As ComboBox = Descendants(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                          If box.Text = path Then Return FileButton(f).CanSelect
                                          box.Text = path
                                          Return False
                                      End Function,
                                      Sub(f) FileButton(f).PerformClick())
        ' The dialog form's owner is the FileDialog that the program reads its FileName from.
        Dim got As String = CType(answer.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(answer), FileDialog).FileName
        Assert.True(got = path, "the file dialog gave the program " & got & " instead of " & path)
    End Sub

    Private Function FileButton(ByVal f As Form) As Button
        Return Descendants(f).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
    End Function

    ''' <summary>Runs open and answers the colour dialog it shows: picks the index-th base colour and presses OK.</summary>
    Public Sub AnswerColour(ByVal index As Integer, ByVal open As Action)
        OnDialog(open,
                 Function(f) Descendants(f).Any(Function(c) c.GetType().Name = "SmallColorControl"),
                 Sub(f)
                     Click(Descendants(f).Where(Function(c) c.GetType().Name = "SmallColorControl").ElementAt(index))
                     Descendants(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                 End Sub)
    End Sub

    ''' <summary>
    ''' Runs open and answers the message box it shows with OK. Returns the exceptions that reached
    ''' Application.ThreadException meanwhile (where Mono sends an exception thrown in a form's Load).
    ''' </summary>
    Public Function AnswerMessage(ByVal open As Action) As List(Of Exception)
        Dim thrown As New List(Of Exception)
        Dim onThrow As Threading.ThreadExceptionEventHandler = Sub(s, e) thrown.Add(e.Exception)
        AddHandler Application.ThreadException, onThrow
        Try
            OnDialog(open, Function(f) True, Sub(f) Descendants(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        Finally
            RemoveHandler Application.ThreadException, onThrow
        End Try
        Return thrown
    End Function
End Module
