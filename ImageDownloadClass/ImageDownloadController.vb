Imports QVSConfiguration
Imports System.IO
Imports System.Text
Imports QVSEventsHandler

''' <summary>
''' One instance reads settings through QVSConfig and keeps the current job in the single rec
''' structure, which every DownloadImage call overwrites. Calls on one instance must therefore not
''' overlap.
''' </summary>
Public Class ImageDownloadController

    'Structures used
    Friend Structure classElements
        Friend imgClass As String
        Friend nowUTC As DateTime
        Friend scrapeType As String
        Friend baseURL As String
        Friend outputFolder As String
        Friend copyFolder As String
        Friend prefix1 As String
        Friend prefix2 As String
        Friend suffix As String
        Friend sourceOffset As Double
        Friend targetOffset As Double
        Friend collectionURL As String
        Friend downloadTarget As String
    End Structure

    'Class declarations
    Private rec As classElements
    Private config As QVSConfig
    Private classEventLog As QVSEventsHandler.QVSEventsHandler

    'Class variables
    Private m_bTestMode As Boolean
    Private m_intTestModeDaysBehind As Integer

    Public Sub New()
        config = New QVSConfig
        classEventLog = New QVSEventsHandler.QVSEventsHandler
        m_bTestMode = False
        m_intTestModeDaysBehind = -1
    End Sub

    Public Sub TestDownloadImage(ByVal ImageClass As String)

        'run test mode image download
        m_bTestMode = True
        ' Resets the day count so that a value from an earlier two-argument call does not carry
        ' over. Test mode itself stays on for every later call on this instance, because nothing
        ' sets m_bTestMode back to False.
        m_intTestModeDaysBehind = -1
        DownloadImage(ImageClass)
    End Sub

    Public Sub TestDownloadImage(ByVal ImageClass As String, ByVal DaysBehind As Integer)

        'run test mode image download
        m_bTestMode = True
        m_intTestModeDaysBehind = DaysBehind
        DownloadImage(ImageClass)
    End Sub

    Public Sub DownloadImage(ByVal ImageClass As String)

        Dim bResult As Boolean = True

        Try

            'load key values from the configuration (each time we do this)
            rec.imgClass = ImageClass
            ' Taken once, so the source URL, the target name and both offsets in this run all
            ' derive from the same instant.
            rec.nowUTC = Now.ToUniversalTime
            rec.scrapeType = config.ImageScrapeType(ImageClass)
            rec.baseURL = config.ImageBaseURL(ImageClass)
            rec.outputFolder = config.ImageOutputFolder(ImageClass)
            rec.copyFolder = config.ImageCopyFolder(ImageClass)
            rec.prefix1 = config.ImagePrefix(ImageClass)
            rec.prefix2 = config.ImagePrefix2(ImageClass)
            rec.suffix = config.imageSuffix(ImageClass)
            rec.sourceOffset = Convert.ToDouble(config.ImageSourceOffset(ImageClass))
            rec.targetOffset = Convert.ToDouble(config.ImageTargetOffset(ImageClass))

            If Not m_bTestMode Then
                classEventLog.InitialiseEventLog("QVSImageDownloadClass")
            Else
                classEventLog.InitialiseEventLog("QVSImageDownloadClassTest")
            End If


        Catch exCon As Exception
            classEventLog.WriteLogEntry(exCon.Message & " src: " & exCon.Source, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 76)
            bResult = False
        End Try

        '*************************************************************************************************************
        'Process the files 
        '*************************************************************************************************************
        If bResult Then
            ' Any exception from either route ends here and is logged with id 2001, including an
            ' unknown scrape type.
            Try

                'get the scrape type
                If Not config.ImageURLContainsFile(ImageClass) Then

                    'This is likely a web scrape of one or more images, process depending on download URL type
                    GetScrapeImage(ImageClass, config.ImageScrapeType(ImageClass))

                Else

                    'This is a normal single image download
                    classEventLog.WriteLogEntry("This is a normal image collection job with given URL", QVSEventsHandler.QVSLogEntryType.qetInformation, 0)
                    ' Nothing is downloaded when the URL or target could not be built;
                    ' GetImageFile has already logged the reason.
                    If GetImageFile(ImageClass) Then
                        CollectAndDistribute()
                    End If

                End If

            Catch exImG As Exception
                classEventLog.WriteLogEntry(exImG.Message & " src: " & exImG.Source, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 2001)
            End Try

        End If

    End Sub

    '***********************************************************************************
    'Get image file is the default for most access methods of previously defined images
    '
    'Assumption is that we have already loaded the image folder information
    '***********************************************************************************
    Private Function GetImageFile(ByVal ImageClass As String) As Boolean

        ' Builds rec.collectionURL and rec.downloadTarget from the configuration. Returns False
        ' after logging when a template or prefix cannot be resolved, so CollectAndDistribute is
        ' skipped.
        Dim bResult As Boolean = True
        Dim aryFileSplit() As String = Nothing
        Dim dateDateTime As DateTime = Nothing
        Dim sbElementBuilder As New StringBuilder("")
        Dim strExt As String = ""

        Try

            'get the likely file extension after cleaning
            strExt = CleanExtension()

            If config.UsesDatedValues(ImageClass) Then

                'If dates are being used then prepare the source file URL
                If config.ImageUseURLDates(ImageClass) Then

                    'build the collection URL with date placeholders if they exist
                    If rec.baseURL.Contains("{") Then


                        'Add base URL
                        sbElementBuilder.Append(rec.baseURL)

                        'apply source offset
                        If rec.sourceOffset <> 0 Then
                            ' The offset is in hours and may be negative or fractional. For
                            ' example, -1.5 at 10:00 UTC gives 08:30.
                            dateDateTime = rec.nowUTC.AddHours(rec.sourceOffset)
                        Else
                            dateDateTime = rec.nowUTC
                        End If

                        'Replace dated parts of the path (NOTE: '0' has to be used to define 2 digit month, day etc - not lowercase 'o')
                        sbElementBuilder.Replace("{year}", Year(dateDateTime))
                        sbElementBuilder.Replace("{month}", Format(Month(dateDateTime), "00"))
                        sbElementBuilder.Replace("{day}", Format(Day(dateDateTime), "00"))
                        sbElementBuilder.Replace("{hour}", Format(Hour(dateDateTime), "00"))
                        sbElementBuilder.Replace("{minute}", Format(Minute(dateDateTime), "00"))
                        sbElementBuilder.Replace("{ordinal}", Format(dateDateTime.DayOfYear, "000"))

                        'if any templates remain then we deal with these using string split
                        If sbElementBuilder.ToString.Contains("{") Then

                            'replace template brackets with pipes
                            sbElementBuilder.Replace("{", "|")
                            ' Whatever is left in braces is treated as one DateTime format string.
                            ' For example, "x/{yyMMddHH}.gif" splits into "x/", "yyMMddHH" and
                            ' ".gif".
                            sbElementBuilder.Replace("}", "|")
                            aryFileSplit = sbElementBuilder.ToString.Split("|")

                            ' Exactly one leftover template is allowed. Two templates give five
                            ' parts, and any "|" already in the URL also changes the count, so
                            ' both cases end in Error 159.
                            If aryFileSplit.Length = 3 Then
                                sbElementBuilder.Clear()
                                sbElementBuilder.Append(aryFileSplit(0))
                                ' Custom format strings follow the current culture, so "/" and ":"
                                ' inside the template may not come out literally.
                                sbElementBuilder.Append(dateDateTime.ToString(aryFileSplit(1)))
                                sbElementBuilder.Append(aryFileSplit(2))
                                rec.collectionURL = sbElementBuilder.ToString
                            Else
                                Throw New Exception("The resulting string format code for the dated URL was invalid: Error 159")
                            End If

                        Else

                            'Finalise the URL using only date stems
                            rec.collectionURL = sbElementBuilder.ToString

                        End If

                    Else

                        'Warn and stop if invalid source information
                        Throw New Exception("Invalid or not URL formatting information: Error 167")

                    End If

                Else

                    'No dates to collect at the source
                    rec.collectionURL = rec.baseURL

                End If

                'Now prepare the target for where the download will go to, again using dates if defined
                If config.ImageUseTargetDates(ImageClass) Then

                    'For a dated target file:
                    If config.ImageDatedTargetFile(ImageClass) Then

                        'This pattern requires a dated value appended to the prefix
                        'String Format: <prefix value>|<string format code>|
                        aryFileSplit = rec.prefix1.Split("|")
                        strExt = CleanExtension()

                        'prepare the target offset
                        If rec.targetOffset <> 0 Then
                            ' Whole-day offsets go through AddDays, so 48 becomes AddDays(2),
                            ' while 6 becomes AddHours(6).
                            If rec.targetOffset Mod 24 = 0 Then
                                dateDateTime = rec.nowUTC.AddDays(rec.targetOffset / 24)
                            Else
                                dateDateTime = rec.nowUTC.AddHours(rec.targetOffset)
                            End If
                        Else
                            dateDateTime = rec.nowUTC
                        End If

                        ' The name is built as prefix text, formatted date, suffix if any, ".",
                        ' then the extension.
                        If rec.suffix.Trim = "" Then
                            rec.downloadTarget = rec.outputFolder & "\" & aryFileSplit(0) & dateDateTime.ToString(aryFileSplit(1)) & "." & strExt
                        Else
                            rec.downloadTarget = rec.outputFolder & "\" & aryFileSplit(0) & dateDateTime.ToString(aryFileSplit(1)) & rec.suffix & "." & strExt
                        End If

                    End If

                    'For a dated target folder:
                    If config.ImageDatedTargetFolder(ImageClass) Then

                        Throw New Exception("Dated target folders have not been implemented yet!")

                    End If

                Else

                    'No date in the target (dated target files or folders)
                    If rec.suffix.Trim = "" Then
                        ' Undated targets get a UTC stamp to the second in the form
                        ' yyyyMMdd_HHmmss. Two runs in the same second produce the same name, and
                        ' the later download replaces the earlier file.
                        rec.downloadTarget = rec.outputFolder & "\" & rec.prefix1 & rec.nowUTC.ToString("yyyyMMdd_HHmmss") & "." & strExt
                    Else
                        rec.downloadTarget = rec.outputFolder & "\" & rec.prefix1 & rec.nowUTC.ToString("yyyyMMdd_HHmmss") & rec.suffix & "." & strExt
                    End If

                End If


            Else

                'No dated values at all
                rec.collectionURL = rec.baseURL
                If rec.suffix.Trim = "" Then
                    rec.downloadTarget = rec.outputFolder & "\" & rec.prefix1 & rec.nowUTC.ToString("yyyyMMdd_HHmmss") & "." & strExt
                Else
                    rec.downloadTarget = rec.outputFolder & "\" & rec.prefix1 & rec.nowUTC.ToString("yyyyMMdd_HHmmss") & rec.suffix & "." & strExt
                End If

            End If

        Catch exGIF As Exception
            classEventLog.WriteLogEntry(exGIF.Message & " src: " & exGIF.Source, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 2001)
            bResult = False
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' The extension comes from the text after the last "." in the last "/" segment of baseURL. If
    ''' that segment has no ".", the whole segment is returned.
    ''' </summary>
    Private Function CleanExtension() As String

        '
        'Small local function to determine the most likely file extension 
        'of the download file - checks for corruptions
        '

        Dim strResult As String = ""
        Dim strExt As String = ""

        'clean and determine the extension
        strResult = FileOrExtensionFromURLPath(rec.baseURL, True)
        strExt = strResult

        ' Exact matches are kept. Anything merely containing a known type is normalised, so
        ' "png?w=2" becomes "png" and "bmpx" becomes "jpg". Later tests win, so "jpg_gif" ends as
        ' "gif".
        If strResult.ToLower.Contains("bmp") And strResult.ToLower <> "bmp" Then strExt = "jpg"
        If strResult.ToLower.Contains("jpg") And strResult.ToLower <> "jpg" Then strExt = "jpg"
        If strResult.ToLower.Contains("png") And strResult.ToLower <> "png" Then strExt = "png"
        If strResult.ToLower.Contains("gif") And strResult.ToLower <> "gif" Then strExt = "gif"

        Return strExt

    End Function

    ''' <summary>
    ''' ScrapeType must equal "vedurmap" exactly, including case. Anything else throws to the
    ''' handler in DownloadImage.
    ''' </summary>
    Private Sub GetScrapeImage(ByVal ImageClass As String, ByVal ScrapeType As String)

        '*****************************************************************************
        'Subroutine to decide on which scrape routine to run based on image class
        '*****************************************************************************

        Select Case ScrapeType

            Case "vedurmap"

                classEventLog.WriteLogEntry("This is an Icelandic image job", QVSEventsHandler.QVSLogEntryType.qetInformation, 0)
                VedurMap(ImageClass)

            Case Else
                Throw New Exception("Undefined scrape type! Web scrapes must be defined and named and a routine included.")
        End Select

    End Sub

    ''' <summary>
    ''' Downloads the page at baseURL to a local scrape file and finds one or two lines by their
    ''' seek strings. It then downloads the map image, and with two images the graph image, those
    ''' lines name into the Map and Graph subfolders of outputFolder.
    ''' </summary>
    Private Sub VedurMap(ByVal ImageClass As String)

        Dim aryFileSplit() As String
        Dim scrapeFile As String = ""
        Dim secondaryURL As String = ""
        Dim mapPath As String = ""
        Dim strOutputPath As String = ""
        Dim strLine As String = ""
        Dim strElementLine1 As String = ""
        Dim strElementLine2 As String = ""
        Dim strFilename As String = ""
        Dim intPos As Integer = 0
        Dim bResult As Boolean = False

        Try

            'Using provided information, download the page to scrape for further processing
            scrapeFile = config.ImageTempScrapeFile(ImageClass)
            secondaryURL = config.ImageSecondaryURL(ImageClass)

            ' VB string comparison treats Nothing as "", so a missing setting skips the scrape
            ' without any log entry.
            If rec.baseURL > "" _
                            AndAlso scrapeFile > "" _
                            AndAlso secondaryURL > "" _
                            AndAlso rec.outputFolder > "" Then

                'download a small file for inspection
                bResult = DownloadDataFile(rec.baseURL, scrapeFile)

                If Not bResult Then
                    classEventLog.WriteLogEntry("Scrape file download failed:" & LastErrorMessage, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 363)
                Else
                    classEventLog.WriteLogEntry("Collected the scrape file download", QVSEventsHandler.QVSLogEntryType.qetMessageOnly, 365)
                End If

                'if the page was downloaded, then look for the scrape tag
                If bResult Then

                    'read contents line by line
                    Dim sr As StreamReader = New StreamReader(scrapeFile)
                    ' With one image, reading stops at the first line matching seek 1. With two, a
                    ' later seek 1 match replaces the earlier one, and reading stops at the first
                    ' seek 2 line found once a seek 1 line is known.
                    Do While sr.EndOfStream = False
                        strLine = sr.ReadLine
                        If strLine.Trim.Contains(config.ImageScrapeSeek(1, ImageClass)) Then
                            'this line has the image file name we need to extract
                            strElementLine1 = strLine.Trim
                            If config.ImageNumScrapeImages(ImageClass) < 2 Then Exit Do
                        End If
                        If config.ImageNumScrapeImages(ImageClass) > 1 Then
                            If strLine.Trim.Contains(config.ImageScrapeSeek(2, ImageClass)) Then
                                strElementLine2 = strLine.Trim
                                If strElementLine1.Trim > "" Then Exit Do
                            End If
                        End If
                    Loop
                    sr.Close()

                    'extract the map file detail
                    aryFileSplit = strElementLine1.Split("=")
                    ' The path must sit in the attribute after the first "=" on the line. For <img
                    ' src="/m/a.png" />, the split leaves "/m/a.png" />, the opening quote is
                    ' dropped, and the cut at the last quote leaves /m/a.png. If no line matched,
                    ' the split yields one element and the index throws into the Catch.
                    strFilename = (aryFileSplit(1).Substring(1, aryFileSplit(1).Length - 1))
                    intPos = InStrRev(strFilename, """")
                    ' secondaryURL is joined as plain text, so it must supply the host and any
                    ' separator the scraped path lacks.
                    mapPath = secondaryURL & strFilename.Substring(0, intPos - 1)

                    'and create the storage file name for the map and ensure the output folder exists
                    If Not My.Computer.FileSystem.DirectoryExists(rec.outputFolder & "\Map") Then My.Computer.FileSystem.CreateDirectory(rec.outputFolder & "\Map")
                    ' Only the part after the last "/" is kept; with no "/", the whole path is
                    ' used.
                    intPos = InStrRev(mapPath, "/")
                    strOutputPath = rec.outputFolder & "\Map\" & config.ImagePrefix(ImageClass) & ImageFileNameFromURL(mapPath.Substring(intPos))

                    'grab the map image file
                    bResult = DownloadDataFile(mapPath, strOutputPath)
                    ' A failed map download is logged but does not stop the graph download.
                    If Not bResult Then classEventLog.WriteLogEntry("Map Image download failed:" & LastErrorMessage, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 398)

                    'now do the same for the graph files
                    If config.ImageNumScrapeImages(ImageClass) > 1 Then
                        aryFileSplit = strElementLine2.Split("=")
                        strFilename = (aryFileSplit(1).Substring(1, aryFileSplit(1).Length - 1))
                        intPos = InStrRev(strFilename, """")
                        mapPath = secondaryURL & strFilename.Substring(0, intPos - 1)

                        'and create the storage file name for the graph and ensure the output folder exists
                        If Not My.Computer.FileSystem.DirectoryExists(rec.outputFolder & "\Graph") Then My.Computer.FileSystem.CreateDirectory(rec.outputFolder & "\Graph")
                        intPos = InStrRev(mapPath, "/")
                        strOutputPath = rec.outputFolder & "\Graph\" & config.ImagePrefix2(ImageClass) & ImageFileNameFromURL(mapPath.Substring(intPos))

                        'grab the graph image file
                        bResult = DownloadDataFile(mapPath, strOutputPath)
                        If Not bResult Then classEventLog.WriteLogEntry("Graph Image download failed:" & LastErrorMessage, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 412)
                    End If
                End If
            End If

        Catch exSS As Exception
            classEventLog.WriteLogEntry(exSS.Message & " src: " & exSS.Source, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 2001)
        End Try

    End Sub

    ''' <summary>
    ''' Rejects names that are empty, blank or only dots such as "..". Such names would otherwise
    ''' make the output path point at the folder itself or its parent.
    ''' </summary>
    Private Function ImageFileNameFromURL(ByVal UrlName As String) As String

        'reduce the scraped name to a plain file name without any folder parts
        Dim strName As String = Path.GetFileName(UrlName)
        If strName.Trim.Trim("."c) = "" Then Throw New Exception("The scraped image file name was invalid: " & UrlName)
        Return strName

    End Function

    ''' <summary>
    ''' Relies on rec.collectionURL and rec.downloadTarget having been set by GetImageFile.
    ''' </summary>
    Private Sub CollectAndDistribute()

        '**************************************************************************************
        'If we have the image file name and output locations, then download, archive and copy
        '**************************************************************************************

        Dim bResult As Boolean = True

        'set the collection URL if it is simple
        If rec.baseURL > "" And rec.collectionURL = "" Then rec.collectionURL = rec.baseURL

        'download the image via HTTP
        bResult = DownloadDataFile(rec.collectionURL, rec.downloadTarget)

        If Not bResult Then
            classEventLog.WriteLogEntry(rec.imgClass & " - Image download failed:" & LastErrorMessage, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 532)
            classEventLog.WriteLogEntry("    URL: = " & rec.collectionURL & " Target:" & LastErrorMessage, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 532)
        Else

            'Otherwise content collected - announce success
            classEventLog.WriteLogEntry(rec.imgClass & " - download was successful.", QVSEventsHandler.QVSLogEntryType.qetInformation, 0)

            'Copy the file to additional storage provided it exists
            If rec.copyFolder.Trim > "" Then
                ' The copy folder is never created; if it is missing, the copy is skipped
                ' silently. A failed copy is logged, but the download still counts as done.
                If My.Computer.FileSystem.DirectoryExists(rec.copyFolder) Then
                    'copy the file with overwrite if file is already there
                    Try
                        ' The copy keeps the file name after the last "\" of the target and
                        ' overwrites any existing file.
                        My.Computer.FileSystem.CopyFile(rec.downloadTarget, rec.copyFolder & "\" & NameFromPathAndFilename(rec.downloadTarget, False), True)
                    Catch exCP As Exception
                        classEventLog.WriteLogEntry("Secondary copy of file failed: " & exCP.Message, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 2011)
                    End Try
                End If
            End If

        End If


    End Sub

End Class
