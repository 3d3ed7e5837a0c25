' Stand-in for the Windows functions URLDownloadToFile (urlmon.dll) and DeleteUrlCacheEntry
' (wininet.dll), which the downloads call and which don't exist outside Windows.
' The module sits in the global namespace, so callers reach both functions without an Imports line.
Imports System.IO
Imports System.Net

Namespace Global

    Public Module UrlMonDownloads

        Private Const S_OK As Integer = 0
        Private Const E_INVALIDARG As Integer = &H80070057
        Private Const E_FAIL As Integer = &H80004005
        Private Const INET_E_RESOURCE_NOT_FOUND As Integer = &H800C0005
        Private Const INET_E_DOWNLOAD_FAILURE As Integer = &H800C0008

        ''' <summary>
        ''' Downloads szURL (http, https or file) into the file szFileName. Returns 0 (S_OK) when the
        ''' file is written, a failure HRESULT otherwise. pCaller, dwReserved and lpfnCB are unused,
        ''' as the callers pass none.
        ''' </summary>
        Public Function URLDownloadToFile(ByVal pCaller As IntPtr, ByVal szURL As String, ByVal szFileName As String,
                                          ByVal dwReserved As Integer, ByVal lpfnCB As IntPtr) As Integer
            If String.IsNullOrEmpty(szURL) OrElse String.IsNullOrEmpty(szFileName) Then Return E_INVALIDARG
            Dim data As Byte()
            Try
                Using client As New WebClient()
                    data = client.DownloadData(szURL)
                End Using
            Catch ex As WebException
                Select Case ex.Status
                    Case WebExceptionStatus.NameResolutionFailure, WebExceptionStatus.ConnectFailure
                        Return INET_E_RESOURCE_NOT_FOUND
                    Case Else
                        Return INET_E_DOWNLOAD_FAILURE
                End Select
            Catch ex As Exception When TypeOf ex Is UriFormatException OrElse TypeOf ex Is NotSupportedException OrElse
                                       TypeOf ex Is ArgumentException
                Return E_INVALIDARG
            End Try
            Try
                File.WriteAllBytes(szFileName, data)
            Catch ex As Exception
                Return E_FAIL
            End Try
            Return S_OK
        End Function

        ''' <summary>
        ''' Removes the cached copy of lpszUrlName. The downloads above keep no cache, so there is
        ''' never an entry to remove: returns 0 (FALSE), as the API does for a URL it has not cached.
        ''' </summary>
        Public Function DeleteUrlCacheEntry(ByVal lpszUrlName As String) As Long
            Return 0
        End Function

    End Module

End Namespace
