Imports MireZa.MireZa

Public Class FFEGLLookup
  Private classFEGL As New MireZa.MireZa
  Private m_bFirstView As Boolean = True
  Private m_ndecLatitude As Decimal = 0
  Private m_ndecLongitude As Decimal = 0
  Private m_bLatLonSet As Boolean = False

  ''' <summary>
  ''' Setting only Latitude does not arm the automatic lookup; Longitude must also be set, since
  ''' only its setter sets m_bLatLonSet.
  ''' </summary>
  Friend WriteOnly Property Latitude As Decimal
    Set(ByVal nNewValue As Decimal)
      Me.m_ndecLatitude = nNewValue
    End Set
  End Property

  Friend WriteOnly Property Longitude As Decimal
    Set(value As Decimal)
      m_ndecLongitude = value
      m_bLatLonSet = True
    End Set
  End Property

  ''' <summary>
  ''' Gets the FEGL data (if any) and displays it
  ''' </summary>
  ''' <param name="sender">Object causing the action</param>
  ''' <param name="e">Arguments</param>
  ''' <remarks>
  ''' Format restricted to decimal degrees. If the Latitude includes a comma, the Longitude must be left empty
  ''' </remarks>
  Private Sub ManualLookup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetInfo.Click
    Dim astrLatLon() As String ' Allow for lat and lon correct formatting
    Dim ptrFFEGLInfo As New MireZa.GeoDat  ' Pointer to hold the data
    Dim strNumberPrefix As String = "0"
    Dim strNumberPrefix2 As String = "0"
    Dim strNumberPrefixSeparator As String = " - "

    If txtLatOrLatLon.Text.Trim > "" Then
      Try
      If txtLongitude.Text.Trim > "" Then
        ' When both boxes are filled and either holds a comma, no lookup runs and the labels
        ' show the fields of a fresh GeoDat.
        If Not txtLatOrLatLon.Text.Contains(",") AndAlso Not txtLongitude.Text.Contains(",") Then
          ptrFFEGLInfo = classFEGL.LookUpAll(CDec(txtLatOrLatLon.Text), CDec(txtLongitude.Text), chkUseGL.Checked)
        End If
      Else
        If txtLatOrLatLon.Text.Contains(",") Then
          ' Only the first two parts are used; any further parts are ignored.
          astrLatLon = txtLatOrLatLon.Text.Trim.Split(","c)
          ptrFFEGLInfo = classFEGL.LookUpAll(CDec(astrLatLon(0)), CDec(astrLatLon(1)), chkUseGL.Checked)
        End If
      End If
      Catch ex As InvalidCastException
        ' Input that is not a number runs no lookup; the labels show the fields of a fresh GeoDat.
      End Try
      If chkPrefixNumbers.Checked Then
        ' With no selection (-1), the defaults stay as in format 0. Example: format 2 gives region
        ' 5, area 12 as "05 - …" and "012 - …".
        Select Case cboPrefixFormat.SelectedIndex
          Case 0
            strNumberPrefix = "0"
            strNumberPrefix2 = "0"
            strNumberPrefixSeparator = " - "
          Case 1
            strNumberPrefix = "0"
            strNumberPrefix2 = "0"
            strNumberPrefixSeparator = "-"
          Case 2
            strNumberPrefix = "00"
            strNumberPrefix2 = "000"
            strNumberPrefixSeparator = " - "
          Case 3
            strNumberPrefix = "00"
            strNumberPrefix2 = "000"
            strNumberPrefixSeparator = "-"
        End Select
        lblSR.Text = Format(ptrFFEGLInfo.SeismicRegionNumber, strNumberPrefix) & strNumberPrefixSeparator & ptrFFEGLInfo.SeismicRegion
        lblGA.Text = Format(ptrFFEGLInfo.GeoAreaNumber, strNumberPrefix2) & strNumberPrefixSeparator & ptrFFEGLInfo.GeoAreaName
        lblGSA.Text = Format(ptrFFEGLInfo.SubAreaNumber, strNumberPrefix2) & strNumberPrefixSeparator & ptrFFEGLInfo.SubAreaName
      Else
        lblSR.Text = ptrFFEGLInfo.SeismicRegion
        lblGA.Text = ptrFFEGLInfo.GeoAreaName
        lblGSA.Text = ptrFFEGLInfo.SubAreaName
      End If
    End If
  End Sub

  Private Sub dcbTop_CloseForm() Handles dcbTop.CloseForm
    Me.Close()
  End Sub

  ''' <summary>
  ''' Runs once, on the first activation after Load, so a preset position is looked up a single
  ''' time.
  ''' </summary>
  Private Sub FFEGLLookup_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
    If m_bFirstView Then
      If m_bLatLonSet Then
        txtLatOrLatLon.Text = m_ndecLatitude.ToString
        txtLongitude.Text = m_ndecLongitude.ToString
        ' Overrides the index 0 set in Load; prefixes still appear only if chkPrefixNumbers is
        ' checked.
        cboPrefixFormat.SelectedIndex = 2
        ManualLookup(sender, e)
      End If
      m_bFirstView = False
    End If
  End Sub

  Private Sub FFEGLLookup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    cboPrefixFormat.SelectedIndex = 0
  End Sub

  Private Sub lblGSA_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lblGSA.DoubleClick, lblGA.DoubleClick, lblSR.DoubleClick
    Dim lblSender As Label = CType(sender, Label)
    ' Clipboard.SetText throws on an empty string, so empty labels are skipped.
    If lblSender.Text.Trim > "" Then
      Clipboard.Clear()
      Clipboard.SetText(lblSender.Text)
    End If
  End Sub
End Class
