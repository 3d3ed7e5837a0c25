Option Strict On
Option Explicit On
Imports QVSData.MGeneral
Imports QVSConfiguration
Imports MireZa
Imports System.Text
Imports QVSDataClass
Imports QVSCommonRoutines

''' <summary>
''' This form imports ANSS catalogue files as TEMP records, shows TEMP and final statistics, and
''' converts or deletes TEMP records by month-based date range.
''' </summary>
Public Class FANSSImport

#Region "General Class Code"

#Region "Locals"
    Private classFEGL As New MireZa.MireZa
    ''' <summary>
    ''' This default matches optNewCatalogCSV, which the designer sets as checked.
    ''' </summary>
    Private m_intSelectedImportType As Integer = DataImportTypes.ANSSCatalogueCSV
#End Region

#End Region


#Region "Import File Related Code"
    Private Sub GetFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetFile.Click
        '------------------------------------------------------------------------------
        'Get the file required to import from the ANSS folder
        '------------------------------------------------------------------------------
        Dim strFilename As String = ""
        Dim dlgFileOpen As New OpenFileDialog()
        With dlgFileOpen
            .AddExtension = True
            .InitialDirectory = ANSSFolderLocation
            .CheckFileExists = True

            ' The file filter follows the format chosen on the Settings tab.
            Select Case m_intSelectedImportType
                Case DataImportTypes.ANSSOldCatalogueCSV, DataImportTypes.ANSSCatalogueCSV
                    .Filter = "CSV files (*.csv)|*.csv|AllFiles (*.*)|*.*"
                Case DataImportTypes.ANSSNewGeoJson
                    .Filter = "GeoJSON Files (*.geojson)|*.geojson|AllFiles (*.*)|*.*"
                Case DataImportTypes.ANSSOldCatsearchFormat
                    .Filter = "CatSearch files (catsearch.*)|cat*.*|AllFiles (*.*)|*.*"
                Case Else
                    .Filter = "CSV files (*.csv)|*.csv|GeoJSON Files (*.geojson)|*.geojson|CatSearch files (catsearch.*)|cat*.*|AllFiles (*.*)|*.*"
            End Select

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                strFilename = .FileName
            End If
        End With
        dlgFileOpen.Dispose()

        ' String comparison with "" is used as a non-empty test after trimming.
        If strFilename.Trim > "" Then
            lblCSVFile.Text = strFilename
            ' The chosen file's folder is remembered as the start folder for the next dialog.
            ANSSFolderLocation = NameFromPathAndFilename(strFilename, True)
            Try
                '-- Copy lines to the file display
                Dim intCount As Integer = 0
                lstFileLines.Items.Clear()
                Dim oFile As New IO.StreamReader(strFilename)
                Do While Not oFile.EndOfStream
                    lstFileLines.Items.Add(oFile.ReadLine)
                    intCount += 1
                    ' The count is checked after adding, so up to 41 lines are previewed.
                    If intCount > 40 Then
                        Exit Do
                    End If
                Loop
                oFile.Close()
            Catch ex As Exception
                lstFileLines.Items.Clear()
                lstFileLines.Items.Add("Error loading file")
            End Try
        End If
    End Sub

    Private Sub ProcessTheFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcessFile.Click
        '-----------------------------------------------------------------------------------------------
        'Process the file based on the format found in its first lines
        '
        '-----------------------------------------------------------------------------------------------
        Dim strLine As String
        Dim intTypeOfImport As Integer = 0
        Dim intImportType As Integer = 0
        Dim fHeaderOver As Boolean = False
        Dim fUnsupportedFile As Boolean = False

        Try
            ' Both buttons stay disabled while a file is processed, so no second import can start.
            ' The Finally block always enables them again.
            cmdProcessFile.Enabled = False
            cmdGetFile.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If lblCSVFile.Text.Trim > "" Then
                ' Detection only looks at the lines shown in the preview list, not at the file
                ' itself.
                For Each strLine In Me.lstFileLines.Items
                    If Not fHeaderOver Then
                        intTypeOfImport = AnalyseForANSSHeaderLine(strLine)
                        Select Case intTypeOfImport
                            ' CSV header types are recorded but scanning goes on. The next line
                            ' decides whether the file is accepted.
                            Case AnssCsvFileType.CsvOriginalCatalogueFormat2, AnssCsvFileType.CsvOriginalCatalogueFormat1, AnssCsvFileType.CsvOldCatalogueFormat
                                intImportType = intTypeOfImport
                            Case AnssCsvFileType.GeoJsonSearchFormat
                                intImportType = intTypeOfImport
                                fHeaderOver = True
                                Exit For
                            Case AnssCsvFileType.UnknownFileType, AnssCsvFileType.UnsupportedFileType
                                'ignore this file
                                fUnsupportedFile = True
                                Exit For
                            Case AnssCsvFileType.CsvCatSearchFormat
                                'the data lines have started; with no header line before them their layout is not known
                                fUnsupportedFile = (intImportType = 0)
                                fHeaderOver = True
                                Exit For
                        End Select
                    End If
                Next
                If Not fUnsupportedFile Then
                    Select Case intImportType
                        Case AnssCsvFileType.CsvOriginalCatalogueFormat1, AnssCsvFileType.CsvOldCatalogueFormat
                            ConvertANSSCSVFiletoQVSData(lblCSVFile.Text.Trim, True)
                        Case AnssCsvFileType.CsvOriginalCatalogueFormat2
                            ConvertANSSCSVFiletoQVSData(lblCSVFile.Text.Trim)
                        Case AnssCsvFileType.GeoJsonSearchFormat
                            ConvertANSSJsonFiletoQVSData(Me.lblCSVFile.Text)
                    End Select

                    'now clean up
                    Me.lblCSVFile.Text = ""
                    Me.lstFileLines.Items.Clear()
                    Call FillTheStats()
                ElseIf intTypeOfImport = AnssCsvFileType.UnknownFileType Then
                    MessageBox.Show("Sorry, this file appears to be in a valid but unsupported format.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("Sorry, this file appears to be in an unknown format.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("An error has occurred.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            QVSEventsLog.WriteLogEntry("Error: " & ex.Message, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 96, "ANSSImport:ProcessTheFile")
            QVSEventsLog.WriteLogEntry("Source: " & ex.Source, QVSEventsHandler.QVSLogEntryType.qetInformation)
            QVSEventsLog.WriteLogEntry(ex.StackTrace, QVSEventsHandler.QVSLogEntryType.qetInformation)
        Finally
            Me.Cursor = Cursors.Default
            cmdGetFile.Enabled = True
            cmdProcessFile.Enabled = True
        End Try
    End Sub
#End Region

#Region "Data Collection using the new Earthquakes catalog code"
    '------------------------------------------------------------------------------------------
    '   AS OF August 2014
    '       ANSS data collection from the new Earthquake catalog interrogation website, e.g:
    '       http://earthquake.usgs.gov/fdsnws/event/1/application.html or
    '       http://http://comcat.cr.usgs.gov/earthquakes/feed/v1.0/
    '
    '   This code will interrogate, over the web, the ANSS catalog for data, collect the data
    '   locally into files, and then add it to the database.
    '
    '   The data methods have been developed for a number of uses and are currently located in the
    '   QVSConfiguration project and the ANSSUrlGenerator Class: (from the html file and code written on):
    '
    ' Earthquake Catalog WebService

    ' format=geojson,quakeml,kml,map,list,text
    '   default format is xml (format=xml, geojson, quakeml, kml, text, map)
    '
    ' alertlevel=green,yellow,orange,red
    ' catalog=ak,at,ci,hv,ld,mb,nc,ne,nm,nn,pr,pt,se,uu,uw
    ' contributor=ak,at,ci,hv,ld,mb,nc,ne,nm,pr,pt,se,us,uu,uw
    ' endtime=YYYY-MM-DD
    '   latitude=[-90,90]
    ' limit=1-20000
    '   longitude=[-180,180]
    ' magnitudetype=mb,ml,ms,mw,me,mfa,mh,mlg
    ' maxdepth=Decimal
    ' maxmagnitude=[-10,10]
    ' mindepth=decimal
    ' minmagnitude=[-10,10]
    ' offset=1-20000
    ' orderby="time, magnitude"
    '   reviewstatus="all, automatic, reviewed"
    ' starttime=YYYY-MM-DD
    ' updatedafter=YYYY-MM-DD
    '
    '   It is only required that a starttime & endttime is given to complete a search
    '
    ' The offset value specified the location withing the database of the event data to start at
    ' so start at 1, 21 etc using a combination of offset in conjunction with limit.
    '
    ' Lat/Lon is set using minimum latitude, maximum latitude,  minimum longitude to maximum longitude
    ' and then choose a location within the rectangle, a radius (as minradius and maxradius) will probably
    ' not be used. The rectangle then becomes a radius of the chosent center.
    '
    ' Thoughts:
    ' There should be an options to lookup (to the data to the website) what is the count for a particular
    ' search and only process the data if the count is very low.
    ' May also need to consider the size of files to be downloaded and/or added to the memory
    ' There also needs to be the option of placing the download data directly into a table
    ' and processing later
    '
    '------------------------------------------------------------------------------------------

    Private Sub CollectAndProcess(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCollectAndProcess.Click
        '-----------------------------------------------------------------------------------------------
        '   Use the Settings from the Settings Tab and also the collection mechanism on the
        '   collection tab to download the data into a suitable CSV file
        '-----------------------------------------------------------------------------------------------
        Dim ANSScfg As New ANSSUrlGenerator
        ANSScfg.EndDayString = ""
    End Sub

#End Region

#Region "Temporary Data Conversion and Manipulation Code"
    Private Sub cmdConvertTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertTemp.Click
        '------------------------------------------------------------------------------
        'This routine gets the parameters for the conversion and makes a final check 
        'before everything is sent to ConvertTempToFinal whose job it is to do the convert
        'which is basically updating the appropriate column. The good thing is that
        'the update will not take very long but has to be careful as it could easily
        'destroy the whole database.
        '------------------------------------------------------------------------------
        Dim fPartialConvert As Boolean = False
        Dim intNumberConverted As Integer = 0

        'check next dates
        If chkALLTemp.Checked Then
            If MessageBox.Show("ALL TEMP data is about to be converted. Please confirm that this is what you wish to do?", AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' Checking the all-TEMP box widens the date selection to the whole list, so the range
            ' check below always passes. DoEvents lets the changed selection show before the
            ' confirmation work starts.
            cboTempStart.SelectedIndex = 0
            cboTempEnd.SelectedIndex = cboTempEnd.Items.Count - 1
            Application.DoEvents()
        End If
        ' The start index must not come after the end index. Otherwise nothing is changed and only
        ' the date warning is shown.
        If cboTempStart.SelectedIndex <= cboTempEnd.SelectedIndex Then
            ' Conversion is only allowed from the first TEMP period onwards. This keeps the
            ' remaining TEMP data in one block after the converted final data, which the Settings
            ' tab relies on when it treats TEMP data between its dates as contiguous.
            If cboTempStart.SelectedIndex > 0 Then
                fPartialConvert = True
            End If
            If fPartialConvert = True Then
                MessageBox.Show("Conversion of a portion of TEMP data that does not begin at the start of TEMP data is NOT permitted. The region to be converted must start at the beginning but does not have to end at the end. Please check your dates and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Question)
            Else
                Me.Cursor = Cursors.WaitCursor
                If chkALLTemp.Checked Then
                    ' Empty dates make ConvertTempToFinal skip the date filter.
                    intNumberConverted = ConvertTempToFinal("", "")
                Else
                    intNumberConverted = ConvertTempToFinal(cboTempStart.SelectedItem.ToString, cboTempEnd.SelectedItem.ToString & "T23:59:59.999Z")
                End If
                Me.Cursor = Cursors.Default
                ' A return of -1 is reported as failure. Any other value is shown as a count,
                ' including 0.
                If intNumberConverted = -1 Then
                    MessageBox.Show("Something went wrong. It looks as if no  records were converted.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Looks like it worked! " & intNumberConverted.ToString & " records were converted from TEMP to final.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                'refresh the stats on screen
                Call FillTheStats()
            End If
        Else
            MessageBox.Show("Check the dates for the convert. There seems to be a problem.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub cmdDeleteTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteTemp.Click
        '------------------------------------------------------------------------------
        'This routine gets the parameters for the remove and makes a final check 
        'before everything is sent to RemoveTEMPAnss whose job it is to do the removal
        'which is dependant on the dates selected.
        '------------------------------------------------------------------------------
        Dim fPartialRemove As Boolean = False
        Dim intNumberRemoved As Integer = 0

        'check next dates
        If chkALLTemp.Checked Then
            If MessageBox.Show("ALL TEMP data is about to be deleted. Please confirm that this is what you wish to do?", AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            cboTempStart.SelectedIndex = 0
            cboTempEnd.SelectedIndex = cboTempEnd.Items.Count - 1
            Application.DoEvents()
        End If
        If cboTempStart.SelectedIndex <= cboTempEnd.SelectedIndex Then
            ' A removal counts as partial unless it runs from the first start item to the last end
            ' item. A partial removal needs an extra Yes before anything is deleted.
            If cboTempStart.SelectedIndex = 0 Then
                If cboTempEnd.SelectedIndex < cboTempEnd.Items.Count - 1 Then
                    fPartialRemove = True
                End If
            Else
                fPartialRemove = True
            End If
            If fPartialRemove = True Then
                If MessageBox.Show("Removal of a portion of TEMP data is permitted if it is to be replaced but check this is what you wish to do. Continue?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            If chkALLTemp.Checked Then
                ' The overload with no dates deletes every ID starting with TEMP, whatever the
                ' combos show.
                intNumberRemoved = RemoveTEMPAnss()
            Else
                intNumberRemoved = RemoveTEMPAnss(cboTempStart.SelectedItem.ToString, cboTempEnd.SelectedItem.ToString & "T23:59:59.999Z")
            End If
            Me.Cursor = Cursors.Default
            If intNumberRemoved = -1 Then
                MessageBox.Show("Something went wrong. It looks as if no  records were removed.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Looks like it worked! " & intNumberRemoved.ToString & " records were removed.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            'refresh the stats on screen
            Call FillTheStats()
        Else
            MessageBox.Show("Check the dates for the delete. There seems to be a problem.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#End Region

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        LaunchHelpPage("anss-data-import.html", "http://help.example/anss-data-import")
    End Sub

    Private Sub FANSSImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------------------------
        '   Select the first data table with ANSS in the name and fill the query option lists
        '------------------------------------------------------------------------------------------
        Dim i As Integer
        '------------------------------------------------------------------------------------------
        Dim back_ARGB As System.Drawing.Color = Me.BackColor
        Dim fore_ARGB As System.Drawing.Color = Me.ForeColor
        MGeneral.CreateColourValue(back_ARGB, fore_ARGB)
        Me.ForeColor = fore_ARGB
        Me.BackColor = back_ARGB

        '------------------------------------------------------------------------------------------

        cboDataTables.DataSource = Config.ANSSImportDataTableList()
        For i = 0 To cboDataTables.Items.Count - 1
            ' The first table whose name starts with "ANSS" is chosen. If there is none, the data
            ' source's default selection stays.
            If cboDataTables.Items(i).ToString.StartsWith("ANSS") Then
                cboDataTables.SelectedIndex = i
                Exit For
            End If
        Next

        ' The second value of each entry is the query text for that choice. An empty value means
        ' no catalog filter is applied.
        cboCatalog.Items.Add(New CfgLists.TT("Any", ""))
        cboCatalog.Items.Add(New CfgLists.TT("AK - Alaska Earthquake Information Center", "ak"))
        cboCatalog.Items.Add(New CfgLists.TT("AT - National Tsunami Warning Center", "at"))
        cboCatalog.Items.Add(New CfgLists.TT("Atlas", "atlas"))
        cboCatalog.Items.Add(New CfgLists.TT("Choy", "choy"))
        cboCatalog.Items.Add(New CfgLists.TT("CI - California Institute of Technology", "ci"))
        cboCatalog.Items.Add(New CfgLists.TT("Dr", "dr"))
        cboCatalog.Items.Add(New CfgLists.TT("Duputel", "duputel"))
        cboCatalog.Items.Add(New CfgLists.TT("Gcmt", "gcmt"))
        cboCatalog.Items.Add(New CfgLists.TT("HV - Hawaiian Volcano Observatory", "hv"))
        cboCatalog.Items.Add(New CfgLists.TT("Is", "is"))
        cboCatalog.Items.Add(New CfgLists.TT("ISC-GEM", "iscgem"))
        cboCatalog.Items.Add(New CfgLists.TT("Iscgemsup", "iscgemsup"))
        cboCatalog.Items.Add(New CfgLists.TT("Ismpkansas", "ismpkansas"))
        cboCatalog.Items.Add(New CfgLists.TT("LD - Lamont-Doherty Cooperative Seismographic Network", "ld"))
        cboCatalog.Items.Add(New CfgLists.TT("MB - Montana Bureau of Mines and Geology", "mb"))
        cboCatalog.Items.Add(New CfgLists.TT("NC - Northern California Seismic System", "nc"))
        cboCatalog.Items.Add(New CfgLists.TT("Ne", "ne"))
        cboCatalog.Items.Add(New CfgLists.TT("NM - St. Louis University", "nm"))
        cboCatalog.Items.Add(New CfgLists.TT("NN - University of Nevada", "nn"))
        cboCatalog.Items.Add(New CfgLists.TT("Official", "official"))
        cboCatalog.Items.Add(New CfgLists.TT("PR - Red Sismica de Puerto Rico", "pr"))
        cboCatalog.Items.Add(New CfgLists.TT("PT - Pacific Tsunami Warning Center", "pt"))
        cboCatalog.Items.Add(New CfgLists.TT("SE - Virginia Tech", "se"))
        cboCatalog.Items.Add(New CfgLists.TT("US - National Earthquake Information Center, PDE", "us"))
        cboCatalog.Items.Add(New CfgLists.TT("UU - University of Utah", "uu"))
        cboCatalog.Items.Add(New CfgLists.TT("UW - University of Washington", "uw"))

        cboCatalog.SelectedIndex = 0

        ' An empty value leaves the service's default order in place, which is descending time.
        cboOrder.Items.Add(New CfgLists.TT("Order by origin descending time [Default]", ""))
        cboOrder.Items.Add(New CfgLists.TT("Order by origin ascending time", "orderby=time-asc"))
        cboOrder.Items.Add(New CfgLists.TT("Order by descending magnitude", "orderby=magnitude"))
        cboOrder.Items.Add(New CfgLists.TT("Order by ascending magnitude", "orderby=magnitude-asc"))

        cboOrder.SelectedIndex = 0

        cboReview.Items.Add(New CfgLists.TT("Select any review status (ignore review status)", ""))
        cboReview.Items.Add(New CfgLists.TT("Limit to events with review status 'automatic'", "reviewstatus=automatic"))
        cboReview.Items.Add(New CfgLists.TT("Limit to events with review status 'reviewed'", "reviewstatus=reviewed"))

        cboReview.SelectedIndex = 0

        '------------------------------------------------------------------------------------------

        Me.dtpEndingDate.Value = CDate(DateValue(CStr(Now.ToUniversalTime)).ToString("yyyy-MM-dd") & "T23:59:59")
        Me.dtpStartingDate.Value = DateValue(Now.ToUniversalTime.AddDays(-8).ToString)

        '------------------------------------------------------------------------------------------

        Call FillTheStats()
        '------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' This method refills the statistics labels and rebuilds the TEMP date combos. It is called
    ''' again after every import, convert and delete.
    ''' </summary>
    Private Sub FillTheStats()
        '------------------------------------------------------------------------------------------
        'Collects the statistics for the TEMP data and displays it on the Temp tab
        'Need to check that there are records to process first.
        '------------------------------------------------------------------------------------------
        Dim strSQL As String = ""
        Dim dtReturnTable As New DataTable
        Dim drRow As DataRow = Nothing

        Dim fSuccessfulSelection As Boolean = False

        Dim dtStartTempDate As DateTime
        Dim dtEndTempDate As DateTime
        Dim dtThisDate As DateTime

        If cboTempStart.Items.Count > 0 Then
            cboTempStart.Items.Clear()
        End If
        cboTempStart.Enabled = True
        '-- Start (first) TEMP date
        strSQL = "SELECT TOP(1) DateTimeAsString FROM tbl_ANSSDataQVS WHERE QuakeID LIKE '%TEMP%' ORDER BY DateTimeAsString ASC"
        dtReturnTable = MGeneral.cCommon().SelectRowsIntoDataTable(strSQL, fSuccessfulSelection)
        If fSuccessfulSelection Then
            drRow = dtReturnTable.Rows(0)
            lblTempDataStart.Text = CStr(drRow(0))
            dtStartTempDate = DateValue(CStr(drRow(0)))
        Else
            lblTempDataStart.Text = ""
            dtStartTempDate = Nothing
            cboTempStart.Enabled = False
        End If
        dtReturnTable.Clear()
        If cboTempEnd.Items.Count > 0 Then
            cboTempEnd.Items.Clear()
        End If
        cboTempEnd.Enabled = True
        '-- End (last) TEMP date
        strSQL = "SELECT TOP(1) DateTimeAsString FROM tbl_ANSSDataQVS WHERE QuakeID LIKE '%TEMP%' ORDER BY DateTimeAsString DESC"
        dtReturnTable = MGeneral.cCommon().SelectRowsIntoDataTable(strSQL, fSuccessfulSelection)
        If fSuccessfulSelection Then
            drRow = dtReturnTable.Rows(0)
            lblTempDataEnd.Text = CStr(drRow(0))
            dtEndTempDate = DateValue(CStr(drRow(0)))
        Else
            lblTempDataEnd.Text = ""
            dtEndTempDate = Nothing
            cboTempEnd.Enabled = False
        End If
        dtReturnTable.Clear()
        '-- min and max magnitudes in TEMP
        strSQL = "SELECT MIN(Magnitude) AS MinMag, MAX(Magnitude) AS MaxMag FROM tbl_ANSSDataQVS WHERE QuakeID LIKE '%TEMP%'"
        dtReturnTable = MGeneral.cCommon().SelectRowsIntoDataTable(strSQL, fSuccessfulSelection)
        If fSuccessfulSelection Then
            drRow = dtReturnTable.Rows(0)
            ' MIN and MAX still return one row when nothing matches, with NULL values, so NULL is
            ' what shows that there is no data.
            If Not IsDBNull(drRow(0)) Then
                lblMinTempMag.Text = CStr(drRow(0))
                lblMaxTempMag.Text = CStr(drRow(1))
            Else
                'deal with no temp data
                lblMinTempMag.Text = ""
                lblMaxTempMag.Text = ""
            End If
        Else
            lblMinTempMag.Text = ""
            lblMaxTempMag.Text = ""
        End If
        dtReturnTable.Clear()
        '-- min and max magnitudes in ALL (the catalog count must be zero if there is no data.)
        strSQL = "SELECT MIN(Magnitude) AS MinMag, MAX(Magnitude) AS MaxMag FROM tbl_ANSSDataQVS"
        dtReturnTable = MGeneral.cCommon().SelectRowsIntoDataTable(strSQL, fSuccessfulSelection)
        If fSuccessfulSelection Then
            drRow = dtReturnTable.Rows(0)
            If Not IsDBNull(drRow(0)) Then
                lblMinAllData.Text = CStr(drRow(0))
                lblMaxAllData.Text = CStr(drRow(1))
            Else
                'deal with no data
                lblMinAllData.Text = ""
                lblMaxAllData.Text = ""
            End If
        Else
            lblMinAllData.Text = ""
            lblMaxAllData.Text = ""
        End If

        '-- Start date of the non TEMP or FINAL data
        strSQL = "SELECT TOP(1) DateTimeAsString FROM tbl_ANSSDataQVS WHERE QuakeID LIKE 'ANSS%' ORDER BY DateTimeAsString ASC"
        dtReturnTable = MGeneral.cCommon().SelectRowsIntoDataTable(strSQL, fSuccessfulSelection)
        If fSuccessfulSelection Then
            drRow = dtReturnTable.Rows(0)
            lblFinalDataStart.Text = CStr(drRow(0))
        Else
            lblFinalDataStart.Text = ""
        End If
        dtReturnTable.Clear()
        '-- End date of the non TEMP or FINAL data
        strSQL = "SELECT TOP(1) DateTimeAsString FROM tbl_ANSSDataQVS WHERE QuakeID LIKE 'ANSS%' ORDER BY DateTimeAsString DESC"
        dtReturnTable = MGeneral.cCommon().SelectRowsIntoDataTable(strSQL, fSuccessfulSelection)
        If fSuccessfulSelection Then
            drRow = dtReturnTable.Rows(0)
            lblFinalDataEnd.Text = CStr(drRow(0))
        Else
            lblFinalDataEnd.Text = ""
        End If
        dtReturnTable.Clear()


        If cboTempStart.Enabled AndAlso cboTempEnd.Enabled Then
            dtThisDate = dtStartTempDate
            ' Each start item is the first TEMP date moved on by whole months, up to the last TEMP
            ' date. A start on the 15th gives items on the 15th of each month. The Do...Loop While
            ' always adds at least one item, even when the first and last TEMP dates are the same.
            Do
                cboTempStart.Items.Add(dtThisDate.ToString("yyyy-MM-dd"))
                dtThisDate = dtThisDate.AddMonths(1)
            Loop While dtThisDate <= dtEndTempDate
            cboTempStart.SelectedIndex = 0

            ' End items are one day before the matching start item of the next month, so the start
            ' and end items at the same index span one month. For a start on the 15th they fall on
            ' the 14th. The loop runs up to one month past the last TEMP date, so the last end
            ' item is on or after it.
            dtThisDate = dtStartTempDate.AddMonths(1)
            Do
                cboTempEnd.Items.Add(dtThisDate.AddDays(-1).ToString("yyyy-MM-dd"))
                dtThisDate = dtThisDate.AddMonths(1)
            Loop While dtThisDate <= dtEndTempDate.AddMonths(1)
            ' Selecting the full span by default means Convert and Delete act on every listed
            ' period unless the user narrows it.
            cboTempEnd.SelectedIndex = cboTempEnd.Items.Count - 1
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        '------------------------------------------------------------------------------------------
        '   Display the map online
        '------------------------------------------------------------------------------------------

        ' Change the color of the link text by setting LinkVisited 
        ' to true.
        LinkLabel1.LinkVisited = True
        ' Call LaunchUrlOrDocument to open the default browser 
        ' with a URL:
        Try
            LaunchUrlOrDocument("http://www.timeanddate.com/time/map/")
        Catch ex As Exception
            MessageBox.Show("Sorry, I was unabled to display the link.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        '------------------------------------------------------------------------------------------
        '   Display the earthquake search page online
        '------------------------------------------------------------------------------------------

        ' Change the color of the link text by setting LinkVisited 
        ' to true.
        LinkLabel2.LinkVisited = True
        ' Call LaunchUrlOrDocument to open the default browser 
        ' with a URL:
        Try
            LaunchUrlOrDocument("http://earthquake.usgs.gov/earthquakes/search/")
        Catch ex As Exception
            MessageBox.Show("Sorry, I was unabled to display the link.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        '------------------------------------------------------------------------------------------
        '   Display the information about the catalog online
        '------------------------------------------------------------------------------------------

        ' Change the color of the link text by setting LinkVisited 
        ' to true.
        LinkLabel3.LinkVisited = True
        ' Call LaunchUrlOrDocument to open the default browser 
        ' with a URL:
        Try
            LaunchUrlOrDocument("http://earthquake.usgs.gov/earthquakes/map/doc_aboutdata.php")
        Catch ex As Exception
            MessageBox.Show("Sorry, I was unabled to display the link.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FormatOption_Changed(sender As Object, e As EventArgs) Handles optNewCatalogJSON.CheckedChanged, optNewCatalogCSV.CheckedChanged, optOldCatalogCSV.CheckedChanged, optCatsearchFile.CheckedChanged
        '------------------------------------------------------------------------------------------
        '   Just set the selected format string
        '------------------------------------------------------------------------------------------
        Dim RadioButtonIN As RadioButton = TryCast(sender, RadioButton)
        If RadioButtonIN IsNot Nothing Then
            Select Case RadioButtonIN.Name
                Case optNewCatalogCSV.Name
                    Me.lblSelectedFormat.Text = "The format selected for this import is NEW Catalog CSV"
                    m_intSelectedImportType = DataImportTypes.ANSSCatalogueCSV
                Case optNewCatalogJSON.Name
                    Me.lblSelectedFormat.Text = "The format selected for this import is NEW Catalog GeoJSON"
                    m_intSelectedImportType = DataImportTypes.ANSSNewGeoJson
                Case optOldCatalogCSV.Name
                    Me.lblSelectedFormat.Text = "The format selected for this import is OLD Catalog CSV"
                    m_intSelectedImportType = DataImportTypes.ANSSOldCatalogueCSV
                Case optCatsearchFile.Name
                    Me.lblSelectedFormat.Text = "The format selected for this import is OLD Catalog catsearch as collected from the FTP server 'catsearch.xxxxxx' (CSV)"
                    m_intSelectedImportType = DataImportTypes.ANSSOldCatsearchFormat
            End Select
        End If
    End Sub

    Private Function RemoveTEMPAnss() As Integer
        'Returns the number of records removed. Removal WILL BE PERMANENT
        Dim intNumberRemoved As Integer = 0

        Dim fSelectionSuccessful As Boolean = False
        intNumberRemoved = MGeneral.cCommon().ExecuteNonQueryFromText("DELETE FROM [tbl_ANSSDataQVS] WHERE QuakeID LIKE 'TEMP%'", fSelectionSuccessful)

        Return intNumberRemoved
    End Function

    Private Function RemoveTEMPAnss(ByVal StartDate As String, ByVal EndDate As String) As Integer
        'Returns the number of records removed. Removal WILL BE PERMANENT
        Dim intNumberRemoved As Integer = 0

        Dim fSelectionSuccessful As Boolean = False
        Dim sbsql As New StringBuilder("DELETE FROM [tbl_ANSSDataQVS] WHERE QuakeID LIKE 'TEMP%' AND ")
        ' Single quotes are doubled so the date text stays inside the SQL string literal.
        sbsql.Append("(DateTimeAsString >= '" & Replace(StartDate, "'", "''") & "' AND DateTimeAsString <= '" & Replace(EndDate, "'", "''") & "')")
        intNumberRemoved = MGeneral.cCommon().ExecuteNonQueryFromText(sbsql.ToString, fSelectionSuccessful)

        Return intNumberRemoved
    End Function


    Private Function ConvertTempToFinal(ByVal StartDate As String, ByVal EndDate As String) As Integer
        'Converts the selected date range from TEMP..n to  ANSS. Converts in place.
        'Returns the number of records converted.
        'Conversion is done by replacing TEMP with ANSS in the record's QuakeID
        Dim intNumberConverted As Integer = 0
        Dim fSelectionSuccessful As Boolean = False

        Dim sbSQL As New StringBuilder("")
        ' SQL REPLACE changes every occurrence of TEMP in the ID, not just the prefix. The date
        ' and counter stay the same, so 'TEMP41880000012' becomes 'ANSS41880000012'.
        sbSQL.Append("UPDATE [tbl_ANSSDataQVS] SET QuakeID = REPLACE(QuakeID,'TEMP','ANSS')")
        ' Convert and delete only touch IDs that start with TEMP. The statistics queries count any
        ' ID that contains TEMP.
        sbSQL.Append(" WHERE QuakeID LIKE 'TEMP%'")
        ' A date filter is only added when both dates are non-empty. Passing "" for either one
        ' converts every ID starting with TEMP.
        If StartDate > "" AndAlso EndDate > "" Then
            sbSQL.Append(" AND (DateTimeAsString >= '" & Replace(StartDate, "'", "''") & "' AND DateTimeAsString <= '" & Replace(EndDate, "'", "''") & "')")
        End If

        intNumberConverted = MGeneral.cCommon().ExecuteNonQueryFromText(sbSQL.ToString, fSelectionSuccessful)

        Return intNumberConverted
    End Function

    Private Function AnalyseForANSSHeaderLine(ByVal LineIN As String) As Integer
        '------------------------------------------------------------------------------
        '   Pass in a line from the file itself and get back a code decribing the import type
        '
        '
        '------------------------------------------------------------------------------
        Dim intResult As Integer = 0

        ' The tests run in order. Empty lines, a lone "{", lines containing "=" (unless they name a
        ' FeatureCollection) or "your search", and dashed lines are skipped as null lines before any
        ' format test.
        If LineIN.Trim.ToLower.Contains("your search") OrElse (LineIN.Trim.Contains("=") AndAlso Not LineIN.ToLower.Contains("featurecollection")) OrElse LineIN.Trim = "" OrElse LineIN.Trim = "{" Then
            intResult = AnssCsvFileType.NullLine
        Else
            If LineIN.Trim.ToLower.Contains("------") Then 'counted at the bottom of a catsearch. no need to process the line so mark it as a blank line
                intResult = AnssCsvFileType.NullLine
            ElseIf LineIN.Trim.ToLower.StartsWith("date") Then
                'old version of online download for old catalogue of ANSS V1
                If LineIN.ToLower.Contains("magt ") Then
                    intResult = AnssCsvFileType.UnknownFileType
                ElseIf Not LineIN.ToLower.Contains("event id") AndAlso LineIN.ToLower.Contains("nst") Then
                    intResult = AnssCsvFileType.UnknownFileType
                Else
                    intResult = AnssCsvFileType.CsvOriginalCatalogueFormat1
                End If
            ElseIf LineIN.StartsWith("time") Then
                'new version of online download for new ALLcatalogue from ANSS V2
                If LineIN.ToLower.Contains(",updated,") Then
                    intResult = AnssCsvFileType.CsvOriginalCatalogueFormat2
                Else
                    intResult = AnssCsvFileType.UnknownFileType
                End If
            ElseIf LineIN.Trim.ToLower.Contains("featurecollection") Then
                intResult = AnssCsvFileType.GeoJsonSearchFormat
            Else
                ' Any line not recognised above counts as a catsearch data line. In ProcessTheFile
                ' this ends the header scan, keeping any CSV type already found.
                intResult = AnssCsvFileType.CsvCatSearchFormat
            End If
        End If
        Return intResult
    End Function

    Private Sub ConvertANSSCSVFiletoQVSData(ByVal ANSSCsvFile As String, Optional ByVal OldFormat As Boolean = False)
        '-- Scan the selected file and add it to the database
        '-- Each line gets a TEMP ID built from today's date and a running number. The running
        '-- number and the date are saved so that a later import on the same day carries on from it.
        Dim intResult As Integer = 0
        Dim fHeaderOver As Boolean = False
        Dim fAllReadIn As Boolean = False
        Dim dbObjectValue As Double = 0
        Dim intNewANSSID As Integer = 0
        Dim slFileLinesAsString As New List(Of String)
        Dim strAppend As String = ""
        Dim strFileLine As String = ""

        Dim strFilePath As String = "", strFileName As String = ""

        Dim oOutputFile As IO.StreamReader = Nothing

        ' GList1 collects this run's messages for PumpMessages, so both lists are cleared at the
        ' start.
        MGeneral.GList1.Clear()
        MGeneral.GList2.Clear()
        '-- each trigger to zero
        MGeneral.ResetGlobalCounter(MGCounterIDs.QuakesAdded)
        MGeneral.ResetGlobalCounter(MGCounterIDs.QuakesUpdated)
        Try
            strAppend = Config.FetchSQLT(EnumSets.SQLTextID.stInsertANSSCSV, "ANSS")
            ' When no date is stored, the default is today's date, so the stored counter is then
            ' used.
            dbObjectValue = CDbl(Config.GetParameterForID(EnumSets.PValues.numsLastANSSImportDate, Date.Today.ToOADate))
            ' The counter restarts at 0 on a new day. A later import on the same day carries on
            ' after the stored counter, the last one used.
            If dbObjectValue <> Date.Today.ToOADate Then
                dbObjectValue = Date.Today.ToOADate
                intNewANSSID = 0
            Else
                intNewANSSID = CInt(Config.GetParameterForID(EnumSets.PValues.numsLastANSSIDForDate)) + 1
            End If
            oOutputFile = New IO.StreamReader(ANSSCsvFile)
            ' Lines up to and including the first one starting with "Date" (the new catalogue's
            ' "time") count as header. The first later line that does not start with "-----" is
            ' the first data line and ends
            ' this loop. If the file ends first, ReadLine returns Nothing and the StartsWith call
            ' throws. That is reported through the outer Catch.
            Do
                '-- Run through the header to the first data line
                strFileLine = oOutputFile.ReadLine()
                If Not fHeaderOver Then
                    If strFileLine.StartsWith("Date") OrElse strFileLine.StartsWith("time") Then
                        fHeaderOver = True
                    End If
                ElseIf Not strFileLine.StartsWith("-----") Then
                    If OldFormat Then
                        ' The first data line takes the counter as it stands. Every later line
                        ' increments it first.
                        slFileLinesAsString.Add(strAppend & " (" & ProcessSingleOldFormatCSVLine(strFileLine, dbObjectValue, intNewANSSID))
                    Else
                        slFileLinesAsString.Add(strAppend & " (" & ProcessSingleNewFormatCSVLine(strFileLine, dbObjectValue, intNewANSSID))
                    End If
                    Exit Do
                End If
            Loop
            Do Until oOutputFile.EndOfStream
                ' The counter also goes up for blank lines that are then skipped, so the numbering
                ' can have gaps.
                intNewANSSID += 1
                strFileLine = oOutputFile.ReadLine()
                If strFileLine.Trim > "" Then
                    If OldFormat Then
                        slFileLinesAsString.Add(strAppend & " (" & ProcessSingleOldFormatCSVLine(strFileLine, dbObjectValue, intNewANSSID))
                    Else
                        slFileLinesAsString.Add(strAppend & " (" & ProcessSingleNewFormatCSVLine(strFileLine, dbObjectValue, intNewANSSID))
                    End If
                End If
            Loop
            oOutputFile.Close()
            oOutputFile.Dispose()

            ' This counts the prepared statements before they run, not the rows the database
            ' accepts.
            MGeneral.SetGlobalCounter(MGCounterIDs.QuakesAdded, slFileLinesAsString.Count)
            intResult = MGeneral.cCommon.ExecuteNonQueryFromList(slFileLinesAsString, fAllReadIn, True)
            ' A result of 0 is treated as failure. Only the first operational error and its line
            ' are reported, and the stored date and counter are not advanced.
            If intResult = 0 Then
                MGeneral.GList1.Add(MGeneral.cCommon.OperationalErrors(0).sMessage)
                MGeneral.GList2.Add(MGeneral.cCommon.ErrorLines(0))
            Else
                ' The date and last counter are saved only after a non-zero result, so the next
                ' import on the same day continues the numbering.
                Config.SetParameterForID(EnumSets.PValues.numsLastANSSImportDate, CStr(dbObjectValue))
                Config.SetParameterForID(EnumSets.PValues.numsLastANSSIDForDate, CStr(intNewANSSID))
                MGeneral.GList1.Add("Run completed successfully. " & intResult.ToString & " records were processed.")

                '-- move the file to processed...
                Try
                    strFilePath = NameFromPathAndFilename(ANSSCsvFile, True)
                    strFileName = NameFromPathAndFilename(ANSSCsvFile, False)
                    If Not My.Computer.FileSystem.DirectoryExists(strFilePath & "\Processed") Then
                        My.Computer.FileSystem.CreateDirectory(strFilePath & "\Processed")
                    End If
                    ' The move overwrites any file of the same name already in Processed. A
                    ' failure here is only reported as advisory and does not undo the import.
                    My.Computer.FileSystem.MoveFile(strFilePath & "\" & strFileName, strFilePath & "\Processed\" & strFileName, True)
                Catch ex As Exception
                    MGeneral.GList1.Add("Problem moving the processed file to the 'processed' folder. Advisory - Not important.")
                End Try

            End If
        Catch ex As Exception
            MGeneral.GList1.Add("Error: " & ex.Message)
        End Try
        'show outcome
        PumpMessages()
    End Sub

    ''' <summary>
    ''' A GeoJSON search file holds the new catalogue's events as features: each becomes a line of the
    ''' new catalogue CSV (time, latitude, longitude, depth, mag, magType, nst, ..., net, ..., place,
    ''' ..., status), written beside the file and imported as such a file is.
    ''' </summary>
    Private Sub ConvertANSSJsonFiletoQVSData(ByVal ANSSCsvFile As String)
        Dim jReader As New QuavoVo.CJSONReader
        Dim slLines As New List(Of String)
        Dim strCsvFile As String = IO.Path.ChangeExtension(ANSSCsvFile, ".csv")

        slLines.Add("time,latitude,longitude,depth,mag,magType,nst,gap,dmin,rms,net,id,updated,place,type,horizontalError,depthError,magError,magNst,status")
        jReader.FileToParse = ANSSCsvFile
        For Each strRow As String In jReader.GetUSGSRows
            Dim dicValues As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each strPair As String In strRow.Split("|"c)
                If strPair.Contains("=") AndAlso Not dicValues.ContainsKey(strPair.Split("="c)(0)) Then dicValues.Add(strPair.Split("="c)(0), strPair.Substring(strPair.IndexOf("="c) + 1))
            Next
            If Not dicValues.ContainsKey("coordinates") OrElse Not dicValues.ContainsKey("time") Then Continue For
            Dim strXYZ() As String = dicValues("coordinates").Split(","c)
            Dim strField As Func(Of String, String) = Function(Name As String) If(dicValues.ContainsKey(Name), dicValues(Name), "")
            slLines.Add(String.Join(",", {jReader.ConvertFromUnixTimestamp(dicValues("time")), strXYZ(1), strXYZ(0), strXYZ(2), strField("mag"), strField("magType"), strField("nst"), "", "", "",
                                          strField("net"), "", "", """" & strField("place").Replace("""", "") & """", "", "", "", "", "", strField("status")}))
        Next
        IO.File.WriteAllLines(strCsvFile, slLines)
        ConvertANSSCSVFiletoQVSData(strCsvFile)
    End Sub

    Private Sub PumpMessages()
        '------------------------------------------------------------------------------------------
        'Display the outcome
        'if there are too many, they will have to go into a viewer
        '------------------------------------------------------------------------------------------
        Dim strOut As String = ""

        If MGeneral.GList1.Count > 0 Then
            ' Fewer than 15 messages are shown in one message box. More are opened in the text
            ' viewer.
            If MGeneral.GList1.Count < 15 Then
                For Each strLine As String In MGeneral.GList1
                    strOut &= strLine & vbNewLine
                Next

                MessageBox.Show(strOut, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                'launch the message viewer
                Dim dlgMessageViewer As New FTextViewer
                dlgMessageViewer.ViewList(MGeneral.GList1)
                dlgMessageViewer.ShowDialog()
            End If
        End If
        '------------------------------------------------------------------------------------------
    End Sub

    Friend Function ProcessSingleOldFormatCSVLine(ByVal LineIN As String, ByVal ANSSDateID As Double, ByRef ANSSID As Integer) As String
        '------------------------------------------------------------------------------
        'We have a line from the old catalogue to import into the database
        '------------------------------------------------------------------------------
        Dim strItems() As String
        Dim sbThistoSend As New StringBuilder("")
        Dim strSingleComponent As String = ""
        Dim dcMagnitude As Decimal = 0
        Dim dcMagnitudeConv As Decimal = 0
        Dim dcKJ As Decimal = 0
        Dim strLongitude As String = "" '-- these can be X or Z depending on formats. Lat value is en Y generally.
        Dim strLatitude As String = ""
        Dim lsXYValues As New List(Of Object)
        Dim fConvert As Boolean = False
        Dim eStyle As MireZa.FEGLPlaceStyles = Nothing

        '------------------------------------------------------------------------------
        If classFEGL Is Nothing Then classFEGL = New MireZa.MireZa

        eStyle = CType(Config.GetParameterForID(EnumSets.PValues.genLocationStyle, MireZa.FEGLPlaceStyles.psAsIs), MireZa.FEGLPlaceStyles)
        fConvert = CBool(Config.GetParameterForID(EnumSets.PValues.FEG_ConvertToUpper, False))

        '------------------------------------------------------------------------------
        '   Parse the single line
        strItems = LineIN.Split(CChar(","))
        '--------------------------------------------------------------------------- 
        '   Build up something to send
        sbThistoSend.Append("'TEMP" & ANSSDateID.ToString & Format(ANSSID, "000000") & "',")
        '-------------
        strSingleComponent = strItems(IdxCSV.mNetwork).Trim
        If strSingleComponent = "" Then
            ' An empty network field is stored as "NEI".
            strSingleComponent = "NEI"
        End If
        sbThistoSend.Append("'" & strSingleComponent.Replace("'", "''") & "',")
        '-------------
        sbThistoSend.Append("'ANSS',")
        '-------------
        sbThistoSend.Append("'1',")   'sequential number set to 1
        '-------------
        sbThistoSend.Append("'" & CStr(ConvertANSSDate(strItems(IdxCSV.mDateGMT))).Replace("'", "''") & "',")
        '-------------
        '-- longitude and lattitude
        If strItems(IdxCSV.mLongitude).Trim = "" OrElse Not IsNumeric(strItems(IdxCSV.mLongitude).Trim) Then
            strLongitude = "0"
        Else
            strLongitude = strItems(IdxCSV.mLongitude).Trim
        End If
        sbThistoSend.Append(strLongitude & ",")
        '-------------
        If strItems(IdxCSV.mLatitude).Trim = "" OrElse Not IsNumeric(strItems(IdxCSV.mLatitude).Trim) Then
            strLatitude = "0"
        Else
            strLatitude = strItems(IdxCSV.mLatitude).Trim
        End If
        sbThistoSend.Append(strLatitude & ",")
        '-------------
        If strItems(IdxCSV.mDepth).Trim = "" Then
            dcMagnitude = 0
        Else
            dcMagnitude = CDec(Val(strItems(IdxCSV.mDepth)))
        End If
        sbThistoSend.Append(dcMagnitude.ToString & ",")
        '-------------
        strSingleComponent = strItems(IdxCSV.mMagType)
        If strSingleComponent.Trim = "" Then
            ' An empty magnitude type defaults to "M" before the conversion, and "M" is also the
            ' type that gets stored.
            strSingleComponent = "M"
        End If
        dcMagnitudeConv = MGeneral.cCommon().ConvertMagnitude(dcMagnitude, strSingleComponent)
        sbThistoSend.Append(dcMagnitudeConv.ToString & ",")
        '-------------
        sbThistoSend.Append("'" & strSingleComponent.Replace("'", "''") & "',")
        '-------------
        If dcMagnitude <> 0 Then
            dcKJ = MGeneral.cCommon().MagnitudeToEnergyKJ(dcMagnitude)
        Else
            dcKJ = 0
        End If
        sbThistoSend.Append(dcKJ.ToString & ",")
        '-------------
        If dcMagnitudeConv <> 0 Then
            dcKJ = MGeneral.cCommon().MagnitudeToEnergyKJ(dcMagnitudeConv)
        Else
            dcKJ = 0
        End If
        sbThistoSend.Append(dcKJ.ToString & ",")
        '-------------
        strSingleComponent = Val(strItems(IdxCSV.mQuality)).ToString
        sbThistoSend.Append(strSingleComponent & ",")
        '-------------
        dcKJ = CDec(Val(strItems(IdxCSV.mMaxFelt)))
        sbThistoSend.Append(dcKJ.ToString & ",")
        '-------------
        '-- We can now calculate the LookupID Details and add that to the file
        dcKJ = CDec(Val(strLongitude))
        dcMagnitudeConv = CDec(Val(strLatitude))
        lsXYValues.Clear()
        ' Items 0 to 3 of the returned list are read below as the location text and the country,
        ' state and county IDs.
        lsXYValues = classFEGL.ApplyStyleReturnAll(dcKJ, dcMagnitudeConv, "", eStyle, fConvert, "ANSS")
        '-- and add it to the dataset
        '-- LocationString
        sbThistoSend.Append("'" & CStr(lsXYValues(0)).Replace("'", "''") & "',")

        '-- CountryID
        sbThistoSend.Append(CStr(CInt(lsXYValues(1))) & ",")

        '-- StateCodeID
        sbThistoSend.Append(CStr(CInt(lsXYValues(2))) & ",")

        '-- CountyID
        sbThistoSend.Append(CStr(CInt(lsXYValues(3))) & ",")

        '-- TownID
        sbThistoSend.Append("''" & ",")   'Ignore this one
        '-- Felt Radius
        sbThistoSend.Append("0" & ",")

        '-- CatalogRevision
        sbThistoSend.Append("'U',")

        '-- RevisionReason
        sbThistoSend.Append("''" & ",")

        '-- SpareN10
        sbThistoSend.Append("0)")
        '---------------------------------------------------------------------------------
        Return sbThistoSend.ToString
    End Function

#Region "Methods for handling the new catalogue files"
    Friend Function ProcessSingleNewFormatCSVLine(ByVal LineIN As String, ByVal ANSSDateID As Double, ByRef ANSSID As Integer) As String
        '------------------------------------------------------------------------------
        'We have a line from the new catalogue to import into the database
        '------------------------------------------------------------------------------
        '   Its columns: time,latitude,longitude,depth,mag,magType,nst,gap,dmin,rms,net,id,updated,
        '   place,type,...,status; the time is already in the stored layout, the place is quoted.
        '------------------------------------------------------------------------------
        Dim strItems() As String
        Dim sbThistoSend As New StringBuilder("")
        Dim dcMagnitude As Decimal = 0
        Dim dcMagnitudeConv As Decimal = 0
        Dim strMagType As String = ""
        Dim lsXYValues As New List(Of Object)
        Dim eStyle As MireZa.FEGLPlaceStyles = Nothing

        If classFEGL Is Nothing Then classFEGL = New MireZa.MireZa
        eStyle = CType(Config.GetParameterForID(EnumSets.PValues.genLocationStyle, MireZa.FEGLPlaceStyles.psAsIs), MireZa.FEGLPlaceStyles)

        Using parser As New FileIO.TextFieldParser(New IO.StringReader(LineIN))
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            strItems = parser.ReadFields()
        End Using
        ReDim Preserve strItems(Math.Max(strItems.Length - 1, 19))
        For i As Integer = 0 To strItems.Length - 1
            strItems(i) = If(strItems(i), "").Trim
        Next

        sbThistoSend.Append("'TEMP" & ANSSDateID.ToString & Format(ANSSID, "000000") & "',")
        sbThistoSend.Append("'" & If(strItems(10) = "", "NEI", strItems(10)).Replace("'", "''") & "',")
        sbThistoSend.Append("'ANSS','1',")
        sbThistoSend.Append("'" & strItems(0).Replace("'", "''") & "',")
        sbThistoSend.Append(CDec(Val(strItems(1))).ToString & "," & CDec(Val(strItems(2))).ToString & ",")
        dcMagnitude = CDec(Val(strItems(4)))
        strMagType = If(strItems(5) = "", "M", strItems(5))
        dcMagnitudeConv = MGeneral.cCommon().ConvertMagnitude(dcMagnitude, strMagType)
        sbThistoSend.Append(dcMagnitude.ToString & "," & dcMagnitudeConv.ToString & ",'" & strMagType.Replace("'", "''") & "',")
        sbThistoSend.Append(If(dcMagnitude <> 0, MGeneral.cCommon().MagnitudeToEnergyKJ(dcMagnitude), 0D).ToString & ",")
        sbThistoSend.Append(If(dcMagnitudeConv <> 0, MGeneral.cCommon().MagnitudeToEnergyKJ(dcMagnitudeConv), 0D).ToString & ",")
        sbThistoSend.Append(Val(strItems(6)).ToString & "," & CDec(Val(strItems(3))).ToString & ",")
        '-- location text and the seismic region, area and sub-area of the point
        lsXYValues = classFEGL.ApplyStyleReturnAll(CDec(Val(strItems(1))), CDec(Val(strItems(2))), strItems(13), eStyle, CBool(Config.GetParameterForID(EnumSets.PValues.FEG_ConvertToUpper, False)), "ANSS")
        sbThistoSend.Append("'" & CStr(lsXYValues(0)).Replace("'", "''") & "'," & CStr(CInt(lsXYValues(1))) & "," & CStr(CInt(lsXYValues(2))) & "," & CStr(CInt(lsXYValues(3))) & ",")
        '-- SeismicLocality, FeltFlag, Status (first letter of the catalogue's status), uniqueID, Revised
        sbThistoSend.Append("'',0,'" & If(strItems(19) = "", "U", strItems(19).Substring(0, 1).ToUpper).Replace("'", "''") & "','',0)")
        Return sbThistoSend.ToString
    End Function

#End Region

End Class
