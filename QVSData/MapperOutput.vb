' Turns the comma-separated event records in MMapper.MMDataList into a KML document, and
' optionally packs it into a KMZ next to it. CreateMapperFile first loads the per-magnitude icon
' sets (StoreTaskIcons). AnalyseData then checks the column mappings, fills in place names, counts
' icon kinds and files each record into a date or magnitude band. Only after that does one of two
' writers produce the file: one with shared styles, one with an inline style on each placemark.
' Both writers share one StreamWriter and the CurrentRecord array, and each record line is split
' into that array before WritePlacemark, ParseText and CreateInLineStyle read it. Column ordinals
' are cached in fields that start at -1 and are looked up on first need; shared styles must be
' written before any placemark, because GetMappingStyle sets the StyleMapCode that placemarks use.
Imports System.Text
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports MireZa
Imports QVSConfiguration
Imports QVSData.QVSFunctions


''' <summary>
''' Run state builds up in this instance: icon sets, bands, field errors and cached column ordinals
''' are filled by the methods below, and no method here clears them. A second CreateMapperFile call
''' on the same instance therefore starts from what the first call left behind.
''' </summary>
Public Class MapperOutput
    Inherits Object

#Region "Class Globals"

    ''' <summary>
    ''' Icon sets keyed "M1" to "M9", each with PLAIN, FELT, INFO and COMBO markers. StoreTaskIcons
    ''' fills them, AnalyseData counts records against them, CreateGoogleEarthStyles emits styles
    ''' for the counted markers, and WritePlacemark and CreateInLineStyle read their links and style
    ''' codes.
    ''' </summary>
    Dim iSets As New IconSets
    ''' <summary>
    ''' The one output writer shared by every write routine. OpenOutput creates it and CloseOutput
    ''' flushes and closes it; the routines called in between append to it in call order, so the
    ''' nesting of the KML elements depends entirely on that call order.
    ''' </summary>
    Dim m_swOut As System.IO.StreamWriter = Nothing
    ''' <summary>
    ''' Set by OpenOutput. The header, document, overlay and footer writers check it and write
    ''' nothing while it is False; OFE, WritePlacemark and CloseFolderElement write without checking
    ''' and depend on being called only after OpenOutput succeeded.
    ''' </summary>
    Dim m_bswOutIsOpen As Boolean = False
    ''' <summary>
    ''' Set by StoreTaskIcons when MMData.IconsFromFile is True, the case in which no icon scheme is
    ''' loaded into iSets.
    ''' </summary>
    Dim m_bInFileIcons As Boolean = False

    ''' <summary>
    ''' Fields of the record being processed, made by splitting a data line at every comma. Each
    ''' loop overwrites it before use, and ParseText, CreateInLineStyle and the flag checks in
    ''' WritePlacemark index it by the column ordinals below.
    ''' </summary>
    Dim CurrentRecord() As String

    ''' <summary>
    ''' Column ordinals for mapped elements. -1 means not looked up yet: ParseText, WritePlacemark
    ''' and CreateInLineStyle call FindElementFieldOrdinal on first need and keep the result. Every
    ''' lookup sits behind a test for a value above -2, so -2 or below turns that element's handling
    ''' off. AnalyseData sets several of these early.
    ''' </summary>
    Dim m_intDeathsCol As Integer = -1
    Dim m_intDepthCol As Integer = -1
    Dim m_intDisplacedCol As Integer = -1
    Dim m_intEconCostCol As Integer = -1
    Dim m_intEventDateCol As Integer = -1
    Dim m_intEventDateTimeCol As Integer = -1
    Dim m_intEventDayCol As Integer = -1
    Dim m_intEventHourCol As Integer = -1
    Dim m_intEventIDCol As Integer = -1
    Dim m_intEventMinuteCol As Integer = -1
    Dim m_intEventMonthCol As Integer = -1
    Dim m_intEventSecondsCol As Integer = -1
    Dim m_intEventTimeCol As Integer = -1
    Dim m_intEventYearCol As Integer = -1
    Dim m_intFeltCol As Integer = -1
    Dim m_intIconFieldCol As Integer = -1
    Dim m_intInfoFlagCol As Integer = -1
    Dim m_intInjuredCol As Integer = -1
    Dim m_intLatitudeCol As Integer = -1
    Dim m_intLongitudeCol As Integer = -1
    Dim m_intMag1EnergyCol As Integer = -1
    Dim m_intMag1RevisedFlagCol As Integer = -1
    Dim m_intMag1SourceCol As Integer = -1
    Dim m_intMag1StationsCol As Integer = -1
    Dim m_intMag1TypeCol As Integer = -1
    Dim m_intMag1VersionCol As Integer = -1
    Dim m_intMag2EnergyCol As Integer = -1
    Dim m_intMag2RevisedFlagCol As Integer = -1
    Dim m_intMag2SourceCol As Integer = -1
    Dim m_intMag2StationsCol As Integer = -1
    Dim m_intMag2TypeCol As Integer = -1
    Dim m_intMag2VersionCol As Integer = -1
    Dim m_intMag3EnergyCol As Integer = -1
    Dim m_intMag3RevisedFlagCol As Integer = -1
    Dim m_intMag3SourceCol As Integer = -1
    Dim m_intMag3StationsCol As Integer = -1
    Dim m_intMag3TypeCol As Integer = -1
    Dim m_intMag3VersionCol As Integer = -1
    Dim m_intMag4EnergyCol As Integer = -1
    Dim m_intMag4RevisedFlagCol As Integer = -1
    Dim m_intMag4SourceCol As Integer = -1
    Dim m_intMag4StationsCol As Integer = -1
    Dim m_intMag4TypeCol As Integer = -1
    Dim m_intMag4VersionCol As Integer = -1
    Dim m_intMag5EnergyCol As Integer = -1
    Dim m_intMag5RevisedFlagCol As Integer = -1
    Dim m_intMag5SourceCol As Integer = -1
    Dim m_intMag5StationsCol As Integer = -1
    Dim m_intMag5TypeCol As Integer = -1
    Dim m_intMag5VersionCol As Integer = -1
    Dim m_intMagnitude1Col As Integer = -1
    Dim m_intMagnitude2Col As Integer = -1
    Dim m_intMagnitude3Col As Integer = -1
    Dim m_intMagnitude4Col As Integer = -1
    Dim m_intMagnitude5Col As Integer = -1
    Dim m_intOtherInfo1Col As Integer = -1
    Dim m_intOtherInfo2Col As Integer = -1
    Dim m_intPlaceCol As Integer = -1
    ''' <summary>
    ''' Ordinals of the {FELT} and {INFO} columns, read only in AnalyseData's counting loop.
    ''' AnalyseData assigns both before that loop, so the starting 0 is never used; a negative
    ''' result means every record counts as not felt or as having no info.
    ''' </summary>
    Dim m_feltCol As Integer = 0
    Dim m_infoCol As Integer = 0

    ''' <summary>
    ''' True when every record goes into one folder. AnalyseData sets it from the folder creation
    ''' code and uses it to skip band filing; the writers choose their folders from
    ''' FolderCreationCode, which AnalyseData rewrites to "&lt;Only one folder&gt;" in the same
    ''' cases.
    ''' </summary>
    Dim m_bSingleFolder As Boolean = False
    ''' <summary>
    ''' Set by CreateGoogleMapsFile when it opens an outer folder around the band folders, so that
    ''' exactly one extra CloseFolderElement is written before the overlay and the end of the
    ''' document.
    ''' </summary>
    Dim m_bMapsRootFolderCreated As Boolean = False

    ''' <summary>
    ''' Messages from the band check, CheckTextFieldMaps, the magnitude check and the location
    ''' checks. Each message comes with a failed analysis, and CreateMapperFile then writes them all
    ''' to fielderrors.txt.
    ''' </summary>
    Dim listFieldErrs As New List(Of String)
    ''' <summary>
    ''' Band collections built in AnalyseData: classDateBands only for {DATE} and classMagBands only
    ''' for {MAGBAND}. Each band keeps the record lines filed into it, and the writers enumerate the
    ''' bands to make one folder per band.
    ''' </summary>
    Dim classDateBands As dateBands
    Dim classMagBands As MagBands

    Dim m_listAllElements As New List(Of String)

    ''' <summary>
    ''' Marker keys within each icon set. A record with neither a felt nor an info flag uses PLAIN,
    ''' felt only uses FELT, info only uses INFO, and both use COMBO. GetMappingStyle receives the
    ''' lower-case form for its style ids and upper-cases it to reach the marker.
    ''' </summary>
    Private Const PLAIN_DATA As String = "PLAIN"
    Private Const FELT_DATA As String = "FELT"
    Private Const INFO_DATA As String = "INFO"
    Private Const COMBO_DATA As String = "COMBO"

#End Region

    Public Sub New()

        MyBase.New()


    End Sub

#Region "Create File"

    ''' <summary>
    ''' Entry point. Returns False when the field mapping checks fail or the output file could not
    ''' be created. In the first case no KML is written and fielderrors.txt is replaced with the
    ''' current messages. Failures while zipping do not change the return value.
    ''' </summary>
    Friend Function CreateMapperFile() As Boolean

        Dim bRetVal As Boolean = True

        ' The icon sets must be loaded before AnalyseData runs, because its record loop increments
        ' the PLAIN, FELT, INFO or COMBO counter of set "M" plus the floored magnitude. Those
        ' counts later decide which shared styles are written.
        StoreTaskIcons()

        ' On failure OpenOutput is never called, so no KML is written and MMOutputKMLZFile keeps
        ' whatever value it already had.
        If AnalyseData() = False Then
            bRetVal = False
            Dim writeErrs As New StreamWriter(MGeneral.Config.ApplicationDataFolder & "\fielderrors.txt", False)

            ' One message per line, in the order the checks added them.
            For Each aErr As String In listFieldErrs
                writeErrs.WriteLine(aErr)
            Next

            writeErrs.Close()
            Return bRetVal
        End If

        ' Any output style other than mmoGEarth falls through to the inline-style writer.
        Select Case MMapper.MMData.MapOutputStyle
            ' mmoGEarth gets shared styles that each placemark refers to through a styleUrl.
            Case EnumSets.MMOutStyle.mmoGEarth
                Call CreateGoogleEarthFile()
            Case Else
                Call CreateGoogleMapsFile()
        End Select
        ' OpenOutput clears MMOutputKMLZFile when the output file could not be created.
        If MMapper.MMOutputKMLZFile = "" Then bRetVal = False

        Return bRetVal
    End Function

    ''' <summary>
    ''' Checks the field mappings and prepares the data for writing, in this order: choose banding
    ''' from FolderCreationCode and create the band keys; check the placeholders in seven user
    ''' texts; require a {MAG1} column; check the location columns for the parse mode; then make one
    ''' pass over the records to fill place names, count icon kinds and file each line into its
    ''' band. Each stage runs only when the ones before it passed. Returns False on any mapping
    ''' problem, with the reasons in listFieldErrs.
    ''' </summary>
    Private Function AnalyseData() As Boolean

        Dim m_bAnlayseOK As Boolean = True
        Dim classGeoDat As MireZa.MireZa = Nothing

        Dim dLine As DateTime
        Dim intMagVal As Integer = 0
        Dim bLineColored As Boolean = False
        Dim bDoDateBands As Boolean = False
        Dim bDoMagBands As Boolean = False
        ' Stays -2 until a single date column is chosen. It remains -2 when dates come from
        ' separate year, month and day columns, and in that case it is never read.
        Dim intDateColForBand As Integer = -2
        Dim listTestDateData As New List(Of String)
        Dim listDates As New List(Of String)
        Dim listTaskMags As New List(Of Integer)
        Dim strTestDateVal As String = ""
        Dim bFeltTextFound As Boolean = False
        Dim listNewRecords As New List(Of String)
        Dim geo As GeoDat = Nothing
        Dim sNewRecord As String = ""



        ' Collects each distinct date once and returns the dates sorted. It is used only in the
        ' {DATE} case, to create every date band before any record is filed.
        Dim d As dsDateSorter

        'Deal with the banding first
        Select Case MMapper.MMData.FolderCreationCode
            ' Date banding has three outcomes: a whole-date column ({EVDATE}, or else
            ' {EVDATETIME}), a date assembled from {EVYEAR}, {EVMONTH} and {EVDAY}, or a fall back
            ' to one folder when neither source is mapped.
            Case "{DATE}"
                'Query the column collection for EVDATE or EVDATETIME columns
                listTestDateData = MMapper.MapCols.ReturnDateElements
                If listTestDateData.Contains("{EVDATE}") Or _
                           listTestDateData.Contains("{EVDATETIME}") Then
                    ''Found as expected
                    bDoDateBands = True
                    ' {EVDATE} wins when both are mapped; {EVDATETIME} is looked up only when
                    ' {EVDATE} has no column.
                    m_intEventDateCol = MMapper.MapCols.FindElementFieldOrdinal("{EVDATE}")
                    If m_intEventDateCol < 0 Then
                        m_intEventDateTimeCol = MMapper.MapCols.FindElementFieldOrdinal("{EVDATETIME}")
                        intDateColForBand = m_intEventDateTimeCol
                    Else
                        intDateColForBand = m_intEventDateCol
                    End If

                    'Date version can be used
                ElseIf listTestDateData.Contains("{EVDAY}") AndAlso listTestDateData.Contains("{EVMONTH}") AndAlso _
                       listTestDateData.Contains("{EVYEAR}") Then
                    ' In this branch bDoMagBands only signals that the date is assembled from
                    ' three columns. Banding is still by date, and both the collecting pass and
                    ' the filing pass build the same "year-month-day" text from those columns.
                    bDoDateBands = False
                    bDoMagBands = True
                    'Identify the columns
                    m_intEventDayCol = MMapper.MapCols.FindElementFieldOrdinal("{EVDAY}")
                    m_intEventMonthCol = MMapper.MapCols.FindElementFieldOrdinal("{EVMONTH}")
                    m_intEventYearCol = MMapper.MapCols.FindElementFieldOrdinal("{EVYEAR}")

                Else
                    'No date elements found, convert to single folder
                    MMapper.MMData.FolderCreationCode = "<Only one folder>"
                    bDoDateBands = False
                    bDoMagBands = False
                    m_bSingleFolder = True
                End If
                ' Either date source leads here. When neither flag is set, the Else leg repeats
                ' the single-folder settings.
                If bDoDateBands OrElse bDoMagBands Then
                    'Set up the date bands class
                    classDateBands = New DateBands()
                    ' Cleared explicitly, because a date source was found and records will be
                    ' filed into date bands.
                    m_bSingleFolder = False
                    'Need to derive the dates first, in folder creation order
                    d = New dsDateSorter
                    ' First pass over all records. It only collects dates, so every band exists
                    ' before the record loop further down files lines into them by the same date
                    ' text.
                    For Each sLine As String In MMapper.MMDataList
                        Me.CurrentRecord = sLine.Split(",")
                        If bDoDateBands = False Then
                            ' The parts are joined exactly as stored, without padding. For example
                            ' year Y, month "3" and day "5" give "Y-3-5". The filing pass parses
                            ' this same text with CDate, so both passes must build it the same
                            ' way.
                            strTestDateVal = Me.CurrentRecord(m_intEventYearCol) & "-" & Me.CurrentRecord(m_intEventMonthCol) & _
                                "-" & Me.CurrentRecord(m_intEventDayCol)
                        Else
                            ' Whole-date column: its text is used as the band date exactly as
                            ' stored.
                            strTestDateVal = Me.CurrentRecord(intDateColForBand)
                        End If
                        ' AddUnique keeps each date only once, so many records on one day make a
                        ' single band. The Utc kind matches the DateTime.SpecifyKind call in the
                        ' filing pass.
                        d.AddUnique(strTestDateVal, DateTimeKind.Utc)
                    Next
                    'Add the dates to the list of dates
                    If d.Count > 0 Then
                        ' Bands are added in the sorted order returned here. The filing pass looks
                        ' a band up by the record's date formatted as "dd MMM yyyy", so the text
                        ' produced in this format has to equal that key for a line to find its
                        ' band.
                        listDates = d.ReturnSortedDates(DSDateFormatEnum.dfGenealogyFull)

                        For Each sOneDate As String In listDates
                            classDateBands.Add(sOneDate)
                        Next

                    Else
                        ' No date could be collected, so banding is dropped and every record goes
                        ' into one folder.
                        MMapper.MMData.FolderCreationCode = "<Only one folder>"
                        bDoDateBands = False
                        bDoMagBands = False
                        m_bSingleFolder = True
                        'No folders to create
                    End If
                    'Got to Else leg as there has to be some dates in the data set -- if not it's with in one folder
                Else
                    MMapper.MMData.FolderCreationCode = "<Only one folder>"
                    bDoDateBands = False
                    bDoMagBands = False
                    m_bSingleFolder = True
                End If


            ' Magnitude banding needs only {MAG1}. Bands are made for the distinct floored
            ' magnitudes that actually occur, not for a fixed range.
            Case "{MAGBAND}"
                'Query the mapped column collection for PRIMARY MAG column
                classMagBands = New MagBands
                ' Both flags stay False in magnitude mode. Filing in the record loop goes by
                ' FolderCreationCode, not by these flags.
                bDoDateBands = False
                bDoMagBands = False
                m_bSingleFolder = False
                m_intMagnitude1Col = MMapper.MapCols.FindElementFieldOrdinal("{MAG1}")
                If m_intMagnitude1Col < 0 Then
                    'No primary magnitude field found
                    listFieldErrs.Add("The field mapping for the primary magnitude was not detected.")
                    m_bAnlayseOK = False

                Else

                    'Go through the map file and find magnitude events
                    For Each sLine As String In MMapper.MMDataList
                        Me.CurrentRecord = sLine.Split(",")
                        ' Val reads the leading number, ignores the rest, and gives 0 for blank or
                        ' non-numeric text. For example, "4.7" and "4.7Mw" both floor to 4, and ""
                        ' gives 0. There is one band per distinct floored value, with 0 and below counted as 1.
                        intMagVal = Math.Floor(Val(Me.CurrentRecord(m_intMagnitude1Col)))
                        If intMagVal < 1 Then intMagVal = 1
                        ' Distinct values only. The list is sorted afterwards, so bands are added
                        ' from the lowest magnitude upward.
                        If Not listTaskMags.Contains(intMagVal) Then
                            listTaskMags.Add(intMagVal)
                        End If

                    Next
                    ' Example: magnitudes "4.7", "2.1", "4.2" and "" floor to 4, 2, 4 and 0. The 0
                    ' is raised to 1, and the distinct sorted values 1, 2 and 4 give three bands.
                    ' With no records the band collection stays empty and no band folders are
                    ' written.
                    If listTaskMags.Count > 0 Then
                        listTaskMags.Sort()

                        ' Each distinct value becomes one band; the filing pass later looks the
                        ' band up with "M" plus the same floored value.
                        For Each intMagVal In listTaskMags
                            classMagBands.Add(intMagVal)
                        Next

                    End If
                End If


            ' Single-folder mode needs no preparation, because the writers read records straight
            ' from MMDataList.
            Case "<Only one folder>"
                bDoDateBands = False
                bDoMagBands = False
                m_bSingleFolder = True

            ' Any unrecognised creation code is rewritten to the single-folder code. The writers'
            ' Select has no Else leg, so this keeps their choice within the three cases they
            ' handle.
            Case Else
                MMapper.MMData.FolderCreationCode = "<Only one folder>"
                bDoDateBands = False
                bDoMagBands = False
                m_bSingleFolder = True

        End Select

        'No need to proceed if no problem with the folder creation
        If m_bAnlayseOK = True Then

            ' Each call adds a message for every {NAME} placeholder in that text that has no
            ' mapped column. All seven calls run, so the user sees every problem at once, and any
            ' message then fails the analysis.
            CheckTextFieldMaps(MMapper.MMData.DocTitleText, "Document Title")
            CheckTextFieldMaps(MMapper.MMData.DocDescriptionText, "Document Description")
            CheckTextFieldMaps(MMapper.MMData.DocSnippetText, "Document Snippet")
            CheckTextFieldMaps(MMapper.MMData.BalloonStyleText, "Balloon Text")
            CheckTextFieldMaps(MMapper.MMData.WaymarkDescriptionText, "Event Description Text")
            CheckTextFieldMaps(MMapper.MMData.FolderSnippetText, "Folder Snippet Text")
            CheckTextFieldMaps(MMapper.MMData.WaymarkText, "Waymark/Placemark Text")

            If listFieldErrs.Count > 0 Then
                m_bAnlayseOK = False
            End If

        End If

        ' Checks that apply in every banding mode, run only when banding and placeholders passed.
        If m_bAnlayseOK = True Then
            'Check the location parse mode
            If m_intMagnitude1Col = -1 Then
                ' MAG1 is looked up here for date and single-folder output too. The record loop
                ' reads it for every record, so it must be mapped in every mode.
                m_intMagnitude1Col = MMapper.MapCols.FindElementFieldOrdinal("{MAG1}")
                If m_intMagnitude1Col < 0 Then
                    listFieldErrs.Add("The field mapping for the primary magnitude was not detected.")
                    m_bAnlayseOK = False
                End If
            End If

            ' A negative result means the column is not mapped. The record loop then treats every
            ' record as not felt, or as having no info.
            m_feltCol = MMapper.MapCols.FindElementFieldOrdinal("{FELT}")
            m_infoCol = MMapper.MapCols.FindElementFieldOrdinal("{INFO}")

            'GEnerate the lookuptext area

            Dim bAddedPlaceCol As Boolean = False

            ' Parse mode 0 leaves place text as mapped. Modes 1 and 2 write looked-up place names
            ' into the existing {PLACE} column (mode 1 only where it is blank, mode 2 always).
            ' Mode 3 appends a new place field to every record.
            If MMapper.MMData.LocationParseMode > 0 Then
                classGeoDat = New MireZa.MireZa

                ' Replaced by the result of each LookUpAll call in the record loop.
                geo = New GeoDat
            
                Select Case MMapper.MMData.LocationParseMode
                    Case 1, 2

                        m_intLatitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LAT}")
                        m_intLongitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LON}")
                        m_intPlaceCol = MMapper.MapCols.FindElementFieldOrdinal("{PLACE}")

                        ' All three columns are required, because the loop reads latitude and
                        ' longitude for the lookup and writes the result into the place column.
                        If m_intLatitudeCol < 0 OrElse m_intLongitudeCol < 0 OrElse m_intPlaceCol < 0 Then
                            listFieldErrs.Add("One or more of the columns Latidue, Longitude or Place were not found in the mapped fields. Because the Location/Place texts is operational these fields are required.")
                            m_bAnlayseOK = False
                        End If

                    Case 3
                        m_intLatitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LAT}")
                        m_intLongitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LON}")
                        m_intPlaceCol = MMapper.MapCols.FindElementFieldOrdinal("{PLACE}")

                        ' Mode 3 adds its own place field, so a mapped {PLACE} column is an error
                        ' here rather than a requirement.
                        If m_intLatitudeCol < 0 OrElse m_intLongitudeCol < 0 Then
                            listFieldErrs.Add("Either ot both of the columns Latidue or Longitude were not found in the mapped fields. Because the Location/Place texts is operational these fields are required.")
                            m_bAnlayseOK = False

                        ElseIf m_intPlaceCol > -1 Then
                                listFieldErrs.Add("Location texts are set to Create and Fill but a Map Column for Place was found in the mapped fields. Either unmap this field and map it to Other Information, or change the Location/Place texts mode.")
                                m_bAnlayseOK = False
                        Else
                                ' No place column is mapped, so one is registered with an ordinal
                                ' equal to the current column count. The record loop appends the
                                ' looked-up name as the last field of each record and reads it
                                ' back through this ordinal.
                                bAddedPlaceCol = True

                                m_intPlaceCol = MMapper.MapCols.FindElementFieldOrdinal("{PLACE}")
                                If m_intPlaceCol < 0 Then
                                    'Create the place column
                                    MMapper.MapCols.Add("C" & Format(MMapper.MapCols.Count, "000"), (MMapper.MapCols.Count))
                                    MMapper.MapCols("C" & Format(MMapper.MapCols.Count, "000")).MappedCode = "{PLACE}"
                                    m_intPlaceCol = MMapper.MapCols.FindElementFieldOrdinal("{PLACE}")

                                    ' If the lookup still finds no {PLACE} column the analysis
                                    ' fails, because the record loop needs an ordinal for the
                                    ' appended field.
                                    If m_intPlaceCol < 0 Then
                                        'FUBAR!
                                        listFieldErrs.Add("A problem occurred attempting to create the new location/place column. If this condition persists please contact IxneNex.")
                                        m_bAnlayseOK = False
                                    End If

                                End If

                        End If


                End Select
            End If

            ' Second pass over the records, run only when every mapping check passed. For each
            ' record it fixes the place text for the parse mode, works out the magnitude and the
            ' felt and info flags, counts the icon kind and files the line into its band.
            If m_bAnlayseOK = True Then
                'Go through the map file getting the list of magnitudes and dates as required

                For Each sLine As String In MMapper.MMDataList
                    Me.CurrentRecord = sLine.Split(",")

                    ' Mode 3: the looked-up name is appended as a new last field, so each record
                    ' grows by one field, and the longer line is kept for the replacement list.
                    If MMapper.MMData.LocationParseMode = 3 Then


                        ' The lookup takes the raw latitude and longitude text and a naming option
                        ' from MMData; the SubAreaName of its result becomes the place text.
                        geo = classGeoDat.LookUpAll(CurrentRecord(m_intLatitudeCol), CurrentRecord(m_intLongitudeCol), MMapper.MMData.UseGabbitasLoringNames)

                        sLine = sLine & "," & geo.SubAreaName
                        listNewRecords.Add(sLine)

                    End If

                    ' Reset for every record, since the flags decide the icon counter for this
                    ' record only.
                    bFeltTextFound = False
                    bLineColored = False

                    ' Split again because sLine may have just gained the appended place field;
                    ' later steps index CurrentRecord by m_intPlaceCol.
                    Me.CurrentRecord = sLine.Split(",")

                    If MMapper.MMData.LocationParseMode = 1 Then
                        ' Mode 1 looks a place up only when the mapped place is blank after
                        ' trimming; records that already have place text are kept unchanged.
                        If Me.CurrentRecord(m_intPlaceCol).Trim = "" Then
                            'Must be a dry run
                            'Get the location data from the lookup file
                            geo = classGeoDat.LookUpAll(CurrentRecord(m_intLatitudeCol), CurrentRecord(m_intLongitudeCol), MMapper.MMData.UseGabbitasLoringNames)
                            ' Only the array changes here; the line text changes when the fields
                            ' are joined again below.
                            Me.CurrentRecord(m_intPlaceCol) = geo.SubAreaName

                            ' The fields are joined again with commas. Starting from Nothing
                            ' avoids a leading comma, and an empty first field turns the value
                            ' into "", so later commas are still added. Fields "a", "" and "c"
                            ' join as "a,,c".
                            sNewRecord = Nothing

                            For Each s As String In Me.CurrentRecord
                                If sNewRecord IsNot Nothing Then
                                    sNewRecord = sNewRecord & ","
                                End If
                                sNewRecord = sNewRecord & s
                            Next

                            ' sLine takes the rewritten text, so the band filing below stores the
                            ' line with the looked-up place.
                            listNewRecords.Add(sNewRecord)
                            sLine = sNewRecord

                        Else
                            ' Unchanged lines are kept as well, so the replacement list holds
                            ' every record in its input order.
                            listNewRecords.Add(sLine)
                        End If

                    ElseIf MMapper.MMData.LocationParseMode = 2 Then
                        ' Mode 2 overwrites the place of every record with the looked-up name,
                        ' even when place text is present.
                        geo = classGeoDat.LookUpAll(CurrentRecord(m_intLatitudeCol), CurrentRecord(m_intLongitudeCol), MMapper.MMData.UseGabbitasLoringNames)
                        Me.CurrentRecord(m_intPlaceCol) = geo.SubAreaName

                        sNewRecord = Nothing

                        For Each s As String In Me.CurrentRecord
                            If sNewRecord IsNot Nothing Then
                                sNewRecord = sNewRecord & ","
                            End If
                            sNewRecord = sNewRecord & s
                        Next

                        listNewRecords.Add(sNewRecord)
                        sLine = sNewRecord

                    End If

                    ' A floored result of 0 or below counts as 1, because icon sets exist only for
                    ' M1 to M9. That covers values below 1 and blank or non-numeric text.
                    intMagVal = Math.Floor(Val(Me.CurrentRecord(m_intMagnitude1Col)))
                    If intMagVal < 1 Then intMagVal = 1

                    ' ResolveBoolean runs in felt mode here and in info mode below, so any text
                    ' containing "felt" or "info" also counts. Example: a felt field of "Felt
                    ' widely" with an info field of "0" counts the record as FELT.
                    If m_feltCol > -1 AndAlso ResolveBoolean(Me.CurrentRecord(m_feltCol), True, False) = True Then
                        bFeltTextFound = True
                    End If

                    ' An info field of "yes" or "1" marks the record as INFO; if the record is
                    ' also felt, it counts as COMBO.
                    If m_infoCol > -1 AndAlso ResolveBoolean(Me.CurrentRecord(m_infoCol), False, True) = True Then
                        bLineColored = True
                    End If

                    ' Counting happens only for scheme icons. With icons from the file no sets
                    ' were loaded and no shared styles are made.
                    If MMapper.MMData.IconsFromFile = False Then
                        If bFeltTextFound = False And bLineColored = False Then
                            ' Example: a magnitude-3 record that is flagged felt only increments
                            ' the FELT counter of set "M3".
                            iSets("M" & intMagVal.ToString).Marker(PLAIN_DATA).IncrementCounted()
                        ElseIf bFeltTextFound = True And bLineColored = False Then
                            iSets("M" & intMagVal.ToString).Marker(FELT_DATA).IncrementCounted()
                        ElseIf bFeltTextFound = False And bLineColored = True Then
                            iSets("M" & intMagVal.ToString).Marker(INFO_DATA).IncrementCounted()
                        Else
                            iSets("M" & intMagVal.ToString).Marker(COMBO_DATA).IncrementCounted()
                        End If
                    End If

                    ' Filing runs only for date or magnitude banding; single-folder output reads
                    ' MMDataList directly.
                    If Not m_bSingleFolder Then

                        Select Case MMapper.MMData.FolderCreationCode
                            Case "{DATE}"
                                ' The date text is built the same way as in the collecting pass,
                                ' so it parses to a date that already has a band.
                                If bDoDateBands = False Then
                                    strTestDateVal = Me.CurrentRecord(m_intEventYearCol) & "-" & Me.CurrentRecord(m_intEventMonthCol) & _
                                    "-" & Me.CurrentRecord(m_intEventDayCol)
                                Else
                                    strTestDateVal = Me.CurrentRecord(intDateColForBand)
                                End If
                                ' CDate parses with the current culture. The date is then
                                ' formatted as "dd MMM yyyy", such as "05 Mar" followed by the
                                ' year, to find the band made in the collecting pass. Text that
                                ' CDate cannot parse raises an exception here.
                                dLine = DateTime.SpecifyKind(CDate(strTestDateVal), DateTimeKind.Utc)
                                classDateBands.Item(dLine.ToString("dd MMM yyyy")).AddLine(sLine)


                            Case "{MAGBAND}"
                                ' The band key is "M" plus the floored magnitude computed above,
                                ' the same value that created the band in the magnitude pass.
                                classMagBands.Item("M" & intMagVal.ToString).AddLine(sLine)

                        End Select
                    End If

                Next

            End If

        End If

        ' MMDataList is replaced only when a location mode rewrote the records and the analysis
        ' passed, so the single-folder loops in the writers also see the filled place names. In
        ' mode 0 the list stays as it was.
        If listNewRecords.Count > 0 And m_bAnlayseOK Then
            MMapper.MMDataList = listNewRecords
        End If

        Return m_bAnlayseOK

    End Function

    ''' <summary>
    ''' Reads a yes/no field. Numeric text is True when it is not zero. Otherwise, in felt mode text
    ''' containing "felt" is True, and in info mode text containing "info" is True; failing that,
    ''' the listed yes words give True, the listed no words give False, and any other non-blank text
    ''' gives True. Blank text is False. Examples: "2" True, "0" False, "nein" False, "maybe" True.
    ''' In info mode "no info" is True, because the substring test comes before the no-word list.
    ''' </summary>
    Private Function ResolveBoolean(ByVal TextIn As String, Felt As Boolean, Info As Boolean) As Boolean

        Dim bRetVal As Boolean = False

        If IsNumeric(TextIn) Then
            If Val(TextIn) <> 0 Then
                bRetVal = True
            End If

        Else
            If Felt = True Then
                bRetVal = TextIn.ToLower.Contains("felt")
            ElseIf Info = True Then
                bRetVal = TextIn.ToLower.Contains("info")
            End If
            ' Words are compared in lower case, so "YES" matches. Spaces are not trimmed, so " no
            ' " matches no word and falls through to the non-blank rule, which makes it True.
            If bRetVal = False Then
                If TextIn.ToLower = "true" Or TextIn.ToLower = "yes" Or TextIn.ToLower = "si" Or _
                    TextIn.ToLower = "oui" Or TextIn.ToLower = "da" Or TextIn.ToLower = "ja" Or _
                    TextIn.ToLower = "y" Then
                    bRetVal = True

                ElseIf TextIn.ToLower = "false" Or TextIn.ToLower = "no" Or TextIn.ToLower = "non" Or _
                    TextIn.ToLower = "nyet" Or TextIn.ToLower = "nein" Or TextIn.ToLower = "n" Then
                    bRetVal = False

                ElseIf TextIn.Trim > "" Then
                    bRetVal = True

                End If

            End If
        End If


        Return bRetVal
    End Function

    ''' <summary>
    ''' Finds every {NAME} placeholder in TextIn and adds a message to listFieldErrs for each one
    ''' whose element has no mapped column. {PLACE} is excused while a location parse mode is
    ''' active, because those modes check for or create the {PLACE} column themselves. The check
    ''' does not test whether ParseText knows a name.
    ''' </summary>
    Private Sub CheckTextFieldMaps(ByVal TextIn As String, ByVal AreaName As String)
        Dim ArrFieldNames As String()
        Dim bInField As Boolean
        Dim strCurrentField As String = ""
        Dim sBuilder As New StringBuilder("")
        Dim intLoop As Integer = 0

        ' Text without "{" has no placeholders and is skipped entirely.
        If TextIn.Contains("{") Then
            'Parse the text
            For intLoop = 0 To TextIn.Length - 1
                ' Characters between "{" and "}" are collected, and each "}" adds a "|" separator.
                ' Example: "M{MAG1} near {PLACE}" yields "MAG1|PLACE|".
                If TextIn.Substring(intLoop, 1) = "{" Then
                    bInField = True
                ElseIf TextIn.Substring(intLoop, 1) = "}" Then
                    bInField = False
                    sBuilder.Append("|")
                Else
                    If bInField Then sBuilder.Append(TextIn.Substring(intLoop, 1))
                End If
            Next

            'Check the field has a mapped column
            ArrFieldNames = sBuilder.ToString.Split("|")
            For Each strCurrentField In ArrFieldNames
                If strCurrentField.Trim > "" Then
                    ' The loop counter is reused to hold the ordinal, since the character loop has
                    ' already finished.
                    intLoop = MMapper.MapCols.FindElementFieldOrdinal("{" & strCurrentField & "}")
                    If intLoop > -1 Then
                        'Field maps to some column so no worries
                    Else
                        'No column mapped to this element
                        If ("{" & strCurrentField & "}") = "{PLACE}" Then
                            If MMapper.MMData.LocationParseMode = 0 Then
                                listFieldErrs.Add("The field {" & strCurrentField & "} in the " & AreaName & " was not found in the mapped fields.")
                            End If
                        Else
                            listFieldErrs.Add("The field {" & strCurrentField & "} in the " & AreaName & " was not found in the mapped fields.")
                        End If
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Writes the shared-style form: the XML declaration and kml element, the Document, one Style
    ''' or StyleMap per used icon kind, folders of placemarks that refer to those styles through
    ''' styleUrl, the screen overlay, and the closing tags. Nothing is written if OpenOutput fails,
    ''' and KMZ packing follows when requested and a KML file exists.
    ''' </summary>
    Private Sub CreateGoogleEarthFile()

        Dim listIconStyles As New List(Of String)
        Dim intMagVal As Integer = 0
        Dim strLine As String = ""
        Dim bRetVal As Boolean = False

        ' Every write below assumes an open stream; the folder and placemark writers do not check
        ' the flag themselves.
        If OpenOutput() Then



            'Write out the file header
            '==========================
            WriteFileHeader()

            'Write out the document header
            '==============================
            OpenDocumentElement()

            ' Shared styles exist only for scheme icons. They have to be written before any
            ' placemark, because GetMappingStyle sets each marker's StyleMapCode, which
            ' WritePlacemark then writes as its styleUrl.
            If MMapper.MMData.IconsFromFile = False Then

                'Write out any icon styles
                '==========================
                listIconStyles = CreateGoogleEarthStyles()

                If listIconStyles.Count > 0 Then
                    For Each strLine In listIconStyles
                        m_swOut.WriteLine(strLine)
                    Next

                End If
            End If

            'Loop through the DATE bands

            Select Case MMapper.MMData.FolderCreationCode
                ' One folder per date band, with the band ID as both folder id and name. The
                ' magnitude is worked out again for each record, because a date band mixes
                ' magnitudes.
                Case "{DATE}"
                    Dim OneBand As DateBand
                    Dim IEOneBand As System.Collections.IEnumerator

                    IEOneBand = classDateBands.GetEnumerator()
                    IEOneBand.Reset()

                    Do While IEOneBand.MoveNext
                        OneBand = IEOneBand.Current

                        'Open the DateBand Folder
                        OpenFolderElement(OneBand.ID, OneBand.ID)

                        'Write events to the KML file
                        For Each strLine In OneBand.EventsList
                            'build the current record string array from the June
                            Me.CurrentRecord = strLine.Split(",")
                            'Analyse for magnitude and color the line if necessary
                            intMagVal = Math.Floor(Val(Me.CurrentRecord(m_intMagnitude1Col)))
                            If intMagVal < 1 Then intMagVal = 1
                            WritePlacemark(intMagVal)
                        Next

                        'Close the DateBand Folder
                        CloseFolderElement()

                    Loop

                    OneBand = Nothing

                    

                ' One folder per magnitude band, named with the band's title.
                Case "{MAGBAND}"
                    Dim OneMagBand As MagBand
                    Dim IEOneMagBand As System.Collections.IEnumerator

                    IEOneMagBand = classMagBands.GetEnumerator()
                    IEOneMagBand.Reset()

                    Do While IEOneMagBand.MoveNext

                        OneMagBand = IEOneMagBand.Current


                        'Open the MagBand Folder
                        OpenFolderElement(OneMagBand.ID, OneMagBand.MagnitudeBandTitle)


                        'Write events to the KML file
                        For Each strLine In OneMagBand.EventsList
                            'build the current record string array from the June
                            Me.CurrentRecord = strLine.Split(",")

                            ' A magnitude band already fixes the icon set, so the band's Magnitude
                            ' is passed instead of reading it again from the record.
                            WritePlacemark(OneMagBand.Magnitude)

                        Next

                        'Close the MagBand Folder
                        CloseFolderElement()


                    Loop
                    OneMagBand = Nothing

                    

                ' Single folder: records come from MMDataList, which already holds any place names
                ' filled in by AnalyseData.
                Case "<Only one folder>"
                    'Open the Folder
                    OpenFolderElement()

                    For Each strLine In MMapper.MMDataList
                        Me.CurrentRecord = strLine.Split(",")
                        intMagVal = Math.Floor(Val(Me.CurrentRecord(m_intMagnitude1Col)))
                        'Analyse for magnitude and color the line if necessary
                        If intMagVal < 1 Then intMagVal = 1
                        WritePlacemark(intMagVal)

                    Next


                    'Close the MagBand Folder
                    CloseFolderElement()

            End Select

            ' The overlay goes after the last folder and before the closing Document tag.
            CreateScreenOverlayCode()

            'Write the END tag for the document section
            '==========================================
            CloseDocumentElement()

            ' Footer last: the kml element is closed after the Document.
            WriteFileFooter()

            ' Closed before packing, so the zip step reads a complete, flushed KML file.
            CloseOutput()


        End If

        ' Packing is tried only when a KML was created, because OpenOutput blanks MMOutputKMLZFile
        ' when it fails. The result stays in a local variable.
        If MMapper.MMOutputKMZ AndAlso MMapper.MMOutputKMLZFile > "" Then
            bRetVal = MakeKMZ()
        Else
            bRetVal = True
        End If


    End Sub

    ''' <summary>
    ''' Writes the inline-style variant. There is no shared style block, and date or magnitude bands
    ''' get an extra outer folder around the band folders. WritePlacemark writes an inline style per
    ''' placemark because the output style is not mmoGEarth.
    ''' </summary>
    Private Sub CreateGoogleMapsFile()

        Dim intMagVal As Integer = 0
        Dim strLine As String = ""
        Dim strOutFile As String
        Dim strExt As String
        Dim strPath As String
        Dim strKMLFile As String
        Dim sErrors As New StringBuilder("")
        Dim bRetVal As Boolean = False

        strExt = MGeneral.FileOrExtensionFromPath(MMapper.MMOutputKMLZFile, False)
        strPath = MGeneral.NameFromPathAndFilename(MMapper.MMOutputKMLZFile, True)
        strKMLFile = ""
        Dim swKML As StreamWriter = Nothing
        strOutFile = ""

        ' As in the shared-style writer, nothing is written and no packing is tried unless the
        ' output file opens.
        If OpenOutput() Then

            'Write out the file header
            '==========================

            WriteFileHeader()

            'Write out the document header
            '==============================

            OpenDocumentElement()


            'Loop through the DATE bands

            Dim OneBand As DateBand

            Dim OneMagBand As MagBand

            Select Case MMapper.MMData.FolderCreationCode
                Case "{DATE}"

                    ' The outer folder has no id and an empty name. Setting the flag makes the
                    ' closing code below write its end tag.
                    OpenFolderElement()
                    m_bMapsRootFolderCreated = True

                    Dim IEOneBand As System.Collections.IEnumerator

                    IEOneBand = classDateBands.GetEnumerator()
                    IEOneBand.Reset()

                    ' Date bands are written the same way as in the shared-style writer, but
                    ' inside the outer folder.
                    Do While IEOneBand.MoveNext
                        OneBand = IEOneBand.Current

                        'Open the DateBand Folder
                        OpenFolderElement(OneBand.ID, OneBand.ID)

                        'Write events to the KML file
                        For Each strLine In OneBand.EventsList
                            'build the current record string array from the June
                            Me.CurrentRecord = strLine.Split(",")
                            'Analyse for magnitude and color the line if necessary
                            intMagVal = Math.Floor(Val(Me.CurrentRecord(m_intMagnitude1Col)))
                            If intMagVal < 1 Then intMagVal = 1
                            WritePlacemark(intMagVal)

                        Next

                        'Close the DateBand Folder
                        CloseFolderElement()

                    Loop
                    OneBand = Nothing


                Case "{MAGBAND}"

                    OpenFolderElement()
                    m_bMapsRootFolderCreated = True

                    Dim IEOneMagBand As System.Collections.IEnumerator

                    IEOneMagBand = classMagBands.GetEnumerator()
                    IEOneMagBand.Reset()

                    Do While IEOneMagBand.MoveNext
                        OneMagBand = IEOneMagBand.Current

                        'Open the MagBand Folder
                        OpenFolderElement(OneMagBand.ID, OneMagBand.MagnitudeBandTitle)

                        'Write events to the KML file
                        For Each strLine In OneMagBand.EventsList
                            'build the current record string array from the June
                            Me.CurrentRecord = strLine.Split(",")


                            WritePlacemark(OneMagBand.Magnitude)

                        Next

                        'Close the MagBand Folder
                        CloseFolderElement()

                    Loop
                    OneMagBand = Nothing

                ' Single-folder mode has no outer folder, so the flag stays False and only one
                ' Folder end tag is written.
                Case "<Only one folder>"
                    'Open the Folder
                    OpenFolderElement()

                    For Each strLine In MMapper.MMDataList
                        Me.CurrentRecord = strLine.Split(",")
                        intMagVal = Math.Floor(Val(Me.CurrentRecord(m_intMagnitude1Col)))
                        'Analyse for magnitude and color the line if necessary
                        If intMagVal < 1 Then intMagVal = 1
                        WritePlacemark(intMagVal)

                    Next


                    'Close the MagBand Folder
                    CloseFolderElement()

            End Select

            ' Closes the outer folder opened for banded output; without this end tag the Document
            ' would contain an unclosed Folder.
            If m_bMapsRootFolderCreated Then
                CloseFolderElement()
            End If

            ' The overlay sits outside every folder, after the outer folder has been closed.
            CreateScreenOverlayCode()



            'Write the END tag for the document section
            '==========================================
            CloseDocumentElement()

            WriteFileFooter()

            CloseOutput()

        End If

        ' Same packing rule as in the shared-style writer.
        If MMapper.MMOutputKMZ AndAlso MMapper.MMOutputKMLZFile > "" Then
            bRetVal = MakeKMZ()
        Else
            bRetVal = True
        End If

    End Sub

    ''' <summary>
    ''' Creates the .kml output file and the shared writer. A blank folder or file name setting is
    ''' replaced inside MMData itself, so the default persists into later runs. On success
    ''' MMOutputKMLZFile holds the full KML path. On any exception the user sees a message, the open
    ''' flag stays False and MMOutputKMLZFile is blanked, which CreateMapperFile reads as failure.
    ''' </summary>
    Private Function OpenOutput() As Boolean

        'Open the file for output
        '========================
        Dim bRetVal As Boolean = True
        Dim strOut As String = ""
        Dim exErr As Exception


        'Open output file for writing

        Try

            ' The default folder is the user's documents folder.
            If MMapper.MMData.OutputFolder.Trim = "" Then
                MMapper.MMData.OutputFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If

            If MMapper.MMOutFileName.Trim = "" Then
                ' The default name carries a fourteen-digit local timestamp down to the second, so
                ' two runs get different names unless they start within the same second.
                MMapper.MMOutFileName = "QVSMapMakerOutput_" & Now.ToString("yyyyMMddHHmmss")
            End If
            ' The path is joined with a backslash and always ends in .kml; MakeKMZ derives the
            ' .kmz name from it.
            strOut = MMapper.MMData.OutputFolder & "\" & MMapper.MMOutFileName & ".kml"


            ' False means an existing file is overwritten. StreamWriter writes UTF-8 by default,
            ' which matches the encoding named in the XML declaration.
            m_swOut = New System.IO.StreamWriter(strOut, False)
            m_bswOutIsOpen = True

            ' Set only after the writer opened, so a non-blank value means a KML file exists.
            MMapper.MMOutputKMLZFile = strOut

        Catch exErr

            bRetVal = False
            m_bswOutIsOpen = False
            ' Blanking the path is how the failure reaches CreateMapperFile, and it also makes the
            ' writers skip packing.
            MMapper.MMOutputKMLZFile = ""
            MessageBox.Show("Sorry, the output file could not be created: " & exErr.Message, _
                MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


        Return bRetVal
    End Function

    Private Sub CloseOutput()


        ' Errors while flushing or closing are ignored, so a write failure at this point does not
        ' reach the caller.
        On Error Resume Next

        If m_bswOutIsOpen Then
            m_swOut.Flush()
            m_swOut.Close()
        End If
    End Sub

    Private Sub WriteFileHeader()

        Dim sBuilder As New StringBuilder("")

        ' Writes the XML declaration and the opening kml element with the KML, extension and Atom
        ' namespaces; WriteFileFooter writes the matching end tag.
        If m_bswOutIsOpen Then
            '<?xml version="1.0" encoding="UTF-8"?>
            m_swOut.WriteLine("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>")

            '<kml xmlns="http://www.opengis.net/kml/2.2" xmlns:gx="http://www.google.com/kml/ext/2.2"  xmlns:atom="http://www.w3.org/2005/Atom">
            m_swOut.WriteLine("<kml xmlns=" & Chr(34) & "http://www.opengis.net/kml/2.2" & Chr(34) & _
                " xmlns:gx=" & Chr(34) & "http://www.google.com/kml/ext/2.2" & Chr(34) & _
                "  xmlns:atom=" & Chr(34) & "http://www.w3.org/2005/Atom" & Chr(34) & ">")

        End If

    End Sub

    ''' <summary>
    ''' Opens the Document element and writes its name, open and visibility flags, the optional
    ''' snippet and the optional description on one output line. Title, snippet and description are
    ''' inserted verbatim, without ParseText or escaping, so any markup in them becomes part of the
    ''' KML.
    ''' </summary>
    Private Sub OpenDocumentElement()

        If m_bswOutIsOpen Then
            ' Write, not WriteLine: the Document tag and its children stay on one line until the
            ' description, or the empty WriteLine, ends it.
            m_swOut.Write("<Document>")
            m_swOut.Write("<name>" & MMapper.MMData.DocTitleText & "</name>")

            If MMapper.MMData.DocumentOpen Then
                m_swOut.Write("<open>1</open>")
            Else
                m_swOut.Write("<open>0</open>")
            End If
            If MMapper.MMData.DocumentVisible Then
                m_swOut.Write("<visibility>1</visibility>")
            Else
                m_swOut.Write("<visibility>0</visibility>")
            End If

            ' A snippet is written only when its text is not blank, with maxLines taken from
            ' DocSnippetLines.
            If MMapper.MMData.DocSnippetText.Trim > "" Then
                m_swOut.Write("<Snippet maxLines=" & Chr(34) & MMapper.MMData.DocSnippetLines.ToString & Chr(34) & ">" & MMapper.MMData.DocSnippetText & "</Snippet>")
            End If
            If MMapper.MMData.DocDescriptionText.Trim > "" Then
                m_swOut.WriteLine("<description>" & MMapper.MMData.DocDescriptionText & "</description>")
            Else
                ' WriteLine with an empty string only ends the line begun by the Write calls
                ' above.
                m_swOut.WriteLine("")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the shared style text for each marker kind that AnalyseData counted at least one
    ''' record for, going set by set and, within a set, in the order PLAIN, FELT, INFO, COMBO. Kinds
    ''' with no counted records get no style, and GetMappingStyle does not set their StyleMapCode.
    ''' </summary>
    Private Function CreateGoogleEarthStyles() As List(Of String)
        Dim listRetVal As New List(Of String)

        Dim IESet As System.Collections.IEnumerator
        Dim oneSet As IconSet

        Dim strStyles As New StringBuilder("")

        Dim bFeltTextFound As Boolean = False
        Dim bLineColored As Boolean = False

        'Create the style for FELT party highlighting

        IESet = iSets.GetEnumerator

        IESet.Reset()

        Do While IESet.MoveNext

            oneSet = IESet.Current

            ' GetCountedQuakes gives the counter that AnalyseData incremented; only a count above
            ' zero produces a style.
            If oneSet.Marker(PLAIN_DATA).GetCountedQuakes > 0 Then
                listRetVal.Add(GetMappingStyle(oneSet, "plain"))
            End If

            If oneSet.Marker(FELT_DATA).GetCountedQuakes > 0 Then
                listRetVal.Add(GetMappingStyle(oneSet, "felt"))
            End If

            If oneSet.Marker(INFO_DATA).GetCountedQuakes > 0 Then
                listRetVal.Add(GetMappingStyle(oneSet, "info"))
            End If

            If oneSet.Marker(COMBO_DATA).GetCountedQuakes > 0 Then
                listRetVal.Add(GetMappingStyle(oneSet, "combo"))
            End If

        Loop

        oneSet = Nothing

        Return listRetVal

    End Function


    ''' <summary>
    ''' Returns the style text for one marker kind of one magnitude and records its styleUrl target
    ''' in the marker's StyleMapCode. With highlighting it writes a normal Style, a highlight Style
    ''' and a StyleMap that pairs them. Without it, it writes one Style whose id equals the StyleMap
    ''' id, so the same "#m&lt;mag&gt;icon_&lt;kind&gt;" reference works in both modes.
    ''' </summary>
    Private Function GetMappingStyle(ByRef thisSet As IconSet, IconType As String) As String

        Dim strStyles As New StringBuilder("")

        Dim bFeltTextFound As Boolean = False
        Dim bLineColored As Boolean = False
        ' IconType arrives in lower case for the style ids; the upper-case form is the marker key,
        ' such as "FELT".
        Dim strTypeUC As String = IconType.ToUpper
        Dim strTypeLC As String = IconType.ToLower

        ' These two locals are reused as label visibility flags: the normal style shows labels
        ' when NormalLabelVisible is set, and the highlight style shows them when
        ' HighlightLabelVisible is set.
        bLineColored = MMapper.MMData.NormalLabelVisible
        bFeltTextFound = MMapper.MMData.HighlightLabelVisible

        If MMapper.MMData.UseHighlighting Then


            'create the style for NORMAL
            '============================
            strStyles.Append("<Style id=" & Chr(34) & "m" & thisSet.Magnitude.ToString & "icon_" & strTypeLC & "norm" & Chr(34) & "><IconStyle>")
            ' Scales are written with the invariant culture, so a decimal point appears under any
            ' locale, for example 1.2 rather than 1,2.
            strStyles.Append("<scale>" & thisSet.NormalIconScale.ToString(Globalization.CultureInfo.InvariantCulture) & "</scale>")
            ' $WebDir in the icon link is replaced by the configured public icon location. Replace
            ' leaves a link without that marker unchanged, so no test is needed here.
            strStyles.Append("<Icon><href>" & thisSet.Marker(strTypeUC).IconHREF.Replace("$WebDir", CStr(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.pppIconPublicSide, ""))) & "</href></Icon>")

            ' The hot spot text is appended without checking UsesHotSpot, while CreateInLineStyle
            ' checks that flag first.
            strStyles.Append(thisSet.Marker(strTypeUC).GetHotSpotValues)

            strStyles.Append("</IconStyle>")
            ' IIf returns an Object, hence CStr; "1" shows the label and "0" hides it.
            strStyles.Append("<LabelStyle><scale>" & thisSet.NormalLabelScale.ToString(Globalization.CultureInfo.InvariantCulture) & "</scale><visibility>" & _
                CStr(IIf(bLineColored = True, "1", "0")) & "</visibility></LabelStyle>")
            strStyles.Append("</Style>")

            'create the style for HIGHLIGHT
            '==============================
            strStyles.Append("<Style id=" & Chr(34) & "m" & thisSet.Magnitude.ToString & "icon_" & strTypeLC & "high" & Chr(34) & "><IconStyle>")
            strStyles.Append("<scale>" & thisSet.HighlightIconScale.ToString(Globalization.CultureInfo.InvariantCulture) & "</scale>")
            ' The highlight style tests for $WebDir before replacing it, which gives the same link
            ' as the unconditional Replace in the normal style.
            If thisSet.Marker(strTypeUC).IconHREF.Contains("$WebDir") Then
                strStyles.Append("<Icon><href>" & thisSet.Marker(strTypeUC).IconHREF.Replace("$WebDir", CStr(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.pppIconPublicSide, ""))) & "</href></Icon>")

            Else
                strStyles.Append("<Icon><href>" & thisSet.Marker(strTypeUC).IconHREF & "</href></Icon>")

            End If

            strStyles.Append(thisSet.Marker(strTypeUC).GetHotSpotValues)

            strStyles.Append("</IconStyle>")
            strStyles.Append("<LabelStyle><scale>" & thisSet.HighlightLabelScale.ToString(Globalization.CultureInfo.InvariantCulture) & "</scale><visibility>" & _
                CStr(IIf(bFeltTextFound = True, "1", "0")) & "</visibility></LabelStyle>")


            ' In this branch the balloon template goes only into the highlight style, inserted
            ' verbatim.
            strStyles.Append("<BalloonStyle><text>" & MMapper.MMData.BalloonStyleText & "</text></BalloonStyle>")


            strStyles.Append("</Style>")

            'create the styleMap

            strStyles.Append("<StyleMap id=" & Chr(34) & "m" & thisSet.Magnitude.ToString & "icon_" & strTypeLC & Chr(34) & ">")
            strStyles.Append("<Pair><key>normal</key><styleUrl>#" & "m" & thisSet.Magnitude.ToString & "icon_" & strTypeLC & "norm</styleUrl></Pair>")
            strStyles.Append("<Pair><key>highlight</key><styleUrl>#" & "m" & thisSet.Magnitude.ToString & "icon_" & strTypeLC & "high</styleUrl></Pair>")

            strStyles.Append("</StyleMap>")

        Else 'Use normal styling alone
            'create the simple style for NORMAL
            '==================================
            strStyles.Append("<Style id=" & Chr(34) & "m" & thisSet.Magnitude.ToString & "icon_" & strTypeLC & Chr(34) & "><IconStyle>")
            strStyles.Append("<scale>" & thisSet.NormalIconScale.ToString(Globalization.CultureInfo.InvariantCulture) & "</scale>")

            If thisSet.Marker(strTypeUC).IconHREF.Contains("$WebDir") Then
                strStyles.Append("<Icon><href>" & thisSet.Marker(strTypeUC).IconHREF.Replace("$WebDir", CStr(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.pppIconPublicSide, ""))) & "</href></Icon>")

            Else
                strStyles.Append("<Icon><href>" & thisSet.Marker(strTypeUC).IconHREF & "</href></Icon>")


            End If

            strStyles.Append(thisSet.Marker(strTypeUC).GetHotSpotValues)

            strStyles.Append("</IconStyle>")
            strStyles.Append("<LabelStyle><scale>" & thisSet.NormalLabelScale.ToString(Globalization.CultureInfo.InvariantCulture) & "</scale><visibility>" & _
                CStr(IIf(bLineColored = True, "1", "0")) & "</visibility></LabelStyle>")
            strStyles.Append("<BalloonStyle><text>" & MMapper.MMData.BalloonStyleText & "</text></BalloonStyle>")
            strStyles.Append("</Style>")

        End If

        ' Stored on the marker so that WritePlacemark can write it as its styleUrl; for magnitude
        ' 4 and kind "felt" it is "#m4icon_felt".
        thisSet.Marker(strTypeUC).StyleMapCode = "#" & "m" & thisSet.Magnitude.ToString & "icon_" & strTypeLC & ""

        Return strStyles.ToString

    End Function

    ''' <summary>
    ''' Three overloads allow an optional id and title. All of them call OFE, and a missing value is
    ''' passed as "", so a folder opened without arguments has no id and an empty name.
    ''' </summary>
    Private Sub OpenFolderElement()
        OFE("", "")
    End Sub

    Private Sub OpenFolderElement(ByVal FolderID As String)
        OFE(FolderID, "")
    End Sub

    Private Sub OpenFolderElement(ByVal FolderID As String, ByVal FolderTitle As String)
        OFE(FolderID, FolderTitle)
    End Sub

    ''' <summary>
    ''' Writes a Folder start tag and its name, open, visibility and snippet children on one line.
    ''' Each call here needs exactly one later CloseFolderElement.
    ''' </summary>
    Private Sub OFE(ByVal FolderID As String, ByVal FolderTitle As String)

        ' A blank id gives a plain Folder tag; otherwise the id attribute is written as given,
        ' without escaping.
        If FolderID.Trim = "" Then
            m_swOut.Write("<Folder>")
        Else
            m_swOut.Write("<Folder id=" & Chr(34) & FolderID & Chr(34) & ">")
        End If

        ' Only the name is escaped; for example a title "A & B" becomes "A &amp; B".
        m_swOut.Write("<name>" & System.Security.SecurityElement.Escape(FolderTitle) & "</name>")

        If MMapper.MMData.FoldersOpen Then
            m_swOut.Write("<open>1</open>")
        Else
            m_swOut.Write("<open>0</open>")
        End If
        If MMapper.MMData.FoldersVisible Then
            m_swOut.Write("<visibility>1</visibility>")
        Else
            m_swOut.Write("<visibility>0</visibility>")
        End If

        ' Folders reuse the document's snippet text and line count. Without snippet text an empty
        ' snippet with maxLines 0 is written.
        If MMapper.MMData.DocSnippetText.Trim > "" Then
            m_swOut.WriteLine("<Snippet maxLines=" & Chr(34) & MMapper.MMData.DocSnippetLines.ToString & Chr(34) & _
                ">" & MMapper.MMData.DocSnippetText & "</Snippet>")
        Else
            m_swOut.WriteLine("<Snippet maxLines=" & Chr(34) & "0" & Chr(34) & "></Snippet>")
        End If

    End Sub

    ''' <summary>
    ''' Builds one Placemark from CurrentRecord and writes it as a single line. Callers pass the
    ''' floored magnitude raised to at least 1; with scheme icons it selects set "M" plus Magnitude.
    ''' Name and description come from the user templates through ParseText, the style from a shared
    ''' styleUrl or an inline style, and the point from the longitude and latitude fields.
    ''' </summary>
    Private Sub WritePlacemark(ByVal Magnitude As Integer)

        Dim strStyle As String = ""
        Dim bFeltTextFound As Boolean = False
        Dim bLineColored As Boolean = False
        Dim strline2 As New StringBuilder("<Placemark>")

        ' Name and description pass through ParseText. The record's fields go into the placemark
        ' as XML text (name, description, icon link, coordinates), so they are escaped first.
        Me.CurrentRecord = Array.ConvertAll(Me.CurrentRecord, AddressOf System.Security.SecurityElement.Escape)
        strline2.Append("<name>" & ParseText(MMapper.MMData.WaymarkText) & "</name>")

        strline2.Append("<description>" & ParseText(MMapper.MMData.WaymarkDescriptionText) & "</description>")

        strline2.Append("<Snippet maxLines=" & Chr(34) & "1" & Chr(34) & "></Snippet>")

        ' With scheme icons, the mmoGEarth style points to the shared styles written by
        ' CreateGoogleEarthStyles; other output styles get an inline Style on each placemark,
        ' because no shared styles are written for them. With icons from the file an inline style
        ' is always used.
        If MMapper.MMData.IconsFromFile = False Then

            If MMapper.MMData.MapOutputStyle = EnumSets.MMOutStyle.mmoGEarth Then
                'Determine the placemark style to use

                If m_intFeltCol > -2 Then
                    If m_intFeltCol = -1 Then
                        m_intFeltCol = MMapper.MapCols.FindElementFieldOrdinal("{FELT}")
                    End If

                    ' A negative ordinal leaves the felt flag False for this placemark.
                    If m_intFeltCol >= 0 Then
                        bFeltTextFound = ResolveBoolean(Me.CurrentRecord(m_intFeltCol), True, False)
                    End If

                End If

                If m_intInfoFlagCol > -2 Then
                    If m_intInfoFlagCol = -1 Then
                        m_intInfoFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{INFO}")
                    End If

                    If m_intInfoFlagCol >= 0 Then
                        bLineColored = ResolveBoolean(Me.CurrentRecord(m_intInfoFlagCol), False, True)
                    End If

                End If

                ' Same four-way choice as the counting in AnalyseData, so the chosen marker is one
                ' that GetMappingStyle gave a StyleMapCode.
                If bFeltTextFound = False And bLineColored = False Then
                    strStyle = iSets("M" & Magnitude.ToString).Marker(PLAIN_DATA).StyleMapCode
                ElseIf bFeltTextFound = True And bLineColored = False Then
                    strStyle = iSets("M" & Magnitude.ToString).Marker(FELT_DATA).StyleMapCode
                ElseIf bFeltTextFound = False And bLineColored = True Then
                    strStyle = iSets("M" & Magnitude.ToString).Marker(INFO_DATA).StyleMapCode
                Else
                    strStyle = iSets("M" & Magnitude.ToString).Marker(COMBO_DATA).StyleMapCode

                End If

                strline2.Append("<styleUrl>" & strStyle & "</styleUrl>")
            Else
                'No highlighting only created for Google Maps
                '=============================================
                strline2.Append(CreateInLineStyle(Magnitude))

            End If

        Else
            'Icons from file and so get them from the column data


            strline2.Append(CreateInLineStyle(Magnitude))

        End If

        'Add the longitude and latitude elements
        '========================================
        If m_intLongitudeCol > -2 Then
            ' The longitude and latitude ordinals may already have been set by AnalyseData in a
            ' location mode; otherwise they are looked up here on first use.
            If m_intLongitudeCol = -1 Then
                m_intLongitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LON}")
            End If
        End If


        If m_intLatitudeCol > -2 Then
            If m_intLatitudeCol = -1 Then
                m_intLatitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LAT}")
            End If
        End If


        ' KML coordinates are longitude first, then latitude, then an altitude written as 0. The
        ' field text is used as stored (escaped above), unlike ParseText's {LAT} and {LON}, which
        ' pass through Val.
        strline2.Append("<Point><coordinates>" & CurrentRecord(m_intLongitudeCol) & "," & CurrentRecord(m_intLatitudeCol) & ",0</coordinates></Point>")


        strline2.Append("</Placemark>")


        ' One placemark per output line.
        m_swOut.WriteLine(strline2.ToString)

    End Sub

    ''' <summary>
    ''' Writes a ScreenOverlay element from the overlay settings that StoreTaskIcons copied into
    ''' iSets, and writes nothing when the overlay icon file is blank.
    ''' </summary>
    Private Sub CreateScreenOverlayCode()
        Dim sBuilder As New StringBuilder("")

        If iSets.OverlayIconFile.Trim > "" Then
            sBuilder.Append("<ScreenOverlay>")
            ' The overlay name and link are inserted verbatim.
            sBuilder.Append("<name>" & iSets.OverlayName & "</name>")
            sBuilder.Append("<visibility>" & CStr(IIf(iSets.OverlayVisible, "1", "0")) & "</visibility>")
            sBuilder.Append("<Icon>")
            sBuilder.Append("<href>" & iSets.OverlayIconFile & "</href>")
            sBuilder.Append("</Icon>")
            ' Each of overlayXY, screenXY, rotationXY and size gets x and y values in the
            ' invariant culture, and units as given by the unit values' ToString.
            sBuilder.Append("<overlayXY x=" & Chr(34) & iSets.OverlayX.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " y=" & Chr(34) & iSets.OverlayY.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " xunits=" & Chr(34) & iSets.OverlayXUnits.ToString & Chr(34) & _
                " yunits=" & Chr(34) & iSets.OverlayYUnits.ToString & Chr(34) & _
                " />")

            sBuilder.Append("<screenXY x=" & Chr(34) & iSets.ScreenX.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " y=" & Chr(34) & iSets.ScreenY.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " xunits=" & Chr(34) & iSets.ScreenXUnits.ToString & Chr(34) & _
                " yunits=" & Chr(34) & iSets.ScreenYUnits.ToString & Chr(34) & _
                " />")

            sBuilder.Append("<rotationXY x=" & Chr(34) & iSets.RotationX.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " y=" & Chr(34) & iSets.RotationY.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " xunits=" & Chr(34) & iSets.RotationXUnits.ToString & Chr(34) & _
                " yunits=" & Chr(34) & iSets.RotationYUnits.ToString & Chr(34) & _
                " />")

            sBuilder.Append("<size x=" & Chr(34) & iSets.SizeX.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " y=" & Chr(34) & iSets.SizeY.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & _
                " xunits=" & Chr(34) & iSets.SizeXUnits.ToString & Chr(34) & _
                " yunits=" & Chr(34) & iSets.SizeYUnits.ToString & Chr(34) & _
                " />")
            sBuilder.Append("</ScreenOverlay>")


            If m_bswOutIsOpen Then
                m_swOut.WriteLine(sBuilder.ToString)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces each known {ELEMENT} placeholder in TextIn with the matching field of
    ''' CurrentRecord. An element is handled only when its placeholder appears, and its column is
    ''' looked up once and cached in the matching field. Placeholders for unknown elements stay as
    ''' literal text. Values are copied as they are, except {LAT} and {LON}, which are normalised,
    ''' and {MAG1}, which is formatted.
    ''' </summary>
    Private Function ParseText(ByVal TextIn As String) As String

        Dim sBuilder As New StringBuilder(TextIn)
        Dim strLine As String = ""
        Dim dblVal As Double = 0

        ' Presence is tested on the unchanged TextIn while the replacement is made in sBuilder, so
        ' each Replace swaps every occurrence of that placeholder at once.
        If m_intDeathsCol > -2 Then
            If TextIn.Contains("{DEATHS}") Then
                If m_intDeathsCol = -1 Then
                    m_intDeathsCol = MMapper.MapCols.FindElementFieldOrdinal("{DEATHS}")
                End If
                ' Deaths text is copied as stored; most placeholders below follow this same
                ' pattern.
                sBuilder.Replace("{DEATHS}", Me.CurrentRecord(m_intDeathsCol))
            End If
        End If

        If m_intDepthCol > -2 Then
            If TextIn.Contains("{DEPTH}") Then
                If m_intDepthCol = -1 Then
                    m_intDepthCol = MMapper.MapCols.FindElementFieldOrdinal("{DEPTH}")
                End If
                sBuilder.Replace("{DEPTH}", Me.CurrentRecord(m_intDepthCol))
            End If
        End If

        If m_intDisplacedCol > -2 Then
            If TextIn.Contains("{DISPLACED}") Then
                If m_intDisplacedCol = -1 Then
                    m_intDisplacedCol = MMapper.MapCols.FindElementFieldOrdinal("{DISPLACED}")
                End If
                sBuilder.Replace("{DISPLACED}", Me.CurrentRecord(m_intDisplacedCol))
            End If
        End If

        If m_intEconCostCol > -2 Then
            If TextIn.Contains("{ECONCOST}") Then
                If m_intEconCostCol = -1 Then
                    m_intEconCostCol = MMapper.MapCols.FindElementFieldOrdinal("{ECONCOST}")
                End If
                sBuilder.Replace("{ECONCOST}", Me.CurrentRecord(m_intEconCostCol))
            End If
        End If

        If m_intEventDateCol > -2 Then
            If TextIn.Contains("{EVDATE}") Then
                If m_intEventDateCol = -1 Then
                    m_intEventDateCol = MMapper.MapCols.FindElementFieldOrdinal("{EVDATE}")
                End If
                sBuilder.Replace("{EVDATE}", Me.CurrentRecord(m_intEventDateCol))
            End If
        End If

        If m_intEventDateTimeCol > -2 Then
            If TextIn.Contains("{EVDATETIME}") Then
                If m_intEventDateTimeCol = -1 Then
                    m_intEventDateTimeCol = MMapper.MapCols.FindElementFieldOrdinal("{EVDATETIME}")
                End If
                sBuilder.Replace("{EVDATETIME}", Me.CurrentRecord(m_intEventDateTimeCol))
            End If
        End If

        If m_intEventDayCol > -2 Then
            If TextIn.Contains("{EVDAY}") Then
                If m_intEventDayCol = -1 Then
                    m_intEventDayCol = MMapper.MapCols.FindElementFieldOrdinal("{EVDAY}")
                End If
                sBuilder.Replace("{EVDAY}", Me.CurrentRecord(m_intEventDayCol))
            End If
        End If

        If m_intEventHourCol > -2 Then
            If TextIn.Contains("{EVHOUR}") Then
                If m_intEventHourCol = -1 Then
                    m_intEventHourCol = MMapper.MapCols.FindElementFieldOrdinal("{EVHOUR}")
                End If
                sBuilder.Replace("{EVHOUR}", Me.CurrentRecord(m_intEventHourCol))
            End If
        End If

        ' {EQID}, {M1REV}, {M1TYPE} and {M1VER} are replaced only when a column is found, so an
        ' unmapped one stays in the output as literal placeholder text.
        If m_intEventIDCol > -2 Then
            If TextIn.Contains("{EQID}") Then
                If m_intEventIDCol = -1 Then
                    m_intEventIDCol = MMapper.MapCols.FindElementFieldOrdinal("{EQID}")
                End If
                If m_intEventIDCol > -1 Then
                    sBuilder.Replace("{EQID}", Me.CurrentRecord(m_intEventIDCol))
                End If
            End If
        End If


        If m_intEventMinuteCol > -2 Then
            If TextIn.Contains("{EVMIN}") Then
                If m_intEventMinuteCol = -1 Then
                    m_intEventMinuteCol = MMapper.MapCols.FindElementFieldOrdinal("{EVMIN}")
                End If
                sBuilder.Replace("{EVMIN}", Me.CurrentRecord(m_intEventMinuteCol))
            End If
        End If

        If m_intEventMonthCol > -2 Then
            If TextIn.Contains("{EVMONTH}") Then
                If m_intEventMonthCol = -1 Then
                    m_intEventMonthCol = MMapper.MapCols.FindElementFieldOrdinal("{EVMONTH}")
                End If
                sBuilder.Replace("{EVMONTH}", Me.CurrentRecord(m_intEventMonthCol))
            End If
        End If

        If m_intEventSecondsCol > -2 Then
            If TextIn.Contains("{EVSECS}") Then
                If m_intEventSecondsCol = -1 Then
                    m_intEventSecondsCol = MMapper.MapCols.FindElementFieldOrdinal("{EVSECS}")
                End If
                sBuilder.Replace("{EVSECS}", Me.CurrentRecord(m_intEventSecondsCol))
            End If
        End If

        If m_intEventTimeCol > -2 Then
            If TextIn.Contains("{EVTIME}") Then
                If m_intEventTimeCol = -1 Then
                    m_intEventTimeCol = MMapper.MapCols.FindElementFieldOrdinal("{EVTIME}")
                End If
                sBuilder.Replace("{EVTIME}", Me.CurrentRecord(m_intEventTimeCol))
            End If
        End If

        If m_intEventYearCol > -2 Then
            If TextIn.Contains("{EVYEAR}") Then
                If m_intEventYearCol = -1 Then
                    m_intEventYearCol = MMapper.MapCols.FindElementFieldOrdinal("{EVYEAR}")
                End If
                sBuilder.Replace("{EVYEAR}", Me.CurrentRecord(m_intEventYearCol))
            End If
        End If

        ' {FELT} and {INFO} print the raw field text, not the True or False that ResolveBoolean
        ' derives from it.
        If m_intFeltCol > -2 Then
            If TextIn.Contains("{FELT}") Then
                If m_intFeltCol = -1 Then
                    m_intFeltCol = MMapper.MapCols.FindElementFieldOrdinal("{FELT}")
                End If
                sBuilder.Replace("{FELT}", Me.CurrentRecord(m_intFeltCol))
            End If
        End If

        If m_intInfoFlagCol > -2 Then
            If TextIn.Contains("{INFO}") Then
                If m_intInfoFlagCol = -1 Then
                    m_intInfoFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{INFO}")
                End If
                sBuilder.Replace("{INFO}", Me.CurrentRecord(m_intInfoFlagCol))
            End If
        End If

        If m_intInjuredCol > -2 Then
            If TextIn.Contains("{INJURED}") Then
                If m_intInjuredCol = -1 Then
                    m_intInjuredCol = MMapper.MapCols.FindElementFieldOrdinal("{INJURED}")
                End If
                sBuilder.Replace("{INJURED}", Me.CurrentRecord(m_intInjuredCol))
            End If
        End If

        If m_intLatitudeCol > -2 Then
            If TextIn.Contains("{LAT}") Then
                If m_intLatitudeCol = -1 Then
                    m_intLatitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LAT}")
                End If
                ' Val normalises the number: " -33.450" becomes -33.45 and "12.5N" becomes 12.5.
                ' The result is then written with a decimal point under any culture.
                sBuilder.Replace("{LAT}", Val(CurrentRecord(m_intLatitudeCol)).ToString(Globalization.CultureInfo.InvariantCulture))
            End If
        End If

        If m_intLongitudeCol > -2 Then
            If TextIn.Contains("{LON}") Then
                If m_intLongitudeCol = -1 Then
                    m_intLongitudeCol = MMapper.MapCols.FindElementFieldOrdinal("{LON}")
                End If
                sBuilder.Replace("{LON}", Val(CurrentRecord(m_intLongitudeCol)).ToString(Globalization.CultureInfo.InvariantCulture))
            End If
        End If

        If m_intMag1EnergyCol > -2 Then
            If TextIn.Contains("{M1ENER}") Then
                If m_intMag1EnergyCol = -1 Then
                    m_intMag1EnergyCol = MMapper.MapCols.FindElementFieldOrdinal("{M1ENER}")
                End If
                sBuilder.Replace("{M1ENER}", Me.CurrentRecord(m_intMag1EnergyCol))
            End If
        End If

        If m_intMag1RevisedFlagCol > -2 Then
            If TextIn.Contains("{M1REV}") Then
                If m_intMag1RevisedFlagCol = -1 Then
                    m_intMag1RevisedFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{M1REV}")
                End If
                If m_intMag1RevisedFlagCol > -1 Then
                    sBuilder.Replace("{M1REV}", Me.CurrentRecord(m_intMag1RevisedFlagCol))
                End If
            End If
        End If

        If m_intMag1SourceCol > -2 Then
            If TextIn.Contains("{M1SRC}") Then
                If m_intMag1SourceCol = -1 Then
                    m_intMag1SourceCol = MMapper.MapCols.FindElementFieldOrdinal("{M1SRC}")
                End If
                sBuilder.Replace("{M1SRC}", Me.CurrentRecord(m_intMag1SourceCol))
            End If
        End If

        If m_intMag1StationsCol > -2 Then
            If TextIn.Contains("{M1STNS}") Then
                If m_intMag1StationsCol = -1 Then
                    m_intMag1StationsCol = MMapper.MapCols.FindElementFieldOrdinal("{M1STNS}")
                End If
                sBuilder.Replace("{M1STNS}", Me.CurrentRecord(m_intMag1StationsCol))
            End If
        End If

        If m_intMag1TypeCol > -2 Then
            If TextIn.Contains("{M1TYPE}") Then
                If m_intMag1TypeCol = -1 Then
                    m_intMag1TypeCol = MMapper.MapCols.FindElementFieldOrdinal("{M1TYPE}")
                End If
                If m_intMag1TypeCol > -1 Then
                    sBuilder.Replace("{M1TYPE}", Me.CurrentRecord(m_intMag1TypeCol))
                End If
            End If
        End If

        If m_intMag1VersionCol > -2 Then
            If TextIn.Contains("{M1VER}") Then
                If m_intMag1VersionCol = -1 Then
                    m_intMag1VersionCol = MMapper.MapCols.FindElementFieldOrdinal("{M1VER}")
                End If
                If m_intMag1VersionCol > -1 Then
                    sBuilder.Replace("{M1VER}", Me.CurrentRecord(m_intMag1VersionCol))
                End If
            End If
        End If


        If m_intMag2EnergyCol > -2 Then
            If TextIn.Contains("{M2ENER}") Then
                If m_intMag2EnergyCol = -1 Then
                    m_intMag2EnergyCol = MMapper.MapCols.FindElementFieldOrdinal("{M2ENER}")
                End If
                sBuilder.Replace("{M2ENER}", Me.CurrentRecord(m_intMag2EnergyCol))
            End If
        End If

        If m_intMag2RevisedFlagCol > -2 Then
            If TextIn.Contains("{M2REV}") Then
                If m_intMag2RevisedFlagCol = -1 Then
                    m_intMag2RevisedFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{M2REV}")
                End If
                sBuilder.Replace("{M2REV}", Me.CurrentRecord(m_intMag2RevisedFlagCol))
            End If
        End If

        If m_intMag2SourceCol > -2 Then
            If TextIn.Contains("{M2SRC}") Then
                If m_intMag2SourceCol = -1 Then
                    m_intMag2SourceCol = MMapper.MapCols.FindElementFieldOrdinal("{M2SRC}")
                End If
                sBuilder.Replace("{M2SRC}", Me.CurrentRecord(m_intMag2SourceCol))
            End If
        End If

        If m_intMag2StationsCol > -2 Then
            If TextIn.Contains("{M2STNS}") Then
                If m_intMag2StationsCol = -1 Then
                    m_intMag2StationsCol = MMapper.MapCols.FindElementFieldOrdinal("{M2STNS}")
                End If
                sBuilder.Replace("{M2STNS}", Me.CurrentRecord(m_intMag2StationsCol))
            End If
        End If

        If m_intMag2TypeCol > -2 Then
            If TextIn.Contains("{M2TYPE}") Then
                If m_intMag2TypeCol = -1 Then
                    m_intMag2TypeCol = MMapper.MapCols.FindElementFieldOrdinal("{M2TYPE}")
                End If
                sBuilder.Replace("{M2TYPE}", Me.CurrentRecord(m_intMag2TypeCol))
            End If
        End If


        If m_intMag2VersionCol > -2 Then
            If TextIn.Contains("{M2VER}") Then
                If m_intMag2VersionCol = -1 Then
                    m_intMag2VersionCol = MMapper.MapCols.FindElementFieldOrdinal("{M2VER}")
                End If
                sBuilder.Replace("{M2VER}", Me.CurrentRecord(m_intMag2VersionCol))
            End If
        End If


        If m_intMag3EnergyCol > -2 Then
            If TextIn.Contains("{M3ENER}") Then
                If m_intMag3EnergyCol = -1 Then
                    m_intMag3EnergyCol = MMapper.MapCols.FindElementFieldOrdinal("{M3ENER}")
                End If
                sBuilder.Replace("{M3ENER}", Me.CurrentRecord(m_intMag3EnergyCol))
            End If
        End If


        If m_intMag3RevisedFlagCol > -2 Then
            If TextIn.Contains("{M3REV}") Then
                If m_intMag3RevisedFlagCol = -1 Then
                    m_intMag3RevisedFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{M3REV}")
                End If
                sBuilder.Replace("{M3REV}", Me.CurrentRecord(m_intMag3RevisedFlagCol))
            End If
        End If


        If m_intMag3SourceCol > -2 Then
            If TextIn.Contains("{M3SRC}") Then
                If m_intMag3SourceCol = -1 Then
                    m_intMag3SourceCol = MMapper.MapCols.FindElementFieldOrdinal("{M3SRC}")
                End If
                sBuilder.Replace("{M3SRC}", Me.CurrentRecord(m_intMag3SourceCol))
            End If
        End If


        If m_intMag3StationsCol > -2 Then
            If TextIn.Contains("{M3STNS}") Then
                If m_intMag3StationsCol = -1 Then
                    m_intMag3StationsCol = MMapper.MapCols.FindElementFieldOrdinal("{M3STNS}")
                End If
                sBuilder.Replace("{M3STNS}", Me.CurrentRecord(m_intMag3StationsCol))
            End If
        End If


        If m_intMag3TypeCol > -2 Then
            If TextIn.Contains("{M3TYPE}") Then
                If m_intMag3TypeCol = -1 Then
                    m_intMag3TypeCol = MMapper.MapCols.FindElementFieldOrdinal("{M3TYPE}")
                End If
                sBuilder.Replace("{M3TYPE}", Me.CurrentRecord(m_intMag3TypeCol))
            End If
        End If


        If m_intMag3VersionCol > -2 Then
            If TextIn.Contains("{M3VER}") Then
                If m_intMag3VersionCol = -1 Then
                    m_intMag3VersionCol = MMapper.MapCols.FindElementFieldOrdinal("{M3VER}")
                End If
                sBuilder.Replace("{M3VER}", Me.CurrentRecord(m_intMag3VersionCol))
            End If
        End If


        If m_intMag4EnergyCol > -2 Then
            If TextIn.Contains("{M4ENER}") Then
                If m_intMag4EnergyCol = -1 Then
                    m_intMag4EnergyCol = MMapper.MapCols.FindElementFieldOrdinal("{M4ENER}")
                End If
                sBuilder.Replace("{M4ENER}", Me.CurrentRecord(m_intMag4EnergyCol))
            End If
        End If


        If m_intMag4RevisedFlagCol > -2 Then
            If TextIn.Contains("{M4REV}") Then
                If m_intMag4RevisedFlagCol = -1 Then
                    m_intMag4RevisedFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{M4REV}")
                End If
                sBuilder.Replace("{M4REV}", Me.CurrentRecord(m_intMag4RevisedFlagCol))
            End If
        End If


        If m_intMag4SourceCol > -2 Then
            If TextIn.Contains("{M4SRC}") Then
                If m_intMag4SourceCol = -1 Then
                    m_intMag4SourceCol = MMapper.MapCols.FindElementFieldOrdinal("{M4SRC}")
                End If
                sBuilder.Replace("{M4SRC}", Me.CurrentRecord(m_intMag4SourceCol))
            End If
        End If


        If m_intMag4StationsCol > -2 Then
            If TextIn.Contains("{M4STNS}") Then
                If m_intMag4StationsCol = -1 Then
                    m_intMag4StationsCol = MMapper.MapCols.FindElementFieldOrdinal("{M4STNS}")
                End If
                sBuilder.Replace("{M4STNS}", Me.CurrentRecord(m_intMag4StationsCol))
            End If
        End If


        If m_intMag4TypeCol > -2 Then
            If TextIn.Contains("{M4TYPE}") Then
                If m_intMag4TypeCol = -1 Then
                    m_intMag4TypeCol = MMapper.MapCols.FindElementFieldOrdinal("{M4TYPE}")
                End If
                sBuilder.Replace("{M4TYPE}", Me.CurrentRecord(m_intMag4TypeCol))
            End If
        End If


        If m_intMag4VersionCol > -2 Then
            If TextIn.Contains("{M4VER}") Then
                If m_intMag4VersionCol = -1 Then
                    m_intMag4VersionCol = MMapper.MapCols.FindElementFieldOrdinal("{M4VER}")
                End If
                sBuilder.Replace("{M4VER}", Me.CurrentRecord(m_intMag4VersionCol))
            End If
        End If


        If m_intMag5EnergyCol > -2 Then
            If TextIn.Contains("{M5ENER}") Then
                If m_intMag5EnergyCol = -1 Then
                    m_intMag5EnergyCol = MMapper.MapCols.FindElementFieldOrdinal("{M5ENER}")
                End If
                sBuilder.Replace("{M5ENER}", Me.CurrentRecord(m_intMag5EnergyCol))
            End If
        End If


        If m_intMag5RevisedFlagCol > -2 Then
            If TextIn.Contains("{M5REV}") Then
                If m_intMag5RevisedFlagCol = -1 Then
                    m_intMag5RevisedFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{M5REV}")
                End If
                sBuilder.Replace("{M5REV}", Me.CurrentRecord(m_intMag5RevisedFlagCol))
            End If
        End If


        If m_intMag5SourceCol > -2 Then
            If TextIn.Contains("{M5SRC}") Then
                If m_intMag5SourceCol = -1 Then
                    m_intMag5SourceCol = MMapper.MapCols.FindElementFieldOrdinal("{M5SRC}")
                End If
                sBuilder.Replace("{M5SRC}", Me.CurrentRecord(m_intMag5SourceCol))
            End If
        End If


        If m_intMag5StationsCol > -2 Then
            If TextIn.Contains("{M5STNS}") Then
                If m_intMag5StationsCol = -1 Then
                    m_intMag5StationsCol = MMapper.MapCols.FindElementFieldOrdinal("{M5STNS}")
                End If
                sBuilder.Replace("{M5STNS}", Me.CurrentRecord(m_intMag5StationsCol))
            End If
        End If


        If m_intMag5TypeCol > -2 Then
            If TextIn.Contains("{M5TYPE}") Then
                If m_intMag5TypeCol = -1 Then
                    m_intMag5TypeCol = MMapper.MapCols.FindElementFieldOrdinal("{M5TYPE}")
                End If
                sBuilder.Replace("{M5TYPE}", Me.CurrentRecord(m_intMag5TypeCol))
            End If
        End If


        If m_intMag5VersionCol > -2 Then
            If TextIn.Contains("{M5VER}") Then
                If m_intMag5VersionCol = -1 Then
                    m_intMag5VersionCol = MMapper.MapCols.FindElementFieldOrdinal("{M5VER}")
                End If
                sBuilder.Replace("{M5VER}", Me.CurrentRecord(m_intMag5VersionCol))
            End If
        End If

        ' {MAG1} always goes through Val, so "4.70" prints as 4.7 and a whole number gets one
        ' decimal place.
        If m_intMagnitude1Col > -2 Then
            If TextIn.Contains("{MAG1}") Then
                If m_intMagnitude1Col = -1 Then
                    m_intMagnitude1Col = MMapper.MapCols.FindElementFieldOrdinal("{MAG1}")
                End If
                dblVal = Val(CurrentRecord(m_intMagnitude1Col))
                ' Fractional values use the default ToString, which follows the current culture's
                ' decimal separator; whole values use the "0.0" pattern. Examples: "5" becomes
                ' "5.0", "4.75" stays "4.75", and blank text becomes "0.0".
                If Math.Floor(dblVal) < dblVal Then
                    sBuilder.Replace("{MAG1}", dblVal.ToString)
                Else
                    sBuilder.Replace("{MAG1}", dblVal.ToString("0.0"))
                End If


            End If
        End If

        If m_intMagnitude2Col > -2 Then
            If TextIn.Contains("{MAG2}") Then
                If m_intMagnitude2Col = -1 Then
                    m_intMagnitude2Col = MMapper.MapCols.FindElementFieldOrdinal("{MAG2}")
                End If
                ' Only {MAG1} is formatted. {MAG2} to {MAG5} are copied as stored, so a value of
                ' "5" prints as "5" here but as "5.0" through {MAG1}.
                sBuilder.Replace("{MAG2}", Me.CurrentRecord(m_intMagnitude2Col))
            End If
        End If

        If m_intMagnitude3Col > -2 Then
            If TextIn.Contains("{MAG3}") Then
                If m_intMagnitude3Col = -1 Then
                    m_intMagnitude3Col = MMapper.MapCols.FindElementFieldOrdinal("{MAG3}")
                End If
                sBuilder.Replace("{MAG3}", Me.CurrentRecord(m_intMagnitude3Col))
            End If
        End If

        If m_intMagnitude4Col > -2 Then
            If TextIn.Contains("{MAG4}") Then
                If m_intMagnitude4Col = -1 Then
                    m_intMagnitude4Col = MMapper.MapCols.FindElementFieldOrdinal("{MAG4}")
                End If
                sBuilder.Replace("{MAG4}", Me.CurrentRecord(m_intMagnitude4Col))
            End If
        End If

        If m_intMagnitude5Col > -2 Then
            If TextIn.Contains("{MAG5}") Then
                If m_intMagnitude5Col = -1 Then
                    m_intMagnitude5Col = MMapper.MapCols.FindElementFieldOrdinal("{MAG5}")
                End If
                sBuilder.Replace("{MAG5}", Me.CurrentRecord(m_intMagnitude5Col))
            End If
        End If

        If m_intOtherInfo1Col > -2 Then
            If TextIn.Contains("{OTHERINFO1}") Then
                If m_intOtherInfo1Col = -1 Then
                    m_intOtherInfo1Col = MMapper.MapCols.FindElementFieldOrdinal("{OTHERINFO1}")
                End If
                sBuilder.Replace("{OTHERINFO1}", Me.CurrentRecord(m_intOtherInfo1Col))
            End If
        End If

        If m_intOtherInfo2Col > -2 Then
            If TextIn.Contains("{OTHERINFO2}") Then
                If m_intOtherInfo2Col = -1 Then
                    m_intOtherInfo2Col = MMapper.MapCols.FindElementFieldOrdinal("{OTHERINFO2}")
                End If
                sBuilder.Replace("{OTHERINFO2}", Me.CurrentRecord(m_intOtherInfo2Col))
            End If
        End If

        ' {PLACE} may point at the place column that AnalyseData created in mode 3 or filled in
        ' modes 1 and 2, so placemark text shows the looked-up name.
        If m_intPlaceCol > -2 Then
            If TextIn.Contains("{PLACE}") Then
                If m_intPlaceCol = -1 Then
                    m_intPlaceCol = MMapper.MapCols.FindElementFieldOrdinal("{PLACE}")
                End If
                sBuilder.Replace("{PLACE}", Me.CurrentRecord(m_intPlaceCol))
            End If
        End If

        ' Template text outside the placeholders, including any markup, comes back unchanged; only
        ' the record values were escaped, by WritePlacemark before it calls this.
        Return sBuilder.ToString
    End Function

    ''' <summary>
    ''' Returns an inline Style holding one IconStyle for a placemark. For scheme icons it picks the
    ''' marker by the felt and info flags, resolves a "$WebDir/" prefix, and adds the normal icon
    ''' scale and any hot spot. For icons from the file it uses the {ICONFIELD} column or, without
    ''' one, the default icon for the magnitude. No label or balloon style is written here.
    ''' </summary>
    Private Function CreateInLineStyle(ByVal Magnitude As Integer) As String

        Dim sBuilder As New StringBuilder("<Style><IconStyle>")
        Dim sIcon As New StringBuilder("")
        Dim decScaleValue As Decimal = 0D
        Dim strIconURL As String = ""
        Dim bFeltTextFound As Boolean = False
        Dim bLineColored As Boolean = False
        Dim bHasHotSpot As Boolean = False
        Dim strHotInfo As String = ""
        Dim strWebDir As String = ""

        If MMapper.MMData.IconsFromFile = False Then

            If m_intFeltCol > -2 Then
                If m_intFeltCol = -1 Then
                    m_intFeltCol = MMapper.MapCols.FindElementFieldOrdinal("{FELT}")
                End If

                If m_intFeltCol >= 0 Then
                    bFeltTextFound = ResolveBoolean(Me.CurrentRecord(m_intFeltCol), True, False)
                End If

            End If

            If m_intInfoFlagCol > -2 Then
                If m_intInfoFlagCol = -1 Then
                    m_intInfoFlagCol = MMapper.MapCols.FindElementFieldOrdinal("{INFO}")
                End If

                If m_intInfoFlagCol >= 0 Then
                    bLineColored = ResolveBoolean(Me.CurrentRecord(m_intInfoFlagCol), False, True)
                End If

            End If


            ' The public icon location is read once per call and used only when the chosen link
            ' starts with "$WebDir/".
            strWebDir = CStr(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.pppIconPublicSide, ""))

            If bFeltTextFound = False And bLineColored = False Then
                strIconURL = iSets("M" & Magnitude.ToString).Marker(PLAIN_DATA).IconHREF
                ' Only a leading "$WebDir/" is replaced here, unlike GetMappingStyle, which
                ' replaces the marker anywhere in the link.
                If strIconURL.StartsWith("$WebDir/") Then
                    sIcon.Length = 0
                    sIcon.Append(strIconURL)
                    sIcon.Replace("$WebDir", strWebDir)
                    strIconURL = sIcon.ToString
                End If

                ' The hot spot text is added only for markers that use a hot spot.
                bHasHotSpot = iSets("M" & Magnitude.ToString).Marker(PLAIN_DATA).UsesHotSpot
                If bHasHotSpot Then
                    strHotInfo = iSets("M" & Magnitude.ToString).Marker(PLAIN_DATA).GetHotSpotValues
                End If


            ElseIf bFeltTextFound = True And bLineColored = False Then
                strIconURL = iSets("M" & Magnitude.ToString).Marker(FELT_DATA).IconHREF
                If strIconURL.StartsWith("$WebDir/") Then
                    sIcon.Length = 0
                    sIcon.Append(strIconURL)
                    sIcon.Replace("$WebDir", strWebDir)
                    strIconURL = sIcon.ToString
                End If

                bHasHotSpot = iSets("M" & Magnitude.ToString).Marker(FELT_DATA).UsesHotSpot
                If bHasHotSpot Then
                    strHotInfo = iSets("M" & Magnitude.ToString).Marker(FELT_DATA).GetHotSpotValues
                End If

            ElseIf bFeltTextFound = False And bLineColored = True Then
                strIconURL = iSets("M" & Magnitude.ToString).Marker(INFO_DATA).IconHREF
                If strIconURL.StartsWith("$WebDir/") Then
                    sIcon.Length = 0
                    sIcon.Append(strIconURL)
                    sIcon.Replace("$WebDir", strWebDir)
                    strIconURL = sIcon.ToString
                End If

                bHasHotSpot = iSets("M" & Magnitude.ToString).Marker(INFO_DATA).UsesHotSpot
                If bHasHotSpot Then
                    strHotInfo = iSets("M" & Magnitude.ToString).Marker(INFO_DATA).GetHotSpotValues
                End If

            Else
                strIconURL = iSets("M" & Magnitude.ToString).Marker(COMBO_DATA).IconHREF
                If strIconURL.StartsWith("$WebDir/") Then
                    sIcon.Length = 0
                    sIcon.Append(strIconURL)
                    sIcon.Replace("$WebDir", strWebDir)
                    strIconURL = sIcon.ToString
                End If

                bHasHotSpot = iSets("M" & Magnitude.ToString).Marker(COMBO_DATA).UsesHotSpot
                If bHasHotSpot Then
                    strHotInfo = iSets("M" & Magnitude.ToString).Marker(COMBO_DATA).GetHotSpotValues
                End If

            End If

            ' The scale is the set's normal icon scale, written by Decimal.ToString under the
            ' current culture.
            decScaleValue = iSets("M" & Magnitude.ToString).NormalIconScale

            sBuilder.Append("<scale>" & decScaleValue.ToString & "</scale>")
            sBuilder.Append("<Icon><href>" & strIconURL & "</href></Icon>")


            If bHasHotSpot Then
                sBuilder.Append(strHotInfo)
            End If

        Else
            'Icon from file mode

            If m_intIconFieldCol > -2 Then
                ' Icons from the file: the {ICONFIELD} column is looked up once and, if it is
                ' mapped, each record's field is used as the link as it stands.
                If m_intIconFieldCol = -1 Then
                    m_intIconFieldCol = MMapper.MapCols.FindElementFieldOrdinal("{ICONFIELD}")
                End If

                If m_intIconFieldCol >= 0 Then
                    ' The field was already escaped by WritePlacemark, so an ampersand in a link
                    ' is written as &amp;.
                    strIconURL = CurrentRecord(m_intIconFieldCol)

                Else
                    ' Without an icon column the magnitude picks a default icon, with 0 and 1 both
                    ' using DefaultIcon(1). No case matches a magnitude above 9, which leaves the
                    ' link empty.
                    Select Case Magnitude
                        Case 0, 1
                            strIconURL = MMapper.DefaultIcon(1)
                        Case 2
                            strIconURL = MMapper.DefaultIcon(2)
                        Case 3
                            strIconURL = MMapper.DefaultIcon(3)
                        Case 4

                            strIconURL = MMapper.DefaultIcon(4)
                        Case 5

                            strIconURL = MMapper.DefaultIcon(5)
                        Case 6

                            strIconURL = MMapper.DefaultIcon(6)
                        Case 7

                            strIconURL = MMapper.DefaultIcon(7)
                        Case 8

                            strIconURL = MMapper.DefaultIcon(8)
                        Case 9

                            strIconURL = MMapper.DefaultIcon(9)
                    End Select
                End If

            End If

            ' In file-icon mode no scale or hot spot is written.
            sBuilder.Append("<Icon><href>" & strIconURL & "</href></Icon>")

        End If

        ' Both branches end here, so every inline style holds exactly one IconStyle.
        sBuilder.Append("</IconStyle></Style>")

        Return sBuilder.ToString

    End Function

    ''' <summary>
    ''' Closes the most recently opened Folder. Unlike the document and footer writers it does not
    ''' check the open flag; every call to it follows a successful OpenOutput.
    ''' </summary>
    Private Sub CloseFolderElement()
        m_swOut.WriteLine("</Folder>")

    End Sub

    ''' <summary>
    ''' Closes the Document opened by OpenDocumentElement, and only while the writer is open.
    ''' </summary>
    Private Sub CloseDocumentElement()
        If m_bswOutIsOpen Then
            m_swOut.WriteLine("</Document>")
        End If

    End Sub

    ''' <summary>
    ''' Ends the kml element written by WriteFileHeader; this is the last write before CloseOutput.
    ''' </summary>
    Private Sub WriteFileFooter()
        If m_bswOutIsOpen Then
            m_swOut.WriteLine("</kml>")
        End If
    End Sub

    ''' <summary>
    ''' Packs the finished .kml into a .kmz beside it. It zips the file into the temp folder,
    ''' renames the zip to .kmz there, copies it over any .kmz of the same name in the output
    ''' folder, points MMOutputKMLZFile at the copy, and deletes the .kml unless MMRetainKML is set.
    ''' Returns True once the copy succeeds; an error in an earlier step shows a message naming that
    ''' stage.
    ''' </summary>
    Private Function MakeKMZ() As Boolean

        Dim bRetVal As Boolean = False
        Dim bZipSuccess As Boolean = False
        Dim bRenameAttempted As Boolean = False

        Dim strExt As String
        Dim strPath As String
        Dim classFZip As New ICSharpCode.SharpZipLib.Zip.FastZip

        ' strExt serves as the base file name and strPath as the folder of the current KML path;
        ' ".kml", ".zip" and ".kmz" are appended to the base name. For "quakes.kml" the other
        ' files are "quakes.zip" and "quakes.kmz".
        strExt = MGeneral.FileOrExtensionFromPath(MMapper.MMOutputKMLZFile, False)
        strPath = MGeneral.NameFromPathAndFilename(MMapper.MMOutputKMLZFile, True)

        bZipSuccess = False
        bRenameAttempted = False
        bRetVal = False
        Dim strTempPath As String


        ' The zip and the rename both happen in the temp folder; only the finished .kmz is copied
        ' to the output folder.
        strTempPath = My.Computer.FileSystem.SpecialDirectories.Temp

        Try

            ' Any zip with the same base name left by an earlier run is removed before packing.
            If My.Computer.FileSystem.FileExists(strTempPath & "\" & strExt & ".zip") Then
                My.Computer.FileSystem.DeleteFile(strTempPath & "\" & strExt & ".zip")
            End If


            ' FastZip packs the file in strPath named strExt & ".kml". Recursion is off, and the
            ' filter is an escaped regular expression anchored to the whole file name.
            classFZip.CreateZip(strTempPath & "\" & strExt & ".zip", strPath, False, System.Text.RegularExpressions.Regex.Escape(Path.DirectorySeparatorChar & strExt & ".kml") & "$")

            ' From here on, a failure is reported as a rename or copy problem rather than a zip
            ' problem.
            bZipSuccess = True

            ' RenameFile fails if the target name exists, so an older temp .kmz of the same name
            ' is deleted first. The renamed .kmz stays in the temp folder after the copy and is
            ' removed here on the next run with the same name.
            If My.Computer.FileSystem.FileExists(strTempPath & "\" & strExt & ".kmz") Then

                My.Computer.FileSystem.DeleteFile(strTempPath & "\" & strExt & ".kmz")
            End If

            ' RenameFile takes only the new file name, not a path, so the .kmz stays in the temp
            ' folder.
            My.Computer.FileSystem.RenameFile(strTempPath & "\" & strExt & ".zip", strExt & ".kmz")

            bRenameAttempted = True

            ' CopyFile without an overwrite argument fails when the target exists, so an existing
            ' .kmz in the output folder is deleted first.
            If My.Computer.FileSystem.FileExists(strPath & "\" & strExt & ".kmz") Then
                My.Computer.FileSystem.DeleteFile(strPath & "\" & strExt & ".kmz")
            End If

            My.Computer.FileSystem.CopyFile(strTempPath & "\" & strExt & ".kmz", _
                strPath & "\" & strExt & ".kmz")

            bRetVal = True

            ' From here on CreateMapperFile and its caller see the .kmz path instead of the .kml
            ' path.
            MMapper.MMOutputKMLZFile = strPath & "\" & strExt & ".kmz"


            'Delete the KML file
            '====================
            Try

                ' The KML is kept when MMRetainKML is set.
                If MMapper.MMRetainKML = False Then
                    My.Computer.FileSystem.DeleteFile(strPath & "\" & strExt & ".kml")
                End If


            Catch ex As Exception
                ' A failure to delete the KML is reported only as information; the method still
                ' returns True.
                MessageBox.Show("Everything worked OK except the KML file did not get deleted. No problem!", _
                    MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try

        Catch ex As Exception

            ' Failures after the rename attempt show a message and return False.
            If bZipSuccess = False Then
                ' bZipSuccess False means packing never completed: either CreateZip failed or the
                ' delete of an old temp zip before it.
                MessageBox.Show("Sorry, the zip file was not created as something did not work out: " & ex.Message, _
                MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf bZipSuccess = True AndAlso bRenameAttempted = False Then
                ' The zip was made, but deleting the old temp .kmz or the rename failed.
                MessageBox.Show("Sorry, the zip file was created but could not be renamed to KMZ: " & ex.Message, _
                MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The rename was reached; deleting the old output .kmz, or the copy itself,
                ' failed.
                MessageBox.Show("Sorry, the KMZ file could not be copied to the output folder: " & ex.Message, _
                MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

        Return bRetVal
    End Function

    ''' <summary>
    ''' Turns "YYYY-MM-DD" text into "DD Mon YYYY" by character position: characters 9 and 10 give
    ''' the day, 6 and 7 the month, and 1 to 4 the year. For input "YYYY-07-DD" the result is "DD
    ''' Jul YYYY".
    ''' </summary>
    Private Function CreateEventDate(ByVal EventDateIn As String) As String

        Dim strRet As String = ""

        'Event date is YYYY-MM-DD - need DD MMM YYYY

        strRet = EventDateIn.Substring(8, 2) & " "

        ' A month outside "01" to "12" matches no case and adds nothing, so the result has two
        ' spaces between day and year. Text shorter than ten characters makes Substring throw.
        Select Case EventDateIn.Substring(5, 2)

            Case "01"
                strRet = strRet & "Jan"
            Case "02"
                strRet = strRet & "Feb"
            Case "03"
                strRet = strRet & "Mar"
            Case "04"
                strRet = strRet & "Apr"
            Case "05"
                strRet = strRet & "May"
            Case "06"
                strRet = strRet & "Jun"
            Case "07"
                strRet = strRet & "Jul"
            Case "08"
                strRet = strRet & "Aug"
            Case "09"
                strRet = strRet & "Sep"
            Case "10"
                strRet = strRet & "Oct"
            Case "11"
                strRet = strRet & "Nov"
            Case "12"
                strRet = strRet & "Dec"
        End Select

        ' The year is taken from the first four characters whatever they hold.
        strRet = strRet & " " & EventDateIn.Substring(0, 4)

        Return strRet

    End Function

    ''' <summary>
    ''' Loads the icon scheme into iSets when icons do not come from the file, using the attached
    ''' scheme or the system default when none is named. It copies the scheme's screen overlay
    ''' settings. Then, for each magnitude from 1 to 9, it adds a set with the scheme's icon scales
    ''' and MMData's label scales, and fills the set's PLAIN, FELT, INFO and COMBO markers with icon
    ''' link, hot spot use and hot spot position. No set is added for magnitudes above 9.
    ''' </summary>
    Private Sub StoreTaskIcons()

        'Need to load the icon stuff from the icon scheme to the mapper class
        '=====================================================================

        If MMapper.MMData.IconsFromFile = False Then

            ' Replaced in both branches below by the scheme that the configuration returns.
            Dim SchemeData As New IconSchemeData
            Dim bIsSystemDefault As Boolean = False


            ' A named scheme is fetched by name; the system default is flagged so that hot spot
            ' positions are not copied from it.
            If MMapper.MMData.AttachedIconScheme.Trim > "" Then

                'Get the scheme value
                '====================
                SchemeData = Config.GetIconSchemeData(MMapper.MMData.AttachedIconScheme)
                ' Choosing "<System Default>" by name is treated the same as naming no scheme.
                If MMapper.MMData.AttachedIconScheme = "<System Default>" Then
                    bIsSystemDefault = True
                End If
            Else
                'Get the default icon style
                SchemeData = Config.GetIconSchemeData("<System Default>")
                bIsSystemDefault = True
            End If


            ' Overlay settings are copied whatever the scheme; CreateScreenOverlayCode writes them
            ' only when the overlay icon file is not blank.
            iSets.OverlayName = SchemeData.OverlayTitle

            iSets.OverlayIconFile = SchemeData.OverlayIconFile
            iSets.OverlayVisible = SchemeData.OverlayVisible
            iSets.OverlayX = SchemeData.OverlayX
            iSets.OverlayXUnits = SchemeData.OverlayXUnits
            iSets.OverlayY = SchemeData.OverlayY
            iSets.OverlayYUnits = SchemeData.OverlayYUnits

            iSets.ScreenX = SchemeData.ScreenX
            iSets.ScreenXUnits = SchemeData.ScreenXUnits
            iSets.ScreenY = SchemeData.ScreenY
            iSets.ScreenYUnits = SchemeData.ScreenYUnits
            iSets.RotationX = SchemeData.RotationX
            iSets.RotationXUnits = SchemeData.RotationXUnits
            iSets.RotationY = SchemeData.RotationY
            iSets.RotationYUnits = SchemeData.RotationYUnits
            iSets.SizeX = SchemeData.SizeX
            iSets.SizeXUnits = SchemeData.SizeXUnits
            iSets.SizeY = SchemeData.SizeY
            iSets.SizeYUnits = SchemeData.SizeYUnits


            '1
            iSets.Add(1)
            ' Icon scales come from the scheme for each magnitude; label scales come from MMData
            ' and are the same for all nine sets.
            iSets("M1").NormalIconScale = SchemeData.M1NormalScale
            iSets("M1").HighlightIconScale = SchemeData.M1HighlightScale
            iSets("M1").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M1").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M1PlainMarkerIcon)
            ' PopulateIconData, called just above, loads one icon's data into the shared
            ' Config.IconData. Each marker must therefore be filled right after its own
            ' PopulateIconData call, before the next call overwrites that data.
            With iSets("M1").Marker(PLAIN_DATA)

                ' An icon with no web link falls back to the built-in default icon for this
                ' magnitude.
                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(1)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                ' Hot spot use is always copied. Position and units are copied only for a scheme
                ' other than the default that uses a hot spot; otherwise the marker keeps whatever
                ' position it had.
                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If

            End With

            'FELT
            Config.PopulateIconData(SchemeData.M1FeltMarkerIcon)
            ' M1 felt marker, used for records whose felt field resolves True and whose info field
            ' does not.
            With iSets("M1").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(1)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If

            End With

            'INFO
            Config.PopulateIconData(SchemeData.M1InfoMarkerIcon)
            ' M1 info marker: info flag True, felt flag False.
            With iSets("M1").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(1)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If

            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M1CombinedMarkerIcon)
            ' M1 combined marker, used when both flags are True.
            With iSets("M1").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(1)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If

            End With

            '2
            iSets.Add(2)
            ' The sets for M2 to M9 repeat the M1 steps with their own scheme fields and
            ' DefaultIcon index, so a change to one block usually has to be made in all nine.
            iSets("M2").NormalIconScale = SchemeData.M2NormalScale
            iSets("M2").HighlightIconScale = SchemeData.M2HighlightScale
            iSets("M2").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M2").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M2PlainMarkerIcon)
            ' The fallback here is DefaultIcon(2), matching the set number.
            With iSets("M2").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(2)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If

            End With

            'FELT
            Config.PopulateIconData(SchemeData.M2FeltMarkerIcon)
            With iSets("M2").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(2)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M2InfoMarkerIcon)
            With iSets("M2").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(2)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M2CombinedMarkerIcon)
            With iSets("M2").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(2)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            '3
            iSets.Add(3)
            ' The normal icon scale feeds both GetMappingStyle and CreateInLineStyle; the
            ' highlight scale is used only by GetMappingStyle when highlighting is on.
            iSets("M3").NormalIconScale = SchemeData.M3NormalScale
            iSets("M3").HighlightIconScale = SchemeData.M3HighlightScale
            iSets("M3").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M3").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M3PlainMarkerIcon)
            With iSets("M3").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(3)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'FELT
            Config.PopulateIconData(SchemeData.M3FeltMarkerIcon)
            With iSets("M3").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(3)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M3InfoMarkerIcon)
            With iSets("M3").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(3)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M3CombinedMarkerIcon)
            With iSets("M3").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(3)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            '4
            iSets.Add(4)
            ' A record whose {MAG1} is from 4.0 up to but not including 5 uses this set, after
            ' flooring in AnalyseData and in the writers.
            iSets("M4").NormalIconScale = SchemeData.M4NormalScale
            iSets("M4").HighlightIconScale = SchemeData.M4HighlightScale
            iSets("M4").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M4").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M4PlainMarkerIcon)
            With iSets("M4").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(4)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'FELT
            Config.PopulateIconData(SchemeData.M4FeltMarkerIcon)
            With iSets("M4").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(4)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M4InfoMarkerIcon)
            With iSets("M4").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(4)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M4CombinedMarkerIcon)
            With iSets("M4").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(4)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            '5
            iSets.Add(5)
            ' Example: "5.3" floors to 5 and selects set "M5" for counting, styling and the inline
            ' icon.
            iSets("M5").NormalIconScale = SchemeData.M5NormalScale
            iSets("M5").HighlightIconScale = SchemeData.M5HighlightScale
            iSets("M5").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M5").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M5PlainMarkerIcon)
            With iSets("M5").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(5)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'FELT
            Config.PopulateIconData(SchemeData.M5FeltMarkerIcon)
            With iSets("M5").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(5)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M5InfoMarkerIcon)
            With iSets("M5").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(5)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M5CombinedMarkerIcon)
            With iSets("M5").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(5)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            '6
            iSets.Add(6)
            ' Both label scales come from MMData, so label size does not vary with magnitude.
            iSets("M6").NormalIconScale = SchemeData.M6NormalScale
            iSets("M6").HighlightIconScale = SchemeData.M6HighlightScale
            iSets("M6").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M6").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M6PlainMarkerIcon)
            With iSets("M6").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(6)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'FELT
            Config.PopulateIconData(SchemeData.M6FeltMarkerIcon)
            With iSets("M6").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(6)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M6InfoMarkerIcon)
            With iSets("M6").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(6)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M6CombinedMarkerIcon)
            With iSets("M6").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(6)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            '7
            iSets.Add(7)
            ' Set M7 follows the same marker order, PLAIN, FELT, INFO, COMBO, that
            ' CreateGoogleEarthStyles emits styles in.
            iSets("M7").NormalIconScale = SchemeData.M7NormalScale
            iSets("M7").HighlightIconScale = SchemeData.M7HighlightScale
            iSets("M7").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M7").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M7PlainMarkerIcon)
            With iSets("M7").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(7)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'FELT
            Config.PopulateIconData(SchemeData.M7FeltMarkerIcon)
            With iSets("M7").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(7)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M7InfoMarkerIcon)
            With iSets("M7").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(7)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M7CombinedMarkerIcon)
            With iSets("M7").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(7)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            '8
            iSets.Add(8)
            ' Set M8; its fallback is DefaultIcon(8), the same icon CreateInLineStyle uses for
            ' magnitude 8 in file-icon mode without an icon column.
            iSets("M8").NormalIconScale = SchemeData.M8NormalScale
            iSets("M8").HighlightIconScale = SchemeData.M8HighlightScale
            iSets("M8").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M8").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M8PlainMarkerIcon)
            With iSets("M8").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(8)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'FELT
            Config.PopulateIconData(SchemeData.M8FeltMarkerIcon)
            With iSets("M8").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(8)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M8InfoMarkerIcon)
            With iSets("M8").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(8)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M8CombinedMarkerIcon)
            With iSets("M8").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(8)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            '9
            iSets.Add(9)
            ' M9 is the last set, so a record whose magnitude floors to 10 or more has no set to
            ' be counted against or take an icon from.
            iSets("M9").NormalIconScale = SchemeData.M9NormalScale
            iSets("M9").HighlightIconScale = SchemeData.M9HighlightScale
            iSets("M9").NormalLabelScale = MMapper.MMData.NormalLabelScale
            iSets("M9").HighlightLabelScale = MMapper.MMData.HighlightLabelScale

            'PLAIN
            Config.PopulateIconData(SchemeData.M9PlainMarkerIcon)
            With iSets("M9").Marker(PLAIN_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(9)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'FELT
            Config.PopulateIconData(SchemeData.M9FeltMarkerIcon)
            With iSets("M9").Marker(FELT_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(9)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'INFO
            Config.PopulateIconData(SchemeData.M9InfoMarkerIcon)
            With iSets("M9").Marker(INFO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(9)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

            'COMBINED
            Config.PopulateIconData(SchemeData.M9CombinedMarkerIcon)
            With iSets("M9").Marker(COMBO_DATA)

                If Config.IconData.IconFileOnWeb = "" Then
                    .IconHREF = MMapper.DefaultIcon(9)
                Else
                    .IconHREF = Config.IconData.IconFileOnWeb
                End If

                .UsesHotSpot = Config.IconData.UseHotSpot
                If bIsSystemDefault = False Then
                    If .UsesHotSpot Then
                        .HotX = Config.IconData.HotX
                        .HotXUnit = Config.IconData.HotXMode
                        .HotY = Config.IconData.HotY
                        .HotYUnit = Config.IconData.HotYMode
                    End If
                End If
            End With

        Else
            ' Icons come from the data file, so no sets or overlay settings are loaded;
            ' AnalyseData skips counting, and CreateInLineStyle reads {ICONFIELD} or the default
            ' icons.
            m_bInFileIcons = True
        End If

    End Sub


#End Region

#Region "Other Routines"


#End Region

End Class
