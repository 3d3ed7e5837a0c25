''' <summary>
''' A form that deletes rows from one of two quake tables, chosen through DataTableName, either all
''' rows or only those matching a date, magnitude or provider filter. Loading starts a timer whose
''' tick counts the rows, fills the provider list and sets the date picker's range. The Test button
''' raises the Remove click with m_bTest set, so one routine builds either a SELECT that only counts
''' matches or a DELETE that removes them. DataTableName must be set before the form loads, because
''' every query appends strDataTable. After each real delete the row count is queried again to
''' refresh the stats label.
''' </summary>
Public Class CleanDataTable
    Private strDataTable As String = ""

    ''' <summary>
    ''' this is the value of table to clean
    ''' </summary>
    ''' <value>string</value>
    ''' <remarks></remarks>
    Public WriteOnly Property DataTableName() As String
        Set(ByVal value As String)
            ' Only these two labels pick a table; any other value leaves strDataTable as it was,
            ' though the label still shows the value passed in.
            Select Case value
                Case "Former Quake Values"
                    strDataTable = "tbl_QDFormerValues"
                Case "Deleted Events"
                    strDataTable = "tbl_QuakeDataDeleted"
            End Select
            Me.lblTableName.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Is True only while TestRemovals' PerformClick call runs, which makes PerformRemovals build
    ''' SELECT queries instead of DELETE.
    ''' </summary>
    Private m_bTest As Boolean = False
    Private Sub TestRemovals(sender As System.Object, e As System.EventArgs) Handles cmdTest.Click
        m_bTest = True
        ' PerformClick runs the Click handler synchronously, so the flag is still set inside
        ' PerformRemovals and is cleared as soon as it returns. A direct click on Remove therefore
        ' always deletes.
        Me.cmdRemove.PerformClick()
        m_bTest = False
    End Sub

    Private Sub PerformRemovals(sender As System.Object, e As System.EventArgs) Handles cmdRemove.Click
        Dim objTable As New DataTable
        Dim objRow As DataRow = Nothing
        Dim bOK As Boolean = False
        Dim bMade As Boolean = False
        Dim i As Integer = 0
        Dim sSb As New Text.StringBuilder("")
        Dim strProvider As String = ""
        Dim strLines() As String = Nothing

        ' Filtering by provider needs a selection; the other modes don't use the combo box.
        If optBySource.Checked AndAlso cboProviders.SelectedIndex = -1 Then
            MessageBox.Show("You have not selected the provider or networdk to remove. Please select one and try again",
                                AppTitle,
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' we're ok, is provider a combination of network / source
            ' in this table is's EITHER a network OR a source
            If optBySource.Checked AndAlso _
                cboProviders.SelectedItem.ToString.Contains("/") Then

                strLines = cboProviders.SelectedItem.ToString.Split("/"c)

            End If
        End If

        If optCleanAll.Checked Then

            ' test queries should be SELECT statements
            ' data changing queries - DELETE
            If m_bTest Then
                MessageBox.Show("All records will be removed so nothing to test.",
                                    AppTitle,
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' No WHERE clause, so every row goes. Success is judged by whether
                ' cCommon.ErrorLines is empty, not by bMade.
                i = cCommon.ExecuteNonQueryFromText("DELETE FROM " & strDataTable, bMade)

                If cCommon.ErrorLines.Count = 0 Then
                MessageBox.Show(i.ToString & " records were removed.",
                                    AppTitle,
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("An error occurred.",
                                        AppTitle,
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' check rows and display stats
                objTable = cCommon.SelectRowsIntoDataTable("SELECT COUNT(QuakeID) AS TotalRows FROM " & strDataTable, bOK)
                If bOK Then
                    ' COUNT always returns exactly one row, so Rows(0) exists whenever the query
                    ' succeeded.
                    objRow = objTable.Rows(0)
                    If CInt(objRow("TotalRows")) = 0 Then
                        lblStats.Text = "This table is empty."
                    Else
                        ' "#,0" adds thousands separators and no decimals, for example 12345 shows
                        ' as "12,345".
                        lblStats.Text = "This table has " & Format(CInt(objRow("TotalRows")), "#,0") & " rows of data."
                    End If
                End If
            End If

        Else

            ' not cleaning all

            ' build query statement
            If m_bTest Then
                ' The test query shares the WHERE clause below, so its row count equals the number
                ' of rows the DELETE would hit.
                sSb.Append("SELECT * FROM ")
            Else
                sSb.Append("DELETE FROM ")
            End If

            sSb.Append(strDataTable & " WHERE ")

            If optByDate.Checked Then

                ' Compares the column as text against midnight of the chosen day, written as
                ' yyyy-MM-ddT00:00:00.000Z. Rows whose string sorts at or after that value match.
                sSb.Append("DateTimeAsString >= '" & dtpFromDate.Value.ToString("yyyy-MM-dd") & "T00:00:00.000Z'")

            ElseIf optByMagnitude.Checked Then

                ' Invariant culture keeps the decimal point as a dot in every locale, so 2.5 is
                ' written as "2.5", never "2,5".
                sSb.Append("Magnitude < " & nudFromMag.Value.ToString(Globalization.CultureInfo.InvariantCulture))

            Else ' based on provider

                strProvider = cboProviders.SelectedItem.ToString
                If strProvider.Contains("/") Then
                    ' Combined entries are loaded as "fileSource / networkSource". Splitting "AB /
                    ' CD" on "/" gives "AB " and " CD", and Trim strips the spaces. Single quotes
                    ' are doubled so they stay inside the SQL literal.
                    strLines = strProvider.Split("/"c)
                    sSb.Append("filesource = '" & strLines(0).Trim.Replace("'", "''") & "' AND networkSource = '" & strLines(1).Trim.Replace("'", "''") & "'")
                Else
                    sSb.Append("filesource = '" & strProvider.Trim.Replace("'", "''") & "'")
                End If

            End If

            If m_bTest Then
                objTable = cCommon.SelectRowsIntoDataTable(sSb.ToString, bOK)

                If bOK Then
                    MessageBox.Show(objTable.Rows.Count.ToString & " records will be removed.",
                                    AppTitle,
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' A failed select with no recorded errors is reported as nothing to remove;
                    ' only logged errors count as a failure.
                    If cCommon.ErrorLines.Count = 0 Then
                        MessageBox.Show("No records will be removed.",
                                            AppTitle,
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("An error occurred.",
                                            AppTitle,
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If

            Else

                ' Runs the filtered DELETE built above; i holds the count that
                ' ExecuteNonQueryFromText returns.
                i = cCommon.ExecuteNonQueryFromText(sSb.ToString, bMade)

                If cCommon.ErrorLines.Count = 0 Then
                    MessageBox.Show(i.ToString & " records were removed.",
                                        AppTitle,
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("An error occurred.",
                                        AppTitle,
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' check rows and display stats
                objTable = cCommon.SelectRowsIntoDataTable("SELECT COUNT(QuakeID) AS TotalRows FROM " & strDataTable, bOK)
                If bOK Then
                    objRow = objTable.Rows(0)
                    If CInt(objRow("TotalRows")) = 0 Then
                        lblStats.Text = "This table is empty."
                    Else
                        lblStats.Text = "This table has " & Format(CInt(objRow("TotalRows")), "#,0") & " rows of data."
                    End If
                End If

            End If

        End If

    End Sub

    Private Sub CleanDataTable_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Work is left to the timer so the form can appear before the database queries run.
        Me.tmrLoad.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is disabled first so this setup runs only once, even though the queries below can
    ''' take time.
    ''' </summary>
    Private Sub tmrLoad_Tick(sender As System.Object, e As System.EventArgs) Handles tmrLoad.Tick
        Dim objTable As New DataTable
        Dim objRow As DataRow = Nothing
        Dim bOK As Boolean = False

        ' watch this!!!
        Me.tmrLoad.Enabled = False

        ' check rows and display stats
        objTable = cCommon.SelectRowsIntoDataTable("SELECT COUNT(QuakeID) AS TotalRows FROM " & strDataTable, bOK)
        If bOK Then
            objRow = objTable.Rows(0)
            If CInt(objRow("TotalRows")) = 0 Then
                lblStats.Text = "This table is empty."
                ' An empty table leaves nothing to remove, so the controls are disabled and the
                ' provider and date setup is skipped.
                cmdRemove.Enabled = False
                cmdTest.Enabled = False
                Panel1.Enabled = False
                Exit Sub
            Else
                lblStats.Text = "This table has " & Format(CInt(objRow("TotalRows")), "#,0") & " rows of data."
            End If
        End If

        ' get list of providers
        objTable = cCommon.SelectRowsIntoDataTable("SELECT DISTINCT fileSource FROM " & strDataTable & " ORDER BY fileSource", bOK)
        If bOK Then
            ' Single sources are added first and the combined source / network pairs after them,
            ' so each group is sorted on its own.
            For Each objRow In objTable.Rows
                Me.cboProviders.Items.Add(objRow("fileSource"))
            Next
        End If

        ' now add networks
        objTable = cCommon.SelectRowsIntoDataTable("SELECT DISTINCT fileSource+' / '+networkSource AS provider FROM " & strDataTable & " ORDER BY provider", bOK)
        If bOK Then
            For Each objRow In objTable.Rows
                Me.cboProviders.Items.Add(objRow("provider"))
            Next
        End If

        ' get min/max date
        objTable = cCommon.SelectRowsIntoDataTable("SELECT MIN(DateTimeAsString) AS MinDate, MAX(DateTimeAsString) AS MaxDate FROM " & strDataTable, bOK)
        If bOK Then
            objRow = objTable.Rows(0)
            ' MinDate is set before Value, so assigning the earliest date stays inside the allowed
            ' range. DateValue keeps only the date part of the stored string.
            dtpFromDate.MinDate = DateValue(CStr(objRow("MinDate")))
            dtpFromDate.Value = DateValue(CStr(objRow("MinDate")))
            dtpFromDate.MaxDate = DateValue(CStr(objRow("MaxDate")))
        End If

    End Sub
End Class
