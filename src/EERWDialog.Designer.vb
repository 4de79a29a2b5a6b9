<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EERWDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.ReadWritePanel = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.AddressNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.WriteButton = New System.Windows.Forms.Button()
        Me.ReadButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ReadWritePanel.SuspendLayout()
        CType(Me.DataNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(42, 135)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(76, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'ReadWritePanel
        '
        Me.ReadWritePanel.Controls.Add(Me.Label8)
        Me.ReadWritePanel.Controls.Add(Me.Label6)
        Me.ReadWritePanel.Controls.Add(Me.DataNumericUpDown)
        Me.ReadWritePanel.Controls.Add(Me.AddressNumericUpDown)
        Me.ReadWritePanel.Controls.Add(Me.WriteButton)
        Me.ReadWritePanel.Controls.Add(Me.ReadButton)
        Me.ReadWritePanel.Location = New System.Drawing.Point(12, 12)
        Me.ReadWritePanel.Name = "ReadWritePanel"
        Me.ReadWritePanel.Size = New System.Drawing.Size(177, 117)
        Me.ReadWritePanel.TabIndex = 253
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(112, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 242
        Me.Label8.Text = "Data"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 241
        Me.Label6.Text = "Address"
        '
        'DataNumericUpDown
        '
        Me.DataNumericUpDown.Hexadecimal = True
        Me.DataNumericUpDown.Location = New System.Drawing.Point(118, 53)
        Me.DataNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.DataNumericUpDown.Name = "DataNumericUpDown"
        Me.DataNumericUpDown.Size = New System.Drawing.Size(45, 20)
        Me.DataNumericUpDown.TabIndex = 240
        '
        'AddressNumericUpDown
        '
        Me.AddressNumericUpDown.Hexadecimal = True
        Me.AddressNumericUpDown.Location = New System.Drawing.Point(22, 53)
        Me.AddressNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.AddressNumericUpDown.Name = "AddressNumericUpDown"
        Me.AddressNumericUpDown.Size = New System.Drawing.Size(45, 20)
        Me.AddressNumericUpDown.TabIndex = 239
        '
        'WriteButton
        '
        Me.WriteButton.Location = New System.Drawing.Point(115, 20)
        Me.WriteButton.Name = "WriteButton"
        Me.WriteButton.Size = New System.Drawing.Size(48, 27)
        Me.WriteButton.TabIndex = 238
        Me.WriteButton.Text = "Write"
        Me.WriteButton.UseVisualStyleBackColor = True
        '
        'ReadButton
        '
        Me.ReadButton.Location = New System.Drawing.Point(18, 20)
        Me.ReadButton.Name = "ReadButton"
        Me.ReadButton.Size = New System.Drawing.Size(49, 27)
        Me.ReadButton.TabIndex = 237
        Me.ReadButton.Text = "Read"
        Me.ReadButton.UseVisualStyleBackColor = True
        '
        'EERWDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 176)
        Me.Controls.Add(Me.ReadWritePanel)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EERWDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EE Read/Write"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ReadWritePanel.ResumeLayout(False)
        Me.ReadWritePanel.PerformLayout()
        CType(Me.DataNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents ReadWritePanel As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents AddressNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WriteButton As System.Windows.Forms.Button
    Friend WithEvents ReadButton As System.Windows.Forms.Button

End Class
