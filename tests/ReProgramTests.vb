<Collection("Program")>
Public Class ReProgramTests
    ' A .hex file of the given number of 16-byte records, with a comment line and the end record.
    Private Function Firmware(records As Integer) As String
        Dim hex As String = IO.Path.Combine(IO.Path.GetTempPath(), "RovRtoolTest" + records.ToString() + ".hex")
        Dim lines As New List(Of String) From {"; firmware made by the test"}
        Dim address As Integer
        ' Addresses run 0, 16, 32 and on, one record per 16 bytes, so 20 records end at address
        ' 304.
        For address = 0 To (records - 1) * 16 Step 16
            lines.Add(":10" + (address And &HFFFF).ToString("X4") + "00" + StrDup(16, "FF") + ((&H100 - (&H10 + (address \ 256 And &HFF) + address Mod 256)) And &HFF).ToString("X2"))
        Next
        lines.Add(":00000001FF")
        IO.File.WriteAllLines(hex, lines)
        Return hex
    End Function

    <Fact>
    Public Sub HexFileIsLoaded()
        Dim main As mainRovR = Connected()
        Click(main.ReProgramRovRToolStripMenuItem)
        Type("YES")
        Type(Firmware(20))
        Answer(DialogResult.OK)
        Assert.StartsWith("Program Complete", Answer(DialogResult.OK))
        Idle()
        Assert.Contains("firmware: 21 records received", Received())
        Assert.Equal("Connected", OnUi(Function() main.ToolStripStatusRovR.Text))
    End Sub

    <Fact>
    Public Sub RefusedOrCancelledLeavesTheDisplay()
        Dim main As mainRovR = Connected()
        Dim received As Integer = Program.Received().Count
        Click(main.ReProgramRovRToolStripMenuItem)
        Type("yes")
        Assert.Equal("Re-Program Failed:  You must type 'YES' in capital letters", Answer(DialogResult.OK))
        Idle()
        Assert.Equal(received, Program.Received().Count)
        Detect("ID=2468")
        WaitFor(Function() OnUi(Function() main.ID_PI_value.Text = "2468"))

        ' Cancelled when the receiver already waits for firmware.
        Click(main.ReProgramRovRToolStripMenuItem)
        Type("YES")
        Type(Firmware(20))
        Answer(DialogResult.Cancel)
        Idle()
        Detect("PI=1357")
        WaitFor(Function() OnUi(Function() main.ID_PI_value.Text = "1357"))
        Restart()
    End Sub

    <Fact>
    Public Sub UnpluggedDuringDownloadThenPluggedBackIn()
        ' A second adapter, listed before the receiver's.
        Process.Start("ln", "-sfn /dev/ttyUSB5-other /dev/ttyUSB5").WaitForExit()
        Try
            Restart()
            Dim main As mainRovR = Connected()
            Click(main.ReProgramRovRToolStripMenuItem)
            Type("YES")
            ' 2000 records keep the download running long enough for the adapter to be pulled in
            ' the middle.
            Type(Firmware(2000))
            Answer(DialogResult.OK)
            Threading.Thread.Sleep(500)
            Unplug()
            Answer(DialogResult.OK)
            Idle()

            ' Fewer ports are listed now; the receiver's is not among them.
            Click(main.ConnectToolStripMenuItem)
            Answer(DialogResult.Cancel)
            Assert.Equal("Port Open Failure", Answer(DialogResult.OK))
            Idle()

            main = Connected()
            Click(main.ReProgramRovRToolStripMenuItem)
            Type("YES")
            Type(Firmware(20))
            Answer(DialogResult.OK)
            Assert.StartsWith("Program Complete", Answer(DialogResult.OK))
            Idle()
        Finally
            IO.File.Delete("/dev/ttyUSB5")
        End Try
    End Sub
End Class
