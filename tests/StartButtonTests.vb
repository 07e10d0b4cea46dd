Imports My_WDP_Tools

Public Class StartButtonTests
    Private Const Frames As String = "FF0000FF 00FF00FF 0000FFFF"
    ''' <summary>
    ''' Holds the generated test pictures under Host.Root; the constructor fills the folder only
    ''' when it does not exist yet, so an existing folder is reused as is.
    ''' </summary>
    Private ReadOnly Pictures As String = Path.Combine(Host.Root, "pictures")

    ''' <summary>The pictures a user picks: a 106x318 strip of red, green and blue frames as .bmp, .jpg and .tga (32-bit, uncompressed, bottom-up), and a 66x66 magenta .bmp.</summary>
    Public Sub New()
        ' Host.Ready runs before any test touches the folder or the forms.
        Host.Ready()
        If Directory.Exists(Pictures) Then Return
        Directory.CreateDirectory(Pictures)
        ' The strip is three stacked 106x106 squares (red at y 0 to 105, green at 106 to 211, blue
        ' at 212 to 317), so a pixel at y 53, 159 or 265 sits in the middle of one frame.
        Using strip As New Bitmap(106, 318), frame As New Bitmap(66, 66), g As Graphics = Graphics.FromImage(strip)
            g.FillRectangle(Brushes.Red, 0, 0, 106, 106)
            g.FillRectangle(Brushes.Lime, 0, 106, 106, 106)
            g.FillRectangle(Brushes.Blue, 0, 212, 106, 106)
            strip.Save(Path.Combine(Pictures, "strip.bmp"), Imaging.ImageFormat.Bmp)
            strip.Save(Path.Combine(Pictures, "strip.jpg"), Imaging.ImageFormat.Jpeg)
            ' The TGA bytes are written by hand: this fixed header, then the pixel data appended
            ' by the loop below.
            Dim tga As New List(Of Byte)({0, 0, 2, 0, 0, 0, 0, 0, 0, 0, 0, 0, 106, 0, 62, 1, 32, 8})
            ' Rows go from y 317 down to 0, so the bottom row of the strip is written first.
            For y As Integer = 317 To 0 Step -1
                ' Every row of the strip is one flat colour, so column 0 stands for all 106 pixels
                ' of the row.
                Dim c As Color = strip.GetPixel(0, y)
                For x As Integer = 1 To 106
                    ' Each pixel is stored as blue, green, red, alpha, four bytes per pixel.
                    tga.AddRange({c.B, c.G, c.R, c.A})
                Next
            Next
            File.WriteAllBytes(Path.Combine(Pictures, "strip.tga"), tga.ToArray())
            Graphics.FromImage(frame).Clear(Color.Magenta)
            frame.Save(Path.Combine(Pictures, "single.bmp"), Imaging.ImageFormat.Bmp)
        End Using
    End Sub

    Private Function Open() As My_WDP_Start_Button
        ' Each test gets the form through the default-instance property only after CloseForm has
        ' run on it, so no state carries over from an earlier test.
        CloseForm(My_WDP_Tools.My.MyProject.Forms.My_WDP_Start_Button)
        Dim form As My_WDP_Start_Button = My_WDP_Tools.My.MyProject.Forms.My_WDP_Start_Button
        form.Show()
        Return form
    End Function

    ''' <summary>The pixel as RRGGBBAA, each channel rounded to a multiple of 16 (a JPEG is near, not exact).</summary>
    Private Function Pixel(ByVal img As Image, ByVal x As Integer, ByVal y As Integer) As String
        ' The cast throws if the picture box holds an Image that is not a Bitmap.
        Dim c As Color = CType(img, Bitmap).GetPixel(x, y)
        Return Near({c.R, c.G, c.B, c.A})
    End Function

    Private Function Near(ByVal channels As IEnumerable(Of Byte)) As String
        ' Each channel is rounded to the nearest multiple of 16 and capped at 255, for example 7
        ' becomes 00, 8 becomes 10 and 250 becomes 256, which is capped to FF.
        Return String.Concat(channels.Select(Function(v) Math.Min(255, ((CInt(v) + 8) \ 16) * 16).ToString("X2")))
    End Function

    ''' <summary>The three frame colours of bitmap 6808 in the file, as tests/peread.py reads them.</summary>
    Private Function Frames6808(ByVal exe As String) As String()
        ' The matching line reads "bitmap 6808 width height" and then one RRGGBBAA token per
        ' frame, so Skip(4) leaves only the frame tokens; each token is split into four bytes and
        ' rounded like Pixel. First throws if the file has no such line.
        Return PeRead(exe).Split(CChar(vbLf)).First(Function(l) l.StartsWith("bitmap 6808 ")).Split(" "c).Skip(4).Select(Function(h) Near(Enumerable.Range(0, 4).Select(Function(i) Convert.ToByte(h.Substring(2 * i, 2), 16)))).ToArray()
    End Function

    Private Sub Pick(ByVal box As PictureBox, ByVal file As String)
        ' AnswerFile supplies the path for the file dialog that clicking the picture box opens.
        AnswerFile(Path.Combine(Pictures, file), Sub() Click(box))
    End Sub

    <Fact>
    Public Sub OpeningShowsTheCurrentButtonAndStepsThroughItsFrames()
        Dim form As My_WDP_Start_Button = Open()
        ' The expected colours come from the program file itself, not from a fixed list.
        Dim current As String() = Frames6808(Unix(AppPaths.FichierCC3))
        Assert.Equal(current(0), Pixel(form.LogoPictureBox.Image, 53, 53))
        Dim seen As New HashSet(Of String)
        ' Forty rounds of 50 ms, about two seconds, with DoEvents so the form can keep moving the
        ' preview while the test waits.
        For i As Integer = 1 To 40
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            seen.Add(Pixel(form.PreviewPictureBox.Image, 53, 53))
        Next
        ' The colours are compared as sorted sets, so the order in which frames were seen does not
        ' matter, but every frame must appear and nothing else.
        Assert.Equal(current.OrderBy(Function(c) c), seen.OrderBy(Function(c) c))
    End Sub

    <Fact>
    Public Sub PickingAStripOrASinglePictureFillsTheLargePicture()
        Dim form As My_WDP_Start_Button = Open()
        For Each strip As String In {"strip.bmp", "strip.jpg", "strip.tga"}
            ' Disabling Apply first means the later assertion proves the pick itself switched it
            ' back on.
            form.ApplyButton.Enabled = False
            Pick(form.LogoPictureBox, strip)
            Assert.Equal({"FF0000FF", "00FF00FF", "0000FFFF"}, {Pixel(form.LogoPictureBox.Image, 53, 53), Pixel(form.LogoPictureBox.Image, 53, 159), Pixel(form.LogoPictureBox.Image, 53, 265)})
            Assert.True(form.ApplyButton.Enabled)
        Next
        Pick(form.PreviewPictureBox, "single.bmp")
        ' The magenta single picture repeats in all three frames, while (5,5) near the corner
        ' reads as fully transparent.
        Assert.Equal({"FF00FFFF", "FF00FFFF", "FF00FFFF", "00000000"}, {Pixel(form.LogoPictureBox.Image, 53, 53), Pixel(form.LogoPictureBox.Image, 53, 159), Pixel(form.LogoPictureBox.Image, 53, 265), Pixel(form.LogoPictureBox.Image, 5, 5)})
    End Sub

    <Fact>
    Public Sub ApplyWritesThePictureAtEachSizeIntoTheProductFilesAndKeepsTheFirstBackups()
        Dim form As My_WDP_Start_Button = Open()
        Dim files As String() = {Unix(AppPaths.FichierCC3), Unix(AppPaths.FichierMain), Unix(AppPaths.FichierBack)}
        ' An existing .bak, left by an earlier run, already holds the first original, so it is
        ' what the backups must still match.
        Dim before As Byte()() = files.Select(Function(f) If(File.Exists(f & ".bak"), File.ReadAllBytes(f & ".bak"), File.ReadAllBytes(f))).ToArray()
        form.ExtraFilesCheckBox.Checked = True
        ' Applying twice checks that the second Apply leaves the first backups untouched.
        For Each pass As Integer In {1, 2}
            Pick(form.LogoPictureBox, "strip.bmp")
            Click(form.ApplyButton)
        Next
        For Each exe As String In files.Take(2)
            Dim res As String = PeRead(exe)
            ' Each entry is resource id, width and height; every height is three times its width
            ' (54 gives 162) because the three frames are stacked.
            For Each size As String In {"6801 54 162", "6802 66 198", "6803 81 243", "6804 106 318", "6805 54 162", "6806 66 198", "6807 81 243", "6808 106 318", "6809 54 162", "6810 66 198", "6811 81 243", "6812 106 318"}
                Assert.Contains("bitmap " & size & " " & Frames & vbLf, res)
            Next
            Assert.Contains("checksum ok", res)
        Next
        Dim beta As String = PeRead(files(2))
        For Each size As String In {"7214 28 28", "7254 28 28", "7219 38 38", "7259 38 38", "7224 44 44", "7264 44 44", "7229 61 62", "7269 61 62", "7235 79 79", "7275 79 79", "7240 49 49", "7280 49 49"}
            ' The third file gets single PNG images in the colour of the first frame only.
            Assert.Contains("png " & size & " FF0000FF" & vbLf, beta)
        Next
        Assert.Contains("checksum ok", beta)
        For i As Integer = 0 To 2
            Assert.Equal(before(i), File.ReadAllBytes(files(i) & ".bak"))
        Next
        Assert.Contains("WDSMain.exe", WaitForLog("WDSMain.exe"))
    End Sub

    <Fact>
    Public Sub OpeningWithoutTheProgramFileOrItsSavedCopiesClosesTheFormWithoutFailing()
        Dim cc3 As String = Unix(AppPaths.FichierCC3)
        ' The program file is moved aside so the form opens without it; Finally moves it back even
        ' when an assertion fails, so later tests still find it.
        File.Move(cc3, cc3 & ".away")
        Try
            Dim form As My_WDP_Start_Button = Nothing
            ' AnswerMessage must return nothing here, and the form ends up hidden instead of
            ' throwing.
            Assert.Empty(AnswerMessage(Sub() form = Open()))
            Assert.False(form.Visible)
        Finally
            File.Move(cc3 & ".away", cc3)
        End Try
    End Sub

    <Fact>
    Public Sub ApplyClosesTheRunningProgramBeforeItPatches()
        Dim program As String = Path.Combine(Host.Root, "WDSB.exe")
        ' /bin/sleep is copied under the program's name, so a running process with that name
        ' exists for the form to find.
        If Not File.Exists(program) Then File.Copy("/bin/sleep", program)
        ' The argument 30 keeps it alive for 30 seconds, far longer than the test should take.
        Dim running As Process = Process.Start(New ProcessStartInfo(program, "30") With {.UseShellExecute = False})
        Try
            Dim form As My_WDP_Start_Button = Open()
            Pick(form.LogoPictureBox, "strip.bmp")
            Click(form.ApplyButton)
            Assert.True(running.HasExited)
        Finally
            ' Kill only runs if Apply left the process alive, so a failed test leaves nothing
            ' running.
            If Not running.HasExited Then running.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub RestorePutsTheProductFilesBackAndDeletesTheOtherBackups()
        Dim form As My_WDP_Start_Button = Open()
        Dim others As String() = {Unix(AppPaths.FichierBack), Unix(AppPaths.FichierMain)}
        Dim before As Byte()() = others.Select(Function(f) If(File.Exists(f & ".bak"), File.ReadAllBytes(f & ".bak"), File.ReadAllBytes(f))).ToArray()
        form.ExtraFilesCheckBox.Checked = True
        Pick(form.LogoPictureBox, "strip.bmp")
        Click(form.ApplyButton)
        Click(form.RestoreButton)
        Dim cc3 As String = Unix(AppPaths.FichierCC3)
        Assert.Equal(File.ReadAllBytes(cc3 & ".bak"), File.ReadAllBytes(cc3))
        ' Restore deletes the backups of the two extra files instead of keeping them.
        Assert.False(File.Exists(Unix(AppPaths.FichierBack) & ".bak"))
        Assert.False(File.Exists(Unix(AppPaths.FichierMain) & ".bak"))
        Assert.Equal(before(0), File.ReadAllBytes(others(0)))
        Assert.Equal(before(1), File.ReadAllBytes(others(1)))
        ' After Restore, the large picture shows the first frame read from the restored file.
        Assert.Equal(Frames6808(cc3)(0), Pixel(form.LogoPictureBox.Image, 53, 53))
    End Sub

    <Fact>
    Public Sub TheWebsiteLinkHandsItsAddressToTheBrowser()
        Click(Open().WebsiteLink)
        ' The browser call shows up in the log that WaitForLog polls, as an xdg-open command with
        ' the site's address.
        Assert.Contains("xdg-open http://www.themes.example/wdc-theme-installation/comment-les-creer/", WaitForLog("comment-les-creer"))
    End Sub
End Class
