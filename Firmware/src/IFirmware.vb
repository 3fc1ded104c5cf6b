' IFirmware is the contract the firmware classes share: a label through ToString, plus getters
' that each return a single integer or an integer array.
Option Explicit On
Option Strict On

Public Interface IFirmware
    ''' <summary>
    ''' The shown classes implement this with Public Overrides ToString, so the label comes back
    ''' whether the call goes through IFirmware or Object.
    ''' </summary>
    Overloads Function ToString() As String
    ''' <summary>
    ''' GetImageHourGlasses, GetImageEQ, GetHorizontalMenuBars and the plural scroll-bar getters
    ''' exist only on the classes, not here, so a caller holding just an IFirmware cannot reach
    ''' them.
    ''' </summary>
    Function GetNumbers() As Integer()
    Function GetNumbersTextColored() As Integer()
    Function GetBootImageNumbers() As Integer()
    Function GetImageTopBarNumber() As Integer
    Function GetImagePlayNumbers() As Integer()
    Function GetImageLockNumber() As Integer
    Function GetImageBatteryNumbers() As Integer()
    Function GetImageRepeatNumbers() As Integer()
    Function GetImageSpeakerNumber() As Integer
    Function GetImageShuffleNumber() As Integer
    Function GetImageProgressBarNumbers() As Integer()
    Function GetImageRadioSignalNumbers() As Integer()
    Function GetImageStereoNumber() As Integer
    Function GetImageRadioNumber() As Integer
    Function GetImageFrequencyNumbers() As Integer()
    Function GetImageMHzNumber() As Integer
    Function GetImageSpeakersNumber() As Integer
    Function GetImageMicroNumber() As Integer
    Function GetImageFolderNumber() As Integer
    Function GetImageSideScrollBarBackgroundNumber() As Integer
    Function GetImageSideScrollBarForegroundNumber() As Integer
    Function GetImageMenuSelectBarNumbers() As Integer()
    Function GetImageUSBNumbers() As Integer()
    Function GetImageBackgroundNumber() As Integer
    Function GetMisc() As Integer()
End Interface
