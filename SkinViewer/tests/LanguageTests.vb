Imports Xunit

Public Class LanguageTests

    ''' <summary>
    ''' A file in the lang folder without a language element is not offered, and the offered file
    ''' is read into the menu strings.
    ''' </summary>
    <Fact>
    Public Sub LanguageFilesAreListedAndRead()
        Dim folder As String = TempFolder.Create()
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "lang"))
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "lang", "english.xml"), IO.Path.Combine(folder, "lang", "english.xml"))
        IO.File.WriteAllText(IO.Path.Combine(folder, "lang", "notes.xml"), "<notes><note>text</note></notes>")

        Dim listing As Task(Of Language) = Task.Run(Function() New Language(New Settings(folder)))
        Assert.True(listing.Wait(10000), "listing the languages did not end")
        Dim languages As Hashtable = listing.Result.GetLanguages
        Assert.Equal({"English"}, languages.Keys.Cast(Of String))

        listing.Result.Read(CStr(languages("English")))
        Assert.Equal("Open Folder...", listing.Result.MenuFileOpen)
        Assert.Equal("Click the icons to change them.", listing.Result.MiscStatusBar)
    End Sub

End Class
