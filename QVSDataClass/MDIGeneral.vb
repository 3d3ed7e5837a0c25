' Shares download, counting and logging state for the data importer, and provides string helpers
' for paths, month names and dates. The download routines read a job's parameters from the
' configuration object, fetch the file through the common downloading interface, optionally gunzip
' it into the import folder, and record the paths, seek strings and terminator in one shared
' DLVariables instance that callers read through DLV. Progress and error text goes into the
' download message list, while warning and error counters and diagnostic lines build up until
' WriteDiagnosticsFile writes them to a log. OperationMode must be assigned before the common
' routines are used, because its setter creates them and routes their events into WriteDiagnostic.
' Every download call clears the message list, and all except a Taiwan-style call with OtherActive
' set also clear the shared variables, which zeroes the warning count.
Option Strict On
Option Explicit On

Imports QVSConfiguration
Imports System.Text
Imports System.IO
Imports System
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.GZip
Imports ICSharpCode.SharpZipLib.Core
Imports System.IO.Compression
Imports QVSConfiguration.EnumSets


Module MDIGeneral
'indexes of information to be appended to AL events.txt file
    Friend Const QUAKE_ID As Integer = 0
    Friend Const NET_SOURCE As Integer = 1
    Friend Const FILE_SOURCE As Integer = 2
    Friend Const VERSION_NO As Integer = 3
    Friend Const EVENT_DATE_STRING As Integer = 4
    Friend Const LATITUDE As Integer = 5
    Friend Const LONGITUDE As Integer = 6
    Friend Const MAGNITUDE As Integer = 7
    Friend Const MAG_TYPE As Integer = 8
    Friend Const ENERGY_KJ As Integer = 9
    ''' <summary>
    ''' NUM_STNS (10) also sizes DLVariables' seek array as NUM_STNS - 1 = 9, which gives ten slots
    ''' (0 to 9), one for each djpSeek0 to djpSeek9 parameter.
    ''' </summary>
    Friend Const NUM_STNS As Integer = 10
    Friend Const EQ_DEPTH As Integer = 11
    Friend Const LOCATION As Integer = 12
    Friend Const SEISREGION As Integer = 13
    Friend Const SEISAREA As Integer = 14
    Friend Const SEISSUBAREA As Integer = 15
    Friend Const SEISLOCALITY As Integer = 16
    Friend Const FELT_FLAG As Integer = 17
    Friend Const STATUS_CODE As Integer = 18
    Friend Const UNIQUEID As Integer = 19
    Friend Const REVISION As Integer = 20
    Friend Const AUTO_ID As Integer = 21

    ''' <summary>
    ''' Single download state shared by every download routine in this module; each call overwrites
    ''' it, so callers must read it through DLV before starting the next job.
    ''' </summary>
    Private DDJVars As New DLVariables
    ''' <summary>
    ''' Returned as-is by eCounts; nothing in this module changes it.
    ''' </summary>
    Private m_eCounts As New EventCounts

    Private m_config As New QVSConfiguration.QVSConfig
    Private m_appData As New QVSEventsHandler.CommonApplicationData

    ''' <summary>
    ''' Performs the actual HTTP fetches; its ErrorMessage and ErrorDetails describe the most recent
    ''' failed DownloadDataFile call and are copied into listMessages.
    ''' </summary>
    Private m_support As New CDISupportClass  'Common Downloading Interface
    Private m_opMode As QVSOperationalMode = QVSOperationalMode.modeQVSServ  'Refers to late data handling - must be set
    ''' <summary>
    ''' Stays Nothing until OperationMode is assigned, so cCommon, CheckDateOfFirstEvent and the
    ''' error section of WriteDiagnosticsFile depend on that assignment happening first.
    ''' </summary>
    Private WithEvents classCommon As QVSCR.CommonRoutines  'Common routines

    ''' <summary>
    ''' Read by WriteDiagnosticsFile to decide whether a log is written. DLVariables.ClearVars also
    ''' sets it back to zero, so most download calls reset it.
    ''' </summary>
    Private m_intOpWarningCount As Integer = 0  'Operation warning counter
    Private m_intOpErrorCount As Integer = 0    'Operation error counter

    Private listNewForAlert As New List(Of String)   'Event lines for the AeLog file
    Private listMessages As New List(Of String)     'Messages from from download

    Private classFEGL As New MireZa.MireZa
    Private m_listDiags As New List(Of String)      'Diagnostics messages
    ''' <summary>
    ''' Used as the key for QuakeExistsDate lookups and as the suffix of the diagnostics log file
    ''' name, so it should be set before either of those runs.
    ''' </summary>
    Private m_strJobClass As String = ""        'Data job class

    'Property to get or set the job class (SRC, SOH etc.)
    Friend Property CurrentJobClass() As String
        Get
            ' An empty job class produces the log file name "QVSOutput_.txt".
            Return m_strJobClass
        End Get
        Set(ByVal Value As String)
            m_strJobClass = Value
        End Set
    End Property


    'Function to return the FEGL classFEGL.
    Friend Function FEGL() As MireZa.MireZa
        Return classFEGL
    End Function

    'Function to return the common routines interface
    Friend Function cCommon() As QVSCR.CommonRoutines
        Return classCommon
    End Function

    'Function to return access to the diagnostics lines
    Friend Function DiagsMessages() As List(Of String)
        Return m_listDiags
    End Function

    ''' <summary>
    ''' Accepts only 13-character millisecond epoch strings. The first ten characters are taken as
    ''' seconds from the 1970 epoch and the last three are added as the fraction. For
    ''' "1000000000123" the result is the formatted time of 1000000000 seconds followed by ".123Z".
    ''' Any other length returns a fixed far-future fallback string.
    ''' </summary>
    Friend Function ConvertFromUnixTimestamp(ByVal timestamp As String) As String
        Dim origin As New DateTime(1970, 1, 1, 0, 0, 0, 0)
        Dim diff As Double = 0
        Dim strOut As String = ""

        If timestamp.Length = 13 Then
            ' Val reads leading digits and stops at the first non-numeric character, so a
            ' malformed prefix gives a smaller seconds value instead of an exception.
            diff = Val(timestamp.Substring(0, 10))
            strOut = origin.AddSeconds(diff).ToString("yyyy-MM-ddTHH:mm:ss") & "." & timestamp.Substring(10) & "Z"
        Else
            strOut = "2999-12-31T23:59:59.999Z"
        End If

        Return strOut
    End Function

    Friend Function MonthNumber(ByVal MonthString As String) As String
        'Returns a two character month number (e.g. "04" for "apr" or "April") given a three letter month
        'abbreviation or its longform

        Dim strMonthNumber As String = "01"
        ' Matching ignores case because of ToLower. Any unrecognised text, including an empty
        ' string, keeps the default "01", so a bad month name silently becomes January.
        Select Case MonthString.ToLower
            Case "jan", "january"
                strMonthNumber = "01"
            Case "feb", "february"
                strMonthNumber = "02"
            Case "mar", "march"
                strMonthNumber = "03"
            Case "apr", "april"
                strMonthNumber = "04"
            Case "may"
                strMonthNumber = "05"
            Case "jun", "june"
                strMonthNumber = "06"
            Case "jul", "july"
                strMonthNumber = "07"
            Case "aug", "august"
                strMonthNumber = "08"
            Case "sep", "september"
                strMonthNumber = "09"
            Case "oct", "october"
                strMonthNumber = "10"
            Case "nov", "november"
                strMonthNumber = "11"
            Case "dec", "december"
                strMonthNumber = "12"
        End Select
        Return strMonthNumber
    End Function

    'Function to fetch an SQL string. No DataJobClass given.
    Friend Function SQLText(ByVal TextRequired As SQLTextID) As String
        ' An empty DataJobClass asks the configuration for the class-independent SQL text.
        Return m_config.FetchSQLT(TextRequired, "")
    End Function

    'Function to fetch an SQL string with DataJobClass given.
    Friend Function SQLText(ByVal TextRequired As SQLTextID, ByVal DataJobClass As String) As String
        Return m_config.FetchSQLT(TextRequired, DataJobClass)
    End Function

    'Function to return the list new events for alert
    Friend Function NewAlertList() As List(Of String)
        ' Returns the live list instead of a copy, so callers that add to it change module state.
        Return listNewForAlert
    End Function

    'Sub to increment the warning count.
    Friend Sub IncrementWarningCount()
        ' Both counters only ever increase until ZeroWECounts or DLVariables.ClearVars resets
        ' them; any non-zero value makes WriteDiagnosticsFile produce its log.
        m_intOpWarningCount += 1
    End Sub

    'Sub to increment the error count.
    Friend Sub IncrementErrorCount()
        m_intOpErrorCount += 1
    End Sub

    'Sub to zero both operation counts
    Friend Sub ZeroWECounts()
        ' Unlike ClearVars, this also clears the error counter. Call it at the start of a run so
        ' that counts from an earlier run do not leak into the next log.
        m_intOpWarningCount = 0
        m_intOpErrorCount = 0
    End Sub

    '******************************************
    'From QBUFRImport Module
    '******************************************

    'Function to access the EventCounts.
    Friend Function eCounts() As EventCounts
        Return m_eCounts
    End Function

    'ReadonlyProperty to return the warning count
    Friend ReadOnly Property ReadWarningCount() As Integer
        Get
            Return m_intOpWarningCount
        End Get
    End Property

    'ReadonlyProperty to return the error count
    Friend ReadOnly Property ReadErrorCount() As Integer
        Get
            Return m_intOpErrorCount
        End Get
    End Property

    'Accessor for the mode of operation property
    Friend Property OperationMode() As QVSOperationalMode
        Get
            Return m_opMode
        End Get
        Set(ByVal Value As QVSOperationalMode)
            ' Each assignment replaces the common routines object. The previous object's handlers
            ' stay attached to it, so only the newest instance feeds diagnostics.
            m_opMode = Value
            classCommon = New QVSCR.CommonRoutines(Value)
            Try
                ' Handler attachment is wrapped so that a failure here cannot abort setting the
                ' mode; any exception is discarded.
                AddHandler classCommon.LogEntry, AddressOf LogEntryPassThru
                AddHandler classCommon.ProcessMessage, AddressOf DLLProcessMessage
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Flattens an event-log style entry from the common routines into a single diagnostic line,
    ''' because the diagnostics list holds only text.
    ''' </summary>
    Friend Sub LogEntryPassThru(ByVal LogMessage As String, ByVal EntryType As System.Diagnostics.EventLogEntryType, ByVal EventID As Integer, ByVal RoutineID As String)
        WriteDiagnostic(LogMessage & " Type: " & EntryType.ToString & " with event ID: " & EventID.ToString _
                             & " in routine: " & RoutineID, "LogEntryPassThru from Common in Module")
    End Sub

    ''' <summary>
    ''' Forwards free-text messages from the common routines unchanged into the diagnostics list.
    ''' </summary>
    Friend Sub DLLProcessMessage(ByVal MessageText As String)
        WriteDiagnostic(MessageText, "DLLProcessMessage from Common in Module")
    End Sub

    ''' <summary>
    ''' Downloads a caller-built URL for the job identified by jobKEY and fills DDJVars with the
    ''' resulting store file, secondary file or URL, seek strings and terminator. It returns the
    ''' result of the last DownloadDataFile call, which for a NEWZ job with a secondary URL is the
    ''' second download.
    ''' </summary>
    Friend Function DownloadFile(ByVal PreformedURL As String, ByRef jobKEY As String) As Boolean
        Dim jobLines As New List(Of String)
        Dim strSourceURL As String = ""
        Dim strStoreFile As String = ""
        Dim strImportPath As String = ""
        Dim strOrigFileName As String = ""
        Dim strGZTempFile As String = ""
        Dim strImportFileName As String = ""
        Dim strSearch As String = ""
        Dim strSecondaryURL As String = ""
        Dim strTerminator As String
        Dim strSeekval As String
        Dim bOK As Boolean = False
        Dim bIsGZ As Boolean = False
        ' Clearing first guarantees that a failed or skipped download leaves empty file names and
        ' FileParseSuccess False. It also zeroes the module warning count.
        DDJVars.ClearVars()

        'Get import path
        If (OperationMode = QVSOperationalMode.modeQVSProg) Then
            strImportPath = m_config.ApplicationImportFolder
        Else
            strImportPath = m_config.SystemImportFolder
        End If
        ' The incoming file name comes from configuration, so the local store path is the same for
        ' every run of this job and each download replaces the previous file.
        strOrigFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpIncomingFileName)
        ' The import folder is created on demand so that DownloadDataFile always has a valid
        ' target directory.
        If Not My.Computer.FileSystem.DirectoryExists(strImportPath) Then
            My.Computer.FileSystem.CreateDirectory(strImportPath)
        End If
        strStoreFile = strImportPath & "\" & strOrigFileName
        ' CBool throws if the configured flag text cannot be converted to Boolean; the call sits
        ' outside the Try, so the exception reaches the caller.
        bIsGZ = CBool(m_config.DataJobsParameter(jobKEY, DataJobParams.djpZippedFile))
        If bIsGZ Then
            strImportFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpStoreUnzipAs)
        End If
        ' The ten seek parameters are collected in order 0 to 9 so that the loop further down can
        ' push them into DLVariables in that same order.
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek0)) 'Line 1
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek1)) 'Line 2
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek2)) 'Line 3
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek3)) 'Line 4
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek4)) 'Line 5
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek5)) 'Line 6
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek6)) 'Line 7
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek7)) 'Line 8
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek8)) 'Line 9
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek9)) 'Line 10
        ' The terminator and secondary URL are read before any download, so configuration errors
        ' surface before network work starts.
        strTerminator = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeekTerminator)
        strSecondaryURL = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSecondaryURL) 'Line 11
        strSeekval = jobKEY
        listMessages.Clear()
        ' The download is attempted only when both the URL and the store path are non-blank;
        ' otherwise nothing is logged and False is returned.
        If PreformedURL.Trim > Constants.vbNullString AndAlso strStoreFile.Trim > Constants.vbNullString Then
            listMessages.Add("Diags: (" & Now.ToString & ") Getting the " & strSeekval & " data file from the server.") 'Error handler
            Try
                bOK = m_support.DownloadDataFile(PreformedURL.Trim, strStoreFile.Trim)

                If bOK Then

                    If bIsGZ Then
                        'Check for temporary file
                        If File.Exists(strStoreFile) Then
                            listMessages.Add("Diags: (" & Now.ToString & ") Unzipping the " & strStoreFile.Trim & " data file.")
                            'Obtain an extraction file stream
                            Using inFile As Stream = New GZipInputStream(File.OpenRead(strStoreFile.Trim))
                                ' The decompressed copy goes to the temp folder under the store
                                ' name without its extension, e.g. "events.gz" becomes "events",
                                ' so the compressed file stays readable while it is being written.
                                strGZTempFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & System.IO.Path.GetFileNameWithoutExtension(strStoreFile.Trim)
                                listMessages.Add("Diags: (" & Now.ToString & ") Temp file is " & strGZTempFile.Trim)

                                Using outFile As FileStream = File.Create(strGZTempFile)
                                    Dim GZBuffer(4095) As Byte
                                    ' Copies through a 4096-byte buffer until the gzip stream
                                    ' ends; a corrupt archive throws here and the outer Catch
                                    ' turns that into a warning.
                                    StreamUtils.Copy(inFile, outFile, GZBuffer)
                                End Using
                            End Using
                            'Overlay the temp file onto the compressed file (saves the unique compressed filename)
                            strStoreFile = strImportPath & "\" & strImportFileName
                            ' The decompressed file is moved into the import folder under the
                            ' configured unzip name, overwriting any earlier file, and
                            ' strStoreFile now points at it instead of at the .gz file.
                            My.Computer.FileSystem.MoveFile(strGZTempFile, strStoreFile, True)
                            If Not File.Exists(strStoreFile) Then
                                DDJVars.StoreFileName = ""
                                DDJVars.FileParseSuccess = False
                            End If
                        Else
                            DDJVars.StoreFileName = ""
                            DDJVars.FileParseSuccess = False
                        End If

                    End If
                    ' A plain file is always recorded; a gzip job is recorded only when the
                    ' decompressed file actually arrived.
                    If Not bIsGZ OrElse File.Exists(strStoreFile) Then DDJVars.StoreFileName = strStoreFile
                    If strSecondaryURL.Trim > "" Then
                        ' For NEWZ the secondary URL is a second file to fetch now. For every
                        ' other job it is only passed on in DDJVars for later use by the caller.
                        If jobKEY = "NEWZ" Then
                            'Special case for New Zealand
                            strSourceURL = strSecondaryURL
                            ' The second file is stored in the import folder under the last
                            ' segment of its URL.
                            strStoreFile = strImportPath & "\" & NameFromPathAndFilename(strSecondaryURL, False)
                            bOK = m_support.DownloadDataFile(strSourceURL.Trim, strStoreFile.Trim)
                            ' If the second download fails, the primary store file is discarded
                            ' too, so the job counts as failed as a whole.
                            If Not bOK Then
                                DDJVars.StoreFileName = ""
                                DDJVars.FileParseSuccess = False
                                DDJVars.SecondStoreFileName = ""
                                DDJVars.SecondaryURL = ""
                            Else
                                DDJVars.SecondStoreFileName = strStoreFile
                                DDJVars.SecondaryURL = ""
                            End If
                        Else
                            'List of areas URL sought
                            DDJVars.SecondaryURL = strSecondaryURL.Trim
                        End If
                    Else
                        DDJVars.SecondaryURL = ""
                    End If

                    ' Success depends only on whether a store file name survived the steps above,
                    ' so a failed decompression or a failed NEWZ second download both yield False.
                    DDJVars.FileParseSuccess = (DDJVars.StoreFileName <> "")
                    ' Ten writes after ClearVars fill seek slots 0 to 9 in order and wrap
                    ' DLVariables' counter back to 0.
                    For Each strSearch In jobLines
                        DDJVars.SeekString = strSearch
                    Next
                    DDJVars.TerminatorString = strTerminator
                    listMessages.Add("Diags: (" & Now.ToString & ") Store file is " & DDJVars.StoreFileName)
                Else
                    ' The server download failed; every path field is blanked and the interface's
                    ' error text is logged along with one warning.
                    DDJVars.StoreFileName = ""
                    DDJVars.FileParseSuccess = False
                    DDJVars.SecondStoreFileName = ""
                    DDJVars.SecondaryURL = ""
                    listMessages.Add("Diags: (" & Now.ToString & ") Error: " & m_support.ErrorMessage) 'Error handler
                    listMessages.Add("Diags: (" & Now.ToString & ") Error: " & m_support.ErrorDetails) 'Error handler
                    IncrementWarningCount()
                End If

            Catch expct As Exception
                ' Any exception, from download, decompression or file moves, leaves DDJVars empty
                ' and counts as a warning instead of an error, so the caller sees only a False
                ' return.
                DDJVars.StoreFileName = ""
                DDJVars.FileParseSuccess = False
                DDJVars.SecondStoreFileName = ""
                DDJVars.SecondaryURL = ""
                listMessages.Add("Diags: (" & Now.ToString & ") Error: " & expct.Message) 'Error handler
                IncrementWarningCount()
            End Try
        End If 'OK we have URL and file path


        Return bOK

    End Function

    '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
    'Function for downloading automated jobs.
    'January 2011: support now provided for zip and gzip urls.
    '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
    Friend Function DownloadFileJob(ByRef jobKEY As String) As Boolean
        ' Does the same work as DownloadFile, but builds the URL from the configured base URL. On
        ' failure only the interface's ErrorMessage is logged, not ErrorDetails.
        Dim jobLines As New List(Of String)
        Dim strSource As String = ""
        Dim strSourceURL As String = ""
        Dim strStoreFile As String = ""
        Dim strImportPath As String = ""
        Dim strOrigFileName As String = ""
        Dim strGZTempFile As String = ""
        Dim strImportFileName As String = ""
        Dim strSearch As String = ""
        Dim strSecondaryURL As String = ""
        Dim strTerminator As String
        Dim strSeekval As String
        Dim bOK As Boolean = False
        Dim bIsGZ As Boolean = False
        DDJVars.ClearVars()
        strSource = m_config.DataJobsParameter(jobKEY, DataJobParams.djpBaseURL)
        If (OperationMode = QVSOperationalMode.modeQVSProg) Then
            strImportPath = m_config.ApplicationImportFolder
        Else
            strImportPath = m_config.SystemImportFolder
        End If
        strOrigFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpIncomingFileName)
        ' When the job is a physical file, the URL is the base URL plus "/" plus the incoming file
        ' name, e.g. base "host/data" and file "q.txt" give "host/data/q.txt". Otherwise the base
        ' URL alone is fetched.
        If CBool(m_config.DataJobsParameter(jobKEY, DataJobParams.djpPhysicalFile)) Then
            strSourceURL = strSource & "/" & strOrigFileName
        Else
            strSourceURL = strSource
        End If

        If Not My.Computer.FileSystem.DirectoryExists(strImportPath) Then
            My.Computer.FileSystem.CreateDirectory(strImportPath)
        End If
        strStoreFile = strImportPath & "\" & strOrigFileName
        bIsGZ = CBool(m_config.DataJobsParameter(jobKEY, DataJobParams.djpZippedFile))
        If bIsGZ Then
            strImportFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpStoreUnzipAs)
        End If
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek0)) 'Line 1
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek1)) 'Line 2
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek2)) 'Line 3
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek3)) 'Line 4
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek4)) 'Line 5
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek5)) 'Line 6
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek6)) 'Line 7
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek7)) 'Line 8
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek8)) 'Line 9
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek9)) 'Line 10
        strTerminator = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeekTerminator)
        strSecondaryURL = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSecondaryURL) 'Line 11
        strSeekval = jobKEY
        listMessages.Clear()
        ' Without a base URL (or with a blank file name) nothing is downloaded and False is
        ' returned with no message.
        If strSourceURL.Trim > Constants.vbNullString AndAlso strStoreFile.Trim > Constants.vbNullString Then
            listMessages.Add("Diags: (" & Now.ToString & ") Getting the " & strSeekval & " data file from the server.") 'Error handler
            Try
                bOK = m_support.DownloadDataFile(strSourceURL.Trim, strStoreFile.Trim)

                If bOK Then

                    If bIsGZ Then
                        'Check for temporary file
                        If File.Exists(strStoreFile) Then
                            listMessages.Add("Diags: (" & Now.ToString & ") Unzipping the " & strStoreFile.Trim & " data file.")
                            'Obtain an extraction file stream
                            Using inFile As Stream = New GZipInputStream(File.OpenRead(strStoreFile.Trim))
                                strGZTempFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & System.IO.Path.GetFileNameWithoutExtension(strStoreFile.Trim)
                                listMessages.Add("Diags: (" & Now.ToString & ") Temp file is " & strGZTempFile.Trim)

                                Using outFile As FileStream = File.Create(strGZTempFile)
                                    Dim GZBuffer(4095) As Byte
                                    StreamUtils.Copy(inFile, outFile, GZBuffer)
                                End Using
                            End Using
                            'Overlay the temp file onto the compressed file (saves the unique compressed filename)
                            strStoreFile = strImportPath & "\" & strImportFileName
                            ' Same overwrite move as in DownloadFile: the configured unzip name
                            ' receives the decompressed content.
                            My.Computer.FileSystem.MoveFile(strGZTempFile, strStoreFile, True)
                            If Not File.Exists(strStoreFile) Then
                                DDJVars.StoreFileName = ""
                                DDJVars.FileParseSuccess = False
                            End If
                        Else
                            DDJVars.StoreFileName = ""
                            DDJVars.FileParseSuccess = False

                        End If

                    End If
                    If Not bIsGZ OrElse File.Exists(strStoreFile) Then DDJVars.StoreFileName = strStoreFile
                    If strSecondaryURL.Trim > "" Then
                        If jobKEY = "NEWZ" Then
                            'Special case for New Zealand
                            strSourceURL = strSecondaryURL
                            strStoreFile = strImportPath & "\" & NameFromPathAndFilename(strSecondaryURL, False)
                            bOK = m_support.DownloadDataFile(strSourceURL.Trim, strStoreFile.Trim)
                            If Not bOK Then
                                DDJVars.StoreFileName = ""
                                DDJVars.FileParseSuccess = False
                                DDJVars.SecondStoreFileName = ""
                                DDJVars.SecondaryURL = ""
                            Else
                                DDJVars.SecondStoreFileName = strStoreFile
                                DDJVars.SecondaryURL = ""
                            End If
                        Else
                            'List of areas URL sought
                            DDJVars.SecondaryURL = strSecondaryURL.Trim
                        End If
                    Else
                        DDJVars.SecondaryURL = ""
                    End If

                    DDJVars.FileParseSuccess = (DDJVars.StoreFileName <> "")
                    For Each strSearch In jobLines
                        DDJVars.SeekString = strSearch
                    Next
                    DDJVars.TerminatorString = strTerminator
                    listMessages.Add("Diags: (" & Now.ToString & ") Store file is " & DDJVars.StoreFileName)
                Else
                    DDJVars.StoreFileName = ""
                    DDJVars.FileParseSuccess = False
                    DDJVars.SecondStoreFileName = ""
                    DDJVars.SecondaryURL = ""
                    listMessages.Add("Diags: (" & Now.ToString & ") Error: " & m_support.ErrorMessage) 'Error handler
                    IncrementWarningCount()
                End If

            Catch expct As Exception
                DDJVars.StoreFileName = ""
                DDJVars.FileParseSuccess = False
                DDJVars.SecondStoreFileName = ""
                DDJVars.SecondaryURL = ""
                listMessages.Add("Diags: (" & Now.ToString & ") Error: " & expct.Message) 'Error handler
                IncrementWarningCount()
            End Try
        End If 'OK we have URL and file path

        Return bOK

    End Function

    'Overload - no version flag
    Friend Function DownloadDatedJob(ByRef jobKEY As String, ByVal CommencingDate As DateTime, ByVal FinishingDate As DateTime) As Boolean
        ' Both overloads forward to DlDatedJob; this one passes False for the flag, which
        ' DlDatedJob itself never reads.
        Return DlDatedJob(jobKEY, CommencingDate, FinishingDate, False)
    End Function
    'Overload - with version flag
    Friend Function DownloadDatedJob(ByRef jobKEY As String, ByVal CommencingDate As DateTime, ByVal FinishingDate As DateTime, ByVal VersionFlag As Boolean) As Boolean
        Return DlDatedJob(jobKEY, CommencingDate, FinishingDate, VersionFlag)
    End Function

    ''' <summary>
    ''' Fetches a date-range file for one job. The URL is built by replacing the markers in the base
    ''' URL with the formatted start and finish dates, and the file is downloaded without
    ''' decompression. It returns False when the download fails or any step throws.
    ''' </summary>
    Private Function DlDatedJob(ByRef jobKEY As String, ByVal CommencingDate As DateTime, ByVal FinishingDate As DateTime, ByVal SPFlag As Boolean) As Boolean

        Dim DateString As New Text.StringBuilder("")
        Dim jobLines As New List(Of String)
        Dim strSource As String = ""
        Dim strSourceURL As String = ""
        Dim strStoreFile As String = ""
        Dim strImportPath As String = ""
        Dim strOrigFileName As String = ""
        Dim strDateFormat As String = ""
        Dim intPivot As Integer = 0
        Dim dblOffset As Double = 0
        Dim strSearch As String = ""
        Dim strSecondaryURL As String = ""
        Dim strContinuation As String = ""
        Dim strTerminator As String
        Dim strSeekval As String = ""
        Dim bOK As Boolean = False

        'Prepare job for download
        listMessages.Clear()
        DDJVars.ClearVars()
        Try
            strSource = m_config.DataJobsParameter(jobKEY, DataJobParams.djpBaseURL) 'Link for real event files
            ' Here the mode field is compared with its numeric value directly, while the other
            ' download routines compare against the named enum member.
            If m_opMode = 1 Then
                strImportPath = m_config.ApplicationImportFolder
            Else
                strImportPath = m_config.SystemImportFolder
            End If
            strOrigFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpIncomingFileName)
            strStoreFile = strImportPath & "\" & strOrigFileName
            strDateFormat = m_config.DataJobsParameter(jobKEY, DataJobParams.djpDateFormat)
            dblOffset = Val(m_config.DataJobsParameter(jobKEY, DataJobParams.djpAddDays))
            ' NEWZ URLs carry only the start date appended to the base URL; the finish date and
            ' day offset are ignored.
            If jobKEY = "NEWZ" Then 'Special case for New Zealand
                DateString.Append(strSource)
                DateString.Append(CommencingDate.ToString(strDateFormat))
            Else
                ' InStr is 1-based. For a base "X|1|Y|2|Z" the pivot is 2, so Substring(0, 1)
                ' gives "X" and the start date follows it.
                intPivot = InStr(strSource, "|1|")
                ' If "|1|" is absent InStr returns 0 and Substring(0, -1) throws, which the Catch
                ' records as a warning with bOK still False.
                DateString.Append(strSource.Substring(0, intPivot - 1) & CommencingDate.ToString(strDateFormat))
                ' Skipping pivot + 2 characters (zero-based) drops the three-character marker:
                ' from "X|1|Y|2|Z" this leaves "Y|2|Z".
                strContinuation = strSource.Substring(intPivot + 2) 'It could still contain |2|
                intPivot = InStr(strContinuation, "|2|")
                ' A positive djpAddDays value moves the finish date later, e.g. 1 gives the
                ' following day. Zero, negative or non-numeric values leave it unchanged.
                If dblOffset > 0 Then
                    FinishingDate = FinishingDate.AddDays(dblOffset)
                End If
                ' The text before "|2|" ("Y") is followed by the formatted finish date, and the
                ' tail after the marker ("Z") is appended next, giving "X<start>Y<finish>Z".
                DateString.Append(strContinuation.Substring(0, intPivot - 1) & FinishingDate.ToString(strDateFormat))
                strContinuation = strContinuation.Substring(intPivot + 2)
                DateString.Append(strContinuation)
            End If
            strSourceURL = DateString.ToString 'Link for specific day's events
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek0))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek1))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek2))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek3))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek4))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek5))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek6))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek7))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek8))
            jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek9))
            strTerminator = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeekTerminator)
            strSecondaryURL = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSecondaryURL) 'Line 11
            strSeekval = jobKEY

            ' The store path is non-blank whenever the import folder comes from configuration, so
            ' in practice the test depends on the URL.
            If strSourceURL.Trim > "" AndAlso strStoreFile.Trim > "" Then
                listMessages.Add("Diags: (" & Now.ToString & ") Getting the " & strSeekval & " data file from the server.") 'Error handler
                bOK = m_support.DownloadDataFile(strSourceURL.Trim, strStoreFile.Trim) 'Get the file
                ' A failed fetch jumps to the end of the Try. DDJVars stays as ClearVars left it,
                ' nothing is added to listMessages, no warning is counted, and False is returned.
                If Not bOK Then GoTo Escape

                ' No gzip handling here: the downloaded file is recorded exactly as stored.
                DDJVars.StoreFileName = strStoreFile

                If strSecondaryURL.Trim > "" Then
                    If jobKEY = "NEWZ" Then
                        'Special case for New Zealand
                        strSourceURL = strSecondaryURL
                        strStoreFile = strImportPath & "\" & NameFromPathAndFilename(strSecondaryURL, False)
                        bOK = m_support.DownloadDataFile(strSourceURL.Trim, strStoreFile.Trim)
                        If Not bOK Then
                            DDJVars.StoreFileName = ""
                            DDJVars.FileParseSuccess = False
                            DDJVars.SecondStoreFileName = ""
                            DDJVars.SecondaryURL = ""
                        Else
                            DDJVars.SecondStoreFileName = strStoreFile
                            DDJVars.SecondaryURL = ""
                        End If
                    Else
                        'List of areas URL sought
                        DDJVars.SecondaryURL = strSecondaryURL.Trim
                    End If
                Else
                    DDJVars.SecondaryURL = ""
                End If

                ' Unlike the undated routines, success mirrors the last download result, so a NEWZ
                ' job whose second file failed ends with FileParseSuccess False and StoreFileName
                ' already blanked.
                DDJVars.FileParseSuccess = bOK
                For Each strSearch In jobLines
                    DDJVars.SeekString = strSearch
                Next
                DDJVars.TerminatorString = strTerminator
                listMessages.Add("Diags: (" & Now.ToString & ") Store file is " & DDJVars.StoreFileName)

            Else 'No data URL or store file
                ' This branch is reached only when the built URL is blank; the interface error
                ' message logged here comes from an earlier download, if any.
                DDJVars.StoreFileName = ""
                DDJVars.FileParseSuccess = False
                DDJVars.SecondStoreFileName = ""
                DDJVars.SecondaryURL = ""
                listMessages.Add("Diags: (" & Now.ToString & ") Error: " & m_support.ErrorMessage) 'Error handler
                IncrementWarningCount()
            End If

' The label sits at the end of the Try body, so jumping to it skips all remaining steps without
' entering the Catch.
Escape:
        Catch exp As Exception
            ' strSeekval is set only after the URL and seek strings were built, so DDJVars is
            ' blanked again only when the exception came after that point.
            If strSeekval.Trim > "" Then
                DDJVars.StoreFileName = ""
                DDJVars.FileParseSuccess = False
                DDJVars.SecondStoreFileName = ""
                DDJVars.SecondaryURL = ""
            End If
            listMessages.Add("Diags: (" & Now.ToString & ") Error: " & exp.Message) 'Error handler
            IncrementWarningCount()
        End Try

        Return bOK

    End Function

    ''' <summary>
    ''' Downloads either the TAIW month page or an ordinary job file. When OtherActive is True it
    ''' keeps the existing DDJVars contents and stores the result as the second file, so two jobs
    ''' can share one DLVariables state. It returns the result of the last download attempt.
    ''' </summary>
    Friend Function DownloadTaiwanStyleJob(ByRef jobKEY As String, ByVal StartYearMonth As String, ByVal OtherActive As Boolean) As Boolean
        Dim jobLines As New List(Of String)
        Dim strSourceURL As String = ""
        Dim strStoreFile As String = ""
        Dim strImportPath As String = ""
        Dim strOrigFileName As String = ""
        Dim strGZTempFile As String = ""
        Dim strImportFileName As String = ""
        Dim strSearch As String = ""
        Dim strSecondaryURL As String = ""
        Dim sbURL As New System.Text.StringBuilder("")
        Dim strSeekval As String = ""
        Dim strTerminator As String
        Dim strSeekLine As String
        Dim bOK As Boolean = False
        Dim bIsGZ As Boolean = False

        ' Skipping ClearVars when another job is active also leaves the warning count and the
        ' earlier store file untouched.
        If OtherActive = False Then
            DDJVars.ClearVars()
        End If

        ' TAIW ignores the configured base URL and uses a fixed address with the year-month text
        ' substituted in. All other keys behave like DownloadFileJob.
        Select Case jobKEY
            Case "TAIW"
                'Special case for Taiwan, with URL reset here!
                sbURL.Append("http://scweb.cwb.gov.tw/Page.aspx?ItemId=26&loc=en&Date=|YRMTH|&gis=n")
                ' StartYearMonth is inserted verbatim in place of the "|YRMTH|" placeholder; no
                ' format check is made.
                sbURL.Replace("|YRMTH|", StartYearMonth)
                strOrigFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpIncomingFileName)
                strSourceURL = sbURL.ToString
            Case Else
                ' strSeekval holds the base URL here, not the job key.
                strSeekval = m_config.DataJobsParameter(jobKEY, DataJobParams.djpBaseURL)
                strOrigFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpIncomingFileName)
                If CBool(m_config.DataJobsParameter(jobKEY, DataJobParams.djpPhysicalFile)) Then
                    strSourceURL = strSeekval & "/" & strOrigFileName
                Else
                    strSourceURL = strSeekval
                End If
        End Select

        ' As in DlDatedJob, the mode is compared with its numeric value here.
        If OperationMode = 1 Then
            strImportPath = m_config.ApplicationImportFolder
        Else
            strImportPath = m_config.SystemImportFolder
        End If

        If Not My.Computer.FileSystem.DirectoryExists(strImportPath) Then
            My.Computer.FileSystem.CreateDirectory(strImportPath)
        End If
        strStoreFile = strImportPath & "\" & strOrigFileName
        bIsGZ = CBool(m_config.DataJobsParameter(jobKEY, DataJobParams.djpZippedFile))
        If bIsGZ Then
            strImportFileName = m_config.DataJobsParameter(jobKEY, DataJobParams.djpStoreUnzipAs)
        End If
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek0)) 'Line 1
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek1)) 'Line 2
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek2)) 'Line 3
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek3)) 'Line 4
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek4)) 'Line 5
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek5)) 'Line 6 is revision
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek6)) 'Line 7 is automatic flag
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek7)) 'Line 8
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek8)) 'Line 9
        jobLines.Add(m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeek9)) 'Line 10
        strTerminator = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSeekTerminator)
        strSecondaryURL = m_config.DataJobsParameter(jobKEY, DataJobParams.djpSecondaryURL) 'Line 11
        strSeekLine = jobKEY
        listMessages.Clear()
        If strSourceURL.Trim > Constants.vbNullString AndAlso strStoreFile.Trim > Constants.vbNullString Then
            listMessages.Add("Diags: (" & Now.ToString & ") Getting the " & strSeekLine & " data file from the server.") 'Error handler
            Try
                bOK = m_support.DownloadDataFile(strSourceURL.Trim, strStoreFile.Trim)
                If bOK Then

                    If bIsGZ Then
                        'Check for temporary file
                        If File.Exists(strStoreFile) Then
                            listMessages.Add("Diags: (" & Now.ToString & ") Unzipping the " & strStoreFile.Trim & " data file.")
                            'Obtain an extraction file stream
                            Using inFile As Stream = New GZipInputStream(File.OpenRead(strStoreFile.Trim))
                                strGZTempFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & System.IO.Path.GetFileNameWithoutExtension(strStoreFile.Trim)
                                listMessages.Add("Diags: (" & Now.ToString & ") Temp file is " & strGZTempFile.Trim)

                                Using outFile As FileStream = File.Create(strGZTempFile)
                                    Dim GZBuffer(4095) As Byte
                                    StreamUtils.Copy(inFile, outFile, GZBuffer)
                                End Using
                            End Using
                            'Overlay the temp file onto the compressed file (saves the unique compressed filename)
                            strStoreFile = strImportPath & "\" & strImportFileName
                            ' This move passes no overwrite flag, so an existing file at the unzip
                            ' name makes MoveFile throw, and the Catch turns that into a warning
                            ' with DDJVars blanked.
                            My.Computer.FileSystem.MoveFile(strGZTempFile, strStoreFile)
                            ' Clearing strStoreFile here is what routes a failed decompression
                            ' into the error branch below.
                            If Not File.Exists(strStoreFile) Then
                                DDJVars.StoreFileName = ""
                                strStoreFile = ""
                                DDJVars.FileParseSuccess = False
                            End If
                        Else
                            DDJVars.StoreFileName = ""
                            strStoreFile = ""
                            DDJVars.FileParseSuccess = False
                        End If

                    End If 'It's a .gz file
                    ' A blank strStoreFile means the gzip step failed; the download itself
                    ' succeeded, so bOK stays True even though DDJVars is blanked.
                    If strStoreFile.Trim > "" Then
                        ' When another job is active, its StoreFileName is preserved and this file
                        ' goes into SecondStoreFileName.
                        If OtherActive Then
                            DDJVars.SecondStoreFileName = strStoreFile
                        Else
                            DDJVars.StoreFileName = strStoreFile
                        End If
                        If strSecondaryURL.Trim > "" Then
                            If jobKEY = "NEWZ" Then
                                'Special case for New Zealand
                                strSourceURL = strSecondaryURL
                                strStoreFile = strImportPath & "\" & NameFromPathAndFilename(strSecondaryURL, False)
                                bOK = m_support.DownloadDataFile(strSourceURL.Trim, strStoreFile.Trim)
                                If Not bOK Then
                                    DDJVars.StoreFileName = ""
                                    DDJVars.FileParseSuccess = False
                                    DDJVars.SecondStoreFileName = ""
                                    DDJVars.SecondaryURL = ""
                                Else
                                    DDJVars.SecondStoreFileName = strStoreFile
                                    DDJVars.SecondaryURL = ""
                                End If
                            Else
                                'List of areas URL sought
                                DDJVars.SecondaryURL = strSecondaryURL.Trim
                            End If
                        Else
                            DDJVars.SecondaryURL = ""
                        End If

                        ' Success follows the last download result, which for NEWZ is the second
                        ' file.
                        DDJVars.FileParseSuccess = bOK
                        For Each strSearch In jobLines
                            DDJVars.SeekString = strSearch
                        Next
                        DDJVars.TerminatorString = strTerminator
                        listMessages.Add("Diags: (" & Now.ToString & ") Store file is " & DDJVars.StoreFileName)
                    Else
                        ' Reached only after a failed decompression. The logged ErrorMessage is
                        ' whatever the interface held from earlier, because the download itself
                        ' succeeded.
                        DDJVars.StoreFileName = ""
                        DDJVars.FileParseSuccess = False
                        DDJVars.SecondStoreFileName = ""
                        DDJVars.SecondaryURL = ""
                        listMessages.Add("Diags: (" & Now.ToString & ") Error: " & m_support.ErrorMessage) 'Error handler
                        IncrementWarningCount()
                    End If
                Else
                    DDJVars.StoreFileName = ""
                    DDJVars.FileParseSuccess = False
                    DDJVars.SecondStoreFileName = ""
                    DDJVars.SecondaryURL = ""
                    listMessages.Add("Diags: (" & Now.ToString & ") Error: " & support.ErrorMessage) 'Error handler
                    IncrementWarningCount()
                End If

            Catch expct As Exception
                DDJVars.StoreFileName = ""
                DDJVars.FileParseSuccess = False
                DDJVars.SecondStoreFileName = ""
                DDJVars.SecondaryURL = ""
                listMessages.Add("Diags: (" & Now.ToString & ") Error: " & expct.Message) 'Error handler
                IncrementWarningCount()
            End Try
        End If 'OK we have strStoreFile

        Return bOK

    End Function

    'Function to return the qvsConfig object
    Friend Function qvsConfig() As QVSConfiguration.QVSConfig
        Return m_config
    End Function

    'Function to return the Common Downloading Interface
    Friend Function support() As CDISupportClass
        ' Returns the same object the download routines use, so its ErrorMessage reflects the
        ' latest download from any of them.
        Return m_support
    End Function

    'Function to return the list of download messages
    Friend Function downloadMessages() As List(Of String)
        ' The list is cleared at the start of each download routine, so it only holds messages
        ' from the most recent job.
        Return listMessages
    End Function

    'Function to return the Download variables
    Friend Function DLV() As DLVariables
        ' Returns the shared instance itself; values read from it are replaced by the next
        ' download call.
        Return DDJVars
    End Function


    '======================================================================
    'The following routines were commonly used
    '======================================================================
    Friend Function NameFromPathAndFilename(ByVal PathAndFileName As String, ByVal ExtractPath As Boolean) As String
        ' Splits on the last "\" when the input contains any backslash, otherwise on the last "/".
        ' With ExtractPath False, "a/b/c.txt" gives "c.txt"; with True it gives "a/b". Input
        ' without either separator is returned unchanged for both flags.
        Dim intSp As Integer = 0
        Dim strPathAndName As String = ""
        Dim strSeparator As String

        strSeparator = "\"
        If Not PathAndFileName.Contains(strSeparator) Then
            strSeparator = "/"
        End If
        ' InStrRev is 1-based: for "a/b/c.txt" it returns 4, so Substring(0, 3) is the path and
        ' Substring(4) is the name.
        intSp = InStrRev(PathAndFileName, strSeparator)
        If intSp > 0 Then
            If ExtractPath Then
                strPathAndName = PathAndFileName.Substring(0, intSp - 1)
            Else
                strPathAndName = PathAndFileName.Substring(intSp)
            End If
        Else
            strPathAndName = PathAndFileName
        End If
        Return strPathAndName

    End Function

    ''' <summary>
    ''' Works on the file-name part only, split at its last dot. For "dir\c.tar.gz", True gives "gz"
    ''' and False gives "c.tar". A name without a dot is returned whole for either flag.
    ''' </summary>
    Friend Function FileOrExtensionFromPath(ByVal PathAndFileName As String, ByVal ExtractExtension As Boolean) As String
        Dim strFileExt As String = ""
        Dim intExt As Integer = 0
        Dim strFileName As String = ""

        intExt = 0
        strFileName = NameFromPathAndFilename(PathAndFileName, False)
        intExt = InStrRev(strFileName, ".")
        If intExt > 0 Then
            If Not ExtractExtension Then
                strFileExt = strFileName.Substring(0, intExt - 1)
            Else
                strFileExt = strFileName.Substring(intExt)
            End If
        Else
            strFileExt = strFileName
        End If
        Return strFileExt

    End Function

    ''' <summary>
    ''' Turns a date string into an identifier from its OLE Automation date value, keeping eight
    ''' decimal places shifted into the integer part. An OA value of 1.5 gives Prefix &amp;
    ''' "150000000".
    ''' </summary>
    Friend Function ZuluDateToIdent(ByVal ZuluDate As String, ByVal Prefix As String) As String
        Dim dblIdent As Double = 0
        ' CDate parses with the current culture and throws on text it cannot read, so the input
        ' format must suit the machine's regional settings.
        dblIdent = CDate(ZuluDate).ToOADate
        ' Rounding through Decimal to eight places removes binary noise before the shift, so equal
        ' timestamps always give the same identifier text.
        Return (Prefix & CStr(CDbl(Math.Round(CDec(dblIdent), 8)) * 100000000.0))
    End Function

    ''' <summary>
    ''' Returns the later of the stored date for FirstEventID (looked up by job class and network)
    ''' and EventDate, or EventDate when nothing is stored. Requires OperationMode to have been set
    ''' so that the common routines exist.
    ''' </summary>
    Friend Function CheckDateOfFirstEvent(ByVal FirstEventID As String, ByVal NetworkSrc As String, ByVal EventDate As String) As String
        Dim strQuakeDate As String = ""

        strQuakeDate = classCommon.QuakeExistsDate(m_strJobClass, FirstEventID, NetworkSrc)
        If strQuakeDate.Trim = "" Then
            strQuakeDate = EventDate
        Else
            ' This is a plain string comparison, so it orders chronologically only when both dates
            ' use the same fixed-width, year-first layout.
            If strQuakeDate < EventDate Then
                strQuakeDate = EventDate
            End If
        End If
        Return strQuakeDate
    End Function

    'Writes a diagnostic message
    Friend Sub WriteDiagnostic(ByVal DiagMessage As String, ByVal Routine As String)
        ' Each line is stamped with the current time and tagged with the mode letter and the
        ' calling routine, e.g. "[time] msg (S:Routine)".
        Dim strModeLetter As String = ""
        Try
            ' "S" marks the service's mode (modeQVSServ) and "P" every other mode.
            If OperationMode = QVSOperationalMode.modeQVSServ Then
                strModeLetter = "S"
            Else
                strModeLetter = "P"
            End If

            ' Any failure while building or adding the line is ignored, so diagnostics can never
            ' interrupt the caller.
            m_listDiags.Add("[" & Now.ToString & "] " & DiagMessage & " (" & strModeLetter & ":" & Routine & ")")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes the log only when errors, warnings or diagnostic lines exist, overwriting
    ''' QVSOutput_&lt;job class&gt;.txt each run. In program mode with errors or warnings it returns
    ''' a warning text pointing to a file; otherwise it returns "".
    ''' </summary>
    Friend Function WriteDiagnosticsFile(ByVal ContinueFlag As Boolean, ByVal SuccessFlag As Boolean, ByVal listMatches As List(Of String)) As String
        Dim strErrline As String = ""
        Dim Fout As StreamWriter = Nothing
        Dim strRuleLine As String
        Dim oops As Exception
        Dim strWarning As String = ""
        Dim strDiagLine As String

        ' With no errors, no warnings and no diagnostic lines, no file is touched and "" is
        ' returned.
        If ReadErrorCount > 0 Or ReadWarningCount > 0 Or m_listDiags.Count > 0 Then
            Try
                ' The first choice is the Logs folder under the configured application data
                ' folder; the second argument False replaces any earlier log.
                Fout = New StreamWriter(qvsConfig.ApplicationDataFolder & "\Logs\QVSOutput_" & m_strJobClass & ".txt", False)
            Catch oops
                ' If the first location cannot be opened, the log falls back to a Logs folder
                ' under the all-users application data directory, which is created when missing. A
                ' failure here propagates to the caller.
                If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Logs") Then
                    My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Logs")
                End If

                Fout = New StreamWriter(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Logs\QVSOutput_" & m_strJobClass & ".txt", False)
            End Try

            strRuleLine = "====================================================================================="

            Try

            ' The Finally below closes the writer even if a write fails, so the log file handle is
            ' never left open.
            Fout.WriteLine(strRuleLine)
            Fout.WriteLine("Diagnostics and / or processing errors for run dated " & Now.ToString)
            Fout.WriteLine(strRuleLine)
            If ReadErrorCount > 0 Then
                Fout.WriteLine("NO RECORDS NOT PROCESSED DUE TO ERRORS. Count=" & ReadErrorCount.ToString)
            End If
            If ReadWarningCount > 0 Then
                Fout.WriteLine("SOME WARNINGS WERE ISSUED. Count=" & ReadWarningCount.ToString)
            End If
            If ReadErrorCount > 0 Or ReadWarningCount > 0 Then
                Fout.WriteLine(strRuleLine)
                Fout.WriteLine("RECORDS IN ERROR LIST")
                Fout.WriteLine(strRuleLine)
                ' The error lines come from the common routines, so this section requires
                ' OperationMode to have been set.
                For Each strErrline In cCommon.ErrorLines
                    Fout.WriteLine(strErrline)
                Next
                Fout.WriteLine(strRuleLine)
                Fout.WriteLine("POSSIBLE MATCHES")
                ' A Nothing listMatches marks an import-stage failure, and the file says so
                ' instead of listing matches.
                If Not listMatches Is Nothing Then
                    Fout.WriteLine(strRuleLine)
                    For Each strErrline In listMatches
                        Fout.WriteLine(strErrline)
                    Next
                Else
                    Fout.WriteLine("MATCHES not collated - Import failure not processing failure.")
                End If

                Fout.WriteLine(strRuleLine)
                If Not ContinueFlag Then
                    Fout.WriteLine("State of Continue: FALSE")
                Else
                    Fout.WriteLine("State of Continue: TRUE")
                End If
            Else
                Fout.WriteLine("No warnings were issued and no errors were detected.")
            End If
            If m_listDiags.Count > 0 Then
                Fout.WriteLine(strRuleLine)
                Fout.WriteLine("DIAGNOSTICS LINES")
                For Each strDiagLine In m_listDiags
                    Fout.WriteLine(strDiagLine)
                Next
                Fout.WriteLine(strRuleLine)
            End If
            If Not SuccessFlag Then
                Fout.WriteLine("State of success flag: FALSE")
            Else
                Fout.WriteLine("State of success flag: TRUE")
            End If
            Fout.WriteLine("++ End of Run ++")
            Finally
                Fout.Close()
            End Try
            ' A warning text is returned only in program mode (modeQVSProg) when errors or warnings were
            ' counted. In every other case the result is "".
            If OperationMode = QVSOperationalMode.modeQVSProg Then
                If ReadErrorCount > 0 Or ReadWarningCount > 0 Then
                    strWarning = "Warning: Errors/Warnings were encountered. See details in file: " & My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\QVSOutput_" & m_strJobClass & ".txt"
                End If
            End If
        End If
        Return strWarning
    End Function

    ''' <summary>
    ''' Holds the result of one download: up to two local file paths, a secondary URL, ten seek
    ''' strings, a terminator and a success flag. Its ClearVars also resets the enclosing module's
    ''' warning counter.
    ''' </summary>
    Friend Class DLVariables
        Private m_strStoreFileName As String = ""   'File name to work
        Private m_strSecondStoreFileName As String = "" 'Extra file name to work
        Private m_strSecondaryURL As String = ""    'Extra URL of importance
        Private m_strTerminator As String = ""      'Terminating string
        ''' <summary>
        ''' Ten slots, indices 0 to 9, filled round-robin by the SeekString setter.
        ''' </summary>
        Private m_strSeek(NUM_STNS - 1) As String   'List of strings to search for
        Private m_intSeekCounter As Integer = 0     'Store current search string number
        Private m_bFileParsedOK As Boolean = False  'True if parse was OK, else false

        Friend Property FileParseSuccess() As Boolean
            Get
                Return m_bFileParsedOK
            End Get
            Set(ByVal value As Boolean)
                m_bFileParsedOK = value
            End Set
        End Property

        Friend Property StoreFileName() As String
            Get
                Return m_strStoreFileName
            End Get
            Set(ByVal value As String)
                m_strStoreFileName = value
            End Set
        End Property

        Friend Property SecondStoreFileName() As String
            Get
                Return m_strSecondStoreFileName
            End Get
            Set(ByVal value As String)
                m_strSecondStoreFileName = value
            End Set
        End Property

        Friend Property SecondaryURL() As String
            Get
                Return m_strSecondaryURL
            End Get
            Set(ByVal value As String)
                m_strSecondaryURL = value
            End Set
        End Property

        'Write-only property for seek string. Up to 10 search strings are allowed.
        Friend WriteOnly Property SeekString() As String

            Set(ByVal value As String)
                ' Each assignment fills the next slot, and after the tenth write the counter wraps
                ' back to slot 0, so an eleventh value would overwrite the first.
                m_strSeek(m_intSeekCounter) = value
                m_intSeekCounter += 1
                If m_intSeekCounter > 9 Then
                    m_intSeekCounter = 0
                End If
            End Set
        End Property

        Friend Property TerminatorString() As String
            Get
                Return m_strTerminator
            End Get
            Set(ByVal value As String)
                m_strTerminator = value
            End Set
        End Property

        'Function to return the seekstring from the seekstring list
        Friend Function GetSeekString(ByVal IndexNumber As Integer) As String
            ' Valid indices are 0 to 9; any other value throws IndexOutOfRangeException. Slots not
            ' written since ClearVars return "".
            Return m_strSeek(IndexNumber)
        End Function

        'Sub to clear all variables in the object
        Friend Sub ClearVars()
            ' Because every download routine calls ClearVars first, each download starts with a
            ' warning count of zero. The error counter is left unchanged.
            MDIGeneral.m_intOpWarningCount = 0 'zero the warning counter
            m_strStoreFileName = "" 'Empty the name
            m_strSecondStoreFileName = ""
            m_strSeek(0) = ""
            m_strSeek(1) = ""
            m_strSeek(2) = ""
            m_strSeek(3) = ""
            m_strSeek(4) = ""
            m_strSeek(5) = ""
            m_strSeek(6) = ""
            m_strSeek(7) = ""
            m_strSeek(8) = ""
            m_strSeek(9) = ""
            m_intSeekCounter = 0
            m_bFileParsedOK = False 'File parsing failure is the first assumption
            m_strTerminator = "" 'Terminator for parsing
        End Sub

    End Class

End Module
