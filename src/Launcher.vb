' Drives the launcher form. It localizes the captions on this form and on its sub-forms from an
' XML language file, opens the sub-forms for background, start button and colour set, and applies
' three options. On load it sets the temp-copy path in AppPaths, reads the current state of each
' option into a check box, and fills a language menu from the Lang folder. Apply compares each box
' with that state: the first option patches or restores string resources in a binary, the second
' writes a DWORD, and the third registers or removes a shell extension and its file. FichierLang
' is shared state that every caption lookup reads and that choosing a language rewrites.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Permissions
Imports System.Diagnostics
Imports System.Resources
Imports System.Windows.Forms

Public Class Launcher

    ''' <summary>
    ''' Binds to an export by ordinal rather than by name, so the function name here is only the
    ''' .NET-side name for it.
    ''' </summary>
    <DllImport("uxtheme.dll", EntryPoint:="#100")> _
    Private Shared Function GetImmersiveColorTypeFromName(ByVal p0 As UInteger) As IntPtr
    End Function

    <DllImport("uxtheme.dll", EntryPoint:="#95")> _
    Private Shared Function GetImmersiveColorFromColorSetEx(ByVal colorSet As UInteger, ByVal colorType As UInteger, ByVal ignoreHighContrast As Boolean) As UInteger
    End Function

    ''' <summary>
    ''' Shared path of the language file that every LireMultiLang_Text call in this class is given.
    ''' With culture en-US it is SourceDir &amp; "\Lang\en-US.xml", and My7Orb_LoadMultiLang
    ''' rewrites it when a language is forced.
    ''' </summary>
    Public Shared FichierLang As String = AppPaths.SourceDir & "\Lang\" & My.Computer.Info.InstalledUICulture.Name & ".xml"
    ''' <summary>
    ''' Shared text that EcrireXML_Lang appends to on every call and never clears, so control.txt
    ''' holds the entries of all calls made since start-up.
    ''' </summary>
    Public Shared tempstr As String = String.Empty
    ''' <summary>
    ''' Ends with a backslash, so file names are concatenated onto it directly.
    ''' </summary>
    Dim TempDir As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\My_WDPL_Temp\"

    ''' <summary>
    ''' Clicking the panel, the button or its caption hides the launcher and shows the background
    ''' form.
    ''' </summary>
    Private Sub SMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.Click, SMB.Click, MyWDPSMB_Desc.Click
        Me.Hide()
        My.Forms.My_WDP_Metro_background.Show()
    End Sub

    Private Sub SB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel3.Click, SB.Click, MyWDPSB_Desc.Click
        Me.Hide()
        My.Forms.My_WDP_Start_Button.Show()
    End Sub

    Private Sub Launcher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The file is accepted either at the path as given or below SourceDir.
        If (Not IO.File.Exists(AppPaths.File_WDPC_Default)) AndAlso (Not IO.File.Exists(AppPaths.SourceDir & AppPaths.File_WDPC_Default)) Then
            MsgBox("File Not Found !" & Environment.NewLine & AppPaths.File_WDPC_Default & Environment.NewLine & "Operation Aborded.")
            Me.Close()
        End If
        ' GetRemoveWaterMark below and RemoveWaterMark both read this path, so it has to be set
        ' before the check box is initialised.
        AppPaths.File_WDPC_TempCopy = AppPaths.File_WDPC_Install & "\My_WDPL_Temp\" & My.Computer.Info.InstalledUICulture.Name & "%MyTemp_WDPC%"
        My7Orb_LoadMultiLang()
        AppPaths.PrepareForGlass(ProgressBar1)
        AppPaths.PrepareForGlass(CheckBox1)

        ' In the DWM convention, margins of -1 on every side request glass over the whole client
        ' area.
        If AeroGlass.HasGlass() Then AeroGlass.EnableAero(Me.Handle, New AeroGlass.DwmMargins(-1, -1, -1, -1))

        AppPaths.ClearTemp("")

        ' The box shows whether the binary is already patched, so Apply can act only when the user
        ' changes it.
        CheckBox1.Checked = GetRemoveWaterMark()
        Try
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\WindowsDesignPublishing\Codename Jupiter\DesktopLayout")
        Catch
        End Try

        ' Registry.GetValue returns the default 1 only when the key exists but ForceSnap does not.
        ' If the DesktopLayout key itself is absent (the CreateSubKey above failed), it returns
        ' Nothing, and the box starts unchecked.
        CheckBox2.Checked = (My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WindowsDesignPublishing\Codename Jupiter\DesktopLayout", "ForceSnap", 1) = 1)
        Try
            ' A missing value falls back to "No", which leaves the box unchecked. A value that
            ' cannot be compared as a string raises an error, and the Catch leaves the box
            ' unchanged.
            CheckBox3.Checked = (My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer", "StartMenuSwitcher_4Edit", "No") = "Yes")
        Catch
        End Try

        If Not Directory.Exists(AppPaths.SourceDir & "\Lang\") Then
            Directory.CreateDirectory(AppPaths.SourceDir & "\Lang\")
        End If
        Dim LangDir As New DirectoryInfo(AppPaths.SourceDir & "\Lang\")
        Dim file1 As FileInfo
        ' Subfolders are searched too. GetLang_Click looks only directly in Lang\, though, so a
        ' file found in a subfolder is listed but choosing it does nothing.
        Dim langfiles As FileInfo() = LangDir.GetFiles("*.xml", SearchOption.AllDirectories)
        ContextMenuStrip1.Items.Clear()
        Dim MyToolStripItem As ToolStripMenuItem
        For Each file1 In langfiles
            MyToolStripItem = New ToolStripMenuItem
            ' Every ".xml" in the name is removed, so "fr-FR.xml" becomes the menu text "fr-FR",
            ' which GetLang_Click turns back into the file name.
            MyToolStripItem = New ToolStripMenuItem(file1.Name.Replace(".xml", ""))
            ' Each item is wired to GetLang_Click, which reads the language from the clicked
            ' item's text.
            ContextMenuStrip1.Items.Add(MyToolStripItem.Text, Nothing, AddressOf GetLang_Click)
        Next
    End Sub

    Private Sub ZensaNorCustomizer_DescWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GLabel4.Click
        AppPaths.OpenLink("http://www.portal.example/")
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        AppPaths.OpenLink("http://www.portal.example/bios/author/tool.html")
    End Sub
#Region "ZensaNorCustomizer_RemWaterMark"

    ''' <summary>
    ''' With Restore False it patches seven strings in a copy of the temp-copy binary and swaps the
    ''' copy in. With Restore True it puts back the first backup or, if there is none, runs the
    ''' restore batch. Either way it then clears the temp folder and runs the uninstall batch.
    ''' </summary>
    Public Sub RemoveWaterMark(Optional ByVal Restore As Boolean = False)

        ' Each running process of this name is terminated, and the loop pumps messages until
        ' it has exited, so the file below is not in use when it is replaced. The wait has no
        ' timeout, so a process that never exits keeps the loop running.
        For Each Proc As Process In Process.GetProcessesByName("JupiterShell")

            ' Exit code 1 is passed to the termination call.
            AppPaths.TerminateProcess(Proc.Handle, 1UI)
            While Proc.HasExited = False
                Application.DoEvents()
            End While
            Application.DoEvents()
        Next

        ' The work copy's name is made unique by the time of day. At 14:03:27.1234567, removing
        ' ":" and "." gives TempDir & "_RemWaterMark_1403271234567.dll_".
        Dim WDPLDestCustoCopy As String = TempDir & "_RemWaterMark_" & Now.TimeOfDay.ToString.Replace(":", "").Replace(".", "") & ".dll_"

        ' The backup is made only once and is never overwritten, so a later restore returns to the
        ' file as it was before the first patch.
        If IO.File.Exists(AppPaths.File_WDPC_TempCopy & "_Default.dll_") = False Then
            IO.File.Copy(AppPaths.File_WDPC_TempCopy, AppPaths.File_WDPC_TempCopy & "_Default.dll_")
        End If
        IO.File.Copy(AppPaths.File_WDPC_TempCopy, WDPLDestCustoCopy)

        If Restore = False Then

            ' Each resource id is the string ids it holds divided by 16, plus one, which matches
            ' how Win32 string tables group sixteen strings per block. For example, 33088 \ 16 + 1
            ' = 2069, 33107 to 33110 fall in 2070, and 62000 \ 16 + 1 = 3876.
            Dim MyResources As New BinaryPatcher

            ' Each block is selected, loaded from the work copy, edited and written back before
            ' the next block is selected. The next load therefore reads the file with the earlier
            ' edits already in it.
            MyResources.GoToRes(New ResourceId(2069UI))
            MyResources.LoadResFromBinaryFile(WDPLDestCustoCopy)
            MyResources.SetBinaryString(33088US, "No")
            MyResources.AppendResToBinaryFile(WDPLDestCustoCopy)

            MyResources.GoToRes(New ResourceId(2070UI))
            MyResources.LoadResFromBinaryFile(WDPLDestCustoCopy)
            MyResources.SetBinaryString(33107US, "No")
            MyResources.SetBinaryString(33108US, "No")
            MyResources.SetBinaryString(33109US, "No")
            MyResources.SetBinaryString(33110US, "No")
            MyResources.AppendResToBinaryFile(WDPLDestCustoCopy)

            MyResources.GoToRes(New ResourceId(3876UI))
            MyResources.LoadResFromBinaryFile(WDPLDestCustoCopy)
            MyResources.SetBinaryString(62000US, "No")
            MyResources.SetBinaryString(62001US, "No")
            MyResources.AppendResToBinaryFile(WDPLDestCustoCopy)

            ' PeChecksum.PatchFichier runs after all three blocks are written and before the work
            ' copy takes the place of the temp copy.
            PeChecksum.PatchFichier(WDPLDestCustoCopy)
            AppPaths.ReplaceFile(AppPaths.File_WDPC_TempCopy, WDPLDestCustoCopy, TempDir, "_Old.dll_")

        ElseIf IO.File.Exists(AppPaths.File_WDPC_TempCopy & "_Default.dll_") = True Then

            ' Restore puts the untouched backup made at the first patch in place of the temp copy.
            AppPaths.ReplaceFile(AppPaths.File_WDPC_TempCopy, AppPaths.File_WDPC_TempCopy & "_Default.dll_", TempDir, "_Old.dll_")

        ElseIf IO.File.Exists(AppPaths.File_WDPC_Install & "\File_3rdParty\shell32.dll_") = True Then

            ' When no backup exists, the batch file is run with the packaged copy of the DLL as
            ' its source.
            AppPaths.RunProcess(AppPaths.File_WDPC_Install & "\RestoreDefault.bat", "/y " & AppPaths.File_WDPC_Install & "\File_3rdParty\shell32.dll_", True)
        End If
        AppPaths.ClearTemp("")

        AppPaths.RunProcess(AppPaths.File_WDPC_Install & "UnInstall.bat", "", True)

        System.Diagnostics.Process.Start(AppPaths.File_WDPC_Install & "UnInstall.bat")
    End Sub

    ''' <summary>
    ''' Mirrors the seven edits made by RemoveWaterMark. It returns True only when each of those
    ''' strings reads "No", and False on the first string that differs or on any error, including a
    ''' missing file.
    ''' </summary>
    Public Function GetRemoveWaterMark() As Boolean
        Try
            Dim BinaryToEdit As New BinaryPatcher
            BinaryToEdit.GoToRes(New ResourceId(2069UI))
            BinaryToEdit.LoadResFromBinaryFile(AppPaths.File_WDPC_TempCopy)
            If BinaryToEdit.GetBinaryString(33088US) <> "No" Then
                Return False
            End If
            BinaryToEdit.GoToRes(New ResourceId(2070UI))
            BinaryToEdit.LoadResFromBinaryFile(AppPaths.File_WDPC_TempCopy)
            If BinaryToEdit.GetBinaryString(33107US) <> "No" Then
                Return False
            End If
            If BinaryToEdit.GetBinaryString(33108US) <> "No" Then
                Return False
            End If
            If BinaryToEdit.GetBinaryString(33109US) <> "No" Then
                Return False
            End If
            If BinaryToEdit.GetBinaryString(33110US) <> "No" Then
                Return False
            End If

            BinaryToEdit.GoToRes(New ResourceId(3876UI))
            BinaryToEdit.LoadResFromBinaryFile(AppPaths.File_WDPC_TempCopy)
            If BinaryToEdit.GetBinaryString(62000US) <> "No" Then
                Return False
            End If
            If BinaryToEdit.GetBinaryString(62001US) <> "No" Then
                Return False
            End If
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub ZensaNorCusto_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZensaNorCusto_Apply.Click
        ' The form is disabled with a wait cursor, and DoEvents lets this repaint before the long
        ' work starts.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' Acting only when the box differs from the binary's current state avoids patching an
        ' already patched file or restoring an unpatched one.
        If CheckBox1.Checked = True And Not GetRemoveWaterMark() = True Then
            RemoveWaterMark()
        ElseIf CheckBox1.Checked = False And GetRemoveWaterMark() = True Then
            RemoveWaterMark(True)
        End If

        ' ForceSnap is stored as DWORD 1 when checked and 0 when unchecked, which is the value
        ' Launcher_Load compares with 1.
        If CheckBox2.Checked = True Then
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\WindowsDesignPublishing\Codename Jupiter\DesktopLayout")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WindowsDesignPublishing\Codename Jupiter\DesktopLayout", "ForceSnap", 1, Microsoft.Win32.RegistryValueKind.DWord)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WindowsDesignPublishing\Codename Jupiter\DesktopLayout", "ForceSnap", 0, Microsoft.Win32.RegistryValueKind.DWord)
        End If

        ' Writing under HKEY_LOCAL_MACHINE and HKEY_CLASSES_ROOT and into the install folder needs
        ' write access to them. Without it the Try skips the switcher's remaining steps, and the
        ' form is enabled again below.
        If CheckBox3.Checked = True Then

            Try
                My.Computer.Registry.ClassesRoot.CreateSubKey("CLSID\{41C399C0-4407-43b3-8497-C2AB6D078BC7}")

                My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Classes\Folder\shellex\ContextMenuHandlers\StartMenuSwitcher")
                My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Classes\Folder\shellex\PropertySheetHandlers\StartMenuSwitcher")
                My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Classes\Folder\shellex\StartMenuSwitcher")
                My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\SharedTaskScheduler")
                My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Classes\SystemFileAssociations\image\shellex\PropertySheetHandlers\StartMenuSwitcher")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer", "Advanced", "large", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer", "StartMenuSwitcher_4Edit", "Yes", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer", "StartMenuSwitcher_Path", AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher.dll_", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer", "StartMenuSwitcher_Dispo", "Yes", Microsoft.Win32.RegistryValueKind.String)

                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\CLSID\{41C399C0-4407-43b3-8497-C2AB6D078BC7}", "", "zensaNor StartMenu Switcher", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\CLSID\{41C399C0-4407-43b3-8497-C2AB6D078BC7}", "StartMenuSwitcher_Path", AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_", Microsoft.Win32.RegistryValueKind.String)

                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\CLSID\{41C399C0-4407-43b3-8497-C2AB6D078BC7}\InprocServer32", "", AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher.dll_", Microsoft.Win32.RegistryValueKind.String)

                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\Folder\shellex\ContextMenuHandlers\StartMenuSwitcher", "", "{41C399C0-4407-43b3-8497-C2AB6D078BC7}", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\Folder\shellex\ContextMenuHandlers\StartMenuSwitcher", "StartMenuSwitcher_Path", AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_", Microsoft.Win32.RegistryValueKind.String)

                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\Folder\shellex\StartMenuSwitcher", "", AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher.dll_", Microsoft.Win32.RegistryValueKind.String)

                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\Folder\shellex\PropertySheetHandlers\StartMenuSwitcher", "", "{41C399C0-4407-43b3-8497-C2AB6D078BC7}", Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\Folder\shellex\PropertySheetHandlers\StartMenuSwitcher", "StartMenuSwitcher_Path", AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher.dll_", Microsoft.Win32.RegistryValueKind.String)

                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\SystemFileAssociations\image\shellex\PropertySheetHandlers\StartMenuSwitcher", "", AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher.dll_", Microsoft.Win32.RegistryValueKind.String)

                ' Any existing context DLL is deleted first, then rewritten from the embedded
                ' blob, so the file always matches the bytes built into this program.
                If IO.File.Exists(AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_") = True Then
                    IO.File.Delete(AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_")
                End If

                IO.File.WriteAllBytes(AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_", EmbeddedData.GetBlobResource())
            Catch
            End Try
        Else
            Try
                ' Only this call passes False, which tolerates a missing key. The two LocalMachine
                ' calls that follow throw when their key is absent, which skips the remaining
                ' steps of this Try.
                My.Computer.Registry.ClassesRoot.DeleteSubKeyTree("CLSID\{41C399C0-4407-43b3-8497-C2AB6D078BC7}", False)
                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\Folder\shellex\ContextMenuHandlers\StartMenuSwitcher")
                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\Folder\shellex\PropertySheetHandlers\StartMenuSwitcher")
                ' OpenSubKey returns Nothing when the key is absent, and the resulting error ends
                ' the Try.
                My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\SharedTaskScheduler", True).DeleteValue("{41C399C0-4407-43b3-8497-C2AB6D078BC7}", False)
            Catch
            End Try
            ' The batch file runs whether or not the registry removals above succeeded.
            AppPaths.RunProcess(AppPaths.File_WDPC_Install & "StartMenuSwitcher_DelContext.bat", "2>Nul", True)

            If IO.File.Exists(AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_") = True Then
                IO.File.Delete(AppPaths.File_WDPC_Install & "\File_3rdParty\StartMenuSwitcher_Context.dll_")
            End If
        End If
        ' The form is enabled again whatever happened in the steps above, because each risky block
        ' catches its own errors.
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        ZensaNorCusto_Apply.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCusto_Apply", FichierLang, "Extra Option")
    End Sub

#End Region
    ''' <summary>
    ''' Clicking the caption toggles the watermark box, so the text acts as part of the check box.
    ''' </summary>
    Private Sub ZensaNorCustomizer_RemWaterMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZensaNorCusto_RemWaterM.Click
        If CheckBox1.Checked = True Then
            CheckBox1.Checked = False
        Else
            CheckBox1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Neither this handler nor RelaunchZensaNorColorSet enables the form, the description or MCS
    ''' again.
    ''' </summary>
    Private Sub MCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel4.Click, MCS.Click, MyWDPMCS_Desc.Click
        ' The description is rebuilt from the localized "Extra" label plus a fixed line that is
        ' not looked up in the language file.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        MyWDPMCS_Desc.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCusto_Extra", FichierLang, "Extra Option") & Chr(13) & "Changer cette couleur : bmSel0R= 'FF',bmSel0G= 'E7',bmSel0B= 'A5'"
        MyWDPMCS_Desc.Enabled = False
        MCS.Enabled = False
        ProgressBar1.Visible = True
        Application.DoEvents()
        ' Shows the colour-set form while the launcher stays disabled, with the progress bar
        ' visible.
        My.Forms.My_WDP_Metro_ColorSet.Show()
    End Sub

    ''' <summary>
    ''' Closes the colour-set form and shows it again. The default instance of a closed My.Forms
    ''' form is created afresh on next use, so the form starts over, and the progress bar is reset
    ''' to 0 first.
    ''' </summary>
    Public Sub RelaunchZensaNorColorSet()
        My.Forms.My_WDP_Metro_ColorSet.Close()
        Me.Enabled = False
        MyWDPMCS_Desc.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCusto_Extra", FichierLang, "Extra Option") & Chr(13) & "Changer cette couleur : bmSel0R= 'FF',bmSel0G= 'E7',bmSel0B= 'A5'"
        MyWDPMCS_Desc.Enabled = False
        MCS.Enabled = False
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        Application.DoEvents()
        My.Forms.My_WDP_Metro_ColorSet.Show()
    End Sub

    ''' <summary>
    ''' With no language given, the installed UI culture is shown but FichierLang is left as it is.
    ''' So after a language has been forced, a plain call keeps using that forced file.
    ''' </summary>
    Public Sub My7Orb_LoadMultiLang(Optional ByVal ForceLang As String = "")
        If ForceLang = "" Then
            ForceLang = My.Computer.Info.InstalledUICulture.Name
            GLabel2.Text = My.Computer.Info.InstalledUICulture.Name
        Else
            FichierLang = AppPaths.SourceDir & "\Lang\" & ForceLang & ".xml"
            GLabel2.Text = ForceLang
        End If
        ' Each lookup loads and parses the file again. Its fallback text is used when the file or
        ' the element is missing.
        MyWDPMCS_Desc.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "MyWDPMCS_Desc", FichierLang, "Change the colour set")
        ZensaNorCusto_Apply.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCusto_Apply", FichierLang, "Extra Option")
        ZensaNorCusto_RemWaterM.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCusto_RemWaterM", FichierLang, "Remove the watermark")
        ZensaNorCusto_Extra.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCusto_Extra", FichierLang, "Extra")
        MyWDPSB_Desc.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "MyWDPSB_Desc", FichierLang, "Start button")
        MyWDPSMB_Desc.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "MyWDPSMB_Desc", FichierLang, "Start menu button")
        ' Captions on the other forms are set through their My.Forms default instances, which
        ' creates those forms if they do not exist yet.
        My.Forms.My_WDP_Metro_background.MoreSettingsButton.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel1", FichierLang, "Orb option 1")
        My.Forms.My_WDP_Metro_background.RowsLabel.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel2", FichierLang, "Orb option 2")
        My.Forms.My_WDP_Metro_background.FullScreenDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel3", FichierLang, "Orb option 3")
        My.Forms.My_WDP_Metro_background.RowsDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel4", FichierLang, "Orb option 4")
        My.Forms.My_WDP_Metro_background.TrackBarDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel5", FichierLang, "Orb option 5")
        My.Forms.My_WDP_Metro_ColorSet.GLabel1.Text = LireMultiLang_Text("Form_ColorsModifs_Lnc194", "ColorsLabel1", FichierLang, "Colour option 1")
        My.Forms.My_WDP_Metro_ColorSet.MyWDMCS_TransDec.Text = LireMultiLang_Text("Form_ColorsModifs_Lnc194", "ColorsLabel2", FichierLang, "Colour option 2")
        My.Forms.My_WDP_Metro_ColorSet.MyWDMCS_ColorPickerDesc.Text = LireMultiLang_Text("Form_ColorsModifs_Lnc194", "ColorsLabel3", FichierLang, "Colour option 3")
        My.Forms.My_WDP_Metro_ColorSet.MyWDMCS_Load.Text = LireMultiLang_Text("Form_ColorsModifs_Lnc194", "ColorsLabel4", FichierLang, "Colour option 4")
        My.Forms.My_WDP_Metro_ColorSet.MyWDMCS_Save.Text = LireMultiLang_Text("Form_ColorsModifs_Lnc194", "ColorsLabel5", FichierLang, "Colour option 5")
        My.Forms.My_WDP_Metro_ColorSet.GLabel4.Text = LireMultiLang_Text("Form_ColorsModifs_Lnc194", "ColorsLabel6", FichierLang, "Colour option 6")
        My.Forms.My_WDP_Metro_ColorSet.MyWDMCS_Share.Text = LireMultiLang_Text("Form_ColorsModifs_Lnc194", "MyWDMCS_Share", FichierLang, "Share")
        My.Forms.My_WDP_Start_Button.TitleLabel.Text = LireMultiLang_Text("SbFormc53", "SbLabel1", FichierLang, "Start button option 1")
        My.Forms.My_WDP_Start_Button.DescriptionLabel.Text = LireMultiLang_Text("SbFormc53", "SbLabel2", FichierLang, "Start button option 2" & Environment.NewLine & "Start button option 2 details")
        My.Forms.My_WDP_Start_Button.FullScreenLabel.Text = LireMultiLang_Text("SbFormc53", "SbLabel3", FichierLang, "Start button option 3")
        ZensaNorCustomizer_DescForceSnap.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCustomizer_DescForceSnap", FichierLang, "Force snap")
        My.Forms.My_WDP_Metro_background.ColorBoxDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel6", FichierLang, "Orb option 6")
        My.Forms.My_WDP_Metro_background.GradientLabelFour.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel7", FichierLang, "Orb option 7")
        My.Forms.My_WDP_Metro_background.FullScreenOldDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel8", FichierLang, "Orb option 8")
        My.Forms.My_WDP_Metro_background.FixHeightDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel9", FichierLang, "Orb option 9")
        My.Forms.My_WDP_Metro_background.TransparencyDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel10", FichierLang, "Orb option 10")
        ZensaNorCustomizer_StartMenuSwitcher.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCustomizer_StartMenuSwitcher", FichierLang, "Start menu switcher")
        My.Forms.My_WDP_Metro_background.GradientLabelFive.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel11", FichierLang, "Orb option 11")
        My.Forms.My_WDP_Metro_background.RightShiftDescription.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel12", FichierLang, "Orb option 12")
        My.Forms.My_WDP_Metro_background.GradientLabelNine.Text = LireMultiLang_Text("My7Orb_Appc52", "OrbLabel13", FichierLang, "Orb option 13")
        My.Forms.My_WDP_Metro_background.ExtraLabel.Text = LireMultiLang_Text("My7Orb_Appc52", "ZensaNorCusto_Extra", FichierLang, "Orb option 14")
    End Sub

    ''' <summary>
    ''' Writes the text of every control whose name contains "_" under the section element c,
    ''' walking up to four levels below Currentform. Each control is written with its own load, edit
    ''' and save of the file, and a line is also added to tempstr.
    ''' </summary>
    Public Sub EcrireXML_Lang(ByVal XMLTemp As String, ByVal Currentform As Control, ByVal c As String, ByVal Form0 As Form)
        ' A missing file is first created with an empty ZensaNor_xml root, so Load has something to
        ' open.
        If Not IO.File.Exists(XMLTemp) Then
            Dim file As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & " ?>" & Environment.NewLine
            file = file & "<ZensaNor_xml>" & Environment.NewLine
            file = file & "</ZensaNor_xml>" & Environment.NewLine
            IO.File.WriteAllText(XMLTemp, file)
        End If

        For Each ctrl As Control In Currentform.Controls
            Dim xmldoc As New Xml.XmlDocument
            Dim node As Xml.XmlElement
            Dim node2 As Xml.XmlElement
            If ctrl.Name.Contains("_") Then
                ' Si le nom (ctrl.Name) existe déjà, alors il est supprimé (et les données sont remplacés lors du AppendChild
                xmldoc = New Xml.XmlDocument
                xmldoc.Load(XMLTemp)
                Dim xnav As Xml.XPath.XPathNavigator = xmldoc.CreateNavigator
                ' Selects every child of each c section. A section is removed when its child's
                ' text, upper-cased, matches the control's upper-cased name under VB Like pattern
                ' rules.
                Dim sel As Xml.XPath.XPathNodeIterator = xnav.Select("descendant::" & c & "/*")
                While sel.MoveNext
                    If UCase(sel.Current.TypedValue) Like (UCase(ctrl.Name)) Then
                        sel.Current.MoveToParent()
                        sel.Current.DeleteSelf()
                    End If
                End While
                Application.DoEvents()
                node = xmldoc.CreateElement(c)
                node2 = xmldoc.CreateElement(ctrl.Name)
                node2.InnerText = ctrl.Text
                node.AppendChild(node2)
                ' After Load, the root of a new file has no children, so LastChild is Nothing and
                ' InsertBefore appends. Later sections go before the last child, so writing A, B,
                ' C gives the order B, C, A.
                xmldoc.DocumentElement.InsertBefore(node, xmldoc.DocumentElement.LastChild)
                ' With form Launcher, control X_Y and text Hi, this adds
                ' "Launcher.X_Y<root/c>X_Y</root/>Hi</>" plus a newline.
                tempstr = tempstr & Form0.Name & "." & ctrl.Name & "<root/" & c & ">" & ctrl.Name & "</root/>" & ctrl.Text & "</>" & Environment.NewLine
                xmldoc.Save(XMLTemp)
            End If
            If ctrl.HasChildren Then
                For Each childcontrol As Control In ctrl.Controls
                    If childcontrol.Name.Contains("_") Then
                        ' Si le nom (ctrl.Name) existe déjà, alors il est supprimé (et les données sont remplacés lors du AppendChild
                        xmldoc = New Xml.XmlDocument
                        xmldoc.Load(XMLTemp)
                        Dim xnav As Xml.XPath.XPathNavigator = xmldoc.CreateNavigator
                        Dim sel As Xml.XPath.XPathNodeIterator = xnav.Select("descendant::" & c & "/*")
                        While sel.MoveNext
                            If UCase(sel.Current.TypedValue) Like UCase(childcontrol.Name) Then
                                sel.Current.MoveToParent()
                                sel.Current.DeleteSelf()
                            End If
                        End While
                        Application.DoEvents()
                        node = xmldoc.CreateElement(c)
                        node2 = xmldoc.CreateElement(childcontrol.Name)
                        node2.InnerText = childcontrol.Text
                        node.AppendChild(node2)
                        xmldoc.DocumentElement.InsertBefore(node, xmldoc.DocumentElement.LastChild)
                        tempstr = tempstr & Form0.Name & "." & childcontrol.Name & "<root/" & c & ">" & childcontrol.Name & "</root/>" & childcontrol.Text & "</>" & Environment.NewLine
                        xmldoc.Save(XMLTemp)
                    End If

                    If childcontrol.HasChildren Then
                        For Each ChildControlB As Control In childcontrol.Controls
                            If ChildControlB.Name.Contains("_") Then
                                ' Si le nom (ctrl.Name) existe déjà, alors il est supprimé (et les données sont remplacés lors du AppendChild
                                xmldoc = New Xml.XmlDocument
                                xmldoc.Load(XMLTemp)
                                Dim xnav As Xml.XPath.XPathNavigator = xmldoc.CreateNavigator
                                node = xmldoc.CreateElement(c)
                                node2 = xmldoc.CreateElement(ChildControlB.Name)
                                node2.InnerText = ChildControlB.Text
                                node.AppendChild(node2)
                                xmldoc.DocumentElement.InsertBefore(node, xmldoc.DocumentElement.LastChild)
                                tempstr = tempstr & Form0.Name & "." & ChildControlB.Name & "<root/" & c & ">" & ChildControlB.Name & "</root/>" & ChildControlB.Text & "</>" & Environment.NewLine
                                xmldoc.Save(XMLTemp)
                            End If
                            If ChildControlB.HasChildren Then
                                For Each ChildControlC As Control In ChildControlB.Controls
                                    If ChildControlC.Name.Contains("_") Then
                                        ' Si le nom (ctrl.Name) existe déjà, alors il est supprimé (et les données sont remplacés lors du AppendChild
                                        xmldoc = New Xml.XmlDocument
                                        xmldoc.Load(XMLTemp)
                                        Dim xnav As Xml.XPath.XPathNavigator = xmldoc.CreateNavigator
                                        Dim sel As Xml.XPath.XPathNodeIterator = xnav.Select("descendant::" & c & "/*")
                                        While sel.MoveNext
                                            If UCase(sel.Current.TypedValue) Like UCase(ChildControlC.Name) Then
                                                sel.Current.MoveToParent()
                                                sel.Current.DeleteSelf()
                                            End If
                                        End While
                                        Application.DoEvents()
                                        node = xmldoc.CreateElement(c)
                                        node2 = xmldoc.CreateElement(ChildControlC.Name)
                                        node2.InnerText = ChildControlC.Text
                                        node.AppendChild(node2)
                                        xmldoc.DocumentElement.InsertBefore(node, xmldoc.DocumentElement.LastChild)
                                        tempstr = tempstr & Form0.Name & "." & ChildControlC.Name & "<root/" & c & ">" & ChildControlC.Name & "</root/>" & ChildControlC.Text & "</>" & Environment.NewLine
                                        xmldoc.Save(XMLTemp)
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        Next
        ' The path is relative, so the file lands in the current working directory, not in
        ' SourceDir.
        IO.File.WriteAllText(".\control.txt", tempstr)

    End Sub
    ''' <summary>
    ''' The sender is used late bound: its Text is the language name, which is checked against the
    ''' Lang folder before being applied.
    ''' </summary>
    Private Sub GetLang_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If IO.File.Exists(AppPaths.SourceDir & "\Lang\" & sender.Text & ".xml") Then
            My7Orb_LoadMultiLang(sender.Text)
        End If
    End Sub
    ''' <summary>
    ''' Returns the text of the first element named Name anywhere in the file, in document order. A
    ''' missing file returns SavValue, and so does a missing element, because the call on Nothing
    ''' throws and the Catch returns SavValue.
    ''' </summary>
    Public Shared Function LireMultiLang_Text(ByVal ControlID As String, ByVal Name As String, ByVal FichierLang As String, ByVal SavValue As String) As String
        Try
            If IO.File.Exists(FichierLang) Then
                Dim xmldoc As New Xml.XmlDocument
                xmldoc = New Xml.XmlDocument
                ' With no resolver, Load does not fetch external resources named in the file.
                xmldoc.XmlResolver = Nothing
                xmldoc.Load(FichierLang)
                Dim xnav As Xml.XPath.XPathNavigator = xmldoc.CreateNavigator()
                Dim text As String = xnav.SelectSingleNode("descendant::" & Name).TypedValue
                Return text
            Else
                Return SavValue
            End If
        Catch
            Return SavValue
        End Try
    End Function

#Region "MultiLangue OK !"
    ''' <summary>
    ''' Both calls write to the same file, so the second call loads the file as the first one left
    ''' it.
    ''' </summary>
    Private Sub WriteLangTemplate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EcrireXML_Lang(".\control.xml", Panel1, "ZensaNorCustoZensaNorCustoc51", Me)
        EcrireXML_Lang(".\control.xml", My.Forms.My_WDP_Metro_background, "My7Orb_Appc52", My.Forms.My_WDP_Metro_background)
    End Sub
#End Region

#Region "MenuItemLang_Changement"
    Private Sub ZensaNorCusto_Lang_Dropdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GLabel2.Click
        ' Adding Panel1's offsets to GLabel2's position places the menu just below the label when
        ' the label sits directly in Panel1. For example, Left 10 in a panel at 20 opens it at x
        ' 30.
        ContextMenuStrip1.Show(Me, New Point(GLabel2.Left + Panel1.Left, GLabel2.Top + Panel1.Top + GLabel2.Height))
    End Sub
#End Region

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Changing the box only resets the Apply caption; nothing is written until Apply is
        ' clicked.
        ZensaNorCusto_Apply.Text = LireMultiLang_Text("ZensaNorCustoZensaNorCustoc51", "ZensaNorCusto_Apply", FichierLang, "Extra Option")
    End Sub

#Region "ZensaNorCustomizer_ForceSnap"
    ''' <summary>
    ''' Clicking the caption toggles the ForceSnap box in the same way the watermark caption toggles
    ''' its box.
    ''' </summary>
    Private Sub ZensaNorCustomizer_DescForceSnap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZensaNorCustomizer_DescForceSnap.Click
        If CheckBox2.Checked = True Then
            CheckBox2.Checked = False
        Else
            CheckBox2.Checked = True
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Clicking the caption toggles the start menu switcher box. Apply then registers or removes
    ''' the switcher according to the box.
    ''' </summary>
    Private Sub ZensaNorCustomizer_StartMenuSwitcher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZensaNorCustomizer_StartMenuSwitcher.Click
        If CheckBox3.Checked = True Then
            CheckBox3.Checked = False
        Else
            CheckBox3.Checked = True
        End If
    End Sub
End Class
