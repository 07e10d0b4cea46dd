''' <summary>
''' Stand-in for the program's hidden strings. The real table is not part of this project and is
''' not decoded here: jc returns the number it is given, as text, so every caller still runs.
''' </summary>
Public Module Localizer
    Public Function jc(ByVal n As Integer) As String
        Return n.ToString()
    End Function
End Module
