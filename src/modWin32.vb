Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

Namespace FenreRo
''' <summary>
''' The Windows shell, window and version declarations that frmMain calls, in Windows' own values
''' and layouts.
''' </summary>
Module modWin32
#Region "GetIcons Declarations"
    ''' <summary>
    ''' Sequential layout keeps the fields in declaration order, so the structure matches the native
    ''' SHFILEINFO that SHGetFileInfo fills.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        ''' <summary>
        ''' 260 characters is MAX_PATH; the marshaller copies the fixed buffer into a .NET string.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Public Enum FileInfoFlags
        ' SHGFI_LINKOVERLAY: a shortcut's icon includes the link overlay.
        IncludeIconIn = &H8000
        ''' <summary>
        ''' Icon asks for an icon handle in hIcon; adding SmallIcon makes it the small size.
        ''' </summary>
        Icon = &H100
        SmallIcon = &H1
    End Enum

    ''' <summary>
    ''' Holds the same values as the matching FileInfoFlags members, so the two can be used
    ''' interchangeably.
    ''' </summary>
    Public Enum SHGFI
        Icon = &H100
        SmallIcon = &H1
    End Enum
#End Region

#Region "OS Version Declarations"
    ''' <summary>
    ''' dwOSVersionInfoSize must be set to the structure's size before the version call, or Windows
    ''' rejects the buffer.
    ''' </summary>
    Public Structure OSVERSIONINFO
        Public dwOSVersionInfoSize As Integer
        Public dwMajorVersion As Integer
        Public dwMinorVersion As Integer
        Public dwBuildNumber As Integer
        Public dwPlatformId As Integer
        <VBFixedString(128), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> Public szCSDVersion As String
    End Structure

    ''' <summary>
    ''' Compared against dwPlatformId to tell the Windows 9x family (1) from the NT family (2).
    ''' </summary>
    Public Const VER_PLATFORM_WIN32_WINDOWS As Integer = 1
    Public Const VER_PLATFORM_WIN32_NT As Integer = 2
#End Region

#Region "AppBar Declarations"
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' cbSize must hold the marshalled size of the structure before each SHAppBarMessage call.
    ''' </summary>
    Public Structure APPBARDATA
        Public cbSize As Integer
        Public hWnd As Integer
        Public uCallbackMessage As Integer
        Public uEdge As Integer
        Public rc As RECT
        Public lParam As Integer
    End Structure

    Public Declare Function SHAppBarMessage Lib "shell32.dll" (ByVal dwMessage As Integer, ByRef pData As APPBARDATA) As Integer
    Public Declare Function SetRect Lib "user32" (ByRef lpRect As RECT, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
    Public Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' ABM_NEW registers the window as an app bar and ABM_REMOVE releases its reserved screen
    ''' space.
    ''' </summary>
    Public Const ABM_NEW As Integer = &H0
    Public Const ABM_REMOVE As Integer = &H1
    ''' <summary>
    ''' The usual order is QUERYPOS to let the shell adjust the proposed rectangle in rc, then
    ''' SETPOS to reserve the adjusted area.
    ''' </summary>
    Public Const ABM_QUERYPOS As Integer = &H2
    Public Const ABM_SETPOS As Integer = &H3
    Public Const ABM_ACTIVATE As Integer = &H6
    Public Const ABM_SETAUTOHIDEBAR As Integer = &H8
    Public Const ABM_WINDOWPOSCHANGED As Integer = &H9
    Public Const ABE_TOP As Integer = 1
    ''' <summary>
    ''' GetSystemMetrics indexes that give the primary screen's width (0) and height (1) in pixels.
    ''' </summary>
    Public Const SM_CXSCREEN As Integer = 0
    Public Const SM_CYSCREEN As Integer = 1
    Public Const HWND_TOP As Integer = 0
    ''' <summary>
    ''' Lets SetWindowPos move the bar without taking focus from the active window.
    ''' </summary>
    Public Const SWP_NOACTIVATE As Integer = &H10
    Public Const SW_HIDE As Integer = 0
    Public Const SW_SHOW As Integer = 5
#End Region
End Module
End Namespace
