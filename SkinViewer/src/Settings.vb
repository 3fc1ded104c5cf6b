''' <summary>
''' The program's saved choices: language file, transparencies, text colour and music screen texts.
''' They live in one XML file, settings.xml, in the folder given to the constructor.
''' </summary>
Public Class Settings

    Private folder As String
    Private file As String

    Public language As String
    Public fgTransparancy As Integer
    Public txtTransparancy As Integer
    Public textcolor As Drawing.Color
    Public musictitle As String
    Public musicartist As String
    Public musicalbum As String

    ''' <summary>
    ''' Starts with the first-start values; Read replaces them with the saved ones, if any.
    ''' </summary>
    Public Sub New(ByVal folder As String)
        Me.folder = folder
        Me.file = IO.Path.Combine(folder, "settings.xml")
        language = "english.xml"
        SetToDefault()
    End Sub

    Public Function GetDefaultFolder() As String
        Return folder
    End Function

    ''' <summary>
    ''' Puts back the first-start values of what the options and music text dialogs edit. The
    ''' language choice is kept.
    ''' </summary>
    Public Sub SetToDefault()
        fgTransparancy = 75
        txtTransparancy = 75
        textcolor = Drawing.Color.White
        musictitle = "Title"
        musicartist = "Artist"
        musicalbum = "Album"
    End Sub

    ''' <summary>
    ''' Without a settings file, as at the first start, the current values stay.
    ''' </summary>
    Public Sub Read()
        If Not IO.File.Exists(file) Then Return
        Dim doc As New Xml.XmlDocument
        doc.Load(file)
        Dim root As Xml.XmlElement = doc.DocumentElement
        language = root("language").InnerText
        fgTransparancy = CInt(root("fgtransparancy").InnerText)
        txtTransparancy = CInt(root("txttransparancy").InnerText)
        textcolor = Drawing.Color.FromArgb(CInt(root("textcolor").InnerText))
        musictitle = root("musictitle").InnerText
        musicartist = root("musicartist").InnerText
        musicalbum = root("musicalbum").InnerText
    End Sub

    Public Sub Write()
        Dim writer As New Xml.XmlTextWriter(file, System.Text.Encoding.UTF8)
        writer.Formatting = Xml.Formatting.Indented
        writer.WriteStartDocument()
        writer.WriteStartElement("settings")
        writer.WriteElementString("language", language)
        writer.WriteElementString("fgtransparancy", CStr(fgTransparancy))
        writer.WriteElementString("txttransparancy", CStr(txtTransparancy))
        writer.WriteElementString("textcolor", CStr(textcolor.ToArgb))
        writer.WriteElementString("musictitle", musictitle)
        writer.WriteElementString("musicartist", musicartist)
        writer.WriteElementString("musicalbum", musicalbum)
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()
    End Sub

End Class
