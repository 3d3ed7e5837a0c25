#Region "Selectfields - old code - not used"
''' <summary>
''' Stateless holder for a single lookup that maps a field code string to its text; it keeps no
''' fields, so instances are interchangeable.
''' </summary>
Friend Class BlogSelectFields

#Region "Selectfields - old code - not used"
    ''' <summary>
    ''' Takes a field code and returns the string built for it; no case body assigns tmp, so every
    ''' call, whether the code is listed or not, returns tmp as initialised.
    ''' </summary>
    Friend Function GetBlogField(FieldCode As String) As String
        Dim tmp As String = ""
        ' Codes are compared as whole strings; those starting with @ get no special handling and
        ' go through the same Select as the rest.
        Select Case FieldCode
            Case "USGSCITYDISTANCESBLOCK"

            Case "DEPTHKM"

            Case "EVENTDATETIME"

            Case "USGSEVENTID"

            Case "EVENTLOCATION"

            Case "GFZEVENTREFERENCE"

            Case "GFZWEBREFERENCE"

            Case "GFZTENSORFILEREF"

            Case "GOOGLEMAPSWEBREFERENCE"

            Case "LATITUDE"

            Case "LATITUDEDECDEG"

            Case "LONGITUDE"

            Case "LONGITUDEDECDEG"

            Case "MAGNITUDE"

            Case "NAMEANCHOR"

            Case "QUAKEWATCHTENSORNOTES"

            Case "SEISMOGRAMWEBREFERENCESLIST"

            Case "SPANFONT60PERCENT"

            Case "SPANFONT70GREY"

            Case "USGSBODYTENSOR"

            Case "USGSCENTROIDTENSOR"

            Case "USGSEVENTWEBREFERENCE"

            Case "USGSGLOBALCENTROIDTENSOR"

            Case "USGSPAGERWEBREFERENCE"

            Case "USGSTRAVELTIMESBLOCK"

            Case "USGSWORLDGLOBEIMAGE"

            Case "USGSWPHASETENSOR"

            Case "@WRITEVIEWFROMMOON"

            Case "@WRITEUSGSPHASEDATA"

            Case "@WRITEPERIGEEAPOGEE"

            Case "@WRITENEWFULLMOON"

            Case "@WRITEPLANETARYCONJUNCTIONS"

            Case "HAARPINDUCTIONMAGWEBREF"

            Case "HAARPFLUXGATEWEBREF"

        End Select

        Return tmp

    End Function
#End Region

End Class
#End Region
