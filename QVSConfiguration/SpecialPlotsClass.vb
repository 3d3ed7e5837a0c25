''' <summary>
''' Stores one plot's code, details and output settings in independent fields behind plain get/set
''' properties. The settings fall into five groups: six PSV Int16 values with an activation flag,
''' main image output, a second scaled image ("Pic2"), and a thumbnail. No property checks its value
''' or changes any other field, so flags such as PSVActivated or ThumbnailON do not clear or lock
''' their related values. A new instance starts with every number at 0, every flag False and every
''' string empty, and the class has no reset method.
''' </summary>
Public Class SpecialPlotsClass
  Private m_strPlotCode As String = ""
  Private m_strPlotDetails As String = ""

  ''' <summary>
  ''' This flag and the six PSV values are stored separately; turning it off leaves PSV01 to PSV06
  ''' as they were.
  ''' </summary>
  Private m_bPSVActive As Boolean = False
  Private m_nshtPSV01 As Int16 = 0
  Private m_nshtPSV02 As Int16 = 0
  Private m_nshtPSV03 As Int16 = 0
  Private m_nshtPSV04 As Int16 = 0
  Private m_nshtPSV05 As Int16 = 0
  Private m_nshtPSV06 As Int16 = 0
  ''' <summary>
  ''' Main image settings. Height and width are Int16 and default to 0, so a caller that never sets
  ''' them reads a 0 by 0 size.
  ''' </summary>
  Private m_bMonoMain As Boolean = False
  Private m_nshtMainOutType As Int16 = 0
  Private m_nshtMainHeight As Int16 = 0
  Private m_nshtMainWidth As Int16 = 0
  Private m_strMainFolder As String = ""

  ''' <summary>
  ''' Second-image settings. The scaled flag and the scaled value are separate, so the value can be
  ''' nonzero while scaling is off.
  ''' </summary>
  Private m_bP2ScaledOutput As Boolean = False
  Private m_nshtP2ScaledOutValue As Int16 = 0
  Private m_bP2Mono As Boolean = False
  Private m_nshtP2OutType As Int16 = 0
  Private m_strP2Folder As String = ""

  ''' <summary>
  ''' Thumbnail switches. ThumbFromImage2 and ThumbInMainFolder can both be True alongside any
  ''' ThumbFolder, because nothing here decides between them.
  ''' </summary>
  Private m_bUseThumb As Boolean = False
  Private m_bFromImage2 As Boolean = False
  Private m_bUseMainFolder As Boolean = False

  ''' <summary>
  ''' Thumbnail output settings that apply to ThumbnailON. Like all other fields, they stay set even
  ''' when it is False.
  ''' </summary>
  Private m_nshtThumbScaledValue As Int16 = 0
  Private m_bThumbMono As Boolean = False
  Private m_strThumbFolder As String = ""
  Private m_nshtThumbOutType As Int16 = 0

  ''' <summary>
  ''' Stores and returns the string exactly as given, including Nothing, even though the field
  ''' starts as an empty string.
  ''' </summary>
  Public Property PlotCode() As String
    Get
      Return m_strPlotCode
    End Get
    Set(ByVal value As String)
      m_strPlotCode = value
    End Set
  End Property

  Public Property PlotDetails() As String
    Get
      Return m_strPlotDetails
    End Get
    Set(ByVal value As String)
      m_strPlotDetails = value
    End Set
  End Property
  ''' <summary>
  ''' Only this flag changes; the PSV values keep whatever was last assigned.
  ''' </summary>
  Public Property PSVActivated() As Boolean
    Get
      Return m_bPSVActive
    End Get
    Set(ByVal value As Boolean)
      m_bPSVActive = value
    End Set
  End Property
  ''' <summary>
  ''' PSV01 to PSV06 each hold one Int16 from -32768 to 32767. Converting a wider value to pass it
  ''' in throws OverflowException.
  ''' </summary>
  Public Property PSV01() As Int16
    Get
      Return m_nshtPSV01
    End Get
    Set(ByVal value As Int16)
      m_nshtPSV01 = value
    End Set
  End Property

  Public Property PSV02() As Int16
    Get
      Return m_nshtPSV02
    End Get
    Set(ByVal value As Int16)
      m_nshtPSV02 = value
    End Set
  End Property

  Public Property PSV03() As Int16
    Get
      Return m_nshtPSV03
    End Get
    Set(ByVal value As Int16)
      m_nshtPSV03 = value
    End Set
  End Property

  Public Property PSV04() As Int16
    Get
      Return m_nshtPSV04
    End Get
    Set(ByVal value As Int16)
      m_nshtPSV04 = value
    End Set
  End Property

  Public Property PSV05() As Int16
    Get
      Return m_nshtPSV05
    End Get
    Set(ByVal value As Int16)
      m_nshtPSV05 = value
    End Set
  End Property
  Public Property PSV06() As Int16
    Get
      Return m_nshtPSV06
    End Get
    Set(ByVal value As Int16)
      m_nshtPSV06 = value
    End Set
  End Property
  Public Property MainMonochrome() As Boolean
    Get
      Return m_bMonoMain
    End Get
    Set(ByVal value As Boolean)
      m_bMonoMain = value
    End Set
  End Property
  Public Property MainOutType() As Int16
    Get
      Return m_nshtMainOutType
    End Get
    Set(ByVal value As Int16)
      m_nshtMainOutType = value
    End Set
  End Property
  ''' <summary>
  ''' No minimum is enforced, so 0 or negative sizes are stored as given.
  ''' </summary>
  Public Property MainHeight() As Int16
    Get
      Return m_nshtMainHeight
    End Get
    Set(ByVal value As Int16)
      m_nshtMainHeight = value
    End Set
  End Property
  Public Property MainWidth() As Int16
    Get
      Return m_nshtMainWidth
    End Get
    Set(ByVal value As Int16)
      m_nshtMainWidth = value
    End Set
  End Property

  Public Property MainFolder() As String
    Get
      Return m_strMainFolder
    End Get
    Set(ByVal value As String)
      m_strMainFolder = value
    End Set
  End Property
  Public Property Pic2Scaled() As Boolean
    Get
      Return m_bP2ScaledOutput
    End Get
    Set(ByVal value As Boolean)
      m_bP2ScaledOutput = value
    End Set
  End Property
  ''' <summary>
  ''' Kept even while Pic2Scaled is False.
  ''' </summary>
  Public Property Pic2ScaledValue() As Int16
    Get
      Return m_nshtP2ScaledOutValue
    End Get
    Set(ByVal value As Int16)
      m_nshtP2ScaledOutValue = value
    End Set
  End Property
  Public Property Pic2Monochrome() As Boolean
    Get
      Return m_bP2Mono
    End Get
    Set(ByVal value As Boolean)
      m_bP2Mono = value
    End Set
  End Property
  Public Property Pic2OutType() As Int16
    Get
      Return m_nshtP2OutType
    End Get
    Set(ByVal value As Int16)
      m_nshtP2OutType = value
    End Set
  End Property

  Public Property Pic2Folder() As String
    Get
      Return m_strP2Folder
    End Get
    Set(ByVal value As String)
      m_strP2Folder = value
    End Set
  End Property
  ''' <summary>
  ''' Only this flag changes; the thumbnail source, folder, scale, mono and type fields are not
  ''' cleared when it is set to False.
  ''' </summary>
  Public Property ThumbnailON() As Boolean
    Get
      Return m_bUseThumb
    End Get
    Set(ByVal value As Boolean)
      m_bUseThumb = value
    End Set
  End Property
  Public Property ThumbFromImage2() As Boolean
    Get
      Return m_bFromImage2
    End Get
    Set(ByVal value As Boolean)
      m_bFromImage2 = value
    End Set
  End Property
  Public Property ThumbInMainFolder() As Boolean
    Get
      Return m_bUseMainFolder
    End Get
    Set(ByVal value As Boolean)
      m_bUseMainFolder = value
    End Set
  End Property
  ''' <summary>
  ''' Int16 value with no range check, so 0 is accepted and is also the default.
  ''' </summary>
  Public Property ThumbScaledValue() As Int16
    Get
      Return m_nshtThumbScaledValue
    End Get
    Set(ByVal value As Int16)
      m_nshtThumbScaledValue = value
    End Set
  End Property
  Public Property ThumbMonochrome() As Boolean
    Get
      Return m_bThumbMono
    End Get
    Set(ByVal value As Boolean)
      m_bThumbMono = value
    End Set
  End Property

  Public Property ThumbFolder() As String
    Get
      Return m_strThumbFolder
    End Get
    Set(ByVal value As String)
      m_strThumbFolder = value
    End Set
  End Property
  Public Property ThumbOutType() As Int16
    Get
      Return m_nshtThumbOutType
    End Get
    Set(ByVal value As Int16)
      m_nshtThumbOutType = value
    End Set
  End Property


End Class
