''' <summary>
''' Makes a patched copy of a PE system file acceptable as a system file again by recomputing the
''' CheckSum field of its optional header (changing resources leaves the old checksum wrong).
''' </summary>
Public Class PeChecksum
    ''' <summary>
    ''' Writes the standard PE checksum: the file summed as little-endian 16-bit words (an odd last
    ''' byte padded with zero) with the CheckSum field taken as zero, carries folded back into 16
    ''' bits, plus the file length. A file that is not a PE is left untouched.
    ''' </summary>
    Public Shared Sub PatchFichier(ByVal file As String)
        Dim b = IO.File.ReadAllBytes(file)
        If b.Length < 64 OrElse b(0) <> &H4D OrElse b(1) <> &H5A Then Return
        Dim pe = BitConverter.ToInt32(b, &H3C)
        ' CheckSum is at offset 64 of the optional header, which follows "PE\0\0" and the 20-byte file header.
        If pe < 0 OrElse pe > b.Length - 92 OrElse BitConverter.ToUInt32(b, pe) <> &H4550UI Then Return
        Dim field = pe + 24 + 64
        Array.Clear(b, field, 4)
        Dim sum As UInteger = 0
        For i = 0 To b.Length - 1 Step 2
            sum += b(i) Or If(i + 1 < b.Length, CUInt(b(i + 1)) << 8, 0UI)
            sum = (sum And &HFFFFUI) + (sum >> 16)
        Next
        BitConverter.GetBytes(sum + CUInt(b.Length)).CopyTo(b, field)
        IO.File.WriteAllBytes(file, b)
    End Sub
End Class
