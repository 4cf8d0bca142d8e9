''' <summary>
''' The rules and refusals that the jobs rest on, run through the program's own modules and forms.
''' </summary>
Public Class RuleTests
    Private ReadOnly W As String

    Public Sub New()
        Started()
        W = NewWork()
    End Sub

    <Fact>
    Public Sub CoordinateLinesAreSplitAtTheirSeparator()
        For Each L In {"8.5 47.25", "8.5,47.25", "8.5;47.25", "  8.5, 47.25"}
            Assert.True(SplitCor(L), L)
            Assert.Equal(8.5, SplitCooLon)
            Assert.Equal(47.25, SplitCooLat)
        Next
        Assert.True(SplitCor("-180 -90"))
        For Each L In {"", "   ", "8.5", "8.5 ", ",47.25", "180.5 47", "8 -90.5"}
            Assert.False(SplitCor(L), L)
        Next
    End Sub

    <Fact>
    Public Sub DegreesMinutesSecondsCarryAndKeepTheirHemisphere()
        Assert.Equal("008° 30' 00.0"" W  47° 15' 00.0"" S", CooStr(-47.25, -8.5))
        ' 59.9996 seconds round to 60.0 and are carried into the minutes.
        Assert.Equal("008° 30' 00.0"" E  47° 15' 00.0"" N", CooStr(47.2499999, 8.4999999))
    End Sub

    <Fact>
    Public Sub HcmFileOfAWrongLengthIsRefused()
        Dim F As String = Path.Combine(W, "border", "short.000")
        File.WriteAllBytes(F, New Byte(175 + 16) {})
        Forms().frmSelection.Hide()
        ' The line read before is not taken for the refused file's points.
        Read_Textfile(WriteLine(W, "before.txt", 8.0, 47.0, 8.1, 47.1))
        SelectedFile = F
        Dim M = Answering(AddressOf HCMTextFile)
        Assert.Contains(M, Function(T) T.Contains("Length of file is not correct"))
        Assert.False(File.Exists(Path.Combine(W, "text", "short.000_from_HCM_format.txt")))
        Assert.True(Forms().frmSelection.Visible)
    End Sub

    <Fact>
    Public Sub FileJobsReportAnOutputFileThatCannotBeOpened()
        ' The text folder is gone after the start: each job shows the error alone, no new file,
        ' and brings back the main window.
        TextPath = Path.Combine(W, "gone")
        Dim Hcm As String = Path.Combine(W, "border", "h.000")
        Using BW As New BinaryWriter(File.Open(Hcm, FileMode.Create))
            For I = 0 To 10
                BW.Write(0.15 + I * 0.0001)
                BW.Write(0.82)
            Next
        End Using
        Dim Txt As String = WriteLine(W, "t.txt", 8.0, 47.0, 8.01, 47.0)
        For Each Job In New Dictionary(Of Action, String) From {{AddressOf Gap_Fill, Txt}, {AddressOf upside_down, Txt}, {AddressOf LatLonReversed, Txt}, {AddressOf HCMTextFile, Hcm}}
            Forms().frmSelection.Hide()
            SelectedFile = Job.Value
            Assert.Contains("Error opening file", Assert.Single(Answering(Job.Key)))
            Assert.True(Forms().frmSelection.Visible)
        Next
    End Sub

    <Fact>
    Public Sub CombiningJoinsAtTheNearestEnds()
        Dim M As List(Of String) = Nothing
        Dim Joined = Function(A As Double(), B As Double()) As Double()
                         FNx(0) = WriteLine(W, "a.txt", A)
                         FNx(1) = WriteLine(W, "b.txt", B)
                         Dim Out As String = Path.Combine(W, "text", "a.txtb.txt.txt")
                         File.Delete(Out)
                         M = Answering(AddressOf CombFiles)
                         If Not File.Exists(Out) Then Return Nothing
                         Return ReadPoints(Out).Select(Function(X) X(0)).ToArray()
                     End Function
        ' Shared first points: the second line is turned round, and the joint is written once.
        Assert.Equal({8.03, 8.02, 8.01, 8.0, 7.99}, Joined({8.01, 47.0, 8.0, 47.0, 7.99, 47.0}, {8.01, 47.0, 8.02, 47.0, 8.03, 47.0}))
        ' Last points 380 m apart: both are kept, the second line turned round.
        Assert.Equal({8.0, 8.01, 8.0105, 8.03}, Joined({8.0, 47.0, 8.01, 47.0}, {8.03, 47.0, 8.0105, 47.0}))
        ' Both ends shared: the ring is closed once.
        Assert.Equal({8.0, 8.01, 8.02, 8.03, 8.0}, Joined({8.0, 47.0, 8.01, 47.0, 8.02, 47.0}, {8.02, 47.0, 8.03, 47.01, 8.0, 47.0}))
        ' Ends more than 500 m apart are refused, and nothing is written.
        Assert.Null(Joined({8.0, 47.0, 8.01, 47.0}, {8.02, 47.0, 8.03, 47.0}))
        Assert.Contains(M, Function(T) T.Contains("greater than 500 m"))
        ' An empty file is refused with its message, and nothing is written.
        Assert.Null(Joined({}, {8.0, 47.0, 8.01, 47.0}))
        Assert.Contains(M, Function(T) T.Contains("contains no records"))
    End Sub

    <Fact>
    Public Sub SettingsRefuseEmptyFieldsAndGapsThatAreNoPositiveNumber()
        Dim S = Forms().frmSettings
        S.Show()
        Dim Ini As String = Path.Combine(Application.StartupPath, "Border.ini")
        File.Delete(Ini)
        For Each Fields In {({"", "0.5", W, W}), ({W, "", W, W}), ({W, "0.5", "", W}), ({W, "0.5", W, ""}), ({W, "0", W, W}), ({W, "abc", W, W})}
            S.TextBox1.Text = Fields(0)
            S.TextBox2.Text = Fields(1)
            S.TextBox3.Text = Fields(2)
            S.TextBox4.Text = Fields(3)
            Assert.Single(Answering(Sub() S.ButtonSave.PerformClick()))
            Assert.False(File.Exists(Ini), String.Join("|", Fields))
        Next
        S.Hide()
    End Sub
End Class
