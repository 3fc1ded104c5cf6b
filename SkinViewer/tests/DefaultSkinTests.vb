Imports System.Runtime.Serialization.Formatters.Binary
Imports Xunit

Public Class DefaultSkinTests

    ''' <summary>
    ''' As the firmware choice loads them: each default skin deserializes, takes its release
    ''' through DeSerialize, and draws all six screens black at the full screen size.
    ''' </summary>
    <Fact>
    Public Sub EveryDefaultSkinRendersItsSixScreens()
        ' Each default skin file name is paired with the release it is deserialized for.
        Dim releases As New Dictionary(Of String, Firmware.IFirmware) From {
            {"default1010.bin", New Firmware.Firmware1010}, {"default1010.3.bin", New Firmware.Firmware10103Dane},
            {"default2001.bin", New Firmware.Firmware2001}, {"default2002.bin", New Firmware.Firmware2002},
            {"default20031.bin", New Firmware.Firmware20031}, {"default20032.bin", New Firmware.Firmware20032},
            {"default20032b.bin", New Firmware.Firmware20032b}}
        For Each release As KeyValuePair(Of String, Firmware.IFirmware) In releases
            Dim skin As SkinBitmaps
            ' The file is opened from the test's base directory, so every .bin file must be copied
            ' next to the test assembly.
            Using stream As New IO.FileStream(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, release.Key), IO.FileMode.Open)
                skin = DirectCast(New BinaryFormatter().Deserialize(stream), SkinBitmaps)
            End Using
            ' DeSerialize gets a new progress bar, the release, and settings over a new temp
            ' folder; Read is never called, so those settings hold the first-start values.
            skin.DeSerialize(New ToolStripProgressBar, New Settings(TempFolder.Create()), release.Value)

            ' The six screens are checked in one loop: each must have the full 320 by 240 size and
            ' be black at the point (160, 180).
            For Each screen As Bitmap In {skin.GetMusicScreen, skin.GetRadioScreen, skin.GetRecordScreen, _
                                          skin.GetMenuScreen, skin.GetUSBScreen, skin.GetBootScreen}
                Assert.Equal(New Size(320, 240), screen.Size)
                Assert.Equal(Color.Black.ToArgb, screen.GetPixel(160, 180).ToArgb)
            Next
        Next
    End Sub

End Class
