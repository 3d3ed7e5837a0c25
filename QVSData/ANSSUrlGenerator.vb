''' <summary>
''' The ANSS catalogue query settings of the ANSS import's collection tab, the way
''' QVSConfiguration.EMSCUrlGenerator holds the EMSC query's: only the end day is set so far.
''' </summary>
Public Class ANSSUrlGenerator
    Public Property EndDayString As String = ""
End Class
