' Provides degree-based trigonometry helpers and spherical-earth navigation. It computes the
' distance and initial bearing between two latitude/longitude points, and the point reached from a
' start point given a bearing and a distance. Every distance uses a per-degree scale that moves
' between two constants with the cosine of latitude. NewPointCoordinates writes its result to
' NewLat and NewLon, which are declared outside this module; NewPointCoordinates1 returns its
' result through ByRef parameters.
Imports System.Math

Module modMathFuncs


#Region "Угловые ф-ии в градусах"

    Function ACosD(ByVal value As Double) As Double
        ' Rounding can push a cosine just outside [-1, 1], which would make ACos return NaN.
        If value > 1 Then value = 1
        If value < -1 Then value = -1
        ' Converts the radian result of ACos to degrees.
        ACosD = ACos(value) / PI * 180
    End Function

    Function ASin(ByVal value As Double) As Double
        ' Handles ±1 separately because the denominator would be zero there, returning ±π/2. The
        ' result is in radians, unlike ACosD, and inputs beyond ±1 give NaN from Sqrt.
        If (Math.Abs(value) <> 1) Then
            ASin = Math.Atan(value / Math.Sqrt(1 - Math.Pow(value, 2)))
        Else
            ASin = PI / 2 * Math.Sign(value)
        End If
    End Function

    Function Log10(ByVal value As Double) As Double
        Log10 = Math.Log10(value)
    End Function

    Function CosD(ByVal value As Double) As Double

        Return Cos(value * (PI / 180))
    End Function

    Function SinD(ByVal value As Double) As Double

        Return Sin(value * (PI / 180))
    End Function

#End Region

#Region "Приведение координат и проч"

    Function FDistance(Lat_S As Double, Lon_S As Double, Lat_E As Double, Lon_E As Double) As Double
        Dim w1 As Double
        Dim w2 As Double
        Dim u1 As Double
        Dim u2 As Double
        Dim m1 As Double
        Dim l1 As Double
        Dim M11 As Double

        ' The per-degree scale is m1 + cos(lat)·l1: 111.3195 at the equator and 110.9463 at a
        ' pole. At a mean latitude of 60° it is 110.9463 + 0.5·0.3732 ≈ 111.133.
        m1 = 110.946257616559
        l1 = 111.319490793273 - m1
        w1 = Lat_S * (PI / 180)
        w2 = Lat_E * (PI / 180)
        u1 = Lon_S * (PI / 180)
        u2 = Lon_E * (PI / 180)

        If (Lon_S = Lon_E) And (Lat_S = Lat_E) Then
            FDistance = 0
        Else
            ' Computes the central angle in degrees with the spherical law of cosines.
            M11 = ACosD(Sin(w1) * Sin(w2) + Cos(w1) * Cos(w2) * Cos(u2 - u1))
            ' Uses the mean of the two latitudes to choose the scale.
            m1 = m1 + (Cos((w1 + w2) / 2) * l1)
            FDistance = m1 * M11
        End If

    End Function

    Function FDirection(Lat_S As Double, Lon_S As Double, Lat_E As Double, Lon_E As Double) As Double

        Dim w1 As Double
        Dim w2 As Double
        Dim u1 As Double
        Dim u2 As Double
        Dim M11 As Double
        Dim M12 As Double
        Dim C11 As Double

        w1 = Lat_S * (PI / 180)
        w2 = Lat_E * (PI / 180)
        u1 = Lon_S * (PI / 180)
        u2 = Lon_E * (PI / 180)

        If (Lon_S = Lon_E) And (Lat_S = Lat_E) Then
            FDirection = 0
        Else
            M12 = ACosD(Sin(w1) * Sin(w2) + Cos(w1) * Cos(w2) * Cos(u2 - u1))
            If Lon_S <> Lon_E Then
                ' C11 is zero when the start is at a pole or the central angle is 0 or 180; the
                ' bearing is then reported as 0.
                C11 = Cos(w1) * SinD(M12)
                If C11 = 0 Then
                    M11 = 0
                Else
                    ' Gives the bearing from north in the range 0 to 180, without its east/west
                    ' side.
                    M11 = ACosD((Sin(w2) - Sin(w1) * CosD(M12)) / C11)
                End If
            Else
                ' On the same meridian, the bearing is due south (180) unless the end lies further
                ' north. Equal latitudes cannot reach this point because of the earlier equality
                ' test.
                If Lat_S >= Lat_E Then
                    M11 = 180
                Else
                    M11 = 0
                End If
            End If

            ' ACos covers only 0 to 180, so targets with a smaller longitude are mirrored to the
            ' west; for example, 90 becomes 270.
            If Lon_E < Lon_S Then M11 = 360 - M11
            FDirection = M11
        End If

    End Function

    Public Sub NewPointCoordinates(Lat As Double, Lon As Double, Direct As Double, Dist As Double)
        ' # Lat, Lon, Direct проекции расстояния, направление задается в градусах, должно находиться в пределах 0 до 359 (0-север 90-восток 180-юг 270-запад)

        Dim M11, M12, M0, L0, L11, L12, L13, S1 As Double

        ' Returns the start point for tiny distances, which also avoids dividing by SinD(0) = 0
        ' below.
        If Dist <= 0.00001 Then
            NewLat = Lat
            NewLon = Lon
            Exit Sub
        End If
        L11 = 110.946257616559
        L12 = 111.319490793273 - L11

        M11 = Lat * (PI / 180)
        M12 = Direct * (PI / 180)

        L11 = L11 + (Cos(M11) * L12)
        ' Gives a first estimate of the angular distance in degrees, using the scale at the start
        ' latitude.
        M0 = Dist / L11
        L0 = CosD(M0)

        S1 = Cos(M11) * SinD(M0)
        L13 = (Sin(M11) * L0) / S1
        ' This is sin(newLat) = sin(lat)cos(d) + cos(lat)sin(d)cos(bearing) with cos(lat)sin(d)
        ' factored out, so M0 becomes the new latitude in radians.
        L11 = S1 * (Cos(M12) + L13)
        M0 = ASin(L11)


        L11 = +110.946257616559
        ' A second pass recomputes the scale at the mean of the start latitude and the estimated
        ' latitude, then repeats the latitude step.
        L11 = L11 + (Cos((M11 + M0) / 2) * L12)
        M0 = Dist / L11
        L0 = CosD(M0)

        S1 = Cos(M11) * SinD(M0)
        L13 = (Sin(M11) * L0) / S1
        L11 = S1 * (Cos(M12) + L13)
        M0 = ASin(L11)

        NewLat = M0 / PI * 180

        ' Due north or south keeps the longitude unchanged.
        If Direct = 0 Or Direct = 360 Or Direct = 180 Then
            NewLon = Lon
        Else
            ' Solves the law of cosines for the longitude difference, using L0 from the second
            ' pass; clamping keeps Acos from returning NaN.
            L11 = (L0 - Sin(M11) * Sin(M0)) / (Cos(M11) * Cos(M0))

            If L11 > 1 Then L11 = 1
            If L11 < -1 Then L11 = -1

            NewLon = Math.Acos(L11)
            NewLon = NewLon / PI * 180

            ' Bearings below 180 move east and bearings above 180 move west.
            If Direct < 180 Then NewLon = Lon + NewLon

            If Direct > 180 Then NewLon = Lon - NewLon
        End If

    End Sub
    ''' <summary>
    ''' Performs the same two-pass computation as NewPointCoordinates but returns the point through
    ''' NLat and NLon.
    ''' </summary>
    Public Sub NewPointCoordinates1(Lat As Double, Lon As Double, Direct As Double, Dist As Double, ByRef NLat As Double, ByRef NLon As Double)
        ' # Lat, Lon, Direct проекции расстояния, направление задается в градусах, должно находиться в пределах 0 до 359 (0-север 90-восток 180-юг 270-запад)

        Dim M11, M12, M0, L0, L11, L12, L13, S1 As Double

        If Dist <= 0.00001 Then
            NLat = Lat
            NLon = Lon
            Exit Sub
        End If
        L11 = 110.946257616559
        L12 = 111.319490793273 - L11

        M11 = Lat * (PI / 180)
        M12 = Direct * (PI / 180)

        L11 = L11 + (Cos(M11) * L12)
        M0 = Dist / L11
        L0 = CosD(M0)

        S1 = Cos(M11) * SinD(M0)
        L13 = (Sin(M11) * L0) / S1
        L11 = S1 * (Cos(M12) + L13)
        M0 = ASin(L11)


        L11 = 110.946257616559
        L11 = L11 + (Cos((M11 + M0) / 2) * L12)
        M0 = Dist / L11
        L0 = CosD(M0)

        S1 = Cos(M11) * SinD(M0)
        L13 = (Sin(M11) * L0) / S1
        L11 = S1 * (Cos(M12) + L13)
        M0 = ASin(L11)

        NLat = M0 / PI * 180

        If Direct = 0 Or Direct = 360 Or Direct = 180 Then
            NLon = Lon
        Else
            L11 = (L0 - Sin(M11) * Sin(M0)) / (Cos(M11) * Cos(M0))

            If L11 > 1 Then L11 = 1
            If L11 < -1 Then L11 = -1

            NLon = Math.Acos(L11)
            NLon = NLon / PI * 180

            If Direct < 180 Then NLon = Lon + NLon

            If Direct > 180 Then NLon = Lon - NLon
        End If

    End Sub

#End Region

End Module
