' Builds a magnitude profile for one provider's earthquake table: one result slot per report
' period, each holding a summed-energy magnitude and an event count for a single one-unit
' magnitude band. Callers set the start and finish dates, report period, band magnitude and
' optional flags through the properties, then call a CreateMagDataProfile overload.
' CreateMagProfile first has FillReturnListSlots snap the dates, set the period count and fill the
' dated slots. It then queries the table once or twice per slot, and records minimum and maximum
' values in fields that the Min and Max properties read afterwards. Any failure adds an error
' record to errorList and returns an empty list.
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports System.Text
Imports System.Runtime.InteropServices

Public Class InformationServer

#Region "Class Level Variables"
    Private classCommon As New QVSCR.CommonRoutines(QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg)
    Private classEventLog As New QVSEventsHandler.QVSEventsHandler
    Private WithEvents cMail As QVSConfiguration.CQVSSendMail
    Private Enum dateStampEnum
        dsFromMain = 0
        dsFromLocal = 1
    End Enum
    ''' <summary>
    ''' CreateMagProfile's Catch appends one ClassErrorData to this list on each failed run;
    ''' newError holds the most recent of them.
    ''' </summary>
    Private errorList As New List(Of QVSConfiguration.ClassErrorData)
    Private newError As QVSConfiguration.ClassErrorData = Nothing
    Private m_bInitialUSGSFile As Boolean = True
    Private m_bInitialEMSCFile As Boolean = True
    Private m_bOpModeCombined As Boolean = False
    Private m_bVerbose As Boolean = True
    Private m_bOverwriteEMSC As Boolean = True
    Private m_bOverwriteUSGS As Boolean = True
    Private m_bTestMode As Boolean = False
#End Region

    ''' <summary>
    ''' Every new instance calls QVSIGeneralModule.InitialiseLog before any profile work.
    ''' </summary>
    Public Sub New()
        QVSIGeneralModule.InitialiseLog()
    End Sub

#Region "Change Settings Members"
    Public WriteOnly Property SetTestMode() As Boolean
        Set(ByVal value As Boolean)
            ' Only stored here; nothing in this class reads m_bTestMode.
            m_bTestMode = value
        End Set
    End Property
#End Region

#Region "Magnitude Profile Members"
    Private m_bCollectMinMaxCountVals As Boolean = False
    Private m_bCollectMinMaxMagVals As Boolean = False
    Private m_bConvertListings As Boolean = False
    ''' <summary>
    ''' 10000 and 0 are starting values that any positive count replaces when count collection is
    ''' on. If no slot has a positive count, they stay as they are.
    ''' </summary>
    Private m_intHighestCountValue As Integer = 0
    Private m_intLowestCountValue As Integer = 10000
    Private m_intMainProvider As Integer = 0
    ''' <summary>
    ''' Starts at 52, but FillReturnListSlots overwrites it on every profile run. It then both sizes
    ''' the trailing window and caps the slot loop.
    ''' </summary>
    Private m_intNumOfPeriods As Integer = 52
    Private m_listMagBands As New List(Of Decimal)
    Private m_ndecHighestMagValue As Decimal = 0D
    Private m_ndecLowestMagValue As Decimal = 100D
    ''' <summary>
    ''' Lower edge of the band being profiled; the band runs from here to one unit above, or two
    ''' units from 8 upward.
    ''' </summary>
    Private m_ndecWorkingMagnitude As Decimal = 0D
    Private m_period As QVSConfiguration.EnumSets.MagProfileReportPeriods = QVSConfiguration.EnumSets.MagProfileReportPeriods.prpWeek
    ''' <summary>
    ''' Both date strings must be at least 10 characters when a profile starts. FillReturnListSlots
    ''' then replaces them with a Saturday-aligned start and that date plus one year, in yyyy-MM-dd
    ''' form.
    ''' </summary>
    Private m_strFinishDateAsString As String = ""
    Private m_strProvider As String = "US07M1"
    Private m_strStartDateAsString As String = ""
    ''' <summary>
    ''' Restores every profile setting to its field default, including provider US07M1 and weekly
    ''' periods. The lowest magnitude goes back to 100, while CreateMagProfile resets it to 10 when
    ''' min/max collection is on.
    ''' </summary>
    Public Sub ResetMagProfile()
        m_bCollectMinMaxCountVals = False
        m_bCollectMinMaxMagVals = False
        m_bConvertListings = False
        m_intHighestCountValue = 0
        m_intLowestCountValue = 10000
        m_intNumOfPeriods = 52
        m_listMagBands.Clear()
        m_ndecHighestMagValue = 0
        m_ndecLowestMagValue = 100
        m_ndecWorkingMagnitude = 0
        m_period = QVSConfiguration.EnumSets.MagProfileReportPeriods.prpWeek
        m_strFinishDateAsString = ""
        m_strProvider = "US07M1"
        m_strStartDateAsString = ""
    End Sub
    ''' <summary>
    ''' Sets the band's lower edge. CreateMagProfile reads it once at the start, so a change during
    ''' a run has no effect until the next call.
    ''' </summary>
    Public Property Magnitude() As Decimal
        Get
            Return m_ndecWorkingMagnitude
        End Get
        Set(ByVal nMagnitude As Decimal)
            m_ndecWorkingMagnitude = nMagnitude
        End Set
    End Property
    ''' <summary>
    ''' Appends to m_listMagBands, which ResetMagProfile empties.
    ''' </summary>
    Public Sub AddMagBand(ByVal Magnitude As Decimal)
        m_listMagBands.Add(Magnitude)
    End Sub
    ''' <summary>
    ''' Returns 52 until a profile run has gone far enough to call FillReturnListSlots. After that
    ''' it returns the period count that run worked out, such as 12 for months.
    ''' </summary>
    Public ReadOnly Property NumberOfPeriods() As Integer
        Get
            Return m_intNumOfPeriods
        End Get
    End Property
    Public Property ReportPeriod() As QVSConfiguration.EnumSets.MagProfileReportPeriods
        Set(ByVal mpReportPeriod As QVSConfiguration.EnumSets.MagProfileReportPeriods)
            m_period = mpReportPeriod
        End Set
        Get
            Return m_period
        End Get
    End Property
    Public Property ReportFinishDate() As String
        Set(ByVal strFinishDate As String)
            m_strFinishDateAsString = strFinishDate
        End Set
        Get
            Return m_strFinishDateAsString
        End Get
    End Property
    Public Property ReportStartDate() As String
        Set(ByVal strStartDate As String)
            m_strStartDateAsString = strStartDate
        End Set
        Get
            Return m_strStartDateAsString
        End Get
    End Property
    ''' <summary>
    ''' When True, CreateMagProfile fetches raw magnitudes with their MagType and converts each one
    ''' through cCommon().ConvertMagnitude before counting or summing energy. When False, the
    ''' counting and summing happen in SQL on the stored magnitudes.
    ''' </summary>
    Public WriteOnly Property ConvertMBtoMW() As Boolean
        Set(ByVal convertMB As Boolean)
            m_bConvertListings = convertMB
        End Set
    End Property
    ''' <summary>
    ''' When set, each run resets the lowest and highest summed-energy magnitudes. Each positive
    ''' slot magnitude then updates them, so MinMagValue and MaxMagValue are only meaningful after a
    ''' run.
    ''' </summary>
    Public WriteOnly Property CollectMinAndMaxMagValues() As Boolean
        Set(ByVal collectMinMaxVals As Boolean)
            m_bCollectMinMaxMagVals = collectMinMaxVals
        End Set
    End Property
    Public ReadOnly Property MinMagValue() As Decimal
        Get
            Return m_ndecLowestMagValue
        End Get
    End Property
    Public ReadOnly Property MaxMagValue() As Decimal
        Get
            Return m_ndecHighestMagValue
        End Get
    End Property
    ''' <summary>
    ''' When set, each run resets the count extremes, and only slots with a count above zero update
    ''' them.
    ''' </summary>
    Public WriteOnly Property CollectMinAndMaxCountValues() As Boolean
        Set(ByVal collectMinMaxVals As Boolean)
            m_bCollectMinMaxCountVals = collectMinMaxVals
        End Set
    End Property
    Public ReadOnly Property MinCountValue() As Integer
        Get
            Return m_intLowestCountValue
        End Get
    End Property
    Public ReadOnly Property MaxCountValue() As Integer
        Get
            Return m_intHighestCountValue
        End Get
    End Property
    ''' <summary>
    ''' The four overloads differ only in defaults: provider US07M1 when none is given, and a
    ''' non-custom duration when Custom is omitted.
    ''' </summary>
    Public Function CreateMagDataProfile() As List(Of QVSConfiguration.CfgLists.TT2Dec)
        Return CreateMagProfile("US07M1", False)
    End Function
    Public Function CreateMagDataProfile(ByVal Provider As String) As List(Of QVSConfiguration.CfgLists.TT2Dec)
        Return CreateMagProfile(Provider, False)
    End Function
    Public Function CreateMagDataProfile(ByVal Custom As Boolean) As List(Of QVSConfiguration.CfgLists.TT2Dec)
        Return CreateMagProfile("US07M1", Custom)
    End Function
    Public Function CreateMagDataProfile(ByVal Provider As String, ByVal Custom As Boolean) As List(Of QVSConfiguration.CfgLists.TT2Dec)
        Return CreateMagProfile(Provider, Custom)
    End Function
    Private Function CreateAggregatedMagProfile() As List(Of QVSConfiguration.CfgLists.TT2Dec)
        Dim rtnList As New List(Of QVSConfiguration.CfgLists.TT2Dec)
        Return rtnList
    End Function
    ''' <summary>
    ''' Fills the slots, then walks them in order. For each slot it stores ItemData2, the number of
    ''' band events in a trailing window ending on the slot date, and ItemData1, the magnitude
    ''' equivalent of the total energy released in the band on that date alone. Energy uses 10^(4.8
    ''' + 1.5·M) / 10^9 and is turned back into a magnitude by the inverse formula.
    ''' </summary>
    Private Function CreateMagProfile(ByVal DataProvider As String, ByVal CustomDuration As Boolean) As List(Of QVSConfiguration.CfgLists.TT2Dec)

        Dim strSQL As New StringBuilder("")
        Dim rtnList As New List(Of QVSConfiguration.CfgLists.TT2Dec)
        Dim magnitudeList As New List(Of QVSConfiguration.CfgLists.N2Dec)
        Dim tmpEnergy As Double = 0
        Dim tmpMagnitude As Decimal = 0D
        Dim tmpResult As Decimal = 0D
        Dim totalCount As Integer = 0
        Dim tmpTable As New DataTable
        Dim tmpBandTable As New DataTable
        Dim tmpRowData As DataRow = Nothing
        Dim bandRowData As DataRow = Nothing
        Dim useBand As Boolean = False
        Dim totalEnergy As Double = 0
        Dim providerTable As String = ""
        Dim magValueStart As Decimal = Me.m_ndecWorkingMagnitude
        ' The band is one unit wide, for example 5 to below 6. A start of 8 or more widens it to
        ' two units, so 8 covers 8 to below 10.
        Dim magValueEnd As Decimal = magValueStart + 1
        Dim errorSection As Integer = 1
        Dim errCode As QVSConfiguration.EnumSets.ErrorCode = QVSConfiguration.EnumSets.ErrorCode.ecGeneralFailure
        Dim dateStart As Date = Nothing
        Dim dateFinish As Date = Nothing
        Dim PeriodStart As Date = Nothing
        Dim PeriodFinish As Date = Nothing
        Dim listIndex As Integer = 0
        Dim slotIndex As Integer = 0

        ' Does the receiving list contain the standard time period separations?

        Try

            ' The finish date only has to pass this length check, because FillReturnListSlots
            ' replaces it with the start date plus one year.
            If Me.m_strStartDateAsString.Length < 10 Then Throw New Exception("The starting date is out of range being less than 10 characters.")

            ' errorSection is stored in the error record to show how far the method got before
            ' failing.
            errorSection = 2

            If Me.m_strFinishDateAsString.Length < 10 Then Throw New Exception("The finish date is out of range being less than 10 characters.")

            errorSection = 3

            ' Must run before the DateValue calls below, because it rewrites
            ' m_strStartDateAsString to the snapped Saturday. dateStart is therefore the aligned
            ' date, not the caller's. If it fails, it leaves rtnList empty, so the first
            ' rtnList(slotIndex) access throws and the run ends in the Catch.
            FillReturnListSlots(rtnList)

            errorSection = 4

            ' Start off the data extraction ...
            dateStart = DateValue(m_strStartDateAsString)
            dateFinish = DateValue(m_strFinishDateAsString)

            ' Calculate the first period period

            If CustomDuration = False Then
                ' Sets the trailing window to m_intNumOfPeriods periods before the first slot, for
                ' example 52 weeks, which is 364 days. With CustomDuration True, PeriodStart keeps
                ' the default Date value, so each count window reaches back to that date.
                Select Case m_period
                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpDay : PeriodStart = dateStart.AddYears(-1)
                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpLunarMonth : PeriodStart = dateStart.AddDays(-28 * m_intNumOfPeriods)
                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpMonth : PeriodStart = dateStart.AddMonths(-1 * m_intNumOfPeriods)
                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpWeek : PeriodStart = dateStart.AddDays(-7 * m_intNumOfPeriods)
                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpYear : PeriodStart = dateStart.AddYears(-1 * m_intNumOfPeriods)
                End Select
            End If

            ' Possibly add one to the band magnitude as they are unique and do not overlap

            If magValueStart >= 8 Then magValueEnd += 1

            If m_bConvertListings Then magValueStart -= 0.5

            ' Reset these values
            If m_bCollectMinMaxCountVals Then m_intLowestCountValue = 10000 : m_intHighestCountValue = 0
            ' The lowest magnitude starts at 10 here, above any band value, so the first positive
            ' slot magnitude replaces it.
            If m_bCollectMinMaxMagVals Then m_ndecLowestMagValue = 10 : m_ndecHighestMagValue = 0D

            ' Maps the provider code to the table name placed into every query in the loop.
            providerTable = QVSIGeneralModule.Config().DataTableFromClass(DataProvider)

            Do

                ' Time to get the latest period la-di-da and all of the other stuff.
                ' Firstly, for the current period time span, get the total count of all of the
                ' magnitudes to be used in the AverageeMagnitude, the ModMagnitude and MedialMagnitude segment
                ' of the magnitude profile viewing.
                '
                ' Any two magnitudes beside each other are allowed with regards to the Average, Median and Modal calculations

                'Create the sql to pull the required data
                If m_bConvertListings Then
                    magnitudeList.Clear()
                    strSQL.Clear()
                    strSQL.Append("SELECT Magnitude, MagType FROM " & providerTable)
                    ' The window is exclusive of PeriodStart and inclusive of the slot date,
                    ' compared on the yyyy-MM-dd prefix of DateTimeAsString.
                    strSQL.Append(" WHERE (SUBSTRING(DateTimeAsString,1,10) > '" & PeriodStart.ToString("yyyy-MM-dd") & "'")
                    strSQL.Append(" AND SUBSTRING(DateTimeAsString,1,10) <= '" & DateValue(rtnList(slotIndex).SecondTextEntry).ToString("yyyy-MM-dd") & "')")
                    strSQL.Append(" AND (Magnitude >= " & magValueStart.ToString() & " AND Magnitude < " & magValueEnd.ToString() & ")")

                    ' useBand is passed to SelectRowsIntoDataTable and tested afterwards. Rows are
                    ' read only when it is True; otherwise the count is 0.
                    tmpTable = QVSIGeneralModule.cCommon().SelectRowsIntoDataTable(strSQL.ToString(), useBand)

                    If useBand Then

                        For Each tmpRowData In tmpTable.Rows

                            tmpResult = QVSIGeneralModule.cCommon().ConvertMagnitude(CDec(tmpRowData("Magnitude")), tmpRowData("MagType").ToString())
                            ' Keeps only converted values in [working, working + 1). For example,
                            ' with working magnitude 5 and a fetch range of 4.5 to below 6, a
                            ' value converting to 4.9 becomes 0 and is dropped, while 5.3 is kept.
                            If tmpResult < m_ndecWorkingMagnitude Or tmpResult >= (m_ndecWorkingMagnitude + 1) Then tmpResult = 0D
                            If tmpResult > 0 Then magnitudeList.Add(New QVSConfiguration.CfgLists.N2Dec(tmpResult, ((10 ^ (4.8 + CDbl(tmpResult) * 1.5)) / (10 ^ 9))))

                        Next

                        ' Counts only the rows that survived conversion. The energies held in
                        ' magnitudeList are not read later, because the list is cleared again
                        ' before the energy pass.
                        totalCount = magnitudeList.Count ' Add total count for overall count.
                    Else
                        totalCount = 0
                    End If
                Else
                    strSQL.Clear()
                    strSQL.Append("SELECT COUNT(Magnitude) AS TheCount ")
                    strSQL.Append("FROM " & providerTable & " WHERE (SUBSTRING(DateTimeAsString,1,10) > '" & PeriodStart.ToString("yyyy-MM-dd") & "'")
                    strSQL.Append(" AND SUBSTRING(DateTimeAsString,1,10) <= '" & DateValue(rtnList(slotIndex).SecondTextEntry).ToString("yyyy-MM-dd") & "')")
                    strSQL.Append(" AND (Magnitude >= " & magValueStart.ToString() & " AND Magnitude < " & magValueEnd.ToString() & ")")

                    tmpTable = QVSIGeneralModule.cCommon().SelectRowsIntoDataTable(strSQL.ToString(), useBand)
                    If useBand Then
                        tmpRowData = tmpTable.Rows(0)
                        ' A COUNT query returns one row even when nothing matches, so row 0 can be
                        ' read whenever useBand is True.
                        totalCount = CInt(CDec(tmpRowData("TheCount")))
                    Else
                        totalCount = 0
                    End If
                End If

                ' A count of 0 never updates either extreme, so empty periods do not drag the
                ' minimum to zero.
                If totalCount > 0 And m_bCollectMinMaxCountVals = True Then
                    If totalCount < m_intLowestCountValue Then m_intLowestCountValue = totalCount
                    If totalCount > m_intHighestCountValue Then m_intHighestCountValue = totalCount
                End If

                ' Secondly, for the current period time span, work out the energy released for each magnitude band
                ' to be used in the MeanMagnitude segment of the magnitude profile viewing.

                If Me.m_bConvertListings Then
                    magnitudeList.Clear()
                    strSQL.Clear()
                    strSQL.Append("SELECT Magnitude, MagType ")
                    ' Unlike the count, the energy pass covers only the single slot date, not the
                    ' trailing window.
                    strSQL.Append("FROM " & providerTable & " WHERE (SUBSTRING(DateTimeAsString,1,10) = '" & DateValue(rtnList(slotIndex).SecondTextEntry).ToString("yyyy-MM-dd") & "')")
                    strSQL.Append(" AND (Magnitude >= " & magValueStart.ToString() & " AND Magnitude < " & magValueEnd.ToString() & ")")

                    tmpBandTable = QVSIGeneralModule.cCommon().SelectRowsIntoDataTable(strSQL.ToString(), useBand)

                    If useBand Then
                        tmpEnergy = 0
                        For Each bandRowData In tmpBandTable.Rows
                            tmpResult = QVSIGeneralModule.cCommon().ConvertMagnitude(CDec(bandRowData("Magnitude")), bandRowData("MagType").ToString())
                            If tmpResult < m_ndecWorkingMagnitude Or tmpResult >= (m_ndecWorkingMagnitude + 1) Then tmpResult = 0D
                            ' Each event adds 10^(4.8 + 1.5M) / 10^9, so M5 adds 10^3.3, about
                            ' 1995.
                            If tmpResult > 0 Then tmpEnergy += ((10 ^ (4.8 + CDbl(tmpResult) * 1.5)) / (10 ^ 9))
                        Next
                        If tmpEnergy > 0 Then
                            ' Inverts the energy sum. Two M5 events give 2 × 10^3.3. log10 of that
                            ' times 10^9 is about 12.601, and (12.601 − 4.8) / 1.5 gives about
                            ' 5.2, so ItemData1 exceeds either event's magnitude.
                            tmpMagnitude = CDec((Math.Log10(tmpEnergy * 10 ^ 9) - 4.8) / 1.5)
                        Else
                            tmpMagnitude = 0
                        End If
                    Else
                        tmpMagnitude = 0
                    End If

                Else


                    strSQL.Clear()
                    ' The database does the same energy sum. With no matching rows, SUM yields
                    ' NULL, which is handled below.
                    strSQL.Append("SELECT SUM(POWER(CAST(10 AS float), 4.8 + (Magnitude * CAST(1.5 AS float))) / POWER(CAST(10 AS float),9)) AS Energy ")
                    strSQL.Append("FROM " & providerTable & " ")
                    strSQL.Append("WHERE (SUBSTRING(DateTimeAsString,1,10) = '" & DateValue(rtnList(slotIndex).SecondTextEntry).ToString("yyyy-MM-dd") & "') ")
                    strSQL.Append("AND (Magnitude >= " & magValueStart.ToString())
                    strSQL.Append(" AND Magnitude < " & magValueEnd.ToString() & ")")

                    tmpBandTable = QVSIGeneralModule.cCommon().SelectRowsIntoDataTable(strSQL.ToString(), useBand)

                    If useBand = True Then ' We only want the data set if it contains values. This does in one.
                        Try
                            bandRowData = tmpBandTable.Rows(0)

                            ' A NULL sum becomes magnitude 0. Any other read failure in this block
                            ' also gives 0 rather than aborting the run.
                            If (Not (IsDBNull(bandRowData("Energy")))) Then
                                tmpMagnitude = CDec((Math.Log10(CDbl(bandRowData("Energy")) * 10 ^ 9) - 4.8) / 1.5)
                            Else
                                tmpMagnitude = 0D
                            End If
                        Catch ex As Exception
                            tmpMagnitude = 0D
                        End Try
                    Else
                        tmpMagnitude = 0D
                    End If
                End If

                If tmpMagnitude > 0D And m_bCollectMinMaxMagVals = True Then ' Only collect the min and max valures if requested. 
                    If (tmpMagnitude < m_ndecLowestMagValue) Then m_ndecLowestMagValue = tmpMagnitude
                    If (tmpMagnitude > m_ndecHighestMagValue) Then m_ndecHighestMagValue = tmpMagnitude
                End If

                ' Store the energy and count values
                rtnList(slotIndex).ItemData1 = tmpMagnitude
                ' ItemData1 holds the energy magnitude for the day and ItemData2 the windowed
                ' count. Both stay 0 for slots that are not reached.
                rtnList(slotIndex).ItemData2 = totalCount

                ' The loop stops when the index passes the period count or the last slot, or when
                ' PeriodStart has moved past dateStart. The slot bound keeps rtnList(slotIndex) in
                ' range.
                slotIndex += 1

                ' Moves the window start forward one period in step with the next slot's date, so
                ' every window keeps the same length.
                If CustomDuration = False Then

                    Select Case m_period
                        Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpDay : PeriodStart = PeriodStart.AddDays(1)
                        Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpLunarMonth : PeriodStart = PeriodStart.AddDays(28)
                        Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpMonth : PeriodStart = PeriodStart.AddMonths(1)
                        Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpWeek : PeriodStart = PeriodStart.AddDays(7)
                        Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpYear : PeriodStart = PeriodStart.AddYears(1)
                    End Select

                End If

            Loop Until slotIndex > m_intNumOfPeriods Or DateValue(CStr(PeriodStart)) > DateValue(CStr(dateStart)) Or slotIndex > (rtnList.Count - 1)

            ' Finished Looping the periods so call it a day, in fact you can all go

        Catch ex As Exception

            ' Records ecGeneralFailure with the last errorSection reached. Any failure inside the
            ' loop is recorded as section 4.
            newError = New QVSConfiguration.ClassErrorData(errCode, errorSection, ex.Message, "CreateMagProfile", ex.Source, QVSIGeneralModule.GetExceptionInfo(ex))
            errorList.Add(newError)
            ' Clearing discards any slots already filled, so a caller sees either a complete
            ' profile or an empty list.
            rtnList.Clear()

        End Try

        Return rtnList

    End Function
    ''' <summary>
    ''' Builds the dated slots CreateMagProfile fills. It aligns the start to a Saturday, sets the
    ''' finish one year later and works out the first slot date and period number for the report
    ''' period. It sets m_intNumOfPeriods, then adds one TT2Dec per period, with a label as the
    ''' first text and the yyyy-MM-dd slot date as the second text.
    ''' </summary>
    Private Sub FillReturnListSlots(ByRef rtnList As List(Of QVSConfiguration.CfgLists.TT2Dec))

        Dim returnDate As Date = DateValue(m_strStartDateAsString) ' Pick up the unformated date first
        Dim dayOfTheWeek As Integer
        Dim periodCounter As Integer = 0
        Dim dayCounter As Integer = 0
        Dim numberOfPeriods As Integer = 0
        Dim loopCounter As Integer = 1
        Dim dateString As String = ""
        dayOfTheWeek = CInt(returnDate.DayOfWeek)
        Dim isFirstIteration As Boolean = True

        ' Fill the date list ready to go ...

        Try

            ' DayOfWeek runs from Sunday = 0 to Saturday = 6. Sunday to Tuesday move back to the
            ' previous Saturday (Tuesday: 6 − 2 − 7 = −3 days). Wednesday to Friday move forward
            ' (Wednesday: +3). Saturday is unchanged.
            Select Case dayOfTheWeek
                Case 0, 1, 2
                    returnDate = returnDate.AddDays(6 - dayOfTheWeek - 7)
                Case 3, 4, 5
                    returnDate = returnDate.AddDays(6 - dayOfTheWeek)
            End Select
            m_strStartDateAsString = returnDate.ToString("yyyy-MM-dd")
            m_strFinishDateAsString = returnDate.AddYears(1).ToString("yyyy-MM-dd")

            Select Case m_period

                Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpDay
                    ' Daily slots start on the aligned date itself and number 365 or 366 for the
                    ' one-year span.
                    periodCounter = returnDate.DayOfYear
                    numberOfPeriods = DateDiff(DateInterval.Day, DateValue(m_strStartDateAsString), DateValue(m_strFinishDateAsString), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpLunarMonth
                    dayCounter = returnDate.DayOfYear
                    ' 28-day periods are numbered by ceiling(day of year / 28). Day 40 gives
                    ' period 2 and a first slot 56 days after 1 January. Days 365 and 366 give
                    ' 14, which moves on to 1 January of the next year.
                    periodCounter = CInt(Math.Ceiling(dayCounter / 28))
                    If periodCounter > 13 Then
                        returnDate = DateSerial(Year(returnDate) + 1, 1, 1)
                    Else
                        returnDate = DateSerial(Year(returnDate), 1, 1).AddDays(28 * periodCounter)
                    End If
                    ' A one-year span of 365 days gives 365 / 28 ≈ 13.04, rounded up to 14 slots.
                    numberOfPeriods = CInt(Math.Ceiling(DateDiff(DateInterval.Day, DateValue(m_strStartDateAsString), DateValue(m_strFinishDateAsString), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 28))

                Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpMonth
                    ' Moves to the first day of the month after the aligned date. A Saturday in
                    ' March gives 1 April with period 4, and a December date rolls to 1 January of
                    ' the next year. The one-year span gives 12 periods.
                    periodCounter = Month(returnDate)
                    returnDate = DateSerial(Year(returnDate), 1, 1).AddMonths((periodCounter))
                    periodCounter = Month(returnDate)
                    numberOfPeriods = DateDiff(DateInterval.Month, DateValue(m_strStartDateAsString), DateValue(m_strFinishDateAsString), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpWeek
                    ' Counts Saturday-based week boundaries since 1 January. Above 52, the first
                    ' slot is moved back to 1 January. The number of weeks in the span is capped
                    ' at 52.
                    periodCounter = DateDiff(DateInterval.WeekOfYear, DateSerial(Year(returnDate), 1, 1), returnDate, FirstDayOfWeek.Saturday, FirstWeekOfYear.Jan1)
                    If periodCounter > 52 Then returnDate = DateSerial(Year(returnDate), 1, 1)
                    numberOfPeriods = DateDiff(DateInterval.WeekOfYear, DateValue(m_strStartDateAsString), DateValue(m_strFinishDateAsString), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    If numberOfPeriods > 52 Then numberOfPeriods = 52

                Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpYear
                    returnDate = DateSerial(Year(returnDate), 1, 1)
                    ' A single slot dated 1 January of the aligned year, because the span is
                    ' exactly one year.
                    periodCounter = 1
                    numberOfPeriods = DateDiff(DateInterval.Year, DateValue(m_strStartDateAsString), DateValue(m_strFinishDateAsString), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

            End Select

            ' Fill the number of periods variable. (This should be set before calculating the report.)
            m_intNumOfPeriods = numberOfPeriods

            ' Clear the return structure to be filled.
            rtnList.Clear()

            ' A Do…Loop Until runs its body before testing, so at least one slot is added even if
            ' numberOfPeriods is 0.
            Do
                'Fill the return list

                'what is the period?
                Select Case m_period
                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpDay

                        dateString = Year(returnDate).ToString() & "-" & Format(periodCounter, "000")
                        If isFirstIteration Then
                            rtnList.Add(New QVSConfiguration.CfgLists.TT2Dec(returnDate.ToString("yyyy-MM-dd"), returnDate.ToString("yyyy-MM-dd"), 0D, 0D))
                        Else
                            rtnList.Add(New QVSConfiguration.CfgLists.TT2Dec(dateString, returnDate.ToString("yyyy-MM-dd"), 0D, 0D))
                        End If

                        returnDate = returnDate.AddDays(1)
                        periodCounter = returnDate.DayOfYear

                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpLunarMonth
                        dateString = Year(returnDate).ToString() & "-" & Format(periodCounter, "00")
                        ' Lunar labels are year-NN. After adding 28 days, a period number above 13
                        ' moves the slot to 1 January of the next year and restarts numbering at
                        ' 1.
                        rtnList.Add(New QVSConfiguration.CfgLists.TT2Dec(dateString, returnDate.ToString("yyyy-MM-dd"), 0D, 0D))

                        returnDate = returnDate.AddDays(28)
                        dayCounter = returnDate.DayOfYear
                        periodCounter = CInt(Math.Ceiling(dayCounter / 28))
                        If periodCounter > 13 Then
                            returnDate = DateSerial(Year(returnDate) + 1, 1, 1)
                            periodCounter = 1
                        End If

                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpMonth
                        dateString = Year(returnDate).ToString() & "-" & Format(periodCounter, "00")
                        rtnList.Add(New QVSConfiguration.CfgLists.TT2Dec(dateString, returnDate.ToString("yyyy-MM-dd"), 0D, 0D))

                        returnDate = returnDate.AddMonths(1)
                        periodCounter = Month(returnDate)

                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpWeek
                        dateString = Year(returnDate).ToString() & "-" & Format(periodCounter, "00")
                        rtnList.Add(New QVSConfiguration.CfgLists.TT2Dec(dateString, returnDate.ToString("yyyy-MM-dd"), 0D, 0D))

                        returnDate = returnDate.AddDays(7)
                        ' Recomputed from the new slot date, so the week number in the label
                        ' follows the calendar across a year change.
                        periodCounter = DateDiff(DateInterval.WeekOfYear, DateSerial(Year(returnDate), 1, 1), returnDate, FirstDayOfWeek.Saturday, FirstWeekOfYear.Jan1)

                    Case QVSConfiguration.EnumSets.MagProfileReportPeriods.prpYear
                        dateString = Format(Year(returnDate), "0000")
                        rtnList.Add(New QVSConfiguration.CfgLists.TT2Dec(dateString, returnDate.ToString("yyyy-MM-dd"), 0D, 0D))

                        returnDate = returnDate.AddYears(1)

                End Select

                loopCounter += 1

            Loop Until loopCounter > numberOfPeriods

        Catch ex As Exception
            ' Any failure leaves the list empty rather than partly filled.
            rtnList.Clear()
        End Try

    End Sub
    ''' <summary>
    ''' Builds, without running, a query text that groups a provider table by day and by the first
    ''' character of the magnitude's text, with a count and the summed Energy column for each group.
    ''' </summary>
    Private Function MagBandDayStatement(ByVal magnitudeStart As Decimal, ByVal magnitudeEnd As Decimal, ByVal startYearMonthDay As String, _
                                ByVal finishYearMonthDay As String, ByVal providerTable As String) As String

        Dim rtnSTR As New StringBuilder("")

        ' Equal start and end values are widened to a one-unit band, so a band of 4 to 4 becomes 4
        ' to below 5.
        If magnitudeStart = magnitudeEnd Then magnitudeEnd = magnitudeEnd + 1

        rtnSTR.Append("SELECT SUBSTRING(DateTimeAsString,1,10) As [YYYY-MM-DD], SUBSTRING(CONVERT(nvarchar, Magnitude),1,1) AS [Mag Band], ")
        rtnSTR.Append("COUNT(Magnitude) AS CountTotal, SUM(Energy) AS EnergyValue ")

        rtnSTR.Append("FROM " & providerTable & " WHERE (SUBSTRING(DateTimeAsString,1,10) >= '" & startYearMonthDay & "'' ")
        rtnSTR.Append("AND SUBSTRING(DateTimeAsString,1,10) <= '" & finishYearMonthDay & "') ")

        rtnSTR.Append("AND (Magnitude >= " & magnitudeStart.ToString() & " Magnitude < " & magnitudeEnd.ToString() & " ")

        rtnSTR.Append("GROUP BY SUBSTRING(DateTimeAsString,1,10), SUBSTRING(CONVERT(nvarchar, Magnitude),1,1) ")
        rtnSTR.Append("ORDER BY SUBSTRING(DateTimeAsString,1,10), SUBSTRING(CONVERT(nvarchar, Magnitude),1,1)")

        Return rtnSTR.ToString()

    End Function
    ''' <summary>
    ''' Same layout as the day version, but grouped and compared on the seven-character yyyy-MM
    ''' prefix.
    ''' </summary>
    Private Function MagBandMonthStatement(ByVal magnitudeStart As Decimal, ByVal magnitudeEnd As Decimal, ByVal startYearMonth As String, _
                                ByVal finishYearMonth As String, ByVal providerTable As String) As String

        Dim rtnSTR As New StringBuilder("")

        If magnitudeStart = magnitudeEnd Then magnitudeEnd = magnitudeEnd + 1

        rtnSTR.Append("SELECT SUBSTRING(DateTimeAsString,1,7) As [YYYY-MM], SUBSTRING(CONVERT(nvarchar, Magnitude),1,1) AS [Mag Band], ")
        rtnSTR.Append("COUNT(Magnitude) AS CountTotal, SUM(Energy) AS EnergyValue ")

        rtnSTR.Append("FROM " & providerTable & " WHERE (SUBSTRING(DateTimeAsString,1,7) >= '" & startYearMonth & "'' ")
        rtnSTR.Append("AND SUBSTRING(DateTimeAsString,1,7) <= '" & finishYearMonth & "') ")

        rtnSTR.Append("AND (Magnitude >= " & magnitudeStart.ToString() & " Magnitude < " & magnitudeEnd.ToString() & " ")

        rtnSTR.Append("GROUP BY SUBSTRING(DateTimeAsString,1,7), SUBSTRING(CONVERT(nvarchar, Magnitude),1,1) ")
        rtnSTR.Append("ORDER BY SUBSTRING(DateTimeAsString,1,7), SUBSTRING(CONVERT(nvarchar, Magnitude),1,1)")

        Return rtnSTR.ToString()

    End Function
    ''' <summary>
    ''' Same layout again, grouped and compared on the four-character year prefix.
    ''' </summary>
    Private Function MagBandYearStatement(ByVal magnitudeStart As Decimal, ByVal magnitudeEnd As Decimal, ByVal startYear As String, _
                                ByVal finishYear As String, ByVal providerTable As String) As String

        Dim rtnSTR As New StringBuilder("")

        If magnitudeStart = magnitudeEnd Then magnitudeEnd = magnitudeEnd + 1

        rtnSTR.Append("SELECT SUBSTRING(DateTimeAsString,1,4) As [YYYY], SUBSTRING(CONVERT(nvarchar, Magnitude),1,1) AS [Mag Band], ")
        rtnSTR.Append("COUNT(Magnitude) AS CountTotal, SUM(Energy) AS EnergyValue ")

        rtnSTR.Append("FROM " & providerTable & " WHERE (SUBSTRING(DateTimeAsString,1,4) >= '" & startYear & "'' ")
        rtnSTR.Append("AND SUBSTRING(DateTimeAsString,1,4) <= '" & finishYear & "') ")

        rtnSTR.Append("AND (Magnitude >= " & magnitudeStart.ToString() & " Magnitude < " & magnitudeEnd.ToString() & " ")

        rtnSTR.Append("GROUP BY SUBSTRING(DateTimeAsString,1,4), SUBSTRING(CONVERT(nvarchar, Magnitude),1,1) ")
        rtnSTR.Append("ORDER BY SUBSTRING(DateTimeAsString,1,4), SUBSTRING(CONVERT(nvarchar, Magnitude),1,1)")

        Return rtnSTR.ToString()

    End Function
    ''' <summary>
    ''' Builds a per-day count and energy sum for one band [magnitude, magnitude + 1) from
    ''' tbl_USGSDataQVS, within the given inclusive date range.
    ''' </summary>
    Private Function SingleMagnitudeDayStatement(ByVal magnitude As Decimal, ByVal startYearMonthDay As String, ByVal finishYearMonthDay As String) As String

        Dim rtnSTR As New StringBuilder("")

        rtnSTR.Append("SELECT SUBSTRING(DateTimeAsString,1,10), COUNT(Magnitude) AS CountTotal, SUM(Energy) AS EnergyValue ")
        rtnSTR.Append("FROM tbl_USGSDataQVS WHERE (SUBSTRING(DateTimeAsString,1,10) >= '" & startYearMonthDay & "' ")
        rtnSTR.Append("AND SUBSTRING(DateTimeAsString,1,10) <= '" & finishYearMonthDay & "') ")
        rtnSTR.Append("AND (Magnitude >= " & magnitude.ToString() & " AND Magnitude < " & magnitude + 1 & ") ")
        rtnSTR.Append("GROUP BY SUBSTRING(DateTimeAsString,1,10) ")
        rtnSTR.Append("ORDER BY SUBSTRING(DateTimeAsString,1,10)")

        Return rtnSTR.ToString

    End Function
    ''' <summary>
    ''' Builds a per-month energy sum from tbl_ANSSDataQVS for the band starting at magnitude,
    ''' grouped and ordered by the yyyy-MM prefix.
    ''' </summary>
    Private Function SingleMagnitudeMonthStatement(ByVal magnitude As Decimal, ByVal startYearMonth As String, ByVal finishYearMonth As String) As String

        Dim rtnSTR As New StringBuilder("")

        rtnSTR.Append("SELECT LEFT([DateTimeAsString],7) As [Date/Time],SUM([Energy]) FROM [dbo].[tbl_ANSSDataQVS] ")
        rtnSTR.Append("WHERE (LEFT([DateTimeAsString],7) >= '2005-01' AND LEFT([DateTimeAsString],7) <= '2014-12') ")
        rtnSTR.Append("AND (Magnitude >= " & magnitude.ToString() & " AND Magnitude < " & magnitude + 1 & ") ")
        rtnSTR.Append("GROUP BY LEFT([DateTimeAsString],7) ")
        rtnSTR.Append("ORDER BY LEFT([DateTimeAsString],7) ")

        Return rtnSTR.ToString

    End Function
    ''' <summary>
    ''' Builds a per-year energy sum from tbl_ANSSDataQVS, grouped and ordered by the four-character
    ''' year prefix, with the band and year range written into the text.
    ''' </summary>
    Private Function SingleMagnitudeYearStatement(ByVal magnitude As Decimal, ByVal startYear As String, ByVal finishYear As String) As String

        Dim rtnSTR As New StringBuilder("")

        rtnSTR.Append("SELECT LEFT([DateTimeAsString],4) As [Date/Time],SUM([Energy]) FROM [dbo].[tbl_ANSSDataQVS] ")
        rtnSTR.Append("WHERE (LEFT([DateTimeAsString],4) >= '2005' AND LEFT([DateTimeAsString],4) <= '2014') AND (Magnitude >= 4 AND Magnitude < 5) ")
        rtnSTR.Append("GROUP BY LEFT([DateTimeAsString],4) ")
        rtnSTR.Append("ORDER BY LEFT([DateTimeAsString],4) ")

        Return rtnSTR.ToString

    End Function
#End Region

End Class
