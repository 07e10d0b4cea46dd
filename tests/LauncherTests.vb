Imports Microsoft.Win32
Imports My_WDP_Tools

''' <summary>
''' Tests of the Launcher. Each one starts from Restart, which makes the Launcher read its states
''' again from disk and the registry. The tests cover the language menu; the watermark option, which
''' patches a copy of a shell DLL once and restores it from its backup; ForceSnap in the registry;
''' the start-menu switcher's file and registry entries; the language export; and the links. File
''' and registry changes persist between tests, so each test leaves the states it changed as a
''' restart should read them.
''' </summary>
Public Class LauncherTests
    Private Const Layout As String = "HKEY_CURRENT_USER\Software\WindowsDesignPublishing\Codename Jupiter\DesktopLayout"
    ''' <summary>
    ''' Substring(6) drops the seven-character prefix "CLSID\" apart from its last character,
    ''' leaving the braced GUID, which the scheduler key uses as a value name.
    ''' </summary>
    Private Const Clsid As String = "CLSID\{41C399C0-4407-43b3-8497-C2AB6D078BC7}"
    Private Const Handler As String = "SOFTWARE\Classes\Folder\shellex\ContextMenuHandlers\StartMenuSwitcher"
    Private Const Scheduler As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\SharedTaskScheduler"

    Public Sub New()
        Host.Ready()
    End Sub

    ''' <summary>Closes the Launcher and starts it again as the program does (its My.Forms instance).</summary>
    Private Function Restart() As Launcher
        CloseForm(My_WDP_Tools.My.MyProject.Forms.Launcher)
        Dim launcher As Launcher = My_WDP_Tools.My.MyProject.Forms.Launcher
        launcher.Show()
        Return launcher
    End Function

    <Fact>
    Public Sub LauncherReadsItsStatesAndListsTheLangFilesInItsMenu()
        Dim launcher As Launcher = Restart()
        Assert.False(launcher.CheckBox1.Checked)
        Dim names As New List(Of String)
        For Each item As ToolStripItem In launcher.ContextMenuStrip1.Items
            names.Add(item.Text)
        Next
        ' The names are sorted because the assert depends on the menu's contents, not on its
        ' order.
        names.Sort()
        Assert.Equal(New String() {"en-US", "fr-FR"}, names.ToArray())

        launcher.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "fr-FR").PerformClick()
        Dim french As String = Path.Combine(AppPaths.SourceDir, "Lang", "fr-FR.xml")
        ' The expected text is read from fr-FR.xml with "?" as the fallback. The NotEqual check
        ' below makes sure the key was really found, since otherwise both sides would be "?".
        Assert.Equal(Launcher.LireMultiLang_Text("", "ZensaNorCusto_RemWaterM", french, "?"), launcher.ZensaNorCusto_RemWaterM.Text)
        Assert.Equal(Launcher.LireMultiLang_Text("", "SbLabel1", french, "?"), My_WDP_Tools.My.MyProject.Forms.My_WDP_Start_Button.TitleLabel.Text)
        Assert.NotEqual("?", launcher.ZensaNorCusto_RemWaterM.Text)
    End Sub

    <Fact>
    Public Sub RemovingTheWatermarkPatchesTheShellDllCopyOnceAndRestoresIt()
        Dim launcher As Launcher = Restart()
        Dim copy As String = Unix(AppPaths.File_WDPC_TempCopy)
        Dim original As Byte() = File.ReadAllBytes(copy)
        launcher.CheckBox1.Checked = True
        Click(launcher.ZensaNorCusto_Apply)
        ' PeRead lists the DLL's strings with python3-pefile, so the patch is checked
        ' independently of the program's own reader.
        Dim strings As String = PeRead(copy)
        For Each id As Integer In {33088, 33107, 33108, 33109, 33110, 62000, 62001}
            Assert.Contains("string " & id & " No" & vbLf, strings)
        Next
        Assert.Contains("string 33089 Keep this text", strings)
        ' The first patch must save the unpatched bytes as the "_Default.dll_" backup.
        Assert.Equal(original, File.ReadAllBytes(copy & "_Default.dll_"))
        ' Split returns one more piece than there are occurrences, so runs is the number of
        ' UnInstall.bat entries plus one.
        Dim runs As Integer = Split(WaitForLog("UnInstall.bat"), "UnInstall.bat").Length

        Dim patched As Byte() = File.ReadAllBytes(copy)
        Click(launcher.ZensaNorCusto_Apply)
        ' The pause gives any run started in the background time to reach the log before the count
        ' is compared.
        Threading.Thread.Sleep(500)
        Assert.Equal(patched, File.ReadAllBytes(copy))
        Assert.Equal(runs, Split(Host.Log(), "UnInstall.bat").Length)

        launcher = Restart()
        ' A new Launcher must see the patched copy and show the box ticked.
        Assert.True(launcher.CheckBox1.Checked)
        launcher.CheckBox1.Checked = False
        Click(launcher.ZensaNorCusto_Apply)
        ' Unticking and applying must write the backup's bytes back.
        Assert.Equal(original, File.ReadAllBytes(copy))
        Assert.False(Restart().CheckBox1.Checked)
    End Sub

    <Fact>
    Public Sub AMissingOrUnreadableShellDllCopyShowsTheBoxUnticked()
        Restart()
        Dim copy As String = Unix(AppPaths.File_WDPC_TempCopy)
        File.Move(copy, copy & ".away")
        Try
            ' A missing copy and a file that is not a PE file must both give an unticked box
            ' rather than an error.
            Assert.False(Restart().CheckBox1.Checked)
            File.WriteAllText(copy, "not a PE file")
            Assert.False(Restart().CheckBox1.Checked)
        Finally
            ' The dummy file is deleted before the real copy is moved back, since File.Move does
            ' not overwrite.
            File.Delete(copy)
            File.Move(copy & ".away", copy)
        End Try
    End Sub

    <Fact>
    Public Sub ForceSnapIsWrittenToTheRegistryAndReadBackAtTheNextStart()
        For Each value As Boolean In {False, True}
            Dim launcher As Launcher = Restart()
            launcher.CheckBox2.Checked = value
            Click(launcher.ZensaNorCusto_Apply)
            ' The value is written as 1 or 0, and a restart must read the box back from it.
            Assert.Equal(If(value, 1, 0), Registry.GetValue(Layout, "ForceSnap", Nothing))
            Assert.Equal(value, Restart().CheckBox2.Checked)
        Next
    End Sub

    <Fact>
    Public Sub TheStartMenuSwitcherIsAddedAndRemoved()
        Dim launcher As Launcher = Restart()
        Dim dll As String = Unix(AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_")
        launcher.CheckBox3.Checked = True
        Click(launcher.ZensaNorCusto_Apply)
        ' Ticking must write the program's embedded blob as the switcher DLL, set the "Yes" flag
        ' and create the class and handler keys.
        Assert.Equal(EmbeddedData.GetBlobResource(), File.ReadAllBytes(dll))
        Assert.Equal("Yes", Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer", "StartMenuSwitcher_4Edit", Nothing))
        Assert.NotNull(Registry.ClassesRoot.OpenSubKey(Clsid & "\InprocServer32"))
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(Handler))

        launcher.CheckBox3.Checked = False
        Click(launcher.ZensaNorCusto_Apply)
        Assert.False(File.Exists(dll))
        Assert.Null(Registry.ClassesRoot.OpenSubKey(Clsid))
        Assert.Null(Registry.LocalMachine.OpenSubKey(Handler))
        ' Removal also runs the deletion batch with its error output discarded, as the logged
        ' command line shows.
        Assert.Contains("StartMenuSwitcher_DelContext.bat 2>Nul", Host.Log())
    End Sub

    <Fact>
    Public Sub RemovingTheSwitcherKeepsTheOtherProgramsEntriesInTheSharedTaskScheduler()
        Dim launcher As Launcher = Restart()
        Dim other As String = "{00000000-0000-0000-0000-0000000000A1}"
        ' A value from another program is seeded next to the switcher's own value. Removing the
        ' switcher must delete only its own value.
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & Scheduler, other, "Another program")
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & Scheduler, Clsid.Substring(6), "zensaNor StartMenu Switcher")
        Try
            launcher.CheckBox3.Checked = True
            Click(launcher.ZensaNorCusto_Apply)
            launcher.CheckBox3.Checked = False
            Click(launcher.ZensaNorCusto_Apply)
            Assert.Equal("Another program", Registry.GetValue("HKEY_LOCAL_MACHINE\" & Scheduler, other, Nothing))
            Assert.Null(Registry.GetValue("HKEY_LOCAL_MACHINE\" & Scheduler, Clsid.Substring(6), Nothing))
        Finally
            ' Cleanup passes False so that deleting a value that is already gone does not throw.
            Registry.LocalMachine.CreateSubKey(Scheduler).DeleteValue(other, False)
            Registry.LocalMachine.CreateSubKey(Scheduler).DeleteValue(Clsid.Substring(6), False)
        End Try
    End Sub

    <Fact>
    Public Sub TheLanguageExportWritesAFileThatTheLanguageReaderReadsBack()
        Dim launcher As Launcher = Restart()
        Dim export As String = Path.Combine(Host.Root, "export.xml")
        ' Panel1's texts are exported under the given section name, then read back through the
        ' same reader the language menu uses.
        launcher.EcrireXML_Lang(export, launcher.Panel1, "ZensaNorCustoZensaNorCustoc51", launcher)
        Assert.Equal(launcher.ZensaNorCusto_RemWaterM.Text, Launcher.LireMultiLang_Text("", "ZensaNorCusto_RemWaterM", export, "?"))
        Assert.Equal(launcher.MyWDPMCS_Desc.Text, Launcher.LireMultiLang_Text("", "MyWDPMCS_Desc", export, "?"))
    End Sub

    <Fact>
    Public Sub TheLinksHandTheirAddressesToTheBrowser()
        Dim launcher As Launcher = Restart()
        Click(launcher.GLabel4)
        Click(launcher.PictureBox1)
        ' The trailing vbLf ends the logged line, so the first link must log exactly that address
        ' with no path after it.
        Assert.Contains("xdg-open http://www.portal.example/" & vbLf, WaitForLog("xdg-open http://www.portal.example/" & vbLf))
        Assert.Contains("xdg-open http://www.portal.example/bios/author/tool.html", WaitForLog("tool.html"))
    End Sub
End Class
