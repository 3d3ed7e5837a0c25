''' <summary>
''' Holds one run's settings and tallies as plain values that other code sets and then reads back.
''' It stores spreadsheet cell start and end addresses and series codes for the AllMags, M5, M6, M7
''' and M8 groups, plus a date range kept as text. It also holds published and calculated counts for
''' USGS, EMSC and GFZP, report start and end dates, and MaxVolcanoes. Each read-write property only
''' copies a value into or out of its own private field, with no checks, conversion or change
''' notice, so the object is only as consistent as its callers make it. The two read-only properties
''' derive hyphenated date text from the stored dates, so they always reflect the dates last
''' assigned. No call order is enforced, and a property read before being set returns its field's
''' initial value.
''' </summary>
Friend Class WGRunParameters

    '-----------------------------------
    'Member variables
    '-----------------------------------
    Dim m_strAllMagsCellStartAddress As String = ""
    ''' <summary>
    ''' Class-level Dim makes these fields private, reachable only through the properties below.
    ''' String fields start as empty text rather than Nothing, so an unset address or code reads
    ''' back as empty. A caller can still store Nothing through a setter, and the getter would then
    ''' return Nothing.
    ''' </summary>
    Dim m_strAllMagsCellEndAddress As String = ""
    Dim m_strAllMagsSeriesCode As String = ""
    Dim m_strAllMagsCountCellAddr As String = ""
    Dim m_strM5PubCellStartAddress As String = ""
    Dim m_strM5PubWeekCellStartAddress As String = ""
    Dim m_strM5PubCellEndAddress As String = ""
    Dim m_strM5PubSeriesCode As String = ""
    Dim m_strM5CalcCellStartAddress As String = ""
    Dim m_strM5CalcWeekCellStartAddress As String = ""
    Dim m_strM5CalcCellEndAddress As String = ""
    Dim m_strM5CalcSeriesCode As String = ""
    Dim m_strM5TrendSeriesCode As String = ""
    Dim m_strM6CellStartAddress As String = ""
    Dim m_strM6CellEndAddress As String = ""
    ''' <summary>
    ''' The 104 start addresses follow one naming pattern across M6, M7 and M8 but are separate
    ''' fields, so setting one never changes the others or the plain start addresses.
    ''' </summary>
    Dim m_strM6Cell104StartAddress As String = ""
    Dim m_strM7Cell104StartAddress As String = ""
    Dim m_strM8Cell104StartAddress As String = ""
    Dim m_strM6SeriesCode As String = ""
    Dim m_strM6CountSeriesCode As String = ""
    ''' <summary>
    ''' M6 keeps two inactive series codes, one tagged 52 and one tagged 104, while M7 below keeps a
    ''' single inactive code and M8 keeps none.
    ''' </summary>
    Dim m_strM6Inactive52SeriesCode As String = ""
    Dim m_strM6Inactive104SeriesCode As String = ""
    Dim m_strM7CellStartAddress As String = ""
    Dim m_strM7CellEndAddress As String = ""
    Dim m_strM7SeriesCode As String = ""
    Dim m_strM7CountSeriesCode As String = ""
    Dim m_strM7InactiveSeriesCode As String = ""
    Dim m_strM8CellStartAddress As String = ""
    Dim m_strM8CellEndAddress As String = ""
    Dim m_strM8SeriesCode As String = ""
    Dim m_strM8CountSeriesCode As String = ""
    ''' <summary>
    ''' The date range is held as text, so nothing here parses or validates it, and it is
    ''' independent of the Date fields further down.
    ''' </summary>
    Dim m_strExcelDateRangeStart As String = ""
    Dim m_strExcelDateRangeEnd As String = ""
    ''' <summary>
    ''' Counts start at zero and accept any Integer, including negatives, with no link between a
    ''' published count and its calculated partner.
    ''' </summary>
    Dim m_intUSGSPublished As Integer = 0
    Dim m_intUSGSCalculated As Integer = 0
    Dim m_intEMSCPublished As Integer = 0
    Dim m_intEMSCCalculated As Integer = 0
    Dim m_intGFZPPublished As Integer = 0
    Dim m_intGFZPCalculated As Integer = 0
    ''' <summary>
    ''' These two Dates have no initializer, so until set they hold Date's default, the minimum
    ''' value at midnight of year 0001. The formatted properties then return that year as 0001.
    ''' </summary>
    Dim m_dteReportDate As Date
    Dim m_dteReportStartDate As Date
    ''' <summary>
    ''' Starts at zero like the counts; no upper or lower bound is applied when it is set.
    ''' </summary>
    Dim m_intMaxVolcanoes As Integer = 0

    '-----------------------------------
    'Constructor
    '-----------------------------------
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Each read-write property follows the same pattern. The getter assigns the field to the
    ''' property name, which Visual Basic returns as the property's value. The setter stores the
    ''' incoming argument unchanged.
    ''' </summary>
    Friend Property AllMagsCellStartAddress As String
        Get
            AllMagsCellStartAddress = m_strAllMagsCellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strAllMagsCellStartAddress = strNew
        End Set
    End Property

    Friend Property AllMagsCellEndAddress As String
        Get
            AllMagsCellEndAddress = m_strAllMagsCellEndAddress
        End Get
        Set(ByVal strNew As String)
            m_strAllMagsCellEndAddress = strNew
        End Set
    End Property

    ''' <summary>
    ''' The property name spells out AllMagnitudes while its backing field is
    ''' m_strAllMagsSeriesCode, so search for both names when tracing this value.
    ''' </summary>
    Friend Property AllMagnitudesSeriesCode As String
        Get
            AllMagnitudesSeriesCode = m_strAllMagsSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strAllMagsSeriesCode = strNew
        End Set
    End Property

    Friend Property AllMagsCountCellAddr As String
        Get
            AllMagsCountCellAddr = m_strAllMagsCountCellAddr
        End Get
        Set(ByVal strNew As String)
            m_strAllMagsCountCellAddr = strNew
        End Set
    End Property

    ''' <summary>
    ''' The week start address is stored apart from M5PubCellStartAddress, and no end address is
    ''' paired with it here; the two start addresses can differ freely.
    ''' </summary>
    Friend Property M5PubWeekCellStartAddress As String
        Get
            M5PubWeekCellStartAddress = m_strM5PubWeekCellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM5PubWeekCellStartAddress = strNew
        End Set
    End Property

    Friend Property M5PubCellStartAddress As String
        Get
            M5PubCellStartAddress = m_strM5PubCellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM5PubCellStartAddress = strNew
        End Set
    End Property

    Friend Property M5PubCellEndAddress As String
        Get
            M5PubCellEndAddress = m_strM5PubCellEndAddress
        End Get
        Set(ByVal strNew As String)
            m_strM5PubCellEndAddress = strNew
        End Set
    End Property

    Friend Property M5PubSeriesCode As String
        Get
            M5PubSeriesCode = m_strM5PubSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM5PubSeriesCode = strNew
        End Set
    End Property

    ''' <summary>
    ''' Mirrors the published week start address for the calculated set; the published and
    ''' calculated addresses are never compared or derived from each other.
    ''' </summary>
    Friend Property M5CalcWeekCellStartAddress As String
        Get
            M5CalcWeekCellStartAddress = m_strM5CalcWeekCellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM5CalcWeekCellStartAddress = strNew
        End Set
    End Property

    Friend Property M5CalcCellStartAddress As String
        Get
            M5CalcCellStartAddress = m_strM5CalcCellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM5CalcCellStartAddress = strNew
        End Set
    End Property

    Friend Property M5CalcCellEndAddress As String
        Get
            M5CalcCellEndAddress = m_strM5CalcCellEndAddress
        End Get
        Set(ByVal strNew As String)
            m_strM5CalcCellEndAddress = strNew
        End Set
    End Property
    ''' <summary>
    ''' Unlike the published and calculated M5 sets, the trend set has only a series code here, with
    ''' no cell addresses of its own.
    ''' </summary>
    Friend Property M5TrendSeriesCode As String
        Get
            M5TrendSeriesCode = m_strM5TrendSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM5TrendSeriesCode = strNew
        End Set
    End Property
    Friend Property M5CalcSeriesCode As String
        Get
            M5CalcSeriesCode = m_strM5CalcSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM5CalcSeriesCode = strNew
        End Set
    End Property
    Friend Property M6CellStartAddress As String
        Get
            M6CellStartAddress = m_strM6CellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM6CellStartAddress = strNew
        End Set
    End Property

    ''' <summary>
    ''' Holds only a start position for the 104 variant; the M6 end address further down is a
    ''' separate field and is not tied to this one.
    ''' </summary>
    Friend Property M6Cell104StartAddress As String
        Get
            M6Cell104StartAddress = m_strM6Cell104StartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM6Cell104StartAddress = strNew
        End Set
    End Property

    Friend Property M7Cell104StartAddress As String
        Get
            M7Cell104StartAddress = m_strM7Cell104StartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM7Cell104StartAddress = strNew
        End Set
    End Property

    Friend Property M8Cell104StartAddress As String
        Get
            M8Cell104StartAddress = m_strM8Cell104StartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM8Cell104StartAddress = strNew
        End Set
    End Property

    Friend Property M6CellEndAddress As String
        Get
            M6CellEndAddress = m_strM6CellEndAddress
        End Get
        Set(ByVal strNew As String)
            m_strM6CellEndAddress = strNew
        End Set
    End Property

    Friend Property M6SeriesCode As String
        Get
            M6SeriesCode = m_strM6SeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM6SeriesCode = strNew
        End Set
    End Property

    Friend Property M6CountSeriesCode As String
        Get
            M6CountSeriesCode = m_strM6CountSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM6CountSeriesCode = strNew
        End Set
    End Property

    ''' <summary>
    ''' The 52 and 104 inactive codes are independent strings; setting one leaves the other at its
    ''' previous value or its empty default.
    ''' </summary>
    Friend Property M6Inactive52SeriesCode As String
        Get
            M6Inactive52SeriesCode = m_strM6Inactive52SeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM6Inactive52SeriesCode = strNew
        End Set
    End Property

    Friend Property M6Inactive104SeriesCode As String
        Get
            M6Inactive104SeriesCode = m_strM6Inactive104SeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM6Inactive104SeriesCode = strNew
        End Set
    End Property

    Friend Property M7CellStartAddress As String
        Get
            M7CellStartAddress = m_strM7CellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM7CellStartAddress = strNew
        End Set
    End Property

    Friend Property M7CellEndAddress As String
        Get
            M7CellEndAddress = m_strM7CellEndAddress
        End Get
        Set(ByVal strNew As String)
            m_strM7CellEndAddress = strNew
        End Set
    End Property

    Friend Property M7SeriesCode As String
        Get
            M7SeriesCode = m_strM7SeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM7SeriesCode = strNew
        End Set
    End Property

    Friend Property M7CountSeriesCode As String
        Get
            M7CountSeriesCode = m_strM7CountSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM7CountSeriesCode = strNew
        End Set
    End Property

    ''' <summary>
    ''' M7 has a single inactive series code, unlike M6's separate 52 and 104 codes.
    ''' </summary>
    Friend Property M7InactiveSeriesCode As String
        Get
            M7InactiveSeriesCode = m_strM7InactiveSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM7InactiveSeriesCode = strNew
        End Set
    End Property

    Friend Property M8CellStartAddress As String
        Get
            M8CellStartAddress = m_strM8CellStartAddress
        End Get
        Set(ByVal strNew As String)
            m_strM8CellStartAddress = strNew
        End Set
    End Property

    Friend Property M8CellEndAddress As String
        Get
            M8CellEndAddress = m_strM8CellEndAddress
        End Get
        Set(ByVal strNew As String)
            m_strM8CellEndAddress = strNew
        End Set
    End Property

    Friend Property M8SeriesCode As String
        Get
            M8SeriesCode = m_strM8SeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM8SeriesCode = strNew
        End Set
    End Property

    Friend Property M8CountSeriesCode As String
        Get
            M8CountSeriesCode = m_strM8CountSeriesCode
        End Get
        Set(ByVal strNew As String)
            m_strM8CountSeriesCode = strNew
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored text exactly as set. Any conversion to a date or a cell reference is left
    ''' to the caller.
    ''' </summary>
    Friend Property ExcelDateRangeStart As String
        Get
            ExcelDateRangeStart = m_strExcelDateRangeStart
        End Get
        Set(ByVal strNew As String)
            m_strExcelDateRangeStart = strNew
        End Set
    End Property

    Friend Property ExcelDateRangeEnd As String
        Get
            ExcelDateRangeEnd = m_strExcelDateRangeEnd
        End Get
        Set(ByVal strNew As String)
            m_strExcelDateRangeEnd = strNew
        End Set
    End Property

    ''' <summary>
    ''' The count property names end in Count while their fields do not, for example
    ''' USGSPublishedCount backs m_intUSGSPublished.
    ''' </summary>
    Friend Property USGSPublishedCount As Integer
        Get
            USGSPublishedCount = m_intUSGSPublished
        End Get
        Set(ByVal intNew As Integer)
            m_intUSGSPublished = intNew
        End Set
    End Property

    Friend Property USGSCalculatedCount As Integer
        Get
            USGSCalculatedCount = m_intUSGSCalculated
        End Get
        Set(ByVal intNew As Integer)
            m_intUSGSCalculated = intNew
        End Set
    End Property

    Friend Property EMSCPublishedCount As Integer
        Get
            EMSCPublishedCount = m_intEMSCPublished
        End Get
        Set(ByVal intNew As Integer)
            m_intEMSCPublished = intNew
        End Set
    End Property

    Friend Property EMSCCalculatedCount As Integer
        Get
            EMSCCalculatedCount = m_intEMSCCalculated
        End Get
        Set(ByVal intNew As Integer)
            m_intEMSCCalculated = intNew
        End Set
    End Property

    Friend Property GFZPPublishedCount As Integer
        Get
            GFZPPublishedCount = m_intGFZPPublished
        End Get
        Set(ByVal intNew As Integer)
            m_intGFZPPublished = intNew
        End Set
    End Property

    Friend Property GFZPCalculatedCount As Integer
        Get
            GFZPCalculatedCount = m_intGFZPCalculated
        End Get
        Set(ByVal intNew As Integer)
            m_intGFZPCalculated = intNew
        End Set
    End Property

    ''' <summary>
    ''' Backs m_dteReportDate, whose name lacks End, and ReportEndDateYYYYMMDD reads the same field,
    ''' so any change here shows up in that text immediately.
    ''' </summary>
    Friend Property ReportEndDate As Date
        Get
            ReportEndDate = m_dteReportDate
        End Get
        Set(ByVal dteNew As Date)
            m_dteReportDate = dteNew
        End Set
    End Property

    ''' <summary>
    ''' No check keeps the start at or before the end date; callers must assign both in a sensible
    ''' order themselves.
    ''' </summary>
    Friend Property ReportStartDate As Date
        Get
            ReportStartDate = m_dteReportStartDate
        End Get
        Set(ByVal dteNew As Date)
            m_dteReportStartDate = dteNew
        End Set
    End Property

    ''' <summary>
    ''' Custom format yyyy-MM-dd gives a four-digit year, then a zero-padded two-digit month and day
    ''' joined by literal hyphens; for example, month 3 and day 7 become 03 and 07. No format
    ''' provider is passed, so the current culture's calendar applies. Nothing is stored, and the
    ''' text is rebuilt on every read.
    ''' </summary>
    Friend ReadOnly Property ReportEndDateYYYYMMDD As String
        Get
            ReportEndDateYYYYMMDD = m_dteReportDate.ToString("yyyy-MM-dd")
        End Get
    End Property

    ''' <summary>
    ''' Same formatting as the end-date text, applied to m_dteReportStartDate; an unset start date
    ''' yields the year 0001 form described above.
    ''' </summary>
    Friend ReadOnly Property ReportStartDateYYYYMMDD As String
        Get
            ReportStartDateYYYYMMDD = m_dteReportStartDate.ToString("yyyy-MM-dd")
        End Get
    End Property

    ''' <summary>
    ''' Stored unchanged with a zero default. Any limit this value imposes is applied by the code
    ''' that reads it, not here.
    ''' </summary>
    Friend Property MaxVolcanoes As Integer
        Get
            MaxVolcanoes = m_intMaxVolcanoes
        End Get
        Set(ByVal intNew As Integer)
            m_intMaxVolcanoes = intNew
        End Set
    End Property

End Class
