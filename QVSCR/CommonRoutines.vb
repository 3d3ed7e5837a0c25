Imports System.Data.SqlServerCe

#Region " Common Routines Definition "

''' <summary>
''' Data helper for one local compact database. Results, counts and errors from the last operation
''' are kept on the instance, so one instance should serve one caller at a time.
''' </summary>
Public Class CommonRoutines
    ' Common routines for the project

    ' Comons object events
    Public Event LogEntry(ByVal LogMessage As String, ByVal EntryType As EventLogEntryType, ByVal EventID As Integer, ByVal RoutineID As String)
    Public Event ProcessMessage(ByVal MessageText As String)
    Public Event MsgBoxMessage(ByVal MessageText As String, ByVal Style As MsgBoxStyle)
    Public Event Yield()

#Region " Properties and variables "

    ' Define the object's class name for error tracking.
    Private Const CLASS_NAME As String = "CommonRoutines"

    ' Public data access class
    Private qvsConfig As New QVSConfiguration.QVSConfig

    ' Defines the database connection
    Private m_cnnData As SqlCeConnection = Nothing

    ''' <summary>
    ''' Chooses how open failures are reported: program mode raises MsgBoxMessage, service mode
    ''' writes a log entry.
    ''' </summary>
    Private m_OperationalMode As QVSConfiguration.EnumSets.QVSOperationalMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg        ' Program mode

    ' The various booleans representing exception and state conditions
    Private m_bOpSuccess As Boolean = True                  ' Variable - Check for records flag -
    Private m_bDiags As Boolean = False                     ' Variable - Show or hide diagnostics
    ''' <summary>
    ''' Set only by ConvertMagnitude and cleared at the start of each call, so it describes the last
    ''' conversion only.
    ''' </summary>
    Private m_bMagnitudeOutOfRange As Boolean = False       ' Magnitude discrepancy

    ' Allows tracking of the number of errors generated during a process
    Private m_intOpsErrorsCount As Integer = 0              ' Number of errors
    Private m_intOpsRecordCount As Integer = 0              ' Number of records affected or added
    Private m_intOrigRecordCount As Integer = 0             ' Original number of records supplied
    ''' <summary>
    ''' Appended to every formatted error message until it is set again; ResetInformation does not
    ''' clear it.
    ''' </summary>
    Private m_strSendingRoutineName As String = ""          ' Name of the caller
    ''' <summary>
    ''' Filled only by list execution, with one entry per statement that threw.
    ''' </summary>
    Private m_listErrLines As New List(Of String)           ' A String List object to accomadate bad SQL statements
    Private m_listOpErrors As New List(Of ErrorData)        ' List of generated errors

#End Region

#Region " Structures "

    ' Class structures

    ' ****************************************
    ' ErrorData
    ' A record of all errors
    ' ****************************************

    Public Class ErrorData
        Public nErrorSection As Integer
        Public sMessage As String
        Public sRoutine As String
        Public sSource As String
        Public bCriticalErr As Boolean
        Public sModule As String

        ''' <summary>
        ''' Defaults give an empty, non-critical record tagged with this module's name.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            nErrorSection = 0
            sMessage = ""
            sRoutine = ""
            sSource = ""
            bCriticalErr = False
            sModule = "Common Routines"
        End Sub
    End Class

#End Region

#Region " Public methods "

    ''' <summary>
    ''' Clears results and both error lists. The magnitude flag and the sending routine name are
    ''' kept.
    ''' </summary>
    Public Sub ResetInformation()
        m_bOpSuccess = True
        m_intOpsRecordCount = 0
        m_intOrigRecordCount = 0
        m_intOpsErrorsCount = 0
        m_listOpErrors.Clear()
        m_listErrLines.Clear()
    End Sub

    ' Returns the success of an operation
    Public ReadOnly Property OperationSuccess() As Boolean
        Get
            Return m_bOpSuccess
        End Get
    End Property

    ' Returns the number of records affected or added by a successful operation
    Public ReadOnly Property OperationRecordsCount() As Integer
        Get
            Return m_intOpsRecordCount
        End Get
    End Property

    ' Returns the number of records in the original batch
    Public ReadOnly Property OriginalRecordCount() As Integer
        Get
            Return m_intOrigRecordCount
        End Get
    End Property

    ' Adds a given number of minutes to an existing time string
    Public Function AddMinutes(ByVal IncomingDate As String, ByVal NumOfMinutes As Double) As String
        ' Expects "yyyy-MM-ddTHH:mm..." text, with the hour at index 11 and the minutes at index
        ' 14. Seconds and everything after are copied unchanged. For example, "...T23:45:10.000Z"
        ' plus 30 gives the next day's "...T00:15:10.000Z".
        Dim strMinutes As String = ""
        Dim dblMins As Double = 0.0
        Dim dtOne As Date
        Dim strHours As String = ""
        Dim dblHs As Double = 0.0
        Dim strTmDate As String = ""

        ' First determine whether the addition exceeds 60 minutes
        If NumOfMinutes < 61 Then

            ' Throws if the string is shorter than 17 characters.
            strMinutes = IncomingDate.Substring(14, 2)
            ' Val returns 0 for non-numeric text, so unreadable minutes count as zero.
            dblMins = Val(strMinutes) + NumOfMinutes
            ' (We will ignore seconds and milliseconds)
            If (dblMins > 59) Then
                ' A sum never goes past 59 + 60 = 119, so one carry of an hour is enough.
                dblMins = dblMins - 60
                ' If the current hour is less than 23 then increment only the hour
                strHours = IncomingDate.Substring(11, 2)
                dblHs = Val(strHours) + 1
                If dblHs < 24 Then
                    strTmDate = IncomingDate.Substring(0, 11) & Format(dblHs, "00") & ":" & Format(dblMins, "00") & ":" & IncomingDate.Substring(17)
                Else
                    dblHs = dblHs - 24
                    ' Only the day rolls over here, and AddDays handles month and year ends. The
                    ' result keeps no "T" from the input; it is rebuilt.
                    dtOne = DateValue(IncomingDate.Substring(0, 10)).AddDays(1)
                    strTmDate = dtOne.ToString("yyyy-MM-dd") & "T" & Format(dblHs, "00") & ":" & Format(dblMins, "00") & ":" & IncomingDate.Substring(17)
                End If
            Else
                ' No carry, so only the two minute digits are replaced.
                strTmDate = IncomingDate.Substring(0, 14) & Format(dblMins, "00") & ":" & IncomingDate.Substring(17)
            End If


        End If

        ' NumOfMinutes of 61 or more falls through to here and returns the input unchanged.
        If strTmDate.Trim = "" Then strTmDate = IncomingDate

        Return strTmDate

    End Function

    ' Sets and retrieves the most recent sending routine's identification name.
    Public WriteOnly Property SendingRoutine() As String
        Set(ByVal Value As String)
            m_strSendingRoutineName = Value
        End Set
    End Property

    ' Errors list contains potential error lines
    Public ReadOnly Property ErrorLines() As List(Of String)
        Get
            ' Returns the live list, not a copy. The next list execution clears it, so copy it
            ' before starting another operation.
            Return m_listErrLines          ' Return a List of Lines
        End Get
    End Property

    ' Retains information about errors for a particular operation.
    Public ReadOnly Property OperationalErrors() As List(Of ErrorData)
        Get
            ' Returns the live list as well, which ResetInformation clears at the start of most
            ' operations.
            Return m_listOpErrors
        End Get
    End Property

    ''' <summary>
    ''' Converts mb, m/ml, ms and md to a common scale with linear formulas and sets MagOutOfRange
    ''' when the input lies outside that scale's trusted band. The converted value is still returned
    ''' when the flag is set. Any other type, a Nothing type or a zero magnitude is returned as
    ''' given.
    ''' </summary>
    Public Function ConvertMagnitude(ByVal IncomingMagnitude As Decimal, _
                                     ByVal IncomingMagType As String) As Decimal

        Dim dMagToMag As Decimal = 0.0

        ' Zero magnitude conversion flag
        m_bMagnitudeOutOfRange = False

        ' If magnitude is zero then return a zero for the magnitude, assuming a null or NA value
        ' was placed i nthe original table.
        If IncomingMagnitude = 0 Then Return dMagToMag

        Try

            ' The comparison ignores case, so "MB" and "mb" match. A Nothing type throws here, and
            ' the Catch returns the input unchanged.
            Select Case IncomingMagType.ToLower
                Case "mb"
                    ' Example: 5.0 mb gives 5.0 * 0.7813 + 1.5175 = 5.424.
                    dMagToMag = CDbl(IncomingMagnitude) * 0.7813 + 1.5175
                    ' 'mb' is the only magnitude scale band that has limited validity. This applies to the entire QVS project.
                    ' Only az around 7.0 may be accepted in the case of a major quake.
                    ' Here, it is assumed that magnitude reliability (in most cases) is between 3.5 and 6.3 on mb
                    If CDbl(IncomingMagnitude) < 3.5 Or CDbl(IncomingMagnitude) > 6.3 Then m_bMagnitudeOutOfRange = True
                Case "m", "ml"
                    ' Example: 4.0 ml gives 4.0 * 0.953 + 0.422 = 4.234.
                    dMagToMag = CDbl(IncomingMagnitude) * 0.953 + 0.422
                    If CDbl(IncomingMagnitude) < 3.9 Or CDbl(IncomingMagnitude) > 6.8 Then m_bMagnitudeOutOfRange = True
                Case "ms"
                    ' Two line segments split at 5.5. For example, 5.0 gives 5.339 and 6.0 gives
                    ' 6.078.
                    If CDbl(IncomingMagnitude) < 5.5 Then
                        dMagToMag = CDbl(IncomingMagnitude) * 0.571 + 2.484
                    Else
                        dMagToMag = CDbl(IncomingMagnitude) * 0.817 + 1.176
                    End If
                    If ((IncomingMagnitude < 3) Or CDbl(IncomingMagnitude) > 7.7) Then m_bMagnitudeOutOfRange = True
                Case "md"
                    ' Example: 4.0 md gives 4.0 * 0.764 + 1.379 = 4.435.
                    dMagToMag = CDbl(IncomingMagnitude) * 0.764 + 1.379
                    If CDbl(IncomingMagnitude) < 3.7 Or IncomingMagnitude > 6 Then m_bMagnitudeOutOfRange = True
                Case Else
                    ' Original was converted to Mw, gCMT etc. Save as is (Mw, mww etc.)
                    dMagToMag = IncomingMagnitude
            End Select
        Catch ex As Exception

            ' In the case of an exception, save the original magnitude
            dMagToMag = IncomingMagnitude

        End Try

        Return dMagToMag
    End Function

    ' Converts a given magnitude to energy in KJ
    Public Function MagnitudeToEnergyKJ(ByVal IncomingMagnitude As Decimal) As Decimal

        Dim dEnergy As Decimal = 0

        ' Check for a valid magnitude
        If IncomingMagnitude <> 0 Then
            ' Energy is 10^(4.8 + 1.5M) joules, divided by 1000 to give kJ. For example, M 5 gives
            ' about 2.0e12 J, which is 2.0e9 kJ. The Decimal result overflows above roughly M
            ' 18.1. Negative magnitudes are computed here, unlike in MagnitudeToTNT.
            dEnergy = (10 ^ (4.8 + (CDbl(IncomingMagnitude) * 1.5))) / 1000
        End If

        Return dEnergy
    End Function

    ' Converts a given magnitude to TNT kiloton equivalent
    Public Function MagnitudeToTNT(ByVal IncomingMagnitude As Decimal) As Decimal

        Dim dTNTEqv As Decimal = 0

        ' Check for a valid magnitude
        If IncomingMagnitude > 0 Then
            ' Uses the same joules, divided by 4.184e12 J per kiloton. For example, M 5 gives
            ' about 0.48 kt. Zero or negative magnitudes return 0.
            dTNTEqv = (10 ^ (4.8 + (CDbl(IncomingMagnitude) * 1.5))) / 4184 / 1000000000
        End If

        Return dTNTEqv
    End Function

    ' Flag to advise if a magnitude conversion is supported
    Public ReadOnly Property MagOutOfRange() As Boolean
        Get
            Return m_bMagnitudeOutOfRange
        End Get
    End Property

    ''' <summary>
    ''' Returns the DateTimeAsString of the first row that matches the event ID and the network
    ''' source, or "" when none is found or the query fails.
    ''' </summary>
    Public Function QuakeExistsDate(ByVal JobID As String, ByVal EventID As String, ByVal NetworkSource As String) As String
        ' Retrieve an existing event date for a given event
        ' - ID
        Dim strEvntDate As String = ""              ' The date for an existing event
        Dim strQueryText As String = ""             ' An SQL Query string
        Dim dtFound As New DataTable()              ' A DataTable from the query
        Dim boolIsThere As Boolean = False          ' Does the event exist?
        Dim drEntry As DataRow                      ' A DataRow object

        ' The fetched text must end where a quoted event ID value begins. The next line supplies
        ' the value, its closing quote and the network filter.
        strQueryText = SQLText(QVSConfiguration.EnumSets.SQLTextID.stQuakeExists, JobID)
        ' Doubling single quotes keeps the values inside their SQL string literals.
        strQueryText += "" & Replace(EventID, "'", "''") & "' AND NetworkSource = '" & Replace(NetworkSource, "'", "''") & "'"
        dtFound = SelectRowsIntoDataTable(strQueryText, boolIsThere)

        ' False both when no row is found and when the query failed.
        If boolIsThere Then

            ' Return the event's date from the found record
            drEntry = dtFound.Rows(0)
            strEvntDate = CStr(drEntry.Item("DateTimeAsString"))
        End If

        Return strEvntDate

    End Function

    ''' <summary>
    ''' Seconds are clamped to 1..59. For example, 12:00:30 with 5 searches from 12:00:25.000Z to
    ''' 12:00:35.000Z inclusive.
    ''' </summary>
    Public Function QuakeExistsFuzzyDate(ByVal JobID As String, ByVal DateToFind As Date, ByVal DegreesOfFuzziness As Integer) As String
        ' Returns a valid date time string where an event exists within the fuzziness parameters, otherwise "".
        Dim strEvntDate As String = ""              ' The date for an existing event
        Dim strQueryText As String = ""             ' An SQL Query string
        Dim dtFound As New DataTable()              ' A DataTable from the query
        Dim bAreThere As Boolean = False            ' Do the events exist?
        Dim drEntry As DataRow                      ' A DataRow object

        ' Ensure fuzziness obeys the rules
        If DegreesOfFuzziness <= 0 Then
            DegreesOfFuzziness = 1
        ElseIf DegreesOfFuzziness > 59 Then
            DegreesOfFuzziness = 59
        End If

        Dim tmBefore As Date                        ' Instantiate a modified time variable
        Dim tmAfter As Date

        ' Establish two time markers to conduct the comparison
        tmBefore = DateToFind.AddSeconds(-DegreesOfFuzziness)
        ' The bounds are compared as text. This works only if the stored values use the same
        ' fixed-width layout, because ISO-style strings sort in time order.
        tmAfter = DateToFind.AddSeconds(DegreesOfFuzziness)

        ' Expecting only one event and requires a date time string result for diagnostic purposes
        ' therefore, get all data
        strQueryText = SQLText(QVSConfiguration.EnumSets.SQLTextID.stQuakeExistsFuzzy, JobID)
        ' "Z" is written as a literal and no time zone conversion takes place, so DateToFind must
        ' already be in the stored zone.
        strQueryText += "WHERE (DateTimeAsString >= '" & Format(tmBefore, "yyyy-MM-ddTHH:mm:ss.fffZ") & "' AND " & _
                        "DateTimeAsString <= '" & Format(tmAfter, "yyyy-MM-ddTHH:mm:ss.fffZ") & "')"

        ' When several rows fall inside the window, the first row the query returns is used.
        dtFound = SelectRowsIntoDataTable(strQueryText, bAreThere)

        If bAreThere Then

            ' Return the event's date from the found record
            drEntry = dtFound.Rows(0)       ' Should be only one row anyway
            strEvntDate = CStr(drEntry.Item("DateTimeAsString"))
        End If

        Return strEvntDate

    End Function

    ''' <summary>
    ''' Same lookup as QuakeExistsDate, restricted to records dated strictly before FirstImportDate.
    ''' AutoID is written only when a row is found; otherwise the caller's value is left as it was.
    ''' </summary>
    Public Function QuakeExists(ByVal JobID As String, ByVal EventID As String, ByVal NetworkSource As String, _
                                ByVal FirstImportDate As String, ByRef AutoID As Integer) As String

        ' Retrieve an existing event date and AutoID of a matching event given an EventID and the date of which it first occured
        ' in the database.

        Dim strEvntDate As String = ""              ' The date for an existing event
        Dim strQueryText As String = ""             ' An SQL Query string
        Dim dtFound As New DataTable()              ' A DataTable from the query
        Dim boolIsThere As Boolean = False          ' Does the event exist?

        strQueryText = SQLText(QVSConfiguration.EnumSets.SQLTextID.stQuakeExists, JobID)
        strQueryText += "" & Replace(EventID, "'", "''") & "' AND NetworkSource = '" & Replace(NetworkSource, "'", "''")
        ' This closes the NetworkSource literal left open above and opens the date literal.
        strQueryText += "' AND DateTimeAsString < '" & Replace(FirstImportDate, "'", "''") & "'"

        dtFound = SelectRowsIntoDataTable(strQueryText, boolIsThere)

        If boolIsThere Then

            ' Return the event's date and auto ID from the found record
            Dim drEntry As DataRow = dtFound.Rows(0)       ' Should be only one row anyway
            strEvntDate = CStr(drEntry.Item("DateTimeAsString"))
            ' Throws if AutoID is DBNull.
            AutoID = CInt(drEntry.Item("AutoID"))         ' Technically it should be only one
        End If

        Return strEvntDate

    End Function

    ''' <summary>
    ''' Returns the names of base tables whose trimmed name ends in "QVS". Returns an empty list
    ''' when the query fails.
    ''' </summary>
    Public Function GetQVSDatabaseTables() As List(Of String)
        ' Get a list of all custom tables in the QVS database configuration.

        Dim boolIsThere As Boolean = True           ' Checking for meta data
        Dim dtMetaData As New DataTable             ' A DataTable from the query
        Dim listTables As New List(Of String)       ' Temporary List of Tables names

        Try
            ' There should be at least 20 base tables
            dtMetaData = SelectRowsIntoDataTable("SELECT * FROM INFORMATION_SCHEMA.TABLES", boolIsThere)
            Dim dr As DataRow
            If boolIsThere Then
                ' Columns are read by position: index 2 is TABLE_NAME and index 3 is TABLE_TYPE in
                ' the INFORMATION_SCHEMA.TABLES view.
                For Each dr In dtMetaData.Rows
                    ' The name is tested trimmed but added untrimmed.
                    If dr.Item(3).ToString = "TABLE" AndAlso dr.Item(2).ToString.Trim.EndsWith("QVS") Then
                        listTables.Add(dr.Item(2).ToString)
                    End If
                Next
            End If
        Catch ex As Exception
            listTables.Clear()
        End Try

        Return listTables

    End Function

    ''' <summary>
    ''' Returns False both when the column is absent and when the query fails.
    ''' </summary>
    Public Function MagMwExists() As Boolean
        ' Retrieve a simple boolean flag to show whether or not the 'tbl_USGSDataQVS' table has a 
        ' 'MagMw' column.
        Dim boolIsThere As Boolean = False          ' Checking for column
        Dim dtMetaData As New DataTable             ' A DataTable from the query

        ' Get the columns from the INFORMATION_SCHEMA.COLUMNS view.
        dtMetaData = SelectRowsIntoDataTable("SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                                             "WHERE TABLE_NAME = 'tbl_USGSDataQVS' AND COLUMN_NAME = 'MagMw'", boolIsThere)

        Return boolIsThere

    End Function

    ' To fix erroneous quake IDs (ie. QuakeID contains an Catalog ID or a ComCat Loc ID etc.)
    Public Function FixQuakeID(ByVal JobID As String, ByVal NewEventID As String, ByVal EventID As String, ByVal AutoID As Integer) As Boolean

        Dim boolRes As Boolean                  ' Result of the transaction
        Dim strQueryText As String = ""         ' Our SQL statement holder
        Dim listParams As List(Of QVSConfiguration.CfgLists.TT)     ' Our parameter list for the SQL statement

        ' Initialise a successful outcome
        boolRes = True

        listParams = New List(Of QVSConfiguration.CfgLists.TT)
        ' The same key, QuakeID, appears twice. The new ID is listed before the old one, and this
        ' order is passed on unchanged.
        listParams.Add(New QVSConfiguration.CfgLists.TT("QuakeID", NewEventID))
        listParams.Add(New QVSConfiguration.CfgLists.TT("QuakeID", EventID))
        listParams.Add(New QVSConfiguration.CfgLists.TT("AutoID", AutoID.ToString))

        ' The fetch takes its parameters from the list set on qvsConfig inside SQLText.
        strQueryText = SQLText(QVSConfiguration.EnumSets.SQLTextID.stUpdateQuakeID, JobID, listParams)

        ' Make the transaction
        boolRes = (ExecuteNonQueryFromText(strQueryText) > 0)

        ' Return the result
        Return boolRes
    End Function

#End Region

    ' **********************
    ' EXECUTION COMMANDS
    ' **********************

    ' Executes a non query data SQL command.
    Public Function ExecuteNonQueryFromText(ByVal StatementText As String) As Int32
        ' Overload that executes a single SQL update, insert or delete sql string.
        Dim boolSuccess As Boolean = False

        ' The success flag is dropped here. Callers of this overload see only the count.
        Return ExecuteNQFromText(StatementText, boolSuccess)

    End Function

    ' Executes a non query data SQL command.
    Public Function ExecuteNonQueryFromText(ByVal StatementText As String, ByRef Success As Boolean) As Int32
        ' Overload that executes a single SQL update, insert or delete sql string.

        Return ExecuteNQFromText(StatementText, Success)

    End Function

    ' Executes a non query data List command.
    Public Function ExecuteNonQueryFromList(ByVal DataList As List(Of String)) As Int32
        ' Overload that executes a list of SQL update, insert or delete sql strings.
        Dim boolSuccess As Boolean = False

        ' These overloads run the whole list in one transaction, which is rolled back on the first
        ' error.
        Return ExecuteNQFromTextList(DataList, boolSuccess, True)

    End Function

    ' Executes a non query data List command.
    Public Function ExecuteNonQueryFromList(ByVal DataList As List(Of String), ByRef Success As Boolean) As Int32
        ' Overload that executes a list of SQL update, insert or delete sql strings.

        Return ExecuteNQFromTextList(DataList, Success, True)

    End Function

    ' Executes a non query data List command.
    Public Function ExecuteNonQueryFromList(ByVal DataList As List(Of String), ByRef Success As Boolean, _
                                                        ByVal StopOnErrors As Boolean) As Int32
        ' Overload that executes a list of SQL update, insert or delete sql strings.

        Return ExecuteNQFromTextList(DataList, Success, StopOnErrors)

    End Function

    ' **********************************
    ' DataTable SELECT Methods
    ' **********************************

    ' Executes a SELECT query statement and loads the result into a DataTable, row by row. Does not load BLOBs
    Public Function SelectRowsIntoDataTable(ByVal SQLStatement As String) As DataTable
        ' Overload that searches and extracts a given table contents and yields a row based Datatable.

        Dim boolTmp As Boolean = False

        ' The HasData result is discarded. An empty table means either no rows or a failure, so
        ' check OperationSuccess to tell them apart.
        Return SByRowIntoDataTable(SQLStatement, boolTmp, False)

    End Function

    ' Executes a SELECT query statement and loads the result into a DataTable, row by row. Does not load BLOBs
    Public Function SelectRowsIntoDataTable(ByVal SQLStatement As String, ByRef HasData As Boolean) As DataTable
        ' Overload that searches and extracts a given table contents and yields a row based Datatable.

        Return SByRowIntoDataTable(SQLStatement, HasData, False)

    End Function

    ' Executes a SELECT query statement and loads the result into a DataTable, row by row. Does not load BLOBs
    Public Function SelectRowsIntoDataTable(ByVal SQLStatement As String, ByRef HasData As Boolean, _
                                            ByVal CompactPro As Boolean) As DataTable
        ' Overload that searches and extracts a given table contents, related to a process job class, and yields a 
        ' row based Datatable.
        Return SByRowIntoDataTable(SQLStatement, HasData, CompactPro)

    End Function

    ' **********************************
    ' PRIVATE METHODS
    ' **********************************

    ' **********************************************
    ' Command execution for a single statement
    ' **********************************************

    Private Function ExecuteNQFromText(ByVal SQLDataStatement As String, ByRef Success As Boolean) As Int32
        ' Processes a NON QUERY sql data statement

        Dim dbCmd As New SqlCeCommand()         ' Command object
        Dim bConnValid As Boolean               ' Boolean flag - Connection validation
        Dim bSuccess As Boolean                 ' Operation result

        ' Establish our connection
        bConnValid = ValidateConnection()
        bSuccess = True
        Dim intRecsAffected As Int32 = 0        ' Records affected
        If bConnValid = True Then

            ' Runs after validation, so errors recorded while reconnecting are cleared once the
            ' connection is valid.
            ResetInformation()

            Try

                ' The command's database connection
                dbCmd.Connection = m_cnnData

                ' The command text
                dbCmd.CommandText = SQLDataStatement

                ' Set the command type
                dbCmd.CommandType = CommandType.Text

                ' Execute the command
                intRecsAffected = dbCmd.ExecuteNonQuery

            Catch ex As Exception

                ' The failing SQL text is included in the logged message.
                RaiseEvent LogEntry(CreateErrMsg(ex.Message & "  - {" & SQLDataStatement & "}"), EventLogEntryType.Error, _
                                    112, "668D344FAC0EF94CF0C3")

                bSuccess = False
                ' No need to clean up this type of ojbect
                m_bOpSuccess = False
                ' -1 marks failure. The check at the end turns -1 into 1 only after a success.
                intRecsAffected = -1
            Finally

                dbCmd.Dispose()

            End Try
        Else
            ' No ResetInformation on this path, so older errors stay in the list alongside this
            ' one.
            Dim emError As New ErrorData

            emError.nErrorSection = 112
            emError.sMessage = uos("eato A. ofpe esssse otdo itf nicno elpseteaia tdlarwfS. Dmr lhke tirpniincsh I.otencdipu h tdlvo eiF")
            emError.sRoutine = "668D344FAC0EF94CF0C3"
            emError.sSource = "Connection validation"
            emError.bCriticalErr = True

            m_listOpErrors.Add(emError)

            RaiseEvent LogEntry(CreateErrMsg(CStr(60000)), _
                                EventLogEntryType.Error, 60000, _
                                "668D344FAC0EF94CF0C3")

            ' No need to clean up this type of ojbect
            m_bOpSuccess = False
            bSuccess = False
            intRecsAffected = -1

        End If

        ' ExecuteNonQuery returns -1 for statements that affect no rows by nature. Those are
        ' reported as 1, which keeps -1 meaning failure.
        If m_bOpSuccess AndAlso intRecsAffected = -1 Then intRecsAffected = 1

        Success = bSuccess

        Return intRecsAffected

    End Function

    ' **********************************************
    ' Command execution for a defined list
    ' **********************************************

    Private Function ExecuteNQFromTextList(ByVal SQLDataStatements As List(Of String), ByRef Success As Boolean, _
                                            ByVal StopOnErrors As Boolean) As Int32
        ' Processes a NON QUERY sql data statement list.

        Dim dbCmd As New SqlCeCommand()             ' Command object
        ' Stays Nothing unless StopOnErrors is True.
        Dim dbTr As SqlCeTransaction = Nothing      ' A Transaction object
        Dim bConnValid As Boolean                   ' Boolean flag - Connection validation
        Dim bSuccess As Boolean                     ' Operation result

        ' Establish our connection
        bConnValid = ValidateConnection()
        bSuccess = True
        ' With StopOnErrors False, a failing line is added to ErrorLines and the loop carries on.
        ' Success stays True and each statement stands on its own without a transaction.
        Dim intAffected As Int32 = 0                ' Records affected for each query
        Dim intTotalRecs As Int32 = 0               ' Total records affected

        ' Clear all loaded lines.
        m_listErrLines.Clear()

        ' Reset information
        ResetInformation()
        ' Duplicate the number of records in the original batch
        m_intOrigRecordCount = SQLDataStatements.Count

        ' m_intOrigRecordCount is set before this check, and a Nothing list throws at its Count
        ' outside any Try.
        If bConnValid = True Then

            Try

                ' The command's database connection
                dbCmd.Connection = m_cnnData

                ' Set the command type
                dbCmd.CommandType = CommandType.Text

                ' Turn on a single transaction block if necessary
                If StopOnErrors = True Then

                    ' Begin the transaction
                    dbTr = m_cnnData.BeginTransaction()
                    dbCmd.Transaction = dbTr

                End If

                For Each sqlLine As String In SQLDataStatements

                    ' A "*" entry is counted as a processed line but not executed. For example, an
                    ' INSERT affecting 1 row, a DELETE affecting 0 and "*" total 3.
                    If sqlLine <> "*" Then

                        ' Allow for line breaks or break outs due to errors
                        Try

                            ' The command text
                            dbCmd.CommandText = sqlLine
                            ' Execute the command
                            intAffected = dbCmd.ExecuteNonQuery

                            ' Change as at October 3, 2013. To account for DELETE Statements (it is possible nothing
                            ' gets deleted as may be expected - t'would otherwise be counted as an error)
                            If Not sqlLine.Contains("DELETE") Then

                                ' Count the operations carried out successfully
                                ' Count starts at 0
                                If intAffected = 1 Then intTotalRecs = intTotalRecs + 1

                            Else

                                ' Otherwise just count the lines incrementing by one.
                                intTotalRecs = intTotalRecs + 1

                            End If

                        Catch exInner As Exception

                            ' Add the faulty line
                            m_listErrLines.Add(sqlLine)
                            ' Rolls back every statement already run in this batch and rethrows to
                            ' the outer Catch, which logs the error and clears Success.
                            If StopOnErrors = True Then
                                ' Remove errors and roll back the transaction
                                dbTr.Rollback()
                                ' Reset the affected count to zero
                                intTotalRecs = 0
                                'Throw the error on...
                                Throw
                            End If

                        End Try

                    Else

                        ' Simulation of the final row in the batch
                        intTotalRecs = intTotalRecs + 1

                    End If
                Next
                ' Reached only if no line threw.
                If StopOnErrors = True Then
                    ' Commit the successful transaction block
                    dbTr.Commit()
                End If
            Catch ex As Exception

                Dim emError As New ErrorData

                emError.nErrorSection = 112
                emError.sMessage = ex.Message
                emError.sRoutine = "5800151FBAD7622D5565"
                emError.sSource = ex.Source
                emError.bCriticalErr = True

                m_listOpErrors.Add(emError)

                RaiseEvent LogEntry(CreateErrMsg(ex.Message), EventLogEntryType.Error, _
                                    112, _
                                    "5800151FBAD7622D5565")

                ' No need to clean up this type of ojbect
                m_bOpSuccess = False
                bSuccess = False

            End Try
        Else

            Dim emError As New ErrorData

            emError.nErrorSection = 112
            emError.sMessage = uos("eato A. ofpe esssse otdo itf nicno elpseteaia tdlarwfS. Dmr lhke tirpniincsh I.otencdipu h tdlvo eiF")
            emError.sRoutine = "5800151FBAD7622D5565"
            emError.sSource = "Connection validation"
            emError.bCriticalErr = True

            m_listOpErrors.Add(emError)

            RaiseEvent LogEntry(CreateErrMsg(CStr(60000)), _
                                EventLogEntryType.Error, 60000, _
                                "5800151FBAD7622D5565")

            ' No need to clean up this type of ojbect
            m_bOpSuccess = False
            bSuccess = False

        End If

        dbCmd.Dispose()
        If Not dbTr Is Nothing Then dbTr.Dispose()

        Success = bSuccess

        ' OperationRecordsCount returns the same total as the return value, or 0 after a rollback.
        m_intOpsRecordCount = intTotalRecs

        Return intTotalRecs

    End Function


    ' *****************************************
    ' DataTable SELECT A Row (a row at a time)
    ' *****************************************

    Private Function SByRowIntoDataTable(ByVal SQLDataStatement As String, ByRef TableHasData As Boolean, _
                                         ByVal IsProTable As Boolean) As DataTable
        ' Processes a SELECT BY ROW (READER) sql data statement
        Dim dbCmd As New SqlCeCommand()             ' Command object
        ' CompactPro/IsProTable is not read, so all three overloads behave the same apart from
        ' HasData.
        Dim dbAdptr As New SqlCeDataAdapter()       ' Adapter Object
        Dim dbTable As New DataTable()              ' DataTable object
        Dim bConnValid As Boolean                   ' Boolean flag - Connection validation

        ' Establish our connection
        bConnValid = ValidateConnection()

        ' Reset errors/false flags
        ResetInformation()

        ' Ask the connection validate itself.
        If ValidateConnection() Then

            ' Errors from the first validation were cleared by ResetInformation. Only errors from
            ' this second call remain in the list.
            Try

                ' The command's database connection
                dbCmd.Connection = m_cnnData

                ' The command text
                dbCmd.CommandText = SQLDataStatement

                ' Set the command type
                dbCmd.CommandType = CommandType.Text

                ' Set the adapter's select command
                dbAdptr.SelectCommand = dbCmd

                ' Copy the result rows into the DataTable
                dbAdptr.Fill(dbTable)

                ' TableHasData is True only when at least one row was loaded.
                If Not dbTable Is Nothing Then
                    If dbTable.Rows.Count > 0 Then
                        TableHasData = True
                    Else
                        TableHasData = False
                    End If
                Else
                    TableHasData = False
                End If

            Catch ex As Exception

                Dim emError As New ErrorData

                emError.nErrorSection = 112
                emError.sMessage = ex.Message
                emError.sRoutine = "9DDDD652FFEB49F6B9D2"
                emError.sSource = ex.Source
                emError.bCriticalErr = True

                m_listOpErrors.Add(emError)

                RaiseEvent LogEntry(CreateErrMsg(ex.Message), EventLogEntryType.Error, _
                                    112, _
                                    "9DDDD652FFEB49F6B9D2")

                TableHasData = False
                m_bOpSuccess = False

            Finally

                ' The returned table is never Nothing. After any failure it is empty.
                If Not dbAdptr Is Nothing Then dbAdptr.Dispose()

            End Try

        Else

            ' Section 113 with no critical flag. Unlike the other failure paths, no LogEntry is
            ' raised.
            Dim emError As New ErrorData

            emError.nErrorSection = 113
            emError.sMessage = uos("eato A. ofpe esssse otdo itf nicno elpseteaia tdlarwfS. Dmr lhke tirpniincsh I.otencdipu h tdlvo eiF")
            emError.sRoutine = "9DDDD652FFEB49F6B9D2"
            emError.sSource = "ValidateConnection"

            m_listOpErrors.Add(emError)

            TableHasData = False
            m_bOpSuccess = False

        End If

        dbCmd.Dispose()

        Return dbTable

    End Function


    ' **********************************************
    ' SQL Text retrieval and parameter management
    ' **********************************************

    Private Function SQLText(ByVal TextRequired As QVSConfiguration.EnumSets.SQLTextID) As String
        Return qvsConfig.FetchSQLT(TextRequired, "")
    End Function

    Private Function SQLText(ByVal TextRequired As QVSConfiguration.EnumSets.SQLTextID, ByVal DataJobClass As String) _
                             As String

        Return qvsConfig.FetchSQLT(TextRequired, DataJobClass)

    End Function


    Private Function SQLText(ByVal TextRequired As QVSConfiguration.EnumSets.SQLTextID, _
                             ByVal DataJobClass As String, _
                             ByVal ParameterPairsList As List(Of QVSConfiguration.CfgLists.TT)) As String

        ' Stored on the shared qvsConfig because FetchSQLT takes no parameter argument.
        qvsConfig.SqlTextsParameterList = ParameterPairsList

        Return qvsConfig.FetchSQLT(TextRequired, DataJobClass)

    End Function

    ''' <summary>
    ''' Connection validation
    ''' </summary>
    ''' <returns>The function returns True or False. True is returned when the connection is either 
    ''' valid already or was successfully reinstated. False is returned in any other case.</returns>
    ''' <remarks>If the connection is broken or closed, as well as non existent then this method is
    ''' called to create or reinstate it.</remarks>
    ''' <history>August 2010</history>

    Private Function ValidateConnection() As Boolean
        Dim bConnValid As Boolean = False


        Try

            ' Check the connection state.
            If m_cnnData Is Nothing Then

                ' CreateConnection sets bConnValid. Its failures are recorded in the error list,
                ' not thrown.
                CreateConnection(bConnValid)

            Else

                ' Connections in the Open, Connecting, Executing or Fetching state are treated as
                ' valid without any change.
                If (m_cnnData.State = ConnectionState.Broken OrElse _
                    m_cnnData.State = ConnectionState.Closed) = True Then

                    m_cnnData.Open()

                End If

                ' If no errors are mentioned then return True
                bConnValid = True

            End If


        Catch ex As Exception

            Dim emError As New ErrorData

            emError.nErrorSection = 112
            emError.sMessage = ex.Message
            emError.sRoutine = "BB9123F361F3D99C8CFE"
            emError.sSource = ex.Source
            emError.bCriticalErr = True

            m_listOpErrors.Add(emError)

            RaiseEvent LogEntry(CreateErrMsg(ex.Message), EventLogEntryType.Error, _
                                112, _
                                "BB9123F361F3D99C8CFE")

        End Try

        Return bConnValid

    End Function

    ' Checks a connection and reads the source
    Public Function ReadConnectionDetails() As String

        ' Returns the connection string, or "" when no connection could be created. An existing
        ' connection is not opened or tested.
        Dim boolSuccess As Boolean = False      ' Result of the connection

        ' Check the connection state.
        If m_cnnData Is Nothing Then
            CreateConnection(boolSuccess)
        Else
            ' Validated
            boolSuccess = True
        End If

        If boolSuccess Then

            Return m_cnnData.ConnectionString

        End If

        Return ""

    End Function

    Public Sub CloseDBConnection()
        If Not m_cnnData Is Nothing Then
            m_cnnData.Close()
            ' Setting this to Nothing makes the next operation build a new connection and repeat
            ' the version check.
            m_cnnData = Nothing
        End If
    End Sub

    ' Creates a connection with a compact data source.
    Private Sub CreateConnection(ByRef ValidConnection As Boolean)
        Dim strConnectionString As String = ""      ' Connection String for building the connection object
        ' Always the QDCData.sdf file in the application data folder.
        Dim strDBLocation As String = qvsConfig.ApplicationDataFolder & "\QDCData.sdf"  ' Data source
        Dim bConnMade As Boolean = False            ' Connection created
        Dim bConvSucc As Boolean = False            ' Whether or not an attempted conversion succeeds

        ' Build the connection and establish a successful connection
        ' **********************************************************
        If strDBLocation.Trim > "" Then

            ' Does the database location exist?
            If My.Computer.FileSystem.FileExists(strDBLocation) = True Then

                Dim eng As SqlCeEngine = Nothing

                ' If file exists already, convert if needs be.
                Try

                    ' Version errors and conversion errors are recorded, but the code still tries
                    ' to open the connection afterwards.
                    eng = New SqlCeEngine("Data Source=" & strDBLocation)

                    ' Convert the database if needs be.
                    SQLCompactUpgrader.SQLUpgradeModule.EnsureVersion40(eng, strDBLocation)

                    If SQLCompactUpgrader.SQLUpgradeModule.SQLUpgradeConversionFailed Then

                        ' Oops!
                        Dim emError As New ErrorData

                        emError.nErrorSection = 108
                        emError.sMessage = SQLCompactUpgrader.SQLUpgradeModule.SQLUpgradeFailMessage
                        emError.sRoutine = "5B4C5BE2C8C469D7439A"
                        emError.sSource = "Conversion engine"
                        emError.bCriticalErr = True

                        m_listOpErrors.Add(emError)

                        RaiseEvent LogEntry(CreateErrMsg(emError.sMessage), EventLogEntryType.Error, _
                                            108, _
                                            "5B4C5BE2C8C469D7439A")

                    Else

                        ' We've converted successfully
                        bConvSucc = True
                        ' One time set.
                        qvsConfig.SetParameterByName("datbaseConverted", "1", QVSConfiguration.EnumSets.ParamDataTypes.usrString)

                    End If

                Catch ex As Exception

                    Dim emError As New ErrorData

                    emError.nErrorSection = 109
                    emError.sMessage = ex.Message
                    emError.sRoutine = "5B4C5BE2C8C469D7439A"
                    emError.sSource = ex.Source
                    emError.bCriticalErr = True

                    m_listOpErrors.Add(emError)

                    RaiseEvent LogEntry(CreateErrMsg(emError.sMessage), EventLogEntryType.Error, _
                                        109, _
                                        "5B4C5BE2C8C469D7439A")

                Finally

                    If Not eng Is Nothing Then eng.Dispose()

                End Try

                ' Open a new connection with the known configuration

                Try

                    ' In SQL Server Compact, Max Database Size is given in MB and Max Buffer Size
                    ' in KB.
                    strConnectionString = "Data Source=" & strDBLocation & ";Encrypt Database=False;" & _
                        "Max Database Size=4091;" & _
                        "Persist Security Info=False;Max Buffer Size=1024;" & _
                        "Password='';"

                    Try

                        ' If Open fails after this line, m_cnnData keeps an unopened connection.
                        ' ValidateConnection will then try Open again rather than recreate it.
                        m_cnnData = New SqlCeConnection(strConnectionString)

                        ' Open the connection
                        m_cnnData.Open()

                        ' The connection is successful
                        bConnMade = True

                        ' Show a result
                        If m_bDiags = True AndAlso _
                           m_OperationalMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then

                            RaiseEvent LogEntry("QVSDataService - Diags: (" & Now.ToString & _
                                            ") Compact data connection established.", _
                                            EventLogEntryType.Information, _
                                            10001, _
                                            "5B4C5BE2C8C469D7439A")

                        End If

                    Catch ex As Exception

                        ' Report the error to the event log, if we are running as a service
                        RaiseEvent LogEntry(ex.Message, EventLogEntryType.Error, _
                                             110, _
                                             "5B4C5BE2C8C469D7439A")

                        ' LogEntry has already been raised above. This adds a dialog in program
                        ' mode, or a second log entry in service mode.
                        If m_OperationalMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then

                            ' Otherwise show it as a dialog box
                            RaiseEvent MsgBoxMessage("Failed to create an SQL connection", MsgBoxStyle.Critical)

                        Else

                            ' Report the error to the event log, if we are running as a service
                            RaiseEvent LogEntry("Failed to create a compact data connection for the Data Service.", _
                                                EventLogEntryType.Information, _
                                                10002, _
                                                "5B4C5BE2C8C469D7439A")

                        End If
                        ' The connection is unsuccessful
                        bConnMade = False

                    End Try

                Catch exConnError As Exception

                    Dim emError As New ErrorData

                    emError.nErrorSection = 111
                    emError.sMessage = exConnError.Message
                    emError.sRoutine = "5B4C5BE2C8C469D7439A"
                    emError.sSource = exConnError.Source
                    emError.bCriticalErr = True

                    m_listOpErrors.Add(emError)

                    RaiseEvent LogEntry(CreateErrMsg(exConnError.Message), EventLogEntryType.Error, _
                                        111, _
                                        "5B4C5BE2C8C469D7439A")

                End Try

            Else

                ' No LogEntry is raised for a missing file. The message is recorded only in
                ' OperationalErrors.
                Dim emError As New ErrorData

                emError.nErrorSection = 112
                emError.sMessage = "The compact database does not exist. Please go to the Data Centre to remedy this error."
                emError.sRoutine = "5B4C5BE2C8C469D7439A"
                emError.sSource = "CreateConnection"
                emError.bCriticalErr = True

                m_listOpErrors.Add(emError)

                bConnMade = False

            End If

        End If

        ' True only when Open succeeded during this call.
        ValidConnection = bConnMade

    End Sub

    Private Function CreateErrMsg(ByVal EMessage As String, ByVal E2Message As String) As String

        Return CEM(EMessage, E2Message)

    End Function

    Private Function CreateErrMsg(ByVal EMessage As String) As String

        Return CEM(EMessage, "")

    End Function

    ''' <summary>
    ''' Builds "Execution failed: &lt;text&gt; [Routine: &lt;name&gt;]". A numeric Msg1 is replaced
    ''' by text from the table below. For example, "60000" becomes "The connection could not be
    ''' validated".
    ''' </summary>
    Private Function CEM(ByVal Msg1 As String, ByVal Msg2 As String) As String
        Dim strResult As String = ""
        Dim strErrMsg2 As String = Msg2.Trim

        ' Any numeric text, such as "12", goes down this branch, and numbers missing from the
        ' table produce empty text.
        If IsNumeric(Msg1) Then

            Dim lngNum As Long = CLng(Val(Msg1))

            Select Case lngNum

                Case 60000
                    strResult = "The connection could not be validated"

            End Select

            If strErrMsg2 > "" Then strResult = strResult & " " & strErrMsg2

        Else
            strResult = Msg1
            If strErrMsg2 > "" Then strResult = strResult & " " & strErrMsg2

        End If

        Return "Execution failed: " & strResult & " [Routine: " & m_strSendingRoutineName & "]"

    End Function


    Public Sub New(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)
        ' Primary constructor

        Dim strModeOfOp As String = ""

        ' Fixed for the life of the instance. It selects the reporting route used in
        ' CreateConnection.
        m_OperationalMode = Mode

        If m_OperationalMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
            strModeOfOp = "Service"
        Else
            strModeOfOp = "Program"
        End If

        RaiseEvent LogEntry("Data Class mode is: " & strModeOfOp, EventLogEntryType.Information, _
                            9700, "Startup")

    End Sub

    ' A simple string re-ordering routine
    Private Function uos(ByVal sr As String) As String

        ' Reorders characters by position. The string is split at its midpoint, and n walks from
        ' the middle down to 1, emitting character n and its partner n + half. For length 6 the
        ' order is 6,3,5,2,4,1; for length 5 it is 3,5,2,4,1.
        Dim strEncoded As String = ""               ' Encoded Text
        Dim strNextCut As String = ""               ' The next cut
        Dim strChopd As String = ""                 ' Chopped length
        Dim intLth As Integer                       ' Length of the string
        Dim intDivider As Integer                   ' The divider
        Dim intRem As Integer                       ' The remainder
        Dim intLoops As Integer                     ' Require loops

        intLth = sr.Length
        intRem = intLth Mod 2
        intDivider = intLth \ 2
        intLoops = intDivider + intRem

        For n As Integer = intLoops To 1 Step -1
            ' To the last character
            If intRem = 0 Then strEncoded = strEncoded & Mid(sr, n + intDivider, 1)

            strEncoded = strEncoded & Mid(sr, n, 1)

            ' For odd lengths the partner comes after character n, and n = 1 has no partner.
            If intRem = 1 And n <> 1 Then strEncoded = strEncoded & Mid(sr, n + intDivider, 1)

        Next

        Return strEncoded

    End Function

End Class

#End Region
