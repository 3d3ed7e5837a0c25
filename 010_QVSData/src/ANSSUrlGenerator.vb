''' <summary>
''' The ANSS catalogue query settings of the ANSS import's collection tab, the way
''' QVSConfiguration.EMSCUrlGenerator holds the EMSC query's: only the end day is set so far.
''' </summary>
Public Class ANSSUrlGenerator
    Private m_strDateEndAsString As String = ""

    ''' <summary>
    ''' End dates are padded to the last second so the whole final day is included. A blank value
    ''' leaves the end open.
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
End Class
