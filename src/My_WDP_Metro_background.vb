' Lets the user restyle a background made of two parts: a picture embedded as a resource in
' AppFiles.ConfigToolsFile, and a colour and a percentage stored as bytes inside
' AppFiles.CustomizerFile. Load extracts the current picture, reads the colour and percentage from
' a temp copy of the customizer file, and fills the controls. The pickers, sliders and check boxes
' only update fields and controls, and most of them re-label ApplyButton. ApplyButton_Click stops
' processes found by name. When a picture was chosen, it lays that picture out on a double-height
' canvas and writes it into a patched copy of ConfigToolsFile; it then patches a copy of
' CustomizerFile, swaps both in through AppPaths.ReplaceFile, and keeps a one-time .bak of each.
' RestoreButton_Click swaps the .bak copies back and reloads the controls, and either button acts
' as a close command once its text shows the jc(137640157) label.
Option Explicit On

Public Class [My_WDP_Metro_background]

    ''' <summary>
    ''' Working folder for every extracted, copied and generated file. It already ends in a
    ''' backslash, so names from Localizer.jc are appended directly, while the literal names built
    ''' in ApplyButton_Click add a second backslash of their own.
    ''' </summary>
    Dim Temp_File As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\My_Wdp\"
    ''' <summary>
    ''' The colour the user has picked, kept as the hex string that AppPaths.ConvHexToInt and
    ''' ConvHexToColor take; it starts as "NOT" and Load overwrites it with the value read from the
    ''' file.
    ''' </summary>
    Dim prev As String = "NOT"
    ''' <summary>
    ''' The colour as last read from or written to AppFiles.CustomizerFile. ApplyButton_Click passes
    ''' it beside prev to AppPaths.WriteBytes and then sets it to prev, so the two differ only
    ''' between a colour pick and the next Apply.
    ''' </summary>
    Dim prevcolor As String = "NOT"
    ''' <summary>
    ''' The percentage last read from or written to the file; it is paired with prevcal the same way
    ''' prevcolor is paired with prev.
    ''' </summary>
    Dim prevntrack As Integer = 0
    ''' <summary>
    ''' The percentage currently shown on BrightnessTrackBar. Load derives it from one byte of the
    ''' file, which gives a value from 0 to 100.
    ''' </summary>
    Dim prevcal As Integer = 0
    ''' <summary>
    ''' Set just before the two close paths call Me.Close, so that FormClosing skips its own
    ''' AppPaths.ClearTemp call.
    ''' </summary>
    Dim isClose As Boolean = False
    ''' <summary>
    ''' Becomes True once the user picks a picture in PreviewBox_Click and is never reset. Only
    ''' while it is True does ApplyButton_Click rewrite the picture inside AppFiles.ConfigToolsFile.
    ''' </summary>
    Dim tools As Boolean = False
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Any other way of closing, including the early Close in Load, runs AppPaths.ClearTemp(String.Empty)
    ''' here. The two close paths call it themselves.
    ''' </summary>
    Private Sub My_WDP_Metro_background_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not (isClose) Then
            AppPaths.ClearTemp(String.Empty)
        End If
    End Sub

    Private Sub My_WDP_Metro_background_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fixed starting size. ExtraOptionCheckBox_CheckedChanged restores this same size, and
        ' MoreSettingsButton_Click widens the form to 1135.
        Me.Size = New System.Drawing.Size(795, 542)
        ' Only when AppFiles.ConfigToolsFile names no existing file are both executables looked up in
        ' AppFiles.InstallFolder, and both must be there.
        If Not (System.IO.File.Exists(AppFiles.ConfigToolsFile)) Then
            If (System.IO.File.Exists(AppFiles.InstallFolder & "My_WPD_Config_Tools.exe") And System.IO.File.Exists(AppFiles.InstallFolder & "My_WDP_Customizer.exe")) Then
                AppFiles.ConfigToolsFile = AppFiles.InstallFolder & "My_WPD_Config_Tools.exe"
                AppFiles.CustomizerFile = AppFiles.InstallFolder & "My_WDP_Customizer.exe"
            Else
                MsgBox("error, can't work if you do not install my app", MsgBoxStyle.OkOnly)
                ' Exit Sub is needed because Close does not end Load; without it the steps below
                ' would run against the missing executables.
                Me.Close()
                Exit Sub
            End If
        End If

        ' Each of these controls goes through AppPaths.PrepareForGlass before glass is switched on
        ' for the form.
        AppPaths.PrepareForGlass(BrightnessTrackBar)
        AppPaths.PrepareForGlass(ValueTrackBar)
        AppPaths.PrepareForGlass(ThirdTrackBar)
        AppPaths.PrepareForGlass(OffsetTrackBar)
        AppPaths.PrepareForGlass(ThirdCheckBox)
        AppPaths.PrepareForGlass(ExtraOptionCheckBox)
        AppPaths.PrepareForGlass(FirstCheckBox)
        AppPaths.PrepareForGlass(WorkProgress)

        ' Glass is enabled only when AeroGlass.HasGlass reports it, with margins of -1 passed on
        ' all four sides.
        If (AeroGlass.HasGlass()) Then
            AeroGlass.EnableAero(Me.Handle, New AeroGlass.DwmMargins(-1, -1, -1, -1))
        End If

        'get the background img path from the sys dir
        AppPaths.ClearTemp(String.Empty)
        ' ApplyButton_Click and RestoreButton_Click build the ResourceBuilder with the same
        ' arguments (jc(137640372), 5231 and 0), so all three work on the same entry of
        ' AppFiles.ConfigToolsFile. Here the entry's bytes are only read.
        Dim BackgroundResource As New ResourceBuilder(New ResourceId(Localizer.jc(137640372)), New ResourceId(5231UI), 0)
        BackgroundResource.LoadFromFile(AppFiles.ConfigToolsFile)

        ' The timestamp is the time of day with its colons and dots removed, so 14:03:27.1234567
        ' becomes 1403271234567. Repeated extractions in one session therefore get distinct names.
        Dim Temp_File_Name As String = Temp_File & Localizer.jc(137640378) & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
        System.IO.File.WriteAllBytes(Temp_File_Name, BackgroundResource.Data)

        ' Image.FromFile keeps the temp file open for as long as the bitmap lives. The preview
        ' shows a copy made by UniversalRedimBMP at 400 by 200.
        AppFiles.BackgroundPicture = CType(Image.FromFile(Temp_File_Name), Bitmap)
        PreviewBox.Image = UniversalRedimBMP(AppFiles.BackgroundPicture, 400, 200)

        'create a temp name
        Dim Temp_Picname As String = Temp_File & Localizer.jc(137633793) & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
        ' The colour and the percentage are read from this timestamped copy of
        ' AppFiles.CustomizerFile, not from the installed file itself.
        System.IO.File.Copy(AppFiles.CustomizerFile, Temp_Picname)

        'get the Background color design 
        If System.IO.File.Exists(AppPaths.DossierWindowsXXX & Localizer.jc(137640342)) Then
            ' The position pair depends on whether the file named by jc(137640342) exists under
            ' AppPaths.DossierWindowsXXX: it is 618288 and 618291 when the file exists, and 208488
            ' and 208491 otherwise. ApplyButton_Click writes back to the same pairs.
            prevcolor = AppPaths.ReadHexBytes(Temp_Picname, 618288, AppPaths.ConvHexToInt("NOT"), 3)
        Else
            prevcolor = AppPaths.ReadHexBytes(Temp_Picname, 208488, AppPaths.ConvHexToInt("NOT"), 3)
        End If

        ' Both colour fields start out equal, so an Apply without a colour pick passes the same
        ' value twice.
        prev = prevcolor
        ColorSwatch.BackColor = AppPaths.ConvHexToColor(prevcolor)

        'get the cal width from down of the image
        If System.IO.File.Exists(AppPaths.DossierWindowsXXX & Localizer.jc(137640342)) Then
            ' One byte becomes a percentage, inverted. The hex text is parsed with an &H prefix,
            ' divided by 255, scaled to 100 and subtracted from 100. Byte 80 gives 100 -
            ' 128/255*100 = 49.8, which rounds to 50; FF gives 0 and 00 gives 100. The position
            ' 618291 is 3 past the 618288 used for the colour, whose read passes 3 as its last
            ' argument.
            prevcal = CInt(100 - CInt("&H" & AppPaths.ReadHexBytes(Temp_Picname, 618291, AppPaths.ConvHexToInt(Localizer.jc(137640043)), 1)) / &HFF * 100)
        Else
            prevcal = CInt(100 - CInt("&H" & AppPaths.ReadHexBytes(Temp_Picname, 208491, AppPaths.ConvHexToInt(Localizer.jc(137640043)), 1)) / &HFF * 100)
        End If
        ' ApplyButton_Click turns both percentages back into bytes with the inverse formula.
        prevntrack = prevcal
        ' Dividing by 1 leaves the value as it is. TrackBar.Value throws when prevcal falls
        ' outside the bar's Minimum to Maximum range.
        BrightnessTrackBar.Value = CInt(prevcal / 1)
        GradientLabelSeven.Text = BrightnessTrackBar.Value.ToString & "%"

        'загружаем языки
        If (ExtraOptionCheckBox.Checked) Then
            ' The "prod1" placeholder in the localized text becomes the primary screen's width x
            ' height when ExtraOptionCheckBox is checked, and the fixed 1440x900 otherwise. The
            ' same swap recurs in RestoreButton_Click and in both check-box handlers.
            ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) & "x" & CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height))
        Else
            ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", "1440x900")
        End If

        ' ValueTrackBar's range depends only on the primary screen's height: 6 for 1080, 1050 or
        ' 1024 rows, 5 for 900 or 800, 4 for 768 or 720, 3 for 600, and 10 for any other height.
        ' ApplyButton_Click stores the chosen value in the registry, and the layout code later
        ' reads it back from there.
        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Or (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Or (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
            ValueTrackBar.Maximum = 6
        ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 900) Or (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 800) Then
            ValueTrackBar.Maximum = 5
        ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 768) Or (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 720) Then
            ValueTrackBar.Maximum = 4
        ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 600) Then
            ValueTrackBar.Maximum = 3
        Else
            ValueTrackBar.Maximum = 10
        End If
        ' The slider starts from the Dsk registry value, converted with CInt. When that value is
        ' absent, GetValue returns the "off" default and CInt throws on it; a number outside 0 to
        ' the Maximum set above makes the assignment throw.
        ValueTrackBar.Value = CInt(My.Computer.Registry.GetValue(Localizer.jc(137639973), "Dsk", "off"))
        GradientLabelTwo.Text = CStr(My.Computer.Registry.GetValue(Localizer.jc(137639973), "Dsk", "off"))

        ' The launcher form is closed only on this path; the early exit above returns before this
        ' line.
        My.Forms.Launcher.Close()
    End Sub
    ''' <summary>
    ''' Works in two modes, chosen by the button's own text. After a successful Apply the text
    ''' becomes the jc(137640157) label, so the next click takes the close path. Any colour, picture
    ''' or brightness change re-labels the button, which brings back the apply path below.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        If ApplyButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137640157), Launcher.FichierLang, Localizer.jc(137640104)) Then
            ' isClose is set before Close so that FormClosing does not call
            ' AppPaths.ClearTemp(String.Empty) again.
            isClose = True
            AppPaths.ClearTemp(String.Empty)
            AppPaths.RunProcess(AppPaths.DossierWindowsXXX & Localizer.jc(137640815), "/del_metro", False)
            Me.Close()
        Else
            ' prevcal is taken from the slider again, so the value written further down matches
            ' what the slider shows.
            prevcal = BrightnessTrackBar.Value
            GradientLabelSeven.Text = BrightnessTrackBar.Value.ToString & "%"

            ' The form is disabled, and DoEvents lets the wait cursor and the disabled state paint
            ' before the long work below, all of which runs on the UI thread.
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            'Close process
            Dim _ProcessList As Process()
            Dim _ProcessUnique As Process
            ' Every process named by jc(137632132) is terminated with exit code 1 and waited for
            ' before any file is replaced. An empty list gives UBound -1, so the loop body does
            ' not run.
            _ProcessList = Process.GetProcessesByName(Localizer.jc(137632132))
            For _Process_Index As Integer = 0 To UBound(_ProcessList)
                _ProcessUnique = _ProcessList(_Process_Index)
                AppPaths.TerminateProcess(_ProcessUnique.Handle, 1UI)
                ' Spins on DoEvents until HasExited turns True, which keeps the window painting;
                ' the wait has no timeout.
                While Not (_ProcessUnique.HasExited)
                    Application.DoEvents()
                End While
                Application.DoEvents()
            Next _Process_Index

            WorkProgress.Visible = True
            WorkProgress.Value = 0

            ' Four steps are counted: after the processes stop, after the picture is written,
            ' before the customizer patch, and at the end. When tools is False the picture step is
            ' skipped, so the bar reaches only 3 before it is hidden.
            WorkProgress.Maximum = 4
            WorkProgress.Value += 1
            Application.DoEvents()

            'getting a SetWallpapereRegkey
            Try
                ' Windows registry value names are case-insensitive, so "dsk" and "Dsk" name the
                ' same value. A failed write is swallowed, and the layout code below reads "dsk"
                ' back from the registry rather than using ValueTrackBar.Value.
                My.Computer.Registry.SetValue(Localizer.jc(137639973), "dsk", ValueTrackBar.Value, Microsoft.Win32.RegistryValueKind.DWord)
                My.Computer.Registry.SetValue(Localizer.jc(137639973), "Dsk", ValueTrackBar.Value, Microsoft.Win32.RegistryValueKind.DWord)
            Catch
            End Try

            ' Only a picture chosen through PreviewBox_Click is written back. Otherwise
            ' AppFiles.ConfigToolsFile is left as it is and only the customizer bytes change.
            If (tools) Then
                Dim checkTempFiles As String = Temp_File & "\Background_ImageCustom" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                Dim checkTempFiles2 As String = Temp_File & "\SeriesCustom" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                Dim OverlayTempFiles As String = Temp_File & "\OverlayImage2" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                ' Adding Extra Options to the Background Generator
                If Not (System.IO.File.Exists(AppFiles.ConfigToolsFile & ".bak")) Then
                    ' The .bak is made only once, so it keeps the file as it was before the first
                    ' Apply with a picture; RestoreButton_Click swaps it back.
                    System.IO.File.Copy(AppFiles.ConfigToolsFile, AppFiles.ConfigToolsFile & ".bak")
                End If
                ' All resource edits go to this temp copy; the installed file is replaced only at
                ' the end, through AppPaths.ReplaceFile.
                System.IO.File.Copy(AppFiles.ConfigToolsFile, OverlayTempFiles)
                Try
                    ' The names are rebuilt with a fresh timestamp, and the Catch below builds yet
                    ' another one.
                    checkTempFiles = Temp_File & "\Background_ImageCustom" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                    checkTempFiles2 = Temp_File & "\SeriesCustom" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"

                    'if extra image is used
                    If (FirstCheckBox.Checked And ExtraOptionCheckBox.Checked) Then
                        'mon fond
                        Dim myfond As Bitmap
                        ' Reached only with both boxes checked (see FirstCheckBox_CheckedChanged
                        ' for when that can happen). The canvas is two screens tall. Its width is
                        ' the picture's width scaled to the screen height, plus 8%, unless that
                        ' scaled width plus 5% is still narrower than the screen, in which case
                        ' 108% of the screen width is used. A 1920x1080 picture on a 1920x1080
                        ' screen gives 2016, which is not below 1920, so the canvas is
                        ' CLng(2073.6) = 2074 by 2160.
                        Dim rResolutionWall As Int64 = CLng((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / AppFiles.BackgroundPicture.Height) * AppFiles.BackgroundPicture.Width * 1.05)
                        Dim rResolutionWallr As Long = CLng(rResolutionWall / 1)
                        If (rResolutionWallr < System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) Then
                            myfond = New Bitmap(CInt((CLng(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width * 1.08)) / 1), System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 2, Drawing.Imaging.PixelFormat.Format32bppPArgb)
                        Else
                            Dim dimr As Integer = CInt((CLng((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / AppFiles.BackgroundPicture.Height) * AppFiles.BackgroundPicture.Width * 1.08)) / 1)
                            myfond = New Bitmap(dimr, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 2, Drawing.Imaging.PixelFormat.Format32bppPArgb)
                        End If
                        myfond.SetResolution(96, 96)

                        'cool black background
                        Using g4 As Graphics = Graphics.FromImage(myfond)

                            ' The canvas is cleared to transparent, so every area outside the two
                            ' strips drawn later stays transparent in the saved PNG.
                            g4.Clear(Color.Transparent)
                            g4.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                            g4.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                            g4.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                            Using myfont As New System.Drawing.Font("Microsoft Sans Serif", 12)
                                Using myBrsh = New SolidBrush(Color.Transparent)
                                    g4.DrawString("My Wdp", myfont, myBrsh, 20, 20)
                                End Using
                            End Using
                        End Using 'g4 dispose
                        ' Default height for the resized picture is 104.3% of the screen height;
                        ' 1200 rows gives CLng(1251.6) = 1252. The table below replaces it for the
                        ' listed heights.
                        Dim rDsk As Integer = CInt(CLng(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 1.043) \ 1)

                        Dim rDskT As Integer = 0
                        ' caCal is the share of the resized picture that goes to the upper screen.
                        ' It stays 0.288 unless the "dsk" value read back from the registry and
                        ' the screen height match one of the pairs below.
                        Dim caCal As Double = 0.288
                        'if for all my dsk
                        If (My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 6) And (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                            caCal = 0.196
                        ElseIf (My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 4) And (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                            caCal = 0.345
                        ElseIf (My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 3) And (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                            caCal = 0.401
                        ElseIf (My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 2) And (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                            caCal = 0.457
                        ElseIf (My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 1) And (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                            caCal = 0.515
                        ElseIf (My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 6) And (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                            caCal = 0.208
                        ElseIf (My.Computer.Registry.GetValue(Localizer.jc(137640733), "dsk", "off") = 6) And (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
                            caCal = 0.22
                        End If

                        ' Fixed heights per screen height. For 1080 the value 1126 equals 1080 *
                        ' 1.043 = 1126.44 after CLng rounding; for 1050 the table gives 1105,
                        ' while the formula would give 1095.
                        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                            rDsk = 1126
                        End If
                        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                            rDsk = 1105
                        End If
                        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024 Then
                            rDsk = 1087
                        End If

                        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 900) Then
                            rDsk = 1018
                        End If

                        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 768) Then
                            rDsk = 831
                        End If

                        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 720) Then
                            rDsk = 764
                        End If

                        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 600) Then
                            rDsk = 596
                        End If

                        rDsk = rDsk + rDskT

                        ' rDsk is passed as the height together with the canvas width. The strips
                        ' below are cut from the AppFiles.BackgroundPicture that results.
                        AppFiles.BackgroundPicture = CType(UniversalRedimBMP(AppFiles.BackgroundPicture, myfond.Width, rDsk), Bitmap)

                        'save
                        Dim FondFichier As String = Temp_File & "\Back_pattern" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                        ' The empty canvas is written to disk and reopened with FromFile. The
                        ' clone is drawn on, which lets the original be disposed and releases the
                        ' hold FromFile keeps on the file.
                        myfond.Save(FondFichier, System.Drawing.Imaging.ImageFormat.Png)

                        'récupére l'image orginale
                        Dim original As System.Drawing.Image = System.Drawing.Image.FromFile(FondFichier)
                        Dim newImage As System.Drawing.Image = CType(original.Clone(), System.Drawing.Image)
                        original.Dispose()
                        Dim g3 As Graphics = Graphics.FromImage(newImage)
                        g3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
                        g3.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
                        g3.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High

                        'dessin de mon image
                        Dim fgpic1 As System.Drawing.Image = UniversalRedimBMP(AppFiles.BackgroundPicture, 0, 0, AppFiles.BackgroundPicture.Width, CInt(CLng(AppFiles.BackgroundPicture.Height * caCal) \ 1))
                        Dim fgpic2 As System.Drawing.Image = UniversalRedimBMP(AppFiles.BackgroundPicture, 0, CInt(AppFiles.BackgroundPicture.Height - CLng(AppFiles.BackgroundPicture.Height * (1 - caCal)) \ 1), AppFiles.BackgroundPicture.Width, CInt(CLng(AppFiles.BackgroundPicture.Height * (1 - caCal)) \ 1))

                        'draw the multiple screen
                        g3.DrawImage(fgpic1, New Rectangle(0, CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - CLng(AppFiles.BackgroundPicture.Height * caCal) \ 1), AppFiles.BackgroundPicture.Width, CInt(CLng(AppFiles.BackgroundPicture.Height * caCal) \ 1)))

                        ' Both strips are drawn at x 0, each aligned to the bottom of its own half
                        ' of the canvas. In the example, the 221-row strip goes at y 1080 - 221 =
                        ' 859 and ends on row 1080, and the 905-row strip goes at y 2160 - 905 =
                        ' 1255 and ends at the canvas bottom.
                        g3.DrawImage(fgpic2, New Rectangle(0, CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 2 - CLng(AppFiles.BackgroundPicture.Height * (1 - caCal)) \ 1), AppFiles.BackgroundPicture.Width, CInt(CLng(AppFiles.BackgroundPicture.Height * (1 - caCal)) \ 1)))
                        g3.Flush()
                        g3.Dispose()

                        'save my image
                        newImage.Save(checkTempFiles, System.Drawing.Imaging.ImageFormat.Png)
                        'charge mon image de sortie

                        AppFiles.BackgroundPicture = CType(System.Drawing.Image.FromFile(checkTempFiles), System.Drawing.Bitmap)

                    ElseIf (ExtraOptionCheckBox.Checked And Not (FirstCheckBox.Checked)) Then
                        ' Reached with ExtraOptionCheckBox checked and FirstCheckBox clear. The
                        ' canvas is two screens tall. Its width is the wider of the screen width
                        ' and the picture scaled to the screen height, plus a left margin of 80 +
                        ' OffsetTrackBar.Value. A 1600x900 picture on a 1920x1080 screen scales to
                        ' 1920, so with the offset at 0 the canvas is 2000 by 2160.
                        Dim rResolutionWall As Int64 = CLng((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / AppFiles.BackgroundPicture.Height) * AppFiles.BackgroundPicture.Width) \ 1
                        Dim myfond As Bitmap
                        If (rResolutionWall < System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) Then
                            myfond = New Bitmap(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width + (80 + OffsetTrackBar.Value), System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 2, Drawing.Imaging.PixelFormat.Format32bppPArgb)
                        Else
                            Dim dimr As Integer = CInt(((CLng((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / AppFiles.BackgroundPicture.Height) * AppFiles.BackgroundPicture.Width)) \ 1) + (80 + OffsetTrackBar.Value))
                            myfond = New Bitmap(dimr, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 2, Drawing.Imaging.PixelFormat.Format32bppPArgb)
                        End If
                        myfond.SetResolution(96, 96)

                        'cool black background
                        Using g4 As Graphics = Graphics.FromImage(myfond)
                            ' With ThirdCheckBox checked the canvas stays transparent; otherwise
                            ' it is filled with ColorSwatch's colour, which then shows around and
                            ' between the two strips.
                            If (ThirdCheckBox.Checked) Then
                                g4.Clear(Color.Transparent)
                            Else
                                g4.Clear(ColorSwatch.BackColor)
                            End If

                            g4.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                            g4.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                            g4.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                            Using myfont As New System.Drawing.Font("Microsoft Sans Serif", 12)
                                If (ThirdCheckBox.Checked) Then
                                    Using myBrsh = New SolidBrush(Color.Transparent)
                                        g4.DrawString("My Wdp", myfont, myBrsh, 20, 20)
                                    End Using
                                Else
                                    Using myBrshI = New SolidBrush(ColorSwatch.BackColor)
                                        g4.DrawString("My Wdp", myfont, myBrshI, 20, 20)
                                    End Using

                                End If
                            End Using
                        End Using 'g4 dispose

                        ' default wallpaper
                        Dim rDsk As Integer = 226 + ThirdTrackBar.Value

                        'if for all my dsk
                        If My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 6 Then

                        ElseIf My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 5 Then
                            ' rDsk starts at 226 + ThirdTrackBar.Value and grows as the "dsk"
                            ' value falls. Nothing is added for 6; at 1080 rows, 5 adds 102, 4
                            ' adds 166, 3 adds 230, 2 adds 294, and 1 and 0 add 358, which is 64
                            ' more per step. Any other dsk value adds nothing.
                            If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                                rDsk = rDsk + 102
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                                rDsk = rDsk + 87
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
                                rDsk = rDsk + 74
                            Else
                                ' Heights not listed add (H - 1080) \ 2 on top of the 1080 amount,
                                ' so 1200 rows adds 60 + 102 = 162. Below 1080 the first term is
                                ' negative: 900 rows with dsk 5 adds -90 + 102 = 12.
                                rDsk = rDsk + ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 1080) \ 2 + 102)
                            End If
                        ElseIf My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 4 Then
                            If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                                rDsk = rDsk + 166
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                                rDsk = rDsk + 151
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
                                rDsk = rDsk + 138
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 900) Then
                                rDsk = rDsk + 76
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 800) Then
                                rDsk = rDsk + 26
                            Else
                                rDsk = rDsk + ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 1080) \ 2 + 166)
                            End If

                        ElseIf My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 3 Then
                            If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                                rDsk = rDsk + 230
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                                rDsk = rDsk + 215
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
                                rDsk = rDsk + 202
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 900) Then
                                rDsk = rDsk + 140
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 800) Then
                                rDsk = rDsk + 90
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 768) Then
                                rDsk = rDsk + 74
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 720) Then
                                rDsk = rDsk + 50
                            Else
                                rDsk = rDsk + ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 1080) \ 2 + 230)
                            End If
                        ElseIf My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 2 Then
                            If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                                rDsk = rDsk + 294
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                                rDsk = rDsk + 279
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
                                rDsk = rDsk + 266
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 900) Then
                                rDsk = rDsk + 204
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 800) Then
                                rDsk = rDsk + 154
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 768) Then
                                rDsk = rDsk + 138
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 720) Then
                                rDsk = rDsk + 114
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 600) Then
                                rDsk = rDsk + 54
                            Else
                                rDsk = rDsk + ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 1080) \ 2 + 294)
                            End If
                        ElseIf My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 1 Then
                            If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                                rDsk = rDsk + 358
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                                rDsk = rDsk + 343
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
                                rDsk = rDsk + 330
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 900) Then
                                rDsk = rDsk + 268
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 800) Then
                                rDsk = rDsk + 218
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 768) Then
                                rDsk = rDsk + 202
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 720) Then
                                rDsk = rDsk + 178
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 600) Then
                                rDsk = rDsk + 118
                            Else
                                rDsk = rDsk + ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 1080) \ 2 + 358)
                            End If
                        ElseIf My.Computer.Registry.GetValue(Localizer.jc(137639973), "dsk", "off") = 0 Then
                            ' The 0 branch adds exactly the amounts of the 1 branch.
                            If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1080) Then
                                rDsk = rDsk + 358
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1050) Then
                                rDsk = rDsk + 343
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 1024) Then
                                rDsk = rDsk + 330
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 900) Then
                                rDsk = rDsk + 268
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 800) Then
                                rDsk = rDsk + 218
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 768) Then
                                rDsk = rDsk + 202
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 720) Then
                                rDsk = rDsk + 178
                            ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 600) Then
                                rDsk = rDsk + 118
                            Else
                                rDsk = rDsk + ((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 1080) \ 2 + 358)
                            End If
                        End If


                        'perfom my background positions if BG is src or if is checked down
                        AppFiles.BackgroundPicture = CType(UniversalRedimBMP(AppFiles.BackgroundPicture, myfond.Width - (80 + OffsetTrackBar.Value), System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height), Bitmap)

                        'save
                        Dim FondFichier As String = Temp_File & "\Back_pattern" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                        ' Just before the save, the picture was resized to the canvas width minus
                        ' the left margin and to one screen height, so it fits beside the margin
                        ' in each half of the canvas.
                        myfond.Save(FondFichier, System.Drawing.Imaging.ImageFormat.Png)

                        'récupére l'image orginale
                        Dim original As System.Drawing.Image = System.Drawing.Image.FromFile(FondFichier)
                        Dim newImage As System.Drawing.Image = CType(original.Clone(), System.Drawing.Image)
                        original.Dispose()
                        Dim g3 As Graphics = Graphics.FromImage(newImage)
                        g3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
                        g3.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
                        g3.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High

                        'dessin de mon image
                        Dim fgpic1 As System.Drawing.Image = UniversalRedimBMP(AppFiles.BackgroundPicture, 0, 0, AppFiles.BackgroundPicture.Width, AppFiles.BackgroundPicture.Height - (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - rDsk))
                        ' The top strip's height is BackgroundPicture.Height - (H - rDsk). Take a 1080-row
                        ' picture, Dsk 4 at 1080 and both sliders at 0: rDsk is 226 + 166 = 392, so the top
                        ' strip is 392 rows and this one takes the remaining 688.
                        Dim fgpic2 As System.Drawing.Image = UniversalRedimBMP(AppFiles.BackgroundPicture, 0, fgpic1.Height, AppFiles.BackgroundPicture.Width, AppFiles.BackgroundPicture.Height - fgpic1.Height)

                        'draw the multiple screen
                        g3.DrawImage(fgpic1, New Rectangle(80 + OffsetTrackBar.Value, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - fgpic1.Height, AppFiles.BackgroundPicture.Width, fgpic1.Height))
                        ' Both strips start at x 80 + OffsetTrackBar.Value. The top strip is
                        ' aligned to the bottom of the first half. The second strip ends 50 rows
                        ' above the canvas bottom, so the 688-row strip from the example spans
                        ' rows 1422 to 2110, and the last 50 rows keep the canvas fill.
                        g3.DrawImage(fgpic2, New Rectangle(80 + OffsetTrackBar.Value, (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 2) - (fgpic2.Height + 50), AppFiles.BackgroundPicture.Width, fgpic2.Height))
                        g3.Flush()
                        g3.Dispose()

                        'save my image
                        newImage.Save(checkTempFiles, System.Drawing.Imaging.ImageFormat.Png)
                        'charge mon image de sortie

                        AppFiles.BackgroundPicture = CType(System.Drawing.Image.FromFile(checkTempFiles), System.Drawing.Bitmap)

                        'save in a classic way
                    Else
                        ' With neither layout chosen, the picture is saved unchanged, at its own
                        ' size.
                        AppFiles.BackgroundPicture.Save(checkTempFiles, System.Drawing.Imaging.ImageFormat.Png)
                    End If
                Catch
                    ' Any failure in the layout falls back to saving BackgroundPicture as it stands at
                    ' that moment, under a new timestamped name.
                    checkTempFiles = Temp_File & "\Background_ImageCustom" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                    AppFiles.BackgroundPicture.Save(checkTempFiles, System.Drawing.Imaging.ImageFormat.Png)
                End Try
                WorkProgress.Value += 1
                Application.DoEvents()
                ' Same ResourceBuilder arguments as in Load. The PNG bytes are handed over once.
                ' Then, for ids 5231 and 5232 in turn, AjouterPositions is followed by
                ' AjouterDeltaFile on the temp copy, and PeChecksum.PatchFichier runs on that copy
                ' before AppPaths.ReplaceFile swaps it in.
                Dim BackgroundResource As New ResourceBuilder(New ResourceId(Localizer.jc(137640372)), New ResourceId(5231UI), 0)
                Try
                    BackgroundResource.AjouterDeltaBytes(System.IO.File.ReadAllBytes(checkTempFiles))
                    'background image
                    BackgroundResource.AjouterPositions(New ResourceId(5231UI))
                    BackgroundResource.AjouterDeltaFile(OverlayTempFiles)
                    BackgroundResource.AjouterPositions(New ResourceId(5232UI))
                    BackgroundResource.AjouterDeltaFile(OverlayTempFiles)
                    PeChecksum.PatchFichier(OverlayTempFiles)

                    AppPaths.ReplaceFile(AppFiles.ConfigToolsFile, OverlayTempFiles, Temp_File, Localizer.jc(137631812))
                Catch ex As Exception
                    ' An exception in this block skips the remaining calls, ReplaceFile included,
                    ' and only shows its message; Apply then goes on to the customizer step.
                    MsgBox(ex.Message)
                End Try

            End If
            WorkProgress.Value += 1
            Application.DoEvents()
            'write and edit
            Dim tempFaqs As String = Temp_File & Localizer.jc(137633793) & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
            ' Like the tools .bak, this one is made only on the first Apply, and all edits go to a
            ' timestamped copy.
            If Not System.IO.File.Exists(AppFiles.CustomizerFile & ".bak") Then
                System.IO.File.Copy(AppFiles.CustomizerFile, AppFiles.CustomizerFile & ".bak")
            End If
            System.IO.File.Copy(AppFiles.CustomizerFile, tempFaqs)

            ' The positions here depend on the file named by jc(137640847) under
            ' AppPaths.DossierWindowsXXX, which is a different key from the jc(137640342) tested
            ' in Load and RestoreButton_Click.
            If (System.IO.File.Exists(AppPaths.DossierWindowsXXX & Localizer.jc(137640847))) Then
                ' prevcolor, the value last read from or written to the file, and prev, the
                ' current pick, are passed side by side, with the same 3 as in Load's read.
                AppPaths.WriteBytes(tempFaqs, 618288, AppPaths.ConvHexToInt(prevcolor), AppPaths.ConvHexToInt(prev), 3)
                'update calulator opacity
                AppPaths.WriteBytes(tempFaqs, 618291, AppPaths.ConvHexToInt(Convert.ToString(CLng((1 - (prevntrack / 100)) * &HFF) \ 1, 16)), AppPaths.ConvHexToInt(Convert.ToString(CLng((1 - (prevcal / 100)) * &HFF) \ 1, 16)), 1)
            Else
                ' The percentages go back through the inverse of Load's formula: (1 - p/100) *
                ' 255, rounded by CLng and turned into lower-case hex without padding. 50 gives
                ' 127.5, which rounds to even, so 128 and "80"; 0 gives "ff" and 100 gives "0".
                AppPaths.WriteBytes(tempFaqs, 208488, AppPaths.ConvHexToInt(prevcolor), AppPaths.ConvHexToInt(prev), 3)
                'update calulator opacity
                AppPaths.WriteBytes(tempFaqs, 208491, AppPaths.ConvHexToInt(Convert.ToString(CLng((1 - (prevntrack / 100)) * &HFF) \ 1, 16)), AppPaths.ConvHexToInt(Convert.ToString(CLng((1 - (prevcal / 100)) * &HFF) \ 1, 16)), 1)
            End If

            ' The checksum is patched on the edited copy before AppPaths.ReplaceFile puts it in
            ' place of AppFiles.CustomizerFile.
            PeChecksum.PatchFichier(tempFaqs)
            AppPaths.ReplaceFile(AppFiles.CustomizerFile, tempFaqs, Temp_File, Localizer.jc(137631812))
            'update name theme
            prevcolor = prev
            ' The "last written" fields take the new values, so the next Apply passes what the
            ' file now holds as the first value of each pair.
            prevntrack = prevcal
            AppPaths.ClearTemp(String.Empty)
            WorkProgress.Value += 1
            Application.DoEvents()
            ' Once both files are in place, the program named by jc(137627712) under
            ' AppPaths.DossierWindowsXXX is started; RestoreButton_Click does the same after its
            ' swap.
            Process.Start(AppPaths.DossierWindowsXXX & Localizer.jc(137627712))
            'update the buttons
            ApplyButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137640157), Launcher.FichierLang, Localizer.jc(137640104))
            ' ApplyButton, just re-labelled with jc(137640157), now takes the close path on its
            ' next click. RestoreButton gets the jc(137630575) label, which keeps it on its
            ' restore path.
            RestoreButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630575), Launcher.FichierLang, Localizer.jc(137630585))
            Me.Cursor = Cursors.Default
            WorkProgress.Visible = False
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens on the colour in prev. Cancelling leaves prev and the swatch unchanged, but
    ''' ApplyButton is still re-labelled and enabled, which moves it off its close path.
    ''' </summary>
    Private Sub ColorSwatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSwatch.Click
        Dim couLorEn As System.Drawing.Color = AppPaths.ConvHexToColor(prev)
        AppFiles.ColorPicker.Color = couLorEn
        If AppFiles.ColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorSwatch.BackColor = AppFiles.ColorPicker.Color
            ' The pick is stored as hex through AppPaths.ConvIntToHex; prevcolor keeps the file's
            ' value until the next Apply.
            prev = AppPaths.ConvIntToHex(AppFiles.ColorPicker.Color)
        End If
        ApplyButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630419), Launcher.FichierLang, "a) FULLSCREEN NO BORDER")
        ApplyButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Picking a picture sets tools, which Apply needs before it rewrites the picture resource.
    ''' Cancelling changes nothing, not even the button label.
    ''' </summary>
    Private Sub PreviewBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewBox.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        ofd.Filter = "Picture (*.jpg;*.jpeg;*.gif;*.png;*.bmp)|*.jpg;*.jpeg;*.gif;*.png;*.bmp"
        ofd.Title = "Custom Backgroud Picture"
        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures

        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tools = True
            ' FromFile keeps the chosen file open for as long as BackgroundPicture holds this
            ' bitmap.
            AppFiles.BackgroundPicture = CType(Image.FromFile(ofd.FileName), Bitmap)
            PreviewBox.Image = UniversalRedimBMP(AppFiles.BackgroundPicture, 400, 200)
            ApplyButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630419), Launcher.FichierLang, "a) FULLSCREEN NO BORDER")
            ApplyButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Updates only prevcal and its label, and re-labels ApplyButton like the other pickers;
    ''' nothing is written to disk until Apply.
    ''' </summary>
    Private Sub BrightnessTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrightnessTrackBar.Scroll
        prevcal = BrightnessTrackBar.Value
        GradientLabelSeven.Text = BrightnessTrackBar.Value.ToString & "%"

        ApplyButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630419), Launcher.FichierLang, "a) FULLSCREEN NO BORDER")
        ApplyButton.Enabled = True

    End Sub


    Private Sub GradientLabelFour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradientLabelFour.Click
        ' Opens a fixed web address through AppPaths.OpenLink.
        AppPaths.OpenLink("http://fr.wallpaper-studio.example")
    End Sub


    ''' <summary>
    ''' Takes the close path when the button shows the jc(137640157) label, which it gets after a
    ''' restore; that path matches Apply's close path. Otherwise it stops the same processes, puts
    ''' back both .bak files, hands two optional files to the jc(137631939) program, restarts the
    ''' jc(137627712) program, and reloads the controls the way Load does.
    ''' </summary>
    Private Sub RestoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreButton.Click
        If RestoreButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137640157), Launcher.FichierLang, Localizer.jc(137640104)) Then
            AppPaths.ClearTemp(String.Empty)
            isClose = True
            AppPaths.RunProcess(AppPaths.DossierWindowsXXX & Localizer.jc(137640815), "/del_metro", False)
            Me.Close()
        Else
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False

            'Close process
            Dim _ProcessList As Process()
            Dim _ProcessUnique As Process
            _ProcessList = Process.GetProcessesByName(Localizer.jc(137632132))
            ' The same stop-and-wait loop as in ApplyButton_Click, again with no timeout.
            For _Process_Index As Integer = 0 To UBound(_ProcessList)
                _ProcessUnique = _ProcessList(_Process_Index)
                AppPaths.TerminateProcess(_ProcessUnique.Handle, 1UI)
                While Not (_ProcessUnique.HasExited)
                    Application.DoEvents()
                End While
                Application.DoEvents()
            Next _Process_Index

            'has to do and apply the defautl desing
            'The color for both File
            If System.IO.File.Exists(AppFiles.CustomizerFile & ".bak") Then
                ' Skipped when no .bak exists. For AppFiles.CustomizerFile that means Apply never ran; for
                ' AppFiles.ConfigToolsFile, Apply never ran with a chosen picture.
                AppPaths.ReplaceFile(AppFiles.CustomizerFile, AppFiles.CustomizerFile & ".bak", Temp_File, Localizer.jc(137631812))
            End If
            ' Each of the two files under AppPaths.DossierWindowsXXX goes to AppPaths.RunProcess
            ' only if it exists.
            If System.IO.File.Exists(AppPaths.DossierWindowsXXX & Localizer.jc(137628064)) Then
                AppPaths.RunProcess(AppPaths.DossierWindowsXXX & Localizer.jc(137631939), Localizer.jc(137631963) & AppPaths.DossierWindowsXXX & Localizer.jc(137628064), True)
            End If
            If System.IO.File.Exists(AppPaths.DossierWindowsXXX & Localizer.jc(137634453)) Then
                AppPaths.RunProcess(AppPaths.DossierWindowsXXX & Localizer.jc(137631939), Localizer.jc(137631963) & AppPaths.DossierWindowsXXX & Localizer.jc(137634453), True)
            End If


            If System.IO.File.Exists(AppFiles.ConfigToolsFile & ".bak") Then
                AppPaths.ReplaceFile(AppFiles.ConfigToolsFile, AppFiles.ConfigToolsFile & ".bak", Temp_File, Localizer.jc(137631812))
            End If

            'update
            Process.Start(AppPaths.DossierWindowsXXX & Localizer.jc(137627712))
            ' After a restore only RestoreButton switches to its close path; ApplyButton keeps
            ' whatever label it had.
            RestoreButton.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137640157), Launcher.FichierLang, Localizer.jc(137640104))


            'get the background img path from the sys dir
            Dim BackgroundResource As New ResourceBuilder(New ResourceId(Localizer.jc(137640372)), New ResourceId(5231UI), 0)
            ' From here the method repeats Load's reading steps against the restored files, so the
            ' preview, colour and percentage show what is now installed.
            BackgroundResource.LoadFromFile(AppFiles.ConfigToolsFile)

            Dim Temp_File_Name As String = Temp_File & Localizer.jc(137640378) & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
            System.IO.File.WriteAllBytes(Temp_File_Name, BackgroundResource.Data)

            AppFiles.BackgroundPicture = CType(Image.FromFile(Temp_File_Name), Bitmap)
            PreviewBox.Image = UniversalRedimBMP(AppFiles.BackgroundPicture, 400, 200)

            'create a temp name
            Dim Temp_Picname As String = Temp_File & Localizer.jc(137633793) & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
            System.IO.File.Copy(AppFiles.CustomizerFile, Temp_Picname)

            'get the Background color design 
            If System.IO.File.Exists(AppPaths.DossierWindowsXXX & Localizer.jc(137640342)) Then
                prevcolor = AppPaths.ReadHexBytes(Temp_Picname, 618288, AppPaths.ConvHexToInt("NOT"), 3)
            Else
                prevcolor = AppPaths.ReadHexBytes(Temp_Picname, 208488, AppPaths.ConvHexToInt("NOT"), 3)
            End If

            prev = prevcolor
            ColorSwatch.BackColor = AppPaths.ConvHexToColor(prevcolor)

            'get the cal width from down of the image
            If System.IO.File.Exists(AppPaths.DossierWindowsXXX & Localizer.jc(137640342)) Then
                prevcal = CInt(100 - CInt("&H" & AppPaths.ReadHexBytes(Temp_Picname, 618291, AppPaths.ConvHexToInt(Localizer.jc(137640043)), 1)) / &HFF * 100)
            Else
                prevcal = CInt(100 - CInt("&H" & AppPaths.ReadHexBytes(Temp_Picname, 208491, AppPaths.ConvHexToInt(Localizer.jc(137640043)), 1)) / &HFF * 100)
            End If
            prevntrack = prevcal
            BrightnessTrackBar.Value = CInt(prevcal / 1)
            GradientLabelSeven.Text = BrightnessTrackBar.Value.ToString & "%"

            'загружаем языки
            If (ExtraOptionCheckBox.Checked) Then
                ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) & "x" & CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height))
            Else
                ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", "1440x900")
            End If

            Me.Cursor = Cursors.Default
            Me.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Checking enables ThirdTrackBar and MoreSettingsButton and clears FirstCheckBox. Unchecking
    ''' disables both again and shrinks the form back to 795 by 542, undoing MoreSettingsButton's
    ''' widening to 1135.
    ''' </summary>
    Private Sub ExtraOptionCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraOptionCheckBox.CheckedChanged
        If (ExtraOptionCheckBox.Checked) Then
            ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) & "x" & CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height))
            ' When FirstCheckBox was checked, clearing it raises its CheckedChanged, which
            ' re-enables OptionsPanel.
            FirstCheckBox.Checked = False
            ThirdTrackBar.Enabled = True
            MoreSettingsButton.Enabled = True
        Else
            ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", "1440x900")
            ThirdTrackBar.Enabled = False
            Dim result12 As New System.Drawing.Size(795, 542)
            Me.Size = result12
            MoreSettingsButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only the label changes here; the value reaches the registry on the next Apply.
    ''' </summary>
    Private Sub ValueTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValueTrackBar.Scroll
        GradientLabelTwo.Text = CStr(ValueTrackBar.Value)
    End Sub

    Private Sub FirstCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstCheckBox.CheckedChanged
        If (FirstCheckBox.Checked) Then
            ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) & "x" & CStr(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height))
            ' Setting Checked raises ExtraOptionCheckBox_CheckedChanged only if the box was
            ' unchecked. That handler then sets FirstCheckBox.Checked back to False, which
            ' re-enters this handler and re-enables OptionsPanel. Both boxes therefore stay
            ' checked only when ExtraOptionCheckBox was already checked first.
            ExtraOptionCheckBox.Checked = True
            OptionsPanel.Enabled = False
        Else
            ImageDescription.Text = Launcher.LireMultiLang_Text(Localizer.jc(137629832), Localizer.jc(137630293), Launcher.FichierLang, Localizer.jc(137630255)).Replace("prod1", "1440x900")
            OptionsPanel.Enabled = True
        End If
    End Sub

    Private Sub FullScreenDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullScreenDescription.Click
    End Sub

    Private Sub ThirdTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdTrackBar.Scroll
        ' Only the label changes here. Apply adds this value to the base 226 of rDsk in the
        ' extra-option layout.
        GradientLabelSix.Text = CStr(ThirdTrackBar.Value)
    End Sub

    Private Sub MoreSettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreSettingsButton.Click
        ' Widens the form to show more controls; unchecking ExtraOptionCheckBox sets it back to
        ' 795.
        Dim result12 As New System.Drawing.Size(1135, 542)
        Me.Size = result12
    End Sub

    Private Sub OffsetTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffsetTrackBar.Scroll
        ' Only the label changes here. Apply adds this value to the 80-pixel left margin in the
        ' extra-option layout.
        GradientLabelTen.Text = CStr(OffsetTrackBar.Value)
    End Sub

 End Class
