''' <summary>
''' Help window, opened from Form1 at Form1's location.
''' </summary>
Public Class formHelp

    ''' <summary>
    ''' Sets the help text on each load.
    ''' </summary>
    Private Sub formHelp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Declaring a Value to the Help RichTexBox
        Me.rtxHelp.Text = "Create new Playlist:" & vbNewLine & vbNewLine
    End Sub
End Class
