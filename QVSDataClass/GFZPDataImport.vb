Imports QVSConfiguration
Imports QVSConfiguration.EnumSets

''' <summary>
''' Imports the GFZ Potsdam (GEOFON) HTML event list into an EQJob through CHTMLTableFinder's
''' GFZP rows (id, datetime, mag, lat, lon, depth, status and place).
''' </summary>
Public Class GFZPDataImport


#Region "Class Level Variables and Properties"
    ''' <summary>
    ''' Filled only after an import attempt in modeQVSProg, so in any other mode it keeps its
    ''' earlier value.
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
    ''' Sets the shared OperationMode, which ImportGFZPotsdamFile reads after the import to decide
    ''' whether ProcessMessage gets the event count.
    ''' </summary>
    Public Sub SetOperationMode(ByVal Mode As EnumSets.QVSOperationalMode)
        OperationMode = Mode
    End Sub

#End Region

    Public Sub ImportGFZPotsdamFile(ByRef NQuakes As EQJob)
        Dim strSourceCode As String = "GFZ"
        Dim bSuccess As Boolean = True
        Dim FirstDateDone As Boolean = False
        Dim ePlaceStyle As MireZa.FEGLPlaceStyles = CType(qvsConfig().GetParameterForID(PValues.genLocStyleGFZ, MireZa.FEGLPlaceStyles.psAsIs), MireZa.FEGLPlaceStyles)
        Dim tableFinder As New CHTMLTableFinder

        ' A blank StoreFileName or a missing file imports nothing and still leaves
        ' FileParseSuccess True.
        If NQuakes.StoreFileName.Trim() > "" AndAlso My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then
            Try
                WriteDiagnostic("GFZ Potsdam HTML data import has started.", "6B1F0E9A3C2D48E7A5B0")
                ' The list starts at the job's first seek string and its rows at its terminator
                ' string; the table's end closes the last row.
                tableFinder.ProviderCode = "GFZP"
                tableFinder.FileToParse = NQuakes.StoreFileName
                tableFinder.FirstElementOfTable = NQuakes.GetSeekString(0)
                tableFinder(1) = NQuakes.TerminatorString
                ' After the split on the row marker, chunk 0 is the text before the first marker,
                ' so it is skipped.
                tableFinder.TableHasHeaderRows = True
                tableFinder.TerminatorPhrase = "</table>"

                For Each strRow As String In tableFinder.GetTableRows()
                    Dim cells As New Dictionary(Of String, String)
                    For Each strCell As String In strRow.Split("|"c)
                        ' Each cell is split at its first "=", and a later duplicate key
                        ' overwrites an earlier one. Cells with no "=", or with "=" as the first
                        ' character, are ignored.
                        If strCell.IndexOf("="c) > 0 Then cells(strCell.Substring(0, strCell.IndexOf("="c))) = strCell.Substring(strCell.IndexOf("="c) + 1).Trim()
                    Next
                    ' Rows without an id or datetime are skipped. Any other key that is missing
                    ' makes its lookup below throw KeyNotFoundException, which abandons the whole
                    ' file.
                    If Not cells.ContainsKey("id") OrElse Not cells.ContainsKey("datetime") Then Continue For

                    ' Val reads the leading number and gives 0 for unreadable text, so "lat=-12.3"
                    ' gives -12.3.
                    Dim decLat As Decimal = CDec(Val(cells("lat")))
                    Dim decLong As Decimal = CDec(Val(cells("lon")))
                    Dim decMagnitude As Decimal = CDec(Val(cells("mag")))
                    ' World mode is always False here. The result is read by position: the styled
                    ' place, then region, area and sub-area.
                    Dim listItems As List(Of Object) = FEGL().ApplyStyleReturnAll(decLat, decLong, cells("place"), ePlaceStyle, False, strSourceCode)
                    Dim strID As String = NQuakes.Quakes.Add(cells("id"), strSourceCode)
                    NQuakes.Quakes.Item(strID).IsNew = True

                    Dim Params As OriginalData = NQuakes.Quakes.Item(strID).Original
                    Params.Version = Hex(1)
                    Params.FeltFlag = False
                    ' The status becomes its first letter upper-cased, so "manual" gives "M". A
                    ' missing or empty status gives "U".
                    Params.Status = If(cells.ContainsKey("status") AndAlso cells("status") > "", cells("status").Substring(0, 1).ToUpper(), "U")
                    ' The time is parsed with CDate under the current culture and rewritten to
                    ' seconds with a fixed ".000Z" fraction. Text that cannot be parsed throws and
                    ' abandons the file.
                    Params.DateTimeIn = CDate(cells("datetime")).ToString("yyyy-MM-ddTHH:mm:ss") & ".000Z"
                    If Not FirstDateDone Then
                        NQuakes.LatestFileDate = CheckDateOfFirstEvent(cells("id"), strSourceCode, Params.EventDateAsString)
                        FirstDateDone = True
                    End If
                    ' Every row overwrites this value, so the last row read becomes the earliest
                    ' date. Rows are therefore taken to be newest first.
                    NQuakes.EarliestFileDate = Params.EventDateAsString
                    Params.Latitude = decLat
                    Params.Longitude = decLong
                    Params.Depth = CDec(Val(cells("depth")))
                    Params.Magnitude = decMagnitude
                    ' The table carries no magnitude type, so every event gets "M" and is
                    ' converted from it.
                    Params.MagType = "M"
                    Params.EnergyKJ = cCommon().MagnitudeToEnergyKJ(decMagnitude)
                    Params.MagMw = cCommon().ConvertMagnitude(decMagnitude, Params.MagType)
                    Params.EnergyMwKJ = cCommon().MagnitudeToEnergyKJ(Params.MagMw)
                    Params.Location = CType(listItems(0), String)
                    Params.SeismicRegion = CType(listItems(1), Integer)
                    Params.SeismicArea = CType(listItems(2), Integer)
                    Params.SeismicSubArea = CType(listItems(3), Integer)
                Next
            Catch ex As Exception
                bSuccess = False
                WriteDiagnostic("[2]Error importing GFZ Potsdam data file.", "6B1F0E9A3C2D48E7A5B0")
                WriteDiagnostic(ex.Message, "6B1F0E9A3C2D48E7A5B0")
                IncrementErrorCount()
                ' A failure clears events already added from earlier rows, so the job is left
                ' empty.
                NQuakes.Quakes().Clear()
            End Try
            ' This sits outside the Try, so it also runs after a failure and then reports 0.
            If OperationMode = QVSOperationalMode.modeQVSProg Then
                m_strProcessMessage = "GFZ Potsdam Events processed: " & NQuakes.Quakes().Count()
            End If
        End If
        WriteDiagnostic("GFZ Potsdam import has ended. " & CStr(NQuakes.Quakes.Count) & " records processed.", "6B1F0E9A3C2D48E7A5B0")
        NQuakes.FileParseSuccess = bSuccess
    End Sub

End Class
