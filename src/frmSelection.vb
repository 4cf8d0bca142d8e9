''' <summary>
''' A launcher form that keeps the chosen processing option in the shared SelOpt value, mirrors it
''' to and from eleven radio buttons, and on OK either asks for one or two input files and passes
''' control to the matching processing routine, or opens another form. On its first showing it reads
''' the last used data folder from BorderPath.txt, and three folders plus a gap value from
''' Border.ini. If that file or any of the folders is missing, it sends the user to the settings
''' form. When the program was started with an argument string, the form hides itself and hands
''' control to StartWithArgs instead of waiting for a choice.
''' </summary>
Public Class frmSelection
    ''' <summary>
    ''' Each time the form becomes active, the button matching SelOpt is checked, so a value changed
    ''' while the form was hidden is shown again. A value outside 1 to 11 leaves the buttons as they
    ''' are.
    ''' </summary>
    Private Sub frmSelection_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If SelOpt = 1 Then
            RadioButton1.Checked = True
        End If
        If SelOpt = 2 Then
            RadioButton2.Checked = True
        End If
        If SelOpt = 3 Then
            RadioButton3.Checked = True
        End If
        If SelOpt = 4 Then
            RadioButton4.Checked = True
        End If
        If SelOpt = 5 Then
            RadioButton5.Checked = True
        End If
        If SelOpt = 6 Then
            RadioButton6.Checked = True
        End If
        If SelOpt = 7 Then
            RadioButton7.Checked = True
        End If
        If SelOpt = 8 Then
            RadioButton8.Checked = True
        End If
        If SelOpt = 9 Then
            RadioButton9.Checked = True
        End If
        If SelOpt = 10 Then
            RadioButton10.Checked = True
        End If
        If SelOpt = 11 Then
            RadioButton11.Checked = True
        End If
    End Sub

    Private Sub frmSelection_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' MouseEn stays False from here until Shown sets it True.
        Sty = 1
        MouseEn = False
    End Sub

    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        ' End stops the whole program here, not just this form.
        Me.Hide()
        End
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        ' With this form hidden, nothing in this form shows it again.
        Me.Hide()
        frmSettings.Show()
    End Sub

    ''' <summary>
    ''' These Click handlers and the CheckedChanged handlers below both set SelOpt, so it follows
    ''' the buttons whichever event fires.
    ''' </summary>
    Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
        SelOpt = 1
    End Sub

    Private Sub RadioButton2_Click(sender As Object, e As EventArgs) Handles RadioButton2.Click
        SelOpt = 2
    End Sub

    Private Sub RadioButton3_Click(sender As Object, e As EventArgs) Handles RadioButton3.Click
        SelOpt = 3
    End Sub

    Private Sub RadioButton4_Click(sender As Object, e As EventArgs) Handles RadioButton4.Click
        SelOpt = 4
    End Sub

    Private Sub RadioButton5_Click(sender As Object, e As EventArgs) Handles RadioButton5.Click
        SelOpt = 5
    End Sub

    Private Sub RadioButton6_Click(sender As Object, e As EventArgs) Handles RadioButton6.Click
        SelOpt = 6
    End Sub

    Private Sub RadioButton7_Click(sender As Object, e As EventArgs) Handles RadioButton7.Click
        SelOpt = 7
    End Sub

    Private Sub RadioButton8_Click(sender As Object, e As EventArgs) Handles RadioButton8.Click
        SelOpt = 8
    End Sub

    Private Sub RadioButton9_Click(sender As Object, e As EventArgs) Handles RadioButton9.Click
        SelOpt = 9
    End Sub

    Private Sub RadioButton10_Click(sender As Object, e As EventArgs) Handles RadioButton10.Click
        SelOpt = 10
    End Sub

    Private Sub RadioButton11_Click(sender As Object, e As EventArgs) Handles RadioButton11.Click
        SelOpt = 11
    End Sub

    ''' <summary>
    ''' Runs the option in SelOpt. File options first get and check their input file, then hide this
    ''' form and call their routine within this same handler.
    ''' </summary>
    Private Sub Buttonok_Click(sender As Object, e As EventArgs) Handles Buttonok.Click
        Dim SelFile As String = ""
        SelectedFile = ""
        Dim ft As String = ""
        Dim mdt As String
        Dim ddt As String = ""
        Dim dfx As String
        ' This branch covers the options that read a single file. Options 8 and 9 open the dialog
        ' in BorderPath with no type filter; the others open it in the last used folder MPath with
        ' a txt filter.
        If SelOpt = 1 Or SelOpt = 2 Or SelOpt = 6 Or SelOpt = 7 Or SelOpt = 8 Or SelOpt = 9 Or SelOpt = 10 Or SelOpt = 13 Then
            If SelOpt = 1 Or SelOpt = 2 Or SelOpt = 6 Or SelOpt = 7 Or SelOpt = 10 Then
                ft = "txt files (*.txt)|*.txt|all files (*.*)|*.*"
                ddt = MPath
            ElseIf SelOpt = 8 Or SelOpt = 9 Then
                ft = "all files (*.*)|*.*"
                ddt = BorderPath
            End If
            mdt = "Please select the file containing the (border-) line data."
            ' Get_File_Name fills SelFile through its last argument. An empty result means the
            ' dialog gave no file, and the handler leaves with nothing run.
            Get_File_Name(ft, mdt, ddt, SelFile)
            SelectedFile = SelFile
            If SelectedFile = "" Then
                Exit Sub
            End If
            Try
                ' Dir returns an empty string for a missing file and can throw on a malformed
                ' path. Both cases lead to the same message and exit.
                dfx = Dir(SelectedFile)
            Catch ex As Exception
                MsgBox("Selected File don't exists!")
                Exit Sub
            End Try
            If dfx = "" Then
                MsgBox("Selected File don't exists!")
                Exit Sub
            End If
            If SelOpt = 1 Or SelOpt = 2 Or SelOpt = 6 Or SelOpt = 7 Or SelOpt = 10 Then
                ' Only the txt based options remember their folder in MPath, and WriteFilePath is
                ' called to store it. Options 8 and 9 always start from BorderPath.
                MPath = StripDir(SelectedFile)
                WriteFilePath()
            End If
            Me.Hide()
            If SelOpt = 1 Then
                Gap_Fill()
            End If
            If SelOpt = 2 Then
                Calc_x_km_lines()
            End If
            If SelOpt = 6 Then
                upside_down()
            End If
            ' Options 7 and 8 run the same routine and differ only in the folder and filter chosen
            ' above.
            If SelOpt = 7 Or SelOpt = 8 Then
                display_text()
            End If
            If SelOpt = 9 Then
                HCMTextFile()
            End If
            If SelOpt = 10 Then
                LatLonReversed()
            End If
        Else
            ' These options ask for no file here: the opened form takes over, and this form stays
            ' shown.
            If SelOpt = 3 Then
                frmHCMdata.Show()
            End If
            If SelOpt = 4 Or SelOpt = 5 Then
                frmNumFiles.Show()
            End If
            If SelOpt = 11 Then
                ' Option 11 collects two files into FNx(0) and FNx(1). After the first pass NumFN
                ' is 1 and the loop repeats; after the second it is 2 and the loop ends. Leaving
                ' on the second pick keeps the first name in FNx(0) without combining anything.
                NumFN = 0
                Do
                    SelectedFile = ""
                    SelFile = ""
                    ft = "txt files (*.txt)|*.txt|all files (*.*)|*.*"
                    ddt = MPath
                    mdt = ""
                    If NumFN = 0 Then
                        mdt = "Please select the file containing the data of the first line."
                    End If
                    If NumFN = 1 Then
                        mdt = "Please select the file containing the data of the second line."
                    End If
                    Get_File_Name(ft, mdt, ddt, SelFile)
                    SelectedFile = SelFile
                    If SelectedFile = "" Then
                        Exit Sub
                    End If
                    Try
                        dfx = Dir(SelectedFile)
                    Catch ex As Exception
                        MsgBox("Selected File don't exists!")
                        Exit Sub
                    End Try
                    If dfx = "" Then
                        MsgBox("Selected File don't exists!")
                        Exit Sub
                    End If
                    ' Updating MPath after each pick makes the second dialog open in the folder of
                    ' the first file.
                    MPath = StripDir(SelectedFile)
                    WriteFilePath()
                    FNx(NumFN) = SelectedFile
                    NumFN = NumFN + 1
                Loop While NumFN <= 1
                Me.Hide()
                ' Find_Max runs before CombFiles, once both file names are stored in FNx. The loop
                ' leaves NumFN one past the last file, so it becomes 1, the index of the second.
                NumFN = NumFN - 1
                Find_Max()
                CombFiles()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when code sets Checked, as in Activated and Shown, so SelOpt
    ''' follows those changes too. The event for the button being unchecked changes nothing.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            SelOpt = 1
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            SelOpt = 2
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then
            SelOpt = 3
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            SelOpt = 4
        End If
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then
            SelOpt = 5
        End If
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked Then
            SelOpt = 6
        End If
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        If RadioButton7.Checked Then
            SelOpt = 7
        End If
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        If RadioButton8.Checked Then
            SelOpt = 8
        End If
    End Sub

    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        If RadioButton9.Checked Then
            SelOpt = 9
        End If
    End Sub

    Private Sub RadioButton10_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton10.CheckedChanged
        If RadioButton10.Checked Then
            SelOpt = 10
        End If
    End Sub

    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        If RadioButton11.Checked Then
            SelOpt = 11
        End If
    End Sub

    Private Sub frmSelection_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Windows raises Shown only the first time the form is shown, but Mono raises it on every
        ' Show, which would run a rejected argument string again and again.
        Static ShownBefore As Boolean
        If ShownBefore Then Exit Sub
        ShownBefore = True
        ' The first line of BorderPath.txt becomes MPath. Any failure to find or open the file
        ' falls back to "C:".
        Dim SPath As String = Application.StartupPath & "\BorderPath.txt"
        Dim SaveText As String
        Dim ret As String
        ' Label2 shows the product version from the application's assembly data.
        VersionS = "V " & Application.ProductVersion
        Label2.Text = VersionS
        MouseEn = True
        ret = ""
        Try
            ret = Dir(SPath)
        Catch ex As Exception
            MPath = ("C:")
        End Try
        If ret = "" Then
            MPath = ("C:")
        Else
            Try
                Dim swPath As New System.IO.StreamReader(SPath)
                Try
                    MPath = swPath.ReadLine
                Catch ex As Exception
                    MPath = "C:"
                    swPath.Dispose()
                    swPath.Close()
                End Try
                swPath.Dispose()
                swPath.Close()
            Catch ex As Exception
                MPath = "C:"
            End Try
        End If
        ' Border.ini holds four lines in order: BorderPath, TextPath, PicturePath, then the gap
        ' value as text. Without the file, all three folders are cleared, maxGap is set to 0.5 and
        ' the settings form opens instead.
        SPath = Application.StartupPath & "\Border.ini"
        ret = Dir(SPath)
        If ret = "" Then
            BorderPath = ""
            TextPath = ""
            PicturePath = ""
            maxGap = 0.5
            frmSettings.Show()
            Me.Hide()
            Exit Sub
        End If
        Try
            Dim swIni As New System.IO.StreamReader(SPath)
            Try
                BorderPath = swIni.ReadLine
                TextPath = swIni.ReadLine
                PicturePath = swIni.ReadLine
                SaveText = swIni.ReadLine
            Catch ex As Exception
                MsgBox("Error reading 'Border.ini'!" & vbNewLine & "Without correct settings, this program will not run!")
                swIni.Close()
                swIni.Dispose()
                End
            End Try
            swIni.Close()
            swIni.Dispose()
        Catch ex As Exception
            MsgBox("Error opening 'Border.ini'!" & vbNewLine & "Without correct settings, this program will not run!")
            End
        End Try
        ' Val reads the leading number with a period as the decimal mark in any culture. For
        ' example, "1.5" gives 1.5 and text without a leading number gives 0.
        maxGap = Val(SaveText)
        PLoaded = False
        ' The three folders are checked in turn, and only the first missing one is reported. The
        ' settings form then opens, and the argument string further down is never run.
        If Dir(BorderPath, vbDirectory) = "" Then
            MsgBox("The directory for the bordeline data is not available!" & vbNewLine & "Please correct the settings or create this directory.")
            frmSettings.Show()
            Me.Hide()
            Exit Sub
        End If
        If Dir(TextPath, vbDirectory) = "" Then
            MsgBox("The directory for the text-format data is not available!" & vbNewLine & "Please correct the settings or create this directory.")
            frmSettings.Show()
            Me.Hide()
            Exit Sub
        End If
        If Dir(PicturePath, vbDirectory) = "" Then
            MsgBox("The directory for the pictures is not available!" & vbNewLine & "Please correct the settings or create this directory.")
            frmSettings.Show()
            Me.Hide()
            Exit Sub
        End If
        ' Checking the first button sets SelOpt to 1 through its CheckedChanged handler, making it
        ' the default choice.
        RadioButton1.Checked = True
        ' An argument string runs its option at once, without the main window.
        If Command() <> "" Then
            Me.Hide()
            ' This is reached only once Border.ini was read and all three folders exist.
            StartWithArgs()
        End If
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' The help forms open without hiding this form, so a choice can still be made while they
        ' are shown.
        frmHelp.Show()
    End Sub

    Private Sub ButtonUpDown_Click(sender As Object, e As EventArgs) Handles ButtonUpDown.Click
        frmUpDoHelp.Show()
    End Sub
End Class
