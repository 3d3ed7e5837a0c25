Imports System.Drawing

''' <summary>
''' Supplies the small icons shown beside each source. ImageFromName maps stored names to the same
''' resources the named properties return, so keep both in step when adding an icon.
''' </summary>
Public Class ConfigImages

  ''' <summary>
  ''' Matching is case-insensitive because the name is lowered first. A Nothing name throws
  ''' NullReferenceException. Unknown names get the documents icon, the same one "documents"
  ''' returns, so the result cannot show whether the name was recognised.
  ''' </summary>
  Public Function ImageFromName(ByVal ImageName As String) As Bitmap
    '# Returns a bitmap based on the name of the image. If the image is not understood
    '# then a generic image is returned.
    Dim strName As String = ImageName.ToLower
    Dim bmMap As Bitmap = Nothing
    ' Every Case key must stay lowercase, since a key containing capitals can never match the
    ' lowered input.
    Select Case strName
      ' Cases are tried from top to bottom and the first match wins, so a key entered twice only
      ' ever reaches its first branch. For most keys the string is the lowered name of the
      ' property that returns the same resource, underscores included, e.g. "ATS_Logo" lowers to
      ' "ats_logo" and "GoogleEarth" to "googleearth". The branches noted below break that
      ' pattern.
      Case "ats_logo"
        bmMap = My.Resources.abovetopsecret
      Case "admin"
        bmMap = My.Resources.admin_16_nb
      Case "anss_logo"
        bmMap = My.Resources.anss
      Case "applications"
        bmMap = My.Resources.applications_16
      Case "calculator"
        bmMap = My.Resources.CalculatorHS
      Case "camera"
        bmMap = My.Resources.camera16
      Case "cdrom"
        bmMap = My.Resources.disc_media_16
      Case "clock"
        bmMap = My.Resources.clock_sml
      Case "computer"
        bmMap = My.Resources.computer_16
      Case "confirm"
        bmMap = My.Resources.confirm_16
      Case "copy"
        bmMap = My.Resources.copy_16
      Case "database"
        bmMap = My.Resources.Database_Active
      Case "documents"
        bmMap = My.Resources.documents_16
      ' The key follows the property EMSC_Logo, while the resource is named esmc_16. Search for
      ' both spellings when tracing where this icon comes from.
      Case "emsc_logo"
        bmMap = My.Resources.esmc_16
      Case "fcc_logo"
        bmMap = My.Resources.fcc_16
      Case "fourshared_logo"
        bmMap = My.Resources._4shared
      Case "geonet_logo"
        bmMap = My.Resources.nzgeonet
      Case "googleearth"
        bmMap = My.Resources.google_earth
      Case "graph"
        bmMap = My.Resources.Graph_16
      Case "harddisk"
        bmMap = My.Resources.hard_disk_16
      Case "helpicon"
        bmMap = My.Resources.help_16
      Case "indonesia"
        bmMap = My.Resources.indonesia
      Case "info"
        bmMap = My.Resources.info_16
      ' No property in this class returns this resource, so in this class this key is the only way
      ' to reach it.
      Case "iris_logo"
        bmMap = My.Resources.iris_edu
      Case "isthisthingon"
        bmMap = My.Resources.isthisthingon_16
      Case "mashup"
        bmMap = My.Resources.mashup
      Case "mila_iceland"
        bmMap = My.Resources.milaico
      ' Like "iris_logo", this resource has no property of its own. The key also lacks the "_logo"
      ' suffix used by keys such as "noaa_logo", so a lookup for "nasa_logo" falls through to the
      ' documents icon.
      Case "nasa16"
        bmMap = My.Resources.nasa_16
      ' The property NOAALogo lowers to "noaalogo", which matches no key. Passing the property's
      ' own name therefore gives the documents icon rather than this one.
      Case "noaa_logo"
        bmMap = My.Resources.noaa
      Case "notes"
        bmMap = My.Resources.notes_16
      Case "picture_frame"
        bmMap = My.Resources.picture_frame
      Case "picture_page"
        bmMap = My.Resources.pic_on_page
      Case "picture_image"
        bmMap = My.Resources.picture_image
      Case "pin_right"
        bmMap = My.Resources.PINRight16
      Case "potsdam"
        bmMap = My.Resources.gfzpotsdam
      Case "qvs_logo"
        bmMap = My.Resources.QVSLogo16
      Case "rsoe_logo"
        bmMap = My.Resources.rsoe_16
      Case "scienceblogs_logo"
        bmMap = My.Resources.scibloggs_16
      Case "search"
        bmMap = My.Resources.search_16_nb
      Case "smithsonian_volcano"
        bmMap = My.Resources.smithsonian_16
      Case "soho_logo"
        bmMap = My.Resources.sohowww
      Case "spaceweather_logo"
        bmMap = My.Resources.spaceweather
      Case "speaker"
        bmMap = My.Resources.Sound
      Case "sun"
        bmMap = My.Resources.sun_16
      ' The property returning this resource is ThaiSeismic, whose lowered name "thaiseismic" is
      ' not a key. Only "thailand" reaches this resource by name.
      Case "thailand"
        bmMap = My.Resources.thailand
      Case "text"
        bmMap = My.Resources.txt
      ' The property UserIcon lowers to "usericon", which has no underscore, so it misses this key
      ' and falls to Case Else.
      Case "user_icon"
        bmMap = My.Resources.user_16_nb
      Case "usgs_logo"
        bmMap = My.Resources.quakeusgs
      Case "vodafone_is"
        bmMap = My.Resources.vodafone_is
      Case "volcano_live"
        bmMap = My.Resources.volcanolive
      Case "web_icon"
        bmMap = My.Resources.web_16
      Case "webcam_icon"
        bmMap = My.Resources.webcam_16
      Case "webicorder_icon"
        bmMap = My.Resources.webicorder
      Case "webwhere_icon"
        bmMap = My.Resources.webwhere_16
      Case "wordpress_logo"
        bmMap = My.Resources.wordpress
      Case "worldclock_logo"
        bmMap = My.Resources.worldclock
      ' Ensures a bitmap is always assigned rather than Nothing.
      Case Else
        ' ToLower does not trim the name, so "" or a padded name such as " admin" also lands here
        ' and gets the documents icon.
        bmMap = My.Resources.documents_16
    End Select
    Return bmMap
  End Function
  ''' <summary>
  ''' Each property reads straight from My.Resources on every call, and nothing is cached in this
  ''' class. A new property is found by ImageFromName only if a Case key equal to its lowered name
  ''' is added there as well.
  ''' </summary>
  Public ReadOnly Property ATS_Logo() As Bitmap
    Get
      Return My.Resources.abovetopsecret
    End Get
  End Property
  Public ReadOnly Property Admin() As Bitmap
    Get
      Return My.Resources.admin_16_nb
    End Get
  End Property
  Public ReadOnly Property ANSS_Logo() As Bitmap
    Get
      Return My.Resources.anss
    End Get
  End Property
  Public ReadOnly Property Applications() As Bitmap
    Get
      Return My.Resources.applications_16
    End Get
  End Property
  Public ReadOnly Property Calculator() As Bitmap
    Get
      Return My.Resources.CalculatorHS
    End Get
  End Property
  Public ReadOnly Property Camera() As Bitmap
    Get
      Return My.Resources.camera16
    End Get
  End Property
  Public ReadOnly Property CDRom() As Bitmap
    Get
      Return My.Resources.disc_media_16
    End Get
  End Property

  Public ReadOnly Property Clock() As Bitmap
    Get
      Return My.Resources.clock_sml
    End Get
  End Property
  Public ReadOnly Property Computer() As Bitmap
    Get
      Return My.Resources.computer_16
    End Get
  End Property
  Public ReadOnly Property Confirm() As Bitmap
    Get
      Return My.Resources.confirm_16
    End Get
  End Property
  Public ReadOnly Property Copy() As Bitmap
    Get
      Return My.Resources.copy_16
    End Get
  End Property
  Public ReadOnly Property Database() As Bitmap
    Get
      Return My.Resources.Database_Active
    End Get
  End Property
  Public ReadOnly Property Documents() As Bitmap
    Get
      Return My.Resources.documents_16
    End Get
  End Property
  ''' <summary>
  ''' "EMSC_Logo" lowers to "emsc_logo", so the lookup by name and this property return the same
  ''' resource even though the resource name is spelled differently.
  ''' </summary>
  Public ReadOnly Property EMSC_Logo() As Bitmap
    Get
      Return My.Resources.esmc_16
    End Get
  End Property
  Public ReadOnly Property FCC_Logo() As Bitmap
    Get
      Return My.Resources.fcc_16
    End Get
  End Property
  Public ReadOnly Property Graph() As Bitmap
    Get
      Return My.Resources.Graph_16
    End Get
  End Property
  Public ReadOnly Property HardDisk() As Bitmap
    Get
      Return My.Resources.hard_disk_16
    End Get
  End Property
  Public ReadOnly Property HelpIcon() As Bitmap
    Get
      Return My.Resources.help_16
    End Get
  End Property
  ''' <summary>
  ''' Matches the "indonesia" key in ImageFromName.
  ''' </summary>
  Public ReadOnly Property Indonesia() As Bitmap
    Get
      Return My.Resources.indonesia
    End Get
  End Property
  Public ReadOnly Property Info() As Bitmap
    Get
      Return My.Resources.info_16
    End Get
  End Property
  Public ReadOnly Property Mashup() As Bitmap
    Get
      Return My.Resources.mashup
    End Get
  End Property
  Public ReadOnly Property Picture_Image() As Bitmap
    Get
      Return My.Resources.picture_image
    End Get
  End Property
  Public ReadOnly Property IsThisThingOn() As Bitmap
    Get
      Return My.Resources.isthisthingon_16
    End Get
  End Property
  Public ReadOnly Property GoogleEarth() As Bitmap
    Get
      Return My.Resources.google_earth
    End Get
  End Property
  Public ReadOnly Property Mila_Iceland() As Bitmap
    Get
      Return My.Resources.milaico
    End Get
  End Property
  ''' <summary>
  ''' Unlike most properties here, this name has no underscore before "Logo", which is why its
  ''' lowered form does not match the "noaa_logo" key.
  ''' </summary>
  Public ReadOnly Property NOAALogo() As Bitmap
    Get
      Return My.Resources.noaa
    End Get
  End Property
  Public ReadOnly Property Notes() As Bitmap
    Get
      Return My.Resources.notes_16
    End Get
  End Property
  Public ReadOnly Property GeoNet_Logo() As Bitmap
    Get
      Return My.Resources.nzgeonet
    End Get
  End Property
  Public ReadOnly Property Picture_Page() As Bitmap
    Get
      Return My.Resources.pic_on_page
    End Get
  End Property
  Public ReadOnly Property Picture_Frame() As Bitmap
    Get
      Return My.Resources.picture_frame
    End Get
  End Property
  Public ReadOnly Property Pin_Right() As Bitmap
    Get
      Return My.Resources.PINRight16
    End Get
  End Property
  Public ReadOnly Property Potsdam() As Bitmap
    Get
      Return My.Resources.gfzpotsdam
    End Get
  End Property
  Public ReadOnly Property USGS_Logo() As Bitmap
    Get
      Return My.Resources.quakeusgs
    End Get
  End Property
  Public ReadOnly Property QVS_Logo() As Bitmap
    Get
      Return My.Resources.QVSLogo16
    End Get
  End Property
  Public ReadOnly Property RSOE_Logo() As Bitmap
    Get
      Return My.Resources.rsoe_16
    End Get
  End Property
  ''' <summary>
  ''' Returns the same resource as the "thailand" key in ImageFromName.
  ''' </summary>
  Public ReadOnly Property ThaiSeismic() As Bitmap
    Get
      ' ImageFromName("ThaiSeismic") does not return this resource. Only the "thailand" key does.
      Return My.Resources.thailand
    End Get
  End Property
  Public ReadOnly Property ScienceBlogs_Logo() As Bitmap
    Get
      Return My.Resources.scibloggs_16
    End Get
  End Property
  Public ReadOnly Property Search() As Bitmap
    Get
      Return My.Resources.search_16_nb
    End Get
  End Property
  Public ReadOnly Property Smithsonian_Volcano() As Bitmap
    Get
      Return My.Resources.smithsonian_16
    End Get
  End Property
  Public ReadOnly Property SOHO_Logo() As Bitmap
    Get
      Return My.Resources.sohowww
    End Get
  End Property
  Public ReadOnly Property Speaker() As Bitmap
    Get
      Return My.Resources.Sound
    End Get
  End Property
  Public ReadOnly Property SpaceWeather_Logo() As Bitmap
    Get
      Return My.Resources.spaceweather
    End Get
  End Property
  Public ReadOnly Property Sun() As Bitmap
    Get
      Return My.Resources.sun_16
    End Get
  End Property
  Public ReadOnly Property Text() As Bitmap
    Get
      Return My.Resources.txt
    End Get
  End Property
  ''' <summary>
  ''' The lowered name "usericon" is not a key, so the name-based equivalent of this property is
  ''' "user_icon".
  ''' </summary>
  Public ReadOnly Property UserIcon() As Bitmap
    Get
      Return My.Resources.user_16_nb
    End Get
  End Property
  Public ReadOnly Property Vodafone_Is() As Bitmap
    Get
      Return My.Resources.vodafone_is
    End Get
  End Property
  Public ReadOnly Property Volcano_Live() As Bitmap
    Get
      Return My.Resources.volcanolive
    End Get
  End Property
  Public ReadOnly Property Web_Icon() As Bitmap
    Get
      Return My.Resources.web_16
    End Get
  End Property
  Public ReadOnly Property Webcam_Icon() As Bitmap
    Get
      Return My.Resources.webcam_16
    End Get
  End Property
  Public ReadOnly Property Webicorder_Icon() As Bitmap
    Get
      Return My.Resources.webicorder
    End Get
  End Property
  Public ReadOnly Property WebWhere_Icon() As Bitmap
    Get
      Return My.Resources.webwhere_16
    End Get
  End Property
  Public ReadOnly Property Wordpress_Logo() As Bitmap
    Get
      Return My.Resources.wordpress
    End Get
  End Property
  Public ReadOnly Property WorldClock_Logo() As Bitmap
    Get
      Return My.Resources.worldclock
    End Get
  End Property
  ''' <summary>
  ''' The lowered name "fourshared_logo" is a key, so lookups by this property's name resolve to the
  ''' same resource.
  ''' </summary>
  Public ReadOnly Property FourShared_Logo() As Bitmap
    Get
      Return My.Resources._4shared
    End Get
  End Property
  ''' <summary>
  ''' No key in ImageFromName returns this resource, so it is reachable only through this property.
  ''' Asking ImageFromName for it by name gives the documents icon.
  ''' </summary>
  Public ReadOnly Property Landscheidt_Logo() As Bitmap
    Get
      Return My.Resources.landscheidt
    End Get
  End Property
  ''' <summary>
  ''' Like Landscheidt_Logo, this has no ImageFromName key, and a lookup by name returns the
  ''' documents icon.
  ''' </summary>
  Public ReadOnly Property Haarp_Logo() As Bitmap
    Get
      Return My.Resources.haarp
    End Get
  End Property
End Class
