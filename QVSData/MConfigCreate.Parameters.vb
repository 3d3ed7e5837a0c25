Option Explicit On
Option Strict On

Imports System.Data.SqlServerCe

Partial Module MConfigCreate

    ''' <summary>
    ''' Builds the full list of default ParameterValues rows first, then writes them in a single
    ''' connection. Nothing here deletes existing rows or checks for them first, so the sub expects
    ''' an empty ParameterValues table.
    ''' </summary>
    Private Sub CreateParameters()

        ' Holds the INSERT prefix only and is never executed on its own.
        Dim sSQL As String = ""
        ' iCounter is raised only inside the write loop and read only by the Catch. After a clean
        ' run it equals s.Count; after a failure it shows how far the batch got before stopping.
        Dim iCounter As Integer = 0
        ' s holds each finished INSERT statement in the order it will run. List order is therefore
        ' write order: when an entry fails, every entry added before it is already in
        ' ParameterValues and none after it is.
        Dim s As New List(Of String)

        ' Every single quote in the folder path is doubled so the path can sit inside a SQL string
        ' literal. For example, C:\Data's becomes C:\Data''s. Backslashes need no escaping in a
        ' SQL Server Compact literal; only the quote does. This is the only escaping in the sub,
        ' so any new row whose value or description contains an apostrophe must double it by hand.
        Dim sCurpath As String = Replace(MGeneral.Config().ApplicationDataFolder, "'", "''")

        ' Starts empty so the error message still has a value to print if the failure comes before
        ' the first statement is assigned.
        Dim sLast As String = ""

        ' Each row appends its values to this shared prefix and supplies the closing parenthesis
        ' itself. Values must follow the column order given here: ID, data type, name, value,
        ' lower limit, upper limit, the limit flag, then description. Value and limits are always
        ' quoted text, even when numeric. Rows with a limit flag of 0 carry empty strings for both
        ' limits.
        sSQL = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("

        '0-100 reserved for future use
        s.Add(sSQL & "10,1,'DefaultAmplitude','20','1','30',1,'The default setting for the amplitude slider.')")

        ' The default of 1 sits on the lower limit of its 1 to 5 range. A new default should stay
        ' between the LowerLimit and UpperLimit written beside it, because the row itself does
        ' nothing to keep the value in range.
        s.Add(sSQL & "15,1,'DefaultEchoOffset','1','1','5',1,'The default setting for the echo delay in seconds.')")
        ' 2000 lies inside 100 to 44000. The same number is seeded into LastSampleRate at ID 45,
        ' and it sits above the 1500 warning level at ID 60, so changing it may mean changing
        ' those two rows as well.
        s.Add(sSQL & "20,1,'DefaultSampleRate','2000','100','44000',1,'The default sample rate for the project.')")

        ' Type 3 rows hold 0 or 1, and every one of them carries limits of 0 and 1.
        s.Add(sSQL & "25,3,'AutoWave','0','0','1',1,'If On | True a wave file will automatically be created on load using the current settings.')")
        ' Of the three on/off rows in this group, only Graphing starts at 1. AutoWave and
        ' DeleteTempFiles start at 0.
        s.Add(sSQL & "30,3,'Graphing','1','0','1',1,'If On | True a graph will be created for the loaded data. Unless you are dealing with very large data sets it is recommended that you keep this ON')")
        ' Words such as On, True and default appear only in the Description text. The stored
        ' ParameterValue is the digit itself, written as quoted text like every other value in
        ' this sub.
        s.Add(sSQL & "35,3,'DeleteTempFiles','0','0','1',1,'If ON (1) all temporasry files are deleted (default state).')")

        ' These seed the last-used values to the same numbers as the defaults, 20 and 2000, so a
        ' first run starts from the defaults. With the limit flag off, no range is kept for them.
        s.Add(sSQL & "40,1,'LastAmplitude','20','','',0,'The last amplitude setting that was used.')")
        s.Add(sSQL & "45,1,'LastSampleRate','2000','','',0,'The last sample rate that was used.')")
        ' The warning level of 1500 sits below the default sample rate of 2000, so a project at
        ' its defaults does not raise the warning.
        s.Add(sSQL & "60,1,'LowSampleRateWarning','1500','100','2000',1,'The sample rate level below which a warning will pop up.')")

        'folder locations
        s.Add(sSQL & "110,5,'ANSSFilesLocation','" & sCurpath & "\QVS Data Folder\Data Files\ANSS','','',0,'Where ANSS files are normally located.')")
        ' Every folder row uses data type 5, the limit flag 0 and empty limits. Its value is the
        ' escaped base folder plus a fixed relative part, so a base of C:\AppData stores
        ' C:\AppData\QVS Data Folder\Data Files\CSV here.
        s.Add(sSQL & "115,5,'CSVFilesLocation','" & sCurpath & "\QVS Data Folder\Data Files\CSV','','',0,'Where CSV files are normally located.')")
        s.Add(sSQL & "120,5,'FileArchiveLocation','" & sCurpath & "\QVS Data Folder\Archives','','',0,'The folder for archived data after it has been loaded')")
        ' The relative part \QVS Data Folder\Import matches the OutputFolder in every DataJobs row
        ' written by AddDataAndImageJobs. Both start from ApplicationDataFolder with quotes
        ' doubled, so at creation this setting and the job output name the same folder.
        s.Add(sSQL & "125,5,'FileDumpLocation','" & sCurpath & "\QVS Data Folder\Import','','',0,'Where data files are automatically placed on download. The data service overrides this setting.')")

        ' Only the path text is written. Nothing in this sub creates these folders on disk, so
        ' their existence is left to other code.
        s.Add(sSQL & "130,5,'DefaultSeismoFolder','" & sCurpath & "\QVS Data Folder\SAC Seismo Files','','',0,'The folder where the seismograph files are normally kept.')")
        s.Add(sSQL & "135,5,'DefaultWaveFolder','" & sCurpath & "\QVS Data Folder\Audio Wave Files','','',0,'The normal output folder for the wave files.')")
        ' Plots and images share this one folder row. There is no separate image output folder
        ' among these defaults.
        s.Add(sSQL & "140,5,'DefaultPlotsFolder','" & sCurpath & "\QVS Data Folder\PLot and Image Files','','',0,'The normal output folder for plot files.and image files')")

        ' 14 sits inside the 1 to 60 range. Other rows count days in their own units and with
        ' their own limits, so this value is not tied to the collection days in the DataJobsLite
        ' rows.
        s.Add(sSQL & "160,1,'DefaultDataDownloadDays','14','1','60',1,'The default number of days that are downoaded. Do NOT set this low if you are using the system manually.')")

        ' The last-used folder rows start empty and are filled only once the matching folder has
        ' been chosen.
        s.Add(sSQL & "180,5,'LastCamSnapFolder','','','',0,'The last camsnap folder used.')")
        s.Add(sSQL & "181,5,'LastPlotStore','','','',0,'The last folder used for storing plots')")
        s.Add(sSQL & "182,5,'LastViewerFolder','','','',0,'The last image folder used for viewing')")
        s.Add(sSQL & "183,5,'LastViewerFolderJobs','','','',0,'The last image folder used for viewing from jobs')")
        s.Add(sSQL & "184,5,'LastSeismoFolder','','','',0,'The last folder used to retrieve seismograph files.')")
        s.Add(sSQL & "185,5,'LastWaveFolder','','','',0,'The last output folder used for wave files.')")

        ' Seeded with 0 as the starting point before any import has been recorded.
        s.Add(sSQL & "200,11,'LastANSSIDForDate','0','','',0,'The last used ID number for the current date.')")
        s.Add(sSQL & "210,11,'LastANSSImportDate','0','','',0,'The last/current import date in Office format')")

        ' This decimal-place count ranges from 0 to 4. The separate UserCalcDP row at ID 845 keeps
        ' its own count with type 1 and a range of 0 to 3, and neither row refers to the other.
        s.Add(sSQL & "260,2,'LastCalcDP','2','0','4',1,'The number of decimal places for the MMS comparison calculation results.')")
        ' The normal height range runs from 1000 to 3000000 with a default of 1000000. The tilted
        ' row below allows only up to 20000, so the two heights are checked against very different
        ' ceilings.
        s.Add(sSQL & "300,1,'GETargetHeight','1000000','1000','3000000',1,'The default target height above the position in a Google Earth link.')")
        s.Add(sSQL & "310,1,'GETargetHeightTilted','4000','1000','20000',1,'The default target height above the position in a Google Earth link in a tilted view.')")
        ' Both rows start empty with no limits. Their descriptions pair them as the web side and
        ' the local side of one shared folder, so they are likely to be filled in together.
        s.Add(sSQL & "320,5,'DefaultWebAddr','','','',0,'The web address for the web side of the dropbox folder.')")
        s.Add(sSQL & "330,5,'DefaultLocalFolder','','','',0,'The local folder name for the dropbox web address.')")

        'Some YES/NO responses 400-700
        s.Add(sSQL & "400,3,'DMMAddedNoAsk','0','0','1',1,'If ON (1) you will not be asked to confirm when a new menu is added.')")
        ' Like DMMAddedNoAsk above, this starts at 0, so confirmation prompts are shown until the
        ' user turns the row on.
        s.Add(sSQL & "450,3,'ANSSNoAsk','0','0','1',1,'If ON (1) you will not be asked to confirm.')")
        s.Add(sSQL & "499,3,'ATSImageTool','0','0','1',1,'If ON (1) the ATS image tool menu item will be displayed')")

        'slide show
        s.Add(sSQL & "530,3,'LoopShows','0','0','1',1,'If ON (1) the slides keep on rolling round.')")
        ' Of the three slide-show switches, LoopShows starts off, while ResetToZero and
        ' ResizeToPic start on.
        s.Add(sSQL & "540,3,'ResetToZero','1','0','1',1,'If ON (1) the slides reset back to the start.')")
        s.Add(sSQL & "550,3,'ResizeToPic','1','0','1',1,'If ON (1) the display area resizes to fit the image.')")
        ' A decimal setting in seconds, defaulting to half a second within a range of 0.1 to 60.
        ' Decimal values here are fixed text with a dot separator and are not produced from the
        ' current culture.
        s.Add(sSQL & "560,2,'TimerInterval','0.5','0.1','60',1,'Number of seconds between slides.')")

        s.Add(sSQL & "600,3,'AutoRefreshDisplay','0','0','1',1,'If ON (1) the earthquake listing page(s) will refresh once every 5 minutes')")
        s.Add(sSQL & "605,3,'DisplayGoogleEarth','0','0','1',1,'If ON (1) the Google Earth menus will be dislayed. Default is false.')")
        ' The value and both limits are written with one decimal place, 1.0 to 9.0, and the
        ' default sits on the lower limit. The number of places shown comes from the separate row
        ' at ID 615.
        s.Add(sSQL & "610,2,'DefaultDisplayMag','1.0','1.0','9.0',1,'The default magnitude to display.')")
        s.Add(sSQL & "615,1,'DefaultMagPlaces','1','1','3',1,'The number of decimal places to show in the magnitude selection box.')")

        'provider details
        s.Add(sSQL & "630,1,'ProviderDaysUSGS','30','1','30',1,'The number of days from when a USGS event was posted after which the provider details will not be available.')")
        s.Add(sSQL & "631,1,'ProviderDaysEMSC','1000','1','1000',1,'The number of days from when an EMSC event was posted after which the provider details will not be available.')")
        ' A value of 0 with limits of 0 and 0 leaves zero as the only value inside the range.
        s.Add(sSQL & "632,1,'ProviderDaysNEWZ','0','0','0',1,'The number of days from when a GeoNet event was posted after which the provider details will not be available.')")
        s.Add(sSQL & "633,1,'ProviderDaysGFZP','100','1','300',1,'The number of days from when a Potsdam event was posted, after which the provider details will not be available.')")

        'location styles
        s.Add(sSQL & "635,11,'GenLocStyle','0','0','11',1,'Sets the location style that will be used as the default.')")
        s.Add(sSQL & "636,11,'USGSLocStyle','0','0','11',1,'Sets the location style that will be used for USGS Imports.')")
        s.Add(sSQL & "637,11,'NEWZLocStyle','0','0','11',1,'Sets the location style that will be used for GeoNet Imports. 0 and 4 are identical for NZ')")
        s.Add(sSQL & "638,11,'EMSCLocStyle','0','0','11',1,'Sets the location style that will be used for EMSC Imports. 0 and 2 are the same for EMSC')")
        s.Add(sSQL & "639,11,'AUSTLocStyle','0','0','11',1,'Sets the location style that will be used for GeoScience Imports.')")
        s.Add(sSQL & "640,11,'GFZLocStyle','0','0','11',1,'Sets the location style that will be used as the Potsdam.  0 and 2 are the same for GFZ')")
        ' This row shares data type 11 with the location styles above, but its limits are 0 and 1.
        ' The allowed range therefore comes from the limit columns and not from the type code.
        s.Add(sSQL & "645,11,'SeismicRegionGL','0','0','1',1,'If True (1) the Seisic regions set in Pro will be Jalnetec-Ralrinor')")

        s.Add(sSQL & "650,3,'WarnIfExists','1','0','1',1,'If ON (1) you can save multifilters that are split by the pipe symbol | .')")
        s.Add(sSQL & "660,3,'DeleteAfterImport','0','0','1',1,'If ON (1) the files will be removed after importing.')")
        s.Add(sSQL & "670,3,'DownloadOnImport','0','0','1',1,'If ON (1) a download will automatically preceed an import.')")
        s.Add(sSQL & "680,3,'NoAutoDownload','0','0','1',1,'If ON (1) no autodownload is performed even if the settings call for one.')")
        ' The default of 8 sits inside the 2 to 12 range.
        s.Add(sSQL & "685,1,'SelectLimit','8','2','12',1,'Limits the first n providers for the display query')")
        ' The default of 2 is the top of the 0 to 2 range. Any new action number above 2 would
        ' also need a higher UpperLimit here.
        s.Add(sSQL & "690,1,'RenameMoveAction','2','0','2',1,'The action to take when renaming a file. See the helpfile for further details.')")
        s.Add(sSQL & "695,3,'SaveMultiFilters','0','0','1',1,'If ON (1) you can save multifilters that are split by the pipe symbol | .')")
        ' This switch starts off. The browser slots at IDs 3000 to 3009 and SessionBrowser at 3010
        ' all start empty, so no browser is named until the user adds one.
        s.Add(sSQL & "700,3,'BrowserSelect','0','0','1',1,'If ON (1) no you will be asked to select a browser each time unless a session browser has been picked.')")

        ' Both area codes are empty text with no limits, so no area is selected on a first run.
        s.Add(sSQL & "750,5,'SelectedArea1','','','',0,'This is the ID code for your first selected area.')")
        s.Add(sSQL & "751,5,'SelectedArea2','','','',0,'This is the ID code for your second selected area.')")

        'user display formats
        s.Add(sSQL & "800,15,'UserColumns','','','',0,'A string separated by pipe symbols that represents the column widths.')")
        ' These are .NET custom format strings. With 0.0000, a latitude of 12.3 displays as
        ' 12.3000. The time format gives a two-digit day, an abbreviated month name, a four-digit
        ' year, and 24-hour time with milliseconds.
        s.Add(sSQL & "810,5,'UserCoordinatesFormat','0.0000','','',0,'The format for latitude and longitude in the display screens.')")
        ' The depth and magnitude formats are .NET custom formats with two fixed decimals. A depth
        ' of 33.1 displays as 33.10, and a magnitude of 4.567 displays as 4.57.
        s.Add(sSQL & "820,5,'UserDepthFormat','0.00','','',0,'The format for depth column in the display screens.')")
        s.Add(sSQL & "830,5,'UserMagFormat','0.00','','',0,'The format for magnitude column in the display screens.')")
        s.Add(sSQL & "840,5,'UserTimeFormat','dd MMM yyyy HH:mm:ss.fff','','',0,'The format for the date/time column in the display screens.')")
        ' The CSV time format starts as the same text as the display format at ID 840, so both
        ' outputs match until one of them is edited.
        s.Add(sSQL & "841,5,'UserCSVTimeFormat','dd MMM yyyy HH:mm:ss.fff','','',0,'The format for the date/time column in the CSV output.')")
        s.Add(sSQL & "842,3,'CSVTimeFormatActive','0','0','1',1,'If ON (1) the date/time portion of CSV output will be in the specified format in 841.')")
        s.Add(sSQL & "845,1,'UserCalcDP','0','0','3',1,'The number of decimal places to be used in the calculate differences of magnitude module.')")

        'skins
        s.Add(sSQL & "850,5,'UserSkin','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "860,5,'Skin1','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "865,5,'Skin2','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "870,5,'Skin3','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "875,5,'Skin4','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "880,5,'Skin5','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "885,5,'Skin6','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "890,5,'Skin7','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")
        s.Add(sSQL & "895,5,'Skin8','{default}','','',0,'The skin to use. (Not available yet. Will be released in Version 2')")

        'magnitude colours
        s.Add(sSQL & "904,5,'Mag4Colour','255,255,128','','',0,'The back colour of the cell for a Magnitude 4.0 to 4.9 earthquake.')")
        s.Add(sSQL & "905,5,'Mag5Colour','242,181,38','','',0,'The back colour of the cell for a Magnitude 5.0 to 5.9 earthquake.')")
        s.Add(sSQL & "906,5,'Mag6Colour','255,128,0','','',0,'The back colour of the cell for a Magnitude 6.0 to 6.9 earthquake.')")
        s.Add(sSQL & "907,5,'Mag7Colour','255,0,0','','',0,'The back colour of the cell for a Magnitude 7.0 to 7.9 earthquake.')")
        s.Add(sSQL & "908,5,'Mag8Colour','191,128,255','','',0,'The back colour of the cell for a Magnitude 8.0 to 8.9 earthquake.')")
        s.Add(sSQL & "909,5,'Mag9Colour','128,0,255','','',0,'The back colour of the cell for a Magnitude 9.0 + earthquake.')")

        ' DotMode starts at 0 and is limited to 0 or 1, although it is data type 1 and not type 3
        ' like the other switches.
        s.Add(sSQL & "920,1,'DotMode','0','0','1',1,'The style of dot used in the KML files to indicate a quake position.')")

        'provider ID colours
        s.Add(sSQL & "950,5,'UsgsIDColour','255,255,255','','',0,'The back colour of the ID cell for USGS.')")
        s.Add(sSQL & "951,5,'EmscIDColour','255,255,255','','',0,'The back colour of the ID cell for EMSC.')")
        s.Add(sSQL & "952,5,'NewZIDColour','255,255,255','','',0,'The back colour of the ID cell for GeoNet.')")
        s.Add(sSQL & "953,5,'VedurIDColour','255,255,255','','',0,'The back colour of the ID cell for Vedur - Iceland.')")
        s.Add(sSQL & "955,5,'GrNoaIDColour','255,255,255','','',0,'The back colour of the ID cell for Greece - National Observatory Athens.')")
        s.Add(sSQL & "956,5,'IranIDColour','255,255,255','','',0,'The back colour of the ID cell for Iran.')")
        s.Add(sSQL & "957,5,'CanadaIDColour','255,255,255','','',0,'The back colour of the ID cell for Canada.')")
        s.Add(sSQL & "958,5,'JapanIDColour','255,255,255','','',0,'The back colour of the ID cell for JMA.')")
        s.Add(sSQL & "959,5,'BgsUKIDColour','255,255,255','','',0,'The back colour of the ID cell for UK.')")
        s.Add(sSQL & "960,5,'GFZIDColour','255,255,255','','',0,'The back colour of the ID cell for GFZ Potsdam.')")
        s.Add(sSQL & "961,5,'TaiwanIDColour','255,255,255','','',0,'The back colour of the ID cell for Taiwan.')")

        'from 1000-1999 - these are reserevd for items like background image and other generic settings.
        s.Add(sSQL & "1000,3,'ShowBackgroundImage','1','0','1',1,'If On | True displays the system or User background image.')")
        s.Add(sSQL & "1010,5,'ImageToShow','{system}','','',0,'To use the default image type {system} - including the curly braces or use GetFile and cancel it to reset to system.')")
        ' The default of 3 lies within the five allowed values, 0 to 4.
        s.Add(sSQL & "1020,1,'BackgroundImageLayout','3','0','4',1,'Sets the method for laying out the image on the background of the page.')")

        ' Three blocks share one layout, starting at 2100, 2120 and 2140. In each block the option
        ' is at +0, Demean at +1, Filter at +2, low and high filter at +3 and +4, scale at +5,
        ' scale value at +6 and band pass at +10.
        s.Add(sSQL & "2100,1,'TSPlotDisplayOpt','0','0','2',1,'Records the currently selected plot display option.')")
        s.Add(sSQL & "2101,3,'TSPDemean','0','0','1',1,'If On | True the data is set around the zero base.')")
        s.Add(sSQL & "2102,1,'TSPFilter','0','0','3',1,'Records the currently selected filter selection.')")
        ' The filter and scale values are stored as text (type 5) with no limits, so they are not
        ' range-checked.
        s.Add(sSQL & "2103,5,'TSPLowFilt','2','','',0,'A string numeric value for the low range of the filter.')")
        s.Add(sSQL & "2104,5,'TSPHighFilt','2','','',0,'A string numeric value for the high range of the filter.')")
        ' Unlike TSAScale and TSDScale at IDs 2125 and 2145, which are limited to 0 to 4 with a
        ' default of 3, this scale row has its limit flag off and starts at 2.
        s.Add(sSQL & "2105,1,'TSPScale','2','','',0,'Records the currently selected scale option')")
        s.Add(sSQL & "2106,5,'TSPScaleValue','2','','',0,'A string numeric value for the scale value to be applied.')")
        ' Width starts at 1000 inside 10 to 4000, and height at 700 inside 10 to 3000. The two
        ' ranges have different ceilings.
        s.Add(sSQL & "2107,1,'TSPWidth','1000','10','4000',1,'Records the currently selected width in pixels')")
        s.Add(sSQL & "2108,1,'TSPHeight','700','10','3000',1,'Records the currently selected height in pixels')")
        s.Add(sSQL & "2109,3,'TSPAntiAlias','0','0','1',1,'If On | True the image has the jagged edges smoothed.')")
        ' Band pass starts empty with no limits, so its text format is not checked here.
        s.Add(sSQL & "2110,5,'TSPBandPass','','','',0,'Saves the band pass settings')")

        s.Add(sSQL & "2120,1,'TSAOutputOpt','0','0','2',1,'Records the currently selected output option.')")
        s.Add(sSQL & "2121,3,'TSADemean','0','0','1',1,'If On | True the data is set around the zero base.')")
        s.Add(sSQL & "2122,1,'TSAFilter','0','0','3',1,'Records the currently selected filter selection.')")
        s.Add(sSQL & "2123,5,'TSALowFilt','2','','',0,'A string numeric value for the low range of the filter.')")
        s.Add(sSQL & "2124,5,'TSAHighFilt','2','','',0,'A string numeric value for the high range of the filter.')")
        s.Add(sSQL & "2125,1,'TSAScale','3','0','4',1,'Records the currently selected scale option')")
        s.Add(sSQL & "2126,5,'TSAScaleValue','2','','',0,'A string numeric value for the scale value to be applied.')")
        ' The output rate default of 16000 sits inside 20 to 96000. This row has no counterpart in
        ' the TSP or TSD blocks.
        s.Add(sSQL & "2127,1,'TSAHzrate','16000','20','96000',1,'Records the currently required output HZ value.')")
        s.Add(sSQL & "2130,5,'TSABandPass','','','',0,'Saves the band pass settings')")

        s.Add(sSQL & "2140,1,'TSDOutputOpt','0','0','2',1,'Records the currently selected output option.')")
        s.Add(sSQL & "2141,3,'TSDDemean','0','0','1',1,'If On | True the data is set around the zero base.')")
        s.Add(sSQL & "2142,1,'TSDFilter','0','0','3',1,'Records the currently selected filter selection.')")
        s.Add(sSQL & "2143,5,'TSDLowFilt','2','','',0,'A string numeric value for the low range of the filter.')")
        s.Add(sSQL & "2144,5,'TSDHighFilt','2','','',0,'A string numeric value for the high range of the filter.')")
        s.Add(sSQL & "2145,1,'TSDScale','3','0','4',1,'Records the currently selected scale option')")
        s.Add(sSQL & "2146,5,'TSDScaleValue','2','','',0,'A string numeric value for the scale value to be applied.')")
        s.Add(sSQL & "2150,5,'TSDBandPass','','','',0,'Saves the band pass settings')")

        ' Height starts at 800 inside 230 to 3000, and width at 600 inside 180 to 3000, so the
        ' default height is greater than the default width.
        s.Add(sSQL & "2160,1,'WebiHeight','800','230','3000',1,'Records the currently selected height in pixels')")
        s.Add(sSQL & "2161,1,'WebiWidth','600','180','3000',1,'Records the currently selected width in pixels')")
        ' Six pipe-separated values, one position per scale entry. The third position defaults to
        ' 2 and the rest to 0.
        s.Add(sSQL & "2162,5,'WebiScaleValues','0|0|2|0|0|0','','',0,'A string of numeric values for the scale value to be applied.')")
        ' This is stored as text with no limits, so 15 is not checked against any range.
        s.Add(sSQL & "2163,5,'WebiThumbScale','15','','',0,'A string numeric value for the scale value to be applied.')")

        'LITE settings
        s.Add(sSQL & "2201,3,'LiteUSGS','1','0','1',1,'If On | True the USGS data is used.')")
        ' US07M1 is the DataClass code of the first DataJobs row and a DataClassLite code written
        ' by AddDataAndImageJobs. Any new default here should be a code that exists in those
        ' tables.
        s.Add(sSQL & "2202,5,'LiteUSList','US07M1','','',0,'Records the currently selected USGS list style.')")
        s.Add(sSQL & "2203,0,'LiteUSGSFeLocStyle','0','0','11',1,'Records the currently selected location option.')")
        s.Add(sSQL & "2204,5,'LiteUSColumns','','','',0,'Records the currently selected user columns sizes.')")

        s.Add(sSQL & "2211,3,'LiteEMSC','1','0','1',1,'If On | True the EMSC data is used.')")
        s.Add(sSQL & "2212,0,'LiteEMSCFeLocStyle','0','0','11',1,'Records the currently selected location option.')")
        ' The default of 7 days sits on the lower limit, as it does for the two choice slots that
        ' follow.
        s.Add(sSQL & "2213,1,'LiteEMDays','7','7','30',1,'Records the currently selected number of days option.')")
        s.Add(sSQL & "2214,5,'LiteEMColumns','','','',0,'Records the currently selected user columns sizes.')")

        ' NEWZ here and AUST at ID 2230 are both DataClassLite codes written by
        ' AddDataAndImageJobs, and both of those rows are inserted with Active = 1.
        s.Add(sSQL & "2220,5,'LiteChoice01','NEWZ','','',0,'Records the currently selected user choice for the third provider.')")
        ' Both choice slots start with their show switch on, so all four Lite providers begin
        ' visible.
        s.Add(sSQL & "2221,3,'LiteCH1Show','1','0','1',1,'If On | True the EMSC data is used.')")
        s.Add(sSQL & "2222,0,'LiteC1FeLocStyle','0','0','11',1,'Records the currently selected location option.')")
        s.Add(sSQL & "2223,1,'LiteC1Days','7','7','30',1,'Records the currently selected number of days option.')")
        s.Add(sSQL & "2224,5,'LiteC1Columns','','','',0,'Records the currently selected user columns sizes.')")

        s.Add(sSQL & "2230,5,'LiteChoice02','AUST','','',0,'Records the currently selected user choice for the fourth provider.')")
        s.Add(sSQL & "2231,3,'LiteCH2Show','1','0','1',1,'If On | True the EMSC data is used.')")
        s.Add(sSQL & "2232,0,'LiteC2FeLocStyle','0','0','11',1,'Records the currently selected location option.')")
        s.Add(sSQL & "2233,1,'LiteC2Days','7','7','30',1,'Records the currently selected number of days option.')")
        s.Add(sSQL & "2234,5,'LiteC2Columns','','','',0,'Records the currently selected user columns sizes.')")

        ' The first tab shown starts at 0 inside a 0 to 3 range.
        s.Add(sSQL & "2240,1,'LiteDisplayTab','0','0','3',1,'The tab to display on first open.')")
        ' The refresh interval starts at 5 inside 1 to 720.
        s.Add(sSQL & "2242,1,'LiteRefreshInterval','5','1','720',1,'The currently selected refresh interval.')")

        'summer time NZ setting values
        s.Add(sSQL & "2320,3,'NZTimeZoneInUse','0','0','1',1,'If On | True the NZ Time Zone is active.')")
        ' The limit flag is on and both limits are equal, so 12 is the only value that passes a
        ' limit check. The same applies to 13 on the next row.
        s.Add(sSQL & "2321,1,'NZSTTimeOffSetFromUTC','12','12','12',1,'The NZ Standard Time offset from UTC.')")
        s.Add(sSQL & "2322,1,'NZDTTimeOffSetFromUTC','13','13','13',1,'The NZ Daylight Saving Time offset from UTC.')")
        ' The begin and end values share one shape: a number, a slash, a month number, a colon and
        ' four time digits. They are type 5 text with no limits, so that shape is not checked
        ' here.
        s.Add(sSQL & "2323,5,'NZDTBegins','4/9:0200','','',0,'The NZDT start 4=last; 9=sept; 0200=time')")
        s.Add(sSQL & "2324,5,'NZDTEnds','1/4:0300','','',0,'The NZDT end 1=first; 4=apr; 0300=time')")
        s.Add(sSQL & "2325,3,'UseNZDT','0','0','1',0,'Use NZDT when it is appropriate')")

        s.Add(sSQL & "2999,3,'NIED_Visibility','0','0','1',1,'If On | True the NIED converter menu item is displayed in the Data Centre.')")

        'browser choices
        s.Add(sSQL & "3000,5,'Browser01','','','',0,'Your first browser choice')")
        s.Add(sSQL & "3001,5,'Browser02','','','',0,'Your second browser choice')")
        s.Add(sSQL & "3002,5,'Browser03','','','',0,'Your third browser choice')")
        s.Add(sSQL & "3003,5,'Browser04','','','',0,'Your fourth browser choice')")
        s.Add(sSQL & "3004,5,'Browser05','','','',0,'Your fifth browser choice')")
        s.Add(sSQL & "3005,5,'Browser06','','','',0,'Your sixth browser choice')")
        s.Add(sSQL & "3006,5,'Browser07','','','',0,'Your seventh browser choice')")
        s.Add(sSQL & "3007,5,'Browser08','','','',0,'Your eighth browser choice')")
        s.Add(sSQL & "3008,5,'Browser09','','','',0,'Your ninth browser choice')")
        s.Add(sSQL & "3009,5,'Browser10','','','',0,'Your tenth browser choice')")
        s.Add(sSQL & "3010,5,'SessionBrowser','','','',0,'Your session browser. If browser select is on and this is filled then the chosen browser will be used in the program regardless of the default browser setting on your computer.')")
        ' Local help starts on with limits of 0 and 1, but the path row at ID 3110 starts empty.
        s.Add(sSQL & "3100,1,'HelpLocal','1','0','1',1,'If set to True (1) [the default] the help system used will be local. More suitable for dialup users.')")
        s.Add(sSQL & "3110,5,'LocalHelpLocation','','','',0,'The location of the index.html file of the local help.')")

        '4000 - 4999
        s.Add(sSQL & "4001,5,'TabName01','List 1','','',0,'The name of the first tab')")
        s.Add(sSQL & "4002,5,'TabName02','List 2','','',0,'The name of the second tab')")
        s.Add(sSQL & "4003,5,'TabName03','List 3','','',0,'The name of the third tab')")
        s.Add(sSQL & "4004,5,'TabName04','List 4','','',0,'The name of the fourth tab. (not in use yet)')")

        'lite webi stuff
        s.Add(sSQL & "4010,5,'IRISWebiPrefix','http://ds.iris.edu/servlet/webicorder/plotcache/plot_f','','',0,'The prefix web address for quack queries.')")
        s.Add(sSQL & "4012,5,'IRISAltWebiPrefix','http://www.iris.edu/servlet/webicorder/plotcache/plot_f','','',0,'The prefix alternate web address for quack queries.')")
        s.Add(sSQL & "4015,5,'IRISMBUDSeedPrefix','','','',0,'The prefix web address for mini seed plots of BUD data.')")
        s.Add(sSQL & "4020,5,'IRISMUSRASeedPrefix','','','',0,'The prefix web address for mini seed plots of USRA data.')")
        s.Add(sSQL & "4025,5,'IRISQQWebSite','','','',0,'The web address for quack queries.')")
        s.Add(sSQL & "4026,5,'IRISStationMonitorsBase','http://ds.iris.edu/ds/nodes/dmc/tools/stationmonitor/','','',0,'The base address for the IRIS Station Monitor web page showing traces for station channels')")
        'base address for meta data
        s.Add(sSQL & "4027,5,'IRISMdaBase','http://ds.iris.edu/mda/','','',0,'The base web address of the IRIS Meta Data.')")
        s.Add(sSQL & "4030,5,'IRISMdaRealtime','http://ds.iris.edu/mda/_REALTIME','','',0,'The web address of the _REALTIME stations list.')")

        s.Add(sSQL & "4040,5,'NZDDrumPrefix','http://www.geonet.org.nz/images/earthquake/drums/nz/','','',0,'The prefix web address for New Zealand drums')")
        s.Add(sSQL & "4050,5,'LISSPrefix','http://earthquake.usgs.gov/monitoring/operations/data/Seismic_Data/telemetry_data/','','',0,'The prefix web address for LISS images')")

        ' The event-detail bases from 4500 to 4550 each end with a slash or an = sign, except
        ' AUSTBase at 4515, which starts empty.
        s.Add(sSQL & "4500,5,'USGSBase','http://earthquake.usgs.gov/earthquakes/eventpage/','','',0,'The prefix web address for USGS event details')")
        s.Add(sSQL & "4505,5,'EMSCBase','http://www.emsc-csem.org/Earthquake/earthquake.php?id=','','',0,'The prefix web address for EMSC event details')")
        s.Add(sSQL & "4510,5,'GNTNZBase','http://www.geonet.org.nz/quakes/region/newzealand/','','',0,'The prefix web address for GeoNet event details')")
        s.Add(sSQL & "4515,5,'AUSTBase','','','',0,'The prefix web address for GeoScience event details')")
        s.Add(sSQL & "4550,5,'GFZPBase','http://geofon.gfz-potsdam.de/eqinfo/event.php?id=','','',0,'The prefix web address for Potsdam event details')")
        s.Add(sSQL & "4820,5,'QDCZipAddress','http://downloads.example/QVSDataFiles/qdcdata.zip','','',0,'The web address of the qdcdata,sdf database file')")

        '5000+ are SMTP email parameters. These form the basis of the Email account and Blog send form details.
        s.Add(sSQL & "5000,5,'PrimaryMailServer','','','',0,'An SMTP mail server address or dot address')")
        s.Add(sSQL & "5002,5,'SecondaryMailServer','','','',0,'An SMTP mail server address or dot address')")

        ' Every mail and blog slot starts empty, so nothing can be sent until the user fills in at
        ' least one slot.
        s.Add(sSQL & "5010,5,'MailFrom01','','','',0,'The number 1 mail from address for the send to blog email')")
        s.Add(sSQL & "5011,5,'BlogName01','','','',0,'The name of the number 1 blog')")
        s.Add(sSQL & "5012,5,'MailTo01','','','',0,'The number 1 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5013,5,'MediaPrefix01','','','',0,'The prefix used when sending media only to blog 1. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        ' Every slot's server number starts at 1 inside 1 to 2.
        s.Add(sSQL & "5014,1,'Mail01Server','1','1','2',1,'The number of the number 1 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5020,5,'MailFrom02','','','',0,'The number 2 mail from address for the send to blog email')")
        s.Add(sSQL & "5021,5,'BlogName02','','','',0,'The name of the number 2 blog')")
        s.Add(sSQL & "5022,5,'MailTo02','','','',0,'The number 2 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5023,5,'MediaPrefix02','','','',0,'The prefix used when sending media only to blog 2. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5024,1,'Mail02Server','1','1','2',1,'The number of the number 2 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5030,5,'MailFrom03','','','',0,'The number 3 mail from address for the send to blog email')")
        s.Add(sSQL & "5031,5,'BlogName03','','','',0,'The name of the number 3 blog')")
        s.Add(sSQL & "5032,5,'MailTo03','','','',0,'The number 3 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5033,5,'MediaPrefix03','','','',0,'The prefix used when sending media only to blog 3. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5034,1,'Mail03Server','1','1','2',1,'The number of the number 3 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5040,5,'MailFrom04','','','',0,'The number 4 mail from address for the send to blog email')")
        s.Add(sSQL & "5041,5,'BlogName04','','','',0,'The name of the number 4 blog')")
        s.Add(sSQL & "5042,5,'MailTo04','','','',0,'The number 4 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5043,5,'MediaPrefix04','','','',0,'The prefix used when sending media only to blog 4. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5044,1,'Mail04Server','1','1','2',1,'The number of the number 4 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5050,5,'MailFrom05','','','',0,'The number 5 mail from address for the send to blog email')")
        s.Add(sSQL & "5051,5,'BlogName05','','','',0,'The name of the number 5 blog')")
        s.Add(sSQL & "5052,5,'MailTo05','','','',0,'The number 5 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5053,5,'MediaPrefix05','','','',0,'The prefix used when sending media only to blog 5. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5054,1,'Mail05Server','1','1','2',1,'The number of the number 5 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5060,5,'MailFrom06','','','',0,'The number 6 mail from address for the send to blog email')")
        s.Add(sSQL & "5061,5,'BlogName06','','','',0,'The name of the number 6 blog')")
        s.Add(sSQL & "5062,5,'MailTo06','','','',0,'The number 6 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5063,5,'MediaPrefix06','','','',0,'The prefix used when sending media only to blog 6. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5064,1,'Mail06Server','1','1','2',1,'The number of the number 6 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5070,5,'MailFrom07','','','',0,'The number 7 mail from address for the send to blog email')")
        s.Add(sSQL & "5071,5,'BlogName07','','','',0,'The name of the number 7 blog')")
        s.Add(sSQL & "5072,5,'MailTo07','','','',0,'The number 7 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5073,5,'MediaPrefix07','','','',0,'The prefix used when sending media only to blog 7. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5074,1,'Mail07Server','1','1','2',1,'The number of the number 7 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5080,5,'MailFrom08','','','',0,'The number 8 mail from address for the send to blog email')")
        s.Add(sSQL & "5081,5,'BlogName08','','','',0,'The name of the number 8 blog')")
        s.Add(sSQL & "5082,5,'MailTo08','','','',0,'The number 8 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5083,5,'MediaPrefix08','','','',0,'The prefix used when sending media only to blog 8. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5084,1,'Mail08Server','1','1','2',1,'The number of the number 8 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5090,5,'MailFrom09','','','',0,'The number 9 mail from address for the send to blog email')")
        s.Add(sSQL & "5091,5,'BlogName09','','','',0,'The name of the number 9 blog')")
        s.Add(sSQL & "5092,5,'MailTo09','','','',0,'The number 9 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5093,5,'MediaPrefix09','','','',0,'The prefix used when sending media only to blog 9. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5094,1,'Mail09Server','1','1','2',1,'The number of the number 9 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        s.Add(sSQL & "5100,5,'MailFrom10','','','',0,'The number 10 mail from address for the send to blog email')")
        s.Add(sSQL & "5101,5,'BlogName10','','','',0,'The name of the number 10 blog')")
        s.Add(sSQL & "5102,5,'MailTo10','','','',0,'The number 10 mail to address for the send to blog email. Can be a list with semi colon seperators')")
        s.Add(sSQL & "5103,5,'MediaPrefix10','','','',0,'The prefix used when sending media only to blog 10. Used for WordPress blogs. If the normal address is not prefixed use another slot.')")
        s.Add(sSQL & "5104,1,'Mail10Server','1','1','2',1,'The number of the number 10 mail server - either 1 for primary or 2 for secondary. 0 = ask')")

        'These settings will dictate which slot is used for the sending
        s.Add(sSQL & "5200,1,'CreateTempPostUses','1','1','10',1,'The pre-configured slot to use for temporary posts raised manually')")
        s.Add(sSQL & "5202,1,'AutomationBlogPostUses','1','1','10',1,'The number of the blog used as the automated post sending default')")
        s.Add(sSQL & "5210,1,'InfoSelectUses','1','1','10',1,'The pre-configured slot to use for blog sends from the Info Select form')")
        s.Add(sSQL & "5212,1,'DefaultImagesBlog','1','1','10',1,'The number of the blog used as the images sending default')")

        'last import values
        s.Add(sSQL & "8050,15,'LastDDQuakeID','','','',0,'')")
        s.Add(sSQL & "8052,11,'LastDDAutoID','0','','',0,'')")
        s.Add(sSQL & "8055,11,'LastICEIDForDate','','','',0,'')")
        s.Add(sSQL & "8056,11,'LastICEImportDate','0','','',0,'')")
        s.Add(sSQL & "8057,11,'LastANSSIDForDate','','','',0,'')")
        s.Add(sSQL & "8058,11,'LastANSSImportDate','0','','',0,'')")
        s.Add(sSQL & "8059,11,'LastChileIDForDate','','','',0,'')")
        s.Add(sSQL & "8060,11,'LastChileImportDate','0','','',0,'')")

        'data service launch
        s.Add(sSQL & "8900,3,'ImmediateDataLaunch','0','0','1',1,'This does an immediate launch of data collection on startup if true. Equivalent to running Import Eartquake Data on the menus.')")
        ' The default of 5 minutes equals the lower limit.
        s.Add(sSQL & "8910,1,'DataLapseTime','5','5','200',1,'The number of minutes lapse time for the data service. 5 is the minimum.')")
        ' Like ImmediateDataLaunch at ID 8900, the image launch starts off.
        s.Add(sSQL & "8950,3,'ImmediateImageLaunch','0','0','1',1,'This does an immediate launch of image collection on startup if true.')")

        ' These two rows hold IDs 10000 and 10001 with empty names and descriptions. Their IDs are
        ' taken, so new rows need other numbers.
        s.Add(sSQL & "10000,15,'','','','',0,'Reserved')")
        s.Add(sSQL & "10001,15,'','','','',0,'Reserved')")

        '10002 is the TypeFlag C, M, S
        s.Add(sSQL & "10002,15,'TypeFlag','C','','',0,'A flag for the current database type C, S, or M')")

        ' This is a .NET date pattern with the day first, then the month number and a four-digit
        ' year. A day of 5 in month 3 renders as 05/03 before the year.
        s.Add(sSQL & "10010,15,'ServerDateFormat','dd/MM/yyyy','','',0,'The server date format')")
        ' In SQL Server CONVERT, style 103 gives dd/mm/yyyy, which matches the format stored at
        ' 10010.
        s.Add(sSQL & "10012,15,'ServerDateCode','103','','',0,'The date code for CONVERT operations')")
        ' This extends the date pattern at 10010 with a 24-hour time written as HH:mm:ss.
        s.Add(sSQL & "10014,15,'ServerDateTimeFormat','dd/MM/yyyy HH:mm:ss','','',0,'The server date and time format')")
        s.Add(sSQL & "10016,15,'ServerDtTimeTSecsFormat','dd/MM/yyyy HH:mm:ss:mmm','','',0,'The server date and time with t/seconds format')")

        ' This starts at 1, the opposite of the other launch switches in this sub, which start at
        ' 0.
        s.Add(sSQL & "10030,3,'NoDataLaunchStartLite','1','0','1',1,'When False the data form will be loaded on start-up. Set to True to prevent this.')")

        ' The backup location starts empty with no limits.
        s.Add(sSQL & "10045,15,'ServerBackupLocation','','','',0,'The location where any database backups are to be placed')")

        ' 3.5 sits inside 3 to 6 and is written with a dot separator, like the other type 2
        ' decimals.
        s.Add(sSQL & "10050,2,'RevisionsLimiter','3.5','3','6',1,'The lower limit of revisions that get recorded. Decimal value >=')")

        ' This switch starts on, although it is data type 1 and not type 3.
        s.Add(sSQL & "10190,1,'StopOnErrorImporting','1','0','1',1,'Master switch for STOP processing - best left ON')")

        ' By the stored descriptions, a difference inside the inner value counts as the same and
        ' one outside the outer value counts as different. With group 1 latitude, a 0.5 degree gap
        ' falls between 0.4 and 0.7. The limits apply per row, and no row ties an inner value to
        ' its outer, so each default pair here is chosen with inner below outer.
        s.Add(sSQL & "10200,2,'LatVarianceInner','0.4','0','1',1,'The inner value for latitude variance (degrees as decimal value), inside which the latitude is considered the same.')")
        ' Group 1 pairs latitude 0.4 inside with 0.7 outside. The outer row's range of 0.1 to 2
        ' overlaps the inner row's range of 0 to 1, so both limits together still allow an inner
        ' value above its outer.
        s.Add(sSQL & "10210,2,'LatVarianceOuter','0.7','0.1','2',1,'The outer value for latitude variance (degrees as decimal value), outside which the latitude is considered to be different.')")

        s.Add(sSQL & "10220,2,'LonVarianceInner','0.4','0','1',1,'The inner value for longitude variance (degrees as decimal value), inside which the longitude is considered the same.')")
        s.Add(sSQL & "10230,2,'LonVarianceOuter','0.7','0.1','2',1,'The outer value for longitude variance (degrees as decimal value), outside which the longitude is considered to be different.')")

        s.Add(sSQL & "10240,2,'MagVarianceInner','0.3','0','1',1,'The inner value for magnitude variance (units of magnitude as decimal value), inside which the magnitude is considered the same.')")
        s.Add(sSQL & "10250,2,'MagVarianceOuter','0.8','0.1','2',1,'The outer value for magnitude variance (units of magnitude as decimal value), outside which the magnitude is considered to be different.')")

        ' Depth inner allows 1 to 10 and outer allows 10 to 40, so the two ranges meet only at 10.
        s.Add(sSQL & "10260,1,'DepthVarianceInner','5','1','10',1,'The inner value for depth variance in kilometres (whole units as integer value), inside which the depth is considered the same.')")
        s.Add(sSQL & "10270,1,'DepthVarianceOuter','20','10','40',1,'The outer value for depth variance in kilometres (whole units as integer value), outside which the depth is considered to be different.')")

        ' Time inner allows 1 to 5 and outer allows 6 to 12. The ranges do not overlap, so any
        ' pair inside its limits keeps the inner value below the outer.
        s.Add(sSQL & "10280,1,'TimeVarianceInner','4','1','5',1,'The inner value for time variance in minutes (whole units as integer value), inside which the time is considered the same.')")
        s.Add(sSQL & "10290,1,'TimeVarianceOuter','8','6','12',1,'The outer value for time variance in minutes (whole units as integer value), outside which the time is considered to be different.')")

        'Variance Values Groups 2 - 5
        '2
        s.Add(sSQL & "10300,2,'LatVarInnerGrp2','0.3','0','1',1,'The inner value for latitude variance (degrees as decimal value), inside which the latitude is considered the same.')")
        ' Group g starts at ID 10100 + 100g, and each measure takes steps of 10 in this order: lat
        ' inner, lat outer, lon inner, lon outer, mag inner, mag outer, depth inner, depth outer,
        ' time inner, time outer. Group 4's magnitude outer is therefore 10550. Group 1 uses
        ' longer names than groups 2 to 5.
        s.Add(sSQL & "10310,2,'LatVarOuterGrp2','0.6','0.1','2',1,'The outer value for latitude variance (degrees as decimal value), outside which the latitude is considered to be different.')")

        s.Add(sSQL & "10320,2,'LonVarInnerGrp2','0.3','0','1',1,'The inner value for longitude variance (degrees as decimal value), inside which the longitude is considered the same.')")
        s.Add(sSQL & "10330,2,'LonVarOuterGrp2','0.6','0.1','2',1,'The outer value for longitude variance (degrees as decimal value), outside which the longitude is considered to be different.')")

        s.Add(sSQL & "10340,2,'MagVarInnerGrp2','0.3','0','1',1,'The inner value for magnitude variance (units of magnitude as decimal value), inside which the magnitude is considered the same.')")
        s.Add(sSQL & "10350,2,'MagVarOuterGrp2','0.7','0.1','2',1,'The outer value for magnitude variance (units of magnitude as decimal value), outside which the magnitude is considered to be different.')")

        s.Add(sSQL & "10360,1,'DepthVarInnerGrp2','5','1','10',1,'The inner value for depth variance in kilometres (whole units as integer value), inside which the depth is considered the same.')")
        s.Add(sSQL & "10370,1,'DepthVarOuterGrp2','20','10','40',1,'The outer value for depth variance in kilometres (whole units as integer value), outside which the depth is considered to be different.')")

        s.Add(sSQL & "10380,1,'TimeVarInnerGrp2','4','1','5',1,'The inner value for time variance in minutes (whole units as integer value), inside which the time is considered the same.')")
        s.Add(sSQL & "10390,1,'TimeVarOuterGrp2','8','6','12',1,'The outer value for time variance in minutes (whole units as integer value), outside which the time is considered to be different.')")
        '3
        s.Add(sSQL & "10400,2,'LatVarInnerGrp3','0.3','0','1',1,'The inner value for latitude variance (degrees as decimal value), inside which the latitude is considered the same.')")
        ' Group 3 narrows latitude and longitude outer to 0.5, against 0.6 in group 2 and 0.7 in
        ' groups 1 and 4.
        s.Add(sSQL & "10410,2,'LatVarOuterGrp3','0.5','0.1','2',1,'The outer value for latitude variance (degrees as decimal value), outside which the latitude is considered to be different.')")

        s.Add(sSQL & "10420,2,'LonVarInnerGrp3','0.3','0','1',1,'The inner value for longitude variance (degrees as decimal value), inside which the longitude is considered the same.')")
        s.Add(sSQL & "10430,2,'LonVarOuterGrp3','0.5','0.1','2',1,'The outer value for longitude variance (degrees as decimal value), outside which the longitude is considered to be different.')")

        s.Add(sSQL & "10440,2,'MagVarInnerGrp3','0.3','0','1',1,'The inner value for magnitude variance (units of magnitude as decimal value), inside which the magnitude is considered the same.')")
        s.Add(sSQL & "10450,2,'MagVarOuterGrp3','0.8','0.1','2',1,'The outer value for magnitude variance (units of magnitude as decimal value), outside which the magnitude is considered to be different.')")

        s.Add(sSQL & "10460,1,'DepthVarInnerGrp3','5','1','10',1,'The inner value for depth variance in kilometres (whole units as integer value), inside which the depth is considered the same.')")
        s.Add(sSQL & "10470,1,'DepthVarOuterGrp3','20','10','40',1,'The outer value for depth variance in kilometres (whole units as integer value), outside which the depth is considered to be different.')")

        s.Add(sSQL & "10480,1,'TimeVarInnerGrp3','4','1','5',1,'The inner value for time variance in minutes (whole units as integer value), inside which the time is considered the same.')")
        s.Add(sSQL & "10490,1,'TimeVarOuterGrp3','8','6','12',1,'The outer value for time variance in minutes (whole units as integer value), outside which the time is considered to be different.')")
        '4
        s.Add(sSQL & "10500,2,'LatVarInnerGrp4','0.4','0','1',1,'The inner value for latitude variance (degrees as decimal value), inside which the latitude is considered the same.')")
        s.Add(sSQL & "10510,2,'LatVarOuterGrp4','0.7','0.1','2',1,'The outer value for latitude variance (degrees as decimal value), outside which the latitude is considered to be different.')")

        s.Add(sSQL & "10520,2,'LonVarInnerGrp4','0.4','0','1',1,'The inner value for longitude variance (degrees as decimal value), inside which the longitude is considered the same.')")
        s.Add(sSQL & "10530,2,'LonVarOuterGrp4','0.7','0.1','2',1,'The outer value for longitude variance (degrees as decimal value), outside which the longitude is considered to be different.')")

        s.Add(sSQL & "10540,2,'MagVarInnerGrp4','0.3','0','1',1,'The inner value for magnitude variance (units of magnitude as decimal value), inside which the magnitude is considered the same.')")
        s.Add(sSQL & "10550,2,'MagVarOuterGrp4','0.8','0.1','2',1,'The outer value for magnitude variance (units of magnitude as decimal value), outside which the magnitude is considered to be different.')")

        s.Add(sSQL & "10560,1,'DepthVarInnerGrp4','5','1','10',1,'The inner value for depth variance in kilometres (whole units as integer value), inside which the depth is considered the same.')")
        s.Add(sSQL & "10570,1,'DepthVarOuterGrp4','20','10','40',1,'The outer value for depth variance in kilometres (whole units as integer value), outside which the depth is considered to be different.')")

        s.Add(sSQL & "10580,1,'TimeVarInnerGrp4','4','1','5',1,'The inner value for time variance in minutes (whole units as integer value), inside which the time is considered the same.')")
        s.Add(sSQL & "10590,1,'TimeVarOuterGrp4','8','6','12',1,'The outer value for time variance in minutes (whole units as integer value), outside which the time is considered to be different.')")
        '5
        s.Add(sSQL & "10600,2,'LatVarInnerGrp5','0.1','0','1',1,'The inner value for latitude variance (degrees as decimal value), inside which the latitude is considered the same.')")
        ' Group 5 is the narrowest: latitude and longitude use 0.1 and 0.3, magnitude uses 0.1 and
        ' 0.5, and depth uses 3 and 10.
        s.Add(sSQL & "10610,2,'LatVarOuterGrp5','0.3','0.1','2',1,'The outer value for latitude variance (degrees as decimal value), outside which the latitude is considered to be different.')")

        s.Add(sSQL & "10620,2,'LonVarInnerGrp5','0.1','0','1',1,'The inner value for longitude variance (degrees as decimal value), inside which the longitude is considered the same.')")
        s.Add(sSQL & "10630,2,'LonVarOuterGrp5','0.3','0.1','2',1,'The outer value for longitude variance (degrees as decimal value), outside which the longitude is considered to be different.')")

        s.Add(sSQL & "10640,2,'MagVarInnerGrp5','0.1','0','1',1,'The inner value for magnitude variance (units of magnitude as decimal value), inside which the magnitude is considered the same.')")
        s.Add(sSQL & "10650,2,'MagVarOuterGrp5','0.5','0.1','2',1,'The outer value for magnitude variance (units of magnitude as decimal value), outside which the magnitude is considered to be different.')")

        s.Add(sSQL & "10660,1,'DepthVarInnerGrp5','3','1','10',1,'The inner value for depth variance in kilometres (whole units as integer value), inside which the depth is considered the same.')")
        ' Only group 5 lowers the depth outer limit to 5. The other groups use 10 to 40.
        s.Add(sSQL & "10670,1,'DepthVarOuterGrp5','10','5','40',1,'The outer value for depth variance in kilometres (whole units as integer value), outside which the depth is considered to be different.')")

        s.Add(sSQL & "10680,1,'TimeVarInnerGrp5','4','1','5',1,'The inner value for time variance in minutes (whole units as integer value), inside which the time is considered the same.')")
        s.Add(sSQL & "10690,1,'TimeVarOuterGrp5','8','6','12',1,'The outer value for time variance in minutes (whole units as integer value), outside which the time is considered to be different.')")

        'named provider variance groups
        s.Add(sSQL & "10951,1,'USGSVarGroup','1','1','5',1,'The variance group for USGS. The default.')")
        s.Add(sSQL & "10952,1,'EMSCVarGroup','1','1','5',1,'The variance group for EMSC.')")
        s.Add(sSQL & "10953,1,'NZVarGroup','1','1','5',1,'The variance group for GeoNet NZ if not 1.')")
        s.Add(sSQL & "10954,1,'ICEVarGroup','1','1','5',1,'The variance group for Iceland.')")
        s.Add(sSQL & "10955,1,'unallocated','1','1','5',1,'The variance group for ????.')")
        s.Add(sSQL & "10956,1,'GRNOAVarGroup','1','1','5',1,'The variance group for Greece')")
        s.Add(sSQL & "10957,1,'NRCANVarGroup','1','1','5',1,'The variance group for Canada')")
        s.Add(sSQL & "10958,1,'JMAVarGroup','5','1','5',1,'The variance group for Japan (JMA)')")
        s.Add(sSQL & "10959,1,'BGSVarGroup','1','1','5',1,'The variance group for BGS UK')")
        s.Add(sSQL & "10960,1,'GFZPVarGroup','1','1','5',1,'The variance group for GFZ Potsdam')")
        ' These four rows have empty names but still carry the 1 to 5 group range and a default of
        ' 1.
        s.Add(sSQL & "10961,1,'','1','1','5',1,'The variance group for')")
        s.Add(sSQL & "10962,1,'','1','1','5',1,'The variance group for')")
        s.Add(sSQL & "10963,1,'','1','1','5',1,'The variance group for')")
        s.Add(sSQL & "10964,1,'','1','1','5',1,'The variance group for')")

        ' This switch starts on, one of the few type 3 rows whose default is 1.
        s.Add(sSQL & "11100,3,'ProcessLocationOnlyMismatch','1','0','1',1,'If TRUE location ONLY mismatches are automatically processed as revisions.')")

        'diagnostics
        s.Add(sSQL & "11900,3,'SQLDiagsMode','0','0','1',1,'Turns ON the SQL diagnostics mode in the display program if True. Do NOT set this unless requested to do so by Northwind Labs as it will slow your system down.')")
        s.Add(sSQL & "11920,3,'DiagsPlot','0','0','1',1,'Turns ON the writing of plot information in diagnostics mode if True. Do NOT set this unless requested to do so by Northwind Labs as it will slow your system down.')")
        s.Add(sSQL & "11930,3,'DiagsService','0','0','1',1,'Turns ON the writing of diagnostics information from the data service (all modules) if True. Do NOT set this unless requested to do so by Northwind Labs as it will slow your system down.')")
        s.Add(sSQL & "11940,3,'DiagsServiceImage','0','0','1',1,'Turns ON the writing of diagnostics information from the image service if True. Do NOT set this unless requested to do so by Northwind Labs as it will slow your system down.')")
        s.Add(sSQL & "11990,3,'DiagsDataAssembler','0','0','1',1,'ON (True) for asembler diagnostics mode. Only set this on the advice of Northwind Labs.')")

        'PLACE NAMES 11200 - 11299
        s.Add(sSQL & "11200,2,'PlaceLocVariance','0.05','0','1',1,'The initial variance for latitude and longitude when finding place names.')")
        s.Add(sSQL & "11201,2,'PlaceLocVarIncrement','0.1','0','1',1,'The incremental value for latitude and longitude.')")
        s.Add(sSQL & "11205,1,'PlaceAttempts','7','2','10',1,'The number of attempts to resolve a name before defaulting.')")
        s.Add(sSQL & "11210,3,'PlaceDoNotUseNr','1','0','1',1,'If True (1) the word Nr is NOT added to the front of the name.')")
        s.Add(sSQL & "11211,3,'PlaceAddCountry','1','0','1',1,'If True (1) the country name if available is added to the name.')")

        'ELC settings
        s.Add(sSQL & "13000,15,'BaseEventsFolder','','','',0,'The base location where event files are to be placed')")
        ' ParameterName values can contain spaces and hyphens, as here and in the icon and scaling
        ' rows below, and they are stored exactly as written.
        s.Add(sSQL & "13010,3,'Include ELC Data','0','0','1',1,'Turns ON the collection of lunar and solar images if True.')")

        'map icon settings
        s.Add(sSQL & "30011,5,'Mag1-Icon','http://downloads.example/QVSOrbs/m1_dot.png','','',0,'The icon for magnitude 1')")
        s.Add(sSQL & "30012,5,'Mag2-Icon','http://downloads.example/QVSOrbs/m2_dot.png','','',0,'The icon for magnitude 2')")
        s.Add(sSQL & "30013,5,'Mag3-Icon','http://downloads.example/QVSOrbs/m3_dot.png','','',0,'The icon for magnitude 3')")
        s.Add(sSQL & "30014,5,'Mag4-Icon','http://downloads.example/QVSOrbs/m4_dot.png','','',0,'The icon for magnitude 4')")
        s.Add(sSQL & "30015,5,'Mag5-Icon','http://downloads.example/QVSOrbs/m5_dot.png','','',0,'The icon for magnitude 5')")
        s.Add(sSQL & "30016,5,'Mag6-Icon','http://downloads.example/QVSOrbs/m6_dot.png','','',0,'The icon for magnitude 6')")
        s.Add(sSQL & "30017,5,'Mag7-Icon','http://downloads.example/QVSOrbs/m7_dot.png','','',0,'The icon for magnitude 7')")
        s.Add(sSQL & "30018,5,'Mag8-Icon','http://downloads.example/QVSOrbs/m8_dot.png','','',0,'The icon for magnitude 8')")
        s.Add(sSQL & "30019,5,'Mag9-Icon','http://downloads.example/QVSOrbs/m9_dot.png','','',0,'The icon for magnitude 9')")
        'this one to inhibit icon scaling for the earth
        s.Add(sSQL & "30050,3,'Use scaling','1','0','1',1,'If True (1) icons are scaled and react to hover if the scales differ. Earth only')")
        'start scale values 30051
        s.Add(sSQL & "30051,2,'Mag 1 normal','0.4','0.4','2.4',1,'Magnitude 1 normal scaling')")
        s.Add(sSQL & "30052,2,'Mag 2 normal','0.5','0.4','2.4',1,'Magnitude 2 normal scaling')")
        s.Add(sSQL & "30053,2,'Mag 3 normal','0.6','0.4','2.4',1,'Magnitude 3 normal scaling')")
        s.Add(sSQL & "30054,2,'Mag 4 normal','0.7','0.4','2.4',1,'Magnitude 4 normal scaling')")
        s.Add(sSQL & "30055,2,'Mag 5 normal','0.9','0.4','2.4',1,'Magnitude 5 normal scaling')")
        s.Add(sSQL & "30056,2,'Mag 6 normal','1.1','0.4','2.4',1,'Magnitude 6 normal scaling')")
        s.Add(sSQL & "30057,2,'Mag 7 normal','1.3','0.4','2.4',1,'Magnitude 7 normal scaling')")
        s.Add(sSQL & "30058,2,'Mag 8 normal','1.5','0.4','2.4',1,'Magnitude 8 normal scaling')")
        s.Add(sSQL & "30059,2,'Mag 9 normal','1.7','0.4','2.4',1,'Magnitude 9 normal scaling')")

        ' Each highlight scale is its normal scale plus 0.1, for example 0.9 becomes 1.0 for
        ' magnitude 5. All values fall within 0.4 to 2.4, and the magnitude 1 normal value sits on
        ' the lower bound.
        s.Add(sSQL & "30061,2,'Mag 1 highlight','0.5','0.4','2.4',1,'Magnitude 1 highlight scaling')")
        ' Highlight rows take ID 30060 plus the magnitude. For magnitude 7, the icon is at 30017,
        ' the normal scale at 30057 is 1.3, and the highlight at 30067 is 1.4.
        s.Add(sSQL & "30062,2,'Mag 2 highlight','0.6','0.4','2.4',1,'Magnitude 2 highlight scaling')")
        s.Add(sSQL & "30063,2,'Mag 3 highlight','0.7','0.4','2.4',1,'Magnitude 3 highlight scaling')")
        s.Add(sSQL & "30064,2,'Mag 4 highlight','0.8','0.4','2.4',1,'Magnitude 4 highlight scaling')")
        s.Add(sSQL & "30065,2,'Mag 5 highlight','1.0','0.4','2.4',1,'Magnitude 5 highlight scaling')")
        s.Add(sSQL & "30066,2,'Mag 6 highlight','1.2','0.4','2.4',1,'Magnitude 6 highlight scaling')")
        s.Add(sSQL & "30067,2,'Mag 7 highlight','1.4','0.4','2.4',1,'Magnitude 7 highlight scaling')")
        s.Add(sSQL & "30068,2,'Mag 8 highlight','1.6','0.4','2.4',1,'Magnitude 8 highlight scaling')")
        s.Add(sSQL & "30069,2,'Mag 9 highlight','1.8','0.4','2.4',1,'Magnitude 9 highlight scaling')")

        ' The icon link pair uses 30500 and 30501 and the KML link pair uses 30505 and 30506. All
        ' four rows start empty.
        s.Add(sSQL & "30500,5,'PPIconLink Private Side','','','',0,'The private side of the translation between the public and private side of icon files')")
        s.Add(sSQL & "30501,5,'PPIconLink Public Side','','','',0,'The public side of the translation between the public and private side of icon files')")
        s.Add(sSQL & "30505,5,'PPKMLLink Private Side','','','',0,'The private side of the translation between the public and private side of kml/kmz files')")
        s.Add(sSQL & "30506,5,'PPKMLLink Public Side','','','',0,'The public side of the translation between the public and private side of kml/kmz files')")

        ' The command is declared before the connection exists and is attached to it only inside
        ' the Try.
        Dim xCmd As SqlCeCommand

        ' Using disposes the connection whether the loop finishes or the Catch runs.
        Using cnn As New SqlCeConnection(DatabaseConnection())

            ' Open sits before the Try. A connection failure therefore leaves m_bSuccess
            ' unchanged, shows no message box, and the exception leaves this sub.
            cnn.Open()

            ' The Try covers creating the command and every ExecuteNonQuery. A write error becomes
            ' a message box and a cleared flag instead of leaving the sub.
            Try

                ' One command object serves every row. Only CommandText changes on each pass, and
                ' the connection stays open for the whole batch.
                xCmd = New SqlCeCommand

                ' ExecuteNonQuery needs a connection on the command, and this is the only
                ' connection the sub opens.
                xCmd.Connection = cnn

                ' The loop reuses sLast, declared outside the Try, as its control variable, so
                ' when ExecuteNonQuery throws, sLast still holds the exact statement that failed
                ' and the Catch can show it. Statements run in list order and the loop stops at
                ' the first failure. No transaction is used, so rows written before the failing
                ' one stay in the table and the rows after it are never written.
                For Each sLast In s

                    ' Each pass replaces the whole CommandText. No parameters are used, so every
                    ' statement must already be complete SQL text.
                    xCmd.CommandText = sLast

                    ' The returned row count is discarded, so a statement counts as written
                    ' whenever it does not throw.
                    xCmd.ExecuteNonQuery()

                    ' iCounter counts only statements that completed, because it is raised after
                    ' ExecuteNonQuery returns. When a statement throws, iCounter equals that
                    ' statement's zero-based position in s. For example, if the fourth statement
                    ' fails, the message reports 3.
                    iCounter += 1

                Next

            Catch ex2 As Exception

                ' This is the only place in the sub that touches the module-level flag. It is set
                ' to False on a write failure and is never set back to True here, so success has
                ' to be its value before the call.
                m_bSuccess = False

                ' The number after "at line" is the count of rows already written, not a source
                ' line. The failing statement is printed in full because every value is written
                ' into the SQL text rather than passed as a parameter.
                MessageBox.Show("An error occurred writing the Parameters data. [" & ex2.Message & "] at line " & iCounter.ToString & vbCrLf & vbCrLf & "The error line was: " & sLast, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)

            End Try

        End Using

    End Sub

End Module
