Option Strict Off
Option Explicit On

Imports QVSDataClass
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets
Imports System.IO

''' <summary>
''' Runs the 30-day feed checks for USGS and EMSC, storing new and changed quakes and writing a
''' summary of each run to a log under ApplicationDataFolder\Logs.
''' </summary>
Public Class CThirtyDayCheck

    ''' <summary>
    ''' Set only when the log folder cannot be created, and never cleared on this instance.
    ''' </summary>
    Private m_bLogFolderCreateFailed As Boolean = False
    Private m_strLogFolder As String = ""
    ''' <summary>
    ''' Chosen once by CheckLogName and kept for the life of the instance.
    ''' </summary>
    Private m_strLogFile As String = ""

    ' Used to indicate that there is no service running to determine when to run. e.g. CLI
    ' process does not wait for a start time.
    Private m_bNoService As Boolean = False

    ''' <summary>
    ''' True skips the wait for the next five-minute slot in both import methods, as for the
    ''' command-line launch.
    ''' </summary>
    Public WriteOnly Property NoServiceRunning() As Boolean
        Set(ByVal Value As Boolean)
            m_bNoService = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the USGS feed is run from here, and its result is returned unchanged.
    ''' </summary>
    Public Function Perform30DayChecks() As Boolean

        ' Create a data extractor class and obtain the data for the feed.
        Return SilentImportUSGS30DayFeed()
    End Function

    ''' <summary>
    ''' Waits for the next five-minute UTC slot unless NoServiceRunning is set, then downloads the
    ''' 30-day feed. Builds one UPDATE or INSERT per changed or new quake and runs them together in
    ''' one transaction. The calling thread is blocked while waiting, for up to several minutes.
    ''' </summary>
    Public Function SilentImportUSGS30DayFeed() As Boolean

        Dim bAnyChange As Boolean = False
        Dim bResult As Boolean = False
        Dim bImportOK As Boolean = True

        Dim objImporter As USGSDataImport = New USGSDataImport()
        Dim dtmDayBoundary As Date = New Date ' in universal time

        ' For the database updates
        Dim drData As DataRow = Nothing
        Dim dtData As DataTable = New DataTable
        Dim nInsertRows As Integer = 0
        Dim nUpdatedRows As Integer = 0
        Dim nDataLineCount As Integer = 0
        Dim nTickMinute As Integer = 0 ' time in minutes for the next tick after startup
        Dim nTickDivisor As Integer = 5 ' necessary minutes for next import
        ' Starts at 0, so a job started during 00:00 UTC treats that minute as already seen and
        ' waits for 00:05.
        Dim nLastMinuteTick As Integer = 0 ' rolling tick time to check

        Dim nRowsAffected As Integer = 0
        ' SQL statements for execution
        Dim sqlStatements As New List(Of String)
        ' List that is used to hold changes in earthquake classifications. Level 6+ downgraded
        Dim listDowngraded07 As New List(Of EQEvent)
        Dim strDataJobsList As New List(Of String)
        ' List that is used to hold changes in earthquake classifications. Level L6- but >= 5 upgraded to 6+
        Dim listUpgraded06 As New List(Of EQEvent)

        ' Updated quakes at or above this magnitude also get a seq log statement.
        Dim dblModifyMedianMagnitudeLevel As Decimal = CDec(MGeneral.Config.GetParameterForID(PValues.ModifyMedianUsgsLevel1, 5))
        Dim qJob As New EQJob
        Dim USGSUrl As New System.Text.StringBuilder("")
        Dim UrlBase As String = "http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_month.geojson"
        Dim strFileName As String = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Import\usgs.json"
        Dim strResult As String = ""
        Dim logStream As StreamWriter = Nothing

        qJob.FileParseSuccess = False

        Dim eachQuake As EQEvent
        Dim objQuakeEnumerator As IEnumerator
        Dim eachEarthquake As EQEvent
        Dim eachUpgrade As EQEvent

        Try

            CheckLogName()
            ' Opened in append mode with the name fixed by CheckLogName on its first call, so USGS
            ' and EMSC runs on one instance write to the same file.
            logStream = New StreamWriter(m_strLogFolder & "\" & m_strLogFile, True)
            logStream.WriteLine("USGS check commenced " & Now.ToString("HHmmss") & "||||||")

            ' Only if it is set in the data jobs should the default values be changed.
            strDataJobsList = MGeneral.Config.GetDataJobsList(False)
            ' A blank or whitespace-only job parameter keeps the default feed URL.
            If strDataJobsList.Contains("US30M4") Then
                strResult = MGeneral.Config.DataJobsParameter("US30M4", DataJobParams.djpBaseURL)
                If strResult.Trim > "" Then
                    UrlBase = strResult
                End If
            End If

            ' delete the file (if it exists)
            If My.Computer.FileSystem.FileExists(strFileName) Then
                ' Removed before the wait and the download, so a file from an earlier run is gone
                ' before this run fetches its own.
                My.Computer.FileSystem.DeleteFile(strFileName)
            End If

            ' Process for service operation. If no service running then the process will
            ' launch immediately. This is used in the CLI kickoff process.
            '
            '     Need to make sure that we do not run on successive minute boundaries.
            ' If we are running on minute boundaries we check to see if the minute count
            ' has changed, if not there's no need to do more checking. If it has, we
            ' check to see if the minute count is divisable by the divisor.
            ' If it is, then we wait two and a half minutes so it is out of the recently 
            ' processed time.  Once that delay has passed we can fall through and do
            ' the earthquake checking.
            If Not m_bNoService Then
                logStream.WriteLine("Holding for the next time slot " & Now.ToString("HHmmss"))
                ' this is a "runforever" block
                Do
                    dtmDayBoundary = Now.ToUniversalTime ' change to universal time
                    ' Minutes since midnight UTC, 0 to 1439; at 14:05 this is 845 and 845 Mod 5 =
                    ' 0. Because 1440 is a multiple of 5, the five-minute slots line up across
                    ' midnight.
                    nTickMinute = Hour(dtmDayBoundary) * 60 + Minute(dtmDayBoundary)
                    ' Each new minute is tested once. Started inside a slot minute such as 14:05
                    ' UTC, the pause begins at once. Started at 14:06, it waits until 14:10 and
                    ' then another 150 seconds, about 6.5 minutes in all.
                    If Not nTickMinute = nLastMinuteTick Then
                        nLastMinuteTick = nTickMinute
                        If nTickMinute Mod nTickDivisor = 0 Then
                            logStream.WriteLine("Tick boundary countdown started " & Now.ToString("HHmmss"))
                            ' pause to move out of the recently processed time
                            Threading.Thread.Sleep(150000)
                            logStream.WriteLine("Exiting paused state " & Now.ToString("HHmmss"))
                            Exit Do
                        End If
                    End If
                    Threading.Thread.Sleep(60000)
                Loop
            Else
                logStream.WriteLine("The service is not running. Launching immediately.")
            End If

            bImportOK = DownloadDataFile(UrlBase, strFileName)

            If bImportOK Then
                qJob.StoreFileName = strFileName
                ' The job carries the file name in and returns the parsed quakes in qJob.Quakes.
                objImporter.SetOperationMode(QVSOperationalMode.DBBulkImport)
                objImporter.ImportUSGSJSONFile(qJob)

                ' An empty quake list is treated as a failed import: nothing is executed and False
                ' is returned. A feed with no quakes therefore ends the same way as a parse
                ' failure.
                If qJob.Quakes.Count > 0 Then
                    objQuakeEnumerator = qJob.Quakes.GetEnumerator
                    objQuakeEnumerator.Reset()
                    While objQuakeEnumerator.MoveNext
                        eachQuake = TryCast(objQuakeEnumerator.Current, EQEvent)
                        If Not eachQuake Is Nothing Then
                            nDataLineCount += 1
                            ' Stored rows are keyed by QuakeID together with NetworkSource. Both
                            ' values have their quotes doubled by SqlSafe before going into the
                            ' literal.
                            dtData = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_USGSDataQVS WHERE QuakeID = '" & SqlSafe(eachQuake.EventID) & "' AND NetworkSource = '" & SqlSafe(eachQuake.NetworkCode) & "'", bResult)
                            ' Rows(0) is read whenever bResult is True, so this branch relies on
                            ' bResult meaning a row came back. Only the first matching row is
                            ' compared.
                            If bResult Then
                                ' We found a record in the database, so see if we need to update it.
                                drData = dtData.Rows(0)
                                ' Reset for each quake. It also decides whether the next column
                                ' needs a leading comma.
                                bAnyChange = False
                                USGSUrl.Clear()

                                ' The first assignment is appended directly after this header, so
                                ' the header has to end where the SET list starts.
                                USGSUrl.Append(SQLText(SQLTextID.stEditQuakeDetails, "US30M4"))

                                ' Every comparison runs CDec or CInt on the stored column, so a
                                ' NULL in Magnitude, Latitude, Longitude, Depth or
                                ' NumReportingStations raises an exception. That exception ends
                                ' the whole run in the Catch block before any statement is
                                ' executed. Any numeric difference, however small, counts as a
                                ' change. The magnitude group writes five columns and ends without
                                ' a comma. Later groups add a leading comma only if something came
                                ' before, e.g. a change to depth and stations alone gives "Depth =
                                ' 12.5, NumReportingStations = 40".
                                If eachQuake.Original.Magnitude <> CDec(drData.Item("Magnitude")) Then
                                    USGSUrl.Append("Magnitude = " & eachQuake.Original.Magnitude.ToString & ",")
                                    USGSUrl.Append("MagMw = " & eachQuake.Original.MagMw.ToString & ",")
                                    USGSUrl.Append("MagType = '" & SqlSafe(eachQuake.Original.MagType) & "',")
                                    USGSUrl.Append("Energy = " & eachQuake.Original.EnergyKJ.ToString & ",")
                                    USGSUrl.Append("EnergyMw = " & eachQuake.Original.EnergyMwKJ.ToString)
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.Latitude <> CDec(drData.Item("Latitude")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(",")
                                    End If
                                    USGSUrl.Append("Latitude = " & eachQuake.Original.Latitude.ToString)
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.Longitude <> CDec(drData.Item("Longitude")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(", ")
                                    End If
                                    USGSUrl.Append("Longitude = " & eachQuake.Original.Longitude.ToString)
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.Depth <> CDec(drData.Item("Depth")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(", ")
                                    End If
                                    USGSUrl.Append("Depth = " & CStr(eachQuake.Original.Depth))
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.NumberOfStations <> CInt(drData.Item("NumReportingStations")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(", ")
                                    End If
                                    USGSUrl.Append("NumReportingStations = " & CStr(eachQuake.Original.NumberOfStations))
                                    bAnyChange = True
                                End If
                                If bAnyChange Then
                                    ' Revised = 1 flags the stored row as changed by this check.
                                    ' The WHERE clause repeats the lookup key used above.
                                    USGSUrl.Append(",Revised = 1 WHERE QuakeID = '" & SqlSafe(eachQuake.EventID) & "' AND NetworkSource = '" & SqlSafe(eachQuake.NetworkCode) & "'")
                                    sqlStatements.Add(USGSUrl.ToString)
                                    ' Add entry into seq log
                                    If eachQuake.Original.Magnitude >= dblModifyMedianMagnitudeLevel Then
                                        USGSUrl.Clear()
                                        USGSUrl.Append(SQLText(SQLTextID.stRevisionInsert, "US30M4"))
                                        USGSUrl.Append(drData.Item("AutoID").ToString)
                                        sqlStatements.Insert(sqlStatements.Count - 1, USGSUrl.ToString)
                                        ' We need to keep a track for those earthquakes whose classifications change between small and large.
                                    End If
                                    ' Counts quakes, not statements; one quake can add two
                                    ' statements.
                                    nUpdatedRows += 1
                                    ' Classification uses a fixed boundary of 6 against the stored
                                    ' magnitude, not the configured level above. For example, 6.2
                                    ' to 5.8 is downgraded, 5.8 to 6.1 upgraded, 6.1 to 6.4
                                    ' upgraded and 6.4 to 6.1 downgraded. A change that stays
                                    ' below 6 goes in neither list. This only runs when some
                                    ' column changed, so a quake whose magnitude is unchanged is
                                    ' never listed.
                                    If eachQuake.Original.Magnitude < 6 And CDec(drData.Item("Magnitude")) >= 6 Then
                                        ' downgrading
                                        listDowngraded07.Add(eachQuake)
                                    ElseIf eachQuake.Original.Magnitude >= 6 And CDec(drData.Item("Magnitude")) < 6 Then
                                        ' upgrading 
                                        listUpgraded06.Add(eachQuake)
                                    ElseIf eachQuake.Original.Magnitude >= 6 And CDec(drData.Item("Magnitude")) >= 6 Then
                                        ' Maybe the quake was recorded at 6.0, but should go up through ground motion processing.
                                        ' Maybe the quake was recorded at 6 something and now is back.
                                        If eachQuake.Original.Magnitude > CDec(drData.Item("Magnitude")) Then
                                            listUpgraded06.Add(eachQuake)
                                        ElseIf eachQuake.Original.Magnitude < CDec(drData.Item("Magnitude")) Then
                                            listDowngraded07.Add(eachQuake)
                                        End If
                                    End If
                                End If
                            Else

                                ' Does not exist. So insert it into the database.
                                ' These quakes have never been processed through monitoring and ground motion
                                If eachQuake.Original.Magnitude >= 6 Then
                                    ' First-time quakes of 6 or more are counted as upgrades too,
                                    ' so the upgraded count in the summary mixes inserts and
                                    ' revisions.
                                    listUpgraded06.Add(eachQuake)
                                End If

                                USGSUrl.Clear()
                                ' Values are positional and must match the column list in the
                                ' insert header. The statement holds 23 values inside the
                                ' parentheses, ending with the constant 0.
                                USGSUrl.Append(SQLText(SQLTextID.stNewRecordInsert, "US30M4"))
                                USGSUrl.Append(" (")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.EventID) & "',")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.NetworkCode) & "',")
                                USGSUrl.Append("'usgs',")
                                USGSUrl.Append("'U3',")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.EventDateAsString) & "',")
                                USGSUrl.Append(eachQuake.Original.Latitude.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.Longitude.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.Magnitude.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.MagMw.ToString & ",")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.MagType) & "',")
                                USGSUrl.Append(eachQuake.Original.EnergyKJ.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.EnergyMwKJ.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.NumberOfStations.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.Depth.ToString & ",")
                                ' The closing quote of Location is added by the next Append, so
                                ' these two lines must stay together.
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.Location))
                                USGSUrl.Append("',")
                                USGSUrl.Append(eachQuake.Original.SeismicRegion.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.SeismicArea.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.SeismicSubArea.ToString & ",")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.SeismicLocality) & "',")
                                If eachQuake.Original.FeltFlag Then
                                    USGSUrl.Append("1,")
                                Else
                                    USGSUrl.Append("0,")
                                End If
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.Status) & "',")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.UniqueID) & "',")
                                USGSUrl.Append("0)")
                                sqlStatements.Add(USGSUrl.ToString)
                                ' Create the SQL statement to insert this earthquake information and log the
                                ' result to file.
                                nInsertRows += 1
                            End If
                        Else
                            nDataLineCount += 1
                            ' Items that are not an EQEvent still advance the counter, so "Count
                            ' of lines" is every enumerated item, stored or not.
                            logStream.WriteLine("Line number " & nDataLineCount.ToString & " failed TryCast conversion to an EQEvent.")
                        End If
                    End While
                Else
                    ' Aborted. Turned off the update loop to indicate fail condition.
                    bImportOK = False
                    logStream.WriteLine("FAILED||||||")
                    logStream.WriteLine("No earthquakes were returned from the data. Probable failure of the import class?")
                End If

            Else
                logStream.WriteLine("FAILED||||||")
                logStream.WriteLine("The import of the 30 day file failed completely.")
            End If

            ' The collected statements are executed only inside this block, after a good import.
            If bImportOK Then
                If Not m_bLogFolderCreateFailed Then
                    ' Summary lines carry six '|' separators, giving seven fields like the other
                    ' lines in this log.
                    logStream.WriteLine("Additions to database |" & nInsertRows.ToString & "|||||")
                    logStream.WriteLine("Corrections to records |" & nUpdatedRows.ToString & "|||||")
                    logStream.WriteLine("Count of lines |" & nDataLineCount.ToString & "|||||")
                    ' The counts are written before execution, so they describe what was attempted
                    ' even when the transaction is rolled back.
                    logStream.WriteLine("Magnitude 6+ earthquakes downgraded |" & listDowngraded07.Count.ToString & "|||||")
                    logStream.WriteLine("Magnitude 5 or 6+ earthquakes upgraded |" & listUpgraded06.Count.ToString & "|||||")

                    If sqlStatements.Count > 0 Then
                        ' Uses a transaction and blocks the commit of the list
                        ' of statements unless ALL are successful.
                        nRowsAffected = MGeneral.cCommon.ExecuteNonQueryFromList(sqlStatements, bResult, True)
                        If bResult Then
                            bImportOK = True

                            ' In case a summary log is needed, this will provide useful information on changes.
                            ' List the quakes that were downgraded from levels 6+ to 5+
                            If listDowngraded07.Count > 0 Then
                                logStream.WriteLine("------------------------------------------------------------------")
                                ' Log what receipt of data means in terms of earthquakes that change category.
                                For Each eachEarthquake In listDowngraded07
                                    USGSUrl.Clear()
                                    ' Network code and event ID are joined with no separator. The
                                    ' rest of the line keeps the same seven-field '|' layout.
                                    USGSUrl.Append("Downgraded quake " & eachEarthquake.NetworkCode & eachEarthquake.EventID & "|")
                                    USGSUrl.Append(eachEarthquake.Original.EventDateAsString & "|" & eachEarthquake.Original.Latitude.ToString & "|" & eachEarthquake.Original.Longitude.ToString & "|")
                                    USGSUrl.Append(eachEarthquake.Original.Magnitude.ToString & "|" & eachEarthquake.Original.Depth.ToString & "|")
                                    USGSUrl.Append(eachEarthquake.Original.Location)
                                    logStream.WriteLine(USGSUrl.ToString)
                                Next
                            End If
                            ' List the quakes that were upgraded from levels below 6 to 6+
                            If listUpgraded06.Count > 0 Then
                                logStream.WriteLine("------------------------------------------------------------------")
                                ' Log what receipt of data means in terms of earthquakes that change category.
                                For Each eachUpgrade In listUpgraded06
                                    USGSUrl.Clear()
                                    USGSUrl.Append("Upgraded quake " & eachUpgrade.NetworkCode & eachUpgrade.EventID & "|")
                                    USGSUrl.Append(eachUpgrade.Original.EventDateAsString & "|" & eachUpgrade.Original.Latitude.ToString & "|" & eachUpgrade.Original.Longitude.ToString & "|")
                                    USGSUrl.Append(eachUpgrade.Original.Magnitude.ToString & "|" & eachUpgrade.Original.Depth.ToString & "|")
                                    USGSUrl.Append(eachUpgrade.Original.Location)
                                    logStream.WriteLine(USGSUrl.ToString)
                                Next
                            End If
                        Else
                            logStream.WriteLine("The updates FAILED|see log file|||||")
                            logStream.WriteLine("------------------------------------------------------------------")
                            logStream.WriteLine("List of SQL Statements that failed")
                            ' Read straight after the failed call. Every statement is then listed,
                            ' because the whole batch was rolled back.
                            For Each strResult In MGeneral.cCommon.ErrorLines
                                logStream.WriteLine(strResult)
                            Next
                            logStream.WriteLine("List of SQL Statements (rolled back)")
                            For Each strResult In sqlStatements
                                logStream.WriteLine(strResult)
                            Next
                            logStream.WriteLine("------------------------------------------------------------------")
                            ' A parsed feed whose statements fail to commit still returns False.
                            bImportOK = False
                        End If
                    Else
                        logStream.WriteLine("------------------------------------------------------------------")
                        logStream.WriteLine("No changes or additions to process.||||||")
                    End If
                End If

            Else
                bImportOK = False
            End If

        Catch ex As Exception
            bImportOK = False
            If Not m_bLogFolderCreateFailed Then
                If Not logStream Is Nothing Then
                    logStream.WriteLine("Failure: " & ex.Message)
                End If
            End If
        Finally
            ' Runs on every path, including after an exception. Errors while closing are swallowed
            ' so they cannot replace the return value.
            If Not m_bLogFolderCreateFailed Then
                If Not logStream Is Nothing Then
                    Try
                        logStream.WriteLine("Log closed " & Now.ToString("HHmmss") & "||||||")
                        logStream.WriteLine("------------------------------------------------------------------")
                        logStream.Flush()
                        logStream.Close()
                        logStream.Dispose()
                    Catch ex As Exception

                    End Try
                End If
            End If
        End Try

        ' False after a failed download, an empty quake list, a failed commit or an error.
        Return bImportOK

    End Function
    ''' <summary>
    ''' Same flow as the USGS import but with its own download file, so the two runs do not
    ''' overwrite each other's data. Without an "EMSC" data job the URL generator is not used and
    ''' UrlBase stays empty.
    ''' </summary>
    Public Function SilentImportEMSC30DayFeed() As Boolean

        Dim bAnyChange As Boolean = False
        Dim bResult As Boolean = False
        Dim bImportOK As Boolean = True

        Dim objSourceUrl As New EMSCUrlGenerator
        Dim objImporter As EMSCDataImport = New EMSCDataImport()
        Dim dtmDayBoundary As Date = New Date ' in universal time

        ' For the database updates
        Dim drData As DataRow = Nothing
        Dim dtData As DataTable = New DataTable
        Dim nInsertRows As Integer = 0
        Dim nUpdatedRows As Integer = 0
        Dim nDataLineCount As Integer = 0
        Dim nTickMinute As Integer = 0 ' time in minutes for the next tick after startup
        Dim nTickDivisor As Integer = 5 ' necessary minutes for next import
        Dim nLastMinuteTick As Integer = 0 ' rolling tick time to check

        Dim nRowsAffected As Integer = 0
        ' SQL statements for execution
        Dim sqlStatements As New List(Of String)
        ' List that is used to hold changes in earthquake classifications. Level 6+ downgraded
        Dim listDowngraded07 As New List(Of EQEvent)
        Dim strDataJobsList As New List(Of String)
        ' List that is used to hold changes in earthquake classifications. Level L6- but >= 5 upgraded to 6+
        Dim listUpgraded06 As New List(Of EQEvent)

        Dim dblModifyMedianMagnitudeLevel As Decimal = CDec(MGeneral.Config.GetParameterForID(PValues.ModifyMedianUsgsLevel1, 5))
        Dim qJob As New EQJob
        Dim USGSUrl As New System.Text.StringBuilder("")
        Dim UrlBase As String = ""
        Dim strFileName As String = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Import\emsc.json"
        Dim strEMSCUrl As String = ""
        Dim logStream As StreamWriter = Nothing

        qJob.FileParseSuccess = False

        Dim eachQuake As EQEvent
        Dim objQuakeEnumerator As IEnumerator
        Dim eachEarthquake As EQEvent
        Dim eachUpgrade As EQEvent

        Try

            CheckLogName()
            logStream = New StreamWriter(m_strLogFolder & "\" & m_strLogFile, True)
            logStream.WriteLine("EMSC check commenced " & Now.ToString("HHmmss") & "||||||")

            ' Only if it is set in the data jobs should the default values be changed.
            strDataJobsList = MGeneral.Config.GetDataJobsList(False)
            If strDataJobsList.Contains("EMSC") Then
                With objSourceUrl
                    .NumberOfDays = 30
                    .CreateEMSCJsonURL()
                    strEMSCUrl = .EMSCJsonURL
                    If strEMSCUrl.Trim > "" Then
                        UrlBase = strEMSCUrl
                    End If
                End With
            End If

            ' delete the file (if it exists)
            If My.Computer.FileSystem.FileExists(strFileName) Then
                My.Computer.FileSystem.DeleteFile(strFileName)
            End If

            ' Process for service operation. If no service running then the process will
            ' launch immediately. This is used in the CLI kickoff process.
            '
            '     Need to make sure that we do not run on successive minute boundaries.
            ' If we are running on minute boundaries we check to see if the minute count
            ' has changed, if not there's no need to do more checking. If it has, we
            ' check to see if the minute count is divisable by the divisor.
            ' If it is, then we wait two and a half minutes so it is out of the recently 
            ' processed time.  Once that delay has passed we can fall through and do
            ' the earthquake checking.
            If Not m_bNoService Then
                logStream.WriteLine("Holding for the next time slot " & Now.ToString("HHmmss"))
                ' this is a "runforever" block
                Do
                    dtmDayBoundary = Now.ToUniversalTime ' change to universal time
                    nTickMinute = Hour(dtmDayBoundary) * 60 + Minute(dtmDayBoundary)
                    If Not nTickMinute = nLastMinuteTick Then
                        nLastMinuteTick = nTickMinute
                        If nTickMinute Mod nTickDivisor = 0 Then
                            logStream.WriteLine("Tick boundary countdown started " & Now.ToString("HHmmss"))
                            ' pause to move out of the recently processed time
                            Threading.Thread.Sleep(150000)
                            logStream.WriteLine("Exiting paused state " & Now.ToString("HHmmss"))
                            Exit Do
                        End If
                    End If
                    Threading.Thread.Sleep(60000)
                Loop
            Else
                logStream.WriteLine("The service is not running. Launching immediately.")
            End If

            ' The import file for EMSC json returns a long list exceeding 35 megabytes of data.
            ' In some cases, the web server disks time out and the file comes down with zero length.
            bImportOK = DownloadDataFile(UrlBase, strFileName)

            If bImportOK Then
                qJob.StoreFileName = strFileName
                objImporter.SetOperationMode(QVSOperationalMode.DBBulkImport)
                ' Here the job object is passed to the object that will import the data.
                ' The results of processing are returned within the job object.
                objImporter.ImportEMSCJSONDataFile(qJob)

                If qJob.Quakes.Count > 0 Then
                    objQuakeEnumerator = qJob.Quakes.GetEnumerator
                    objQuakeEnumerator.Reset()
                    While objQuakeEnumerator.MoveNext
                        eachQuake = TryCast(objQuakeEnumerator.Current, EQEvent)
                        If Not eachQuake Is Nothing Then
                            nDataLineCount += 1
                            dtData = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_USGSDataQVS WHERE QuakeID = '" & SqlSafe(eachQuake.EventID) & "' AND NetworkSource = '" & SqlSafe(eachQuake.NetworkCode) & "'", bResult)
                            If bResult Then
                                ' We found a record in the database, so see if we need to update it.
                                drData = dtData.Rows(0)
                                bAnyChange = False
                                USGSUrl.Clear()

                                ' EMSC quakes share tbl_USGSDataQVS and the "US30M4" SQL text, so
                                ' they are looked up, updated and inserted exactly like USGS rows.
                                USGSUrl.Append(SQLText(SQLTextID.stEditQuakeDetails, "US30M4"))

                                If eachQuake.Original.Magnitude <> CDec(drData.Item("Magnitude")) Then
                                    USGSUrl.Append("Magnitude = " & eachQuake.Original.Magnitude.ToString & ",")
                                    USGSUrl.Append("MagMw = " & eachQuake.Original.MagMw.ToString & ",")
                                    USGSUrl.Append("MagType = '" & SqlSafe(eachQuake.Original.MagType) & "',")
                                    USGSUrl.Append("Energy = " & eachQuake.Original.EnergyKJ.ToString & ",")
                                    USGSUrl.Append("EnergyMw = " & eachQuake.Original.EnergyMwKJ.ToString)
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.Latitude <> CDec(drData.Item("Latitude")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(",")
                                    End If
                                    USGSUrl.Append("Latitude = " & eachQuake.Original.Latitude.ToString)
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.Longitude <> CDec(drData.Item("Longitude")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(", ")
                                    End If
                                    USGSUrl.Append("Longitude = " & eachQuake.Original.Longitude.ToString)
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.Depth <> CDec(drData.Item("Depth")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(", ")
                                    End If
                                    USGSUrl.Append("Depth = " & CStr(eachQuake.Original.Depth))
                                    bAnyChange = True
                                End If
                                If eachQuake.Original.NumberOfStations <> CInt(drData.Item("NumReportingStations")) Then
                                    If bAnyChange Then
                                        USGSUrl.Append(", ")
                                    End If
                                    USGSUrl.Append("NumReportingStations = " & CStr(eachQuake.Original.NumberOfStations))
                                    bAnyChange = True
                                End If
                                If bAnyChange Then
                                    USGSUrl.Append(",Revised = 1 WHERE QuakeID = '" & SqlSafe(eachQuake.EventID) & "' AND NetworkSource = '" & SqlSafe(eachQuake.NetworkCode) & "'")
                                    sqlStatements.Add(USGSUrl.ToString)
                                    ' Add entry into seq log
                                    If eachQuake.Original.Magnitude >= dblModifyMedianMagnitudeLevel Then
                                        USGSUrl.Clear()
                                        USGSUrl.Append(SQLText(SQLTextID.stRevisionInsert, "US30M4"))
                                        USGSUrl.Append(drData.Item("AutoID").ToString)
                                        sqlStatements.Insert(sqlStatements.Count - 1, USGSUrl.ToString)
                                        ' We need to keep a track for those earthquakes whose classifications change between small and large.
                                    End If
                                    nUpdatedRows += 1
                                    If eachQuake.Original.Magnitude < 6 And CDec(drData.Item("Magnitude")) >= 6 Then
                                        ' downgrading
                                        listDowngraded07.Add(eachQuake)
                                    ElseIf eachQuake.Original.Magnitude >= 6 And CDec(drData.Item("Magnitude")) < 6 Then
                                        ' upgrading 
                                        listUpgraded06.Add(eachQuake)
                                    ElseIf eachQuake.Original.Magnitude >= 6 And CDec(drData.Item("Magnitude")) >= 6 Then
                                        ' Maybe the quake was recorded at 6.0, but should go up through ground motion processing.
                                        ' Maybe the quake was recorded at 6 something and now is back.
                                        If eachQuake.Original.Magnitude > CDec(drData.Item("Magnitude")) Then
                                            listUpgraded06.Add(eachQuake)
                                        ElseIf eachQuake.Original.Magnitude < CDec(drData.Item("Magnitude")) Then
                                            listDowngraded07.Add(eachQuake)
                                        End If
                                    End If
                                End If
                            Else

                                ' Does not exist. So insert it into the database.
                                ' These quakes have never been processed through monitoring and ground motion
                                If eachQuake.Original.Magnitude >= 6 Then
                                    listUpgraded06.Add(eachQuake)
                                End If

                                USGSUrl.Clear()
                                USGSUrl.Append(SQLText(SQLTextID.stNewRecordInsert, "US30M4"))
                                USGSUrl.Append(" (")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.EventID) & "',")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.NetworkCode) & "',")
                                ' Inserted EMSC rows get the same fixed 'usgs' and 'U3' values as
                                ' rows from the USGS import.
                                USGSUrl.Append("'usgs',")
                                USGSUrl.Append("'U3',")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.EventDateAsString) & "',")
                                USGSUrl.Append(eachQuake.Original.Latitude.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.Longitude.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.Magnitude.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.MagMw.ToString & ",")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.MagType) & "',")
                                USGSUrl.Append(eachQuake.Original.EnergyKJ.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.EnergyMwKJ.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.NumberOfStations.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.Depth.ToString & ",")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.Location))
                                USGSUrl.Append("',")
                                USGSUrl.Append(eachQuake.Original.SeismicRegion.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.SeismicArea.ToString & ",")
                                USGSUrl.Append(eachQuake.Original.SeismicSubArea.ToString & ",")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.SeismicLocality) & "',")
                                If eachQuake.Original.FeltFlag Then
                                    USGSUrl.Append("1,")
                                Else
                                    USGSUrl.Append("0,")
                                End If
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.Status) & "',")
                                USGSUrl.Append("'" & SqlSafe(eachQuake.Original.UniqueID) & "',")
                                USGSUrl.Append("0)")
                                sqlStatements.Add(USGSUrl.ToString)
                                ' Create the SQL statement to insert this earthquake information and log the
                                ' result to file.
                                nInsertRows += 1
                            End If
                        Else
                            nDataLineCount += 1
                            logStream.WriteLine("Line number " & nDataLineCount.ToString & " failed TryCast conversion to an EQEvent.")
                        End If
                    End While
                Else
                    bImportOK = False
                    logStream.WriteLine("FAILED||||||")
                    logStream.WriteLine("No earthquakes were returned from the data. Probable failure of the import class?")
                End If

            Else
                logStream.WriteLine("FAILED||||||")
                logStream.WriteLine("The import of the 30 day file failed completely.")
            End If

            If bImportOK Then
                If Not m_bLogFolderCreateFailed Then
                    logStream.WriteLine("Additions to database |" & nInsertRows.ToString & "|||||")
                    logStream.WriteLine("Corrections to records |" & nUpdatedRows.ToString & "|||||")
                    logStream.WriteLine("Count of lines |" & nDataLineCount.ToString & "|||||")
                    logStream.WriteLine("Magnitude 6+ earthquakes downgraded |" & listDowngraded07.Count.ToString & "|||||")
                    logStream.WriteLine("Magnitude 5 or 6+ earthquakes upgraded |" & listUpgraded06.Count.ToString & "|||||")

                    If sqlStatements.Count > 0 Then
                        ' Uses a transaction and blocks the commit of the list
                        ' of statements unless ALL are successful.
                        nRowsAffected = MGeneral.cCommon.ExecuteNonQueryFromList(sqlStatements, bResult, True)
                        If bResult Then
                            bImportOK = True

                            ' In case a summary log is needed, this will provide useful information on changes.
                            ' List the quakes that were downgraded from levels 6+ to 5+
                            If listDowngraded07.Count > 0 Then
                                logStream.WriteLine("------------------------------------------------------------------")
                                ' Log what receipt of data means in terms of earthquakes that change category.
                                For Each eachEarthquake In listDowngraded07
                                    USGSUrl.Clear()
                                    USGSUrl.Append("Downgraded quake " & eachEarthquake.NetworkCode & eachEarthquake.EventID & "|")
                                    USGSUrl.Append(eachEarthquake.Original.EventDateAsString & "|" & eachEarthquake.Original.Latitude.ToString & "|" & eachEarthquake.Original.Longitude.ToString & "|")
                                    USGSUrl.Append(eachEarthquake.Original.Magnitude.ToString & "|" & eachEarthquake.Original.Depth.ToString & "|")
                                    USGSUrl.Append(eachEarthquake.Original.Location)
                                    logStream.WriteLine(USGSUrl.ToString)
                                Next
                            End If
                            ' List the quakes that were upgraded from levels below 6 to 6+
                            If listUpgraded06.Count > 0 Then
                                logStream.WriteLine("------------------------------------------------------------------")
                                ' Log what receipt of data means in terms of earthquakes that change category.
                                For Each eachUpgrade In listUpgraded06
                                    USGSUrl.Clear()
                                    USGSUrl.Append("Upgraded quake " & eachUpgrade.NetworkCode & eachUpgrade.EventID & "|")
                                    USGSUrl.Append(eachUpgrade.Original.EventDateAsString & "|" & eachUpgrade.Original.Latitude.ToString & "|" & eachUpgrade.Original.Longitude.ToString & "|")
                                    USGSUrl.Append(eachUpgrade.Original.Magnitude.ToString & "|" & eachUpgrade.Original.Depth.ToString & "|")
                                    USGSUrl.Append(eachUpgrade.Original.Location)
                                    logStream.WriteLine(USGSUrl.ToString)
                                Next
                            End If
                        Else
                            ' Unlike the USGS import, a failed commit here logs no list of
                            ' statements.
                            logStream.WriteLine("The updates FAILED||||||")
                            bImportOK = False
                        End If
                    Else
                        logStream.WriteLine("------------------------------------------------------------------")
                        logStream.WriteLine("No changes or additions to process.||||||")
                    End If
                End If

            Else
                bImportOK = False
            End If

        Catch ex As Exception
            bImportOK = False
            If Not m_bLogFolderCreateFailed Then
                If Not logStream Is Nothing Then
                    logStream.WriteLine("Failure: " & ex.Message)
                End If
            End If
        Finally
            If Not m_bLogFolderCreateFailed Then
                If Not logStream Is Nothing Then
                    Try
                        logStream.WriteLine("Log closed " & Now.ToString("HHmmss") & "||||||")
                        logStream.WriteLine("------------------------------------------------------------------")
                        logStream.Flush()
                        logStream.Close()
                        logStream.Dispose()
                    Catch ex As Exception

                    End Try
                End If
            End If
        End Try

        Return bImportOK

    End Function

    ' Doubles single quotes so a value can be placed inside a quoted SQL literal.
    Private Function SqlSafe(ByVal value As String) As String
        ' Nothing becomes an empty string, so a missing value is written as an empty SQL literal.
        If value Is Nothing Then
            Return ""
        End If
        ' For example, it's becomes it''s, which SQL reads back as one quote.
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Adds whole seconds to the Unix epoch with no time-zone conversion; 86400 gives exactly one
    ''' day after it. The date literal reads the same whether day or month comes first.
    ''' </summary>
    Private Function epoch2date(myEpoch As Double) As Date
        Return DateAdd("s", myEpoch, "01/01/1970 00:00:00")
    End Function

    ''' <summary>
    ''' Expects a 13-digit millisecond timestamp. For 1234567890123 the first 10 digits are the
    ''' seconds and ".123" is appended before the Z. Any other length returns the fixed 2999
    ''' sentinel, and a Nothing argument throws on Length.
    ''' </summary>
    Private Function ConvertFromUnixTimestamp(timestamp As String) As String
        Dim unixStart As New DateTime(1970, 1, 1, 0, 0, 0, 0)
        Dim nSeconds As Double = 0.0
        Dim retValue As String = ""

        If timestamp.Length = 13 Then
            ' has three decimal places (milliseconds) to adjust
            nSeconds = Val(timestamp.Substring(0, 10))
            retValue = unixStart.AddSeconds(nSeconds).ToString("yyyy-MM-ddTHH:mm:ss") & "." & timestamp.Substring(10) & "Z"
        Else
            ' Indication that something went wrong.
            retValue = "2999-12-31T23:59:59.999Z"
        End If

        Return retValue
    End Function

    ''' <summary>
    ''' Blocks the calling thread until at least DelayMinutes have passed on the local clock. Times
    ''' are compared as OADate day fractions: 10 minutes is 600 / 86400, about 0.00694 of a day.
    ''' Polling every 60 seconds lets the wait run up to a minute past the target. A negative value
    ''' returns at once.
    ''' </summary>
    Public Sub StartDelay(ByVal DelayMinutes As Integer)
        Dim dblMinutesToDelay As Double = CDbl(DelayMinutes)
        Dim dblIdealEndTime As Double = 0.0
        Const conNumberSecondsInDay As Integer = 86400

        ' get time as a double
        Dim dblCurrentTime As Double = Now.ToOADate

        ' Zero is replaced by 6 minutes rather than returning immediately.
        If DelayMinutes = 0 Then
            ' for debugging use a short delay
            dblMinutesToDelay = 6
        End If

        ' fraction of a day, seconds in a day is the denominator
        dblIdealEndTime = (1 / conNumberSecondsInDay) * (dblMinutesToDelay * 60)


        Do Until Now.ToOADate > (dblCurrentTime + dblIdealEndTime)
            Threading.Thread.Sleep(60000)
        Loop

    End Sub

    ''' <summary>
    ''' Chooses the log file once per instance. It reuses a 30DayChecker_ file whose stamp matches
    ''' the current minute, otherwise names a new one, then trims old logs.
    ''' </summary>
    Private Sub CheckLogName()
        Dim iTemp As Integer = 0
        Dim listFiles As New List(Of String)
        Dim filePattern(0) As String
        Dim strConcatFile As String = ""

        m_strLogFolder = MGeneral.Config.ApplicationDataFolder & "\Logs"
        Try
            If Not My.Computer.FileSystem.DirectoryExists(m_strLogFolder) Then
                My.Computer.FileSystem.CreateDirectory(m_strLogFolder)
            End If
        Catch ex As Exception
            m_bLogFolderCreateFailed = True
        End Try
        ' Skipped once a name is set, so later calls on this instance keep writing to the first
        ' file even after the minute or day changes.
        If Not m_bLogFolderCreateFailed And m_strLogFile.Trim = "" Then
            ' Reset all string flags to empty. This will accomodate naming based on
            ' the run type.
            m_strLogFile = ""
            ' yyyyMMdd-HHmm is fixed width, so sorting names alphabetically also sorts them by
            ' time.
            strConcatFile = Now.ToString("yyyyMMdd-HHmm")
            filePattern(0) = "30DayChecker_*.log"
            For Each filename As String In My.Computer.FileSystem.GetFiles(m_strLogFolder, FileIO.SearchOption.SearchTopLevelOnly, filePattern)
                listFiles.Add(filename)
            Next
            If listFiles.Count > 0 Then
                listFiles.Sort() ' places in alpha order, item 0 is the oldest file
                iTemp = 0
                For Each filename As String In listFiles
                    ' Matching on "_stamp." means a file for a different minute is never taken.
                    If filename.Contains("_" & strConcatFile & ".") Then
                        m_strLogFile = filename
                        Exit For
                    End If
                    iTemp += 1
                Next
            End If
            If m_strLogFile = "" Then
                ' No log exists for this time stamp yet, so create a new name.
                m_strLogFile = "30DayChecker_" & strConcatFile & ".log"
            Else
                strConcatFile = m_strLogFile
                ' GetFiles returns full paths, while the folder is added again when the file is
                ' opened, so only the name is kept here.
                m_strLogFile = NameFromPathAndFilename(strConcatFile, False)
            End If
            ' Counted before the new file is created. With 10 old logs the 3 oldest are deleted,
            ' leaving 7 plus the one about to be written. A failed delete stops trimming for this
            ' run.
            If listFiles.Count > 7 Then
                ' We only want to keep a few logs. No need to fill up 
                ' scarce disk space.
                Try
                    Do
                        My.Computer.FileSystem.DeleteFile(listFiles(0))
                        listFiles.RemoveAt(0)
                    Loop Until listFiles.Count <= 7
                Catch ex As Exception
                    ' Just ignore it. Next run will catch it.
                End Try
            End If
        End If
    End Sub

End Class
