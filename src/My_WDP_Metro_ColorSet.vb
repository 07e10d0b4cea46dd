' Shows the colours of a colour set in a ListView, lets the user change them, and writes them back
' into the file at FichierPalImg. On load, XML nodes give byte positions, and each position reads
' a colour from a copy of that file. Each colour becomes a row with a 24x24 swatch. Edits go into
' column 6 (current colour) and column 7 (alpha hex digits), while column 5 keeps the value last
' read or written. Apply ends each explorer process, writes every row into a fresh copy, swaps the
' copy in and restarts explorer; Restore puts back the backup taken on the first load or Apply.
' Save and Load exchange colours by theme title through the temp XML file named in XMLTemp.
Imports System.Xml

Public Class My_WDP_Metro_ColorSet

    Private We_acc As Boolean = False
    ''' <summary>
    ''' Used as a folder: the loader and the editors append a backslash and a file name to it. It is
    ''' built once from the system temp folder when the form is created.
    ''' </summary>
    Private WDMetroColorSet_Temp As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\WDP_MetroResources_File"
    ''' <summary>
    ''' Time-of-day digits make the name differ per instance; for example 14:05:32.1234567 becomes
    ''' 1405321234567. The loader writes the embedded data here only when no file with this name
    ''' exists yet.
    ''' </summary>
    Private WDMetroColorSet_XMLFile_Temp As String = WDMetroColorSet_Temp & "_" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & "_ColorSet.xml"
    ''' <summary>
    ''' Working file for Save and Load, keyed by theme title. The Load button gives it a new
    ''' time-stamped name, while each Save keeps adding to the current one.
    ''' </summary>
    Public XMLTemp As String = WDMetroColorSet_Temp & "_" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".xml"

    Private Sub My_WDP_Metro_ColorSet_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Temp files are removed when the form closes; Load and Apply call the same cleanup.
        AppPaths.ClearTemp(String.Empty)
    End Sub

    Private Sub My_WDP_Metro_ColorSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' When FichierTempPal exists, nothing is set here, so FichierPalImg must already name an
        ' existing file because the loader copies it.
        If IO.File.Exists(AppPaths.FichierTempPal) Then
        Else
            ' Both files must be in DossierWDMetro; if either is missing, the form shows the
            ' message and shuts down both itself and the Launcher.
            If IO.File.Exists(AppPaths.DossierWDMetro & "\WDMetro_ColorSet.xml") And IO.File.Exists(AppPaths.DossierWDMetro & "\WDMetro_ColorSet_19_07_1983_22_22_22_L092005.png") Then
                AppPaths.FichierTempPal = AppPaths.DossierWDMetro & "\WDMetro_ColorSet.xml"
                AppPaths.FichierPalImg = AppPaths.DossierWDMetro & "\WDMetro_ColorSet_19_07_1983_22_22_22_L092005.png"
            Else
                MsgBox("File PhotoMetro_XXXXXXXXXX.xml not found !" + vbNewLine + "Please Recopy file to ..\Program Files\Common Files\PhotoMetro_XXXXXXXXXX.xml || PhotoMetro_XXXXXXXXXX.xml not found !" + vbNewLine + "Veuillez recopier le bon fichier, à la racine de ..\Program Files\Common Files\PhotoMetro_XXXXXXXXXX.xml", MsgBoxStyle.OkOnly)

                Me.Close()
                ' The Launcher, left disabled by the click that opened this form, is closed as at
                ' the end of a load.
                My.Forms.Launcher.Enabled = True
                My.Forms.Launcher.Close()
                Exit Sub
            End If
        End If

        AppPaths.PrepareForGlass(TrackBar1)
        AppPaths.PrepareForGlass(ProgressBar1)

        If AeroGlass.HasGlass() Then
            ' Margins run from the window edge to one pixel inside Panel2. For example,
            ' Panel2.Left 10 gives a left margin of 11, and a client width of 600 with
            ' Panel2.Right 590 gives a right margin of 11.
            AeroGlass.EnableAero(Me.Handle, New AeroGlass.DwmMargins(Panel2.Left + 1, Panel2.Top + 1, Me.ClientRectangle.Width - Panel2.Right + 1, Me.ClientRectangle.Height - Panel2.Bottom + 1))
        End If

        ' Old temp files are cleared before the loader copies new ones into the temp folder.
        AppPaths.ClearTemp(String.Empty)
        AppPaths.PrepareForGlass(ListView1)
        ' The first call clears the list and reads the built-in set. The second runs only when
        ' DossierWDMetro holds the XML file, and it appends its rows without clearing.
        LoadMetroColorSet_Image(ListView1, ImageList1, String.Empty)
        If IO.File.Exists(AppPaths.DossierWDMetro & "\WDMetro_ColorSet.xml") Then
            LoadMetroColorSet_Image(ListView1, ImageList1, AppPaths.DossierWDMetro & "\WDMetro_ColorSet.xml")
        End If

        ' Needs at least one row, because Items(0) throws on an empty list. Selecting the first
        ' row fills the colour box and the slider through ItemSelectionChanged.
        ListView1.Items.Item(0).Selected = True
        ' The Launcher is closed only after the list is filled, because the loader writes its
        ' progress into the Launcher's label and bar.
        My.Forms.Launcher.Close()
        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Builds one row and one swatch per position node. Each row has eight columns: the title, the
    ''' node value, ControlPanel, BackgroundColor, StartBackgroundColor, the colour read from the
    ''' file (twice, in 5 and 6) and its last two hex digits in 7.
    ''' </summary>
    Private Sub LoadMetroColorSet_Image(ByVal ColorSet As ListView, ByVal MyImagerie As ImageList, ByVal BrowseXMLFile As String)
        '## Création des fichiers temp nécessaires > Création d'un fichier temp "DDMMYYYY_XXXX.xml"
        Dim WDMetroColorSet_XMLFile_Temp As String = WDMetroColorSet_Temp & "\PhotoMetroColorSet_" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & "_ColorSet.xml"
        ' The backup is made only when none exists, so it keeps the first contents seen; Restore
        ' copies it back.
        If IO.File.Exists(AppPaths.FichierPalImg + ".BAK_ColorSet_FMI") = False Then IO.File.Copy(AppPaths.FichierPalImg, AppPaths.FichierPalImg & ".BAK_ColorSet_FMI")
        ' Colours are read from this copy, never from FichierPalImg directly.
        IO.File.Copy(AppPaths.FichierPalImg, WDMetroColorSet_XMLFile_Temp)

        Dim doc_Wdmetro As New XmlDocument
        ' Only the built-in set clears the list; a given file adds rows after those already
        ' present.
        If BrowseXMLFile = String.Empty Then
            ColorSet.Items.Clear()
            If IO.File.Exists(Me.WDMetroColorSet_XMLFile_Temp) = False Then IO.File.WriteAllBytes(Me.WDMetroColorSet_XMLFile_Temp, EmbeddedData.GetAltBlobResource())
            doc_Wdmetro = New XmlDocument
            doc_Wdmetro.Load(Me.WDMetroColorSet_XMLFile_Temp)
        Else
            doc_Wdmetro = New XmlDocument
            doc_Wdmetro.Load(BrowseXMLFile)
        End If
        '## Récupération de tous les branches encodés dans le fichier XML temp, où sont stockés toutes les couleurs associées au Metro.
        Dim nav As System.Xml.XPath.XPathNavigator = doc_Wdmetro.CreateNavigator()
        Dim ZipFileName As String = "StartBackgroundColor"
        ' The element that carries the positions depends on whether that file is in
        ' DossierWindowsXXX: BackgroundColor if it is, StartBackgroundColor if not.
        If IO.File.Exists(AppPaths.DossierWindowsXXX + "\WDMetro_ColorSet.xml") Then ZipFileName = "BackgroundColor"
        Dim iter_author As System.Xml.XPath.XPathNodeIterator = nav.Select("/ThemeSet/Theme/" + ZipFileName)
        ' Counting continues from the Launcher bar's current value. The bar's Maximum must cover
        ' every node, because setting Value above it throws outside any Try.
        Dim FoundCount As Integer = My.Forms.Launcher.ProgressBar1.Value
        While iter_author.MoveNext()
            Try
                '## Itérations et génération d'un fichier PNG propre (32bit) + Ajout d'un noms distinct.
                Dim LiItems As New ListViewItem
                ' Each node's value is used three ways: as a 1-based position in the XPath here,
                ' as the integer position for ReadHexBytes, and in the image key. For example,
                ' value 3 selects the third such element under a Theme, and then its
                ' ColorSchemeTitle child.
                LiItems.Text = nav.SelectSingleNode("/ThemeSet/Theme/" + ZipFileName + "[position() = " & iter_author.Current.TypedValue & "]/ColorSchemeTitle").TypedValue.ToString
                LiItems.SubItems.Add(iter_author.Current.TypedValue)
                LiItems.SubItems.Add(nav.SelectSingleNode("/ThemeSet/Theme/" + ZipFileName + "[position() = " & iter_author.Current.TypedValue & "]/ControlPanel").TypedValue.ToString)
                LiItems.SubItems.Add(nav.SelectSingleNode("/ThemeSet/Theme/" + ZipFileName + "[position() = " & iter_author.Current.TypedValue & "]/BackgroundColor").TypedValue.ToString)
                Try
                    ' A missing StartBackgroundColor child makes SelectSingleNode return Nothing.
                    ' The exception that follows is caught and column 4 is left empty, so the
                    ' later columns keep their indexes.
                    LiItems.SubItems.Add(nav.SelectSingleNode("/ThemeSet/Theme/" + ZipFileName + "[position() = " & iter_author.Current.TypedValue & "]/StartBackgroundColor").TypedValue.ToString)
                Catch ex As Exception
                    LiItems.SubItems.Add(String.Empty)
                End Try
                ' The returned hex string is split later: all but its last two digits are the
                ' colour, and the last two are the alpha. Column 5 keeps this value as read so
                ' that Apply can pass it as the old one.
                Dim ColorX As String = AppPaths.ReadHexBytes(WDMetroColorSet_XMLFile_Temp, CInt(iter_author.Current.TypedValue), AppPaths.ConvHexToInt("#FFFFFF"), 4)
                LiItems.SubItems.Add(ColorX)
                LiItems.SubItems.Add(ColorX)
                LiItems.SubItems.Add(ColorX.Substring((ColorX.Length - 2), 2))
                Try
                    ' The swatch has two layers: a 24x24 black square, then a 22x22 square in the
                    ' row's colour drawn at (1,1), which leaves a one-pixel black frame.
                    Dim pngIcoImg As New Bitmap(24, 24, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                    pngIcoImg.SetResolution(96, 96)
                    Using g = System.Drawing.Graphics.FromImage(pngIcoImg)
                        g.Clear(Color.Black)
                        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                        Using f As Font = New Font("Tahoma", 12)
                            Using brush As Brush = New SolidBrush(Color.Transparent)
                                g.DrawString("####", f, brush, 1, 1)
                                GoTo exitImg_0
                            End Using
                        End Using
                    End Using
exitImg_0:
                    '## Dessiner les images à associer au(x) contrôles.
                    Dim pngIcoColorIMg As New Bitmap(22, 22, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                    Using g As Graphics = System.Drawing.Graphics.FromImage(pngIcoColorIMg)
                        g.Clear(AppPaths.ConvHexToColor(ColorX.Substring(0, (ColorX.Length - 2))))
                        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                        Using f As Font = New Font("Tahoma", 12)
                            Using brush As Brush = New SolidBrush(Color.Transparent)
                                g.DrawString("####", f, brush, 1, 1)
                                GoTo exitImg_1
                            End Using
                        End Using
                    End Using
exitImg_1:
                    ' The clone carries the black layer; the colour square is drawn onto it and
                    ' the result is saved as a PNG.
                    Dim OutputImgPng As Image = CType(pngIcoImg.Clone, Image)
                    Dim g2 As Graphics = System.Drawing.Graphics.FromImage(OutputImgPng)
                    g2.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                    g2.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                    g2.InterpolationMode = Drawing2D.InterpolationMode.High
                    g2.DrawImage(pngIcoColorIMg, New Rectangle(1, 1, 22, 22))
                    g2.Flush()
                    g2.Dispose()
                    ' The swatch is read from the file's bytes, so the file is not held open. The
                    ' name has the time of day in it.
                    Dim PathImgCOlor As String = CStr(WDMetroColorSet_Temp & "\" & "####" & iter_author.Current.TypedValue & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png")
                    OutputImgPng.Save(AppPaths.GdiPath(PathImgCOlor), System.Drawing.Imaging.ImageFormat.Png)
                    pngIcoImg.Dispose()
                    pngIcoColorIMg.Dispose()
                    OutputImgPng.Dispose()
                    ' The key uses the node value with the same prefix as the colour picker, so a
                    ' later colour change replaces this entry instead of adding another.
                    Dim ImagegName As String = CStr("####" & iter_author.Current.TypedValue)
                    Dim ImgClr As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(PathImgCOlor)))
                    ' Any earlier image under the same key is removed first, so the key maps only
                    ' to the new image.
                    If MyImagerie.Images.ContainsKey(ImagegName) Then
                        MyImagerie.Images.RemoveByKey(ImagegName)
                    End If
                    MyImagerie.Images.Add(ImagegName, ImgClr)
                    LiItems.ImageKey = ImagegName
                Catch ex As Exception
                End Try
                ' A drawing failure only loses the swatch, and the row is still added. A failure
                ' in the title, ControlPanel or BackgroundColor lookups skips the whole row.
                ColorSet.Items.Add(LiItems)
                ColorSet.LargeImageList = MyImagerie
                ColorSet.SmallImageList = MyImagerie

            Catch ex As Exception
            End Try
            ' Counted for every node, whether or not its row was added.
            FoundCount = FoundCount + 1
            My.Forms.Launcher.MyWDPMCS_Desc.Text = "ZensaNor_Tools - Pro Searching For ColorSet File on Your WindowsXXX Folder - " & FoundCount & " Items Found ..."
            My.Forms.Launcher.ProgressBar1.Value = FoundCount
            ' DoEvents lets the Launcher repaint its label and bar during the loop.
            Application.DoEvents()
        End While
        '## IDLE OBJECT - Fin des opérations
        iter_author = Nothing
        nav = Nothing
        doc_Wdmetro = Nothing

    End Sub

    ''' <summary>
    ''' Shows the selected row's column 6 colour and turns its alpha digits into a transparency
    ''' percentage on the slider.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        If e.IsSelected Then
            PictureBox2.BackColor = AppPaths.ConvHexToColor(e.Item.SubItems(6).Text.Substring(0, (e.Item.SubItems(6).Text.Length - 2)))
            ' Example: alpha 80 is 128, and 128/255*100 = 50.196, which \ 1 rounds to 50, so the
            ' slider shows 50. Alpha FF gives 0 and 00 gives 100. Column 6 needs at least eight
            ' characters for Substring(6, 2).
            TrackBar1.Value = ((100 - ((CInt("&H" & e.Item.SubItems(6).Text.Substring(6, 2)) / 255) * 100) \ 1))
            GLabel7.Text = TrackBar1.Value & "% Transparence"
        End If
    End Sub

    ''' <summary>
    ''' Gives every selected row the colour picked in the dialog, keeping each row's own alpha
    ''' digits.
    ''' </summary>
    Private Sub MyWDMCS_ColorPickerDesc_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

        Dim ColorMetro As Color = Color.Green
        For Each item As ListViewItem In ListView1.SelectedItems
            ColorMetro = AppPaths.ConvHexToColor(item.SubItems(6).Text.Substring(0, (item.SubItems(6).Text.Length - 2)))
            Exit For
        Next


        Dim dlg As New ColorDialog
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The form is disabled while swatches are rebuilt, because DoEvents runs inside the
            ' loop.
            Me.Enabled = False
            '## Procéder aux traitements de chaque entrée de titre pour son affichage + Traitement de son image associée et du traitement des données.
            For Each item As ListViewItem In ListView1.SelectedItems
                PictureBox2.BackColor = dlg.Color
                ' For example, 1E90FF80 keeps 80, so column 6 becomes the picked colour's hex from
                ' ConvIntToHex followed by 80.
                Dim OldAlphadValue As String = item.SubItems(6).Text.Substring(6, 2)
                item.SubItems(6).Text = AppPaths.ConvIntToHex(dlg.Color) & OldAlphadValue
                '## Création de l'image png .24x24 & Transparent
                Dim pngIcoImg As New Bitmap(24, 24, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                pngIcoImg.SetResolution(96, 96)
                Using g = System.Drawing.Graphics.FromImage(pngIcoImg)
                    g.Clear(Color.Black)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    Using f As Font = New Font("Tahoma", 12)
                        Using brush As Brush = New SolidBrush(Color.Transparent)
                            g.DrawString("####", f, brush, 1, 1)
                            GoTo exitImg_0
                        End Using
                    End Using
                End Using
exitImg_0:

                '## Création de l'image x PNG .22x22 & couleur choisie
                Dim pngIcoColorIMg As New Bitmap(22, 22, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                Using g As Graphics = System.Drawing.Graphics.FromImage(pngIcoColorIMg)
                    g.Clear(dlg.Color)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    Using f As Font = New Font("Tahoma", 12)
                        Using brush As Brush = New SolidBrush(Color.Transparent)
                            g.DrawString("####", f, brush, 1, 1)
                            GoTo exitImg_1
                        End Using
                    End Using
                End Using
exitImg_1:
                Dim OutputImgPng As Image = CType(pngIcoImg.Clone, Image)
                Dim g2 As Graphics = System.Drawing.Graphics.FromImage(OutputImgPng)
                g2.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                g2.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                g2.InterpolationMode = Drawing2D.InterpolationMode.High
                g2.DrawImage(pngIcoColorIMg, New Rectangle(1, 1, 22, 22))
                g2.Flush()
                g2.Dispose()
                ' The file name uses the entry's column 1 value plus the time of day, as during
                ' loading.
                Dim PathImgCOlor As String = WDMetroColorSet_Temp + "\" & item.SubItems(1).Text & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
                OutputImgPng.Save(AppPaths.GdiPath(PathImgCOlor), System.Drawing.Imaging.ImageFormat.Png)
                pngIcoImg.Dispose()
                pngIcoColorIMg.Dispose()
                OutputImgPng.Dispose()
                '## Récupération du nom de la ligne branche du titre en cours
                Dim ImagegName As String = "####" & item.SubItems(1).Text
                '## Instanciation de l'image .PNG > Save dans l'imagerie
                Dim ImgClr As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(PathImgCOlor)))
                If ImageList1.Images.ContainsKey(ImagegName) Then
                    ImageList1.Images.RemoveByKey(ImagegName)
                End If
                ImageList1.Images.Add(ImagegName, ImgClr)
                item.ImageKey = ImagegName
                System.Windows.Forms.Application.DoEvents()
            Next
            Me.Enabled = True
        End If
        ' The Apply button's text is refreshed from the language file even when the dialog is
        ' cancelled.
        MyWDMCS_Apply.Text = Launcher.LireMultiLang_Text("ZensaNor_Tools", "MyWDMCS_Apply", Launcher.FichierLang, "")
    End Sub

    ''' <summary>
    ''' Writes the slider's opacity into column 7 of each selected row; column 6 keeps its old alpha
    ''' digits until Apply joins the two.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        GLabel7.Text = TrackBar1.Value & "% Transparence"
        System.Windows.Forms.Application.DoEvents()
        For Each item As ListViewItem In ListView1.SelectedItems
            ' Example: 50% gives 0.5*255 = 127.5, which \ 1 rounds to 128, hex 80. 100% gives 0,
            ' written as the single digit 0, which Apply pads to 00. 0% gives ff in lower case.
            item.SubItems(7).Text = Convert.ToString(((1 - (TrackBar1.Value / 100)) * 255) \ 1, 16)

        Next
        MyWDMCS_Apply.Text = Launcher.LireMultiLang_Text("ZensaNor_Tools", "MyWDMCS_Apply", Launcher.FichierLang, "")
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Writes every row's colour into a fresh copy of FichierPalImg, swaps the copy in and starts
    ''' explorer again.
    ''' </summary>
    Private Sub MyWDMCS_Apply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyWDMCS_Apply.Click
        '## Traitement des entrées ListView1 > Traitement Triple > Affichage + génération d'image + traitement des données.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True

        System.Windows.Forms.Application.DoEvents()
        '#### KILL EXPLORER FOR AVOID MSG ERROR WHILE EDIT CONF FILE
        For Each p As Process In Process.GetProcessesByName("explorer")
            ' Each process is waited on until it has exited, with DoEvents keeping this form
            ' painting during the wait.
            AppPaths.TerminateProcess(p.Handle, 1UI)
            Do Until p.HasExited = True
                System.Windows.Forms.Application.DoEvents()
            Loop
            System.Windows.Forms.Application.DoEvents()
        Next
        '#### FIN KILL EXPLORER

        '## DO THE WORKS
        '## Création des fichiers temp nécessaires > Création d'un fichier temp "DDMMYYYY_XXXX.xml"
        Dim WDMetroColorSet_XMLFile_Temp As String = WDMetroColorSet_Temp & "\PhotoMetroColorSet_" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & "_ColorSet.xml"
        If IO.File.Exists(AppPaths.FichierPalImg + ".BAK_ColorSet_FMI") = False Then IO.File.Copy(AppPaths.FichierPalImg, AppPaths.FichierPalImg & ".BAK_ColorSet_FMI")
        ' All writes go to this copy; FichierPalImg itself is changed only by ReplaceFile below.
        IO.File.Copy(AppPaths.FichierPalImg, WDMetroColorSet_XMLFile_Temp)
        For Each item As ListViewItem In ListView1.Items
            ' One step per row, so the bar's Maximum must be at least the row count.
            ProgressBar1.Value += 1
            Dim Traitement_Rinitialisation As String = item.SubItems(6).Text.Substring(0, (item.SubItems(6).Text.Length - 2))
            ' A single hex digit from the slider is padded, for example 0 becomes 00, so that
            ' column 6 ends up with eight digits.
            If item.SubItems(7).Text.Length = 1 Then item.SubItems(7).Text = "0" & item.SubItems(7).Text
            item.SubItems(6).Text = Traitement_Rinitialisation & item.SubItems(7).Text
            ' Rows whose column 6 is not eight characters long are not written. The call takes the
            ' copy, the node value as position, the value read or last applied (column 5), the new
            ' value (column 6) and a length of 4.
            If item.SubItems(6).Text.Length = 8 Then AppPaths.WriteBytes(WDMetroColorSet_XMLFile_Temp, CInt(item.SubItems(1).Text), AppPaths.ConvHexToInt(item.SubItems(5).Text), AppPaths.ConvHexToInt(item.SubItems(6).Text), 4)
        Next
        ' PeChecksum.PatchFichier runs on the finished copy before ReplaceFile puts it in place of
        ' FichierPalImg.
        PeChecksum.PatchFichier(WDMetroColorSet_XMLFile_Temp)
        AppPaths.ReplaceFile(AppPaths.FichierPalImg, WDMetroColorSet_XMLFile_Temp, WDMetroColorSet_Temp, "PhotoMetroFix.xml")
        AppPaths.ClearTemp(String.Empty)
        ' Column 5 now matches what was passed as the new value, so the next Apply passes it as
        ' the old one.
        For Each item As ListViewItem In ListView1.Items
            item.SubItems(5).Text = item.SubItems(6).Text
        Next
        '## FIN > DO THE WORKS
        Process.Start(AppPaths.DossierWindowsXXX & "\explorer.exe")
        ProgressBar1.Value = 0
        ProgressBar1.Visible = False
        MyWDMCS_Apply.Text = Launcher.LireMultiLang_Text("ZensaNor_Tools", "WaitOrClickOK2", Launcher.FichierLang, "")
        MyWDMCS_Restore.Text = Launcher.LireMultiLang_Text("ZensaNor_Tools", "MyWDMCS_Restore", Launcher.FichierLang, "")
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub MyWDMCS_Share_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyWDMCS_Share.Click
        My.Forms.ZensaNorMetroColorSet_Share_Upload.Show()
    End Sub

    Private Sub MyWDMCS_Lien_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GLabel4.Click
        AppPaths.OpenLink("http://project-site.example")
    End Sub

    ''' <summary>
    ''' Stores one row's title and column 6 colour in XMLTemp, replacing any Theme that has the same
    ''' title.
    ''' </summary>
    Public Sub EcrireXML_Ico(ByVal Lvi As ListViewItem)
        '## Utilisation de la fonction pour la mise à jour des images > Fichier XML_Temp > Contient toutes les infos.
        '## Création du fichier "X:\PATH\XML.XML" s'il n'est pas trouvé.
        If IO.File.Exists(XMLTemp) = False Then
            ' A missing file starts as a ThemeSet holding one empty Theme; new Themes are inserted
            ' before the root's last child.
            Dim DataXmlAccueil As String = "<ThemeSet>" & System.Environment.NewLine
            DataXmlAccueil &= "  <Theme></Theme>" & System.Environment.NewLine
            DataXmlAccueil &= "</ThemeSet>" & System.Environment.NewLine
            IO.File.WriteAllText(XMLTemp, DataXmlAccueil)
        End If
        Dim doc As New XmlDocument()
        doc = New XmlDocument()
        doc.Load(XMLTemp)

        Dim navigator As XPath.XPathNavigator = doc.CreateNavigator()
        Dim WDPICO As XPath.XPathNodeIterator = navigator.Select("/ThemeSet/Theme/ColorSchemeTitle")
        Do While WDPICO.MoveNext()
            ' The titles are compared as plain text. UCase on both sides makes the match
            ' case-insensitive. The whole parent Theme of every match is removed.
            If UCase(WDPICO.Current.TypedValue) = UCase(Lvi.Text) Then
                WDPICO.Current.MoveToParent()
                WDPICO.Current.DeleteSelf()
            End If
        Loop
        System.Windows.Forms.Application.DoEvents()

        ' The new Theme carries only the title and the column 6 value; the other columns are not
        ' stored.
        Dim NXmlElm As XmlElement = doc.CreateElement("Theme")
        Dim NXmlElm_e_t As XmlElement = doc.CreateElement("ColorSchemeTitle")
        NXmlElm_e_t.InnerText = Lvi.Text
        NXmlElm.AppendChild(NXmlElm_e_t)

        Dim NXmlElm_em As XmlElement = doc.CreateElement("BackgroundColor")
        NXmlElm_em.InnerText = Lvi.SubItems(6).Text
        NXmlElm.AppendChild(NXmlElm_em)

        ' In a new file, LastChild is the empty Theme, because Load drops whitespace-only text by
        ' default; each new entry therefore goes in front of it.
        doc.DocumentElement.InsertBefore(NXmlElm, doc.DocumentElement.LastChild)
        doc.Save(XMLTemp)

        NXmlElm = Nothing
        NXmlElm_e_t = Nothing
        WDPICO = Nothing
        navigator = Nothing
        NXmlElm_em = Nothing
        doc = Nothing
    End Sub

    ''' <summary>
    ''' Looks up one row's title in XMLTemp, copies its BackgroundColor into column 6 and redraws
    ''' the swatch. Titles match case-sensitively here, unlike the UCase match in EcrireXML_Ico.
    ''' </summary>
    Public Sub LireXML_Ico(ByVal Lvi As ListViewItem)
        '## Utilisation de la fonction pour la mise à jour des images > Fichier XML_Temp > Contient toutes les infos.
        '## Création du fichier "X:\PATH\XML.XML" s'il n'est pas trouvé.
        If IO.File.Exists(XMLTemp) = False Then
            Dim DataXmlAccueil As String = "<ThemeSet>" & System.Environment.NewLine
            DataXmlAccueil &= "  <Theme></Theme>" & System.Environment.NewLine
            DataXmlAccueil &= "</ThemeSet>" & System.Environment.NewLine
            IO.File.WriteAllText(XMLTemp, DataXmlAccueil)
        End If
        Dim xdoc_IniFile_Tweaker = New XmlDocument()
        xdoc_IniFile_Tweaker = New XmlDocument()
        xdoc_IniFile_Tweaker.Load(XMLTemp)
        Dim navigator2 As XPath.XPathNavigator = xdoc_IniFile_Tweaker.CreateNavigator()

        ' The title goes into the XPath as concat() of single-quoted parts, with each apostrophe
        ' in double quotes. A row with no matching Theme in the file keeps its colour.
        Dim BackgroundNode As XPath.XPathNavigator = navigator2.SelectSingleNode("/ThemeSet/Theme[ColorSchemeTitle = concat('" & Lvi.Text.Replace("'", "', ""'"", '") & "', '')]/BackgroundColor")
        If BackgroundNode Is Nothing Then Exit Sub
        ' Only column 6 changes and column 7 keeps its alpha. Apply rebuilds column 6 from its
        ' leading digits plus column 7, so the alpha digits loaded here are replaced at Apply.
        Lvi.SubItems.Item(6).Text = BackgroundNode.TypedValue.ToString


        ' Same two-layer swatch as the loader, filled from the loaded colour.
        Dim pngIcoImg As New Bitmap(24, 24, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
        pngIcoImg.SetResolution(96, 96)
        Using g = System.Drawing.Graphics.FromImage(pngIcoImg)
            g.Clear(Color.Black)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Using f As Font = New Font("Tahoma", 12)
                Using brush As Brush = New SolidBrush(Color.Transparent)
                    g.DrawString("####", f, brush, 1, 1)
                    GoTo exitimg52_1_img_1
                End Using
            End Using
        End Using
exitimg52_1_img_1:
        Dim pngIcoColorIMg As New Bitmap(22, 22, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
        Using g As Graphics = System.Drawing.Graphics.FromImage(pngIcoColorIMg)
            g.Clear(AppPaths.ConvHexToColor(Lvi.SubItems(6).Text.Substring(0, (Lvi.SubItems(6).Text.Length - 2))))
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Using f As Font = New Font("Tahoma", 12)
                Using brush As Brush = New SolidBrush(Color.Transparent)
                    g.DrawString("####", f, brush, 1, 1)
                    GoTo exitimg52_1_img_2
                End Using
            End Using
        End Using
exitimg52_1_img_2:

        Dim OutputImgPng As Image = CType(pngIcoImg.Clone, Image)
        Dim g2 As Graphics = System.Drawing.Graphics.FromImage(OutputImgPng)
        g2.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g2.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g2.InterpolationMode = Drawing2D.InterpolationMode.High
        g2.DrawImage(pngIcoColorIMg, New Rectangle(1, 1, 22, 22))
        g2.Flush()
        g2.Dispose()
        Dim PathImgCOlor As String = WDMetroColorSet_Temp & "\" & Lvi.SubItems(1).Text & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".png"
        OutputImgPng.Save(AppPaths.GdiPath(PathImgCOlor), System.Drawing.Imaging.ImageFormat.Png)
        pngIcoImg.Dispose()
        pngIcoColorIMg.Dispose()
        OutputImgPng.Dispose()
        '## MaJ Image
        Dim ImgClr As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(PathImgCOlor)))
        ' The key here is column 1 alone, without the prefix that the loader and the colour picker
        ' add.
        If ImageList1.Images.ContainsKey(Lvi.SubItems(1).Text) Then ImageList1.Images.RemoveByKey(Lvi.SubItems(1).Text)
        ImageList1.Images.Add(Lvi.SubItems(1).Text, ImgClr)
        Lvi.ImageKey = Lvi.SubItems(1).Text
        Application.DoEvents()

        navigator2 = Nothing
        xdoc_IniFile_Tweaker = Nothing
    End Sub

    ''' <summary>
    ''' Imports a colour set: the chosen file is copied under a new XMLTemp name, and each row looks
    ''' up its title in that copy.
    ''' </summary>
    Private Sub MyWDMCS_Load_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyWDMCS_Load.Click
        ' A new time-stamped name is taken because File.Copy below does not overwrite an existing
        ' file.
        XMLTemp = WDMetroColorSet_Temp & "_" & Now.TimeOfDay.ToString.Replace(":", String.Empty).Replace(".", String.Empty) & ".xml"
        Dim ouvrirFichier As New OpenFileDialog
        ouvrirFichier.Filter = "Fichiers XML (*.xml)|*.xml"
        ouvrirFichier.Title = "Ouvrir un fichier ColorSet XML"
        ouvrirFichier.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If ouvrirFichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Enabled = False
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            IO.File.Copy(ouvrirFichier.FileName, XMLTemp)
            For Each item As ListViewItem In ListView1.Items
                LireXML_Ico(item)
                ' One step per row, so the bar's Maximum must cover the row count.
                ProgressBar1.Value += 1
                Application.DoEvents()
            Next
            Me.Enabled = True
            ProgressBar1.Visible = False
            MyWDMCS_Apply.Text = Launcher.LireMultiLang_Text("ZensaNor_Tools", "MyWDMCS_Apply", Launcher.FichierLang, "")
        End If
    End Sub


    ''' <summary>
    ''' Exports every row through EcrireXML_Ico and copies XMLTemp over the chosen file after each
    ''' one; the copy made after the last row holds them all.
    ''' </summary>
    Private Sub MyWDMCS_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyWDMCS_Save.Click
        Dim SauvegarderFichier As New SaveFileDialog
        SauvegarderFichier.Filter = "Fichiers XML (*.xml)|*.xml"
        SauvegarderFichier.Title = "Sauvegarder le fichier ColorSet XML"
        SauvegarderFichier.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If SauvegarderFichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Enabled = False
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            For Each item As ListViewItem In ListView1.Items
                EcrireXML_Ico(item)
                IO.File.Copy(XMLTemp, SauvegarderFichier.FileName, True)
                ProgressBar1.Value += 1
                Application.DoEvents()
            Next
            Me.Enabled = True
            ProgressBar1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the backup over FichierPalImg, runs the two helper programs if they exist, restarts
    ''' explorer and hands control back to the Launcher.
    ''' </summary>
    Private Sub MyWDMCS_Restore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyWDMCS_Restore.Click
        '## ReInitialiser ou desinstaller le programme
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        '#### KILL EXPLORER FOR AVOID MSG ERROR WHILE EDIT CONF FILE
        For Each p As Process In Process.GetProcessesByName("explorer")
            AppPaths.TerminateProcess(p.Handle, 1UI)
            Do Until p.HasExited = True
                System.Windows.Forms.Application.DoEvents()
            Loop
            System.Windows.Forms.Application.DoEvents()
        Next
        '#### FIN KILL EXPLORER

        If IO.File.Exists(AppPaths.FichierPalImg + ".BAK_ColorSet_FMI") Then
            '## Retablir et sauvegarder le fichier de base
            AppPaths.ReplaceFile(AppPaths.FichierPalImg, AppPaths.FichierPalImg + ".BAK_ColorSet_FMI", WDMetroColorSet_Temp, "PhotoMetroFix.xml")
        End If
        If IO.File.Exists(AppPaths.DossierWindowsXXX + "\PhotoMetroFix.Exe") Then
            AppPaths.RunProcess(AppPaths.DossierWindowsXXX + "\Tasklist_WDP.txt", "cmd.exe /c " + AppPaths.DossierWindowsXXX + "\PhotoMetroFix.Exe", True)
        End If
        If IO.File.Exists(AppPaths.DossierWindowsXXX + "\PhotoMetroColorSet.Exe") Then
            AppPaths.RunProcess(AppPaths.DossierWindowsXXX + "\Tasklist_WDP.txt", "cmd.exe /c " + AppPaths.DossierWindowsXXX + "\PhotoMetroColorSet.Exe", True)
        End If
        Process.Start(AppPaths.DossierWindowsXXX + "\explorer.exe")
        MyWDMCS_Restore.Text = Launcher.LireMultiLang_Text("ZensaNor_Tools", "WaitOrClickOK2", Launcher.FichierLang, "")
        Me.Enabled = True
        ' The form hides instead of closing, so its FormClosing cleanup does not run here; the
        ' Launcher is shown and its relaunch method is called.
        Me.Hide()
        My.Forms.Launcher.Show()
        My.Forms.Launcher.RelaunchZensaNorColorSet()
        ProgressBar1.Visible = False
    End Sub

End Class
