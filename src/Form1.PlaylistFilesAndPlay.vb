' Loads, saves and plays playlists for the form. The open playlist is kept in the CurrentPlaylist
' array, and its file names are shown in lbCurrentPlaylist. Playlists live under playlistPath in
' one of two formats: SMIL-style .wpl XML, where media paths come from "src" attributes, or .m3u
' text with one path per line. The readers pass each path to AddSong or AddSongMarked, and the
' writers drop entries marked "$empty". Form1_Load must run first, because it sets playlistPath,
' the marked and video folders, and the settings from the INI file. Deleting or choosing a song
' edits CurrentPlaylist, saves it by the extension in txCurrentPlaylist, reloads it and hands the
' playlist file to a player through start.
Imports System.IO
Imports System.Text
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends every line of a .m3u playlist to the current list through AddSongMarked without
    ''' clearing CurrentPlaylist first. Blank lines are passed on too, because ReadAllLines returns
    ''' them.
    ''' </summary>
    Private Sub M3UReadMarked(ByVal ipCurrentPlaylist As String)
        Dim line As String

        ' If the filter held text, emptying it fires txFilter_TextChanged, which rebuilds
        ' lbCurrentPlaylist from all of CurrentPlaylist before the new songs are added.
        txFilter.Text = ""
        ' The first character of the name is dropped. Mid with the full length as its count simply
        ' takes the rest, so "*party.m3u" opens "party.m3u".
        ipCurrentPlaylist = Mid(ipCurrentPlaylist, 2, ipCurrentPlaylist.Length)

        ' A missing file only produces a warning, and the current list stays as it was.
        If Not FileIO.FileSystem.FileExists(Path.Combine(playlistPath, ipCurrentPlaylist)) Then
            Me.showMessage(sFile(language) + " " + ipCurrentPlaylist + " " + sDoesNotExist(language) + "!", sError(language), "warning")
            Exit Sub
        End If


        Try
            ' ReadAllLines reads the whole file first, so an unreadable file fails before any line
            ' is added, and the Catch reports it.
            For Each line In File.ReadAllLines(Path.Combine(playlistPath, ipCurrentPlaylist))
                AddSongMarked(line)
            Next line


        Catch ex As Exception
            Me.showMessage(sCouldNotLoadFile(language) + ": " & ex.Message, sError(language), "warning")
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the current playlist with the contents of a .wpl file. The array is reset to a
    ''' single slot and the list box is emptied. Then every "src" attribute found on any element,
    ''' whatever the element's name, goes to AddSong in document order. For example, &lt;media
    ''' src="C:\a.mp3"/&gt; adds "C:\a.mp3".
    ''' </summary>
    Private Sub XMLReader(ByVal ipCurrentPlaylist As String)
        Dim r As XmlReader

        ReDim CurrentPlaylist(0)
        lbCurrentPlaylist.Items.Clear()
        txFilter.Text = ""

        If Not FileIO.FileSystem.FileExists(Path.Combine(playlistPath, ipCurrentPlaylist)) Then
            ReloadMyPlaylists()
            Me.showMessage(sFile(language) + " " + ipCurrentPlaylist + " " + sDoesNotExist(language) + "!", sError(language), "warning")
            Exit Sub
        End If

        Try
            r = New XmlTextReader(Path.Combine(playlistPath, ipCurrentPlaylist))
            ' With no resolver, the reader does not fetch DTDs or external entities named in the
            ' playlist file.
            CType(r, XmlTextReader).XmlResolver = Nothing
            With r
                While .Read
                    Select Case .NodeType
                        Case XmlNodeType.Element
                            If .AttributeCount > 0 Then
                                ' MoveToNextAttribute visits each attribute of the element in turn
                                ' and returns False after the last one, which ends the inner loop.
                                ' The next Read then moves on to the following node.
                                While .MoveToNextAttribute()
                                    If .Name = "src" Then
                                        AddSong(.Value)
                                    End If
                                End While
                            End If
                        Case XmlNodeType.Attribute
                        Case XmlNodeType.Text
                    End Select
                End While
                .Close()
            End With
        Catch ex As Exception
            ' r is Nothing when the constructor itself failed. Songs added before a parse error
            ' stay in the list.
            If r IsNot Nothing Then r.Close()
            Me.showMessage(sCouldNotLoadFile(language) + ": " & ex.Message, sError(language), "warning")
        End Try
    End Sub
    ''' <summary>
    ''' Walks the file the same way as XMLReader, but adds to the existing list through
    ''' AddSongMarked. It resets neither CurrentPlaylist, the list box nor the filter. As in
    ''' M3UReadMarked, the leading marker character is stripped from the name first.
    ''' </summary>
    Private Sub XMLReadMarked(ByVal ipCurrentPlaylist As String)
        Dim r As XmlReader

        ipCurrentPlaylist = Mid(ipCurrentPlaylist, 2, ipCurrentPlaylist.Length)

        If Not FileIO.FileSystem.FileExists(Path.Combine(playlistPath, ipCurrentPlaylist)) Then
            Me.showMessage(sFile(language) + " " + ipCurrentPlaylist + " " + sDoesNotExist(language) + "!", sError(language), "warning")
            Exit Sub
        End If

        Try
            r = New XmlTextReader(Path.Combine(playlistPath, ipCurrentPlaylist))
            CType(r, XmlTextReader).XmlResolver = Nothing
            With r
                While .Read
                    Select Case .NodeType
                        Case XmlNodeType.Element
                            If .AttributeCount > 0 Then
                                While .MoveToNextAttribute()
                                    If .Name = "src" Then
                                        AddSongMarked(.Value)
                                    End If
                                End While
                            End If
                        Case XmlNodeType.Attribute
                        Case XmlNodeType.Text
                    End Select
                End While
                .Close()
            End With
        Catch ex As Exception
            If r IsNot Nothing Then r.Close()
            Me.showMessage(sCouldNotLoadFile(language) + ": " & ex.Message, "Error!", "warning")
        End Try
    End Sub
    ''' <summary>
    ''' Compares the full path exactly and case-sensitively against each stored entry, so "C:\A.mp3"
    ''' and "c:\a.mp3" count as different. The last array slot is never compared, matching every
    ''' other loop over CurrentPlaylist here.
    ''' </summary>
    Function DoesSongAlreadyExist(ByVal searchstring As String)
        Dim i As Integer

        While i < (CurrentPlaylist.Count - 1)
            If searchstring = CurrentPlaylist(i) Then
                Return True
            End If
            i = i + 1
        End While

        Return False
    End Function
    ''' <summary>
    ''' Writes the array as a .wpl document at the given path, and the same path becomes the title.
    ''' The layout is smil, then head with title, then body/seq with one media element per song.
    ''' </summary>
    Private Sub XMLWriter(ByVal ipCurrentPlaylist As String, ByVal Playlist() As String)
        Dim i As Integer
        Dim utf8 As System.Text.UTF8Encoding
        Dim writer As XmlTextWriter

        Try
            utf8 = New System.Text.UTF8Encoding()
            ' Creates or overwrites the file. WriteStartDocument declares utf-8 in the XML header.
            writer = New XmlTextWriter(ipCurrentPlaylist, utf8)
            Using writer
                With writer
                    .Formatting = Formatting.Indented
                    .Indentation = 4
                    .WriteStartDocument()
                    .WriteStartElement("smil")
                    .WriteStartElement("head")
                    .WriteElementString("title", ipCurrentPlaylist)
                    .WriteEndElement()      ' </head>
                    .WriteStartElement("body")
                    .WriteStartElement("seq")
                    ' The index runs from 0 to Count-2, so the final array slot is never written,
                    ' and "$empty" or blank entries are skipped. Example:
                    ' {"a.mp3","$empty","b.mp3",""} has Count 4, so i runs 0 to 2 and only a.mp3
                    ' and b.mp3 get media elements.
                    While i < (Playlist.Count - 1)
                        If Playlist(i) <> "$empty" And Playlist(i) <> "" Then
                            .WriteStartElement("media")
                            .WriteAttributeString("src", Playlist(i))
                            .WriteEndElement()      ' </media>
                        End If
                        i = i + 1
                    End While
                    .WriteEndElement()      ' </seq>
                    .WriteEndElement()      ' </body>
                    .WriteEndElement()      ' </smil>
                    .Close()
                End With
            End Using
        Catch ex As Exception
            ' A failure while creating or writing, such as a locked file or a bad path, only shows
            ' a message.
            Me.showMessage(sCouldNotCreatePlaylist(language) + ": " & ex.Message, sError(language), "warning")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the same entries as XMLWriter, one path per line with no header, and overwrites any
    ''' existing file. The index range and the filtering of "$empty" and blanks are the same as in
    ''' XMLWriter.
    ''' </summary>
    Private Sub M3UWriter(ByVal ipCurrentPlaylist As String, ByVal Playlist() As String)
        Dim i As Integer
        Dim writer As System.IO.StreamWriter

        Try
            writer = New System.IO.StreamWriter(ipCurrentPlaylist)
            Using writer

                While i < (Playlist.Count - 1)
                    If Playlist(i) <> "$empty" And Playlist(i) <> "" Then
                        writer.WriteLine(Playlist(i))
                    End If
                    i = i + 1
                End While

                writer.Close()
            End Using
        Catch ex As Exception
            Me.showMessage(sCouldNotCreatePlaylist(language) + ": " & ex.Message, sError(language), "warning")

        End Try
    End Sub
    Private Sub XMLWriteMarked(ByVal ipCurrentPlaylist As String)

    End Sub
    ''' <summary>
    ''' Counts the songs in a playlist under playlistPath without loading it. A .wpl returns its
    ''' number of "src" attributes and a .m3u its number of lines, blank ones included. The result
    ''' is -1 when the file is missing, cannot be read or has any other extension.
    ''' </summary>
    Function CheckPlaylist(ByVal ipCurrentPlaylist As String)
        Dim j As Integer = 0
        Dim r As XmlReader

        If Not FileIO.FileSystem.FileExists(Path.Combine(playlistPath, ipCurrentPlaylist)) Then
            Return -1
        End If

        ' The extension test is case-sensitive, so "mix.WPL" or "mix.M3U" falls through to -1. A
        ' src attribute on any element counts, not only on media elements.
        If Path.GetExtension(ipCurrentPlaylist) = ".wpl" Then
            Try
                r = New XmlTextReader(Path.Combine(playlistPath, ipCurrentPlaylist))
                CType(r, XmlTextReader).XmlResolver = Nothing
                With r
                    While .Read
                        Select Case .NodeType
                            Case XmlNodeType.Element
                                If .AttributeCount > 0 Then
                                    While .MoveToNextAttribute()
                                        If .Name = "src" Then
                                            j = j + 1
                                        End If

                                    End While
                                End If
                            Case XmlNodeType.Attribute
                            Case XmlNodeType.Text
                        End Select
                    End While
                    .Close()
                End With
                Return j
            Catch ex As Exception
                If r IsNot Nothing Then r.Close()
                Return -1
            End Try

        Else
            If Path.GetExtension(ipCurrentPlaylist) = ".m3u" Then
                Try
                    Dim line As String
                    ' Example: a file with the lines "a.mp3", "" and "b.mp3" returns 3.
                    For Each line In File.ReadAllLines(Path.Combine(playlistPath, ipCurrentPlaylist))
                        j = j + 1
                    Next
                    Return j

                Catch ex2 As Exception
                    Return -1
                End Try
            Else
                Return -1
            End If

        End If
    End Function
    ''' <summary>
    ''' At startup this reads the settings, picks the playlist folder and makes sure that folder and
    ''' its "videos" and "marked" subfolders exist. Then it fills the language strings. The wait
    ''' cursor set here is not reset in this method.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim root As String = Path.GetPathRoot(Path.GetTempPath())

        ' GetTempPath ends with a separator, which Mid cuts off before the INI name is joined.
        ' Example: "C:\Temp\" becomes "C:\Temp", giving "C:\Temp\playlistmanager.ini".
        iniHelper.iniFileName = Path.Combine(Mid(Path.GetTempPath, 1, Path.GetTempPath.Length - 1), "playlistmanager.ini")
        sINIFILE = iniHelper.iniFileName

        Cursor = Cursors.WaitCursor

        ' Without the INI file, every setting keeps its default.
        If File.Exists(sINIFILE) = True Then
            loadINI()
        End If
        'default filetype (unless changed in ini)
        If Filetype <> ".wpl" And Filetype <> ".m3u" Then
            ' Any value other than exactly ".wpl" or ".m3u", including an empty one, falls back to
            ' ".m3u".
            Filetype = ".m3u"
        End If

        ' The saved output folder is used only if it still exists. Otherwise the "playlists"
        ' folder under the user profile becomes both the playlist folder and MusicPath.
        If Directory.Exists(MusicPath) Then
            playlistPath = MusicPath
        Else
            playlistPath = System.IO.Path.Combine(System.Environment.GetEnvironmentVariable("UserProfile"), "playlists")
            MusicPath = playlistPath
        End If

        ' The video and marked folders always sit inside playlistPath, whichever folder was chosen
        ' above.
        VideoPath = Path.Combine(playlistPath, "videos\")
        markedpath = Path.Combine(playlistPath, "marked\")

        ' The cancel-copy button takes the exact position and size of btClearFilter, so both share
        ' one spot on the form.
        btCancleCopy.SetBounds(btClearFilter.Location.X, btClearFilter.Location.Y, btClearFilter.Width, btClearFilter.Height)

        ' If any one of the three folders is missing, all three are created. MusicPath equals
        ' playlistPath after the branch above, and creating a folder that already exists raises no
        ' error.
        If Not FileIO.FileSystem.DirectoryExists(playlistPath) Or Not FileIO.FileSystem.DirectoryExists(markedpath) Or Not FileIO.FileSystem.DirectoryExists(VideoPath) Then
            Try
                FileIO.FileSystem.CreateDirectory(MusicPath)
                FileIO.FileSystem.CreateDirectory(VideoPath)
                FileIO.FileSystem.CreateDirectory(markedpath)
                ' Only the marked folder gets the Hidden attribute.
                File.SetAttributes(markedpath, FileAttributes.Hidden)
            Catch ex As Exception
                showMessage(sCouldNotCreateWorkingDir(language) + ": " + playlistPath + " !", sError(language), "warning")
                ' Without a working folder the form closes, and FillStringTable is never reached.
                Me.Close()
                Exit Sub
            End Try
        End If
        FillStringTable()
    End Sub
    ''' <summary>
    ''' Reads each setting from the INI file into the form, reusing one 255-character StringBuilder
    ''' for every key. A missing key yields the empty default, so the length check keeps the current
    ''' value. All parsing sits in one Try with an empty Catch. A malformed value, such as "yes" for
    ''' a Boolean, therefore silently skips that key and every key read after it.
    ''' </summary>
    Sub loadINI()
        Dim returnCode As Int32
        Dim PathName As New StringBuilder(255)

        Try
            ' The return code is not consulted; only the buffer length decides whether a value was
            ' found.
            returnCode = INIhelper.GetPrivateProfileString("locations", "outputPath", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                MusicPath = PathName.ToString
            End If

            returnCode = INIhelper.GetPrivateProfileString("other", "playsingle", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                PlaySingleSongToolStripMenuItem.Checked = Boolean.Parse(PathName.ToString)
            End If

            returnCode = INIhelper.GetPrivateProfileString("other", "topmost", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                TopMostToolStripMenuItem.Checked = Boolean.Parse(PathName.ToString)
            End If

            returnCode = INIhelper.GetPrivateProfileString("other", "filetype", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                Me.Filetype = PathName.ToString
            End If

            returnCode = INIhelper.GetPrivateProfileString("layout", "ColorOuterBG", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                ' Colours are stored as one ARGB integer. For example, -16777216 is opaque black.
                BackColor = Color.FromArgb(Integer.Parse(PathName.ToString))
            End If

            returnCode = INIhelper.GetPrivateProfileString("layout", "ColorInnerBG", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                lbCurrentPlaylist.BackColor = Color.FromArgb(Integer.Parse(PathName.ToString))
                lbMyPlaylists.BackColor = lbCurrentPlaylist.BackColor
            End If

            returnCode = INIhelper.GetPrivateProfileString("layout", "ColorInnerFG", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                lbMyPlaylists.ForeColor = Color.FromArgb(Integer.Parse(PathName.ToString))
            End If
            ' These copies run even when ColorInnerFG is absent, so the other controls take
            ' lbMyPlaylists' current foreground colour. The filter and cancel buttons also follow
            ' the outer background colour.
            lbCurrentPlaylist.ForeColor = lbMyPlaylists.ForeColor
            rbMusic.ForeColor = lbMyPlaylists.ForeColor
            rbVideo.ForeColor = lbMyPlaylists.ForeColor
            btClearFilter.ForeColor = lbMyPlaylists.ForeColor
            btClearFilter2.ForeColor = lbMyPlaylists.ForeColor

            btClearFilter.BackColor = Me.BackColor
            btClearFilter2.BackColor = Me.BackColor
            btCancleCopy.BackColor = btClearFilter.BackColor
            btCancleCopy.ForeColor = btClearFilter.ForeColor

            returnCode = INIhelper.GetPrivateProfileString("language", "languagecode", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                ' A nonzero value below 3 becomes the language index, and 0 or anything from 3 up
                ' gives 0. Example: "2" selects index 2, while "5" falls back to 0.
                If (Integer.Parse(PathName.ToString) <> 0) = True And Integer.Parse(PathName.ToString) < 3 Then
                    language = Integer.Parse(PathName.ToString)
                Else
                    language = 0
                End If

            End If

            ' Size and splitter values are applied directly. A splitter distance the control
            ' rejects throws, which also skips the player settings that follow.
            returnCode = INIhelper.GetPrivateProfileString("layout", "height", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                Me.Height = Integer.Parse(PathName.ToString)
            End If

            returnCode = INIhelper.GetPrivateProfileString("layout", "width", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                Me.Width = Integer.Parse(PathName.ToString)
            End If

            returnCode = INIhelper.GetPrivateProfileString("layout", "SplitterDistance", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                SplitContainer1.SplitterDistance = Integer.Parse(PathName.ToString)
            End If

            'Player-Informationen
            ' defaultMusicPlayer, defaultVideoPlayer, musicPlayer, videoPlayer
            returnCode = INIhelper.GetPrivateProfileString("player", "defaultMusicPlayer", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            ' True opens files through the shell's association for their type. False makes start
            ' use the executable stored in musicPlayer or videoPlayer.
            If PathName.Length > 0 Then
                MusicDefaultPlayer = Boolean.Parse(PathName.ToString)
            End If

            returnCode = INIhelper.GetPrivateProfileString("player", "defaultVideoPlayer", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                VideoDefaultPlayer = Boolean.Parse(PathName.ToString)
            End If

            returnCode = INIhelper.GetPrivateProfileString("player", "musicPlayer", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                MusicPlayer = PathName.ToString
            End If

            returnCode = INIhelper.GetPrivateProfileString("player", "videoPlayer", "", PathName, PathName.Capacity, iniHelper.iniFileName)
            If PathName.Length > 0 Then
                VideoPlayer = PathName.ToString
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking, like Enter, opens the selected playlist in a player.
    ''' </summary>
    Private Sub lbMyPlaylists_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbMyPlaylists.MouseDoubleClick
        startplaylist()
    End Sub
    Private Sub btReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReloadMyPlaylists()
    End Sub
    ''' <summary>
    ''' Rebuilds lbCurrentPlaylist with the file names whose normalised form contains the normalised
    ''' filter. Both sides are lowercased and stripped of spaces, "_", "-", ".", "&amp;" and "+". So
    ''' the filter "ac dc" matches "AC-DC_Thunder.mp3", which becomes "acdcthundermp3". An empty
    ''' filter matches every non-empty name, because InStr finds an empty string at position 1.
    ''' </summary>
    Private Sub txFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txFilter.TextChanged
        Dim i As Integer
        Dim Filename As String
        Dim Filter As String

        lbCurrentPlaylist.Items.Clear()
        ' As elsewhere, the last slot of CurrentPlaylist is skipped, and "$empty" entries are
        ' never shown.
        While i < (CurrentPlaylist.Count - 1)

            If CurrentPlaylist(i) <> "$empty" Then
                Filename = System.IO.Path.GetFileName(CurrentPlaylist(i)).ToLower
                Filter = txFilter.Text.ToLower

                Filename = Replace(Filename, " ", "")
                Filter = Replace(Filter, " ", "")
                Filename = Replace(Filename, "_", "")
                Filter = Replace(Filter, "_", "")
                Filename = Replace(Filename, "-", "")
                Filter = Replace(Filter, "-", "")
                Filename = Replace(Filename, ".", "")
                Filter = Replace(Filter, ".", "")
                Filename = Replace(Filename, "&", "")
                Filter = Replace(Filter, "&", "")
                Filename = Replace(Filename, "+", "")
                Filter = Replace(Filter, "+", "")
                ' InStr returns the 1-based position of the match, or 0, which converts to False.
                If InStr(Filename, Filter) Then
                    ' Only the file name is listed, so other handlers map items back to entries by
                    ' name. Two songs with the same name in different folders look identical here.
                    lbCurrentPlaylist.Items.Add(System.IO.Path.GetFileName(CurrentPlaylist(i)))
                End If
            End If
            i = i + 1
        End While

        ' This string comparison is True whenever the filter holds any text, which shows the clear
        ' button.
        btClearFilter.Visible = txFilter.Text > ""

    End Sub
    ''' <summary>
    ''' Delete or Escape removes the selected playlist and Enter plays it. The Ctrl key only sets
    ''' ctrlpressed.
    ''' </summary>
    Private Sub lbMyPlaylists_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbMyPlaylists.KeyDown
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            removePlaylist()
        End If
        If e.KeyCode = Keys.Enter Then
            startplaylist()
        End If
        If e.KeyCode = Keys.ControlKey Then
            ctrlpressed = True
        End If
    End Sub
    ''' <summary>
    ''' Opens a file with the player for the selected media type: music settings when rbMusic is
    ''' checked, video settings otherwise. In default-player mode the shell opens the file by its
    ''' type. Otherwise the configured executable is started with the file as its only argument. A
    ''' missing file or player only shows a message.
    ''' </summary>
    Public Sub start(ByVal filePath As String)
        If Not IO.File.Exists(filePath) Then
            showMessage(sFileNotFound(language) + "!", sError(language), "warning")
            Exit Sub
        End If

        Try

            If rbMusic.Checked Then
                'Musik öffnen
                If MusicDefaultPlayer Then
                    System.Diagnostics.Process.Start("""" & filePath & """")
                Else
                    If Not IO.File.Exists(MusicPlayer) Then
                        showMessage(sPlayerNotFound(language) + ": " + MusicPlayer, sError(language), "warning")
                        Exit Sub
                    End If

                    ' Both paths are wrapped in double quotes so that paths containing spaces stay
                    ' whole. For example, the player receives "C:\My Music\mix.m3u" as one
                    ' argument.
                    Dim psi As New System.Diagnostics.ProcessStartInfo("""" & MusicPlayer & """", """" & filePath & """")

                    System.Diagnostics.Process.Start(psi)
                End If
            Else
                'Video öffnen
                If VideoDefaultPlayer Then
                    System.Diagnostics.Process.Start("""" & filePath & """")
                Else
                    If Not IO.File.Exists(VideoPlayer) Then
                        showMessage(sPlayerNotFound(language) + ": " + VideoPlayer, sError(language), "warning")
                        Exit Sub
                    End If
                    Dim psi As New System.Diagnostics.ProcessStartInfo("""" & VideoPlayer & """", """" & filePath & """")
                    System.Diagnostics.Process.Start(psi)
                End If
            End If
        Catch ex As Exception
            showMessage(ex.Message, sError(language), "error")
        End Try

    End Sub
    ''' <summary>
    ''' Plays the first selected playlist file itself rather than loading its songs. A leading "*"
    ''' on the entry is cut off before the name is joined to playlistPath, so "*rock.wpl" starts
    ''' rock.wpl in that folder.
    ''' </summary>
    Sub startplaylist()
        If lbMyPlaylists.SelectedItems.Count > 0 Then
            Try
                If lbMyPlaylists.SelectedItems(0) > "" Then
                    If Mid(lbMyPlaylists.SelectedItems(0), 1, 1) = "*" Then
                        start(Path.Combine(playlistPath, Mid(lbMyPlaylists.SelectedItems(0), 2, lbMyPlaylists.SelectedItems(0).ToString.Length())))
                    Else
                        start(Path.Combine(playlistPath, lbMyPlaylists.SelectedItems(0)))
                    End If
                End If
            Catch ex As Exception
                showMessage(sCouldNotLoadFile(language) + ": " & ex.Message, sError(language), "warning")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Delete or Escape sets every CurrentPlaylist entry with the selected file name to "$empty",
    ''' so same-named songs in other folders go too. The item then leaves the list box, and the
    ''' playlist is saved according to its extension. Enter plays from the selected song through
    ''' selectsong.
    ''' </summary>
    Private Sub lbCurrentPlaylist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbCurrentPlaylist.KeyDown
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            Dim i As Integer

            'keine Datei ausgewählt
            If lbCurrentPlaylist.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            While i < (CurrentPlaylist.Count - 1)
                If System.IO.Path.GetFileName(CurrentPlaylist(i)) = lbCurrentPlaylist.SelectedItems(0) Then
                    ' "$empty" keeps the array length and indexes unchanged, and both the writers
                    ' and the filter skip it.
                    CurrentPlaylist(i) = "$empty"
                End If
                i = i + 1
            End While

            lbCurrentPlaylist.Items.Remove(lbCurrentPlaylist.SelectedItems(0))
            ' A playlist with any other extension is changed only in memory.
            If System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
                Savefile()
            Else
                If System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
                    SavefileM3U()
                End If
            End If

        End If
        If e.KeyCode = Keys.Enter Then
            selectsong()
        End If
    End Sub
    ''' <summary>
    ''' When single-song mode is checked, only the chosen song is played. Otherwise selectsong
    ''' reorders and plays the whole playlist.
    ''' </summary>
    Private Sub lbCurrentPlaylist_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbCurrentPlaylist.MouseDoubleClick
        Dim i As Integer = 0

        If lbCurrentPlaylist.SelectedIndex = -1 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        If PlaySingleSongToolStripMenuItem.Checked = True Then
            While i < (CurrentPlaylist.Count - 1)
                ' "!" characters and leading spaces are removed from the list text before
                ' comparing, so decorated entries still match the stored file name. The first
                ' match is played.
                If System.IO.Path.GetFileName(CurrentPlaylist(i)) = lbCurrentPlaylist.SelectedItems(0).ToString.Replace("!", "").TrimStart Then
                    start(CurrentPlaylist(i))
                    Exit While
                End If
                i = i + 1
            End While
        Else
            selectsong()
        End If
        ' The UI thread sleeps 1.5 seconds with the wait cursor showing, and the form does not
        ' respond during that time.
        System.Threading.Thread.Sleep(1500)
        Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Moves the selected song to the front, saves and reloads the playlist, then opens the
    ''' playlist file so playback starts with that song. autosafe is True for the whole run and is
    ''' reset at the end, also after a caught error.
    ''' </summary>
    Sub selectsong()
        autosafe = True
        Dim helpstring As String
        Dim existing() As String = getDrives()
        Dim i, j As Integer
        Dim AnswerYesNo As MsgBoxResult

        Dim currentplaylistsize, aktplaylistsize As Integer
        Try
            ' For each entry whose file is missing, every drive from getDrives is tried in turn,
            ' and the user is offered the switch.
            While i < (CurrentPlaylist.Count - 1)
                'prüfen ob datei vorhanden
                If Not System.IO.File.Exists(CurrentPlaylist(i)) Then
                    'ordner lw geändert? vorhandenen dateien prüfen
                    j = 0
                    While j < existing.Count
                        ' The first two characters, the drive letter and colon, are cut off and
                        ' the rest is appended to the drive string. So "D:\Music\a.mp3" is tried
                        ' as the drive string followed by "\Music\a.mp3".
                        If System.IO.File.Exists(existing(j) + Mid(CurrentPlaylist(i), 3, CurrentPlaylist(i).Length)) Then
                            AnswerYesNo = MessageBox.Show(sChangeRootDirFrom(language) + " " + Path.GetPathRoot(CurrentPlaylist(i)) + " " + sTo(language) + " " & existing(j) + "?", sFileNotFound(language), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If AnswerYesNo = MsgBoxResult.Yes Then
                                CurrentPlaylist(i) = existing(j) + Mid(CurrentPlaylist(i), 3, CurrentPlaylist(i).Length)
                            Else
                                ' Declining stops the drive search for this entry only, while the
                                ' outer loop goes on. After Yes, the remaining drives are still
                                ' checked.
                                Exit While
                            End If
                        End If
                        j = j + 1
                    End While
                End If
                ' The selected song swaps places with entry 0, so the old first entry takes the
                ' selected song's slot.
                If System.IO.Path.GetFileName(CurrentPlaylist(i)) = lbCurrentPlaylist.SelectedItems(0) Then
                    helpstring = CurrentPlaylist(i)

                    CurrentPlaylist(i) = CurrentPlaylist(0)
                    CurrentPlaylist(0) = helpstring
                End If

                i = i + 1
            End While

            currentplaylistsize = CheckPlaylist(txCurrentPlaylist.Text)

            If System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
                Savefile()
            Else
                If System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
                    SavefileM3U()
                End If
            End If

            aktplaylistsize = CheckPlaylist(txCurrentPlaylist.Text)

            If System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
                ' Reloading rebuilds CurrentPlaylist and the list box from the saved file in its
                ' new order.
                XMLReader(txCurrentPlaylist.Text)
            Else
                If System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
                    M3UReader(txCurrentPlaylist.Text)
                End If
            End If

            ' The playlist file is opened rather than the song itself, so the player begins with
            ' the entry now at the front.
            start(Path.Combine(playlistPath, txCurrentPlaylist.Text))
        Catch ex As Exception
            Me.showMessage(sErrorWhileProcessing(language) + ": " & ex.Message, sError(language), "warning")
        End Try

        autosafe = False
    End Sub

End Class
