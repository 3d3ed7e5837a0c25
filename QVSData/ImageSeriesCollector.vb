Option Explicit On
Option Strict On
Imports System.IO
Imports System.Text
''' <summary>
''' Downloads one dated file per day from StartDate to EndDate inclusive, building source and target
''' names from brace masks. Only CollectMode 0 downloads anything. Modes 1 and 2 return True having
''' fetched nothing. Results are reported through MessageUpdate.
''' </summary>
Public Class ImageSeriesCollector
    ''' <summary>
    ''' Handlers run synchronously inside the download loop, so a slow handler delays the next day's
    ''' download.
    ''' </summary>
    Event MessageUpdate(MessageText As String)
    Private m_bEndSet As Boolean = False
    Private m_bGotTime As Boolean = False
    Private m_bStartSet As Boolean = False
    Private m_btargetFileContainsFolder As Boolean = False
    Private m_bYMDSourceFolder As Boolean = False
    ''' <summary>
    ''' The flags m_bStartSet and m_bEndSet, not this value, decide whether a date was given.
    ''' </summary>
    Private m_dteEndDate As Date = CDate("1/1/1901")
    Private m_dteStartDate As Date = CDate("1/1/1901")
    Private m_intCollected As Integer = 0
    Private m_intCollectionMode As Integer = 0
    Private m_intFailed As Integer = 0
    Private m_listFailures As New List(Of String)
    Private m_strDatedFileCollectionMask As String = ""
    Private m_strDatedFileTargetMask As String = ""
    Private m_strFailReason As String = ""
    Private m_strTargetFolder As String = ""
    Private m_strYMDFolderMask As String = ""

    Public Property TargetFileIncludesFolder As Boolean
        Get
            Return m_btargetFileContainsFolder
        End Get
        Set(value As Boolean)
            m_btargetFileContainsFolder = value
        End Set
    End Property

    Public Property YMDSourceFolders As Boolean
        Get
            Return m_bYMDSourceFolder
        End Get
        Set(value As Boolean)
            m_bYMDSourceFolder = value
        End Set
    End Property

    Public Property YMDMask As String
        Get
            Return m_strYMDFolderMask
        End Get
        Set(value As String)
            m_strYMDFolderMask = value
        End Set
    End Property

    Public Property DatedFileCollectionMask As String
        Get
            Return m_strDatedFileCollectionMask
        End Get
        Set(value As String)
            m_strDatedFileCollectionMask = value
        End Set
    End Property

    Public Property DatedFileTargetMask As String
        Get
            Return m_strDatedFileTargetMask
        End Get
        Set(value As String)
            m_strDatedFileTargetMask = value
        End Set
    End Property

    Public Property EndDate As Date
        Get
            Return m_dteEndDate
        End Get
        Set(value As Date)
            ' IsDate on a Date value is always true, so any assignment marks the end date as set.
            If IsDate(value) Then
                m_dteEndDate = value
                m_bEndSet = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' 0- Dated Files. 1- Layman's Solar Flux files. 2- Jhelioviewer. Default to zero.
    ''' </summary>
    Public Property CollectMode As Integer
        Get
            Return m_intCollectionMode
        End Get
        Set(value As Integer)
            ' Out-of-range modes fall back to 0 rather than raising.
            If value < 0 Or value > 2 Then
                value = 0
            End If
            m_intCollectionMode = value
        End Set
    End Property

    Public Property StartDate As Date
        Get
            Return m_dteStartDate
        End Get
        Set(value As Date)
            If IsDate(value) Then
                m_dteStartDate = value
                m_bStartSet = True
            End If
        End Set
    End Property

    Public Property TargetFolder As String
        Get
            Return m_strTargetFolder
        End Get
        Set(value As String)
            m_strTargetFolder = value
        End Set
    End Property

    Public ReadOnly Property FailureReason As String
        Get
            Return m_strFailReason
        End Get
    End Property

    Public ReadOnly Property FailedCount As Integer
        Get
            Return m_intFailed
        End Get
    End Property

    Public ReadOnly Property CollectedCount As Integer
        Get
            Return m_intCollected
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list. PerformCollection resets the two counts but does not clear this list,
    ''' so entries build up across runs.
    ''' </summary>
    Public ReadOnly Property FailedImages As List(Of String)
        Get
            Return m_listFailures
        End Get
    End Property

    Public Function Begin() As Boolean
        Return PerformCollection()
    End Function

    ''' <summary>
    ''' Dates go through the properties so the set flags are raised. The masks are written directly.
    ''' </summary>
    Public Function Begin(RunStartDate As Date, RunEndDate As Date, FileCollectionMask As String, FileTargetMask As String) As Boolean
        Me.StartDate = RunStartDate
        Me.EndDate = RunEndDate
        m_strDatedFileCollectionMask = FileCollectionMask
        m_strDatedFileTargetMask = FileTargetMask
        Return PerformCollection()
    End Function

    ''' <summary>
    ''' Returns False with FailureReason set when validation fails or any exception occurs. An
    ''' exception ends the whole run, but files already fetched stay on disk and in CollectedCount.
    ''' </summary>
    Private Function PerformCollection() As Boolean
        'we have two modes. Folder or file.
        Dim strFilePieces As String()
        Dim strSubPieces As String()
        Dim strTargetPieces As String()
        Dim strTargetSubPieces As String()
        Dim strYMDFolderPieces As String()
        Dim strTargetYMDFolderPieces As String()
        Dim bHasYMD As Boolean = False
        Dim bOK As Boolean = True
        Dim dteTempDate As Date
        Dim dteEndTempDate As Date
        Dim lngI As Integer = 0
        Dim strBuild As New StringBuilder("")
        Dim strURLIn As String = ""
        Dim strTargetFileOut As String = ""
        Dim strYMDPreString As String = ""
        Dim strTargetYMDPreString As String = ""
        Dim strYMDFolderPreString As String = ""
        Dim strYMDPostString As String = ""
        Dim strMidFolderString As String = ""
        Dim strTimePreString As String = ""
        Dim strTargetTimePreString As String = ""
        Dim strTimePostString As String = ""
        Dim strTargetTimePostString As String = ""

        'this rather ugly bit of code is to handle images from MLSO
        'they publish exactly every 15 minutes. BUT, not according to the clock.
        'they start at 18:30 and it goes 18:45... to 23:45 then resumes at 00:00:00
        'so we have to search for the correct 15 minute offset to find the ten byte images
        Dim SpecialTime As Date = CDate("18:30:00")

        If ValidateParameters() Then
            m_intFailed = 0
            m_intCollected = 0
            Try

                Select Case m_intCollectionMode
                    Case 0
                        strYMDPreString = "yyyyMMdd"
                        strTargetYMDPreString = "yyyyMMdd"
                        ' In a .NET format string, '/' is the culture's date separator, so
                        ' the slashes are escaped to stay literal under every culture.
                        strMidFolderString = "yyyy\/MM\/dd"
                        ' DateValue drops any time of day, so each name is built from the calendar
                        ' day alone.
                        dteTempDate = DateValue(CStr(m_dteStartDate))
                        dteEndTempDate = DateValue(CStr(m_dteEndDate))
                        ' The folder layout is chosen from the collection mask alone.
                        ' YMDSourceFolders and YMDMask only affect validation.
                        If m_strDatedFileCollectionMask.Contains("{ymdfolder") Then
                            bHasYMD = True
                        End If

                        If Not bHasYMD Then
                            'Grab the original file mask.
                            strBuild.Clear()
                            strBuild.Append(m_strDatedFileCollectionMask)
                            'Replace the { and } with a pipe.
                            strBuild.Replace("{", "|")
                            strBuild.Replace("}", "|")
                            'Load the split pieces. They are in sequence. One is the static text. The next is the date section.
                            ' And the last is static.
                            strFilePieces = strBuild.ToString.Split(CChar("|"))
                            strTimePreString = strFilePieces(0)
                            strTimePostString = strFilePieces(2)

                            'Find the data type. Thanks monstrous filemask. :-)
                            If strFilePieces(1).Contains(":") Then
                                strSubPieces = strFilePieces(1).Split(CChar(":"))
                                strYMDPreString = strSubPieces(1)
                            End If

                            'Grab the original file mask.
                            strBuild.Clear()
                            strBuild.Append(m_strDatedFileTargetMask)
                            'Replace the { and } with a pipe.
                            strBuild.Replace("{", "|")
                            strBuild.Replace("}", "|")
                            'Load the split pieces. They are in sequence. One is the static text. The next is the date section.
                            ' And the last is static.
                            strTargetPieces = strBuild.ToString.Split(CChar("|"))
                            strTargetTimePreString = strTargetPieces(0)
                            strTargetTimePostString = strTargetPieces(2)

                            'Find the data type. Thanks monstrous filemask. :-)
                            If strTargetPieces(1).Contains(":") Then
                                strTargetSubPieces = strTargetPieces(1).Split(CChar(":"))
                                strTargetYMDPreString = strTargetSubPieces(1)
                            End If
                            'Else of non YMD folder.
                        Else
                            'Grab the original file mask.
                            strBuild.Clear()
                            strBuild.Append(m_strDatedFileCollectionMask)
                            'Replace the { and } with a pipe.
                            strBuild.Replace("{", "|")
                            strBuild.Replace("}", "|")
                            'Load the split pieces. They are in sequence. One is the static text. The next is the date section.
                            ' And the last is static.
                            strFilePieces = strBuild.ToString.Split(CChar("|"))
                            strYMDFolderPreString = strFilePieces(0)
                            'Find the data type. Thanks monstrous filemask. :-)
                            If strFilePieces(1).Contains(":") Then
                                strSubPieces = strFilePieces(1).Split(CChar(":"))
                                strMidFolderString = strSubPieces(1)
                            End If
                            strYMDPostString = strFilePieces(2)
                            If strFilePieces(3).Contains(":") Then
                                strSubPieces = strFilePieces(3).Split(CChar(":"))
                                strYMDPreString = strSubPieces(1)
                            End If
                            strTimePostString = strFilePieces(4)

                            'Grab the original file mask.
                            strBuild.Clear()
                            strBuild.Append(m_strDatedFileTargetMask)
                            'Replace the { and } with a pipe.
                            strBuild.Replace("{", "|")
                            strBuild.Replace("}", "|")
                            'Load the split pieces. They are in sequence. One is the static text. The next is the date section.
                            ' And the last is static.
                            strTargetPieces = strBuild.ToString.Split(CChar("|"))
                            strTargetTimePreString = strTargetPieces(0)
                            strTargetTimePostString = strTargetPieces(2)

                            'Find the data type. Thanks monstrous filemask. :-)
                            If strTargetPieces(1).Contains(":") Then
                                strTargetSubPieces = strTargetPieces(1).Split(CChar(":"))
                                strTargetYMDPreString = strTargetSubPieces(1)
                            End If
                        End If

                        '.File Loaded
                        For lngI = 0 To CInt(DateDiff(DateInterval.Day, dteTempDate, dteEndTempDate))
                            'Clear out the string construct.
                            strBuild.Clear()
                            If Not bHasYMD Then
                                'With this segmented mask, we don't have to worry about the
                                'in between folders. It's all coded into the pre and postfixes.
                                strBuild.Append(strTimePreString)
                                strBuild.Append(dteTempDate.ToString(strYMDPreString))
                                strBuild.Append(strTimePostString)
                                strURLIn = strBuild.ToString()

                                strBuild.Clear()
                                ' When the target mask carries its own folder, TargetFolder is
                                ' neither prefixed here nor created by validation.
                                If Not m_btargetFileContainsFolder Then
                                    strBuild.Append(m_strTargetFolder + "\")
                                End If
                                strBuild.Append(strTargetTimePreString)
                                strBuild.Append(dteTempDate.ToString(strTargetYMDPreString))
                                strBuild.Append(strTargetTimePostString)
                                strTargetFileOut = strBuild.ToString()
                            Else
                                'With this segmented mask, we don't have to worry about the
                                'in between folders. It's all coded into the pre and postfixes.
                                strBuild.Append(strYMDFolderPreString)
                                strBuild.Append(dteTempDate.ToString(strMidFolderString))
                                strBuild.Append(strYMDPostString)
                                strBuild.Append(dteTempDate.ToString(strYMDPreString))
                                strBuild.Append(strTimePostString)
                                strURLIn = strBuild.ToString()

                                strBuild.Clear()
                                If Not m_btargetFileContainsFolder Then
                                    strBuild.Append(m_strTargetFolder + "\")
                                End If
                                strBuild.Append(strTargetTimePreString)
                                strBuild.Append(dteTempDate.ToString(strTargetYMDPreString))
                                strBuild.Append(strTargetTimePostString)
                                strTargetFileOut = strBuild.ToString()
                            End If

                            'Ok for the next bit. We get the time part of the string.
                            'in the 32 bit FITS files we have some special processing. We can have a time offset of 15 minutes to adjacent times.
                            If Not MGeneral.DownloadDataFile(strURLIn, strTargetFileOut) Then
                                ' Only URLs carrying this 18:30 stamp go through the slot search.
                                ' Every other failure is recorded at once.
                                If strURLIn.Contains("_183000_2048_HMIIF") Then
                                    SpecialTime = CDate("18:30:00")
                                    ' Each attempt rewrites strURLIn and strTargetFileOut by
                                    ' reference one slot later, so the next attempt replaces the
                                    ' stamp just written. The test runs after the increment, so
                                    ' the attempts cover 18:45 to 23:45, which is 21 tries.
                                    Do
                                        If SpecialCaseDownload(strURLIn, strTargetFileOut, SpecialTime) Then Exit Do
                                        SpecialTime = SpecialTime.AddMinutes(15)
                                    Loop Until SpecialTime.ToString("HHmmss") = "234500"
                                    ' m_bGotTime is reset by every attempt, so it is True only
                                    ' when the loop left through Exit Do. On failure strURLIn
                                    ' already holds the 23:45 name, and that name is what gets
                                    ' recorded.
                                    If Not m_bGotTime Then
                                        m_listFailures.Add(strURLIn)
                                        m_intFailed += 1
                                        RaiseEvent MessageUpdate(strURLIn & " FAILED.")
                                    End If
                                Else
                                    m_listFailures.Add(strURLIn)
                                    m_intFailed += 1
                                    RaiseEvent MessageUpdate(strURLIn & " FAILED.")
                                End If
                            Else
                                m_intCollected = m_intCollected + 1
                                RaiseEvent MessageUpdate(strURLIn & " downloaded.")
                            End If

                            'Next. Go to the next day.
                            dteTempDate = dteTempDate.AddDays(1)
                        Next
                    Case 1
                        'Layman's Solar Flux data. Handled separetely.
                    Case 2
                        'Creepy Jhelioviewer collection process.
                End Select
            Catch ex As Exception
                m_strFailReason = "An error occured: " & ex.Message
                RaiseEvent MessageUpdate("Terminated due to error.")
                bOK = False
            End Try
        Else
            bOK = False
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Moves every "_HHmmss" stamp in both names from TNumber to TNumber plus 15 minutes and tries
    ''' one download. For example, TNumber 18:30 turns "_183000" into "_184500". Both ByRef strings
    ''' are changed even when the download fails.
    ''' </summary>
    Private Function SpecialCaseDownload(ByRef URLText As String, ByRef TargetText As String, TNumber As Date) As Boolean
        Dim bGotFile As Boolean = False
        Dim strBuild As New StringBuilder("")
        Dim strFirstTime As String
        Dim strSecondTime As String

        strFirstTime = "_" & TNumber.ToString("HHmmss")
        strSecondTime = "_" & TNumber.AddMinutes(15).ToString("HHmmss")
        m_bGotTime = False

        strBuild.Clear()
        strBuild.Append(URLText)
        strBuild.Replace(strFirstTime, strSecondTime)
        URLText = strBuild.ToString()

        strBuild.Clear()
        strBuild.Append(TargetText)
        strBuild.Replace(strFirstTime, strSecondTime)
        TargetText = strBuild.ToString()

        If MGeneral.DownloadDataFile(URLText, TargetText) Then
            m_intCollected += 1
            RaiseEvent MessageUpdate(URLText & " downloaded.")
            m_bGotTime = True
            bGotFile = True
        End If

        Return bGotFile
    End Function

    ''' <summary>
    ''' Defaults and creates the target folder before any check, so a run that fails validation may
    ''' still create it. The first failed check sets FailureReason. Exceptions, such as one from
    ''' CreateDirectory, become FailureReason and return False.
    ''' </summary>
    Private Function ValidateParameters() As Boolean
        Dim bOK As Boolean = False

        Try
            If (m_strTargetFolder.Trim = "") AndAlso (Not m_btargetFileContainsFolder) Then
                'we are getting a path built for this.
                m_strTargetFolder = MGeneral.Config.ApplicationImportFolder + "\Image Series Temp"
            End If

            If (Not m_btargetFileContainsFolder) AndAlso (m_strTargetFolder.Trim > "") Then
                'make sure the directory is there.
                If Not (My.Computer.FileSystem.DirectoryExists(m_strTargetFolder)) Then
                    'First, create the target folder.
                    My.Computer.FileSystem.CreateDirectory(m_strTargetFolder)
                End If
            End If


            If m_bEndSet Then
                If m_bStartSet Then
                    'start date should not be before the end date. No use in
                    'downloading data collection in reverse.
                    If m_dteStartDate.ToOADate <= m_dteEndDate.ToOADate Then
                        If m_strDatedFileCollectionMask.Trim > "" Then
                            ' String.Contains is case-sensitive, so "{Date" fails this check.
                            If m_strDatedFileCollectionMask.Contains("{date") OrElse m_strDatedFileCollectionMask.Contains("{datetime") OrElse m_strDatedFileCollectionMask.Contains("{time") Then
                                If m_strDatedFileTargetMask.Trim > "" Then
                                    If m_strDatedFileTargetMask.Contains("{date") OrElse m_strDatedFileTargetMask.Contains("{datetime") OrElse m_strDatedFileTargetMask.Contains("{time") Then
                                        If m_bYMDSourceFolder Then
                                            If m_strYMDFolderMask.Trim > "" Then
                                                If m_strDatedFileCollectionMask.Contains("{ymdfolder") Then
                                                    bOK = True
                                                Else
                                                    m_strFailReason = "The YMD Folder mask did not contain {ymdfolder"
                                                End If
                                            Else
                                                m_strFailReason = "The YMD Folder mask was not set"
                                            End If
                                        Else
                                            bOK = True
                                        End If
                                    Else
                                        m_strFailReason = "The target mask did not contain {date, {datetime or {time"
                                    End If
                                Else
                                    m_strFailReason = "The target file mask was blank"
                                End If
                            Else
                                m_strFailReason = "The collection mask did not contain {date, {datetime or {time"
                            End If
                        Else
                            m_strFailReason = "The collection file mask was blank"
                        End If
                    Else
                        m_strFailReason = "The starting date was greater then the ending date. Reverse collection is not possible."
                    End If
                Else
                    m_strFailReason = "The starting date was not set"
                End If
            Else
                m_strFailReason = "The ending date was not set"
            End If
        Catch ex As Exception
            m_strFailReason = "An error occured: " & ex.Message
        End Try

        Return bOK
    End Function

End Class
