' Applies a fixed series of upgrade patches to the configuration database through one QVSConfig
' instance, and collects a log of messages for the caller. RunConfigPatches calls the patches in
' ascending order. Most patches first set CurrentPatchNumber, then check whether their change is
' already present (a column, a table or a ParameterValues row) before they queue or run SQL. Each
' patch traps its own exceptions and turns them into messages, so a failing patch does not stop
' the ones after it. AddPatchMessage and AddPatchCompleteMessage write every message as a
' CfgLists.TI tagged with a patch number. The count of statements whose ExecuteTextQuery returned
' False decides between the full-success and the partial-success wording.
Option Strict On
Imports System.IO.Path
''' <summary>
''' The patch methods share three fields: the Config instance, the message list and the current
''' patch number. They must therefore run one at a time, in the order RunConfigPatches gives, so
''' that each message is tagged with the patch that wrote it.
''' </summary>
Public Class PatchClass
    ''' <summary>
    ''' Every database read and write in the patches goes through this single instance. The code
    ''' reads ActionSucceeded straight after SelectRowsIntoDataTable and uses it as the outcome of
    ''' that select.
    ''' </summary>
    Private Config As New QVSConfig
    ''' <summary>
    ''' The log that RunConfigPatches returns. Entries are only ever appended in this class. A
    ''' second RunConfigPatches call on the same instance therefore returns the earlier messages
    ''' followed by a new set.
    ''' </summary>
    Private listMessages As New List(Of CfgLists.TI)
    ''' <summary>
    ''' Each patch sets this before it writes any message. AddPatchMessage reads it to fill the
    ''' |patch| token, and both message helpers use it as the tag. It is still 0 when the first
    ''' banner message is written.
    ''' </summary>
    Private CurrentPatchNumber As Integer = 0

    ''' <summary>
    ''' Kept equal to the highest patch number RunConfigPatches applies, which is currently
    ''' Patch042.
    ''' </summary>
    Private m_intTopPatchNumber As Integer = 42
    ''' <summary>
    ''' Only reports m_intTopPatchNumber; it neither runs nor checks any patch.
    ''' </summary>
    Public Function TopPatchNumber() As Integer
        Return m_intTopPatchNumber
    End Function

    ''' <summary>
    ''' Runs Patch033, then Patch034 to Patch038 inside the version 4 banners, then Patch039 to
    ''' Patch042, and returns listMessages. The banner lines pass False, so they are tagged 0 rather
    ''' than with the number of the patch that ran just before. For example, the end-of-upgrade
    ''' banner is tagged 0, not 38.
    ''' </summary>
    Public Function RunConfigPatches() As List(Of CfgLists.TI)
        ' CurrentPatchNumber is still 0 here, so this line is tagged 0 whatever flag is passed.
        Me.AddPatchMessage("Patches 001 to 030 are obsolete", False)

        Patch033()

        Me.AddPatchMessage("---Commencing Version 4 Upgrade---", False)
        Patch034()
        Patch035()
        Patch036()
        Patch037()
        Patch038()
        Me.AddPatchMessage("---End of Version 4 Upgrade---", False)

        ' Patch039 has no installed check, so its UPDATE is issued again on every call.
        Patch039()
        Patch040()
        Patch041()
        Patch042()

        Me.AddPatchMessage("++End Of Patches++", False)

        ' Returns the field itself rather than a copy, so any later patch run on this instance
        ' adds to the list the caller already holds.
        Return listMessages
    End Function

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch033
    ' Version 3.7.0.1
    ' Upgrades the ImageJobs - add Suffix, CopyFolder
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch033()
        Dim SQL As String
        ' Counts the ALTER statements whose ExecuteTextQuery returned False. The first failure
        ' sets it to 1 and the second adds 1, so it ends at 0, 1 or 2.
        Dim errbingo As Integer = 0
        Dim EM As String = ""
        Dim dtfetch As New DataTable
        Dim colsExist As Boolean = False

        ' Set the current patch number for reporting
        CurrentPatchNumber = 33
        ''''''''''''''''''''''''''''''''''''
        Try
            errbingo = 0

            ' Is this patch installed?
            dtfetch = Config.SelectRowsIntoDataTable("SELECT TOP(1) * FROM ImageJobs")
            ' The columns are inspected only when the select reports success. A failed select
            ' leaves colsExist False, so the patch goes on to try both ALTER statements.
            If Config.ActionSucceeded Then
                ' Test for attainabilty
                Try
                    ' Only Suffix is tested. CopyFolder is taken to be present exactly when Suffix
                    ' is, because this patch adds the two together.
                    colsExist = dtfetch.Columns.Contains("Suffix")
                Catch ex As Exception
                    ' A failure while reading the column list counts as "columns missing", so the
                    ' patch goes on to add them.
                    colsExist = False
                End Try
            End If

            If Not colsExist Then
                ' #1 - Add Suffix
                Dim errorOccurred As Boolean
                ' The DEFAULT ('') constraint gives existing ImageJobs rows an empty string. SQL
                ' Server refuses to add a NOT NULL column with no default to a table that already
                ' holds rows.
                SQL = "ALTER TABLE [ImageJobs] ADD Suffix nvarchar(50) NOT NULL CONSTRAINT DF_tbl_ImageJobs_suffix  DEFAULT ('')"
                ' A False result counts as one item not patched. If only this ALTER returns False,
                ' errbingo ends at 1 and the partial-success wording is used.
                errorOccurred = Config.ExecuteTextQuery(SQL)
                If Not errorOccurred Then errbingo = 1

                ' #2 - Add CopyFolder
                SQL = "ALTER TABLE [ImageJobs] ADD [CopyFolder] nvarchar(300) NOT NULL CONSTRAINT DF_tbl_ImageJobs_copyfolder  DEFAULT ('')"
                ' This runs even when the first ALTER returned False, so one column can be added
                ' without the other.
                errorOccurred = Config.ExecuteTextQuery(SQL)
                If Not errorOccurred Then errbingo += 1

                ' Exit Sub keeps the "already installed" message below from following the
                ' completion message.
                Me.AddPatchCompleteMessage(errbingo)
                Exit Sub
            End If
            ' Reached only when the Suffix column was found. AddPatchMessage turns |patch| into
            ' "033".
            Me.AddPatchMessage("Patch |patch| is already installed.", True)

        Catch ex As Exception
            ' Any unexpected exception becomes one message tagged 33, and RunConfigPatches then
            ' moves on to Patch034.
            EM = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            Me.AddPatchMessage(EM, True)
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch034
    ' Version 3.8.0.1
    ' This patch adds the following ParameterValues rows:
    ' HelpLocal, LocalHelpLocation
    ' ...IRISWebiPrefix, IRISAltWebiPrefix, (not used)QuackSeedMask
    ' (1x RSS.. removed)
    ' (3x Palert.. removed)
    ' ...IRISMdaBase, IRISMdaRealtime
    ' ...starNoDataLaunchStartLite
    ' QDCZipAddress
    ' Jobs:
    ' CHIL
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch034()
        '' This patch adds numerous ParameterValues rows.
        Dim lstPatch As New List(Of String)
        ' Holds the shared INSERT prefix at first, and is reused for the exception text in the
        ' Catch.
        Dim SQL As String = ""
        ' Counts the queued statements whose ExecuteTextQuery returned False.
        Dim badrecords As Integer = 0
        Dim fixCount As Integer = 0
        Dim retrieved As Integer
        Dim test As Integer
        Dim unsuccessful As Boolean = True
        Dim tfetch As String = ""
        Dim dr As DataRow = Nothing
        Dim dt As New DataTable
        Dim wasError As Boolean = False
        Dim errorOccurred As Boolean = False
        Dim patch As String

        ' Set the current patch number for reporting
        CurrentPatchNumber = 34
        ''''''''''''''''''''''''''''''''''''''''''

        Try
            lstPatch.Clear()
            badrecords = 0
            ' Every INSERT below appends its value list to this prefix. Each list must give the
            ' eight columns in this exact order: ID, data type, name, value, lower limit, upper
            ' limit, uses-limits flag, description.
            SQL = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("

            '' HelpLocal
            test = CInt(Config.GetParameterForID(EnumSets.PValues.helpLocal, -10000)) '-10000 indicates does not exist
            ' -10000 is passed as the fallback, so getting it back means the parameter is absent.
            ' In that case both help rows, 3100 and 3110, are queued, on the assumption that 3110
            ' is absent whenever 3100 is.
            If test = -10000 Then
                lstPatch.Add(SQL & "3100,1,'HelpLocal','1','0','1',1,'If set to True (1) the help system used will be local. This is now the default setting.')")
                lstPatch.Add(SQL & "3110,5,'LocalHelpLocation','','','',0,'The location of the default.html file of the local help if not in the installation folder.')")
            End If

            ' Uses "missing" as a text fallback. An absent row leads to an INSERT. A row holding
            ' any other prefix is reset by an UPDATE. A row that already matches queues nothing.
            tfetch = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISWebiPrefix, "missing"))
            If tfetch = "missing" Then
                '' To fix 4010 - IRISWebiPrefix
                lstPatch.Add(SQL & "4010,5,'IRISWebiPrefix','http://ds.iris.edu/servlet/webicorder/plotcache/plot_f','','',0,'The prefix web address for quack queries.')")
            Else
                If tfetch <> "http://ds.iris.edu/servlet/webicorder/plotcache/plot_f" Then
                    lstPatch.Add("UPDATE [ParameterValues] SET [ParameterValue] = 'http://ds.iris.edu/servlet/webicorder/plotcache/plot_f' WHERE [ParameterID] = 4010")
                End If
            End If

            ' Follows the same three-way pattern for ID 4012. An existing value is compared with,
            ' and reset to, the prefix written in the UPDATE below.
            tfetch = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISAltWebiPrefix, "missing"))
            If tfetch = "missing" Then
                '' To fix 4012 - IRISAltWebiPrefix
                lstPatch.Add(SQL & "4012,5,'IRISAltWebiPrefix','http://www.iris.edu/servlet/webicorder/plotcache/plot_f','','',0,'The prefix alternate web address for quack queries.')")
            Else
                If tfetch <> "http://ds.iris.edu/servlet/webicorder/plotcache/plot_f" Then
                    lstPatch.Add("UPDATE [ParameterValues] SET [ParameterValue] = 'http://ds.iris.edu/servlet/webicorder/plotcache/plot_f' WHERE [ParameterID] = 4012")
                End If
            End If

            ' These three UPDATEs are queued on every run, whatever the database holds, so IDs
            ' 4015, 4020 and 4025 are blanked each time. An UPDATE on an ID that is not present
            ' affects no rows.
            lstPatch.Add("UPDATE [ParameterValues] SET [ParameterValue] = '' WHERE [ParameterID] = 4015")
            lstPatch.Add("UPDATE [ParameterValues] SET [ParameterValue] = '' WHERE [ParameterID] = 4020")
            lstPatch.Add("UPDATE [ParameterValues] SET [ParameterValue] = '' WHERE [ParameterID] = 4025")

            ' Val reads only the leading number of the fetched text. A stored web address gives 0,
            ' while the fallback "-10000" gives -10000. So only an absent parameter queues the
            ' three INSERTs; otherwise IDs 4027 and 4030 are reset by UPDATE.
            test = CInt(Val(Config.GetParameterForID(EnumSets.PValues.plotIRISMDAReatime, "-10000"))) '-10000 indicates does not exist
            If test = -10000 Then
                lstPatch.Add(SQL & "4026,5,'IRISStationMonitorsBase','http://ds.iris.edu/ds/nodes/dmc/tools/stationmonitor/','','',0,'The base address for the IRIS Station Monitor web page showing traces for station channels')")
                lstPatch.Add(SQL & "4027,5,'IRISMdaBase','http://ds.iris.edu/mda/','','',0,'The base web address of the IRIS Meta Data.')")
                lstPatch.Add(SQL & "4030,5,'IRISMdaRealtime','http://ds.iris.edu/mda/_REALTIME','','',0,'The web address of the _REALTIME stations list.')")
            Else
                lstPatch.Add("UPDATE [ParameterValues] SET [ParameterValue] = 'http://ds.iris.edu/mda/' WHERE [ParameterID] = 4027")
                lstPatch.Add("UPDATE [ParameterValues] SET [ParameterValue] = 'http://ds.iris.edu/mda/_REALTIME' WHERE [ParameterID] = 4030")
            End If

            ' Uses the same Val pattern. A stored '1' gives 1, so row 10030 is queued only when
            ' the parameter is absent.
            test = CInt(Val(Config.GetParameterForID(EnumSets.PValues.startNoDataLaunchStartLite, "-10000"))) '-10000 indicates does not exist
            If test = -10000 Then
                lstPatch.Add(SQL & "10030,3,'NoDataLaunchStartLite','1','0','1',1,'When False the data form will be loaded on start-up. Set to True to prevent this.')")
            End If

            ' Here the fallback is the integer -10000, and Val of it is still -10000. A stored
            ' address gives 0, so a present row is left alone.
            test = CInt(Val(Config.GetParameterForID(EnumSets.PValues.qdcDataFile, -10000))) '-10000 indicates does not exist
            If test = -10000 Then
                lstPatch.Add(SQL & "4820,5,'QDCZipAddress','http://files.example/u/10000001/QVSDataFiles/qdcdata.zip','','',0,'The web address of the qdcdata,sdf database file')")
            End If

            ' A stored decimal such as '3.5' gives 3.5 from Val. CInt rounds that to 4 (half to
            ' even), which is still not -10000, so an existing row is not inserted again.
            test = CInt(Val(Config.GetParameterForID(EnumSets.PValues.jobRevisionsLimiter, -10000))) '-10000 indicates does not exist
            If test = -10000 Then
                lstPatch.Add(SQL & "10050,2,'RevisionsLimiter','3.5','3','6',1,'The lower limit of revisions that get recorded. Decimal value >=')")
            End If

            test = CInt(Val(Config.GetParameterForID(EnumSets.PValues.jobStopOnError, -10000))) '-10000 indicates does not exist
            If test = -10000 Then
                lstPatch.Add(SQL & "10190,1,'StopOnErrorImporting','1','0','1',1,'Master switch for STOP processing - best left ON')")
            End If

            ' The DELETE is queued only while a CHILE job is present, so later runs issue no
            ' DELETE for it.
            If Config.DataJobExists("CHILE") Then
                '' Delete CHILE from DataJobs
                lstPatch.Add("DELETE FROM DataJobs WHERE DataClass = 'CHILE'")
            End If

            '' Inert the new items in the list;
            If lstPatch.Count > 0 Then
                ' Statements run in queue order, and each one runs even if an earlier one returned
                ' False. No transaction is opened here, so changes made before a failure stay in
                ' place.
                For Each patch In lstPatch
                    wasError = Config.ExecuteTextQuery(patch)
                    ' Each False result adds one. For example, two failing statements out of seven
                    ' give badrecords 2 and the partial-success wording.
                    If Not wasError Then badrecords += 1
                Next

                '' Check for obsolete notes file 
                If My.Computer.FileSystem.FileExists(Config.ApplicationDataFolder & "\admin-notes.txt") Then
                    Me.AddPatchMessage("If the Admin Notes file contains references to the local help they can be removed.", True)
                    ' Adds the value last held in tfetch, the fetched 4012 prefix, as a further
                    ' message tagged 34.
                    listMessages.Add(New CfgLists.TI(tfetch, CurrentPatchNumber))
                End If

                ' Exit Sub keeps the "already installed" message from following the completion
                ' message.
                Me.AddPatchCompleteMessage(badrecords)
                Exit Sub
            End If
            Me.AddPatchMessage("Patch |patch| is already installed.", True)

        Catch ex As Exception
            ' SQL is reused to hold the error text, which is logged tagged 34.
            SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            Me.AddPatchMessage(SQL, True)
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch035
    ' Version 3.8.0.2
    ' This patch adds tables WebMenuTags, builds a data and updates the QuakeWebMenus table.
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch035()
        ' Operations
        ' 1) Update the AttachPoint of the QuakeWebMenus
        ' 2) Create and fill the WebMenuTags table
        ' 3) Clear the QuakeWebMenus table

        Dim lstPatch As New List(Of String)
        Dim SQL As String = ""
        ' Carries failures across the three stages. The final branch can then tell "nothing done
        ' because already installed" (0) from "stopped on a failure" (more than 0).
        Dim badrecords As Integer = 0
        Dim fixCount As Integer = 0
        Dim retrieved As Integer
        ' Starts True and gates each later stage. A stage sets it False either when it fails or
        ' when it finds its work already done.
        Dim successful As Boolean = True
        Dim unsuccessful As Boolean = False
        Dim tfetch As String = ""
        Dim dr As DataRow = Nothing
        Dim dt As New DataTable
        Dim wasError As Boolean = False
        Dim patch As String
        Dim sdoc As System.IO.StreamWriter = Nothing
        Dim dataLine As String() = Nothing
        Dim completedOK As Boolean = False

        ' Set the current patch number for reporting
        CurrentPatchNumber = 35
        ''''''''''''''''''''''''''''''''''''

        '' Attach Points
        Try
            '' First check on the Attach Point items
            dt = Config.SelectRowsIntoDataTable("SELECT * FROM AttachPoints WHERE TableName = 'QuakeWebMenus'")
            ' If the select fails, successful stays True, and the patch moves on to the
            ' WebMenuTags stage without touching AttachPoints.
            If Config.ActionSucceeded Then
                ' An empty result makes Rows(0) throw. The Catch turns this into "Problem with
                ' Attach Points" with badrecords 1, and the patch ends with the partial-success
                ' message.
                dr = dt.Rows(0)
                ' The comparison is in lower case, so any casing of myquakewebsmenuitem counts as
                ' already changed. This branch leaves successful True, so the table stage still
                ' runs.
                If dr("MenuName").ToString.ToLower = "myquakewebsmenuitem" Then
                    Me.AddPatchMessage("The Attach Point change has already been made.", True)
                Else
                    ' Assume that the change has not occurred. Attempt the table change.
                    Dim sb As New Text.StringBuilder

                    sb.Clear()
                    sb.Append("UPDATE AttachPoints SET ")
                    sb.Append("MenuName = 'myquakewebsmenuitem', ")
                    sb.Append("Direction = 1 ")
                    sb.Append("WHERE TableName = 'QuakeWebMenus'")
                    ' A False return sets badrecords to 1 and skips both later stages. The final
                    ' branch then writes only the completion message.
                    successful = Config.ExecuteTextQuery(sb.ToString)
                    If Not successful Then badrecords += 1
                End If
            End If

        Catch ex As Exception
            Me.AddPatchMessage("Problem with Attach Points", True)
            successful = False
            If Not successful Then badrecords += 1
        End Try

        ' Entered when AttachPoints was already changed, was updated successfully, or its select
        ' failed.
        If successful Then
            '' Webmenu Tags Table
            Try
                '' Check for the existance of the tbl WebMenuTags
                If Not Config.TableExistsInConfig("WebMenuTags") Then
                    ' Then Create the new table
                    Dim sbcrt As New Text.StringBuilder
                    sbcrt.Clear()
                    sbcrt.Append("CREATE TABLE WebMenuTags(")
                    sbcrt.Append("MenuIdentifier nvarchar(100) NOT NULL, ")
                    sbcrt.Append("MenuURL nvarchar(300) NOT NULL, ")
                    sbcrt.Append("MenuDetail nvarchar(50) NOT NULL, ")
                    ' Both bit columns default to 0, so a row inserted without them is neither
                    ' substituted nor suspended.
                    sbcrt.Append("Substituted bit NOT NULL CONSTRAINT DF_WebMenuTags_Substituted  DEFAULT ((0)), ")
                    sbcrt.Append("Suspended bit NOT NULL CONSTRAINT DF_WebMenuTags_Suspended  DEFAULT ((0)), ")
                    ' MenuIdentifier is the primary key, so each Q code can appear only once. An
                    ' existing table therefore ends the patch instead of inserting again.
                    sbcrt.Append("CONSTRAINT PK_WebMenuTags PRIMARY KEY(MenuIdentifier))")

                    successful = Config.ExecuteTextQuery(sbcrt.ToString)

                    If Not successful Then badrecords += 1

                Else
                    ' The existing table is taken as proof that the data is present. With
                    ' badrecords at 0, this leads to the "already installed" message at the end.
                    Me.AddPatchMessage("The WebMenuTags table exists. Assuming that it has already been filled.", True)
                    successful = False ' This flag sets the process to return
                End If
            Catch ex As Exception
                ' An exception here stops the patch with at least one bad record, so the end
                ' branch writes the partial-success message.
                Me.AddPatchMessage("Problem with creating WebMenuTags: Cannot continue.", True)
                successful = False
                badrecords += 1
            End Try
        End If

        ' Entered only when WebMenuTags was created just now by this run.
        If successful Then
            '' WebMenuTags data entry
            Try
                lstPatch.Clear()

                ' The N'' literals keep accented text, such as the Ecuador and Peru entries,
                ' intact in the nvarchar columns.
                SQL = "INSERT INTO WebMenuTags (MenuIdentifier,MenuURL,MenuDetail,Substituted,Suspended) VALUES ("
                lstPatch.Add(SQL & "N'Q101',N'http://www.emsc-csem.org/index.php?page=current&sub=list',N'EMSC-CSEM',0,0)")
                lstPatch.Add(SQL & "N'Q102',N'http://earthquake.usgs.gov/earthquakes/map/',N'USGS Interactive',0,0)")
                lstPatch.Add(SQL & "N'Q103',N'http://geofon.gfz-potsdam.de/eqinfo/seismon/globmon.php',N'GFZ Seismic Monitor',0,0)")
                lstPatch.Add(SQL & "N'Q104',N'http://geofon.gfz-potsdam.de/eqinfo/list.php',N'GFZ Earthquake List',0,0)")
                lstPatch.Add(SQL & "N'Q105',N'http://www.oe-files.de/gmaps/eqmashup.html',N'Earthquake Mashup',0,0)")
                lstPatch.Add(SQL & "N'Q106',N'http://earthquakescanada.nrcan.gc.ca/recent/maps-cartes/index-eng.php',N'Canada (30 days)',0,0)")
                lstPatch.Add(SQL & "N'Q107',N'http://www.ceme.gsras.ru/eng/ccd.htm',N'Russian Acadamy of Sciences',0,0)")
                lstPatch.Add(SQL & "N'Q108',N'http://aslwww.cr.usgs.gov/Seismic_Data/heli2.shtml',N'GSN Heliplots (LISS)',0,0)")
                lstPatch.Add(SQL & "N'Q109',N'http://www.prh.noaa.gov/ptwc/?region=0',N'Pacific Tsunami Warnings',0,0)")
                lstPatch.Add(SQL & "N'Q110',N'http://www.iris.edu/ieb/index.html',N'IRIS Earthquake Browser',0,0)")
                lstPatch.Add(SQL & "N'Q111',N'http://blog.example/',N'QVS Quake Watch',0,0)")
                ' Gap to 201
                lstPatch.Add(SQL & "N'Q201',N'http://www.sismologia.cl/',N'Chile (Latest M3+)',0, 0)")
                lstPatch.Add(SQL & "N'Q202',N'http://www.geonet.org.nz/quakes/all',N'New Zealand - Recent Earthquakes',0, 0)")
                lstPatch.Add(SQL & "N'Q203',N'http://www.ga.gov.au/earthquakes/',N'Australia and region — Last 7 days',0, 0)")
                lstPatch.Add(SQL & "N'Q204',N'http://indahnesia.com/earthquake/earthquake.php',N'Indonesia Earthquake Monitor',0, 0)")
                lstPatch.Add(SQL & "N'Q205',N'http://www.seismology.tmd.go.th/en/local.php?',N'Thailand - Local Earthquakes',0,0)")
                lstPatch.Add(SQL & "N'Q206',N'http://www.ngdir.ir/earthquake/CurrentEarthquake.asp',N'Iran - Current Earthquakes',0, 0)")
                lstPatch.Add(SQL & "N'Q207',N'http://www.earthquakes.bgs.ac.uk/recent_events/recent_events.html',N'United Kingdom (BGS)',0, 0)")
                lstPatch.Add(SQL & "N'Q208',N'http://earthquake.usgs.gov/earthquakes/eqinthenews/',N'Significant Earthquake and News Headlines',0, 0)")
                lstPatch.Add(SQL & "N'Q209',N'http://hisz.rsoe.hu/alertmap/index2.php',N'RSOE - Emergency and Disaster Information Service',0, 0)")
                lstPatch.Add(SQL & "N'Q210',N'https://geoazur.oca.eu/spip.php?article1236',N'SCARDEC Analysis',0, 0)")
                lstPatch.Add(SQL & "N'Q211',N'https://pnsn.org/seismograms/map',N'PNSN Seismogram Map ',0, 0)")
                lstPatch.Add(SQL & "N'Q212',N'http://webserver2.ineter.gob.ni/geofisica/sis/monitor.html',N'Sismos en Nicaragua (Last 10 days)',0, 0)")
                lstPatch.Add(SQL & "N'Q213',N'https://mag7project.example/yearmonth-graphs/',N'World Mag 7+ Project',0, 0)")
                lstPatch.Add(SQL & "N'Q214',N'http://www.csndmc.ac.cn/newweb/index.jsp',N'China Earthquake National Centre',0, 0)")
                lstPatch.Add(SQL & "N'Q215',N'http://www.igepn.edu.ec/ultimos-sismos',N'Portal del Instituto Geofísico (Ecuador)',0, 0)")
                lstPatch.Add(SQL & "N'Q216',N'http://www.gein.noa.gr/en/seismicity/recent-earthquakes',N'Greek Monthly List',0, 0)")
                lstPatch.Add(SQL & "N'Q217',N'http://en.vedur.is/earthquakes-and-volcanism/earthquakes/#view=map',N'Iceland earthquakes last 48 hrs',0, 0)")
                lstPatch.Add(SQL & "N'Q218',N'http://www.bmg.go.id/BMKG_Pusat/Gempabumi_-_Tsunami/Gempabumi/gempabumi_terkini.bmkg',N'Indonesia - BMKG 5.0+ Listing',0, 0)")
                lstPatch.Add(SQL & "N'Q219',N'http://www.igp.gob.pe/bdsismos/ultimosSismosSentidos.php',N'Peru - Últimos sismos sentidos',0, 0)")
                lstPatch.Add(SQL & "N'Q220',N'https://www.quakefinder.com/',N'Quake Finder',0, 0)")
                lstPatch.Add(SQL & "N'Q221',N'http://www.koeri.boun.edu.tr/2/latest-earthquakes/',N'Turkish Earthquake listing (English)',0, 0)")
                lstPatch.Add(SQL & "N'Q222',N'http://www.abovetopsecret.com/forum/thread1048551/pglastpost',N'ATS Quake Watch Thread',0, 0)")

                '' Substitute Q223 and Q224
                lstPatch.Add(SQL & "N'Q223',N'',N'~', 0, 1)")
                ' Q223 and Q224 are placeholder rows with an empty URL, '~' as detail and
                ' Suspended set to 1.
                lstPatch.Add(SQL & "N'Q224',N'',N'~', 0, 1)")

                '' Continued
                lstPatch.Add(SQL & "N'Q225',N'http://www.koeri.boun.edu.tr/scripts/lst8.asp',N'Turkish Earthquake listing (Turkish)',0,0)")
                lstPatch.Add(SQL & "N'Q226',N'https://pnsn.org/earthquakes/recent/list',N'PNSN Recent Events',0 ,0)")


                '' Inert the new items in the list;
                badrecords = 0
                ' Each INSERT whose ExecuteTextQuery returns False adds one to badrecords, which
                ' was set to zero just before this loop.
                For Each patch In lstPatch
                    wasError = Config.ExecuteTextQuery(patch)
                    If Not wasError Then badrecords += 1
                Next

            Catch ex As Exception
                ' An exception here does not skip the DELETE below, because that DELETE sits in
                ' its own Try.
                Me.AddPatchMessage("Problem with inserting the new WebMenuTags", True)
                successful = False
                If Not successful Then badrecords += 1
            End Try

            ' This block runs after the inserts whether or not they threw. QuakeWebMenus is
            ' therefore emptied even when WebMenuTags was only partly filled.
            Try
                ' Delete all data from the QuakeWebMenus table
                successful = False

                lstPatch.Clear()
                ' A DELETE with no WHERE clause removes every row of QuakeWebMenus.
                lstPatch.Add("DELETE FROM QuakeWebMenus")

                For Each patch In lstPatch
                    wasError = Config.ExecuteTextQuery(patch)
                    ' A False result adds to the same badrecords as the inserts, so one completion
                    ' message covers both steps.
                    If Not wasError Then
                        badrecords += 1
                    End If
                Next

                '' Output the end message
                Me.AddPatchCompleteMessage(badrecords)

            Catch ex As Exception
                SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
                Me.AddPatchMessage(SQL, True)
            End Try

        Else
            '' Output error message
            If badrecords > 0 Then
                ' Reached after a failed AttachPoints update, an AttachPoints exception, or a
                ' failure while creating the table.
                Me.AddPatchCompleteMessage(badrecords)
            Else
                ' Reached when the AttachPoints stage passed and the WebMenuTags table already
                ' existed, so nothing was changed.
                Me.AddPatchMessage("Patch |patch| is already installed.", True)
            End If
        End If

    End Sub 'Patch035

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch036
    ' Version 3.8.0.3
    ' This patch adds the following ParameterValues rows:
    '' ConvIgnoreMagError
    ' 
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch036()
        '' This patch adds numerous ParameterValues rows.
        Dim lstPatch As New List(Of String)
        Dim SQL As String = ""
        Dim badrecords As Integer = 0
        Dim fixCount As Integer = 0
        Dim retrieved As Integer
        Dim test As Integer
        Dim unsuccessful As Boolean = True
        Dim tfetch As String = ""
        Dim dr As DataRow = Nothing
        Dim dt As New DataTable
        Dim wasError As Boolean = False
        Dim errorOccurred As Boolean = False
        Dim patch As String

        ' Set the current patch number for reporting
        CurrentPatchNumber = 36
        ''''''''''''''''''''''''''''''''''''''''''

        Try
            ' Here errorOccurred marks that there is something to install. It turns True only when
            ' the parameter is found to be absent.
            errorOccurred = False
            lstPatch.Clear()
            badrecords = 0
            SQL = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("

            '' ConvIgnoreError
            test = CInt(Config.GetParameterForID(EnumSets.PValues.convIgnoreMagErr, -10000)) '-10000 indicates does not exist
            ' -10000 is the fallback passed in, so getting it back means row 10990 is absent.
            If test = -10000 Then
                ' The value '0' lies inside the stored limits 0 to 1, and UsesLimits is 1.
                lstPatch.Add(SQL & "10990,3,'IgnoreMagConvertError','0','0','1',1,'If True the converted value is used. If False (default) zero is inserted.')")
                errorOccurred = True
            End If

            '' Inert the new items in the list;
            If errorOccurred Then
                For Each patch In lstPatch
                    wasError = Config.ExecuteTextQuery(patch)
                    If Not wasError Then badrecords += 1
                Next
                ' Only one statement can be queued, so the count passed here is 0 or 1.
                Me.AddPatchCompleteMessage(badrecords)
            Else
                ' AddPatchMessage writes this as "Patch 036 is already installed."
                Me.AddPatchMessage("Patch |patch| is already installed.", True)
            End If

        Catch ex As Exception
            SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            Me.AddPatchMessage(SQL, True)

        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch037
    ' Version 3.8.0.4
    ' This patch adds the table DataJobsLite and fills it.
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch037()
        ' Operations
        ' 1) Create and fill DataJobsLite

        Dim lstPatch As New List(Of String)
        Dim SQL As String = ""
        Dim badrecords As Integer = 0
        Dim fixCount As Integer = 0
        Dim retrieved As Integer
        Dim successful As Boolean = True
        Dim unsuccessful As Boolean = False
        Dim tfetch As String = ""
        Dim dr As DataRow = Nothing
        Dim dt As New DataTable
        Dim wasError As Boolean = False
        Dim patch As String
        Dim sdoc As System.IO.StreamWriter = Nothing
        Dim dataLine As String() = Nothing
        Dim completedOK As Boolean = False

        ' Set the current patch number for reporting
        CurrentPatchNumber = 37
        ''''''''''''''''''''''''''''''''''''

        Try
            '' DataJobsLite Table
            Try
                '' Check for the existance of the tbl DataJobsLite
                badrecords = 0
                ' An existing DataJobsLite table ends the patch without inserting, so the rows are
                ' added only once, together with the table.
                If Not Config.TableExistsInConfig("DataJobsLite") Then
                    ' Then Create the new table
                    Dim sbcrt As New Text.StringBuilder
                    sbcrt.Clear()

                    ' DataClassLite becomes the primary key through the closing CONSTRAINT clause,
                    ' so each class code can be inserted only once.
                    sbcrt.Append("CREATE TABLE DataJobsLite(DataClassLite nvarchar(10) NOT NULL,")
                    sbcrt.Append("DataProviderTag nvarchar(10) NOT NULL CONSTRAINT DF_DataJobsLite_dataprovidertag  DEFAULT (('')),")
                    sbcrt.Append("DataProviderName nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_dataprovidername  DEFAULT (('')),")
                    sbcrt.Append("Initialised bit NOT NULL CONSTRAINT DF_DataJobsLite_initialised  DEFAULT ((0)),")
                    sbcrt.Append("Active bit NOT NULL CONSTRAINT DF_DataJobsLite_active  DEFAULT ((0)),")
                    sbcrt.Append("DisplayTab int NOT NULL CONSTRAINT DF_DataJobsLite_displaytab  DEFAULT ((0)),")
                    ' The four bound columns default to the whole globe: -90 to 90 for latitude
                    ' and -180 to 180 for longitude.
                    sbcrt.Append("SouthBound numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_southbound  DEFAULT ((-90)),")
                    sbcrt.Append("NorthBound numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_northbound  DEFAULT ((90)),")
                    sbcrt.Append("WestBound numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_westbound  DEFAULT ((-180)),")
                    sbcrt.Append("EastBound numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_eastbound  DEFAULT ((180)),")
                    sbcrt.Append("LowerDisplayMagnitude int NOT NULL CONSTRAINT DF_DataJobsLite_lowerdispmag  DEFAULT ((0)),")
                    sbcrt.Append("LowerCollectMagnitude int NOT NULL CONSTRAINT DF_DataJobsLite_lowercollmag  DEFAULT ((0)),")
                    sbcrt.Append("CollectionDays int NOT NULL CONSTRAINT DF_DataJobsLite_collectiondays  DEFAULT ((1)),")
                    sbcrt.Append("BaseURL nvarchar(300) NOT NULL,")
                    sbcrt.Append("DatedDownload bit NOT NULL CONSTRAINT DF_DataJobsLite_dateddownload  DEFAULT ((0)),")
                    ' The default text yyyy-MM-dd is also the value that every row below passes
                    ' explicitly.
                    sbcrt.Append("DateFormat nvarchar(20) NOT NULL CONSTRAINT DF_DataJobsLite_dateformat  DEFAULT (('yyyy-MM-dd')),")
                    sbcrt.Append("IncomingFileName nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_incomingfilename  DEFAULT (('')),")
                    sbcrt.Append("IncomingName nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_incomingname  DEFAULT (('')),")
                    sbcrt.Append("IncomingExtension nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_incomingextension  DEFAULT (('')),")
                    sbcrt.Append("PartFormat1 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_partformat1  DEFAULT (('')),")
                    sbcrt.Append("PartFormat2 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_partformat2  DEFAULT (('')),")
                    sbcrt.Append("PartFormat3 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_partformat3  DEFAULT (('')),")
                    sbcrt.Append("OutputFolder nvarchar(300) NOT NULL CONSTRAINT DF_DataJobsLite_outputfolder  DEFAULT (('')),")
                    sbcrt.Append("PhysicalFile bit NOT NULL CONSTRAINT DF_DataJobsLite_physicalfile  DEFAULT ((0)),")
                    sbcrt.Append("SecondaryURL nvarchar(300) NOT NULL CONSTRAINT DF_DataJobsLite_secondaryurl  DEFAULT (('')),")
                    sbcrt.Append("Seek0 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek0  DEFAULT (('')),")
                    sbcrt.Append("Seek1 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek1  DEFAULT (('')),")
                    sbcrt.Append("Seek2 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek2  DEFAULT (('')),")
                    sbcrt.Append("Seek3 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek3  DEFAULT (('')),")
                    sbcrt.Append("Seek4 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek4  DEFAULT (('')),")
                    sbcrt.Append("Seek5 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek5  DEFAULT (('')),")
                    sbcrt.Append("Seek6 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek6  DEFAULT (('')),")
                    sbcrt.Append("Seek7 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek7  DEFAULT (('')),")
                    sbcrt.Append("Seek8 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek8  DEFAULT (('')),")
                    sbcrt.Append("Seek9 nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek9  DEFAULT (('')),")
                    sbcrt.Append("SeekTerminator nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seekterminator  DEFAULT (('')),")
                    sbcrt.Append("StoreUnzipAs nvarchar(300) NOT NULL CONSTRAINT DF_DataJobsLite_storeunzipas  DEFAULT (('')),")
                    sbcrt.Append("ZippedFile bit NOT NULL CONSTRAINT DF_DataJobsLite_zippedfile  DEFAULT ((0)),")
                    sbcrt.Append("ZipType int NOT NULL CONSTRAINT DF_DataJobsLite_ziptype  DEFAULT ((0)),")

                    ' A comma must end the last column so that this table-level primary key clause
                    ' is accepted as a separate element.
                    sbcrt.Append(" CONSTRAINT PK_DataJobsLite PRIMARY KEY (DataClassLite))")

                    ' A False return sets successful False and badrecords 1, which skips the data
                    ' stage.
                    successful = Config.ExecuteTextQuery(sbcrt.ToString)

                    If Not successful Then badrecords += 1

                Else
                    ' Only this message is written; the data stage is skipped and no completion
                    ' message follows.
                    Me.AddPatchMessage("The DataJobsLite table exists. Assuming that it has already been filled.", True)
                    successful = False ' This flag sets the process to return
                End If
            Catch ex As Exception
                Me.AddPatchMessage("Problem with creating DataJobsLite: Cannot continue.", True)
                successful = False
                badrecords += 1
            End Try

            If successful Then
                '' DataJobsLite data entry
                Try
                    lstPatch.Clear()

                    ' Each value list must match this column order position by position. The order
                    ' runs: class, tag, name, Initialised, Active, DisplayTab, the four bounds,
                    ' the two magnitudes, CollectionDays, BaseURL, DatedDownload, DateFormat,
                    ' three incoming names, three part formats, OutputFolder, PhysicalFile,
                    ' SecondaryURL, Seek0 to Seek9, SeekTerminator, StoreUnzipAs, ZippedFile,
                    ' ZipType.
                    SQL = "INSERT INTO DataJobsLite (DataClassLite,DataProviderTag,DataProviderName,Initialised,Active,DisplayTab,SouthBound,NorthBound,WestBound,EastBound,LowerDisplayMagnitude,LowerCollectMagnitude,CollectionDays,BaseURL,DatedDownload,DateFormat,IncomingFileName,IncomingName,IncomingExtension,PartFormat1,PartFormat2,PartFormat3,OutputFolder,PhysicalFile,SecondaryURL,Seek0,Seek1,Seek2,Seek3,Seek4,Seek5,Seek6,Seek7,Seek8,Seek9,SeekTerminator,StoreUnzipAs,ZippedFile,ZipType) VALUES ("
                    ' Text such as $AppImportFolder is stored literally in OutputFolder; this
                    ' class performs no substitution on it.
                    lstPatch.Add(SQL & "N'AUST',N'aust',N'GeoScience',1,1,4,-90,90,-180,180,1,0,0,N'http://www.ga.gov.au/earthquakes/recentQuakes.do?when=5&where=2&which=false&x=27&y=1',0,N'yyyy-MM-dd',N'australiaonly.html',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'BGSUK',N'bgs',N'BGS-UK',1,0,0,-90,90,-180,180,1,0,0,N'http://www.bgs.ac.uk/feeds',0,N'yyyy-MM-dd',N'MhSeismology.xml',N'',N'',N'',N'',N'',N'$AppImportFolder',1,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    ' EMSC has '~' as its BaseURL. Its Seek0, Seek1 and SeekTerminator hold markup
                    ' fragments, stored as plain text.
                    lstPatch.Add(SQL & "N'EMSC',N'emsc',N'EMSC-CESM',1,1,2,-90,90,-180,180,3,3,3,N'~',1,N'yyyy-MM-dd',N'export_EMSC.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'<Placemark>',N'!CDATA ',N'',N'',N'',N'',N'',N'',N'',N'',N'</Folder>',N'',0,0)")
                    lstPatch.Add(SQL & "N'ESPANA',N'spain',N'NGI Spain',0,0,0,-90,90,-180,180,0,0,0,N'',1,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    ' In VB a doubled quote inside a string stands for one quote, so Seek0 is
                    ' stored as <div id="eqlist">.
                    lstPatch.Add(SQL & "N'GFZP',N'gfzp',N'GFZ Potsdam',1,0,0,-90,90,-180,180,3,3,3,N'http://geofon.gfz-potsdam.de/eqinfo/list.php?datemin=&datemax=&latmin=&latmax=&lonmin=&lonmax=&magmin=&fmt=html&nmax=300',0,N'yyyy-MM-dd',N'potsdam.html',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'<div id=""eqlist"">',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'<tr >',N'',0,0)")
                    lstPatch.Add(SQL & "N'GRNOA',N'noa',N'NOA Greece',1,0,0,-90,90,-180,180,3,0,0,N'http://bbnet.gein.noa.gr/rss',0,N'yyyy-MM-dd',N'revised_events_24h.xml',N'',N'',N'',N'',N'',N'$AppImportFolder',1,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'ICE',N'vedur',N'IMO Iceland',0,0,0,-90,90,-180,180,0,0,0,N'',1,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'IRAN',N'iran',N'Iranian Seismic Data',0,0,0,-90,90,-180,180,0,0,0,N'',1,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'JMA',N'jma',N'Japan Meterological Office',1,0,0,-90,90,-180,180,1,0,0,N'http://www.jma.go.jp/en/quake/quake_local_index.html',0,N'yyyy-MM-dd',N'jmaquakes.htm',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'http://www.jma.go.jp/en/quake/',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'LDEO',N'ldeo',N'LDEO Seismology Research',0,0,0,-90,90,-180,180,0,0,0,N'http://www.ldeo.columbia.edu/~ekstrom/Research/SWD/current/RADB_SWD_grd.html',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    ' This NEWZ BaseURL is the same text that Patch039 writes into DataJobs.
                    lstPatch.Add(SQL & "N'NEWZ',N'newz',N'GeoNet',1,1,3,-90,90,-180,180,1,0,0,N'http://wfs.geonet.org.nz/geonet/ows?service=WFS&version=1.0.0&request=GetFeature&typeName=geonet:quake_search_v1&outputFormat=csv&cql_filter=origintime>=',1,N'yyyy-MM-dd',N'nzquakes.csv',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'http://beta.geonet.org.nz/quakes/services/felt.json',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'NRCAN',N'nrcan',N'Natural Resources Canada',1,1,0,-90,90,-180,180,1,0,0,N'http://www.earthquakescanada.nrcan.gc.ca/data/eq_location/?format=json',0,N'yyyy-MM-dd',N'canada.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'OKLA',N'ogs',N'Oklahoma Geological Survey',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'SWISS',N'ethz',N'Switzerland',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    ' The |YRMTH| token inside BaseURL is stored as literal text.
                    lstPatch.Add(SQL & "N'TAIW',N'taiw',N'Taiwan',1,0,0,-90,90,-180,180,1,0,0,N'http://scweb.cwb.gov.tw/Page.aspx?ItemId=26&loc=en&Date=|YRMTH|&gis=n',1,N'yyyy-MM-dd',N'taiwan.html',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'>Location</th>',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'THAI',N'thai',N'Thailand',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'TURK',N'turk',N'Turkey',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'US07M1',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/1.0_week.geojson',0,N'yyyy-MM-dd',N'usgs10W.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'US07M2',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/2.5_week.geojson',0,N'yyyy-MM-dd',N'usgs25W.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'US07M4',N'usgs',N'USGS',1,1,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_week.geojson',0,N'yyyy-MM-dd',N'usgs45W.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'US30M2',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/2.5_month.geojson',0,N'yyyy-MM-dd',N'usgs25M.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'US30M4',N'usgs',N'USGS',1,0,0,-90,90,-180,180,1,0,0,N'http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/4.5_month.geojson',0,N'yyyy-MM-dd',N'usgs45M.json',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'UTAH',N'utah',N'Univ. Of Utah',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")
                    lstPatch.Add(SQL & "N'WASH',N'pnsn',N'Pacific Northwest',0,0,0,-90,90,-180,180,0,0,0,N'',0,N'yyyy-MM-dd',N'',N'',N'',N'',N'',N'',N'$AppImportFolder',0,N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',N'',0,0)")

                    '' Inert the new items in the list;
                    badrecords = 0
                    ' The list holds 24 rows, so badrecords ends between 0 and 24.
                    For Each patch In lstPatch
                        wasError = Config.ExecuteTextQuery(patch)
                        If Not wasError Then
                            badrecords += 1
                        End If
                    Next

                    '' Output the end message
                    Me.AddPatchCompleteMessage(badrecords)

                Catch ex As Exception
                    ' The Catch adds one to badrecords, but no completion message is written from
                    ' here.
                    Me.AddPatchMessage("Problem with inserting the new DataJobsLite data", True)
                    successful = False
                    If Not successful Then badrecords += 1
                End Try
            End If

        Catch ex As Exception
            SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            Me.AddPatchMessage(SQL, True)
        End Try

    End Sub 'Patch037

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch038
    ' Version 3.8.0.4
    ' This patch creates the new table ImageCollectPairs.
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch038()
        Dim SQL As New Text.StringBuilder("")
        ' Here errorOccurred is an Integer count of 0 or 1, passed straight to
        ' AddPatchCompleteMessage.
        Dim errorOccurred As Integer = 0

        ' Set the current patch number for reporting
        CurrentPatchNumber = 38
        ''''''''''''''''''''''''''''''''''''

        Try
            errorOccurred = 0

            '' ImageCollectPairs Table
            Try
                '' Check for the existance of the tbl ImageCollectPairs
                If Not Config.TableExistsInConfig("ImageCollectPairs") Then
                    ' Then Create the new table
                    SQL.Clear()

                    ' The server numbers AutoID from 1 upward, so inserts into this table do not
                    ' supply it.
                    SQL.Append("CREATE TABLE ImageCollectPairs(AutoID int IDENTITY(1,1) NOT NULL,")
                    SQL.Append("PairName nvarchar(50) NOT NULL CONSTRAINT DF_ImageCollectPairs_pairname  DEFAULT (('')),")
                    SQL.Append("URLMask nvarchar(300) NOT NULL CONSTRAINT DF_ImageCollectPairs_urlmask  DEFAULT (('')),")
                    SQL.Append("YMDSourceFolders bit NOT NULL CONSTRAINT DF_ImageCollectPairs_ymdsourcefolders  DEFAULT ((0)),")
                    SQL.Append("TargetMask nvarchar(100) NOT NULL CONSTRAINT DF_ImageCollectPairs_targetmask  DEFAULT (('')),")
                    SQL.Append("TargetFolder nvarchar(300) NOT NULL CONSTRAINT DF_ImageCollectPairs_targetfolder  DEFAULT (('')),")
                    SQL.Append("timed bit NOT NULL CONSTRAINT DF_ImageCollectPairs_timed  DEFAULT ((0)),")
                    SQL.Append("interval int NOT NULL CONSTRAINT DF_ImageCollectPairs_interval  DEFAULT ((0)),")
                    ' Active defaults to 1, so a new pair is active unless it says otherwise.
                    SQL.Append("Active bit NOT NULL CONSTRAINT DF_ImageCollectPairs_active  DEFAULT ((1)),")

                    SQL.Append(" CONSTRAINT PK_ImageCollectPairs PRIMARY KEY (AutoID))")

                    ' Only a False return counts as a failure, giving the partial-success wording.
                    If Not Config.ExecuteTextQuery(SQL.ToString) Then errorOccurred += 1

                    ' The completion message is written only when the table was created in this
                    ' run.
                    Me.AddPatchCompleteMessage(errorOccurred)

                Else
                    ' Logged tagged 38 in place of the usual "already installed" text.
                    Me.AddPatchMessage("The ImageCollectPairs table exists.", True)
                End If
            Catch ex As Exception
                ' The inner Catch logs this message, so the outer Catch below runs only for
                ' exceptions raised outside it.
                Me.AddPatchMessage("Problem with creating ImageCollectPairs: Cannot continue.", True)
                errorOccurred += 1
            End Try

        Catch ex As Exception
            Me.AddPatchMessage("A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]", True)
        End Try

    End Sub 'Patch038

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch039
    ' Version 3.9.0.1
    ' This patch amends the DataJobs.NEWZ BaseURL from the past WFS version; ie
    ' http://wfs.geonet.org.nz/geonet/ows?service=WFS&version=1.0.0&request=GetFeature&typeName=geonet:quake&outputFormat=csv&maxFeatures=1000&cql_filter=origintime>=
    ' to a recent WFS version; ie
    ' http://wfs.geonet.org.nz/geonet/ows?service=WFS&version=1.0.0&request=GetFeature&typeName=geonet:quake_search_v1&outputFormat=csv&cql_filter=origintime>=
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch039()
        '' This patch amends the NEWZ URL in DataJobs
        Dim lstPatch As New List(Of String)
        Dim SQL As String = ""
        Dim badrecords As Integer = 0
        Dim fixCount As Integer = 0
        Dim retrieved As Integer
        Dim successful As Boolean = False
        Dim unsuccessful As Boolean = True
        Dim tfetch As String = ""
        Dim dr As DataRow = Nothing
        Dim dt As New DataTable
        Dim wasError As Boolean = False
        Dim errorOccurred As Boolean = False
        Dim patch As String
        Dim sdoc As System.IO.StreamWriter = Nothing
        Dim dataLine As String() = Nothing
        Dim completedOK As Boolean = False

        ' Set the current patch number for reporting
        CurrentPatchNumber = 39
        ''''''''''''''''''''''''''''''''''''

        Try
            errorOccurred = False

            ' The UPDATE is unconditional and writes the same value every time. Where no NEWZ row
            ' exists it affects no rows, and the patch still reports on the result of
            ' ExecuteTextQuery.
            SQL = "UPDATE DataJobs SET BaseURL = 'http://wfs.geonet.org.nz/geonet/ows?service=WFS&version=1.0.0&request=GetFeature&typeName=geonet:quake_search_v1&outputFormat=csv&cql_filter=origintime>=' WHERE DataClass = 'NEWZ'"
            wasError = Config.ExecuteTextQuery(SQL)
            ' Here a True result is treated as success and reported with zero bad records; a False
            ' result gives the problem message instead.
            If wasError Then
                Me.AddPatchCompleteMessage(0)
            Else
                Me.AddPatchMessage("A problem error occurred running the patch.", True)
            End If

        Catch ex As Exception
            SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            Me.AddPatchMessage(SQL, True)
        End Try

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch040
    ' Version 4.0.65.10
    ' This patch adds the following ParameterValues rows:
    ' NZTimeZoneInUse, NZSTTimeOffSetFromUTC, NZDSTTimeOffSetFromUTC
    ' ..NZDSTBegins, ..NZDSTEnds
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub Patch040()
        '' This patch adds numerous ParameterValues rows.
        Dim lstPatch As New List(Of String)
        Dim SQL As String = ""
        Dim badrecords As Integer = 0
        Dim test As Integer = 0
        Dim wasError As Boolean = False
        Dim patch As String

        ' Set the current patch number for reporting
        CurrentPatchNumber = 40
        ''''''''''''''''''''''''''''''''''''''''''

        Try
            lstPatch.Clear()
            badrecords = 0
            SQL = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("

            '' NZTimeZoneInUse
            test = CInt(Config.GetParameterForID(EnumSets.PValues.timeNZDTTimeOffSetFromUTC, -10000)) '-10000 indicates does not exist
            ' The presence of this one parameter decides all six INSERTs. If it is absent, all six
            ' are attempted, and any that return False are counted.
            If test = -10000 Then
                lstPatch.Add(SQL & "2320,3,'NZTimeZoneInUse','0','0','1',1,'If On | True the NZ Time Zone is active.')")
                lstPatch.Add(SQL & "2321,1,'NZSTTimeOffSetFromUTC','12','12','12',1,'The NZ Standard Time offset from UTC.')")
                lstPatch.Add(SQL & "2322,1,'NZDTTimeOffSetFromUTC','13','13','13',1,'The NZ Daylight Saving Time offset from UTC.')")
                ' Stored as type 5 text with no limits; its format is the one its own description
                ' spells out.
                lstPatch.Add(SQL & "2323,5,'NZDTBegins','4/9:0200','','',0,'The NZDT start 4=last; 9=sept; 0200=time')")
                lstPatch.Add(SQL & "2324,5,'NZDTEnds','1/4:0300','','',0,'The NZDT end 1=first; 4=apr; 0300=time')")
                ' UseNZDT stores limits of 0 and 1 but has UsesLimits 0, unlike NZTimeZoneInUse.
                lstPatch.Add(SQL & "2325,3,'UseNZDT','0','0','1',0,'Use NZDT when it is appropriate')")

                '' Inert the new items in the list;

                For Each patch In lstPatch
                    wasError = Config.ExecuteTextQuery(patch)
                    If Not wasError Then badrecords += 1
                Next

                Me.AddPatchCompleteMessage(badrecords)

            Else
                Me.AddPatchMessage("Patch |patch| is already installed.", True)
            End If

        Catch ex As Exception
            SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            Me.AddPatchMessage(SQL, True)
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Patch041
    ' This patch creates the table UnattachedMenus, which Menu Maintenance keeps menu items in.
    ' Patch042
    ' This patch creates the table SpecialPlots, which the webicorder viewer keeps its special favourites in.
    ' A new config database gets both from MConfigCreate, with the same text.
    ''''''''''''''''''''''''''''''''''''''''''
    Public Const UnattachedMenusTable As String = "CREATE TABLE UnattachedMenus(KeyName nvarchar(100) NOT NULL,MenuText nvarchar(100) NOT NULL,ToolTipText nvarchar(100) NOT NULL,HasIcon bit NOT NULL,IconName nvarchar(100) NOT NULL,IconSource nvarchar(250) NOT NULL,InfoField1 nvarchar(2000) NOT NULL,InfoField2 nvarchar(200) NOT NULL,Hyperlink nvarchar(300) NOT NULL)"
    ''' <summary>
    ''' Unlike UnattachedMenus, this table has a primary key, plotCode, so no two special plots can
    ''' share a code. CreateMissingTable runs both constants unchanged.
    ''' </summary>
    Public Const SpecialPlotsTable As String = "CREATE TABLE SpecialPlots(plotCode nvarchar(50) NOT NULL,plotDetails nvarchar(100) NOT NULL,psvActive bit NOT NULL,psv01 smallint NOT NULL,psv02 smallint NOT NULL,psv03 smallint NOT NULL,psv04 smallint NOT NULL,psv05 smallint NOT NULL,psv06 smallint NOT NULL,mainMono bit NOT NULL,mainOutType smallint NOT NULL,mainHeight smallint NOT NULL,mainWidth smallint NOT NULL,mainFolder nvarchar(300) NOT NULL,pic2ScaledOutput bit NOT NULL,pic2ScaledValue smallint NOT NULL,pic2Mono bit NOT NULL,pic2OutType smallint NOT NULL,pic2Folder nvarchar(300) NOT NULL,useThumb bit NOT NULL,fromImage2 bit NOT NULL,folderasmain bit NOT NULL,thumbScaledValue smallint NOT NULL,thumbMono bit NOT NULL,thumbFolder nvarchar(300) NOT NULL,thumbOutType smallint NOT NULL,CONSTRAINT PK_SpecialPlots PRIMARY KEY(plotCode))"

    ''' <summary>
    ''' Passes 41 so that the messages CreateMissingTable writes are tagged for this patch.
    ''' </summary>
    Private Sub Patch041()
        CreateMissingTable(41, "UnattachedMenus", UnattachedMenusTable)
    End Sub 'Patch041

    ''' <summary>
    ''' Passes 42 so that the messages CreateMissingTable writes are tagged for this patch.
    ''' </summary>
    Private Sub Patch042()
        CreateMissingTable(42, "SpecialPlots", SpecialPlotsTable)
    End Sub 'Patch042

    ''' <summary>
    ''' Sets the patch number first so that every message it writes carries it, then creates
    ''' TableName only when it is absent. For example, CreateMissingTable(41, "UnattachedMenus", …)
    ''' on a database that already has the table logs "The UnattachedMenus table exists." tagged 41.
    ''' </summary>
    Private Sub CreateMissingTable(ByVal PatchNumber As Integer, ByVal TableName As String, ByVal CreateSQL As String)
        Dim SQL As String = ""
        Dim errorOccurred As Integer = 0

        ' Set the current patch number for reporting
        CurrentPatchNumber = PatchNumber
        ''''''''''''''''''''''''''''''''''''

        Try
            If Not Config.TableExistsInConfig(TableName) Then
                ' A False return from the CREATE counts as one bad record, which selects the
                ' partial-success wording.
                If Not Config.ExecuteTextQuery(CreateSQL) Then errorOccurred += 1
                Me.AddPatchCompleteMessage(errorOccurred)
            Else
                Me.AddPatchMessage("The " & TableName & " table exists.", True)
            End If
        Catch ex As Exception
            SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            ' The exception text is logged tagged with PatchNumber, and RunConfigPatches carries
            ' on.
            Me.AddPatchMessage(SQL, True)
        End Try

    End Sub

    ''' <summary>
    ''' Lays out the locals and the error-reporting Catch that the numbered patches share. It sets
    ''' the patch number to 0 and does no database work.
    ''' </summary>
    Private Sub PatchTemplate()
        Dim lstPatch As New List(Of String)
        Dim SQL As String = ""
        Dim badrecords As Integer = 0
        Dim fixCount As Integer = 0
        Dim retrieved As Integer
        Dim successful As Boolean = False
        Dim unsuccessful As Boolean = True
        Dim tfetch As String = ""
        Dim dr As DataRow = Nothing
        Dim dt As New DataTable
        Dim wasError As Boolean = False
        Dim errorOccurred As Boolean = False
        Dim patch As String
        Dim sdoc As System.IO.StreamWriter = Nothing
        Dim dataLine As String() = Nothing
        Dim completedOK As Boolean = False

        ' Set the current patch number for reporting
        CurrentPatchNumber = 0
        ''''''''''''''''''''''''''''''''''''

        Try
            errorOccurred = False

        Catch ex As Exception
            SQL = "A patch execution error has occurred. Please report this to IxneNex: [" & ex.Message & "]"
            Me.AddPatchMessage(SQL, True)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces every |patch| token with the current number padded to three digits. For example,
    ''' with CurrentPatchNumber 35, "Patch |patch| is already installed." becomes "Patch 035 is
    ''' already installed."; numbers above 999 print in full.
    ''' </summary>
    Private Sub AddPatchMessage(ByVal MessageText As String, Optional UseCurrentPatch As Boolean = True)
        Dim message As Text.StringBuilder = New Text.StringBuilder(MessageText)
        message.Replace("|patch|", Format(CurrentPatchNumber, "000"))
        ' False tags the message 0, so the banner lines in RunConfigPatches are not tied to any
        ' patch.
        If UseCurrentPatch Then
            listMessages.Add(New CfgLists.TI(message.ToString, CurrentPatchNumber))
        Else
            listMessages.Add(New CfgLists.TI(message.ToString, 0))
        End If
    End Sub

    ''' <summary>
    ''' Any positive count selects the partial-success text, so 1 bad record out of 24 reads the
    ''' same as 24 out of 24; zero or less gives the full-success text. IIf returns Object, so CStr
    ''' is needed under Option Strict.
    ''' </summary>
    Private Sub AddPatchCompleteMessage(ByVal BadRecords As Integer)
        Dim message As String = ""
        message = CStr(IIf(BadRecords > 0, "Patch items have been installed. Some items were not patched, possibly because they already exist, or have been processed already.", "All items in the patch were successfully installed."))
        listMessages.Add(New CfgLists.TI(message, CurrentPatchNumber))
    End Sub

End Class
