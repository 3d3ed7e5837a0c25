' Stands in for System.Data.SqlServerCe.SqlCeParameterCollection (SQL Server Compact 4.0): the
' @name parameters of a command, held by the SQLite command underneath.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Public Class SqlCeParameterCollection
    Inherits DbParameterCollection

    Private ReadOnly m_inner As SqliteParameterCollection

    Friend Sub New(ByVal inner As SqliteParameterCollection)
        m_inner = inner
    End Sub

    Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As DbParameter
        Return m_inner.AddWithValue(parameterName, value)
    End Function

    Public Overrides Function Add(ByVal value As Object) As Integer
        Return m_inner.Add(value)
    End Function

    Public Overrides Sub AddRange(ByVal values As Array)
        m_inner.AddRange(values)
    End Sub

    Public Overrides Sub Clear()
        m_inner.Clear()
    End Sub

    Public Overrides Function Contains(ByVal value As Object) As Boolean
        Return m_inner.Contains(value)
    End Function

    Public Overrides Function Contains(ByVal value As String) As Boolean
        Return m_inner.Contains(value)
    End Function

    Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
        m_inner.CopyTo(array, index)
    End Sub

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return m_inner.Count
        End Get
    End Property

    Public Overrides Function GetEnumerator() As IEnumerator
        Return m_inner.GetEnumerator()
    End Function

    Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
        Return m_inner(index)
    End Function

    Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
        Return m_inner(parameterName)
    End Function

    Public Overrides Function IndexOf(ByVal value As Object) As Integer
        Return m_inner.IndexOf(value)
    End Function

    Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
        Return m_inner.IndexOf(parameterName)
    End Function

    Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
        m_inner.Insert(index, value)
    End Sub

    Public Overrides ReadOnly Property IsFixedSize As Boolean
        Get
            Return m_inner.IsFixedSize
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly As Boolean
        Get
            Return m_inner.IsReadOnly
        End Get
    End Property

    Public Overrides ReadOnly Property IsSynchronized As Boolean
        Get
            Return m_inner.IsSynchronized
        End Get
    End Property

    Public Overrides Sub Remove(ByVal value As Object)
        m_inner.Remove(value)
    End Sub

    Public Overrides Sub RemoveAt(ByVal index As Integer)
        m_inner.RemoveAt(index)
    End Sub

    Public Overrides Sub RemoveAt(ByVal parameterName As String)
        m_inner.RemoveAt(parameterName)
    End Sub

    Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
        m_inner(index) = value
    End Sub

    Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
        m_inner(parameterName) = value
    End Sub

    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return m_inner.SyncRoot
        End Get
    End Property
End Class
