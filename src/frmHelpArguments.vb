''' <summary>
''' The close button only hides this form, so the instance is kept and can be shown again.
''' </summary>
Public Class frmHelpArguments
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Hide()
    End Sub
End Class
