' Declares the main form's controls, its public state fields and the Win32 entry points it binds
' to: shell icons, shutdown and log-off, the recycle bin, MCI, window lookup, keyboard injection,
' the registry, drive types, display settings, alpha blending and the network user name. The
' constructor runs the base Form setup and then InitializeComponent. Dispose releases the
' designer's component container first and then the base form. Declare strings marshal as ANSI by
' default, so any string passed ByVal as an output buffer must be padded to its full size by the
' caller before the call.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
#End Region
Namespace FenreRo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False when the call comes from the finalizer, and other managed objects may
		' already be gone by then, so the container is only touched on an explicit Dispose.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs on both paths so the base form always releases its window handle.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Because these fields are WithEvents, assigning a new control to one moves any Handles-based
	''' event handlers over to that instance.
	''' </summary>
	Public WithEvents txtCmdLine As System.Windows.Forms.TextBox
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents lblTime As System.Windows.Forms.Label
	''' <summary>
	''' Thirteen numbered menu labels, _lblmenu_0 through _lblmenu_12, declared as separate fields
	''' rather than as an array.
	''' </summary>
	Public WithEvents _lblmenu_12 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_11 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_10 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_9 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_8 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_7 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_6 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_5 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_4 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_3 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_2 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_1 As System.Windows.Forms.Label
	Public WithEvents _lblmenu_0 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
	Friend WithEvents lblHelp1 As System.Windows.Forms.Label
	Friend WithEvents lblFile1 As System.Windows.Forms.Label
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
	Friend WithEvents ListView1 As System.Windows.Forms.ListView
	Friend WithEvents txtTime As System.Windows.Forms.TextBox
	Friend WithEvents lblDesktop1 As System.Windows.Forms.Label
	Friend WithEvents lstAllUsersDesktop As System.Windows.Forms.ListBox
#End Region
    Public myFname, myUsersDesktop, myAllUsersDesktop As String
    ''' <summary>
    ''' Read once when the form is constructed, so a later change of user is not reflected here.
    ''' </summary>
    Public UserName As String = Environment.UserName
    Public mylblFileWidth, myDesktopMenuLeft, myDesktopMenuWidth As Integer
#Region "GetIcons Declarations"
    ''' <summary>
    ''' With SHGFI_ICON the returned structure carries an unmanaged icon handle, which DestroyIcon
    ''' must free after use. For example, flags &amp;H100 Or &amp;H1 = &amp;H101 request the small
    ''' icon.
    ''' </summary>
    Private Declare Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Const SHGFI_ICON As Int32 = &H100
    Private Const SHGFI_SMALLICON As Int32 = &H1
    ''' <summary>
    ''' A value of zero adds no bit, so combining only SHGFI_ICON already gives the large icon.
    ''' </summary>
    Private Const SHGFI_LARGEICON As Int32 = &H0
    Public Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean
    ''' <summary>
    ''' Returns an icon handle for the given index from the file. Passing index -1 returns the
    ''' number of icons instead, and a result of zero means none was found.
    ''' </summary>
    Public Declare Function ExtractIcon Lib "shell32.dll" _
        Alias "ExtractIconA" (ByVal hIcon As IntPtr, ByVal _
        lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr
#End Region
#Region "Variables"
    ''' <summary>
    ''' Declared As Object, so the 0 is boxed and any arithmetic on it is late-bound under Option
    ''' Strict Off.
    ''' </summary>
    Private nIndex As Object = 0
    Private ICOprocesses() As Process
    Private icoX As Integer
    Private myicon As IntPtr
    Public iLabelCnt As Integer
    Public myRestartClick, MenuClicked As Boolean
#End Region
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Dim theicon As Icon
    Public myFileExit As Boolean
    Public myMenuLabelName As String
    Public myFirstMenuLeft As Integer
    Public myprevMenusWidth As Integer
    Public myHelpLabelsLeft As Integer
    Public mySelectedMenuLabelWidth As Integer
    Public myXP, myVista, myWin2000, strmyOSFileName, myOS As String
    Public myThemeColor As Color
    'Checks your Systems Windows version
    Private Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Int32
    Public myOSVersion, myOSVersionLabel, myOSVer As String
#Region "Menu Item Declarations"
    Private Labels() As MyLabels
    Public t1 As ToolStripMenuItem
#End Region
#Region "LoadTooltips"
#End Region
#Region "End all Previous Instances"
#Region "Declarations"
    Dim LastIndex As Short
#End Region
#End Region
#Region "OS Shutdown Declarations"


#End Region
#Region "AutoHide and AutoRoll"
#Region "Declarations"
    Private BarData As APPBARDATA
    Private bAutoHide, bAnimate As Boolean
#End Region
#End Region
#Region "ReStart XP, Shut Down and Log Off"
#Region "Declarations"
    'Types of Calls
    Private Const EWX_SHUTDOWN As Integer = 1 'Shuts down system...
    ''' <summary>
    ''' These are bit flags for ExitWindowsEx. EWX_FORCE is Or-ed onto another one, for example 1 Or
    ''' 4 = 5 for a forced shutdown. EWX_LOGOFF is 0, so it is selected only by leaving the shutdown
    ''' and reboot bits clear.
    ''' </summary>
    Private Const EWX_REBOOT As Integer = 2 'Reboots system...
    Private Const EWX_LOGOFF As Integer = 0 'Logs you off.
    Private Const EWX_FORCE As Short = 4 'Used with other Params ...
    '...Exits all windows NOW.
    Private Const EWX_POWEROFF As Short = 8
    'Shut Down / Turn Off
    'Functions
    Private Declare Function ExitWindowsEx Lib "user32" (ByVal dwOptions As Integer, ByVal dwReserved As Integer) As Integer
    ''' <summary>
    ''' Flags combine by Or. All three together give &amp;H7, which empties without a prompt, a
    ''' progress dialog or a sound. A root path that names no drive applies the call to every drive.
    ''' </summary>
    Private Declare Function SHEmptyRecycleBin Lib "shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal hWnd As Integer, ByVal pszRootPath As String, ByVal dwFlags As Integer) As Integer
    Private Const SHERB_NOCONFIRMATION As Short = &H1S
    Private Const SHERB_NOPROGRESSUI As Short = &H2S
    Private Const SHERB_NOSOUND As Short = &H4S
#End Region
#End Region
#Region "CDROM Drive Open / Close"
#Region "Declarations"
    ''' <summary>
    ''' A nonzero return is an MCI error code. Replies are written into lpstrReturnString, which
    ''' must be pre-sized to uReturnLength characters.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
    ''' <summary>
    ''' Returns milliseconds since the system started. As a signed Integer it turns negative after
    ''' about 24.8 days of uptime, so intervals should be taken as differences.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As Integer
#End Region
#End Region
#Region "List and Activate All Running Applications"
#Region "Declarations"
    ''' <summary>
    ''' Returns 0 when no top-level window matches. Passing Nothing for either argument leaves that
    ''' criterion out of the match.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpsz1 As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpsz2 As String) As Integer
    Private Const conSwNormal As Short = 1
    Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
#End Region
#End Region
#Region "Show / Hide Desktop Icons - Taskbar"
#Region "Showing and Hiding Declarations"
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As Integer, ByVal fuWinIni As Integer) As Integer
    ''' <summary>
    ''' Each key-down sent must be followed by a call carrying KEYEVENTF_KEYUP for the same key
    ''' (VK_LWIN is 91, the left Windows key); otherwise the system treats the key as still held.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Private Const KEYEVENTF_KEYUP As Short = 2
    Private Const VK_LWIN As Short = 91
#End Region
#End Region
#Region "Folder Widget"
    Dim max_Index As Short
#End Region
#Region "Open Show Hiddens Explorer"
#End Region
#Region "Open Explorer with Specified Parameters"
#Region "Declarations"
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Private Const SW_SHOWNORMAL As Short = 1
#End Region
#End Region
#Region "Get KeyBoard and Mouse Speeds"
#Region "Declarations"
    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    ''' <summary>
    ''' lpData is a ByVal String, so it must be pre-filled to lpcbData characters. On return
    ''' lpcbData holds the byte count actually written, including the terminator for string values.
    ''' </summary>
    Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    ''' <summary>
    ''' Every key opened successfully by RegOpenKeyEx has to be closed here, or the handle stays
    ''' open.
    ''' </summary>
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private Const ERROR_SUCCESS As Short = 0
    Private Const READ_CONTROL As Integer = &H20000
    Private Const KEY_NOTIFY As Short = &H10S
    Private Const KEY_ENUMERATE_SUB_KEYS As Short = &H8S
    Private Const KEY_QUERY_VALUE As Short = &H1S
    Private Const SYNCHRONIZE As Integer = &H100000
    Private Const STANDARD_RIGHTS_READ As Integer = &H20000
    ''' <summary>
    ''' Worked out: &amp;H20000 Or &amp;H1 Or &amp;H8 Or &amp;H10 = &amp;H20019. Clearing
    ''' SYNCHRONIZE (&amp;H100000) removes no bit from it, so KEY_READ stays &amp;H20019.
    ''' </summary>
    Private Const KEY_READ As Integer = ((STANDARD_RIGHTS_READ Or _
       KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY) And _
       (Not SYNCHRONIZE))
#End Region
#End Region
#Region "INI Setup"
    ''' <summary>
    ''' LB_SETTABSTOPS takes wParam as the count of tab stops and lParam as the first element of an
    ''' array of positions in dialog units.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Double) As Integer
    Private Const LB_SETTABSTOPS As Short = &H192S
#End Region
#Region "Display Notepad with .ini Getting"
#Region "Declarations"

#End Region
#End Region
#Region "Get CDROM / Floppy Drives"
#Region "Declarations"
    Private Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    ''' <summary>
    ''' Fills the buffer with null-separated root strings such as "C:\" and "D:\", ending in a
    ''' double null. The return is the length written, or the size needed if the buffer was too
    ''' small.
    ''' </summary>
    Private Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
    ''' <summary>
    ''' Return values of GetDriveType, so a root string can be classified by comparing against
    ''' these.
    ''' </summary>
    Private Const DRIVE_REMOVABLE As Short = 2
    Private Const DRIVE_FIXED As Short = 3
    Private Const DRIVE_REMOTE As Short = 4
    Private Const DRIVE_CDROM As Short = 5
    Private Const DRIVE_RAMDISK As Short = 6
#End Region
#End Region
#Region "Windows Calc"
    Dim SysInfoPath As String
#End Region
#Region "Get Display Properties"
#Region "Declarations"
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function EnumDisplaySettings Lib "user32" Alias "EnumDisplaySettingsA" (ByRef lpszDeviceName As Double, ByVal iModeNum As Integer, ByRef lpDevMode As Double) As Boolean
    ''' <summary>
    ''' Bits for the dmFields member of DEVMODE, each marking which field of the structure is valid
    ''' or should be applied.
    ''' </summary>
    Private Const DM_BITSPERPEL As Integer = &H40000
    Private Const DM_PELSWIDTH As Integer = &H80000
    Private Const DM_PELSHEIGHT As Integer = &H100000
    Private Const DM_DISPLAYFLAGS As Integer = &H200000
    Private Const DM_DISPLAYFREQUENCY As Integer = &H400000
    ''' <summary>
    ''' Index for GetDeviceCaps that returns the color bits per pixel of the device context.
    ''' </summary>
    Private Const BITSPIXEL As Short = 12
    Private Const CCHDEVICENAME As Short = 32
    Private Const CCHFORMNAME As Short = 32
#End Region
#End Region
#Region "ALPHA"
#Region "Declarations"
    ''' <summary>
    ''' blendFunction packs the four BLENDFUNCTION bytes into one Integer, low byte first. A
    ''' constant source alpha of 128 therefore sits in the third byte, giving &amp;H800000.
    ''' </summary>
    Private Declare Function AlphaBlend Lib "msimg32" (ByVal hDestDC As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal WidthSrc As Integer, ByVal HeightSrc As Integer, ByVal blendFunction As Integer) As Boolean
#End Region
#End Region
#Region "Get Username"
    ''' <summary>
    ''' lpUserName must be a pre-sized buffer. lpnLength goes in as that size and, when it is too
    ''' small, comes back as the length required. Passing Nothing for lpName asks for the user of
    ''' the current process.
    ''' </summary>
    Private Declare Function WNetGetUserA Lib "mpr" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpName As String, ByVal lpUserName As String, ByRef lpnLength As Integer) As Integer


#End Region
End Class
End Namespace
