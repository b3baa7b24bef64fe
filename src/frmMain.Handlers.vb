' Handles the events of the main form, a toolbar window that the shell treats as an application
' bar docked to the top edge of the screen. The form's MouseMove handler receives the shell's
' appbar notifications and answers them through SHAppBarMessage, using the shared BarData
' structure. The exit paths later unregister that same structure with ABM_REMOVE. Most menu and
' label handlers pass a fixed folder or program path to ShellExecute, or show the machine name,
' user and memory figures in message boxes. A timer refreshes the clock label on each tick and can
' hide the desktop window, and the command box starts whatever is typed when Enter is pressed.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace FenreRo
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Every branch below reads and rewrites the shared BarData, so its hWnd and other fields must
	''' stay intact between calls for the shell to recognise the bar.
	''' </summary>
	Private Sub frmMain_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
		Dim Msg As Object
		' Lock is a Static local, so it keeps its value across calls; the body below runs only
		' while it is False.
		Static Lock As Boolean
		Dim retVal As Integer
		
		' The shell's callback (uCallbackMessage 512, a mouse move) carries its message in X, in pixels.
		Msg = eventArgs.X
		If Not Lock Then
			
			bAutoHide = False
			Select Case Msg
			' Code 6 forwards ABM_ACTIVATE, which tells the shell that the bar was activated so it
			' can keep the bar's stacking order in step.
			Case 6
				retVal = SHAppBarMessage(ABM_ACTIVATE, BarData)
				
			' Code 71 tells the shell, through ABM_WINDOWPOSCHANGED, that the bar window moved or
			' changed size.
			Case 71
				retVal = SHAppBarMessage(ABM_WINDOWPOSCHANGED, BarData)
				
			Case 0
				' Proposes the whole screen on the top edge. On a 1920 by 1080 display the
				' rectangle is (0,0)-(1920,1080). ABM_QUERYPOS then trims it so it does not
				' overlap other bars, leaving Top at 0 when no other bar uses that edge.
				retVal = SetRect(BarData.rc, 0, 0, GetSystemMetrics(SM_CXSCREEN), GetSystemMetrics(SM_CYSCREEN))
				BarData.uEdge = ABE_TOP
				retVal = SHAppBarMessage(ABM_QUERYPOS, BarData)
				' Auto-hide path: reserves only a 2-pixel strip before asking the shell to
				' register the bar as auto-hiding.
				If bAutoHide Then BarData.rc.Bottom = BarData.rc.Top + 2 : retVal = SHAppBarMessage(ABM_SETPOS, BarData)
				If bAutoHide Then
					BarData.lParam = -1
					retVal = SHAppBarMessage(ABM_SETAUTOHIDEBAR, BarData)
					' A zero return means the shell refused the auto-hide registration, and
					' bAutoHide is cleared so the docked path below runs. Otherwise the window is
					' placed 42 pixels above the strip with a height of 25, so it sits mostly
					' off-screen.
					If retVal = 0 Then bAutoHide = False Else retVal = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top - 42, BarData.rc.Right - BarData.rc.Left, 25, SWP_NOACTIVATE)
				End If
				' Docked path: reserves a 30-pixel strip (Top 0 gives Bottom 30) and commits it
				' with ABM_SETPOS. It then fits the window to that strip, Right minus Left wide
				' (1920 in the example) and 30 high, without activating it.
				If Not bAutoHide Then BarData.rc.Bottom = BarData.rc.Top + 30 : retVal = SHAppBarMessage(ABM_SETPOS, BarData) : retVal = SetWindowPos(BarData.hWnd, HWND_TOP, BarData.rc.Left, BarData.rc.Top, BarData.rc.Right - BarData.rc.Left, 30, SWP_NOACTIVATE)
				
			Case 2
				' Code 2 only sounds a beep.
				Beep()
				
			End Select
			Lock = False
		End If
		
	End Sub
	
	Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
	End Sub
	
	Private Sub Image1_Click()
		
	End Sub
	
	Private Sub Image1_MouseMove(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
		
	End Sub
	
	Private Sub imgLogo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgLogo.MouseMove
		ToolTip1.SetToolTip(imgLogo, "FenreRo")
	End Sub
	
	Private Sub imgLogo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgLogo.Click
		' Shows the default instance of the about form without a modal wait, so repeated clicks
		' reuse the same form.
		frmAboutDKMC.Show()
	End Sub
	
	
	Private Sub lblEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblEdit.Click
		
	End Sub
	
	Private Sub lblEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblEmail.Click
		' Any raised error is ignored, and the ShellExecute return value is discarded, so a failed
		' launch is not reported to the user.
		On Error Resume Next
		Call ShellExecute(Me.Handle.ToInt32, "open", "C:\Program Files\Microsoft Office\Office11\outlook.exe", "", "", SW_SHOWNORMAL)
	End Sub
	
	Private Sub lblEng_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblEng.Click
		
	End Sub
	
	Private Sub lblFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblFile.Click
		
	End Sub
	
	Private Sub lblHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblHelp.Click
		
	End Sub
	
	Private Sub lblInternet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInternet.Click
		
	End Sub
	
	Private Sub lblmenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblmenu.Click
		' Maps the clicked label to its position in the lblmenu control array.
		Dim Index As Short = lblmenu.GetIndex(eventSender)
        ' MenuClicked is set for every index, including the ones that do nothing below.
        MenuClicked = True
		Select Case Index
			Case 0
			Case 1
			Case 2
			Case 3
				' Only index 3 does anything: it starts the same mail program as the email label.
				On Error Resume Next
                Call ShellExecute(Me.Handle.ToInt32, "open", "C:\Program Files\Microsoft Office\Office11\outlook.exe", "", "", SW_SHOWNORMAL)
            Case 4
			Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case Else
		End Select
    End Sub
	
	Private Sub lblmenu_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblmenu.MouseMove
		Dim Index As Short = lblmenu.GetIndex(eventSender)
		On Error Resume Next
		' Records which menu label the pointer was last over in the shared LastIndex.
		LastIndex = Index
	End Sub
	
	Private Sub lblNetwork_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblNetwork.Click
		
	End Sub
	
	Private Sub lblOffice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblOffice.Click
		
	End Sub
	
	Private Sub lblProgramming_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblProgramming.Click
		
	End Sub
	
	Private Sub lblShop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblShop.Click
		
	End Sub
	
	Private Sub lblShortcuts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblShortcuts.Click
		
	End Sub
	
	Private Sub lblTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblTime.Click
		txtTime.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' Starts the date and time applet through rundll32. vbMinimizedFocus starts it minimized
		' with focus, and Shell returns without waiting for it to close.
		Call Shell("rundll32.exe shell32.dll,Control_RunDLL timedate.cpl", vbMinimizedFocus)
	End Sub
	
	
	Private Sub lblTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTime.MouseDown
		
	End Sub
	
	Private Sub lblTime_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTime.MouseHover
		lblTime.Cursor = System.Windows.Forms.Cursors.Arrow
	End Sub
	
	Private Sub lblTime_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTime.MouseMove
		' The tooltip text is rebuilt on every move, giving today's date in the current culture's
		' long date format.
		ToolTip1.SetToolTip(lblTime, FormatDateTime(Today, DateFormat.LongDate))
	End Sub
	
	Private Sub lblTools_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblTools.Click
		
	End Sub
	
	Private Sub lblWindows_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblWindows.Click
		
	End Sub
	
	
	Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim msMemory As modUser.MemoryStatus
		With msMemory
			' GlobalMemoryStatus requires dwLength to hold the structure's byte size before the
			' call, and Len supplies that size.
			.dwLength = Len(msMemory)
			Call GlobalMemoryStatus(msMemory)
            ' Four message boxes follow one after another; each must be dismissed before the next
            ' appears.
            MsgBox("FenreRo" & vbCr & vbCr & vbCr & "This menu bar is for allowing quick access your most used" & vbCr & vbCr & "applications and shortcuts." & vbCr)
			' The "##,##0" mask adds group separators and shows at least one digit, so 536870912
			' becomes "536,870,912" and 0 stays "0". dwMemoryLoad is a percentage from 0 to 100.
			MsgBox("Total physical memory: " & VB6.Format(msMemory.dwTotalPhys, "##,##0") & vbCr & "Available physical memory: " & VB6.Format(msMemory.dwAvailPhys, "##,##0") & vbCr & "Memory load: " & VB6.Format(msMemory.dwMemoryLoad, "##,##0"), MsgBoxStyle.Information, "Memory Status")
			
			MsgBox(modUser.GetMachineName(), MsgBoxStyle.Information, "PC Name")
            MsgBox(GetUser(), MsgBoxStyle.Information, "Current User")
        End With

    End Sub
	
	Public Sub mnuActiveApps_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' ShellExecute with the open verb opens a folder in a shell window or starts a program.
		' The handlers below repeat this with other fixed paths, and none of them checks the
		' return value.
		Call ShellExecute(Me.Handle.ToInt32, "open", "U:\VB\PRITAREN\Active Apps", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        fillMenu()
	End Sub
	
	Public Sub mnuAdmin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		
	End Sub
	
	Public Sub mnuColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	Public Sub mnuEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "C:\Program Files\Microsoft Office\Office11\outlook.exe", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim frm As System.Windows.Forms.Form
		
		' A nonzero hWnd means the bar was registered. ABM_REMOVE releases the reserved strip at
		' the top of the screen, and it must run before End, because End stops the process without
		' further cleanup.
		If BarData.hWnd Then Call SHAppBarMessage(ABM_REMOVE, BarData)
		
		
		' ToArray takes a snapshot first, because each Close removes the form from OpenForms, and
		' changing the collection during the loop would throw.
		For Each frm In My.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToArray()
			frm.Close()
			frm = Nothing
		Next frm
		
		
		' End terminates the process at once, so no later form events run.
		Me.Close()
		End
		
	End Sub
	
	Public Sub mnuPritaren_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Any error raised by the launch jumps to Bad_File, which reports the error number in a
		' message box.
		On Error GoTo Bad_File
		Call ShellExecute(Me.Handle.ToInt32, "open", "F:\PRITAREN\", "", "", SW_SHOWNORMAL)
		Exit Sub
Bad_File: 
		Select Case Err.Number
			Case 52
                MsgBox("Error - 53")
				
			Case Else
                MsgBox("Error - " & Err.Number)
        End Select
    End Sub
	
	Public Sub mnuInspection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "H:\INSPECT", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuInterBrowser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "C:\Program Files\Internet Explorer\IEXPLORE.EXE", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuInterFTP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "C:\Program Files\SmartFTP\SmartFTP.exe", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuInvoices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "F:\PRITAREN\INVOICES\", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Private Sub mnuItem0_Click(ByRef Index As Short)
		
	End Sub
	
	Public Sub mnuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Exit Sub
        On Error GoTo Item_Error
        ' The path joins the SHORTCUTS folder under the program directory with the second entry in
        ' ListBox1, at index 1.
        Dim strPath As String = My.Application.Info.DirectoryPath & "\SHORTCUTS\" & Me.ListBox1.Items(1)
        On Error Resume Next
        Call ShellExecute(0, vbNullString, strPath, vbNullString, vbNullString, SW_SHOWNORMAL)
        Exit Sub
Item_Error:
        MsgBox("Shortcuts Error - Cannot open!", MsgBoxStyle.Critical, "Error")
	End Sub
	
	Public Sub mnuLocalVBApps_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "C:\PRITAREN\MY_DOCUMENTS\VB LOCAL", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuMemory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim msMemory As modUser.MemoryStatus
		
		With msMemory
			' Same memory query as the about handler, but only the memory box is shown.
			.dwLength = Len(msMemory)
			Call GlobalMemoryStatus(msMemory)
            MsgBox("Total physical memory: " & VB6.Format(msMemory.dwTotalPhys, "##,##0") & vbCr & "Available physical memory: " & VB6.Format(msMemory.dwAvailPhys, "##,##0") & vbCr & "Memory load: " & VB6.Format(msMemory.dwMemoryLoad, "##,##0"), MsgBoxStyle.Information, "Memory Status")
        End With
		
	End Sub
	
	Public Sub mnuNetMail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "H:\NETMAIL\", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuOffJBW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "C:\Documents and Settings\jdoe.PRITAREN\Desktop\JOBBOSS PROGRAMS", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuPCName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Shows the name returned by GetMachineName in an information box.
		MsgBox(modUser.GetMachineName(), MsgBoxStyle.Information, "PC Name")
	End Sub
	
	Public Sub mnuScans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "F:\PRITAREN\SCANS\", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuShopDNC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "H:\DNC\", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuShortcuts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	Public Sub mnuTemp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "H:\TEMP\", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuUserDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "u:\", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Public Sub mnuUserName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        MsgBox(GetUser(), MsgBoxStyle.Information, "Current User")

    End Sub
	
	Public Sub mnuWebsite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call ShellExecute(Me.Handle.ToInt32, "open", "F:\PRITAREN\WEBDESIGN\PRITAREN_WEBSITE\PRITAREN", "", "", SW_SHOWNORMAL)
        
    End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim res As Integer

        On Error GoTo Time_Error
        lblTime.Text = TimeOfDay
        ' Overwrites the previous assignment with the short time in the current culture, for
        ' example "3:07 PM".
        lblTime.Text = Now.ToShortTimeString
        ' HideDT is a text setting compared with the string "True", so the desktop is hidden only
        ' when the setting holds that value.
        If My.Settings.HideDT = "True" Then
            ' "Progman" is the window class of the desktop. Hiding it with SW_HIDE hides the
            ' desktop icons. Because this runs on every tick, the window is hidden again if it
            ' comes back.
            res = FindWindowEx(0, 0, "Progman", Nothing)
            ShowWindow(res, SW_HIDE)
        End If
        Exit Sub
Time_Error:

        ' Resume Next continues with the statement after the one that failed, so the clock update
        ' still finishes. Codes 0 and 20 resume silently; code 7 and all others show a box first.
        ' Because this runs on every tick, a recurring error shows a box each time.
        Select Case Err.Number
            Case 7
                MsgBox("Time - Out of Memory. (" & Err.Number & ")" & "  " & Err.Description)
                Resume Next
            Case 0
                Resume Next
            Case 20
                Resume Next
            Case Else
                MsgBox("Time - Error: " & Err.Number & "  " & Err.Description)
                Resume Next
        End Select
    End Sub

    Private Sub txtCmdLine_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCmdLine.KeyPress
        On Error GoTo Run_Error

        ' Enter arrives as character 13, which equals the value of Keys.Enter, so the comparison
        ' below detects it.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim sRunFile As String

        If KeyAscii = Keys.Enter Then
            sRunFile = txtCmdLine.Text
            ' The whole text is passed as a single file name. Documents, folders and programs can
            ' be opened this way, but a program followed by arguments does not start and goes to
            ' Run_Error instead.
            System.Diagnostics.Process.Start(sRunFile)
        End If

        ' Writes the same character back. KeyAscii is 0 only for a NUL character, which is then
        ' marked handled so the box ignores it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        Exit Sub
Run_Error:
        Select Case Err.Number
            Case Else
                ' After the message, Resume Next continues after Process.Start, so the key is
                ' still processed normally.
                MsgBox("Command Run - Error: " & Err.Number & " " & Err.Description, MsgBoxStyle.Information, "FenreRo - Run")
                Resume Next
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Button1.Click
        ' Same unregistration as the exit menu, but it ends the process without closing the other
        ' forms first.
        If BarData.hWnd Then Call SHAppBarMessage(ABM_REMOVE, BarData)
        End
    End Sub

    Private Sub _lblmenu_2_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles _lblmenu_2.Click
       
    End Sub

    Private Sub _lblmenu_3_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles _lblmenu_3.Click

    End Sub

    
    Private Sub _lblmenu_9_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles _lblmenu_9.Click
        ' ContextMenuStrip.Show takes a point relative to the given control, here the form's
        ' client area, so the menu opens with its corner at the label's top-left corner.
        Dim POS As New Point(_lblmenu_9.Left, _lblmenu_9.Top)
        ContextMenuStrip1.Show(Me, POS)
    End Sub

    Private Sub lblmenu_Click(ByRef Index As Short)
        Select Case Index
            Case 0
               
            Case 1
               
            Case 2
               
            Case 3
                On Error Resume Next
               
            Case 4
               
            Case 5

            Case 6

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case Else

        End Select

    End Sub


   

    Private Sub ContextMenuStrip1_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles ContextMenuStrip1.Click

    End Sub

    Private Sub ContextMenuStrip1_ContextMenuStripChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles ContextMenuStrip1.ContextMenuStripChanged

    End Sub

    Private Sub ContextMenuStrip1_GotFocus( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles ContextMenuStrip1.GotFocus

    End Sub

    Private Sub ContextMenuStrip1_ItemAdded( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.ToolStripItemEventArgs) _
        Handles ContextMenuStrip1.ItemAdded
  
    End Sub
End Class
End Namespace
