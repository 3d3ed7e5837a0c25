Public Class FEqAddEdit

    Friend Event SaveData(ByVal eData As EventData, ByVal Editing As Boolean)
    Friend Event CancelEditNew()
    Friend Event StartedEditing()
    Friend Event FinishedEditing()

    Private m_bInNew As Boolean = False
    Private m_objDV As New EventData
    Private m_bEditing As Boolean = False

    '************************************************************************************
    'Procedure:     EQDataValues
    'Params:        EQData, Object of type EventData
    '
    'Description:   Property to set/get the data object EQData
    '
    'Called by:     FDataMain.vb - EQuakesDoQuake
    'Returns:       None                          
    '************************************************************************************
    Friend Property EQDataValues() As EventData
        Get
            Return m_objDV
        End Get
        Set(ByVal value As EventData)
            Dim sModSource As String = ""

            m_objDV = value

            ' USGS records are stored as "usgs" but the provider list names that job "USGSTXT";
            ' other sources are matched by their upper-cased name. FindString is a
            ' case-insensitive prefix match and returns -1 when nothing matches, which leaves the
            ' provider unselected. The list is only filled in Load, so setting this property
            ' before Load finds no provider.
            If m_objDV.FileSource = "usgs" Then
                sModSource = "USGSTXT"
            Else
                sModSource = m_objDV.FileSource.ToUpper
            End If
            cboDataProvider.SelectedIndex = cboDataProvider.FindString(sModSource)

            txtQuakeID.Text = m_objDV.EventID
            txtNetSource.Text = m_objDV.Network
            txtDepth.Text = m_objDV.Depth.ToString
            ' Depth is always shown as Km (index 0) when a record is loaded, whatever unit was
            ' picked before.
            cboDType.SelectedIndex = 0
            txtLocation.Text = m_objDV.Location
            ' NumericUpDown throws if a value falls outside its range: latitude -90 to 90,
            ' longitude -180 to 180, magnitude -3 to 10.5, stations 0 (an import's unknown count)
            ' to 1000.
            nudLat.Value = m_objDV.Latitude
            nudLon.Value = m_objDV.Longitude
            nudMag.Value = m_objDV.Magnitude

            ' An unknown magnitude type falls back to index 0, "M".
            cboMagType.SelectedIndex = cboMagType.FindString(m_objDV.MagType)
            If cboMagType.SelectedIndex < 0 Then
                cboMagType.SelectedIndex = 0
            End If

            ' The event's own date and time (UTC), where the list's text reads as one.
            Dim dteEvent As Date
            If Date.TryParse(m_objDV.EventDateAsString, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AdjustToUniversal, dteEvent) Then
                dtpQuakeDate.Value = dteEvent
                dtpQuakeTime.Value = dteEvent
            End If
            txtVersion.Text = m_objDV.Version
            nudStns.Value = m_objDV.NumberOfStations
            chkFelt.Checked = m_objDV.FeltFlag
            ' An unknown status falls back to index 0, "Unknown".
            cboStatus.SelectedIndex = cboStatus.FindString(m_objDV.Status)
            If cboStatus.SelectedIndex < 0 Then
                cboStatus.SelectedIndex = 0
            End If

            ' Loading a record marks the panel as editing, and SaveData passes this flag on.
            m_bEditing = True
            cmdSave.Enabled = True

        End Set
    End Property

    '************************************************************************************
    'Procedure:    FEqAddEdit_Load
    'Params:        ByVal sender As System.Object - Object calling the routine (e.g. Button)
    '               ByVal e As System.EventArgs - Event which has triggered the function
    '
    'Description:   Exactly what it says on the tin
    '
    'Called by:     INTERNAL
    'Returns:       None                          
    '************************************************************************************
    Private Sub FEqAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For Each sItem As String In MGeneral.Config.GetDataJobsList()
            cboDataProvider.Items.Add(sItem)
        Next sItem

        ResetForm()

    End Sub

    '************************************************************************************
    'Procedure:    ResetForm
    'Params:        None
    '
    'Description:   Exactly what it says on the tin
    '
    'Called by:     INTERNAL
    '               FDataMain.vb
    'Returns:       None                          
    '************************************************************************************
    Friend Sub ResetForm()

        ' defaults
        cboMagType.SelectedIndex = 5
        ' Index 5 above is "ML". The time picker shows only the time of day, so only the 12:00:00
        ' part of this value matters.
        dtpQuakeDate.Value = Today
        dtpQuakeTime.Value = "01/01/2000 12:00:00"
        cboDType.SelectedIndex = 0
        cboStatus.SelectedIndex = 0

    End Sub

    '************************************************************************************
    'Procedure:    StartNewEntry
    'Params:        ByVal sender As System.Object - Object calling the routine (e.g. Button)
    '               ByVal e As System.EventArgs - Event which has triggered the function
    '
    'Description:   Start the process of entering a new quake manually
    '
    'Called by:     INTERNAL
    '               BUTTON
    'Returns:       None                          
    '************************************************************************************
    Private Sub StartNewEntry(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        ' reset form
        ResetForm()

        ' The source group and Save are disabled by default, so provider and ID can only be
        ' entered for a new quake.
        gboxSource.Enabled = True
        cmdSave.Enabled = True

        m_objDV = New EventData
        m_bEditing = False
        m_bInNew = True

    End Sub

    '************************************************************************************
    'Procedure:    SaveChanges
    'Params:        ByVal sender As System.Object - Object calling the routine (e.g. Button)
    '               ByVal e As System.EventArgs - Event which has triggered the function
    '
    'Description:   Save the changes from the form to the EventData object
    '
    'Called by:     INTERNAL
    'Returns:       None                          
    '************************************************************************************
    Private Sub SaveChanges(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim bDoSave As Boolean = True

        If bDoSave Then

            ' Provider, ID, network, date and time are copied only for a new quake; an edited
            ' record keeps its own.
            If Not m_bEditing Then
                m_objDV.FileSource = cboDataProvider.Text.ToLower
                m_objDV.EventID = txtQuakeID.Text
                m_objDV.Network = txtNetSource.Text
                m_objDV.DateTimeIn = dtpQuakeDate.Value.Date.Add(dtpQuakeTime.Value.TimeOfDay).ToString(MGeneral.ZuluDate, Globalization.CultureInfo.InvariantCulture)
            End If
            m_objDV.Depth = txtDepth.Text
            m_objDV.Location = txtLocation.Text
            m_objDV.Latitude = nudLat.Value
            m_objDV.Longitude = nudLon.Value
            m_objDV.Magnitude = nudMag.Value
            m_objDV.MagType = cboMagType.SelectedItem.ToString
            m_objDV.Version = txtVersion.Text
            m_objDV.NumberOfStations = nudStns.Value
            m_objDV.FeltFlag = chkFelt.Checked
            m_objDV.Status = cboStatus.SelectedItem

            ' The same EventData instance held by this panel is handed to the listener.
            RaiseEvent SaveData(m_objDV, m_bEditing)
            ' A new quake once saved is edited by the next save, not added again.
            m_bEditing = True

        End If

    End Sub

    '************************************************************************************
    'Procedure:    cmdCancel_Click
    'Params:        ByVal sender As System.Object - Object calling the routine (e.g. Button)
    '               ByVal e As System.EventArgs - Event which has triggered the function
    '
    'Description:   Cancel the current mini dialog
    '
    'Called by:     INTERNAL
    '               BUTTON
    'Returns:       None                          
    '************************************************************************************
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' FinishedEditing is raised before CancelEditNew, so listeners see editing end before the
        ' cancel.
        ResetForm()
        RaiseEvent FinishedEditing()
        RaiseEvent CancelEditNew()

    End Sub

    '************************************************************************************
    'Procedure:    TextBoxEnter
    'Params:        ByVal sender As System.Object - Object calling the routine (e.g. Button)
    '               ByVal e As System.EventArgs - Event which has triggered the function
    '
    'Description:   Start editing a text box (raise event to FDataMain)
    '
    'Called by:     INTERNAL
    '               ENTER
    'Returns:       None                          
    '************************************************************************************
    Private Sub TextBoxEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepth.Enter, txtLocation.Enter, txtNetSource.Enter, txtQuakeID.Enter, txtVersion.Enter, nudMag.Enter, nudLat.Enter, nudLon.Enter, nudStns.Enter, dtpQuakeDate.Enter, dtpQuakeTime.Enter
        ' The boxes typed into report editing, so the main window's list keys (1, 7, M, Y...) stay
        ' text. Combo and check box changes raise nothing.
        RaiseEvent StartedEditing()
    End Sub


    '************************************************************************************
    'Procedure:    TextBoxLeave
    'Params:        ByVal sender As System.Object - Object calling the routine (e.g. Button)
    '               ByVal e As System.EventArgs - Event which has triggered the function
    '
    'Description:   A text box has been modified (raise event to FDataMain)
    '
    'Called by:     INTERNAL
    '               LEAVE
    'Returns:       None                          
    '************************************************************************************
    Private Sub TextBoxLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepth.Leave, txtLocation.Leave, txtNetSource.Leave, txtQuakeID.Leave, txtVersion.Leave, nudMag.Leave, nudLat.Leave, nudLon.Leave, nudStns.Leave, dtpQuakeDate.Leave, dtpQuakeTime.Leave
        RaiseEvent FinishedEditing()
    End Sub

End Class
