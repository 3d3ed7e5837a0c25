''' <summary>
''' One menu record of Menu Maintenance, with the menu level below it in NextLevel. Changing a
''' menu value marks the record WasEdited, except while Loading is raised.
''' </summary>
Public Class CDynamicMenu
    ''' <summary>
    ''' The collection key: once it holds a non-empty value, the ID setter ignores any later value,
    ''' while setting "" leaves it open to be set again.
    ''' </summary>
    Private m_strID As String = "" 'UNIQUE IDENTIFIER
    Private m_strMenuText As String = ""
    Private m_strToolTip As String = ""
    Private m_strIconName As String = ""
    Private m_strIconPath As String = ""
    Private m_strMenuURL As String = ""
    Private m_intOrdinal As Integer = 0
    Private m_bIsResourceIcon As Boolean = False
    Private m_bIsSeparator As Boolean = False
    ''' <summary>
    ''' Only Edited sets this and nothing in this class clears it, so it stays True even if a value
    ''' is later changed back.
    ''' </summary>
    Private m_bWasEdited As Boolean = False
    ''' <summary>
    ''' False by default, so values set before Loading is raised count as edits.
    ''' </summary>
    Private m_bLoading As Boolean = False

    Public Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(ByVal Value As String)
            ' The key of the record in its collection: only the first ID given is kept.
            If m_strID = "" Then m_strID = Value
        End Set
    End Property

    ''' <summary>
    ''' Made with each record and read-only, so the level below can be filled but never replaced;
    ''' CDynamicMenus.SearchForKey searches down through it.
    ''' </summary>
    Public ReadOnly Property NextLevel As New CDynamicMenus

    Public Property MenuText() As String
        Get
            Return m_strMenuText
        End Get
        Set(ByVal value As String)
            ' A setter compares before it assigns, so writing the current value again is not an
            ' edit; VB string comparison treats Nothing and "" as equal.
            If value <> m_strMenuText Then Edited()
            m_strMenuText = value
        End Set
    End Property

    Public Property ToolTip() As String
        Get
            Return m_strToolTip
        End Get
        Set(ByVal value As String)
            If value <> m_strToolTip Then Edited()
            m_strToolTip = value
        End Set
    End Property

    Public Property IconName() As String
        Get
            Return m_strIconName
        End Get
        Set(ByVal value As String)
            If value <> m_strIconName Then Edited()
            m_strIconName = value
        End Set
    End Property

    Public Property IconPath() As String
        Get
            Return m_strIconPath
        End Get
        Set(ByVal value As String)
            If value <> m_strIconPath Then Edited()
            m_strIconPath = value
        End Set
    End Property

    Public Property MenuURL() As String
        Get
            Return m_strMenuURL
        End Get
        Set(ByVal value As String)
            If value <> m_strMenuURL Then Edited()
            m_strMenuURL = value
        End Set
    End Property

    Public Property Ordinal() As Integer
        Get
            Return m_intOrdinal
        End Get
        Set(ByVal value As Integer)
            ' For example, with Ordinal 3, setting 3 leaves WasEdited unchanged, while setting 4
            ' marks the record edited.
            If value <> m_intOrdinal Then Edited()
            m_intOrdinal = value
        End Set
    End Property

    Public Property IsResourceIcon() As Boolean
        Get
            Return m_bIsResourceIcon
        End Get
        Set(ByVal value As Boolean)
            If value <> m_bIsResourceIcon Then Edited()
            m_bIsResourceIcon = value
        End Set
    End Property

    Public Property IsSeparator() As Boolean
        Get
            Return m_bIsSeparator
        End Get
        Set(ByVal value As Boolean)
            If value <> m_bIsSeparator Then Edited()
            m_bIsSeparator = value
        End Set
    End Property

    ''' <summary>
    ''' These auto-properties never call Edited, so changing them does not set WasEdited.
    ''' </summary>
    Public Property ParentMenuName As String = ""
    Public Property UnderMenu As Boolean
    Public Property FixedMenu As Boolean

    Public ReadOnly Property WasEdited() As Boolean
        Get
            Return m_bWasEdited
        End Get
    End Property

    ''' <summary>
    ''' Flagging a record as deleted does not mark it edited.
    ''' </summary>
    Public Property WasDeleted As Boolean
    Public Property FromUnattached As Boolean

    ''' <summary>
    ''' Raised while a record is filled from the database, so the values set then do not count as
    ''' edits.
    ''' </summary>
    Public WriteOnly Property Loading() As Boolean
        Set(ByVal value As Boolean)
            ' The caller must set this back to False after loading, or later changes are never
            ' recorded.
            m_bLoading = value
        End Set
    End Property

    Private Sub Edited()
        ' Edits made while loading are ignored, not held to count later.
        If Not m_bLoading Then m_bWasEdited = True
    End Sub
End Class
