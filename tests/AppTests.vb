Imports System.Reflection

''' <summary>
''' Runs the program's own forms as a user would: Form1's default instance (the main form, which
''' formNew and formSettings read), on an output folder of its own named in the INI file.
''' </summary>
Public MustInherit Class AppTests
    Protected Shared ReadOnly IniFile As String = Path.Combine(Mid(Path.GetTempPath, 1, Path.GetTempPath.Length - 1), "playlistmanager.ini")
    Private Shared savedIni As Byte()
    Protected Dir As String
    ''' <summary>The texts of the boxes answered, a message box's message or an input box's prompt.</summary>
    Protected Boxes As New List(Of String)

    Protected ReadOnly Property Main As PlaylistManager.Form1
        Get
            Return PlaylistManager.My.MyProject.Forms.Form1
        End Get
    End Property

    <OneTimeSetUp> Public Sub KeepUsersIni()
        If File.Exists(IniFile) Then savedIni = File.ReadAllBytes(IniFile)
    End Sub

    <OneTimeTearDown> Public Sub RestoreUsersIni()
        If savedIni IsNot Nothing Then File.WriteAllBytes(IniFile, savedIni) Else File.Delete(IniFile)
    End Sub

    <SetUp> Public Sub NewOutputFolder()
        Dir = Path.Combine(Path.GetTempPath, "pmtest-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        File.WriteAllText(IniFile, "[locations]" & vbLf & "outputPath=" & Dir & vbLf)
        Boxes.Clear()
    End Sub

    <TearDown> Public Sub CloseAll()
        If PlaylistManager.My.MyProject.Forms.m_Form1 IsNot Nothing Then Main.Close() : Main.Dispose()
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>Shows Form1 and lets Load and Shown run; iniLines are added to the INI file first.</summary>
    Protected Sub StartProgram(ByVal ParamArray iniLines() As String)
        If iniLines.Length > 0 Then File.AppendAllLines(IniFile, iniLines)
        Main.Show()
        Application.DoEvents()
    End Sub

    Protected Sub Restart()
        Main.Close()
        Main.Dispose()
        StartProgram()
    End Sub

    ''' <summary>Writes a file, and its folder, under the test's output folder; returns its path.</summary>
    Protected Function MakeFile(ByVal name As String, Optional ByVal text As String = "") As String
        Dim filePath As String = Path.Combine(Dir, name)
        Directory.CreateDirectory(Path.GetDirectoryName(filePath))
        File.WriteAllText(filePath, text)
        Return filePath
    End Function

    Protected Function Wpl(ByVal ParamArray songs() As String) As String
        Return "<smil><body><seq>" & String.Concat(songs.Select(Function(s) "<media src=""" & s & """/>")) & "</seq></body></smil>"
    End Function

    ''' <summary>The media src of a .wpl file.</summary>
    Protected Function WplSongs(ByVal filePath As String) As String()
        Return Xml.Linq.XDocument.Load(filePath).Descendants("media").Select(Function(m) m.Attribute("src").Value).ToArray
    End Function

    ''' <summary>The names the song list shows.</summary>
    Protected Function SongList() As String()
        Return Main.lbCurrentPlaylist.Items.Cast(Of String).ToArray
    End Function

    ''' <summary>
    ''' Runs action and answers each modal box that opens meanwhile, in turn: a text is typed into
    ''' the box's text field, or names the button to press (OK when the box has no such button);
    ''' an Action(Of Form) does what it says with the box.
    ''' </summary>
    Protected Sub Answering(ByVal action As Action, ByVal ParamArray answers() As Object)
        Dim queue As New Queue(Of Object)(answers)
        Dim handled As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList
                    If Not box.Modal OrElse handled.Contains(box) Then Continue For
                    handled.Add(box)
                    Dim answer As Object = If(queue.Count > 0, queue.Dequeue, "OK")
                    Dim reply As Action(Of Form) = If(TryCast(answer, Action(Of Form)), Sub(b) AnswerBox(b, CStr(answer)))
                    ' A box that the export's worker thread opened is answered on that thread.
                    If box.InvokeRequired Then box.BeginInvoke(reply, box) Else reply(box)
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
    End Sub

    Private Sub AnswerBox(ByVal box As Form, ByVal text As String)
        Dim message As FieldInfo = box.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim controls As List(Of Control) = AllControls(box)
        Dim field As TextBox = controls.OfType(Of TextBox).FirstOrDefault
        If message IsNot Nothing Then
            Boxes.Add(CStr(message.GetValue(box)))
        ElseIf field IsNot Nothing Then
            Boxes.Add(String.Join(" ", controls.OfType(Of Label).Select(Function(l) l.Text)))
        End If
        Dim button As Button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = text)
        If button Is Nothing And field IsNot Nothing Then field.Text = text
        If button Is Nothing Then button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" Or b.Text = ">")
        If button Is Nothing Then box.Close() Else button.PerformClick()
    End Sub

    Private Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>Raises a control's event as a key or the mouse would, through its On... method.</summary>
    Protected Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    Protected Sub Press(ByVal target As Control, ByVal key As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Protected Sub Drop(ByVal target As Control, ByVal ParamArray files() As String)
        Raise(target, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
    End Sub

    Protected Function Mouse(ByVal button As MouseButtons, Optional ByVal clicks As Integer = 1) As MouseEventArgs
        Return New MouseEventArgs(button, clicks, 0, 0, 0)
    End Function

    ''' <summary>Waits, with the message loop running, until the export's worker is done.</summary>
    Protected Sub WaitForExport()
        Dim until As Date = Date.Now.AddSeconds(20)
        Do While Main.BackgroundWorkerCopy.IsBusy And Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Application.DoEvents()
    End Sub
End Class
