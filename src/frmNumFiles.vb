''' <summary>
''' Asks how many line-data files (1 to 11) to load, then opens one file dialog per line and stores
''' each chosen path in FNx from index 0, calling WriteFilePath after each pick. Cancelling a dialog
''' or choosing a missing file ends the handler with this form still open. After every file is
''' chosen, frmPicture is shown; Cancel returns to frmSelection.
''' </summary>
Public Class frmNumFiles
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
        frmSelection.Show()
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the box is reset to 1 with that digit selected and typing
    ''' replaces it.
    ''' </summary>
    Private Sub frmNumFiles_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ComboBox1.Text = "1"
        ComboBox1.SelectionStart = 0
        ComboBox1.SelectionLength = 1
    End Sub

    Private Sub frmNumFiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.Items.Add("1")
        ComboBox1.Items.Add("2")
        ComboBox1.Items.Add("3")
        ComboBox1.Items.Add("4")
        ComboBox1.Items.Add("5")
        ComboBox1.Items.Add("6")
        ComboBox1.Items.Add("7")
        ComboBox1.Items.Add("8")
        ComboBox1.Items.Add("9")
        ComboBox1.Items.Add("10")
        ComboBox1.Items.Add("11")
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        Dim Fil1 As String
        Dim FileName As String
        Dim mpath1 As String = Application.StartupPath & "\BorderPath.txt"

        If ComboBox1.Text = "" Then
            MsgBox("The number is required!")
            ComboBox1.Focus()
            Exit Sub
        End If


        ' Val gives 0 for text such as "abc", so it fails this range check like 0 or 12.
        If Val(ComboBox1.Text) < 1 Or Val(ComboBox1.Text) > 11 Then
            MsgBox("Only numbers between 1 and 11 are permissible!")
            ComboBox1.SelectAll()
            ComboBox1.Focus()
            Exit Sub
        End If

        MaxNumFN = Val(ComboBox1.Text)

        NumFN = 0
        Dim Filter3 As String
        Dim file As String
        Dim file_name As String
        For NumFN = 0 To MaxNumFN - 1
            SelectedFile = ""
            Fil1 = ""
            file_name = ""
            ' MPath is reset from each picked file below, so later dialogs start where the
            ' previous file was found.
            If SelOpt = 4 Then
                file = MPath
                Filter3 = "txt files (*.txt)|*.txt|all files (*.*)|*.*"
            Else
                file = BorderPath
                Filter3 = "all files (*.*)|*.*"
            End If
            If MaxNumFN = 1 Then file_name = "Please select the file containing the line data."
            If NumFN = 0 And MaxNumFN > 1 Then file_name = "Please select the file containing the data of the first line."
            If NumFN = 1 Then file_name = "Please select the file containing the data of the second line."
            If NumFN = 2 Then file_name = "Please select the file containing the data of the third line."
            ' From the fourth line on, a plain "th" suffix is used: NumFN 3 gives "4th".
            If NumFN > 2 Then file_name = "Please select the file containing the data of the " & Format(NumFN + 1, "#0") & "th line."
            Get_File_Name(Filter3, file_name, file, Fil1)
            SelectedFile = Fil1
            ' An empty result, as from a cancelled dialog, stops here; paths already stored stay
            ' in FNx.
            If SelectedFile = "" Then Exit Sub

            Try
                FileName = Dir$(SelectedFile)
            Catch ex As Exception
                MsgBox("Selected File don't exists!")
                Exit Sub
            End Try

            If FileName = "" Then
                MsgBox("Selected File don't exists!")
                Exit Sub
            End If

            MPath = StripDir$(SelectedFile)
            WriteFilePath()
            FNx(NumFN) = SelectedFile
        Next NumFN
        ' The loop leaves NumFN one past its end, so for 3 files this brings it from 3 back to 2,
        ' the last filled index.
        NumFN = NumFN - 1
        Find_Max()

        frmPicture.Show()
        Me.Close()
    End Sub
End Class
