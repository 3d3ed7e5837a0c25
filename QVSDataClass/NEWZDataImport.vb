' Loads GeoNet New Zealand events into the job's Quakes collection from two inputs: an optional
' felt list, read through CJSONReader as bare event IDs, and the main comma-separated event file,
' whose rows ImportGeoNetCSVFile gets from ProcessCSVFile with the header dropped. Each row
' becomes one "newz" event. Its time is normalised to a millisecond UTC string, its magnitude is
' converted, and its place and seismic region come from FEGL. The first row sets LatestFileDate
' and every row overwrites EarliestFileDate, so these names only fit a file ordered newest first.
' Any exception empties Quakes and reports FileParseSuccess as False.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets
Imports System.Windows.Forms
Imports QVSEventsHandlerClass
Imports System
Imports System.IO
Imports MireZa
Imports System.Collections.Generic
Imports QuavoVo

Public Class NEWZDataImport
    ''' <summary>
    ''' Stays empty unless the import runs in modeQVSProg, where it receives the processed-event
    ''' count text.
    ''' </summary>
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


    'method for importing NZ info file;  
    Public Sub ImportGeoNetCSVFile(ByRef NQuakes As EQJob)
        Dim NZReader As CJSONReader = New CJSONReader
        Dim eventsList As List(Of String) = New List(Of String)
        Dim ErrorsFound As Boolean
        Dim strMagType As String
        Dim blnFirstEvent As Boolean = False
        Dim blnRtnFlag As Boolean = True
        Dim blnSkipFeltCheck As Boolean = False
        Dim blnNoFeltIndicatorData As Boolean = False
        Dim blnLegacyItemCodes As Boolean = False
        Dim Row() As String = Nothing
        Dim Rows As List(Of String()) 'List of rows with fields in each row
        Dim intDotPos As Integer = 0
        Dim strEventDate As String = ""
        Dim strEventId As String = ""
        Dim strMessage As String = ""
        Dim strEventTime As String = ""
        Dim strSource As String = "NEWZ"
        Dim PlaceStyle As FEGLPlaceStyles = FEGLPlaceStyles.psAsIs
        Dim DataList As List(Of Object) = New List(Of Object)
        Dim blnProcessStores As Boolean = False

        PlaceStyle = CType(QVSConfig.GetParameterForID(PValues.genLocStyleNZ, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)
        blnProcessStores = QVSConfig.GetParameterForID(PValues.DoITCVS_Stores, False)
        blnLegacyItemCodes = QVSConfig.GetParameterForID(PValues.ItemCodesLegacyFormat, False)

        Call WriteDiagnostic("NEWZ ImportDataFile has started.", "D06BBEE1C184471B3F62")
        Try ' This try catches all exceptions thrown in the read of the files.
            ' If the felt file is named but does not exist, blnNoFeltIndicatorData stays False and
            ' eventsList stays empty, so every FeltFlag still comes out False.
            If NQuakes.SecondStoreFileName.Trim > "" Then
                If My.Computer.FileSystem.FileExists(NQuakes.SecondStoreFileName) Then
                    NZReader.FileToParse = NQuakes.SecondStoreFileName
                    NZReader.ReturnOnlyIDNumbers = True
                    eventsList = NZReader.GetNZJSONRows
                    Call WriteDiagnostic("Felt list contains " & eventsList.Count.ToString & " rows.", "D06BBEE1C184471B3F62")
                    If eventsList.Count = 0 Then blnNoFeltIndicatorData = True
                End If
            Else
                blnNoFeltIndicatorData = True
            End If

            ' If the name is set but no such file exists, TextFieldParser throws
            ' FileNotFoundException, and the outer Catch turns this into an empty, failed import.
            If NQuakes.StoreFileName.Trim > "" Then
                'Create and read the csv file
                Rows = ProcessCSVFile(NQuakes.StoreFileName, True, ErrorsFound)
                If ErrorsFound Then
                    Call WriteDiagnostic("[3]Warning: malformed lines were skipped in " & NQuakes.StoreFileName, "D06BBEE1C184471B3F62")
                    Call IncrementWarningCount()
                End If

                'Process the rows in the CVS file
                For Each Row In Rows
                    ' Row(0) is the event ID; Add returns the key for reaching the new event, and
                    ' the same ID is looked up in the felt list below.
                    strEventId = NQuakes.Quakes.Add(Row(0), "newz")
                    NQuakes.Quakes(strEventId).IsNew = True
                    Dim Origin As OriginalData = NQuakes.Quakes(strEventId).Original

                    If blnNoFeltIndicatorData = False Then
                        Origin.FeltFlag = eventsList.Contains(Row(0))
                    Else
                        Origin.FeltFlag = False
                    End If

                    Origin.Version = Hex(1)

                    'Parse and save EventTime if it is first event
                    strEventTime = Row(2).TrimEnd("Z"c)
                    ' Times are brought to the 23-character form yyyy-MM-ddTHH:mm:ss.fff before
                    ' the Z is added back. A 19-character time with no dot gets .000, and a
                    ' 16-character one gets :00.000. A short fraction such as .5 is zero-padded to
                    ' .500. Times of 23 characters or more are kept as they are, and any other
                    ' length without a dot throws.
                    If strEventTime.Length < 23 Then
                        intDotPos = InStrRev(strEventTime, ".")
                        If intDotPos = 0 Then
                            If strEventTime.Length = 19 Then 'The exact length of the string when the milliseconds are missing.
                                strEventTime = strEventTime & ".000"
                            ElseIf strEventTime.Length = 16 Then 'The seconds are missing as well.
                                strEventTime = strEventTime & ":00.000"
                            Else
                                Throw New FormatException("Unexpected event time format: " & Row(2))
                            End If
                        Else
                            strEventTime = strEventTime.PadRight(23, "0"c)
                        End If
                    End If
                    If Not strEventTime.EndsWith("Z") Then strEventTime = strEventTime & "Z"
                    Origin.DateTimeIn = strEventTime
                    strEventDate = Origin.EventDateAsString
                    ' blnFirstEvent starts False here and turns True after the first row.
                    If Not blnFirstEvent Then
                        NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes(strEventId).EventID, strSource, strEventDate)
                        NQuakes.EarliestFileDate = strEventDate
                        Call WriteDiagnostic("Event date first encountered is: " & strEventDate, "D06BBEE1C184471B3F62")
                        blnFirstEvent = True
                        Call WriteDiagnostic("Latest date: " & NQuakes.LatestFileDate, "D06BBEE1C184471B3F62")
                    Else
                        NQuakes.EarliestFileDate = strEventDate
                        Call WriteDiagnostic("Earliest event date is now: " & strEventDate, "D06BBEE1C184471B3F62")
                    End If

                    Origin.Latitude = Val(Row(5))                                            'Latitude
                    Origin.Longitude = Val(Row(4))                                           'Longitude
                    Origin.Magnitude = Val(Row(6))

                    ' The type is compared in lower case, so Mw(mb) in any letter case is stored
                    ' as Mw; every other type is upper-cased, e.g. ml becomes ML, before
                    ' ConvertMagnitude uses it.
                    strMagType = Row(8).ToLower
                    If strMagType = "mw(mb)" Then
                        Origin.MagType = "Mw"
                    Else
                        Origin.MagType = Row(8).ToUpper
                    End If
                    Origin.EnergyKJ = cCommon.MagnitudeToEnergyKJ(Origin.Magnitude)
                    Origin.MagMw = cCommon.ConvertMagnitude(Origin.Magnitude, Origin.MagType)
                    Origin.EnergyMwKJ = cCommon.MagnitudeToEnergyKJ(Origin.MagMw)

                    ' MagOutOfRange is read from cCommon straight after the conversion. Outside
                    ' the legacy item-code format, an out-of-range result zeroes both Mw values.
                    If Not blnLegacyItemCodes _
                        AndAlso cCommon.MagOutOfRange Then
                        Origin.MagMw = 0
                        Origin.EnergyMwKJ = 0
                    End If

                    Origin.Depth = Val(Row(7))                                              'Depth

                    ' Status is the upper-cased first letter of Row(11), or of Row(12) when
                    ' Row(11) is blank, with strEventTime reused to hold it. If both are empty,
                    ' Substring throws, and the Catch clears the whole import.
                    If Row(11).Trim = "" Then
                        strEventTime = Row(12).Substring(0, 1).ToUpper
                    Else
                        strEventTime = Row(11).Substring(0, 1).ToUpper                      'Other ID
                    End If

                    Origin.Status = strEventTime
                    Origin.NumberOfStations = Val(Row(15))

                    DataList.Clear()
                    ' No place text is passed, so the location comes entirely from FEGL's lookup
                    ' on the coordinates in the configured NZ style; the returned list holds
                    ' location, region, area and sub-area in that order.
                    DataList = FEGL.ApplyStyleReturnAll(Origin.Latitude, Origin.Longitude, "", PlaceStyle, blnProcessStores, strSource)
                    Origin.Location = DataList(0)
                    Origin.SeismicRegion = DataList(1)
                    Origin.SeismicArea = DataList(2)
                    Origin.SeismicSubArea = DataList(3)
                    If blnSkipFeltCheck Then _
                        Origin.Location &= " {F}"

                    ' An event counts as revised when Row(3) lies more than one day after the
                    ' event date: 30 hours later sets Revised, 20 hours later does not.
                    If CDate(Row(3)).ToOADate > CDate(strEventDate).AddDays(1).ToOADate Then Origin.Revised = True

                    'Clean house
                    Origin = Nothing

                Next
            End If

            strMessage = "GeoNet (NZ) Events processed: " & NQuakes.Quakes.Count
            If OperationMode = QVSOperationalMode.modeQVSProg Then
                m_strProcessMessage = strMessage
            End If

        Catch ex As Exception
            ' strMessage is still empty here, so the closing diagnostic writes an empty line after
            ' a failure.
            Call WriteDiagnostic("[2]Warning in Import NZ data.", "D06BBEE1C184471B3F62")
            Call WriteDiagnostic(ex.Message, "D06BBEE1C184471B3F62")
            Call WriteDiagnostic(ex.StackTrace, "D06BBEE1C184471B3F62")
            blnRtnFlag = False
            Call IncrementWarningCount()

            'Since we're already at the earthquake loop processing...
            NQuakes.Quakes.Clear()
        End Try

        Call WriteDiagnostic("GeoNet (NZ) ImportDataFile has ended. " & NQuakes.Quakes.Count & " records processed.", "D06BBEE1C184471B3F62")
        Call WriteDiagnostic(strMessage, "D06BBEE1C184471B3F62")
        NQuakes.FileParseSuccess = blnRtnFlag
    End Sub

    'Read the rows of the csv file
    'into a list
    Private Function ProcessCSVFile(FileName As String, Header As Boolean, ByRef ErrorsFound As Boolean) As List(Of String())
        ' Fields are split on commas with quoted fields honoured, so a comma inside quotes stays
        ' within one field.
        Dim CSVReader As New FileIO.TextFieldParser(FileName)
        CSVReader.TextFieldType = FileIO.FieldType.Delimited
        CSVReader.Delimiters = New String() {","}
        CSVReader.HasFieldsEnclosedInQuotes = True
        Dim IsHeader As Boolean = True 'Throw header away
        Dim currentRow() As String
        Dim ErrorLine As Integer = 0
        Dim Rows As New List(Of String())

        ' When Header is True, the first row read without error is discarded; if the header line
        ' itself is malformed, the next good line is discarded instead.
        IsHeader = Header
        While Not CSVReader.EndOfData
            Try
                currentRow = CSVReader.ReadFields
                If Not IsHeader Then
                    Rows.Add(currentRow)
                Else
                    IsHeader = False
                End If
            Catch ex As FileIO.MalformedLineException
                ' The bad line is skipped and reading continues; ErrorsFound is only ever set to
                ' True, so the caller's variable must start False.
                ErrorsFound = True
            End Try
        End While
        ' Any other exception from ReadFields skips Close and Dispose and passes to the caller's
        ' Catch.
        CSVReader.Close()
        CSVReader.Dispose()

        Return Rows
    End Function

End Class
