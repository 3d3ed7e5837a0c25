Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlServerCe

''' <summary>
''' The start of QVSData on a machine without databases: the first start creates ConfigDB.sdf
''' (MConfigCreate.CreateConfigDatabase), the next one QDCData.sdf (FCompactCreate, its Create
''' button). The program's message boxes are answered as a user would: OK to go on, No to the
''' Centennial download.
''' </summary>
<Collection("QVS databases")>
Public Class StartTests

    <Fact>
    Public Sub ConfigThenDataDatabaseAreCreatedWithTheirTablesAndSeedRows()
        Dim folder As String = New QVSEventsHandler.CommonApplicationData().ApplicationFolderPath
        Dim cfgFile As String = Path.Combine(folder, "ConfigDB.sdf")
        Dim qdcFile As String = Path.Combine(folder, "QDCData.sdf")
        If File.Exists(cfgFile) Then File.Delete(cfgFile)
        If File.Exists(qdcFile) Then File.Delete(qdcFile)

        ListTests.RunAnswering(Sub()
                                   Global.QVSData.MConfigCreate.CreateConfigDatabase()
                                   Using create As New Global.QVSData.FCompactCreate()
                                       create.Show()
                                       create.cmdCreateDB.PerformClick()
                                   End Using
                               End Sub, Sub(box) box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) {"OK", "No"}.Contains(b.Text.Replace("&", "")))?.PerformClick())

        Assert.Equal(1, Count(cfgFile, "SELECT COUNT(*) FROM ParameterValues WHERE ParameterID = 10190 AND ParameterName = 'StopOnErrorImporting'"))
        Assert.Equal(1, Count(cfgFile, "SELECT COUNT(*) FROM DataJobs WHERE DataClass = 'US07M1'"))
        For Each seeded As String In {"SystemMenus", "WebMenuTags", "AreaShapes", "PlotStore", "LissStore"}
            Assert.True(Count(cfgFile, "SELECT COUNT(*) FROM " & seeded) > 0, seeded)
        Next
        For Each table As String In {"tbl_USGSDataQVS", "tbl_EMSCDataQVS", "tbl_WaitReview", "tbl_QDFormerValues", "tbl_QuakeDataDeleted", "tbl_DiscardPairs", "tbl_IDNumbers"}
            Assert.Equal(0, Count(qdcFile, "SELECT COUNT(*) FROM " & table))
        Next
    End Sub

    ''' <summary>Job 66, the update check at start (vuc): 2.0.0.0 is newer than 1.10.0.0, the versions compared part by part.</summary>
    <Fact>
    Public Sub UpdateCheckComparesTheVersionsPartByPart()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "vuc") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        Dim versionFile As String = Path.Combine(Path.GetTempPath(), "qvsprover.txt")
        File.WriteAllLines(versionFile, {"2.0.0.0", "https://updates.example/QVSData%20Programs/QVSData_setup.exe"})
        Dim check As New Global.QVSData.vuc With {.CurrentVersion = "1.10.0.0", .VersionWebFile = New Uri(versionFile).AbsoluteUri, .ApplicationFolder = folder}
        Assert.True(check.NeedsUpgrade())
    End Sub

    Private Shared Function Count(sdf As String, sql As String) As Integer
        Using cn As New SqlCeConnection("Data Source=" & sdf & ";")
            cn.Open()
            Using cmd As New SqlCeCommand(sql, cn)
                Return Convert.ToInt32(cmd.ExecuteScalar())
            End Using
        End Using
    End Function
End Class
