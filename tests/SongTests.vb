''' <summary>Jobs on the songs of a playlist: add, remove, filter, play, relocate.</summary>
Public Class SongTests
    Inherits AppTests

    ''' <summary>
    ''' Adding opens a file dialog, which the callback fills in. The trailing "OK" answers one more
    ''' box after the pick.
    ''' </summary>
    <Test> Public Sub AddPicksSeveralFilesAndSavesThePlaylist()
        Dim songs() As String = {MakeFile("music/a.mp3"), MakeFile("music/b.flac")}
        MakeFile("rock.m3u")
        StartProgram()
        Dim pick As New Action(Of Form)(Sub(dialog)
                                            ' OfType also yields controls derived from ComboBox,
                                            ' so the extra exact-type check keeps only plain combo
                                            ' boxes, and the last of them is used as the file name
                                            ' field.
                                            Dim names As ComboBox = dialog.Controls.OfType(Of ComboBox).Last(Function(c) c.GetType Is GetType(ComboBox))
                                            ' Each path is wrapped in double quotes and the paths
                                            ' are separated by spaces, which is how a file dialog
                                            ' takes several files in one field.
                                            names.Text = String.Join(" ", songs.Select(Function(s) """" & s & """"))
                                            dialog.AcceptButton.PerformClick()
                                        End Sub)

        Answering(Sub() Main.btAddFolder.PerformClick(), pick, "OK")

        ' The playlist file stores full paths in pick order, while the song list shows only the
        ' file names.
        CollectionAssert.AreEqual(songs, File.ReadAllLines(Path.Combine(Dir, "rock.m3u")))
        CollectionAssert.AreEqual({"a.mp3", "b.flac"}, SongList)
    End Sub

    ''' <summary>
    ''' The first drop carries an upper-case .MP3, a .wav, a video, a text file and the same .mp3
    ''' again. Only the mp3 and the wav are kept, each once, so the extension test ignores case and
    ''' duplicates collapse.
    ''' </summary>
    <Test> Public Sub AddKeepsTheMediaTypesFilesOnceAndSavesOnlyWhenSomethingCame()
        Dim mp3 As String = MakeFile("music/A.MP3")
        Dim wav As String = MakeFile("music/b.wav")
        Dim mkv As String = MakeFile("music/c.mkv")
        Dim txt As String = MakeFile("music/d.txt")
        MakeFile("rock.m3u")
        MakeFile("videos/clips.wpl", Wpl())
        StartProgram()

        Answering(Sub() Drop(Main.lbCurrentPlaylist, mp3, wav, mkv, txt, mp3))
        CollectionAssert.AreEqual({mp3, wav}, File.ReadAllLines(Path.Combine(Dir, "rock.m3u")))
        ' A second drop that brings nothing new, an mp3 already in the list and a text file, still
        ' leaves exactly one recorded box across both drops.
        Answering(Sub() Drop(Main.lbCurrentPlaylist, mp3, txt))
        Assert.AreEqual(1, Boxes.Count)
        ' Switching to video makes videos/clips.wpl the target, and there the .mkv is accepted
        ' while the .mp3 is turned away.
        Main.rbVideo.Checked = True
        Answering(Sub() Drop(Main.lbCurrentPlaylist, mkv, mp3))

        CollectionAssert.AreEqual({mkv}, WplSongs(Path.Combine(Dir, "videos", "clips.wpl")))
    End Sub

    ''' <summary>
    ''' Two songs share the name a.mp3 in different folders. Deleting the selected name removes both
    ''' lines, and only music/b.mp3 is left in the file.
    ''' </summary>
    <Test> Public Sub DeleteDropsEverySongOfThatNameAndSaves()
        MakeFile("rock.m3u", String.Join(vbLf, MakeFile("music/a.mp3"), MakeFile("music/b.mp3"), MakeFile("other/a.mp3")))
        StartProgram()
        Main.lbCurrentPlaylist.SelectedItem = "a.mp3"

        Answering(Sub() Press(Main.lbCurrentPlaylist, Keys.Delete))

        CollectionAssert.AreEqual({Path.Combine(Dir, "music", "b.mp3")}, File.ReadAllLines(Path.Combine(Dir, "rock.m3u")))
        CollectionAssert.AreEqual({"b.mp3"}, SongList)
    End Sub

    ''' <summary>
    ''' "FOO BAR-01" matches Foo_Bar-01.mp3 and "rock.roll" matches "Rock &amp; Roll+.mp3", so the
    ''' match ignores case and treats spaces, underscores, dots, ampersands and plus signs alike.
    ''' </summary>
    <Test> Public Sub SongFilterFoldsCaseAndPunctuationAndEscapeClearsIt()
        MakeFile("rock.m3u", String.Join(vbLf, MakeFile("music/Foo_Bar-01.mp3"), MakeFile("music/Rock & Roll+.mp3"), MakeFile("music/other.mp3")))
        StartProgram()

        Main.txFilter.Text = "FOO BAR-01"
        CollectionAssert.AreEqual({"Foo_Bar-01.mp3"}, SongList)
        Assert.IsTrue(Main.btClearFilter.Visible)
        Main.txFilter.Text = "rock.roll"
        CollectionAssert.AreEqual({"Rock & Roll+.mp3"}, SongList)
        ' Escape restores all three songs and hides the clear button that the filter had shown.
        Press(Main.txFilter, Keys.Escape)

        Assert.AreEqual(3, SongList.Length)
        Assert.IsFalse(Main.btClearFilter.Visible)
    End Sub

    ''' <summary>
    ''' "SONG list" matches my_song-list.wpl, but "m3u" matches nothing even though rock.m3u exists,
    ''' so extensions are left out of the match. The first match is put in txCurrentPlaylist, and an
    ''' empty result clears that box.
    ''' </summary>
    <Test> Public Sub PlaylistFilterIgnoresExtensionsAndSelectsTheFirstMatch()
        MakeFile("my_song-list.wpl", Wpl())
        MakeFile("rock.m3u")
        StartProgram()

        Main.txFilter2.Text = "SONG list"
        CollectionAssert.AreEqual({"my_song-list.wpl"}, Main.lbMyPlaylists.Items)
        Assert.AreEqual("my_song-list.wpl", Main.txCurrentPlaylist.Text)
        Main.txFilter2.Text = "ROCK"
        CollectionAssert.AreEqual({"rock.m3u"}, Main.lbMyPlaylists.Items)
        Main.txFilter2.Text = "m3u"
        CollectionAssert.IsEmpty(Main.lbMyPlaylists.Items)
        Assert.AreEqual("", Main.txCurrentPlaylist.Text)
        Main.btClearFilter2.PerformClick()

        Assert.AreEqual(2, Main.lbMyPlaylists.Items.Count)
    End Sub

    ''' <summary>
    ''' With the default music player on, double-clicking b.mp3 moves it to the top, giving b, a, c.
    ''' The new order is written back to rock.m3u, and exactly one box is recorded.
    ''' </summary>
    <Test> Public Sub DoubleClickOnASongMovesItToTheTopSavesAndPlays()
        Dim songs() As String = {MakeFile("music/a.mp3"), MakeFile("music/b.mp3"), MakeFile("music/c.mp3")}
        MakeFile("rock.m3u", String.Join(vbLf, songs))
        StartProgram("[player]", "defaultMusicPlayer=True")
        Main.lbCurrentPlaylist.SelectedItem = "b.mp3"

        Answering(Sub() Raise(Main.lbCurrentPlaylist, "OnMouseDoubleClick", Mouse(MouseButtons.Left, 2)))

        CollectionAssert.AreEqual({songs(1), songs(0), songs(2)}, File.ReadAllLines(Path.Combine(Dir, "rock.m3u")))
        CollectionAssert.AreEqual({"b.mp3", "a.mp3", "c.mp3"}, SongList)
        Assert.AreEqual(1, Boxes.Count)
    End Sub

    ''' <summary>
    ''' The playlist holds one real file and one path under a missing "gone" folder, and the
    ''' configured player path does not exist.
    ''' </summary>
    <Test> Public Sub PlayReportsAMissingFileOrPlayerAndLeavesThePlaylistAlone()
        Dim lines As String = MakeFile("music/a.mp3") & vbLf & Path.Combine(Dir, "gone", "b.mp3")
        MakeFile("rock.m3u", lines)
        StartProgram("[player]", "defaultMusicPlayer=False", "musicPlayer=/nowhere/player")

        Answering(Sub() Press(Main.lbMyPlaylists, Keys.Enter))
        Main.PlaySingleSongToolStripMenuItem.PerformClick()
        ' A song whose file is missing appears in the list with a "!  " prefix before its name.
        Main.lbCurrentPlaylist.SelectedItem = "!  b.mp3"
        Answering(Sub() Raise(Main.lbCurrentPlaylist, "OnMouseDoubleClick", Mouse(MouseButtons.Left, 2)))

        CollectionAssert.AreEqual({"Player not found: /nowhere/player", "File not found!"}, Boxes)
        ' The playlist text is compared byte for byte, vbLf separators included, so neither
        ' failure rewrote the file.
        Assert.AreEqual(lines, File.ReadAllText(Path.Combine(Dir, "rock.m3u")))
    End Sub

    ''' <summary>
    ''' The first and third lines carry an extra "Q:" prefix, while the same paths without it exist.
    ''' Both "Yes" answers accept the offered root change, and afterwards every line in rock.m3u
    ''' names an existing file.
    ''' </summary>
    <Test> Public Sub PlayOffersEveryMissingSongFoundOnAnotherDriveRoot()
        Dim songs() As String = {MakeFile("music/a.mp3"), MakeFile("music/c.mp3")}
        MakeFile("rock.m3u", "Q:" & songs(0) & vbLf & MakeFile("music/b.mp3") & vbLf & "Q:" & songs(1))
        StartProgram()
        Main.lbCurrentPlaylist.SelectedItem = "b.mp3"

        Answering(Sub() Press(Main.lbCurrentPlaylist, Keys.Enter), "Yes", "Yes")

        Dim moved() As String = File.ReadAllLines(Path.Combine(Dir, "rock.m3u"))
        StringAssert.StartsWith("Change root directory from", Boxes(1))
        Assert.IsTrue(moved.All(Function(song) File.Exists(song)))
    End Sub

    ''' <summary>
    ''' Each stored path has its first two characters replaced by "zz". For example, a path
    ''' "C:\t\a.mp3" becomes "zz\t\a.mp3". Answering with the first two characters of Dir turns it
    ''' back, and every line is rewritten.
    ''' </summary>
    <Test> Public Sub RelocateRewritesEveryPathWhenTheFirstSongIsThere()
        Dim songs() As String = {MakeFile("music/a.mp3"), MakeFile("music/b.mp3")}
        MakeFile("rock.m3u", String.Join(vbLf, songs.Select(Function(s) "zz" & Mid(s, 3))))
        StartProgram()

        Answering(Sub() Main.RelocateToolStripMenuItem.PerformClick(), Mid(Dir, 1, 2), "OK")

        CollectionAssert.AreEqual(songs, File.ReadAllLines(Path.Combine(Dir, "rock.m3u")))
        ' No rock.wpl appears, so the rewritten playlist is saved under its own .m3u name.
        Assert.IsFalse(File.Exists(Path.Combine(Dir, "rock.wpl")))
    End Sub

    <Test> Public Sub RelocateStopsWhenTheFirstSongIsNotThere()
        Dim songs() As String = {MakeFile("music/a.mp3"), MakeFile("music/b.mp3")}
        MakeFile("rock.m3u", String.Join(vbLf, songs.Select(Function(s) "zz" & Mid(s, 3))))
        StartProgram()

        ' The answer "yy" makes the first song point to a file that does not exist.
        Answering(Sub() Main.RelocateToolStripMenuItem.PerformClick(), "yy")

        ' The second box names the first song with the new prefix, and no rewrite follows.
        Assert.AreEqual("File not found:" & vbNewLine & "yy" & Mid(songs(0), 3), Boxes(1))
        Assert.IsFalse(File.Exists(Path.Combine(Dir, "rock.wpl")))
    End Sub
End Class
