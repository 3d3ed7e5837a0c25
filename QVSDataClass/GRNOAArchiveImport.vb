' Parses a fixed-column text listing of earthquakes from the job's StoreFileName into the job's
' Quakes collection; the listing may be a plain text file or embedded in an html page. The whole
' file is read and cut into CRLF lines, and each data line is sliced by column position into a
' zulu date-time, coordinates, depth and magnitude. The event id is derived from that date-time
' with ZuluDateToIdent. Each entry is filed under the bbnet source with an ML magnitude, a
' converted Mw and FEGL region codes. TextOrigin must be set before importing, since it decides
' whether data starts at the first line or after an html marker line.
Imports System.IO
Imports System.Text
Imports MireZa
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets

Public Class GRNOAArchiveImport
    Private m_strProcessMessage As String = ""
    ''' <summary>
    ''' This value is copied into bDataStarted at the start of each import. True means parsing
    ''' begins at the first line.
    ''' </summary>
    Private m_bFileWasTextOrigin As Boolean = False
    ''' <summary>
    ''' Public access to messaging in the main form.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property
#Region "Class Level Variables and Properties"

    Public Sub SetOperationMode(ByVal Mode As EnumSets.QVSOperationalMode)
        OperationMode = Mode
    End Sub

    ''' <summary>
    ''' TextOrigin is used to determine whether the source data file ('or in the StoreFileName in the EQJob)
    ''' is in plain text. If not, it is an html file needed to be processed differently.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TextOrigin() As Boolean
        Get
            Return m_bFileWasTextOrigin
        End Get
        Set(ByVal value As Boolean)
            m_bFileWasTextOrigin = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' For the recent years without XML.
    ''' </summary>
    ''' <param name="NQuakes"></param>
    ''' <remarks>These files are text based and hard to read. The original file should always be text.</remarks>
    Public Sub ImportArchiveData(ByRef NQuakes As EQJob)
        Dim DelimChars As Char() = Nothing
        Dim FirstDateDone As Boolean = False
        Dim fTruth As Boolean
        Dim rTruth As Boolean
        Dim bSuccess As Boolean = True
        Dim FileTextLines() As String = Nothing
        Dim strQHD As String = ""
        Dim strNetworkSource As String = "bbnet"
        Dim strMyQHD As String = ""
        Dim ePlaceStyle As FEGLPlaceStyles = 0
        Dim listItems As List(Of Object) = New List(Of Object)
        Dim bIsWorld As Boolean = False
        Dim bSpecialArea As Boolean = False
        ' For html input this starts False and flips once the marker row is seen. The marker row
        ' itself is never parsed as data.
        Dim bDataStarted As Boolean = m_bFileWasTextOrigin
        Dim bLarge As Boolean = False
        Dim xReader As StreamReader = Nothing
        Dim strFileText As New StringBuilder("")

        ePlaceStyle = CType(qvsConfig().GetParameterForID(PValues.genLocationStyle, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)
        bIsWorld = CType(qvsConfig().GetParameterForID(PValues.WorldWideEventMode, False), Boolean)
        bLarge = CType(qvsConfig.GetParameterForID(PValues.LargeQuakeMode, False), Boolean)

        If NQuakes.StoreFileName.Trim() > "" Then
            'An actual file should have been copied into the StoreFileName property
            If My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then
                Try
                    xReader = New StreamReader(NQuakes.StoreFileName)
                    strFileText.Append(xReader.ReadToEnd())
                    xReader.Close()
                    xReader.Dispose()
                    ' Lines are separated by turning each CRLF into a pipe and splitting there, so
                    ' rows only separate when the file uses CRLF endings.
                    strFileText.Replace(ControlChars.CrLf, "|")

                    FileTextLines = strFileText.ToString().Split("|"c)

                    For Each strRowText As String In FileTextLines
                        ' A plain-text file is parsed from its first line, an html file only
                        ' after the start marker line has been seen. Every line from there on
                        ' long enough to hold the columns is read as data;
                        ' shorter ones (blank lines, the page's closing tags) are passed over.
                        If bDataStarted = True AndAlso strRowText.Length > 46 Then

                            ' The builder that held the whole file is reused for this row's
                            ' date-time text. The length test above keeps every fixed slice inside
                            ' the row, and the last slice reads at least one character from column
                            ' 46.
                            strFileText.Clear()
                            ' Columns are: date 0-11, time 15-24, latitude 25-32, longitude
                            ' 33-40, depth 41-45, and magnitude from 46.
                            strFileText.Append(strRowText.Substring(0, 12).Trim())

                            ' Month names are swapped together with their surrounding spaces. A
                            ' date such as YYYY MAR  7 becomes YYYY-03- 7, leaving the space
                            ' before a one-digit day.
                            strFileText.Replace(" JAN ", "-01-")
                            strFileText.Replace(" FEB ", "-02-")
                            strFileText.Replace(" MAR ", "-03-")
                            strFileText.Replace(" APR ", "-04-")
                            strFileText.Replace(" MAY ", "-05-")
                            strFileText.Replace(" JUN ", "-06-")
                            strFileText.Replace(" JUL ", "-07-")
                            strFileText.Replace(" AUG ", "-08-")
                            strFileText.Replace(" SEP ", "-09-")
                            strFileText.Replace(" OCT ", "-10-")
                            strFileText.Replace(" NOV ", "-11-")
                            strFileText.Replace(" DEC ", "-12-")

                            ' The space left before a one-digit day becomes a zero, turning
                            ' YYYY-03- 7 into YYYY-03-07. This must run before the time is
                            ' appended, or spaces inside the time would be replaced too.
                            strFileText.Replace(" 1", "01")
                            strFileText.Replace(" 2", "02")
                            strFileText.Replace(" 3", "03")
                            strFileText.Replace(" 4", "04")
                            strFileText.Replace(" 5", "05")
                            strFileText.Replace(" 6", "06")
                            strFileText.Replace(" 7", "07")
                            strFileText.Replace(" 8", "08")
                            strFileText.Replace(" 9", "09")

                            ' The time slice has its spaces made into colons and 00Z appended, so
                            ' a slice 12 34 56.7 yields T12:34:56.700Z. The date part has no
                            ' spaces left by this point.
                            strFileText.Append("T")
                            strFileText.Append(strRowText.Substring(15, 10).Trim())
                            strFileText.Replace(" ", ":")
                            strFileText.Append("00Z")
                            ' The event id is built from the zulu time. Add returns the key the
                            ' entry is filed under, and every lookup below uses that key.
                            strQHD = ZuluDateToIdent(strFileText.ToString(), "NOA")
                            strMyQHD = NQuakes.Quakes().Add(strQHD, strNetworkSource)

                            NQuakes.Quakes()(strMyQHD).IsNew = True
                            Dim Params As OriginalData = NQuakes.Quakes()(strMyQHD).Original
                            Params.DateTimeIn = strFileText.ToString()
                            ' Val turns an unreadable slice into 0 instead of throwing.
                            Params.Latitude = Val(strRowText.Substring(25, 8).Trim())
                            Params.Longitude = Val(strRowText.Substring(33, 8).Trim())
                            Params.Depth = Val(strRowText.Substring(41, 5).Trim())
                            Params.Magnitude = Val(strRowText.Substring(46).Trim())
                            ' Every row is taken as ML and its energy comes from the raw
                            ' magnitude. Outside large-quake mode, the Mw figures are zeroed when
                            ' cCommon reports the magnitude out of range.
                            Params.EnergyKJ = cCommon().MagnitudeToEnergyKJ(Params.Magnitude)
                            Params.MagType = "ML"
                            Params.MagMw = cCommon().ConvertMagnitude(Params.Magnitude, Params.MagType)
                            Params.EnergyMwKJ = cCommon().MagnitudeToEnergyKJ(Params.MagMw)

                            If bLarge = False Then
                                If cCommon().MagOutOfRange Then
                                    Params.MagMw = 0.0D
                                    Params.EnergyMwKJ = 0.0D
                                End If
                            End If

                            listItems.Clear()
                            ' Latitude and longitude must be stored before this call. An empty
                            ' name is passed, and the place name is taken from index 0 of the
                            ' result, with the region codes at indexes 1 to 3.
                            listItems = FEGL().ApplyStyleReturnAll(Params.Latitude, Params.Longitude, "", ePlaceStyle, bIsWorld, "GRNOA")
                            Params.Location = CType(listItems(0), String)
                            Params.SeismicRegion = CType(listItems(1), Integer)
                            Params.SeismicArea = CType(listItems(2), Integer)
                            Params.SeismicSubArea = CType(listItems(3), Integer)

                            Params.FeltFlag = False
                            Params.NetworkSource = strNetworkSource
                            ' These are fixed values for every archive row (three stations, status
                            ' U and version 1), because no column supplies them.
                            Params.NumberOfStations = 3
                            Params.Status = "U"
                            Params.Version = "1"
                            Params = Nothing

                        Else
                            ' Only html input looks for the marker. A row containing the run of
                            ' nine non-breaking-space entities starts the data.
                            If m_bFileWasTextOrigin = False Then
                                If strRowText.Contains("&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;") Then
                                    'data started
                                    bDataStarted = True
                                End If
                            End If
                        End If 'Loop here for each line in the input file

                    Next

                Catch ex As Exception
                    ' A read error or any exception while parsing resets the whole job and marks
                    ' the parse as failed.
                    WriteDiagnostic("Error: " & ex.Message, "5C051B9E921C3A878C4C")
                    NQuakes.ResetEQJob()
                    bSuccess = False
                End Try

            End If

        End If

        If bSuccess Then
            ' This method sets no file dates, so the earliest date logged is whatever the job
            ' already held.
            WriteDiagnostic("Earliest date: " & NQuakes.EarliestFileDate, "5C051B9E921C3A878C4C")
            WriteDiagnostic("GRNOA Archive Data import has ended. " & NQuakes.Quakes().Count() & " records processed.", "5C051B9E921C3A878C4C")
        Else
            WriteDiagnostic("GRNOA Archive Data import has failed.", "5C051B9E921C3A878C4C")
        End If

        ' A blank or missing file name leaves bSuccess True, so the job is flagged as parsed with
        ' no quakes.
        NQuakes.FileParseSuccess = bSuccess
    End Sub

End Class
