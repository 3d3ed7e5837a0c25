Imports System.IO
Imports System.Text
Imports QVSConfiguration.EnumSets

''' <summary>
''' This class provides the interface to the Java program TauP.
''' </summary>
''' <remarks>
''' To operate needs a number of files to exist in the QVS Data Folder which are copied 
''' when the form loads. These are in QVS Data Folder are:
''' 1. TauP_Time.bat contains the command to execute the java program
''' 2. taup-2.1.1.jar (this maybe unique to the version >I have so it will have be updated
''' accordingly.
''' </remarks>
Public Class FTauP

    ''' <summary>
    ''' atc.bat and atcout.txt are written to this folder, and the jar and taup_time.bat are copied
    ''' into it.
    ''' </summary>
    Private TAUP As String = MGeneral.Config().ApplicationDataFolder & "\TauP"
    ''' <summary>
    ''' This is the install folder the TauP files are copied from.
    ''' </summary>
    Private FilePathTauP As String = My.Application.Info.DirectoryPath

    ''' <summary>
    ''' property to receive the array of event values that can be put into the form.
    ''' They must be in the following order:
    ''' Latitude, longitude, depth, time
    ''' </summary>
    ''' <value>list(of string)</value>
    ''' <remarks></remarks>
    Public WriteOnly Property EventData() As List(Of String)
        Set(ByVal value As List(Of String))
            ' the parameters are layed out in the order.
            Dim I As Integer = 0
            ' Fewer than four entries leave the remaining labels unchanged. Entries beyond the
            ' fourth are ignored.
            For I = 0 To value.Count - 1
                Select Case I
                    Case 0
                        ' lat
                        Me.lblEvtLat.Text = value(0)
                    Case 1
                        ' lon
                        Me.lblEvtLon.Text = value(1)
                    Case 2
                        ' depth
                        Me.lblEvtDeep.Text = value(2)
                    Case 3
                        ' time
                        Me.lblEvtTime.Text = value(3)
                End Select 'case i
            Next 'I
        End Set
    End Property

    ''' <summary>
    ''' Copy the TauP files into the application data folder if they are missing, then
    ''' load the station and phase lists.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FTauP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dt As New DataTable
        Dim success As Boolean = False
        Dim lastStation As String = ""
        Dim idx As Integer = 0
        Dim sb As StringBuilder = Nothing

        ' if TauP folder not present create it. Also need to put the taup jar and the bat file into it, copied from the app dir
        Try

            ' A new folder gets both files. An existing folder only gets the files it lacks, so
            ' files already there are never overwritten. Off Windows neither is needed: the
            ' stand-in taup_time.exe in the program folder runs in their place (cmdDoIt_Click).
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                My.Computer.FileSystem.CreateDirectory(TAUP)
            ElseIf My.Computer.FileSystem.DirectoryExists(tauP) = False Then
                My.Computer.FileSystem.CreateDirectory(tauP)

                ' copy taup.jar (needs updating to current version) to it. 
                My.Computer.FileSystem.CopyFile(FilePathTauP & "\TauP-2.1.1.jar", tauP & "\TauP-2.1.1.jar")

                ' copy taup_time.bat to it.
                My.Computer.FileSystem.CopyFile(FilePathTauP & "\taup_time.bat", tauP & "\taup_time.bat")

            Else
                ' the TauP folder exists, but may be missing one of the files. So check for them.
                ' Its possible only one of the versions could ever exist for updating purposes but that is
                ' not likely. So two separate statements are required.
                If My.Computer.FileSystem.FileExists(tauP & "\TauP-2.1.1.jar") = False Then
                    My.Computer.FileSystem.CopyFile(FilePathTauP & "\TauP-2.1.1.jar", tauP & "\TauP-2.1.1.jar")
                End If
                If My.Computer.FileSystem.FileExists(tauP & "\taup_time.bat") = False Then
                    My.Computer.FileSystem.CopyFile(FilePathTauP & "\taup_time.bat", tauP & "\taup_time.bat")
                End If
            End If

            ' all good? 
            Me.lblInstallStatus.Visible = True
        Catch ex As Exception
            ' Any copy failure hides the run button so no calculation can start.
            MessageBox.Show("Problems with installing the TauP files. Please contact the developer. [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.lblInstallStatus.Text = "TauP NOT INSTALLED. PLEASE CLOSE THE FORM"
            Me.lblInstallStatus.Visible = True
            Me.cmdDoIt.Visible = False
        End Try
        ' populate the combobox with network/station names which have latitude/longitude values.
        ' The stations are kept in ConfigDB.sdf.
        dt = MGeneral.Config().SelectRowsIntoDataTable("SELECT network + '.' + station AS seismo, latitude, longitude FROM tbl_realtimeStations ORDER BY network + '.' + station")
        success = MGeneral.Config().ActionSucceeded
        If success Then
            Me.cboNetStation.DataSource = dt
            Me.cboNetStation.DisplayMember = "seismo"
            lastStation = MGeneral.Config().GetParameterForName("LastTauPStation", "")
            ' idx starts at 0, so with no saved station the first row is selected. FindStringExact
            ' returns -1 when the saved name is absent, and then no index is set here.
            If lastStation.Trim > "" Then
                idx = Me.cboNetStation.FindStringExact(lastStation)
            End If
            If idx >= 0 Then
                Me.cboNetStation.SelectedIndex = idx
            End If
        Else
            If MGeneral.cCommon.OperationalErrors.Count > 0 Then
                sb = New StringBuilder("Problems were encountered loading the station data:" & ControlChars.NewLine & ControlChars.NewLine)
                For Each val As QVSCR.CommonRoutines.ErrorData In MGeneral.cCommon.OperationalErrors
                    sb.Append(val.sMessage & ControlChars.NewLine)
                Next
                sb.Append(ControlChars.NewLine & "Please screenshot this message and send to Contoso Labs.")
                MessageBox.Show(sb.ToString, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("No data was found for the realTimeStations which contains the Latitude and Longitude information. Try reloading the stations in the Data Centre.", _
                                MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' disable and disruptions
            Me.cboNetStation.Enabled = False
            ' The temporary station inputs appear only when the station list could not be loaded.
            Me.gboxStaTemp.Visible = True

        End If

        ' The event boxes grow from their designer size to their text (GDI+ measuring counts their
        ' border), so a font taller than the designer's (Mono's stand-in for Microsoft Sans Serif)
        ' still shows the values.
        For Each lbl As Label In {lblEvtLat, lblEvtLon, lblEvtDeep, lblEvtTime}
            lbl.UseCompatibleTextRendering = True
            lbl.MinimumSize = lbl.Size
            lbl.AutoSize = True
        Next
        ' set default values. The others are manually set at design time.
        Me.cboPhases.SelectedIndex = 0
        ' list of all the phases which are available.
        Me.chklstPhases.Items.Add("p", True)
        Me.chklstPhases.Items.Add("s", True)
        Me.chklstPhases.Items.Add("P", True)
        Me.chklstPhases.Items.Add("S", True)
        Me.chklstPhases.Items.Add("Pn", True)
        Me.chklstPhases.Items.Add("Sn", True)
        Me.chklstPhases.Items.Add("PcP", True)
        Me.chklstPhases.Items.Add("ScS", True)
        Me.chklstPhases.Items.Add("Pdiff", True)
        Me.chklstPhases.Items.Add("Sdiff", True)
        Me.chklstPhases.Items.Add("PKP", True)
        Me.chklstPhases.Items.Add("SKS", True)
        Me.chklstPhases.Items.Add("PKiKP", True)
        Me.chklstPhases.Items.Add("SKiKS", True)
        Me.chklstPhases.Items.Add("PKIKP", True)
        Me.chklstPhases.Items.Add("SKIKS", True)

    End Sub

    ''' <summary>
    ''' store the last station so we can reload it
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FTauP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' store last station for template use.
        If Me.cboNetStation.SelectedIndex >= 0 Then
            ' Row(0) is the "network.station" text, which FindStringExact matches on the next
            ' load.
            Dim item As DataRowView = Me.cboNetStation.SelectedItem
            MGeneral.Config().SetParameterByName("LastTauPStation", item.Row(0).ToString, ParamDataTypes.usrString)
        End If

    End Sub

    ''' <summary>
    ''' Allow option toggling.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboPhases_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPhases.SelectionChangeCommitted

        ' Index 0 is "All", so the phase list is editable only under "Select".
        If Me.cboPhases.SelectedIndex = 0 Then
            Me.chklstPhases.Enabled = False
        Else
            Me.chklstPhases.Enabled = True
        End If
    
    End Sub

    ''' <summary>
    ''' Allow data selection from a .dat file.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' This will fail if the temporary files created by the datacentre are not around but 
    ''' as its likely the program was issued with TauP in mind then they should be.
    ''' </remarks>
    Private Sub cmdSelectData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectData.Click

        Dim frm As New FTauPSelect
        Dim dt As New DataTable
        Dim time As New StringBuilder("")
        frm.ShowDialog()
        ' The rows are read only when the selection dialog leaves a non-empty statement.
        If frm.SQLStatement.Trim > "" Then

            dt = MGeneral.cCommon.SelectRowsIntoDataTable(frm.SQLStatement)
            For Each row As DataRow In dt.Rows
                ' There appears to be no way to get the selected value from the checked list box :(
                If frm.lstEvents.SelectedItem.ToString.StartsWith(row(0).ToString) Then
                    Me.lblEvtLat.Text = Val(row("Latitude")).ToString
                    Me.lblEvtLon.Text = Val(row("Longitude")).ToString
                    Me.lblEvtDeep.Text = Val(row("Depth")).ToString
                    ' Eight characters are taken from index 11 and the colons removed. For
                    ' example, "14:23:07" becomes "142307", the HHMMSS form cmdDoIt expects.
                    time.Append(row("DateTimeAsString").ToString.Substring(11, 8))
                    time.Replace(":", "")
                    Me.lblEvtTime.Text = time.ToString
                    ' Only the first matching row is used.
                    Exit Sub
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Allow operator manual data input.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdEnterData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnterData.Click
        Dim lat As String = ""
        Dim lon As String = ""
        Dim depth As String = ""
        Dim time As String = ""

        ' Each prompt repeats until an Exit Do. A blank entry or Cancel leaves the whole routine,
        ' and fields entered before that stay set.
        Do Until False
            lat = InputBox("Enter the Latitude of the event. (This must be in decimal format)", "Event Latitude", lat)

            If lat.Trim = "" Then
                Exit Sub
            End If
            ' Val also returns 0 for text that is not a number. "abc" therefore reaches the zero
            ' prompt, and answering No asks again.
            If Val(lat) = 0 Then
                If MessageBox.Show("Did you mean 0 latitude?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    lat = "0"
                    Exit Do
                End If
            Else
                If Val(lat) < -90 Or Val(lat) > 90 Then
                    MessageBox.Show("Invalid latitude. Must be >= -90 and <= 90", "Input error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Exit Do
                End If
            End If
        Loop
        If lat.Trim = "" Then
            Exit Sub
        End If
        Me.lblEvtLat.Text = lat


        '---------- Longitude

        Do Until False
            lon = InputBox("Enter the Longitude of the event. (This must be in decimal format)", "Event Longitude", lon)
            If lon.Trim = "" Then
                Exit Sub

            End If
            If Val(lon) = 0 Then
                If MessageBox.Show("Did you mean 0 longitude?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    lon = "0"
                    Exit Do
                End If
            Else
                If Val(lon) < -180 Or Val(lon) > 180 Then
                    MessageBox.Show("Invalid longitude. Must be >= -180 and <= 180", "Input error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Exit Do
                End If

            End If
        Loop

        If lon.Trim = "" Then
            Exit Sub
        End If
        Me.lblEvtLon.Text = lon

        '---------- Depth

        Do Until False
            depth = InputBox("Enter the Depth of the event (Km) Do not use negative numbers.", "Event Depth (Km)", depth)
            If depth.Trim = "" Then
                Exit Sub
            End If
            If Val(depth) = 0 Then
                If MessageBox.Show("Did you mean 0 depth?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    depth = "0"
                    Exit Do
                End If
            Else
                ' Depth is accepted from 0 to 700 km.
                If Val(depth) < 0 Or Val(depth) > 700 Then
                    MessageBox.Show("Invalid depth. Must be >= 0 and <= 700", "Input error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Exit Do
                End If
            End If
        Loop

        If depth.Trim = "" Then
            Exit Sub
        End If
        Me.lblEvtDeep.Text = depth


        '------------- end depth

        Do Until False
            time = InputBox("Enter the Time of the event (HHMMSS) Do not use date or separators.", "Event Time", time)
            If time.Trim = "" Then
                Exit Sub
            End If
            ' Only the length is tested here. The digits are checked in cmdDoIt.
            If time.Length = 6 Then
                Exit Do
            Else
                MessageBox.Show("Invalid time. Must be in the format HHMMSS", "Input error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Loop

        If time.Trim = "" Then
            Exit Sub
        End If

        Me.lblEvtTime.Text = time

    End Sub

    ''' <summary>
    ''' Actually create the output file, and then read it to produce the results.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdDoIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoIt.Click

        Dim cancel As Boolean = False

        Dim StaNet As DataRowView ' holds row values of the combo box select
        Dim net As String = ""
        Dim sta As String = ""
        Dim phases As String = ""

        ' Append False empties atc.bat as soon as the writer opens, before the inputs are checked.
        ' Both branches below close it.
        Dim writer As New StreamWriter(TAUP & "\atc.bat", False)
        Dim reader As StreamReader = Nothing
        Dim str As New StringBuilder("")

        Dim loop1 As Integer = 0
        Dim tmp As String = ""
        Dim arrive As String = ""
        Dim linesToReturn As New List(Of String)
        Dim linesForTruncatedOutput As New List(Of String)
        Dim dtTime As New Date

        If Me.lblEvtDeep.Text.Trim = "" Then
            cancel = True
        End If
        If Me.lblEvtLat.Text.Trim = "" Then
            cancel = True
        End If
        If Me.lblEvtLon.Text.Trim = "" Then
            cancel = True
        End If
        If Me.lblEvtTime.Text.Trim = "" Then
            cancel = True
        End If
        If Me.cboNetStation.Enabled = False Then
            If Me.txtStaLat.Text.Trim = "" Or Me.txtStaLon.Text.Trim = "" Then
                cancel = True
            End If
        End If

        Try
        If cancel = False Then

            ' A disabled combo means the station load failed, so the temporary text boxes supply
            ' the station position.
            If Me.cboNetStation.Enabled = False Then
                ' it should always be current as being disabled etc, should reload.
                net = Me.txtStaLat.Text.Trim
                sta = Me.txtStaLon.Text.Trim
            Else
                StaNet = Me.cboNetStation.SelectedItem
                ' Columns 1 and 2 are latitude and longitude, in the order of the SELECT in
                ' FTauP_Load.
                net = StaNet.Row(1).ToString
                sta = StaNet.Row(2).ToString
            End If
            ' lblEvtTime must hold at least six characters as HHMMSS. Only a time is parsed, so
            ' dtTime carries no real date.
            If Not Date.TryParse(Me.lblEvtTime.Text.Substring(0, 2) & ":" & Me.lblEvtTime.Text.Substring(2, 2) & ":" & Me.lblEvtTime.Text.Substring(4, 2), dtTime) Then
                MessageBox.Show("Invalid event time. Must be in the format HHMMSS", "Input error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Only the drive letter is taken from TAUP, because cd alone does not change drives in
            ' a batch file. For example, D:\Data\TauP gives "D:" followed by "cd \Data\TauP". TAUP
            ' must begin with a drive letter.
            str.Append(TAUP.Substring(0, 2) & ControlChars.NewLine)
            str.Append("cd " & TAUP.Substring(2) & ControlChars.NewLine)
            ' The arguments are -evt lat lon, then -h depth in km, then -sta lat lon. Each value
            ' passes through CleanNumber first.
            str.Append("taup_time.bat -evt " & CleanNumber(Me.lblEvtLat.Text.Trim) & " " & CleanNumber(Me.lblEvtLon.Text.Trim))
            str.Append(" -h " & CleanNumber(Me.lblEvtDeep.Text.Trim))
            str.Append(" -sta " & CleanNumber(net) & " " & CleanNumber(sta))
            ' The output path is relative, so it resolves inside the TAUP folder after the cd
            ' above.
            str.Append(" -o .\atcout.txt" & ControlChars.NewLine)

            writer.WriteLine(str.ToString)
            writer.Flush()
            writer.Close()

            ' The old output is removed first so the existence check below only sees a file from
            ' this run.
            If My.Computer.FileSystem.FileExists(TAUP & "\atcout.txt") Then
                My.Computer.FileSystem.DeleteFile(TAUP & "\atcout.txt")
            End If

            ' Process.Start returns as soon as atc.bat is launched and does not wait for TauP to
            ' finish, so the polling loop below is what waits for the output.
            ' Off Windows the batch file can't run: mono runs the stand-in taup_time.exe from the
            ' program folder, in the TauP folder, with the batch file's arguments (slashes for
            ' backslashes, which mono's argument parsing drops).
            Dim proc As Process
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                proc = System.Diagnostics.Process.Start(New ProcessStartInfo("mono", """" & FilePathTauP & "/taup_time.exe"" " & str.ToString.Substring(str.ToString.IndexOf("-evt")).Trim.Replace("\", "/")) With {.WorkingDirectory = TAUP.Replace("\", "/"), .UseShellExecute = False})
            Else
                proc = System.Diagnostics.Process.Start(TAUP & "\atc.bat")
            End If
            ' wait until the file exists
            ' input file, means the program executed properly.
            ' be careful if file name not found program will just halt, though as we
            ' code for the file not found so there should be a message.
            ' give it 20 seconds before beating a retreat.
            For loop1 = 0 To 3
                ' There are four waits of 5 seconds, so up to 20 seconds, on the UI thread. The
                ' form does not respond while it waits. The loop stops at the first check that
                ' finds the batch finished and the file present.
                Threading.Thread.Sleep(5000)
                If proc.HasExited AndAlso My.Computer.FileSystem.FileExists(TAUP & "\atcout.txt") Then
                    Exit For
                End If
            Next
            ' now file does exist we can start on it.

            If proc.HasExited AndAlso My.Computer.FileSystem.FileExists(TAUP & "\atcout.txt") Then

                ' read the file
                ' step 1, record every line
                ' step 2, the line after the ---- are the phase and arrival time.
                '         add to second list for truncated output.
                reader = New StreamReader(TAUP & "\atcout.txt")
                ' loop1 is reused here as a flag. It becomes 1 at the first dashed separator and
                ' is never reset, so every later non-blank line is parsed as an arrival row.
                loop1 = 0
                Do While reader.EndOfStream = False
                    tmp = reader.ReadLine
                    linesToReturn.Add(tmp)
                    If tmp.StartsWith("-----") Then
                        ' next line has the data we want.
                        loop1 = 1
                    Else
                        If loop1 = 1 Then
                            If tmp.Trim > "" Then
                                ' str still holds the batch text at this point. It is cleared for
                                ' each summary row.
                                str.Length = 0
                                ' The columns are fixed: characters 19-23 hold the phase name and
                                ' 24-33 hold the travel time in seconds. A non-blank row shorter
                                ' than 34 characters throws here.
                                str.Append("   Phase = " & tmp.Substring(19, 5).Trim.PadRight(6))
                                arrive = tmp.Substring(24, 10).Trim
                                ' The arrival time is the event time plus the travel seconds. For
                                ' example, event 123000 with travel time 456.7 gives 12:37:36,
                                ' because the format drops the fraction. Times past midnight wrap,
                                ' since the date is ignored.
                                str.Append("Arrival time at station: " & dtTime.AddSeconds(Val(arrive)).ToString("HH:mm:ss").PadLeft(10))
                                linesForTruncatedOutput.Add(str.ToString)
                            End If
                        End If
                    End If
                Loop
                ' need to close the file so we can work with it!
                reader.Close()

                ' refilling the str string with the values we want.
                str.Length = 0
                ' The full TauP output goes first, then a blank line, then the per-phase summary.
                For Each line As String In linesToReturn
                    str.Append(line & ControlChars.NewLine)
                Next
                str.Append(ControlChars.NewLine)
                For Each line As String In linesForTruncatedOutput
                    str.Append(line & ControlChars.NewLine)
                Next
                Me.txtOutput.Text = str.ToString

                ' Tab index 1 is the Results page.
                Me.TabControl1.SelectTab(1)
                Me.txtOutput.SelectionStart = 0
                Me.txtOutput.SelectionLength = 0
            Else
                MessageBox.Show("Something must have gone wrong. I can't find the output file.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        Else
            writer.Close()
            MessageBox.Show("One of more parameters were incorrect.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If
        Finally
            writer.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Keep only the characters a number can hold so nothing else reaches the batch file.
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CleanNumber(ByVal value As String) As String
        Dim sb As New StringBuilder("")
        For Each c As Char In value
            ' Only digits, point, comma and signs are kept. For example, "-12.5 S" becomes
            ' "-12.5". Input with none of these gives an empty string.
            If Char.IsDigit(c) Or c = "."c Or c = ","c Or c = "-"c Or c = "+"c Then
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

    Private Sub cmdHelp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdHelp.MouseUp

        Dim helplink As String = "http://taup-help.example/taup-arrival-times-interface/"
        Dim sitename As String = "QVS Help: TauP Launcher"

        Try
            ' MouseUp is handled because a button's Click fires only for the left button. Left
            ' opens the default browser, and any other button opens the in-app viewer.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                LaunchUrlOrDocument(helplink)
            Else
                Dim web As New FWeb01
                web.SiteName = sitename ' text to put in the lower banner.
                web.SiteAddress = helplink ' the link to go to.
                web.ShowDialog()
            
            End If

        Catch ex As Exception
            MessageBox.Show("Failed to launch the help page [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
