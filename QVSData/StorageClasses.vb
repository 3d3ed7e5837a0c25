''' <summary>
''' Gives each StorageClasses instance one lazily created USGSHolding, which wraps a replaceable
''' EQJob reference whose quake list can be cleared without dropping the job.
''' </summary>
Public Class StorageClasses
    Private USGSstore As USGSHolding = Nothing

    Public Sub New()
    End Sub

    Public Function USGS() As USGSHolding
        'Only available in a webPage like National Map
        If USGSstore Is Nothing Then
            USGSstore = New USGSHolding()
        End If
        Return (USGSstore)
    End Function

End Class 'StorageClasses

Public Class USGSHolding
    Private USGSQuakes As QVSDataClass.EQJob

    Public Sub ClearStore()
        ' Does nothing when no job is assigned; otherwise calls Clear on the job's Quakes() result
        ' and keeps the job reference itself.
        If USGSQuakes IsNot Nothing Then USGSQuakes.Quakes().Clear()
    End Sub

    Public Property USGSQuakeStore() As QVSDataClass.EQJob
        Get
            Return USGSQuakes
        End Get
        Set(value As QVSDataClass.EQJob)
            USGSQuakes = value
        End Set
    End Property

End Class 'USGSHolding
