<Collection("Program")>
Public Class ReProgramTests
    <Fact>
    Public Sub HexFileIsLoaded()
        Dim main As mainRovR = Connected()
        Dim hex As String = IO.Path.Combine(IO.Path.GetTempPath(), "RovRtoolTest.hex")
        Dim lines As New List(Of String) From {"; firmware made by the test"}
        Dim address As Integer
        For address = 0 To 19 * 16 Step 16
            lines.Add(":10" + address.ToString("X4") + "00" + StrDup(16, "FF") + ((&H100 - (&H10 + address \ 256 + address Mod 256)) And &HFF).ToString("X2"))
        Next
        lines.Add(":00000001FF")
        IO.File.WriteAllLines(hex, lines)

        Click(main.ReProgramRovRToolStripMenuItem)
        Type("YES")
        Type(hex)
        Answer(DialogResult.OK)
        Assert.StartsWith("Program Complete", Answer(DialogResult.OK))
        Idle()
        Assert.Contains("firmware: 21 records received", Received())
        Assert.Equal("Connected", OnUi(Function() main.ToolStripStatusRovR.Text))
    End Sub

    <Fact>
    Public Sub LowercaseYesSendsNothing()
        Dim main As mainRovR = Connected()
        Dim received As Integer = Program.Received().Count
        Click(main.ReProgramRovRToolStripMenuItem)
        Type("yes")
        Assert.Equal("Re-Program Failed:  You must type 'YES' in capital letters", Answer(DialogResult.OK))
        Idle()
        Assert.Equal(received, Program.Received().Count)
        ' Refused, it leaves the port to the live display.
        Detect("ID=2468")
        WaitFor(Function() OnUi(Function() main.ID_PI_value.Text = "2468"))
    End Sub
End Class
