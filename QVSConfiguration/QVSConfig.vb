' Translates between data class codes, file source keys and data table names, builds the display
' lists of data tables, and reads menu, data job and image job settings from a SQL Server Compact
' configuration store. Menu and data job reads go through SelectRowsIntoDataTable, and the shared
' m_bHasData flag, also exposed as ActionSucceeded, is read right after each of those queries to
' decide whether rows came back. Image and seismograph getters share one cached list,
' m_listImgParams, which ValidateImageParams refills through ImageJobsParameters whenever a
' different image class is asked for. The connection kept in cnnConfig is released by
' DropConnection.
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.Runtime.InteropServices

Partial Public Class QVSConfig
    '*****************************************************************
    'Title  :   Configuration Class
    'Written:   17 December 2009
    'Descrip:   Configuration Class
    '*****************************************************************

    Private cPV As CParamValues
    ''' <summary>
    ''' Connection reported by Connected and closed by DropConnection; Connected looks only at
    ''' whether this field holds an object, not at whether the connection is open.
    ''' </summary>
    Private cnnConfig As SqlServerCe.SqlCeConnection

    Private Const APP_TITLE As String = "QVS Configuration Class"

    Private eNew As ClassErrorData

    ''' <summary>
    ''' These codes act both as class codes that DataTableFromClass maps to the former-values and
    ''' deleted-data tables and as the results DataClassFromTableName gives for those tables, so
    ''' both directions stay in step through one constant.
    ''' </summary>
    Private Const TBL_QDFV As String = "QDFV"
    Private Const TBL_QDDV As String = "QDDV"

#Region "Properties"

    Public ReadOnly Property ApplicationDataFolder() As String
        Get
            Return classCAPF.ApplicationFolderPath
        End Get
    End Property

    Public ReadOnly Property OldApplicationDataFolder() As String
        Get
            Return classCAPF.ApplicationOldFolderPath
        End Get
    End Property

    'generates data table name from class name
    Public Function DataTableFromClass(ByVal JobClass As String) As String
        ' Starts empty, so any class without a case below falls through the Select and the caller
        ' receives an empty string instead of a table name.
        Dim cValue As String = ""
        Select Case JobClass
            Case "AUST"
                cValue = "tbl_GSAUDataQVS"
            Case "EMSC"
                cValue = "tbl_EMSCDataQVS"
            Case "ESPANA"
                cValue = "tbl_SPAINDataQVS"
            ' GFZ and GFZP share one table, and the reverse lookup yields GFZP, so GFZ becomes
            ' GFZP after a round trip through both functions.
            Case "GFZP", "GFZ"
                cValue = "tbl_GFZPDataQVS"
            Case "GRNOA"
                cValue = "tbl_GRNOADataQVS"
            Case "ICE"
                cValue = "tbl_ICEDataQVS"
            Case "IRAN"
                cValue = "tbl_IRANDataQVS"
            Case "JMA"
                cValue = "tbl_JMADataQVS"
            Case "NEWZ"
                cValue = "tbl_GNTNZDataQVS"
            Case "NRCAN"
                cValue = "tbl_NRCANDataQVS"
            ' TEMP has its own table, the one offered in the table lists.
            Case "TEMP"
                cValue = "tbl_TEMPDataQVS"
            Case "TURK"
                cValue = "tbl_TURKDataQVS"
            Case "TAIW"
                cValue = "tbl_TAIWDataQVS"
            Case "BGSUK"
                cValue = "tbl_BGSDataQVS"
            ' Six US codes share the USGS table, so this mapping is many-to-one: US30M2 gives
            ' tbl_USGSDataQVS, and DataClassFromTableName turns that back into US07M1, not US30M2.
            Case "US30M2", "US30M4", "US07M1", "US07M2", "US07M4", "USGS"
                cValue = "tbl_USGSDataQVS"
            Case TBL_QDFV
                cValue = "tbl_QDFormerValues"           'added (v 3.0.38) 20 oct 2011
            Case TBL_QDDV
                cValue = "tbl_QuakeDataDeleted"         'added (v 3.0.38) 20 oct 2011

            Case "ANSS"
                cValue = "tbl_ANSSDataQVS"
            Case "CENT"
                cValue = "tbl_CENTDataQVS"
        End Select
        ' An empty result means the class was not recognised, so callers need to check for it
        ' before putting the value into SQL.
        Return cValue
    End Function

    'acquires the appropriate data class for the import
    Public Function DataClassFromTableName(ByVal TableName As String) As String
        ' Inverse of DataTableFromClass for the tables listed here; names without a case, such as
        ' tbl_TEMPDataQVS or the LDSN, UTAH and WASH tables that DataTableList offers, return an
        ' empty string.
        Dim cValue As String = ""
        Select Case TableName
            Case "tbl_GSAUDataQVS"
                cValue = "AUST"
            Case "tbl_EMSCDataQVS"
                cValue = "EMSC"
            Case "tbl_SPAINDataQVS"
                cValue = "ESPANA"
            Case "tbl_GFZPDataQVS"
                cValue = "GFZP"
            Case "tbl_GRNOADataQVS"
                cValue = "GRNOA"
            Case "tbl_ICEDataQVS"
                cValue = "ICE"
            Case "tbl_IRANDataQVS"
                cValue = "IRAN"
            Case "tbl_JMADataQVS"
                cValue = "JMA"
            Case "tbl_GNTNZDataQVS"
                cValue = "NEWZ"
            Case "tbl_NRCANDataQVS"
                cValue = "NRCAN"
            Case "tbl_TURKDataQVS"
                cValue = "TURK"
            Case "tbl_TAIWDataQVS"
                cValue = "TAIW"
            Case "tbl_BGSDataQVS"
                cValue = "BGSUK"
            Case "tbl_USGSDataQVS"
                ' Where several classes share a table only one class can be returned, so US07M1
                ' stands in for all six US codes.
                cValue = "US07M1"
            Case "tbl_QDFormerValues"
                cValue = TBL_QDFV
            Case "tbl_QuakeDataDeleted"
                cValue = TBL_QDDV

                '....v1.1 modifications included
            Case "tbl_ANSSDataQVS"
                cValue = "ANSS"
            Case "tbl_CENTDataQVS"
                cValue = "CENT"
        End Select
        Return cValue
    End Function


    Public Function DataTableNameFromFileSource(ByVal FileSource As String) As String
        ' Only the seven source keys below, all written in lower case, produce a table name;
        ' anything else, including an empty string, returns an empty string.
        Dim cValue As String = ""
        Select Case FileSource
            Case "usgs"
                cValue = "tbl_USGSDataQVS"
            Case "emsc"
                cValue = "tbl_EMSCDataQVS"
            Case "newz"
                cValue = "tbl_GNTNZDataQVS"
            Case "vedur"
                cValue = "tbl_ICEDataQVS"
            Case "grnoa"
                cValue = "tbl_GRNOADataQVS"
            Case "jma"
                cValue = "tbl_JMADataQVS"
            Case "cana"
                cValue = "tbl_NRCANDataQVS"
        End Select
        Return cValue
    End Function

    ''' <summary>
    ''' Pairs display text with a table name for table pickers, in a fixed order: the block up to
    ''' USGS Data is alphabetical by display text, and the later tables follow it.
    ''' </summary>
    Public Function DataTableList(Optional ByVal WithNoSelection As Boolean = False) As List(Of CfgLists.TT)
        'last update: 21 nov 2009

        'last update- corrected errors in table names
        Dim cValue As New List(Of CfgLists.TT)
        ' The optional placeholder carries an empty table name and shifts every real entry up by
        ' one, so Australian Data is index 0 without it and index 1 with it.
        If WithNoSelection Then
            cValue.Add(New CfgLists.TT("<not selected>", ""))
        End If


        cValue.Add(New CfgLists.TT("Australian Data", "tbl_GSAUDataQVS"))
        cValue.Add(New CfgLists.TT("BGS Data", "tbl_BGSDataQVS"))
        cValue.Add(New CfgLists.TT("Canadian Data", "tbl_NRCANDataQVS"))
        cValue.Add(New CfgLists.TT("European Data", "tbl_EMSCDataQVS"))
        cValue.Add(New CfgLists.TT("Greek Data", "tbl_GRNOADataQVS"))
        cValue.Add(New CfgLists.TT("Icelandic Data", "tbl_ICEDataQVS"))
        cValue.Add(New CfgLists.TT("Iranian Data", "tbl_IRANDataQVS"))
        cValue.Add(New CfgLists.TT("Japanese Data", "tbl_JMADataQVS"))
        cValue.Add(New CfgLists.TT("Lamont-Doherty [LD]", "tbl_LDSNDataQVS"))
        cValue.Add(New CfgLists.TT("New Zealand Data", "tbl_GNTNZDataQVS"))
        cValue.Add(New CfgLists.TT("Potsdam Data", "tbl_GFZPDataQVS"))
        cValue.Add(New CfgLists.TT("Spanish Data", "tbl_SPAINDataQVS"))
        cValue.Add(New CfgLists.TT("Taiwan Data", "tbl_TAIWDataQVS"))
        cValue.Add(New CfgLists.TT("Turkish Data", "tbl_TURKDataQVS"))
        cValue.Add(New CfgLists.TT("Uni of Utah [UU]", "tbl_UTAHDataQVS"))
        cValue.Add(New CfgLists.TT("Uni of Washington [UW]", "tbl_WASHDataQVS"))
        cValue.Add(New CfgLists.TT("USGS Data", "tbl_USGSDataQVS"))

        'added for v 4.6 release 16/05/2013
        cValue.Add(New CfgLists.TT("ANSS Data", "tbl_ANSSDataQVS"))
        ' These entries come after USGS Data, so from here on the list is no longer alphabetical
        ' and callers that rely on positions must take that into account.
        cValue.Add(New CfgLists.TT("Centennial Data", "tbl_CENTDataQVS"))
        cValue.Add(New CfgLists.TT("TEMP Data Table", "tbl_TEMPDataQVS"))

        Return cValue
    End Function


    ''' <summary>
    ''' A shorter list for the ANSS import that always begins with the empty-valued placeholder, so
    ''' index 0 never names a table and the five tables sit at indexes 1 to 5.
    ''' </summary>
    Public Function ANSSImportDataTableList() As List(Of CfgLists.TT)
        'last update: 16 may 2013
        Dim cValue As New List(Of CfgLists.TT)
        cValue.Add(New CfgLists.TT("<not selected>", ""))

        cValue.Add(New CfgLists.TT("ANSS Data", "tbl_ANSSDataQVS"))
        cValue.Add(New CfgLists.TT("Lamont-Doherty [LD]", "tbl_LDSNDataQVS"))
        cValue.Add(New CfgLists.TT("TEMP Data Table", "tbl_TEMPDataQVS"))
        cValue.Add(New CfgLists.TT("Uni of Utah [UU]", "tbl_UTAHDataQVS"))
        cValue.Add(New CfgLists.TT("Uni of Washington [UW]", "tbl_WASHDataQVS"))

        Return cValue
    End Function

    ''' <summary>
    ''' Reads whatever the last query left in m_bHasData, so it describes only the most recent call
    ''' and is meaningful only when read straight after it.
    ''' </summary>
    Public ReadOnly Property ActionSucceeded() As Boolean
        Get
            Return m_bHasData
        End Get
    End Property

    Public ReadOnly Property Connected() As Boolean
        Get
            If cnnConfig IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Function ConfigErrors() As List(Of ClassErrorData)
        Return e
    End Function


#End Region

#Region "Manage Connection"

    Public Sub DropConnection()
        'last updated: 25 nov 2010

        'drops an open connection when it is no longer required
        Try
            ' The null check skips a connection that was never assigned; any exception from Close
            ' or Dispose is caught and discarded, so this method does not throw.
            If cnnConfig IsNot Nothing Then
                cnnConfig.Close()
                cnnConfig.Dispose()
            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region


#Region "Web Menu"

    ''' <summary>
    ''' Each public getter passes a two-letter prefix that picks one menu group by the start of
    ''' MenuIdentifier: CW, QW, WC, VW, SW, TW and DW go to GetWebMenuTags, while CU, QU, VU and SU
    ''' go to GetUserMenuTags, which leaves out suspended items.
    ''' </summary>
    Public Function GetClimateWebMenuTags() As List(Of CfgLists.T3B2)
        Return GetWebMenuTags("CW")
    End Function

    Public Function GetClimateUserMenuTags() As List(Of CfgLists.T3B2)
        Return GetUserMenuTags("CU")
    End Function

    Public Function GetQuakeWebMenuTags() As List(Of CfgLists.T3B2)
        Return GetWebMenuTags("QW")
    End Function

    Public Function GetQuakeUserMenuTags() As List(Of CfgLists.T3B2)
        Return GetUserMenuTags("QU")
    End Function

    Public Function GetVolcanoCamMenuTags() As List(Of CfgLists.T3B2)
        Return GetWebMenuTags("WC")
    End Function


    Public Function GetVolcanoWebMenuTags() As List(Of CfgLists.T3B2)
        Return GetWebMenuTags("VW")
    End Function

    Public Function GetVolcanoUserMenuTags() As List(Of CfgLists.T3B2)
        Return GetUserMenuTags("VU")
    End Function

    Public Function GetSolarWebMenuTags() As List(Of CfgLists.T3B2)
        Return GetWebMenuTags("SW")
    End Function

    Public Function GetSolarUserMenuTags() As List(Of CfgLists.T3B2)
        Return GetUserMenuTags("SU")
    End Function

    Public Function GetToolWebMenuTags() As List(Of CfgLists.T3B2)
        Return GetWebMenuTags("TW")
    End Function

    Public Function GetDataWebMenuTags() As List(Of CfgLists.T3B2)
        Return GetWebMenuTags("DW")
    End Function

    Private Function GetWebMenuTags(ByVal FilterLetter As String) As List(Of CfgLists.T3B2)
        'added (v 4.0.44) 30 sep 2012

        'returns list array with web menu items
        Dim lst As New List(Of CfgLists.T3B2)
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        ' LIKE with a trailing % matches every identifier that begins with the filter, for example
        ' 'QW%', and ORDER BY keeps them in identifier order; suspended rows are kept, so callers
        ' receive the Suspended flag and decide themselves.
        dt = SelectRowsIntoDataTable("SELECT MenuIdentifier,MenuURL,MenuDetail,MenuIcon,Substituted,Suspended FROM WebMenuTags WHERE MenuIdentifier LIKE '" & FilterLetter & "%' ORDER BY MenuIdentifier")
        ' When the query reports no rows the loop is skipped and an empty list is returned, so
        ' callers never receive Nothing.
        If ActionSucceeded Then
            'main items
            For Each dr In dt.Rows
                lst.Add(New CfgLists.T3B2(CStr(dr("MenuIdentifier")), CStr(dr("MenuURL")), CStr(dr("MenuDetail")), CStr(dr("MenuIcon")), CBool(dr("Substituted")), CBool(dr("Suspended"))))
            Next
        End If
        Return lst
    End Function

    Private Function GetUserMenuTags(ByVal FilterLetter As String) As List(Of CfgLists.T3B2)
        'added (v 4.0.44) 30 sep 2012

        'returns list array with web menu items
        Dim lst As New List(Of CfgLists.T3B2)
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        ' Same query as GetWebMenuTags with Suspended = 0 added, so suspended items never reach
        ' the user menus and each returned entry carries False in its Suspended argument.
        dt = SelectRowsIntoDataTable("SELECT MenuIdentifier,MenuURL,MenuDetail,MenuIcon,Substituted,Suspended FROM WebMenuTags WHERE MenuIdentifier LIKE '" & FilterLetter & "%' AND Suspended = 0 ORDER BY MenuIdentifier")
        If ActionSucceeded Then
            'main items
            For Each dr In dt.Rows
                lst.Add(New CfgLists.T3B2(CStr(dr("MenuIdentifier")), CStr(dr("MenuURL")), CStr(dr("MenuDetail")), CStr(dr("MenuIcon")), CBool(dr("Substituted")), CBool(dr("Suspended"))))
            Next
        End If
        Return lst
    End Function


    Public Function ReturnMenuAttachPoints() As DataTable
        ' Returns every attachment point row; the overload below issues the same query when
        ' NoSIAItems is False.
        Return SelectRowsIntoDataTable("SELECT * FROM AttachPoints")
    End Function

    Public Function ReturnMenuAttachPoints(ByVal NoSIAItems As Boolean) As DataTable
        'last update: 27 nov 2010

        'returns a data table with all attachment points for added menu items
        Dim Command As String = ""
        If NoSIAItems = False Then
            Command = "SELECT * FROM AttachPoints"
        Else
            ' Excludes only rows whose TableName is MySIAItems; every other attachment point is
            ' still returned.
            Command = "SELECT * FROM AttachPoints WHERE TableName <> 'MySIAItems'"
        End If
        Return SelectRowsIntoDataTable(Command)
    End Function


    ''' <summary>
    ''' DataTableName goes into the SQL as given, so it has to be the name of an existing menu
    ''' table; rows at MenuLevel 1 come back in Ordinal order.
    ''' </summary>
    Public Function ReturnTopLevelForTable(ByVal DataTableName As String) As DataTable
        'last update- 26 nov 2009

        Return SelectRowsIntoDataTable("SELECT * FROM " & DataTableName & " WHERE MenuLevel = 1 ORDER BY Ordinal")
    End Function

    Public Function ReturnSubLevelForTable(ByVal DataTableName As String, ByVal KeyName As String, ByVal MenuLevel As Integer) As DataTable
        ' Finds children by key prefix at one level: KeyName File with MenuLevel 2 gives MenuLevel
        ' = 2 AND Keyname LIKE 'File%'. Single quotes in KeyName are doubled, so a key such as
        ' it's stays inside the literal.
        Return SelectRowsIntoDataTable("SELECT * FROM " & DataTableName & " WHERE MenuLevel = " & MenuLevel.ToString & " AND Keyname LIKE '" & Replace(KeyName, "'", "''") & "%' ORDER BY Ordinal")
    End Function


    Public Function ReturnUnattachedItems() As DataTable
        Return SelectRowsIntoDataTable("SELECT * FROM UnattachedMenus ORDER BY MenuText")

    End Function

    Public Function SystemRootMenus() As DataTable
        ' IsRoot = 1 picks the top-level system menus, and SystemSubMenus reads the others with
        ' IsRoot = 0.
        Return SelectRowsIntoDataTable("SELECT * FROM SystemMenus WHERE IsRoot = 1 ORDER BY Ordinal")
    End Function

    Public Function SystemSubMenus(ByVal nodeName As String) As DataTable
        ' Child menus are matched by nodeName prefix, with quotes doubled in the same way as in
        ' ReturnSubLevelForTable.
        Return SelectRowsIntoDataTable("SELECT * FROM SystemMenus WHERE IsRoot = 0 AND nodeName LIKE '" & Replace(nodeName, "'", "''") & "%' ORDER BY Ordinal")
    End Function

    Public Function MenuItemExists(ByVal ParentTable As String, ByVal KeyName As String, ByVal MenuLevel As Integer) As Boolean
        Dim dt As New DataTable
        ' Unlike the sub-level query, this matches KeyName anywhere in Keyname ('%key%'), so Open
        ' also matches ReOpen; the answer is m_bHasData after the query, and the rows in dt are
        ' never examined.
        dt = SelectRowsIntoDataTable("SELECT * FROM " & ParentTable & " WHERE MenuLevel = " & MenuLevel.ToString & " AND Keyname LIKE '%" & Replace(KeyName, "'", "''") & "%' ORDER BY Ordinal")
        Return m_bHasData
    End Function

#End Region


    Public Function DataJobsParameter(ByVal DataClass As String, ByVal ParameterRequired As EnumSets.DataJobParams) As String
        Dim cValue As String = ""
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing

        Dim sbSQL As New StringBuilder("")
        Try
            ' Blank or whitespace-only classes skip the query and return an empty string; a
            ' DataClass of Nothing throws inside the Try and also ends up as an empty string
            ' through the Catch.
            If DataClass.Trim > "" Then
                'build command
                sbSQL.Append("SELECT AddDays,BaseURL,DatedDownload,DateFormat,IncomingFileName,IncomingName,IncomingExtension,PartFormat1,")
                ' The column order of this SELECT is a contract with EnumSets.DataJobParams,
                ' because the enum value is later used as a column position; inserting or
                ' reordering columns changes which setting each enum member returns.
                sbSQL.Append("PartFormat2,PartFormat3,Initialised,MasterJob,OutputFolder,PhysicalFile,SecondaryURL,Seek0,Seek1,Seek2,Seek3,")
                sbSQL.Append("Seek4,Seek5,Seek6,Seek7,Seek8,Seek9,SeekTerminator,StoreUnzipAs,Suspended,ZippedFile,ZipType,")
                sbSQL.Append("IgnoreInClassList,JobTicks FROM DataJobs WHERE DataClass = '")
                ' Apostrophes are doubled so that a class name containing one stays a single SQL
                ' string literal.
                sbSQL.Append(DataClass.Replace("'", "''"))
                sbSQL.Append("'")
                dt = SelectRowsIntoDataTable(sbSQL.ToString)
                If m_bHasData Then
                    ' Only the first row is used, so if the same DataClass appears more than once
                    ' the extra rows are ignored.
                    dr = dt.Rows(0)
                    If ParameterRequired = EnumSets.DataJobParams.djpAllItems Then
                        'return all values from the row
                        For Each dc As DataColumn In dt.Columns
                            ' Each value is converted with ToString and followed by a tab in
                            ' SELECT order; with the 32 selected columns the result holds 31 tabs
                            ' once the final one is cut off.
                            cValue = cValue & dr.Item(dc).ToString & vbTab
                        Next
                        cValue = cValue.Substring(0, cValue.Length - 1)     'truncate final tab
                    Else
                        Select Case ParameterRequired
                            ' These four columns come back as the strings True or False and are
                            ' turned into 1 or 0; anything other than exactly True, including the
                            ' empty string from a DBNull, becomes 0.
                            Case EnumSets.DataJobParams.djpInitialised, EnumSets.DataJobParams.djpPhysicalFile, EnumSets.DataJobParams.djpSuspended, EnumSets.DataJobParams.djpZippedFile
                                ' The enum member indexes the row by position, not by name, so
                                ' each member's numeric value has to match its column's place in
                                ' the SELECT above.
                                cValue = dr(ParameterRequired).ToString
                                If cValue = "True" Then
                                    cValue = "1"
                                Else
                                    cValue = "0"
                                End If
                            Case Else
                                cValue = dr(ParameterRequired).ToString
                        End Select
                    End If
                    dr = Nothing
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as an out-of-range column position, becomes an empty string, which
            ' callers cannot tell apart from a setting that is blank.
            cValue = ""
        Finally
            ' The table is cleared and disposed on every path, including after a failure; the
            ' needed value has already been copied into cValue before this runs.
            If dt IsNot Nothing Then
                dt.Clear()
                dt.Dispose()
            End If
        End Try

        Return cValue
    End Function

#Region "image Downloads and Seismo Downloads"

    ''' <summary>
    ''' Every image and seismo getter reads a fixed slot of the cached list, so these slots are
    ''' bound to the order in which ImageJobsParameters fills it. Inserting or moving a field shifts
    ''' every later slot. Only this getter and the folder, prefix and suffix getters trim their
    ''' result.
    ''' </summary>
    Public Function ImageBaseURL(ByVal ImageClass As String) As String
        ' The cache is made current for ImageClass first, so this and every getter below always
        ' reads values for the class it was asked about.
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpBaseurl).ToString.Trim
    End Function

    Public Function ImageDatedTargetFile(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        ' None of these getters has a Try, so a slot whose value CBool, CInt or CDec cannot
        ' convert throws InvalidCastException straight to the caller.
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpDatedTargetFile))
    End Function

    Public Function ImageDatedTargetFolder(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpDatedTargetFolder))
    End Function

    Public Function ImageDatedURLFile(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpDatedFile))
    End Function

    Public Function ImageDatedURLFolder(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpDatedFolder))
    End Function

    Public Function ImageDelayOffset(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        ' CInt rounds a fractional stored value to the nearest whole number, with halves going to
        ' the even one, so 2.5 gives 2 and 3.5 gives 4.
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpAdvDelay))
    End Function

    Public Function ImageEndHour(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpEndhour))
    End Function

    Public Function ImageSourceOffset(ByVal ImageClass As String) As Decimal
        Call ValidateImageParams(ImageClass)
        ' CDec keeps fractional offsets such as 1.5 intact, whereas the CInt getters round them.
        Return CDec(m_listImgParams(EnumSets.ImageJobParams.ijpSourceOffset))
    End Function


    Public Function ImageTargetOffset(ByVal ImageClass As String) As Decimal
        Call ValidateImageParams(ImageClass)
        Return CDec(m_listImgParams(EnumSets.ImageJobParams.ijpTargetOffset))
    End Function

    Public Function ImageInitialised(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpInitialised))
    End Function

    Public Function ImageLapseTime(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpLapsetime))
    End Function

    Public Function ImageNumScrapeImages(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpScrapeimages))
    End Function

    Public Function ImageOutputFolder(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpOutputfolder).ToString.Trim
    End Function


    Public Function ImagePrefix(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpPrefix).ToString.Trim
    End Function

    Public Function ImagePrefix2(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpPrefix2).ToString.Trim
    End Function

    Public Function imageSuffix(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpSuffix).ToString.Trim
    End Function

    Public Function ImageStartHour(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpStarthour))
    End Function

    Public Function ImageScrapeSeek(ByVal ScrapeIndex As Integer, ByVal ImageClass As String) As String
        Dim cValue As String = ""
        Call ValidateImageParams(ImageClass)
        ' Only indexes 1 to 4 map to seek slots; any other index returns an empty string, although
        ' the cache is still refreshed first.
        Select Case ScrapeIndex
            Case 1
                cValue = m_listImgParams(EnumSets.ImageJobParams.ijpScrapeseek1).ToString
            Case 2
                cValue = m_listImgParams(EnumSets.ImageJobParams.ijpScrapeseek2).ToString
            Case 3
                cValue = m_listImgParams(EnumSets.ImageJobParams.ijpScrapeseek3).ToString
            Case 4
                cValue = m_listImgParams(EnumSets.ImageJobParams.ijpScrapeseek4).ToString
        End Select
        Return cValue
    End Function


    Public Function ImageScrapeType(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        ' The stored type is lower-cased, so callers compare against lower-case names whatever
        ' case the value was saved in.
        Return m_listImgParams(EnumSets.ImageJobParams.ijpScrapetype).ToString.ToLower
    End Function

    Public Function ImageSecondaryURL(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpSecondaryurl).ToString
    End Function

    Public Function ImageSourceFile(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpSourcefile).ToString
    End Function

    Public Function ImageSuspended(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpSuspended))
    End Function

    Public Function ImageTempScrapeFile(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return m_listImgParams(EnumSets.ImageJobParams.ijpTempscrapefile).ToString
    End Function

    Public Function ImageURLContainsFile(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpUrlcontainsfile))
    End Function

    Public Function ImageURLScrapeRequired(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpUrlscrapeneeded))
    End Function

    ''' <summary>
    ''' True when either the URL or the target dated flag is set; both getters run every time, and
    ''' since both ask for the same class only the first of them can trigger a reload.
    ''' </summary>
    Public Function UsesDatedValues(ByVal imageClass As String) As Boolean
        Dim bValue As Boolean = False
        With Me
            If .ImageUseURLDates(imageClass) Then bValue = True
            If .ImageUseTargetDates(imageClass) Then bValue = True
        End With
        Return bValue
    End Function

    Public Function ImageUseTargetDates(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpUseTargetDates))
    End Function

    Public Function ImageUseURLDates(ByVal ImageClass As String) As Boolean
        Call ValidateImageParams(ImageClass)
        Return CBool(m_listImgParams(EnumSets.ImageJobParams.ijpUsesrcdates))
    End Function

    Public Function ImageCopyFolder(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        ' Uses CStr without Trim, so unlike the output folder getter any surrounding spaces in the
        ' copy folder are kept.
        Return CStr(m_listImgParams(EnumSets.ImageJobParams.ijpCopyFolder))
    End Function

    Public Function SeismoImage(ByVal ImageClass As String) As Boolean
        Return False
    End Function


    Public Function SeismoProvider(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpImageProvider))
    End Function

    Public Function SeismoStation(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return CStr(m_listImgParams(EnumSets.ImageJobParams.ijpSeisStation))
    End Function


    Public Function SeismoNetwork(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return CStr(m_listImgParams(EnumSets.ImageJobParams.ijpSeisNetwork))
    End Function


    Public Function SeismoLocation(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return CStr(m_listImgParams(EnumSets.ImageJobParams.ijpSeisLocation))
    End Function

    Public Function SeismoChannel(ByVal ImageClass As String) As String
        Call ValidateImageParams(ImageClass)
        Return CStr(m_listImgParams(EnumSets.ImageJobParams.ijpSeisChannel))
    End Function

    Public Function SeismoDaysBehind(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpSeisDaysBehind))
    End Function

    Public Function SeismoIrisHeight(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpSeisIrisHeight))
    End Function


    Public Function SeismoIrisWidth(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpSeisIrisWidth))
    End Function

    Public Function DayMode(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpDayMode))
    End Function

    Public Function DayOrInterval(ByVal ImageClass As String) As Integer
        Call ValidateImageParams(ImageClass)
        Return CInt(m_listImgParams(EnumSets.ImageJobParams.ijpDayInterval))
    End Function


    Private Sub ValidateImageParams(ByVal ImageClass As String)
        ' Reloads the shared list when it is empty or holds another class; the class name check
        ' ignores case, so asking for CamA after cama reuses the cached list, while switching to a
        ' different class costs one ImageJobsParameters call.
        If m_listImgParams.Count = 0 Then
            m_listImgParams = ImageJobsParameters(ImageClass)
        ElseIf ImageClass.ToLower <> CStr(m_listImgParams(EnumSets.ImageJobParams.ijpClassName)).ToLower Then
            m_listImgParams = ImageJobsParameters(ImageClass)
        End If
    End Sub

#End Region

End Class
