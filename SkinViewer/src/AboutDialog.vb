''' <summary>
''' Help > About. Every text comes from the language file.
''' </summary>
Public Class AboutDialog

    Public Sub New(ByVal language As Language)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = language.AboutDialog
        TitleLabel.Text = language.AboutDialogTitle
        VersionLabel.Text = language.AboutDialogVersion
        AuthorLabel.Text = language.AboutDialogAuthor
        OtherLabel.Text = language.AboutDialogOther
        OK_Button.Text = language.AboutDialogOKButton
    End Sub

End Class
