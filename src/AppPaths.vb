Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' The host files the tools read and patch, taken from the Windows environment (windir,
''' ProgramFiles, CommonProgramFiles), and the file, process, colour and image helpers they share.
''' </summary>
Public Module AppPaths
    Public SourceDir As String = IO.Path.GetDirectoryName(GetType(AppPaths).Assembly.Location)
    Public DossierWindowsXXX As String = Environment.GetEnvironmentVariable("windir")
    Public DossierWDMetro As String = Environment.GetEnvironmentVariable("CommonProgramFiles")
    Public File_WDPC_Install As String = Environment.GetEnvironmentVariable("ProgramFiles") & "\WindowsDesignPublishing\CodenameJupiter\"
    Public File_WDPC_Default As String = File_WDPC_Install & "File_3rdParty\shell32.dll_"
    Public File_WDPC_TempCopy As String = String.Empty
    Public FichierTempPal As String = String.Empty
    Public FichierPalImg As String = String.Empty
    Public DossierRacine As String = Environment.GetEnvironmentVariable("ProgramFiles") & "\WindowsDestiny"
    Public DossierSauvegarde As String = DossierRacine & "\Sauvegarde"
    Public FichierCC3 As String = DossierRacine & "\WindowsDestiny.exe"
    Public FichierBack As String = DossierRacine & "\WDSBeta.exe"
    Public FichierMain As String = DossierRacine & "\WDSMain.exe"

    Private ReadOnly TempFolders As String() = {"\My_WDPL_Temp", "\Temp_Button_WDP_Custom", "\WDP_MetroResources_File", "\My_Wdp"}

    <DllImport("kernel32.dll", EntryPoint:="TerminateProcess")>
    Private Function Win32TerminateProcess(ByVal handle As IntPtr, ByVal exitCode As UInteger) As Boolean
    End Function

    ''' <summary>
    ''' The same file for GDI+ as for the managed file calls: GDI+ gets the path with the system's
    ''' own separator.
    ''' </summary>
    Public Function GdiPath(ByVal path As String) As String
        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>Empties the program's temp folders (the files starting with prefix) and recreates them.</summary>
    Public Sub ClearTemp(ByVal prefix As String)
        For Each folder As String In TempFolders
            Dim dir As String = My.Computer.FileSystem.SpecialDirectories.Temp & folder
            IO.Directory.CreateDirectory(dir)
            For Each f As String In IO.Directory.GetFiles(dir, prefix & "*")
                Try
                    IO.File.Delete(f)
                Catch
                End Try
            Next
        Next
    End Sub

    ''' <summary>Readies a progress bar, check box, track bar or list view for the black glass background.</summary>
    Public Sub PrepareForGlass(ByVal ctrl As Control)
        ctrl.BackColor = Color.Black
        ctrl.ForeColor = Color.White
    End Sub

    ''' <summary>Ends the process whose handle it gets, with that exit code.</summary>
    Public Sub TerminateProcess(ByVal handle As IntPtr, ByVal exitCode As UInteger)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Win32TerminateProcess(handle, exitCode)
            Return
        End If
        For Each p As Process In Process.GetProcesses()
            Try
                If p.Handle = handle Then p.Kill()
            Catch
            End Try
        Next
    End Sub

    ''' <summary>Puts a copy of source in place of target; the old target goes to tempDir, its name followed by suffix.</summary>
    Public Sub ReplaceFile(ByVal target As String, ByVal source As String, ByVal tempDir As String, ByVal suffix As String)
        IO.Directory.CreateDirectory(tempDir)
        If IO.File.Exists(target) Then IO.File.Copy(target, tempDir & "\" & target.Substring(target.LastIndexOfAny({"\"c, "/"c}) + 1) & suffix, True)
        IO.File.Copy(source, target, True)
    End Sub

    ''' <summary>Opens a web address in the default browser; Mono on Linux reaches it only through xdg-open by name.</summary>
    Public Sub OpenLink(ByVal url As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", url) Else Process.Start(url)
    End Sub

    Public Sub RunProcess(ByVal file As String, ByVal arguments As String, ByVal wait As Boolean)
        Dim p As Process = Process.Start(file, arguments)
        If wait AndAlso p IsNot Nothing Then p.WaitForExit()
    End Sub

    Public Sub FileDelete(ByVal folder As String, ByVal file As String, ByVal force As Boolean)
        If Not IO.Path.IsPathRooted(file) Then file = folder & "\" & file
        If force Then IO.File.SetAttributes(file, IO.FileAttributes.Normal)
        IO.File.Delete(file)
    End Sub

    ''' <summary>Reads count bytes at byte offset, as hex text; defaultValue when the file is shorter.</summary>
    Public Function ReadHexBytes(ByVal file As String, ByVal offset As Integer, ByVal defaultValue As Long, ByVal count As Integer) As String
        Dim data As Byte() = IO.File.ReadAllBytes(file)
        If offset + count > data.Length Then Return Hex(defaultValue).PadLeft(count * 2, "0"c)
        Return BitConverter.ToString(data, offset, count).Replace("-", String.Empty)
    End Function

    ''' <summary>Writes the last count bytes of newValue, high byte first, at byte offset (oldValue is what the callers read there before).</summary>
    Public Sub WriteBytes(ByVal file As String, ByVal offset As Integer, ByVal oldValue As Long, ByVal newValue As Long, ByVal count As Integer)
        Using s As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Write)
            s.Position = offset
            For i As Integer = count - 1 To 0 Step -1
                s.WriteByte(CByte((newValue >> (8 * i)) And &HFF))
            Next
        End Using
    End Sub

    Public Function ConvHexToInt(ByVal hexText As String) As Long
        Try
            Return Convert.ToInt64(hexText.Replace("#", String.Empty), 16)
        Catch
            Return 0
        End Try
    End Function

    Public Function ConvHexToColor(ByVal hexText As String) As Color
        Dim v As Long = ConvHexToInt(hexText)
        Return Color.FromArgb(CInt((v >> 16) And &HFF), CInt((v >> 8) And &HFF), CInt(v And &HFF))
    End Function

    Public Function ConvIntToHex(ByVal c As Color) As String
        Return c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
    End Function

    ''' <summary>A 32-bit ARGB copy of the picture at its own size.</summary>
    Public Function UniversalRedimBMP(ByVal img As Image) As Image
        Return UniversalRedimBMP(img, img.Width, img.Height)
    End Function

    ''' <summary>The picture resized to width x height.</summary>
    Public Function UniversalRedimBMP(ByVal img As Image, ByVal width As Integer, ByVal height As Integer) As Image
        Return UniversalRedimBMP(img, New Rectangle(0, 0, img.Width, img.Height), width, height)
    End Function

    ''' <summary>The part of the picture at (x, y) of size width x height; what lies outside it stays transparent.</summary>
    Public Function UniversalRedimBMP(ByVal img As Image, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As Image
        Return UniversalRedimBMP(img, New Rectangle(x, y, width, height), width, height)
    End Function

    Private Function UniversalRedimBMP(ByVal img As Image, ByVal part As Rectangle, ByVal width As Integer, ByVal height As Integer) As Image
        Dim bmp As New Bitmap(width, height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(img, New Rectangle(0, 0, width, height), part, GraphicsUnit.Pixel)
        End Using
        Return bmp
    End Function

    ''' <summary>Writes the picture in pngFile to bmpFile as a 32-bit bottom-up BMP of width x height, alpha kept.</summary>
    Public Sub UniversalRedimBMP(ByVal pngFile As String, ByVal bmpFile As String, ByVal width As Integer, ByVal height As Integer)
        Dim bmp As Bitmap
        Using src As Image = Image.FromFile(GdiPath(pngFile))
            bmp = CType(UniversalRedimBMP(src, width, height), Bitmap)
        End Using
        Dim pixels(width * height * 4 - 1) As Byte
        Dim bits As BitmapData = bmp.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        For row As Integer = 0 To height - 1
            Marshal.Copy(bits.Scan0 + (height - 1 - row) * bits.Stride, pixels, row * width * 4, width * 4)
        Next
        bmp.UnlockBits(bits)
        Using w As New IO.BinaryWriter(IO.File.Create(bmpFile))
            w.Write(New Byte() {66, 77}) : w.Write(54 + pixels.Length) : w.Write(0) : w.Write(54)
            w.Write(40) : w.Write(width) : w.Write(height) : w.Write(1S) : w.Write(32S) : w.Write(0) : w.Write(pixels.Length)
            w.Write(2835) : w.Write(2835) : w.Write(0) : w.Write(0) : w.Write(pixels)
        End Using
    End Sub

    ''' <summary>
    ''' Writes bitmap resource resourceId of exeFile to a .bmp file in tempFolder and returns its path.
    ''' The callers pass False as the last argument; nothing here depends on it.
    ''' </summary>
    Public Function UniversalHackFile(ByVal exeFile As String, ByVal resourceId As String, ByVal tempFolder As String, ByVal flag As Boolean) As String
        Dim res As New ResourceBuilder(New ResourceId(2UI), New ResourceId(CUInt(resourceId)), 0)
        res.LoadFromFile(exeFile)
        Dim dib As Byte() = res.Data
        Dim headerSize As Integer = BitConverter.ToInt32(dib, 0)
        Dim bitCount As Integer = BitConverter.ToInt16(dib, 14)
        Dim colours As Integer = BitConverter.ToInt32(dib, 32)
        If colours = 0 AndAlso bitCount <= 8 Then colours = 1 << bitCount
        Dim path As String = tempFolder & "\" & resourceId & "_" & Now.TimeOfDay.Ticks & ".bmp"
        IO.Directory.CreateDirectory(tempFolder)
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            w.Write(New Byte() {66, 77}) : w.Write(14 + dib.Length) : w.Write(0) : w.Write(14 + headerSize + colours * 4) : w.Write(dib)
        End Using
        Return path
    End Function

    ''' <summary>
    ''' A PNG copy of imageFile in tempFolder that GDI+ loads with its alpha kept: 32-bit BMP and
    ''' uncompressed TGA pixels are read here, other formats through GDI+.
    ''' </summary>
    Public Function UniversalHackFile(ByVal imageFile As String, ByVal tempFolder As String) As String
        Dim data As Byte() = IO.File.ReadAllBytes(imageFile)
        Dim img As Bitmap = Nothing
        If data(0) = 66 AndAlso data(1) = 77 AndAlso BitConverter.ToInt16(data, 28) = 32 Then
            img = ReadPixels(data, BitConverter.ToInt32(data, 10), BitConverter.ToInt32(data, 18), BitConverter.ToInt32(data, 22), True)
        ElseIf imageFile.ToLower().EndsWith(".tga") AndAlso data(2) = 2 Then
            img = ReadPixels(data, 18 + data(0), BitConverter.ToInt16(data, 12), BitConverter.ToInt16(data, 14), (data(17) And &H20) = 0, data(16) \ 8)
        Else
            img = New Bitmap(Image.FromFile(GdiPath(imageFile)))
        End If
        Dim path As String = tempFolder & "\" & "Hack" & Now.TimeOfDay.Ticks & ".png"
        IO.Directory.CreateDirectory(tempFolder)
        img.Save(GdiPath(path), ImageFormat.Png)
        Return path
    End Function

    Private Function ReadPixels(ByVal data As Byte(), ByVal start As Integer, ByVal width As Integer, ByVal height As Integer, ByVal bottomUp As Boolean, Optional ByVal bytesPerPixel As Integer = 4) As Bitmap
        Dim flip As Boolean = bottomUp AndAlso height > 0
        height = Math.Abs(height)
        Dim bmp As New Bitmap(width, height, PixelFormat.Format32bppArgb)
        For y As Integer = 0 To height - 1
            For x As Integer = 0 To width - 1
                Dim i As Integer = start + ((If(flip, height - 1 - y, y)) * width + x) * bytesPerPixel
                Dim a As Integer = If(bytesPerPixel = 4, data(i + 3), 255)
                bmp.SetPixel(x, y, Color.FromArgb(a, data(i + 2), data(i + 1), data(i)))
            Next
        Next
        Return bmp
    End Function
End Module
