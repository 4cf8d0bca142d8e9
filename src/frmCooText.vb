Public Class frmCooText
    ''' <summary>
    ''' Closing disposes this instance, so the next listing starts with an empty ListBox1. With
    ''' arguments the program ends here, as after the other jobs.
    ''' </summary>
    Private Sub ButtonReturn_Click(sender As Object, e As EventArgs) Handles ButtonReturn.Click
        If WithArgs = True Then
            End
        End If
        Me.Close()
        frmSelection.Show()
    End Sub
End Class
