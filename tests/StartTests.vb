''' <summary>
''' Checks the freshly started program's title, its not connected state, and that the about box
''' shows the program's own version.
''' </summary>
<Collection("Program")>
Public Class StartTests
    <Fact>
    Public Sub ProgramStartsNotConnected()
        Dim main As mainRovR = Restart()
        Assert.Equal("RovRtool", OnUi(Function() main.Text))
        Assert.Equal("Not Connected", OnUi(Function() main.ToolStripStatusRovR.Text))
        ' Job menus stay disabled until a connection is made.
        Assert.False(OnUi(Function() main.FreqToolStripMenuItem.Enabled))
        Assert.False(OnUi(Function() main.EERWToolStripMenuItem.Enabled))
        Assert.False(OnUi(Function() main.ReProgramRovRToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub AboutShowsTitleAndVersion()
        Dim main As mainRovR = Program.Main()
        Click(main.AboutToolStripMenuItem)
        Dim about As About = NextDialog()
        Assert.Equal("RovRtool", OnUi(Function() about.TitleLabel.Text))
        ' Compared with mainRovR's assembly, because Program hands that assembly's information to
        ' the application framework.
        Assert.Equal("Version " + GetType(mainRovR).Assembly.GetName().Version.ToString(), OnUi(Function() about.VersionLabel.Text))
        Click(about.OK_Button)
        WaitFor(Function() OnUi(Function() about.IsDisposed))
    End Sub
End Class
