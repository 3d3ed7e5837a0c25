Option Explicit On

Imports System.Net
Imports System.IO
Imports System.Text

''' <summary>
''' Fetches a web page and reads cell values from the first HTML table on it.
''' </summary>
Friend Class CHTTPPageParser

    Friend Function GetHTMLTableValues(ByVal HTTPAddress As String) As List(Of String)
        Return GHTV(HTTPAddress, "", False)
    End Function

    Friend Function GetHTMLTableValues(ByVal HTTPAddress As String, ByVal SearchExpression As String) As List(Of String)
        Return GHTV(HTTPAddress, SearchExpression, False)
    End Function

    Friend Function GetHTMLTableValues(ByVal HTTPAddress As String, ByVal SearchExpression As String, ByVal ReturnRowsNotColumns As Boolean) As List(Of String)
        Return GHTV(HTTPAddress, SearchExpression, ReturnRowsNotColumns)
    End Function

    Private Function GHTV(ByVal WebAddress As String, ByVal SearchFor As String, ByVal ReturnRow As Boolean) As List(Of String)
        Dim lstProduced As New List(Of String)

        Dim iPos As Integer
        Dim strResponse As String
        Dim arrLines(), arrColumns() As String
        Dim strLine As String, strColumn As String, strSrchFor As String, strChr As Char
        Dim strTableData As StringBuilder

        Dim strURL As String = WebAddress
        ' The request is created outside the Try, so a malformed address throws to the caller
        ' instead of showing the message box.
        Dim objRequestInfo As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(strURL)

        strResponse = ""                ' a string variable To store the contents of the response 

        strTableData = New StringBuilder("")
        ' Any "|" already in the page text also splits, so table text containing it is cut into
        ' extra pieces.
        strChr = "|"                    ' use this to split on
        iPos = 0

        Try
            ' Execute the WEB REQUEST
            Using objResponse As System.Net.HttpWebResponse = objRequestInfo.GetResponse
                ' read the response received from the WEB SERVER
                Using sr As StreamReader = New StreamReader(objResponse.GetResponseStream)
                    ' read the contents of the response stream
                    strResponse = sr.ReadToEnd()
                End Using
            End Using
            If strResponse > "" Then
                ' See if we can extract TABLE contents
                iPos = InStr(strResponse, "<table")
                If iPos > 0 Then
                    ' If no ">" follows, Substring throws and the error ends up in the Catch with
                    ' an empty list.
                    Do
                        iPos += 1
                    Loop Until strResponse.Substring(iPos, 1) = ">"
                    ' At this point, we have a string that consists of TABLE ROW data
                    strTableData.Append(strResponse.Substring(iPos + 1))
                    ' Replace any INSTANCES of ENDTABLE with the CHARACTER OF THE SPLITTER
                    strTableData.Replace("</table>", strChr)
                    ' Only the text before the first splitter, meaning the first table, is parsed.
                    ' Row and cell tag matches are also case-sensitive.
                    arrLines = strTableData.ToString.Split(strChr)
                    strTableData.Length = 0
                    strTableData.Append(arrLines(0))    ' Put the OTHER stuff back into the stringbuilder
                    If arrLines.Length > 1 Then
                        strResponse = arrLines(1)       ' Put the rest of the page back into a variable
                    Else
                        strResponse = ""
                    End If

                    ' AT this point, starting the splitting of TABLE Rows into Columns
                    strTableData.Replace("</tr>", strChr)
                    arrLines = strTableData.ToString.Split(strChr)
                    For Each strLine In arrLines
                        strTableData.Length = 0         ' Clear BUFFER
                        strTableData.Append(strLine)    ' Put ROW string into BUFFER
                        ' Pieces with no "</td>" are skipped, such as header rows that use only th
                        ' cells and the text after the last row.
                        If strTableData.ToString.Contains("</td>") Then
                            strTableData.Replace("</td>", strChr)   ' SPLIT THE ROW by COLUMNS
                            strTableData.Replace("<tr", "")         ' Remove the start row TAG
                            If SearchFor > "" Then
                                ' Split up the row into columns
                                arrColumns = strTableData.ToString.Split(strChr)    ' SPLIT THE ROW into COLUMNS
                                For Each strSrchFor In arrColumns
                                    ' Is the TEXT IN THE COlUMN we want
                                    If strSrchFor.Contains(SearchFor) Then
                                        ' then extract and store that VALUE in the list of results
                                        iPos = InStr(strSrchFor, "<td")
                                        iPos = InStr(If(iPos > 0, iPos, 1), strSrchFor, ">")
                                        ' InStr's 1-based position used as a 0-based start keeps
                                        ' the text after the cell tag's ">". For `<td class="m">5.2`
                                        ' that gives "5.2". With no ">", the whole piece is kept.
                                        lstProduced.Add(strSrchFor.Substring(iPos))
                                    End If
                                Next strSrchFor
                            Else
                                '  If the subroutine call specifies NO search condition then
                                ' Split up the row into columns
                                arrColumns = strTableData.ToString.Split(strChr)    ' SPLIT THE ROW into COLUMNS
                                For Each strColumn In arrColumns
                                Next strColumn
                            End If
                        End If
                    Next strLine
                End If
            End If
        Catch ex As Exception
            ' Any failure shows a message and returns the values gathered so far, which may be
            ' none.
            MessageBox.Show("Error: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The list is never Nothing.
        Return lstProduced
    End Function

    ' -----------------------------------------------------------------------------------------------------

End Class
