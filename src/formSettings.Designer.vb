<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSettings))
        Me.btSaveSettings = New System.Windows.Forms.Button()
        Me.txPlaylistDir = New System.Windows.Forms.TextBox()
        Me.btSelectOutputDir = New System.Windows.Forms.Button()
        Me.lblOutputTo = New System.Windows.Forms.Label()
        Me.lblOuterBG = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblInnerBG = New System.Windows.Forms.Label()
        Me.lblInnerFG = New System.Windows.Forms.Label()
        Me.btRestoreSettings = New System.Windows.Forms.Button()
        Me.chkMusicPlayer = New System.Windows.Forms.CheckBox()
        Me.lblMusicPlayer = New System.Windows.Forms.Label()
        Me.txMusicPlayer = New System.Windows.Forms.TextBox()
        Me.txVideoPlayer = New System.Windows.Forms.TextBox()
        Me.lblVideoPlayer = New System.Windows.Forms.Label()
        Me.chkVideoPlayer = New System.Windows.Forms.CheckBox()
        Me.btMusicPlayer = New System.Windows.Forms.Button()
        Me.btVideoPlayer = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cbLanguage = New System.Windows.Forms.ComboBox()
        Me.ImageListLanguage = New System.Windows.Forms.ImageList(Me.components)
        Me.pbLanguage = New System.Windows.Forms.PictureBox()
        Me.btColorOuterBG = New System.Windows.Forms.Button()
        Me.btColorInnerBG = New System.Windows.Forms.Button()
        Me.btColorInnerFG = New System.Windows.Forms.Button()
        Me.cbFileType = New System.Windows.Forms.ComboBox()
        Me.lbFileType = New System.Windows.Forms.Label()
        CType(Me.pbLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btSaveSettings
        '
        Me.btSaveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSaveSettings.Location = New System.Drawing.Point(192, 254)
        Me.btSaveSettings.Name = "btSaveSettings"
        Me.btSaveSettings.Size = New System.Drawing.Size(75, 23)
        Me.btSaveSettings.TabIndex = 0
        Me.btSaveSettings.Text = "Save"
        Me.btSaveSettings.UseVisualStyleBackColor = True
        '
        'txPlaylistDir
        '
        Me.txPlaylistDir.Location = New System.Drawing.Point(125, 12)
        Me.txPlaylistDir.Name = "txPlaylistDir"
        Me.txPlaylistDir.ReadOnly = True
        Me.txPlaylistDir.Size = New System.Drawing.Size(109, 20)
        Me.txPlaylistDir.TabIndex = 1
        '
        'btSelectOutputDir
        '
        Me.btSelectOutputDir.Location = New System.Drawing.Point(240, 12)
        Me.btSelectOutputDir.Name = "btSelectOutputDir"
        Me.btSelectOutputDir.Size = New System.Drawing.Size(27, 20)
        Me.btSelectOutputDir.TabIndex = 2
        Me.btSelectOutputDir.Text = ".."
        Me.btSelectOutputDir.UseVisualStyleBackColor = True
        '
        'lblOutputTo
        '
        Me.lblOutputTo.AutoSize = True
        Me.lblOutputTo.Location = New System.Drawing.Point(5, 13)
        Me.lblOutputTo.Name = "lblOutputTo"
        Me.lblOutputTo.Size = New System.Drawing.Size(54, 13)
        Me.lblOutputTo.TabIndex = 4
        Me.lblOutputTo.Text = "Output to:"
        '
        'lblOuterBG
        '
        Me.lblOuterBG.AutoSize = True
        Me.lblOuterBG.Location = New System.Drawing.Point(5, 49)
        Me.lblOuterBG.Name = "lblOuterBG"
        Me.lblOuterBG.Size = New System.Drawing.Size(97, 13)
        Me.lblOuterBG.TabIndex = 5
        Me.lblOuterBG.Text = "Outer Background:"
        '
        'lblInnerBG
        '
        Me.lblInnerBG.AutoSize = True
        Me.lblInnerBG.Location = New System.Drawing.Point(5, 79)
        Me.lblInnerBG.Name = "lblInnerBG"
        Me.lblInnerBG.Size = New System.Drawing.Size(95, 13)
        Me.lblInnerBG.TabIndex = 6
        Me.lblInnerBG.Text = "Inner Background:"
        '
        'lblInnerFG
        '
        Me.lblInnerFG.AutoSize = True
        Me.lblInnerFG.Location = New System.Drawing.Point(5, 108)
        Me.lblInnerFG.Name = "lblInnerFG"
        Me.lblInnerFG.Size = New System.Drawing.Size(91, 13)
        Me.lblInnerFG.TabIndex = 7
        Me.lblInnerFG.Text = "Inner Foreground:"
        '
        'btRestoreSettings
        '
        Me.btRestoreSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btRestoreSettings.Location = New System.Drawing.Point(8, 254)
        Me.btRestoreSettings.Name = "btRestoreSettings"
        Me.btRestoreSettings.Size = New System.Drawing.Size(178, 23)
        Me.btRestoreSettings.TabIndex = 10
        Me.btRestoreSettings.Text = "Restore settings"
        Me.btRestoreSettings.UseVisualStyleBackColor = True
        '
        'chkMusicPlayer
        '
        Me.chkMusicPlayer.AutoSize = True
        Me.chkMusicPlayer.Checked = True
        Me.chkMusicPlayer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMusicPlayer.Location = New System.Drawing.Point(81, 139)
        Me.chkMusicPlayer.Name = "chkMusicPlayer"
        Me.chkMusicPlayer.Size = New System.Drawing.Size(58, 17)
        Me.chkMusicPlayer.TabIndex = 11
        Me.chkMusicPlayer.Text = "default"
        Me.chkMusicPlayer.UseVisualStyleBackColor = True
        '
        'lblMusicPlayer
        '
        Me.lblMusicPlayer.AutoSize = True
        Me.lblMusicPlayer.Location = New System.Drawing.Point(5, 140)
        Me.lblMusicPlayer.Name = "lblMusicPlayer"
        Me.lblMusicPlayer.Size = New System.Drawing.Size(70, 13)
        Me.lblMusicPlayer.TabIndex = 12
        Me.lblMusicPlayer.Text = "Music Player:"
        '
        'txMusicPlayer
        '
        Me.txMusicPlayer.Location = New System.Drawing.Point(146, 136)
        Me.txMusicPlayer.Name = "txMusicPlayer"
        Me.txMusicPlayer.ReadOnly = True
        Me.txMusicPlayer.Size = New System.Drawing.Size(88, 20)
        Me.txMusicPlayer.TabIndex = 13
        Me.txMusicPlayer.Visible = False
        '
        'txVideoPlayer
        '
        Me.txVideoPlayer.Location = New System.Drawing.Point(146, 162)
        Me.txVideoPlayer.Name = "txVideoPlayer"
        Me.txVideoPlayer.ReadOnly = True
        Me.txVideoPlayer.Size = New System.Drawing.Size(88, 20)
        Me.txVideoPlayer.TabIndex = 16
        Me.txVideoPlayer.Visible = False
        '
        'lblVideoPlayer
        '
        Me.lblVideoPlayer.AutoSize = True
        Me.lblVideoPlayer.Location = New System.Drawing.Point(5, 166)
        Me.lblVideoPlayer.Name = "lblVideoPlayer"
        Me.lblVideoPlayer.Size = New System.Drawing.Size(69, 13)
        Me.lblVideoPlayer.TabIndex = 15
        Me.lblVideoPlayer.Text = "Video Player:"
        '
        'chkVideoPlayer
        '
        Me.chkVideoPlayer.AutoSize = True
        Me.chkVideoPlayer.Checked = True
        Me.chkVideoPlayer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVideoPlayer.Location = New System.Drawing.Point(81, 165)
        Me.chkVideoPlayer.Name = "chkVideoPlayer"
        Me.chkVideoPlayer.Size = New System.Drawing.Size(58, 17)
        Me.chkVideoPlayer.TabIndex = 14
        Me.chkVideoPlayer.Text = "default"
        Me.chkVideoPlayer.UseVisualStyleBackColor = True
        '
        'btMusicPlayer
        '
        Me.btMusicPlayer.Location = New System.Drawing.Point(240, 136)
        Me.btMusicPlayer.Name = "btMusicPlayer"
        Me.btMusicPlayer.Size = New System.Drawing.Size(27, 20)
        Me.btMusicPlayer.TabIndex = 17
        Me.btMusicPlayer.Text = ".."
        Me.btMusicPlayer.UseVisualStyleBackColor = True
        Me.btMusicPlayer.Visible = False
        '
        'btVideoPlayer
        '
        Me.btVideoPlayer.Location = New System.Drawing.Point(240, 162)
        Me.btVideoPlayer.Name = "btVideoPlayer"
        Me.btVideoPlayer.Size = New System.Drawing.Size(27, 20)
        Me.btVideoPlayer.TabIndex = 18
        Me.btVideoPlayer.Text = ".."
        Me.btVideoPlayer.UseVisualStyleBackColor = True
        Me.btVideoPlayer.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(5, 203)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(58, 13)
        Me.lblLanguage.TabIndex = 19
        Me.lblLanguage.Text = "Language:"
        '
        'cbLanguage
        '
        Me.cbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLanguage.FormattingEnabled = True
        Me.cbLanguage.Items.AddRange(New Object() {"English", "German", "Austrian"})
        Me.cbLanguage.Location = New System.Drawing.Point(81, 200)
        Me.cbLanguage.Name = "cbLanguage"
        Me.cbLanguage.Size = New System.Drawing.Size(153, 21)
        Me.cbLanguage.TabIndex = 20
        '
        'ImageListLanguage
        '
        Me.ImageListLanguage.ImageStream = CType(resources.GetObject("ImageListLanguage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLanguage.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLanguage.Images.SetKeyName(0, "icon_flag_gb.gif")
        Me.ImageListLanguage.Images.SetKeyName(1, "icon_flag_de.gif")
        Me.ImageListLanguage.Images.SetKeyName(2, "icon_flag_at.gif")
        '
        'pbLanguage
        '
        Me.pbLanguage.BackColor = System.Drawing.Color.Transparent
        Me.pbLanguage.Location = New System.Drawing.Point(238, 200)
        Me.pbLanguage.Name = "pbLanguage"
        Me.pbLanguage.Size = New System.Drawing.Size(29, 19)
        Me.pbLanguage.TabIndex = 21
        Me.pbLanguage.TabStop = False
        '
        'btColorOuterBG
        '
        Me.btColorOuterBG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btColorOuterBG.Location = New System.Drawing.Point(125, 47)
        Me.btColorOuterBG.Name = "btColorOuterBG"
        Me.btColorOuterBG.Size = New System.Drawing.Size(20, 20)
        Me.btColorOuterBG.TabIndex = 22
        Me.btColorOuterBG.UseVisualStyleBackColor = True
        '
        'btColorInnerBG
        '
        Me.btColorInnerBG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btColorInnerBG.Location = New System.Drawing.Point(125, 77)
        Me.btColorInnerBG.Name = "btColorInnerBG"
        Me.btColorInnerBG.Size = New System.Drawing.Size(20, 20)
        Me.btColorInnerBG.TabIndex = 23
        Me.btColorInnerBG.UseVisualStyleBackColor = True
        '
        'btColorInnerFG
        '
        Me.btColorInnerFG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btColorInnerFG.Location = New System.Drawing.Point(125, 106)
        Me.btColorInnerFG.Name = "btColorInnerFG"
        Me.btColorInnerFG.Size = New System.Drawing.Size(20, 20)
        Me.btColorInnerFG.TabIndex = 24
        Me.btColorInnerFG.UseVisualStyleBackColor = True
        '
        'cbFileType
        '
        Me.cbFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFileType.FormattingEnabled = True
        Me.cbFileType.Items.AddRange(New Object() {".m3u", ".wpl"})
        Me.cbFileType.Location = New System.Drawing.Point(81, 227)
        Me.cbFileType.Name = "cbFileType"
        Me.cbFileType.Size = New System.Drawing.Size(70, 21)
        Me.cbFileType.TabIndex = 26
        '
        'lbFileType
        '
        Me.lbFileType.AutoSize = True
        Me.lbFileType.Location = New System.Drawing.Point(5, 230)
        Me.lbFileType.Name = "lbFileType"
        Me.lbFileType.Size = New System.Drawing.Size(46, 13)
        Me.lbFileType.TabIndex = 25
        Me.lbFileType.Text = "Filetype:"
        '
        'formSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(286, 286)
        Me.Controls.Add(Me.cbFileType)
        Me.Controls.Add(Me.lbFileType)
        Me.Controls.Add(Me.btColorInnerFG)
        Me.Controls.Add(Me.btColorInnerBG)
        Me.Controls.Add(Me.btColorOuterBG)
        Me.Controls.Add(Me.pbLanguage)
        Me.Controls.Add(Me.cbLanguage)
        Me.Controls.Add(Me.lblLanguage)
        Me.Controls.Add(Me.btVideoPlayer)
        Me.Controls.Add(Me.btMusicPlayer)
        Me.Controls.Add(Me.txVideoPlayer)
        Me.Controls.Add(Me.lblVideoPlayer)
        Me.Controls.Add(Me.chkVideoPlayer)
        Me.Controls.Add(Me.txMusicPlayer)
        Me.Controls.Add(Me.lblMusicPlayer)
        Me.Controls.Add(Me.chkMusicPlayer)
        Me.Controls.Add(Me.btRestoreSettings)
        Me.Controls.Add(Me.lblInnerFG)
        Me.Controls.Add(Me.lblInnerBG)
        Me.Controls.Add(Me.lblOuterBG)
        Me.Controls.Add(Me.lblOutputTo)
        Me.Controls.Add(Me.btSelectOutputDir)
        Me.Controls.Add(Me.txPlaylistDir)
        Me.Controls.Add(Me.btSaveSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(292, 311)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(292, 311)
        Me.Name = "formSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        CType(Me.pbLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btSaveSettings As System.Windows.Forms.Button
    Friend WithEvents txPlaylistDir As System.Windows.Forms.TextBox
    Friend WithEvents btSelectOutputDir As System.Windows.Forms.Button
    Friend WithEvents lblOutputTo As System.Windows.Forms.Label
    Friend WithEvents lblOuterBG As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblInnerBG As System.Windows.Forms.Label
    Friend WithEvents lblInnerFG As System.Windows.Forms.Label
    Friend WithEvents btRestoreSettings As System.Windows.Forms.Button
    Friend WithEvents chkMusicPlayer As System.Windows.Forms.CheckBox
    Friend WithEvents lblMusicPlayer As System.Windows.Forms.Label
    Friend WithEvents txMusicPlayer As System.Windows.Forms.TextBox
    Friend WithEvents txVideoPlayer As System.Windows.Forms.TextBox
    Friend WithEvents lblVideoPlayer As System.Windows.Forms.Label
    Friend WithEvents chkVideoPlayer As System.Windows.Forms.CheckBox
    Friend WithEvents btMusicPlayer As System.Windows.Forms.Button
    Friend WithEvents btVideoPlayer As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents ImageListLanguage As System.Windows.Forms.ImageList
    Friend WithEvents pbLanguage As System.Windows.Forms.PictureBox
    Friend WithEvents btColorOuterBG As System.Windows.Forms.Button
    Friend WithEvents btColorInnerBG As System.Windows.Forms.Button
    Friend WithEvents btColorInnerFG As System.Windows.Forms.Button
    Friend WithEvents cbFileType As System.Windows.Forms.ComboBox
    Friend WithEvents lbFileType As System.Windows.Forms.Label
End Class
