Imports System.Drawing

''' <summary>Settings, top most, languages and what the INI file keeps between starts.</summary>
Public Class SettingsTests
    Inherits AppTests

    ''' <summary>
    ''' Casts the box an Action receives so its settings controls can be reached.
    ''' </summary>
    Private Function Settings(ByVal box As Form) As PlaylistManager.formSettings
        Return CType(box, PlaylistManager.formSettings)
    End Function

    <Test> Public Sub SettingsShowTheValuesAndSaveAppliesThem()
        StartProgram()
        Dim folder As String = Nothing
        Dim flag As Image = Nothing

        ' The action runs on the settings box as it opens: it reads the folder shown, picks
        ' language 1, keeps the flag image, sets the file type and a colour, then saves.
        Answering(Sub() Main.SettingsToolStripMenuItem.PerformClick(),
                  New Action(Of Form)(Sub(box)
                                          folder = Settings(box).txPlaylistDir.Text
                                          Settings(box).cbLanguage.SelectedIndex = 1
                                          flag = Settings(box).pbLanguage.Image
                                          Settings(box).cbFileType.SelectedItem = ".wpl"
                                          Settings(box).btColorOuterBG.BackColor = Color.Red
                                          Settings(box).btSaveSettings.PerformClick()
                                      End Sub))
        ' A new playlist made after saving shows which file type took effect.
        Answering(Sub() Main.NewToolStripMenuItem.PerformClick(), "party")

        ' The dialog showed the outputPath from the INI file.
        Assert.AreEqual(Dir, folder)
        Assert.IsNotNull(flag)
        ' Saving writes languagecode=1 to the INI file, and the main form's title and colour
        ' change at once.
        StringAssert.Contains("languagecode=1", File.ReadAllText(IniFile))
        Assert.AreEqual("Playlistverwalter", Main.Text)
        Assert.AreEqual(Color.Red.ToArgb, Main.BackColor.ToArgb)
        Assert.IsTrue(File.Exists(Path.Combine(Dir, "party.wpl")))
    End Sub

    <Test> Public Sub SettingsMarkAMissingPlayerAndRestoreResetsOnlyTheControls()
        ' The music player is not the default and points nowhere, the video player is the default
        ' with no path, and the language code is 2.
        StartProgram("[player]", "defaultMusicPlayer=False", "defaultVideoPlayer=True", "musicPlayer=/nowhere/player", "videoPlayer=", "[language]", "languagecode=2")
        ' The INI text is kept to prove that Restore and closing write nothing.
        Dim ini As String = File.ReadAllText(IniFile)
        Dim seen As New List(Of Object)

        Answering(Sub() Main.SettingsToolStripMenuItem.PerformClick(),
                  New Action(Of Form)(Sub(box)
                                          ' Before Restore the music player field is visible and
                                          ' red, since its path does not exist, and the language
                                          ' index is 2.
                                          seen.AddRange({Settings(box).txMusicPlayer.Visible, Settings(box).txMusicPlayer.BackColor, Settings(box).cbLanguage.SelectedIndex})
                                          Settings(box).btColorInnerBG.BackColor = Color.Red
                                          ' Restore resets only the controls: the music player box
                                          ' is checked, the language is 0 and the inner colour is
                                          ' Lavender.
                                          Settings(box).btRestoreSettings.PerformClick()
                                          seen.AddRange({Settings(box).chkMusicPlayer.Checked, Settings(box).cbLanguage.SelectedIndex, Settings(box).btColorInnerBG.BackColor})
                                          ' Closing without Save leaves the INI file as it was.
                                          box.Close()
                                      End Sub))

        ' The six values come in the order of the two AddRange calls, three before Restore and
        ' three after.
        CollectionAssert.AreEqual({True, Color.Red, 2, True, 0, Color.Lavender}, seen)
        Assert.AreEqual(ini, File.ReadAllText(IniFile))
    End Sub

    <Test> Public Sub TopMostFollowsTheMenuAndIsLoweredForABox()
        StartProgram()
        Dim during As Boolean = True

        ' Clicking the menu item turns top most on.
        Main.TopMostToolStripMenuItem.PerformClick()
        ' While the About box is open the main form is not top most; afterwards it is again.
        Answering(Sub() Main.AboutToolStripMenuItem.PerformClick(), New Action(Of Form)(Sub(box)
                                                                                         during = Main.TopMost
                                                                                         box.Close()
                                                                                     End Sub))

        Assert.IsFalse(during)
        Assert.IsTrue(Main.TopMost)
    End Sub

    <Test> Public Sub TheLayoutIsKeptInTheIniFileForTheNextStart()
        StartProgram()
        ' Size, splitter, single-song play and top most are set; Restart closes Form1 and starts
        ' it again, and the values must come back.
        Main.Size = New Size(640, 420)
        Main.SplitContainer1.SplitterDistance = 330
        Main.PlaySingleSongToolStripMenuItem.PerformClick()
        Main.TopMostToolStripMenuItem.PerformClick()

        Restart()

        Assert.AreEqual(New Size(640, 420), Main.Size)
        Assert.AreEqual(330, Main.SplitContainer1.SplitterDistance)
        Assert.IsTrue(Main.PlaySingleSongToolStripMenuItem.Checked)
        Assert.IsTrue(Main.TopMostToolStripMenuItem.Checked)
        ' The output folder from the INI file is still there after the close rewrote the file.
        StringAssert.Contains("outputPath=" & Dir, File.ReadAllText(IniFile))
    End Sub

    <Test> Public Sub LoadIniStopsAtABadValueAndWithoutAFolderUsesTheUserProfile()
        Dim profile As String = Environment.GetEnvironmentVariable("UserProfile")
        ' "topmost=yes" is not a valid Boolean; the test shows the filetype after it is not
        ' applied, so party is made as .m3u.
        StartProgram("[other]", "topmost=yes", "filetype=.wpl")
        Assert.IsFalse(Main.TopMostToolStripMenuItem.Checked)
        Answering(Sub() Main.NewToolStripMenuItem.PerformClick(), "party")
        Assert.IsTrue(File.Exists(Path.Combine(Dir, "party.m3u")))

        Main.Close()
        Main.Dispose()
        ' With no INI file and UserProfile pointed at the test folder, the program uses its
        ' "playlists" subfolder and creates "marked" inside it.
        File.Delete(IniFile)
        Environment.SetEnvironmentVariable("UserProfile", Dir)
        Try
            StartProgram()
        Finally
            ' UserProfile is reset in Finally, so a failing start still restores it for later
            ' tests.
            Environment.SetEnvironmentVariable("UserProfile", profile)
        End Try

        Assert.IsTrue(Directory.Exists(Path.Combine(Dir, "playlists", "marked")))
        Assert.AreEqual(Path.Combine(Dir, "playlists"), Main.MusicPath)
    End Sub

    <Test> Public Sub TheLanguageCodeTranslatesMenusDialogsAndMessages()
        ' Language code 2, with both players set as default.
        StartProgram("[language]", "languagecode=2", "[player]", "defaultMusicPlayer=True", "defaultVideoPlayer=True")
        Dim newTitle As String = Nothing
        Dim settingsTitle As String = Nothing

        ' The titles are read while each box is open, and the box is then closed without saving.
        Answering(Sub() Main.NewToolStripMenuItem.PerformClick(), New Action(Of Form)(Sub(box)
                                                                                       newTitle = box.Text & " " & CType(box, PlaylistManager.formNew).lblFile.Text
                                                                                       box.Close()
                                                                                   End Sub))
        Answering(Sub() Main.SettingsToolStripMenuItem.PerformClick(), New Action(Of Form)(Sub(box)
                                                                                            settingsTitle = box.Text & " " & Settings(box).btSaveSettings.Text
                                                                                            box.Close()
                                                                                        End Sub))
        Answering(Sub() Main.DonateToolStripMenuItem.PerformClick())

        ' The expected texts are the program's own for language code 2, compared as they stand.
        Assert.AreEqual("Schmorn", Main.FileToolStripMenuItem.Text)
        Assert.AreEqual("markierte ospün", Main.btPlayMarked.Text)
        Assert.AreEqual("listn zamspön", Main.ToolTip1.GetToolTip(Main.Button1))
        Assert.AreEqual("Neiche Abspülistn Schmorn:", newTitle)
        Assert.AreEqual("Umstöhn Speichan", settingsTitle)
        StringAssert.StartsWith("Wenns spendn woin,", Boxes(0))
    End Sub

    <Test> Public Sub ALanguageCodeOutOfRangeFallsBackToEnglish()
        ' Code 7 is out of range, so the language falls back to 0 and the menus show English.
        StartProgram("[language]", "languagecode=7")

        Assert.AreEqual(0, Main.language)
        Assert.AreEqual("File", Main.FileToolStripMenuItem.Text)
    End Sub
End Class
