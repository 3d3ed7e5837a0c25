' Stands in for System.Data.SqlServerCe.SqlCeDataAdapter (SQL Server Compact 4.0): fills a
' DataTable from a SqlCeCommand; Fill opens and closes a closed connection itself.
Imports System.Data.Common

Public Class SqlCeDataAdapter
    Inherits DbDataAdapter

    Public Sub New()
    End Sub

    Public Sub New(ByVal selectCommand As SqlCeCommand)
        MyBase.SelectCommand = selectCommand
    End Sub

    Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlCeConnection)
        MyBase.SelectCommand = New SqlCeCommand(selectCommandText, selectConnection)
    End Sub

    Public Shadows Property SelectCommand As SqlCeCommand
        Get
            Return DirectCast(MyBase.SelectCommand, SqlCeCommand)
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.SelectCommand = value
        End Set
    End Property
End Class
