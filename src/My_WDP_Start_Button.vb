''' <summary>
''' Lets the user pick a picture for a start button, shows it as a three-frame animation, and writes
''' resized copies of it into working copies of up to three executables, which then replace the
''' originals; backups allow a later restore. Load resolves the file paths and reads the current
''' image out of FichierCC3, both picture-click handlers rebuild the two shared bitmaps,
''' ApplyButton_Click reads the animated bitmap to produce every size it writes, and
''' RestoreButton_Click reloads the bitmaps from the restored file. AnimationTimer cycles
''' DesignCompteur over the three frames of ClassHacksAndDesignBMP, so every handler that replaces
''' that bitmap stops the timer first and restarts it afterwards. ClearTemp is called at load, after
''' applying and on closing.
''' </summary>
Public Class My_WDP_Start_Button
    ''' <summary>
    ''' Every intermediate file is written under this one folder in the user's temp directory: the
    ''' PNG and BMP files and the working copies of the executables. Each path built below therefore
    ''' shares this parent.
    ''' </summary>
    Private ReadOnly TempFolder As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\Temp_Button_WDP_Custom"
    ''' <summary>The three-frame strip shown in the preview, and the one shown large.</summary>
    Private ClassHacksAndDesignBMP As Bitmap
    ''' <summary>
    ''' Holds the current image scaled to 106 by 318, as shown in LogoPictureBox. ApplyButton_Click
    ''' scales this bitmap, not ClassHacksAndDesignBMP, into every size it registers.
    ''' </summary>
    Private ClassAnimHacksAndDesignBMP As Bitmap
    ''' <summary>
    ''' Index of the frame the next tick shows: 0, 1 or 2, going back to 0 after 2. Load shows the
    ''' frame at offset 212 first, and because the counter starts at 0, the first tick moves on to
    ''' offset 0.
    ''' </summary>
    Private DesignCompteur As Integer = 0
    ''' <summary>
    ''' Uses the same ClearTemp("") call as Load and the end of ApplyButton_Click.
    ''' </summary>
    Private Sub My_WDP_Start_Button_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ClearTemp("")
    End Sub
    ''' <summary>
    ''' Resolves the three executable paths, enables glass where available, reads the current button
    ''' image out of FichierCC3 into both bitmaps, starts the animation and closes the Launcher.
    ''' Each step after the path check assumes that FichierCC3 now names a readable file.
    ''' </summary>
    Private Sub My_WDP_Start_Button_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The saved copies in DossierSauvegarde are used only when all three files exist there. If
        ' any one is missing, the form is closed, and with it the Launcher that opened it, as at
        ' the end of a load.
        If Not IO.File.Exists(FichierCC3) Then
            If IO.File.Exists(DossierSauvegarde & "\" & "WindowsDestiny.exe") And IO.File.Exists(DossierSauvegarde & "\" & "WDSBeta.exe") And IO.File.Exists(DossierSauvegarde & "\" & "WDSMain.exe") Then
                ' ApplyButton_Click reads these three paths again to pick its backups and working
                ' copies, so this fallback decides which files get patched.
                FichierCC3 = DossierSauvegarde & "\" & "WindowsDestiny.exe"
                FichierBack = DossierSauvegarde & "\" & "WDSBeta.exe"
                FichierMain = DossierSauvegarde & "\" & "WDSMain.exe"
            Else
                MsgBox(Nothing, MsgBoxStyle.OkOnly, Nothing)
                ' Returning here skips everything below, so for this instance no bitmap is loaded
                ' and the timer never starts.
                Me.Close()
                My.Forms.Launcher.Close()
                Return
            End If
        End If
        PrepareForGlass(ProgressBar)
        PrepareForGlass(ExtraFilesCheckBox)
        ' Glass is extended only when HasGlass reports True. The margins are -1 on all four sides.
        If AeroGlass.HasGlass() = True Then
            AeroGlass.EnableAero(Me.Handle, New AeroGlass.DwmMargins(-1, -1, -1, -1))
        End If
        ClearTemp("")
        ' Resource id 6808 is the same id that ApplyButton_Click pairs with DestFilePath for the
        ' 106 by 318 strip. The preview therefore starts from whatever was last written there.
        Dim NOUVELLEDIRHACK As String = UniversalHackFile(FichierCC3, CStr(6808), TempFolder, False)
        ClassHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(GdiPath(NOUVELLEDIRHACK)), 106, 318), Bitmap)
        ' The path returned above goes through the two-argument UniversalHackFile call. The file
        ' it returns, scaled to 106 by 318, becomes the animated strip.
        ClassAnimHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(GdiPath(UniversalHackFile(NOUVELLEDIRHACK, TempFolder))), 106, 318), Bitmap)
        ' Offset 212 with a 106-pixel size takes the last of the three 106-pixel frames in the
        ' 318-pixel strip (212 + 106 = 318). Tick state 2 makes the same call.
        PreviewPictureBox.Image = CType(UniversalRedimBMP(ClassHacksAndDesignBMP, 0, 212, 106, 106), Image)
        ' The timer starts only after both bitmaps are set, because each tick crops
        ' ClassHacksAndDesignBMP.
        AnimationTimer.Enabled = True
        LogoPictureBox.Image = ClassAnimHacksAndDesignBMP
        ' The Launcher is closed on success too, matching the failure branch above.
        My.Forms.Launcher.Close()
    End Sub
    ''' <summary>
    ''' Each tick crops the next 106 by 106 square out of the 318-pixel strip. Starting from state
    ''' 0, the offsets shown are 0, 106, 212, 0, 106, and so on. An exception in any step ends the
    ''' tick quietly. If it comes before the increment, the counter is unchanged and the same frame
    ''' is tried again on the next tick.
    ''' </summary>
    Private Sub AnimationTimer_Tick(sender As Object, e As EventArgs) Handles AnimationTimer.Tick
        Try
            If DesignCompteur = 0 Then
                PreviewPictureBox.Image = CType(UniversalRedimBMP(ClassHacksAndDesignBMP, 0, 0, 106, 106), Image)
                DesignCompteur = DesignCompteur + 1
                Application.DoEvents()
            ElseIf DesignCompteur = 1 Then
                PreviewPictureBox.Image = CType(UniversalRedimBMP(ClassHacksAndDesignBMP, 0, 106, 106, 106), Image)
                DesignCompteur = DesignCompteur + 1
                Application.DoEvents()
            ElseIf DesignCompteur = 2 Then
                PreviewPictureBox.Image = CType(UniversalRedimBMP(ClassHacksAndDesignBMP, 0, 212, 106, 106), Image)
                DesignCompteur = 0
                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stops running WDSB processes and backs up the originals. It then copies them into TempFolder
    ''' and registers eight scaled strips with an ArchiveBuilder and six icon sizes with a
    ''' ResourceBuilder. Finally it patches the checksums, swaps the copies in and starts
    ''' WDSMain.exe. Each size step has its own Try, so a failure in one step skips only that step's
    ''' registrations.
    ''' </summary>
    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click
        ' Disabling the whole form keeps the user from clicking again or toggling
        ' ExtraFilesCheckBox while DoEvents pumps messages. Checked is read at several points
        ' below, and all of them must agree.
        Me.Enabled = False
        ProgressBar.Visible = True
        ProgressBar.Value = 0
        Dim Vignette As ThumbnailFile
        Dim procArray() As Process
        ' Each matching process is terminated and then waited on until it exits. Messages are
        ' pumped meanwhile so the window keeps repainting.
        procArray = Process.GetProcessesByName("WDSB")
        Dim proc As Process
        For Each proc In procArray
            ' Each process is given exit code 1. The loop below then keeps pumping messages until
            ' HasExited turns true.
            TerminateProcess(proc.Handle, 1UI)
            While proc.HasExited = False
                Application.DoEvents()
            End While
            Application.DoEvents()
        Next
        ' The timer is stopped so no tick runs during the many DoEvents calls below. It is
        ' restarted near the end.
        AnimationTimer.Enabled = False
        Dim DestFilePath As String = ""
        Dim RustineFilePath As String = ""
        Dim RustineFilePathCC3 As String = ""
        Dim OutGoingTemp As String = ""
        Dim Tempfilename As String = ""

        ' Names carry the time of day with the colons stripped. For example, 14:05:09.1234567
        ' gives Temp140509.1234567.png. The different prefixes and extensions keep the five names
        ' apart even when they are built in the same instant.
        OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
        Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
        ' DestFilePath receives the copy of FichierCC3, RustineFilePathCC3 the copy of
        ' FichierBack, and RustineFilePath the copy of FichierMain.
        DestFilePath = TempFolder & "\" & "RUSTINE_A_POSER_WDP" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".exe"
        RustineFilePathCC3 = TempFolder & "\" & "RUSTINE_A_POSER_WDP_Back" & Now.TimeOfDay.ToString.Replace(":", "").Replace(",", "") & ".exe"
        RustineFilePath = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString.Replace(":", "").Replace(",", "") & ".exe"

        ' A .bak is made only when none exists yet. Repeated applies therefore keep the copy taken
        ' on the first run, and restoring goes back to that copy, not to an already patched file.
        If Not IO.File.Exists(FichierCC3 & ".bak") Then IO.File.Copy(FichierCC3, FichierCC3 & ".bak")
        IO.File.Copy(FichierCC3, DestFilePath)
        ' Resetting the attributes to Normal drops any read-only flag carried over from the
        ' source, so the working copy can be rewritten and patched.
        IO.File.SetAttributes(DestFilePath, IO.FileAttributes.Normal)
        If Not IO.File.Exists(FichierBack & ".bak") Then IO.File.Copy(FichierBack, FichierBack & ".bak")
        IO.File.Copy(FichierBack, RustineFilePathCC3)
        IO.File.SetAttributes(RustineFilePathCC3, IO.FileAttributes.Normal)
        ' FichierMain is copied only when the box is checked. Every registration against
        ' RustineFilePath below sits under the same check, so it never refers to a file that was
        ' not copied.
        If ExtraFilesCheckBox.Checked = True Then
            If Not IO.File.Exists(FichierMain & ".bak") Then IO.File.Copy(FichierMain, FichierMain & ".bak")
            IO.File.Copy(FichierMain, RustineFilePath)
            IO.File.SetAttributes(RustineFilePath, IO.FileAttributes.Normal)
        End If
        ' Every dotted call inside this With goes to one ArchiveBuilder. The first four blocks
        ' scale the strip to 106×318, 81×243, 66×198 and 54×162, always three times as high as
        ' wide. The last four repeat those sizes under other ids.
        With New ArchiveBuilder
            Try
                ' The bar advances as each block starts, even if the block later fails. Fourteen
                ' blocks run in all across both builders.
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                ' The strip is saved as PNG and converted to a 106 by 318 BMP by the
                ' three-argument file call. ThumbnailFile reads that BMP.
                ClassAnimHacksAndDesignBMP.Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 106, 318)
                Vignette = New ThumbnailFile(Tempfilename)
                ' The bitmap's data is registered first. The handle and target file pairs that
                ' follow are added after it, so keep this order when adding a size.
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                ' In the first four blocks, the ids paired with DestFilePath step down 6808, 6807,
                ' 6806, 6805 as the width falls from 106 to 54.
                .AjouterPositions(New ResourceId(6808UI))
                .AjouterDeltaFile(DestFilePath)
                If ExtraFilesCheckBox.Checked = True Then
                    ' The extra file gets the same image under three ids spaced 4 apart: 6804,
                    ' 6808 and 6812 at this size. Each smaller size shifts all three down by one,
                    ' for example 6803, 6807 and 6811 at 81 wide.
                    .AjouterPositions(New ResourceId(6804UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6808UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6812UI))
                    .AjouterDeltaFile(RustineFilePath)
                End If
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                ' The strip is scaled to 81×243 in memory before saving, and then converted from
                ' file at that same size.
                UniversalRedimBMP(CType(ClassAnimHacksAndDesignBMP, Image), 81, 243).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 81, 243)
                Vignette = New ThumbnailFile(Tempfilename)
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                .AjouterPositions(New ResourceId(6807UI))
                .AjouterDeltaFile(DestFilePath)
                If ExtraFilesCheckBox.Checked = True Then
                    .AjouterPositions(New ResourceId(6803UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6807UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6811UI))
                    .AjouterDeltaFile(RustineFilePath)
                End If
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                UniversalRedimBMP(CType(ClassAnimHacksAndDesignBMP, Image), 66, 198).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 66, 198)
                Vignette = New ThumbnailFile(Tempfilename)
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                .AjouterPositions(New ResourceId(6806UI))
                .AjouterDeltaFile(DestFilePath)
                If ExtraFilesCheckBox.Checked = True Then
                    .AjouterPositions(New ResourceId(6802UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6806UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6810UI))
                    .AjouterDeltaFile(RustineFilePath)
                End If
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                UniversalRedimBMP(CType(ClassAnimHacksAndDesignBMP, Image), 54, 162).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 54, 162)
                Vignette = New ThumbnailFile(Tempfilename)
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                .AjouterPositions(New ResourceId(6805UI))
                .AjouterDeltaFile(DestFilePath)
                If ExtraFilesCheckBox.Checked = True Then
                    .AjouterPositions(New ResourceId(6801UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6805UI))
                    .AjouterDeltaFile(RustineFilePath)
                    .AjouterPositions(New ResourceId(6809UI))
                    .AjouterDeltaFile(RustineFilePath)
                End If
            Catch ex As Exception
            End Try
            ' From here on, the extra file is not touched. Instead DestFilePath gets two ids 8
            ' apart for each size: 6812 and 6804 here, then 6811/6803, 6810/6802 and 6809/6801.
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                ' The single-argument UniversalRedimBMP call is applied before saving. The size is
                ' set afterwards, by the file conversion to 106 by 318.
                UniversalRedimBMP(CType(ClassAnimHacksAndDesignBMP, Image)).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 106, 318)
                Vignette = New ThumbnailFile(Tempfilename)
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                .AjouterPositions(New ResourceId(6812UI))
                .AjouterDeltaFile(DestFilePath)
                .AjouterPositions(New ResourceId(6804UI))
                .AjouterDeltaFile(DestFilePath)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                ' The single-argument call wraps the 81×243 copy, so the image passes through both
                ' calls before being converted from file at 81 by 243.
                UniversalRedimBMP(UniversalRedimBMP(CType(ClassAnimHacksAndDesignBMP, Image), 81, 243)).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 81, 243)
                Vignette = New ThumbnailFile(Tempfilename)
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                .AjouterPositions(New ResourceId(6811UI))
                .AjouterDeltaFile(DestFilePath)
                .AjouterPositions(New ResourceId(6803UI))
                .AjouterDeltaFile(DestFilePath)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                UniversalRedimBMP(UniversalRedimBMP(CType(ClassAnimHacksAndDesignBMP, Image), 66, 198)).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 66, 198)
                Vignette = New ThumbnailFile(Tempfilename)
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                .AjouterPositions(New ResourceId(6810UI))
                .AjouterDeltaFile(DestFilePath)
                .AjouterPositions(New ResourceId(6802UI))
                .AjouterDeltaFile(DestFilePath)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                UniversalRedimBMP(UniversalRedimBMP(CType(ClassAnimHacksAndDesignBMP, Image), 54, 162)).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 54, 162)
                Vignette = New ThumbnailFile(Tempfilename)
                .AjouterCorrectifXDelta(Vignette.BitmapData)
                .AjouterPositions(New ResourceId(6809UI))
                .AjouterDeltaFile(DestFilePath)
                .AjouterPositions(New ResourceId(6801UI))
                .AjouterDeltaFile(DestFilePath)
            Catch ex As Exception
            End Try
            ' The arguments 20, 20, 66, 66 match Rectangle(20, 20, 66, 66), where
            ' PreviewPictureBox_Click draws the picked picture into the first frame. This one
            ' square is the source of all six icon sizes below.
            Dim tempbmp As Image = UniversalRedimBMP(ClassAnimHacksAndDesignBMP, 20, 20, 66, 66)
            ' This builder feeds the copy of FichierBack. Unlike the block above, it takes the raw
            ' PNG bytes rather than the bitmap's data.
            Dim CorrectifOuvertureMenu As New ResourceBuilder(New ResourceId(""), New ResourceId(7214UI), 0)
            ' The six blocks scale the square to 28, 38, 44, 61×62, 79 and 49. Each registers its
            ' image against RustineFilePathCC3 under two ids 40 apart, from 7214/7254 up to
            ' 7240/7280.
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                UniversalRedimBMP(CType(tempbmp, Image), 28, 28).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                ' The bytes are read back from the PNG file just saved, so what gets registered is
                ' the encoded PNG.
                CorrectifOuvertureMenu.AjouterDeltaBytes(IO.File.ReadAllBytes(OutGoingTemp))
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7214UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7254UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                UniversalRedimBMP(CType(tempbmp, Image), 38, 38).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                CorrectifOuvertureMenu.AjouterDeltaBytes(IO.File.ReadAllBytes(OutGoingTemp))
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7219UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7259UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                UniversalRedimBMP(CType(tempbmp, Image), 44, 44).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                CorrectifOuvertureMenu.AjouterDeltaBytes(IO.File.ReadAllBytes(OutGoingTemp))
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7224UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7264UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                ' This is the only size that is not square: 61 wide and 62 high.
                UniversalRedimBMP(CType(tempbmp, Image), 61, 62).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                CorrectifOuvertureMenu.AjouterDeltaBytes(IO.File.ReadAllBytes(OutGoingTemp))
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7229UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7269UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                UniversalRedimBMP(CType(tempbmp, Image), 79, 79).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                CorrectifOuvertureMenu.AjouterDeltaBytes(IO.File.ReadAllBytes(OutGoingTemp))
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7235UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7275UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
            Catch ex As Exception
            End Try
            Try
                ProgressBar.Value = ProgressBar.Value + 1
                Application.DoEvents()
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                UniversalRedimBMP(CType(tempbmp, Image), 49, 49).Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                CorrectifOuvertureMenu.AjouterDeltaBytes(IO.File.ReadAllBytes(OutGoingTemp))
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7240UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
                CorrectifOuvertureMenu.AjouterPositions(New ResourceId(7280UI))
                CorrectifOuvertureMenu.AjouterDeltaFile(RustineFilePathCC3)
            Catch ex As Exception
            End Try
            ' Each working copy has its checksum patched before ReplaceFile puts it in place of
            ' its original. The order is FichierCC3, then FichierMain when the box is checked,
            ' then FichierBack.
            PeChecksum.PatchFichier(DestFilePath)
            ReplaceFile(FichierCC3, DestFilePath, TempFolder, ".bak")
            If ExtraFilesCheckBox.Checked = True Then
                PeChecksum.PatchFichier(RustineFilePath)
                ReplaceFile(FichierMain, RustineFilePath, TempFolder, ".bak")
            End If
            PeChecksum.PatchFichier(RustineFilePathCC3)
            ReplaceFile(FichierBack, RustineFilePathCC3, TempFolder, ".bak")
        End With
        ClearTemp("")
        ' WDSMain.exe is started from DossierRacine after all replacements are done.
        Process.Start(DossierRacine & "\WDSMain.exe")
        Me.ApplyButton.Text = Launcher.LireMultiLang_Text("", "", Launcher.FichierLang, "MWDSB_Button_Apply_Text")
        ' Apply stays disabled after a run until a new picture is picked, since both picture-click
        ' handlers enable it again.
        Me.ApplyButton.Enabled = False
        AnimationTimer.Enabled = True
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Picks a picture, rebuilds both bitmaps at 106 by 318, restarts the animation and enables
    ''' Apply. The timer is stopped first so no tick crops ClassHacksAndDesignBMP while it is being
    ''' replaced.
    ''' </summary>
    Private Sub LogoPictureBox_Click(sender As Object, e As EventArgs) Handles LogoPictureBox.Click
        Dim FileBrowser As New OpenFileDialog()
        FileBrowser.Filter = "Bitmap Files(*.bmp)|*.bmp|Targa File(*.tga)|*.tga|JPEG (*.jpg)|*.jpg"
        FileBrowser.Title = "Select a Picture"
        FileBrowser.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        If FileBrowser.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            AnimationTimer.Enabled = False
            Dim OutGoingTemp As String = ""
            ' In the BMP branch the strip is taken from the file as picked. ClassHacksAndDesignBMP
            ' comes from a round trip through temporary PNG and BMP files at the same size.
            If FileBrowser.FileName Like "*.bmp" = True Then
                ' Disposing the loaded image after scaling releases the lock that Image.FromFile
                ' keeps on the picked file.
                Using picked As Image = Image.FromFile(FileBrowser.FileName)
                    ClassAnimHacksAndDesignBMP = CType(UniversalRedimBMP(picked, 106, 318), Bitmap)
                End Using
                ' The strip is drawn onto a fresh 106 by 318 bitmap, and that new bitmap is what
                ' gets saved as PNG.
                Dim bmp As New Bitmap(106, 318)
                Dim g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(ClassAnimHacksAndDesignBMP, 0, 0, 106, 318)
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Dim Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                bmp.Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 106, 318)
                Using converted As Image = Image.FromFile(GdiPath(Tempfilename))
                    ClassHacksAndDesignBMP = CType(UniversalRedimBMP(converted, 106, 318), Bitmap)
                End Using
            Else
                ' Any other format (TGA included) goes through UniversalHackFile for the animated
                ' image, and the plain image is taken from that one.
                ClassAnimHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(GdiPath(UniversalHackFile(FileBrowser.FileName, TempFolder))), 106, 318), Bitmap)
                ClassHacksAndDesignBMP = CType(UniversalRedimBMP(ClassAnimHacksAndDesignBMP, 106, 318), Bitmap)
            End If
            AnimationTimer.Enabled = True
            ' The logo is pointed at the new strip only after the timer is restarted, so both
            ' controls change together.
            LogoPictureBox.Image = ClassAnimHacksAndDesignBMP
            ApplyButton.Enabled = True
            ' Both button texts come from the language file through Launcher, under the keys
            ' given.
            ApplyButton.Text = Launcher.LireMultiLang_Text("", "MyWDSB_Apply", Launcher.FichierLang, "MWDSB_Button_Anyway_Text")
            RestoreButton.Text = Launcher.LireMultiLang_Text("", "MyWDSB_Restore", Launcher.FichierLang, "MWDSB_Button_Desc_Text")
        End If
    End Sub
    Private Sub WebsiteLink_Click(sender As Object, e As EventArgs) Handles WebsiteLink.Click
        AppPaths.OpenLink("http://www.themes.example/wdc-theme-installation/comment-les-creer/")
    End Sub
    ''' <summary>
    ''' Treats the picked picture as a single square. It is scaled to 66 by 66 and drawn three times
    ''' into a new 106 by 318 canvas, so each frame shows it. Both bitmaps and Apply are then
    ''' updated as in LogoPictureBox_Click.
    ''' </summary>
    Private Sub PreviewPictureBox_Click(sender As Object, e As EventArgs) Handles PreviewPictureBox.Click
        Dim FileBrowser As New OpenFileDialog()
        FileBrowser.Filter = "Bitmap Files(*.bmp)|*.bmp|Targa File(*.tga)|*.tga|JPEG (*.jpg)|*.jpg"
        FileBrowser.Title = "Select a Picture"
        FileBrowser.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        If FileBrowser.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            AnimationTimer.Enabled = False
            Dim OutGoingTemp As String = ""
            If FileBrowser.FileName Like "*.bmp" = True Then
                ' Unlike the logo handler, both branches scale to 66 by 66 here. The full strip is
                ' built afterwards.
                ClassAnimHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(FileBrowser.FileName), 66, 66), Bitmap)
                Dim bmp As New Bitmap(66, 66)
                Dim g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(ClassAnimHacksAndDesignBMP, 0, 0, 66, 66)
                OutGoingTemp = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
                Dim Tempfilename = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
                bmp.Save(GdiPath(OutGoingTemp), System.Drawing.Imaging.ImageFormat.Png)
                UniversalRedimBMP(OutGoingTemp, Tempfilename, 66, 66)
                ClassHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(GdiPath(Tempfilename)), 66, 66), Bitmap)
            Else
                ClassAnimHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(GdiPath(UniversalHackFile(FileBrowser.FileName, TempFolder))), 66, 66), Bitmap)
                ClassHacksAndDesignBMP = CType(UniversalRedimBMP(ClassAnimHacksAndDesignBMP, 66, 66), Bitmap)
            End If
            ' A 32-bit premultiplied canvas at 96 dpi, cleared to transparent, so everything
            ' outside the three drawn squares stays transparent.
            Dim bmpTemp As New Bitmap(106, 318, Drawing.Imaging.PixelFormat.Format32bppPArgb)
            bmpTemp.SetResolution(96, 96)
            Using g As Graphics = Graphics.FromImage(bmpTemp)
                g.Clear(Color.Transparent)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                Using f As Font = New Font("Verdana", 12)
                    Using b As Brush = New SolidBrush(Color.Transparent)
                        g.DrawString("WDP", f, b, 20, 20)
                    End Using
                End Using
            End Using
            Dim TempTotal = TempFolder & "\" & "Temp" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".png"
            bmpTemp.Save(GdiPath(TempTotal), System.Drawing.Imaging.ImageFormat.Png)
            ' The saved canvas is loaded back and cloned, and drawing goes onto the clone.
            Dim img As Image = CType(Image.FromFile(GdiPath(TempTotal)).Clone, Image)
            Dim g1 As Graphics = Graphics.FromImage(img)
            g1.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g1.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            g1.InterpolationMode = Drawing2D.InterpolationMode.High
            ' The tops 20, 126 and 232 are the frame tops 0, 106 and 212 plus 20. Each square
            ' therefore sits 20 pixels in from its frame's corner, and 20 + 66 + 20 = 106 leaves
            ' equal margins on both sides.
            g1.DrawImage(ClassAnimHacksAndDesignBMP, New Rectangle(20, 20, 66, 66))
            g1.DrawImage(ClassAnimHacksAndDesignBMP, New Rectangle(20, 126, 66, 66))
            g1.DrawImage(ClassAnimHacksAndDesignBMP, New Rectangle(20, 232, 66, 66))
            g1.Flush()
            g1.Dispose()
            ' The composed strip is saved under TempTotal with a second .png added, for example
            ' Temp140509.1234567.png.png, so it does not overwrite the file it was loaded from.
            img.Save(GdiPath(TempTotal & ".png"), System.Drawing.Imaging.ImageFormat.Png)
            ' The Temp18 prefix keeps this BMP name apart from the PNG names built from the same
            ' timestamp.
            Dim TempTotal2 As String = TempFolder & "\" & "Temp18" & Now.TimeOfDay.ToString().Replace(":", String.Empty).Replace(",", String.Empty) & ".bmp"
            UniversalRedimBMP(TempTotal & ".png", TempTotal2, 106, 318)
            ' Both bitmaps now come from the same composition: the plain one from its 106 by 318
            ' BMP conversion, the animated one from the composed PNG.
            ClassHacksAndDesignBMP = CType(Image.FromFile(GdiPath(TempTotal2)), Bitmap)
            ClassAnimHacksAndDesignBMP = CType(Image.FromFile(GdiPath(TempTotal & ".png")), Bitmap)
            AnimationTimer.Enabled = True
            LogoPictureBox.Image = ClassAnimHacksAndDesignBMP
            ApplyButton.Enabled = True
            ApplyButton.Text = Launcher.LireMultiLang_Text("", "MyWDSB_Apply", Launcher.FichierLang, "MWDSB_Button_Anyway_Text")
        End If
    End Sub
    ''' <summary>
    ''' Restoring writes WDSBeta.exe and WDSMain.exe back from their .bak files and then deletes
    ''' those backups. FichierCC3 is written back from its own .bak, which is kept. Each file is
    ''' written back only if its backup exists.
    ''' </summary>
    Private Sub RestoreButton_Click(sender As Object, e As EventArgs) Handles RestoreButton.Click
        ' Stops WDSB processes the same way ApplyButton_Click does before any file is written
        ' back.
        Me.Enabled = False
        Dim procArray() As Process
        procArray = Process.GetProcessesByName("WDSB")
        Dim proc As Process
        For Each proc In procArray
            TerminateProcess(proc.Handle, 1UI)
            While proc.HasExited = False
                Application.DoEvents()
            End While
            Application.DoEvents()
        Next
        ' Each backup under DossierRacine is deleted only if it still exists after ReplaceFile has
        ' run.
        If IO.File.Exists(DossierRacine & "\WDSBeta.exe.bak") Then ReplaceFile(DossierRacine & "\WDSBeta.exe", DossierRacine & "\WDSBeta.exe.bak", TempFolder, ".bak")
        If IO.File.Exists(DossierRacine & "\WDSBeta.exe.bak") Then FileDelete(DossierRacine & "", "" & DossierRacine & "\WDSBeta.exe.bak", True)
        If IO.File.Exists(DossierRacine & "\WDSMain.exe.bak") Then ReplaceFile(DossierRacine & "\WDSMain.exe", DossierRacine & "\WDSMain.exe.bak", TempFolder, ".bak")
        If IO.File.Exists(DossierRacine & "\WDSMain.exe.bak") Then FileDelete(DossierRacine & "", "" & DossierRacine & "\WDSMain.exe.bak", True)
        If IO.File.Exists(FichierCC3 & ".bak") Then ReplaceFile(FichierCC3, FichierCC3 & ".bak", TempFolder, ".bak")
        ' WDSMain.exe is started again once every restore step has run.
        Process.Start(DossierRacine & "\WDSMain.exe")

        ' Repeats the reading done in Load, now from the restored FichierCC3, so both pictures
        ' show the restored image. DesignCompteur is not reset, so the next frame follows on from
        ' wherever the cycle stood.
        Dim NOUVELLEDIRHACK As String = UniversalHackFile(FichierCC3, CStr(6808), TempFolder, False)
        ClassHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(GdiPath(NOUVELLEDIRHACK)), 106, 318), Bitmap)
        ClassAnimHacksAndDesignBMP = CType(UniversalRedimBMP(Image.FromFile(GdiPath(UniversalHackFile(NOUVELLEDIRHACK, TempFolder))), 106, 318), Bitmap)
        PreviewPictureBox.Image = CType(UniversalRedimBMP(ClassHacksAndDesignBMP, 0, 212, 106, 106), Image)
        AnimationTimer.Enabled = True
        LogoPictureBox.Image = ClassAnimHacksAndDesignBMP
        ' The restore button gets the text stored under the same key ApplyButton_Click uses after
        ' applying.
        RestoreButton.Text = Launcher.LireMultiLang_Text("", "", Launcher.FichierLang, "MWDSB_Button_Apply_Text")
        Me.Enabled = True
    End Sub
End Class
