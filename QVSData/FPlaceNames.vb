''' <summary>
''' A small Windows form that looks up the place nearest to the typed latitude and longitude using
''' the GeoNames findNearby web service, and shows that place's name, its coordinates and its
''' distance. getThePlaceName checks the input and calls getName, which downloads the service's XML
''' reply to a temp file and reads the first row of an inferred DataSet. getName fills the
''' nearby-coordinate labels, and cmdFlyNear later reads them back, so it depends on an earlier
''' lookup. Other buttons copy the name to the clipboard, swap the two fields, or turn the
''' coordinates into their antipode.
''' </summary>
Public Class FPlaceNames

#Region "Closing"

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.BackColor = Color.Red
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackColor = Color.Transparent
    End Sub

#End Region

    Private Sub getThePlaceName(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGetName.Click
        ' Val reads leading digits and returns 0 for text it can't parse, so a blank longitude
        ' passes as 0. Out-of-range input does nothing and gives no message.
        If txtLatitude.Text.Trim > "" Then
            If Val(txtLatitude.Text) >= -90 And Val(txtLatitude.Text) <= 90 Then
                If Val(txtLongitude.Text) >= -180 And Val(txtLongitude.Text) <= 180 Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.txtPlaceName.Text = Me.getName()
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
        ' http://ws.geonames.org/findNearby?lat=50.98&lng=17.33
        ' ws.geonames.org/extendedFindNearby?lat=46.997931316036&lng=17.88037109375

    End Sub

    Private Function getName() As String
        Dim strSavedAs As String = ""
        Dim strName As String = ""
        Dim strURL As String = ""
        Dim blnOK As Boolean = False
        ' The typed text goes into the query unchanged, and every lookup overwrites the same temp
        ' file.
        strURL = "http://ws.geonames.org/findNearby?lat=" + Me.txtLatitude.Text + "&lng=" + txtLongitude.Text
        strSavedAs = My.Computer.FileSystem.SpecialDirectories.Temp + "\getnameloc.XML"
        blnOK = DownloadDataFile(strURL, strSavedAs)
        ' The labels are cleared before parsing, so a failed or empty lookup never leaves the
        ' previous place's coordinates for cmdFlyNear to use.
        Me.lblNrLat.Text = ""
        Me.lblNrLon.Text = ""
        Me.lblDistTo.Text = ""
        If blnOK Then

            Try

                Dim ds As New DataSet
                ds.ReadXml(strSavedAs, XmlReadMode.InferSchema)
                If ds.Tables.Count > 0 Then

                    Dim oRow As DataRow

                    ' Only the first row is used. If the table has no rows, this line throws and
                    ' the Catch returns "!! Error !!".
                    oRow = ds.Tables(0).Rows(0)

                    ' Columns are read by position, so this depends on the column order the
                    ' inferred schema produces. Column 9 is shown as the distance in km, and "Nr.
                    ' " is added only when it is above zero and the box is checked.
                    If Val(oRow.Item(9)) > 0 Then
                        If Me.chkAddNear.Checked Then
                            strName = "Nr. "
                        End If

                    End If

                    strName = strName + oRow.Item(1).ToString

                    If Me.chkAddCountry.Checked Then
                        strName = strName + ", " + oRow.Item(6).ToString
                    End If

                    ' These label values are the only source of coordinates for cmdFlyNear_Click.
                    Me.lblNrLat.Text = oRow.Item(2).ToString
                    Me.lblNrLon.Text = oRow.Item(3).ToString
                    Me.lblDistTo.Text = oRow.Item(9).ToString + " (Km)"
                Else
                    strName = "No data - In the ocean?"
                End If

            Catch ex As Exception
                strName = "!! Error !!"
            End Try
        Else
            strName = "Data download failed"
        End If

        Return strName
    End Function

    Private Sub copyPlaceName(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtPlaceName.DoubleClick, cmdCopyToClipboard.Click
        ' The clipboard is cleared first, so an empty place name leaves it empty rather than
        ' holding older text.
        Clipboard.Clear()
        If Me.txtPlaceName.Text <> "" Then
            Clipboard.SetText(Me.txtPlaceName.Text)
        End If
    End Sub

    Private Sub antipodesValues(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAntipodes.Click
        Dim decLatitude As Decimal = 0
        Dim decLongitude As Decimal = 0
        ' Decimal.TryParse uses the current culture, while the lookup validation uses Val, which
        ' always expects a dot as the decimal separator. A field that fails to parse is left as it
        ' is.
        If Decimal.TryParse(txtLatitude.Text.Trim, decLatitude) Then
            decLatitude = decLatitude * (-1)
            txtLatitude.Text = decLatitude.ToString
        End If

        If Decimal.TryParse(txtLongitude.Text.Trim, decLongitude) Then
            ' The longitude moves 180 degrees toward the other hemisphere. For example, 17.33
            ' becomes -162.67, and -120 becomes 60. Because Math.Sign(0) is 0, a longitude of 0
            ' takes the Else branch and becomes -180.
            If Math.Sign(decLongitude) = -1 Then
                decLongitude = decLongitude + 180
            Else
                decLongitude = decLongitude - 180
            End If
            txtLongitude.Text = decLongitude.ToString
        End If

    End Sub

    Private Sub transposeValues(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTranspose.Click
        ' The two fields are swapped as raw text, so nothing is validated or parsed here.
        Dim strLat As String = txtLatitude.Text
        txtLatitude.Text = txtLongitude.Text
        txtLongitude.Text = strLat
    End Sub

    Private Sub FPlaceNames_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Create the link in the link label
        Dim strURL1 As String
        strURL1 = "http://www.geonames.org/"
        Me.llblGeoNames.Text = "Visit the GeoNames.org web site"
        ' The link covers the whole text, so it must be added after the Text assignment.
        Me.llblGeoNames.Links.Add(0, llblGeoNames.Text.Length, strURL1)
    End Sub

    Private Sub linkClicked(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles llblGeoNames.LinkClicked

        ' Visit the link URL.
        Me.llblGeoNames.Links(Me.llblGeoNames.Links.IndexOf(e.Link)).Visited = True

        ' The URL is stored in the LinkData.
        Dim target As String = CType(e.Link.LinkData(), String)

        ' If it is not nothing, we launch it in the executing machine's default browser.
        If target <> Nothing And target.Contains("http:") Then
            LaunchUrlOrDocument(target)
        Else
            ' The link data set in FPlaceNames_Load always contains "http:", so this message shows
            ' only if that data changes.
            MessageBox.Show("Unable to determine the target.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub cmdFlyNear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFlyNear.Click
        Dim oFly As New CFlyTo()
        Me.Cursor = Cursors.WaitCursor

        ' Before any successful lookup the label is empty, so Latitude keeps whatever default
        ' CFlyTo gives it.
        If Me.lblNrLat.Text.Trim > "" Then
            ' The label text comes straight from the service and is parsed with the invariant
            ' culture.
            oFly.Latitude = Decimal.Parse(Me.lblNrLat.Text, System.Globalization.CultureInfo.InvariantCulture)
        End If

        If Me.lblNrLon.Text.Trim > "" Then
            oFly.Longitude = Decimal.Parse(Me.lblNrLon.Text, System.Globalization.CultureInfo.InvariantCulture)
        End If

        If Me.txtPlaceName.Text.Trim > "" Then
            oFly.LocationName = Me.txtPlaceName.Text
        End If

        oFly.Fly(False)

        oFly = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdFlyOrig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFlyOrig.Click
        Dim oFly As New CFlyTo()
        Me.Cursor = Cursors.WaitCursor

        Dim decValue As Decimal
        If Me.txtLatitude.Text.Trim > "" Then
            ' Unparseable text leaves the property unset instead of raising an error, unlike the
            ' Decimal.Parse calls in cmdFlyNear_Click.
            If Decimal.TryParse(Me.txtLatitude.Text, decValue) Then oFly.Latitude = decValue
        End If

        If Me.txtLongitude.Text.Trim > "" Then
            If Decimal.TryParse(Me.txtLongitude.Text, decValue) Then oFly.Longitude = decValue
        End If

        If Me.txtPlaceName.Text.Trim > "" Then
            oFly.LocationName = Me.txtPlaceName.Text
        End If

        oFly.Fly(False)

        oFly = Nothing
        Me.Cursor = Cursors.Default
    End Sub
End Class
