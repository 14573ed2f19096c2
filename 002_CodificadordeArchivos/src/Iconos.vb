Imports System.Runtime.InteropServices

Module Iconos

    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0


    ''' <summary>
    ''' Matches the shell's SHFILEINFO layout. The strings are marshalled inline as fixed 260- and
    ''' 80-character buffers, so Marshal.SizeOf gives the native size.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260), VBFixedString(260)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80), VBFixedString(80)> _
        Public szTypeName As String
    End Structure
    ''' <summary>
    ''' Uses the ANSI entry point; Declare marshals strings as ANSI by default, which matches the
    ''' ByValTStr fields.
    ''' </summary>
    Private Declare Function SHGetFileInfo Lib "shell32" Alias "SHGetFileInfoA" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As  _
     SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As Integer
    Private Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' Gets the shell icon of an existing path: large for IconSize.Large and small for any other
    ''' value.
    ''' </summary>
    Public Function Extract(ByVal File As String, ByVal Size As IconSize) As Icon
        Dim fi As New SHFILEINFO
        Dim flags As Integer
        Select Case Size
            Case IconSize.Large
                ' SHGFI_LARGEICON is 0, so SHGFI_ICON alone already requests the large icon.
                flags = SHGFI_ICON
            Case Else
                flags = SHGFI_ICON Or SHGFI_SMALLICON
        End Select
        SHGetFileInfo(File, 0, fi, Marshal.SizeOf(fi), flags)
        ' The icon returned owns a copy; the shell's handle is released here.
        Extract = Icon.FromHandle(fi.hIcon).Clone
        DestroyIcon(fi.hIcon)
    End Function
End Module
