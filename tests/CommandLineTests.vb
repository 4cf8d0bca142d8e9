Imports System.Drawing

''' <summary>
''' Jobs run as their users run them from another application: the built program with one argument
''' string, reading the files it wrote.
''' </summary>
Public Class CommandLineTests
    ''' <summary>
    ''' Each test gets a fresh instance, and so its own work folder and program copy from NewWork.
    ''' </summary>
    Private ReadOnly W As String = NewWork()

    ''' <summary>
    ''' Points are "lon lat" pairs as ReadPoints returns them, so latitude goes to FDistance first;
    ''' the bounds below treat the result as kilometres.
    ''' </summary>
    Private Function Km(A As Double(), B As Double()) As Double
        Return FDistance(A(1), A(0), B(1), B(0))
    End Function

    <Fact>
    Public Sub GapFillingFollowsTheSettingAndTheArgument()
        ' At 47° N the two segments are about 1.17 km (0.759 km east, 0.889 km north) and 0.79 km
        ' long, both longer than either gap setting.
        Dim F As String = WriteLine(W, "gap.txt", 8.0, 47.0, 8.01, 47.008, 8.02, 47.01)
        Dim Out As String = Path.Combine(W, "text", "gap.txt_gaps_filled.txt")
        ' The third field sets a 0.3 km gap; the next run leaves it out and takes the 0.5 from
        ' Border.ini. Both runs write the same file, so each result is read before the next run.
        Assert.True(RunProgram(W, "1;" & F & ";0.3"))
        Dim P3 = ReadPoints(Out)
        Assert.True(RunProgram(W, "1;" & F))
        Dim P5 = ReadPoints(Out)
        ' No point is written twice: every segment has a length.
        For I = 1 To P3.Count - 1
            Assert.InRange(Km(P3(I - 1), P3(I)), 0.001, 0.3)
        Next
        For I = 1 To P5.Count - 1
            Assert.InRange(Km(P5(I - 1), P5(I)), 0.001, 0.5)
        Next
        ' A smaller gap needs more pieces: the 1.17 km segment takes at least 4 at 0.3 km but only
        ' 3 at 0.5 km.
        Assert.True(P3.Count > P5.Count)
        Assert.Equal({8.02, 47.01}, P3.Last())
        ' Nearly touching points, then a nearly north-south segment: rounding takes the cosines
        ' that FDistance and FDirection turn into angles just past 1.
        F = WriteLine(W, "north.txt", 10.442, 44.759, 10.4420001, 44.759, 10.4420011, 45.259)
        Assert.True(RunProgram(W, "1;" & F, 20))
        ' Every filled point stays within the segment's latitudes, so no rounded cosine throws a
        ' point off the line.
        Assert.All(ReadPoints(Path.Combine(W, "text", "north.txt_gaps_filled.txt")), Sub(X) Assert.InRange(X(1), 44.759, 45.259))
    End Sub

    <Fact>
    Public Sub XkmLinesOfAClosedLineKeepTheirDistance()
        ' Points every 0.01 degree along the sides of a rectangle, the last equal to the first.
        Dim Ring = Points(60, 8.0, 47.0, 0.01, 0).Concat(Points(40, 8.6, 47.0, 0, 0.01)).Concat(Points(60, 8.6, 47.4, -0.01, 0)).Concat(Points(40, 8.0, 47.4, 0, -0.01)).Concat({8.0, 47.0})
        Dim F As String = WriteLine(W, "ring.txt", Ring.ToArray())
        Dim Inp = ReadPoints(F)
        ' Job 2 with distance 15 writes one file per side, named with the distance padded to three
        ' digits and CW or CCW.
        Assert.True(RunProgram(W, "2;" & F & ";15"))
        For Each Side In {"_015_CW.txt", "_015_CCW.txt"}
            Dim P = ReadPoints(Path.Combine(W, "text", "ring.txt" & Side))
            Assert.NotEmpty(P)
            For Each X In P
                ' Nearest input points suffice: they lie at most about 1.1 km apart, so one is
                ' within 15.01 km of any point 15 km off the line.
                Assert.InRange(Inp.Min(Function(I) Km(I, X)), 14.5, 15.5)
            Next
        Next
    End Sub

    <Fact>
    Public Sub HcmFileFromTheCommandLineTurnsBackIntoText()
        Dim F As String = WriteLine(W, "h.txt", Points(23, 9.0, 46.0, 0.01, 0.005))
        ' Job 3 pads "d" to "D__" and names the file from-country, to-country, then the kind as
        ' extension.
        Assert.True(RunProgram(W, "3;" & F & ";d;AUT;015"))
        Dim H As String = Path.Combine(W, "border", "D__AUT.015")
        Assert.Equal(3 * 176, New FileInfo(H).Length)
        Assert.True(RunProgram(W, "9;" & H))
        Dim Inp = ReadPoints(F), P = ReadPoints(Path.Combine(W, "text", "D__AUT.015_from_HCM_format.txt"))
        Assert.True(P.Count >= 18)
        Dim Last As Integer = -1
        For Each X In P
            ' Each point read back must match an input point to about 1e-8 degrees and come later
            ' than the previous match, so the round trip keeps order and adds nothing.
            Dim I As Integer = Inp.FindIndex(Function(Y) Math.Abs(Y(0) - X(0)) < 0.000000011 And Math.Abs(Y(1) - X(1)) < 0.000000011)
            Assert.True(I > Last)
            Last = I
        Next
    End Sub

    <Fact>
    Public Sub LatLonReversedSwapsTheColumns()
        Dim F As String = WriteLine(W, "r.txt", 8.5, 47.25, 8.6, 47.3)
        Assert.True(RunProgram(W, "10;" & F))
        Dim P = ReadPoints(Path.Combine(W, "text", "r.txt_Lat_Lon_reversed.txt"))
        Assert.Equal({47.25, 8.5}, P(0))
        Assert.Equal({47.3, 8.6}, P(1))
    End Sub

    <Fact>
    Public Sub TwoLinesAreJoinedAtTheirSharedEnd()
        Dim A As String = WriteLine(W, "a.txt", 8.0, 47.0, 8.01, 47.0, 8.02, 47.0)
        Dim B As String = WriteLine(W, "b.txt", 8.02, 47.0, 8.03, 47.01)
        Assert.True(RunProgram(W, "11;" & A & ";" & B))
        Dim P = ReadPoints(Path.Combine(W, "text", "a.txtb.txt.txt"))
        Assert.Equal({8.0, 8.01, 8.02, 8.03}, P.Select(Function(X) X(0)))
    End Sub

    <Fact>
    Public Sub RejectedArgumentsShowTheirMessageAndThenTheMainWindow()
        Dim F As String = WriteLine(W, "ok.txt", 8.0, 47.0, 8.1, 47.1)
        ' Waits for a visible window titled exactly Title that is not among Known, and returns its
        ' id, or Nothing when Pump's time runs out.
        Dim NewWindow = Function(Title As String, Known As String()) As String
                            Dim Id As String = Nothing
                            Pump(Function()
                                     Id = Xdotool("search --onlyvisible --name ^" & Title & "$").Except(Known).FirstOrDefault()
                                     Return Id IsNot Nothing
                                 End Function)
                            Return Id
                        End Function
        ' Each argument string must be refused: job 12, a file that does not exist, a distance of
        ' "abc", and a kind "12a" that is not all digits.
        For Each Args In {"12;" & F, "6;" & W & "/data/none.txt", "2;" & F & ";abc", "3;" & F & ";d;aut;12a"}
            ' Selection windows already open are noted so the one shown after the message can be
            ' told apart.
            Dim Before As String() = Xdotool("search --onlyvisible --name ^Selection$")
            Using P = StartProgram(W, Args)
                Try
                    Dim Box As String = NewWindow("BORDER2017", {})
                    Assert.True(Box IsNot Nothing, Args)
                    Xdotool("windowactivate --sync " & Box & " key Return")
                    Assert.True(NewWindow("Selection", Before) IsNot Nothing, Args)
                    ' The message is shown once.
                    Threading.Thread.Sleep(1500)
                    Assert.Empty(Xdotool("search --onlyvisible --name ^BORDER2017$"))
                    ' The program stays on its main window instead of ending, so Finally kills it.
                    Assert.False(P.HasExited)
                Finally
                    P.Kill()
                End Try
            End Using
        Next
        Assert.Empty(Directory.GetFiles(Path.Combine(W, "text")))
        Assert.Empty(Directory.GetFiles(Path.Combine(W, "border")))
    End Sub

    <Fact>
    Public Sub EveryFileOnTheCommandLineIsDrawn()
        Dim A As String = WriteLine(W, "near.txt", 8.0, 47.0, 8.2, 47.1, 8.5, 47.3)
        Dim B As String = WriteLine(W, "far.txt", 9.0, 46.0, 9.1, 46.05, 9.2, 46.1)
        ' The second file is drawn in red: it shows only if the bounds and the drawing take it in.
        Dim Red As Boolean = False
        ' The two lines lie more than a degree apart, so the map's bounds must span both for the
        ' second to appear.
        Using P = StartProgram(W, "4;" & A & ";" & B)
            Try
                Dim Screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
                ' Only the area taken as the map is searched: the left 64% of the screen, from 12%
                ' down, 76% high.
                Dim Map As New Rectangle(0, Screen.Height * 0.12, Screen.Width * 0.64, Screen.Height * 0.76)
                Pump(Function()
                         Threading.Thread.Sleep(1000)
                         Red = RedPixels(Map) > 0
                         Return Red
                     End Function, 40)
            Finally
                P.Kill()
            End Try
        End Using
        Assert.True(Red)
    End Sub
End Class
