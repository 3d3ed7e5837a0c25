Imports System.Data.SqlServerCe
Imports System.Globalization
Imports QVSConfiguration

''' <summary>
''' The list of quake events of a list window (FDisplayPro): the rows of the data database in the
''' grid EA8BD8266812D198, with the columns of the base display fields (EQ ID, Net Src, File Src,
''' Ver, Date/Time UTC, Latitude, Longitude, Magnitude, M-Type, Energy, No Of Rept Stns, Depth(Km),
''' Location, SRgn, SArea, SSArea, SLoc, FeltFlag, Status, Unique ID, Revised), newest first.
''' Viewing mode "Q" reads the tables of the ticked providers, "D" the deleted events and "R" the
''' former values of revised events. SpanNumber gives the days before today (UTC) the list covers,
''' or -1 for the dates given in DataStartAsString and DataFinishAsString. The criteria come from
''' the window through the Request events; the magnitude range always applies, the other filters
''' only when RefreshTheDisplay is asked to use them.
''' </summary>
Partial Public Class FDisplayDataView

    Friend Event IsSeismoRegionSearch(ByRef IsSRS As Boolean, ByRef SLevel As Integer, ByRef RegionNumber As Integer)
    Friend Event ShouldSuspendRefresh(ByVal State As Boolean)
    Friend Event ShouldDisableMultiSelect(ByVal State As Boolean)
    Friend Event ShouldUpdateJobFlags()
    Friend Event RequestMagValues(ByRef Min As String, ByRef Max As String)
    Friend Event RequestFilterValue(ByRef FilterData As String)
    Friend Event RequestNetworkFilter(ByRef NetCode As String)
    Friend Event RequestShapesSelected(ByRef ShapeUsed As Boolean, ByRef ShapeData As CfgLists.T4N)
    Friend Event SendEditData(ByVal eData As EventData)
    Friend Event PassLatLonData(ByVal ShapeData As CfgLists.T4N)
    Friend Event RequestLatLonData(ByRef ShapeData As CfgLists.T4N)

    Private m_dtEvents As New DataTable
    Private m_strDataStart As String = ""
    Private m_strDataFinish As String = ""
    Private m_strViewingMode As String = "Q"
    Private m_shtSpanNumber As Short = 7
    Private m_bAutoRefreshSuspended As Boolean = False
    Private m_bEditPending As Boolean = False

    ''' <summary>
    ''' Auto-refresh starts as the AutoRefreshDisplay setting (parameter 600) says, as the providers
    ''' panel's box does; the panel's changes arrive through AutoRefreshMode. The caption
    ''' tslblAutoRefCap shows it, its Tag "1" on and "0" off; the main window sets the Tag to "-1"
    ''' (Suspended) while it reads the list to print it or fly to its events.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        tmrAutoRefresh.Enabled = CBool(MGeneral.Config.GetParameterForID(EnumSets.PValues.genAutoRefreshDisplay, False))
        AutoRefreshMode = tmrAutoRefresh.Enabled
    End Sub

    Friend Property BGSUKEnabled As Boolean
    Friend Property NRCANEnabled As Boolean
    Friend Property EMSCEnabled As Boolean
    Friend Property GNTNZEnabled As Boolean
    Friend Property GRNOAEnabled As Boolean
    Friend Property IRANEnabled As Boolean
    Friend Property JMAEnabled As Boolean
    Friend Property USGSEnabled As Boolean
    Friend Property VEDUREnabled As Boolean
    Friend Property ANSSEnabled As Boolean
    Friend Property CENTEnabled As Boolean

    Friend WriteOnly Property DataStartAsString() As String
        Set(ByVal Value As String)
            m_strDataStart = Value
        End Set
    End Property

    Friend WriteOnly Property DataFinishAsString() As String
        Set(ByVal Value As String)
            m_strDataFinish = Value
        End Set
    End Property

    Friend WriteOnly Property ViewingMode() As String
        Set(ByVal Value As String)
            m_strViewingMode = Value
        End Set
    End Property

    Friend WriteOnly Property SpanNumber() As Short
        Set(ByVal Value As Short)
            m_shtSpanNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' The rows last read, in table order (the grid shows them newest first).
    ''' </summary>
    Friend ReadOnly Property EventTable() As DataTable
        Get
            Return m_dtEvents
        End Get
    End Property

    ''' <summary>
    ''' With auto-refresh on, the list reads its rows again every 5 minutes, with the filters, unless
    ''' auto-refresh is suspended for this list.
    ''' </summary>
    Friend WriteOnly Property AutoRefreshMode() As Boolean
        Set(ByVal Value As Boolean)
            tmrAutoRefresh.Enabled = Value
            tslblAutoRefCap.Tag = If(Value, "1", "0")
            tslblAutoRefCap.Text = If(Value, "Auto-Refresh ON", "Auto-Refresh OFF")
        End Set
    End Property

    Friend WriteOnly Property PageAutoRefreshSuspend() As Boolean
        Set(ByVal Value As Boolean)
            m_bAutoRefreshSuspended = Value
        End Set
    End Property

    Friend WriteOnly Property MultiSelectMode() As Boolean
        Set(ByVal Value As Boolean)
            EA8BD8266812D198.MultiSelect = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the list again from the data database. An edit handed to the edit panel has ended by
    ''' now (saved or cancelled), so auto-refresh and multi-select are given back first, and the
    ''' providers panel is brought in line with the module-wide provider flags.
    ''' </summary>
    Friend Sub RefreshTheDisplay(ByVal UseFilters As Boolean)
        Dim dtNew As New DataTable
        Dim sbWhere As New Text.StringBuilder(" WHERE DateTimeAsString >= @DateStart AND DateTimeAsString <= @DateFinish")
        Dim prms As New Dictionary(Of String, Object)
        Dim tables As List(Of String)
        Dim strBase As String
        Dim strErrors As String = ""
        Dim inv As CultureInfo = CultureInfo.InvariantCulture

        If m_bEditPending Then
            m_bEditPending = False
            RaiseEvent ShouldSuspendRefresh(False)
            RaiseEvent ShouldDisableMultiSelect(False)
        End If
        RaiseEvent ShouldUpdateJobFlags()

        ' A span covers the given number of whole days before today and today itself (UTC).
        If m_shtSpanNumber < 0 Then
            prms.Add("@DateStart", m_strDataStart)
            prms.Add("@DateFinish", m_strDataFinish)
        Else
            prms.Add("@DateStart", Date.UtcNow.Date.AddDays(-m_shtSpanNumber).ToString(MGeneral.ZuluDate, inv))
            prms.Add("@DateFinish", Date.UtcNow.Date.AddDays(1).AddMilliseconds(-1).ToString(MGeneral.ZuluDate, inv))
        End If

        ' Magnitudes: a blank minimum or a blank or zero maximum sets no bound.
        Dim strMin As String = ""
        Dim strMax As String = ""
        RaiseEvent RequestMagValues(strMin, strMax)
        If strMin.Trim <> "" Then
            sbWhere.Append(" AND Magnitude >= @MagMin")
            prms.Add("@MagMin", CDec(Val(strMin)))
        End If
        If strMax.Trim <> "" AndAlso Val(strMax) > 0 Then
            sbWhere.Append(" AND Magnitude <= @MagMax")
            prms.Add("@MagMax", CDec(Val(strMax)))
        End If

        If UseFilters Then
            AddFilters(sbWhere, prms)
        End If

        Select Case m_strViewingMode
            Case "D"
                tables = New List(Of String)(New String() {"tbl_QuakeDataDeleted"})
            Case "R"
                tables = New List(Of String)(New String() {"tbl_QDFormerValues"})
            Case Else
                tables = ProviderTables()
        End Select

        strBase = MGeneral.SQLText(EnumSets.SQLTextID.stBaseDisplayFields)
        Using cnn As New SqlCeConnection(MGeneral.cCommon.ReadConnectionDetails)
            For Each strTable As String In tables
                Try
                    Using cmd As New SqlCeCommand(strBase & strTable & sbWhere.ToString, cnn)
                        For Each prm As KeyValuePair(Of String, Object) In prms
                            cmd.Parameters.AddWithValue(prm.Key, prm.Value)
                        Next
                        Using da As New SqlCeDataAdapter(cmd)
                            da.Fill(dtNew)
                        End Using
                    End Using
                Catch ex As Exception
                    strErrors &= " [" & strTable & ": " & ex.Message & "]"
                    MGeneral.QVSEventsLog.WriteLogEntry("List read of " & strTable & " failed: " & ex.Message, QVSEventsHandler.QVSLogEntryType.qetDatabaseError, 0, "FDisplayDataView:RefreshTheDisplay")
                End Try
            Next
        End Using

        If dtNew.Columns.Contains("Date/Time UTC") Then
            dtNew.DefaultView.Sort = "[Date/Time UTC] DESC"
        End If
        m_dtEvents = dtNew
        EA8BD8266812D198.DataSource = dtNew.DefaultView
        sslblRows.Text = dtNew.Rows.Count.ToString & " events" & IIf(strErrors <> "", " - read errors:" & strErrors, "").ToString
    End Sub

    ''' <summary>
    ''' Network, area (a chosen shape, else a complete lat/lon box, which takes precedence over the
    ''' location phrases), location phrases separated by "|", and seismic/FE/GL region.
    ''' </summary>
    Private Sub AddFilters(ByVal sbWhere As Text.StringBuilder, ByVal prms As Dictionary(Of String, Object))
        Dim strNet As String = ""
        Dim bArea As Boolean = False
        Dim area As CfgLists.T4N = Nothing
        Dim typed As CfgLists.T4N = Nothing
        Dim strFilter As String = ""
        Dim bRegion As Boolean = False
        Dim intLevel As Integer = 0
        Dim intRegion As Integer = 0

        RaiseEvent RequestNetworkFilter(strNet)
        If strNet.Trim <> "" Then
            sbWhere.Append(" AND LOWER(NetworkSource) = @Net")
            prms.Add("@Net", strNet.Trim.ToLower)
        End If

        RaiseEvent RequestShapesSelected(bArea, area)
        If Not bArea Then
            RaiseEvent RequestLatLonData(typed)
            If typed IsNot Nothing AndAlso typed.Text = "VALID" Then
                bArea = True
                area = typed
                ' Minimum and maximum given the wrong way round are put right, and the boxes shown
                ' the corrected values.
                If typed.Value1 > typed.Value2 OrElse typed.Value3 > typed.Value4 Then
                    area = New CfgLists.T4N("VALID", Math.Min(typed.Value1, typed.Value2), Math.Max(typed.Value1, typed.Value2),
                                            Math.Min(typed.Value3, typed.Value4), Math.Max(typed.Value3, typed.Value4))
                    RaiseEvent PassLatLonData(area)
                End If
            End If
        End If
        If bArea AndAlso area IsNot Nothing Then
            sbWhere.Append(" AND Latitude >= @LatMin AND Latitude <= @LatMax AND Longitude >= @LonMin AND Longitude <= @LonMax")
            prms.Add("@LatMin", area.Value1)
            prms.Add("@LatMax", area.Value2)
            prms.Add("@LonMin", area.Value3)
            prms.Add("@LonMax", area.Value4)
        Else
            RaiseEvent RequestFilterValue(strFilter)
            Dim intPhrase As Integer = 0
            For Each strPhrase As String In strFilter.Split("|"c)
                If strPhrase.Trim = "" Then Continue For
                sbWhere.Append(If(intPhrase = 0, " AND (", " OR ") & "Location LIKE @Phrase" & intPhrase.ToString)
                prms.Add("@Phrase" & intPhrase.ToString, "%" & strPhrase.Trim & "%")
                intPhrase += 1
            Next
            If intPhrase > 0 Then sbWhere.Append(")")
        End If

        RaiseEvent IsSeismoRegionSearch(bRegion, intLevel, intRegion)
        If bRegion Then
            Select Case intLevel
                Case 1
                    sbWhere.Append(" AND SeismicRegion = @Region")
                Case 2
                    sbWhere.Append(" AND SeismicArea = @Region")
                Case Else
                    sbWhere.Append(" AND SeismicSubArea = @Region")
            End Select
            prms.Add("@Region", intRegion)
        End If
    End Sub

    ''' <summary>
    ''' The tables of the ticked providers that are enabled for this list, at most SelectLimit of
    ''' them (parameter 685, 8 by default) in this order.
    ''' </summary>
    Private Function ProviderTables() As List(Of String)
        Dim listTables As New List(Of String)
        Dim intLimit As Integer = CInt(Val(MGeneral.Config.GetParameterForID(EnumSets.PValues.genSelectLimit, 8)))

        If USGSEnabled AndAlso MGeneral.USGSShow Then listTables.Add("USGS")
        If EMSCEnabled AndAlso MGeneral.EMSCShow Then listTables.Add("EMSC")
        If GNTNZEnabled AndAlso MGeneral.GNTNZShow Then listTables.Add("NEWZ")
        If MGeneral.GFZPotsShow Then listTables.Add("GFZP")
        If MGeneral.AUSTShow Then listTables.Add("AUST")
        If JMAEnabled AndAlso MGeneral.JMAShow Then listTables.Add("JMA")
        If NRCANEnabled AndAlso MGeneral.NRCANShow Then listTables.Add("NRCAN")
        If BGSUKEnabled AndAlso MGeneral.BGSUKShow Then listTables.Add("BGSUK")
        If GRNOAEnabled AndAlso MGeneral.GRNOAShow Then listTables.Add("GRNOA")
        If IRANEnabled AndAlso MGeneral.IRANShow Then listTables.Add("IRAN")
        If VEDUREnabled AndAlso MGeneral.VEDURShow Then listTables.Add("ICE")
        If ANSSEnabled AndAlso MGeneral.ANSSShow Then listTables.Add("ANSS")
        If CENTEnabled AndAlso MGeneral.CENTShow Then listTables.Add("CENT")
        If intLimit > 0 AndAlso listTables.Count > intLimit Then
            listTables.RemoveRange(intLimit, listTables.Count - intLimit)
        End If
        For i As Integer = 0 To listTables.Count - 1
            listTables(i) = MGeneral.Config.DataTableFromClass(listTables(i))
        Next
        Return listTables
    End Function

    ''' <summary>
    ''' Writes an event saved in the edit panel back to the table of its provider, found by its ID,
    ''' network and file source among the tables the list reads (a file source such as "vedur" or
    ''' "noa" is not the name of its provider's job).
    ''' </summary>
    Friend Sub SaveEditedEvent(ByVal eData As EventData)
        Using cnn As New SqlCeConnection(MGeneral.cCommon.ReadConnectionDetails)
            cnn.Open()
            For Each strTable As String In ProviderTables()
                Using cmd As New SqlCeCommand(MGeneral.SQLText(EnumSets.SQLTextID.stEditQuakeDetails, MGeneral.Config.DataClassFromTableName(strTable)) &
                    "Depth = @Depth, Location = @Location, Latitude = @Lat, Longitude = @Lon, Magnitude = @Mag, MagMw = @MagMw, MagType = @MagType, Energy = @Energy, EnergyMw = @EnergyMw, [Version] = @Ver, " &
                    "NumReportingStations = @NS, FeltFlag = @Felt, [Status] = @Status WHERE QuakeID = @ID AND NetworkSource = @Net AND FileSource = @Src", cnn)
                    AddEventValues(cmd, eData)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Adds an event entered in the edit panel to the table of its provider, with its energies,
    ''' Mw and seismic region worked out as the imports do.
    ''' </summary>
    Friend Sub SaveNewEvent(ByVal eData As EventData)
        Dim strSQL As String = MGeneral.SQLText(EnumSets.SQLTextID.stNewRecordInsert, eData.FileSource.ToUpper) &
            " (@ID, @Net, @Src, @Ver, @Time, @Lat, @Lon, @Mag, @MagMw, @MagType, @Energy, @EnergyMw, @NS, @Depth, @Location, @Region, @Area, @SubArea, '', @Felt, @Status, '', 0)"
        Dim place As MireZa.GeoDat = New MireZa.MireZa().LookUpAll(eData.Latitude, eData.Longitude, False)

        Using cnn As New SqlCeConnection(MGeneral.cCommon.ReadConnectionDetails), cmd As New SqlCeCommand(strSQL, cnn)
            AddEventValues(cmd, eData)
            With cmd.Parameters
                .AddWithValue("@Time", eData.EventDateAsString)
                .AddWithValue("@Region", place.SeismicRegionNumber)
                .AddWithValue("@Area", place.GeoAreaNumber)
                .AddWithValue("@SubArea", place.SubAreaNumber)
            End With
            cnn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The values of the edit panel's fields, as both saves name them, with the energies and Mw of
    ''' the magnitude worked out as the imports do.
    ''' </summary>
    Private Shared Sub AddEventValues(ByVal cmd As SqlCeCommand, ByVal eData As EventData)
        Dim decMw As Decimal = MGeneral.cCommon.ConvertMagnitude(eData.Magnitude, eData.MagType)
        With cmd.Parameters
            .AddWithValue("@ID", eData.EventID)
            .AddWithValue("@Net", eData.Network)
            .AddWithValue("@Src", eData.FileSource)
            .AddWithValue("@Ver", eData.Version)
            .AddWithValue("@Lat", eData.Latitude)
            .AddWithValue("@Lon", eData.Longitude)
            .AddWithValue("@Mag", eData.Magnitude)
            .AddWithValue("@MagType", eData.MagType)
            .AddWithValue("@MagMw", decMw)
            .AddWithValue("@Energy", MGeneral.cCommon.MagnitudeToEnergyKJ(eData.Magnitude))
            .AddWithValue("@EnergyMw", MGeneral.cCommon.MagnitudeToEnergyKJ(decMw))
            .AddWithValue("@NS", eData.NumberOfStations)
            .AddWithValue("@Depth", eData.Depth)
            .AddWithValue("@Location", eData.Location)
            .AddWithValue("@Felt", eData.FeltFlag)
            .AddWithValue("@Status", eData.Status)
        End With
    End Sub

    Private Sub tmrAutoRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoRefresh.Tick
        If Not m_bAutoRefreshSuspended AndAlso tslblAutoRefCap.Tag.ToString <> "-1" Then RefreshTheDisplay(True)
    End Sub

    ''' <summary>
    ''' A double click on an event of a quake list hands it to the edit panel. Auto-refresh and
    ''' multi-select are held off until the list is next refreshed, which saving or cancelling the
    ''' edit does.
    ''' </summary>
    Private Sub EventDoubleClicked(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles EA8BD8266812D198.CellDoubleClick
        Dim eData As New EventData

        If e.RowIndex < 0 OrElse m_strViewingMode = "D" OrElse m_strViewingMode = "R" Then Exit Sub
        With EA8BD8266812D198.Rows(e.RowIndex)
            eData.EventID = CStr(.Cells(0).Value)
            eData.Network = CStr(.Cells(1).Value)
            eData.FileSource = CStr(.Cells(2).Value)
            eData.Version = CStr(.Cells(3).Value)
            Try
                eData.DateTimeIn = CStr(.Cells(4).Value)
            Catch ex As Exception
                eData.EventDateAsString = CStr(.Cells(4).Value)
            End Try
            eData.Latitude = CDec(.Cells(5).Value)
            eData.Longitude = CDec(.Cells(6).Value)
            eData.Magnitude = CDec(.Cells(7).Value)
            eData.MagType = CStr(.Cells(8).Value)
            eData.EnergyKJ = CDec(.Cells(9).Value)
            eData.NumberOfStations = CInt(.Cells(10).Value)
            eData.Depth = CDec(.Cells(11).Value)
            eData.Location = CStr(.Cells(12).Value)
            eData.FeltFlag = CBool(.Cells(17).Value)
            eData.Status = CStr(.Cells(18).Value)
            eData.Revised = CBool(.Cells(20).Value)
        End With
        m_bEditPending = True
        RaiseEvent ShouldSuspendRefresh(True)
        RaiseEvent ShouldDisableMultiSelect(True)
        RaiseEvent SendEditData(eData)
    End Sub

End Class
