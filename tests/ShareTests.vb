Imports My_WDP_Tools

Public Class ShareTests
    Public Sub New()
        Host.Ready()
    End Sub

    <Fact>
    Public Sub UploadSendsTheColourSetWithItsPictureToTheServer()
        Dim served As String = Path.Combine(Host.Root, "ftp")
        Dim folder As String = Path.Combine(served, "forumku/_Sharing_Area/LiVE_Databases/MetroColor_Pack_Share/_Pack")
        Directory.CreateDirectory(folder)
        Dim picture As String = Path.Combine(Host.Root, "share.png")
        Using bmp As New Bitmap(40, 30)
            Graphics.FromImage(bmp).Clear(Color.Teal)
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Dim server As Process = Process.Start(Path.Combine(Stubs(), "ftp-server.sh"), "2171 """ & served & """")
        Try
            Threading.Thread.Sleep(1500)
            Environment.SetEnvironmentVariable("WDP_SHARE_FTP", "ftp://127.0.0.1:2171")
            My_WDP_Tools.My.MyProject.Forms.Launcher.Show()
            Click(My_WDP_Tools.My.MyProject.Forms.Launcher.MCS)
            Click(My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet.MyWDMCS_Share)
            Dim dialog As ZensaNorMetroColorSet_Share_Upload = My_WDP_Tools.My.MyProject.Forms.ZensaNorMetroColorSet_Share_Upload
            Assert.True(dialog.Visible)
            dialog.NameTextBox.Text = "Night/Sky%1"
            dialog.KeyTextBox.Text = "An Artist"
            dialog.DescriptionTextBox.Text = "Dark blue tiles"
            AnswerFile(picture)
            Click(dialog.ImagePicture)
            Click(dialog.ApplyButton)

            Dim sent As Xml.Linq.XElement = Xml.Linq.XDocument.Load(Path.Combine(folder, "Color_For_Night_Sky_1.xml")).Root.Element("ColorSet")
            Assert.Equal("Night/Sky%1", sent.Element("Title").Value)
            Assert.Equal("An Artist", sent.Element("Artist").Value)
            Assert.Equal("Dark blue tiles", sent.Element("Desc").Value)
            Assert.Equal(Now.Day & "/" & Now.Month.ToString("00") & "/" & Now.Year, sent.Element("Date").Value)
            Using img As New Bitmap(New MemoryStream(Convert.FromBase64String(sent.Element("ColorData").Value)))
                Assert.Equal(New Size(40, 30), img.Size)
                Assert.Equal(Color.Teal.ToArgb(), img.GetPixel(20, 15).ToArgb())
            End Using
        Finally
            Process.Start("pkill", "-f ""pyftpdlib -i 127.0.0.1 -p 2171""").WaitForExit()
        End Try
    End Sub
End Class
