' Firmware20032 supplies the fixed integer tables labelled "2.003.2" through IFirmware. New builds
' numbers and numbersTextColored once from literal ranges. The getters return constants or new
' arrays whose values lie inside numbers. The last range, 529–532, is shared out: 529–530 to
' GetBootImageNumbers and 531–532 to GetMisc. No state changes after construction, so call order
' does not matter.
Option Explicit On
Option Strict On

Public Class Firmware20032
    Implements IFirmware

    ''' <summary>
    ''' The upper bound is 188, giving 189 slots. The ranges total 13+26+74+40+17+15+4 = 189, so the
    ''' final loop writes index 188, and any added value needs a bigger bound or the fill throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private numbers(188) As Integer
    ''' <summary>
    ''' The upper bound is 32, giving 33 slots, and 1+9+21+2 = 33 fills them exactly. 398 is not
    ''' included, although numbers contains it.
    ''' </summary>
    Private numbersTextColored(32) As Integer

    ''' <summary>
    ''' Because the loops run in ascending order, numbers comes out sorted: 29 lands at index 13,
    ''' 347 at index 39 and 532 at index 188.
    ''' </summary>
    Public Sub New()
        ' Shared by both fill passes; it is reset before numbersTextColored.
        Dim count As Integer = 0

        For i As Integer = 0 To 12 '0 - 12
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 29 To 54 '29 - 54
            numbers(count) = i
            count += 1
        Next

        ' Every single-value getter from 347 (top bar) up to 400 (folder) draws from here, and
        ' GetMisc takes the rest, 401–420.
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

        ' This range is split in two: 529–530 are the first two boot entries, and 531–532 close
        ' GetMisc.
        For i As Integer = 529 To 532 '529 - 532
            numbers(count) = i
            count += 1
        Next

        ' Reset so that numbersTextColored starts at index 0.
        count = 0
        ' These values are the lock, play, repeat, shuffle, speaker, frequency, stereo, radio,
        ' MHz, signal, speakers and folder numbers. Battery, progress bar and background (349–353)
        ' are not in this set.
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
        Return "2.003.2"
    End Function

    ''' <summary>
    ''' The caller gets the field's own array, so writes through it persist for later callers. Other
    ''' array getters allocate on every call.
    ''' </summary>
    Public Function GetNumbers() As Integer() Implements IFirmware.GetNumbers
        Return numbers
    End Function

    ''' <summary>
    ''' The field is shared with callers in the same way as numbers.
    ''' </summary>
    Public Function GetNumbersTextColored() As Integer() Implements IFirmware.GetNumbersTextColored
        Return numbersTextColored
    End Function

    ''' <summary>
    ''' Five slots: 529 and 530, then 0, 1 and 2 from the low 0–12 range of numbers.
    ''' </summary>
    Public Function GetBootImageNumbers() As Integer() Implements IFirmware.GetBootImageNumbers
        Dim tmp(4) As Integer
        tmp(0) = 529
        tmp(1) = 530
        tmp(2) = 0
        tmp(3) = 1
        tmp(4) = 2
        Return tmp
    End Function

    Public Function GetImageTopBarNumber() As Integer Implements IFirmware.GetImageTopBarNumber
        Return 347
    End Function

    ''' <summary>
    ''' The entries run from 356 to 360, the first five of the 356–364 run in numbersTextColored.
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
    ''' The values are stored high first, 350 then 349.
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
    ''' The order 394, 397, 396, 395 is returned as written, not sorted.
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
    ''' Indices 0–10 hold 377 to 387, and index 11 holds 389.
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
    ''' The value matches element 0 of GetImageSideScrollBarsBackgroundNumbers.
    ''' </summary>
    Public Function GetImageSideScrollBarBackgroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarBackgroundNumber
        Return 37
    End Function

    ''' <summary>
    ''' This member is outside IFirmware and needs a Firmware20032 reference. Background k is 37 +
    ''' 2k, interleaved with foreground 38 + 2k.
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
    ''' The value matches element 0 of GetImageSideScrollBarsForegroundNumbers.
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
    ''' The value is the same as element 0 of GetImageHourGlasses. This member is not on IFirmware.
    ''' </summary>
    Public Function GetImageHourGlass() As Integer
        Return 29
    End Function

    ''' <summary>
    ''' Eight values, 29–36, come from the front of the 29–54 range. This member is absent from
    ''' IFirmware, as are GetImageEQ and GetHorizontalMenuBars.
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
    ''' 475–476 sit between the GetMisc runs 472–474 and 477–482.
    ''' </summary>
    Public Function GetHorizontalMenuBars() As Integer()
        Dim tmp(1) As Integer
        tmp(0) = 475
        tmp(1) = 476
        Return tmp
    End Function

    ''' <summary>
    ''' A new array is returned on each call, with 105 slots from upper bound 104. The ascending
    ''' runs and single values add 3+2+10+1+1+20+40+3+6+2+15+2 = 105, so every slot is written.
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
        ' 376 and 391 are written one by one because 375, 377, 390 and 392 go to EQ, frequency,
        ' stereo and radio.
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
        For i As Integer = 531 To 532
            tmp(count) = i
            count += 1
        Next
        Return tmp
    End Function
End Class
