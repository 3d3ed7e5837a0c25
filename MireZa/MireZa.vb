' MireZa turns a latitude/longitude pair into region names, numbers and formatted place labels.
' Each lookup first gets a RegionCodes value from Lookup, with a flag choosing the FE or GL
' coding. It then resolves the codes to names through three name tables built in the constructor:
' sr50area for seismic regions, fe757area for FE areas and gl757area for GL areas and sub-areas.
' LocationStyleFactory runs both lookups and combines their results with the caller's place name
' according to a FEGLPlaceStyles value. The list methods pass the tables' name lists through
' unchanged.
Partial Public Class MireZa
    Private sr50area As FESRNames
    Private fe757area As FE757Names
    Private gl757area As GL757Names


    ''' <summary>
    ''' The three tables are created once per instance, and every lookup method indexes into them,
    ''' so they must exist before any call.
    ''' </summary>
    Public Sub New()
        sr50area = New FESRNames()
        fe757area = New FE757Names()
        gl757area = New GL757Names()

    End Sub

#Region "Places Base Functions"
    ''' <summary>
    ''' Passes an empty provider, so a "NEWZ" branch in LocationStyleFactory is never taken from
    ''' this overload.
    ''' </summary>
    Public Function ApplyStyleToPlace(ByVal Lat As Decimal, ByVal Lon As Decimal, ByVal PlaceName As String, ByVal style As FEGLPlaceStyles) As String
        Return LocationStyleFactory(Lat, Lon, PlaceName, style, "")
    End Function

    ''' <summary>
    ''' JobName is passed through as the provider code that LocationStyleFactory matches against
    ''' "NEWZ", "GFZP" and "EMSC".
    ''' </summary>
    Public Function ApplyStyleToPlace(ByVal Lat As Decimal, ByVal Lon As Decimal, ByVal PlaceName As String, ByVal style As FEGLPlaceStyles, ByVal JobName As String) As String
        Return LocationStyleFactory(Lat, Lon, PlaceName, style, JobName)
    End Function

    ''' <summary>
    ''' Returns four items in a fixed order: the formatted label, the seismic region number, the geo
    ''' area number and the sub-area number. Callers read them by position.
    ''' </summary>
    Public Function ApplyStyleReturnAll(ByVal Lat As Decimal, ByVal Lon As Decimal, ByVal PlaceName As String, ByVal style As FEGLPlaceStyles, ByVal UseGLForCodes As Boolean, ByVal JobName As String) As List(Of Object)
        Dim ThisPlace As New GeoDat
        Dim mylist As List(Of Object)
        Dim ThisFormattedPlace As String = ""
        mylist = New List(Of Object)

        ' The label is built from both the FE and GL lookups whatever UseGLForCodes is. The
        ' numbers below come only from the lookup that UseGLForCodes selects.
        ThisFormattedPlace = LocationStyleFactory(Lat, Lon, PlaceName, style, JobName)
        ThisPlace = LookUpAll(Lat, Lon, UseGLForCodes)
        mylist.Add(ThisFormattedPlace)
        mylist.Add(ThisPlace.SeismicRegionNumber)
        mylist.Add(ThisPlace.GeoAreaNumber)
        mylist.Add(ThisPlace.SubAreaNumber)

        Return mylist
    End Function


    ''' <summary>
    ''' Starts from the caller's PlaceName and replaces or extends it per style. A style with no
    ''' matching Case returns PlaceName unchanged. Several styles call PlaceName.Trim, so PlaceName
    ''' must not be Nothing for them.
    ''' </summary>
    Private Function LocationStyleFactory(ByVal Lat As Decimal, ByVal Lon As Decimal, ByVal PlaceName As String, ByVal style As FEGLPlaceStyles, ByVal Provider As String) As String
        Dim rString As String = PlaceName
        ' Both codings are looked up on every call, because the styles draw on either one.
        Dim ThisPlace As GeoDat = LookUpAll(Lat, Lon, False)
        Dim ThisPlaceGL As GeoDat = LookUpAll(Lat, Lon, True)

        Select Case style
            Case FEGLPlaceStyles.psAsIs
                Select Case Provider
                    ' For provider "NEWZ" the supplied name is discarded in favour of the GL
                    ' sub-area name. For other providers it is kept unless it is blank.
                    Case "NEWZ"
                        rString = ThisPlaceGL.SubAreaName
                    Case Else
                        If PlaceName.Trim = "" Then
                            rString = ThisPlace.GeoAreaName
                        End If
                End Select
            Case FEGLPlaceStyles.psAddSR
                Select Case Provider
                    Case "NEWZ"
                        rString = ThisPlaceGL.SubAreaName
                    Case Else
                        If PlaceName.Trim = "" Then
                            rString = ThisPlace.GeoAreaName
                        End If
                End Select

                ' With a region number of 12, "Quake" becomes "Quake (12)".
                rString += " (" + ThisPlace.SeismicRegionNumber.ToString + ")"
            Case FEGLPlaceStyles.psFEOnly
                Select Case Provider
                    ' For "GFZP" and "EMSC" the empty Case leaves the caller's name as given.
                    ' Every other provider gets the FE area name.
                    Case "GFZP", "EMSC"
                    Case Else
                        rString = ThisPlace.GeoAreaName
                End Select
            Case FEGLPlaceStyles.psFESR
                rString = ThisPlace.GeoAreaNumber.ToString + " - " + ThisPlace.GeoAreaName
            Case FEGLPlaceStyles.psGLOnly
                rString = ThisPlaceGL.SubAreaName
            Case FEGLPlaceStyles.psGLSR
                rString = ThisPlaceGL.SubAreaNumber.ToString + " - " + ThisPlaceGL.SubAreaName

            Case FEGLPlaceStyles.psAsIsFEGeo
                Select Case Provider
                    Case "NEWZ"
                        ' In the non-GL lookup SubAreaName is a copy of GeoAreaName, so "NEWZ"
                        ' gets the FE area name here.
                        rString = ThisPlace.SubAreaName
                    Case Else
                        If PlaceName.Trim = "" Then
                            rString = ThisPlace.GeoAreaName
                        End If
                End Select

                rString += " (" + ThisPlace.GeoAreaNumber.ToString + ")"
            Case FEGLPlaceStyles.psAaIsGLGeo
                Select Case Provider
                    Case "NEWZ"
                        rString = ThisPlaceGL.SubAreaName
                    Case Else
                        If PlaceName.Trim = "" Then
                            ' Both branches end up using the GL sub-area name when the name is
                            ' blank, so the provider only matters when a name is supplied.
                            rString = ThisPlaceGL.SubAreaName
                        End If
                End Select

                rString += " (" + ThisPlaceGL.SubAreaNumber.ToString + ")"

            ' The Rep styles ignore PlaceName entirely.
            Case FEGLPlaceStyles.psRepFEGeo
                rString = ThisPlace.GeoAreaName + " (" + ThisPlace.GeoAreaNumber.ToString + ")"
            Case FEGLPlaceStyles.psRepGLGeo
                rString = ThisPlaceGL.SubAreaName + " (" + ThisPlaceGL.SubAreaNumber.ToString + ")"
            Case FEGLPlaceStyles.psFullFE
                ' Unlike the trimmed tests above, this checks for an exactly empty string, so a
                ' name of spaces takes the Else branch. With region 12, area 150 and name "X", an
                ' empty name yields "X (12/150)" and "Quake" yields "Quake (12/150 - X)".
                If rString = "" Then
                    rString = ThisPlace.GeoAreaName
                    rString = rString + " (" + ThisPlace.SeismicRegionNumber.ToString + "/" + ThisPlace.GeoAreaNumber.ToString + ")"
                Else
                    rString += " (" + ThisPlace.SeismicRegionNumber.ToString + "/" + ThisPlace.GeoAreaNumber.ToString + " - " + ThisPlace.GeoAreaName + ")"
                End If
            Case FEGLPlaceStyles.psFullGL
                ' Same layout as psFullFE, but it uses the GL sub-area number and name.
                If rString = "" Then
                    rString = ThisPlaceGL.SubAreaName
                    rString = rString + " (" + ThisPlaceGL.SeismicRegionNumber.ToString + "/" + ThisPlaceGL.SubAreaNumber.ToString + ")"
                Else
                    rString += " (" + ThisPlaceGL.SeismicRegionNumber.ToString + "/" + ThisPlaceGL.SubAreaNumber.ToString + " - " + ThisPlaceGL.SubAreaName + ")"
                End If


        End Select

        Return rString
    End Function
    ''' <summary>
    ''' Fills a GeoDat with both the names and the raw codes from a single Lookup call.
    ''' </summary>
    Public Function LookUpAll(ByVal Latitude As Decimal, ByVal Longitude As Decimal, ByVal GLRegions As Boolean) As GeoDat
        Dim myPlace As New GeoDat
        Dim myLookup As RegionCodes = Lookup(Latitude, Longitude, GLRegions)

        myPlace.SeismicRegion = sr50area(myLookup.SeismicRegion)

        If Not GLRegions Then
            myPlace.GeoAreaName = fe757area(myLookup.GeoAreaCode)
            ' FE coding has no separate sub-area name table, so the area name is reused.
            ' SubAreaNumber still takes the looked-up SubAreaCode.
            myPlace.SubAreaName = myPlace.GeoAreaName
        Else
            myPlace.GeoAreaName = gl757area(myLookup.GeoAreaCode)
            ' GL sub-area names come from the GeoSubName accessor, not from gl757area's default
            ' indexer.
            myPlace.SubAreaName = gl757area.GeoSubName(myLookup.SubAreaCode)
        End If

        myPlace.SeismicRegionNumber = myLookup.SeismicRegion
        myPlace.GeoAreaNumber = myLookup.GeoAreaCode
        myPlace.SubAreaNumber = myLookup.SubAreaCode


        Return myPlace
    End Function
    ''' <summary>
    ''' Seismic regions are always resolved with FE coding (GLRegions False).
    ''' </summary>
    Public Function LookUpSeismicRegion(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As String
        Dim myLookup As RegionCodes = Lookup(Latitude, Longitude, False)

        Return sr50area(myLookup.SeismicRegion)
    End Function
    Public Function LookUpSRNumber(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As Integer
        Dim myLookup As RegionCodes = Lookup(Latitude, Longitude, False)

        Return myLookup.SeismicRegion
    End Function
    Public Function LookUpFEGeoArea(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As String
        Dim myLookup As RegionCodes = Lookup(Latitude, Longitude, False)

        Return fe757area(myLookup.GeoAreaCode)
    End Function
    Public Function LookupGLGeoArea(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As String
        Dim myLookup As RegionCodes = Lookup(Latitude, Longitude, True)

        Return gl757area(myLookup.GeoAreaCode)
    End Function
    ''' <summary>
    ''' Indexes the FE area table with the sub-area code.
    ''' </summary>
    Public Function LookUpFESubArea(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As String
        Dim myLookup As RegionCodes = Lookup(Latitude, Longitude, False)

        Return fe757area(myLookup.SubAreaCode)
    End Function
    Public Function LookupGLSubArea(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As String
        Dim myLookup As RegionCodes = Lookup(Latitude, Longitude, True)

        Return gl757area.GeoSubName(myLookup.SubAreaCode)
    End Function
#End Region
#Region "Lists"
    Public Function GetFESRNamesList() As List(Of TI)
        Return sr50area.ReturnRegionsList
    End Function
    Public Function GetFESRNumberedNamesList() As List(Of TI)
        Return sr50area.ReturnNumberedRegionsList
    End Function
    ''' <summary>
    ''' Reads the same sr50area table as GetFESRNamesList, so both return the same list.
    ''' </summary>
    Public Function GetGLSRNamesList() As List(Of TI)
        Return sr50area.ReturnRegionsList
    End Function
    Public Function GetFE757NamesList() As List(Of TI)
        Return fe757area.ReturnGeoList
    End Function
    Public Function GetFE757NumberedNamesList() As List(Of TI)
        Return fe757area.ReturnNumberedGeoList
    End Function
    ''' <summary>
    ''' Both FE sub-name list methods return the FE area lists, matching how LookUpAll reuses the
    ''' area name as the sub-area name.
    ''' </summary>
    Public Function GetFE757SubNamesList() As List(Of TI)
        Return fe757area.ReturnGeoList
    End Function
    Public Function GetFE757NumberedSubNamesList() As List(Of TI)
        Return fe757area.ReturnNumberedGeoList
    End Function
    Public Function GetGL757NamesList() As List(Of TI)
        Return gl757area.ReturnGeoList
    End Function
    Public Function GetGL757NumberedNamesList() As List(Of TI)
        Return gl757area.ReturnNumberedGeoList
    End Function
    ''' <summary>
    ''' Only the GL table offers separate sub-area lists.
    ''' </summary>
    Public Function GetGL757SubNamesList() As List(Of TI)
        Return gl757area.ReturnGeoSubList
    End Function
    Public Function GetGL757NumberedSubNamesList() As List(Of TI)
        Return gl757area.ReturnNumberedGeoSubList
    End Function

#End Region
End Class
