''' <summary>
''' State of the Metro background tool: its two product files (ConfigToolsFile holds the background
''' picture resource, CustomizerFile its colour and opacity), the folder they are looked up in
''' (InstallFolder), the picture being edited (BackgroundPicture) and its colour dialog (ColorPicker).
''' </summary>
Public Module AppFiles
    Public ConfigToolsFile As String = String.Empty
    Public InstallFolder As String = AppPaths.File_WDPC_Install
    Public CustomizerFile As String = String.Empty
    Public BackgroundPicture As Bitmap
    Public ColorPicker As New ColorDialog
End Module
