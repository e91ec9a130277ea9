''' <summary>Jobs on whole playlists: new, show, save, rename, remove, music/videos, drop.</summary>
Public Class PlaylistTests
    Inherits AppTests

    <Test> Public Sub NewSavesAnEmptyPlaylistAndSelectsIt()
        StartProgram()

        ' The first answer is typed into formNew's text field and OK is pressed there; "OK" then
        ' answers the box that reports the save.
        Answering(Sub() Main.NewToolStripMenuItem.PerformClick(), "party", "OK")

        ' With no file type in the INI file the new playlist is an empty .m3u file.
        Assert.AreEqual("", File.ReadAllText(Path.Combine(Dir, "party.m3u")))
        Assert.AreEqual("party.m3u", Main.lbMyPlaylists.SelectedItem)
        CollectionAssert.Contains(Boxes, "Playlist party.m3u saved!")
    End Sub

    <Test> Public Sub NewTakesTheFileTypeAndRefusesReservedNamesAndEscape()
        ' The appended [other] section sets the file type, so new playlists are made as .wpl.
        StartProgram("[other]", "filetype=.wpl")
        ' Types a name and then presses Escape, which must close formNew without saving "kept".
        Dim escape As New Action(Of Form)(Sub(box)
                                               CType(box, PlaylistManager.formNew).txNewPlaylist.Text = "kept"
                                               Press(CType(box, PlaylistManager.formNew).txNewPlaylist, Keys.Escape)
                                           End Sub)

        ' Three names that are only an extension or a dot once trimmed, and Escape, must each
        ' leave the folder without any file; any box they raise gets OK.
        For Each answer As Object In {" .wpl ", "m3u.", " . ", escape}
            Answering(Sub() Main.NewToolStripMenuItem.PerformClick(), answer)
        Next
        CollectionAssert.IsEmpty(Directory.GetFiles(Dir))
        ' A plain name gives party.wpl, a playlist with no media entries.
        Answering(Sub() Main.NewToolStripMenuItem.PerformClick(), "party")

        CollectionAssert.IsEmpty(WplSongs(Path.Combine(Dir, "party.wpl")))
    End Sub

    <Test> Public Sub SelectingAPlaylistShowsItsSongsAndCount()
        ' The second entry points into a folder that is never created, so that song is missing.
        MakeFile("rock.m3u", MakeFile("music/a.mp3") & vbLf & Path.Combine(Dir, "gone", "b.mp3"))
        StartProgram()

        Main.lbMyPlaylists.SelectedItem = "rock.m3u"

        ' A song that exists shows its file name only; a missing one is prefixed with "!  ", and
        ' both count toward 2.
        CollectionAssert.AreEqual({"a.mp3", "!  b.mp3"}, SongList)
        Assert.AreEqual("2", Main.txNumSongs.Text)
    End Sub

    <Test> Public Sub APlaylistThatVanishedIsReportedAndDropped()
        MakeFile("rock.wpl", Wpl(MakeFile("music/a.mp3")))
        MakeFile("jazz.m3u")
        StartProgram()
        Main.lbMyPlaylists.SelectedItem = "jazz.m3u"
        ' The file is deleted while another playlist is selected, so rock.wpl is still in the list
        ' when it is picked.
        File.Delete(Path.Combine(Dir, "rock.wpl"))

        ' Changing the selection itself raises the box, so it runs inside Answering.
        Answering(Sub() Main.lbMyPlaylists.SelectedItem = "rock.wpl")

        CollectionAssert.AreEqual({"File rock.wpl does not exist!"}, Boxes)
        CollectionAssert.AreEqual({"jazz.m3u"}, Main.lbMyPlaylists.Items)
    End Sub

    <Test> Public Sub CheckPlaylistCountsLinesOrSourcesAndHidesWhatItCannotRead()
        ' The blank middle line is counted, giving 3 for lines.m3u; sources.wpl counts its two
        ' media entries.
        MakeFile("lines.m3u", "a.mp3" & vbLf & vbLf & "b.mp3")
        MakeFile("sources.wpl", Wpl("a.mp3", "b.mp3"))
        ' The expected list leaves out both the .wpl that is not valid XML and the playlist with
        ' an upper-case extension.
        MakeFile("broken.wpl", "<smil><body>")
        MakeFile("upper.M3U", "a.mp3")
        StartProgram()

        CollectionAssert.AreEquivalent({"lines.m3u", "sources.wpl"}, Main.lbMyPlaylists.Items)
        Main.lbMyPlaylists.SelectedItem = "lines.m3u"
        Assert.AreEqual("3", Main.txNumSongs.Text)
        Main.lbMyPlaylists.SelectedItem = "sources.wpl"
        Assert.AreEqual("2", Main.txNumSongs.Text)
    End Sub

    <Test> Public Sub SaveAsWplTurnsTheM3uIntoAWplOfTheSameName()
        Dim song As String = MakeFile("music/a.mp3")
        MakeFile("rock.m3u", song)
        StartProgram()
        Main.lbMyPlaylists.SelectedItem = "rock.m3u"

        ' Saving turns the selected .m3u into a .wpl of the same name, which then becomes the
        ' selection with its one song.
        Answering(Sub() Main.SaveToolStripMenuItem.PerformClick())

        CollectionAssert.AreEqual({song}, WplSongs(Path.Combine(Dir, "rock.wpl")))
        CollectionAssert.AreEqual({"Playlist rock.wpl saved!"}, Boxes)
        Assert.AreEqual("rock.wpl", Main.lbMyPlaylists.SelectedItem)
        Assert.AreEqual("1", Main.txNumSongs.Text)
    End Sub

    <Test> Public Sub SaveFollowsTheFileTypeAndNeedsAName()
        Dim song As String = MakeFile("music/a.mp3")
        StartProgram()
        ' With no playlist selected, saving reports an empty name.
        Answering(Sub() Main.SaveToolStripMenuItem1.PerformClick())
        CollectionAssert.AreEqual({"Playlistname is empty!"}, Boxes)

        MakeFile("rock.wpl", Wpl(song))
        ' Form1 is closed and shown again, and rock.wpl, written after the first start, is then in
        ' the list to be picked.
        Restart()
        Main.lbMyPlaylists.SelectedItem = "rock.wpl"
        Answering(Sub() Main.SaveToolStripMenuItem1.PerformClick())

        ' With no file type in the INI file the save writes an .m3u, one song path per line,
        ' although the source is a .wpl.
        CollectionAssert.AreEqual({song}, File.ReadAllLines(Path.Combine(Dir, "rock.m3u")))
    End Sub

    <Test> Public Sub RenameKeepsTheExtensionAndSelectsTheNewName()
        MakeFile("rock.m3u")
        StartProgram()

        ' "Cancel" presses the rename box's Cancel button, so the file keeps its name.
        Answering(Sub() Main.RenameToolStripMenuItem.PerformClick(), "Cancel")
        Assert.IsTrue(File.Exists(Path.Combine(Dir, "rock.m3u")))
        ' "party" is typed and OK pressed; the .m3u extension is added to the new name.
        Answering(Sub() Main.RenameToolStripMenuItem.PerformClick(), "party")

        Assert.IsTrue(File.Exists(Path.Combine(Dir, "party.m3u")))
        Assert.IsFalse(File.Exists(Path.Combine(Dir, "rock.m3u")))
        Assert.AreEqual("party.m3u", Main.lbMyPlaylists.SelectedItem)
    End Sub

    <Test> Public Sub RenameOntoAnExistingPlaylistShowsTheError()
        MakeFile("jazz.m3u", "jazz")
        MakeFile("rock.m3u", "rock")
        StartProgram()
        Main.lbMyPlaylists.SelectedItem = "rock.m3u"

        ' The new name matches an existing playlist, so the rename prompt and an error make two
        ' boxes and neither file's text changes.
        Answering(Sub() Main.RenameToolStripMenuItem.PerformClick(), "jazz.m3u")

        Assert.AreEqual(2, Boxes.Count)
        Assert.AreEqual("jazz", File.ReadAllText(Path.Combine(Dir, "jazz.m3u")))
        Assert.AreEqual("rock", File.ReadAllText(Path.Combine(Dir, "rock.m3u")))
    End Sub

    <Test> Public Sub RemoveDeletesThePlaylistOnYesOnly()
        MakeFile("rock.m3u", MakeFile("music/a.mp3"))
        StartProgram()

        ' The menu item and the Delete key ask the same question; "No" keeps the file and "Yes"
        ' deletes it.
        Answering(Sub() Main.RemoveToolStripMenuItem.PerformClick(), "No")
        Assert.IsTrue(File.Exists(Path.Combine(Dir, "rock.m3u")))
        Answering(Sub() Press(Main.lbMyPlaylists, Keys.Delete), "Yes")

        CollectionAssert.AreEqual({"Delete Playlist rock.m3u?", "Delete Playlist rock.m3u?"}, Boxes)
        Assert.IsFalse(File.Exists(Path.Combine(Dir, "rock.m3u")))
        ' After deleting, both the song list and the playlist list are empty.
        CollectionAssert.IsEmpty(SongList)
        CollectionAssert.IsEmpty(Main.lbMyPlaylists.Items)
    End Sub

    <Test> Public Sub VideosSwitchesToTheVideoFolderAndItsFilter()
        MakeFile("rock.m3u")
        MakeFile("videos/clips.m3u")
        StartProgram()

        ' Checking rbVideo lists the playlists of the videos subfolder only.
        Main.rbVideo.Checked = True
        CollectionAssert.AreEqual({"clips.m3u"}, Main.lbMyPlaylists.Items)
        ' The file dialog that btAddFolder opens is closed by the action; the video filter is
        ' checked after it.
        Answering(Sub() Main.btAddFolder.PerformClick(), New Action(Of Form)(Sub(dialog) dialog.Close()))
        StringAssert.Contains("*.mkv", Main.OpenFileDialog2.Filter)
        ' Switching back to music lists the output folder's playlists again.
        Main.rbMusic.Checked = True

        CollectionAssert.AreEqual({"rock.m3u"}, Main.lbMyPlaylists.Items)
    End Sub

    <Test> Public Sub DroppedPlaylistsAreCopiedIntoTheFolder()
        StartProgram()

        ' Of three dropped files only the playlist types are copied; the .txt file is left out.
        ' Wpl() with no songs gives an empty sequence.
        Drop(Main.lbMyPlaylists, MakeFile("elsewhere/rock.m3u"), MakeFile("elsewhere/notes.txt"), MakeFile("elsewhere/jazz.wpl", Wpl()))

        CollectionAssert.AreEquivalent({"rock.m3u", "jazz.wpl"}, Main.lbMyPlaylists.Items)
        Assert.IsFalse(File.Exists(Path.Combine(Dir, "notes.txt")))
    End Sub
End Class
