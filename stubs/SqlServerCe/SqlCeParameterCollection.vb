' Stands in for System.Data.SqlServerCe.SqlCeParameterCollection (SQL Server Compact 4.0): the
' @name parameters of a command, held by the SQLite command underneath.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Public Class SqlCeParameterCollection
    Private ReadOnly m_inner As SqliteParameterCollection

    Friend Sub New(ByVal inner As SqliteParameterCollection)
        m_inner = inner
    End Sub

    Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As DbParameter
        Return m_inner.AddWithValue(parameterName, value)
    End Function
End Class
