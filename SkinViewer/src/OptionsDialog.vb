''' <summary>
''' Lets the user edit three background image paths, two transparency percentages and a text colour,
''' starting from the values held by the SkinBitmaps and Settings objects passed to the constructor,
''' with every caption taken from the Language object. Edits live only in the controls and the color
''' field until OK is pressed. OK copies them into Settings, writes them, asks the skin to redraw
''' text colour and transparencies, and then hands it the three background paths. Cancel closes
''' without touching either object. The colour buttons and the three Browse handlers only change the
''' pending state shown in the dialog.
''' </summary>
Public Class OptionsDialog
    Private folderName As String
    Private skin As SkinBitmaps
    Private settings As Settings
    Private language As Language
    Private brush As Drawing.Brush
    Private color As Drawing.Color
    Private brushes As Drawing.Brush() = {Drawing.Brushes.White, Drawing.Brushes.Red, Drawing.Brushes.DarkRed, _
                                          Drawing.Brushes.Green, Drawing.Brushes.DarkGreen, Drawing.Brushes.Blue, _
                                          Drawing.Brushes.DarkBlue, Drawing.Brushes.Teal, Drawing.Brushes.Purple, _
                                          Drawing.Brushes.Yellow, Drawing.Brushes.LightGray, Drawing.Brushes.Black}
    ''' <summary>
    ''' Index i is the colour for the button named Button(i+1); both the Load handler and
    ''' buttonClick depend on this order.
    ''' </summary>
    Private colors As Drawing.Color() = {Drawing.Color.White, Drawing.Color.Red, Drawing.Color.DarkRed, _
                                          Drawing.Color.Green, Drawing.Color.DarkGreen, Drawing.Color.Blue, _
                                          Drawing.Color.DarkBlue, Drawing.Color.Teal, Drawing.Color.Purple, _
                                          Drawing.Color.Yellow, Drawing.Color.LightGray, Drawing.Color.Black}
    ''' <summary>
    ''' Filled by the Load handler at indexes 0 to 11, in the same order as colors.
    ''' </summary>
    Private buttons As System.Windows.Forms.Button() = New System.Windows.Forms.Button(12) {}

    Public Sub New(ByVal skin As SkinBitmaps, ByVal folder As String, ByVal settings As Settings, ByVal language As Language)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'settings for language/internationalization
        Me.settings = settings
        Me.language = language
        Me.Text = language.OptionsDialog

        'settings for backgrounds group
        BackgroundsGroupBox.Text = language.OptionsBackgrounds
        MusicScreenLabel.Text = language.OptionsBackgroundsMusic
        RadioScreenLabel.Text = language.OptionsBackgroundsRadio
        RecordScreenLabel.Text = language.OptionsBackgroundsRecord
        BrowseMusicBgButton.Text = language.OptionsBackgroundsBrowse
        BrowseRadioBgButton.Text = language.OptionsBackgroundsBrowse
        BrowseRecordBgButton.Text = language.OptionsBackgroundsBrowse

        'settings for transparancy group
        TransparencyGroupBox.Text = language.OptionsTransparancy
        ForegroundLabel.Text = language.OptionsTransparancyForeground
        TextLabel.Text = language.OptionsTransparancyText

        'settings for text color group
        TextColorGroupBox.Text = language.OptionsTextColor
        CurrentColorLabel.Text = language.OptionsTextColorCurrent

        'settings for ok/cancel buttons
        OK_Button.Text = language.OptionsOKButton
        Cancel_Button.Text = language.OptionsCancelButton


        'load current backgrounds settings
        Dim backgrounds As String() = skin.GetBackgrounds
        ' Index 0 is music, 1 is radio and 2 is record, the same order in which OK_Button_Click
        ' passes the paths back to SetBackgrounds.
        MusicBgTextBox.Text = backgrounds(0)
        RadioBgTextBox.Text = backgrounds(1)
        RecordBgTextBox.Text = backgrounds(2)

        'load current transparancy settings
        ForegroundTrackBar.Value = settings.fgTransparancy
        ForegroundTrackBar.Invalidate()
        ' Set here rather than left to the ValueChanged handler, because that event fires only
        ' when the value actually changes and the setting may equal the bar's initial value.
        ForegroundTextBox.Text = ForegroundTrackBar.Value & "%"
        TextTrackBar.Value = settings.txtTransparancy
        TextTrackBar.Invalidate()
        TextTextBox.Text = TextTrackBar.Value & "%"

        'load current text color setting
        Me.color = settings.textcolor

        'load rest
        Me.skin = skin
        Me.folderName = folder

        'set picturebox to current color
        PictureBox.BackColor = color
    End Sub

    Private Sub buttonClick(ByVal sender As Object, ByVal e As EventArgs) Handles _
    Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, Button12.Click
        ' The index comes from the button's own name: for "Button7", Substring(6) gives "7", and 7
        ' - 1 = 6 selects colors(6), DarkBlue. A handled button whose name does not end in a
        ' number from 1 to 12 would throw here.
        color = colors(Convert.ToInt32(DirectCast(sender, System.Windows.Forms.Button).Name.Substring("Button".Length)) - 1)
        PictureBox.BackColor = color
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'save text color, foreground and text transparancy
        settings.textcolor = color
        settings.fgTransparancy = ForegroundTrackBar.Value
        settings.txtTransparancy = TextTrackBar.Value
        'write settings
        settings.Write()

        'notify skin class we changed stuff
        skin.RedrawTextColor()
        skin.RedrawTransparencies()

        'save and notify background changes
        skin.SetBackgrounds(MusicBgTextBox.Text, RadioBgTextBox.Text, RecordBgTextBox.Text)

        ' Setting DialogResult tells a caller using ShowDialog which button closed the form.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub ForegroundTrackBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ForegroundTrackBar.ValueChanged
        ' Keeps the percentage box in step while the user drags the bar.
        ForegroundTextBox.Text = ForegroundTrackBar.Value & "%"
    End Sub

    Private Sub TextTrackBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTrackBar.ValueChanged
        TextTextBox.Text = TextTrackBar.Value & "%"
    End Sub

    Private Sub BrowseMusicBgButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseMusicBgButton.Click
        Dim fileOpen As New OpenFileDialog
        ' Filter strings take the form "description|patterns"; the translated description is
        ' followed by a fixed list of formats.
        fileOpen.Filter = language.OptionsBackgroundsBrowseExtension & " (JPEG, PNG, BMP)|*.jpg;*.png;*.bmp"
        fileOpen.InitialDirectory = folderName
        ' If the file dialog is cancelled, the text box and the remembered folder stay as they
        ' were.
        If Windows.Forms.DialogResult.OK = fileOpen.ShowDialog() Then
            Try
                Dim image As New Drawing.Bitmap(fileOpen.FileName)
                ' Only images of exactly 320×240 are accepted; a file that GDI+ cannot read is
                ' refused with the same message.
                If image.Width = 320 And image.Height = 240 Then
                    MusicBgTextBox.Text = fileOpen.FileName
                Else
                    MessageBox.Show(language.OptionsBackgroundsBrowseError, language.OptionsBackgroundsBrowseErrorTitle)
                End If
                ' Disposing releases the lock GDI+ keeps on a file it has loaded, and this happens
                ' for both accepted and refused images.
                image.Dispose()
            Catch ex As ArgumentException
                MessageBox.Show(language.OptionsBackgroundsBrowseError, language.OptionsBackgroundsBrowseErrorTitle)
            End Try
            ' Takes everything before the last separator, so "C:\pics\bg.png" gives "C:\pics".
            ' This runs even for a refused file, and all three Browse buttons share this field, so
            ' each starts where the last one ended.
            folderName = fileOpen.FileName.Substring(0, fileOpen.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
        End If
        fileOpen.Dispose()
    End Sub

    ''' <summary>
    ''' Follows the same steps as the music Browse handler, including the 320×240 size check, but
    ''' fills the radio text box.
    ''' </summary>
    Private Sub BrowseRadioBgButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseRadioBgButton.Click
        Dim fileOpen As New OpenFileDialog
        fileOpen.Filter = language.OptionsBackgroundsBrowseExtension & " (JPEG, PNG, BMP)|*.jpg;*.png;*.bmp"
        fileOpen.InitialDirectory = folderName
        If Windows.Forms.DialogResult.OK = fileOpen.ShowDialog() Then
            Try
                Dim image As New Drawing.Bitmap(fileOpen.FileName)
                If image.Width = 320 And image.Height = 240 Then
                    RadioBgTextBox.Text = fileOpen.FileName
                Else
                    MessageBox.Show(language.OptionsBackgroundsBrowseError, language.OptionsBackgroundsBrowseErrorTitle)
                End If
                image.Dispose()
            Catch ex As ArgumentException
                MessageBox.Show(language.OptionsBackgroundsBrowseError, language.OptionsBackgroundsBrowseErrorTitle)
            End Try
            folderName = fileOpen.FileName.Substring(0, fileOpen.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
        End If
        fileOpen.Dispose()
    End Sub

    ''' <summary>
    ''' Follows the same steps as the music Browse handler, but fills the record text box.
    ''' </summary>
    Private Sub BrowseRecordBgButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseRecordBgButton.Click
        Dim fileOpen As New OpenFileDialog
        fileOpen.Filter = language.OptionsBackgroundsBrowseExtension & " (JPEG, PNG, BMP)|*.jpg;*.png;*.bmp"
        fileOpen.InitialDirectory = folderName
        If Windows.Forms.DialogResult.OK = fileOpen.ShowDialog() Then
            Try
                Dim image As New Drawing.Bitmap(fileOpen.FileName)
                If image.Width = 320 And image.Height = 240 Then
                    RecordBgTextBox.Text = fileOpen.FileName
                Else
                    MessageBox.Show(language.OptionsBackgroundsBrowseError, language.OptionsBackgroundsBrowseErrorTitle)
                End If
                image.Dispose()
            Catch ex As ArgumentException
                MessageBox.Show(language.OptionsBackgroundsBrowseError, language.OptionsBackgroundsBrowseErrorTitle)
            End Try
            folderName = fileOpen.FileName.Substring(0, fileOpen.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
        End If
        fileOpen.Dispose()
    End Sub

    Private Sub OptionsDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'color buttons
        buttons(0) = Button1
        buttons(1) = Button2
        buttons(2) = Button3
        buttons(3) = Button4
        buttons(4) = Button5
        buttons(5) = Button6
        buttons(6) = Button7
        buttons(7) = Button8
        buttons(8) = Button9
        buttons(9) = Button10
        buttons(10) = Button11
        buttons(11) = Button12

        For i As Integer = 0 To 11
            buttons(i).BackColor = colors(i)
        Next

    End Sub
End Class
