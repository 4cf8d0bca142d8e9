''' <summary>
''' Help window whose buttons open the format and arguments help forms without blocking it, and
''' whose close button hides it.
''' </summary>
Public Class frmHelp

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        ' Hiding rather than closing keeps this form's instance alive so it can be shown again.
        Hide()
    End Sub

    Private Sub ButtonInputFormat_Click(sender As Object, e As EventArgs) Handles ButtonInputFormat.Click
        My.Forms.frmHelpFormat.Show()
    End Sub

    Private Sub ButtonArguments_Click(sender As Object, e As EventArgs) Handles ButtonArguments.Click
        My.Forms.frmHelpArguments.Show()
    End Sub
End Class
