''' <summary>
''' Error sections the configuration class gives as the ErrorSection of a ClassErrorData.
''' </summary>
Public Class Enums
    Public Enum ErrorNumber As Integer
        ''' <summary>A parameter or data-table read of the configuration database failed.</summary>
        QvsParamClassFail = 110
    End Enum
End Class
