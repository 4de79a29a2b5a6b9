<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainRovR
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
        Me.components = New System.ComponentModel.Container()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusRovR = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBarDownload = New System.Windows.Forms.ToolStripProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReProgramRovRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreqToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EERWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ConSyncButton = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GainLabel = New System.Windows.Forms.Label()
        Me.SSProgressBar = New System.Windows.Forms.ProgressBar()
        Me.IDlabel = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ID_PI_value = New System.Windows.Forms.Label()
        Me.GainTB = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FreqLabel = New System.Windows.Forms.Label()
        Me.MuteCB = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.GainTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusRovR, Me.ToolStripProgressBarDownload})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 231)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(492, 22)
        Me.StatusStrip1.TabIndex = 235
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusRovR
        '
        Me.ToolStripStatusRovR.Name = "ToolStripStatusRovR"
        Me.ToolStripStatusRovR.Size = New System.Drawing.Size(22, 17)
        Me.ToolStripStatusRovR.Text = "     "
        '
        'ToolStripProgressBarDownload
        '
        Me.ToolStripProgressBarDownload.Name = "ToolStripProgressBarDownload"
        Me.ToolStripProgressBarDownload.Size = New System.Drawing.Size(100, 16)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(492, 24)
        Me.MenuStrip1.TabIndex = 236
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem, Me.ReProgramRovRToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ConnectToolStripMenuItem.Text = "&Connect"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ReProgramRovRToolStripMenuItem
        '
        Me.ReProgramRovRToolStripMenuItem.Enabled = False
        Me.ReProgramRovRToolStripMenuItem.Name = "ReProgramRovRToolStripMenuItem"
        Me.ReProgramRovRToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ReProgramRovRToolStripMenuItem.Text = "Re-Program RovR"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FreqToolStripMenuItem, Me.EERWToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'FreqToolStripMenuItem
        '
        Me.FreqToolStripMenuItem.Enabled = False
        Me.FreqToolStripMenuItem.Name = "FreqToolStripMenuItem"
        Me.FreqToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.FreqToolStripMenuItem.Text = "Set Frequency"
        '
        'EERWToolStripMenuItem
        '
        Me.EERWToolStripMenuItem.Enabled = False
        Me.EERWToolStripMenuItem.Name = "EERWToolStripMenuItem"
        Me.EERWToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.EERWToolStripMenuItem.Text = "EE Read/Write"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.toolStripSeparator5})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(113, 6)
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'ConSyncButton
        '
        Me.ConSyncButton.Location = New System.Drawing.Point(16, 37)
        Me.ConSyncButton.Name = "ConSyncButton"
        Me.ConSyncButton.Size = New System.Drawing.Size(96, 79)
        Me.ConSyncButton.TabIndex = 250
        Me.ConSyncButton.Text = "Connect"
        Me.ConSyncButton.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox1.Location = New System.Drawing.Point(333, 392)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(216, 20)
        Me.TextBox1.TabIndex = 258
        '
        'GainLabel
        '
        Me.GainLabel.AutoSize = True
        Me.GainLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GainLabel.Location = New System.Drawing.Point(266, 134)
        Me.GainLabel.Name = "GainLabel"
        Me.GainLabel.Size = New System.Drawing.Size(18, 17)
        Me.GainLabel.TabIndex = 279
        Me.GainLabel.Text = "--"
        '
        'SSProgressBar
        '
        Me.SSProgressBar.Enabled = False
        Me.SSProgressBar.Location = New System.Drawing.Point(139, 66)
        Me.SSProgressBar.Name = "SSProgressBar"
        Me.SSProgressBar.Size = New System.Drawing.Size(209, 50)
        Me.SSProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.SSProgressBar.TabIndex = 302
        '
        'IDlabel
        '
        Me.IDlabel.AutoSize = True
        Me.IDlabel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.IDlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDlabel.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.IDlabel.Location = New System.Drawing.Point(401, 37)
        Me.IDlabel.Name = "IDlabel"
        Me.IDlabel.Size = New System.Drawing.Size(0, 31)
        Me.IDlabel.TabIndex = 308
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(187, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 20)
        Me.Label24.TabIndex = 312
        Me.Label24.Text = "Signal Strength"
        '
        'ID_PI_value
        '
        Me.ID_PI_value.AutoSize = True
        Me.ID_PI_value.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ID_PI_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ID_PI_value.Location = New System.Drawing.Point(401, 92)
        Me.ID_PI_value.Name = "ID_PI_value"
        Me.ID_PI_value.Size = New System.Drawing.Size(36, 26)
        Me.ID_PI_value.TabIndex = 314
        Me.ID_PI_value.Text = "---"
        '
        'GainTB
        '
        Me.GainTB.Enabled = False
        Me.GainTB.Location = New System.Drawing.Point(154, 154)
        Me.GainTB.Maximum = 15
        Me.GainTB.Name = "GainTB"
        Me.GainTB.Size = New System.Drawing.Size(152, 45)
        Me.GainTB.TabIndex = 315
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(201, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 20)
        Me.Label1.TabIndex = 316
        Me.Label1.Text = "Gain:"
        '
        'FreqLabel
        '
        Me.FreqLabel.AutoSize = True
        Me.FreqLabel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FreqLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FreqLabel.Location = New System.Drawing.Point(401, 154)
        Me.FreqLabel.Name = "FreqLabel"
        Me.FreqLabel.Size = New System.Drawing.Size(27, 20)
        Me.FreqLabel.TabIndex = 318
        Me.FreqLabel.Text = "---"
        '
        'MuteCB
        '
        Me.MuteCB.AutoSize = True
        Me.MuteCB.Location = New System.Drawing.Point(39, 179)
        Me.MuteCB.Name = "MuteCB"
        Me.MuteCB.Size = New System.Drawing.Size(50, 17)
        Me.MuteCB.TabIndex = 319
        Me.MuteCB.Text = "Mute"
        Me.MuteCB.UseVisualStyleBackColor = True
        '
        'mainRovR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 253)
        Me.Controls.Add(Me.MuteCB)
        Me.Controls.Add(Me.FreqLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GainTB)
        Me.Controls.Add(Me.ID_PI_value)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.IDlabel)
        Me.Controls.Add(Me.SSProgressBar)
        Me.Controls.Add(Me.GainLabel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ConSyncButton)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(600, 450)
        Me.Name = "mainRovR"
        Me.Text = "RovRtool"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.GainTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusRovR As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ConSyncButton As System.Windows.Forms.Button
    Friend WithEvents ReProgramRovRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EERWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripProgressBarDownload As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GainLabel As System.Windows.Forms.Label
    Friend WithEvents SSProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents IDlabel As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents FreqToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ID_PI_value As System.Windows.Forms.Label
    Friend WithEvents GainTB As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FreqLabel As System.Windows.Forms.Label
    Friend WithEvents MuteCB As System.Windows.Forms.CheckBox
End Class
