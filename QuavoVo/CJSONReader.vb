' Turns JSON earthquake-feed text into lists of pipe-delimited row strings. GetNZJSONRows works on
' the raw file text alone: it flattens the text with string replacements and reads fields by their
' position in each record. The other Get*Rows methods go through ReadJSONFile or ReadJSONString
' instead. These form a character-level parser that builds a JSONObjects tree, in which objects
' hold JSONPairs and a pair may hold nested objects in ValueObjects. Those methods then walk the
' tree into "name=value|name=value" rows. FileToParse must be set before any file-based method is
' called, while GetAUSTRows takes its text as an argument.
Option Explicit On
Imports System.IO
Imports System.Text

Public Class CJSONReader

   Private m_strFirstElementToFind As String = ""
   Private m_strFileName As String = ""
   Private m_strTerminator As String = ""
   ''' <summary>
   ''' When True, GetNZJSONRows adds only each record's public id and skips parsing the other
   ''' fields.
   ''' </summary>
   Private m_bReturnIDNumbersOnly As Boolean = False

   Public Property FirstElementToFind() As String
      Get
         Return m_strFirstElementToFind
      End Get
      Set(ByVal Value As String)
         m_strFirstElementToFind = Value
      End Set
   End Property

   ''' <summary>
   ''' Path read by GetNZJSONRows and ReadJSONFile. A blank or all-space value makes the first
   ''' return an empty list and the second return Nothing.
   ''' </summary>
   Public Property FileToParse() As String
      Get
         Return m_strFileName
      End Get
      Set(ByVal Value As String)
         m_strFileName = Value
      End Set
   End Property

   Public Property TerminatorPhrase() As String
      Get
         Return m_strTerminator
      End Get
      Set(ByVal Value As String)
         m_strTerminator = Value
      End Set
   End Property

   Public Property ReturnOnlyIDNumbers() As Boolean
      Get
         Return m_bReturnIDNumbersOnly
      End Get
      Set(ByVal Value As Boolean)
         m_bReturnIDNumbersOnly = Value
      End Set
   End Property

   ''' <summary>
   ''' Reads the whole of FileToParse and turns every record boundary into "|". It then strips
   ''' quotes, braces, brackets and fixed key prefixes, so each record becomes a comma-separated
   ''' "name:value" list, and picks fields by index. Each row is
   ''' publicid|origintime|latitude|longitude|magnitude|depth|status letter|agency, or just the id
   ''' when ReturnOnlyIDNumbers is set. Pieces that do not start with "id:quake" are dropped.
   ''' </summary>
   Public Function GetNZJSONRows() As List(Of String)

      Dim strRows As List(Of String) = New List(Of String)

      Dim strData As String
      Dim overallStream As StreamReader = Nothing
      Dim line As String
      Dim contents As StringBuilder = New StringBuilder("")
      Dim strArray() As String
      Dim strChildArray() As String
      Dim nStartPos, nEndPos As Integer

      nStartPos = 0
      nEndPos = 0
      Dim i As Integer = 0
      Dim strRecord As String = ""
      Dim bFoundName As Boolean = False
      Dim strField As String = ""
      Dim strPubID As String = ""
      Dim strLatitude As String = ""
      Dim strLongitude As String = ""
      Dim strOriginDate As String = ""
      Dim strDepth As String = ""
      Dim strMagnitude As String = ""
      Dim strQuakeType As String = ""
      Dim Summary As String = ""

      Dim strTempString As String = ""
      Dim strAgency As String = ""

      ' String comparison with "" is true for any non-blank name. A blank name skips all the work
      ' and an empty list is returned. A name with no file behind it throws from StreamReader.
      If m_strFileName.Trim() > "" Then
         'get the string that holds the records we need to read in
         overallStream = New StreamReader(m_strFileName)
         'read in whole file
         contents.Append(overallStream.ReadToEnd())
         'close the file
         overallStream.Close()
         'clear out the StreamReader class
         overallStream.Dispose()

         'replace everthing that causes a problem
         contents.Replace("}}]", "|")
         ' The boundary patterns become "|" before braces and brackets are removed further down.
         ' With the order reversed, nothing would be left to split records on.
         contents.Replace("},{", "|")
         contents.Replace(",""features"":[{", "|")
         ' With quotes gone, keys read like type:Feature, so the next three removals leave each
         ' record starting with its id field.
         contents.Replace("""", "")
         contents.Replace("type:Feature,", "")
         contents.Replace("geometry:{type:Point,", "")
         contents.Replace("geometry_name:origin_geom,", "")
         contents.Replace("properties:{", "")
         ' Shortens this agency value to three characters so it passes the length test further
         ' down.
         contents.Replace("WEL(GNS_Primary)", "wel")
         ' Removing brackets turns coordinates:[lon,lat,...] into plain comma fields, which is why
         ' longitude and latitude sit at indexes 1 and 2.
         contents.Replace("[", "")
         contents.Replace("]", "")
         contents.Replace("{", "")
         contents.Replace("}", "")

         strArray = contents.ToString().Split("|"c)

         For Each line In strArray
            If line.StartsWith("id:quake") Then

               strPubID = ""
               strLongitude = ""
               strLatitude = ""
               strOriginDate = ""
               strDepth = ""
               strMagnitude = ""
               strQuakeType = ""
               Summary = ""
               strTempString = ""
               strAgency = ""

               ' Expected field order is 0 id, 1 coordinates:longitude, 2 latitude, 3 publicid, 4
               ' origintime, 5 depth, 6 magnitude, 7 status. A record with too few fields throws
               ' IndexOutOfRangeException, and a different key order yields wrong values silently.
               strChildArray = line.Split(","c)

               'extract the pubic id number
               contents.Length = 0
               contents.Append(strChildArray(3))
               contents.Replace("publicid:", "")
               strPubID = contents.ToString()

               If m_bReturnIDNumbersOnly = False Then
                  'extract the longitude
                  contents.Length = 0
                  contents.Append(strChildArray(1))
                  contents.Replace("coordinates:", "")
                  ' Val reads the leading number and gives 0 for text it cannot read. For example,
                  ' "174.1234567" becomes "174.12346".
                  strLongitude = Format(Val(contents.ToString()), "0.00000")

                  'extract the latitude
                  strLatitude = Format(Val(strChildArray(2)), "0.00000")

                  'origin date
                  contents.Length = 0
                  contents.Append(strChildArray(4))
                  contents.Replace("origintime:", "")
                  contents.Replace(" ", "T")
                  ' Spaces become "T" and only the first 23 characters are kept, which fits a
                  ' yyyy-MM-ddTHH:mm:ss.fff stamp, then "Z" is added. A shorter value makes
                  ' Substring throw.
                  strOriginDate = contents.ToString().Substring(0, 23) & "Z"

                  'depth 
                  contents.Length = 0
                  contents.Append(strChildArray(5))
                  contents.Replace("depth:", "")
                  strDepth = Format(Val(contents.ToString()), "0.0")

                  'magnitude 
                  contents.Length = 0
                  contents.Append(strChildArray(6))
                  contents.Replace("magnitude:", "")
                  strMagnitude = Format(Val(contents.ToString()), "0.00")

                  'status  type
                  contents.Length = 0
                  contents.Append(strChildArray(7))
                  contents.Replace("status:", "")
                  ' Only the first letter of the status is kept, upper-cased, so "reviewed" gives
                  ' "R". An empty status throws.
                  strQuakeType = contents.ToString().Substring(0, 1).ToUpper()

                  'agency
                  contents.Length = 0
                  ' Agency is found by name rather than position. If several fields match, their
                  ' values run together, and any result not exactly three characters long,
                  ' including no match, falls back to "wel".
                  For Each strField In strChildArray
                     If strField.StartsWith("agency:") Then contents.Append(strField)
                  Next strField
                  contents.Replace("agency:", "")
                  If contents.ToString().Length <> 3 Then
                     strAgency = "wel"
                  Else
                     strAgency = contents.ToString()
                  End If

                  ' Row order differs from parse order: latitude comes before longitude here.
                  strRows.Add(strPubID & "|" & strOriginDate & "|" & strLatitude & "|" & strLongitude & "|" & strMagnitude & "|" & strDepth & "|" & strQuakeType & "|" & strAgency)
               Else
                  strRows.Add(strPubID)
               End If
            End If

         Next line

      End If

      Return strRows

   End Function

   ''' <summary>
   ''' Produces one row per top-level object from ReadJSONFile. Only pairs named "properties" or
   ''' "geometry", in any case, are used, and the pairs of the objects nested under them are joined
   ''' as name=value with "|". Other top-level pairs are ignored, and an empty list comes back when
   ''' ReadJSONFile gives Nothing.
   ''' </summary>
   Public Function GetUSGSRows() As List(Of String)

      Dim strRows As List(Of String) = New List(Of String)
      Dim jsonData As JSONObjects = New JSONObjects

      Dim strItemString As String = ""
      Dim strFullRowString As String = ""
      Dim bFoundFirstObject As Boolean = False

      jsonData = ReadJSONFile()

      If jsonData IsNot Nothing Then

         Dim jsonEnum As IEnumerator = jsonData.GetEnumerator()
         jsonEnum.Reset()
         Dim jsonObj As JSONObject
         While jsonEnum.MoveNext()
            jsonObj = CType(jsonEnum.Current, JSONObject)

            Dim pairsEnum As IEnumerator = jsonObj.Pairs.GetEnumerator()
            pairsEnum.Reset()
            Dim pair As JSONPair
            While pairsEnum.MoveNext()
               pair = CType(pairsEnum.Current, JSONPair)

               If pair.PairName.ToLower() = "properties" Or _
                  pair.PairName.ToLower() = "geometry" Then

                  Dim valueObjEnum As IEnumerator = pair.ValueObjects.GetEnumerator()
                  valueObjEnum.Reset()
                  While valueObjEnum.MoveNext()
                     Dim valObj As JSONObject = CType(valueObjEnum.Current, JSONObject)
                     Dim valObjPairs As IEnumerator = valObj.Pairs.GetEnumerator()
                     While valObjPairs.MoveNext()
                        Dim valObjPair As JSONPair = CType(valObjPairs.Current(), JSONPair)
                        strItemString = valObjPair.PairName & "=" & valObjPair.PairValue
                        ' The separator goes only between items, so a row never starts or ends
                        ' with "|".
                        If strFullRowString > "" Then strFullRowString = strFullRowString & "|"
                        strFullRowString &= strItemString
                     End While
                  End While
               End If
            End While

            ' An object with no matching pairs still adds an empty row, so row count equals object
            ' count.
            strRows.Add(strFullRowString)
            strFullRowString = ""
            pair = Nothing

         End While
         jsonObj = Nothing
      End If

      Return strRows

   End Function

   ''' <summary>
   ''' Same walk as GetUSGSRows, but names are trimmed before the comparison and both names and
   ''' values are trimmed in the row. The parser keeps spaces between a closing quote and the colon,
   ''' and spaces after the colon, so untrimmed rows would carry them.
   ''' </summary>
   Public Function GetEMSCRows() As List(Of String)

      Dim strRows As List(Of String) = New List(Of String)
      Dim jsonData As JSONObjects = New JSONObjects

      Dim strItemString As String = ""
      Dim strFullRowString As String = ""
      Dim bFoundFirstObject As Boolean = False

      jsonData = ReadJSONFile()

      If jsonData IsNot Nothing Then

         Dim jsonEnum As IEnumerator = jsonData.GetEnumerator()
         jsonEnum.Reset()
         Dim jsonObj As JSONObject
         While jsonEnum.MoveNext()
            jsonObj = CType(jsonEnum.Current, JSONObject)

            Dim pairsEnum As IEnumerator = jsonObj.Pairs.GetEnumerator()
            pairsEnum.Reset()
            Dim pair As JSONPair
            While pairsEnum.MoveNext()
               pair = CType(pairsEnum.Current, JSONPair)
               If pair.PairName.ToLower().Trim() = "properties" Or _
                     pair.PairName.ToLower().Trim() = "geometry" Then

                  Dim valueObjEnum As IEnumerator = pair.ValueObjects.GetEnumerator()
                  valueObjEnum.Reset()
                  While valueObjEnum.MoveNext()
                     Dim valObj As JSONObject = CType(valueObjEnum.Current, JSONObject)
                     Dim valObjPairs As IEnumerator = valObj.Pairs.GetEnumerator()
                     While valObjPairs.MoveNext()
                        Dim valObjPair As JSONPair = CType(valObjPairs.Current(), JSONPair)
                        strItemString = valObjPair.PairName.Trim() & "=" & valObjPair.PairValue.Trim()
                        If strFullRowString > "" Then strFullRowString = strFullRowString & "|"
                        strFullRowString &= strItemString
                     End While
                  End While
               End If
            End While

            strRows.Add(strFullRowString)
            strFullRowString = ""
            pair = Nothing

         End While
         jsonObj = Nothing
      End If

      Return strRows

   End Function

   ''' <summary>
   ''' One row per top-level object, built from that object's own pairs only. Objects nested in a
   ''' pair's ValueObjects are not visited, so such a pair gives "name=" followed only by whatever
   ''' loose text the parser stored on it.
   ''' </summary>
   Public Function GetNRCANRows() As List(Of String)

      Dim strRows As List(Of String) = New List(Of String)
      Dim jsonData As JSONObjects = New JSONObjects

      Dim strItemString As String = ""
      Dim strFullRowString As String = ""
      Dim bFoundFirstObject As Boolean = False

      jsonData = ReadJSONFile()

      If jsonData IsNot Nothing Then

         Dim jsonEnum As IEnumerator = jsonData.GetEnumerator()
         jsonEnum.Reset()
         Dim jsonObj As JSONObject
         While jsonEnum.MoveNext()
            jsonObj = CType(jsonEnum.Current, JSONObject)

            ' Reset at the top of each object so no row carries text from the previous one.
            strFullRowString = ""
            Dim pairsEnum As IEnumerator = jsonObj.Pairs.GetEnumerator()
            pairsEnum.Reset()
            Dim pair As JSONPair
            While pairsEnum.MoveNext()
               pair = CType(pairsEnum.Current, JSONPair)
               strItemString = pair.PairName & "=" & pair.PairValue
               If strFullRowString > "" Then strFullRowString = strFullRowString & "|"
               strFullRowString &= strItemString
            End While
            pair = Nothing
            strRows.Add(strFullRowString)

         End While
         jsonObj = Nothing
      End If

      Return strRows

   End Function

   ''' <summary>
   ''' Same as GetNRCANRows but parses the given string instead of FileToParse. ReadJSONString never
   ''' returns Nothing, so no check is needed here.
   ''' </summary>
   Public Function GetAUSTRows(ByVal JSONData As String) As List(Of String)

      Dim strRows As List(Of String) = New List(Of String)
      Dim objJSONData As JSONObjects = New JSONObjects

      Dim strItemString As String = ""
      Dim strFullRowString As String = ""
      Dim bFoundFirstObject As Boolean = False

      objJSONData = ReadJSONString(JSONData)

      Dim jsonEnum As IEnumerator = objJSONData.GetEnumerator()
      jsonEnum.Reset()
      Dim jsonObj As JSONObject
      While jsonEnum.MoveNext()
         jsonObj = CType(jsonEnum.Current, JSONObject)

         strFullRowString = ""
         Dim pairsEnum As IEnumerator = jsonObj.Pairs.GetEnumerator()
         pairsEnum.Reset()
         Dim pair As JSONPair
         While pairsEnum.MoveNext()
            pair = CType(pairsEnum.Current, JSONPair)
            strItemString = pair.PairName & "=" & pair.PairValue
            If strFullRowString > "" Then strFullRowString = strFullRowString & "|"
            strFullRowString &= strItemString
         End While
         pair = Nothing
         strRows.Add(strFullRowString)

      End While
      jsonObj = Nothing

      Return strRows

   End Function

   ''' <summary>
   ''' Character-by-character parser that stores everything as text. Objects are only recognised
   ''' after a "[" has been seen, so an outer "{" wrapper and anything before the first array are
   ''' skipped. Each "{" in the array creates a JSONObject with its first pair, and a "{" met where
   ''' a value is expected opens a nested object under the current pair's ValueObjects. objArrayIDs
   ''' holds key paths: slot 0 is "object|pair" and slot 1 is "object|pair|nestedObject".
   ''' nArrayCount is the nesting depth, and only depths 0 and 1 get characters stored.
   ''' </summary>
   Public Function ReadJSONString(ByVal JSONString As String) As JSONObjects

      Dim jsonData As JSONObjects = New JSONObjects
      Dim strIDs() As String
      Dim filestream As StringReader = Nothing
      Dim objJSONIDs As List(Of String) = New List(Of String)
      Dim objJSONGroupIDs As List(Of String) = New List(Of String)
      Dim objArrayIDs As List(Of String) = New List(Of String)
      Dim sChar As Char = Nothing
      Dim nCharVal As Integer = 0

      Dim bInArray As Boolean = False
      Dim bInObject As Boolean = False
      Dim bInName As Boolean = False
      Dim bInInnerArray As Boolean = False

      Dim strObjectID As String = ""
      Dim strArrayID As String = ""
      Dim strPairID As String = ""

      Dim nArrayCount As Integer = 0
      Dim bInString As Boolean = False
      Dim bLookingForName As Boolean = True

      'get the string that holds the records we need to read in
      filestream = New StringReader(JSONString)

      Do
         ' read characters to copy into the string from the file while there are any
         nCharVal = filestream.Read()
         ' StringReader.Read gives -1 at the end of the text, which ends the loop.
         If (nCharVal <= -1) Then Exit Do
         sChar = ChrW(nCharVal)

         Select Case sChar
            ' A second "[" marks an inner array such as coordinates, whose commas are then kept as
            ' value text instead of starting a new pair. Only one inner level is tracked, so a
            ' third "[" changes nothing.
            Case "["c
               'Note: we never collect arrays, we capture the object id and use it only
               If bInArray = False Then
                  ' now in array block
                  bInArray = True
               Else
                  bInInnerArray = True
               End If

            Case "]"c
               ' check to see if out of array block 
               If bInArray = True Then
                  ' end of array block
                  If bInInnerArray = True Then
                     bInInnerArray = False
                  Else
                     bInArray = False
                  End If
               End If

            ' For example, [{"a":1,"g":{"t":"P"}}] yields object O00001 with pair P00001 a=1 and
            ' pair P00002 named g. The ValueObjects of g hold their own object O00001 with pair
            ' P00001 t=P, since each collection numbers its keys separately.
            Case "{"c
               ' start of new object field
               If bInArray = True Then
                  If bLookingForName = False Then
                     ' new array inside the first array, collecting ID for later 
                     nArrayCount = nArrayCount + 1
                     Select Case nArrayCount
                        ' Adds the nested object under the pair being filled and stores its path
                        ' in slot 1, replacing any earlier nested path. Its first pair is created
                        ' at once with bLookingForName False, so the opening quote of its name
                        ' does not add a second pair.
                        Case 1
                           strIDs = objArrayIDs(0).Split("|"c)

                           strObjectID = jsonData.Item(strIDs(0)).Pairs.Item(strPairID).ValueObjects.Add()
                           If objArrayIDs.Count = 2 Then
                              objArrayIDs(1) = strIDs(0) & "|" & strPairID & "|" & strObjectID
                           Else
                              objArrayIDs.Add(strIDs(0) & "|" & strPairID & "|" & strObjectID)
                           End If

                           'drill down a level
                           strPairID = jsonData.Item(strIDs(0)).Pairs.Item(strPairID).ValueObjects.Item(strObjectID).Pairs.Add
                           bInName = True
                           bLookingForName = False
                        ' Second-level nesting only records a path. No name or value characters
                        ' are stored at this depth.
                        Case 2
                           strIDs = objArrayIDs(1).Split("|"c)
                           strObjectID = jsonData.Item(strIDs(0)).Pairs.Item(strIDs(1)).ValueObjects.Item(strIDs(2)).Pairs.Item(strPairID).ValueObjects.Add
                           If objArrayIDs.Count = 3 Then
                              objArrayIDs(2) = strIDs(0) & "|" & strPairID & "|" & strObjectID
                           Else
                              objArrayIDs.Add(strIDs(0) & "|" & strPairID & "|" & strObjectID)
                           End If
                        Case Else
                           ' only handle one deep of array levels
                           System.Diagnostics.Debugger.Break()
                     End Select

                  ElseIf bInObject = True And bInInnerArray = False Then
                     ' in target group and object field already, but new object field
                     nArrayCount = nArrayCount + 1
                  ElseIf bInObject = True And bInInnerArray = True Then
                     System.Diagnostics.Debugger.Break()
                  Else
                     objArrayIDs.Clear()
                     bInObject = True
                     ' Slot 0 is reset to this object and its first pair. bLookingForName is False
                     ' for the same reason as in the nested case.
                     strObjectID = jsonData.Add()
                     strPairID = jsonData.Item(strObjectID).Pairs.Add()
                     objArrayIDs.Add(strObjectID & "|" & strPairID)
                     bInName = True
                     bLookingForName = False
                  End If

               End If

            Case "}"c
               ' end of object field
               If nArrayCount > 0 Then
                  ' Closing a nested object reads its stored path and restores the outer object
                  ' and pair keys before the depth drops. Back at depth 0, the list is cut back to
                  ' slot 0 alone.
                  strIDs = objArrayIDs(nArrayCount).Split("|"c)
                  strObjectID = strIDs(0)
                  strPairID = strIDs(1)
                  nArrayCount = nArrayCount - 1
                  If nArrayCount = 0 Then
                     objArrayIDs.Clear()
                     objArrayIDs.Add(strObjectID & "|" & strPairID)
                  End If
                  bInName = False
               Else
                  ' Leaving object mode means characters between objects are ignored until the
                  ' next "{".
                  bInObject = False
                  strObjectID = ""
                  strPairID = ""
                  bLookingForName = True
               End If

            Case Else
               If bInObject = True Then

                  ' Quote characters are never stored, so a string value and a number look the
                  ' same in PairValue.
                  If nCharVal = 34 Then  'look for quotes for names or values

                     If bInString = True Then
                        bInString = False
                     Else
                        ' An opening quote while a name is expected starts a new pair at the
                        ' current depth. All other quotes only toggle bInString.
                        If bLookingForName = True Then
                           Select Case nArrayCount
                              Case 0
                                 strPairID = jsonData.Item(strObjectID).Pairs.Add()
                              Case 1
                                 strIDs = objArrayIDs(nArrayCount).Split("|"c)
                                 strPairID = jsonData.Item(strIDs(0)).Pairs.Item(strIDs(1)).ValueObjects.Item(strIDs(2)).Pairs.Add()
                                 bInName = True
                                 bLookingForName = False

                              Case 2
                                 If System.Diagnostics.Debugger.IsAttached Then System.Diagnostics.Debugger.Break()
                              Case Else
                                 ' only handle one deep of array levels
                                 System.Diagnostics.Debugger.Break()
                           End Select
                           bInName = True
                           bLookingForName = False
                        End If
                        bInString = True
                     End If

                  ElseIf bInName = True Then
                     ' Characters after the closing quote of a name, such as spaces, are kept in
                     ' the name up to the colon.
                     If nCharVal = 58 Then    ' the name/value seperator character
                        bInName = False
                     Else
                        Select Case nArrayCount
                           Case 0
                              jsonData.Item(strObjectID).Pairs.Item(strPairID).AddToName(sChar)

                           Case 1
                              strIDs = objArrayIDs(nArrayCount).Split("|"c)
                              jsonData.Item(strIDs(0)).Pairs.Item(strIDs(1)).ValueObjects.Item(strIDs(2)).Pairs.Item(strPairID).AddToName(sChar)
                        End Select
                     End If

                  Else
                     ' A comma outside strings and inner arrays ends the value, and the next
                     ' opening quote then starts a new pair.
                     If nCharVal = 44 And bInString = False And bInInnerArray = False Then
                        ' seperator for a new Pair name in this object (fetch a new pair ID)
                        bInName = True
                        bLookingForName = True
                     Else
                        'take care of unreadable characters here
                        Select Case sChar
                           ' Inside a string a comma is stored as "." and an apostrophe as
                           ' ChrW(146), so commas in stored values come only from inner arrays.
                           Case ","c
                              If bInInnerArray = False Then sChar = "."c
                           Case "'"c
                              sChar = ChrW(146)
                        End Select

                        Select Case nArrayCount
                           Case 0
                              jsonData.Item(strObjectID).Pairs.Item(strPairID).AddToValue(sChar)

                           Case 1
                              strIDs = objArrayIDs(nArrayCount).Split("|"c)
                              jsonData.Item(strIDs(0)).Pairs.Item(strIDs(1)).ValueObjects.Item(strIDs(2)).Pairs.Item(strPairID).AddToValue(sChar)
                        End Select
                     End If
                  End If
               End If
         End Select

      Loop

      Return jsonData

   End Function

   ''' <summary>
   ''' Reads FileToParse whole and hands the text to ReadJSONString. It returns Nothing when the
   ''' name is blank or the file does not exist, which the file-based Get*Rows methods test for.
   ''' </summary>
   Public Function ReadJSONFile() As JSONObjects

      Dim jsonData As JSONObjects = Nothing
      Dim filestream As StreamReader = Nothing
      Dim objJSONIDs As List(Of String) = New List(Of String)
      Dim sChar As Char = Nothing
      Dim contents As String = ""

      Dim bInArray As Boolean = False
      Dim bInObject As Boolean = False
      Dim bInName As Boolean = False

      Dim strJSONString As String = ""

      If m_strFileName.Trim() > "" Then
         If My.Computer.FileSystem.FileExists(m_strFileName) = True Then
            jsonData = New JSONObjects

            'get the string that holds the records we need to read in
            filestream = New StreamReader(m_strFileName)
            'read in whole file
            contents = filestream.ReadToEnd()
            'close the file
            filestream.Close()
            'clear out the StreamReader class
            filestream.Dispose()

            jsonData = ReadJSONString(contents)

         End If
      End If

      Return jsonData

   End Function

   ''' <summary>
   ''' Expects a 13-digit millisecond timestamp. The first ten digits are seconds from the Unix
   ''' epoch in UTC, and the last three are appended unchanged as the fraction, so "1473644044123"
   ''' gives second 1473644044 followed by ".123Z". Any other length returns a fixed far-future
   ''' stamp instead of throwing.
   ''' </summary>
   Public Function ConvertFromUnixTimestamp(ByVal timestamp As String) As String

      ' example 1473644044
      Dim unixEpoch As DateTime = New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)
      Dim seconds As Double = 0
      Dim returnDate As String = ""

      If timestamp.Length = 13 Then
         seconds = Val(timestamp.Substring(0, 10))
         returnDate = unixEpoch.AddSeconds(seconds).ToString("yyyy-MM-ddTHH:mm:ss") & "." & timestamp.Substring(10) & "Z"
      Else
         returnDate = "2999-12-31T23:59:59.999Z"
      End If

      Return returnDate

   End Function

End Class
