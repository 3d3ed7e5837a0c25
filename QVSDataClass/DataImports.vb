' Imports earthquake events from three feeds (USGS GeoJSON rows, a Taiwan HTML table and NRCAN
' JSON rows) into the Quakes collection of an EQJob. Each importer reads the same location-style
' and all-events settings, parses the file named by NQuakes.StoreFileName, and adds one entry per
' event. Each entry's Original record gets a date, position, depth, magnitude, an Mw equivalent
' and a location styled through FEGL().ApplyStyleReturnAll. The first and later event dates feed
' LatestFileDate and EarliestFileDate. Any exception clears the whole Quakes collection and leaves
' FileParseSuccess False, while SetOperationMode sets the shared MDIGeneral.OperationMode that
' decides whether ProcessMessage is filled.
Imports System.Collections.Generic
Imports System.Text
Imports System.IO


Imports MireZa
Imports QuavoVo



''' <summary>
''' Turns the rows that CJSONReader.GetUSGSRows extracts from a USGS GeoJSON file into EQJob quake
''' entries.
''' </summary>
Public Class USGSDataImport

    ''' <summary>
    ''' Holds the event count text written in the Finally block of ImportUSGSJSONFile; the
    ''' constructor starts it as an empty string.
    ''' </summary>
    Private m_strProcessMessage As String

    ''' <summary>
    ''' Stays empty until an import finishes while OperationMode is the program's mode.
    ''' </summary>
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property


    Public Sub New()
        MyBase.New()

        m_strProcessMessage = ""
    End Sub

    ''' <summary>
    ''' Writes the shared MDIGeneral.OperationMode, not a per-instance value, so it changes the mode
    ''' seen by every importer and must be set before the import for ProcessMessage to be filled.
    ''' </summary>
    Public Sub SetOperationMode(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)

        MDIGeneral.OperationMode = Mode

    End Sub

    ''' <summary>
    ''' Each row from the reader is a '|'-separated list of key=value pairs. Every pair is matched
    ''' by key, and the collected values are written into a new entry of NQuakes.Quakes(). If
    ''' StoreFileName is blank or the file does not exist, nothing is parsed, blnData stays True and
    ''' FileParseSuccess ends True.
    ''' </summary>
    Public Sub ImportUSGSJSONFile(ByRef NQuakes As EQJob)

        Dim objReader As New CJSONReader
        Dim strContents As String

        Dim arRows As New List(Of String)

        Dim strPropertiesSplit() As String
        Dim strCoordinatesSplit() As String

        Dim blnFirstDate As Boolean = False
        Dim blnFoundFelt As Boolean = False
        Dim blnAllEvents As Boolean = False
        Dim blnTsunami As Boolean = False
        Dim blnData As Boolean = True

        Dim blnLocationStyle As Boolean = False
        Dim intLongTermLocationConfig As Integer = 0
        Dim fglLongTermFEGLStyle As FEGLPlaceStyles = 0
        Dim nLocationList As New List(Of Object)

        Dim strSourceCode As String = "USGS"
        Dim strKey As String = ""
        Dim strLc_KeyNetCode As String = ""
        Dim strEventDate As String = ""

        Dim strID As String = ""
        Dim strNet As String = ""

        Dim strPlace As String = ""
        Dim strRef As String = ""

        Dim dbDepth As Decimal = 0.0
        Dim dbLongitude As Decimal = 0.0
        Dim dbLatitude As Decimal = 0.0
        Dim intNumberOfStations As Integer = 0.0
        Dim intStationCount As Integer = 0.0

        Dim dbEnergy As Decimal = 0.0

        Dim strMagType As String = ""
        Dim dbMag As Decimal = 0.0

        Dim strLine As String
        Dim arCharsToSearchFor() As String

        Dim strProperties() As String

        Dim arPropertiesSplit() As String
        Dim strPropertyKey As String
        Dim strEventStatus As String = ""

        ' The location style defaults to psAsIs. The display flag and the all-events flag are read
        ' once here and used for every row.
        fglLongTermFEGLStyle = CType(MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.genLocStyleUSGS, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)

        blnLocationStyle = MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.TAIWDataImportFEGLDisplayOption, False)

        blnAllEvents = CBool(MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.TAIWDataImportFFLFlagsAllTsunamiEvents, False))

        If (NQuakes.StoreFileName.Trim > "") Then
            If My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then

                Try

                    MDIGeneral.WriteDiagnostic("USGS GeoJSON Data import has started.", "5B051A5E921C9F878A5E")

                    objReader.FileToParse = NQuakes.StoreFileName

                    ' Parsing of the JSON itself happens in CJSONReader; this method only sees the
                    ' flattened row strings.
                    arRows = objReader.GetUSGSRows

                    For Each strLine In arRows
                        intStationCount = intStationCount + 1

                        ' Every field is reset before each row, so a key missing from a row takes
                        ' these defaults: magnitude type "M", 5 stations and status "U". No value
                        ' carries over from the previous event.
                        strID = ""
                        strNet = ""
                        dbLongitude = 0.0
                        dbLatitude = 0.0
                        dbDepth = 0.0
                        blnFoundFelt = False
                        blnTsunami = False
                        dbEnergy = 0.0
                        dbMag = 0.0
                        strMagType = "M"
                        intNumberOfStations = 5
                        strPlace = ""
                        strEventDate = ""
                        strEventStatus = "U"

                        arPropertiesSplit = strLine.Split("|"c)

                        For Each strPropertyKey In arPropertiesSplit
                            ' Only the text between the first and second '=' is used as the value.
                            ' A piece with no '=' has no element 1, so a matching key would throw
                            ' and send the whole import to the Catch.
                            strProperties = strPropertyKey.Split("="c)


                            ' Keys are compared in lower case, so "Mag" and "mag" both match;
                            ' unknown keys are ignored.
                            Select Case strProperties(0).ToLower
                                Case "code"

                                    strID = strProperties(1)

                                Case "coordinates"

                                    ' The value is ordered longitude, latitude, depth:
                                    ' "coordinates=-117.5,35.7,8.2" gives longitude -117.5,
                                    ' latitude 35.7 and depth 8.2. Val returns 0 for text that
                                    ' does not start with a number.
                                    strCoordinatesSplit = strProperties(1).Split(","c)

                                    dbLongitude = Val(strCoordinatesSplit(0))
                                    dbLatitude = Val(strCoordinatesSplit(1))
                                    dbDepth = Val(strCoordinatesSplit(2))

                                Case "felt"

                                    ' Any felt count above zero marks the event as felt; 0 or a
                                    ' non-numeric value leaves it unmarked.
                                    If Val(strProperties(1)) > 0 Then
                                        blnFoundFelt = True
                                    End If

                                Case "mag"

                                    dbMag = Val(strProperties(1))

                                    ' Energy is computed as soon as the magnitude is read, so it
                                    ' always matches dbMag for this row.
                                    dbEnergy = MDIGeneral.cCommon().MagnitudeToEnergyKJ(dbMag)

                                Case "magnitudetype", "magtype"

                                    ' A blank type keeps the default "M" set at the start of the
                                    ' row.
                                    If strProperties(1).Trim > "" Then
                                        strMagType = strProperties(1).Trim
                                    End If

                                Case "net"

                                    strNet = strProperties(1).Trim

                                Case "nst"

                                    intNumberOfStations = Val(strProperties(1))

                                Case "place"

                                    strPlace = strProperties(1).Trim

                                Case "status"

                                    If strProperties(1).Trim > "" Then
                                        ' Only the first character is kept, upper-cased: a status
                                        ' of "reviewed" is stored as "R".
                                        strEventStatus = strProperties(1).Substring(0, 1).ToUpper
                                    End If

                                Case "time"

                                    ' The raw timestamp text is handed to
                                    ' ConvertFromUnixTimestamp, and its result is what DateTimeIn
                                    ' receives below.
                                    strEventDate = ConvertFromUnixTimestamp(strProperties(1).Trim)

                                Case "tsunami"

                                    If Val(strProperties(1)) > 0 Then
                                        blnTsunami = True
                                    End If

                            End Select

                        Next strPropertyKey

                        ' The entry is created from the event code and network; the next lines
                        ' look it up again by key.
                        NQuakes.Quakes().Add(strID, strNet)

                        strLc_KeyNetCode = strNet + strID
                        ' The lookup key is the upper-cased network followed by the upper-cased
                        ' code, so network "us" and code "7000abcd" give "US7000ABCD".
                        strKey = strNet.ToUpper + strID.ToUpper
                        NQuakes.Quakes()(strKey).IsNew = True

                        With NQuakes.Quakes()(strKey).Original

                            .Version = Hex(1)
                            .FeltFlag = blnFoundFelt
                            .Status = strEventStatus
                            .DateTimeIn = strEventDate
                            ' strRef takes the date back from the record after DateTimeIn is set,
                            ' so the file date bounds use the record's own formatting of the date.
                            strRef = .EventDateAsString

                            ' The first row sets both bounds, with LatestFileDate passed through
                            ' CheckDateOfFirstEvent. Each later row replaces EarliestFileDate, so
                            ' whichever row comes last supplies it.
                            If Not blnFirstDate Then
                                NQuakes.LatestFileDate = CheckDateOfFirstEvent(strID, strNet, strRef)
                                NQuakes.EarliestFileDate = strRef
                                blnFirstDate = True
                                MDIGeneral.WriteDiagnostic("Latest date: " + strRef, "5B051A5E921C9F878A5E")
                            Else
                                NQuakes.EarliestFileDate = strRef
                            End If

                            .Latitude = dbLatitude
                            .Longitude = dbLongitude

                            .Magnitude = dbMag
                            .MagType = strMagType
                            .EnergyKJ = dbEnergy

                            ' An "Mw" (any case) magnitude is copied as is. Any other type is
                            ' converted and its energy recomputed from the converted value.
                            If (strMagType.ToLower = "mw") Then
                                .MagMw = .Magnitude
                                .EnergyMwKJ = .EnergyKJ
                            Else
                                .MagMw = MDIGeneral.cCommon().ConvertMagnitude(.Magnitude, strMagType)
                                .EnergyMwKJ = MDIGeneral.cCommon().MagnitudeToEnergyKJ(.MagMw)

                                ' MagOutOfRange is read straight after ConvertMagnitude, so it
                                ' reflects cCommon's state after this conversion. Unless the
                                ' all-events setting is on, such events keep Magnitude but get
                                ' MagMw and EnergyMwKJ of 0.
                                If Not blnAllEvents Then
                                    If MDIGeneral.cCommon().MagOutOfRange Then
                                        .MagMw = 0
                                        .EnergyMwKJ = 0
                                    End If
                                End If
                            End If

                            .NumberOfStations = intNumberOfStations

                            .Depth = dbDepth

                            ' Felt and tsunami markers are appended to the place text before
                            ' styling: felt only gives " {F}", tsunami only " {T}", both "
                            ' {F}{T}".
                            If blnFoundFelt And blnTsunami Then
                                strPlace += " {F}{T}"
                            ElseIf blnFoundFelt And Not blnTsunami Then
                                strPlace += " {F}"
                            ElseIf Not blnFoundFelt And blnTsunami Then
                                strPlace += " {T}"
                            End If

                            nLocationList.Clear()

                            ' ApplyStyleReturnAll returns a new list that replaces nLocationList.
                            ' Item 0 is the location text, and items 1 to 3 are integers for
                            ' region, area and sub-area.
                            nLocationList = FEGL().ApplyStyleReturnAll(.Latitude, .Longitude, strPlace, fglLongTermFEGLStyle, blnLocationStyle, strSourceCode)

                            .Location = CType(nLocationList.Item(0), String)
                            .SeismicRegion = CType(nLocationList.Item(1), Integer)
                            .SeismicArea = CType(nLocationList.Item(2), Integer)
                            .SeismicSubArea = CType(nLocationList.Item(3), Integer)

                        End With

                    Next strLine

                Catch objException As Exception

                    ' A failure on any row discards all events already added in this call, logs
                    ' the message and stack trace, and counts an error rather than a warning.
                    blnData = False

                    MDIGeneral.WriteDiagnostic("[2]Error importing GeoJSON data file.", "5B051A5E921C9F878A5E")
                    MDIGeneral.WriteDiagnostic(objException.Message, "5B051A5E921C9F878A5E")
                    MDIGeneral.WriteDiagnostic(objException.StackTrace, "5B051A5E921C9F878A5E")

                    MDIGeneral.IncrementErrorCount()

                    blnData = False

                    NQuakes.Quakes().Clear()

                Finally
                    ' Runs on success and failure alike; after a failure the Quakes collection has
                    ' been cleared, so the message reports 0 events.
                    If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                        m_strProcessMessage = "USGS Events processed: " & CStr(NQuakes.Quakes.Count)
                    End If

                End Try

            End If
        End If

        ' This runs even when no file was read, and then reports whatever EarliestFileDate already
        ' held.
        MDIGeneral.WriteDiagnostic("Earliest date: " + NQuakes.EarliestFileDate, "5B051A5E921C9F878A5E")

        MDIGeneral.WriteDiagnostic("USGS GeoJSON Data import has ended. " & CStr(NQuakes.Quakes.Count) & " records processed.", "5B051A5E921C9F878A5E")
        NQuakes.FileParseSuccess = blnData

    End Sub

End Class

''' <summary>
''' Parses a Taiwan earthquake list saved as an HTML table into EQJob quake entries, working through
''' table rows and cells by text replacement rather than an HTML parser.
''' </summary>
Public Class TAIWDataImport
    Private m_strProcessMessage As String

    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        m_strProcessMessage = ""
    End Sub

    Public Sub SetOperationMode(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)

        MDIGeneral.OperationMode = Mode

    End Sub

    ''' <summary>
    ''' Only the text after the line containing the job's first seek string is used. That text is
    ''' split into table rows, and only rows containing "&amp;gis=n" are treated as events. Within a
    ''' row, the cells are numbered from 1 and the number selects ID, date, longitude, latitude,
    ''' magnitude, depth or location.
    ''' </summary>
    Public Sub ImportTaiwanData(ByRef NQuakes As eqJob)

        Dim arLine As String()
        Dim arRowItems As String()
        Dim arValue As String()
        Dim arColumnNames As String()
        Dim arLongLatDepth As String()

        Dim dtEvent As Date, dtReturn As Date

        Dim strID As String = ""
        Dim strInputRows As String = ""

        Dim strEventDate As String = ""
        Dim strLocation As String = ""
        Dim strLocationAddition As String = ""
        Dim blnError As Boolean = False

        Dim sbRowData As New System.Text.StringBuilder("")

        Dim blnFirstDate As Boolean = False

        Dim objSr As StreamReader = Nothing

        Dim intColumn As Integer = 0
        Dim intCount As Integer = 0
        Dim blnExtractTaiwRows As Boolean = False
        Dim blnData As Boolean = True
        Dim blnStartOK As Boolean = True
        Dim strSourceCode As String = "TAIW"
        Dim blnLocationStyle As Boolean = False
        Dim fglLongTermFEGLStyle As FEGLPlaceStyles = 0
        Dim nLocationList As New List(Of Object)
        Dim blnAllEvents As Boolean = False
        Dim blnSkipBadLocationCoOrds As Boolean = True

        Dim strSeekString As String = ""
        Dim strStoreFileName As String = ""
        Dim strLineWithText As String = ""

        ' Unlike the other two importers, the Taiwan location style defaults to psGLOnly.
        fglLongTermFEGLStyle = CType(MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.genLocationStyle, FEGLPlaceStyles.psGLOnly), FEGLPlaceStyles)

        blnLocationStyle = MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.TAIWDataImportFEGLDisplayOption, False)

        blnAllEvents = CBool(MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.TAIWDataImportFFLFlagsAllTsunamiEvents, False))

        MDIGeneral.WriteDiagnostic("Taiwan ImportDataFile has started.", "00D3BE001FC4A5C495")

        ' A blank name or missing file only stops parsing. blnData stays True, so FileParseSuccess
        ' still ends True with no events added.
        If (NQuakes.StoreFileName.Trim = "") Then

            MDIGeneral.WriteDiagnostic("The file name was blank. Nothing will be imported.", "00D3BE001FC4A5C495")
            blnStartOK = False

        Else
            If Not My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then

                MDIGeneral.WriteDiagnostic("No stored file was not found. Nothing will be imported.", "00D3BE001FC4A5C495")
                blnStartOK = False

            End If
        End If


        ' The seek string and file name are read even when blnStartOK is False; they are used only
        ' inside the If below.
        strSeekString = NQuakes.GetSeekString(0)
        strStoreFileName = NQuakes.StoreFileName

        If blnStartOK = True Then
            Try

                '		//	  <table border="1" bordercolorlight="#FFFFFF" bordercolordark="#FFFFFF">
                '		//    <tr>
                '		//    <td align="center">編號</td><td align="center">日期/時間</td><td align="center">
                '		//    經度(E)</td><td align="center">緯度(N)</td><td align="center">規模</td><td align="center">深度(Km)</td>
                '		//    <td align="center">相對位置<br>
                '		//    (依CWB位置<br>
                '		//    對照表由此查詢)</td>
                '		//  </tr>
                '		//	  <tr>
                '		//    <td align="center">1</td>
                '		//    <td align="center">2011/02/04 01:46:45.55</td>
                '		//    <td align="center">121.48</td>
                '		//    <td align="center">23.88</td>
                '		//    <td align="center">2.1</td>
                '		//    <td align="center">6.9</td>
                '		//    <td align="center">'嘉義縣近中' </td>
                '		//  </tr>
                '		//    	  <tr>
                '		//    <td align="center">2</td>
                '		//    <td align="center">2011/02/02 02:39:35.48</td>
                '		//    <td align="center">118.14</td>
                '		//    <td align="center">11.45</td>
                '		//    <td align="center">5.5</td>
                '		//    <td align="center">12.7</td>
                '		//    <td align="center">'內蒙古呼倫貝爾北' </td>
                '		//  </tr>
                '		//</table>

                Dim arRows As String()


                objSr = New StreamReader(strStoreFileName)

                ' Lines are consumed until one contains the seek string. That line itself is
                ' dropped, and if no line matches, the stream ends and ReadToEnd below returns
                ' nothing.
                Do Until objSr.EndOfStream

                    strLineWithText = objSr.ReadLine

                    If strLineWithText.Contains(strSeekString) Then
                        Exit Do
                    End If

                Loop

                ' The rest of the file is read in one piece, so the row splitting below sees all
                ' remaining text at once.
                sbRowData.Append(objSr.ReadToEnd)

                objSr.Close()
                objSr.Dispose()

                ' Each closing row tag becomes the row separator and opening row tags are removed,
                ' so every element of arRows is the cell text of one table row.
                sbRowData.Replace("</tr>", "|")
                sbRowData.Replace("<tr>", "")

                arRows = sbRowData.ToString.Split(New Char() {"|"c})

                For Each strLineWithText In arRows

                    ' Rows without "&gis=n" (such as the header row) are skipped, and only rows
                    ' carrying that link text become events.
                    If strLineWithText.Contains("&gis=n") Then

                        ' sbRowData is reused: it is cleared and reloaded with the single row
                        ' before the cell-level replacements.
                        sbRowData.Clear()
                        sbRowData.Append(strLineWithText)

                        ' Closing cell tags become the cell separator. The anchor prefix and the
                        ' "&gis=n'" suffix are then removed so the event identifier stays in the
                        ' cell text.
                        sbRowData.Replace("</td>", "|")
                        sbRowData.Replace("<td>", "")

                        sbRowData.Replace("</a>", "")
                        sbRowData.Replace("<a href='?ItemId=51&loc=en&fileString=", "")
                        sbRowData.Replace("&gis=n'", "")

                        arColumnNames = sbRowData.ToString.Split(New Char() {"|"c})

                        ' intColumn counts every split piece, including pieces without '>' that
                        ' are skipped, so a cell's number is its position in the row, not its
                        ' position among parsed cells.
                        intColumn = 1

                        For Each strColumn As String In arColumnNames

                            strLocation = strColumn

                            ' A cell still holding an opening tag with attributes splits at the
                            ' first '>'. Element 1 is the displayed value, and the ID column uses
                            ' element 0.
                            If strLocation.Contains(">") Then
                                arValue = strLocation.Trim.Split(New Char() {">"c})

                                Select Case intColumn
                                    Case 1

                                        ' The ID text before the first '>' gets a "TW" prefix and
                                        ' the "taiw" network. The key returned by Add is kept in
                                        ' strID and used for every later column of this row, so
                                        ' column 1 must come first in the row.
                                        strID = NQuakes.Quakes().Add("TW" + arValue(0), "taiw")
                                        NQuakes.Quakes()(strID).IsNew = True
                                        NQuakes.Quakes()(strID).Original.Version = Hex(1)
                                        NQuakes.Quakes()(strID).Original.FeltFlag = False
                                        NQuakes.Quakes()(strID).Original.Status = "U"
                                        NQuakes.Quakes()(strID).Original.NumberOfStations = 3

                                    Case 2

                                        ' The date cell is shifted back eight hours, and seconds
                                        ' are dropped by the format below: "2011/02/04
                                        ' 01:46:45.55" becomes "2011-02-03T17:46:00.000Z".
                                        dtEvent = CDate(arValue(1))
                                        dtReturn = dtEvent.AddHours(-8)

                                        strEventDate = dtReturn.ToString("yyyy-MM-ddTHH:mm")
                                        strEventDate = strEventDate + ":00.000Z"

                                        NQuakes.Quakes()(strID).Original.DateTimeIn = strEventDate

                                        ' The first data row sets LatestFileDate through
                                        ' CheckDateOfFirstEvent. Each later row overwrites
                                        ' EarliestFileDate, so the last row read ends as the
                                        ' earliest.
                                        If Not blnFirstDate Then
                                            NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes()(strID).EventID, "taiw", strEventDate)
                                            NQuakes.EarliestFileDate = strEventDate
                                            blnFirstDate = True
                                            MDIGeneral.WriteDiagnostic("Latest date: " + strEventDate, "00D3BE001FC4A5C495")
                                        Else
                                            NQuakes.EarliestFileDate = strEventDate
                                        End If

                                    Case 3

                                        ' Longitude and latitude are stored as soon as their cells
                                        ' are read, so they are set before column 7 passes them to
                                        ' ApplyStyleReturnAll.
                                        NQuakes.Quakes()(strID).Original.Longitude = Val(arValue(1))

                                    Case 4

                                        NQuakes.Quakes()(strID).Original.Latitude = Val(arValue(1))

                                    Case 5

                                        NQuakes.Quakes()(strID).Original.Magnitude = Val(arValue(1))
                                        ' Every Taiwan magnitude is stored as type "ML" and always
                                        ' goes through ConvertMagnitude, as there is no Mw
                                        ' shortcut here.
                                        NQuakes.Quakes()(strID).Original.MagType = "ML"
                                        NQuakes.Quakes()(strID).Original.EnergyKJ = MDIGeneral.cCommon().MagnitudeToEnergyKJ(NQuakes.Quakes()(strID).Original.Magnitude)

                                        NQuakes.Quakes()(strID).Original.MagMw = MDIGeneral.cCommon().ConvertMagnitude(NQuakes.Quakes()(strID).Original.Magnitude, NQuakes.Quakes()(strID).Original.MagType)
                                        NQuakes.Quakes()(strID).Original.EnergyMwKJ = MDIGeneral.cCommon().MagnitudeToEnergyKJ(NQuakes.Quakes()(strID).Original.MagMw)

                                        ' Same range rule as the USGS import: unless the
                                        ' all-events setting is on, an out-of-range conversion
                                        ' zeroes MagMw and EnergyMwKJ but keeps Magnitude.
                                        If Not blnAllEvents Then

                                            If MDIGeneral.cCommon().MagOutOfRange Then
                                                NQuakes.Quakes()(strID).Original.MagMw = 0
                                                NQuakes.Quakes()(strID).Original.EnergyMwKJ = 0
                                            End If

                                        End If

                                    Case 6

                                        NQuakes.Quakes()(strID).Original.Depth = Val(arValue(1))

                                    Case 7

                                        strLocationAddition = arValue(1).Trim
                                        ' Replaces one character per pass until none remain. Each
                                        ' apostrophe becomes Chr(146) and each comma becomes a
                                        ' period, with apostrophes handled first. InStr is
                                        ' 1-based, so for "A,B" it returns 2: Substring(0, 1)
                                        ' gives "A", Substring(2) gives "B", and the result is
                                        ' "A.B".
                                        Do While strLocationAddition.Contains("'") Or strLocationAddition.Contains(",")
                                            If strLocationAddition.Contains("'") Then
                                                intCount = InStr(strLocationAddition, "'")
                                                strInputRows = strLocationAddition.Substring(0, intCount - 1) & Chr(146) & strLocationAddition.Substring(intCount)
                                                strLocationAddition = strInputRows

                                            ElseIf strLocationAddition.Contains(",") Then
                                                intCount = InStr(strLocationAddition, ",")
                                                strInputRows = strLocationAddition.Substring(0, intCount - 1) & "." & strLocationAddition.Substring(intCount)
                                                strLocationAddition = strInputRows

                                            End If
                                        Loop

                                        nLocationList.Clear()

                                        ' The styled location uses the latitude and longitude
                                        ' already stored from columns 3 and 4 of the same row.
                                        nLocationList = MDIGeneral.FEGL().ApplyStyleReturnAll(NQuakes.Quakes()(strID).Original.Latitude, NQuakes.Quakes()(strID).Original.Longitude, strLocationAddition, fglLongTermFEGLStyle, blnLocationStyle, strSourceCode)

                                        NQuakes.Quakes()(strID).Original.Location = CType(nLocationList.Item(0), String)
                                        NQuakes.Quakes()(strID).Original.SeismicRegion = CType(nLocationList.Item(1), Integer)
                                        NQuakes.Quakes()(strID).Original.SeismicArea = CType(nLocationList.Item(2), Integer)
                                        NQuakes.Quakes()(strID).Original.SeismicSubArea = CType(nLocationList.Item(3), Integer)

                                End Select

                            End If

                            intColumn = intColumn + 1

                        Next strColumn

                    End If

                Next strLineWithText
            Catch objException As Exception

                blnData = False

                MDIGeneral.WriteDiagnostic("[2]Error in Import Data File.", "00D3BE001FC4A5C495")
                MDIGeneral.WriteDiagnostic(objException.Message, "00D3BE001FC4A5C495")
                MDIGeneral.WriteDiagnostic(objException.StackTrace, "00D3BE001FC4A5C495")

                ' Failures here count as a warning, not an error, and all events added in this
                ' call are discarded below.
                MDIGeneral.IncrementWarningCount()

                NQuakes.Quakes().Clear()

            Finally
                ' As in the USGS import, this runs after a failure too, when the cleared
                ' collection gives a count of 0.
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    m_strProcessMessage = "Taiwan Events processed: " & CStr(NQuakes.Quakes.Count)
                End If

            End Try
        End If

        MDIGeneral.WriteDiagnostic("Taiwan ImportDataFile has ended. " & CStr(NQuakes.Quakes.Count) & " records processed.", "00D3BE001FC4A5C495")
        NQuakes.FileParseSuccess = blnData

    End Sub

End Class

''' <summary>
''' Turns the rows that CJSONReader.GetNRCANRows extracts from an NRCAN JSON file into EQJob quake
''' entries, reading each field by its fixed position in the row.
''' </summary>
Public Class NRCANDataImport
    Private m_strProcessMessage As String

    ''' <summary>
    ''' Set only when the Try block completes, so after a failure it keeps its previous value.
    ''' </summary>
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        m_strProcessMessage = ""
    End Sub

    Public Sub SetOperationMode(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)

        MDIGeneral.OperationMode = Mode

    End Sub

    ''' <summary>
    ''' Each row is split on '|', and fields are read by index (0, 3, 4, 5, 6, 9, 10, 11, 13 and
    ''' 15), each as a key=value pair with the value after the first '='. A row with fewer than 16
    ''' fields throws and clears every event imported so far. The file-name check sits inside the
    ''' Try, so a blank name skips parsing but still sets the process message.
    ''' </summary>
    Public Sub ImportCanadianJSONFile(ByRef NQuakes As EQJob)

        Dim arLine As String()
        Dim arRowItems As String()
        Dim arValue As String()
        Dim arColumnNames As String()
        Dim arLongLatDepth As String()

        Dim dtEvent As Date

        Dim strKey As String = ""
        Dim strRef As String = ""

        Dim strLong As String = ""
        Dim strLat As String = ""

        Dim sbRowData As New System.Text.StringBuilder("")

        Dim strSourceCode As String = "NRCAN"

        Dim blnFirstDate As Boolean = False
        Dim blnFoundFelt As Boolean = False

        Dim blnData As Boolean = True

        Dim objReader As New CJSONReader
        Dim arRows As New List(Of String)

        Dim blnLocationStyle As Boolean = False
        Dim intLongTermLocationConfig As Integer = 0
        Dim fglLongTermFEGLStyle As FEGLPlaceStyles = 0
        Dim nLocationList As New List(Of Object)
        Dim strLocationAddition As String
        Dim blnAllEvents As Boolean = False

        fglLongTermFEGLStyle = CType(MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.genLocationStyle, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)

        blnLocationStyle = MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.TAIWDataImportFEGLDisplayOption, False)

        blnAllEvents = CBool(MDIGeneral.qvsConfig().GetParameterForID(QVSConfiguration.EnumSets.PValues.TAIWDataImportFFLFlagsAllTsunamiEvents, False))

        Dim strColumnName As String = ""

        MDIGeneral.WriteDiagnostic("NRCAN ImportDataFile has started.", "F54221DD115F33212626")

        Try

            If (NQuakes.StoreFileName.Trim > "") Then

                Dim arProperties() As String

                objReader.FileToParse = NQuakes.StoreFileName
                ' Set before GetNRCANRows so the reader returns full rows with all fields, which
                ' the fixed indexes below rely on.
                objReader.ReturnOnlyIDNumbers = False

                arRows = objReader.GetNRCANRows

                For Each strLine As String In arRows

                    arColumnNames = strLine.Split(New Char() {"|"c})

                    ' The entry is added with the values of fields 3 and 15 (held in strLat and
                    ' strLong), and the key Add returns is used for every later lookup of this
                    ' row.
                    strColumnName = arColumnNames(3)
                    arValue = strColumnName.Split(New Char() {"="c})
                    strLat = arValue(1)

                    strColumnName = arColumnNames(15)
                    arValue = strColumnName.Split(New Char() {"="c})
                    strLong = arValue(1)

                    strKey = NQuakes.Quakes().Add(strLat, strLong)

                    NQuakes.Quakes()(strKey).IsNew = True
                    NQuakes.Quakes()(strKey).Original.Version = Hex(1)

                    With NQuakes.Quakes()(strKey).Original

                        strColumnName = arColumnNames(0)
                        arValue = strColumnName.Split(New Char() {"="c})

                        ' The date value is split on spaces. Exactly six parts are rebuilt by
                        ' hand, and any other shape is handed to CDate.
                        arProperties = arValue(1).Trim.Split(New Char() {" "c})

                        If arProperties.Length = 6 Then

                            ' In VB an upper bound of 7 gives eight slots. Parts 3, 1, 2 and 4
                            ' become year, month, day and time, so "Sat Feb 04 2012 01:46:45 UTC"
                            ' becomes "2012-" & MonthNumber("Feb") & "-04T01:46:45.000Z".
                            Dim arDateTime(7) As String

                            arDateTime(0) = arProperties(3)
                            arDateTime(1) = "-"
                            arDateTime(2) = MonthNumber(arProperties(1))
                            arDateTime(3) = "-"
                            arDateTime(4) = arProperties(2)
                            arDateTime(5) = "T"
                            arDateTime(6) = arProperties(4)
                            arDateTime(7) = ".000Z"

                            strRef = String.Concat(arDateTime)

                        Else

                            ' The CDate path keeps seconds and appends ".000Z"; it throws if the
                            ' text is not a date, which ends the whole import.
                            dtEvent = CDate(arValue(1))
                            strRef = dtEvent.ToString("yyyy-MM-ddTHH:mm:ss") + ".000Z"

                        End If

                        NQuakes.Quakes()(strKey).Original.DateTimeIn = strRef

                        ' The date is read back from the record so that the file date bounds match
                        ' the record's own formatting. As in the other importers, the first row
                        ' sets LatestFileDate and each later row overwrites EarliestFileDate.
                        strRef = NQuakes.Quakes()(strKey).Original.EventDateAsString

                        If Not blnFirstDate Then

                            NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes()(strKey).EventID, strSourceCode, strRef)
                            NQuakes.EarliestFileDate = strRef

                            blnFirstDate = True
                            MDIGeneral.WriteDiagnostic("Latest date: " + strRef, "F54221DD115F33212626")
                        Else
                            NQuakes.EarliestFileDate = strRef
                        End If


                        strColumnName = arColumnNames(11)


                        arValue = strColumnName.Split(New Char() {"="c})

                        ' Any non-blank value in field 11 marks the event as felt. The flag is
                        ' reassigned on every row, so it never carries over.
                        If arValue(1).Trim > "" Then
                            blnFoundFelt = True
                        Else
                            blnFoundFelt = False
                        End If
                        NQuakes.Quakes()(strKey).Original.FeltFlag = blnFoundFelt

                        strColumnName = arColumnNames(4)

                        arValue = strColumnName.Split(New Char() {"="c})
                        ' Latitude and longitude come from fields 4 and 5, not from the fields 3
                        ' and 15 used to build the key.
                        NQuakes.Quakes()(strKey).Original.Latitude = Val(arValue(1))

                        strColumnName = arColumnNames(5)
                        arValue = strColumnName.Split(New Char() {"="c})

                        NQuakes.Quakes()(strKey).Original.Longitude = Val(arValue(1))

                        strColumnName = arColumnNames(9)

                        arValue = strColumnName.Split(New Char() {"="c})
                        NQuakes.Quakes()(strKey).Original.Magnitude = Val(arValue(1))

                        strColumnName = arColumnNames(10)
                        arValue = strColumnName.Split(New Char() {"="c})
                        NQuakes.Quakes()(strKey).Original.MagType = arValue(1)
                        NQuakes.Quakes()(strKey).Original.EnergyKJ = MDIGeneral.cCommon().MagnitudeToEnergyKJ(NQuakes.Quakes()(strKey).Original.Magnitude)

                        ' An "mw" type in any case keeps the magnitude as Mw. Other types are
                        ' converted, and unless the all-events setting is on, an out-of-range
                        ' conversion zeroes MagMw and EnergyMwKJ.
                        If arValue(1).ToLower = "mw" Then
                            NQuakes.Quakes()(strKey).Original.MagMw = NQuakes.Quakes()(strKey).Original.Magnitude
                            NQuakes.Quakes()(strKey).Original.EnergyMwKJ = NQuakes.Quakes()(strKey).Original.EnergyKJ
                        Else
                            NQuakes.Quakes()(strKey).Original.MagMw = MDIGeneral.cCommon().ConvertMagnitude(NQuakes.Quakes()(strKey).Original.Magnitude, NQuakes.Quakes()(strKey).Original.MagType)
                            NQuakes.Quakes()(strKey).Original.EnergyMwKJ = MDIGeneral.cCommon().MagnitudeToEnergyKJ(NQuakes.Quakes()(strKey).Original.MagMw)

                            If Not blnAllEvents Then

                                If MDIGeneral.cCommon().MagOutOfRange Then
                                    NQuakes.Quakes()(strKey).Original.MagMw = Decimal.Zero
                                    NQuakes.Quakes()(strKey).Original.EnergyMwKJ = Decimal.Zero
                                End If

                            End If

                        End If

                        strColumnName = arColumnNames(6)
                        arValue = strColumnName.Split(New Char() {"="c})
                        NQuakes.Quakes()(strKey).Original.Depth = Val(arValue(1))

                        ' NRCAN rows carry no status field here, so every event is stored as "U".
                        NQuakes.Quakes()(strKey).Original.Status = "U"


                        strColumnName = arColumnNames(13)
                        arValue = strColumnName.Split(New Char() {"="c})
                        ' Setting Length to 0 empties the builder reused across rows before the
                        ' place text of field 13 is loaded.
                        sbRowData.Length = 0

                        sbRowData.Append(arValue(1))
                        ' Commas in the place text become spaces, and a felt event gets a " {F}"
                        ' marker; NRCAN rows get no tsunami marker.
                        sbRowData.Replace(",", " ")

                        If blnFoundFelt Then
                            sbRowData.Append(" {F}")
                        End If

                        nLocationList.Clear()
                        ' Item 0 of the returned list is the location text, and items 1 to 3 are
                        ' the integer region, area and sub-area codes.
                        nLocationList = MDIGeneral.FEGL().ApplyStyleReturnAll(NQuakes.Quakes()(strKey).Original.Latitude, NQuakes.Quakes()(strKey).Original.Longitude, sbRowData.ToString, fglLongTermFEGLStyle, blnLocationStyle, strSourceCode)

                        .Location = CType(nLocationList.Item(0), String)
                        .SeismicRegion = CType(nLocationList.Item(1), Integer)
                        .SeismicArea = CType(nLocationList.Item(2), Integer)
                        .SeismicSubArea = CType(nLocationList.Item(3), Integer)

                    End With

                Next

            End If

            ' Reached only when every row parsed, so the count here is the number of rows
            ' imported.
            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                m_strProcessMessage = "NRCAN Events processed: " & CStr(NQuakes.Quakes.Count)
            End If

        Catch objException As Exception

            MDIGeneral.WriteDiagnostic("[2]Warning in Import NRCAN JSON data.", "F54221DD115F33212626")
            MDIGeneral.WriteDiagnostic(objException.Message, "F54221DD115F33212626")
            MDIGeneral.WriteDiagnostic(objException.StackTrace, "F54221DD115F33212626")

            blnData = False

            MDIGeneral.IncrementWarningCount()

            ' Any failure logs a warning, counts it, and clears all events, so a partly parsed
            ' file leaves the job empty with FileParseSuccess False.
            NQuakes.Quakes().Clear()

        End Try

        MDIGeneral.WriteDiagnostic("NRCAN ImportDataFile has ended. " & CStr(NQuakes.Quakes.Count) & " records processed.", "F54221DD115F33212626")
        NQuakes.FileParseSuccess = blnData

    End Sub
End Class

Public Class OGSDataImport
End Class

Public Class PSNSDataImport
End Class

Public Class SWISSDataImport
End Class

Public Class THAIDataImport
End Class
