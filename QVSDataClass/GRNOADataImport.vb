' Streams an NOA XML event feed from the job's StoreFileName with an XmlTextReader and fills the
' job's Quakes collection, one entry per item element. Reading is a small state machine over
' shared locals. A start tag picks a field name in strTagName, the following text node is stored
' into the entry keyed by strMyQHD, and each end tag clears the name. The id text creates the
' entry, so it must come before the other fields of its item. The closing item tag adds FEGL
' region codes and ends the item. Any exception empties the job's Quakes collection and marks the
' parse as failed with a warning.
Imports System.Text
Imports System.Xml
Imports MireZa
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets


Public Class GRNOADataImport

#Region "Class Level Variables and Properties"
    ''' <summary>
    ''' This is filled only after a read that completes in modeQVSProg.
    ''' </summary>
    Private m_strProcessMessage As String = ""

    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    ''' <summary>
    ''' Writes the OperationMode value checked after the read loop, so call it before
    ''' ImportNOAXMLFile.
    ''' </summary>
    Public Sub SetOperationMode(ByVal Mode As EnumSets.QVSOperationalMode)
        OperationMode = Mode
    End Sub

#End Region

    Public Sub ImportNOAXMLFile(ByRef NQuakes As EQJob)
        Dim DelimPt As Char() = Nothing
        Dim DelimSp As Char() = Nothing
        Dim IsNewData As Boolean = False
        Dim ParamValues As DataTable = New DataTable
        Dim ParamView As DataView = Nothing
        Dim intMo As Integer = 0
        Dim strParse As List(Of String) = New List(Of String)
        Dim strDatePart As String() = Nothing
        Dim strTimePart As String() = Nothing
        Dim listItems As List(Of Object) = New List(Of Object)
        Dim reader As XmlTextReader = Nothing
        Dim fullParam As StringBuilder = New StringBuilder("")
        Dim strTagName As String = ""
        Dim strText As String = ""
        Dim strDate As String = ""
        Dim strTime As String = ""
        Dim strMag As String = ""
        Dim strLocation As String = ""
        Dim strLat As String = ""
        Dim strLon As String = ""
        Dim strDepth As String = ""
        Dim strMyQHD As String = ""
        Dim ePlaceStyle As MireZa.FEGLPlaceStyles = 0
        Dim strFirst As String = ""
        Dim strLast As String = ""
        Dim strEventDateTime As String = ""
        Dim bFirstDateDone As Boolean = False
        Dim bIsWorld As Boolean = False
        Dim bSpecialArea As Boolean = False
        Dim bInItem As Boolean = False
        Dim bLarge As Boolean = False
        Dim bSuccess As Boolean = True

        ' The NOA default place style is psFEOnly.
        ePlaceStyle = CType(qvsConfig().GetParameterForID(PValues.genLocationStyle, FEGLPlaceStyles.psFEOnly), FEGLPlaceStyles)
        bIsWorld = CType(qvsConfig().GetParameterForID(PValues.WorldWideEventMode, False), Boolean)
        bLarge = CType(qvsConfig().GetParameterForID(PValues.LargeQuakeMode, False), Boolean)

        WriteDiagnostic("NOA XML ImportDataFile has started.", "D06BBEE1C184471B3F62")

        If NQuakes.StoreFileName.Trim() > "" Then
            'The actual file should have been copied into the StoreFileName property
            If My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then
                Try
                    reader = New XmlTextReader(NQuakes.StoreFileName)
                    ' Whitespace between tags is not reported, so the text case only sees field
                    ' content.
                    reader.WhitespaceHandling = WhitespaceHandling.None
                    Do While (reader.Read())
                        Select Case reader.NodeType
                            Case XmlNodeType.Element
                                ' Names are compared in lower case and include any prefix, so
                                ' geo:lat and geo:long match as written. The tags description,
                                ' pubdate and title only pick a field inside an item, which keeps
                                ' channel-level tags of the same names from being read. The other
                                ' tags set their name anywhere, but their text is only used inside
                                ' an item.
                                Select Case reader.Name.ToLower()
                                    Case "description" 'wsp:description
                                        If bInItem = True Then
                                            strTagName = "descr"
                                        End If
                                    Case "eqdepth"
                                        strTagName = "depth"
                                    Case "geo:lat"
                                        strTagName = "lat"
                                    Case "geo:long"
                                        strTagName = "lon"
                                    Case "id"
                                        strTagName = "quake_id"
                                    Case "item"
                                        ' bInItem stays True until the closing item tag.
                                        bInItem = True
                                    Case "mag"
                                        strTagName = "mag"
                                    Case "pubdate"
                                        If bInItem = True Then
                                            strTagName = "event_date"
                                        End If
                                    Case "title"
                                        If bInItem = True Then
                                            strTagName = "location"
                                        End If
                                End Select
                            Case XmlNodeType.Text
                                ' Every field here writes through strMyQHD, the key set by the
                                ' last id text. Fields that appear before an item's id would
                                ' therefore land on the previous entry.
                                If bInItem = True Then
                                    Select Case strTagName
                                        Case "depth"
                                            NQuakes.Quakes().Item(strMyQHD).Original.Depth = Val(reader.Value)
                                        ' The description is only a check. Its first token with
                                        ' slashes turned to dashes and its second token as the
                                        ' time (for example YYYY/MM/DD and 12:34:56) give
                                        ' YYYY-MM-DDT12:34:56.000Z, which is compared with the
                                        ' stored event date. When they differ and a debugger is
                                        ' attached, execution pauses. Text with fewer than two
                                        ' tokens throws and fails the file.
                                        Case "descr"
                                            fullParam.Length = 0
                                            strParse.Clear()
                                            DelimSp = {" "c}
                                            strParse.AddRange(reader.Value.Trim().Split(DelimSp))
                                            fullParam.Append(strParse(0))
                                            fullParam.Replace("/", "-")
                                            fullParam.Append("T" + strParse(1) + ".000Z")
                                            If (NQuakes.Quakes.Item(strMyQHD).Original.EventDateAsString <> fullParam.ToString()) Then
                                                If Debugger.IsAttached Then Debugger.Break()
                                            End If
                                        Case "quake_id"
                                            ' The id is upper-cased and stored under the bbnet
                                            ' source. The entry is then reached as BBNET followed
                                            ' by that id, marked new, and given version 1, no felt
                                            ' flag and status R.
                                            NQuakes.Quakes().Add(reader.Value.ToUpper(), "bbnet")
                                            strMyQHD = "BBNET" & reader.Value.ToUpper()
                                            NQuakes.Quakes(strMyQHD).IsNew = True
                                            NQuakes.Quakes.Item(strMyQHD).Original.Version = Hex(1)
                                            NQuakes.Quakes.Item(strMyQHD).Original.FeltFlag = False
                                            NQuakes.Quakes.Item(strMyQHD).Original.Status = "R"

                                        ' The value is read as day/month/year followed by a time,
                                        ' and the date parts are reversed: DD/MM/YYYY 12:34:56
                                        ' becomes YYYY-MM-DDT12:34:56.000Z.
                                        Case "event_date"
                                            fullParam.Length = 0
                                            strParse.Clear()
                                            DelimSp = {" "c}
                                            strParse.AddRange(reader.Value.Split(DelimSp))
                                            DelimPt = {"/"c}
                                            strDatePart = strParse(0).Split(DelimPt)
                                            fullParam.Append(strDatePart(2) & "-" & strDatePart(1) & "-" & strDatePart(0) & "T" & strParse(1) & ".000Z")
                                            NQuakes.Quakes().Item(strMyQHD).Original.DateTimeIn = fullParam.ToString()
                                            strEventDateTime = NQuakes.Quakes().Item(strMyQHD).Original.EventDateAsString
                                            ' The first item's date goes through
                                            ' CheckDateOfFirstEvent into LatestFileDate. Each item
                                            ' overwrites EarliestFileDate, so it ends as the last
                                            ' item's date.
                                            If (bFirstDateDone = False) Then
                                                NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes.Item(strMyQHD).EventID(), "bbnet", strEventDateTime)
                                                NQuakes.EarliestFileDate = strEventDateTime
                                                bFirstDateDone = True
                                                WriteDiagnostic("Latest date: " & strEventDateTime, "D06BBEE1C184471B3F62")
                                            Else
                                                NQuakes.EarliestFileDate = strEventDateTime
                                            End If
                                        Case "lat"
                                            NQuakes.Quakes().Item(strMyQHD).Original.Latitude = Val(reader.Value)
                                        Case "lon"
                                            NQuakes.Quakes().Item(strMyQHD).Original.Longitude = Val(reader.Value)
                                        Case "mag"
                                            ' The text is expected as a number and a type
                                            ' separated by a space, such as 4.2 ML. The number
                                            ' goes through Val and the type is stored as given. A
                                            ' value with no space throws and fails the file.
                                            strParse.Clear()
                                            DelimSp = {" "c}
                                            strParse.AddRange(reader.Value.Split(DelimSp))
                                            NQuakes.Quakes().Item(strMyQHD).Original.Magnitude = CType(Val(strParse(0)), Decimal)
                                            NQuakes.Quakes().Item(strMyQHD).Original.MagType = strParse(1)

                                            'The calculations below are unfortunately made several times. The NOA data interface is ideal for resolving the MT problem at a later date.
                                            NQuakes.Quakes().Item(strMyQHD).Original.EnergyKJ = cCommon().MagnitudeToEnergyKJ(NQuakes.Quakes().Item(strMyQHD).Original.Magnitude)

                                            If NQuakes.Quakes().Item(strMyQHD).Original.MagType = "Mw" Then
                                                NQuakes.Quakes.Item(strMyQHD).Original.MagMw = NQuakes.Quakes.Item(strMyQHD).Original.Magnitude
                                                NQuakes.Quakes.Item(strMyQHD).Original.EnergyMwKJ = NQuakes.Quakes.Item(strMyQHD).Original.EnergyKJ
                                            Else
                                                NQuakes.Quakes.Item(strMyQHD).Original.MagMw = cCommon().ConvertMagnitude(NQuakes.Quakes.Item(strMyQHD).Original.Magnitude, NQuakes.Quakes.Item(strMyQHD).Original.MagType)

                                                NQuakes.Quakes.Item(strMyQHD).Original.EnergyMwKJ = cCommon().MagnitudeToEnergyKJ(NQuakes.Quakes.Item(strMyQHD).Original.MagMw)

                                                If bLarge = False Then
                                                    If cCommon().MagOutOfRange Then
                                                        NQuakes.Quakes.Item(strMyQHD).Original.MagMw = 0.0D
                                                        NQuakes.Quakes.Item(strMyQHD).Original.EnergyMwKJ = 0.0D
                                                    End If
                                                End If
                                            End If
                                        Case "location" 'This is what starts with a number (the magnitude result).
                                            ' The title starts with the magnitude and a comma.
                                            ' Only the text between the first and second comma is
                                            ' kept, so a title 3.1, A, B gives A. A title without
                                            ' a comma is kept whole.
                                            If reader.Value.Contains(",") Then
                                                strParse.Clear()
                                                DelimSp = {","c}
                                                strParse.AddRange(reader.Value.Split(DelimSp))
                                                NQuakes.Quakes().Item(strMyQHD).Original.Location = strParse(1).Trim()
                                            Else
                                                NQuakes.Quakes().Item(strMyQHD).Original.Location = reader.Value.Trim()
                                            End If
                                    End Select
                                End If
                            Case XmlNodeType.EndElement
                                ' Clearing the name at every closing tag stops text after a nested
                                ' tag from being stored as the previous field.
                                strTagName = ""
                                Select Case reader.Name.ToLower()
                                    Case "item"
                                        ' Region codes come from the stored coordinates and title
                                        ' place. Only indexes 1 to 3 of the result are used, so
                                        ' the place name from the title stays as read.
                                        listItems.Clear()
                                        listItems = FEGL().ApplyStyleReturnAll(NQuakes.Quakes(strMyQHD).Original.Latitude, NQuakes.Quakes(strMyQHD).Original.Longitude, NQuakes.Quakes().Item(strMyQHD).Original.Location(), ePlaceStyle, bIsWorld, "GRNOA")
                                        NQuakes.Quakes().Item(strMyQHD).Original.SeismicRegion = CType(listItems(1), Integer)
                                        NQuakes.Quakes().Item(strMyQHD).Original.SeismicArea = CType(listItems(2), Integer)
                                        NQuakes.Quakes().Item(strMyQHD).Original.SeismicSubArea = CType(listItems(3), Integer)
                                        bInItem = False
                                End Select
                        End Select

                    Loop

                    ' The reader is closed here on success and in the Catch on failure.
                    reader.Close()

                    ' The message is set only when the whole file was read without an exception.
                    If OperationMode = QVSOperationalMode.modeQVSProg Then
                        m_strProcessMessage = "NOA Events processed: " & NQuakes.Quakes().Count()
                    End If

                Catch ex As Exception
                    WriteDiagnostic("[2]Warning in Import NOA XML data.", "D06BBEE1C184471B3F62")
                    WriteDiagnostic(ex.Message, "D06BBEE1C184471B3F62")
                    WriteDiagnostic(ex.StackTrace, "D06BBEE1C184471B3F62")
                    If reader IsNot Nothing Then
                        reader.Close()
                    End If
                    bSuccess = False
                    ' A failed NOA read counts as a warning rather than an error, and every entry
                    ' added so far is removed.
                    IncrementWarningCount()

                    NQuakes.Quakes().Clear()
                End Try
            End If
        End If

        ' The earliest date is logged only after success. The record count is logged either way
        ' and is 0 after a failure.
        If bSuccess Then
            WriteDiagnostic("Earliest date: " & NQuakes.EarliestFileDate, "D06BBEE1C184471B3F62")
        End If
        WriteDiagnostic("NOA XML ImportDataFile has ended. " & NQuakes.Quakes().Count() & " records processed.", "D06BBEE1C184471B3F62")

        ' A blank name or missing file skips the Try and still reports success with no quakes.
        NQuakes.FileParseSuccess = bSuccess
    End Sub


End Class
