' Pulls the data rows out of a table in a saved HTML page and rewrites each row as a
' pipe-separated list of key=value fields. A caller sets the file, the marker that starts the
' table, up to five row-separator strings, the header flag, the terminator phrase and the provider
' code, then calls GetTableRows. The page is cut at the marker, the piece holding the separators
' is split into rows, and each row's cell tags are rewritten as keys. Only provider code "GFZP"
' has rewrite rules, so any other code yields an empty list.
Option Explicit On
Friend Class CHTMLTableFinder
    Dim m_strFirstElementToFind As String = ""
    Dim m_bTableHasHeaderRow As Boolean = False
    ''' <summary>
    ''' Five slots, set through the default property with indexes 1 to 5. Unset slots stay Nothing
    ''' and are skipped wherever the array is read.
    ''' </summary>
    Dim m_astrRowsMustContain As String() = New String(4) {}
    Dim m_strFileName As String = ""
    Dim m_strProvider As String = ""
    ''' <summary>
    ''' Must be non-empty, because Contains with an empty string is always true and would end every
    ''' row at its first field.
    ''' </summary>
    Dim m_strTerminator As String = ""

    Friend Property ProviderCode() As String
        Get
            Return m_strProvider
        End Get
        Set(ByVal value As String)
            m_strProvider = value
        End Set
    End Property

    Friend Property TableHasHeaderRows() As Boolean
        Get
            Return m_bTableHasHeaderRow
        End Get
        Set(ByVal value As Boolean)
            m_bTableHasHeaderRow = value
        End Set
    End Property

    Friend Property FirstElementOfTable() As String
        Get
            Return m_strFirstElementToFind
        End Get
        Set(ByVal value As String)
            m_strFirstElementToFind = value
        End Set
    End Property

    ''' <summary>
    ''' Maps indexes 1 to 5 onto the 0-based array. When the index is out of range, Get returns
    ''' "Invalid element number" and Set does nothing.
    ''' </summary>
    Default Friend Property TRMustContain(ByVal ElementNumber As Integer) As String
        Get
            Dim strElement As String = "Invalid element number"
            If ElementNumber >= 1 And ElementNumber <= 5 Then
                strElement = m_astrRowsMustContain(ElementNumber - 1)
            End If
            Return strElement
        End Get
        Set(ByVal value As String)
            If ElementNumber >= 1 And ElementNumber <= 5 Then _
                m_astrRowsMustContain(ElementNumber - 1) = value
        End Set
    End Property

    Friend Property FileToParse() As String
        Get
            Return m_strFileName
        End Get
        Set(ByVal value As String)
            m_strFileName = value
        End Set
    End Property

    Friend Property TerminatorPhrase() As String
        Get
            Return m_strTerminator
        End Get
        Set(ByVal value As String)
            m_strTerminator = value
        End Set
    End Property

    ''' <summary>
    ''' A blank FileToParse gives an empty list. A missing file throws from the StreamReader
    ''' constructor, and nothing here catches it.
    ''' </summary>
    Friend Function GetTableRows() As List(Of String)
        Dim astrEventLine As String()
        Dim astrTempEventLine As String()
        Dim intRowsFinder As Integer
        Dim strElementToRemove As String
        Dim strEvents As List(Of String) = New List(Of String)
        Dim strTempCopy As String = ""
        Dim srReader As System.IO.StreamReader = Nothing
        Dim sbTempString As System.Text.StringBuilder = New Text.StringBuilder("")
        Dim intRowsArrayFinder As Integer
        Dim intFirstRowHasHeadings As Integer
        Dim blnCoordNegative As Boolean

        intRowsFinder = 0
        intFirstRowHasHeadings = 0
        intRowsArrayFinder = 0
        strElementToRemove = ""
        blnCoordNegative = False

        If m_strFileName.Trim > "" Then
            srReader = New System.IO.StreamReader(m_strFileName)
            sbTempString.Append(srReader.ReadToEnd)
            srReader.Close()
            srReader.Dispose()


            ' FirstElementOfTable must be non-empty, since StringBuilder.Replace throws
            ' ArgumentException for an empty search string. Any "|" already in the page also
            ' becomes a split point.
            sbTempString.Replace(m_strFirstElementToFind, "|")
            astrEventLine = sbTempString.ToString.Split(CChar("|"))

            ' For each separator in slot order, takes the first piece containing it, and stops
            ' once that piece lies past index 0. If nothing matches, piece 0 (the text before the
            ' first marker) is used.
            For Each strElementToRemove In m_astrRowsMustContain
                If strElementToRemove IsNot Nothing AndAlso strElementToRemove.Trim > "" Then
                    For intRowsFinder = 0 To astrEventLine.Length - 1
                        If astrEventLine(intRowsFinder).Contains(strElementToRemove) Then
                            intRowsArrayFinder = intRowsFinder
                            Exit For
                        End If
                    Next intRowsFinder
                End If
                If intRowsArrayFinder > 0 Then Exit For
            Next

            sbTempString.Length = 0
            sbTempString.Append(astrEventLine(intRowsArrayFinder))

            ' The separators become the row boundaries, so piece 0 is whatever precedes the first
            ' one; the header flag skips exactly that piece.
            For Each strElementToRemove In m_astrRowsMustContain
                If strElementToRemove IsNot Nothing AndAlso strElementToRemove.Trim > "" Then _
                    sbTempString.Replace(strElementToRemove, "|")
            Next strElementToRemove

            sbTempString.Replace("</tr>", "")

            astrEventLine = sbTempString.ToString.Split(CChar("|"))

            If m_bTableHasHeaderRow Then
                intFirstRowHasHeadings = 1
            Else
                intFirstRowHasHeadings = 0
            End If

            For intRowsFinder = intFirstRowHasHeadings To astrEventLine.Length - 1
                ' Only "GFZP" has a Case; other codes add nothing.
                Select Case m_strProvider
                    Case "GFZP"
                        sbTempString.Length = 0
                        sbTempString.Append(astrEventLine(intRowsFinder))
                        ' Order matters. The event-link opener must go before the "<td
                        ' align='left'>" replacement it begins with, and the centred cell must
                        ' become "<td>" before the status patterns can match. Bare "<td>" is
                        ' stripped only after those, and "</td>" becomes the field separator.
                        sbTempString.Replace("<td align='left'><a href='event.php?", "")
                        sbTempString.Replace("<td class='mag'>", "mag=")
                        sbTempString.Replace("<td class='depth'>", "depth=")
                        sbTempString.Replace("<td align='right'>", "coord=")
                        sbTempString.Replace("<td align='left'>", "place=")
                        sbTempString.Replace("</td>", "|")
                        sbTempString.Replace("<td align='center'>", "<td>")
                        sbTempString.Replace("<td><font style='color: green;'>", "status=")
                        sbTempString.Replace("<td><font style='color: green;'>", "status=")
                        sbTempString.Replace("<td><font style='color: red;'>", "status=")
                        sbTempString.Replace("</font>", "")
                        sbTempString.Replace("<td>", "")
                        sbTempString.Replace("</a>", "")
                        sbTempString.Replace(vbCrLf, "")
                        sbTempString.Replace(vbLf, "")
                        strTempCopy = sbTempString.ToString

                        astrTempEventLine = strTempCopy.Split(CChar("|"))
                        strTempCopy = ""

                        For Each strElementToRemove In astrTempEventLine
                            ' Alert-link fields are dropped. The terminator ends this row's scan,
                            ' but fields already collected are still kept.
                            If Not strElementToRemove.Trim.StartsWith("<a href='/data/alerts/") Then
                                If strElementToRemove.Contains(m_strTerminator) Then
                                    strElementToRemove = ""
                                    Exit For
                                Else
                                    ' Tested first, so the remainder of the event link,
                                    ' "query'>when", becomes "query|datetime=when".
                                    If strElementToRemove.Contains("'>") Then
                                        sbTempString.Length = 0
                                        sbTempString.Append(strElementToRemove.Trim)
                                        sbTempString.Replace("'>", "|datetime=")
                                        strTempCopy = strTempCopy & sbTempString.ToString & "|"
                                    ElseIf strElementToRemove.Trim > "" Then
                                        If strElementToRemove.Contains("coord=") Then
                                            ' A coordinate with N or S becomes lat=, anything else
                                            ' lon=. S, and any longitude without "&deg;E", gets a
                                            ' leading "-": "coord=12.3&deg;S" gives "lat=-12.3".
                                            If strElementToRemove.Contains("&deg;N") Or strElementToRemove.Contains("&deg;S") Then
                                                If strElementToRemove.Contains("&deg;N") Then
                                                    blnCoordNegative = False
                                                Else
                                                    blnCoordNegative = True
                                                End If
                                                sbTempString.Length = 0
                                                sbTempString.Append(strElementToRemove.Trim)
                                                sbTempString.Replace("coord=", "")
                                                sbTempString.Replace("&deg;N", "")
                                                sbTempString.Replace("&deg;S", "")
                                                ' blnCoordNegative is reassigned in both branches
                                                ' before use, so no value carries over from an
                                                ' earlier field.
                                                strTempCopy = strTempCopy & "lat=" & CStr(IIf(blnCoordNegative, "-", "")) & sbTempString.ToString.Trim & "|"

                                            Else
                                                If strElementToRemove.Contains("&deg;E") Then
                                                    blnCoordNegative = False
                                                Else
                                                    blnCoordNegative = True
                                                End If
                                                sbTempString.Length = 0
                                                sbTempString.Append(strElementToRemove.Trim)
                                                sbTempString.Replace("coord=", "")
                                                sbTempString.Replace("&deg;E", "")
                                                sbTempString.Replace("&deg;W", "")
                                                strTempCopy = strTempCopy & "lon=" & CStr(IIf(blnCoordNegative, "-", "")) & sbTempString.ToString.Trim & "|"
                                            End If
                                        ElseIf strElementToRemove.Contains(">MT<") Then
                                            strTempCopy = strTempCopy & "MT|"
                                        Else
                                            strTempCopy = strTempCopy & strElementToRemove.Trim & "|"
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        ' Drops the trailing "|". A row with no kept field leaves strTempCopy
                        ' empty, and Substring(0, -1) then throws ArgumentOutOfRangeException.
                        strEvents.Add(strTempCopy.Substring(0, strTempCopy.Length - 1))

                End Select
            Next
        End If

        Return strEvents
    End Function
End Class
