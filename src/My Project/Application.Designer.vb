Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Form1's default instance is the main form, the one formNew and formSettings read.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PlaylistManager.Form1
        End Sub
    End Class
End Namespace
