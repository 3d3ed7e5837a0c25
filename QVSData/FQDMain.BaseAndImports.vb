Imports QVSConfiguration.Configuration
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports MireZa.EnumerationClass
Imports QVSInformation
Imports QVSDataClass.EnumerationClass
Imports QVSCommonRoutines.Functions
Imports QVSMapping

Imports System.Drawing.Imaging

Imports QVSData.QuakesSubs

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

End Class
