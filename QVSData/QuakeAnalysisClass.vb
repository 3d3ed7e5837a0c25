Imports System.Data.SqlServerCe
Imports System.Globalization
Imports QVSConfiguration

''' <summary>
''' The engine of the Earthquake Data Assembler (QuakeAnalysis). The form sets the inputs, calls
''' PerformDataAnalysis and shows the outputs: the returned rows in its grid and RowsTable in its
''' chart.
''' A List run (SelectedPeriod 0) returns the events between the list start and end dates, its
''' first row being the column names. A grouped run (1 Day, 2 Week, 3 Month, 4 Quarter, 5 Year)
''' returns one row per period with the count of quakes (per magnitude band unless
''' NoMagnitudeBanding), and as asked the energy, the period's magnitude equivalent and the stress
''' loading; its column names and the totals row are in HeaderArray.
''' The first selected table gives the events up to and including the split date or period, the
''' second those after it; a table given alone gives the whole range.
''' </summary>
Public Class QuakeAnalysisClass

#Region "Variables"
    ' Outputs
    Private m_bSuccess As Boolean
    Private m_strOutputMessage As String
    Private m_listHeader As List(Of String())
    Private m_listRows As List(Of String())
    Private m_dtRows As DataTable

    ' Working values of a run
    Private m_cYears As AnalysisYears
    Private m_listBands As List(Of Integer)
    Private m_ndecDivisor As Decimal

    Private Const DATE_ONLY As String = "yyyy-MM-dd"
#End Region

    Public Sub New()
        ClearAll()
    End Sub

    ''' <summary>
    ''' Puts every input back to its starting value and empties the outputs.
    ''' </summary>
    Public Sub ClearAll()
        SeismicAreaType = 0
        SelectedPeriod = 0
        GlobalCalc = False
        SelectedSeismicCodes = New List(Of Integer)
        MinMagnitude = 0D
        MaxMagnitude = 10D
        NoMagnitudeBanding = True
        ConvertEnergyValues = False
        ScaleFactor = EnumSets.analysisScaleFactor.scaleMega
        PeriodMagnitudeEquivalent = False
        CalculateEnergy = False
        FirstSelectedTable = ""
        SecondSelectedTable = ""
        ListStartDate = ""
        ListEndDate = ""
        ListSplitDate = ""
        PeriodStartDay = 1
        PeriodStartWeek = 1
        PeriodStartMonth = 1
        PeriodStartQtr = 1
        PeriodStartYear = Date.Today.Year
        PeriodSplitDay = 365
        PeriodSplitWeek = 52
        PeriodSplitMonth = 12
        PeriodSplitQtr = 4
        PeriodSplitYear = Date.Today.Year
        PeriodEndDay = 365
        PeriodEndWeek = 52
        PeriodEndMonth = 12
        PeriodEndQtr = 4
        PeriodEndYear = Date.Today.Year
        GroupSelectedOnly = False
        CalculateStress = False
        StressLoadingMultiplier = 1.3D
        StressAveragePeriod = 0

        m_bSuccess = False
        m_strOutputMessage = ""
        m_listHeader = New List(Of String())
        m_listRows = New List(Of String())
        m_dtRows = New DataTable
    End Sub

#Region "Inputs"
    ''' <summary>
    ''' The element list the codes come from: 0 seismic regions (SeismicRegion), 1 geographic areas
    ''' (SeismicArea), 2 geographic sub areas (SeismicSubArea).
    ''' </summary>
    Public Property SeismicAreaType As Integer

    ''' <summary>
    ''' 0 List, 1 Day, 2 Week, 3 Month, 4 Quarter, 5 Year (the ItemData of the form's period list).
    ''' </summary>
    Public Property SelectedPeriod As Integer

    ''' <summary>
    ''' True takes every event, whatever its region codes.
    ''' </summary>
    Public Property GlobalCalc As Boolean

    Public Property SelectedSeismicCodes As List(Of Integer)
    Public Property MinMagnitude As Decimal
    Public Property MaxMagnitude As Decimal

    ''' <summary>
    ''' True counts all magnitudes together ("Count"); False counts each whole magnitude band
    ''' ("Count-M5" holds 5.0 to 5.99, "Count-M9" holds 9.0 and above).
    ''' </summary>
    Public Property NoMagnitudeBanding As Boolean

    ''' <summary>
    ''' True computes each energy from the magnitude converted to Mw (mb, ML, Ms, Md) as the imports
    ''' do for MagMw.
    ''' </summary>
    Public Property ConvertEnergyValues As Boolean

    ''' <summary>
    ''' The unit of the energy and stress values shown: kilojoules to exajoules.
    ''' </summary>
    Public Property ScaleFactor As EnumSets.analysisScaleFactor

    ''' <summary>
    ''' True adds the magnitude of one quake releasing the period's whole energy ("MagEquiv").
    ''' </summary>
    Public Property PeriodMagnitudeEquivalent As Boolean

    Public Property CalculateEnergy As Boolean

    ''' <summary>
    ''' The table of the earlier data, "" when none.
    ''' </summary>
    Public Property FirstSelectedTable As String

    ''' <summary>
    ''' The table of the later data, "" when none.
    ''' </summary>
    Public Property SecondSelectedTable As String

    ''' <summary>
    ''' The list dates are Zulu date texts (yyyy-MM-ddTHH:mm:ss.fffZ); only their days count. The
    ''' start and end days are included, and the split day is the last day of the first table.
    ''' </summary>
    Public Property ListStartDate As String

    Public Property ListEndDate As String
    Public Property ListSplitDate As String

    ''' <summary>
    ''' Days run 1 to 365 in the year (day 365 takes 31 December of a leap year too).
    ''' </summary>
    Public Property PeriodStartDay As Integer

    ''' <summary>
    ''' Weeks run 1 to 52 as 7-day blocks from 1 January; week 52 runs to the end of the year.
    ''' </summary>
    Public Property PeriodStartWeek As Integer

    Public Property PeriodStartMonth As Integer
    Public Property PeriodStartQtr As Integer
    Public Property PeriodStartYear As Integer

    ''' <summary>
    ''' The split period (with PeriodSplitYear) is the last period taken from the first table.
    ''' </summary>
    Public Property PeriodSplitDay As Integer

    Public Property PeriodSplitWeek As Integer
    Public Property PeriodSplitMonth As Integer
    Public Property PeriodSplitQtr As Integer
    Public Property PeriodSplitYear As Integer
    Public Property PeriodEndDay As Integer
    Public Property PeriodEndWeek As Integer
    Public Property PeriodEndMonth As Integer
    Public Property PeriodEndQtr As Integer
    Public Property PeriodEndYear As Integer

    ''' <summary>
    ''' False groups the whole run from the start period of the start year to the end period of the
    ''' end year. True takes, in each year from the start year to the end year, only the periods from
    ''' the start period to the end period.
    ''' </summary>
    Public Property GroupSelectedOnly As Boolean

    ''' <summary>
    ''' True adds the "Stress" column: a load that starts at StressLoadingMultiplier times the
    ''' average energy per period, grows by that average each period and falls by the energy the
    ''' period's quakes release.
    ''' </summary>
    Public Property CalculateStress As Boolean

    Public Property StressLoadingMultiplier As Decimal

    ''' <summary>
    ''' The average energy per period the stress load grows by: 0 over all periods, 1 over the
    ''' periods of the first year, 2 over the periods of the last year.
    ''' </summary>
    Public Property StressAveragePeriod As Integer
#End Region

#Region "Outputs"
    Public ReadOnly Property Success() As Boolean
        Get
            Return m_bSuccess
        End Get
    End Property

    ''' <summary>
    ''' Why a run failed or found nothing; "" otherwise.
    ''' </summary>
    Public ReadOnly Property OutputMessage() As String
        Get
            Return m_strOutputMessage
        End Get
    End Property

    ''' <summary>
    ''' Grouped runs: the column names, then the totals row. Empty after a List run, whose rows
    ''' start with their column names.
    ''' </summary>
    Public ReadOnly Property HeaderArray() As List(Of String())
        Get
            Return m_listHeader
        End Get
    End Property

    ''' <summary>
    ''' The rows for the chart: "DateTime" and "Magnitude" of each event after a List run, "Period"
    ''' and the count columns of each period after a grouped run.
    ''' </summary>
    Public ReadOnly Property RowsTable() As DataTable
        Get
            Return m_dtRows
        End Get
    End Property
#End Region

#Region "Analysis"
    ''' <summary>
    ''' Reads the events of the selected tables and returns the rows for the grid (see the class
    ''' summary). On failure Success is False, OutputMessage says why and the list is empty.
    ''' </summary>
    Public Function PerformDataAnalysis() As List(Of String())
        Dim dtFrom As Date
        Dim dtSplit As Date
        Dim dtTo As Date
        Dim strTable As String = ""
        Dim dtEvents As DataTable = Nothing
        Dim intEvents As Integer = 0

        m_bSuccess = False
        m_strOutputMessage = ""
        m_listHeader = New List(Of String())
        m_listRows = New List(Of String())
        m_dtRows = New DataTable

        If FirstSelectedTable.Trim = "" And SecondSelectedTable.Trim = "" Then
            m_strOutputMessage = "No data table has been selected."
            Return m_listRows
        End If
        If GlobalCalc = False AndAlso (SelectedSeismicCodes Is Nothing OrElse SelectedSeismicCodes.Count = 0) Then
            m_strOutputMessage = "No region or area has been selected."
            Return m_listRows
        End If
        If MaxMagnitude < MinMagnitude Then
            m_strOutputMessage = "The maximum magnitude is below the minimum magnitude."
            Return m_listRows
        End If
        If SelectedPeriod < 0 Or SelectedPeriod > 5 Then
            m_strOutputMessage = "The period selection is not known."
            Return m_listRows
        End If

        ' Energies are computed in kJ; each scale step is a further thousand.
        m_ndecDivisor = 1D
        For i As Integer = 1 To CInt(ScaleFactor)
            m_ndecDivisor = m_ndecDivisor * 1000D
        Next

        If SelectedPeriod = 0 Then
            If Not (DayOf(ListStartDate, dtFrom) And DayOf(ListEndDate, dtTo) And DayOf(ListSplitDate, dtSplit)) Then
                m_strOutputMessage = "The list dates could not be read."
                Return m_listRows
            End If
            dtTo = dtTo.AddDays(1)
            dtSplit = dtSplit.AddDays(1)
            SetUpList()
        Else
            If Not SetUpPeriods() Then
                m_strOutputMessage = "The end of the period selection is before its start."
                Return m_listRows
            End If
            dtFrom = PeriodStart(PeriodStartYear, PeriodValue(0))
            dtTo = PeriodEnd(PeriodEndYear, PeriodValue(2))
            dtSplit = PeriodEnd(PeriodSplitYear, PeriodValue(1))
        End If

        ' The first table up to the split, the second after it; a lone table takes the whole range.
        For intTable As Integer = 1 To 2
            If intTable = 1 Then
                strTable = FirstSelectedTable.Trim
                If strTable > "" And SecondSelectedTable.Trim > "" Then
                    dtEvents = ReadEvents(strTable, dtFrom, If(dtSplit < dtTo, dtSplit, dtTo))
                ElseIf strTable > "" Then
                    dtEvents = ReadEvents(strTable, dtFrom, dtTo)
                End If
            Else
                strTable = SecondSelectedTable.Trim
                If strTable > "" And FirstSelectedTable.Trim > "" Then
                    dtEvents = ReadEvents(strTable, If(dtSplit > dtFrom, dtSplit, dtFrom), dtTo)
                ElseIf strTable > "" Then
                    dtEvents = ReadEvents(strTable, dtFrom, dtTo)
                End If
            End If

            If strTable > "" Then
                If dtEvents Is Nothing Then
                    m_listRows = New List(Of String())
                    m_listHeader = New List(Of String())
                    m_dtRows = New DataTable
                    Return m_listRows
                End If
                For Each row As DataRow In dtEvents.Rows
                    If AddEvent(row, strTable) Then intEvents += 1
                Next
            End If
        Next

        If SelectedPeriod > 0 Then
            FillPeriodRows()
        End If

        If intEvents = 0 Then
            m_strOutputMessage = "No events were found for this selection."
        End If
        m_bSuccess = True
        Return m_listRows
    End Function

    ''' <summary>
    ''' The events of one table from FromDay up to (not including) ToDay, within the magnitude
    ''' range and, unless global, the selected codes. Nothing (with OutputMessage) when the table
    ''' can't be read.
    ''' </summary>
    Private Function ReadEvents(ByVal TableName As String, ByVal FromDay As Date, ByVal ToDay As Date) As DataTable
        Dim dt As New DataTable
        Dim sbSQL As New System.Text.StringBuilder("")
        Dim strCodeColumn As String = ""
        Dim i As Integer

        If ToDay <= FromDay Then Return dt

        sbSQL.Append(MGeneral.Config.FetchSQLT(EnumSets.SQLTextID.stBaseDisplayFields, ""))
        sbSQL.Append(TableName)
        sbSQL.Append(" WHERE DateTimeAsString >= @FromDay AND DateTimeAsString < @ToDay")
        sbSQL.Append(" AND Magnitude >= @MinMag AND Magnitude <= @MaxMag")
        If GlobalCalc = False Then
            Select Case SeismicAreaType
                Case 1
                    strCodeColumn = "SeismicArea"
                Case 2
                    strCodeColumn = "SeismicSubArea"
                Case Else
                    strCodeColumn = "SeismicRegion"
            End Select
            sbSQL.Append(" AND " & strCodeColumn & " IN (")
            For i = 0 To SelectedSeismicCodes.Count - 1
                If i > 0 Then sbSQL.Append(",")
                sbSQL.Append("@Code" & i.ToString)
            Next
            sbSQL.Append(")")
        End If
        sbSQL.Append(" ORDER BY DateTimeAsString")

        Try
            Using cn As New SqlCeConnection(MGeneral.cCommon.ReadConnectionDetails)
                cn.Open()
                Using cmd As New SqlCeCommand(sbSQL.ToString, cn)
                    cmd.Parameters.AddWithValue("@FromDay", FromDay.ToString(DATE_ONLY, CultureInfo.InvariantCulture))
                    cmd.Parameters.AddWithValue("@ToDay", ToDay.ToString(DATE_ONLY, CultureInfo.InvariantCulture))
                    cmd.Parameters.AddWithValue("@MinMag", CDbl(MinMagnitude))
                    cmd.Parameters.AddWithValue("@MaxMag", CDbl(MaxMagnitude))
                    If GlobalCalc = False Then
                        For i = 0 To SelectedSeismicCodes.Count - 1
                            cmd.Parameters.AddWithValue("@Code" & i.ToString, SelectedSeismicCodes(i))
                        Next
                    End If
                    Using da As New SqlCeDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            m_strOutputMessage = "The table " & TableName & " could not be read: " & ex.Message
            Return Nothing
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Adds one event read by ReadEvents to the list or to its period and band. False when its
    ''' date can't be read or it falls in no period of the run.
    ''' </summary>
    Private Function AddEvent(ByVal EventRow As DataRow, ByVal TableName As String) As Boolean
        Dim strDate As String = EventRow("Date/Time UTC").ToString
        Dim dtEvent As Date
        Dim ndecMag As Decimal = CDec(EventRow("Magnitude"))
        Dim strMagType As String = EventRow("M-Type").ToString
        Dim ndecEnergy As Decimal
        Dim cPeriod As AnalysisPeriod
        Dim cMag As AnalysisMagnitude
        Dim intBand As Integer
        Dim listRow As New List(Of String)
        Dim dRow As DataRow

        If Not Date.TryParseExact(Left(strDate, 19), "yyyy-MM-dd\THH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, dtEvent) Then
            If Not DayOf(strDate, dtEvent) Then Return False
        End If

        ' Energy from the magnitude as the imports compute Energy and EnergyMw.
        If ConvertEnergyValues Then
            ndecEnergy = MGeneral.cCommon.MagnitudeToEnergyKJ(MGeneral.cCommon.ConvertMagnitude(ndecMag, strMagType))
        Else
            ndecEnergy = MGeneral.cCommon.MagnitudeToEnergyKJ(ndecMag)
        End If

        If SelectedPeriod = 0 Then
            dRow = m_dtRows.NewRow
            dRow("DateTime") = dtEvent
            dRow("Magnitude") = CDbl(ndecMag)
            dRow("MagType") = strMagType
            dRow("Latitude") = EventRow("Latitude").ToString
            dRow("Longitude") = EventRow("Longitude").ToString
            dRow("Depth") = EventRow("Depth(Km)").ToString
            dRow("Location") = EventRow("Location").ToString
            dRow("SRgn") = EventRow("SRgn").ToString
            dRow("SArea") = EventRow("SArea").ToString
            dRow("SSArea") = EventRow("SSArea").ToString
            dRow("Source") = TableName
            If CalculateEnergy Then dRow("Energy") = ndecEnergy / m_ndecDivisor
            m_dtRows.Rows.Add(dRow)

            For Each col As DataColumn In m_dtRows.Columns
                Select Case col.ColumnName
                    Case "DateTime"
                        listRow.Add(strDate)
                    Case "Energy"
                        listRow.Add(EnergyText(ndecEnergy))
                    Case Else
                        listRow.Add(dRow(col).ToString)
                End Select
            Next
            m_listRows.Add(listRow.ToArray)
            Return True
        End If

        cPeriod = FindPeriod(dtEvent)
        If cPeriod Is Nothing Then Return False

        intBand = CInt(Math.Floor(ndecMag))
        If intBand > 9 Then intBand = 9
        If intBand < 0 Then intBand = 0
        If NoMagnitudeBanding Then intBand = 0
        cMag = cPeriod.Magnitudes.Item(MagKey(intBand))
        If cMag Is Nothing Then Return False

        cMag.AddQuakeCount = 1
        cMag.AddEnergyValue = ndecEnergy
        Return True
    End Function

    ''' <summary>
    ''' The list columns; the first row of the list holds their names.
    ''' </summary>
    Private Sub SetUpList()
        m_dtRows.Columns.Add("DateTime", GetType(Date))
        m_dtRows.Columns.Add("Magnitude", GetType(Double))
        m_dtRows.Columns.Add("MagType", GetType(String))
        m_dtRows.Columns.Add("Latitude", GetType(String))
        m_dtRows.Columns.Add("Longitude", GetType(String))
        m_dtRows.Columns.Add("Depth", GetType(String))
        m_dtRows.Columns.Add("Location", GetType(String))
        m_dtRows.Columns.Add("SRgn", GetType(String))
        m_dtRows.Columns.Add("SArea", GetType(String))
        m_dtRows.Columns.Add("SSArea", GetType(String))
        m_dtRows.Columns.Add("Source", GetType(String))
        If CalculateEnergy Then m_dtRows.Columns.Add("Energy", GetType(Decimal))

        m_listRows.Add(ColumnNames)
    End Sub

    ''' <summary>
    ''' Builds the years, their periods and each period's magnitude bands, and the columns of a
    ''' grouped run. False when the selection holds no period.
    ''' </summary>
    Private Function SetUpPeriods() As Boolean
        Dim intFirst As Integer
        Dim intLast As Integer
        Dim intBand As Integer
        Dim intPeriods As Integer = PeriodsInYear()

        m_cYears = New AnalysisYears
        m_listBands = New List(Of Integer)

        If NoMagnitudeBanding Then
            m_listBands.Add(0)
        Else
            For intBand = Math.Max(0, CInt(Math.Floor(MinMagnitude))) To Math.Min(9, CInt(Math.Floor(MaxMagnitude)))
                m_listBands.Add(intBand)
            Next
        End If

        If PeriodEndYear < PeriodStartYear Then Return False
        If PeriodEndYear = PeriodStartYear Or GroupSelectedOnly Then
            If PeriodValue(2) < PeriodValue(0) Then Return False
        End If

        For intYear As Integer = PeriodStartYear To PeriodEndYear
            m_cYears.Add(intYear)
            intFirst = FirstPeriodOfYear(intYear)
            intLast = intPeriods
            If GroupSelectedOnly Or intYear = PeriodEndYear Then intLast = PeriodValue(2)
            For intPeriod As Integer = intFirst To intLast
                m_cYears.Item("Y" & intYear.ToString).Periods.Add()
                For Each intBand In m_listBands
                    m_cYears.Item("Y" & intYear.ToString).Periods.Item(intPeriod - intFirst + 1).Magnitudes.Add(intBand)
                Next
            Next
        Next

        m_dtRows.Columns.Add("Period", GetType(String))
        For Each intBand In m_listBands
            m_dtRows.Columns.Add(BandColumn("Count", intBand), GetType(Integer))
        Next
        If CalculateEnergy Then
            For Each intBand In m_listBands
                m_dtRows.Columns.Add(BandColumn("Energy", intBand), GetType(Decimal))
            Next
        End If
        If PeriodMagnitudeEquivalent Then m_dtRows.Columns.Add("MagEquiv", GetType(Decimal))
        If CalculateStress Then m_dtRows.Columns.Add("Stress", GetType(Decimal))

        m_listHeader.Add(ColumnNames)
        Return True
    End Function

    ''' <summary>
    ''' One row per period, in date order, and the totals row after the column names.
    ''' </summary>
    Private Sub FillPeriodRows()
        Dim cYear As AnalysisYear
        Dim cPeriod As AnalysisPeriod
        Dim dRow As DataRow
        Dim listRow As List(Of String)
        Dim ndecRate As Decimal = 0D
        Dim ndecStress As Decimal = 0D
        Dim intPeriodCount As Integer = 0
        Dim intTotals(9) As Integer
        Dim ndecTotals(9) As Decimal
        Dim ndecAllEnergy As Decimal = 0D

        If CalculateStress Then
            For Each cYear In m_cYears
                intPeriodCount += cYear.Periods.Count
            Next
            Select Case StressAveragePeriod
                Case 1
                    cYear = m_cYears.Item(1)
                    If cYear.Periods.Count > 0 Then ndecRate = cYear.Periods.TotalEnergy / cYear.Periods.Count
                Case 2
                    cYear = m_cYears.Item(CInt(m_cYears.Count))
                    If cYear.Periods.Count > 0 Then ndecRate = cYear.Periods.TotalEnergy / cYear.Periods.Count
                Case Else
                    If intPeriodCount > 0 Then ndecRate = m_cYears.TotalEnergy / intPeriodCount
            End Select
            ndecStress = ndecRate * StressLoadingMultiplier
        End If

        For Each cYear In m_cYears
            For Each cPeriod In cYear.Periods
                dRow = m_dtRows.NewRow
                listRow = New List(Of String)

                dRow("Period") = PeriodLabel(cYear.YearValue, FirstPeriodOfYear(cYear.YearValue) + cPeriod.PeriodValue - 1)
                listRow.Add(dRow("Period").ToString)
                For Each intBand As Integer In m_listBands
                    dRow(BandColumn("Count", intBand)) = cPeriod.Magnitudes.Item(MagKey(intBand)).QuakeCount
                    intTotals(intBand) += cPeriod.Magnitudes.Item(MagKey(intBand)).QuakeCount
                    listRow.Add(dRow(BandColumn("Count", intBand)).ToString)
                Next
                If CalculateEnergy Then
                    For Each intBand As Integer In m_listBands
                        dRow(BandColumn("Energy", intBand)) = cPeriod.Magnitudes.Item(MagKey(intBand)).EnergyValue / m_ndecDivisor
                        ndecTotals(intBand) += cPeriod.Magnitudes.Item(MagKey(intBand)).EnergyValue
                        listRow.Add(EnergyText(cPeriod.Magnitudes.Item(MagKey(intBand)).EnergyValue))
                    Next
                End If
                If PeriodMagnitudeEquivalent Then
                    dRow("MagEquiv") = MagnitudeEquivalent(cPeriod.Magnitudes.TotalEnergy)
                    listRow.Add(dRow("MagEquiv").ToString)
                End If
                If CalculateStress Then
                    ndecStress = ndecStress + ndecRate - cPeriod.Magnitudes.TotalEnergy
                    dRow("Stress") = ndecStress / m_ndecDivisor
                    listRow.Add(EnergyText(ndecStress))
                End If

                m_dtRows.Rows.Add(dRow)
                m_listRows.Add(listRow.ToArray)
            Next
        Next

        listRow = New List(Of String)
        listRow.Add("Total")
        For Each intBand As Integer In m_listBands
            listRow.Add(intTotals(intBand).ToString)
        Next
        If CalculateEnergy Then
            For Each intBand As Integer In m_listBands
                listRow.Add(EnergyText(ndecTotals(intBand)))
            Next
        End If
        If PeriodMagnitudeEquivalent Then listRow.Add(MagnitudeEquivalent(m_cYears.TotalEnergy).ToString)
        If CalculateStress Then listRow.Add("")
        m_listHeader.Add(listRow.ToArray)
    End Sub

    ''' <summary>
    ''' The period an event date falls in, or Nothing when that period is not part of the run.
    ''' </summary>
    Private Function FindPeriod(ByVal EventDate As Date) As AnalysisPeriod
        Dim cYear As AnalysisYear = m_cYears.Item("Y" & EventDate.Year.ToString)
        Dim intPeriod As Integer

        If cYear Is Nothing Then Return Nothing
        Select Case SelectedPeriod
            Case 1
                intPeriod = Math.Min(EventDate.DayOfYear, 365)
            Case 2
                intPeriod = Math.Min((EventDate.DayOfYear - 1) \ 7 + 1, 52)
            Case 3
                intPeriod = EventDate.Month
            Case 4
                intPeriod = (EventDate.Month - 1) \ 3 + 1
            Case Else
                intPeriod = 1
        End Select
        Return cYear.Periods.Item(intPeriod - FirstPeriodOfYear(EventDate.Year) + 1)
    End Function
#End Region

#Region "Periods"
    Private Function PeriodsInYear() As Integer
        Select Case SelectedPeriod
            Case 1
                Return 365
            Case 2
                Return 52
            Case 3
                Return 12
            Case 4
                Return 4
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' The start (0), split (1) or end (2) period of the selected period kind.
    ''' </summary>
    Private Function PeriodValue(ByVal Which As Integer) As Integer
        Select Case SelectedPeriod
            Case 1
                Return CInt(Choose(Which + 1, PeriodStartDay, PeriodSplitDay, PeriodEndDay))
            Case 2
                Return CInt(Choose(Which + 1, PeriodStartWeek, PeriodSplitWeek, PeriodEndWeek))
            Case 3
                Return CInt(Choose(Which + 1, PeriodStartMonth, PeriodSplitMonth, PeriodEndMonth))
            Case 4
                Return CInt(Choose(Which + 1, PeriodStartQtr, PeriodSplitQtr, PeriodEndQtr))
            Case Else
                Return 1
        End Select
    End Function

    Private Function FirstPeriodOfYear(ByVal YearValue As Integer) As Integer
        If GroupSelectedOnly Or YearValue = PeriodStartYear Then
            Return PeriodValue(0)
        End If
        Return 1
    End Function

    Private Function PeriodStart(ByVal YearValue As Integer, ByVal Period As Integer) As Date
        Select Case SelectedPeriod
            Case 1
                Return New Date(YearValue, 1, 1).AddDays(Period - 1)
            Case 2
                Return New Date(YearValue, 1, 1).AddDays(7 * (Period - 1))
            Case 3
                Return New Date(YearValue, Period, 1)
            Case 4
                Return New Date(YearValue, 3 * Period - 2, 1)
            Case Else
                Return New Date(YearValue, 1, 1)
        End Select
    End Function

    ''' <summary>
    ''' The day after the period; the year's last period runs to the end of the year.
    ''' </summary>
    Private Function PeriodEnd(ByVal YearValue As Integer, ByVal Period As Integer) As Date
        If Period >= PeriodsInYear() Then Return New Date(YearValue + 1, 1, 1)
        Return PeriodStart(YearValue, Period + 1)
    End Function

    Private Function PeriodLabel(ByVal YearValue As Integer, ByVal Period As Integer) As String
        Select Case SelectedPeriod
            Case 1
                Return YearValue.ToString & "-D" & Period.ToString("000")
            Case 2
                Return YearValue.ToString & "-W" & Period.ToString("00")
            Case 3
                Return YearValue.ToString & "-" & Period.ToString("00")
            Case 4
                Return YearValue.ToString & "-Q" & Period.ToString
            Case Else
                Return YearValue.ToString
        End Select
    End Function
#End Region

#Region "Helpers"
    ''' <summary>
    ''' The day of a date text that starts yyyy-MM-dd.
    ''' </summary>
    Private Function DayOf(ByVal DateText As String, ByRef DayValue As Date) As Boolean
        Return Date.TryParseExact(Left(DateText, 10), DATE_ONLY, CultureInfo.InvariantCulture, DateTimeStyles.None, DayValue)
    End Function

    ''' <summary>
    ''' AnalysisMagnitudes keeps band 0 (and all magnitudes together) under "MAGALL".
    ''' </summary>
    Private Function MagKey(ByVal Band As Integer) As String
        If Band = 0 Then Return "MAGALL"
        Return "M" & Band.ToString
    End Function

    Private Function BandColumn(ByVal Kind As String, ByVal Band As Integer) As String
        If NoMagnitudeBanding Then Return Kind
        Return Kind & "-M" & Band.ToString
    End Function

    Private Function ColumnNames() As String()
        Dim listNames As New List(Of String)
        For Each col As DataColumn In m_dtRows.Columns
            listNames.Add(col.ColumnName)
        Next
        Return listNames.ToArray
    End Function

    ''' <summary>
    ''' A kJ energy in the selected unit, as shown in the grid.
    ''' </summary>
    Private Function EnergyText(ByVal EnergyKJ As Decimal) As String
        Return (EnergyKJ / m_ndecDivisor).ToString("0.####", CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The magnitude of one quake releasing EnergyKJ: MagnitudeToEnergyKJ turned round.
    ''' </summary>
    Private Function MagnitudeEquivalent(ByVal EnergyKJ As Decimal) As Decimal
        If EnergyKJ <= 0 Then Return 0D
        Return CDec(Math.Round((Math.Log10(CDbl(EnergyKJ) * 1000) - 4.8) / 1.5, 2))
    End Function
#End Region

End Class
