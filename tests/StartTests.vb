''' <summary>
''' Starting the program lists only the .m3u and .wpl playlists of the folder, selects the first
''' one, and creates the videos and marked subfolders.
''' </summary>
Public Class StartTests
    Inherits AppTests

    <Test> Public Sub StartListsThePlaylistsOfTheOutputFolder()
        File.WriteAllText(Path.Combine(Dir, "rock.m3u"), "")
        File.WriteAllText(Path.Combine(Dir, "jazz.wpl"), "<smil><body><seq/></body></smil>")
        ' The .txt file is left out of the list.
        File.WriteAllText(Path.Combine(Dir, "notes.txt"), "")

        StartProgram()

        CollectionAssert.AreEquivalent({"rock.m3u", "jazz.wpl"}, Main.lbMyPlaylists.Items)
        Assert.AreEqual(Main.lbMyPlaylists.Items(0), Main.lbMyPlaylists.SelectedItem)
        Assert.IsTrue(Directory.Exists(Path.Combine(Dir, "videos")))
        Assert.IsTrue(Directory.Exists(Path.Combine(Dir, "marked")))
    End Sub
End Class
