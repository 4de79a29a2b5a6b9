<Collection("Program")>
Public Class JobTests
    <Fact>
    Public Sub DetectionsAreShown()
        Dim main As mainRovR = Connected()
        ' p followed by a number sets the progress bar; 77 shows green and 30 yellow.
        Detect("p77")
        WaitFor(Function() OnUi(Function() main.SSProgressBar.Value = 77))
        Assert.Equal(Color.Green, OnUi(Function() main.SSProgressBar.ForeColor))
        Detect("p30")
        WaitFor(Function() OnUi(Function() main.SSProgressBar.Value = 30))
        Assert.Equal(Color.Yellow, OnUi(Function() main.SSProgressBar.ForeColor))
        Detect("ID=4711")
        WaitFor(Function() OnUi(Function() main.ID_PI_value.Text = "4711"))
        Assert.Equal("ID:", OnUi(Function() main.IDlabel.Text))
        Detect("PI=0815")
        WaitFor(Function() OnUi(Function() main.ID_PI_value.Text = "0815"))
        Assert.Equal("PI:", OnUi(Function() main.IDlabel.Text))
        ' A new PI shows its label in red, which must fade back to beige within two seconds.
        Assert.Equal(Color.Red, OnUi(Function() main.IDlabel.ForeColor))
        WaitFor(Function() OnUi(Function() main.IDlabel.ForeColor = Color.Beige), 2)
    End Sub

    <Fact>
    Public Sub DetectionsWhileADialogHoldsThePortAreThrownAway()
        Dim main As mainRovR = Connected()
        ' Counts the dumps so far, so the one the closing dialog causes can be told apart.
        Dim dumps As Integer = Sent("w?")
        Click(main.EERWToolStripMenuItem)
        Dim dialog As EERWDialog = NextDialog()
        Detect("ID=9999")
        ' The pause gives the program time to receive the line while the dialog still holds the
        ' port.
        Threading.Thread.Sleep(500)
        ' Closed without OK, the dialog has the receiver read again.
        OnUi(Sub() dialog.Close())
        Idle()
        Threading.Thread.Sleep(500)
        Assert.NotEqual("9999", OnUi(Function() main.ID_PI_value.Text))
        Assert.Equal(dumps + 1, Sent("w?"))
    End Sub

    <Fact>
    Public Sub GainIsSentAndKept()
        Dim main As mainRovR = Connected()
        OnUi(Sub()
                 main.GainTB.Value = 3
                 ' Setting Value alone raises no Scroll event, so OnScroll is invoked through
                 ' reflection as a user's drag would.
                 GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.GainTB, {EventArgs.Empty})
             End Sub)
        Assert.Equal("3", OnUi(Function() main.GainLabel.Text))
        WaitFor(Function() Sent("g3") > 0)
        Click(main.ConSyncButton)
        Idle()
        Assert.Equal(3, OnUi(Function() main.GainTB.Value))
        Assert.Equal("3", OnUi(Function() main.GainLabel.Text))
    End Sub

    <Fact>
    Public Sub FrequencyIsSetOnOkOnly()
        Dim main As mainRovR = Connected()
        Click(main.FreqToolStripMenuItem)
        Dim dialog As FreqDialog = NextDialog()
        OnUi(Sub() dialog.FreqListBox.SelectedIndex = 20)
        Click(dialog.OK_Button)
        Idle()
        ' Index 20 goes out in hex as U14; table byte 40 + 2 * 20 = 80 gives 300 + 80 * 5 / 2 =
        ' 500, shown as 50.0 kHz.
        WaitFor(Function() Sent("U14") > 0)
        Assert.Equal("50.0 kHz", OnUi(Function() main.FreqLabel.Text))

        Dim changes As Integer = Received().Where(Function(line) line.StartsWith("command: U")).Count()
        Click(main.FreqToolStripMenuItem)
        dialog = NextDialog()
        OnUi(Sub() dialog.FreqListBox.SelectedIndex = 30)
        Click(dialog.Cancel_Button)
        Idle()
        ' After Cancel and a re-read, no further U command may have been sent, and the frequency
        ' stays 50.0 kHz.
        Click(main.ConSyncButton)
        Idle()
        Assert.Equal(changes, Received().Where(Function(line) line.StartsWith("command: U")).Count())
        Assert.Equal("50.0 kHz", OnUi(Function() main.FreqLabel.Text))
    End Sub

    <Fact>
    Public Sub EEIsReadAndWritten()
        Dim main As mainRovR = Connected()
        Dim gain As Integer = OnUi(Function() main.GainTB.Value)
        Click(main.EERWToolStripMenuItem)
        Dim dialog As EERWDialog = NextDialog()
        OnUi(Sub()
                 dialog.AddressNumericUpDown.Value = &H1C
                 dialog.ReadButton.PerformClick()
             End Sub)
        ' Address 1C is byte 28, the gain byte, so the value read must match the track bar.
        Assert.Equal(gain, CInt(OnUi(Function() dialog.DataNumericUpDown.Value)))
        ' Byte 1 is the frequency index: entry 5 of the table is 42.5 kHz.
        OnUi(Sub()
                 dialog.AddressNumericUpDown.Value = 1
                 dialog.DataNumericUpDown.Value = 5
                 dialog.WriteButton.PerformClick()
             End Sub)
        Click(dialog.OK_Button)
        Idle()
        Assert.Equal(1, Sent("w>0105"))
        Assert.Equal("42.5 kHz", OnUi(Function() main.FreqLabel.Text))
    End Sub

    <Fact>
    Public Sub ExitClosesThePort()
        Dim main As mainRovR = Connected()
        ' The port field is private, so reflection fetches it to check that Exit closes it.
        Dim port As IO.Ports.SerialPort = GetType(mainRovR).GetField("_serialPort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main)
        Assert.True(port.IsOpen)
        Program.Stop()
        Assert.False(port.IsOpen)
        Assert.True(main.IsDisposed)
    End Sub
End Class
