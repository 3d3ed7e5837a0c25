' Loads a single earthquake event from either the USGS or the EMSC event web page, downloading the
' HTML into a local folder or rereading a saved copy, and scrapes it with string replacement and
' splitting into private fields exposed through read-only properties. USGSEvent takes scalar
' values from an inline EventDetails script blob and resource links from the page's Downloads
' list, handing each download block to a decoder that turns relative hrefs into absolute links
' through StripLine. EMSCEvent passes the saved file to ReadEMSCHTMLFile, which cuts the page at
' image-popup markers and table boundaries and parses the summary and deadly-earthquake tables.
' Each load first resets only its own provider's fields through the matching Zap method, so the
' other provider's values from an earlier load remain readable. Region names are looked up from
' the stored coordinates the first time they are asked for and cached until the next reset, and
' both loaders choose their download folder by the same rule.
Imports System.Text
Imports System.Runtime.InteropServices

Public Class EventEngine

#Region "Private Members"

  ''' <summary>
  ''' Source of the configurable download folder and base page addresses; every read passes a
  ''' default that is used when the parameter is not set.
  ''' </summary>
  Private classConfig As New QVSConfig
  ''' <summary>
  ''' DownloadDataFile appends one entry here for each exception it catches; nothing in this class
  ''' removes entries, so the list grows across loads.
  ''' </summary>
  Private e As New List(Of ClassErrorData)
  ''' <summary>
  ''' Holds the error object most recently built in DownloadDataFile just before it is appended to
  ''' e.
  ''' </summary>
  Private eNew As ClassErrorData = Nothing
  ''' <summary>
  ''' Folder for downloaded pages, set through EventFolder; when blank, both loaders fall back to
  ''' the configured dump location and then to the user's temp directory.
  ''' </summary>
  Private m_strEventFolder As String = ""

  ''' <summary>
  ''' LookUpAll on this object fills feglData from a latitude and longitude for the six region
  ''' getters below.
  ''' </summary>
  Private feg As New MireZa.MireZa
  ''' <summary>
  ''' Last lookup result, shared by the EMSC and USGS region getters; each getter copies all three
  ''' names it needs into its provider's cache fields right after the lookup, so later lookups can
  ''' overwrite this object safely.
  ''' </summary>
  Private feglData As New MireZa.GeoDat

#Region "EMSC Event"

  Private m_bEmscFeltReports As Boolean = False
  Private m_bEmscTsunamigenic As Boolean = False
  ''' <summary>
  ''' Distance lines from the EMSC summary table; the list is cleared and refilled each time a
  ''' Distances row is parsed.
  ''' </summary>
  Private m_listEMSCDistances As New List(Of String)
  ''' <summary>
  ''' Rows of the regional deadly earthquakes table, one string per row with cell texts joined by
  ''' semicolons; appended by ReadEMSCHTMLFile and emptied only by ZapEMSCAddresses.
  ''' </summary>
  Private m_listEMSCRDE As New List(Of String)
  Private m_ndecEmscDepth As Decimal = 0
  ''' <summary>
  ''' Both energies are derived from the magnitude: terajoules, and the same joules divided by 4184
  ''' and then by 10^9, which is kilotons of TNT at 4.184e9 joules per ton.
  ''' </summary>
  Private m_ndecEmscEnergyTJ As Decimal = 0
  Private m_ndecEmscEnergyTNT As Decimal = 0
  Private m_ndecEmscLatitude As Decimal = 0
  Private m_ndecEmscLongitude As Decimal = 0
  Private m_ndecEmscMagnitude As Decimal = 0
  ''' <summary>
  ''' UTC time assembled from the Date time row as date, T, time padded to three fraction digits,
  ''' then Z.
  ''' </summary>
  Private m_strEmscDateTimeString As String = ""
  Private m_strEmscEMMAJPG As String = ""
  Private m_strEmscEventFolder As String = ""
  Private m_strEmscEventID As String = ""
  Private m_strEmscEventStatus As String = ""
  ''' <summary>
  ''' Region cache fields: blank means not yet looked up, and any one region getter fills all three
  ''' at once.
  ''' </summary>
  Private m_strEmscFEGLRegionName As String = ""
  Private m_strEmscFeglMainCategory As String = ""
  Private m_strEmscFeglSubCategory As String = ""
  Private m_strEmscGlobalThumb As String = ""
  Private m_strEmscLocalDateTimeString As String = ""
  Private m_strEmscLocalJPG As String = ""
  ''' <summary>
  ''' Stays M unless a Magnitude row supplies a type; ZapEMSCAddresses restores the same default.
  ''' </summary>
  Private m_strEmscMagType As String = "M"
  Private m_strEmscMTJPG As String = ""
  Private m_strEmscPgvJPG As String = ""
  Private m_strEmscPopulationJPG As String = ""
  Private m_strEmscRegionalJPG As String = ""
  Private m_strEmscRegionalSeismicity As String = ""
  Private m_strEmscRegSeismicityDepth As String = ""
  Private m_strEmscRegSeismicityMag As String = ""
  Private m_strEmscVersionTimeStamp As String = ""
  Private m_strEmscWideSeismicity As String = ""
  ''' <summary>
  ''' Page address the event was downloaded from; left empty when the page is read from disk.
  ''' </summary>
  Private m_strEmscWebURL As String = ""

#End Region

#Region "USGS Event"

  Private m_bUsgsFeltReports As Boolean = False
  Private m_bUsgsTsunamigenic As Boolean = False
  Private m_listUSGSDistances As New List(Of String)
  ''' <summary>
  ''' Depth, latitude and longitude keep only the first matching key found in the EventDetails blob;
  ''' later keys with the same name are ignored.
  ''' </summary>
  Private m_ndecUsgsDepth As Decimal = 0
  Private m_ndecUsgsEnergyTJ As Decimal = 0
  Private m_ndecUsgsEnergyTNT As Decimal = 0
  Private m_ndecUsgsLatitude As Decimal = 0
  Private m_ndecUsgsLongitude As Decimal = 0
  Private m_ndecUsgsMagnitude As Decimal = 0

  ''' <summary>
  ''' Absolute links to loss-estimate images and the summary PDF, filled by DecodeUSGSLossPager from
  ''' the Downloads list.
  ''' </summary>
  Private m_strUsgsAlertEconPNG As String = ""
  Private m_strUsgsAlertEconSmallerPNG As String = ""
  Private m_strUsgsAlertEconSmallPNG As String = ""
  Private m_strUsgsAlertFatalPNG As String = ""
  Private m_strUsgsAlertFatalSmallerPNG As String = ""
  Private m_strUsgsAlertFatalSmallPNG As String = ""
  Private m_strUsgsAlertLocationPNG As String = ""
  ''' <summary>
  ''' Absolute QuakeML and alert links, each built by DecodeUSGSQuakeMLLine from its own Downloads
  ''' block.
  ''' </summary>
  Private m_strUsgsCapAlertXML As String = ""
  Private m_strUsgsDateTimeString As String = ""
  Private m_strUsgsEventFolder As String = ""
  Private m_strUsgsEventID As String = ""
  Private m_strUsgsEventStatus As String = ""
  Private m_strUsgsExpoLegendPNG As String = ""
  Private m_strUsgsExposurePNG As String = ""
  Private m_strUsgsExposureSmallPNG As String = ""
  Private m_strUsgsFeglMainCategory As String = ""
  Private m_strUsgsFEGLRegionName As String = ""
  Private m_strUsgsFeglSubCategory As String = ""
  ''' <summary>
  ''' ShakeMap image links filled by DecodeShakeMapItems.
  ''' </summary>
  Private m_strUsgsIntensityJPG As String = ""
  Private m_strUsgsLocalDateTimeString As String = ""
  Private m_strUsgsMagType As String = "M"
  Private m_strUsgsOnePagerPDF As String = ""
  Private m_strUsgsOriginXML As String = ""
  Private m_strUsgsPgaJPG As String = ""
  Private m_strUsgsPgvJPG As String = ""
  Private m_strUsgsPhaseDataXML As String = ""
  Private m_strUsgsPsa03JPG As String = ""
  Private m_strUsgsPsa10JPG As String = ""
  Private m_strUsgsPsa30JPG As String = ""
  Private m_strUsgsTensorXML As String = ""
  Private m_strUsgsTVMapBareJPG As String = ""
  Private m_strUsgsTVMapJPG As String = ""
  Private m_strUsgsVersionTimeStamp As String = ""
  ''' <summary>
  ''' Address used for the download; stays empty when the page is read from disk because
  ''' ZapUSGSAddresses clears it.
  ''' </summary>
  Private m_strUsgsWebURL As String = ""

#End Region

#End Region

#Region "Public Methods"

  ''' <summary>
  ''' Loads an event by ID alone, always downloading, and returns the chosen loader's result.
  ''' </summary>
  Public Function QuakeEvent(ByVal EventID As String) As Boolean
    Dim success As Boolean = False

    ' Val reads only a leading number, so "123456" goes to USGS while an ID beginning with
    ' letters, such as "ab12", reads as 0 and goes to EMSC.
    If Val(EventID) = 0 Then
      success = EMSCEvent(EventID, False, False)
    Else
      ' The #general_summary fragment ends up in the saved file name, because USGSEvent names the
      ' file after the text following the last slash, giving "<ID>#general_summary.html".
      success = USGSEvent("http://earthquake.usgs.gov/earthquakes/eventpage/" & EventID & "#general_summary", False, False)
    End If

    Return success
  End Function

  ''' <summary>
  ''' Loads one USGS event page and fills the USGS fields; with DiskFile True, EventFileOrID is a
  ''' saved page path, otherwise an ID or full page address that is downloaded first. True means the
  ''' page was obtained and read, not that any value was found: a page lacking the expected markers
  ''' leaves the reset defaults in place and still returns True.
  ''' </summary>
  Public Function USGSEvent(ByVal EventFileOrID As String,
                            ByVal DiskFile As Boolean,
                            ByVal SecondaryFile As Boolean,
                            Optional ByVal networkOverRideCode As String = "us") As Boolean

    Dim arrayList As String() = Nothing
    Dim detailsArray As String() = Nothing
    Dim keyArray As String() = Nothing
    Dim LineText As String = ""
    Dim processLine As String = ""
    Dim gotDepth As Boolean = False
    Dim success As Boolean = False
    Dim gotLat As Boolean = False
    Dim gotLong As Boolean = False
    Dim gotStatus As Boolean = False
    Dim reader As IO.StreamReader = Nothing
    Dim sb As StringBuilder = Nothing
    Dim eqFromURL As String = ""
    Dim inDownloadSection As Boolean = False
    Dim nextDLine As Integer = 0
    Dim headLine As String = ""
    Dim oneLine As String = ""
    Dim remoteURL As String = ""
    Dim targetFilePathname As String = ""
    Dim detailsLine As String = ""
    Dim readNext As Boolean = False
    Dim items As New List(Of CfgLists.TT)
    Dim tEvent As CfgLists.TT = Nothing
    Dim baseURL As String = ""

    'The complexity of this method due to the flexibility of the file handling here.
    'We are expecting to second guess the correct file and get the html, but we could get
    'apparently back references from the file being asked for that could really turn into
    'a lot of work. We need to put limits on this or we could reach the point where we try
    'to read EVERYTHING out there.

    ZapUSGSAddresses()
    ' get this off disk or internet to simplify debugging (I hope)
    If DiskFile = False Then

      ' The same folder rule as EMSCEvent: the EventFolder value, else the configured dump
      ' location, else the temp directory if the configured value is blank.
      If m_strEventFolder.Trim <> "" Then
        eqFromURL = m_strEventFolder
      Else
        eqFromURL = classConfig.GetParameterForID(EnumSets.PValues.filesDumpLocation, My.Computer.FileSystem.SpecialDirectories.Temp).ToString()
        If eqFromURL.Trim = "" Then
          eqFromURL = My.Computer.FileSystem.SpecialDirectories.Temp
        End If
      End If

      ' Only text containing "http:" is treated as a full address; anything else is taken as an
      ' event ID and appended to the configured base address.
      If EventFileOrID.Contains("http:") = False Then
        baseURL = classConfig.GetParameterForID(EnumSets.PValues.baseUSGS, "http://earthquake.usgs.gov/earthquakes/eventpage/")
        ' Adds the network code only when it is missing: with the default "us", ID "1234abcd"
        ' becomes "us1234abcd" in both the address and the file name, while "us1234abcd" is left
        ' as is.
        If EventFileOrID.StartsWith(networkOverRideCode) = False Then
          remoteURL = baseURL & networkOverRideCode & EventFileOrID
          targetFilePathname = eqFromURL & "\" & networkOverRideCode & EventFileOrID & ".html"
        Else
          remoteURL = baseURL & EventFileOrID
          targetFilePathname = eqFromURL & "\" & EventFileOrID & ".html"
        End If
      Else
        remoteURL = EventFileOrID
        ' The file is named after the text following the last slash of the address, plus ".html".
        targetFilePathname = eqFromURL & "\" & NameFromPathAndFilename(EventFileOrID, False) & ".html"
      End If

      ' DownloadDataFile deletes any earlier copy first, so a failed download cannot leave a stale
      ' page to be parsed.
      success = DownloadDataFile(remoteURL, targetFilePathname)
      ' Recorded whether or not the download succeeded.
      m_strUsgsWebURL = remoteURL
    Else        ' already read this event - just reread it from disk. It's easier that way.

      ' In disk mode EventFileOrID is the local file path itself, read without any download. A
      ' path without ".htm" is not read and reports failure.
      If EventFileOrID.Contains(".htm") = False Then
        eqFromURL = ""
        targetFilePathname = ""
        success = False
      Else
        targetFilePathname = EventFileOrID
        success = True
      End If
    End If

    If success Then

      ' The whole page is read into memory; an unreadable path raises from here, as nothing in
      ' this method catches it.
      reader = New IO.StreamReader(targetFilePathname)
      sb = New StringBuilder(reader.ReadToEnd())
      reader.Close()
      reader.Dispose()

      ' Splitting on line feeds alone leaves a trailing carriage return on CRLF lines; the
      ' Contains checks ignore it and the Trim in the Downloads collection removes it.
      arrayList = sb.ToString().Split(New String() {vbLf}, StringSplitOptions.RemoveEmptyEntries)

      sb.Clear()

      For Each LineText In arrayList
        ' Marks the start of the Downloads list; lines are collected from the next line onward
        ' until one containing </dl>.
        If LineText.Contains("<h2>Downloads</h2>") Then        ' kick off read downloads
          inDownloadSection = True
          Continue For
        End If

        ' The footer line is expected to also carry the inline script whose var declarations hold
        ' the event values; turning each "var " into a separator isolates one declaration per
        ' piece.
        If LineText.Contains("<footer class=""site-commonnav"">") Then        ' kick off read of common variables
          oneLine = LineText
          sb.Clear()
          sb.Append(oneLine)
          sb.Replace("var ", "|")
          oneLine = sb.ToString

          detailsArray = oneLine.Split(New Char() {"|"c})

          sb.Clear()

          ' Only the first declaration that mentions EventDetails is parsed.
          For Each oneLine In detailsArray
            If oneLine.Contains("EventDetails") Then
              sb.Append(oneLine)
              Exit For
            End If
          Next

          If sb.Length > 0 Then
            ' These replacements turn the JSON text into key:value pieces, for example
            ' {"mag":6.1,"status":"reviewed"} becomes {mag:6.1|status:reviewed}. The ":{" rule
            ' also flattens nested objects, so keys inside them appear as ordinary pieces and may
            ' repeat.
            sb.Replace(""",""", "|")
            sb.Replace(",""", "|")
            sb.Replace(""":{""", "|")
            sb.Replace("""", "")
            detailsArray = sb.ToString.Split(New Char() {"|"c})
            'handle some items with a need to test, others are directly assigned.
            For Each oneLine In detailsArray
              ' Keys match case-insensitively but values keep their case; splitting on colons
              ' keeps only the text up to the next colon, so values that contain colons are cut
              ' short.
              If oneLine.ToLower.StartsWith("code:") Then
                keyArray = oneLine.Split(New Char() {":"c})
                m_strUsgsEventID = keyArray(1)
              ElseIf oneLine.ToLower.StartsWith("depth:") Then
                If gotDepth = False Then
                  keyArray = oneLine.Split(New Char() {":"c})
                  ' Val stops at the first non-numeric character, so a trailing brace on the last
                  ' piece, as in "10.5}", still yields 10.5.
                  m_ndecUsgsDepth = Val(keyArray(1))
                  gotDepth = True
                End If
              ElseIf oneLine.ToLower.StartsWith("felt:") Then
                keyArray = oneLine.Split(New Char() {":"c})
                ' CType accepts "true" or "false" and numeric text, any nonzero number meaning
                ' True; null is mapped to False here, and any other text throws
                ' InvalidCastException.
                If keyArray(1) = "null" Then
                  m_bUsgsFeltReports = False
                Else
                  m_bUsgsFeltReports = CType(keyArray(1), Boolean)
                End If
              ElseIf oneLine.ToLower.StartsWith("latitude:") Then
                If gotLat = False Then
                  keyArray = oneLine.Split(New Char() {":"c})
                  m_ndecUsgsLatitude = Val(keyArray(1))
                  gotLat = True
                End If
              ElseIf oneLine.ToLower.StartsWith("longitude:") Then
                If gotLong = False Then
                  keyArray = oneLine.Split(New Char() {":"c})
                  m_ndecUsgsLongitude = Val(keyArray(1))
                  gotLong = True
                End If
              ElseIf oneLine.ToLower.StartsWith("mag:") Then
                keyArray = oneLine.Split(New Char() {":"c})
                m_ndecUsgsMagnitude = Val(keyArray(1))
                ' log10 of the energy in joules is taken as 4.8 + 1.5 × magnitude. For magnitude
                ' 6.0: 10^13.8 ≈ 6.31e13 J, giving about 63.1 TJ and, after dividing by 4184 and
                ' 10^9, about 15.1 kilotons of TNT.
                m_ndecUsgsEnergyTJ = (10 ^ (4.8 + (m_ndecUsgsMagnitude * 1.5))) / 10 ^ 12
                m_ndecUsgsEnergyTNT = ((10 ^ (4.8 + (m_ndecUsgsMagnitude * 1.5))) / 4184) / 10 ^ 9
              ElseIf oneLine.ToLower.StartsWith("magtype:") Then
                keyArray = oneLine.Split(New Char() {":"c})
                ' Proper case capitalises only the first letter, so "mww" becomes "Mww" and "ml"
                ' becomes "Ml".
                m_strUsgsMagType = StrConv(keyArray(1), vbProperCase)
              ElseIf oneLine.ToLower.StartsWith("status:") Then
                If gotStatus = False Then
                  keyArray = oneLine.Split(New Char() {":"c})
                  m_strUsgsEventStatus = StrConv(keyArray(1), vbProperCase)
                  gotStatus = True
                End If
              ElseIf oneLine.ToLower.StartsWith("time:") Then
                keyArray = oneLine.Split(New Char() {":"c})
                ' The value is expected to be a 13-digit millisecond count; see
                ' ConvertFromUnixTimestamp for what happens with any other length.
                m_strUsgsDateTimeString = ConvertFromUnixTimestamp(keyArray(1))
              ElseIf oneLine.ToLower.StartsWith("tsunami:") Then
                keyArray = oneLine.Split(New Char() {":"c})
                ' Same CType rule as felt, with no null check, so "0" gives False and "1" gives
                ' True.
                m_bUsgsTsunamigenic = CType(keyArray(1), Boolean)
              ElseIf oneLine.ToLower.StartsWith("updated:") Then
                keyArray = oneLine.Split(New Char() {":"c})
                m_strUsgsVersionTimeStamp = ConvertFromUnixTimestamp(keyArray(1))
              End If
            Next
          End If
          ' Skips the Downloads collection below, so the footer text never becomes part of
          ' headLine.
          Continue For
        End If

        If inDownloadSection Then
          ' Download lines are trimmed and joined into one string, so the HTML list can be cut
          ' apart by tags rather than by lines.
          headLine += LineText.Trim

          If LineText.Contains("</dl>") Then     ' end of downloads transfer
            inDownloadSection = False
          End If
        End If

      Next

      ' Removing tabs and dl tags and turning each dt tag into a separator leaves titles
      ' alternating with dd blocks.
      sb.Append(headLine)
      sb.Replace(vbTab, "")
      sb.Replace("<dl>", "")
      sb.Replace("</dl>", "")
      sb.Replace("<dt>", "|")
      sb.Replace("</dt>", "|")

      arrayList = sb.ToString().Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)

      For nextDLine = 0 To arrayList.Length - 1
        ' Each piece goes to at most one handler, the first check it matches; the checks test path
        ' fragments rather than titles, so title pieces without those fragments are skipped.
        If arrayList(nextDLine).Contains("capalert.xml") Then
          m_strUsgsCapAlertXML = DecodeUSGSQuakeMLLine(arrayList(nextDLine))
        ElseIf arrayList(nextDLine).Contains("/dyfi/") Then
          DecodeUSGSDyfi(arrayList(nextDLine))
        ElseIf arrayList(nextDLine).Contains("/losspager/") Then
          DecodeUSGSLossPager(arrayList(nextDLine))
        ElseIf arrayList(nextDLine).Contains("/moment-tensor/") Then
          m_strUsgsTensorXML = DecodeUSGSQuakeMLLine(arrayList(nextDLine))
        ElseIf arrayList(nextDLine).Contains("/origin/") Then
          m_strUsgsOriginXML = DecodeUSGSQuakeMLLine(arrayList(nextDLine))
        ElseIf arrayList(nextDLine).Contains("/phase-data/") Then
          m_strUsgsPhaseDataXML = DecodeUSGSQuakeMLLine(arrayList(nextDLine))
        ElseIf arrayList(nextDLine).Contains("/shakemap/") Then
          DecodeShakeMapItems(arrayList(nextDLine))
        End If

      Next

    End If
    Return success

  End Function

  ''' <summary>
  ''' Turns a 13-character Unix time in milliseconds into "yyyy-MM-ddTHH:mm:ss.fffZ" text in UTC.
  ''' For "1000000000456", the first ten digits, 1000000000, are added as seconds to the 1970 epoch
  ''' and the last three, 456, are appended unchanged as ".456Z". Any other length returns a fixed
  ''' far-future sentinel instead of throwing, so callers see a valid-looking time that sorts after
  ''' any real one.
  ''' </summary>
  Public Function ConvertFromUnixTimestamp(ByVal timestamp As String) As String
    Dim origin As New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)

    Dim decUnixTime As Double = 0
    Dim tsg As String = ""

    ' Only the length is checked: non-digit characters in the first ten positions are read by Val
    ' up to the first non-digit, and the last three characters are copied verbatim.
    If timestamp.Length = 13 Then
      decUnixTime = Val(timestamp.Substring(0, 10))
      tsg = origin.AddSeconds(decUnixTime).ToString("yyyy-MM-ddTHH:mm:ss") & "." & timestamp.Substring(10) & "Z"
    Else
      tsg = "2999-12-31T23:59:59.999Z"
    End If

    Return tsg
  End Function

  ''' <summary>
  ''' Loads one EMSC event page, downloaded or read from disk, and parses it with ReadEMSCHTMLFile.
  ''' In disk mode no file check is made and success is set at once, so a missing file raises from
  ''' the reader rather than returning False.
  ''' </summary>
  Public Function EMSCEvent(ByVal EventFileOrID As String,
                            ByVal DiskFile As Boolean,
                            ByVal SecondaryFile As Boolean) As Boolean

    Dim LineText As String = ""
    Dim detailsArray As String() = Nothing
    Dim bFound As Boolean = False
    Dim success As Boolean = False
    Dim reader As IO.StreamReader = Nothing
    Dim eqFromURL As String = ""
    Dim targetFilePathname As String = ""
    Dim remoteURL As String = ""
    Dim detailsString As String = ""
    Dim tempstring As String = ""
    Dim processLine As String = ""
    Dim sb As StringBuilder = Nothing
    Dim signVar As String = ""
    Dim baseEMSC As String = ""

    'The complexity of this method due to the flexibility of the file handling here.
    'We are expecting to second guess the correct file and get the html, but we could get
    'apparently back references from the file being asked for that could really turn into
    'a lot of work. We need to put limits on this or we could reach the point where we try
    'to read EVERYTHING out there.

    ZapEMSCAddresses()
    ' The same folder rule as USGSEvent.
    If m_strEventFolder.Trim <> "" Then
      eqFromURL = m_strEventFolder
    Else
      eqFromURL = classConfig.GetParameterForID(EnumSets.PValues.filesDumpLocation, My.Computer.FileSystem.SpecialDirectories.Temp).ToString()
      If eqFromURL.Trim = "" Then
        eqFromURL = My.Computer.FileSystem.SpecialDirectories.Temp
      End If
    End If

    If DiskFile Then        ' then get it from disk - not internet
      ' An ID maps to "emsc<ID>.html" in the event folder, the same name that a download of that
      ' ID writes.
      If EventFileOrID.Contains("http:") = False Then
        targetFilePathname = eqFromURL & "\emsc" & EventFileOrID & ".html"
      Else
        ' Text containing "http:" is used directly as the file path in disk mode.
        targetFilePathname = EventFileOrID
      End If
      success = True
    Else
      If EventFileOrID.Contains("http:") = False Then
        ' The ID is appended directly to the configured base address, which is expected to end
        ' with "id=".
        baseEMSC = classConfig.GetParameterForID(EnumSets.PValues.baseEMSC, "http://www.emsc-csem.org/Earthquake/earthquake.php?id=")
        remoteURL = baseEMSC & EventFileOrID
        targetFilePathname = eqFromURL & "\emsc" & EventFileOrID & ".html"
      Else
        remoteURL = EventFileOrID
        ' A full address must contain "=" followed by the ID, because the second piece names the
        ' file: "...earthquake.php?id=123456" is saved as "emsc123456.html"; without "=", reading
        ' the second piece throws.
        detailsArray = EventFileOrID.Split(New Char() {"="c})
        targetFilePathname = eqFromURL & "\emsc" & detailsArray(1) & ".html"
      End If
      success = DownloadDataFile(remoteURL, targetFilePathname)
    End If

    If success Then

      ' Set only after a successful download or disk read; in disk mode remoteURL is empty, so the
      ' stored address stays empty.
      m_strEmscWebURL = remoteURL
      ReadEMSCHTMLFile(targetFilePathname)

    End If

    Return success
  End Function


#Region "EMSC  Exposed object values"

  ''' <summary>
  ''' Returns the cached sub-area name, looking it up from the EMSC coordinates when the cache is
  ''' blank; one lookup fills all three EMSC region fields. The coordinates are the stored ones, so
  ''' a call before any event is loaded looks up 0, 0, and an empty name from the lookup causes a
  ''' repeat lookup on the next call.
  ''' </summary>
  Public Function EMSCRegionName() As String
    If m_strEmscFEGLRegionName.Trim = "" Then
      feglData = feg.LookUpAll(m_ndecEmscLatitude, m_ndecEmscLongitude, True)
      ' Main and sub categories are formatted as "number - name", from the seismic region and
      ' geographic area parts of the result.
      m_strEmscFeglMainCategory = feglData.SeismicRegionNumber.ToString & " - " & feglData.SeismicRegion
      m_strEmscFeglSubCategory = feglData.GeoAreaNumber.ToString & " - " & feglData.GeoAreaName
      m_strEmscFEGLRegionName = feglData.SubAreaName
    End If

    Return m_strEmscFEGLRegionName
  End Function

  ''' <summary>
  ''' Same lazy lookup as EMSCRegionName, triggered only by this field being blank.
  ''' </summary>
  Public Function EMSCFEMainCategory() As String
    If m_strEmscFeglMainCategory.Trim = "" Then
      feglData = feg.LookUpAll(m_ndecEmscLatitude, m_ndecEmscLongitude, True)
      m_strEmscFeglMainCategory = feglData.SeismicRegionNumber.ToString & " - " & feglData.SeismicRegion
      m_strEmscFeglSubCategory = feglData.GeoAreaNumber.ToString & " - " & feglData.GeoAreaName
      m_strEmscFEGLRegionName = feglData.SubAreaName
    End If

    Return m_strEmscFeglMainCategory
  End Function

  ''' <summary>
  ''' Same lazy lookup, triggered by the sub-category field being blank.
  ''' </summary>
  Public Function EMSCFESubCategory() As String
    If m_strEmscFeglSubCategory.Trim = "" Then
      feglData = feg.LookUpAll(m_ndecEmscLatitude, m_ndecEmscLongitude, True)
      m_strEmscFeglMainCategory = feglData.SeismicRegionNumber.ToString & " - " & feglData.SeismicRegion
      m_strEmscFeglSubCategory = feglData.GeoAreaNumber.ToString & " - " & feglData.GeoAreaName
      m_strEmscFEGLRegionName = feglData.SubAreaName
    End If

    Return m_strEmscFeglSubCategory
  End Function

#End Region

#Region "USGS  Exposed object values"

  ''' <summary>
  ''' USGS version of the lazy region lookup, using the USGS coordinates and caching into the USGS
  ''' fields, which ZapUSGSAddresses clears.
  ''' </summary>
  Public Function USGSRegionName() As String
    If m_strUsgsFEGLRegionName.Trim = "" Then
      feglData = feg.LookUpAll(m_ndecUsgsLatitude, m_ndecUsgsLongitude, True)
      m_strUsgsFeglMainCategory = feglData.SeismicRegionNumber.ToString & " - " & feglData.SeismicRegion
      m_strUsgsFeglSubCategory = feglData.GeoAreaNumber.ToString & " - " & feglData.GeoAreaName
      m_strUsgsFEGLRegionName = feglData.SubAreaName
    End If

    Return m_strUsgsFEGLRegionName
  End Function

  ''' <summary>
  ''' Same lazy lookup, triggered only when the USGS main category is blank.
  ''' </summary>
  Public Function USGSFEMainCategory() As String
    If m_strUsgsFeglMainCategory.Trim = "" Then
      feglData = feg.LookUpAll(m_ndecUsgsLatitude, m_ndecUsgsLongitude, True)
      m_strUsgsFeglMainCategory = feglData.SeismicRegionNumber.ToString & " - " & feglData.SeismicRegion
      m_strUsgsFeglSubCategory = feglData.GeoAreaNumber.ToString & " - " & feglData.GeoAreaName
      m_strUsgsFEGLRegionName = feglData.SubAreaName
    End If

    Return m_strUsgsFeglMainCategory
  End Function

  ''' <summary>
  ''' Same lazy lookup, triggered only when the USGS sub category is blank.
  ''' </summary>
  Public Function USGSFESubCategory() As String
    If m_strUsgsFeglSubCategory.Trim = "" Then
      feglData = feg.LookUpAll(m_ndecUsgsLatitude, m_ndecUsgsLongitude, True)
      m_strUsgsFeglMainCategory = feglData.SeismicRegionNumber.ToString & " - " & feglData.SeismicRegion
      m_strUsgsFeglSubCategory = feglData.GeoAreaNumber.ToString & " - " & feglData.GeoAreaName
      m_strUsgsFEGLRegionName = feglData.SubAreaName
    End If

    Return m_strUsgsFeglSubCategory
  End Function

#End Region

#End Region

#Region "Private Methods"

  ''' <summary>
  ''' Parses a saved EMSC event page into the EMSC fields. The text is cut at every image-popup
  ''' marker and every table start and end, and each chunk is then recognised by its content: an
  ''' image address, the global thumbnail, the summary table holding the Distances row, or the
  ''' deadly earthquakes table that follows its heading.
  ''' </summary>
  Private Sub ReadEMSCHTMLFile(ByVal TargetFilePathName As String)
    Dim arrayList As String() = Nothing
    Dim tempReader As IO.StreamReader = Nothing
    Dim reader As IO.StreamReader = Nothing
    Dim LineText As String = ""
    Dim localerrors As String = ""
    Dim detailsString As String = ""
    Dim bFound As Boolean = False
    Dim iFound As Integer = 0
    Dim detailsArray As String() = Nothing
    Dim sb As New StringBuilder("")
    Dim tt As New CfgLists.TT
    Dim rowText As String = ""
    Dim detailsLine As String = ""
    Dim tempstring As String = ""
    Dim readNext As Boolean = False
    Dim bInDistancesSection As Boolean = False
    Dim bGotLat As Boolean = False
    Dim bInReg As Boolean = False

    Dim tLine As String = ""
    Dim bFilterLine As Boolean = False
    Dim tempLine As String = ""
    Dim tempLineArray As String() = Nothing

    'took an awful lot of working with and working out a list of values that truely worked. We're there now.
    tempReader = New IO.StreamReader(TargetFilePathName)
    ' The whole file is read into memory at once, so every marker can be replaced across line
    ' breaks before the text is split.
    sb.Append(tempReader.ReadToEnd())
    tempReader.Close()

    ' need to preparse this so that we skip over the large lumps of rubbish 
    ' bit before we look at the file. Make them easy to identify and easy to ignore.
    ' Need to insert a real ccr/lf before the first line of each event and then skip 
    ' processing to the next "<div id="demo-div-0" class="accordionTabContent">" for more definition
    sb.Replace("onClick=""openImg('", "|")
    sb.Replace("<table style=""width:100%;"">", "|")
    sb.Replace("</table>", "|")

    ' After the split, each image address begins its own chunk, and each table body is a separate
    ' chunk.
    arrayList = sb.ToString().Split(New Char() {"|"c})

    For Each LineText In arrayList
      ' A chunk starting with an address is the argument of an openImg popup call, ending at the
      ' first apostrophe.
      If LineText.StartsWith("http://") Then
        iFound = InStr(LineText, "'")
        detailsString = LineText.Substring(0, iFound - 1).ToLower

        ' Matching is done on a lower-cased copy, but the stored address keeps its original case.
        ' The checks are independent Ifs, yet their suffixes differ enough that
        ' ".regional.seismicity.jpg" does not also match "regional.jpg".
        If detailsString.Contains("regional.jpg") Then
          m_strEmscRegionalJPG = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".local.jpg") Then
          m_strEmscLocalJPG = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".wide.seismicity.jpg") Then
          m_strEmscWideSeismicity = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".regional.seismicity.jpg") Then
          m_strEmscRegionalSeismicity = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".regional.seismicity.depth.jpg") Then
          m_strEmscRegSeismicityDepth = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".regional.seismicity.mag.jpg") Then
          m_strEmscRegSeismicityMag = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".emma.jpg") Then
          m_strEmscEMMAJPG = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".mt.jpg") Then
          m_strEmscMTJPG = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".population.jpg") Then
          m_strEmscPopulationJPG = LineText.Substring(0, iFound - 1)
        End If
        If detailsString.Contains(".pgv.jpg") Then
          m_strEmscPgvJPG = LineText.Substring(0, iFound - 1)
        End If

        ' The deadly earthquakes heading can sit in the same chunk as an image address, so it is
        ' checked here before Continue For skips the other checks.
        If LineText.Contains("<u>Regional deadly earthquakes") Then
          bInReg = True
        End If

        Continue For
      End If

      If LineText.Contains(".global.thumb.jpg") Then
        If bGotLat = False Then
          sb.Clear()
          sb.Append(LineText)
          sb.Replace("""", "|")
          detailsArray = sb.ToString().Split(New [Char]() {"|"c})
          For Each tLine In detailsArray
            If tLine.StartsWith("http://") Then
              m_strEmscGlobalThumb = tLine
              Exit For
            End If
          Next
          bGotLat = True
        End If
        Continue For
      End If

      ' The chunk containing the Distances label is the event summary table; it is split into rows
      ' at each <tr> and each row is recognised by its label.
      If LineText.Contains(">Distances</td>") Then
        sb.Clear()
        sb.Append(LineText)
        sb.Replace("<tr>", "|")
        tempLineArray = sb.ToString().Split(New [Char]() {"|"c})
        For Each rowText In tempLineArray
          ' The ElseIf order matters: a row goes only to the first label it contains, and rows
          ' containing Region are consumed with no action so they never reach the later checks.
          If rowText.Contains("Magnitude") Then
            sb.Clear()
            sb.Append(rowText)
            sb.Replace("<td class=""point"">Magnitude</td>", "")
            sb.Replace("<td class=""point2"">", "")
            sb.Replace("</td></tr>", "")
            ' After the label and cell tags are removed, "mb 4.5" splits at the space into the
            ' type and the value.
            detailsArray = sb.ToString.Split(New Char() {" "c})

            tempLine = detailsArray(0).ToLower
            ' mb and Mw keep their customary mixed case, ML is upper-cased, and any other type is
            ' trimmed and upper-cased, so "mwp" becomes "MWP".
            If tempLine = "mb" Then
              m_strEmscMagType = "mb"             '  do not make uppercase
            ElseIf tempLine = "ml" Then
              m_strEmscMagType = "ML"
            ElseIf tempLine = "mw" Then
              m_strEmscMagType = "Mw"             '  do not make uppercase
            Else
              m_strEmscMagType = detailsArray(0).Trim.ToUpper
            End If

            m_ndecEmscMagnitude = Val(detailsArray(1))
            ' Same energy formula as the USGS loader; magnitude 4.5 gives 10^11.55 ≈ 3.55e11 J,
            ' about 0.355 TJ and about 0.085 kilotons of TNT.
            m_ndecEmscEnergyTJ = (10 ^ (4.8 + (m_ndecEmscMagnitude * 1.5))) / 10 ^ 12
            m_ndecEmscEnergyTNT = ((10 ^ (4.8 + (m_ndecEmscMagnitude * 1.5))) / 4184) / 10 ^ 9

          ElseIf rowText.Contains("/Earthquake/Contribute/?lang=") Then
            ' The event ID is taken from the contribute link: after cleanup, "en&id=123456" splits
            ' at "&" into "en" and "id=123456", and the first piece containing "id=" gives
            ' "123456".
            sb.Clear()
            sb.Append(rowText)
            sb.Replace("<td>", "")
            sb.Replace("<center>", "")
            sb.Replace("</center>", "")
            sb.Replace("<b>", "")
            sb.Replace("</b>", "")
            sb.Replace("<br>", "")
            sb.Replace("/Earthquake/Contribute/?lang=", "")
            sb.Replace("""", "|")
            sb.Replace("&", "|")
            detailsArray = sb.ToString.Split(New [Char]() {"|"c})
            For Each tLine In detailsArray
              If tLine.Contains("id=") Then
                sb.Clear()
                sb.Append(tLine)
                sb.Replace("id=", "")
                m_strEmscEventID = sb.ToString
                Exit For
              End If
            Next
          ElseIf rowText.Contains("Region") Then
          ElseIf rowText.Contains("Date time") Then
            ' For a cell holding a ten-character date, spaces and "06:11:26.0 UTC", removing the
            ' tags and UTC and trimming leaves the date and the time; the date's first ten
            ' characters are followed by T and the trimmed time.
            sb.Clear()
            sb.Append(rowText)
            sb.Replace("<td class=""point"">Date time</td>", "")
            sb.Replace("<td class=""point2"">", "")
            sb.Replace("</td></tr>", "")
            sb.Replace("UTC", "")
            tLine = sb.ToString.Trim
            sb.Clear()
            ' The cell is expected to be at least ten characters long; a shorter cell makes
            ' Substring throw.
            sb.Append(tLine.Substring(0, 10) & "T")
            tLine = tLine.Substring(10).Trim
            sb.Append(tLine)
            ' Pads the fraction to three digits by the time's length: "06:11:26.0" has 10
            ' characters and gets "00Z", giving "06:11:26.000Z". Times shorter than 8 or longer
            ' than 12 characters get no Z at all.
            Select Case tLine.Length
              Case 8
                sb.Append(".000Z")
              Case 9
                sb.Append("000Z")
              Case 10
                sb.Append("00Z")
              Case 11
                sb.Append("0Z")
              Case 12
                sb.Append("Z")
            End Select
            m_strEmscDateTimeString = sb.ToString()

          ElseIf rowText.Contains("Location") Then
            sb.Clear()
            sb.Append(rowText)
            sb.Replace("<td class=""point"">Location</td>", "")
            sb.Replace("<td class=""point2"">", "")
            sb.Replace("</td></tr>", "")
            ' The upper-cased cell is split at the semicolon into latitude and longitude, for
            ' example "28.17 N ; 84.72 W"; a cell without a semicolon makes the second piece
            ' missing and throws.
            detailsArray = sb.ToString.ToUpper.Split(New Char() {";"c})
            sb.Clear()
            ' A latitude containing S is negated after removing the letter; otherwise N is
            ' removed. Val skips spaces, so "28.17 N " gives 28.17.
            bFilterLine = detailsArray(0).Contains("S")
            sb.Append(detailsArray(0))
            If bFilterLine Then
              sb.Replace("S", "")
              m_ndecEmscLatitude = -(Val(sb.ToString))
            Else
              sb.Replace("N", "")
              m_ndecEmscLatitude = Val(sb.ToString)
            End If

            sb.Clear()
            ' Longitude follows the same rule with W negative and E positive, so "84.72 W" gives
            ' -84.72.
            bFilterLine = detailsArray(1).Contains("W")
            sb.Append(detailsArray(1))
            If bFilterLine Then
              sb.Replace("W", "")
              m_ndecEmscLongitude = -(Val(sb.ToString))
            Else
              sb.Replace("E", "")
              m_ndecEmscLongitude = Val(sb.ToString)
            End If

          ElseIf rowText.Contains("Depth") Then
            sb.Clear()
            sb.Append(rowText)
            sb.Replace("<td class=""point"">Depth</td>", "")
            sb.Replace("<td class=""point2"">", "")
            sb.Replace("</td></tr>", "")
            ' Depth is the first space-separated token, so "10 km" gives 10.
            detailsArray = sb.ToString.Split(New Char() {" "c})
            m_ndecEmscDepth = Val(detailsArray(0))

          ElseIf rowText.Contains("Distances") Then
            ' Each <br /> becomes a separator and line breaks become spaces, so each listed
            ' distance ends up as one trimmed entry.
            sb.Clear()
            sb.Append(rowText)
            sb.Replace("<td class=""point"">Distances</td><td>", "")
            sb.Replace("</td></tr>", "")
            sb.Replace("<br />", ";")
            sb.Replace(vbCrLf, " ")
            detailsArray = sb.ToString.Split(New Char() {";"c})
            m_listEMSCDistances.Clear()
            For Each tLine In detailsArray
              ' String comparison with "" is true for any non-empty text, so only blank pieces are
              ' dropped.
              If tLine.Trim > "" Then
                m_listEMSCDistances.Add(tLine.Trim)
              End If
            Next

          End If
        Next
        Continue For
      End If

      ' The heading marks the next chunk as the body of the deadly earthquakes table.
      If LineText.Contains("<u>Regional deadly earthquakes") Then
        bInReg = True
        Continue For
      End If

      ' Only the one chunk immediately after the heading is parsed, because bInReg is cleared at
      ' the end of this block.
      If bInReg Then
        sb.Clear()
        sb.Append(LineText)
        sb.Replace("""", "")
        sb.Replace(":#EDF3FE;", "")
        sb.Replace(":#FFFFFF;", "")
        ' With quotes and the two row colours removed, both styled rows read "<tr
        ' style=background-color>", so replacing that text splits the table into rows.
        sb.Replace("<tr style=background-color>", "|")
        sb.Replace("</tr>", "")
        tempLineArray = sb.ToString.Split(New Char() {"|"c})
        For Each tLine In tempLineArray
          detailsLine = ""
          ' Only pieces that start with a cell tag are rows; anything else leaves detailsLine
          ' empty and adds nothing.
          If tLine.StartsWith("<td") Then
            sb.Clear()
            sb.Append(tLine)
            sb.Replace("</td>", "|")

            detailsArray = sb.ToString.Split(New Char() {"|"c})

            For Each tempstring In detailsArray
              If tempstring.Trim > "" Then
                ' InStr returns the 1-based position of ">", which as a 0-based Substring start is
                ' the character right after it, so "<td x>Nepal" yields "Nepal".
                iFound = InStr(tempstring, ">")
                detailsLine += tempstring.Substring(iFound).Trim & ";"
              End If
            Next
          End If

          If detailsLine.Trim > "" Then
            ' The trailing semicolon is dropped, so cells "A" and "B" give "A;B".
            m_listEMSCRDE.Add(detailsLine.Substring(0, detailsLine.Length - 1))
          End If
        Next
        bInReg = False
      End If

    Next

  End Sub

#Region "Private Methods USGS"

  Private Sub DecodeUSGSDyfi(ByVal DYFILine As String)
    Dim sb As New StringBuilder(DYFILine)
    Dim detailsArray As String() = Nothing
    Dim aLine As String = ""
    Dim bFound As Boolean = False

  End Sub

  ''' <summary>
  ''' Extracts loss-estimate image and PDF links from one dd block of the Downloads list, using the
  ''' same tag-to-separator normalisation as the other block decoders.
  ''' </summary>
  Private Sub DecodeUSGSLossPager(ByVal LossPagerLine As String)
    Dim sb As New StringBuilder(LossPagerLine)
    Dim detailsArray As String() = Nothing
    Dim aLine As String = ""
    Dim bFound As Boolean = False

    ' List and item tags become separators; doubled separators are collapsed, and any empty pieces
    ' that remain are dropped by RemoveEmptyEntries.
    sb.Replace("<dd>", "")
    sb.Replace("</dd>", "")
    sb.Replace("<ul>", "|")
    sb.Replace("</ul>", "|")
    sb.Replace("<li>", "|")
    sb.Replace("</li>", "|")
    sb.Replace("||", "|")
    detailsArray = sb.ToString.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)

    ' A block that splits into a single piece assigns no field; only blocks with several pieces
    ' are scanned.
    If detailsArray.Length = 1 Then
      aLine = detailsArray(0)
    Else
      For Each aLine In detailsArray
        ' Each link piece sets at most one field because of Continue For, and names such as
        ' "/alertecon.png" and "/alertecon_small.png" cannot both match the same piece, since the
        ' full file names differ.
        If aLine.Contains("/alertecon.png") Then
          m_strUsgsAlertEconPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/alertecon_small.png") Then
          m_strUsgsAlertEconSmallPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/alertecon_smaller.png") Then
          m_strUsgsAlertEconSmallerPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/alertfatal.png") Then
          m_strUsgsAlertFatalPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/alertfatal_small.png") Then
          m_strUsgsAlertFatalSmallPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/alertfatal_smaller.png") Then
          m_strUsgsAlertFatalSmallerPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/expolegend.png") Then
          m_strUsgsExpoLegendPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/exposure.png") Then
          m_strUsgsExposurePNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/exposure_small.png") Then
          m_strUsgsExposureSmallPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/location.png") Then
          m_strUsgsAlertLocationPNG = StripLine(aLine, ".png")
          Continue For
        End If
        If aLine.Contains("/onepager.pdf") Then
          ' Same pattern as the images, with ".pdf" passed to StripLine as the required text.
          m_strUsgsOnePagerPDF = StripLine(aLine, ".pdf")
          Continue For
        End If

      Next
    End If
  End Sub

  ''' <summary>
  ''' Returns the absolute QuakeML link found in one dd block, or an empty string when none is
  ''' found.
  ''' </summary>
  Private Function DecodeUSGSQuakeMLLine(ByVal XMLLine As String) As String
    Dim sb As New StringBuilder(XMLLine)
    Dim detailsArray As String() = Nothing
    Dim aLine As String = ""
    Dim finalline As String = ""
    Dim bFound As Boolean = False

    sb.Replace("<dd>", "")
    sb.Replace("</dd>", "")
    sb.Replace("<ul>", "|")
    sb.Replace("</ul>", "|")
    sb.Replace("<li>", "|")
    sb.Replace("</li>", "|")
    sb.Replace("||", "|")
    detailsArray = sb.ToString.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)

    ' A single-piece block is used directly; otherwise the first piece containing "/quakeml.xml"
    ' is chosen, and StripLine still requires a "/realtime" link containing ".xml".
    If detailsArray.Length = 1 Then
      bFound = True
      aLine = detailsArray(0)
    Else
      For Each aLine In detailsArray
        If aLine.Contains("/quakeml.xml") Then
          bFound = True
          Exit For
        End If
      Next
    End If

    If bFound Then
      finalline = StripLine(aLine, ".xml")
    End If

    Return finalline
  End Function

  ''' <summary>
  ''' Extracts ShakeMap image links from one dd block; like the loss decoder, a block that splits
  ''' into a single piece assigns no field.
  ''' </summary>
  Private Sub DecodeShakeMapItems(ByVal ShakeMapsLine As String)
    Dim sb As New StringBuilder(ShakeMapsLine)
    Dim detailsArray As String() = Nothing
    Dim aLine As String = ""
    Dim bFound As Boolean = False

    sb.Replace("<dd>", "")
    sb.Replace("</dd>", "")
    sb.Replace("<ul>", "|")
    sb.Replace("</ul>", "|")
    sb.Replace("<li>", "|")
    sb.Replace("</li>", "|")
    sb.Replace("||", "|")
    detailsArray = sb.ToString.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)

    If detailsArray.Length = 1 Then
      aLine = detailsArray(0)
    Else
      For Each aLine In detailsArray
        If aLine.Contains("/intensity.jpg") Then
          m_strUsgsIntensityJPG = StripLine(aLine, ".jpg")
          Continue For
        End If
        If aLine.Contains("/pga.jpg") Then
          m_strUsgsPgaJPG = StripLine(aLine, ".jpg")
          Continue For
        End If
        If aLine.Contains("/pgv.jpg") Then
          m_strUsgsPgvJPG = StripLine(aLine, ".jpg")
          Continue For
        End If
        If aLine.Contains("/psa03.jpg") Then
          m_strUsgsPsa03JPG = StripLine(aLine, ".jpg")
          Continue For
        End If
        If aLine.Contains("/psa10.jpg") Then
          m_strUsgsPsa10JPG = StripLine(aLine, ".jpg")
          Continue For
        End If
        If aLine.Contains("/psa30.jpg") Then
          m_strUsgsPsa30JPG = StripLine(aLine, ".jpg")
          Continue For
        End If
        ' "/tvmap.jpg" and "/tvmap_bare.jpg" cannot both match one piece, so each map keeps its
        ' own link.
        If aLine.Contains("/tvmap.jpg") Then
          m_strUsgsTVMapJPG = StripLine(aLine, ".jpg")
          Continue For
        End If
        If aLine.Contains("/tvmap_bare.jpg") Then
          m_strUsgsTVMapBareJPG = StripLine(aLine, ".jpg")
          Continue For
        End If
      Next
    End If

  End Sub

  ''' <summary>
  ''' Reads an XML file into a flat list of pairs, each holding the name of the innermost open
  ''' element and its text. items acts as a stack of open element names indexed by depth; for
  ''' &lt;a&gt;&lt;b&gt;x&lt;/b&gt;&lt;/a&gt; the result is one pair of b and x. A missing file or
  ''' any read exception yields an empty list.
  ''' </summary>
  Private Function ReadXMLFile(ByVal FilePathName As String) As List(Of CfgLists.TT)
    Dim reader As Xml.XmlTextReader = Nothing
    Dim items As New Generic.List(Of String)
    Dim ttt As New List(Of CfgLists.TT)
    Dim i As Integer = 0
    Dim iLevel As Integer = -1

    If My.Computer.FileSystem.FileExists(FilePathName) Then
      Try
        reader = New Xml.XmlTextReader(FilePathName)
        reader.WhitespaceHandling = Xml.WhitespaceHandling.None
        Do While reader.Read()

          Select Case reader.NodeType
            Case Xml.XmlNodeType.Element
              iLevel += 1
              ' The stack only grows, and entries above the current depth are overwritten as new
              ' elements open at that depth.
              If iLevel + 1 > items.Count Then
                items.Add("")
              End If
              items(iLevel) = reader.Name
            Case Xml.XmlNodeType.CDATA
              System.Diagnostics.Debugger.Break()
            Case Xml.XmlNodeType.Text
              ttt.Add(New CfgLists.TT(items(iLevel), reader.Value))
            Case Xml.XmlNodeType.EndElement
              ' Clearing the name before stepping back up keeps a finished element's name from
              ' being reported for later text.
              items(iLevel) = ""
              iLevel -= 1
          End Select

        Loop

        reader.Close()
      Catch ex As Exception
        ' Discards any pairs gathered before the exception, so callers get all of the file's pairs
        ' or none.
        ttt.Clear()
      End Try

    End If

    Return ttt
  End Function

  ''' <summary>
  ''' Finds the first quoted value in an anchor tag that begins with "/realtime" and contains
  ''' TerminationString, and returns it prefixed with baseString; returns an empty string when none
  ''' matches.
  ''' </summary>
  Private Function StripLine(ByVal LineText As String, ByVal TerminationString As String) As String
    Dim sb As New StringBuilder(LineText)
    Dim detailsArray As String() = Nothing
    Dim aLine As String = ""
    Dim baseString As String = "http://earthquake.usgs.gov"
    Dim finalline As String = ""
    Dim bFound As Boolean = False

    sb.Replace("<a href=", "")
    sb.Replace("</a>", "")
    sb.Replace(" title=", "")
    ' After the tag text is removed, double quotes become separators, so <a
    ' href="/realtime/p/quakeml.xml" title="t"> splits into the path, the title and the remaining
    ' fragments.
    sb.Replace("""", "|")

    detailsArray = sb.ToString.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)

    For Each aLine In detailsArray
      ' Only site-relative paths are accepted; absolute addresses and the link's title and text
      ' are skipped.
      If aLine.StartsWith("/realtime") Then
        If aLine.Contains(TerminationString) Then
          bFound = True
          Exit For
        End If
      End If
    Next

    If bFound Then
      finalline = baseString & aLine
    End If

    Return finalline
  End Function

#End Region

  ''' <summary>
  ''' Downloads FileURL to FileTarget and returns True on success; a nonzero result from
  ''' URLDownloadToFile or any exception returns False, and only exceptions are recorded in e.
  ''' </summary>
  Private Function DownloadDataFile(ByVal FileURL As String, ByVal FileTarget As String) As Boolean
    Dim success As Boolean = True

    Try
      ' Removing the old copy first means a failed download leaves no file, so no earlier page can
      ' be mistaken for the new one.
      If My.Computer.FileSystem.FileExists(FileTarget) Then
        My.Computer.FileSystem.DeleteFile(FileTarget)
      End If

      Dim fResult As Integer = URLDownloadToFile(IntPtr.Zero, FileURL, FileTarget, 0, IntPtr.Zero)

      If fResult <> 0 Then
        success = False
      End If

    Catch ex As Exception
      ' Records the exception's message, source and stack trace under error number 112.
      eNew = New ClassErrorData(112, 112, ex.Message, "63B7AD2594A97A0C3F24", ex.Source, ex.StackTrace)
      e.Add(eNew)
      success = False
    End Try

    Return success
  End Function

  ''' <summary>
  ''' Splits a path at the last separator, backslash if any is present and forward slash otherwise,
  ''' returning the part before it when ExtractPath is True and the part after it when it is False.
  ''' For "a/b/c.html", InStrRev gives 4, so the path is "a/b" and the name "c.html". Text with no
  ''' separator is returned whole, and a trailing separator gives an empty name.
  ''' </summary>
  Private Function NameFromPathAndFilename(ByVal PathAndFileName As String, ByVal ExtractPath As Boolean) As String
    Dim indx As Integer = 0
    Dim SeperatorChar As String
    Dim strRet As String = ""

    SeperatorChar = "\"
    If PathAndFileName.Contains(SeperatorChar) = False Then
      SeperatorChar = "/"
    End If
    indx = InStrRev(PathAndFileName, SeperatorChar)

    If indx > 0 Then
      If ExtractPath Then
        strRet = PathAndFileName.Substring(0, indx - 1)
      Else
        strRet = PathAndFileName.Substring(indx)
      End If
    Else        ' there has been no matching path/filename on the input string so return all we got
      strRet = PathAndFileName
    End If

    Return strRet
  End Function

  ''' <summary>
  ''' Returns the file name without its last extension, or only that extension, working on the text
  ''' after the last separator; "dir\c.tar.gz" gives "c.tar" or "gz", and a name with no dot is
  ''' returned whole either way.
  ''' </summary>
  Private Function FileOrExtensionFromPath(ByVal PathAndFileName As String, ByVal ExtractExtension As Boolean) As String
    Dim indx As Integer = 0
    Dim strRet As String = ""
    Dim tempFile As String = ""

    indx = 0
    tempFile = NameFromPathAndFilename(PathAndFileName, False)
    indx = InStrRev(tempFile, ".")

    If indx > 0 Then
      If Not ExtractExtension Then
        strRet = tempFile.Substring(0, indx - 1)
      Else
        strRet = tempFile.Substring(indx)
      End If
    Else
      strRet = tempFile
    End If

    Return strRet
  End Function

  ''' <summary>
  ''' Restores every EMSC field to its declared initial value, including M as the magnitude type, so
  ''' nothing from an earlier event survives into a page that lacks a value. EMSCEvent calls it
  ''' before choosing the file, so a failed load leaves the EMSC fields empty.
  ''' </summary>
  Private Sub ZapEMSCAddresses()
    m_bEmscFeltReports = False
    m_bEmscTsunamigenic = False
    m_listEMSCDistances.Clear()
    m_listEMSCRDE.Clear()
    m_ndecEmscDepth = 0
    m_ndecEmscEnergyTJ = 0
    m_ndecEmscEnergyTNT = 0
    m_ndecEmscLatitude = 0
    m_ndecEmscLongitude = 0
    m_ndecEmscMagnitude = 0
    m_strEmscDateTimeString = ""
    m_strEmscEMMAJPG = ""
    m_strEmscEventID = ""
    m_strEmscEventStatus = ""
    m_strEmscFeglMainCategory = ""
    m_strEmscFEGLRegionName = ""
    m_strEmscFeglSubCategory = ""
    m_strEmscGlobalThumb = ""
    m_strEmscLocalDateTimeString = ""
    m_strEmscLocalJPG = ""
    m_strEmscMagType = "M"
    m_strEmscMTJPG = ""
    m_strEmscPgvJPG = ""
    m_strEmscPopulationJPG = ""
    m_strEmscRegionalJPG = ""
    m_strEmscRegionalSeismicity = ""
    m_strEmscRegSeismicityDepth = ""
    m_strEmscRegSeismicityMag = ""
    m_strEmscVersionTimeStamp = ""
    m_strEmscWideSeismicity = ""
    m_strEmscWebURL = ""
  End Sub

  ''' <summary>
  ''' Restores every USGS field to its declared initial value in the same way, run at the start of
  ''' USGSEvent.
  ''' </summary>
  Private Sub ZapUSGSAddresses()

    m_bUsgsFeltReports = False
    m_bUsgsTsunamigenic = False
    m_listUSGSDistances.Clear()
    m_ndecUsgsDepth = 0
    m_ndecUsgsEnergyTJ = 0
    m_ndecUsgsEnergyTNT = 0
    m_ndecUsgsLatitude = 0
    m_ndecUsgsLongitude = 0
    m_ndecUsgsMagnitude = 0

    m_strUsgsAlertEconPNG = ""
    m_strUsgsAlertEconSmallerPNG = ""
    m_strUsgsAlertEconSmallPNG = ""
    m_strUsgsAlertFatalPNG = ""
    m_strUsgsAlertFatalSmallerPNG = ""
    m_strUsgsAlertFatalSmallPNG = ""
    m_strUsgsAlertLocationPNG = ""
    m_strUsgsCapAlertXML = ""
    m_strUsgsDateTimeString = ""
    m_strUsgsEventID = ""
    m_strUsgsEventStatus = ""
    m_strUsgsExpoLegendPNG = ""
    m_strUsgsExposurePNG = ""
    m_strUsgsExposureSmallPNG = ""
    m_strUsgsFeglMainCategory = ""
    m_strUsgsFEGLRegionName = ""
    m_strUsgsFeglSubCategory = ""
    m_strUsgsIntensityJPG = ""
    m_strUsgsLocalDateTimeString = ""
    m_strUsgsMagType = "M"
    m_strUsgsOnePagerPDF = ""
    m_strUsgsOriginXML = ""
    m_strUsgsPgaJPG = ""
    m_strUsgsPgvJPG = ""
    m_strUsgsPhaseDataXML = ""
    m_strUsgsPsa03JPG = ""
    m_strUsgsPsa10JPG = ""
    m_strUsgsPsa30JPG = ""
    m_strUsgsTensorXML = ""
    m_strUsgsTVMapBareJPG = ""
    m_strUsgsTVMapJPG = ""
    m_strUsgsVersionTimeStamp = ""
    m_strUsgsWebURL = ""

  End Sub

#End Region

#Region "Public Properties"

  ''' <summary>
  ''' A non-blank value takes precedence over the configured dump location for both loaders; it is
  ''' trimmed only for the blank test, not when building paths.
  ''' </summary>
  Public Property EventFolder() As String
    Get
      Return m_strEventFolder
    End Get
    Set(value As String)
      m_strEventFolder = value
    End Set
  End Property

#Region "EMSC  Exposed object values"

  Public ReadOnly Property EMSCEventID() As String
    Get
      Return m_strEmscEventID
    End Get
  End Property

  Public ReadOnly Property EMSCEventStatus() As String
    Get
      Return m_strEmscEventStatus
    End Get
  End Property

  Public ReadOnly Property EMSCLatitude() As Decimal
    Get
      Return m_ndecEmscLatitude
    End Get
  End Property

  Public ReadOnly Property EMSCLongitude() As Decimal
    Get
      Return m_ndecEmscLongitude
    End Get
  End Property

  Public ReadOnly Property EMSCWebURL() As String
    Get
      Return m_strEmscWebURL
    End Get
  End Property

#End Region

#Region "USGS  Exposed object values"

  Public ReadOnly Property USGSEventStatus() As String
    Get
      Return m_strUsgsEventStatus
    End Get
  End Property

  Public ReadOnly Property USGSEventID() As String
    Get
      Return m_strUsgsEventID
    End Get
  End Property

  Public ReadOnly Property USGSLatitude() As Decimal
    Get
      Return m_ndecUsgsLatitude
    End Get
  End Property

  Public ReadOnly Property USGSLongitude() As Decimal
    Get
      Return m_ndecUsgsLongitude
    End Get
  End Property

  Public ReadOnly Property USGSTsunami() As Boolean
    Get
      Return m_bUsgsTsunamigenic
    End Get
  End Property

  Public ReadOnly Property USGSFelt() As Boolean
    Get
      Return m_bUsgsFeltReports
    End Get
  End Property

  Public ReadOnly Property USGSVersionTime() As String
    Get
      Return m_strUsgsVersionTimeStamp
    End Get
  End Property

#End Region

#Region "EMSC  Exposed object values"

  Public ReadOnly Property EMSCTsunami() As Boolean
    Get
      Return m_bEmscTsunamigenic
    End Get
  End Property

  Public ReadOnly Property EMSCFelt() As Boolean
    Get
      Return m_bEmscFeltReports
    End Get
  End Property

  Public ReadOnly Property EMSCVersionTime() As String
    Get
      Return m_strEmscVersionTimeStamp
    End Get
  End Property

  Public ReadOnly Property EMSCMagType() As String
    Get
      Return m_strEmscMagType
    End Get
  End Property

  Public ReadOnly Property EMSCMagnitude() As Decimal
    Get
      Return m_ndecEmscMagnitude
    End Get
  End Property

  Public ReadOnly Property EMSCDepth() As Decimal
    Get
      Return m_ndecEmscDepth
    End Get
  End Property

  Public ReadOnly Property EMSCEnergyTJ() As Decimal
    Get
      Return m_ndecEmscEnergyTJ
    End Get
  End Property

  Public ReadOnly Property EMSCEnergyTNT() As Decimal
    Get
      Return m_ndecEmscEnergyTNT
    End Get
  End Property

  Public ReadOnly Property EMSCDateTimeString() As String
    Get
      Return m_strEmscDateTimeString
    End Get
  End Property

  Public ReadOnly Property EMSCLocalDateTimeString() As String
    Get
      Return m_strEmscLocalDateTimeString
    End Get
  End Property

  Public ReadOnly Property EMSCRegionalJPGAddr() As String
    Get
      Return m_strEmscRegionalJPG
    End Get
  End Property

  Public ReadOnly Property EMSCLocalJPGAddr() As String
    Get
      Return m_strEmscLocalJPG
    End Get
  End Property

  Public ReadOnly Property EMSCWideSeismicityJPGAddr() As String
    Get
      Return m_strEmscWideSeismicity
    End Get
  End Property

  Public ReadOnly Property EMSCRegSeismicityJPGAddr() As String
    Get
      Return m_strEmscRegionalSeismicity
    End Get
  End Property

  Public ReadOnly Property EMSCRegSeismicityDepthJPGAddr() As String
    Get
      Return m_strEmscRegSeismicityDepth
    End Get
  End Property

  Public ReadOnly Property EMSCRegSeismicityMagJPGAddr() As String
    Get
      Return m_strEmscRegSeismicityMag
    End Get
  End Property

  Public ReadOnly Property EMSCemmaJPGAddr() As String
    Get
      Return m_strEmscEMMAJPG
    End Get
  End Property

  Public ReadOnly Property EMSCmtJPGAddr() As String
    Get
      Return m_strEmscMTJPG
    End Get
  End Property

  Public ReadOnly Property EMSCPopulationJPGAddr() As String
    Get
      Return m_strEmscPopulationJPG
    End Get
  End Property

  Public ReadOnly Property EMSCpgvJPGAddr() As String
    Get
      Return m_strEmscPgvJPG
    End Get
  End Property

  Public ReadOnly Property EMSCGlobalThumbJPGAddr() As String
    Get
      Return m_strEmscGlobalThumb
    End Get
  End Property

  ''' <summary>
  ''' Returns the list object itself, so a caller holding it sees it cleared and refilled by later
  ''' EMSC loads.
  ''' </summary>
  Public ReadOnly Property EMSCDistances() As List(Of String)
    Get
      Return m_listEMSCDistances
    End Get
  End Property

  ''' <summary>
  ''' Also the live list, emptied at the start of every EMSCEvent call.
  ''' </summary>
  Public ReadOnly Property EMSCDeadlyEarthquakes() As List(Of String)
    Get
      Return m_listEMSCRDE
    End Get
  End Property

#End Region

#Region "USGS  Exposed object values"

  Public ReadOnly Property USGSDepth() As Decimal
    Get
      Return m_ndecUsgsDepth
    End Get
  End Property

  Public ReadOnly Property USGSMagType() As String
    Get
      Return m_strUsgsMagType
    End Get
  End Property

  Public ReadOnly Property USGSMagnitude() As Decimal
    Get
      Return m_ndecUsgsMagnitude
    End Get
  End Property

  Public ReadOnly Property USGSEnergyTJ() As Decimal
    Get
      Return m_ndecUsgsEnergyTJ
    End Get
  End Property

  Public ReadOnly Property USGSEnergyTNT() As Decimal
    Get
      Return m_ndecUsgsEnergyTNT
    End Get
  End Property

  Public ReadOnly Property USGSAlertEconPNGAddr() As String
    Get
      Return m_strUsgsAlertEconPNG
    End Get
  End Property

  Public ReadOnly Property USGSAlertEconSmallPNGAddr() As String
    Get
      Return m_strUsgsAlertEconSmallPNG
    End Get
  End Property

  Public ReadOnly Property USGSAlertEconSmallerPNGAddr() As String
    Get
      Return m_strUsgsAlertEconSmallerPNG
    End Get
  End Property

  Public ReadOnly Property USGSAlertFatalPNGAddr() As String
    Get
      Return m_strUsgsAlertFatalPNG
    End Get
  End Property

  Public ReadOnly Property USGSAlertFatalSmallPNGAddr() As String
    Get
      Return m_strUsgsAlertFatalSmallPNG
    End Get
  End Property

  Public ReadOnly Property USGSAlertFatalSmallerPNGAddr() As String
    Get
      Return m_strUsgsAlertFatalSmallerPNG
    End Get
  End Property

  Public ReadOnly Property USGSCapAlertXMLAddr() As String
    Get
      Return m_strUsgsCapAlertXML
    End Get
  End Property

  ''' <summary>
  ''' Text in the "yyyy-MM-ddTHH:mm:ss.fffZ" form from ConvertFromUnixTimestamp, or its sentinel
  ''' when the page's time value was not 13 characters long.
  ''' </summary>
  Public ReadOnly Property USGSDateTimeString() As String
    Get
      Return m_strUsgsDateTimeString
    End Get
  End Property

  Public ReadOnly Property USGSLocalDateTimeString() As String
    Get
      Return m_strUsgsLocalDateTimeString
    End Get
  End Property

  Public ReadOnly Property USGSExpoLegendPNGAddr() As String
    Get
      Return m_strUsgsExpoLegendPNG
    End Get
  End Property

  Public ReadOnly Property USGSExposurePNGAddr() As String
    Get
      Return m_strUsgsExposurePNG
    End Get
  End Property

  Public ReadOnly Property USGSExposureSmallPNGAddr() As String
    Get
      Return m_strUsgsExposureSmallPNG
    End Get
  End Property

  Public ReadOnly Property USGSAlertLocationPNGAddr() As String
    Get
      Return m_strUsgsAlertLocationPNG
    End Get
  End Property

  Public ReadOnly Property USGSOnePagerPDFAddr() As String
    Get
      Return m_strUsgsOnePagerPDF
    End Get
  End Property

  Public ReadOnly Property USGSOriginXMLAddr() As String
    Get
      Return m_strUsgsOriginXML
    End Get
  End Property

  Public ReadOnly Property USGSPhaseDataXMLAddr() As String
    Get
      Return m_strUsgsPhaseDataXML
    End Get
  End Property

  Public ReadOnly Property USGSTensorXMLAddr() As String
    Get
      Return m_strUsgsTensorXML
    End Get
  End Property

  Public ReadOnly Property USGSIntensityJPGAddr() As String
    Get
      Return m_strUsgsIntensityJPG
    End Get
  End Property

  Public ReadOnly Property USGSPgaJPGAddr() As String
    Get
      Return m_strUsgsPgaJPG
    End Get
  End Property

  Public ReadOnly Property USGSPgvJPGAddr() As String
    Get
      Return m_strUsgsPgvJPG
    End Get
  End Property

  Public ReadOnly Property USGSPsa03JPGAddr() As String
    Get
      Return m_strUsgsPsa03JPG
    End Get
  End Property

  Public ReadOnly Property USGSPsa10JPGAddr() As String
    Get
      Return m_strUsgsPsa10JPG
    End Get
  End Property

  Public ReadOnly Property USGSPsa30JPGAddr() As String
    Get
      Return m_strUsgsPsa30JPG
    End Get
  End Property

  Public ReadOnly Property USGSTVMapJPGAddr() As String
    Get
      Return m_strUsgsTVMapJPG
    End Get
  End Property

  Public ReadOnly Property USGSTVMapBareJPGAddr() As String
    Get
      Return m_strUsgsTVMapBareJPG
    End Get
  End Property

  ''' <summary>
  ''' Returns the live list, which ZapUSGSAddresses clears at the start of each USGS load.
  ''' </summary>
  Public ReadOnly Property USGSDistances() As List(Of String)
    Get
      Return m_listUSGSDistances
    End Get
  End Property

  Public ReadOnly Property USGSWebURL() As String
    Get
      Return m_strUsgsWebURL
    End Get
  End Property

#End Region

#End Region

End Class
