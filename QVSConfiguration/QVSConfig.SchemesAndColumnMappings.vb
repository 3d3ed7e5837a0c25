' Reads and writes map-scheme, icon-scheme and column-mapping records for QVSConfig by building
' SQL text and passing it to SelectRowsIntoDataTable or ExecuteTextQuery. Each variable string
' spliced into that SQL goes through QuoteSqlText first. Most read methods test m_bHasData right
' after their select, so that flag must describe the select just run. On an exception they set
' m_bDataError and m_strErrorMessage and return a fallback value instead of throwing.
' SetMapSchemeData calls MapSchemeExists, and through it GetAvailableMapSchemes, to choose INSERT
' or UPDATE, while GetMapSchemeData falls back to SetMapSchemeToDefault whenever no stored row can
' be read.
Imports System.Text
Imports MireZa

Partial Public Class QVSConfig

  ''' <summary>
  ''' Escapes text for a single-quoted SQL literal by doubling each apostrophe, so it's becomes
  ''' it''s, which the database reads back as a single apostrophe; null or empty input is returned
  ''' unchanged.
  ''' </summary>
  Private Shared Function QuoteSqlText(ByVal value As String) As String
    If String.IsNullOrEmpty(value) Then
      Return value
    End If
    Return value.Replace("'", "''")
  End Function

  ''' <summary>
  ''' Selects the map schemes that have this icon scheme attached and returns m_bHasData, so any
  ''' matching row gives True; the rows themselves are not read.
  ''' </summary>
  Public Function IconSchemeExistsInMapSchemes(ByVal SchemeName As String) As Boolean
    Dim bReturnValue As Boolean = False
    Dim _dt As New DataTable
    Dim _schemeList As New List(Of String)
    Try
      _dt = SelectRowsIntoDataTable("SELECT MapSchemeName FROM MMMapSchemes WHERE AttachedIconScheme = '" & QuoteSqlText(SchemeName) & "'")

      bReturnValue = m_bHasData

    Catch ex As Exception
      m_bDataError = True
      m_strErrorMessage = ex.Message
      ' A failed lookup is reported as True, meaning the icon scheme is treated as attached rather
      ' than as unused.
      bReturnValue = True
    End Try
    Return bReturnValue
  End Function

  Public Function CloneIconScheme(ByVal NewIconSchemeName As String) As Boolean
    Dim bReturnValue As Boolean = False
    Dim _dtClone As New DataTable
    Dim _strCommand As New StringBuilder("")

    Try
      ' The new scheme takes its marker icons from the row named '<System Default>'; if several
      ' rows match, only the first is used.
      _dtClone = SelectRowsIntoDataTable("SELECT * FROM MMIconSchemes WHERE IconSchemeName = '<System Default>'")
      ' With no default row, nothing is inserted and the method returns False without setting the
      ' error flags.
      If m_bHasData Then
        Dim _drNewDefault As DataRow = _dtClone.Rows(0)
        _strCommand.Append("INSERT INTO MMIconSchemes (IconSchemeName, M1PlainMarkerIcon, M2PlainMarkerIcon, M3PlainMarkerIcon, ")
        _strCommand.Append("M4PlainMarkerIcon, M5PlainMarkerIcon, M6PlainMarkerIcon, M7PlainMarkerIcon, M8PlainMarkerIcon, M9PlainMarkerIcon) VALUES (")
        _strCommand.Append("'" & QuoteSqlText(NewIconSchemeName) & "',")
        ' Copied icon values are quoted again because they go back into SQL text as literals;
        ' ToString turns a null column into an empty string instead of throwing.
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M1PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M2PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M3PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M4PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M5PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M6PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M7PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M8PlainMarkerIcon").ToString) & "',")
        _strCommand.Append("'" & QuoteSqlText(_drNewDefault.Item("M9PlainMarkerIcon").ToString) & "')")

        ' The result is whatever ExecuteTextQuery reports; an exception while building the command
        ' leaves False and records the message.
        bReturnValue = ExecuteTextQuery(_strCommand.ToString)
      End If
    Catch ex As Exception
      m_bDataError = True
      m_strErrorMessage = ex.Message
    End Try
    Return bReturnValue
  End Function
  Public Function CloneIconScheme(ByVal NewIconSchemeName As String, ByVal CloneFrom As String) As Boolean
    Return False
  End Function
  Public Function DeleteIconScheme(ByVal IconSchemeName As String) As Boolean
    ' Removes every icon-scheme row with exactly this name, whether or not a map scheme still has
    ' it attached, and returns ExecuteTextQuery's result.
    Return ExecuteTextQuery("DELETE FROM MMIconSchemes WHERE IconSchemeName = '" & QuoteSqlText(IconSchemeName) & "'")
  End Function


  ''' <summary>
  ''' Returns the map-scheme names in the order given by ORDER BY; on an exception the list holds
  ''' only the names added before the failure, and the error is recorded.
  ''' </summary>
  Public Function GetAvailableMapSchemes() As List(Of String)
    Dim _dt As New DataTable
    Dim _schemeList As New List(Of String)
    Try
      _dt = SelectRowsIntoDataTable("SELECT MapSchemeName FROM MMMapSchemes ORDER BY MapSchemeName")

      ' put the contents of the datatable into the list
      If m_bHasData Then
        For Each _row As DataRow In _dt.Rows
          ' CType on a null name column throws, which ends the loop and lands in the catch.
          _schemeList.Add(CType(_row("MapSchemeName"), String))
        Next
      End If

    Catch ex As Exception
      m_bDataError = True
      m_strErrorMessage = ex.Message
    End Try
    Return _schemeList
  End Function

  ''' <summary>
  ''' Matching is exact and case-sensitive because it uses List.Contains, and each call queries the
  ''' whole table again.
  ''' </summary>
  Public Function MapSchemeExists(ByVal SchemeName As String) As Boolean
    Dim _availableSchemes As New List(Of String)
    _availableSchemes = GetAvailableMapSchemes()
    Return _availableSchemes.Contains(SchemeName)
  End Function
  Public Function GetMapSchemeData(ByVal MapSchemeName As String) As MapSchemeData
    Dim _dt As New DataTable
    Dim _SchemeData As New MapSchemeData
    Try
      ' The name '<System Default>' is never looked up in the table; it gets the values from
      ' SetMapSchemeToDefault, as does any name without a stored row.
      If Not (MapSchemeName = "<System Default>") Then
        _dt = SelectRowsIntoDataTable("SELECT * FROM MMMapSchemes WHERE MapSchemeName = '" & QuoteSqlText(MapSchemeName) & "'")
        If m_bHasData Then
          ' Only the first matching row is read.
          With _dt.Rows(0)
            ' A null in any column makes its CType throw, which skips the remaining fields and
            ' goes to the catch below.
            _SchemeData.SchemeName = CType(.Item("MapSchemeName"), String)
            _SchemeData.AltitudeMode = CType(.Item("AltitudeMode"), String)
            _SchemeData.AttachedIconScheme = CType(.Item("AttachedIconScheme"), String)
            _SchemeData.BalloonStyleText = CType(.Item("BalloonStyleText"), String)
            _SchemeData.CentreLatitude = CType(.Item("CentreLatitude"), Decimal)
            _SchemeData.CentreLongitude = CType(.Item("CentreLongitude"), Decimal)
            _SchemeData.DocDescriptionText = CType(.Item("DocDescriptionText"), String)
            _SchemeData.DocSnippetLines = CType(.Item("DocSnippetLines"), Short)
            _SchemeData.DocSnippetText = CType(.Item("DocSnippetText"), String)
            _SchemeData.DocTitleText = CType(.Item("DocTitleText"), String)
            _SchemeData.DocumentOpen = CType(.Item("DocumentOpen"), Boolean)
            _SchemeData.DocumentVisible = CType(.Item("DocumentVisible"), Boolean)
            _SchemeData.FieldMappingScheme = CType(.Item("FieldMappingScheme"), String)
            _SchemeData.FolderCreationCode = CType(.Item("FolderCreationCode"), String)
            _SchemeData.FolderSnippetLines = CType(.Item("FolderSnippetLines"), Short)
            _SchemeData.FolderSnippetText = CType(.Item("FolderSnippetText"), String)
            _SchemeData.FoldersOpen = CType(.Item("FoldersOpen"), Boolean)
            _SchemeData.FoldersVisible = CType(.Item("FoldersVisible"), Boolean)
            _SchemeData.FrameHeight = CType(.Item("FrameHeight"), Integer)
            _SchemeData.FrameWidth = CType(.Item("FrameWidth"), Integer)
            _SchemeData.GMapsMode = CType(.Item("GMapsMode"), String)
            _SchemeData.HighlightLabelScale = CType(.Item("HighlightLabelScale"), Decimal)
            _SchemeData.HighlightLabelVisible = CType(.Item("HighlightLabelVisible"), Boolean)
            _SchemeData.IconsFromFile = CType(.Item("IconsFromFile"), Boolean)
            _SchemeData.LocationParseMode = CType(.Item("LocationParseMode"), Integer)
            _SchemeData.LookAtAltitude = CType(.Item("LookAtAltitude"), Integer)
            ' The column is MapOutputMode but the property is MapOutputStyle; the stored integer
            ' is cast to the enum here, and SetMapSchemeData writes the enum back as that integer.
            _SchemeData.MapOutputStyle = CType(.Item("MapOutputMode"), EnumSets.MMOutStyle)
            _SchemeData.NormalLabelScale = CType(.Item("NormalLabelScale"), Decimal)
            _SchemeData.NormalLabelVisible = CType(.Item("NormalLabelVisible"), Boolean)
            ' The column name is OutfileType, spelled differently from the property; DataRow
            ' column lookup ignores case, so the lowercase f still finds it.
            _SchemeData.OutFileType = CType(.Item("OutfileType"), Integer)
            _SchemeData.OutputFolder = CType(.Item("OutputFolder"), String)
            _SchemeData.Range = CType(.Item("Range"), Integer)
            _SchemeData.SpanLatitude = CType(.Item("SpanLatitude"), Decimal)
            _SchemeData.SpanLongitude = CType(.Item("SpanLongitude"), Decimal)
            _SchemeData.Tilt = CType(.Item("Tilt"), Decimal)
            _SchemeData.UseGabbitasLoringNames = CType(.Item("UseGabbitasLoringNames"), Boolean)
            _SchemeData.UseHighlighting = CType(.Item("UseHighlighting"), Boolean)
            _SchemeData.UseIconScaling = CType(.Item("UseIconScaling"), Boolean)
            _SchemeData.UseLabelScaling = CType(.Item("UseLabelScaling"), Boolean)
            _SchemeData.WaymarkDescriptionText = CType(.Item("WaymarkDescriptionText"), String)
            _SchemeData.WaymarkText = CType(.Item("WaymarkText"), String)
          End With
        Else
          SetMapSchemeToDefault(_SchemeData)
        End If
      Else
        SetMapSchemeToDefault(_SchemeData)
      End If
    Catch ex As Exception
      m_bDataError = True
      m_strErrorMessage = ex.Message
      ' The defaults are applied over any fields already copied from the row before the exception.
      SetMapSchemeToDefault(_SchemeData)
    End Try
    Return _SchemeData
  End Function

  ''' <summary>
  ''' Compares the exact name, case-sensitively, against the names read from MMFieldMaps.
  ''' </summary>
  Public Function ColumnMappingExists(ByVal SchemeName As String) As Boolean
    Dim _availableSchemes As New List(Of String)
    _availableSchemes = GetAvailableColumnMappings()
    Return _availableSchemes.Contains(SchemeName)
  End Function

  Public Function GetAvailableColumnMappings() As List(Of String)
    Dim _dt As New DataTable
    Dim _schemeList As New List(Of String)
    Try
      ' With no DISTINCT, a scheme name is returned once for each of its rows in MMFieldMaps, so
      ' the list can repeat names.
      _dt = SelectRowsIntoDataTable("SELECT mapSchemeName FROM MMFieldMaps ORDER BY mapSchemeName")
      ' put the contents of the datatable into the list
      If m_bHasData Then
        For Each _row As DataRow In _dt.Rows
          ' The query returns mapSchemeName; DataRow column lookup ignores case, so MapSchemeName
          ' still finds it.
          _schemeList.Add(CType(_row("MapSchemeName"), String))
        Next
      End If

    Catch ex As Exception
      m_bDataError = True
      m_strErrorMessage = ex.Message
    End Try
    Return _schemeList
  End Function
  ''' <summary>
  ''' Returns the scheme's mapping rows ordered by fileColumn, or Nothing when there are no rows or
  ''' the select throws; unlike the list methods, it leaves the error flags unchanged, so callers
  ''' must test for Nothing.
  ''' </summary>
  Public Function GetColumnMappingData(ByVal SchemeName As String) As DataTable
    Dim _dt As New DataTable
    Dim _sql As String = "SELECT * FROM MMFieldMaps WHERE mapSchemeName = '" _
    & QuoteSqlText(SchemeName) & "' ORDER BY fileColumn"

    Try
      _dt = SelectRowsIntoDataTable(_sql)
      If Not m_bHasData Then
        _dt = Nothing
      End If
    Catch ex As Exception
      _dt = Nothing
    End Try

    Return _dt
  End Function

  ''' <summary>
  ''' Runs each command in list order and keeps going after a failure, so later commands still run;
  ''' the result is True only when every command succeeded, and True for an empty list.
  ''' </summary>
  Public Function SetColumnMappingData(ByVal CommandList As List(Of String)) As Boolean
    Dim _bOK As Boolean = True
    Dim _bHasError As Boolean = False

    For Each _command As String In CommandList
      ' _bOK holds only the latest command's result, so _bHasError keeps the record of any earlier
      ' failure.
      _bOK = ExecuteTextQuery(_command)
      If Not _bOK Then
        _bHasError = True
      End If
    Next

    If _bHasError Then
      _bOK = False
    Else
      _bOK = True
    End If

    Return _bOK
  End Function

  ''' <summary>
  ''' Writes the whole MapSchemeData as one statement: INSERT when the name is not found by
  ''' MapSchemeExists, UPDATE of every other column when it is.
  ''' </summary>
  Public Function SetMapSchemeData(ByVal SchemeData As MapSchemeData) As Boolean
    Dim cmdStr As New StringBuilder("")
    If Not MapSchemeExists(SchemeData.SchemeName) Then
      ' Clears the builder before the INSERT text is appended.
      cmdStr.Length = 0
      cmdStr.Append("INSERT INTO MMMapSchemes (MapSchemeName, AltitudeMode, AttachedIconScheme, BalloonStyleText, CentreLatitude, ")
      cmdStr.Append("CentreLongitude, DocDescriptionText, DocSnippetLines, DocSnippetText, DocTitleText, DocumentOpen, DocumentVisible, ")
      cmdStr.Append("FieldMappingScheme, FolderCreationCode, FolderSnippetLines, FolderSnippetText, FoldersOpen, FoldersVisible, ")
      cmdStr.Append("FrameHeight, FrameWidth, GMapsMode, HighlightLabelScale, HighlightLabelVisible, IconsFromFile, LookAtAltitude,  ")
      cmdStr.Append("LocationParseMode, MapOutputMode, NormalLabelScale, NormalLabelVisible, OutfileType, OutputFolder, Range, SpanLatitude, SpanLongitude, Tilt, ")
      cmdStr.Append("UseGabbitasLoringNames, UseHighlighting, UseIconScaling, UseLabelScaling, WaymarkDescriptionText, WaymarkText) VALUES (")
      ' The name is stored upper-cased; SchemeName must not be Nothing here, because ToUpper would
      ' throw and this method has no catch.
      cmdStr.Append("'" & QuoteSqlText(SchemeData.SchemeName.ToUpper) & "',")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.AltitudeMode) & "',")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.AttachedIconScheme) & "',")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.BalloonStyleText) & "',")
      ' Decimals use the invariant culture, so 51.5 is written as 51.5 even where the current
      ' culture would give 51,5; that comma would be read as a separator and add an extra value to
      ' the list.
      cmdStr.Append(SchemeData.CentreLatitude.ToString(CultureInfo.InvariantCulture) & ",")
      cmdStr.Append(SchemeData.CentreLongitude.ToString(CultureInfo.InvariantCulture) & ",")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.DocDescriptionText) & "',")
      ' Short and Integer values are joined by string concatenation without quotes, so they appear
      ' as bare numbers.
      cmdStr.Append(SchemeData.DocSnippetLines & ",")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.DocSnippetText) & "',")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.DocTitleText) & "',")
      ' Booleans are written as the literals 1 and 0.
      cmdStr.Append(CStr(IIf(SchemeData.DocumentOpen, "1", "0")) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.DocumentVisible, "1", "0")) & ",")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.FieldMappingScheme) & "',")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.FolderCreationCode) & "',")
      cmdStr.Append(SchemeData.FolderSnippetLines & ",")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.FolderSnippetText) & "',")
      cmdStr.Append(CStr(IIf(SchemeData.FoldersOpen, "1", "0")) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.FoldersVisible, "1", "0")) & ",")
      cmdStr.Append(SchemeData.FrameHeight & ",")
      cmdStr.Append(SchemeData.FrameWidth & ",")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.GMapsMode) & "',")
      cmdStr.Append(SchemeData.HighlightLabelScale.ToString(CultureInfo.InvariantCulture) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.HighlightLabelVisible, "1", "0")) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.IconsFromFile, "1", "0")) & ",")
      cmdStr.Append(SchemeData.LookAtAltitude & ",")
      cmdStr.Append(SchemeData.LocationParseMode & ",")
      ' Concatenating the enum gives its underlying number, as the CInt in the UPDATE branch does.
      cmdStr.Append(SchemeData.MapOutputStyle & ",")
      cmdStr.Append(SchemeData.NormalLabelScale.ToString(CultureInfo.InvariantCulture) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.NormalLabelVisible, "1", "0")) & ",")
      cmdStr.Append(SchemeData.OutFileType & ",")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.OutputFolder) & "',")
      cmdStr.Append(SchemeData.Range & ",")
      cmdStr.Append(SchemeData.SpanLatitude.ToString(CultureInfo.InvariantCulture) & ",")
      cmdStr.Append(SchemeData.SpanLongitude.ToString(CultureInfo.InvariantCulture) & ",")
      cmdStr.Append(SchemeData.Tilt.ToString(CultureInfo.InvariantCulture) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.UseGabbitasLoringNames, "1", "0")) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.UseHighlighting, "1", "0")) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.UseIconScaling, "1", "0")) & ",")
      cmdStr.Append(CStr(IIf(SchemeData.UseLabelScaling, "1", "0")) & ",")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.WaymarkDescriptionText) & "',")
      cmdStr.Append("'" & QuoteSqlText(SchemeData.WaymarkText) & "')")
    Else
      ' The UPDATE never changes MapSchemeName; it finds the row by the name exactly as passed in.
      cmdStr.Append("UPDATE MMMapSchemes SET AltitudeMode = '" & QuoteSqlText(SchemeData.AltitudeMode) & "'")
      cmdStr.Append(", AttachedIconScheme = '" & QuoteSqlText(SchemeData.AttachedIconScheme) & "'")
      cmdStr.Append(", BalloonStyleText = '" & QuoteSqlText(SchemeData.BalloonStyleText) & "'")
      cmdStr.Append(", CentreLatitude = " & SchemeData.CentreLatitude.ToString(CultureInfo.InvariantCulture))
      cmdStr.Append(", CentreLongitude = " & SchemeData.CentreLongitude.ToString(CultureInfo.InvariantCulture))
      cmdStr.Append(", DocDescriptionText = '" & QuoteSqlText(SchemeData.DocDescriptionText) & "'")
      cmdStr.Append(", DocSnippetLines = " & SchemeData.DocSnippetLines)
      cmdStr.Append(", DocSnippetText = '" & QuoteSqlText(SchemeData.DocSnippetText) & "'")
      cmdStr.Append(", DocTitleText = '" & QuoteSqlText(SchemeData.DocTitleText) & "'")
      cmdStr.Append(", DocumentOpen = " & CStr(IIf(SchemeData.DocumentOpen, "1", "0")))
      cmdStr.Append(", DocumentVisible = " & CStr(IIf(SchemeData.DocumentVisible, "1", "0")))
      cmdStr.Append(", FieldMappingScheme = '" & QuoteSqlText(SchemeData.FieldMappingScheme) & "'")
      cmdStr.Append(", FolderCreationCode = '" & QuoteSqlText(SchemeData.FolderCreationCode) & "'")
      cmdStr.Append(", FolderSnippetLines = " & SchemeData.FolderSnippetLines)
      cmdStr.Append(", FolderSnippetText = '" & QuoteSqlText(SchemeData.FolderSnippetText) & "'")
      cmdStr.Append(", FoldersOpen = " & CStr(IIf(SchemeData.FoldersOpen, "1", "0")))
      cmdStr.Append(", FoldersVisible = " & CStr(IIf(SchemeData.FoldersVisible, "1", "0")))
      cmdStr.Append(", FrameHeight = " & SchemeData.FrameHeight)
      cmdStr.Append(", FrameWidth = " & SchemeData.FrameWidth)
      cmdStr.Append(", GMapsMode = '" & QuoteSqlText(SchemeData.GMapsMode) & "'")
      cmdStr.Append(", HighlightLabelScale = " & SchemeData.HighlightLabelScale.ToString(CultureInfo.InvariantCulture))
      cmdStr.Append(", HighlightLabelVisible = " & CStr(IIf(SchemeData.HighlightLabelVisible, "1", "0")))
      cmdStr.Append(", IconsFromFile = " & CStr(IIf(SchemeData.IconsFromFile, "1", "0")))
      cmdStr.Append(", LocationParseMode = " & SchemeData.LocationParseMode.ToString)
      cmdStr.Append(", LookAtAltitude = " & SchemeData.LookAtAltitude.ToString)
      ' CInt writes the enum's underlying integer, which GetMapSchemeData casts back to the enum.
      cmdStr.Append(", MapOutputMode = " & CInt(SchemeData.MapOutputStyle).ToString)
      cmdStr.Append(", NormalLabelScale = " & SchemeData.NormalLabelScale.ToString(CultureInfo.InvariantCulture))
      cmdStr.Append(", NormalLabelVisible = " & CStr(IIf(SchemeData.NormalLabelVisible, "1", "0")))
      cmdStr.Append(", OutfileType = " & SchemeData.OutFileType.ToString)
      cmdStr.Append(", OutputFolder = '" & QuoteSqlText(SchemeData.OutputFolder) & "'")
      cmdStr.Append(", Range = " & SchemeData.Range)
      cmdStr.Append(", SpanLatitude = " & SchemeData.SpanLatitude.ToString(CultureInfo.InvariantCulture))
      cmdStr.Append(", SpanLongitude = " & SchemeData.SpanLongitude.ToString(CultureInfo.InvariantCulture))
      cmdStr.Append(", Tilt = " & SchemeData.Tilt.ToString(CultureInfo.InvariantCulture))
      cmdStr.Append(", UseGabbitasLoringNames = " & CStr(IIf(SchemeData.UseGabbitasLoringNames, "1", "0")))
      cmdStr.Append(", UseHighlighting = " & CStr(IIf(SchemeData.UseHighlighting, "1", "0")))
      cmdStr.Append(", UseIconScaling = " & CStr(IIf(SchemeData.UseIconScaling, "1", "0")))
      cmdStr.Append(", UseLabelScaling = " & CStr(IIf(SchemeData.UseLabelScaling, "1", "0")))
      cmdStr.Append(", WaymarkDescriptionText = '" & QuoteSqlText(SchemeData.WaymarkDescriptionText) & "'")
      cmdStr.Append(", WaymarkText = '" & QuoteSqlText(SchemeData.WaymarkText) & "'")
      cmdStr.Append("WHERE MapSchemeName = '" & QuoteSqlText(SchemeData.SchemeName) & "'")

    End If

    ' Returns ExecuteTextQuery's result for whichever statement was built.
    Return ExecuteTextQuery(cmdStr.ToString)
  End Function
End Class
