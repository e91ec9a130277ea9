Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnLoadFile As System.Windows.Forms.Button
    Friend WithEvents lbCurrentPlaylist As System.Windows.Forms.ListBox
    Friend WithEvents txCurrentPlaylist As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btAddFolder As System.Windows.Forms.Button
    Friend WithEvents lbMyPlaylists As System.Windows.Forms.ListBox
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpenFolder As System.Windows.Forms.Button
    Friend WithEvents txFilter As System.Windows.Forms.TextBox
    Friend WithEvents btPlayMarked As System.Windows.Forms.Button
    Friend WithEvents txFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VirtualKeyboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btClearFilter As System.Windows.Forms.Button
    Friend WithEvents btClearFilter2 As System.Windows.Forms.Button
    Friend WithEvents GetUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rbMusic As System.Windows.Forms.RadioButton
    Public WithEvents rbVideo As System.Windows.Forms.RadioButton
    Friend WithEvents DonateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ExportSongsToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PlaySingleSongToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbCopy As System.Windows.Forms.ProgressBar
    Friend WithEvents txNumSongs As System.Windows.Forms.TextBox
    Friend WithEvents SaveAsM3uToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btCancleCopy As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorkerCopy As System.ComponentModel.BackgroundWorker
    Friend WithEvents SaveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btMoveSongUp As System.Windows.Forms.Button
    Friend WithEvents btMoveSongDown As System.Windows.Forms.Button
    Friend WithEvents btDeleteFile As System.Windows.Forms.Button
    Friend WithEvents TopMostToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelocateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
