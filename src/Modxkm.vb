' Builds two offset lines that run at a fixed distance, x_km_Distance, on either side of a line
' read from SelectedFile, and writes them as two text files. At each input vertex it sweeps
' bearings in 3 degree steps and projects a candidate point with NewPointCoordinates, which leaves
' its result in the shared NewLat and NewLon. TestValidPoint then reads those values and keeps the
' point only if no input vertex in TempCoo is closer than the offset. Points from upward sweeps go
' to RA and points from downward sweeps go to RB, and extra points are inserted between them when
' the files are written. Read_Textfile, TempFill and Cut_Filename must run first, because they
' provide TempCoo, newNum, TextPath and CuttedFN. The shared Num, FNx and NumFN are then updated
' for the forms that follow.
Option Explicit On
Imports System.Math
Imports System.IO

Module Modxkm
    ''' <summary>
    ''' Reads the input and offsets it on both sides. It then writes the `_CW` and `_CCW` files,
    ''' counts and possibly deletes them, and finally either opens a form or ends the process.
    ''' Throughout, TempCoo(i, 1) is read as latitude and TempCoo(i, 0) as longitude, which is the
    ''' order the distance, bearing and projection calls expect.
    ''' </summary>
    Public Sub x_kmSub()

        Dim Var1 As String
        Dim newDist As Double
        Dim lauf As Long
        Dim laufB As Long
        Dim n As Long
        Dim LongText As String
        Dim StartPoint As New Boolean
        Dim DirecOver As Double
        Dim DirecNext As Double
        Dim ProgText As String
        Dim ProgVal As Single
        Dim ProgStep As Integer
        Dim ProgLast As Integer
        Dim Nplus As Long
        Dim Nminus As Long
        Dim Var2 As String
        Dim Var3 As Double
        Dim hiw As Integer
        Dim k As Integer
        Dim ld As Double
        Dim Richtung As Double
        Dim SegDist As Double
        Dim direc1 As Double
        Dim LONG_PLUS As Double
        Dim LAT_PLUS As Double
        Dim LONG_MINUS As Double
        Dim LAT_MINUS As Double
        ' Row 0 holds latitude and row 1 holds longitude, and the points run along the second
        ' dimension. That layout matters because ReDim Preserve can only resize the last dimension
        ' of an array.
        Dim RA(1, 1) As Double
        Dim RB(1, 1) As Double
        Dim LAT_PRIME As Double
        Dim LONG_PRIME As Double

        '********************************************************************************************************
        'Generates a line consisting of two half-lines both with a set distance from the given input line
        '********************************************************************************************************
        Read_Textfile(SelectedFile)
        ' Num is left by Read_Textfile. A value below 1 stops here, before any output name is
        ' built or any file is written.
        If Num < 1 Then                     'Kontrolle
            frmProgress.Close()
            Exit Sub
        End If

        ' FNx keeps the input name in slot 0 and the two output names in slots 1 and 2. NumFN
        ' drops to 1 below when an output file is deleted.
        NumFN = 2
        FNx(0) = SelectedFile
        ' newDist is one twentieth of the offset. For example, x_km_Distance = 10 gives 0.5. It is
        ' passed to TempFill, and later it is the largest gap allowed between written points.
        newDist = x_km_Distance / 20
        TempFill(newDist)
        Cut_Filename()
        ' A one-character TextPath is treated as a bare drive letter and gets ":\" appended. The
        ' distance is formatted to three digits, so 25 produces names ending "_025_CW.txt" and
        ' "_025_CCW.txt".
        If Len(TextPath) = 1 Then
            Var1 = TextPath + ":\" + CuttedFN + "_" + Format(x_km_Distance, "000") + "_CW" + ".txt"                      'Path and Filename for the first half-line
            Var2 = TextPath + ":\" + CuttedFN + "_" + Format(x_km_Distance, "000") + "_CCW" + ".txt"                      'Path and Filename for the second half-line
        Else
            Var1 = TextPath + "\" + CuttedFN + "_" + Format(x_km_Distance, "000") + "_CW" + ".txt"                      'Path and Filename for the first half-line
            Var2 = TextPath + "\" + CuttedFN + "_" + Format(x_km_Distance, "000") + "_CCW" + ".txt"                      'Path and Filename for the second half-line
        End If
        ' When WithArgs is True, no form is touched anywhere in this routine. That skips the
        ' labels, the progress drawing and the DoEvents calls.
        If WithArgs = False Then
            frmProgress.Label7.Text = "First line is stored as " + "'" & Var1 & "'"
            frmProgress.Label8.Text = "Second line is stored as " + "'" & Var2 & "'"
            Application.DoEvents()
        End If

        FNx(1) = Var1
        FNx(2) = Var2

        ' Both arrays start sized to the last input index. Each sweep grows them by 100 columns
        ' when a new point overruns them.
        Nplus = newNum
        Nminus = newNum

        ReDim RA(1, Nplus)
        ReDim RB(1, Nminus)

        ProgLast = 0
        'Accounting for closed lines
        lauf = -1
        laufB = -1
        ' Var3 is the gap between the first and last input point. A gap of more than twice the
        ' offset makes the line open. A smaller gap makes it closed, and an exact zero also drops
        ' the duplicate end by decrementing newNum, so that point is not swept twice.
        Var3 = FDistance(TempCoo(0, 1), TempCoo(0, 0), TempCoo(newNum, 1), TempCoo(newNum, 0))
        If Var3 > x_km_Distance * 2 Then
            StartPoint = False
        Else
            If Var3 = 0 Then
                newNum = newNum - 1
            Else
                'Ein Treffer
            End If
            StartPoint = True
        End If

        'For closed lines
        If StartPoint = True Then
            If Var3 = 0 Then
                ' Because newNum was just decremented, index newNum + 1 is the dropped duplicate
                ' of point 0. DirecNext is therefore the bearing from point 0 to the previous ring
                ' vertex, and direc1 is the bearing to the next one.
                DirecNext = FDirection(TempCoo(newNum + 1, 1), TempCoo(newNum + 1, 0), TempCoo(newNum, 1), TempCoo(newNum, 0))
                direc1 = FDirection(TempCoo(0, 1), TempCoo(0, 0), TempCoo(1, 1), TempCoo(1, 0))

                'begin
                If DirecNext > direc1 Then
                    LONG_PLUS = DirecNext : LAT_PLUS = direc1 + 360 - 3
                Else
                    LONG_PLUS = DirecNext : LAT_PLUS = direc1 + 3
                End If

                For Richtung = LONG_PLUS To LAT_PLUS Step 3
                    ld = Richtung
                    ' Folds the bearing back into range once. A value of exactly 360 passes
                    ' unchanged.
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    ' NewPointCoordinates writes NewLat and NewLon, and TestValidPoint reads them,
                    ' so these two calls must stay in this order.
                    NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        lauf += 1
                        ' When the next column is past the current size, the array grows by 100
                        ' while keeping the points already stored.
                        If lauf > Nplus Then
                            Nplus = Nplus + 100
                            ReDim Preserve RA(1, Nplus)
                        End If
                        RA(0, lauf) = NewLat
                        RA(1, lauf) = NewLon
                    End If
                Next Richtung


                'and
                If DirecNext > direc1 Then
                    LONG_MINUS = DirecNext : LAT_MINUS = direc1 - 3
                Else
                    LONG_MINUS = DirecNext : LAT_MINUS = direc1 - 360 + 3
                End If

                For Richtung = LONG_MINUS To LAT_MINUS Step -3
                    ld = Richtung
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        laufB = laufB + 1
                        If laufB > Nminus Then
                            Nminus = Nminus + 100
                            ReDim Preserve RB(1, Nminus)
                        End If
                        RB(0, laufB) = NewLat
                        RB(1, laufB) = NewLon
                    End If
                Next Richtung
            Else
                ' The ends are close but not equal. LAT_PRIME and LONG_PRIME mark the point
                ' halfway across the gap from point 0 toward the last point. direc1 is the bearing
                ' from that halfway point back to point 0, and the sweeps at point 0 run between
                ' the gap bearing and direc1.
                DirecNext = FDirection(TempCoo(0, 1), TempCoo(0, 0), TempCoo(newNum, 1), TempCoo(newNum, 0))
                NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), DirecNext, Var3 / 2)
                LONG_PRIME = NewLon : LAT_PRIME = NewLat
                direc1 = FDirection(LAT_PRIME, LONG_PRIME, TempCoo(0, 1), TempCoo(0, 0))

                'begin
                LONG_PLUS = DirecNext

                If DirecNext > direc1 Then
                    LONG_PLUS = DirecNext : LAT_PLUS = direc1 + 360 - 3
                Else
                    LONG_PLUS = DirecNext : LAT_PLUS = direc1 + 3
                End If

                For Richtung = LONG_PLUS To LAT_PLUS Step 3
                    ld = Richtung
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        lauf += 1
                        If lauf > Nplus Then
                            Nplus = Nplus + 100
                            ReDim Preserve RA(1, Nplus)
                        End If
                        RA(0, lauf) = NewLat
                        RA(1, lauf) = NewLon
                    End If
                Next Richtung

                'and
                If DirecNext > direc1 Then
                    LONG_MINUS = DirecNext : LAT_MINUS = direc1 - 3
                Else
                    LONG_MINUS = DirecNext : LAT_MINUS = direc1 - 360 + 3
                End If

                For Richtung = LONG_MINUS To LAT_MINUS Step -3
                    ld = Richtung
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        laufB = laufB + 1
                        If laufB > Nminus Then
                            Nminus = Nminus + 100
                            ReDim Preserve RB(1, Nminus)
                        End If
                        RB(0, laufB) = NewLat
                        RB(1, laufB) = NewLon
                    End If
                Next Richtung
            End If

        Else
            ' Open start. DirecNext is the bearing from point 1 back to point 0, pointing out
            ' beyond the start, and direc1 follows the first segment. For a line heading east
            ' (direc1 90, DirecNext about 270), the upward sweep covers 270..447 through north and
            ' the downward sweep covers 270 down to 87 through south.
            DirecNext = FDirection(TempCoo(1, 1), TempCoo(1, 0), TempCoo(0, 1), TempCoo(0, 0))
            direc1 = FDirection(TempCoo(0, 1), TempCoo(0, 0), TempCoo(1, 1), TempCoo(1, 0))

            'begin
            If DirecNext > direc1 Then
                LONG_PLUS = DirecNext : LAT_PLUS = direc1 + 360 - 3
            Else
                LONG_PLUS = DirecNext : LAT_PLUS = direc1 + 3
            End If

            For Richtung = LONG_PLUS To LAT_PLUS Step 3
                ld = Richtung
                If ld < 0 Then ld = ld + 360
                If ld > 360 Then ld = ld - 360
                NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), ld, x_km_Distance)
                If TestValidPoint(0, StartPoint) Then
                    lauf += 1
                    If lauf > Nplus Then
                        Nplus = Nplus + 100
                        ReDim Preserve RA(1, Nplus)
                    End If
                    RA(0, lauf) = NewLat
                    RA(1, lauf) = NewLon
                End If
            Next Richtung

            'and
            If DirecNext > direc1 Then
                LONG_MINUS = DirecNext : LAT_MINUS = direc1 - 3
            Else
                LONG_MINUS = DirecNext : LAT_MINUS = direc1 - 360 + 3
            End If

            For Richtung = LONG_MINUS To LAT_MINUS Step -3
                ld = Richtung
                If ld < 0 Then ld = ld + 360
                If ld > 360 Then ld = ld - 360
                NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), ld, x_km_Distance)
                If TestValidPoint(0, StartPoint) Then
                    laufB = laufB + 1
                    If laufB > Nminus Then
                        Nminus = Nminus + 100
                        ReDim Preserve RB(1, Nminus)
                    End If
                    RB(0, laufB) = NewLat
                    RB(1, laufB) = NewLon
                End If
            Next Richtung
        End If


        'For all points not stated before
        For n = 1 To newNum - 1
            DirecOver = FDirection(TempCoo(n, 1), TempCoo(n, 0), TempCoo(n - 1, 1), TempCoo(n - 1, 0))
            DirecNext = FDirection(TempCoo(n, 1), TempCoo(n, 0), TempCoo(n + 1, 1), TempCoo(n + 1, 0))
            If DirecOver > DirecNext Then
                LONG_PLUS = DirecOver : LAT_PLUS = DirecNext + 360 - 3
            Else
                LONG_PLUS = DirecOver : LAT_PLUS = DirecNext + 3
            End If
            For Richtung = LONG_PLUS To LAT_PLUS Step 3
                ld = Richtung
                If ld < 0 Then ld = ld + 360
                If ld > 360 Then ld = ld - 360
                NewPointCoordinates(TempCoo(n, 1), TempCoo(n, 0), ld, x_km_Distance)
                If TestValidPoint(0, StartPoint) Then
                    lauf = lauf + 1
                    If lauf > Nplus Then
                        Nplus = Nplus + 100
                        ReDim Preserve RA(1, Nplus)
                    End If
                    RA(0, lauf) = NewLat
                    RA(1, lauf) = NewLon
                End If
            Next Richtung

            If DirecOver > DirecNext Then
                ' The downward sweep starts 3 degrees away from DirecOver. Its end is lowered by
                ' 360 when DirecOver is not the larger bearing, so the loop still counts down.
                LONG_MINUS = DirecOver + 3 : LAT_MINUS = DirecNext - 3
            Else
                LONG_MINUS = DirecOver - 3 : LAT_MINUS = DirecNext - 360 + 3
            End If

            For Richtung = LONG_MINUS To LAT_MINUS Step -3
                ld = Richtung
                If ld < 0 Then ld = ld + 360
                If ld > 360 Then ld = ld - 360
                NewPointCoordinates(TempCoo(n, 1), TempCoo(n, 0), ld, x_km_Distance)
                ' Here TestValidPoint receives n, so its window of neighbours is centred on the
                ' current vertex.
                If TestValidPoint(n, StartPoint) Then
                    laufB = laufB + 1
                    If laufB > Nminus Then
                        Nminus = Nminus + 100
                        ReDim Preserve RB(1, Nminus)
                    End If
                    RB(0, laufB) = NewLat
                    RB(1, laufB) = NewLon
                End If
            Next Richtung

            'For Progress bar
            ProgVal = n / newNum
            ProgStep = ProgVal * (LProg - 1)
            If ProgStep > ProgLast Then
                Do While ProgStep > ProgLast
                    ProgLast = ProgLast + 1
                    If WithArgs = False Then
                        Using G As Graphics = frmProgress.PictureBox1.CreateGraphics()
                            G.DrawLine(Pens.Blue, ProgLast, 1, ProgLast, HProg - 4)
                        End Using
                    End If
                Loop
                ProgText = Format(100.0 * ProgVal, "##0.0")           'Format as "44,5" or "100,0"
                ' Format follows the current culture's decimal separator. The Replace makes the
                ' label always show a point.
                ProgText = Replace(ProgText, ",", ".", 1, -1, CompareMethod.Text)
                If WithArgs = False Then
                    frmProgress.Label4.Text = ProgText + " % done"
                End If
                If WithArgs = False Then
                    Application.DoEvents()
                End If
            End If
        Next n
        ' End For


        'For closed lines
        If StartPoint = True Then
            If Var3 = 0 Then
                ' Last vertex of a ring with identical ends. Both bearings come from the final
                ' segment, taken in opposite directions.
                DirecOver = FDirection(TempCoo(newNum, 1), TempCoo(newNum, 0), TempCoo(newNum - 1, 1), TempCoo(newNum - 1, 0))
                DirecNext = FDirection(TempCoo(newNum - 1, 1), TempCoo(newNum - 1, 0), TempCoo(newNum, 1), TempCoo(newNum, 0))

                'begin
                If DirecOver > DirecNext Then
                    LONG_PLUS = DirecOver : LAT_PLUS = DirecNext + 360 - 3
                Else
                    LONG_PLUS = DirecOver : LAT_PLUS = DirecNext + 3
                End If

                For Richtung = LONG_PLUS To LAT_PLUS Step 3
                    ld = Richtung
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    NewPointCoordinates(TempCoo(newNum, 1), TempCoo(newNum, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        lauf = lauf + 1
                        If lauf > Nplus Then
                            Nplus = Nplus + 100
                            ReDim Preserve RA(1, Nplus)
                        End If
                        RA(0, lauf) = NewLat
                        RA(1, lauf) = NewLon
                    End If
                Next Richtung

                'and
                If DirecOver > DirecNext Then
                    LONG_MINUS = DirecOver : LAT_MINUS = DirecNext - 3
                Else
                    LONG_MINUS = DirecOver : LAT_MINUS = DirecNext - 360 + 3
                End If

                For Richtung = LONG_MINUS To LAT_MINUS Step -3
                    ld = Richtung
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    NewPointCoordinates(TempCoo(newNum, 1), TempCoo(newNum, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        laufB = laufB + 1
                        If laufB > Nminus Then
                            Nminus = Nminus + 100
                            ReDim Preserve RB(1, Nminus)
                        End If
                        RB(0, laufB) = NewLat
                        RB(1, laufB) = NewLon
                    End If
                Next Richtung
            Else
                ' The ends are close but not equal. The same halfway point as at the start is
                ' rebuilt and acts as the vertex after the last point. The sweeps at the last
                ' point therefore run between the previous vertex and that halfway point.
                DirecNext = FDirection(TempCoo(0, 1), TempCoo(0, 0), TempCoo(newNum, 1), TempCoo(newNum, 0))
                NewPointCoordinates(TempCoo(0, 1), TempCoo(0, 0), DirecNext, Var3 / 2)
                LONG_PRIME = NewLon : LAT_PRIME = NewLat

                DirecOver = FDirection(TempCoo(newNum, 1), TempCoo(newNum, 0), TempCoo(newNum - 1, 1), TempCoo(newNum - 1, 0))
                DirecNext = FDirection(TempCoo(newNum, 1), TempCoo(newNum, 0), LAT_PRIME, LONG_PRIME)
                If DirecOver > DirecNext Then
                    LONG_PLUS = DirecOver - 3 : LAT_PLUS = DirecNext + 360
                Else
                    LONG_PLUS = DirecOver - 3 : LAT_PLUS = DirecNext
                End If

                For Richtung = LONG_PLUS To LAT_PLUS Step 3
                    ld = Richtung
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    NewPointCoordinates(TempCoo(newNum, 1), TempCoo(newNum, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        lauf = lauf + 1
                        If lauf > Nplus Then
                            Nplus = Nplus + 100
                            ReDim Preserve RA(1, Nplus)
                        End If
                        RA(0, lauf) = NewLat
                        RA(1, lauf) = NewLon
                    End If
                Next Richtung

                'and
                If DirecOver > DirecNext Then
                    LONG_MINUS = DirecOver : LAT_MINUS = DirecNext - 3
                Else
                    LONG_MINUS = DirecOver + 3 : LAT_MINUS = DirecNext - 360
                End If

                For Richtung = LONG_MINUS To LAT_MINUS Step -3
                    ld = Richtung
                    If ld < 0 Then ld = ld + 360
                    If ld > 360 Then ld = ld - 360
                    NewPointCoordinates(TempCoo(newNum, 1), TempCoo(newNum, 0), ld, x_km_Distance)
                    If TestValidPoint(0, StartPoint) Then
                        laufB = laufB + 1
                        If laufB > Nminus Then
                            Nminus = Nminus + 100
                            ReDim Preserve RB(1, Nminus)
                        End If
                        RB(0, laufB) = NewLat
                        RB(1, laufB) = NewLon
                    End If
                Next Richtung

            End If
        Else
            ' Open end. DirecOver points back along the last segment and DirecNext points out past
            ' the end. The sweeps start 3 degrees beside DirecOver and end at DirecNext, shifted
            ' by 360 where needed, so both sides of the end are covered.
            DirecOver = FDirection(TempCoo(newNum, 1), TempCoo(newNum, 0), TempCoo(newNum - 1, 1), TempCoo(newNum - 1, 0))
            DirecNext = FDirection(TempCoo(newNum - 1, 1), TempCoo(newNum - 1, 0), TempCoo(newNum, 1), TempCoo(newNum, 0))

            If DirecOver > DirecNext Then
                LONG_PLUS = DirecOver + 3 : LAT_PLUS = DirecNext + 360
            Else
                LONG_PLUS = DirecOver + 3 : LAT_PLUS = DirecNext
            End If

            For Richtung = LONG_PLUS To LAT_PLUS Step 3
                ld = Richtung
                If ld < 0 Then ld = ld + 360
                If ld > 360 Then ld = ld - 360
                NewPointCoordinates(TempCoo(newNum, 1), TempCoo(newNum, 0), ld, x_km_Distance)
                If TestValidPoint(0, StartPoint) Then
                    lauf = lauf + 1
                    If lauf > Nplus Then
                        Nplus = Nplus + 100
                        ReDim Preserve RA(1, Nplus)
                    End If
                    RA(0, lauf) = NewLat
                    RA(1, lauf) = NewLon
                End If
            Next Richtung

            'and
            If DirecOver > DirecNext Then
                LONG_MINUS = DirecOver - 3 : LAT_MINUS = DirecNext
            Else
                LONG_MINUS = DirecOver - 3 : LAT_MINUS = DirecNext - 360
            End If

            For Richtung = LONG_MINUS To LAT_MINUS Step -3
                ld = Richtung
                If ld < 0 Then ld = ld + 360
                If ld > 360 Then ld = ld - 360
                NewPointCoordinates(TempCoo(newNum, 1), TempCoo(newNum, 0), ld, x_km_Distance)
                If TestValidPoint(0, StartPoint) Then
                    laufB = laufB + 1
                    If laufB > Nminus Then
                        Nminus = Nminus + 100
                        ReDim Preserve RB(1, Nminus)
                    End If
                    RB(0, laufB) = NewLat
                    RB(1, laufB) = NewLon
                End If
            Next Richtung
        End If

        'If StartPoint Then ADD 1 * x
        If StartPoint Then
            If lauf > -1 Then
                lauf = lauf + 1
                If lauf > Nplus Then
                    Nplus = Nplus + 1
                    ReDim Preserve RA(1, Nplus)
                End If
                RA(0, lauf) = RA(0, 0)
                RA(1, lauf) = RA(1, 0)
            End If

            If laufB > -1 Then
                laufB = laufB + 1
                If laufB > Nminus Then
                    Nminus = Nminus + 1
                    ReDim Preserve RB(1, Nminus)
                End If
                RB(0, laufB) = RB(0, 0)
                RB(1, laufB) = RB(1, 0)
            End If
        Else
            If laufB > -1 Then
                laufB = laufB + 1
                If laufB > Nminus Then
                    Nminus = Nminus + 1
                    ReDim Preserve RB(1, Nminus)
                End If
                RB(0, laufB) = RA(0, lauf)
                RB(1, laufB) = RA(1, lauf)
            End If
        End If

        'Storing the results
        Try
            ' Append False overwrites any earlier file. A failure while opening or writing shows a
            ' message, and End then stops the application, so none of the later steps run.
            Dim YY As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Var1, False)  'Open txt file for writing (append=False)
            Try
                If lauf > -1 Then
                    ' Each stored point is written longitude first. Gaps wider than newDist get k
                    ' evenly spaced extra points along the bearing from point n. For example,
                    ' newDist 0.5 and a gap of 1.3 give k 2 and a spacing of about 0.433, so extra
                    ' points go at 0.433 and 0.867.
                    For n = 0 To lauf
                        LongText = OutFormat(RA(1, (n)), RA(0, (n)))
                        YY.WriteLine(LongText)
                        If n < lauf Then 'Zwischenpunkte auf gleichmäßigst möglichen Abstand auffüllen
                            SegDist = FDistance(RA(0, n), RA(1, n), RA(0, n + 1), RA(1, n + 1))
                            If SegDist > newDist Then
                                k = Int(SegDist / newDist)
                                SegDist = SegDist / (k + 1)
                                Richtung = FDirection(RA(0, n), RA(1, n), RA(0, n + 1), RA(1, n + 1))
                                For hiw = 1 To k
                                    NewPointCoordinates(RA(0, n), RA(1, n), Richtung, hiw * SegDist)
                                    LongText = OutFormat(NewLon, NewLat)
                                    YY.WriteLine(LongText)
                                Next hiw
                            End If
                        End If
                    Next n
                End If
                YY.Close()
                YY.Dispose()
            Catch eZ As Exception
                YY.Close()
                YY.Dispose()
                MsgBox("Error writing File:" + vbCrLf + Var1 + vbCrLf + "Error = " + eZ.Message)
                End  'Terminate it all
            End Try

        Catch ee As Exception
            MsgBox("Error opening File:" + vbCrLf + Var1 + vbCrLf + "Error = " + ee.Message)
            End  'Terminate it all
        End Try

        Try
            Dim YY As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Var2, False)  'Open txt file for writing (append=False)
            Try
                If laufB > -1 Then
                    ' Writes RB the same way, including the same filling of wide gaps.
                    For n = 0 To laufB
                        LongText = OutFormat(RB(1, (n)), RB(0, (n)))
                        YY.WriteLine(LongText)
                        If n < laufB Then 'Zwischenpunkte auf gleichmäßigst möglichen Abstand auffüllen
                            SegDist = FDistance(RB(0, n), RB(1, n), RB(0, n + 1), RB(1, n + 1))
                            If SegDist > newDist Then
                                k = Int(SegDist / newDist)
                                SegDist = SegDist / (k + 1)
                                Richtung = FDirection(RB(0, n), RB(1, n), RB(0, n + 1), RB(1, n + 1))
                                For hiw = 1 To k
                                    NewPointCoordinates(RB(0, n), RB(1, n), Richtung, hiw * SegDist)
                                    LongText = OutFormat(NewLon, NewLat)
                                    YY.WriteLine(LongText)
                                Next hiw
                            End If
                        End If
                    Next n
                End If
                YY.Close()
                YY.Dispose()
            Catch eZ As Exception
                YY.Close()
                YY.Dispose()
                MsgBox("Error writing File:" + vbCrLf + Var2 + vbCrLf + "Error = " + eZ.Message)
                End  'Terminate it all
            End Try

        Catch ee As Exception
            MsgBox("Error opening File:" + vbCrLf + Var2 + vbCrLf + "Error = " + ee.Message)
            End  'Terminate it all
        End Try

        ' The progress form is closed once both files are written. This happens before the files
        ' are read back.
        If WithArgs = False Then
            frmProgress.Close()
            Application.DoEvents()
        End If

        'Read the resulting textfiles to determine if there is any record
        Try
            ' Counts the lines of the first output. Num starts at -1, so it ends as the line count
            ' minus one. ReadLine returns Nothing at the end of the file, and the = comparison
            ' treats Nothing as equal to "", so the loop also stops at the first blank line. This
            ' reuses the global Num.
            Dim YY As StreamReader = My.Computer.FileSystem.OpenTextFileReader(FNx(1))  'Nothing found before. Textfile 1 read
            Num = -1 'Number of records created in text file 1
            LongText = " "
            Do While LongText IsNot Nothing
                LongText = YY.ReadLine
                If LongText = "" Then Exit Do
                Num = Num + 1
            Loop
            YY.Close()
            YY.Dispose()
        Catch eZ As Exception
            MsgBox("Error reading textfile '" & FNx(1))
            End  'Terminate it all
        End Try

        'Delete if no records
        If Num < 1 Then
            MsgBox("File '" & FNx(1) & "' contains no records and will be deleted.")
            NumFN = 1
            Kill(FNx(1))
            FNx(1) = FNx(2)
        End If

        'Read the resulting textfiles to determine if there is any record
        Try
            Dim YY As StreamReader = My.Computer.FileSystem.OpenTextFileReader(FNx(2))  'Nothing found before. Textfile 2 read
            ' Counts the second output the same way, again overwriting Num.
            Num = -1
            LongText = " "
            Do While LongText IsNot Nothing
                LongText = YY.ReadLine
                If LongText = "" Then Exit Do
                Num = Num + 1
            Loop
            YY.Close()
            YY.Dispose()
        Catch eZ As Exception
            MsgBox("Error reading textfile '" & FNx(2))
            End  'Terminate it all
        End Try

        'Delete if no records
        If Num < 1 Then
            MsgBox("File '" & FNx(2) & "' contains no records and will be deleted.")
            NumFN = 1
            Kill(FNx(2))
        End If

        ' Find_Max fills MaxLat and MinLat. If they are still at -90 and 90, nothing was found,
        ' and an interactive run goes back to the selection form. Otherwise the picture form
        ' opens, and a run with arguments ends the process with End.
        Find_Max()
        If WithArgs = False Then
            If MaxLat = -90 And MinLat = 90 Then        'IN this case, no record has bheen found
                MsgBox("No records!")
                frmSelection.Show()
                Exit Sub
            End If
            frmPicture.Show()
            Exit Sub
        End If
        End
    End Sub

    ''' <summary>
    ''' Accepts the candidate in NewLat and NewLon only if every checked input vertex is at least
    ''' x_km_Distance less 0.00001 away. The first pass checks 20 vertices on each side of J,
    ''' wrapping round the ends on a closed line. The second pass walks the whole line, taking
    ''' longer strides where the candidate is far from the line.
    ''' </summary>
    Public Function TestValidPoint(ByVal J As Long, ByVal closedLine As Boolean) As Boolean
        Dim lauf As Long
        Dim ld As Double
        Dim LS As Long
        Dim LE As Long
        Dim LS2 As Long
        Dim LE2 As Long

        '**************************************************************************************************
        'Tests if new test point is valid. All points must be along the line at distance x_km-0.5
        TestValidPoint = True
        ' An open line clamps the window to 0..newNum. On a closed line a negative start wraps
        ' instead. For example, J 0 with newNum 100 gives LS2 80 and LE2 0, so vertices 80..100
        ' and 0..20 are checked.
        LS = J - 20
        If LS < 0 Then
            If closedLine = False Then
                LS = 0 : LS2 = 0
            Else
                LS2 = newNum + LS
            End If
        End If
        LE = J + 20
        If LE > newNum Then
            If closedLine = False Then
                LE = newNum : LE2 = 0
            Else
                ' The window runs past the end of a closed line. For example, J 95 with newNum 100
                ' gives LE2 15 and LS2 85, so vertices 85..100 and 0..15 are checked.
                LE2 = LE - newNum
                LS2 = newNum - LE2
            End If
        End If

        If closedLine = False Then
            For lauf = LS To LE
                ld = FDistance(TempCoo(lauf, 1), TempCoo(lauf, 0), NewLat, NewLon)
                If ld < x_km_Distance - 0.00001 Then  'In order to avoid rounding inaccuracies
                    TestValidPoint = False
                    Exit Function
                End If
            Next lauf
        Else
            ' LE2 is 0 when the window did not pass the end. LS2 stays 0 unless LS was negative,
            ' so for a window inside the line the first loop covers the whole line.
            If LE2 = 0 Then
                For lauf = LS2 To newNum
                    ld = FDistance(TempCoo(lauf, 1), TempCoo(lauf, 0), NewLat, NewLon)
                    If ld < x_km_Distance - 0.00001 Then  'In order to avoid rounding inaccuracies
                        TestValidPoint = False
                        Exit Function
                    End If
                Next lauf
                For lauf = 0 To J + 20
                    ld = FDistance(TempCoo(lauf, 1), TempCoo(lauf, 0), NewLat, NewLon)
                    If ld < x_km_Distance - 0.00001 Then  'In order to avoid rounding inaccuracies
                        TestValidPoint = False
                        Exit Function
                    End If
                Next lauf
            Else
                For lauf = LS2 To newNum
                    ld = FDistance(TempCoo(lauf, 1), TempCoo(lauf, 0), NewLat, NewLon)
                    If ld < x_km_Distance - 0.00001 Then  'In order to avoid rounding inaccuracies
                        TestValidPoint = False
                        Exit Function
                    End If
                Next lauf
                For lauf = 0 To LE2
                    ld = FDistance(TempCoo(lauf, 1), TempCoo(lauf, 0), NewLat, NewLon)
                    If ld < x_km_Distance - 0.00001 Then  'In order to avoid rounding inaccuracies
                        TestValidPoint = False
                        Exit Function
                    End If
                Next lauf
            End If
        End If 'Closed line
        'New piece of code due to resolution problems of the distances
        lauf = 0
        ' Each stride adds 1, plus 9, 10, 20 and 40 as the distance exceeds 2, 4, 8 and 16 times
        ' the offset. That gives strides of 1, 10, 20, 40 or 80, so a vertex 5 offsets away moves
        ' the index on by 20. The loop stops past newNum, and the result stays True unless a
        ' visited vertex is too close.
        Do
            ld = FDistance(TempCoo(lauf, 1), TempCoo(lauf, 0), NewLat, NewLon)
            If ld + 0.00001 < x_km_Distance Then  'In order to avoid rounding inaccuracies
                TestValidPoint = False : Exit Function
            Else
                lauf = lauf + 1
                If ld > 2 * x_km_Distance Then lauf = lauf + 9
                If ld > 4 * x_km_Distance Then lauf = lauf + 10
                If ld > 8 * x_km_Distance Then lauf = lauf + 20
                If ld > 16 * x_km_Distance Then lauf = lauf + 40
                If lauf > newNum Then Exit Do
            End If
        Loop
    End Function

    ''' <summary>
    ''' Returns whether point 1 lies inside or on an ellipse around point 2. The latitude semi-axis
    ''' is x, and the longitude semi-axis is x divided by CosD(Lat2).
    ''' </summary>
    Public Function InOut(ByVal Lat1 As Double, ByVal Long1 As Double, ByVal Lat2 As Double, ByVal Long2 As Double, ByVal x As Double) As Boolean

        '*******************************************************************************
        'Check if point inside circle x
        InOut = True
        Dim rq As Double
        ' rq is 1 exactly on the boundary, and only values above 1 return False. For example, x 1
        ' with CosD(Lat2) 0.5 allows a longitude difference of up to 2 when the latitudes match.
        rq = (Long1 - Long2) ^ 2 / (x / CosD(Lat2)) ^ 2 + (Lat1 - Lat2) ^ 2 / x ^ 2
        If rq > 1 Then InOut = False
    End Function

End Module
