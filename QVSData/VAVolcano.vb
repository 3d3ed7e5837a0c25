''' <summary>
''' Holds one volcano's name, location text, Decimal coordinates, Integer elevation, a
''' DownloadFolder string and a once-settable ID. It also owns the VAAdvisories list for that
''' volcano, created with the object and never replaced.
''' </summary>
Public Class VAVolcano


    Private m_strVolcanoName As String = ""
    Private m_strVolcanoLocation As String = ""
    Private m_strDownloadFolder As String = ""
    Private m_ndecLatitude As Decimal = 0
    Private m_ndecLongitude As Decimal = 0
    Private m_intElevation As Integer = 0
    Private m_classAdvisories As New VAAdvisories
    Private m_strVolcanoID As String = ""

    Public Property VolcanoName() As String
        Get
            Return Me.m_strVolcanoName
        End Get
        Set(ByVal Value As String)
            Me.m_strVolcanoName = Value
        End Set
    End Property

    Public Property Latitude() As Decimal
        Get
            Return Me.m_ndecLatitude
        End Get
        Set(ByVal Value As Decimal)
            Me.m_ndecLatitude = Value
        End Set
    End Property

    Public Property Longitude() As Decimal
        Get
            Return Me.m_ndecLongitude
        End Get
        Set(ByVal Value As Decimal)
            Me.m_ndecLongitude = Value
        End Set
    End Property

    Public Property Elevation() As Integer
        Get
            Return Me.m_intElevation
        End Get
        Set(ByVal Value As Integer)
            Me.m_intElevation = Value
        End Set
    End Property

    Public Property VolcanoLocation() As String
        Get
            Return Me.m_strVolcanoLocation
        End Get
        Set(ByVal Value As String)
            Me.m_strVolcanoLocation = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same list on every call, so Add, Delete and Clear made through it change this
    ''' volcano's advisories.
    ''' </summary>
    Public Function Advisories() As VAAdvisories

        Advisories = Me.m_classAdvisories

    End Function

    Public Property DownloadFolder() As String
        Get
            Return Me.m_strDownloadFolder
        End Get
        Set(ByVal Value As String)
            Me.m_strDownloadFolder = Value
        End Set
    End Property

    Public Property ID() As String
        Get
            ID = Me.m_strVolcanoID
        End Get
        Set(ByVal Value As String)
            ' A per-instance Static flag keeps only the first ID assignment; later ones exit
            ' without effect.
            Static bAlreadySet As Boolean
            If bAlreadySet Then Exit Property
            bAlreadySet = True
            Me.m_strVolcanoID = Value
        End Set
    End Property

End Class
