Imports System.ServiceProcess
Imports QVSDataClass
Imports QVSConfiguration


Public Class FGreeceUpdate

    Dim intMaxYear As Integer = 0
    Dim intMinYear As Integer = 0

    Private Sub FGreeceUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lists seven years with the current year first, so index 0 is this year.
        intMinYear = Year(Today()) - 6
        intMaxYear = Year(Today)

        For inti As Integer = intMaxYear To intMinYear Step -1
            Me.cboYear.Items.Add(inti.ToString)
        Next
        Me.cboYear.SelectedIndex = 0

        Me.cboMonth.SelectedIndex = Month(Today) - 1

        ' SelectionChangeCommitted fires only on user changes, so the pickers are set here for the
        ' defaults.
        Call Me.SetDatePickers()
    End Sub

    Private Sub InformationImageClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picInfo.Click

        MessageBox.Show("The complete dataset for the chosen month and year will be downloaded, but only events that fall within the selected dates will be added/updated to the database.", MGeneral.AppTitle, MessageBoxButtons.OK)

    End Sub

    Private Sub LimitCheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLimit.CheckedChanged

        Me.pnlLimit.Enabled = Me.chkLimit.Checked

    End Sub

    Private Sub YearChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectionChangeCommitted, cboYear.SelectionChangeCommitted

        Call Me.SetDatePickers()

    End Sub

    Private Sub SetDatePickers()

        Dim inti As Integer = 0

        ' Reset both limits first so that any later month or year can be assigned without leaving
        ' the picker's current range.
        Me.dtpStart.MinDate = Today.AddYears(-10)
        Me.dtpStart.MaxDate = DateSerial(Year(Today), 12, 31)
        ' Value is set while the limits are still wide, and only then is MinDate raised to it.
        ' Setting MinDate first could throw if the old Value fell outside the new month.
        Me.dtpStart.Value = DateSerial(Me.cboYear.SelectedItem, Me.cboMonth.SelectedIndex + 1, 1)
        Me.dtpStart.MinDate = Me.dtpStart.Value

        Me.dtpEnd.MinDate = Today.AddYears(-10)
        Me.dtpEnd.MaxDate = DateSerial(Year(Today), 12, 31)

        Select Case Me.cboMonth.SelectedIndex + 1
            Case 1, 3, 5, 7, 8, 10, 12
                inti = 31
            Case 2
                If CInt(Me.cboYear.SelectedItem) Mod 4 = 0 Then
                    inti = 29
                Else
                    inti = 28
                End If
            Case 4, 6, 9, 11
                inti = 30
        End Select
        ' inti is the month's last day, so End defaults to the end of the chosen month and then
        ' becomes its upper limit.
        Me.dtpEnd.Value = DateSerial(Me.cboYear.SelectedItem, Me.cboMonth.SelectedIndex + 1, inti)
        Me.dtpEnd.MinDate = Me.dtpStart.MinDate
        Me.dtpEnd.MaxDate = Me.dtpEnd.Value

        ' Start can never pass the end of the chosen month.
        Me.dtpStart.MaxDate = Me.dtpEnd.Value

    End Sub

    Private Sub ProcessRequest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'This uses the HTMLTableReader class to load the tables of NOA events for the
        'chosen month and year, works out the date limits of the events to look at, and
        'hands the month to the NOA archive import, storing and listing its events within those limits.
        Dim Report As New HTMLTableReader

        Dim strTargetFile As String
        Dim datStart As Date
        Dim datEnd As Date
        Dim strBaseURL As String
        Dim strMonthString As String
        Dim strYearString As String
        Dim intDaysInMonth As Integer = 0
        Dim RemovesList As New List(Of String)

        strBaseURL = "http://bbnet.gein.noa.gr/alerts_manual/"
        ' SelectedIndex is zero based, so index 2 gives "03".
        strMonthString = Format(Me.cboMonth.SelectedIndex + 1, "00")
        strYearString = Me.cboYear.SelectedItem.ToString()

        strTargetFile = MGeneral.Config().ApplicationDataFolder & "\noa-update-data.html"

        datStart = CDate(Nothing)
        datEnd = CDate(Nothing)

        RemovesList.Add("<small>")
        RemovesList.Add("</small>")
        RemovesList.Add("<b>")
        RemovesList.Add("</b>")
        RemovesList.Add(" bgcolor='#008080' align=center><font color='#FFFFFF'")
        RemovesList.Add("</font>")
        RemovesList.Add(" bgcolor='#D5EAEA' align=center")
        RemovesList.Add(" bgcolor='#FFD5BF' align=center")

        ' The path is <year>/<MM>/manual_alerts_<MM>_<year>.html.
        strBaseURL = strBaseURL & strYearString & "/" & strMonthString & "/" & "manual_alerts_" & _
            strMonthString & "_" & strYearString & ".html"

        'Do the reading thing now.
        Report.BaseURLAddress = strBaseURL
        Report.TargetFilePathName = strTargetFile
        Report.RemovesList = RemovesList
        Report.ReadFile()

        'Set the limits of the data we want to look at.
        If Me.chkLimit.Checked = True Then
            'We have a limit to the dates being entered.
            datStart = DateValue(Me.dtpStart.Value.ToString())
            ' The end becomes midnight of the next day, so the whole chosen last day is counted,
            ' matching the "inclusive" label. For example, an end on the 15th gives the 16th at
            ' 00:00. DateValue drops the time part.
            datEnd = DateValue(Me.dtpEnd.Value.AddDays(1).ToString())
        Else
            datStart = DateSerial(Me.cboYear.SelectedItem, Me.cboMonth.SelectedIndex + 1, 1)
            Select Case Me.cboMonth.SelectedIndex + 1
                Case 1, 3, 5, 7, 8, 10, 12
                    intDaysInMonth = 31
                Case 2
                    If CInt(Me.cboYear.SelectedItem) Mod 4 = 0 Then
                        intDaysInMonth = 29
                    Else
                        intDaysInMonth = 28
                    End If
                Case 4, 6, 9, 11
                    intDaysInMonth = 30
            End Select

            ' The day after the month's last day, at 00:00, so the whole last day is counted.
            datEnd = DateSerial(Me.cboYear.SelectedItem, Me.cboMonth.SelectedIndex + 1, intDaysInMonth + 1)

        End If

        ' The downloaded month goes to the NOA archive import. Its events between the limits are
        ' written to the GRNOA table, matched by time and position against the stored events of
        ' those days (the dates as DateTimeAsString prefixes, so the end day stays exclusive), and
        ' listed.
        If Report.Tables.Count > 0 Then
            Dim job As New EQJob With {.StoreFileName = strTargetFile}
            Dim controller As New DataImportController(EnumSets.QVSOperationalMode.modeQVSProg)
            controller.GreekArchiveImport(False).ImportArchiveData(job)
            Me.lstEvents.Items.Clear()
            For Each quake As EQEvent In job.Quakes.Cast(Of EQEvent).ToList()
                If quake.Original.EventDate >= datStart AndAlso quake.Original.EventDate < datEnd Then
                    Me.lstEvents.Items.Add(quake.Original.EventDateAsString & "  M" & quake.Original.Magnitude.ToString & "  " & quake.Original.Location)
                Else
                    job.Quakes.Delete(quake.ID)
                End If
            Next
            job.EarliestFileDate = datStart.ToString("yyyy-MM-dd")
            job.LatestFileDate = datEnd.ToString("yyyy-MM-dd")
            controller.WriteNonIDEvents("GRNOA", "noa", job)
        End If

    End Sub

    Private Sub dcbTop_CloseForm() Handles dcbTop.CloseForm

        Me.Close()

    End Sub

End Class
