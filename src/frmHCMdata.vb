Public Class frmHCMdata
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
        frmSelection.Show()
    End Sub

    ''' <summary>
    ''' Sets HCM_Ending to "000", "CBR", "ALL" or, for an x-km-line, its distance in whole km as
    ''' three digits, so 15 gives "015".
    ''' </summary>
    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        Dim Kind As String = ""
        If RadioButton1.Checked Then Kind = "000"
        If RadioButton2.Checked Then Kind = "CBR"
        If RadioButton3.Checked Then Kind = "ALL"
        If RadioButton4.Checked Then
            Kind = TextBox1.Text
            If Kind = "" Or Val(Kind) <= 0 Then
                MsgBox("A distance greater than 0 km is required!")
                TextBox1.Focus()
                Exit Sub
            End If
            ' The same rule as for the kind of line on the command line: three digits, nothing else.
            While Len(Kind) < 3
                Kind = "0" & Kind
            End While
            If Len(Kind) <> 3 Or TestZahl(Kind) <> "" Then
                MsgBox("Illegal argument for kind of line = '" & TextBox1.Text & "'!")
                TextBox1.Focus()
                Exit Sub
            End If
        End If
        HCM_Ending = Kind
        Me.Close()
        frmNumOfHCMfiles.Show()
    End Sub
End Class
