<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SkinViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SkinViewer))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtractAllImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportResourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportResourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetMusicScreenTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirmwareVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetAllToDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MusicPanel = New System.Windows.Forms.Panel
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.MusicScreen = New System.Windows.Forms.TabPage
        Me.FMScreen = New System.Windows.Forms.TabPage
        Me.RadioPanel = New System.Windows.Forms.Panel
        Me.RecordScreen = New System.Windows.Forms.TabPage
        Me.RecordPanel = New System.Windows.Forms.Panel
        Me.MenuScreen = New System.Windows.Forms.TabPage
        Me.MenuPanel = New System.Windows.Forms.Panel
        Me.USBScreen = New System.Windows.Forms.TabPage
        Me.USBPanel = New System.Windows.Forms.Panel
        Me.BootScreen = New System.Windows.Forms.TabPage
        Me.BootPanel = New System.Windows.Forms.Panel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.LabelFirmwareVersion = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.MusicScreen.SuspendLayout()
        Me.FMScreen.SuspendLayout()
        Me.RecordScreen.SuspendLayout()
        Me.MenuScreen.SuspendLayout()
        Me.USBScreen.SuspendLayout()
        Me.BootScreen.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(328, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFolderToolStripMenuItem, Me.ExtractAllImagesToolStripMenuItem, Me.ReloadToolStripMenuItem, Me.ToolStripSeparator1, Me.ImportResourceToolStripMenuItem, Me.ExportResourceToolStripMenuItem, Me.ToolStripMenuItem2, Me.SaveImageToolStripMenuItem, Me.DToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenFolderToolStripMenuItem
        '
        Me.OpenFolderToolStripMenuItem.Name = "OpenFolderToolStripMenuItem"
        Me.OpenFolderToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenFolderToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.OpenFolderToolStripMenuItem.Text = "Open Folder..."
        '
        'ExtractAllImagesToolStripMenuItem
        '
        Me.ExtractAllImagesToolStripMenuItem.Name = "ExtractAllImagesToolStripMenuItem"
        Me.ExtractAllImagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExtractAllImagesToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ExtractAllImagesToolStripMenuItem.Text = "Extract All Images..."
        '
        'ReloadToolStripMenuItem
        '
        Me.ReloadToolStripMenuItem.Enabled = False
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ReloadToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ReloadToolStripMenuItem.Text = "Reload Images"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(246, 6)
        '
        'ImportResourceToolStripMenuItem
        '
        Me.ImportResourceToolStripMenuItem.Name = "ImportResourceToolStripMenuItem"
        Me.ImportResourceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ImportResourceToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ImportResourceToolStripMenuItem.Text = "Import Resource File..."
        '
        'ExportResourceToolStripMenuItem
        '
        Me.ExportResourceToolStripMenuItem.Enabled = False
        Me.ExportResourceToolStripMenuItem.Name = "ExportResourceToolStripMenuItem"
        Me.ExportResourceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExportResourceToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ExportResourceToolStripMenuItem.Text = "Export To Resource File..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(246, 6)
        '
        'SaveImageToolStripMenuItem
        '
        Me.SaveImageToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SaveImageToolStripMenuItem.Enabled = False
        Me.SaveImageToolStripMenuItem.Name = "SaveImageToolStripMenuItem"
        Me.SaveImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveImageToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.SaveImageToolStripMenuItem.Text = "Save Image..."
        '
        'DToolStripMenuItem
        '
        Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
        Me.DToolStripMenuItem.Size = New System.Drawing.Size(246, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.SetMusicScreenTextToolStripMenuItem, Me.FirmwareVersionToolStripMenuItem, Me.SetAllToDefaultToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.OptionsToolStripMenuItem.Text = "Options..."
        '
        'SetMusicScreenTextToolStripMenuItem
        '
        Me.SetMusicScreenTextToolStripMenuItem.Name = "SetMusicScreenTextToolStripMenuItem"
        Me.SetMusicScreenTextToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.SetMusicScreenTextToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SetMusicScreenTextToolStripMenuItem.Text = "Set Music Screen Text..."
        '
        'FirmwareVersionToolStripMenuItem
        '
        Me.FirmwareVersionToolStripMenuItem.Name = "FirmwareVersionToolStripMenuItem"
        Me.FirmwareVersionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FirmwareVersionToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.FirmwareVersionToolStripMenuItem.Text = "Firmware Version..."
        '
        'SetAllToDefaultToolStripMenuItem
        '
        Me.SetAllToDefaultToolStripMenuItem.Name = "SetAllToDefaultToolStripMenuItem"
        Me.SetAllToDefaultToolStripMenuItem.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.SetAllToDefaultToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SetAllToDefaultToolStripMenuItem.Text = "Set All To Default"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.LanguageToolStripMenuItem.Text = "Language"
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
        Me.AboutToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'MusicPanel
        '
        Me.MusicPanel.Location = New System.Drawing.Point(0, 0)
        Me.MusicPanel.Name = "MusicPanel"
        Me.MusicPanel.Size = New System.Drawing.Size(320, 240)
        Me.MusicPanel.TabIndex = 2
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.MusicScreen)
        Me.TabControl.Controls.Add(Me.FMScreen)
        Me.TabControl.Controls.Add(Me.RecordScreen)
        Me.TabControl.Controls.Add(Me.MenuScreen)
        Me.TabControl.Controls.Add(Me.USBScreen)
        Me.TabControl.Controls.Add(Me.BootScreen)
        Me.TabControl.Location = New System.Drawing.Point(0, 27)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(330, 266)
        Me.TabControl.TabIndex = 0
        '
        'MusicScreen
        '
        Me.MusicScreen.Controls.Add(Me.MusicPanel)
        Me.MusicScreen.Location = New System.Drawing.Point(4, 22)
        Me.MusicScreen.Name = "MusicScreen"
        Me.MusicScreen.Padding = New System.Windows.Forms.Padding(3)
        Me.MusicScreen.Size = New System.Drawing.Size(322, 240)
        Me.MusicScreen.TabIndex = 0
        Me.MusicScreen.Text = "Music"
        Me.MusicScreen.UseVisualStyleBackColor = True
        '
        'FMScreen
        '
        Me.FMScreen.Controls.Add(Me.RadioPanel)
        Me.FMScreen.Location = New System.Drawing.Point(4, 22)
        Me.FMScreen.Name = "FMScreen"
        Me.FMScreen.Padding = New System.Windows.Forms.Padding(3)
        Me.FMScreen.Size = New System.Drawing.Size(322, 240)
        Me.FMScreen.TabIndex = 1
        Me.FMScreen.Text = "Radio"
        Me.FMScreen.UseVisualStyleBackColor = True
        '
        'RadioPanel
        '
        Me.RadioPanel.Location = New System.Drawing.Point(0, 0)
        Me.RadioPanel.Name = "RadioPanel"
        Me.RadioPanel.Size = New System.Drawing.Size(320, 240)
        Me.RadioPanel.TabIndex = 0
        '
        'RecordScreen
        '
        Me.RecordScreen.Controls.Add(Me.RecordPanel)
        Me.RecordScreen.Location = New System.Drawing.Point(4, 22)
        Me.RecordScreen.Name = "RecordScreen"
        Me.RecordScreen.Size = New System.Drawing.Size(322, 240)
        Me.RecordScreen.TabIndex = 2
        Me.RecordScreen.Text = "Record"
        Me.RecordScreen.UseVisualStyleBackColor = True
        '
        'RecordPanel
        '
        Me.RecordPanel.Location = New System.Drawing.Point(0, 0)
        Me.RecordPanel.Name = "RecordPanel"
        Me.RecordPanel.Size = New System.Drawing.Size(320, 240)
        Me.RecordPanel.TabIndex = 0
        '
        'MenuScreen
        '
        Me.MenuScreen.Controls.Add(Me.MenuPanel)
        Me.MenuScreen.Location = New System.Drawing.Point(4, 22)
        Me.MenuScreen.Name = "MenuScreen"
        Me.MenuScreen.Size = New System.Drawing.Size(322, 240)
        Me.MenuScreen.TabIndex = 3
        Me.MenuScreen.Text = "Menu"
        Me.MenuScreen.UseVisualStyleBackColor = True
        '
        'MenuPanel
        '
        Me.MenuPanel.Location = New System.Drawing.Point(0, 0)
        Me.MenuPanel.Name = "MenuPanel"
        Me.MenuPanel.Size = New System.Drawing.Size(320, 240)
        Me.MenuPanel.TabIndex = 0
        '
        'USBScreen
        '
        Me.USBScreen.Controls.Add(Me.USBPanel)
        Me.USBScreen.Location = New System.Drawing.Point(4, 22)
        Me.USBScreen.Name = "USBScreen"
        Me.USBScreen.Padding = New System.Windows.Forms.Padding(3)
        Me.USBScreen.Size = New System.Drawing.Size(322, 240)
        Me.USBScreen.TabIndex = 4
        Me.USBScreen.Text = "USB"
        Me.USBScreen.UseVisualStyleBackColor = True
        '
        'USBPanel
        '
        Me.USBPanel.Location = New System.Drawing.Point(0, 0)
        Me.USBPanel.Name = "USBPanel"
        Me.USBPanel.Size = New System.Drawing.Size(322, 240)
        Me.USBPanel.TabIndex = 0
        '
        'BootScreen
        '
        Me.BootScreen.Controls.Add(Me.BootPanel)
        Me.BootScreen.Location = New System.Drawing.Point(4, 22)
        Me.BootScreen.Name = "BootScreen"
        Me.BootScreen.Size = New System.Drawing.Size(322, 240)
        Me.BootScreen.TabIndex = 5
        Me.BootScreen.Text = "Boot"
        Me.BootScreen.UseVisualStyleBackColor = True
        '
        'BootPanel
        '
        Me.BootPanel.Location = New System.Drawing.Point(0, 0)
        Me.BootPanel.Name = "BootPanel"
        Me.BootPanel.Size = New System.Drawing.Size(322, 240)
        Me.BootPanel.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusProgressBar, Me.StatusLabel})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 290)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(328, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(111, 17)
        Me.StatusLabel.Text = "ToolStripStatusLabel1"
        '
        'StatusProgressBar
        '
        Me.StatusProgressBar.Name = "StatusProgressBar"
        Me.StatusProgressBar.Size = New System.Drawing.Size(100, 16)
        '
        'LabelFirmwareVersion
        '
        Me.LabelFirmwareVersion.AutoSize = True
        Me.LabelFirmwareVersion.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelFirmwareVersion.Location = New System.Drawing.Point(277, 292)
        Me.LabelFirmwareVersion.Name = "LabelFirmwareVersion"
        Me.LabelFirmwareVersion.Size = New System.Drawing.Size(39, 13)
        Me.LabelFirmwareVersion.TabIndex = 3
        Me.LabelFirmwareVersion.Text = "Label1"
        '
        'SkinViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(328, 312)
        Me.Controls.Add(Me.LabelFirmwareVersion)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "SkinViewer"
        Me.Text = "SkinViewer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.MusicScreen.ResumeLayout(False)
        Me.FMScreen.ResumeLayout(False)
        Me.RecordScreen.ResumeLayout(False)
        Me.MenuScreen.ResumeLayout(False)
        Me.USBScreen.ResumeLayout(False)
        Me.BootScreen.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MusicPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents FMScreen As System.Windows.Forms.TabPage
    Friend WithEvents MusicScreen As System.Windows.Forms.TabPage
    Friend WithEvents RecordScreen As System.Windows.Forms.TabPage
    Friend WithEvents RadioPanel As System.Windows.Forms.Panel
    Friend WithEvents RecordPanel As System.Windows.Forms.Panel
    Friend WithEvents ImportResourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetMusicScreenTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuScreen As System.Windows.Forms.TabPage
    Friend WithEvents MenuPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ExportResourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USBScreen As System.Windows.Forms.TabPage
    Friend WithEvents USBPanel As System.Windows.Forms.Panel
    Friend WithEvents BootScreen As System.Windows.Forms.TabPage
    Friend WithEvents BootPanel As System.Windows.Forms.Panel
    Friend WithEvents SetAllToDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractAllImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirmwareVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelFirmwareVersion As System.Windows.Forms.Label

End Class
