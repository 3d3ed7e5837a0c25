''' <summary>
''' Carries one import candidate: the stored quake details beside the newly read ones, plus its
''' source files, provider, import date, review reasons, a marker and SQL command text as plain
''' strings. Each property is a simple get/set over its field except ID, which accepts only its
''' first assignment.
''' </summary>
Public Class CImportRecord


    ''' <summary>
    ''' Details already held for this event, returned by EQuake; NQuake returns m_classNewDetails,
    ''' the incoming values to compare with them.
    ''' </summary>
    Private m_classExistingDetails As New QuakeEventData
    Private m_classNewDetails As New QuakeEventData

    Private m_strFileSource1 As String = ""
    Private m_strFileSource2 As String = ""
    Private m_strReviewReasons As String = ""
    Private m_strImportDate As String = ""
    Private m_strMarker As String = ""
    Private m_strProvider As String = ""
    Private m_strINSERTCommand As String = ""
    Private m_strUPDATECommand As String = ""
    Private m_strDELETECommand As String = ""
    ''' <summary>
    ''' The Integer 0 is converted to the string "0", which ID returns until a value is assigned.
    ''' </summary>
    Private m_strID As String = 0

    Public Function EQuake() As QuakeEventData
        Return m_classExistingDetails
    End Function

    Public Function NQuake() As QuakeEventData
        Return m_classNewDetails
    End Function

    Public Property FileSource1() As String
        Get
            Return m_strFileSource1
        End Get
        Set(ByVal value As String)
            m_strFileSource1 = value
        End Set
    End Property

    Public Property FileSource2() As String
        Get
            Return m_strFileSource2
        End Get
        Set(ByVal value As String)
            m_strFileSource2 = value
        End Set
    End Property

    Public Property ImportDate() As String
        Get
            Return m_strImportDate
        End Get
        Set(ByVal value As String)
            m_strImportDate = value
        End Set
    End Property

    ''' <summary>
    ''' CImportRecords.ActionedCount counts a record as actioned when this value is non-blank after
    ''' trimming.
    ''' </summary>
    Public Property Marker() As String
        Get
            Return m_strMarker
        End Get
        Set(ByVal value As String)
            m_strMarker = value
        End Set
    End Property

    Public Property Provider() As String
        Get
            Return m_strProvider
        End Get
        Set(ByVal value As String)
            m_strProvider = value
        End Set
    End Property

    Public Property ReviewReasons() As String
        Get
            Return m_strReviewReasons
        End Get
        Set(ByVal value As String)
            m_strReviewReasons = value
        End Set
    End Property

    Public Property INSERT_COMMAND() As String
        Get
            Return m_strINSERTCommand
        End Get
        Set(ByVal value As String)
            m_strINSERTCommand = value
        End Set
    End Property

    Public Property UPDATE_COMMAND() As String
        Get
            Return m_strUPDATECommand
        End Get
        Set(ByVal value As String)
            m_strUPDATECommand = value
        End Set
    End Property

    Public Property DELETE_COMMAND() As String
        Get
            Return m_strDELETECommand
        End Get
        Set(ByVal value As String)
            m_strDELETECommand = value
        End Set
    End Property


    ''' <summary>
    ''' CImportRecords.Add sets this to "R" followed by the record number and uses that as the
    ''' collection key, so keeping only the first value keeps ID matching the key.
    ''' </summary>
    Public Property ID() As String
        Get
            Return m_strID
        End Get
        Set(ByVal value As String)
            ' the ID can only be assigned once
            Static blnIDSet As Boolean
            ' A Static local in an instance member is kept per object, so after the first set
            ' every later assignment, even an empty string, is ignored without error.
            If Not blnIDSet Then
                blnIDSet = True
                m_strID = value
            End If
        End Set
    End Property


End Class
