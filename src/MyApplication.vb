Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' Starts on the selection window's default instance, which other forms show again.
            Me.MainForm = Global.BORDER2017.frmSelection
        End Sub
    End Class
End Namespace
