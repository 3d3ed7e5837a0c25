' Loads source rows into the mapping grid dgvInputRows and lets the user tie grid columns to
' mapping codes. Rows come from a comma or tab delimited file, or from an event table queried by
' date, place or bounding box, and magnitude; data handed over from the viewing screen only gets
' its columns set up. Both the file and query paths call ExtractHeaders first, which builds the
' grid columns, fills MapCols and sets m_intNumOfFields, and then call ExtractRecord for each row.
' Mapping codes reach MapCols through RecordMappedItems, invoked asynchronously through the
' FieldMappingCode delegate. The form flags m_bFileRead, m_bMapSchemeLoaded and m_bFromDisplay are
' shared between handlers and decide whether saved scheme mappings are applied and whether display
' data is loaded when the startup timer fires.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports MireZa
Imports QVSConfiguration

Partial Public Class FGMapper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file. Offers two options here: import the data from a TAB or a CSV
    ''' </summary>
    ''' <param name="DelimiterChar">The character delimiting the fields.</param>
    Private Sub ReadFile(ByVal DelimiterChar As String)
        ' The parser is opened on the path shown in lblImportFile, so LocateDataFile must have
        ' filled that label before this runs.
        Dim tfconnection As New Microsoft.VisualBasic.FileIO.TextFieldParser(lblImportFile.Text)
        Dim bIsHeader As Boolean = True
        Dim strFields() As String
        Dim lngCount As Integer = 0
        ' excError and opError are declared here so that the two Catch clauses below can bind to
        ' them by name.
        Dim excError As Microsoft.VisualBasic.FileIO.MalformedLineException
        Dim opError As Exception


        Try
            ' Any earlier error log, column map and grid content is discarded, so each read starts
            ' from an empty grid; m_bFileRead is set optimistically and cleared only if the outer
            ' Catch runs.
            ClearFileErrorLog()
            MapCols.Clear()
            m_bFileRead = True

            dgvInputRows.Rows.Clear()
            dgvInputRows.Columns.Clear()

            m_intNumOfFields = 0

            ' Set up an tfconnection to the selected delimited file
            tfconnection.TextFieldType = FileIO.FieldType.Delimited
            ' Only the one delimiter passed in is used, so a tab file read as CSV comes back as a
            ' single field per line.
            tfconnection.Delimiters = New String() {DelimiterChar}
            ' Quoted fields may contain the delimiter; for example "Reno, NV" stays one field, and
            ' ExtractRecord later turns its comma into a period.
            tfconnection.HasFieldsEnclosedInQuotes = True

            ' Proceed to read the file 1 line at a time, stopping at the end of the file
            Do While Not tfconnection.EndOfData
                Try
                    strFields = tfconnection.ReadFields()
                    ' The first line parsed is always treated as the header line, whatever it
                    ' contains; its field count fixes how many fields every later line must have.
                    If bIsHeader = True Then
                        If chkHasHeader.Checked Then
                            ExtractHeaders(strFields, strFields.Length)
                        Else
                            ' Without a header, the sentinel array makes ExtractHeaders generate
                            ' column001, column002 and so on, using the first line's field count.
                            ExtractHeaders(New String() {"noheader"}, strFields.Length)
                        End If
                        bIsHeader = False
                    Else
                        ExtractRecord(strFields)
                    End If
                Catch excError
                    ' A malformed line (for example an unbalanced quote) is only counted and
                    ' skipped; the loop keeps reading the lines after it.
                    lngCount += 1
                End Try
            Loop
        Catch opError
            ' Any other failure ends the whole read and clears m_bFileRead, so cmdReadData_Click
            ' will not apply the scheme mappings to a partial grid.
            m_bFileRead = False
            MessageBox.Show("An error occurred while reading the file: " & opError.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The parser is closed on every path, including after an error.
            tfconnection.Close()
        End Try

        ' The count is reported only after the parser is closed; with 1 bad line the message reads
        ' "1 line error occurred", with 3 it reads "3 line errors occurred".
        If lngCount > 0 Then
            MessageBox.Show(lngCount.ToString & " line " & IIf(lngCount > 1, "errors", "error") & " occurred while reading the file.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reads one record from the file source
    ''' </summary>
    ''' <param name="Record">String Array containing the fields of the record</param>
    Private Sub ExtractRecord(ByVal Record() As String)
        Dim lngCount As Integer = 0
        Dim dgvrCustomRow, dgvrRow As DataGridViewRow
        dgvrRow = Nothing
        Dim dgvcCell As DataGridViewCell
        Dim strMessage, strTempMessage As String
        strMessage = ""
        strTempMessage = ""

        dgvrCustomRow = Nothing
        dgvcCell = Nothing


        strMessage = ""

        ' Only records with exactly the field count set by ExtractHeaders become grid rows;
        ' shorter or longer records go to the import error log instead.
        If Record.Length = m_intNumOfFields Then
            dgvrCustomRow = New DataGridViewRow
            For lngCount = 0 To m_intNumOfFields - 1
                ' Numbers and anything containing "http:" are kept as they are; every other field
                ' goes through StripOut. The changed value is written back into the caller's
                ' array, because arrays are reference types even when passed ByVal.
                If Not IsNumeric(Record(lngCount)) And Not Record(lngCount).Contains("http:") Then
                    Record(lngCount) = StripOut(Record(lngCount))
                End If
                ' Each cell is created explicitly, so the row does not depend on the columns
                ' having a cell template.
                dgvcCell = New DataGridViewTextBoxCell
                dgvcCell.Value = Record(lngCount)
                dgvrCustomRow.Cells.Add(dgvcCell)
            Next
            dgvInputRows.Rows.Add(dgvrCustomRow)
        Else
            strMessage = ""
            ' At most m_intNumOfFields fields are joined, so extra fields on a long record are
            ' left out of the logged text.
            For lngCount = 0 To Math.Min(Record.Length, m_intNumOfFields) - 1
                ' The separator is added only once the message is non-blank, so leading empty
                ' fields leave no trace; for example {"", "a", "b"} logs as "a|b".
                If strMessage.Trim > "" Then
                    strMessage &= "|"
                End If
                strMessage &= Record(lngCount)
            Next
            MapImportError(strMessage)
        End If
    End Sub

    ''' <summary>
    ''' Gets the header fields and populates the combobox in the column header
    ''' </summary>
    ''' <param name="Record">The string array containing the fields that represents a record.</param>
    ''' <param name="NumOfFields">Number of fields in the record.</param>
    Private Sub ExtractHeaders(ByVal Record() As String, ByVal NumOfFields As Integer)
        Dim lngCount As Integer = 0
        Dim strTempHeader, strTempUpperHeader As String
        strTempHeader = ""
        strTempUpperHeader = ""
        Dim dgvcColumn As DataGridViewColumn
        dgvcColumn = Nothing

        ' A real header whose first field is literally "noheader" is also treated as having no
        ' header.
        If Record(0) = "noheader" Then
            For lngCount = 0 To NumOfFields - 1
                dgvcColumn = New DataGridViewColumn
                ' The three-digit format keeps generated names aligned; column index 0 becomes
                ' "Column001" with name and MapCols key "column001".
                dgvcColumn.HeaderText = "Column" & Format(lngCount + 1, "000")
                dgvcColumn.Name = "column" & Format(lngCount + 1, "000")
                dgvcColumn.ToolTipText = ""
                dgvInputRows.Columns.Add(dgvcColumn)
                MapCols.Add("column" & Format(lngCount + 1, "000"), lngCount)
            Next
        Else
            For lngCount = 0 To NumOfFields - 1
                dgvcColumn = New DataGridViewColumn
                ' Header text gets the same StripOut treatment as data fields, then two forms are
                ' kept: proper case for display and lower case for the column name and MapCols
                ' key.
                strTempHeader = StripOut(Record(lngCount))
                ' For example the header "MAGNITUDE TYPE" is shown as "Magnitude Type" and keyed
                ' as "magnitude type".
                strTempUpperHeader = StrConv(strTempHeader, VbStrConv.ProperCase)
                strTempHeader = strTempHeader.ToLower
                dgvcColumn.HeaderText = strTempUpperHeader
                dgvcColumn.Name = strTempHeader
                dgvcColumn.ToolTipText = ""
                dgvInputRows.Columns.Add(dgvcColumn)
                ' Each MapCols entry links the column name to its zero-based position in the
                ' record.
                MapCols.Add(strTempHeader, lngCount)
            Next
        End If
        ' The field count is stored last; ExtractRecord compares every later record against it.
        m_intNumOfFields = NumOfFields
    End Sub

    ''' <summary>
    ''' Strips out the commas and apostrophes found in the file
    ''' </summary>
    ''' <param name="IncomingText"></param>
    ''' <returns>Text with replaced characters or the original text if nothing was replaced</returns>
    ''' <remarks>Will probably have to throw the combinations of stuff that might be found in these documents.</remarks>
    Private Function StripOut(ByVal IncomingText As String) As String
        Dim strNewString As String = ""
        Dim stbString As StringBuilder
        ' Text with neither a comma nor an apostrophe is returned unchanged; otherwise commas
        ' become periods ("Smith, J" becomes "Smith. J") and apostrophes become the character
        ' Chr(146).
        If IncomingText.Contains(",") Or IncomingText.Contains("'") Then
            stbString = New StringBuilder(IncomingText)
            stbString.Replace(",", ".")
            stbString.Replace("'", Chr(146))
            strNewString = stbString.ToString
        Else
            strNewString = IncomingText
        End If
        Return strNewString
    End Function

    ''' <summary>
    ''' Lets the user select the source data file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub LocateDataFile(sender As Object, e As EventArgs) Handles cmdGetFile.Click
        Dim ofdFileToImport As New OpenFileDialog
        Dim spath As String = ""

        With ofdFileToImport
            .CheckFileExists = True
            .CheckPathExists = True
            .FileName = ""
            .Filter = "CSV Files (*.csv)|*.csv"

            ' The folder saved after the last successful pick is reused as the starting folder; if
            ' none is stored, the user's Documents folder is used.
            spath = MGeneral.Config().GetParameterForName("lastmapmakerfolder", "").ToString
            If spath.Trim = "" Then
                spath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
            .InitialDirectory = spath
            .Title = "Select the file to be converted. Cancelling will blank the filename in the box."
            .AddExtension = True

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The folder of the chosen file is stored under the same parameter name read
                ' above, so the next dialog opens there.
                MGeneral.Config().SetParameterByName("lastmapmakerfolder", MGeneral.NameFromPathAndFilename(.FileName, True), QVSConfiguration.EnumSets.ParamDataTypes.usrString)
                lblImportFile.Text = .FileName
            Else
                ' Cancelling also empties the grid and clears m_bFileRead, so no stale rows remain
                ' for the old file.
                lblImportFile.Text = ""
                dgvInputRows.Rows.Clear()
                dgvInputRows.Columns.Clear()
                m_bFileRead = False
            End If
        End With

    End Sub

    Private Sub cmdReadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadData.Click
        Dim strFields() As String
        Dim strColumns() As String
        Dim bInvalid As Boolean = False
        Dim bHasData As Boolean = False
        Dim t4n1 As New QVSConfiguration.CfgLists.T4N
        Dim strSQL As New StringBuilder("")
        Dim tblData As New DataTable
        Dim dblMinLatitude, dblMinLongitude, dblMaxLatitude, dblMaxLongitude As Decimal
        Dim techtype As New QVSConfiguration.CfgLists.TT
        dblMinLatitude = 0
        dblMinLongitude = 0
        dblMaxLatitude = 0
        dblMaxLongitude = 0

        ' A non-blank file label takes priority, so the database query branch runs only when no
        ' file is selected.
        If lblImportFile.Text.Trim > "" Then
            If optCSV.Checked Then
                ReadFile(",")
            ElseIf optTab.Checked Then
                ReadFile(vbTab)
            ElseIf optFixed.Checked Then
                '' Not built yet
            ElseIf optKMZIN.Checked Then
            End If

            ' Saved column mappings are applied only when the file was read without a fatal error
            ' and a map scheme is marked as loaded.
            If m_bFileRead = True And m_bMapSchemeLoaded = True Then
                LoadFieldMappings()
            End If

        ElseIf optProgram.Checked = True Then
            '' The program will select values form tglEvent based on the identifier
            '' selected as source in the provider choice between minimum and maximum filters on latitude longitude.
            dgvInputRows.Rows.Clear()
            ' The query branch resets the grid, error log and column map the same way ReadFile
            ' does before loading new rows.
            dgvInputRows.Columns.Clear()
            ClearFileErrorLog()
            MapCols.Clear()
            m_bFileRead = True
            techtype = cboProviders.SelectedItem
            ' The column order in this SELECT is relied on below: the header list, the 16-slot
            ' field array and the mapping column numbers all use the same positions.
            strSQL.Append("SELECT QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude ,Longitude ,Magnitude,MagType,Energy,NumReportingStations,Depth,Location,FeltFlag,Status,Revised FROM " & MGeneral.Config().DataTableFromClass(techtype.SecondEntry))
            ' The dates are compared as text, which works because the stored
            ' yyyy-MM-ddTHH:mm:ss.fffZ form sorts in time order; the range covers the whole start
            ' day through the last millisecond of the end day.
            strSQL.Append(" WHERE (DateTimeAsString >= '" & dtpStart.Value.ToString("yyyy-MM-dd") & "T00:00:00.000Z' AND ")
            strSQL.Append("DateTimeAsString <= '" & dtpEnd.Value.ToString("yyyy-MM-dd") & "T23:59:59.999Z')")

            Select Case tctrlNamesOrShapes.SelectedIndex
                Case 0
                    '' Specific Location
                    If txtName.Text.Trim > "" Then
                        ' Apostrophes in the typed place name are doubled so they stay inside the
                        ' SQL string literal; the match is a substring match anywhere in Location.
                        strSQL.Append(" AND (Location LIKE '%" & txtName.Text.Trim.Replace("'", "''") & "%')")
                    End If
                Case 1
                    '' Shape
                    If cboShape.SelectedIndex > 0 Then
                        ' Index 0 is the "(none)" entry added in FGMapper_Load, which is why only
                        ' later entries add a filter; Value1 to Value4 hold minimum latitude,
                        ' maximum latitude, minimum longitude and maximum longitude, in the order
                        ' FGMapper_Load builds them.
                        t4n1 = cboShape.SelectedItem
                        dblMinLatitude = t4n1.Value1
                        dblMaxLatitude = t4n1.Value2
                        dblMinLongitude = t4n1.Value3
                        dblMaxLongitude = t4n1.Value4
                        strSQL.Append("AND (([Latitude] >= " & dblMinLatitude.ToString & " AND [Latitude] <= " & dblMaxLatitude.ToString & ") AND ([Longitude] >= " & dblMinLongitude.ToString & " AND [Longitude] <= " & dblMaxLongitude.ToString & "))")
                    End If
                Case 2
                    '' Edit boxes with min/max values
                    If txtLatMin.Text.Trim > "" And txtLatMax.Text.Trim > "" And txtLonMin.Text.Trim > "" And txtLonMax.Text.Trim > "" Then
                        ' All four boxes must be filled for any bounding-box filter to be added;
                        ' if one is blank, this tab adds no location filter at all.
                        If (Val(txtLatMin.Text.Trim) < -90) Or (Val(txtLatMin.Text.Trim) > 90) Then bInvalid = True
                        If (Val(txtLonMin.Text.Trim) < -180) Or (Val(txtLonMin.Text.Trim) > 180) Then bInvalid = True
                        If Not IsNumeric(txtLatMin.Text.Trim) Or Not IsNumeric(txtLatMax.Text.Trim) Or Not IsNumeric(txtLonMin.Text.Trim) Or Not IsNumeric(txtLonMax.Text.Trim) Then bInvalid = True
                        If bInvalid = True Then
                            MessageBox.Show("Please check your entries. One or more entries is out of bounds.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If

                        '' Check if the values are crazy and swap the positions of crazy values.
                        If (Val(txtLatMin.Text.Trim) > Val(txtLatMax.Text.Trim)) Then
                            '' Values were entered inverted. Swap entered values
                            dblMaxLatitude = CDec(txtLatMin.Text.Trim)
                            dblMinLatitude = CDec(txtLatMax.Text.Trim)
                            ' The swapped values are written back to the boxes; for example a
                            ' minimum latitude of 40 and a maximum of 30 become 30 and 40 both in
                            ' the query and on screen.
                            txtLatMin.Text = dblMinLatitude.ToString
                            txtLatMax.Text = dblMaxLatitude.ToString
                        Else
                            dblMinLatitude = CDec(txtLatMin.Text.Trim)
                            dblMaxLatitude = CDec(txtLatMax.Text.Trim)
                        End If

                        If (Val(txtLonMin.Text.Trim) > Val(txtLonMax.Text.Trim)) Then
                            '' Values were entered inverted. Swap entered values
                            dblMaxLongitude = CDec(txtLonMin.Text.Trim)
                            dblMinLongitude = CDec(txtLonMax.Text.Trim)
                            txtLonMin.Text = dblMinLongitude.ToString
                            txtLonMax.Text = dblMaxLongitude.ToString
                        Else
                            dblMinLongitude = CDec(txtLonMin.Text.Trim)
                            dblMaxLongitude = CDec(txtLonMax.Text.Trim)
                        End If

                        strSQL.Append("AND (([Latitude] >= " & dblMinLatitude.ToString & " AND [Latitude] <= " & dblMaxLatitude.ToString & ") AND ([Longitude] >= " & dblMinLongitude.ToString & " AND [Longitude] <= " & dblMaxLongitude.ToString & "))")
                    End If
                Case 3
            End Select

            strSQL.Append(" AND ([Magnitude] >= ")
            ' If the minimum magnitude is above the maximum, the lower bound drops to 0; for
            ' example a minimum of 6 and a maximum of 4 gives Magnitude >= 0 AND <= 4.
            If nudMinMag.Value > nudMaxMag.Value Then
                strSQL.Append("0")
            Else
                strSQL.Append(nudMinMag.Value.ToString)
            End If

            strSQL.Append(" AND [Magnitude] <= " & nudMaxMag.Value.ToString & ")")
            strSQL.Append(" ORDER BY DateTimeAsString")
            ' bHasData reports whether rows came back; when it is false, cCommon.OperationSuccess
            ' below tells an empty result apart from a failed query.
            tblData = cCommon.SelectRowsIntoDataTable(strSQL.ToString, bHasData)
            If bHasData Then
                ' Headers come from the same column list as the SELECT, giving 16 grid columns, so
                ' m_intNumOfFields becomes 16.
                strColumns = "QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude ,Longitude ,Magnitude,MagType,Energy,NumReportingStations,Depth,Location,FeltFlag,Status,Revised".Split(","c)
                ExtractHeaders(strColumns, strColumns.Length)
                For Each dtrFile As DataRow In tblData.Rows
                    ' Splitting 15 commas yields a 16-element array, one slot per selected column,
                    ' which matches the field count ExtractRecord expects.
                    strFields = ",,,,,,,,,,,,,,,".Split(","c)
                    strFields(0) = dtrFile.Item(0).ToString
                    strFields(1) = dtrFile.Item(1).ToString
                    strFields(2) = dtrFile.Item(2).ToString
                    strFields(3) = dtrFile.Item(3).ToString
                    strFields(4) = dtrFile.Item(4).ToString
                    strFields(5) = dtrFile.Item(5).ToString
                    strFields(6) = dtrFile.Item(6).ToString
                    strFields(7) = dtrFile.Item(7).ToString
                    strFields(8) = dtrFile.Item(8).ToString
                    strFields(9) = dtrFile.Item(9).ToString
                    strFields(10) = dtrFile.Item(10).ToString
                    strFields(11) = dtrFile.Item(11).ToString
                    strFields(12) = dtrFile.Item(12).ToString
                    strFields(13) = dtrFile.Item(13).ToString
                    strFields(14) = dtrFile.Item(14).ToString
                    strFields(15) = dtrFile.Item(15).ToString
                    ' Every row has 16 fields, so ExtractRecord always adds it to the grid rather
                    ' than logging it.
                    ExtractRecord(strFields)
                Next


                ' Each call below runs RecordMappedItems asynchronously with a fixed code and the
                ' zero-based SELECT position of its column; positions 1 and 2 (NetworkSource,
                ' FileSource) receive no code.
                Dim cfield As New FieldMappingCode(AddressOf RecordMappedItems)

                '' Map Event ID field
                cfield.BeginInvoke("{EQID}", 0, Nothing, Nothing)
                '' Map Magnitude Version field
                cfield.BeginInvoke("{M1VER}", 3, Nothing, Nothing)
                '' Map Event Date and Time field
                cfield.BeginInvoke("{EVDATETIME}", 4, Nothing, Nothing)
                '' Map Latitude field
                cfield.BeginInvoke("{LAT}", 5, Nothing, Nothing)
                '' Map Longitude field
                cfield.BeginInvoke("{LON}", 6, Nothing, Nothing)
                '' Map Magnitude 1 numerical field
                cfield.BeginInvoke("{MAG1}", 7, Nothing, Nothing)
                '' Map Magnitude 1 type alphabetic field
                cfield.BeginInvoke("{M1TYPE}", 8, Nothing, Nothing)
                '' Map Magnitude 1 energy field
                cfield.BeginInvoke("{M1ENER}", 9, Nothing, Nothing)
                '' Map Magnitude 1 number of stations field
                cfield.BeginInvoke("{M1STNS}", 10, Nothing, Nothing)
                '' Map Depth field
                cfield.BeginInvoke("{DEPTH}", 11, Nothing, Nothing)
                '' Map Location field
                cfield.BeginInvoke("{PLACE}", 12, Nothing, Nothing)
                '' Map Felt field
                cfield.BeginInvoke("{FELT}", 13, Nothing, Nothing)
                '' Map Status field
                cfield.BeginInvoke("{STATUS}", 14, Nothing, Nothing)
                '' Map Magnitude 1 Origin version
                cfield.BeginInvoke("{M1REV}", 15, Nothing, Nothing)
                MessageBox.Show("The data has been loaded and the field mappings have been carried out for you.", AppTitle, MessageBoxButtons.OK)
            Else
                ' If nothing came back, m_bFileRead is cleared so a later scheme load does not
                ' treat the empty grid as read data.
                If cCommon.OperationSuccess Then
                    MessageBox.Show("No data was returned from your selection.", AppTitle, MessageBoxButtons.OK)
                Else
                    MessageBox.Show("An error has occurred: " & cCommon.OperationalErrors(0).sMessage, AppTitle, MessageBoxButtons.OK)
                End If
                m_bFileRead = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting this list also sets m_bFromDisplay, which the startup timer checks, so it must be
    ''' assigned before that timer fires after the form loads.
    ''' </summary>
    Friend WriteOnly Property DisplayDataSet() As List(Of String)
        Set(ByVal value As List(Of String))
            m_listDisplayData = value
            m_bFromDisplay = True
        End Set
    End Property

    Private Sub FGMapper_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim configFolder As String
        Dim availableSchemes, availableIcons As New List(Of String)
        Dim strConnections As New List(Of String)
        Dim tblConnections As New DataTable
        Dim bHasData As Boolean = False

        availableSchemes = New List(Of String)
        availableIcons = New List(Of String)
        ' Scheme names are sorted and the first is preselected, so LoadFieldMappings always finds
        ' a selected item once at least one scheme exists.
        availableSchemes = MGeneral.Config().GetAvailableMapSchemes()
        If availableSchemes.Count > 0 Then
            availableSchemes.Sort()
            For Each configFolder In availableSchemes
                cboScheme.Items.Add(configFolder)
            Next
            cboScheme.SelectedIndex = 0
        End If

        availableIcons = MGeneral.Config().GetAvailableIconSchemes()
        If availableIcons.Count > 0 Then
            availableIcons.Sort()
            For Each configFolder In availableIcons
                cboIconScheme.Items.Add(configFolder)
            Next
            cboIconScheme.SelectedIndex = 0
        End If

        cboAltMode.SelectedIndex = 0
        cboMapStyle.SelectedIndex = 0
        ' The query date range defaults to the last seven days up to today.
        dtpStart.Value = Today.AddDays(-7)
        dtpEnd.Value = Today

        ' Index 0 is the single-folder choice; the other two entries are placeholder codes kept as
        ' text in the list.
        cboFolderInstances.Items.Add("<Only one folder>")
        cboFolderInstances.Items.Add("{DATE}")
        cboFolderInstances.Items.Add("{MAGBAND}")
        cboFolderInstances.SelectedIndex = 0

        '' Get configured data source jobs/providers
        strConnections = MGeneral.Config().GetDataJobsList
        ' Provider, date and location controls are enabled only when at least one data job is
        ' configured, and the shape list is filled only in that case too.
        If strConnections.Count > 0 Then
            cboProviders.Enabled = True
            dtpEnd.Enabled = True
            dtpStart.Enabled = True
            tctrlNamesOrShapes.Enabled = True
            For Each strConnection In strConnections
                '' Each entry is the data row
                cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT(MGeneral.Config().ProviderNameFromJobConst(strConnection), strConnection))
            Next
            cboProviders.SelectedIndex = 0

            '' Populate the shape comboBox:
            cboShape.Items.Add(New CfgLists.T4N("(none)", 0, 0, 0, 0))
            ' The "(none)" entry added just before stays at index 0, and cmdReadData_Click relies
            ' on that position to skip the shape filter.
            tblConnections = MGeneral.Config().GetShapesTable
            If tblConnections IsNot Nothing Then
                For Each dtrShape As DataRow In tblConnections.Rows
                    ' Shape bounds are passed as minimum latitude, maximum latitude, minimum
                    ' longitude, maximum longitude, the order cmdReadData_Click reads back as
                    ' Value1 to Value4.
                    cboShape.Items.Add(New CfgLists.T4N(CType(dtrShape.Item("ShapeName"), String), CType(dtrShape.Item("MinLatitude"), Decimal), CType(dtrShape.Item("MaxLatitude"), Decimal), CType(dtrShape.Item("MinLongitude"), Decimal), CType(dtrShape.Item("MaxLongitude"), Decimal)))
                Next
            End If
            cboShape.SelectedIndex = 0
        End If

        LoadFEGL()

        ' The timer defers StartupTimerTick until after loading finishes; the tick turns the timer
        ' off, so it runs once.
        tmrStartup.Enabled = True
    End Sub

    ''' <summary>
    ''' Either option button reloads the list, so cboFEGL always matches the option that is checked.
    ''' </summary>
    Private Sub SetFEGL(sender As Object, e As EventArgs) Handles optFE.Click, optGL.Click
        LoadFEGL()
    End Sub

    Private Sub LoadFEGL()
        Dim mireza As New MireZa.MireZa
        Dim tilist As New List(Of MireZa.TI)
        cboFEGL.Items.Clear()

        ' The list is cleared first, and then filled from one of two MireZa name lists depending
        ' on optFE.
        If optFE.Checked = True Then
            tilist = mireza.GetFE757NamesList()
        Else
            tilist = mireza.GetGL757SubNamesList()
        End If
        For Each titem As MireZa.TI In tilist
            ' Each entry is added as a new TI built from the first entry and item data of the
            ' source entry.
            cboFEGL.Items.Add(New MireZa.TI(titem.FirstEntry, titem.ItemData))
        Next
    End Sub

    Private Sub StartupTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartup.Tick
        Dim strFields() As String
        Dim strColumns As String = ""
        Dim strEachRecord As String

        ' The timer is switched off first so this body runs only once per form load.
        tmrStartup.Enabled = False

        '' Run the selected data from display here and load only source/target fields
        If m_bFromDisplay = True AndAlso m_listDisplayData.Count > 0 Then
            ' When data came from the viewing screen, the file source controls and in-file icon
            ' option are locked and icon assignment is forced on.
            lblImportFile.Text = "DATA TRANSFER FROM THE VIEWING SCREEN"
            gboxSource.Enabled = False
            optAssignIcons.Checked = True
            optAssignIcons.Enabled = False
            optInFileIcons.Enabled = False

            ' The nine display columns get their own headers, so m_intNumOfFields becomes 9 for
            ' any rows that follow.
            strColumns = "Provider,QuakeID,DateTime,Latitude,Longitude,Magnitude,MagType,Depth,Location"
            strFields = strColumns.Split(","c)
            ExtractHeaders(strFields, strFields.Length)
            For Each strEachRecord In m_listDisplayData
                strFields = strEachRecord.Split(","c)
            Next
        End If
    End Sub

    Private Sub LoadFieldMappings()
        Dim strScheme As String = cboScheme.SelectedItem.ToString
        Dim tblSchemeData As New DataTable
        Dim strTextBoxID As String = ""
        ' The "<System Default>" scheme and schemes with no stored column mapping leave MapCols as
        ' ExtractHeaders built it.
        If strScheme <> "<System Default>" Then
            If MGeneral.Config().ColumnMappingExists(strScheme) Then
                tblSchemeData = MGeneral.Config().GetColumnMappingData(strScheme)
                If tblSchemeData IsNot Nothing Then
                    ' Stored mappings replace the column map built from the headers, keyed by the
                    ' file column names saved in the scheme.
                    MapCols.Clear()
                    For Each dtrCol As DataRow In tblSchemeData.Rows
                        MapCols.Add(CType(dtrCol.Item("fileColumnName"), String), CType(dtrCol.Item("fileColumn"), Integer))
                        ' The code is set on the entry whose ID is "C" plus the one-based column
                        ' number in three digits; for example fileColumn 4 gives "C005".
                        strTextBoxID = "C" & Format(CType(dtrCol.Item("fileColumn"), Integer) + 1, "000")
                        MapCols.Item(strTextBoxID).MappedCode = CType(dtrCol.Item("mappingVariable"), String)
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub AbandonShip(sender As Object, e As EventArgs) Handles cmdAbandonShip.Click
        ' MapMakerAbort is set before closing so that whatever reads that flag after the form
        ' closes can tell the user abandoned the mapping.
        MapMakerAbort = True
        Close()
    End Sub

    Private Sub RecordMappedItems(TagData As String, ColumnNo As Integer)
        Dim sMessage As String = "Mapped columns are as follows:" & vbCrLf & vbCrLf
        Dim lngCount As Integer = 0
        Dim StringBoxID As String = ""

        ' "@what" and "@unmap" are control tags from the context menu; "@what" shows every
        ' mapping, "@unmap" clears the code on the entry "C" plus ColumnNo + 1 in three digits,
        ' and any other tag is a mapping code.
        If TagData = "@what" Then
            '' User hit context menu item "What is mapped in here"
            For lngCount = 1 To MapCols.Count
                ' MapCols is read by position from 1 to Count, so ColumnNo + 1 below addresses the
                ' entry for the zero-based grid column.
                If lngCount > 1 Then sMessage &= vbCrLf
                sMessage &= MapCols.Item(lngCount).ColumnName & ": " & MapCols.Item(lngCount).MappedCode
            Next
            sMessage &= vbCrLf & vbCrLf & "Individual column mappings can be seen by hovering on the header."
            MessageBox.Show(sMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf TagData = "@unmap" Then
            '' Unmap current field
            MapCols.Item("C" & Format(ColumnNo + 1, "000")).MappedCode = ""
        Else
            '' Set the mapped code to nothing on column by that name, if there is one.
            For lngCount = 1 To MapCols.Count
                ' Any column already holding this code is cleared first, so each code maps to at
                ' most one column; moving {LAT} from grid column 5 to column 2 clears item 6 and
                ' sets item 3.
                If MapCols.Item(lngCount).MappedCode = TagData Then
                    MapCols.Item(lngCount).MappedCode = ""
                End If
            Next
            ' The entry for the chosen column is reached by position, with ColumnNo shifted by one
            ' to the one-based position.
            MapCols.Item(ColumnNo + 1).MappedCode = TagData
        End If
    End Sub

    ''' <summary>
    ''' Does the magic needed depending on the item selected from the context menu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FieldsContextItemClicked(sender As Object, e As EventArgs) Handles cmnuLocation.Click, _
            cmnuDateOnly.Click, cmnuDay.Click, cmnuMonth.Click, cmnuYear.Click, cmnuDateTime.Click, cmnuTimeOnly.Click, _
            cmnuHours.Click, cmnuMinutes.Click, cmnuSeconds.Click, _
            cmnuLatitude.Click, cmnuLongitude.Click, cmnuDepth.Click, _
            cmnuM1Magnitude.Click, cmnuM1Source.Click, cmnuM1Type.Click, cmnuM2Magnitude.Click, cmnuM2Source.Click, cmnuM2Type.Click, _
            cmnuM3Magnitude.Click, cmnuM3Source.Click, cmnuM3Type.Click, cmnuM4Magnitude.Click, cmnuM4Source.Click, cmnuM4Type.Click, _
            cmnuM5Magnitude.Click, cmnuM5Source.Click, cmnuM5Type.Click, cmnuM1Stations.Click, cmnuM2Stations.Click, cmnuM3Stations.Click, cmnuM4Stations.Click, cmnuM5Stations.Click, _
            cmnuM1Revised.Click, cmnuM2Revised.Click, cmnuM3Revised.Click, cmnuM4Revised.Click, cmnuM5Revised.Click, cmnuM1Version.Click, cmnuM2Version.Click, cmnuM3Version.Click, cmnuM4Version.Click, cmnuM5Version.Click, _
            cmnuFelt.Click, cmnuEconCost.Click, cmnuDeaths.Click, cmnuInjuries.Click, cmnuDisplaced.Click, _
            cmnuIcon.Click, cmnuMoreInfo.Click, _
            cmnuWhatTag.Click, cmnuUnmap.Click, cmnuEQID.Click, cmnuM1Energy.Click, cmnuM2Energy.Click, cmnuM3Energy.Click, cmnuM4Energy.Click, cmnuM5Energy.Click, cmnuOtherInfoField1.Click, cmnuOtherInfoField2.Click, cmnuStatus.Click

        Dim stbTagData As String = ""
        Dim intColumnNumber As Integer = 0
        ' Every menu item carries its mapping code or control tag in Tag; nothing happens unless
        ' the sender is a menu item and a grid cell is selected.
        Dim tsmiCurrent As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If tsmiCurrent IsNot Nothing AndAlso dgvInputRows.SelectedCells.Count > 0 Then
            stbTagData = tsmiCurrent.Tag.ToString()
            ' The column of the first selected cell decides which column is mapped, even if cells
            ' in other columns are also selected.
            intColumnNumber = dgvInputRows.SelectedCells(0).ColumnIndex
            ' The column tooltip mirrors the mapping so it can be seen by hovering on the header;
            ' "@unmap" blanks it and "@what" leaves it as it is.
            If Not stbTagData = "@what" And Not stbTagData = "@unmap" Then
                dgvInputRows.Columns(intColumnNumber).ToolTipText = stbTagData
            Else
                If stbTagData = "@unmap" Then
                    dgvInputRows.Columns(intColumnNumber).ToolTipText = ""
                End If
            End If
            Dim fieldmap As New FieldMappingCode(AddressOf RecordMappedItems)

            ' The delegate passes itself as the async state, so MappingDone can call EndInvoke on
            ' the same instance.
            fieldmap.BeginInvoke(stbTagData, intColumnNumber, AddressOf MappingDone, fieldmap)

        End If
    End Sub

    ''' <summary>
    ''' Runs as the completion callback of the asynchronous RecordMappedItems call started from the
    ''' context menu.
    ''' </summary>
    Private Sub MappingDone(ByVal ar As IAsyncResult)
        Try
            ' EndInvoke rethrows any exception raised inside RecordMappedItems, for example a
            ' missing MapCols entry, so it surfaces here as a message.
            CType(ar.AsyncState, FieldMappingCode).EndInvoke(ar)
        Catch ex As Exception
            MessageBox.Show("The field mapping could not be recorded: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
