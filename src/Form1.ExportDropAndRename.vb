' Exports the songs of the open playlist into a new folder named after it, and handles the other
' playlist edits and window behaviour of the main form. Export runs in a fixed order. The click
' handler creates the folder and sizes pbCopy to the song count, then starts BackgroundWorkerCopy
' with a CopyDirParameter. DoWork copies each song, sends the running count to ProgressChanged,
' and RunWorkerCompleted hides the bar and cancel button. Edits elsewhere read and change the
' shared CurrentPlaylist list, then write it back with Savefile for .wpl or SavefileM3U for .m3u.
' The playlist named in txCurrentPlaylist lives under playlistPath, and every message is looked up
' by the language index.
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "EXPORT AND HELP"
    Private Sub ExportSongsToToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportSongsToToolStripMenuItem.Click
        ' Or does not short-circuit, so CheckPlaylist runs even for an empty name. An empty name
        ' or a count below 1 ends the export before any dialog opens.
        If txCurrentPlaylist.Text = "" Or CheckPlaylist(txCurrentPlaylist.Text) < 1 Then
            showMessage(sTheSelectedPlaylistIsEmpty(language) & "!", sError(language), "warning")
            Exit Sub
        End If
        showMessage(sExportAllFilesFromPlaylist(language) & " " & txCurrentPlaylist.Text & " " & sToAnotherPlace(language) & "..", "Info", "info")
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        FolderBrowserDialog1.ShowDialog()
        Dim copyDirname As String = FolderBrowserDialog1.SelectedPath
        ' An empty selected path ends the export without creating any folder.
        If copyDirname = "" Then
            Exit Sub
        Else
            Try
                ' The target is a subfolder named after the playlist without its extension. For
                ' example, "D:\Music" and "Party.wpl" give "D:\Music\Party". CreateDirectory does
                ' nothing if the folder exists, so a repeat export reuses it and DoWork skips
                ' songs already there.
                copyDirname = System.IO.Path.Combine(copyDirname, System.IO.Path.GetFileNameWithoutExtension(txCurrentPlaylist.Text))
                System.IO.Directory.CreateDirectory(copyDirname)
            Catch ex As Exception
                ' If the folder cannot be created, the export stops here, before the worker is
                ' started.
                showMessage(sCouldNotCreateDir(language) & ": " & System.IO.Path.Combine(copyDirname, txCurrentPlaylist.Text) & vbNewLine & ex.Message, sError(language), "error")
                Exit Sub
            End Try
        End If

        Dim param As New CopyDirParameter()
        param.CopyDirname = copyDirname

        ' If a copy is already running, this export is ignored, although its folder was already
        ' created above.
        If Not BackgroundWorkerCopy.IsBusy Then
            pbCopy.Visible = True
            btCancleCopy.Visible = True
            ' Maximum is the song count, not 100, because DoWork reports a raw count of copied
            ' files. With 40 songs and 10 copied, the bar stands at 10 of 40.
            pbCopy.Maximum = CheckPlaylist(System.IO.Path.Combine(playlistPath, txCurrentPlaylist.Text))
            pbCopy.UseWaitCursor = True
            pbCopy.BringToFront()
            pbCopy.Update()

            ' RunWorkerAsync returns at once; the copying runs in DoWork on a worker thread.
            BackgroundWorkerCopy.RunWorkerAsync(param)
        End If
    End Sub
    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' The help window opens modeless at the same screen position as this form.
        Dim frm As New formHelp
        frm.Location = Me.Location
        frm.Show()
    End Sub
#End Region
    Private Sub txFilter2_Resize(sender As Object, e As System.EventArgs) Handles txFilter2.Resize
        ' Keeps the clear button at the right end of the filter box and at its height, so it stays
        ' over the box's right edge after a resize.
        btClearFilter2.SetBounds(txFilter2.Location.X + txFilter2.Width - btClearFilter2.Width, txFilter2.Location.Y, btClearFilter2.Width, txFilter2.Height)
    End Sub
    Private Sub txFilter_Resize(sender As Object, e As System.EventArgs) Handles txFilter.Resize
        ' Same placement rule as for txFilter2: right-aligned, full height of the box.
        btClearFilter.SetBounds(txFilter.Location.X + txFilter.Width - btClearFilter.Width, txFilter.Location.Y, btClearFilter.Width, txFilter.Height)
    End Sub
    Private Sub btnOpenFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenFolder.Click
        Try
            ' Passing a folder path to Process.Start opens the folder in the Windows shell.
            System.Diagnostics.Process.Start(playlistPath)
        Catch ex As Exception
            showMessage(sCouldNotOpenFolder(language) & ": " & ex.Message, sError(language), "warning")
        End Try

    End Sub
    Private Sub lbCurrentPlaylist_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles lbCurrentPlaylist.DragEnter
        ' Only file drops get an effect; any other data is refused, and DragDrop is not raised for
        ' it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All
    End Sub
    Private Sub lbCurrentPlaylist_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles lbCurrentPlaylist.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' FileDrop data is an array of full paths, one per dropped item.
            Dim filepaths() As String = e.Data.GetData(DataFormats.FileDrop)
            ' The playlist is saved only when AddSongs reports success. The format follows the
            ' playlist extension, compared case-sensitively, so ".WPL" saves nothing.
            If AddSongs(filepaths) Then
                If System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
                    Savefile()
                ElseIf System.IO.Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
                    SavefileM3U()
                End If
            End If
        End If
    End Sub
    Private Sub lbMyPlaylists_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles lbMyPlaylists.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All
    End Sub
    Private Sub lbMyPlaylists_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles lbMyPlaylists.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim filepath() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim rowind As Integer
            For rowind = 0 To filepath.Length - 1
                Try
                    ' Files other than .wpl and .m3u are skipped silently. File.Copy does not
                    ' overwrite, so a name that already exists throws; the catch reports it and
                    ' the drop goes on with the next file.
                    If System.IO.Path.GetExtension(filepath(rowind)) = ".wpl" Or System.IO.Path.GetExtension(filepath(rowind)) = ".m3u" Then System.IO.File.Copy(filepath(rowind), System.IO.Path.Combine(playlistPath, System.IO.Path.GetFileName(filepath(rowind))))
                Catch ex As Exception
                    showMessage(ex.Message, sError(language), "error")
                End Try
            Next
            ' The list is reloaded once, after every dropped file has been tried, so copied
            ' playlists appear even if some copies failed.
            ReloadMyPlaylists()
        End If
    End Sub

    'ANITHREADING WITH BACKGROUNDWORKER
    Private Sub BackgroundWorkerCopy_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerCopy.DoWork
        ' Do some time-consuming work on this thread.

        Dim param As CopyDirParameter = e.Argument

        ' NumExportedSongs is the final result: -1 when the playlist file is missing or the XML
        ' cannot be read, otherwise the number of newly copied songs.
        Dim NumExportedSongs As Integer
        ' CopyError becomes -1 as soon as any single copy throws. The loop still goes on, but the
        ' final message then reports failure even if other songs were copied.
        Dim CopyError As Integer
        CopyError = 0
        ' Counts only files newly copied. Songs already in the target folder are skipped and are
        ' not counted.
        Dim NumCopiedSongs As Integer

        Dim Xtr As XmlReader

        ' If the playlist has neither extension, NumExportedSongs stays 0, and the failure message
        ' is shown below.
        If FileIO.FileSystem.FileExists(System.IO.Path.Combine(playlistPath, txCurrentPlaylist.Text)) = False Then
            NumExportedSongs = -1
        ElseIf Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then

            Try
                ' With XmlResolver set to Nothing, the reader resolves no external DTDs or
                ' entities while reading.
                Xtr = New XmlTextReader(System.IO.Path.Combine(playlistPath, txCurrentPlaylist.Text)) With {.XmlResolver = Nothing}
                With Xtr

                    Do While .Read

                        Select Case .NodeType


                            Case XmlNodeType.Element

                                If .AttributeCount > 0 Then

                                    ' Every attribute named "src" on any element is taken as a
                                    ' song path.
                                    Do While .MoveToNextAttribute

                                        Select Case .Name

                                            Case "src"

                                                Try
                                                    ' Only the file name is used for the target. So
                                                    ' "C:\A\x.mp3" and "D:\B\x.mp3" give one copy and a
                                                    ' count of 1; the second is skipped as already
                                                    ' present.
                                                    If File.Exists(System.IO.Path.Combine(param.CopyDirname, System.IO.Path.GetFileName(.Value))) = False Then
                                                        System.IO.File.Copy(.Value, System.IO.Path.Combine(param.CopyDirname, System.IO.Path.GetFileName(.Value)))

                                                        ' Allow the UI to repaint before performing the next bit of work.
                                                        NumCopiedSongs += 1
                                                        ' The count goes in the percentage argument, and
                                                        ' ProgressChanged uses it directly as the bar value.
                                                        BackgroundWorkerCopy.ReportProgress(NumCopiedSongs)
                                                    End If
                                                Catch ex As Exception
                                                    CopyError = -1
                                                End Try

                                                ' Cancellation is checked after each src attribute.
                                                ' The jump to eof still closes the reader, and the
                                                ' count so far becomes the result.
                                                If BackgroundWorkerCopy.CancellationPending Then
                                                    e.Cancel = True
                                                    GoTo eof
                                                End If

                                        End Select

                                    Loop

                                End If
                        End Select
                    Loop

' Reached both at the end of the document and on cancellation, so the reader is closed on either
' path.
eof:                'Close the reader
                    .Close()

                End With
                NumExportedSongs = NumCopiedSongs
            Catch ex As Exception
                ' A read or parse error makes the result -1, even when some songs were already
                ' copied.
                If Xtr IsNot Nothing Then Xtr.Close()
                NumExportedSongs = -1
            End Try
        ElseIf Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
            ' ReadAllLines is outside any Try. If it throws, the exception leaves DoWork, the
            ' BackgroundWorker passes it to RunWorkerCompleted, and no message is shown here.
            Dim allLinesM3U() As String = System.IO.File.ReadAllLines(System.IO.Path.Combine(playlistPath, txCurrentPlaylist.Text))
            For Each nowLineM3U As String In allLinesM3U
                Try
                    ' Each line is treated as a source path. A header line or a blank line names
                    ' no existing file, so File.Copy throws and sets CopyError.
                    If File.Exists(System.IO.Path.Combine(param.CopyDirname, System.IO.Path.GetFileName(nowLineM3U))) = False Then
                        System.IO.File.Copy(nowLineM3U, System.IO.Path.Combine(param.CopyDirname, System.IO.Path.GetFileName(nowLineM3U)))

                        ' Allow the UI to repaint before performing the next bit of work.
                        NumCopiedSongs += 1
                        BackgroundWorkerCopy.ReportProgress(NumCopiedSongs)

                    End If

                Catch ex As Exception
                    CopyError = -1
                End Try
                ' Checked after every line; Exit For keeps the count reached so far.
                If BackgroundWorkerCopy.CancellationPending Then
                    e.Cancel = True
                    Exit For
                End If

            Next
            NumExportedSongs = NumCopiedSongs
        End If

        ' Below 1 covers three cases: the playlist is missing, the XML failed, or no file was
        ' newly copied. A song that failed to copy also counts as not exported.
        If NumExportedSongs < 1 Or CopyError = -1 Then
            ' This box is shown from the worker thread, so DoWork does not return, and the bar
            ' stays visible, until the user closes it.
            MessageBox.Show(sNotAllSongsExported(language) & ".", sError(language), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            MessageBox.Show(NumExportedSongs.ToString & " " & sXfilesCopiedTo(language) & " " & param.CopyDirname & " " & sSuccessfullyCopied(language) & ".", "Info!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        Try
            ' The target folder is opened whatever the outcome, including after cancellation; a
            ' failure to open it is ignored.
            System.Diagnostics.Process.Start(param.CopyDirname)
        Catch ex As Exception

        End Try


    End Sub
    Private Sub BackgroundWorkerCopy_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerCopy.ProgressChanged
        ' Change the value of the ProgressBar to the BackgroundWorker progress.
        pbCopy.Value = e.ProgressPercentage
        ' Refresh repaints the bar at once instead of waiting for the next paint message.
        pbCopy.Refresh()
    End Sub
    Private Sub BackgroundWorkerCopy_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerCopy.RunWorkerCompleted
        ' Runs after DoWork returns for any reason: normal end, cancellation or exception.
        pbCopy.Visible = False
        btCancleCopy.Visible = False
    End Sub
    ''' <summary>
    ''' CancelAsync only sets CancellationPending. A copy already in progress finishes, and the loop
    ''' stops at its next check.
    ''' </summary>
    Private Sub btCancleCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancleCopy.Click
        ' Cancel the asynchronous operation.
        BackgroundWorkerCopy.CancelAsync()
    End Sub
    Private Sub SaveAsM3uToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsM3uToolStripMenuItem.Click
        ' Always writes M3U, whatever format the playlist was loaded from.
        SavefileM3U()
    End Sub

    Private Sub SaveToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripMenuItem1.Click
        ' Chooses the format from the Filetype field, not from the extension in txCurrentPlaylist,
        ' unlike the other save calls here.
        If Filetype = ".wpl" Then
            Savefile()
        ElseIf Filetype = ".m3u" Then
            SavefileM3U()
        End If
    End Sub
    Private Sub btMoveSongDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoveSongDown.Click
    End Sub
    Private Sub btMoveSongUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoveSongUp.Click
    End Sub
    Private Sub btDeleteFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeleteFile.Click
        ' Only the first selected item is used.
        If lbCurrentPlaylist.SelectedItems.Count = 0 Then Exit Sub
        Dim i As Integer
        While CurrentPlaylist.Count - 1 > i 'Schleife durchlaufen lassen, bis das letzte Item erreicht ist
            ' Matches by file name only, so every entry ending in the same name is marked. Entries
            ' are overwritten with "$empty" rather than removed, so CurrentPlaylist keeps its
            ' length.
            If Path.GetFileName(CurrentPlaylist(i)) = lbCurrentPlaylist.SelectedItems(0) Then CurrentPlaylist(i) = "$empty"
            i = i + 1
        End While

        ' Only the selected list box row is removed; CurrentPlaylist still holds the marked
        ' entries.
        lbCurrentPlaylist.Items.Remove(lbCurrentPlaylist.SelectedItem)

        If Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
            Savefile()
        ElseIf Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
            SavefileM3U()
        End If
    End Sub
    Private Sub lbCurrentPlaylist_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbCurrentPlaylist.SelectedIndexChanged

    End Sub

#Region "MOVE FORM"
    ''' <summary>
    ''' Left-dragging the client area moves the window. ReleaseCapture releases the mouse, and
    ''' wParam HT_CAPTION makes Windows treat the press as a press on the title bar.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
        End If
    End Sub
    Private Sub MenuStrip1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MenuStrip1.MouseDown
        ' Pressing on an empty part of the menu strip moves the window in the same way as the form
        ' itself.
        If e.Button = MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
        End If
    End Sub
#End Region 'just moving the form
    Private Sub TopMostToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopMostToolStripMenuItem.Click
        ' The window follows the menu item's checked state as it stands after the click.
        Me.TopMost = TopMostToolStripMenuItem.Checked
    End Sub
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Paints the form before the playlists are loaded, so the window is visible while
        ' ReloadMyPlaylists runs.
        Me.Update()
        ReloadMyPlaylists()
        Cursor = Cursors.Arrow
    End Sub
    Private Sub RelocateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelocateToolStripMenuItem.Click
        ' Takes the first two characters of the first song path as the current root, e.g. "C:"
        ' from "C:\Music\a.mp3".
        Dim CurrentPart = Mid(CurrentPlaylist(0), 1, 2)
        Dim NewPart = InputBox(sRelocateTo(language) & ":", sRelocate(language), CurrentPart)
        ' Nothing changes unless the input is exactly two characters and differs from the current
        ' root, e.g. "E:".
        If CurrentPart = NewPart Or NewPart.Length <> 2 Then Exit Sub
        Dim i As Integer
        ' Only the first song is checked in the new place. "E:" plus "\Music\a.mp3" must exist
        ' before any path is rewritten.
        If Not File.Exists(NewPart & Mid(CurrentPlaylist(0), 3, CurrentPlaylist(i).Length)) Then
            showMessage(sFileNotFound(language) & ":" & vbNewLine & NewPart & Mid(CurrentPlaylist(0), 3, CurrentPlaylist(i).Length), sError(language), "warning")
            Exit Sub
        End If
        While CurrentPlaylist.Count - 1 > i
            ' Mid from position 3 keeps everything after the old two-character root, and the new
            ' root is put in front.
            CurrentPlaylist(i) = NewPart & Mid(CurrentPlaylist(i), 3, CurrentPlaylist(i).Length)
            i = i + 1
        End While
        ' Any playlist that is not .m3u is written with Savefile.
        If Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then SavefileM3U() Else Savefile()
    End Sub
    Private Sub BackgroundWorkerReloadPlaylists_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ReloadMyPlaylists()
    End Sub
    Private Sub BackgroundWorkerReloadPlaylists_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MessageBox.Show("!!! fertig")
    End Sub
    Private Sub BackgroundWorkerSelectSong_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' autosafe stays True for the whole run and is reset at the end, also after an error,
        ' because the catch does not rethrow.
        autosafe = True
        Dim TMP As String
        Dim AllDrives() As String = getDrives()
        Dim i As Integer
        Dim i2 As Integer
        Try
            While CurrentPlaylist.Count - 1 > i
                If Not File.Exists(CurrentPlaylist(i)) Then
                    i2 = 0
                    While i2 < AllDrives.Count
                        ' Each drive from getDrives is put in front of the path without its first
                        ' two characters. If the file exists there, the user is asked whether to
                        ' switch roots.
                        If File.Exists(AllDrives(i2) & Mid(CurrentPlaylist(i), 3, CurrentPlaylist(i).Length)) Then
                            Dim res = CType(MessageBox.Show(sChangeRootDirFrom(language) & " " & Path.GetPathRoot(CurrentPlaylist(i)) & " " & sTo(language) & " " & AllDrives(i2) & "?", sFileNotFound(language), MessageBoxButtons.YesNo, MessageBoxIcon.Question), MsgBoxResult)
                            If res = vbYes Then
                                CurrentPlaylist(i) = AllDrives(i2) & Mid(CurrentPlaylist(i), 3, CurrentPlaylist(i).Length)
                            Else
                                ' Answering No stops the search for this song; the remaining
                                ' drives are not tried.
                                Exit While
                            End If
                        End If
                        i2 = i2 + 1
                    End While
                End If
                ' The song matching the selected name is swapped to index 0. If it stood at index
                ' 3, entries 0 and 3 exchange places.
                If Path.GetFileName(CurrentPlaylist(i)) = lbCurrentPlaylist.SelectedItems(0) Then
                    TMP = CurrentPlaylist(i)
                    CurrentPlaylist(i) = CurrentPlaylist(0)
                    CurrentPlaylist(0) = TMP
                End If
                i = i + 1
            End While
            Dim AnzahlSongs As Integer = CheckPlaylist(txCurrentPlaylist.Text)
            If Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
                Savefile()
            ElseIf Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
                SavefileM3U()
            End If
            Dim AnzahlSongs2 As Integer = CheckPlaylist(txCurrentPlaylist.Text)
            If Path.GetExtension(txCurrentPlaylist.Text) = ".wpl" Then
                ' After saving, the playlist is read back in its own format, so the loaded state
                ' matches the file just written.
                XMLReader(txCurrentPlaylist.Text)
            ElseIf Path.GetExtension(txCurrentPlaylist.Text) = ".m3u" Then
                M3UReader(txCurrentPlaylist.Text)
            End If

            ' start receives the full path of the playlist, which now begins with the selected
            ' song.
            start(Path.Combine(playlistPath, txCurrentPlaylist.Text))
        Catch ex As Exception
            showMessage(sErrorWhileProcessing(language) & ": " & ex.Message, sError(language), "warning")
        End Try
        autosafe = False
    End Sub
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim ownWindow As IntPtr = FindWindow(Me.Text, Me.Text) 'Gets the handle of the own window
        ' Briefly making the form topmost lifts it above other windows. The next line restores the
        ' user's TopMost choice.
        Me.TopMost = True 'Go to topmost
        Me.Refresh()
        Me.TopMost = TopMostToolStripMenuItem.Checked 'Go back to non-topmost(return status)
        ' SetForegroundWindow is called only when FindWindow returned a handle.
        If ownWindow <> IntPtr.Zero Then
            SetForegroundWindow(ownWindow) 'Set the own window to the foreground window
        End If
    End Sub
    Private Sub RenameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        If txCurrentPlaylist.Text = "" Then Exit Sub
        Dim Ext As String = Path.GetExtension(txCurrentPlaylist.Text)
        Me.TopMost = False 'Set Form1.TopMost to False because the InputBox should not be hidden by Form1 
        Dim newName As String = InputBox("", sRename(language), txCurrentPlaylist.Text)
        Me.TopMost = TopMostToolStripMenuItem.Checked 'Set Form1.TopMost back to last state
        If newName = "" Then Exit Sub
        ' The old extension is added when the new name lacks it. "Road" becomes "Road.wpl";
        ' "Road.m3u" for a .wpl playlist becomes "Road.m3u.wpl".
        If Not Path.GetExtension(newName) = Ext Then newName = newName & Ext
        Try
            ' File.Move fails if the target name already exists. The error is shown, and the list
            ' is not reloaded.
            File.Move(Path.Combine(playlistPath, txCurrentPlaylist.Text), Path.Combine(playlistPath, newName))
        Catch ex As Exception
            showMessage(ex.Message, sError(language), "error")
            Exit Sub
        End Try
        ReloadMyPlaylists()
        Try
            ' Re-selects the renamed playlist after the reload; if that fails, the error is
            ' ignored.
            lbMyPlaylists.SelectedItem = newName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If Me.WindowState = FormWindowState.Minimized Then
        End If
    End Sub

    ''' <summary>
    ''' Carries the export target folder from the click handler to DoWork as the RunWorkerAsync
    ''' argument.
    ''' </summary>
    Public Structure CopyDirParameter
        Public CopyDirname As String
    End Structure
End Class
