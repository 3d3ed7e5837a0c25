' Handles a set of menu clicks on the FQDMain form and refreshes the realtime station list. Most
' handlers open a form, launch a helper program, put a map link on the clipboard, set a first-run
' configuration flag, or run configuration patches. RefillRTStations and UpdateRTStations both
' rebuild station data in ConfigDB.sdf under Config.ApplicationDataFolder. RefillRTStations calls
' MGeneral.FillRealtimeStations directly. UpdateRTStations first downloads an HTML station page
' from a configured URL, turns its rows into INSERT statements written to text files, and only
' then calls FillRealtimeStations. The station refresh fills GList1 before calling ParseStation,
' reads GList2 after it, and reports progress through sslblStatus.
Imports QVSConfiguration
Imports System.Data.SqlServerCe

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

#Region " --- MENU HANDLERS --- "

    ''' <summary>
    ''' Opens the FTauP form modally, so the main form waits until it is closed.
    ''' </summary>
    Private Sub ArrivalTimesCalculator(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTauP.Click
        Dim NewFrm As New FTauP
        NewFrm.ShowDialog()
    End Sub

    Private Sub LaunchNZFeltReader(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsNZFelt.Click
        Try
            ' The helper program is expected in the same folder as this application's executable.
            ' A launch failure, such as a missing file, is caught below and reported as a warning
            ' instead of ending the program.
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\QVSNZfeltReportReaderSA.exe")

        Catch ex As Exception
            MessageBox.Show("Failed to launch " & My.Application.Info.DirectoryPath & "\QVSNZfeltReportReaderSA.exe" & vbNewLine & vbNewLine & _
                            "Check that the program file exists in that folder, or try again later.", AppTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

    End Sub

    Private Sub GoogleMapsFreeCode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGM4LatLon.Click
        Dim sPoint As String = ""
        Dim vPoint() As String
        Dim u() As String
        Dim s As String = ""
        Dim fn As String
        Dim OutSB As Text.StringBuilder

        ' InputBox returns an empty string when the user cancels, so the Trim test below also
        ' covers a cancelled prompt.
        sPoint = InputBox("Enter the latitude, longitude, destription separated with commas. All three must be given.", "Create Google Maps code", "")
        If sPoint.Trim > "" Then
            ' The input must split into exactly three parts. A description that contains a comma
            ' gives more than three, and then nothing is copied and no message is shown.
            vPoint = sPoint.Split(",")
            If vPoint.Length = 3 Then       ' lat,lon,desc
                OutSB = New System.Text.StringBuilder("http://maps.google.com/maps?q=")
                OutSB.Append(vPoint(0))
                OutSB.Append("+")
                OutSB.Append(vPoint(1))
                OutSB.Append("(")
                ' Spaces in the description become "+" separators, and a trailing "+" is always
                ' left inside the brackets. For example, "-41.3,174.8,Wellington City" gives
                ' q=-41.3+174.8(Wellington+City+) followed by &ll=-41.3,174.8 and the fixed view
                ' options.
                u = vPoint(2).Split(" ")
                For Each fn In u
                    s &= fn & "+"
                Next
                OutSB.Append(s & ")")
                OutSB.Append("&ll=" & vPoint(0) & "," & vPoint(1) & "&spn=2,2&f=d&t=h&hl=e")
                ' The clipboard is cleared before the finished URL is placed on it, so only the
                ' link text is left there.
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(OutSB.ToString)

            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the four first-run menu items listed in its Handles clause. The clicked
    ''' item's Name picks the solution prefix, and "FirstRun" is appended to form the parameter
    ''' name.
    ''' </summary>
    Private Sub ResetFirstTimeFlags(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
         mnuAUSTftf.Click, _
         mnuEMSCftf.Click, _
         mnuNZftf.Click, _
         mnuUSGSftf.Click

        '
        '---------------------------------------------------------------------------------------
        ' Procedure    : ResetFirstTimeFlags
        ' Purpose      : Resets the flag to trigger the first time run set of steps for each solution
        '---------------------------------------------------------------------------------------
        '
        Dim tsSender As ToolStripMenuItem = Nothing
        Dim sID As String = ""

        Try
            tsSender = CType(sender, ToolStripMenuItem)
            Select Case tsSender.Name
                Case Is = "mnuAUSTftf"
                    sID = "AUST"
                Case Is = "mnuBBNETftf"
                    sID = "GRNOA"
                Case Is = "mnuBGSftf"
                    sID = "BGSUK"
                Case Is = "mnuEMSCftf"
                    sID = "EMSC"
                Case Is = "mnuGFZftf"
                    sID = "GFZP"
                Case Is = "mnuJMAftf"
                    sID = "JMA"
                Case Is = "mnuNRCANftf"
                    sID = "NRCAN"
                Case Is = "mnuNZftf"
                    sID = "NEWZ"
                Case Is = "mnuUSGSftf"
                    sID = "US07M1"
            End Select

            ' For example, clicking mnuNZftf stores the boolean parameter "NEWZFirstRun" as "1",
            ' which sets it back to its first-run state.
            Config.SetParameterByName(sID & "FirstRun", "1", EnumSets.ParamDataTypes.usrBoolean)

        Catch ex As Exception
            MessageBox.Show("Oops! Something did not work out there. The error message is: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' FDynamicMenuMaint opens as a non-modal MDI child of this form, unlike the dialogs opened by
    ''' the other handlers.
    ''' </summary>
    Private Sub MenuMaintenance(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuMaintenance.Click
        Dim ThisForm As New FDynamicMenuMaint
        ThisForm.MdiParent = Me
        ThisForm.Show()

    End Sub

    Private Sub ProgramSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProgramSettings.Click
        Dim SettingsS As New FConfigDB

        SettingsS.ShowDialog()

    End Sub

    Private Sub mnuShapesMaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShapesMaintenance.Click
        Dim ShapesMaint As New FAreaShapesMaintain
        ShapesMaint.ShowDialog()
    End Sub

    Private Sub RunConfigurationPatch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRunConfigPatch.Click
        Dim m As PatchClass
        Dim pList As List(Of CfgLists.TI)
        Dim TestForm As FTextViewer

        m = New PatchClass
        pList = New List(Of CfgLists.TI)

        ' Patches run only after the user confirms. The list returned by RunConfigPatches is then
        ' shown in FTextViewer under the heading "Patch".
        If MessageBox.Show("This will run the patches regardless of whether they have already been run, but will NOT set the flag in the main program. Continue?", _
                            AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            pList = m.RunConfigPatches()
            TestForm = New FTextViewer
            TestForm.ViewListClass("Patch", pList)
            TestForm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Creating the database is handed to MConfigCreate in full; this handler adds no checks of its
    ''' own.
    ''' </summary>
    Private Sub CreateNewDB(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateConfigDB.Click
        MConfigCreate.CreateConfigDatabase()
    End Sub

    Private Sub RefillRTStations(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefillRTStations.Click
        Dim sCnPath As String
        Dim sDB As String
        Dim bCancelled As Boolean

        ' UpdateRTStations builds the same database path and connection string, so both refresh
        ' paths work on the same ConfigDB.sdf file.
        sDB = Config.ApplicationDataFolder() & "\ConfigDB.sdf"
        sCnPath = "Data Source=" & sDB & ";Encrypt Database=False;Max Database Size=4091;" & _
              "Persist Security Info=False;Max Buffer Size=1024;Password='';"
        Using cnStation As New SqlCeConnection(sCnPath)
            ' FillRealtimeStations returns True when the table was filled; False means the fill failed
            ' and was rolled back. The Using block disposes the connection either way.
            bCancelled = Not MGeneral.FillRealtimeStations(cnStation, True)
            If bCancelled = True Then
                '   Screwed up somewhere, inform the user
                MessageBox.Show("Failed to fill the Stations/Channels Table. The transactions have been rolled back and the data is as it was.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Using

    End Sub

#End Region

#Region " --- REALTIME STATIONS --- "

    ''' <summary>
    ''' Works in strict order: confirm with the user, download the page, extract the flagged station
    ''' rows, build station and channel INSERT lines, write them to two files, then load the
    ''' database. A failure at any stage shows a message, skips the later stages, and still ends
    ''' with the status set to "Ready".
    ''' </summary>
    Private Sub UpdateRTStations(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefreshRTStations.Click
        '---------------------------------------------------------------------------------------
        ' Procedure    : UpdateRTStations
        ' Purpose      : Checks for mis-matches in the list of stations compared to IRIS
        '---------------------------------------------------------------------------------------
        '
        Dim sr As IO.StreamReader = Nothing
        Dim sFileName As String
        Dim sCnPath As String
        Dim sw As IO.StreamWriter
        Dim iPos As Integer = 0
        Dim u() As String
        Dim tsChan As New List(Of String)
        Dim sb As New System.Text.StringBuilder("")

        sCnPath = Config.ApplicationDataFolder() & "\ConfigDB.sdf"
        Dim sCnStr As String = "Data Source=" & sCnPath & ";Encrypt Database=False;Max Database Size=4091;" & _
                     "Persist Security Info=False;Max Buffer Size=1024;Password='';"
        Dim bPullStarted As Boolean = False
        Dim bGoForSave As Boolean = True
        Dim bPullHTMLOK As Boolean = True

        Dim sSearchList As New List(Of String)
        Dim slResults As New List(Of String)
        Dim sDataLine As String = ""
        Dim sHTMLResult As String = ""
        Dim sTempFile As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\_REALTIME.htm"
        Dim sStation As String = ""
        Dim sLines() As String
        Dim sLine() As String
        Dim dLat As Decimal = 0
        Dim dLon As Decimal = 0
        Dim dElev As Decimal = 0
        Dim sSQLInsertStation As String = "INSERT INTO [tbl_realtimeStations" & _
                                          "] ([network],[station],[location],[latitude],[longitude],[elevation]) " & _
                                          "VALUES ("
        Dim sStation2 As String = ""
        Dim sNetwork As String = ""
        Dim sOKToAdd As Boolean = True
        ' The source URL comes from configuration. If it is empty, the whole refresh is skipped
        ' and only the error at the end of the method is shown.
        Dim sURL As String = Config.GetParameterForID(EnumSets.PValues.plotIRISMDAReatime, "")
        Dim sDS As String = ""
        Dim dbi As SqlCeConnection
        Dim sOneLine As String
        Dim sSDS As String
        Dim sOutput As String
        Dim dChanValue As Decimal

        sDS = ""
        dLat = 0
        dLon = 0
        dElev = 0

        If sURL.Trim() > "" Then

            ' GList1 is cleared and reloaded with channel codes on every run, so entries from an
            ' earlier run cannot build up. This happens before ParseStation is called, and the
            ' code then reads its results back from GList2.
            GList1.Clear()
            GList1.Add("BH1")
            GList1.Add("BH2")
            GList1.Add("BHE")
            GList1.Add("BHN")
            GList1.Add("BHZ")
            GList1.Add("BNE")
            GList1.Add("BNN")
            GList1.Add("BNZ")
            GList1.Add("EHE")
            GList1.Add("EHN")
            GList1.Add("EHZ")
            GList1.Add("ELZ")
            GList1.Add("ENE")
            GList1.Add("ENN")
            GList1.Add("ENZ")
            GList1.Add("HH1")
            GList1.Add("HH2")
            GList1.Add("HHE")
            GList1.Add("HHN")
            GList1.Add("HHZ")
            GList1.Add("HN1")
            GList1.Add("HN2")
            GList1.Add("HNE")
            GList1.Add("HNN")
            GList1.Add("HNZ")
            GList1.Add("LDI")
            GList1.Add("LH1")
            GList1.Add("LH2")
            GList1.Add("LHE")
            GList1.Add("LHN")
            GList1.Add("LHZ")
            GList1.Add("LME")
            GList1.Add("LMN")
            GList1.Add("LMZ")
            GList1.Add("LN1")
            GList1.Add("LN2")
            GList1.Add("LNZ")
            GList1.Add("SHE")
            GList1.Add("SHN")
            GList1.Add("SHZ")
            GList1.Add("UHE")
            GList1.Add("UHN")
            GList1.Add("UHZ")
            GList1.Add("VH1")
            GList1.Add("VH2")
            GList1.Add("VHE")
            GList1.Add("VHN")
            GList1.Add("VHZ")

            sb.Clear()
            sb.Append(uos("ddoae losseopsh tdf u lws sletth rseauysen ddono bo a ott rv o " & _
                                "lfLT h aeautnen iyahye idaseopytnlae a iTeiv bduh scr itea otole iti h ateu r " & _
                                "o slU.ealwde tshniasyeerfei MHets gs ertIn ve rvs n scr hge  bncsh") & ".")
            sb.Append(vbNewLine & vbNewLine)
            sb.Append(uos("mropetn tlcf)sre odesi lfrrhoetgiusncsn alwdncuyhiwaa h onirvea tp laoaranana rwfSAagr h iyiia hefrf atn(lie et h " & _
                          "ns doe idono a o ch tdetf ose tdo uybnse  itimeato D") & ".")
            sb.Append(vbNewLine & vbNewLine)
            sb.Append(uos("?uinco swliSento thi lt"))
            ' MessageBoxDefaultButton.Button2 makes "No" the default, so pressing Enter on the
            ' prompt does not start the download.
            If MessageBox.Show(sb.ToString(), AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                Try
                    ' Any earlier temporary copy is deleted before the download, so the file read
                    ' below can only come from this download.
                    If My.Computer.FileSystem.FileExists(sTempFile) Then
                        My.Computer.FileSystem.DeleteFile(sTempFile)
                    End If
                    ' Application.DoEvents lets the status label repaint while the long download
                    ' and parse run on the UI thread.
                    sslblStatus.Text = MGeneral.uos("EILE_gialwDMTAR ndono")
                    Application.DoEvents()
                    If DownloadDataFile(sURL, sTempFile) Then

                        sslblStatus.Text = MGeneral.uos("..lfgirP.ei nsa")
                        Application.DoEvents()

                        sb.Clear()
                        ' The downloaded page is read into memory in full, and the temporary file
                        ' is deleted before parsing starts.
                        sr = New IO.StreamReader(sTempFile)
                        sb.Append(sr.ReadToEnd())
                        sr.Close()

                        If My.Computer.FileSystem.FileExists(sTempFile) Then
                            My.Computer.FileSystem.DeleteFile(sTempFile)
                        End If

                        ' Each borderless TABLE tag becomes a "|" marker, and only the text after
                        ' the second marker (index 2) is kept. A page with fewer than two such
                        ' tags raises an index error, which the outer Catch reports.
                        sb.Replace("<TABLE BORDER=""0"">", "|")
                        sHTMLResult = sb.ToString
                        sLines = sHTMLResult.Split("|")
                        sb.Clear()
                        sb.Append(sLines(2))
                        sHTMLResult = ""
                        sLines = Nothing

                        ' Quotes, cell colours, inline styles and the header row are stripped, and
                        ' each "<TR><TD>" becomes a "|" row separator. Line feeds are removed so
                        ' that a row is not broken across lines.
                        sb.Replace("""", "")
                        sb.Replace(" BGCOLOR=#CCCCFF", "")
                        sb.Replace(" BGCOLOR=#DDFFEE", "")
                        sb.Replace(" BGCOLOR=#FFFFFF", "")
                        sb.Replace("<TR><TD>Network</TD><TD>Station</TD><TD>Site</TD><TD>Latitude</TD><TD>Longitude</TD><TD>Elevation</TD><TD>Vnet start</TD><TD>Vnet end</TD></TR>", "")
                        sb.Replace(" STYLE=display:inline; position:absolute; margin-left:-38px;", "")
                        sb.Replace(" STYLE=display:inline; position:absolute; margin-left:-21px;", "")
                        sb.Replace("<TR><TD>", "|")
                        sb.Replace("</TR>", "")
                        sb.Replace(vbLf, "")
                        sHTMLResult = sb.ToString
                        sb.Clear()

                        sLines = sHTMLResult.Split("|")
                        For Each sDataLine In sLines
                            If sDataLine.Trim() > "" Then
                                sb.Clear()
                                sb.Append(sDataLine)
                                sb.Replace("</DIV>", "|")
                                sLine = sb.ToString.Split("|")
                                ' A row is taken only if it splits into exactly three parts at
                                ' "</DIV>" and its first part shows the red realtime icon. Only
                                ' the third part is kept, and a row already in the search list is
                                ' not added again.
                                If sLine.Length = 3 Then
                                    If sLine(0).Contains("red-realtime-icon-15x15.png") Then
                                        '   OK, need to add this station to the list.
                                        If Not sSearchList.Contains(sLine(2)) Then
                                            sSearchList.Add(sLine(2))
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        sLines = Nothing

                        sslblStatus.Text = MGeneral.uos("sua enh h ntelCelvlnacetgiclo")
                        Application.DoEvents()
                        ' In each kept row, cells are marked with "|" and the link markup is
                        ' removed. The station comes from cell 0 and the network from cell 1.
                        For Each sOneLine In sSearchList
                            sb.Clear()
                            sb.Append(sOneLine)
                            sb.Replace("<TD>", "|")
                            sb.Replace("</TD>", "")
                            sb.Replace("<A HREF='/mda/", "")
                            sb.Replace("</A>", "")
                            sLine = sb.ToString.Split("|")

                            ' InStr is 1-based and Substring is 0-based, so Substring(iPos) starts
                            ' just after the ">". For example, "IU/ANMO'>ANMO" has ">" at position
                            ' 8, which gives "ANMO". If there is no ">", InStr returns 0 and the
                            ' whole cell is kept.
                            iPos = InStr(sLine(0), ">")
                            sStation = sLine(0).Substring(iPos)
                            iPos = InStr(sLine(1), ">")
                            sNetwork = sLine(1).Substring(iPos)
                            sslblStatus.Text = "Checking " & sStation & "." & sNetwork
                            Application.DoEvents()
                            ' These values are reset before each ParseStation call, so values from
                            ' the previous station cannot carry over into this station's INSERT.
                            sStation2 = ""
                            dLat = 0
                            dLon = 0
                            dElev = 0

                            ParseStation(sStation, sNetwork, sStation2, dLat, dLon, dElev)
                            ' A station is kept only when GList2 holds entries after ParseStation.
                            ' Stations without channel entries produce no INSERT lines.
                            If GList2.Count > 0 Then
                                sOKToAdd = True
                            Else
                                sOKToAdd = False
                            End If
                            If sOKToAdd Then
                                sb.Clear()
                                sb.Append(sSQLInsertStation)
                                ' Single quotes are doubled so that a value containing an
                                ' apostrophe stays inside its SQL string literal.
                                sb.Append("'" & sStation.Replace("'", "''") & "',")
                                sb.Append("'" & sNetwork.Replace("'", "''") & "',")
                                sb.Append("'" & sStation2.Replace("'", "''") & "',")
                                ' Invariant culture always writes the decimal point as ".", so a
                                ' value such as 34.9459 cannot come out as 34,9459 and break the
                                ' VALUES list.
                                sb.Append(dLat.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",")
                                sb.Append(dLon.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",")
                                sb.Append(dElev.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                                If GList2.Count > 0 Then
                                    ' The full statement text is the duplicate key. Channel lines
                                    ' are built only the first time a given station statement
                                    ' appears.
                                    If Not slResults.Contains(sb.ToString()) Then
                                        slResults.Add(sb.ToString())
                                        ' Each GList2 entry is split on "|". Entries with fewer
                                        ' than three fields, or whose third field does not parse
                                        ' as an invariant-culture decimal, are skipped. A location
                                        ' of "--" is written as an empty string, and the channel
                                        ' key takes the form station.network.
                                        For Each sSDS In GList2
                                            u = sSDS.Split("|")
                                            If u.Length < 3 OrElse Not Decimal.TryParse(u(2).Trim(), System.Globalization.NumberStyles.Float, _
                                                                                        System.Globalization.CultureInfo.InvariantCulture, dChanValue) Then
                                                Continue For
                                            End If
                                            sb.Clear()
                                            sb.Append(uos("(SUA eaepa,enh,otclniaSrwe(senheile_b TITEN ELV)tRlmslnacniao,ottkotn lnaCmtarltON RSI"))
                                            sb.Append("'" & sStation.Replace("'", "''") & "." & sNetwork.Replace("'", "''") & "','" & _
                                                      CStr(IIf(u(0) = "--", "", u(0))).Replace("'", "''") & "','" & _
                                                      u(1).Replace("'", "''") & "'," & dChanValue.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
                                            tsChan.Add(sb.ToString())
                                        Next
                                    End If
                                End If

                            End If

                        Next

                        ' Nothing is written or loaded unless at least one station statement was
                        ' built; otherwise the information message below is shown.
                        If slResults.Count > 0 Then
                            Try
                                sFileName = Config.ApplicationDataFolder & uos("ttsotteile\rpIrdo tDSQx.niaSmtartom\elFaa V\")
                                ' False overwrites the file instead of appending to it, so each
                                ' run leaves only the current statements.
                                sw = New IO.StreamWriter(sFileName, False)
                                For Each sOutput In slResults
                                    sw.WriteLine(sOutput)
                                Next
                                sw.Flush()
                                sw.Close()

                            Catch ex As Exception
                                MessageBox.Show(uos("seopetf gt xnetrfei niaseteiwo eiFscr h oeaste h o lfsott h tr tdla"), _
                                                AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ' A failed station file write clears bPullHTMLOK. This skips both
                                ' the channel file and the database load.
                                bPullHTMLOK = False
                            End Try
                            If bPullHTMLOK Then
                                ' An empty channel list only shows an information message.
                                ' bPullHTMLOK stays True, so the database load below still runs.
                                If tsChan.Count > 0 Then
                                    Try
                                        sFileName = Config.ApplicationDataFolder & "\QVS Data Folder\Import\realtimeChannels.txt"
                                        sw = New IO.StreamWriter(sFileName, False)
                                        For Each sOutput In tsChan
                                            sw.WriteLine(sOutput)
                                        Next
                                        sw.Flush()
                                        sw.Close()
                                    Catch ex As Exception
                                        MessageBox.Show(uos("seopetf gt xnetrfei lnaceteiwo eiFscr h oeaste h o lfsenh h tr tdla"), _
                                                        AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        bPullHTMLOK = False
                                    End Try
                                Else
                                    '   What to do when there are no items to report?!
                                    MessageBox.Show(uos("seopetf gt xnetrfaa lnacetde tdlascr h oeaste h o tdsenh h aro eiF"), _
                                                    AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                                If bPullHTMLOK Then
                                    '   Now put it in the SQL CEv3.5 database...
                                    dbi = New SqlCeConnection(sCnStr)
                                    ' Using disposes dbi when the fill finishes, whether it
                                    ' succeeded or failed. This call passes a third True argument,
                                    ' which RefillRTStations does not.
                                    Using dbi
                                        ' A False return from FillRealtimeStations is a failure,
                                        ' the same as in RefillRTStations.
                                        bGoForSave = FillRealtimeStations(dbi, True, True)
                                        If Not bGoForSave Then

                                            MessageBox.Show(uos("swt as tdetdaka elrne vhsotanr h " & _
                                                            "ebTsenh/niaSetli tdlaa is iaa h n cbdlo ebea nicsateT.la lnaCsott h lfo eiF"), _
                                                            AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If
                                    End Using
                                End If
                            End If
                        Else
                            ' Shown when the page gave no flagged station that ParseStation could
                            ' resolve into channel entries.
                            MessageBox.Show(uos(".scr h oeaste h o tdsott h aro eiFseopetf gt xnetrfaa niasetde tdla"), _
                                            AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    Else
                        ' Reached when DownloadDataFile returns False; no file was read and
                        ' nothing was changed.
                        MessageBox.Show(uos(".eens otao ento onC.lfEILE_etdono tdladde inic N.uinctna ei MTAR h alwdo eiF"), _
                                        AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If


                Catch ex As Exception
                    ' Catches any failure during the download, parse or file stages, including the
                    ' index error from a page that does not have the expected layout.
                    MessageBox.Show(uos("dla sre h yrSeifhefret,ro") & ": " & ex.Message, _
                                    AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        Else
            MessageBox.Show(uos(".ig r n gitsn ebr itterceal dlvir nl isedabwSR h sae lfEILE_etdono tdlanaaytdasnte imlopsh cro seP.ian okabs srd e IIeteucbei MTAR h alwdo eiF"), _
                            AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Runs on every path through the method, so the status label never stays on a progress
        ' message.
        sslblStatus.Text = "Ready"
        Application.DoEvents()

    End Sub

#End Region

End Class
