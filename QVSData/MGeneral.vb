' Keeps process-wide state and helpers for the program: common database routines, the event log,
' provider filter flags, folder locations, colours, sound and the text formatting of grid rows.
' Many values sit in module fields that are filled from the one QVSConfig instance on first read
' and written back through property setters, so later reads use the cached copy. The database
' helpers built on cCommon need InitialiseCommonModule first, because cCommon is Nothing until
' then. The bulk loaders turn a whole file into INSERT statements before they use the database.
' UseTimeOffset sets state that HeaderTimeZone and GetCSVRow both follow, so header cells and row
' cells line up.
Imports QVSConfiguration.EnumSets

''' <summary>
''' Being a Module, every field below exists once for the whole process, and each Friend member can
''' be called unqualified from anywhere in the assembly. A value set from one form is therefore what
''' every other caller reads next.
''' </summary>
Module MGeneral
    '================================================================================================================================================
    ' Declarations for module globals etc.
    '================================================================================================================================================

    ' Create Instance of config system class
    Private classConfig As New QVSConfiguration.QVSConfig
    ' Create Instance of config images
    Private classImages As New QVSConfiguration.ConfigImages
    ' Create instance of creation of images
    Private m_cMap As New QVSMapping.MapRoutines
    ' Common routines
    Private WithEvents classCommon As QVSCR.CommonRoutines
    ' Create instance of parameter types
    Private cPTYpes As New ParamTypes
    ' Create an instance of general date/time string handling class
    Private classStrDates As New DateStrings
    ' Create instance of event handler class
    Private classEventLog As New QVSEventsHandler.QVSEventsHandler
    ' Information server
    Private classQInfo As QVSInformation.InformationServer
    ' Declare a sound player
    Private player As New System.Media.SoundPlayer

    ' Defines version of database structure needed by this software
    Private Const DB_UPGRADE_NO As Integer = 0


    ''' <summary>
    ''' The image last loaded by GetPlotPic, held as a detached Bitmap copy. NukeCurrentImage and
    ''' failed loads set it back to Nothing. CurrentImage hands out this same instance each time.
    ''' </summary>
    Private m_imgCurrent As Image = Nothing
    ''' <summary>
    ''' Extension of the file last read by GetPlotPic, stored without its leading dot (png for
    ''' plot.png). It is cleared whenever the fallback picture is used instead.
    ''' </summary>
    Private m_strOriginalExtension As String = ""

    ' Defines items for general lists
    Private listGeneral1 As New List(Of String)
    ''' <summary>
    ''' GList1 and GList2 return these same list instances, so anything one caller adds is seen by
    ''' all callers. Nothing in this module clears them.
    ''' </summary>
    Private listGeneral2 As New List(Of String)
    ' Defines list for holding program arguments
    Private listArgs As New List(Of String)
    ' Defines list for holding days
    Private listDays As New List(Of String)

    ''' <summary>
    ''' These folder fields start empty and act as caches. The matching property fills one on first
    ''' read from configuration, creating a default folder if needed. Later reads return the cached
    ''' text without consulting configuration again.
    ''' </summary>
    Private m_strANSSFolder As String = ""
    Private m_strArchiveFolder As String = ""
    Private m_strCSVOutputFolder As String = ""
    Private m_strConnectionString As String = ""
    Private m_strDownloadFolder As String = ""
    Private m_strInternalErrorMsg As String = ""
    Private m_strPlotsFolder As String = ""
    Private m_strSeismoFolder As String = ""
    Private m_strDatabaseBackupLocation As String = ""
    Private m_strLocalHelpRoot As String = ""
    Private m_strUrls As String = ""
    Private m_strCams As String = ""
    Private m_strWaveFolder As String = ""
    ''' <summary>
    ''' Two general-purpose counters that change only through the Reset, Increment, Decrement and
    ''' SetGlobalCounter routines and are read through GlobalCounter1 and GlobalCounter2.
    ''' </summary>
    Private m_intGencounter2 As Integer = 0
    Private m_intGencounter1 As Integer = 0
    Private m_intLastANSSID As Integer = -1
    ''' <summary>
    ''' Zero here means not yet loaded. AmplitudeSetting and SampleRate read configuration only
    ''' while their field is zero, so storing zero through a setter makes the next read reload the
    ''' value and apply the default again.
    ''' </summary>
    Private m_intLastAmplitude As Integer = 0
    Private m_intLastSampleRate As Integer = 0
    ''' <summary>
    ''' Pixel size of the last picture GetPlotPic loaded successfully. A blank name or a failed load
    ''' leaves the previous values in place.
    ''' </summary>
    Private m_intPlotPicHeight As Integer = 0
    Private m_intPlotPicWidth As Integer = 0
    Private m_bDataFormMultiOn As Boolean = False
    Private m_bInternalFlag1 As Boolean = False
    ''' <summary>
    ''' Starts True, so when a help topic has both a local and a web page, LaunchHelpPage opens the
    ''' local copy unless this is switched off.
    ''' </summary>
    Private m_bLocalHelp As Boolean = True
    ''' <summary>
    ''' Cache pair for MagnitudeMwExists. The checked flag makes the database query run at most once
    ''' per process, and the stored answer is returned after that.
    ''' </summary>
    Private m_bMagMwChecked As Boolean = False
    Private m_bMagMwExists As Boolean = False
    Private m_bUsingCompact As Boolean = False
    ''' <summary>
    ''' Per-provider display flags, set through the Show properties below. Thirteen of them are read
    ''' together by OneFound and OnlyThis.
    ''' </summary>
    Private m_bAUSTShow As Boolean = False
    Private m_bBGSUKShow As Boolean = False
    Private m_bEMSCShow As Boolean = False
    Private m_bESPANAShow As Boolean = False
    Private m_bGFZPotsShow As Boolean = False
    Private m_bGNTNZShow As Boolean = False
    Private m_bGRNOAShow As Boolean = False
    Private m_bICEShow As Boolean = False
    Private m_bIRANShow As Boolean = False
    Private m_bJMAShow As Boolean = False
    Private m_bNRCANShow As Boolean = False
    Private m_bTAIWShow As Boolean = False
    Private m_bUSGSShow As Boolean = False
    Private m_bANSSShow As Boolean = False
    Private m_bCENTShow As Boolean = False
    Private m_bLDSNShow As Boolean = False
    Private m_bUTAHShow As Boolean = False
    Private m_bWASHShow As Boolean = False

    ''' <summary>
    ''' Time-offset state written only by UseTimeOffset and read by HeaderTimeZone and GetCSVRow.
    ''' The offset is in whole hours, and the provider string chooses which conversion applies.
    ''' </summary>
    Private m_bUseTimeOffset As Boolean = False
    Private m_intTimeOffset As Integer = 0
    Private m_strTimeZoneProvider As String = ""

#Region "Provider Visibility Functions"

    ''' <summary>
    ''' Each Show property is a plain wrapper over its flag; setting one has no other effect at that
    ''' moment.
    ''' </summary>
    Friend Property AUSTShow() As Boolean
        Get
            Return m_bAUSTShow
        End Get
        Set(ByVal value As Boolean)
            m_bAUSTShow = value
        End Set
    End Property
    Friend Property BGSUKShow() As Boolean
        Get
            Return m_bBGSUKShow
        End Get
        Set(ByVal value As Boolean)
            m_bBGSUKShow = value
        End Set
    End Property
    Friend Property ESPANAShow() As Boolean
        Get
            Return m_bESPANAShow
        End Get
        Set(ByVal value As Boolean)
            m_bESPANAShow = value
        End Set
    End Property
    Friend Property NRCANShow() As Boolean
        Get
            Return m_bNRCANShow
        End Get
        Set(ByVal value As Boolean)
            m_bNRCANShow = value
        End Set
    End Property
    Friend Property EMSCShow() As Boolean
        Get
            Return m_bEMSCShow
        End Get
        Set(ByVal value As Boolean)
            m_bEMSCShow = value
        End Set
    End Property
    Friend Property GNTNZShow() As Boolean
        Get
            Return m_bGNTNZShow
        End Get
        Set(ByVal value As Boolean)
            m_bGNTNZShow = value
        End Set
    End Property
    Friend Property GFZPotsShow() As Boolean
        Get
            Return m_bGFZPotsShow
        End Get
        Set(ByVal value As Boolean)
            m_bGFZPotsShow = value
        End Set
    End Property
    Friend Property GRNOAShow() As Boolean
        Get
            Return m_bGRNOAShow
        End Get
        Set(ByVal value As Boolean)
            m_bGRNOAShow = value
        End Set
    End Property
    Friend Property IRANShow() As Boolean
        Get
            Return m_bIRANShow
        End Get
        Set(ByVal value As Boolean)
            m_bIRANShow = value
        End Set
    End Property
    Friend Property JMAShow() As Boolean
        Get
            Return m_bJMAShow
        End Get
        Set(ByVal value As Boolean)
            m_bJMAShow = value
        End Set
    End Property
    Friend Property USGSShow() As Boolean
        Get
            Return m_bUSGSShow
        End Get
        Set(ByVal value As Boolean)
            m_bUSGSShow = value
        End Set
    End Property
    ''' <summary>
    ''' VEDURShow reads and writes m_bICEShow, the flag that OneFound and OnlyThis test against job
    ''' class ICE, so this property and ICE filtering are the same switch.
    ''' </summary>
    Friend Property VEDURShow() As Boolean
        Get
            Return m_bICEShow
        End Get
        Set(ByVal value As Boolean)
            m_bICEShow = value
        End Set
    End Property
    Friend Property TAIWShow() As Boolean
        Get
            Return m_bTAIWShow
        End Get
        Set(ByVal value As Boolean)
            m_bTAIWShow = value
        End Set
    End Property

    ''' <summary>
    ''' The ANSS, CENT, LDSN, UTAH and WASH flags are stored for callers to read, but OneFound and
    ''' OnlyThis never test them. Setting them does not change the filtering those two functions do.
    ''' </summary>
    Friend Property ANSSShow() As Boolean
        Get
            Return m_bANSSShow
        End Get
        Set(ByVal value As Boolean)
            m_bANSSShow = value
        End Set
    End Property

    Friend Property CENTShow() As Boolean
        Get
            Return m_bCENTShow
        End Get
        Set(ByVal value As Boolean)
            m_bCENTShow = value
        End Set
    End Property

    Friend Property LDSNShow() As Boolean
        Get
            Return m_bLDSNShow
        End Get
        Set(ByVal value As Boolean)
            m_bLDSNShow = value
        End Set
    End Property
    Friend Property UTAHShow() As Boolean
        Get
            Return m_bUTAHShow
        End Get
        Set(ByVal value As Boolean)
            m_bUTAHShow = value
        End Set
    End Property
    Friend Property WASHShow() As Boolean
        Get
            Return m_bWASHShow
        End Get
        Set(ByVal value As Boolean)
            m_bWASHShow = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True as soon as any of the thirteen filtered flags is set; with only JMAShow on, it
    ''' stops at the JMA test. When this is False, OnlyThis accepts every job class, so callers can
    ''' use it to tell whether any filter is in effect.
    ''' </summary>
    Friend Function OneFound() As Boolean
        If m_bAUSTShow Then Return True
        If m_bUSGSShow Then Return True
        If m_bEMSCShow Then Return True
        If m_bGNTNZShow Then Return True
        If m_bGFZPotsShow Then Return True
        If m_bJMAShow Then Return True
        If m_bBGSUKShow Then Return True
        If m_bNRCANShow Then Return True
        If m_bGRNOAShow Then Return True
        If m_bESPANAShow Then Return True
        If m_bICEShow Then Return True
        If m_bIRANShow Then Return True
        If m_bTAIWShow Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Starts from True and clears the result for each set flag whose job class differs from
    ''' JobClass, so the answer is True only when JobClass matches every flag that is on. With only
    ''' EMSCShow set, EMSC gives True and JMA gives False. With no flag set, every class passes.
    ''' With two different flags set, no class can equal both, so every class fails.
    ''' </summary>
    Friend Function OnlyThis(ByVal JobClass As String) As Boolean
        Dim bOK As Boolean = True
        If m_bAUSTShow Then
            If JobClass <> "AUST" Then bOK = False
        End If
        If m_bUSGSShow Then
            ' The USGS flag is satisfied by any one of these five job-class codes; all other flags
            ' accept exactly one code.
            If JobClass <> "US30M2" And JobClass <> "US30M4" And JobClass <> "US07M1" And JobClass <> "US07M2" And JobClass <> "US07M4" Then bOK = False
        End If
        If m_bEMSCShow Then
            If JobClass <> "EMSC" Then bOK = False
        End If
        If m_bGNTNZShow Then
            If JobClass <> "NEWZ" Then bOK = False
        End If
        If m_bGFZPotsShow Then
            If JobClass <> "GFZP" Then bOK = False
        End If
        If m_bJMAShow Then
            If JobClass <> "JMA" Then bOK = False
        End If
        If m_bBGSUKShow Then
            If JobClass <> "BGSUK" Then bOK = False
        End If
        If m_bNRCANShow Then
            If JobClass <> "NRCAN" Then bOK = False
        End If
        If m_bGRNOAShow Then
            If JobClass <> "GRNOA" Then bOK = False
        End If
        If m_bESPANAShow Then
            If JobClass <> "ESPANA" Then bOK = False
        End If
        If m_bICEShow Then
            If JobClass <> "ICE" Then bOK = False
        End If
        If m_bIRANShow Then
            If JobClass <> "IRAN" Then bOK = False
        End If
        If m_bTAIWShow Then
            If JobClass <> "TAIW" Then bOK = False
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Turning the offset off zeroes the hours but leaves m_strTimeZoneProvider unchanged.
    ''' HeaderTimeZone and GetCSVRow test m_bUseTimeOffset first, so the old provider value is not
    ''' consulted while the offset is off.
    ''' </summary>
    Friend Sub UseTimeOffset(ByVal State As Boolean, ByVal Provider As String)
        m_bUseTimeOffset = State
        If State = False Then
            m_intTimeOffset = 0
        Else
            Select Case Provider
                Case "NEWZ"
                    ' Only NEWZ has a conversion. Its hours come from configuration, with 12
                    ' passed as the fallback, so a reading of 01:00 is later shown as 13:00. Any
                    ' other provider leaves the flag on but sets zero hours and an empty provider,
                    ' a state that GetCSVRow and HeaderTimeZone both treat as having no
                    ' conversion.
                    m_intTimeOffset = CInt(Config.GetParameterForID(PValues.timeNZSTTimeOffSetFromUTC, 12))
                    m_strTimeZoneProvider = Provider
                Case Else
                    m_intTimeOffset = 0
                    m_strTimeZoneProvider = ""
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds the leading header cells for the time column so they line up with GetCSVRow. With the
    ''' NEWZ offset on, it emits a local-time label and then CurrentTimeZone, matching the two time
    ''' cells each row gets; with the offset off, it emits only CurrentTimeZone. Separator ',' and
    ''' CurrentTimeZone X give 'Date/Time NZST,X,', or 'X,' when off. Every branch ends with the
    ''' separator, so the caller appends the next header directly.
    ''' </summary>
    Friend Function HeaderTimeZone(ByVal CurrentTimeZone As String, ByVal SeparatorChar As String) As String
        Dim sbDST As New System.Text.StringBuilder("")
        If m_bUseTimeOffset Then
            ' With the offset on but no NEWZ provider, nothing is appended. The result is an empty
            ' header, matching GetCSVRow, which leaves the time column out in that state.
            Select Case m_strTimeZoneProvider
                Case "NEWZ"
                    ' The daylight-saving choice is a configuration switch read on every call; it
                    ' is not derived from the dates being shown. It changes only the label text,
                    ' because the hours added come from m_intTimeOffset.
                    If CBool(Config.GetParameterForID(PValues.timeUseNZDT, False)) = False Then
                        sbDST.Append("Date/Time NZST")
                        sbDST.Append(SeparatorChar)
                        sbDST.Append(CurrentTimeZone)
                        sbDST.Append(SeparatorChar)
                    Else
                        sbDST.Append("Date/Time NZDT")
                        sbDST.Append(SeparatorChar)
                        sbDST.Append(CurrentTimeZone)
                        sbDST.Append(SeparatorChar)
                    End If
            End Select
        Else
            sbDST.Append(CurrentTimeZone)
            sbDST.Append(SeparatorChar)
        End If

        Return sbDST.ToString
    End Function
#End Region

    ''' <summary>
    ''' Rearranges the characters of sr without adding or dropping any. It walks n from the middle
    ''' back to 1, taking the character at n together with its partner half positions later. For
    ''' even lengths the partner comes first: abcd (half 2) yields d,b and then c,a, giving dbca.
    ''' For odd lengths the left character leads and the partner follows, except at n = 1: abcde
    ''' (half 2, odd 1) yields c,e, b,d, a, giving cebda.
    ''' </summary>
    Friend Function uos(ByVal sr As String) As String
        Dim n As Integer
        Dim intLen As Integer
        Dim rslt As String = ""
        Dim s0 As String = ""
        Dim s1 As String = ""
        Dim odd As Integer = 0
        Dim half As Integer = 0
        intLen = sr.Length
        odd = intLen Mod 2
        half = intLen \ 2
        For n = half + odd To 1 Step -1
            If odd = 0 Then
                rslt = rslt & Mid(sr, n + half, 1)
            End If
            rslt = rslt & Mid(sr, n, 1)
            If odd = 1 And n <> 1 Then
                rslt = rslt & Mid(sr, n + half, 1)
            End If
        Next
        Return rslt
    End Function

    ''' <summary>
    ''' Creates the information server on first request and returns that same instance afterwards,
    ''' so any state it holds lasts for the rest of the process.
    ''' </summary>
    Friend Function QInfo() As QVSInformation.InformationServer
        If classQInfo Is Nothing Then classQInfo = New QVSInformation.InformationServer
        Return classQInfo
    End Function

    ''' <summary>
    ''' Applies the uos rearrangement three times in a row. Because uos only reorders characters,
    ''' the output always has the same length and the same characters as sr.
    ''' </summary>
    Friend Function uds(ByVal sr As String) As String
        Return uos(uos(uos(sr)))
    End Function

    ''' <summary>
    ''' Returns the single MapRoutines instance, the same one CreateBlogDisplayLine and GetCSVRow
    ''' use to build static map links.
    ''' </summary>
    Friend Function Mapping() As QVSMapping.MapRoutines
        Return m_cMap
    End Function

#Region "Image Handling Routines"

    ''' <summary>
    ''' Only this module's reference is cleared. A caller that already took the image from
    ''' CurrentImage keeps its own reference.
    ''' </summary>
    Friend Sub NukeCurrentImage()
        m_imgCurrent = Nothing
    End Sub

    Friend Function CurrentImage() As Image
        Return m_imgCurrent
    End Function

    ''' <summary>
    ''' Set only by GetPlotPic. It is empty after a blank file name or a failed load.
    ''' </summary>
    Friend ReadOnly Property OriginalImgExtn() As String
        Get
            Return m_strOriginalExtension
        End Get
    End Property

#End Region

    ''' <summary>
    ''' A free-use flag with no side effects. Nothing in this module reads it.
    ''' </summary>
    Friend Property InternalFlag() As Boolean
        Get
            Return m_bInternalFlag1
        End Get
        Set(ByVal value As Boolean)
            m_bInternalFlag1 = value
        End Set
    End Property

    ''' <summary>
    ''' Builds one INSERT for tbl_blogInfo by appending item values in list order, with ItemData
    ''' choosing how each is written. Item 0 opens the value list without a comma and item 13 closes
    ''' it with ')', so items must arrive once each, in ItemData order 0 to 13. Items 0, 3 and 5 go
    ''' in unquoted; item 4 becomes 0 when blank; items 1, 2, 6 to 11 and 13 are quoted with inner
    ''' quotes doubled. Other ItemData values are skipped.
    ''' </summary>
    Friend Function InsertBlogInfoRecord(ByVal ParameterInfo As List(Of QVSConfiguration.CfgLists.TI)) As Integer
        Dim funcOK As Boolean
        Dim sbINQuery As New System.Text.StringBuilder("INSERT INTO tbl_blogInfo (eventYear,originalID,newID,originalMag,newMag,earthquakeDate,location,detailsUSGS,myWebPage,packageLink,shakeMapLink,pagerLink,dateRevised,notes) VALUES (")
        Dim ti As New QVSConfiguration.CfgLists.TI

        funcOK = False

        For Each ti In ParameterInfo
            Select Case ti.ItemData
                Case 0
                    'Year
                    sbINQuery.Append(ti.FirstEntry)

                Case 1
                    'OriginalID
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 2
                    'NewID
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 3
                    sbINQuery.Append(",")
                    sbINQuery.Append(ti.FirstEntry)

                Case 4
                    'NewMag
                    sbINQuery.Append(",")
                    ' A blank new magnitude would leave two commas side by side in the VALUES
                    ' list, so 0 is written instead.
                    If ti.FirstEntry = "" Then
                        sbINQuery.Append("0")
                    Else
                        sbINQuery.Append(ti.FirstEntry)
                    End If

                Case 5
                    sbINQuery.Append(",")
                    sbINQuery.Append(ti.FirstEntry)

                Case 6
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 7
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 8
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 9
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 10
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 11
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "'")

                Case 12
                    sbINQuery.Append(",")
                    ' CONVERT style 103 makes the database read this text as day/month/year with
                    ' slashes. A month-first value is read with day and month swapped, or
                    ' rejected.
                    sbINQuery.Append("CONVERT(datetime,'" & Replace(ti.FirstEntry, "'", "''") & "',103)")

                Case 13
                    sbINQuery.Append(",")
                    sbINQuery.Append("'" & Replace(ti.FirstEntry, "'", "''") & "')")

            End Select

        Next

        ' Returns whatever ExecuteNonQueryFromText returns. cCommon must already exist, so
        ' InitialiseCommonModule has to run before this.
        Return cCommon.ExecuteNonQueryFromText(sbINQuery.ToString, funcOK)

    End Function

    ''' <summary>
    ''' Asks the database on first read whether the MagMw column exists and remembers the answer. A
    ''' column added later in the same run is not noticed.
    ''' </summary>
    Friend ReadOnly Property MagnitudeMwExists() As Boolean
        Get
            If m_bMagMwChecked = False Then
                m_bMagMwExists = cCommon.MagMwExists()
                m_bMagMwChecked = True
            End If
            Return m_bMagMwExists
        End Get
    End Property

    ' ##########################################################################################
    ' Function to read the number of days for a provider
    ' ##########################################################################################
    Friend Function ProviderDataDays(ByVal Provider As String) As Integer
        ' Provider names are matched exactly and in lower case, so USGS does not equal usgs and
        ' falls to the zero case. Each configured value passes through Val, so a non-numeric entry
        ' gives 0. Any exception while reading also gives 0, and newz and unknown providers always
        ' give 0. 30, 100 and 1000 are the fallbacks handed to GetParameterForID.
        Dim intDays As Integer = 0
        Try
            Select Case Provider
                Case "usgs"
                    intDays = Val(Config.GetParameterForID(PValues.genProviderDaysUSGS, 30))
                Case "emsc"
                    intDays = Val(Config.GetParameterForID(PValues.genProviderDaysEMSC, 100))
                Case "gfzp"
                    intDays = Val(Config.GetParameterForID(PValues.genProviderDaysGFZP, 1000))
                Case "newz"
                    intDays = 0
                Case Else
                    intDays = 0
            End Select
        Catch ex As Exception
            intDays = 0
        End Try

        Return intDays
    End Function

#Region "Help functions"

    ''' <summary>
    ''' Read by LaunchHelpPage only when a topic has both a local and a web address; True picks the
    ''' local file.
    ''' </summary>
    Friend Property LocalHelpON() As Boolean
        Get
            Return m_bLocalHelp
        End Get
        Set(ByVal value As Boolean)
            m_bLocalHelp = value
        End Set
    End Property

    ''' <summary>
    ''' Joined to the local page name with a backslash by LaunchHelpPage, so a root that already
    ''' ends in a backslash gives a doubled one in the path.
    ''' </summary>
    Friend Property LocalHelpRoot() As String
        Get
            Return m_strLocalHelpRoot
        End Get
        Set(ByVal value As String)
            m_strLocalHelpRoot = value
        End Set
    End Property

    ''' <summary>
    ''' Opens a web address or a document with the program the system gives it. Process.Start of
    ''' a URL or a document throws under Mono, so there xdg-open is started with the target (a
    ''' file path or file:// address with the platform's separators). Callers keep their own
    ''' Try/Catch.
    ''' </summary>
    Friend Sub LaunchUrlOrDocument(ByVal target As String)
        If Type.GetType("Mono.Runtime") Is Nothing Then
            System.Diagnostics.Process.Start(target)
        Else
            If Not target.Contains("://") OrElse target.StartsWith("file://") Then target = target.Replace("\", "/")
            ' The target is wrapped in double quotes so a path that contains spaces reaches
            ' xdg-open as a single argument.
            System.Diagnostics.Process.Start("xdg-open", Chr(34) & target & Chr(34))
        End If
    End Sub

    ''' <summary>
    ''' Chooses what to open from which addresses are non-blank after trimming. Only web opens the
    ''' web page, and only local opens LocalHelpRoot\page. Both open the local page when LocalHelpON
    ''' is True and the web page otherwise. Neither throws, so the text reaches the user through the
    ''' Catch. The Catch repeats the same tests to pick its message, so any change to the choice
    ''' here must be mirrored there. The &gt; "" tests are non-empty checks.
    ''' </summary>
    Friend Sub LaunchHelpPage(ByVal localHelpPageAddress As String, ByVal webHelpPageAddress As String)
        Try

            If localHelpPageAddress.Trim = "" And webHelpPageAddress.Trim > "" Then
                LaunchUrlOrDocument(webHelpPageAddress)
            ElseIf localHelpPageAddress.Trim > "" And webHelpPageAddress.Trim = "" Then
                LaunchUrlOrDocument(LocalHelpRoot & "\" & localHelpPageAddress)
            ElseIf localHelpPageAddress.Trim > "" And webHelpPageAddress.Trim > "" Then
                If LocalHelpON Then
                    LaunchUrlOrDocument(LocalHelpRoot & "\" & localHelpPageAddress)
                Else
                    LaunchUrlOrDocument(webHelpPageAddress)
                End If
            Else
                ' Thrown on purpose: with both addresses blank, the Catch falls through to its
                ' last branch and shows this text as an information message, not an error.
                Throw New Exception("No pages have been defined for this help topic yet. Sorry!")
            End If

        Catch ex As Exception
            If localHelpPageAddress.Trim = "" And webHelpPageAddress.Trim > "" Then
                MessageBox.Show("Oops, something went wrong. Failed to connect to the web? [" & vbCrLf & vbCrLf & _
                                "The error message was: " & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf localHelpPageAddress.Trim > "" And webHelpPageAddress.Trim = "" Then
                MessageBox.Show("Oops, something went wrong. Failed to connect to the local help file? [" & vbCrLf & vbCrLf & _
                                "The error message was: " & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf localHelpPageAddress.Trim > "" And webHelpPageAddress.Trim > "" Then
                ' A retry with the local page is offered only when the web page was the one chosen
                ' (LocalHelpON off). A failed local-first attempt gets only the error message,
                ' with no web retry.
                If LocalHelpON = False Then
                    If MessageBox.Show("Failed to connect. Do you wish to try the local version?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Try
                            LaunchUrlOrDocument(LocalHelpRoot & "\" & localHelpPageAddress)
                        Catch exx As Exception
                            MessageBox.Show("Oops, that did not work either. Please try again later. [" & vbCrLf & vbCrLf & _
                                                "The error message was: " & exx.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                Else
                    MessageBox.Show("Oops, something went wrong. Please try again later. [" & vbCrLf & vbCrLf & _
                                   "The error message was: " & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(ex.Message, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Fills listDays on first use, with a blank entry at index 0, so 1 to 7 map to Sun to Sat, the
    ''' numbering Weekday uses with its default Sunday start. DayNumber 0 gives the blank
    ''' placeholder, and any value outside 0 to 7 throws ArgumentOutOfRangeException from the list.
    ''' The names live in listDays; the general lists named in the note below are not touched.
    ''' </summary>
    Friend Function WeekDayText(ByVal DayNumber As Integer) As String
        'List 1 holds the day names
        'List 2 is not used (at the moment).

        If listDays.Count = 0 Then
            listDays.Add("")
            listDays.Add("Sun")
            listDays.Add("Mon")
            listDays.Add("Tue")
            listDays.Add("Wed")
            listDays.Add("Thu")
            listDays.Add("Fri")
            listDays.Add("Sat")

        End If
        Return listDays.Item(DayNumber)

    End Function

    ' #############################################################################################################
    ' Common routines
    ' #############################################################################################################

    ' Initialises common module with state information
    Friend Sub InitialiseCommonModule()

        ' Initialise common module
        classCommon = New QVSCR.CommonRoutines(QVSOperationalMode.modeQVSProg)

    End Sub

    ' ##########################################################################################
    ' Return reference to common module
    ' ##########################################################################################
    Friend Function cCommon() As QVSCR.CommonRoutines
        ' Returns the instance made by InitialiseCommonModule, or Nothing before that call, so
        ' every helper here that goes through cCommon depends on that order. Because the field is
        ' declared WithEvents, its LogEntry, MsgBoxMessage, ProcessMessage and Yield events run
        ' the handlers at the end of this module once the instance is assigned.
        Return classCommon
    End Function

    ' ##########################################################################################
    ' Function to return SQL Text string for the general module - No filter
    ' ##########################################################################################
    Friend Function SQLText(ByVal TextRequired As QVSConfiguration.EnumSets.SQLTextID) As String
        ' An empty job class asks FetchSQLT for the unfiltered text. The two-argument overload
        ' passes the caller's job class through instead.
        Return classConfig.FetchSQLT(TextRequired, "")
    End Function

    ' ##########################################################################################
    ' Function to return SQL text from config routines - Filtered by job class
    ' ##########################################################################################
    Friend Function SQLText(ByVal TextRequired As QVSConfiguration.EnumSets.SQLTextID, ByVal DataJobClass As String) As String
        Return classConfig.FetchSQLT(TextRequired, DataJobClass)
    End Function

    ' ### Debugging routines ###################################################
    ' Initialises the event log
    Friend Sub InitialiseEventsHandler()

        ' Sets up the shared event log under the name QVSData. DownloadDataFile and the LogEntry
        ' handler below write their entries through this same instance.
        classEventLog.InitialiseEventLog("QVSData")

    End Sub

    ' ##########################################################################################
    ' Public function to return current access to event log
    ' ##########################################################################################
    Friend Function QVSEventsLog() As QVSEventsHandler.QVSEventsHandler
        Return classEventLog
    End Function

    ' ###############################################################################################
    ' Arguments routines
    ' ###############################################################################################
    ' AddToArguments - Add a new argument to the argument list
    Friend Sub AddToArguments(ByVal Argument As String)
        ' Arguments are lower-cased on the way in and again on lookup, so matching ignores case.
        ' Adding the same argument twice stores it twice, which ArgumentExists handles the same as
        ' once.
        listArgs.Add(Argument.ToLower)

    End Sub

    ' ArgumentExists - Check for Argument in list
    Friend Function ArgumentExists(ByVal Argument As String) As Boolean
        Return listArgs.Contains(Argument.ToLower)

    End Function


    ' #### Database upgrade routine

    ' ##########################################################################################
    ' Database upgrade constant. Returns no of updates for this release of the software
    ' ##########################################################################################
    Friend ReadOnly Property DatabaseUpgradeVersion() As Integer
        Get
            ' Fixed at 0 by DB_UPGRADE_NO; changing that constant is the only way this value
            ' changes.
            Return DB_UPGRADE_NO
        End Get
    End Property

    ' ##########################################################################################
    ' Function to check is any items are in table waiting review
    ' ##########################################################################################
    Friend Function ReviewRecordsWaiting() As Boolean
        ' True only when the count query succeeded and returned more than zero. The bOK variable
        ' handed to SelectRowsIntoDataTable is tested afterwards as the query's success flag, so a
        ' failed query also gives False. This uses classCommon directly, so InitialiseCommonModule
        ' must have run.
        Dim bOK As Boolean
        Dim cmdSQL As String
        bOK = False

        ' COUNT without GROUP BY returns exactly one row, which is why Rows(0) is read below
        ' without checking the row count.
        cmdSQL = "SELECT Count(AutoID) as RecordCount FROM tbl_WaitReview"
        Dim dtItems As New DataTable
        dtItems = classCommon.SelectRowsIntoDataTable(cmdSQL, bOK)

        If bOK Then
            Dim drwR As DataRow = dtItems.Rows(0)
            If CInt(drwR.Item("RecordCount")) = 0 Then bOK = False
        End If

        Return bOK

    End Function

    ' === Configuration system routines ===

    ' ##########################################################################################
    ' Function to return reference to config class
    ' ##########################################################################################

    Friend Function Config() As QVSConfiguration.QVSConfig
        ' Every configuration read and write in this module goes through this one QVSConfig
        ' instance, so all callers work with the same object.
        Return classConfig

    End Function

    ' ##########################################################################################
    ' Function to return reference to config images
    ' ##########################################################################################
    Friend Function ConfigImages() As QVSConfiguration.ConfigImages
        Return classImages
    End Function

#Region "Directory and filename handling"

    ' ##########################################################################################
    ' Function to return a plot picture or default if can't be found or file path is null
    ' ##########################################################################################
    Friend Function GetPlotPic(ByVal FileName As String) As Bitmap

        ' Builds a new Bitmap copy and closes the file stream. An image made by Image.FromStream
        ' needs its stream left open, so the copy is what lets the file be closed and later
        ' replaced or deleted. On success the copy becomes CurrentImage and sets PlotPicWidth,
        ' PlotPicHeight and OriginalImgExtn. A blank name or any failure returns the noplot
        ' resource and clears the current image and extension.
        Dim bmpPlotPic As Bitmap = Nothing
        Dim bmpDefault As Bitmap = Nothing
        Dim myFileStream As System.IO.FileStream

        Try
            If FileName.Trim <> "" Then
                ' The extension is recorded before the file is opened. If the open or decode then
                ' fails, the Catch resets it to empty.
                m_strOriginalExtension = FileOrExtensionFromPath(FileName, True)

                myFileStream = New System.IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
                bmpPlotPic = CType(System.Drawing.Image.FromStream(myFileStream), Bitmap)
                myFileStream.Close()
                bmpDefault = New Bitmap(bmpPlotPic)
                m_intPlotPicWidth = bmpDefault.Width
                m_intPlotPicHeight = bmpDefault.Height
                m_imgCurrent = bmpDefault
            Else
                bmpDefault = My.Resources.noplot
                m_imgCurrent = Nothing
                m_strOriginalExtension = ""
            End If

        Catch ex As Exception
            bmpDefault = My.Resources.noplot
            m_imgCurrent = Nothing
            m_strOriginalExtension = ""
        End Try

        Return bmpDefault
    End Function



    Friend ReadOnly Property PlotPicWidth() As Integer
        Get
            Return m_intPlotPicWidth
        End Get
    End Property

    Friend ReadOnly Property PlotPicHeight() As Integer
        Get
            Return m_intPlotPicHeight
        End Get
    End Property

    ' ##########################################################################################
    ' Function to get the location for the legacy ANSS folder
    ' ##########################################################################################
    Friend Property ANSSFolderLocation() As String
        Get
            ' Empty means not yet resolved. The first read asks SingleStyleFolders, which may
            ' create the folder and store a default path in configuration. The setter stores a new
            ' path and caches it without creating the folder. The archive, CSV, download and
            ' backup locations follow the same pattern.
            If m_strANSSFolder = "" Then
                m_strANSSFolder = SingleStyleFolders("AN")
            End If
            Return m_strANSSFolder
        End Get
        Set(ByVal value As String)
            ' Set up local variables
            Dim bResult As Boolean = False
            m_strANSSFolder = value
            bResult = Config.SetParameterForID(PValues.filesANSSFilesLocation, m_strANSSFolder)
        End Set
    End Property

    ' ##########################################################################################
    ' Function to get the location of the archives folder if set
    ' ##########################################################################################
    Friend Property ArchiveFolderLocation() As String
        Get
            If m_strArchiveFolder = "" Then
                m_strArchiveFolder = SingleStyleFolders("A")
            End If
            Return m_strArchiveFolder
        End Get
        Set(ByVal value As String)
            ' Set up local variables
            Dim bResult As Boolean = False
            m_strArchiveFolder = value
            bResult = Config.SetParameterForID(PValues.filesArchiveLocation, m_strArchiveFolder)
        End Set
    End Property

    ' ##########################################################################################
    ' Function to return the current compact backup folder path if any
    ' ##########################################################################################
    Friend Function CompactBackupLocation() As String
        ' Uses Trim, so a cached value made only of spaces is resolved again; the archive and CSV
        ' folders instead test for exactly empty text.
        If m_strDatabaseBackupLocation.Trim = "" Then
            m_strDatabaseBackupLocation = SingleStyleFolders("CB")
        End If
        Return m_strDatabaseBackupLocation
    End Function

    Friend Function CompactLocation() As String

        ' The compact database is always the file QDCData.sdf directly inside the application data
        ' folder; CompactDatabaseExists checks this same path.
        Return Config.ApplicationDataFolder & "\QDCData.sdf"
    End Function

    Friend Property CSVOutputFolder() As String
        Get
            If m_strCSVOutputFolder = "" Then
                m_strCSVOutputFolder = SingleStyleFolders("C")
            End If
            Return m_strCSVOutputFolder
        End Get
        Set(ByVal value As String)
            ' Set up local variables
            Dim bResult As Boolean = False
            m_strCSVOutputFolder = value
            bResult = Config.SetParameterForID(PValues.filesCSVFilesLocation, m_strCSVOutputFolder)
        End Set
    End Property


    ' ##############################################################################################################
    ' Folder handling routines
    ' ##############################################################################################################

    Friend Function DownloadFolderLocation() As String
        ' Resolves folder type I, which defaults to the Import folder under the data folder.
        ' FillRTStations and FillRTChannels build their own Import file paths and do not ask this
        ' function, so changing the stored download folder does not move their files.
        Dim bOK As Boolean = True
        If m_strDownloadFolder = "" Then
            m_strDownloadFolder = SingleStyleFolders("I")
        End If
        Return m_strDownloadFolder
    End Function

    Friend Property PlotsFolderLocation() As String
        Get
            ' Plots, seismo and wave folders use the last-used-then-default chain in
            ' DefaultAndLastStyleFolders. The setter records only the last-used value and leaves
            ' the default untouched.
            If m_strPlotsFolder.Trim = "" Then
                m_strPlotsFolder = DefaultAndLastStyleFolders("P")
            End If
            Return m_strPlotsFolder
        End Get
        Set(ByVal value As String)
            ' Set up local variables
            Dim bResult As Boolean = False
            m_strPlotsFolder = value
            bResult = Config.SetParameterForID(PValues.filesLastPlotStore, m_strPlotsFolder)
        End Set
    End Property

    Friend Property SeismoFolderLocation() As String
        Get
            If m_strSeismoFolder.Trim = "" Then
                m_strSeismoFolder = DefaultAndLastStyleFolders("S")
            End If
            Return m_strSeismoFolder
        End Get
        Set(ByVal value As String)
            ' Set up local variables
            Dim bResult As Boolean = False
            m_strSeismoFolder = value
            bResult = Config.SetParameterForID(PValues.filesLastSeismoFolder, m_strSeismoFolder)
        End Set
    End Property

    Friend Property WaveFolderLocation() As String
        Get
            Dim bResult As Boolean = False
            If m_strWaveFolder.Trim = "" Then
                m_strWaveFolder = DefaultAndLastStyleFolders("W")
            End If
            Return m_strWaveFolder
        End Get
        Set(ByVal value As String)
            ' Set up local variables
            Dim bResult As Boolean = False
            m_strWaveFolder = value
            bResult = Config.SetParameterForID(PValues.filesLastWaveFolder, m_strWaveFolder)
        End Set
    End Property


    ' ##########################################################################################
    ' Function to return the location for a folder type and create if needed for data folders
    ' ##########################################################################################

    Private Function SingleStyleFolders(ByVal FolderType As String) As String

        ' Sets up local variables
        Dim bResult As Boolean = True
        ' Resolves one of the codes A, AN, C, CB or I. A stored configuration path wins. If it is
        ' blank, a default under ApplicationDataFolder\QVS Data Folder is built and saved back, so
        ' later runs find it in configuration. The folder is created only when bResult is True,
        ' meaning a stored path existed or saving the default succeeded. C with nothing stored
        ' gives <data folder>\QVS Data Folder\Data Files\CSV, and CreateDirectory makes any
        ' missing parents along with it.
        Dim strData As String = ""
        Dim strFolder As String = ""

        Select Case FolderType
            Case "A"
                strData = Config.GetParameterForID(PValues.filesArchiveLocation, "")
            Case "AN"
                strData = Config.GetParameterForID(PValues.filesANSSFilesLocation, "")
            Case "C"
                strData = Config.GetParameterForID(PValues.filesCSVFilesLocation, "")
            Case "CB"
                strData = Config.GetParameterForID(PValues.serverBackupLocn, "")
            Case "I"
                strData = Config.GetParameterForID(PValues.filesDumpLocation, "")
        End Select

        If strData.Trim = "" Then
            ' Get current data folder
            strFolder = Config.ApplicationDataFolder
            ' The base folder is made before its subfolder is named, so it exists even when saving
            ' the default fails and the final CreateDirectory below is skipped.
            If Not My.Computer.FileSystem.DirectoryExists(strFolder & "\QVS Data Folder") Then
                My.Computer.FileSystem.CreateDirectory(strFolder & "\QVS Data Folder")
            End If
            strFolder = strFolder & "\QVS Data Folder"
            Select Case FolderType
                Case "A"
                    strData = strFolder & "\Archives"
                    bResult = Config.SetParameterForID(PValues.filesArchiveLocation, strData)
                Case "AN"
                    strData = strFolder & "\Data Files\ANSS"
                    bResult = Config.SetParameterForID(PValues.filesANSSFilesLocation, strData)
                Case "C"
                    strData = strFolder & "\Data Files\CSV"
                    bResult = Config.SetParameterForID(PValues.filesCSVFilesLocation, strData)
                Case "CB"
                    strData = strFolder & "\Data Files\CompactBackups"
                    bResult = Config.SetParameterForID(PValues.serverBackupLocn, strData)
                Case "I"
                    strData = strFolder & "\Import"
                    bResult = Config.SetParameterForID(PValues.filesDumpLocation, strData)
            End Select

        End If

        If bResult Then
            If Not My.Computer.FileSystem.DirectoryExists(strData) Then
                My.Computer.FileSystem.CreateDirectory(strData)
            End If
        End If

        Return strData

    End Function


    ' ##########################################################################################
    ' Function to return the location for a default to last folder type and create if needed 
    ' ##########################################################################################

    Private Function DefaultAndLastStyleFolders(ByVal FolderType As String) As String

        ' Sets up local variables
        Dim bResult As Boolean = True
        ' Looks in three places for P, S or W: the last folder used, then the configured default,
        ' then a folder built under QVS Data Folder, which is saved as both the default and the
        ' last used. bResult and bLResult record those two saves, and the folder is created when
        ' either one succeeded. When a stored value was found, both stay True, so a deleted folder
        ' is recreated. With nothing stored, S gives <data folder>\QVS Data Folder\SAC Seismo
        ' Files.
        Dim bLResult As Boolean = True
        Dim strData As String = ""
        Dim strFolder As String = ""

        Select Case FolderType
            Case "P"
                strData = Config.GetParameterForID(PValues.filesLastPlotStore, "")
            Case "S"
                strData = Config.GetParameterForID(PValues.filesLastSeismoFolder, "")
            Case "W"
                strData = Config.GetParameterForID(PValues.filesLastWaveFolder, "")
        End Select

        If strData.Trim = "" Then
            ' Get default folder
            Select Case FolderType
                Case "P"
                    strData = Config.GetParameterForID(PValues.filesDefaultPlotFolder, "")
                Case "S"
                    strData = Config.GetParameterForID(PValues.filesDefaultSeismoFolder, "")
                Case "W"
                    strData = Config.GetParameterForID(PValues.filesDefaultWaveFolder, "")
            End Select
        End If


        If strData.Trim = "" Then
            ' Get current data folder
            strFolder = Config.ApplicationDataFolder
            strFolder = strFolder & "\QVS Data Folder"
            If Not My.Computer.FileSystem.DirectoryExists(strFolder) Then
                My.Computer.FileSystem.CreateDirectory(strFolder)
            End If


            Select Case FolderType
                Case "P"
                    strData = strFolder & "\Plots_Images"
                    bResult = Config.SetParameterForID(PValues.filesDefaultPlotFolder, strData)
                    bLResult = Config.SetParameterForID(PValues.filesLastPlotStore, strData)
                Case "S"
                    strData = strFolder & "\SAC Seismo Files"
                    bResult = Config.SetParameterForID(PValues.filesDefaultSeismoFolder, strData)
                    bLResult = Config.SetParameterForID(PValues.filesLastSeismoFolder, strData)
                Case "W"
                    strData = strFolder & "\Audio Wave Files"
                    bResult = Config.SetParameterForID(PValues.filesDefaultWaveFolder, strData)
                    bLResult = Config.SetParameterForID(PValues.filesLastWaveFolder, strData)
            End Select

        End If

        If bResult Then
            If Not My.Computer.FileSystem.DirectoryExists(strData) Then
                My.Computer.FileSystem.CreateDirectory(strData)
            End If
        Else
            If bLResult Then
                If Not My.Computer.FileSystem.DirectoryExists(strData) Then
                    My.Computer.FileSystem.CreateDirectory(strData)
                End If
            End If
        End If

        Return strData

    End Function


    ' ##########################################################################################
    Friend Function DriveForDocuments() As String
        ' Sets up local variables
        Dim strUserDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' InStrRev gives the 1-based position of the last ':\', which equals the number of
        ' characters up to and including the colon, so Substring(0, pos) keeps just the drive.
        ' C:\Users\x\Documents gives position 2 and returns C:. A Documents path without a drive
        ' letter, such as a network share, gives position 0 and an empty result.
        Dim intStrPos As Integer = 0

        ' Find the drive separator
        intStrPos = InStrRev(strUserDir, ":\")

        ' Extract out the drive name
        Return strUserDir.Substring(0, intStrPos)
    End Function

    Friend Function CompactDatabaseExists() As Boolean
        ' Checks that the folder part of CompactLocation exists and then that the file itself
        ' exists; only both together give True.
        Dim strDatabaseFilenameAndPath As String = CompactLocation()
        Dim bFound As Boolean = False

        If strDatabaseFilenameAndPath.Trim > "" Then ' some kind of data for the  name and path
            If My.Computer.FileSystem.DirectoryExists(NameFromPathAndFilename(strDatabaseFilenameAndPath, True)) Then
                If My.Computer.FileSystem.FileExists(strDatabaseFilenameAndPath) Then
                    bFound = True
                End If
            End If
        End If

        Return bFound
    End Function

#End Region
    ''' <summary>
    ''' Returns the CREATE TABLE text for a table of events with position, magnitude and depth
    ''' columns; it does not run it. Each defaulted column gets a constraint named
    ''' DF_&lt;table&gt;_&lt;column&gt;, so for tbl_X the Status default reads CONSTRAINT
    ''' DF_tbl_X_Status DEFAULT ('U'), and tables never share constraint names. NetDef and FileDef
    ''' become the defaults of NetworkSource and FileSource. The table name is inserted bare, so it
    ''' must be a valid unquoted identifier.
    ''' </summary>
    Friend Function CreateQVSTable(ByVal QVSTableName As String, ByVal NetDef As String, ByVal FileDef As String) As String

        ' Creates local variables
        Dim sbQVSCR As New System.Text.StringBuilder("CREATE TABLE " & QVSTableName & "(")

        ' Create table
        sbQVSCR.Append("QuakeID nvarchar(50) NOT NULL,")
        sbQVSCR.Append("NetworkSource nvarchar(20) NOT NULL CONSTRAINT DF_" & QVSTableName & "_NetworkSource  DEFAULT ('" & NetDef & "'),")
        sbQVSCR.Append("FileSource nvarchar(20) NOT NULL CONSTRAINT DF_" & QVSTableName & "_FileSource  DEFAULT ('" & FileDef & "'),")
        sbQVSCR.Append("Version nvarchar(10) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Version  DEFAULT ('0'),")
        sbQVSCR.Append("DateTimeAsString nvarchar(24) NOT NULL,")
        sbQVSCR.Append("Latitude numeric(10, 5) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Latitude  DEFAULT ((0)),")
        sbQVSCR.Append("Longitude numeric(10, 5) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Longitude  DEFAULT ((0)),")
        sbQVSCR.Append("Magnitude numeric(12, 4) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Magnitude  DEFAULT ((0)),")
        sbQVSCR.Append("MagMw numeric(12, 4) NOT NULL CONSTRAINT DF_" & QVSTableName & "_MagMw  DEFAULT ((0)),")
        sbQVSCR.Append("MagType nvarchar(20) NOT NULL CONSTRAINT DF_" & QVSTableName & "_MagType  DEFAULT ('M'),")
        sbQVSCR.Append("Energy numeric(20, 1) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Energy  DEFAULT ((0)),")
        sbQVSCR.Append("EnergyMw numeric(20, 1) NOT NULL CONSTRAINT DF_" & QVSTableName & "_EnergyMw  DEFAULT ((0)),")
        sbQVSCR.Append("NumReportingStations smallint NOT NULL CONSTRAINT DF_" & QVSTableName & "_NumReportingStations  DEFAULT ((0)),")
        sbQVSCR.Append("Depth numeric(12, 4) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Depth  DEFAULT ((0)),")
        sbQVSCR.Append("Location nvarchar(200) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Location  DEFAULT (''),")
        sbQVSCR.Append("SeismicRegion int NOT NULL CONSTRAINT DF_" & QVSTableName & "_seismicregion  DEFAULT ((0)),")
        sbQVSCR.Append("SeismicArea int NOT NULL CONSTRAINT DF_" & QVSTableName & "_seismicarea  DEFAULT ((0)),")
        sbQVSCR.Append("SeismicSubArea int NOT NULL CONSTRAINT DF_" & QVSTableName & "_seismicsubarea  DEFAULT ((0)),")
        sbQVSCR.Append("SeismicLocality nvarchar(100) NOT NULL CONSTRAINT DF_" & QVSTableName & "_seismiclocality  DEFAULT (''),")
        sbQVSCR.Append("FeltFlag bit NOT NULL CONSTRAINT DF_" & QVSTableName & "_FeltFlag  DEFAULT ((0)),")
        sbQVSCR.Append("Status nchar(1) NOT NULL CONSTRAINT DF_" & QVSTableName & "_Status  DEFAULT ('U'),")
        sbQVSCR.Append("uniqueID nvarchar(50) NOT NULL CONSTRAINT DF_" & QVSTableName & "_uniqueid  DEFAULT (''),")
        sbQVSCR.Append("Revised bit NOT NULL CONSTRAINT DF_" & QVSTableName & "_Revised  DEFAULT ((0)),")
        ' AutoID is an identity column starting at 1 and stepping by 1, and it is the table's
        ' primary key PK_<table>, so inserts never supply it.
        sbQVSCR.Append("AutoID int IDENTITY(1,1) NOT NULL,")
        sbQVSCR.Append(" CONSTRAINT PK_" & QVSTableName & " PRIMARY KEY(AutoID))")

        Return sbQVSCR.ToString

    End Function

    ''' <summary>
    ''' Both overloads end in FillCent. Without an argument, existing rows are kept and the
    ''' downloaded rows are added alongside them.
    ''' </summary>
    Friend Function FillCentennial() As Boolean
        Return FillCent(False)
    End Function

    Friend Function FillCentennial(ByVal ClearOutExisting As Boolean) As Boolean
        Return FillCent(ClearOutExisting)
    End Function

    ''' <summary>
    ''' Downloads the centennial CSV and inserts one row per line into tbl_CENTDataQVS. With
    ''' ClearOut set, and only once the file downloaded and was read, the table is emptied first in
    ''' a separate call, so the delete is not undone if the inserts then fail.
    ''' </summary>
    Private Function FillCent(ByVal ClearOut As Boolean) As Boolean
        Dim bOK As Boolean
        Dim files() As String
        Dim reader As System.IO.StreamReader = Nothing
        Dim listTemp As New List(Of String)
        Dim aLine As String = ""
        Dim lineEntries As New List(Of String)
        bOK = False
        Dim sbBuild As New System.Text.StringBuilder("")
        Dim trnT As System.Data.SqlServerCe.SqlCeTransaction = Nothing
        Dim iCount As Integer = 1
        Dim rowsDone As Integer

        sbBuild = New System.Text.StringBuilder("")

        ' DownloadDataFile deletes any earlier copy before fetching, so a failed download cannot
        ' leave an older file behind for the read below.
        bOK = DownloadDataFile("https://downloads.example/QVSDataFiles/centqvs.csv", Config.ApplicationDataFolder & "\QVS Data Folder\Data Files\centqvs.csv")

        If bOK Then
            Try
                ' The column list names fourteen columns; each line supplies thirteen values plus
                ' the literal 0 for Revised, so adding a column means changing both the list and
                ' the values.
                aLine = "INSERT INTO tbl_CENTDataQVS (QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude,Longitude,Magnitude,MagType,Energy,NumReportingStations,Depth,Location,Revised) VALUES ("
                reader = New System.IO.StreamReader(Config.ApplicationDataFolder & "\QVS Data Folder\Data Files\centqvs.csv")
                ' A blank line splits into a single field, so reading files(1) throws and the
                ' Catch ends the whole read with bOK False.
                Do Until reader.EndOfStream
                    sbBuild.Length = 0
                    ' Splits on plain commas with no quote handling, so a field that itself
                    ' contains a comma shifts every later field. A line with fewer than thirteen
                    ' fields throws here, and the Catch turns that into bOK False before any
                    ' database work.
                    files = reader.ReadLine.Split(","c)
                    sbBuild.Append(aLine)
                    sbBuild.Append(QuotedSqlValue(files(0).Trim) & ",")
                    sbBuild.Append(QuotedSqlValue(files(1).Trim) & ",")
                    sbBuild.Append(QuotedSqlValue(files(2).Trim) & ",")
                    sbBuild.Append(QuotedSqlValue(files(3).Trim) & ",")
                    sbBuild.Append(QuotedSqlValue(files(4).Trim) & ",")
                    ' Fields 5, 6, 7, 9, 10 and 11 go through NumericSqlValue, so one unparsable
                    ' number also stops the whole load rather than producing one bad row.
                    sbBuild.Append(NumericSqlValue(files(5).Trim) & ",")
                    sbBuild.Append(NumericSqlValue(files(6).Trim) & ",")
                    sbBuild.Append(NumericSqlValue(files(7).Trim) & ",")
                    sbBuild.Append(QuotedSqlValue(files(8).Trim) & ",")
                    sbBuild.Append(NumericSqlValue(files(9).Trim) & ",")
                    sbBuild.Append(NumericSqlValue(files(10).Trim) & ",")
                    sbBuild.Append(NumericSqlValue(files(11).Trim) & ",")
                    sbBuild.Append(QuotedSqlValue(files(12).Trim) & ",")
                    sbBuild.Append("0)")
                    ' Every statement is built in memory first, so the database is touched only
                    ' after the whole file has been read without error.
                    lineEntries.Add(sbBuild.ToString)
                Loop

            Catch ex As Exception
                bOK = False
            Finally
                reader.Close()
                reader.Dispose()
            End Try
        End If

        If bOK AndAlso ClearOut Then
            listTemp.Add("DELETE FROM tbl_CENTDataQVS")
            ' The If below tests bOK as the outcome of this delete, so a failed delete stops the
            ' inserts and leads to the general error message.
            rowsDone = cCommon.ExecuteNonQueryFromList(listTemp, bOK, True)
        End If

        If bOK Then
            ' If the inserts fail, the text collected in cCommon.ErrorLines is joined, one entry
            ' per line, into a single message.
            rowsDone = cCommon.ExecuteNonQueryFromList(lineEntries, bOK, True)
            If Not bOK Then
                sbBuild.Length = 0
                For Each strLine As String In cCommon.ErrorLines
                    sbBuild.Append(strLine & vbCrLf)
                Next
                MessageBox.Show("An error or errors occurred: " & vbCrLf & sbBuild.ToString, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            ' Reached when the download, the file read or the delete failed; the message does not
            ' say which one.
            MessageBox.Show("An error occurred - Failed to get the new data or to delete the existing data.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bOK = False
        End If

        Return bOK

    End Function

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any inner quote so it stays one SQL literal: it's
    ''' becomes 'it''s'.
    ''' </summary>
    Private Function QuotedSqlValue(ByVal Value As String) As String
        Return "'" & Value.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Parses with the invariant culture and prints the number back the same way, so the decimal
    ''' point is always written as '.', whatever the machine's regional settings. NumberStyles.Float
    ''' allows surrounding spaces, a sign and an exponent: '-1.5' stays -1.5 and '1e3' becomes 1000.
    ''' Thousands separators, blanks or text throw FormatException, which the loaders catch to
    ''' abandon the load.
    ''' </summary>
    Private Function NumericSqlValue(ByVal Value As String) As String
        Return Decimal.Parse(Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ' ##########################################################################################
    ' Function to produce an entry for the date time value for a CSV record
    ' ##########################################################################################
    Friend Function QVSDateString(ByVal DateIN As DateTime) As String
        ' Local variables
        Dim sbReturnValue As New System.Text.StringBuilder("")
        ' Produces the form yyyy-MM-ddTHH:mm:ss.fffZ. The date part comes from DateValue of
        ' DateIN's text. The time part comes from a fully formatted string with its first eleven
        ' characters cut off (the ten-character date and the space), so milliseconds are kept.
        ' DateIN is used as given; no conversion to UTC is made, although a Z is appended.
        Dim strWorkString As String = ""

        ' Is this a valid date
        If IsDate(DateIN) Then
            ' Process datein to give only datepart
            strWorkString = DateValue(DateIN.ToString).ToString("yyyy-MM-dd")
            sbReturnValue.Append(strWorkString)

            ' Reload string with time element
            strWorkString = DateIN.ToString("yyyy-MM-dd HH:mm:ss.fff")
            ' Strip date portion out, add format items at ends
            sbReturnValue.Append("T" & strWorkString.Substring(11) & "Z")
        Else
            ' Insert a dummy date time
            sbReturnValue.Append("1900-01-01T00:00:00.000Z")
        End If

        ' Return the result to the caller
        Return sbReturnValue.ToString

    End Function

    ' --- ANSS Realnet Data retrieval functions ---

    Friend Function ConvertANSSDate(ByVal DateIn As String) As String

        ' Turns every slash into a dash and every space into T, then appends 0Z. A value shaped
        ' yyyy/MM/dd HH:mm:ss.ff becomes yyyy-MM-ddTHH:mm:ss.ff0Z, with the three-digit fraction
        ' and trailing Z of the ZuluDate pattern. Every space is replaced, so the input should
        ' hold only the one between date and time.
        Dim sbDate As New System.Text.StringBuilder(DateIn)

        ' Process string
        sbDate.Replace("/", "-")
        sbDate.Replace(" ", "T")
        sbDate.Append("0Z")

        ' Return the reformatted date
        Return sbDate.ToString

    End Function


    ''' <summary>
    ''' These overloads pass False for any missing ClearFirst or LocalFile. All of them end in
    ''' FillRTStations, which also loads the channels.
    ''' </summary>
    Friend Function FillRealtimeStations(ByRef cnn As System.Data.SqlServerCe.SqlCeConnection) As Boolean
        Return FillRTStations(cnn, False, False)
    End Function

    Friend Function FillRealtimeStations(ByRef cnn As System.Data.SqlServerCe.SqlCeConnection, ByVal ClearFirst As Boolean) As Boolean
        Return FillRTStations(cnn, ClearFirst, False)
    End Function

    Friend Function FillRealtimeStations(ByRef cnn As System.Data.SqlServerCe.SqlCeConnection, ByVal ClearFirst As Boolean, ByVal LocalFile As Boolean) As Boolean
        Return FillRTStations(cnn, ClearFirst, LocalFile)
    End Function


    ''' <summary>
    ''' Loads stations and then channels through one transaction on cnn. Either the downloaded
    ''' tab-separated file is turned into INSERT statements, or, with LocalFile, each line of the
    ''' Import file is run as a ready-made SQL statement. Nothing reaches the database unless the
    ''' file was read without error. ClearFirst deletes existing stations inside the same
    ''' transaction, so a later failure rolls the delete back. Returns True only after the commit.
    ''' </summary>
    Private Function FillRTStations(ByRef cnn As System.Data.SqlServerCe.SqlCeConnection, ByVal ClearFirst As Boolean, ByVal LocalFile As Boolean) As Boolean
        Dim feedLines() As String
        Dim bSuccess As Boolean
        Dim bOK As Boolean
        Dim reader As System.IO.StreamReader = Nothing
        Dim listTemp As New List(Of String)
        Dim sbInsert As New System.Text.StringBuilder("")
        Dim filename As String
        Dim aLine As String = ""
        Dim sbMapCheck As New System.Text.StringBuilder("")
        filename = Config.ApplicationDataFolder & "\QVS Data Folder\Import\realtimeStations.txt"
        bSuccess = True
        bOK = True
        Dim trnT As System.Data.SqlServerCe.SqlCeTransaction = Nothing
        Dim iCount As Integer = 1
        Dim feedURI As String = "https://downloads.example/QVSDataFiles/realtimeStations.txt"

        If LocalFile = False Then
            ' Both modes use the same Import file name, so a download replaces whatever file was
            ' there, and LocalFile mode reads that file without downloading.
            If My.Computer.FileSystem.FileExists(filename) Then My.Computer.FileSystem.DeleteFile(filename)

            bOK = DownloadDataFile(feedURI, filename)

            If bOK Then
                Try
                    aLine = "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude,elevation) VALUES ("
                    reader = New System.IO.StreamReader(filename)
                    Do Until reader.EndOfStream
                        ' Each line holds tab-separated network, station, location, latitude,
                        ' longitude and elevation values. A line with fewer than six fields throws
                        ' and abandons the whole load.
                        feedLines = reader.ReadLine.Split(vbTab)
                        sbInsert.Length = 0
                        sbInsert.Append(aLine)
                        sbInsert.Append(QuotedSqlValue(feedLines(0)) & ",")
                        sbInsert.Append(QuotedSqlValue(feedLines(1)) & ",")
                        ' Apostrophes in the location are replaced with Chr(146) before quoting,
                        ' so the stored text has no straight apostrophe left to double.
                        If feedLines(2).Contains("'") Then
                            sbMapCheck.Length = 0
                            sbMapCheck.Append(feedLines(2))
                            sbMapCheck.Replace("'", Chr(146))
                            feedLines(2) = sbMapCheck.ToString
                        End If
                        sbInsert.Append(QuotedSqlValue(feedLines(2)) & ",")
                        sbInsert.Append(NumericSqlValue(feedLines(3)) & ",")
                        sbInsert.Append(NumericSqlValue(feedLines(4)) & ",")
                        sbInsert.Append(NumericSqlValue(feedLines(5)) & ")")
                        listTemp.Add(sbInsert.ToString)
                    Loop

                Catch ex As Exception
                    bOK = False
                Finally
                    If reader IsNot Nothing Then
                        reader.Close()
                        reader.Dispose()
                    End If
                End Try
            End If
        Else
            'we are reading from the data files folder as a local file
            Try
                reader = New System.IO.StreamReader(filename)
                Do Until reader.EndOfStream
                    listTemp.Add(reader.ReadLine)
                Loop
            Catch ex As Exception
                bOK = False
            Finally
                If reader IsNot Nothing Then
                    reader.Close()
                    reader.Dispose()
                End If
            End Try
        End If

        If bOK Then
            ' The connection is opened here if needed and left open afterwards, so the caller
            ' keeps control of it.
            If cnn.State <> ConnectionState.Open Then cnn.Open()
            ' The optional delete and every station insert join this ReadCommitted transaction, so
            ' they commit or roll back together.
            trnT = cnn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Delete any existing stations
            If ClearFirst Then
                Dim sqlTrunc As New System.Data.SqlServerCe.SqlCeCommand
                sqlTrunc.Connection = cnn
                sqlTrunc.Transaction = trnT
                sqlTrunc.CommandText = "DELETE FROM tbl_realtimeStations"
                sqlTrunc.ExecuteNonQuery()
            End If

            Dim sqlCeStationsCommand As New System.Data.SqlServerCe.SqlCeCommand
            sqlCeStationsCommand.Connection = cnn
            sqlCeStationsCommand.Transaction = trnT
            Try
                For Each cmd As String In listTemp
                    sqlCeStationsCommand.CommandText = cmd
                    sqlCeStationsCommand.ExecuteNonQuery()
                    iCount = iCount + 1
                Next

                'we want to fill the channels now
                If Not FillRTChannels(cnn, ClearFirst, LocalFile) Then
                    Throw New Exception("Channels fill failed")
                End If

            Catch ex As Exception
                Dim strCommand As String = ""
                ' iCount starts at 1 and rises after each successful command, so iCount - 1 is the
                ' index of the one that failed. With three commands and the second failing, iCount
                ' is 2 and listTemp(1) is shown. When the failure comes from the channel load,
                ' iCount - 1 equals the list count and no command text is shown.
                If iCount - 1 < listTemp.Count Then strCommand = listTemp(iCount - 1)
                MessageBox.Show("An error occurred. [" & ex.Message & ". Counter = " & iCount.ToString & "]. Please write this down." & vbCrLf & vbCrLf & _
                                "Command Value: " & strCommand, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                bSuccess = False
            End Try

            If bSuccess = False Then
                trnT.Rollback()
            Else
                ' CommitMode.Immediate writes the committed changes to the database file straight
                ' away instead of deferring the flush.
                trnT.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
                listTemp.Clear()
            End If
        Else
            bSuccess = False
        End If

        Return bSuccess
    End Function

    ''' <summary>
    ''' Works like FillRTStations, but for channels: four tab-separated fields (networkStation,
    ''' location, channel, sample rate), or ready-made SQL lines when LocalFile is set. It commits
    ''' its own transaction inside the Try and rolls back there on error. The result is False when
    ''' the file could not be read (bOK) or when any statement failed (bSuccess).
    ''' </summary>
    Private Function FillRTChannels(ByRef cnn As System.Data.SqlServerCe.SqlCeConnection, ByVal ClearFirst As Boolean, ByVal LocalFile As Boolean) As Boolean
        Dim feedLines() As String
        Dim bSuccess As Boolean
        Dim bOK As Boolean
        Dim reader As System.IO.StreamReader = Nothing
        Dim listTemp As New List(Of String)
        Dim filename As String
        Dim aLine As String = ""
        filename = Config.ApplicationDataFolder & "\QVS Data Folder\Import\realtimeChannels.txt"
        bSuccess = True
        bOK = True
        Dim trnT As System.Data.SqlServerCe.SqlCeTransaction = Nothing
        Dim iCount As Integer = 1
        Dim feedURI As String = "https://downloads.example/QVSDataFiles/realtimeChannels.txt"

        If LocalFile = False Then

            If My.Computer.FileSystem.FileExists(filename) Then My.Computer.FileSystem.DeleteFile(filename)

            bOK = DownloadDataFile(feedURI, filename)

            If bOK Then
                Try
                    aLine = "INSERT INTO tbl_realtimeChannels (networkStation, location,channel,sampleRate) VALUES ("
                    reader = New System.IO.StreamReader(filename)
                    Do Until reader.EndOfStream
                        feedLines = reader.ReadLine.Split(vbTab)
                        ' Only the sample rate goes through NumericSqlValue; the first three
                        ' fields are quoted as text.
                        listTemp.Add(aLine & QuotedSqlValue(feedLines(0)) & "," & QuotedSqlValue(feedLines(1)) & "," & QuotedSqlValue(feedLines(2)) & "," & NumericSqlValue(feedLines(3)) & ")")
                    Loop

                Catch ex As Exception
                    bOK = False
                Finally
                    If reader IsNot Nothing Then
                        reader.Close()
                        reader.Dispose()
                    End If
                End Try
            End If
        Else
            'we are reading from the data files folder as a local file
            Try
                reader = New System.IO.StreamReader(filename)
                Do Until reader.EndOfStream
                    listTemp.Add(reader.ReadLine)
                Loop
            Catch ex As Exception
                bOK = False
            Finally
                If reader IsNot Nothing Then
                    reader.Close()
                    reader.Dispose()
                End If
            End Try
        End If


        If bOK Then
            If cnn.State <> ConnectionState.Open Then cnn.Open()
            trnT = cnn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Delete any existing channels
            If ClearFirst Then
                Dim sqlTrunc As New System.Data.SqlServerCe.SqlCeCommand
                sqlTrunc.Connection = cnn
                sqlTrunc.Transaction = trnT
                sqlTrunc.CommandText = "DELETE FROM tbl_realtimeChannels"
                sqlTrunc.ExecuteNonQuery()
            End If

            Dim sqlCeStationsCommand As New System.Data.SqlServerCe.SqlCeCommand
            sqlCeStationsCommand.Connection = cnn
            sqlCeStationsCommand.Transaction = trnT

            Try
                For Each cmd As String In listTemp
                    sqlCeStationsCommand.CommandText = cmd
                    sqlCeStationsCommand.ExecuteNonQuery()
                    iCount = iCount + 1
                Next

                trnT.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
                listTemp.Clear()
            Catch ex As Exception
                Dim strCommand As String = ""
                If iCount - 1 < listTemp.Count Then strCommand = listTemp(iCount - 1)
                MessageBox.Show("An error occurred. [" & ex.Message & ". Counter = " & iCount.ToString & "]. Please write this down." & vbCrLf & vbCrLf & _
                                "Command Value: " & strCommand, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                bSuccess = False
                trnT.Rollback()
            End Try
        End If

        Return bSuccess And bOK
    End Function

    ' ##########################################################################################
    ' Sound functions
    ' ##########################################################################################
    Friend Sub LoadSound(ByVal sound As System.IO.Stream)
        ' The stream is rewound so the player loads the sound from its start. Clearing the Stream
        ' property before reassigning it makes passing the same stream again count as a new sound.
        ' Play returns at once and the sound plays on another thread until it ends or StopSound is
        ' called.
        sound.Position = 0
        player.Stream = Nothing
        player.Stream = sound
        player.Play()
    End Sub

    Friend Sub StopSound()
        player.Stop()
    End Sub

    ' ##########################################################################################
    ' Last amplitude used
    ' ##########################################################################################
    Friend Property AmplitudeSetting() As Integer
        Get
            ' If not set then load from config
            If m_intLastAmplitude = 0 Then
                ' Configuration holds the value as text, and Val turns a missing or non-numeric
                ' entry into 0. That 0 is replaced by 15 and written back, so the next run finds
                ' 15 stored. Once the field is nonzero, it is returned without reading
                ' configuration again.
                m_intLastAmplitude = Val(classConfig.GetParameterForID(PValues.audioLastAmplitude))
                If m_intLastAmplitude = Nothing Then
                    m_intLastAmplitude = 0
                End If
                ' Now ensure that the value is set
                If m_intLastAmplitude = 0 Then
                    ' There is a zero value present in the config table so set value to 15
                    m_intLastAmplitude = 15
                    classConfig.SetParameterForID(PValues.audioLastAmplitude, m_intLastAmplitude.ToString)
                End If
            End If
            ' Return amplitude value
            Return m_intLastAmplitude
        End Get
        Set(ByVal value As Integer)
            ' Set amplitude with value passed
            m_intLastAmplitude = value
            ' Writes straight through to configuration. Setting 0 makes the next read reload and
            ' fall back to 15.
            classConfig.SetParameterForID(PValues.audioLastAmplitude, m_intLastAmplitude.ToString)
        End Set
    End Property

    ' ##########################################################################################
    ' Last sampling rate used
    ' ##########################################################################################
    Friend Property SampleRate() As Integer
        Get
            ' If not set then set to 2000
            If m_intLastSampleRate = 0 Then
                ' Same scheme as AmplitudeSetting: 0 from Val means unset and is replaced by 2000,
                ' which is stored back.
                m_intLastSampleRate = Val(classConfig.GetParameterForID(PValues.audioLastSampleRate))
                If m_intLastSampleRate = Nothing Then
                    m_intLastSampleRate = 0
                End If
                If m_intLastSampleRate = 0 Then
                    ' Value is zero in config table so set to 2000
                    m_intLastSampleRate = 2000
                    classConfig.SetParameterForID(PValues.audioLastSampleRate, m_intLastSampleRate.ToString)
                End If
            End If
            ' Return sample rate value
            Return m_intLastSampleRate
        End Get
        Set(ByVal value As Integer)
            ' Set sample rate with value passed
            m_intLastSampleRate = value
            classConfig.SetParameterForID(PValues.audioLastSampleRate, m_intLastSampleRate.ToString)
        End Set
    End Property

    ' ##########################################################################################
    ' Global strings
    ' ##########################################################################################
    Friend Function StringDates() As DateStrings
        Return classStrDates
    End Function

    ' ##########################################################################################
    ' Return list 1 for general use
    ' ##########################################################################################
    Friend Function GList1() As List(Of String)
        Return listGeneral1
    End Function

    ' ##########################################################################################
    ' Return list 2 for general use
    ' ##########################################################################################
    Friend Function GList2() As List(Of String)
        Return listGeneral2
    End Function


    ' ##########################################################################################
    ' Reset global counter
    ' ##########################################################################################
    Friend Sub ResetGlobalCounter(ByVal Number As Short)
        ' Number 1 selects counter 1, and every other number selects counter 2. Increment and
        ' Decrement use the same rule, while SetGlobalCounter acts only on 1 and 2 and ignores
        ' other numbers.
        Select Case Number
            Case 1
                m_intGencounter1 = 0
            Case Else
                m_intGencounter2 = 0
        End Select
    End Sub

    ' ##########################################################################################
    ' Increment global counter
    ' ##########################################################################################
    Friend Sub IncrementGlobalCounter(ByVal Number As Short)
        Select Case Number
            Case 1
                m_intGencounter1 = m_intGencounter1 + 1
            Case Else
                m_intGencounter2 = m_intGencounter2 + 1
        End Select

    End Sub

    ' ##########################################################################################
    ' Decrement global counter
    ' ##########################################################################################
    Friend Sub DecrementGlobalCounter(ByVal Number As Short)
        Select Case Number
            Case 1
                m_intGencounter1 = m_intGencounter1 - 1
            Case Else
                m_intGencounter2 = m_intGencounter2 - 1
        End Select

    End Sub

    ' ##########################################################################################
    ' Read value of global counter
    ' ##########################################################################################
    Friend ReadOnly Property GlobalCounter1() As Integer
        Get
            Return m_intGencounter1
        End Get
    End Property

    Friend ReadOnly Property GlobalCounter2() As Integer
        Get
            Return m_intGencounter2
        End Get
    End Property

    ' ##########################################################################################
    ' Set global counter value
    ' ##########################################################################################
    Friend Sub SetGlobalCounter(ByVal Number As Short, ByVal InitValue As Integer)
        ' Procedure body starts here
        Select Case Number
            Case 1
                m_intGencounter1 = InitValue
            Case 2
                m_intGencounter2 = InitValue
        End Select

    End Sub

    Friend Property UsingCompact() As Boolean
        Get
            Return m_bUsingCompact
        End Get

        Set(ByVal value As Boolean)
            m_bUsingCompact = value
        End Set

    End Property

    ' ############################################################################################################
    ' Create colour for value passed
    ' ############################################################################################################
    Friend Sub CreateColourValue(ByRef BackgroundColour As Color, ByRef TextColour As Color)
        ' Form colours: BackgroundColour and TextColour both come from the current skin setting
        ' through CCV.
        CCV(BackgroundColour, TextColour, ColourCreateMode.ccmForm, 0, "")
    End Sub

    Friend Sub CreateColourValue(ByRef BackgroundColour As Color, ByVal Magnitude As Integer)
        Dim sC As Color
        ' Magnitude colour: CCV fills only the background, and sC stands in for the text colour
        ' parameter.
        CCV(BackgroundColour, sC, ColourCreateMode.ccmMagnitude, Magnitude, "")

    End Sub

    Friend Sub CreateColourValue(ByRef SingleColour As Color)
        Dim dC As Color
        ' dC receives the skin's text colour, which this overload discards, so SingleColour ends
        ' up as the skin background.
        CCV(SingleColour, dC, ColourCreateMode.ccmForm, 0, "")
    End Sub

    ''' <summary>
    ''' Reads the current skin setting, but every branch yields black, so the result does not depend
    ''' on the skin or on ValueName.
    ''' </summary>
    Friend Function CreateForeColourValue(ByVal ValueName As String) As Color
        Dim sC As New Color
        Dim strTemp As String = ""
        Dim strSkin As String = ""

        strSkin = Config.GetParameterForID(PValues.userCurrentSkin)

        If strSkin = "" Then
            sC = Color.Black
        ElseIf strSkin = "{default}" Then
            sC = Color.Black
        Else
            sC = Color.Black
        End If

        Return sC

    End Function


    ''' <summary>
    ''' Shows a fully opened, solid-colour picker starting at CurrentColour. Returns the chosen
    ''' colour, or CurrentColour when the dialog is cancelled. ValueName and IsMagnitude do not
    ''' change the result.
    ''' </summary>
    Friend Function SetColourValue(ByVal ValueName As String, ByVal CurrentColour As Color, ByVal IsMagnitude As Boolean) As Color
        Dim CD As New ColorDialog
        Dim retColour As Color
        Dim r As String = ""
        Dim l As Integer = 0
        Dim strTemp As String = ""

        With CD
            .AllowFullOpen = True
            .AnyColor = True
            .Color = CurrentColour
            .SolidColorOnly = True
            .FullOpen = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                retColour = .Color
            Else
                retColour = CurrentColour
            End If
        End With

        strTemp = retColour.ToString
        l = InStr(strTemp, ",")
        If l = 0 Then Return retColour
        strTemp = strTemp.Substring(l + 1).Trim
        strTemp = strTemp.Substring(0, strTemp.Length - 1)

        Dim strColour As String() = strTemp.Split(CChar(","))
        r = strColour(0).Trim.Substring(2)

        r = r & "," & strColour(1).Trim.Substring(2)
        r = r & "," & strColour(2).Trim.Substring(2)

        Return retColour

    End Function

    ''' <summary>
    ''' Same picker as SetColourValue: it returns the chosen colour, or CurrentColour when
    ''' cancelled, and ValueName does not affect the result.
    ''' </summary>
    Friend Function SetForeColourValue(ByVal ValueName As String, ByVal CurrentColour As Color) As Color
        Dim CD As New ColorDialog
        Dim retColour As Color
        Dim r As String = ""
        Dim l As Integer = 0
        Dim strTemp As String = ""

        With CD
            .AllowFullOpen = True
            .AnyColor = True
            .Color = CurrentColour
            .SolidColorOnly = True
            .FullOpen = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                retColour = .Color
            Else
                retColour = CurrentColour
            End If
        End With

        strTemp = retColour.ToString
        l = InStr(strTemp, ",")

        If l = Nothing Then
            r = retColour.R.ToString & "," & retColour.B.ToString & "," & retColour.G.ToString
        Else
            strTemp = strTemp.Substring(l + 1).Trim
            strTemp = strTemp.Substring(0, strTemp.Length - 1)
            Dim strColour As String() = strTemp.Split(CChar(","))
            r = strColour(0).Trim.Substring(2)
            r = r & "," & strColour(1).Trim.Substring(2)
            r = r & "," & strColour(2).Trim.Substring(2)
        End If

        Return retColour

    End Function

    ''' <summary>
    ''' Provider colour: only the background is filled, looked up in CCV by the upper-case provider
    ''' code.
    ''' </summary>
    Friend Sub CreateColourValue(ByRef BackgroundColour As Color, ByVal ProviderID As String)
        Dim sC As Color
        CCV(BackgroundColour, sC, ColourCreateMode.ccmProviderID, 0, ProviderID)

    End Sub

    Friend Property DataMultiSelectOn() As Boolean
        Get
            Return m_bDataFormMultiOn
        End Get
        Set(ByVal value As Boolean)
            m_bDataFormMultiOn = value
        End Set
    End Property


    ' ############################################################################################################
    ' Private Function to process colour values
    ' ############################################################################################################
    Private Sub CCV(ByRef BackColour As Color, ByRef TextColour As Color, ByVal colourCreateMode As QVSConfiguration.EnumSets.ColourCreateMode, ByVal MagValue As Integer, ByVal providerID As String)
        ' Fills BackColour and, in ccmForm mode only, TextColour. In the other modes TextColour
        ' is left unchanged, which is why callers pass a local they ignore.
        Dim strValue() As String
        Dim strColours As String = ""
        Dim strSkin As String = ""

        Select Case colourCreateMode
            Case QVSConfiguration.EnumSets.ColourCreateMode.ccmForm
                ' Load background and foreground colours
                strSkin = classConfig.GetParameterForID(PValues.userCurrentSkin)
                ' Skin values are text of the form R,G,B|R,G,B, background first and text second.
                ' The built-in default writes its text part as 0.0.0, which does not split into
                ' three comma parts, so AssembleColour falls back to 0,0,0 (black) for it.
                If strSkin = "{default}" Then
                    strColours = "215,232,254|0.0.0"
                Else
                    ' Now choose string
                    Select Case strSkin
                        Case "skin1"
                            strColours = classConfig.GetParameterForID(PValues.userSkin1)
                        Case "skin2"
                            strColours = classConfig.GetParameterForID(PValues.userSkin2)
                        Case "skin3"
                            strColours = classConfig.GetParameterForID(PValues.userSkin3)
                        Case "skin4"
                            strColours = classConfig.GetParameterForID(PValues.userSkin4)
                        Case "skin5"
                            strColours = classConfig.GetParameterForID(PValues.userSkin5)
                        Case "skin6"
                            strColours = classConfig.GetParameterForID(PValues.userSkin6)
                        Case "skin7"
                            strColours = classConfig.GetParameterForID(PValues.userSkin7)
                        Case "skin8"
                            strColours = classConfig.GetParameterForID(PValues.userSkin8)
                        ' An unrecognised skin name gets the same built-in colours as the default
                        ' skin.
                        Case Else
                            strColours = "215,232,254|0.0.0"
                    End Select
                End If
                If strSkin = "{default}" Then strColours = "215,232,254|0.0.0"

                ' Now convert to R,G,B
                strValue = strColours.Split(CChar("|"))

                ' Each part is checked on its own, so a malformed text colour falls back to black
                ' without affecting the background. A stored skin value needs a '|' so that
                ' strValue(1) exists.
                BackColour = AssembleColour(strValue(0), "215,232,254")
                TextColour = AssembleColour(strValue(1), "0,0,0")

            Case QVSConfiguration.EnumSets.ColourCreateMode.ccmMagnitude
                ' MagValue is an integer band. Bands 4 to 9 each have a configurable colour, with
                ' a built-in fallback when the setting is blank. Any other band, including
                ' anything below 4, is white.
                Select Case MagValue
                    Case 4
                        strColours = classConfig.GetParameterForID(PValues.userMag4)
                        If strColours.Trim = "" Then strColours = "255,255,128"
                    Case 5
                        strColours = classConfig.GetParameterForID(PValues.userMag5)
                        If strColours.Trim = "" Then strColours = "242,181,38"
                    Case 6
                        strColours = classConfig.GetParameterForID(PValues.userMag6)
                        If strColours.Trim = "" Then strColours = "255,128,0"
                    Case 7
                        strColours = classConfig.GetParameterForID(PValues.userMag7)
                        If strColours.Trim = "" Then strColours = "255,0,0"
                    Case 8
                        strColours = classConfig.GetParameterForID(PValues.userMag8)
                        If strColours.Trim = "" Then strColours = "191,128,255"
                    Case 9
                        strColours = classConfig.GetParameterForID(PValues.userMag9)
                        If strColours.Trim = "" Then strColours = "128,0,255"
                    Case Else
                        strColours = "255,255,255"
                End Select

                BackColour = AssembleColour(strColours, "255,255,255")

            Case QVSConfiguration.EnumSets.ColourCreateMode.ccmProviderID
                Select Case providerID
                    ' AUST is fixed at white and cannot be configured. The other listed providers
                    ' use their configured colour, or white when it is blank, and unknown codes
                    ' are white.
                    Case "AUST"
                        strColours = "255,255,255"
                    Case "NRCAN"
                        strColours = classConfig.GetParameterForID(PValues.userID_NRCAN)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "EMSC"
                        strColours = classConfig.GetParameterForID(PValues.userID_EMSC)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "GRNOA"
                        strColours = classConfig.GetParameterForID(PValues.userID_GRNOA)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "GFZP"
                        strColours = classConfig.GetParameterForID(PValues.userID_GFZ)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "ICE"
                        strColours = classConfig.GetParameterForID(PValues.userID_ICE)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "IRAN"
                        strColours = classConfig.GetParameterForID(PValues.userID_IRAN)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "JMA"
                        strColours = classConfig.GetParameterForID(PValues.userID_JMA)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "NEWZ"
                        strColours = classConfig.GetParameterForID(PValues.userID_NEWZ)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case "USGS"
                        strColours = classConfig.GetParameterForID(PValues.userID_USGS)
                        If strColours.Trim = "" Then strColours = "255,255,255"
                    Case Else
                        strColours = "255,255,255"
                End Select

                BackColour = AssembleColour(strColours, "255,255,255")

        End Select

    End Sub

    ''' <summary>
    ''' Splits on commas and uses DefaultValue when there are not exactly three parts. A part that
    ''' is not a number, or a number outside 0 to 255 (which Color.FromArgb rejects), gives mid grey
    ''' 128,128,128 instead. So 255,0 takes the default, while 300,0,0 and a,b,c both give grey.
    ''' </summary>
    Private Function AssembleColour(ByVal ColourComponents As String, ByVal DefaultValue As String) As Color
        Dim Value() As String
        Dim d, e, f As Integer
        d = 0
        e = 0
        f = 0
        Dim returnColour As New Color

        Try
            Value = ColourComponents.Split(","c)
            If Value.Length <> 3 Then
                Value = DefaultValue.Split(","c)
            End If

            d = CInt(Value(0))
            e = CInt(Value(1))
            f = CInt(Value(2))

            returnColour = Color.FromArgb(d, e, f)
        Catch ex As Exception
            returnColour = Color.FromArgb(128, 128, 128)
        End Try

        Return returnColour
    End Function

    ' ##########################################################################################
    ' Download a data file
    ' ##########################################################################################

    Friend Function DownloadDataFile(ByVal FileURL As String, ByVal FileTarget As String) As Boolean

        ' Creates and initialises return value
        Dim bDownloadOK As Boolean = True

        ' Deletes the target first, then clears the URL from the Internet cache so the request
        ' fetches a fresh copy. URLDownloadToFile returns 0 on success, and any other value marks
        ' failure. An exception also gives False and is written to the event log with event ID
        ' 112. The target's folder is not created here.
        Try
            ' Create local variables
            Dim lResult As Integer = 0

            If My.Computer.FileSystem.FileExists(FileTarget) Then My.Computer.FileSystem.DeleteFile(FileTarget)

            ' Clear cache entry
            DeleteUrlCacheEntry(FileURL)

            'file copy routine - IE Cache based
            lResult = URLDownloadToFile(IntPtr.Zero, FileURL, FileTarget, 0, IntPtr.Zero)
            If lResult <> 0 Then bDownloadOK = False

        Catch ex As Exception
            ' Catch a major error and log the event
            classEventLog.WriteLogEntry(ex.Message & " src: " & ex.Source,
                                        QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "EE828624CCF3C48B9974")
            bDownloadOK = False

        End Try

        Return bDownloadOK
    End Function

    Friend ReadOnly Property AppTitle() As String
        Get
            ' The fixed caption used for every message box in this module.
            Return "QVS Data Pro"
        End Get
    End Property


    ' ##########################################################################################
    ' Return all stations nearest point sorted in order
    ' ##########################################################################################
    Friend Function StationsNearestPoint(ByVal Latitude As Decimal, ByVal Longitude As Decimal) As List(Of String)

        ' For each nearby station from ReturnRTStationsForLatLonSearch, lists its channels as
        ' network.station.location.channel, using -- for a blank location, and ends the group with
        ' a dashed separator. Network XX, station ABC, blank location and channel BHZ give
        ' XX.ABC.--.BHZ. The final entry is blanked rather than removed, so the list keeps its
        ' count.
        Dim Station As String = ""
        Dim dTStations As New DataTable
        Dim dTChannels As New DataTable
        Dim dR As DataRow
        Dim dC As DataRow
        Dim bOK As Boolean = False
        Dim bErr As Boolean = False

        Dim strNetStation As String = ""

        Dim rtSNCLs As New List(Of String)

        ' Find closest group of stations
        dTStations = classConfig.ReturnRTStationsForLatLonSearch(Latitude, Longitude)
        ' ActionSucceeded is read straight after each classConfig call it reports on, before the
        ' next call is made.
        If classConfig.ActionSucceeded Then
            For Each dR In dTStations.Rows
                ' Now add the channels
                dTChannels = classConfig.ReturnRTChannelsForStation(dR.Item("network").ToString & "." & dR.Item("station").ToString)
                If classConfig.ActionSucceeded Then ' Found channels for station
                    For Each dC In dTChannels.Rows
                        strNetStation = dC.Item("location").ToString.Trim
                        If strNetStation = "" Then
                            strNetStation = dR.Item("network").ToString & "." & dR.Item("station").ToString & ".--." & dC.Item("channel").ToString
                        Else
                            strNetStation = dR.Item("network").ToString & "." & dR.Item("station").ToString & "." & dC.Item("location").ToString & "." & dC.Item("channel").ToString

                        End If
                        rtSNCLs.Add(strNetStation)

                    Next
                    rtSNCLs.Add("---------------------")
                Else
                    ' A station whose channel lookup did not succeed is listed as network.station
                    ' alone, with no separator line after it.
                    rtSNCLs.Add(dR.Item("network").ToString & "." & dR.Item("station").ToString)

                End If
            Next
            ' Remove the last separator line
            rtSNCLs(rtSNCLs.Count - 1) = ""
        End If

        Return rtSNCLs

    End Function

    ''' <summary>
    ''' The overloads fill in defaults: full form, comma separator, location kept and no map link;
    ''' all of them end in GetCSVRow.
    ''' </summary>
    Friend Function CreateSingleDisplayLine(ByRef row As DataGridViewRow) As String
        Return GetCSVRow(row, False, False, ",", False, False)
    End Function
    Friend Function CreateSingleDisplayLine(ByRef row As DataGridViewRow, ByVal ShortVersion As Boolean) As String
        Return GetCSVRow(row, ShortVersion, False, ",", False, False)

    End Function
    Friend Function CreateSingleDisplayLine(ByRef row As DataGridViewRow, ByVal ShortVersion As Boolean, ByVal VeryShortVersion As Boolean) As String
        Return GetCSVRow(row, ShortVersion, VeryShortVersion, ",", False, False)

    End Function
    Friend Function CreateSingleDisplayLine(ByRef row As DataGridViewRow, ByVal ShortVersion As Boolean, ByVal VeryShortVersion As Boolean, ByVal Separator As String) As String
        Return GetCSVRow(row, ShortVersion, VeryShortVersion, Separator, False, False)

    End Function

    Friend Function CreateSingleDisplayLine(ByRef row As DataGridViewRow, ByVal ShortVersion As Boolean, ByVal VeryShortVersion As Boolean, ByVal Separator As String, ByVal NoLocation As Boolean) As String
        Return GetCSVRow(row, ShortVersion, VeryShortVersion, Separator, NoLocation, False)

    End Function

    Friend Function CreateSingleDisplayLine(ByRef row As DataGridViewRow, ByVal ShortVersion As Boolean, ByVal VeryShortVersion As Boolean, ByVal Separator As String, ByVal NoLocation As Boolean, ByVal MapOutput As Boolean) As String

        Return GetCSVRow(row, ShortVersion, VeryShortVersion, Separator, NoLocation, MapOutput)

    End Function

    ''' <summary>
    ''' Builds a BBCode or HTML line from the very short, comma-separated form without the location
    ''' column. With AddPlaceHolder, the first 19 characters become a link. PlaceHolderType 1 gives
    ''' an empty placeholder link; otherwise the address comes from the provider code in cell 2,
    ''' where emsc and gfzp add cell 0 to their base address and usgs adds cells 1 and 0. The line
    ''' ends with a map link whose text is the compacted location from cell 12.
    ''' </summary>
    Friend Function CreateBlogDisplayLine(ByRef row As DataGridViewRow, ByVal BB As Boolean, ByVal AddPlaceHolder As Boolean, ByVal PlaceHolderType As Integer) As String
        Dim sbResult As New System.Text.StringBuilder("")
        Dim strTemp As String = ""

        strTemp = CreateSingleDisplayLine(row, True, True, ",", True)

        If strTemp.Trim <> "" Then
            If AddPlaceHolder Then
                If BB Then
                    If PlaceHolderType = 1 Then
                        sbResult.Append("[url=link]")
                    Else
                        ' Cell 2 is compared exactly as stored, so only lower-case provider codes
                        ' get a real address; any other text gets the placeholder.
                        Select Case row.Cells(2).Value.ToString
                            Case "emsc"
                                sbResult.Append("[url=")
                                sbResult.Append(CStr((Config.GetParameterForID(PValues.baseEMSC, ""))) & row.Cells(0).Value.ToString)
                                sbResult.Append("]")
                            Case "usgs"
                                sbResult.Append("[url=")
                                sbResult.Append(CStr((Config.GetParameterForID(PValues.baseUSGS, ""))) & row.Cells(1).Value.ToString & row.Cells(0).Value.ToString)
                                sbResult.Append("]")
                            Case "gfzp"
                                sbResult.Append("[url=")
                                sbResult.Append(CStr((Config.GetParameterForID(PValues.baseGFZP, ""))) & row.Cells(0).Value.ToString)
                                sbResult.Append("]")
                            Case Else
                                sbResult.Append("[url=link]")
                        End Select

                    End If
                Else
                    If PlaceHolderType = 1 Then
                        sbResult.Append("<a href=""")
                        sbResult.Append(""">")
                    Else
                        Select Case row.Cells(2).Value.ToString
                            Case "emsc"
                                sbResult.Append("<a href=""")
                                sbResult.Append(CStr((Config.GetParameterForID(PValues.baseEMSC, ""))) & row.Cells(0).Value.ToString)
                                sbResult.Append(""">")
                            Case "usgs"
                                sbResult.Append("<a href=""")
                                sbResult.Append(CStr((Config.GetParameterForID(PValues.baseUSGS, ""))) & row.Cells(1).Value.ToString & row.Cells(0).Value.ToString)
                                sbResult.Append(""">")
                            Case "gfzp"
                                sbResult.Append("<a href=""")
                                sbResult.Append(CStr((Config.GetParameterForID(PValues.baseGFZP, ""))) & row.Cells(0).Value.ToString)
                                sbResult.Append(""">")
                            Case Else
                                sbResult.Append("<a href=""")
                                sbResult.Append(""">")
                        End Select
                    End If
                End If
                ' The first 19 characters become the link text and the rest of the line follows
                ' after the closing tag.
                sbResult.Append(strTemp.Substring(0, 19))
                If BB Then
                    sbResult.Append("[/url]")
                Else
                    sbResult.Append("</a>")
                End If
                sbResult.Append(strTemp.Substring(19))
            Else
                sbResult.Append(strTemp)
            End If
            If BB Then
                sbResult.Append(" [url=")
            Else
                sbResult.Append(" <a href=""")
            End If
            ' The map link is 640 by 640, with zoom and scale from configuration. It uses the raw
            ' values in cells 5 and 6 rather than the truncated figures GetCSVRow prints.
            sbResult.Append(m_cMap.CreateStaticGMCode(CDec(row.Cells(5).Value), CDec(row.Cells(6).Value), StaticGMZoomForLines(), 640, 640, StaticGMScaleForLines, "terrain"))
            If BB Then
                sbResult.Append("]" & CompactLocationText(row.Cells(12).Value.ToString) & "[/url]")
            Else
                sbResult.Append(""">" & CompactLocationText(row.Cells(12).Value.ToString) & "</a>")
            End If
        End If

        Return sbResult.ToString

    End Function

    ''' <summary>
    ''' Walks the cells in column order, appending each formatted value followed by strSeparator,
    ''' then cuts the final separator off. The full forms take every cell; the short forms take only
    ''' columns 0, 1, 4, 5, 6, 7, 11, 12 and 18. Column 4 holds a Zulu time string. With the NEWZ
    ''' offset on it becomes two cells, shifted time then original; with the offset on for any other
    ''' provider it is left out, matching HeaderTimeZone.
    ''' </summary>
    Private Function GetCSVRow(ByRef row As DataGridViewRow, ByVal ShortVersion As Boolean, ByVal VeryShortVersion As Boolean, ByVal Separator As String, ByVal NoLocation As Boolean, ByVal CreateMapCode As Boolean) As String

        Dim strReturn As String = ""
        Dim strSeparator As String = ","
        Dim colCell As DataGridViewCell
        Dim adjustTime As Boolean
        Dim dtReturnValue As Date
        Dim splits() As String
        Dim intValue As Integer = 0
        Dim strTarget As String = ""
        Dim sbBuild As New System.Text.StringBuilder("")
        Dim bTimeFromOffset As Boolean = False
        ' adjustTime formats the time column with the configured pattern. Without it, the time
        ' text is copied as it is in the full and short forms and trimmed in the very short form.
        adjustTime = CBool(Config.GetParameterForID(PValues.userCSVTimeActive, False))
        Dim strFormat As String = CStr(Config.GetParameterForID(PValues.userCSVTimeFormat))
        Dim decLat As Decimal = 0
        Dim decLon As Decimal = 0
        dtReturnValue = Nothing

        ' A tab request prints three spaces instead. In the very short form a space follows the
        ' separator unless it is '|', so ',' becomes ', '.
        If Separator = vbTab Then
            strSeparator = "   "
        ElseIf VeryShortVersion Then
            If Separator = "|" Then
                strSeparator = Separator
            Else
                strSeparator = Separator & " "
            End If
        Else
            strSeparator = Separator
        End If

        For Each colCell In row.Cells
            If Not ShortVersion Then
                If adjustTime Then
                    Select Case colCell.ColumnIndex
                        Case 4
                            If m_bUseTimeOffset Then
                                Select Case m_strTimeZoneProvider
                                    Case "NEWZ"
                                        ' UnZulu turns the stored text into a form the Date
                                        ' conversion accepts, and the offset is then added in
                                        ' hours, so with 12 hours 01:00 becomes 13:00. The
                                        ' unshifted value follows as a second cell.
                                        dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date).AddHours(m_intTimeOffset)
                                        sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                        'take the original value and add an extra column to show the original GMT / UTC time
                                        dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date)
                                        sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                    Case Else
                                        ' Nothing defined yet
                                End Select
                            Else
                                dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date)
                                sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                            End If
                        Case 1, 2
                            ' A newz provider code in column 1 or 2, compared without regard to
                            ' case, is replaced by a display name.
                            If colCell.Value.ToString.ToLower = "newz" Then
                                sbBuild.Append("GeoNet" & strSeparator)
                            Else
                                sbBuild.Append(colCell.Value.ToString & strSeparator)
                            End If
                        Case Else
                            sbBuild.Append(colCell.Value.ToString & strSeparator)
                    End Select
                Else
                    Select Case colCell.ColumnIndex
                        Case 4
                            If m_bUseTimeOffset Then
                                Select Case m_strTimeZoneProvider
                                    Case "NEWZ"
                                        dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date).AddHours(m_intTimeOffset)
                                        ' Without adjustTime the shifted time uses a fixed
                                        ' pattern, and the separator is concatenated into that
                                        ' pattern string before ToString runs, so the separator
                                        ' should contain no DateTime format characters. The
                                        ' original text follows unchanged as the second cell.
                                        sbBuild.Append(dtReturnValue.ToString("yyyy-MM-dd HH:mm:ss.fff" & strSeparator))
                                        'take the original value and add an extra column to show the original GMT / UTC time
                                        sbBuild.Append(colCell.Value.ToString & strSeparator)
                                    Case Else

                                End Select
                            Else
                                sbBuild.Append(colCell.Value.ToString & strSeparator)
                            End If
                        Case 1, 2
                            If colCell.Value.ToString.ToLower = "newz" Then
                                sbBuild.Append("GeoNet" & strSeparator)
                            Else
                                sbBuild.Append(colCell.Value.ToString & strSeparator)
                            End If
                        Case Else
                            sbBuild.Append(colCell.Value.ToString & strSeparator)
                    End Select
                End If
            Else
                ' The short forms skip every other column with Continue For before any formatting
                ' is done.
                Select Case colCell.ColumnIndex
                    Case 0, 1, 4, 5, 6, 7, 11, 12, 18
                        ' Continue
                    Case Else
                        Continue For
                End Select

                If Not VeryShortVersion Then
                    If adjustTime Then
                        Select Case colCell.ColumnIndex
                            Case 4
                                If m_bUseTimeOffset Then
                                    Select Case m_strTimeZoneProvider
                                        Case "NEWZ"
                                            dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date).AddHours(m_intTimeOffset)
                                            sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                            'take the original value and add an extra column to show the original GMT / UTC time
                                            dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date)
                                            sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                        Case Else
                                            ' Nothing defined yet
                                    End Select
                                Else
                                    dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date)
                                    sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                End If
                            Case 1, 2
                                If colCell.Value.ToString.ToLower = "newz" Then
                                    sbBuild.Append("GeoNet" & strSeparator)
                                Else
                                    sbBuild.Append(colCell.Value.ToString & strSeparator)
                                End If
                            Case Else
                                sbBuild.Append(colCell.Value.ToString & strSeparator)
                        End Select
                    Else
                        Select Case colCell.ColumnIndex
                            Case 4
                                If m_bUseTimeOffset Then
                                    Select Case m_strTimeZoneProvider
                                        Case "NEWZ"
                                            dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date).AddHours(m_intTimeOffset)
                                            sbBuild.Append(dtReturnValue.ToString("yyyy-MM-dd HH:mm:ss.fff" & strSeparator))
                                            'take the original value and add an extra column to show the original GMT / UTC time
                                            sbBuild.Append(colCell.Value.ToString & strSeparator)
                                        Case Else

                                    End Select
                                Else
                                    sbBuild.Append(colCell.Value.ToString & strSeparator)
                                End If
                            Case 1, 2
                                If colCell.Value.ToString.ToLower = "newz" Then
                                    sbBuild.Append("GeoNet" & strSeparator)
                                Else
                                    sbBuild.Append(colCell.Value.ToString & strSeparator)
                                End If
                            Case Else
                                sbBuild.Append(colCell.Value.ToString & strSeparator)
                        End Select
                    End If
                Else
                    Select Case colCell.ColumnIndex
                        Case 4
                            If adjustTime Then
                                If m_bUseTimeOffset Then
                                    Select Case m_strTimeZoneProvider
                                        Case "NEWZ"
                                            dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date).AddHours(m_intTimeOffset)
                                            sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                            'take the original value and add an extra column to show the original GMT / UTC time
                                            dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date)
                                            sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                        Case Else
                                            ' Nothing defined yet
                                    End Select
                                Else
                                    dtReturnValue = CType(UnZulu(colCell.Value.ToString), Date)
                                    sbBuild.Append(dtReturnValue.ToString(strFormat) & strSeparator)
                                End If
                            Else
                                'remove everything after the number of seconds
                                splits = colCell.Value.ToString.Split(CChar("T"))
                                ' Very short form without adjustTime: the text is split at T and
                                ' the time is cut at its first dot, so yyyy-MM-ddTHH:mm:ss.fffZ
                                ' gives yyyy-MM-dd HH:mm:ss. When the time has no dot, it is kept
                                ' whole, including any Z.
                                intValue = InStr(splits(1), ".")
                                If intValue = Nothing Then
                                    'no milliseconds value supplied
                                    strTarget = splits(0) & " " & splits(1)
                                Else
                                    strTarget = splits(0) & " " & splits(1).Substring(0, intValue - 1)
                                End If
                                sbBuild.Append(strTarget & strSeparator)
                            End If
                        Case 5, 6
                            ' Latitude and longitude are cut, not rounded, to three decimals:
                            ' -41.28764 gives -41.287. The printed value is also kept in decLat or
                            ' decLon for the map link in column 12, which works because columns 5
                            ' and 6 are visited before column 12.
                            splits = colCell.Value.ToString.Split(CChar("."))
                            If splits.Length = 1 Then
                                strTarget = splits(0)
                            Else
                                strTarget = splits(0) & "." & splits(1).Substring(0, 3)
                            End If
                            sbBuild.Append(strTarget & strSeparator)
                            If colCell.ColumnIndex = 5 Then
                                decLat = CDec(Val(strTarget))
                            Else
                                decLon = CDec(Val(strTarget))
                            End If
                        Case 7, 11
                            ' Columns 7 and 11 are cut to one decimal the same way, so 5.67 prints
                            ' as 5.6.
                            splits = colCell.Value.ToString.Split(CChar("."))
                            If splits.Length = 1 Then
                                strTarget = splits(0)
                            Else
                                strTarget = splits(0) & "." & splits(1).Substring(0, 1)
                            End If
                            sbBuild.Append(strTarget & strSeparator)
                        Case 12
                            ' NoLocation drops both the column and its separator. CreateMapCode
                            ' wraps the compacted text in an HTML link built from the decLat and
                            ' decLon kept above.
                            If Not NoLocation Then
                                If CreateMapCode Then
                                    strTarget = m_cMap.CreateStaticGMCode(decLat, decLon, StaticGMZoomForLines(), 640, 640, StaticGMScaleForLines, "terrain")
                                    sbBuild.Append("<a href=""" & strTarget & """>" & CompactLocationText(colCell.Value.ToString) & "</a>" & strSeparator)
                                Else
                                    sbBuild.Append(CompactLocationText(colCell.Value.ToString) & strSeparator)
                                End If

                            End If
                        Case Else
                            sbBuild.Append(colCell.Value.ToString & strSeparator)

                    End Select
                End If
            End If
        Next

        strReturn = sbBuild.ToString
        ' Removes the trailing separator by its length, which matters when it is three spaces or
        ' ', '.
        strReturn = strReturn.Substring(0, strReturn.Length - strSeparator.Length)
        Return strReturn
    End Function

    Friend Function StaticGMZoomForLines() As Integer
        Dim intZ4L As Integer

        ' Read by name with 5 as the fallback; Val makes a non-numeric entry 0.
        intZ4L = Val(classConfig.GetParameterForName("GMStaticZ4HTMLLine", 5))

        Return intZ4L

    End Function

    Friend Function StaticGMScaleForLines() As Integer
        Dim intScale As Integer

        ' Read by name with 1 as the fallback; Val makes a non-numeric entry 0.
        intScale = Val(classConfig.GetParameterForName("GMStaticScale4HTMLLine", 1))

        Return intScale

    End Function


    Friend Function CompactLocationText(ByVal Location As String) As String
        'in: Local location string
        'out: Compacted location string
        Dim words() As String
        ' Lower-cases the text, applies the fixed replacements in the order written, title-cases
        ' every word with StrConv, and then restores upper case for the short codes that title
        ' case changed. Order matters: near the is tried before near, and islands. before islands,
        ' so the longer form matches first. For example, near the north coast of papua new guinea
        ' becomes Nr. N. Coast Of PNG.
        Dim sb As New System.Text.StringBuilder(Location.ToLower)
        Dim strTemp As String = ""
        Dim i As Integer = 0

        sb.Replace("off the", "Off")
        sb.Replace("near the", "Nr.")
        sb.Replace("near", "nr.")
        sb.Replace("papua new guinea", "PNG")
        sb.Replace("islands.", "Isls.")
        sb.Replace("islands", "Isls.")
        sb.Replace("north coast", "N. Coast")
        sb.Replace("south coast", "S. Coast")
        sb.Replace("east coast", "E. Coast")
        sb.Replace("west coast", "W. Coast")

        sb.Replace("southeast", "SE")
        sb.Replace("southwest", "SW")
        sb.Replace("northeast", "NE")
        sb.Replace("northwest", "NW")

        sb.Replace("indonesia", "ind.")
        sb.Replace("northern", "nthn")
        sb.Replace("southern", "sthn")
        sb.Replace("libertador general bernardo o'", "o" & Chr(146))
        sb.Replace("northern mariana", "n. mariana")
        sb.Replace("new zealand", "NZ")


        sb.Replace("south island", "S. isl")
        sb.Replace("north island", "N. isl")

        ' ProperCase turns SE into Se and PNG into Png, which the word loop below puts back.
        ' Splitting on single spaces turns a double space into an empty word, and that word is
        ' kept.
        strTemp = StrConv(sb.ToString, VbStrConv.ProperCase)
        words = strTemp.Split(CChar(" "))
        sb.Clear()

        For i = 0 To words.Length - 1
            If i > 0 Then sb.Append(" ")
            Select Case words(i)
                Case "Ne"
                    sb.Append("NE")
                Case "Nw"
                    sb.Append("NW")
                Case "Nz"
                    sb.Append("NZ")
                Case "Se"
                    sb.Append("SE")
                Case "Sw"
                    sb.Append("SW")
                Case "Png"
                    sb.Append("PNG")
                Case Else
                    sb.Append(words(i))
            End Select
        Next

        Return sb.ToString.Trim

    End Function


    Friend Function QVSDataServiceRunning() As Boolean

        Dim bResult As Boolean
        ' Load the service to check its state
        Dim service As New System.ServiceProcess.ServiceController("QVSDataService")
        ' Starts from True, so the service is reported down only for a recognised stopped or
        ' pending state, the not-found message, or the Mono lock-file check. Running and
        ' PausePending count as running; Stopped, StartPending, StopPending, ContinuePending and
        ' Paused do not.
        bResult = True

        Try

            ' Reading Status is where a missing service or an unsupported platform raises the
            ' exceptions handled below.
            Select Case service.Status
                Case System.ServiceProcess.ServiceControllerStatus.Stopped,
                     System.ServiceProcess.ServiceControllerStatus.StartPending,
                     System.ServiceProcess.ServiceControllerStatus.StopPending,
                     System.ServiceProcess.ServiceControllerStatus.ContinuePending,
                     System.ServiceProcess.ServiceControllerStatus.Paused
                    bResult = False
                Case System.ServiceProcess.ServiceControllerStatus.Running,
                     System.ServiceProcess.ServiceControllerStatus.PausePending
                    ' Still running
            End Select

        Catch ex As Exception
            ' A missing service is detected only from the message text. Where ServiceController is
            ' not implemented (Mono), ServiceStatusDC reads mono-service's lock file. Any other
            ' exception leaves the result True.
            If ex.Message.Contains("QVSDataService was not found") Then
                bResult = False
            ElseIf TypeOf ex Is NotImplementedException Then
                bResult = (ServiceStatusDC.GetServiceStatus("QVSDataService") = ServiceState.Running)
            End If
        Finally
            ' Release the service
            service.Dispose()
        End Try

        Return bResult


    End Function

    Friend Sub UnderConstruction()
        ' Shows the placeholder dialog modally, so the caller waits until it is closed.
        Dim UCDialog As New FUnderConstruction
        UCDialog.ShowDialog()
    End Sub


    Friend Function FileOrExtensionFromPath(ByVal PathAndFileName As String, ByVal ExtractExtension As Boolean) As String

        ' Creates local variables
        Dim m_intBackslashPos As Integer = 0
        ' Works only on the file name, after NameFromPathAndFilename strips any folder, so dots in
        ' folder names are ignored. The last dot does the split: in plot.v2.png the last dot is at
        ' position 8, giving png as the extension (without the dot) and plot.v2 as the name. A
        ' name with no dot is returned whole for either request.
        Dim strName As String = ""
        Dim strReturnValue As String = ""


        m_intBackslashPos = 0
        strName = NameFromPathAndFilename(PathAndFileName, False)

        ' Find last dot character
        m_intBackslashPos = InStrRev(strName, ".")
        If m_intBackslashPos > 0 Then
            ' Extract out the name and/or extension
            If Not ExtractExtension Then
                strReturnValue = strName.Substring(0, m_intBackslashPos - 1)
            Else
                strReturnValue = strName.Substring(m_intBackslashPos)
            End If
        Else
            ' There is no extension or the full filename has been supplied
            ' Return what was passed
            strReturnValue = strName

        End If

        ' Return result
        Return strReturnValue

    End Function

    ' The key Prefix & Format(n, Digits) for the first n from Records.Count + 1 that no record
    ' holds yet. A key built from the count alone repeats one still in use after a delete.
    Friend Function NextFreeKey(ByVal Records As Collection, ByVal Prefix As String, ByVal Digits As String) As String
        ' With Count 3, Prefix K, Digits 000 and keys K001, K002 and K004 held, n starts at 4;
        ' K004 is taken, so K005 is returned.
        Dim n As Integer = Records.Count
        Do
            n += 1
        Loop While Records.Contains(Prefix & Format(n, Digits))
        Return Prefix & Format(n, Digits)
    End Function

    ' Separates a filename from a path.String. Supply a string 
    ' containing the path and filename, and specify whether you want to extract
    ' the path (True) or filename (False). Code ensures it handles UNC
    ' paths OK.
    Friend Function NameFromPathAndFilename(ByVal PathAndFileName As String, ByVal ExtractPath As Boolean) As String

        ' Sets up local variables
        Dim intStrPos As Integer = 0
        ' Backslash is tried first, and slash only when no backslash is present, so a mixed path
        ' splits at its last backslash. In C:\a\b.txt the last separator is at position 5, giving
        ' C:\a as the path (without the trailing separator) and b.txt as the name. A string with
        ' no separator, or only blanks, is returned unchanged.
        Dim strName As String = ""
        Dim strReturnValue As String = ""
        Dim strSeparator As String = "\"

        ' Procedure body starts here
        If Not PathAndFileName Is Nothing Then
            ' A string has been supplied
            If PathAndFileName.Trim > "" Then ' some kind of data for the path and filename
                ' Check for backslash sort of path
                If Not PathAndFileName.Contains(strSeparator) Then
                    ' Unix or URL type, so reset separator
                    strSeparator = "/"
                End If
                ' Now we test for the separator
                If PathAndFileName.Contains(strSeparator) Then
                    ' Find last slash character
                    intStrPos = InStrRev(PathAndFileName, strSeparator)
                    ' Check for a value
                    If intStrPos > 0 Then
                        ' Extract out the filename or path
                        If ExtractPath Then
                            strReturnValue = PathAndFileName.Substring(0, intStrPos - 1)
                        Else
                            strReturnValue = PathAndFileName.Substring(intStrPos)
                        End If
                    Else
                        ' There is no path or the filename has been supplied
                        ' Return what was passed
                        strReturnValue = PathAndFileName

                    End If
                Else
                    ' Assume just a filename has been passed as no separator present
                    ' Return what was passed
                    strReturnValue = PathAndFileName
                End If
            Else
                ' No data was supplied in the string passed so return this string as is
                strReturnValue = PathAndFileName
            End If
        End If

        ' Return result
        Return strReturnValue

    End Function

    ' ##########################################################################################
    ' Swap two items
    ' ##########################################################################################
    Friend Sub Swap(ByRef FirstItem As Object, ByRef SecondItem As Object)
        ' Procedure body starts here
        ' If the objects are type then do a swap
        If FirstItem.GetType.ToString = SecondItem.GetType.ToString Then
            ' Swaps only when the two runtime type names match exactly. Otherwise both arguments
            ' are left as they were, and no error is raised.
            Dim Temp As Object = FirstItem
            FirstItem = SecondItem
            SecondItem = Temp
            Temp = Nothing
        End If
    End Sub

    ' ##########################################################################################
    Friend Function UnZulu(ByVal DateAsZuluString As String) As String
        ' Returns a datetime according to format:
        ' YYYY-MM-DDTHH:mm:ss.mssZ 
        ' to
        ' YYYY-MM-DD HH:mm:ss

        ' Sets up local variables
        Dim sbOutput As New System.Text.StringBuilder(DateAsZuluString)

        ' Process string to return
        sbOutput.Replace("T", " ")
        ' Replaces every T and Z in the string, so yyyy-MM-ddTHH:mm:ss.fffZ becomes yyyy-MM-dd
        ' HH:mm:ss.fff, keeping the milliseconds. The input must contain no other T or Z.
        sbOutput.Replace("Z", "")

        ' Return result
        Return sbOutput.ToString

    End Function

    ' ##########################################################################################
    Friend Function ZuluDate() As String
        ' Returns the string format of a zulu date 'YYYY-MM-DDTHH:mm:ss.mssZ' 
        Return "yyyy-MM-ddTHH:mm:ss.fffZ"
    End Function

    ' ##########################################################################################
    Friend Function DisplayDateDefault() As String
        ' The MMM part prints the abbreviated month name of the current culture.
        Return "dd MMM yyyy HH:mm:ss"
    End Function

    ' ##########################################################################################
    ' Private routines
    ' ##########################################################################################

    Private Sub cCommon_LogEntry(ByVal LogMessage As String, ByVal EntryType As System.Diagnostics.EventLogEntryType, ByVal EventID As Integer, ByVal RoutineID As String) Handles classCommon.LogEntry
        ' Write the message to the log
        classEventLog.WriteLogEntry(LogMessage, EntryType, EventID)
    End Sub

    ''' <summary>
    ''' Turns MsgBoxStyle requests from the common routines into a MessageBox. OkCancel shows OK and
    ''' Cancel with a question icon, Critical shows OK with an error icon, and every other style
    ''' shows OK with an information icon.
    ''' </summary>
    Private Sub classCommon_MsgBoxMessage(ByVal MessageText As String, ByVal Style As Microsoft.VisualBasic.MsgBoxStyle) Handles classCommon.MsgBoxMessage
        ' Creates local vars
        Dim MsgButtons As MessageBoxButtons = MessageBoxButtons.OK
        Dim MsgIcon As MessageBoxIcon = MessageBoxIcon.Information

        ' Set up defaults
        Select Case Style
            Case MsgBoxStyle.OkCancel
                MsgButtons = MessageBoxButtons.OKCancel
                MsgIcon = MessageBoxIcon.Question
            Case MsgBoxStyle.Critical
                MsgButtons = MessageBoxButtons.OK
                MsgIcon = MessageBoxIcon.Error
        End Select

        ' Now display the message
        MessageBox.Show(MessageText, MGeneral.AppTitle, MsgButtons, MsgIcon)

    End Sub

    ''' <summary>
    ''' Progress text raised by the common routines is discarded.
    ''' </summary>
    Private Sub classCommon_ProcessMessage(ByVal MessageText As String) Handles classCommon.ProcessMessage
        ' Currently no processing is done here
    End Sub

    Private Sub classCommon_Yield() Handles classCommon.Yield
        ' Lets the window process pending messages while the common routines work, so the
        ' interface repaints. Clicks and other input can also be handled in the middle of that
        ' work.
        Application.DoEvents()
    End Sub

End Module
