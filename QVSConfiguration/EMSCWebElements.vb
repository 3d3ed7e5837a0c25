' ReSharper disable once CheckNamespace
Public Class EMSCWebElements

    ''' <summary>
    ''' These are fixed image file names shared by all callers. REGIONAL_SEISMICITY_DEPTH and
    ''' REGIONAL_SEISMICITY_MAG have no As clause, so their type comes from the string value.
    ''' </summary>
    Public Const WORLD_THUMB_IMG As String = "global.thumb.jpg"
    Public Const REGIONAL_LOCATION As String = "regional.jpg"
    Public Const LOCAL_LOCATION As String = "local.jpg"
    'normal These are the same as the Global webpage
    Public Const WIDE_SEISMICITY As String = "wide.seismicity.jpg"
    Public Const REGIONAL_SEISMICITY As String = "regional.seismicity.jpg"
    'not on the global map
    Public Const REGIONAL_SEISMICITY_DEPTH = "regional.seismicity.depth.jpg"
    Public Const REGIONAL_SEISMICITY_MAG = "regional.seismicity.mag.jpg"
    Public Const HISTORIC_TENSORS_EMMA As String = "EMMA.jpg"
    Public Const QUICK_MOMENT_TENSORS As String = "MT.jpg"
    Public Const POPULATION_MAP As String = "population.jpg"
    Public Const GROUND_VELOCITY As String = "pgv.jpg"
End Class
