''' <summary>
''' Plain holder for one station's code, network code and site detail; StationCode and NetworkCode
''' start as Nothing while SiteDetail starts as an empty string, so code reading unset codes must
''' allow for Nothing.
''' </summary>
Public Class FlyStationData
    Private m_StationCode As String
    Private m_NetworkCode As String
    Private m_SiteDetail As String = ""

    Public Property NetworkCode() As String
        Get
            Return m_NetworkCode
        End Get
        Set(ByVal value As String)
            m_NetworkCode = value
        End Set
    End Property

    Public Property SiteDetail() As String
        Get
            Return m_SiteDetail
        End Get
        Set(ByVal value As String)
            m_SiteDetail = value
        End Set
    End Property

    Public Property StationCode() As String
        Get
            Return m_StationCode
        End Get
        Set(ByVal value As String)
            m_StationCode = value
        End Set
    End Property

End Class
