' Win32Resources.vb - a stand-in replacement for the third-party Win32 resource library the
' program was written against (no package registry serves it). It is written from the project's
' callers only: it reads and writes the resource section (.rsrc) of PE files (PE32 and PE32+) in
' managed code, without P/Invoke, so it also runs under Mono.
' Reading takes the entry with the given language, else the first language present for the
' type/name. Writing replaces the entry with that language or, for language 0, the first one
' present; when there is none the resource is added.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Text

''' <summary>A resource type, name or language: a 16-bit number or a string (may be empty).</summary>
Public Class ResourceId
    Friend ReadOnly Id As UInteger
    Friend ReadOnly Name As String ' Nothing for a numeric id; otherwise kept as given

    Public Sub New(ByVal id As UInteger)
        If id > &HFFFFUI Then Throw New ArgumentOutOfRangeException("id", "Win32 resource ids are 16-bit.")
        Me.Id = id
    End Sub

    Public Sub New(ByVal name As String)
        If name Is Nothing Then Throw New ArgumentNullException("name")
        Me.Name = name
    End Sub

    ' Win32 order: names first (compared upper-cased, i.e. case-insensitively), then ids ascending.
    Friend Function CompareTo(ByVal o As ResourceId) As Integer
        If Name IsNot Nothing AndAlso o.Name IsNot Nothing Then Return String.CompareOrdinal(Name.ToUpperInvariant(), o.Name.ToUpperInvariant())
        If Name IsNot Nothing Then Return -1
        If o.Name IsNot Nothing Then Return 1
        Return Id.CompareTo(o.Id)
    End Function
End Class

''' <summary>One block of a Win32 string table (RT_STRING): 16 strings.</summary>
Public Class BinaryPatcher
    Private _block As ResourceId
    Private _strings As String()

    Public Sub GoToRes(ByVal block As ResourceId)
        _block = block
        _strings = Enumerable.Repeat("", 16).ToArray()
    End Sub

    Public Sub LoadResFromBinaryFile(ByVal file As String)
        Dim d = PeResources.GetData(file, New ResourceId(6UI), Selected(), 0)
        _strings = Enumerable.Repeat("", 16).ToArray()
        Dim pos = 0
        For i = 0 To 15
            If pos + 2 > d.Length Then Exit For
            Dim n = BitConverter.ToUInt16(d, pos) * 2
            _strings(i) = Encoding.Unicode.GetString(d, pos + 2, Math.Min(n, d.Length - pos - 2))
            pos += 2 + n
        Next
    End Sub

    Public Function GetBinaryString(ByVal id As UShort) As String
        Return _strings(Index(id))
    End Function

    Public Sub SetBinaryString(ByVal id As UShort, ByVal text As String)
        _strings(Index(id)) = If(text, "")
    End Sub

    Public Sub AppendResToBinaryFile(ByVal file As String)
        Dim ms As New MemoryStream
        For Each s In _strings
            ms.Write(BitConverter.GetBytes(CUShort(s.Length)), 0, 2)
            Dim b = Encoding.Unicode.GetBytes(s)
            ms.Write(b, 0, b.Length)
        Next
        PeResources.Put(file, New ResourceId(6UI), Selected(), 0, ms.ToArray())
    End Sub

    Private Function Selected() As ResourceId
        If _block Is Nothing Then Throw New InvalidOperationException("GoToRes was not called.")
        Return _block
    End Function

    ' String N lives in block N \ 16 + 1 at index N Mod 16.
    Private Function Index(ByVal id As UShort) As Integer
        If Selected().Name IsNot Nothing OrElse _block.Id <> id \ 16 + 1 Then Throw New ArgumentException("String " & id & " is not in the selected block.")
        Return id Mod 16
    End Function
End Class

''' <summary>A .bmp file's data as an RT_BITMAP resource holds it (no BITMAPFILEHEADER).</summary>
Public Class ThumbnailFile
    Private ReadOnly _data As Byte()

    Public Sub New(ByVal bmpFile As String)
        Dim b = File.ReadAllBytes(bmpFile)
        If b.Length < 14 OrElse b(0) <> AscW("B"c) OrElse b(1) <> AscW("M"c) Then Throw New InvalidDataException("Not a .bmp file: " & bmpFile)
        _data = b.Skip(14).ToArray()
    End Sub

    Public ReadOnly Property BitmapData As Byte()
        Get
            Return _data
        End Get
    End Property
End Class

''' <summary>Writes bitmap (RT_BITMAP) resources.</summary>
Public Class ArchiveBuilder
    Inherits ResourceBuilder

    Public Sub New()
        MyBase.New(New ResourceId(2UI), Nothing, 0)
    End Sub

    Public Sub AjouterCorrectifXDelta(ByVal data As Byte())
        AjouterDeltaBytes(data)
    End Sub
End Class

''' <summary>Reads and writes one raw resource given by type, name and language.</summary>
Public Class ResourceBuilder
    Private ReadOnly _type As ResourceId
    Private _name As ResourceId
    Private ReadOnly _lang As UShort
    Private _data As Byte()

    Public Sub New(ByVal type As ResourceId, ByVal name As ResourceId, ByVal language As UShort)
        _type = type
        _name = name
        _lang = language
    End Sub

    Public Sub AjouterDeltaBytes(ByVal data As Byte())
        _data = data
    End Sub

    Public Sub AjouterPositions(ByVal name As ResourceId)
        _name = name
    End Sub

    Public Sub AjouterDeltaFile(ByVal file As String)
        If _data Is Nothing Then Throw New InvalidOperationException("No data set.")
        PeResources.Put(file, _type, _name, _lang, _data)
    End Sub

    ''' <summary>Loads this resource's data from the file.</summary>
    Public Sub LoadFromFile(ByVal file As String)
        _data = PeResources.GetData(file, _type, _name, _lang)
    End Sub

    Public ReadOnly Property Data As Byte()
        Get
            Return _data
        End Get
    End Property
End Class

Friend Class ResEntry
    Public Typ, Nam As ResourceId
    Public Lang As UShort
    Public CodePage As UInteger
    Public Data As Byte()
End Class

''' <summary>Shared PE reading and writing of the resource tree.</summary>
Friend NotInheritable Class PeResources
    Private B As Byte()
    Private PeOff, Opt, SecTab, NumSec, DD As Integer ' DD: offset of the data directory array

    Private Sub New(ByVal path As String)
        B = File.ReadAllBytes(path)
        PeOff = If(B.Length >= 64 AndAlso B(0) = 77 AndAlso B(1) = 90, I32(60), -1)
        If PeOff < 0 OrElse PeOff > B.Length - 24 OrElse I32(PeOff) <> &H4550 Then Throw New BadImageFormatException("Not a PE file: " & path)
        NumSec = U16(PeOff + 6)
        Opt = PeOff + 24
        SecTab = Opt + U16(PeOff + 20)
        Select Case U16(Opt)
            Case &H10B : DD = Opt + 96
            Case &H20B : DD = Opt + 112
            Case Else : Throw New BadImageFormatException("Unknown optional header: " & path)
        End Select
        If I32(DD - 4) < 3 Then Throw New BadImageFormatException("No resource data directory: " & path)
    End Sub

    Private Function U16(ByVal o As Integer) As Integer
        Return BitConverter.ToUInt16(B, o)
    End Function
    Private Function I32(ByVal o As Integer) As Integer
        Return BitConverter.ToInt32(B, o)
    End Function
    Private Sub P32(ByVal o As Integer, ByVal v As Integer)
        BitConverter.GetBytes(v).CopyTo(B, o)
    End Sub
    Private Function Sec(ByVal i As Integer, ByVal field As Integer) As Integer
        Return I32(SecTab + 40 * i + field) ' 8 VirtualSize, 12 VirtualAddress, 16 SizeOfRawData, 20 PointerToRawData
    End Function
    Private Shared Function Align(ByVal v As Integer, ByVal a As Integer) As Integer
        Return ((v + a - 1) \ a) * a
    End Function

    Private Function Offset(ByVal rva As Integer) As Integer
        For i = 0 To NumSec - 1
            If rva >= Sec(i, 12) AndAlso rva < Sec(i, 12) + Math.Max(Sec(i, 8), Sec(i, 16)) Then Return rva - Sec(i, 12) + Sec(i, 20)
        Next
        If rva < I32(Opt + 60) Then Return rva ' inside the headers
        Throw New BadImageFormatException("Resource RVA outside the image.")
    End Function

    ' Entries of the directory at o: (id, absolute offset of the subdirectory or data entry).
    Private Function Dir(ByVal root As Integer, ByVal o As Integer, ByVal subDirs As Boolean) As List(Of KeyValuePair(Of ResourceId, Integer))
        Dim r As New List(Of KeyValuePair(Of ResourceId, Integer))
        For i = 0 To U16(o + 12) + U16(o + 14) - 1
            Dim e = o + 16 + 8 * i, n = I32(e), v = I32(e + 4)
            If (v < 0) <> subDirs Then Throw New BadImageFormatException("Malformed resource directory.")
            Dim s = root + (n And &H7FFFFFFF)
            Dim id = If(n < 0, New ResourceId(Encoding.Unicode.GetString(B, s + 2, 2 * U16(s))), New ResourceId(CUInt(n And &HFFFF)))
            r.Add(New KeyValuePair(Of ResourceId, Integer)(id, root + (v And &H7FFFFFFF)))
        Next
        Return r
    End Function

    Private Function Read() As List(Of ResEntry)
        Dim list As New List(Of ResEntry)
        If I32(DD + 16) = 0 Then Return list
        Dim root = Offset(I32(DD + 16))
        For Each t In Dir(root, root, True)
            For Each n In Dir(root, t.Value, True)
                For Each l In Dir(root, n.Value, False)
                    Dim d(I32(l.Value + 4) - 1) As Byte
                    Array.Copy(B, Offset(I32(l.Value)), d, 0, d.Length)
                    list.Add(New ResEntry With {.Typ = t.Key, .Nam = n.Key, .Lang = CUShort(l.Key.Id), .CodePage = CUInt(I32(l.Value + 8)), .Data = d})
                Next
            Next
        Next
        Return list
    End Function

    ' Exact language, else (readers, or writers given language 0) the first language present.
    Private Shared Function Find(ByVal list As List(Of ResEntry), ByVal typ As ResourceId, ByVal nam As ResourceId, ByVal lang As UShort, ByVal forWrite As Boolean) As ResEntry
        Dim m = list.Where(Function(e) e.Typ.CompareTo(typ) = 0 AndAlso e.Nam.CompareTo(nam) = 0).ToList()
        Dim hit = m.FirstOrDefault(Function(e) e.Lang = lang)
        If hit Is Nothing AndAlso (lang = 0 OrElse Not forWrite) Then hit = m.FirstOrDefault()
        Return hit
    End Function

    Friend Shared Function GetData(ByVal file As String, ByVal typ As ResourceId, ByVal nam As ResourceId, ByVal lang As UShort) As Byte()
        Dim e = Find(New PeResources(file).Read(), typ, nam, lang, False)
        If e Is Nothing Then Throw New KeyNotFoundException("Resource not found in " & file)
        Return e.Data
    End Function

    Friend Shared Sub Put(ByVal file As String, ByVal typ As ResourceId, ByVal nam As ResourceId, ByVal lang As UShort, ByVal data As Byte())
        Dim p As New PeResources(file)
        Dim list = p.Read()
        Dim e = Find(list, typ, nam, lang, True)
        If e Is Nothing Then
            list.Add(New ResEntry With {.Typ = typ, .Nam = nam, .Lang = lang, .Data = data})
        Else
            e.Data = data
        End If
        p.Write(file, list)
    End Sub

    ' Serialises the tree for a section at rva: directories, data entries, then names and data.
    Private Shared Function Build(ByVal list As List(Of ResEntry), ByVal rva As Integer) As Byte()
        Dim s = list.Select(Function(e, i) New With {e, i}).ToList()
        s.Sort(Function(x, y)
                   Dim c = x.e.Typ.CompareTo(y.e.Typ)
                   If c = 0 Then c = x.e.Nam.CompareTo(y.e.Nam)
                   If c = 0 Then c = x.e.Lang.CompareTo(y.e.Lang)
                   Return If(c = 0, x.i.CompareTo(y.i), c)
               End Function)
        Dim types As New List(Of List(Of List(Of ResEntry)))
        For Each x In s
            If types.Count = 0 OrElse types.Last()(0)(0).Typ.CompareTo(x.e.Typ) <> 0 Then types.Add(New List(Of List(Of ResEntry)))
            Dim t = types.Last()
            If t.Count = 0 OrElse t.Last()(0).Nam.CompareTo(x.e.Nam) <> 0 Then t.Add(New List(Of ResEntry))
            t.Last().Add(x.e)
        Next
        Dim nNames = types.Sum(Function(t) t.Count)
        Dim dirSize = 16 * (1 + types.Count + nNames) + 8 * (types.Count + nNames + s.Count)
        Dim w As New PeResources With {.B = New Byte(dirSize + 16 * s.Count - 1) {}}
        Dim tail As New MemoryStream
        Dim nextDir = 0, nextLeaf = dirSize
        ' Writes a directory of the given ids and returns the offset of its first entry.
        Dim header = Function(ids As IEnumerable(Of ResourceId)) As Integer
                         Dim o = nextDir
                         nextDir += 16 + 8 * ids.Count()
                         BitConverter.GetBytes(CUShort(ids.Count(Function(i) i.Name IsNot Nothing))).CopyTo(w.B, o + 12)
                         BitConverter.GetBytes(CUShort(ids.Count(Function(i) i.Name Is Nothing))).CopyTo(w.B, o + 14)
                         Return o + 16
                     End Function
        Dim entry = Sub(o As Integer, id As ResourceId, v As Integer)
                        If id.Name Is Nothing Then
                            w.P32(o, CInt(id.Id))
                        Else
                            tail.Position = Align(CInt(tail.Length), 2)
                            w.P32(o, (w.B.Length + CInt(tail.Position)) Or &H80000000)
                            tail.Write(BitConverter.GetBytes(CUShort(id.Name.Length)), 0, 2)
                            tail.Write(Encoding.Unicode.GetBytes(id.Name), 0, 2 * id.Name.Length)
                        End If
                        w.P32(o + 4, v)
                    End Sub
        Dim te = header(types.Select(Function(t) t(0)(0).Typ))
        For Each t In types
            Dim ne = header(t.Select(Function(n) n(0).Nam))
            entry(te, t(0)(0).Typ, (ne - 16) Or &H80000000) : te += 8
            For Each n In t
                Dim le = header(n.Select(Function(l) New ResourceId(l.Lang)))
                entry(ne, n(0).Nam, (le - 16) Or &H80000000) : ne += 8
                For Each l In n
                    entry(le, New ResourceId(l.Lang), nextLeaf) : le += 8
                    tail.Position = Align(CInt(tail.Length), 8)
                    w.P32(nextLeaf, rva + w.B.Length + CInt(tail.Position))
                    w.P32(nextLeaf + 4, l.Data.Length)
                    w.P32(nextLeaf + 8, CInt(l.CodePage))
                    tail.Write(l.Data, 0, l.Data.Length)
                    nextLeaf += 16
                Next
            Next
        Next
        Return w.B.Concat(tail.ToArray()).ToArray()
    End Function

    Private Sub New()
    End Sub

    ' Rewrites .rsrc in place when it is the last section, otherwise appends a new section.
    Private Sub Write(ByVal path As String, ByVal list As List(Of ResEntry))
        Dim fa = I32(Opt + 36), sa = I32(Opt + 32), oldRva = I32(DD + 16)
        Dim target = -1, rawEnd = 0, vaEnd = 0, firstRaw = B.Length, firstVa = Integer.MaxValue
        For i = 0 To NumSec - 1
            If Sec(i, 16) > 0 Then rawEnd = Math.Max(rawEnd, Sec(i, 20) + Sec(i, 16)) : firstRaw = Math.Min(firstRaw, Sec(i, 20))
            firstVa = Math.Min(firstVa, Sec(i, 12))
            vaEnd = Math.Max(vaEnd, Sec(i, 12) + Align(Math.Max(Sec(i, 8), Sec(i, 16)), sa))
            If oldRva <> 0 AndAlso Sec(i, 12) = oldRva Then target = i
        Next
        If target >= 0 AndAlso (Sec(target, 12) + Align(Math.Max(Sec(target, 8), Sec(target, 16)), sa) < vaEnd OrElse Sec(target, 20) + Sec(target, 16) < rawEnd) Then target = -1
        Dim h = SecTab + 40 * If(target >= 0, target, NumSec)
        If target < 0 Then
            ' The headers grow when the new section header does not fit; file offsets then shift.
            Dim need = Align(h + 40, fa), grow = Math.Max(0, need - firstRaw)
            If need > firstVa OrElse B.Skip(h).Take(firstRaw - h).Any(Function(x) x <> 0) Then Throw New BadImageFormatException("No room for a new section header: " & path)
            If need > I32(Opt + 60) Then P32(Opt + 60, need) ' SizeOfHeaders
            If grow > 0 Then
                B = B.Take(firstRaw).Concat(New Byte(grow - 1) {}).Concat(B.Skip(firstRaw)).ToArray()
                For i = 0 To NumSec - 1
                    If Sec(i, 20) >= firstRaw Then P32(SecTab + 40 * i + 20, Sec(i, 20) + grow)
                Next
                If I32(DD - 4) > 6 AndAlso I32(DD + 48) <> 0 Then ' debug directory entries point by file offset
                    For e = Offset(I32(DD + 48)) + 24 To Offset(I32(DD + 48)) + I32(DD + 52) - 4 Step 28
                        If I32(e) >= firstRaw Then P32(e, I32(e) + grow)
                    Next
                End If
                If I32(DD - 4) > 4 AndAlso I32(DD + 32) >= firstRaw Then P32(DD + 32, I32(DD + 32) + grow)
                If I32(PeOff + 8) >= firstRaw Then P32(PeOff + 8, I32(PeOff + 8) + grow) ' PointerToSymbolTable
                rawEnd += grow
            End If
            Encoding.ASCII.GetBytes(".rsrc").CopyTo(B, h)
            P32(h + 12, Align(vaEnd, sa))
            P32(h + 20, Align(rawEnd, fa))
            P32(h + 36, &H40000040) ' initialised data, readable
            BitConverter.GetBytes(CUShort(NumSec + 1)).CopyTo(B, PeOff + 6)
        End If
        Dim rva = I32(h + 12), raw = I32(h + 20)
        Dim data = Build(list, rva)
        P32(h + 8, data.Length)
        P32(h + 16, Align(data.Length, fa))
        P32(Opt + 56, Align(rva + data.Length, sa)) ' SizeOfImage
        P32(DD + 16, rva)
        P32(DD + 20, data.Length)
        ' Data after the last section is kept, except an embedded signature, which no longer holds.
        Dim ovEnd = B.Length
        If I32(DD - 4) > 4 AndAlso I32(DD + 32) >= rawEnd Then ovEnd = Math.Min(ovEnd, I32(DD + 32)) : P32(DD + 32, 0) : P32(DD + 36, 0)
        Using f As New FileStream(path, FileMode.Create, FileAccess.Write)
            f.Write(B, 0, Math.Min(raw, rawEnd))
            f.SetLength(raw) : f.Position = raw
            f.Write(data, 0, data.Length)
            f.SetLength(raw + Align(data.Length, fa)) : f.Position = f.Length
            If ovEnd > rawEnd Then f.Write(B, rawEnd, ovEnd - rawEnd)
        End Using
    End Sub
End Class
