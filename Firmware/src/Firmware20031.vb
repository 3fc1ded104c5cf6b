' Firmware20031 holds fixed integer tables for the label "2.003.1" and serves them through
' IFirmware. The constructor fills two arrays once from hard-coded ranges. Every other getter
' returns either one constant or a new small array. The ranges in numbers are the pool the other
' getters draw from: 29–54, for example, splits exactly into the hour-glass run 29–36, the
' scroll-bar pairs 37–46, the menu-select run 47–51 and the first GetMisc values 52–54. Nothing
' changes after construction, so the getters can be called in any order.
Option Explicit On
Option Strict On

Public Class Firmware20031
    Implements IFirmware

    ''' <summary>
    ''' Upper bound 188 gives 189 slots. The seven ranges in New add 13+26+74+40+17+15+4 = 189, so
    ''' every slot is filled, and widening any range without raising this bound makes the last loop
    ''' throw IndexOutOfRangeException.
    ''' </summary>
    Private numbers(188) As Integer
    ''' <summary>
    ''' Upper bound 32 gives 33 slots. The four ranges in New add 1+9+21+2 = 33, filling it exactly.
    ''' Every value is also in numbers, but 398 is left out even though numbers and
    ''' GetImageMicroNumber hold it.
    ''' </summary>
    Private numbersTextColored(32) As Integer

    ''' <summary>
    ''' The loops run in ascending order, so numbers ends up sorted: 0–12 sit at indices 0–12, 29 at
    ''' index 13, 347 at index 39 and 526 at index 188.
    ''' </summary>
    Public Sub New()
        ' One counter walks both arrays and is reset before numbersTextColored is filled.
        Dim count As Integer = 0

        For i As Integer = 0 To 12 '0 - 12
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 29 To 54 '29 - 54
            numbers(count) = i
            count += 1
        Next

        ' This range holds every single-value getter from 347 (GetImageTopBarNumber) to 400
        ' (GetImageFolderNumber), followed by the GetMisc run 401–420.
        For i As Integer = 347 To 420 '347 - 420
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 431 To 470 '431 - 470
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 472 To 488 '472 - 488
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 496 To 510 '496 - 510
            numbers(count) = i
            count += 1
        Next

        ' GetBootImageNumbers takes 523–524 and GetMisc takes 525–526, so this range is split
        ' between the two.
        For i As Integer = 523 To 526 '523 - 526
            numbers(count) = i
            count += 1
        Next

        ' Reset so that numbersTextColored starts at index 0.
        count = 0
        ' These runs collect what the lock, play, repeat, shuffle, speaker, frequency, stereo,
        ' radio, MHz, signal, speakers and folder getters return. The battery, progress-bar and
        ' background values 349–353 are left out.
        For i As Integer = 348 To 348 '348
            numbersTextColored(count) = i
            count += 1
        Next

        For i As Integer = 356 To 364 '356 - 364
            numbersTextColored(count) = i
            count += 1
        Next

        For i As Integer = 377 To 397 '377 - 397
            numbersTextColored(count) = i
            count += 1
        Next

        For i As Integer = 399 To 400 '399 - 400
            numbersTextColored(count) = i
            count += 1
        Next
    End Sub

    Public Overrides Function ToString() As String Implements IFirmware.ToString
        Return "2.003.1"
    End Function

    ''' <summary>
    ''' This returns the field itself, not a copy, so a caller that writes into the array changes
    ''' what later calls see. The array getters further down build a new array on each call instead.
    ''' </summary>
    Public Function GetNumbers() As Integer() Implements IFirmware.GetNumbers
        Return numbers
    End Function

    ''' <summary>
    ''' The same sharing as GetNumbers applies: the caller gets the field's own array.
    ''' </summary>
    Public Function GetNumbersTextColored() As Integer() Implements IFirmware.GetNumbersTextColored
        Return numbersTextColored
    End Function

    ''' <summary>
    ''' Dim tmp(4) is an upper bound, so there are five entries: 523 and 524 from the last range of
    ''' numbers, then 0, 1 and 2 from its first range.
    ''' </summary>
    Public Function GetBootImageNumbers() As Integer() Implements IFirmware.GetBootImageNumbers
        Dim tmp(4) As Integer
        tmp(0) = 523
        tmp(1) = 524
        tmp(2) = 0
        tmp(3) = 1
        tmp(4) = 2
        Return tmp
    End Function

    Public Function GetImageTopBarNumber() As Integer Implements IFirmware.GetImageTopBarNumber
        Return 347
    End Function

    ''' <summary>
    ''' The five values 356–360 are the start of the 356–364 run in numbersTextColored.
    ''' </summary>
    Public Function GetImagePlayNumbers() As Integer() Implements IFirmware.GetImagePlayNumbers
        Dim tmp(4) As Integer
        tmp(0) = 356
        tmp(1) = 357
        tmp(2) = 358
        tmp(3) = 359
        tmp(4) = 360
        Return tmp
    End Function

    Public Function GetImageLockNumber() As Integer Implements IFirmware.GetImageLockNumber
        Return 348
    End Function

    ''' <summary>
    ''' The array is returned in descending order, 350 then 349, so index 0 holds the higher value.
    ''' </summary>
    Public Function GetImageBatteryNumbers() As Integer() Implements IFirmware.GetImageBatteryNumbers
        Dim tmp(1) As Integer
        tmp(0) = 350
        tmp(1) = 349
        Return tmp
    End Function

    Public Function GetImageRepeatNumbers() As Integer() Implements IFirmware.GetImageRepeatNumbers
        Dim tmp(1) As Integer
        tmp(0) = 361
        tmp(1) = 362
        Return tmp
    End Function

    Public Function GetImageSpeakerNumber() As Integer Implements IFirmware.GetImageSpeakerNumber
        Return 364
    End Function

    Public Function GetImageShuffleNumber() As Integer Implements IFirmware.GetImageShuffleNumber
        Return 363
    End Function

    Public Function GetImageProgressBarNumbers() As Integer() Implements IFirmware.GetImageProgressBarNumbers
        Dim tmp(1) As Integer
        tmp(0) = 351
        tmp(1) = 352
        Return tmp
    End Function

    ''' <summary>
    ''' The order is not ascending: 394, then 397, 396 and 395, and callers receive this exact
    ''' order.
    ''' </summary>
    Public Function GetImageRadioSignalNumbers() As Integer() Implements IFirmware.GetImageRadioSignalNumbers
        Dim tmp(3) As Integer
        tmp(0) = 394
        tmp(1) = 397
        tmp(2) = 396
        tmp(3) = 395
        Return tmp
    End Function

    Public Function GetImageStereoNumber() As Integer Implements IFirmware.GetImageStereoNumber
        Return 390
    End Function

    Public Function GetImageRadioNumber() As Integer Implements IFirmware.GetImageRadioNumber
        Return 392
    End Function

    ''' <summary>
    ''' Twelve entries: 377 through 387 at indices 0–10, then 389 at index 11.
    ''' </summary>
    Public Function GetImageFrequencyNumbers() As Integer() Implements IFirmware.GetImageFrequencyNumbers
        Dim tmp(11) As Integer
        tmp(0) = 377
        tmp(1) = 378
        tmp(2) = 379
        tmp(3) = 380
        tmp(4) = 381
        tmp(5) = 382
        tmp(6) = 383
        tmp(7) = 384
        tmp(8) = 385
        tmp(9) = 386
        tmp(10) = 387
        tmp(11) = 389
        Return tmp
    End Function

    Public Function GetImageMHzNumber() As Integer Implements IFirmware.GetImageMHzNumber
        Return 393
    End Function

    Public Function GetImageSpeakersNumber() As Integer Implements IFirmware.GetImageSpeakersNumber
        Return 399
    End Function

    Public Function GetImageMicroNumber() As Integer Implements IFirmware.GetImageMicroNumber
        Return 398
    End Function

    Public Function GetImageFolderNumber() As Integer Implements IFirmware.GetImageFolderNumber
        Return 400
    End Function

    ''' <summary>
    ''' The value equals element 0 of GetImageSideScrollBarsBackgroundNumbers.
    ''' </summary>
    Public Function GetImageSideScrollBarBackgroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarBackgroundNumber
        Return 37
    End Function

    ''' <summary>
    ''' This member is not in IFirmware, so it is reachable only through a Firmware20031 reference.
    ''' Entry k is 37 + 2k and pairs with the foreground entry 38 + 2k, giving (37,38) up to
    ''' (45,46).
    ''' </summary>
    Public Function GetImageSideScrollBarsBackgroundNumbers() As Integer()
        Dim tmp(4) As Integer 'off, on, random, repeat, dynamic bass boost
        tmp(0) = 37
        tmp(1) = 39
        tmp(2) = 41
        tmp(3) = 43
        tmp(4) = 45
        Return tmp
    End Function

    ''' <summary>
    ''' The value equals element 0 of GetImageSideScrollBarsForegroundNumbers.
    ''' </summary>
    Public Function GetImageSideScrollBarForegroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarForegroundNumber
        Return 38
    End Function

    Public Function GetImageSideScrollBarsForegroundNumbers() As Integer()
        Dim tmp(4) As Integer 'off, on, random, repeat, dynamic bass boost
        tmp(0) = 38
        tmp(1) = 40
        tmp(2) = 42
        tmp(3) = 44
        tmp(4) = 46
        Return tmp
    End Function

    Public Function GetImageMenuSelectBarNumbers() As Integer() Implements IFirmware.GetImageMenuSelectBarNumbers
        Dim tmp(4) As Integer
        tmp(0) = 47
        tmp(1) = 48
        tmp(2) = 49
        tmp(3) = 50
        tmp(4) = 51
        Return tmp
    End Function

    Public Function GetImageUSBNumbers() As Integer() Implements IFirmware.GetImageUSBNumbers
        Dim tmp(3) As Integer
        tmp(0) = 483
        tmp(1) = 484
        tmp(2) = 485
        tmp(3) = 486
        Return tmp
    End Function

    Public Function GetImageBackgroundNumber() As Integer Implements IFirmware.GetImageBackgroundNumber
        Return 353
    End Function

    ''' <summary>
    ''' This member is not in IFirmware. Its value equals element 0 of GetImageHourGlasses.
    ''' </summary>
    Public Function GetImageHourGlass() As Integer
        Return 29
    End Function

    ''' <summary>
    ''' Eight consecutive values, 29–36, open the 29–54 range of numbers. Like GetImageEQ and
    ''' GetHorizontalMenuBars, this member is absent from IFirmware.
    ''' </summary>
    Public Function GetImageHourGlasses() As Integer()
        Dim tmp(7) As Integer
        tmp(0) = 29
        tmp(1) = 30
        tmp(2) = 31
        tmp(3) = 32
        tmp(4) = 33
        tmp(5) = 34
        tmp(6) = 35
        tmp(7) = 36
        Return tmp
    End Function

    Public Function GetImageEQ() As Integer
        Return 375
    End Function

    ''' <summary>
    ''' 475–476 fill the gap GetMisc leaves between 474 and 477, and GetImageUSBNumbers fills the
    ''' gap 483–486.
    ''' </summary>
    Public Function GetHorizontalMenuBars() As Integer()
        Dim tmp(1) As Integer
        tmp(0) = 475
        tmp(1) = 476
        Return tmp
    End Function

    ''' <summary>
    ''' A new 105-slot array (upper bound 104) is built from ascending runs and single values that
    ''' are all in numbers. They add 3+2+10+1+1+20+40+3+6+2+15+2 = 105, so count ends at 105 and no
    ''' slot keeps its default zero.
    ''' </summary>
    Public Function GetMisc() As Integer() Implements IFirmware.GetMisc
        Dim tmp(104) As Integer
        Dim count As Integer = 0
        For i As Integer = 52 To 54
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 354 To 355
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 365 To 374
            tmp(count) = i
            count += 1
        Next
        ' 376 and 391 are added alone because their neighbours 375, 377, 390 and 392 belong to
        ' GetImageEQ, the frequency run, stereo and radio.
        tmp(count) = 376
        count += 1
        tmp(count) = 391
        count += 1
        For i As Integer = 401 To 420
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 431 To 470
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 472 To 474
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 477 To 482
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 487 To 488
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 496 To 510
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 525 To 526
            tmp(count) = i
            count += 1
        Next
        Return tmp
    End Function
End Class
