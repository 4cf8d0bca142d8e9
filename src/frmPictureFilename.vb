Public Class frmPictureFilename
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        MouseEn = True
        MouseR = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the copy made by PB3 (frmPicture.PictureBox3) as a PNG file in PicturePath.
    ''' </summary>
    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        If TextBox1.Text = "" Then
            MsgBox("The file name for the picture is required.")
            TextBox1.Focus()
            Exit Sub
        End If
        ' A one-character PicturePath is a drive letter, so ":\" is added.
        If Len(PicturePath) = 1 Then
            PictFilename = PicturePath & ":\" & TextBox1.Text
        Else
            PictFilename = PicturePath & "\" & TextBox1.Text
        End If
        If LCase(Microsoft.VisualBasic.Right(PictFilename, 4)) <> ".png" Then PictFilename = PictFilename & ".png"
        Try
            ' A FileStream takes the path as the other outputs do.
            Using PictureFile As New IO.FileStream(PictFilename, IO.FileMode.Create)
                frmPicture.PictureBox3.Image.Save(PictureFile, Imaging.ImageFormat.Png)
            End Using
            MsgBox("The picture is stored as '" & PictFilename & "'.")
        Catch ex As Exception
            MsgBox("Error writing file:" + vbCrLf + PictFilename + vbCrLf + ex.Message)
        End Try
        MouseEn = True
        MouseR = False
        Me.Close()
    End Sub
End Class
