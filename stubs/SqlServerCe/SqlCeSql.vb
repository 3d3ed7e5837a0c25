' Part of the stand-in for System.Data.SqlServerCe (SQL Server Compact 4.0): reads the SQL CE
' connection string and adapts the SQL CE dialect the callers send to what SQLite reads the same
' way. The callers' SQL stays as written; only the text handed to SQLite changes.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend Module SqlCeSql

    Private Const RX As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private Const NameRx As String = "(?:\[[^\]]+\]|""[^""]+""|\w+)"

    ' SQL CE's INFORMATION_SCHEMA views, read from SQLite's catalogue. Names compare without
    ' regard to case, as in SQL CE.
    Private Const InfoTables As String =
        "(SELECT NULL AS TABLE_CATALOG, NULL AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, 'TABLE' AS TABLE_TYPE, " &
        "NULL AS TABLE_GUID, NULL AS DESCRIPTION, NULL AS TABLE_PROPID, NULL AS DATE_CREATED, NULL AS DATE_MODIFIED " &
        "FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite!_%' ESCAPE '!')"
    Private Const InfoColumns As String =
        "(SELECT NULL AS TABLE_CATALOG, NULL AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, " &
        "p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.""notnull"" = 0 THEN 'YES' ELSE 'NO' END AS IS_NULLABLE, " &
        "lower(p.type) AS DATA_TYPE FROM sqlite_master AS m JOIN pragma_table_info(m.name) AS p " &
        "WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite!_%' ESCAPE '!')"

    Sub New()
        SqliteFunction.RegisterFunction(GetType(GetDateFunction))
        SqliteFunction.RegisterFunction(GetType(ConvertFunction))
    End Sub

    ' The file named by Data Source. SQL CE's other keys (Password, Encrypt Database, Max
    ' Database Size, Max Buffer Size, Persist Security Info) mean nothing to an SQLite file and
    ' are dropped: Mono.Data.Sqlite would take Password='' as an encryption key and fail.
    Friend Function FilePath(ByVal connectionString As String) As String
        Dim result As String = ""
        For Each part As String In If(connectionString, "").Split(";"c)
            Dim eq As Integer = part.IndexOf("="c)
            If eq > 0 AndAlso part.Substring(0, eq).Replace(" ", "").Trim().Equals("DataSource", StringComparison.OrdinalIgnoreCase) Then
                result = part.Substring(eq + 1).Trim().Trim(""""c, "'"c)
            End If
        Next
        If Path.DirectorySeparatorChar <> "\"c Then result = MatchCase(result.Replace("\"c, "/"c))
        Return result
    End Function

    ' Windows finds a file whatever the case of its name (the code names QDCData.sdf and
    ' qdcdata.sdf); SQLite's own open on Linux does not, so each part of the path takes the
    ' case of what is on disk.
    Private Function MatchCase(ByVal p As String) As String
        If p = "" OrElse File.Exists(p) OrElse Directory.Exists(p) Then Return p
        Dim cur As String = If(p.StartsWith("/"), "/", "")
        For Each part As String In p.Split("/"c)
            If part = "" Then Continue For
            Dim candidate As String = Path.Combine(cur, part)
            Dim folder As String = If(cur = "", ".", cur)
            If Not File.Exists(candidate) AndAlso Not Directory.Exists(candidate) AndAlso Directory.Exists(folder) Then
                For Each entry As String In Directory.GetFileSystemEntries(folder)
                    If Path.GetFileName(entry).Equals(part, StringComparison.OrdinalIgnoreCase) Then
                        candidate = Path.Combine(cur, Path.GetFileName(entry))
                        Exit For
                    End If
                Next
            End If
            cur = candidate
        Next
        Return cur
    End Function

    ' Marks each character that lies inside a '…' literal or a [ ] / " " quoted name.
    Private Function Quoted(ByVal s As String) As Boolean()
        Dim q(s.Length) As Boolean
        Dim close As Char = Nothing
        For i As Integer = 0 To s.Length - 1
            Dim c As Char = s(i)
            If close = Nothing Then
                If c = "'"c Then
                    close = "'"c
                ElseIf c = "["c Then
                    close = "]"c
                ElseIf c = """"c Then
                    close = """"c
                End If
                q(i) = close <> Nothing
            Else
                q(i) = True
                If c = close Then
                    If close = "'"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "'"c Then
                        i += 1
                        q(i) = True
                    Else
                        close = Nothing
                    End If
                End If
            End If
        Next
        Return q
    End Function

    ' Replaces the matches of a pattern that start outside any literal or quoted name.
    Private Function ReplaceCode(ByVal s As String, ByVal pattern As String, ByVal replacement As MatchEvaluator) As String
        Dim q As Boolean() = Quoted(s)
        Return Regex.Replace(s, pattern, Function(m As Match) If(q(m.Index), m.Value, replacement(m)), RX)
    End Function

    ' Splits at the commas that stand at bracket depth 0, outside literals.
    Private Function SplitTop(ByVal s As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim q As Boolean() = Quoted(s)
        Dim depth As Integer = 0
        Dim start As Integer = 0
        For i As Integer = 0 To s.Length - 1
            If q(i) Then Continue For
            Select Case s(i)
                Case "("c : depth += 1
                Case ")"c : depth -= 1
                Case ","c
                    If depth = 0 Then
                        parts.Add(s.Substring(start, i - start))
                        start = i + 1
                    End If
            End Select
        Next
        parts.Add(s.Substring(start))
        Return parts
    End Function

    Private Function Bare(ByVal name As String) As String
        Return name.Trim().Trim("["c, "]"c, """"c).ToLowerInvariant()
    End Function

    ' The text handed to SQLite for one SQL CE command. changesRows tells whether SQL CE would
    ' count changed rows (INSERT, UPDATE, DELETE) rather than answer -1.
    Friend Function Translate(ByVal sql As String, ByVal cn As SqliteConnection, ByRef changesRows As Boolean) As String
        Dim s As String = If(sql, "")
        changesRows = Regex.IsMatch(s, "^\s*(INSERT|UPDATE|DELETE)\b", RX)
        ' N'…' literals are plain literals.
        s = ReplaceCode(s, "(?<![\w\]""])N(?=')", Function(m) "")
        s = ReplaceCode(s, "\bINFORMATION_SCHEMA\s*\.\s*TABLES\b", Function(m) InfoTables)
        s = ReplaceCode(s, "\bINFORMATION_SCHEMA\s*\.\s*COLUMNS\b", Function(m) InfoColumns)
        ' CONVERT(type, value[, style]) becomes a call of the CONVERT function below, with the
        ' type name as text.
        s = ReplaceCode(s, "\bCONVERT\s*\(\s*(\[?\w+\]?(?:\s*\(\s*(?:\d+|max)\s*\))?)\s*,",
                        Function(m) "CONVERT('" & m.Groups(1).Value & "',")
        s = CastDecimal(s)
        ' A + beside a text literal joins text, as SQLite's || does (SQLite's + only adds numbers).
        s = ReplaceCode(s, "(?<='\s*)\+|\+(?=\s*')", Function(m) "||")
        ' LEFT(text, n) is a keyword to SQLite: its SUBSTR gives the same n first characters.
        s = ReplaceCode(s, "\bLEFT\s*\(\s*([^(),]+?)\s*,\s*(\d+)\s*\)", Function(m) "SUBSTR(" & m.Groups(1).Value & ",1," & m.Groups(2).Value & ")")
        ' SELECT TOP(n) / TOP n … becomes SELECT … LIMIT n.
        Dim top As Match = Regex.Match(s, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s*(?:\(\s*(\d+)\s*\)|(\d+))\s*", RX)
        If top.Success Then
            s = top.Groups(1).Value & s.Substring(top.Length).TrimEnd().TrimEnd(";"c) &
                " LIMIT " & top.Groups(2).Value & top.Groups(3).Value
        End If
        If Regex.IsMatch(s, "^\s*CREATE\s+TABLE\b", RX) Then s = CreateTable(s)
        Dim alter As Match = Regex.Match(s, "^(\s*ALTER\s+TABLE\s+" & NameRx & "\s+ADD\s+(?:COLUMN\s+)?)(.*)$", RX)
        If alter.Success Then s = alter.Groups(1).Value & ColumnDef(alter.Groups(2).Value)
        Dim ins As Match = Regex.Match(s, "^(\s*INSERT\s+(?:INTO\s+)?(" & NameRx & ")\s*)(?=SELECT\b|VALUES\b)", RX)
        If ins.Success Then s = ins.Groups(1).Value & InsertColumns(Bare(ins.Groups(2).Value), cn) & s.Substring(ins.Length)
        Return s
    End Function

    ' CAST(x AS decimal(p,s)) rounds to s places in SQL CE; SQLite's NUMERIC does not.
    Private Function CastDecimal(ByVal s As String) As String
        Dim found As MatchCollection = Regex.Matches(s, "\bCAST\s*\(", RX)
        For k As Integer = found.Count - 1 To 0 Step -1
            Dim q As Boolean() = Quoted(s)
            Dim start As Integer = found(k).Index
            If q(start) Then Continue For
            Dim depth As Integer = 0
            Dim i As Integer = start + found(k).Length - 1
            Do
                If Not q(i) Then
                    If s(i) = "("c Then depth += 1
                    If s(i) = ")"c Then depth -= 1
                End If
                i += 1
            Loop While depth > 0 AndAlso i < s.Length
            Dim inner As String = s.Substring(start + found(k).Length, i - 1 - start - found(k).Length)
            Dim m As Match = Regex.Match(inner, "^(.*)\s+AS\s+(?:decimal|numeric)\s*\(\s*\d+\s*,\s*(\d+)\s*\)\s*$", RX)
            If m.Success Then s = s.Substring(0, start) & "ROUND(CAST(" & m.Groups(1).Value & " AS REAL), " & m.Groups(2).Value & ")" & s.Substring(i)
        Next
        Return s
    End Function

    ' A text column compares without regard to case, as in SQL CE.
    Private Function ColumnDef(ByVal def As String) As String
        Dim m As Match = Regex.Match(def, "^(\s*" & NameRx & "\s+\[?(?:nvarchar|nchar|ntext|varchar|char|text)\]?(?:\s*\(\s*(?:\d+|max)\s*\))?)(.*)$", RX)
        If Not m.Success OrElse Regex.IsMatch(m.Groups(2).Value, "\bCOLLATE\b", RX) Then Return def
        Return m.Groups(1).Value & " COLLATE NOCASE" & m.Groups(2).Value
    End Function

    ' An IDENTITY column becomes SQLite's INTEGER PRIMARY KEY AUTOINCREMENT, which numbers the
    ' rows; the table's own key on it is then dropped, or becomes UNIQUE where it has more columns.
    Private Function CreateTable(ByVal s As String) As String
        Dim q As Boolean() = Quoted(s)
        Dim open As Integer = -1
        For i As Integer = 0 To s.Length - 1
            If Not q(i) AndAlso s(i) = "("c Then open = i : Exit For
        Next
        If open < 0 Then Return s
        Dim close As Integer = s.Length - 1
        While close > open AndAlso (q(close) OrElse s(close) <> ")"c)
            close -= 1
        End While
        Dim items As List(Of String) = SplitTop(s.Substring(open + 1, close - open - 1))
        Dim identity As String = Nothing
        For Each item As String In items
            Dim m As Match = Regex.Match(item, "^\s*(" & NameRx & ")\s+.*\bIDENTITY\b", RX)
            If m.Success Then identity = m.Groups(1).Value
        Next
        Dim result As New List(Of String)
        For Each item As String In items
            Dim key As Match = Regex.Match(item, "^\s*(?:CONSTRAINT\s+" & NameRx & "\s+)?PRIMARY\s+KEY\s*(?:CLUSTERED\s+|NONCLUSTERED\s+)?\(([^)]*)\)", RX)
            If identity IsNot Nothing AndAlso key.Success Then
                Dim cols As New List(Of String)
                For Each c As String In key.Groups(1).Value.Split(","c)
                    cols.Add(Bare(Regex.Replace(c, "\s+(ASC|DESC)\s*$", "", RX)))
                Next
                If cols.Contains(Bare(identity)) Then
                    If cols.Count = 1 Then Continue For
                    item = Regex.Replace(item, "\bPRIMARY\s+KEY\b", "UNIQUE", RX)
                End If
                result.Add(item)
            ElseIf identity IsNot Nothing AndAlso Regex.IsMatch(item, "^\s*" & Regex.Escape(identity) & "\s", RX) Then
                result.Add(identity & " INTEGER PRIMARY KEY AUTOINCREMENT")
            Else
                result.Add(ColumnDef(item))
            End If
        Next
        Return s.Substring(0, open + 1) & String.Join(",", result) & s.Substring(close)
    End Function

    ' SQL CE leaves out the IDENTITY column when an INSERT names no columns; SQLite needs the
    ' other columns named.
    Private Function InsertColumns(ByVal table As String, ByVal cn As SqliteConnection) As String
        Dim cols As New List(Of String)
        Dim hasIdentity As Boolean = False
        Using cmd As New SqliteCommand("SELECT p.name, p.pk, p.type, m.sql FROM sqlite_master AS m JOIN pragma_table_info(m.name) AS p " &
                                       "WHERE m.type = 'table' AND m.name = @t COLLATE NOCASE ORDER BY p.cid", cn)
            cmd.Parameters.AddWithValue("@t", table)
            Using r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    If Convert.ToInt64(r.GetValue(1)) > 0 AndAlso r.GetString(2).Equals("INTEGER", StringComparison.OrdinalIgnoreCase) AndAlso
                       r.GetString(3).IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        hasIdentity = True
                    Else
                        cols.Add("[" & r.GetString(0) & "] ")
                    End If
                End While
            End Using
        End Using
        If Not hasIdentity Then Return ""
        Return "(" & String.Join(",", cols) & ") "
    End Function

    ' SQL CE's GETDATE(): the local date and time, in the form SQLite's datetime columns read.
    <SqliteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class GetDateFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
        End Function
    End Class

    ' SQL CE's CONVERT(type, value[, style]) for the types the callers convert to: text types,
    ' and datetime (style 103 is dd/mm/yyyy).
    <SqliteFunction(Name:="CONVERT", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class ConvertFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim type As String = Regex.Replace(CStr(args(0)), "[\[\]\s]|\(.*$", "").ToLowerInvariant()
            Dim value As Object = args(1)
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            Select Case type
                Case "nvarchar", "nchar", "varchar", "char", "ntext"
                    Return Convert.ToString(value, CultureInfo.InvariantCulture)
                Case "datetime"
                    Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture).Trim()
                    Dim style As Integer = If(args.Length > 2 AndAlso Not TypeOf args(2) Is DBNull, Convert.ToInt32(args(2)), 0)
                    Dim d As DateTime
                    If style = 103 Then
                        d = DateTime.ParseExact(text, New String() {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss", "dd/MM/yyyy HH:mm"},
                                                CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces)
                    Else
                        d = DateTime.Parse(text, CultureInfo.InvariantCulture)
                    End If
                    Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
                Case Else
                    Throw New NotSupportedException("CONVERT to " & type & " is not handed on to SQLite.")
            End Select
        End Function
    End Class

End Module
