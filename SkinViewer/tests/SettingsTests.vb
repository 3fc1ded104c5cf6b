Imports Xunit

Public Class SettingsTests

    <Fact>
    Public Sub WrittenValuesComeBackThroughRead()
        Dim folder As String = TempFolder.Create()
        ' The values test the edges of the round trip: a zero transparency, a colour that Read
        ' must rebuild, text with XML-special characters, and an empty album.
        Dim written As New Settings(folder)
        written.language = "second.xml"
        written.fgTransparancy = 40
        written.txtTransparancy = 0
        written.textcolor = Color.DarkBlue
        ' This text only comes back unchanged if the writer escapes the < and & characters and
        ' Read unescapes them.
        written.musictitle = "A <title> & more"
        written.musicartist = "Someone"
        written.musicalbum = ""
        written.Write()

        ' A second instance over the same folder has only settings.xml to go by, so nothing can
        ' pass from the first instance's fields.
        Dim read As New Settings(folder)
        read.Read()

        Assert.Equal("second.xml", read.language)
        Assert.Equal(40, read.fgTransparancy)
        Assert.Equal(0, read.txtTransparancy)
        ' The colours are compared by ToArgb because Read rebuilds the colour with FromArgb, and
        ' that result is not equal to the named Color.DarkBlue under Color's own equality.
        Assert.Equal(Color.DarkBlue.ToArgb, read.textcolor.ToArgb)
        Assert.Equal("A <title> & more", read.musictitle)
        Assert.Equal("Someone", read.musicartist)
        Assert.Equal("", read.musicalbum)
    End Sub

    <Fact>
    Public Sub WithoutAFileReadGivesTheFirstStartValues()
        ' A new temp folder has no settings.xml, so Read returns at once and the constructor's
        ' values stay.
        Dim settings As New Settings(TempFolder.Create())
        settings.Read()

        Assert.Equal("english.xml", settings.language)
        Assert.Equal(75, settings.fgTransparancy)
        Assert.Equal(75, settings.txtTransparancy)
        Assert.Equal(Color.White.ToArgb, settings.textcolor.ToArgb)
        Assert.Equal({"Title", "Artist", "Album"}, {settings.musictitle, settings.musicartist, settings.musicalbum})
    End Sub

End Class
