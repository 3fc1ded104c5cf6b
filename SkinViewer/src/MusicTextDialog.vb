' Dialog that edits the music title, artist and album kept in Settings, with captions from a
' Language object. It opens with the saved values; OK stores the edits, writes Settings and has
' the skin redraw its music screen text, while Cancel changes nothing.
#Region "Imports"

Imports System
Imports System.Drawing
Imports System.Windows.Forms

#End Region

Public Class MusicTextDialog

    Private settings As Settings
    Private skin As SkinBitmaps

    ''' <summary>
    ''' The language is used here only for captions and is not kept.
    ''' </summary>
    Public Sub New(ByVal skin As SkinBitmaps, ByVal settings As Settings, ByVal language As Language)

        Me.InitializeComponent()

        Me.skin = skin
        Me.settings = settings

        Me.TitleTextBox.Text = settings.musictitle
        Me.ArtistTextBox.Text = settings.musicartist
        Me.AlbumTextBox.Text = settings.musicalbum
        Me.Text = language.MusicInfoDialog
        Me.TitleLabel.Text = language.MusicInfoTitle
        Me.ArtistLabel.Text = language.MusicInfoArtist
        Me.AlbumLabel.Text = language.MusicInfoAlbum

    End Sub

    ''' <summary>
    ''' Fields are assigned before Write so the written settings carry the edits; the redraw follows
    ''' the save.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.settings.musictitle = Me.TitleTextBox.Text
        Me.settings.musicartist = Me.ArtistTextBox.Text
        Me.settings.musicalbum = Me.AlbumTextBox.Text
        Me.settings.Write()
        Me.skin.RedrawMusicScreenText()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
