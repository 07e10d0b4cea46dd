Imports My_WDP_Tools

''' <summary>
''' Checks the colour-set upload against an FTP server that a shell script from the stubs folder
''' serves on local port 2171. The test creates the target folder and draws a 40×30 teal picture. It
''' then starts the server, waits until the port answers, fills the upload dialog opened from the
''' colour-set form, and reads the uploaded XML straight from the served folder. The server is
''' killed in Finally, even when an assert fails.
''' </summary>
Public Class ShareTests
    Public Sub New()
        Host.Ready()
    End Sub

    <Fact>
    Public Sub UploadSendsTheColourSetWithItsPictureToTheServer()
        Dim served As String = Path.Combine(Host.Root, "ftp")
        ' The upload's target folder must exist on the server before Apply is clicked.
        Dim folder As String = Path.Combine(served, "forumku/_Sharing_Area/LiVE_Databases/MetroColor_Pack_Share/_Pack")
        Directory.CreateDirectory(folder)
        Dim picture As String = Path.Combine(Host.Root, "share.png")
        Using bmp As New Bitmap(40, 30)
            Graphics.FromImage(bmp).Clear(Color.Teal)
            bmp.Save(picture, Imaging.ImageFormat.Png)
        End Using
        Dim server As Process = Process.Start(Path.Combine(Stubs(), "ftp-server.sh"), "2171 """ & served & """")
        Try
            WaitForPort(2171)
            ' This is set before the Launcher is reopened and Share is clicked, so the upload goes
            ' to the local server.
            Environment.SetEnvironmentVariable("WDP_SHARE_FTP", "ftp://127.0.0.1:2171")
            CloseForm(My_WDP_Tools.My.MyProject.Forms.Launcher)
            My_WDP_Tools.My.MyProject.Forms.Launcher.Show()
            Click(My_WDP_Tools.My.MyProject.Forms.Launcher.MCS)
            Click(My_WDP_Tools.My.MyProject.Forms.My_WDP_Metro_ColorSet.MyWDMCS_Share)
            Dim dialog As ZensaNorMetroColorSet_Share_Upload = My_WDP_Tools.My.MyProject.Forms.ZensaNorMetroColorSet_Share_Upload
            Assert.True(dialog.Visible)
            ' The slash and the percent sign each become an underscore in the uploaded file's
            ' name, so "Night/Sky%1" gives "Color_For_Night_Sky_1.xml", while the title keeps the
            ' raw text.
            dialog.NameTextBox.Text = "Night/Sky%1"
            dialog.KeyTextBox.Text = "An Artist"
            dialog.DescriptionTextBox.Text = "Dark blue tiles"
            AnswerFile(picture, Sub() Click(dialog.ImagePicture))
            Click(dialog.ApplyButton)

            Dim sent As Xml.Linq.XElement = Xml.Linq.XDocument.Load(Path.Combine(folder, "Color_For_Night_Sky_1.xml")).Root.Element("ColorSet")
            Assert.Equal("Night/Sky%1", sent.Element("Title").Value)
            Assert.Equal("An Artist", sent.Element("Artist").Value)
            Assert.Equal("Dark blue tiles", sent.Element("Desc").Value)
            ' The day is written unpadded, the month with two digits and the year in full,
            ' separated by slashes.
            Assert.Equal(Now.Day & "/" & Now.Month.ToString("00") & "/" & Now.Year, sent.Element("Date").Value)
            ' ColorData holds the picture as base64; its size and its centre pixel must match the
            ' drawn bitmap.
            Using img As New Bitmap(New MemoryStream(Convert.FromBase64String(sent.Element("ColorData").Value)))
                Assert.Equal(New Size(40, 30), img.Size)
                Assert.Equal(Color.Teal.ToArgb(), img.GetPixel(20, 15).ToArgb())
            End Using
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    ''' <summary>Waits up to ten seconds until the server takes a connection on the port.</summary>
    Private Sub WaitForPort(ByVal port As Integer)
        For i As Integer = 1 To 100
            Try
                ' A refused connection throws SocketException; after 100 tries at 100 ms apart the
                ' test fails.
                Using New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Assert.True(False, "nothing listens on port " & port)
    End Sub
End Class
