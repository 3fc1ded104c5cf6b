''' <summary>
''' Asks which of the seven firmware releases the skin is for. The releases are numbered 1 to 7 in
''' the order the main form maps them to Firmware classes and default skin files.
''' </summary>
Public Class FirmwareDialog

    Public Sub New(ByVal language As Language, ByVal selected As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = language.FirmwareDialog
        TextLabel.Text = language.FirmwareDialogText
        NameLabel.Text = language.FirmwareDialogName
        OK_Button.Text = language.FirmwareDialogOKButton

        ' Each release shows its own release string.
        FirmwareComboBox.Items.AddRange(New Object() {New Firmware.Firmware1010, New Firmware.Firmware10103Dane, _
                                                      New Firmware.Firmware2001, New Firmware.Firmware2002, _
                                                      New Firmware.Firmware20031, New Firmware.Firmware20032, _
                                                      New Firmware.Firmware20032b})
        FirmwareComboBox.SelectedIndex = selected - 1
    End Sub

    ''' <summary>
    ''' The chosen release, 1 to 7.
    ''' </summary>
    Public Function GetSelected() As Integer
        Return FirmwareComboBox.SelectedIndex + 1
    End Function

End Class
