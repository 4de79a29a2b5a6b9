' The tests share one running program: they run one after another, and when they are done the
' program is ended as its user would end it.
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Stop()
    End Sub
End Class

' Runs RovRtool as its users do, through its application framework on a thread of its own,
' beside the receiver stand-in; the tests reach its forms on that thread and answer its dialogs.
Module Program
    Public Const Port As String = "/dev/ttyUSB7"
    Private ui As Threading.Thread
    Private standIn As Process
    Private ReadOnly output As New List(Of String)
    Private lastDialog As Form
    Private ReadOnly clicks As New List(Of IAsyncResult)

    ' What the stand-in has printed: the commands it received and the firmware records counted.
    Public Function Received() As List(Of String)
        SyncLock output
            Return New List(Of String)(output)
        End SyncLock
    End Function

    Public Sub Detect(line As String)
        standIn.StandardInput.WriteLine(line)
    End Sub

    ' Ends the program through File > Exit, and the stand-in with its input.
    Public Sub [Stop]()
        If ui IsNot Nothing AndAlso ui.IsAlive Then
            Click(Running().ExitToolStripMenuItem)
            ui.Join()
        End If
        If standIn IsNot Nothing Then Unplug()
    End Sub

    ' Ends the stand-in, as when the receiver's adapter is pulled out; Main starts it again.
    Public Sub Unplug()
        standIn.StandardInput.Close()
        standIn.WaitForExit()
        standIn = Nothing
    End Sub

    ' Starts the program and the stand-in anew, not connected.
    Public Function Restart() As mainRovR
        [Stop]()
        Return Program.Main()
    End Function

    ' The program's main form, started when it is not running.
    Public Function Main() As mainRovR
        If standIn Is Nothing Then
            Dim printed As Integer = Received().Count
            standIn = New Process()
            standIn.StartInfo = New ProcessStartInfo("mono", IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Program).Assembly.Location), "ReceiverStandIn.exe") + " " + Port) With {
                .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
            AddHandler standIn.OutputDataReceived, Sub(sender, e)
                                                       SyncLock output
                                                           If e.Data IsNot Nothing Then output.Add(e.Data)
                                                       End SyncLock
                                                   End Sub
            standIn.Start()
            standIn.BeginOutputReadLine()
            standIn.StandardInput.AutoFlush = True
            WaitFor(Function() Received().Count > printed)
        End If
        If ui Is Nothing OrElse Not ui.IsAlive Then
            ui = New Threading.Thread(
                Sub()
                    ' Run by itself the program is the entry assembly, whose title and version
                    ' My.Application.Info gives; here the runner is, so the program's are handed in.
                    GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(
                        Global.RovRtool.My.MyProject.Application, New ApplicationServices.AssemblyInfo(GetType(mainRovR).Assembly))
                    Global.RovRtool.My.MyApplication.Main(New String() {})
                End Sub)
            ui.SetApartmentState(Threading.ApartmentState.STA)
            ui.IsBackground = True
            ui.Start()
        End If
        Return WaitFor(Function() Running())
    End Function

    ' The main form, connected to the stand-in through connectForm when it is not.
    Public Function Connected() As mainRovR
        Dim main As mainRovR = Program.Main()
        If OnUi(Function() main.ToolStripStatusRovR.Text) <> "Connected" Then
            Click(main.ConSyncButton)
            Dim ports As connectForm = NextDialog()
            OnUi(Sub() ports.ddPort.Text = Port)
            Click(ports.OK_Button)
            Idle()
        End If
        Return main
    End Function

    ' The main form of the program that runs, with or without the stand-in.
    Private Function Running() As mainRovR
        Return Application.OpenForms("mainRovR")
    End Function

    ' Does the work on the program's own thread.
    Public Function OnUi(work As Func(Of Object)) As Object
        Return Running().Invoke(work)
    End Function

    Public Sub OnUi(work As Action)
        Running().Invoke(work)
    End Sub

    ' How many times the stand-in has received the command.
    Public Function Sent(command As String) As Integer
        Return Received().Where(Function(line) line = "command: " + command).Count()
    End Function

    ' Clicks as a user does: the click runs on, through any dialog it opens.
    Public Sub Click(target As Object)
        clicks.Add(Running().BeginInvoke(New Action(AddressOf target.PerformClick)))
    End Sub

    ' Waits until every click has run to its end.
    Public Sub Idle()
        WaitFor(Function() clicks.All(Function(click) click.IsCompleted))
        clicks.Clear()
    End Sub

    ' The newest dialog that the program has opened since the last one.
    Public Function NextDialog() As Form
        lastDialog = WaitFor(Function() OnUi(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(
            Function(f) f.Visible AndAlso f IsNot lastDialog AndAlso f.Name <> "mainRovR")))
        Return lastDialog
    End Function

    ' Closes the next dialog as its button would, and gives back what it said.
    Public Function Answer(result As DialogResult) As String
        Dim dialog As Form = NextDialog()
        Return OnUi(Function()
                        Dim text As Object = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(dialog)
                        dialog.DialogResult = result
                        Return If(text, dialog.Text)
                    End Function)
    End Function

    ' Types into the next dialog's box, the input box's or the file dialog's, and accepts it.
    Public Sub Type(text As String)
        Dim dialog As Form = NextDialog()
        OnUi(Sub()
                 Descendants(dialog).First(Function(c) TypeOf c Is TextBox OrElse
                     (c.GetType() Is GetType(ComboBox) AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = text
                 dialog.AcceptButton.PerformClick()
             End Sub)
    End Sub

    Private Function Descendants(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    Public Function WaitFor(found As Func(Of Object), Optional seconds As Integer = 30) As Object
        Dim deadline As Date = Now.AddSeconds(seconds)
        Dim value As Object = found()
        Do While value Is Nothing OrElse False.Equals(value)
            If Now > deadline Then Throw New TimeoutException()
            Threading.Thread.Sleep(50)
            value = found()
        Loop
        Return value
    End Function
End Module
