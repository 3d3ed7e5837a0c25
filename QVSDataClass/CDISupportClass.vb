''' <summary>
''' Downloads a URL to a local file and keeps the last error text for the caller to read.
''' </summary>
Friend Class CDISupportClass
    Dim m_strErrorMessage As String = ""
    Dim m_strErrorDetails As String = ""


    ''' <summary>
    ''' Returns True only when the download call reports 0. The messages are written only on failure
    ''' and never cleared, so after a success they may still describe an earlier call.
    ''' </summary>
    Friend Function DownloadDataFile(ByVal FileURL As String, ByVal FileTarget As String) As Boolean
        Dim blnResult As Boolean = True
        Try
            If My.Computer.FileSystem.FileExists(FileTarget) Then
                ' Removing the old target first means a failed download leaves no earlier file
                ' behind.
                My.Computer.FileSystem.DeleteFile(FileTarget)
            End If
            ' Drops any cached copy of the URL so the download fetches it anew.
            DeleteUrlCacheEntry(FileURL)
            Dim intResult As Integer = URLDownloadToFile(IntPtr.Zero, FileURL, FileTarget, 0, IntPtr.Zero)
            If intResult <> 0 Then
                blnResult = False
                ' Only this code gets a message; any other nonzero result returns False with both
                ' messages left unchanged.
                If intResult = -2146697208 Then
                    m_strErrorMessage = "Too many results"
                    m_strErrorDetails = "The query returned more then 4000 results."
                End If
            End If
        Catch ex As Exception
            m_strErrorMessage = "[EE828624CCF3C48B9974] " & ex.Message
            m_strErrorDetails = "Src: " & ex.Message & "Trace: " & ex.StackTrace
            blnResult = False
        End Try
        Return blnResult
    End Function

    Friend ReadOnly Property ErrorMessage() As String
        Get
            Return m_strErrorMessage
        End Get
    End Property

    Friend ReadOnly Property ErrorDetails() As String
        Get
            Return m_strErrorDetails
        End Get
    End Property
End Class
