''' <summary>
''' Gathers the program's integer enumerations in one class, so other code names them as
''' EnumSets.&lt;Enum&gt;.&lt;Member&gt;; the class holds no fields or methods of its own. Most
''' enums number their members implicitly from 0 in declaration order. Others, above all PValues,
''' fix every value explicitly and group related settings into numeric bands. An implicit member
''' takes its value from its position, so inserting or reordering a member changes the integer of
''' every implicit member after it. That matters wherever those integers are stored or exchanged.
''' Several enums have no member equal to 0, so a variable of their type left at its default names
''' none of them.
''' </summary>
Public Class EnumSets

    ''' <summary>
    ''' Members without initializers run from 0 to 13 in declaration order: bicEVENT_YEAR_COL = 0,
    ''' bicQUAKE_DATE_COL = 5 and bicNOTES_COL = 13. The two WHERE members are pinned at 100 and
    ''' 101, clear of that run. The run would only reach 100 if 87 more implicit members were added
    ''' after bicNOTES_COL.
    ''' </summary>
    Public Enum BlogInfoConstants As Integer
            bicEVENT_YEAR_COL
            bicORIG_ID_COL
            bicNEIC_ID_COL
            bicORIG_MAG_COL
            bicREV_MAG_COL
            bicQUAKE_DATE_COL
            bicLOCATION_COL
            bicUSGS_URL_COL
            bicMY_URL_COL
            bicPKG_URL_COL
            bicSHAKE_URL_COL
            bicPAGER_URL_COL
            bicDATE_REV_COL
            bicNOTES_COL
            bicWHERE_VALUE_1 = 100
            bicWHERE_VALUE_2 = 101
        End Enum

#Region "Settings Enums"
#Region "Data Values"

    ''' <summary>
    ''' The values run 0 to 4 with no gaps. The two FE entries take 0 and 1 and the GL entries take
    ''' 2 to 4, so fastGLGeoSubAreas is 4. A new member added anywhere but the end renumbers the
    ''' ones below it.
    ''' </summary>
    Public Enum FESeismicAreaType As Integer
        fsatFESeismicRegions50
        fsatFEGeoAreas757
        fsatGLSeismicRegions50
        fsatGLGeoAreas757
        fastGLGeoSubAreas
    End Enum

    ''' <summary>
    ''' pfcNewZealand is 0, which is also the value an unassigned variable of this type holds.
    ''' pfcUSA is 2.
    ''' </summary>
    Public Enum PlaceFinderCountries As Integer
        pfcNewZealand
        pfcIceland
        pfcUSA
    End Enum

#End Region
#Region "Display Areas"

    ''' <summary>
    ''' Twenty-one members take 0 to 20 in declaration order, from QuakeID = 0 to Revised = 20. Any
    ''' insertion shifts everything below it; for example, a new member placed before Latitude would
    ''' move Latitude from 5 to 6 and Revised to 21.
    ''' </summary>
    Public Enum DisplayCols As Integer
            QuakeID
            NetworkSource
            FileSource
            Version
            DateTimeAsString
            Latitude
            Longitude
            Magnitude
            MagType
            Energy
            NumReportingStations
            Depth
            Location
            SeismicRegion
            SeismicArea
            SeismicSubArea
            SeismicLocality
            FeltFlag
            Status
            uniqueID
            Revised
        End Enum

#End Region
#Region "Operational Modes"

    ''' <summary>
    ''' The values start at 1, not 0, so a variable of this type left at its default of 0 matches
    ''' neither dimNormal nor dimProSQL. A test such as "= dimNormal" is then false even though no
    ''' mode was chosen.
    ''' </summary>
    Public Enum QVSDataImportMode As Integer
            dimNormal = 1
            dimProSQL = 2
        End Enum

        ''' <summary>
        ''' The values are fixed at 1 to 3, so adding or reordering members does not change them. As
        ''' with the import mode, the default value 0 names no mode.
        ''' </summary>
        Public Enum QVSOperationalMode As Integer
            modeQVSProg = 1
            modeQVSServ = 2
            DBBulkImport = 3
        End Enum

        ''' <summary>
        ''' Implicit values are used here, so provUSGS = 0, provEMSC = 1 and provGFZ = 2. Because
        ''' provUSGS is 0, an unassigned providerCode reads as provUSGS.
        ''' </summary>
        Public Enum providerCode As Integer
            provUSGS
            provEMSC
            provGFZ
        End Enum

    ''' <summary>
    ''' ctForumCode through ctELCDataCreation take 0 to 5 implicitly. ctUpdateBlogTable is pinned at
    ''' 50, so new members after ctELCDataCreation leave it alone. A run of 45 more implicit members
    ''' would reach 50 and give two names one value, which the language accepts without error.
    ''' </summary>
    Public Enum QVSCallTypeEnum As Integer
            ctForumCode
            ctBlogFrontBlock
            ctBlogFrontLine
            ctPostToBlog
            ctPostTemporaryToBlog
            ctELCDataCreation
            ctUpdateBlogTable = 50
        End Enum

#End Region
#End Region

#Region "Error Reporting"


    ''' <summary>
    ''' Dim uses an pre-existing collection to pick out descriptions
    ''' </summary>
    Public Enum ErrorCode As Integer
        ''' <summary>
        ''' Both codes have explicit values, so neither depends on its position. An ErrorCode
        ''' holding 0 matches neither member.
        ''' </summary>
        ecGeneralFailure = 112
        ecConnectionNotValid = 60000
    End Enum

#End Region

#Region "XML Parameter Types"

    ''' <summary>
    ''' Types of data read in from the parameter table
    ''' </summary>
    ''' <remarks>Sernd as Integer values</remarks>
    Public Enum ParamDataTypes As Integer
    ''' <summary>
    ''' Normal user area integer
    ''' </summary>
    usrInteger = 1
    ''' <summary>
    ''' Normal user area decimal (single) value
    ''' </summary>
    usrDecimal = 2
    ''' <summary>
    ''' Normal user area boolean (true/false) value
    ''' </summary>
    usrBoolean = 3
    ''' <summary>
    ''' Normal user area date-time value
    ''' </summary>
    usrDateTime = 4
    ''' <summary>
    ''' Normal user area string value
    ''' </summary>
    usrString = 5
    ''' <summary>
    ''' System area integer
    ''' </summary>
    sysInteger = 11
    ''' <summary>
    ''' System area decimal (single) value
    ''' </summary>
    sysDecimal = 12
    ''' <summary>
    ''' System area boolean (true/false) value
    ''' </summary>
    sysBoolean = 13
    ''' <summary>
    ''' System area date-time value
    ''' </summary>
    sysDateTime = 14
    ''' <summary>
    ''' System area string value
    ''' </summary>
    sysString = 15
End Enum

#End Region

    ''' <summary>
    ''' The four modes carry explicit values 0 to 3. lpmDoNothing is 0, so an unassigned variable of
    ''' this type behaves as that mode.
    ''' </summary>
    Public Enum MapperLocationParseEnum As Integer
    ''' <summary>
    ''' Do absolutely nothing when the physical locations are populated
    ''' </summary>
    lpmDoNothing = 0
    ''' <summary>
    ''' Only complete locations where left blank - do not re-process existing entries
    ''' </summary>
    lpmFillMissing = 1
    ''' <summary>
    ''' Use correct procedure on all locations (changes existing entries)
    ''' </summary>
    lpmOverwrite = 2
    ''' <summary>
    ''' Value 3 follows lpmOverwrite's 2, so the modes cover 0 to 3 with no gap.
    ''' </summary>
    lpmCreateNFill = 3


End Enum

    ''' <summary>
    ''' stBaseDisplayFields has no initializer and, as the first member, is 0; stNewRecordInsert is
    ''' pinned at 1. After that the values jump in bands that follow the names: 5 to 7 for
    ''' revisions, 10 to 16 for insert, delete and edit statements, 50 to 52 for existence checks
    ''' and ID updates, 100 and 110 for locations, and 500 for the table name.
    ''' </summary>
    Public Enum SQLTextID As Integer
            stBaseDisplayFields
            stNewRecordInsert = 1
            stRevisionsDisplayOriginal = 5 '// Ignore control character values 2,3,4
            stRevisionsDisplayRevisions = 6
            stRevisionInsert = 7
            stDeletedDataInsertFromQuakeDataAutoID = 10
            stDeletedDataInsertFromQuakeDataQuakeID = 11
            stDeleteDataInQuakeDataAutoID = 12
            stDeleteDataInQuakeDataQuakeID = 13
            stEditQuakeDetails = 14
            stSTDInsertTempData = 15
            stInsertANSSCSV = 16
            ''' <summary>
            ''' Each value from here on is explicit, so inserting a member earlier in the list
            ''' cannot shift it. Only the first member relies on implicit numbering.
            ''' </summary>
            stQuakeExists = 50
            stQuakeExistsFuzzy = 51
            stUpdateQuakeID = 52
            stLocationsOnlyList = 100
            stLocationsGet = 110
            stTableNameOnly = 500
        End Enum


#Region "Settings Enums"

#Region "Data Values"

    ''' <summary>
    ''' The six members take 0 to 5 in the order of the SI prefixes they are named after: scaleKilo
    ''' = 0, scaleMega = 1 and so on up to scaleExa = 5.
    ''' </summary>
    Public Enum analysisScaleFactor As Integer
        scaleKilo
        scaleMega
        scaleGiga
        scaleTera
        scalePeta
        scaleExa
    End Enum

#End Region
#End Region

#Region "Report Presentation"

    ''' <summary>
    ''' Types of data returned in pre-aggregated magnitude profiles
    ''' </summary>
    Public Enum MagProfileReportPeriods As Integer
    ''' <summary>
    ''' The period values are 0, 1, 3, 4 and 7, not contiguous. A counting loop from 0 to 7 would
    ''' visit 2, 5 and 6, which name no member. Enum.GetValues on this type returns only the five
    ''' defined values.
    ''' </summary>
    prpDay = 0
    prpWeek = 1
    prpMonth = 3
    prpLunarMonth = 4
    prpYear = 7
End Enum

    ''' <summary>
    ''' With no As clause the underlying type is Integer. The members take 0 to 42 implicitly, from
    ''' ijpBaseurl = 0 through ijpScrapeseek4 = 21 to ijpClassName = 42. ijpAllItems is pinned at
    ''' 100 so it stays apart from that run as members are added.
    ''' </summary>
    Public Enum ImageJobParams
        ijpBaseurl
        ijpStarthour
        ijpEndhour
        ijpSourcefile
        ijpLapsetime
        ijpAdvDelay
        ijpSourceOffset
        ijpTargetOffset
        ijpDayMode
        ijpDayInterval
        ijpInitialised
        ijpOutputfolder
        ijpCopyFolder
        ijpPrefix
        ijpPrefix2
        ijpSuffix
        ijpScrapeimages
        ijpSecondaryurl
        ijpScrapeseek1
        ijpScrapeseek2
        ijpScrapeseek3
        ijpScrapeseek4
        ijpScrapetype
        ijpSuspended
        ijpTempscrapefile
        ijpUrlcontainsfile
        ijpUrlscrapeneeded
        ijpUsesrcdates
        ijpDatedFile
        ijpDatedFolder
        ijpUseTargetDates
        ijpDatedTargetFile
        ijpDatedTargetFolder
        ijpSeismoImage
        ijpImageProvider
        ijpSeisStation
        ijpSeisNetwork
        ijpSeisLocation
        ijpSeisChannel
        ijpSeisDaysBehind
        ijpSeisIrisHeight
        ijpSeisIrisWidth
        ijpClassName
        ijpAllItems = 100
    End Enum

    ''' <summary>
    ''' The members number implicitly from djpAddDays = 0. For example, djpSeek0 is 15, djpSeek9 is
    ''' 24 and djpZipType is 29. The trailing comments do not affect the values.
    ''' </summary>
    Public Enum DataJobParams
    djpAddDays               '// No of days to add from/subtract to
    djpBaseURL               '// Base URL for download
    djpDatedDownload         '// Day specific filenames for download (else one file)
    djpDateFormat            '// Format for displaying dates
    djpIncomingFileName      '// Name of download file (if not dated)
    djpIncomingName          '// Download File
    djpIncomingExtension     '// Download File Extension
    djpPartFormat1           '// First date part format
    djpPartFormat2           '// Second date part format
    djpPartFormat3           '// Third date part format
    djpInitialised           '// Job is initialised
    djpMasterJob             '// The Parent job name
    djpOutputFolder          '// Storage location of files to be processed
    djpPhysicalFile          '// Top/only filename (with extension)
    djpSecondaryURL          '// Used in pre-scrape (where direct access is not available)
    djpSeek0                 '// Used in pre-scrape - line to find start of sought section
    djpSeek1                 '// Used in pre-scrape - start of sought entry
    djpSeek2                 '// Used in pre-scrape - end of sought section
    djpSeek3                 '// Used in pre-scrape - end of sought entry
    djpSeek4                 '// Used in pre-scrape - link to second file
    djpSeek5                 '// Unused
    djpSeek6                 '// Unused
    djpSeek7                 '// Unused
    djpSeek8                 '// Unused
    djpSeek9                 '// Unused
    djpSeekTerminator        '// Unused
    djpStoreUnzipAs          '// Rename (and copy) unzipped files to this name
    djpSuspended             '// Disable processing of individual tasks
    djpZippedFile            '// Name of Zipped file in download
    djpZipType               '// Type of Zip action

    ''' <summary>
    ''' The blank line above does not restart numbering. This member is 30, one after djpZipType's
    ''' 29, and djpJobTicks is 31.
    ''' </summary>
    djpIgnoreInClassList     '// Bollean - True = do not allow as a namebase
    djpJobTicks

    ''' <summary>
    ''' Pinned at 100, so it stays separate from the implicit run, which currently ends at 31.
    ''' </summary>
    djpAllItems = 100
End Enum

    ''' <summary>
    ''' The five formats take 0 to 4, so mmfCSV is both the first format and the default of an
    ''' unassigned variable.
    ''' </summary>
    Public Enum MMFileFormats As Integer
        mmfCSV
        mmfTAB
        mmfFIXED
        mmfKML
        mmfPROG
    End Enum

    ''' <summary>
    ''' mmoIFrame = 0, mmoWordpress = 1 and mmoGEarth = 2, by position.
    ''' </summary>
    Public Enum MMOutStyle As Integer
        mmoIFrame
        mmoWordpress
        mmoGEarth
    End Enum

    ''' <summary>
    ''' Every member has an explicit Integer value, and the banner comments group them into numeric
    ''' bands. Source order therefore carries no meaning: baseGFZP = 4550 is listed after
    ''' mainProvider = 4600, and FEG_ConvertToUpper = 14010 after the 30500 page placings. The
    ''' language does not reject two names with the same value, so a new member's number has to be
    ''' checked against the whole list, not just its neighbours. No member is 0.
    ''' </summary>
    Public Enum PValues
        '========================================
        '   Audio Area
        '========================================
        audioDefaultAmplitude = 10
        ''' <summary>
        ''' Within the audio band the values step by 5 from 10 to 45, and then jump to 60 for the
        ''' sample-rate warning.
        ''' </summary>
        audioDefaultEchoOffset = 15
        audioDefaultSampleRate = 20
        audioAutoWave = 25
        audioGraphing = 30
        audioDeleteTempFiles = 35
        audioLastAmplitude = 40
        audioLastSampleRate = 45
        audioLowSampleRateWarning = 60
        '========================================
        '   Files Area
        '========================================
        filesANSSFilesLocation = 110
        filesCSVFilesLocation = 115
        filesArchiveLocation = 120
        filesDumpLocation = 125
        filesDefaultSeismoFolder = 130
        filesDefaultWaveFolder = 135
        filesDefaultPlotFolder = 140
        filesDefaultDataDownloadDays = 160
        filesLastCamSnapFolder = 180
        filesLastPlotStore = 181
        filesLastViewerFolder = 182
        filesLastViewerFolderJobs = 183
        filesLastSeismoFolder = 184
        filesLastWaveFolder = 185
        '========================================
        '   Numeric Area
        '========================================
        numsLastANSSIDForDate = 200
        numsLastANSSImportDate = 210
        numsLastCalcDP = 260
        '========================================
        '   GE Area
        '========================================
        geTargetHeight = 300
        geTargetHeightTilted = 310
        '========================================
        '   No Ask Area
        '========================================
        noaskDMMAdded = 400
        noaskSingleFileImport = 405
        noaskANSS = 450
        '========================================
        '   Analysis Tools Area
        '========================================
        atsImageTool = 499
        '========================================
        '   Slide Show Area
        '========================================
        slideLoopShows = 530
        slideResetToZero = 540
        slideResizeToPic = 550
        slideTimerInterval = 560
        '========================================
        '   Generic Area
        '========================================
        genAutoRefreshDisplay = 600
        genDisplayGE = 605
        genDefaultDisplayMag = 610
        genDefaultMagPlaces = 615
        genMultiSelectMode = 620
        ''' <summary>
        ''' The provider-day settings take consecutive values 630 to 633 in the order USGS, EMSC,
        ''' NEWZ, GFZP.
        ''' </summary>
        genProviderDaysUSGS = 630
        genProviderDaysEMSC = 631
        genProviderDaysNEWZ = 632
        genProviderDaysGFZP = 633
        genLocationStyle = 635
        ''' <summary>
        ''' The per-provider location styles follow genLocationStyle's 635 consecutively: USGS =
        ''' 636, NZ = 637, EMSC = 638, AUST = 639, GFZ = 640.
        ''' </summary>
        genLocStyleUSGS = 636
        genLocStyleNZ = 637
        genLocStyleEMSC = 638
        genLocStyleAUST = 639
        genLocStyleGFZ = 640
        genSeismicRegionGL = 645
        genWarnIfExists = 650
        genDeleteAfterImport = 660
        genDownloadOnImport = 670
        genNoAutoDownload = 680
        genSelectLimit = 685
        genRenameMoveAction = 690
        genSaveMultiFilters = 695
        genBrowserSelect = 700
        '========================================
        '   User Display Area
        '========================================
        userColumns = 800
        userCoordinatesFormat = 810
        userDepthFormat = 820
        userMagFormat = 830
        userTimeFormat = 840
        userCSVTimeFormat = 841
        userCSVTimeActive = 842
        userCalcDP = 845
        userCurrentSkin = 850
        ''' <summary>
        ''' The skin slots step by 5: userSkinN = 855 + 5 × N, so userSkin1 = 860 and userSkin8 =
        ''' 855 + 40 = 895.
        ''' </summary>
        userSkin1 = 860
        userSkin2 = 865
        userSkin3 = 870
        userSkin4 = 875
        userSkin5 = 880
        userSkin6 = 885
        userSkin7 = 890
        userSkin8 = 895
        ''' <summary>
        ''' The magnitude entries end in their own number: userMagN = 900 + N, so userMag7 = 907.
        ''' The series starts at 4.
        ''' </summary>
        userMag4 = 904
        userMag5 = 905
        userMag6 = 906
        userMag7 = 907
        userMag8 = 908
        userMag9 = 909
        userDotMode = 920
        '========================================
        '   Provider Download IDs Area
        '========================================
        userID_USGS = 950
        ''' <summary>
        ''' The download IDs run consecutively from userID_USGS = 950 but skip 954, so userID_GRNOA
        ''' is 955 and userID_TAIW ends the run at 961.
        ''' </summary>
        userID_EMSC = 951
        userID_NEWZ = 952
        userID_ICE = 953
        userID_GRNOA = 955
        userID_IRAN = 956
        userID_NRCAN = 957
        userID_JMA = 958
        userID_BGS = 959
        userID_GFZ = 960
        userID_TAIW = 961
        '========================================
        '   Form Picture Area
        '========================================
        mainBackgroundOn = 1000
        mainBackgroundImage = 1010
        mainImageLayout = 1020
        '========================================
        '   TSPlot Area
        '========================================
        tsplotDisplayOpt = 2100
        tsplotDemean = 2101
        tsplotFilter = 2102
        tsplotLowFilt = 2103
        tsplotHighFilt = 2104
        tsplotScale = 2105
        tsplotScaleValue = 2106
        tsplotWidth = 2107
        tsplotHeight = 2108
        tsplotAntiAlias = 2109
        tsplotBandPass = 2110
        '========================================
        '   TSAudio Area
        '========================================
        tsaudioOutputOpt = 2120
        tsaudioDemean = 2121
        tsaudioFilter = 2122
        tsaudioLowFilt = 2123
        tsaudioHighFilt = 2124
        tsaudioScale = 2125
        tsaudioScaleValue = 2126
        tsaudioHzrate = 2127
        tsaudioBandPass = 2130
        '========================================
        '   TSData Area
        '========================================
        tsdataOutputOpt = 2140
        tsdataDemean = 2141
        tsdataFilter = 2142
        tsdataLowFilt = 2143
        tsdataHighFilt = 2144
        tsdataScale = 2145
        tsdataScaleValue = 2146
        tsdataBandPass = 2150
        '========================================
        '   Web Images and Thumbnails Area
        '========================================
        webiHeight = 2160
        webiWidth = 2161
        webiSValue = 2162
        webiThumbsScale = 2163
        '========================================
        '   Lite Displays Area
        '========================================
        liteUSGS = 2201
        liteUSList = 2202
        liteUSFEStyle = 2203
        liteUSCols = 2204
        liteEMSC = 2211
        liteEMFEStyle = 2212
        liteEMDays = 2213
        liteEMCols = 2214
        liteChoice1 = 2220
        liteC1Show = 2221
        liteC1FEStyle = 2222
        liteC1Days = 2223
        liteC1Cols = 2224
        liteChoice2 = 2230
        liteC2Show = 2231
        liteC2FEStyle = 2232
        liteC2Days = 2233
        liteC2Cols = 2234
        liteDisplayTab = 2240
        liteRefreshInterval = 2242
        '========================================
        '   Local Times Area (Application Cached)
        '========================================
        timeNZTimeZoneInUse = 2320
        timeNZSTTimeOffSetFromUTC = 2321
        timeNZDTTimeOffSetFromUTC = 2322
        timeNZDTBegins = 2323
        timeNZDTEnds = 2324
        timeUseNZDT = 2325
        '========================================
        '   System Visibility Modes
        '========================================
        niedVisible = 2999
        '========================================
        '   Browsers Area
        '========================================
        brwsr01 = 3000
        ''' <summary>
        ''' Browser slots follow brwsrNN = 2999 + NN, so brwsr01 = 3000 and brwsr10 = 3009.
        ''' brwsrSession takes the next value, 3010.
        ''' </summary>
        brwsr02 = 3001
        brwsr03 = 3002
        brwsr04 = 3003
        brwsr05 = 3004
        brwsr06 = 3005
        brwsr07 = 3006
        brwsr08 = 3007
        brwsr09 = 3008
        brwsr10 = 3009
        brwsrSession = 3010
        '========================================
        '   Help Area
        '========================================
        helpLocal = 3100
        helpLocationLocal = 3110
        '========================================
        '   Plotting Area
        '========================================
        plotTabName01 = 4001
        ''' <summary>
        ''' Tab names follow plotTabNameNN = 4000 + NN, so plotTabName04 = 4004. The IRIS and other
        ''' prefixes start at 4010.
        ''' </summary>
        plotTabName02 = 4002
        plotTabName03 = 4003
        plotTabName04 = 4004

        plotIRISWebiPrefix = 4010
        plotIRISAltWebiPrefix = 4012
        plotIRISBUDSeedPrefix = 4015
        plotIRISUSRASeedPrefix = 4020
        plotIRISQQWebSite = 4025
        plotIRISStationMonitorsBase = 4026
        plotIRISMdaBase = 4027
        plotIRISMDAReatime = 4030
        plotNZDDrumPrefix = 4040
        plotLISSPrefix = 4050
        '========================================
        '   Web Based ANSS Base URL
        '========================================
        baseUSGS = 4500
        baseEMSC = 4505
        baseGNTNZ = 4510
        baseAUST = 4515
        '========================================
        '   Current ANSS Provider to Catalogue
        '========================================
        mainProvider = 4600
        '========================================
        '   Other Web Based ANSS Base URL
        '========================================
        baseGFZP = 4550
        '========================================
        '   Quality Control
        '========================================
        qdcDataFile = 4820
        '========================================
        '   Blogging Area
        '========================================
        blogPrimaryMailServer = 5000
        blogSecondaryMailServer = 5002
        '========= Blog 01
        blog01MailFrom = 5010
        ''' <summary>
        ''' Each numbered blog slot uses 5000 + 10 × NN as its base, with fixed offsets: MailFrom
        ''' +0, Name +1, MailTo +2, MediaPref +3, Server +4. For example, blog07Server is 5000 + 70
        ''' + 4 = 5074, and slot 10 ends at 5104.
        ''' </summary>
        blog01Name = 5011
        blog01MailTo = 5012
        blog01MediaPref = 5013
        blog01Server = 5014
        '========= Blog 02
        blog02MailFrom = 5020
        blog02Name = 5021
        blog02MailTo = 5022
        blog02MediaPref = 5023
        blog02Server = 5024
        '========= Blog 03
        blog03MailFrom = 5030
        blog03Name = 5031
        blog03MailTo = 5032
        blog03MediaPref = 5033
        blog03Server = 5034
        '========= Blog 04
        blog04MailFrom = 5040
        blog04Name = 5041
        blog04MailTo = 5042
        blog04MediaPref = 5043
        blog04Server = 5044
        '========= Blog 05
        blog05MailFrom = 5050
        blog05Name = 5051
        blog05MailTo = 5052
        blog05MediaPref = 5053
        blog05Server = 5054
        '========= Blog 06
        blog06MailFrom = 5060
        blog06Name = 5061
        blog06MailTo = 5062
        blog06MediaPref = 5063
        blog06Server = 5064
        '========= Blog 07
        blog07MailFrom = 5070
        blog07Name = 5071
        blog07MailTo = 5072
        blog07MediaPref = 5073
        blog07Server = 5074
        '========= Blog 08
        blog08MailFrom = 5080
        blog08Name = 5081
        blog08MailTo = 5082
        blog08MediaPref = 5083
        blog08Server = 5084
        '========= Blog 09
        blog09MailFrom = 5090
        blog09Name = 5091
        blog09MailTo = 5092
        blog09MediaPref = 5093
        blog09Server = 5094
        '========= Blog 10
        blog10MailFrom = 5100
        blog10Name = 5101
        blog10MailTo = 5102
        blog10MediaPref = 5103
        blog10Server = 5104
        '========= Blog Creation and Update
        blogCreateTempPostUses = 5200
        blogAutomationBlogPostUses = 5202
        blogInfoSelectUses = 5210
        '========================================
        '   Blogging and Data Import Sequence Numbers (App Specific)
        '========================================
        zLastDeDupeQuake = 8050
        ''' <summary>
        ''' The sequence numbers come in pairs from 8055 onward, an ID-for-date value followed by
        ''' its import date, such as ICE at 8055/8056 and JMA at 8061/8062. The two de-dupe markers
        ''' sit before them at 8050 and 8052.
        ''' </summary>
        zLastDeDupeAutoID = 8052
        zLastICEIDForDate = 8055
        zLastICEImportDate = 8056
        zLastANSSIDForDate = 8057
        zLastANSSImportDate = 8058
        zLastChileIDForDate = 8059
        zLastChileImportDate = 8060
        zLastJMAIDForDate = 8061
        zLastJMAImportDate = 8062
        '========================================
        '   Service Options - "Z" value data sets are not configurable
        '========================================
        zservImmediateDataLaunch = 8900
        zservDataLapseTime = 8910
        zservImmediateImageLaunch = 8950
        '========================================
        '   Local Environment Area
        '========================================
        serverInstance = 10000
        ''' <summary>
        ''' The server settings take 10000 to 10016. The date and time format members step by 2 from
        ''' 10010, leaving odd values unused.
        ''' </summary>
        serverCatalogName = 10001
        serverType = 10002
        serverDateFormat = 10010
        serverDateCode = 10012
        serverDateTimeFormat = 10014
        serverDtTimeTSecsFormat = 10016

        startNoDataLaunchStartLite = 10030
        serverBackupLocn = 10045

        jobRevisionsLimiter = 10050

        jobStopOnError = 10190
        '========================================
        '   Import Variances Area
        '========================================
        varLatitudeInner = 10200
        ''' <summary>
        ''' Each variance group has ten fields spaced by 10 in a fixed order: latitude inner/outer,
        ''' longitude inner/outer, magnitude inner/outer, depth inner/outer, time inner/outer. The
        ''' unnumbered first group starts at 10200 and GrpN starts at 10100 + 100 × N. For example,
        ''' varDepthOuterGrp4 is 10500 + 70 = 10570.
        ''' </summary>
        varLatitudeOuter = 10210
        varLongitudeInner = 10220
        varLongitudeOuter = 10230
        varMagnitudeInner = 10240
        varMagnitudeOuter = 10250
        varDepthInner = 10260
        varDepthOuter = 10270
        varTimeInner = 10280
        varTimeOuter = 10290

        varLatInnerGrp2 = 10300
        varLatOuterGrp2 = 10310
        varLonInnerGrp2 = 10320
        varLonOuterGrp2 = 10330
        varMagInnerGrp2 = 10340
        varMagOuterGrp2 = 10350
        varDepthInnerGrp2 = 10360
        varDepthOuterGrp2 = 10370
        varTimeInnerGrp2 = 10380
        varTimeOuterGrp2 = 10390

        varLatInnerGrp3 = 10400
        varLatOuterGrp3 = 10410
        varLonInnerGrp3 = 10420
        varLonOuterGrp3 = 10430
        varMagInnerGrp3 = 10440
        varMagOuterGrp3 = 10450
        varDepthInnerGrp3 = 10460
        varDepthOuterGrp3 = 10470
        varTimeInnerGrp3 = 10480
        varTimeOuterGrp3 = 10490

        varLatInnerGrp4 = 10500
        varLatOuterGrp4 = 10510
        varLonInnerGrp4 = 10520
        varLonOuterGrp4 = 10530
        varMagInnerGrp4 = 10540
        varMagOuterGrp4 = 10550
        varDepthInnerGrp4 = 10560
        varDepthOuterGrp4 = 10570
        varTimeInnerGrp4 = 10580
        varTimeOuterGrp4 = 10590

        varLatInnerGrp5 = 10600
        varLatOuterGrp5 = 10610
        varLonInnerGrp5 = 10620
        varLonOuterGrp5 = 10630
        varMagInnerGrp5 = 10640
        varMagOuterGrp5 = 10650
        varDepthInnerGrp5 = 10660
        varDepthOuterGrp5 = 10670
        varTimeInnerGrp5 = 10680
        varTimeOuterGrp5 = 10690

        varUSGSVarGroup = 10951
        ''' <summary>
        ''' The per-provider variance-group selectors run 10951 to 10960 and skip 10955.
        ''' </summary>
        varEMSCVarGroup = 10952
        varNZVarGroup = 10953
        varICEVarGroup = 10954
        varGRNOAVarGroup = 10956
        varNRCANVarGroup = 10957
        varJMAVarGroup = 10958
        varBGSVarGroup = 10959
        varGFZVarGroup = 10960

        convIgnoreMagErr = 10990

        varProcessLocMismatch = 11100

        ''' <summary>
        ''' The diagnostics switches sit at 11900 to 11995. Their values leave room between entries,
        ''' so related flags can be added without renumbering.
        ''' </summary>
        diagsMode = 11900
        diagsPlotInfo = 11920
        diagsService = 11930
        diagsServiceImages = 11940

        diagsDataAssembler = 11990
        diagsBlogAlerts = 11995

        ''' <summary>
        ''' Listed after 11995 but valued at 11200 to 11211, which lies below the diagnostics band.
        ''' The explicit values, not the order here, decide where each member falls.
        ''' </summary>
        placeLocVariance = 11200
        placeLocVarIncrement = 11201
        placeAttempts = 11205
        placeDoNotUseNr = 11210
        placeAddCountry = 11211
        '========================================
        '   Report Files
        '========================================
        geoQuakeAnalysisPath = 12000
        geoReportsBase = 12100
        '========================================
        '   Event Images
        '========================================
        eventsBaseFolder = 13000
        eventsELCImages = 13010
        '========================================
        '   Blogging Modes
        '========================================
        blogCombinedOperationMode = 13100
        blogEMSCOpMode = 13110
        blogUSGSOpMode = 13120
        '========================================
        '   Mapping Variables
        '========================================
        geM1NotFelt = 30011
        ''' <summary>
        ''' The last digit equals the magnitude in the name. NotFelt is 30010 + N, ScaleNormal is
        ''' 30050 + N and ScaleHighlt is 30060 + N, so geM7ScaleHighlt = 30067. geUseScaling takes
        ''' 30050, the slot an N of 0 would use in the normal-scale series.
        ''' </summary>
        geM2NotFelt = 30012
        geM3NotFelt = 30013
        geM4NotFelt = 30014
        geM5NotFelt = 30015
        geM6NotFelt = 30016
        geM7NotFelt = 30017
        geM8NotFelt = 30018
        geM9NotFelt = 30019

        geUseScaling = 30050
        geM1ScaleNormal = 30051
        geM2ScaleNormal = 30052
        geM3ScaleNormal = 30053
        geM4ScaleNormal = 30054
        geM5ScaleNormal = 30055
        geM6ScaleNormal = 30056
        geM7ScaleNormal = 30057
        geM8ScaleNormal = 30058
        geM9ScaleNormal = 30059
        geM1ScaleHighlt = 30061
        geM2ScaleHighlt = 30062
        geM3ScaleHighlt = 30063
        geM4ScaleHighlt = 30064
        geM5ScaleHighlt = 30065
        geM6ScaleHighlt = 30066
        geM7ScaleHighlt = 30067
        geM8ScaleHighlt = 30068
        geM9ScaleHighlt = 30069
        '========================================
        '   Private/Public Page Placings (Site Specific)
        '========================================
        pppIconPrivateSide = 30500
        pppIconPublicSide = 30501
        pppKMLPrivateSide = 30505
        pppKMLPublicSide = 30506
        ''' <summary>
        ''' These three values, 14010 to 14030, are listed after the 30500 page placings but are
        ''' numerically lower. They do not collide with any other member shown.
        ''' </summary>
        FEG_ConvertToUpper = 14010
        FormerVersionParameter = 14020
        ModifyMedianUsgsLevel1 = 14030
        '// QVSDataClass import options; no seeded parameter, so the caller's default applies
        FEGLNEWChars = 11300
        ''' <summary>
        ''' This group steps by 10 from 11300 to 11380, nine members in all. It fits between the
        ''' place settings ending at 11211 and diagsMode at 11900.
        ''' </summary>
        EncodeNothingEvents = 11310
        TAIWDataImportFEGLDisplayOption = 11320
        TAIWDataImportFFLFlagsAllTsunamiEvents = 11330
        WorldWideEventMode = 11340
        LargeQuakeMode = 11350
        DoDownloadFiles = 11360
        ItemCodesLegacyFormat = 11370
        DoITCVS_Stores = 11380
    End Enum

    ''' <summary>
    ''' The seven positions take 0 to 6 implicitly, so pupBottomLeft = 0 is the default and
    ''' CenterScreen = 6.
    ''' </summary>
    Public Enum puPositions As Integer
    pupBottomLeft
    pupBottomRight
    pupMiddleBottom
    pupMiddleTop
    pupTopLeft
    pupTopRight
    CenterScreen
End Enum

    ''' <summary>
    ''' The list and plain grouped modes take 0 to 5 implicitly. The rolling modes restart at
    ''' explicit hundreds: 101 for month, 201 for quarter and 301 for year.
    ''' </summary>
    Public Enum AnalysisGroups As Integer
        agList
        agGrpdDay
        agGrpdWeek
        agGrpgMonth
        agGrpdQuarter
        agGrpdYear
        '// Group here - rolling
        agRollingMonthD = 101
        ''' <summary>
        ''' This member has no initializer, so it takes one more than the member before it, 102.
        ''' Likewise the quarter entries become 201, 202 and 203, and the year entries 301 to 304.
        ''' </summary>
        agRollingMonthW
        agRollingQuarterD = 201
        agRollingQuarterW
        agRollingQuarterM
        agRollingYearD = 301
        agRollingYearW
        agRollingYearM
        agRollingYearQ
    End Enum

#End Region

    ''' <summary>
    ''' ccmForm = 0, ccmMagnitude = 1 and ccmProviderID = 2, by position.
    ''' </summary>
    Public Enum ColourCreateMode As Integer
        ccmForm
    ccmMagnitude
    ccmProviderID
End Enum

End Class
