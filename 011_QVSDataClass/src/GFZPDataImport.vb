Imports QVSConfiguration
Imports QVSConfiguration.EnumSets

''' <summary>
''' Imports the GFZ Potsdam (GEOFON) HTML event list into an EQJob. The rows follow the job's
''' first seek string; each row starts with its terminator string and holds the cells origin
''' time (linked to the event id), magnitude, latitude, longitude, depth, status and region.
''' </summary>
Public Class GFZPDataImport


#Region "Class Level Variables and Properties"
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

    Public Sub SetOperationMode(ByVal Mode As EnumSets.QVSOperationalMode)
        OperationMode = Mode
    End Sub

#End Region

    Public Sub ImportGFZPotsdamFile(ByRef NQuakes As EQJob)
        Dim strSourceCode As String = "GFZ"
        Dim bSuccess As Boolean = True
        Dim FirstDateDone As Boolean = False
        Dim ePlaceStyle As MireZa.FEGLPlaceStyles = CType(qvsConfig().GetParameterForID(PValues.genLocStyleGFZ, CType(0, MireZa.FEGLPlaceStyles)), MireZa.FEGLPlaceStyles)
        Dim strText As String
        Dim strRowStart As String = "<tr"
        Dim iStart As Integer

        If NQuakes.StoreFileName.Trim() > "" AndAlso My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then
            Try
                WriteDiagnostic("GFZ Potsdam HTML data import has started.", "GFZPImportFile")
                strText = My.Computer.FileSystem.ReadAllText(NQuakes.StoreFileName)
                ' Rows are read only after the list's opening marker when the job names one.
                If NQuakes.GetSeekString(0) IsNot Nothing AndAlso NQuakes.GetSeekString(0).Trim() > "" Then
                    iStart = strText.IndexOf(NQuakes.GetSeekString(0), StringComparison.OrdinalIgnoreCase)
                    If iStart >= 0 Then strText = strText.Substring(iStart + NQuakes.GetSeekString(0).Length)
                End If
                If NQuakes.TerminatorString.Trim() > "" Then strRowStart = NQuakes.TerminatorString.Trim()

                For Each strRow As String In strText.Split(New String() {strRowStart}, StringSplitOptions.RemoveEmptyEntries)
                    Dim mID As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(strRow, "id=([A-Za-z0-9]+)")
                    Dim cells As New List(Of String)
                    For Each mCell As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(strRow, "<td[^>]*>(.*?)</td>", Text.RegularExpressions.RegexOptions.Singleline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
                        cells.Add(Net.WebUtility.HtmlDecode(Text.RegularExpressions.Regex.Replace(mCell.Groups(1).Value, "<[^>]+>", "")).Replace(ChrW(160), " "c).Trim())
                    Next
                    If Not mID.Success OrElse cells.Count < 7 Then Continue For

                    Dim decLat As Decimal = GFZCoordinate(cells(2), "S")
                    Dim decLong As Decimal = GFZCoordinate(cells(3), "W")
                    Dim decMagnitude As Decimal = CDec(Val(cells(1).TrimStart("M"c, "m"c, " "c)))
                    Dim listItems As List(Of Object) = FEGL().ApplyStyleReturnAll(decLat, decLong, cells(6), ePlaceStyle, False, strSourceCode)
                    Dim strID As String = NQuakes.Quakes.Add(mID.Groups(1).Value, strSourceCode)
                    NQuakes.Quakes.Item(strID).IsNew = True

                    Dim Params As OriginalData = NQuakes.Quakes.Item(strID).Original
                    Params.Version = Hex(1)
                    Params.FeltFlag = False
                    Params.Status = If(cells(5) > "", cells(5).Substring(0, 1).ToUpper(), "U")
                    Params.DateTimeIn = CDate(cells(0)).ToString("yyyy-MM-ddTHH:mm:ss") & ".000Z"
                    If Not FirstDateDone Then
                        NQuakes.LatestFileDate = CheckDateOfFirstEvent(mID.Groups(1).Value, strSourceCode, Params.EventDateAsString)
                        NQuakes.EarliestFileDate = Params.EventDateAsString
                        FirstDateDone = True
                    Else
                        NQuakes.EarliestFileDate = Params.EventDateAsString
                    End If
                    Params.Latitude = decLat
                    Params.Longitude = decLong
                    Params.Depth = CDec(Val(cells(4)))
                    Params.Magnitude = decMagnitude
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
                WriteDiagnostic("[2]Error importing GFZ Potsdam data file.", "GFZPImportFile")
                WriteDiagnostic(ex.Message, "GFZPImportFile")
                IncrementErrorCount()
                NQuakes.Quakes().Clear()
            End Try
            If OperationMode = QVSOperationalMode.modeQVSProg Then
                m_strProcessMessage = "GFZ Potsdam Events processed: " & NQuakes.Quakes().Count()
            End If
        End If
        WriteDiagnostic("GFZ Potsdam import has ended. " & CStr(NQuakes.Quakes.Count) & " records processed.", "GFZPImportFile")
        NQuakes.FileParseSuccess = bSuccess
    End Sub

    ''' <summary>
    ''' Reads "12.34 S" or "-12.34" as a signed decimal; the given hemisphere letter
    ''' makes it negative.
    ''' </summary>
    Private Function GFZCoordinate(ByVal CellText As String, ByVal NegativeHemisphere As String) As Decimal
        Dim decValue As Decimal = CDec(Val(CellText))
        If CellText.TrimEnd().ToUpper().EndsWith(NegativeHemisphere) Then decValue = -Math.Abs(decValue)
        Return decValue
    End Function

End Class
