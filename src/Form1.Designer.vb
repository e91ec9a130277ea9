Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten kann mit dem Windows Form-Designer erfolgen.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.lbCurrentPlaylist = New System.Windows.Forms.ListBox()
        Me.txCurrentPlaylist = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btAddFolder = New System.Windows.Forms.Button()
        Me.lbMyPlaylists = New System.Windows.Forms.ListBox()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpenFolder = New System.Windows.Forms.Button()
        Me.txFilter = New System.Windows.Forms.TextBox()
        Me.btPlayMarked = New System.Windows.Forms.Button()
        Me.txFilter2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsM3uToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirtualKeyboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportSongsToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaySingleSongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopMostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelocateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btClearFilter = New System.Windows.Forms.Button()
        Me.btClearFilter2 = New System.Windows.Forms.Button()
        Me.rbMusic = New System.Windows.Forms.RadioButton()
        Me.rbVideo = New System.Windows.Forms.RadioButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btCancleCopy = New System.Windows.Forms.Button()
        Me.pbCopy = New System.Windows.Forms.ProgressBar()
        Me.btMoveSongUp = New System.Windows.Forms.Button()
        Me.btMoveSongDown = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txNumSongs = New System.Windows.Forms.TextBox()
        Me.BackgroundWorkerCopy = New System.ComponentModel.BackgroundWorker()
        Me.btDeleteFile = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLoadFile
        '
        Me.btnLoadFile.BackgroundImage = CType(resources.GetObject("btnLoadFile.BackgroundImage"), System.Drawing.Image)
        Me.btnLoadFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLoadFile.Location = New System.Drawing.Point(481, 265)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(24, 21)
        Me.btnLoadFile.TabIndex = 0
        Me.btnLoadFile.TabStop = False
        Me.btnLoadFile.Tag = "laden"
        Me.btnLoadFile.UseVisualStyleBackColor = True
        Me.btnLoadFile.Visible = False
        '
        'lbCurrentPlaylist
        '
        Me.lbCurrentPlaylist.AllowDrop = True
        Me.lbCurrentPlaylist.BackColor = System.Drawing.Color.Lavender
        Me.lbCurrentPlaylist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbCurrentPlaylist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCurrentPlaylist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCurrentPlaylist.ForeColor = System.Drawing.Color.Black
        Me.lbCurrentPlaylist.FormattingEnabled = True
        Me.lbCurrentPlaylist.IntegralHeight = False
        Me.lbCurrentPlaylist.ItemHeight = 16
        Me.lbCurrentPlaylist.Location = New System.Drawing.Point(0, 0)
        Me.lbCurrentPlaylist.Name = "lbCurrentPlaylist"
        Me.lbCurrentPlaylist.Size = New System.Drawing.Size(293, 177)
        Me.lbCurrentPlaylist.TabIndex = 2
        '
        'txCurrentPlaylist
        '
        Me.txCurrentPlaylist.Enabled = False
        Me.txCurrentPlaylist.Location = New System.Drawing.Point(32, 27)
        Me.txCurrentPlaylist.Name = "txCurrentPlaylist"
        Me.txCurrentPlaylist.ReadOnly = True
        Me.txCurrentPlaylist.Size = New System.Drawing.Size(144, 20)
        Me.txCurrentPlaylist.TabIndex = 4
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btAddFolder
        '
        Me.btAddFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btAddFolder.BackColor = System.Drawing.Color.Indigo
        Me.btAddFolder.Enabled = False
        Me.btAddFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAddFolder.ForeColor = System.Drawing.Color.Ivory
        Me.btAddFolder.Location = New System.Drawing.Point(5, 50)
        Me.btAddFolder.Name = "btAddFolder"
        Me.btAddFolder.Size = New System.Drawing.Size(21, 177)
        Me.btAddFolder.TabIndex = 5
        Me.btAddFolder.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btAddFolder, "add music files / folders")
        Me.btAddFolder.UseVisualStyleBackColor = False
        '
        'lbMyPlaylists
        '
        Me.lbMyPlaylists.AllowDrop = True
        Me.lbMyPlaylists.BackColor = System.Drawing.Color.Lavender
        Me.lbMyPlaylists.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbMyPlaylists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMyPlaylists.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMyPlaylists.ForeColor = System.Drawing.Color.Black
        Me.lbMyPlaylists.FormattingEnabled = True
        Me.lbMyPlaylists.IntegralHeight = False
        Me.lbMyPlaylists.ItemHeight = 18
        Me.lbMyPlaylists.Location = New System.Drawing.Point(0, 20)
        Me.lbMyPlaylists.Name = "lbMyPlaylists"
        Me.lbMyPlaylists.Size = New System.Drawing.Size(147, 156)
        Me.lbMyPlaylists.TabIndex = 6
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.BackColor = System.Drawing.Color.Indigo
        Me.btnOpenFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpenFolder.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnOpenFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenFolder.ForeColor = System.Drawing.Color.Ivory
        Me.btnOpenFolder.Location = New System.Drawing.Point(483, 70)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(21, 177)
        Me.btnOpenFolder.TabIndex = 10
        Me.btnOpenFolder.TabStop = False
        Me.btnOpenFolder.Tag = "Ordner öffnen"
        Me.btnOpenFolder.Text = ">"
        Me.btnOpenFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnOpenFolder, "open output directory")
        Me.btnOpenFolder.UseVisualStyleBackColor = False
        '
        'txFilter
        '
        Me.txFilter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txFilter.Location = New System.Drawing.Point(0, 177)
        Me.txFilter.Name = "txFilter"
        Me.txFilter.Size = New System.Drawing.Size(293, 20)
        Me.txFilter.TabIndex = 12
        '
        'btPlayMarked
        '
        Me.btPlayMarked.BackColor = System.Drawing.Color.Indigo
        Me.btPlayMarked.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btPlayMarked.ForeColor = System.Drawing.Color.Ivory
        Me.btPlayMarked.Location = New System.Drawing.Point(0, 176)
        Me.btPlayMarked.Name = "btPlayMarked"
        Me.btPlayMarked.Size = New System.Drawing.Size(147, 21)
        Me.btPlayMarked.TabIndex = 15
        Me.btPlayMarked.Text = "play marked"
        Me.ToolTip1.SetToolTip(Me.btPlayMarked, "play marked playlists")
        Me.btPlayMarked.UseVisualStyleBackColor = False
        '
        'txFilter2
        '
        Me.txFilter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.txFilter2.Location = New System.Drawing.Point(0, 0)
        Me.txFilter2.Name = "txFilter2"
        Me.txFilter2.Size = New System.Drawing.Size(147, 20)
        Me.txFilter2.TabIndex = 16
        Me.txFilter2.Tag = "Search"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Indigo
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.Ivory
        Me.Button1.Location = New System.Drawing.Point(483, 50)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(21, 20)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "*"
        Me.ToolTip1.SetToolTip(Me.Button1, "mark several playlists")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(523, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.SaveToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.SaveAsM3uToolStripMenuItem, Me.RenameToolStripMenuItem, Me.RemoveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'SaveToolStripMenuItem1
        '
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.SaveToolStripMenuItem1.Text = "Save"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SaveToolStripMenuItem.Text = "Save as .wpl"
        '
        'SaveAsM3uToolStripMenuItem
        '
        Me.SaveAsM3uToolStripMenuItem.Name = "SaveAsM3uToolStripMenuItem"
        Me.SaveAsM3uToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.SaveAsM3uToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SaveAsM3uToolStripMenuItem.Text = "Save as .m3u"
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.CheckOnClick = True
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.VirtualKeyboardToolStripMenuItem, Me.ExportSongsToToolStripMenuItem, Me.PlaySingleSongToolStripMenuItem, Me.TopMostToolStripMenuItem, Me.RelocateToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'VirtualKeyboardToolStripMenuItem
        '
        Me.VirtualKeyboardToolStripMenuItem.Name = "VirtualKeyboardToolStripMenuItem"
        Me.VirtualKeyboardToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.VirtualKeyboardToolStripMenuItem.Text = "virtual keyboard"
        Me.VirtualKeyboardToolStripMenuItem.Visible = False
        '
        'ExportSongsToToolStripMenuItem
        '
        Me.ExportSongsToToolStripMenuItem.Name = "ExportSongsToToolStripMenuItem"
        Me.ExportSongsToToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ExportSongsToToolStripMenuItem.Text = "Export songs / videos to .."
        '
        'PlaySingleSongToolStripMenuItem
        '
        Me.PlaySingleSongToolStripMenuItem.CheckOnClick = True
        Me.PlaySingleSongToolStripMenuItem.Name = "PlaySingleSongToolStripMenuItem"
        Me.PlaySingleSongToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.PlaySingleSongToolStripMenuItem.Text = "Play single file"
        Me.PlaySingleSongToolStripMenuItem.ToolTipText = "doubleclick action"
        '
        'TopMostToolStripMenuItem
        '
        Me.TopMostToolStripMenuItem.CheckOnClick = True
        Me.TopMostToolStripMenuItem.Name = "TopMostToolStripMenuItem"
        Me.TopMostToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.TopMostToolStripMenuItem.Text = "Top Most"
        '
        'RelocateToolStripMenuItem
        '
        Me.RelocateToolStripMenuItem.Name = "RelocateToolStripMenuItem"
        Me.RelocateToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.RelocateToolStripMenuItem.Text = "Relocate"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.HelpToolStripMenuItem, Me.GetUpdateToolStripMenuItem, Me.DonateToolStripMenuItem})
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Enabled = False
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem.Visible = False
        '
        'GetUpdateToolStripMenuItem
        '
        Me.GetUpdateToolStripMenuItem.Name = "GetUpdateToolStripMenuItem"
        Me.GetUpdateToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.GetUpdateToolStripMenuItem.Text = "Get Update!"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.DonateToolStripMenuItem.Text = "Donate!"
        '
        'btClearFilter
        '
        Me.btClearFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btClearFilter.BackColor = System.Drawing.Color.Transparent
        Me.btClearFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btClearFilter.Location = New System.Drawing.Point(274, 177)
        Me.btClearFilter.Name = "btClearFilter"
        Me.btClearFilter.Size = New System.Drawing.Size(19, 20)
        Me.btClearFilter.TabIndex = 13
        Me.btClearFilter.Text = "X"
        Me.btClearFilter.UseVisualStyleBackColor = False
        Me.btClearFilter.Visible = False
        '
        'btClearFilter2
        '
        Me.btClearFilter2.BackColor = System.Drawing.Color.Transparent
        Me.btClearFilter2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btClearFilter2.Location = New System.Drawing.Point(128, 0)
        Me.btClearFilter2.Name = "btClearFilter2"
        Me.btClearFilter2.Size = New System.Drawing.Size(19, 20)
        Me.btClearFilter2.TabIndex = 17
        Me.btClearFilter2.Text = "X"
        Me.btClearFilter2.UseVisualStyleBackColor = False
        Me.btClearFilter2.Visible = False
        '
        'rbMusic
        '
        Me.rbMusic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbMusic.AutoSize = True
        Me.rbMusic.Checked = True
        Me.rbMusic.Location = New System.Drawing.Point(345, 30)
        Me.rbMusic.Name = "rbMusic"
        Me.rbMusic.Size = New System.Drawing.Size(53, 17)
        Me.rbMusic.TabIndex = 20
        Me.rbMusic.TabStop = True
        Me.rbMusic.Text = "Music"
        Me.rbMusic.UseVisualStyleBackColor = True
        '
        'rbVideo
        '
        Me.rbVideo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbVideo.AutoSize = True
        Me.rbVideo.Location = New System.Drawing.Point(419, 30)
        Me.rbVideo.Name = "rbVideo"
        Me.rbVideo.Size = New System.Drawing.Size(57, 17)
        Me.rbVideo.TabIndex = 21
        Me.rbVideo.Text = "Videos"
        Me.rbVideo.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(32, 50)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btCancleCopy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btClearFilter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pbCopy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lbCurrentPlaylist)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txFilter)
        Me.SplitContainer1.Panel1MinSize = 260
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbMyPlaylists)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btClearFilter2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txFilter2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btPlayMarked)
        Me.SplitContainer1.Panel2MinSize = 130
        Me.SplitContainer1.Size = New System.Drawing.Size(444, 197)
        Me.SplitContainer1.SplitterDistance = 293
        Me.SplitContainer1.TabIndex = 22
        '
        'btCancleCopy
        '
        Me.btCancleCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancleCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCancleCopy.Location = New System.Drawing.Point(268, 158)
        Me.btCancleCopy.Name = "btCancleCopy"
        Me.btCancleCopy.Size = New System.Drawing.Size(20, 19)
        Me.btCancleCopy.TabIndex = 24
        Me.btCancleCopy.Text = "X"
        Me.btCancleCopy.UseVisualStyleBackColor = True
        Me.btCancleCopy.Visible = False
        '
        'pbCopy
        '
        Me.pbCopy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbCopy.BackColor = System.Drawing.Color.White
        Me.pbCopy.Location = New System.Drawing.Point(0, 176)
        Me.pbCopy.Name = "pbCopy"
        Me.pbCopy.Size = New System.Drawing.Size(276, 21)
        Me.pbCopy.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbCopy.TabIndex = 23
        Me.pbCopy.Tag = ""
        Me.pbCopy.Visible = False
        '
        'btMoveSongUp
        '
        Me.btMoveSongUp.BackColor = System.Drawing.Color.Indigo
        Me.btMoveSongUp.Enabled = False
        Me.btMoveSongUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btMoveSongUp.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btMoveSongUp.ForeColor = System.Drawing.Color.Ivory
        Me.btMoveSongUp.Location = New System.Drawing.Point(5, 100)
        Me.btMoveSongUp.Name = "btMoveSongUp"
        Me.btMoveSongUp.Size = New System.Drawing.Size(21, 22)
        Me.btMoveSongUp.TabIndex = 24
        Me.btMoveSongUp.TabStop = False
        Me.btMoveSongUp.Text = "Ù"
        Me.btMoveSongUp.UseVisualStyleBackColor = False
        Me.btMoveSongUp.Visible = False
        '
        'btMoveSongDown
        '
        Me.btMoveSongDown.BackColor = System.Drawing.Color.Indigo
        Me.btMoveSongDown.Enabled = False
        Me.btMoveSongDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btMoveSongDown.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btMoveSongDown.ForeColor = System.Drawing.Color.Ivory
        Me.btMoveSongDown.Location = New System.Drawing.Point(5, 128)
        Me.btMoveSongDown.Name = "btMoveSongDown"
        Me.btMoveSongDown.Size = New System.Drawing.Size(21, 22)
        Me.btMoveSongDown.TabIndex = 25
        Me.btMoveSongDown.TabStop = False
        Me.btMoveSongDown.Text = "Ú"
        Me.btMoveSongDown.UseVisualStyleBackColor = False
        Me.btMoveSongDown.Visible = False
        '
        'txNumSongs
        '
        Me.txNumSongs.Enabled = False
        Me.txNumSongs.Location = New System.Drawing.Point(182, 27)
        Me.txNumSongs.Name = "txNumSongs"
        Me.txNumSongs.ReadOnly = True
        Me.txNumSongs.Size = New System.Drawing.Size(42, 20)
        Me.txNumSongs.TabIndex = 23
        Me.txNumSongs.TabStop = False
        '
        'BackgroundWorkerCopy
        '
        Me.BackgroundWorkerCopy.WorkerReportsProgress = True
        Me.BackgroundWorkerCopy.WorkerSupportsCancellation = True
        '
        'btDeleteFile
        '
        Me.btDeleteFile.BackColor = System.Drawing.Color.Indigo
        Me.btDeleteFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btDeleteFile.ForeColor = System.Drawing.Color.Ivory
        Me.btDeleteFile.Location = New System.Drawing.Point(5, 156)
        Me.btDeleteFile.Name = "btDeleteFile"
        Me.btDeleteFile.Size = New System.Drawing.Size(21, 44)
        Me.btDeleteFile.TabIndex = 26
        Me.btDeleteFile.Text = "X"
        Me.btDeleteFile.UseVisualStyleBackColor = False
        Me.btDeleteFile.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSlateGray
        Me.ClientSize = New System.Drawing.Size(523, 263)
        Me.Controls.Add(Me.btDeleteFile)
        Me.Controls.Add(Me.txNumSongs)
        Me.Controls.Add(Me.btMoveSongDown)
        Me.Controls.Add(Me.btMoveSongUp)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.rbVideo)
        Me.Controls.Add(Me.rbMusic)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnOpenFolder)
        Me.Controls.Add(Me.btAddFolder)
        Me.Controls.Add(Me.txCurrentPlaylist)
        Me.Controls.Add(Me.btnLoadFile)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(523, 263)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Playlist Manager"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
