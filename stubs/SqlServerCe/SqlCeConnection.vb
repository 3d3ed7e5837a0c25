' Stands in for System.Data.SqlServerCe.SqlCeConnection (SQL Server Compact 4.0): an .sdf file
' is opened as an SQLite database through Mono.Data.Sqlite.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Public Class SqlCeConnection
    Inherits DbConnection

    Private ReadOnly m_inner As New SqliteConnection()
    Friend TransactionDepth As Integer

    Public Sub New(ByVal connectionString As String)
        Me.ConnectionString = connectionString
    End Sub

    Friend ReadOnly Property Inner As SqliteConnection
        Get
            Return m_inner
        End Get
    End Property

    Public Overrides Property ConnectionString As String = ""

    Public Overrides ReadOnly Property Database As String
        Get
            Return ""
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return SqlCeSql.FilePath(ConnectionString)
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            ' ServerVersion here gives the SQLite library's version string, unlike SQL Server
            ' Compact, which reports the version of its own engine.
            Return SqliteConnection.SQLiteVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return m_inner.State
        End Get
    End Property

    Public Overrides Sub Open()
        If m_inner.State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
        Dim path As String = SqlCeSql.FilePath(ConnectionString)
        ' SQL CE opens only a file that exists (SqlCeEngine.CreateDatabase makes it).
        If Not File.Exists(path) Then Throw New SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " & path & " ]", Nothing)
        m_inner.ConnectionString = "Data Source=" & path
        Try
            m_inner.Open()
        Catch ex As SqliteException
            Throw New SqlCeException(ex.Message, ex)
        End Try
        TransactionDepth = 0
    End Sub

    Public Overrides Sub Close()
        m_inner.Close()
        TransactionDepth = 0
    End Sub

    Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
        Return New SqlCeTransaction(Me, isolationLevel)
    End Function

    Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
        Throw New NotSupportedException()
    End Sub

    Protected Overrides Function CreateDbCommand() As DbCommand
        Dim cmd As New SqlCeCommand()
        cmd.Connection = Me
        Return cmd
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            Close()
            m_inner.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Runs transaction statements the SQL CE classes issue themselves.
    Friend Sub RunRaw(ByVal sql As String)
        Using cmd As New SqliteCommand(sql, m_inner)
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Using
    End Sub
End Class
