' Lets the user edit the program's settings and persists them to an INI file through INIhelper's
' profile-string calls. On load, the form seeds its controls from Form1's live state, overlays
' values read from the INI file, and then localizes its captions from Form1's string tables
' indexed by Form1.language. Save writes every control back under the sections locations, layout,
' player, language and other, then closes the form. The INI path in iniSettings is set only in the
' Load handler, so reads and writes depend on Load having run first.
Imports System.IO
Public Class formSettings
    ''' <summary>
    ''' Holds only the INI file name; every read and write passes iniSettings.iniFileName to the
    ''' static INIhelper profile functions.
    ''' </summary>
    Dim iniSettings As New INIhelper

    Private Sub btColorOuterBG_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub btSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveSettings.Click

        ' The platform's separator is used so the saved output path always ends in one, e.g.
        ' "C:\Music" is stored as "C:\Music\".
        Dim sBackSlash As String = Path.DirectorySeparatorChar.ToString

        ' The output path is written only when the folder exists; otherwise the key keeps its
        ' previous value in the file.
        If System.IO.Directory.Exists(txPlaylistDir.Text) Then
            If Not txPlaylistDir.Text.EndsWith(sBackSlash) Then
                txPlaylistDir.Text = txPlaylistDir.Text & sBackSlash
            End If
            INIhelper.WritePrivateProfileString("locations", "outputPath", txPlaylistDir.Text, iniSettings.iniFileName)
        End If

        ' Colors are stored as the signed ARGB integer in text, e.g. Color.Black is saved as
        ' -16777216, which Color.FromArgb can turn back into the same color.
        INIhelper.WritePrivateProfileString("layout", "ColorOuterBG", btColorOuterBG.BackColor.ToArgb().ToString(), iniSettings.iniFileName)
        INIhelper.WritePrivateProfileString("layout", "ColorInnerBG", btColorInnerBG.BackColor.ToArgb().ToString(), iniSettings.iniFileName)
        INIhelper.WritePrivateProfileString("layout", "ColorInnerFG", btColorInnerFG.BackColor.ToArgb().ToString(), iniSettings.iniFileName)
        INIhelper.WritePrivateProfileString("player", "defaultMusicPlayer", chkMusicPlayer.Checked.ToString(), iniSettings.iniFileName)
        INIhelper.WritePrivateProfileString("player", "musicPlayer", txMusicPlayer.Text, iniSettings.iniFileName)
        INIhelper.WritePrivateProfileString("player", "defaultVideoPlayer", chkVideoPlayer.Checked.ToString(), iniSettings.iniFileName)
        INIhelper.WritePrivateProfileString("player", "videoPlayer", txVideoPlayer.Text, iniSettings.iniFileName)
        ' The language is stored by its combo position, e.g. "1", not by name, so reordering the
        ' combo items changes what a saved code means.
        INIhelper.WritePrivateProfileString("language", "languagecode", cbLanguage.SelectedIndex.ToString, iniSettings.iniFileName)
        INIhelper.WritePrivateProfileString("other", "filetype", CStr(cbFileType.SelectedItem), iniSettings.iniFileName)
        Me.Close()
    End Sub

    Private Sub formSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come first, since every INI read below and the later save use this file name.
        iniSettings.iniFileName = Form1.sINIFILE
        txPlaylistDir.Text = Form1.MusicPath
        btColorOuterBG.BackColor = Form1.BackColor
        btColorInnerBG.BackColor = Form1.lbCurrentPlaylist.BackColor
        btColorInnerFG.BackColor = Form1.lbCurrentPlaylist.ForeColor
        ' Setting index 0 fires cbLanguage_SelectedIndexChanged, which resets Form1.language to 0
        ' until the stored code is applied below.
        cbLanguage.SelectedIndex = 0
        cbFileType.SelectedIndex = 0

        ' Any parse failure leaves the rest of the keys unread and keeps the values set above.
        ' Boolean.Parse throws on a missing or empty key, so a file without defaultMusicPlayer
        ' skips everything after it.
        Try
            Dim i As Integer
            Dim sb As New System.Text.StringBuilder(255)
            ' GetPrivateProfileString copies at most sb.Capacity characters into sb; a fresh
            ' 255-character builder is made before each key so no earlier text remains.
            i = INIhelper.GetPrivateProfileString("player", "defaultMusicPlayer", "", sb, sb.Capacity, iniSettings.iniFileName)
            chkMusicPlayer.Checked = Boolean.Parse(sb.ToString())
            sb = New System.Text.StringBuilder(255)
            i = INIhelper.GetPrivateProfileString("player", "defaultVideoPlayer", "", sb, sb.Capacity, iniSettings.iniFileName)
            chkVideoPlayer.Checked = Boolean.Parse(sb.ToString())
            sb = New System.Text.StringBuilder(255)
            i = INIhelper.GetPrivateProfileString("player", "musicPlayer", "", sb, sb.Capacity, iniSettings.iniFileName)
            txMusicPlayer.Text = sb.ToString()
            sb = New System.Text.StringBuilder(255)
            i = INIhelper.GetPrivateProfileString("player", "videoPlayer", "", sb, sb.Capacity, iniSettings.iniFileName)
            txVideoPlayer.Text = sb.ToString()

            sb = New System.Text.StringBuilder(255)
            i = INIhelper.GetPrivateProfileString("language", "languagecode", "", sb, sb.Capacity, iniSettings.iniFileName)

            ' Only codes 1 and 2 are applied; 0 is already selected and anything higher is
            ' ignored. For example, a stored "2" selects index 2, while "3" leaves index 0.
            If Int32.Parse(sb.ToString()) <> 0 And Int32.Parse(sb.ToString()) < 3 Then
                cbLanguage.SelectedIndex = Int32.Parse(sb.ToString())
            End If

            sb = New System.Text.StringBuilder(255)
            i = INIhelper.GetPrivateProfileString("other", "filetype", "", sb, sb.Capacity, iniSettings.iniFileName)
            ' FindString matches item text by prefix, ignoring case, so this only checks that some
            ' item starts with the stored text before selecting it.
            If cbFileType.FindString(sb.ToString()) > -1 Then
                cbFileType.SelectedItem = sb.ToString()
            End If
        Catch ex As Exception

        End Try


        ' Assigning Checked above already ran the CheckedChanged handlers if the value changed;
        ' this line also covers the case where it did not.
        Me.txMusicPlayer.Visible = Not chkMusicPlayer.Checked
        Me.txVideoPlayer.Visible = Not chkVideoPlayer.Checked


        ' The captions are set after the language code is read, so they use the stored language,
        ' or language 0 if reading failed before that point.
        Me.Text = Form1.sMenuSettings(Form1.language)
        Me.btSaveSettings.Text = Form1.sMenuSave(Form1.language)
        Me.lblOutputTo.Text = Form1.sOutputTo(Form1.language) + ":"
        Me.lblOuterBG.Text = Form1.sOuterBG(Form1.language) + ":"
        Me.lblInnerBG.Text = Form1.sInnerBG(Form1.language) + ":"
        Me.lblInnerFG.Text = Form1.sInnerFG(Form1.language) + ":"
        Me.lblMusicPlayer.Text = Form1.sMusicPlayer(Form1.language) + ":"
        Me.lblVideoPlayer.Text = Form1.sVideoPlayer(Form1.language) + ":"
        Me.chkMusicPlayer.Text = Form1.sDefault(Form1.language)
        Me.chkVideoPlayer.Text = Form1.sDefault(Form1.language)
        Me.btRestoreSettings.Text = Form1.sRestoreSettings(Form1.language)
        Me.lblLanguage.Text = Form1.sLanguage(Form1.language) + ":"
        Me.pbLanguage.Image = Me.ImageListLanguage.Images(Form1.language)

        ' Marks a missing executable at load even when the text never changed, for example when it
        ' is empty and TextChanged never fired.
        If Not System.IO.File.Exists(Me.txMusicPlayer.Text) Then
            txMusicPlayer.BackColor = Color.Red
        End If
        If Not System.IO.File.Exists(Me.txVideoPlayer.Text) Then
            txVideoPlayer.BackColor = Color.Red
        End If

        If txMusicPlayer.TextLength > 0 Then
            txMusicPlayer.SelectionStart = txMusicPlayer.TextLength - 1
        End If

        If txVideoPlayer.TextLength > 0 Then
            txVideoPlayer.SelectionStart = txVideoPlayer.TextLength - 1
        End If

    End Sub

    Private Sub btSelectOutputDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectOutputDir.Click
        ' The folder chosen when the dialog closes is copied back, and Save checks that it exists
        ' before writing it.
        FolderBrowserDialog1.SelectedPath = txPlaylistDir.Text
        FolderBrowserDialog1.ShowDialog()
        txPlaylistDir.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub btColorInnerBG_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub btColorInnerFG_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub btRestoreSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRestoreSettings.Click
        ' Only the colors, checkboxes and combos are reset; the output folder and player paths
        ' stay, and nothing is written until Save is clicked.
        btColorOuterBG.BackColor = Color.DarkSlateGray
        btColorInnerBG.BackColor = Color.Lavender
        btColorInnerFG.BackColor = Color.Black
        chkMusicPlayer.Checked = True
        chkVideoPlayer.Checked = True
        cbLanguage.SelectedIndex = 0
        cbFileType.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' A checked box means the default player is used, so the custom path box and its browse button
    ''' are hidden.
    ''' </summary>
    Private Sub chkMusicPlayer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMusicPlayer.CheckedChanged
        Me.txMusicPlayer.Visible = Not chkMusicPlayer.Checked
        Me.btMusicPlayer.Visible = Not chkMusicPlayer.Checked

        If txMusicPlayer.TextLength > 0 Then
            txMusicPlayer.SelectionStart = txMusicPlayer.TextLength - 1
        End If
    End Sub

    Private Sub chkVideoPlayer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVideoPlayer.CheckedChanged
        Me.txVideoPlayer.Visible = Not chkVideoPlayer.Checked
        Me.btVideoPlayer.Visible = Not chkVideoPlayer.Checked
        ' Right alignment keeps the end of a long path, the executable name, in view.
        txVideoPlayer.TextAlign = HorizontalAlignment.Right
        If txVideoPlayer.TextLength > 0 Then
            txVideoPlayer.SelectionStart = txVideoPlayer.TextLength - 1
        End If
    End Sub

    Private Sub btMusicPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMusicPlayer.Click
        ' CheckFileExists makes the dialog accept only an existing file; the name in the dialog
        ' when it closes is copied back either way.
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.DefaultExt = "exe"
        OpenFileDialog1.Filter = Form1.sApplications(Form1.language) + "|*.exe"
        OpenFileDialog1.FileName = txMusicPlayer.Text
        OpenFileDialog1.Title = Form1.sChooseMusicPlayer(Form1.language)
        OpenFileDialog1.ShowDialog()
        txMusicPlayer.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub btVideoPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVideoPlayer.Click
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.DefaultExt = "exe"
        OpenFileDialog1.Filter = Form1.sApplications(Form1.language) + "|*.exe"
        OpenFileDialog1.FileName = txVideoPlayer.Text
        OpenFileDialog1.Title = Form1.sChooseVideoPlayer(Form1.language)
        OpenFileDialog1.ShowDialog()
        txVideoPlayer.Text = OpenFileDialog1.FileName

    End Sub

    ''' <summary>
    ''' Form1.language changes at once, before any save, so the flag image and anything in Form1
    ''' that reads the language follow the selection right away.
    ''' </summary>
    Private Sub cbLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLanguage.SelectedIndexChanged
        Form1.language = cbLanguage.SelectedIndex
        Me.pbLanguage.Image = Me.ImageListLanguage.Images(Form1.language)
    End Sub


    Private Sub txMusicPlayer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txMusicPlayer.TextChanged
        ' Red flags a path that does not name an existing file, including an empty one; a valid
        ' path returns to the control color.
        If Not System.IO.File.Exists(txMusicPlayer.Text) Then
            txMusicPlayer.BackColor = Color.Red
        Else
            txMusicPlayer.BackColor = SystemColors.Control
        End If
        ' Moves the caret to the end after each edit or browse, so the file name at the end of the
        ' path stays visible.
        txMusicPlayer.SelectionStart = Me.txMusicPlayer.Text.Length

    End Sub


    Private Sub txVideoPlayer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txVideoPlayer.TextChanged
        If Not System.IO.File.Exists(txVideoPlayer.Text) Then
            txVideoPlayer.BackColor = Color.Red
        Else
            txVideoPlayer.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub btColorOuterBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btColorOuterBG.Click
        ' The button's own background holds the chosen color, and Save reads it from there; the
        ' dialog starts from the current value.
        ColorDialog1.Color = btColorOuterBG.BackColor
        ColorDialog1.ShowDialog()
        btColorOuterBG.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btColorInnerBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btColorInnerBG.Click
        ColorDialog1.Color = btColorInnerBG.BackColor
        ColorDialog1.ShowDialog()
        btColorInnerBG.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btColorInnerFG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btColorInnerFG.Click
        ColorDialog1.Color = btColorInnerFG.BackColor
        ColorDialog1.ShowDialog()
        btColorInnerFG.BackColor = ColorDialog1.Color
    End Sub
End Class
