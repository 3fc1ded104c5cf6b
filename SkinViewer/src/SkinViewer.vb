' Runs the main window of a skin viewer: it builds six device screens from a SkinBitmaps object,
' paints them into tab panels, and lets the user load, edit, export and save them. Startup reads
' the settings, fills the language menu and asks for a firmware version. It then deserializes that
' version's default skin from the default folder, or starts with an empty skin if that file is
' missing. The skin can later be replaced from an image folder or filled from a parsed resource
' file. The loaded field controls painting and the status hint until one of these succeeds, and
' edits made on the shared skin appear when the panels are refreshed.
Imports System.IO
Imports System.Collections.Generic
Imports IcE.EditorLib

''' <summary>
''' All state lives in form fields, and every handler after startup calls into the skin object that
''' SkinViewer_Load assigns; if startup fails, the form closes instead.
''' </summary>
Public Class SkinViewer

    ''' <summary>
    ''' Starting directory for the open, import, save and export dialogs; opening a folder,
    ''' importing a resource and saving an image all move it to the folder just used.
    ''' </summary>
    Dim folderName As String = Application.StartupPath 'contains path of last selected directory
    ''' <summary>
    ''' Kept apart from folderName so that Reload returns to the last opened folder even after a
    ''' save dialog has moved folderName elsewhere.
    ''' </summary>
    Dim imageFolder As String 'contains path of last selected directory in case of package import
    Dim currentResource As Resource 'object containing the parsed resource file
    Dim skin As SkinBitmaps 'object containing all skin bitmaps
    ''' <summary>
    ''' Tab index order used throughout: 0 music, 1 radio, 2 record, 3 menu, 4 USB, 5 boot; any
    ''' other value makes the save handler set no default name and write no file.
    ''' </summary>
    Dim selectedTab As Integer 'which screen is selected
    Dim resourcepath As String 'path used when importing a resource file
    Dim appSettings As Settings 'settings object (transparency levels & colors)
    Dim uiLanguage As Language 'language object (UI translation)
    Dim languages As Hashtable 'table of language files (languagename, filename)
    ''' <summary>
    ''' Handed to SkinBitmaps when it is created or deserialized, and replaced, along with the
    ''' firmware label, by each firmware choice.
    ''' </summary>
    Dim currentFirmware As Firmware.IFirmware 'firmware version
    ''' <summary>
    ''' Values 1 to 7 select a firmware class and its default skin file; the number is also passed
    ''' back to FirmwareDialog as its preselection.
    ''' </summary>
    Dim firmwarenb As Integer 'firmware version number
    '0 => nothing loaded
    '1 => a folder is loaded
    '2 => a resource file is loaded
    Dim loaded As Integer

    ''' <summary>
    ''' Asks for an image folder, rebuilds the skin from it and moves to state 1; cancelling the
    ''' dialog changes nothing.
    ''' </summary>
    Private Sub OpenFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderToolStripMenuItem.Click
        Dim folderDialog As New FolderBrowserDialog

        'fill dialog
        folderDialog.Description = uiLanguage.MiscOpenFolder
        folderDialog.ShowNewFolderButton = False
        ' The dialog opens at the last used folder, which starts as the application's directory.
        folderDialog.SelectedPath = folderName

        'execute dialog
        Dim myResult As DialogResult = folderDialog.ShowDialog

        'treat choice
        If myResult = Windows.Forms.DialogResult.OK Then
            'change cursor into a wait cursor
            Cursor.Current = Cursors.WaitCursor
            'remember selected path
            folderName = folderDialog.SelectedPath
            'add path for package handler
            imageFolder = folderName
            'load skin
            skin.FillFromFolder(folderName)
            ' loaded must be set before RefreshPanels, because the Paint handlers draw nothing
            ' while it is 0.
            loaded = 1
            'change cursor back to default
            Cursor.Current = Cursors.Default
            'refresh UI
            RefreshPanels()
            'enable save and extraction options
            SaveImageToolStripMenuItem.Enabled = True
            ' Reload is enabled only for folder sources; an import turns it off again because the
            ' skin then comes from a resource file.
            ReloadToolStripMenuItem.Enabled = True
            ExtractAllImagesToolStripMenuItem.Enabled = True
        End If

        'cleanup
        folderDialog.Dispose()


    End Sub

    ''' <summary>
    ''' Refresh invalidates and repaints each of the six panels at once, so each Paint handler
    ''' redraws its screen from the current skin state.
    ''' </summary>
    Private Sub RefreshPanels()
        'refresh all tabs
        MusicPanel.Refresh()
        RadioPanel.Refresh()
        RecordPanel.Refresh()
        MenuPanel.Refresh()
        USBPanel.Refresh()
        BootPanel.Refresh()
    End Sub

    ''' <summary>
    ''' Shows the status hint only while the pointer is over one of these five panels (the boot
    ''' panel is not in the list), and never before a skin is loaded.
    ''' </summary>
    Private Sub Panel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MusicPanel.MouseEnter, RadioPanel.MouseEnter, RecordPanel.MouseEnter, USBPanel.MouseEnter, MenuPanel.MouseEnter
        If loaded > 0 Then
            StatusLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Hides the hint again on leave; with nothing loaded, the label keeps the hidden state set at
    ''' startup.
    ''' </summary>
    Private Sub Panel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MusicPanel.MouseLeave, RadioPanel.MouseLeave, RecordPanel.MouseLeave, USBPanel.MouseLeave, MenuPanel.MouseLeave
        If loaded > 0 Then
            StatusLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hit-tests the click against fixed pixel boxes and cycles the matching skin element. The
    ''' bounds are exclusive, so the play box covers X 8 to 21 and Y 6 to 19, and a click at (10,
    ''' 10) cycles the play icon. The first matching branch wins, and a click outside every box does
    ''' nothing.
    ''' </summary>
    Private Sub MusicPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MusicPanel.MouseClick
        If e.Location.X > 7 And e.Location.Y > 5 And e.Location.X < 22 And e.Location.Y < 20 Then
            'play icon
            skin.CyclePlayIcon()
            ' Only this panel is refreshed here; the other screens show the change the next time
            ' they repaint.
            MusicPanel.Refresh()
        ElseIf e.Location.X > 27 And e.Location.Y > 5 And e.Location.X < 38 And e.Location.Y < 20 Then
            'lock icon
            skin.CycleLock()
            MusicPanel.Refresh()
        ElseIf e.Location.X > 285 And e.Location.Y > 3 And e.Location.X < 311 And e.Location.Y < 28 Then
            'batteryicon
            skin.CycleBatteryIcon()
            MusicPanel.Refresh()
        ElseIf e.Location.X > 220 And e.Location.Y > 27 And e.Location.X < 243 And e.Location.Y < 45 Then
            'repeat icon
            skin.CycleRepeatIcon()
            MusicPanel.Refresh()
        ElseIf e.Location.X > 16 And e.Location.Y > 191 And e.Location.X < 301 And e.Location.Y < 210 Then
            'progressbar
            skin.CycleProgressBar()
            MusicPanel.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same scheme for the radio screen, except that the first box (X 7 to 29, Y 9 to 18) is the
    ''' signal icon instead of the play icon; there is no repeat or progress bar box.
    ''' </summary>
    Private Sub RadioPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioPanel.MouseClick
        If e.Location.X > 6 And e.Location.Y > 8 And e.Location.X < 30 And e.Location.Y < 19 Then
            'radio signal icon
            skin.CycleRadioSignalIcon()
            RadioPanel.Refresh()
        ElseIf e.Location.X > 27 And e.Location.Y > 5 And e.Location.X < 38 And e.Location.Y < 20 Then
            'lock icon
            skin.CycleLock()
            RadioPanel.Refresh()
        ElseIf e.Location.X > 285 And e.Location.Y > 3 And e.Location.X < 311 And e.Location.Y < 28 Then
            'batteryicon
            skin.CycleBatteryIcon()
            RadioPanel.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same play, lock, battery and progress bar boxes as the music screen, without the
    ''' repeat box.
    ''' </summary>
    Private Sub RecordPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RecordPanel.MouseClick
        If e.Location.X > 7 And e.Location.Y > 5 And e.Location.X < 22 And e.Location.Y < 20 Then
            'play icon
            skin.CyclePlayIcon()
            RecordPanel.Refresh()
        ElseIf e.Location.X > 27 And e.Location.Y > 5 And e.Location.X < 38 And e.Location.Y < 20 Then
            'lock icon
            skin.CycleLock()
            RecordPanel.Refresh()
        ElseIf e.Location.X > 285 And e.Location.Y > 3 And e.Location.X < 311 And e.Location.Y < 28 Then
            'batteryicon
            skin.CycleBatteryIcon()
            RecordPanel.Refresh()
        ElseIf e.Location.X > 16 And e.Location.Y > 191 And e.Location.X < 301 And e.Location.Y < 210 Then
            'progressbar
            skin.CycleProgressBar()
            RecordPanel.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Adds a menu bar box covering X 0 to 308 and Y 72 to 191. It is tested last, and the icon
    ''' boxes above it all end by Y 44, so they never compete; a click at (100, 150) cycles the menu
    ''' bar.
    ''' </summary>
    Private Sub MenuPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MenuPanel.MouseClick
        If e.Location.X > 7 And e.Location.Y > 5 And e.Location.X < 22 And e.Location.Y < 20 Then
            'play icon
            skin.CyclePlayIcon()
            MenuPanel.Refresh()
        ElseIf e.Location.X > 27 And e.Location.Y > 5 And e.Location.X < 38 And e.Location.Y < 20 Then
            'lock icon
            skin.CycleLock()
            MenuPanel.Refresh()
        ElseIf e.Location.X > 285 And e.Location.Y > 3 And e.Location.X < 311 And e.Location.Y < 28 Then
            'batteryicon
            skin.CycleBatteryIcon()
            MenuPanel.Refresh()
        ElseIf e.Location.X > 220 And e.Location.Y > 27 And e.Location.X < 243 And e.Location.Y < 45 Then
            'repeat icon
            skin.CycleRepeatIcon()
            MenuPanel.Refresh()
        ElseIf e.Location.X >= 0 And e.Location.Y > 71 And e.Location.X < 309 And e.Location.Y < 192 Then
            'menubar
            skin.CycleMenuBar()
            MenuPanel.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other panels, every click counts here, with no loaded check; the skin exists from
    ''' startup either way.
    ''' </summary>
    Private Sub USBPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles USBPanel.MouseClick
        'click anywhere on the screen means a click for this picture
        skin.CycleUSB()
        USBPanel.Refresh()
    End Sub

    ''' <summary>
    ''' Each Paint handler draws a whole screen image from the skin at the panel origin, and draws
    ''' nothing while loaded is 0, so an empty startup skin leaves all panels blank.
    ''' </summary>
    Private Sub MusicPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MusicPanel.Paint
        If loaded > 0 Then
            'draw whole music screen
            e.Graphics.DrawImage(skin.GetMusicScreen, 0, 0)
        End If
    End Sub

    Private Sub RadioPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles RadioPanel.Paint
        If loaded > 0 Then
            'draw whole radio screen
            e.Graphics.DrawImage(skin.GetRadioScreen, 0, 0)
        End If
    End Sub

    Private Sub RecordPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles RecordPanel.Paint
        If loaded > 0 Then
            'draw whole record screen
            e.Graphics.DrawImage(skin.GetRecordScreen, 0, 0)
        End If
    End Sub

    Private Sub MenuPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MenuPanel.Paint
        If loaded > 0 Then
            'draw the menu screen
            e.Graphics.DrawImage(skin.GetMenuScreen, 0, 0)
        End If
    End Sub

    Private Sub USBPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles USBPanel.Paint
        If loaded > 0 Then
            'draw the usb screen
            e.Graphics.DrawImage(skin.GetUSBScreen, 0, 0)
        End If
    End Sub

    Private Sub BootPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BootPanel.Paint
        If loaded > 0 Then
            'draw the boot screen
            e.Graphics.DrawImage(skin.GetBootScreen, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Settings are read first so the stored language choice compared below is available. The
    ''' language menu is filled and applied before the firmware prompt, and only then is the skin
    ''' created. Any exception in this chain is shown in a message box and the form closes.
    ''' </summary>
    Private Sub SkinViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        appSettings = New Settings(Application.StartupPath)
        'load transparencylevels and text colors
        appSettings.Read()
        Try
            uiLanguage = New Language(appSettings)
            languages = uiLanguage.GetLanguages
            Dim ien As IEnumerator = languages.GetEnumerator
            Dim selected As Boolean = False
            Dim language_menu_item As ToolStripMenuItem
            While ien.MoveNext
                Dim dict As DictionaryEntry = ien.Current
                ' Each key of the languages table becomes a menu item with the same text, and its
                ' clicks go to Language_Click, which uses that text to find the file path again.
                language_menu_item = DirectCast(LanguageToolStripMenuItem.DropDownItems.Add(dict.Key), ToolStripMenuItem)
                AddHandler language_menu_item.Click, AddressOf Language_Click
                'the next is mandatory as files can be edited
                If CStr(dict.Value).EndsWith(appSettings.language) Then
                    language_menu_item.Checked = True
                    ' If more than one path ends with the stored name, each item gets a check and
                    ' the last file read stays in effect.
                    selected = True
                    SetLanguage(CStr(dict.Value))
                End If
            End While
            ' With no match, the first menu item and the first entry of a fresh enumeration are
            ' used; both come from the same unmodified table, so they name the same language. An
            ' empty table makes the index 0 lookup throw, which the Catch reports before closing.
            If Not selected Then
                DirectCast(LanguageToolStripMenuItem.DropDownItems(0), ToolStripMenuItem).Checked = True
                ien = languages.GetEnumerator
                ien.MoveNext()
                SetLanguage(CStr(CType(ien.Current, DictionaryEntry).Value))
            End If

            selectedTab = 0
            loaded = 0
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveMusic
            StatusProgressBar.Visible = False
            StatusLabel.Visible = False
            LabelFirmwareVersion.Text = ""
            ' Shows the main window before the modal firmware dialog opens over it.
            Me.Show()

            'load FirmwareDialog
            Dim fwDialog As New FirmwareDialog(uiLanguage, 1)
            ' Passes 1 as the initially selected firmware number; cancelling the dialog closes the
            ' main window.
            If DialogResult.OK = fwDialog.ShowDialog() Then

                Dim imageresource As String

                'get selected firmware version
                imageresource = Nothing
                firmwarenb = fwDialog.GetSelected
                ' Each number from 1 to 7 picks a firmware class and the matching default skin
                ' file in the settings' default folder; any other number leaves currentFirmware
                ' unset, and the ToString call below then throws into the Catch.
                If firmwarenb = 1 Then
                    currentFirmware = New Firmware.Firmware1010
                    imageresource = appSettings.GetDefaultFolder() + "\default1010.bin"
                ElseIf firmwarenb = 2 Then
                    currentFirmware = New Firmware.Firmware10103Dane
                    imageresource = appSettings.GetDefaultFolder() + "\default1010.3.bin"
                ElseIf firmwarenb = 3 Then
                    currentFirmware = New Firmware.Firmware2001
                    imageresource = appSettings.GetDefaultFolder() + "\default2001.bin"
                ElseIf firmwarenb = 4 Then
                    currentFirmware = New Firmware.Firmware2002
                    imageresource = appSettings.GetDefaultFolder() + "\default2002.bin"
                ElseIf firmwarenb = 5 Then
                    currentFirmware = New Firmware.Firmware20031
                    imageresource = appSettings.GetDefaultFolder() + "\default20031.bin"
                ElseIf firmwarenb = 6 Then
                    currentFirmware = New Firmware.Firmware20032
                    imageresource = appSettings.GetDefaultFolder() + "\default20032.bin"
                ElseIf firmwarenb = 7 Then
                    currentFirmware = New Firmware.Firmware20032b
                    imageresource = appSettings.GetDefaultFolder() + "\default20032b.bin"
                End If
                LabelFirmwareVersion.Text = currentFirmware.ToString

                ' A missing default file is not an error: the skin starts empty, loaded stays 0,
                ' and the panels stay blank until a folder or resource is opened.
                If File.Exists(imageresource) Then

                    'deserialize default skin
                    Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    Dim defaultSkinFile As New FileStream(imageresource, FileMode.Open)
                    skin = DirectCast(formatter.Deserialize(defaultSkinFile), SkinBitmaps)
                    ' DeSerialize must run before any drawing call, because it gives the skin the
                    ' progress bar, settings and firmware chosen in this session.
                    skin.DeSerialize(StatusProgressBar, appSettings, currentFirmware)
                    loaded = 1
                    SaveImageToolStripMenuItem.Enabled = True
                    defaultSkinFile.Dispose()
                    fwDialog.Close()


                Else

                    ' Extraction is turned off for the empty skin; opening a folder or importing a
                    ' resource enables it again.
                    ExtractAllImagesToolStripMenuItem.Enabled = False
                    skin = New SkinBitmaps(StatusProgressBar, appSettings, currentFirmware)


                End If

            Else
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the selected tab's screen under a default name for that tab. Filter index 1 is the
    ''' JPEG entry, written at quality 100 through JPEGEncoder; any other index writes PNG through
    ''' the image's own Save method.
    ''' </summary>
    Private Sub SaveImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageToolStripMenuItem.Click
        'new dialog saving images
        Dim imageDialog As New SaveFileDialog
        imageDialog.AddExtension = True
        imageDialog.InitialDirectory = folderName
        imageDialog.Filter = "JPEG(*.jpg)|*.jpg|PNG(*.png)|*.png"
        If selectedTab = 0 Then
            imageDialog.FileName = "musicscreen"
        ElseIf selectedTab = 1 Then
            imageDialog.FileName = "radioscreen"
        ElseIf selectedTab = 2 Then
            imageDialog.FileName = "recordscreen"
        ElseIf selectedTab = 3 Then
            imageDialog.FileName = "menuscreen"
        ElseIf selectedTab = 4 Then
            imageDialog.FileName = "usbscreen"
        ElseIf selectedTab = 5 Then
            imageDialog.FileName = "bootscreen"
        End If
        Dim myResult As DialogResult = imageDialog.ShowDialog

        'treat choice
        If myResult = Windows.Forms.DialogResult.OK Then
            'export selected screen as png or jpg
            If imageDialog.FilterIndex = 1 Then
                'save as jpg
                If selectedTab = 0 Then
                    JPEGEncoder.SaveJpeg(imageDialog.FileName, skin.GetMusicScreen, 100)
                ElseIf selectedTab = 1 Then
                    JPEGEncoder.SaveJpeg(imageDialog.FileName, skin.GetRadioScreen, 100)
                ElseIf selectedTab = 2 Then
                    JPEGEncoder.SaveJpeg(imageDialog.FileName, skin.GetRecordScreen, 100)
                ElseIf selectedTab = 3 Then
                    JPEGEncoder.SaveJpeg(imageDialog.FileName, skin.GetMenuScreen, 100)
                ElseIf selectedTab = 4 Then
                    JPEGEncoder.SaveJpeg(imageDialog.FileName, skin.GetUSBScreen, 100)
                ElseIf selectedTab = 5 Then
                    JPEGEncoder.SaveJpeg(imageDialog.FileName, skin.GetBootScreen, 100)
                End If
            Else
                'save as png
                If selectedTab = 0 Then
                    skin.GetMusicScreen.Save(imageDialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf selectedTab = 1 Then
                    skin.GetRadioScreen.Save(imageDialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf selectedTab = 2 Then
                    skin.GetRecordScreen.Save(imageDialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf selectedTab = 3 Then
                    skin.GetMenuScreen.Save(imageDialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf selectedTab = 4 Then
                    skin.GetUSBScreen.Save(imageDialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
                ElseIf selectedTab = 5 Then
                    skin.GetBootScreen.Save(imageDialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
                End If
            End If
            'save folder for future export or save operations
            folderName = imageDialog.FileName.Substring(0, imageDialog.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
        End If

        imageDialog.Dispose()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        'show the about dialog
        Dim aboutBox As New AboutDialog(uiLanguage)
        aboutBox.ShowDialog()
        aboutBox.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps selectedTab in step with the visible tab and renames the save item to match;
    ''' SetLanguage repeats the same mapping so a language switch also relabels it.
    ''' </summary>
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        'detect selected tab
        selectedTab = TabControl.SelectedIndex
        If selectedTab = 0 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveMusic
        ElseIf selectedTab = 1 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveRadio
        ElseIf selectedTab = 2 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveRecord
        ElseIf selectedTab = 3 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveMenu
        ElseIf selectedTab = 4 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveUSB
        ElseIf selectedTab = 5 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveBoot
        End If
    End Sub

    ''' <summary>
    ''' Parses a .bin file into currentResource, copies its images into the existing skin and moves
    ''' to state 2.
    ''' </summary>
    Private Sub ImportResourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportResourceToolStripMenuItem.Click
        'new dialog opening a file
        Dim resourceDialog As New OpenFileDialog
        resourceDialog.Filter = uiLanguage.MenuFileImportExtension + " (*.bin)|*.bin"
        resourceDialog.InitialDirectory = folderName
        Dim myResult As DialogResult = resourceDialog.ShowDialog

        'treat choice
        If myResult = Windows.Forms.DialogResult.OK Then
            'change cursor into a wait cursor
            Cursor.Current = Cursors.WaitCursor
            'set path for possible package export
            resourcepath = resourceDialog.FileName
            'load the resource object
            Dim filestr As New FileStream(resourceDialog.FileName, FileMode.Open)
            ' The Finally block closes the stream even when parsing fails and Exit Sub leaves
            ' early, so loaded, the folders and the menu items change only after a successful
            ' load.
            Try
                currentResource = New Resource(filestr)
                skin.FillFromResource(currentResource)
            Catch ex As Exception
                ' A file that is not a resource file is reported, as at startup.
                MessageBox.Show(ex.Message)
                Exit Sub
            Finally
                filestr.Close()
            End Try
            loaded = 2
            ' Both the dialog starting folder and the reload folder move to the resource file's
            ' directory.
            folderName = resourceDialog.FileName.Substring(0, resourceDialog.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
            imageFolder = folderName
            'change cursor back to default
            Cursor.Current = Cursors.Default
            'update panels
            RefreshPanels()
            'enable relevant menu options
            SaveImageToolStripMenuItem.Enabled = True
            ' Reload reads image folders only, so it is turned off while a resource is the source;
            ' Export is turned on because currentResource has just been set.
            ReloadToolStripMenuItem.Enabled = False
            ExportResourceToolStripMenuItem.Enabled = True
            ExtractAllImagesToolStripMenuItem.Enabled = True
        End If

        'cleanup
        resourceDialog.Dispose()
    End Sub

    ''' <summary>
    ''' The dialog edits colors and transparency through the shared skin and settings objects; the
    ''' panels are repainted only when a skin is loaded, since nothing is drawn otherwise.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        'load back and foreground colors + transparency
        Dim optiondialog As New OptionsDialog(skin, folderName, appSettings, uiLanguage)
        If DialogResult.OK = optiondialog.ShowDialog Then
            If loaded > 0 Then
                RefreshPanels()
            End If
        End If
        optiondialog.Dispose()
    End Sub

    Private Sub SetMusicScreenTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMusicScreenTextToolStripMenuItem.Click
        'load music text windows
        Dim textDialog As New MusicTextDialog(skin, appSettings, uiLanguage)
        ' The music text is changed on the shared skin, and the wait cursor covers the repaint of
        ' all six panels.
        If DialogResult.OK = textDialog.ShowDialog Then
            If loaded > 0 Then
                'change cursor into a wait cursor
                Cursor.Current = Cursors.WaitCursor
                RefreshPanels()
                'change cursor back to default
                Cursor.Current = Cursors.Default
            End If
        End If
        textDialog.Dispose()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the skin's images into the resource parsed at import and writes it to the chosen
    ''' file. In this class, the item is enabled right after a successful import, which sets
    ''' currentResource, and disabled when a firmware default skin replaces the skin.
    ''' </summary>
    Private Sub ExportResourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportResourceToolStripMenuItem.Click
        'new saving dialog for package
        Dim resourceDialog As New SaveFileDialog
        resourceDialog.InitialDirectory = folderName
        resourceDialog.Filter = uiLanguage.MenuFileImportExtension + " (*.bin)|*.bin"
        ' FileMode.Create below replaces any existing file of the chosen name once the dialog has
        ' returned OK.
        resourceDialog.FileName = "resource.bin"

        'treat choice
        If DialogResult.OK = resourceDialog.ShowDialog Then
            'open the file for writing
            Dim filestr As New FileStream(resourceDialog.FileName, FileMode.Create)
            'copy all bitmaps to the resource
            skin.SaveToResource(currentResource)
            'save the resource to the file
            currentResource.Read(filestr)
            'release the filestream
            filestr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the skin from the last opened folder, restoring folderName first so later dialogs
    ''' start there; no dialog is shown and loaded is left as it is.
    ''' </summary>
    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        'reload from folder
        folderName = imageFolder
        skin.FillFromFolder(folderName)
        RefreshPanels()
    End Sub

    ''' <summary>
    ''' Resets the settings and saves them, then calls the skin's redraw methods for text color,
    ''' music text, text-colored images and transparencies before the panels repaint.
    ''' </summary>
    Private Sub SetAllToDefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAllToDefaultToolStripMenuItem.Click
        'set settings to default values
        appSettings.SetToDefault()
        appSettings.Write()
        'redraw things that could have been editted in the previous dialogs
        skin.RedrawTextColor()
        skin.RedrawMusicScreenText()
        skin.RedrawTextColoredImages()
        skin.RedrawTransparencies()
        'update the visual
        RefreshPanels()
    End Sub

    ''' <summary>
    ''' Checks only the clicked item, relying on a menu item's ToString returning its text, which is
    ''' also its key in the languages table; the path found under that key is stored and applied.
    ''' </summary>
    Private Sub Language_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'place a check mark
        'Only one language can be checked
        Dim language_menu_item As ToolStripMenuItem
        For i As Integer = 0 To LanguageToolStripMenuItem.DropDownItems.Count - 1
            language_menu_item = DirectCast(LanguageToolStripMenuItem.DropDownItems(i), ToolStripMenuItem)
            If language_menu_item.Text = sender.ToString Then
                language_menu_item.Checked = True
            Else
                language_menu_item.Checked = False
            End If
        Next
        'change language
        Dim languagePath As String = CStr(languages.Item(sender.ToString))
        ' Only the file name is stored; SkinViewer_Load matches it against full paths with EndsWith.
        appSettings.language = languagePath.Substring(languagePath.LastIndexOf("\") + 1)
        appSettings.Write() 'Save the choice
        ' The settings are written before the translation is read, so the new choice is already
        ' saved for the next start even if reading fails.
        Call SetLanguage(languagePath)
    End Sub

    ''' <summary>
    ''' Reads the file into the shared Language object, then relabels the menu items, tabs and save
    ''' item; uiLanguage.Tabs needs an entry for every tab page index.
    ''' </summary>
    Private Sub SetLanguage(ByVal languageFile As String)
        'read the translation
        uiLanguage.Read(languageFile)
        'apply the translation to the UI
        StatusLabel.Text = uiLanguage.MiscStatusBar
        FileToolStripMenuItem.Text = uiLanguage.MenuFile
        OpenFolderToolStripMenuItem.Text = uiLanguage.MenuFileOpen
        ReloadToolStripMenuItem.Text = uiLanguage.MenuFileReload
        ExtractAllImagesToolStripMenuItem.Text = uiLanguage.MenuFileExtract
        ImportResourceToolStripMenuItem.Text = uiLanguage.MenuFileImport
        ExportResourceToolStripMenuItem.Text = uiLanguage.MenuFileExport
        ExitToolStripMenuItem.Text = uiLanguage.MenuFileExit
        EditToolStripMenuItem.Text = uiLanguage.MenuEdit
        OptionsToolStripMenuItem.Text = uiLanguage.MenuEditOptions
        SetMusicScreenTextToolStripMenuItem.Text = uiLanguage.MenuEditMusicInfo
        SetAllToDefaultToolStripMenuItem.Text = uiLanguage.MenuEditDefault
        FirmwareVersionToolStripMenuItem.Text = uiLanguage.MenuEditFirmwareVersion
        LanguageToolStripMenuItem.Text = uiLanguage.MenuLanguage
        HelpToolStripMenuItem.Text = uiLanguage.MenuHelp
        AboutToolStripMenuItem.Text = uiLanguage.MenuHelpAbout
        For i As Integer = 0 To TabControl.TabPages.Count - 1
            TabControl.TabPages(i).Text = uiLanguage.Tabs(i)
        Next
        ' Recomputed from the control so the save item gets the right caption even during startup,
        ' before any tab-change event has fired.
        selectedTab = TabControl.SelectedIndex
        If selectedTab = 0 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveMusic
        ElseIf selectedTab = 1 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveRadio
        ElseIf selectedTab = 2 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveRecord
        ElseIf selectedTab = 3 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveMenu
        ElseIf selectedTab = 4 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveUSB
        ElseIf selectedTab = 5 Then
            SaveImageToolStripMenuItem.Text = uiLanguage.MenuFileSaveBoot
        End If
    End Sub

    Private Sub ExtractAllImagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractAllImagesToolStripMenuItem.Click
        Dim extractImagesDialog As New ExtractDialog(skin, uiLanguage, folderName)
        ' Writes the skin's images to the folder and file extension chosen in the dialog;
        ' cancelling writes nothing.
        If DialogResult.OK = extractImagesDialog.ShowDialog Then
            skin.ExtractImagesToFolder(extractImagesDialog.GetSelectedFolder, extractImagesDialog.GetSelectedExtension)
        End If
    End Sub

    ''' <summary>
    ''' Asks for the firmware again with the current number preselected, using the same
    ''' number-to-class mapping as startup.
    ''' </summary>
    Private Sub FirmwareVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmwareVersionToolStripMenuItem.Click
        'load FirmwareDialog
        Dim fwDialog As New FirmwareDialog(uiLanguage, firmwarenb)
        If DialogResult.OK = fwDialog.ShowDialog() Then

            Dim imageresource As String

            'get selected firmware version
            imageresource = Nothing
            firmwarenb = fwDialog.GetSelected
            If firmwarenb = 1 Then
                currentFirmware = New Firmware.Firmware1010
                imageresource = appSettings.GetDefaultFolder() + "\default1010.bin"
            ElseIf firmwarenb = 2 Then
                currentFirmware = New Firmware.Firmware10103Dane
                imageresource = appSettings.GetDefaultFolder() + "\default1010.3.bin"
            ElseIf firmwarenb = 3 Then
                currentFirmware = New Firmware.Firmware2001
                imageresource = appSettings.GetDefaultFolder() + "\default2001.bin"
            ElseIf firmwarenb = 4 Then
                currentFirmware = New Firmware.Firmware2002
                imageresource = appSettings.GetDefaultFolder() + "\default2002.bin"
            ElseIf firmwarenb = 5 Then
                currentFirmware = New Firmware.Firmware20031
                imageresource = appSettings.GetDefaultFolder() + "\default20031.bin"
            ElseIf firmwarenb = 6 Then
                currentFirmware = New Firmware.Firmware20032
                imageresource = appSettings.GetDefaultFolder() + "\default20032.bin"
            ElseIf firmwarenb = 7 Then
                currentFirmware = New Firmware.Firmware20032b
                imageresource = appSettings.GetDefaultFolder() + "\default20032b.bin"
            End If
            LabelFirmwareVersion.Text = currentFirmware.ToString

            ' Unlike startup, a missing default file changes only the firmware and its label here;
            ' the current skin and the loaded state are kept.
            If File.Exists(imageresource) Then

                'deserialize default skin
                Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                Dim defaultSkinFile As New FileStream(imageresource, FileMode.Open)
                skin = DirectCast(formatter.Deserialize(defaultSkinFile), SkinBitmaps)
                skin.DeSerialize(StatusProgressBar, appSettings, currentFirmware)
                ' The new skin is in state 1, and export is disabled because the skin no longer
                ' comes from the imported resource. RefreshPanels is needed because the panels
                ' still show the old skin.
                loaded = 1
                SaveImageToolStripMenuItem.Enabled = True
                ExportResourceToolStripMenuItem.Enabled = False
                defaultSkinFile.Dispose()
                fwDialog.Close()
                RefreshPanels()
            End If

        End If
    End Sub

End Class
