''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    Inherits BarTests

    <Fact>
    Public Sub MenuTxt_IsReadUpToItsFirstEmptyLine()
        ' Only "A" comes before the blank line, so "B" never becomes a label.
        Prepare("A" & vbCrLf & vbCrLf & "B" & vbCrLf)
        Assert.Equal({"File", "Desktop", "A", "Help"}, Labels(Start()))
    End Sub

    <Fact>
    Public Sub MenuLabels_AreSizedByTheirNameAndPlacedInTurn()
        Prepare("Tools" & vbCrLf & "Accounting" & vbCrLf & "Longer than fifteen")
        Dim bar = Start()
        Dim made = {"Tools", "Accounting", "Longer than fifteen"}.Select(Function(name) LabelOf(bar, name)).ToArray()
        ' Both fitted widths equal 15 + 6 px per character: Tools gives 15 + 5×6 = 45 and
        ' Accounting gives 15 + 10×6 = 75. The 19-character name instead gets a new Label's
        ' default width.
        Assert.Equal({45, 75, New Label().Width}, made.Select(Function(l) l.Width))
        ' Each menu label starts 8 px after the right edge of the label before it, and Help
        ' follows the last one with the same gap.
        Assert.Equal(LabelOf(bar, "Desktop").Right + 8, made(0).Left)
        Assert.Equal(made(0).Right + 8, made(1).Left)
        Assert.Equal(made(2).Right + 8, LabelOf(bar, "Help").Left)
    End Sub

    <Theory>
    <InlineData("Color.RoyalBlue", "RoyalBlue", False)>
    <InlineData("Color.Black", "Black", True)>
    <InlineData("SystemColors.ButtonFace ", "ButtonFace", False)>
    <InlineData("SystemColors.ButtonFace", "Gray", False)>
    Public Sub ThemeOs_SetsTheColours(ByVal os As String, ByVal back As String, ByVal image As Boolean)
        Prepare("Tools")
        Dim bar = Start()
        ' Gray with no image is preset so that an unmatched line shows up as no change.
        bar.BackColor = Color.Gray
        bar.BackgroundImage = Nothing
        File.WriteAllText(Path.Combine(Config, "theme.os"), os & vbCrLf)
        bar.myTheme()
        Assert.Equal(back, bar.BackColor.Name)
        Assert.Equal(image, bar.BackgroundImage IsNot Nothing)
    End Sub

    <Fact>
    Public Sub MenuEntry_ExactFileThenFolderThenShortcut()
        Prepare("Tools")
        Dim folder = Directory.CreateDirectory(Path.Combine(Menus, "Tools")).FullName
        ' Tool exists both as a plain file and as Tool.lnk, and Docs exists both as a folder and
        ' as Docs.lnk.
        Dim tool = Runnable(Path.Combine(folder, "Tool"))
        Dim toolLink = Runnable(Path.Combine(folder, "Tool.lnk"))
        Directory.CreateDirectory(Path.Combine(folder, "Docs"))
        Dim docsLink = Runnable(Path.Combine(folder, "Docs.lnk"))
        Dim bar = Start()
        ClickLabel(bar, "Tools")
        ' Clicking Docs runs no shortcut, because the folder wins. Clicking Tool runs the plain
        ' file, not Tool.lnk.
        Assert.Empty(ClickItem(bar, "Docs"))
        Assert.Empty(ClickItem(bar, "Tool"))
        Assert.True(Ran(tool))
        Assert.False(File.Exists(toolLink & ".ran"))
        Assert.False(File.Exists(docsLink & ".ran"))
    End Sub

    <Fact>
    Public Sub MenuLabel_MissingFolderIsCreatedAndTold()
        Prepare("Tools")
        Dim bar = Start()
        ' Two messages appear: first the folder's creation, then notice that it will open.
        Dim said = ClickLabel(bar, "Tools")
        Assert.Equal("Tools: folder created for first run. ", said(0))
        Assert.StartsWith("The Folder for the Menu: ""Tools"" will open", said(1))
        Assert.True(Directory.Exists(Path.Combine(Menus, "Tools")))
        ' A new, empty folder gives only the separator and the open entry.
        Assert.Equal({"-", "Open this Menu's Folder"}, Items(bar))
    End Sub

    <Fact>
    Public Sub DesktopLabel_MissingDesktopsShowTheirErrorsThenTheMenu()
        Prepare("Tools")
        Dim bar = Start()
        Dim said = ClickLabel(bar, "Desktop")
        Assert.NotEmpty(said)
        Assert.All(said, Sub(s) Assert.StartsWith("FillMenu User's Desktop - Error: ", s))
        Assert.Equal({"-", "Hide Desktop icons (Default)", "Show Desktop icons", "-", "Open this Menu's Folder"}, Items(bar))
        ' Even with every desktop missing, the menu keeps its fixed entries and the label name is
        ' set to UserDesktop.
        Assert.Equal("UserDesktop", bar.myMenuLabelName)
    End Sub

    <Theory>
    <InlineData("True", False)>
    <InlineData("true", True)>
    Public Sub HideDT_HidesTheDesktopOnlyWhenItIsTheTextTrue(ByVal hideDT As String, ByVal shown As Boolean)
        ' Only the exact text "True" hides the desktop, so lowercase "true" leaves it shown.
        Prepare("Tools", hideDT)
        Start()
        Assert.Equal(shown, DesktopWasShown())
    End Sub

    <Fact>
    Public Sub Extension_IsThePartAfterTheLastDot()
        Dim extension As String = Nothing
        Using bar As New frmMain
            ' "Setup.1.exe" has two dots, and the result is taken after the last one.
            Answering(Sub() extension = bar.Extension("Setup.1.exe"))
        End Using
        Assert.Equal("exe", extension)
    End Sub

    <Fact>
    Public Sub CommandBox_UnknownProgramShowsTheError()
        Prepare("Tools")
        Dim bar = Start()
        ' No file of this name exists in Config.
        bar.txtCmdLine.Text = Path.Combine(Config, "no such program")
        Dim said = Raise(bar.txtCmdLine, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        ' Exactly one error message is shown for the unknown program.
        Assert.StartsWith("Command Run - Error: ", Assert.Single(said))
    End Sub
End Class
