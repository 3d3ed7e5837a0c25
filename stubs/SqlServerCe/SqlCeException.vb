' Stands in for System.Data.SqlServerCe.SqlCeException (SQL Server Compact 4.0): the error
' a database call throws; here it carries the SQLite error it wraps.
Imports System.Data.Common

Public Class SqlCeException
    Inherits DbException

    Friend Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class
