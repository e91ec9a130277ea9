''' <summary>The three slips mended after the first build: each failed before its mend.</summary>
Public Class SlipTests
    Inherits AppTests

    ''' <summary>
    ''' Two playlists of different lengths are marked, three songs and one song, so the temporary
    ''' playlist can only pass if it takes the songs of every marked list and not just the first or
    ''' last one.
    ''' </summary>
    <Test> Public Sub PlayMarkedWritesEveryMarkedSongIntoTempWpl()
        Dim songs() As String = {MakeFile("music/a.mp3"), MakeFile("music/b.mp3"), MakeFile("music/c.mp3"), MakeFile("music/d.mp3")}
        MakeFile("long.m3u", String.Join(vbLf, songs.Take(3)))
        MakeFile("short.m3u", songs(3))
        ' The configured file type is .wpl while both marked playlists are .m3u files.
        StartProgram("[other]", "filetype=.wpl")
        For Each name As String In {"long.m3u", "short.m3u"}
            Main.lbMyPlaylists.SelectedItem = name
            Main.Button1.PerformClick()
        Next

        Answering(Sub() Main.btPlayMarked.PerformClick())

        ' AreEquivalent ignores order, so the test checks which full paths landed in temp.wpl, not
        ' their sequence.
        CollectionAssert.AreEquivalent(songs, WplSongs(Path.Combine(Dir, "marked", "temp.wpl")))
    End Sub

    ''' <summary>
    ''' The language combo is set to index 1 and the video player box is unchecked before the button
    ''' is clicked. The dialog callback records the dialog's caption and closes the dialog so the
    ''' click can return.
    ''' </summary>
    <Test> Public Sub VideoPlayerDialogIsTitledInTheChosenLanguage()
        StartProgram()
        Dim settings As New PlaylistManager.formSettings
        settings.Show()
        settings.cbLanguage.SelectedIndex = 1
        settings.chkVideoPlayer.Checked = False
        Dim title As String = Nothing

        Answering(Sub() settings.btVideoPlayer.PerformClick(),
                  New Action(Of Form)(Sub(dialog)
                                          title = dialog.Text
                                          dialog.Close()
                                      End Sub))
        settings.Close()

        ' The expected caption is entry 1 of sChooseVideoPlayer, the same index as the chosen
        ' language.
        Assert.AreEqual(Main.sChooseVideoPlayer(1), title)
    End Sub

    ''' <summary>
    ''' Each playlist is exported while the configured type is the other format, .wpl under .m3u and
    ''' .m3u under .wpl, so every song is found only if the file is parsed by its own extension. The
    ''' songs end up in a subfolder named after the playlist without its extension.
    ''' </summary>
    <Test> Public Sub ExportReadsThePlaylistByItsOwnExtension()
        Dim target As String = Path.Combine(Dir, "usb")
        Directory.CreateDirectory(target)
        MakeFile("rock.wpl", Wpl(MakeFile("music/a.mp3"), MakeFile("music/b.mp3")))
        MakeFile("jazz.m3u", MakeFile("music/c.mp3"))

        StartProgram("[other]", "filetype=.m3u")
        Export("rock.wpl", target)
        ' The first form is closed and disposed before the restart, so the second StartProgram
        ' builds a form that reads the new file type setting.
        Main.Close()
        Main.Dispose()
        StartProgram("[other]", "filetype=.wpl")
        Export("jazz.m3u", target)

        CollectionAssert.AreEquivalent({"a.mp3", "b.mp3"}, Directory.GetFiles(Path.Combine(target, "rock")).Select(AddressOf Path.GetFileName))
        CollectionAssert.AreEquivalent({"c.mp3"}, Directory.GetFiles(Path.Combine(target, "jazz")).Select(AddressOf Path.GetFileName))
    End Sub

    ''' <summary>
    ''' SelectedPath is preset on the folder browser, and WaitForExport runs inside the same
    ''' Answering call as the click, so any box raised during the copy is answered there.
    ''' </summary>
    Private Sub Export(ByVal playlist As String, ByVal target As String)
        Main.lbMyPlaylists.SelectedItem = playlist
        Main.FolderBrowserDialog1.SelectedPath = target
        Answering(Sub()
                      Main.ExportSongsToToolStripMenuItem.PerformClick()
                      WaitForExport()
                  End Sub)
    End Sub
End Class
