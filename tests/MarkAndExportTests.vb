''' <summary>Marking and playing several playlists, and exporting a playlist's songs.</summary>
Public Class MarkAndExportTests
    Inherits AppTests

    <Test> Public Sub MarkedPlaylistsAreMergedIntoTempM3uAndStarted()
        ' Three songs are spread over two playlists that get marked; pop.m3u holds a fourth song,
        ' d.mp3, which must stay out of the merge.
        Dim songs() As String = {MakeFile("music/a.mp3"), MakeFile("music/b.mp3"), MakeFile("music/c.mp3")}
        MakeFile("rock.m3u", songs(0) & vbLf & songs(1))
        MakeFile("jazz.wpl", Wpl(songs(2)))
        MakeFile("pop.m3u", MakeFile("music/d.mp3"))
        ' The player path leads nowhere, so playing the marked lists ends in the "Player not
        ' found" box.
        StartProgram("[player]", "musicPlayer=/nowhere/player")

        Main.lbMyPlaylists.SelectedItem = "rock.m3u"
        ' A middle click marks rock.m3u and Button1 marks jazz.wpl; pressing Button1 twice on
        ' pop.m3u marks and unmarks it, as the expected list shows, where "*" is the mark.
        Raise(Main.lbMyPlaylists, "OnMouseClick", Mouse(MouseButtons.Middle))
        Main.lbMyPlaylists.SelectedItem = "jazz.wpl"
        Main.Button1.PerformClick()
        Main.lbMyPlaylists.SelectedItem = "pop.m3u"
        Main.Button1.PerformClick()
        Main.Button1.PerformClick()
        CollectionAssert.AreEquivalent({"*rock.m3u", "*jazz.wpl", "pop.m3u"}, Main.lbMyPlaylists.Items)
        Answering(Sub() Main.btPlayMarked.PerformClick())

        ' temp.m3u in the "marked" subfolder holds the songs of every marked playlist, one per
        ' line; AreEquivalent ignores their order.
        CollectionAssert.AreEquivalent(songs, File.ReadAllLines(Path.Combine(Dir, "marked", "temp.m3u")))
        CollectionAssert.AreEqual({"Player not found: /nowhere/player"}, Boxes)
    End Sub

    <Test> Public Sub ExportCopiesEverySongIntoAFolderNamedAfterThePlaylist()
        Dim target As String = Path.Combine(Dir, "usb")
        Directory.CreateDirectory(target)
        MakeFile("rock.m3u", MakeFile("music/a.mp3") & vbLf & MakeFile("music/b.mp3"))
        StartProgram()
        ' With SelectedPath set first, the folder dialog answered with OK hands back the target
        ' folder.
        Main.FolderBrowserDialog1.SelectedPath = target

        ' WaitForExport runs inside the action so the timer keeps answering the boxes the worker
        ' thread opens while copying.
        Answering(Sub()
                      Main.ExportSongsToToolStripMenuItem.PerformClick()
                      WaitForExport()
                  End Sub)

        CollectionAssert.AreEquivalent({"a.mp3", "b.mp3"}, Directory.GetFiles(Path.Combine(target, "rock")).Select(AddressOf Path.GetFileName))
        ' No playlist is selected here, yet the expected texts name rock.m3u; note the double
        ' space after "to" in the result text.
        CollectionAssert.AreEqual({"Export all files from Playlist rock.m3u to another place..", "2 files copied to  " & Path.Combine(target, "rock") & " successfully."}, Boxes)
        ' The progress bar must be hidden again once the worker has finished.
        Assert.IsFalse(Main.pbCopy.Visible)
    End Sub

    <Test> Public Sub ExportCountsOnlyNewCopiesAndRefusesAnEmptyPlaylist()
        Dim target As String = Path.Combine(Dir, "usb")
        Directory.CreateDirectory(target)
        MakeFile("rock.m3u", MakeFile("music/a.mp3"))
        MakeFile("empty.m3u")
        StartProgram()
        Main.FolderBrowserDialog1.SelectedPath = target

        ' The same playlist is exported twice into the same target, so on the second run a.mp3 is
        ' already there.
        For i As Integer = 1 To 2
            Answering(Sub()
                          Main.lbMyPlaylists.SelectedItem = "rock.m3u"
                          Main.ExportSongsToToolStripMenuItem.PerformClick()
                          WaitForExport()
                      End Sub)
        Next
        Main.lbMyPlaylists.SelectedItem = "empty.m3u"
        Answering(Sub() Main.ExportSongsToToolStripMenuItem.PerformClick())

        ' Each export records two boxes, so indexes 0 and 1 belong to the first run and 3 is the
        ' second run's result, which reports failure when nothing new was copied.
        Assert.AreEqual("Could not export all files.", Boxes(3))
        Assert.AreEqual("The selected Playlist is empty!", Boxes.Last)
    End Sub
End Class
