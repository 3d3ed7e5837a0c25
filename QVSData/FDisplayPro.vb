''' <summary>
''' Hosts a docked workspace whose main document is an earthquake event list, with criteria,
''' provider and edit panels auto-hidden on the left, and relays requests between them. The list
''' raises events to ask for magnitude, filter, network, shape, lat/lon and region settings, and the
''' handlers here fill its ByRef arguments from the criteria panel. The provider panel switches the
''' list's auto-refresh and multi-select, and the list can ask the provider panel to suspend those
''' in return. An event picked in the list goes to the edit panel, whose save or cancel comes back
''' here to store it and refresh. Every refresh goes through RefreshTheData, which also rewrites the
''' main window's row count.
''' </summary>
Public Class FDisplayPro
    Inherits System.Windows.Forms.Form

    Private WithEvents EQData As New FDisplayDataView
    Private WithEvents Providers As New FProviders
    Private WithEvents Criteria As New FCriteria
    Private WithEvents QuakeEdit As New FEqAddEdit
    Private m_strDataEndAsString As String = ""
    Private m_strDataStartAsString As String = ""

    Private m_strViewingMode As String = ""

    Private m_bFiltering As Boolean = False
    Private m_bJalnetecRalrinor As Boolean = False

    Private Const DOCK_LAYOUT_FILE As String = "dplayout.config"

    ''' <summary>
    ''' Setting a minimum also resets the maximum box to 10, so a value of 4.5 leaves the criteria
    ''' range at 4.5 to 10.
    ''' </summary>
    Friend WriteOnly Property MinMagnitude() As Decimal
        Set(ByVal value As Decimal)
            Criteria.txtMinMag.Text = value.ToString
            Criteria.txtMaxMag.Text = "10"

        End Set
    End Property

    ''' <summary>
    ''' These setters pass the value straight to the list; this form keeps no copy of it.
    ''' </summary>
    Friend WriteOnly Property DataFinishAsString() As String
        Set(ByVal Value As String)
            EQData.DataFinishAsString = Value
        End Set
    End Property

    Friend WriteOnly Property DataStartAsString() As String
        Set(ByVal Value As String)
            EQData.DataStartAsString = Value
        End Set
    End Property

    Friend WriteOnly Property ViewingMode() As String
        Set(ByVal Value As String)
            EQData.ViewingMode = Value
        End Set
    End Property

    Friend WriteOnly Property SpanNumber() As Short
        Set(ByVal Value As Short)
            EQData.SpanNumber = Value
        End Set
    End Property

    Friend Sub RefreshTheData(ByVal UseFilters As Boolean)
        EQData.RefreshTheDisplay(UseFilters)
        ' The list is read after the window was activated, so the status bar is given its count here.
        FDisplayPro_Activated(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The Criteria clear button runs first, so the refresh reads the criteria after the clear
    ''' handler has finished. An auto-hidden criteria panel is opened first, as its button can't
    ''' be clicked while the panel is closed.
    ''' </summary>
    Friend Sub RefreshTheData(ByVal UseFilters As Boolean, ByVal ClearFilters As Boolean)
        If WeifenLuo.WinFormsUI.Docking.DockHelper.IsDockStateAutoHide(Criteria.DockState) Then dockPanel.ActiveAutoHideContent = Criteria
        Criteria.cmdClear.PerformClick()
        RefreshTheData(UseFilters)
    End Sub

    ''' <summary>
    ''' The criteria filtering events and the edit panel's editing events share this flag, so
    ''' whichever start or finish event came last decides its value.
    ''' </summary>
    Friend ReadOnly Property Filtering() As Boolean
        Get
            Return m_bFiltering
        End Get
    End Property

    ''' <summary>
    ''' The toolbar refresh keeps the current filters; the clear button below empties the criteria
    ''' first and then refreshes without filters.
    ''' </summary>
    Private Sub RefreshData(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnRefresh.Click
        RefreshTheData(True)
    End Sub

    Private Sub ClearFilters(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnClear.Click
        RefreshTheData(False, True)
    End Sub

    Private Sub FDisplayPro_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Any exception here is discarded, leaving the status text as it was.
            FQDMain.sslblStatus.Text = "Viewing " & EQData.EventTable.Rows.Count.ToString & " rows of data."
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FDisplayPro_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
            ' Blanks the shared status label when focus leaves, so it never shows this window's
            ' count while another window is active.
            FQDMain.sslblStatus.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FDisplayPro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Layout is held while the four panels are added, so the dock panel arranges them once on
        ' resume rather than after each Show.
        dockPanel.SuspendLayout(True)
        Criteria.Show(dockPanel, WeifenLuo.WinFormsUI.Docking.DockState.DockLeftAutoHide)
        Providers.Show(dockPanel, WeifenLuo.WinFormsUI.Docking.DockState.DockLeftAutoHide)
        QuakeEdit.Show(dockPanel, WeifenLuo.WinFormsUI.Docking.DockState.DockLeftAutoHide)
        EQData.Show(dockPanel, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        dockPanel.ResumeLayout(True, True)

        ' Copies each provider checkbox's Enabled state, not its Checked state, into the list, for
        ' the eleven providers named here.
        EQData.BGSUKEnabled = Providers.chkUK.Enabled
        EQData.NRCANEnabled = Providers.chkNRCAN.Enabled
        EQData.EMSCEnabled = Providers.chkEMSC.Enabled
        EQData.GNTNZEnabled = Providers.chkGNTNZ.Enabled
        EQData.GRNOAEnabled = Providers.chkGRNOA.Enabled
        EQData.IRANEnabled = Providers.chkIRAN.Enabled
        EQData.JMAEnabled = Providers.chkJMA.Enabled
        EQData.USGSEnabled = Providers.chkUSGS.Enabled
        EQData.VEDUREnabled = Providers.chkVEDUR.Enabled
        EQData.ANSSEnabled = Providers.chkANSS.Enabled
        EQData.CENTEnabled = Providers.chkCent.Enabled

        ' The stored setting is turned into a Boolean with CBool and decides between levels 2 and
        ' 3 in the region query below.
        m_bJalnetecRalrinor = CBool(MGeneral.Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.genSeismicRegionGL, False))

    End Sub


    ''' <summary>
    ''' The provider panel drives the list's auto-refresh and single-page suspension; requests in
    ''' the other direction go through EQD_ShouldChangeRefresh.
    ''' </summary>
    Private Sub Prov_AutoRefreshChanged(ByVal State As Boolean) Handles Providers.AutoRefreshChanged
        EQData.AutoRefreshMode = State
    End Sub

    Private Sub Providers_SuspendARThisForm(ByVal State As Boolean) Handles Providers.SuspendARThisForm
        EQData.PageAutoRefreshSuspend = State
    End Sub

    Private Sub Prov_RefreshTheData() Handles Providers.RefreshData
        RefreshTheData(True)
    End Sub

    Private Sub Providers_MultiSelectChanged(ByVal State As Boolean) Handles Providers.MultiSelectChanged
        EQData.MultiSelectMode = State
        ' The multi-select state is also stored in MGeneral, so code outside this form can read
        ' it.
        MGeneral.DataMultiSelectOn = State
    End Sub

    Private Sub Crit_RequestRefresh(ByVal UseFilters As Boolean) Handles Criteria.RefreshData
        RefreshTheData(UseFilters)
    End Sub

    ''' <summary>
    ''' Criteria raise these around a filtering pass, and Filtering exposes the flag to other code.
    ''' </summary>
    Private Sub CriteriaBeginFiltering() Handles Criteria.StartedFiltering
        m_bFiltering = True
    End Sub

    Private Sub CriteriaEndFiltering() Handles Criteria.FinishedFiltering
        m_bFiltering = False
    End Sub

    ''' <summary>
    ''' Answers the list's region query through ByRef arguments. SLevel is 1 when optSR is checked.
    ''' Otherwise it is 2, unless m_bJalnetecRalrinor is set and optFE757 is not checked, which gives
    ''' 3. With regions off, or no region selected, the result is IsSRS False with level and number
    ''' 0.
    ''' </summary>
    Private Sub EQData_IsSeismoRegionSearch(ByRef IsSRS As Boolean, ByRef SLevel As Integer, ByRef RegionNumber As Integer) Handles EQData.IsSeismoRegionSearch
        IsSRS = Criteria.chkUseRegions.Checked
        If IsSRS Then
            If Criteria.optSR.Checked Then
                SLevel = 1
            Else
                If Not m_bJalnetecRalrinor Then
                    SLevel = 2
                Else
                    If Criteria.optFE757.Checked Then
                        SLevel = 2
                    Else
                        SLevel = 3
                    End If
                End If
            End If
            ' A selected item that is not a MireZa.TI is treated the same as no selection, which
            ' turns the region search off.
            Dim cboti As MireZa.TI = TryCast(Criteria.cboRegions.SelectedItem, MireZa.TI)
            If (cboti IsNot Nothing) Then
                RegionNumber = cboti.ItemData
            Else
                IsSRS = False
                SLevel = 0
                RegionNumber = 0
            End If
        Else
            SLevel = 0
            RegionNumber = 0
        End If
    End Sub

    ''' <summary>
    ''' The list asks, and the provider panel, which owns the auto-refresh and multi-select
    ''' controls, carries it out.
    ''' </summary>
    Private Sub EQD_ShouldChangeRefresh(ByVal State As Boolean) Handles EQData.ShouldSuspendRefresh
        Providers.SuspendAutoRefresh(State)
    End Sub

    Private Sub EQD_ShouldDisableMultiSelect(ByVal State As Boolean) Handles EQData.ShouldDisableMultiSelect
        Providers.DisableMultiSelect(State)
    End Sub

    ''' <summary>
    ''' Pushes the shared show-settings from MGeneral back into the provider checkboxes; this covers
    ''' Potsdam and AUST as well, which are not part of the Enabled copy made at load.
    ''' </summary>
    Private Sub EQData_ShouldUpdateJobFlags() Handles EQData.ShouldUpdateJobFlags
        Providers.chkUK.Checked = MGeneral.BGSUKShow
        Providers.chkNRCAN.Checked = MGeneral.NRCANShow
        Providers.chkEMSC.Checked = MGeneral.EMSCShow
        Providers.chkGNTNZ.Checked = MGeneral.GNTNZShow
        Providers.chkGRNOA.Checked = MGeneral.GRNOAShow
        Providers.chkIRAN.Checked = MGeneral.IRANShow
        Providers.chkJMA.Checked = MGeneral.JMAShow
        Providers.chkUSGS.Checked = MGeneral.USGSShow
        Providers.chkVEDUR.Checked = MGeneral.VEDURShow


        Providers.chkPotsdam.Checked = MGeneral.GFZPotsShow
        Providers.chkAUST.Checked = MGeneral.AUSTShow
        Providers.chkANSS.Checked = MGeneral.ANSSShow
        Providers.chkCent.Checked = MGeneral.CENTShow

    End Sub

    ''' <summary>
    ''' Values are handed over as trimmed text, so the list does its own number parsing and
    ''' validation.
    ''' </summary>
    Private Sub EQD_RQMagValues(ByRef MagMinValue As String, ByRef MagMaxValue As String) Handles EQData.RequestMagValues
        MagMinValue = Criteria.txtMinMag.Text.Trim
        MagMaxValue = Criteria.txtMaxMag.Text.Trim
    End Sub

    Private Sub EQD_RQFilters(ByRef FilterData As String) Handles EQData.RequestFilterValue
        FilterData = Criteria.txtFilter.Text.Trim
    End Sub

    Private Sub EQD_RQNetCode(ByRef NetCode As String) Handles EQData.RequestNetworkFilter
        NetCode = Criteria.txtNetSource.Text.Trim
    End Sub

    Private Sub EQD_RQShapeInUse(ByRef ShapeUsed As Boolean, ByRef ShapeData As QVSConfiguration.CfgLists.T4N) Handles EQData.RequestShapesSelected
        ' Index 0 counts as no shape, so only a later entry sets ShapeUsed; when it is False,
        ' ShapeData keeps whatever the caller passed in.
        If Criteria.cboShapes.SelectedIndex > 0 Then
            ShapeUsed = True
            ShapeData = CType(Criteria.cboShapes.SelectedItem, QVSConfiguration.CfgLists.T4N)
        Else
            ShapeUsed = False
        End If
    End Sub

    Private Sub AcceptEQDData(ByVal eData As EventData) Handles EQData.SendEditData
        ' The EDIT label stays visible until the edit panel reports a save or a cancel.
        QuakeEdit.EQDataValues = eData
        tslblEDIT.Visible = True
    End Sub

    ''' <summary>
    ''' The list writes and reads the criteria panel's lat/lon boxes as a single value through this
    ''' pair of handlers.
    ''' </summary>
    Private Sub FillLatLonBoxes(ByVal ShapeData As QVSConfiguration.CfgLists.T4N) Handles EQData.PassLatLonData
        Criteria.LatLonData = ShapeData
    End Sub

    Private Sub GetLatLonBoxes(ByRef ShapeData As QVSConfiguration.CfgLists.T4N) Handles EQData.RequestLatLonData
        ShapeData = Criteria.LatLonData
    End Sub

    Private Sub SaveEditedData(ByVal QuakeData As EventData, ByVal WasEditing As Boolean) Handles QuakeEdit.SaveData
        ' WasEditing picks an update of an existing event over insertion of a new one; the
        ' filtered refresh after it then shows the stored result.
        If WasEditing Then EQData.SaveEditedEvent(QuakeData) Else EQData.SaveNewEvent(QuakeData)
        tslblEDIT.Visible = False
        RefreshTheData(True)
    End Sub

    ''' <summary>
    ''' Editing reuses the filtering flag, so Filtering also reads True while an edit is in
    ''' progress.
    ''' </summary>
    Private Sub StartedEditInBox() Handles QuakeEdit.StartedEditing
        m_bFiltering = True
    End Sub

    Private Sub FinishedEditInBox() Handles QuakeEdit.FinishedEditing
        m_bFiltering = False
    End Sub

    ''' <summary>
    ''' A cancel still runs a filtered refresh, which puts the list back to its state before the
    ''' edit.
    ''' </summary>
    Private Sub CancelEditOrNew() Handles QuakeEdit.CancelEditNew
        tslblEDIT.Visible = False
        RefreshTheData(True)
    End Sub

    Private Sub tsbtnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        Me.Close()
    End Sub
End Class
