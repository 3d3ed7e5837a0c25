Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("QVSConfiguration.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _4shared() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4shared", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property abovetopsecret() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("abovetopsecret", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property admin_16_nb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("admin_16_nb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property anss() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("anss", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property applications_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("applications_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalculatorHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CalculatorHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camera16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clock_sml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clock_sml", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property computer_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("computer_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property confirm_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("confirm_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property copy_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Database_Active() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Database_Active", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disc_media_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disc_media_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property documents_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("documents_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property esmc_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("esmc_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fcc_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fcc_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gfzpotsdam() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gfzpotsdam", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property google_earth() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("google_earth", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Graph_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Graph_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property haarp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("haarp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hard_disk_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hard_disk_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property indonesia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("indonesia", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iris_edu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iris_edu", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property isthisthingon_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("isthisthingon_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property landscheidt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("landscheidt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mashup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mashup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property milaico() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("milaico", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nasa_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nasa_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property noaa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("noaa", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property notes_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("notes_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nzgeonet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nzgeonet", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pic_on_page() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_on_page", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picture_frame() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picture_frame", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picture_image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picture_image", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PINRight16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PINRight16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quakeusgs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("quakeusgs", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QVSLogo16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QVSLogo16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rsoe_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rsoe_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property scibloggs_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scibloggs_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property search_16_nb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_16_nb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property smithsonian_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smithsonian_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sohowww() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sohowww", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Sound() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sound", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property spaceweather() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("spaceweather", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sun_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sun_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property thailand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("thailand", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property txt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("txt", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_16_nb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("user_16_nb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property vodafone_is() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vodafone_is", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property volcanolive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcanolive", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property web_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("web_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property webcam_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("webcam_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property webicorder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("webicorder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property webwhere_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("webwhere_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property WindowsHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WindowsHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wordpress() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wordpress", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property worldclock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("worldclock", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
