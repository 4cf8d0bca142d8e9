Public Class frmCountries
    Private Sub frmCountries_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' An "ALL" file is named after the country from only.
        TextBox2.Enabled = (HCM_Ending <> "ALL")
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
        frmSelection.Show()
    End Sub

    ''' <summary>
    ''' Applies the command-line rules: upper case, at most three characters, padded with "_" to
    ''' three, so "d" becomes "D__".
    ''' </summary>
    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        Dim CFrom As String = UCase(TextBox1.Text)
        Dim CTo As String = UCase(TextBox2.Text)
        If Len(CFrom) > 3 Then
            MsgBox("Illegal country from (maximum 3 characters)= '" & CFrom & "'!")
            TextBox1.Focus()
            Exit Sub
        End If
        If Len(CTo) > 3 Then
            MsgBox("Illegal country to (maximum 3 characters)= '" & CTo & "'!")
            TextBox2.Focus()
            Exit Sub
        End If
        While Len(CFrom) < 3
            CFrom = CFrom & "_"
        End While
        While Len(CTo) < 3
            CTo = CTo & "_"
        End While
        CountryFrom = CFrom
        CountryTo = CTo
        Me.Close()
        Write_HCM_new()
    End Sub
End Class
