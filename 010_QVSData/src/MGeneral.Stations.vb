Partial Module MGeneral

    ''' <summary>
    ''' The real-time stations of the config database nearest an event, as net.sta.loc.chan codes
    ''' (see StationsNearestPoint), for the sound and time-series tools launched from a list.
    ''' </summary>
    Friend Function FindClosestStationsToThisEvent(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As List(Of String)
        Return StationsNearestPoint(Latitude, Longitude)
    End Function

    Friend Function ReturnLocalDBClosestStationTSQuery(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As List(Of String)
        Return StationsNearestPoint(Latitude, Longitude)
    End Function

End Module
