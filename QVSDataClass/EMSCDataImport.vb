' Reads an EMSC GeoJSON event file named by the job's StoreFileName and adds one quake per row to
' the job's Quakes collection. CJSONReader.GetEMSCRows supplies the rows as pipe-separated
' key=value pairs. Each row is parsed into locals that are reset per row, then sent through
' FEGL().ApplyStyleReturnAll for a styled place name and seismic region codes, and finally written
' into the new entry's Original data. Magnitudes of any type other than Mw are converted with
' cCommon(), and the rows in turn set the job's latest and earliest file dates. Any exception
' empties the job's Quakes collection and marks the parse as failed.
Imports System.IO
Imports System.Text
Imports QuavoVo
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets
Imports MireZa


''' <summary>
''' Imports EMSC GeoJSON event rows into an EQJob. ProcessMessage is filled only when
''' OperationMode is the program's mode.
''' </summary>
Public Class EMSCDataImport


#Region "Class Level Variables and Properties"
    ''' <summary>
    ''' Stays empty until an import runs in modeQVSProg. In other modes it keeps whatever an earlier
    ''' call on this instance left.
    ''' </summary>
    Private m_strProcessMessage As String = ""

    ''' <summary>
    ''' Public access to messaging in the main form.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    ''' <summary>
    ''' Sets the OperationMode value that the import's Finally block tests before it fills
    ''' ProcessMessage, so call it before ImportEMSCJSONDataFile.
    ''' </summary>
    Public Sub SetOperationMode(ByVal Mode As EnumSets.QVSOperationalMode)
        OperationMode = Mode
    End Sub

#End Region

    ''' <summary>
    ''' Used with EMSC GeoJSON files.
    ''' </summary>
    ''' <param name="NQuakes"></param>
    ''' <remarks>Similar to a CSV file, items cannot be missing. 
    ''' The layout is always:
    ''' Depth, Lat, Lon, Mag, MagType, Auth, Flynn_Region, Lastupdate, source_id, Time, unid</remarks>
    Public Sub ImportEMSCJSONDataFile(ByRef NQuakes As EQJob)
        Dim DelimQt As Char() = Nothing
        Dim DelimPt As Char() = Nothing
        Dim IsNewData As Boolean = False
        Dim FirstDateDone As Boolean = False
        Dim fTruth As Boolean
        Dim rTruth As Boolean
        Dim bSuccess As Boolean = True
        Dim bParamValues As Boolean = False

        Dim EMSCJSONReader As CJSONReader
        Dim FileTextLines() As String
        Dim SplitData() As String
        Dim intStations As Integer = 0
        Dim intNumberAPILimit As Integer = 0
        Dim intMo As Integer = 0
        Dim intSReg As Integer
        Dim intSArea As Integer
        Dim intSSArea As Integer
        Dim decDepth As Decimal = 0.0
        Dim decMagnitude As Decimal = 0.0
        Dim decLat As Decimal = 0.0
        Dim decLong As Decimal = 0.0
        Dim decRawPhenomEnergy As Decimal = 0.0
        Dim strTextData As StringBuilder = Nothing
        Dim strQHD As String = ""
        Dim strMyQHD As String = ""
        Dim strDateTime As String = ""
        Dim strEventDateTime As String = ""
        Dim strLocation As String = ""
        Dim strMagType As String = ""
        Dim strID As String = ""
        Dim strZKey As String = ""
        Dim strTemp As String = ""
        Dim strNetSource As String = ""
        Dim strLastUpdate As String = ""

        Dim qDelim As Char() = {ControlChars.Quote}
        Dim qBreak As String()
        Dim pDelim As Char() = {"|"c}
        Dim pBreak As String()

        Dim cBreak As String()
        Dim dotDelim As Char() = {"."c}
        Dim dBreak As String()

        EMSCJSONReader = New CJSONReader
        Dim awriter As System.IO.StreamWriter


        Dim colDetails As List(Of String) = New List(Of String)
        Dim ePlaceStyle As MireZa.FEGLPlaceStyles = 0
        Dim strLocator As String = ""
        Dim listItems As List(Of Object) = New List(Of Object)
        Dim bIsWorld As Boolean = False
        Dim bSpecialArea As Boolean = False

        Dim iRegion As Integer = 0
        Dim iArea As Integer = 0
        Dim iSubArea As Integer = 0
        Dim bLarge As Boolean = False

        ' Place style, world-wide mode and large-quake mode are read once per file and apply to
        ' every row.
        ePlaceStyle = CType(qvsConfig().GetParameterForID(PValues.genLocStyleEMSC, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)
        bIsWorld = CType(qvsConfig().GetParameterForID(PValues.WorldWideEventMode, bIsWorld), Boolean)
        bLarge = CType(qvsConfig.GetParameterForID(PValues.LargeQuakeMode, False), Boolean)

        ' With a blank name or a missing file nothing is parsed and bSuccess stays True, so the
        ' job ends flagged as parsed with no quakes.
        If NQuakes.StoreFileName.Trim() > "" Then
            'An actual file should have been copied into the StoreFileName property
            If My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then
                Try
                    WriteDiagnostic("EMSC GeoJSON Data import has started.", "5B051A5E921C9F878A5E")

                    EMSCJSONReader.FileToParse = NQuakes.StoreFileName
                    colDetails = EMSCJSONReader.GetEMSCRows()

                    For Each strRowDetail As String In colDetails

                        intMo = intMo + 1
                        'reset variables for each record
                        strQHD = ""
                        strNetSource = ""
                        decLat = 0.0
                        decLong = 0.0
                        decDepth = 0.0
                        IsNewData = False
                        bParamValues = False
                        decMagnitude = 0.0
                        decRawPhenomEnergy = 0.0
                        ' These defaults hold when a row lacks the key: magnitude type M, and a
                        ' station count of 5 that no row key changes.
                        strMagType = "M"
                        intStations = 5
                        strLocation = ""
                        strZKey = ""
                        intSReg = 0
                        intSArea = 0
                        intSSArea = 0
                        strEventDateTime = ""
                        strLastUpdate = ""

                        ' Each row is expected as key=value pairs joined by pipes. Only the text
                        ' between the first and second equals sign is taken as the value. A known
                        ' key with no equals sign throws, which sends the whole file to the Catch.
                        SplitData = strRowDetail.Split(pDelim)

                        For Each strRow As String In SplitData
                            cBreak = strRow.Split("="c)
                            Select Case cBreak(0).ToLower()
                                Case "depth"
                                    ' Val reads the leading number with a period as decimal point
                                    ' and yields 0 for text it cannot read, so a malformed
                                    ' coordinate, depth or magnitude becomes 0 rather than
                                    ' failing.
                                    decDepth = Val(cBreak(1))
                                Case "lat"
                                    decLat = Val(cBreak(1))
                                Case "lon"
                                    decLong = Val(cBreak(1))
                                Case "mag"
                                    decMagnitude = Val(cBreak(1))
                                    ' This uses the magnitude-energy relation log10 E = 4.8 + 1.5
                                    ' M with E in joules, divided by 1000 for kilojoules. For M
                                    ' 4.0 the exponent is 10.8, giving about 6.3e10 J or 6.3e7 kJ.
                                    decRawPhenomEnergy = ((10 ^ (4.8 + (decMagnitude * 1.5))) / 1000) 'Energy at epicenter
                                Case "magtype"
                                    ' A blank type keeps the default M. The types mb, ml and mw
                                    ' are normalised to mb, ML and Mw, and any other type is
                                    ' upper-cased.
                                    If cBreak(1).Trim() > "" Then
                                        Select Case cBreak(1).ToLower()
                                            Case "mb"
                                                strMagType = "mb"
                                            Case "ml"
                                                strMagType = "ML"
                                            Case "mw"
                                                strMagType = "Mw"
                                            Case Else
                                                strMagType = cBreak(1).Trim().ToUpper
                                        End Select
                                    End If
                                Case "auth"
                                    strNetSource = cBreak(1).Trim()
                                Case "flynn_region"
                                    strLocation = cBreak(1).Trim()
                                Case "lastupdate"
                                    strLastUpdate = cBreak(1)
                                Case "source_id"
                                    strQHD = cBreak(1)
                                Case "time"
                                    ' Fractional seconds are padded to three digits. A time ending
                                    ' 56.7Z splits into the part before the point and 7Z, loses
                                    ' the Z, and is rebuilt as 56.700Z. Longer fractions are kept
                                    ' whole, and a time without a point is used as given.
                                    If cBreak(1).Contains(".") Then
                                        dBreak = cBreak(1).Split(dotDelim)
                                        If strTextData Is Nothing Then
                                            strTextData = New StringBuilder("")
                                        Else
                                            strTextData.Clear()
                                        End If
                                        strTextData.Append(dBreak(1))
                                        strTextData.Replace("Z", "")
                                        strEventDateTime = dBreak(0) & "." & strTextData.ToString().Trim().PadRight(3, "0"c) & "Z"
                                    Else
                                        strEventDateTime = cBreak(1).Trim()
                                    End If
                                Case "unid"
                                    strZKey = cBreak(1)
                            End Select

                        Next 'Next file record element

                        ' This method needs information from the FEGL to do its job, so use the FEGL here.
                        listItems.Clear()
                        ' The returned list holds the styled place name at index 0 and the region,
                        ' area and sub-area codes at indexes 1 to 3. The feed's flynn_region name
                        ' is passed in and replaced by the styled one.
                        listItems = FEGL().ApplyStyleReturnAll(decLat, decLong, strLocation, ePlaceStyle, bIsWorld, "EMSC")
                        strLocation = CType(listItems(0), String)
                        iRegion = CType(listItems(1), Integer)
                        iArea = CType(listItems(2), Integer)
                        iSubArea = CType(listItems(3), Integer)

                        ' Add takes the source_id and the auth source. The entry is then fetched
                        ' under the upper-cased source followed by the upper-cased id.
                        NQuakes.Quakes.Add(strQHD, strNetSource)
                        strMyQHD = strNetSource & strQHD
                        strID = strNetSource.ToUpper() & strQHD.ToUpper()
                        NQuakes.Quakes.Item(strID).IsNew = True

                        Dim Params As OriginalData = NQuakes.Quakes.Item(strID).Original

                        Params.Version = Hex(1)
                        Params.FeltFlag = False
                        Params.Status = "U"

                        ' DateTimeIn takes the rebuilt ISO time, and EventDateAsString is read
                        ' back from it for the file-date bookkeeping below.
                        Params.DateTimeIn = strEventDateTime

                        strDateTime = Params.EventDateAsString

                        ' The first row's date goes through CheckDateOfFirstEvent into
                        ' LatestFileDate. Every row, the first included, overwrites
                        ' EarliestFileDate, so after the loop it holds the last row's date; the
                        ' names match when rows are listed newest first.
                        If Not FirstDateDone Then
                            NQuakes.LatestFileDate = CheckDateOfFirstEvent(strQHD, strNetSource, strDateTime)
                            NQuakes.EarliestFileDate = strDateTime
                            FirstDateDone = True
                            WriteDiagnostic("Latest date: " & strDateTime, "5B051A5E921C9F878A5E")
                        Else
                            NQuakes.EarliestFileDate = strDateTime
                        End If


                        Params.Latitude = decLat
                        Params.Longitude = decLong
                        Params.Magnitude = decMagnitude
                        Params.MagType = strMagType
                        Params.EnergyKJ = decRawPhenomEnergy

                        ' Mw values are copied straight across. Other types are converted to Mw
                        ' and the energy is recomputed from the result. Outside large-quake mode,
                        ' when cCommon reports the magnitude out of range, the Mw figures are
                        ' zeroed while the original Magnitude and EnergyKJ are kept.
                        If Params.MagType = "Mw" Then
                            Params.MagMw = Params.Magnitude
                            Params.EnergyMwKJ = Params.EnergyKJ
                        Else
                            Params.MagMw = cCommon().ConvertMagnitude(Params.Magnitude, Params.MagType)
                            Params.EnergyMwKJ = cCommon().MagnitudeToEnergyKJ(Params.MagMw)

                            If bLarge = False Then
                                If cCommon().MagOutOfRange Then
                                    Params.MagMw = 0.0D
                                    Params.EnergyMwKJ = 0.0D
                                End If
                            End If
                        End If

                        Params.NumberOfStations = intStations
                        Params.Depth = decDepth
                        Params.Location = strLocation
                        Params.UniqueID = strZKey

                        Params.SeismicRegion = iRegion
                        Params.SeismicArea = iArea
                        Params.SeismicSubArea = iSubArea

                        ' The row is marked revised when lastupdate and time differ as OLE
                        ' Automation dates. Both fields must be present and parseable, since CDate
                        ' throws on anything else and that discards the whole file.
                        If CDate(strLastUpdate).ToOADate() <> CDate(strEventDateTime).ToOADate() Then
                            Params.Revised = True
                        End If

                        Params = Nothing

                    Next

                Catch ex As Exception
                    'Error processing whole file.
                    bSuccess = False
                    WriteDiagnostic("[2]Error importing GeoJSON data file.", "5B051A5E921C9F878A5E")
                    WriteDiagnostic(ex.Message, "5B051A5E921C9F878A5E")
                    WriteDiagnostic(ex.StackTrace, "5B051A5E921C9F878A5E")
                    IncrementErrorCount()
                    bSuccess = False
                    ' Rows added before the failure are removed too, so a file imports wholly or
                    ' not at all.
                    NQuakes.Quakes().Clear()
                Finally
                    ' This runs after success and failure alike, so after an error the message
                    ' reports zero events.
                    If OperationMode = EnumSets.QVSOperationalMode.modeQVSProg Then
                        m_strProcessMessage = "EMSC Events processed: " & NQuakes.Quakes().Count()
                    End If

                End Try
            End If
        End If

        WriteDiagnostic("Earliest date: " & NQuakes.EarliestFileDate, "5B051A5E921C9F878A5E")
        WriteDiagnostic("EMSC GeoJSON Data import has ended. " & NQuakes.Quakes().Count() & " records processed.", "5B051A5E921C9F878A5E")

        ' This is set outside the Try, so a skipped file still reports success.
        NQuakes.FileParseSuccess = bSuccess

    End Sub

End Class
