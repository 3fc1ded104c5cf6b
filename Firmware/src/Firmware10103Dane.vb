''' <summary>
''' Supplies a fixed set of integer values through IFirmware, labelled "1.010.3" by ToString. The
''' constructor fills the numbers and numbersTextColored tables once, and GetNumbers and
''' GetNumbersTextColored return those same arrays. The other getters return constants or build new
''' arrays on each call. Compared with Firmware1010, the values 0 to 12 and 29 to 38 are the same,
''' while every value from 327 upward is one greater. GetMisc builds a 105-entry list from numbers,
''' and no getter here returns any of its values.
''' </summary>
Public Class Firmware10103Dane
    Implements IFirmware
    ''' <summary>
    ''' 0 To 169 gives 170 slots and 0 To 32 gives 33, matching exactly what the constructor's loops
    ''' write. A longer range raises IndexOutOfRangeException, and a shorter one leaves trailing
    ''' zeros.
    ''' </summary>
    Dim numbers(0 To 169), numbersTextColored(0 To 32) As Integer

    Public Sub New()
        ' i is shared by all seven loops and marks the next free slot. The loops store 13 values
        ' from 0, 10 from 29, 73 from 327, 40 from 410, 15 from 451, 15 from 473 and 4 from 500,
        ' so i ends at 170.
        Dim i As Integer = 0
        For j As Integer = 0 To 12
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 29 To 38
            numbers(i) = j
            i += 1
        Next
        ' The 73 values run from GetImageTopBarNumber's 327 through GetImageFolderNumber's 379,
        ' followed by 380 to 399, which only GetMisc uses.
        For j As Integer = 327 To 399
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 410 To 449
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 451 To 465
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 473 To 487
            numbers(i) = j
            i += 1
        Next
        ' 500 and 501 open GetBootImageNumbers, and 502 and 503 belong to GetMisc.
        For j As Integer = 500 To 503
            numbers(i) = j
            i += 1
        Next

        ' i restarts at 0 for the second table. Each value written to numbersTextColored also appears
        ' in numbers.
        i = 0
        ' 328 is GetImageLockNumber's value. The four loops write 1 + 9 + 21 + 2 = 33 entries,
        ' filling every slot.
        For j As Integer = 328 To 328
            numbersTextColored(i) = j
            i += 1
        Next
        ' 336 to 344 covers the play, repeat, shuffle and speaker values.
        For j As Integer = 336 To 344
            numbersTextColored(i) = j
            i += 1
        Next
        ' 356 to 376 covers the frequency, stereo, radio, MHz and radio signal values. It also
        ' includes 367 and 370, which no single-purpose getter returns.
        For j As Integer = 356 To 376
            numbersTextColored(i) = j
            i += 1
        Next
        ' 378 and 379 are the speakers and folder values. GetImageMicroNumber's 377 is left out,
        ' so it is in numbers but not here.
        For j As Integer = 378 To 379
            numbersTextColored(i) = j
            i += 1
        Next
    End Sub

    Public Overrides Function ToString() As String Implements IFirmware.ToString
        Return "1.010.3"
    End Function
    ''' <summary>
    ''' Because the field itself is returned, any write a caller makes to the array changes this
    ''' instance's table for every later caller.
    ''' </summary>
    Public Function GetNumbers() As Integer() Implements IFirmware.GetNumbers
        Return numbers
    End Function
    Public Function GetNumbersTextColored() As Integer() Implements IFirmware.GetNumbersTextColored
        Return numbersTextColored
    End Function

    Public Function GetBootImageNumbers() As Integer() Implements IFirmware.GetBootImageNumbers

        ' The boot list pairs the first two values of the last numbers range with 0, 1 and 2 from
        ' the first range.
        Return New Integer() {500, 501, 0, 1, 2}
    End Function
    Public Function GetImageTopBarNumber() As Integer Implements IFirmware.GetImageTopBarNumber

        Return 327
    End Function
    Public Function GetImagePlayNumbers() As Integer() Implements IFirmware.GetImagePlayNumbers

        Return New Integer() {336, 337, 338, 339, 340}
    End Function
    Public Function GetImageLockNumber() As Integer Implements IFirmware.GetImageLockNumber

        Return 328
    End Function
    Public Function GetImageBatteryNumbers() As Integer() Implements IFirmware.GetImageBatteryNumbers

        ' The order is 330 then 329, which is descending. GetImageRadioSignalNumbers is also out
        ' of order, with 373 followed by 376, 375, 374.
        Return New Integer() {330, 329}
    End Function
    Public Function GetImageRepeatNumbers() As Integer() Implements IFirmware.GetImageRepeatNumbers

        Return New Integer() {341, 342}
    End Function
    Public Function GetImageSpeakerNumber() As Integer Implements IFirmware.GetImageSpeakerNumber

        Return 344
    End Function
    Public Function GetImageShuffleNumber() As Integer Implements IFirmware.GetImageShuffleNumber

        Return 343
    End Function
    Public Function GetImageProgressBarNumbers() As Integer() Implements IFirmware.GetImageProgressBarNumbers

        Return New Integer() {331, 332}
    End Function
    Public Function GetImageRadioSignalNumbers() As Integer() Implements IFirmware.GetImageRadioSignalNumbers

        Return New Integer() {373, 376, 375, 374}
    End Function
    Public Function GetImageStereoNumber() As Integer Implements IFirmware.GetImageStereoNumber

        Return 369
    End Function
    Public Function GetImageRadioNumber() As Integer Implements IFirmware.GetImageRadioNumber

        Return 371
    End Function
    Public Function GetImageFrequencyNumbers() As Integer() Implements IFirmware.GetImageFrequencyNumbers

        ' The twelve entries run from 356 to 366 and then 368, skipping 367.
        Return New Integer() {356, 357, 358, 359, 360, 361, 362, 363, 364, 365, 366, 368}
    End Function
    Public Function GetImageMHzNumber() As Integer Implements IFirmware.GetImageMHzNumber

        Return 372
    End Function
    Public Function GetImageSpeakersNumber() As Integer Implements IFirmware.GetImageSpeakersNumber

        Return 378
    End Function
    Public Function GetImageMicroNumber() As Integer Implements IFirmware.GetImageMicroNumber

        Return 377
    End Function
    Public Function GetImageFolderNumber() As Integer Implements IFirmware.GetImageFolderNumber

        Return 379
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

        ' GetMisc takes 451 to 459 and 464 to 465, which lie on either side of these four values.
        Return New Integer() {460, 461, 462, 463}
    End Function
    Public Function GetImageBackgroundNumber() As Integer Implements IFirmware.GetImageBackgroundNumber

        Return 333
    End Function


    ''' <summary>
    ''' Each call allocates a new 105-slot array, and j advances once per value written. The counts
    ''' are 3 + 2 + 11 + 1 + 20 + 40 + 9 + 2 + 15 + 2 = 105, so no slot is left unwritten.
    ''' </summary>
    Public Function GetMisc() As Integer() Implements IFirmware.GetMisc
        Dim misc(0 To 104), i, j As Integer
        j = 0
        For i = 36 To 38
            misc(j) = i
            j += 1
        Next
        ' This range begins at 334, right after GetImageBackgroundNumber's 333.
        For i = 334 To 335
            misc(j) = i
            j += 1
        Next
        For i = 345 To 355
            misc(j) = i
            j += 1
        Next
        ' 370 lies between stereo 369 and radio 371, so it is written on its own.
        misc(j) = 370
        j += 1
        For i = 380 To 399
            misc(j) = i
            j += 1
        Next
        For i = 410 To 449
            misc(j) = i
            j += 1
        Next
        ' This range ends at 459 because 460 to 463 are the USB values.
        For i = 451 To 459
            misc(j) = i
            j += 1
        Next
        For i = 464 To 465
            misc(j) = i
            j += 1
        Next
        For i = 473 To 487
            misc(j) = i
            j += 1
        Next
        ' This range starts at 502 because 500 and 501 are already returned by
        ' GetBootImageNumbers.
        For i = 502 To 503
            misc(j) = i
            j += 1
        Next
        Return misc
    End Function

End Class
