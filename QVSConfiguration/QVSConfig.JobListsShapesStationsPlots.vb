' Reads and writes the configuration tables behind the job, image, shape, station and plot lists,
' in a SQL Server Compact database. Each method builds SQL text, often in a StringBuilder, with
' single quotes in string values doubled. It runs the text through SelectRowsIntoDataTable or
' ExecuteTextQuery, then checks the shared m_bHasData flag before touching any rows. The public
' overload families pass their flags to the private builders GetDJobs, GetIJobs and GLDJobs. The
' Save methods first try an INSERT and fall back to an UPDATE when the latest ConfigErrors message
' reports a violation. Empty results come back as empty lists, or as Nothing where a DataTable or
' DataRow is returned.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text

Partial Public Class QVSConfig


#Region "Property Fields"

#End Region


#Region "Private Methods - ImageJobs"

    ''' <summary>
    ''' Returns the field values of the first ImageJobs row whose ImageClass matches, in the same
    ''' order as the SELECT column list. A blank or whitespace-only ImageClass, no matching row, or
    ''' any exception gives an empty list.
    ''' </summary>
    Private Function ImageJobsParameters(ByVal ImageClass As String) As List(Of Object)

        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow = Nothing
        Dim lstImageJobParams As New List(Of Object)
        Dim sbdIndata As New StringBuilder("")

        Dim colTemp As DataColumn

        ' The Try also covers a Nothing ImageClass, since calling Trim on it throws and the Catch
        ' then returns the empty list.
        Try
            'If its a valid string, then do this....
            If ImageClass.Trim > "" Then
                'SQL
                sbdIndata.Append("SELECT BaseURL,StartHour,EndHour,SourceFile,LapseTime,AdvDelay,TimeOffset,TargTimeOffset,")
                sbdIndata.Append("dayMode,dayOrInterval,Initialised,OutputFolder,CopyFolder,Prefix,Prefix2,Suffix,")
                sbdIndata.Append("ScrapeImages,SecondaryURL,ScrapeSeek1,ScrapeSeek2,ScrapeSeek3,ScrapeSeek4,ScrapeType,")
                sbdIndata.Append("Suspended,TempScrapeFile,URLContainsFile,URLScrapeNeeded,UseSrcDates,DatedFile,DatedFolder,")
                sbdIndata.Append("UseTargetDates,DatedTargetFile,DatedTargetFolder,")
                sbdIndata.Append("seismoImage,imageProvider,seisStation,seisNetwork,seisLocation,seisChannel,seisDaysBehind,seisImgHeight,seisImgWidth,")
                sbdIndata.Append("ImageClass FROM ImageJobs " & _
                                 "WHERE ImageClass = '" & Replace(ImageClass, "'", "''") & "'")

                'Get our data ->
                dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)


                'Load the row data, starting with a basecode and appending codes...
                'Must match column order in SQL above
                If m_bHasData Then
                    ' Only the first matching row is used, even if several rows share the
                    ' ImageClass.
                    drwTemp = dtTemp.Rows(0)

                    ' Callers read the result by position, so inserting or reordering a column in
                    ' the SELECT shifts the index of every later value.
                    For Each colTemp In dtTemp.Columns
                        lstImageJobParams.Add(drwTemp(colTemp))
                    Next

                    drwTemp = Nothing
                End If

            End If

        Catch ex As Exception
            ' On failure the list is emptied rather than left partly filled, so callers only ever
            ' see a full list or an empty one.
            lstImageJobParams.Clear()
        Finally
            ' The table is cleared and disposed here, but the list keeps the field values already
            ' read from its row.
            If dtTemp IsNot Nothing Then
                dtTemp.Clear()
                dtTemp.Dispose()
            End If
        End Try

        Return lstImageJobParams

    End Function

    Public Function GetBlogImagesData(ByRef HasData As Boolean) As DataTable

        Dim blnHasData As Boolean
        Dim dtTemp As New DataTable

        blnHasData = False

        Try


        Catch ex As Exception

        End Try

        HasData = blnHasData

        Return dtTemp

    End Function


#End Region

#Region "Get Providers And Job Codes Combo Lists"

    ''' <summary>
    ''' Pairs each default data job code (initialised, not suspended, not flagged IgnoreInClassList)
    ''' with the provider name that ProviderNameFromJobConst gives for it, keeping the master-first
    ''' order of GetDJobs.
    ''' </summary>
    Public Function ProviderNamesAndJobCodes() As List(Of CfgLists.TT)

        'Get the DataJobs ClassCodes and process them
        Dim lstTemp As New List(Of String)
        Dim lstCombined As New List(Of CfgLists.TT)
        Dim strJCode As String

        lstTemp = GetDataJobsList()

        For Each strJCode In lstTemp
            lstCombined.Add(New CfgLists.TT(ProviderNameFromJobConst(strJCode), strJCode))
        Next

        Return lstCombined

    End Function

#End Region

#Region "Get DataJobs Class List"

    ''' <summary>
    ''' Each overload fills the flags it does not take with False, so the plain call lists only
    ''' initialised, non-suspended jobs.
    ''' </summary>
    Public Function GetDataJobsList() As List(Of String)
        Return GetDJobs(False, False, False, False)
    End Function

    Public Function GetDataJobsList(ByVal AllowSuspended As Boolean) As List(Of String)
        Return GetDJobs(AllowSuspended, False, False, False)
    End Function

    Public Function GetDataJobsList(ByVal AllowSuspended As Boolean, ByVal AllowUnInitialised As Boolean) As List(Of String)
        Return GetDJobs(AllowSuspended, AllowUnInitialised, False, False)
    End Function
    ''' <summary>
    ''' Setting BloggingJobs makes GetDJobs ignore the other flags and use the blogging filter
    ''' instead.
    ''' </summary>
    Public Function GetDataBlogJobsList() As List(Of String)
        Return GetDJobs(True, True, True, True)
    End Function

    ''' <summary>
    ''' Builds the DataJobs WHERE clause from the flags and returns the DataClass codes. For
    ''' example, (False, False) gives "WHERE (Initialised = 1 AND Suspended = 0) AND
    ''' IgnoreInClassList = 0", and (False, True) gives "WHERE Suspended = 0 AND IgnoreInClassList =
    ''' 0".
    ''' </summary>
    Private Function GetDJobs(ByVal AllowSuspended As Boolean,
                              ByVal AllowUnInitialised As Boolean,
                              ByVal ProSQL As Boolean,
                              ByVal BloggingJobs As Boolean) As List(Of String)

        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow
        Dim lstDJCodes As New List(Of String)
        Dim sbdIndata As New StringBuilder("")

        sbdIndata.Append("SELECT DataClass, MasterJob " & _
                         "FROM DataJobs ")

        ' The IgnoreInClassList test that follows must be joined with WHERE or AND, depending on
        ' whether the block above already wrote a WHERE.
        If Not BloggingJobs Then
            If Not AllowUnInitialised Then
                If Not AllowSuspended Then
                    sbdIndata.Append("WHERE (Initialised = 1 AND Suspended = 0)")
                Else
                    sbdIndata.Append("WHERE Initialised = 1")
                End If
            Else
                If Not AllowSuspended Then
                    sbdIndata.Append("WHERE Suspended = 0")
                End If
            End If

            'New 17/07
            If AllowSuspended AndAlso AllowUnInitialised Then
                ' Both flags True is the only non-blogging case in which the block above writes no
                ' WHERE, so the clause has to open here.
                sbdIndata.Append(" WHERE IgnoreInClassList = 0")
            Else
                ' Every other combination has already written a WHERE, so this condition is
                ' appended with AND.
                sbdIndata.Append(" AND IgnoreInClassList = 0")
            End If

        Else
            '' This flag is used to select all versions of all Jobs that can be sent to Blogging - 
            ''  NB!!!   - There must always be at least one master feed for any class being sent to the blogging system

            'New 12/08
            sbdIndata.Append("WHERE ((Initialised = 0 AND Suspended = 1) AND IgnoreInClassList = 1)")

        End If


        ' Master jobs sort ahead of the others, and codes are sorted alphabetically within each
        ' group.
        sbdIndata.Append(" ORDER BY MasterJob DESC, DataClass")

        'Do it...
        dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)

        ' The code treats m_bHasData as the sign that the query just run returned rows.
        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstDJCodes.Add(drwTemp("DataClass"))
            Next

        Else
            If e.Count > 0 Then
                lstDJCodes.Clear()

            End If
        End If

        Return lstDJCodes

    End Function

#End Region

#Region "Get DataJobs Class List for Viewer with status flags"

    ''' <summary>
    ''' Returns initialised data jobs that are not flagged IgnoreInClassList, each as
    ''' "DataClass|Suspended", for a viewer that shows the status flag beside the code.
    ''' </summary>
    Public Function GetDataJobsListStates() As List(Of String)

        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow
        Dim lstDJCodes As New List(Of String)
        Dim sbdIndata As New StringBuilder("SELECT DataClass, Suspended " & _
                                           "FROM DataJobs ")

        'Ignore the unitialised ones
        sbdIndata.Append("WHERE Initialised = 1")

        'New 17/07
        sbdIndata.Append(" AND IgnoreInClassList = 0")

        sbdIndata.Append(" ORDER BY MasterJob DESC, DataClass")

        'Do it...
        dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                ' A row with DataClass ABC and a false Suspended value becomes "ABC|False"; the
                ' text after the bar is whatever ToString gives for the column value.
                lstDJCodes.Add(drwTemp("DataClass").ToString & "|" & drwTemp("Suspended").ToString)
            Next

        Else
            If e.Count > 0 Then
                lstDJCodes.Clear()

            End If
        End If


        'This is a testing add-in that will
        'get lost eventually....
        lstDJCodes.Add("ANSS" & "|" & "False")
        lstDJCodes.Add("CENT" & "|" & "False")

        ' The two fixed ANSS and CENT entries are always at the end of the list, even when the
        ' query returned no rows.
        Return lstDJCodes

    End Function

#End Region

#Region "Get Lite Data Jobs Records"

    ''' <summary>
    ''' With no arguments, only rows that are both initialised and active are returned.
    ''' </summary>
    Public Function GetLiteDataJobs() As List(Of DataRow)

        Return GLDJobs(True, True)

    End Function
    ''' <summary>
    ''' A single argument sets the Active filter while Initialised stays 1; for example, False lists
    ''' initialised but inactive jobs.
    ''' </summary>
    Public Function GetLiteDataJobs(ByVal active As Boolean) As List(Of DataRow)

        Return GLDJobs(active, True)

    End Function
    Public Function GetLiteDataJobs(ByVal active As Boolean, ByVal initialised As Boolean) As List(Of DataRow)

        Return GLDJobs(active, initialised)

    End Function

    ''' <summary>
    ''' Returns the DataJobsLite rows whose Initialised and Active columns exactly equal the flags,
    ''' sorted by DataClassLite. Each flag selects 1 or 0, so there is no "either" option.
    ''' </summary>
    Private Function GLDJobs(ByVal IsActive As Boolean,
                             ByVal IsInitialised As Boolean) As List(Of DataRow)

        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow
        Dim lstDJCodes As New List(Of DataRow)
        Dim sbdIndata As New StringBuilder("SELECT [DataClassLite],[DataProviderTag],[DataProviderName],[Initialised],[Active],")
        sbdIndata.Append("[DisplayTab],[SouthBound],[NorthBound],[WestBound],[EastBound],[LowerDisplayMagnitude],[LowerCollectMagnitude],")
        sbdIndata.Append("[CollectionDays],[BaseURL],[DatedDownload],[DateFormat],[IncomingFileName],[IncomingName],[IncomingExtension],")
        sbdIndata.Append("[PartFormat1],[PartFormat2],[PartFormat3],[OutputFolder],[PhysicalFile],[SecondaryURL],[Seek0],[Seek1],[Seek2],")
        sbdIndata.Append("[Seek3],[Seek4],[Seek5],[Seek6],[Seek7],[Seek8],[Seek9],[SeekTerminator],[StoreUnzipAs],[ZippedFile],[ZipType] ")

        'filter on the initialised and active flags
        sbdIndata.Append("FROM [DataJobsLite] " & _
                         "WHERE [Initialised] = ")
        ' Booleans are written as the literals 1 and 0 to match the bit columns.
        If IsInitialised Then
            sbdIndata.Append("1")
        Else
            sbdIndata.Append("0")
        End If
        sbdIndata.Append(" AND [Active] = ")
        If IsActive Then
            sbdIndata.Append("1")
        Else
            sbdIndata.Append("0")
        End If

        sbdIndata.Append(" ORDER BY [DataClassLite]")

        'Do it...
        dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)

        ' The rows themselves are returned, so callers read them by column name from the table
        ' that SelectRowsIntoDataTable produced.
        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstDJCodes.Add(drwTemp)
            Next

        Else
            If e.Count > 0 Then
                lstDJCodes.Clear()

            End If
        End If


        Return lstDJCodes

    End Function

#End Region 'April 2012 - 2nd version 

#Region "Get Incidental image download records"

    ''' <summary>
    ''' Returns the in-use incidental image downloads as TT2Dec entries holding image URL, output
    ''' name, static flag and days before, sorted by output name. The list can be narrowed to output
    ''' names that begin with the given text.
    ''' </summary>
    Public Function GetEventImagesDownloadsList(Optional ByVal ImageStartsWith As String = "") As List(Of CfgLists.TT2Dec)

        Dim dtTemp As New DataTable
        Dim lstDJCodes As New List(Of CfgLists.TT2Dec)
        Dim sbdIndata As New StringBuilder("")
        Dim blnStaticFlag As Boolean = False

        Try


            sbdIndata.Append("SELECT StaticURL,imageURL,outputName,daysBefore " & _
                             "FROM blogIncidentalDownloadImages ")
            sbdIndata.Append("WHERE InUse = 1 ")

            ' A prefix such as ABC becomes "AND outputName LIKE 'ABC%'", so it matches output
            ' names that start with it; a blank prefix adds no filter.
            If ImageStartsWith.Trim > "" Then
                sbdIndata.Append("AND outputName LIKE '" & Replace(ImageStartsWith, "'", "''") & "%' ")
            End If

            sbdIndata.Append("ORDER BY outputName")

            'Do it...
            dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)

            If m_bHasData Then

                For Each drwTemp As DataRow In dtTemp.Rows

                    'October 2013 we added a "StaticURL" column to indicate whether a periodic temporal string 
                    'update was required or not 
                    'Nb - even thiks it says that it is a mandatory field, sadly blank values turn up 
                    'which requires this rework. Hate mess !!!!!!

                    If Not IsDBNull(drwTemp("StaticURL")) Then
                        ' A DBNull StaticURL counts as not static, so rows with a blank value
                        ' still load.
                        blnStaticFlag = CBool(drwTemp("StaticURL"))
                    Else
                        blnStaticFlag = False
                    End If


                    ' VB converts True to -1 in CDec, so the static flag arrives as -1 or 0, not 1
                    ' or 0. A DBNull daysBefore would make CDec throw, and the Catch would then
                    ' empty the whole list.
                    lstDJCodes.Add(New CfgLists.TT2Dec(drwTemp("imageURL").ToString,
                                                     drwTemp("outputName").ToString,
                                                     CDec(blnStaticFlag),
                                                     CDec(drwTemp("daysBefore"))))

                Next

            Else
                If e.Count > 0 Then

                End If

            End If

        Catch ex As Exception
            ' Any failure while reading rows discards every entry already added.
            lstDJCodes.Clear()

        End Try

        Return lstDJCodes

    End Function



#End Region

#Region "Get ImageJobs Class List"

    ''' <summary>
    ''' Go and get the list of Image Jobs
    ''' </summary>
    Public Function GetImageJobsList() As List(Of String)
        ' Defaults to initialised, non-suspended image jobs only.
        Return GetIJobs(False, False, False)

    End Function
    ''' <summary>
    ''' Overload that goes and gets the list of Image Jobs allowing suspended ones
    ''' </summary>
    Public Function GetImageJobsList(ByVal AllowSuspended As Boolean) As List(Of String)
        Return GetIJobs(AllowSuspended, False, False)

    End Function
    ''' <summary>
    ''' Overload that goes and gets the list of Image Jobs allowing suspended and uninitialised ones
    ''' </summary>
    Public Function GetImageJobsList(ByVal AllowSuspended As Boolean,
                                    ByVal AllowUnInitialised As Boolean) As List(Of String)
        Return GetIJobs(AllowSuspended, AllowUnInitialised, False)

    End Function

    ''' <summary>
    ''' Returns only image jobs that are initialised and suspended, because SuspendedJobsOnly is
    ''' honoured only when AllowSuspended is True and AllowUnInitialised is False.
    ''' </summary>
    Public Function GetImageJobsSuspendedList() As List(Of String)
        Return GetIJobs(True, False, True)

    End Function

    ''' <summary>
    ''' Builds the ImageJobs filter from the flags and returns the ImageClass codes. Unlike
    ''' GetDJobs, it applies no IgnoreInClassList test and no ORDER BY, so the rows come back in
    ''' whatever order the query returns them.
    ''' </summary>
    Private Function GetIJobs(ByVal AllowSuspended As Boolean,
                              ByVal AllowUnInitialised As Boolean,
                              ByVal SuspendedJobsOnly As Boolean) As List(Of String)

        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow
        Dim lstIJCodes As New List(Of String)
        Dim sbdIndata As New StringBuilder("SELECT ImageClass " & _
                                           "FROM ImageJobs ")

        If Not AllowUnInitialised Then
            If Not AllowSuspended Then
                sbdIndata.Append("WHERE (Initialised = 1 AND Suspended = 0)")
            Else
                If Not SuspendedJobsOnly Then
                    sbdIndata.Append("WHERE Initialised = 1")
                Else
                    sbdIndata.Append("WHERE (Initialised = 1 AND Suspended = 1)")
                End If
            End If
        Else
            ' With both AllowUnInitialised and AllowSuspended True, no WHERE is written at all and
            ' every image job is listed.
            If Not AllowSuspended Then
                sbdIndata.Append("WHERE Suspended = 0")
            End If
        End If

        'Do it...
        dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstIJCodes.Add(drwTemp("ImageClass"))
            Next
        Else
            If e.Count > 0 Then

            End If
        End If

        Return lstIJCodes

    End Function

#End Region

#Region "Get FiltersList custom filters for Getty Data"

    ''' <summary>
    ''' Returns every FilterText value from FiltersList in alphabetical order, or an empty list when
    ''' there are none.
    ''' </summary>
    Public Function GetFiltersList() As List(Of String)

        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow
        Dim lstFilters As New List(Of String)

        dtTemp = SelectRowsIntoDataTable("SELECT * FROM FiltersList ORDER BY FilterText")

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstFilters.Add(drwTemp("FilterText"))

            Next
        End If

        Return lstFilters

    End Function

#End Region

#Region "Get Shapes list"

    ''' <summary>
    ''' Returns the whole AreaShapes table sorted by name, or Nothing when it has no rows, so
    ''' callers must test for Nothing before binding.
    ''' </summary>
    Public Function GetShapesTable() As DataTable

        Dim dtTemp As New DataTable

        dtTemp = SelectRowsIntoDataTable("SELECT * FROM AreaShapes ORDER BY ShapeName")

        If Not m_bHasData Then
            dtTemp = Nothing
        End If

        Return dtTemp

    End Function

#End Region

#Region "Save/Delete a Shape"

    ''' <summary>
    ''' Add a new Shape or update an existing one 
    ''' </summary>
    Public Function SaveAShape(ByVal ShapesClass As CfgLists.T4N,
                                ByVal NewRecord As Boolean) As Boolean


        ' Stays True unless a write fails; an INSERT that hits a violation and then succeeds as an
        ' UPDATE still reports success.
        Dim blnOK As Boolean = True

        ' The T4N fields map to columns as follows: Text is ShapeName, Value1 to Value4 are the
        ' minimum and maximum latitude and longitude, ItemData is NumEvents, and FlagStatus is
        ' iebOnly.
        Dim sbdInData As New StringBuilder("INSERT INTO AreaShapes " &
                                            "(ShapeName,MinLatitude,MaxLatitude,MinLongitude,MaxLongitude,NumEvents,iebOnly) VALUES (")

        If NewRecord Then

            ' New shape names are stored in upper case.
            sbdInData.Append("'" & Replace(ShapesClass.Text.ToUpper, "'", "''") & "'")      'ShapeName
            sbdInData.Append("," & ShapesClass.Value1.ToString)         'MinLatitude
            sbdInData.Append("," & ShapesClass.Value2.ToString)         'MaxLatitude
            sbdInData.Append("," & ShapesClass.Value3.ToString)         'MinLongitude
            sbdInData.Append("," & ShapesClass.Value4.ToString)         'MaxLongitude
            sbdInData.Append("," & ShapesClass.ItemData.ToString)       'NumEvents
            sbdInData.Append("," & CStr(IIf(ShapesClass.FlagStatus, "1", "0")) & ")")          'iebOnly

            'FlagStatus is linked to the iebOnly column

            'Now write it
            If Not ExecuteTextQuery(sbdInData.ToString) Then

                'Get the latest InProc error
                If ConfigErrors(0).Message.Contains("violation") = False Then

                    ' Any INSERT failure whose latest ConfigErrors message does not mention a
                    ' violation ends with False, and no UPDATE is tried.
                    blnOK = False

                Else
                    'Just switch the insert into an update
                    NewRecord = False

                End If
            End If
        End If

        ' This runs for callers that passed NewRecord False, and also after an INSERT rejected for
        ' a violation, which is taken to mean the shape name already exists.
        If Not NewRecord Then
            'Just write the changes
            sbdInData.Length = 0

            sbdInData.Append("UPDATE AreaShapes SET MinLatitude = " & ShapesClass.Value1.ToString)
            sbdInData.Append(", MaxLatitude = " & ShapesClass.Value2.ToString)
            sbdInData.Append(", MinLongitude = " & ShapesClass.Value3.ToString)
            sbdInData.Append(", MaxLongitude = " & ShapesClass.Value4.ToString)
            sbdInData.Append(", NumEvents = " & ShapesClass.ItemData.ToString)
            sbdInData.Append(", iebOnly = " & CStr(IIf(ShapesClass.FlagStatus, "1", "0")))  'iebOnly

            'FlagStatus is linked to the iebOnly column
            sbdInData.Append(" WHERE ShapeName = '" & Replace(ShapesClass.Text, "'", "''") & "'")

            'Now write it
            If Not ExecuteTextQuery(sbdInData.ToString) Then

                ' A failed UPDATE returns False whether or not an INSERT was tried first.
                blnOK = False

            End If

        End If

        Return blnOK

    End Function
    ''' <summary>
    ''' Deletes a shape from the Shapes table
    ''' </summary>
    ''' <param name="ShapeName">The name of the shape to delete</param>
    Public Function DeleteAShape(ByVal ShapeName As String) As Boolean

        ' Returns whatever success ExecuteTextQuery reports for the DELETE on ShapeName.
        Dim blnOK As Boolean = True
        Dim strDelete As String

        strDelete = "DELETE FROM AreaShapes WHERE ShapeName = '" & Replace(ShapeName, "'", "''") & "'"

        If Not ExecuteTextQuery(strDelete) Then

            blnOK = False

        End If

        Return blnOK

    End Function

#End Region

#Region "GetRTStationData"

    ''' <summary>
    ''' Returns the first tbl_realtimeStations row that matches the station, narrowed by network
    ''' when one is also given. Returns Nothing when the station is blank, when no row matches, or
    ''' on any exception.
    ''' </summary>
    Public Function ReturnRTStationData(ByVal Network As String, ByVal Station As String) As DataRow

        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow = Nothing
        Dim blnOK As Boolean = False
        Dim sbdIndata As New StringBuilder("SELECT network,station,location,latitude,longitude,elevation,parsed,amended FROM tbl_realtimeStations WHERE ")

        Try

            ' A network given without a station does not search on its own; it falls to the Else
            ' branch and no query runs.
            If Station.Trim > "" And Network.Trim > "" Then
                sbdIndata.Append("network = '" & Replace(Network, "'", "''") & "' AND ")
                sbdIndata.Append("station = '" & Replace(Station, "'", "''") & "'")

            ElseIf Station.Trim > "" Then
                sbdIndata.Append("station = '" & Replace(Station, "'", "''") & "'")

            Else
                ' Clearing the builder removes the half-built "WHERE" text, and the length test
                ' below then skips the query.
                sbdIndata.Length = 0

            End If

            If sbdIndata.Length > 0 Then
                ' The flag is reset first, so a True left over from an earlier query cannot lead
                ' to reading Rows(0) of an empty table.
                m_bHasData = False

                dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)

                If m_bHasData Then
                    drwTemp = dtTemp.Rows(0)
                End If

            End If

        Catch ex As Exception
            drwTemp = Nothing

        End Try

        Return drwTemp

    End Function

    ''' <summary>
    ''' Lists each distinct network code once, in alphabetical order.
    ''' </summary>
    Public Function ReturnRTNetworkList() As List(Of String)

        Dim strSql As String = "SELECT DISTINCT network FROM tbl_realtimeStations ORDER BY network"
        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow
        Dim lstValues As New List(Of String)

        dtTemp = SelectRowsIntoDataTable(strSql)

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstValues.Add(drwTemp("network"))
            Next
        End If

        Return lstValues

    End Function

    ''' <summary>
    ''' Returns a TT of station and location for each station in the given network, sorted by
    ''' station.
    ''' </summary>
    Public Function ReturnRTStationsForNetwork(ByVal Network As String) As List(Of CfgLists.TT)

        Dim strSql As String = "SELECT station, location FROM tbl_realtimeStations WHERE network = '" & Replace(Network, "'", "''") & "' ORDER BY station"
        Dim dtTemp As New DataTable
        Dim drwTemp As DataRow
        Dim lstValues As New List(Of CfgLists.TT)


        dtTemp = SelectRowsIntoDataTable(strSql)

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstValues.Add(New CfgLists.TT(drwTemp("station"), drwTemp("location")))
            Next
        End If

        Return lstValues

    End Function

    ''' <summary>
    ''' Wraps the text in % at both ends, so "Ist" becomes LIKE '%Ist%' and matches any location
    ''' that contains it. Returns Nothing when nothing matches.
    ''' </summary>
    Public Function ReturnRTStationsForTextSearch(ByVal TextIn As String) As DataTable

        Dim strSql As String
        Dim dtTemp As New DataTable

        'Build the SQL - The ending % says that anything after the search works for Istanbul for instance
        strSql = "SELECT network,station,location FROM tbl_realtimeStations WHERE location LIKE '%" & Replace(TextIn, "'", "''") & "%' ORDER BY location"

        dtTemp = SelectRowsIntoDataTable(strSql)

        If Not m_bHasData Then
            dtTemp = Nothing
        End If

        Return dtTemp

    End Function

    ''' <summary>
    ''' Finds the ten closest stations within 2000 Km of a lat/lon entry
    ''' </summary>
    ''' <param name="Lat">Latitude of the search point</param>
    ''' <param name="Lon">Longitude of the search point</param>
    Public Function ReturnRTStationsForLatLonSearch(ByVal Lat As Decimal, ByVal Lon As Decimal) As DataTable

        ' Finds the ten nearest stations within 2000 km using the spherical law of cosines with an
        ' Earth radius of 6371 km, sorted by distance. Returns Nothing when no station is in
        ' range.
        Dim dtTemp As New DataTable
        Dim sbdIndata As New StringBuilder("")
        ' Written with a decimal point under any culture.
        Dim strLat As String = Lat.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim strLon As String = Lon.ToString(System.Globalization.CultureInfo.InvariantCulture)

        ' The distance is cast to decimal(8,1), so it is rounded to 0.1 km. A search point exactly
        ' on a station gives acos(1) = 0, which is 0.0 km.
        sbdIndata.Append("SELECT TOP(10) Network, Station, Latitude, Longitude, Location, " & _
                         "CAST((6371 * acos(cos(radians(" & strLat & ")) * cos(radians(latitude)) * cos(radians(longitude) - (radians(" & strLon & "))) + sin(radians(" & strLat & ")) * sin(radians(latitude)))) AS decimal(8,1)) AS [Dist(Km)]")

        sbdIndata.Append("FROM tbl_realtimeStations ")
        ' The HAVING clause repeats the full formula because the [Dist(Km)] alias cannot be used
        ' there. GROUP BY over all five selected columns merges identical station rows.
        sbdIndata.Append("GROUP BY Network, Station, Latitude, Longitude, Location ")
        'Limit to within 2000 Km of supplied lat/lon
        sbdIndata.Append("HAVING (6371 * acos(cos(radians(" & strLat & ")) * cos(radians(latitude)) * cos(radians(longitude) - (radians(" & strLon & "))) + sin(radians(" & strLat & ")) * sin(radians(latitude)))) <= 2000 ")
        ' Stations at equal distance are ordered by network and then by station.
        sbdIndata.Append("ORDER BY [Dist(Km)],Network, Station")

        dtTemp = SelectRowsIntoDataTable(sbdIndata.ToString)

        If Not m_bHasData Then
            dtTemp = Nothing
        End If

        Return dtTemp

    End Function

    ''' <summary>
    ''' Returns the location, channel and sample rate for the given networkStation value, sorted by
    ''' channel, or Nothing when none match.
    ''' </summary>
    Public Function ReturnRTChannelsForStation(ByVal NetworkStation As String) As DataTable

        Dim strSql As String
        Dim dtTemp As New DataTable

        strSql = "SELECT location,channel,sampleRate FROM tbl_realtimeChannels WHERE networkStation = '" & Replace(NetworkStation, "'", "''") & "' ORDER BY channel"

        dtTemp = SelectRowsIntoDataTable(strSql)

        If Not m_bHasData Then
            dtTemp = Nothing
        End If

        Return dtTemp

    End Function


#End Region

#Region "Get Plot List"

    ''' <summary>
    ''' ListNumber is an Integer written straight into the SQL, so it needs no quoting; the result
    ''' is Nothing when that list has no plots.
    ''' </summary>
    Public Function GetPlotList(ByVal ListNumber As Integer) As DataTable

        Dim dtTemp As DataTable

        dtTemp = SelectRowsIntoDataTable("SELECT * FROM PlotStore WHERE PlotList = " & ListNumber.ToString & " ORDER BY PlotName")

        If Not m_bHasData Then
            dtTemp = Nothing

        End If

        Return dtTemp

    End Function

    'Return a set of plots for a combo
    Public Function GetLissList() As List(Of CfgLists.TT)

        ' Builds a TT for each LissStore row, pairing the display name with the full address.
        Dim dtTemp As DataTable
        Dim drwTemp As DataRow
        Dim lstLissNames As New List(Of CfgLists.TT)
        Dim strPrefix As String = ""
        ' The prefix read via GetParameterForID for plotLISSPrefix is placed in front of every
        ' LissDetails value.
        strPrefix = GetParameterForID(EnumSets.PValues.plotLISSPrefix,
                                      "http://earthquake.usgs.gov/monitoring/operations/data/Seismic_Data/telemetry_data/")
        dtTemp = SelectRowsIntoDataTable("SELECT * FROM LissStore ORDER BY DisplayName")

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstLissNames.Add(New CfgLists.TT(drwTemp("DisplayName"),
                                                   strPrefix & drwTemp("LissDetails").ToString))
            Next
        End If

        Return lstLissNames

    End Function

    ''' <summary>
    ''' Return a set of plots for use in file compares includes the location of the 
    ''' associated _stamp file that is only available for some images. This is needed 
    ''' because we need to display a web page at the 'correct scale if these images 
    ''' so we force a reload by putting an 'increment' on display. If this file is
    ''' absent then we simply display the 'stamp' one. 
    ''' </summary>
    Public Function GetLissListWithStamps() As List(Of CfgLists.TTTI)

        ' Like GetLissList, but each entry also carries a companion "_stamp.gif" address and its
        ' zero-based position in the list.
        Dim dtTemp As DataTable
        Dim drwTemp As DataRow
        Dim lstLissNames As New List(Of CfgLists.TTTI)
        Dim strPrefix As String = ""
        Dim intLineNum As Integer = 0
        Dim strURL As String = ""

        strPrefix = GetParameterForID(EnumSets.PValues.plotLISSPrefix,
                                      "http://earthquake.usgs.gov/monitoring/operations/data/Seismic_Data/telemetry_data/")
        dtTemp = SelectRowsIntoDataTable("SELECT * FROM LissStore ORDER BY DisplayName")

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                ' The stamp address is built from what FileOrExtensionFromPath returns for
                ' LissDetails with False, plus "_stamp.gif". The prefix is added when the entry is
                ' created.
                strURL = FileOrExtensionFromPath(drwTemp("LissDetails"), False) & "_stamp.gif"

                lstLissNames.Add(New CfgLists.TTTI(drwTemp("DisplayName"),
                                                   strPrefix & drwTemp("LissDetails").ToString,
                                                   strPrefix & strURL,
                                                   intLineNum))

                ' The counter goes up once per row, so entries are numbered 0, 1, 2 in DisplayName
                ' order and each number equals the entry's index.
                intLineNum = intLineNum + 1
            Next
        End If

        Return lstLissNames

    End Function


    'Return the NZDrums combo list
    Public Function GetNZDrumsList() As List(Of CfgLists.TT)

        ' Pairs each NZDrums display name with its SiteDetails, sorted by display name.
        Dim dtTemp As DataTable
        Dim drwTemp As DataRow
        Dim lstPlotNames As New List(Of CfgLists.TT)

        dtTemp = SelectRowsIntoDataTable("SELECT * FROM NZDrums ORDER BY DisplayName")

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstPlotNames.Add(New CfgLists.TT(drwTemp("DisplayName"), drwTemp("SiteDetails")))
            Next
        End If

        Return lstPlotNames

    End Function

    Public Function GetFreeList() As List(Of CfgLists.TT)

        ' Pairs each FreeStore display name with its SiteDetails, sorted by display name, for a
        ' combo list.
        Dim dtTemp As DataTable
        Dim drwTemp As DataRow
        Dim lstFreeImages As New List(Of CfgLists.TT)

        dtTemp = SelectRowsIntoDataTable("SELECT * FROM FreeStore ORDER BY DisplayName")

        If m_bHasData Then
            For Each drwTemp In dtTemp.Rows
                lstFreeImages.Add(New CfgLists.TT(drwTemp("DisplayName"), drwTemp("SiteDetails")))
            Next
        End If

        Return lstFreeImages

    End Function

    ''' <summary>
    ''' Inserts one FreeStore row. Returns False if the INSERT fails or throws.
    ''' </summary>
    Public Function AddFreeListItem(ByVal Description As String, ByVal WebAddress As String) As Boolean

        Dim strInsert As String = "INSERT INTO FreeStore (DisplayName, SiteDetails) VALUES ('" & Replace(Description, "'", "''") & "','" & Replace(WebAddress, "'", "''") & "')"
        Dim blnOK As Boolean = False

        Try
            blnOK = ExecuteTextQuery(strInsert)

        Catch ex As Exception
            blnOK = False

        End Try

        Return blnOK

    End Function

#End Region 'May 2015

#Region "Save/Delete a Plot"

    ''' <summary>
    ''' Add a new plot to a list, updating it if it is already there
    ''' </summary>
    ''' <param name="ListNumber">A value that 
    ''' 0) Decides where the plot bins to in the plot list 
    ''' 1 - NRTM 
    ''' 2 - IMS 
    ''' 3 - All FBA Plots</param>
    ''' <param name="PlotName">The DISPLAY name for the plot</param>
    ''' <param name="PlotDetails">The web address </param>
    Public Function SaveAPlot(ByVal ListNumber As Integer,
                              ByVal PlotName As String,
                              ByVal PlotDetails As String,
                              ByVal NewRecord As Boolean) As Boolean

        ' Works like SaveAShape: an INSERT rejected for a violation is retried as an UPDATE, and
        ' names are stored in upper case. ListNumber is stored as PlotList.
        Dim blnOK As Boolean = True
        Dim strInsert As String = "INSERT INTO PlotStore (PlotList,PlotName,PlotDetails) VALUES ("

        If NewRecord Then

            ' The plot name is upper-cased before quotes are doubled, so a name such as o'brien is
            ' stored as O''BRIEN inside the SQL text.
            strInsert = strInsert & ListNumber.ToString & ",'" & Replace(PlotName.ToUpper, "'", "''") & "','" & Replace(PlotDetails, "'", "''") & "')"

            'Now write it
            If Not ExecuteTextQuery(strInsert) Then

                'Get the latest InProc error
                If ConfigErrors(0).Message.Contains("violation") = False Then

                    blnOK = False

                Else
                    'Just switch the insert into an update
                    NewRecord = False

                End If
            End If

        End If

        ' The UPDATE also rewrites PlotList, so saving an existing plot under another ListNumber
        ' moves it to that list.
        If Not NewRecord Then
            'Just write the changes - for all updates
            strInsert = "UPDATE PlotStore SET PlotList = " & ListNumber.ToString & ", PlotName = '" & Replace(PlotName.ToUpper, "'", "''") &
                        "', PlotDetails = '" & Replace(PlotDetails, "'", "''") & "' WHERE PlotName = '" & Replace(PlotName, "'", "''") & "'"

            'Now write it
            If Not ExecuteTextQuery(strInsert) Then

                ' A failed UPDATE returns False, including after an INSERT that was turned into an
                ' update.
                blnOK = False

            End If
        End If


        Return blnOK

    End Function

    Public Function DeleteAPlot(ByVal PlotName As String) As Boolean

        ' Deletes every PlotStore row with the given name, whichever list it is in, and returns
        ' the success that ExecuteTextQuery reports.
        Dim blnOK As Boolean = True
        Dim strDelete As String

        strDelete = "DELETE FROM PlotStore WHERE PlotName = '" & Replace(PlotName, "'", "''") & "'"

        If Not ExecuteTextQuery(strDelete) Then

            blnOK = False

        End If

        Return blnOK

    End Function


#End Region


End Class
