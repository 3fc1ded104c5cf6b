' Keeps a skin's bitmaps in a table keyed by firmware image number and composes 320x240 preview
' screens for the music, radio, record, menu, USB and boot views. A skin enters through
' FillFromResource or FillFromFolder, which set loaded and trigger a full redraw; until then the
' Cycle and Redraw methods only change state. Each of the music, radio, record and menu screens is
' built from three cached layers (background, foreground icons and text), which the Draw helpers
' refresh separately and the GetXScreen functions blend using two alpha-scaling colour matrices. A
' second table holds copies of some icons repainted in the settings' text colour. The object can
' be written with BinaryFormatter, after which DeSerialize must re-attach the progress bar,
' settings and firmware and rebuild every non-serialized layer.
Imports System
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Imports IcE.EditorLib
Imports Firmware

''' <summary>
''' Only the fields without NonSerialized travel through Serialize: the two image tables, the
''' extension list, the loaded flag and both colour matrices. Everything else is rebuilt by
''' DeSerialize.
''' </summary>
<Serializable()> _
Public Class SkinBitmaps

    ''' <summary>
    ''' Order matters: FillFromFolder takes the first of these that exists for a number, so a .bmp
    ''' wins over a .png of the same name.
    ''' </summary>
    Private extensions As String() = {".bmp", ".png"}
    ''' <summary>
    ''' Supplied by the constructor or DeSerialize; FillFromResource, FillFromFolder and
    ''' SaveToResource report progress on it and need it set.
    ''' </summary>
    <NonSerialized()> Private progressbar As ToolStripProgressBar
    ''' <summary>
    ''' Maps a firmware image number to its Bitmap. The Draw methods read it only through GetBitmap,
    ''' which hands out copies, so the stored bitmaps are never keyed transparent or painted over by
    ''' drawing.
    ''' </summary>
    Private hashtable As Hashtable 'number to bitmap
    ''' <summary>
    ''' Holds recoloured copies of the numbers listed by firmware.GetNumbersTextColored. It is
    ''' filled only by RedrawTextColoredImages and only while loaded is True, so every icon a
    ''' foreground draw requests through GetTextColoredBitmap must be listed there.
    ''' </summary>
    Private viewtable As Hashtable
    'for drawing
    Private loaded As Boolean = False
    ''' <summary>
    ''' Source of the text colour, the two transparency percentages, the sample song strings and the
    ''' default folder used by Serialize.
    ''' </summary>
    <NonSerialized()> Private settings As Settings
    <NonSerialized()> Private firmware As Firmware.IFirmware
    ''' <summary>
    ''' Background layers. The music, radio and record ones can come from a file path in musicBg,
    ''' radioBg or recordBg; the menu one always comes from the firmware background image.
    ''' </summary>
    <NonSerialized()> Private imgMusicBg As Bitmap
    <NonSerialized()> Private imgRadioBg As Bitmap
    <NonSerialized()> Private imgRecordBg As Bitmap
    <NonSerialized()> Private imgMenuBg As Bitmap
    ''' <summary>
    ''' Foreground layers hold each screen's icons on a transparent field and are cleared and
    ''' rebuilt whole on each redraw.
    ''' </summary>
    <NonSerialized()> Private imgMusicFg As Bitmap
    <NonSerialized()> Private imgRadioFg As Bitmap
    <NonSerialized()> Private imgRecordFg As Bitmap
    <NonSerialized()> Private imgMenuFg As Bitmap
    ''' <summary>
    ''' Text layers, likewise transparent except for strings drawn in settings.textcolor.
    ''' </summary>
    <NonSerialized()> Private imgMusicTxt As Bitmap
    <NonSerialized()> Private imgRadioTxt As Bitmap
    <NonSerialized()> Private imgRecordTxt As Bitmap
    <NonSerialized()> Private imgMenuTxt As Bitmap
    ''' <summary>
    ''' The USB and boot screens are complete images, returned as they are by GetUSBScreen and
    ''' GetBootScreen.
    ''' </summary>
    <NonSerialized()> Private imgUSB As Bitmap
    <NonSerialized()> Private imgBoot As Bitmap

    ''' <summary>
    ''' Image file paths for the backgrounds; an empty string means the firmware's background image
    ''' is used. The Draw helpers read their Length, so the constructor and DeSerialize both set
    ''' them to an empty string rather than leaving them Nothing.
    ''' </summary>
    <NonSerialized()> Private musicBg As String
    <NonSerialized()> Private radioBg As String
    <NonSerialized()> Private recordBg As String

    ''' <summary>
    ''' A ColorMatrix that leaves colours unchanged and multiplies alpha by element (3)(3), so 0.75
    ''' draws the foreground layer at three quarters of its alpha. RedrawTransparencies and
    ''' DeSerialize replace that element with settings.fgTransparancy / 100.
    ''' </summary>
    Private matrixItemsFg As Single()() = New Single()() _
        {New Single() {1, 0, 0, 0, 0}, _
         New Single() {0, 1, 0, 0, 0}, _
         New Single() {0, 0, 1, 0, 0}, _
         New Single() {0, 0, 0, 0.75F, 0}, _
         New Single() {0, 0, 0, 0, 1}}
    ''' <summary>
    ''' Same shape for the text layer, with its alpha factor taken from settings.txtTransparancy.
    ''' </summary>
    Private matrixItemsTxt As Single()() = New Single()() _
        {New Single() {1, 0, 0, 0, 0}, _
         New Single() {0, 1, 0, 0, 0}, _
         New Single() {0, 0, 1, 0, 0}, _
         New Single() {0, 0, 0, 0.75F, 0}, _
         New Single() {0, 0, 0, 0, 1}}

    ''' <summary>
    ''' Each cycle counter picks which variant of an icon the foreground draws, and the matching
    ''' Cycle method wraps it back to zero, so playcycle runs 0 to 4, batterycycle 0 to 1 and so on.
    ''' DeSerialize repeats these start values, because a deserialized object skips field
    ''' initializers.
    ''' </summary>
    <NonSerialized()> Private playcycle As Integer = 0
    <NonSerialized()> Private batterycycle As Integer = 0
    <NonSerialized()> Private repeatcycle As Integer = 0
    ''' <summary>
    ''' Starts at 2, the state that draws progress image 0 with the left 180 pixels of image 1 over
    ''' it.
    ''' </summary>
    <NonSerialized()> Private progressbarcycle As Integer = 2
    <NonSerialized()> Private radiosignalcycle As Integer = 2
    ''' <summary>
    ''' 1 draws the lock icon, 0 leaves it off.
    ''' </summary>
    <NonSerialized()> Private lockcycle As Integer = 1
    <NonSerialized()> Private menubarcycle As Integer = 0
    <NonSerialized()> Private usbcycle As Integer = 0
    ''' <summary>
    ''' Set to True once a skin has been loaded from a resource or a folder; SetFirmware uses it to
    ''' choose between renumbering the table and a plain DeSerialize.
    ''' </summary>
    <NonSerialized()> Private changedskin As Boolean = False


    ''' <summary>
    ''' Steps through the five play icons, 0 to 4, and redraws every foreground layer, since the
    ''' play icon appears on the music, record and menu screens.
    ''' </summary>
    Public Sub CyclePlayIcon()
        playcycle = playcycle + 1
        If playcycle = 5 Then playcycle = 0
        If loaded Then Draw(False, True, False)
    End Sub
    ''' <summary>
    ''' Toggles between the two battery icons, which every foreground layer shows.
    ''' </summary>
    Public Sub CycleBatteryIcon()
        batterycycle = batterycycle + 1
        If batterycycle = 2 Then batterycycle = 0
        If loaded Then Draw(False, True, False)
    End Sub
    ''' <summary>
    ''' Only the music screen shows the repeat icon, so only its foreground is redrawn.
    ''' </summary>
    Public Sub CycleRepeatIcon()
        repeatcycle = repeatcycle + 1
        If repeatcycle = 2 Then repeatcycle = 0
        If loaded Then DrawMusicFG()
    End Sub
    ''' <summary>
    ''' Four states: 0 shows progress image 0 alone, 1 and 2 add 90 or 180 pixels of image 1, and 3
    ''' shows image 1 alone; see DrawMusicFG and DrawRecordFG.
    ''' </summary>
    Public Sub CycleProgressBar()
        progressbarcycle = progressbarcycle + 1
        If progressbarcycle = 4 Then progressbarcycle = 0
        If loaded Then Draw(False, True, False)
    End Sub
    ''' <summary>
    ''' The signal icon appears on the radio screen only, hence the single redraw.
    ''' </summary>
    Public Sub CycleRadioSignalIcon()
        radiosignalcycle = radiosignalcycle + 1
        If radiosignalcycle = 4 Then radiosignalcycle = 0
        If loaded Then DrawRadioFG()
    End Sub
    Public Sub CycleLock()
        lockcycle = lockcycle + 1
        If lockcycle = 2 Then lockcycle = 0
        If loaded Then Draw(False, True, False)
    End Sub
    ''' <summary>
    ''' Six states: 0 shows all five select bar images stacked, and 1 to 5 each show one of them on
    ''' its own.
    ''' </summary>
    Public Sub CycleMenuBar()
        menubarcycle = menubarcycle + 1
        If menubarcycle = 6 Then menubarcycle = 0
        If loaded Then Draw(False, True, True)
    End Sub
    ''' <summary>
    ''' Four USB images, 0 to 3; only the USB screen is redrawn.
    ''' </summary>
    Public Sub CycleUSB()
        usbcycle = usbcycle + 1
        If usbcycle = 4 Then usbcycle = 0
        If loaded Then DrawUSBBG()
    End Sub
    ''' <summary>
    ''' Returns a fresh copy of the stored bitmap, so callers can key it transparent or dispose it
    ''' without changing the table; nb must be a key of hashtable.
    ''' </summary>
    Private Function GetBitmap(ByVal nb As Integer) As Bitmap
        Return New Bitmap(DirectCast(hashtable(nb), System.Drawing.Image))
    End Function
    ''' <summary>
    ''' Copy of the recoloured bitmap from viewtable. nb must be one of
    ''' firmware.GetNumbersTextColored, and RedrawTextColoredImages must have run while loaded was
    ''' True.
    ''' </summary>
    Private Function GetTextColoredBitmap(ByVal nb As Integer) As Bitmap
        Return New Bitmap(DirectCast(viewtable(nb), System.Drawing.Image))
    End Function
    ''' <summary>
    ''' Starts with empty tables, background paths set to empty so the firmware background is used,
    ''' and blank layers. Nothing is drawn until a fill method sets loaded.
    ''' </summary>
    Public Sub New(ByVal progressbar As ToolStripProgressBar, ByVal settings As Settings, ByVal firmware As Firmware.IFirmware)
        Me.progressbar = progressbar
        Me.settings = settings
        Me.firmware = firmware
        hashtable = New Hashtable(200)
        viewtable = New Hashtable(50)
        musicBg = ""
        radioBg = ""
        recordBg = ""
        InitBitmaps()
    End Sub
    ''' <summary>
    ''' Switches the table to the numbering of fwtarget. For source and target values above 2, the
    ''' hourglass and EQ images are also carried over, read through Firmware2001 when the value is 3
    ''' and through Firmware2002 otherwise.
    ''' </summary>
    Public Sub SetFirmware(ByVal fwtarget As Firmware.IFirmware, ByVal source As Integer, ByVal target As Integer)
        Dim copy As New Hashtable(200)
        Dim sourceNumbers As Integer()
        Dim targetNumbers As Integer()
        Dim targetNumber As Integer
        Dim sourceNumber As Integer
        Dim i As Integer
        ' fw keeps the outgoing firmware, so its getters supply the source numbers while
        ' fwtarget's getters supply the new keys.
        Dim fw As Firmware.IFirmware = firmware

        ' With no loaded skin, the table is kept as it is and only the non-serialized state is
        ' reset against the new firmware by DeSerialize.
        If Not changedskin Then
            DeSerialize(progressbar, settings, fwtarget)
        Else

            ' Each getter pair is matched index by index: target number i receives the bitmap
            ' stored under source number i. The loops run over the target array, so each source
            ' array must be at least as long. Hashtable.Add throws on a repeated key, so no target
            ' number may come from two getters. The values are the same Bitmap objects as in the
            ' old table, not copies.
            targetNumbers = fwtarget.GetBootImageNumbers
            sourceNumbers = fw.GetBootImageNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            ' Single-number images move with one Add per getter pair.
            copy.Add(fwtarget.GetImageBackgroundNumber, hashtable(fw.GetImageBackgroundNumber))
            targetNumbers = fwtarget.GetImageBatteryNumbers
            sourceNumbers = fw.GetImageBatteryNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            copy.Add(fwtarget.GetImageFolderNumber, hashtable(fw.GetImageFolderNumber))
            targetNumbers = fwtarget.GetImageFrequencyNumbers
            sourceNumbers = fw.GetImageFrequencyNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            copy.Add(fwtarget.GetImageLockNumber, hashtable(fw.GetImageLockNumber))
            targetNumbers = fwtarget.GetImageMenuSelectBarNumbers
            sourceNumbers = fw.GetImageMenuSelectBarNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            copy.Add(fwtarget.GetImageMHzNumber, hashtable(fw.GetImageMHzNumber))
            copy.Add(fwtarget.GetImageMicroNumber, hashtable(fw.GetImageMicroNumber))
            targetNumbers = fwtarget.GetImagePlayNumbers
            sourceNumbers = fw.GetImagePlayNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            targetNumbers = fwtarget.GetImageProgressBarNumbers
            sourceNumbers = fw.GetImageProgressBarNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            copy.Add(fwtarget.GetImageRadioNumber, hashtable(fw.GetImageRadioNumber))
            targetNumbers = fwtarget.GetImageRadioSignalNumbers
            sourceNumbers = fw.GetImageRadioSignalNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            targetNumbers = fwtarget.GetImageRepeatNumbers
            sourceNumbers = fw.GetImageRepeatNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next
            copy.Add(fwtarget.GetImageShuffleNumber, hashtable(fw.GetImageShuffleNumber))
            copy.Add(fwtarget.GetImageSideScrollBarBackgroundNumber, hashtable(fw.GetImageSideScrollBarBackgroundNumber))
            copy.Add(fwtarget.GetImageSideScrollBarForegroundNumber, hashtable(fw.GetImageSideScrollBarForegroundNumber))
            copy.Add(fwtarget.GetImageSpeakerNumber, hashtable(fw.GetImageSpeakerNumber))
            copy.Add(fwtarget.GetImageSpeakersNumber, hashtable(fw.GetImageSpeakersNumber))
            copy.Add(fwtarget.GetImageStereoNumber, hashtable(fw.GetImageStereoNumber))
            copy.Add(fwtarget.GetImageTopBarNumber, hashtable(fw.GetImageTopBarNumber))
            targetNumbers = fwtarget.GetImageUSBNumbers
            sourceNumbers = fw.GetImageUSBNumbers
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next

            targetNumbers = fwtarget.GetMisc
            sourceNumbers = fw.GetMisc
            For i = 0 To targetNumbers.Length - 1
                copy.Add(targetNumbers(i), hashtable(sourceNumbers(i)))
            Next

            ' Example: source 3 and target 4 read the old number from
            ' Firmware2001.GetImageHourGlass and the new one from Firmware2002.GetImageHourGlass.
            ' DirectCast throws if a firmware object is not of the class the value selects.
            If (source > 2 And target > 2) Then
                ' The bitmap moves from the source firmware's number to the target's.
                sourceNumber = If(source = 3, DirectCast(fw, Firmware.Firmware2001).GetImageHourGlass, DirectCast(fw, Firmware.Firmware2002).GetImageHourGlass)
                targetNumber = If(target = 3, DirectCast(fwtarget, Firmware.Firmware2001).GetImageHourGlass, DirectCast(fwtarget, Firmware.Firmware2002).GetImageHourGlass)
                copy.Add(targetNumber, hashtable(sourceNumber))
            End If

            ' The EQ image follows the same rule as the hourglass.
            If (source > 2 And target > 2) Then
                sourceNumber = If(source = 3, DirectCast(fw, Firmware.Firmware2001).GetImageEQ, DirectCast(fw, Firmware.Firmware2002).GetImageEQ)
                targetNumber = If(target = 3, DirectCast(fwtarget, Firmware.Firmware2001).GetImageEQ, DirectCast(fwtarget, Firmware.Firmware2002).GetImageEQ)
                copy.Add(targetNumber, hashtable(sourceNumber))
            End If

            ' Numbers that no getter pairs keep their picture, as a folder load keeps a picture
            ' that has no file.
            For Each i In fwtarget.GetNumbers
                ' GetBitmap copies from the old table, so each such number must also be a key
                ' there.
                If Not copy.ContainsKey(i) Then copy.Add(i, GetBitmap(i))
            Next
            ' The old table is dropped, not disposed, because most of its bitmaps live on in copy.
            hashtable = copy
        End If

        ' Assigned last in both branches. RedrawTextColor then rebuilds viewtable from the new
        ' firmware's GetNumbersTextColored.
        firmware = fwtarget
        RedrawTextColor()

    End Sub
    Public Function IsChanged()
        Return changedskin
    End Function
    ''' <summary>
    ''' Builds a new bitmap on each call, owned by the caller. The background is drawn at 0,0, then
    ''' the foreground and text layers are drawn through ImageAttributes whose alpha factor comes
    ''' from matrixItemsFg and matrixItemsTxt. Example: with fgTransparancy 40, icon pixels are
    ''' drawn with 0.4 of their alpha over the background.
    ''' </summary>
    Public Function GetMusicScreen() As Bitmap
        Dim img = New Bitmap(320, 240)
        Dim gr As Graphics = Graphics.FromImage(img)
        gr.DrawImage(imgMusicBg, 0, 0)

        ' A new ColorMatrix is made on each call, so a changed alpha factor shows on the next
        ' request.
        Dim cm As New ColorMatrix(matrixItemsFg)
        Dim imageAttributes As New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgMusicFg, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        cm = New ColorMatrix(matrixItemsTxt)
        imageAttributes = New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgMusicTxt, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        gr.Dispose()
        Return img
    End Function
    ''' <summary>
    ''' Same three-layer blend as GetMusicScreen, using the radio layers.
    ''' </summary>
    Public Function GetRadioScreen() As Bitmap
        Dim img = New Bitmap(320, 240)
        Dim gr As Graphics = Graphics.FromImage(img)
        gr.DrawImage(imgRadioBg, 0, 0)

        Dim cm As New ColorMatrix(matrixItemsFg)
        Dim imageAttributes As New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgRadioFg, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        cm = New ColorMatrix(matrixItemsTxt)
        imageAttributes = New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgRadioTxt, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        gr.Dispose()
        Return img
    End Function
    ''' <summary>
    ''' Same three-layer blend as GetMusicScreen, using the record layers.
    ''' </summary>
    Public Function GetRecordScreen() As Bitmap
        Dim img = New Bitmap(320, 240)
        Dim gr As Graphics = Graphics.FromImage(img)
        gr.DrawImage(imgRecordBg, 0, 0)

        Dim cm As New ColorMatrix(matrixItemsFg)
        Dim imageAttributes As New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgRecordFg, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        cm = New ColorMatrix(matrixItemsTxt)
        imageAttributes = New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgRecordTxt, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        gr.Dispose()
        Return img
    End Function
    ''' <summary>
    ''' Same three-layer blend as GetMusicScreen, using the menu layers.
    ''' </summary>
    Public Function GetMenuScreen() As Bitmap
        Dim img = New Bitmap(320, 240)
        Dim gr As Graphics = Graphics.FromImage(img)
        gr.DrawImage(imgMenuBg, 0, 0)

        Dim cm As New ColorMatrix(matrixItemsFg)
        Dim imageAttributes As New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgMenuFg, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        cm = New ColorMatrix(matrixItemsTxt)
        imageAttributes = New ImageAttributes()
        imageAttributes.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
        gr.DrawImage(imgMenuTxt, New Rectangle(0, 0, 320, 240), 0, 0, 320, 240, GraphicsUnit.Pixel, imageAttributes)
        imageAttributes.Dispose()

        gr.Dispose()
        Return img
    End Function
    ''' <summary>
    ''' Returns the cached USB layer itself, not a copy. The next DrawUSBBG paints into this same
    ''' bitmap, and a disposed bitmap could not be drawn into again.
    ''' </summary>
    Public Function GetUSBScreen() As Bitmap
        Return imgUSB
    End Function
    ''' <summary>
    ''' Also the live cached bitmap, which DrawBootBG redraws in place.
    ''' </summary>
    Public Function GetBootScreen() As Bitmap
        Return imgBoot
    End Function
    ''' <summary>
    ''' Replaces the entry for each firmware number with the bitmap of the resource node of that
    ''' number. Any old entry is removed first, because Hashtable.Add rejects an existing key. Every
    ''' number in firmware.GetNumbers must resolve to a PicNode in the resource.
    ''' </summary>
    Public Sub FillFromResource(ByVal resource As Resource)
        Dim v As Integer
        progressbar.Value = 0
        progressbar.Visible = True
        Dim i As Integer = 0
        For Each v In firmware.GetNumbers
            If (hashtable.ContainsKey(v)) Then hashtable.Remove(v)
            hashtable.Add(v, TryCast(resource(v), PicNode).BitMap)
            ' Progress is i divided by one percent of N + 1. Example with 199 numbers: the divisor
            ' is 2.0, so the bar reads 0 on the first number and 99 on the last, staying below the
            ' maximum of 100.
            progressbar.Value = i / ((firmware.GetNumbers.Length + 1) / 100)
            i = i + 1
        Next
        ' loaded must be True before RedrawTextColoredImages, which returns early otherwise, and
        ' before Draw, since the foreground draws need viewtable filled.
        loaded = True
        RedrawTextColoredImages()
        Draw(True, True, True)
        progressbar.Visible = False
        progressbar.Value = 0
        ' Marks the table as holding a loaded skin, so SetFirmware renumbers it instead of calling
        ' DeSerialize.
        changedskin = True
    End Sub
    ''' <summary>
    ''' Loads files named by the image number padded to three digits, so number 7 is read from
    ''' 007.bmp or 007.png and 123 from 123.bmp or 123.png. A number with neither file keeps its
    ''' current bitmap.
    ''' </summary>
    Public Sub FillFromFolder(ByVal folder As String)
        Dim nb, i As Integer
        Dim filename As String
        Dim bmp, bmpold As Bitmap
        progressbar.Value = 0
        progressbar.Visible = True
        Dim count As Integer = 0
        For Each nb In firmware.GetNumbers
            filename = String.Format("{0:000}", nb)
            ' When no extension matches, the loop ends with i equal to extensions.Length, which
            ' the next test treats as not found.
            For i = 0 To extensions.Length - 1
                If (File.Exists(folder + IO.Path.DirectorySeparatorChar + filename + extensions(i))) Then Exit For
            Next
            If (i < extensions.Length) Then
                ' The stored bitmap is disposed before it is replaced. The Remove is what lets
                ' the following Add succeed.
                If (hashtable.ContainsKey(nb)) Then
                    bmpold = hashtable(nb)
                    bmpold.Dispose()
                    hashtable.Remove(nb)
                End If
                ' The file is opened, copied into a new Bitmap and disposed at once, so the stored
                ' bitmap does not keep the file open.
                bmp = New Bitmap(folder + IO.Path.DirectorySeparatorChar + filename + extensions(i))
                hashtable.Add(nb, New Bitmap(bmp))
                bmp.Dispose()
            End If
            count = count + 1
            ' count is incremented before this line, so with 99 numbers the divisor is 1.0 and the
            ' last value is 99.
            progressbar.Value = count / ((firmware.GetNumbers.Length + 1) / 100)
        Next
        loaded = True
        RedrawTextColoredImages()
        Draw(True, True, True)
        progressbar.Visible = False
        progressbar.Value = 0
        changedskin = True
    End Sub
    ''' <summary>
    ''' Writes the bitmap of every current firmware number back into the resource through the
    ''' PicNode replace call. Each number must be present in both the table and the resource.
    ''' Nothing is drawn, and changedskin is not changed.
    ''' </summary>
    Public Sub SaveToResource(ByRef resource As Resource)
        Dim i As Integer
        Dim bmp As Bitmap
        progressbar.Value = 0
        progressbar.Visible = True
        Dim count As Integer = 0
        For Each i In firmware.GetNumbers
            ' The stored bitmap itself is passed, not a GetBitmap copy.
            bmp = hashtable(i)
            DirectCast(resource(i), PicNode).ReplaceBitmapAndNodeData(bmp)
            count = count + 1
            progressbar.Value = count / ((firmware.GetNumbers.Length + 1) / 100)
        Next
        progressbar.Visible = False
        progressbar.Value = 0
    End Sub
    ''' <summary>
    ''' Turns the settings' percentages into alpha factors, so 75 becomes 0.75. The layers are then
    ''' redrawn, but the factors take effect when a GetXScreen function blends them.
    ''' </summary>
    Public Sub RedrawTransparencies()
        matrixItemsFg(3)(3) = settings.fgTransparancy / 100
        matrixItemsTxt(3)(3) = settings.txtTransparancy / 100
        If loaded Then Draw(False, True, True)
    End Sub
    ''' <summary>
    ''' Stores three background image paths in music, radio, record order; an empty string falls
    ''' back to the firmware background. Each path is loaded from disk on every background redraw,
    ''' so the file must still exist then.
    ''' </summary>
    Public Sub SetBackgrounds(ByVal musbg As String, ByVal radbg As String, ByVal recbg As String)
        musicBg = musbg
        radioBg = radbg
        recordBg = recbg
        If loaded Then Draw(True, False, False)
    End Sub
    ''' <summary>
    ''' Returns a new array in the same order SetBackgrounds takes.
    ''' </summary>
    Public Function GetBackgrounds() As String()
        Return {musicBg, radioBg, recordBg}
    End Function
    ''' <summary>
    ''' Redraws only the music text layer, which is where settings.musictitle, musicartist and
    ''' musicalbum appear.
    ''' </summary>
    Public Sub RedrawMusicScreenText()
        If loaded Then DrawMusicTxt()
    End Sub
    ''' <summary>
    ''' The recoloured icons are rebuilt from settings.textcolor first, because the colour is baked
    ''' into the pixels held in viewtable.
    ''' </summary>
    Public Sub RedrawTextColor()
        RedrawTextColoredImages()
        If loaded Then Draw(False, False, True)
    End Sub

    ''' <summary>
    ''' Allocates every layer at 320x240. Foreground and text layers are filled with fuchsia and
    ''' then keyed out, which leaves them fully transparent. The USB and boot screens start solid
    ''' black, and the background layers start as new empty bitmaps.
    ''' </summary>
    Private Sub InitBitmaps()
        imgMusicBg = New Bitmap(320, 240)
        imgRadioBg = New Bitmap(320, 240)
        imgRecordBg = New Bitmap(320, 240)
        imgMenuBg = New Bitmap(320, 240)

        imgMusicFg = New Bitmap(320, 240)
        Graphics.FromImage(imgMusicFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMusicFg.MakeTransparent(Color.Fuchsia)
        imgRadioFg = New Bitmap(320, 240)
        Graphics.FromImage(imgRadioFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRadioFg.MakeTransparent(Color.Fuchsia)
        imgRecordFg = New Bitmap(320, 240)
        Graphics.FromImage(imgRecordFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRecordFg.MakeTransparent(Color.Fuchsia)
        imgMenuFg = New Bitmap(320, 240)
        Graphics.FromImage(imgMenuFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMenuFg.MakeTransparent(Color.Fuchsia)

        imgMusicTxt = New Bitmap(320, 240)
        Graphics.FromImage(imgMusicTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMusicTxt.MakeTransparent(Color.Fuchsia)
        imgRadioTxt = New Bitmap(320, 240)
        Graphics.FromImage(imgRadioTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRadioTxt.MakeTransparent(Color.Fuchsia)
        imgRecordTxt = New Bitmap(320, 240)
        Graphics.FromImage(imgRecordTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRecordTxt.MakeTransparent(Color.Fuchsia)
        imgMenuTxt = New Bitmap(320, 240)
        Graphics.FromImage(imgMenuTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMenuTxt.MakeTransparent(Color.Fuchsia)

        imgUSB = New Bitmap(320, 240)
        Graphics.FromImage(imgUSB).FillRectangle(Brushes.Black, 0, 0, 320, 240)

        imgBoot = New Bitmap(320, 240)
        Graphics.FromImage(imgBoot).FillRectangle(Brushes.Black, 0, 0, 320, 240)
    End Sub

    ''' <summary>
    ''' bg, fg and txt choose which groups of layers to rebuild; the USB and boot screens belong to
    ''' the background group.
    ''' </summary>
    Private Sub Draw(ByVal bg As Boolean, ByVal fg As Boolean, ByVal txt As Boolean)
        If bg Then
            DrawMusicBG()
            DrawRadioBG()
            DrawRecordBG()
            DrawMenuBG()
            DrawUSBBG()
            DrawBootBG()
        End If
        If fg Then
            DrawMusicFG()
            DrawRadioFG()
            DrawRecordFG()
            DrawMenuFG()
        End If
        If txt Then
            DrawMusicTxt()
            DrawRadioTxt()
            DrawRecordTxt()
            DrawMenuTxt()
        End If
    End Sub
    ''' <summary>
    ''' A set path is loaded from disk and stretched to 320x240; otherwise the firmware background
    ''' image is drawn at that size. Fuchsia pixels are then keyed out of the layer.
    ''' </summary>
    Private Sub DrawMusicBG()
        If musicBg.Length > 0 Then
            Dim img As New Bitmap(musicBg)
            Graphics.FromImage(imgMusicBg).DrawImage(img, 0, 0, 320, 240)
            img.Dispose()
        Else
            Graphics.FromImage(imgMusicBg).DrawImage(GetBitmap(firmware.GetImageBackgroundNumber), 0, 0, 320, 240)
        End If
        imgMusicBg.MakeTransparent(Color.Fuchsia)
    End Sub
    ''' <summary>
    ''' Same rule as DrawMusicBG, using radioBg.
    ''' </summary>
    Private Sub DrawRadioBG()
        If radioBg.Length > 0 Then
            Dim img As New Bitmap(radioBg)
            Graphics.FromImage(imgRadioBg).DrawImage(img, 0, 0, 320, 240)
            img.Dispose()
        Else
            Graphics.FromImage(imgRadioBg).DrawImage(GetBitmap(firmware.GetImageBackgroundNumber), 0, 0, 320, 240)
        End If
        imgRadioBg.MakeTransparent(Color.Fuchsia)
    End Sub
    ''' <summary>
    ''' Same rule as DrawMusicBG, using recordBg.
    ''' </summary>
    Private Sub DrawRecordBG()
        If recordBg.Length > 0 Then
            Dim img As New Bitmap(recordBg)
            Graphics.FromImage(imgRecordBg).DrawImage(img, 0, 0, 320, 240)
            img.Dispose()
        Else
            Graphics.FromImage(imgRecordBg).DrawImage(GetBitmap(firmware.GetImageBackgroundNumber), 0, 0, 320, 240)
        End If
        imgRecordBg.MakeTransparent(Color.Fuchsia)
    End Sub
    ''' <summary>
    ''' The menu has no background path and always uses the firmware image.
    ''' </summary>
    Private Sub DrawMenuBG()
        Graphics.FromImage(imgMenuBg).DrawImage(GetBitmap(firmware.GetImageBackgroundNumber), 0, 0, 320, 240)
        imgMenuBg.MakeTransparent(Color.Fuchsia)
    End Sub
    ''' <summary>
    ''' usbcycle 0 to 3 selects the image, which is drawn 120x120 at 100,60, centred since (320 -
    ''' 120) / 2 = 100 and (240 - 120) / 2 = 60. The firmware must list at least four USB numbers.
    ''' </summary>
    Private Sub DrawUSBBG()
        Dim usbimages As Integer() = firmware.GetImageUSBNumbers()

        If usbcycle = 0 Then
            Graphics.FromImage(imgUSB).DrawImage(GetBitmap(usbimages(0)), 100, 60, 120, 120)
        ElseIf usbcycle = 1 Then
            Graphics.FromImage(imgUSB).DrawImage(GetBitmap(usbimages(1)), 100, 60, 120, 120)
        ElseIf usbcycle = 2 Then
            Graphics.FromImage(imgUSB).DrawImage(GetBitmap(usbimages(2)), 100, 60, 120, 120)
        ElseIf usbcycle = 3 Then
            Graphics.FromImage(imgUSB).DrawImage(GetBitmap(usbimages(3)), 100, 60, 120, 120)
        End If
    End Sub
    ''' <summary>
    ''' Stacks the first five boot images as 180x48 strips at x = 70, centred since (320 - 180) / 2
    ''' = 70, at y 0, 48, 96, 144 and 192, which together fill the 240-pixel height.
    ''' </summary>
    Private Sub DrawBootBG()
        Dim bootnumbers As Integer() = firmware.GetBootImageNumbers()
        Graphics.FromImage(imgBoot).DrawImage(GetBitmap(bootnumbers(0)), 70, 0, 180, 48)
        Graphics.FromImage(imgBoot).DrawImage(GetBitmap(bootnumbers(1)), 70, 48, 180, 48)
        Graphics.FromImage(imgBoot).DrawImage(GetBitmap(bootnumbers(2)), 70, 96, 180, 48)
        Graphics.FromImage(imgBoot).DrawImage(GetBitmap(bootnumbers(3)), 70, 144, 180, 48)
        Graphics.FromImage(imgBoot).DrawImage(GetBitmap(bootnumbers(4)), 70, 192, 180, 48)
    End Sub

    ''' <summary>
    ''' Clears the layer to transparent, then draws the icons in a fixed order, so later ones cover
    ''' earlier ones. Icons from GetTextColoredBitmap carry the text colour, while the top bar,
    ''' battery and progress bar come unrecoloured from GetBitmap. Fuchsia is keyed out of each copy
    ''' before it is drawn.
    ''' </summary>
    Private Sub DrawMusicFG()
        Graphics.FromImage(imgMusicFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMusicFg.MakeTransparent(Color.Fuchsia)
        Dim img As Bitmap
        Dim gr As Graphics = Graphics.FromImage(imgMusicFg)
        ''topbar
        img = GetBitmap(firmware.GetImageTopBarNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 0, 0)
        ''play
        Dim playimages As Integer() = firmware.GetImagePlayNumbers
        ' playcycle 0 to 4 maps to play images 0 to 4, so the firmware must list at least five.
        If playcycle = 0 Then
            img = GetTextColoredBitmap(playimages(0))
        ElseIf playcycle = 1 Then
            img = GetTextColoredBitmap(playimages(1))
        ElseIf playcycle = 2 Then
            img = GetTextColoredBitmap(playimages(2))
        ElseIf playcycle = 3 Then
            img = GetTextColoredBitmap(playimages(3))
        ElseIf playcycle = 4 Then
            img = GetTextColoredBitmap(playimages(4))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 8, 6)
        ''lock
        If lockcycle = 1 Then
            img = GetTextColoredBitmap(firmware.GetImageLockNumber)
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 28, 6)
        End If
        ''battery
        Dim batteryimages As Integer() = firmware.GetImageBatteryNumbers
        If batterycycle = 0 Then
            img = GetBitmap(batteryimages(0))
        ElseIf batterycycle = 1 Then
            img = GetBitmap(batteryimages(1))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 286, 4)
        ''repeat
        Dim repeatimages As Integer() = firmware.GetImageRepeatNumbers
        If repeatcycle = 0 Then
            img = GetTextColoredBitmap(repeatimages(0))
        ElseIf repeatcycle = 1 Then
            img = GetTextColoredBitmap(repeatimages(1))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 221, 28)
        ''shuffle
        img = GetTextColoredBitmap(firmware.GetImageShuffleNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 248, 28)
        ''speaker
        img = GetTextColoredBitmap(firmware.GetImageSpeakerNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 276, 28)
        ''progressbar
        Dim progressimages As Integer() = firmware.GetImageProgressBarNumbers()
        ' 0 draws progress image 0 alone. 1 and 2 draw image 0, then the left 90 or 180 by 18
        ' pixels of image 1 over it. 3 draws image 1 alone.
        If progressbarcycle = 0 Then
            img = GetBitmap(progressimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 17, 192)
        ElseIf progressbarcycle = 1 Then
            img = GetBitmap(progressimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 17, 192)
            img = GetBitmap(progressimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 17, 192, New Rectangle(0, 0, 90, 18), GraphicsUnit.Pixel)
        ElseIf progressbarcycle = 2 Then
            img = GetBitmap(progressimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 17, 192)
            img = GetBitmap(progressimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 17, 192, New Rectangle(0, 0, 180, 18), GraphicsUnit.Pixel)
        ElseIf progressbarcycle = 3 Then
            img = GetBitmap(progressimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 17, 192)
        End If

        ' A final key-out turns any fuchsia left in the layer transparent before GetMusicScreen
        ' blends it.
        imgMusicFg.MakeTransparent(Color.Fuchsia)
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the radio foreground in the same way as DrawMusicFG, adding the signal, stereo,
    ''' radio and MHz icons and a fixed reading built from frequency images.
    ''' </summary>
    Private Sub DrawRadioFG()
        Graphics.FromImage(imgRadioFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRadioFg.MakeTransparent(Color.Fuchsia)
        Dim img As Bitmap
        Dim gr As Graphics = Graphics.FromImage(imgRadioFg)
        ''topbar
        img = GetBitmap(firmware.GetImageTopBarNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 0, 0)
        ''lock
        If lockcycle = 1 Then
            img = GetTextColoredBitmap(firmware.GetImageLockNumber)
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 28, 6)
        End If
        ''radiosignal
        Dim radiosignalimages As Integer() = firmware.GetImageRadioSignalNumbers
        ' radiosignalcycle 0 to 3 picks signal images 0 to 3.
        If radiosignalcycle = 0 Then
            img = GetTextColoredBitmap(radiosignalimages(0))
        ElseIf radiosignalcycle = 1 Then
            img = GetTextColoredBitmap(radiosignalimages(1))
        ElseIf radiosignalcycle = 2 Then
            img = GetTextColoredBitmap(radiosignalimages(2))
        ElseIf radiosignalcycle = 3 Then
            img = GetTextColoredBitmap(radiosignalimages(3))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 7, 9)
        ''battery
        Dim batteryimages As Integer() = firmware.GetImageBatteryNumbers
        If batterycycle = 0 Then
            img = GetBitmap(batteryimages(0))
        ElseIf batterycycle = 1 Then
            img = GetBitmap(batteryimages(1))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 286, 4)
        ''speaker
        img = GetTextColoredBitmap(firmware.GetImageSpeakerNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 276, 32)
        ''stereo
        img = GetTextColoredBitmap(firmware.GetImageStereoNumber)
        ' The stereo copy is drawn without its own key-out; the key-out at the end of this method
        ' clears its fuchsia from the layer.
        gr.DrawImage(img, 8, 36)
        ''radio
        img = GetTextColoredBitmap(firmware.GetImageRadioNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 69, 116)
        ''numbers
        Dim numberimages As Integer() = firmware.GetImageFrequencyNumbers
        img = GetTextColoredBitmap(numberimages(1))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 108, 109)
        img = GetTextColoredBitmap(numberimages(0))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 124, 109)
        img = GetTextColoredBitmap(numberimages(3))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 140, 109)
        img = GetTextColoredBitmap(numberimages(10))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 156, 109)
        img = GetTextColoredBitmap(numberimages(5))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 168, 109)
        img = GetTextColoredBitmap(numberimages(0))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 184, 109)
        img = GetTextColoredBitmap(firmware.GetImageMHzNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 215, 116)

        imgRadioFg.MakeTransparent(Color.Fuchsia)
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the record foreground as DrawMusicFG does, with the speakers, microphone and folder
    ''' icons, a fixed counter built from frequency images, and its progress bar one pixel further
    ''' right at x = 18.
    ''' </summary>
    Private Sub DrawRecordFG()
        Graphics.FromImage(imgRecordFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRecordFg.MakeTransparent(Color.Fuchsia)
        Dim img As Bitmap
        Dim gr As Graphics = Graphics.FromImage(imgRecordFg)
        ''topbar
        img = GetBitmap(firmware.GetImageTopBarNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 0, 0)
        ''play
        Dim playimages As Integer() = firmware.GetImagePlayNumbers
        If playcycle = 0 Then
            img = GetTextColoredBitmap(playimages(0))
        ElseIf playcycle = 1 Then
            img = GetTextColoredBitmap(playimages(1))
        ElseIf playcycle = 2 Then
            img = GetTextColoredBitmap(playimages(2))
        ElseIf playcycle = 3 Then
            img = GetTextColoredBitmap(playimages(3))
        ElseIf playcycle = 4 Then
            img = GetTextColoredBitmap(playimages(4))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 8, 6)
        ''lock
        If lockcycle = 1 Then
            img = GetTextColoredBitmap(firmware.GetImageLockNumber)
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 28, 6)
        End If
        ''battery
        Dim batteryimages As Integer() = firmware.GetImageBatteryNumbers
        If batterycycle = 0 Then
            img = GetBitmap(batteryimages(0))
        ElseIf batterycycle = 1 Then
            img = GetBitmap(batteryimages(1))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 286, 4)
        ''speakers
        img = GetTextColoredBitmap(firmware.GetImageSpeakersNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 288, 41)
        ''microphone
        img = GetBitmap(firmware.GetImageMicroNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 54, 122)
        ''numbers
        Dim numberimages As Integer() = firmware.GetImageFrequencyNumbers
        img = GetTextColoredBitmap(numberimages(0))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 102, 136)
        gr.DrawImage(img, 118, 136)
        gr.DrawImage(img, 146, 136)
        gr.DrawImage(img, 162, 136)
        gr.DrawImage(img, 190, 136)
        gr.DrawImage(img, 206, 136)
        img = GetTextColoredBitmap(numberimages(11))
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 136, 136)
        gr.DrawImage(img, 180, 136)
        ''folder
        img = GetTextColoredBitmap(firmware.GetImageFolderNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 22, 50)
        ''progressbar
        Dim progressimages As Integer() = firmware.GetImageProgressBarNumbers()
        If progressbarcycle = 0 Then
            img = GetBitmap(progressimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 18, 192)
        ElseIf progressbarcycle = 1 Then
            img = GetBitmap(progressimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 18, 192)
            img = GetBitmap(progressimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 18, 192, New Rectangle(0, 0, 90, 18), GraphicsUnit.Pixel)
        ElseIf progressbarcycle = 2 Then
            img = GetBitmap(progressimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 18, 192)
            img = GetBitmap(progressimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 18, 192, New Rectangle(0, 0, 180, 18), GraphicsUnit.Pixel)
        ElseIf progressbarcycle = 3 Then
            img = GetBitmap(progressimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 18, 192)
        End If

        imgRecordFg.MakeTransparent(Color.Fuchsia)
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the menu foreground: the top bar, play, lock and battery icons as on the other
    ''' screens, then the side scroll bar and the select bars.
    ''' </summary>
    Private Sub DrawMenuFG()
        Graphics.FromImage(imgMenuFg).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMenuFg.MakeTransparent(Color.Fuchsia)
        Dim img As Bitmap
        Dim gr As Graphics = Graphics.FromImage(imgMenuFg)
        ''topbar
        img = GetBitmap(firmware.GetImageTopBarNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 0, 0)
        ''play
        Dim playimages As Integer() = firmware.GetImagePlayNumbers
        If playcycle = 0 Then
            img = GetTextColoredBitmap(playimages(0))
        ElseIf playcycle = 1 Then
            img = GetTextColoredBitmap(playimages(1))
        ElseIf playcycle = 2 Then
            img = GetTextColoredBitmap(playimages(2))
        ElseIf playcycle = 3 Then
            img = GetTextColoredBitmap(playimages(3))
        ElseIf playcycle = 4 Then
            img = GetTextColoredBitmap(playimages(4))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 8, 6)
        ''lock
        If lockcycle = 1 Then
            img = GetTextColoredBitmap(firmware.GetImageLockNumber)
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 28, 6)
        End If
        ''battery
        Dim batteryimages As Integer() = firmware.GetImageBatteryNumbers
        If batterycycle = 0 Then
            img = GetBitmap(batteryimages(0))
        ElseIf batterycycle = 1 Then
            img = GetBitmap(batteryimages(1))
        End If
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 286, 4)
        ''scroll
        img = GetBitmap(firmware.GetImageSideScrollBarBackgroundNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 308, 24)
        ' Only the top-left 12x168 of the scroll foreground is drawn, over its background at
        ' 308,24.
        img = GetBitmap(firmware.GetImageSideScrollBarForegroundNumber)
        img.MakeTransparent(Color.Fuchsia)
        gr.DrawImage(img, 308, 24, New Rectangle(0, 0, 12, 168), GraphicsUnit.Pixel)
        ''selectbar
        Dim selectbarimages As Integer() = firmware.GetImageMenuSelectBarNumbers
        If menubarcycle = 0 Then
            img = GetBitmap(selectbarimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 72, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
            img = GetBitmap(selectbarimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 96, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
            img = GetBitmap(selectbarimages(2))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 120, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
            img = GetBitmap(selectbarimages(3))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 144, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
            img = GetBitmap(selectbarimages(4))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 168, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
        ElseIf menubarcycle = 1 Then
            img = GetBitmap(selectbarimages(0))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 120, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
        ElseIf menubarcycle = 2 Then
            img = GetBitmap(selectbarimages(1))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 120, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
        ElseIf menubarcycle = 3 Then
            img = GetBitmap(selectbarimages(2))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 120, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
        ElseIf menubarcycle = 4 Then
            img = GetBitmap(selectbarimages(3))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 120, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
        ElseIf menubarcycle = 5 Then
            img = GetBitmap(selectbarimages(4))
            img.MakeTransparent(Color.Fuchsia)
            gr.DrawImage(img, 0, 120, New Rectangle(0, 0, 308, 24), GraphicsUnit.Pixel)
        End If

        imgMenuFg.MakeTransparent(Color.Fuchsia)
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the music text layer: fixed sample strings plus the song title, artist and album from
    ''' settings, all in 16-pixel bold Arial and settings.textcolor. LineAlignment is set once to
    ''' Center and stays for every later string; only Alignment changes between groups.
    ''' </summary>
    Private Sub DrawMusicTxt()
        Graphics.FromImage(imgMusicTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMusicTxt.MakeTransparent(Color.Fuchsia)
        Dim gr As Graphics = Graphics.FromImage(imgMusicTxt)
        Dim brush As Brush = New SolidBrush(settings.textcolor)
        Dim font As Font = New Font("Arial", 16, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim format As New StringFormat()
        Dim rect As Rectangle

        ''title
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        rect = New Rectangle(50, 4, 219, 16)
        gr.DrawString("Now Playing", font, brush, rect, format)
        format.Alignment = StringAlignment.Near
        rect = New Rectangle(291, 29, 12, 13)
        gr.DrawString("1", font, brush, rect, format)
        rect = New Rectangle(300, 29, 12, 13)
        gr.DrawString("5", font, brush, rect, format)

        ''songinfo
        format.Alignment = StringAlignment.Center
        ' Title, artist and album are centred in full-width rows 24 pixels apart, at y 77, 101 and
        ' 125.
        rect = New Rectangle(0, 77, 319, 16)
        gr.DrawString(settings.musictitle, font, brush, rect, format)
        rect = New Rectangle(0, 101, 319, 16)
        gr.DrawString(settings.musicartist, font, brush, rect, format)
        rect = New Rectangle(0, 125, 319, 16)
        gr.DrawString(settings.musicalbum, font, brush, rect, format)
        ''tracknumber
        format.Alignment = StringAlignment.Near
        rect = New Rectangle(5, 31, 57, 14)
        gr.DrawString("0/0", font, brush, rect, format)
        ''timer
        rect = New Rectangle(16, 220, 72, 14)
        gr.DrawString("00:00:00", font, brush, rect, format)
        rect = New Rectangle(220, 220, 77, 14)
        ' Far alignment right-aligns the remaining time against the right edge of its 77-pixel
        ' box.
        format.Alignment = StringAlignment.Far
        gr.DrawString("-00:00:00", font, brush, rect, format)


        ' The Graphics, brush, font and format are created for this call, so all four are disposed
        ' here.
        gr.Dispose()
        brush.Dispose()
        font.Dispose()
        format.Dispose()
    End Sub
    ''' <summary>
    ''' Radio text layer: the title, a centred channel label on the row at y 160, and two small
    ''' digits placed four pixels lower than on the music screen, the same shift its speaker icon
    ''' has in DrawRadioFG.
    ''' </summary>
    Private Sub DrawRadioTxt()
        Graphics.FromImage(imgRadioTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRadioTxt.MakeTransparent(Color.Fuchsia)
        Dim gr As Graphics = Graphics.FromImage(imgRadioTxt)
        Dim brush As Brush = New SolidBrush(settings.textcolor)
        Dim font As Font = New Font("Arial", 16, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim format As New StringFormat()
        Dim rect As Rectangle

        ''title
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        rect = New Rectangle(50, 4, 219, 16)
        gr.DrawString("FM Tuner", font, brush, rect, format)
        ''minibar
        rect = New Rectangle(0, 160, 319, 16)
        gr.DrawString("CH01", font, brush, rect, format)
        format.Alignment = StringAlignment.Near
        rect = New Rectangle(289, 33, 12, 13)
        gr.DrawString("1", font, brush, rect, format)
        rect = New Rectangle(298, 33, 12, 13)
        gr.DrawString("5", font, brush, rect, format)


        gr.Dispose()
        brush.Dispose()
        font.Dispose()
        format.Dispose()
    End Sub
    ''' <summary>
    ''' Fixed sample strings for the record screen. The StringFormat is shared, so Center, Near and
    ''' Far are set again before each group that needs them.
    ''' </summary>
    Private Sub DrawRecordTxt()
        Graphics.FromImage(imgRecordTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgRecordTxt.MakeTransparent(Color.Fuchsia)
        Dim gr As Graphics = Graphics.FromImage(imgRecordTxt)
        Dim brush As Brush = New SolidBrush(settings.textcolor)
        Dim font As Font = New Font("Arial", 16, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim format As New StringFormat()
        Dim rect As Rectangle

        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        rect = New Rectangle(50, 4, 219, 16)
        gr.DrawString("Record", font, brush, rect, format)
        format.Alignment = StringAlignment.Near
        rect = New Rectangle(49, 54, 57, 16)
        gr.DrawString("VOICE", font, brush, rect, format)
        format.Alignment = StringAlignment.Far
        rect = New Rectangle(159, 37, 125, 16)
        gr.DrawString("32 Kbps 44KHz", font, brush, rect, format)
        'timer
        format.Alignment = StringAlignment.Near
        rect = New Rectangle(16, 220, 72, 14)
        gr.DrawString("00:00:00", font, brush, rect, format)
        rect = New Rectangle(228, 220, 81, 14)
        format.Alignment = StringAlignment.Far
        gr.DrawString("269:42:56", font, brush, rect, format)

        gr.Dispose()
        brush.Dispose()
        font.Dispose()
        format.Dispose()
    End Sub
    ''' <summary>
    ''' Menu text: nine item names in rows 24 pixels apart from y 28 to 220, each with a &gt; at x
    ''' 294, matching the select bar spacing in DrawMenuFG.
    ''' </summary>
    Private Sub DrawMenuTxt()
        Graphics.FromImage(imgMenuTxt).FillRectangle(Brushes.Fuchsia, 0, 0, 320, 240)
        imgMenuTxt.MakeTransparent(Color.Fuchsia)
        Dim gr As Graphics = Graphics.FromImage(imgMenuTxt)
        Dim brush As Brush = New SolidBrush(settings.textcolor)
        Dim font As Font = New Font("Arial", 16, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim format As New StringFormat()
        Dim rect As Rectangle

        ''title
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        rect = New Rectangle(50, 4, 219, 16)
        gr.DrawString("Menu", font, brush, rect, format)
        ''items
        format.Alignment = StringAlignment.Near
        rect = New Rectangle(6, 28, 298, 16)
        gr.DrawString("Music", font, brush, rect, format)
        rect = New Rectangle(6, 52, 298, 16)
        gr.DrawString("Photos", font, brush, rect, format)
        rect = New Rectangle(6, 76, 298, 16)
        gr.DrawString("Videos", font, brush, rect, format)
        rect = New Rectangle(6, 100, 298, 16)
        gr.DrawString("Sound Effects", font, brush, rect, format)
        rect = New Rectangle(6, 124, 298, 16)
        gr.DrawString("FM Tuner", font, brush, rect, format)
        rect = New Rectangle(6, 148, 298, 16)
        gr.DrawString("Record", font, brush, rect, format)
        rect = New Rectangle(6, 172, 298, 16)
        gr.DrawString("Now Playing", font, brush, rect, format)
        rect = New Rectangle(6, 196, 298, 16)
        gr.DrawString("Browser", font, brush, rect, format)
        rect = New Rectangle(6, 220, 298, 16)
        gr.DrawString("Games & Tools", font, brush, rect, format)
        ''arrows
        rect = New Rectangle(294, 28, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 52, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 76, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 100, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 124, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 148, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 172, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 196, 12, 16)
        gr.DrawString(">", font, brush, rect, format)
        rect = New Rectangle(294, 220, 12, 16)
        gr.DrawString(">", font, brush, rect, format)

        gr.Dispose()
        brush.Dispose()
        font.Dispose()
        format.Dispose()
    End Sub


    ''' <summary>
    ''' The path is the default folder joined with a backslash, and FileMode.Create replaces any
    ''' existing file. An object read back from this file has no progress bar, settings, firmware or
    ''' layers until DeSerialize is called on it.
    ''' </summary>
    Public Sub Serialize()
        Dim formatter As New BinaryFormatter()
        Dim stream As New FileStream(settings.GetDefaultFolder + "\newdefault.bin", FileMode.Create, FileAccess.Write, FileShare.None)
        formatter.Serialize(stream, Me)
        stream.Close()
    End Sub
    ''' <summary>
    ''' Re-attaches the non-serialized collaborators and resets every piece of non-serialized state.
    ''' An object made by BinaryFormatter runs no constructor or field initializer, so without this
    ''' the background paths would be Nothing and the layers missing. Order matters: settings must
    ''' be set before the matrices read it, the layers must exist before Draw, and viewtable must be
    ''' rebuilt before the foreground draws read it.
    ''' </summary>
    Public Sub DeSerialize(ByVal progressbar As ToolStripProgressBar, ByVal settings As Settings, ByVal firmware As Firmware.IFirmware)
        musicBg = ""
        recordBg = ""
        radioBg = ""
        Me.progressbar = progressbar
        Me.settings = settings
        Me.firmware = firmware
        matrixItemsFg(3)(3) = settings.fgTransparancy / 100
        matrixItemsTxt(3)(3) = settings.txtTransparancy / 100
        ' Same start values as the field initializers. usbcycle and changedskin are not touched;
        ' after binary deserialization they hold 0 and False.
        playcycle = 0
        batterycycle = 0
        repeatcycle = 0
        progressbarcycle = 2
        radiosignalcycle = 2
        lockcycle = 1
        menubarcycle = 0
        InitBitmaps()
        RedrawTextColoredImages()
        ' A stored loaded flag of True means the table already holds a skin, so every layer is
        ' drawn straight away.
        If loaded Then Draw(True, True, True)
    End Sub

    ''' <summary>
    ''' Recolours img in place and returns the same object. Fuchsia is keyed out first, then every
    ''' pixel with non-zero alpha is set to settings.textcolor, alpha included, so a
    ''' half-transparent edge pixel becomes as opaque as the text colour. It costs one GetPixel call
    ''' per pixel, for example 256 for a 16x16 icon.
    ''' </summary>
    Public Function SetImageToTextColors(ByVal img As Bitmap) As Bitmap
        img.MakeTransparent(Color.Fuchsia)
        Dim i, j As Integer
        For i = 0 To img.Width - 1
            For j = 0 To img.Height - 1
                If (img.GetPixel(i, j).A <> 0) Then
                    img.SetPixel(i, j, settings.textcolor)
                End If
            Next
        Next
        Return img
    End Function
    ''' <summary>
    ''' Disposes and clears the previous recoloured copies, then rebuilds them from fresh GetBitmap
    ''' copies, so the stored originals are untouched. Bitmaps already handed out by
    ''' GetTextColoredBitmap are separate copies and survive this Dispose.
    ''' </summary>
    Public Sub RedrawTextColoredImages()
        For Each old As Bitmap In viewtable.Values
            old.Dispose()
        Next
        viewtable.Clear()
        ' Without a loaded skin there is nothing to recolour.
        If Not loaded Then Exit Sub
        Dim nb As Integer
        Dim bmp As Bitmap
        For Each nb In firmware.GetNumbersTextColored
            bmp = GetBitmap(nb)
            SetImageToTextColors(bmp)
            viewtable.Add(nb, bmp)
        Next

    End Sub
    ''' <summary>
    ''' Returns the internal array itself, in FillFromFolder's search order.
    ''' </summary>
    Public Function GetImageExtensions() As String()
        Return extensions
    End Function
    ''' <summary>
    ''' Saves every firmware image under the same three-digit name FillFromFolder reads, so a folder
    ''' written here can be loaded back. extension must be exactly .png or .bmp, case included; any
    ''' other value writes nothing but still copies and disposes each bitmap.
    ''' </summary>
    Public Sub ExtractImagesToFolder(ByVal folder As String, ByVal extension As String)
        Dim nb As Integer
        Dim bmp As Bitmap
        Dim file As String
        For Each nb In firmware.GetNumbers
            bmp = GetBitmap(nb)
            file = String.Format("{0:000}", nb)
            If (extension.Equals(".png")) Then
                bmp.Save(folder + IO.Path.DirectorySeparatorChar + file + extension, Imaging.ImageFormat.Png)
            ElseIf (extension.Equals(".bmp")) Then
                bmp.Save(folder + IO.Path.DirectorySeparatorChar + file + extension, Imaging.ImageFormat.Bmp)
            End If
            bmp.Dispose()
        Next
    End Sub
End Class
