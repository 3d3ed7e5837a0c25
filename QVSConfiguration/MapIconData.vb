''' <summary>
''' Holds one map icon as plain values: a name, a local file string and a web file string, a hotspot
''' given as X and Y Decimal values each with a mode string, and a flag for whether the hotspot is
''' used. Properties read and write their fields directly, with no checks.
''' </summary>
Public Class MapIconData

    Private m_strIconName As String = ""
    Private m_strIconLocalFile As String = ""
    Private m_strIconWebFile As String = ""
    Private m_ndecHotX As Decimal = 0
    ''' <summary>
    ''' Mode strings start empty here. Only ClearClassData gives them a value ("f").
    ''' </summary>
    Private m_strHotXmode As String = ""
    Private m_ndecHotY As Decimal = 0
    Private m_strHotYmode As String = ""
    Private m_bUseHotspot As Boolean = False

    Public Property IconName() As String
        Get
            Return m_strIconName
        End Get
        Set(ByVal value As String)
            m_strIconName = value
        End Set
    End Property
    Public Property LocalIconFile() As String
        Get
            Return m_strIconLocalFile
        End Get
        Set(value As String)
            m_strIconLocalFile = value
        End Set
    End Property
    Public Property IconFileOnWeb() As String
        Get
            Return m_strIconWebFile
        End Get
        Set(ByVal value As String)
            m_strIconWebFile = value
        End Set
    End Property
    Public Property HotX() As Decimal
        Get
            Return m_ndecHotX
        End Get
        Set(ByVal value As Decimal)
            m_ndecHotX = value
        End Set
    End Property
    Public Property HotXMode() As String
        Get
            Return m_strHotXmode
        End Get
        Set(ByVal value As String)
            m_strHotXmode = value
        End Set
    End Property
    Public Property HotY() As Decimal
        Get
            Return m_ndecHotY
        End Get
        Set(ByVal value As Decimal)
            m_ndecHotY = value
        End Set
    End Property
    Public Property HotYMode() As String
        Get
            Return m_strHotYmode
        End Get
        Set(ByVal value As String)
            m_strHotYmode = value
        End Set
    End Property

    ''' <summary>
    ''' UseHotSpot is False both on construction and after ClearClassData, so the hotspot values
    ''' have to be set explicitly before this flag is turned on.
    ''' </summary>
    Public Property UseHotSpot() As Boolean
        Get
            Return m_bUseHotspot
        End Get
        Set(ByVal value As Boolean)
            m_bUseHotspot = value
        End Set
    End Property

    ''' <summary>
    ''' For the hotspot, this reset differs from a fresh construction. A new instance has HotX and
    ''' HotY at 0 with empty mode strings, while after this call they are 0.5 with mode "f". A
    ''' caller that reads HotX before setting it gets 0 or 0.5 depending on whether ClearClassData
    ''' ran.
    ''' </summary>
    Public Sub ClearClassData()

        m_strIconName = ""
        m_strIconLocalFile = ""
        m_strIconWebFile = ""
        m_ndecHotX = 0.5D
        m_strHotXmode = "f"
        m_ndecHotY = 0.5D
        m_strHotYmode = "f"
        m_bUseHotspot = False

    End Sub

End Class
