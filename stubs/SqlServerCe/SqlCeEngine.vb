' Stands in for System.Data.SqlServerCe.SqlCeEngine (SQL Server Compact 4.0): creates and
' compacts the database file, here an SQLite file.
Imports System.IO
Imports Mono.Data.Sqlite

Public Class SqlCeEngine
    Implements IDisposable

    Private ReadOnly m_connectionString As String

    Public Sub New(ByVal connectionString As String)
        m_connectionString = connectionString
    End Sub

    Friend ReadOnly Property FilePath As String
        Get
            Return SqlCeSql.FilePath(m_connectionString)
        End Get
    End Property

    ' Makes a new, empty database file; SQL CE refuses a file that is already there.
    Public Sub CreateDatabase()
        Dim path As String = FilePath
        If File.Exists(path) Then Throw New SqlCeException("The database file already exists. [ File name = " & path & " ]", Nothing)
        SqliteConnection.CreateFile(path)
    End Sub

    ' Compacts the file in place (destConnection Nothing, as the callers pass it), as SQL CE does.
    Public Sub Compact(ByVal destConnection As String)
        Using cn As New SqliteConnection("Data Source=" & FilePath)
            cn.Open()
            Using cmd As New SqliteCommand("VACUUM", cn)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New SqlCeException(ex.Message, ex)
                End Try
            End Using
        End Using
    End Sub

    ' Holds nothing open between calls: each call opens and closes its own connection.
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
