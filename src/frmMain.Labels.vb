' Builds a menu bar across the top of the main form and fills the drop-down menu of items. myTheme
' reads a theme name from Config\theme.os and sets the form's back color and image.
' myCreatDynLabels then lays out labels left to right at Top 8: a fixed "File" label, a fixed
' "Desktop" label, one label per line of Config\menu.txt, and a closing "Help" label. The shared
' fields myFirstMenuLeft and myprevMenusWidth carry the left and width of the last placed label,
' so each new label sits 8 pixels to its right. myTheme should run first, because label fore
' colors are chosen from Me.BackColor, and myFillMenu fills ContextMenuStrip1 from the folder
' named by myMenuLabelName.
Option Strict Off
Option Explicit On 
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.ComponentModel


Namespace FenreRo
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Reads only the first line of theme.os and compares it as exact text with three theme names.
    ''' Any other text leaves the form's colors unchanged but is still kept in myOS. When the file
    ''' is missing, it is created holding "Color.Black" and myOS is set, but BackColor and
    ''' BackgroundImage are not changed on this call.
    ''' </summary>
    Public Sub myTheme()
        If File.Exists(My.Application.Info.DirectoryPath & "\Config\theme.os") = True Then
            Dim myfi As New FileInfo(My.Application.Info.DirectoryPath & "\Config\theme.os")
            Dim myread As StreamReader = myfi.OpenText
            myOS = myread.ReadLine
            myread.Close()
            ' The black theme is the only one that also sets a background image.
            If myOS = "Color.RoyalBlue" Then
                Me.BackgroundImage = Nothing
                Me.BackColor = Color.RoyalBlue
            ElseIf myOS = "Color.Black" Then
                Me.BackgroundImage = My.Resources.VistaTaskbar
                Me.BackColor = Color.Black
            ElseIf myOS = "SystemColors.ButtonFace " Then
                Me.BackgroundImage = Nothing
                Me.BackColor = SystemColors.ButtonFace

            End If
        Else
            ' strmyOSFileName is assigned here only, on the path that creates the file.
            strmyOSFileName = My.Application.Info.DirectoryPath & "\Config\theme.os"
            myOS = "Color.Black"
            Dim myfi As New FileInfo(strmyOSFileName)
            Dim sw As StreamWriter = myfi.CreateText()
            sw.WriteLine("Color.Black")
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole label row. The error handler below resumes at the next statement, so a
    ''' failing step shows a message and the build carries on.
    ''' </summary>
    Public Sub myCreatDynLabels()
        'we will loop the menu.txt file to create our Labels
        On Error GoTo MyErr
' The overflow path jumps back here, so the removal loop disposes every label from the failed pass
' before the row is laid out again.
Again:
        Dim strmenuline As String
        Dim strmyFileName As String
        Dim i As Integer
        i = 0
        ' i advances only when a control is kept. Disposing a control removes it from Controls, so
        ' the next control slides into index i. For example, with [Label A, lblTime, Button], A is
        ' disposed, lblTime is now at 0 and kept (i=1), Button is kept (i=2), and the loop ends.
        Do While i < Controls.Count
            If TypeOf (Controls(i)) Is Label Then
                If Controls(i).Name = "lblTime" Then
                    i = i + 1
                Else
                    Controls(i).Dispose()
                End If
            Else
                i = i + 1
            End If
        Loop
        ' File must be placed before Desktop, because myDynDesktopLabel reads the layout fields
        ' that myDynFileLabel sets.
        Call myDynFileLabel()
        Call myDynDesktopLabel()
        strmyFileName = My.Application.Info.DirectoryPath & "\Config\menu.txt"

        ' A missing menu.txt is created with the single entry "TestMenu".
        If File.Exists(My.Application.Info.DirectoryPath & "\Config\menu.txt") = True Then
        Else
            Dim myfi As New FileInfo(strmyFileName)
            Dim sw As StreamWriter = myfi.CreateText()
            sw.WriteLine("TestMenu")

            sw.Close()
        End If
        Dim myfile2 As StreamReader = File.OpenText(strmyFileName)
        Do While myfile2.Peek <> -1
            strmenuline = myfile2.ReadLine()
            Dim lngmenuLen As Integer = Len(strmenuline)
            ' A blank line ends the reading, so any lines after it are ignored.
            If lngmenuLen = 0 Then
                'We are at the end of our file so lets pop out of our loop and close file
                Exit Do
                myfile2.Close()
                Exit Sub
            Else
            End If

            iLabelCnt = iLabelCnt + 1
            ' ReDim without Preserve drops the earlier entries, so Labels refers only to the
            ' newest label. The earlier labels stay reachable through Me.Controls.
            ReDim Labels(iLabelCnt)
            Labels(iLabelCnt - 1) = New MyLabels
            Dim myCreatedLabels = Labels(iLabelCnt - 1)
            If BackColor = Color.RoyalBlue Then
                myCreatedLabels.ForeColor = Color.White

            End If
            If BackColor = Color.Black Then
                myCreatedLabels.ForeColor = Color.White
            End If

            myCreatedLabels.Name = "Label" & iLabelCnt
            myCreatedLabels.Height = 15

            ' Width is 20 plus 5 per character for 1 to 9 characters. Both 10 and 11 characters
            ' give 75, and 12 to 15 characters add 5 more each. For example, "Tools" (5) gets 45.
            ' Text longer than 15 characters keeps the width the new MyLabels already has.
            Dim lngadj As Integer = 20
            If lngmenuLen = 1 Then
                myCreatedLabels.Width = (lngadj + 5)
            ElseIf lngmenuLen = 2 Then
                myCreatedLabels.Width = (lngadj + 10)
            ElseIf lngmenuLen = 3 Then
                myCreatedLabels.Width = (lngadj + 15)
            ElseIf lngmenuLen = 4 Then
                myCreatedLabels.Width = (lngadj + 20)
            ElseIf lngmenuLen = 5 Then
                myCreatedLabels.Width = (lngadj + 25)
            ElseIf lngmenuLen = 6 Then
                myCreatedLabels.Width = (lngadj + 30)
            ElseIf lngmenuLen = 7 Then
                myCreatedLabels.Width = (lngadj + 35)
            ElseIf lngmenuLen = 8 Then
                myCreatedLabels.Width = (lngadj + 40)
            ElseIf lngmenuLen = 9 Then
                myCreatedLabels.Width = (lngadj + 45)
            ElseIf lngmenuLen = 10 Then
                myCreatedLabels.Width = (lngadj + 55)
            ElseIf lngmenuLen = 11 Then
                myCreatedLabels.Width = (lngadj + 55)
            ElseIf lngmenuLen = 12 Then
                myCreatedLabels.Width = (lngadj + 60)
            ElseIf lngmenuLen = 13 Then
                myCreatedLabels.Width = (lngadj + 65)
            ElseIf lngmenuLen = 14 Then
                myCreatedLabels.Width = (lngadj + 70)
            ElseIf lngmenuLen = 15 Then
                myCreatedLabels.Width = (lngadj + 75)
            End If

            myCreatedLabels.Text = strmenuline
            myCreatedLabels.BorderStyle = BorderStyle.None
            myCreatedLabels.BackColor = Me.BackColor
            myCreatedLabels.Top = 8
            ' The first menu.txt label goes after Desktop: with Desktop at left 70 and width 50,
            ' it lands at 128. Each later label goes at the previous label's left plus its width
            ' plus 8.
            If iLabelCnt > 1 Then
                myCreatedLabels.Left = (myFirstMenuLeft + myprevMenusWidth) + 8
                myprevMenusWidth = myCreatedLabels.Width
                myFirstMenuLeft = myCreatedLabels.Left
            Else
                myCreatedLabels.Left = (myDesktopMenuLeft + myDesktopMenuWidth) + 8
                myFirstMenuLeft = myDesktopMenuLeft
                myprevMenusWidth = myDesktopMenuWidth
                myprevMenusWidth = myCreatedLabels.Width
                myFirstMenuLeft = myCreatedLabels.Left
            End If
            ' The bar must keep 50 pixels free before txtCmdLine. On overflow, menu.txt opens in
            ' its associated program, this waits for that program to exit (an editor that takes
            ' the file into its running instance starts no process, and then the message above is
            ' the wait), then the whole bar is rebuilt from Again with the edited file.
            If myCreatedLabels.Left + myCreatedLabels.Width + 50 > txtCmdLine.Left Then
                MsgBox("Too many Menu Labels, please remove one.")
                myfile2.Close()
                Dim myprocess As Process
                myprocess = Process.Start(strmyFileName)
                If myprocess IsNot Nothing Then
                    myprocess.WaitForExit()
                    myprocess.Close()
                End If
                GoTo Again
            Else
            End If
            ' The back color copied earlier is replaced with Transparent only after the label
            ' passes the width check.
            myCreatedLabels.BackColor = Color.Transparent
            myCreatedLabels = Nothing


            ' A label is added to the form only after it passes the overflow check.
            Me.Controls.AddRange(New Control() {Labels(iLabelCnt - 1)})

        Loop

        myfile2.Close()
        ' Help is placed from the layout fields left by the last menu label, and Timer1 is enabled
        ' once the bar is complete.
        Call myDynHelpLabel()
        Timer1.Enabled = True
        Exit Sub
' Each error shows its number and description, and Resume Next continues with the statement after
' the one that failed.
MyErr:
        Select Case Err.Number
        End Select

        MsgBox("DynLabels Error: " & Err.Number & " " & Err.Description)

        Resume Next
    End Sub
    ''' <summary>
    ''' Places "File" at a fixed left of 34. Its width, read after it is added to the form, starts
    ''' the running layout and is also kept in mylblFileWidth.
    ''' </summary>
    Public Sub myDynFileLabel()
        Dim myDynFileLabels() As Label
        ReDim Preserve myDynFileLabels(1)
        myDynFileLabels(1) = New Label

        myDynFileLabels(1).AutoSize = True
        myDynFileLabels(1).Text = "File"
        myDynFileLabels(1).Left = 34
        myDynFileLabels(1).Top = 8
        If Me.BackColor = Color.RoyalBlue Then
            myDynFileLabels(1).ForeColor = Color.White
        End If
        If Me.BackColor = Color.Black Then
            myDynFileLabels(1).ForeColor = Color.White
            myDynFileLabels(1).BackColor = Color.Transparent
        End If
        Me.Controls.Add(myDynFileLabels(1))
        AddHandler myDynFileLabels(1).Click, AddressOf lblFile1_Click
        AddHandler myDynFileLabels(1).MouseMove, AddressOf lblFile1_MouseMove
        AddHandler myDynFileLabels(1).MouseLeave, AddressOf lblFile1_MouseLeave
        AddHandler myDynFileLabels(1).MouseUp, AddressOf lblFile1_MouseUp
        myFirstMenuLeft = myDynFileLabels(1).Left
        myprevMenusWidth = myDynFileLabels(1).Width
        mylblFileWidth = myDynFileLabels(1).Width
    End Sub
    ''' <summary>
    ''' Places "Help" 8 pixels after the last label. myHelpLabelsLeft stores that position without
    ''' the 8-pixel gap.
    ''' </summary>
    Public Sub myDynHelpLabel()
        Dim myDynHelpLabels() As Label
        ReDim Preserve myDynHelpLabels(1)
        myDynHelpLabels(1) = New Label

        myDynHelpLabels(1).AutoSize = True
        myDynHelpLabels(1).Text = "Help"
        myDynHelpLabels(1).Left = (myFirstMenuLeft + myprevMenusWidth) + 8
        myDynHelpLabels(1).Top = 8
        If Me.BackColor = Color.RoyalBlue Then
            myDynHelpLabels(1).ForeColor = Color.White
        End If
        If Me.BackColor = Color.Black Then
            myDynHelpLabels(1).ForeColor = Color.White
            myDynHelpLabels(1).BackColor = Color.Transparent
        End If
        myHelpLabelsLeft = (myFirstMenuLeft + myprevMenusWidth)
        Me.Controls.Add(myDynHelpLabels(1))
        AddHandler myDynHelpLabels(1).Click, AddressOf lblHelp1_Click
        AddHandler myDynHelpLabels(1).MouseLeave, AddressOf lblHelp1_MouseLeave
        AddHandler myDynHelpLabels(1).MouseMove, AddressOf lblHelp1_MouseMove
        AddHandler myDynHelpLabels(1).MouseUp, AddressOf lblHelp1_MouseUp
    End Sub
    ''' <summary>
    ''' Records Desktop's left and width both in the desktop fields, which place the first menu.txt
    ''' label, and in the running layout fields.
    ''' </summary>
    Public Sub myDynDesktopLabel()
        Dim myDynDesktopLabels() As Label
        ReDim Preserve myDynDesktopLabels(1)
        myDynDesktopLabels(1) = New Label

        myDynDesktopLabels(1).AutoSize = True
        myDynDesktopLabels(1).Text = "Desktop"
        myDynDesktopLabels(1).Left = (myFirstMenuLeft + myprevMenusWidth) + 8
        myDynDesktopLabels(1).Top = 8
        If Me.BackColor = Color.RoyalBlue Then
            myDynDesktopLabels(1).ForeColor = Color.White
        End If
        If Me.BackColor = Color.Black Then
            myDynDesktopLabels(1).ForeColor = Color.White
            myDynDesktopLabels(1).BackColor = Color.Transparent
        End If
        Me.Controls.Add(myDynDesktopLabels(1))
        AddHandler myDynDesktopLabels(1).Click, AddressOf lblDesktop1_Click
        AddHandler myDynDesktopLabels(1).MouseMove, AddressOf lblDesktop1_MouseMove
        AddHandler myDynDesktopLabels(1).MouseLeave, AddressOf lblDesktop1_MouseLeave
        AddHandler myDynDesktopLabels(1).MouseUp, AddressOf lblDesktop1_MouseUp
        myDesktopMenuLeft = myDynDesktopLabels(1).Left
        myDesktopMenuWidth = myDynDesktopLabels(1).Width
        myFirstMenuLeft = myDynDesktopLabels(1).Left
        myprevMenusWidth = myDynDesktopLabels(1).Width
    End Sub
    Public Sub myDynTimeLabel()
     
    End Sub
    ''' <summary>
    ''' Lists the files and then the subfolders of Menus\&lt;myMenuLabelName&gt; by name in
    ''' ListBox1. It then adds one ContextMenuStrip1 item per entry in the same order, so ListBox
    ''' index x-1 matches menu item x-1. The menu ends with a separator and "Open this Menu's
    ''' Folder".
    ''' </summary>
    Public Sub myFillMenu()
        On Error GoTo myErr
        Cursor.Current = Cursors.WaitCursor

        Dim aryFiles() As String
        Dim aryDirs() As String
        ' Build current directory string
        Dim myFPath As String = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName
        Dim myisdir As Boolean = System.IO.Directory.Exists(myFPath)
        ' On the first use of a menu name, the folder is created, two messages are shown and the
        ' folder is opened in the shell. Listing then goes on with the empty folder, so the menu
        ' holds only the two closing items.
        If myisdir = True Then
        Else
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Menus\" & myMenuLabelName)
            MessageBox.Show(myMenuLabelName & ": folder created for first run. ", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Application.DoEvents()
            MsgBox("The Folder for the Menu: " & """" & myMenuLabelName & """" & " will open so you can copy shortcuts to it." & vbCr & vbCr & _
                "Menu Folder location: " & My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName)
            Process.Start(My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName)
        End If
        ' Update the listbox with the files
        aryFiles = Directory.GetFiles(myFPath)
        ListBox1.Items.Clear()
        ' Clear contextmenu items
        ContextMenuStrip1.Items.Clear()
        Dim z As Object
        For z = 1 To ContextMenuStrip1.Items.Count - 1
            On Error Resume Next
            ContextMenuStrip1.Items.Remove(z)

        Next
        Dim varFilePath As String 
        For Each varFilePath In aryFiles
            ' Add the filename not the full path
            ListBox1.Items.Add(Path.GetFileName(varFilePath))
        Next
        aryDirs = Directory.GetDirectories(myFPath)
        Dim varFolderPath As String 
        For Each varFolderPath In aryDirs
            ListBox1.Items.Add(Path.GetFileName(varFolderPath))
        Next
        
        Dim x As Object
        ' ListBox indexes start at 0, so the 1-based counter reads item x-1.
        For x = 1 To ListBox1.Items.Count Step 1
            Dim Item As String = ListBox1.Items(x - 1)
            Dim fileInfoData As New SHFILEINFO
            ImageList1.Images.Clear()

            myFname = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & (ListBox1.Items(x - 1))

            ' Asks the shell for the small icon of each path, which puts an icon handle into
            ' fileInfoData.hIcon for Icon.FromHandle.
            SHGetFileInfo(myFname, _
                                FileAttributes.Normal, _
                                fileInfoData, _
                                Marshal.SizeOf(fileInfoData), _
                                FileInfoFlags.IncludeIconIn Or _
                                FileInfoFlags.Icon Or FileInfoFlags.SmallIcon)
            Dim ic As Icon = Icon.FromHandle(fileInfoData.hIcon)
            ImageList1.Images.Add(ic)

            ' Shortcut names are shown without ".lnk": "Notepad.lnk" has 11 characters, so the
            ' left 7 give "Notepad".
            If Item Like "*.lnk" Then
                ContextMenuStrip1.Items.Add(Microsoft.VisualBasic.Left(Item, Len(Item) - 4))
            Else
                ContextMenuStrip1.Items.Add(Item)
            End If

            ContextMenuStrip1.Items.Item(x - 1).Image = ic.ToBitmap
            ' The item keeps its own bitmap, so the shell's icon is released.
            DestroyIcon(fileInfoData.hIcon)
            ' Name keeps the entry's full path, while Text shows the short name.
            ContextMenuStrip1.Items.Item(x - 1).Name = myFname
        Next x
        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Open this Menu's Folder")
        Cursor.Current = Cursors.Default
        Exit Sub
' Shows the error, restores the cursor and resumes with the next statement, so one failing entry
' does not stop the others.
myErr:
        Select Case Err.Number
        End Select
        MsgBox("myFillMenu - Error: " & Err.Number & " " & Err.Description)
        Cursor.Current = Cursors.Default
        Resume Next
        ContextMenuStrip1.Show(Me, New Point(Me.Left, Me.Top))
        Exit Sub
        On Error Resume Next
        ShellExecute(0, Nothing, myFPath, Nothing, Nothing, SW_SHOWNORMAL)


    End Sub

End Class
End Namespace
