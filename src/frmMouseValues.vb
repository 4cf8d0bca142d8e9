''' <summary>
''' On load, sets this window's left and top to 68% and 65% of frmPicture's size and its size to
''' 27%×18% of it, then stacks three labels at 5%, 25% and 45% of the new height; a 1000×800
''' frmPicture gives 270×144 at left 680, top 520.
''' </summary>
Public Class frmMouseValues

    Private Sub frmMouseValues_Load(sender As Object, e As EventArgs) Handles Me.Load

        Top = CInt(0.65 * frmPicture.Height)
        Left = CInt(0.68 * frmPicture.Width)
        Width = CInt(0.27 * frmPicture.Width)
        Height = CInt(0.18 * frmPicture.Height)

        Label1.Left = CInt(0.05 * Width)
        Label1.Width = CInt(0.9 * Width)
        Label1.Top = CInt(0.05 * Height)

        Label2.Left = CInt(0.05 * Width)
        Label2.Width = CInt(0.9 * Width)
        Label2.Top = CInt(0.25 * Height)

        Label3.Left = CInt(0.05 * Width)
        Label3.Width = CInt(0.9 * Width)
        Label3.Top = CInt(0.45 * Height)

    End Sub
End Class
