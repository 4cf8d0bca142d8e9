Imports System.Diagnostics
Imports System.Drawing

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Work folders, the built program run as a process, and message boxes closed while code runs.
''' </summary>
Public Module Helpers
    Private ReadOnly ProgDir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' A new folder with border, text, pict and data subfolders, a copy of the program in prog, and
    ''' a Border.ini there with a gap setting of 0.5. The program's folder settings are set to it too.
    ''' </summary>
    Public Function NewWork() As String
        Dim W As String = Path.Combine(Path.GetTempPath(), "bordertest_" & Guid.NewGuid().ToString("N"))
        For Each D In {"border", "text", "pict", "data", "prog"}
            Directory.CreateDirectory(Path.Combine(W, D))
        Next
        For Each F In Directory.GetFiles(ProgDir)
            If F.EndsWith(".dll") Or F.EndsWith("BORDER2017.exe") Then File.Copy(F, Path.Combine(W, "prog", Path.GetFileName(F)))
        Next
        File.WriteAllLines(Path.Combine(W, "prog", "Border.ini"), {W & "/border", W & "/text", W & "/pict", "0.5"})
        BorderPath = W & "/border"
        TextPath = W & "/text"
        PicturePath = W & "/pict"
        maxGap = 0.5
        WithArgs = False
        Return W
    End Function

    ''' <summary>
    ''' Runs the work folder's copy of the program with one argument string and waits for it to end.
    ''' Returns False when it is still running after Seconds; it is then killed.
    ''' </summary>
    Public Function RunProgram(W As String, Args As String, Optional Seconds As Integer = 90) As Boolean
        Using Pr As Process = StartProgram(W, Args)
            If Pr.WaitForExit(Seconds * 1000) Then Return True
            Pr.Kill()
            Return False
        End Using
    End Function

    ''' <summary>
    ''' Starts the program with an argument string and leaves it running.
    ''' </summary>
    Public Function StartProgram(W As String, Args As String) As Process
        Dim P As New ProcessStartInfo("mono", """" & Path.Combine(W, "prog", "BORDER2017.exe") & """ """ & Args & """")
        P.UseShellExecute = False
        P.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(P)
    End Function

    ''' <summary>
    ''' Counts the pure red pixels on the screen within Area.
    ''' </summary>
    Public Function RedPixels(Area As Rectangle) As Integer
        Dim Red As Integer = 0
        Using Shot As New Bitmap(Area.Width, Area.Height)
            Using G As Graphics = Graphics.FromImage(Shot)
                G.CopyFromScreen(Area.Location, Point.Empty, Area.Size)
            End Using
            For X = 0 To Shot.Width - 1
                For Y = 0 To Shot.Height - 1
                    If Shot.GetPixel(X, Y).ToArgb() = Color.Red.ToArgb() Then Red += 1
                Next
            Next
        End Using
        Return Red
    End Function

    ''' <summary>
    ''' Runs xdotool, which finds and works other processes' windows, and returns its output lines.
    ''' </summary>
    Public Function Xdotool(Args As String) As String()
        Dim P As New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Pr As Process = Process.Start(P)
            Dim Lines As String() = Pr.StandardOutput.ReadToEnd().Split({ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            Pr.WaitForExit()
            Return Lines
        End Using
    End Function

    ''' <summary>
    ''' N points "lon lat" in a straight run from (Lon, Lat), stepping DLon and DLat.
    ''' </summary>
    Public Function Points(N As Integer, Lon As Double, Lat As Double, DLon As Double, DLat As Double) As Double()
        Return Enumerable.Range(0, N).SelectMany(Function(I) {Lon + DLon * I, Lat + DLat * I}).ToArray()
    End Function

    Public Function WriteLine(W As String, Name As String, ParamArray Coo As Double()) As String
        Dim L As New List(Of String)
        For I = 0 To Coo.Length - 1 Step 2
            L.Add(OutFormat(Coo(I), Coo(I + 1)))
        Next
        Dim F As String = Path.Combine(W, "data", Name)
        File.WriteAllLines(F, L)
        Return F
    End Function

    ''' <summary>
    ''' The "lon lat" points of a text file written by the program.
    ''' </summary>
    Public Function ReadPoints(F As String) As List(Of Double())
        Return File.ReadAllLines(F).Where(Function(L) L.Trim(ChrW(&HFEFF)) <> "").Select(Function(L) L.Trim(ChrW(&HFEFF)).Split(" "c).Select(Function(X) Double.Parse(X, Globalization.CultureInfo.InvariantCulture)).ToArray()).ToList()
    End Function

    ''' <summary>
    ''' Runs A while a timer closes each message box it shows, and returns the boxes' texts.
    ''' </summary>
    Public Function Answering(A As Action) As List(Of String)
        Dim Texts As New List(Of String)
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If F.GetType().Name = "MessageBoxForm" Then
                                       Texts.Add(String.Join(" ", F.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(X) X.FieldType Is GetType(String)).Select(Function(X) CStr(X.GetValue(F)))))
                                       F.Close()
                                   End If
                               Next
                           End Sub
        T.Start()
        Try
            A()
            Application.DoEvents()
        Finally
            T.Stop()
            T.Dispose()
        End Try
        Return Texts
    End Function

    ''' <summary>
    ''' Handles window events for a while, until Done gives True or Seconds pass.
    ''' </summary>
    Public Sub Pump(Done As Func(Of Boolean), Optional Seconds As Integer = 30)
        Dim Until As Date = Now.AddSeconds(Seconds)
        While Not Done() And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub
End Module

''' <summary>
''' The program's default form instances, as its own code reaches them.
''' </summary>
Friend Module Interactive
    Public Function Forms() As BORDER2017.My.MyProject.MyForms
        Return BORDER2017.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Shows the main window once, as the program starts, with no Border.ini beside the test host,
    ''' so that its Shown handler has run (opening the settings form) before a test sets the folders.
    ''' </summary>
    Public Sub Started()
        If Forms().frmSelection.Visible Or Forms().frmSettings.Visible Then Exit Sub
        File.Delete(Path.Combine(Application.StartupPath, "Border.ini"))
        Forms().frmSelection.Show()
        Pump(Function() Forms().frmSettings.Visible)
        Forms().frmSettings.Hide()
    End Sub
End Module
