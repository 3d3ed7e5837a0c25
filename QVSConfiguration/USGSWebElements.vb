''' <summary>
''' Collects fixed file names as public string constants, so callers share one spelling of each name
''' instead of repeating literals. The extensions show what is named: XML event, origin and phase
''' data, a PDF, PNG, JPG and GIF images, HTML tables, a text summary and fault files. Each value is
''' a Const, so it is compiled into the calling code, and callers in other assemblies must be
''' rebuilt after a change.
''' </summary>
Public Class USGSWebElements

    Public Const EVENT_DATA_XML As String = "event-data.xml"
    Public Const ORIGIN_FILE As String = "origin-data-file.xml"
    Public Const PHASE_DATA_XML As String = "phase-data.xml"
    Public Const ONEPAGER_PDF As String = "onepager-file.pdf"
    Public Const EXPOSURE_IMG As String = "exposure-image.png"
    Public Const CITIES As String = "nearby-cities-address.html"
    Public Const ALERT_ECON_IMG As String = "alertecon-image.png"
    Public Const ALERT_FATAL_IMG As String = "alertfatal-image.png"
    Public Const TECTONIC_SUMMARY_TEXT As String = "tectonic-text.txt"
    Public Const EXPOSURE_SMALL_IMG As String = "exposure-small-image.png"
    Public Const EXPOSURE_LEGEND_IMG As String = "exposure-legend-image.png"
    Public Const ALERT_ECON_SMALL_IMG As String = "alertecon-small-image.png"
    Public Const ALERT_FATAL_SMALL_IMG As String = "alertfatal-small-image.png"
    Public Const ALERT_ECON_SMALLER_IMG As String = "alertecon-smaller-image.png"
    Public Const ALERT_FATAL_SMALLER_IMG As String = "alertfatal-smaller-image.png"
    Public Const ALERT_SPONGE_SMALL_IMG As String = "alert-spong-small-image.png"
    Public Const HISTORICAL_EVENTS_IMG As String = "historical-events-image.png"
    ''' <summary>
    ''' KMZ is the zipped packaging of KML, so these two constants name fault files in the plain and
    ''' the compressed form.
    ''' </summary>
    Public Const FAULT_KML As String = "fault-kml-file.kml"
    Public Const FAULT_KMZ As String = "fault-kmz-file.kmz"
    Public Const TV_MAP As String = "tv-map.jpg"
    Public Const SHAKE_INTENSITY_MAP As String = "shake-map.jpg"
    Public Const TV_MAP_BARE As String = "tv-map-bare.jpg"
    Public Const COM_INTENSITY_MAP As String = "community-intensity-map.jpg"
    Public Const TRAVEL_TIMES_HTML As String = "travel-times-table.html"
    Public Const TRAVEL_TIMES_IMG As String = "travel-times-image.gif"
    Public Const PAGER_SMALL_WORLD As String = "pager_location_small_world.png"
    Public Const DIST_INTENSITY_ATTEN As String = "distance-intensity-attenuation.jpg"
    Public Const ACCELERATION_MAP As String = "acceleration-map.jpg"
    Public Const VELOCITY_MAP As String = "velocity-map.jpg"


End Class
