Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real frmMain in the program's own folder, raising the events that a click raises and
''' answering each message box that it opens.
''' </summary>
Friend Module Bar
    Public ReadOnly Dir As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Public ReadOnly Menus As String = Path.Combine(Dir, "Menus")
    Public ReadOnly Config As String = Path.Combine(Dir, "Config")
    Public ReadOnly Desktops As String = Path.Combine(Dir, "Desktops")

    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpsz2 As String) As Integer
    Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Private Declare Function GetGuiResources Lib "user32" (ByVal hProcess As IntPtr, ByVal uiFlags As Integer) As Integer

    ''' <summary>Leaves the folders as a later run finds them, with this menu.txt and theme.</summary>
    Public Sub Prepare(ByVal menu As String, Optional ByVal hideDT As String = "False")
        Clean()
        Directory.CreateDirectory(Menus)
        Directory.CreateDirectory(Config)
        File.WriteAllText(Path.Combine(Config, "menu.txt"), menu)
        File.WriteAllText(Path.Combine(Config, "theme.os"), "Color.Black" & vbCrLf)
        My.MySettings.Default.HideDT = hideDT
    End Sub

    Public Sub Clean()
        For Each folder In {Menus, Config, Desktops}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Next
        For Each profile In {"USERPROFILE", "ALLUSERSPROFILE"}
            Environment.SetEnvironmentVariable(profile, Nothing)
        Next
        DesktopWasShown()
    End Sub

    ''' <summary>Starts the bar as My.Application does: Load runs when it is shown.</summary>
    Public Function Start(Optional ByRef said As List(Of String) = Nothing) As frmMain
        Dim bar As frmMain = Nothing
        said = Answering(Sub()
                             bar = New frmMain
                             bar.Show()
                         End Sub)
        Return bar
    End Function

    Public Sub CloseAll()
        For Each frm In Application.OpenForms.Cast(Of Form)().ToArray()
            frm.Close()
        Next
    End Sub

    ''' <summary>Runs the action, closing each message box that it opens; returns their texts.</summary>
    Public Function Answering(ByVal action As Action) As List(Of String)
        Dim said As New List(Of String)
        Using answer As New Timer With {.Interval = 50}
            AddHandler answer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                        said.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                    Next
                End Sub
            answer.Start()
            action()
        End Using
        Return said
    End Function

    ''' <summary>Raises a control's event through its protected On method, as the control does.</summary>
    Public Function Raise(ByVal target As Object, ByVal onEvent As String, ByVal e As EventArgs) As List(Of String)
        Dim method = target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing)
        Return Answering(Sub() method.Invoke(target, {e}))
    End Function

    Public Function Click(ByVal target As Control) As List(Of String)
        Return Raise(target, "OnClick", EventArgs.Empty)
    End Function

    Public Function Mouse(ByVal target As Control, ByVal onEvent As String) As List(Of String)
        Return Raise(target, onEvent, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
    End Function

    ''' <summary>Clicks a label of the bar as a user does: down, click, up.</summary>
    Public Function ClickLabel(ByVal bar As frmMain, ByVal text As String) As List(Of String)
        Dim target = LabelOf(bar, text)
        Mouse(target, "OnMouseDown")
        Dim said = Click(target)
        Mouse(target, "OnMouseUp")
        Return said
    End Function

    Public Function ClickItem(ByVal bar As frmMain, ByVal text As String) As List(Of String)
        Dim item = bar.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = text)
        Return Raise(bar.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Function

    Public Function LabelOf(ByVal bar As frmMain, ByVal text As String) As Label
        Return bar.Controls.OfType(Of Label)().First(Function(l) l.Text = text)
    End Function

    ''' <summary>The bar's labels from left to right, the clock left out.</summary>
    Public Function Labels(ByVal bar As frmMain) As String()
        Return bar.Controls.OfType(Of Label)().Where(Function(l) l IsNot bar.lblTime).OrderBy(Function(l) l.Left).Select(Function(l) l.Text).ToArray()
    End Function

    Public Function Items(ByVal bar As frmMain) As String()
        Return bar.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) If(TypeOf i Is ToolStripSeparator, "-", i.Text)).ToArray()
    End Function

    ''' <summary>Writes an executable script that leaves a file "&lt;its path&gt;.ran" when it runs.</summary>
    Public Function Runnable(ByVal file As String, Optional ByVal body As String = "touch ""$0.ran""") As String
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & body & vbLf)
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
        Return file
    End Function

    ''' <summary>Whether the script ran, waiting for it a while.</summary>
    Public Function Ran(ByVal file As String) As Boolean
        Return Appears(file & ".ran")
    End Function

    ''' <summary>Whether the file appears within five seconds.</summary>
    Public Function Appears(ByVal file As String) As Boolean
        For i = 1 To 100
            If IO.File.Exists(file) Then Return True
            Threading.Thread.Sleep(50)
        Next
        Return False
    End Function

    ''' <summary>The icons (user objects) that the program holds.</summary>
    Public Function IconsHeld() As Integer
        Return GetGuiResources(Process.GetCurrentProcess().Handle, 1)
    End Function

    ''' <summary>Whether the desktop window (Progman) was shown; shows it again.</summary>
    Public Function DesktopWasShown() As Boolean
        Return ShowWindow(FindWindowEx(0, 0, "Progman", Nothing), SW_SHOW) <> 0
    End Function
End Module

''' <summary>Closes what a test opened and removes the folders it wrote.</summary>
Public MustInherit Class BarTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Clean()
    End Sub
End Class
