Imports My_WDP_Tools

''' <summary>
''' Tests of the colour-set form, driven the way a user reaches it: both forms are closed, the
''' Launcher is shown again and its MCS control is clicked, so My.Forms builds a fresh colour-set
''' form. Each list row is checked against the palette file, which is read straight from disk four
''' bytes at a time. The tests then edit, apply, save, load and restore, and look for the programs
''' the form runs in the host's log. All tests share one host folder, its palette file and that
''' file's .BAK_ColorSet_FMI backup, and they never run in parallel.
''' </summary>
Public Class ColorSetTests
    Public Sub New()
        ' Ready returns at once after its first call, so each test class can call it before
        ' touching the program's paths.
        Host.Ready()
    End Sub

    ''' <summary>Opens the Color Set from the Launcher's MCS panel, as a user does.</summary>
    Private Function Open() As My_WDP_Metro_ColorSet
        ' Both forms are closed first so that My.Forms hands out new instances and no selection or
        ' edit from an earlier test is carried over.
        CloseForm(My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet)
        CloseForm(My_WDP_Tools.My.MyProject.Forms.Launcher)
        My_WDP_Tools.My.MyProject.Forms.Launcher.Show()
        Click(My_WDP_Tools.My.MyProject.Forms.Launcher.MCS)
        Return My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet
    End Function

    ''' <summary>The four bytes of the palette file at offset, as hex text.</summary>
    Private Function Palette(ByVal offset As Integer) As String
        ' BitConverter gives "12-34-56-FF" for bytes 12 34 56 FF; removing the dashes leaves the
        ' eight upper-case hex digits "123456FF" that the list shows.
        Return BitConverter.ToString(File.ReadAllBytes(Unix(AppPaths.FichierPalImg)), offset, 4).Replace("-", "")
    End Function

    Private Sub Scroll(ByVal bar As TrackBar, ByVal value As Integer)
        bar.Value = value
        ' Setting Value raises only ValueChanged, so the protected OnScroll is invoked to raise
        ' Scroll as a user's drag would.
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub OpeningListsTheBuiltInAndTheHostColourSetsFromThePalette()
        CloseForm(My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet)
        CloseForm(My_WDP_Tools.My.MyProject.Forms.Launcher)
        Dim launcher As Launcher = My_WDP_Tools.My.MyProject.Forms.Launcher
        launcher.Show()
        ' Opening the form is expected to add 140 to the Launcher's progress bar and to report
        ' that total: a bar at 10 must end at 150 and read "150 Items Found".
        Dim counted As Integer = launcher.ProgressBar1.Value + 140
        Click(launcher.MCS)
        Dim form As My_WDP_Metro_ColorSet = My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet
        Dim rows As ListViewItem() = form.ListView1.Items.Cast(Of ListViewItem)().ToArray()
        Assert.Equal(16, rows.Length)
        Assert.Equal("Default Blue", rows(0).Text)
        Assert.Equal("Common Teal", rows(12).Text)
        For Each row As ListViewItem In rows
            ' Column 1 holds the row's offset in the palette file, column 6 the eight hex digits
            ' found there, and column 7 their last two (alpha): "123456FF" gives "FF".
            Assert.Equal(Palette(CInt(row.SubItems(1).Text)), row.SubItems(6).Text)
            Assert.Equal(row.SubItems(6).Text.Substring(6), row.SubItems(7).Text)
            Assert.True(form.ImageList1.Images.ContainsKey(row.ImageKey), "swatch " & row.ImageKey)
        Next
        Assert.True(rows(0).Selected, "first row selected")
        ' The preview shows the selected row's first six digits, which are the colour without its
        ' alpha.
        Assert.Equal(AppPaths.ConvHexToColor(rows(0).SubItems(6).Text.Substring(0, 6)), form.PictureBox2.BackColor)
        Assert.Contains(counted & " Items Found", launcher.MyWDPMCS_Desc.Text)
        Assert.Equal(counted, launcher.ProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub EditingAndApplyingWritesEachRowsColourAndAlphaAtItsOffset()
        Dim form As My_WDP_Metro_ColorSet = Open()
        Dim backup As String = Unix(AppPaths.FichierPalImg) & ".BAK_ColorSet_FMI"
        Dim first As Byte() = File.ReadAllBytes(backup)
        Dim row As ListViewItem = form.ListView1.Items(13)
        row.Selected = True
        ' The trackbar shows transparency in percent. Alpha "FF" (255) gives 100 - 100 = 0, and
        ' "80" (128) gives 100 - CInt(50.2) = 50.
        Assert.Equal(100 - CInt(CInt("&H" & row.SubItems(7).Text) / 255 * 100), form.TrackBar1.Value)
        AnswerColour(3, Sub() Click(form.PictureBox2))
        Dim colour As String = AppPaths.ConvIntToHex(form.PictureBox2.BackColor)
        ' A bar value of 20 must give alpha 255 × 80 / 100 = 204, which the row shows in lower
        ' case as "cc".
        Scroll(form.TrackBar1, 20)
        Assert.Equal("cc", row.SubItems(7).Text)
        ' Only the second row is selected when the bar moves to 100, so that move must not touch
        ' the first row.
        row.Selected = False
        form.ListView1.Items(14).Selected = True
        Scroll(form.TrackBar1, 100)
        Assert.Equal("0", form.ListView1.Items(14).SubItems(7).Text)

        Click(form.MyWDMCS_Apply)
        ' Palette returns upper case, so the chosen colour and "CC" must both be upper case here.
        Assert.Equal(colour & "CC", Palette(CInt(row.SubItems(1).Text)).ToUpper())
        Assert.Equal("00", Palette(CInt(form.ListView1.Items(14).SubItems(1).Text)).Substring(6))
        ' The backup already exists once the form is open, and Apply must leave it unchanged.
        Assert.Equal(first, File.ReadAllBytes(backup))
        Assert.Contains("explorer.exe", WaitForLog("explorer.exe"))
    End Sub

    <Fact>
    Public Sub SaveWritesAllRowsAndLoadPutsTheSavedColoursBack()
        Dim form As My_WDP_Metro_ColorSet = Open()
        ' The tick count in the name keeps runs in the shared folder from overwriting each other's
        ' files.
        Dim saved As String = Path.Combine(Host.Root, "colours" & Now.Ticks & ".xml")
        Dim before As String() = form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(6).Text).ToArray()
        AnswerFile(saved, Sub() Click(form.MyWDMCS_Save))
        Assert.Equal(16, Xml.Linq.XDocument.Load(saved).Descendants("ColorSchemeTitle").Count())

        ' Row 0 is selected on opening, so picking a colour changes that row. The next assert
        ' checks this before Load has to undo it.
        AnswerColour(5, Sub() Click(form.PictureBox2))
        Assert.NotEqual(before(0), form.ListView1.Items(0).SubItems(6).Text)
        AnswerFile(saved, Sub() Click(form.MyWDMCS_Load))
        Assert.Equal(before, form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(6).Text).ToArray())
    End Sub

    <Fact>
    Public Sub RestorePutsThePaletteBackAndReopensTheListFromIt()
        Dim form As My_WDP_Metro_ColorSet = Open()
        AnswerColour(7, Sub() Click(form.PictureBox2))
        Click(form.MyWDMCS_Apply)
        Click(form.MyWDMCS_Restore)
        Dim palette As String = Unix(AppPaths.FichierPalImg)
        ' Restore must copy the backup over the palette file that Apply changed.
        Assert.Equal(File.ReadAllBytes(palette & ".BAK_ColorSet_FMI"), File.ReadAllBytes(palette))
        Dim log As String = WaitForLog("PhotoMetroColorSet.Exe")
        Assert.Contains("PhotoMetroFix.Exe", log)
        Assert.Contains("PhotoMetroColorSet.Exe", log)
        Dim reopened As My_WDP_Metro_ColorSet = My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet
        Assert.NotSame(form, reopened)
        ' The first row of the new form must come from offset 16. Me is needed because the local
        ' variable palette hides the helper.
        Assert.Equal(Me.Palette(16), reopened.ListView1.Items(0).SubItems(6).Text)
    End Sub

    <Fact>
    Public Sub OpeningWithoutThePaletteFilesShowsTheMessageAndClosesTheForm()
        Dim png As String = Path.Combine(Host.Root, "CommonFiles", "WDMetro_ColorSet_19_07_1983_22_22_22_L092005.png")
        Dim tempPal As String = AppPaths.FichierTempPal, palImg As String = AppPaths.FichierPalImg
        CloseForm(My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet)
        CloseForm(My_WDP_Tools.My.MyProject.Forms.Launcher)
        File.Move(png, png & ".away")
        Try
            ' As on a first start: no palette has been taken yet.
            AppPaths.FichierTempPal = String.Empty
            AppPaths.FichierPalImg = String.Empty
            My_WDP_Tools.My.MyProject.Forms.Launcher.Show()
            ' The message must be shown without any exception reaching
            ' Application.ThreadException, and the form must end hidden.
            Assert.Empty(AnswerMessage(Sub() Click(My_WDP_Tools.My.MyProject.Forms.Launcher.MCS)))
            Assert.False(My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet.Visible)
        Finally
            ' The picture file and both paths are put back even when an assert fails, so later
            ' tests find the palette.
            File.Move(png & ".away", png)
            AppPaths.FichierTempPal = tempPal
            AppPaths.FichierPalImg = palImg
        End Try
    End Sub

    <Fact>
    Public Sub LoadTakesATitleWithAnApostropheAndKeepsARowThatTheFileLacks()
        Dim form As My_WDP_Metro_ColorSet = Open()
        Dim saved As String = Path.Combine(Host.Root, "titles" & Now.Ticks & ".xml")
        form.ListView1.Items(0).Text = "Tom's Blue"
        Dim ocean As String = form.ListView1.Items(1).SubItems(6).Text
        AnswerFile(saved, Sub() Click(form.MyWDMCS_Save))
        Dim doc As Xml.Linq.XDocument = Xml.Linq.XDocument.Load(saved)
        ' In the saved file, the renamed row's colour is changed and row 1's entry is removed.
        ' Load must then match the title with an apostrophe and keep row 1 as it was.
        doc.Descendants("ColorSchemeTitle").First(Function(t) t.Value = "Tom's Blue").Parent.Element("BackgroundColor").Value = "123456FF"
        doc.Descendants("ColorSchemeTitle").First(Function(t) t.Value = "Ocean").Parent.Remove()
        doc.Save(saved)

        AnswerFile(saved, Sub() Click(form.MyWDMCS_Load))
        ' The form must be enabled again once Load has finished.
        Assert.True(form.Enabled, "form enabled after Load")
        Assert.Equal("123456FF", form.ListView1.Items(0).SubItems(6).Text)
        Assert.Equal(ocean, form.ListView1.Items(1).SubItems(6).Text)
    End Sub

    <Fact>
    Public Sub TheWebsiteLinkHandsItsAddressToTheBrowser()
        Click(Open().GLabel4)
        ' The link's click hands the site's address to xdg-open, which the log records.
        Assert.Contains("xdg-open http://project-site.example", WaitForLog("project-site.example"))
    End Sub
End Class
