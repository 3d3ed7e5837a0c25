' Supplies map and icon scheme settings from the MMMapSchemes and MMIconSchemes tables, and builds
' SQL text fragments for the quake data tables. Each scheme reader runs its query through
' SelectRowsIntoDataTable and then reads m_bHasData to choose between copying the first returned
' row into a data object and filling that object with hard-coded fallback values. The icon
' routines report failures through m_bDataError and m_strErrorMessage instead of throwing.
' FetchSQLT is the single dispatcher for SQL texts: it maps an EnumSets.SQLTextID to a builder,
' and several builders resolve the target table with DataTableFromClass and return an unfinished
' statement that the caller completes by appending a table name, key value or VALUES list.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Xml

Partial Public Class QVSConfig

    
#Region "Routines Relating To MM Maps Configuration"

    ''' <summary>
    ''' Fills sdata with the '&lt;System Default&gt;' map scheme, from the database when that row
    ''' exists and from literals otherwise. sdata is ByRef so the assignments reach the caller's
    ''' variable even if MapSchemeData is a value type.
    ''' </summary>
    Private Sub SetMapSchemeToDefault(ByRef sdata As MapSchemeData)
        Dim dt As New DataTable
        ' The scheme name is a fixed literal, so no quote escaping is needed here, unlike
        ' GetIconSchemeData.
        dt = SelectRowsIntoDataTable("SELECT * FROM MMMapSchemes " _
         & "WHERE MapSchemeName = '<System Default>'")

        ' m_bHasData is read straight after the query, so it must describe this query's result;
        ' any other query run in between would change which branch is taken.
        If (m_bHasData) Then
            ' Should only have a single row for the next set of values
            With dt.Rows(0)
                ' Only row 0 is used, so duplicate '<System Default>' rows are ignored. With
                ' Option Strict Off each Object-to-field conversion happens at run time; a column
                ' value that does not convert to the target type raises an exception, and this
                ' method has no handler for it.
                sdata.SchemeName = .Item("MapSchemeName")
                sdata.AltitudeMode = .Item("AltitudeMode")
                sdata.AttachedIconScheme = .Item("AttachedIconScheme")
                sdata.BalloonStyleText = .Item("BalloonStyleText")
                sdata.CentreLatitude = .Item("CentreLatitude")
                sdata.CentreLongitude = .Item("CentreLongitude")
                sdata.DocDescriptionText = .Item("DocDescriptionText")
                sdata.DocSnippetLines = .Item("DocSnippetLines")
                sdata.DocSnippetText = .Item("DocSnippetText")
                sdata.DocTitleText = .Item("DocTitleText")
                sdata.DocumentOpen = .Item("DocumentOpen")
                sdata.DocumentVisible = .Item("DocumentVisible")
                sdata.FieldMappingScheme = .Item("FieldMappingScheme")
                sdata.FolderCreationCode = .Item("FolderCreationCode")
                sdata.FolderSnippetLines = .Item("FolderSnippetLines")
                sdata.FolderSnippetText = .Item("FolderSnippetText")
                sdata.FoldersOpen = .Item("FoldersOpen")
                sdata.FoldersVisible = .Item("FoldersVisible")
                sdata.FrameHeight = .Item("FrameHeight")
                sdata.FrameWidth = .Item("FrameWidth")
                sdata.GMapsMode = .Item("GMapsMode")
                sdata.HighlightLabelScale = .Item("HighlightLabelScale")
                sdata.HighlightLabelVisible = .Item("HighlightLabelVisible")
                sdata.IconsFromFile = .Item("IconsFromFile")
                sdata.LocationParseMode = .Item("LocationParseMode")
                sdata.LookAtAltitude = .Item("LookAtAltitude")
                ' The property and column names differ here (MapOutputStyle from MapOutputMode),
                ' and again for OutFileType from OutfileType, so renaming either side must keep
                ' this mapping in step.
                sdata.MapOutputStyle = .Item("MapOutputMode")
                sdata.NormalLabelScale = .Item("NormalLabelScale")
                sdata.NormalLabelVisible = .Item("NormalLabelVisible")
                sdata.OutFileType = .Item("OutfileType")
                sdata.OutputFolder = .Item("OutputFolder")
                sdata.Range = .Item("Range")
                sdata.SpanLatitude = .Item("SpanLatitude")
                sdata.SpanLongitude = .Item("SpanLongitude")
                sdata.Tilt = .Item("Tilt")
                sdata.UseGabbitasLoringNames = .Item("UseGabbitasLoringNames")
                sdata.UseHighlighting = .Item("UseHighlighting")
                sdata.UseIconScaling = .Item("UseIconScaling")
                sdata.UseLabelScaling = .Item("UseLabelScaling")
                sdata.WaymarkDescriptionText = .Item("WaymarkDescriptionText")
                sdata.WaymarkText = .Item("WaymarkText")
            End With
        Else
            ' HARD CODED VALUES SHOULD BE A LAST MEASURE ONLY
            sdata.SchemeName = "<System Default>"
            ' The fallback values below apply only when no default row was returned; they are
            ' never written back to the table.
            sdata.AltitudeMode = "a"
            sdata.AttachedIconScheme = "<System Default>"
            ' The $[name] and $[description] tokens stay in the text as literals, wrapped in CDATA
            ' so the HTML markup survives inside XML; nothing in this method replaces them.
            sdata.BalloonStyleText = "<![CDATA[<b><font color=""#CC0000"" " _
             & "size=""+2"">$[name]</font></b><br/><br/>$[description]]]>"
            sdata.CentreLatitude = 0.0
            sdata.CentreLongitude = 0.0
            sdata.DocDescriptionText = "This is a description of the document that " _
             & "appears when the document element is double clicked."
            sdata.DocSnippetLines = 0
            sdata.DocSnippetText = "<![CDATA[This is a text line that appears as a snippet of " _
              & "text under the document title]]>"
            sdata.DocTitleText = ""
            sdata.DocumentOpen = True
            sdata.DocumentVisible = True
            sdata.FieldMappingScheme = ""
            sdata.FolderCreationCode = ""
            sdata.FolderSnippetLines = 1
            sdata.FolderSnippetText = "<![CDATA[This is a text line that appears as a snippet " _
             & "of text under the folder title]]>"
            sdata.FoldersOpen = False
            sdata.FoldersVisible = False
            sdata.FrameHeight = 360
            sdata.FrameWidth = 480
            sdata.GMapsMode = "t"
            sdata.HighlightLabelScale = 1
            sdata.HighlightLabelVisible = False
            sdata.IconsFromFile = False
            sdata.LocationParseMode = 0
            sdata.LookAtAltitude = 100000
            ' This is the only fallback that uses an enumeration member rather than a plain
            ' literal; the database branch assigns the raw MapOutputMode column value instead.
            sdata.MapOutputStyle = EnumSets.MMOutStyle.mmoIFrame
            sdata.NormalLabelScale = 1
            sdata.NormalLabelVisible = True
            sdata.OutFileType = 0
            sdata.OutputFolder = ""
            sdata.Range = 0
            sdata.SpanLatitude = 0.0
            sdata.SpanLongitude = 0.0
            sdata.Tilt = 0.0
            sdata.UseGabbitasLoringNames = False
            sdata.UseHighlighting = False
            sdata.UseIconScaling = False
            sdata.UseLabelScaling = False
            ' The brace tokens such as {QID}, {MAG1} and {DATETIME} are kept as literal text, and
            ' each table row ends with vbCrLf so the stored description keeps one row per line.
            sdata.WaymarkDescriptionText = "<description>" & vbCrLf _
             & "<table width=""250"">" & vbCrLf _
             & "<tr><td>ID: {QID}</td></tr>" & vbCrLf _
             & "<tr><td>Mag {MAG1} {M1TYPE}</td></tr>" & vbCrLf _
             & "<tr><td>Date: {DATETIME} UTC</td></tr>" & vbCrLf _
             & "<tr><td>Lat: {LAT} / Lon: {LON}</td></tr>" & vbCrLf _
             & "<tr><td>Depth: {DEPTH}</td></tr>" & vbCrLf _
             & "<tr><td>Number of Stns: {M1STA}</td></tr>" & vbCrLf _
             & "<tr><td>Location: {LOCATION}</td></tr>" & vbCrLf _
             & "<tr><td>Revised: {REVFLAG} " _
             & "(Version: {VERSION})</td></tr>" & vbCrLf _
             & "</table>" & vbCrLf _
             & "</description>"
            ' Unlike the description template, this waymark text uses {EVDATETIME} rather than
            ' {DATETIME}.
            sdata.WaymarkText = "Magnitude {MAG1}{M1TYPE} " _
             & "{EVDATETIME}"
        End If
    End Sub

    ''' <summary>
    ''' Returns every icon scheme name, sorted by the ORDER BY in the query. The result is an empty
    ''' list when the table has no rows. After a failure it holds the names added before the
    ''' exception.
    ''' </summary>
    Public Function GetAvailableIconSchemes() As List(Of String)
        Dim sqlT As String
        Dim dt As New DataTable
        Dim colIS As New List(Of String)
        
        ' Any exception, including a CStr conversion failure on a null name, is caught below, so
        ' callers must check m_bDataError instead of relying on an exception.
        Try
            sqlT = "SELECT IconSchemeName FROM MMIconSchemes ORDER BY IconSchemeName"
            dt = SelectRowsIntoDataTable(sqlT)
            
            If (m_bHasData) Then
                For Each rRow As DataRow In dt.Rows
                    ' CStr turns each cell into a String; a DBNull value in IconSchemeName raises
                    ' here and ends the loop early.
                    colIS.Add(CStr(rRow.Item("IconSchemeName")))
                Next
            End If
        Catch excp As Exception
            ' The flag is only ever set to True in this file, never cleared, so a caller that
            ' reuses the object must reset it before trusting a later call.
            m_bDataError = True
            m_strErrorMessage = excp.Message
        End Try
        
        ' The list is returned on both success and failure paths, so callers never receive Nothing
        ' from this method.
        Return colIS
    End Function

    ''' <summary>
    ''' Loads one icon scheme by name into a new IconSchemeData. Missing schemes get blank defaults,
    ''' and query or conversion errors set the error fields and return the object as filled so far.
    ''' </summary>
    Public Function GetIconSchemeData(ByVal IconSchemeName As String) As IconSchemeData
        Dim sqlT As String
        Dim dt As New DataTable

        ' Created before the Try so the return after the handler always has an object, even if the
        ' query throws.
        Dim colIconSchemeData As New IconSchemeData
        
        Try
            
            ' Single quotes are doubled before the name is placed in the literal, for example
            ' Bob's becomes WHERE IconSchemeName = 'Bob''s', so the quote does not end the SQL
            ' string early.
            sqlT = "SELECT * FROM MMIconSchemes WHERE IconSchemeName = '" _
                                                       & Replace(IconSchemeName, "'", "''") & "'"
            
            dt = SelectRowsIntoDataTable(sqlT)
            
            ' When several rows match the name, only the first is copied.
            If (m_bHasData) Then
                Dim rRow As DataRow = dt.Rows(0)
                With colIconSchemeData

                    ' Nine magnitude levels, M1 to M9, each take the same six columns (combined,
                    ' felt, info and plain icons plus normal and highlight scales), so a new
                    ' column has to be added to all nine blocks.
                    .M1CombinedMarkerIcon = rRow.Item("M1CombinedMarkerIcon")
                    .M1FeltMarkerIcon = rRow.Item("M1FeltMarkerIcon")
                    .M1HighlightScale = rRow.Item("M1HighlightScale")
                    .M1InfoMarkerIcon = rRow.Item("M1InfoMarkerIcon")
                    .M1NormalScale = rRow.Item("M1NormalScale")
                    .M1PlainMarkerIcon = rRow.Item("M1PlainMarkerIcon")

                    .M2CombinedMarkerIcon = rRow.Item("M2CombinedMarkerIcon")
                    .M2FeltMarkerIcon = rRow.Item("M2FeltMarkerIcon")
                    .M2HighlightScale = rRow.Item("M2HighlightScale")
                    .M2InfoMarkerIcon = rRow.Item("M2InfoMarkerIcon")
                    .M2NormalScale = rRow.Item("M2NormalScale")
                    .M2PlainMarkerIcon = rRow.Item("M2PlainMarkerIcon")

                    .M3CombinedMarkerIcon = rRow.Item("M3CombinedMarkerIcon")
                    .M3FeltMarkerIcon = rRow.Item("M3FeltMarkerIcon")
                    .M3HighlightScale = rRow.Item("M3HighlightScale")
                    .M3InfoMarkerIcon = rRow.Item("M3InfoMarkerIcon")
                    .M3NormalScale = rRow.Item("M3NormalScale")
                    .M3PlainMarkerIcon = rRow.Item("M3PlainMarkerIcon")

                    .M4CombinedMarkerIcon = rRow.Item("M4CombinedMarkerIcon")
                    .M4FeltMarkerIcon = rRow.Item("M4FeltMarkerIcon")
                    .M4HighlightScale = rRow.Item("M4HighlightScale")
                    .M4InfoMarkerIcon = rRow.Item("M4InfoMarkerIcon")
                    .M4NormalScale = rRow.Item("M4NormalScale")
                    .M4PlainMarkerIcon = rRow.Item("M4PlainMarkerIcon")

                    .M5CombinedMarkerIcon = rRow.Item("M5CombinedMarkerIcon")
                    .M5FeltMarkerIcon = rRow.Item("M5FeltMarkerIcon")
                    .M5HighlightScale = rRow.Item("M5HighlightScale")
                    .M5InfoMarkerIcon = rRow.Item("M5InfoMarkerIcon")
                    .M5NormalScale = rRow.Item("M5NormalScale")
                    .M5PlainMarkerIcon = rRow.Item("M5PlainMarkerIcon")

                    .M6CombinedMarkerIcon = rRow.Item("M6CombinedMarkerIcon")
                    .M6FeltMarkerIcon = rRow.Item("M6FeltMarkerIcon")
                    .M6HighlightScale = rRow.Item("M6HighlightScale")
                    .M6InfoMarkerIcon = rRow.Item("M6InfoMarkerIcon")
                    .M6NormalScale = rRow.Item("M6NormalScale")
                    .M6PlainMarkerIcon = rRow.Item("M6PlainMarkerIcon")

                    .M7CombinedMarkerIcon = rRow.Item("M7CombinedMarkerIcon")
                    .M7FeltMarkerIcon = rRow.Item("M7FeltMarkerIcon")
                    .M7HighlightScale = rRow.Item("M7HighlightScale")
                    .M7InfoMarkerIcon = rRow.Item("M7InfoMarkerIcon")
                    .M7NormalScale = rRow.Item("M7NormalScale")
                    .M7PlainMarkerIcon = rRow.Item("M7PlainMarkerIcon")

                    .M8CombinedMarkerIcon = rRow.Item("M8CombinedMarkerIcon")
                    .M8FeltMarkerIcon = rRow.Item("M8FeltMarkerIcon")
                    .M8HighlightScale = rRow.Item("M8HighlightScale")
                    .M8InfoMarkerIcon = rRow.Item("M8InfoMarkerIcon")
                    .M8NormalScale = rRow.Item("M8NormalScale")
                    .M8PlainMarkerIcon = rRow.Item("M8PlainMarkerIcon")

                    .M9CombinedMarkerIcon = rRow.Item("M9CombinedMarkerIcon")
                    .M9FeltMarkerIcon = rRow.Item("M9FeltMarkerIcon")
                    .M9HighlightScale = rRow.Item("M9HighlightScale")
                    .M9InfoMarkerIcon = rRow.Item("M9InfoMarkerIcon")
                    .M9NormalScale = rRow.Item("M9NormalScale")
                    .M9PlainMarkerIcon = rRow.Item("M9PlainMarkerIcon")

                    ' The overlay fields read columns with different names: OverlayTitle from
                    ' ScreenOverlayName, OverlayVisible from SOVisible and OverlayIconFile from
                    ' SOIcon.
                    .OverlayTitle = rRow.Item("ScreenOverlayName")
                    .OverlayVisible = rRow.Item("SOVisible")
                    .OverlayIconFile = rRow.Item("SOIcon")
                    .OverlayX = rRow.Item("OverlayX")
                    .OverlayXUnits = rRow.Item("OverlayXUnits")
                    .OverlayY = rRow.Item("OverlayY")
                    .OverlayYUnits = rRow.Item("OverlayYUnits")
                    .RotationX = rRow.Item("RotationX")
                    .RotationXUnits = rRow.Item("RotationXUnits")
                    .RotationY = rRow.Item("RotationY")
                    .RotationYUnits = rRow.Item("RotationYUnits")
                    .ScreenX = rRow.Item("ScreenX")
                    .ScreenXUnits = rRow.Item("ScreenXUnits")
                    .ScreenY = rRow.Item("ScreenY")
                    .ScreenYUnits = rRow.Item("ScreenYUnits")
                    .SizeX = rRow.Item("SizeX")
                    .SizeXUnits = rRow.Item("SizeXUnits")
                    .SizeY = rRow.Item("SizeY")
                    .SizeYUnits = rRow.Item("SizeYUnits")
                    .SchemeName = rRow.Item("IconSchemeName")

                End With
            Else
                ' The no-row fallback gives blank icon paths and zero scales for every level, so
                ' code using this result must handle empty icon names and 0.0 scales.
                With colIconSchemeData
                    .M1CombinedMarkerIcon = ""
                    .M1FeltMarkerIcon = ""
                    .M1HighlightScale = 0.0
                    .M1InfoMarkerIcon = ""
                    .M1NormalScale = 0.0
                    .M1PlainMarkerIcon = ""

                    .M2CombinedMarkerIcon = ""
                    .M2FeltMarkerIcon = ""
                    .M2HighlightScale = 0.0
                    .M2InfoMarkerIcon = ""
                    .M2NormalScale = 0.0
                    .M2PlainMarkerIcon = ""

                    .M3CombinedMarkerIcon = ""
                    .M3FeltMarkerIcon = ""
                    .M3HighlightScale = 0.0
                    .M3InfoMarkerIcon = ""
                    .M3NormalScale = 0.0
                    .M3PlainMarkerIcon = ""

                    .M4CombinedMarkerIcon = ""
                    .M4FeltMarkerIcon = ""
                    .M4HighlightScale = 0.0
                    .M4InfoMarkerIcon = ""
                    .M4NormalScale = 0.0
                    .M4PlainMarkerIcon = ""

                    .M5CombinedMarkerIcon = ""
                    .M5FeltMarkerIcon = ""
                    .M5HighlightScale = 0.0
                    .M5InfoMarkerIcon = ""
                    .M5NormalScale = 0.0
                    .M5PlainMarkerIcon = ""

                    .M6CombinedMarkerIcon = ""
                    .M6FeltMarkerIcon = ""
                    .M6HighlightScale = 0.0
                    .M6InfoMarkerIcon = ""
                    .M6NormalScale = 0.0
                    .M6PlainMarkerIcon = ""

                    .M7CombinedMarkerIcon = ""
                    .M7FeltMarkerIcon = ""
                    .M7HighlightScale = 0.0
                    .M7InfoMarkerIcon = ""
                    .M7NormalScale = 0.0
                    .M7PlainMarkerIcon = ""

                    .M8CombinedMarkerIcon = ""
                    .M8FeltMarkerIcon = ""
                    .M8HighlightScale = 0.0
                    .M8InfoMarkerIcon = ""
                    .M8NormalScale = 0.0
                    .M8PlainMarkerIcon = ""

                    .M9CombinedMarkerIcon = ""
                    .M9FeltMarkerIcon = ""
                    .M9HighlightScale = 0.0
                    .M9InfoMarkerIcon = ""
                    .M9NormalScale = 0.0
                    .M9PlainMarkerIcon = ""

                    .OverlayTitle = ""
                    ' The overlay defaults to visible even though it has no icon file and no
                    ' title.
                    .OverlayVisible = True
                    .OverlayIconFile = ""
                    .OverlayX = 0.0
                    ' Every position, rotation and size unit defaults to "fraction" with a value
                    ' of 0.0.
                    .OverlayXUnits = "fraction"
                    .OverlayY = 0.0
                    .OverlayYUnits = "fraction"
                    .RotationX = 0.0
                    .RotationXUnits = "fraction"
                    .RotationY = 0.0
                    .RotationYUnits = "fraction"
                    .ScreenX = 0.0
                    .ScreenXUnits = "fraction"
                    .ScreenY = 0.0
                    .ScreenYUnits = "fraction"
                    .SizeX = 0.0
                    .SizeXUnits = "fraction"
                    .SizeY = 0.0
                    .SizeYUnits = "fraction"
                    .SchemeName = ""
                End With
            End If

        Catch excp As Exception
            ' The same error-reporting pattern as GetAvailableIconSchemes: the message is kept and
            ' the partly filled object is still returned.
            m_bDataError = True
            m_strErrorMessage = excp.Message
        End Try
        
        ' SchemeName stays empty in the fallback, so callers can test it to tell a missing scheme
        ' from a loaded one.
        Return colIconSchemeData
    End Function

#End Region
    '**************************************************************************************************
    ' Setup Common SQL Texts That Have Multiple Versions To Account For Different Structs/Classes 
    '  That Use Variations Of TBL_Quakedata
    '**************************************************************************************************

    WriteOnly Property SqlTextsParameterList() As List(Of CfgLists.TT)

        Set(ByVal value As List(Of CfgLists.TT))
            ' Only the list reference is stored, so later changes the caller makes to that list
            ' are visible through m_listParamPairs.
            m_listParamPairs = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the SQL text for RequiredText, with DataClass choosing the quake data table where a
    ''' builder needs one. Unmatched IDs return an empty string, which callers must treat as "no
    ''' text".
    ''' </summary>
    Public Function FetchSQLT(ByVal RequiredText As EnumSets.SQLTextID,
                              ByVal DataClass As String) As String
        Dim strRet As String = ""
        
        ' Many results are fragments ending in "FROM ", "= ", "= '" or " VALUES", so the caller
        ' must append the rest in the right form, for example quoting string keys but not AutoID.
        Select Case RequiredText
            ' DataClass is ignored for this case; the text ends with "FROM " and the caller
            ' appends the table name.
            Case EnumSets.SQLTextID.stBaseDisplayFields
                strRet = BaseDisplayFields()

            ' For both delete cases the copy into tbl_QuakeDataDeleted reads from the same table,
            ' so running the deleted-data insert after this DELETE would find no rows to copy.
            Case EnumSets.SQLTextID.stDeleteDataInQuakeDataAutoID
                strRet = DeleteDataInQD(DataClass, "AutoID")

            Case EnumSets.SQLTextID.stDeleteDataInQuakeDataQuakeID
                strRet = DeleteDataInQD(DataClass, "QuakeID")

            ' The same builder serves both key fields; only the column named in the WHERE clause
            ' changes between AutoID and QuakeID.
            Case EnumSets.SQLTextID.stDeletedDataInsertFromQuakeDataAutoID
                strRet = DeletedDataInsertFromQD(DataClass, "AutoID")

            Case EnumSets.SQLTextID.stDeletedDataInsertFromQuakeDataQuakeID
                strRet = DeletedDataInsertFromQD(DataClass, "QuakeID")

            Case EnumSets.SQLTextID.stEditQuakeDetails
                strRet = EditQuakeDetails(DataClass)

            Case EnumSets.SQLTextID.stNewRecordInsert
                strRet = NewRecordInsert(DataClass)

            Case EnumSets.SQLTextID.stQuakeExists
                strRet = QuakeExists(DataClass)

            Case EnumSets.SQLTextID.stQuakeExistsFuzzy
                strRet = QuakeExistsFuzzy(DataClass)

            ' RevisionInsert keeps its own fixed target, tbl_QDFormerValues, and filters by
            ' AutoID.
            Case EnumSets.SQLTextID.stRevisionInsert
                'This Needs To Be A Special Case
                strRet = RevisionInsert(DataClass)

            Case EnumSets.SQLTextID.stRevisionsDisplayOriginal
                strRet = RevisionsDisplayOriginal(DataClass)
                
            Case EnumSets.SQLTextID.stRevisionsDisplayRevisions
                ' TBL_QDFV is passed instead of DataClass, so this case always reads the table
                ' that TBL_QDFV maps to, whatever class the caller supplies.
                strRet = RevisionsDisplayOriginal(TBL_QDFV) 'Don't Combine 
                
            ' No assignment is made here, so strRet keeps its initial empty string.
            Case EnumSets.SQLTextID.stSTDInsertTempData
                'Handled In QV_TempQD.vb as a special case, 
                ' so don't return anything useful
                

            Case EnumSets.SQLTextID.stInsertANSSCSV
                ' ANSS CSV imports use the same column list as a normal new-record insert.
                strRet = NewRecordInsert(DataClass)

            Case EnumSets.SQLTextID.stUpdateQuakeID
                strRet = FixQuakeID(DataClass)

            Case EnumSets.SQLTextID.stLocationsOnlyList
                strRet = LocationsOnlyList(DataClass)

            Case EnumSets.SQLTextID.stLocationsGet
                strRet = QuakesByLocation(DataClass)

            ' Returns only the resolved table name, for example when a caller needs to complete a
            ' BaseDisplayFields query.
            Case EnumSets.SQLTextID.stTableNameOnly
                strRet = DataTableFromClass(DataClass)

            ' Any ID without a case, including ones added to the enumeration later, yields an
            ' empty string rather than an error.
            Case Else
                strRet = ""
                
        End Select
        
        Return strRet
    End Function

    ''' <summary>
    ''' The column aliases here, such as [EQ ID] and [Date/Time UTC], become the display column
    ''' headers. The trailing "FROM " needs a table name appended before the statement will run.
    ''' </summary>
    Private Function BaseDisplayFields() As String
        Return "SELECT " _
         & "[QuakeID] AS [EQ ID],[NetworkSource] AS [Net Src],[FileSource] AS [File Src]," _
         & "[Version] AS [Ver],[DateTimeAsString] As [Date/Time UTC]," _
         & "[Latitude],[Longitude],[Magnitude],[MagType] As [M-Type],[Energy]," _
         & "[NumReportingStations] AS [No Of Rept Stns],[Depth] AS [Depth(Km)],[Location]," _
         & "[SeismicRegion] AS [SRgn],[SeismicArea] AS [SArea]," _
         & "[SeismicSubArea] AS [SSArea],[SeismicLocality] AS [SLoc],[FeltFlag]," _
         & "[Status],[uniqueID] AS [Unique ID],[Revised] FROM "
         
    End Function

    '***********************************************************************************************
    '  RevisionsDisplay Versions Handled By Code Now So Don't Combine With RevisionInsert
    '***********************************************************************************************
    Private Function RevisionsDisplayOriginal(ByVal DataJobClass As String) As String
        
        ' The table is resolved from the class name, so the same column list serves any variant of
        ' the quake data table.
        Dim strDataTable As String = DataTableFromClass(DataJobClass)
        
        ' The text ends inside an opened string literal, so the caller appends the QuakeID and a
        ' closing quote, for example ABC1 gives WHERE [QuakeID] = 'ABC1'.
        Return "SELECT " _
         & "[QuakeID] AS [EQ ID],[NetworkSource] AS [Net Src],[Version] AS [Ver]," _
         & "[DateTimeAsString] As [Date/Time UTC],[Latitude],[Longitude]," _
         & "[Magnitude],[MagType] AS [Mag Type],Energy AS [Energy KJ], " _
         & "[NumReportingStations] AS [No Of Rept Stns],[Depth] AS [Depth(Km)]," _
         & "[Location],[SeismicRegion] AS [SRgn],[SeismicArea] AS [SArea]," _
         & "[SeismicSubArea] AS [SSArea],[SeismicLocality] AS [SLoc]," _
         & "[FeltFlag] AS [Felt],[Status] FROM " & strDataTable & " WHERE [QuakeID] = '"
    End Function

    ''' <summary>
    ''' Same column list as RevisionsDisplayOriginal, but with the table fixed to tbl_QDFormerValues
    ''' and no class lookup; it also ends in an open quote.
    ''' </summary>
    Private Function RevisionsDisplayRevisions() As String
        Return "SELECT " _
         & "[QuakeID] AS [EQ ID],[NetworkSource] AS [Net Src]," _
         & "[Version] AS [Ver]," _
         & "[DateTimeAsString] As [Date/Time UTC]," _
         & "[Latitude],[Longitude],[Magnitude],[MagType] AS [Mag Type]," _
         & "Energy AS [Energy KJ],[NumReportingStations] AS [No Of Rept Stns]," _
         & "[Depth] AS [Depth(Km)],[Location],[SeismicRegion] AS [SRgn]," _
         & "[SeismicArea] AS [SArea]," _
         & "[SeismicSubArea] AS [SSArea],[SeismicLocality] AS [SLoc]," _
         & "[FeltFlag] As [Felt],[Status] " _
         & "FROM [tbl_QDFormerValues] " _
         & "WHERE [QuakeID] = '"
    End Function

    ''' <summary>
    ''' Copies the current values of one record into tbl_QDFormerValues before it is overwritten;
    ''' the caller appends a numeric AutoID with no quotes.
    ''' </summary>
    Private Function RevisionInsert(ByVal DataJobClass As String) As String
        Dim strDataTable As String = DataTableFromClass(DataJobClass)
        
        ' No target column list is given, so tbl_QDFormerValues must have exactly these 23 columns
        ' in this order, QuakeID through Revised, or the insert fails or puts values in the wrong
        ' columns.
        Return "INSERT INTO tbl_QDFormerValues " _
         & "SELECT QuakeID,NetworkSource,FileSource,[Version]," _
         & "DateTimeAsString,Latitude,Longitude,Magnitude,MagMw," _
         & "MagType,Energy,EnergyMw,NumReportingStations,Depth,Location," _
         & "SeismicRegion,SeismicArea,SeismicSubArea,SeismicLocality," _
         & "FeltFlag,[Status],uniqueID,Revised FROM " _
         & strDataTable _
         & " WHERE AutoID = "
    End Function

    ''' <summary>
    ''' Builds the head of an INSERT into the class's table; the caller appends one or more
    ''' parenthesised value lists.
    ''' </summary>
    Private Function NewRecordInsert(ByVal DataJobClass As String) As String
        Dim strDataTable As String = DataTableFromClass(DataJobClass)
        ' The 23 listed columns fix the order the caller's values must follow, starting with
        ' QuakeID and ending with Revised; AutoID is left out of the list.
        Return "INSERT INTO " & strDataTable _
         & " (QuakeID,NetworkSource,FileSource,[Version],DateTimeAsString," _
         & "Latitude,Longitude,Magnitude,MagMw,MagType,Energy,EnergyMw," _
         & "NumReportingStations,Depth,Location,SeismicRegion,SeismicArea," _
         & "SeismicSubArea,SeismicLocality,FeltFlag,[Status],uniqueID,Revised)" _
         & " VALUES"
    End Function

    ''' <summary>
    ''' Builds an INSERT that copies matching rows into tbl_QuakeDataDeleted, keyed on WhereField,
    ''' which is "AutoID" or "QuakeID" from FetchSQLT.
    ''' </summary>
    Private Function DeletedDataInsertFromQD(ByVal DataJobClass As String,
                                             ByVal WhereField As String) As String
        Dim strDataTable As String = DataTableFromClass(DataJobClass)
        
        ' As in RevisionInsert, the copy is positional, so tbl_QuakeDataDeleted must match these
        ' 23 columns in count and order. No quote follows the trailing "= ", so a QuakeID value
        ' must be quoted by the caller.
        Return "INSERT INTO tbl_QuakeDataDeleted SELECT " _
        & "QuakeID,NetworkSource,FileSource,[Version],DateTimeAsString,Latitude,Longitude," _
        & "Magnitude,MagMw,MagType,Energy,EnergyMw,NumReportingStations," _
        & "Depth,Location,SeismicRegion,SeismicArea," _
        & "SeismicSubArea,SeismicLocality,FeltFlag,[Status],uniqueID,Revised FROM " _
        & strDataTable & " WHERE " & WhereField & " = "
    End Function

    ''' <summary>
    ''' Builds a DELETE keyed on WhereField from the class's table; the caller appends the key
    ''' value.
    ''' </summary>
    Private Function DeleteDataInQD(ByVal DataJobClass As String, ByVal WhereField As String) As String
        
        Dim strDataTable As String = DataTableFromClass(DataJobClass)
        
        ' The field name is bracketed here but not in DeletedDataInsertFromQD, so a key name that
        ' needs brackets works here but not there.
        Return "DELETE FROM " & strDataTable & " WHERE [" _
             & WhereField & "] = "
    End Function
    
End Class
