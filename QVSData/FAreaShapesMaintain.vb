Imports QVSConfiguration
Imports QVSConfiguration.CfgLists
Public Class FAreaShapesMaintain

    ''' <summary>
    ''' The item last selected in the list. A saved edit replaces it with a new object holding the new values.
    ''' </summary>
    Private CurrentElement As T4N
    ''' <summary>
    ''' True only between Add and save or cancel.
    ''' </summary>
    Private m_bAdding As Boolean = False

    Private Sub FAreaShapesMaintain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        LoadShapeNames()
        '
    End Sub

    Private Sub LoadShapeNames()
        '
        Dim drRow As DataRow
        Dim dtTable As New DataTable
        Dim bSuccess As Boolean = False
        '
        lstShapes.Items.Clear()
        '
        dtTable = MGeneral.Config().GetShapesTable() 'this function returns null if there are no results.
        '
        If dtTable Is Nothing = False Then
            For Each drRow In dtTable.Rows
                ' Each row becomes a list item. The list is sorted, so row order does not matter.
                lstShapes.Items.Add(New CfgLists.T4N(drRow("ShapeName"), drRow("MinLatitude"), drRow("MaxLatitude"), drRow("MinLongitude"), drRow("MaxLongitude"), drRow("Numevents"), drRow("iebOnly")))
            Next
        End If
        '
        If lstShapes.Items.Count > 0 Then lstShapes.SelectedIndex = 0
        '
    End Sub

    'close the form
    Private Sub dcbTop_CloseForm() Handles dcbTop.CloseForm
        '
        Me.Close()
        '
    End Sub

    ''' <summary>
    ''' While nothing is selected, the labels keep their previous text.
    ''' </summary>
    Private Sub lstShapes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstShapes.SelectedIndexChanged
        '
        If lstShapes.SelectedIndex > -1 Then
            '
            Me.CurrentElement = lstShapes.SelectedItem
            '
            lblLatMin.Text = Me.CurrentElement.Value1.ToString
            lblLatMax.Text = Me.CurrentElement.Value2.ToString
            lblLonMin.Text = Me.CurrentElement.Value3.ToString
            lblLonMax.Text = Me.CurrentElement.Value4.ToString
            lblEvents.Text = Me.CurrentElement.ItemData.ToString
            lblFlag.Text = Me.CurrentElement.FlagStatus.ToString
            '
        End If
        '
    End Sub

    Private Sub tsbtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnAdd.Click
        SetEditing(True)
    End Sub

    Private Sub tsbtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEdit.Click
        If lstShapes.SelectedIndex = -1 Then Exit Sub
        SetEditing(False)
    End Sub

    Private Sub CancelShapeEditClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelShape.Click
        SetUnEditing()
    End Sub

    Private Sub SetEditing(ByVal ForAdd As Boolean)
        '
        Dim i As Integer = 0
        Dim nEvents As Integer = 0
        '
        'disable the list and the toolstrip buttons
        lstShapes.Enabled = False
        tsbtnAdd.Enabled = False
        tsbtnDelete.Enabled = False
        tsbtnEdit.Enabled = False
        pnlEdit.Enabled = True
        '
        If ForAdd Then
            '
            txtShapeName.Text = ""
            txtMinLat.Text = "0"
            txtMaxLat.Text = "0"
            txtMinLon.Text = "0"
            txtMaxLon.Text = "0"
            ' Index 2 is "100", the default event count.
            cboNumEvents.SelectedIndex = 2
            chkIEBOnly.Checked = False
            '
        Else
            '
            txtShapeName.Enabled = False
            txtShapeName.Text = Me.CurrentElement.Text
            txtMinLat.Text = Me.CurrentElement.Value1.ToString
            txtMaxLat.Text = Me.CurrentElement.Value2.ToString
            txtMinLon.Text = Me.CurrentElement.Value3.ToString
            txtMaxLon.Text = Me.CurrentElement.Value4.ToString
            '
            For i = 0 To Me.cboNumEvents.Items.Count - 1
                ' The items are strings like "100" and are converted to Integer here to compare
                ' with the stored count.
                nEvents = Me.cboNumEvents.Items(i)
                If nEvents = Me.CurrentElement.ItemData Then
                    Me.cboNumEvents.SelectedIndex = i
                    Exit For
                End If
            Next
            ' A stored count that is not in the list falls back to index 2, which is "100".
            If Me.cboNumEvents.SelectedIndex = -1 Then Me.cboNumEvents.SelectedIndex = 2
            chkIEBOnly.Checked = Me.CurrentElement.FlagStatus
            '
        End If
        '
        m_bAdding = ForAdd
        '
    End Sub

    ''' <summary>
    ''' Clears the combo to -1 and re-enables the name box, which an edit disables.
    ''' </summary>
    Private Sub SetUnEditing()
        'set the form to its pre-editing state
        txtShapeName.Enabled = True
        '
        txtShapeName.Text = ""
        txtMinLat.Text = ""
        txtMaxLat.Text = ""
        txtMinLon.Text = ""
        txtMaxLon.Text = ""
        cboNumEvents.SelectedIndex = -1
        chkIEBOnly.Checked = False
        '
        lstShapes.Enabled = True
        pnlEdit.Enabled = False
        tsbtnAdd.Enabled = True
        tsbtnDelete.Enabled = True
        tsbtnEdit.Enabled = True
        m_bAdding = False
        '
    End Sub

    Private Sub cmdSaveShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveShape.Click
        'save the new/edited shape details
        '
        Dim dmd As Decimal = 0
        Dim bPass As Boolean = False
        Dim sTemp As String = ""
        '
        'first check the values make sense. (basically not too large areas)
        If Val(txtMaxLat.Text) > 90 Or Val(txtMinLat.Text) > 90 Or Val(txtMaxLat.Text) < -90 Or Val(txtMinLat.Text) < -90 Or Val(txtMaxLon.Text) > 180 Or Val(txtMinLon.Text) > 180 Or Val(txtMaxLon.Text) < -180 Or Val(txtMinLon.Text) < -180 Then
            MessageBox.Show("One or more of the coordinate boxes is out of range. Exiting save!", MGeneral.AppTitle, MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtMaxLat.Text.Trim = "" OrElse txtMaxLon.Text.Trim = "" OrElse txtMinLat.Text.Trim = "" OrElse txtMinLon.Text.Trim = "" Then
            MessageBox.Show("One or more of the coordinate boxes is empty. Exiting save!", MGeneral.AppTitle, MessageBoxButtons.OK)
            Exit Sub
        End If
        'more than 50 degrees difference in latitude or 60 in longitude raise issues - but allow proceed
        dmd = Math.Abs(Val(txtMaxLat.Text) - Val(Val(txtMinLat.Text)))
        If dmd > 50 Or dmd = 0 Then
            If dmd = 0 Then
                MessageBox.Show("The difference in latitudes cannot be zero. Exiting save!", MGeneral.AppTitle, MessageBoxButtons.OK)
                Exit Sub
            Else
                If MessageBox.Show("The latitude difference is greater than 50 degrees. This is very large. Is this what you intend?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
        End If
        ' The anti-meridian form fails this test first, e.g. min 170 and max -170 give 340, so the
        ' user confirms the large difference before the check below.
        dmd = Math.Abs(Val(txtMaxLon.Text) - Val(Val(txtMinLon.Text)))
        If dmd > 60 Or dmd = 0 Then
            If dmd = 0 Then
                MessageBox.Show("The difference in longitudes cannot be zero. Exiting save.", MGeneral.AppTitle, MessageBoxButtons.OK)
                Exit Sub
            Else
                If MessageBox.Show("The longitude difference is greater than 60 degrees. This is very large. Is this what you intend?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
        End If
        ' A minimum longitude of zero or more with a negative maximum is the anti-meridian case.
        ' Saving it is only allowed with the IEB flag ticked.
        If Math.Sign(Val(txtMinLon.Text)) >= 0 AndAlso Math.Sign(Val(txtMaxLon.Text)) < 0 Then
            'trap for cases where you cross the anti-meridian if the iebOnly checkbox isn't ticked.
            If chkIEBOnly.Checked = False Then
                If MessageBox.Show("The minimum latitude is positive and the maximum latitude is negative. This means the dimension spans the anti-meridian but the IEB Only status is not set to true. Set it now?", _
                        MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    'set it for the user
                    chkIEBOnly.Checked = True
                Else
                    MessageBox.Show("This configuration is not permitted at present. Exiting save!", MGeneral.AppTitle, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If
        End If
        'Note that in an earlier version of this prog, the order of the values in the shapes table may not have been correct to QVS standards
        'therefore this could happen if a user edited/added an older shape.
        If Val(txtMinLat.Text) > Val(txtMaxLat.Text) Then
            'swap around
            sTemp = txtMinLat.Text.Trim
            txtMinLat.Text = txtMaxLat.Text.Trim
            txtMaxLat.Text = sTemp
        End If
        '
        ' An edit keeps the selected shape's name and replaces it only once it is saved.
        Dim shpNew As New T4N
        '
        shpNew.Text = If(m_bAdding, txtShapeName.Text.ToUpper, Me.CurrentElement.Text)
        shpNew.Value1 = Val(txtMinLat.Text)
        shpNew.Value2 = Val(txtMaxLat.Text)
        shpNew.Value3 = Val(txtMinLon.Text)
        shpNew.Value4 = Val(txtMaxLon.Text)
        ' The drop-down list style and SetEditing always leave an item selected here, so
        ' SelectedItem is set.
        shpNew.ItemData = Val(cboNumEvents.SelectedItem.ToString)
        shpNew.FlagStatus = chkIEBOnly.Checked
        '
        If m_bAdding = False Then 'then it's an edit to the existing dimension
            '
            If MGeneral.Config().SaveAShape(shpNew, False) = False Then
                MessageBox.Show("Failed to save the edited shape.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '
                Me.CurrentElement = shpNew
                'update the list element
                lstShapes.Items(lstShapes.SelectedIndex) = Me.CurrentElement 'force the draw method in the list
                '
            End If
            '
        Else
            '
            If MGeneral.Config().SaveAShape(shpNew, True) = False Then
                MessageBox.Show("Failed to save the new shape.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' A separate copy goes into the list. The list is sorted, so the new entry lands
                ' in name order.
                lstShapes.Items.Add(New CfgLists.T4N(shpNew.Text, shpNew.Value1, shpNew.Value2, shpNew.Value3, shpNew.Value4, shpNew.ItemData, shpNew.FlagStatus))
            End If
            '
        End If
        '
        'in both cases, return the form to it's "unedited' state
        SetUnEditing()
        '
    End Sub

    Private Sub tsbtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelete.Click
        'delete the currently selected shape after asking the user
        '
        If Me.lstShapes.SelectedIndex = -1 Then Exit Sub
        If MessageBox.Show("Delete " & Me.lstShapes.SelectedItem.ToString & "?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            'so , remove it from the db and the list box
            If MGeneral.Config().DeleteAShape(Me.lstShapes.SelectedItem.ToString) Then
                ' After removal the first remaining shape is selected, so the value labels show a
                ' real shape.
                lstShapes.Items.RemoveAt(Me.lstShapes.SelectedIndex)
                If lstShapes.Items.Count > 0 Then Me.lstShapes.SelectedIndex = 0
            Else
                MessageBox.Show("Failed to delete the shape.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            '
        End If
        '
    End Sub

    Private Sub tsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click
        'Launch the associated help page in a new window
        LaunchUrlOrDocument("http://help-site.example/area-shapes-maintenance/")
        '
    End Sub

End Class
