Imports System.Windows.Forms
Imports QVSConfiguration

''' <summary>
''' This window is used to display the wide variety of criteria that can be selected as filter options.
''' </summary>
Partial Public Class FCriteria
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend Event RefreshData(ByVal UseFilter As Boolean)
    Friend Event StartedFiltering()
    Friend Event FinishedFiltering()

    Private m_ndecDefaultMagValue As Decimal = 1
    Private m_bSaveMultiFilters As Boolean = False

    Private UserACData As New Windows.Forms.AutoCompleteStringCollection

    Private m_bGabbitasLoring As Boolean = False

#Region "Control events"
    ''' <summary>
    ''' Respond to the clear button click.
    ''' </summary>
    ''' <param name="sender">The object that called the procedure. (Button)</param>
    ''' <param name="e">The event argument.</param>
    ''' <remarks>Purposely doesn't call filter changed</remarks>
    Private Sub ClearFilterInformation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Me.txtFilter.Text = ""
        Me.txtNetSource.Text = ""
        ' Resets to the pinned default with two decimals, e.g. 1 becomes "1.00". Clear never
        ' raises RefreshData, so the map keeps its old filter until Refresh is pressed.
        Me.txtMinMag.Text = m_ndecDefaultMagValue.ToString("0.00")
        Me.txtMaxMag.Text = ""
        Me.txtLatMax.Text = ""
        Me.txtLatMin.Text = ""
        Me.txtLonMax.Text = ""
        Me.txtLonMin.Text = ""
        ' Index 0 is the "(none)" entry that LoadShapeNames always adds first, so the combo must
        ' be loaded before this runs.
        cboShapes.SelectedIndex = 0
        ' Unchecking also disables the region controls through RegionsCheckChanged.
        chkUseRegions.Checked = False

    End Sub

    ''' <summary>
    ''' Lat-long data. (property)
    ''' </summary>
    ''' <value>A T4N structure that allows any information type to be returned with some constraints on what can be saved to it.</value>
    ''' <returns>The appropriate lat-long data in a T4N data type</returns>
    ''' <remarks>Value 1-2 are lat min and max, 3-4 same for longitude</remarks>
    Friend Property LatLonData() As CfgLists.T4N
        Get
            Dim ReturnThis As New CfgLists.T4N
            ' All four boxes must be non-blank, otherwise Text is never set to "VALID" and the
            ' values are not read. Val reads only the leading number with a period as decimal
            ' point, so "12abc" gives 12 and "abc" gives 0.
            If txtLatMin.Text.Trim > "" AndAlso txtLatMax.Text.Trim > "" AndAlso txtLonMin.Text.Trim > "" AndAlso txtLonMax.Text.Trim > "" Then
                ReturnThis.Text = "VALID"
                ReturnThis.Value1 = CDec(Val(txtLatMin.Text))
                ReturnThis.Value2 = CDec(Val(txtLatMax.Text))
                ReturnThis.Value3 = CDec(Val(txtLonMin.Text))
                ReturnThis.Value4 = CDec(Val(txtLonMax.Text))
            End If
            Return ReturnThis
        End Get
        Set(ByVal value As CfgLists.T4N)
            txtLatMin.Text = CStr(value.Value1)
            txtLatMax.Text = CStr(value.Value2)
            txtLonMin.Text = CStr(value.Value3)
            txtLonMax.Text = CStr(value.Value4)
        End Set
    End Property

    ''' <summary>
    ''' Clear the lat-long boxes when a shape is selected.
    ''' </summary>
    ''' <param name="sender">The calling object (ComboBox)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub cboShapes_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShapes.SelectionChangeCommitted
        ' Clearing the rectangle stops LatLonData from returning a VALID rectangle alongside the
        ' chosen shape.
        Me.txtLatMin.Text = ""
        Me.txtLatMax.Text = ""
        Me.txtLonMin.Text = ""
        Me.txtLonMax.Text = ""
    End Sub

    ''' <summary>
    ''' Send a message that the filter data has changed.
    ''' </summary>
    ''' <param name="sender">The calling object (TextBox)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub TextFilterLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Leave
        Dim PhrasesChanged As Boolean
        Dim PhraseList As New List(Of String)

        Dim Phrase As String

        PhrasesChanged = False
        If txtFilter.Text.Trim > "" Then
            If Not m_bSaveMultiFilters Then
                'Only add into the in memory list if you don't want to save multi section entry.
                If Not txtFilter.Text.Contains("|") Then
                    ' Compared and stored in lower case, so "Chile" and "chile" count as one
                    ' phrase.
                    If Not UserACData.Contains(txtFilter.Text.ToLower) Then
                        UserACData.Add(txtFilter.Text.ToLower)
                        PhrasesChanged = True
                    End If
                End If
            Else
                If Not UserACData.Contains(txtFilter.Text.ToLower) Then
                    UserACData.Add(txtFilter.Text.ToLower)
                    PhrasesChanged = True
                End If

            End If
        End If

        ' Only written back when a new phrase was added. The collection is copied into a list so
        ' it can be sorted before saving.
        If PhrasesChanged Then
            For Each Phrase In UserACData
                PhraseList.Add(Phrase)
            Next

            'Now sort and re-save
            PhraseList.Sort()
            MGeneral.Config.SetFilters(PhraseList)
        End If

        ' Raised on every leave, whether or not a phrase was added.
        RaiseEvent FinishedFiltering()
    End Sub

    ''' <summary>
    ''' Send a message that filtering has started.
    ''' </summary>
    ''' <param name="sender">The calling object (TextBox)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub TextBoxEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Enter, txtNetSource.Enter, _
        txtLatMax.Enter, txtLatMin.Enter, txtLonMax.Enter, _
        txtLonMin.Enter, txtMaxMag.Enter, txtMinMag.Enter

        RaiseEvent StartedFiltering()
    End Sub
    ''' <summary>
    ''' Send a message that filtering has finished.
    ''' </summary>
    ''' <param name="sender">The calling object (TextBox)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub TextBoxLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetSource.Leave, _
     txtLatMax.Leave, txtLatMin.Leave, txtLonMax.Leave, _
     txtLonMin.Leave, txtMaxMag.Leave, txtMinMag.Leave

        RaiseEvent FinishedFiltering()
    End Sub

    ''' <summary>
    ''' Displays help about the current filters.
    ''' </summary>
    ''' <param name="sender">The calling object (Button)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub FilterInformation(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFilterInfo.Click
        Dim InfoText As String

        InfoText = "You can type a location into the filter box, or multiple phrases (locations) separated by the pipe symbol | , " _
        & "or you can use latitude and longitude to determine a rectangular area." & vbCrLf & vbCrLf
        InfoText &= "If you make an entry into the latitude and longitude boxes, then all the boxes must be filled otherwise the system " _
        & "will revert to using the filter box data for location." & vbCrLf & vbCrLf
        InfoText &= "If you use the | symbol the text entered will not be saved, otherwise entries are saved and can be edited " _
        & "using the 'edit phrases' button." & vbCrLf & vbCrLf
        InfoText &= "Latitude/Longitude data has precedence over location data. " _
        & "(Don't worry if you get the negative ones the wrong way round, i.e. min lon = -110, max lon = -111, the program will " _
        & "correct it.)"

        MessageBox.Show(InfoText, MGeneral.AppTitle, MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Displays help about the current Magnitudes.
    ''' </summary>
    ''' <param name="sender">The calling object (Button)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub MagnitudeInformation(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMagInfo.Click
        Dim InfoText As String

        InfoText = "You can enter a magnitude values here to see quakes including and above the minimum magnitude and including " _
        & "and under the maximum magnitude. The value is sensitive to 2 places of decimals. The maximum can be blank." & vbCrLf & vbCrLf
        InfoText &= "The default minimum value is taken as 1 since that is the lowest value that is 'normally' imported using " _
        & "USGS data. You can however change the default by using the pin button. This will make the current value the default until " _
        & "you change it again." & vbCrLf & vbCrLf
        InfoText &= "The minimum magnitude is -1."

        MessageBox.Show(InfoText, MGeneral.AppTitle, MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Refresh the map view so it can see the changes to the filter settings.
    ''' </summary>
    ''' <param name="sender">The object that called the procedure. (Button)</param>
    ''' <param name="e">The event argument.</param>
    ''' <remarks></remarks>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        ' True asks the listener for a refresh that applies the filter.
        RaiseEvent RefreshData(True)
    End Sub

    ''' <summary>
    ''' Bring up the Edit Phrases form and add the data to the data array.
    ''' </summary>
    ''' <param name="sender">The calling object (Button)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub EditPhrases(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditPhrases.Click
        Dim EditPhraseForm As New FEditPhrases
        Dim Filters As String = ""
        Dim SplitArray() As String
        Dim Phrase As String

        If UserACData.Count > 0 Then
            'Setup the dialog displayed data
            For Each Entry As String In UserACData
                Filters &= Entry & ";"
            Next
            ' Drops the trailing separator, e.g. "a;b;" becomes "a;b".
            Filters = Filters.Substring(0, Filters.Length - 1)
        End If

        EditPhraseForm.Phrases = Filters
        EditPhraseForm.ShowDialog()

        ' A blank result from the dialog leaves the current phrase list as it was.
        If EditPhraseForm.Phrases.Trim > "" Then
            'Set the data into the array and the combobox
            UserACData.Clear() 'Phrases
            SplitArray = EditPhraseForm.Phrases.Split(CChar(";"))
            For Each Phrase In SplitArray
                UserACData.Add(Phrase)
            Next

            'Reload the combobox data
            txtFilter.AutoCompleteCustomSource = UserACData
            ' Stored whole, so phrases deleted in the dialog are gone from ConfigDB too.
            MGeneral.Config.ReplaceFilters(SplitArray.ToList)
        End If
        ' Read even when the phrase list was left unchanged, so the multi-phrase setting always
        ' follows the dialog.
        m_bSaveMultiFilters = EditPhraseForm.MultiFilter
        EditPhraseForm.Dispose()
    End Sub

    ''' <summary>
    ''' Pin the minimum magnitude value by saving to the configuration DB
    ''' </summary>
    ''' <param name="sender">The object that called the procedure. (Button)</param>
    ''' <param name="e">The event argument.</param>
    ''' <remarks></remarks>
    Private Sub PinMagnitude(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPinMag.Click
        Dim MagValue As String

        MagValue = txtMinMag.Text.Trim

        'Reset to the default if the magnitude is too small or large
        If Val(MagValue) < 0 Or Val(MagValue) > 8 Then
            MagValue = "1"
        End If
        ' The in-memory default changes only after the configuration save succeeds.
        If MGeneral.Config.SetParameterForID(EnumSets.PValues.genDefaultDisplayMag, MagValue) Then
            m_ndecDefaultMagValue = CDec(Val(MagValue))
        Else
            MessageBox.Show("Failed to set the default magnitude." & vbCrLf & vbCrLf & "Error: " & _
             MGeneral.Config.ConfigErrors(0).Message, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Save the current rectangle shape with 4 shape data and a user name.
    ''' </summary>
    ''' <param name="sender">The calling object (Button)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub SaveShapeData(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveShape.Click

        ' Same four-box rule as LatLonData. A partly filled rectangle is not saved.
        If txtLatMin.Text.Trim > "" AndAlso txtLatMax.Text.Trim > "" AndAlso txtLonMin.Text.Trim > "" AndAlso txtLonMax.Text.Trim > "" Then
            If Not SaveShape(CDec(Val(txtLatMin.Text.Trim)), CDec(Val(txtLatMax.Text.Trim)), CDec(Val(Me.txtLonMin.Text.Trim)), _
             CDec(Val(Me.txtLonMax.Text.Trim)), 0, False, cboShapes) Then
                MessageBox.Show("The save failed. A message has been written to the QVSData Event log.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            MessageBox.Show("You must complete all 4 boxes to be able to save a rectangle.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Enable the region options when regions are used.
    ''' </summary>
    ''' <param name="sender">The calling object (CheckBox)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub RegionsCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseRegions.CheckedChanged
        ' optGLSub is enabled with the others even while it is hidden.
        optFE757.Enabled = chkUseRegions.Checked
        optGLSub.Enabled = chkUseRegions.Checked
        optSR.Enabled = chkUseRegions.Checked
        cboRegions.Enabled = chkUseRegions.Checked
    End Sub

    ''' <summary>
    ''' Reload the region names when the region type changes.
    ''' </summary>
    ''' <param name="sender">The calling object (RadioButton)</param>
    ''' <param name="e">The event argument.</param>
    Private Sub RegionsOptionsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSR.CheckedChanged, optFE757.CheckedChanged
        ' optGLSub has no handler here. Checking it unchecks optSR or optFE757, and that
        ' CheckedChanged reloads the list.
        LoadRegionNames()
    End Sub

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Save a named shape, using the Configuration option
    ''' </summary>
    ''' <param name="LatMin">The minimum latitude to save for this shape.</param>
    ''' <param name="LatMax">The maximum latitude to save for this shape</param>
    ''' <param name="LonMin">The minimum longitude to save for this shape.</param>
    ''' <param name="LonMax">The maximum longitude to save for this shape.</param>
    ''' <param name="OtherData">Any extra information you want to add into the config data.</param>
    ''' <returns>True is success, false if failed (and in this case an event will be written)</returns>
    ''' <remarks></remarks>
    Private Function SaveShape(ByVal LatMin As Decimal, ByVal LatMax As Decimal, ByVal LonMin As Decimal, _
     ByVal LonMax As Decimal, ByVal OtherData As Integer, ByVal IEBFlag As Boolean, ByRef ShapeCombo As ComboBox) As Boolean
        Dim ShapeName As String = ""
        Dim ExistingShape As CfgLists.T4N
        Dim NewShape As New CfgLists.T4N
        Dim AlreadySaved As Boolean

        AlreadySaved = False
        ' Stays True when the user cancels or enters a blank name, since nothing is attempted.
        SaveShape = True
        Try
            ' InputBox returns an empty string when cancelled.
            ShapeName = InputBox("Enter a name for the shape. You may use spaces but no other punctuation.", "Save shape")
            If ShapeName.Trim > "" Then
                ' Names are stored upper case. The duplicate test below is an exact match against
                ' the Text of each combo item.
                NewShape.Text = ShapeName.ToUpper
                NewShape.Value1 = LatMin
                NewShape.Value2 = LatMax
                NewShape.Value3 = LonMin
                NewShape.Value4 = LonMax
                NewShape.ItemData = OtherData
                If Math.Sign(LonMin) > 0 AndAlso Math.Sign(LonMax) < 0 Then
                    ' The only way that these values can come through like this is if the coordinates are crossing the international date
                    ' line, so force the flag bit to true.
                    NewShape.FlagStatus = True
                Else
                    NewShape.FlagStatus = IEBFlag
                End If

                'Test if it has already been saved to the drop down list
                For Each ExistingShape In ShapeCombo.Items
                    If ExistingShape.Text = NewShape.Text Then
                        AlreadySaved = True
                    End If
                Next

                If Not AlreadySaved And Not NewShape.FlagStatus Then
                    ShapeCombo.Items.Add(New CfgLists.T4N(ShapeName.ToUpper, LatMin, LatMax, LonMin, LonMax, OtherData))

                    'Select the new label
                    ShapeCombo.SelectedIndex = ShapeCombo.FindStringExact(ShapeName.ToUpper)
                End If

                ' The shape is written to the configuration even when the name already exists or
                ' the flag is set. Only the combo update is skipped in those cases.
                If Not MGeneral.Config.SaveAShape(NewShape, AlreadySaved) Then
                    SaveShape = False
                End If
            End If
        Catch ex As Exception
            ' Any exception, including one from the configuration save, ends up here and returns
            ' False.
            MessageBox.Show("Oops, failed to save the shape. Sorry!" & vbCrLf & vbCrLf & "Error: " & ex.Message, _
             MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            SaveShape = False
        End Try
    End Function

    ''' <summary>
    ''' Load the region names for the selected region type.
    ''' </summary>
    Private Sub LoadRegionNames()
        Dim Lookup As New MireZa.MireZa

        ' The old list is detached before a new DataSource is bound.
        cboRegions.DataSource = Nothing
        ' SR takes precedence. Without Gabbitas-Loring the FE list is used. With it, the button
        ' captioned "GL" gives the GL757 list and otherwise the sub-area list.
        If optSR.Checked Then
            cboRegions.DataSource = Lookup.GetFESRNumberedNamesList()
        ElseIf Not m_bGabbitasLoring Then
            cboRegions.DataSource = Lookup.GetFE757NumberedNamesList()
        ElseIf optFE757.Checked Then
            cboRegions.DataSource = Lookup.GetGL757NumberedNamesList()
        Else
            cboRegions.DataSource = Lookup.GetGL757NumberedSubNamesList()
        End If
    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Initialise the form and get any initial data.
    ''' </summary>
    ''' <param name="sender">The object that called the procedure.</param>
    ''' <param name="e">The event argument.</param>
    ''' <remarks></remarks>
    Private Sub FCriteria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim PhraseList As New List(Of String)

        ' Val turns a missing or non-numeric setting into 0.
        m_ndecDefaultMagValue = CDec(Val(MGeneral.Config.GetParameterForID(EnumSets.PValues.genDefaultDisplayMag)))
        'Get the filters and create the list
        PhraseList = MGeneral.Config.GetFiltersList()

        Try
            ' CBool throws on text that is not a boolean, so the setting falls back to False.
            m_bSaveMultiFilters = CBool(MGeneral.Config.GetParameterForID(EnumSets.PValues.genSaveMultiFilters))
        Catch EX As Exception
            m_bSaveMultiFilters = False
        End Try

        If PhraseList.Count > 0 Then
            'Add that to the Autocomplete textbox
            For Each aPhrase As String In PhraseList
                UserACData.Add(aPhrase)
            Next

            txtFilter.AutoCompleteCustomSource = UserACData
        End If
        ' Must run before the Clear below, which selects index 0 of this combo.
        LoadShapeNames()
        ' Decides which list LoadRegionNames shows for the FE/GL button, and whether the sub-area
        ' button is visible.
        m_bGabbitasLoring = CBool(MGeneral.Config.GetParameterForID(EnumSets.PValues.genSeismicRegionGL, False))
        If m_bGabbitasLoring Then
            optFE757.Text = "GL"

            optGLSub.Visible = True
        End If

        'Clear everything
        cmdClear.PerformClick()
    End Sub
    ''' <summary>
    '''  Get the list of shapes from the database
    ''' </summary>
    ''' <remarks>Really should be in a generic form not a display form module</remarks>
    Private Sub LoadShapeNames()

        cboShapes.Items.Clear()

        Dim dtData As New DataTable
        Dim NewData As DataRow
        Dim FoundRows As Boolean

        FoundRows = False

        ' Placeholder at index 0 with all four values 0. ClearFilterInformation and this method
        ' both select it.
        cboShapes.Items.Add(New CfgLists.T4N("(none)", 0, 0, 0, 0))

        dtData = MGeneral.Config.GetShapesTable()
        If dtData IsNot Nothing Then
            For Each NewData In dtData.Rows
                ' Values are taken from the ShapeName, MinLatitude, MaxLatitude, MinLongitude and
                ' MaxLongitude columns in that order.
                cboShapes.Items.Add(New CfgLists.T4N(CStr(NewData.Item("ShapeName")), CDec(NewData.Item("MinLatitude")), _
                  CDec(NewData.Item("MaxLatitude")), CDec(NewData.Item("MinLongitude")), CDec(NewData.Item("MaxLongitude"))))

            Next

        End If
        cboShapes.SelectedIndex = 0
    End Sub

#End Region

End Class
