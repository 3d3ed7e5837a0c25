''' <summary>
''' Declares a class whose body has no members and no explicit base type.
''' </summary>
Public Class FDashBoard

End Class
