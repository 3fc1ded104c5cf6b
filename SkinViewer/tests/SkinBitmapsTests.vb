Imports IcE.EditorLib
Imports Xunit

Public Class SkinBitmapsTests

    ''' <summary>
    ''' Every skin in this class is built for release 1010, and the numbers that the tests write and
    ''' check come from this instance.
    ''' </summary>
    Private firmware As New Firmware.Firmware1010

    Private Function NewSkin() As SkinBitmaps
        ' Each skin gets a new progress bar and settings over a new temp folder, so no test shares
        ' state with another.
        Return New SkinBitmaps(New ToolStripProgressBar, New Settings(TempFolder.Create()), firmware)
    End Function

    ''' <summary>
    ''' A colour of its own for every picture number, offset by shade.
    ''' </summary>
    Private Shared Function ColorOf(ByVal nb As Integer, ByVal shade As Integer) As Color
        ' Red holds the low byte of the number, green the rest and blue the shade; number 300 with
        ' shade 10 gives (255, 44, 1, 10).
        Return Color.FromArgb(255, nb Mod 256, nb \ 256, shade)
    End Function

    Private Sub WritePictures(ByVal folder As String, ByVal shade As Integer, ByVal extension As String)
        For Each nb As Integer In firmware.GetNumbers
            ' The 2 by 2 picture is one flat colour, so any pixel read back shows both the number
            ' and the shade.
            Using bmp As New Bitmap(2, 2)
                Using gr As Graphics = Graphics.FromImage(bmp)
                    gr.Clear(ColorOf(nb, shade))
                End Using
                ' A file is named by its number in three digits plus the extension, so 7 with
                ' ".png" gives "007.png"; the format is PNG for ".png" and BMP otherwise.
                bmp.Save(IO.Path.Combine(folder, String.Format("{0:000}", nb) & extension), If(extension = ".png", Imaging.ImageFormat.Png, Imaging.ImageFormat.Bmp))
            End Using
        Next
    End Sub

    Private Function PixelOf(ByVal file As String) As Integer
        Using bmp As New Bitmap(file)
            ' Pixel (1, 1) exists because every picture that WritePictures makes is 2 by 2.
            Return bmp.GetPixel(1, 1).ToArgb
        End Using
    End Function

    <Fact>
    Public Sub FolderPicturesLoadAndExtractWithTheirPixels()
        Dim source As String = TempFolder.Create()
        WritePictures(source, 10, ".png")
        Dim skin As SkinBitmaps = NewSkin()
        skin.FillFromFolder(source)

        ' Each extension gets its own empty folder, so the file count shows exactly one file for
        ' each release number.
        For Each extension As String In skin.GetImageExtensions
            Dim target As String = TempFolder.Create()
            skin.ExtractImagesToFolder(target, extension)

            Assert.Equal(firmware.GetNumbers.Length, IO.Directory.GetFiles(target).Length)
            For Each nb As Integer In firmware.GetNumbers
                Assert.Equal(ColorOf(nb, 10).ToArgb, PixelOf(IO.Path.Combine(target, String.Format("{0:000}", nb) & extension)))
            Next
        Next
    End Sub

    <Fact>
    Public Sub ANumberWithoutAFileKeepsItsPicture()
        Dim first As String = TempFolder.Create()
        WritePictures(first, 10, ".bmp")
        Dim second As String = TempFolder.Create()
        WritePictures(second, 20, ".png")
        Dim missing As Integer = firmware.GetImageBackgroundNumber
        ' The second folder lacks only the background picture, so loading it over the first must
        ' keep that picture at shade 10, while the top bar takes shade 20.
        IO.File.Delete(IO.Path.Combine(second, String.Format("{0:000}", missing) & ".png"))
        Dim skin As SkinBitmaps = NewSkin()
        skin.FillFromFolder(first)
        skin.FillFromFolder(second)

        Dim target As String = TempFolder.Create()
        skin.ExtractImagesToFolder(target, ".png")

        Assert.Equal(ColorOf(missing, 10).ToArgb, PixelOf(IO.Path.Combine(target, String.Format("{0:000}", missing) & ".png")))
        Dim other As Integer = firmware.GetImageTopBarNumber
        Assert.Equal(ColorOf(other, 20).ToArgb, PixelOf(IO.Path.Combine(target, String.Format("{0:000}", other) & ".png")))
    End Sub

    ''' <summary>
    ''' A loaded skin moves to the target release's numbers; an empty one just takes the release.
    ''' </summary>
    <Fact>
    Public Sub SetFirmwareCarriesTheSkinToTheTargetRelease()
        Dim source As String = TempFolder.Create()
        WritePictures(source, 10, ".png")
        Dim skin As SkinBitmaps = NewSkin()
        skin.FillFromFolder(source)
        Dim release As New Firmware.Firmware10103Dane
        ' After the move, the extract holds one file for each number of the target release, and
        ' that release's background number carries the picture from the 1010 background.
        skin.SetFirmware(release, 1, 2)

        Dim target As String = TempFolder.Create()
        skin.ExtractImagesToFolder(target, ".png")
        Assert.Equal(release.GetNumbers.Length, IO.Directory.GetFiles(target).Length)
        Assert.Equal(ColorOf(firmware.GetImageBackgroundNumber, 10).ToArgb, PixelOf(IO.Path.Combine(target, String.Format("{0:000}", release.GetImageBackgroundNumber) & ".png")))

        ' A skin that was never filled is moved too; the test only requires that this does not
        ' throw.
        NewSkin().SetFirmware(release, 1, 2)
    End Sub

    ''' <summary>
    ''' A resource file with a one-pixel picture at every index up to the release's highest
    ''' number: the index table (start, length; big-endian), then the entries.
    ''' </summary>
    Private Function BuildResource(ByVal shade As Integer) As Resource
        ' Indices run from 0 to the highest number, so every release number is present, along with
        ' indices that the release does not use.
        Dim count As Integer = firmware.GetNumbers.Max + 1
        Dim file As New IO.MemoryStream
        For i As Integer = 0 To count - 1
            ' The table has count entries of 8 bytes each, so entry i's data starts at count*8 +
            ' i*8 and is 8 bytes long; with count 3, entry 1 starts at 32.
            file.Write(BigEndian(count * 8 + i * 8), 0, 4)
            file.Write(BigEndian(8), 0, 4)
        Next
        For i As Integer = 0 To count - 1
            Dim c As Color = ColorOf(i, shade)
            ' The last three bytes of each entry are the red, green and blue from ColorOf for that
            ' index.
            file.Write(New Byte() {4, 0, 16, 1, 0, c.R, c.G, c.B}, 0, 8)
        Next
        ' The stream is rewound because Resource reads it from the start.
        file.Position = 0
        Return New Resource(file)
    End Function

    Private Shared Function BigEndian(ByVal value As Integer) As Byte()
        ' The most significant byte comes first, so 40 gives 0, 0, 0, 40; the And 255 masks keep
        ' the lower bytes in CByte's range.
        Return New Byte() {CByte(value >> 24), CByte((value >> 16) And 255), CByte((value >> 8) And 255), CByte(value And 255)}
    End Function

    <Fact>
    Public Sub ResourcePicturesGoThroughTheSkinIntoTheWrittenFile()
        Dim skin As SkinBitmaps = NewSkin()
        skin.FillFromResource(BuildResource(10))
        ' The target starts at shade 20, so a release number shows shade 10 only if SaveToResource
        ' wrote it.
        Dim target As Resource = BuildResource(20)

        skin.SaveToResource(target)
        Dim written As New IO.MemoryStream
        ' The target is written out and parsed again, so the checks cover the bytes that were
        ' written and not the nodes in memory.
        target.Read(written)
        Dim reloaded As New Resource(New IO.MemoryStream(written.ToArray))

        For Each nb As Integer In firmware.GetNumbers
            Assert.Equal(ColorOf(nb, 10).ToArgb, DirectCast(reloaded(nb), PicNode).BitMap.GetPixel(0, 0).ToArgb)
        Next
        ' Index 20 is expected to lie outside the 1010 numbers, so the save must leave its target
        ' picture alone.
        Dim unused As Integer = 20
        Assert.Equal(ColorOf(unused, 20).ToArgb, DirectCast(reloaded(unused), PicNode).BitMap.GetPixel(0, 0).ToArgb)
    End Sub

    <Fact>
    Public Sub SaveJpegWritesAJpegOfTheBitmapsSize()
        Dim file As String = IO.Path.Combine(TempFolder.Create(), "screen.jpg")

        ' The bitmap is blank, so the checks cover only the format and the size, not the pixels.
        JPEGEncoder.SaveJpeg(file, New Bitmap(320, 240), 100)

        Using image As Image = Image.FromFile(file)
            ' The raw format GUID shows that the encoder really wrote JPEG data, beyond the file
            ' merely being named .jpg.
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, image.RawFormat.Guid)
            Assert.Equal(New Size(320, 240), image.Size)
        End Using
    End Sub

End Class
