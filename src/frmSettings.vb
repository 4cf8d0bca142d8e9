''' <summary>
''' Lets the user edit four shared settings: the folder for BORDER data, the maximum distance
''' between points, and the folders for text files and pictures. Each activation refills the boxes
''' from the shared values. Save checks every field, normalises each path, offers to create missing
''' folders, writes Border.ini beside the executable and returns to frmSelection. Cancel returns
''' without saving. Enter in each box moves focus on toward the Save button.
''' </summary>
Public Class frmSettings

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        ' Leaves the shared settings untouched, and the next activation reloads the boxes from
        ' them, so anything typed here is dropped.
        Me.Hide()
        frmSelection.Show()

    End Sub
    Private Sub frmSettings_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' The boxes are refilled on every activation, not only on first load, so values typed
        ' before a Cancel are replaced by the stored ones.
        TextBox1.Text = BorderPath

        ' A missing or non-positive gap falls back to 0.5 before display, and the default is
        ' written into the shared maxGap itself.
        If maxGap > 0 Then

        Else

            maxGap = 0.5

        End If

        ' The format pads to three decimals, e.g. 0.5 shows as "0.500" and 12.25 as "12.250".
        TextBox2.Text = Format(maxGap, "####0.000")
        TextBox3.Text = TextPath
        TextBox4.Text = PicturePath
        TextBox1.Focus()

    End Sub

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Checks run in order, and each failing check exits with the form still shown. By then, fields
    ''' checked earlier have already been copied into the shared settings.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Dim str1 As String
        Dim anzr As Integer
        Dim i As Integer
        Dim EingabeDatei As String
        Dim sw As IO.StreamWriter
        Dim ret As String
        Dim txt As String

        If TextBox1.Text = "" Then

            MsgBox("The path for the BORDER data is required.")
            TextBox1.Focus()
            Exit Sub

        Else

            BorderPath = TextBox1.Text

        End If

        If TextBox2.Text = "" Then

            MsgBox("The maximum distance between points is required.")
            TextBox2.Focus()
            Exit Sub

        Else

            txt = TextBox2.Text
            ' Val reads only a dot as the decimal separator, so "0,25" becomes "0.25" and gives
            ' 0.25. Val stops at the first character it cannot read, so "1.5m" gives 1.5 and "abc"
            ' gives 0, which the next check rejects.
            txt = Replace(txt, ",", ".", 1, -1, CompareMethod.Text)
            Dim var As Double
            var = Val(txt)

            If var <= 0 Then

                MsgBox("The maximum distance between points has to be grater than 0.")
                TextBox2.Focus()
                Exit Sub

            Else

                maxGap = var

            End If

        End If

        If TextBox3.Text = "" Then

            MsgBox("The path for storing text files is required.")
            TextBox3.Focus()
            Exit Sub

        Else

            TextPath = TextBox3.Text

        End If

        If TextBox4.Text = "" Then

            MsgBox("The path for storing pictures is required.")
            TextBox4.Focus()
            Exit Sub

        Else

            PicturePath = TextBox4.Text

        End If

        ' One trailing backslash is removed, then one trailing colon, and a lone letter that is
        ' left gets its colon back. So "C:\" becomes "C:" and "D:\Data\" becomes "D:\Data". The
        ' empty checks above ensure Substring has at least one character here.
        str1 = TextBox1.Text
        anzr = Len(str1)

        If str1.Substring(Len(str1) - 1, 1) = "\" Then

            anzr -= 1
            str1 = str1.Substring(0, anzr)

        End If

        If str1.Substring(Len(str1) - 1, 1) = ":" Then

            anzr -= 1
            str1 = str1.Substring(0, anzr)

        End If

        If anzr = 1 Then

            str1 = str1 + ":"

        End If

        Try

            ' Dir with the Directory attribute returns an empty string when nothing matches. An
            ' exception here is handled like an empty result.
            ret = Dir(str1, FileAttribute.Directory)

        Catch Exception As Exception

            ' A two-character path is a bare drive such as "X:", which cannot be created, so the
            ' field is cleared instead of offering to create it.
            If Len(str1) = 2 Then

                MsgBox("Drive '" + str1 + "' does not exist!")
                TextBox1.Text = ""
                TextBox1.Focus()
                Exit Sub

            End If

            ret = MsgBox("The path '" + str1 + "' for the BORDER data does not exist!" + vbCrLf + "Do you like to create it?",
                                    vbYesNo)

            ' MsgBox returns 7 for No, and that value is stored in the String ret and compared as
            ' a number. Declining leaves the form open without clearing the field.
            If ret = 7 Then Exit Sub
            ' A False Sc after Create_Dir is reported as a failure to create the folder.
            Create_Dir(str1)

            If Sc = False Then

                MsgBox("Error creating directory '" + str1)
                TextBox1.Text = ""
                TextBox1.Focus()
                Exit Sub

            End If

        End Try

        ' Also reached after the catch block. After a successful create there, ret holds the
        ' dialog answer rather than "", so the prompt does not appear twice.
        If ret = "" Then

            If Len(str1) = 2 Then

                MsgBox("Drive '" + str1 + "' does not exist!")
                TextBox1.Text = ""
                TextBox1.Focus()
                Exit Sub

            End If

            ret = MsgBox("The path '" + str1 + "' for the BORDER data does not exist!" + vbCrLf + "Do you like to create it?",
                                    vbYesNo)

            If ret = 7 Then Exit Sub
            Create_Dir(str1)

            If Sc = False Then

                MsgBox("Error creating directory '" + str1)
                TextBox1.Text = ""
                TextBox1.Focus()
                Exit Sub

            End If
        End If

        ' A bare drive is stored as its letter alone, e.g. "C:" is saved as "C". The length test
        ' further down then skips folder creation for it.
        If Len(str1) = 2 Then str1 = str1.Substring(0, 1)
        BorderPath = str1

        ' The text folder goes through the same normalising and existence check as the border
        ' path. Failures here clear and focus TextBox3.
        str1 = TextBox3.Text
        anzr = Len(str1)

        If str1.Substring(anzr - 1, 1) = "\" Then

            anzr -= 1
            str1 = str1.Substring(0, anzr)

        End If

        If str1.Substring(anzr - 1, 1) = ":" Then

            anzr -= 1
            str1 = str1.Substring(0, anzr)

        End If

        If anzr = 1 Then str1 = str1 + ":"

        Try

            ret = Dir(str1, FileAttribute.Directory)

        Catch Exception As Exception

            If Len(str1) = 2 Then

                MsgBox("Drive '" + str1 + "' does not exist!")
                TextBox3.Text = ""
                TextBox3.Focus()
                Exit Sub

            End If

            ret = MsgBox("The path for storing text files does not exist!" + vbCrLf + "Do you like to create it?",
                                    vbYesNo)

            If ret = 7 Then Exit Sub
            Create_Dir(str1)

            If Sc = False Then

                MsgBox("Error creating directory '" + str1)
                TextBox3.Text = ""
                TextBox3.Focus()
                Exit Sub

            End If

        End Try

        If ret = "" Then

            If Len(str1) = 2 Then

                MsgBox("Drive '" + str1 + "' does not exist!")
                TextBox3.Text = ""
                TextBox3.Focus()
                Exit Sub

            End If

            ret = MsgBox("The path for storing text files does not exist!" + vbCrLf + "Do you like to create it?",
                                        vbYesNo)

            If ret = 7 Then Exit Sub
            Create_Dir(str1)

            If Sc = False Then

                MsgBox("Error creating directory '" + str1)
                TextBox3.Text = ""
                TextBox3.Focus()
                Exit Sub

            End If

        End If

        If Len(str1) = 2 Then str1 = str1.Substring(0, 1)
        TextPath = str1

        ' The picture folder goes through the same steps again, clearing and focusing TextBox4 on
        ' failure.
        str1 = TextBox4.Text
        anzr = Len(str1)

        If str1.Substring(anzr - 1, 1) = "\" Then

            anzr -= 1
            str1 = str1.Substring(0, anzr)

        End If

        If str1.Substring(anzr - 1, 1) = ":" Then

            anzr -= 1
            str1 = str1.Substring(0, anzr)

        End If

        If anzr = 1 Then str1 = str1 + ":"

        Try

            ret = Dir(str1, FileAttribute.Directory)

        Catch Exception As Exception

            If Len(str1) = 2 Then

                MsgBox("Drive '" + str1 + "' does not exist!")
                TextBox4.Text = ""
                TextBox4.Focus()
                Exit Sub

            End If

            ret = MsgBox("The path for storing pictures does not exist!" + vbCrLf + "Do you like to create it?",
                                    vbYesNo)

            If ret = 7 Then Exit Sub
            Create_Dir(str1)

            If Sc = False Then

                MsgBox("Error creating directory '" + str1)
                TextBox4.Text = ""
                TextBox4.Focus()
                Exit Sub

            End If

        End Try

        If ret = "" Then

            If Len(str1) = 2 Then

                MsgBox("Drive '" + str1 + "' does not exist!")
                TextBox4.Text = ""
                TextBox4.Focus()
                Exit Sub

            End If

            ret = MsgBox("The path for storing pictures does not exist!" + vbCrLf + "Do you like to create it?",
                                        vbYesNo)

            If ret = 7 Then Exit Sub
            Create_Dir(str1)

            If Sc = False Then

                MsgBox("Error creating directory '" + str1)
                TextBox4.Text = ""
                TextBox4.Focus()
                Exit Sub

            End If

        End If

        If Len(str1) = 2 Then str1 = str1.Substring(0, 1)

        PicturePath = str1
        ' The file holds four lines in this order: border path, text path, picture path, and the
        ' gap text as typed with its comma replaced, not the parsed maxGap.
        EingabeDatei = Application.StartupPath + "\Border.ini"

        Try

            sw = New IO.StreamWriter(EingabeDatei)

            Try

                sw.WriteLine(BorderPath)

                sw.WriteLine(TextPath)

                sw.WriteLine(PicturePath)

                sw.WriteLine(txt)

            Catch ex As Exception
                ' A failure while writing or opening the file shows a message and then ends the
                ' whole application with End, rather than returning to the form.
                MsgBox("Error writing file:" + vbCrLf + EingabeDatei + vbCrLf + ex.Message)
                sw.Close()
                sw.Dispose()
                End
            End Try

            sw.Close()
            sw.Dispose()

        Catch ex As Exception

            MsgBox("Error opening file:" + vbCrLf + EingabeDatei + vbCrLf + ex.Message)
            End

        End Try

        Try

            ' Folders are created only when the border path is longer than one character, so a
            ' bare drive letter skips this step. The path must contain a backslash, normally the
            ' one after the drive, as in "C:\".
            If Len(BorderPath) > 1 Then

                i = InStr(1, BorderPath, "\", CompareMethod.Text)

                If i = 0 Then

                    MsgBox("Wrong path for BORDER data")
                    TextBox1.Focus()
                    Exit Sub

                End If

                ' For "C:\Data\Sub" the first backslash is at 3 and the second at 8, so the prefix
                ' checked is "C:\Data".
                i = InStr(i + 1, BorderPath, "\", CompareMethod.Text)

                If i = 0 Then

                    ret = Dir(BorderPath, FileAttribute.Directory)
                    ' With one backslash the first level is the whole path, and no later one is
                    ' searched.
                    i = Len(BorderPath) + 1

                Else

                    ret = Dir(BorderPath.Substring(0, i - 1), FileAttribute.Directory)

                End If

                ' Mono's Dir misses a top-level folder typed with a backslash ("\tmp"), so
                ' Directory.Exists is asked as well.
                If ret = "" AndAlso Not IO.Directory.Exists(BorderPath.Substring(0, i - 1)) Then

                    ' MkDir creates one level only, which is why the levels are walked from the
                    ' top down.
                    MkDir(BorderPath.Substring(0, i - 1))

                End If

                ' Only one more level is checked: "C:\Data\Sub\X" makes sure "C:\Data\Sub" exists.
                ' For "C:\Data\Sub" no third backslash is found, so nothing further happens here.
                i = InStr(i + 1, BorderPath, "\", CompareMethod.Text)

                If i > 0 Then

                    ret = Dir(BorderPath.Substring(0, i - 1), FileAttribute.Directory)

                    If ret = "" AndAlso Not IO.Directory.Exists(BorderPath.Substring(0, i - 1)) Then

                        MkDir(BorderPath.Substring(0, i - 1))

                    End If

                End If

            End If

            ' The text path is only checked for containing a backslash, and no folder is created
            ' for it here. Border.ini has already been written, so leaving here keeps the form
            ' open while the file and shared values hold the new paths.
            If Len(TextPath) > 1 Then

                i = InStr(1, TextPath, "\", CompareMethod.Text)

                If i = 0 Then

                    MsgBox("Wrong path for text data")
                    Exit Sub

                End If

            End If

        Catch ex As Exception

            ' Any exception from these checks or from MkDir ends the application.
            MsgBox("Error creating directory.")
            End

        End Try

        ' Only a pass through every check returns to the selection form.
        Me.Hide()
        frmSelection.Show()

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next box instead of being typed. Setting Handled stops the TextBox
    ''' from processing the key. The chain runs from TextBox1 to TextBox4 and then to Save, in the
    ''' same order the save checks the fields.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then

            e.Handled = True
            TextBox2.Focus()

        End If

    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then

            e.Handled = True
            TextBox3.Focus()

        End If

    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then

            e.Handled = True
            TextBox4.Focus()

        End If

    End Sub

    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then

            e.Handled = True
            ' The last box hands focus to Save, so a second Enter presses the button.
            ButtonSave.Focus()

        End If

    End Sub

End Class
