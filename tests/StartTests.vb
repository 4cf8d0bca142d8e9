''' <summary>
''' Writes three coordinate pairs to a file in the folder from NewWork, runs the program with an
''' argument string joined by a semicolon, then checks that the file under "text" holds the same
''' points in reverse order.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ArgumentStringRunsTheJobAndEnds()
        Dim W As String = NewWork()
        Dim F As String = WriteLine(W, "line.txt", 8.0, 47.0, 8.1, 47.1, 8.2, 47.3)
        Assert.True(RunProgram(W, "6;" & F))
        Dim P = ReadPoints(Path.Combine(W, "text", "line.txt_upside_down.txt"))
        Assert.Equal({8.2, 8.1, 8.0}, P.Select(Function(X) X(0)))
        Assert.Equal({47.3, 47.1, 47.0}, P.Select(Function(X) X(1)))
    End Sub
End Class
