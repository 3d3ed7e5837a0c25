' Builds a JSON event query URL for the EMSC seismic portal's FDSN event service, along with a
' counts URL carrying the same catalog, time window and magnitude filters. Callers set the window
' and filters through the write-only properties, call CreateEMSCJsonURL, then read EMSCJsonURL and
' CountsOK. Before a URL is kept, the counts URL is downloaded to a temp file and the reported
' number of events is checked. Above 1001 events, the window is shortened by a day and both URLs
' are rebuilt, for at most ten tries. A failed download or an unreadable count blanks both URLs.
Imports System.Runtime.InteropServices
Imports System.IO

Public Class EMSCUrlGenerator
    ''' <summary>
    ''' Dates are held as the exact strings placed in the URL. The build step fills in whichever one
    ''' is blank and may rewrite both.
    ''' </summary>
    Private m_strDateEndAsString As String = ""
    Private m_strDateStartAsString As String = ""
    ''' <summary>
    ''' Zero means no filter, and only values above zero reach the URL.
    ''' </summary>
    Private m_ndecMinMag As Decimal = 0D
    Private m_ndecMaxMag As Decimal = 0D
    Private m_strURL As String = ""
    Private m_strCountsURL As String = ""
    Private m_bCountsOK As Boolean = True
    Private m_intCounts As Integer = 0
    Private m_strErrorMessage As String = ""
    Private m_strErrorDetails As String = ""
    Private m_bPreCount As Boolean = False
    ''' <summary>
    ''' Set by RunCountsCheck when the counts could not be downloaded or read, which makes GEMSCURL
    ''' throw and abandon the build.
    ''' </summary>
    Private m_bCountCheckFailed As Boolean = False
    ''' <summary>
    ''' The window length used to fill a blank date. Retries lower it, and it stays lowered for
    ''' later builds on the same object.
    ''' </summary>
    Private m_intNumOfDays As Integer = 7

    Public Sub New()

        Return
    End Sub

    Public WriteOnly Property StartDayString As String
        Set(value As String)
            ' DateValue parses under the current culture and keeps only the day, so any time in
            ' the value is dropped and the window starts at midnight.
            m_strDateStartAsString = DateValue(value).ToString("yyyy-MM-dd") & "T00:00:00.000"

            Return
        End Set
    End Property

    Public WriteOnly Property PreformattedStartDate As String
        Set(value As String)
            ' Stored unchecked. It is parsed with DateValue only when the end must be derived from
            ' it or on a retry, so it must then be a form DateValue accepts.
            m_strDateStartAsString = value

            Return
        End Set
    End Property

    Public WriteOnly Property StartDayDate As Date
        Set(value As Date)
            ' Round-trips the Date through its string form so only the day is kept. A value at
            ' 14:30 still yields T00:00:00.000.
            m_strDateStartAsString = DateValue(value.ToString).ToString("yyyy-MM-dd") & "T00:00:00.000"

            Return
        End Set
    End Property

    ''' <summary>
    ''' After a build, this reports the start actually used, including one filled in or moved by a
    ''' retry.
    ''' </summary>
    Public ReadOnly Property StartingDate As String
        Get
            Return m_strDateStartAsString
        End Get
    End Property

    Public WriteOnly Property EndDayString As String
        Set(value As String)
            ' The end always covers the whole named day, up to 23:59:59.999.
            m_strDateEndAsString = DateValue(value).ToString("yyyy-MM-dd") & "T23:59:59.999"

            Return
        End Set
    End Property

    Public WriteOnly Property PreformattedEndDate As String
        Set(value As String)
            m_strDateEndAsString = value

            Return
        End Set
    End Property

    Public WriteOnly Property EndDayDate As Date
        Set(value As Date)
            m_strDateEndAsString = DateValue(value.ToString).ToString("yyyy-MM-dd") & "T23:59:59.999"

            Return
        End Set
    End Property

    Public ReadOnly Property EndingDate As String
        Get
            Return m_strDateEndAsString
        End Get
    End Property

    ''' <summary>
    ''' Used only when a date is blank at build time or on a retry.
    ''' </summary>
    Public WriteOnly Property NumberOfDays As Integer
        Set(value As Integer)
            m_intNumOfDays = value

            Return
        End Set
    End Property

    Public WriteOnly Property MinimumMagnitude As Decimal
        Set(value As Decimal)
            m_ndecMinMag = value

            Return
        End Set
    End Property

    Public WriteOnly Property MaximumMagnitude As Decimal
        Set(value As Decimal)
            m_ndecMaxMag = value

            Return
        End Set
    End Property

    ''' <summary>
    ''' False after a build means either that the last try still reported more than 1001 events or
    ''' that the build failed.
    ''' </summary>
    Public ReadOnly Property CountsOK As Boolean
        Get
            Return m_bCountsOK
        End Get
    End Property


    Public Property UsePreCountCheck As Boolean
        Get
            Return m_bPreCount
        End Get
        Set(value As Boolean)
            m_bPreCount = value

            Return
        End Set
    End Property

    ''' <summary>
    ''' Must run before EMSCJsonURL returns anything. Each try downloads the counts, so the call
    ''' waits on the network.
    ''' </summary>
    Public Sub CreateEMSCJsonURL()

        Call GEMSCURL()

        Return
    End Sub

    ''' <summary>
    ''' Returns the URL from the last build. It is empty before any build or after a failed one.
    ''' </summary>
    Public Function EMSCJsonURL() As String

        Return m_strURL
    End Function

    Private Sub GEMSCURL()
        Dim gb As New Text.StringBuilder("")
        Dim gbc As New Text.StringBuilder("")
        Dim intX As Integer = 0

        Try
            ' Each pass rebuilds both URLs from scratch. The loop stops at the first acceptable
            ' count or after ten passes, and in the second case it keeps the tenth URL even if its
            ' count was too high.
            Do

                m_bCountsOK = False
                m_bCountCheckFailed = False
                gb.Clear()
                gb.Append("http://www.seismicportal.eu/fdsnws/event/1/query?")
                gbc.Clear()
                gbc.Append("http://www.seismicportal.eu/fdsnws/event/1/counts?")

                ' On each retry the window loses a day, down to a single day, and the start is
                ' blanked. The start is then rebuilt from the kept end date, so 7 days becomes 6, then 5.
                If intX > 0 Then
                    ' The current span caps the day count before it is lowered. For example, an
                    ' explicit 30-day window with the default of 7 becomes 6 days on the first
                    ' retry.
                    m_intNumOfDays = Math.Min(m_intNumOfDays, DateValue(m_strDateEndAsString).Subtract(DateValue(m_strDateStartAsString)).Days)
                    If m_intNumOfDays > 0 Then m_intNumOfDays -= 1
                    m_strDateStartAsString = ""
                End If
                'http://www.seismicportal.eu/fdsnws/event/1/query?start=2019-06-15T12:41&end=2019-06-15T12:38&format=text
                gb.Append("catalog=EMSC-RTS")
                gbc.Append("catalog=EMSC-RTS")
                ' Dates that are both set are used as given, and otherwise the blank side is
                ' derived from the other. With both blank, the window runs from NumberOfDays
                ' before today in UTC through the end of today, so 7 covers eight calendar days.
                If m_strDateStartAsString.Trim = "" AndAlso m_strDateEndAsString.Trim = "" Then
                    m_strDateStartAsString = DateValue(Now.ToUniversalTime.AddDays(-m_intNumOfDays)).ToString("yyyy-MM-dd") & "T00:00:00.000"
                    m_strDateEndAsString = DateValue(Now.ToUniversalTime).ToString("yyyy-MM-dd") & "T23:59:59.999"
                ElseIf m_strDateStartAsString.Trim > "" AndAlso m_strDateEndAsString.Trim = "" Then
                    m_strDateEndAsString = DateValue(m_strDateStartAsString).AddDays(m_intNumOfDays).ToString("yyyy-MM-dd") & "T23:59:59.999"
                ElseIf m_strDateStartAsString.Trim = "" AndAlso m_strDateEndAsString.Trim > "" Then
                    m_strDateStartAsString = DateValue(m_strDateEndAsString).AddDays(-m_intNumOfDays).ToString("yyyy-MM-dd") & "T00:00:00.000"
                End If
                gb.Append("&start=" & m_strDateStartAsString)
                gb.Append("&end=" & m_strDateEndAsString)
                gbc.Append("&start=" & m_strDateStartAsString)
                gbc.Append("&end=" & m_strDateEndAsString)

                ' Each bound is added only when above zero. For example, a minimum of 4 with a
                ' maximum of 0 gives only minmag=4.0.
                If m_ndecMinMag > 0 OrElse m_ndecMaxMag > 0 Then

                    If m_ndecMinMag > 0 And m_ndecMaxMag = 0 Then
                        gb.Append("&minmag=" & Format(m_ndecMinMag, "0.0"))
                        gbc.Append("&minmag=" & Format(m_ndecMinMag, "0.0"))
                    ElseIf m_ndecMinMag = 0 And m_ndecMaxMag > 0 Then
                        gb.Append("&maxmag=" & Format(m_ndecMaxMag, "0.0"))
                        gbc.Append("&maxmag=" & Format(m_ndecMaxMag, "0.0"))
                    Else
                        gb.Append("&minmag=" & Format(m_ndecMinMag, "0.0"))
                        gb.Append("&maxmag=" & Format(m_ndecMaxMag, "0.0"))
                        gbc.Append("&minmag=" & Format(m_ndecMinMag, "0.0"))
                        gbc.Append("&maxmag=" & Format(m_ndecMaxMag, "0.0"))
                    End If
                End If

                gb.Append("&format=json")
                gbc.Append("&format=json")

                m_strURL = gb.ToString
                m_strCountsURL = gbc.ToString

                ' Sets m_bCountsOK for the loop test and m_bCountCheckFailed for the throw below.
                Call RunCountsCheck()

                If m_bCountCheckFailed Then
                    ' The handler below then blanks both URLs and records the message.
                    Throw New Exception("The counts check failed in EMSC:RunCountsCheck")
                End If

                intX += 1

            Loop Until m_bCountsOK Or intX > 9
        Catch ex As Exception
            m_strErrorMessage = "[GEMSCURL] " & ex.Message
            m_strErrorDetails = "Src: " & ex.Source & "Trace: " & ex.StackTrace
            m_strURL = ""
            m_strCountsURL = ""
        End Try

        Return
    End Sub

    Private Sub RunCountsCheck()
        ' A fixed file in the temp folder, deleted before and after each check.
        Dim strCountsFileName As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\emsccounts.txt"
        Dim strCounts As New Text.StringBuilder("")
        Dim srd As StreamReader = Nothing
        Dim strArr() As String = Nothing

        Try

            If My.Computer.FileSystem.FileExists(strCountsFileName) Then
                Call My.Computer.FileSystem.DeleteFile(strCountsFileName)
            End If

            If DownloadDataFile(m_strCountsURL, strCountsFileName) Then

                srd = New StreamReader(strCountsFileName)

                strCounts.Append(srd.ReadToEnd)

                srd.Close()

                ' After the braces are stripped, the piece following the first colon is read with
                ' Val, which stops at the first non-numeric character. Text such as {x: 57} gives
                ' 57. Text with no colon makes the index fail, and that counts as a failed check.
                strCounts.Replace("}", "")
                strCounts.Replace("{", "")
                strArr = strCounts.ToString.Split(CType(":", Char))
                m_intCounts = CType(Val(strArr(1)), Integer)
                ' Up to 1001 events is accepted. 1002 or more sends GEMSCURL round again with a
                ' shorter window.
                If m_intCounts > 1001 Then
                    m_bCountsOK = False
                Else
                    m_bCountsOK = True
                End If
                Call My.Computer.FileSystem.DeleteFile(strCountsFileName)
            Else
                m_bCountCheckFailed = True
                m_intCounts = 0
            End If

        Catch ex As Exception
            m_bCountCheckFailed = True
            m_intCounts = 0
        End Try

        Return
    End Sub

    ''' <summary>
    ''' Returns True only when the download call reports zero. Any exception is recorded in the
    ''' error fields and gives False.
    ''' </summary>
    Friend Function DownloadDataFile(FileURL As String, FileTarget As String) As Boolean
        Dim bolSucceed As Boolean = True

        Try
            If My.Computer.FileSystem.FileExists(FileTarget) Then
                Call My.Computer.FileSystem.DeleteFile(FileTarget)
            End If

            ' Removes any cached copy of the URL so the data comes from the server rather than the
            ' local cache.
            Call DeleteUrlCacheEntry(FileURL)
            ' URLDownloadToFile returns an HRESULT, where zero means success.
            Dim result = URLDownloadToFile(IntPtr.Zero, FileURL, FileTarget, 0, IntPtr.Zero)
            If result <> 0 Then
                bolSucceed = False
            End If
        Catch ex As Exception
            m_strErrorMessage = "[FE928623CCF3C48B9974] " & ex.Message
            m_strErrorDetails = "Src: " & ex.Source & "Trace: " & ex.StackTrace
            bolSucceed = False
        End Try

        Return bolSucceed
    End Function

End Class
