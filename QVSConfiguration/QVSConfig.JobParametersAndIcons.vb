Imports System.IO
Imports System.Runtime.InteropServices

Imports System.Drawing
Imports System.Data.SqlServerCe
Imports System.Text

Imports MireZa

Partial Public Class QVSConfig


#Region "DataJobs"

    ''' <summary>
    ''' Updates one column of the DataJobs row whose DataClass matches, picking the column name from
    ''' the DataJobParams value. djpAllItems has no column branch and is turned away before any SQL
    ''' is built, so the method returns False without touching the database and without adding an
    ''' error. The value is always written between single quotes, whatever the column's type:
    ''' djpAddDays with "3" for class "Q1" gives UPDATE DataJobs SET AddDays = '3' WHERE DataClass =
    ''' 'Q1'.
    ''' </summary>
    Private Function SetDJbParameter(ByVal DataClass As String, ByVal DataJobParameter As EnumSets.DataJobParams, ByVal ParameterValue As String) As Boolean

        Dim strQuery As New StringBuilder("")
        Dim strQuery2, strQuery3 As String
        Dim success As Boolean
        Dim strTemp As String = ""

        success = True
        strQuery3 = ""
        strQuery2 = ""
        strTemp = ""
        ' Errors from earlier calls are cleared first, so after this call e holds only failures
        ' from this update.
        e.Clear()
        ' success doubles as the gate for the rest of the method: once it is False here, no
        ' statement is built or run.
        Select Case DataJobParameter
            Case EnumSets.DataJobParams.djpAllItems
                success = False
        End Select

        If success Then
            strQuery.Append("UPDATE DataJobs SET ")
            ' Each enum value maps to exactly one column name of the same spelling, and the name
            ' is appended straight after "SET ".
            Select Case DataJobParameter
                Case EnumSets.DataJobParams.djpAddDays
                    strQuery.Append("AddDays")
                Case EnumSets.DataJobParams.djpBaseURL
                    strQuery.Append("BaseURL")
                Case EnumSets.DataJobParams.djpDatedDownload
                    strQuery.Append("DatedDownload")
                Case EnumSets.DataJobParams.djpDateFormat
                    strQuery.Append("DateFormat")
                Case EnumSets.DataJobParams.djpIncomingExtension
                    strQuery.Append("IncomingExtension")
                Case EnumSets.DataJobParams.djpIncomingFileName
                    strQuery.Append("IncomingFileName")
                Case EnumSets.DataJobParams.djpIncomingName
                    strQuery.Append("IncomingName")
                Case EnumSets.DataJobParams.djpInitialised
                    strQuery.Append("Initialised")
                Case EnumSets.DataJobParams.djpMasterJob
                    strQuery.Append("MasterJob")
                Case EnumSets.DataJobParams.djpOutputFolder
                    strQuery.Append("OutputFolder")
                Case EnumSets.DataJobParams.djpPartFormat1
                    strQuery.Append("PartFormat1")
                Case EnumSets.DataJobParams.djpPartFormat2
                    strQuery.Append("PartFormat2")
                Case EnumSets.DataJobParams.djpPartFormat3
                    strQuery.Append("PartFormat3")
                Case EnumSets.DataJobParams.djpPhysicalFile
                    strQuery.Append("PhysicalFile")
                Case EnumSets.DataJobParams.djpSecondaryURL
                    strQuery.Append("SecondaryURL")
                Case EnumSets.DataJobParams.djpSeek0
                    strQuery.Append("Seek0")
                Case EnumSets.DataJobParams.djpSeek1
                    strQuery.Append("Seek1")
                Case EnumSets.DataJobParams.djpSeek2
                    strQuery.Append("Seek2")
                Case EnumSets.DataJobParams.djpSeek3
                    strQuery.Append("Seek3")
                Case EnumSets.DataJobParams.djpSeek4
                    strQuery.Append("Seek4")
                Case EnumSets.DataJobParams.djpSeek5
                    strQuery.Append("Seek5")
                Case EnumSets.DataJobParams.djpSeek6
                    strQuery.Append("Seek6")
                Case EnumSets.DataJobParams.djpSeek7
                    strQuery.Append("Seek7")
                Case EnumSets.DataJobParams.djpSeek8
                    strQuery.Append("Seek8")
                Case EnumSets.DataJobParams.djpSeek9
                    strQuery.Append("Seek9")
                Case EnumSets.DataJobParams.djpSeekTerminator
                    strQuery.Append("SeekTerminator")
                Case EnumSets.DataJobParams.djpStoreUnzipAs
                    strQuery.Append("StoreUnzipAs")
                Case EnumSets.DataJobParams.djpSuspended
                    strQuery.Append("Suspended")
                Case EnumSets.DataJobParams.djpZippedFile
                    strQuery.Append("ZippedFile")
                Case EnumSets.DataJobParams.djpZipType
                    strQuery.Append("ZipType")
            End Select

            ' Finishes the statement with the quoted value and the class filter. Every DataJobs
            ' row with that DataClass is updated, and the caller's text goes into both literals as
            ' given.
            strQuery.Append(" = '" & ParameterValue & "' WHERE DataClass = '" & DataClass & "'")

            ' On failure, error number 1 with its fixed code string is added to the shared e list,
            ' so the caller can read why False came back.
            If Not ExecuteTextQuery(strQuery.ToString) Then
                eNew = New ClassErrorData(1, "The update/insert to the Job Class parameters failed.", "3E56CABBFFA8BAC7A539")
                e.Add(eNew)
                success = False
            End If
        End If

        Return success

    End Function

    ''' <summary>
    ''' Deletes the DataJobs row for JobClass only after DataJobExists reports it present. A class
    ''' that is not there returns False without running the DELETE, so False means either absent or
    ''' failed to delete.
    ''' </summary>
    Public Function RemoveDataJob(ByVal JobClass As String) As Boolean
        Dim success As Boolean = False
        Dim strQuery As String = ""

        strQuery = "DELETE FROM DataJobs WHERE DataClass = '" & JobClass & "'"

        If DataJobExists(JobClass) Then success = ExecuteTextQuery(strQuery)

        Return success
    End Function

    ''' <summary>
    ''' Counts ImageJobs rows that have a non-null ImageClass. COUNT yields a single row with the
    ''' alias TotalImageJobs, so row 0 holds the whole answer.
    ''' </summary>
    Public Function ImageJobCount() As Integer

        Dim count As Integer = 0
        Dim dtTemp As DataTable
        Dim drTemp As DataRow
        dtTemp = New DataTable()
        Dim strQuery As String = "SELECT COUNT(ImageClass) AS TotalImageJobs FROM ImageJobs"

        dtTemp = SelectRowsIntoDataTable(strQuery)

        ' The row is read only when m_bHasData is set after the select; otherwise the method
        ' reports 0 rather than touching Rows(0) on an empty table.
        If m_bHasData Then
            drTemp = dtTemp.Rows(0)
            count = CInt(drTemp.Item("TotalImageJobs"))
        End If

        Return count
    End Function

    ''' <summary>
    ''' Exact-match lookup on ImageClass. The answer is the m_bHasData flag as it stands after the
    ''' select, so True means at least one row matched.
    ''' </summary>
    Public Function ImageJobExists(ByVal ImageClass As String) As Boolean
        Dim dtTemp As DataTable
        dtTemp = New DataTable()
        Dim strQuery As String = "SELECT ImageClass FROM ImageJobs WHERE ImageClass = '" & ImageClass & "'"

        dtTemp = SelectRowsIntoDataTable(strQuery)

        Return m_bHasData
    End Function

    Public Function RemoveImageJob(ByVal ImageClass As String) As Boolean
        Dim success As Boolean = False
        '   ImageClass Character (255) NOT NULL, 
        Dim strQuery As String = "DELETE FROM ImageJobs WHERE ImageClass = '" & ImageClass & "'"

        ' Same guard as RemoveDataJob: the DELETE runs only for a class that ImageJobExists finds,
        ' and a missing class returns False.
        If ImageJobExists(ImageClass) Then success = ExecuteTextQuery(strQuery)

        Return success
    End Function

    ''' <summary>
    ''' Writes a full ImageJobs row from 24 strings in a fixed order: BaseURL, StartHour, EndHour,
    ''' SourceFile, LapseTime, (ignored), OutputFolder, Prefix, Prefix2, ScrapeImages, SecondaryURL,
    ''' ScrapeSeek1-4, ScrapeType, Suspended, TempScrapeFile, TimeOffset, URLContainsFile,
    ''' URLScrapeNeeded, UseSrcDates, DatedFile, DatedFolder. Positions 1, 2, 4, 9, 16 and 18 to 23
    ''' are written without quotes, so they must already be number literals. Everything else is
    ''' quoted.
    ''' </summary>
    Public Function SetImageJobParameter(ByVal ImageClass As String, ByVal ListOfParams As List(Of String)) As Boolean
        ' BaseURL Character (255),
        ' StartHour Integer,
        ' EndHour  Integer,
        ' SourceFile  Character (255),
        ' LapseTime  Integer,
        ' Initialised  Integer DEFAULT 1 NOT NULL,
        ' OutputFolder  Character (255),
        ' Prefix  Character (255),
        ' Prefix2  Character (255),
        ' ScrapeImages  Integer  NOT NULL,
        ' SecondaryURL  Character (255),
        ' ScrapeSeek1  Character (255),
        ' ScrapeSeek2  Character (255),
        ' ScrapeSeek3  Character (255),
        ' ScrapeSeek4  Character (255),
        ' ScrapeType  Character (255),
        ' Suspended  Integer  NOT NULL,
        ' TempScrapeFile  Character (255),
        ' TimeOffset  Integer  NOT NULL,
        ' URLContainsFile  Integer  NOT NULL,
        ' URLScrapeNeeded  Integer DEFAULT 0 NOT NULL,
        ' UseSrcDates  Integer DEFAULT 0 NOT NULL);


        Dim strQuery As New StringBuilder("")
        Dim success As Boolean = True
        Dim index As Integer = 0

        ' The error list is cleared before the count check, so a wrong count returns False with e
        ' left empty.
        e.Clear()

        ' Any count other than 24 stops here, before ConvertAll and before any query; the loops
        ' below index positions 0 to 23 directly.
        If ListOfParams.Count <> 24 Then success = False

        ' Quotes are doubled in a copy, so a path such as C:\Users\O'Brien is stored and the
        ' caller's list is left as it was.
        If success = True Then ListOfParams = ListOfParams.ConvertAll(AddressOf QuoteSqlText)

        ' ImageJobExists decides between rewriting the existing row and inserting a new one keyed
        ' by ImageClass.
        If success = True Then
            If ImageJobExists(ImageClass) Then
                strQuery.Append("UPDATE ImageJobs SET ")
                ' Each position appends "Column = value, ". For example, with entry 0 "X" and
                ' entry 1 "6" the text starts UPDATE ImageJobs SET BaseURL = 'X', StartHour = 6,
                ' and so on. Position 23 ends with a plain space instead of a comma, so the WHERE
                ' clause can follow directly.
                For index = 0 To 23
                    Select Case index
                        Case 0
                            strQuery.Append("BaseURL = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 1
                            ' Numeric column: the entry is placed bare, so "6" becomes 6 and an
                            ' empty entry leaves "StartHour = ," in the text.
                            strQuery.Append("StartHour = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 2
                            strQuery.Append("EndHour = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 3
                            strQuery.Append("SourceFile = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 4
                            strQuery.Append("LapseTime = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 5
                            ' Initialised is forced to 1 on every full update; entry 5 of the list
                            ' is never read.
                            strQuery.Append("Initialised = ")
                            strQuery.Append("1, ")
                        Case 6
                            strQuery.Append("OutputFolder = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 7
                            strQuery.Append("Prefix = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 8
                            strQuery.Append("Prefix2 = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 9
                            strQuery.Append("ScrapeImages = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 10
                            strQuery.Append("SecondaryURL = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 11
                            strQuery.Append("ScrapeSeek1 = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 12
                            strQuery.Append("ScrapeSeek2 = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 13
                            strQuery.Append("ScrapeSeek3 = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 14
                            strQuery.Append("ScrapeSeek4 = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 15
                            strQuery.Append("ScrapeType = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 16
                            strQuery.Append("Suspended = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 17
                            strQuery.Append("TempScrapeFile = ")
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 18
                            strQuery.Append("TimeOffset = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 19
                            strQuery.Append("URLContainsFile = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 20
                            strQuery.Append("URLScrapeNeeded = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 21
                            strQuery.Append("UseSrcDates = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 22
                            strQuery.Append("DatedFile = ")
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 23
                            strQuery.Append("DatedFolder = ")
                            strQuery.Append(ListOfParams.Item(index) & " ")
                    End Select
                Next

                strQuery.Append("WHERE ImageClass = '" & ImageClass & "'")
            Else
                ' The column list names ImageClass first and then the 24 positions in list order,
                ' 25 columns in all. The VALUES opened here already hold the quoted ImageClass, so
                ' the loop below must add the remaining values in the same order.
                strQuery.Append("INSERT INTO ImageJobs (ImageClass,BaseURL,StartHour,EndHour,SourceFile,LapseTime,Initialised,OutputFolder,Prefix,Prefix2,ScrapeImages,SecondaryURL,ScrapeSeek1,ScrapeSeek2,ScrapeSeek3,ScrapeSeek4,ScrapeType,Suspended,TempScrapeFile,TimeOffset,URLContainsFile,URLScrapeNeeded,UseSrcDates,DatedFile,DatedFolder) VALUES ('" & ImageClass & "', ")

                ' The same per-position quoting as the update branch, but values only. Position 5
                ' again writes a constant 1, and position 23 closes the VALUES list with ")".
                For index = 0 To 23
                    Select Case index
                        Case 0
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 1 ' Start Time
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 2 ' End Time
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 3
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 4 ' LapseTime
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 5 ' Initialised Integer
                            strQuery.Append("1, ")  ' Initialised As True
                        Case 6
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 7
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 8
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 9 ' ScrapeImages  Integer
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 10
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 11
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 12
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 13
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 14
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 15
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 16 ' Suspended Integer
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 17
                            strQuery.Append("'" & ListOfParams.Item(index) & "', ")
                        Case 18 ' TimeOffset  Integer
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 19 ' URLContainsFile  Integer
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 20 ' URLScrapeNeeded  Integer
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 21 '  UseSrcDates  Integer
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 22 '  DatedFile
                            strQuery.Append(ListOfParams.Item(index) & ", ")
                        Case 23 '  DatedFolder
                            strQuery.Append(ListOfParams.Item(index) & ")")
                    End Select
                Next
            End If

            ' Failure adds error 10 to e and returns False. Success sets success to True
            ' explicitly, which is the value it already held on entry to this block.
            If Not ExecuteTextQuery(strQuery.ToString) Then
                eNew = New ClassErrorData(10, "The update/insert to the Image Class parameters failed", "54722C35BEFA33485E58")
                e.Add(eNew)
                success = False
            Else
                success = True
            End If

        End If

        Return success
    End Function
    'ImageClass Character (255) NOT NULL,
    'BaseURL Character (255),
    'StartHour Integer,
    'EndHour  Integer,
    'SourceFile  Character (255),
    'LapseTime  Integer,
    'Initialised  Integer DEFAULT 1 NOT NULL,
    'OutputFolder  Character (255),
    'Prefix  Character (255),
    'Prefix2  Character (255),
    'ScrapeImages  Integer  NOT NULL,
    'SecondaryURL  Character (255),
    'ScrapeSeek1  Character (255),
    'ScrapeSeek2  Character (255),
    'ScrapeSeek3  Character (255),
    'ScrapeSeek4  Character (255),
    'ScrapeType  Character (255),
    'Suspended  Integer  NOT NULL,
    'TempScrapeFile  Character (255),
    'TimeOffset  Integer  NOT NULL,
    'URLContainsFile  Integer  NOT NULL,
    'URLScrapeNeeded  Integer DEFAULT 0 NOT NULL,
    'UseSrcDates  Integer DEFAULT 0 NOT NULL

    Public Function SetImageJobParameter(ByVal ImageClass As String, ByVal ImageJobParameter As EnumSets.ImageJobParams, ByVal ParameterValue As String) As Boolean

        ' Updates a single ImageJobs column chosen from the ImageJobParams value. ijpAllItems is
        ' rejected with False and no error added. Only an UPDATE is built, so a class with no row
        ' is not created here; the full-list SetImageJobParameter overload does the insert. The
        ' value is always quoted: ijpSourceOffset with "2" for class "C" gives UPDATE ImageJobs
        ' SET TimeOffset = '2' WHERE ImageClass = 'C'.
        Dim strQuery As New StringBuilder("")
        Dim strQuery2, strQuery3 As String
        Dim success As Boolean
        Dim strTemp As String = ""

        success = True
        strQuery3 = ""
        strQuery2 = ""
        strTemp = ""
        ' As in SetDJbParameter, e is cleared so it reflects this call only.
        e.Clear()
        Select Case ImageJobParameter
            Case EnumSets.ImageJobParams.ijpAllItems
                success = False
        End Select

        If success = True Then
            If success Then
                strQuery.Append("UPDATE ImageJobs SET ")
                Select Case ImageJobParameter
                    Case EnumSets.ImageJobParams.ijpBaseurl
                        strQuery.Append("BaseURL")
                    Case EnumSets.ImageJobParams.ijpEndhour
                        strQuery.Append("EndHour")
                    Case EnumSets.ImageJobParams.ijpInitialised
                        strQuery.Append("Initialised")
                    Case EnumSets.ImageJobParams.ijpLapsetime
                        strQuery.Append("LapseTime")
                    Case EnumSets.ImageJobParams.ijpOutputfolder
                        strQuery.Append("OutputFolder")
                    Case EnumSets.ImageJobParams.ijpPrefix
                        strQuery.Append("Prefix")
                    Case EnumSets.ImageJobParams.ijpPrefix2
                        strQuery.Append("Prefix2")
                    Case EnumSets.ImageJobParams.ijpScrapeimages
                        strQuery.Append("ScrapeImages")
                    Case EnumSets.ImageJobParams.ijpScrapeseek1
                        strQuery.Append("ScrapeSeek1")
                    Case EnumSets.ImageJobParams.ijpScrapeseek2
                        strQuery.Append("ScrapeSeek2")
                    Case EnumSets.ImageJobParams.ijpScrapeseek3
                        strQuery.Append("ScrapeSeek3")
                    Case EnumSets.ImageJobParams.ijpScrapeseek4
                        strQuery.Append("ScrapeSeek4")
                    Case EnumSets.ImageJobParams.ijpScrapetype
                        strQuery.Append("ScrapeType")
                    Case EnumSets.ImageJobParams.ijpSecondaryurl
                        strQuery.Append("SecondaryURL")
                    Case EnumSets.ImageJobParams.ijpSourcefile
                        strQuery.Append("SourceFile")
                    Case EnumSets.ImageJobParams.ijpStarthour
                        strQuery.Append("StartHour")
                    Case EnumSets.ImageJobParams.ijpSuspended
                        strQuery.Append("Suspended")
                    Case EnumSets.ImageJobParams.ijpTempscrapefile
                        strQuery.Append("TempScrapeFile")
                    ' ijpSourceOffset is the one entry whose name differs from its column: it
                    ' writes TimeOffset.
                    Case EnumSets.ImageJobParams.ijpSourceOffset
                        strQuery.Append("TimeOffset")
                    Case EnumSets.ImageJobParams.ijpUrlcontainsfile
                        strQuery.Append("URLContainsFile")
                    Case EnumSets.ImageJobParams.ijpUrlscrapeneeded
                        strQuery.Append("URLScrapeNeeded")
                    Case EnumSets.ImageJobParams.ijpUsesrcdates
                        strQuery.Append("UseSrcDates")
                    Case EnumSets.ImageJobParams.ijpDatedFile
                        strQuery.Append("DatedFile")
                    Case EnumSets.ImageJobParams.ijpDatedFolder
                        strQuery.Append("DatedFolder")
                End Select

                strQuery.Append(" = '" & ParameterValue & "' WHERE ImageClass = '" & ImageClass & "'")

                ' A failed update adds error 10 to e and turns the result to False.
                If Not ExecuteTextQuery(strQuery.ToString) Then
                    eNew = New ClassErrorData(10, "The update to the Image Class parameters failed", "3E56CABBFFA8BAC7A539")
                    e.Add(eNew)
                    success = False
                End If
            End If
        End If

        Return success

    End Function

#End Region

#Region "Icons and Schemes"

    ''' <summary>
    ''' Hands out the iconDataClass field that PopulateIconData fills and SetIconData reads and
    ''' writes back to MapMakerIcons.
    ''' </summary>
    Public Function IconData() As MapIconData
        Return Me.iconDataClass
    End Function
    ' You should only remove icons from the pool if there are absolutely no schemes using it
    Public Function WhichIconSchemes(ByVal IconName As String) As List(Of String)
        ' Finds every scheme in MMIconSchemes that uses IconName in any of 36 marker columns:
        ' magnitude ranges M1 to M9, each with a Combined, Felt, Info and Plain column. The
        ' matching scheme names come back sorted. The list is empty when no scheme uses the icon
        ' or when the query throws.
        Dim dtTemp As New DataTable
        Dim listSchemes As New List(Of String)
        Dim drTemp As DataRow
        Dim strQuery As New StringBuilder("SELECT IconSchemeName FROM MMIconSchemes WHERE ")

        Try
            ' The name passes through QuoteSqlText once and is then reused in all 36 conditions.
            IconName = QuoteSqlText(IconName)
            strQuery.Append("(M1CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M1FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M1InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M1PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M2CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M2FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M2InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M2PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M3CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M3FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M3InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M3PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M4CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M4FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M4InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M4PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M5CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M5FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M5InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M5PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M6CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M6FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M6InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M6PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M7CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M7FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M7InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M7PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M8CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M8FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M8InfoMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M8PlainMarkerIcon = '" & IconName & "') OR ")

            strQuery.Append("(M9CombinedMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M9FeltMarkerIcon = '" & IconName & "') OR ")
            strQuery.Append("(M9InfoMarkerIcon = '" & IconName & "') OR ")
            ' The last condition carries no trailing OR, so ORDER BY can follow.
            strQuery.Append("(M9PlainMarkerIcon = '" & IconName & "')")

            strQuery.Append(" ORDER BY IconSchemeName")

            dtTemp = SelectRowsIntoDataTable(strQuery.ToString)

            ' Rows are read only when m_bHasData is set after the select.
            If m_bHasData Then
                For Each drTemp In dtTemp.Rows
                    listSchemes.Add(CStr(drTemp("IconSchemeName")))
                Next
            End If

        Catch ex As Exception
            ' Exceptions are not rethrown. The class error flag and message are set instead, and
            ' the list holds whatever was added before the failure.
            m_bDataError = True
            m_strErrorMessage = ex.Message
        End Try

        Return listSchemes

    End Function

    ''' <summary>
    ''' Lists every icon name in the MapMakerIcons pool in name order. It returns an empty list when
    ''' the pool is empty or on error, with m_bDataError and m_strErrorMessage set in the error
    ''' case.
    ''' </summary>
    Public Function GetAvailableIcons() As List(Of String)
        Dim dtTemp As New DataTable
        Dim listIcons As New List(Of String)
        Dim drTemp As DataRow

        Try
            dtTemp = SelectRowsIntoDataTable("SELECT MMIconName FROM MapMakerIcons ORDER BY MMIconName")

            If m_bHasData Then
                For Each drTemp In dtTemp.Rows
                    listIcons.Add(CStr(drTemp("MMIconName")))
                Next
            End If

        Catch ex As Exception
            m_bDataError = True
            m_strErrorMessage = ex.Message
        End Try

        Return listIcons

    End Function

    ''' <summary>
    ''' Replaces one marker icon in one scheme. The column name is built from the magnitude range
    ''' and the tag: FM means Felt, IFM means Combined, IOM means Info and PUM means Plain. For
    ''' example, range 3 with "IOM" and icon "red" gives UPDATE MMIconSchemes SET M3InfoMarkerIcon =
    ''' 'red' WHERE IconSchemeName = '...'.
    ''' </summary>
    Public Function SwapSchemeIcon(ByVal SchemeName As String, ByVal MagnitudeRange As Integer, ByVal TagCode As String, ByVal ReplacementIcon As String) As Boolean
        Dim strQuery As New StringBuilder("UPDATE MMIconSchemes SET ")

        Select Case TagCode
            Case "FM"
                ' MagnitudeRange.ToString.Trim turns 3 into "3", so the column reads
                ' M3FeltMarkerIcon, matching the column names WhichIconSchemes searches.
                strQuery.Append("M" & MagnitudeRange.ToString.Trim & "FeltMarkerIcon = '" & QuoteSqlText(ReplacementIcon) & "'")
            Case "IFM"
                strQuery.Append("M" & MagnitudeRange.ToString.Trim & "CombinedMarkerIcon = '" & QuoteSqlText(ReplacementIcon) & "'")
            Case "IOM"
                strQuery.Append("M" & MagnitudeRange.ToString.Trim & "InfoMarkerIcon = '" & QuoteSqlText(ReplacementIcon) & "'")
            Case "PUM"
                strQuery.Append("M" & MagnitudeRange.ToString.Trim & "PlainMarkerIcon = '" & QuoteSqlText(ReplacementIcon) & "'")
        End Select

        ' The scheme name is passed through QuoteSqlText as well. Every row with that
        ' IconSchemeName is updated.
        strQuery.Append(" WHERE IconSchemeName = '" & QuoteSqlText(SchemeName) & "'")

        Return ExecuteTextQuery(strQuery.ToString)
    End Function

    Public Function DeleteIconFromPool(ByVal IconName As String) As Boolean
        ' Removes the icon from the pool by name. This method does not call WhichIconSchemes
        ' itself, so that check must come from the caller.
        Return ExecuteTextQuery("DELETE FROM MapMakerIcons WHERE MMIconName = '" & QuoteSqlText(IconName) & "'")
    End Function


    ''' <summary>
    ''' Loads one icon's row from MapMakerIcons into iconDataClass. Only row 0 is used if several
    ''' share the name.
    ''' </summary>
    Public Sub PopulateIconData(ByVal IconName As String)
        Dim dtTemp As New DataTable
        Dim drTemp As DataRow

        Try
            ' Clearing first means an unknown name leaves iconDataClass empty instead of still
            ' holding the previously loaded icon.
            iconDataClass.ClearClassData()
            dtTemp = SelectRowsIntoDataTable("SELECT * FROM MapMakerIcons WHERE MMIconName = '" & QuoteSqlText(IconName) & "'")

            If m_bHasData Then
                drTemp = dtTemp.Rows(0)
                iconDataClass.IconName = CStr(drTemp("MMIconName"))
                iconDataClass.LocalIconFile = CStr(drTemp("IconLocalFile"))
                iconDataClass.IconFileOnWeb = CStr(drTemp("IconWebFile"))
                ' CDec and CBool convert the stored hot-spot values, so a UseHotspot of 0 reads as
                ' False and 1 as True. A DBNull in any of these columns makes the conversion
                ' throw, which the Catch below records in the error fields, leaving the fields
                ' already assigned in place.
                iconDataClass.HotX = CDec(drTemp("hotX"))
                iconDataClass.HotXMode = CStr(drTemp("hotXmode"))
                iconDataClass.HotY = CDec(drTemp("hotY"))
                iconDataClass.HotYMode = CStr(drTemp("hotYmode"))
                iconDataClass.UseHotSpot = CBool(drTemp("UseHotspot"))
            End If

        Catch ex As Exception
            m_bDataError = True
            m_strErrorMessage = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Sets one MMIconSchemes column for a scheme. FieldName is used as given for the column, so it
    ''' must be a real column name such as M2PlainMarkerIcon. StringField decides whether the value
    ''' is quoted.
    ''' </summary>
    Public Function UpdateIconSchemeMember(ByVal SchemeName As String, ByVal FieldName As String, ByVal FieldValue As String, ByVal StringField As Boolean) As Boolean
        Dim success As Boolean = False
        Dim strSQL As New StringBuilder("UPDATE MMIconSchemes SET " & FieldName & " = ")

        ' For text columns the value is wrapped in single quotes after QuoteSqlText. Otherwise it
        ' goes in bare: FieldValue "1" with StringField False gives SET FieldName = 1.
        If StringField Then
            strSQL.Append("'")
            FieldValue = QuoteSqlText(FieldValue)
        End If

        strSQL.Append(FieldValue)

        If StringField Then
            strSQL.Append("'")
        End If

        strSQL.Append(" WHERE IconSchemeName = '" & QuoteSqlText(SchemeName) & "'")


        ' Any exception from running the statement becomes a plain False; nothing is written to
        ' the error fields here.
        Try
            success = ExecuteTextQuery(strSQL.ToString)

        Catch ex As Exception
            success = False
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Saves iconDataClass to MapMakerIcons, inserting or updating by IconName, after filling in a
    ''' blank local or web file from the stored folder parameters. The method returns nothing;
    ''' callers read m_bDataError and m_strErrorMessage afterwards. Each early Return leaves the
    ''' table untouched.
    ''' </summary>
    Public Sub SetIconData()
        Dim strSQL As New StringBuilder("")
        Dim strTest As String = ""
        Dim strFoundFiles As String()

        ' Both error fields are reset first, so their state afterwards describes only this call.
        m_bDataError = False
        m_strErrorMessage = ""

        ' The icon name is the row key, so a blank name goes straight to the error at the end of
        ' the method.
        If iconDataClass.IconName.Trim > "" Then

            ' The local file is resolved before the web file because the web address below is
            ' built from the local file's name.
            If iconDataClass.LocalIconFile.Trim = "" Then
                If GetParameterForID(EnumSets.PValues.pppIconPrivateSide, "").ToString.Trim > "" Then
                    ReDim strFoundFiles(0)
                    ' The search pattern is the icon name with any extension: name "quake" matches
                    ' "quake.png" or "quake.gif".
                    strFoundFiles(0) = iconDataClass.IconName & ".*"
                    ' Only the top level of the private-side folder is searched. The loop keeps
                    ' the first path returned and stops.
                    For Each strFile As String In My.Computer.FileSystem.GetFiles(
                        GetParameterForID(EnumSets.PValues.pppIconPrivateSide, "").ToString.Trim, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, strFoundFiles)
                        strTest = strFile
                        Exit For
                    Next
                    ' When no match is found, the error is set and the method returns without
                    ' saving.
                    If strTest.Trim > "" Then
                        iconDataClass.LocalIconFile = strTest
                    Else
                        Me.m_bDataError = True
                        Me.m_strErrorMessage = "The local icon file was blank and no file of that name was found in local storage." & vbCrLf & vbCrLf & "A file name must be provided. The icon wasnot stored/saved."
                        Return
                    End If
                Else
                    Me.m_bDataError = True
                    Me.m_strErrorMessage = "The local icon file was blank and the local storage folder has not been set." & vbCrLf & vbCrLf & "A file name must be provided or the default local storage folder name should be updated with a value." & vbCrLf & vbCrLf & "The icon wasnot stored/saved."
                    Return
                End If
            End If

            If iconDataClass.IconFileOnWeb.Trim = "" Then
                ' When the web file is blank, it is built as the public-side folder value, then
                ' "/", then what NameFromPathAndFilename returns for the local file. Without a
                ' public-side value, the method fails and returns without saving.
                If GetParameterForID(EnumSets.PValues.pppIconPublicSide, "").ToString.Trim > "" Then
                    iconDataClass.IconFileOnWeb = GetParameterForID(EnumSets.PValues.pppIconPublicSide, "").ToString.Trim & "/" & NameFromPathAndFilename(iconDataClass.LocalIconFile.Trim, False)
                Else
                    Me.m_bDataError = True
                    Me.m_strErrorMessage = "The web icon file was blank and no default web folder has been set up so the program was unable to create the web address." & vbCrLf & vbCrLf & "A file name must be provided or the default web address should be updated with a value." & vbCrLf & vbCrLf & "The icon was not stored/saved."
                    Return
                End If
            End If

            ' IconExists chooses between updating the existing row and inserting a new one.
            If IconExists(iconDataClass.IconName) Then
                strSQL.Append("UPDATE MapMakerIcons SET ")
                strSQL.Append("IconLocalFile = '" & QuoteSqlText(iconDataClass.LocalIconFile) & "',")
                strSQL.Append("IconWebFile = '" & QuoteSqlText(iconDataClass.IconFileOnWeb) & "',")
                ' The boolean UseHotSpot is stored as the integer 1 or 0, which is how
                ' PopulateIconData's CBool reads it back.
                If iconDataClass.UseHotSpot = True Then
                    strSQL.Append("UseHotspot = 1,")
                Else
                    strSQL.Append("UseHotspot = 0,")
                End If
                ' The invariant culture always writes "." as the decimal mark: 12.5 stays 12.5 and
                ' is not written as 12,5, which would split into two values in the SQL list.
                strSQL.Append("hotX = " & iconDataClass.HotX.ToString(CultureInfo.InvariantCulture) & ",")
                strSQL.Append("hotXmode = '" & iconDataClass.HotXMode & "',")
                strSQL.Append("hotY = " & iconDataClass.HotY.ToString(CultureInfo.InvariantCulture) & ",")
                strSQL.Append("hotYmode = '" & iconDataClass.HotYMode & "'")
                strSQL.Append(" WHERE MMIconName = '" & QuoteSqlText(iconDataClass.IconName) & "'")
            Else
                ' The INSERT lists the same eight columns that PopulateIconData reads back, with
                ' the name first.
                strSQL.Append("INSERT INTO MapMakerIcons (MMIconName, IconLocalFile, IconWebFile, UseHotspot, hotX, hotXmode, hotY, hotYmode) VALUES (")
                strSQL.Append("'" & QuoteSqlText(iconDataClass.IconName) & "',")
                strSQL.Append("'" & QuoteSqlText(iconDataClass.LocalIconFile) & "',")
                strSQL.Append("'" & QuoteSqlText(iconDataClass.IconFileOnWeb) & "',")
                If iconDataClass.UseHotSpot = True Then
                    strSQL.Append("1,")
                Else
                    strSQL.Append("0,")
                End If
                strSQL.Append(iconDataClass.HotX.ToString(CultureInfo.InvariantCulture) & ",")
                strSQL.Append("'" & iconDataClass.HotXMode & "',")
                strSQL.Append(iconDataClass.HotY.ToString(CultureInfo.InvariantCulture) & ",")
                strSQL.Append("'" & iconDataClass.HotYMode & "')")
            End If

            ' A failed statement sets the error flag and a generic message; the file fields
            ' already filled in earlier stay on iconDataClass.
            If ExecuteTextQuery(strSQL.ToString) = False Then
                Me.m_bDataError = True
                Me.m_strErrorMessage = "Storage of the icon failed."
            End If

        Else
            Me.m_bDataError = True
            Me.m_strErrorMessage = "The Icon name was blank. A name must be provided."
        End If
    End Sub

    ''' <summary>
    ''' Reports whether any MapMakerIcons row has this exact name, using m_bHasData after the
    ''' select. On an exception it returns False and sets the error fields, so False alone does not
    ''' mean the icon is absent.
    ''' </summary>
    Public Function IconExists(ByVal IconName As String) As Boolean
        Dim dtTemp As New DataTable
        Dim bCheck As Boolean = False

        Try
            dtTemp = SelectRowsIntoDataTable("SELECT * FROM MapMakerIcons WHERE MMIconName = '" & QuoteSqlText(IconName) & "'")
            bCheck = m_bHasData

        Catch ex As Exception
            m_bDataError = True
            m_strErrorMessage = ex.Message
        End Try

        Return bCheck
    End Function

    ''' <summary>
    ''' Checks the scheme name against the full list from GetAvailableIconSchemes, which is rebuilt
    ''' on every call. List.Contains matches the exact, case-sensitive string, so a name that
    ''' differs only in case reports False.
    ''' </summary>
    Public Function IconSchemeExists(ByVal SchemeName As String) As Boolean
        Dim templist As New List(Of String)

        templist = Me.GetAvailableIconSchemes

        If templist.Contains(SchemeName) Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
