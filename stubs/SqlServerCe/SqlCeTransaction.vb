' Stands in for System.Data.SqlServerCe.SqlCeTransaction and CommitMode (SQL Server Compact 4.0).
' SQL CE nests transactions on one connection; SQLite does that with savepoints.
Imports System.Data.Common

Public Enum CommitMode
    Immediate = 1
End Enum

Public Class SqlCeTransaction
    Inherits DbTransaction

    Private ReadOnly m_conn As SqlCeConnection
    Private ReadOnly m_level As IsolationLevel
    Private ReadOnly m_depth As Integer
    Private m_done As Boolean

    Friend Sub New(ByVal conn As SqlCeConnection, ByVal level As IsolationLevel)
        m_conn = conn
        m_level = level
        m_depth = conn.TransactionDepth
        conn.RunRaw(If(m_depth = 0, "BEGIN", "SAVEPOINT sqlce" & m_depth))
        conn.TransactionDepth = m_depth + 1
    End Sub

    Public Overrides Sub Commit()
        Finish(If(m_depth = 0, "COMMIT", "RELEASE sqlce" & m_depth))
    End Sub

    ' Every SQLite commit reaches the file before it returns, as CommitMode.Immediate asks.
    Public Overloads Sub Commit(ByVal mode As CommitMode)
        Commit()
    End Sub

    Public Overrides Sub Rollback()
        Finish(If(m_depth = 0, "ROLLBACK", "ROLLBACK TO sqlce" & m_depth & ";RELEASE sqlce" & m_depth))
    End Sub

    Private Sub Finish(ByVal sql As String)
        If m_done Then Throw New InvalidOperationException("This transaction has already been committed or rolled back.")
        m_done = True
        m_conn.TransactionDepth = m_depth
        m_conn.RunRaw(sql)
    End Sub

    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return m_level
        End Get
    End Property

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return m_conn
        End Get
    End Property
End Class
