Imports QVSConfiguration

''' <summary>
''' The providers panel of a quake list: which providers' tables the list reads (ticking a box
''' sets the module-wide MGeneral show flag of that provider), auto-refresh for the list and its
''' suspension, and multi-select. A provider's box is enabled when the config database holds an
''' initialised data job for it; the ANSS and Centennial catalogues are filled from files and are
''' always enabled.
''' </summary>
Partial Public Class FProviders

    Friend Event AutoRefreshChanged(ByVal State As Boolean)
    Friend Event SuspendARThisForm(ByVal State As Boolean)
    Friend Event RefreshData()
    Friend Event MultiSelectChanged(ByVal State As Boolean)

    Public Sub New()
        InitializeComponent()
        EnableProviders()
        chkAutoRefresh.Checked = CBool(MGeneral.Config.GetParameterForID(EnumSets.PValues.genAutoRefreshDisplay, False))
    End Sub

    ''' <summary>
    ''' Enables each provider that has a data job, and ticks every enabled provider when no list
    ''' has chosen any provider yet. Otherwise the list's first refresh sets them from the
    ''' module-wide flags (FDisplayPro's ShouldUpdateJobFlags handler).
    ''' </summary>
    Private Sub EnableProviders()
        Dim jobs As List(Of String) = Nothing

        Try
            jobs = MGeneral.Config.GetDataJobsList(True)
        Catch ex As Exception
            jobs = Nothing
        End Try
        chkUSGS.Enabled = HasJob(jobs, "USGS")
        chkEMSC.Enabled = HasJob(jobs, "EMSC")
        chkGNTNZ.Enabled = HasJob(jobs, "NEWZ")
        chkPotsdam.Enabled = HasJob(jobs, "GFZP")
        chkAUST.Enabled = HasJob(jobs, "AUST")
        chkJMA.Enabled = HasJob(jobs, "JMA")
        chkNRCAN.Enabled = HasJob(jobs, "NRCAN")
        chkUK.Enabled = HasJob(jobs, "BGSUK")
        chkGRNOA.Enabled = HasJob(jobs, "GRNOA")
        chkIRAN.Enabled = HasJob(jobs, "IRAN")
        chkVEDUR.Enabled = HasJob(jobs, "ICE")
        chkANSS.Enabled = True
        chkCent.Enabled = True

        If Not (MGeneral.OneFound OrElse MGeneral.ANSSShow OrElse MGeneral.CENTShow) Then
            For Each chk As CheckBox In gboxProviders.Controls
                chk.Checked = chk.Enabled
            Next
        End If
    End Sub

    ''' <summary>
    ''' A job whose table is the provider's counts (any of the USGS feeds for USGS). Without a job
    ''' list (no config database) every provider counts as available.
    ''' </summary>
    Private Function HasJob(ByVal Jobs As List(Of String), ByVal JobClass As String) As Boolean
        Return Jobs Is Nothing OrElse Jobs.Exists(Function(j) MGeneral.Config.DataTableFromClass(j) = MGeneral.Config.DataTableFromClass(JobClass))
    End Function

    Private Sub ProviderTicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        chkUSGS.CheckedChanged, chkEMSC.CheckedChanged, chkGNTNZ.CheckedChanged, chkPotsdam.CheckedChanged,
        chkAUST.CheckedChanged, chkJMA.CheckedChanged, chkNRCAN.CheckedChanged, chkUK.CheckedChanged,
        chkGRNOA.CheckedChanged, chkIRAN.CheckedChanged, chkVEDUR.CheckedChanged, chkANSS.CheckedChanged,
        chkCent.CheckedChanged

        ' Only the ticked box's own flag is written, so pushing the flags back into the boxes one
        ' by one (ShouldUpdateJobFlags) does not overwrite the flags not pushed yet.
        Dim chk As CheckBox = CType(sender, CheckBox)
        Select Case chk.Name
            Case chkUSGS.Name : MGeneral.USGSShow = chk.Checked
            Case chkEMSC.Name : MGeneral.EMSCShow = chk.Checked
            Case chkGNTNZ.Name : MGeneral.GNTNZShow = chk.Checked
            Case chkPotsdam.Name : MGeneral.GFZPotsShow = chk.Checked
            Case chkAUST.Name : MGeneral.AUSTShow = chk.Checked
            Case chkJMA.Name : MGeneral.JMAShow = chk.Checked
            Case chkNRCAN.Name : MGeneral.NRCANShow = chk.Checked
            Case chkUK.Name : MGeneral.BGSUKShow = chk.Checked
            Case chkGRNOA.Name : MGeneral.GRNOAShow = chk.Checked
            Case chkIRAN.Name : MGeneral.IRANShow = chk.Checked
            Case chkVEDUR.Name : MGeneral.VEDURShow = chk.Checked
            Case chkANSS.Name : MGeneral.ANSSShow = chk.Checked
            Case chkCent.Name : MGeneral.CENTShow = chk.Checked
        End Select
    End Sub

    Private Sub chkAutoRefresh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoRefresh.CheckedChanged
        RaiseEvent AutoRefreshChanged(chkAutoRefresh.Checked)
    End Sub

    Private Sub chkSuspendAR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSuspendAR.CheckedChanged
        RaiseEvent SuspendARThisForm(chkSuspendAR.Checked)
    End Sub

    Private Sub chkMultiSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMultiSelect.CheckedChanged
        RaiseEvent MultiSelectChanged(chkMultiSelect.Checked)
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        RaiseEvent RefreshData()
    End Sub

    ''' <summary>
    ''' The list asks for its auto-refresh to stop (True) while an event is being edited, and to
    ''' go on again (False) afterwards.
    ''' </summary>
    Friend Sub SuspendAutoRefresh(ByVal State As Boolean)
        chkSuspendAR.Checked = State
    End Sub

    ''' <summary>
    ''' Turns multi-select off and greys it out (True), or makes it available again (False).
    ''' </summary>
    Friend Sub DisableMultiSelect(ByVal State As Boolean)
        If State Then chkMultiSelect.Checked = False
        chkMultiSelect.Enabled = Not State
    End Sub

End Class
