' Builds a drop-down menu when one of the form's top labels is clicked, and acts on the item
' picked from it. The label handlers set myMenuLabelName on MouseDown or MouseUp, before Click
' fires. ContextMenuStrip1_ItemClicked then reads that name to pick a folder: the user or
' all-users desktop for "UserDesktop", otherwise the app's Menus\<label>\ folder. It tries to
' start the clicked entry from that folder. Control then always reaches a shared command section
' that matches fixed item texts such as Exit, the three themes and the desktop-icon toggles. Hover
' handlers make a label bold and widen it, and leaving the label restores it.
Imports Microsoft.VisualBasic.Compatibility

Namespace FenreRo
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'for determining which directory to make menu from..


    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        ' Errors go to leftClickErr only until an On Error Resume Next below runs. That statement
        ' replaces this handler for the rest of the call, so after a launch attempt, errors in the
        ' command section are skipped silently rather than reported.
        On Error GoTo leftClickErr

        Dim myFileName As String
        Dim bolmyFileDt As Boolean
        Dim bolmyFUrl As Boolean


        ' "File" and "Help" match empty cases and drop to the Menus folder lookup below, as do
        ' labels named from menu.txt through Case Else. Command items such as Exit or About also
        ' go through that launch attempt first: starting a path that does not exist fails, the
        ' failure is skipped, and control reaches myMenuCommands.
        Select Case myMenuLabelName
            Case "File"

            Case "Help" ' help options were moved to the right click now.

            Case "UserDesktop"

                ' myUsersDesktop already ends with a backslash, set in lblDesktop1_Click. The item
                ' text is tried first as an exact file name there.
                myFileName = myUsersDesktop & e.ClickedItem.Text

                bolmyFileDt = IO.File.Exists(myFileName)
                bolmyFUrl = IO.File.Exists(myFileName & ".URL")
                ' With no exact file, the lookup order is: user desktop .lnk, then all-users .lnk,
                ' then a user desktop folder, then the all-users path as typed. For an item
                ' "Notes" that means ...\Desktop\Notes.lnk in each folder, then the folder
                ' ...\Desktop\Notes.
                If bolmyFileDt = False Then
                    myFileName = myUsersDesktop & e.ClickedItem.Text & ".lnk"
                    Dim bolmyFileAll As Boolean = IO.File.Exists(myFileName)
                    If bolmyFileAll = True Then
                        ' The first match is started and control jumps to the command section.
                        ' From this point a failing Process.Start is skipped instead of reaching
                        ' leftClickErr.
                        On Error Resume Next
                        Process.Start(myFileName)
                        GoTo myMenuCommands
                    End If
                    myFileName = myAllUsersDesktop & e.ClickedItem.Text & ".lnk"
                    bolmyFileAll = IO.File.Exists(myFileName)
                    If bolmyFileAll = True Then
                        On Error Resume Next
                        Process.Start(myFileName)
                        GoTo myMenuCommands
                    End If
                    'could be a folder
                    myFileName = myUsersDesktop & e.ClickedItem.Text
                    Dim bolmyFolder As Boolean = IO.Directory.Exists(myFileName)
                    If bolmyFolder = True Then
                        On Error Resume Next
                        Process.Start(myFileName)
                        GoTo myMenuCommands
                    End If
                    'could be a foler, for all users desktop
                    myFileName = myAllUsersDesktop & e.ClickedItem.Text
                    ' Last resort, started without checking that it exists. If nothing is there
                    ' the failure is skipped and nothing opens.
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                Else
                    ' An exact file name in the user desktop wins over every .lnk or folder of the
                    ' same name.
                    myFileName = myUsersDesktop & e.ClickedItem.Text
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                End If
                If bolmyFUrl = False Then
                    myFileName = myUsersDesktop & e.ClickedItem.Text & ".url"
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                Else
                    myFileName = myUsersDesktop & e.ClickedItem.Text & ".URL"
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                End If

                'maybe all user's desktop.
                If bolmyFileDt = False Then
                    myFileName = myAllUsersDesktop & e.ClickedItem.Text & ".lnk"
                    Dim bolmyFileAll As Boolean = IO.File.Exists(myFileName)
                    If bolmyFileAll = True Then

                    Else
                        myFileName = myAllUsersDesktop & e.ClickedItem.Text
                    End If
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                Else
                    myFileName = myAllUsersDesktop & e.ClickedItem.Text
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                End If
                If bolmyFUrl = False Then
                    myFileName = myAllUsersDesktop & e.ClickedItem.Text & ".url"
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                Else
                    myFileName = myAllUsersDesktop & e.ClickedItem.Text & ".URL"
                    On Error Resume Next
                    Process.Start(myFileName)
                    GoTo myMenuCommands
                End If

            ' Any label name read from menu.txt lands here and uses the Menus folder lookup that
            ' follows.
            Case Else

        End Select


        Dim myFileDir As Boolean

        ' The path is <app folder>\Menus\<label>\<item text>. For example, label "Tools" with item
        ' "Calc" gives ...\Menus\Tools\Calc.
        myFileName = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & e.ClickedItem.Text

        bolmyFileDt = IO.File.Exists(myFileName)
        bolmyFUrl = IO.File.Exists(myFileName & ".URL")

        ' With no exact file, the .lnk name is the default. A directory with the exact item name
        ' overrides it, so Process.Start opens that folder instead.
        If bolmyFileDt = False Then
            myFileName = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & e.ClickedItem.Text & ".lnk"

            ' used to test if a file is a directory
            myFileDir = IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & e.ClickedItem.Text)
            If myFileDir = True Then
                myFileName = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & e.ClickedItem.Text
            End If
            ' Only one launch is tried here. Whether or not it succeeds, control jumps to the
            ' command section.
            On Error Resume Next
            Process.Start(myFileName)
            GoTo myMenuCommands

        Else
            ' An exact file in the menu folder is started as is. A file with an extension, such as
            ' Readme.txt, only matches when the item text includes that extension.
            myFileName = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & e.ClickedItem.Text
            On Error Resume Next
            Process.Start(myFileName)
            GoTo myMenuCommands
        End If


        If bolmyFUrl = False Then
            myFileName = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & e.ClickedItem.Text & ".url"
            On Error Resume Next
            Process.Start(myFileName)
        Else
            myFileName = My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName & "\" & e.ClickedItem.Text & ".URL"
            On Error Resume Next
            Process.Start(myFileName)
        End If

' Reached after every launch attempt. Because matching is by item text alone, a shortcut named
' like a command (for example Exit.lnk in Menus\File) is launched and the command also runs.
myMenuCommands:

        Select Case e.ClickedItem.Text

            ' The flag is set before Close, so it is already true when the form's closing events
            ' run.
            Case "Exit"
                myFileExit = True
                Me.Close()

            Case "Open the Menus Folder"
                Process.Start(My.Application.Info.DirectoryPath & "\Menus")

            Case "Open this Menu's Folder"
                ' The desktop menu's folder is the user desktop path worked out in
                ' lblDesktop1_Click. Every other label maps to its own subfolder of Menus.
                If myMenuLabelName = "UserDesktop" Then
                    Process.Start(myUsersDesktop)
                Else
                    'us the name you got in the labels and shortcut files
                    Process.Start(My.Application.Info.DirectoryPath & "\Menus\" & myMenuLabelName)
                End If

            ' The three theme cases differ only in the string used. Each one creates or overwrites
            ' Config\theme.os with one line equal to myOS, then restyles and rebuilds the labels.
            ' Keep the written text and myOS identical, including the trailing space here.
            Case "Classic Theme"
                strmyOSFileName = My.Application.Info.DirectoryPath & "\Config\theme.os"
                myOS = "SystemColors.ButtonFace "
                Dim fisOS As New IO.FileInfo(strmyOSFileName)
                'make a new file for the OS ( operating system) and
                'overwrites it if it exist.
                Dim SWos As IO.StreamWriter = fisOS.CreateText
                'Write the file to make it register
                SWos.WriteLine("SystemColors.ButtonFace ")
                ' Close flushes and releases the file, so it is complete on disk before myTheme
                ' and myCreatDynLabels run.
                SWos.Close()
                Call myTheme()
                Call myCreatDynLabels()

            Case "XP Theme"
                strmyOSFileName = My.Application.Info.DirectoryPath & "\Config\theme.os"
                myOS = "Color.RoyalBlue"
                Dim fisOS As New IO.FileInfo(strmyOSFileName)
                'make a new file for the OS and overwrites it if it exist.
                Dim SWos As IO.StreamWriter = fisOS.CreateText
                'Write the file to make it register
                SWos.WriteLine("Color.RoyalBlue")
                SWos.Close()
                Call myTheme() 'call the theme
                Call myCreatDynLabels()

            Case "Vista Theme (Default)"
                strmyOSFileName = My.Application.Info.DirectoryPath & "\Config\theme.os"
                myOS = "Color.Black"
                Dim fisOS As New IO.FileInfo(strmyOSFileName)
                'make a new file for the OS (operating system) and overwrite it if it exist.
                Dim SWos As IO.StreamWriter = fisOS.CreateText
                'Write the file to make it register
                SWos.WriteLine("Color.Black")
                SWos.Close()
                Call myTheme()
                Call myCreatDynLabels()

            ' Close, like the UserName item below, only echoes the clicked text.
            Case "Close"

                MsgBox("You selected " & e.ClickedItem.Text)

            Case "Assign Menu Labels"

                ' The rebuilt labels come from menu.txt, one label name per line, so the message
                ' shows that layout.
                MsgBox("Add/Change/Remove menu label names from the file: menu.txt" & vbCr & "Type a label name one per line, pressing the Enter key after each one." & vbCr & vbCr & "The file should look similar to this..." & vbCr & vbCr & "Edit" & vbCr & "View" & vbCr & "Tools" & vbCr & "Options" & vbCr & vbCr & vbCr & "Important: Save the changes when prompted.")
                Dim strFileName As String
                strFileName = My.Application.Info.DirectoryPath & "\Config\menu.txt"
                ' Starting a .txt opens the associated editor. WaitForExit blocks this form until
                ' the editor closes, so the labels are rebuilt only from the saved file. An editor
                ' that takes the file into its running instance starts no process to wait for.
                Dim myProc As Process = Process.Start(strFileName)
                If myProc IsNot Nothing Then
                    'wait for exit, then routine is resumed, or immediately!
                    myProc.WaitForExit()
                    'close the process
                    myProc.Close()
                End If
                Call myCreatDynLabels()

            ' A non-constant case: the item matches when its text equals UserName's value at the
            ' moment of the click.
            Case UserName

                MsgBox("You selected " & e.ClickedItem.Text)

            Case "Hide Desktop icons (Default)"
                ' If no Progman window is found the handle is 0 and ShowWindow has no window to
                ' act on. HideDT is still saved.
                Dim DTHandle As Integer
                ' SW_HIDE hides the Progman desktop window and SW_SHOW shows it again.
                DTHandle = FindWindowEx(0, 0, "Progman", vbNullString) 'make sure there is a process for the desktop Progmen
                ShowWindow(DTHandle, SW_HIDE)    'hides the desktop icons
                ' HideDT is stored as the text "True" or "False" and saved at once, so the choice
                ' outlasts the session.
                My.Settings.HideDT = "True"
                My.Settings.Save()

            Case "Show Desktop icons"
                Dim DTHandle As Integer
                DTHandle = FindWindowEx(0, 0, "Progman", vbNullString) 'make sure there is a process for the desktop Progmen
                ShowWindow(DTHandle, SW_SHOW)    'shows the desktop icons
                My.Settings.HideDT = "False"
                My.Settings.Save()
            Case Else

        End Select

        ' Every path ends here. About opens the about form, Readme.txt opens that file from the
        ' app folder, and any other item just exits.
        If e.ClickedItem.Text = "About" Then

            frmAboutDKMC.Show()
            Exit Sub
        ElseIf e.ClickedItem.Text = "Readme.txt" Then
            myFileName = My.Application.Info.DirectoryPath & "\Readme.txt"
            Process.Start(myFileName)
            Exit Sub
        Else
            Exit Sub
        End If

        Exit Sub
' Error 5 (invalid procedure call or argument) exits without a message. Any other error shows its
' number and description, restores the cursor, and Resume Next continues after the failing
' statement.
leftClickErr:

        Select Case Err.Number

            Case 5
                ' Invalid procedure call or argument
                Exit Sub

            Case Else
                MsgBox("Launch menu item - Error: " & Err.Number & " " & Err.Description)
                Cursor.Current = Cursors.Default
        End Select

        Resume Next

    End Sub

    Private Sub HideDTToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ShowDTToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ContextMenuStrip1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Leave

    End Sub

    Private Sub ContextMenuStrip1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.LostFocus

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub lblLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Exit Sub
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Item1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageBox.Show("You clicked the open menu.")
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the form's closing events running.
    ''' </summary>
    Private Sub Item2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageBox.Show("You clicked the exit menu.")
        End
    End Sub

    Private Sub Item3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageBox.Show("You clicked the About menu.")
    End Sub

    Private Sub RefreshDesktopToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    ''' <summary>
    ''' GlobalMemoryStatus fills the structure in place. It needs dwLength set to the structure's
    ''' size first, which Len(m) supplies. Four message boxes then appear one after another.
    ''' </summary>
    Private Sub _lblmenu_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblmenu_12.Click
        Dim m As MemoryStatus
        m.dwLength = Len(m)
        GlobalMemoryStatus(m) ' retrieves info.
        MsgBox("FenreRo" & vbCr & vbCr & vbCr & _
        "This menu bar is for allowing quick access your most used" & vbCr & vbCr & _
        "applications and shortcuts." & vbCr)


        ' "##,##0" groups thousands, so 2147483648 shows as 2,147,483,648. dwMemoryLoad is a
        ' percentage from 0 to 100 and prints without separators.
        MsgBox("Total physical memory: " & VB6.Format(m.dwTotalPhys, _
        "##,##0") & vbCr & "Available physical memory: " & _
        VB6.Format(m.dwAvailPhys, "##,##0") & vbCr & "Memory load: " & _
        VB6.Format(m.dwMemoryLoad, "##,##0"), vbInformation, _
        "Memory Status")
        MsgBox(GetMachineName(), vbInformation, "PC Name")
        MsgBox(GetUser(), vbInformation, "Current User")


    End Sub

    ''' <summary>
    ''' Builds the two-item Help menu and drops it below the bar. Its x is myHelpLabelsLeft plus 8
    ''' and its y is the form's height, both in form coordinates.
    ''' </summary>
    Private Sub lblHelp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHelp1.Click
        On Error GoTo errHelpLable

        Cursor.Current = Cursors.WaitCursor
        Dim i
        ' The strip is shared by all three labels, so it is emptied before each menu is built.
        ContextMenuStrip1.Items.Clear()
        For i = 1 To ContextMenuStrip1.Items.Count - 1
            On Error Resume Next ' look it up, 1 not needed... 
            ContextMenuStrip1.Items.Remove(i)
        Next i

        ' These texts match the About and Readme.txt checks at the end of
        ' ContextMenuStrip1_ItemClicked.
        ContextMenuStrip1.Items.Add("About")
        ContextMenuStrip1.Items.Add("Readme.txt")
        On Error Resume Next 'use this to skip over the double dash problem
        ContextMenuStrip1.Show(Me, New System.Drawing.Point(myHelpLabelsLeft + 8, Me.Height))
        Cursor.Current = Cursors.Default

        Exit Sub

errHelpLable:

        ' Same shape as leftClickErr: error 5 exits quietly and any other error is shown before
        ' resuming.
        Select Case Err.Number

            Case 5
                ' Invalid procedure call or argument
                Exit Sub

            Case Else
                MsgBox("Help Menu - Error: " & Err.Number & " " & Err.Description)
                Cursor.Current = Cursors.Default
        End Select

        Resume Next

        'gets the memory info.
        Dim m As MemoryStatus
        m.dwLength = Len(m)
        GlobalMemoryStatus(m)
        MsgBox("FenreRo allows quick access to your most used applications and shortcuts." & vbCr & "Just drag and drop ""Shortcuts"" to the Menu folder of your choice." & vbCr & vbCr & vbCr & "Total physical memory: " & VB6.Format(m.dwTotalPhys, _
        "##,##0") & vbCr & "Available physical memory: " & _
        VB6.Format(m.dwAvailPhys, "##,##0") & vbCr & "Memory load: " & _
        VB6.Format(m.dwMemoryLoad, "##,##0") & vbCr & vbCr & "Computer Name: " & GetMachineName() & vbCr & vbCr & "Current User: " & GetUser(), vbInformation, "About")

    End Sub

    ''' <summary>
    ''' Builds the File menu of settings and commands. Each text must equal a Case string in
    ''' ContextMenuStrip1_ItemClicked exactly, or clicking it does nothing.
    ''' </summary>
    Private Sub lblFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFile1.Click


        'contextmenustrip is the name
        'first we need to be sure the context menu strip is reset
        'it acumulates otherwise! ;)

        'define myMenuLabelName so we can find the right folder.
        'it is defined by the mouseDown event here

        Cursor.Current = Cursors.WaitCursor
        ContextMenuStrip1.Items.Clear()
        Dim i
        For i = 1 To ContextMenuStrip1.Items.Count - 1
            On Error Resume Next ' look it up, 1 not needed... 
            ContextMenuStrip1.Items.Remove(i)
        Next i


        ContextMenuStrip1.Items.Add("Assign Menu Labels")
        ' With the text "-", Items.Add creates a ToolStripSeparator rather than a clickable item.
        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Classic Theme")
        ContextMenuStrip1.Items.Add("XP Theme")
        ContextMenuStrip1.Items.Add("Vista Theme (Default)")
        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Open the Menus Folder")
        ContextMenuStrip1.Items.Add("-")
        ContextMenuStrip1.Items.Add("Exit")

        On Error Resume Next ' use this to skip over the double dash problem
        ' Shown at the form's left edge, directly below the label's height.
        ContextMenuStrip1.Show(Me, 0, lblFile1.Height)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub _lblmenu_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblmenu_0.Click

    End Sub

    Private Sub txtCmdLine_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCmdLine.TextChanged

    End Sub

    ''' <summary>
    ''' MouseDown fires before Click, so the label name is set before the menu is built and any item
    ''' is clicked.
    ''' </summary>
    Private Sub lblFile1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblFile1.MouseDown
        myMenuLabelName = "File"
    End Sub

    ''' <summary>
    ''' Pairs with lblFile1_MouseMove. Leaving the label undoes the hover only if it is bold, so the
    ''' width returns to its start; for example 40 goes to 50 while hovered and back to 40. sender
    ''' is Object, so these calls are late bound and need a control with Font and Width.
    ''' </summary>
    Private Sub lblFile1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFile1.MouseLeave
        If sender.Font.Bold = (True) Then
            sender.Width = sender.Width - 10
            sender.Font = New Font(Me.Font.SystemFontName, Me.Font.Size, FontStyle.Regular)
        Else
            Exit Sub
        End If
        Exit Sub
    End Sub

    Private Sub lblHelp1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHelp1.MouseDown
        myMenuLabelName = "Help"
    End Sub

    ''' <summary>
    ''' The File, Help and Desktop labels that myCreatDynLabels makes in place of the designer's
    ''' name their menu here, before an item of it is clicked.
    ''' </summary>
    Private Sub lblFile1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        myMenuLabelName = "File"
    End Sub

    Private Sub lblHelp1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        myMenuLabelName = "Help"
    End Sub

    Private Sub lblDesktop1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        myMenuLabelName = "UserDesktop"
    End Sub

    ''' <summary>
    ''' The desktop label reuses the File label's hover logic, so all three labels grow and shrink
    ''' by the same 10 pixels.
    ''' </summary>
    Private Sub lblDesktop1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        lblFile1_MouseMove(sender, e)
    End Sub

    Private Sub lblDesktop1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        lblFile1_MouseLeave(sender, e)
    End Sub

    Private Sub lblHelp1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHelp1.MouseLeave
        ' The bold check stops a second Leave from shrinking the label again.
        If sender.Font.Bold = (True) Then
            sender.Width = sender.Width - 10
            sender.Font = New Font(Me.Font.SystemFontName, Me.Font.Size, FontStyle.Regular)
        Else
            Exit Sub
        End If
        Exit Sub
    End Sub

    Private Sub lblHelp1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHelp1.MouseMove
        ' MouseMove fires many times while hovering. The bold check keeps the widening to a single
        ' step of 10.
        If sender.Font.Bold = False Then
            sender.Width = sender.Width + 10
            sender.Font = New Font(Me.Font.SystemFontName, Me.Font.Size, FontStyle.Bold)
        End If
    End Sub

    Private Sub lblFile1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblFile1.MouseMove

        ' Same single-step widen as the Help label. It is also reached for the desktop label
        ' through lblDesktop1_MouseMove.
        If sender.Font.Bold = (False) Then
            sender.Width = sender.Width + 10
            sender.Font = New Font(Me.Font.SystemFontName, Me.Font.Size, FontStyle.Bold)
        End If
    End Sub

    Private Sub txtTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTime.Click

    End Sub

    Private Sub txtTime_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.DoubleClick

    End Sub

    Private Sub txtTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTime.MouseDown

    End Sub

    Private Sub txtTime_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.MouseHover

    End Sub

    Private Sub txtTime_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtTime.MouseMove

    End Sub

    Private Sub txtTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged

    End Sub

    ''' <summary>
    ''' Works out both desktop folders, fills the menu from them, and shows it below the bar at a
    ''' fixed x of 64. ContextMenuStrip1_ItemClicked later reuses these same paths.
    ''' </summary>
    Private Sub lblDesktop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDesktop1.Click
        'contextmenustrip is the name
        'first we need to be sure the context menu strip is reset
        'it acumulates otherwise! ;)

        'define myMenuLabelName so we can find the right folder.
        'it is defined by the mouseDown event here

        Cursor.Current = Cursors.WaitCursor
        ContextMenuStrip1.Items.Clear()

        Dim i
        For i = 1 To ContextMenuStrip1.Items.Count - 1
            On Error Resume Next ' look it up, 1 not needed...
            ContextMenuStrip1.Items.Remove(i)
        Next i

        'We need to get the profiles' folders, on whatever drive and under whatever name
        '%USERPROFILE%\Desktop\ and %ALLUSERSPROFILE%\Desktop\

        If Environment.UserDomainName = "" Then

            myUsersDesktop = Environ("USERPROFILE") & "\Desktop\"
            myAllUsersDesktop = Environ("ALLUSERSPROFILE") & "\Desktop\"

        Else
            Dim bExists As Boolean = IO.Directory.Exists("C:\Documents and Settings\" & UserName & "." & Environment.UserDomainName & "\Desktop\")
            If bExists Then
                myUsersDesktop = "C:\Documents and Settings\" & UserName & "." & Environment.UserDomainName & "\Desktop\"
            Else
                myUsersDesktop = Environ("USERPROFILE") & "\Desktop\"
            End If

            ' The all-users path does not depend on the domain, so both branches set it the same
            ' way.
            myAllUsersDesktop = Environ("ALLUSERSPROFILE") & "\Desktop\"

        End If

        ' Both fill routines add to the already cleared strip, so the desktop paths above must be
        ' set before they are called.
        myFillMenuAllUsersDesktop()
        myFillMenuUserDesktop()

        On Error Resume Next 'use this to skip over the double dash problem
        ' Drops the menu at the bottom edge of the form, which places it just below the bar.
        ContextMenuStrip1.Show(Me, New System.Drawing.Point(64, Me.Height))
        Cursor.Current = Cursors.Default

        Exit Sub

        If CType(e, MouseEventArgs).Button = MouseButtons.Left Then
            ContextMenuStrip1.Show(Me, CType(e, MouseEventArgs).Location)
        End If

    End Sub

End Class
End Namespace
