''' <summary>
''' Asks for a count of data files from 1 to 10, then opens one file dialog per file and stores each
''' chosen path in FNx before moving on to frmCountries. TextChanged only warns about bad input, and
''' ButtonOk_Click checks the count again before it sets MaxNumFN. NumFN counts the accepted files
''' and is also the index into FNx. The prompt wording depends on HCM_Ending. Cancel returns to
''' frmSelection.
''' </summary>
Public Class frmNumOfHCMfiles

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        Me.Close()
        frmSelection.Show()

    End Sub

    ''' <summary>
    ''' This runs on every activation, not only the first, so the box goes back to "1" each time the
    ''' form regains focus. ButtonOk_Click copies the count into MaxNumFN before its loop starts, so
    ''' a later reset does not change it.
    ''' </summary>
    Private Sub frmNumOfHCMfiles_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        TextBox1.Text = "1"
        TextBox1.SelectAll()
        TextBox1.SelectionStart = 0
        TextBox1.Focus()

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Chr(13) is Enter. Marking it handled stops the key from reaching the box, and focus
        ' moves to OK without clicking it.
        If e.KeyChar = Chr(13) Then

            e.Handled = True
            ButtonOk.Focus()

        End If

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        Dim i As Integer
        Dim Cntr As Integer
        Dim Number As String
        Dim Temp As String

        Number = TextBox1.Text
        i = Len(Number)

        If i > 0 Then

            ' Each character is checked in turn, and the check stops at the first non-digit. For
            ' "1a" the warning comes at the second character, and the text stays as typed.
            For Cntr = 1 To i

                Temp = Number.Substring(Cntr - 1, 1)

                If Temp < "0" Or Temp > "9" Then

                    MsgBox("Only numbers are permissible.")
                    TextBox1.Focus()

                    Exit Sub

                End If

            Next

            ' Only whole digit strings get here. "0" and "12" both warn, but the value is still
            ' not rejected.
            If Val(Number) < 1 Or Val(Number) > 10 Then

                MsgBox("Only a value between 1 and 10 is permissible.")
                TextBox1.Focus()

            Else

            End If

        Else

        End If

    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click

        Dim Filename As String
        Dim StartDir As String
        Dim FileType As String
        Dim TFilename As String
        Dim UseSubdirectory As String

        UseSubdirectory = ""

        If TextBox1.Text = "" Then

            MsgBox("The number is required!")
            TextBox1.Focus()

            Exit Sub

        Else

        End If

        ' The range is checked again here because TextChanged only warns and never rejects the
        ' input. Val reads leading digits, so "07" gives 7. Numbers above 10 become 11 before the
        ' conversion, so a long digit string is refused instead of overflowing.
        MaxNumFN = CInt(Math.Min(Val(TextBox1.Text), 11))

        If MaxNumFN < 1 Or MaxNumFN > 10 Then

            MsgBox("Only numbers between 1 and 10 are permissible!")
            TextBox1.SelectAll()
            TextBox1.Focus()

            Exit Sub

        End If

        NumFN = 0

        ' The loop runs while NumFN is less than MaxNumFN. With a count of 3 it fills FNx(0)
        ' through FNx(2).
        Do Until NumFN > MaxNumFN - 1

            SelectedFile = ""
            Filename = ""
            StartDir = MPath
            FileType = "txt files (*.txt)|*.txt|all files (*.*)|*.*"

            ' The ordinal comes from NumFN. A single file gets "the file". Three files get first,
            ' second and third, and a fourth pick (NumFN = 3) reads "4th".
            If HCM_Ending = "CBR" Then

                If MaxNumFN = 1 Then UseSubdirectory = "Please select the file containing the data for the cross-border-line."
                If NumFN = 0 And MaxNumFN > 1 Then UseSubdirectory = "Please select the first file containing the data for the cross-border-line."
                If NumFN = 1 Then UseSubdirectory = "Please select the second file containing the data for the cross-border-line."
                If NumFN = 2 Then UseSubdirectory = "Please select the third file containing the data for the cross-border-line."
                If NumFN > 2 Then UseSubdirectory = "Please select the " & Format((NumFN + 1), "#0") & "th file containing the data for the cross-border-line."

            End If

            If HCM_Ending = "000" Then

                If MaxNumFN = 1 Then UseSubdirectory = "Please select the file containing the data for the borderline."
                If NumFN = 0 And MaxNumFN > 1 Then UseSubdirectory = "Please select the first file containing the data for the borderline."
                If NumFN = 1 Then UseSubdirectory = "Please select the second file containing the data for the borderline."
                If NumFN = 2 Then UseSubdirectory = "Please select the third file containing the data for the borderline."
                If NumFN > 2 Then UseSubdirectory = "Please select the " & Format((NumFN + 1), "#0") & "th file containing the data for the borderline."

            End If

            If HCM_Ending <> "000" And HCM_Ending <> "CBR" Then

                If MaxNumFN = 1 Then UseSubdirectory = "Please select the file containing the data for the x-km-line."
                If NumFN = 0 And MaxNumFN > 1 Then UseSubdirectory = "Please select the first file containing the data for the x-km-line."
                If NumFN = 1 Then UseSubdirectory = "Please select the second file containing the data for the x-km-line."
                If NumFN = 2 Then UseSubdirectory = "Please select the third file containing the data for the x-km-line."
                If NumFN > 2 Then UseSubdirectory = "Please select the " & Format((NumFN + 1), "#0") & "th file containing the data for the x-km-line."

            End If

            Get_File_Name(FileType, UseSubdirectory, StartDir, Filename)

            SelectedFile = Filename

            ' An empty name ends the handler and leaves the form open. Entries already stored in
            ' FNx stay there, and NumFN keeps the count reached so far.
            If SelectedFile = "" Then

                Exit Sub

            End If

            Try

                ' Dir returns an empty string when nothing matches. A path it cannot parse throws
                ' instead, so both cases abort the same way.
                TFilename = Dir(SelectedFile)

            Catch ex As Exception

                MsgBox("Selected File don't exists!")

                Exit Sub

            End Try

            If TFilename = "" Then

                MsgBox("Selected File don't exists!")

                Exit Sub

            End If

            ' MPath is set from the chosen file's path and becomes StartDir on the next pass.
            MPath = StripDir(SelectedFile)
            WriteFilePath()

            FNx(NumFN) = SelectedFile
            NumFN = NumFN + 1

        Loop

        ' This is reached only after all MaxNumFN files have been picked.
        Me.Close()
        frmCountries.Show()

    End Sub
End Class
