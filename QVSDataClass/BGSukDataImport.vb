' Streams a downloaded XML earthquake feed and turns each item element into an event on the EQJob
' passed in. While reading, the item, description and link start tags set state that routes the
' next text node into DescriptionStr or LinkStr. The closing item tag then builds the event from
' those two strings. The description is a ";"-separated list whose parts are read by position for
' date and time, place, coordinates, depth and magnitude. Place text goes through
' FEGL.ApplyStyleReturnAll and falls back to the FE-only style if that fails; any other exception
' clears every event and marks the parse as failed.
Imports System.IO
Imports System.Xml
Imports System.Text


Imports DASMsgDialog
Imports QVSEventsHandlerClass
Imports QVSConfiguration
Imports MireZa

''' <summary>
''' Each instance keeps its own ProcessMessage, while the operation mode it checks is shared through
''' MDIGeneral.
''' </summary>
Public Class BGSUKDataImport

    ''' <summary>
    ''' Holds the summary of the last program-mode import; imports in other modes leave it
    ''' unchanged.
    ''' </summary>
    Private m_strProcessMessage As String = ""

    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    ''' <summary>
    ''' Writes the shared MDIGeneral.OperationMode. The import stores ProcessMessage only when
    ''' OperationMode is program mode, so set it before calling ImportBGSXMLFile.
    ''' </summary>
    Public Sub SetOperationMode(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)
        MDIGeneral.OperationMode = Mode
    End Sub


    ''' <summary>
    ''' Parses NQuakes.StoreFileName, adds one event per item to NQuakes.Quakes, then sets
    ''' FileParseSuccess. A blank name or a missing file skips parsing and leaves FileParseSuccess
    ''' True.
    ''' </summary>
    Public Sub ImportBGSXMLFile(ByRef NQuakes As EQJob)

        ' Site name handed to FEGL along with the place text.
        Dim strSiteName As String = "BGSUK"
        Dim objDataTable As New DataTable
        Dim objDataView As DataView = Nothing
        Dim xmlData As XmlTextReader = Nothing
        Dim strData As New StringBuilder("")
        Dim intX As Integer = 0
        Dim PubDateStr As String = ""
        Dim strQuakeID As String = ""
        Dim DataString As String = ""
        Dim strFEGLWork As String = ""
        Dim strXMLText As String = ""
        Dim strWork As String = ""
        Dim strXMLType As String = ""
        Dim ReferenceStr As String = ""
        Dim strFileSave As String = ""
        Dim blnQuakeData As Boolean = False
        Dim blnFirstRecChk As Boolean = False
        Dim blnItemStarted As Boolean = False
        Dim blnOpStatus As Boolean = True
        Dim blnLoadData As Boolean = False
        Dim strXMLName As String = ""
        Dim DescriptionStr As String = ""
        Dim LinkStr As String = ""
        Dim BGSStyle As MireZa.FEGLPlaceStyles = MireZa.FEGLPlaceStyles.psAsIs
        Dim objLocationList As New List(Of Object)
        ' Stays False: the new place-character style is never requested for this feed.
        Dim BGSNewChar As Boolean = False
        Dim blnCoverMagRange As Boolean = False

        Dim strLabelValue() As String
        Dim strCoords() As String
        Dim strDescParts() As String

        ' Unlike the Australian import, the place style comes from the general location-style
        ' setting. EncodeNothingEvents decides whether out-of-range Mw values are kept.
        BGSStyle = CInt(qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.genLocationStyle, MireZa.FEGLPlaceStyles.psAsIs))
        blnCoverMagRange = CBool(qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.EncodeNothingEvents, False))


        WriteDiagnostic("BGS XML ImportDataFile has started.", "453F49B13A70AC21138B")

        If NQuakes.StoreFileName.Trim > "" Then
            If My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) = True Then
                'Open the file in Download folder
                Try

                    xmlData = New XmlTextReader(NQuakes.StoreFileName)
                    ' Turn off all white space.
                    xmlData.WhitespaceHandling = WhitespaceHandling.None
                    ' With no resolver, external references in the XML such as DTDs are not
                    ' fetched while reading.
                    xmlData.XmlResolver = Nothing

                    ' Single forward pass: start tags set state, text nodes are stored according
                    ' to that state, and the item end tag consumes it.
                    Do While xmlData.Read() = True
                        Select Case xmlData.NodeType
                            Case XmlNodeType.Element
                                Select Case xmlData.Name.ToLower

                                    Case "description"
                                        ' description and link are tracked only inside an item, so
                                        ' elements with those names outside an item are ignored.
                                        If blnItemStarted Then
                                            strXMLName = "descr"
                                        End If

                                    Case "item"
                                        blnItemStarted = True

                                    Case "link"
                                        If blnItemStarted Then
                                            strXMLName = "quake_id"
                                        End If
                                End Select

                            Case XmlNodeType.Text
                                If blnItemStarted Then
                                    Select Case strXMLName
                                        Case "descr"
                                            ' A later text node routed to the same name replaces
                                            ' this value rather than adding to it.
                                            DescriptionStr = xmlData.Value

                                        Case "quake_id"
                                            LinkStr = xmlData.Value

                                    End Select
                                End If

                            Case XmlNodeType.EndElement
                                ' Every end tag clears strXMLName, so text that follows a closing
                                ' tag is not routed into the description or link.
                                strXMLName = ""
                                Select Case xmlData.Name.ToLower
                                    Case "item"
                                        blnItemStarted = False
                                        'End of Item group reached

                                        'HERE we isolate the reference.

                                        strWork = FileOrExtensionFromPath(LinkStr, False)

                                        ' The event reference comes from the link through
                                        ' FileOrExtensionFromPath, and the event is added under
                                        ' network "gb". The next line rebuilds the lookup key as
                                        ' "GB" plus the upper-cased reference instead of using a
                                        ' key returned by Add, so it must match the key Add
                                        ' creates.
                                        NQuakes.Quakes.Add(strWork, "gb")
                                        strQuakeID = "GB" & strWork.ToUpper
                                        NQuakes.Quakes.Item(strQuakeID).IsNew = True

                                        With NQuakes.Quakes.Item(strQuakeID).Original

                                            ' Version, felt flag and status are fixed values;
                                            ' nothing in the description changes them.
                                            .Version = Hex(1)

                                            'Initial Felt Flag setting
                                            .FeltFlag = False

                                            .Status = "U" 'Unknown

                                            'Set date
                                            strData.Length = 0

                                            ' Date and time come from the first ";" part, split at
                                            ' single spaces and read by position: token 3 is the
                                            ' day, 4 the month name, 5 the year and 6 the time.
                                            ' E.g. "a b c 14 Mar 22 10:15:30" gives
                                            ' "2022-03-14T10:15:30.000Z". A two-digit year gets
                                            ' "20" in front, and the day is used as written. Extra
                                            ' spaces shift the tokens, and fewer than seven tokens
                                            ' throws into the outer Catch.
                                            strDescParts = DescriptionStr.Trim.Split(CChar(";"))
                                            strWork = strDescParts(0).Trim
                                            strDescParts = strWork.Split(CChar(" "))

                                            If strDescParts(5).Length = 2 Then
                                                strData.Append("20" & strDescParts(5))
                                            Else
                                                strData.Append(strDescParts(5))
                                            End If

                                            'The month will determine the string to use
                                            Select Case strDescParts(4).ToLower
                                                ' Month names match in lower case, in full or as
                                                ' three letters; May has only one form.
                                                Case Is = "january"
                                                    strWork = "-01-"
                                                Case Is = "jan"
                                                    strWork = "-01-"

                                                Case Is = "february"
                                                    strWork = "-02-"
                                                Case Is = "feb"
                                                    strWork = "-02-"

                                                Case Is = "march"
                                                    strWork = "-03-"
                                                Case Is = "mar"
                                                    strWork = "-03-"

                                                Case Is = "april"
                                                    strWork = "-04-"
                                                Case Is = "apr"
                                                    strWork = "-04-"

                                                Case Is = "may"
                                                    strWork = "-05-"

                                                Case Is = "june"
                                                    strWork = "-06-"
                                                Case Is = "jun"
                                                    strWork = "-06-"

                                                Case Is = "july"
                                                    strWork = "-07-"
                                                Case Is = "jul"
                                                    strWork = "-07-"

                                                Case Is = "august"
                                                    strWork = "-08-"
                                                Case Is = "aug"
                                                    strWork = "-08-"

                                                Case Is = "september"
                                                    strWork = "-09-"
                                                Case Is = "sep"
                                                    strWork = "-09-"

                                                Case Is = "october"
                                                    strWork = "-10-"
                                                Case Is = "oct"
                                                    strWork = "-10-"

                                                Case Is = "november"
                                                    strWork = "-11-"
                                                Case Is = "nov"
                                                    strWork = "-11-"

                                                Case Is = "december"
                                                    strWork = "-12-"
                                                Case Is = "dec"
                                                    strWork = "-12-"

                                            End Select

                                            strData.Append(strWork)
                                            strData.Append(strDescParts(3) & "T" & strDescParts(6) & ".000Z")

                                            .DateTimeIn = strData.ToString
                                            ' PubDateStr is read back from the event through
                                            ' EventDateAsString rather than taken from strData,
                                            ' and it drives the date bookkeeping below.
                                            PubDateStr = .EventDateAsString

                                            ' For the first item, LatestFileDate comes from
                                            ' CheckDateOfFirstEvent and is raised to this item's
                                            ' date if it compares lower as a string.
                                            ' EarliestFileDate then moves with every item, so
                                            ' after the loop it holds the last item's date while
                                            ' LatestFileDate keeps the first item's result.
                                            If blnFirstRecChk = False Then
                                                'Check if the latest data on the database contains this event
                                                NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes.Item(strQuakeID).EventID, "GB", PubDateStr)
                                                If NQuakes.LatestFileDate < PubDateStr Then
                                                    NQuakes.LatestFileDate = PubDateStr
                                                End If
                                                NQuakes.EarliestFileDate = PubDateStr
                                                blnFirstRecChk = True
                                                WriteDiagnostic("Latest date: " & NQuakes.LatestFileDate, "453F49B13A70AC21138B")
                                            Else
                                                NQuakes.EarliestFileDate = PubDateStr
                                            End If

                                            'Set location, get the lat and long here as well.

                                            strDescParts = DescriptionStr.Trim.Split(CChar(";"))

                                            'HERE WE CALCULATE THE LAT LON COORDINATES
                                            strLabelValue = strDescParts(2).Split(CChar(":"))
                                            ' Part 2 is a label and a value split at ":", and the
                                            ' value is "lat,lon", e.g. "x: 52.5,-1.25" gives 52.5
                                            ' and -1.25. Val gives 0 for a non-numeric coordinate.
                                            strCoords = strLabelValue(1).Split(CChar(","))

                                            .Latitude = CDec(Val(strCoords(0)))
                                            .Longitude = CDec(Val(strCoords(1)))

                                            'HERE WE COMPUTE THE DEPTH OF THE EVENT
                                            strData.Length = 0
                                            ' Part 3 gives the depth; "km" is removed before Val,
                                            ' e.g. "x: 7 km" gives 7.
                                            strLabelValue = strDescParts(3).Split(CChar(":"))
                                            strData.Append(strLabelValue(1).Trim)

                                            strData.Replace("km", "")
                                            .Depth = CDec(Val(strData.ToString.Trim))

                                            'HERE WE COMPUTE THE MAGNITUDE OF THE EVENT
                                            strData.Length = 0
                                            strLabelValue = strDescParts(4).Split(CChar(":"))
                                            strData.Append(strLabelValue(1).Trim)

                                            ' Part 4 is a number optionally followed by its type,
                                            ' and a lone number is typed "M". E.g. "x: 2.3 ML"
                                            ' gives 2.3 and "ML", while "x: 2.3" gives 2.3 and
                                            ' "M".
                                            strLabelValue = strData.ToString.Trim.Split(CChar(" "))

                                            If strLabelValue.Length = 1 Then
                                                .Magnitude = CDec(Val(strLabelValue(0)))
                                                .MagType = "M"
                                            Else
                                                .Magnitude = CDec(Val(strLabelValue(0)))
                                                .MagType = strLabelValue(1)
                                            End If


                                            'Set EnergyKJ value
                                            .EnergyKJ = cCommon.MagnitudeToEnergyKJ(.Magnitude)

                                            'At this point, calculate the MW value if only 'M' is given

                                            If .MagType = "Mw" Then
                                                ' Only type "Mw" is copied straight across together
                                                ' with its energy; every other type goes through
                                                ' ConvertMagnitude.
                                                .MagMw = .Magnitude
                                                .EnergyMwKJ = .EnergyKJ
                                            Else
                                                ' Here the Mw energy is computed first, then zeroed
                                                ' along with MagMw when EncodeNothingEvents is off
                                                ' and MagOutOfRange is set after the conversion.
                                                .MagMw = cCommon.ConvertMagnitude(.Magnitude, .MagType)
                                                .EnergyMwKJ = cCommon.MagnitudeToEnergyKJ(.MagMw)

                                                'If the local default switch is set, set the Mw to Zero
                                                If blnCoverMagRange = False Then
                                                    If cCommon.MagOutOfRange = True Then
                                                        .MagMw = 0
                                                        .EnergyMwKJ = 0
                                                    End If
                                                End If

                                            End If

                                            Try
                                                'HERE WE APPLY THE LOCATION FORMAT TO THE FILE

                                                'We have 2 cases: a) Earthquake is near a big city b) Earthquake is in the middle of nowhere.
                                                strData.Length = 0
                                                ' Part 1 is the place text: "Location: " is removed
                                                ' and each comma becomes a period and two spaces.
                                                ' E.g. "Location: TOWN,COUNTY" gives "TOWN.
                                                ' COUNTY", which FEGL then styles.
                                                strData.Append(strDescParts(1).Trim)
                                                strData.Replace("Location: ", "")
                                                strData.Replace(",", ".  ")
                                                strFEGLWork = strData.ToString

                                                objLocationList.Clear()
                                                objLocationList = FEGL.ApplyStyleReturnAll(.Latitude, .Longitude, strFEGLWork, BGSStyle, BGSNewChar, strSiteName)
                                                .Location = CStr(objLocationList(0))
                                                .SeismicRegion = CInt(objLocationList(1))
                                                .SeismicArea = CInt(objLocationList(2))
                                                .SeismicSubArea = CInt(objLocationList(3))


                                            Catch ex As Exception
                                                ' If reading part 1 or styling fails, the location
                                                ' is rebuilt from the coordinates alone, with an
                                                ' empty description and the FE-only style. An
                                                ' exception here goes to the outer Catch.
                                                objLocationList = FEGL.ApplyStyleReturnAll(.Latitude, .Longitude, "", MireZa.FEGLPlaceStyles.psFEOnly, BGSNewChar, strSiteName)
                                                .Location = CStr(objLocationList(0))
                                                .SeismicRegion = CInt(objLocationList(1))
                                                .SeismicArea = CInt(objLocationList(2))
                                                .SeismicSubArea = CInt(objLocationList(3))
                                            End Try

                                        End With
                                        ' Both strings are cleared so the next item never reuses
                                        ' this item's text; an item without a description then
                                        ' throws at the date parse and ends in the outer Catch.
                                        DescriptionStr = ""
                                        LinkStr = ""
                                End Select
                        End Select

                    Loop
                    ' The reader is closed here only after the whole document is read; on failure
                    ' the Catch closes it instead.
                    xmlData.Close()

                    If OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                        ' The count covers all of NQuakes.Quakes, not only items read by this
                        ' call.
                        m_strProcessMessage = "BGS-UK Events processed: " & NQuakes.Quakes.Count
                    End If

                Catch ex As Exception
                    WriteDiagnostic("[2]Error in Import BGS UK XML data.", "453F49B13A70AC21138B")
                    WriteDiagnostic(ex.Message, "453F49B13A70AC21138B")
                    WriteDiagnostic(ex.StackTrace, "453F49B13A70AC21138B")
                    If xmlData IsNot Nothing Then
                        xmlData.Close()
                    End If
                    ' Unlike the Australian import, a failure here is counted as an error, and
                    ' every event already parsed is discarded.
                    blnOpStatus = False
                    IncrementErrorCount()
                    NQuakes.Quakes.Clear()
                End Try
            End If
        End If
        ' Runs whether parsing succeeded, failed or was skipped; FileParseSuccess is False only
        ' when the outer Catch ran.
        WriteDiagnostic("Earliest date: " & NQuakes.EarliestFileDate, "453F49B13A70AC21138B")
        WriteDiagnostic("BGS XML ImportDataFile has ended. " & NQuakes.Quakes.Count & " records processed.", "453F49B13A70AC21138B")
        NQuakes.FileParseSuccess = blnOpStatus

    End Sub

End Class
