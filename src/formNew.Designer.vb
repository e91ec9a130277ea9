<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formNew))
        Me.txNewPlaylist = New System.Windows.Forms.TextBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.btOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txNewPlaylist
        '
        Me.txNewPlaylist.Location = New System.Drawing.Point(56, 12)
        Me.txNewPlaylist.Name = "txNewPlaylist"
        Me.txNewPlaylist.Size = New System.Drawing.Size(143, 20)
        Me.txNewPlaylist.TabIndex = 0
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(2, 15)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(26, 13)
        Me.lblFile.TabIndex = 1
        Me.lblFile.Text = "File:"
        '
        'btOK
        '
        Me.btOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btOK.Location = New System.Drawing.Point(205, 10)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(20, 23)
        Me.btOK.TabIndex = 2
        Me.btOK.Text = ">"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'formNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(233, 42)
        Me.ControlBox = False
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.txNewPlaylist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(239, 64)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(239, 64)
        Me.Name = "formNew"
        Me.Opacity = 0.9R
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Playlist"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txNewPlaylist As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents btOK As System.Windows.Forms.Button
End Class
