' Holds the form's three-language caption table and the routines that fill the song list and the
' saved-playlist list. FillStringTable sets every caption array at indexes 0 to 2, then labels the
' controls using the current language value; the other routines pick their messages from the same
' arrays by that index. Songs reach CurrentPlaylist one at a time through AddSong, as M3UReader
' does for each file line, or in a batch through AddSongs from the file picker, which then
' autosaves in the current playlist's format. CurrentPlaylist, MarkedPlaylist and myplaylists all
' grow the same way: write into the last slot, then enlarge the array by one.
Imports System.IO

Partial Public Class Form1
    Inherits Form

    'language strings

    'filelanguage 0=English, 1=German, 2=Austrian

    Sub FillStringTable()

        'ERROR STRINGS===========================================================================================
        sError(0) = "Error"
        sError(1) = "Fehler"
        sError(2) = "Fehler"
        ' All three indexes are set for every caption, so any active language value finds text to
        ' show.
        sChooseFiles(0) = "Choose files"
        sChooseFiles(1) = "Dateien auswählen"
        sChooseFiles(2) = "Suach da Datein aus"
        sMusic(0) = "Music"
        sMusic(1) = "Musik"
        sMusic(2) = "Mucke"
        sVideos(0) = "Videos"
        sVideos(1) = "Videos"
        sVideos(2) = "Fühme"
        sFile(0) = "File"
        sFile(1) = "Datei"
        sFile(2) = "Schmorn"
        sDoesNotExist(0) = "does not exist"
        sDoesNotExist(1) = "existiert nicht"
        sDoesNotExist(2) = "is ned do"
        sCouldNotLoadFile(0) = "Could not load file"
        sCouldNotLoadFile(1) = "Konnte Datei nicht laden"
        sCouldNotLoadFile(2) = "Datei geht ned zum lodn"
        sCouldNotCreatePlaylist(0) = "Could not create playlist"
        sCouldNotCreatePlaylist(1) = "Konnte Playlist nicht erstellen"
        sCouldNotCreatePlaylist(2) = "Abspielliste ned erstöd"
        sCouldNotCreateWorkingDir(0) = "Could not create working directory"
        sCouldNotCreateWorkingDir(1) = "Konnte Arbeitsverzeichnis nicht erstellen"
        sCouldNotCreateWorkingDir(2) = "Hods Orbeitsverzeichis ned erstöd"
        sCouldNotOpenFolder(0) = "Could not open folder"
        sCouldNotOpenFolder(1) = "Konnte Ordner nicht öffnen"
        sCouldNotOpenFolder(2) = "Hotn Ordner ned aufgmacht"
        sDelete(0) = "Delete"
        sDelete(1) = "Lösche"
        sDelete(2) = "Zareiß"
        sCouldNotDeleteFile(0) = "Could not delete file"
        sCouldNotDeleteFile(1) = "Konnte Datei nicht löschen"
        sCouldNotDeleteFile(2) = "Kunt Datei ned zareißn"
        sErrorWhileProcessing(0) = "Error while processing"
        sErrorWhileProcessing(1) = "Fehler bei der Verarbeitung"
        sErrorWhileProcessing(2) = "Fehler bei der Hakn"
        sPlaylistnameIsEmpty(0) = "Playlistname is empty"
        sPlaylistnameIsEmpty(1) = "Playlistname ist leer"
        sPlaylistnameIsEmpty(2) = "Listenname is laar"
        'SUCCESS STRINGS========================================================================================
        sPlaylist(0) = "Playlist"
        sPlaylist(1) = "Abspielliste"
        sPlaylist(2) = "Abspülistn"
        sSaved(0) = "saved"
        sSaved(1) = "gespeichert"
        sSaved(2) = "einegspöd"
        'ERRORS, CONTINUED=======================================================================================
        sPlaylistNotSaved(0) = "Playlist not saved"
        sPlaylistNotSaved(1) = "Abspielliste nicht gespeichert"
        sPlaylistNotSaved(2) = "Abspülistn ned einegspöd"
        'DELETE PLAYLIST STRINGS=================================================================================
        sDeletePlaylist(0) = "Delete Playlist"
        sDeletePlaylist(1) = "Lösche Abspielliste"
        sDeletePlaylist(2) = "Abspülistn weghaun"
        'ABOUT STRINGS===========================================================================================
        sIfYouWantToDonateToThisProject(0) = "If you want to donate to this project"
        sIfYouWantToDonateToThisProject(1) = "Wenn Sie spenden wollen"
        sIfYouWantToDonateToThisProject(2) = "Wenns spendn woin"
        sPleaseMailTo(0) = "please mail to"
        sPleaseMailTo(1) = "schreiben Sie bitte an"
        sPleaseMailTo(2) = "schreibns on"
        sDonate(0) = "Donate"
        sDonate(1) = "Spenden"
        sDonate(2) = "Koin gebn"
        sBy(0) = "by"
        sBy(1) = "von"
        sBy(2) = "vo"
        sIdeaBy(0) = "Idea by"
        sIdeaBy(1) = "Idee von"
        sIdeaBy(2) = "Ausdocht vo"
        sProgramInformation(0) = "Programinformation"
        sProgramInformation(1) = "Programminformation"
        sProgramInformation(2) = "Infos"
        'ERRORS, STILL CONTINUED!================================================================================
        sCouldNotCreateDir(0) = "Could not create directory"
        sCouldNotCreateDir(1) = "Konnte Verzeichnis nicht erstellen"
        sCouldNotCreateDir(2) = "Kunt Ordner ned erstön"
        'SUCCESS STRINGS CONTINUED===============================================================================
        sXfilesCopiedTo(0) = "files copied to "
        sXfilesCopiedTo(1) = "Dateien erfolgreich nach"
        sXfilesCopiedTo(2) = "Heidln noch"
        sSuccessfullyCopied(0) = "successfully"
        sSuccessfullyCopied(1) = "kopiert"
        sSuccessfullyCopied(2) = "umighaut"
        'BACK TO ERRORS!1010101010=======================================================================================
        sNotAllSongsExported(0) = "Could not export all files"
        sNotAllSongsExported(1) = "Konnte nicht alle Dateien exportiern"
        sNotAllSongsExported(2) = "Ois hot ned hinghaut"
        sExportAllFilesFromPlaylist(0) = "Export all files from Playlist"
        sExportAllFilesFromPlaylist(1) = "Exportiere alle Dateien der Playlist"
        sExportAllFilesFromPlaylist(2) = "Hau die Heidln von dera Abspülistn"
        sToAnotherPlace(0) = "to another place"
        sToAnotherPlace(1) = "an einen anderen Platz"
        sToAnotherPlace(2) = "woandas hin"
        sTheSelectedPlaylistIsEmpty(0) = "The selected Playlist is empty"
        sTheSelectedPlaylistIsEmpty(1) = "Die ausgewählte Playlist ist leer"
        sTheSelectedPlaylistIsEmpty(2) = "Do is jo nix drin"
        sPlayerNotFound(0) = "Player not found"
        sPlayerNotFound(1) = "Player nicht gefunden"
        sPlayerNotFound(2) = "Abspüla ned do"
        ' Built by joining sFile with a suffix, so these lines must stay after the sFile
        ' assignments; moved earlier, they would be joined before sFile holds its text.
        sFileNotFound(0) = sFile(0) & " not found"
        sFileNotFound(1) = sFile(1) & " nicht gefunden"
        sFileNotFound(2) = sFile(2) & " ned do"
        'LANGUAGES====================================================================================
        sEnglish(0) = "English"
        sEnglish(1) = "Englisch"
        sEnglish(2) = "Englisch"
        sGerman(0) = "German"
        sGerman(1) = "Deutsch"
        sGerman(2) = "Deitsch"
        sAustrian(0) = "Austrian"
        sAustrian(1) = "Österreichisch"
        sAustrian(2) = "Österreichisch"
        '=======================================================================================================
        sOperationJustForWPL(0) = "Operation only available for WPL files"
        sOperationJustForWPL(1) = "Funktion ist nur für WPL Dateien verfügbar"
        sOperationJustForWPL(2) = "Des geht nua mit WPL Klumpat"
        sChangeRootDirFrom(0) = "Change root directory from"
        sChangeRootDirFrom(1) = "Ändere Laufwerk von"
        sChangeRootDirFrom(2) = "Ända den Dreck vo"
        sTo(0) = "to"
        sTo(1) = "zu"
        sTo(2) = "zu"
        sRelocate(0) = "Relocate"
        sRelocate(1) = "Übersiedeln"
        sRelocate(2) = "Übersiedeln"
        sRelocateTo(0) = "Relocate to"
        sRelocateTo(1) = "Übersiedeln nach"
        sRelocateTo(2) = "Übersiedeln nach"
        sRename(0) = "Rename"
        sRename(1) = "Umbenennen"
        sRename(2) = "Umbenennen"
        '=======================================================================================================
        'UI STRINGS==========================================================================================
        sMeText(0) = "Playlistmanager"
        sMeText(1) = "Playlistverwalter"
        sMeText(2) = "Abspiellistenverwalter"
        sPlayMarked(0) = "play marked"
        sPlayMarked(1) = "markierte abspielen"
        sPlayMarked(2) = "markierte ospün"
        sPlayMarkedPlaylists(0) = "play marked playlists"
        sPlayMarkedPlaylists(1) = "markierte Playlists abspielen"
        sPlayMarkedPlaylists(2) = "markierte Listn abspün"
        sAddMusicFilesFolders(0) = "add music files / folders"
        sAddMusicFilesFolders(1) = "Musikdateien / Ordner hinzufügen"
        sAddMusicFilesFolders(2) = "Mukke einedruckn"
        sMarkSeveralPlaylists(0) = "mark several playlists"
        sMarkSeveralPlaylists(1) = "mehrere Playlists markieren"
        sMarkSeveralPlaylists(2) = "listn zamspön"
        sOpenOutputDirectory(0) = "open output directory"
        sOpenOutputDirectory(1) = "Ausgabeverzeichnis öffnen"
        sOpenOutputDirectory(2) = "Ausgabeordner aufreißn"
        '=======================================================================================================
        'FILE MENU STRINGS==========================================================================================
        sMenuFile(0) = "File"
        sMenuFile(1) = "Datei"
        sMenuFile(2) = "Schmorn"
        sMenuNew(0) = "New"
        sMenuNew(1) = "Neu"
        sMenuNew(2) = "Neich"
        sMenuSave(0) = "Save"
        sMenuSave(1) = "Speichern"
        sMenuSave(2) = "Speichan"
        sMenuSaveAs(0) = "Save as"
        sMenuSaveAs(1) = "Speichern als"
        sMenuSaveAs(2) = "Speichan ois"
        sMenuRemove(0) = "Remove"
        sMenuRemove(1) = "Entfernen"
        sMenuRemove(2) = "zermotschkern"
        'EXTRAS MENU STRINGS========================================================================================
        sMenuExtras(0) = "Extras"
        sMenuExtras(1) = "Extras"
        sMenuExtras(2) = "Extra Zeig"
        sMenuSettings(0) = "Settings"
        sMenuSettings(1) = "Einstellungen"
        sMenuSettings(2) = "Umstöhn"
        sMenuAbout(0) = "About"
        sMenuAbout(1) = "Über"
        sMenuAbout(2) = "Üban mocha"
        sMenuGetUpdate(0) = "Get Update!"
        sMenuGetUpdate(1) = "Aktualisieren!"
        sMenuGetUpdate(2) = "Mochs neich!"
        sMenuDonate(0) = "Donate!"
        sMenuDonate(1) = "Spenden!"
        sMenuDonate(2) = "Koin zoihn!"
        sMenuPlaySingleFile(0) = "Play single file"
        sMenuPlaySingleFile(1) = "Einzelne Datei abspielen"
        sMenuPlaySingleFile(2) = "Spü nur ans o"
        sDoubleClickAction(0) = "doubleclick action"
        sDoubleClickAction(1) = "Aktion bei Doppelklick"
        sDoubleClickAction(2) = "wos soi beim dopplklick passiern"
        sMenuExportSongsTo(0) = "Export songs / videos to.."
        sMenuExportSongsTo(1) = "Exportiere Lieder / Musik nach.."
        sMenuExportSongsTo(2) = "Hau die Mukke nach.."
        sTopMost(0) = "TopMost"
        sTopMost(1) = "Immer in Vordergrund"
        sTopMost(2) = "Rampensau"
        '=======================================================================================================
        'SETTINGS WINDOW STRINGS==========================================================================================
        sNewPlaylist(0) = "New Playlist"
        sNewPlaylist(1) = "Neue Playlist"
        sNewPlaylist(2) = "Neiche Abspülistn"
        sOutputTo(0) = "Output to"
        sOutputTo(1) = "Ausgabeordner"
        sOutputTo(2) = "Do kumts hin"
        sOuterBG(0) = "Outer Background"
        sOuterBG(1) = "Äußerer Hintergrund"
        sOuterBG(2) = "Forb rundumadum"
        sInnerBG(0) = "Inner Background"
        sInnerBG(1) = "Listen Hintergrund"
        sInnerBG(2) = "Hinta da Schrift"
        sInnerFG(0) = "Inner Foreground"
        sInnerFG(1) = "Textfarbe"
        sInnerFG(2) = "Schriftforb"
        sMusicPlayer(0) = "Music Player"
        sMusicPlayer(1) = "Musik Player"
        sMusicPlayer(2) = "Mukkenspüla"
        sVideoPlayer(0) = "Video Player"
        sVideoPlayer(1) = "Video Player"
        sVideoPlayer(2) = "Fümspüla"
        sDefault(0) = "default"
        sDefault(1) = "standard"
        sDefault(2) = "normoi"
        sRestoreSettings(0) = "Restore settings"
        sRestoreSettings(1) = "Einstellungen rücksetzen"
        sRestoreSettings(2) = "Ois zruckstön"
        sLanguage(0) = "Language"
        sLanguage(1) = "Sprache"
        sLanguage(2) = "Sproch"
        sChooseMusicPlayer(0) = "Choose Music Player"
        sChooseMusicPlayer(1) = "Musik Player wählen"
        sChooseMusicPlayer(2) = "Mukknspüla aussuachn"
        sChooseVideoPlayer(0) = "Choose Video Player"
        sChooseVideoPlayer(1) = "Video Player wählen"
        sChooseVideoPlayer(2) = "Fümspüla aussuchan"
        sApplications(0) = "Applications"
        sApplications(1) = "Programme"
        sApplications(2) = "Spüla"
        '=======================================================================================================

        Text = sMeText(language)
        btPlayMarked.Text = sPlayMarked(language)

        rbMusic.Text = sMusic(language)
        rbVideo.Text = sVideos(language)

        ' Tooltips come from the same table, so switching language and calling this routine again
        ' relabels them too.
        ToolTip1.SetToolTip(Button1, sMarkSeveralPlaylists(language))
        ToolTip1.SetToolTip(btAddFolder, sAddMusicFilesFolders(language))
        ToolTip1.SetToolTip(btnOpenFolder, sOpenOutputDirectory(language))
        ToolTip1.SetToolTip(btPlayMarked, sPlayMarkedPlaylists(language))

        FileToolStripMenuItem.Text = sMenuFile(language)
        NewToolStripMenuItem.Text = sMenuNew(language)
        SaveToolStripMenuItem1.Text = sMenuSave(language)
        ' Both save-as items share one caption and differ only in the appended extension, for
        ' example Save as .m3u and Save as .wpl in English.
        SaveAsM3uToolStripMenuItem.Text = sMenuSaveAs(language) & " .m3u"
        SaveToolStripMenuItem.Text = sMenuSaveAs(language) & " .wpl"
        TopMostToolStripMenuItem.Text = sTopMost(language)
        RenameToolStripMenuItem.Text = sRename(language)
        RemoveToolStripMenuItem.Text = sMenuRemove(language)

        ExtrasToolStripMenuItem.Text = sMenuExtras(language)
        SettingsToolStripMenuItem.Text = sMenuSettings(language)
        AboutToolStripMenuItem.Text = sMenuAbout(language)
        GetUpdateToolStripMenuItem.Text = sMenuGetUpdate(language)
        DonateToolStripMenuItem.Text = sDonate(language)

        ' This menu item gets both a caption and a tooltip that describes it as the double-click
        ' action.
        PlaySingleSongToolStripMenuItem.Text = sMenuPlaySingleFile(language)
        PlaySingleSongToolStripMenuItem.ToolTipText = sDoubleClickAction(language)

        ExportSongsToToolStripMenuItem.Text = sMenuExportSongsTo(language)
        RelocateToolStripMenuItem.Text = sRelocate(language)
    End Sub
    ''' <summary>
    ''' Appends one path. The list box shows only the file name, prefixed with "!  " when
    ''' File.Exists is false, and the full path goes into CurrentPlaylist, so list rows and array
    ''' slots advance together.
    ''' </summary>
    Sub AddSong(ByVal src As String)
        If File.Exists(src) = True Then
            lbCurrentPlaylist.Items.Add(Path.GetFileName(src))
        Else
            lbCurrentPlaylist.Items.Add("!  " & Path.GetFileName(src))
        End If
        ' The last slot is always the spare one. Writing there and then calling ReDim Preserve
        ' with upper bound Count adds a fresh empty slot; for example, a one-slot array receives
        ' the path at index 0 and grows to two slots.
        CurrentPlaylist(CurrentPlaylist.Count - 1) = src
        ReDim Preserve CurrentPlaylist(CurrentPlaylist.Count)
    End Sub
    ''' <summary>
    ''' Uses the same spare-slot growth as AddSong, but only for MarkedPlaylist, and nothing is
    ''' shown in the list box.
    ''' </summary>
    Sub AddSongMarked(ByVal src As String)
        MarkedPlaylist(MarkedPlaylist.Count - 1) = src
        ReDim Preserve MarkedPlaylist(MarkedPlaylist.Count)
    End Sub
    ''' <summary>
    ''' Rebuilds the saved-playlist list from the files in playlistPath, mirrors it into
    ''' myplaylists, and tries to keep the playlist named in txCurrentPlaylist selected.
    ''' </summary>
    Sub ReloadMyPlaylists()
        Dim i As Integer
        ' Captured before clearing, because clearing the list box drops its selection.
        Dim sel As String = txCurrentPlaylist.Text
        lbMyPlaylists.Items.Clear()
        ' Resets myplaylists to one spare slot so the copy loop below can use the write-then-grow
        ' pattern.
        ReDim myplaylists(0)
        Try
            ' Each pass reads the folder listing again, and i walks through it until it reaches
            ' the file count.
            Do Until FileIO.FileSystem.GetFiles(playlistPath).Count <= i
                ' The extension is compared in lower case, so .WPL and .M3U also qualify; files
                ' with any other extension are skipped.
                If Path.GetExtension(FileIO.FileSystem.GetFiles(playlistPath).Item(i)).ToLower = ".wpl" Or Path.GetExtension(FileIO.FileSystem.GetFiles(playlistPath).Item(i)).ToLower = ".m3u" Then
                    ' A file is listed only when CheckPlaylist returns a value above -1 for its
                    ' bare name.
                    If CheckPlaylist(Path.GetFileName(FileIO.FileSystem.GetFiles(playlistPath).Item(i))) > -1 Then
                        lbMyPlaylists.Items.Add(Path.GetFileName(FileIO.FileSystem.GetFiles(playlistPath).Item(i)))
                    End If
                End If
                i = i + 1
            Loop
        Catch ex As Exception
        End Try
        ' The empty Catch above means a failure during the scan ends it quietly, and the list
        ' keeps whatever was added before the failure.
        i = 0
        Do Until lbMyPlaylists.Items.Count <= i
            ' Copies each listed name into myplaylists in list order, so the array ends one slot
            ' longer than the list; for example, three playlists give four slots, the last one
            ' empty.
            myplaylists(myplaylists.Count - 1) = lbMyPlaylists.Items.Item(i)
            ReDim Preserve myplaylists(myplaylists.Count)
            i = i + 1
        Loop
        ' Both filter boxes are emptied, so the rebuilt list is shown in full.
        txFilter.Text = ""
        txFilter2.Text = ""
        ' The first entry is selected as a fallback before the earlier selection is restored by
        ' name.
        If lbMyPlaylists.Items.Count > 0 Then lbMyPlaylists.SelectedItem = lbMyPlaylists.Items.Item(0)
        Try
            ' Any exception raised while restoring the earlier name is ignored, leaving the
            ' selection made above in place.
            lbMyPlaylists.SelectedItem = sel
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick several media files, adds the new ones to the current playlist, and saves
    ''' the playlist when anything was added.
    ''' </summary>
    Sub btAddFolder_Click(sender As System.Object, e As System.EventArgs) Handles btAddFolder.Click

        ' The dialog opens in the folder remembered from the previous pick, when there is one.
        If lastdir > "" Then OpenFileDialog2.InitialDirectory = lastdir

        OpenFileDialog2.Title = sChooseFiles(language)
        OpenFileDialog2.FileName = ""
        OpenFileDialog2.Multiselect = True

        ' The filter follows the Music/Video radio button and lists the same extensions that
        ' AddSongs accepts for that mode.
        If rbMusic.Checked Then
            OpenFileDialog2.Filter = sMusic(language) & "|*.mp3; *.wav; *.wma; *.m4a; *.flac"
        Else
            OpenFileDialog2.Filter = sVideos(language) & "|*.mkv; *.avi; *.mp4; *.mpeg; *.mpg; *.m4v; *.wmv; *.mov; *.flv"
        End If
        OpenFileDialog2.RestoreDirectory = True
        ' The dialog's return value is not read; the FileNames test below decides whether anything
        ' was picked.
        OpenFileDialog2.ShowDialog()

        If OpenFileDialog2.FileNames.Length > 0 And OpenFileDialog2.FileNames(0) > "" Then
            ' Only the first picked file's folder is remembered for the next time the dialog
            ' opens.
            lastdir = Path.GetDirectoryName(OpenFileDialog2.FileNames(0))
            ' A save happens only when AddSongs reports at least one new entry. The current
            ' playlist's extension chooses the writer, and a name ending in neither .wpl nor .m3u
            ' is not saved.
            If AddSongs(OpenFileDialog2.FileNames) Then 'autosave if anythiong changed
                If Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
                    Savefile()
                ElseIf Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
                    SavefileM3U()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks the given paths, adding each one whose extension fits the active mode and that
    ''' DoesSongAlreadyExist does not report. The return value tells the caller whether an autosave
    ''' is needed.
    ''' </summary>
    Function AddSongs(ByVal files As Array)
        Dim i As Integer
        Dim added As Integer = 0
        Do Until files.Length <= i
            ' VB evaluates And before Or, so this reads as (music mode and audio extension) or
            ' (video mode and video extension). The extension is lower-cased first, so .MP3
            ' matches; a .mp4 in music mode is skipped.
            If rbMusic.Checked = True And (Path.GetExtension(files(i)).ToLower = ".mp3" Or Path.GetExtension(files(i)).ToLower = ".wav" Or Path.GetExtension(files(i)).ToLower = ".wma" Or Path.GetExtension(files(i)).ToLower = ".m4a" Or Path.GetExtension(files(i)).ToLower = ".flac") Or rbVideo.Checked = True And (Path.GetExtension(files(i)).ToLower = ".mkv" Or Path.GetExtension(files(i)).ToLower = ".avi" Or Path.GetExtension(files(i)).ToLower = ".mp4" Or Path.GetExtension(files(i)).ToLower = ".mpeg" Or Path.GetExtension(files(i)).ToLower = ".mpg" Or Path.GetExtension(files(i)).ToLower = ".m4v" Or Path.GetExtension(files(i)).ToLower = ".wmv" Or Path.GetExtension(files(i)).ToLower = ".mov" Or Path.GetExtension(files(i)).ToLower = ".flv") Then
                If Not DoesSongAlreadyExist(files(i)) Then
                    ' Unlike AddSong, no "!  " marker is added here; the list row and the
                    ' CurrentPlaylist slot are appended together using the spare-slot pattern.
                    lbCurrentPlaylist.Items.Add(Path.GetFileName(files(i)))
                    CurrentPlaylist(CurrentPlaylist.Count - 1) = files(i)
                    ReDim Preserve CurrentPlaylist(CurrentPlaylist.Count)
                    added += 1
                End If
            End If
            i += 1
        Loop
        ' For example, four picked files of which only one is new give added = 1 and a result of
        ' True, which triggers the autosave in btAddFolder_Click.
        If added > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Shows a message box with an OK button and an icon chosen by the sType keyword.
    ''' </summary>
    Private Sub showMessage(ByVal sText As String, ByVal sTitle As String, ByVal sType As String)
        ' TopMost is turned off while the box is open. Afterwards it is set from the TopMost menu
        ' item's check state, not from the value it had before.
        TopMost = False
        ' sType must match the exact lowercase words warning, error or info; any other value shows
        ' the box with no icon.
        Select Case sType
            Case "warning"
                MessageBox.Show(sText, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case "error"
                MessageBox.Show(sText, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case "info"
                MessageBox.Show(sText, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Else
                MessageBox.Show(sText, sTitle, MessageBoxButtons.OK, MessageBoxIcon.None)
        End Select
        TopMost = TopMostToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Loads an .m3u playlist by name from playlistPath into the list box and CurrentPlaylist,
    ''' treating each line as one path.
    ''' </summary>
    Private Sub M3UReader(ByVal ipCurrentPlaylist As String)
        Dim i As Integer = 0
        Dim sSongname As String
        ' Resets CurrentPlaylist to a single spare slot and empties the list, so AddSong starts
        ' aligned at index 0.
        CurrentPlaylist = New String(0) {}
        lbCurrentPlaylist.Items.Clear()
        txFilter.Text = ""
        ' If the file is missing, the saved-playlist list is reloaded from disk, so the stale name
        ' disappears, and a warning naming the file is shown.
        If Not FileIO.FileSystem.FileExists(Path.Combine(playlistPath, ipCurrentPlaylist)) Then
            ReloadMyPlaylists()
            showMessage(sFile(language) & " " & ipCurrentPlaylist & " " & sDoesNotExist(language) & "!", sError(language), "warning")
            Exit Sub
        Else
            Try
                ' Lines are read in file order, so the first line becomes entry 0; each goes
                ' through AddSong, which marks paths that are not on disk.
                For Each sSongname In File.ReadAllLines(Path.Combine(playlistPath, ipCurrentPlaylist))
                    AddSong(sSongname)
                Next sSongname
            Catch ex As Exception
                ' On a read error, the entries added before the failure stay in the list, and the
                ' exception's message is appended to the warning.
                showMessage(sCouldNotLoadFile(language) & ": " & ex.Message, sError(language), "warning")
            End Try
        End If
    End Sub

End Class
