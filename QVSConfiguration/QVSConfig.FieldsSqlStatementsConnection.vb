Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports SQLCompactUpgrader.SQLUpgradeModule

Partial Public Class QVSConfig
    ''' <summary>
    ''' Supplies the folder paths used both for moving the configuration store and for the import
    ''' folder.
    ''' </summary>
    Dim classCAPF As CommonApplicationData = New CommonApplicationData
    ''' <summary>
    ''' Read after each SelectRowsIntoDataTable call to decide whether the returned table has rows
    ''' to use.
    ''' </summary>
    Private m_bHasData As Boolean = False
    Private m_bDataError As Boolean = False
    Private m_strErrorMessage As String = ""
    Private m_bParameterMissing As Boolean = False
    ''' <summary>
    ''' Collects ClassErrorData entries from the constructor and connection setup; callers test
    ''' e.Count after a query that returns no data.
    ''' </summary>
    Dim e As List(Of ClassErrorData) = New List(Of ClassErrorData)
    Private m_listImgParams As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Filled by callers before FixQuakeID, which needs exactly three pairs and empties the list
    ''' whether or not it uses them.
    ''' </summary>
    Private m_listParamPairs As List(Of CfgLists.TT) = New List(Of CfgLists.TT)
    ''' <summary>
    ''' Folder that must hold ConfigDB.sdf; while it is blank, CreateNewConnection builds no
    ''' connection string and opens nothing.
    ''' </summary>
    Private m_strServerPath As String = ""
    Dim m_bConfigUpgradeRequired As Boolean = False


#Region "SQL Statements"
    ''' <summary>
    ''' The text ends inside an open quote, so whatever is appended must supply the QuakeID value
    ''' and its closing quote.
    ''' </summary>
    Private Function QuakeExists(ByVal DataJobClass As String) As String
        Dim strTableName As String = DataTableFromClass(DataJobClass)
        Return "SELECT QuakeID,NetworkSource,DateTimeAsString,Magnitude, AutoID FROM " & strTableName & " WHERE QuakeID = '"
    End Function
    ''' <summary>
    ''' Ends after SET, so the assignments and any WHERE clause are appended to the table name
    ''' chosen by DataTableFromClass.
    ''' </summary>
    Private Function EditQuakeDetails(ByVal DataJobClass As String) As String
        Dim strTableName As String = DataTableFromClass(DataJobClass)
        Return "UPDATE " & strTableName & " SET "
    End Function
    ''' <summary>
    ''' Ends with a space so a WHERE clause can be appended directly.
    ''' </summary>
    Private Function QuakeExistsFuzzy(ByVal DataJobClass As String) As String
        Dim strTableName As String = DataTableFromClass(DataJobClass)
        Return "SELECT QuakeID,NetworkSource,DateTimeAsString,Magnitude, AutoID FROM " & strTableName & " "
    End Function
    Private Function LocationsOnlyList(ByVal DataJobClass As String) As String
        Dim strTableName As String = DataTableFromClass(DataJobClass)
        Return "SELECT DISTINCT Location FROM " & strTableName & " ORDER BY Location"
    End Function
    ''' <summary>
    ''' The table name is placed straight after the BaseDisplayFields text, and the statement stops
    ''' at "WHERE Location " for the caller to add the comparison.
    ''' </summary>
    Private Function QuakesByLocation(ByVal DataJobClass As String) As String
        Dim strSQL As String
        Dim strTableName As String = DataTableFromClass(DataJobClass)
        strSQL = BaseDisplayFields()
        Return strSQL & strTableName & " WHERE Location "
    End Function
    Private Function FixQuakeID(ByVal DataJobClass As String) As String
        Dim strTableName As String = ""
        Dim strSQL As New Text.StringBuilder("")
        Dim strThisPair As New CfgLists.TT

        strTableName = DataTableFromClass(DataJobClass)
        ' Pair 0 is the column to set, pair 1 the first match, and pair 2 a second match whose
        ' value is written unquoted, so it must be numeric text. Any other count gives an empty
        ' string.
        If m_listParamPairs.Count = 3 Then
            strSQL.Append("UPDATE " & strTableName)
            strThisPair = m_listParamPairs.Item(0)
            strSQL.Append(" SET " & strThisPair.FirstEntry & " = '" & SqlLiteralText(strThisPair.SecondEntry) & "'")
            strThisPair = m_listParamPairs.Item(1)
            strSQL.Append(" WHERE (" & strThisPair.FirstEntry & " = '" & SqlLiteralText(strThisPair.SecondEntry) & "'")
            strThisPair = m_listParamPairs.Item(2)
            strSQL.Append(" AND " & strThisPair.FirstEntry & " = " & strThisPair.SecondEntry & ")")
        End If
        ' Cleared on every call, so stale pairs never carry over into the next statement.
        m_listParamPairs.Clear()
        Return strSQL.ToString
    End Function
    ''' <summary>
    ''' A Nothing value gives an empty string; otherwise each quote is doubled, so it's becomes
    ''' it''s and stays inside one SQL literal.
    ''' </summary>
    Private Function SqlLiteralText(ByVal Value As Object) As String
        Dim strValue As String = CStr(Value)
        If strValue Is Nothing Then
            Return ""
        End If
        Return strValue.Replace("'", "''")
    End Function
    Private Function ANSSCSVDataInsert() As String
        Return ""
    End Function
    ''' <summary>
    ''' Only the last dot counts. For C:\a\plot.gif, InStrRev returns the 1-based position 5 in
    ''' plot.gif, so Substring(0, 4) gives plot and Substring(5) gives gif. A name with no dot is
    ''' returned whole for either flag.
    ''' </summary>
    Private Function FileOrExtensionFromPath(ByVal PathAndFileName As String, ByVal ExtractExtension As Boolean) As String
        Dim sTemp As String
        Dim FileOrExt As String = ""
        Dim Idx As Integer = 0
        sTemp = NameFromPathAndFilename(PathAndFileName, False)
        Idx = InStrRev(sTemp, ".")
        If Idx > 0 Then
            If Not ExtractExtension Then
                FileOrExt = sTemp.Substring(0, Idx - 1)
            Else
                FileOrExt = sTemp.Substring(Idx)
            End If
        Else
            FileOrExt = sTemp
        End If
        Return FileOrExt
    End Function
    ''' <summary>
    ''' A backslash is used if the path has one; otherwise a forward slash is used. For x/y/z.gif
    ''' the last slash is at 1-based position 4, so the path part is x/y and the file part is z.gif,
    ''' without the separator in either case.
    ''' </summary>
    Private Function NameFromPathAndFilename(ByVal PathAndFileName As String, ByVal ExtractPath As Boolean) As String
        Dim Idx As Integer = 0
        Dim slchar As String
        Dim PathOrFile As String = ""
        slchar = "\"
        If Not PathAndFileName.Contains(slchar) Then
            slchar = "/"
        End If
        If PathAndFileName.Contains(slchar) Then
            Idx = InStrRev(PathAndFileName, slchar)
            If Idx > 0 Then
                If ExtractPath Then
                    PathOrFile = PathAndFileName.Substring(0, Idx - 1)
                Else
                    PathOrFile = PathAndFileName.Substring(Idx)
                End If
            Else
                PathOrFile = PathAndFileName
            End If
        Else
            ' With neither separator, the input comes back unchanged whichever part was asked for.
            PathOrFile = PathAndFileName
        End If
        Return PathOrFile
    End Function
#End Region
    Public Function ApplicationImportFolder() As String
        Dim AppFolder As String
        ' If ApplicationFolderPath throws, the import folder falls back to My Documents.
        Try
            AppFolder = classCAPF.ApplicationFolderPath & "\QVS Data Folder\Import"
        Catch ex As Exception
            AppFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End Try
        Return AppFolder
    End Function
    Public Function SystemImportFolder() As String
        Return My.Computer.FileSystem.SpecialDirectories.Temp
    End Function
    Private Sub CreateNewConnection()
        Dim ConnectString As String = ""
        Dim bCfgDBUpgraded As Boolean = False
        Try
            If m_strServerPath.Trim > "" Then
                ConnectString = "Data Source=" & m_strServerPath & "\ConfigDB.sdf;Encrypt Database=False;Max Database Size=4091;Persist Security Info=False;Max Buffer Size=1024;Password='';"
            Else
                ConnectString = ""
            End If
            If ConnectString.Trim > "" Then
                ' Nothing is opened when the database file is absent, and no error is recorded for
                ' that case.
                If My.Computer.FileSystem.FileExists(m_strServerPath & "\ConfigDB.sdf") Then
                    Try
                        ' The file is passed through EnsureVersion40 before any connection is
                        ' made, so a connection is only ever opened on a file that the upgrade
                        ' step reports as converted.
                        Using se As New SqlCeEngine("Data Source=" & m_strServerPath & "\ConfigDB.sdf")
                            SQLCompactUpgrader.SQLUpgradeModule.EnsureVersion40(se, m_strServerPath & "\ConfigDB.sdf")
                        End Using
                        ' A reported conversion failure is logged and leaves bCfgDBUpgraded False,
                        ' which skips opening the connection.
                        If SQLCompactUpgrader.SQLUpgradeModule.SQLUpgradeConversionFailed Then
                            eNew = New ClassErrorData(604523, 108, SQLUpgradeFailMessage, "1A657F3B2800AA859CB1", "Conversion engine")
                            e.Add(eNew)
                        Else
                            bCfgDBUpgraded = True
                        End If
                    Catch ex As Exception
                        eNew = New ClassErrorData(604529, 109, ex.Message, "1A657F3B2800AA859CB1", ex.Source, ex.StackTrace)
                        e.Add(eNew)
                    End Try
                    ' The connection is opened only after a successful upgrade; every failure path
                    ' leaves it unopened here and adds an entry to e.
                    If bCfgDBUpgraded Then
                        cnnConfig = New SqlCeConnection(ConnectString)
                        cnnConfig.Open()
                    End If
                End If
            End If
        Catch ex As Exception
            eNew = New ClassErrorData(604539, 112, ex.Message, "1A657F3B2800AA859CB1", ex.Source, ex.StackTrace)
            e.Add(eNew)
        End Try
    End Sub
    Public Sub New()
        Dim ConfigPath As String = ""
        ConfigPath = classCAPF.ApplicationOldFolderPath
        ' Migration runs only when the old location still has ConfigDB.sdf.
        If My.Computer.FileSystem.FileExists(ConfigPath & "\ConfigDB.sdf") Then
            ConfigPath = classCAPF.ApplicationFolderPath
            Try
                ' An existing database in the new folder is never overwritten; in that case none
                ' of the old files or folders are copied or deleted.
                If Not My.Computer.FileSystem.FileExists(ConfigPath & "\ConfigDB.sdf") Then
                    ' The database is copied before the old one is deleted, so a failed copy jumps
                    ' to the outer Catch with the original still in place.
                    My.Computer.FileSystem.CopyFile(classCAPF.ApplicationOldFolderPath & "\ConfigDB.sdf", classCAPF.ApplicationFolderPath & "\ConfigDB.sdf")
                    Try
                        My.Computer.FileSystem.DeleteFile(classCAPF.ApplicationOldFolderPath & "\ConfigDB.sdf")
                    Catch ex As Exception
                        ' Delete failures are logged and the migration carries on, so the old
                        ' copies may remain alongside the new ones.
                        eNew = New ClassErrorData(0, "Old config delete error: " & ex.Message, "New")
                        e.Add(eNew)
                    End Try
                    ' Overwrite is True, so files of the same name already in the new data folder
                    ' are replaced.
                    My.Computer.FileSystem.CopyDirectory(classCAPF.ApplicationOldFolderPath & "\QVS Data Folder", classCAPF.ApplicationFolderPath & "\QVS Data Folder", True)
                    Try
                        My.Computer.FileSystem.DeleteDirectory(classCAPF.ApplicationOldFolderPath & "\QVS Data Folder", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As Exception
                        eNew = New ClassErrorData(0, "Old QVS Data Folder delete error: " & ex.Message, "New")
                        e.Add(eNew)
                    End Try
                    ' TauP and MapIcons are moved only if they exist in the old folder; a missing
                    ' one is skipped silently.
                    If My.Computer.FileSystem.DirectoryExists(classCAPF.ApplicationOldFolderPath & "\TauP") Then
                        My.Computer.FileSystem.CopyDirectory(classCAPF.ApplicationOldFolderPath & "\Taup", classCAPF.ApplicationFolderPath & "\Taup", True)
                        Try
                            My.Computer.FileSystem.DeleteDirectory(classCAPF.ApplicationOldFolderPath & "\TauP", FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Catch ex As Exception
                            eNew = New ClassErrorData(0, "Old Taup Folder delete error: " & ex.Message, "New")
                            e.Add(eNew)
                        End Try
                    End If
                    If My.Computer.FileSystem.DirectoryExists(classCAPF.ApplicationOldFolderPath & "\MapIcons") Then
                        My.Computer.FileSystem.CopyDirectory(classCAPF.ApplicationOldFolderPath & "\MapIcons", classCAPF.ApplicationFolderPath & "\MapIcons", True)
                        Try
                            My.Computer.FileSystem.DeleteDirectory(classCAPF.ApplicationOldFolderPath & "\MapIcons", FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Catch ex As Exception
                            eNew = New ClassErrorData(0, "Old MapIcons Folder delete error: " & ex.Message, "New")
                            e.Add(eNew)
                        End Try
                    End If
                End If
            Catch ex As Exception
                eNew = New ClassErrorData(0, "Config migration copy error: " & ex.Message, "New")
                e.Add(eNew)
                m_strServerPath = classCAPF.ApplicationFolderPath
            End Try
        End If
        ' Set on every path, so the connection is always attempted against the new folder, whether
        ' migration ran, was skipped or failed.
        m_strServerPath = classCAPF.ApplicationFolderPath
        CreateNewConnection()
    End Sub
    Dim iconDataClass As MapIconData = New MapIconData
End Class
