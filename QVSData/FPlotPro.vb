' Defines the FPlotPro class, which holds a private PrintChart routine.
Option Strict On
Option Explicit On

Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class FPlotPro

	Private Sub PrintChart()

	End Sub

End Class
