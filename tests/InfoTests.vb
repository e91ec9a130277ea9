''' <summary>Moving and raising the window, the info boxes, the help window, the output folder.</summary>
Public Class InfoTests
    Inherits AppTests

    <Test> Public Sub DraggingAndActivatingTheWindowGoThroughTheUser32StandIn()
        StartProgram()

        ' Mouse downs on the form and its menu strip, and activation, must run through without
        ' throwing; the assertion checks only that the form did not turn top most.
        Raise(Main, "OnMouseDown", Mouse(MouseButtons.Left))
        Raise(Main.MenuStrip1, "OnMouseDown", Mouse(MouseButtons.Left))
        Raise(Main, "OnActivated", EventArgs.Empty)

        Assert.IsFalse(Main.TopMost)
    End Sub

    <Test> Public Sub AboutDonateAndUpdateShowTheirBoxes()
        StartProgram()

        ' Each menu item opens one box; Answering presses OK on each in turn and records its
        ' message in Boxes.
        Answering(Sub()
                      Main.AboutToolStripMenuItem.PerformClick()
                      Main.DonateToolStripMenuItem.PerformClick()
                      Main.GetUpdateToolStripMenuItem.PerformClick()
                  End Sub)

        StringAssert.StartsWith("Playlist Manager 0.9.6 by ", Boxes(0))
        StringAssert.StartsWith("If you want to donate to this project," & vbCrLf & "please mail to: ", Boxes(1))
        ' Three recorded boxes show the update item also opened exactly one.
        Assert.AreEqual(3, Boxes.Count)
    End Sub

    <Test> Public Sub HelpWindowShowsItsText()
        StartProgram()
        Dim help As New PlaylistManager.formHelp

        ' Only Show runs here; the help text is in rtxHelp once the window is shown.
        help.Show()

        StringAssert.StartsWith("Create new Playlist:", help.rtxHelp.Text)
        help.Close()
    End Sub

    <Test> Public Sub OpenFolderReportsWhatTheShellCannotOpen()
        StartProgram()

        ' Opening the output folder is expected to fail and be reported; Boxes.Single demands
        ' exactly one box.
        Answering(Sub() Main.btnOpenFolder.PerformClick())

        StringAssert.StartsWith("Could not open folder: ", Boxes.Single)
    End Sub
End Class
