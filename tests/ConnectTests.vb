<Collection("Program")>
Public Class ConnectTests
    <Fact>
    Public Sub ConnectShowsTheReceiver()
        ' Restart begins the test from a not connected program, whatever earlier tests left.
        Restart()
        Dim main As mainRovR = Connected()
        Assert.Equal("Connected to" + vbCr + vbCr + "SN20417", OnUi(Function() main.ConSyncButton.Text))
        Assert.Equal("7", OnUi(Function() main.GainLabel.Text))
        Assert.Equal("44.0 kHz", OnUi(Function() main.FreqLabel.Text))
        Assert.Equal("Connected", OnUi(Function() main.ToolStripStatusRovR.Text))
        Assert.True(OnUi(Function() main.FreqToolStripMenuItem.Enabled AndAlso main.EERWToolStripMenuItem.Enabled AndAlso main.ReProgramRovRToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub PortThatCannotOpenIsNotConnected()
        ' A port that is listed but gone, as an unplugged adapter's.
        Process.Start("ln", "-sfn /dev/ttyUSB6-unplugged /dev/ttyUSB6").WaitForExit()
        Try
            Dim main As mainRovR = Restart()
            Click(main.ConnectToolStripMenuItem)
            Dim ports As connectForm = NextDialog()
            OnUi(Sub() ports.ddPort.Text = "/dev/ttyUSB6")
            Click(ports.OK_Button)
            Answer(DialogResult.OK)
            Assert.Equal("Port Open Failure", Answer(DialogResult.OK))
            Idle()
            Assert.Equal("Not Connected", OnUi(Function() main.ToolStripStatusRovR.Text))
            Assert.Equal("Connect", OnUi(Function() main.ConSyncButton.Text))
        Finally
            ' Removing the dangling link keeps later tests from listing this port.
            IO.File.Delete("/dev/ttyUSB6")
        End Try
    End Sub
End Class
