''' <summary>
''' The date layouts DateStrings reads and writes. dsGuessFormat returns one of them for a date
''' string, and the conversion overloads take them to say how a string is laid out.
''' </summary>
Public Enum DSDateFormatEnum As Integer
    dfUnknownFormat = 0
    dfUnsupportedFormat
    dfIndeterminateFormat
    dfZuluFormatFull
    dfZuluFormatShort
    dfDbaseFormatFull
    dfDbaseFormatShort
    dfDashDateAmerican
    dfDashDateAmerican2DY
    dfDashDateAsian
    dfDashDateAsian2DY
    dfDashDateEuropean
    dfDashDateEuropean2DY
    dfDashDateTimeAmerican
    dfDashDateTimeAsian
    dfDashDateTimeEuropean
    dfSlashDateAmerican
    dfSlashDateAmerican2DY
    dfSlashDateAsian
    dfSlashDateAsian2DY
    dfSlashDateEuropean
    dfSlashDateEuropean2DY
    dfSlashDateTimeAmerican
    dfSlashDateTimeAsian
    dfSlashDateTimeEuropean
    dfSpaceDateAmerican
    dfSpaceDateAmerican2DY
    dfSpaceDateAsian
    dfSpaceDateAsian2DY
    dfSpaceDateEuropean
    dfSpaceDateEuropean2DY
    dfNoSepDateAmerican
    dfNoSepDateAmerican2DY
    dfNoSepDateAsian
    dfNoSepDateAsian2DY
    dfNoSepDateEuropean
    dfNoSepDateEuropean2DY
    dfSysSepDateAmerican
    dfSysSepDateAsian
    dfSysSepDateEuropean
    dfGenealogyFull
    dfGenealogyLongFull
    dfGenealogyPart
    dfTextFormatFullAsian
End Enum

''' <summary>
''' Which week counts as the first of a year. The values are those of
''' System.Globalization.CalendarWeekRule, because DateStrings casts one to the other.
''' </summary>
Public Enum DSWeekRule As Integer
    wrFirstDayOfYear = 0
    wrFirstFullWeek = 1
    wrFirstFourDayWeek = 2
End Enum

''' <summary>
''' The first day of a week. The values are those of System.DayOfWeek, because DateStrings casts
''' one to the other.
''' </summary>
Public Enum DSFirstDayOfWeek As Integer
    fdMonday = 1
End Enum

''' <summary>
''' Where the day stands in a date whose layout does not say: not given, or first as in Europe.
''' </summary>
Public Enum DSDayPosition As Integer
    dpNotSpecified = 0
    dpFirstValueAsEurope = 1
End Enum
