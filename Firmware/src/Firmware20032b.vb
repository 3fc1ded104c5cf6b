' Firmware20032b provides the integer tables for the label "2.003.2b" through IFirmware. The
' constructor fills two arrays from fixed ranges, and the getters return constants or new arrays
' drawn from numbers. Compared with Firmware20032, every value of 347 and above appears here one
' higher, while 0–12 and 29–54 are the same. So the top bar is 348, the boot entries start at 530,
' and GetMisc ends at 533. Nothing mutates after New, so call order is free.
Option Explicit On
Option Strict On

Public Class Firmware20032b
    Implements IFirmware

    ''' <summary>
    ''' With upper bound 188 there are 189 slots. The ranges give 13+26+74+40+17+15+4 = 189, and a
    ''' longer range without a higher bound makes the fill throw IndexOutOfRangeException.
    ''' </summary>
    Private numbers(188) As Integer
    ''' <summary>
    ''' With upper bound 32 there are 33 slots, and 1+9+21+2 = 33 fills them all. 399 is not
    ''' included, although numbers and GetImageMicroNumber hold it.
    ''' </summary>
    Private numbersTextColored(32) As Integer

    ''' <summary>
    ''' The loops run ascending, so numbers is sorted: 29 lands at index 13, 348 at index 39 and 533
    ''' at index 188.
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

        ' This range holds the single-value getters from 348 (top bar) to 401 (folder), plus the
        ' GetMisc run 402–421.
        For i As Integer = 348 To 421 '348 - 421
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 432 To 471 '432 - 471
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 473 To 489 '473 - 489
            numbers(count) = i
            count += 1
        Next

        For i As Integer = 497 To 511 '497 - 511
            numbers(count) = i
            count += 1
        Next

        ' 530–531 go to GetBootImageNumbers and 532–533 to GetMisc.
        For i As Integer = 530 To 533 '530 - 533
            numbers(count) = i
            count += 1
        Next

        count = 0
        ' Reset so that numbersTextColored starts at index 0.
        For i As Integer = 349 To 349 '349
            ' These values are the lock, play, repeat, shuffle, speaker, frequency, stereo, radio,
            ' MHz, signal, speakers and folder numbers. Battery, progress bar and background
            ' (350–354) are excluded.
            numbersTextColored(count) = i
            count += 1
        Next

        For i As Integer = 357 To 365 '357 - 365
            numbersTextColored(count) = i
            count += 1
        Next

        For i As Integer = 378 To 398 '378 - 398
            numbersTextColored(count) = i
            count += 1
        Next

        For i As Integer = 400 To 401 '400 - 401
            numbersTextColored(count) = i
            count += 1
        Next
    End Sub

    Public Overrides Function ToString() As String Implements IFirmware.ToString
        Return "2.003.2b"
    End Function

    ''' <summary>
    ''' The field is returned by reference, so changes a caller makes to it are visible to every
    ''' later caller.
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
    ''' Five entries: 530 and 531, then 0, 1 and 2.
    ''' </summary>
    Public Function GetBootImageNumbers() As Integer() Implements IFirmware.GetBootImageNumbers
        Dim tmp(4) As Integer
        tmp(0) = 530
        tmp(1) = 531
        tmp(2) = 0
        tmp(3) = 1
        tmp(4) = 2
        Return tmp
    End Function

    Public Function GetImageTopBarNumber() As Integer Implements IFirmware.GetImageTopBarNumber
        Return 348
    End Function

    ''' <summary>
    ''' The five consecutive values 357–361 begin the 357–365 run in numbersTextColored.
    ''' </summary>
    Public Function GetImagePlayNumbers() As Integer() Implements IFirmware.GetImagePlayNumbers
        Dim tmp(4) As Integer
        tmp(0) = 357
        tmp(1) = 358
        tmp(2) = 359
        tmp(3) = 360
        tmp(4) = 361
        Return tmp
    End Function

    Public Function GetImageLockNumber() As Integer Implements IFirmware.GetImageLockNumber
        Return 349
    End Function

    ''' <summary>
    ''' The values are stored in descending order, 351 then 350.
    ''' </summary>
    Public Function GetImageBatteryNumbers() As Integer() Implements IFirmware.GetImageBatteryNumbers
        Dim tmp(1) As Integer
        tmp(0) = 351
        tmp(1) = 350
        Return tmp
    End Function

    Public Function GetImageRepeatNumbers() As Integer() Implements IFirmware.GetImageRepeatNumbers
        Dim tmp(1) As Integer
        tmp(0) = 362
        tmp(1) = 363
        Return tmp
    End Function

    Public Function GetImageSpeakerNumber() As Integer Implements IFirmware.GetImageSpeakerNumber
        Return 365
    End Function

    Public Function GetImageShuffleNumber() As Integer Implements IFirmware.GetImageShuffleNumber
        Return 364
    End Function

    Public Function GetImageProgressBarNumbers() As Integer() Implements IFirmware.GetImageProgressBarNumbers
        Dim tmp(1) As Integer
        tmp(0) = 352
        tmp(1) = 353
        Return tmp
    End Function

    ''' <summary>
    ''' The order 395, 398, 397, 396 is kept as written.
    ''' </summary>
    Public Function GetImageRadioSignalNumbers() As Integer() Implements IFirmware.GetImageRadioSignalNumbers
        Dim tmp(3) As Integer
        tmp(0) = 395
        tmp(1) = 398
        tmp(2) = 397
        tmp(3) = 396
        Return tmp
    End Function

    Public Function GetImageStereoNumber() As Integer Implements IFirmware.GetImageStereoNumber
        Return 391
    End Function

    Public Function GetImageRadioNumber() As Integer Implements IFirmware.GetImageRadioNumber
        Return 393
    End Function

    ''' <summary>
    ''' 378–388 sit at indices 0–10, and 390 sits at index 11.
    ''' </summary>
    Public Function GetImageFrequencyNumbers() As Integer() Implements IFirmware.GetImageFrequencyNumbers
        Dim tmp(11) As Integer
        tmp(0) = 378
        tmp(1) = 379
        tmp(2) = 380
        tmp(3) = 381
        tmp(4) = 382
        tmp(5) = 383
        tmp(6) = 384
        tmp(7) = 385
        tmp(8) = 386
        tmp(9) = 387
        tmp(10) = 388
        tmp(11) = 390
        Return tmp
    End Function

    Public Function GetImageMHzNumber() As Integer Implements IFirmware.GetImageMHzNumber
        Return 394
    End Function

    Public Function GetImageSpeakersNumber() As Integer Implements IFirmware.GetImageSpeakersNumber
        Return 400
    End Function

    Public Function GetImageMicroNumber() As Integer Implements IFirmware.GetImageMicroNumber
        Return 399
    End Function

    Public Function GetImageFolderNumber() As Integer Implements IFirmware.GetImageFolderNumber
        Return 401
    End Function

    ''' <summary>
    ''' The value matches element 0 of GetImageSideScrollBarsBackgroundNumbers. It is unchanged from
    ''' Firmware20032 because it lies below 348.
    ''' </summary>
    Public Function GetImageSideScrollBarBackgroundNumber() As Integer Implements IFirmware.GetImageSideScrollBarBackgroundNumber
        Return 37
    End Function

    ''' <summary>
    ''' This member is outside IFirmware. Entry k is 37 + 2k and pairs with foreground 38 + 2k,
    ''' giving (37,38) up to (45,46).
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
        tmp(0) = 484
        tmp(1) = 485
        tmp(2) = 486
        tmp(3) = 487
        Return tmp
    End Function

    Public Function GetImageBackgroundNumber() As Integer Implements IFirmware.GetImageBackgroundNumber
        Return 354
    End Function

    ''' <summary>
    ''' The value equals element 0 of GetImageHourGlasses. This member is not part of IFirmware.
    ''' </summary>
    Public Function GetImageHourGlass() As Integer
        Return 29
    End Function

    ''' <summary>
    ''' The values 29–36 are unchanged from Firmware20032 because they lie below 348.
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
        Return 376
    End Function

    ''' <summary>
    ''' 476–477 fill the gap between the GetMisc runs 473–475 and 478–483.
    ''' </summary>
    Public Function GetHorizontalMenuBars() As Integer()
        Dim tmp(1) As Integer
        tmp(0) = 476
        tmp(1) = 477
        Return tmp
    End Function

    ''' <summary>
    ''' The sizes add 3+2+10+1+1+20+40+3+6+2+15+2 = 105, matching the 105 slots, and each value is
    ''' in numbers.
    ''' </summary>
    Public Function GetMisc() As Integer() Implements IFirmware.GetMisc
        Dim tmp(104) As Integer
        Dim count As Integer = 0
        For i As Integer = 52 To 54
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 355 To 356
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 366 To 375
            tmp(count) = i
            count += 1
        Next
        ' 377 and 392 stand alone because 376 is EQ, 378 starts the frequency run, and 391 and 393
        ' are stereo and radio.
        tmp(count) = 377
        count += 1
        tmp(count) = 392
        count += 1
        For i As Integer = 402 To 421
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 432 To 471
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 473 To 475
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 478 To 483
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 488 To 489
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 497 To 511
            tmp(count) = i
            count += 1
        Next
        For i As Integer = 532 To 533
            tmp(count) = i
            count += 1
        Next
        Return tmp
    End Function
End Class
