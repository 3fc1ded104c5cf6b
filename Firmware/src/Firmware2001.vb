''' <summary>
''' Supplies a fixed set of integer values through IFirmware, labelled "2.001" by ToString. The
''' constructor fills the numbers table (172 slots) and the numbersTextColored table (33 slots)
''' once, and GetNumbers and GetNumbersTextColored return those arrays directly. The other getters
''' return constants or fresh arrays. GetImageHourGlass and GetImageEQ are extra members outside the
''' interface. GetMisc builds a 105-entry list from numbers that avoids every value returned by the
''' other getters, including those two.
''' </summary>
Public Class Firmware2001
    Implements IFirmware
    ''' <summary>
    ''' 0 To 171 gives 172 slots and 0 To 32 gives 33, which are exactly the totals the
    ''' constructor's loops produce. Any change to a range must be matched here, or the loops
    ''' overrun the array or leave trailing zeros.
    ''' </summary>
    Dim numbers(0 To 171), numbersTextColored(0 To 32) As Integer

    Public Sub New()
        ' i runs on through all seven loops. They store 13 values from 0, 11 from 29, 74 from 331,
        ' 40 from 415, 15 from 456, 15 from 478 and 4 from 505, which adds up to 172.
        Dim i As Integer = 0
        For j As Integer = 0 To 12
            numbers(i) = j
            i += 1
        Next
        ' This range reaches 39, which is GetImageHourGlass's value, one more than the 29 to 38
        ' range used by the other IFirmware classes.
        For j As Integer = 29 To 39
            numbers(i) = j
            i += 1
        Next
        ' These 74 values run from the top bar's 331 up to 404, and they include GetImageEQ's 359.
        For j As Integer = 331 To 404
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 415 To 454
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 456 To 470
            numbers(i) = j
            i += 1
        Next
        For j As Integer = 478 To 492
            numbers(i) = j
            i += 1
        Next
        ' 505 and 506 are in GetBootImageNumbers, and 507 and 508 go to GetMisc.
        For j As Integer = 505 To 508
            numbers(i) = j
            i += 1
        Next

        ' Restarting i at 0 fills the second table. Each value written to numbersTextColored is also
        ' in numbers.
        i = 0
        ' 332 is GetImageLockNumber's value. The loops write 1 + 9 + 21 + 2 = 33 values in total.
        For j As Integer = 332 To 332
            numbersTextColored(i) = j
            i += 1
        Next
        ' 340 to 348 spans the play, repeat, shuffle and speaker values.
        For j As Integer = 340 To 348
            numbersTextColored(i) = j
            i += 1
        Next
        ' 361 to 381 covers the frequency, stereo, radio, MHz and radio signal values, plus 372
        ' and 375, which no single-purpose getter returns. GetImageEQ's 359 falls outside this
        ' range.
        For j As Integer = 361 To 381
            numbersTextColored(i) = j
            i += 1
        Next
        ' 383 and 384 are the speakers and folder values. The micro value 382 is skipped, so it is
        ' in numbers but not in this table.
        For j As Integer = 383 To 384
            numbersTextColored(i) = j
            i += 1
        Next
    End Sub

    Public Overrides Function ToString() As String Implements IFirmware.ToString
        Return "2.001"
    End Function

    ''' <summary>
    ''' The field itself is returned, so writes through the returned array alter this instance's
    ''' table.
    ''' </summary>
    Public Function GetNumbers() As Integer() Implements IFirmware.GetNumbers
        Return numbers
    End Function
    Public Function GetNumbersTextColored() As Integer() Implements IFirmware.GetNumbersTextColored
        Return numbersTextColored
    End Function

    Public Function GetBootImageNumbers() As Integer() Implements IFirmware.GetBootImageNumbers

        Return New Integer() {505, 506, 0, 1, 2}
    End Function
    Public Function GetImageTopBarNumber() As Integer Implements IFirmware.GetImageTopBarNumber

        Return 331
    End Function
    Public Function GetImagePlayNumbers() As Integer() Implements IFirmware.GetImagePlayNumbers

        Return New Integer() {340, 341, 342, 343, 344}
    End Function
    Public Function GetImageLockNumber() As Integer Implements IFirmware.GetImageLockNumber

        Return 332
    End Function
    Public Function GetImageBatteryNumbers() As Integer() Implements IFirmware.GetImageBatteryNumbers

        Return New Integer() {334, 333}
    End Function
    Public Function GetImageRepeatNumbers() As Integer() Implements IFirmware.GetImageRepeatNumbers

        Return New Integer() {345, 346}
    End Function
    Public Function GetImageSpeakerNumber() As Integer Implements IFirmware.GetImageSpeakerNumber

        Return 348
    End Function
    Public Function GetImageShuffleNumber() As Integer Implements IFirmware.GetImageShuffleNumber

        Return 347
    End Function
    Public Function GetImageProgressBarNumbers() As Integer() Implements IFirmware.GetImageProgressBarNumbers

        Return New Integer() {335, 336}
    End Function
    Public Function GetImageRadioSignalNumbers() As Integer() Implements IFirmware.GetImageRadioSignalNumbers

        ' The order is 378 first and then 381 down to 379, which is not ascending.
        Return New Integer() {378, 381, 380, 379}
    End Function
    Public Function GetImageStereoNumber() As Integer Implements IFirmware.GetImageStereoNumber

        Return 374
    End Function
    Public Function GetImageRadioNumber() As Integer Implements IFirmware.GetImageRadioNumber

        Return 376
    End Function
    Public Function GetImageFrequencyNumbers() As Integer() Implements IFirmware.GetImageFrequencyNumbers

        ' The entries run from 361 to 371 and then 373, skipping 372.
        Return New Integer() {361, 362, 363, 364, 365, 366, 367, 368, 369, 370, 371, 373}
    End Function
    Public Function GetImageMHzNumber() As Integer Implements IFirmware.GetImageMHzNumber

        Return 377
    End Function
    Public Function GetImageSpeakersNumber() As Integer Implements IFirmware.GetImageSpeakersNumber

        Return 383
    End Function
    Public Function GetImageMicroNumber() As Integer Implements IFirmware.GetImageMicroNumber

        Return 382
    End Function
    Public Function GetImageFolderNumber() As Integer Implements IFirmware.GetImageFolderNumber

        Return 384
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

        Return New Integer() {465, 466, 467, 468}
    End Function
    Public Function GetImageBackgroundNumber() As Integer Implements IFirmware.GetImageBackgroundNumber

        Return 337
    End Function

    ''' <summary>
    ''' This member has no Implements clause, so code holding only an IFirmware reference cannot
    ''' call it. 39 is the last value of the second numbers range.
    ''' </summary>
    Public Function GetImageHourGlass() As Integer
        Return 39
    End Function
    ''' <summary>
    ''' This member is also outside IFirmware. 359 is in numbers and not in numbersTextColored, and
    ''' GetMisc steps around it.
    ''' </summary>
    Public Function GetImageEQ() As Integer
        Return 359
    End Function

    ''' <summary>
    ''' Each call allocates a new 105-slot array, with j as the write index. The counts are 3 + 2 +
    ''' 10 + 1 + 1 + 20 + 40 + 9 + 2 + 15 + 2 = 105, so the array is filled exactly.
    ''' </summary>
    Public Function GetMisc() As Integer() Implements IFirmware.GetMisc
        Dim misc(0 To 104), i, j As Integer
        j = 0
        For i = 36 To 38
            misc(j) = i
            j += 1
        Next
        For i = 338 To 339
            misc(j) = i
            j += 1
        Next
        ' This range stops at 358 so that GetImageEQ's 359 stays out of the list.
        For i = 349 To 358
            misc(j) = i
            j += 1
        Next
        ' 360 lies between EQ's 359 and the first frequency value 361, and 375 lies between
        ' stereo's 374 and radio's 376. That is why both are written singly.
        misc(j) = 360
        j += 1
        misc(j) = 375
        j += 1
        For i = 385 To 404
            misc(j) = i
            j += 1
        Next
        For i = 415 To 454
            misc(j) = i
            j += 1
        Next
        ' This range ends at 464 because 465 to 468 are the USB values.
        For i = 456 To 464
            misc(j) = i
            j += 1
        Next
        For i = 469 To 470
            misc(j) = i
            j += 1
        Next
        For i = 478 To 492
            misc(j) = i
            j += 1
        Next
        ' This range starts at 507 because 505 and 506 belong to GetBootImageNumbers.
        For i = 507 To 508
            misc(j) = i
            j += 1
        Next
        Return misc
    End Function
End Class
