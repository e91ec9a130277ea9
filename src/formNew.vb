''' <summary>
''' Dialog that asks for a new playlist name, which the caller reads through PlaylistName after the
''' form closes; Enter and the OK button keep the typed text, Escape empties it.
''' </summary>
Public Class formNew
    ''' <summary>
    ''' Reads the text box directly, so it reflects whatever text was left at close.
    ''' </summary>
    Public ReadOnly Property PlaylistName() As String
        Get
            Return txNewPlaylist.Text
        End Get
    End Property

    Private Sub txNewPlaylist_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txNewPlaylist.KeyDown
        If e.KeyCode = Keys.Enter Then Me.Close()
        ' Clearing before Close leaves PlaylistName empty, which is how Escape differs from Enter or
        ' the button.
        If e.KeyCode = Keys.Escape Then txNewPlaylist.Text = "" : Me.Close()
    End Sub

    Private Sub formNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions come from Form1's string arrays at index Form1.language, and colours from
        ' Form1.
        Me.Text = Form1.sNewPlaylist(Form1.language)
        lblFile.Text = Form1.sFile(Form1.language) + ":"
        lblFile.ForeColor = Form1.ForeColor
        btOK.ForeColor = Form1.ForeColor
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
