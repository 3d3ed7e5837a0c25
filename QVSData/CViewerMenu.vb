''' <summary>
''' Holds one menu entry: a job name, a download folder and an ID. The ID setter's Static flag
''' persists per object, so only the first value assigned is kept and later assignments are ignored.
''' </summary>
Public Class CViewerMenu
    Private m_strJobName As String = ""
    Private m_strDownloadFolder As String = ""
    Private m_strID As String = "" 'UNIQUE IDENTIFIER

    Public Property JobName() As String
        Get
            Return m_strJobName
        End Get
        Set(ByVal value As String)
            m_strJobName = value
        End Set
    End Property

    Public Property DownloadFolder() As String
        Get
            Return m_strDownloadFolder
        End Get
        Set(ByVal value As String)
            m_strDownloadFolder = value
        End Set
    End Property

    Public Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(ByVal Value As String)
            Static bIDSet As Boolean

            If Not bIDSet Then
                bIDSet = True
                m_strID = Value 'NEVER CHANGE
            End If
        End Set
    End Property
End Class
