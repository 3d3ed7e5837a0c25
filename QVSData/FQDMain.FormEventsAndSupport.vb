' Holds the main MDI window's support code, its menu handlers, and its load and close logic.
' ParseStation downloads one station page to a temporary file and reads a location, coordinates
' and channel sample rates from it, keeping only channels listed in GList1 and writing them to
' GList2. The menu handlers open modal dialogs or MDI children, arrange or close child windows, or
' open web pages through LaunchUrlOrDocument. Load reads the command-line arguments, starts
' logging, initialises the common module and picks a background before enabling tmrLoad.
' FormClosing uses the m_ flags set elsewhere to decide whether to confirm the exit and whether to
' start a pending upgrade.
Imports System.Data.SqlServerCe
Imports QVSDataClass
Imports QVSDataClass.DataTypeController
Imports System.Text
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO
Imports QVSConfiguration
Imports ImageDownloadClass


Partial Public Class FQDMain
  Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

#End Region


#Region "Miscellaneous Support - Edits etc"

  ''' <summary>
  ''' Returns its results through the ByRef arguments and GList2. The coordinates are written only
  ''' when the page contains "latitude". GList2 ends up empty on a failed download and on any
  ''' exception, so a caller gets either the full channel list or nothing.
  ''' </summary>
  Private Sub ParseStation(ByVal thisNetworkID As String, ByVal thisStationName As String, ByRef thisStationLocation As String, _
                           ByRef thisLatitude As Decimal, ByRef thisLongitude As Decimal, ByRef thisElevation As Decimal)

    Dim strSplit() As String
    Dim strPages() As String
    Dim strSet() As String
    Dim strXX As String = "EP"
    Dim strX As String = ""
    Dim intStart As Integer = 0
    Dim intXX As Integer = 0
    Dim intCount As Integer = 0
    Dim dblXX As Double = 0.0
    Dim objReader As StreamReader = Nothing
    Dim sbText As New StringBuilder("")
    Dim strChannel As String = ""
    Dim strDataSet As String = ""
    Dim strContents As String = ""
    Dim strFName As String = ""

    ' The base address comes from configuration. A blank value skips all parsing and shows an
    ' error instead.
    Dim strURLRoot As String = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISMdaBase, ""))
    If strURLRoot.Trim <> "" Then
      ' A trailing slash is added so that network and station can be appended as path segments.
      If Not (strURLRoot.EndsWith("/")) Then
        strURLRoot &= "/"
      End If
      ' Cleared first so that entries from a previous station never mix with this one.
      GList2.Clear()
      Try
        strX = strURLRoot & thisNetworkID & "/" & thisStationName
        ' The temporary file is named network-station.htm, and it is deleted once its text has
        ' been read.
        strFName = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & thisNetworkID & "-" & thisStationName & ".htm"
        If DownloadDataFile(strX, strFName) Then
          sbText.Clear()
          objReader = New StreamReader(strFName)
          sbText.Append(objReader.ReadToEnd)
          objReader.Close()
          If My.Computer.FileSystem.FileExists(strFName) Then
            My.Computer.FileSystem.DeleteFile(strFName)
          End If
          ' Each "Epoch" marker becomes a split point. strPages(0) is the station header, and each
          ' later element is one epoch block.
          sbText.Replace("Epoch", "|")
          strPages = sbText.ToString.Split("|"c)
          ' InStr is 1-based, so Substring(intXX + 7) starts at the first character after
          ' "Station<".
          intXX = InStr(strPages(0), "Station<")
          intStart = 0
          sbText.Clear()
          intCount = 0
          ' Copies characters up to and including the fourth colon. If fewer than four colons
          ' follow, Substring throws and the Catch clears GList2.
          Do While intStart < 4
            sbText.Append(strPages(0).Substring(intXX + 7, 1))
            If strPages(0).Substring(intXX + 7, 1) = ":" Then intStart += 1
            intXX += 1
          Loop
          ' Drops everything through the first colon, then strips the other colons. For example,
          ' collected text "ab:Foo:Bar:Baz:" becomes "FooBarBaz".
          intCount = InStr(sbText.ToString, ":")
          sbText.Remove(0, intCount)
          sbText.Replace(":", "")
          sbText.Replace(",", ".")
          thisStationLocation = Me.ParseApostrophe(sbText.ToString.Trim)
          ' The search is case-insensitive through ToLower. The position it finds is then used on
          ' the original-case text, which has the same length.
          intXX = InStr(intCount, strPages(0).ToLower, "latitude")
          If intXX > 0 Then
            sbText.Clear()
            sbText.Append(strPages(0).Substring(intXX - 1))
            ' These replacements reduce the table markup to "Label=>value" pairs. The Longitude,
            ' Elevation, Start and End labels become "|", so strSet(0), (1) and (2) are latitude,
            ' longitude and elevation.
            sbText.Replace("</TD><TD BGCOLOR", "")
            sbText.Replace("<TR><TD BGCOLOR", "")
            sbText.Replace("</TD></TR>", "")
            sbText.Replace("""#DDFFEE""", "")
            sbText.Replace("""#FFFFFF""", "")
            sbText.Replace("""#CCCCFF""", "")
            sbText.Replace("= NOWRAP>", "")
            sbText.Replace("Latitude=>", "")
            sbText.Replace("Longitude=>", "|")
            sbText.Replace("Elevation=>", "|")
            sbText.Replace("Start=>", "|")
            sbText.Replace("End=>", "|")
            sbText.Replace(vbLf, "")
            strSet = sbText.ToString.Split("|"c)
            ' Val reads only the leading number and returns 0 for text that is not numeric. For
            ' example, "-12.5 deg" gives -12.5.
            thisLatitude = CDec(Val(strSet(0)))
            thisLongitude = CDec(Val(strSet(1)))
            thisElevation = CDec(Val(strSet(2)))
          End If
          ' Blanking the header makes the Trim test below skip it, so only epoch blocks are
          ' scanned. The loop reuses strX as its loop variable.
          strPages(0) = ""
          For Each strX In strPages
            If strX.Trim > "" Then
              sbText.Clear()
              sbText.Append(strX)
              ' Splitting on the "Channels (Hz)" heading gives one segment per data set within the
              ' epoch.
              sbText.Replace("Channels (Hz)", "|")
              strSplit = sbText.ToString.Split("|"c)
              '	Ignore first element
              strSplit(0) = ""
              For intStart = 1 To strSplit.Length - 1
                ' Only segments that carry the realtime icon are parsed. Any "Virtual network
                ' affiliations:" tail is cut off first.
                If strSplit(intStart).Contains("/red-realtime-icon-15x15.png") Then
                  sbText.Clear()
                  If strSplit(intStart).Contains("Virtual network affiliations:") Then
                    intXX = InStr(strSplit(intStart), "Virtual network affiliations:")
                    sbText.Append(strSplit(intStart).Substring(0, intXX - 1))
                  Else
                    sbText.Append(strSplit(intStart))
                  End If
                  sbText.Replace("</TD><TD BGCOLOR=", "")
                  sbText.Replace("<A HREF='/mda/", "")
                  sbText.Replace("""", "")
                  sbText.Replace("'", "")
                  sbText.Replace("timewindow=", "")
                  sbText.Replace("-2599/12/31 23:59:59", "")
                  sbText.Replace("#DCDCDC>", "")
                  sbText.Replace("#C3C3C3>", "")
                  sbText.Replace("#CCCCFF>", "")
                  ' Removes everything through the first ">" left after cleaning, so the data set
                  ' code is the first two characters.
                  intXX = InStr(sbText.ToString, ">")
                  If intXX > 0 Then
                    sbText.Remove(0, intXX)
                  End If
                  strDataSet = sbText.ToString.Substring(0, 2)
                  If strDataSet.Length > 2 Then
                    Debugger.Break()
                  End If
                  '	Ignore the first entry, as that is for waveform data and not produced here.
                  If strDataSet <> strXX Then
                    sbText.Replace(thisNetworkID & "/" & thisStationName & "/" & strDataSet & "/", "")
                    sbText.Replace(" STYLE=vertical-align:middle; TITLE=Data available in realtime systems:", "")
                    sbText.Replace(" STYLE=vertical-align:middle; TITLE=Data available in archive:", "")
                    sbText.Replace("border=0 SRC=/images/icons/", "")
                    sbText.Replace("blue-archive-icon-15x15.png", "")
                    sbText.Replace("-icon-15x15.png", "")
                    sbText.Replace("DIV STYLE=display:inline;", "")
                    sbText.Replace(" 00:00:00", "")
                    sbText.Replace(" 23:59:59", "")
                    sbText.Replace("-2599/12/31", "")
                    sbText.Replace(strDataSet & "</A>: ", "")
                    ' Each "></A></DIV>" closes one channel entry and becomes a "|" separator.
                    sbText.Replace("></A></DIV>", "|")
                    sbText.Replace(",", "")
                    sbText.Replace(vbLf, "")
                    strContents = sbText.ToString
                    strSet = strContents.Split("|"c)
                    For Each strItem As String In strSet
                      ' An item is kept only if it still names the realtime icon and does not
                      ' begin with the empty "<>" marker.
                      If strItem.Contains("red-realtime") AndAlso Not strItem.StartsWith("<>") Then
                        ' The channel name is the text before "?". If there is no "?", InStr
                        ' returns 0, Substring(0, -1) throws, and GList2 is cleared by the Catch.
                        intXX = InStr(strItem, "?")
                        strChannel = strItem.Substring(0, intXX - 1).Trim
                        ' GList1 works as an allow-list of channel names. Channels not in it are
                        ' ignored.
                        If GList1.Contains(strChannel) Then
                          intXX = InStr(strItem, "(")
                          intCount = InStr(strItem, ")")
                          ' Takes the text between the brackets. For example, with "(" at position
                          ' 10 and ")" at 15, Substring(10, 4) reads positions 11 to 14, so
                          ' "(40.0)" gives 40.
                          dblXX = Val(strItem.Substring(intXX, intCount - (intXX + 1)))
                          ' Entries are stored as "dataset|channel|rate", for example "XX|BHZ|40".
                          GList2.Add(strDataSet & "|" & strChannel & "|" & dblXX.ToString)
                        End If
                      End If
                    Next
                  End If
                End If
              Next intStart
            End If
          Next
        Else
          GList2.Clear()
        End If
      Catch ex As Exception
        GList2.Clear()
      End Try
    Else
      MessageBox.Show(uos("naaytdasnte imlopsh cro seP.ian okabs srd e D sbSR h sae tdyaerpo eiFig r n gitsn ebr itterceal dlvir nl isedabwAMea IIeteucbaa n sa tdla"), AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If

  End Sub

  ''' <summary>
  ''' Replaces every straight apostrophe with the character for code 146, so the result never
  ''' contains "'". Text without an apostrophe is returned unchanged.
  ''' </summary>
  Private Function ParseApostrophe(ByVal TextIn As String) As String
    Dim strX As String = ""

    If TextIn.Contains("'") Then
      Dim sbText As New System.Text.StringBuilder(TextIn)
      sbText.Replace("'", Chr(146))
      strX = sbText.ToString
    Else
      strX = TextIn
    End If

    Return strX
  End Function

  ''' <summary>
  ''' Asks before refilling, because the fill clears the existing table. A failure reported by
  ''' FillCentennial shows a warning that points to blocked web access.
  ''' </summary>
  Private Sub RefillCentennialTable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPROFillCentennial.Click
    Dim ok As Boolean = True
    Dim strQuestion As String = ""
    Dim strWarning As String = ""

    Dim strX As String = ""

    strX = "The program is now about to fill the Centennial data (C)USGS." & vbCrLf & vbCrLf
    strWarning = "Some load failures were recorded:" & vbCrLf & vbCrLf

    strQuestion = strX
    strQuestion &= "The existing data if found will be cleared and the table will be written/re-written." & vbCrLf & vbCrLf
    strQuestion &= "This could take some time to complete. Do you wish to do this now?"

    If MessageBox.Show(strQuestion, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
      ' The True argument is passed through unchanged. Only the Boolean result is checked here.
      ok = FillCentennial(True)
      If Not (ok) Then
        strWarning &= "Centennial data failed" & vbCrLf
        strWarning &= vbCrLf & "If this was caused by blocked internet access please ensure that the program has access to the web. Failing that please contact Northwind Labs on the QVS Website."
        MessageBox.Show(strWarning, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Launches the site download for updating the NOAA sites with the correct location details.
  ''' </summary>
  Private Sub CheckNOAData(ByVal sender As Object, ByVal e As EventArgs)
    ' Shown modally. The form is not disposed afterwards.
    Dim CheckForm As New FGreeceUpdate
    CheckForm.ShowDialog()
  End Sub

  ''' <summary>
  ''' Import runs in two stages: an optional warning that can be switched off, then an import-type
  ''' dialog. Nothing is imported unless both are confirmed.
  ''' </summary>
  Private Sub ImportSingleFile()
    Dim ok As Boolean = False
    Dim frmType As New FImportType
    Dim dlg As DASMsgDialog.DialogBox = Nothing

    ok = False
    ' The warning is shown only while noaskSingleFileImport is False. Ticking the box stores "1", so it
    ' is not shown again.
    If Not CBool(Config.GetParameterForID(EnumSets.PValues.noaskSingleFileImport, False)) Then
      dlg = New DASMsgDialog.DialogBox
      With dlg
        .ButtonFontSize = 14
        .MessageFontSize = 16
        CreateColourValue(.DialogBackColor)
        .TextForeColor = CreateForeColourValue(Me.Name & ":FC")
        .TextBackgroundAsDialog = True
        .DialogText("IMPORTANT: If you are loading current data, and have the Data Service running, you may end up with problems if the data service runs whilst this import is running. If you are loading data outside the 7 day current window this should not be a problem.")
        .ButtonText("Continue", "Abandon!")
        .ButtonReturnValues(DialogResult.OK, DialogResult.Cancel)
        .Caption = "Please Note"
        .IconImage = My.Resources.midblueinfo_shd_34
        .CheckboxVisible = True
        .CheckboxText = "Please do not tell me this again"
        ' Cancel (Abandon) leaves before the type dialog is opened. Continue goes on, and also
        ' saves the opt-out when the box is ticked.
        Dim mRes As DialogResult = .ShowMessageBox
        If mRes = DialogResult.Cancel Then
          Exit Sub
        Else
          If dlg.BoxIsChecked Then
            ok = Config.SetParameterForID(EnumSets.PValues.noaskSingleFileImport, "1")
          End If
        End If
      End With
    End If
    frmType.ShowDialog()
    If frmType.DialogResult = Windows.Forms.DialogResult.OK Then
      Dim myImportStream As QVSDataClass.DataImportController = Nothing

      Try
        ' The controller runs in program mode. The import starts only if InitialiseComponent
        ' reports success through WasInitialised.
        myImportStream = New QVSDataClass.DataImportController(QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg)
        myImportStream.InitialiseComponent()
        If myImportStream.WasInitialised Then
          myImportStream.InitiateAnImport(frmType.SelectedType)
          ' Checked after the import so the user learns about records held back from the database.
          If ReviewRecordsWaiting() Then
            MessageBox.Show("One or more records were not committed to the database as they fall outside permited parameters for revised records", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
          End If
        End If
      Catch ex As Exception
        ' Any exception from set-up or import ends up here as a message, so the form stays open.
        MessageBox.Show("Oops! Something did not work out there. [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' The menu item's Tag must hold an integer string, which becomes DataMode. Calls from any sender
  ''' other than a ToolStripMenuItem do nothing.
  ''' </summary>
  Private Sub DatedFileCollection(ByVal sender As Object, ByVal e As EventArgs)
    Dim frmDated As New FDatedRecordset
    Dim tsm As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
    If Not (tsm Is Nothing) Then
      frmDated.DataMode = CInt(tsm.Tag.ToString)
      frmDated.ShowDialog()
      ' Disposed explicitly, because a form shown with ShowDialog is not disposed when it closes.
      frmDated.Dispose()
    End If
  End Sub

  Private Sub NIEDConvert(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim newNIEDForm As New FNIEDConversion
    ' Opens as a non-modal MDI child, so the main window stays usable.
    newNIEDForm.MdiParent = Me
    newNIEDForm.Show()
  End Sub

#End Region

#Region "Menu Option Handlers"

  ''' <summary>
  ''' Download Listi Icelandic Data
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Download the listi Icelandic List.
  ''' </remarks>
  Private Sub DownloadIcelandicList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportIceList.Click
    ' Shown modally. The form is not disposed afterwards.
    Dim CheckForm As New FIceListi
    CheckForm.ShowDialog()
  End Sub

  Private Sub FillGeoAreaFields(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Shown modally. The form is not disposed afterwards.
    Dim geoFill As New RefillGeoSeismicRegions
    geoFill.ShowDialog()
  End Sub

  ''' <summary>
  ''' Cascade Child Forms.
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Cascade the child forms.
  ''' </remarks>
  Private Sub CascadeChildForms(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCascade.Click
    Me.LayoutMdi(MdiLayout.Cascade)
  End Sub

  ''' <summary>
  ''' Close all the child forms
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Close all of the Child Forms.
  ''' </remarks>
  Private Sub CloseChildForms(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCloseAll.Click
    ' Each child gets its own Close call, so a child that cancels its closing stays open while the
    ' others close.
    For Each childForm As Form In Me.MdiChildren
      childForm.Close()
    Next
  End Sub

  ''' <summary>
  ''' Tile the child forms Horizontally
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Tile all of the Child Forms Horizontally.
  ''' </remarks>
  Private Sub TileChildFormsHoriz(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTileHoriz.Click
    Me.LayoutMdi(MdiLayout.TileHorizontal)
  End Sub

  ''' <summary>
  ''' Tile Child Forms Vertically
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Perform a Vertical Tiling of all child forms.
  ''' </remarks>
  Private Sub mnuTileVertical_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTileVertical.Click
    Me.LayoutMdi(MdiLayout.TileVertical)
  End Sub


  Private Sub ProgramRevisions(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRevisions.Click
    Try
      ' A launch failure is caught and reported, so the menu click never ends the program.
      LaunchUrlOrDocument("http://seismic-viewer.example/qvs-data-revisions-page/")
    Catch ex As Exception
      MessageBox.Show("Oops! Sorry something went wrong! [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub mnuDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDonate.Click


    ' Displays the donate.html page from the application folder through a file URL, inside an MDI
    ' child.
    Dim newChildForm As New FWeb01
    newChildForm.SiteName = "Donate"
    newChildForm.SiteAddress = "file://" & My.Application.Info.DirectoryPath & "\donate.html"
    newChildForm.MdiParent = Me
    newChildForm.Show()
  End Sub

#Region "Provided for info"

  ''' <summary>
  ''' Show the About box.
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Show the About box on demand.
  ''' </remarks>
  Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
    Dim frmAbout As New FAbout
    frmAbout.ShowDialog()
    ' Disposed after the modal dialog returns.
    frmAbout.Dispose()
  End Sub

  ''' <summary>
  ''' Show the QVSData Help Web Page
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Show the site for brief guide on use.
  ''' </remarks>
  Private Sub BriefGuide(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBriefGuide.Click
    Try
      ' A launch failure is caught and shown as a message.
      LaunchUrlOrDocument("http://seismic-viewer.example/qvsdata-help-web/")
    Catch ex As Exception

      MessageBox.Show("Oops! Sorry something went wrong! [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Show the Feedback form box.
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  ''' <remarks>
  ''' Show the feedback form box.
  ''' </remarks>
  Private Sub FeedbackForm(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFdback.Click
    ' Asks first. The page is opened only on Yes.
    If MessageBox.Show("This will open up the feedback web page. Alternatively you can send feeback to support [ at ] seismic-viewer.example" & vbCrLf & vbCrLf & "Proceed to the web?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
      Try
        LaunchUrlOrDocument("http://seismic-viewer.example/qvsdata-program-feedback-page/")
      Catch ex As Exception
        MessageBox.Show("Oops! Sorry something went wrong! [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End If
  End Sub

#End Region

#End Region

#Region "Control Events (Form)"

  ''' <summary>
  ''' Handles requests to close the form
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object
  ''' </param>
  ''' <param name="e">
  ''' Standard Events
  ''' </param>
  ''' <remarks>
  ''' Handles requests to close the form.
  ''' </remarks>
  Private Sub ExitProgram(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
    ' Goes through FormClosing, so the same confirmation and upgrade steps apply.
    Me.Close()
  End Sub

  ''' <summary>
  ''' Does nothing when m_bInitset is set. Otherwise only a user-started close is handled, so
  ''' Windows shutdown and similar reasons close without prompts.
  ''' </summary>
  Private Sub FQDMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim bClose As Boolean = False
    Dim bError As Boolean = False
    Dim strQuestion As String = ""

    strQuestion = uos("?r tDV sl tta o rsuyeAoPaaSQeoco nwuyeu o r")

    If Not (m_bInitset) Then
      If e.CloseReason = CloseReason.UserClosing Then
        ' When m_bCloseNoConfig is set, the confirmation is skipped but the upgrade check below
        ' still runs.
        If Not (m_bCloseNoConfig) Then
          If MessageBox.Show(strQuestion, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Closes all MDI children through the Close All menu before the session error count is
            ' checked.
            mnuCloseAll.PerformClick()
            If QVSEventsLog.SessionErrorsCount > 0 Then
              MessageBox.Show(uos(" elfetn no bnct rwfSA tei o h nso enuyf nisssh nrdddoe rwsgse odasorrdo h idufe a ieato Do lfgletde tde o I.ose itgiu ercree easmr/n rrE") & QVSEventsLog.LogFileLocation, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          Else
            ' Answering No keeps the program open and also skips the upgrade step.
            e.Cancel = True

          End If
        End If
        If Not (e.Cancel) Then
          ' A pending upgrade file is launched only after the close is confirmed, and only if the
          ' user then clicks OK.
          If m_strUpgradeFile.Trim > "" Then
            If MessageBox.Show("The upgrade will now commence unless you click on Cancel.", AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
              Try
                LaunchUrlOrDocument(m_strUpgradeFile)
              Catch ex As Exception
                MessageBox.Show(uos("[.drp h culo eiF eaguethna tdla") & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
              End Try
            End If
          End If
        End If
      End If
    End If
  End Sub

  Private Sub FQDMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Records the close reason in the log after the window has closed.
    QVSEventsLog.WriteLogEntry(uos(" oar dsl agrnse(:eocmroP") & e.CloseReason.ToString & ")", QVSEventsHandler.QVSLogEntryType.qetInformation)
  End Sub

  Private Sub FormResizingRefresh(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
    ' Forces a full repaint so the zoomed background is redrawn at the new size.
    Me.Refresh()
  End Sub

#End Region

#Region "Form Loading Procedures"

  ''' <summary>
  ''' Initialise the program when the form loads.
  ''' </summary>
  ''' <param name="sender">
  ''' Standard Sender Object.
  ''' </param>
  ''' <param name="e">
  ''' Standard Event Argument
  ''' </param>
  Private Sub FQDMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim strMsg As String = ""
    Dim arg As String = ""

    ' Arguments are collected before anything else, so the later start-up steps can read them.
    For Each arg In My.Application.CommandLineArgs
      AddToArguments(arg)
    Next
    ' The events handler must exist before the first WriteLogEntry call below.
    InitialiseEventsHandler()
    strMsg = "QVSData Pro Compact"
    QVSEventsLog.WriteLogEntry(strMsg & "(Program load) Version: " & My.Application.Info.Version.ToString, QVSEventsHandler.QVSLogEntryType.qetInformation)

    Try
      ' If this fails, m_bCommonFailure is set and the configuration deletion and file check below
      ' are skipped.
      InitialiseCommonModule()
    Catch ex As Exception
      m_bCommonFailure = True
      strMsg = "Unable to initialise the Common Module. The program cannot continue without this. Please contact Northwind Labs for advice."
      MessageBox.Show(strMsg, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
      QVSEventsLog.WriteLogEntry(strMsg, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 3314, "Form Load")
    End Try
    If Not (m_bCommonFailure) Then
      ' A Recreate answered Yes (MConfigCreate) removes the old ConfigDB here, so the first-start
      ' path makes the new one and its patches run at the start after.
      If My.Settings.DeleteConfig Then
        ' The delete is requested by the DeleteConfig setting. Clearing it and resetting
        ' LastTopPatchNumber to 0, then saving, stops the delete from repeating and lets patches
        ' run again from the start.
        My.Computer.FileSystem.DeleteFile(Config.ApplicationDataFolder & "\ConfigDB.sdf")
        My.Settings.DeleteConfig = False
        My.Settings.LastTopPatchNumber = 0
        My.Settings.Save()
      End If
      ' Whether the configuration database exists decides below whether any configured background
      ' is used.
      m_bConfigFound = My.Computer.FileSystem.FileExists(Config.ApplicationDataFolder & "\ConfigDB.sdf")
    End If
    sslblVersion.Text = "Compact Pro"
    Me.Text = Me.Text & " Pro"
    If m_bConfigFound Then
      '	Check for a background image.
      Dim useBackgroundImage As Boolean = CBool(Config.GetParameterForID(EnumSets.PValues.mainBackgroundOn))
      If useBackgroundImage Then
        Dim backgroundImageFile As String = CStr(Config.GetParameterForID(EnumSets.PValues.mainBackgroundImage))
        If backgroundImageFile > "" Then
          Try
            If My.Computer.FileSystem.FileExists(backgroundImageFile) Then
              ' The stored integer is cast directly to ImageLayout.
              Me.BackgroundImageLayout = CType(CInt(Config.GetParameterForID(EnumSets.PValues.mainImageLayout)), ImageLayout)
              ' A Bitmap built from a file path keeps that file open while the image is in use.
              Dim backImage As New Bitmap(backgroundImageFile)
              Me.BackgroundImage = backImage
            Else
              DefaultScreenBackground()
            End If
          Catch ex As Exception
            ' A file that is missing, unreadable or not an image falls back to the built-in
            ' background.
            DefaultScreenBackground()
          End Try
        Else
          DefaultScreenBackground()
        End If
      End If

    Else
      DefaultScreenBackground()
    End If

    Me.sslblStatus.Text = "Checking..."
    ' The remaining start-up checks are left to tmrLoad, which starts only after Load has
    ' finished.
    Me.tmrLoad.Enabled = True
  End Sub

  Private Sub DefaultScreenBackground()
    Dim startPoint As New Point(10, 10)
    ' Uses the working area of the screen that contains point (10, 10).
    Dim wRect As Rectangle = Screen.GetWorkingArea(startPoint)
    ' "/" is floating-point division. For example, 1280x1024 gives 1.25 and uses the standard
    ' image, while 1920x1080 gives about 1.78 and uses the wide one.
    If (wRect.Width / wRect.Height) < 1.4 Then
      Me.BackgroundImage = My.Resources.QVSBackground_BW67
      Me.BackgroundImageLayout = ImageLayout.Zoom
    Else
      Me.BackgroundImage = My.Resources.QVSBackground_BW67_wide
      Me.BackgroundImageLayout = ImageLayout.Zoom
    End If
  End Sub


#End Region

End Class
