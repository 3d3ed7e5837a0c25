Imports QVSConfiguration

''' <summary>
''' Dialog for one station's network, station, location and channel codes. OK stays disabled until
''' Test has run without an exception.
''' </summary>
Public Class FIRISInput
#Region "Declarations"
    Private m_bPassedTest As Boolean = False
    Private m_strCurrentPlot As String = ""
    Private m_strFilename As String = ""
    Private m_intPicHeight As Integer = 0
    Private m_intPicWidth As Integer = 0
    Private m_intJulianDay As Integer = 0
#End Region

#Region "Properties"
    ''' <summary>
    ''' Return the full path and name for the temporary 
    ''' IRIS plot/seismogram jpg filename
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property FileName As String
        Get
            ' This is the download address built by IRISFile, not the temp path. It stays empty
            ' until a test completes.
            Return m_strFilename
        End Get
    End Property

    ''' <summary>
    ''' Return the unique name for this plot/seismogram
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend ReadOnly Property PlotName As String
        Get
            Return m_strCurrentPlot
        End Get
    End Property
#End Region

#Region "Form Level Events"
    Private Sub cmdOK_Click(sender As Object, e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the address, downloads it to the temp folder and previews it. A failed download shows
    ''' the no-plot image but still enables OK.
    ''' </summary>
    Private Sub TestThePlot(sender As System.Object, e As System.EventArgs) Handles cmdTest.Click
        Dim strFullFile As String = ""
        Dim strTempFolder As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim strPlot As String = ""
        Dim strFullName As String = ""
        Dim intHeight As Integer = 0
        Dim bIsSEED As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            'Get a full filename
            bIsSEED = optSEED.Checked

            ' Must run first, because it sets m_strCurrentPlot, which names the local file below.
            strFullFile = IRISFile()
            'Construct the plot filename.extension, either jpg for plot, png for seismogram
            strPlot = strTempFolder & "\" & m_strCurrentPlot & CStr(IIf(bIsSEED, ".jpg", ".png"))
            If DownloadDataFile(strFullFile, strPlot) Then
                'O.K. 
                picPlot.BackgroundImage = GetPlotPic(strPlot)
                ' The tag holds the plot name of the image shown. It is cleared when the fallback
                ' image is shown.
                picPlot.Tag = m_strCurrentPlot
            Else
                picPlot.BackgroundImage = My.Resources.noplot
                picPlot.Tag = ""
            End If
            m_bPassedTest = True
            cmdOK.Enabled = True
            'Set up the file for return by the FileName property
            m_strFilename = strFullFile
        Catch ex As Exception
            MessageBox.Show("An error occurred getting the plot. Sorry." & vbNewLine & vbNewLine & _
                            ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            m_bPassedTest = False
            cmdOK.Enabled = False
            ' Cleared so OK cannot hand back an address from an earlier test.
            m_strFilename = ""
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Subs and Functions"
    ''' <summary>
    ''' Given the arrays with variable input information,
    ''' create the full filename to send to IRIS/Return
    ''' both the full filename to download
    ''' </summary>
    ''' <returns>Returns a full filename ready to download, sets m_CurrentPlot to the
    ''' unique filespec + channel</returns>
    ''' <remarks>Either file extension .jpg for SEED or .png for Seismogram</remarks>
    Private Function IRISFile() As String
        Dim strTemp As String = ""
        Dim strExtension As String = ""
        Dim strDefault As String = "BUD"
        Dim intYear As Integer = 0
        Dim dtParm As DataTable = New DataTable
        Dim bResult As Boolean = False
        Dim strNetwork As String = txtNetwork.Text.Trim
        Dim strPlotNamePlusChannel As String = ""
        Dim bIsSeed As Boolean = False
        Dim drwRow As DataRow

        'This section was revised Statindex to SNCL ...
        strPlotNamePlusChannel = txtStation.Text.Trim & "." & strNetwork & "." & _
            txtLocation.Text.Trim & "." & txtChannel.Text.Trim

        intYear = Today.Year
        'Get the Julian day
        m_intJulianDay = Today.DayOfYear

        bIsSeed = optSEED.Checked

        If Not bIsSeed Then
            strTemp = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISWebiPrefix))
        Else
            'Create the Seedfile spec
            cCommon.SendingRoutine = "E4A4856C4BEF7F97FFAF"
            'Is needed here, to set the collection type
            'First get the collection type
            dtParm = cCommon.SelectRowsIntoDataTable("SELECT [CollectType] FROM tbl_PermNet WHERE Network = '" & _
                strNetwork.Replace("'", "''") & "'", bResult)
            If bResult Then
                drwRow = dtParm.Rows(0)
                strDefault = drwRow(0).ToString()
                ' A blank collection type counts as BUD. Any other value selects the PSN spec.
                If strDefault.Trim = "" Then
                    strDefault = "BUD"
                End If
            End If
            'Collection type will be returned as BUD if empty
            If strDefault = "BUD" Then
                strTemp = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISBUDSeedPrefix))
            Else
                strTemp = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISUSRASeedPrefix))
            End If
        End If
        If Not bIsSeed Then
            strExtension = strTemp & strPlotNamePlusChannel & ".png"
        Else
            ' The day of year is padded to three digits, so day 5 gives ".005.jpg".
            strExtension = strTemp & strPlotNamePlusChannel & "." & intYear.ToString & "." & _
                m_intJulianDay.ToString("000") & ".jpg"
        End If
        'Return the unique sting
        m_strCurrentPlot = strPlotNamePlusChannel
        'And the full IRIS file spec for download
        IRISFile = strExtension
    End Function
#End Region

End Class
