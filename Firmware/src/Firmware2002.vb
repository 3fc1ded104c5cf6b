''' <summary>
''' Supplies a fixed set of integer values through IFirmware, labelled "2.002" by ToString. The
''' constructor fills the numbers table (180 slots) and the numbersTextColored table (33 slots)
''' once, and GetNumbers and GetNumbersTextColored return those same arrays. The low range runs from
''' 29 to 47, so the hourglass, two interleaved scroll-bar lists and the menu select bar each take
''' their own block. GetImageHourGlass, GetImageEQ and the two scroll-bar list methods are not part
''' of IFirmware. GetMisc builds a 105-entry list that avoids every value the other getters return.
''' </summary>
Public Class Firmware2002
    Implements IFirmware
    ''' <summary>
    ''' 0 To 179 gives 180 slots and 0 To 32 gives 33, equal to what the constructor writes. The
    ''' bounds and ranges must change together.
    ''' </summary>
    Dim numbers(0 To 179), numbersTextColored(0 To 32) As Integer

    Public Sub New()
        ' i is the shared write position. The loops store 13 values from 0, 19 from 29, 74 from
        ' 340, 40 from 424, 15 from 465, 15 from 487 and 4 from 514, ending at 180.
        Dim i As Integer = 0
        For j As Integer = 0 To 12
            numbers(i) = j
            i += 1
        Next
        ' 29 is the hourglass value, 30 to 39 are the scroll-bar lists, 40 to 44 are the menu
        ' select bar, and 45 to 47 are left for GetMisc.
        For j As Integer = 29 To 47
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 340 To 413
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 424 To 463
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 465 To 479
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 487 To 501
            numbers(i) = j
            i += 1
        Next
        ' 514 and 515 are used by GetBootImageNumbers, and 516 and 517 by GetMisc.
        For j As Integer = 514 To 517
            numbers(i) = j
            i += 1
        Next

        ' i restarts at 0 for the second table. Each value in numbersTextColored also appears in
        ' numbers.
        i = 0
        ' 341 is GetImageLockNumber's value. The loops write 1 + 9 + 21 + 2 = 33 entries.
        For j As Integer = 341 To 341
            numbersTextColored(i) = j
            i += 1
        Next
        ' 349 to 357 covers the play, repeat, shuffle and speaker values.
        For j As Integer = 349 To 357
            numbersTextColored(i) = j
            i += 1
        Next
        ' 370 to 390 covers the frequency, stereo, radio, MHz and radio signal values, plus 381
        ' and 384, which no single-purpose getter returns. EQ's 368 is outside this range.
        For j As Integer = 370 To 390
            numbersTextColored(i) = j
            i += 1
        Next
        ' 392 and 393 are the speakers and folder values. The micro value 391 is skipped, so it is
        ' in numbers but not here.
        For j As Integer = 392 To 393
            numbersTextColored(i) = j
            i += 1
        Next
    End Sub

    Public Overrides Function ToString() As String Implements IFirmware.ToString
        Return "2.002"
    End Function

    ''' <summary>
    ''' Returning the field hands out this instance's own array, so caller writes persist across
    ''' calls.
    ''' </summary>
    Public Function GetNumbers() As Integer() Implements IFirmware.GetNumbers
        Return numbers
    End Function
    Public Function GetNumbersTextColored() As Integer() Implements IFirmware.GetNumbersTextColored
        Return numbersTextColored
    End Function

    Public Function GetBootImageNumbers() As Integer() Implements IFirmware.GetBootImageNumbers

        Return New Integer() {514, 515, 0, 1, 2}
    End Function
    Public Function GetImageTopBarNumber() As Integer Implements IFirmware.GetImageTopBarNumber

        Return 340
    End Function
    Public Function GetImagePlayNumbers() As Integer() Implements IFirmware.GetImagePlayNumbers

        Return New Integer() {349, 350, 351, 352, 353}
    End Function
    Public Function GetImageLockNumber() As Integer Implements IFirmware.GetImageLockNumber

        Return 341
    End Function
    Public Function GetImageBatteryNumbers() As Integer() Implements IFirmware.GetImageBatteryNumbers

        Return New Integer() {343, 342}
    End Function
    Public Function GetImageRepeatNumbers() As Integer() Implements IFirmware.GetImageRepeatNumbers

        Return New Integer() {354, 355}
    End Function
    Public Function GetImageSpeakerNumber() As Integer Implements IFirmware.GetImageSpeakerNumber

        Return 357
    End Function
    Public Function GetImageShuffleNumber() As Integer Implements IFirmware.GetImageShuffleNumber

        Return 356
    End Function
    Public Function GetImageProgressBarNumbers() As Integer() Implements IFirmware.GetImageProgressBarNumbers

        Return New Integer() {344, 345}
    End Function
    Public Function GetImageRadioSignalNumbers() As Integer() Implements IFirmware.GetImageRadioSignalNumbers

        ' The order is 387 followed by 390 down to 388, which is not ascending.
        Return New Integer() {387, 390, 389, 388}
    End Function
    Public Function GetImageStereoNumber() As Integer Implements IFirmware.GetImageStereoNumber

        Return 383
    End Function
    Public Function GetImageRadioNumber() As Integer Implements IFirmware.GetImageRadioNumber

        Return 385
    End Function
    Public Function GetImageFrequencyNumbers() As Integer() Implements IFirmware.GetImageFrequencyNumbers

        Return New Integer() {370, 371, 372, 373, 374, 375, 376, 377, 378, 379, 380, 382}
    End Function
    Public Function GetImageMHzNumber() As Integer Implements IFirmware.GetImageMHzNumber

        Return 386
    End Function
    Public Function GetImageSpeakersNumber() As Integer Implements IFirmware.GetImageSpeakersNumber

        Return 392
    End Function
    Public Function GetImageMicroNumber() As Integer Implements IFirmware.GetImageMicroNumber

        Return 391
    End Function
    Public Function GetImageFolderNumber() As Integer Implements IFirmware.GetImageFolderNumber

        Return 393
    End Function
    Public Function GetImageSideScrollBarBackgroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarBackgroundNumber

        ' 30 is also the first entry of GetImageSideScrollBarsBackgroundNumbers.
        Return 30
    End Function


    ''' <summary>
    ''' There is no Implements clause, so only a reference typed as this class can call it. The
    ''' entries are the even values 30 to 38 followed by 0, and each non-zero entry is one less than
    ''' the entry at the same position in GetImageSideScrollBarsForegroundNumbers.
    ''' </summary>
    Public Function GetImageSideScrollBarsBackgroundNumbers() As Integer()


        Return New Integer() {30, 32, 34, 36, 38, 0}
    End Function

    Public Function GetImageSideScrollBarForegroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarForegroundNumber

        Return 31
    End Function
    ''' <summary>
    ''' This also sits outside IFirmware. The odd values 31 to 39 are followed by 0, and together
    ''' with the background list every value from 30 to 39 appears once.
    ''' </summary>
    Public Function GetImageSideScrollBarsForegroundNumbers() As Integer()


        Return New Integer() {31, 33, 35, 37, 39, 0}
    End Function
    Public Function GetImageMenuSelectBarNumbers() As Integer() Implements IFirmware.GetImageMenuSelectBarNumbers

        ' These five values follow straight after the scroll-bar block of 30 to 39.
        Return New Integer() {40, 41, 42, 43, 44}
    End Function
    Public Function GetImageUSBNumbers() As Integer() Implements IFirmware.GetImageUSBNumbers

        Return New Integer() {474, 475, 476, 477}
    End Function
    Public Function GetImageBackgroundNumber() As Integer Implements IFirmware.GetImageBackgroundNumber

        Return 346
    End Function

    ''' <summary>
    ''' This member is outside IFirmware. 29 is the first value of the second numbers range.
    ''' </summary>
    Public Function GetImageHourGlass() As Integer
        Return 29
    End Function
    ''' <summary>
    ''' This member is outside IFirmware. GetMisc ends one range at 367 and writes 369 alone, which
    ''' leaves 368 out.
    ''' </summary>
    Public Function GetImageEQ() As Integer
        Return 368
    End Function

    ''' <summary>
    ''' Each call allocates a new 105-slot array indexed by j. The counts are 3 + 2 + 10 + 1 + 1 +
    ''' 20 + 40 + 9 + 2 + 15 + 2 = 105, which writes every slot.
    ''' </summary>
    Public Function GetMisc() As Integer() Implements IFirmware.GetMisc
        Dim misc(0 To 104), i, j As Integer
        j = 0
        ' This range starts at 45 because 29 to 44 are all returned by the hourglass, scroll-bar
        ' and menu select getters.
        For i = 45 To 47
            misc(j) = i
            j += 1
        Next
        For i = 347 To 348
            misc(j) = i
            j += 1
        Next
        For i = 358 To 367
            misc(j) = i
            j += 1
        Next
        ' 369 lies between EQ's 368 and the first frequency value 370, and 384 lies between
        ' stereo's 383 and radio's 385, so each is written singly.
        misc(j) = 369
        j += 1
        misc(j) = 384
        j += 1
        For i = 394 To 413
            misc(j) = i
            j += 1
        Next
        For i = 424 To 463
            misc(j) = i
            j += 1
        Next
        ' This range stops at 473 because 474 to 477 are the USB values.
        For i = 465 To 473
            misc(j) = i
            j += 1
        Next
        For i = 478 To 479
            misc(j) = i
            j += 1
        Next
        For i = 487 To 501
            misc(j) = i
            j += 1
        Next
        ' This range starts at 516 because 514 and 515 belong to GetBootImageNumbers.
        For i = 516 To 517
            misc(j) = i
            j += 1
        Next
        Return misc
    End Function
End Class
