' Collects date text, turns each readable value into an OLE Automation date number, and later
' returns the stored dates in chronological order as formatted strings. Add and AddUnique both
' feed the same private list. ReturnSortedDates sorts that list in place and formats every entry,
' so any number of adds may come before it, and the list stays sorted afterward. Text that cannot
' be read as a date is dropped without raising an error.
Imports QVSDataClass
Public Class dsDateSorter
    'A class used to sort dates.  The output from this class is a List(Of String) which can be accessed via a returned value from the ReturnSortedDates method.
    Private listCollection As List(Of Double)

    Public Sub New()
        listCollection = New List(Of Double)
    End Sub

    Public Sub [Add](ByVal DateText As String, ByVal KindOfDate As DateTimeKind)
        Dim wrk As DateTime
        Dim DateValue As Double = 0
        Try
            ' CDate reads the text using the current culture. SpecifyKind only tags the value, and
            ' ToOADate keeps just the clock reading, so the kind passed in does not change the
            ' number stored.
            wrk = DateTime.SpecifyKind(CDate(DateText), KindOfDate)
            DateValue = wrk.ToOADate
        Catch ex As Exception
            DateValue = Double.NaN
        End Try
        ' NaN marks a failed parse, so only text that could not be read is left out.
        If Not Double.IsNaN(DateValue) Then
            listCollection.Add(DateValue)
        End If
    End Sub

    Public Sub AddUnique(ByVal DateText As String, ByVal KindOfDate As DateTimeKind)
        'Adds only one copy of a DateText even though it may occur many times.
        Dim wrk As DateTime
        Dim DateValue As Double = 0
        Try
            wrk = DateTime.SpecifyKind(CDate(DateText), KindOfDate)
            DateValue = wrk.ToOADate
        Catch ex As Exception
            DateValue = Double.NaN
        End Try
        If Not Double.IsNaN(DateValue) Then
            ' Duplicates are matched by exact number, so the same day at different times, such as
            ' 43831 and 43831.5, are both kept.
            If Not listCollection.Contains(DateValue) Then
                listCollection.Add(DateValue)
            End If
        End If
    End Sub

    Public Function Count() As Long

        Count = listCollection.Count

    End Function

    Public Function ReturnSortedDates(DateReturnFormat As DSDateFormatEnum) As List(Of String)
        'Returns a list of strings which are formatted according to the new format
        Dim wrk As DateTime
        Dim ReturnList As New List(Of String)
        ' This default is used when the enum value matches none of the cases below.
        Dim FormatString As String = "dd MMM yyyy"

        Select Case DateReturnFormat
            Case DSDateFormatEnum.dfDashDateAmerican
                FormatString = "MM-dd-yyyy"
            Case DSDateFormatEnum.dfDashDateAmerican2DY
                FormatString = "MM-dd-yy"
            Case DSDateFormatEnum.dfDashDateAsian
                FormatString = "yyyy-MM-dd"
            Case DSDateFormatEnum.dfDashDateAsian2DY
                FormatString = "yy-MM-dd"
            Case DSDateFormatEnum.dfDashDateEuropean
                FormatString = "dd-MM-yyyy"
            Case DSDateFormatEnum.dfDashDateEuropean2DY
                FormatString = "dd-MM-yy"
            Case DSDateFormatEnum.dfGenealogyFull
                FormatString = "dd MMM yyyy"
            Case DSDateFormatEnum.dfGenealogyLongFull
                FormatString = "dd MMMM yyyy"
            Case DSDateFormatEnum.dfGenealogyPart
                FormatString = "MMM yyyy"
            Case DSDateFormatEnum.dfNoSepDateAmerican
                FormatString = "MMddyyyy"
            Case DSDateFormatEnum.dfNoSepDateAmerican2DY
                FormatString = "MMddyy"
            Case DSDateFormatEnum.dfNoSepDateAsian
                FormatString = "yyyyMMdd"
            Case DSDateFormatEnum.dfNoSepDateAsian2DY
                FormatString = "yyMMdd"
            Case DSDateFormatEnum.dfNoSepDateEuropean
                FormatString = "ddMMyyyy"
            Case DSDateFormatEnum.dfNoSepDateEuropean2DY
                FormatString = "ddMMyy"
            Case DSDateFormatEnum.dfSlashDateAmerican
                ' In a custom format the slash stands for the current culture's date separator, so
                ' the output may show a different character.
                FormatString = "MM/dd/yyyy"
            Case DSDateFormatEnum.dfSlashDateAmerican2DY
                FormatString = "MM/dd/yy"
            Case DSDateFormatEnum.dfSlashDateAsian
                FormatString = "yyyy/MM/dd"
            Case DSDateFormatEnum.dfSlashDateAsian2DY
                FormatString = "yy/MM/dd"
            Case DSDateFormatEnum.dfSlashDateEuropean
                FormatString = "dd/MM/yyyy"
            Case DSDateFormatEnum.dfSlashDateEuropean2DY
                FormatString = "dd/MM/yy"
            Case DSDateFormatEnum.dfSpaceDateAmerican
                FormatString = "MM dd yyyy"
            Case DSDateFormatEnum.dfSpaceDateAmerican2DY
                FormatString = "MM dd yy"
            Case DSDateFormatEnum.dfSpaceDateAsian
                FormatString = "yyyy MM dd"
            Case DSDateFormatEnum.dfSpaceDateAsian2DY
                FormatString = "yy MM dd"
            Case DSDateFormatEnum.dfSpaceDateEuropean
                FormatString = "dd MM yyyy"
            Case DSDateFormatEnum.dfSpaceDateEuropean2DY
                FormatString = "dd MM yy"
        End Select
        ' Sorts the stored list itself rather than a copy, so later calls and later adds start
        ' from the sorted order.
        listCollection.Sort()

        For Each TickAsDouble As Double In listCollection
            wrk = DateTime.SpecifyKind(DateTime.FromOADate(TickAsDouble), DateTimeKind.Utc)
            ' Month names from MMM and MMMM also come from the current culture.
            ReturnList.Add(wrk.ToString(FormatString))
        Next
        Return ReturnList
    End Function
End Class
