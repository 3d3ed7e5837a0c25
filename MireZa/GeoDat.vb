''' <summary>
''' Holds the name and number of a seismic region, a geographic area and a sub-area as six
''' independent properties with no validation. Names start empty and numbers start at 0. Nothing
''' keeps a name matched with its number, so setting one leaves the other unchanged. SeismicRegion
''' carries the region's name, while SeismicRegionNumber carries its number.
''' </summary>
Public Class GeoDat
    Private strSeismicRegionName As String = ""
    Private strGeoAreaName As String = ""
    Private strSubAreaName As String = ""
    ''' <summary>
    ''' 0 is the default until a number is set; FESRNames.AreaName returns "*error*" for 0.
    ''' </summary>
    Private intSeismicRegion As Integer = 0
    Private intGeoArea As Integer = 0
    Private intSubArea As Integer = 0

    Public Property SeismicRegion() As String
        Get
            Return strSeismicRegionName
        End Get
        Set(ByVal value As String)
            strSeismicRegionName = value
        End Set
    End Property

    Public Property GeoAreaName() As String
        Get
            Return strGeoAreaName
        End Get
        Set(ByVal value As String)
            strGeoAreaName = value
        End Set
    End Property

    Public Property SubAreaName() As String
        Get
            Return strSubAreaName
        End Get
        Set(ByVal value As String)
            strSubAreaName = value
        End Set
    End Property

    Public Property SeismicRegionNumber() As Integer
        Get
            Return intSeismicRegion
        End Get
        Set(ByVal value As Integer)
            intSeismicRegion = value
        End Set
    End Property

    Public Property GeoAreaNumber() As Integer
        Get
            Return intGeoArea
        End Get
        Set(ByVal value As Integer)
            intGeoArea = value
        End Set
    End Property

    Public Property SubAreaNumber() As Integer
        Get
            Return intSubArea
        End Get
        Set(ByVal value As Integer)
            intSubArea = value
        End Set
    End Property
End Class
