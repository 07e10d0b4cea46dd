Imports System.Net
Imports System.IO
Imports System.Xml
Public Class ZensaNorMetroColorSet_Share_Upload

    Dim wDirectory As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\ico.ico"
    ''' <summary>
    ''' Written verbatim into the ImageCode element of the colour set XML built by UploadColorSet.
    ''' </summary>
    Dim ImageCode As String = String.Empty
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ZensaNorMetroColorSetCusto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>A click on the picture or on its label picks the image that is uploaded with the colour set.</summary>
    Private Sub ImagePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImagePicture.Click, MyWDSMB_ColorBoxDesc.Click
        Dim FileBrowser As New OpenFileDialog()
        FileBrowser.Filter = "Images (*.png;*.bmp;*.jpg)|*.png;*.bmp;*.jpg"
        ' UploadColorSet reads ImagePicture.Image without a null check and re-encodes it as PNG,
        ' so an image must be loaded before the upload. Any of the three accepted formats is sent
        ' as PNG.
        If FileBrowser.ShowDialog() = System.Windows.Forms.DialogResult.OK Then ImagePicture.Image = Image.FromFile(FileBrowser.FileName)
    End Sub

    Private Sub UploadColorSet(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        ' The bar runs from 0 to 100 only until FtpFileUploader1 rescales its maximum to the file
        ' length. The bar is filled at the end only if the upload raised no exception.
        ProgressBar.Maximum = 100
        ProgressBar.Value = 0

        'XML PROCCESS
        If File.Exists(My.Forms.My_WDP_Metro_ColorSet.XMLTemp + "XML_CusMgr_for_WDP.xml") Then
            ' Removing the old temp file means the skeleton written next is the file's whole
            ' content before it is loaded for editing.
            File.Delete(My.Forms.My_WDP_Metro_ColorSet.XMLTemp + "XML_CusMgr_for_WDP.xml")
        End If

        Dim XMLWrite As New StreamWriter(My.Forms.My_WDP_Metro_ColorSet.XMLTemp + "XML_CusMgr_for_WDP.xml")

        '===CREATE XML
        XMLWrite.WriteLine("<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>")
        ' The skeleton has one root, PackageData, with a single TitleColor child. The insert
        ' further down places the new ColorSet in front of that last child.
        XMLWrite.WriteLine("<PackageData>")
        XMLWrite.WriteLine("<TitleColor></TitleColor>")
        XMLWrite.WriteLine("</PackageData>")
        ' The writer must be closed before the same path is loaded into the XmlDocument, so the
        ' text is flushed and the file is no longer held open.
        XMLWrite.Close()
        XMLWrite = Nothing
        '===END OF XML
        '===EDIT XML 
        Dim dateElement As XmlNode
        Dim xmlElement As XmlElement
        Dim xmlElement1 As XmlElement
        Dim xmlElement2 As XmlElement
        Dim xmlElement3 As XmlElement
        Dim xmlElement4 As XmlElement
        Dim xmlElement5 As XmlElement
        Dim descElement As XmlElement
        Dim Month As String
        Dim sheet As System.Xml.XmlDocument = New XmlDocument()
        ' With no resolver, loading the file resolves no external resources.
        sheet.XmlResolver = Nothing
        sheet.Load(My.Forms.My_WDP_Metro_ColorSet.XMLTemp + "XML_CusMgr_for_WDP.xml")

        ' ColorSet gathers the title (twice, as Title and DefaultName), the image code, the artist
        ' taken from KeyTextBox, the description, the date and the encoded picture.
        xmlElement = sheet.CreateElement("ColorSet")
        xmlElement2 = sheet.CreateElement("Title")
        xmlElement2.InnerText = NameTextBox.Text
        xmlElement.AppendChild(xmlElement2)
        xmlElement5 = sheet.CreateElement("DefaultName")
        xmlElement5.InnerText = NameTextBox.Text
        xmlElement.AppendChild(xmlElement5)
        xmlElement3 = sheet.CreateElement("ImageCode")
        xmlElement3.InnerText = ImageCode
        xmlElement.AppendChild(xmlElement3)
        xmlElement1 = sheet.CreateElement("Artist")
        xmlElement1.InnerText = KeyTextBox.Text
        xmlElement.AppendChild(xmlElement1)
        descElement = sheet.CreateElement("Desc")
        descElement.InnerText = DescriptionTextBox.Text
        xmlElement.AppendChild(descElement)
        dateElement = sheet.CreateElement("Date")
        ' Month holds the month number as a string, and the comparison converts it back to a
        ' number. March gives "3", which becomes "03". The day is not padded, so day 5 of month 3
        ' gives "5/03/" followed by the year.
        Month = Now.Month()
        If Month < 10 Then
            Month = "0" & Month
        End If
        dateElement.InnerText = Now.Day() & "/" & Month & "/" & Now.Year()
        xmlElement.AppendChild(dateElement)
        xmlElement4 = sheet.CreateElement("ColorData")
        '===ENCODE ICON START===
        Dim imageStream As New MemoryStream
        ' ColorData holds the picture as PNG bytes in base64, with a line break every 76
        ' characters because of InsertLineBreaks.
        ImagePicture.Image.Save(imageStream, System.Drawing.Imaging.ImageFormat.Png)
        xmlElement4.InnerText = Convert.ToBase64String(imageStream.ToArray(), System.Base64FormattingOptions.InsertLineBreaks)
        imageStream.Close()
        imageStream.Dispose()
        '===ENCODED IMAGE DONE===
        xmlElement.AppendChild(xmlElement4)
        ' The saved document is PackageData containing ColorSet, then the empty TitleColor.
        sheet.DocumentElement.InsertBefore(xmlElement, sheet.DocumentElement.LastChild)
        sheet.Save(My.Forms.My_WDP_Metro_ColorSet.XMLTemp + "XML_CusMgr_for_WDP.xml")

        sheet = Nothing
        xmlElement = Nothing
        xmlElement4 = Nothing
        xmlElement3 = Nothing
        '=== END OF XML ====
        'XML UPLOAD METHOD
        Try
            ' The server is the code's own unless the WDP_SHARE_FTP setting (environment) names another.
            FtpFileUploader1(My.Forms.My_WDP_Metro_ColorSet.XMLTemp + "XML_CusMgr_for_WDP.xml", If(Environment.GetEnvironmentVariable("WDP_SHARE_FTP"), "ftp://files.example:21") & "/forumku/_Sharing_Area/LiVE_Databases/MetroColor_Pack_Share/_Pack/Color_For_" & ToRemoteFileName(NameTextBox.Text) & ".xml", "uploader@files.example", "<FTP_PASSWORD>")
            ' Control returns here only after FtpFileUploader1 has finished, including its own
            ' pauses.
            Threading.Thread.Sleep(1000)
            Application.DoEvents()

        Catch ex As Exception
            ' FtpFileUploader1 rethrows its URI, web and IO errors after its own message box.
            ' Those errors, and any other, end up here and return before the bar is filled.
            MsgBox("Unknown error: " & ex.ToString)
            Exit Sub
        End Try
        ProgressBar.Value = ProgressBar.Maximum
    End Sub

    ''' <summary>
    ''' Each character that is invalid in a file name, plus % and # which have meaning inside a URL,
    ''' becomes an underscore. For example, "Blue#1/Dark" becomes "Blue_1_Dark". An empty title
    ''' gives "Color_For_.xml" remotely.
    ''' </summary>
    Private Shared Function ToRemoteFileName(ByVal title As String) As String
        Dim chars As Char() = title.ToCharArray()
        Dim invalid As Char() = Path.GetInvalidFileNameChars()
        For i As Integer = 0 To chars.Length - 1
            If Array.IndexOf(invalid, chars(i)) >= 0 OrElse chars(i) = "%"c OrElse chars(i) = "#"c Then
                chars(i) = "_"c
            End If
        Next
        Return New String(chars)
    End Function

    ''' <summary>
    ''' Opens an FTP upload request over TLS in passive binary mode and copies the local file across
    ''' in chunks. After each chunk it advances the progress bar and pumps UI messages, because
    ''' everything runs on the UI thread.
    ''' </summary>
    Private Sub FtpFileUploader1(ByVal sourceFilePath As String,
                            ByVal targetFtpUrl As String,
                            ByVal ftpUserName As String,
                            ByVal ftpPassword As String)
        'START THE UPLOAD PROCESS
        Threading.Thread.Sleep(2000)
        ' The counter starts at 1 and the maximum is the length plus 1, so the last value equals
        ' the maximum. A 3000-byte file has a maximum of 3001, and the value goes 1, 2050, 3001.
        Dim uploadedBytes As Integer = 1
        Dim uploadSourceStream As FileStream = Nothing
        Dim uploadTargetStream As Stream = Nothing
        Dim uploadResponse As FtpWebResponse = Nothing
        Try
            'CREATE TARGET REQUEST
            Dim uploadtargetRequest As FtpWebRequest = CType(WebRequest.Create(targetFtpUrl), FtpWebRequest)
            Dim uploadtargetCredential As New NetworkCredential(ftpUserName, ftpPassword)
            With uploadtargetRequest
                .Credentials = uploadtargetCredential
                .Method = System.Net.WebRequestMethods.Ftp.UploadFile
                .EnableSsl = True
                ' KeepAlive off closes the control connection once this one transfer ends. The
                ' 30-second timeout bounds the wait for the connection.
                .KeepAlive = False
                .Proxy = Nothing
                .UseBinary = True
                .UsePassive = True
                .Timeout = 30000
            End With

            'CREATE INPUT/OUTPUT STREAM
            uploadTargetStream = uploadtargetRequest.GetRequestStream
            uploadSourceStream = File.Open(sourceFilePath, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' CInt throws an overflow exception for files longer than Integer.MaxValue bytes. No
            ' handler here catches that type, so it passes straight to UploadColorSet.
            Dim fileLength As Integer = CInt(uploadSourceStream.Length)
            Me.ProgressBar.Maximum = (fileLength + 1) \ 1
            Me.ProgressBar.Value = uploadedBytes \ 1
            Application.DoEvents()
            ' A VB array bound is the last index, so this buffer holds 2049 bytes.
            Dim buffer(2048) As Byte
            Dim nowRead As Integer
            Dim CurrentDownload As String(), CurrentMB As String(), TotalDownload As String(), TotalMB As String()
            Do
                nowRead = uploadSourceStream.Read(buffer, 0, buffer.Length)
                ' A read of zero bytes marks the end of the file. It gets one final progress
                ' update and leaves the loop.
                If nowRead = 0 Then
                    uploadedBytes += nowRead
                    CurrentMB = (uploadedBytes / 1024 / 1024).ToString().Split(","c)
                    TotalMB = (fileLength / 1024 / 1024).ToString().Split(","c)
                    Me.ProgressBar.Value = uploadedBytes \ 1
                    Application.DoEvents()
                    Exit Do
                End If
                ' Only nowRead bytes are written, because the last read usually fills the buffer
                ' only partly.
                uploadTargetStream.Write(buffer, 0, nowRead)
                uploadedBytes += nowRead
                CurrentDownload = (uploadedBytes / 1024 / 1024).ToString().Split(","c)
                TotalDownload = (fileLength / 1024 / 1024).ToString().Split(","c)
                Me.ProgressBar.Value = uploadedBytes \ 1
                Application.DoEvents()
            Loop
            ' Closing the request stream completes the transfer on the server. Finally closes the
            ' stream again, which a Stream tolerates.
            uploadTargetStream.Close()

        Catch ex As UriFormatException
            MsgBox(ex.Source.ToString() & vbCrLf & "Error: " & ex.Message & vbCrLf & ex.Source, MsgBoxStyle.OkCancel)
            ' Rethrowing lets UploadColorSet's handler end the upload without filling the progress
            ' bar.
            Throw ex
        Catch ex As WebException
            MsgBox(ex.Source.ToString() + vbCrLf + "Error: " + ex.Message, MsgBoxStyle.OkCancel)
            Throw ex
        Catch ex As IOException
            MsgBox(ex.Source.ToString() + vbCrLf + "Error: " + ex.Message, MsgBoxStyle.OkCancel)
            Throw ex
        Finally
            If uploadResponse IsNot Nothing Then
                uploadResponse.Close()
            End If
            If uploadSourceStream IsNot Nothing Then
                uploadSourceStream.Close()
            End If
            If uploadTargetStream IsNot Nothing Then
                uploadTargetStream.Close()
            End If
        End Try
        'UPLOADED FILE IS NOT COMPLETE, TO AVOID CORRUPT FILE, WAIT 2 SEC or MORE 
        Threading.Thread.Sleep(2000)
        ' The form gets to repaint after the blocking sleeps before control returns to
        ' UploadColorSet.
        Application.DoEvents()
    End Sub

End Class
