' Builds KML documents that place one earthquake, a group of earthquakes, a station or a named
' place on a globe or map viewer, writes them to disk and, unless told not to, passes the file to
' LaunchUrlOrDocument. Fly picks a camera height, tilt and range, then sends quakes to MakeKMZ and
' other locations to CreateLaunchKML. The group entry points go straight to MakeKMZ with the
' events gathered by AddEventDataToGroup. MakeKMZ reloads per-magnitude icon scales and links from
' Config, assembles the KML in a StringBuilder, and for groups zips its working folder into a .kmz
' in Documents.
Imports QVSConfiguration
Imports System
Imports System.Text
Imports System.Diagnostics
Imports System.Xml
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
''' <summary>
''' Callers fill the position, flags and event or station data through the Friend members first,
''' because every builder reads them from the shared fields rather than from arguments.
''' </summary>
Public Class CFlyTo
    ''' <summary>
    ''' Default position used when the caller never sets Latitude or Longitude; both feed the
    ''' placemark coordinates and, through Fly, the camera position.
    ''' </summary>
    Protected m_ndecLatitude As Decimal = 40.711306D
    Protected m_ndecLongitude As Decimal = -74.011717D
    ''' <summary>
    ''' Placemark name for a non-quake, non-station location in CreateLaunchKML.
    ''' </summary>
    Protected m_strLocationName As String = "Ground Zero, New York."
    ''' <summary>
    ''' Chooses the route in Fly: True goes to MakeKMZ with a configured or tilted camera, False to
    ''' CreateLaunchKML with a fixed 20000 height and tilt turned off.
    ''' </summary>
    Protected m_bIsQuake As Boolean = False
    ''' <summary>
    ''' Network code, station code and site detail, used for the station placemark name and its file
    ''' name in Documents.
    ''' </summary>
    Protected m_FlyStationData As New FlyStationData
    ''' <summary>
    ''' The single event written by a non-group MakeKMZ build; its EventDateAsString needs at least
    ''' 19 characters for the date slicing there.
    ''' </summary>
    Protected m_QuakeEventData As New QuakeEventData
    ''' <summary>
    ''' When True, CreateLaunchKML uses the circle icon, the station name and a per-station file
    ''' instead of the cross-hairs icon and the shared temp file.
    ''' </summary>
    Protected m_bIsStationData As Boolean = False
    ''' <summary>
    ''' Events placed by group builds, in the order they were added; ClearEventData resets only the
    ''' single event, and nothing in this class removes entries here.
    ''' </summary>
    Protected m_listGroupEventData As New List(Of QuakeEventData)
    ''' <summary>
    ''' Base name for group output: the Folder label, the .kml in the working folder, and the .zip
    ''' and .kmz in Documents.
    ''' </summary>
    Protected m_strGroupFileName As String = ""
    Protected m_strCode As String = "A14686D9BA"
    ''' <summary>
    ''' While False, group builds end with the legend ScreenOverlay.
    ''' </summary>
    Protected m_bCustom As Boolean = False
    '------------------------------------------------------------------------------------
    Protected m_ndecM1NScale As Decimal = 0 'allows for user settable values
    Protected m_ndecM2NScale As Decimal = 0
    Protected m_ndecM3NScale As Decimal = 0
    Protected m_ndecM4NScale As Decimal = 0
    Protected m_ndecM5NScale As Decimal = 0
    Protected m_ndecM6NScale As Decimal = 0
    Protected m_ndecM7NScale As Decimal = 0
    Protected m_ndecM8NScale As Decimal = 0
    Protected m_ndecM9NScale As Decimal = 0
    ''' <summary>
    ''' Highlight (H) scales per band, read only by the _hs and _hsf styles in CreateGroupDotCodes.
    ''' </summary>
    Protected m_ndecM1HScale As Decimal = 0 'allows for user settable values
    Protected m_ndecM2HScale As Decimal = 0
    Protected m_ndecM3HScale As Decimal = 0
    Protected m_ndecM4HScale As Decimal = 0
    Protected m_ndecM5HScale As Decimal = 0
    Protected m_ndecM6HScale As Decimal = 0
    Protected m_ndecM7HScale As Decimal = 0
    Protected m_ndecM8HScale As Decimal = 0
    Protected m_ndecM9HScale As Decimal = 0
    ''' <summary>
    ''' Not-felt icon links per band, refreshed from Config by InitialiseStuff.
    ''' </summary>
    Protected m_strM1HRef As String = "" 'dot images
    Protected m_strM2HRef As String = ""
    Protected m_strM3HRef As String = ""
    Protected m_strM4HRef As String = ""
    Protected m_strM5HRef As String = ""
    Protected m_strM6HRef As String = ""
    Protected m_strM7HRef As String = ""
    Protected m_strM8HRef As String = ""
    Protected m_strM9HRef As String = ""
    ''' <summary>
    ''' Felt icon links per band, read by the mNdotf style maps and by CreateSingleDot when Felt is
    ''' True.
    ''' </summary>
    Protected m_strM1HRefFelt As String = "" 'dot Felt images
    Protected m_strM2HRefFelt As String = ""
    Protected m_strM3HRefFelt As String = ""
    Protected m_strM4HRefFelt As String = ""
    Protected m_strM5HRefFelt As String = ""
    Protected m_strM6HRefFelt As String = ""
    Protected m_strM7HRefFelt As String = ""
    Protected m_strM8HRefFelt As String = ""
    Protected m_strM9HRefFelt As String = ""
    Protected m_ndecNDefScale As Decimal = 0.5D
    Protected m_ndecHDefScale As Decimal = 0.6D
    Protected m_strDefault As String = "http://maps.google.com/mapfiles/kml/shapes/shaded_dot.png"

#Region "Start KML Processing and Launch"
    '========================================================================================================
    Friend Sub Fly(Tilted As Boolean)
        ' Sets up the camera for the current location: a top-down view at a height, or for quakes
        ' a 70-degree tilted view whose look-at point is moved south in proportion to the height,
        ' then writes and opens the file. Any exception from the builders ends here as a Beep.
        Dim lngHeight As Integer = 0.0D
        Dim SlatD As Decimal = 0.0D
        Dim strHeight As String = ""
        Dim strTilt As String = "0"
        Dim strViewLatitude As String = ""
        Dim strViewLongitude As String = ""
        Dim strRange As String = "0"
        Try
            ' Tilt applies only to quakes; every other location gets the flat view.
            If m_bIsQuake = False Then Tilted = False
            If Tilted = False Then
                '(eye level - 20 to 36000 feet, 7000 to 11000 meters, 4000 to 36000 is reasonable
                '(is only a camera thing - how close/far the camera is)  :: AltitudeMode
                '(include what this edge is called as well :: Range)
                'This is how close?/far? "visually" : ie depth of lens
                If m_bIsQuake = False Then
                    strHeight = "20000"
                Else
                    ' Quake height comes from Config; if reading it throws, or the result is blank
                    ' (checked below), 1000000 is used.
                    Try
                        strHeight = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geTargetHeight).ToString
                    Catch ex As Exception
                        strHeight = "1000000"
                    End Try
                End If
                If strHeight.Trim = "" Then strHeight = "1000000"
                strTilt = "0"
                strRange = "0"
            Else
                '(on a 35 degree angle to up (70) - make that depth a variable )
                'rather the depth should be calculated from the supplied value as to the top screen to bottom screen value
                'Which we will define here in metres at the earths surface
                Try
                    ' Val reads the leading number of the setting and gives 0 for text with none;
                    ' the result is rounded into an Integer. Only an exception from Config falls
                    ' back to 4000.
                    lngHeight = Val(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geTargetHeightTilted))
                Catch ex As Exception
                    lngHeight = 4000
                End Try
                ' 70 degrees away from straight down, with a very small range so the camera sits
                ' almost on the look-at point.
                strTilt = "70"
                strRange = "0.05"

                ' Latitude offset in degrees, growing with height: for 4000, (4000 / 100000) * 1.5
                ' = 0.06, so a quake at 40.711306 is viewed at latitude 40.651306.
                SlatD = (lngHeight / 100000.0D) * 1.5D
                strHeight = CStr(lngHeight)
            End If
            ' On the flat path SlatD is still 0, so the view latitude equals the location's own
            ' latitude.
            strViewLatitude = CStr(m_ndecLatitude - SlatD)
            strViewLongitude = CStr(m_ndecLongitude)
            ' Quakes become a single-event file through MakeKMZ; other places become a plain KML
            ' from CreateLaunchKML.
            If m_bIsQuake = True Then
                CreateLaunchKMZ(strViewLatitude, strViewLongitude, strHeight, strTilt, strRange, Tilted)
            Else
                CreateLaunchKML(strViewLatitude, strViewLongitude, strHeight)
            End If
        Catch ex As Exception
            Beep()
        End Try

    End Sub
    ''' <summary>
    ''' Group entry points. ForMaps True gives inline unscaled icons and an unpositioned legend;
    ''' False gives shared style maps and a placed legend.
    ''' </summary>
    Friend Sub FlyAsMapGroup()
        CreateLaunchKMZ(True, True)
    End Sub
    Friend Sub FlyAsEarthGroup()
        CreateLaunchKMZ(True, False)
    End Sub
    ''' <summary>
    ''' Build-only group variants: same output as the Fly versions, but NoLaunch is passed as True.
    ''' </summary>
    Friend Sub CreateOnlyEarthGroup()
        CreateNoLaunchKMZ(True, False)
    End Sub
    Friend Sub CreateOnlyMapGroup()
        CreateNoLaunchKMZ(True, True)
    End Sub
    ''' <summary>
    ''' Resets the single event to empty values before it is refilled; the group list and the class
    ''' Latitude and Longitude stay as they are.
    ''' </summary>
    Friend Sub ClearEventData()
        With m_QuakeEventData
            .Depth = 0
            .EventDate = Date.MinValue
            .EventID = ""
            .Location = ""
            .Magnitude = 0
            .MagType = ""
            .NetworkSource = ""
            .NumOfStations = 0
            .Revised = False
            .VersionNumber = ""
        End With
    End Sub
    Friend Sub ClearStationInfo()
        With m_FlyStationData
            .NetworkCode = ""
            .SiteDetail = ""
            .StationCode = ""
        End With
    End Sub
    ''' <summary>
    ''' No duplicate check: the same event added twice gives two placemarks.
    ''' </summary>
    Friend Sub AddEventDataToGroup(ByVal objGED As QuakeEventData)
        m_listGroupEventData.Add(objGED)
    End Sub
    Friend Function EventData() As QuakeEventData
        Return m_QuakeEventData
    End Function
    Friend Function StationInfo() As FlyStationData
        Return m_FlyStationData
    End Function
    '========================================================================================================
    Friend Property IsQuakeEvent() As Boolean
        Get
            Return m_bIsQuake
        End Get
        Set(value As Boolean)
            m_bIsQuake = value
        End Set
    End Property
    Friend Property IsStationLocation() As Boolean
        Get
            Return m_bIsStationData
        End Get
        Set(value As Boolean)
            m_bIsStationData = value
        End Set
    End Property
    Friend Property GroupFileName() As String
        Get
            Return m_strGroupFileName
        End Get
        Set(value As String)
            m_strGroupFileName = value
        End Set
    End Property
    ''' <summary>
    ''' Untyped, so the value travels as Object; a value that IsNumeric rejects is ignored and the
    ''' previous latitude kept.
    ''' </summary>
    Friend Property Latitude()
        Get
            Return m_ndecLatitude
        End Get
        Set(value)
            If IsNumeric(value) Then
                m_ndecLatitude = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' No IsNumeric check here: a value that can't convert to Decimal throws at the assignment
    ''' instead of being ignored.
    ''' </summary>
    Friend Property Longitude()
        Get
            Return m_ndecLongitude
        End Get
        Set(value)
            m_ndecLongitude = value
        End Set
    End Property
    Friend Property LocationName() As String
        Get
            Return m_strLocationName
        End Get
        Set(value As String)
            m_strLocationName = value
        End Set
    End Property
    '========================================================================================================
#End Region

#Region "Updated - KMZ Creation - No Launch"
    Private Sub CreateNoLaunchKMZ(ByVal GroupVersion As Boolean, ByVal ForMaps As Boolean)
        ' Forces a group build whatever is passed, so this overload always produces the zipped
        ' .kmz.
        If GroupVersion = False Then GroupVersion = True
        MakeKMZ("", "", "", "0", "0", False, GroupVersion, ForMaps, True)
    End Sub

    ''' <summary>
    ''' Single-event build without launch; writes only the .kml, since zipping happens for groups
    ''' alone.
    ''' </summary>
    Private Sub CreateNoLaunchKMZ(ByVal ViewLatitude As String, ByVal ViewLongitude As String, ByVal TargetHeight As String, ByVal Tilt As String, ByVal Range As String, ByVal Tilted As Boolean)
        MakeKMZ(ViewLatitude, ViewLongitude, TargetHeight, Tilt, Range, Tilted, False, False, True)
    End Sub
#End Region

#Region "Updated - KMZ Creation"
    Private Sub CreateLaunchKMZ(ByVal GroupVersion As Boolean, ByVal ForMaps As Boolean)
        If GroupVersion = False Then GroupVersion = True
        ' The view arguments go unused for groups, because only the single-event branch writes a
        ' LookAt.
        MakeKMZ("", "", "", "0", "0", False, GroupVersion, ForMaps, False)
    End Sub

    ''' <summary>
    ''' Single-event quake route from Fly: the view values go into the placemark's LookAt and the
    ''' .kml is opened directly.
    ''' </summary>
    Private Sub CreateLaunchKMZ(ByVal ViewLatitude As String, ByVal ViewLongitude As String, ByVal TargetHeight As String, ByVal Tilt As String, ByVal Range As String, ByVal Tilted As Boolean)
        MakeKMZ(ViewLatitude, ViewLongitude, TargetHeight, Tilt, Range, Tilted, False, False, False)
    End Sub

    ''' <summary>
    ''' Builds one KML in Documents\qvskmz: either a single event with its own camera, or every
    ''' grouped event, styled through shared style maps (Earth) or inline icons (Maps). Groups are
    ''' then zipped into Documents\&lt;GroupFileName&gt;.kmz. Steps before the write Try, such as
    ''' settings loading and date slicing, throw to the caller; failures while writing show a
    ''' message box.
    ''' </summary>
    Private Sub MakeKMZ(ByVal ViewLatitude As String, ByVal ViewLongitude As String, ByVal TargetHeight As String, ByVal Tilt As String, ByVal Range As String, ByVal Tilted As Boolean, ByVal GroupVersion As Boolean, ByVal MapsVersion As Boolean, ByVal NoLaunch As Boolean)

        Dim strFileName As String = ""
        Dim strImagesDirectory As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\qvskmz"
        Dim strFinalFilename As String = ""
        Dim FZip As New FastZip
        Dim strQuakeDate As String = ""
        Dim strQuakeID As String = ""
        Dim strMag As String = ""
        Dim strLong As String = ""
        Dim strLat As String = ""
        Dim strDocDate As String = ""
        Dim lngInterval As Integer = 0
        Dim sbKmlCode As New StringBuilder("")
        Dim bAllOK As Boolean = False
        'create the xml
        lngInterval = Val(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.userDotMode))
        ' Reload scales and icon links first so the styles below use the current settings; a
        ' non-numeric scale setting throws here, outside the Try.
        InitialiseStuff()
        ' Single events are named eq plus the EventID, e.g. an ID of 123 gives the Folder name
        ' QVS_eq123.
        If GroupVersion = False Then
            strFinalFilename = "eq" & EventData.EventID
        Else
            strFinalFilename = GroupFileName
        End If
        'Make the kmz stuff
        If My.Computer.FileSystem.DirectoryExists(strImagesDirectory) = True Then
            Try
                My.Computer.FileSystem.DeleteDirectory(strImagesDirectory, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception

            End Try
        End If
        My.Computer.FileSystem.CreateDirectory(strImagesDirectory)
        ' A tilted single event gets a _Tilt suffix, e.g. 123_Tilt.kml.
        If GroupVersion = False Then
            If Tilted = False Then
                strFileName = strImagesDirectory & "\" & EventData.EventID & ".kml"
            Else
                strFileName = strImagesDirectory & "\" & EventData.EventID & "_Tilt.kml"
            End If
        Else
            strFileName = strImagesDirectory & "\" & strFinalFilename & ".kml"
        End If
        sbKmlCode.Append("<?xml version=""1.0"" encoding=""UTF-8""?>")
        sbKmlCode.Append("<kml xmlns=""http://www.opengis.net/kml/2.2"" xmlns:gx=""http://www.google.com/kml/ext/2.2""  xmlns:atom=""http://www.w3.org/2005/Atom"">")
        ' The two open elements set to 1 make the viewer show the document and folder expanded.
        sbKmlCode.Append("<Document><open>1</open><Folder><open>1</open><name>QVS_" & strFinalFilename & "</name>")
        If GroupVersion = False Then
            ' CreateEventDate gives day, month and year; characters 11 to 18 of the same string
            ' are taken as the time, so a value shaped yyyy-MM-ddTHH:mm:ss becomes "dd MMM yyyy
            ' HH:mm:ss UTC".
            strDocDate = CreateEventDate(EventData.EventDateAsString)
            strQuakeDate = strDocDate
            strDocDate = strDocDate & " " & EventData.EventDateAsString.Substring(11, 8) & " UTC"
            strQuakeID = EventData.EventID
            strMag = CStr(EventData.Magnitude)
            strLong = CStr(m_ndecLongitude)
            strLat = CStr(m_ndecLatitude)
            sbKmlCode.Append("<Placemark>")
            sbKmlCode.Append("<name>Mag " & strMag & " Date: " & strQuakeDate & "</name>")

            ' The description table becomes the body of the viewer's balloon for this placemark.
            sbKmlCode.Append("<description><table width=""250""><tr><td>ID: " & EventData.NetworkSource & EventData.EventID & "</td></tr>")
            sbKmlCode.Append("<tr><td>Mag " & EventData.Magnitude.ToString & " " & EventData.MagType & "</td></tr>")
            sbKmlCode.Append("<tr><td>Date: " & strDocDate & "</td></tr>")
            sbKmlCode.Append("<tr><td>Lat: " & CStr(m_ndecLatitude) & " / Lon: " & CStr(m_ndecLongitude) & "</td></tr>")
            sbKmlCode.Append("<tr><td>Depth: " & CStr(EventData.Depth) & "</td></tr>")
            sbKmlCode.Append("<tr><td>Number of Stns: " & CStr(EventData.NumOfStations) & "</td></tr>")
            ' SecurityElement.Escape turns characters such as & and < into entities so the
            ' location text stays valid inside the XML.
            sbKmlCode.Append("<tr><td>Location: " & System.Security.SecurityElement.Escape(EventData.Location) & "</td></tr>")

            sbKmlCode.Append("<tr><td>Revised: " & IIf(EventData.Revised, "Yes", "No") & " (Version: " & EventData.VersionNumber & ")</td></tr></table></description>")
            sbKmlCode.Append("<Snippet maxLines=""1""></Snippet>")
            ' LookAt uses the view values from Fly, so a tilted view looks at the shifted latitude
            ' while the Point below stays on the event.
            sbKmlCode.Append("<LookAt><longitude>" & ViewLongitude & "</longitude><latitude>" & ViewLatitude & "</latitude><altitude>" & TargetHeight & "</altitude>")
            sbKmlCode.Append("<range>" & Range & "</range><tilt>" & Tilt & "</tilt><heading>0</heading><altitudeMode>relativeToGround</altitudeMode></LookAt>")
            'create the dot ?
            sbKmlCode.Append(CreateSingleDot(EventData.Magnitude.ToString.Substring(0, 1), False, False, False))
            ' The inline style just above comes from the first character of the magnitude text,
            ' e.g. 4.7 gives band 4.
            sbKmlCode.Append("<Point><coordinates>" & CStr(m_ndecLongitude) & "," & CStr(m_ndecLatitude) & ",0</coordinates></Point>")
            sbKmlCode.Append("</Placemark>")
        Else
            ' Earth group: the style maps m0dot to m9dot are written first so each placemark can
            ' refer to them by id.
            If MapsVersion = False Then
                sbKmlCode.Append(CreateGroupDotCodes("0") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("1") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("2") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("3") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("4") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("5") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("6") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("7") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("8") & vbCrLf)
                sbKmlCode.Append(CreateGroupDotCodes("9") & vbCrLf)
                ' Each placemark repeats the single-event layout but takes its position and fields
                ' from its own QuakeEventData.
                For Each objQED As QuakeEventData In m_listGroupEventData
                    strDocDate = CreateEventDate(objQED.EventDateAsString)
                    strQuakeDate = strDocDate
                    strDocDate = strDocDate & " " & objQED.EventDateAsString.Substring(11, 8) & " UTC"
                    sbKmlCode.Append("<Placemark>")
                    sbKmlCode.Append("<name>Mag " & objQED.Magnitude.ToString & " Date: " & strQuakeDate & "</name>")
                    sbKmlCode.Append("<description><table width=""250""><tr><td>ID: " & objQED.NetworkSource & objQED.EventID & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Mag " & objQED.Magnitude.ToString & " " & objQED.MagType.ToString & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Date: " & strDocDate & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Lat: " & objQED.Latitude.ToString & " / Lon: " & objQED.Longitude.ToString & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Depth: " & objQED.Depth.ToString & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Number of Stns: " & objQED.NumOfStations.ToString & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Location: " & System.Security.SecurityElement.Escape(objQED.Location) & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Revised: " & IIf(objQED.Revised, "Yes", "No") & " (Version: " & objQED.VersionNumber & ")</td></tr></table></description>")
                    sbKmlCode.Append("<Snippet maxLines=""1""></Snippet>")
                    'based upon magnitude, create the point
                    Select Case objQED.Magnitude
                        ' Bands by magnitude: anything below 2 uses #m1dot, e.g. 4.7 falls in 4 To
                        ' 4.999 and uses #m4dot, and a value that matches no listed band,
                        ' including 9 and above, uses #m9dot.
                        Case Is < 2
                            sbKmlCode.Append("<styleUrl>#m1dot</styleUrl>")
                        Case 2 To 2.999D
                            sbKmlCode.Append("<styleUrl>#m2dot</styleUrl>")
                        Case 3 To 3.999D
                            sbKmlCode.Append("<styleUrl>#m3dot</styleUrl>")
                        Case 4 To 4.999D
                            sbKmlCode.Append("<styleUrl>#m4dot</styleUrl>")
                        Case 5 To 5.999D
                            sbKmlCode.Append("<styleUrl>#m5dot</styleUrl>")
                        Case 6 To 6.999D
                            sbKmlCode.Append("<styleUrl>#m6dot</styleUrl>")
                        Case 7 To 7.999D
                            sbKmlCode.Append("<styleUrl>#m7dot</styleUrl>")
                        Case 8 To 8.999D
                            sbKmlCode.Append("<styleUrl>#m8dot</styleUrl>")
                        Case Else
                            'huge quake
                            sbKmlCode.Append("<styleUrl>#m9dot</styleUrl>")
                    End Select
                    ' Coordinates are longitude, then latitude, then altitude 0, the order KML
                    ' requires.
                    sbKmlCode.Append("<Point><coordinates>" & objQED.Longitude.ToString & "," & objQED.Latitude.ToString & ",0</coordinates></Point>")
                    sbKmlCode.Append("</Placemark>" & vbCrLf)
                Next

                ' The legend overlay is added unless m_bCustom is set.
                If m_bCustom = False Then
                    sbKmlCode.Append(CreateScreenOverlayCode(False) & vbCrLf)
                End If
            Else
                ' Maps group: each placemark carries its own inline style instead of referring to
                ' shared style maps.
                For Each objQED As QuakeEventData In m_listGroupEventData
                    strDocDate = CreateEventDate(objQED.EventDateAsString)
                    strQuakeDate = strDocDate
                    strDocDate = strDocDate & " " & objQED.EventDateAsString.Substring(11, 8) & " UTC"
                    strQuakeID = objQED.EventID
                    strMag = CStr(objQED.Magnitude)
                    strLong = CStr(m_ndecLongitude)
                    strLat = CStr(m_ndecLatitude)
                    sbKmlCode.Append("<Placemark>")
                    sbKmlCode.Append("<name>Mag " & strMag & " Date: " & strQuakeDate & "</name>")
                    sbKmlCode.Append("<description><table width=""250""><tr><td>ID: " & objQED.NetworkSource & objQED.EventID & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Mag " & objQED.Magnitude.ToString & " " & objQED.MagType & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Date: " & strDocDate & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Lat: " & CStr(objQED.Latitude) & " / Lon: " & CStr(objQED.Longitude) & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Depth: " & CStr(objQED.Depth) & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Number of Stns: " & CStr(objQED.NumOfStations) & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Location: " & System.Security.SecurityElement.Escape(objQED.Location) & "</td></tr>")
                    sbKmlCode.Append("<tr><td>Revised: " & IIf(objQED.Revised, "Yes", "No") & " (Version: " & objQED.VersionNumber & ")</td></tr></table></description>")
                    sbKmlCode.Append("<Snippet maxLines=""1""></Snippet>")
                    ' Passing forMaps as True leaves the scale element out of the inline style.
                    sbKmlCode.Append(CreateSingleDot(objQED.Magnitude.ToString.Substring(0, 1), False, False, True))
                    sbKmlCode.Append("<Point><coordinates>" & CStr(objQED.Longitude) & "," & CStr(objQED.Latitude) & ",0</coordinates></Point>")
                    sbKmlCode.Append("</Placemark>")
                Next
                ' The Maps legend has no screen-position elements.
                If m_bCustom = False Then
                    sbKmlCode.Append(CreateScreenOverlayCode(True) & vbCrLf)
                End If
            End If
        End If
        sbKmlCode.Append("</Folder></Document></kml>")
        Try
            ' StreamWriter's default UTF-8 encoding matches the encoding declared at the start of
            ' the text; an existing file with the same name is overwritten.
            Dim swframe As StreamWriter = New StreamWriter(strFileName)
            swframe.WriteLine(sbKmlCode.ToString)
            swframe.Close()
            ' Set as soon as the KML is on disk. A later zip or rename failure is swallowed
            ' without a message, and because strFileName switches to the .kmz only at the end, the
            ' plain .kml is opened instead.
            bAllOK = True
            Try
                '(now for the KMZ bit)
                If GroupVersion = True Then
                    ' Old .zip and .kmz files with the same name are removed first; RenameFile
                    ' would throw if the .kmz already existed.
                    If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & strFinalFilename & ".zip") = True Then
                        My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & strFinalFilename & ".zip")
                    End If
                    ' Zips the whole working folder recursively; a .kmz is a zip archive, so the
                    ' .zip only needs renaming.
                    FZip.CreateZip(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & strFinalFilename & ".zip", strImagesDirectory, True, "")
                    If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & strFinalFilename & ".kmz") = True Then
                        My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & strFinalFilename & ".kmz")
                    End If
                    ' RenameFile takes just the new name, so the .kmz ends up beside the .zip in
                    ' Documents.
                    My.Computer.FileSystem.RenameFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & strFinalFilename & ".zip", strFinalFilename & ".kmz")
                    strFileName = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & strFinalFilename & ".kmz"
                End If
            Catch ex As Exception
                If bAllOK = False Then MessageBox.Show("Sorry, something did not work out: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Build-only calls stop here, with the file written but not opened.
            If NoLaunch = False Then
                If bAllOK = True Then
                    ' The associated viewer opens it.
                    LaunchUrlOrDocument(strFileName)
                End If
            End If

        Catch ex As Exception
            ' Reached when the KML can't be written, e.g. on a path error; nothing is opened then.
            MessageBox.Show("Sorry, something did not work out: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Turns the leading yyyy-MM-dd part into "dd MMM yyyy" by slicing positions 8-9 (day), 5-6
    ''' (month) and 0-3 (year). A month outside 01 to 12 leaves the month text empty, giving two
    ''' spaces, and a string shorter than 10 characters throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Function CreateEventDate(EventDateIn As String) As String
        Dim strReturn As String = ""
        strReturn = EventDateIn.Substring(8, 2) & " "
        Select Case EventDateIn.Substring(5, 2)
            Case "01"
                strReturn += "Jan"
            Case "02"
                strReturn += "Feb"
            Case "03"
                strReturn += "Mar"
            Case "04"
                strReturn += "Apr"
            Case "05"
                strReturn += "May"
            Case "06"
                strReturn += "Jun"
            Case "07"
                strReturn += "Jul"
            Case "08"
                strReturn += "Aug"
            Case "09"
                strReturn += "Sep"
            Case "10"
                strReturn += "Oct"
            Case "11"
                strReturn += "Nov"
            Case "12"
                strReturn += "Dec"
        End Select
        strReturn += " " & EventDateIn.Substring(0, 4)
        Return strReturn
    End Function
    ''' <summary>
    ''' Returns an inline Style whose icon and scale come from the band named by the single
    ''' character DotNumber. "0" and "1" share band 1; any other character, such as "-" from a
    ''' negative magnitude, falls to Case Else with the band 2 scale and the fixed orb image. The
    ''' calls in this class pass False for Felt, so the not-felt links are used.
    ''' </summary>
    Private Function CreateSingleDot(ByVal DotNumber As String, ByVal Felt As Boolean, ByVal CustomButton As Boolean, ByVal forMaps As Boolean) As String

        Dim sbSingleDot As New StringBuilder("<Style><IconStyle>")
        Dim ndecScale As Decimal = 0.0
        Dim strHRef As String = ""
        Dim strImg As String = "http://orbs.example/QVSOrbs/m2_dot.png"
        Select Case DotNumber
            Case "0", "1"
                ndecScale = m_ndecM1NScale
                If Not Felt Then
                    strHRef = m_strM1HRef
                Else
                    strHRef = m_strM1HRefFelt
                End If
            Case "2"
                ndecScale = m_ndecM2NScale
                If Not Felt Then
                    strHRef = m_strM2HRef
                Else
                    strHRef = m_strM2HRefFelt
                End If
            Case "3"
                ndecScale = m_ndecM3NScale
                If Not Felt Then
                    strHRef = m_strM3HRef
                Else
                    strHRef = m_strM3HRefFelt
                End If
            Case "4"
                ndecScale = m_ndecM4NScale
                If Not Felt Then
                    strHRef = m_strM4HRef
                Else
                    strHRef = m_strM4HRefFelt
                End If
            Case "5"
                ndecScale = m_ndecM5NScale
                If Not Felt Then
                    strHRef = m_strM5HRef
                Else
                    strHRef = m_strM5HRefFelt
                End If
            Case "6"
                ndecScale = m_ndecM6NScale
                If Not Felt Then
                    strHRef = m_strM6HRef
                Else
                    strHRef = m_strM6HRefFelt
                End If
            Case "7"
                ndecScale = m_ndecM7NScale
                If Not Felt Then
                    strHRef = m_strM7HRef
                Else
                    strHRef = m_strM7HRefFelt
                End If
            Case "8"
                ndecScale = m_ndecM8NScale
                If Not Felt Then
                    strHRef = m_strM8HRef
                Else
                    strHRef = m_strM8HRefFelt
                End If
            Case "9"
                ndecScale = m_ndecM9NScale
                If Not Felt Then
                    strHRef = m_strM9HRef
                Else
                    strHRef = m_strM9HRefFelt
                End If
            Case Else
                ndecScale = m_ndecM2NScale
                strHRef = strImg
        End Select
        ' Maps output leaves the scale out; for Earth the configured normal scale is written.
        If forMaps = False Then
            sbSingleDot.Append("<scale>" & ndecScale.ToString & "</scale>")
        End If
        sbSingleDot.Append("<Icon><href>" & strHRef & "</href></Icon></IconStyle></Style>")
        Return sbSingleDot.ToString
    End Function
#End Region

#Region "Other Stuff"
    ''' <summary>
    ''' For one band, emits a normal style (label hidden) and a highlight style (label shown,
    ''' highlight scale, balloon with a red title), joined by StyleMap mNdot, then the same three
    ''' elements with the felt icon as mNdotf. A placemark pointing at #mNdot switches between the
    ''' two styles as the viewer highlights it.
    ''' </summary>
    Private Function CreateGroupDotCodes(ByVal DotNumber As String) As String

        Dim sbGroupDot As New StringBuilder("")
        '------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------
        Dim ndecScale As Decimal = 0.0D
        Dim ndecHScale As Decimal = 0.0D
        Dim strHRef As String = ""
        Dim strHRefFelt As String = ""

        '------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------
        Select Case DotNumber
            Case "0", "1"
                ndecScale = m_ndecM1NScale
                ndecHScale = m_ndecM1HScale
                strHRef = m_strM1HRef
                strHRefFelt = m_strM1HRefFelt
            Case "2"
                ndecScale = m_ndecM2NScale
                ndecHScale = m_ndecM2HScale
                strHRef = m_strM2HRef
                strHRefFelt = m_strM2HRefFelt
            Case "3"
                ndecScale = m_ndecM3NScale
                ndecHScale = m_ndecM3HScale
                strHRef = m_strM3HRef
                strHRefFelt = m_strM3HRefFelt
            Case "4"
                ndecScale = m_ndecM4NScale
                ndecHScale = m_ndecM4HScale
                strHRef = m_strM4HRef
                strHRefFelt = m_strM4HRefFelt
            Case "5"
                ndecScale = m_ndecM5NScale
                ndecHScale = m_ndecM5HScale
                strHRef = m_strM5HRef
                strHRefFelt = m_strM5HRefFelt
            Case "6"
                ndecScale = m_ndecM6NScale
                ndecHScale = m_ndecM6HScale
                strHRef = m_strM6HRef
                strHRefFelt = m_strM6HRefFelt
            Case "7"
                ndecScale = m_ndecM7NScale
                ndecHScale = m_ndecM7HScale
                strHRef = m_strM7HRef
                strHRefFelt = m_strM7HRefFelt
            Case "8"
                ndecScale = m_ndecM8NScale
                ndecHScale = m_ndecM8HScale
                strHRef = m_strM8HRef
                strHRefFelt = m_strM8HRefFelt
            Case "9"
                ndecScale = m_ndecM9NScale
                ndecHScale = m_ndecM9HScale
                strHRef = m_strM9HRef
                strHRefFelt = m_strM9HRefFelt
            ' Unknown band text falls back to every band 2 setting, whereas CreateSingleDot in
            ' that case swaps in the fixed image.
            Case Else
                ndecScale = m_ndecM2NScale
                ndecHScale = m_ndecM2HScale
                strHRef = m_strM2HRef
                strHRefFelt = m_strM2HRefFelt
        End Select
        '=============================================================================
        '=============================================================================
        'uses DotNumber to select 1
        '=============================================================================================================
        '=============================================================================================================
        sbGroupDot.Append("<Style id=""m" & DotNumber & "dot_ns"">")
        ' Ids are built from DotNumber, e.g. "4" gives m4dot_ns and m4dot_hs, which the StyleMap
        ' below refers to with a leading #.
        sbGroupDot.Append("<IconStyle>")
        sbGroupDot.Append("<scale>" & ndecScale.ToString & "</scale>")
        sbGroupDot.Append("<Icon>")
        sbGroupDot.Append("<href>" & strHRef & "</href>")
        sbGroupDot.Append("</Icon>")
        sbGroupDot.Append("</IconStyle>")
        sbGroupDot.Append("<LabelStyle>")
        sbGroupDot.Append("<scale>0</scale>")
        sbGroupDot.Append("<visibility>0</visibility>")
        sbGroupDot.Append("</LabelStyle>")
        sbGroupDot.Append("</Style>")
        sbGroupDot.Append("<Style id=""m" & DotNumber & "dot_hs"">")
        sbGroupDot.Append("<IconStyle>")
        sbGroupDot.Append("<scale>" & ndecHScale.ToString & "</scale>")
        sbGroupDot.Append("<Icon>")
        sbGroupDot.Append("<href>" & strHRef & "</href>")
        sbGroupDot.Append("</Icon>")
        sbGroupDot.Append("</IconStyle>")
        sbGroupDot.Append("<LabelStyle>")
        sbGroupDot.Append("<scale>1</scale>")
        sbGroupDot.Append("<visibility>1</visibility>")
        sbGroupDot.Append("</LabelStyle>")
        sbGroupDot.Append("<BalloonStyle>")
        ' The viewer fills in $[name] and $[description] from each placemark, so one balloon style
        ' serves every event.
        sbGroupDot.Append("<text><![CDATA[<b><font color=""#CC0000"" size=""+2"">$[name]</font></b><br/><br/>$[description]]]></text>")
        sbGroupDot.Append("</BalloonStyle>")
        sbGroupDot.Append("</Style>")
        sbGroupDot.Append("<StyleMap id=""m" & DotNumber & "dot"">")
        sbGroupDot.Append("<Pair>")
        sbGroupDot.Append("<key>normal</key>")
        sbGroupDot.Append("<styleUrl>#m" & DotNumber & "dot_ns</styleUrl>")
        sbGroupDot.Append("</Pair>")
        sbGroupDot.Append("<Pair>")
        sbGroupDot.Append("<key>highlight</key>")
        sbGroupDot.Append("<styleUrl>#m" & DotNumber & "dot_hs</styleUrl>")
        sbGroupDot.Append("</Pair>")
        sbGroupDot.Append("</StyleMap>")
        '=============================================================================================================
        '=============================================================================================================
        sbGroupDot.Append("<Style id=""m" & DotNumber & "dot_nsf"">")
        ' The felt variants reuse the same scales but use the felt icon link, under ids ending in
        ' f.
        sbGroupDot.Append("<IconStyle>")
        sbGroupDot.Append("<scale>" & ndecScale.ToString & "</scale>")
        sbGroupDot.Append("<Icon>")
        sbGroupDot.Append("<href>" & strHRefFelt & "</href>")
        sbGroupDot.Append("</Icon>")
        sbGroupDot.Append("</IconStyle>")
        sbGroupDot.Append("<LabelStyle>")
        sbGroupDot.Append("<scale>0</scale>")
        sbGroupDot.Append("<visibility>0</visibility>")
        sbGroupDot.Append("</LabelStyle>")
        sbGroupDot.Append("</Style>")
        sbGroupDot.Append("<Style id=""m" & DotNumber & "dot_hsf"">")
        sbGroupDot.Append("<IconStyle>")
        sbGroupDot.Append("<scale>" & ndecHScale.ToString & "</scale>")
        sbGroupDot.Append("<Icon>")
        sbGroupDot.Append("<href>" & strHRefFelt & "</href>")
        sbGroupDot.Append("</Icon>")
        sbGroupDot.Append("</IconStyle>")
        sbGroupDot.Append("<LabelStyle>")
        sbGroupDot.Append("<scale>1</scale>")
        sbGroupDot.Append("<visibility>1</visibility>")
        sbGroupDot.Append("</LabelStyle>")
        sbGroupDot.Append("<BalloonStyle>")
        sbGroupDot.Append("<text><![CDATA[<b><font color=""#CC0000"" size=""+2"">$[name]</font></b><br/><br/>$[description]]]></text>")
        sbGroupDot.Append("</BalloonStyle>")
        sbGroupDot.Append("</Style>")
        sbGroupDot.Append("<StyleMap id=""m" & DotNumber & "dotf"">")
        sbGroupDot.Append("<Pair>")
        sbGroupDot.Append("<key>normal</key>")
        sbGroupDot.Append("<styleUrl>#m" & DotNumber & "dot_nsf</styleUrl>")
        sbGroupDot.Append("</Pair>")
        sbGroupDot.Append("<Pair>")
        sbGroupDot.Append("<key>highlight</key>")
        sbGroupDot.Append("<styleUrl>#m" & DotNumber & "dot_hsf</styleUrl>")
        sbGroupDot.Append("</Pair>")
        sbGroupDot.Append("</StyleMap>")
        Return sbGroupDot.ToString
    End Function

    ''' <summary>
    ''' Adds the legend image as a screen overlay. For Earth, overlayXY takes the image point 0 px
    ''' across and 402 px up from its lower-left corner, and screenXY places that point 5 px from
    ''' the left at the top of the screen (y fraction 1). A size of 0,0 keeps the image's own size.
    ''' </summary>
    Private Function CreateScreenOverlayCode(ByVal ForMaps As Boolean) As String
        Dim sbOverlay As New StringBuilder("")
        sbOverlay.Append("<ScreenOverlay>")
        sbOverlay.Append("<name>QVSLegend</name>")
        sbOverlay.Append("<visibility>1</visibility>")
        sbOverlay.Append("<Icon>")
        sbOverlay.Append("<href>http://orbs.example/QVSOrbs/QVSLegend.jpg</href>")
        sbOverlay.Append("</Icon>")
        If ForMaps = False Then
            sbOverlay.Append("<overlayXY x=""0"" y=""402"" xunits=""pixels"" yunits=""pixels""/>")
            sbOverlay.Append("<screenXY x=""5"" y=""1"" xunits=""pixels"" yunits=""fraction""/>")
            sbOverlay.Append("<rotationXY x=""0"" y=""0"" xunits=""pixels"" yunits=""pixels""/>")
        End If
        sbOverlay.Append("<size x=""0"" y=""0"" xunits=""pixels"" yunits=""pixels""/>")
        sbOverlay.Append("</ScreenOverlay>")
        Return sbOverlay.ToString
    End Function
    ''' <summary>
    ''' Writes a plain KML holding one placemark for a place or station, with a shared style at a
    ''' fixed 0.8 scale, and opens it. The point and the LookAt both use the view coordinates, which
    ''' Fly passes unshifted on this route. Places overwrite a single file in the temp folder;
    ''' stations get Stn&lt;network&gt;-&lt;station&gt;.kml in Documents.
    ''' </summary>
    Private Sub CreateLaunchKML(ByVal ViewLatitude As String, ByVal ViewLongitude As String, ByVal TargetHeight As String)
        Dim strFileName As String = ""
        Dim xmlDoc As String = "<?xml version=""1.0"" encoding=""UTF-8""?>"

        xmlDoc += "<kml xmlns=""http://www.opengis.net/kml/2.2"">"
        xmlDoc += "<Document><open>1</open><Folder><open>1</open>"
        xmlDoc += "<Style id=""imarker""><IconStyle><scale>0.8</scale><Icon>"

        If IsStationLocation = False Then
            xmlDoc += "<href>http://maps.google.com/mapfiles/kml/shapes/cross-hairs.png</href>"
        Else
            xmlDoc += "<href>http://maps.google.com/mapfiles/kml/shapes/placemark_circle.png</href>"
        End If
        xmlDoc += "</Icon></IconStyle><BalloonStyle>"
        xmlDoc += "<text><![CDATA[<b><font color=""#CC0000"" size=""+2"">$[name]</font></b><br/><br/>$[description]]]></text>"
        xmlDoc += "</BalloonStyle></Style>"
        xmlDoc += "<Placemark>"
        If IsStationLocation = False Then
            xmlDoc += "<name>" & m_strLocationName & "</name>"
        Else
            ' Station names read network.station followed by the site detail.
            xmlDoc += "<name>Stn " & StationInfo.NetworkCode & "." & StationInfo.StationCode & " " & StationInfo.SiteDetail & "</name>"
        End If
        xmlDoc += "<LookAt><longitude>" & ViewLongitude & "</longitude><latitude>" & ViewLatitude & "</latitude><altitude>" & TargetHeight & "</altitude>"
        xmlDoc += "<range>0</range><tilt>0</tilt><heading>0</heading><altitudeMode>relativeToGround</altitudeMode> "
        xmlDoc += "</LookAt><styleUrl>#imarker</styleUrl><Point>"
        xmlDoc += "<coordinates>" & ViewLongitude & "," & ViewLatitude & ",0</coordinates>"
        xmlDoc += "</Point></Placemark></Folder></Document></kml>"
        'write this to disk
        If IsStationLocation = False Then
            strFileName = My.Computer.FileSystem.SpecialDirectories.Temp & "\flyplace.kml"
        Else
            strFileName = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Stn" & StationInfo.NetworkCode & "-" & StationInfo.StationCode & ".kml"
        End If
        ' Any earlier file is removed before writing; there is no Try here, so an I/O error
        ' reaches Fly's handler and ends in a Beep.
        If My.Computer.FileSystem.FileExists(strFileName) = True Then
            My.Computer.FileSystem.DeleteFile(strFileName)
        End If
        Dim swframe As StreamWriter = New StreamWriter(strFileName)
        swframe.WriteLine(xmlDoc)
        swframe.Close()

        'run the kml
        LaunchUrlOrDocument(strFileName)
    End Sub
#End Region

#Region "SETTINGS"
    ''' <summary>
    ''' Copies the 18 scales and the 9 not-felt icon links from Config into the fields read by the
    ''' style builders. Each scale passes through ToString and an implicit conversion from string to
    ''' Decimal, so a blank or non-numeric setting throws InvalidCastException, which MakeKMZ does
    ''' not catch.
    ''' </summary>
    Private Sub InitialiseStuff()
        m_ndecM1NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM1ScaleNormal).ToString
        m_ndecM1HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM1ScaleHighlt).ToString
        m_ndecM2NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM2ScaleNormal).ToString
        m_ndecM2HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM2ScaleHighlt).ToString
        m_ndecM3NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM3ScaleNormal).ToString
        m_ndecM3HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM3ScaleHighlt).ToString
        m_ndecM4NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM4ScaleNormal).ToString
        m_ndecM4HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM4ScaleHighlt).ToString
        m_ndecM5NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM5ScaleNormal).ToString
        m_ndecM5HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM5ScaleHighlt).ToString
        m_ndecM6NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM6ScaleNormal).ToString
        m_ndecM6HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM6ScaleHighlt).ToString
        m_ndecM7NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM7ScaleNormal).ToString
        m_ndecM7HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM7ScaleHighlt).ToString
        m_ndecM8NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM8ScaleNormal).ToString
        m_ndecM8HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM8ScaleHighlt).ToString
        m_ndecM9NScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM9ScaleNormal).ToString
        m_ndecM9HScale = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM9ScaleHighlt).ToString
        m_strM1HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM1NotFelt).ToString
        m_strM2HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM2NotFelt).ToString
        m_strM3HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM3NotFelt).ToString
        m_strM4HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM4NotFelt).ToString
        m_strM5HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM5NotFelt).ToString
        m_strM6HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM6NotFelt).ToString
        m_strM7HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM7NotFelt).ToString
        m_strM8HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM8NotFelt).ToString
        m_strM9HRef = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.geM9NotFelt).ToString
    End Sub
#End Region
End Class
