<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainApp1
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HalfSize50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Size75ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalSize100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoubleSize200ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncreasePlaybackRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecreasePlaybackRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.NormalPlaybackRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HalfSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoubleSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.VidScreenBox = New System.Windows.Forms.PictureBox()
        Me.MediaPositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.VidScreenBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.VideoToolStripMenuItem, Me.RateToolStripMenuItem, Me.VolumeToolStripMenuItem, Me.HelpToolStripMenuItem, Me.MediaPositionToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(511, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'VideoToolStripMenuItem
        '
        Me.VideoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayToolStripMenuItem, Me.PauseToolStripMenuItem, Me.StopToolStripMenuItem, Me.ToolStripSeparator2, Me.HalfSize50ToolStripMenuItem, Me.Size75ToolStripMenuItem, Me.NormalSize100ToolStripMenuItem, Me.DoubleSize200ToolStripMenuItem, Me.ToolStripSeparator3, Me.FullScreenToolStripMenuItem})
        Me.VideoToolStripMenuItem.Name = "VideoToolStripMenuItem"
        Me.VideoToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.VideoToolStripMenuItem.Text = "Control"
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PlayToolStripMenuItem.Text = "Play"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PauseToolStripMenuItem.Text = "Pause"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'HalfSize50ToolStripMenuItem
        '
        Me.HalfSize50ToolStripMenuItem.Enabled = False
        Me.HalfSize50ToolStripMenuItem.Name = "HalfSize50ToolStripMenuItem"
        Me.HalfSize50ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.HalfSize50ToolStripMenuItem.Text = "Half Size 50%"
        '
        'Size75ToolStripMenuItem
        '
        Me.Size75ToolStripMenuItem.Enabled = False
        Me.Size75ToolStripMenuItem.Name = "Size75ToolStripMenuItem"
        Me.Size75ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Size75ToolStripMenuItem.Text = "3/4 Size 75%"
        '
        'NormalSize100ToolStripMenuItem
        '
        Me.NormalSize100ToolStripMenuItem.Enabled = False
        Me.NormalSize100ToolStripMenuItem.Name = "NormalSize100ToolStripMenuItem"
        Me.NormalSize100ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.NormalSize100ToolStripMenuItem.Text = "Normal Size 100%"
        '
        'DoubleSize200ToolStripMenuItem
        '
        Me.DoubleSize200ToolStripMenuItem.Enabled = False
        Me.DoubleSize200ToolStripMenuItem.Name = "DoubleSize200ToolStripMenuItem"
        Me.DoubleSize200ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DoubleSize200ToolStripMenuItem.Text = "Double Size 200%"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'FullScreenToolStripMenuItem
        '
        Me.FullScreenToolStripMenuItem.Enabled = False
        Me.FullScreenToolStripMenuItem.Name = "FullScreenToolStripMenuItem"
        Me.FullScreenToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.FullScreenToolStripMenuItem.Text = "Full Screen"
        '
        'RateToolStripMenuItem
        '
        Me.RateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncreasePlaybackRateToolStripMenuItem, Me.DecreasePlaybackRateToolStripMenuItem, Me.ToolStripSeparator5, Me.NormalPlaybackRateToolStripMenuItem, Me.HalfSpeedToolStripMenuItem, Me.DoubleSpeedToolStripMenuItem})
        Me.RateToolStripMenuItem.Name = "RateToolStripMenuItem"
        Me.RateToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.RateToolStripMenuItem.Text = "Rate"
        '
        'IncreasePlaybackRateToolStripMenuItem
        '
        Me.IncreasePlaybackRateToolStripMenuItem.Enabled = False
        Me.IncreasePlaybackRateToolStripMenuItem.Name = "IncreasePlaybackRateToolStripMenuItem"
        Me.IncreasePlaybackRateToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.IncreasePlaybackRateToolStripMenuItem.Text = "Increase Playback Rate"
        '
        'DecreasePlaybackRateToolStripMenuItem
        '
        Me.DecreasePlaybackRateToolStripMenuItem.Enabled = False
        Me.DecreasePlaybackRateToolStripMenuItem.Name = "DecreasePlaybackRateToolStripMenuItem"
        Me.DecreasePlaybackRateToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DecreasePlaybackRateToolStripMenuItem.Text = "Decrease Playback Rate"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(198, 6)
        '
        'NormalPlaybackRateToolStripMenuItem
        '
        Me.NormalPlaybackRateToolStripMenuItem.Enabled = False
        Me.NormalPlaybackRateToolStripMenuItem.Name = "NormalPlaybackRateToolStripMenuItem"
        Me.NormalPlaybackRateToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.NormalPlaybackRateToolStripMenuItem.Text = "Normal Speed"
        '
        'HalfSpeedToolStripMenuItem
        '
        Me.HalfSpeedToolStripMenuItem.Enabled = False
        Me.HalfSpeedToolStripMenuItem.Name = "HalfSpeedToolStripMenuItem"
        Me.HalfSpeedToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.HalfSpeedToolStripMenuItem.Text = "Half Speed"
        '
        'DoubleSpeedToolStripMenuItem
        '
        Me.DoubleSpeedToolStripMenuItem.Enabled = False
        Me.DoubleSpeedToolStripMenuItem.Name = "DoubleSpeedToolStripMenuItem"
        Me.DoubleSpeedToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DoubleSpeedToolStripMenuItem.Text = "Double Speed"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'VolumeToolStripMenuItem
        '
        Me.VolumeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaxToolStripMenuItem, Me.MinToolStripMenuItem, Me.CustomToolStripMenuItem})
        Me.VolumeToolStripMenuItem.Name = "VolumeToolStripMenuItem"
        Me.VolumeToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.VolumeToolStripMenuItem.Text = "Volume"
        '
        'MaxToolStripMenuItem
        '
        Me.MaxToolStripMenuItem.Enabled = False
        Me.MaxToolStripMenuItem.Name = "MaxToolStripMenuItem"
        Me.MaxToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MaxToolStripMenuItem.Text = "Max"
        '
        'MinToolStripMenuItem
        '
        Me.MinToolStripMenuItem.Enabled = False
        Me.MinToolStripMenuItem.Name = "MinToolStripMenuItem"
        Me.MinToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MinToolStripMenuItem.Text = "Min"
        '
        'CustomToolStripMenuItem
        '
        Me.CustomToolStripMenuItem.Enabled = False
        Me.CustomToolStripMenuItem.Name = "CustomToolStripMenuItem"
        Me.CustomToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CustomToolStripMenuItem.Text = "Custom"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'VidScreenBox
        '
        Me.VidScreenBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VidScreenBox.Location = New System.Drawing.Point(0, 24)
        Me.VidScreenBox.Name = "VidScreenBox"
        Me.VidScreenBox.Size = New System.Drawing.Size(511, 386)
        Me.VidScreenBox.TabIndex = 11
        Me.VidScreenBox.TabStop = False
        '
        'MediaPositionToolStripMenuItem
        '
        Me.MediaPositionToolStripMenuItem.Name = "MediaPositionToolStripMenuItem"
        Me.MediaPositionToolStripMenuItem.Size = New System.Drawing.Size(85, 20)
        Me.MediaPositionToolStripMenuItem.Text = "00:00 - 00:00"
        '
        'mainApp1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(511, 410)
        Me.Controls.Add(Me.VidScreenBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "mainApp1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sample Directshow Player"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.VidScreenBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HalfSize50ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Size75ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormalSize100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoubleSize200ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncreasePlaybackRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecreasePlaybackRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NormalPlaybackRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HalfSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoubleSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents VidScreenBox As System.Windows.Forms.PictureBox
    Friend WithEvents VolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediaPositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
