' Reads lines of longitude/latitude points, from text files or from binary files of radian
' doubles, into the shared array InCoo, whose last index is kept in Num. It then writes changed
' copies of them, plots them or lists them. Each job follows the same path: a reader fills InCoo
' and Num, the job works on them and writes a file named from TextPath or BorderPath, and then
' either returns to frmSelection or, when StartWithArgs has set WithArgs, ends the program. The
' plotting routines share view state: Find_Max sets the bounds and saves them for Zoom_out, and
' Mouse_Values sets MLat and MLon, which Zoom_in centres on. Text output goes through OutFormat
' and text input through SplitCor, so files written here can be read back.
Option Explicit On
Imports Microsoft
Imports System
Imports System.Math
Imports System.IO
Module modFuncsSubs

    ''' <summary>
    ''' Creates the folder DS and any missing parent folders, walking the path from one backslash to
    ''' the next. Only backslashes split the path. A path without one sets Sc to False and creates
    ''' nothing, and a path with exactly one backslash, such as "C:\Data", goes straight to a single
    ''' MkDir. Any exception from Dir or MkDir sets Sc to False and ends the walk.
    ''' </summary>
    Public Sub Create_Dir(ByVal DS As String)
        Dim p0, p1 As Integer
        Dim FO, LT As String
        Sc = True
        LT = DS
        ' p0 is the first backslash, normally the one right after a drive as in "C:\"; the text
        ' before it is never created on its own.
        p0 = InStr(1, LT, "\", CompareMethod.Text)
        If p0 = 0 Then Sc = False
        If Sc Then
            p1 = InStr(p0 + 1, LT, "\", CompareMethod.Text)
            If p1 = 0 Then
                Try
                    MkDir(LT)
                Catch ExV As Exception
                    Sc = False
                End Try
            Else
                ' For "C:\a\b\c" the first pass ensures "C:\a" and then "C:\a\b". The next pass
                ' checks "C:\a\b" again, finds no further backslash and calls MkDir on the full
                ' path. Each level is therefore checked once or twice, but an existing level is
                ' never created again.
                While p1 <> 0
                    ' This cut only changes LT on the first pass; on later passes LT was already
                    ' set to the prefix ending before p1.
                    LT = Left(LT, p1 - 1)
                    Try
                        FO = Dir(LT, vbDirectory)
                        ' Levels that already exist are skipped, and only missing ones are
                        ' created. Mono's Dir misses a top-level folder typed with a backslash
                        ' ("\tmp"), so Directory.Exists is asked as well.
                        If FO = "" And Not Directory.Exists(LT) Then MkDir(LT)
                        p0 = p1 + 1
                        ' The search runs in DS rather than LT, because LT has been cut short and
                        ' no longer holds the rest of the path.
                        p1 = InStr(p0, DS, "\", CompareMethod.Text)
                        If p1 = 0 Then
                            ' The last level is created without an existence check, so MkDir
                            ' raises when DS already exists, and the Catch then sets Sc to False.
                            MkDir(DS)
                        Else
                            LT = Left(DS, p1 - 1)
                            FO = Dir(LT, vbDirectory)
                            If FO = "" And Not Directory.Exists(LT) Then MkDir(LT)
                        End If
                    Catch ExcV As Exception
                        Sc = False
                        Exit Sub
                    End Try
                End While
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the folder part of a path without its last backslash or slash, so "C:\Data\x.txt"
    ''' gives "C:\Data" and "/tmp/x/line.txt" gives "/tmp/x". With neither it returns "C:".
    ''' </summary>
    Public Function StripDir(ByVal FiNa As String) As String
        Dim p1, T, p2 As Integer
        Dim LT As String
        Dim Fo As Boolean
        LT = FiNa
        Fo = False
        p1 = Len(FiNa)
        ' p1 walks back from the last character. On a separator it is decremented once more, which
        ' makes it the zero-based index of the separator and so the number of characters Substring
        ' keeps.
        For p2 = 1 To p1
            If Mid(LT, p1, 1) = "\" Or Mid(LT, p1, 1) = "/" Then
                p1 = p1 - 1
                Fo = True
                Exit For
            End If
            p1 = p1 - 1
        Next p2
        ' An empty FiNa skips the loop and also gets "C:". A path such as "\x", whose only
        ' separator is its first character, yields an empty string.
        If Fo Then
            StripDir = LT.Substring(0, p1)
        Else
            StripDir = "C:"
        End If
    End Function

    ''' <summary>
    ''' Writes a copy of the selected text file with extra points along each segment, spaced under
    ''' maxGap km, into TextPath as "&lt;name&gt;_gaps_filled.txt".
    ''' </summary>
    Public Sub Gap_Fill()
        Dim Lon1, Lat1, Lon2, Lat2, DIRE, DIST As Double
        Dim FN As String
        Dim I As Long
        Dim NumTN, T As Integer
        Dim NumT As Double
        Dim Num_Gap As Long
        Dim LaLovar, TST, TextN, NEWS As String
        Cut_Filename()
        LaLovar = CuttedFN
        Dim SW As IO.StreamWriter
        ' A TextPath of one character is taken as a drive letter, so "D" gives
        ' "D:\line.txt_gaps_filled.txt". CuttedFN keeps its extension, which therefore stays
        ' inside the new name.
        If Len(TextPath) = 1 Then
            TextN = TextPath + ":\" & LaLovar & "_gaps_filled.txt"
        Else
            TextN = TextPath + "\" & LaLovar & "_gaps_filled.txt"
        End If
        ' The output name is built before the input is read. Read_Textfile fills InCoo with
        ' longitude in column 0 and latitude in column 1 and sets Num to the last index. With
        ' fewer than two points it has already shown its own message, so this only returns.
        Call Read_Textfile(SelectedFile)
        If Num < 1 Then Exit Sub
        Try
            ' The writer is created inside the outer Try, so a path that cannot be opened reaches
            ' the "Error opening" message rather than the write handler.
            SW = New IO.StreamWriter(TextN)
            Try
                Num_Gap = 0
                For I = 0 To Num - 1
                    ' FDirection and FDistance take latitude before longitude, so column 1 comes
                    ' first in each coordinate pair passed to them.
                    DIRE = FDirection(InCoo(I, 1), InCoo(I, 0), InCoo(I + 1, 1), InCoo(I + 1, 0))
                    DIST = FDistance(InCoo(I, 1), InCoo(I, 0), InCoo(I + 1, 1), InCoo(I + 1, 0))
                    ' Assigning to an Integer rounds to the nearest whole number. Example: DIST =
                    ' 1.2 km and maxGap = 0.5 give NumTN = 2 and steps of 0.4 km, so points lie at
                    ' 0, 0.4 and 0.8 km from point I. Every step is shorter than maxGap.
                    NumTN = DIST / maxGap
                    NumT = DIST / (NumTN + 1)
                    ' When DIST is under half of maxGap, NumTN rounds to 0 and NumT equals DIST,
                    ' so only the start point of that segment is written.
                    For T = 0 To NumTN
                        ' T = 0 gives distance 0, so even the first point of each segment comes
                        ' from NewPointCoordinates rather than straight from InCoo. Its result
                        ' arrives in NewLon and NewLat, which are read right after.
                        NewPointCoordinates(InCoo(I, 1), InCoo(I, 0), DIRE, NumT * T)
                        TST = OutFormat(NewLon, NewLat)
                        SW.WriteLine(TST)
                        ' Num_Gap counts the points written inside the loop; the closing message
                        ' adds one for the final point.
                        Num_Gap += 1
                    Next T
                Next I
                ' The last input point ends the file. Without it the output would stop at the last
                ' interior point of the final segment.
                TST = OutFormat(InCoo(Num, 0), InCoo(Num, 1))
                SW.WriteLine(TST)
                SW.Close()
                SW.Dispose()
            Catch exv As Exception
                SW.Close()
                SW.Dispose()
                MsgBox("Error writing '" & TextN & "'" & vbCrLf & "Error = " & exv.Message)
                ' In interactive mode the selection form comes back after any error. In argument
                ' mode StartWithArgs ends the program after Gap_Fill returns.
                If WithArgs = False Then frmSelection.Show()
                Exit Sub
            End Try
        Catch ex As Exception
            MsgBox("Error opening file '" & TextN & "'" & vbCrLf & "Error = " & ex.Message)
            If WithArgs = False Then frmSelection.Show()
            Exit Sub
        End Try
        If WithArgs = False Then
            ' Num + 1 is the input count because Num is the last index, not the count.
            MsgBox("Number of original points = " & Format(Num + 1, "########0") & vbCrLf & "Number of resulting points = " & Format(Num_Gap + 1, "########0") & vbCrLf & "New file = " & TextN)
            frmSelection.Show()
        End If
    End Sub

    ''' <summary>
    ''' Sets CuttedFN to the part of SelectedFile after its last backslash or slash, extension
    ''' included, for example "line.txt". With neither, CuttedFN is left as it was.
    ''' </summary>
    Public Sub Cut_Filename()
        Dim p1, P2, P3 As Integer
        P1 = Len(SelectedFile)
        For P2 = P1 - 1 To 0 Step -1
            If SelectedFile.Substring(P2, 1) = "\" Or SelectedFile.Substring(P2, 1) = "/" Then
                ' Scanning runs backward, so the last separator wins. Example: "C:\d\line.txt" has
                ' 13 characters and its last backslash at index 4, so 13 - 1 - 4 = 8 characters,
                ' "line.txt", are kept.
                CuttedFN = Microsoft.VisualBasic.Right(SelectedFile, P1 - 1 - P2)
                Exit For
            End If
        Next P2
    End Sub

    ''' <summary>
    ''' Loads a text file with one "lon lat" pair per line into InCoo in two passes. The first pass
    ''' counts lines up to the first empty line or the end of the file; the second sizes InCoo to
    ''' that count and parses each line with SplitCor. Lines after the first empty line are ignored.
    ''' Num ends as the last index, so a file of five points gives Num = 4. An unopenable file,
    ''' fewer than two points or an unparsable line stops the job with a message, and several of
    ''' these paths end the whole program through End.
    ''' </summary>
    Public Sub Read_Textfile(ByVal FNy As String)
        Dim R As IO.StreamReader
        Dim LT As String
        Dim I, p, Num_Zero As Long
        Try
            R = New IO.StreamReader(FNy)
            Try
                ' Num starts at -1, so after counting it is the index of the last line rather than
                ' the number of lines.
                Num = -1
                LT = " "
                While R.EndOfStream = False
                    LT = R.ReadLine
                    If LT = "" Then
                        Exit While
                    End If
                    Num += 1
                End While
                R.Close()
                R.Dispose()
            Catch ex As Exception
                R.Close()
                R.Dispose()
                MsgBox("Error reading textfile '" & FNy & "'" & vbCrLf & "Error = " & ex.Message)
            End Try
        Catch ExV As Exception
            ' Failing to open the file ends the program at once, in both modes.
            MsgBox("Error opening textfile '" & FNy & "'" & vbCrLf & "Error = " & ExV.Message)
            End
        End Try
        ' Num of -1 means no line before the first empty one, and 0 means a single line. In both
        ' cases InCoo is not resized, and the callers test Num < 1 to stop as well.
        If Num < 1 Then
            If Num < 0 Then
                MsgBox("File '" & FNy & "' contains no records!")
            Else
                MsgBox("File '" & FNy & "' contains only one record!")
            End If
            If WithArgs = True Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End If
        ' ReDim without Preserve discards the earlier contents of InCoo. The new bounds are rows 0
        ' to Num and columns 0 (longitude) and 1 (latitude).
        ReDim InCoo(Num, 1)
        Try
            R = New IO.StreamReader(FNy)
            Try
                Num_Zero = 0
                ' Exactly Num + 1 lines are read, the number the first pass counted, so reading
                ' stops before the empty line.
                For I = 0 To Num
                    LT = R.ReadLine
                    If I = 0 Then
                        ' Leading characters with a code above 127 are dropped from the first line
                        ' only, so a marker character ahead of the first number does not make
                        ' SplitCor fail.
                        While Asc(Left(LT, 1)) > 127
                            LT = Microsoft.VisualBasic.Right(LT, Len(LT) - 1)
                        End While
                    End If
                    If SplitCor(LT) = True Then
                        InCoo(Num_Zero, 0) = SplitCooLon
                        InCoo(Num_Zero, 1) = SplitCooLat
                        Num_Zero += 1
                    Else
                        p = Num_Zero + 1
                        MsgBox("Error in input file. Error in line " & Format(p, "########0") & ":" & vbCrLf & LT)
                        Application.DoEvents()
                        End
                    End If
                Next I
                R.Close()
                R.Dispose()
                ' With every line parsed, this gives back the Num found by the counting pass.
                Num = Num_Zero - 1
            Catch ex As Exception
                R.Close()
                R.Dispose()
                MsgBox("Error reading textfile '" & FNy & "'" & vbCrLf & "Error = " & ex.Message)
                End
            End Try
        Catch ExU As Exception
            MsgBox("Error opening textfile '" & FNy & "'" & vbCrLf & "Error = " & ExU.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Loads a binary line file of 8-byte doubles into InCoo in degrees. The file is a sequence of
    ''' 176-byte blocks, each of 11 lon/lat pairs in radians; this is the layout Write_HCM and
    ''' Write_HCM_new produce, with ten points followed by their mean. Within each block only the
    ''' pairs at positions 1 to 9 can become points. Position 0 is kept for comparison and position
    ''' 10 is skipped. A pair equal to the previously stored point, or to the block's position 0
    ''' pair, is dropped.
    ''' </summary>
    Public Sub Read_HCMfile(ByVal FNy As String)
        Dim HCMI, Lonx, Laty As Double
        Dim BR As IO.BinaryReader
        Dim FS As FileStream
        Dim FL, ZA, N, PosB, IFN, I As Long
        Dim FNX1, TH, Conv, FNX2, Fx1, Fy1 As Double
        PosB = 0
        FS = File.Open(FNy, FileMode.Open)
        BR = New BinaryReader(FS)
        FL = BR.BaseStream.Length
        ' 176 bytes is 11 pairs of two 8-byte doubles. A file shorter than one block, or with a
        ' partial block, is refused: 528 bytes passes as three blocks, 530 fails.
        If FL < 176 Or (FL Mod 176) > 0 Then
            BR.Dispose()
            BR.Close()
            MsgBox("Corruptet file: " & FNy & vbCrLf & "Length of file is not correct!")
            Num = -1
            If WithArgs Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End If
        ' FL / 16 is the total pair count. This is an upper bound on the stored points, because
        ' skipped pairs take no row.
        Num = FL / 16
        ReDim InCoo(Num, 1)
        ' Conv turns radians into degrees; the writers multiply by Math.PI / 180 before writing.
        Conv = 180 / Math.PI
        BR.BaseStream.Position = 0
        IFN = -1
        ' 500 lies outside the range of any radian coordinate, so the first candidate pair can
        ' never match the previous-point test.
        Fx1 = 500
        Fy1 = 500
        Try
            ' The outer Do has no exit condition of its own. Reading ends only through the jump to
            ' EndRead when PosB reaches the file length, or through an IOException.
            Do
                I = 0
                Do
                    Lonx = BR.ReadDouble
                    Laty = BR.ReadDouble
                    PosB += 16
                    ' PosB has already moved past this pair, so reaching FL means the pair was the
                    ' last in the file. That pair is position 10 of the last block and would be
                    ' skipped anyway.
                    If PosB >= FL Then GoTo EndRead
                    If I = 0 Then
                        FNX1 = Lonx
                        FNX2 = Laty
                    End If
                    If I >= 10 Then GoTo EndIf20
                    If I <= 0 Then GoTo EndIf20
                    ' Dropping a pair equal to the last stored one removes the repeated copies
                    ' that the writers use to pad a block with fewer than ten real points.
                    If Lonx = Fx1 And Laty = Fy1 Then GoTo EndIf20
                    ' A pair equal to the block's position 0 pair is dropped as well.
                    If Lonx = FNX1 And Laty = FNX2 Then GoTo EndIf20
                    IFN += 1
                    InCoo(IFN, 0) = Lonx * Conv
                    Fx1 = Lonx
                    InCoo(IFN, 1) = Laty * Conv
                    Fy1 = Laty
EndIf20:
                    I += 1
                Loop While I <= 10
            Loop
EndRead:
        Catch ex As IOException
            MsgBox("Error reading HCM file:" & vbCrLf & FNy & vbCrLf & "Error = " & ex.Message)
            End
        End Try
        BR.Dispose()
        BR.Close()
        ' IFN is the index of the last stored point, or -1 if nothing was stored.
        Num = IFN
        If IFN < 10 Then
            I = 0
        Else
            I = IFN - 10
        End If
        ' Scans up to ten stored points before the final one. If any of them equals the final
        ' point, the final row is cleared and Num shrinks by one. The equality test is exact,
        ' because the stored values came from the same product with Conv.
        For IFN = I To Num - 1
            If InCoo(IFN, 0) = Fx1 * Conv And InCoo(IFN, 1) = Fy1 * Conv Then
                InCoo(Num, 0) = 0
                InCoo(Num, 1) = 0
                Num -= 1
                Exit For
            End If
        Next IFN
    End Sub

    ''' <summary>
    ''' Formats one output line as longitude, a blank and latitude, each with eight decimals and no
    ''' digit grouping; 7.5 and 47.25 give "7.50000000 47.25000000". The comma replacement gives the
    ''' same text under cultures that write a decimal comma, and SplitCor can read the result back.
    ''' </summary>
    Public Function OutFormat(ByVal Lon As Double, ByVal Lat As Double) As String
        Dim TST As String = Format(Lon, "##0.00000000") & " " & Format(Lat, "###0.00000000")
        TST = Replace(TST, ",", ".",,, CompareMethod.Text)
        OutFormat = TST
    End Function

    ''' <summary>
    ''' Parses one "lon lat" line into SplitCooLon and SplitCooLat. It returns True only when both
    ''' parts are non-empty and lie within -180..180 and -90..90. The separator is looked for in the
    ''' order blank, comma, semicolon, and the first kind found splits the line; a line with none of
    ''' them fails. Val always reads a dot as the decimal mark and stops at the first character it
    ''' cannot use.
    ''' </summary>
    Public Function SplitCor(ByVal S As String) As Boolean
        Dim SL As String
        Dim coX, coY As String
        Dim X, p As Integer
        ' Both outputs are zeroed first, so a failed parse leaves 0 in them rather than the values
        ' of an earlier line.
        SplitCor = False
        SplitCooLon = 0
        SplitCooLat = 0
        SL = S
        ' Leading blanks are stripped, so the blank test below finds the separator and not
        ' indentation.
        While Left(SL, 1) = " "
            SL = Microsoft.VisualBasic.Right(SL, Len(SL) - 1)
        End While
        If SL = "" Then
            SplitCor = False
            Exit Function
        End If
        ' Everything up to and including the first blank becomes the longitude text, and the rest
        ' becomes the latitude. Example: "7.5, 47.1" splits at the blank after the comma, giving
        ' "7.5, " and "47.1", and the comma is removed next.
        p = InStr(1, SL, " ", CompareMethod.Text)
        If p > 0 Then
            coY = Microsoft.VisualBasic.Right(SL, Len(SL) - p)
            SL = Left(SL, p)
            ' Commas are deleted, not turned into dots. So "7,5 47,1" yields 75 and 471, and the
            ' latitude then fails the range check.
            SL = Replace(SL, ",", "",,, CompareMethod.Text)
            SL = Replace(SL, ";", "",,, CompareMethod.Text)
            SL = Replace(SL, " ", "",,, CompareMethod.Text)
            coY = Replace(coY, ",", "",,, CompareMethod.Text)
            coY = Replace(coY, ";", "",,, CompareMethod.Text)
            coY = Replace(coY, " ", "",,, CompareMethod.Text)
            ' An empty side fails the line, for example "7.5 " with nothing after the blank.
            If SL <> "" And coY <> "" Then
                SplitCooLon = Val(SL)
                SplitCooLat = Val(coY)
                ' Both bounds are inclusive, so 180 and -90 are accepted.
                If SplitCooLon >= -180 And SplitCooLon <= 180 And SplitCooLat >= -90 And SplitCooLat <= 90 Then
                    SplitCor = True
                Else
                    SplitCor = False
                End If
            Else
                SplitCor = False
            End If
            Exit Function
        End If
        ' This is reached only when the line has no blank; "7.5,47.1" splits here at the comma.
        p = InStr(1, SL, ",", CompareMethod.Text)
        If p > 0 Then
            coY = Microsoft.VisualBasic.Right(SL, Len(SL) - p)
            SL = Left(SL, p)
            SL = Replace(SL, ",", "",,, CompareMethod.Text)
            SL = Replace(SL, ";", "",,, CompareMethod.Text)
            SL = Replace(SL, " ", "",,, CompareMethod.Text)
            coY = Replace(coY, ",", "",,, CompareMethod.Text)
            coY = Replace(coY, ";", "",,, CompareMethod.Text)
            coY = Replace(coY, " ", "",,, CompareMethod.Text)
            If SL <> "" And coY <> "" Then
                SplitCooLon = Val(SL)
                SplitCooLat = Val(coY)
                If SplitCooLon >= -180 And SplitCooLon <= 180 And SplitCooLat >= -90 And SplitCooLat <= 90 Then
                    SplitCor = True
                Else
                    SplitCor = False
                End If
            Else
                SplitCor = False
            End If
            Exit Function
        End If
        ' This is reached only with neither a blank nor a comma, as in "7.5;47.1". If there is no
        ' semicolon either, the function falls through and returns the initial False.
        p = InStr(1, SL, ";", CompareMethod.Text)
        If p > 0 Then
            coY = Microsoft.VisualBasic.Right(SL, Len(SL) - p)
            SL = Left(SL, p)
            SL = Replace(SL, ",", "",,, CompareMethod.Text)
            SL = Replace(SL, ";", "",,, CompareMethod.Text)
            SL = Replace(SL, " ", "",,, CompareMethod.Text)
            coY = Replace(coY, ",", "",,, CompareMethod.Text)
            coY = Replace(coY, ";", "",,, CompareMethod.Text)
            coY = Replace(coY, " ", "",,, CompareMethod.Text)
            If SL <> "" And coY <> "" Then
                SplitCooLon = Val(SL)
                SplitCooLat = Val(coY)
                If SplitCooLon >= -180 And SplitCooLon <= 180 And SplitCooLat >= -90 And SplitCooLat <= 90 Then
                    SplitCor = True
                Else
                    SplitCor = False
                End If
            Else
                SplitCor = False
            End If
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Loads the selected text file and, if it has at least two points, shows the form that carries
    ''' the work on: frmProgress in argument mode, frmx_km_Distance otherwise.
    ''' </summary>
    Public Sub Calc_x_km_lines()
        Call Read_Textfile(SelectedFile)
        If Num < 1 Then Exit Sub
        If WithArgs = True Then
            frmProgress.Show()
        Else
            frmx_km_Distance.Show()
        End If
    End Sub

    ''' <summary>
    ''' Computes the bounding box of the files FNx(0) to FNx(NumFN) and keeps a copy in the Old
    ''' fields, which Zoom_out later restores. The box starts inverted, with -90 for the maximum and
    ''' 90 for the minimum latitude, so the first point read replaces both ends.
    ''' </summary>
    Public Sub Find_Max()
        Dim FI As Integer
        Dim Nu As Long
        For FI = 0 To NumFN
            If FI = 0 Then
                MaxLat = -90
                MinLat = 90
                MaxLon = -180
                MinLon = 180
            End If
            ' Options 5, 8 and 9 read their files as binary line files; every other option reads
            ' text.
            If SelOpt = 5 Or SelOpt = 8 Or SelOpt = 9 Then
                Call Read_HCMfile(FNx(FI))
            Else
                Call Read_Textfile(FNx(FI))
            End If
            ' Each read replaces InCoo, so points are folded into the box one file at a time. A
            ' read that left Num at -1 adds nothing.
            For Nu = 0 To Num
                If InCoo(Nu, 0) > MaxLon Then MaxLon = InCoo(Nu, 0)
                If InCoo(Nu, 0) < MinLon Then MinLon = InCoo(Nu, 0)
                If InCoo(Nu, 1) > MaxLat Then MaxLat = InCoo(Nu, 1)
                If InCoo(Nu, 1) < MinLat Then MinLat = InCoo(Nu, 1)
            Next Nu
        Next FI
        ' This copy is the full extent. Zoom_in changes only the Min and Max fields, so the copy
        ' is the way back.
        OldminLat = MinLat
        OldmaxLat = MaxLat
        OldminLon = MinLon
        OldmaxLon = MaxLon
    End Sub

    ''' <summary>
    ''' Builds TempCoo from InCoo with interior points added so that no step exceeds MD. The first
    ''' pass counts the entries to size TempCoo, and the second pass fills it by the same rules. A
    ''' point within 0.0001 by FDistance of the last kept point is dropped, and the next distance is
    ''' measured from that kept point. newNum ends as the last index of TempCoo.
    ''' </summary>
    Public Sub TempFill(ByVal MD As Double)
        Dim I, J, K, L As Long
        Dim DIR As Double
        Dim DIS As Double
        Dim DNT As Integer
        Dim differ As Double
        Dim lona, lata As Double
        Dim lonp, latp As Double
        newNum = 0
        lona = InCoo(0, 0)
        lata = InCoo(0, 1)
        For I = 1 To Num
            lonp = InCoo(I, 0)
            latp = InCoo(I, 1)
            DIS = FDistance(lata, lona, latp, lonp)
            If DIS > 0.0001 Then
                If DIS > MD Then
                    ' This counting must add exactly as many entries as the second pass writes, or
                    ' TempCoo would be too small.
                    DIR = DIS / MD
                    DNT = Int(DIR)
                    newNum = newNum + DNT
                End If
                newNum = newNum + 1
                lona = lonp
                lata = latp
            End If
        Next I
        ReDim TempCoo(newNum, 1)
        newNum = 0
        lona = InCoo(0, 0)
        lata = InCoo(0, 1)
        ' Row 0 is the first input point, which is always kept.
        TempCoo(0, 0) = lona
        TempCoo(0, 1) = lata
        For I = 1 To Num
            lonp = InCoo(I, 0)
            latp = InCoo(I, 1)
            DIS = FDistance(lata, lona, latp, lonp)
            If DIS > 0.0001 Then
                If DIS > MD Then
                    DIR = DIS / MD
                    ' Int truncates. With DIS = 2.5 and MD = 1, DNT = 2 and the spacing becomes
                    ' 2.5 / 3, about 0.833, so points sit at 0.833 and 1.667 and then the original
                    ' point at 2.5. The spacing is always less than MD, since DNT + 1 exceeds DIS
                    ' / MD.
                    DNT = Int(DIR)
                    DIR = DIS / (DNT + 1)
                    For J = 1 To DNT
                        ' Interior points are laid out from the last kept point along the bearing
                        ' toward the current point.
                        NewPointCoordinates(lata, lona, FDirection(lata, lona, latp, lonp), J * DIR)
                        newNum = newNum + 1
                        TempCoo(newNum, 0) = NewLon
                        TempCoo(newNum, 1) = NewLat
                    Next J
                End If
                newNum = newNum + 1
                ' The original point is copied from InCoo unchanged, so input points keep their
                ' exact values.
                TempCoo(newNum, 0) = InCoo(I, 0)
                TempCoo(newNum, 1) = InCoo(I, 1)
                lona = lonp
                lata = latp
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Draws tick marks and degree-minute labels around the plot on frmPicture: latitude on the
    ''' left side, longitude along the bottom and along the top. For each edge it picks a tick
    ''' spacing MI in minutes from that edge's span and finds the first whole multiple of MI past
    ''' the starting corner. It then steps by MI for at most 16 ticks, filling the prebuilt labels
    ''' numbered 0 to 15. All labels are hidden first, so labels from an earlier view do not remain.
    ''' </summary>
    Public Sub Labeling()
        Dim MI, M0, GR, X, xnew As Integer
        Dim SEC, GRd, SEC2 As Single
        Dim rP, rP0 As Integer
        Dim ToD As String
        Dim P, nP As Integer
        '-------------------- N-S labeling
        frmPicture.LabNS0.Visible = False
        frmPicture.LabNS1.Visible = False
        frmPicture.LabNS2.Visible = False
        frmPicture.LabNS3.Visible = False
        frmPicture.LabNS4.Visible = False
        frmPicture.LabNS5.Visible = False
        frmPicture.LabNS6.Visible = False
        frmPicture.LabNS7.Visible = False
        frmPicture.LabNS8.Visible = False
        frmPicture.LabNS9.Visible = False
        frmPicture.LabNS10.Visible = False
        frmPicture.LabNS11.Visible = False
        frmPicture.LabNS12.Visible = False
        frmPicture.LabNS13.Visible = False
        frmPicture.LabNS14.Visible = False
        frmPicture.LabNS15.Visible = False
        ' H, the label font height in pixels, is used to centre the latitude labels on their
        ' ticks.
        Dim H As Integer = frmPicture.LabNS0.Font.GetHeight
        '--------------------------------------- East-West labeling
        frmPicture.LabEWU0.Visible = False
        frmPicture.LabEWU1.Visible = False
        frmPicture.LabEWU2.Visible = False
        frmPicture.LabEWU3.Visible = False
        frmPicture.LabEWU4.Visible = False
        frmPicture.LabEWU5.Visible = False
        frmPicture.LabEWU6.Visible = False
        frmPicture.LabEWU7.Visible = False
        frmPicture.LabEWU8.Visible = False
        frmPicture.LabEWU9.Visible = False
        frmPicture.LabEWU10.Visible = False
        frmPicture.LabEWU11.Visible = False
        frmPicture.LabEWU12.Visible = False
        frmPicture.LabEWU13.Visible = False
        frmPicture.LabEWU14.Visible = False
        frmPicture.LabEWU15.Visible = False

        frmPicture.LabEWO0.Visible = False
        frmPicture.LabEWO1.Visible = False
        frmPicture.LabEWO2.Visible = False
        frmPicture.LabEWO3.Visible = False
        frmPicture.LabEWO4.Visible = False
        frmPicture.LabEWO5.Visible = False
        frmPicture.LabEWO6.Visible = False
        frmPicture.LabEWO7.Visible = False
        frmPicture.LabEWO8.Visible = False
        frmPicture.LabEWO9.Visible = False
        frmPicture.LabEWO10.Visible = False
        frmPicture.LabEWO11.Visible = False
        frmPicture.LabEWO12.Visible = False
        frmPicture.LabEWO13.Visible = False
        frmPicture.LabEWO14.Visible = False
        frmPicture.LabEWO15.Visible = False
        '---------------------- first the sides
        nP = 16
        ' LTA is the latitude span in whole minutes. The table gives between about four and eight
        ' ticks for spans up to 1920 minutes. Example: LatSW 47.2 and LatNW 47.5 span 18 minutes,
        ' so MI = 3.
        Dim LTA As Integer = Int((LatNW - LatSW) * 60)
        If LTA <= 8 Then MI = 1
        If LTA > 8 And LTA <= 16 Then MI = 2
        If LTA > 16 And LTA <= 24 Then MI = 3
        If LTA > 24 And LTA <= 40 Then MI = 5
        If LTA > 40 And LTA <= 80 Then MI = 10
        If LTA > 80 And LTA <= 120 Then MI = 15
        If LTA > 120 And LTA <= 240 Then MI = 30
        If LTA > 240 And LTA <= 480 Then MI = 60
        If LTA > 480 And LTA <= 960 Then MI = 120
        If LTA > 960 And LTA <= 1920 Then MI = 240
        If LTA > 1920 Then MI = 600
        ' M0 is the whole degree and X the whole minutes of the south edge; Fix truncates toward
        ' zero. With 47.2, M0 = 47 and X = 12.
        M0 = Fix(LatSW)
        X = Fix((LatSW - M0) * 60)
        ' GROE is minutes of latitude per pixel row. It turns a tick's distance from the south
        ' edge into rows.
        Dim GROE As Double = (LatNW - LatSW) * 60 / y_pix
        ' Starting at X + 1 and rounding up to a multiple of MI gives the first tick beyond the
        ' edge's whole minute. X = 12 and MI = 3 give 15, the tick at 47°15'.
        GR = X + 1
        While GR Mod MI <> 0
            GR += 1
        End While
        ' Minutes of 60 or more are carried into the degree; 63 becomes 3 with M0 one higher.
        While GR >= 60
            GR -= 60
            M0 += 1
        End While
        GRd = M0
        SEC = GR
        SEC2 = GRd + SEC / 60
        ' Rows count upward from Pye, the bottom edge, and adding 0.5 before Int rounds to the
        ' nearest row. In the example, 47.25 lies (47.25 - 47.2) * 60 = 3 minutes above the edge,
        ' so rP0 is Pye minus 3 / GROE rounded.
        rP0 = Pye - Int((SEC2 - LatSW) * 60 / GROE + 0.5)
        ' A tick on or beyond the plot edges gets neither a mark nor a label.
        If rP0 > Pya And rP0 < Pye Then
            frmPicture.CreateGraphics.DrawLine(Pens.Black, Pxa - 6, rP0, Pxa, rP0)
            ToD = Format(Math.Abs(M0), "00") & "°"
            If GR >= 0 Then
                ToD = ToD & Format(GR, "00") & "'"
            Else
                ToD = ToD & Format(-1 * GR, "00") & "'"
            End If
            ' The hemisphere letter comes from the south edge for every label, and Math.Abs drops
            ' the sign from the degrees.
            If LatSW >= 0 Then
                ToD = ToD & "N"
            Else
                ToD = ToD & "S"
            End If
            frmPicture.LabNS0.Visible = True
            frmPicture.LabNS0.Text = ToD
            ' Moving the label up by half the font height centres its text on the tick row.
            rP0 -= H / 2
            frmPicture.LabNS0.Top = rP0
        End If
        ' Up to 15 further ticks follow. The loop stops at the first tick above LatNW or outside
        ' the plot rows, so the labels beyond it stay hidden.
        For P = 1 To nP - 1
            GR += MI
            While GR >= 60
                GR -= 60
                M0 += 1
            End While
            GRd = M0
            SEC = GR
            SEC2 = GRd + SEC / 60
            If SEC2 > LatNW Then Exit For
            rP = Pye - Int((SEC2 - LatSW) * 60 / GROE + 0.5)
            If rP > Pya And rP < Pye Then
                frmPicture.CreateGraphics.DrawLine(Pens.Black, Pxa - 7, rP, Pxa, rP)
                ToD = Format(Math.Abs(M0), "00") & "°"
                If GR >= 0 Then
                    ToD = ToD & Format(GR, "00") & "'"
                Else
                    ToD = ToD & Format(-1 * GR, "00") & "'"
                End If
                If LatSW >= 0 Then
                    ToD = ToD & "N"
                Else
                    ToD = ToD & "S"
                End If
                rP -= H / 2
                If P = 1 Then
                    frmPicture.LabNS1.Visible = True
                    frmPicture.LabNS1.Text = ToD
                    frmPicture.LabNS1.Top = rP
                End If
                If P = 2 Then
                    frmPicture.LabNS2.Visible = True
                    frmPicture.LabNS2.Text = ToD
                    frmPicture.LabNS2.Top = rP
                End If
                If P = 3 Then
                    frmPicture.LabNS3.Visible = True
                    frmPicture.LabNS3.Text = ToD
                    frmPicture.LabNS3.Top = rP
                End If
                If P = 4 Then
                    frmPicture.LabNS4.Visible = True
                    frmPicture.LabNS4.Text = ToD
                    frmPicture.LabNS4.Top = rP
                End If
                If P = 5 Then
                    frmPicture.LabNS5.Visible = True
                    frmPicture.LabNS5.Text = ToD
                    frmPicture.LabNS5.Top = rP
                End If
                If P = 6 Then
                    frmPicture.LabNS6.Visible = True
                    frmPicture.LabNS6.Text = ToD
                    frmPicture.LabNS6.Top = rP
                End If
                If P = 7 Then
                    frmPicture.LabNS7.Visible = True
                    frmPicture.LabNS7.Text = ToD
                    frmPicture.LabNS7.Top = rP
                End If
                If P = 8 Then
                    frmPicture.LabNS8.Visible = True
                    frmPicture.LabNS8.Text = ToD
                    frmPicture.LabNS8.Top = rP
                End If
                If P = 9 Then
                    frmPicture.LabNS9.Visible = True
                    frmPicture.LabNS9.Text = ToD
                    frmPicture.LabNS9.Top = rP
                End If
                If P = 10 Then
                    frmPicture.LabNS10.Visible = True
                    frmPicture.LabNS10.Text = ToD
                    frmPicture.LabNS10.Top = rP
                End If
                If P = 11 Then
                    frmPicture.LabNS11.Visible = True
                    frmPicture.LabNS11.Text = ToD
                    frmPicture.LabNS11.Top = rP
                End If
                If P = 12 Then
                    frmPicture.LabNS12.Visible = True
                    frmPicture.LabNS12.Text = ToD
                    frmPicture.LabNS12.Top = rP
                End If
                If P = 13 Then
                    frmPicture.LabNS13.Visible = True
                    frmPicture.LabNS13.Text = ToD
                    frmPicture.LabNS13.Top = rP
                End If
                If P = 14 Then
                    frmPicture.LabNS14.Visible = True
                    frmPicture.LabNS14.Text = ToD
                    frmPicture.LabNS14.Top = rP
                End If
                If P = 15 Then
                    frmPicture.LabNS15.Visible = True
                    frmPicture.LabNS15.Text = ToD
                    frmPicture.LabNS15.Top = rP
                End If
            Else
                Exit For
            End If
        Next P
        '-------------------------------------------------- East-West labeling
        Dim LA As Integer = Fix((LonSE - LonSW) * 60)
        ' The bottom edge's longitude span in whole minutes picks MI from a table that, unlike the
        ' latitude table, adds steps of 180 and 240 before jumping to 600.
        If LA <= 8 Then MI = 1
        If LA > 8 And LA <= 16 Then MI = 2
        If LA > 16 And LA <= 24 Then MI = 3
        If LA > 24 And LA <= 40 Then MI = 5
        If LA > 40 And LA <= 80 Then MI = 10
        If LA > 80 And LA <= 120 Then MI = 15
        If LA > 120 And LA <= 240 Then MI = 30
        If LA > 240 And LA <= 480 Then MI = 60
        If LA > 480 And LA <= 960 Then MI = 120
        If LA > 960 And LA <= 1920 Then MI = 180
        If LA > 1920 And LA <= 3840 Then MI = 240
        If LA > 3840 Then MI = 600
        ' As for latitude, M0 and X are the truncated degrees and minutes of the south-west
        ' corner; west of 0° both are negative or zero.
        M0 = Fix(LonSW)
        X = Fix((LonSW - M0) * 60)
        ' GROL is minutes of longitude per pixel column across the plot width Pxe - Pxa.
        Dim GROL As Double = (LonSE - LonSW) * 60 / (Pxe - Pxa)
        ' West of 0° X is negative, so X - 1 moves one minute further west, and rounding up toward
        ' zero then reaches a multiple of MI. Example: LonSW -3.5 gives M0 = -3, X = -30 and GR =
        ' -31. With MI = 10, -31 Mod 10 is -1, so GR climbs to -30, the tick at 3°30'W.
        If LonSW < 0 Then
            GR = X - 1
        Else
            GR = X + 1
        End If
        While GR Mod MI <> 0
            GR += 1
        End While
        ' In the west, minutes of -60 or less are folded into the degree. Degree counts are kept
        ' in range by adding 360 at -180, or by the reflection at 360 in the east.
        If LonSW < 0 Then
            While GR <= -60
                GR = 60 + GR
                M0 -= 1
                If M0 <= -180 Then M0 += 360
            End While
        Else
            While GR >= 60
                GR -= 60
                M0 += 1
                If M0 >= 360 Then M0 = 360 - M0
            End While
        End If
        GRd = M0
        SEC = GR
        SEC2 = GRd + SEC / 60
        ' Columns are measured from a left offset of 7 pixels plus 5 percent of the form width,
        ' the same offset Mouse_Values subtracts from the mouse position.
        rP0 = Int((SEC2 - LonSW) * 60 / GROL + 0.5) + 7 + 0.05 * frmPicture.Width
        If rP0 > Pxa And rP0 < Pxe Then
            frmPicture.CreateGraphics.DrawLine(Pens.Black, rP0, Pye, rP0, Pye + 6)
            ' West labels print the magnitudes of degree and minute with W; a tick at exactly
            ' 0°00' prints as E.
            If LonSW >= 0 Or (M0 = 0 And GR = 0) Then
                ToD = Format(M0, "000") & "°"
                ToD = ToD & Format(GR, "00") & "'E"
            Else
                ToD = Format(-1 * M0, "000") & "°"
                ToD = ToD & Format(Math.Abs(GR), "00") & "'W"
            End If
            frmPicture.LabEWU0.Visible = True
            frmPicture.LabEWU0.Text = ToD
            ' Bottom labels sit at 90 percent of the form height and are centred on the tick by
            ' moving left by half a label width.
            frmPicture.LabEWU0.Top = 0.9 * frmPicture.Height
            rP0 -= frmPicture.LabEWU0.Width / 2
            frmPicture.LabEWU0.Left = rP0
        End If
        For P = 1 To nP - 1
            ' In the west, minutes are kept at or below zero: a step that makes GR positive is
            ' turned back by 60 while M0 moves one degree east. Example with MI 10 from M0 = -3
            ' and GR = -10: GR 0 prints 003°00'W. The next step gives GR 10, which becomes -50
            ' with M0 = -2, printed 002°50'W.
            GR += MI
            If M0 < 0 Then
                While GR > 0
                    GR -= 60
                    M0 += 1
                End While
            Else
                While GR >= 60
                    GR -= 60
                    M0 += 1
                End While
            End If
            GRd = M0
            SEC = GR
            SEC2 = GRd + SEC / 60
            If SEC2 > LonSE Then Exit For
            rP = Int((SEC2 - LonSW) * 60 / GROL + 0.5) + 7 + 0.05 * frmPicture.Width
            If rP > Pxa And rP < Pxe Then
                frmPicture.CreateGraphics.DrawLine(Pens.Black, rP, Pye, rP, Pye + 6)
                ' A negative SEC2 means west. Once M0 has reached 0 the east carry above is used,
                ' so a tick such as -0.667° still prints as 000°40'W. A GR of exactly -60 prints
                ' as 00'.
                If SEC2 >= 0 Or (M0 = 0 And GR = 0) Then
                    ToD = Format(M0, "000") & "°"
                    ToD = ToD & Format(GR, "00") & "'E"
                Else
                    If GR <= 0 Then
                        ToD = Format(-1 * M0, "000") & "°"
                        If GR = -60 Then
                            ToD = ToD & "00'W"
                        Else
                            ToD = ToD & Format(-1 * GR, "00") & "'W"
                        End If
                    Else
                        ' Here a positive GR with a negative SEC2 counts minutes from the next
                        ' degree east, so the minutes print as 60 - GR and the degree as -(M0 +
                        ' 1). M0 = -3 with GR = 10 is -2.833°, printed 002°50'W.
                        ToD = Format(-1 * (M0 + 1), "000") & "°"
                        ToD = ToD & Format(60 - GR, "00") & "'W"
                    End If
                End If
                rP -= frmPicture.LabEWU0.Width / 2
                If P = 1 Then
                    frmPicture.LabEWU1.Visible = True
                    frmPicture.LabEWU1.Text = ToD
                    frmPicture.LabEWU1.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU1.Left = rP
                End If
                If P = 2 Then
                    frmPicture.LabEWU2.Visible = True
                    frmPicture.LabEWU2.Text = ToD
                    frmPicture.LabEWU2.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU2.Left = rP
                End If
                If P = 3 Then
                    frmPicture.LabEWU3.Visible = True
                    frmPicture.LabEWU3.Text = ToD
                    frmPicture.LabEWU3.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU3.Left = rP
                End If
                If P = 4 Then
                    frmPicture.LabEWU4.Visible = True
                    frmPicture.LabEWU4.Text = ToD
                    frmPicture.LabEWU4.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU4.Left = rP
                End If
                If P = 5 Then
                    frmPicture.LabEWU5.Visible = True
                    frmPicture.LabEWU5.Text = ToD
                    frmPicture.LabEWU5.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU5.Left = rP
                End If
                If P = 6 Then
                    frmPicture.LabEWU6.Visible = True
                    frmPicture.LabEWU6.Text = ToD
                    frmPicture.LabEWU6.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU6.Left = rP
                End If
                If P = 7 Then
                    frmPicture.LabEWU7.Visible = True
                    frmPicture.LabEWU7.Text = ToD
                    frmPicture.LabEWU7.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU7.Left = rP
                End If
                If P = 8 Then
                    frmPicture.LabEWU8.Visible = True
                    frmPicture.LabEWU8.Text = ToD
                    frmPicture.LabEWU8.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU8.Left = rP
                End If
                If P = 9 Then
                    frmPicture.LabEWU9.Visible = True
                    frmPicture.LabEWU9.Text = ToD
                    frmPicture.LabEWU9.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU9.Left = rP
                End If
                If P = 10 Then
                    frmPicture.LabEWU10.Visible = True
                    frmPicture.LabEWU10.Text = ToD
                    frmPicture.LabEWU10.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU10.Left = rP
                End If
                If P = 11 Then
                    frmPicture.LabEWU11.Visible = True
                    frmPicture.LabEWU11.Text = ToD
                    frmPicture.LabEWU11.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU11.Left = rP
                End If
                If P = 12 Then
                    frmPicture.LabEWU12.Visible = True
                    frmPicture.LabEWU12.Text = ToD
                    frmPicture.LabEWU12.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU12.Left = rP
                End If
                If P = 13 Then
                    frmPicture.LabEWU13.Visible = True
                    frmPicture.LabEWU13.Text = ToD
                    frmPicture.LabEWU13.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU13.Left = rP
                End If
                If P = 14 Then
                    frmPicture.LabEWU14.Visible = True
                    frmPicture.LabEWU14.Text = ToD
                    frmPicture.LabEWU14.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU14.Left = rP
                End If
                If P = 15 Then
                    frmPicture.LabEWU15.Visible = True
                    frmPicture.LabEWU15.Text = ToD
                    frmPicture.LabEWU15.Top = 0.9 * frmPicture.Height
                    frmPicture.LabEWU15.Left = rP
                End If
            End If
        Next P
        '--------------------------------- the top
        Dim LAt As Integer = Fix((LonNE - LonNW) * 60)
        ' The top edge repeats the bottom procedure with the north corners LonNW and LonNE, which
        ' the code keeps separately from the south ones. Its spacing table adds a 300-minute step.
        If LAt <= 8 Then MI = 1
        If LAt > 8 And LAt <= 16 Then MI = 2
        If LAt > 16 And LAt <= 24 Then MI = 3
        If LAt > 24 And LAt <= 40 Then MI = 5
        If LAt > 40 And LAt <= 80 Then MI = 10
        If LAt > 80 And LAt <= 120 Then MI = 15
        If LAt > 120 And LAt <= 240 Then MI = 30
        If LAt > 240 And LAt <= 480 Then MI = 60
        If LAt > 480 And LAt <= 960 Then MI = 120
        If LAt > 960 And LAt <= 1440 Then MI = 180
        If LAt > 1440 And LAt <= 1920 Then MI = 240
        If LAt > 1920 And LAt <= 3840 Then MI = 300
        If LAt > 3840 Then MI = 600
        M0 = Fix(LonNW)
        X = Fix((LonNW - M0) * 60)
        Dim GROL2 As Double = (LonNE - LonNW) * 60 / (Pxe - Pxa)
        If LonNW < 0 Then
            GR = X - 1
        Else
            GR = X + 1
        End If
        While GR Mod MI <> 0
            GR += 1
        End While
        If LonNW < 0 Then
            While GR <= -60
                GR = 60 + GR
                M0 -= 1
                If M0 <= -180 Then M0 += 360
            End While
        Else
            While GR >= 60
                GR -= 60
                M0 += 1
                If M0 >= 360 Then M0 = 360 - M0
            End While
        End If
        GRd = M0
        SEC = GR
        SEC2 = GRd + SEC / 60
        rP0 = Int((SEC2 - LonNW) * 60 / GROL2 + 0.5) + 7 + 0.05 * frmPicture.Width
        ' The first top tick needs only a positive column; the ticks in the loop are drawn for
        ' every step up to LonNE.
        If rP0 > 0 Then
            ' Top ticks point upward from Pya, and their labels sit at 7.5 percent of the form
            ' height.
            frmPicture.CreateGraphics.DrawLine(Pens.Black, rP0, Pya, rP0, Pya - 6)
            If LonNW >= 0 Or (M0 = 0 And GR = 0) Then
                ToD = Format(M0, "000") & "°"
                ToD = ToD & Format(GR, "00") & "'E"
            Else
                ToD = Format(-1 * M0, "000") & "°"
                ToD = ToD & Format(Math.Abs(GR), "00") & "'W"
            End If
            frmPicture.LabEWO0.Visible = True
            frmPicture.LabEWO0.Text = ToD
            frmPicture.LabEWO0.Top = 0.075 * frmPicture.Height
            rP0 -= frmPicture.LabEWO0.Width / 2
            frmPicture.LabEWO0.Left = rP0
        End If
        For P = 1 To nP - 1
            GR += MI
            If M0 < 0 Then
                While GR > 0
                    GR -= 60
                    M0 += 1
                End While
            Else
                While GR >= 60
                    GR -= 60
                    M0 += 1
                End While
            End If
            GRd = M0
            SEC = GR
            SEC2 = GRd + SEC / 60
            If SEC2 > LonNE Then Exit For
            rP = Int((SEC2 - LonNW) * 60 / GROL2 + 0.5) + 7 + 0.05 * frmPicture.Width
            frmPicture.CreateGraphics.DrawLine(Pens.Black, rP, Pya, rP, Pya - 6)
            If SEC2 >= 0 Or (M0 = 0 And GR = 0) Then
                ToD = Format(M0, "000") & "°"
                ToD = ToD & Format(GR, "00") & "'E"
            Else
                If GR <= 0 Then
                    ToD = Format(-1 * M0, "000") & "°"
                    If GR = -60 Then
                        ToD = ToD & "00'W"
                    Else
                        ToD = ToD & Format(-1 * GR, "00") & "'W"
                    End If
                Else
                    ToD = Format(-1 * (M0 + 1), "000") & "°"
                    ToD = ToD & Format(60 - GR, "00") & "'W"
                End If
            End If
            rP -= frmPicture.LabEWO0.Width / 2
            If P = 1 Then
                frmPicture.LabEWO1.Visible = True
                frmPicture.LabEWO1.Text = ToD
                frmPicture.LabEWO1.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO1.Left = rP
            End If
            If P = 2 Then
                frmPicture.LabEWO2.Visible = True
                frmPicture.LabEWO2.Text = ToD
                frmPicture.LabEWO2.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO2.Left = rP
            End If
            If P = 3 Then
                frmPicture.LabEWO3.Visible = True
                frmPicture.LabEWO3.Text = ToD
                frmPicture.LabEWO3.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO3.Left = rP
            End If
            If P = 4 Then
                frmPicture.LabEWO4.Visible = True
                frmPicture.LabEWO4.Text = ToD
                frmPicture.LabEWO4.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO4.Left = rP
            End If
            If P = 5 Then
                frmPicture.LabEWO5.Visible = True
                frmPicture.LabEWO5.Text = ToD
                frmPicture.LabEWO5.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO5.Left = rP
            End If
            If P = 6 Then
                frmPicture.LabEWO6.Visible = True
                frmPicture.LabEWO6.Text = ToD
                frmPicture.LabEWO6.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO6.Left = rP
            End If
            If P = 7 Then
                frmPicture.LabEWO7.Visible = True
                frmPicture.LabEWO7.Text = ToD
                frmPicture.LabEWO7.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO7.Left = rP
            End If
            If P = 8 Then
                frmPicture.LabEWO8.Visible = True
                frmPicture.LabEWO8.Text = ToD
                frmPicture.LabEWO8.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO8.Left = rP
            End If
            If P = 9 Then
                frmPicture.LabEWO9.Visible = True
                frmPicture.LabEWO9.Text = ToD
                frmPicture.LabEWO9.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO9.Left = rP
            End If
            If P = 10 Then
                frmPicture.LabEWO10.Visible = True
                frmPicture.LabEWO10.Text = ToD
                frmPicture.LabEWO10.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO10.Left = rP
            End If
            If P = 11 Then
                frmPicture.LabEWO11.Visible = True
                frmPicture.LabEWO11.Text = ToD
                frmPicture.LabEWO11.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO11.Left = rP
            End If
            If P = 12 Then
                frmPicture.LabEWO12.Visible = True
                frmPicture.LabEWO12.Text = ToD
                frmPicture.LabEWO12.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO12.Left = rP
            End If
            If P = 13 Then
                frmPicture.LabEWO13.Visible = True
                frmPicture.LabEWO13.Text = ToD
                frmPicture.LabEWO13.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO13.Left = rP
            End If
            If P = 14 Then
                frmPicture.LabEWO14.Visible = True
                frmPicture.LabEWO14.Text = ToD
                frmPicture.LabEWO14.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO14.Left = rP
            End If
            If P = 15 Then
                frmPicture.LabEWO15.Visible = True
                frmPicture.LabEWO15.Text = ToD
                frmPicture.LabEWO15.Top = 0.075 * frmPicture.Height
                frmPicture.LabEWO15.Left = rP
            End If
        Next P
        ' DoEvents lets the form handle pending paint and other messages before returning.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Plots every loaded file on frmPicture in its own colour: file 0 black, file 1 red and so on
    ''' up to file 10. Each point is mapped to a pixel and joined to the previous visible point of
    ''' the same file. Binary line files and Sty 2 get single pixels instead of lines. A point
    ''' outside the view breaks the line, so the next visible point starts a new run rather than
    ''' being joined across the gap. A file with fewer than two points ends the whole drawing and
    ''' skips any later files.
    ''' </summary>
    Public Sub DrawLine()
        Dim LI, PX, PY, PX1, PY1 As Integer
        Dim N As Long
        Dim EW0, EW1, LE, RW, LAT2, dX, dLon As Double
        Dim FN As Integer
        ' Each file is read into InCoo in turn, replacing the one before. Options 5 and above 7
        ' use the binary reader.
        For FN = 0 To NumFN
            If SelOpt = 5 Or SelOpt > 7 Then
                Call Read_HCMfile(FNx(FN))
            Else
                Call Read_Textfile(FNx(FN))
            End If
            If Num < 1 Then Exit Sub
            ' Files with an index above 10 get neither a name label nor a colour below, so nothing
            ' of them is drawn.
            If FN = 0 Then
                frmPicture.FNz0.Visible = True
                frmPicture.FNz0.Text = FNx(0)
            End If
            If FN = 1 Then
                frmPicture.FNz1.Visible = True
                frmPicture.FNz1.Text = FNx(1)
            End If
            If FN = 2 Then
                frmPicture.FNz2.Visible = True
                frmPicture.FNz2.Text = FNx(2)
            End If
            If FN = 3 Then
                frmPicture.FNz3.Visible = True
                frmPicture.FNz3.Text = FNx(3)
            End If
            If FN = 4 Then
                frmPicture.FNz4.Visible = True
                frmPicture.FNz4.Text = FNx(4)
            End If
            If FN = 5 Then
                frmPicture.FNz5.Visible = True
                frmPicture.FNz5.Text = FNx(5)
            End If
            If FN = 6 Then
                frmPicture.FNz6.Visible = True
                frmPicture.FNz6.Text = FNx(6)
            End If
            If FN = 7 Then
                frmPicture.FNz7.Visible = True
                frmPicture.FNz7.Text = FNx(7)
            End If
            If FN = 8 Then
                frmPicture.FNz8.Visible = True
                frmPicture.FNz8.Text = FNx(8)
            End If
            If FN = 9 Then
                frmPicture.FNz9.Visible = True
                frmPicture.FNz9.Text = FNx(9)
            End If
            If FN = 10 Then
                frmPicture.FNz10.Visible = True
                frmPicture.FNz10.Text = FNx(10)
            End If
            '----------------------------------------------------------- hier beginnt die Linie
            LI = -1
            ' hdx is half the plot width as a distance, Pixel_km times half of x_pix. The plot
            ' keeps this distance fixed at every latitude, so the longitudes of its side edges are
            ' worked out for each point.
            Dim hdx As Double = Pixel_km * x_pix / 2
            ' dX is degrees of latitude per pixel row between LatSmid and LatNmid.
            dX = (LatNmid - LatSmid) / (Pye - Pya)
            For N = 0 To Num
                ' MinLat and MaxLat are the current view, as set by Find_Max, Zoom_in or Zoom_out.
                If InCoo(N, 1) < MinLat Or InCoo(N, 1) > MaxLat Then
                    LI = -1
                Else
                    ' Bearing 90 from midLon gives the east edge LE, and bearing 270 the west edge
                    ' RW, both at the point's own latitude. A degree of longitude is shorter
                    ' nearer the poles, so the same longitude maps to different columns at
                    ' different latitudes.
                    EW0 = 90
                    NewPointCoordinates(InCoo(N, 1), midLon, EW0, hdx)
                    LE = NewLon
                    EW1 = 270
                    NewPointCoordinates(InCoo(N, 1), midLon, EW1, hdx)
                    RW = NewLon
                    If InCoo(N, 0) > LE Or InCoo(N, 0) < RW Then
                        LI = -1
                    Else
                        ' Rows are counted up from Pye and rounded to the nearest row.
                        LAT2 = Int((InCoo(N, 1) - LatSmid) / dX + 0.5)
                        PY1 = Pye - LAT2
                        dLon = (LE - RW) / (Pxe - Pxa)
                        ' Columns scale linearly from RW at Pxa to LE at Pxe; Int truncates here,
                        ' unlike the rounding used for rows.
                        PX1 = Int((InCoo(N, 0) - RW) / dLon) + Pxa
                        If PX1 >= Pxa And PX1 <= Pxe And PY1 >= Pya And PY1 <= Pye Then
                            ' LI = -1 marks the start of a run. The point is drawn as one pixel
                            ' and kept in LI and PY as the start of the next segment.
                            If LI = -1 Then
                                LI = PX1
                                PY = PY1
                                If FN = 0 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.Black), LI, PY, 1, 1)
                                If FN = 1 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.Red), LI, PY, 1, 1)
                                If FN = 2 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkBlue), LI, PY, 1, 1)
                                If FN = 3 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkOrange), LI, PY, 1, 1)
                                If FN = 4 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkSeaGreen), LI, PY, 1, 1)
                                If FN = 5 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkMagenta), LI, PY, 1, 1)
                                If FN = 6 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkGreen), LI, PY, 1, 1)
                                If FN = 7 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkKhaki), LI, PY, 1, 1)
                                If FN = 8 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.MediumOrchid), LI, PY, 1, 1)
                                If FN = 9 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DimGray), LI, PY, 1, 1)
                                If FN = 10 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkSalmon), LI, PY, 1, 1)
                            Else
                                PX = PX1
                                ' Options 5 and above 7, and Sty 2, get points only; otherwise a
                                ' segment is drawn from the stored point to this one.
                                If SelOpt = 5 Or SelOpt > 7 Or Sty = 2 Then
                                    If FN = 0 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.Black), PX, PY1, 1, 1)
                                    If FN = 1 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.Red), PX, PY1, 1, 1)
                                    If FN = 2 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkBlue), PX, PY1, 1, 1)
                                    If FN = 3 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkOrange), PX, PY1, 1, 1)
                                    If FN = 4 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkSeaGreen), PX, PY1, 1, 1)
                                    If FN = 5 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkMagenta), PX, PY1, 1, 1)
                                    If FN = 6 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkGreen), PX, PY1, 1, 1)
                                    If FN = 7 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkKhaki), PX, PY1, 1, 1)
                                    If FN = 8 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.MediumOrchid), PX, PY1, 1, 1)
                                    If FN = 9 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DimGray), PX, PY1, 1, 1)
                                    If FN = 10 Then frmPicture.CreateGraphics.FillRectangle(New SolidBrush(Color.DarkSalmon), PX, PY1, 1, 1)
                                Else
                                    If FN = 0 Then frmPicture.CreateGraphics.DrawLine(Pens.Black, LI, PY, PX, PY1)
                                    If FN = 1 Then frmPicture.CreateGraphics.DrawLine(Pens.Red, LI, PY, PX, PY1)
                                    If FN = 2 Then frmPicture.CreateGraphics.DrawLine(Pens.DarkBlue, LI, PY, PX, PY1)
                                    If FN = 3 Then frmPicture.CreateGraphics.DrawLine(Pens.DarkOrange, LI, PY, PX, PY1)
                                    If FN = 4 Then frmPicture.CreateGraphics.DrawLine(Pens.DarkSeaGreen, LI, PY, PX, PY1)
                                    If FN = 5 Then frmPicture.CreateGraphics.DrawLine(Pens.DarkMagenta, LI, PY, PX, PY1)
                                    If FN = 6 Then frmPicture.CreateGraphics.DrawLine(Pens.DarkGreen, LI, PY, PX, PY1)
                                    If FN = 7 Then frmPicture.CreateGraphics.DrawLine(Pens.DarkKhaki, LI, PY, PX, PY1)
                                    If FN = 8 Then frmPicture.CreateGraphics.DrawLine(Pens.MediumOrchid, LI, PY, PX, PY1)
                                    If FN = 9 Then frmPicture.CreateGraphics.DrawLine(Pens.DimGray, LI, PY, PX, PY1)
                                    If FN = 10 Then frmPicture.CreateGraphics.DrawLine(Pens.DarkSalmon, LI, PY, PX, PY1)
                                End If
                                ' The current point becomes the start of the next segment.
                                LI = PX
                                PY = PY1
                            End If
                        Else
                            LI = -1
                        End If
                    End If
                End If
            Next N
        Next FN
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Halves the visible window around MLat and MLon, the position stored by the last Mouse_Values
    ''' call, and redraws frmPicture by hiding and showing it. The spans are measured as LatNE -
    ''' LatSW and LonNE - LonSW. Example: a latitude span of 1.0° becomes MLat ± 0.25, half the old
    ''' span.
    ''' </summary>
    Public Sub Zoom_in()
        Dim H, HY As Double
        '-------------------------------------------------------------- zoom in
        HY = LatNE - LatSW
        ' A span under 0.005° stops zooming, which sets the smallest window.
        If HY < 0.005 Then
            Application.DoEvents()
            Exit Sub
        End If
        HY = HY / 4
        MinLat = MLat - HY
        MaxLat = MLat + HY
        '---------------------------------------------- check longitude
        H = LonNE - LonSW
        H = H / 4
        MinLon = MLon - H
        MaxLon = MLon + H
        ' Zoomed tells Zoom_out that the Old bounds saved by Find_Max should be restored.
        Zoomed = True
        frmPicture.Hide()
        frmPicture.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Restores the full extent saved by Find_Max and redraws. Without an earlier zoom it does
    ''' nothing.
    ''' </summary>
    Public Sub Zoom_out()
        If Zoomed = False Then Exit Sub
        MinLat = OldminLat
        MaxLat = OldmaxLat
        MinLon = OldminLon
        MaxLon = OldmaxLon
        Zoomed = False
        frmPicture.Hide()
        frmPicture.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Converts a mouse position on frmPicture into longitude and latitude and stores them in MLon
    ''' and MLat for Zoom_in. It shows them in frmMouseValues both as degrees, minutes and seconds
    ''' and as decimal degrees.
    ''' </summary>
    Public Sub Mouse_Values(ByVal M_X As Integer, ByVal M_Y As Integer)
        Dim SPR, sPY As Integer
        Dim A, Lona, Latx As Double
        Dim TST As String
        ' The plot origin lies 7 pixels beyond 5 percent of the form width and 10 percent of its
        ' height. The same left offset places the longitude ticks in Labeling.
        SPR = CInt(M_X - 0.05 * frmPicture.Width - 7)
        sPY = CInt(M_Y - 0.1 * frmPicture.Height - 7)
        Dim X As Integer = x_pix / 2

        ' Latitude is linear in the row, from LatNmid at the top down to LatSmid at Pye.
        Latx = LatNmid - sPY * (LatNmid - LatSmid) / (Pye - Pya)
        ' Longitude comes from the distance to the centre column. Left of centre the point is
        ' moved west (bearing 270) by Pixel_km per pixel, and right of it east. This matches how
        ' DrawLine finds its side edges by distance.
        If SPR < ((Pxe - Pxa) / 2) Then
            NewPointCoordinates(Latx, midLon, 270, Pixel_km * (X - SPR))
        Else
            NewPointCoordinates(Latx, midLon, 90, Pixel_km * (SPR - X))
        End If
        MLon = NewLon
        MLat = NewLat
        TST = CooStr(NewLat, NewLon)
        frmMouseValues.Label2.Text = TST
        ' The decimal text puts longitude first, with a dot as decimal mark.
        TST = Format(MLon, "#000.00000000") & "  " & Format(MLat, "#00.00000000")
        TST = Replace(TST, ",", ".",,, CompareMethod.Binary)
        frmMouseValues.Label3.Text = TST
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Formats a position as degrees, minutes and seconds with tenths, longitude first and latitude
    ''' second, although the parameters take latitude first. Lat 47.5 and Lon -7.25 give 007° 15'
    ''' 00.0" W, two blanks, then 47° 30' 00.0" N.
    ''' </summary>
    Public Function CooStr(ByVal Lat As Double, ByVal Lon As Double) As String
        Dim LonKom, LatKom As String
        CooStr = ""
        Dim SW As String
        Dim X, LonS As Double
        Dim East As Long
        Dim EastS As Long
        Dim SEC As Single
        Dim SEC1 As String
        If Lon < 0 Then
            SW = "W"
            LonS = -1 * Lon
        Else
            SW = "E"
            LonS = Lon
        End If
        East = Int(LonS)
        LonS = LonS - East
        LonS = LonS * 60
        EastS = Int(LonS)
        LonS = LonS - EastS
        SEC = LonS * 60
        ' Floating rounding can leave SEC at 60 or above, and the surplus then moves into the
        ' minutes.
        If SEC >= 60 Then
            SEC = SEC - 60
            EastS = EastS + 1
        End If
        SEC1 = Format(SEC, "00.0")
        ' Rounding to one decimal can produce 60.0, for example from 59.96 s. This catches that
        ' text with a comma or a dot decimal, as the culture writes it, and carries it into the
        ' minutes.
        If SEC1 = "60,0" Or SEC1 = "60.0" Then
            ' The comma form is used here; the final Replace turns it into a dot.
            SEC1 = "00,0"
            EastS = EastS + 1
        End If
        ' Minutes carried up to 60 move into the degrees, so 7° 59' 60.0 becomes 8° 00' 00.0.
        If EastS >= 60 Then
            EastS = EastS - 60
            East = East + 1
        End If
        CooStr = Format(East, "000") & "°" & " " & Format(EastS, "00") & "' " & SEC1 & Chr(34) & " " & SW & "  "
        Dim NS As String
        X = Lat
        If X < 0 Then
            NS = "S"
            X = -1 * X
        Else
            NS = "N"
        End If
        Dim Nort As Long
        Dim NortS As Long
        Dim SEC2 As Single
        Dim SEC3 As String
        Nort = Int(X)
        X = X - Nort
        X = X * 60
        NortS = Int(X)
        X = X - NortS
        SEC2 = X * 60
        If SEC2 >= 60 Then
            SEC2 = SEC2 - 60
            NortS = NortS + 1
        End If
        SEC3 = Format(SEC2, "00.0")
        If SEC3 = "60,0" Or SEC3 = "60.0" Then
            SEC3 = "00,0"
            NortS = NortS + 1
        End If
        If NortS >= 60 Then
            NortS = NortS - 60
            Nort = Nort + 1
        End If
        ' Latitude degrees use two digits, while longitude degrees use three.
        CooStr = CooStr & Format(Nort, "00") & "°" & " " & Format(NortS, "00") & "' " & SEC3 & Chr(34) & " " & NS
        CooStr = Replace(CooStr, ",", ".",,, CompareMethod.Binary)
    End Function

    ''' <summary>
    ''' Gives the same longitude-then-latitude text as OutFormat, eight decimals with a dot. The
    ''' format strings differ only in optional digits, which add no padding.
    ''' </summary>
    Public Function TxtStr(ByVal Lat As Double, ByVal Lon As Double) As String
        Dim SW As String
        TxtStr = ""
        SW = Format(Lon, "####0.00000000") & " " & Format(Lat, "##0.00000000")
        SW = Replace(SW, ",", ".",,, CompareMethod.Text)
        TxtStr = SW
    End Function

    ''' <summary>
    ''' Writes all input files FNx(0) to FNx(MaxNumFN - 1) into one binary file in the BORDER
    ''' folder, as blocks of 11 lon/lat double pairs in radians: ten points followed by their mean.
    ''' Each file is read twice, once to count its lines and once to parse them with SplitCor. Its
    ''' blocks are appended to the same writer. Read_HCMfile expects this 176-byte block size.
    ''' </summary>
    Public Sub Write_HCM()
        Const rad As Double = Math.PI / 180
        Dim FNo As String
        Dim SomLat, SomLon As Double
        Dim X, Nu, I, J As Long
        Dim LatLon(10, 1) As Double

        FNo = BorderPath
        ' A single-character BorderPath is taken as a drive letter and gets a Border folder, so
        ' "D" gives "D:\Border\". Any other path only gets a trailing backslash if it lacks one.
        If Len(FNo) = 1 Then
            FNo = FNo + ":\Border\"
        Else
            If Microsoft.VisualBasic.Right(FNo, 1) = "\" Then
            Else
                FNo = FNo + "\"
            End If
        End If
        ' The name is CountryFrom plus ".ALL", or else CountryFrom, CountryTo and HCM_Ending.
        ' StartWithArgs pads country codes to three characters, so "D" and "F" with "000" give
        ' "D__F__.000".
        If HCM_Ending = "ALL" Then
            FNo = FNo + CountryFrom + ".ALL"
        Else
            FNo = FNo + CountryFrom + CountryTo + "." + HCM_Ending
        End If
        Try
            ' An existing file is deleted first, so the output never carries blocks from an
            ' earlier run.
            If Dir(FNo) <> "" Then Kill(FNo)
        Catch ex As Exception
            MsgBox("Error in HCM-filename or BORDER directory or HCM-file is write-protected!")
            If WithArgs = False Then
                frmSelection.Show()
            Else
                End
            End If
        End Try
        Try
            Dim BW As New BinaryWriter(File.Open(FNo, FileMode.Create))
            Try
                Num = -1
                For I = 0 To MaxNumFN - 1
                    Dim SR As IO.StreamReader
                    ' Any failure inside this Try closes the current file and ends the writing
                    ' through the error message below.
                    Try
                        SR = My.Computer.FileSystem.OpenTextFileReader(FNx(I))
                        Dim LX As String = " "
                        While SR.EndOfStream = False
                            LX = SR.ReadLine
                            If LX = "" Then
                                Exit While
                            Else
                                ' Only lines longer than two characters are counted, and the count
                                ' sizes InCoo.
                                If Len(LX) > 2 Then Num += 1
                            End If
                        End While
                        SR.Close()
                        ' ReDim without Preserve clears InCoo, and Num is reset so that it becomes
                        ' the last parsed index.
                        ReDim InCoo(Num, 1)
                        Num = -1
                        SR = My.Computer.FileSystem.OpenTextFileReader(FNx(I))
                        While SR.EndOfStream = False
                            LX = SR.ReadLine
                            If LX = "" Then
                                Exit While
                            Else
                                If SplitCor(LX) = True Then
                                    Num += 1
                                    InCoo(Num, 0) = SplitCooLon
                                    InCoo(Num, 1) = SplitCooLat
                                Else
                                    MsgBox("Error in input file. Error in line " & Format(Num + 1, "########0") & ":" & vbCrLf & LX)
                                    Application.DoEvents()
                                    End
                                End If
                            End If
                        End While
                        SR.Close()
                        X = 0
                        SomLon = 0
                        SomLat = 0
                        ' Each pass builds one block from points X to X + 9. Example: 23 points
                        ' give blocks starting at 0, 10 and 20. The last block holds points 20 to
                        ' 22 and seven copies of point 22, so the file grows by 3 × 176 = 528
                        ' bytes.
                        Do While Num >= X
                            SomLon = 0
                            SomLat = 0
                            For Nu = 0 To 9
                                If Num >= (Nu + X) Then
                                    SomLon = SomLon + InCoo(Nu + X, 0)
                                    SomLat = SomLat + InCoo(Nu + X, 1)
                                    LatLon(Nu, 0) = InCoo(Nu + X, 0) * rad
                                    LatLon(Nu, 1) = InCoo(Nu + X, 1) * rad
                                Else
                                    ' Past the last point the block is padded with copies of it.
                                    ' The copies also enter the mean, which is always a sum of ten
                                    ' values divided by ten.
                                    For J = Nu To 9
                                        SomLon = SomLon + InCoo(Num, 0)
                                        SomLat = SomLat + InCoo(Num, 1)
                                        LatLon(J, 0) = InCoo(Num, 0) * rad
                                        LatLon(J, 1) = InCoo(Num, 1) * rad
                                    Next J
                                    Exit For
                                End If
                            Next Nu
                            SomLon = SomLon / 10
                            SomLat = SomLat / 10
                            ' Row 10 holds the block mean; rad converts degrees to radians.
                            LatLon(10, 0) = SomLon * rad
                            LatLon(10, 1) = SomLat * rad
                            For Nu = 0 To 10
                                With BW
                                    ' Each pair is written longitude first, the order in which
                                    ' Read_HCMfile reads it back.
                                    .Write(LatLon(Nu, 0))
                                    .Write(LatLon(Nu, 1))
                                End With
                            Next Nu
                            X += 10
                        Loop
                    Catch ex As Exception
                        If SR IsNot Nothing Then SR.Close()
                        Throw
                    End Try
                Next I
                BW.Close()

            Catch ex As Exception
                BW.Close()
                MsgBox("Error writing HCM file!" & vbCrLf & "Error = " & ex.Message)
                If WithArgs = False Then
                    frmSelection.Show()
                    Exit Sub
                Else
                    End
                End If
            End Try
        Catch ex As Exception
            MsgBox("Error opening the HCM-file. Maybe the 'BORDER' folder is write-protected!")
            If WithArgs = False Then
                frmSelection.Show()
                Exit Sub
            Else
                End
            End If
        End Try

        If WithArgs = True Then
            End
        Else
            MsgBox(FNo & " is stored.")
            frmSelection.Show()
        End If
    End Sub

    ''' <summary>
    ''' Writes the selected text file's points in reverse order to "&lt;name&gt;_upside_down.txt" in
    ''' TextPath, so the last point comes first. In argument mode the program ends afterwards.
    ''' </summary>
    Public Sub upside_down()
        Dim P As Long
        Dim RecS, FNo, TST As String
        Call Read_Textfile(SelectedFile)
        If Num < 1 Then Exit Sub
        Cut_Filename()
        If Len(TextPath) = 1 Then
            FNo = TextPath & ":\" & CuttedFN & "_upside_down.txt"
        Else
            FNo = TextPath & "\" & CuttedFN & "_upside_down.txt"
        End If
        Dim SW As IO.StreamWriter
        Try
            SW = My.Computer.FileSystem.OpenTextFileWriter(FNo, False)
        Catch ex As Exception
            MsgBox("Error opening file '" & FNo & "'" & vbCrLf & "Error = " & ex.Message)
            If WithArgs = True Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End Try
        For P = Num To 0 Step -1
            TST = OutFormat(InCoo(P, 0), InCoo(P, 1))
            TST = Replace(TST, ",", ".",,, CompareMethod.Text)
            SW.WriteLine(TST)
        Next P
        SW.Close()
        If WithArgs = True Then
            End
        Else
            MsgBox("Upside-down file is '" & FNo & "'.")
            frmSelection.Show()
        End If
    End Sub

    ''' <summary>
    ''' Fills frmCooText's list with one degrees-minutes-seconds line per point. Option 7 reads a
    ''' text file, and any other option reads a binary line file.
    ''' </summary>
    Public Sub display_text()
        Dim N As Long
        Dim TST As String
        If SelOpt = 7 Then
            Call Read_Textfile(SelectedFile)
        Else
            Call Read_HCMfile(SelectedFile)
        End If
        If Num < 1 Then
            If WithArgs = True Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End If
        frmCooText.Show()
        frmCooText.ListBox1.Refresh()
        For N = 0 To Num
            ' CooStr takes latitude first, hence column 1 before column 0.
            TST = CooStr(InCoo(N, 1), InCoo(N, 0))
            frmCooText.ListBox1.Items.Add(TST)
        Next N
    End Sub

    ''' <summary>
    ''' Converts a binary line file into text, one "lon lat" line per point in degrees, written to
    ''' "&lt;name&gt;_from_HCM_format.txt". Only the pairs that Read_HCMfile stored appear, without
    ''' the block means or dropped repeats. Fewer than two stored points stops the job.
    ''' </summary>
    Public Sub HCMTextFile()
        Call Read_HCMfile(SelectedFile)
        If Num < 1 Then
            MsgBox("File '" & SelectedFile & "' contains no records!")
            If WithArgs = True Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End If
        Dim P As Long
        Dim RecS, FNo, TST As String
        Cut_Filename()
        If Len(TextPath) = 1 Then
            FNo = TextPath & ":\" & CuttedFN & "_from_HCM_format.txt"
        Else
            FNo = TextPath & "\" & CuttedFN & "_from_HCM_format.txt"
        End If
        '--------------------------------------------------- here all is written
        Dim SW As IO.StreamWriter
        Try
            SW = My.Computer.FileSystem.OpenTextFileWriter(FNo, False)
        Catch ex As Exception
            MsgBox("Error opening file '" & FNo & "'" & vbCrLf & "Error = " & ex.Message)
            If WithArgs = True Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End Try
        For P = 0 To Num
            TST = OutFormat(InCoo(P, 0), InCoo(P, 1))
            TST = Replace(TST, ",", ".",,, CompareMethod.Text)
            SW.WriteLine(TST)
        Next P
        SW.Close()
        If WithArgs = True Then
            End
        Else
            MsgBox("Text format file = '" & FNo & "'.")
            frmSelection.Show()
        End If
    End Sub

    ''' <summary>
    ''' Writes a copy of the text file with its two columns swapped, latitude first, to
    ''' "&lt;name&gt;_Lat_Lon_reversed.txt". Running it twice restores the original column order,
    ''' within the eight-decimal formatting.
    ''' </summary>
    Public Sub LatLonReversed()
        Dim P As Long
        Dim RecS, FNo, TST As String
        Call Read_Textfile(SelectedFile)
        If Num < 1 Then
            MsgBox("File '" & SelectedFile & "' contains no records!")
            If WithArgs = True Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End If
        Cut_Filename()
        If Len(TextPath) = 1 Then
            FNo = TextPath & ":\" & CuttedFN & "_Lat_Lon_reversed.txt"
        Else
            FNo = TextPath & "\" & CuttedFN & "_Lat_Lon_reversed.txt"
        End If
        Dim SW As IO.StreamWriter
        Try
            SW = My.Computer.FileSystem.OpenTextFileWriter(FNo, False)
        Catch ex As Exception
            MsgBox("Error opening file '" & FNo & "'" & vbCrLf & "Error = " & ex.Message)
            If WithArgs = True Then
                End
            Else
                frmSelection.Show()
                Exit Sub
            End If
        End Try
        For P = 0 To Num
            TST = OutFormat(InCoo(P, 1), InCoo(P, 0))
            TST = Replace(TST, ",", ".",,, CompareMethod.Text)
            SW.WriteLine(TST)
        Next P
        SW.Close()
        If WithArgs = True Then
            End
        Else
            MsgBox("Text format file = '" & FNo & "'.")
            frmSelection.Show()
        End If
    End Sub

    ''' <summary>
    ''' Joins two text lines, FNx(0) and FNx(1), into one file at the ends where they meet.
    ''' Endpoints that are exactly equal decide the joint. Otherwise the closest pair of endpoints
    ''' is used, provided it lies within 0.5 by FDistance. The second line is reversed when needed
    ''' so that the output runs on continuously, and a shared joint point is written once.
    ''' </summary>
    Public Sub CombFiles()
        Dim FNo, ST001 As String
        Dim I, J, P, LastP As Long
        Dim LENG1 As Long
        Dim Reversed As Boolean
        Dim FL1(1) As Double
        Dim FL2(1) As Double
        Dim SL1(1) As Double
        Dim SL2(1) As Double
        Dim FL0, Hx, Lat1, Dist4, Mindist1 As Double
        Dim CUTpoint1 As Integer
        Dim LATLON(1, 1) As Double
        Call Read_Textfile(FNx(0))
        If Num < 1 Then Exit Sub
        ' SelectedFile is overwritten so that Cut_Filename can take each input's name in turn.
        SelectedFile = FNx(0)
        Cut_Filename()
        If Len(TextPath) = 1 Then
            ' FNo gets the first name now and the second name plus ".txt" later, so "a.txt" and
            ' "b.txt" give "a.txtb.txt.txt".
            FNo = TextPath & ":\" & CuttedFN
        Else
            FNo = TextPath & "\" & CuttedFN
        End If
        ' The first line is copied into LATLON because reading the second file replaces InCoo.
        ReDim LATLON(Num, 1)
        LENG1 = Num
        For I = 0 To Num
            LATLON(I, 0) = InCoo(I, 0)
            LATLON(I, 1) = InCoo(I, 1)
        Next I
        Call Read_Textfile(FNx(1))
        If Num < 1 Then Exit Sub
        SelectedFile = FNx(1)
        Cut_Filename()
        FNo = FNo & CuttedFN & ".txt"
        ' FL1 and FL2 are the first and last points of line one, and SL1 and SL2 those of line
        ' two, each as lon, lat.
        FL1(0) = LATLON(0, 0)
        FL1(1) = LATLON(0, 1)
        FL2(0) = LATLON(LENG1, 0)
        FL2(1) = LATLON(LENG1, 1)
        SL1(0) = InCoo(0, 0)
        SL1(1) = InCoo(0, 1)
        SL2(0) = InCoo(Num, 0)
        SL2(1) = InCoo(Num, 1)
        '---------------------- die naechsten Punkte pruefen
        CUTpoint1 = 0
        Reversed = False
        J = 0
        ' Each exact match sets J and counts in CUTpoint1; when several match, the last test sets
        ' J. J = 1 means the two starts meet, 2 that line one's start meets line two's end, 3 that
        ' line one's end meets line two's start, and 4 that both ends meet.
        If FL1(0) = SL1(0) And FL1(1) = SL1(1) Then
            Reversed = True
            J = 1
            CUTpoint1 += 1
        End If
        If FL1(0) = SL2(0) And FL1(1) = SL2(1) Then
            Reversed = True
            J = 2
            CUTpoint1 += 1
        End If
        If FL2(0) = SL1(0) And FL2(1) = SL1(1) Then
            Reversed = True
            J = 3
            CUTpoint1 += 1
        End If
        If FL2(0) = SL2(0) And FL2(1) = SL2(1) Then
            Reversed = True
            J = 4
            CUTpoint1 += 1
        End If
        If Reversed = False Then
            ' Without an exact match, the four endpoint distances are computed in the same order
            ' as the exact tests.
            FL0 = FDistance(FL1(1), FL1(0), SL1(1), SL1(0))
            Hx = FDistance(FL1(1), FL1(0), SL2(1), SL2(0))
            Lat1 = FDistance(FL2(1), FL2(0), SL1(1), SL1(0))
            Dist4 = FDistance(FL2(1), FL2(0), SL2(1), SL2(0))
            Mindist1 = 1000000
            If FL0 < Mindist1 Then Mindist1 = FL0
            If Hx < Mindist1 Then Mindist1 = Hx
            If Lat1 < Mindist1 Then Mindist1 = Lat1
            If Dist4 < Mindist1 Then Mindist1 = Dist4
            ' 0.5 is in the units of FDistance, which the message reports as km.
            If Mindist1 > 0.5 Then
                MsgBox("The lines don't fit together because the minimum distance between" & vbCrLf & _
                       "the lines starting- or ending-points is greater than 500 m!" & vbCrLf & _
                       "This distance is " & Format(Mindist1, "#######0.00") & " km.")
                If WithArgs = True Then
                    End
                Else
                    frmSelection.Show()
                    Exit Sub
                End If
            End If
            ' Equal distances can select more than one case. As with exact matches, the last case
            ' sets J and each one adds to CUTpoint1.
            If Mindist1 = FL0 Then
                J = 1
                CUTpoint1 += 1
            End If
            If Mindist1 = Hx Then
                J = 2
                CUTpoint1 += 1
            End If
            If Mindist1 = Lat1 Then
                J = 3
                CUTpoint1 += 1
            End If
            If Mindist1 = Dist4 Then
                J = 4
                CUTpoint1 += 1
            End If
        End If
        ' LNU holds line two reversed. It is needed when line two must be entered or left at its
        ' start: J = 1 writes it before line one, and J = 4 writes it after.
        Dim LNU(Num, 1) As Double
        If J = 1 Or J = 4 Then
            For I = 0 To Num
                LNU(I, 0) = InCoo(Num - I, 0)
                LNU(I, 1) = InCoo(Num - I, 1)
            Next I
        End If
        Dim SW As IO.StreamWriter
        On Error GoTo ErrOpen
        SW = My.Computer.FileSystem.OpenTextFileWriter(FNo, False)
        On Error GoTo ErrWrite
        ST001 = ""
        ' For J = 1, reversed line two ends at its old first point, which meets line one's start.
        ' Line one then follows from index 1 when the match was exact, so the shared point is not
        ' written twice.
        If J = 1 Then
            For I = 0 To Num
                Dim TST As String = OutFormat(LNU(I, 0), LNU(I, 1))
                If I = 0 Then ST001 = TST
                SW.WriteLine(TST)
            Next I
            If Reversed = True Then
                P = 1
            Else
                P = 0
            End If
            ' Line one's last point is left out when it equals the first written point.
            If LNU(0, 0) = LATLON(LENG1, 0) And LNU(0, 1) = LATLON(LENG1, 1) Then
                LastP = LENG1 - 1
            Else
                LastP = LENG1
            End If
            For I = P To LastP
                Dim TST As String = OutFormat(LATLON(I, 0), LATLON(I, 1))
                SW.WriteLine(TST)
            Next I
        End If
        ' For J = 2, line two runs forward and ends where line one starts.
        If J = 2 Then
            For I = 0 To Num
                Dim TST As String = OutFormat(InCoo(I, 0), InCoo(I, 1))
                If I = 0 Then ST001 = TST
                SW.WriteLine(TST)
            Next I
            If Reversed = True Then
                P = 1
            Else
                P = 0
            End If
            If InCoo(0, 0) = LATLON(LENG1, 0) And InCoo(0, 1) = LATLON(LENG1, 1) Then
                LastP = LENG1 - 1
            Else
                LastP = LENG1
            End If
            For I = P To LastP
                Dim TST As String = OutFormat(LATLON(I, 0), LATLON(I, 1))
                SW.WriteLine(TST)
            Next I
        End If
        ' For J = 3, line one comes first and ends where line two starts, and line two follows
        ' forward.
        If J = 3 Then
            For I = 0 To LENG1
                Dim TST As String = OutFormat(LATLON(I, 0), LATLON(I, 1))
                If I = 0 Then ST001 = TST
                SW.WriteLine(TST)
            Next I
            If Reversed = True Then
                P = 1
            Else
                P = 0
            End If
            If LATLON(0, 0) = InCoo(Num, 0) And LATLON(0, 1) = InCoo(Num, 1) Then
                LastP = Num - 1
            Else
                LastP = Num
            End If
            For I = P To LastP
                Dim TST As String = OutFormat(InCoo(I, 0), InCoo(I, 1))
                SW.WriteLine(TST)
            Next I
        End If
        ' For J = 4, line one comes first, then line two reversed, which starts from its old last
        ' point.
        If J = 4 Then
            For I = 0 To LENG1
                Dim TST As String = OutFormat(LATLON(I, 0), LATLON(I, 1))
                If I = 0 Then ST001 = TST
                SW.WriteLine(TST)
            Next I
            If Reversed = True Then
                P = 1
            Else
                P = 0
            End If
            If LATLON(0, 0) = LNU(Num, 0) And LATLON(0, 1) = LNU(Num, 1) Then
                LastP = Num - 1
            Else
                LastP = Num
            End If
            For I = P To LastP
                Dim TST As String = OutFormat(LNU(I, 0), LNU(I, 1))
                SW.WriteLine(TST)
            Next I
        End If
        ' More than one joint means the lines meet at both ends, so the first written point is
        ' repeated to close the outline.
        If CUTpoint1 > 1 Then
            SW.WriteLine(ST001)
        End If
        SW.Close()
        On Error GoTo 0
        If WithArgs = False Then
            MsgBox("The combined line is written to " & FNo)
            frmSelection.Show()
            Exit Sub
        End If
        End
        Exit Sub
ErrOpen:
        On Error GoTo 0
        MsgBox("Error opening file " & FNo)
        If WithArgs = True Then
            End
        Else
            frmSelection.Show()
            Exit Sub
        End If
ErrWrite:
        On Error GoTo 0
        MsgBox("Error writing file " & FNo)
        If WithArgs = True Then
            End
        Else
            frmSelection.Show()
        End If
    End Sub

    ''' <summary>
    ''' Runs one job from the command line without the selection form. The arguments are separated
    ''' by semicolons: an option number from 1 to 11, the input file, then option-specific values.
    ''' Bad input shows a message and falls back to frmSelection. A valid job sets WithArgs to True
    ''' before it starts, and several jobs end the program through End when they finish.
    ''' </summary>
    Public Sub StartWithArgs()
        Dim F1 As Integer
        Dim LT1, LTX() As String
        Dim I As Integer
        LT1 = Command()
        WithArgs = False
        ' Example: "11;C:\l\a.txt;C:\l\b.txt" splits into three fields, so F1, the last index, is
        ' 2.
        LTX = Split(LT1, ";", , vbTextCompare)
        F1 = UBound(LTX)
        ' F1 is the highest field index, so at least an option and a file are required.
        If F1 < 1 Then
            MsgBox("The minimum number of arguments has to be two!")
            frmSelection.Show()
            Exit Sub
        End If
        Dim OPTX As Integer
        ' Val reads the leading number, so a non-numeric option gives 0 and is refused.
        OPTX = Val(LTX(0))
        If OPTX < 1 Or OPTX > 11 Then
            MsgBox("Option '" & LTX(0) & "' is not available!")
            frmSelection.Show()
            Exit Sub
        End If
        SelOpt = OPTX
        On Error GoTo ErrX
        ' If Dir raises an error, On Error jumps to the label inside this block, so the same
        ' message is shown.
        If Dir(LTX(1)) = "" Then
ErrX:
            On Error GoTo 0
            MsgBox("Input textfile '" & LTX(1) & "' is not available!")
            frmSelection.Show()
            Exit Sub
        End If
        On Error GoTo 0
        SelectedFile = LTX(1)
        FNx(0) = SelectedFile
        ' MaxNumFN counts the files in FNx and is raised for each extra file below.
        MaxNumFN = 1
        If SelOpt = 1 Then
            ' The optional gap must lie in 0.05..2, otherwise the previous maxGap stays. maxGap is
            ' restored after the run, and the program ends as after the other jobs.
            Dim OldGap As Double = maxGap
            If F1 > 1 Then
                maxGap = Val(LTX(2))
                If maxGap < 0.05 Or maxGap > 2 Then
                    maxGap = OldGap
                End If
            End If
            WithArgs = True
            Gap_Fill()
            maxGap = OldGap
            End
        End If
        If SelOpt = 2 Then
            ' Option 2 needs a distance as its third field. Zero, which Val also returns for text,
            ' is refused, and so is any value over 999.
            If F1 < 2 Then
                MsgBox("The minimum number of arguments has to be 3!")
                frmSelection.Show()
                Exit Sub
            End If
            x_km_Distance = Val(LTX(2))
            If x_km_Distance = 0 Or x_km_Distance > 999 Then
                MsgBox("Distance '" & LTX(2) & "' is not a valid distance!")
                frmSelection.Show()
                Exit Sub
            End If
            WithArgs = True
            x_kmSub()
        End If
        If SelOpt = 3 Then
            ' Option 3 takes the file, country from, country to and line kind, then up to eight
            ' more files; F1 = 12 allows extra files at indices 5 to 12.
            If F1 < 4 Then
                MsgBox("The minimum number of arguments has to be 5!")
                frmSelection.Show()
                Exit Sub
            End If
            If F1 > 12 Then
                MsgBox("The maximum number of arguments is 12!")
                frmSelection.Show()
                Exit Sub
            End If
            LTX(4) = UCase(LTX(4))
            HCM_Ending = LTX(4)
            ' The line kind is "000", "CBR", "ALL" or any three digits, and it becomes the output
            ' file's extension.
            If HCM_Ending = "000" Or HCM_Ending = "CBR" Or HCM_Ending = "ALL" Then
            Else
                If Len(HCM_Ending) <> 3 Then
                    MsgBox("Illegal argument for kind of line = '" & HCM_Ending & "'!")
                    frmSelection.Show()
                    Exit Sub
                End If
                For I = 1 To 3
                    If Mid(HCM_Ending, I, 1) < "0" Or Mid(HCM_Ending, I, 1) > "9" Then
                        MsgBox("Illegal argument for kind of line = '" & HCM_Ending & "'!")
                        frmSelection.Show()
                        Exit Sub
                    End If
                Next I
            End If
            LTX(2) = UCase(LTX(2))
            If Len(LTX(2)) > 3 Then
                MsgBox("Illegal country from (maximum 3 characters)= '" & LTX(2) & "'!")
                frmSelection.Show()
                Exit Sub
            End If
            ' Country codes are padded with underscores to three characters, so "D" becomes "D__".
            While Len(LTX(2)) < 3
                LTX(2) = LTX(2) & "_"
            End While
            CountryFrom = LTX(2)
            LTX(3) = UCase(LTX(3))
            If Len(LTX(3)) > 3 Then
                MsgBox("Illegal country to (maximum 3 characters)= '" & LTX(3) & "'!")
                frmSelection.Show()
                Exit Sub
            End If
            While Len(LTX(3)) < 3
                LTX(3) = LTX(3) & "_"
            End While
            CountryTo = LTX(3)
            If F1 > 4 Then
                For I = 5 To F1
                    ' Extra files fill FNx from index 1, after the input file at index 0.
                    FNx(I - 4) = LTX(I)
                    MaxNumFN += 1
                    On Error GoTo ErrX3
                    If Dir(LTX(I)) = "" Then
ErrX3:
                        On Error GoTo 0
                        MsgBox("Input textfile '" & LTX(I) & "' is not available!")
                        frmSelection.Show()
                        Exit Sub
                    End If
                    On Error GoTo 0
                Next I
                WithArgs = True
                ' Option 3 writes through Write_HCM_new.
                Write_HCM_new()
            Else
                WithArgs = True
                Write_HCM_new()
            End If
        End If
        If SelOpt = 4 Then
            ' Options 4 and 5 accept up to ten extra files, eleven in all. This matches the eleven
            ' colours and name labels in DrawLine.
            If F1 > 11 Then
                MsgBox("The maximum number of arguments is 11!")
                frmSelection.Show()
                Exit Sub
            End If
            If F1 > 1 Then
                For I = 2 To F1
                    FNx(I - 1) = LTX(I)
                    MaxNumFN += 1
                    On Error GoTo ErrX4
                    If Dir(LTX(I)) = "" Then
ErrX4:
                        On Error GoTo 0
                        MsgBox("Input textfile '" & LTX(I) & "' is not available!")
                        frmSelection.Show()
                        Exit Sub
                    End If
                    On Error GoTo 0
                Next I
                ' NumFN is the last file index used by Find_Max and DrawLine. With no extra file,
                ' this sub leaves it unchanged.
                NumFN = MaxNumFN - 1
                WithArgs = True
                Find_Max()
                frmPicture.Show()
            Else
                WithArgs = True
                Find_Max()
                frmPicture.Show()
            End If
        End If
        ' Option 5 takes the same arguments as option 4; Find_Max and DrawLine read its files as
        ' binary line files.
        If SelOpt = 5 Then
            If F1 > 11 Then
                MsgBox("The maximum number of arguments is 11!")
                frmSelection.Show()
                Exit Sub
            End If
            If F1 > 1 Then
                For I = 2 To F1
                    FNx(I - 1) = LTX(I)
                    MaxNumFN += 1
                    On Error GoTo ErrX5
                    If Dir(LTX(I)) = "" Then
ErrX5:
                        On Error GoTo 0
                        MsgBox("Input textfile '" & LTX(I) & "' is not available!")
                        frmSelection.Show()
                        Exit Sub
                    End If
                    On Error GoTo 0
                Next I
                NumFN = MaxNumFN - 1
                WithArgs = True
                Find_Max()
                frmPicture.Show()
            Else
                WithArgs = True
                Find_Max()
                frmPicture.Show()
            End If
        End If
        If SelOpt = 6 Then
            WithArgs = True
            upside_down()
        End If
        If SelOpt = 7 Then
            WithArgs = True
            display_text()
        End If
        ' Options 7 and 8 both call display_text, which picks the reader by SelOpt.
        If SelOpt = 8 Then
            WithArgs = True
            display_text()
        End If
        If SelOpt = 9 Then
            WithArgs = True
            HCMTextFile()
        End If
        If SelOpt = 10 Then
            WithArgs = True
            LatLonReversed()
        End If
        If SelOpt = 11 Then
            ' Option 11 needs exactly two files.
            If F1 <> 2 Then
                MsgBox("The number of arguments has to be 3!")
                frmSelection.Show()
                Exit Sub
            End If
            FNx(1) = LTX(2)
            On Error GoTo ErrX11
            If Dir(LTX(2)) = "" Then
ErrX11:
                On Error GoTo 0
                MsgBox("Input textfile '" & LTX(2) & "' is not available!")
                frmSelection.Show()
                Exit Sub
            End If
            On Error GoTo 0
            WithArgs = True
            CombFiles()
        End If
    End Sub

    ''' <summary>
    ''' Checks that S is a plain decimal number and returns an empty string if it is, or else a
    ''' message. Digits are allowed, plus at most one dot or comma and a minus sign only in the
    ''' first position. "-1,5" passes, "1.2.3" fails on the delimiter, and "1-2" fails as
    ''' non-numeric. An empty S, a lone "-" or a lone "." passes, because no character breaks a
    ''' rule.
    ''' </summary>
    Public Function TestDezimalzahl(ByVal S As String) As String
        Dim Msg As String = ""
        Dim L As Integer = Len(S)
        If L > 0 Then
            Dim Delim As Boolean = False
            Dim I As Integer
            For I = 0 To L - 1
                If S.Substring(I, 1) < "0" Or S.Substring(I, 1) > "9" Then
                    If S.Substring(I, 1) = "." Or S.Substring(I, 1) = "," Then
                        If Delim Then
                            Msg = "Only one decimal delimiter is permissible."
                            Exit For
                        End If
                        Delim = True
                    Else
                        If S.Substring(I, 1) = "-" And I = 0 Then
                        Else
                            Msg = "Only numbers are permissible."
                            Exit For
                        End If
                    End If
                End If
            Next I
        End If
        Return Msg
    End Function

    ''' <summary>
    ''' Runs the same check for whole numbers: digits only, with a minus sign allowed in the first
    ''' position. "-12" passes and "1.5" fails, and an empty string passes.
    ''' </summary>
    Public Function TestZahl(ByVal S As String) As String
        Dim Msg As String = ""
        Dim L As Integer = Len(S)
        If L > 0 Then
            Dim I As Integer
            Dim C As String
            For I = 0 To L - 1
                C = S.Substring(I, 1)
                If C >= "0" And C <= "9" Then
                    Continue For
                End If
                If I = 0 And C = "-" Then
                Else
                    Msg = "Only numbers are permissible."
                    Exit For
                End If
            Next I
        End If
        Return Msg
    End Function

    ''' <summary>
    ''' Shows an open-file dialog and returns the chosen path in FN, or an empty string on cancel. A
    ''' hidden, zero-sized, screen-centred form serves as the dialog's owner. When IniDir is empty,
    ''' the dialog starts in the folder stored in LastDir.txt beside the program, falling back to
    ''' "C:". The chosen file's folder is then written back to that file.
    ''' </summary>
    Public Sub Get_File_Name(ByVal FilterS As String, ByVal TitelS As String, ByVal IniDir As String, ByRef FN As String)
        Dim OFD As New OpenFileDialog
        Dim Frm As New Form
        Frm.StartPosition = FormStartPosition.CenterScreen
        Frm.Width = 0
        Frm.Height = 0
        Frm.FormBorderStyle = FormBorderStyle.None
        Frm.Visible = False
        Frm.Show()
        Dim LastDir As String
        Dim P As Integer
        If IniDir = "" Then
            If Dir(Application.StartupPath & "\LastDir.txt") <> "" Then
                Try
                    Dim FS As New FileStream(Application.StartupPath & "\LastDir.txt", FileMode.Open)
                    Dim SR As New StreamReader(FS, System.Text.Encoding.Default)
                    Try
                        LastDir = SR.ReadLine
                        SR.Close()
                        SR.Dispose()
                        OFD.InitialDirectory = LastDir
                    Catch exR As Exception
                        SR.Close()
                        SR.Dispose()
                        OFD.InitialDirectory = "C:"
                    End Try
                Catch exO As Exception
                    OFD.InitialDirectory = "C:"
                End Try
            Else
                OFD.InitialDirectory = "C:"
            End If
        Else
            OFD.InitialDirectory = IniDir
        End If
        OFD.Filter = FilterS
        OFD.FilterIndex = 1
        OFD.RestoreDirectory = True
        OFD.AutoUpgradeEnabled = False
        OFD.ShowHelp = True
        OFD.FileName = ""
        OFD.SupportMultiDottedExtensions = False
        OFD.Title = TitelS
        If Not (OFD.ShowDialog(Frm) = DialogResult.OK) Then
            Frm.Close()
            Frm.Dispose()
            OFD.Dispose()
            FN = ""
        Else
            Frm.Close()
            Frm.Dispose()
            FN = OFD.FileName
            LastDir = FN
            If LastDir <> "" And IniDir = "" Then
                ' Only a backslash is looked for, so the stored folder is the text before the last
                ' backslash: "C:\Data" from "C:\Data\line.txt".
                For P = Len(LastDir) - 1 To 0 Step -1
                    If LastDir.Substring(P, 1) = "\" Then
                        LastDir = LastDir.Substring(0, P)
                        ' A failure to save the folder is ignored, and the chosen file name is
                        ' still returned.
                        Try
                            Dim FS As New FileStream(Application.StartupPath & "\LastDir.txt", FileMode.Create)
                            Dim SW As New StreamWriter(FS, System.Text.Encoding.Default)
                            Try
                                SW.WriteLine(LastDir)
                                SW.Close()
                                SW.Dispose()
                            Catch exW As Exception
                                SW.Close()
                                SW.Dispose()
                            End Try
                        Catch exC As Exception
                        End Try
                        Exit For
                    End If
                Next P
            End If
            OFD.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Saves MPath as the single line of BorderPath.txt in the program folder, replacing the file,
    ''' and reports open or write errors in a message box.
    ''' </summary>
    Public Sub WriteFilePath()
        Dim FNo As String = Application.StartupPath & "\BorderPath.txt"
        Try
            Dim SW As New StreamWriter(FNo)
            Try
                SW.WriteLine(MPath)
            Catch exW As Exception
                SW.Dispose()
                SW.Close()
                MsgBox("Error writing 'BorderPath.txt'!" & vbCrLf & "Error = " & exW.Message)
            End Try
            SW.Dispose()
            SW.Close()
        Catch exO As Exception
            MsgBox("Error opening 'BorderPath.txt'!" & vbCrLf & "Error = " & exO.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the input files FNx(0) to FNx(MaxNumFN - 1) into one binary file in the BORDER
    ''' folder, with the same name and block layout as Write_HCM: every ten points are followed by
    ''' their mean, all as longitude, latitude doubles in radians. For each file the lines up to the
    ''' first empty one are counted, parsed into InC, expanded into OutC with the means inserted,
    ''' and appended to the single writer. Any failure shows a message and then returns to
    ''' frmSelection or ends the program.
    ''' </summary>
    Public Sub Write_HCM_new()
        Const rad As Double = Math.PI / 180
        Dim FNo, LX As String
        Dim InC(1, 1) As Double
        Dim N, Cnt As Integer
        Dim SomLon, SomLat As Double
        Dim FI As Integer
        Dim LastLon, LastLat As Double
        Dim OutC(1, 1) As Double
        FNo = BorderPath
        If Len(FNo) = 1 Then
            FNo = FNo + ":\Border\"
        Else
            If Microsoft.VisualBasic.Right(FNo, 1) = "\" Then
            Else
                FNo = FNo + "\"
            End If
        End If
        If HCM_Ending = "ALL" Then
            FNo = FNo + CountryFrom + ".ALL"
        Else
            FNo = FNo + CountryFrom + CountryTo + "." + HCM_Ending
        End If
        Dim M As Integer
        Try
            If Dir(FNo) <> "" Then Kill(FNo)
        Catch ex As Exception
            MsgBox("Error in HCM-filename or BORDER directory or HCM-file is write-protected!")
            If WithArgs = False Then
                frmSelection.Show()
            Else
                End
            End If
        End Try
        Try
            ' One writer serves all files, so their blocks follow one another in FNx order.
            Dim BW As New BinaryWriter(File.Open(FNo, FileMode.Create))
            For FI = 0 To MaxNumFN - 1
                ' Num is reset for each file and ends as its last line index.
                Num = -1
                Try
                    Dim SR As New StreamReader(FNx(FI))
                    Try
                        While SR.EndOfStream = False
                            LX = SR.ReadLine
                            If LX = "" Then
                                Exit While
                            End If
                            Num += 1
                        End While
                    Catch exR As Exception
                        SR.Close()
                        SR.Dispose()
                        MsgBox("Error reading '" & FNx(FI) & "'!")
                        If WithArgs = False Then
                            BW.Close()
                            frmSelection.Show()
                            Exit Sub
                        Else
                            End
                        End If
                    End Try
                    SR.Close()
                    SR.Dispose()
                Catch exO As Exception
                    MsgBox("Error opening '" & FNx(FI) & "'.")
                    If WithArgs = False Then
                        BW.Close()
                        frmSelection.Show()
                        Exit Sub
                    Else
                        End
                    End If
                End Try
                ' InC gets ten spare rows. OutC needs room for every point, a mean after each ten,
                ' and the padding of the last block. For Num = 22 the rows used are 0 to 32, and
                ' the bound works out to 36.
                ReDim InC(Num + 10, 1)
                ReDim OutC(Num + 10 + (Num + 10) / 10 + 1, 1)
                Try
                    Dim SR2 As New StreamReader(FNx(FI))
                    ' Exactly Num + 1 lines are read, the count found above.
                    For N = 0 To Num
                        LX = SR2.ReadLine
                        ' SplitCor reads every line form that the help allows: leading blanks, and
                        ' a blank, comma or semicolon between "lon" and "lat".
                        If SplitCor(LX) = False Then
                            MsgBox("Error in record: " & vbCrLf & LX)
                            If WithArgs = False Then
                                SR2.Close()
                                BW.Close()
                                frmSelection.Show()
                                Exit Sub
                            Else
                                End
                            End If
                        End If
                        InC(N, 0) = SplitCooLon
                        InC(N, 1) = SplitCooLat
                    Next N
                    SR2.Close()
                    SR2.Dispose()
                Catch exI As Exception
                    MsgBox("Error reading input file.")
                    If WithArgs = False Then
                        BW.Close()
                        frmSelection.Show()
                        Exit Sub
                    Else
                        End
                    End If
                End Try
                Cnt = 0
                M = 0
                SomLon = 0
                SomLat = 0
                ' Every tenth point is followed by the mean of those ten; M is the next free row
                ' in OutC.
                For N = 0 To Num
                    OutC(M, 0) = InC(N, 0)
                    OutC(M, 1) = InC(N, 1)
                    LastLon = InC(N, 0)
                    SomLon += LastLon
                    LastLat = InC(N, 1)
                    SomLat += LastLat
                    Cnt += 1
                    M += 1
                    If Cnt = 10 Then
                        OutC(M, 0) = SomLon / 10
                        OutC(M, 1) = SomLat / 10
                        Cnt = 0
                        M += 1
                        SomLon = 0
                        SomLat = 0
                    End If
                Next N
                ' A partial last block of 1 to 9 points is padded with copies of the last point up
                ' to ten, and then its mean is added at M. With 23 points, three remain; seven
                ' copies follow, the mean lands in row 32, and rows 0 to 32 make 33 pairs, three
                ' blocks of eleven.
                If Cnt <> 0 And Cnt < 10 Then
                    ' The loop bound is never reached, because at most nine copies bring Cnt to
                    ' ten.
                    For N = 0 To 10
                        OutC(M, 0) = LastLon
                        OutC(M, 1) = LastLat
                        SomLon += LastLon
                        SomLat += LastLat
                        Cnt += 1
                        M += 1
                        If Cnt = 10 Then
                            OutC(M, 0) = SomLon / 10
                            OutC(M, 1) = SomLat / 10
                            Exit For
                        End If
                    Next N
                Else
                    ' With a multiple of ten points, M already points past the last mean, so it
                    ' steps back to the last filled row; 20 points give rows 0 to 21.
                    M -= 1
                End If
                Try
                    For N = 0 To M
                        ' Degrees are converted to radians on writing, and each pair goes out
                        ' longitude first, as Read_HCMfile expects.
                        SomLon = OutC(N, 0) * rad
                        SomLat = OutC(N, 1) * rad
                        BW.Write(SomLon)
                        BW.Write(SomLat)
                    Next N
                Catch exW As Exception
                    BW.Close()
                    BW.Dispose()
                    MsgBox("Error writing HCM file!")
                    If WithArgs = False Then
                        frmSelection.Show()
                        Exit Sub
                    Else
                        End
                    End If
                End Try
            Next FI
            BW.Close()
            BW.Dispose()
        Catch ex As Exception
            MsgBox("Error opening the HCM-file. Maybe the 'BORDER' folder is write-protected!")
            If WithArgs = False Then
                frmSelection.Show()
                Exit Sub
            Else
                End
            End If
        End Try
        If WithArgs = True Then
            End
        Else
            MsgBox(FNo & " is stored.")
            frmSelection.Show()
        End If
    End Sub

End Module
