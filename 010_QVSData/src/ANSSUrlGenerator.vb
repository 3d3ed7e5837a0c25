''' <summary>
''' Builds the query URL of the ANSS comprehensive catalogue (the FDSN event service of the USGS)
''' for a date range and a minimum magnitude, in the CSV layout the ANSS import reads, the way
''' QVSConfiguration.EMSCUrlGenerator builds the EMSC query.
''' </summary>
Public Class ANSSUrlGenerator
    Private Const ANSS_QUERY_URL As String = "https://earthquake.usgs.gov/fdsnws/event/1/query?"

    Private m_strDateEndAsString As String = ""
    Private m_strDateStartAsString As String = ""
    Private m_ndecMinMag As Decimal = 0D
    Private m_intNumOfDays As Integer = 7

    ''' <summary>
    ''' Start dates are padded to midnight so the whole first day is included. A blank value
    ''' leaves the start open, and ANSSCsvURL then counts NumberOfDays back from the end.
    ''' </summary>
    Public WriteOnly Property StartDayString As String
        Set(value As String)
            If value.Trim = "" Then
                m_strDateStartAsString = ""
            Else
                m_strDateStartAsString = DateValue(value).ToString("yyyy-MM-dd") & "T00:00:00"
            End If
        End Set
    End Property

    ''' <summary>
    ''' End dates are padded to the last second so the whole final day is included. A blank value
    ''' leaves the end open, and ANSSCsvURL then ends the range at today (UTC).
    ''' </summary>
    Public WriteOnly Property EndDayString As String
        Set(value As String)
            If value.Trim = "" Then
                m_strDateEndAsString = ""
            Else
                m_strDateEndAsString = DateValue(value).ToString("yyyy-MM-dd") & "T23:59:59"
            End If
        End Set
    End Property

    Public WriteOnly Property NumberOfDays As Integer
        Set(value As Integer)
            m_intNumOfDays = value
        End Set
    End Property

    ''' <summary>
    ''' 0 means no lower bound.
    ''' </summary>
    Public WriteOnly Property MinimumMagnitude As Decimal
        Set(value As Decimal)
            m_ndecMinMag = value
        End Set
    End Property

    Public Function ANSSCsvURL() As String
        Dim gb As New Text.StringBuilder(ANSS_QUERY_URL)
        Dim strEnd As String = m_strDateEndAsString
        Dim strStart As String = m_strDateStartAsString

        If strEnd = "" Then
            If strStart = "" Then
                strEnd = Now.ToUniversalTime.ToString("yyyy-MM-dd") & "T23:59:59"
            Else
                strEnd = DateValue(strStart.Substring(0, 10)).AddDays(m_intNumOfDays).ToString("yyyy-MM-dd") & "T23:59:59"
            End If
        End If
        If strStart = "" Then
            strStart = DateValue(strEnd.Substring(0, 10)).AddDays(-m_intNumOfDays).ToString("yyyy-MM-dd") & "T00:00:00"
        End If

        gb.Append("format=csv")
        gb.Append("&starttime=" & strStart)
        gb.Append("&endtime=" & strEnd)
        If m_ndecMinMag > 0 Then
            gb.Append("&minmagnitude=" & m_ndecMinMag.ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        End If
        gb.Append("&orderby=time-asc")

        Return gb.ToString
    End Function
End Class
