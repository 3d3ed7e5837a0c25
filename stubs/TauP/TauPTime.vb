' Stand-in for TauP's taup_time, the outside Java program FTauP runs for arrival times. It is not
' TauP's travel-time model: the time of each phase is the straight-line (chord) distance from the
' hypocentre to the station divided by a constant mean velocity (P 10.0 km/s, S 5.6 km/s), with
' the great-circle distance between event and station worked out from their positions.
' It takes taup_time's arguments: -evt lat lon, -h depth (km), -sta lat lon, -o file (other
' options and their values are ignored), and writes taup_time's table, one row per phase under a
' dashed line, with the phase name in columns 19-23 and the travel time in 24-33.

Module TauPTime

    Private Const EarthRadius As Double = 6371.0
    Private ReadOnly Velocities As New Dictionary(Of String, Double) From {{"P", 10.0}, {"S", 5.6}}

    Function Main(ByVal args() As String) As Integer
        Dim evtLat, evtLon, depth, staLat, staLon As Double
        Dim outFile As String = ""
        Dim i As Integer = 0
        Try
            Do While i < args.Length
                Select Case args(i)
                    Case "-evt"
                        evtLat = Number(args(i + 1)) : evtLon = Number(args(i + 2)) : i += 2
                    Case "-sta"
                        staLat = Number(args(i + 1)) : staLon = Number(args(i + 2)) : i += 2
                    Case "-h"
                        depth = Number(args(i + 1)) : i += 1
                    Case "-o"
                        outFile = args(i + 1) : i += 1
                End Select
                i += 1
            Loop
        Catch ex As Exception
            Console.Error.WriteLine("Usage: taup_time -evt lat lon -h depth -sta lat lon [-o file]")
            Return 1
        End Try

        ' Great-circle distance (haversine), then the chord from the hypocentre to the station.
        Dim rad As Double = Math.PI / 180.0
        Dim a As Double = Math.Sin((staLat - evtLat) * rad / 2) ^ 2 + Math.Cos(evtLat * rad) * Math.Cos(staLat * rad) * Math.Sin((staLon - evtLon) * rad / 2) ^ 2
        Dim delta As Double = 2 * Math.Asin(Math.Min(1.0, Math.Sqrt(a)))
        Dim r As Double = EarthRadius - depth
        Dim chord As Double = Math.Sqrt(r * r + EarthRadius * EarthRadius - 2 * r * EarthRadius * Math.Cos(delta))

        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim sb As New StringBuilder
        sb.AppendLine()
        sb.AppendLine("Model: stand-in (constant mean velocities, not TauP)")
        sb.AppendLine("Distance   Depth   Phase   Travel")
        sb.AppendLine("  (deg)     (km)   Name    Time (s)")
        sb.AppendLine("----------------------------------")
        For Each phase As KeyValuePair(Of String, Double) In Velocities
            sb.AppendLine((delta / rad).ToString("0.00", inv).PadLeft(8) & depth.ToString("0.0", inv).PadLeft(8) & "   " &
                          phase.Key.PadRight(5) & (chord / phase.Value).ToString("0.00", inv).PadLeft(10))
        Next
        sb.AppendLine()

        If outFile = "" Then
            Console.Write(sb.ToString)
        Else
            File.WriteAllText(outFile, sb.ToString)
        End If
        Return 0
    End Function

    ''' <summary>A number as FTauP writes it (a comma may stand for the decimal point).</summary>
    Private Function Number(ByVal text As String) As Double
        Return Double.Parse(text.Replace(","c, "."c), CultureInfo.InvariantCulture)
    End Function

End Module
