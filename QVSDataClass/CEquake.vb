''' <summary>
''' The earthquake type that QVSData's FImportMsgProcess declares its two variables as; they are never
''' used, so it has no members.
''' </summary>
Public Class CEquake
End Class
