' Converts a SAC seismic recording into a 16-bit mono WAVE file from a Windows form. Loading reads
' the binary header into labels and streams every data value into a temporary file of 8-byte
' records, each the value followed by its running time in seconds. Optional stages then rewrite
' that file under the same name through a swap file: mean removal, clipping and normalisation, in
' that order. After that the graph is drawn from it. Writing the wave reads the same temporary
' file back, scales each value by the volume setting and emits it as a Short after a fixed 44-byte
' header. Control changes only flag the temporary file as stale, and the refresh button or wave
' creation reruns the load.
Imports QVSData
#Region " Imports List "

Imports System.IO
Imports QVSInformation
Imports QVSMapping
Imports QVSCR
Imports System.Text
Imports System.Math
Imports ZedGraph
Imports DASMsgDialog
Imports QVSConfiguration
Imports QVSEventsHandler
Imports ICSharpCode.SharpZipLib
Imports System.Runtime.InteropServices

#End Region
Imports System.ComponentModel
Namespace Global.CynoZa
''' <summary>
''' Form holding the state shared by the load, processing and wave-writing steps. Each stage works
''' on the temporary file named in SingleData or a BatchData entry, so that entry must be filled
''' before LoadFile runs.
''' </summary>
Public Class FLoadSeismo

#Region " Private Variables "

    ''' <summary>
    ''' Assigned only in DrawGraph, so it stays Nothing until a graph has been drawn. ClearForm and
    ''' the single-file naming in CreateWave both depend on that.
    ''' </summary>
    Dim myPane As GraphPane
    ''' <summary>
    ''' Running maximum shown in lblMaxPoint. It starts at 0, so the first positive point replaces
    ''' it; DrawGraph resets it only when the volume slider is above zero.
    ''' </summary>
    Private m_nsngMaxPoint As Single = 0
    ''' <summary>
    ''' Running minimum shown in lblMinPoint. The large start value means the first point below
    ''' 100000 replaces it.
    ''' </summary>
    Private m_nsngMinPoint As Single = 100000
    ''' <summary>
    ''' Incoming sample rate, 1 / delta from the header. A delta of 0.01 seconds gives 100.
    ''' CreateWave compares the chosen output rate with it.
    ''' </summary>
    Private m_ndblIncomingHertz As Double = 0

    ''' <summary>
    ''' Batch entries. BatchNumber 0 always means SingleData, so batch code indexes from 1, and
    ''' entry 1 also gathers the totals and the temp file when files are concatenated.
    ''' </summary>
    Private BatchData As BatchedFiles() 'Holds the data for a batch processing on the wave file
    ''' <summary>
    ''' The entry used whenever BatchNumber is 0: file location, temp file name, and the counts and
    ''' sum gathered by LoadSac.
    ''' </summary>
    Private SingleData As BatchedFiles  'A single set can now be moved to the batch files structure.

    ''' <summary>
    ''' Time in seconds given to the next sample written by LoadSac. A non-batched load resets it to
    ''' zero, while batch loads leave it running, so concatenated files continue along one time
    ''' axis.
    ''' </summary>
    Private grSeconds As Decimal = New Decimal
    ''' <summary>
    ''' Sample interval in seconds taken from the first header value. LoadSac adds it to grSeconds
    ''' after every sample.
    ''' </summary>
    Private deltams As Decimal = New Decimal
    ''' <summary>
    ''' Set from configuration in the Load handler and flipped by tsbtnGraph; when False, LoadFile
    ''' skips DrawGraph.
    ''' </summary>
    Private m_bMakeGraph As Boolean = True
    ''' <summary>
    ''' Set from configuration in the Load handler and flipped by tsbtnWaveAuto; GetDataFile passes
    ''' it on as AutoCreateWave so the wave is written straight after a load.
    ''' </summary>
    Private m_bAutoWave As Boolean = False

    ''' <summary>
    ''' CreateWave offers to raise any single-file output rate below this value up to it.
    ''' </summary>
    Private m_intLowSampleRateWarning As Integer = 2000 'Sets a low sample rate limit so that 'oops' can be trapped

#End Region

#Region " Structure "

    ''' <summary>
    ''' Used to store file definitions and values when
    ''' batch conversion is taking place
    ''' </summary>
    ''' <remarks></remarks>
    Friend Structure BatchedFiles
        ''' <summary>
        ''' File name alone; LoadFile joins FilePath, a backslash and this name to open the source.
        ''' </summary>
        Friend FileName As String
        Friend FilePath As String
        Friend HzRate As Single
        Friend MaxPoint As Single
        Friend MinPoint As Single
        Friend VolumeProportion As Single 'How many increments does one unit value move up in the output.
        ''' <summary>
        ''' Temp file of value/time Single pairs, 8 bytes per record, which every processing stage
        ''' rewrites under this same name.
        ''' </summary>
        Friend TempFileName As String
        ''' <summary>
        ''' Point count read from the header. ShowTime uses it for the play time, while the data
        ''' loop reads to the end of the file regardless of it.
        ''' </summary>
        Friend TotalFileValuesCount As Integer
        ''' <summary>
        ''' Number of values actually read by LoadSac. Divided into ValueOfPoints it gives the mean
        ''' removed by AdjustPointValues, and it sizes the WAVE data chunk.
        ''' </summary>
        Friend CountedValues As Integer
        Friend IsSAC As Boolean
        Friend HertzReset As Boolean
        Friend ValueOfPoints As Single 'Holds the accumulated value of the wave points.
    End Structure

#End Region

#Region " Load of Screen "

    ''' <summary>
    ''' Clears the single-file entry before a new selection, so ShowTime and DetermineNeedsRefresh
    ''' see an empty FileName until a file is chosen. CountedValues and ValueOfPoints are left alone
    ''' because LoadSac overwrites both for a single file.
    ''' </summary>
    Private Sub ResetSingleData()
        SingleData.FileName = ""
        SingleData.FilePath = ""
        SingleData.HzRate = 0
        SingleData.MaxPoint = 100000
        SingleData.MinPoint = 0
        SingleData.TempFileName = ""
        SingleData.TotalFileValuesCount = 0
        SingleData.IsSAC = False

    End Sub

#Region " Toolbar / Menu "

    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a notice first, then opens the external help page. A failure to launch is reported in
    ''' a message box rather than thrown.
    ''' </summary>
    Private Sub tsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click

        MessageBox.Show("The help page is currently from Seismology In Schools but is basically the same.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Try
            LaunchUrlOrDocument("http://sac-audio-help.example/convert-sac-to-sound/")
        Catch ex As Exception
            MessageBox.Show("Oops! Something went wrong! [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#End Region

#Region " Main - Load / Adjust "

    ''' <summary>
    ''' Toolbar load: asks for a SAC file and optionally remembers its folder. It then fills
    ''' SingleData and runs the whole load pipeline with BatchNumber 0.
    ''' </summary>
    Private Sub GetDataFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLoadData.Click
        Dim batch As Boolean
        Dim writeAudio As Boolean
        Dim sResult As String = ""
        Dim ceButton As Boolean
        Dim sFileLocn As String
        Dim success As Boolean = False
        Dim folderLocation As String
        Dim fResult As FFileSelectDialog

        'Reset all variables here

        batch = m_bAutoWave 'High level var to keep compatibility with old code.
        ceButton = False
        sResult = ""
        sFileLocn = ""

        ' Starts a fresh selection with one empty batch slot and cleared single-file data, so a
        ' cancelled dialog leaves no stale file name behind.
        fResult = New FFileSelectDialog 'Use this as standard now for reading
        ReDim BatchData(0)
        ResetSingleData()

        With fResult
            folderLocation = SeismoFolderLocation
            ' The remembered folder is applied only when it is non-blank, so the dialog otherwise
            ' keeps its own default.
            If folderLocation.Trim > "" Then .InitialFolder = SeismoFolderLocation
            .SetToSAC()
            .ShowDialog()
            ' A blank or whitespace-only selection counts as a cancel, and sResult stays empty.
            If .SelectedFile().Trim > "" Then
                sResult = .SelectedFile
                'The new user variable should have a higher preference than the configparameters.vb values
                If .SaveFolderName Then
                    ' The folder is stored in configuration, and the in-memory
                    ' SeismoFolderLocation is updated only if that write reported success.
                    success = Config.SetParameterForID(EnumSets.PValues.filesDefaultSeismoFolder, NameFromPathAndFilename(sResult, True))
                    If success Then SeismoFolderLocation = NameFromPathAndFilename(sResult, True)
                End If
            End If
        End With

        If sResult.Trim > "" Then
            ' Temp file in the user's Documents folder named with today's date. Every load on the
            ' same day reuses the same name, and LoadSac opens it with FileMode.Create, so a new
            ' load overwrites the previous temp data.
            SingleData.TempFileName = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\TempFile_" & Today.ToString("yyyyMMdd") & "_01.bin"
            SingleData.FilePath = NameFromPathAndFilename(sResult, True)
            SingleData.FileName = NameFromPathAndFilename(sResult, False)
            ' Marks the source as SAC so LoadFile takes the LoadSac branch.
            SingleData.IsSAC = True
            ' Batched False and BatchNumber 0 route everything through SingleData; the auto-wave
            ' setting decides whether CreateWave follows at once.
            LoadDataFile(False, batch, False, False, 0)
        End If
    End Sub

    Private Sub tsbtnRefreshCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRefreshCurrent.Click
        ' Reruns the full pipeline from the original file with the current checkbox and slider
        ' values, overwriting the temp file; CreateWave triggers this through PerformClick when
        ' the data is stale.
        LoadDataFile(False, False, True)
    End Sub

    ''' <summary>
    ''' The three overloads only forward to LoadFile, filling Concatenating and BatchNumber with
    ''' False and 0 when omitted.
    ''' </summary>
    Private Sub LoadDataFile(ByVal Batched As Boolean, ByVal AutoCreateWave As Boolean, ByVal Refreshing As Boolean)
        LoadFile(Batched, AutoCreateWave, Refreshing, False, 0)
    End Sub

    Private Sub LoadDataFile(ByVal Batched As Boolean, ByVal AutoCreateWave As Boolean, ByVal Refreshing As Boolean, ByVal Concatenating As Boolean)
        LoadFile(Batched, AutoCreateWave, Refreshing, Concatenating, 0)
    End Sub

    Private Sub LoadDataFile(ByVal Batched As Boolean, ByVal AutoCreateWave As Boolean, ByVal Refreshing As Boolean, ByVal Concatenating As Boolean, ByVal BatchNumber As Integer)
        LoadFile(Batched, AutoCreateWave, Refreshing, Concatenating, BatchNumber)
    End Sub

    ''' <summary>
    ''' Runs one load: pick the source and temp file, read the SAC data, then remove the mean, clip,
    ''' normalise and graph as the checkboxes ask, updating labels and buttons. Each stage returns
    ''' False on failure, which stops the later stages and clears the form. When Concatenating, only
    ''' the raw read happens, and the processing stages are left for a later call.
    ''' </summary>
    Private Sub LoadFile(ByVal Batched As Boolean, ByVal AutoCreateWave As Boolean, ByVal Refreshing As Boolean, ByVal Concatenating As Boolean, ByVal BatchNumber As Integer)
        Dim Proceed As Boolean = True
        Dim fileName As String = ""
        Dim tempFileName As String = ""
        Dim avmean As Single = 0
        Dim ClipAt As Double = 0
        Dim IsRaw As Boolean = False
        Dim aMessage As DialogResult = DialogResult.Cancel
        Dim TotalElements As Integer = 0

        'Reset all variables here
        If Not Batched Then
            ' Single loads take every setting from SingleData and may question the user; the batch
            ' branch below asks nothing.
            fileName = SingleData.FilePath & "\" & SingleData.FileName
            tempFileName = SingleData.TempFileName
            IsRaw = SingleData.IsSAC
            ' Restarting the time base makes the first sample of a new single load sit at time
            ' zero.
            grSeconds = New Decimal
            deltams = New Decimal

            'If clipping and the adjust mean are turned off then for obviously positive data then we may only get the top 
            'part of the increasing wave! Advise the user of this and possibly reset.
            If chkClipIncoming.Checked And Not chkAdjustOffset.Checked Then
                ' Yes turns mean removal on, No carries on unchanged, and Cancel aborts before any
                ' file is touched.
                aMessage = MessageBox.Show("With clipping enabled and adjustment of the vertical offset disabled you may find that only the upper part of the waveform is clipped if the majority of the incoming values are positive." & vbCrLf & vbCrLf & "Would you like to enable the vertical adjustment? (Cancel will stop the import)", AppTitle, MessageBoxButtons.YesNoCancel)
                Select Case aMessage
                    Case Windows.Forms.DialogResult.Yes
                        chkAdjustOffset.Checked = True
                    Case Windows.Forms.DialogResult.Cancel
                        Exit Sub
                End Select
            End If

            If chkClipIncoming.Checked Then
                'Warn the user if the incoming clip rate is below 3000
                If nudClipping.Value < 3000 Then
                    ' Clip levels under 3000 need confirmation; answering No aborts the load.
                    ' ClipAt stays 0 when clipping is off, but ClipPoints is only called when the
                    ' box is checked.
                    If (MessageBox.Show("Your incoming clip rate is set to " & nudClipping.Value.ToString & ". Are you sure you want to use such a low clipping rate?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then Exit Sub
                End If
                ClipAt = Convert.ToSingle(nudClipping.Value)
            End If

        Else
            ' Batch loads use the clip level as it stands, without the low-value prompt.
            ClipAt = Convert.ToSingle(nudClipping.Value)
            fileName = BatchData(BatchNumber).FilePath & "\" & BatchData(BatchNumber).FileName
            ' When concatenating, every file appends into entry 1's temp file, so the sequence
            ' becomes one continuous record.
            If Concatenating Then
                tempFileName = BatchData(1).TempFileName
            Else
                tempFileName = BatchData(BatchNumber).TempFileName
            End If
            IsRaw = BatchData(BatchNumber).IsSAC
        End If

        ' Both buttons stay disabled until every stage has succeeded, so stale or partial data
        ' can't be exported or refreshed midway.
        tsbtnOutputCSV.Enabled = False
        tsbtnRefreshCurrent.Enabled = False

        Try
            pbarWrite.Visible = True
            Me.Cursor = Cursors.WaitCursor
            ' The form is cleared for single loads, for any non-concatenating batch item, and for
            ' the first concatenated file; it is left alone only for the second and later
            ' concatenated files.
            If BatchNumber = 0 Then
                ClearForm()
            ElseIf BatchNumber = 1 And Concatenating Then
                ClearForm()
            ElseIf Not Concatenating Then
                ClearForm()
            End If
            Application.DoEvents()

            ' For a non-SAC source nothing is read, and Proceed stays True.
            If Not IsRaw Then
                'Reserve this as a possibility for the future
            Else

                Proceed = LoadSac(fileName, tempFileName, Concatenating, BatchNumber)

                ' Picks which count to show: the single entry, the batch item itself, or the
                ' running total held in entry 1 once a second or later file has been concatenated.
                If BatchNumber = 0 Then
                    lblDataElements.Text = SingleData.CountedValues.ToString
                ElseIf Not Concatenating Then
                    lblDataElements.Text = BatchData(BatchNumber).CountedValues.ToString
                ElseIf BatchNumber = 1 Then
                    lblDataElements.Text = BatchData(BatchNumber).CountedValues.ToString
                Else 'If it is the second or later file then adjust the total value.
                    BatchData(1).CountedValues += BatchData(BatchNumber).CountedValues
                    lblDataElements.Text = BatchData(1).CountedValues.ToString
                End If

            End If

            If Proceed Then
                ' The processing stages and final UI updates run only when not concatenating,
                ' because each stage rewrites the whole temp file.
                If Not Concatenating Then
                    If chkAdjustOffset.Checked Then
                        'Perform the average adjustment of the incoming datapoints.
                        If BatchNumber = 0 Then
                            ' Mean rounded to a whole number, e.g. a sum of 1200 over 400 points
                            ' gives 3, which is subtracted from every value. Math.Round rounds
                            ' halves to even, so 2.5 becomes 2.
                            avmean = Math.Round(SingleData.ValueOfPoints / SingleData.CountedValues)
                        Else
                            avmean = Math.Round(BatchData(BatchNumber).ValueOfPoints / BatchData(BatchNumber).CountedValues)
                        End If
                        ' Mean removal must come before clipping, because ClipPoints clips
                        ' symmetrically around zero and an offset wave would lose only one side.
                        Proceed = AdjustPointValues(tempFileName, avmean)
                    End If
                    If Proceed Then
                        ' Clipping comes before normalisation, so normalisation scales against the
                        ' clipped peak rather than a removed spike.
                        If chkClipIncoming.Checked Then Proceed = ClipPoints(tempFileName, ClipAt)
                        If Proceed Then
                            If chkNormalise.Checked Then Proceed = NormaliseWave(tempFileName)
                            If Proceed Then
                                ' The graph is skipped in batch runs and when graphing is switched
                                ' off, so myPane may still be Nothing afterwards.
                                If Not Batched AndAlso m_bMakeGraph Then Proceed = DrawGraph(tempFileName)
                                If Proceed Then
                                    lblMaxPoint.Text = m_nsngMaxPoint.ToString
                                    lblMinPoint.Text = m_nsngMinPoint.ToString
                                    tsbtnOutputCSV.Enabled = True
                                    tsbtnRefreshCurrent.Enabled = True
                                    If BatchNumber = 0 Then
                                        If SingleData.HertzReset Then
                                            MessageBox.Show("The output rate (Hz) selected was lower than the Hz of the file. It has been reset.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    Else
                                        If BatchData(BatchNumber).HertzReset Then
                                            MessageBox.Show("The output rate (Hz) selected was lower than the Hz of the file. It has been reset.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End If
                                    ' Play time is shown only for single loads, since ShowTime
                                    ' reads SingleData.
                                    If BatchNumber = 0 Then ShowTime()
                                End If
                            End If
                        End If
                    End If
                    pbarWrite.Visible = False
                    Me.Cursor = Cursors.Default
                End If
                ' The stale-data marker is hidden after any load that succeeded, including a
                ' concatenation step.
                lblNeedsRefresh.Visible = False 'Reset when refreshing
            End If
            Application.DoEvents()
            ' On failure the form is cleared and wave creation is disabled, so a partly processed
            ' temp file cannot be written out.
            If Not Proceed Then
                ClearForm()
                cmdCreateWave.Enabled = False
                pbarWrite.Visible = False
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                cmdCreateWave.Enabled = True
            End If

            ' Auto-creation is skipped while concatenating, because the combined temp file is not
            ' finished until the last file is appended.
            If AutoCreateWave And Not Concatenating Then Call CreateWave(BatchNumber)

        Catch exp As Exception
            ' Any exception not handled in a stage, including a failure to open the source in
            ' LoadSac, ends here and leaves the form cleared.
            MessageBox.Show("Sorry, something went wrong! [" & exp.Message & " - Source: " & exp.Source & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ClearForm()
            Me.pbarWrite.Visible = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region " SAC and Viewing code "

    ''' <summary>
    ''' Reads one SAC file: the header fields go to the labels and the header count to the data
    ''' entry, then every data value is written to TempFile with its time. The header reads total
    ''' 632 bytes, so the data loop starts at byte 632 and runs to the end of the file. Returns
    ''' False when a read fails, after reporting it. The caller then removes the mean using the
    ''' count and sum stored here.
    ''' </summary>
    Private Function LoadSac(ByVal FileName As String, ByVal TempFile As String, ByVal Concatenating As Boolean, ByVal BatchNumber As Integer) As Boolean
        Dim RA() As Byte
        Dim counter As Integer = 0  'byte counter
        Dim Stillcan As Boolean = True
        Dim DoByteSwap As Boolean = False
        Dim a1t As Integer = 0
        Dim deltatime As New Decimal
        Dim midval As Single = 0
        Dim headerDate As DateTime
        Dim headerCount As Integer = 0
        Dim Counted As Integer = 0
        ' Falls to exactly zero as the header reads below consume their 4 + 120 + 12 + 144 + 20 +
        ' 16 + 4 + 120 + 4 + 156 + 8 + 8 + 16 bytes.
        Dim startBytesToRemove As Integer = 632 'This trick is to put in a bytecount and just let it know where it is up to
        'so that we don't overkill the file in a loop
        Dim Floater As Single
        Dim BinR As BinaryReader
        Dim ByteOut As BinaryWriter
        Dim tempdeltams As Decimal
        Dim maxw As Single = 0
        Dim FileEnd As Long

        'Open a file to write it to
        Dim OutFile As FileStream
        ' Create starts a new temp file, and Append adds this file's records after those of the
        ' earlier concatenated files.
        If Not Concatenating Then
            OutFile = New FileStream(TempFile, FileMode.Create)
        Else
            OutFile = New FileStream(TempFile, FileMode.Append)
        End If

        ByteOut = New BinaryWriter(OutFile)
        Dim Instream As FileStream = Nothing
        ' If the source cannot be opened, the temp writer is closed first and the exception is
        ' rethrown to LoadFile's handler.
        Try
            Instream = New FileStream(FileName, FileMode.Open, FileAccess.Read)
        Catch
            ByteOut.Close()
            Throw
        End Try
        BinR = New BinaryReader(Instream) 'put the streamreader into the binaryreader
        ' FileEnd counts the bytes still unread; every read below subtracts its size, so the data
        ' loop knows when the file is exhausted.
        FileEnd = BinR.BaseStream.Length()

        Try

            pbarWrite.Visible = True
            Me.Cursor = Cursors.WaitCursor
            ClearForm()
            Application.DoEvents()

            'Get delta FIRST or system assumes it is the value of the first data point!
            Floater = BinR.ReadSingle
            tempdeltams = GetLittleEndianSng(Floater)
            'If the byte-swapped delta is zero or negative the file is already in native byte order,
            'otherwise every header and data value has to be byte-swapped.
            If tempdeltams <= 0 Then
                ' deltams is Decimal, so the Single converts here. 1 / deltams then gives the
                ' incoming rate, e.g. a delta of 0.02 gives 50 Hz.
                deltams = Floater
            Else
                deltams = tempdeltams
                DoByteSwap = True
            End If
            lblDeltaValue.Text = (1 / deltams).ToString & " Hz"
            m_ndblIncomingHertz = Convert.ToDouble(1 / deltams)
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4
            'convert it to an array instead of reading each line.
            RA = BinR.ReadBytes(120)
            FileEnd = FileEnd - 120
            startBytesToRemove = startBytesToRemove - 120
            'Deg lat
            If DoByteSwap Then
                ' Latitude, longitude and elevation are read from consecutive 4-byte floats at
                ' bytes 124, 128 and 132.
                midval = GetLittleEndianSng(BinR.ReadSingle)
            Else
                midval = BinR.ReadSingle
            End If
            lblLatitude.Text = midval.ToString("0.0000")
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4
            'deg Long
            If DoByteSwap Then
                midval = GetLittleEndianSng(BinR.ReadSingle)
            Else
                midval = BinR.ReadSingle
            End If
            lblLongitude.Text = midval.ToString("0.0000")
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4
            'Elev
            If DoByteSwap Then
                midval = GetLittleEndianSng(BinR.ReadSingle)
            Else
                midval = BinR.ReadSingle
            End If
            lblElevation.Text = midval.ToString("0.0000")
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4
            ' Skips ahead to byte 280, where the five integer time fields start.
            RA = BinR.ReadBytes(144)
            FileEnd = FileEnd - 144
            startBytesToRemove = startBytesToRemove - 144

            'Header Time date info - Y, D, HR, MIN, S
            If DoByteSwap Then
                ' Year at byte 280; DateSerial starts the date at 1 January of that year.
                a1t = GetLittleEndianInt32(BinR.ReadInt32)
            Else
                a1t = BinR.ReadInt32
            End If
            headerDate = DateSerial(a1t, 1, 1)
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4

            If DoByteSwap Then
                a1t = GetLittleEndianInt32(BinR.ReadInt32)
            Else
                a1t = BinR.ReadInt32
            End If
            ' The second field is a day of the year, so one is subtracted, e.g. day 32 gives 1
            ' January plus 31 days, which is 1 February.
            headerDate = headerDate.AddDays(a1t - 1) 'adjust for being one day out ;)
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4

            If DoByteSwap Then
                a1t = GetLittleEndianInt32(BinR.ReadInt32)
            Else
                a1t = BinR.ReadInt32
            End If
            headerDate = headerDate.AddHours(a1t)
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4

            If DoByteSwap Then
                a1t = GetLittleEndianInt32(BinR.ReadInt32)
            Else
                a1t = BinR.ReadInt32
            End If
            headerDate = headerDate.AddMinutes(a1t)
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4

            If DoByteSwap Then
                a1t = GetLittleEndianInt32(BinR.ReadInt32)
            Else
                a1t = BinR.ReadInt32
            End If
            headerDate = headerDate.AddSeconds(a1t)
            ' The date is assigned through the current culture's date format. CreateWave later
            ' parses this text back.
            lblDataDate.Text = headerDate
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4

            ' Skips the 16 bytes after the seconds field, moving the stream to byte 316, where the
            ' point count sits.
            RA = BinR.ReadBytes(16)
            FileEnd = FileEnd - 16
            startBytesToRemove = startBytesToRemove - 16

            If DoByteSwap Then
                ' Stored for ShowTime only; the data loop below does not use this count.
                headerCount = GetLittleEndianInt32(BinR.ReadInt32)
            Else
                headerCount = BinR.ReadInt32
            End If
            If BatchNumber = 0 Then
                SingleData.TotalFileValuesCount = headerCount
            Else
                BatchData(BatchNumber).TotalFileValuesCount = headerCount
            End If

            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4
            ' Skips to byte 440, where the station text starts.
            RA = BinR.ReadBytes(120)
            FileEnd = FileEnd - 120
            startBytesToRemove = startBytesToRemove - 120

            'STA
            RA = BinR.ReadBytes(4)
            ' Only the first 4 of the 8 station bytes are used, and they are not trimmed.
            lblStation.Text = Chr(RA(0)) & Chr(RA(1)) & Chr(RA(2)) & Chr(RA(3))
            FileEnd = FileEnd - 4
            startBytesToRemove = startBytesToRemove - 4
            RA = BinR.ReadBytes(156)
            FileEnd = FileEnd - 156
            startBytesToRemove = startBytesToRemove - 156
            'component
            RA = BinR.ReadBytes(8)
            ' The component field starts at byte 600 and the network field at 608; only the first
            ' four characters of each are kept, with spaces trimmed.
            lblComponent.Text = Trim(Chr(RA(0)) & Chr(RA(1)) & Chr(RA(2)) & Chr(RA(3)))
            FileEnd = FileEnd - 8
            startBytesToRemove = startBytesToRemove - 8
            'network
            RA = BinR.ReadBytes(8)
            lblNet.Text = Trim(Chr(RA(0)) & Chr(RA(1)) & Chr(RA(2)) & Chr(RA(3)))
            FileEnd = FileEnd - 8
            startBytesToRemove = startBytesToRemove - 8
            ' After these 16 bytes the stream sits at byte 632, the first data value.
            RA = BinR.ReadBytes(16)
            FileEnd = FileEnd - 16
            startBytesToRemove = startBytesToRemove - 16

            'Read the data points and write each with its time
            Do
                ' Each value becomes one 8-byte record, value then time. With a delta of 0.01 the
                ' times run 0, 0.01, 0.02 and so on, continuing from grSeconds when batch files
                ' are concatenated.
                If DoByteSwap Then
                    midval = GetLittleEndianSng(BinR.ReadSingle)
                Else
                    midval = BinR.ReadSingle
                End If

                ByteOut.Write(midval)
                ' Running sum of the raw values; LoadFile divides it by the count to get the mean.
                maxw += midval 'accumulated to work out the average value
                ByteOut.Write(System.Convert.ToSingle(grSeconds))
                Counted += 1
                'Incremental DELTA change in here.
                grSeconds = grSeconds + deltams
                FileEnd = FileEnd - 4
            Loop Until FileEnd < 4
            ' Counts and sums are stored per entry; concatenated files add theirs to entry 1 so
            ' the mean covers the whole sequence.
            If BatchNumber = 0 Then
                SingleData.CountedValues = Counted
                SingleData.ValueOfPoints = maxw
            Else
                If Not Concatenating Then
                    BatchData(BatchNumber).CountedValues = Counted
                    BatchData(BatchNumber).ValueOfPoints = maxw
                Else
                    BatchData(1).CountedValues += Counted
                    BatchData(1).ValueOfPoints += maxw
                End If
            End If
        Catch ex As Exception
            ' The message includes how many values were read before the failure.
            MessageBox.Show("An error occurred loading the file " & vbCrLf & vbCrLf & FileName & vbCrLf & vbCrLf & "Message: " & ex.Message & " [" & ex.Source & "]" & vbCrLf & vbCrLf & "Element last processed = " & Counted.ToString, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Stillcan = False
        Finally
            ' The streams are closed whether or not the read succeeded, which releases the temp
            ' file for the next stage.
            BinR.Close()
            ByteOut.Close()
            OutFile.Dispose()
            Instream.Dispose()

        End Try

        Return Stillcan

    End Function

    ''' <summary>
    ''' Function used to correct the byte order in the SAC files
    ''' after transmission.
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLittleEndianInt32(ByVal value As Int32) As Int32
        ' Always reverses the byte order; the decision to call it is made by LoadSac through
        ' DoByteSwap.
        Return swapByteOrderInt32(value)
    End Function

    ''' <summary>
    ''' Function used to correct the byte order in the SAC files
    ''' after transmission.
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetLittleEndianSng(ByVal value As Single) As Single
        Return swapByteOrderSng(value)
    End Function

    ''' <summary>
    ''' Moves each of the four bytes to the opposite end, e.g. &amp;H11223344 becomes
    ''' &amp;H44332211. And binds tighter than Or, so each shift is masked before the parts are
    ''' joined.
    ''' </summary>
    Private Function swapByteOrderInt32(ByVal value As Int32) As Int32
        Return ( _
            (value >> 24) And &HFF Or _
            (value >> 8) And &HFF00 Or _
            (value << 8) And &HFF0000 Or _
            (value << 24) And &HFF000000)
    End Function

    ''' <summary>
    ''' Gets the four bytes of the float, reverses them and rebuilds a Single, the floating-point
    ''' counterpart of swapByteOrderInt32.
    ''' </summary>
    Private Function swapByteOrderSng(ByVal value As Single) As Single
        Dim fBytes() As Byte
        fBytes = BitConverter.GetBytes(value)
        Array.Reverse(fBytes, 0, fBytes.Length)
        Return BitConverter.ToSingle(fBytes, 0)
    End Function

    ''' <summary>
    ''' This procedure merely moves the tempfiles around so that 
    ''' loading in can not take place from the same file without
    ''' overwriting or accessing the same file. The files can cross
    ''' anywhere necessary.
    ''' </summary>
    ''' <param name="TempFileName"></param>
    ''' <returns>A string value containing the swap file name
    ''' to be renamed by any function calling it</returns>
    ''' <remarks></remarks>
    Private Function SwapFiles(ByVal TempFileName As String) As String
        Dim TempFile As String = ""

        ' The swap file always sits beside the temp file under a fixed name, so only one stage can
        ' use it at a time. Any leftover copy is deleted first because RenameFile throws when the
        ' target name already exists.
        TempFile = NameFromPathAndFilename(TempFileName, True) & "\qdtf.bin"

        If My.Computer.FileSystem.FileExists(TempFile) Then
            My.Computer.FileSystem.DeleteFile(TempFile)
        End If

        ' RenameFile takes only the new name, not a path, so the file stays in its folder; the
        ' caller then reads from the returned path and writes a new file under the original name.
        My.Computer.FileSystem.RenameFile(TempFileName, "qdtf.bin")
        Return TempFile
    End Function

    ''' <summary>
    ''' Adjusts the values to the required average offset.
    ''' </summary>
    ''' <param name="TempFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AdjustPointValues(ByVal TempFileName As String, ByVal AverageValue As Single) As Boolean
        'Load in the file as a Single.
        'Adjust the waveform average value

        Dim success As Boolean = True
        Dim Newtime As Single = 0
        Dim Newwave As Single = 0
        Dim Filesize As Long
        Dim outfilestring As String = ""
        Dim tWrongFile As String = ""

        outfilestring = TempFileName 'the 'original' file name is always the final file no matter what stage we are at.
        Newtime = 0
        Newwave = 0
        Filesize = 0

        'Change the names of the files not the content!
        tWrongFile = SwapFiles(TempFileName)

        ' After the rename the data lives in the swap file; this stage writes a new file under the
        ' original name, so later stages and CreateWave keep using the same path.
        Dim FileInstream As FileStream = Nothing
        Dim OutStream As FileStream = Nothing
        Try

            FileInstream = New FileStream(tWrongFile, FileMode.Open)
            Dim bReader As BinaryReader = New BinaryReader(FileInstream)
            Filesize = bReader.BaseStream.Length()

            OutStream = New FileStream(outfilestring, FileMode.Create)
            Dim bWriter As BinaryWriter = New BinaryWriter(OutStream)

            Do
                Newwave = bReader.ReadSingle
                Newtime = bReader.ReadSingle
                ' Each record is 8 bytes; the loop ends when fewer than 4 bytes remain.
                Filesize = Filesize - 8
                ' Only the value moves; the time is copied unchanged. With a mean of 75, a value
                ' of 80 becomes 5 and one of 60 becomes -15.
                Newwave -= AverageValue
                bWriter.Write(Newwave)
                bWriter.Write(Newtime)
            Loop Until Filesize < 4

            bWriter.Close()
            bReader.Close()
            FileInstream.Dispose()
            OutStream.Dispose()

            Application.DoEvents()

            ' The swap file is deleted only after both streams are closed. On an exception the
            ' function returns False, and LoadFile then clears the form and disables wave
            ' creation.
            My.Computer.FileSystem.DeleteFile(tWrongFile)

        Catch ex As Exception
            If FileInstream IsNot Nothing Then FileInstream.Dispose()
            If OutStream IsNot Nothing Then OutStream.Dispose()
            MessageBox.Show("Failed in the AdjustPointsValues routine." & ex.Message & " [Source: " & ex.Source & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            success = False
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Function will clip the values if required. Presumably trying to
    ''' catch false spikes in the original data.
    ''' </summary>
    ''' <param name="TempFileName"></param>
    ''' <param name="ClipValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ClipPoints(ByVal TempFileName As String, ByVal ClipValue As Single) As Boolean
        'Load in the file as a Single.

        Dim success As Boolean = True
        Dim Newtime As Single = 0
        Dim Newwave As Single = 0
        Dim Filesize As Long
        Dim outfilestring As String = ""
        Dim tWrongfile As String = ""

        ' Same swap-and-rewrite pattern as AdjustPointValues, with the original name always
        ' holding the result.
        outfilestring = TempFileName
        Newtime = 0
        Newwave = 0
        Filesize = 0

        'Flip the file
        tWrongfile = SwapFiles(TempFileName)

        Dim FileInstream As FileStream = Nothing
        Dim OutStream As FileStream = Nothing
        Try
            FileInstream = New FileStream(tWrongfile, FileMode.Open)
            Dim bReader As BinaryReader = New BinaryReader(FileInstream)
            Filesize = bReader.BaseStream.Length()

            OutStream = New FileStream(outfilestring, FileMode.Create)
            Dim bWriter As BinaryWriter = New BinaryWriter(OutStream)

            'Clip the wave and remove some of the spikes in the waveform for a better deal.
            Application.DoEvents()
            Do
                Newwave = bReader.ReadSingle
                Newtime = bReader.ReadSingle
                Filesize = Filesize - 8
                ' Symmetric clip: with a clip level of 3000, 4500 becomes 3000, -5000 becomes
                ' -3000 and 1200 is unchanged.
                If Newwave < -ClipValue Then
                    Newwave = -ClipValue
                ElseIf Newwave > ClipValue Then
                    Newwave = ClipValue
                End If
                bWriter.Write(Newwave)
                bWriter.Write(Newtime)
            Loop Until Filesize < 4
            bWriter.Close()
            bReader.Close()
            FileInstream.Dispose()
            OutStream.Dispose()
            Application.DoEvents()
            ' The swap file is removed once the rewritten file is closed; any failure before this
            ' returns False instead.
            My.Computer.FileSystem.DeleteFile(tWrongfile)

        Catch ex As Exception
            If FileInstream IsNot Nothing Then FileInstream.Dispose()
            If OutStream IsNot Nothing Then OutStream.Dispose()
            MessageBox.Show("Failed in the ClipPoints routine." & ex.Message & " [Source: " & ex.Source & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            success = False
        End Try

        Return success

    End Function

    ''' <summary>
    ''' NormalisedWave will alter the size of the values so that the highest value set will be 1.00 
    ''' This WILL only happen if normalisation is set.
    ''' </summary>
    ''' <param name="TempFileName"></param>
    ''' <returns>Should return as successful if not altered at all!</returns>
    ''' <remarks></remarks>
    Private Function NormaliseWave(ByVal TempFileName As String) As Boolean
        'Load in the file as a Single.
        'Do a once through just to find out what the highest value is/was
        'Reload the file and change the wave by the appropriate amount
        Dim success As Boolean
        Dim waveval As Single
        Dim waveMax As Single = 0
        Dim waveMin As Single = 100000
        Dim deltatime As Single
        Dim pointrecord As Single
        Dim counterpos As Single
        Dim outfilestring As String = ""
        Dim Filesize As Long
        Dim tWrongfile As String = ""

        success = True
        outfilestring = TempFileName
        'Init variables
        waveval = 0
        waveMin = 100000
        waveMax = 0
        deltatime = 0
        pointrecord = 0
        counterpos = 0
        Filesize = 0

        Dim FileInstream As FileStream = Nothing
        Dim redFileInstream As FileStream = Nothing
        Dim RedOutStream As FileStream = Nothing
        Try
            ' The first pass reads the temp file in place, before any rename, to find the extreme
            ' values; a failure here leaves the temp file untouched.
            FileInstream = New FileStream(TempFileName, FileMode.Open)
            Dim bReader As BinaryReader = New BinaryReader(FileInstream)
            Filesize = bReader.BaseStream.Length()

            'Pre evaluation
            Do
                waveval = bReader.ReadSingle
                deltatime = bReader.ReadSingle
                If waveval > waveMax Then
                    waveMax = waveval
                End If
                If waveval < waveMin Then
                    waveMin = waveval
                End If
                Filesize = Filesize - 8
            Loop Until Filesize < 4
            bReader.Close()
            FileInstream.Dispose()

            'Ignore sign of figure!
            Dim SetMax As Single
            'If the absolute of the minimum is greater than the absolute of the maximum then set it to the absolute of the minimum
            If Abs(waveMin) > Abs(waveMax) Then SetMax = Abs(waveMin) Else SetMax = Abs(waveMax)
            ' The swap happens only after the first pass has succeeded, so the renamed file is
            ' needed only for the rewrite.
            Application.DoEvents()
            tWrongfile = SwapFiles(TempFileName) 'Put this here cos this is the point at which the disaster could occur
            Try
                redFileInstream = New FileStream(tWrongfile, FileMode.Open)
                Dim redReader As BinaryReader = New BinaryReader(redFileInstream)
                Filesize = redReader.BaseStream.Length()
                RedOutStream = New FileStream(outfilestring, FileMode.Create)
                Dim RedbWriter As BinaryWriter = New BinaryWriter(RedOutStream)

                waveMin = 100000
                waveMax = 0

                'Full Evaluation
                Do
                    waveval = redReader.ReadSingle
                    deltatime = redReader.ReadSingle
                    Filesize = Filesize - 8
                    ' Every value is divided by the largest magnitude found. For example, a
                    ' minimum of -200 and a maximum of 150 give 200, so -200 becomes -1 and 150
                    ' becomes 0.75.
                    waveval = waveval / SetMax

                    If waveval > waveMax Then
                        waveMax = waveval
                    End If
                    If waveval < waveMin Then
                        waveMin = waveval
                    End If
                    RedbWriter.Write(waveval)
                    RedbWriter.Write(deltatime)
                Loop Until Filesize < 4

                redReader.Close()
                RedbWriter.Close()
                redFileInstream.Dispose()
                RedOutStream.Dispose()
                Application.DoEvents()

                My.Computer.FileSystem.DeleteFile(tWrongfile)
            Catch ex As Exception
                If redFileInstream IsNot Nothing Then redFileInstream.Dispose()
                If RedOutStream IsNot Nothing Then RedOutStream.Dispose()
                MessageBox.Show("Failed in the NormaliseWave routine." & ex.Message & " [Source: " & ex.Source & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                success = False
            End Try
        Catch ex As Exception
            ' Reached when the first pass fails. The swap has not happened yet, so only the reader
            ' stream needs closing.
            If FileInstream IsNot Nothing Then FileInstream.Dispose()
            MessageBox.Show("Failed in the NormaliseWave routine." & ex.Message & " [Source: " & ex.Source & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            success = False
        End Try

        Return success

    End Function

    ''' <summary>
    ''' Draws the graph using the temp file
    ''' </summary>
    ''' <param name="TempFile">File to get data from</param>
    ''' <returns>Boolean if it failed</returns>
    ''' <remarks></remarks>
    Private Function DrawGraph(ByVal TempFile As String) As Boolean
        Dim counter As Integer = 0
        Dim pointrecord As Double
        Dim temppoint As Double = 0
        Dim counterpos As Double = 0
        Dim Graphlooper As Integer = 0

        Dim sx As Integer
        Dim sy As Integer
        Dim bitinst As Integer = 0
        Dim waveMax As Single
        Dim waveMin As Single = 100000
        Dim waveval As Single
        Dim tempcounterpos As Integer = 0
        Dim pointswap As Boolean
        Dim adjustValue As Boolean
        Dim saver As Boolean
        Dim Filesize As Long
        Dim lastpoint As Single = 0
        Dim lastcounter As Single = Nothing
        Dim Success As Boolean = True

        counter = 0
        waveMin = 100000
        waveMax = 0
        bitinst = 8
        waveval = 0
        Dim Infile As FileStream = Nothing
        Try
            ' The pane is taken from the control here, which is what makes myPane non-Nothing for
            ' ClearForm and CreateWave.
            myPane = zgrphWave.GraphPane
            ' The title uses the label text set by LoadSac, so the date appears in the current
            ' culture's format.
            myPane.Title.Text = lblStation.Text & " " & lblDataDate.Text
            myPane.XAxis.Title.Text = "Seconds"
            myPane.YAxis.Title.Text = "Value"
            ' The running max and min are reset only when the volume slider is above zero; at zero
            ' they carry over from earlier loads.
            If tbarVolume.Value > 0 Then
                m_nsngMinPoint = 100000
                m_nsngMaxPoint = 0
            End If

            Dim PointList As New PointPairList
            Dim CurveLine As LineItem

            Dim BinRed As BinaryReader
            Infile = New FileStream(TempFile, FileMode.Open)
            BinRed = New BinaryReader(Infile)
            Dim datacount As Long
            datacount = BinRed.BaseStream.Length()

            Do
                pointrecord = BinRed.ReadSingle
                counterpos = BinRed.ReadSingle
                datacount = datacount - 8
                'Add the point and counter pos to the data points.

                If Not chkProportional.Checked Then
                    ' Without the proportional option the raw processed value is plotted, so the
                    ' graph does not depend on the volume slider.
                    PointList.Add(counterpos, pointrecord)

                    If pointrecord > m_nsngMaxPoint Then
                        m_nsngMaxPoint = pointrecord
                    ElseIf pointrecord < m_nsngMinPoint Then
                        m_nsngMinPoint = pointrecord
                    End If
                Else 'Draw values as proportional values - Original upto revision 1598
                    If tbarVolume.Value = 0 Then
                        PointList.Add(counterpos, pointrecord)

                        If pointrecord > m_nsngMaxPoint Then
                            m_nsngMaxPoint = pointrecord
                        ElseIf pointrecord < m_nsngMinPoint Then
                            m_nsngMinPoint = pointrecord
                        End If
                    Else
                        ' In proportional mode the value is scaled as CreateWave will scale it,
                        ' e.g. 0.5 with volume 4 plots as 2000.
                        Dim NewRec = pointrecord * (tbarVolume.Value * 1000)
                        PointList.Add(counterpos, NewRec)

                        If NewRec > m_nsngMaxPoint Then
                            m_nsngMaxPoint = NewRec
                        ElseIf NewRec < m_nsngMinPoint Then
                            m_nsngMinPoint = NewRec
                        End If
                    End If
                End If

            Loop Until datacount < 4

            BinRed.Close()
            Infile.Dispose()

            'Now add the data 
            CurveLine = myPane.AddCurve("Data", PointList, Color.Red, SymbolType.None)
            CurveLine.Line.Width = 1

            'Copy pane to the zedgraph
            zgrphWave.AxisChange()
            zgrphWave.Invalidate()

        Catch ex As Exception
            If Infile IsNot Nothing Then Infile.Dispose()
            MessageBox.Show("Failed in the DrawGraph routine." & ex.Message & " [Source: " & ex.Source & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ClearForm()
            Success = False
        End Try

        Return Success
    End Function

#End Region

#Region " Form Procedures "

    ''' <summary>
    ''' Blanks every header and result label and drops the drawn curve. If no graph was drawn,
    ''' myPane is Nothing, and the exception is swallowed by the empty Catch after the labels are
    ''' already cleared.
    ''' </summary>
    Private Sub ClearForm()
        Try
            lblComponent.Text = ""
            lblDataDate.Text = ""
            lblDataElements.Text = ""
            lblDeltaValue.Text = ""
            lblElevation.Text = ""
            lblLatitude.Text = ""
            lblLongitude.Text = ""
            lblNet.Text = ""
            lblStation.Text = ""
            lblPlayTime.Text = ""
            lblMaxPoint.Text = ""
            lblMinPoint.Text = ""

            'Dispose of any incoming graph
            If myPane.CurveList.Count > 0 Then
                ' Only the first curve is removed, since DrawGraph adds one per load.
                myPane.CurveList.Remove(myPane.CurveList(0))
                zgrphWave.AxisChange()
                zgrphWave.Invalidate()
            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " Complete the package by writing out the file "

    ''' <summary>
    ''' Writes the single-file wave, then starts the external audio editor if that box is checked.
    ''' CreateWave clears m_strLastWaveWritten at its start and sets it only on success, so a cancel
    ''' or failure skips the launch.
    ''' </summary>
    Private Sub CreateWaveFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateWave.Click
        CreateWave(0)
        If chkLaunchAudacity.Checked AndAlso m_strLastWaveWritten > "" Then
            LaunchAudacity()
        End If
    End Sub

    ''' <summary>
    ''' Full path of the last wave written successfully; LaunchAudacity passes it to the editor.
    ''' </summary>
    Dim m_strLastWaveWritten As String = ""

    ''' <summary>
    ''' Chooses the output rate and the wave file name, then writes the WAVE header and one Short
    ''' per temp record. For BatchFileNumber 0 it works on SingleData and may prompt the user; batch
    ''' numbers use their BatchData entry silently. Temp files are deleted afterwards, always in
    ''' batch mode and only by configuration for a single file.
    ''' </summary>
    Private Sub CreateWave(ByVal BatchFileNumber As Integer)
        Dim split() As String
        Dim DeleteTempFiles As Boolean
        Dim BinW As BinaryWriter
        Dim waveval As Single = 0
        Dim sacDate As DateTime
        Dim charVal As String = ""
        Dim i As Integer
        Dim FileAudioNameSoundOrig As String = ""
        Dim FileAudioNameSound As String = ""
        Dim FileAudioTempName As String = ""
        Dim waveFolder As String = ""
        Dim loopertxt As String = ""
        Dim tWaveFileName As String = ""
        Dim counter As Integer = 1
        Dim BitsPerSample As Short = 0
        Dim BytesPerSample As Short = 0
        Dim HeaderInteger As Integer = 0
        Dim HeaderShort As Short = 0
        Dim outofreach As Integer = 0
        Dim moved As Boolean = False
        Dim ErrorCount As Integer = 0
        Dim TempFile As String = ""
        Dim messageout As String = ""
        Dim spsMessage As String = ""
        Dim Success As Boolean = True
        Dim infoFileName As String = ""
        Dim SampleRateAdjust As Integer = 0

        ' Decides whether the single-file temp data is deleted after a successful write.
        DeleteTempFiles = MGeneral.Config.GetParameterForID(EnumSets.PValues.audioDeleteTempFiles)
        'Establish which file number we are reading and only update if batchfilenumber = 0. Otherwise we're in a loop!
        If BatchFileNumber = 0 Then
            ' Stale settings force a refresh first, so the wave is built from a temp file
            ' processed with the current options.
            If lblNeedsRefresh.Visible Then
                tsbtnRefreshCurrent.PerformClick()
                lblNeedsRefresh.Visible = False 'make sure it is hidden again!
            End If
        End If

        waveFolder = WaveFolderLocation
        m_strLastWaveWritten = ""

        If BatchFileNumber = 0 Then
            'Decide the sample rate to be used here
            If Convert.ToInt32(nudSampleRate.Value) < m_intLowSampleRateWarning Then
                ' Writing at exactly the recording's own rate asks for confirmation, and Cancel
                ' ends without writing anything.
                If Convert.ToDouble(nudSampleRate.Value) = m_ndblIncomingHertz Then
                    If MessageBox.Show("This will create a wave file at the original sample rate of " & m_ndblIncomingHertz & ". This may be completely inaudible." & vbCrLf & vbCrLf & "This level (original recording speed) may cause your player problems. It is only any use for identifying sounds riding on the base wave." & vbCrLf & vbCrLf & "Click 'OK' to use this sample rate or 'Cancel' to exit back to the screen.", AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    ' The incoming rate is a Double, so it is rounded to a whole number here.
                    SampleRateAdjust = m_ndblIncomingHertz
                Else
                    'Put up a message box and ask if they want to adjust to the minimum level. If not then they should live with the consequences of their action to enter a low level!!!
                    If MessageBox.Show("The sample rate of " & nudSampleRate.Value.ToString & " is below your threshhold rate of " & m_intLowSampleRateWarning & " samples per second." & vbCrLf & vbCrLf & "Do you wish to change the rate to your threshhold rate?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' The control is updated as well, so the saved SampleRate and ShowTime
                        ' match the rate actually used.
                        SampleRateAdjust = m_intLowSampleRateWarning
                        nudSampleRate.Value = m_intLowSampleRateWarning
                    Else
                        SampleRateAdjust = Convert.ToInt32(nudSampleRate.Value)
                    End If
                End If
            Else
                SampleRateAdjust = Convert.ToInt32(nudSampleRate.Value)
            End If
        Else
            'Decide the sample rate to be used here
            SampleRateAdjust = Convert.ToInt32(nudSampleRate.Value)
        End If

        'Assign a filename and foldername
        If BatchFileNumber > 0 Then
            ' The batch name comes from the dot-separated source file name. Fields 1 to 5 are read
            ' as year, day of year, hour, minute and second, and fields 6, 7 and 9 go into the
            ' name.
            split = BatchData(BatchFileNumber).FileName.Split(".")
            FileAudioNameSound = "Batch_" & split(6) & "_" & split(7) & "_" & split(9)
            sacDate = CType("1/1/" & split(1), DateTime)
            ' Day of year minus one, as in LoadSac.
            sacDate = sacDate.AddDays(split(2) - 1)
            sacDate = sacDate.AddHours(split(3))
            sacDate = sacDate.AddMinutes(split(4))
            sacDate = sacDate.AddSeconds(split(5))
            ' Batch names end in the rate and "Hz"; single-file names below end in "sps".
            FileAudioNameSound = FileAudioNameSound & "_" & sacDate.ToString("yyyyMMdd-HHmmss") & "_" & SampleRateAdjust.ToString & "Hz"
            'This is the batch file if batchfilenumber is >0.
            FileAudioNameSoundOrig = FileAudioNameSound
            ' Finds an unused name. If Name.wav exists it tries Name_0001.wav, then Name_0002.wav,
            ' and so on.
            Do
                If My.Computer.FileSystem.FileExists(waveFolder & "\" & FileAudioNameSoundOrig & ".wav") Then
                    FileAudioNameSoundOrig = FileAudioNameSound & "_" & Format(counter, "0000")
                    counter += 1
                Else
                    FileAudioNameSound = FileAudioNameSoundOrig
                    Exit Do
                End If
            Loop
            tWaveFileName = waveFolder & "\" & FileAudioNameSound & ".wav"
            FileAudioTempName = BatchData(BatchFileNumber).TempFileName
        Else 'The Batch file number is 0 - so this is not a batch file or the first of a batch file
            Dim SAVE_AUDIO As SaveFileDialog
            Dim useThis As Boolean

            ' When no graph has been drawn, myPane is Nothing and the current time is used in the
            ' name instead of the header date.
            If myPane Is Nothing Then
                FileAudioNameSound = lblNet.Text & "_" & lblStation.Text & "_" & lblComponent.Text & "_" & Now.ToString("yyyyMMdd-HHmmss") & "_" & SampleRateAdjust.ToString & "sps"
            Else
                ' The date label holds the current file's header date. Its text came from the same
                ' culture's DateTime-to-String conversion, so the parse round-trips.
                FileAudioNameSound = lblNet.Text & "_" & lblStation.Text & "_" & lblComponent.Text & "_" & CType(lblDataDate.Text, DateTime).ToString("yyyyMMdd-HHmmss") & "_" & SampleRateAdjust.ToString & "sps"
            End If
            FileAudioNameSoundOrig = FileAudioNameSound
            Do
                If My.Computer.FileSystem.FileExists(waveFolder & "\" & FileAudioNameSoundOrig & ".wav") Then
                    FileAudioNameSoundOrig = FileAudioNameSound & "_" & Format(counter, "0000")
                    counter += 1
                Else
                    FileAudioNameSound = FileAudioNameSoundOrig
                    Exit Do
                End If
            Loop

            ' Cancelling the dialog leaves tWaveFileName empty, so nothing below is written.
            With SaveFileDialog1
                .AddExtension = True
                .FileName = FileAudioNameSound
                .Filter = "WAVE files (*.wav)|*.wav"
                .DefaultExt = "wav"

                .InitialDirectory = waveFolder
                If .ShowDialog() = DialogResult.OK Then
                    tWaveFileName = .FileName
                End If

            End With

            ' The single-file wave reads the same temp file that the processing stages rewrote.
            FileAudioTempName = SingleData.TempFileName
        End If

        If tWaveFileName.Trim > "" Then

            Me.Cursor = Cursors.WaitCursor
            ' The Load handler fixes cboBits at "16", which gives BytesPerSample = 2. BlockAlign,
            ' ByteRate and the data size all use BytesPerSample, while each sample is written as a
            ' 2-byte Short, so BytesPerSample must stay 2 for the header to match the data.
            BitsPerSample = CType(Me.cboBits.SelectedItem, Short)
            BytesPerSample = CType((BitsPerSample / 8) * 1, Short)
            ' FileMode.Create overwrites an existing file of that name, which the save dialog may
            ' have picked.
            BinW = New BinaryWriter(System.IO.File.Open(tWaveFileName, FileMode.Create))
            'We are wanting to write out this as a wave file not raw.
            Try
                pbarWrite.Visible = True
                Application.DoEvents()
                'WAV header follows:
                'WAVE_ID
                Dim WAVE_ID As Byte() = New Byte() {82, 73, 70, 70} '= RIFF
                ' The header fields follow in fixed order, and BinaryWriter writes Integer and
                ' Short values little-endian. The header is 44 bytes before the samples start.
                BinW.Write(WAVE_ID)

                'CHUNK_SIZE
                If BatchFileNumber = 0 Then
                    ' Written as the data bytes plus 36, with one 2-byte Short per counted value.
                    ' For example, 1000 samples give 2036.
                    HeaderInteger = (SingleData.CountedValues * BytesPerSample) + 36
                Else
                    HeaderInteger = (BatchData(BatchFileNumber).CountedValues * BytesPerSample) + 36
                End If
                BinW.Write(HeaderInteger)      'CHUNK_SIZE (the total datalength above plus 36)

                'FORMAT
                WAVE_ID = New Byte() {87, 65, 86, 69}       'WAVE
                BinW.Write(WAVE_ID)                 'FORMAT   "WAVE"
                WAVE_ID = New Byte() {102, 109, 116, 32}    'fmt 
                BinW.Write(WAVE_ID)                 'Subchunk1ID   "fmt "

                'SUBCHUNK_1_SIZE
                HeaderInteger = 16             'Subchunk1Size
                BinW.Write(HeaderInteger)      'Subchunk1Size

                'AUDIO_FORMAT
                HeaderShort = 1                   'AudioFormat - PCM = 1 (Linear quantization. Values other than 1 = compression)
                BinW.Write(HeaderShort)           'AudioFormat

                'NRO_OF_CHANNELS
                HeaderShort = 1                   'NumChannels  (Mono = 1, Stereo = 2, etc.)
                BinW.Write(HeaderShort)       'NumChannels

                'SAMPLE_RATE
                BinW.Write(SampleRateAdjust)       'SampleRate

                'BYTE_RATE
                HeaderInteger = SampleRateAdjust * BytesPerSample    'ByteRate  == SampleRate * NumChannels * BitsPerSample / 8              
                ' Mono, so ByteRate is rate times bytes per sample, e.g. 8000 times 2 gives 16000.
                BinW.Write(HeaderInteger)

                'BLOCK_ALIGN
                BinW.Write(BytesPerSample)      'BlockAlign

                'BITS_PER_SAMPLE (BitsPerSample) 
                HeaderShort = 16                       '16 bit sound
                ' Written as the constant 16 rather than BitsPerSample, so it agrees with the
                ' 2-byte Shorts written below.
                BinW.Write(HeaderShort)                   'BIT_PER_SAMPLE

                'SUBCHUNK_2_ID
                WAVE_ID = New Byte() {100, 97, 116, 97}     'DATA
                BinW.Write(WAVE_ID)     '"data" marker

                'SUBCHUNK_2_SIZE
                'size_data = (NrOfSamples * numchnnls * bits/8)
                If BatchFileNumber = 0 Then
                    ' Data chunk size from the count LoadSac stored, e.g. 1000 samples give 2000
                    ' bytes.
                    HeaderInteger = SingleData.CountedValues * BytesPerSample
                Else
                    HeaderInteger = BatchData(BatchFileNumber).CountedValues * BytesPerSample
                End If

                BinW.Write(HeaderInteger)      'Subchunk2Size


                'DATA
                waveval = 0
                charVal = ""
                outofreach = 0    'Counts the number of bytes that exceed the lowser or upper limits.
                Dim BinRead As BinaryReader
                Dim infiled As FileStream
                Dim FileEnd As Long
                Dim adjustWave As Short = 0
                Dim tx As String = ""
                Dim replayhtml As New StringBuilder
                Dim filesequence As Integer = 0
                Dim castFailed As Boolean = False
                Dim CastPoint As Short = 0
                Dim ctext As String = ""

                ' The volume slider becomes a gain, e.g. volume 5 multiplies every value by 5000;
                ' at zero the values are cast as they are.
                If tbarVolume.Value > 0 Then
                    adjustWave = CType(tbarVolume.Value * 1000, Short)
                Else
                    adjustWave = 0
                End If

                ' The sample stream reads the temp records in the order LoadSac wrote them.
                infiled = New FileStream(FileAudioTempName, FileMode.Open)
                BinRead = New BinaryReader(infiled)
                FileEnd = BinRead.BaseStream.Length

                'WRITE OUT FILE HERE AND FILL IT FROM THE ORIGINAL STREAM
                Do
                    waveval = BinRead.ReadSingle
                    ' The time half of each record is read only to keep the 8-byte records
                    ' aligned, and it is discarded.
                    charVal = BinRead.ReadSingle
                    FileEnd = FileEnd - 8
                    castFailed = False
                    'Protect integer from blowing out because of additions made.
                    Try
                        'A set increase of whatever the user has selected, centred on zero.
                        If adjustWave > 0 Then
                            ' A normalised 0.6 at gain 5000 becomes 3000. The conversion to Short
                            ' rounds to the nearest value and throws beyond the Short range, which
                            ' the Catch below counts.
                            CastPoint = CType(waveval * adjustWave, Short)
                        Else
                            CastPoint = CType(waveval, Short)
                        End If
                        ' Limits each sample to -32700 to 32500.
                        If CastPoint < -32700 Then CastPoint = -32700
                        If CastPoint > 32500 Then CastPoint = 32500
                    Catch exp As Exception
                        ' A value that cannot be converted is not written and is counted, which
                        ' later brings up the suspect-file warning.
                        ErrorCount += 1
                        castFailed = True
                    End Try

                    If Not castFailed Then
                        Try
                            BinW.Write(CastPoint)
                        Catch ex As Exception
                            ErrorCount += 1
                        End Try
                    End If

                    ' Yielding after every sample keeps the form responsive during long writes.
                    Application.DoEvents()

                Loop Until FileEnd < 4

                BinW.Close()
                BinRead.Close()
                infiled.Dispose()

                pbarWrite.Visible = False
                Application.DoEvents()

                ' The volume, rate and folder used are remembered for the next wave.
                AmplitudeSetting = tbarVolume.Value
                SampleRate = Convert.ToInt32(nudSampleRate.Value)
                WaveFolderLocation = NameFromPathAndFilename(tWaveFileName, True)

                Me.Cursor = Cursors.Default

                ' Set only after the data has been fully written; the launch check in
                ' CreateWaveFile depends on it.
                m_strLastWaveWritten = tWaveFileName

                ' On any conversion error the temp file is kept and only the warning is shown.
                If ErrorCount > 0 Then
                    MessageBox.Show("Some bytes were not written to the file due to an error in conversion. This file should be considered as suspect!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else

                    If BatchFileNumber = 0 Then
                        ' Once the temp file is deleted the form is cleared and wave creation is
                        ' disabled, because nothing is left to write.
                        If DeleteTempFiles Then
                            My.Computer.FileSystem.DeleteFile(FileAudioTempName)
                            ClearForm()
                            messageout = "Audio file completed. Temp files have been removed. [Use settings to change this behaviour.]"
                            cmdCreateWave.Enabled = False
                        Else
                            messageout = "Audio file completed."
                        End If
                        MessageBox.Show(messageout, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' Batch temp files are always deleted after a clean write.
                        My.Computer.FileSystem.DeleteFile(FileAudioTempName)
                        ClearForm()
                    End If
                End If

            Catch exp As Exception
                ' The writer is closed and the last-written path cleared, so the editor is not
                ' started for this file.
                BinW.Close()
                MessageBox.Show("An error occurred: " & exp.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                pbarWrite.Visible = False
                Me.Cursor = Cursors.Default
                Application.DoEvents()
                m_strLastWaveWritten = ""
            End Try

        End If

    End Sub

#End Region

#Region " Form Load "

    ''' <summary>
    ''' Sets the fixed bit depth and channel choices, then restores the auto-wave, graphing, volume,
    ''' rate and echo settings from configuration. A failed configuration read falls back to manual
    ''' wave and graphing on.
    ''' </summary>
    Private Sub FLoadSeismo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim autoWave As Boolean = True
        Dim boolDefault As Boolean = False

        'Initial settings of screen and questions asked of user.
        MGeneral.CreateColourValue(Me.BackColor, Me.ForeColor)
        cboBits.SelectedIndex = 1
        cboBits.Enabled = False
        cboChannels.SelectedIndex = 0
        cboChannels.Enabled = False 'Mono only

        Try
            ' An unreadable or unconvertible setting falls back to manual wave creation.
            boolDefault = CType(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.audioAutoWave), Boolean)
        Catch ex As Exception
            boolDefault = False
        End Try

        If boolDefault Then
            tsbtnWaveAuto.Text = "Wave Auto"
            m_bAutoWave = True
        Else
            tsbtnWaveAuto.Text = "Wave Manual"
            m_bAutoWave = False
        End If

        Try
            ' Despite its name, autoWave holds the graphing setting, and it defaults to on when
            ' the read fails.
            autoWave = CType(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.audioGraphing), Boolean)
        Catch ex As Exception
            autoWave = True
        End Try

        If autoWave Then
            tsbtnGraph.Text = "Graph ON"
            m_bMakeGraph = True
        Else
            tsbtnGraph.Text = "Graph OFF"
            m_bMakeGraph = False
        End If

        Try
            ' A stored value outside a control's range makes the assignment throw. The remaining
            ' assignments are then skipped, and those controls keep their designer values.
            tbarVolume.Value = MGeneral.AmplitudeSetting
            nudSampleRate.Value = MGeneral.SampleRate
            'This is the remembered value
            nudEchoOffset.Value = CType(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.audioDefaultEchoOffset), Decimal)
        Catch ex As Exception
            'Do nothing here 
        End Try

    End Sub

    Private Sub cmdClipHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClipHelp.Click
        Dim Ahelp As String = ""
        Ahelp = "The wave forms in the SAC/SAC-ACSII files can often have huge spikes + or -. Whilst these will not normally affect the final file, you may want to remove them if they are 'noise'" & vbCrLf & vbCrLf
        Ahelp = Ahelp & "You should run the file without clipping first. Clipping may lose wave integrity if a large EQ data is included in the data file."
        MessageBox.Show(Ahelp, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#Region " Show Clipped information "

    ''' <summary>
    ''' Handles the click only to show or hide the clipping note; the separate CheckedChanged
    ''' handler marks the data as stale.
    ''' </summary>
    Private Sub chkClipIncoming_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClipIncoming.Click
        If chkClipIncoming.Checked Then
            lblClipped.Visible = True
        Else
            lblClipped.Visible = False
        End If
    End Sub

    Private Sub chkClipIncoming_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClipIncoming.CheckedChanged
        DetermineNeedsRefresh(False)
    End Sub

#End Region

#End Region

#Region " Dataviewer Button Click "

    ''' <summary>
    ''' Exports the processed single-file temp data as CSV, one "value,time" line per record, so it
    ''' reflects the mean, clip and normalise settings of the last load.
    ''' </summary>
    Private Sub tsbtnOutputCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOutputCSV.Click
        Dim WarnAndProceme As Boolean = False
        Dim filnam As String = "" 'Gets the filename returned from the SaveFileDialog1
        Dim timetext As String = ""
        Dim wavetext As String = ""
        Dim filedig As String = ""
        Dim wiotemp As String = ""                'Holds the temporary Spooling file
        Dim Filesize As Long = 0
        Dim counter As Short = 0                   'As integer
        Dim outofreach As Integer = 0             'Count the number of lines that could not be written.
        Dim BinR As BinaryReader
        Dim infile As FileStream
        Dim sWriter As StreamWriter       'Writer for the CSV output

        With SaveFileDialog1
            .AddExtension = True
            ' filnam is still empty here, so the dialog opens with no suggested name.
            .FileName = filnam
            .Filter = "CSV files (*.csv)|*.csv"
            .DefaultExt = "csv"

            .InitialDirectory = CSVOutputFolder
            If .ShowDialog() = DialogResult.OK Then
                filnam = .FileName
            End If

        End With


        'If not blank then 
        If filnam.Trim > "" Then
            ' The temp file may already have been deleted by CreateWave, so its existence is
            ' checked before reading.
            wiotemp = SingleData.TempFileName
            If Not My.Computer.FileSystem.FileExists(wiotemp) Then
                MessageBox.Show("The processed data is no longer available. Please reload the data file.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            sWriter = New StreamWriter(filnam)

            infile = New FileStream(wiotemp, FileMode.Open)
            BinR = New BinaryReader(infile)
            Filesize = BinR.BaseStream.Length()

            Do
                ' Invariant culture keeps a dot as the decimal mark, so the comma separator stays
                ' unambiguous in every locale.
                wavetext = BinR.ReadSingle.ToString(System.Globalization.CultureInfo.InvariantCulture)
                timetext = BinR.ReadSingle.ToString(System.Globalization.CultureInfo.InvariantCulture)
                Filesize = Filesize - 8
                'add to a file.
                Try
                    sWriter.WriteLine(wavetext & "," & timetext)
                Catch ex As Exception
                    outofreach += 1
                End Try
                Application.DoEvents()
            Loop Until Filesize < 4

            ' Closing the BinaryReader also closes the underlying FileStream, which releases the
            ' temp file.
            sWriter.Close()
            BinR.Close()

            'Remember the last folder used
            CSVOutputFolder = MGeneral.NameFromPathAndFilename(filnam, True)

        End If

    End Sub

#End Region

#Region " Time Code General "

#Region " Hz / Time intervals setting event Changes "

    Private Sub nudSampleRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSampleRate.ValueChanged
        ShowTime()
    End Sub

    ''' <summary>
    ''' Play time is the header's point count divided by the output rate. For example, 720000 points
    ''' at 2000 per second give 360 seconds, shown as "6 mins 00 secs".
    ''' </summary>
    Private Sub ShowTime()
        Dim hdiv As Integer = 0
        Try

            If SingleData.FileName.Trim = "" Then
                lblPlayTime.Text = "No Data"
                Exit Sub
            End If

            If SingleData.TotalFileValuesCount = 0 Then
                lblPlayTime.Text = "No Data"
            Else
                ' Convert.ToInt32 rounds the Decimal quotient to a whole number of seconds,
                ' rounding halves to even.
                hdiv = Convert.ToInt32(SingleData.TotalFileValuesCount / nudSampleRate.Value)
                lblPlayTime.Text = CStr(hdiv \ 60) + " mins " + (hdiv Mod 60).ToString("00") + " secs"
            End If
        Catch ex As Exception
            lblPlayTime.Text = "No Data"
        End Try

    End Sub
#End Region

    Private Sub chkAdjustOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdjustOffset.CheckedChanged
        DetermineNeedsRefresh(False)
    End Sub

    Private Sub chkNormalise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNormalise.CheckedChanged
        DetermineNeedsRefresh(False)
    End Sub


    Private Sub chkProportional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProportional.CheckedChanged
        DetermineNeedsRefresh(False)
    End Sub

    ''' <summary>
    ''' The volume slider passes True because it changes the temp data only through the graph in
    ''' proportional mode; the wave itself applies the volume at write time.
    ''' </summary>
    Private Sub tbarVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarVolume.Scroll
        DetermineNeedsRefresh(True)
    End Sub

    Private Sub nudClipping_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudClipping.ValueChanged
        DetermineNeedsRefresh(False)
    End Sub

#Region " Filter for high sample file data "

    ''' <summary>
    ''' Shows the stale-data marker once a file is loaded. A volume change counts only when
    ''' proportional graphing is on, and any other option always counts. CreateWave then refreshes
    ''' before writing.
    ''' </summary>
    Private Sub DetermineNeedsRefresh(ByVal IsVolume As Boolean)
        'If we have no data then do nothing
        'If we do have data and we change volume with the proportional option then refresh needs to occur
        'If we have data and we change any other then refresh needs to occur.

        Try
            If SingleData.FileName.Trim > "" Then
                If IsVolume Then
                    If chkProportional.Checked Then lblNeedsRefresh.Visible = True
                Else
                    lblNeedsRefresh.Visible = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#Region " Unused sections in here "

    Private Sub Highpass(ByVal ExistingArray() As Double, ByRef ReturnArray() As Double, ByVal dt As Double, ByVal RC As Double)
        Dim n As Integer
        Dim alpha As Double = RC / (RC + dt)
        n = ExistingArray.GetUpperBound(0)

        Dim counter As Integer = 0
        ReDim ReturnArray(n)
        ReturnArray(0) = ReturnArray(0) / ExistingArray(0)

        For counter = 1 To n
            ReturnArray(counter) = ReturnArray(counter) / alpha * ReturnArray(counter - 1) + alpha * (ExistingArray(counter) - ExistingArray(counter - 1))
        Next
    End Sub

#End Region

#End Region

#End Region

    ''' <summary>
    ''' The current state is read from the button text, and the new state is stored in configuration
    ''' as "0" or "1".
    ''' </summary>
    Private Sub tsbtnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGraph.Click
        Dim success As Boolean = False

        If tsbtnGraph.Text.Contains("ON") Then
            tsbtnGraph.Text = "Graph OFF"
            m_bMakeGraph = False
            success = MGeneral.Config.SetParameterForID(EnumSets.PValues.audioGraphing, "0")
        Else
            tsbtnGraph.Text = "Graph ON"
            m_bMakeGraph = True
            success = MGeneral.Config.SetParameterForID(EnumSets.PValues.audioGraphing, "1")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the graph toggle; the stored value is read back by the Load handler into
    ''' m_bAutoWave.
    ''' </summary>
    Private Sub tsbtnWaveAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnWaveAuto.Click
        Dim success As Boolean = False

        If tsbtnWaveAuto.Text.Contains("Manual") Then
            tsbtnWaveAuto.Text = "Wave Auto"
            m_bAutoWave = True
            success = MGeneral.Config.SetParameterForID(EnumSets.PValues.audioAutoWave, "1")
        Else
            tsbtnWaveAuto.Text = "Wave Manual"
            m_bAutoWave = False
            success = MGeneral.Config.SetParameterForID(EnumSets.PValues.audioAutoWave, "0")
        End If

    End Sub

    ''' <summary>
    ''' Starts the external audio editor whose path is stored under AUDACITYLOCN, passing the last
    ''' written wave. If no path is stored, the user is asked once to pick the program, and the
    ''' choice is saved.
    ''' </summary>
    Private Sub LaunchAudacity()
        Dim AudFile As String = ""
        Dim susFile As String = ""
        Dim AFileI As FAudacityInfo
        Dim audacity As String
        Dim objFile As OpenFileDialog
        Dim configp As Object

        'Check if a location has already been put in. If not ask if they want to set one.
        audacity = ""
        AFileI = New FAudacityInfo

        configp = Config.GetParameterForName("AUDACITYLOCN")
        ' The stored value is converted to text, and a blank result means no editor has been
        ' chosen yet.
        audacity = configp.ToString

        If audacity.Trim = "" Then
            AFileI.ShowDialog()
            If AFileI.DialogResult = Windows.Forms.DialogResult.Yes Then
                objFile = New OpenFileDialog
                With objFile
                    .FileName = ""
                    ' The filter lists only executables whose names start with "a".
                    .Filter = "Audacity Exe file (*.exe)|a*.exe"
                    .CheckFileExists = True
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
                    If .ShowDialog() = DialogResult.OK Then
                        audacity = .FileName
                        'Save the settings within config here
                        Config.SetParameterByName("AUDACITYLOCN", audacity)
                        susFile = audacity
                    End If
                End With
            End If
            AFileI.Close()
        Else
            susFile = audacity
        End If

        ' Nothing starts if the user declined, cancelled or the stored path no longer exists.
        If My.Computer.FileSystem.FileExists(susFile) Then
            Try
                If m_strLastWaveWritten > "" Then
                    ' The path is wrapped in double quotes, so a wave path containing spaces
                    ' arrives as one argument.
                    Process.Start(susFile, (Chr(34) & m_strLastWaveWritten & Chr(34)))
                Else
                    Process.Start(susFile)
                End If
            Catch ex As Exception
                MessageBox.Show("Oops! Sorry something went wrong. " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

End Class
End Namespace
