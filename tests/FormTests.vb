Imports System.Drawing

''' <summary>
''' Jobs run from the main window: the program's own forms and modules, with message boxes answered.
''' </summary>
Public Class FormTests
    Private ReadOnly W As String

    ''' <summary>
    ''' Started runs first so the main window's opening Shown handler, which opens the settings
    ''' form, is done before NewWork sets the folders.
    ''' </summary>
    Public Sub New()
        Started()
        W = NewWork()
    End Sub

    <Fact>
    Public Sub XkmLinesOfAnOpenLineShowProgressAndTheMap()
        Dim F As String = WriteLine(W, "open.txt", Points(101, 8.0, 47.0, 0.005, 0.003))
        SelectedFile = F
        SelOpt = 2
        ' Pump waits inside Answering, so every message box shown until the map appears is closed.
        Answering(Sub()
                      Calc_x_km_lines()
                      Forms().frmx_km_Distance.ComboBox1.Text = "15"
                      Forms().frmx_km_Distance.ButtonOk.PerformClick()
                      Pump(Function() Forms().frmPicture.Visible)
                  End Sub)
        Assert.True(Forms().frmPicture.Visible)
        ' NumFN is the last index of the drawn files, as below where 1 goes with two files, so 2
        ' means the input line and both side lines.
        Assert.Equal(2, NumFN)
        Dim Inp = ReadPoints(F)
        For Each Side In {"_015_CW.txt", "_015_CCW.txt"}
            Dim P = ReadPoints(Path.Combine(W, "text", "open.txt" & Side))
            Assert.NotEmpty(P)
            For Each X In P
                ' Each side line keeps 15 km from the input line within half a kilometre.
                Assert.InRange(Inp.Min(Function(I) FDistance(I(1), I(0), X(1), X(0))), 14.5, 15.5)
            Next
        Next
        Forms().frmPicture.ButtonReturn.PerformClick()
    End Sub

    <Fact>
    Public Sub ListingsShowOneLinePerPoint()
        Dim F As String = WriteLine(W, "three.txt", 8.5, 47.25, 8.6, 47.3, 8.7, 47.35)
        SelectedFile = F
        SelOpt = 7
        display_text()
        Dim L = Forms().frmCooText.ListBox1.Items
        Assert.Equal(3, L.Count)
        ' CooStr takes latitude first but prints longitude first: 8.5 E as 008° 30' with three
        ' degree digits, 47.25 N as 47° 15'.
        Assert.Equal("008° 30' 00.0"" E  47° 15' 00.0"" N", L(0))
        Assert.Equal(CooStr(47.35, 8.7), L(2))
        Forms().frmCooText.ButtonReturn.PerformClick()
        Assert.True(Forms().frmSelection.Visible)

        FNx(0) = WriteLine(W, "many.txt", Points(15, 9.0, 46.0, 0.01, 0))
        MaxNumFN = 1
        HCM_Ending = "000"
        CountryFrom = "D__"
        CountryTo = "AUT"
        ' Write_HCM_new reads FNx(0) and names its file from CountryFrom, CountryTo and
        ' HCM_Ending, so these values give D__AUT.000 without the forms.
        Answering(AddressOf Write_HCM_new)
        SelectedFile = Path.Combine(W, "border", "D__AUT.000")
        SelOpt = 8
        display_text()
        L = Forms().frmCooText.ListBox1.Items
        ' Num is the last point index of the listed HCM file, so there are Num + 1 lines; InCoo
        ' keeps longitude in column 0 and latitude in 1, hence the swap for CooStr.
        Assert.Equal(CInt(Num + 1), L.Count)
        Assert.Equal(CooStr(InCoo(0, 1), InCoo(0, 0)), L(0))
        Forms().frmCooText.ButtonReturn.PerformClick()
    End Sub

    <Fact>
    Public Sub HcmFileIsNamedAndWrittenFromTheForms()
        Dim Inp = ReadPoints(WriteLine(W, "b23.txt", Points(23, 8.0, 47.0, 0.013, 0.007)))
        Dim K = Forms().frmHCMdata
        K.Show()
        K.RadioButton4.Checked = True
        K.TextBox1.Text = "1234"
        ' "1234" has four digits, so the three-digit rule refuses it with one message.
        Assert.Single(Answering(Sub() K.ButtonOk.PerformClick()))
        K.TextBox1.Text = "15"
        K.ButtonOk.PerformClick()
        Assert.Equal("015", HCM_Ending)
        Assert.True(Forms().frmNumOfHCMfiles.Visible)
        Forms().frmNumOfHCMfiles.Close()

        FNx(0) = Path.Combine(W, "data", "b23.txt")
        MaxNumFN = 1
        Dim Co = Forms().frmCountries
        Co.Show()
        Co.TextBox1.Text = "d"
        Co.TextBox2.Text = "AUTX"
        ' AUTX has four characters, so it is refused and nothing is written.
        Assert.Single(Answering(Sub() Co.ButtonOk.PerformClick()))
        Assert.Empty(Directory.GetFiles(Path.Combine(W, "border")))
        Co.TextBox2.Text = "aut"
        Answering(Sub() Co.ButtonOk.PerformClick())
        Dim H As String = Path.Combine(W, "border", "D__AUT.015")
        Assert.Equal(3 * 176, New FileInfo(H).Length)

        Read_HCMfile(H)
        Dim Last As Integer = -1
        For N = 0 To Num
            Dim X = {InCoo(N, 0), InCoo(N, 1)}
            Dim I As Integer = Inp.FindIndex(Function(Y) Math.Abs(Y(0) - X(0)) < 0.000000001 And Math.Abs(Y(1) - X(1)) < 0.000000001)
            ' Each point read back matches a later input point than the one before, so order is
            ' kept and nothing is added.
            Assert.True(I > Last)
            Last = I
        Next
        Assert.True(Num >= 17)

        ' The other line forms of the help: leading blanks, a comma, two blanks.
        File.WriteAllLines(FNx(0), {" 8.5 47.25", "8.6,47.3", " 8.7  47.35"})
        ' The three lines are accepted and the only message reports the file as stored.
        Assert.Contains("is stored", Assert.Single(Answering(AddressOf Write_HCM_new)))
        Read_HCMfile(H)
        Assert.Equal({8.7, 47.35}, {Math.Round(InCoo(Num, 0), 9), Math.Round(InCoo(Num, 1), 9)})
        ' A file that can't be read is no success.
        FNx(0) = Path.Combine(W, "data", "gone.txt")
        Assert.DoesNotContain(Answering(AddressOf Write_HCM_new), Function(T) T.Contains("is stored"))
    End Sub

    <Fact>
    Public Sub HcmFilesAreDrawnInTheirColours()
        For Each C In {"AUT", "CHE"}
            ' Each file has 21 points stepping 0.02 and 0.01 degrees, so AUT covers 8.0 to 8.4 and
            ' CHE 9.0 to 9.4 in longitude.
            FNx(0) = WriteLine(W, C & ".txt", Points(21, If(C = "AUT", 8.0, 9.0), 47.0, 0.02, 0.01))
            MaxNumFN = 1
            HCM_Ending = "000"
            CountryFrom = "D__"
            CountryTo = C
            Answering(AddressOf Write_HCM_new)
        Next
        FNx(0) = Path.Combine(W, "border", "D__AUT.000")
        FNx(1) = Path.Combine(W, "border", "D__CHE.000")
        ' The bounds take in the points that each file gives back.
        Dim Lon As New List(Of Double), Lat As New List(Of Double)
        For I = 0 To 1
            Read_HCMfile(FNx(I))
            For N = 0 To Num
                Lon.Add(InCoo(N, 0))
                Lat.Add(InCoo(N, 1))
            Next
        Next
        NumFN = 1
        SelOpt = 5
        Find_Max()
        ' Find_Max must give exactly the extremes of the points Read_HCMfile returned for both
        ' files.
        Assert.Equal({Lon.Min(), Lon.Max(), Lat.Min(), Lat.Max()}, {MinLon, MaxLon, MinLat, MaxLat})
        ' 9.0 + 0.4 passes 9.3 and 8.0 is below 8.1, so the bounds hold both files.
        Assert.True(MaxLon > 9.3 And MinLon < 8.1)
        Dim P = Forms().frmPicture
        P.Show()
        P.Activate()
        ' Drawing ends after the form is shown, which PDone reports.
        Pump(Function() PDone)
        Assert.Equal(FNx(1), P.FNz1.Text)
        ' The second file is drawn in red.
        Dim Red As Integer = RedPixels(P.RectangleToScreen(P.ClientRectangle))
        Assert.True(Red >= 15, Red.ToString())
        P.ButtonReturn.PerformClick()
    End Sub

    <Fact>
    Public Sub MapZoomsInAndBackAndSwitchesStyle()
        FNx(0) = WriteLine(W, "m.txt", 8.0, 47.0, 8.2, 47.1, 8.4, 47.4)
        NumFN = 0
        SelOpt = 4
        Find_Max()
        Dim P = Forms().frmPicture
        P.Show()
        P.Activate()
        Pump(Function() PDone)
        Assert.True(PDone)
        MLat = 47.2
        MLon = 8.2
        Dim Span As Double = LatNE - LatSW, Wide As Double = LonNE - LonNW
        Zoom_in()
        ' Zoom_in around MLat, MLon halves the latitude span exactly and the longitude span within
        ' 5%; Span and Wide are taken before it.
        Assert.Equal(Span / 2, MaxLat - MinLat, 6)
        Assert.InRange(MaxLon - MinLon, Wide / 2 * 0.95, Wide / 2 * 1.05)
        Zoom_out()
        ' Zoom_out brings back the bounds Find_Max took: 47.4 north and 8.0 on the west.
        Assert.Equal(47.4, MaxLat)
        Assert.Equal(8.0, MinLon)
        ' The middle of the drawing area, between Pxa and Pxe and between Pya and Pye, maps to a
        ' position inside the bounds, and frmMouseValues' Label2 shows E for it.
        Mouse_Values((Pxa + Pxe) \ 2, (Pya + Pye) \ 2)
        Assert.InRange(MLat, MinLat, MaxLat)
        Assert.InRange(MLon, MinLon, MaxLon)
        Assert.Contains("E", Forms().frmMouseValues.Label2.Text)
        Sty = 1
        P.ButtonStyle.PerformClick()
        Assert.Equal(2, Sty)
        P.ButtonReturn.PerformClick()
    End Sub

    <Fact>
    Public Sub PictureIsSavedAndPrinted()
        Dim P = Forms().frmPicture
        Dim Copy As New Bitmap(120, 80)
        Using G As Graphics = Graphics.FromImage(Copy)
            G.Clear(Color.Red)
        End Using
        P.PictureBox3.Image = Copy
        ' A preview controller renders the page in memory, so no printer is needed and the page
        ' shows the all-red copy in its centre.
        P.PrintDocument1.PrintController = New Printing.PreviewPrintController()
        P.PrintDocument1.Print()
        Dim Page = CType(P.PrintDocument1.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()
        Assert.Single(Page)
        Dim Img As New Bitmap(Page(0).Image)
        Assert.Equal(Color.Red.ToArgb(), Img.GetPixel(Img.Width \ 2, Img.Height \ 2).ToArgb())

        ' Cleared so that ButtonOk setting it back to True is seen.
        MouseEn = False
        Dim S = Forms().frmPictureFilename
        S.Show()
        S.TextBox1.Text = ""
        ' An empty name gives one message and writes nothing.
        Assert.Single(Answering(Sub() S.ButtonOk.PerformClick()))
        Assert.Empty(Directory.GetFiles(Path.Combine(W, "pict")))
        S.TextBox1.Text = "map"
        ' The name gets ".png" added, so the file is map.png, 120 by 80 like the copy.
        Answering(Sub() S.ButtonOk.PerformClick())
        Assert.True(MouseEn)
        Using Png As New Bitmap(Path.Combine(W, "pict", "map.png"))
            Assert.Equal(New Size(120, 80), Png.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreSavedBesideTheProgram()
        Dim S = Forms().frmSettings
        S.Show()
        ' A missing border folder typed with backslashes from the root is offered and created.
        S.TextBox1.Text = W.Replace("/", "\") & "\nb"
        ' The comma in "0,3" is saved as the point in "0.3", and maxGap becomes 0.3.
        S.TextBox2.Text = "0,3"
        S.TextBox3.Text = W & "/text"
        S.TextBox4.Text = W & "/pict"
        ' Border.ini is written beside the test host's program and deleted afterwards, so other
        ' tests start without it.
        Dim Ini As String = Path.Combine(Application.StartupPath, "Border.ini")
        Try
            Answering(Sub() S.ButtonSave.PerformClick())
            ' Lines are the border, text and picture folders, then the gap.
            Assert.Equal({W.Replace("/", "\") & "\nb", W & "/text", W & "/pict", "0.3"}, File.ReadAllLines(Ini))
            Assert.True(Directory.Exists(W & "/nb"))
            Assert.Equal(0.3, maxGap)
        Finally
            File.Delete(Ini)
        End Try
    End Sub

    <Fact>
    Public Sub TwoLinesAreCombinedFromTheMainWindow()
        ' b.txt goes to the first dialog and a.txt to the second, so the output name
        ' b.txta.txt.txt follows the order picked.
        Dim Files As New Queue(Of String)({WriteLine(W, "b.txt", 8.02, 47.0, 8.03, 47.01), WriteLine(W, "a.txt", 8.0, 47.0, 8.01, 47.0, 8.02, 47.0)})
        ' Each file dialog gets its file typed into the name box and is answered with Open.
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               For Each D As Form In Application.OpenForms.Cast(Of Form).Where(Function(X) X.Text.StartsWith("Please select")).ToList()
                                   Dim C = Controls(D).ToList()
                                   C.OfType(Of ComboBox).First(Function(X) X.DropDownStyle = ComboBoxStyle.DropDown).Text = Files.Dequeue()
                                   C.OfType(Of Button).First(Function(X) X.Text = "Open").PerformClick()
                               Next
                           End Sub
        Dim S = Forms().frmSelection
        SelOpt = 11
        Dim M As List(Of String)
        T.Start()
        Try
            M = Answering(Sub() S.Buttonok.PerformClick())
        Finally
            T.Stop()
            T.Dispose()
        End Try
        ' Sorted, since the joined line may run either way; 8.02 appears once.
        Assert.Equal({8.0, 8.01, 8.02, 8.03}, ReadPoints(Path.Combine(W, "text", "b.txta.txt.txt")).Select(Function(X) X(0)).OrderBy(Function(X) X))
        Assert.Contains(M, Function(X) X.Contains("The combined line is written"))
        ' The main window is only hidden during the task, and shown again after it.
        Assert.False(S.IsDisposed)
        Assert.True(S.Visible)
    End Sub

    ''' <summary>
    ''' Walks every nested control, each parent before its children, so the dialog's inner name box
    ''' and Open button are reached.
    ''' </summary>
    Private Iterator Function Controls(C As Control) As IEnumerable(Of Control)
        For Each X As Control In C.Controls
            Yield X
            For Each Y In Controls(X)
                Yield Y
            Next
        Next
    End Function

    <Fact>
    Public Sub HelpShowsTheArgumentsWindow()
        Forms().frmHelp.Show()
        Forms().frmHelp.ButtonArguments.PerformClick()
        Assert.True(Forms().frmHelpArguments.Visible)
        Forms().frmHelpArguments.ButtonClose.PerformClick()
        Assert.False(Forms().frmHelpArguments.Visible)
        Forms().frmHelp.ButtonClose.PerformClick()
    End Sub

    <Fact>
    Public Sub FileNamesFromTheDialogKeepTheirName()
        SelectedFile = "/tmp/x/line.txt"
        Cut_Filename()
        ' CuttedFN is the part after the last separator, and StripDir the folder, for slashes as
        ' from the dialog here and for backslashes.
        Assert.Equal("line.txt", CuttedFN)
        Assert.Equal("/tmp/x", StripDir(SelectedFile))
        Assert.Equal("C:\Data", StripDir("C:\Data\x.txt"))
    End Sub
End Class
