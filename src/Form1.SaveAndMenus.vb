' Saves the current playlist as .wpl or .m3u, loads playlists picked in the list, and handles the
' main form's menu commands, filters and settings reload. Playlists live under playlistPath, and
' the list box shows their file names. A leading "*" on an entry marks it for combined playback,
' which btPlayMarked gathers into a temp file under markedpath. Saving, filtering, creating and
' toggling entries all end by setting SelectedItem on lbMyPlaylists. That raises
' SelectedValueChanged, which reloads the file and its song count. Switching between music and
' video mode, or reloading settings, swaps playlistPath, clears the current name and refills the
' list.
Imports System.Xml
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes CurrentPlaylist as a .wpl file under playlistPath, named from txCurrentPlaylist.
    ''' CheckPlaylist's result of -1 is treated as "not saved"; any other value is shown as the song
    ''' count.
    ''' </summary>
    Private Sub Savefile()
        Dim playlistnamenew As String
        Dim die_nummer As Integer


        ' Only spaces are trimmed, so a name made of tabs or dots passes this check.
        If (txCurrentPlaylist.Text.Trim(" ") = "") Then
            showMessage(sPlaylistnameIsEmpty(language) & "!", sError(language), "warning")
            Exit Sub
        End If

        ' The .wpl extension is appended first and then any ".m3u" is stripped, so "rock.m3u"
        ' becomes "rock.m3u.wpl" and then "rock.wpl". The Replace removes ".m3u" anywhere in the
        ' name, not only at the end.
        If Not Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then txCurrentPlaylist.Text = txCurrentPlaylist.Text & ".wpl"

        txCurrentPlaylist.Text = txCurrentPlaylist.Text.Replace(".m3u", "")

        XMLWriter(Path.Combine(playlistPath, txCurrentPlaylist.Text), CurrentPlaylist)
        die_nummer = CheckPlaylist(txCurrentPlaylist.Text)
        ' The name is captured before ReloadMyPlaylists refills the list, so the saved entry can
        ' be reselected afterwards. Reselecting it fires SelectedValueChanged, which reads the
        ' file back.
        playlistnamenew = txCurrentPlaylist.Text
        ReloadMyPlaylists()
        lbMyPlaylists.SelectedItem = playlistnamenew
        If die_nummer = -1 Then
            showMessage(sPlaylistNotSaved(language) & "!", sError(language), "warning")
            Exit Sub
        End If
        ' Both statements after the colon belong to the single-line If, so the song count is
        ' updated here only when autosafe is False.
        If autosafe = False Then showMessage(sPlaylist(language) & " " & txCurrentPlaylist.Text & " " & sSaved(language) & "!", "Info!", "info") : txNumSongs.Text = die_nummer.ToString
    End Sub

    ''' <summary>
    ''' Same flow as Savefile, but the file is written by M3UWriter. Here ".m3u" is appended and
    ''' ".wpl" stripped, so "rock.wpl" ends up as "rock.m3u".
    ''' </summary>
    Private Sub SavefileM3U()
        Dim playlistnamenew As String
        Dim die_nummer As Integer

        If (txCurrentPlaylist.Text.Trim(" ") = "") Then
            showMessage(sPlaylistnameIsEmpty(language) & "!", sError(language), "warning")
            Exit Sub
        End If

        If Not Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then txCurrentPlaylist.Text = txCurrentPlaylist.Text & ".m3u"

        txCurrentPlaylist.Text = txCurrentPlaylist.Text.Replace(".wpl", "")

        M3UWriter(Path.Combine(playlistPath, txCurrentPlaylist.Text), CurrentPlaylist)
        die_nummer = CheckPlaylist(txCurrentPlaylist.Text)
        playlistnamenew = txCurrentPlaylist.Text
        ReloadMyPlaylists()
        lbMyPlaylists.SelectedItem = playlistnamenew
        If die_nummer = -1 Then
            showMessage(sPlaylistNotSaved(language) & "!", sError(language), "warning")
            Exit Sub
        End If
        If autosafe = False Then showMessage(sPlaylist(language) & " " & txCurrentPlaylist.Text & " " & sSaved(language) & "!", "Info!", "info") : txNumSongs.Text = die_nummer.ToString
    End Sub

    ''' <summary>
    ''' Loads the selected playlist into the current view by its extension and shows its song count.
    ''' An entry starting with "*" is a marked entry, and the "*" is cut off before the name is
    ''' used. Mid from position 2 with the full length returns the rest of the string.
    ''' </summary>
    Private Sub lbMyPlaylists_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbMyPlaylists.SelectedValueChanged
        Dim die_nummer As Integer

        If lbMyPlaylists.SelectedItems.Count > 0 Then
            If Mid(lbMyPlaylists.SelectedItems(0), 1, 1) = "*" Then
                txCurrentPlaylist.Text = IO.Path.GetFileName(Mid(lbMyPlaylists.SelectedItems(0), 2, lbMyPlaylists.SelectedItems(0).ToString.Length))
                ' Files with any other extension are not read, but CheckPlaylist still runs and
                ' sets the count.
                If (Path.GetExtension(Mid(lbMyPlaylists.SelectedItems(0), 2, lbMyPlaylists.SelectedItems(0).ToString.Length)) = ".wpl") Then
                    XMLReader(Mid(lbMyPlaylists.SelectedItems(0), 2, lbMyPlaylists.SelectedItems(0).ToString.Length))
                ElseIf (Path.GetExtension(Mid(lbMyPlaylists.SelectedItems(0), 2, lbMyPlaylists.SelectedItems(0).ToString.Length)) = ".m3u") Then
                    M3UReader(Mid(lbMyPlaylists.SelectedItems(0), 2, lbMyPlaylists.SelectedItems(0).ToString.Length))
                End If
                die_nummer = CheckPlaylist(Mid(lbMyPlaylists.SelectedItems(0), 2, lbMyPlaylists.SelectedItems(0).ToString.Length))
            Else
                txCurrentPlaylist.Text = IO.Path.GetFileName(lbMyPlaylists.SelectedItems(0))
                If (Path.GetExtension(lbMyPlaylists.SelectedItems(0)) = ".wpl") Then
                    XMLReader(lbMyPlaylists.SelectedItems(0))
                ElseIf (Path.GetExtension(lbMyPlaylists.SelectedItems(0)) = ".m3u") Then
                    M3UReader(lbMyPlaylists.SelectedItems(0))
                End If
                die_nummer = CheckPlaylist(lbMyPlaylists.SelectedItems(0))
            End If
            txNumSongs.Text = die_nummer.ToString
        End If

    End Sub

    ''' <summary>
    ''' A middle click toggles the "*" mark on the selected entry. The toggled text is inserted at
    ''' the entry's index, which pushes the old entry down one place, and then the old entry is
    ''' removed by value. The new text therefore takes the same position.
    ''' </summary>
    Private Sub lbMyPlaylists_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbMyPlaylists.MouseClick
        Dim oldname As Object = lbMyPlaylists.SelectedItem
        If e.Button() = Windows.Forms.MouseButtons.Middle AndAlso lbMyPlaylists.SelectedItem IsNot Nothing Then
            If Mid(lbMyPlaylists.SelectedItem, 1, 1) = "*" Then
                lbMyPlaylists.Items.Insert(lbMyPlaylists.Items.IndexOf(lbMyPlaylists.SelectedItem), Mid(lbMyPlaylists.SelectedItem, 2, lbMyPlaylists.SelectedItem.ToString.Length))
            Else
                lbMyPlaylists.Items.Insert(lbMyPlaylists.Items.IndexOf(lbMyPlaylists.SelectedItem), "*" & lbMyPlaylists.SelectedItem)
            End If
            lbMyPlaylists.Items.Remove(oldname)
        End If
    End Sub

    Private Sub lbMyPlaylists_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbMyPlaylists.KeyUp
        ' Any key released in the list clears the shared ctrlpressed flag.
        ctrlpressed = False
    End Sub

    ''' <summary>
    ''' Merges every "*"-marked playlist into MarkedPlaylist and plays the result as temp.wpl or
    ''' temp.m3u under markedpath, depending on Filetype.
    ''' </summary>
    Private Sub btPlayMarked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPlayMarked.Click
        Dim i, i2 As Integer


        ' MarkedPlaylist is reset to a single element before the loop, so earlier runs do not
        ' carry over.
        ReDim MarkedPlaylist(0)
        i = 0
        Do While lbMyPlaylists.Items.Count > i
            If Mid(lbMyPlaylists.Items(i), 1, 1) = "*" Then

                ' The item text still carries the "*" here; GetExtension only looks at the end of
                ' the name, so "*a.wpl" still gives ".wpl".
                If (Path.GetExtension(lbMyPlaylists.Items(i)) = ".wpl") Then
                    XMLReadMarked(lbMyPlaylists.Items(i))
                ElseIf (Path.GetExtension(lbMyPlaylists.Items(i)) = ".m3u") Then
                    M3UReadMarked(lbMyPlaylists.Items(i))
                End If
                ' i2 counts marked entries. For the list "*a.wpl", "b.wpl", "*c.m3u", two entries
                ' are merged and i2 ends at 2.
                i2 += 1
            End If
            i += 1
        Loop
        ' The temp file is written even when nothing is marked, but playback starts only if at
        ' least one entry was marked.
        If Filetype = ".wpl" Then
            XMLWriter(Path.Combine(markedpath, "temp.wpl"), MarkedPlaylist)
        ElseIf Filetype = ".m3u" Then
            M3UWriter(Path.Combine(markedpath, "temp.m3u"), MarkedPlaylist)
        End If

        Try

            If i2 > 0 Then start(Path.Combine(markedpath, "temp" & Filetype))

        Catch ex As Exception
            showMessage(sCouldNotLoadFile(language) & ": " & ex.Message, sError(language), "warning")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds lbMyPlaylists from myplaylists, keeping names that contain the filter text. Both
    ''' sides are lowercased, and spaces, "_", "-", ".", "&amp;" and "+" are stripped from each
    ''' before comparing.
    ''' </summary>
    Private Sub txfilter2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txFilter2.TextChanged
        Dim i As Integer
        Dim f1, f2 As String

        lbMyPlaylists.Items.Clear()

        i = 0
        Do While myplaylists.Count - 1 > i

            f1 = Replace(myplaylists(i).ToLower, " ", "")
            f2 = Replace(txFilter2.Text.ToLower, " ", "")


            f1 = Replace(f1, "_", "")
            f2 = Replace(f2, "_", "")
            f1 = Replace(f1, "-", "")
            f2 = Replace(f2, "-", "")
            f1 = Replace(f1, ".", "")
            f2 = Replace(f2, ".", "")
            f1 = Replace(f1, "&", "")
            f2 = Replace(f2, "&", "")
            f1 = Replace(f1, "+", "")
            f2 = Replace(f2, "+", "")

            ' Only the candidate loses "*" and the text "wpl" and "m3u", so the extension never
            ' has to match. For example, "rock_n_roll.wpl" becomes "rocknroll", which matches the
            ' filter "Rock-N Roll".
            f1 = Replace(f1, "*", "")

            f1 = Replace(f1, "wpl", "")
            f1 = Replace(f1, "m3u", "")

            ' InStr returns the match position, and any non-zero position counts as True. An empty
            ' filter makes InStr return 1, so every name is kept.
            If InStr(f1, f2) Then lbMyPlaylists.Items.Add(IO.Path.GetFileName(myplaylists(i)))

            i += 1
        Loop

        ' The string comparison with "" is true for any non-empty text, so the clear button shows
        ' only while a filter is typed.
        btClearFilter2.Visible = txFilter2.Text > ""

        ' Selecting the first hit loads it. When nothing matches, clearing the name makes
        ' txCurrentPlaylist_TextChanged empty the song list and the count.
        If lbMyPlaylists.Items.Count > 0 Then
            lbMyPlaylists.SelectedItem = lbMyPlaylists.Items(0)
        Else
            txCurrentPlaylist.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Does the same "*" toggle as the middle click. It then reselects the renamed entry, which
    ''' fires SelectedValueChanged and reloads that playlist.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim newname
        Dim oldname As Object = lbMyPlaylists.SelectedItem


        If lbMyPlaylists.SelectedItems.Count > 0 Then
            If Mid(lbMyPlaylists.SelectedItem, 1, 1) = "*" Then
                newname = Mid(lbMyPlaylists.SelectedItem, 2, lbMyPlaylists.SelectedItem.ToString.Length)
            Else
                newname = "*" & lbMyPlaylists.SelectedItem
            End If
            lbMyPlaylists.Items.Insert(lbMyPlaylists.Items.IndexOf(lbMyPlaylists.SelectedItem), newname)
            lbMyPlaylists.Items.Remove(oldname)
            ' IndexOf finds the first entry equal to newname. If an identical name appears higher
            ' in the list, that entry is selected instead.
            lbMyPlaylists.SelectedItem = lbMyPlaylists.Items(lbMyPlaylists.Items.IndexOf(newname))
        End If

    End Sub

    ''' <summary>
    ''' Builds the about text from sVersion and localized fragments in the active language.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        showMessage( _
                    "Playlist Manager " & sVersion & " " & sBy(language) & " Jan Beispiel 2013." & vbCrLf & vbCrLf & sIdeaBy(language) & ": Tom Muster" & vbCrLf & "support@playlist-tool.example", _
                    sProgramInformation(language), _
                    "info")
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Savefile()
    End Sub

    ''' <summary>
    ''' Starts the on-screen keyboard from the system folder. Unlike the other handlers, errors here
    ''' go straight to MessageBox.
    ''' </summary>
    Private Sub VirtualKeyboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VirtualKeyboardToolStripMenuItem.Click
        Dim system32 As String

        system32 = Environment.GetFolderPath(Environment.SpecialFolder.System)
        Try
            System.Diagnostics.Process.Start(Path.Combine(system32, "osk.exe"))
        Catch ex As Exception
            MessageBox.Show("Could not run virtual keyboard: " & ex.Message, sError(language), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        removePlaylist()
    End Sub

    ''' <summary>
    ''' Deletes the current playlist file after a Yes/No confirmation, then clears the current name,
    ''' array and list and refills lbMyPlaylists.
    ''' </summary>
    Public Sub removePlaylist()
        Dim result

        ' TopMost is dropped while the confirmation is open so the dialog is not covered by this
        ' form.
        TopMost = False
        ' And does not short-circuit, so CheckPlaylist runs even when the name is empty. Deletion
        ' needs both a name and a result other than -1.
        If CheckPlaylist(txCurrentPlaylist.Text) > -1 And txCurrentPlaylist.Text > "" Then

            result = MessageBox.Show(sDeletePlaylist(language) & " " & txCurrentPlaylist.Text & "?", sDelete(language), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = MsgBoxResult.Yes Then
                Try
                    FileIO.FileSystem.DeleteFile(Path.Combine(playlistPath, txCurrentPlaylist.Text))

                    txCurrentPlaylist.Text = ""
                    ReDim CurrentPlaylist(0)
                    lbCurrentPlaylist.Items.Clear()

                    ReloadMyPlaylists()

                Catch ex As Exception
                    showMessage(sCouldNotDeleteFile(language) & ": " & ex.Message, sError(language), "warning")
                Finally
                    ' Finally restores TopMost after a deletion attempt. The assignment after the
                    ' If restores it on the paths where nothing was deleted.
                    TopMost = TopMostToolStripMenuItem.Checked
                End Try

            End If

        End If
        TopMost = TopMostToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Asks for a new playlist name in a modal formNew placed over this form, then creates an empty
    ''' playlist and saves it at once in the format set by Filetype.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Dim newForm As New formNew
        Dim result As String

        TopMost = False
        newForm.Location = Me.Location
        newForm.ShowDialog()
        TopMost = TopMostToolStripMenuItem.Checked
        ' The text is read after ShowDialog returns but before Dispose, while the dialog's
        ' controls still exist.
        result = newForm.txNewPlaylist.Text
        newForm.Dispose()
        ' Names that trim to nothing, "wpl" or "m3u" are rejected. Trimming both spaces and dots
        ' turns ".wpl" into "wpl", so that is rejected too.
        If result.Trim(" ", ".") = "" Or result.Trim(" ", ".") = "wpl" Or result.Trim(" ", ".") = "m3u" Then Exit Sub
        txCurrentPlaylist.Text = result

        btAddFolder.Enabled = True

        'allow save, untill save |Name| - Button is used
        ReDim CurrentPlaylist(0)
        lbCurrentPlaylist.Items.Clear()

        txFilter.Text = ""

        '#########################
        'Save file automaticly
        Try
            ' The GoTo jumps past the .m3u check. If Filetype is neither value, nothing is saved,
            ' and the existence check below clears the name.
            If Filetype = ".wpl" Then Savefile() : GoTo weiter
            If Filetype = ".m3u" Then SavefileM3U()
        Catch ex As Exception
            showMessage(sPlaylistNotSaved(language), sError(language), "warning")
            Exit Sub
        End Try

weiter:
        ' The name is kept only if the file really exists on disk, so a failed save leaves no name
        ' that points at nothing.
        If Not IO.File.Exists(Path.Combine(playlistPath, txCurrentPlaylist.Text)) Then txCurrentPlaylist.Text = ""
        result = txCurrentPlaylist.Text
        ReloadMyPlaylists()
        lbMyPlaylists.SelectedItem = result
        '######################

    End Sub

    ''' <summary>
    ''' Clearing the text fires the filter's TextChanged, and focus goes back to the box for new
    ''' input.
    ''' </summary>
    Private Sub btClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClearFilter.Click
        txFilter.Text = ""
        txFilter.Focus()
    End Sub

    Private Sub btClearFilter2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClearFilter2.Click
        txFilter2.Text = ""
        txFilter2.Focus()
    End Sub

    ''' <summary>
    ''' Opens the update page through the shell's default handler. Any failure is shown as a
    ''' warning.
    ''' </summary>
    Private Sub GetUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetUpdateToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://updates.playlist-tool.example/")
        Catch ex As Exception
            showMessage(ex.Message, sError(language), "warning")
        End Try
    End Sub

    ''' <summary>
    ''' Persists the window size, splitter position, menu options, Filetype and MusicPath to the INI
    ''' file. MusicPath is saved as outputPath rather than playlistPath, so the stored root does not
    ''' change to the videos subfolder while video mode is active.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        INIhelper.WritePrivateProfileString("layout", "height", Size.Height.ToString, iniHelper.iniFileName)
        INIhelper.WritePrivateProfileString("layout", "width", Size.Width.ToString, iniHelper.iniFileName)
        INIhelper.WritePrivateProfileString("layout", "SplitterDistance", SplitContainer1.SplitterDistance.ToString, iniHelper.iniFileName)

        INIhelper.WritePrivateProfileString("other", "playsingle", PlaySingleSongToolStripMenuItem.Checked.ToString, iniHelper.iniFileName)
        INIhelper.WritePrivateProfileString("other", "topmost", TopMostToolStripMenuItem.Checked.ToString, iniHelper.iniFileName)
        INIhelper.WritePrivateProfileString("other", "filetype", Filetype, iniHelper.iniFileName)
        INIhelper.WritePrivateProfileString("locations", "outputPath", MusicPath, iniHelper.iniFileName)

    End Sub


    ''' <summary>
    ''' Adding a folder is enabled only while a playlist name is set. Clearing the name also clears
    ''' the song list and count, and the other handlers rely on this.
    ''' </summary>
    Private Sub txCurrentPlaylist_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txCurrentPlaylist.TextChanged

        btAddFolder.Enabled = txCurrentPlaylist.Text > ""
        If txCurrentPlaylist.Text = "" Then lbCurrentPlaylist.Items.Clear() : txNumSongs.Text = ""

    End Sub
    ''' <summary>
    ''' Returns the root folders of drives that report IsReady. Each root goes into the last slot,
    ''' and then the array grows by one, so the result always ends with an unset element. With C:\
    ''' and D:\ ready, the result is {"C:\", "D:\", Nothing}; with no ready drive, it holds one
    ''' unset element.
    ''' </summary>
    Public Function getDrives() As String()
        ' The current drives on the system.
        Dim drives() As IO.DriveInfo
        drives = IO.DriveInfo.GetDrives

        Dim listOfDrives(0) As String

        ' Loop through all the dives.
        For Each oneDrive As IO.DriveInfo In drives
            ' Test if drive is ready
            If oneDrive.IsReady = True Then
                ' The drive is ready.
                listOfDrives(listOfDrives.Count - 1) = oneDrive.RootDirectory.ToString
                ReDim Preserve listOfDrives(listOfDrives.count)
            End If

        Next

        Return listOfDrives
    End Function

    ''' <summary>
    ''' Opens the settings dialog modally, then re-reads paths, Filetype and colors from the INI
    ''' file and rebuilds the folder layout and lists.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click

        Dim newForm As New formSettings
        Dim result As String

        TopMost = False
        newForm.Location = Me.Location
        newForm.ShowDialog()
        newForm.Dispose()
        TopMost = TopMostToolStripMenuItem.Checked

        Try
            ' One 255-character buffer is reused for every read, and GetPrivateProfileString
            ' overwrites it each time.
            Dim strBuilder As New System.Text.StringBuilder(255)
            result = INIhelper.GetPrivateProfileString("locations", "outputPath", "", strBuilder, strBuilder.Capacity, iniHelper.iniFileName)
            ' The saved output path is applied only if that folder exists; otherwise playlistPath
            ' keeps its current value.
            If IO.Directory.Exists(strBuilder.ToString) Then playlistPath = strBuilder.ToString

            result = INIhelper.GetPrivateProfileString("other", "filetype", "", strBuilder, strBuilder.Capacity, iniHelper.iniFileName)
            Filetype = strBuilder.ToString


            result = INIhelper.GetPrivateProfileString("layout", "ColorOuterBG", "", strBuilder, strBuilder.Capacity, iniHelper.iniFileName)
            ' Colors are stored as signed ARGB integers. If any value fails to parse, the
            ' exception skips all the color assignments after it, and the empty Catch hides the
            ' failure.
            BackColor = Color.FromArgb(Integer.Parse(strBuilder.ToString))

            result = INIhelper.GetPrivateProfileString("layout", "ColorInnerBG", "", strBuilder, strBuilder.Capacity, iniHelper.iniFileName)
            lbCurrentPlaylist.BackColor = Color.FromArgb(Integer.Parse(strBuilder.ToString))
            lbMyPlaylists.BackColor = lbCurrentPlaylist.BackColor

            result = INIhelper.GetPrivateProfileString("layout", "ColorInnerFG", "", strBuilder, strBuilder.Capacity, iniHelper.iniFileName)
            lbMyPlaylists.ForeColor = Color.FromArgb(Integer.Parse(strBuilder.ToString))
            lbCurrentPlaylist.ForeColor = lbMyPlaylists.ForeColor

            rbMusic.ForeColor = lbMyPlaylists.ForeColor
            rbVideo.ForeColor = lbMyPlaylists.ForeColor
            btClearFilter.ForeColor = lbMyPlaylists.ForeColor
            btClearFilter2.ForeColor = lbMyPlaylists.ForeColor

            btClearFilter.BackColor = BackColor
            btClearFilter2.BackColor = BackColor
            btClearFilter2.BackColor = BackColor
            btCancleCopy.BackColor = btClearFilter.BackColor
            btCancleCopy.ForeColor = btClearFilter.ForeColor

        Catch ex As Exception
        End Try

        ' The music root is taken from playlistPath, and videos is a subfolder of it. markedpath
        ' is a "marked" subfolder of whichever root is active.
        MusicPath = playlistPath
        VideoPath = System.IO.Path.Combine(playlistPath, "videos\")
        If rbVideo.Checked = True Then
            playlistPath = VideoPath
            markedpath = System.IO.Path.Combine(playlistPath, "marked\")
        Else
            playlistPath = MusicPath
            markedpath = System.IO.Path.Combine(playlistPath, "marked\")
        End If

        VideoPath = System.IO.Path.Combine(MusicPath, "videos\")
        ' Both the videos folder and the marked folder are created if missing, so later writes of
        ' temp files do not fail.
        If Not IO.Directory.Exists(VideoPath) Then IO.Directory.CreateDirectory(VideoPath)
        If Not IO.Directory.Exists(markedpath) Then IO.Directory.CreateDirectory(markedpath)

        lbCurrentPlaylist.Items.Clear()
        txCurrentPlaylist.Text = ""
        ReloadMyPlaylists()

        ' FillStringTable runs last, after the lists are reloaded.
        FillStringTable()

        Me.Refresh()
    End Sub

    Private Sub txFilter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txFilter.KeyDown
        ' Escape clears the filter, which makes its TextChanged rebuild the view.
        If e.KeyData = Keys.Escape Then txFilter.Text = ""
    End Sub

    Private Sub txfilter2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txFilter2.KeyDown
        If e.KeyData = Keys.Escape Then txFilter2.Text = ""
    End Sub

    ''' <summary>
    ''' Changing rbMusic also unchecks rbVideo and raises this event, so the Else branch covers
    ''' switching back to music. Each mode has its own marked folder, created on demand.
    ''' </summary>
    Private Sub rbVideo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVideo.CheckedChanged

        If rbVideo.Checked Then
            playlistPath = VideoPath
        Else
            playlistPath = MusicPath
        End If
        markedpath = System.IO.Path.Combine(playlistPath, "marked\")

        If Not IO.Directory.Exists(markedpath) Then IO.Directory.CreateDirectory(markedpath)

        lbCurrentPlaylist.Items.Clear()
        ' The current name is cleared because it belonged to the previous folder.
        txCurrentPlaylist.Text = ""
        ReloadMyPlaylists()
    End Sub

    ''' <summary>
    ''' Builds the donation note from localized strings.
    ''' </summary>
    Private Sub DonateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonateToolStripMenuItem.Click
        showMessage(sIfYouWantToDonateToThisProject(language) & "," & vbCrLf & sPleaseMailTo(language) & ": support@playlist-tool.example", sDonate(language), "info")
    End Sub

End Class
