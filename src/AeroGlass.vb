Imports System.Runtime.InteropServices

''' <summary>
''' Extends the window frame's glass into the client area. dwmapi is reached only where Windows
''' has the Desktop Window Manager (Vista and later); elsewhere HasGlass is False.
''' </summary>
Public Class AeroGlass
    <StructLayout(LayoutKind.Sequential)>
    Public Structure DwmMargins
        Public Left As Integer
        Public Right As Integer
        Public Top As Integer
        Public Bottom As Integer
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Structure

    <DllImport("dwmapi.dll")>
    Private Shared Function DwmIsCompositionEnabled(ByRef enabled As Boolean) As Integer
    End Function

    <DllImport("dwmapi.dll")>
    Private Shared Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef margins As DwmMargins) As Integer
    End Function

    Public Shared Function HasGlass() As Boolean
        If Environment.OSVersion.Platform <> PlatformID.Win32NT OrElse Environment.OSVersion.Version.Major < 6 Then Return False
        Dim enabled As Boolean
        Return DwmIsCompositionEnabled(enabled) = 0 AndAlso enabled
    End Function

    Public Shared Sub EnableAero(ByVal handle As IntPtr, ByVal margins As DwmMargins)
        DwmExtendFrameIntoClientArea(handle, margins)
    End Sub
End Class
