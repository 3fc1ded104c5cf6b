''' <summary>
''' Supplies a fixed set of integer values through IFirmware, labelled "1.010" by ToString. The
''' constructor fills the numbers and numbersTextColored tables once, and GetNumbers and
''' GetNumbersTextColored return those same arrays. Every other Get method returns a constant or
''' builds a new array on each call. GetMisc assembles a 105-entry list from ranges inside numbers,
''' and none of its values is returned by any of the single-purpose getters here. Each array is
''' sized to exactly the count its loops write, so changing a range means changing the matching
''' bound.
''' </summary>
Public Class Firmware1010
    Implements IFirmware
    ''' <summary>
    ''' Bounds of 0 To 169 give 170 slots and 0 To 32 give 33, and the constructor's ranges add up
    ''' to exactly these counts. A longer range raises IndexOutOfRangeException, and a shorter one
    ''' leaves trailing slots at 0.
    ''' </summary>
    Dim numbers(0 To 169), numbersTextColored(0 To 32) As Integer

    Public Sub New()
        ' i is the next free slot in numbers and carries on across all seven loops, so the ranges
        ' are stored back to back in ascending order. They hold 13 values from 0, 10 from 29, 73
        ' from 326, 40 from 409, 15 from 450, 15 from 472 and 4 from 499, which ends with i at
        ' 170.
        Dim i As Integer = 0
        For j As Integer = 0 To 12
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 29 To 38
            numbers(i) = j
            i += 1
        Next
        ' This range holds most of the single values returned below, from GetImageTopBarNumber's
        ' 326 up to GetImageFolderNumber's 378. It also holds 379 to 398, which only GetMisc uses.
        For j As Integer = 326 To 398
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 409 To 448
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 450 To 464
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 472 To 486
            numbers(i) = j
            i += 1
        Next
        ' 499 and 500 are the first two entries of GetBootImageNumbers, and 501 and 502 go to
        ' GetMisc.
        For j As Integer = 499 To 502
            numbers(i) = j
            i += 1
        Next

        ' Restarting i at 0 starts the second table. Every value written to numbersTextColored is
        ' also in numbers.
        i = 0
        ' The one-value loop keeps the same shape as the others, and 327 is GetImageLockNumber's
        ' value. The four loops write 1 + 9 + 21 + 2 = 33 values, which fills the table exactly.
        For j As Integer = 327 To 327
            numbersTextColored(i) = j
            i += 1
        Next
        ' 335 to 343 spans GetImagePlayNumbers, GetImageRepeatNumbers, GetImageShuffleNumber and
        ' GetImageSpeakerNumber.
        For j As Integer = 335 To 343
            numbersTextColored(i) = j
            i += 1
        Next
        ' 355 to 375 covers the frequency, stereo, radio, MHz and radio signal values. It also
        ' includes 366 and 369, which no single-purpose getter returns.
        For j As Integer = 355 To 375
            numbersTextColored(i) = j
            i += 1
        Next
        ' 377 and 378 are the speakers and folder values. GetImageMicroNumber's 376 is skipped, so
        ' it is in numbers but not in this table.
        For j As Integer = 377 To 378
            numbersTextColored(i) = j
            i += 1
        Next
    End Sub

    Public Overrides Function ToString() As String Implements IFirmware.ToString
        Return "1.010"
    End Function

    ''' <summary>
    ''' The method returns the field itself rather than a copy, so a caller that writes into the
    ''' array changes what later calls return.
    ''' </summary>
    Public Function GetNumbers() As Integer() Implements IFirmware.GetNumbers
        Return numbers
    End Function
    Public Function GetNumbersTextColored() As Integer() Implements IFirmware.GetNumbersTextColored
        Return numbersTextColored
    End Function

    ''' <summary>
    ''' A new array is built on each call, and its order puts 499 and 500 from the last numbers
    ''' range before 0 to 2 from the first range.
    ''' </summary>
    Public Function GetBootImageNumbers() As Integer() Implements IFirmware.GetBootImageNumbers
        Return New Integer() {499, 500, 0, 1, 2}
    End Function
    Public Function GetImageTopBarNumber() As Integer Implements IFirmware.GetImageTopBarNumber
        Return 326
    End Function
    Public Function GetImagePlayNumbers() As Integer() Implements IFirmware.GetImagePlayNumbers
        Return New Integer() {335, 336, 337, 338, 339}
    End Function
    Public Function GetImageLockNumber() As Integer Implements IFirmware.GetImageLockNumber
        Return 327
    End Function
    Public Function GetImageBatteryNumbers() As Integer() Implements IFirmware.GetImageBatteryNumbers
        ' The entries are in descending order, 329 before 328, as is also the case in
        ' GetImageRadioSignalNumbers, which lists 372 and then 375, 374, 373.
        Return New Integer() {329, 328}
    End Function
    Public Function GetImageRepeatNumbers() As Integer() Implements IFirmware.GetImageRepeatNumbers
        Return New Integer() {340, 341}
    End Function
    Public Function GetImageSpeakerNumber() As Integer Implements IFirmware.GetImageSpeakerNumber
        Return 343
    End Function
    Public Function GetImageShuffleNumber() As Integer Implements IFirmware.GetImageShuffleNumber
        Return 342
    End Function
    Public Function GetImageProgressBarNumbers() As Integer() Implements IFirmware.GetImageProgressBarNumbers
        Return New Integer() {330, 331}
    End Function
    Public Function GetImageRadioSignalNumbers() As Integer() Implements IFirmware.GetImageRadioSignalNumbers
        Return New Integer() {372, 375, 374, 373}
    End Function
    Public Function GetImageStereoNumber() As Integer Implements IFirmware.GetImageStereoNumber
        Return 368
    End Function
    Public Function GetImageRadioNumber() As Integer Implements IFirmware.GetImageRadioNumber
        Return 370
    End Function
    Public Function GetImageFrequencyNumbers() As Integer() Implements IFirmware.GetImageFrequencyNumbers
        ' The twelve values run from 355 through 365 and then jump to 367, skipping 366.
        Return New Integer() {355, 356, 357, 358, 359, 360, 361, 362, 363, 364, 365, 367}
    End Function
    Public Function GetImageMHzNumber() As Integer Implements IFirmware.GetImageMHzNumber
        Return 371
    End Function
    Public Function GetImageSpeakersNumber() As Integer Implements IFirmware.GetImageSpeakersNumber
        Return 377
    End Function
    Public Function GetImageMicroNumber() As Integer Implements IFirmware.GetImageMicroNumber
        Return 376
    End Function
    Public Function GetImageFolderNumber() As Integer Implements IFirmware.GetImageFolderNumber
        Return 378
    End Function
    Public Function GetImageSideScrollBarBackgroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarBackgroundNumber
        Return 29
    End Function
    Public Function GetImageSideScrollBarForegroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarForegroundNumber
        Return 30
    End Function
    Public Function GetImageMenuSelectBarNumbers() As Integer() Implements IFirmware.GetImageMenuSelectBarNumbers
        Return New Integer() {31, 32, 33, 34, 35}
    End Function
    Public Function GetImageUSBNumbers() As Integer() Implements IFirmware.GetImageUSBNumbers
        Return New Integer() {459, 460, 461, 462}
    End Function
    Public Function GetImageBackgroundNumber() As Integer Implements IFirmware.GetImageBackgroundNumber
        Return 332
    End Function

    ''' <summary>
    ''' Each call builds a new 105-slot array, with j as the running write index. The ten pieces add
    ''' up as 3 + 2 + 11 + 1 + 20 + 40 + 9 + 2 + 15 + 2 = 105, so every slot is written.
    ''' </summary>
    Public Function GetMisc() As Integer() Implements IFirmware.GetMisc
        Dim misc(0 To 104), i, j As Integer
        j = 0
        For i = 36 To 38
            misc(j) = i
            j += 1
        Next
        For i = 333 To 334
            misc(j) = i
            j += 1
        Next
        For i = 344 To 354
            misc(j) = i
            j += 1
        Next
        ' 369 lies between GetImageStereoNumber's 368 and GetImageRadioNumber's 370, so it is
        ' written on its own rather than as a range.
        misc(j) = 369
        j += 1
        For i = 379 To 398
            misc(j) = i
            j += 1
        Next
        For i = 409 To 448
            misc(j) = i
            j += 1
        Next
        ' This range stops at 458 because 459 to 462 are returned by GetImageUSBNumbers, and 463
        ' and 464 follow in the next loop.
        For i = 450 To 458
            misc(j) = i
            j += 1
        Next
        For i = 463 To 464
            misc(j) = i
            j += 1
        Next
        For i = 472 To 486
            misc(j) = i
            j += 1
        Next
        ' This range starts at 501 because 499 and 500 already appear in GetBootImageNumbers.
        For i = 501 To 502
            misc(j) = i
            j += 1
        Next
        Return misc
    End Function
End Class
