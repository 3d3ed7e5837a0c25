' Turns a KML file into one compact text row per record for the provider set on the reader. A
' caller sets FileToParse, FirstElementToFind and ProviderCode, then calls GetKMLRows. The file is
' read whole and flattened onto one line, then cut into records at each occurrence of the start
' element. Each record is rewritten into name=value pairs separated by pipes. Only the NEWZ
' provider code has a rewrite, so any other code returns an empty list.
Imports QVSDataClass.CCommonDatabase
Imports System.IO
Imports System.Text
Imports ICSharpCode.SharpZipLib.Zip

Class CKMLReader

    ''' <summary>
    ''' Literal text that marks the start of each record; it must not be empty, because
    ''' StringBuilder.Replace rejects an empty search string.
    ''' </summary>
    Private m_strFirstElementToFind As String = ""
    Private m_strFileName As String = ""
    Private m_strProvider As String = ""
    Private m_strTerminator As String = ""

    Friend Property ProviderCode() As String
        Get
            Return m_strProvider
        End Get
        Set(ByVal Value As String)
            m_strProvider = Value
        End Set
    End Property

    Friend Property FirstElementToFind() As String
        Get
            Return m_strFirstElementToFind
        End Get
        Set(ByVal Value As String)
            m_strFirstElementToFind = Value
        End Set
    End Property

    Friend Property FileToParse() As String
        Get
            Return m_strFileName
        End Get
        Set(ByVal Value As String)
            m_strFileName = Value
        End Set
    End Property

    Friend Property TerminatorPhrase() As String
        Get
            Return m_strTerminator
        End Get
        Set(ByVal Value As String)
            m_strTerminator = Value
        End Set
    End Property

    Friend Function GetKMLRows() As List(Of String)
        Dim listKML As New List(Of String)
        Dim aryRows() As String
        Dim reader As System.IO.StreamReader = Nothing
        Dim sbText As New StringBuilder("")
        Dim intPos As Integer = 0
        Dim intStart As Integer = 0
        Dim intCount As Integer = 0
        Dim strBuffer As String = ""
        Dim strTmp As String = ""
        Dim blnRecordStarted As Boolean = False


        ' A blank file name gives an empty list without touching the disk; a missing file makes
        ' the StreamReader constructor throw.
        If m_strFileName.Trim > "" Then

            reader = New System.IO.StreamReader(m_strFileName)
            sbText.Append(reader.ReadToEnd())
            reader.Close()
            reader.Dispose()

                ' Delimit the lines on the CR's and split into the Events
                ' ---------------------------------------------------------
            sbText.Replace(vbCrLf, "")
            ' CRLF pairs go first, so any bare LF left afterwards is also removed; lines are
            ' joined with no separator between them.
            sbText.Replace(vbLf, "")
            sbText.Replace("</Folder>", "")
            sbText.Replace("</Document>", "")
            sbText.Replace("</kml>", "")
                ' ---------------------------------------------------------


            'Convert KML fields into more suitable delimters for reading. 
            ' ------------------------------------------------------------
            sbText.Replace(m_strFirstElementToFind, "|") 'Record start
            ' ------------------------------------------------------------
                
            aryRows = sbText.ToString.Split("|"c) 'the objects start with the harvested tag for this provider

            ' Index 0 holds the text before the first start element and is skipped; a pipe already
            ' present in the file also splits records here.
            For intPos = 1 To aryRows.Length - 1

                Select Case m_strProvider

                    Case "NEWZ"
                        sbText.Length = 0
                        sbText.Append(aryRows(intPos).Trim)
                        ' ------------------------------------------------------------------
                        sbText.Replace("<styleUrl>#earthquake</styleUrl>", "")
                        sbText.Replace("<ExtendedData>", "")
                        sbText.Replace("</ExtendedData>", "")
                        ' Order matters: the opening Data text is removed before
                        ' quote-plus-bracket becomes an equals sign. A Data element named depth
                        ' holding 19 ends as depth=19 followed by a pipe once the closing value
                        ' tag is replaced.
                        sbText.Replace("<Data name=""", "")
                        sbText.Replace("</Data>", "")
                        sbText.Replace("<value>", "")
                        sbText.Replace(""">", "=")
                        sbText.Replace("<name>Magnitude ", "Magnitude=")
                        sbText.Replace("<open ", "")
                        sbText.Replace("<Point>", "")
                        '<coordinates>174.799,-41.383,-19 </coordinates>
                        sbText.Replace("</Point>", "")
                        sbText.Replace("</Placemark>", "")
                        ' Coordinates get no trailing pipe because their closing tag is removed
                        ' outright, and they keep their commas, so 174.799,-41.383,-19 ends as
                        ' coordinates=174.799,-41.383,-19.
                        sbText.Replace("<coordinates>", "coordinates=")
                        sbText.Replace("</coordinates>", "")
                        sbText.Replace("</value>", "|")
                        sbText.Replace("</name>", "|")
                        ' Spaces and quotes are removed only after the magnitude name is
                        ' rewritten, and the long schema text on the next step is matched in this
                        ' compacted form, so these steps must stay ahead of it.
                        sbText.Replace(" ", "")
                        sbText.Replace("""", "")
                        sbText.Replace("ns5:type=ns6:booleanxmlns:ns5=http://www.w3.org/2001/XMLSchema-instancexmlns:ns6=http://www.w3.org/2001/XMLSchema=true", "")
                        sbText.Replace("</open>", "")


                        ' A record ends as one string such as
                        ' Magnitude=4.2|depth=19|coordinates=..., and rows keep the order of the
                        ' file.
                        listKML.Add(sbText.ToString)

                End Select

            Next
        End If

        Return listKML

    End Function
End Class
