' Shared state and helpers for a server process that reads event feeds from two providers, EMSC
' and USGS. One instance each of the common routines, configuration, event engine and mapping
' classes is shared through accessor functions. Provider timestamps are normalised into short
' display dates and event folder names. Feed and web-base URLs are read from configuration on
' first use, fall back to built-in defaults, and are cached until a flag setter clears them. Files
' are downloaded through URLDownloadToFile after the cached copy is evicted, and logging goes
' through an event log handler whose failures are ignored.
Imports QVSCR
Imports QVSEventsHandler
Imports QVSConfiguration
Imports QVSMapping
Imports System.IO
Imports QVSConfiguration.EnumSets
Imports System.Runtime.InteropServices

Module QVSIGeneralModule

    ''' <summary>
    ''' Created once when the module is first used; callers reach these through cCommon, Config, qee
    ''' and Mapping, so every caller shares the same instances.
    ''' </summary>
    Dim classCommon As New CommonRoutines(QVSOperationalMode.modeQVSProg)       'Classes used by this module
    Dim classEventLog As New QVSEventsHandler.QVSEventsHandler
    Dim m_qee As New EventEngine
    Dim cMap As New MapRoutines
    Dim classConfig As New QVSConfiguration.QVSConfig

    ''' <summary>
    ''' While this is True, USGSEventsFileURL resolves the one-day feed; once it is set False
    ''' through InitialUSGSFile, the one-hour feed is resolved instead.
    ''' </summary>
    Dim m_bInitialUSGSFile As Boolean = True
    Dim m_bInitialEMSCFile As Boolean = True
    Dim m_strEMSCDateTime As String = ""
    Dim m_strEMSCEventWebBase As String = ""
    Dim m_strEMSCFormattedDate As String = ""
    Dim m_strUSGSDateTime As String = ""
    Dim m_strUSGSFormattedDate As String = ""
    Dim m_strEMSCEventsURL As String = ""
    Dim m_strUSGSEventsFile As String = ""
    Dim m_strUSGSEventWebBase As String = ""
    ''' <summary>
    ''' Nothing in the module assigns this after start-up, so the diagnostic entries in
    ''' DownloadDataFile are always written.
    ''' </summary>
    Dim m_bVerbose As Boolean = True
    ''' <summary>
    ''' Nothing in the module assigns this after start-up, so USGSOpMode and EMSCOpMode always fall
    ''' through to their configuration flags.
    ''' </summary>
    Dim m_bOpModeCombined As Boolean = False
    Dim m_strEventFolder As String = ""

    Friend Function cCommon() As CommonRoutines
        Return classCommon
    End Function

    Friend Function Config() As QVSConfiguration.QVSConfig
        Return classConfig
    End Function

    Friend Function qee() As EventEngine
        Return m_qee
    End Function

    Friend Function Mapping() As MapRoutines
        Return cMap
    End Function

    Friend ReadOnly Property EMSCFormattedDate() As String
        Get
            Return m_strEMSCFormattedDate
        End Get
    End Property

    Friend ReadOnly Property USGSFormattedDate() As String
        Get
            Return m_strUSGSFormattedDate
        End Get
    End Property

    ''' <summary>
    ''' Expects a timestamp laid out as yyyy-MM-ddTHH:mm:ss with optional fraction. A 23-character
    ''' value gets "Z" appended, a shorter one is right-padded with zeros to 23 characters and then
    ''' gets "Z", and a longer one is kept as is. For example, "2014-03-05T12:34:56" is stored as
    ''' "2014-03-05T12:34:560000Z". Provider matching ignores case, and an unknown provider changes
    ''' nothing.
    ''' </summary>
    Friend Sub EvaluateDateTime(ByVal value As String, ByVal Provider As String)
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Set the starting datetime string based on       '
        ' source and standardize it                       '
        '''''''''''''''''''''''''''''''''''''''''''''''''''

        Select Case Provider.ToUpper
            Case "EMSC"
                If value.Length = 23 Then
                    m_strEMSCDateTime = value & "Z"
                ElseIf value.Length < 23 Then
                    m_strEMSCDateTime = value.PadRight(23, "0"c) & "Z"
                Else
                    m_strEMSCDateTime = value
                End If
                ' Only the first 19 characters are parsed, so the padding never affects the date.
                ' Val yields 0 for a blank or non-numeric field, and a month or day of 0 makes the
                ' DateTime constructor throw.
                Dim dtDateTime As New DateTime(CInt(Val(m_strEMSCDateTime.Substring(0, 4))), _
                                         CInt(Val(m_strEMSCDateTime.Substring(5, 2))), _
                                         CInt(Val(m_strEMSCDateTime.Substring(8, 2))), _
                                         CInt(Val(m_strEMSCDateTime.Substring(11, 2))), _
                                         CInt(Val(m_strEMSCDateTime.Substring(14, 2))), _
                                         CInt(Val(m_strEMSCDateTime.Substring(17, 2))), _
                                         DateTimeKind.Utc)
                ' "dd-MMM-yy" uses the current culture's month abbreviation; the example above
                ' gives "05-Mar-14" under English culture.
                m_strEMSCFormattedDate = dtDateTime.ToString("dd-MMM-yy")
            Case "USGS"
                If value.Length = 23 Then
                    m_strUSGSDateTime = value & "Z"
                ElseIf value.Length < 23 Then
                    m_strUSGSDateTime = value.PadRight(23, "0"c) & "Z"
                Else
                    m_strUSGSDateTime = value
                End If
                Dim dtDateTime As New DateTime(CInt(Val(m_strUSGSDateTime.Substring(0, 4))), _
                                         CInt(Val(m_strUSGSDateTime.Substring(5, 2))), _
                                         CInt(Val(m_strUSGSDateTime.Substring(8, 2))), _
                                         CInt(Val(m_strUSGSDateTime.Substring(11, 2))), _
                                         CInt(Val(m_strUSGSDateTime.Substring(14, 2))), _
                                         CInt(Val(m_strUSGSDateTime.Substring(17, 2))), _
                                         DateTimeKind.Utc)
                m_strUSGSFormattedDate = dtDateTime.ToString("dd-MMM-yy")
        End Select

    End Sub

    ''' <summary>
    ''' Read from configuration the first time it is needed, with a built-in default. A blank or
    ''' whitespace-only value, including one assigned through the setter, causes a fresh read on the
    ''' next get.
    ''' </summary>
    Friend Property EMSCEventWebBase() As String
        Get
            If m_strEMSCEventWebBase.Trim = "" Then
                m_strEMSCEventWebBase = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.baseEMSC, "http://www.emsc-csem.org/Earthquake/earthquake.php?id=")
            End If
            Return m_strEMSCEventWebBase
        End Get
        Set(value As String)
            m_strEMSCEventWebBase = value
        End Set
    End Property

    Friend Property USGSEventWebBase() As String
        Get
            If m_strUSGSEventWebBase.Trim = "" Then
                m_strUSGSEventWebBase = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.baseUSGS, "http://earthquake.usgs.gov/earthquakes/eventpage/")
            End If
            Return m_strUSGSEventWebBase
        End Get
        Set(value As String)
            m_strUSGSEventWebBase = value
        End Set
    End Property

    ''' <summary>
    ''' Picks the day feed while InitialUSGSFile is True and the hour feed otherwise. The base URL
    ''' of the matching data job (US1DM4 or US1HM4) is preferred when that job is listed and its URL
    ''' is non-empty; otherwise the built-in URL is used. The result is cached until InitialUSGSFile
    ''' or this setter changes it, although the jobs list is still fetched on every get.
    ''' </summary>
    Friend Property USGSEventsFileURL() As String
        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Determine which base feed to use (1 hour/1 day) '
        '''''''''''''''''''''''''''''''''''''''''''''''''''

        Get
            Dim dlURL1Day As String = "http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_day.geojson"
            Dim dlURL1Hour As String = "http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_hour.geojson"
            Dim cdiJobsList As New List(Of String)
            cdiJobsList = Config.GetDataBlogJobsList
            If m_strUSGSEventsFile.Trim = "" Then
                If Not m_bInitialUSGSFile Then
                    If cdiJobsList.Contains("US1HM4") Then
                        m_strUSGSEventsFile = Config.DataJobsParameter("US1HM4", EnumSets.DataJobParams.djpBaseURL)
                        If m_strUSGSEventsFile = "" Then m_strUSGSEventsFile = dlURL1Hour
                    Else
                        m_strUSGSEventsFile = dlURL1Hour
                    End If
                Else
                    If cdiJobsList.Contains("US1DM4") Then
                        m_strUSGSEventsFile = Config.DataJobsParameter("US1DM4", EnumSets.DataJobParams.djpBaseURL)
                        If m_strUSGSEventsFile = "" Then m_strUSGSEventsFile = dlURL1Day
                    Else
                        m_strUSGSEventsFile = dlURL1Day
                    End If
                End If
            End If
            Return m_strUSGSEventsFile
        End Get
        Set(value As String)
            m_strUSGSEventsFile = value
        End Set
    End Property

    Friend Property InitialEMSCFile() As Boolean
        Get
            Return m_bInitialEMSCFile
        End Get
        Set(value As Boolean)
            ' Assigning the flag also clears the stored EMSC events URL, even when the value is
            ' unchanged.
            m_bInitialEMSCFile = value
            m_strEMSCEventsURL = ""
        End Set
    End Property

    Friend Property InitialUSGSFile() As Boolean
        Get
            Return m_bInitialUSGSFile
        End Get
        Set(value As Boolean)
            ' Clearing the cached feed URL makes the next USGSEventsFileURL get resolve again.
            ' Setting this False after the first download therefore switches later downloads to
            ' the one-hour feed.
            m_bInitialUSGSFile = value
            m_strUSGSEventsFile = ""
        End Set
    End Property

    Friend ReadOnly Property CombinedMode() As Boolean
        Get
            Return m_bOpModeCombined
        End Get
    End Property

    ''' <summary>
    ''' Combined mode forces True; otherwise the configured flag decides, defaulting to False when
    ''' it is not set.
    ''' </summary>
    Friend ReadOnly Property USGSOpMode() As Boolean
        '''''''''''''''''''''''''''''''''''''''''''
        ' Verify if we are running in USGS mode '
        '''''''''''''''''''''''''''''''''''''''''''

        Get
            Dim bUseUSGSEvents As Boolean = False
            If m_bOpModeCombined Then
                bUseUSGSEvents = True
            Else
                bUseUSGSEvents = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.blogUSGSOpMode, False)
            End If
            Return bUseUSGSEvents
        End Get
    End Property

    Friend ReadOnly Property EMSCOpMode() As Boolean
        '''''''''''''''''''''''''''''''''''''''''''
        ' Verify if we are running in EMSC mode '
        '''''''''''''''''''''''''''''''''''''''''''

        Get
            Dim bUseEMSCEvents As Boolean = False
            If m_bOpModeCombined Then
                bUseEMSCEvents = True
            Else
                bUseEMSCEvents = Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.blogEMSCOpMode, False)
            End If
            Return bUseEMSCEvents
        End Get
    End Property

    Friend ReadOnly Property VerboseListing() As Boolean
        Get
            Return m_bVerbose
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when URLDownloadToFile reports 0 (success); any non-zero code or any
    ''' exception gives False. The function name doubles as the result variable and is read back in
    ''' the log line below.
    ''' </summary>
    Friend Function DownloadDataFile(ByVal WebName As String, ByVal fileName As String) As Boolean
        Dim sReturnString As String = ""
        Dim ret As Integer
        DownloadDataFile = True

        Try
            ' Get a file handle to output file if it exists
            If My.Computer.FileSystem.FileExists(fileName) Then
                ' The old file is removed first, so a failed download cannot leave a stale copy
                ' that looks like fresh data.
                If m_bVerbose Then WriteLogEntry("Download file exists - deleting", QVSLogEntryType.qetInformation, 7001)
                My.Computer.FileSystem.DeleteFile(fileName)
            End If
            ' Removing the URL's cache entry makes the download fetch the current feed rather than
            ' a cached copy.
            DeleteUrlCacheEntry(WebName)
            ret = URLDownloadToFile(IntPtr.Zero, WebName, fileName, 0, IntPtr.Zero)
            If m_bVerbose Then WriteLogEntry("File download return code: " & ret.ToString, QVSLogEntryType.qetInformation, 7002)
            If ret <> 0 Then
                DownloadDataFile = False
            End If
            If m_bVerbose Then WriteLogEntry("Return value = " & DownloadDataFile.ToString, QVSLogEntryType.qetInformation, 7003)
        Catch ex As Exception
            DownloadDataFile = False
        End Try

    End Function

    ''' <summary>
    ''' Uses the same 19-character layout as EvaluateDateTime and builds "E" plus the two-digit
    ''' year, the three-digit day of year, the hour and the minute. For example,
    ''' "2014-03-05T12:34:56" gives day 64 and "E140641234". Events in the same minute get the same
    ''' name.
    ''' </summary>
    Friend Function GetEventFolderName(ByVal DateTimeString As String) As String
        Dim dtDateTime As New DateTime(CInt(Val(DateTimeString.Substring(0, 4))), _
                                         CInt(Val(DateTimeString.Substring(5, 2))), _
                                         CInt(Val(DateTimeString.Substring(8, 2))), _
                                         CInt(Val(DateTimeString.Substring(11, 2))), _
                                         CInt(Val(DateTimeString.Substring(14, 2))), _
                                         CInt(Val(DateTimeString.Substring(17, 2))), _
                                         DateTimeKind.Utc)
        ' Hour and minute are copied straight from the input text rather than from the parsed
        ' DateTime.
        Return "E" & dtDateTime.ToString("yy") & Format(dtDateTime.DayOfYear, "000") & DateTimeString.Substring(11, 2) & DateTimeString.Substring(14, 2)
    End Function

    ''' <summary>
    ''' Any failure inside the event log handler is swallowed, so logging can never interrupt the
    ''' caller.
    ''' </summary>
    Friend Sub WriteLogEntry(ByVal ErrorMessage As String, ByVal MsgType As QVSLogEntryType, ByVal EventID As Integer)
        Try
            classEventLog.WriteLogEntry(ErrorMessage, MsgType, EventID)
        Catch

        End Try
    End Sub

    Friend Sub InitialiseLog()
        ' Registers the event log under a fixed source name used by later WriteLogEntry calls.
        classEventLog.InitialiseEventLog("QVSInformationServer")      ' Initiailise Eventlog (if exists)
    End Sub

    ''' <summary>
    ''' Builds a diagnostic text: the exception type, its HRESULT as eight hex digits, the message
    ''' and the stack trace, followed by one Line/Filename entry for each frame that carries source
    ''' line information.
    ''' </summary>
    Friend Function GetExceptionInfo(ByVal ex As Exception) As String
        Dim hr As Integer = Runtime.InteropServices.Marshal.GetHRForException(ex)
        Dim sRet As String = ex.GetType().ToString() & _
            "(0x" & hr.ToString("X8") & "): " & _
            ex.Message & Environment.NewLine & _
            ex.StackTrace & Environment.NewLine

        ' Try to get line number
        Dim st As New StackTrace(ex, True)
        Dim sf As StackFrame

        For Each sf In st.GetFrames()

            If (sf.GetFileLineNumber() > 0) Then

                sRet += "Line:" & _
                    sf.GetFileLineNumber() & _
                    " Filename: " & Path.GetFileName(sf.GetFileName()) _
                    & Environment.NewLine

            End If

        Next

        GetExceptionInfo = sRet
    End Function
End Module
