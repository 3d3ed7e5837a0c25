Imports VB = Microsoft.VisualBasic
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets
Imports System.IO
Imports System.Text
Imports MireZa

''' <summary>
''' Imports the JMA listing page, then downloads one detail page per listed event to build each
''' event record.
''' </summary>
Public Class JMADataImport
    Private m_strProcessMessage As String = ""

    'Reserved so implementing classes can retrieve messages produced by their
    'respective bases;
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    'Allows implementing classes to set running mode (auto or manual) to control 
    'process message settings;
    Public Sub SetOperationMode(ByVal Mode As QVSOperationalMode)
        OperationMode = Mode
    End Sub

    'method for importing JMA info file;  NOTE:  files are located on web page at:
    'http://www.jma.go.jp/en/quake/normal.html;
    Public Sub ImportJMADataFile(ByRef NQuakes As EQJob)
        'Notes: 1. UTC times are imported directly, so local JMA times need to be 
        '          converted by deducting 9 hours;
        '       2. We want info (formerly pdl) events for JMA;
        '       3. Fault links for JMA come from public assignments, not from file;
        '       4. Felt indicators and aftershock types not available;

        Dim arrData() As String
        Dim arrDataRows() As String
        Dim arrColumnData() As String
        Dim arrSearchData() As String
        Dim arrEntry() As String
        Dim arrItem() As String
        Dim blnStartOfData As Boolean
        Dim blnFirstTime As Boolean
        Dim blnReadCompleted As Boolean
        Dim blnDoNotProcess As Boolean
        Dim blnIsInternetData As Boolean
        Dim blnWriteToAssignment As Boolean
        Dim blnLegacyItemCodes As Boolean
        Dim intNumberOfStations As Integer
        Dim intPos As Integer
        Dim intCount As Integer
        Dim intRowCount As Integer
        Dim dtParameter As Date
        Dim dtDate As Date
        Dim DataList As List(Of String)
        Dim IDList As List(Of String)
        Dim MatchedFault As List(Of Object)
        Dim SwitchList As List(Of String)
        Dim objInfoFile As StreamReader
        Dim objWorkFile As StreamReader
        Dim sbExtract As StringBuilder
        Dim sbEntry As StringBuilder
        Dim strAsgn As String
        Dim strMultiples As String
        Dim strRowData As String
        Dim strLocation As String
        Dim strEventTime As String
        Dim strWorkFileName As String
        Dim strSource As String = "JMA"
        Dim PlaceStyle As FEGLPlaceStyles = FEGLPlaceStyles.psFEOnly

        MatchedFault = New List(Of Object)

        objInfoFile = Nothing
        objWorkFile = Nothing
        strWorkFileName = ""
        strRowData = ""
        strMultiples = ""
        strAsgn = ""
        strLocation = ""
        strEventTime = ""
        sbEntry = New StringBuilder("")
        sbExtract = New StringBuilder("")
        DataList = New List(Of String)
        IDList = New List(Of String)
        SwitchList = New List(Of String)
        ' intRowCount is never changed, so the first-event date check below always looks up
        ' Quakes by index 1.
        intRowCount = 1
        intCount = 0
        intPos = 0
        intNumberOfStations = 0
        blnStartOfData = False
        ' The read counts as complete unless a listing header is found with no data row after
        ' it, or an exception is raised. A file with no header at all reads to the end and
        ' succeeds with zero events.
        blnReadCompleted = True
        blnFirstTime = True
        blnDoNotProcess = False
        blnIsInternetData = False
        blnWriteToAssignment = False
        blnLegacyItemCodes = False

        PlaceStyle = CType(QVSConfig.GetParameterForID(PValues.genLocationStyle, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)
        blnIsInternetData = QVSConfig.GetParameterForID(PValues.DoDownloadFiles, False)
        blnLegacyItemCodes = QVSConfig.GetParameterForID(PValues.ItemCodesLegacyFormat, False)

        Call WriteDiagnostic("JMA ImportDataFile has started.", "4A4EED565D20C3F8CD64")
        ' A blank or missing StoreFileName skips all reading and still reports
        ' FileParseSuccess as True with no events.
        If NQuakes.StoreFileName.Trim > "" Then
            If My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then
                Try
                    objInfoFile = New StreamReader(NQuakes.StoreFileName)

                    While Not objInfoFile.EndOfStream
                        ' On the first pass after the header scan, the row that ended the scan
                        ' is the first data row. It is reused here instead of reading past it,
                        ' and only once.
                        If blnFirstTime AndAlso blnStartOfData Then
                            'We don't want to read the next line if we just found the start of the data;                        
                            blnDoNotProcess = True
                            blnFirstTime = False
                        Else
                            blnDoNotProcess = False
                        End If

                        If Not blnDoNotProcess Then _
                            strRowData = objInfoFile.ReadLine

                        ' Lines before the data are skipped until one holds both "<div id="
                        ' and "info". The inner loop then consumes lines up to the first
                        ' listing row.
                        If Not blnStartOfData Then
                            If strRowData.Contains("<div id=") AndAlso _
                                strRowData.Contains("info") Then
                                'Search for data file header; header ends when the 
                                'data begins;
                                While Not objInfoFile.EndOfStream
                                    strRowData = objInfoFile.ReadLine

                                    If strRowData.Contains("<tr><td nowrap><a href=") Then
                                        blnStartOfData = True
                                        blnReadCompleted = True
                                        Exit While
                                    End If
                                End While

                                'If blnStartOfData is still false, then we have read to 
                                'the end of the file with no data;
                                If blnStartOfData = False Then
                                    ' The inner scan loop has already ended, so this Exit
                                    ' While leaves the outer read loop.
                                    blnStartOfData = True
                                    blnReadCompleted = False
                                    Exit While
                                End If
                            End If

                        Else
                            ' The end of the table is tested before collecting, so the closing
                            ' line is never added as a row.
                            If strRowData.Contains("</table>") Then
                                'If we get here, we've reached the end of the 
                                'table;
                                Exit While
                            End If

                            'We have the start of the data, so collect the rows
                            'to process;
                            If strRowData.Trim > "" Then
                                sbEntry.Length = 0
                                sbEntry.Append(strRowData)

                                'Transform string into parse-able, pipe delimited string;
                                sbEntry.Replace(vbTab, "")
                                sbEntry.Replace("<tr>", "")
                                sbEntry.Replace("</tr>", "")
                                sbEntry.Replace("<td nowrap>", "")
                                sbEntry.Replace("<td>", "")
                                sbEntry.Replace("<td nowrap style=""text-align:center""" & ">", "")
                                sbEntry.Replace("<a href=./", "http://www.jma.go.jp/en/quake/")
                                sbEntry.Replace("</a>", "")
                                sbEntry.Replace("</td", "")
                                sbEntry.Replace(">", "|")

                                'Add the delimited line to our list;
                                DataList.Add(sbEntry.ToString)
                            End If
                        End If
                    End While

                    objInfoFile.Close()
                    objInfoFile.Dispose()

                    'Now we have rows of data that contain both event times and 
                    'event locations.  Use this data to download individual
                    'data files in the delimited list;

                    If blnReadCompleted Then
                        'If we do not complete the read, then there are no events to download;
                        For Each strRowData In DataList
                            ' A row address with no hyphen makes arrItem(1) fail. The outer
                            ' Catch then drops every event already added.
                            arrData = strRowData.Split("|"c)

                            'Here we look to see if the data from one row has already
                            'been searched;  if it has, we don't want to search on it again;
                            arrItem = arrData(0).Split("-"c)

                            ' The text between the first and second hyphen of the address is
                            ' the repeat key. A repeated key is processed again only when its
                            ' magnitude cell, minus its first character, differs from the
                            ' magnitude of the most recently added event (strAsgn).
                            If IDList.Contains(arrItem(1)) Then
                                If strAsgn.Trim > "" Then
                                    blnDoNotProcess = True
                                    Dim QuakeData As EQEvent = NQuakes.Quakes.Item(strAsgn)

                                    If QuakeData.Original.Magnitude <> CDec(Val(arrData(4).Substring(1))) Then
                                        blnDoNotProcess = False
                                    End If
                                    QuakeData = Nothing
                                End If
                            Else
                                IDList.Add(arrItem(1))
                                blnDoNotProcess = False
                            End If

                            If blnDoNotProcess = False Then
                                'Mark file to be extracted, our new event;
                                strWorkFileName = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "File" & Now.ToString("yyyyMMdd-HHmmss") & ".txt"

                                ' When the download fails, the row is logged and no event is
                                ' added. FileParseSuccess is not affected.
                                If support.DownloadDataFile(arrData(0), strWorkFileName) Then
                                    intNumberOfStations = 0
                                    ' blnStartOfData is reused for the detail page. It stays
                                    ' False until the header row is found, and the station
                                    ' count starts at zero for each event.
                                    blnStartOfData = False
                                    objWorkFile = New StreamReader(strWorkFileName)

                                    Do Until objWorkFile.EndOfStream
                                        strRowData = objWorkFile.ReadLine

                                        'It is critical that we read lines from the work file in the order
                                        'they're written to disk;  the read sequence is critical to the
                                        'extraction process, which requires that the list of stations be read
                                        'from the data file at the specific point in the read sequence 
                                        'they occur;
                                        If blnStartOfData = False AndAlso strRowData.Trim.ToLower = "<td><font face=""verdana, arial, helvetica, sans-serif"">region name</font></td>" Then
                                            'Found the last piece of our header data, so extract it;
                                            strRowData = objWorkFile.ReadLine
                                            strRowData = objWorkFile.ReadLine
                                            sbEntry.Length = 0

                                            'Here, we extract all data without regard to order 
                                            'except that we do verify that column data ends 
                                            'where we expect;
                                            Do
                                                strRowData = objWorkFile.ReadLine
                                                If strRowData <> "</tr>" Then
                                                    sbEntry.Append(strRowData)
                                                End If
                                            Loop Until strRowData Is Nothing OrElse strRowData = "</tr>"

                                            'Set this switch so we can read the list of 
                                            'stations from the data file;
                                            blnStartOfData = True
                                        ElseIf blnStartOfData AndAlso strRowData.Contains("<td rowspan=") Then
                                            'Here, we extract the list of stations from
                                            'the data file;
                                            sbExtract.Length = 0
                                            sbExtract.Append(strRowData)

                                            'Format data for parsing;
                                            sbExtract.Replace("""", "")
                                            sbExtract.Replace("</td>", "|")
                                            sbExtract.Replace("</tr>", "")
                                            sbExtract.Replace("<tr>", "")
                                            sbExtract.Replace("<td", "")
                                            sbExtract.Replace(">", ",")
                                            sbExtract.Replace("*", "")
                                            sbExtract.Replace("|,", "|")

                                            strRowData = sbExtract.ToString

                                            'Build arrColumnData from the data file;
                                            arrDataRows = strRowData.Split("|"c)

                                            For Each strData As String In arrDataRows
                                                arrColumnData = strData.Split(","c)

                                                'Here we check for additional rows with data;
                                                If arrColumnData.Length > 1 AndAlso _
                                                    Val(arrColumnData(1)) > 0 Then
                                                    ' InStr is 1-based, so Substring(intPos) starts just
                                                    ' after the "=".
                                                    intPos = InStr(arrColumnData(0), "=")

                                                    If intPos > 0 Then
                                                        strRowData = arrColumnData(0).Substring(intPos)
                                                        intNumberOfStations += CInt(Val(strRowData))
                                                    End If
                                                End If
                                            Next

                                        End If
                                    Loop

                                    objWorkFile.Close()

                                    ' A failed delete is ignored, and the event is still built
                                    ' from the text already read.
                                    Try
                                        'Delete the temp data extract file;
                                        My.Computer.FileSystem.DeleteFile(strWorkFileName)
                                    Catch ex As Exception

                                    End Try

                                    'Here we build our data arrays from sbEntry;
                                    sbEntry.Replace("<td>", "")
                                    sbEntry.Replace("<font face=""Verdana, Arial, Helvetica, sans-serif"">", "")
                                    sbEntry.Replace("</font></td", "")

                                    arrEntry = sbEntry.ToString.Split(">"c)

                                    'The first entry of arrEntry contains the date and time;
                                    sbEntry.Length = 0
                                    sbEntry.Append(arrEntry(0))
                                    ' The first cell holds the time, then " JST ", then the
                                    ' date. It is rebuilt as date followed by time for CDate,
                                    ' which uses the current culture. Text it cannot parse
                                    ' throws, and the outer Catch clears all events.
                                    sbEntry.Replace(" JST ", "|")

                                    arrSearchData = sbEntry.ToString.Split("|"c)

                                    dtParameter = CDate(arrSearchData(1) & " " & arrSearchData(0))
                                    ' JST is UTC+9. For example, 09:30 JST becomes 00:30 UTC
                                    ' on the same day, and 05:00 JST becomes 20:00 UTC on the
                                    ' previous day.
                                    dtDate = dtParameter.AddHours(-9)

                                    ' The ID is "JQ", then yyyyMMdd, then "T", then HHmm in
                                    ' UTC, with a two-digit "N" counter added below. Two
                                    ' events in the same minute get N01 and N02. Seconds do
                                    ' not take part in the ID.
                                    strMultiples = "JQ" & Year(dtDate).ToString & Format(Month(dtDate), "00") & Format(Day(dtDate), "00") & "T" & _
                                        Format(Hour(dtDate), "00") & Format(Minute(dtDate), "00")

                                    ' SwitchList only knows IDs made during this call. If N01
                                    ' to N99 are all taken, the loop ends and the base ID is
                                    ' used with no suffix.
                                    intCount = 1
                                    Do
                                        If SwitchList.Count > 0 Then
                                            If SwitchList.Contains(strMultiples & "N" & Format(intCount, "00")) Then
                                                'Increment intCount;
                                                intCount += 1
                                            Else
                                                'Add valid ID string to collection;
                                                SwitchList.Add(strMultiples & "N" & Format(intCount, "00"))
                                                strMultiples &= "N" & Format(intCount, "00")
                                                Exit Do
                                            End If
                                        Else
                                            'Add valid ID string to collection;
                                            SwitchList.Add(strMultiples & "N" & Format(intCount, "00"))
                                            strMultiples &= "N" & Format(intCount, "00")
                                            Exit Do
                                        End If
                                    Loop Until intCount > 99

                                    ' The returned key is used for every later lookup of this
                                    ' event. It is also the "last added" event for the repeat
                                    ' check above.
                                    strAsgn = NQuakes.Quakes.Add(strMultiples, "jma")
                                    NQuakes.Quakes(strAsgn).IsNew = True

                                    Dim Params As OriginalData = NQuakes.Quakes(strAsgn).Original
                                    Params.Version = Hex(1)
                                    Params.FeltFlag = False
                                    Params.Status = "U"

                                    ' Seconds and fractions are always written as zero, so any
                                    ' seconds in the parsed time are dropped.
                                    strEventTime = Year(dtDate).ToString & "-" & Format(Month(dtDate), "00") & "-" & Format(Day(dtDate), "00") & "T" & _
                                        Format(Hour(dtDate), "00") & ":" & Format(Minute(dtDate), "00") & ":00.000Z"

                                    Params.DateTimeIn = strEventTime
                                    ' The first processed event sets LatestFileDate. Every
                                    ' later event overwrites EarliestFileDate, so it ends as
                                    ' the time of the last row processed.
                                    If blnWriteToAssignment = False Then
                                        NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes(intRowCount).EventID, "jma", strEventTime)
                                        NQuakes.EarliestFileDate = strEventTime
                                        blnWriteToAssignment = True

                                        Call WriteDiagnostic("Latest date: " & strEventTime, "4A4EED565D20C3F8CD64")
                                    Else
                                        NQuakes.EarliestFileDate = strEventTime
                                    End If

                                    'Extract latitude value;
                                    strMultiples = arrEntry(1)

                                    ' Val reads the leading number and stops at the suffix
                                    ' letter. Any value not ending in "N" is made negative, so
                                    ' "12.5S" gives -12.5.
                                    If strMultiples.EndsWith("N") Then
                                        Params.Latitude = Val(strMultiples)
                                    Else
                                        Params.Latitude = -CDec(Val(strMultiples))
                                    End If

                                    'Extract longitude value;
                                    strMultiples = arrEntry(2)

                                    If strMultiples.EndsWith("E") Then
                                        Params.Longitude = Val(strMultiples)
                                    Else
                                        Params.Longitude = -CDec(Val(strMultiples))
                                    End If

                                    'Extract magnitude value;
                                    strMultiples = arrEntry(4)
                                    ' Magnitude type is always ML for this source. Both energy
                                    ' values and Mw are derived from it.
                                    Params.Magnitude = Val(strMultiples)
                                    Params.MagType = "ML"
                                    Params.EnergyKJ = cCommon.MagnitudeToEnergyKJ(Params.Magnitude)
                                    Params.MagMw = cCommon.ConvertMagnitude(Params.Magnitude, Params.MagType)
                                    Params.EnergyMwKJ = cCommon.MagnitudeToEnergyKJ(Params.MagMw)

                                    ' The flag is read after the conversions above. When
                                    ' legacy item codes are on, the Mw values are kept
                                    ' regardless of the flag.
                                    If Not blnLegacyItemCodes _
                                        AndAlso cCommon.MagOutOfRange Then
                                        Params.MagMw = 0
                                        Params.EnergyMwKJ = 0
                                    End If

                                    'Set number of stations here;
                                    Params.NumberOfStations = intNumberOfStations

                                    'Extract depth value;
                                    strMultiples = arrEntry(3)

                                    ' The literal "very shallow" maps to 0.5. Other text is
                                    ' read by Val up to its first non-numeric character, so
                                    ' "10 km" gives 10.
                                    If strMultiples = "very shallow" Then
                                        Params.Depth = 0.5
                                    Else
                                        Params.Depth = Val(strMultiples)
                                    End If

                                    'Replace apostrophes in the location name;
                                    strLocation = arrEntry(5)

                                    ' One apostrophe is replaced per pass, and InStr is
                                    ' 1-based, so "A'B" becomes A, then Chr(146), then B.
                                    Do While strLocation.Contains("'")
                                        intPos = InStr(strLocation, "'")
                                        strMultiples = strLocation.Substring(0, intPos - 1) & Chr(146) & strLocation.Substring(intPos)
                                        strLocation = strMultiples
                                    Loop

                                    Params.Location = strLocation.Trim

                                    'Set seismic region, area, & sub-area for each event processed;
                                    MatchedFault.Clear()
                                    ' Index 0 of the lookup result is not used, so the name
                                    ' from the detail page is kept. Indexes 1 to 3 must be
                                    ' present.
                                    MatchedFault = FEGL.ApplyStyleReturnAll(NQuakes.Quakes(strAsgn).Original.Latitude, NQuakes.Quakes(strAsgn).Original.Longitude, NQuakes.Quakes(strAsgn).Original.Location, PlaceStyle, blnIsInternetData, _
                                        strSource)
                                    Params.SeismicRegion = CType(MatchedFault(1), Integer)
                                    Params.SeismicArea = CType(MatchedFault(2), Integer)
                                    Params.SeismicSubArea = CType(MatchedFault(3), Integer)

                                    'Clean house;
                                    Params = Nothing
                                Else
                                    'We failed to locate a match in the data file;
                                    Call WriteDiagnostic("[368] Error in Import Data File.", "4A4EED565D20C3F8CD64")
                                End If

                            End If
                        Next
                    Else
                        blnReadCompleted = False
                        Call WriteDiagnostic("[375] Error in Import Data File.", "4A4EED565D20C3F8CD64")
                    End If

                Catch ex As Exception
                    ' Any failure drops all events built so far and reports the file as not
                    ' parsed.
                    blnReadCompleted = False
                    Call WriteDiagnostic("[380] Error in Import Data File.", "4A4EED565D20C3F8CD64")
                    Call WriteDiagnostic(ex.Message, "4A4EED565D20C3F8CD64")
                    Call WriteDiagnostic(ex.StackTrace, "4A4EED565D20C3F8CD64")

                    Call IncrementWarningCount()

                    'Since we're already at the earthquake loop processing...
                    NQuakes.Quakes.Clear()
                Finally
                    'This code formats the list of events processed
                    'for display on the UI version of the program;
                    If OperationMode = QVSOperationalMode.modeQVSProg Then
                        ' This runs in Finally, so manual mode always gets a count, which is 0
                        ' after a failure.
                        m_strProcessMessage = "JMA (Japan) Events processed: " & NQuakes.Quakes.Count
                    End If
                End Try
            End If
        End If

        Call WriteDiagnostic("JMA ImportDataFile has ended. " & NQuakes.Quakes.Count & " records processed.", "4A4EED565D20C3F8CD64")

        ' Only the listing read and exceptions decide this flag. Skipped or failed downloads
        ' leave it True.
        NQuakes.FileParseSuccess = blnReadCompleted
    End Sub

End Class
