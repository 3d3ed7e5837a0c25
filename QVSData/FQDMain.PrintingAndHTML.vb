' Turns the listing in the active data window into output: either a printed report sent through a
' print dialog, or an HTML fragment copied to the clipboard. Both menu handlers find the grid the
' same way. They go from the active MDI child through its dock panel to the list form, then to the
' grid by its control name. Both read only the selected rows when DataMultiSelectOn is set. Each
' row is flattened to text by CreateSingleDisplayLine and split back into fields whose positions
' follow the grid's column indexes. The print path turns data refresh off while it copies rows and
' turns it back on in a Finally.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports QVSConfiguration
Imports QVSDataClass
Imports QVSWebService
Imports ZedGraph
Imports WeifenLuo.WinFormsUI.Docking


#End Region

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

#Region "Printing Section & PrintDocument Definitions" '-------------------------------------------------------------------------------

    ''' <summary>
    ''' Handles both print menu items, and the clicked item's name picks the layout. Full layout
    ''' prints 12 columns in landscape. Narrow layout drops the code, network, version, N/S and
    ''' reviewed columns, and prints 7 columns in portrait with 0.35 side margins. Rows are first
    ''' copied into a typed DataTable, then a TabularReport is bound to that table's default view
    ''' and printed.
    ''' </summary>
    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrintFull.Click, mnuPrintNarrow.Click
        Dim ActiveChildForm As System.Windows.Forms.Form = Me.ActiveMdiChild
        Dim rptFields() As String
        Dim rwDataRow As System.Data.DataRow
        Dim rwDataGridViewRow As DataGridViewRow
        Dim rwDataRowMS As System.Data.DataRow
        Dim rwDataGridViewRowMS As DataGridViewRow
        Dim sReportLine As String = ""
        Dim sFooterText As String = ""
        Dim rptDataTable As DataTable = New DataTable
        Dim currentTabName As String = ""
        ' Starts as landscape and is cleared only for the narrow item; it sets both the page-count
        ' estimate and the page orientation.
        Dim landscapeMode As Boolean = True
        Dim dgvMain As DataGridView = Nothing
        Dim dgvNotFound As Boolean = False
        Dim d3dNotFound As Boolean = False
        Dim d3dErrorMessage As String = ""
        Dim activeForm3D As Form = Nothing
        Dim contNotFound As Boolean = False
        ' Chooses the column set in three places that must agree: the table columns, the values
        ' written into each row, and the report columns.
        Dim doNarrowPrint As Boolean = False

        ' With no active MDI child the click does nothing at all.
        If ActiveChildForm Is Nothing = False Then
            ' Only children tagged "DATA" are expected to hold the dock panel and listing; any
            ' other tag gets the "not a data form" message.
            If ActiveChildForm.Tag.ToString = "DATA" Then
                Try
                    Try
                        ' Any failure in this chain is caught and recorded in contNotFound instead
                        ' of being shown here. Examples are a missing panel, no active content, or
                        ' content that is not a Form.
                        Dim active3dPanel As DockPanel = CType(ActiveChildForm.Controls("dockPanel"), DockPanel)
                        ' Under Mono the dock panel tracks no ActiveContent (its focus hook is
                        ' Windows-only), so the list, its document, stands in.
                        activeForm3D = CType(If(active3dPanel.ActiveContent, active3dPanel.ActiveDocument), Form)
                        ' When another form is active in the panel, the user is asked to click the
                        ' listing. The handler then exits before refresh is touched.
                        If activeForm3D.Name <> "FDisplayDataView" Then
                            MessageBox.Show("Can't determine the active form. Please click the listing once and try again.", AppTitle, MessageBoxButtons.OK)
                            Return
                        End If
                    Catch ex As Exception
                        contNotFound = True
                    End Try
                    If contNotFound = False Then
                        ' The grid is looked up by its fixed control name; Controls(name) gives
                        ' Nothing when the name is absent, so the check below sets a flag instead
                        ' of throwing.
                        dgvMain = CType(activeForm3D.Controls("EA8BD8266812D198"), DataGridView)
                        If dgvMain Is Nothing = True Then
                            dgvNotFound = True
                        End If
                    End If
                Catch ex As Exception
                    dgvNotFound = True
                End Try

                ' A missing grid skips straight to the internal-error message at the bottom.
                If dgvNotFound = False Then
                    Dim mnuClicked As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
                    If Not mnuClicked Is Nothing Then
                        ' The narrow item gives portrait pages and the shorter column set; every
                        ' other menu item keeps full landscape.
                        If mnuClicked.Name = "mnuPrintNarrow" Then
                            landscapeMode = False
                            doNarrowPrint = True
                        End If
                        Try
                            ' Refresh is paused before any rows are read. The matching
                            ' TurnDataRefreshON sits in the Finally, so it runs on every exit from
                            ' this Try. That includes the Return when the user declines a long
                            ' print and any conversion or printing error.
                            TurnDataRefreshOFF(activeForm3D)
                            ' The grid is fetched again after refresh is off.
                            dgvMain = CType(activeForm3D.Controls("EA8BD8266812D198"), DataGridView)
                            If dgvMain Is Nothing = False Then
                                ' Estimates 45 rows per landscape page and 65 per portrait page,
                                ' rounded half away from zero. For example, 900 rows gives 900/45
                                ' = 20 landscape pages, or 900/65 = 13.85, shown as 14 portrait
                                ' pages. The warning appears only above 500 rows, and its default
                                ' button is No.
                                If dgvMain.Rows.Count > 500 Then
                                    If MessageBox.Show("Warning: This could be around " & CStr(IIf(landscapeMode, CStr(Math.Round(dgvMain.Rows.Count / 45, 0, MidpointRounding.AwayFromZero)), CStr(Math.Round(dgvMain.Rows.Count / 65, 0, MidpointRounding.AwayFromZero)))) & " pages of print. " & _
                                        vbNewLine & vbNewLine & _
                                        "Do you still wish to continue?", "Long print job warning", MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                                        Return
                                    End If
                                End If

                                'Define the fields required for printing; underlying database table field order because of extra hidden fields {several}
                                '[0] = EQ_Code, [1] = NET_Code, [2] = SOURCE_Code, [3] = VERSION , [4] = DATE_TIME , [5] = LAT , [6] = LON ,
                                '[7] = MAG, [8] = MAG_Type, [9] = STATE_PROVINCE, [10] = NS, [11]  = FOCAL_DEPTH, [12] = LOCAL_GEOG, [13] = EQ Select,
                                '[14] [15] [16] [17] [18] [19] = {Hidden fields}, [20] = REVIEWED_FLAG
                                If doNarrowPrint = False Then
                                    ' Table columns take the grid column names because the
                                    ' report's ColumnInformation entries below use those same
                                    ' names to find their data. The order columns are added here
                                    ' fixes the ordinal positions used when filling rows.
                                    rptDataTable.Columns.Add(dgvMain.Columns(0).Name, Type.GetType("System.String"))    'EQ_Code 
                                    rptDataTable.Columns.Add(dgvMain.Columns(1).Name, Type.GetType("System.String"))    'NET_Code
                                    rptDataTable.Columns.Add(dgvMain.Columns(3).Name, Type.GetType("System.String"))    'Version
                                End If
                                ' Date, latitude, magnitude and depth columns are typed, so values
                                ' assigned to them must convert. A value that doesn't raises an
                                ' exception, which the outer Catch reports.
                                rptDataTable.Columns.Add(dgvMain.Columns(4).Name, Type.GetType("System.DateTime"))  'DATE_TIME
                                rptDataTable.Columns.Add(dgvMain.Columns(5).Name, Type.GetType("System.Decimal"))   'LAT
                                rptDataTable.Columns.Add(dgvMain.Columns(6).Name, Type.GetType("System.String"))    'LON
                                rptDataTable.Columns.Add(dgvMain.Columns(7).Name, Type.GetType("System.Decimal"))   'MAG
                                rptDataTable.Columns.Add(dgvMain.Columns(8).Name, Type.GetType("System.String"))    'MAG_Type
                                If doNarrowPrint = False Then
                                    rptDataTable.Columns.Add(dgvMain.Columns(10).Name, Type.GetType("System.Int16"))    'NS
                                End If
                                rptDataTable.Columns.Add(dgvMain.Columns(11).Name, Type.GetType("System.Decimal"))  'FOCAL_DEPTH
                                rptDataTable.Columns.Add(dgvMain.Columns(12).Name, Type.GetType("System.String"))   'LOCAL_GEOG
                                If doNarrowPrint = False Then
                                    rptDataTable.Columns.Add(dgvMain.Columns(20).Name, Type.GetType("System.String"))   'REVIEWED_FLAG
                                End If
                                ' Prints every grid row unless multi-select is on, in which case
                                ' only SelectedRows are printed. Apart from the row source the two
                                ' loops are identical and must be changed together.
                                If DataMultiSelectOn = False Then
                                    For Each drMainRow As DataGridViewRow In dgvMain.Rows
                                        ' The row is flattened with both flags False and then
                                        ' split on commas. Each field is expected at the index of
                                        ' its grid column in the list above, for example field 4
                                        ' is the date/time and field 20 is the reviewed flag.
                                        sReportLine = CreateSingleDisplayLine(drMainRow, False, False)
                                        rptFields = sReportLine.Split(CChar(","))
                                        rwDataRow = rptDataTable.NewRow
                                        If doNarrowPrint = False Then
                                            ' Full layout writes 12 values by ordinal. Target and
                                            ' field indexes differ because fields 2, 9 and 13 to
                                            ' 19 are skipped. For example, field 3 (version) goes
                                            ' to column 2, and field 10 (N/S) goes to column 8.
                                            rwDataRow(0) = rptFields(0)
                                            rwDataRow(1) = rptFields(1)
                                            rwDataRow(2) = rptFields(3)
                                            ' CDate, CDec and CShort parse text using the current
                                            ' culture, so the text from CreateSingleDisplayLine
                                            ' has to be in a form that culture accepts.
                                            rwDataRow(3) = CDate(rptFields(4))
                                            rwDataRow(4) = CDec(rptFields(5).ToString)
                                            rwDataRow(5) = CDec(rptFields(6).ToString)
                                            rwDataRow(6) = CDec(rptFields(7).ToString)
                                            rwDataRow(7) = rptFields(8)
                                            rwDataRow(8) = CShort(rptFields(10))
                                            rwDataRow(9) = CDec(rptFields(11).ToString)
                                            rwDataRow(10) = rptFields(12)
                                            ' The reviewed field text is converted with CBool and
                                            ' printed as a single Y or N.
                                            If CBool(rptFields(20)) = True Then
                                                rwDataRow(11) = "Y"
                                            Else
                                                rwDataRow(11) = "N"
                                            End If
                                        Else
                                            ' Narrow layout writes 7 values at ordinals 0 to 6:
                                            ' date/time, latitude, longitude, magnitude, magnitude
                                            ' type, depth and location.
                                            rwDataRow(0) = CDate(rptFields(4))
                                            rwDataRow(1) = CDec(rptFields(5).ToString)
                                            rwDataRow(2) = CDec(rptFields(6).ToString)
                                            rwDataRow(3) = CDec(rptFields(7).ToString)
                                            rwDataRow(4) = rptFields(8)
                                            rwDataRow(5) = CDec(rptFields(11).ToString)
                                            rwDataRow(6) = rptFields(12)
                                        End If
                                        rptDataTable.Rows.Add(rwDataRow)
                                    Next
                                Else
                                    ' Same mapping as the loop above, applied to the selected rows
                                    ' only.
                                    For Each drMainRowMS As DataGridViewRow In dgvMain.SelectedRows
                                        sReportLine = CreateSingleDisplayLine(drMainRowMS, False, False)
                                        rptFields = sReportLine.Split(CChar(","))
                                        rwDataRowMS = rptDataTable.NewRow
                                        If doNarrowPrint = False Then
                                            rwDataRowMS(0) = rptFields(0)
                                            rwDataRowMS(1) = rptFields(1)
                                            rwDataRowMS(2) = rptFields(3)
                                            rwDataRowMS(3) = CDate(rptFields(4))
                                            rwDataRowMS(4) = CDec(rptFields(5).ToString)
                                            rwDataRowMS(5) = CDec(rptFields(6).ToString)
                                            rwDataRowMS(6) = CDec(rptFields(7).ToString)
                                            rwDataRowMS(7) = rptFields(8)
                                            rwDataRowMS(8) = CShort(rptFields(10))
                                            rwDataRowMS(9) = CDec(rptFields(11).ToString)
                                            rwDataRowMS(10) = rptFields(12)
                                            If CBool(rptFields(20)) = True Then
                                                rwDataRowMS(11) = "Y"
                                            Else
                                                rwDataRowMS(11) = "N"
                                            End If
                                        Else
                                            rwDataRowMS(0) = CDate(rptFields(4))
                                            rwDataRowMS(1) = CDec(rptFields(5).ToString)
                                            rwDataRowMS(2) = CDec(rptFields(6).ToString)
                                            rwDataRowMS(3) = CDec(rptFields(7).ToString)
                                            rwDataRowMS(4) = rptFields(8)
                                            rwDataRowMS(5) = CDec(rptFields(11).ToString)
                                            rwDataRowMS(6) = rptFields(12)
                                        End If
                                        rptDataTable.Rows.Add(rwDataRowMS)
                                    Next
                                End If

                                ' The Finally clears the table rows whether the report printed,
                                ' the dialog was cancelled or printing failed.
                                Try

                                    'Now set up a PRINT Document
                                    Dim prRptDocument As TabularReport = New TabularReport
                                    With prRptDocument
                                        ' Top and bottom margins are set for both layouts; only
                                        ' the narrow layout changes the side margins.
                                        .PageTopMargin = 0.5
                                        .PageBottomMargin = 0.5
                                        If doNarrowPrint = True Then
                                            .PageLeftMargin = 0.35
                                            .PageRightMargin = 0.35
                                        End If
                                        ' Columns are cleared first so the report holds only this
                                        ' run's layout before the AddColumn calls.
                                        .ClearColumns()
                                        Dim colEQCodeInfo, colNetCodeInfo As ColumnInformation
                                        Dim colSourceCodeInfo, colDateTimeInfo, colLatInfo, colLonInfo, colMagInfo As ColumnInformation
                                        Dim colMarkInfo, colDepthInfo, colLocalityInfo, colNSInfo, colReviewedInfo As ColumnInformation

                                        If doNarrowPrint = False Then
                                            ' Each ColumnInformation takes a source column name,
                                            ' header text, width and alignment. Widths add up to
                                            ' 9.05 in the full layout and 7.2 in the narrow one.
                                            colEQCodeInfo = New ColumnInformation(dgvMain.Columns(0).Name, "Eq ID", 0.75, StringAlignment.Near)
                                            colNetCodeInfo = New ColumnInformation(dgvMain.Columns(1).Name, "Net", 0.3, StringAlignment.Near)
                                            ' This entry is bound to grid column 3 and headed
                                            ' "Ver", matching the version value stored in table
                                            ' column 2.
                                            colSourceCodeInfo = New ColumnInformation(dgvMain.Columns(3).Name, "Ver", 0.25, StringAlignment.Center)
                                            .AddColumn(colEQCodeInfo)
                                            .AddColumn(colNetCodeInfo)
                                            .AddColumn(colSourceCodeInfo)
                                        End If
                                        colDateTimeInfo = New ColumnInformation(dgvMain.Columns(4).Name, "Date/Time", 1.55, StringAlignment.Near)
                                        colLatInfo = New ColumnInformation(dgvMain.Columns(5).Name, "Latitude", 0.8, StringAlignment.Near)
                                        colLonInfo = New ColumnInformation(dgvMain.Columns(6).Name, "Longitude", 0.8, StringAlignment.Near)
                                        colMagInfo = New ColumnInformation(dgvMain.Columns(7).Name, "Mag", 0.45, StringAlignment.Near)
                                        ' The magnitude type gets a blank header and a narrow 0.25
                                        ' column right after "Mag", so it reads as a suffix to the
                                        ' magnitude.
                                        colMarkInfo = New ColumnInformation(dgvMain.Columns(8).Name, "", 0.25, StringAlignment.Near)
                                        .AddColumn(colDateTimeInfo)
                                        .AddColumn(colLatInfo)
                                        .AddColumn(colLonInfo)
                                        .AddColumn(colMagInfo)
                                        .AddColumn(colMarkInfo)
                                        If doNarrowPrint = False Then
                                            colNSInfo = New ColumnInformation(dgvMain.Columns(10).Name, "N/S", 0.3, StringAlignment.Near)
                                            ' N/S exists only in the full layout, matching the
                                            ' Int16 column added to the table only when
                                            ' doNarrowPrint is False.
                                            .AddColumn(colNSInfo)
                                        End If
                                        colDepthInfo = New ColumnInformation(dgvMain.Columns(11).Name, "Dp(Km)", 0.6, StringAlignment.Near)
                                        colLocalityInfo = New ColumnInformation(dgvMain.Columns(12).Name, "Location", 2.75, StringAlignment.Near)
                                        .AddColumn(colDepthInfo)
                                        .AddColumn(colLocalityInfo)
                                        If doNarrowPrint = False Then
                                            ' The reviewed column holds the Y/N text set while
                                            ' filling rows, centred under the header "Rv".
                                            colReviewedInfo = New ColumnInformation(dgvMain.Columns(20).Name, "Rv", 0.25, StringAlignment.Center)
                                            .AddColumn(colReviewedInfo)
                                        End If

                                        ' The report reads rows through the table's default view,
                                        ' which has no sort or filter here, so rows appear in the
                                        ' order they were added.
                                        .DataView = rptDataTable.DefaultView
                                        .HeaderHeight = 0.3
                                        .MinColHeaderRowHeight = 0.2
                                        .FooterHeight = 0.2
                                        ' Headers and details both use 8-point Courier New, a
                                        ' fixed-pitch font, so characters take equal width across
                                        ' rows.
                                        .ColHeaderFont = New Font("Courier New", 8, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point)
                                        .DetailFont = New Font("Courier New", 8, FontStyle.Regular, GraphicsUnit.Point)
                                        .DetailBrush = Brushes.Black
                                        ' The document name is the tab name, then " @", then
                                        ' today's date in long format.
                                        .DocumentName = (currentTabName & " @" & Today.ToLongDateString)
                                    End With

                                    Dim pdlgPrintDialog As New PrintDialog
                                    With pdlgPrintDialog
                                        ' Cancelling the dialog prints nothing. Only the printer
                                        ' name is copied from the dialog's settings; orientation
                                        ' comes from the chosen layout.
                                        If .ShowDialog = DialogResult.OK Then
                                            prRptDocument.PrinterSettings.PrinterName = pdlgPrintDialog.PrinterSettings.PrinterName
                                            prRptDocument.DefaultPageSettings.Landscape = landscapeMode
                                            prRptDocument.Print()
                                        End If
                                    End With

                                Finally
                                    rptDataTable.Clear()
                                End Try
                            End If
                        Catch ex As Exception
                            ' Any failure in lookup, conversion or printing ends here with the
                            ' exception text shown; refresh is still restored by the Finally
                            ' below.
                            Dim sCustomMessage As String = "Oops, something went wrong. Please try again later. ["

                            sCustomMessage += vbNewLine & vbNewLine & _
                                               "The error message was: " & ex.Message & "]"
                            MessageBox.Show(sCustomMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            TurnDataRefreshON(activeForm3D)
                        End Try
                    Else
                        ' Reached when the sender is not a ToolStripMenuItem.
                        d3dErrorMessage = "Sorry, an internal error has resulted in the program being unable to determine the controls. Please try again later. If this error persists please report it to IxneNex."
                        MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' Reached when the grid or its host form could not be found.
                    d3dErrorMessage = "Sorry, an internal error has resulted in the program being unable to determine the controls. Please try again later. If this error persists please report it to IxneNex."
                    MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' Reached when the active child's tag is not "DATA".
                d3dErrorMessage = "Sorry, not a data form!"
                MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

#End Region

#Region "HTML Options" '------------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Runs on MouseUp of the two HTML menu items. A left click builds the output; any other button
    ''' opens the help page instead. The item name picks table style or unordered-list style. The
    ''' result is copied to the clipboard as plain text containing HTML tags.
    ''' </summary>
    Private Sub HTMLListOptions(sender As Object, e As MouseEventArgs) Handles mnuListUnorderedStyle.MouseUp, mnuListTableStyle.MouseUp
        Dim rptFields() As String
        Dim rwDataGridViewRow As DataGridViewRow
        Dim rwDataGridViewRowMS As DataGridViewRow
        Dim sReportLine As String = ""
        Dim sReportedArrayValue As String = ""
        Dim chkBuildMult As Boolean = False
        Dim dgvNotFound As Boolean = False
        Dim d3dNotFound As Boolean = False
        Dim d3dErrorMessage As String = ""
        Dim activeForm3D As Form = Nothing
        Dim contNotFound As Boolean = False
        Dim ULListFields As List(Of String) = New List(Of String)
        Dim mnuClicked As ToolStripMenuItem = Nothing
        Dim reportID As String = ""
        Dim initMultCheck As Boolean = True

        If e.Button = MouseButtons.Left Then
            Dim ActiveChildForm As System.Windows.Forms.Form = Me.ActiveMdiChild
            If ActiveChildForm Is Nothing = False Then
                ' Finds the list form and grid through the same lookup chain as the print handler.
                If ActiveChildForm.Tag.ToString = "DATA" Then
                    Dim dgvMain As DataGridView = Nothing
                    Try
                        Try
                            Dim active3dPanel As DockPanel = CType(ActiveChildForm.Controls("dockPanel"), DockPanel)
                            activeForm3D = CType(If(active3dPanel.ActiveContent, active3dPanel.ActiveDocument), Form)
                            If activeForm3D.Name <> "FDisplayDataView" Then
                                MessageBox.Show("Can't determine the active form. Please click the listing once and try again.", AppTitle, MessageBoxButtons.OK)
                                Return
                            End If
                        Catch ex As Exception
                            contNotFound = True
                        End Try
                        If contNotFound = False Then
                            dgvMain = CType(activeForm3D.Controls("EA8BD8266812D198"), DataGridView)
                            If dgvMain Is Nothing = True Then
                                dgvNotFound = True
                            End If
                        End If
                    Catch ex As Exception
                        dgvNotFound = True
                    End Try

                    ' Both flags must be clear to continue. A failed panel lookup gives "not a
                    ' data form", and a missing grid gives the internal-error message.
                    If dgvNotFound = False AndAlso contNotFound = False Then
                        mnuClicked = TryCast(sender, ToolStripMenuItem)
                        If Not mnuClicked Is Nothing Then
                            'Get a text box ready for the data dump that we will put data in
                            Dim htmlDataTextBox As New TextBox
                            htmlDataTextBox.Multiline = True
                            Try
                                If dgvMain Is Nothing = False Then
                                    If mnuClicked.Name = "mnuListTableStyle" Then
                                        ' The header row comes from GetTabularHeader, followed by
                                        ' one tr element per grid row inside tbody.
                                        htmlDataTextBox.Text = "<table>" & GetTabularHeader(dgvMain) & "<tbody>" & vbNewLine
                                        If DataMultiSelectOn = False Then
                                            For Each rwDataGridViewRow In dgvMain.Rows
                                                ' Each row starts with grid cell 2 (SOURCE_Code by
                                                ' the column list above). A Nothing cell value makes
                                                ' ToString throw, which the Catch below reports.
                                                htmlDataTextBox.Text += "<tr>" & "<td>" & rwDataGridViewRow.Cells(2).Value.ToString & "</td>"

                                                ' Both flags are True and "|" is the separator. Each
                                                ' split field becomes one td, so a row has one cell
                                                ' more than the number of fields returned.
                                                sReportLine = CreateSingleDisplayLine(rwDataGridViewRow, True, True, "|")
                                                rptFields = sReportLine.Split(CChar("|"))
                                                For Each sReportedArrayValue In rptFields
                                                    htmlDataTextBox.Text += "<td>" & sReportedArrayValue & "</td>"
                                                Next
                                                htmlDataTextBox.Text += "</tr>" & vbNewLine
                                            Next
                                        Else
                                            ' Same row markup as the loop above, applied to the
                                            ' selected rows only.
                                            For Each rwDataGridViewRowMS In dgvMain.SelectedRows
                                                htmlDataTextBox.Text += "<tr>" & "<td>" & rwDataGridViewRowMS.Cells(2).Value.ToString & "</td>"
                                                sReportLine = CreateSingleDisplayLine(rwDataGridViewRowMS, True, True, "|")
                                                rptFields = sReportLine.Split(CChar("|"))
                                                For Each sReportedArrayValue In rptFields
                                                    htmlDataTextBox.Text += "<td>" & sReportedArrayValue & "</td>"
                                                Next
                                                htmlDataTextBox.Text += "</tr>" & vbNewLine
                                            Next
                                        End If
                                        ' The table is closed, then followed by a small-print
                                        ' source credit line, which is also appended in list
                                        ' style.
                                        htmlDataTextBox.Text += "</tbody></table>" & vbNewLine
                                        htmlDataTextBox.Text += "<span style=""font-size:70%;"">Sourced from USGS and other publicly available data sources and assembled in the QVSData program</span>"
                                    Else
                                        ' GetULFields provides the item labels. Entries 1 to 5 are
                                        ' used and entry 0 is not, so the list needs at least six
                                        ' entries.
                                        ULListFields = GetULFields(dgvMain)
                                        If DataMultiSelectOn = False Then
                                            For Each rwDataGridViewRow In dgvMain.Rows
                                                ' Each event starts with its date/time as a plain
                                                ' text line, followed by its own unordered list of
                                                ' details.
                                                htmlDataTextBox.Text += rwDataGridViewRow.Cells(4).Value.ToString & vbNewLine      'Date and time
                                                htmlDataTextBox.Text += "<ul>"                          'Begin an unordered list of items
                                                ' Items go in the order magnitude (with its type),
                                                ' depth, location, latitude, longitude, then
                                                ' provider. The label indexes therefore run 3, 4, 5,
                                                ' 1, 2 rather than in sequence.
                                                htmlDataTextBox.Text += "<li>" & ULListFields(3) & ":&nbsp;" & rwDataGridViewRow.Cells(7).Value.ToString & " " & rwDataGridViewRow.Cells(8).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(4) & ":&nbsp;" & rwDataGridViewRow.Cells(11).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(5) & ":&nbsp;" & rwDataGridViewRow.Cells(12).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(1) & ":&nbsp;" & rwDataGridViewRow.Cells(5).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(2) & ":&nbsp;" & rwDataGridViewRow.Cells(6).Value.ToString & "</li>"
                                                ' The provider value is upper-cased, and its label
                                                ' is fixed text rather than coming from GetULFields.
                                                htmlDataTextBox.Text += "<li>" & "Provider: " & rwDataGridViewRow.Cells(2).Value.ToString.ToUpper & "</li>"
                                                htmlDataTextBox.Text += "</ul>" & vbNewLine
                                            Next
                                        Else
                                            ' Same list markup as the loop above, applied to the
                                            ' selected rows only.
                                            For Each rwDataGridViewRowMS In dgvMain.SelectedRows
                                                htmlDataTextBox.Text += rwDataGridViewRowMS.Cells(4).Value.ToString & vbNewLine      'Date and time
                                                htmlDataTextBox.Text += "<ul>"                          'Begin an unordered list of items
                                                htmlDataTextBox.Text += "<li>" & ULListFields(3) & ":&nbsp;" & rwDataGridViewRowMS.Cells(7).Value.ToString & " " & rwDataGridViewRowMS.Cells(8).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(4) & ":&nbsp;" & rwDataGridViewRowMS.Cells(11).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(5) & ":&nbsp;" & rwDataGridViewRowMS.Cells(12).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(1) & ":&nbsp;" & rwDataGridViewRowMS.Cells(5).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & ULListFields(2) & ":&nbsp;" & rwDataGridViewRowMS.Cells(6).Value.ToString & "</li>"
                                                htmlDataTextBox.Text += "<li>" & "Provider: " & rwDataGridViewRowMS.Cells(2).Value.ToString.ToUpper & "</li>"
                                                htmlDataTextBox.Text += "</ul>" & vbNewLine
                                            Next
                                        End If
                                        htmlDataTextBox.Text += "<span style=""font-size:70%;"">Sourced from USGS and other publicly available data sources and assembled in the QVSData program</span>"
                                    End If
                                    ' Clearing the clipboard and then setting it replaces whatever
                                    ' was there. The text is never empty because the credit line
                                    ' is always appended.
                                    My.Computer.Clipboard.Clear()
                                    My.Computer.Clipboard.SetText(htmlDataTextBox.Text)
                                    MessageBox.Show("Data copied to the clipboard.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    ' The TextBox is disposed only after the copy and message
                                    ' succeed.
                                    htmlDataTextBox.Dispose()
                                End If
                            Catch ex As Exception
                                ' Any failure while building or copying is shown with the
                                ' exception message and source, and nothing is placed on the
                                ' clipboard.
                                d3dErrorMessage = "Sorry an error has occurred. [" & ex.Message & " - Source: " & ex.Source & "]" & vbNewLine & vbNewLine & _
                                                  "This does not need to close, but unfortunately just don't get your data!"
                                MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        Else
                            ' Reached when the sender is not a ToolStripMenuItem.
                            d3dErrorMessage = "Sorry, an internal error has resulted in the program being unable to determine the controls. Please try again later. If this error persists please report it to IxneNex."
                            MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    ElseIf contNotFound = True Then
                        ' A failed lookup of the dock panel or list form is reported as not a data
                        ' form.
                        d3dErrorMessage = "Sorry, not a data form!"
                        MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        d3dErrorMessage = "Sorry, an internal error has resulted in the program being unable to determine the controls. Please try again later. If this error persists please report it to IxneNex."
                        MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    d3dErrorMessage = "Sorry, not a data form!"
                    MessageBox.Show(d3dErrorMessage, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            ' A right or middle click on either item opens help about these output styles instead
            ' of building any output.
            LaunchHelpPage("", "http://help.example/html-and-unordered-list-output/")
        End If
    End Sub

#End Region


End Class
