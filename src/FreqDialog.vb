Public Class FreqDialog
    Private Sub FreqDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim n As Integer
        Dim x As String
        mainRovR.SemaPhore = True
        ' The 64 channel frequencies are the table in EE bytes 192 to 255 of the last dump, shown
        ' in tenths of kHz as UpdateLabels shows FreqLabel.
        For n = 0 To 63
            x = Convert.ToString(CShort(300 + mainRovR.EEimage(192 + n) * 5 / 2))
            FreqListBox.Items.Add(x.Insert(2, ".") + " kHz")
        Next
        FreqListBox.SelectedIndex = mainRovR.EEimage(1)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        mainRovR.EEimage(1) = FreqListBox.SelectedIndex
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
