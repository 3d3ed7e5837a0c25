' Builds or repairs the application's SQL Server Compact database from a dialog, either
' interactively or as a silent automated run. On load the form starts Timer1, whose single tick
' either inspects the current database and waits for the user, or, when AutoDeleteCreate was set,
' deletes the file, creates a fresh one and ends with a DialogResult. In the interactive path
' cmdCreateDB_Click asks for confirmation and can copy the current file to the backup location. It
' then calls either CreateCompactDatabase, which creates the file and calls CreateDatabaseTables,
' or AppendDatabaseTables, which adds only missing tables. Both table routines run their CREATE
' TABLE statements inside one transaction, and progress goes to lstMsgs through AddMessage.
Imports System.Text
Imports System.Data.SqlServerCe
Imports QVSData.MGeneral
Imports QVSEventsHandler

''' <summary>
''' The fields carry state between the timer-driven start-up and the button handler: whether a
''' database was found, whether to take the silent path, and whether option-button events should be
''' ignored.
''' </summary>
Public Class FCompactCreate
    'Set when an existing database has been found

    Private m_bDatabaseExists As Boolean = False
    'Used for when automated process exists
    Private m_bDeleteDatabaseCreateNewSilent As Boolean = False

    ''' <summary>
    ''' True only while the silent path in Timer1_Tick changes the option buttons, so
    ''' optCreateNew_CheckedChanged skips rebuilding the message list during that time.
    ''' </summary>
    Private m_bLoading As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Rebuilds lstMsgs from scratch from the current control states, so repeated calls never
    ''' duplicate lines. For example, with an existing database, backup ticked and Create New
    ''' chosen, the list holds three lines: the location, "will be backed up" and "Create a new
    ''' database".
    ''' </summary>
    Private Sub ReWriteMessages()
        'One if the radio buttons has changed or
        'just first being shown

        Me.lstMsgs.Items.Clear()
        AddMessage("Database Location is the application folder")
        If m_bDatabaseExists Then
            If Me.chkBackup.Enabled Then
                If Not Me.chkBackup.Checked Then
                    AddMessage("Any existing database will not be backed up.")
                Else
                    AddMessage("Any existing database will be backed up before operations begin.")
                End If
            End If
        End If
        ' Anything other than optCreateNew being checked, including neither button checked, is
        ' described as the table check.
        If Me.optCreateNew.Checked Then
            AddMessage("Create a new database (delete any existing database)")
        Else
            AddMessage("Check the database for missing data tables.")
        End If

    End Sub

    Private Sub AddMessage(ByVal Msg As String)
        Me.lstMsgs.Items.Add(Msg)
        ' Selecting the newest item scrolls the list so the latest message stays in view.
        Me.lstMsgs.SelectedIndex = Me.lstMsgs.Items.Count - 1
        ' DoEvents lets the list repaint between messages. Table creation and file copying run
        ' synchronously on the UI thread, so without it the window would stay frozen until the
        ' end.
        Application.DoEvents()
    End Sub

    Private Sub chkBackup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBackup.CheckedChanged
        'User not going to back up on database
        If Not Me.chkBackup.Checked And CompactDatabaseExists() Then
            If MessageBox.Show("You are electing NOT to backup your existing database before overwriting it. Are you sure you wish to do this?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Me.chkBackup.Checked = True
            End If
        End If
        ReWriteMessages()
    End Sub

    ''' <summary>
    ''' Runs the chosen action after a confirmation box. bShowCreated decides whether to go ahead.
    ''' If the old backup cannot be deleted the handler exits at once; if the user cancels after a
    ''' failed copy, bShowCreated is False and nothing runs. In both cases the form stays open.
    ''' </summary>
    Private Sub cmdCreateDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateDB.Click
        Dim strMsg As String
        Dim bShowCreated As Boolean

        ' Five spaces, used to indent each bullet line in the confirmation text.
        Dim sChars As String = Space(5)

        Dim strConfirm As New StringBuilder("")
        bShowCreated = True
        strConfirm.Append("You are about to:" & Constants.vbCrLf)
        If Me.optCreateNew.Checked Then
            strConfirm.Append(sChars & "Create a new QVSData database, deleting and replacing any existing database." & Constants.vbCrLf)
        ElseIf Me.optReplaceMissing.Checked Then
            strConfirm.Append(sChars & "Check to see if any tables are missing and create any found to be absent." & Constants.vbCrLf)
        End If
        ' The backup sentence appears only when Timer1_Tick found a database, matching what
        ' ReWriteMessages shows.
        If m_bDatabaseExists Then
            If Me.chkBackup.Checked Then
                strConfirm.Append(sChars & "You have elected to back up any existing database first." & Constants.vbCrLf)
            Else
                strConfirm.Append(sChars & "You have NOT elected to back up any existing database first. You should consider revising this decision." & Constants.vbCrLf)
            End If
        End If
        strConfirm.Append(Constants.vbCrLf & "Please confirm this action.")

        ' Cancel leaves the form and any database untouched.
        If MessageBox.Show(strConfirm.ToString, AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        'First back up
        If Me.chkBackup.Checked Then
            ' An old backup is removed first because CopyFile without the overwrite flag throws
            ' when the target file already exists.
            Try
                'Do we need to delete an older backup?
                If My.Computer.FileSystem.FileExists(CompactBackupLocation() & "\qvsdata.sdf") Then

                    My.Computer.FileSystem.DeleteFile(CompactBackupLocation() & "\qvsdata.sdf")
                End If
                AddMessage("The existing backup was deleted.")
                bShowCreated = True
            Catch ex As Exception
                AddMessage("Failed to delete the existing backup. Cannot continue.")
                bShowCreated = False
                ' Leaving here keeps cmdCreateDB enabled, so the user can try again.
                Exit Sub
            End Try
            Try
                ' A failed copy does not stop the run by itself: in silent mode it only logs a
                ' line, and otherwise the user decides.
                My.Computer.FileSystem.CopyFile(CompactLocation, CompactBackupLocation & "\qvsdata.sdf")
                AddMessage("Copied the existing database to the backup location")
                bShowCreated = True
            Catch ex As Exception

                If Me.m_bDeleteDatabaseCreateNewSilent Then
                    AddMessage("Failed to copy the current database. Continuing but without a backup.")

                Else
                    strMsg = "Failed to copy the current database to the backup location. If you continue you will be without a backup." & Constants.vbCrLf & Constants.vbCrLf & "Do you still wish to continue?"
                    ' Button2 (Cancel) is the default, so pressing Enter does not go ahead without
                    ' a backup.
                    If MessageBox.Show(strMsg, AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                        bShowCreated = False
                    Else
                        AddMessage("Failed to copy the current database. Continuing but without a backup as instructed.")
                        bShowCreated = True
                    End If
                End If

            End Try
        End If

        If bShowCreated Then 'ok to go ahead
            ' Disabled before the long operation so a second click cannot start another run while
            ' DoEvents in AddMessage keeps pumping input.
            Me.cmdCreateDB.Enabled = False

            If Me.optCreateNew.Checked Then

                If Not CreateCompactDatabase() Then
                    MessageBox.Show("Mission failed!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Mission succeeded! Your new database has been created.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf Me.optReplaceMissing.Checked Then
                ' AppendDatabaseTables reports its own errors and returns nothing, so no success
                ' box is shown for this choice.
                AppendDatabaseTables()

            End If

            'Done. Close the Form
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current database file, creates an empty one and builds its tables, returning
    ''' False if any stage fails. A failed delete leaves bOK False and skips creation. If
    ''' CreateDatabaseTables fails, the new file is deleted so no half-built database remains. Any
    ''' exception, including one from Open inside CreateDatabaseTables or from that cleanup delete,
    ''' is logged and gives False.
    ''' </summary>
    Private Function CreateCompactDatabase() As Boolean
        Dim bOK As Boolean
        Dim gCounter As Short
        Dim FilePath As String = ""
        Dim strDatabase As String = ""

        gCounter = 1
        bOK = True
        Dim bWriteMsg As Boolean

        bWriteMsg = True



        'Delete the existing database if there is one
        FilePath = Config.ApplicationDataFolder & "\QDCData.sdf"
        ' When no database is found nothing is deleted, and bOK stays True so creation proceeds.
        If CompactDatabaseExists() Then
            Try
                My.Computer.FileSystem.DeleteFile(FilePath)
                AddMessage("Existing database deleted.")
            Catch ex As Exception
                AddMessage("Failed to delete the existing database.")
                bOK = False
            End Try
        End If
        If bOK Then
            ' The same connection string is built here, in AppendDatabaseTables and in
            ' Timer1_Tick. CreateDatabase uses it to make the file, and CreateDatabaseTables
            ' reuses it to open a connection, so a change to these options belongs in all three
            ' places.
            strDatabase = "Data Source=" & FilePath & ";" & _
                "Encrypt Database=False;" & _
                "Max Database Size=4091;" & _
                "Persist Security Info=False;" & _
                "Max Buffer Size=1024;" & _
                "Password='';"

            Try
                'Create the database
                Dim se As New SqlServerCe.SqlCeEngine(strDatabase)
                se.CreateDatabase()
                AddMessage("Database created. Now creating tabkes.")
                gCounter += 1
                'Now create the tabkes


                bOK = CreateDatabaseTables(strDatabase)
                If Not bOK Then
                    'Delete database
                    My.Computer.FileSystem.DeleteFile(FilePath)
                End If
            Catch ex As Exception
                ' Only the stack trace goes to the log. The user sees no message from here, only
                ' the failure box that cmdCreateDB_Click shows on the False result.
                QVSEventsLog.WriteLogEntry(ex.StackTrace, QVSLogEntryType.qetGeneralError, 112, "BDD8383BE69BADD47B7F")
                bOK = False
            End Try
        End If

     

        Return bOK

    End Function

    ' The duplicate pairs FDeDuplicate finds and FDeDupeResolver reads by position (Provider,
    ' AID1, AID2), and the collection type FIRISInput reads for a network.
    Private Const AIDProblemPairsTable As String = "CREATE TABLE tbl_AIDProblemPairs(" &
        "Provider nvarchar(20) NOT NULL," &
        "AID1 int NOT NULL," &
        "AID2 int NOT NULL)"
    ''' <summary>
    ''' Network is the primary key, so each network has at most one row, and CollectType may be
    ''' NULL. Both constants are shared with AppendDatabaseTables, so both paths build these two
    ''' tables the same way.
    ''' </summary>
    Private Const PermNetTable As String = "CREATE TABLE tbl_PermNet(" &
        "Network nvarchar(10) NOT NULL," &
        "CollectType nvarchar(10) NULL," &
        "CONSTRAINT PK_tbl_PermNet PRIMARY KEY(Network))"

    ''' <summary>
    ''' Runs every CREATE TABLE in order inside one transaction, which is committed only after the
    ''' last one succeeds. gCounter counts the statements as they start, so the error box shows the
    ''' one that failed. There are 27 statements (2 + 22 + 3): a failure on tbl_ANSSDataQVS shows
    ''' "Action block= 3", and a failure after the loop, during the fill, shows 27.
    ''' </summary>
    Private Function CreateDatabaseTables(ByVal ConnectionString As String) As Boolean
        Dim bOK As Boolean = True
        Dim gCounter As Integer = 0
        Dim sb As StringBuilder
        Dim strLoadErrors As String = ""
        Dim strCmdText As String = ""
        Dim strTables As New List(Of String)
        Dim transaction As SqlCeTransaction = Nothing
        ' intCounter is never changed, so the error box always reports Counter = 1.
        Dim intCounter As Integer = 1
        Dim bHaveLoadFailuress As Boolean = False

        Dim strCentData As String = ""

        sb = New StringBuilder("")

        'Pair list and ID number tables
        strCmdText = "CREATE TABLE tbl_DiscardPairs(" & _
        "DateTimeAsString nvarchar(24) NOT NULL," & _
        "PrimeEvent nvarchar(50) NOT NULL," & _
        "MatchedEvent nvarchar(50) NOT NULL," & _
        "AutoID int IDENTITY(1,1) NOT NULL, " & _
        "CONSTRAINT PK_tbl_DiscardPairs PRIMARY KEY(DateTimeAsString,AutoID))"

        ' tbl_DiscardPairs is keyed on the date string plus the identity column, so rows sharing a
        ' DateTimeAsString are still distinct.
        strTables.Add(strCmdText)

        strCmdText = "CREATE TABLE tbl_IDNumbers(" &
        "Catalog nvarchar(10) NOT NULL," &
        "LastID int NULL," &
        "CONSTRAINT PK_tbl_IDNumbers PRIMARY KEY(Catalog))"
        ' Catalog is the key, so tbl_IDNumbers holds one LastID per catalog.
        strTables.Add(strCmdText)


        'Main data table
        strTables.Add(CreateQVSTable("tbl_ANSSDataQVS", "anss", "anss"))
        strTables.Add(CreateQVSTable("tbl_BGSDataQVS", "uk", "bgs"))
        strTables.Add(CreateQVSTable("tbl_CENTDataQVS", "ccat", "ccat"))
        strTables.Add(CreateQVSTable("tbl_CLMBADataQVS", "clmb", "clmba"))
        strTables.Add(CreateQVSTable("tbl_EMSCDataQVS", "emsc", "emsc"))
        strTables.Add(CreateQVSTable("tbl_GFZPDataQVS", "gfz", "gfzp"))
        strTables.Add(CreateQVSTable("tbl_GNTNZDataQVS", "gntnz", "newz"))
        strTables.Add(CreateQVSTable("tbl_GRNOADataQVS", "noa", "noa"))
        strTables.Add(CreateQVSTable("tbl_GSAUDataQVS", "gscau", "aust"))
        strTables.Add(CreateQVSTable("tbl_ICEDataQVS", "vedur", "vedur"))
        strTables.Add(CreateQVSTable("tbl_IRANDataQVS", "iran", "iran"))
        strTables.Add(CreateQVSTable("tbl_JMADataQVS", "jma", "jma"))
        strTables.Add(CreateQVSTable("tbl_LDSNDataQVS", "ldsn", "ldsn"))
        strTables.Add(CreateQVSTable("tbl_NRCANDataQVS", "nrcan", "nrcan"))
        strTables.Add(CreateQVSTable("tbl_QDFormerValues", "us", "usgs"))
        strTables.Add(CreateQVSTable("tbl_QuakeDataDeleted", "us", "usgs"))
        strTables.Add(CreateQVSTable("tbl_SPAINDataQVS", "ngi", "spain"))
        strTables.Add(CreateQVSTable("tbl_TAIWDataQVS", "taiw", "taiw"))
        strTables.Add(CreateQVSTable("tbl_TURKDataQVS", "turk", "turk"))
        strTables.Add(CreateQVSTable("tbl_USGSDataQVS", "usgs", "usgs"))
        strTables.Add(CreateQVSTable("tbl_UTAHDataQVS", "utah", "uu"))
        strTables.Add(CreateQVSTable("tbl_WASHDataQVS", "wash", "uw"))
        sb.Length = 0
        sb.Append("CREATE TABLE tbl_WaitReview(")
        sb.Append("AutoID int IDENTITY(1,1) NOT NULL,")
        sb.Append("ImportDate datetime NULL,")
        ' The three text columns default to an empty string, so an insert that leaves them out
        ' still satisfies NOT NULL.
        sb.Append("Provider nvarchar(20) NOT NULL CONSTRAINT DF_tbl_WaitReview_provider  DEFAULT ('')," &
                  "ValuesString nvarchar(500) NOT NULL CONSTRAINT DF_tbl_WaitReview_valuesstring  DEFAULT (''),")
        sb.Append("FailureReason nvarchar(100) NOT NULL CONSTRAINT DF_tbl_WaitReview_failurereason  DEFAULT (''),")
        sb.Append(" CONSTRAINT PK_tbl_WaitReview PRIMARY KEY (AutoID))")
        strTables.Add(sb.ToString)
        strTables.Add(AIDProblemPairsTable)
        strTables.Add(PermNetTable)

        'Now create the tables
        Using cx As New SqlCeConnection(ConnectionString)
            ' Open sits outside the Try, so an error opening the new file is thrown to the caller
            ' instead of shown in the box below. CreateCompactDatabase and Timer1_Tick both catch
            ' it.
            cx.Open()
            Try

                ' All CREATE statements share one transaction. If any of them throws, Commit is
                ' never reached and the Using block disposes the connection with the batch
                ' uncommitted.
                transaction = cx.BeginTransaction(IsolationLevel.ReadCommitted)
                'Create the SqlCeCommand object
                Dim cmd As New SqlCeCommand()
                cmd.Connection = cx
                cmd.Transaction = transaction
                For Each strCmdText In strTables
                    gCounter = gCounter + 1
                    cmd.CommandText = strCmdText
                    cmd.ExecuteNonQuery()
                    ' With 27 statements, the messages run from "Created table 1" to "Created
                    ' table 27".
                    AddMessage("Created table " & gCounter.ToString)
                Next


                ' The fill below runs after the commit, so a failed fill cannot undo the tables.
                ' Instead, the False result makes both callers delete the whole file.
                transaction.Commit(CommitMode.Immediate)


                'Now fill the Centennial data (ask first unless running silently)

                strLoadErrors = "Some load failures were recorded:" & Constants.vbCrLf
                ' Interactively the user may decline the fill, and bOK then stays True. In silent
                ' mode the fill always runs, and a failure only changes bOK, with no message from
                ' here.
                If Not Me.m_bDeleteDatabaseCreateNewSilent Then
                    strCentData = "The program is now about to fill the Centennial data (C)USGS." & Constants.vbCrLf & Constants.vbCrLf
                    strCentData = strCentData & _
                        "You do not need to do this if you have been running Pro. This is only for new installations/conversions." & Constants.vbCrLf & Constants.vbCrLf &
                        "This could take some time to complete. Do you wish to do this now? (This can also be done from the Data Centre menus)"
                    ' Button1 (Yes) is the default answer.
                    If MessageBox.Show(strCentData, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        bOK = FillCentennial(True)
                        If Not bOK Then
                            strLoadErrors = strLoadErrors + "Centennial data failed" & Constants.vbCrLf
                            bHaveLoadFailuress = True
                        End If
                    End If
                Else
                    bOK = FillCentennial(True)
                End If
                ' The summary box appears only on the interactive path after a failed fill, with
                ' the advice text added after the failure lines.
                If bHaveLoadFailuress Then
                    strLoadErrors = strLoadErrors & vbCrLf & "You may be able to resolve this using the tools. If this was caused by blocked network access please ensure that the program has access to the web."
                    MessageBox.Show(strLoadErrors, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                ' gCounter shows which statement failed, or 0 if BeginTransaction itself threw,
                ' followed by the exception text.
                MessageBox.Show("An error occurred opening the database for the first time - Action block= " & gCounter.ToString & ". [" & ex.Message & ". Counter = " & intCounter.ToString & "]. Please write this down.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                bOK = False

            End Try

        End Using

        Return bOK
    End Function
    ''' <summary>
    ''' Adds whichever tables from a fixed set are missing, without touching the data in the others.
    ''' It reads the current table names, queues a CREATE statement for each absent table and runs
    ''' the queue in one transaction. The set is the twenty DataQVS tables plus tbl_AIDProblemPairs
    ''' and tbl_PermNet. tbl_DiscardPairs, tbl_IDNumbers, tbl_WaitReview, tbl_QDFormerValues and
    ''' tbl_QuakeDataDeleted are not checked.
    ''' </summary>
    Private Sub AppendDatabaseTables()
        Dim table As DataTable  'A dummy table to fill information schema
        Dim strCmdText As String
        Dim listOfQueries As New List(Of String)
        Dim existingTables As New List(Of String)
        table = New DataTable
        Dim transaction As SqlCeTransaction = Nothing

        Dim TempDB As String = ""
        Dim strDatabase As String
        'Sort out database for main connection
        TempDB = CompactLocation()

        ' Opens the file that CompactLocation returns, with the same options used when it was
        ' created.
        strDatabase = "Data Source=" & TempDB & ";" & _
             "Encrypt Database=False;" & _
             "Max Database Size=4091;" & _
             "Persist Security Info=False;" & _
             "Max Buffer Size=1024;" & _
             "Password='';"

        'First get information about what is already in the database
        Try
        ' The data adapter opens and closes the connection itself during Fill, so no explicit Open
        ' is needed.
        Using conMaster As New SqlCeConnection(strDatabase)

            Dim daTable As New SqlCeDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES", conMaster)

            Dim row As DataRow
            daTable.Fill(table)
            If table IsNot Nothing Then
                For Each row In table.Rows()
                    ' Columns are read by position: index 3 is compared with "TABLE" to keep only
                    ' base tables, and index 2 is kept as the table name.
                    If row.Item(3).ToString = "TABLE" Then
                        existingTables.Add(row.Item(2).ToString)

                    End If
                Next
            End If
        End Using
        Catch ex As Exception
            MessageBox.Show("An error occurred reading the tables in the database.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Nothing is created on a read failure. Control returns to cmdCreateDB_Click, which
            ' still closes the form.
            Exit Sub
        End Try
        ' Contains compares names exactly, including letter case.
        If Not existingTables.Contains("tbl_ANSSDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_ANSSDataQVS", "anss", "anss"))
        End If
        If Not existingTables.Contains("tbl_BGSDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_BGSDataQVS", "uk", "bgs"))
        End If
        If Not existingTables.Contains("tbl_CENTDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_CENTDataQVS", "ccat", "ccat"))
        End If
        If Not existingTables.Contains("tbl_CLMBADataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_CLMBADataQVS", "clmb", "clmba"))
        End If
        If Not existingTables.Contains("tbl_EMSCDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_EMSCDataQVS", "emsc", "emsc"))
        End If
        If Not existingTables.Contains("tbl_GFZPDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_GFZPDataQVS", "gfz", "gfzp"))
        End If
        If Not existingTables.Contains("tbl_GNTNZDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_GNTNZDataQVS", "gntnz", "newz"))
        End If
        If Not existingTables.Contains("tbl_GRNOADataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_GRNOADataQVS", "noa", "noa"))
        End If
        If Not existingTables.Contains("tbl_GSAUDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_GSAUDataQVS", "gscau", "aust"))
        End If
        If Not existingTables.Contains("tbl_ICEDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_ICEDataQVS", "vedur", "vedur"))
        End If
        If Not existingTables.Contains("tbl_IRANDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_IRANDataQVS", "iran", "iran"))
        End If
        If Not existingTables.Contains("tbl_JMADataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_JMADataQVS", "jma", "jma"))
        End If
        If Not existingTables.Contains("tbl_LDSNDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_LDSNDataQVS", "ldsn", "ldsn"))
        End If
        If Not existingTables.Contains("tbl_NRCANDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_NRCANDataQVS", "nrcan", "nrcan"))
        End If
        If Not existingTables.Contains("tbl_SPAINDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_SPAINDataQVS", "ngi", "spain"))
        End If
        If Not existingTables.Contains("tbl_TAIWDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_TAIWDataQVS", "taiw", "taiw"))
        End If
        If Not existingTables.Contains("tbl_TURKDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_TURKDataQVS", "turk", "turk"))
        End If
        If Not existingTables.Contains("tbl_USGSDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_USGSDataQVS", "usgs", "usgs"))
        End If
        If Not existingTables.Contains("tbl_UTAHDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_UTAHDataQVS", "utah", "uu"))
        End If
        If Not existingTables.Contains("tbl_WASHDataQVS") Then
            listOfQueries.Add(CreateQVSTable("tbl_WASHDataQVS", "wash", "uw"))
        End If
        If Not existingTables.Contains("tbl_AIDProblemPairs") Then
            listOfQueries.Add(AIDProblemPairsTable)
        End If
        If Not existingTables.Contains("tbl_PermNet") Then
            listOfQueries.Add(PermNetTable)
        End If
        ' With an empty queue, no connection is opened and only "Nothing to do." is logged.
        If listOfQueries.Count > 0 Then
            Using connection As New SqlCeConnection(strDatabase)
                connection.Open()
                Try
                    ' Start a local transaction.
                    transaction = connection.BeginTransaction(IsolationLevel.ReadCommitted)
                    ' Create the SqlCeCommand object, and enlist in the transaction.
                    Dim cmd As New SqlCeCommand()
                    cmd.Connection = connection
                    cmd.Transaction = transaction

                    ' Create and execute the table creation command.
                    For Each strCmdText In listOfQueries
                        cmd.CommandText = strCmdText
                        ' A failing statement jumps to the Catch before Commit, so the tables
                        ' queued before it are not committed either.
                        cmd.ExecuteNonQuery()
                    Next

                    ' Commit the transaction.
                    transaction.Commit(CommitMode.Immediate)

                Catch ex As Exception
                    ' The box does not say which table failed, and the form still closes when
                    ' control returns to cmdCreateDB_Click.
                    MessageBox.Show("An error occurred adding one or more tables to the database.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
        Else
            AddMessage("Nothing to do.")

        End If
    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, because Timer1_Tick reads the flag on its single tick
    ''' to choose between the interactive and silent paths.
    ''' </summary>
    Public Property AutoDeleteCreate() As Boolean
        Get
            Return m_bDeleteDatabaseCreateNewSilent
        End Get
        Set(ByVal NewValue As Boolean)
            m_bDeleteDatabaseCreateNewSilent = NewValue
        End Set
    End Property


    Private Sub FCompactCreate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim b As Color
        Dim f As Color
        b = Me.BackColor
        f = Me.ForeColor
        ' The colours are passed to CreateColourValue and then written back, so whatever values b
        ' and f hold afterwards become the form's colours.
        CreateColourValue(b, f)
        Me.ForeColor = f
        Me.BackColor = b
        ' Starting the timer instead of working here lets Load finish and the form appear before
        ' any database work begins.
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Disabled first so the handler runs only once. The work below can take a long time, and
        ' DoEvents in AddMessage would otherwise let further ticks arrive.
        Timer1.Enabled = False

        If Not Me.m_bDeleteDatabaseCreateNewSilent Then
            ' On the interactive path, a found database makes backup available and ticked by
            ' default. Without one, only Create New is preselected and no backup line is shown.
            If MGeneral.CompactDatabaseExists() Then
                m_bDatabaseExists = True
                Me.chkBackup.Enabled = True
                Me.chkBackup.Checked = True
            Else
                Me.optCreateNew.Checked = True
            End If
            ReWriteMessages()
        Else
            ' Silent path: delete any existing file, lock the controls to Create New, then create
            ' the database and tables directly, so the user makes no choices.
            m_bLoading = True
            Try
                If My.Computer.FileSystem.FileExists(Config.ApplicationDataFolder & "\qdcdata.sdf") Then
                    My.Computer.FileSystem.DeleteFile(Config.ApplicationDataFolder & "\qdcdata.sdf")
                End If
                m_bDatabaseExists = False
                Me.optCreateNew.Enabled = True
                Me.optCreateNew.Checked = True
                Me.optReplaceMissing.Enabled = False
                Me.chkBackup.Checked = False
                Me.chkBackup.Enabled = False
                ' Disabled because the silent run is driven from here, not from cmdCreateDB_Click.
                Me.cmdCreateDB.Enabled = False
                ReWriteMessages()
                Dim bOK As Boolean
                Dim gCounter As Short
                Dim strDatabase As String = ""

                ' Same connection options as CreateCompactDatabase, pointed at the file deleted
                ' above.
                strDatabase = "Data Source=" & Config.ApplicationDataFolder & "\qdcdata.sdf;" & _
                    "Encrypt Database=False;" & _
                    "Max Database Size=4091;" & _
                    "Persist Security Info=False;" & _
                    "Max Buffer Size=1024;" & _
                    "Password='';"

                gCounter = 0
                bOK = False

                Try
                    'Create the database
                    Dim se As New SqlServerCe.SqlCeEngine(strDatabase)
                    se.CreateDatabase()
                    AddMessage("Database created. Now creating tabkes.")
                    gCounter += 1
                    'Now create the tabkes
                    bOK = CreateDatabaseTables(strDatabase)
                    ' A failed table build removes the new file and reports Cancel. When the form
                    ' is shown with ShowDialog, setting DialogResult closes it and hands the value
                    ' to the caller.
                    If Not bOK Then
                        'Delete database
                        My.Computer.FileSystem.DeleteFile(Config.ApplicationDataFolder & "\qdcdata.sdf")
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Catch ex As Exception
                    ' The inner handler covers creation and table building, the outer one covers
                    ' the initial delete, and both end with Cancel.
                    MessageBox.Show("Unable to complete the automated proceedure. An error occurred: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel

                End Try
            Catch ex As Exception
                MessageBox.Show("Unable to complete the automated proceedure. An error occurred: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Try
            ' Cleared after either outcome, since both Catch blocks fall through to this point.
            m_bLoading = False
        End If

    End Sub

    ''' <summary>
    ''' Handles both option buttons, so switching from one to the other raises it twice, once for
    ''' the unchecked button and once for the checked one; each pass just rebuilds the list.
    ''' </summary>
    Private Sub optCreateNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCreateNew.CheckedChanged, optReplaceMissing.CheckedChanged
        If Me.m_bLoading Then
            'Do nothing
        Else
            ReWriteMessages()
        End If
    End Sub
End Class
