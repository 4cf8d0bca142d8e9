''' <summary>
''' Asks for a distance in kilometres, offering preset values with 15 preselected, and stores it in
''' the shared x_km_Distance field. An Enter key press that reaches the form's KeyPress handler is
''' marked handled and moves focus to the OK button. On OK, an empty entry, or one whose leading
''' number Val reads as zero or less ("abc" gives 0), shows a message and returns focus to the combo
''' box. Otherwise the form hides, pending UI messages are processed, and frmProgress is shown after
''' x_km_Distance is already set.
''' </summary>
Public Class frmx_km_Distance
    Private Sub frmx_km_Distance_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ButtonOk.Focus()
        End If
    End Sub

    Private Sub frmx_km_Distance_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ComboBox1.Items.Add("6")
        ComboBox1.Items.Add("15")
        ComboBox1.Items.Add("20")
        ComboBox1.Items.Add("25")
        ComboBox1.Items.Add("40")
        ComboBox1.Text = "15"
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
        If ComboBox1.Text = "" Then
            MsgBox("A distance is required!")
            ComboBox1.Focus()
            Exit Sub
        End If

        x_km_Distance = Val(ComboBox1.Text)
        If x_km_Distance <= 0 Then
            MsgBox("A distance greater than 0 km is required!")
            ComboBox1.Focus()
            Exit Sub
        End If

        Me.Hide()

        Application.DoEvents()

        frmProgress.Show()
    End Sub
End Class
