''' <summary>
''' Picks the event for the arrival-time tool from the latest events of a provider. Each line of
''' lstEvents starts with the event's QuakeID; SQLStatement is the query the list was read with
''' (QuakeID first, then the date, position, depth, magnitude and location), or "" when the user
''' cancelled.
''' </summary>
Public Class FTauPSelect

    Private m_strSQL As String = ""
    Private m_bOK As Boolean = False

    Friend ReadOnly Property SQLStatement() As String
        Get
            If m_bOK Then Return m_strSQL
            Return ""
        End Get
    End Property

    Private Sub FTauPSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cboProvider.Items.AddRange(New String() {"USGS", "EMSC", "NEWZ", "GFZP", "AUST", "JMA", "NRCAN", "BGSUK", "GRNOA", "IRAN", "ICE", "ANSS", "CENT"})
        cboProvider.SelectedIndex = 0
    End Sub

    Private Sub ProviderChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProvider.SelectedIndexChanged
        Dim dtEvents As DataTable

        lstEvents.Items.Clear()
        cmdOK.Enabled = False
        m_strSQL = "SELECT TOP(200) QuakeID,DateTimeAsString,Latitude,Longitude,Depth,Magnitude,Location FROM " &
                   MGeneral.Config.DataTableFromClass(cboProvider.SelectedItem.ToString) & " ORDER BY DateTimeAsString DESC"
        dtEvents = MGeneral.cCommon.SelectRowsIntoDataTable(m_strSQL)
        If dtEvents Is Nothing Then Exit Sub
        For Each row As DataRow In dtEvents.Rows
            lstEvents.Items.Add(row("QuakeID").ToString & "  " & row("DateTimeAsString").ToString & "  M" &
                                Val(row("Magnitude")).ToString("0.0") & "  " & row("Location").ToString)
        Next
    End Sub

    Private Sub EventSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEvents.SelectedIndexChanged
        cmdOK.Enabled = (lstEvents.SelectedIndex >= 0)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click, lstEvents.DoubleClick
        If lstEvents.SelectedIndex < 0 Then Exit Sub
        m_bOK = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
