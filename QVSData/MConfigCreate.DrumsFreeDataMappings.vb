' Seeds a SQL Server Compact database with default rows: drum image entries, free-data image
' entries, and the map-maker icon, icon-scheme and map-scheme defaults. Each loader builds
' complete INSERT statements as strings in a list. It then opens one connection from
' DatabaseConnection and runs the statements in list order through a single reused command.
' DatabaseConnection reads m_strServer, so that must hold the database file path before any loader
' runs. On the first failing statement a loader stops, shows a message box and sets the shared
' m_bSuccess flag to False; none of these routines sets it to True, so the caller owns its
' starting value.
Imports System.Data.SqlServerCe

Partial Module MConfigCreate

    ''' <summary>
    ''' Inserts one NZDrums row per station. DisplayName is a readable label and SiteDetails is an
    ''' image address assembled from a shared prefix and suffix.
    ''' </summary>
    Private Sub LoadNZDrums()
        'This sub loads the defaults for the NZDrums table
        Dim strSQL As String = ""
        ' Holds finished SQL statements in the order they will run, so the position of a statement
        ' in this list matches the count reported if it fails.
        Dim strCmds As New List(Of String)
        ' Counts statements that have completed, so on failure it equals the zero-based position
        ' of the statement that threw.
        Dim nCnt As Integer = 0
        Dim nValue As Integer = 0
        ' Prefix for every SiteDetails value; each row appends a lower-case station code and then
        ' strPic to it.
        Dim strUrl As String = "http://images.geonet.org.nz/earthquake/drums/latest/"
        ' Suffix joined after the station code, so code "riz" yields strUrl &
        ' "riz-seismic-drum.png".
        Dim strPic As String = "-seismic-drum.png"

        'build the insert string
        strSQL = "INSERT INTO NZDrums (DisplayName,SiteDetails) VALUES ("

        'add items to the collection
        strCmds.Add(strSQL & "'Raoul Island (RIZ.10.HHZ)','" & strUrl & "riz" & strPic & "')")
        ' Each entry follows the same shape: the label is wrapped in single quotes, and the
        ' address is built as prefix, code and suffix. A label containing a plain apostrophe would
        ' close the SQL literal early, so it would need doubling or another character.
        strCmds.Add(strSQL & "'Omahuta (OUZ.10.HHZ)','" & strUrl & "ouz" & strPic & "')")
        strCmds.Add(strSQL & "'Waipu Caves (WCZ.10.HHZ)','" & strUrl & "wcz" & strPic & "')")
        strCmds.Add(strSQL & "'Great Barrier Island (GRZ.10.HHZ)','" & strUrl & "grz" & strPic & "')")
        strCmds.Add(strSQL & "'Kuaotunu (KUZ.10.HHZ)','" & strUrl & "kuz" & strPic & "')")
        strCmds.Add(strSQL & "'Matakaoa Point (MXZ.10.HHZ)','" & strUrl & "mxz" & strPic & "')")
        strCmds.Add(strSQL & "'Tahuroa Road (TOZ.10.HHZ)','" & strUrl & "toz" & strPic & "')")
        strCmds.Add(strSQL & "'Te Kaha (HAZ.10.HHZ)','" & strUrl & "haz" & strPic & "')")
        strCmds.Add(strSQL & "'Puketiti (PUZ.10.HHZ)','" & strUrl & "puz" & strPic & "')")
        strCmds.Add(strSQL & "'Urewera (URZ.10.HHZ)','" & strUrl & "urz" & strPic & "')")
        strCmds.Add(strSQL & "'Tolley Road (TLZ.10.HHZ)','" & strUrl & "tlz" & strPic & "')")
        strCmds.Add(strSQL & "'Matawai (MWZ.10.HHZ)','" & strUrl & "mwz" & strPic & "')")
        strCmds.Add(strSQL & "'Hauiti (HIZ.10.HHZ)','" & strUrl & "hiz" & strPic & "')")
        strCmds.Add(strSQL & "'Ruatahuna (RTZ.10.HHZ)','" & strUrl & "rtz" & strPic & "')")
        strCmds.Add(strSQL & "'Kokohu (KNZ.10.HHZ)','" & strUrl & "knz" & strPic & "')")
        strCmds.Add(strSQL & "'Vera Road (VRZ.10.HHZ)','" & strUrl & "vrz" & strPic & "')")
        strCmds.Add(strSQL & "'Black Stump Farm (BKZ.10.HHZ)','" & strUrl & "bkz" & strPic & "')")
        strCmds.Add(strSQL & "'Wanganui (WAZ.10.HHZ)','" & strUrl & "waz" & strPic & "')")
        strCmds.Add(strSQL & "'Pawanui (PXZ.10.HHZ)','" & strUrl & "pxz" & strPic & "')")
        strCmds.Add(strSQL & "'Takapari Road (TSZ.10.HHZ)','" & strUrl & "tsz" & strPic & "')")
        strCmds.Add(strSQL & "'Mangatainoka River (MRZ.10.HHZ)','" & strUrl & "mrz" & strPic & "')")
        strCmds.Add(strSQL & "'Birch Farm (BFZ.10.HHZ)','" & strUrl & "bfz" & strPic & "')")
        strCmds.Add(strSQL & "'Quartz Range (QRZ.10.HHZ)','" & strUrl & "qrz" & strPic & "')")
        strCmds.Add(strSQL & "'Nelson (NNZ.10.HHZ)','" & strUrl & "nnz" & strPic & "')")
        strCmds.Add(strSQL & "'Wellington (WEL.10.HHZ)','" & strUrl & "wel" & strPic & "')")
        strCmds.Add(strSQL & "'Denniston North (DSZ.10.HHZ)','" & strUrl & "dsz" & strPic & "')")
        strCmds.Add(strSQL & "'Top House (THZ.10.HHZ)','" & strUrl & "thz" & strPic & "')")
        strCmds.Add(strSQL & "'Kahutara (KHZ.10.HHZ)','" & strUrl & "khz" & strPic & "')")
        strCmds.Add(strSQL & "'Inchbonnie (INZ.10.HHZ)','" & strUrl & "inz" & strPic & "')")
        strCmds.Add(strSQL & "'Lake Taylor Station (LTZ.10.HHZ)','" & strUrl & "ltz" & strPic & "')")
        strCmds.Add(strSQL & "'Greta Valley (GVZ.10.HHZ)','" & strUrl & "gvz" & strPic & "')")
        strCmds.Add(strSQL & "'Waitaha Valley (WVZ.10.HHZ)','" & strUrl & "wvz" & strPic & "')")
        strCmds.Add(strSQL & "'Oxford (OXZ.10.HHZ)','" & strUrl & "oxz" & strPic & "')")
        strCmds.Add(strSQL & "'Fox Glacier (FOZ.10.HHZ)','" & strUrl & "foz" & strPic & "')")
        strCmds.Add(strSQL & "'Canterbury Ring Laser (CRLZ.10.HHZ)','" & strUrl & "crlz" & strPic & "')")
        ' Chr(146) is spliced in rather than a straight apostrophe, which would end the quoted SQL
        ' literal and break this statement.
        strCmds.Add(strSQL & "'McQueen" & Chr(146) & "s Valley (MQZ.10.HHZ)','" & strUrl & "mqz" & strPic & "')")
        strCmds.Add(strSQL & "'Rata Peaks (RPZ.10.HHZ)','" & strUrl & "rpz" & strPic & "')")
        strCmds.Add(strSQL & "'Chatham Island (CTZ.10.HHZ)','" & strUrl & "ctz" & strPic & "')")
        strCmds.Add(strSQL & "'Jackson Bay (JCZ.10.HHZ)','" & strUrl & "jcz" & strPic & "')")
        strCmds.Add(strSQL & "'Lake Benmore (LBZ.10.HHZ)','" & strUrl & "lbz" & strPic & "')")
        strCmds.Add(strSQL & "'Milford Sound (MSZ.10.HHZ)','" & strUrl & "msz" & strPic & "')")
        strCmds.Add(strSQL & "'Wanaka (WKZ.10.HHZ)','" & strUrl & "wkz" & strPic & "')")
        strCmds.Add(strSQL & "'Otahua Downs (ODZ.10.HHZ)','" & strUrl & "odz" & strPic & "')")
        strCmds.Add(strSQL & "'Earnscleugh (EAZ.10.HHZ)','" & strUrl & "eaz" & strPic & "')")
        strCmds.Add(strSQL & "'Mavora Lakes (MLZ.10.HHZ)','" & strUrl & "mlz" & strPic & "')")
        strCmds.Add(strSQL & "'Deep Cove (DCZ.10.HHZ)','" & strUrl & "dcz" & strPic & "')")
        strCmds.Add(strSQL & "'Otago Peninsula (OPZ.10.HHZ)','" & strUrl & "opz" & strPic & "')")
        strCmds.Add(strSQL & "'Wether Hill Road (WHZ.10.HHZ)','" & strUrl & "whz" & strPic & "')")
        strCmds.Add(strSQL & "'Tuapeka (TUZ.10.HHZ)','" & strUrl & "tuz" & strPic & "')")
        strCmds.Add(strSQL & "'Puysegur Point (PYZ.10.HHZ)','" & strUrl & "pyz" & strPic & "')")
        strCmds.Add(strSQL & "'The Paps (APZ.10.HHZ)','" & strUrl & "apz" & strPic & "')")

        'open the database connection 
        Using objCn As New SqlCeConnection(DatabaseConnection)
            'open the connection
            objCn.Open()

            ' Open is called before this Try, so a failure to open the database is not caught here
            ' and reaches the caller instead of the message box.
            Try
                'create a new command object
                Dim objComm As New SqlCeCommand

                'set the command parameters
                objComm.Connection = objCn

                ' Statements run one at a time with no transaction, so rows inserted before a
                ' failure stay in the table and a rerun would insert them again.
                For Each strCmd In strCmds
                    'set the command
                    objComm.CommandText = strCmd
                    'execute the command
                    nValue = objComm.ExecuteNonQuery()

                    ' Incremented only after ExecuteNonQuery returns, so a throwing statement is
                    ' never counted. For example, if the third insert fails, nCnt is 2.
                    nCnt += 1
                Next

            Catch ex As Exception
                ' Only this path changes the shared flag, and it always sets False; the loop is
                ' abandoned at the first exception, and later statements are not tried.
                m_bSuccess = False
                ' The reported number is nCnt, the count of statements that succeeded before the
                ' error, not a source line.
                MessageBox.Show("An error occurred writing the default Liss data. [" & ex.Message & "] at line " & nCnt.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Inserts the FreeStore defaults, using the same build-then-execute pattern as LoadNZDrums.
    ''' Here each SiteDetails value is a complete address written out in full rather than assembled
    ''' from parts.
    ''' </summary>
    Private Sub LoadFreeData()
        'This sub loads the defaults for the FreeStore table
        Dim strSQL As String = ""
        ' Statement list executed in order. Adding a row here means adding one more complete
        ' INSERT string with both values single-quoted.
        Dim strCmds As New List(Of String)
        Dim nCnt As Integer = 0
        Dim nValue As Integer = 0

        'build the insert string
        strSQL = "INSERT INTO FreeStore (DisplayName, SiteDetails) VALUES ("

        'add items to the collection
        strCmds.Add(strSQL & "'Norway. Stavanger (GEZ) [~P]','http://seismo-no.example/gez.gif')")
        ' Labels and addresses sit inside single-quoted SQL literals, so neither may contain an
        ' unescaped apostrophe.
        strCmds.Add(strSQL & "'Norway. Stavanger (LEHMAN) [~P]','http://seismo-no.example/lehman.gif')")
        strCmds.Add(strSQL & "'USA, Alaska, Fairbanks (BBZ) [~P]','http://seismo-ak.example/gsvbbl.gif')")
        strCmds.Add(strSQL & "'USA, Alaska, Fairbanks (SPZ) [~P]','http://seismo-ak.example/gsv.gif')")
        strCmds.Add(strSQL & "'USA, Friendswood FC1 (Z) [~P]','http://seismo-fc.example/fc1.gif')")
        strCmds.Add(strSQL & "'USA, Texas, Sring (Z)[~P]','http://seismo-tx.example/jlz.gif')")
        strCmds.Add(strSQL & "'Gola GPS Plot','http://hraun.vedur.is/ja/gps/predorb/gola_enu_p.png')")
        strCmds.Add(strSQL & "'Godabunga Tremor Graph','http://hraun.vedur.is/ja/oroi/god.gif')")

        'open the database connection 
        Using objCn As New SqlCeConnection(DatabaseConnection)
            'open the connection
            objCn.Open()

            ' As in LoadNZDrums, opening the connection happens outside this Try, so only command
            ' failures are caught and reported.
            Try
                'create a new command object
                Dim objComm As New SqlCeCommand

                'set the command parameters
                objComm.Connection = objCn

                ' Here strCmd is declared by the loop itself, so it is not in scope in the Catch
                ' block and the failing statement cannot be shown.
                For Each strCmd In strCmds
                    'set the command
                    objComm.CommandText = strCmd
                    'execute the command
                    nValue = objComm.ExecuteNonQuery()

                    ' Counts only completed inserts; on an error it gives how many rows were
                    ' written before the failure.
                    nCnt += 1
                Next

            Catch ex As Exception
                ' A failure here leaves the rows written so far in place and marks the overall run
                ' unsuccessful through the shared flag.
                m_bSuccess = False
                MessageBox.Show("An error occurred writing the default Free data. [" & ex.Message & "] at line " & nCnt.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Builds three groups of statements into one list: nine MapMakerIcons rows, one MMIconSchemes
    ''' row that names those icons, and one MMMapSchemes row holding text templates. All of them
    ''' then run over a single connection.
    ''' </summary>
    Private Sub FillMappingTables()
        'This routine loads the mapping tables with the default data
        Dim sSQL As New System.Text.StringBuilder("")
        ' Reassigned between groups: it first holds the MapMakerIcons column list, then the
        ' MMIconSchemes one, so each Add must come after the assignment it relies on.
        Dim strInsert As String = ""
        Dim strCmds As New List(Of String)
        Dim nCnt As Integer = 0
        Dim nValue As Integer = 0
        ' Declared at method level so the For Each below reuses it; after an exception it still
        ' holds the statement that failed, which the error message shows.
        Dim strCmd As String = ""

        'build the insert string
        strInsert = "INSERT INTO MapMakerIcons(" & _
                    "MMIconName," & _
                    "IconLocalFile," & _
                    "IconWebFile," & _
                    "UseHotspot," & _
                    "hotX," & _
                    "hotXmode," & _
                    "hotY," & _
                    "hotYmode) " & _
                    "VALUES("

        'add items to the collection

        '-- m1 (red dots)
        strCmds.Add(strInsert & _
                    "'m1_dot'," & _
                    "'$AppDir\m1_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m1_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m2 (orange diamond)
        strCmds.Add(strInsert & _
                    "'m2_dot'," & _
                    "'$AppDir\m2_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m2_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m3 (yellow circle)
        strCmds.Add(strInsert & _
                    "'m3_dot'," & _
                    "'$AppDir\m3_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m3_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m4 (green square)
        strCmds.Add(strInsert & _
                    "'m4_dot'," & _
                    "'$AppDir\m4_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m4_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m5 (cyan triangle)
        strCmds.Add(strInsert & _
                    "'m5_dot'," & _
                    "'$AppDir\m5_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m5_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m6 (purple shaded sphere)
        strCmds.Add(strInsert & _
                    "'m6_dot'," & _
                    "'$AppDir\m6_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m6_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m7 (magenta circle outline)
        strCmds.Add(strInsert & _
                    "'m7_dot'," & _
                    "'$AppDir\m7_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m7_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m8 (red circle outline)
        strCmds.Add(strInsert & _
                    "'m8_dot'," & _
                    "'$AppDir\m8_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m8_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")
        '-- m9 (green square outline)
        strCmds.Add(strInsert & _
                    "'m9_dot'," & _
                    "'$AppDir\m9_dot.png'," & _
                    "'http://orbs.example/QVSOrbs/m9_dot.png'," & _
                    "1," & _
                    "0.5,'f',0.5,'f')")

        'Add the Default Icon Scheme
        strInsert = "INSERT INTO MMIconSchemes (" & _
                    "IconSchemeName, " & _
                    "M1PlainMarkerIcon, " & _
                    "M2PlainMarkerIcon, " & _
                    "M3PlainMarkerIcon, " & _
                    "M4PlainMarkerIcon, " & _
                    "M5PlainMarkerIcon, " & _
                    "M6PlainMarkerIcon, " & _
                    "M7PlainMarkerIcon, " & _
                    "M8PlainMarkerIcon, " & _
                    "M9PlainMarkerIcon) " & _
                    "VALUES ("
        ' The nine names listed here must match the MMIconName values inserted above, so renaming
        ' an icon requires the same change in this row.
        strCmds.Add(strInsert & _
                "'<System Default>'," & _
                "'m1_dot'," & _
                "'m2_dot'," & _
                "'m3_dot'," & _
                "'m4_dot'," & _
                "'m5_dot'," & _
                "'m6_dot'," & _
                "'m7_dot'," & _
                "'m8_dot'," & _
                "'m9_dot'" & _
                ")")

        'Add the Default Map Balloon Style
        sSQL.Append("INSERT INTO MMMapSchemes (MapSchemeName, BalloonStyleText, DocDescriptionText, DocSnippetText, ")
        ' Eight columns are listed; the appends that follow must supply exactly eight values in
        ' the same order.
        sSQL.Append("FolderSnippetText, FieldMappingScheme, WaymarkDescriptionText, WaymarkText) VALUES (")
        sSQL.Append("'<System Default>',")
        ' Doubled quotes produce one double-quote character in the string; the single quote
        ' opening the SQL literal is kept out of the HTML.
        sSQL.Append("'<b><font color=""#CC0000"" size=""+2"">$[name]</font></b><br/><br/>$[description]',")
        sSQL.Append("'This is a description of the document that appears when the document element is double clicked.',")
        sSQL.Append("'<![CDATA[This is a text line that appears as a snippet of text under the document title]]>',")
        sSQL.Append("'<![CDATA[This is a text line that appears as a snippet of text under the folder title]]>',")
        ' An empty literal is stored for FieldMappingScheme rather than NULL.
        sSQL.Append("'',")    'field mapping
        ' vbCrLf is concatenated inside the quoted literal, so the stored description keeps real
        ' line breaks, and the brace placeholders are saved as plain text.
        sSQL.Append("'<description>" & vbCrLf & _
                    "<table width=""250"">" & vbCrLf & _
                    "<tr><td>ID: {EQID}</td></tr>" & vbCrLf & _
                    "<tr><td>Mag {MAG1} {M1TYPE}</td></tr>" & vbCrLf & _
                    "<tr><td>Date: {EVDATETIME} UTC</td></tr>" & vbCrLf & _
                    "<tr><td>Lat: {LAT} / Lon: {LON}</td></tr>" & vbCrLf & _
                    "<tr><td>Depth: {DEPTH}</td></tr>" & vbCrLf & _
                    "<tr><td>Number of Stns: {M1STNS}</td></tr>" & vbCrLf & _
                    "<tr><td>Location: {PLACE}</td></tr>" & vbCrLf & _
                    "<tr><td>Revised: {M1REV} (Version: {M1VER})</td></tr>" & vbCrLf & _
                    "</table>" & vbCrLf & _
                    "</description>',")
        ' Supplies the last column value and closes both the value list and the statement; only
        ' then is the builder text complete.
        sSQL.Append("'Magnitude {MAG1}{M1TYPE} {EVDATETIME}')")
        ' The map scheme statement is added last, so it runs after all icon and icon-scheme
        ' inserts.
        strCmds.Add(sSQL.ToString)

        'open the database connection 
        Using objCn As New SqlCeConnection(DatabaseConnection)
            'open the connection
            objCn.Open()

            ' The connection was opened before this Try, so an open failure is not shown with the
            ' failing command text.
            Try
                'create a new command object
                Dim objComm As New SqlCeCommand

                'set the command parameters
                objComm.Connection = objCn

                ' Because strCmd exists outside the loop, this For Each assigns to it rather than
                ' declaring a new loop variable.
                For Each strCmd In strCmds
                    'set the command
                    objComm.CommandText = strCmd
                    'execute the command
                    nValue = objComm.ExecuteNonQuery()

                    ' Advances only after a successful insert. With nine icon rows, one icon
                    ' scheme and one map scheme, a failure in the map-scheme insert reports 10.
                    nCnt += 1
                Next

            Catch ex As Exception
                ' Rows inserted before the failing statement are not rolled back; the flag alone
                ' records that the run failed.
                m_bSuccess = False
                ' Unlike the other loaders, this message includes the full failing SQL, taken from
                ' the method-level strCmd.
                MessageBox.Show("An error occurred writing the Mapping tables data. [" & ex.Message & "] at line " & nCnt.ToString & "." & vbCrLf & vbCrLf & "The command that caused the error was: " & strCmd, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilt on every call, so each loader reads m_strServer at the moment it opens its own
    ''' connection.
    ''' </summary>
    Private Function DatabaseConnection() As String
        'get the connection string
        ' Data Source is the database file path held in m_strServer, which must be set before any
        ' loader calls this. Max Database Size is in megabytes and 4091 is the Compact maximum.
        ' Max Buffer Size is in kilobytes.
        Return "Data Source=" & m_strServer & ";Encrypt Database=False;Max Database Size=4091;Persist Security Info=False;Max Buffer Size=1024;Password='';"
    End Function
End Module
