' Reads a downloaded Australian earthquake page, finds the one line that carries the results JSON,
' and turns each record in it into an event on the EQJob passed in. CJSONReader.GetAUSTRows splits
' that line into pieces, and each piece starting with "id=" is a "|"-separated list of key=value
' fields that fill the event's Original data. Date and time fields are rebuilt into a
' "YYYY-MM-DDTHH:MM:SS.CCCZ" string, and the place text is styled through
' FEGL.ApplyStyleReturnAll. The job's earliest and latest file dates are updated per record. Any
' exception discards every event and marks the parse as failed.
Imports System.IO
Imports System.Text

Imports DASMsgDialog
Imports QuavoVo
Imports MireZa

''' <summary>
''' Each instance keeps its own ProcessMessage, but the operation mode it checks is shared through
''' MDIGeneral.
''' </summary>
Public Class AUSTDataImport

    ''' <summary>
    ''' Filled only when the import runs in program mode (modeQVSProg); otherwise it keeps its previous value.
    ''' </summary>
    Private m_strProcessMessage As String = ""

    ''' <summary>
    ''' Returns the summary stored by the last program-mode import; it is the initial empty string
    ''' until one completes.
    ''' </summary>
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    ''' <summary>
    ''' Writes MDIGeneral.OperationMode, which is reached through the module or type name rather
    ''' than this instance. The import compares OperationMode with program mode to decide whether to
    ''' store ProcessMessage, so set it before calling ImportAustralianHTMLFile.
    ''' </summary>
    Public Sub SetOperationMode(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)
        MDIGeneral.OperationMode = Mode
    End Sub

    ''' <summary>
    ''' Parses the file named by NQuakes.StoreFileName, adds its events to NQuakes.Quakes, then sets
    ''' NQuakes.FileParseSuccess. A blank name or a missing file skips parsing entirely and still
    ''' leaves FileParseSuccess True, because blnOpStatus turns False only in the Catch.
    ''' </summary>
    Public Sub ImportAustralianHTMLFile(ByRef NQuakes As EQJob)

        Dim ControlList As New List(Of QVSConfiguration.CfgLists.TI)
        Dim strTimeParts() As String
        Dim strFields() As String
        Dim strParts() As String
        Dim blnNew As Boolean = False
        Dim blnFelt As Boolean = False
        Dim blnFirstRecChk As Boolean = False
        Dim blnNewPlaceCharStyle As Boolean = False
        Dim blnCoverMagRange As Boolean = False
        Dim blnEventUpdated As Boolean = False
        Dim blnOpStatus As Boolean = True
        Dim JSONReader As New CJSONReader
        Dim intPositionStart As Integer = 0
        Dim intPositionEnd As Integer = 0
        Dim NewJSONList As New List(Of String)
        Dim objLocationList As New List(Of Object)
        Dim objRead As StreamReader = Nothing
        Dim strData As StringBuilder = New StringBuilder("")
        Dim strUTCDate As String = ""
        Dim strQVSEventID As String = ""
        Dim strDate As String = ""
        Dim strEventID As String = ""
        Dim strRead As String = ""
        Dim strDescription As String = ""
        Dim strProcessMsg As String = ""
        Dim strLoad As String = ""
        Dim strEvent As String = ""
        Dim strSource As String = ""
        Dim strTime As String = ""
        Dim strWork As String = ""
        Dim ePlaceStyle As FEGLPlaceStyles = FEGLPlaceStyles.psAsIs

        ' Three settings are read once before parsing: the place style for this feed, whether the
        ' new place-character style applies, and EncodeNothingEvents, which when True keeps
        ' converted Mw values even when the conversion reports an out-of-range magnitude.
        ePlaceStyle = CInt(qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.genLocStyleAUST, FEGLPlaceStyles.psAsIs))
        blnNewPlaceCharStyle = CBool(qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.FEGLNEWChars, False))
        blnCoverMagRange = CBool(qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.EncodeNothingEvents, False))

        WriteDiagnostic("Australian Import HTML File has started.", "55BF6B97FD29A56F61AD")

        If NQuakes.StoreFileName.Trim > "" Then
            strEvent = NQuakes.GetSeekString(0)
            If My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) = True Then
                'Open the file in Download folder
                Try

                    objRead = New StreamReader(NQuakes.StoreFileName)
                    ' Scans line by line and stops at the line holding the results JSON, so
                    ' strRead keeps that line. If no line matches, strRead ends as the last line
                    ' of the file, and that is what GetAUSTRows receives.
                    Do Until objRead.EndOfStream = True
                        strRead = objRead.ReadLine

                        If strRead.Trim.Contains("var resultsJson = '{success:true") Then
                            Exit Do
                        End If

                    Loop

                    ' The reader is closed before any parsing, so the file is not held open while
                    ' events are built.
                    objRead.Close()
                    objRead.Dispose()
                    'OK we have the string, now we process it

                    JSONReader.ReturnOnlyIDNumbers = False
                    NewJSONList = JSONReader.GetAUSTRows(strRead)

                    'With the JSON pieces - let's process them one at a time

                    For Each JSONPiece As String In NewJSONList

                        ' Only pieces beginning with "id=" (any case) are records; every other
                        ' piece in the list is passed over.
                        If JSONPiece.ToLower.StartsWith("id=") Then

                            ' These variables live across the whole loop, so per-record state is
                            ' reset here. strEventID is not reset; the id= field replaces it, and
                            ' that field comes first because the piece starts with it.
                            blnNew = False
                            blnFelt = False
                            strDescription = ""
                            strUTCDate = ""
                            strTime = ""
                            strDate = ""

                            ' Each field is matched by a lower-cased prefix, so keys are
                            ' case-insensitive. A field whose key matches none of the tests below
                            ' is ignored.
                            strFields = JSONPiece.Split(CChar("|"))

                            For Each value As String In strFields

                                If value.ToLower.StartsWith("id=") Then
                                    ' Split("=") splits at every '=', so strParts(1) holds only
                                    ' the text between the first and any second '='. The same
                                    ' holds for every field below.
                                    strParts = value.Split("=")
                                    ' Add returns the key under which the event is stored, and
                                    ' every later field of this piece writes through that key.
                                    ' Because id= opens the piece, the event exists before any
                                    ' other field uses strEventID.
                                    strEventID = NQuakes.Quakes.Add(strParts(1).Trim, "AUST")
                                    NQuakes.Quakes.Item(strEventID).IsNew = True
                                    NQuakes.Quakes.Item(strEventID).Original.Version = Hex(1)
                                    blnEventUpdated = True
                                End If

                                If value.ToLower.StartsWith("depth=") Then
                                    strParts = value.Split("=")
                                    ' Val reads the leading number and returns 0 for non-numeric
                                    ' text, so a blank or malformed depth stores 0. That 0 lets an
                                    ' edepth= field fill the depth in.
                                    NQuakes.Quakes.Item(strEventID).Original.Depth = CDec(Val(strParts(1).Trim))
                                End If

                                If value.ToLower.StartsWith("distinctsta=") Then
                                    strParts = value.Split("=")
                                    NQuakes.Quakes.Item(strEventID).Original.NumberOfStations = CInt(Val(strParts(1).Trim))
                                End If

                                If value.ToLower.StartsWith("ecomments=") Then
                                    strParts = value.Split("=")
                                    ' The comment text becomes the place description passed to
                                    ' FEGL further down. Commas become periods and apostrophes
                                    ' become character code 146, e.g. "12,5 km N" becomes "12.5 km
                                    ' N".
                                    strWork = strParts(1)
                                    strData.Length = 0
                                    strData.Append(strWork)
                                    strData.Replace(",", ".") 'Replace commas with periods: 09,460S,,' 148,646E,,' --> 09.460S". 148.646E;
                                    strData.Replace("'", Chr(146))
                                    strDescription = strData.ToString
                                End If

                                If value.ToLower.StartsWith("edepth=") Then
                                    ' edepth= fills Depth only while Depth is still 0. A depth=
                                    ' field later in the piece overwrites it either way.
                                    If NQuakes.Quakes.Item(strEventID).Original.Depth = 0 Then 'This is what we want
                                        strParts = value.Split("=")
                                        NQuakes.Quakes.Item(strEventID).Original.Depth = CDec(Val(strParts(1).Trim))
                                    End If
                                End If

                                If value.ToLower.StartsWith("felt=") Then
                                    strParts = value.Split("=")
                                    ' Only a numeric value of exactly 1 marks the event as felt;
                                    ' anything else, blank included, clears the flag.
                                    If Val(strParts(1).Trim) = 1 Then
                                        blnFelt = True
                                    Else
                                        blnFelt = False
                                    End If
                                    NQuakes.Quakes.Item(strEventID).Original.FeltFlag = blnFelt
                                End If

                                If value.ToLower.StartsWith("lat=") Then
                                    strParts = value.Split("=")
                                    NQuakes.Quakes.Item(strEventID).Original.Latitude = CDec(Val(strParts(1).Trim))
                                End If

                                If value.ToLower.StartsWith("lon=") Then
                                    strParts = value.Split("=")
                                    NQuakes.Quakes.Item(strEventID).Original.Longitude = CDec(Val(strParts(1).Trim))
                                End If

                                If value.ToLower.StartsWith("magtype=") Then
                                    strParts = value.Split("=")
                                    NQuakes.Quakes.Item(strEventID).Original.MagType = strParts(1).Trim
                                End If

                                If value.ToLower.StartsWith("ml=") Then

                                    strParts = value.Split("=")
                                    ' ConvertMagnitude uses whatever MagType holds at this point,
                                    ' so the conversion depends on magtype= appearing before ml=
                                    ' in the piece.
                                    NQuakes.Quakes.Item(strEventID).Original.Magnitude = CDec(Val(strParts(1).Trim))

                                    'Set the EnergyKJ value
                                    NQuakes.Quakes.Item(strEventID).Original.EnergyKJ = cCommon.MagnitudeToEnergyKJ(NQuakes.Quakes.Item(strEventID).Original.Magnitude)

                                    'At this point, calculate the MW value if only 'M' is given
                                    NQuakes.Quakes.Item(strEventID).Original.MagMw = cCommon.ConvertMagnitude(NQuakes.Quakes.Item(strEventID).Original.Magnitude, NQuakes.Quakes.Item(strEventID).Original.MagType)
                                    'If the local default switch is set, set the Mw to Zero
                                    If blnCoverMagRange = False Then
                                        ' When EncodeNothingEvents is off and MagOutOfRange is set
                                        ' right after the conversion, both Mw and its energy are
                                        ' zeroed; in every other case the Mw energy is computed
                                        ' from the converted value.
                                        If cCommon.MagOutOfRange = True Then
                                            NQuakes.Quakes.Item(strEventID).Original.MagMw = 0
                                            NQuakes.Quakes.Item(strEventID).Original.EnergyMwKJ = 0
                                        Else
                                            NQuakes.Quakes.Item(strEventID).Original.EnergyMwKJ = cCommon.MagnitudeToEnergyKJ(NQuakes.Quakes.Item(strEventID).Original.MagMw)
                                        End If
                                    Else
                                        NQuakes.Quakes.Item(strEventID).Original.EnergyMwKJ = cCommon.MagnitudeToEnergyKJ(NQuakes.Quakes.Item(strEventID).Original.MagMw)
                                    End If

                                End If

                                If value.ToLower.StartsWith("quakedatetime=") Then
                                    strParts = value.Split("=")
                                    ' The raw value is kept and used only when utcdate= or
                                    ' utctime= is missing or rejected.
                                    strDate = strParts(1)
                                End If

                                If value.ToLower.StartsWith("review=") Then
                                    strParts = value.Split("=")
                                    strWork = strParts(1).Trim

                                    ' Only "FINL" (any case) maps to status "F"; every other
                                    ' review value, blank included, maps to "A".
                                    Select Case strWork.ToUpper

                                        Case "FINL"
                                            NQuakes.Quakes.Item(strEventID).Original.Status = "F"

                                        Case Else
                                            NQuakes.Quakes.Item(strEventID).Original.Status = "A"

                                    End Select
                                End If

                                If value.ToLower.StartsWith("source=") Then
                                    strParts = value.Split("=")
                                    ' Whatever the source (a path or a code such as "GA"), the
                                    ' event is stored under "AUST", the network it is keyed under
                                    ' above, so stored events are matched again on the next run.
                                    If strParts(1).Trim.Length > 5 Then
                                        'This contains the file path
                                        strSource = strParts(1)
                                        If strSource.Contains("\") Then
                                            strParts = strSource.Split(CChar("\"))
                                            NQuakes.Quakes.Item(strEventID).Original.NetworkSource = "AUST"
                                        Else
                                            NQuakes.Quakes.Item(strEventID).Original.NetworkSource = "AUST"
                                        End If
                                    Else
                                        'Assume we found the source code
                                        NQuakes.Quakes.Item(strEventID).Original.NetworkSource = "AUST"
                                    End If
                                End If


                                If value.ToLower.StartsWith("utcdate=") Then
                                    strParts = value.Split("=")
                                    strUTCDate = strParts(1)
                                End If

                                If value.ToLower.StartsWith("utctime=") Then
                                    strParts = value.Split("=")
                                    ' A doubled period such as "10:15:30..45" becomes
                                    ' "10:15:30.45" when the value is longer than 8 characters.
                                    ' Shorter values, and values with no period at all, clear
                                    ' strTime, and that alone forces the quakedatetime= fallback
                                    ' below.
                                    If strParts(1).Contains("..") Then
                                        If strParts(1).Length > 8 Then
                                            strData.Length = 0
                                            strData.Append(strParts(1))
                                            strData.Replace("..", ".")
                                            'Note that this is inaccurate in Australian work so remove the second decimal
                                            strTime = strData.ToString
                                        Else
                                            'Bad time codes - ignore this event
                                            strUTCDate = ""
                                            strTime = ""
                                        End If
                                    ElseIf strParts(1).Contains(".") Then
                                        ' With more than one period only the first fraction is
                                        ' kept, e.g. "10:15:30.4.5" becomes "10:15:30.4".
                                        strTimeParts = strParts(1).Split(CChar("."))
                                        If strTimeParts.Length > 2 Then
                                            strParts(1) = strTimeParts(0) & "." & strTimeParts(1)
                                        End If
                                        strTime = strParts(1)
                                    Else
                                        'Bad time codes - ignore this event
                                        strUTCDate = ""
                                        strTime = ""
                                    End If
                                    ' Times are capped at 12 characters, the length of
                                    ' "HH:MM:SS.CCC", e.g. "10:15:30.45678" becomes
                                    ' "10:15:30.456".
                                    If strTime.Length > 12 Then
                                        strTime = strTime.Substring(0, 12)
                                    End If
                                End If

                            Next

                            ' Fallback path: quakedatetime= is split on commas if it has any,
                            ' otherwise on periods, and the first part must be laid out as
                            ' DD?MM?YYYY with any separators. An empty or shorter first part makes
                            ' Substring throw, which lands in the outer Catch and clears every
                            ' event.
                            If strUTCDate = "" Or strTime = "" Then
                                'Bad date or time
                                If strDate.Contains(",") Then
                                    'FIX Time 2
                                    strParts = strDate.Split(CChar(","))
                                Else
                                    'FIX Time 3
                                    strParts = strDate.Split(CChar("."))
                                End If

                                strData.Length = 0
                                ' The date is built from fixed positions, e.g. "25/03/2021" gives
                                ' "2021-03-25T".
                                strData.Append(strParts(0).Substring(6, 4)) 'YYYY
                                strData.Append("-" & strParts(0).Substring(3, 2)) 'MM
                                strData.Append("-" & strParts(0).Substring(0, 2) & "T") 'DD

                                ' A time without a fraction is completed by its length: "10:15:30"
                                ' gets ".000", "10:15" gets ":00.000", and a bare hour "10" gets
                                ' ":00:00.000" plus a logged warning. Any other length becomes
                                ' midnight. A time with a period is padded with zeros, e.g.
                                ' "10:15:30.5" becomes "10:15:30.500".
                                If strParts(1).Trim.Length < 12 Then
                                    If Not strParts(1).Contains(".") Then
                                        If strParts(1).Trim.Length = 8 Then
                                            strData.Append(strParts(1).Trim & ".000")
                                        ElseIf strParts(1).Trim.Length = 5 Then
                                            strData.Append(strParts(1).Trim & ":00.000")
                                        ElseIf strParts(1).Trim.Length = 2 Then
                                            strData.Append(strParts(1).Trim & ":00:00.000")
                                            IncrementWarningCount()
                                            WriteDiagnostic("[5112]Warning in ImportDownloadedFile.", "55BF6B97FD29A56F61AD")
                                            WriteDiagnostic("[5112] Time element error: " & strParts(1), "55BF6B97FD29A56F61AD")
                                        Else
                                            strData.Append("00:00:00.000")
                                        End If
                                    Else
                                        'HH:MM:SS.CCC
                                        strData.Append(strParts(1).Trim.PadRight(12, "0"c))
                                    End If
                                Else
                                    ' A time of 12 or more characters is appended as it stands,
                                    ' without being shortened.
                                    strData.Append(strParts(1).Trim)
                                End If
                                strData.Append("Z")

                            Else
                                'Fix Date
                                If strUTCDate.Contains(",") Then
                                    'FIX Time 2
                                    strParts = strUTCDate.Split(CChar(","))
                                Else
                                    'FIX Time 3
                                    strParts = strUTCDate.Split(CChar("."))
                                End If

                                ' Main path: strUTCDate is read with the same DD?MM?YYYY positions
                                ' as the fallback, e.g. "25/03/2021" gives "2021-03-25T".
                                strData.Length = 0
                                strData.Append(strParts(0).Substring(6, 4)) 'YYYY
                                strData.Append("-" & strParts(0).Substring(3, 2)) 'MM
                                strData.Append("-" & strParts(0).Substring(0, 2) & "T") 'DD

                                'Fix Time
                                If strTime.Length < 12 Then
                                    ' An 8-character time gets a period before padding, so
                                    ' "10:15:30" becomes "10:15:30.000". A shorter time that
                                    ' already has a fraction is padded the same way, e.g.
                                    ' "10:15:30.7" becomes "10:15:30.700".
                                    If strTime.Length = 8 Then
                                        strTime &= "."
                                    End If
                                    strData.Append(strTime.PadRight(12, "0"c))
                                Else
                                    strData.Append(strTime)
                                End If
                                strData.Append("Z")
                            End If

                            NQuakes.Quakes.Item(strEventID).Original.DateTimeIn = strData.ToString
                            ' strDate is reused to hold the finished ISO string for the date
                            ' bookkeeping below.
                            strDate = strData.ToString

                            ' The first record sets EarliestFileDate and takes LatestFileDate from
                            ' CheckDateOfFirstEvent. Each later record overwrites LatestFileDate,
                            ' so after the loop it holds the last record's date in file order, or
                            ' the check result when there is only one record.
                            If blnFirstRecChk = False Then
                                'Check if the latest data on the database contains this event
                                NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes.Item(strEventID).EventID, "aust", strDate)
                                NQuakes.EarliestFileDate = strDate
                                blnFirstRecChk = True
                                WriteDiagnostic("Earliest date: " & strDate, "55BF6B97FD29A56F61AD")
                            Else
                                NQuakes.LatestFileDate = strDate
                            End If

                            objLocationList.Clear()
                            ' ApplyStyleReturnAll returns the styled place text at index 0 and the
                            ' seismic region, area and sub-area at indexes 1 to 3. The ecomments=
                            ' text is the description it styles, so a record without one passes an
                            ' empty string.
                            objLocationList = FEGL.ApplyStyleReturnAll(NQuakes.Quakes.Item(strEventID).Original.Latitude, NQuakes.Quakes.Item(strEventID).Original.Longitude, strDescription, ePlaceStyle, blnNewPlaceCharStyle, "AUST")
                            NQuakes.Quakes.Item(strEventID).Original.Location = CStr(objLocationList(0))
                            If blnFelt = True Then
                                ' The felt marker is appended after styling, so the place style is
                                ' not applied to it.
                                NQuakes.Quakes.Item(strEventID).Original.Location &= "{F}"
                            End If
                            NQuakes.Quakes.Item(strEventID).Original.SeismicRegion = CInt(objLocationList(1))
                            NQuakes.Quakes.Item(strEventID).Original.SeismicArea = CInt(objLocationList(2))
                            NQuakes.Quakes.Item(strEventID).Original.SeismicSubArea = CInt(objLocationList(3))

                            blnEventUpdated = False
                        End If
                    Next

                    ' The count is of NQuakes.Quakes as a whole, not only of records added by this
                    ' call.
                    strProcessMsg = "GeoScience (Aust) Events processed: " & NQuakes.Quakes.Count

                    ' The message is set only in program mode.
                    If OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                        m_strProcessMessage = strProcessMsg
                    End If

                Catch ex As Exception
                    ' Any failure, including a malformed date in a single record, discards every
                    ' event already parsed by clearing NQuakes.Quakes, and it is counted as a
                    ' warning.
                    blnOpStatus = False
                    WriteDiagnostic("[5112]Warning in ImportDownloadedFile.", "55BF6B97FD29A56F61AD")
                    WriteDiagnostic(ex.Message, "55BF6B97FD29A56F61AD")
                    WriteDiagnostic(ex.StackTrace, "55BF6B97FD29A56F61AD")
                    IncrementWarningCount()
                    NQuakes.Quakes.Clear()
                End Try
            End If
        End If

        ' These closing diagnostics run on every path, including skipped and failed ones;
        ' strProcessMsg is still empty if parsing did not finish.
        WriteDiagnostic("ImportDataFile has ended. " & NQuakes.Quakes.Count & " records processed.", "55BF6B97FD29A56F61AD")
        WriteDiagnostic(strProcessMsg, "55BF6B97FD29A56F61AD")
        NQuakes.FileParseSuccess = blnOpStatus
    End Sub


End Class
