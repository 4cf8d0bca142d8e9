Public Class frmProgress
    ''' <summary>
    ''' The bar size is taken from PictureBox1 before x_kmSub draws into it; x_kmSub closes this
    ''' form when it ends.
    ''' </summary>
    Private Sub frmProgress_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LProg = PictureBox1.Width
        HProg = PictureBox1.Height
        Application.DoEvents()
        x_kmSub()
    End Sub
End Class
