<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formHelp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formHelp))
        Me.rtxHelp = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'rtxHelp
        '
        Me.rtxHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtxHelp.Location = New System.Drawing.Point(0, 0)
        Me.rtxHelp.Name = "rtxHelp"
        Me.rtxHelp.ReadOnly = True
        Me.rtxHelp.ShortcutsEnabled = False
        Me.rtxHelp.Size = New System.Drawing.Size(357, 430)
        Me.rtxHelp.TabIndex = 0
        Me.rtxHelp.Text = ""
        '
        'formHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 430)
        Me.Controls.Add(Me.rtxHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(363, 452)
        Me.MinimumSize = New System.Drawing.Size(363, 452)
        Me.Name = "formHelp"
        Me.Text = "Help"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtxHelp As System.Windows.Forms.RichTextBox
End Class
