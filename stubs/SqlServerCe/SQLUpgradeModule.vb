' Stands in for the outside module SQLCompactUpgrader.SQLUpgradeModule, which brought an older
' SQL CE file up to version 4.0. An SQLite file needs no upgrade: only a file that is not an
' SQLite database counts as a failed conversion.
Imports System.IO
Imports System.Data.SqlServerCe

Namespace Global.SQLCompactUpgrader

    Public Module SQLUpgradeModule

        Public SQLUpgradeConversionFailed As Boolean
        Public SQLUpgradeFailMessage As String = ""

        Public Sub EnsureVersion40(ByVal engine As SqlCeEngine, ByVal filename As String)
            SQLUpgradeConversionFailed = False
            SQLUpgradeFailMessage = ""
            Dim path As String = engine.FilePath
            Dim header(15) As Byte
            Dim n As Integer
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                n = fs.Read(header, 0, 16)
            End Using
            ' An empty file is an empty SQLite database.
            If n > 0 AndAlso (n < 16 OrElse Text.Encoding.ASCII.GetString(header) <> "SQLite format 3" & ChrW(0)) Then
                SQLUpgradeConversionFailed = True
                SQLUpgradeFailMessage = "The database " & filename & " is not an SQLite database and cannot be converted."
            End If
        End Sub

    End Module

End Namespace
