Public Class EERWDialog
    Private Sub EERWDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Raises the SemaPhore flag on mainRovR for as long as the dialog is open; the FormClosing
        ' handler lowers it again.
        mainRovR.SemaPhore = True
    End Sub

    Private Sub ReadButton_Click(sender As Object, e As EventArgs) Handles ReadButton.Click
        Dim addrs As String
        Dim data As String
        addrs = Hex(AddressNumericUpDown.Value)
        ' Hex gives no leading zero, so one-digit addresses are padded to two characters, e.g. 10
        ' gives "A", sent as "0A".
        If Len(addrs) = 1 Then
            addrs = "0" & addrs
        End If
        data = mainRovR.ReadEE(addrs)
        ' Parses the two characters at positions 4 and 5 of the reply as hex, so "FF" there sets
        ' the value to 255.
        DataNumericUpDown.Value = Convert.ToInt16(Mid(data, 4, 2), 16)
    End Sub

    Private Sub WriteButton_Click(sender As Object, e As EventArgs) Handles WriteButton.Click
        Dim addrs As String
        Dim data As String
        addrs = Hex(AddressNumericUpDown.Value)
        If Len(addrs) = 1 Then
            addrs = "0" & addrs
        End If
        data = Hex(DataNumericUpDown.Value)
        ' Pads the data byte the same way, e.g. 7 becomes "07".
        If Len(data) = 1 Then
            data = "0" & data
        End If
        mainRovR.WriteEE(addrs, data)
        ' Sets EEchanged after every write, even when the value is unchanged.
        mainRovR.EEchanged = True
    End Sub


    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub EERWDialog_close(sender As Object, e As EventArgs) Handles MyBase.FormClosing
        mainRovR.SemaPhore = False
    End Sub
End Class
