''' <summary>
''' Data files built into the program (EmbeddedData folder).
''' </summary>
Public Module EmbeddedData
    ''' <summary>The StartMenuSwitcher context DLL written to File_3rdParty: a blank placeholder.</summary>
    Public Function GetBlobResource() As Byte()
        Return ReadResource("StartMenuSwitcher_Context.dll_")
    End Function

    ''' <summary>The built-in colour sets listed by the Metro Color Set.</summary>
    Public Function GetAltBlobResource() As Byte()
        Return ReadResource("ColorSet.xml")
    End Function

    Private Function ReadResource(ByVal name As String) As Byte()
        Using s As IO.Stream = GetType(EmbeddedData).Assembly.GetManifestResourceStream(name), m As New IO.MemoryStream
            s.CopyTo(m)
            Return m.ToArray()
        End Using
    End Function
End Module
