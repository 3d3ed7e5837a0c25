' Builds the configuration database on a first start: it creates an SQL Server Compact file in the
' application data folder, adds the tables that hold parameters, menus, data and image jobs,
' station lists and map-maker schemes, makes the data folder tree and then calls the module's
' loader routines to fill the tables. Control runs through one method in gated stages: create the
' file, queue one CREATE TABLE statement per table, run the queue on a single connection, then
' create folders and call the loaders in a fixed order. The local success flag is checked before
' the statement queue and again before the folder and loader stage, so a failure in either gate
' skips everything after it. The file path, connection string and StringBuilder are module fields
' shared with the rest of the module. An existing file stops the run before anything is written.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Data.SqlServerCe


Partial Module MConfigCreate

    '  create a new config database at installation
    ' includes some default data
    Friend Sub CreateConfigDatabase()

        ' Gates the later stages: a failed file creation or a failed table statement sets it
        ' False, which skips the rest. It is local and the method returns nothing, so the caller
        ' learns the outcome only through the message boxes shown here.
        Dim bSuccess As Boolean = True
        ' Declared outside the loop so that the table-creation Catch can still read it: For Each
        ' assigns into this same variable, so when a statement throws, it holds the text of that
        ' statement.
        Dim nextCMD As String = ""
        ' Ordered queue of DDL statements, one entry per table. Entries run in the order they are
        ' added, so if entry n fails, entries before it are already created and the entries after
        ' it never run.
        Dim cMDList As New List(Of String)

        ' Read before any other step and kept in a local. It is extended at the folder stage,
        ' where it is reassigned to point at the data folder beneath this one.
        Dim sApp As String = MGeneral.Config.ApplicationDataFolder

        ' check whether database exists, let user delete if it does....

        m_strServer = MGeneral.Config.ApplicationDataFolder & "\ConfigDB.sdf"

        ' Outer handler for anything the inner Try blocks do not catch, such as a failure opening
        ' the connection, creating a folder or running one of the loader routines. Any such
        ' exception shows one message and ends the method with the remaining steps skipped.
        Try
            ' An existing file is never touched here. The user is told it must be removed by hand.
            ' Answering Yes sets DeleteConfig: the next start (FQDMain_Load) removes the file and
            ' makes a new one as on a first start. Either answer ends the method.
            If My.Computer.FileSystem.FileExists(m_strServer) = True Then
                MessageBox.Show("The database exists. You cannot delete the config database while it is in use. To rewrite the config database close and then delete it in the program folder." & vbCrLf & vbCrLf & "The file and location are: " & m_strServer, "Existing database found", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' Button2 makes No the default answer, so pressing Enter leaves the settings flag
                ' unchanged; only an explicit Yes sets it.
                If MessageBox.Show("Do you want the program to do this for you when it is next run? This will wipe out any changes you have made to the menus and reset to the original. Are you sure?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    My.Settings.DeleteConfig = True

                End If
                Exit Sub
            End If

            ' The connection string goes into a module field. The same string drives both the
            ' SqlCeEngine that creates the file and the SqlCeConnection that later runs the table
            ' statements, so both work on one file.
            m_strConnection = DatabaseConnection()

            '  create the data file


            Try
                ' The engine is disposed by the Using block as soon as CreateDatabase returns. No
                ' connection stays open between creating the file and running the table
                ' statements.
                Using eng As New SqlCeEngine(m_strConnection)
                    ' A failure here shows a message. bSuccess becomes False and every later step is
                    ' skipped. CreateDatabase throws if the file is already
                    ' present, which the check above normally rules out.
                    eng.CreateDatabase()
                End Using
            Catch ex As Exception
                MessageBox.Show("An error occurred creating the database file . [" & ex.Message & "]" & vbCrLf & vbCrLf & "The file and location are: " & m_strServer, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                bSuccess = False
            End Try

            ' From here to the end of the queue the code only builds strings; nothing touches the
            ' file until the connection opens. A syntax mistake in any statement therefore shows
            ' up only when that statement runs, and it stops every table queued after it.
            If bSuccess = True Then


                ' have to run them one at a time in ADO.NET

                strBLD.Clear()
                ' strBLD is a module-level StringBuilder reused for each table. The Clear before
                ' each block keeps the previous table's text from being prefixed to the next one.
                ' ParameterID has no IDENTITY, so each inserted row must supply its own ID, and a
                ' repeated ID breaks the primary key.
                strBLD.Append("CREATE TABLE [ParameterValues] (")
                strBLD.Append("[ParameterID] int NOT NULL,")
                ' ParameterDataType defaults to 1 and ParameterValue to empty. A row inserted with
                ' only an ID and a name therefore gets data type 1, an empty value, empty limits
                ' and UsesLimits switched on.
                strBLD.Append("[ParameterDataType] smallint NOT NULL CONSTRAINT DF_ParameterValues_ParameterDataType  DEFAULT ((1)),")
                strBLD.Append("[ParameterName] nvarchar(100) NOT NULL CONSTRAINT DF_ParameterValues_ParameterName  DEFAULT (''),")
                strBLD.Append("[ParameterValue] nvarchar(300) NOT NULL CONSTRAINT DF_ParameterValues_ParameterValue  DEFAULT (''),")
                ' Both limits are stored as nvarchar text rather than numbers. Any comparison
                ' against them needs the value converted first, and an empty string, the default,
                ' is what a row holds when no limit was given.
                strBLD.Append("[LowerLimit] nvarchar(100) NOT NULL CONSTRAINT DF_ParameterValues_LowerLimit  DEFAULT (''),")
                strBLD.Append("[UpperLimit] nvarchar(100) NOT NULL CONSTRAINT DF_ParameterValues_UpperLimit  DEFAULT (''),")
                strBLD.Append("[UsesLimits] bit NOT NULL CONSTRAINT DF_ParameterValues_UsesLimits  DEFAULT ((1)),")
                strBLD.Append("[Description] nvarchar(1000) NOT NULL CONSTRAINT DF_ParameterValues_Description  DEFAULT (''),")
                strBLD.Append("CONSTRAINT PK_ParameterValues PRIMARY KEY ([ParameterID]))")

                ' ToString copies the builder's current text into a new string. The Clear before
                ' the next table therefore does not alter entries already queued.
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' The three-column key lets one MenuName appear under different root menus or
                ' table names; only a repeat of all three values breaks the key. Direction
                ' defaults to 0.
                strBLD.Append("CREATE TABLE [AttachPoints](")           ' () for the structure 
                strBLD.Append("[TableName] nvarchar(100) NOT NULL, ")
                strBLD.Append("[RootMenuName] nvarchar(100) NOT NULL, ")
                strBLD.Append("[MenuName] nvarchar(100) NOT NULL, ")
                strBLD.Append("[Direction] bit NOT NULL CONSTRAINT DF_AttachPoints_Direction  DEFAULT ((0)), ")
                strBLD.Append("CONSTRAINT PK_AttachPoints PRIMARY KEY([TableName],[RootMenuName],[MenuName]))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' nodeName alone is the key, at most 50 characters, so each node name can occur
                ' once in the whole table whatever its IsRoot value. Every column except nodeName
                ' and nodeText has a default.
                strBLD.Append("CREATE TABLE [SystemMenus] (")
                strBLD.Append("[nodeName] nvarchar(50) NOT NULL, ")
                strBLD.Append("[nodeText] nvarchar(100) NOT NULL, ")
                strBLD.Append("[ToolTipText] nvarchar(100) NOT NULL CONSTRAINT DF_SystemMenus_ToolTipText  DEFAULT (''), ")
                strBLD.Append("[IsRoot] bit NOT NULL CONSTRAINT DF_SystemMenus_IsRoot  DEFAULT ((0)), ")
                ' textColour holds at most ten characters and defaults to empty.
                strBLD.Append("[textColour] nvarchar(10) NOT NULL CONSTRAINT DF_SystemMenus_textColour  DEFAULT (''), ")
                strBLD.Append("[canAttach] bit NOT NULL CONSTRAINT DF_SystemMenus_canAttach  DEFAULT ((0)), ")
                strBLD.Append("[Direction] bit NOT NULL CONSTRAINT DF_SystemMenus_Direction  DEFAULT ((0)), ")
                ' Ordinal defaults to 1, so rows inserted without it all share the same position
                ' value.
                strBLD.Append("[Ordinal] smallint NOT NULL CONSTRAINT DF_SystemMenus_Ordinal  DEFAULT ((1)), ")
                strBLD.Append("CONSTRAINT PK_SystemMenus PRIMARY KEY([nodeName]))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' Keyed by MenuIdentifier. A new row defaults to IconScaled on and to Substituted
                ' and Suspended off; URL, detail and icon default to empty.
                strBLD.Append("CREATE TABLE [WebMenuTags] (")
                strBLD.Append("[MenuIdentifier] nvarchar(100) NOT NULL, ")
                strBLD.Append("[MenuURL] nvarchar(300) NOT NULL CONSTRAINT DF_WebMenuTags_MenuURL  DEFAULT (''), ")
                strBLD.Append("[MenuDetail] nvarchar(50) NOT NULL CONSTRAINT DF_WebMenuTags_MenuDetail  DEFAULT (''), ")
                strBLD.Append("[MenuIcon] nvarchar(300) NOT NULL CONSTRAINT DF_WebMenuTags_MenuIcon  DEFAULT (''), ")
                strBLD.Append("[IconScaled] bit NOT NULL CONSTRAINT DF_WebMenuTags_IconScaled  DEFAULT ((1)), ")
                strBLD.Append("[Substituted] bit NOT NULL CONSTRAINT DF_WebMenuTags_Substituted  DEFAULT ((0)), ")
                strBLD.Append("[Suspended] bit NOT NULL CONSTRAINT DF_WebMenuTags_Suspended  DEFAULT ((0)), ")
                strBLD.Append("CONSTRAINT PK_WebMenuTags PRIMARY KEY([MenuIdentifier]))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' The filter text is itself the key, so inserting the same text twice fails
                ' instead of creating a duplicate. Text is limited to 100 characters.
                strBLD.Append("CREATE TABLE [FiltersList] (")
                strBLD.Append("[FilterText] nvarchar(100) NOT NULL,")
                strBLD.Append("CONSTRAINT PK_FiltersList PRIMARY KEY ([FilterText]))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' Keyed by DataClass. BaseURL is NOT NULL with no default, so every insert must
                ' supply it; every other column has a default. Suspended defaults to 1, so a job
                ' inserted without that column starts suspended.
                strBLD.Append("CREATE TABLE [DataJobs] ([DataClass] nvarchar(100) NOT NULL,")
                strBLD.Append("[AddDays] int NOT NULL CONSTRAINT DF_DataJobs_adddays  DEFAULT ((0)),")
                strBLD.Append("[BaseURL] nvarchar(300) NOT NULL,")
                strBLD.Append("[DatedDownload] bit NOT NULL CONSTRAINT DF_DataJobs_dateddownload  DEFAULT ((0)),")
                ' The DateFormat default is a .NET custom date pattern: four-digit year, two-digit
                ' month and two-digit day joined by hyphens. The doubled parentheses are part of
                ' the DEFAULT expression syntax, not of the stored text.
                strBLD.Append("[DateFormat] nvarchar(20) NOT NULL CONSTRAINT DF_DataJobs_dateformat  DEFAULT (('yyyy-MM-dd')),")
                strBLD.Append("[IncomingFileName] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_incomingfilename  DEFAULT (('')),")
                strBLD.Append("[IncomingName] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_incomingname  DEFAULT (('')),")
                strBLD.Append("[IncomingExtension] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_incomingextension  DEFAULT (('')),")
                strBLD.Append("[PartFormat1] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_partformat1  DEFAULT (('')),")
                strBLD.Append("[PartFormat2] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_partformat2  DEFAULT (('')),")
                strBLD.Append("[PartFormat3] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_partformat3  DEFAULT (('')),")
                strBLD.Append("[Initialised] bit NOT NULL CONSTRAINT DF_DataJobs_initialised  DEFAULT ((0)),")
                strBLD.Append("[MasterJob] bit NOT NULL CONSTRAINT DF_DataJobs_masterjob  DEFAULT ((0)),")
                strBLD.Append("[OutputFolder] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobs_outputfolder  DEFAULT (('')),")
                strBLD.Append("[PhysicalFile] bit NOT NULL CONSTRAINT DF_DataJobs_physicalfile  DEFAULT ((0)),")
                strBLD.Append("[SecondaryURL] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobs_secondaryurl  DEFAULT (('')),")
                ' Seek0 to Seek9 plus SeekTerminator make eleven text columns of at most 50
                ' characters each, all defaulting to empty.
                strBLD.Append("[Seek0] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek0  DEFAULT (('')),")
                strBLD.Append("[Seek1] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek1  DEFAULT (('')),")
                strBLD.Append("[Seek2] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek2  DEFAULT (('')),")
                strBLD.Append("[Seek3] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek3  DEFAULT (('')),")
                strBLD.Append("[Seek4] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek4  DEFAULT (('')),")
                strBLD.Append("[Seek5] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek5  DEFAULT (('')),")
                strBLD.Append("[Seek6] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek6  DEFAULT (('')),")
                strBLD.Append("[Seek7] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek7  DEFAULT (('')),")
                strBLD.Append("[Seek8] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek8  DEFAULT (('')),")
                strBLD.Append("[Seek9] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seek9  DEFAULT (('')),")
                strBLD.Append("[SeekTerminator] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobs_seekterminator  DEFAULT (('')),")
                strBLD.Append("[StoreUnzipAs] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobs_storeunzipas  DEFAULT (('')),")
                strBLD.Append("[Suspended] bit NOT NULL CONSTRAINT DF_DataJobs_suspended  DEFAULT ((1)),")
                strBLD.Append("[ZippedFile] bit NOT NULL CONSTRAINT DF_DataJobs_zippedfile  DEFAULT ((0)),")
                ' ZipType is an int defaulting to 0, and ZippedFile defaults to off.
                strBLD.Append("[ZipType] int NOT NULL CONSTRAINT DF_DataJobs_ziptype  DEFAULT ((0)),")
                strBLD.Append("[IgnoreInClassList] bit NOT NULL CONSTRAINT DF_DataJobs_ignoreinclasslist  DEFAULT ((0)),")
                ' JobTicks is a 32-bit int defaulting to 0, so it tops out at 2,147,483,647.
                strBLD.Append("[JobTicks] int NOT NULL CONSTRAINT DF_DataJobs_jobticks  DEFAULT ((0)),")
                strBLD.Append(" CONSTRAINT PK_DataJobs PRIMARY KEY ([DataClass]))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' DataClassLite is the key and is limited to 10 characters, against 100 for the
                ' DataClass key of DataJobs. DataProviderTag is likewise 10 characters wide.
                strBLD.Append("CREATE TABLE [DataJobsLite] ([DataClassLite] nvarchar(10) NOT NULL,")
                strBLD.Append("[DataProviderTag] nvarchar(10) NOT NULL CONSTRAINT DF_DataJobsLite_dataprovidertag  DEFAULT (('')),")
                strBLD.Append("[DataProviderName] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_dataprovidername  DEFAULT (('')),")
                strBLD.Append("[Initialised] bit NOT NULL CONSTRAINT DF_DataJobsLite_initialised  DEFAULT ((0)),")
                ' Active defaults to off, so a row inserted without it starts inactive.
                ' Initialised also starts off.
                strBLD.Append("[Active] bit NOT NULL CONSTRAINT DF_DataJobsLite_active  DEFAULT ((0)),")
                strBLD.Append("[DisplayTab] int NOT NULL CONSTRAINT DF_DataJobsLite_displaytab  DEFAULT ((0)),")      ' map display tab ie Earthquake, Volcano
                ' Together with the next three lines, the defaults span the whole globe: south -90
                ' to north 90 and west -180 to east 180. A row inserted without bounds therefore
                ' covers everywhere. numeric(8,2) keeps two decimals, for example -33.87.
                strBLD.Append("[SouthBound] numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_southbound  DEFAULT ((-90)),")
                strBLD.Append("[NorthBound] numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_northbound  DEFAULT ((90)),")
                strBLD.Append("[WestBound] numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_westbound  DEFAULT ((-180)),")
                strBLD.Append("[EastBound] numeric(8,2) NOT NULL CONSTRAINT DF_DataJobsLite_eastbound  DEFAULT ((180)),")    ' geographic area to include for collection
                ' Both magnitude thresholds are int, so only whole-number cutoffs can be stored; a
                ' value such as 4.5 cannot be kept exactly.
                strBLD.Append("[LowerDisplayMagnitude] int NOT NULL CONSTRAINT DF_DataJobsLite_lowerdispmag  DEFAULT ((0)),")
                strBLD.Append("[LowerCollectMagnitude] int NOT NULL CONSTRAINT DF_DataJobsLite_lowercollmag  DEFAULT ((0)),")
                ' CollectionDays defaults to 1.
                strBLD.Append("[CollectionDays] int NOT NULL CONSTRAINT DF_DataJobsLite_collectiondays  DEFAULT ((1)),")
                ' BaseURL is again required with no default. From DatedDownload onward the columns
                ' repeat the DataJobs layout, but this table has no AddDays, MasterJob, Suspended,
                ' IgnoreInClassList or JobTicks columns.
                strBLD.Append("[BaseURL] nvarchar(300) NOT NULL,")
                strBLD.Append("[DatedDownload] bit NOT NULL CONSTRAINT DF_DataJobsLite_dateddownload  DEFAULT ((0)),")
                strBLD.Append("[DateFormat] nvarchar(20) NOT NULL CONSTRAINT DF_DataJobsLite_dateformat  DEFAULT (('yyyy-MM-dd')),")
                strBLD.Append("[IncomingFileName] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_incomingfilename  DEFAULT (('')),")
                strBLD.Append("[IncomingName] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_incomingname  DEFAULT (('')),")
                strBLD.Append("[IncomingExtension] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_incomingextension  DEFAULT (('')),")
                strBLD.Append("[PartFormat1] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_partformat1  DEFAULT (('')),")
                strBLD.Append("[PartFormat2] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_partformat2  DEFAULT (('')),")
                strBLD.Append("[PartFormat3] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_partformat3  DEFAULT (('')),")
                strBLD.Append("[OutputFolder] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobsLite_outputfolder  DEFAULT (('')),")
                strBLD.Append("[PhysicalFile] bit NOT NULL CONSTRAINT DF_DataJobsLite_physicalfile  DEFAULT ((0)),")
                strBLD.Append("[SecondaryURL] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobsLite_secondaryurl  DEFAULT (('')),")
                strBLD.Append("[Seek0] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek0  DEFAULT (('')),")
                strBLD.Append("[Seek1] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek1  DEFAULT (('')),")
                strBLD.Append("[Seek2] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek2  DEFAULT (('')),")
                strBLD.Append("[Seek3] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek3  DEFAULT (('')),")
                strBLD.Append("[Seek4] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek4  DEFAULT (('')),")
                strBLD.Append("[Seek5] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek5  DEFAULT (('')),")
                strBLD.Append("[Seek6] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek6  DEFAULT (('')),")
                strBLD.Append("[Seek7] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek7  DEFAULT (('')),")
                strBLD.Append("[Seek8] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek8  DEFAULT (('')),")
                strBLD.Append("[Seek9] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seek9  DEFAULT (('')),")
                strBLD.Append("[SeekTerminator] nvarchar(50) NOT NULL CONSTRAINT DF_DataJobsLite_seekterminator  DEFAULT (('')),")
                strBLD.Append("[StoreUnzipAs] nvarchar(300) NOT NULL CONSTRAINT DF_DataJobsLite_storeunzipas  DEFAULT (('')),")
                strBLD.Append("[ZippedFile] bit NOT NULL CONSTRAINT DF_DataJobsLite_zippedfile  DEFAULT ((0)),")
                strBLD.Append("[ZipType] int NOT NULL CONSTRAINT DF_DataJobsLite_ziptype  DEFAULT ((0)),")
                strBLD.Append(" CONSTRAINT PK_DataJobsLite PRIMARY KEY ([DataClassLite]))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' Keyed by ImageClass. BaseURL is written without brackets here, unlike the other
                ' columns; both forms are accepted. It is required and has no default.
                strBLD.Append("CREATE TABLE [ImageJobs] ([ImageClass] nvarchar(50) NOT NULL,BaseURL nvarchar(300) NOT NULL,")
                strBLD.Append("[StartHour] int NOT NULL CONSTRAINT DF_ImageJobs_starthour  DEFAULT ((0)),")
                strBLD.Append("[EndHour] int NOT NULL CONSTRAINT DF_ImageJobs_endhour  DEFAULT ((0)),")
                strBLD.Append("[SourceFile] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_sourcefile  DEFAULT (('')),")
                ' 3,600,000 is 60 × 60 × 1000, that is one hour counted in milliseconds.
                strBLD.Append("[LapseTime] int NOT NULL CONSTRAINT DF_ImageJobs_lapsetime  DEFAULT ((3600000)),")        ' 1 hour
                strBLD.Append("[AdvDelay] int NOT NULL CONSTRAINT DF_ImageJobs_advdelay  DEFAULT ((0)),")
                ' TargTimeOffset and TimeOffset are numeric(10,1), so they keep fractional offsets
                ' to one decimal, such as 5.5 or -3.5.
                strBLD.Append("[TargTimeOffset] numeric(10,1) NOT NULL CONSTRAINT DF_ImageJobs_targtimeoffset  DEFAULT ((0)),")
                strBLD.Append("[Initialised] bit NOT NULL CONSTRAINT DF_ImageJobs_initialised  DEFAULT ((0)),")
                strBLD.Append("[OutputFolder] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_outputfolder  DEFAULT (('')),")
                strBLD.Append("[CopyFolder] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_copyfolder  DEFAULT (('')),")
                strBLD.Append("[Prefix] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_prefix  DEFAULT (('')),")
                strBLD.Append("[Prefix2] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_prefix2  DEFAULT (('')),")
                strBLD.Append("[Suffix] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_suffix  DEFAULT (('')),")
                ' ScrapeImages is an int mode defaulting to 0. The four ScrapeSeek columns that
                ' follow each hold up to 50 characters, defaulting to empty.
                strBLD.Append("[ScrapeImages] int NOT NULL CONSTRAINT DF_ImageJobs_scrapeimages  DEFAULT ((0)),")
                strBLD.Append("[SecondaryURL] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_secondaryurl  DEFAULT (('')),")
                strBLD.Append("[ScrapeSeek1] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek1  DEFAULT (('')),")
                strBLD.Append("[ScrapeSeek2] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek2  DEFAULT (('')),")
                strBLD.Append("[ScrapeSeek3] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek3  DEFAULT (('')),")
                strBLD.Append("[ScrapeSeek4] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek4  DEFAULT (('')),")
                strBLD.Append("[ScrapeType] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_scrapetype  DEFAULT (('')),")
                ' Suspended defaults on, as in DataJobs, and URLContainsFile also defaults on; the
                ' remaining bit flags in this table default off.
                strBLD.Append("[Suspended] bit NOT NULL CONSTRAINT DF_ImageJobs_suspended  DEFAULT ((1)),")
                strBLD.Append("[TempScrapeFile] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_tempscrapefile  DEFAULT (('')),")
                strBLD.Append("[TimeOffset] numeric(10,1) NOT NULL CONSTRAINT DF_ImageJobs_timeoffset  DEFAULT ((0)),")
                strBLD.Append("[URLContainsFile] bit NOT NULL CONSTRAINT DF_ImageJobs_urlcontainsfile  DEFAULT ((1)),")
                strBLD.Append("[URLScrapeNeeded] bit NOT NULL CONSTRAINT DF_ImageJobs_urlscrapeneeded  DEFAULT ((0)),")
                strBLD.Append("[UseSrcDates] bit NOT NULL CONSTRAINT DF_ImageJobs_usesrcdates  DEFAULT ((0)),")
                strBLD.Append("[DatedFile] bit NOT NULL CONSTRAINT DF_ImageJobs_datedfile  DEFAULT ((0)),")
                strBLD.Append("[DatedFolder] bit NOT NULL CONSTRAINT DF_ImageJobs_datedfolder  DEFAULT ((0)),")
                strBLD.Append("[UseTargetDates] bit NOT NULL CONSTRAINT DF_ImageJobs_usetargetdates  DEFAULT ((0)),")
                strBLD.Append("[DatedTargetFile] bit NOT NULL CONSTRAINT DF_ImageJobs_datedtargetfile  DEFAULT ((0)),")
                strBLD.Append("[DatedTargetFolder] bit NOT NULL CONSTRAINT DF_ImageJobs_datedtargetfolder  DEFAULT ((0)),")
                strBLD.Append("[seismoImage] bit NOT NULL CONSTRAINT DF_ImageJobs_seismoimage  DEFAULT ((0)),")
                ' imageProvider is an int defaulting to 0. The station, network, location and
                ' channel texts that follow default to empty; station allows 300 characters and
                ' the others 10.
                strBLD.Append("[imageProvider] int NOT NULL CONSTRAINT DF_ImageJobs_imageprovider  DEFAULT ((0)),")
                strBLD.Append("[seisStation] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_seisstation  DEFAULT (('')),")
                strBLD.Append("[seisNetwork] nvarchar(10) NOT NULL CONSTRAINT DF_ImageJobs_seisnetwork  DEFAULT (('')),")
                strBLD.Append("[seisLocation] nvarchar(10) NOT NULL CONSTRAINT DF_ImageJobs_seislocation  DEFAULT (('')),")
                strBLD.Append("[seisChannel] nvarchar(10) NOT NULL CONSTRAINT DF_ImageJobs_seischannel  DEFAULT (('')),")
                strBLD.Append("[seisDaysBehind] int NOT NULL CONSTRAINT DF_ImageJobs_endhour  DEFAULT ((1)),")
                ' The default image size is 1800 wide by 1200 high, a 3:2 ratio. seisDaysBehind,
                ' on the line above, defaults to 1.
                strBLD.Append("[seisImgHeight] int NOT NULL CONSTRAINT DF_ImageJobs_imgheight  DEFAULT ((1200)),")
                strBLD.Append("[seisImgWidth] int NOT NULL CONSTRAINT DF_ImageJobs_imgwidth  DEFAULT ((1800)),")
                ' dayMode and dayOrInterval are ints that both default to 0.
                strBLD.Append("[dayMode] int NOT NULL CONSTRAINT DF_ImageJobs_daymode  DEFAULT ((0)),")
                strBLD.Append("[dayOrInterval] int NOT NULL CONSTRAINT DF_tbl_ImageJobs_dayorinterval  DEFAULT ((0)),")
                strBLD.Append(" CONSTRAINT PK_ImageJobs PRIMARY KEY ([ImageClass]))")
                cMDList.Add(strBLD.ToString)

                ' some additional fields to store Volcanic and PC earthquake seismo images

                strBLD.Clear()
                ' AutoID is IDENTITY(1,1), so the database numbers rows 1, 2, 3 and so on, and
                ' inserts leave it out. PairName has no unique constraint, so two rows may share a
                ' name.
                strBLD.Append("CREATE TABLE [ImageCollectPairs] ([AutoID] int IDENTITY(1,1) NOT NULL,")
                strBLD.Append("[PairName] nvarchar(50) NOT NULL CONSTRAINT DF_ImageCollectPairs_pairname  DEFAULT (('')),")
                strBLD.Append("[URLMask] nvarchar(300) NOT NULL CONSTRAINT DF_ImageCollectPairs_urlmask  DEFAULT (('')),")
                strBLD.Append("[YMDSourceFolders] bit NOT NULL CONSTRAINT DF_ImageCollectPairs_ymdsourcefolders  DEFAULT ((0)),")
                strBLD.Append("[TargetMask] nvarchar(100) NOT NULL CONSTRAINT DF_ImageCollectPairs_targetmask  DEFAULT (('')),")
                strBLD.Append("[TargetFolder] nvarchar(300) NOT NULL CONSTRAINT DF_ImageCollectPairs_targetfolder  DEFAULT (('')),")
                ' timed defaults off and interval to 0; Active, below, defaults on.
                strBLD.Append("[timed] bit NOT NULL CONSTRAINT DF_ImageCollectPairs_timed  DEFAULT ((0)),")
                strBLD.Append("[interval] int NOT NULL CONSTRAINT DF_ImageCollectPairs_interval  DEFAULT ((0)),")
                strBLD.Append("[Active] bit NOT NULL CONSTRAINT DF_ImageCollectPairs_active  DEFAULT ((1)),")
                strBLD.Append(" CONSTRAINT PK_ImageCollectPairs PRIMARY KEY ([AutoID]))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' The key is the generated AutoID. CountryID and HashValue are both required but
                ' form no key, so the same pair may appear in several rows.
                strBLD.Append("CREATE TABLE [HashValues] ([AutoID] int IDENTITY(1,1) NOT NULL,")
                strBLD.Append("[CountryID] nvarchar(10) NOT NULL,")
                strBLD.Append("[HashValue] int NOT NULL,")
                strBLD.Append("[ReplacementText] nvarchar(100) NOT NULL CONSTRAINT DF_HashValues_replacementtext  DEFAULT (('')),")
                strBLD.Append(" CONSTRAINT PK_HashValues PRIMARY KEY ([AutoID]))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' Keyed on MenuLevel and KeyName: one KeyName may appear at several levels but
                ' only once at each level. Hyperlink is required with no default, and InfoField1
                ' allows up to 2000 characters.
                strBLD.Append("CREATE TABLE [MyCamsItems] ([MenuLevel] int NOT NULL,")
                strBLD.Append("[KeyName] nvarchar(100) NOT NULL,")
                strBLD.Append("[MenuText] nvarchar(100) NOT NULL,")
                strBLD.Append("[ToolTipText] nvarchar(100) NOT NULL CONSTRAINT DF_MyCamsItems_ToolTipText  DEFAULT (''),")
                strBLD.Append("[HasIcon] bit NOT NULL CONSTRAINT DF_MyCamsItems_HasIcon  DEFAULT ((0)),")
                strBLD.Append("[IconName] nvarchar(100) NOT NULL CONSTRAINT DF_MyCamsItems_IconName  DEFAULT (''),")
                strBLD.Append("[IconSource] nvarchar(250) NOT NULL CONSTRAINT DF_MyCamsItems_IconSource  DEFAULT (''),")
                strBLD.Append("[Ordinal] smallint NOT NULL CONSTRAINT DF_MyCamsItems_Ordinal  DEFAULT ((1)),")
                strBLD.Append("[InfoField1] nvarchar(2000) NOT NULL CONSTRAINT DF_MyCamsItems_InfoField1  DEFAULT (''),")
                strBLD.Append("[InfoField2] nvarchar(200) NOT NULL CONSTRAINT DF_MyCamsItems_InfoField2  DEFAULT (''),")
                strBLD.Append("[Hyperlink] nvarchar(300) NOT NULL,")
                strBLD.Append(" CONSTRAINT PK_MyCamsItems PRIMARY KEY([MenuLevel],[KeyName]))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' Same columns, defaults and two-part key as MyCamsItems, with its own constraint
                ' names.
                strBLD.Append("CREATE TABLE [MyWebsItems] ([MenuLevel] int NOT NULL,")
                strBLD.Append("[KeyName] nvarchar(100) NOT NULL,")
                strBLD.Append("[MenuText] nvarchar(100) NOT NULL,")
                strBLD.Append("[ToolTipText] nvarchar(100) NOT NULL CONSTRAINT DF_MyWebsItems_ToolTipText  DEFAULT (''),")
                strBLD.Append("[HasIcon] bit NOT NULL CONSTRAINT DF_MyWebsItems_HasIcon  DEFAULT ((0)),")
                strBLD.Append("[IconName] nvarchar(100) NOT NULL CONSTRAINT DF_MyWebsItems_IconName  DEFAULT (''),")
                strBLD.Append("[IconSource] nvarchar(250) NOT NULL CONSTRAINT DF_MyWebsItems_IconSource  DEFAULT (''),")
                strBLD.Append("[Ordinal] smallint NOT NULL CONSTRAINT DF_MyWebsItems_Ordinal  DEFAULT ((1)),")
                strBLD.Append("[InfoField1] nvarchar(2000) NOT NULL CONSTRAINT DF_MyWebsItems_InfoField1  DEFAULT (''),")
                strBLD.Append("[InfoField2] nvarchar(200) NOT NULL CONSTRAINT DF_MyWebsItems_InfoField2  DEFAULT (''),")
                strBLD.Append("[Hyperlink] nvarchar(300) NOT NULL,")
                strBLD.Append(" CONSTRAINT PK_MyWebsItems PRIMARY KEY([MenuLevel],[KeyName]))")
                cMDList.Add(strBLD.ToString)

                ' A third table with the MyCamsItems layout, written as one literal instead of
                ' through the builder. It has the same MenuLevel and KeyName key and the same
                ' required Hyperlink.
                cMDList.Add("CREATE TABLE MySIAItems(MenuLevel int NOT NULL,KeyName nvarchar(100) NOT NULL,MenuText nvarchar(100) NOT NULL,ToolTipText nvarchar(100) NOT NULL CONSTRAINT DF_MySIAItems_ToolTipText  DEFAULT (''),HasIcon bit NOT NULL CONSTRAINT DF_MySIAItems_HasIcon  DEFAULT ((0)),IconName nvarchar(100) NOT NULL CONSTRAINT DF_MySIAItems_IconName  DEFAULT (''),IconSource nvarchar(250) NOT NULL CONSTRAINT DF_MySIAItems_IconSource  DEFAULT (''),Ordinal smallint NOT NULL CONSTRAINT DF_MySIAItems_Ordinal  DEFAULT ((1)),InfoField1 nvarchar(2000) NOT NULL CONSTRAINT DF_MySIAItems_InfoField1  DEFAULT (''),InfoField2 nvarchar(200) NOT NULL CONSTRAINT DF_MySIAItems_InfoField2  DEFAULT (''),Hyperlink nvarchar(300) NOT NULL,CONSTRAINT PK_MySIAItems PRIMARY KEY(MenuLevel,KeyName))")

                ' Menu items that Menu Maintenance takes off a menu table, kept here until it adds
                ' them back. KeyName is the item's own key, not the compound one.
                cMDList.Add(QVSConfiguration.PatchClass.UnattachedMenusTable)

                ' One bounding box per shape name. numeric(8,4) holds up to ±9999.9999, so
                ' coordinates keep four decimals. All four bounds default to 0, so a shape
                ' inserted without them collapses to the single point 0,0. NumEvents defaults to 0
                ' and iebOnly to off.
                cMDList.Add("CREATE TABLE AreaShapes(ShapeName nvarchar(100) NOT NULL,MinLatitude numeric(8,4) NOT NULL CONSTRAINT DF_AreaShapes_MinLat  DEFAULT ((0)),MaxLatitude numeric(8,4) NOT NULL CONSTRAINT DF_AreaShapes_MaxLat  DEFAULT ((0)),MinLongitude numeric(8,4) NOT NULL CONSTRAINT DF_AreaShapes_MinLon  DEFAULT ((0)),MaxLongitude numeric(8,4) NOT NULL CONSTRAINT DF_AreaShapes_MaxLon  DEFAULT ((0)),NumEvents int  NOT NULL CONSTRAINT DF_AreaShapes_numevents  DEFAULT ((0)),iebOnly bit  NOT NULL CONSTRAINT DF_AreaShapes_iebonly  DEFAULT ((0)), CONSTRAINT PK_AreaShapes PRIMARY KEY (ShapeName))")

                ' 06/07/2015
                cMDList.Add("CREATE TABLE PlotStore(PlotList int NOT NULL, PlotName nvarchar(50) NOT NULL, PlotDetails nvarchar(50) NOT NULL, CONSTRAINT PK_PlotStore PRIMARY KEY (PlotName))")

                ' The webicorder viewer's special favourites with their output settings, one row per
                ' plot code (the update and the delete find the row by PlotCode).
                cMDList.Add(QVSConfiguration.PatchClass.SpecialPlotsTable)

                ' LissStore, FreeStore and NZDrums share one shape: a display name of up to 150
                ' characters as the key and a 150-character details text. Both columns are
                ' required and neither has a default.
                cMDList.Add("CREATE TABLE LissStore(DisplayName nvarchar(150) NOT NULL, LissDetails nvarchar(150) NOT NULL, CONSTRAINT PK_LissStore PRIMARY KEY (DisplayName))")
                cMDList.Add("CREATE TABLE FreeStore(DisplayName nvarchar(150) NOT NULL, SiteDetails nvarchar(150) NOT NULL, CONSTRAINT PK_FreeStore PRIMARY KEY (DisplayName))")
                cMDList.Add("CREATE TABLE NZDrums (DisplayName nvarchar(150) NOT NULL, SiteDetails nvarchar(150) NOT NULL, CONSTRAINT PK_NZDrums PRIMARY KEY (DisplayName))")

                strBLD.Clear()
                ' Keyed by SnapName. BaseURL and TimeOffset are required with no defaults.
                ' TimeOffset is int here, unlike the numeric(10,1) offsets in ImageJobs, so
                ' fractional offsets cannot be kept.
                strBLD.Append("CREATE TABLE CamSnaps(SnapName nvarchar(100) NOT NULL, ")
                strBLD.Append("BaseURL nvarchar(300) NOT NULL, ")
                strBLD.Append("URLContainsFile bit NOT NULL CONSTRAINT DF_CamSnaps_urlinfile  DEFAULT ((0)), ")
                strBLD.Append("UseSrcDates bit NOT NULL CONSTRAINT DF_CamSnaps_usesrcdate  DEFAULT ((0)), ")
                strBLD.Append("UseSrcYear bit NOT NULL CONSTRAINT DF_CamSnaps_usesrcyear  DEFAULT ((0)), ")
                strBLD.Append("UseSrcMonth bit NOT NULL CONSTRAINT DF_CamSnaps_usesrcmth  DEFAULT ((0)), ")
                strBLD.Append("UseSrcDay bit NOT NULL CONSTRAINT DF_CamSnaps_usesrcday  DEFAULT ((0)), ")
                strBLD.Append("UseSrcHour bit NOT NULL CONSTRAINT DF_CamSnaps_usesrchour  DEFAULT ((0)), ")
                strBLD.Append("SourceFile nvarchar(100) NOT NULL  CONSTRAINT DF_CamSnaps_sourcefile  DEFAULT (('')), ")
                strBLD.Append("OutputFolder nvarchar(300) NOT NULL CONSTRAINT DF_CamSnaps_outputfolder  DEFAULT (('')), ")
                ' LapseTime defaults to 600 here, while the ImageJobs column of the same name
                ' defaults to 3,600,000. The two tables do not share a default.
                strBLD.Append("LapseTime int NOT NULL CONSTRAINT DF_CamSnaps_lapsetime  DEFAULT ((600)), ")
                strBLD.Append("TimeOffset int NOT NULL, ")
                strBLD.Append("Prefix nvarchar(20) NOT NULL CONSTRAINT DF_CamSnaps_prefix  DEFAULT (('')), ")
                strBLD.Append("ViewOnlySaveTicks int NOT NULL CONSTRAINT DF_CamSnaps_vost  DEFAULT ((0)), ")
                strBLD.Append("OriginalWeb nvarchar(260) NOT NULL CONSTRAINT DF_CamSnaps_originalweb  DEFAULT (('')), ")
                strBLD.Append("CONSTRAINT PK_CamSnaps PRIMARY KEY (SnapName))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' Keyed on network and station together. Latitude, longitude and elevation are
                ' numeric(10,5), which keeps five decimals, such as 45.12345. The parsed and
                ' amended flags start off.
                strBLD.Append("CREATE TABLE tbl_realtimeStations(network nvarchar(50) NOT NULL,")
                strBLD.Append("station nvarchar(50) NOT NULL,")
                strBLD.Append("location nvarchar(150) NOT NULL CONSTRAINT DF_tbl_realtimeStations_location  DEFAULT (''),")
                strBLD.Append("latitude numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_latitude  DEFAULT ((0)),")
                strBLD.Append("longitude numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_longitude  DEFAULT ((0)),")
                strBLD.Append("elevation numeric(10, 5) NOT NULL CONSTRAINT DF_tbl_realtimeStations_elevation  DEFAULT ((0)),")
                strBLD.Append("parsed bit NOT NULL CONSTRAINT DF_tbl_realtimeStations_parsed  DEFAULT ((0)),")
                strBLD.Append("amended bit NOT NULL CONSTRAINT DF_tbl_realtimeStations_amended  DEFAULT ((0)),")
                strBLD.Append(" CONSTRAINT PK_tbl_realtimeStations PRIMARY KEY(network,station))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' Keyed on networkStation, location and channel. Location and channel are at most
                ' 5 characters and default to empty, so a channel with no location code is stored
                ' with an empty location as part of its key.
                strBLD.Append("CREATE TABLE tbl_realtimeChannels(networkStation nvarchar(50) NOT NULL,")
                strBLD.Append("location nvarchar(5) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_location  DEFAULT (''),")
                strBLD.Append("channel nvarchar(5) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_channel  DEFAULT (''),")
                strBLD.Append("sampleRate numeric(8, 2) NOT NULL CONSTRAINT DF_tbl_realtimeChannels_sampleRate  DEFAULT ((0)),")
                strBLD.Append(" CONSTRAINT PK_tbl_realtimeChannels PRIMARY KEY (networkStation,location,channel))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' autoID is the generated key, and mappingName has no unique constraint, so two
                ' mappings may share a name. The remaining settings default to 0, empty or off.
                strBLD.Append("CREATE TABLE DataMaps(mappingName nvarchar(100) NOT NULL,")
                strBLD.Append("numberOfImportFields int NOT NULL CONSTRAINT DF_dataMaps_noOfImportFields  DEFAULT ((0)),")
                strBLD.Append("databaseTargetTable nvarchar(60) NOT NULL CONSTRAINT DF_dataMaps_databaseTarget  DEFAULT (('')),")
                strBLD.Append("qvsFormat bit NOT NULL CONSTRAINT DF_dataMaps_qvsFormat  DEFAULT ((0)),")
                strBLD.Append("sourceType int NOT NULL CONSTRAINT DF_dataMaps_sourceType  DEFAULT ((0)),")
                strBLD.Append("autoID int IDENTITY(1,1) NOT NULL,")
                strBLD.Append(" CONSTRAINT PK_dataMaps PRIMARY KEY (autoID))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' Keyed on mappingID and colNumber, giving one row per column number within each
                ' mapping id. No foreign key is declared, so mappingID values are not checked
                ' against another table.
                strBLD.Append("CREATE TABLE DataMapFields(mappingID int NOT NULL,")
                strBLD.Append("colNumber smallint NOT NULL,")
                strBLD.Append("colWidth int NOT NULL CONSTRAINT DF_datamapcolumns_colWidth  DEFAULT ((0)),")
                strBLD.Append("fieldName nvarchar(50) NOT NULL,")
                ' fieldFormat is fixed-width nchar(3), so 'DEC' fills it exactly and shorter codes
                ' are padded with trailing spaces.
                strBLD.Append("fieldFormat nchar(3) NOT NULL CONSTRAINT DF_datamapfields_fieldFormat  DEFAULT ('DEC'),")
                strBLD.Append("importField bit NOT NULL CONSTRAINT DF_datamapfields_importField  DEFAULT ((0)),")
                strBLD.Append("qvsFieldName nvarchar(50) NOT NULL CONSTRAINT DF_datamapfields_qvsFieldName  DEFAULT (''),")
                strBLD.Append("translateRoutine nvarchar(60) NOT NULL CONSTRAINT DF_datamapfieldss_translateRoutine  DEFAULT (('')),")
                strBLD.Append(" CONSTRAINT PK_datamapfields PRIMARY KEY (mappingID,colNumber))")
                cMDList.Add(strBLD.ToString)

                ' 24/02/2014 need to ensure that the file column is first in the fields file - same for latitude and longitude...


                ' ' ' '
                '   MAP MAKER CREATE
                ' ' ' ' 


                strBLD.Clear()
                ' Keyed by MapSchemeName. FieldMappingScheme is required with no default.
                ' AttachedIconScheme and FolderCreationCode default to bracketed literal texts, so
                ' code testing for those defaults must match the strings exactly, brackets
                ' included.
                strBLD.Append("CREATE TABLE MMMapSchemes(MapSchemeName nvarchar(50) NOT NULL,")
                strBLD.Append("AltitudeMode nchar(1) NOT NULL CONSTRAINT DF_MMMapSchemes_altitudemode  DEFAULT (('A')),")
                strBLD.Append("AttachedIconScheme nvarchar(50) NOT NULL CONSTRAINT DF_MMMapSchemes_attachediconscheme  DEFAULT (('<System Default>')),")
                strBLD.Append("BalloonStyleText nvarchar(1000) NOT NULL CONSTRAINT DF_MMMapSchemes_ballonstyletext  DEFAULT (('')),")
                strBLD.Append("CentreLatitude numeric(10,4) NOT NULL CONSTRAINT DF_MMMapSchemes_centrelatitude  DEFAULT ((0.0)),")
                strBLD.Append("CentreLongitude numeric(10,4) NOT NULL CONSTRAINT DF_MMMapSchemes_centrelongitude  DEFAULT ((0.0)),")
                strBLD.Append("DocDescriptionText nvarchar(2000) NOT NULL CONSTRAINT DF_MMMapSchemes_docdescriptiontext  DEFAULT (('')),")
                strBLD.Append("DocSnippetLines smallint NOT NULL CONSTRAINT DF_MMMapSchemes_docsnippetlines  DEFAULT ((1)),")
                strBLD.Append("DocSnippetText nvarchar(1000) NOT NULL CONSTRAINT DF_MMMapSchemes_docsnippettext  DEFAULT (('')),")
                strBLD.Append("DocTitleText nvarchar(100) NOT NULL CONSTRAINT DF_MMMapSchemes_doctitletext  DEFAULT (('')),")
                strBLD.Append("DocumentOpen bit NOT NULL CONSTRAINT DF_MMMapSchemes_documentopen  DEFAULT ((1)),")
                strBLD.Append("DocumentVisible bit NOT NULL CONSTRAINT DF_MMMapSchemes_documentvisible  DEFAULT ((1)),")
                strBLD.Append("FieldMappingScheme nvarchar(50) NOT NULL,")
                strBLD.Append("FolderCreationCode nvarchar(100) NOT NULL CONSTRAINT DF_MMMapSchemes_foldercreationcode  DEFAULT (('<Only one folder>')),")
                strBLD.Append("FolderSnippetLines smallint NOT NULL CONSTRAINT DF_MMMapSchemes_foldersnippetlines  DEFAULT ((1)),")
                strBLD.Append("FolderSnippetText nvarchar(1000) NOT NULL CONSTRAINT DF_MMMapSchemes_foldersnippettext  DEFAULT (('')),")
                strBLD.Append("FoldersOpen bit NOT NULL CONSTRAINT DF_MMMapSchemes_foldersopen  DEFAULT ((1)),")
                strBLD.Append("FoldersVisible bit NOT NULL CONSTRAINT DF_MMMapSchemes_foldersvisible  DEFAULT ((1)),")
                ' The default frame is 480 wide by 360 high, a 4:3 ratio.
                strBLD.Append("FrameHeight int NOT NULL CONSTRAINT DF_MMMapSchemes_frameheight  DEFAULT ((360)),")
                strBLD.Append("FrameWidth int NOT NULL CONSTRAINT DF_MMMapSchemes_framewidth  DEFAULT ((480)),")
                strBLD.Append("GMapsMode nchar(1) NOT NULL CONSTRAINT DF_MMMapSchemes_gmapsmode  DEFAULT (('T')),")
                ' numeric(3,1) stores scales from -99.9 to 99.9 in steps of 0.1. Both label scales
                ' default to 1 and both labels default to visible.
                strBLD.Append("HighlightLabelScale numeric(3,1) NOT NULL CONSTRAINT DF_MMMapSchemes_highlightlabelscale  DEFAULT ((1)),")
                strBLD.Append("HighlightLabelVisible bit NOT NULL CONSTRAINT DF_MMMapSchemes_highlightlabelvisible  DEFAULT ((1)),")
                strBLD.Append("IconsFromFile bit NOT NULL CONSTRAINT DF_MMMapSchemes_iconsfromfile  DEFAULT ((0)),")
                ' LookAtAltitude is an int defaulting to 100000. LocationParseMode, MapOutputMode,
                ' OutfileType and Range all default to 0.
                strBLD.Append("LookAtAltitude int NOT NULL CONSTRAINT DF_MMMapSchemes_lookatatlitude  DEFAULT ((100000)),")
                strBLD.Append("LocationParseMode int NOT NULL CONSTRAINT DF_MMMapSchemes_locationparsemode  DEFAULT ((0)),")
                strBLD.Append("MapOutputMode smallint NOT NULL CONSTRAINT DF_MMMapSchemes_mapoutputmode  DEFAULT ((0)),")
                strBLD.Append("NormalLabelScale numeric(3,1) NOT NULL CONSTRAINT DF_MMMapSchemes_normallabelscale  DEFAULT ((1)),")
                strBLD.Append("NormalLabelVisible bit NOT NULL CONSTRAINT DF_MMMapSchemes_normallabelvisible  DEFAULT ((1)),")
                strBLD.Append("OutfileType int NOT NULL CONSTRAINT DF_MMMapSchemes_outfiletype  DEFAULT ((0)),")
                strBLD.Append("OutputFolder nvarchar(300) NOT NULL CONSTRAINT DF_MMMapSchemes_outputfolder  DEFAULT (('')),")
                strBLD.Append("Range int NOT NULL CONSTRAINT DF_MMMapSchemes_range  DEFAULT ((0)),")
                ' The span columns are numeric(14,2) and Tilt is numeric(5,2); all three default
                ' to 0.
                strBLD.Append("SpanLatitude numeric(14,2) NOT NULL CONSTRAINT DF_MMMapSchemes_spanlatitude  DEFAULT ((0.0)),")
                strBLD.Append("SpanLongitude numeric(14,2) NOT NULL CONSTRAINT DF_MMMapSchemes_spanlongitude  DEFAULT ((0.0)),")
                strBLD.Append("Tilt numeric(5,2) NOT NULL CONSTRAINT DF_MMMapSchemes_tilt  DEFAULT ((0.0)),")
                strBLD.Append("UseGabbitasLoringNames bit NOT NULL CONSTRAINT DF_MMMapSchemes_UseGabbitasLoringNames  DEFAULT ((0)),")
                strBLD.Append("UseHighlighting bit NOT NULL CONSTRAINT DF_MMMapSchemes_usehighlighting  DEFAULT ((0)),")
                strBLD.Append("UseIconScaling bit NOT NULL CONSTRAINT DF_MMMapSchemes_usescaling  DEFAULT ((0)),")
                strBLD.Append("UseLabelScaling bit NOT NULL CONSTRAINT DF_MMMapSchemes_uselabelscaling  DEFAULT ((0)),")
                ' 4000 characters is the widest text column in these tables and the largest
                ' nvarchar length SQL Server Compact accepts.
                strBLD.Append("WaymarkDescriptionText nvarchar(4000) NOT NULL CONSTRAINT DF_MMMapSchemes_waymarkdescriptiontext  DEFAULT (('')),")
                strBLD.Append("WaymarkText nvarchar(1000) NOT NULL CONSTRAINT DF_MMMapSchemes_waymarktext  DEFAULT (('')),")
                strBLD.Append(" CONSTRAINT PK_MMMapSchemes PRIMARY KEY (MapSchemeName))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' Keyed by MMIconName. Both icon file columns are required with no default. The
                ' hotspot coordinates default to 0.5 with mode 'f', and UseHotspot defaults off.
                strBLD.Append("CREATE TABLE MapMakerIcons(MMIconName nvarchar(50) NOT NULL,")
                strBLD.Append("IconLocalFile nvarchar(300) NOT NULL,")
                strBLD.Append("IconWebFile nvarchar(300) NOT NULL,")
                strBLD.Append("UseHotspot bit NOT NULL CONSTRAINT DF_MapMakerIcons_usehotspot  DEFAULT ((0)),")
                strBLD.Append("hotX numeric(8,2) NOT NULL CONSTRAINT DF_MapMakerIcons_hotx  DEFAULT ((0.5)),")
                strBLD.Append("hotXmode nchar(1) NOT NULL CONSTRAINT DF_MapMakerIcons_hotxmode  DEFAULT ('f'),")
                strBLD.Append("hotY numeric(8,2) NOT NULL CONSTRAINT DF_MapMakerIcons_hoty  DEFAULT ((0.5)),")
                strBLD.Append("hotYmode nchar(1) NOT NULL CONSTRAINT DF_MapMakerIcons_hotymode  DEFAULT ('f'),")
                strBLD.Append(" CONSTRAINT PK_MapMakerIcons PRIMARY KEY (MMIconName))")
                cMDList.Add(strBLD.ToString)


                strBLD.Clear()
                ' One row per icon scheme, with nine marker groups, M1 to M9. Each group's
                ' PlainMarkerIcon column is required with no default, so an insert must give all
                ' nine; the other icon names default to empty.
                strBLD.Append("CREATE TABLE MMIconSchemes(IconSchemeName nvarchar(50) NOT NULL,")
                strBLD.Append("M1CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m1combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M1FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m1feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M1InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m1infonarkericon  DEFAULT (('')),")
                strBLD.Append("M1PlainMarkerIcon nvarchar(50) NOT NULL,")
                ' Default scales rise by group. Normal runs 0.4, 0.5, 0.6, 0.7, 0.9, 1.1, 1.3,
                ' 1.5, 1.7 from M1 to M9. Highlight is 0.1 above normal in each group except M5,
                ' where 0.9 rises to 1.1.
                strBLD.Append("M1NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m1normalscale  DEFAULT ((0.4)),")
                strBLD.Append("M1HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m1highlightscale  DEFAULT ((0.5)),")
                strBLD.Append("M2CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m2combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M2FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m2feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M2InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m2infonarkericon  DEFAULT (('')),")
                strBLD.Append("M2PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M2NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m2normalscale  DEFAULT ((0.5)),")
                strBLD.Append("M2HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m2highlightscale  DEFAULT ((0.6)),")
                strBLD.Append("M3CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m3combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M3FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m3feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M3InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m3infonarkericon  DEFAULT (('')),")
                strBLD.Append("M3PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M3NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m3normalscale  DEFAULT ((0.6)),")
                strBLD.Append("M3HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m3highlightscale  DEFAULT ((0.7)),")
                strBLD.Append("M4CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m4combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M4FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m4feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M4InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m4infonarkericon  DEFAULT (('')),")
                strBLD.Append("M4PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M4NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m4normalscale  DEFAULT ((0.7)),")
                strBLD.Append("M4HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m4highlightscale  DEFAULT ((0.8)),")
                strBLD.Append("M5CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m5combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M5FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m5feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M5InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m5infonarkericon  DEFAULT (('')),")
                strBLD.Append("M5PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M5NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m5normalscale  DEFAULT ((0.9)),")
                strBLD.Append("M5HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m5highlightscale  DEFAULT ((1.1)),")
                strBLD.Append("M6CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m6combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M6FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m6feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M6InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m6infonarkericon  DEFAULT (('')),")
                strBLD.Append("M6PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M6NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m6normalscale  DEFAULT ((1.1)),")
                strBLD.Append("M6HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m6highlightscale  DEFAULT ((1.2)),")
                strBLD.Append("M7CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m7combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M7FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m7feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M7InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m7infonarkericon  DEFAULT (('')),")
                strBLD.Append("M7PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M7NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m7normalscale  DEFAULT ((1.3)),")
                strBLD.Append("M7HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m7highlightscale  DEFAULT ((1.4)),")
                strBLD.Append("M8CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m8combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M8FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m8feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M8InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m8infonarkericon  DEFAULT (('')),")
                strBLD.Append("M8PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M8NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m8normalscale  DEFAULT ((1.5)),")
                strBLD.Append("M8HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m8highlightscale  DEFAULT ((1.6)),")
                strBLD.Append("M9CombinedMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m9combinedmarkericon  DEFAULT (('')),")
                strBLD.Append("M9FeltMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m9feltnarkericon  DEFAULT (('')),")
                strBLD.Append("M9InfoMarkerIcon nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_m9infonarkericon  DEFAULT (('')),")
                strBLD.Append("M9PlainMarkerIcon nvarchar(50) NOT NULL,")
                strBLD.Append("M9NormalScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m9normalscale  DEFAULT ((1.7)),")
                strBLD.Append("M9HighlightScale numeric(3,1) NOT NULL CONSTRAINT DF_MMIconSchemes_m9highlightscale  DEFAULT ((1.8)),")
                ' ScreenOverlayName and SOIcon default to empty and SOVisible defaults off.
                strBLD.Append("ScreenOverlayName nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_screenoverlayname  DEFAULT (('')),")
                strBLD.Append("SOVisible bit NOT NULL CONSTRAINT DF_MMIconSchemes_sovisible  DEFAULT ((0)),")
                strBLD.Append("SOIcon nvarchar(300) NOT NULL CONSTRAINT DF_MMIconSchemes_soicon  DEFAULT (('')),")
                ' The overlay, screen, rotation and size values are numeric(5,2), limited to
                ' ±999.99. Each is paired with a units text that defaults to empty.
                strBLD.Append("OverlayX numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_overlayx  DEFAULT ((0)),")
                strBLD.Append("OverlayXUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_overlayxunits  DEFAULT (('')),")
                strBLD.Append("OverlayY numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_overlayy  DEFAULT ((0)),")
                strBLD.Append("OverlayYUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_overlayyunits  DEFAULT (('')),")
                strBLD.Append("ScreenX numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_screenx  DEFAULT ((0)),")
                strBLD.Append("ScreenXUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_screenxunits  DEFAULT (('')),")
                strBLD.Append("ScreenY numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_screeny  DEFAULT ((0)),")
                strBLD.Append("ScreenYUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_screenyunits  DEFAULT (('')),")
                strBLD.Append("RotationX numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_rotationx  DEFAULT ((0)),")
                strBLD.Append("RotationXUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_rotationxunits  DEFAULT (('')),")
                strBLD.Append("RotationY numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_rotationy  DEFAULT ((0)),")
                strBLD.Append("RotationYUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_rotationyunits  DEFAULT (('')),")
                strBLD.Append("SizeX numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_sizex  DEFAULT ((0)),")
                strBLD.Append("SizeXUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_sizexunits  DEFAULT (('')),")
                strBLD.Append("SizeY numeric(5,2) NOT NULL CONSTRAINT DF_MMIconSchemes_sizey  DEFAULT ((0)),")
                strBLD.Append("SizeYUnits nvarchar(50) NOT NULL CONSTRAINT DF_MMIconSchemes_sizeyunits  DEFAULT (('')),")
                strBLD.Append(" CONSTRAINT PK_MMIconSchemes PRIMARY KEY (IconSchemeName))")
                cMDList.Add(strBLD.ToString)

                strBLD.Clear()
                ' autoID is the generated key. mapSchemeName, fileColumn and fileColumnName are
                ' required, but nothing makes them unique together, so a scheme can list the same
                ' column twice.
                strBLD.Append("CREATE TABLE MMFieldMaps(autoID int IDENTITY(1,1) NOT NULL,")
                strBLD.Append("mapSchemeName nvarchar(50) NOT NULL,")
                strBLD.Append("fileColumn int NOT NULL,")
                strBLD.Append("fileColumnName nvarchar(100) NOT NULL,")
                strBLD.Append("mappingVariable nvarchar(100) NOT NULL CONSTRAINT DF_MMFieldMaps_mappingvariable  DEFAULT (''),")
                strBLD.Append("skipImport bit NOT NULL CONSTRAINT DF_MMFieldMaps_skipimport  DEFAULT ((0)),")
                ' caseMode is an int defaulting to 0, and skipImport defaults off.
                strBLD.Append("caseMode int NOT NULL CONSTRAINT DF_MMFieldMaps_casemode  DEFAULT ((0)),")
                strBLD.Append(" CONSTRAINT PK_MMFieldMaps PRIMARY KEY (autoID))")
                cMDList.Add(strBLD.ToString)


                ' so by here we have built nearly all the initial tables...
                ' next we have to run all the commands to create tables and primary keys....

                ' now finally create all the tables in the specified data file

                Using cn As New SqlCeConnection(m_strConnection)
                    ' The connection opens once, and every queued statement runs on it. The
                    ' enclosing Using closes it even after the inner Catch handles a failure. If
                    ' Open itself throws, the inner Catch is bypassed and the outer one reports
                    ' the error.
                    cn.Open()
                    ' lets create all the tables and keys from here....
                    Try

                        ' A single command object is reused for every statement; only CommandText
                        ' changes on each pass.
                        Dim comSQ As New SqlCeCommand
                        comSQ.Connection = cn

                        ' Each statement runs through its own ExecuteNonQuery in queue order, and
                        ' the first failure leaves the loop. Tables before the failure then exist
                        ' in the file and those after it do not, and because the file remains, the
                        ' next run takes the existing-file branch at the top.
                        For Each nextCMD In cMDList
                            comSQ.CommandText = nextCMD
                            comSQ.ExecuteNonQuery()
                        Next
                        ' Shown only when every statement succeeded, before any folder is made and
                        ' before any default rows are written.
                        MessageBox.Show("Completed the database creation. When you click OK the program will starting on filling the data tables.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Catch ex As Exception
                        ' nextCMD still holds the statement that raised the exception, so the
                        ' message shows its full text.
                        MessageBox.Show("An error occurred creating the Standard tables . [" & ex.Message & "]" & vbCrLf & vbCrLf & "The command causing the error was: " & nextCMD, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bSuccess = False
                    End Try

                End Using

                ' Folders and default rows follow only a complete table build.
                If bSuccess = True Then

                    ' create folders
                    With My.Computer.FileSystem
                        ' Each folder is created only when it is missing, so an existing folder
                        ' tree and its contents are left in place.
                        If .DirectoryExists(sApp & "\QVS Data Folder") = False Then
                            .CreateDirectory(sApp & "\QVS Data Folder")
                        End If

                        ' From here on sApp points at the data folder, and every later path nests
                        ' inside it. For example, an application data folder of C:\AppData\QVS
                        ' gives C:\AppData\QVS\QVS Data Folder\Data Files\ANSS for the next check.
                        sApp = sApp & "\QVS Data Folder"

                        ' My.Computer.FileSystem.CreateDirectory also creates missing parent
                        ' folders. The Data Files level is therefore made together with ANSS here
                        ' and already exists when CSV is created.
                        If .DirectoryExists(sApp & "\Data Files\ANSS") = False Then
                            .CreateDirectory(sApp & "\Data Files\ANSS")
                        End If

                        If .DirectoryExists(sApp & "\Data Files\CSV") = False Then
                            .CreateDirectory(sApp & "\Data Files\CSV")
                        End If

                        If .DirectoryExists(sApp & "\Archives") = False Then
                            .CreateDirectory(sApp & "\Archives")
                        End If

                        If .DirectoryExists(sApp & "\Import") = False Then
                            .CreateDirectory(sApp & "\Import")
                        End If

                        If .DirectoryExists(sApp & "\SAC Seismo Files") = False Then
                            .CreateDirectory(sApp & "\SAC Seismo Files")
                        End If

                        If .DirectoryExists(sApp & "\Audio Wave Files") = False Then
                            .CreateDirectory(sApp & "\Audio Wave Files")
                        End If

                        ' Plots_Images and the folder created below it are two separate
                        ' directories whose names differ in more than case.
                        If .DirectoryExists(sApp & "\Plots_Images") = False Then
                            .CreateDirectory(sApp & "\Plots_Images")
                        End If

                        ' The plots folder that parameter 140 names, and the Temp folder the
                        ' space weather reader saves into.
                        If .DirectoryExists(sApp & "\PLot and Image Files") = False Then
                            .CreateDirectory(sApp & "\PLot and Image Files")
                        End If

                        If .DirectoryExists(sApp & "\Temp") = False Then
                            .CreateDirectory(sApp & "\Temp")
                        End If


                    End With

                    ' The loaders run in this fixed order, and nothing is checked between them. An
                    ' exception from any one of them jumps to the outer Catch and skips every
                    ' loader after it.
                    CreateParameters()

                    AddDataAndImageJobs()     ' all of the data and image jobs in one sub now. 

                    CreateAttachPoints()      ' put the attachment points into the database structure to allow quick writes - there are none when it starts

                    LoadSystemMenus()         ' just add the standard menus

                    CreateWebMenuTags()        ' add the web menu tags that can be scraped. Insert into table, then call a proc to substitute and suspend. 

                    LoadFilterTexts()

                    LoadDefaultShapes()

                    LoadDefaultPlots()

                    LoadLissData()
                    LoadNZDrums()

                    LoadHashValues()

                    LoadRTStations()

                    FillMappingTables()

                    ' The last loader call. After it, only the module-level flag decides whether
                    ' the closing message appears.
                    LoadFreeData()

                    ' Reads the module field m_bSuccess, not the local bSuccess. The local flag is
                    ' always True on this path, so the closing message depends only on the module
                    ' field's value at this point.
                    If m_bSuccess = True Then

                        MessageBox.Show("Completed writing data to the tables. The program will now exit. Re-start in order for the changes to be completed and continue the installation.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                    End If
                End If
            End If
        Catch ex As Exception
            ' Catches whatever the inner handlers did not, including failures in the folder stage
            ' and the loaders. The exception text is shown and no further steps run.
            MessageBox.Show("An error occurred writing the tables for the first time . [" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bSuccess = False

        End Try

    End Sub

End Module
