''' <summary>
''' Finds the language files in the "lang" folder and loads one of them into public caption strings
''' for the program's menus, tabs and dialogs. The constructor scans every file for its first node
''' named "language" and builds a table from that node's first attribute to the file's path, which
''' GetLanguages hands out. Read then walks a chosen file once, top to bottom, with a forward-only
''' XmlTextReader, filling each field either from a named element's first attribute or from the next
''' text node. Every value is taken by position, so a file's elements and texts must appear in
''' exactly the order Read expects.
''' </summary>
Public Class Language

    ''' <summary>
    ''' Full paths of every file the constructor found in the lang folder, including files that turn
    ''' out to have no "language" node.
    ''' </summary>
    Dim files() As String
    ''' <summary>
    ''' Maps a language's display name (the first attribute of its "language" node) to its file's
    ''' path; filled only in the constructor.
    ''' </summary>
    Dim languages As Hashtable
    ''' <summary>
    ''' Kept from the constructor, where it is used only to locate the lang folder.
    ''' </summary>
    Private settings As Settings

    ''' <summary>
    ''' Throws if the lang folder is missing or empty. A file that is not well-formed XML makes the
    ''' reader throw while scanning, and two files with the same display name make Hashtable.Add
    ''' throw, so one bad file stops the whole constructor.
    ''' </summary>
    Public Sub New(ByVal settings As Settings)
        Me.settings = settings
        If Not IO.Directory.Exists(settings.GetDefaultFolder & "\lang") Then
            Throw New System.Exception("SkinViewer could not find language files in the ""lang\"" directory")
        End If
        languages = New Hashtable
        ' Every file in the folder is read as a language file, whatever its extension.
        files = IO.Directory.GetFiles(settings.GetDefaultFolder & "\lang")
        ' Only an empty folder is rejected here; if no file has a "language" node, the constructor
        ' still succeeds with an empty table.
        If files.Length = 0 Then
            Throw New System.Exception("SkinViewer could not find a language file in the ""lang\"" directory")
        End If
        For Each file As String In files
            Dim reader As Xml.XmlTextReader = New Xml.XmlTextReader(file)
            reader.WhitespaceHandling = Xml.WhitespaceHandling.None
            ' With no resolver, DTDs and external entities named in a file are not fetched.
            reader.XmlResolver = Nothing
            ' Stops at the first node named "language". Its first attribute is taken as the
            ' display name of the language. A file without one is not offered.
            While Not (reader.Name = "language")
                If Not reader.Read() Then Exit While
            End While
            ' The loop ends either on a "language" node or at end of file, and this test tells the
            ' two apart.
            If reader.Name = "language" Then
                ' From the element, MoveToNextAttribute moves to its first attribute, whose Value
                ' becomes the key.
                reader.MoveToNextAttribute()
                ' Add, not the indexer, is used, so a second file with an already seen display
                ' name throws instead of replacing the first entry.
                languages.Add(reader.Value, file)
            End If
            reader.Close()
        Next
    End Sub

    ''' <summary>
    ''' Returns the table itself, not a copy, so a caller's changes are seen here too. Keys are
    ''' display names and values are file paths.
    ''' </summary>
    Public Function GetLanguages() As Hashtable
        Return languages
    End Function

    ''' <summary>
    ''' Loads every caption from the given file in one forward pass. Each value comes from one of
    ''' two steps: skip to the element with a given name and take its first attribute, or skip to
    ''' the next Text node and take its text. The loops do not check the result of Read, so the
    ''' method finishes only when the file holds each expected node in this order.
    ''' </summary>
    Public Sub Read(ByVal file As String)

        Dim reader As Xml.XmlTextReader = New Xml.XmlTextReader(file)
        reader.WhitespaceHandling = Xml.WhitespaceHandling.None
        reader.XmlResolver = Nothing

        ' The reader starts before the first node, so this loop reads at least once; the
        ' document's first Text node becomes Title.
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        Title = reader.Value

        ' Name is matched exactly and case-sensitively, and an end tag has the same Name as its
        ' start tag; the first node called "file" after the title is used.
        While Not (reader.Name = "file")
            reader.Read()
        End While
        ' The element's first attribute is the menu caption; the Text loop below reads on from
        ' that attribute, so the first text after it becomes MenuFileOpen.
        reader.MoveToNextAttribute()
        MenuFile = reader.Value
        ' Only nodes of type Text count; a caption in a CDATA section is passed over and the next
        ' plain text is taken instead.
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileOpen = reader.Value
        ' Stepping past the Text node just read is needed: without it the next loop would stop on
        ' the same node at once, and MenuFileExtract would copy MenuFileOpen.
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileExtract = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileReload = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileImport = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileImportExtension = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileExport = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileSaveMusic = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileSaveRadio = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileSaveRecord = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileSaveMenu = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileSaveUSB = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileSaveBoot = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuFileExit = reader.Value
        reader.Read()

        ' The texts under "file" are taken by count alone, so an extra or missing one shifts the
        ' File captions; this search by name brings the scan back in step.
        While Not (reader.Name = "edit")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        MenuEdit = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuEditOptions = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuEditMusicInfo = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuEditDefault = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuEditFirmwareVersion = reader.Value
        reader.Read()

        ' Any node named "language" before the edit entries is already behind the reader and is
        ' not matched here; only its first attribute is read, with no text after it.
        While Not (reader.Name = "language")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        MenuLanguage = reader.Value

        While Not (reader.Name = "help")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        MenuHelp = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MenuHelpAbout = reader.Value
        reader.Read()

        ' The six tab captions are the next six Text nodes after the About text, found by count
        ' with no element name, so they must follow it directly in this order.
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        TabMusic = reader.Value
        ' Each tab caption goes both into its named field and into Tabs, index 0 for music through
        ' 5 for boot.
        Tabs(0) = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        TabRadio = reader.Value
        Tabs(1) = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        TabRecord = reader.Value
        Tabs(2) = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        TabMenu = reader.Value
        Tabs(3) = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        TabUSB = reader.Value
        Tabs(4) = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        TabBoot = reader.Value
        Tabs(5) = reader.Value
        reader.Read()

        ' Only the first attribute of this element is used; any text before the "browse" element
        ' is passed over by the name searches.
        While Not (reader.Name = "optionsdialog")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        OptionsDialog = reader.Value

        While Not (reader.Name = "backgrounds")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        OptionsBackgrounds = reader.Value

        While Not (reader.Name = "browse")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        OptionsBackgroundsBrowse = reader.Value
        ' Six Text nodes in a row follow the browse attribute: three for the browse dialog and its
        ' error, then the music, radio and record background labels.
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsBackgroundsBrowseExtension = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsBackgroundsBrowseErrorTitle = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsBackgroundsBrowseError = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsBackgroundsMusic = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsBackgroundsRadio = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsBackgroundsRecord = reader.Value
        reader.Read()

        ' Matched exactly as "transparancy", so a language file must use this spelling.
        While Not (reader.Name = "transparancy")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        OptionsTransparancy = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsTransparancyForeground = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsTransparancyText = reader.Value
        reader.Read()

        While Not (reader.Name = "textcolor")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        OptionsTextColor = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsTextColorCurrent = reader.Value
        reader.Read()
        ' The options dialog's OK and Cancel captions are the two Text nodes right after the
        ' current colour text, with no element search of their own.
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsOKButton = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        OptionsCancelButton = reader.Value
        reader.Read()

        While Not (reader.Name = "musicinfodialog")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        MusicInfoDialog = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MusicInfoTitle = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MusicInfoArtist = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MusicInfoAlbum = reader.Value
        reader.Read()

        While Not (reader.Name = "aboutdialog")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        AboutDialog = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        AboutDialogTitle = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        AboutDialogVersion = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        AboutDialogAuthor = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        AboutDialogOther = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        AboutDialogOKButton = reader.Value
        reader.Read()

        While Not (reader.Name = "firmwaredialog")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        FirmwareDialog = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        FirmwareDialogText = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        FirmwareDialogName = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        FirmwareDialogOKButton = reader.Value
        reader.Read()

        ' Eight Text nodes follow the extractdialog attribute, in the order of the fields below;
        ' the last two are the folder and extension error messages.
        While Not (reader.Name = "extractdialog")
            reader.Read()
        End While
        reader.MoveToNextAttribute()
        ExtractDialog = reader.Value
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogText = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogFolder = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogBrowse = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogExtension = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogOKButton = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogCancelButton = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogErrorFolder = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        ExtractDialogErrorExtension = reader.Value
        reader.Read()

        ' The two misc captions are the next two Text nodes after the extract extension error,
        ' found by count only.
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MiscOpenFolder = reader.Value
        reader.Read()
        While Not (reader.NodeType = Xml.XmlNodeType.Text)
            reader.Read()
        End While
        MiscStatusBar = reader.Value
        reader.Read()
        reader.Close()

    End Sub

    ''' <summary>
    ''' Caption strings filled by Read; all are Nothing until Read first completes, and each
    ''' completed Read overwrites every one of them.
    ''' </summary>
    Public Title As String
    Public MenuFile As String
    Public MenuFileOpen As String
    Public MenuFileExtract As String
    Public MenuFileReload As String
    Public MenuFileImport As String
    Public MenuFileImportExtension As String
    Public MenuFileExport As String
    Public MenuFileSaveMusic As String
    Public MenuFileSaveRadio As String
    Public MenuFileSaveRecord As String
    Public MenuFileSaveMenu As String
    Public MenuFileSaveUSB As String
    Public MenuFileSaveBoot As String
    Public MenuFileExit As String
    Public MenuEdit As String
    Public MenuEditOptions As String
    Public MenuEditMusicInfo As String
    Public MenuEditDefault As String
    Public MenuEditFirmwareVersion As String
    Public MenuLanguage As String
    Public MenuHelp As String
    Public MenuHelpAbout As String
    ''' <summary>
    ''' Six slots, 0 to 5, holding the same values as TabMusic through TabBoot in that order.
    ''' </summary>
    Public Tabs(5) As String
    Public TabMusic As String
    Public TabRadio As String
    Public TabRecord As String
    Public TabMenu As String
    Public TabUSB As String
    Public TabBoot As String
    Public OptionsDialog As String
    Public OptionsBackgrounds As String
    Public OptionsBackgroundsBrowse As String
    Public OptionsBackgroundsBrowseExtension As String
    Public OptionsBackgroundsBrowseErrorTitle As String
    Public OptionsBackgroundsBrowseError As String
    Public OptionsBackgroundsMusic As String
    Public OptionsBackgroundsRadio As String
    Public OptionsBackgroundsRecord As String
    Public OptionsTransparancy As String
    Public OptionsTransparancyForeground As String
    Public OptionsTransparancyText As String
    Public OptionsTextColor As String
    Public OptionsTextColorCurrent As String
    Public OptionsOKButton As String
    Public OptionsCancelButton As String
    Public MusicInfoDialog As String
    Public MusicInfoTitle As String
    Public MusicInfoArtist As String
    Public MusicInfoAlbum As String
    Public AboutDialog As String
    Public AboutDialogTitle As String
    Public AboutDialogVersion As String
    Public AboutDialogAuthor As String
    Public AboutDialogOther As String
    Public AboutDialogOKButton As String
    Public FirmwareDialog As String
    Public FirmwareDialogText As String
    Public FirmwareDialogName As String
    Public FirmwareDialogOKButton As String
    Public ExtractDialog As String
    Public ExtractDialogText As String
    Public ExtractDialogFolder As String
    Public ExtractDialogBrowse As String
    Public ExtractDialogExtension As String
    Public ExtractDialogOKButton As String
    Public ExtractDialogCancelButton As String
    Public ExtractDialogErrorFolder As String
    Public ExtractDialogErrorExtension As String
    Public MiscOpenFolder As String
    Public MiscStatusBar As String

End Class
