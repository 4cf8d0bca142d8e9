''' <summary>
''' A window whose close button hides it instead of disposing it, so the same instance can be shown
''' again.
''' </summary>
Public Class frmUpDoHelp
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        Me.Hide()
    End Sub
End Class
