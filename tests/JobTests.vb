''' <summary>One test for each job of the bar, driven as a user drives it.</summary>
Public Class JobTests
    Inherits BarTests

    <Fact>
    Public Sub Start_FirstRunFillsTheTopOfTheScreen()
        ' Unlike the other tests this one calls Clean, not Prepare, and the asserts that follow
        ' expect the Menus folder and then the Config folder to be reported as created, in that
        ' order, with theme.os holding Color.Black and menu.txt holding the single label TestMenu.
        Clean()
        Dim said As List(Of String) = Nothing
        Dim bar = Start(said)
        Assert.Equal({"Menus: folder created for first run. ", "Config: folder created for first run. "}, said)
        ' The bar spans the primary screen's full width and is 30 px high, anchored at the top
        ' left corner.
        Assert.Equal(New Rectangle(0, 0, Screen.PrimaryScreen.Bounds.Width, 30), bar.Bounds)
        Assert.Equal(Color.Black, bar.BackColor)
        Assert.NotNull(bar.BackgroundImage)
        Assert.Equal("Color.Black", File.ReadAllText(Path.Combine(Config, "theme.os")).Trim())
        Assert.Equal("TestMenu", File.ReadAllText(Path.Combine(Config, "menu.txt")).Trim())
        ' Labels run File, Desktop, the menu.txt names, then Help, and the command box and the
        ' clock follow further to the right.
        Assert.Equal({"File", "Desktop", "TestMenu", "Help"}, Labels(bar))
        Assert.True(LabelOf(bar, "Help").Right < bar.txtCmdLine.Left)
        Assert.True(bar.txtCmdLine.Right < bar.lblTime.Left)
        ' A mouse move over the bar is no message from the shell: the appbar is left as it is.
        Dim barData = GetType(frmMain).GetField("BarData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim data As APPBARDATA = barData.GetValue(bar)
        ' Zeroing rc.Bottom and storing it back gives a marker value that any rewrite of the field
        ' during the mouse move would replace.
        data.rc.Bottom = 0
        barData.SetValue(bar, data)
        ' The point (100, 10) lies inside the 30 px high bar.
        Raise(bar, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 100, 10, 0))
        Assert.Equal(0, CType(barData.GetValue(bar), APPBARDATA).rc.Bottom)
    End Sub

    <Fact>
    Public Sub MenuLabel_ListsItsFolderFilesFirst()
        Prepare("Tools")
        Dim folder = Directory.CreateDirectory(Path.Combine(Menus, "Tools")).FullName
        ' The folder holds a subfolder and two shortcuts whose extensions differ only in case.
        Directory.CreateDirectory(Path.Combine(folder, "Sub"))
        File.WriteAllText(Path.Combine(folder, "Mail.lnk"), "")
        File.WriteAllText(Path.Combine(folder, "Old.LNK"), "")
        Dim bar = Start()
        ' The icon count is taken before the click so the next assert can show that building the
        ' menu leaves it unchanged.
        Dim icons = IconsHeld()
        Assert.Empty(ClickLabel(bar, "Tools"))
        Assert.Equal(icons, IconsHeld())
        Assert.True(bar.ContextMenuStrip1.Visible)
        Dim shown = Items(bar)
        ' The two files are sorted before comparing because their order is not asserted.
        ' "Mail.lnk" shows as Mail while "Old.LNK" keeps its extension, so only the lowercase
        ' ".lnk" is stripped.
        Assert.Equal({"Mail", "Old.LNK"}, shown.Take(2).OrderBy(Function(s) s))
        ' After the files come the subfolder, a separator and the entry that opens the folder.
        Assert.Equal({"Sub", "-", "Open this Menu's Folder"}, shown.Skip(2))
        ' The first three items, meaning both files and the subfolder, each carry an image.
        Assert.All(bar.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().Take(3), Sub(i) Assert.NotNull(i.Image))
    End Sub

    <Fact>
    Public Sub MenuEntry_StartsTheFileOfThatName()
        Prepare("Tools")
        Dim folder = Directory.CreateDirectory(Path.Combine(Menus, "Tools")).FullName
        Dim editor = Runnable(Path.Combine(folder, "Editor.lnk"))
        Dim bar = Start()
        ClickLabel(bar, "Tools")
        ' The item is named "Editor", without ".lnk", yet clicking it must run the shortcut file.
        Assert.Empty(ClickItem(bar, "Editor"))
        Assert.True(Ran(editor))
    End Sub

    <Fact>
    Public Sub FileMenu_ThemesRecolourTheBar()
        Prepare("Tools")
        Dim bar = Start()
        Dim theme = Path.Combine(Config, "theme.os")
        ' Each theme item is paired with the first line it must write to theme.os and the back
        ' colour it must give. The classic line keeps its trailing space. The loop ends on the
        ' default theme, and only then is the background image checked.
        For Each choice In {New With {.Item = "Classic Theme", .Os = "SystemColors.ButtonFace ", .Back = SystemColors.ButtonFace},
                            New With {.Item = "XP Theme", .Os = "Color.RoyalBlue", .Back = Color.RoyalBlue},
                            New With {.Item = "Vista Theme (Default)", .Os = "Color.Black", .Back = Color.Black}}
            ClickLabel(bar, "File")
            Assert.Empty(ClickItem(bar, choice.Item))
            Assert.Equal(choice.Os, File.ReadAllLines(theme)(0))
            Assert.Equal(choice.Back, bar.BackColor)
            ' Switching theme never changes the labels.
            Assert.Equal({"File", "Desktop", "Tools", "Help"}, Labels(bar))
        Next
        Assert.NotNull(bar.BackgroundImage)
    End Sub

    <Fact>
    Public Sub FileMenu_AssignMenuLabelsRebuildsFromTheEditedFile()
        ' menu.txt starts with no label name, so the only label it yields is the one the script
        ' writes.
        Prepare("")
        ' menu.txt itself plays the editor: run, it rewrites itself.
        Runnable(Path.Combine(Config, "menu.txt"), "echo Edited > ""$0""")
        Dim bar = Start()
        ClickLabel(bar, "File")
        Dim said = ClickItem(bar, "Assign Menu Labels")
        ' Exactly one message is shown, and after it the labels are rebuilt from the rewritten
        ' file.
        Assert.StartsWith("Add/Change/Remove menu label names from the file: menu.txt", Assert.Single(said))
        Assert.Equal({"File", "Desktop", "Edited", "Help"}, Labels(bar))
    End Sub

    <Fact>
    Public Sub FileMenu_ExitRemovesTheBarAndShowsTheDesktop()
        ' HideDT is "True", so the desktop starts hidden. Exit must both dispose the bar and show
        ' the desktop again.
        Prepare("Tools", hideDT:="True")
        Dim bar = Start()
        ClickLabel(bar, "File")
        Assert.Empty(ClickItem(bar, "Exit"))
        Assert.True(bar.IsDisposed)
        Assert.True(DesktopWasShown())
    End Sub

    <Fact>
    Public Sub DesktopMenu_ListsBothDesktopsAndHidesTheIcons()
        Prepare("Tools")
        ' The desktops are found from the profiles' folders, wherever those are.
        Environment.SetEnvironmentVariable("ALLUSERSPROFILE", Path.Combine(Desktops, "All Users"))
        Environment.SetEnvironmentVariable("USERPROFILE", Path.Combine(Desktops, "User.Domain"))
        ' The All Users entries are listed before the user's own entries.
        Dim allUsers = Directory.CreateDirectory(Path.Combine(Desktops, "All Users", "Desktop")).FullName
        Dim user = Directory.CreateDirectory(Path.Combine(Desktops, "User.Domain", "Desktop")).FullName
        File.WriteAllText(Path.Combine(allUsers, "Shared.lnk"), "")
        Dim notepad = Runnable(Path.Combine(user, "Notepad.lnk"))
        Dim bar = Start()
        Assert.Empty(ClickLabel(bar, "Desktop"))
        Assert.Equal({"Shared", "Notepad", "-", "Hide Desktop icons (Default)", "Show Desktop icons", "-", "Open this Menu's Folder"}, Items(bar))
        Assert.Empty(ClickItem(bar, "Notepad"))
        Assert.True(Ran(notepad))
        ' Hide stores the text "True" in HideDT and leaves the desktop hidden, and Show then
        ' stores "False" and shows it.
        ClickItem(bar, "Hide Desktop icons (Default)")
        Assert.Equal("True", My.MySettings.Default.HideDT)
        Assert.False(DesktopWasShown())
        ClickItem(bar, "Hide Desktop icons (Default)")
        ClickItem(bar, "Show Desktop icons")
        Assert.Equal("False", My.MySettings.Default.HideDT)
        Assert.True(DesktopWasShown())
    End Sub

    <Fact>
    Public Sub HelpMenu_ShowsTheAboutBox()
        Prepare("Tools")
        Dim bar = Start()
        Assert.Empty(ClickLabel(bar, "Help"))
        ' The Help menu has exactly two items.
        Assert.Equal({"About", "Readme.txt"}, Items(bar))
        Assert.Empty(ClickItem(bar, "About"))
        ' Single also fails if the About box was opened more than once.
        Dim about = Application.OpenForms.OfType(Of frmAboutDKMC)().Single()
        Assert.Contains("Total physical memory: ", about.lblMemory.Text)
        Assert.Equal("Current User: " & Environment.UserName, about.lblUser.Text)
        Assert.Empty(ClickItem(bar, "Readme.txt"))
        Assert.True(File.Exists(Path.Combine(Dir, "Readme.txt")))
    End Sub

    <Fact>
    Public Sub Logo_ShowsTheAboutBox()
        Prepare("Tools")
        Dim bar = Start()
        Assert.Empty(Click(bar.imgLogo))
        Assert.Single(Application.OpenForms.OfType(Of frmAboutDKMC)())
    End Sub

    <Fact>
    Public Sub CommandBox_StartsTheProgramOnEnter()
        Prepare("Tools")
        Dim program = Runnable(Path.Combine(Config, "program"))
        Dim bar = Start()
        bar.txtCmdLine.Text = program
        ' Any key other than Enter must leave the program unrun, which the absent ".ran" file
        ' shows.
        Assert.Empty(Raise(bar.txtCmdLine, "OnKeyPress", New KeyPressEventArgs("x"c)))
        Assert.False(File.Exists(program & ".ran"))
        ' ChrW(13), the carriage return sent by Enter, is the key that runs the box's text.
        Assert.Empty(Raise(bar.txtCmdLine, "OnKeyPress", New KeyPressEventArgs(ChrW(13))))
        Assert.True(Ran(program))
    End Sub

    <Fact>
    Public Sub Clock_ShowsTheTimeAndOpensTheDateAndTimePanel()
        Prepare("Tools")
        Dim log = Path.Combine(Config, "rundll32.log")
        ' RUNDLL32_LOG names the file that will receive the arguments rundll32 is started with.
        Environment.SetEnvironmentVariable("RUNDLL32_LOG", log)
        Dim bar = Start()
        ' The tick is raised directly rather than waited for.
        Raise(bar.Timer1, "OnTick", EventArgs.Empty)
        Assert.Equal(Now.ToShortTimeString, bar.lblTime.Text)
        Mouse(bar.lblTime, "OnMouseMove")
        ' Hovering over the clock sets its tooltip to today's long date.
        Assert.Equal(FormatDateTime(Today, DateFormat.LongDate), bar.ToolTip1.GetToolTip(bar.lblTime))
        Click(bar.lblTime)
        Assert.True(Appears(log))
        Assert.Equal("shell32.dll,Control_RunDLL timedate.cpl", File.ReadAllText(log).Trim())
    End Sub

    <Fact>
    Public Sub Hover_MakesEachLabelBoldAndWider()
        Prepare("Tools")
        Dim bar = Start()
        For Each name In {"File", "Desktop", "Tools", "Help"}
            Dim target = LabelOf(bar, name)
            ' The width is captured before hovering so the growth can be compared.
            Dim width = target.Width
            Mouse(target, "OnMouseMove")
            Assert.True(target.Font.Bold, name)
            ' File, Desktop and Help size themselves to the bold text; the menu labels take 10 px.
            Assert.Equal(If(target.AutoSize, target.PreferredWidth, width + 10), target.Width)
            Assert.True(target.Width > width, name)
            Raise(target, "OnMouseLeave", EventArgs.Empty)
            Assert.False(target.Font.Bold, name)
            ' Leaving restores the regular font. Auto-sized labels refit to it, and menu labels
            ' return to their captured width.
            Assert.Equal(If(target.AutoSize, target.PreferredWidth, width), target.Width)
        Next
    End Sub

    <Fact>
    Public Sub TooManyLabels_OpensMenuTxtAndRebuilds()
        Prepare("")
        ' Long lines make labels of 100 px; run, menu.txt rewrites itself to one label.
        Runnable(Path.Combine(Config, "menu.txt"), "echo Kept > ""$0""" & String.Concat(Enumerable.Repeat(vbLf & "# a label too many", 12)))
        Dim said As List(Of String) = Nothing
        Dim bar = Start(said)
        ' The message is shown once, and the labels are then rebuilt from the single name the
        ' script wrote.
        Assert.Equal({"Too many Menu Labels, please remove one."}, said)
        Assert.Equal({"File", "Desktop", "Kept", "Help"}, Labels(bar))
    End Sub
End Class
