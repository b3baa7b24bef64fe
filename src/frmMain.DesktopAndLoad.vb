' Fills a context menu from a desktop folder and sets the form up as a bar docked along the top of
' the screen. The two fill routines list a folder's files and then its subfolders in ListBox1,
' then build one ContextMenuStrip1 item per list entry at the same index, with the shell's small
' icon and the full path in the item's Name, and finally add fixed command items. Load creates the
' Menus and Config folders beside the program, works out the OS version, and registers the form as
' a shell appbar using the shared BarData structure. It may also hide the Progman window, then
' lays out the labels and text box. Closing unregisters the appbar and shows Progman again, so
' anything hidden at load comes back.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Namespace FenreRo
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Listbox: FillMenu From Desktop Shortcuts"

    ''' <summary>
    ''' List index k-1 and menu index k-1 must name the same entry, which is why the menu is emptied
    ''' before the entry loop and the fixed commands are added only after it.
    ''' </summary>
    Public Sub myFillMenuAllUsersDesktop()

        ' With On Error GoTo FillErr and Resume Next, a failing step shows a message and the fill
        ' goes on with the next statement, so one bad entry does not stop the menu.
        On Error GoTo FillErr
        Dim mypath As String
        Dim thedir() As String
        Dim CurrDir As String
        Dim mydir() As String
        Dim sCurrDir As String
        Dim i As Object
        Dim ik As Object
        Dim sh As SHFILEINFO
        Dim fIcon As Icon
        mypath = myAllUsersDesktop
        'Fill listbox with files
        thedir = System.IO.Directory.GetFiles(mypath)

        ListBox1.Items.Clear()

        'Fill Context Menu with files

        ContextMenuStrip1.Items.Clear()

        ' After Clear the count is 0, so the range 1 to -1 is empty and the body never runs;
        ' FillErr therefore stays the active handler.
        For i = 1 To (ContextMenuStrip1.Items.Count - 1)
            On Error Resume Next
            ContextMenuStrip1.Items.Remove(i)
        Next
        ' Files go in before folders; within each group the order is the one GetFiles or
        ' GetDirectories returns.
        For Each CurrDir In thedir
            ListBox1.Items.Add(System.IO.Path.GetFileName(CurrDir))
        Next
        'Fill listbox with folders
        mydir = System.IO.Directory.GetDirectories(mypath)
        For Each CurrDir In mydir
            ListBox1.Items.Add(System.IO.Path.GetFileName(CurrDir))
        Next
        'Fill Context Menu from Listbox items
        ' Start at Listbox item 1 (in the .NET world this = 0)

        For ik = 1 To ListBox1.Items.Count
            ' ik is an Object, so ik - 1 is late-bound arithmetic under Option Strict Off, giving
            ' the zero-based index; ik = 1 reads item 0.
            sCurrDir = CStr(ListBox1.Items.Item((ik - 1)))
            sh = New SHFILEINFO()
            ' ImageList1 is cleared on every pass, so after the loop it holds only the last
            ' entry's icon; the menu images come from fIcon instead.
            ImageList1.Images.Clear()
            myFname = myAllUsersDesktop & ListBox1.Items.Item((ik - 1))

            ' SHGetFileInfo with the Icon and SmallIcon flags puts a small shell icon handle for
            ' the file or folder into sh.hIcon.
            SHGetFileInfo(myFname, 0, sh, Marshal.SizeOf(sh), (SHGFI.Icon Or SHGFI.SmallIcon))
            fIcon = System.Drawing.Icon.FromHandle(sh.hIcon)
            ImageList1.Images.Add(fIcon)

            ' A shortcut shows without its extension, so "Mail.lnk" (length 8) becomes Left(…, 4)
            ' = "Mail"; other names show in full.
            If sCurrDir Like ("*.lnk") Then
                ContextMenuStrip1.Items.Add(VB.Left(sCurrDir, Len(sCurrDir) - 4))
            Else
                ContextMenuStrip1.Items.Add(sCurrDir)
            End If

            ' The bitmap is made before DestroyIcon frees the handle that fIcon was built on with
            ' FromHandle, so this order has to hold.
            ContextMenuStrip1.Items.Item((ik - 1)).Image = fIcon.ToBitmap
            DestroyIcon(sh.hIcon)
            ' Name keeps the entry's full path, so each menu item carries its own target alongside
            ' the shortened display text.
            ContextMenuStrip1.Items.Item((ik - 1)).Name = myFname

        Next

        ' These commands follow the desktop entries, so their indexes move with the entry count;
        ' only the hide command is given a Name.
        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Hide Desktop icons (Default)").Name = "HideDTToolStripMenuItem"
        ContextMenuStrip1.Items.Add("Show Desktop icons")
        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Open this Menu's Folder")

        Exit Sub

FillErr:
        Select Case Err.Number
            Case Else
                MsgBox("FillMenu User's Desktop - Error: " & Err.Number & " " & Err.Description)
                Resume Next
        End Select
    End Sub

    ''' <summary>
    ''' Works like the all-users fill, but ListBox1 is not cleared here, so names are added after
    ''' whatever it already holds. Each path also falls back to the all-users desktop when no file
    ''' exists under the user's path.
    ''' </summary>
    Public Sub myFillMenuUserDesktop()
        On Error GoTo FillErr
        Dim mypath As String
        Dim thedir() As String
        Dim CurrDir As String
        Dim mydir() As String
        Dim sCurrDir As String
        Dim i As Object
        Dim ik As Object
        Dim sh As SHFILEINFO
        Dim fIcon As Icon
        mypath = myUsersDesktop
        'Fill listbox with files
        thedir = System.IO.Directory.GetFiles(mypath)
        'Fill Context Menu with files

        ContextMenuStrip1.Items.Clear()

        For i = 1 To (ContextMenuStrip1.Items.Count - 1)
            On Error Resume Next
            ContextMenuStrip1.Items.Remove(i)
        Next
        For Each CurrDir In thedir
            ListBox1.Items.Add(System.IO.Path.GetFileName(CurrDir))
        Next
        'Fill listbox with folders
        mydir = System.IO.Directory.GetDirectories(mypath)
        For Each CurrDir In mydir
            ListBox1.Items.Add(System.IO.Path.GetFileName(CurrDir))
        Next
        'Fill Context Menu from Listbox items
        ' Start at Listbox item 1 (in the .NET world this = 0)
        For ik = 1 To ListBox1.Items.Count
            sCurrDir = CStr(ListBox1.Items.Item((ik - 1)))
            sh = New SHFILEINFO()
            ImageList1.Images.Clear()
            myFname = myUsersDesktop & ListBox1.Items.Item((ik - 1))
            ' File.Exists returns False for a directory, so folder entries also take the all-users
            ' path here.
            If Not File.Exists(myFname) Then
                myFname = myAllUsersDesktop & ListBox1.Items.Item((ik - 1))
            End If

            ' The icon is looked up twice: the first handle goes into ImageList1 and is destroyed,
            ' and the second backs fIcon for the menu image and is destroyed after ToBitmap.
            SHGetFileInfo(myFname, 0, sh, Marshal.SizeOf(sh), (SHGFI.Icon Or SHGFI.SmallIcon))
            fIcon = System.Drawing.Icon.FromHandle(sh.hIcon)
            ImageList1.Images.Add(fIcon)
            DestroyIcon(sh.hIcon)
            SHGetFileInfo(myFname, 0, sh, Marshal.SizeOf(sh), (SHGFI.Icon Or SHGFI.SmallIcon))
            fIcon = System.Drawing.Icon.FromHandle(sh.hIcon)
            If sCurrDir Like ("*.lnk") Then
                ContextMenuStrip1.Items.Add(VB.Left(sCurrDir, Len(sCurrDir) - 4))
            Else
                ContextMenuStrip1.Items.Add(sCurrDir)
            End If
            ContextMenuStrip1.Items.Item((ik - 1)).Image = fIcon.ToBitmap
            DestroyIcon(sh.hIcon)
            ContextMenuStrip1.Items.Item((ik - 1)).Name = myFname

        Next

        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Hide Desktop icons (Default)").Name = "HideDTToolStripMenuItem"
        ContextMenuStrip1.Items.Add("Show Desktop icons")
        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Open this Menu's Folder")

        Exit Sub
FillErr:
        Select Case Err.Number
            ' Error 5 (invalid procedure call) resets the path to the user's desktop and continues
            ' without a message; before the entry loop there is no entry to reset.
            Case 5
                If ik Then myFname = myUsersDesktop & ListBox1.Items.Item((ik - 1))
                Resume Next
            Case Else
                MsgBox("FillMenu User's Desktop - Error: " & Err.Number & " " & Err.Description)
                Resume Next
        End Select
    End Sub

    ''' <summary>
    ''' Calls emptyMenu, whose body is empty, then shows one message box per list entry with its
    ''' text.
    ''' </summary>
    Public Sub fillMenu()
        Dim i As Object
        Dim tempName As String

        emptyMenu()

        For i = 1 To ListBox1.Items.Count
            tempName = CStr(ListBox1.Items.Item((i - 1)))

            MsgBox("tempName: = " & tempName)
        Next

    End Sub

    Public Sub emptyMenu()

    End Sub
#End Region

#Region "Textbox Get - Extension"
    ''' <summary>
    ''' Scans from the last character backwards and returns the text after the last dot, so
    ''' "a.tar.gz" gives "gz". With no dot the result stays vbNullString. Pos is a Short, so it
    ''' holds lengths up to 32767.
    ''' </summary>
    Function Extension(ByVal strFilename As String) As String

        Dim Pos As Short

        Extension = vbNullString

        For Pos = Len(strFilename) To 1 Step -1
            Dim [Char] As String
            [Char] = VB.Mid(strFilename, Pos, 1)
            If [Char] = "." Then
                Extension = VB.Mid(strFilename, Pos + 1)
                Exit For
            End If
        Next
        ' A message appears only when the extension equals "exe"; the result is returned either
        ' way.
        If Extension = "exe" Then
            MsgBox(Extension)
        End If

    End Function
#End Region

#Region "Get User"
    ''' <summary>
    ''' WNetGetUserA writes a null-terminated name into the buffer, and InStr finds that first null;
    ''' with "abc" plus a null, Left keeps 3 characters. If no null is found, InStr gives 0 and Left
    ''' gets -1, which raises an error.
    ''' </summary>
    Public Function GetUser() As String
        Dim sUserName As New VB6.FixedLengthString(25)

        sUserName.Value = Space(255)
        WNetGetUserA(vbNullString, sUserName.Value, 255)
        GetUser = VB.Left(sUserName.Value, InStr(sUserName.Value, vbNullChar) - 1)

    End Function
#End Region

#Region "Initialize"
    ''' <summary>
    ''' Only these three backgrounds change the time label's colour; any other BackColor leaves its
    ''' ForeColor as it was.
    ''' </summary>
    Private Sub frmMain_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        If BackColor = SystemColors.ButtonFace Then
            lblTime.ForeColor = Color.Black
        End If
        If BackColor = Color.RoyalBlue Then
            lblTime.ForeColor = Color.White
        End If
        If BackColor = Color.Black Then
            lblTime.ForeColor = Color.White

        End If
    End Sub

    ''' <summary>
    ''' Both myFileExit branches do the same steps: unregister the appbar, show Progman, pump
    ''' pending messages and let the form close.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim W As Integer

        If myFileExit = True Then
            ' Removal is skipped while BarData.hWnd is zero, so no ABM_REMOVE is sent for a bar
            ' that was never given a handle.
            If BarData.hWnd Then SHAppBarMessage(ABM_REMOVE, BarData)
            W = FindWindowEx(0, 0, "Progman", vbNullString)
            ShowWindow(W, SW_SHOW)
            Application.DoEvents()
            e.Cancel = False

        Else

            If BarData.hWnd Then SHAppBarMessage(ABM_REMOVE, BarData)
            W = FindWindowEx(0, 0, "Progman", vbNullString)
            ShowWindow(W, SW_SHOW)
            Application.DoEvents()
            e.Cancel = False
        End If
    End Sub


    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo LoadErr
        myFileExit = False
        Dim retval As Integer

        ' The form starts as a 30-pixel strip across the primary screen; the appbar code below can
        ' move and resize it again.
        Me.SetBounds(0, 0, Screen.PrimaryScreen.Bounds.Width, 30)
        Me.BackColor = Color.Black

        Me.BackgroundImage = My.Resources.VistaTaskbar
        Dim tmpPath As String
        Dim r1 As Boolean
        Dim r2 As Boolean
        ' On first run the Menus folder and then the Config folder are created beside the program,
        ' each with its own notice.
        tmpPath = My.Application.Info.DirectoryPath & "\Menus"
        r1 = System.IO.Directory.Exists(tmpPath)
        If r1 = True Then
        Else
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Menus")
            MessageBox.Show("Menus: folder created for first run. ", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If
        tmpPath = My.Application.Info.DirectoryPath & "\Config"
        r2 = System.IO.Directory.Exists(tmpPath)
        If r2 = True Then
        Else

            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Config")
            MessageBox.Show("Config: folder created for first run. ", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If

        Dim app As New clsAppHider
        app.HideApplication()

        Dim vinfo As New OSVERSIONINFO
        Dim lMajorVersion As Long
        Dim lMinorVersion As Long
        Dim platform As Long

        ' GetVersionEx reads dwOSVersionInfoSize to know the structure's size, so it must be set
        ' before the call.
        vinfo.dwOSVersionInfoSize = Len(vinfo)

        GetVersionEx(vinfo)

        lMajorVersion = vinfo.dwMajorVersion
        platform = vinfo.dwPlatformId
        lMinorVersion = vinfo.dwMinorVersion

        ' On NT, myOSVersion becomes "major.minor", for example "6.0", and the appbar code below
        ' compares it with "6.0". On the other platform paths it holds label text instead, so that
        ' comparison fails.
        If platform = VER_PLATFORM_WIN32_NT Then

            myOSVersion = lMajorVersion & "." & lMinorVersion

            If myOSVersion = "5.0" Then
                myOSVersionLabel = "Windows version: Win2K" & " " & "(" & lMajorVersion & "." & lMinorVersion & ")"
            ElseIf myOSVersion = "5.1" Then
                myOSVersionLabel = "Windows version: WinXP" & " " & "(" & lMajorVersion & "." & lMinorVersion & ")"
            ElseIf myOSVersion = "6.0" Then
                myOSVersionLabel = "Windows version: Vista" & " " & "(" & lMajorVersion & "." & lMinorVersion & ")"
            End If
        ElseIf platform = VER_PLATFORM_WIN32_WINDOWS Then
            myOSVersion = "Windows version:" & " " & "(" & lMajorVersion & "." & lMinorVersion & ")"
        ElseIf lMinorVersion = 10 Then
            myOSVersion = "Windows version:" & " " & "(" & lMajorVersion & "." & lMinorVersion & ")"
        ElseIf lMinorVersion = 0 Then
            myOSVersion = "Windows version:" & " " & "(" & lMajorVersion & "." & lMinorVersion & ")"
        ElseIf lMinorVersion = 90 Then
            myOSVersion = "Windows version:" & " " & "(" & lMajorVersion & "." & lMinorVersion & ")"
        End If
        Label3.Text = GetUser()


        Cursor.Current = Cursors.Default

        ' set structure size
        BarData.cbSize = Len(BarData)
        ' handle of this appbar
        BarData.hWnd = Me.Handle.ToInt32()
        ' callback message
        BarData.uCallbackMessage = 512

        ' register this appbar
        retval = SHAppBarMessage(ABM_NEW, BarData)

        ' set position from left/top of screen to right/bottom of screen
        retval = SetRect(BarData.rc, 0, 0, GetSystemMetrics(SM_CXSCREEN), GetSystemMetrics(SM_CYSCREEN))
        ' dock at top of screen
        BarData.uEdge = ABE_TOP

        ' find the closest edge 
        retval = SHAppBarMessage(ABM_QUERYPOS, BarData)

        ' Both branches set rc to zero height, reserve it with ABM_SETPOS, and move the window 75
        ' pixels above rc.Top with height 25. With Top = 0 that spans -75 to -50, off screen,
        ' until the Case 0 branch places it again.
        If bAutoHide = False Then

            If myOSVersion = "6.0" Then
                BarData.rc.Bottom = BarData.rc.Top
                retval = SHAppBarMessage(ABM_SETPOS, BarData)
                retval = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top - 75, BarData.rc.Right - BarData.rc.Left, 25, SWP_NOACTIVATE)

                If myRestartClick = False Then
                    bAutoHide = False
                    Dim myButtonInput As Object

                    ' myButtonInput is only declared, so it is Nothing, which compares as 0 under
                    ' late binding, and the Case 0 branch runs.
                    Select Case myButtonInput

                        Case 6

                            retval = SHAppBarMessage(ABM_ACTIVATE, BarData)
                        Case 71

                            retval = SHAppBarMessage(ABM_WINDOWPOSCHANGED, BarData)
                        Case 0
                            ' The position is asked for again at the top edge. bAutoHide was just
                            ' set to False, so the auto-hide block is skipped and the bar is
                            ' reserved at full height instead.
                            retval = SetRect(BarData.rc, 0, 0, GetSystemMetrics(SM_CXSCREEN), GetSystemMetrics(SM_CYSCREEN))
                            BarData.uEdge = ABE_TOP
                            retval = SHAppBarMessage(ABM_QUERYPOS, BarData)

                            ' Auto-hide reserves a 2-pixel strip and asks the shell for the
                            ' auto-hide slot; a 0 return means the request failed, and the code
                            ' falls back to normal docking.
                            If bAutoHide = True Then
                                BarData.rc.Bottom = BarData.rc.Top + 2
                                retval = SHAppBarMessage(ABM_SETPOS, BarData)
                                BarData.lParam = True

                                retval = SHAppBarMessage(ABM_SETAUTOHIDEBAR, BarData)

                                If retval = 0 Then
                                    bAutoHide = False
                                Else
                                    retval = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top - 42, BarData.rc.Right - BarData.rc.Left, 25, SWP_NOACTIVATE)
                                End If
                            End If

                            If bAutoHide = False Then
                                ' With rc.Top = 0 on a 1280-pixel-wide screen, the shell reserves
                                ' 0 to 30 and the window goes to 0,0 with size 1280 by 30.
                                BarData.rc.Bottom = BarData.rc.Top + 30
                                retval = SHAppBarMessage(ABM_SETPOS, BarData)
                                retval = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top, BarData.rc.Right - BarData.rc.Left, 30, SWP_NOACTIVATE)
                            End If

                        Case 2
                            Beep()
                    End Select
                    myRestartClick = False
                End If

            Else

                BarData.rc.Bottom = BarData.rc.Top
                retval = SHAppBarMessage(ABM_SETPOS, BarData)
                retval = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top - 75, BarData.rc.Right - BarData.rc.Left, 25, SWP_NOACTIVATE)
                If myRestartClick = False Then
                    bAutoHide = False
                    Dim myButtonInput As Object

                    Select Case myButtonInput

                        Case 6
                            retval = SHAppBarMessage(ABM_ACTIVATE, BarData)
                        Case 71

                            retval = SHAppBarMessage(ABM_WINDOWPOSCHANGED, BarData)
                        Case 0
                            retval = SetRect(BarData.rc, 0, 0, GetSystemMetrics(SM_CXSCREEN), GetSystemMetrics(SM_CYSCREEN))
                            BarData.uEdge = ABE_TOP
                            retval = SHAppBarMessage(ABM_QUERYPOS, BarData)

                            If bAutoHide = True Then
                                BarData.rc.Bottom = BarData.rc.Top + 2
                                retval = SHAppBarMessage(ABM_SETPOS, BarData)
                                BarData.lParam = True

                                retval = SHAppBarMessage(ABM_SETAUTOHIDEBAR, BarData)

                                If retval = 0 Then
                                    bAutoHide = False
                                Else
                                    retval = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top - 42, BarData.rc.Right - BarData.rc.Left, 25, SWP_NOACTIVATE)
                                End If
                            End If

                            If bAutoHide = False Then
                                ' This path reserves 32 pixels rather than the 30 used in the
                                ' "6.0" path.
                                BarData.rc.Bottom = BarData.rc.Top + 32
                                retval = SHAppBarMessage(ABM_SETPOS, BarData)
                                retval = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top, BarData.rc.Right - BarData.rc.Left, 32, SWP_NOACTIVATE)
                            End If
                        Case 2
                            Beep()
                    End Select
                    myRestartClick = False
                End If
            End If


        End If


        ' Right-aligns Label1 100 twips from the screen edge by working in twips and converting
        ' back; at 96 DPI (15 twips per pixel) that is about 7 pixels.
        Label1.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Label1.Width) - 100)


        ' The setting is compared as the text "True"; hiding the Progman window hides the desktop
        ' icons until Closing shows it again.
        If My.Settings.HideDT = "True" Then
            Dim f As Int32
            f = FindWindowEx(0, 0, "Progman", vbNullString)
            ShowWindow(f, SW_HIDE)
        End If

        lblTime.Height = Me.Height

        txtCmdLine.Left = lblTime.Left - txtCmdLine.Width - 10
        txtCmdLine.Top = Me.Height / 2 - txtCmdLine.Height / 2 - 1
        txtCmdLine.Height = VB6.TwipsToPixelsY(100)

        ' The theme and dynamic labels are applied last, after the bar has been sized and docked.
        myTheme()
        myCreatDynLabels()

        Application.DoEvents()


        ' Return leaves before the LoadErr label, so the handler runs only when an error jumps to
        ' it.
        Return


LoadErr:
        Select Case Err.Number

            ' Error 5 is passed over silently; any other error shows its number and text, and Load
            ' then continues with the next statement.
            Case 5

                Resume Next

            Case Else
                MsgBox("MenuBar Load Error: " & Err.Number & " " & Err.Description)
                Resume Next
        End Select

    End Sub
#End Region

End Class
End Namespace
