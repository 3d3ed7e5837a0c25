Public Class CDistCalc
    Const PIx As Double = 3.14159265358979
    Const RADIUS As Double = 6378.16




    Public Function CalculateRhumb(ByVal StartLat As Decimal, ByVal StartLon As Decimal,
                           ByVal EndLat As Decimal, ByVal EndLon As Decimal, ByVal ReturnBearing As Boolean) As Double

        Dim phi2 As Double    ' Uses spherical geometry to find the path between two points.
        ' Mildly good approximation at short distances.
        Dim theta As Double   ' Not suitable for calculations over long distances, near the poles,
        Dim dist As Double    ' or around the international date line due to great circle distortions.
        ' The function returns the distance in KILOMETERS bewtween the two coordinates, or the heading.
        ' true for heading, false for distance
        Dim phiStart As Double
        Dim phiFinal As Double
        Dim longD As Double
        Dim latD As Double
        Dim q As Double
        Dim dPhiWork As Double
        Dim startLatitude As Double
        Dim startLongitude As Double

        startLatitude = Double.Parse(CStr(StartLat))
        startLongitude = Double.Parse(CStr(StartLon))
        phiFinal = Double.Parse(CStr(EndLat))
        phi2 = Double.Parse(CStr(EndLon))

        latD = Radians(phiFinal - startLatitude)
        longD = Radians(phi2 - startLongitude)
        ' Difference of the Mercator-stretched latitudes, which is zero whenever both
        ' latitudes are equal.
        dPhiWork = Math.Log(Math.Tan(Radians(phiFinal) / 2.0 + Math.PI / 4.0) / Math.Tan(Radians(startLatitude) / 2 + Math.PI / 4.0))
        q = 0.0
        ' On an east-west course the stretched latitude difference is zero, so the cosine of
        ' the start latitude takes the place of the ratio and nothing is divided by zero.
        If dPhiWork = 0.0 Then
            q = Math.Cos(Radians(startLatitude))
        Else
            q = latD / dPhiWork
        End If
        ' Wraps the longitude difference to the shorter way across the 180th meridian, so a
        ' span of 200 degrees becomes -160 degrees.
        If Math.Abs(longD) > PIx Then
            If longD > 0.0 Then
                longD = (2.0 * PIx - longD) * -1.0
            Else
                longD = 2.0 * Math.PI + longD
            End If
        End If
        dist = Math.Sqrt(Math.Pow(latD, 2) + Math.Pow(q, 2) * Math.Pow(longD, 2)) * RADIUS
        theta = Math.Atan2(longD, dPhiWork)
        ' Bearing in degrees from -180 to 180, with 0 as north and positive values east of
        ' north.
        theta = theta * 180 / Math.PI

        If ReturnBearing Then
            Return theta
        Else
            Return dist
        End If
    End Function

    Public Function CalculateHaversine(ByVal StartLat As Decimal, ByVal StartLon As Decimal,
                           ByVal EndLat As Decimal, ByVal EndLon As Decimal) As Double
        Dim longD As Double
        Dim phiD As Double
        Dim a As Double
        Dim c As Double
        Dim dist As Double


        longD = Radians(EndLon - StartLon)
        phiD = Radians(EndLat - StartLat)

        a = Math.Sin(phiD / 2.0) * Math.Sin(phiD / 2.0) + Math.Cos(Radians(StartLat)) *
            Math.Cos(Radians(EndLat)) * (Math.Sin(longD / 2.0) * Math.Sin(longD / 2.0))
        ' Central angle in radians; one degree of latitude comes to about 111.3 km with this
        ' radius.
        c = 2.0 * Math.Atan2(Math.Sqrt(a), Math.Sqrt(1 - a))
        dist = c * RADIUS
        Return dist
    End Function

    Private Function Radians(ByVal x As Double) As Double
        Return x * PIx / 180.0
    End Function

End Class
