''' <summary>
''' State of the Metro background tool: its two product files (ft, fv), the folder they are
''' looked up in (fq), the picture being edited (fz) and its colour dialog (fp).
''' </summary>
Public Module AppFiles
    Public ft As String = String.Empty
    Public fq As String = AppPaths.File_WDPC_Install
    Public fv As String = String.Empty
    Public fz As Bitmap
    Public fp As New ColorDialog
End Module
