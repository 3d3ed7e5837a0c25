Imports QVSData.MGeneral
Imports DASMsgDialog.CMsgDialog

Public Class ISCollectionForm

    ''' <summary>
    ''' In-memory copy of one row of the ImageCollectPairs table.
    ''' </summary>
    Private Class PairsStruct
        Private m_strPairsName As String
        Private m_strURLtext As String
        Private m_strTargetText As String = ""
        Private m_strTargetFolder As String = ""
        Private m_bYMDSource As Boolean = False
        Private m_bTimedValues As Boolean = False
        Private m_intMinutes As Integer = 1

        Public Property PairName As String
            Get
                Return m_strPairsName
            End Get
            Set(value As String)
                m_strPairsName = value
            End Set
        End Property

        Public Property URLMaskText As String
            Get
                Return m_strURLtext
            End Get
            Set(value As String)
                m_strURLtext = value
            End Set
        End Property

        Public Property YMDSourceFolder As Boolean
            Get
                Return m_bYMDSource
            End Get
            Set(value As Boolean)
                m_bYMDSource = value
            End Set
        End Property

        Public Property TargetMaskText As String
            Get
                Return m_strTargetText
            End Get
            Set(value As String)
                m_strTargetText = value
            End Set
        End Property

        Public Property TargetFolder As String
            Get
                Return m_strTargetFolder
            End Get
            Set(value As String)
                m_strTargetFolder = value
            End Set
        End Property

        Public Property UsesTimedValues As Boolean
            Get
                Return m_bTimedValues
            End Get
            Set(value As Boolean)
                m_bTimedValues = value
            End Set
        End Property

        Public Property TimedInterval As Integer
            Get
                Return m_intMinutes
            End Get
            Set(value As Integer)
                m_intMinutes = value
            End Set
        End Property

        Public Sub New(ByVal PairsName As String, ByVal URLstring As String, ByVal YMDsource As Boolean, ByVal TargetString As String, ByVal TargetFolderName As String, ByVal TimedRun As Boolean, ByVal MinuteInterval As Integer)
            m_strPairsName = PairsName
            m_strURLtext = URLstring
            m_bYMDSource = YMDsource
            m_strTargetText = TargetString
            m_strTargetFolder = TargetFolderName
            m_bTimedValues = TimedRun
            m_intMinutes = MinuteInterval
        End Sub
    End Class

    ''' <summary>
    ''' A new collector is created for each Start; WithEvents moves the MessageUpdate handler to
    ''' each new instance.
    ''' </summary>
    Private WithEvents isc As ImageSeriesCollector = Nothing
    Private listPairs As New List(Of PairsStruct)

    Private Const JS_USA_BASE As String = "http://virga.sfsu.edu/jetstream/jetstream/big/"
    Private Const JS_ATLANTIC_BASE As String = "http://virga.sfsu.edu/jetstream/jetstream_atl/big/"
    Private Const JS_NORHEM_BASE As String = "http://virga.sfsu.edu/jetstream/jetstream_norhem/"
    Private Const JS_PACIFIC_BASE As String = "http://virga.sfsu.edu/jetstream/jetstream_pac/big/"
    Private Const JS_SOHEM_BASE As String = "http://virga.sfsu.edu/jetstream/jetstream_sohem/"
    Private Const JS_YEARMONTH_FORMAT As String = "YYMM"


    Private Sub ViewHelpPage(sender As Object, e As EventArgs) Handles cmdHelp.Click

    End Sub


    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        'Close the form
        Me.Close()

    End Sub

    Private Sub StartCollecting(sender As Object, e As EventArgs) Handles cmdStart.Click

        'Configure the ImageSeriesCollector
        isc = New ImageSeriesCollector

        ' Clear the results of any earlier run so the buttons reflect only this one.
        lstMonitor.Items.Clear()
        cmdErrors.Visible = False
        cmdSavePair.Visible = False

        ' The URL mask is checked first and the target mask only if that passes, so a run reports
        ' a single bad-mask message.
        If ExamineMaskText(0) = True Then
            'the URL mask makes sense so far
            If ExamineMaskText(1) = True Then
                'the target mask makes sense so far
                isc.DatedFileCollectionMask = txtURLMask.Text
                isc.DatedFileTargetMask = txtTargetFileMask.Text
                isc.TargetFolder = txtTargetFolder.Text
                isc.StartDate = dtpStartDate.Value
                isc.EndDate = dtpEndDate.Value
                isc.TargetFileIncludesFolder = chkFolderInTargetFilename.Checked

                'Start collecting files
                Dim response As Boolean = isc.Begin()

                'evaluate the response from the ImageSeriesCollector
                If response = False Then

                    lstMonitor.Items.Insert(0, "FAILED!")
                    cmdErrors.Visible = True

                Else
                    'It worked but
                    'check to see if some images were not collected
                    If isc.FailedCount > 0 Then
                        lstMonitor.Items.Insert(0, "Success but some images not collected.")
                        cmdErrors.Visible = True
                    Else
                        lstMonitor.Items.Insert(0, "Success!")

                    End If

                    ' Saving is offered whenever Begin returns True, even if some images failed.
                    cmdSavePair.Visible = True
                End If
            Else
                'the bad mask is target
                lstMonitor.Items.Insert(0, "Bad Target formation")
            End If
        Else
            'the bad mask is URL
            lstMonitor.Items.Insert(0, "Bad URL formation")
        End If

    End Sub

    Private Sub cmdErrors_Click(sender As Object, e As EventArgs) Handles cmdErrors.Click

        'Show the images the ImageSeriesCollector failed to collect
        MessageBox.Show(String.Join(ControlChars.NewLine, isc.FailedImages), "Failed images", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub isc_MessageUpdate(MessageText As String) Handles isc.MessageUpdate

        'Show updates from ImageSeriesCollector
        lstMonitor.Items.Insert(0, MessageText)
        ' Begin runs on the UI thread, so this lets the list box repaint between messages.
        ' Inserting at index 0 keeps the newest message on top.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Element 0 examines the URL mask; any other value examines the target file mask.
    ''' </summary>
    Private Function ExamineMaskText(ByVal Element As Integer) As Boolean

        'Look at the structure of the mask to ensure it is appropriate
        Dim bAns As Boolean = True
        Dim sTest As String = ""

        'Get the string to examine
        If Element = 0 Then
            'get the url mask
            sTest = txtURLMask.Text
        Else
            'get the target mask
            sTest = txtTargetFileMask.Text
        End If

        ' A mask passes when it is non-blank and holds at least one "{" and one "}" anywhere in
        ' it. For example, "img_{yyyyMMdd}.png" passes and "img.png" fails.
        If sTest.Trim() > "" Then
            If sTest.Contains("{") = True Then
                If sTest.Contains("}") = True Then
                    'the bracketing characters are present so we should be all right                    
                Else
                    'the closing bracket is missing so fail
                    bAns = False
                End If
            Else
                'the opening bracket is missing so fail
                bAns = False
            End If
        Else
            'the string is empty so fail
            bAns = False
        End If

        'return the answer
        Return bAns
    End Function

    Private Sub cmdSelectTarget_Click(sender As Object, e As EventArgs) Handles cmdSelectTarget.Click

        Dim folderPick As New FolderBrowserDialog

        'configure and show the folder dialog
        With folderPick
            .Description = "Select the target folder where the images will be placed."
            ' The dialog always opens at My Documents, not at the folder already typed.
            .SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .ShowNewFolderButton = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtTargetFolder.Text = .SelectedPath
            End If
        End With

    End Sub

    Private Sub LoadSelectedPair(sender As Object, e As EventArgs) Handles cmdLoadPair.Click


        Dim selectData As New FGenSelectList
        Dim ThisList As New List(Of String)
        Dim SelectedPairName As String = ""

        'Load the list of pair names
        For Each p As PairsStruct In listPairs
            ThisList.Add(p.PairName)
        Next
        selectData.ItemsList = ThisList

        selectData.InitialiseValues(True)

        ' An empty result is treated as no selection.
        SelectedPairName = selectData.SelectedListItem

        'evaluate the selection and if it is real,
        'copy the Pair data points to the various controls
        If SelectedPairName > "" Then
            For Each p As PairsStruct In listPairs
                ' The loop does not stop at a match, so if two pairs share a name, the controls
                ' end up holding the last one's values.
                If p.PairName = SelectedPairName Then
                    'This is the one!
                    txtURLMask.Text = p.URLMaskText
                    txtTargetFolder.Text = p.TargetFolder
                    ' A blank stored folder means the target mask carries the folder itself.
                    txtTargetFileMask.Text = p.TargetMaskText

                    'Set target file mask functionality
                    If txtTargetFolder.Text.Trim() = "" Then
                        'only one folder
                        chkFolderInTargetFilename.Checked = True
                    Else
                        'two folders
                        chkFolderInTargetFilename.Checked = False
                    End If

                    'Timed functionality
                    If p.TimedInterval > 0 Then
                        ' nudMinuteSteps accepts only 1 to 60 and throws
                        ' ArgumentOutOfRangeException outside that range; a stored interval of 0
                        ' or less is skipped and leaves the current value.
                        nudMinuteSteps.Value = p.TimedInterval
                    End If

                    If p.YMDSourceFolder = True Then
                        chkYMDFolder.Checked = True
                    Else
                        chkYMDFolder.Checked = False
                    End If

                    If p.UsesTimedValues = True Then
                        ' chkTimed starts disabled, but its Checked state can still be set from
                        ' code.
                        chkTimed.Checked = True
                    Else
                        chkTimed.Checked = False
                    End If

                End If

            Next
        End If

    End Sub

    Private Sub cmdSavePair_Click(sender As Object, e As EventArgs) Handles cmdSavePair.Click

        Dim bAns As Boolean = False
        Dim sName As String = ""
        ' The column list must stay in the same order as the values appended below. Text values
        ' are quoted with embedded quotes doubled, so it's becomes 'it''s'. Booleans go in as 0 or
        ' 1, and Active is 1 so the load query picks the row up.
        Dim sInsertString As New System.Text.StringBuilder("INSERT INTO ImageCollectPairs (PairName, URLMask, YMDSourceFolders, TargetMask, TargetFolder, timed, interval, Active) VALUES (")

        'Query the user for the name of this new entry
        sName = InputBox("Enter the name to use for this pair of URL/Target file data.", "Name for new pair", "")

        ' A blank or cancelled InputBox returns "", and then nothing is saved. The pair joins
        ' listPairs before the insert runs, so it can be loaded this session whatever the insert
        ' returns. nudMinuteSteps.Value is a Decimal narrowed to Integer here.
        If sName.Trim() > "" Then
            'add to the list
            listPairs.Add(New PairsStruct(sName, txtURLMask.Text, chkYMDFolder.Checked, txtTargetFileMask.Text, txtTargetFolder.Text, chkTimed.Checked, nudMinuteSteps.Value))

            'add to the database

            'add the pair name text
            sInsertString.Append("'" & sName.Replace("'", "''") & "',")
            'add the URLmask text
            sInsertString.Append("'" & txtURLMask.Text.Replace("'", "''") & "',")
            'add the YMD URL source folders structure state
            If chkYMDFolder.Checked = False Then
                sInsertString.Append("0,")
            Else
                sInsertString.Append("1,")
            End If
            'add the target file mask text
            sInsertString.Append("'" & txtTargetFileMask.Text.Replace("'", "''") & "',")
            'add the target/yyymm folder name
            sInsertString.Append("'" & txtTargetFolder.Text.Replace("'", "''") & "',")

            'add the timed structure state
            If chkTimed.Checked = False Then
                sInsertString.Append("0,")
            Else
                sInsertString.Append("1,")
            End If

            'add the minute interval for timed operations
            sInsertString.Append(nudMinuteSteps.Value.ToString & ",")

            'add the 'if this is present, it is active bit'
            sInsertString.Append("1)")

            'submit the new pair to the ImageCollectPairs table
            bAns = Config().ExecuteTextQuery(sInsertString.ToString)
            If bAns = False Then
                'there was a problem
                MessageBox.Show("The pair '" & sName & "' could not be saved to the database. It is available only until the program closes.", "Name for new pair", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    Private Sub ISCollectionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Populate the listPairs array, if possible

        'First, declare a datatable to receive results from the database query
        Dim tResult As New DataTable
        Dim dr As DataRow = Nothing
        Dim sQuery As String = ""

        'Query the database for values in the ImageCollectPairs table
        sQuery = "SELECT PairName, URLMask, YMDSourceFolders, TargetMask, TargetFolder, timed, interval FROM ImageCollectPairs WHERE Active = 1 ORDER BY PairName"
        tResult = Config.SelectRowsIntoDataTable(sQuery)

        'Examine for success and if successful, populate
        If Config.ActionSucceeded = True Then
            ' The load button appears whenever the query succeeds, even with zero rows.
            cmdLoadPair.Visible = True

            'step through each row in the datatable and add each one to the listPairs array
            For Each dr In tResult.Rows()
                ' Each column arrives as Object and is converted implicitly to the constructor's
                ' types, so a NULL (DBNull) in any column fails the conversion. Rows come sorted
                ' by PairName, so the pick list is alphabetical.
                listPairs.Add(New PairsStruct(dr("PairName"), dr("URLMask"), dr("YMDSourceFolders"), dr("TargetMask"), dr("TargetFolder"), dr("timed"), dr("interval")))
            Next


        Else
            'the query did not succeed - do nothing
        End If
    End Sub

End Class
