''' <summary>
''' Formats a DateTime's calendar date as zero-padded year, month and day text, either
''' dash-separated or packed together.
''' </summary>
Public Class CGeoNetXML

    Private Sub GetANZFile()
        Dim strEventID As String = ""
        Dim strUpdateDate As String = ""
        Dim strPatch As String = ""
        Dim blnUpdateDateValid As Boolean = False
        Dim strprefID As String = ""
        Dim strOrigin As String = ""
        Dim strMethodID As String = ""
        Dim strModifID As String = ""
        Dim strMagID As String = ""

        Dim strObject As String
        Dim strOriginator As String = ""
        Dim strEventDate As String
        Dim strLatitude As String = ""

        strObject = ""
        strEventDate = ""
    End Sub

    ''' <summary>
    ''' Packed False gives the yyyy-MM-dd layout and True gives yyyyMMdd, so month 3 becomes 03 and
    ''' year 987 becomes 0987. Only the date parts are read, with no time-zone conversion.
    ''' </summary>
    Private Function FormatDateValue(ByVal DateToFormat As DateTime, ByVal Packed As Boolean) As String
        Dim strDate As String = ""
        If Packed = False Then
            strDate = Format(Year(DateToFormat), "0000") & "-" &
                      Format(Month(DateToFormat), "00") & "-" &
                      Format(Day(DateToFormat), "00")
        Else
            strDate = Format(Year(DateToFormat), "0000") &
                      Format(Month(DateToFormat), "00") &
                      Format(Day(DateToFormat), "00")
        End If

        Return strDate
    End Function
End Class
