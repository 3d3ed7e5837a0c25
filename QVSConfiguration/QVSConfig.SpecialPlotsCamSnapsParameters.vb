' Stores and reads configuration records in a SQL Server Compact database: special-plot output
' settings, camera snapshot definitions, a list of filter strings, and typed parameter values.
' Every read goes through SelectRowsIntoDataTable and every write through ExecuteTextQuery. Both
' open the shared connection cnnConfig on demand, clear the shared error list e, and set the
' shared flag m_bHasData, which callers must test right after the call to learn whether rows came
' back or were affected. The save routines try an INSERT first and switch to an UPDATE keyed on
' the record's name when the insert fails with an error whose message contains "violation".
' Parameter lookups use the shared CParamValues instance cPV, convert the stored text to its
' declared data type, and fall back to a caller-supplied default, recording the miss in
' m_bParameterMissing.
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.IO
Imports System.Threading

Partial Public Class QVSConfig


#Region "Special-Plots"

    ''' <summary>
    ''' Reads every SpecialPlots row in plot-code order and maps each column onto a new
    ''' SpecialPlotsClass. The list comes back empty, never Nothing, when the table has no rows or
    ''' the query fails.
    ''' </summary>
    Public Function GetSpecialPlotList() As List(Of SpecialPlotsClass)

        Dim SpecialPlotList As New List(Of SpecialPlotsClass)

        Dim SQL As String
        Dim dt As New DataTable
        SQL = "SELECT * FROM SpecialPlots ORDER BY PlotCode"
        '=> 0	[id]
        '=> 1	[plotCode]
        '=> 2	[plotDetails]
        '=> 3	[psvActive]
        '=> 4	[psv01]
        '=> 5	[psv02]
        '=> 6	[psv03]
        '=> 7	[psv04]
        '=> 8	[psv05]
        '=> 9	[psv06]
        '=> 10	[mainMono]
        '=> 11	[mainOutType]
        '=> 12	[mainHeight]
        '=> 13	[mainWidth]
        '=> 14	[mainFolder]
        '=> 15	[pic2ScaledOutput]
        '=> 16	[pic2ScaledValue]
        '=> 17	[pic2Mono]
        '=> 18	[pic2OutType]
        '=> 19	[pic2Folder]
        '=> 20	[useThumb]
        '=> 21	[fromImage2]
        '=> 22	[folderasmain]
        '=> 23	[thumbScaledValue]
        '=> 24	[thumbMono]
        '=> 25	[thumbFolder]
        '=> 26	[thumbOutType]

        Dim drData As DataRow
        Dim tmpClass As SpecialPlotsClass = Nothing
        ' m_bHasData must be read immediately after this call, because the next
        ' SelectRowsIntoDataTable or ExecuteTextQuery call resets it.
        dt = SelectRowsIntoDataTable(SQL)
        If Not m_bHasData Then
            dt = Nothing
        Else
            ' Each column is converted with CBool, CShort or CStr, so every column read here must
            ' hold a non-null value of a convertible type. A DBNull in a Boolean or numeric column
            ' raises an exception that is not caught in this method and reaches the caller.
            For Each drData In dt.Rows
                tmpClass = New SpecialPlotsClass
                tmpClass.PlotCode = drData.Item("plotCode").ToString
                tmpClass.PlotDetails = drData.Item("plotDetails").ToString
                tmpClass.PSVActivated = CBool(drData.Item("psvActive"))
                tmpClass.PSV01 = CShort(drData.Item("psv01"))
                tmpClass.PSV02 = CShort(drData.Item("psv02"))
                tmpClass.PSV03 = CShort(drData.Item("psv03"))
                tmpClass.PSV04 = CShort(drData.Item("psv04"))
                tmpClass.PSV05 = CShort(drData.Item("psv05"))
                tmpClass.PSV06 = CShort(drData.Item("psv06"))
                tmpClass.MainMonochrome = CBool(drData.Item("mainMono"))
                tmpClass.MainOutType = CShort(drData.Item("mainOutType"))
                tmpClass.MainHeight = CShort(drData.Item("mainHeight"))
                tmpClass.MainWidth = CShort(drData.Item("mainWidth"))
                tmpClass.MainFolder = CStr(drData.Item("mainFolder"))
                tmpClass.Pic2Scaled = CBool(drData.Item("pic2ScaledOutput"))
                tmpClass.Pic2ScaledValue = CShort(drData.Item("pic2ScaledValue"))
                tmpClass.Pic2Monochrome = CBool(drData.Item("pic2Mono"))
                tmpClass.Pic2OutType = CShort(drData.Item("pic2OutType"))
                ' Only the second-picture folder is trimmed; the main and thumbnail folders keep
                ' any surrounding spaces as stored.
                tmpClass.Pic2Folder = drData.Item("pic2Folder").ToString.Trim
                tmpClass.ThumbnailON = CBool(drData.Item("useThumb"))
                tmpClass.ThumbFromImage2 = CBool(drData.Item("fromImage2"))
                tmpClass.ThumbInMainFolder = CBool(drData.Item("folderasmain"))
                tmpClass.ThumbScaledValue = CShort(drData.Item("thumbScaledValue"))
                tmpClass.ThumbMonochrome = CBool(drData.Item("thumbMono"))
                tmpClass.ThumbFolder = drData.Item("thumbFolder").ToString
                tmpClass.ThumbOutType = CShort(drData.Item("thumbOutType"))

                SpecialPlotList.Add(tmpClass)
            Next
        End If
        Return SpecialPlotList
    End Function

    ''' <summary>
    ''' Deletes by plot code after doubling any single quotes, so the code stays one SQL string
    ''' literal. Returns False on a database error and also when no row matched, because
    ''' ExecuteTextQuery reports False for zero affected rows; deleting a code that is not stored
    ''' gives False with an empty error list.
    ''' </summary>
    Public Function DeleteASpecialPlot(PlotCode As String) As Boolean
        'Return TRUE if the save worked, otherwise FALSE
        Dim RV As Boolean = True
        Dim SQLtext As String = "DELETE FROM SpecialPlots WHERE PlotCode = '" & Replace(PlotCode, "'", "''") & "'"
        If Not ExecuteTextQuery(SQLtext) Then
            RV = False
        End If
        Return RV
    End Function

    ''' <summary>
    ''' Writes one special plot. With NewRecord True an INSERT is tried, and if it fails with a
    ''' "violation" error the same call continues with an UPDATE. With NewRecord False only the
    ''' UPDATE runs. Any other insert failure returns False without trying the update.
    ''' </summary>
    Public Function SaveASpecialPlot(spClass As SpecialPlotsClass, NewRecord As Boolean) As Boolean
        'Return TRUE if the save worked, otherwise FALSE
        Dim RV As Boolean = True
        ' The column order here must match the order of the values appended below, one Append per
        ' column, 26 columns in all.
        Dim InsertSQL As New StringBuilder("INSERT INTO SpecialPlots " & _
          "(plotCode,plotDetails,psvActive,psv01,psv02,psv03,psv04,psv05," & _
          "psv06,mainMono,mainOutType,mainHeight,mainWidth,mainFolder,pic2ScaledOutput," & _
          "pic2ScaledValue,pic2Mono,pic2OutType,pic2Folder,useThumb,fromImage2,folderasmain," & _
          "thumbScaledValue,thumbMono,thumbFolder,thumbOutType) VALUES (")
        If NewRecord Then
            InsertSQL.Append("'" & Replace(spClass.PlotCode, "'", "''") & "',")
            InsertSQL.Append("'" & Replace(spClass.PlotDetails, "'", "''") & "',")
            ' Boolean settings are written as the integer literals 1 and 0; the Short settings go
            ' in through ToString as bare numbers.
            InsertSQL.Append(CStr(IIf(spClass.PSVActivated = True, "1", "0")) & ",")
            InsertSQL.Append(spClass.PSV01.ToString & ",")
            InsertSQL.Append(spClass.PSV02.ToString & ",")
            InsertSQL.Append(spClass.PSV03.ToString & ",")
            InsertSQL.Append(spClass.PSV04.ToString & ",")
            InsertSQL.Append(spClass.PSV05.ToString & ",")
            InsertSQL.Append(spClass.PSV06.ToString & ",")
            InsertSQL.Append(CStr(IIf(spClass.MainMonochrome = True, "1", "0")) & ",")
            InsertSQL.Append(spClass.MainOutType.ToString & ",")
            InsertSQL.Append(spClass.MainHeight.ToString & ",")
            InsertSQL.Append(spClass.MainWidth.ToString & ",")
            InsertSQL.Append("'" & Replace(spClass.MainFolder.ToString, "'", "''") & "',")
            InsertSQL.Append(CStr(IIf(spClass.Pic2Scaled = True, "1", "0")) & ",")
            InsertSQL.Append(spClass.Pic2ScaledValue.ToString & ",")
            InsertSQL.Append(CStr(IIf(spClass.Pic2Monochrome = True, "1", "0")) & ",")
            InsertSQL.Append(spClass.Pic2OutType.ToString & ",")
            InsertSQL.Append("'" & Replace(spClass.Pic2Folder, "'", "''") & "',")
            InsertSQL.Append(CStr(IIf(spClass.ThumbnailON = True, "1", "0")) & ",")
            InsertSQL.Append(CStr(IIf(spClass.ThumbFromImage2 = True, "1", "0")) & ",")
            InsertSQL.Append(CStr(IIf(spClass.ThumbInMainFolder = True, "1", "0")) & ",")
            InsertSQL.Append(spClass.ThumbScaledValue.ToString & ",")
            InsertSQL.Append(CStr(IIf(spClass.ThumbMonochrome = True, "1", "0")) & ",")
            InsertSQL.Append("'" & Replace(spClass.ThumbFolder, "'", "''") & "',")
            InsertSQL.Append(spClass.ThumbOutType.ToString & ")")

            If Not ExecuteTextQuery(InsertSQL.ToString) Then
                ' The first entry of ConfigErrors is read to classify the failure. A message
                ' containing "violation" is taken as a clash with an existing row, and the flag is
                ' cleared so the UPDATE path below runs.
                If Not ConfigErrors(0).Message.Contains("violation") Then
                    RV = False
                Else
                    NewRecord = False
                End If
            End If
        End If

        ' PlotCode appears only in the WHERE clause and is never set, so a plot cannot be renamed
        ' through this path.
        If Not NewRecord Then
            InsertSQL.Length = 0    'This solves the problem of the database locking up
            '                       with another programs reuse of a stringbuilder object.
            InsertSQL.Append("UPDATE SpecialPlots SET plotDetails = '" & Replace(spClass.PlotDetails, "'", "''") & "',")
            InsertSQL.Append("psvActive = " & CStr(IIf(spClass.PSVActivated = True, "1", "0")) & ",")
            InsertSQL.Append("psv01 = " & spClass.PSV01.ToString & ",")
            InsertSQL.Append("psv02 = " & spClass.PSV02.ToString & ",")
            InsertSQL.Append("psv03 = " & spClass.PSV03.ToString & ",")
            InsertSQL.Append("psv04 = " & spClass.PSV04.ToString & ",")
            InsertSQL.Append("psv05 = " & spClass.PSV05.ToString & ",")
            InsertSQL.Append("psv06 = " & spClass.PSV06.ToString & ",")
            InsertSQL.Append("mainMono = " & CStr(IIf(spClass.MainMonochrome = True, "1", "0")) & ",")
            InsertSQL.Append("mainOutType = " & spClass.MainOutType.ToString & ",")
            InsertSQL.Append("mainHeight = " & spClass.MainHeight.ToString & ",")
            InsertSQL.Append("mainWidth = " & spClass.MainWidth.ToString & ",")
            InsertSQL.Append("mainFolder = '" & Replace(spClass.MainFolder, "'", "''") & "',")
            InsertSQL.Append("pic2ScaledOutput = " & CStr(IIf(spClass.Pic2Scaled = True, "1", "0")) & ",")
            InsertSQL.Append("pic2ScaledValue = " & spClass.Pic2ScaledValue.ToString & ",")
            InsertSQL.Append("pic2Mono = " & CStr(IIf(spClass.Pic2Monochrome = True, "1", "0")) & ",")
            InsertSQL.Append("pic2OutType = " & spClass.Pic2OutType.ToString & ",")
            InsertSQL.Append("pic2Folder = '" & Replace(spClass.Pic2Folder, "'", "''") & "',")
            InsertSQL.Append("useThumb = " & CStr(IIf(spClass.ThumbnailON = True, "1", "0")) & ",")
            InsertSQL.Append("fromImage2 = " & CStr(IIf(spClass.ThumbFromImage2 = True, "1", "0")) & ",")
            InsertSQL.Append("folderasmain = " & CStr(IIf(spClass.ThumbInMainFolder = True, "1", "0")) & ",")
            InsertSQL.Append("thumbScaledValue = " & spClass.ThumbScaledValue.ToString & ",")
            InsertSQL.Append("thumbMono = " & CStr(IIf(spClass.ThumbMonochrome = True, "1", "0")) & ",")
            InsertSQL.Append("thumbFolder = '" & Replace(spClass.ThumbFolder, "'", "''") & "',")
            InsertSQL.Append("thumbOutType = " & spClass.ThumbOutType.ToString)
            InsertSQL.Append(" WHERE PlotCode = '" & Replace(spClass.PlotCode, "'", "''") & "'")

            ' An UPDATE that matches no row affects zero rows, so ExecuteTextQuery returns False
            ' and the save reports failure.
            If Not ExecuteTextQuery(InsertSQL.ToString) Then RV = False
        End If

        Return RV
    End Function

#End Region

#Region "CamSnaps"

    ''' <summary>
    ''' Returns every CamSnaps row ordered by SnapName, or Nothing when the table is empty or the
    ''' query fails.
    ''' </summary>
    Public Function GetCamSnapsAllData() As DataTable
        Return CamSnapsAllData()
    End Function

    ''' <summary>
    ''' Returns the CamSnaps rows whose SnapName equals the given name. A blank or all-space name
    ''' behaves like the parameterless overload and returns all rows.
    ''' </summary>
    Public Function GetCamSnapsAllData(CamSnapName As String) As DataTable
        Return CamSnapsAllData(CamSnapName)
    End Function

    ''' <summary>
    ''' Callers get Nothing rather than an empty table when no rows match, so they must test for
    ''' Nothing before reading Rows. The name is compared with single quotes doubled.
    ''' </summary>
    Private Function CamSnapsAllData(Optional Snapper As String = "") As DataTable
        Dim sqlText As String = ""
        Dim dt As DataTable
        If Snapper.Trim = "" Then
            sqlText = "SELECT * FROM CamSnaps ORDER BY SnapName"
        Else
            sqlText = "SELECT * FROM CamSnaps WHERE SnapName = '" & Replace(Snapper, "'", "''") & "'"
        End If

        dt = SelectRowsIntoDataTable(sqlText)
        If Not m_bHasData Then dt = Nothing
        Return dt
    End Function

    ''' <summary>
    ''' Reads only the SnapName column, without ordering, and returns Nothing when there are no rows
    ''' or the read fails.
    ''' </summary>
    Public Function GetCamSnapsNameOnly() As DataTable
        Dim dt As DataTable = SelectRowsIntoDataTable("SELECT Snapname FROM CamSnaps")
        If Not m_bHasData Then dt = Nothing
        Return dt
    End Function

    ''' <summary>
    ''' ListData is positional, following the column list below: index 0 is SnapName, 1 is BaseURL,
    ''' and so on up to 14, OriginalWeb, so the list must hold at least 15 entries. Text columns (0,
    ''' 1, 8, 9, 12, 14) are quoted with single quotes doubled. The others (2–7, 10, 11, 13) are
    ''' pasted in unquoted and must already be valid SQL numeric literals, for example "1" or "0"
    ''' for the flags.
    ''' </summary>
    Public Function SaveCamSnap(ListData As List(Of String), NewRecord As Boolean) As Boolean

        'Return TRUE if the save worked, otherwise FALSE
        Dim RV As Boolean = True

        Dim InsertSQL As New StringBuilder("")

        If NewRecord = True Then
            'We need an insert statement
            InsertSQL.Append(
                "INSERT INTO CamSnaps (SnapName, BaseURL, URLContainsFile, UseSrcDates, " &
                "UseSrcYear, UseSrcMonth, UseSrcDay, UseSrcHour, SourceFile, OutputFolder, " &
                "LapseTime, TimeOffset, Prefix, ViewOnlySaveTicks, OriginalWeb) VALUES (")
            InsertSQL.Append("'" & Replace(ListData(0), "'", "''") & "',")
            InsertSQL.Append("'" & Replace(ListData(1), "'", "''") & "',")
            InsertSQL.Append(ListData(2) & ",")
            InsertSQL.Append(ListData(3) & ",")
            InsertSQL.Append(ListData(4) & ",")
            InsertSQL.Append(ListData(5) & ",")
            InsertSQL.Append(ListData(6) & ",")
            InsertSQL.Append(ListData(7) & ",")
            InsertSQL.Append("'" & Replace(ListData(8), "'", "''") & "',")
            InsertSQL.Append("'" & Replace(ListData(9), "'", "''") & "',")
            InsertSQL.Append(ListData(10) & ",")
            InsertSQL.Append(ListData(11) & ",")
            InsertSQL.Append("'" & Replace(ListData(12), "'", "''") & "',")
            InsertSQL.Append(ListData(13) & ",")
            InsertSQL.Append("'" & Replace(ListData(14), "'", "''") & "')")
            ' On success RV is True and no update runs. On a failure whose first error mentions
            ' "violation", the code switches to the UPDATE path below, and that result then
            ' decides RV.
            RV = ExecuteTextQuery(InsertSQL.ToString)
            If Not RV Then
                If Not ConfigErrors(0).Message.Contains("violation") Then
                    RV = False
                Else
                    NewRecord = False
                End If
            End If
        End If

        ' SnapName from index 0 is used only in the WHERE clause, so the update rewrites every
        ' other column of the existing row.
        If Not NewRecord Then
            InsertSQL.Length = 0    'This solves the problem of the database locking up
            '                       with another programs reuse of a stringbuilder object.
            InsertSQL.Append("UPDATE CamSnaps SET ")
            InsertSQL.Append("BaseURL = '" & Replace(ListData(1), "'", "''") & "',")
            InsertSQL.Append("URLContainsFile = " & ListData(2) & ",")
            InsertSQL.Append("UseSrcDates = " & ListData(3) & ",")
            InsertSQL.Append("UseSrcYear = " & ListData(4) & ",")
            InsertSQL.Append("UseSrcMonth = " & ListData(5) & ",")
            InsertSQL.Append("UseSrcDay = " & ListData(6) & ",")
            InsertSQL.Append("UseSrcHour = " & ListData(7) & ",")
            InsertSQL.Append("SourceFile = '" & Replace(ListData(8), "'", "''") & "',")
            InsertSQL.Append("OutputFolder = '" & Replace(ListData(9), "'", "''") & "',")
            InsertSQL.Append("LapseTime = " & ListData(10) & ",")
            InsertSQL.Append("TimeOffset = " & ListData(11) & ",")
            InsertSQL.Append("Prefix = '" & Replace(ListData(12), "'", "''") & "',")
            InsertSQL.Append("ViewOnlySaveTicks = " & ListData(13) & ",")
            InsertSQL.Append("OriginalWeb = '" & Replace(ListData(14), "'", "''") & "'")
            InsertSQL.Append(" WHERE SnapName = '" & Replace(ListData(0), "'", "''") & "'")
            RV = ExecuteTextQuery(InsertSQL.ToString)
        End If

        Return RV
    End Function

#End Region

#Region "Filters"

    ''' <summary>
    ''' Adds filter strings to FiltersList without removing any. Duplicates in the input are dropped
    ''' first with an exact List.Contains comparison, then any string already returned by
    ''' GetFiltersList is skipped. For input "a","b","a" with "b" already stored, only one INSERT,
    ''' for "a", runs.
    ''' </summary>
    Public Sub SetFilters(FiltersList As List(Of String))
        Dim tmpListOFnoDups As New List(Of String)
        For Each tF As String In FiltersList
            If Not tmpListOFnoDups.Contains(tF) Then tmpListOFnoDups.Add(tF)
        Next
        ' The caller's own list is left as it is. The next line only rebinds the local parameter
        ' to the stored filters.
        FiltersList = GetFiltersList()
        Dim FiltList As New List(Of String)
        For Each tF As String In tmpListOFnoDups
            If Not FiltersList.Contains(tF) Then
                FiltList.Add("INSERT INTO FiltersList (FilterText) VALUES ('" & Replace(tF, "'", "''") & "')")
            End If
        Next
        ' Insert results are not checked. Each ExecuteTextQuery call clears the error list, so
        ' afterwards it holds only the errors from the last statement.
        If FiltList.Count > 0 Then
            For Each tI As String In FiltList
                ExecuteTextQuery(tI)
            Next
        End If
        Return
    End Sub

    ''' <summary>
    ''' Replaces the whole stored list. A DELETE of all rows runs first, then one INSERT per
    ''' distinct input string in input order; for "a","b","a" that is three statements.
    ''' </summary>
    Public Sub ReplaceFilters(FiltersList As List(Of String))
        Dim tmpListOFnoDups As New List(Of String)
        For Each tF As String In FiltersList
            If Not tmpListOFnoDups.Contains(tF) Then tmpListOFnoDups.Add(tF)
        Next
        Dim FiltList As New List(Of String)
        FiltList.Add("DELETE FROM FiltersList")
        For Each tF As String In tmpListOFnoDups
            FiltList.Add("INSERT INTO FiltersList (FilterText) VALUES ('" & Replace(tF, "'", "''") & "')")
        Next
        ' The count is above 1 only when at least one INSERT was queued. An empty input list
        ' therefore runs nothing, and the stored filters stay as they were instead of being
        ' cleared.
        If FiltList.Count > 1 Then
            For Each tI As String In FiltList
                ExecuteTextQuery(tI)
            Next
        End If
        Return
    End Sub


#End Region

#Region "ConfigSqlCe Only"


    ''' <summary>
    ''' Looks the name up in the INFORMATION_SCHEMA.TABLES view and reports whether any row came
    ''' back, relying on m_bHasData as set by SelectRowsIntoDataTable.
    ''' </summary>
    Public Function TableExistsInConfig(Table_Name As String) As Boolean
        Dim SQLTab As String = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = '" & Replace(Table_Name, "'", "''") & "'"
        Dim dt As New DataTable
        dt = SelectRowsIntoDataTable(SQLTab)
        Return m_bHasData
    End Function

    ''' <summary>
    ''' Runs a SELECT through a SqlCeDataAdapter and returns the filled table. The result is an
    ''' empty table when the query returns no rows, and Nothing when an exception is caught, with
    ''' the error added to e. m_bHasData is True only when at least one row was read.
    ''' </summary>
    Public Function SelectRowsIntoDataTable(SQLStatement As String) As DataTable
        Dim SqlCEda As SqlCeDataAdapter = Nothing
        Dim SqlCEcmd As SqlCeCommand = Nothing
        Dim dtResults As New DataTable
        Dim bFailed As Boolean = False
        m_bHasData = False
        e.Clear()
        'In case this is ever loaded into Cloud!
        If cnnConfig Is Nothing Then
            Call CreateNewConnection()
            If e.Count > 0 Then
                Thread.Sleep(30000)
                If cnnConfig Is Nothing Then
                    e.Clear()
                    Call CreateNewConnection()
                    If e.Count > 0 Then
                        'All over bar the shouting... 
                        bFailed = True
                    End If
                End If
            End If
        End If    'End of the parts in case this is ever loaded into Cloud!
        ' The connection is opened outside the Try, so an exception from Open is not caught here
        ' and reaches the caller.
        If Not bFailed AndAlso ((cnnConfig.State = ConnectionState.Broken) Or (cnnConfig.State = ConnectionState.Closed)) Then
            cnnConfig.Open()
        End If
        Try
            'Begin by checking that we have a valid SELECT statement, if not kick it back. 
            'We are just trying to open a connection to the config database - do we have a valid connection?
            If bFailed Then Throw New Exception("Bad connection: Failed to initialise the server connection.")
            SqlCEcmd = New SqlCeCommand(SQLStatement, cnnConfig)
            SqlCEda = New SqlCeDataAdapter(SqlCEcmd) 'Instantiate the CE adapter with command parameters
            SqlCEda.Fill(dtResults) 'And pick up the data into a datatable.
            'If we have a datatable, we have correctly read data.
            If Not dtResults Is Nothing Then
                If dtResults.Rows.Count > 0 Then
                    m_bHasData = True
                Else
                    m_bHasData = False
                End If
            Else
                m_bHasData = False
            End If
        Catch ex As Exception
            dtResults = Nothing
            m_bHasData = False
            ' The error is recorded rather than rethrown; callers detect the failure through a
            ' Nothing result, a False m_bHasData, or a non-empty error list.
            eNew = New ClassErrorData(0, Enums.ErrorNumber.QvsParamClassFail, ex.Message, "83E4C26E7CFF4B2CD8D4", ex.Source, ex.StackTrace)
            e.Add(eNew)
        Finally
            ' The adapter and command are disposed whether or not the fill succeeded; the
            ' connection stays open for later calls.
            If SqlCEda IsNot Nothing Then SqlCEda.Dispose()
            If SqlCEcmd IsNot Nothing Then SqlCEcmd.Dispose()
        End Try
        Return dtResults    'If we have found no records then the datatable will be empty
    End Function



    ''' <summary>
    ''' Runs a non-query statement and returns True when at least one row is affected. Zero affected
    ''' rows gives False with no error recorded, except that statement text containing "CREATE
    ''' TABLE" or "ALTER TABLE" counts as success. An exception gives False with the error added to
    ''' e. m_bHasData mirrors the returned value.
    ''' </summary>
    Public Function ExecuteTextQuery(SQLStatement As String) As Boolean
        Dim SqlCEcmd As SqlCeCommand = Nothing
        Dim bRV As Boolean = False
        Dim lRows As Integer = 0
        e.Clear()
        m_bHasData = False
        'In case QVS Config is ever loaded into Cloud!
        If cnnConfig Is Nothing Then Call CreateNewConnection()
        If (cnnConfig.State = ConnectionState.Broken) Or (cnnConfig.State = ConnectionState.Closed) Then
            cnnConfig.Open()
        End If
        Try
            SqlCEcmd = New SqlCeCommand(SQLStatement, cnnConfig)
            lRows = SqlCEcmd.ExecuteNonQuery
            If lRows >= 1 Then
                bRV = True
                m_bHasData = True
            Else
                'For a create table, lRows always returns a 1
                If Not SQLStatement.Contains("CREATE TABLE") Then
                    'For an alter table, lRows always returns a 1
                    If Not SQLStatement.Contains("ALTER TABLE") Then
                        m_bHasData = False
                    Else
                        bRV = True
                        m_bHasData = True
                    End If
                Else
                    bRV = True
                    m_bHasData = True
                End If
            End If
        Catch ex As Exception
            bRV = False
            m_bHasData = False
            eNew = New ClassErrorData(0, Enums.ErrorNumber.QvsParamClassFail, ex.Message, "978E5F6AAF96256222F4", ex.Source, ex.StackTrace)
            e.Add(eNew)
        Finally
            If SqlCEcmd IsNot Nothing Then SqlCEcmd.Dispose()
        End Try
        Return bRV
    End Function


#End Region

#Region "Parameter/Constants"


    ''' <summary>
    ''' Reports whether the latest GetParameterForID or GetParameterForName call fell back to its
    ''' default value; each of those calls resets the flag before looking up.
    ''' </summary>
    Public ReadOnly Property MissingParameterRecord() As Boolean
        Get
            Return m_bParameterMissing
        End Get
    End Property

    ''' <summary>
    ''' Maps a provider code to its display name by exact match. "JMO" is first treated as "JMA",
    ''' "US07M1" and "USGS" share one name, and any code not listed returns an empty string.
    ''' </summary>
    Public Function ProviderNameFromJobConst(JCValue As String) As String
        Dim NameString As String = ""
        If JCValue = "JMO" Then JCValue = "JMA" 'Change Japan MO to Japan MA for 2014
        Select Case JCValue
            Case "NRCAN"
                NameString = "Canada"
            Case "EMSC"
                NameString = "EMSC-CESM"
            Case "GFZP"
                NameString = "GFZ Potsdam"
            Case "GRNOA"
                NameString = "NOA Greece"
            Case "ICE"
                NameString = "IMO Iceland"
            Case "IRAN"
                NameString = "IEEES Iran"
            Case "JMA"
                NameString = "JMA Japan"
            Case "NEWZ"
                NameString = "GeoNet (NZ)"
            Case "AUST"
                NameString = "GeoScience (Aus)"
            Case "ESPANA"
                NameString = "NGI Spain"
            Case "TEMP"
                NameString = "temp"
            Case "TURK"
                NameString = "Turkey"
            Case "TAIW"
                NameString = "Taiwan"
            Case "BGSUK"
                NameString = "BGS-UK"
            Case "US30M2"
                NameString = "U.S.G.S. 30 day M2.5"
            Case "US30M4"
                NameString = "U.S.G.S. 30 day M4.5"
            Case "US07M1", "USGS"
                NameString = "U.S.G.S. 7 day M1.0"
            Case "US07M2"
                NameString = "U.S.G.S. 7 day M2.5"
            Case "US07M4"
                NameString = "U.S.G.S. 7 day M4.5"
            Case "ANSS"
                NameString = "A.N.S.S."
            Case "CENT"
                NameString = "CENT"
        End Select
        Return NameString
    End Function

    ''' <summary>
    ''' Without a default, a missing or unconvertible parameter comes back as an empty string.
    ''' </summary>
    Public Function GetParameterForID(ParameterID As EnumSets.PValues) As Object
        Return GPForID(ParameterID)
    End Function

    Public Function GetParameterForID(ParameterID As EnumSets.PValues, DefaultParamValue As Object) As Object
        Return GPForID(ParameterID, DefaultParamValue)
    End Function

    ''' <summary>
    ''' Fills the shared cPV for the ID and converts its stored text by data type. Numbers go
    ''' through Val, which reads only the leading numeric part, so "12abc" becomes 12 and "" becomes
    ''' 0. Booleans are False only when Val gives 0, so "0" or "" gives False and "2" gives True.
    ''' Type 25 is returned as text, and any other unlisted type returns DefaultValue.
    ''' </summary>
    Private Function GPForID(ParameterID As EnumSets.PValues, Optional DefaultValue As Object = "") As Object
        'Given an ID value, return the value for the parameter in the correct data type
        Dim ObjectToReturn As Object = Nothing
        Dim storedLine As String = ""
        Dim found As Boolean = False
        Dim LogRd As StreamReader
        Dim LogWr As StreamWriter
        e.Clear()
        ' cPV is created once and reused by both lookup paths, so its contents reflect the latest
        ' Fill or FillByName.
        If cPV Is Nothing Then cPV = New CParamValues
        m_bParameterMissing = False
        Try
            If cPV.Fill(ParameterID, cnnConfig.ConnectionString) Then
                Select Case cPV.ParameterDataType
                    ' Types 13 and 14 are handled as 3 and 4, the same as in GPForName.
                    Case EnumSets.ParamDataTypes.usrInteger, EnumSets.ParamDataTypes.sysInteger
                        ObjectToReturn = CInt(Val(cPV.ParameterValue))
                    Case EnumSets.ParamDataTypes.usrDecimal, EnumSets.ParamDataTypes.sysDecimal
                        ObjectToReturn = CDec(Val(cPV.ParameterValue))
                    Case EnumSets.ParamDataTypes.usrBoolean, EnumSets.ParamDataTypes.sysBoolean
                        ObjectToReturn = If(Val(cPV.ParameterValue) = 0, False, True)
                    Case EnumSets.ParamDataTypes.usrDateTime, EnumSets.ParamDataTypes.sysDateTime
                        ' CDate throws on text that is not a date. The Catch below then returns
                        ' DefaultValue and marks the parameter missing.
                        ObjectToReturn = CDate(cPV.ParameterValue)
                    Case EnumSets.ParamDataTypes.usrString, EnumSets.ParamDataTypes.sysString, 25
                        ObjectToReturn = cPV.ParameterValue
                    Case Else
                        ObjectToReturn = DefaultValue
                End Select
            Else
                ' When the record is absent, a line naming the parameter and its default is
                ' appended to admin-notes.txt in the application data folder. The file is scanned
                ' first for a line with the same prefix, so repeated lookups of the same missing
                ' ID do not add further lines.
                If cPV.MissingParameter Then
                    found = False
                    If My.Computer.FileSystem.FileExists(ApplicationDataFolder & "\admin-notes.txt") Then
                        LogRd = New StreamReader(ApplicationDataFolder & "\admin-notes.txt")
                        Do
                            storedLine = LogRd.ReadLine
                            If storedLine Is Nothing Then Exit Do
                            If storedLine.StartsWith("Missing Parameter: " & ParameterID.ToString) Then
                                found = True
                                Exit Do
                            End If
                        Loop
                        LogRd.Close()
                    End If

                    If Not found Then
                        LogWr = New StreamWriter(ApplicationDataFolder & "\admin-notes.txt", True)
                        LogWr.WriteLine("Missing Parameter: " & ParameterID.ToString & "|Default value: " & DefaultValue.ToString)
                        LogWr.Flush()
                        LogWr.Close()
                    End If
                End If
                ' Every fill failure, whether or not the record is absent, is recorded in e and
                ' returns DefaultValue with m_bParameterMissing set.
                eNew = New ClassErrorData(1, "Failed to fill the parameter value class for ID=" & ParameterID.ToString, "EE92492F57FE48FEA524")
                e.Add(eNew)
                ObjectToReturn = DefaultValue
                m_bParameterMissing = True
            End If
        Catch ex As Exception
            eNew = New ClassErrorData(0, Enums.ErrorNumber.QvsParamClassFail, "Parameter fill error: " & ex.Message, "EE92492F57FE48FEA524", ex.Source, ex.StackTrace)
            e.Add(eNew)
            ObjectToReturn = DefaultValue
            m_bParameterMissing = True
        End Try
        Return ObjectToReturn
    End Function

    Public Function GetParameterForName(ParameterName As String) As Object
        'Given an Name value, return the value for the parameter in the correct data type
        Return GPForName(ParameterName)
    End Function

    Public Function GetParameterForName(ParameterName As String, DefaultParamValue As Object) As Object
        Return GPForName(ParameterName, DefaultParamValue)
    End Function

    ''' <summary>
    ''' Uses the same conversion and fallback as GPForID but looks the parameter up by name through
    ''' FillByName. A missing parameter here is not written to admin-notes.txt.
    ''' </summary>
    Private Function GPForName(ParameterName As String, Optional DefaultValue As Object = "") As Object
        Dim ObjectToReturn As Object = Nothing
        e.Clear()
        If cPV Is Nothing Then cPV = New CParamValues
        m_bParameterMissing = False
        Try
            If cPV.FillByName(ParameterName, cnnConfig.ConnectionString) Then
                Select Case cPV.ParameterDataType
                    Case EnumSets.ParamDataTypes.usrInteger, EnumSets.ParamDataTypes.sysInteger
                        ObjectToReturn = CInt(Val(cPV.ParameterValue))
                    Case EnumSets.ParamDataTypes.usrDecimal, EnumSets.ParamDataTypes.sysDecimal
                        ObjectToReturn = CDec(Val(cPV.ParameterValue))
                    Case EnumSets.ParamDataTypes.usrBoolean, EnumSets.ParamDataTypes.sysBoolean
                        ObjectToReturn = If(Val(cPV.ParameterValue) = 0, False, True)
                    Case EnumSets.ParamDataTypes.usrDateTime, EnumSets.ParamDataTypes.sysDateTime
                        ObjectToReturn = CDate(cPV.ParameterValue)
                    Case EnumSets.ParamDataTypes.usrString, EnumSets.ParamDataTypes.sysString, 25
                        ObjectToReturn = cPV.ParameterValue
                    Case Else
                        ObjectToReturn = DefaultValue
                End Select
            Else
                eNew = New ClassErrorData(1, "Failed to fill the parameter value class for Name=" & ParameterName, "EE92492F57FE48FEA524")
                e.Add(eNew)
                ObjectToReturn = DefaultValue
                m_bParameterMissing = True
            End If
        Catch ex As Exception
            eNew = New ClassErrorData(0, Enums.ErrorNumber.QvsParamClassFail, "Parameter fill error: " & ex.Message, "EE92492F57FE48FEA524", ex.Source, ex.StackTrace)
            e.Add(eNew)
            ObjectToReturn = DefaultValue
            m_bParameterMissing = True
        End Try
        Return ObjectToReturn
    End Function

    ''' <summary>
    ''' Parameters with ParameterDataType of 25 show the TitleText enumerated type
    ''' Parameters with ParameterDataType of 26 show the DetailText enumerated type.
    ''' </summary>
    ''' <returns>List(Of CfgLists.TTTI)</returns>
    ''' <remarks>New in v4.0.63 to load the parameter values for TitleText and DetailText into a parameter editor</remarks>
    Public Function GetBlogElements() As List(Of CfgLists.TTTI)
        ' Ordering by name and then by type puts a name's type 25 row before its type 26 row. Each
        ' row becomes a TTTI built from name, value and type. CStr on a null ParameterValue
        ' throws, so these rows must hold text. An empty list comes back when nothing matches.
        Dim sqlText As String = "SELECT * FROM ParameterValues WHERE ParameterDataType = 25 OR ParameterDataType = 26 ORDER BY ParameterName, ParameterDataType"
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        Dim RV As New List(Of CfgLists.TTTI)
        e.Clear()
        m_bHasData = False 'Remove any residual values
        dt = SelectRowsIntoDataTable(sqlText)
        If m_bHasData Then
            For Each dr In dt.Rows
                RV.Add(New CfgLists.TTTI(dr("ParameterName").ToString, CStr(dr("ParameterValue")), CInt(dr("ParameterDataType"))))
            Next
        End If
        Return RV
    End Function


#End Region

End Class
