''' <summary>
''' Holds one named map scheme's settings as plain fields behind read/write properties: document and
''' folder text and display flags, label and icon scaling, view position and span, frame size, and
''' output choices. No property checks or converts its value, so whatever a caller stores is
''' returned unchanged. ClearScheme is the only method; it overwrites every field at once. The
''' values it writes differ from the field initializers for the frame size, look-at altitude and
''' folder snippet lines, so a freshly constructed scheme and a cleared one are not identical.
''' </summary>
Public Class MapSchemeData
  ''' <summary>
  ''' The initializers below set the state of a newly constructed scheme only; ClearScheme uses its
  ''' own list of values, which matches these for most fields but not for all.
  ''' </summary>
  Private m_strSchemeName As String = ""
  Private m_strAltitudeMode As String = "a"
  Private m_strAttachedIconScheme As String = ""
  Private m_strBalloonStyleText As String = ""
  Private m_ndecCentreLatitude As Decimal = 0
  Private m_ndecCentreLongitude As Decimal = 0
  Private m_strDocDescriptionText As String = ""
  Private m_nshtDocSnippetLines As Int16 = 0
  Private m_strDocSnippetText As String = ""
  Private m_strDocTitleText As String = ""
  Private m_bDocumentOpen As Boolean = True
  Private m_bDocumentVisible As Boolean = True
  Private m_strFieldMappingScheme As String = ""
  Private m_strFolderCreationCode As String = ""
  ''' <summary>
  ''' A new scheme starts with one folder snippet line, but ClearScheme sets this to 0.
  ''' </summary>
  Private m_nshtFolderSnippetLines As Int16 = 1
  Private m_strFolderSnippetText As String = ""
  Private m_bFoldersOpen As Boolean = True
  Private m_bFoldersVisible As Boolean = True
  ''' <summary>
  ''' A new scheme gets a 480 by 360 frame, while ClearScheme sets both sizes to 0. Code that reads
  ''' the frame size after a clear must allow for 0.
  ''' </summary>
  Private m_intFrameHeight As Integer = 360
  Private m_intFrameWidth As Integer = 480
  Private m_strGMapsMode As String = "t"
  Private m_ndecHighlightLabelScale As Decimal = 0
  Private m_bHighlightLabelVisible As Boolean = False
  Private m_bIconsFromFile As Boolean = False
  ''' <summary>
  ''' Has no initializer, so it starts at the Integer default of 0, the same value ClearScheme
  ''' writes.
  ''' </summary>
  Private m_intLocationParseMode As Integer
  ''' <summary>
  ''' Starts at 100000 on construction but becomes 0 after ClearScheme.
  ''' </summary>
  Private m_intLookAtAltitude As Integer = 100000
  Private m_mmOutStyle As EnumSets.MMOutStyle = EnumSets.MMOutStyle.mmoIFrame
  Private m_ndecNormalLabelScale As Decimal = 0
  Private m_bNormalLabelVisible As Boolean = False
  Private m_intOutFileType As Integer = 0
  Private m_strOutputFolder As String = ""
  Private m_intRange As Integer = 0
  Private m_ndecSpanLatitude As Decimal = 0
  Private m_ndecSpanLongitude As Decimal = 0
  Private m_ndecTilt As Decimal = 0
  Private m_bUseGabbitasLoringNames As Boolean = False
  Private m_bUseHighlighting As Boolean = False
  Private m_bUseIconScaling As Boolean = False
  Private m_bUseLabelScaling As Boolean = False
  Private m_strWaymarkDescriptionText As String = ""
  Private m_strWaymarkText As String = ""

  ''' <summary>
  ''' Resets all 41 fields in one pass, so no setting from the previous scheme survives. Flags for
  ''' document and folder open or visible go back to True, and every other flag goes to False.
  ''' Numbers go to 0, and strings go to empty apart from the two single-letter modes. Any field
  ''' added to the class must also be added here, or it will keep its old value across a clear.
  ''' </summary>
  Public Sub ClearScheme()
    m_bDocumentOpen = True
    m_bDocumentVisible = True
    m_bFoldersOpen = True
    m_bFoldersVisible = True
    m_bHighlightLabelVisible = False
    m_bIconsFromFile = False
    m_bNormalLabelVisible = False
    m_bUseGabbitasLoringNames = False
    m_bUseHighlighting = False
    m_bUseIconScaling = False
    m_bUseLabelScaling = False
    ' Unlike the initializers, which give 360 and 480, both frame sizes become 0 here.
    m_intFrameHeight = 0
    m_intFrameWidth = 0
    m_intLocationParseMode = 0
    m_intLookAtAltitude = 0
    m_intOutFileType = 0
    m_intRange = 0
    ' Restores the same output style that a new instance starts with.
    m_mmOutStyle = EnumSets.MMOutStyle.mmoIFrame
    m_ndecCentreLatitude = 0
    m_ndecCentreLongitude = 0
    m_ndecHighlightLabelScale = 0
    m_ndecNormalLabelScale = 0
    m_ndecSpanLatitude = 0
    m_ndecSpanLongitude = 0
    m_ndecTilt = 0
    ' A new instance has 1 here, so after a clear this is 0 rather than 1.
    m_nshtFolderSnippetLines = 0
    ' Restores the initial altitude mode letter. The GMaps mode below is handled the same way, and
    ' the remaining strings are blanked.
    m_strAltitudeMode = "a"
    m_strAttachedIconScheme = ""
    m_strBalloonStyleText = ""
    m_strDocDescriptionText = ""
    m_nshtDocSnippetLines = 0
    m_strDocSnippetText = ""
    m_strDocTitleText = ""
    m_strFieldMappingScheme = ""
    m_strFolderCreationCode = ""
    m_strFolderSnippetText = ""
    m_strGMapsMode = "t"
    m_strOutputFolder = ""
    m_strSchemeName = ""
    m_strWaymarkDescriptionText = ""
    m_strWaymarkText = ""
  End Sub

  ''' <summary>
  ''' Like every property in this class, it stores and returns the field directly with no checks.
  ''' Assigning Nothing therefore makes the getter return Nothing, even though the field started as
  ''' an empty string.
  ''' </summary>
  Public Property SchemeName As String
    Get
      Return m_strSchemeName
    End Get
    Set(ByVal value As String)
      m_strSchemeName = value
    End Set
  End Property

  Public Property BalloonStyleText As String
    Get
      Return m_strBalloonStyleText
    End Get
    Set(ByVal value As String)
      m_strBalloonStyleText = value
    End Set
  End Property

  Public Property DocDescriptionText As String
    Get
      Return m_strDocDescriptionText
    End Get
    Set(value As String)
      m_strDocDescriptionText = value
    End Set
  End Property

  Public Property DocTitleText As String
    Get
      Return m_strDocTitleText
    End Get
    Set(value As String)
      m_strDocTitleText = value
    End Set
  End Property

  Public Property DocSnippetText As String
    Get
      Return m_strDocSnippetText
    End Get
    Set(ByVal value As String)
      m_strDocSnippetText = value
    End Set
  End Property
  Public Property WaymarkText As String
    Get
      Return m_strWaymarkText
    End Get
    Set(ByVal value As String)
      m_strWaymarkText = value
    End Set
  End Property

  Public Property FolderCreationCode As String
    Get
      Return m_strFolderCreationCode
    End Get
    Set(ByVal value As String)
      m_strFolderCreationCode = value
    End Set
  End Property
  Public Property FolderSnippetText As String
    Get
      Return m_strFolderSnippetText
    End Get
    Set(ByVal value As String)
      m_strFolderSnippetText = value
    End Set
  End Property
  ''' <summary>
  ''' Held as Int16, so only values from -32768 to 32767 fit. Converting a larger Integer to pass it
  ''' in throws OverflowException before the setter runs.
  ''' </summary>
  Public Property FolderSnippetLines As Int16
    Get
      Return m_nshtFolderSnippetLines
    End Get
    Set(ByVal value As Int16)
      m_nshtFolderSnippetLines = value
    End Set
  End Property
  Public Property DocSnippetLines As Int16
    Get
      Return m_nshtDocSnippetLines
    End Get
    Set(ByVal value As Int16)
      m_nshtDocSnippetLines = value
    End Set
  End Property
  Public Property DocumentOpen As Boolean
    Get
      Return m_bDocumentOpen
    End Get
    Set(ByVal value As Boolean)
      m_bDocumentOpen = value
    End Set
  End Property

  Public Property DocumentVisible As Boolean
    Get
      Return m_bDocumentVisible
    End Get
    Set(ByVal value As Boolean)
      m_bDocumentVisible = value
    End Set
  End Property

  Public Property FoldersOpen As Boolean
    Get
      Return m_bFoldersOpen
    End Get
    Set(ByVal value As Boolean)
      m_bFoldersOpen = value
    End Set
  End Property

  Public Property FoldersVisible As Boolean
    Get
      Return m_bFoldersVisible
    End Get
    Set(ByVal value As Boolean)
      m_bFoldersVisible = value
    End Set
  End Property

  Public Property FieldMappingScheme As String
    Get
      Return m_strFieldMappingScheme
    End Get
    Set(ByVal value As String)
      m_strFieldMappingScheme = value
    End Set
  End Property

  Public Property AttachedIconScheme As String
    Get
      Return m_strAttachedIconScheme
    End Get
    Set(ByVal value As String)
      m_strAttachedIconScheme = value
    End Set
  End Property


  Public Property UseIconScaling As Boolean
    Get
      Return m_bUseIconScaling
    End Get
    Set(ByVal value As Boolean)
      m_bUseIconScaling = value
    End Set
  End Property

  Public Property UseLabelScaling As Boolean
    Get
      Return m_bUseLabelScaling
    End Get
    Set(ByVal value As Boolean)
      m_bUseLabelScaling = value
    End Set
  End Property


  Public Property UseGabbitasLoringNames As Boolean
    Get
      Return m_bUseGabbitasLoringNames
    End Get
    Set(ByVal value As Boolean)
      m_bUseGabbitasLoringNames = value
    End Set
  End Property

  Public Property NormalLabelVisible As Boolean
    Get
      Return m_bNormalLabelVisible
    End Get
    Set(ByVal value As Boolean)
      m_bNormalLabelVisible = value
    End Set
  End Property
  Public Property NormalLabelScale As Decimal
    Get
      Return m_ndecNormalLabelScale
    End Get
    Set(ByVal value As Decimal)
      m_ndecNormalLabelScale = value
    End Set
  End Property

  Public Property UseHighlighting As Boolean
    Get
      Return m_bUseHighlighting
    End Get
    Set(ByVal value As Boolean)
      m_bUseHighlighting = value
    End Set
  End Property

  Public Property HighlightLabelVisible As Boolean
    Get
      Return m_bHighlightLabelVisible
    End Get
    Set(ByVal value As Boolean)
      m_bHighlightLabelVisible = value
    End Set
  End Property
  Public Property HighlightLabelScale As Decimal
    Get
      Return m_ndecHighlightLabelScale
    End Get
    Set(ByVal value As Decimal)
      m_ndecHighlightLabelScale = value
    End Set
  End Property

  ''' <summary>
  ''' Declared as Int32 while the field is declared Integer; both are the same type, so no
  ''' conversion takes place. There is no lower bound, so 0 or a negative value is stored as given.
  ''' </summary>
  Public Property LookAtAltitude As Int32
    Get
      Return m_intLookAtAltitude
    End Get
    Set(ByVal value As Int32)
      m_intLookAtAltitude = value
    End Set
  End Property

  Public Property LocationParseMode As Int32
    Get
      Return m_intLocationParseMode
    End Get
    Set(ByVal value As Int32)
      m_intLocationParseMode = value
    End Set
  End Property


  Public Property Range As Integer
    Get
      Return m_intRange
    End Get
    Set(ByVal value As Integer)
      m_intRange = value
    End Set
  End Property
  Public Property Tilt As Decimal
    Get
      Return m_ndecTilt
    End Get
    Set(ByVal value As Decimal)
      m_ndecTilt = value
    End Set
  End Property


  Public Property AltitudeMode As String
    Get
      Return m_strAltitudeMode
    End Get
    Set(ByVal value As String)
      m_strAltitudeMode = value
    End Set
  End Property

  Public Property GMapsMode As String
    Get
      Return m_strGMapsMode
    End Get
    Set(ByVal value As String)
      m_strGMapsMode = value
    End Set
  End Property


  ''' <summary>
  ''' Decimal keeps the exact decimal digits it is given, so 51.5 reads back as exactly 51.5. No
  ''' range check is made, so values beyond ±90 or ±180 are kept as set.
  ''' </summary>
  Public Property CentreLatitude As Decimal
    Get
      Return m_ndecCentreLatitude
    End Get
    Set(ByVal value As Decimal)
      m_ndecCentreLatitude = value
    End Set
  End Property
  Public Property CentreLongitude As Decimal
    Get
      Return m_ndecCentreLongitude
    End Get
    Set(ByVal value As Decimal)
      m_ndecCentreLongitude = value
    End Set
  End Property
  Public Property SpanLatitude As Decimal
    Get
      Return m_ndecSpanLatitude
    End Get
    Set(ByVal value As Decimal)
      m_ndecSpanLatitude = value
    End Set
  End Property

  Public Property SpanLongitude As Decimal
    Get
      Return m_ndecSpanLongitude
    End Get
    Set(ByVal value As Decimal)
      m_ndecSpanLongitude = value
    End Set
  End Property
  Public Property IconsFromFile As Boolean
    Get
      Return m_bIconsFromFile
    End Get
    Set(ByVal value As Boolean)
      m_bIconsFromFile = value
    End Set
  End Property

  ''' <summary>
  ''' A VB enum variable can hold any value of its underlying type, and the setter does not check
  ''' it, so a value with no named member can be stored here.
  ''' </summary>
  Public Property MapOutputStyle As EnumSets.MMOutStyle
    Get
      Return m_mmOutStyle
    End Get
    Set(ByVal value As EnumSets.MMOutStyle)
      m_mmOutStyle = value
    End Set
  End Property

  ''' <summary>
  ''' No minimum is applied, so after ClearScheme this reads 0 until a caller sets it.
  ''' </summary>
  Public Property FrameHeight As Integer
    Get
      Return m_intFrameHeight
    End Get
    Set(ByVal value As Integer)
      m_intFrameHeight = value
    End Set
  End Property

  Public Property FrameWidth As Integer
    Get
      Return m_intFrameWidth
    End Get
    Set(ByVal value As Integer)
      m_intFrameWidth = value
    End Set
  End Property

  Public Property OutputFolder As String
    Get
      Return m_strOutputFolder
    End Get
    Set(ByVal value As String)
      m_strOutputFolder = value
    End Set
  End Property

  Public Property OutFileType As Integer
    Get
      Return m_intOutFileType
    End Get
    Set(ByVal value As Integer)
      m_intOutFileType = value
    End Set
  End Property

  ''' <summary>
  ''' Declaring the setter parameter without ByVal means the same as ByVal, so the string reference
  ''' is stored as passed.
  ''' </summary>
  Public Property WaymarkDescriptionText As String
    Get
      Return m_strWaymarkDescriptionText
    End Get
    Set(value As String)
      m_strWaymarkDescriptionText = value
    End Set
  End Property

End Class
