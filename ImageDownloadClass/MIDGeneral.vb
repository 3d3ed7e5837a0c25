Imports System.IO

''' <summary>
''' Download and path helpers. The last error is one module-wide value, so it describes only the
''' most recent DownloadDataFile call from any caller.
''' </summary>
Module MIDGeneral

    '**************************************
    '*General routines page for WidImages
    '**************************************

    'Module variables
    Private m_strLastError As String = ""

    'Object Properties
    Friend ReadOnly Property LastErrorMessage() As String
        Get
            Return m_strLastError
        End Get
    End Property

    ''' <summary>
    ''' Returns False both when an exception occurs and when URLDownloadToFile returns a non-zero
    ''' HRESULT. Only the first case sets LastErrorMessage; the second leaves it empty.
    ''' </summary>
    Friend Function DownloadDataFile(ByVal FileURL As String, ByVal FileTarget As String) As Boolean

        '*********************************************************************
        'Routine to download a data file and save it according to given target
        '
        'If the download fails then return false
        '*********************************************************************

        Dim bResult As Boolean = True
        Dim intDR As Integer

        Try
            m_strLastError = ""
            ' Removing the old file first means a failed download leaves nothing at the target
            ' instead of an earlier copy.
            If My.Computer.FileSystem.FileExists(FileTarget) Then My.Computer.FileSystem.DeleteFile(FileTarget)
            ' Clearing the WinINet cache entry makes URLDownloadToFile fetch from the server
            ' rather than return a cached copy of a URL that keeps its name between runs. The
            ' result is ignored, as there may be no entry to delete.
            DeleteUrlCacheEntry(FileURL)
            intDR = URLDownloadToFile(IntPtr.Zero, FileURL, FileTarget, 0, IntPtr.Zero)
            If intDR <> 0 Then
                bResult = False
            End If
        Catch exDF As Exception
            m_strLastError = exDF.Message
            bResult = False
        End Try

        Return bResult

    End Function

    ''' <summary>
    ''' Splits at the last "\", so "C:\out\a.jpg" gives "C:\out" or "a.jpg". Without a "\", the
    ''' input is returned whatever the flag.
    ''' </summary>
    Friend Function NameFromPathAndFilename(ByVal PathAndFileName As String, ByVal ExtractPath As Boolean) As String

        '********************************************************************************************
        'Utility function, extracts the file name or path from a suppied path and file name string
        '********************************************************************************************

        Dim intPos As Integer = 0
        Dim strResult As String = ""

        intPos = InStrRev(PathAndFileName, "\")

        If intPos > 0 Then
            If ExtractPath Then
                strResult = PathAndFileName.Substring(0, intPos - 1)
            Else
                strResult = PathAndFileName.Substring(intPos)
            End If
        Else
            strResult = PathAndFileName
        End If

        Return strResult

    End Function

    ''' <summary>
    ''' Same as NameFromPathAndFilename but splits at the last "/"; any query string stays in the
    ''' name.
    ''' </summary>
    Friend Function NameFromURLPathAndFilename(ByVal PathAndFileName As String, ByVal ExtractPath As Boolean) As String

        '********************************************************************************************
        'Utility function, extracts the file name or path from a suppied path and file name string
        '********************************************************************************************

        Dim intPos As Integer = 0
        Dim strResult As String = ""

        intPos = InStrRev(PathAndFileName, "/")

        If intPos > 0 Then
            If ExtractPath Then
                strResult = PathAndFileName.Substring(0, intPos - 1)
            Else
                strResult = PathAndFileName.Substring(intPos)
            End If
        Else
            strResult = PathAndFileName
        End If

        Return strResult

    End Function

    ''' <summary>
    ''' Splits the file name at its last ".", so "a.tar.gz" gives "gz" or "a.tar". Without a ".",
    ''' the whole name is returned for either flag, so a caller asking for an extension can get a
    ''' name.
    ''' </summary>
    Friend Function FileOrExtensionFromPath(ByVal PathAndFileName As String, ByVal ExtractExtension As Boolean) As String

        '*********************************************************************************************************************
        'Utility function, extracts the file name or file extension from a suppied path and file name string depending on flag
        '*********************************************************************************************************************

        Dim intPos As Integer = 0
        Dim strResult As String = ""

        Dim fileName As String = NameFromPathAndFilename(PathAndFileName, False)
        intPos = InStrRev(fileName, ".")

        If intPos > 0 Then
            If Not ExtractExtension Then
                strResult = fileName.Substring(0, intPos - 1)
            Else
                strResult = fileName.Substring(intPos)
            End If
        Else
            strResult = fileName
        End If

        Return strResult

    End Function

    Friend Function FileOrExtensionFromURLPath(ByVal PathAndFileName As String, ByVal ExtractExtension As Boolean) As String

        '*********************************************************************************************************************
        'Utility function, extracts the file name or file extension from a suppied path and file name string depending on flag
        '*********************************************************************************************************************

        Dim intPos As Integer = 0
        Dim strResult As String = ""

        Dim fileName As String = NameFromURLPathAndFilename(PathAndFileName, False)
        intPos = InStrRev(fileName, ".")

        If intPos > 0 Then
            If Not ExtractExtension Then
                strResult = fileName.Substring(0, intPos - 1)
            Else
                strResult = fileName.Substring(intPos)
            End If
        Else
            strResult = fileName
        End If

        Return strResult

    End Function

End Module
