''' <summary>
''' Asks for the folder and the picture format that File > Extract All Images writes the skin to.
''' It stays open until the folder exists and a format is chosen, or until Cancel.
''' </summary>
Public Class ExtractDialog

    ''' <summary>
    ''' The language is kept because Browse and OK run after the constructor: one labels the folder
    ''' picker with it, the other titles its error boxes with it.
    ''' </summary>
    Private language As Language

    Public Sub New(ByVal skin As SkinBitmaps, ByVal language As Language, ByVal folder As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.language = language
        Me.Text = language.ExtractDialog
        TextLabel.Text = language.ExtractDialogText
        FolderLabel.Text = language.ExtractDialogFolder
        BrowseButton.Text = language.ExtractDialogBrowse
        ExtensionLabel.Text = language.ExtractDialogExtension
        OK_Button.Text = language.ExtractDialogOKButton
        Cancel_Button.Text = language.ExtractDialogCancelButton

        ' The folder comes from the caller and is not checked here; a missing folder is only
        ' reported when OK is pressed.
        FolderTextBox.Text = folder
        ' The formats are the ones the skin offers, and none is preselected, so OK refuses until
        ' the user picks one.
        ExtensionComboBox.Items.AddRange(skin.GetImageExtensions)
    End Sub

    Public Function GetSelectedFolder() As String
        Return FolderTextBox.Text
    End Function

    Public Function GetSelectedExtension() As String
        ' With no selection this gives Nothing, but the dialog only closes with OK once a format
        ' is chosen, so a caller that reads it after OK gets a format.
        Return CStr(ExtensionComboBox.SelectedItem)
    End Function

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim folderDialog As New FolderBrowserDialog
        folderDialog.Description = language.ExtractDialogFolder
        folderDialog.SelectedPath = FolderTextBox.Text
        ' Only an OK from the picker replaces the typed folder; cancelling the picker leaves the
        ' text box as it was.
        If Windows.Forms.DialogResult.OK = folderDialog.ShowDialog() Then
            FolderTextBox.Text = folderDialog.SelectedPath
        End If
        folderDialog.Dispose()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The folder is checked before the format, so when both are missing only the folder error
        ' shows; the form closes with OK only when both checks pass.
        If Not IO.Directory.Exists(FolderTextBox.Text) Then
            MessageBox.Show(language.ExtractDialogErrorFolder, language.ExtractDialog)
        ElseIf ExtensionComboBox.SelectedIndex < 0 Then
            MessageBox.Show(language.ExtractDialogErrorExtension, language.ExtractDialog)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
