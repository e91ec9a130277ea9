''' <summary>
''' Runs the program's own forms as a user would: Form1's default instance (the main form, which
''' formNew and formSettings read), on an output folder of its own named in the INI file.
''' </summary>
Public MustInherit Class AppTests
    Protected Shared ReadOnly IniFile As String = Path.Combine(Mid(Path.GetTempPath, 1, Path.GetTempPath.Length - 1), "playlistmanager.ini")
    Private Shared savedIni As Byte()
    Protected Dir As String
    Protected Answers As New List(Of String)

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
        Answers.Clear()
    End Sub

    <TearDown> Public Sub CloseAll()
        If PlaylistManager.My.MyProject.Forms.m_Form1 IsNot Nothing Then Main.Close() : Main.Dispose()
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>Shows Form1 and lets Load and Shown run.</summary>
    Protected Sub StartProgram()
        Main.Show()
        Application.DoEvents()
    End Sub
End Class
