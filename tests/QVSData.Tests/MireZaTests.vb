Imports MireZa

Public Class MireZaTests

    Private Shared ReadOnly Fegl As New MireZa.MireZa()

    ' Latitude picks the half-degree band table, longitude the row in it; the expected numbers and
    ' names are the ones the band tables and the FE/GL name lists hold.
    <Theory>
    <InlineData(-25.8, 170.0, False, 14, 189, 189, "Vanuatu Islands", "Southeast Of Loyalty Islands")>      ' S260To255 (SeismicRegionEnum)
    <InlineData(-25.8, 120.0, False, 38, 590, 590, "Australia", "Western Australia")>                      ' S260To255
    <InlineData(35.7, 139.7, False, 19, 230, 230, "Japan - Kuril Islands - Kamchatka Peninsula", "Near S. Coast Of Honshu. Japan")> ' N355To360
    <InlineData(35.7, 139.999995, False, 19, 230, 230, "Japan - Kuril Islands - Kamchatka Peninsula", "Near S. Coast Of Honshu. Japan")> ' 6 decimals just below 140's band: the band below
    <InlineData(-50.8, -67.5, True, 9, 1460, 14601, "Extreme South America", "Southern Argentina")>         ' band -51 to -50.5, read through S505To500 (GL rows of its cell)
    <InlineData(-51.2, 155.0, True, 11, 1650, 16501, "New Zealand Region", "North Of Macquarie Island")>        ' S515To510, GL rows
    <InlineData(-24.2, -175.0, False, 12, 175, 175, "Kermadec - Tonga - Samoa Basin Area", "South Of Tonga Islands")> ' band -24.5 to -24, read through S250To245
    <InlineData(-24.0, -175.0, False, 12, 174, 174, "Kermadec - Tonga - Samoa Basin Area", "Tonga Islands Region")>   ' edge -24 belongs to S240To235
    Public Sub PointsGiveTheRegionsOfTheirBand(lat As Double, lon As Double, gl As Boolean, sr As Integer, area As Integer, subArea As Integer, srName As String, areaName As String)
        Dim place As GeoDat = Fegl.LookUpAll(CDec(lat), CDec(lon), gl)
        Assert.Equal(New Object() {sr, area, subArea, srName, areaName},
                     New Object() {place.SeismicRegionNumber, place.GeoAreaNumber, place.SubAreaNumber, place.SeismicRegion, place.GeoAreaName})
    End Sub

    ' A point in S260To255 (region 38, FE area 590, GL sub-area 59001, all "Western Australia").
    <Theory>
    <InlineData(FEGLPlaceStyles.psAsIs, "", "Western Australia")>
    <InlineData(FEGLPlaceStyles.psAddSR, "Perth", "Perth (38)")>
    <InlineData(FEGLPlaceStyles.psGLSR, "Perth", "59001 - Western Australia")>
    <InlineData(FEGLPlaceStyles.psFullFE, "Perth", "Perth (38/590 - Western Australia)")>
    Public Sub StyleFormatsThePlaceName(style As FEGLPlaceStyles, place As String, expected As String)
        Assert.Equal(expected, Fegl.ApplyStyleToPlace(-25.8D, 120D, place, style))
    End Sub

    ' GL as-is geo style, blank name, at a point whose FE area (South Atlantic Ocean) and GL sub-area
    ' differ: the name is the GL sub-area's, matching the GL sub-area number beside it.
    <Fact>
    Public Sub GLAsIsStyleNamesABlankPlaceByTheGLSubArea()
        Assert.Equal("Southern Argentina (14601)", Fegl.ApplyStyleToPlace(-50.8D, -67.5D, "", FEGLPlaceStyles.psAaIsGLGeo))
    End Sub

End Class
