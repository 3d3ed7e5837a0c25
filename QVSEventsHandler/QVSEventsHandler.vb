Imports System.IO
Imports System.Text

''' <summary>
''' Appends lines to one file per program class per day in the shared Logs folder, and counts errors
''' and warnings for this instance.
''' </summary>
Public Class QVSEventsHandler

    ''' <summary>
    ''' Field initialisers run before New, so the company and application folders exist before the
    ''' Logs path is built from them.
    ''' </summary>
    Private classCAPF As CommonApplicationData = New CommonApplicationData()

    Private wlog As StreamWriter = Nothing

    ''' <summary>
    ''' Total number of errors for the current Session
    ''' </summary>
    Private m_intSessionErrorsCount As Integer
    ''' <summary>
    ''' Total number of warnings for the current session
    ''' </summary>
    Private m_intSessionWarningsCount As Integer
    ''' <summary>
    ''' Total number of Operational Errors for the current execution
    ''' </summary>
    ''' <remarks>This is used to check if any entity in the eventlog were corrected due to data errors. Represents the total number of errors reported upstream.</remarks>
    Private m_intOperationErrorsCount As Integer
    ''' <summary>
    ''' Name of the Log Folder
    ''' </summary>
    Private m_strLogFolder As String = ""

    ''' <summary>
    ''' Holds only the file name. It stays empty until the first entry, so until then
    ''' LogFileLocation returns the folder followed by a backslash.
    ''' </summary>
    Private m_strLogFile As String = ""
    Private m_bLogFolderCreateFailed As Boolean = False
    ''' <summary>
    ''' The first entry after InitialiseEventLog writes a separator line. This marks the start of a
    ''' run in a file that earlier runs on the same day may already hold.
    ''' </summary>
    Private m_bFirstWrite As Boolean = True
    Private m_strProgramClass As String = ""

    Public ReadOnly Property LogFileLocation() As String
        Get
            Return m_strLogFolder & "\" & m_strLogFile
        End Get
    End Property

    ''' <summary>
    ''' Set the Program Class 
    ''' </summary>
    ''' <param name="ProgramClass">ProgramClass is defined from the main calling program and should be specific to the program creating the logfiles. Be sure that this program class is not used anywhere else</param>
    Public Sub InitialiseEventLog(ProgramClass As String)
        ' Counters are not reset here. Until this is called the class is empty, so files are named
        ' "_yyyyMMdd.log".
        m_strProgramClass = ProgramClass
        m_bFirstWrite = True
    End Sub
    
    'Private logfile settings
    Private Sub CheckLogName()

        Dim intCount As Integer = 0
        Dim colSearch As New List(Of String)

        Dim strDate As String = ""
        Dim strFilter(0) As String

        If m_bLogFolderCreateFailed = False Then
            m_strLogFile = ""
            Dim dtToday As Date = Today
            'Build Date Format
            strDate = dtToday.ToString("yyyyMMdd")

            'Check if a log file with the same date already exists
            'Yes then we are using this date
            'No  then we will start a new file when the file name is specified
            strFilter(0) = m_strProgramClass & "_*.log"
            ' The wildcard also matches other classes that extend this one after an underscore:
            ' "App_*.log" matches "App_Tool_yyyyMMdd.log". Only names with exactly eight digits
            ' after the underscore are kept.
            For Each strFile As String In My.Computer.FileSystem.GetFiles(
                                                 m_strLogFolder,
                                                 Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly,
                                                 strFilter)
                Dim strName As String = NameFromPathAndFilename(strFile, False)
                If strName.Length = m_strProgramClass.Length + 13 AndAlso
                   strName.Substring(m_strProgramClass.Length + 1, 8) Like "########" Then
                    colSearch.Add(strFile)
                End If
            Next
            ' Oldest first, as NTFS lists them: the names differ only in their date.
            colSearch.Sort()

            'Check how many log files are in the folder Max is 7 for us
            intCount = 0
            For Each strFullFileName As String In colSearch

                ' The date enclosed by an underscore and a dot identifies today's file.
                If strFullFileName.Contains("_" & strDate & ".") Then
                    m_strLogFile = strFullFileName
                    Exit For
                End If
                intCount = intCount + 1
            Next strFullFileName

            If m_strLogFile = "" Then 'New file name
                m_strLogFile = m_strProgramClass & "_" & strDate & ".log"
            Else
                ' GetFiles returns full paths. Only the name is kept because the writer and
                ' LogFileLocation prepend the folder.
                strDate = m_strLogFile
                m_strLogFile = NameFromPathAndFilename(strDate, False)
            End If

            'Now delete the old files if there are more than 7
            If colSearch.Count > 7 Then
                Try
                    Do
                        My.Computer.FileSystem.DeleteFile(colSearch(0))
                        colSearch.RemoveAt(0)
                    Loop Until colSearch.Count <= 7
                Catch ex As Exception
                    'Ignore problems deleting the old files
                End Try
            End If
        End If

    End Sub

    Public ReadOnly Property OperationErrorsCount As Integer
        Get
            Return m_intOperationErrorsCount
        End Get
    End Property
    Public Sub ResetOperationsCount()
        m_intOperationErrorsCount = 0
    End Sub

    ''' <summary>
    ''' Total number of errors for the current session
    ''' </summary>
    ''' <remarks>Calculated from all errors detected in the present execution. This does not include the errors detected in previous runs)</remarks>
    Public ReadOnly Property SessionErrorsCount As Integer
        Get
            Return m_intSessionErrorsCount
        End Get
    End Property

    ''' <summary>
    ''' Total number of warnings for the current session
    ''' </summary>
    ''' <remarks>Calculated from all warnings detected in the present execution. This does not include the warnings detected in previous runs)</remarks>
    Public ReadOnly Property SessionWarningsCount As Integer
        Get
            Return m_intSessionWarningsCount
        End Get
    End Property

    Public Sub WriteLogEntry(ErrorMessage As String)
        ' The shorter overloads default to Unknown, event ID 0 and an empty routine name.
        WLE(ErrorMessage, QVSLogEntryType.qetUnknown, 0, "")
    End Sub
    Public Sub WriteLogEntry(ErrorMessage As String, MsgType As QVSLogEntryType)
        WLE(ErrorMessage, MsgType, 0, "")
    End Sub
    Public Sub WriteLogEntry(ErrorMessage As String, MsgType As QVSLogEntryType, EventID As Integer)
        WLE(ErrorMessage, MsgType, EventID, "")
    End Sub
    Public Sub WriteLogEntry(ErrorMessage As String, MsgType As QVSLogEntryType, EventID As Integer, RoutineName As String)
        WLE(ErrorMessage, MsgType, EventID, RoutineName)
    End Sub

    ''' <summary>
    ''' Every failure is caught here, so the caller never sees an exception and that entry is simply
    ''' not written.
    ''' </summary>
    Private Sub WLE(ErrorMsg As String, ErrMsgType As QVSLogEntryType, ErrEventID As Integer, ErrRoutineName As String)

        Dim logsb As System.Text.StringBuilder
        Dim strWriteEntryType As String = ""
        Dim strError As String = ""

        logsb = New System.Text.StringBuilder(ErrorMsg)

        Try
            If m_bLogFolderCreateFailed = False Then

                'Check the file to write to
                CheckLogName()

                'Check the event Type and update counters
                Select Case ErrMsgType
                    ' Only operational errors raise the error counts. Database and general errors
                    ' are written but not counted.
                    Case QVSLogEntryType.qetOperationalError
                        m_intSessionErrorsCount = m_intSessionErrorsCount + 1
                        m_intOperationErrorsCount = m_intOperationErrorsCount + 1
                        strWriteEntryType = "OpError"
                    Case QVSLogEntryType.qetDatabaseError
                        strWriteEntryType = "DbError"
                    Case QVSLogEntryType.qetGeneralError
                        strWriteEntryType = "GenError"
                    Case QVSLogEntryType.qetWarning
                        m_intSessionWarningsCount = m_intSessionWarningsCount + 1
                        strWriteEntryType = "Warning"
                    Case QVSLogEntryType.qetInformation
                        strWriteEntryType = "Information"
                    Case QVSLogEntryType.qetSuccessAudit
                        strWriteEntryType = "Success"
                    Case QVSLogEntryType.qetFailureAudit
                        strWriteEntryType = "Failure"
                    Case QVSLogEntryType.qetMessageOnly
                        strWriteEntryType = ""
                    Case QVSLogEntryType.qetUnknown
                        strWriteEntryType = "Unknown"
                End Select

                'The sb text is cleaned of problem chars
                logsb.Replace(",", "")
                logsb.Replace("'", Chr(146)) 'Replace Apostrophe
                logsb.Replace(Chr(34), Chr(146)) 'Replace double qoutes

                ''Log entry to file (".log" file)
                wlog = New StreamWriter(m_strLogFolder & "\" & m_strLogFile, True)

                ' The file is opened in append mode, so this separator and each entry extend what
                ' earlier runs that day wrote.
                If m_bFirstWrite = True Then
                    wlog.WriteLine("-----------------------------------------------------------------------------")
                    m_bFirstWrite = False
                End If


                ' Message-only entries have an empty type. They are written as the bare message,
                ' with no timestamp or other fields.
                If strWriteEntryType.Trim > "" Then
                    ' The timestamp uses the current culture's date and time format.
                    wlog.WriteLine(Now.ToString() & "," &
                           strWriteEntryType & "," &
                           ErrEventID.ToString() & "," &
                           ErrRoutineName & "," &
                           logsb.ToString())
                Else
                    ' Write only message 
                    wlog.WriteLine(logsb.ToString())
                End If
                ' The file is closed after every line, so each entry reaches the disk before the
                ' next one is logged.
                wlog.Close()

            End If

        Catch ex As Exception
            strError = ex.Message()
            If wlog IsNot Nothing Then
                Try
                    wlog.Close()
                Catch
                End Try
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text after the last path separator, or before it when ExtractPath is True.
    ''' "C:\Logs\A_x.log" gives "A_x.log" or "C:\Logs" on Windows. Text with no separator is returned
    ''' unchanged.
    ''' </summary>
    Private Function NameFromPathAndFilename(PathAndFileName As String, ExtractPath As Boolean) As String
        'Note: if ExtractPath is true return only path; 
        '      Is ExtractPath is False return Filename

        Dim intStringPosition As Integer = 0
        Dim strNewName As String = ""

        intStringPosition = InStrRev(PathAndFileName, IO.Path.DirectorySeparatorChar)
        If intStringPosition > 0 Then
            If ExtractPath Then
                strNewName = PathAndFileName.Substring(0, intStringPosition - 1)
            Else
                strNewName = PathAndFileName.Substring(intStringPosition)
            End If
        Else
            strNewName = PathAndFileName
        End If
        Return strNewName

    End Function

    Public Sub New()
        m_strLogFolder = classCAPF.ApplicationFolderPath & "\Logs"
        Try
            If Not My.Computer.FileSystem.DirectoryExists(m_strLogFolder) Then
                My.Computer.FileSystem.CreateDirectory(m_strLogFolder)
            End If
        Catch ex As Exception
            ' From here on every entry is skipped for the lifetime of this instance.
            m_bLogFolderCreateFailed = True
        End Try

    End Sub


End Class
