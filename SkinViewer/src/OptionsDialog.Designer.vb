<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDialog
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.BackgroundsGroupBox = New System.Windows.Forms.GroupBox
        Me.BrowseRecordBgButton = New System.Windows.Forms.Button
        Me.BrowseRadioBgButton = New System.Windows.Forms.Button
        Me.RecordBgTextBox = New System.Windows.Forms.TextBox
        Me.RadioBgTextBox = New System.Windows.Forms.TextBox
        Me.BrowseMusicBgButton = New System.Windows.Forms.Button
        Me.MusicBgTextBox = New System.Windows.Forms.TextBox
        Me.RecordScreenLabel = New System.Windows.Forms.Label
        Me.RadioScreenLabel = New System.Windows.Forms.Label
        Me.MusicScreenLabel = New System.Windows.Forms.Label
        Me.TransparencyGroupBox = New System.Windows.Forms.GroupBox
        Me.TextTextBox = New System.Windows.Forms.TextBox
        Me.ForegroundTextBox = New System.Windows.Forms.TextBox
        Me.TextLabel = New System.Windows.Forms.Label
        Me.ForegroundLabel = New System.Windows.Forms.Label
        Me.TextTrackBar = New System.Windows.Forms.TrackBar
        Me.ForegroundTrackBar = New System.Windows.Forms.TrackBar
        Me.TextColorGroupBox = New System.Windows.Forms.GroupBox
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.CurrentColorLabel = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.BackgroundsGroupBox.SuspendLayout()
        Me.TransparencyGroupBox.SuspendLayout()
        CType(Me.TextTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ForegroundTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextColorGroupBox.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 386)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'BackgroundsGroupBox
        '
        Me.BackgroundsGroupBox.Controls.Add(Me.BrowseRecordBgButton)
        Me.BackgroundsGroupBox.Controls.Add(Me.BrowseRadioBgButton)
        Me.BackgroundsGroupBox.Controls.Add(Me.RecordBgTextBox)
        Me.BackgroundsGroupBox.Controls.Add(Me.RadioBgTextBox)
        Me.BackgroundsGroupBox.Controls.Add(Me.BrowseMusicBgButton)
        Me.BackgroundsGroupBox.Controls.Add(Me.MusicBgTextBox)
        Me.BackgroundsGroupBox.Controls.Add(Me.RecordScreenLabel)
        Me.BackgroundsGroupBox.Controls.Add(Me.RadioScreenLabel)
        Me.BackgroundsGroupBox.Controls.Add(Me.MusicScreenLabel)
        Me.BackgroundsGroupBox.Location = New System.Drawing.Point(13, 12)
        Me.BackgroundsGroupBox.Name = "BackgroundsGroupBox"
        Me.BackgroundsGroupBox.Size = New System.Drawing.Size(410, 122)
        Me.BackgroundsGroupBox.TabIndex = 1
        Me.BackgroundsGroupBox.TabStop = False
        Me.BackgroundsGroupBox.Text = "Backgrounds"
        '
        'BrowseRecordBgButton
        '
        Me.BrowseRecordBgButton.Location = New System.Drawing.Point(329, 85)
        Me.BrowseRecordBgButton.Name = "BrowseRecordBgButton"
        Me.BrowseRecordBgButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseRecordBgButton.TabIndex = 8
        Me.BrowseRecordBgButton.Text = "Browse..."
        Me.BrowseRecordBgButton.UseVisualStyleBackColor = True
        '
        'BrowseRadioBgButton
        '
        Me.BrowseRadioBgButton.Location = New System.Drawing.Point(329, 53)
        Me.BrowseRadioBgButton.Name = "BrowseRadioBgButton"
        Me.BrowseRadioBgButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseRadioBgButton.TabIndex = 7
        Me.BrowseRadioBgButton.Text = "Browse..."
        Me.BrowseRadioBgButton.UseVisualStyleBackColor = True
        '
        'RecordBgTextBox
        '
        Me.RecordBgTextBox.Location = New System.Drawing.Point(111, 87)
        Me.RecordBgTextBox.Name = "RecordBgTextBox"
        Me.RecordBgTextBox.Size = New System.Drawing.Size(212, 20)
        Me.RecordBgTextBox.TabIndex = 6
        '
        'RadioBgTextBox
        '
        Me.RadioBgTextBox.Location = New System.Drawing.Point(111, 53)
        Me.RadioBgTextBox.Name = "RadioBgTextBox"
        Me.RadioBgTextBox.Size = New System.Drawing.Size(212, 20)
        Me.RadioBgTextBox.TabIndex = 5
        '
        'BrowseMusicBgButton
        '
        Me.BrowseMusicBgButton.Location = New System.Drawing.Point(329, 19)
        Me.BrowseMusicBgButton.Name = "BrowseMusicBgButton"
        Me.BrowseMusicBgButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseMusicBgButton.TabIndex = 4
        Me.BrowseMusicBgButton.Text = "Browse..."
        Me.BrowseMusicBgButton.UseVisualStyleBackColor = True
        '
        'MusicBgTextBox
        '
        Me.MusicBgTextBox.Location = New System.Drawing.Point(111, 20)
        Me.MusicBgTextBox.Name = "MusicBgTextBox"
        Me.MusicBgTextBox.Size = New System.Drawing.Size(212, 20)
        Me.MusicBgTextBox.TabIndex = 3
        '
        'RecordScreenLabel
        '
        Me.RecordScreenLabel.AutoSize = True
        Me.RecordScreenLabel.Location = New System.Drawing.Point(7, 90)
        Me.RecordScreenLabel.Name = "RecordScreenLabel"
        Me.RecordScreenLabel.Size = New System.Drawing.Size(79, 13)
        Me.RecordScreenLabel.TabIndex = 2
        Me.RecordScreenLabel.Text = "Record Screen"
        '
        'RadioScreenLabel
        '
        Me.RadioScreenLabel.AutoSize = True
        Me.RadioScreenLabel.Location = New System.Drawing.Point(7, 56)
        Me.RadioScreenLabel.Name = "RadioScreenLabel"
        Me.RadioScreenLabel.Size = New System.Drawing.Size(72, 13)
        Me.RadioScreenLabel.TabIndex = 1
        Me.RadioScreenLabel.Text = "Radio Screen"
        '
        'MusicScreenLabel
        '
        Me.MusicScreenLabel.AutoSize = True
        Me.MusicScreenLabel.Location = New System.Drawing.Point(7, 23)
        Me.MusicScreenLabel.Name = "MusicScreenLabel"
        Me.MusicScreenLabel.Size = New System.Drawing.Size(72, 13)
        Me.MusicScreenLabel.TabIndex = 0
        Me.MusicScreenLabel.Text = "Music Screen"
        '
        'TransparencyGroupBox
        '
        Me.TransparencyGroupBox.Controls.Add(Me.TextTextBox)
        Me.TransparencyGroupBox.Controls.Add(Me.ForegroundTextBox)
        Me.TransparencyGroupBox.Controls.Add(Me.TextLabel)
        Me.TransparencyGroupBox.Controls.Add(Me.ForegroundLabel)
        Me.TransparencyGroupBox.Controls.Add(Me.TextTrackBar)
        Me.TransparencyGroupBox.Controls.Add(Me.ForegroundTrackBar)
        Me.TransparencyGroupBox.Location = New System.Drawing.Point(13, 140)
        Me.TransparencyGroupBox.Name = "TransparencyGroupBox"
        Me.TransparencyGroupBox.Size = New System.Drawing.Size(410, 120)
        Me.TransparencyGroupBox.TabIndex = 2
        Me.TransparencyGroupBox.TabStop = False
        Me.TransparencyGroupBox.Text = "Transparency"
        '
        'TextTextBox
        '
        Me.TextTextBox.Enabled = False
        Me.TextTextBox.Location = New System.Drawing.Point(340, 67)
        Me.TextTextBox.Name = "TextTextBox"
        Me.TextTextBox.Size = New System.Drawing.Size(33, 20)
        Me.TextTextBox.TabIndex = 5
        Me.TextTextBox.Text = "75%"
        Me.TextTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ForegroundTextBox
        '
        Me.ForegroundTextBox.Enabled = False
        Me.ForegroundTextBox.Location = New System.Drawing.Point(340, 21)
        Me.ForegroundTextBox.Name = "ForegroundTextBox"
        Me.ForegroundTextBox.Size = New System.Drawing.Size(33, 20)
        Me.ForegroundTextBox.TabIndex = 4
        Me.ForegroundTextBox.Text = "75%"
        Me.ForegroundTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextLabel
        '
        Me.TextLabel.AutoSize = True
        Me.TextLabel.Location = New System.Drawing.Point(10, 74)
        Me.TextLabel.Name = "TextLabel"
        Me.TextLabel.Size = New System.Drawing.Size(28, 13)
        Me.TextLabel.TabIndex = 3
        Me.TextLabel.Text = "Text"
        '
        'ForegroundLabel
        '
        Me.ForegroundLabel.AutoSize = True
        Me.ForegroundLabel.Location = New System.Drawing.Point(10, 24)
        Me.ForegroundLabel.Name = "ForegroundLabel"
        Me.ForegroundLabel.Size = New System.Drawing.Size(61, 13)
        Me.ForegroundLabel.TabIndex = 2
        Me.ForegroundLabel.Text = "Foreground"
        '
        'TextTrackBar
        '
        Me.TextTrackBar.Location = New System.Drawing.Point(111, 69)
        Me.TextTrackBar.Maximum = 100
        Me.TextTrackBar.Name = "TextTrackBar"
        Me.TextTrackBar.Size = New System.Drawing.Size(212, 45)
        Me.TextTrackBar.TabIndex = 1
        Me.TextTrackBar.TickFrequency = 5
        Me.TextTrackBar.Value = 75
        '
        'ForegroundTrackBar
        '
        Me.ForegroundTrackBar.LargeChange = 10
        Me.ForegroundTrackBar.Location = New System.Drawing.Point(111, 19)
        Me.ForegroundTrackBar.Maximum = 100
        Me.ForegroundTrackBar.Name = "ForegroundTrackBar"
        Me.ForegroundTrackBar.Size = New System.Drawing.Size(212, 45)
        Me.ForegroundTrackBar.TabIndex = 0
        Me.ForegroundTrackBar.TickFrequency = 5
        Me.ForegroundTrackBar.Value = 75
        '
        'TextColorGroupBox
        '
        Me.TextColorGroupBox.Controls.Add(Me.PictureBox)
        Me.TextColorGroupBox.Controls.Add(Me.CurrentColorLabel)
        Me.TextColorGroupBox.Controls.Add(Me.Button9)
        Me.TextColorGroupBox.Controls.Add(Me.Button10)
        Me.TextColorGroupBox.Controls.Add(Me.Button11)
        Me.TextColorGroupBox.Controls.Add(Me.Button12)
        Me.TextColorGroupBox.Controls.Add(Me.Button8)
        Me.TextColorGroupBox.Controls.Add(Me.Button5)
        Me.TextColorGroupBox.Controls.Add(Me.Button6)
        Me.TextColorGroupBox.Controls.Add(Me.Button7)
        Me.TextColorGroupBox.Controls.Add(Me.Button4)
        Me.TextColorGroupBox.Controls.Add(Me.Button3)
        Me.TextColorGroupBox.Controls.Add(Me.Button2)
        Me.TextColorGroupBox.Controls.Add(Me.Button1)
        Me.TextColorGroupBox.Location = New System.Drawing.Point(13, 266)
        Me.TextColorGroupBox.Name = "TextColorGroupBox"
        Me.TextColorGroupBox.Size = New System.Drawing.Size(410, 114)
        Me.TextColorGroupBox.TabIndex = 3
        Me.TextColorGroupBox.TabStop = False
        Me.TextColorGroupBox.Text = "Text Color"
        '
        'PictureBox
        '
        Me.PictureBox.Location = New System.Drawing.Point(85, 20)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox.TabIndex = 13
        Me.PictureBox.TabStop = False
        '
        'CurrentColorLabel
        '
        Me.CurrentColorLabel.AutoSize = True
        Me.CurrentColorLabel.Location = New System.Drawing.Point(6, 26)
        Me.CurrentColorLabel.Name = "CurrentColorLabel"
        Me.CurrentColorLabel.Size = New System.Drawing.Size(68, 13)
        Me.CurrentColorLabel.TabIndex = 12
        Me.CurrentColorLabel.Text = "Current Color"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(271, 60)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(25, 25)
        Me.Button9.TabIndex = 11
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(302, 60)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(25, 25)
        Me.Button10.TabIndex = 10
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(333, 60)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(25, 25)
        Me.Button11.TabIndex = 9
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(364, 60)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(25, 25)
        Me.Button12.TabIndex = 8
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(240, 60)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(25, 25)
        Me.Button8.TabIndex = 4
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(148, 60)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(25, 25)
        Me.Button5.TabIndex = 7
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(179, 60)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(25, 25)
        Me.Button6.TabIndex = 6
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(209, 60)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(25, 25)
        Me.Button7.TabIndex = 5
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(116, 60)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(25, 25)
        Me.Button4.TabIndex = 3
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(85, 60)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 25)
        Me.Button3.TabIndex = 2
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(54, 60)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 25)
        Me.Button2.TabIndex = 1
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Location = New System.Drawing.Point(23, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = False
        '
        'OptionsDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 427)
        Me.Controls.Add(Me.TextColorGroupBox)
        Me.Controls.Add(Me.TransparencyGroupBox)
        Me.Controls.Add(Me.BackgroundsGroupBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.BackgroundsGroupBox.ResumeLayout(False)
        Me.BackgroundsGroupBox.PerformLayout()
        Me.TransparencyGroupBox.ResumeLayout(False)
        Me.TransparencyGroupBox.PerformLayout()
        CType(Me.TextTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ForegroundTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextColorGroupBox.ResumeLayout(False)
        Me.TextColorGroupBox.PerformLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents BackgroundsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TransparencyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RecordScreenLabel As System.Windows.Forms.Label
    Friend WithEvents RadioScreenLabel As System.Windows.Forms.Label
    Friend WithEvents MusicScreenLabel As System.Windows.Forms.Label
    Friend WithEvents RecordBgTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RadioBgTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseMusicBgButton As System.Windows.Forms.Button
    Friend WithEvents MusicBgTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseRecordBgButton As System.Windows.Forms.Button
    Friend WithEvents BrowseRadioBgButton As System.Windows.Forms.Button
    Friend WithEvents TextTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents ForegroundTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents TextLabel As System.Windows.Forms.Label
    Friend WithEvents ForegroundLabel As System.Windows.Forms.Label
    Friend WithEvents TextTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ForegroundTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TextColorGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CurrentColorLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
End Class
