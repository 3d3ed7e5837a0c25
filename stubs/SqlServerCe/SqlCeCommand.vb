' Stands in for System.Data.SqlServerCe.SqlCeCommand (SQL Server Compact 4.0): runs its text on
' SQLite after SqlCeSql has adapted the SQL CE dialect.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class SqlCeCommand
    Inherits DbCommand

    Private ReadOnly m_inner As New SqliteCommand()
    Private ReadOnly m_parameters As SqlCeParameterCollection
    Private m_conn As SqlCeConnection
    Private m_tx As SqlCeTransaction

    Public Sub New()
        m_parameters = New SqlCeParameterCollection(m_inner.Parameters)
    End Sub

    Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
        Me.New()
        Me.CommandText = commandText
        m_conn = connection
    End Sub

    Public Overrides Property CommandText As String = ""

    ''' <summary>
    ''' Stored but never read: the text always runs as SQL, whereas SQL CE takes the text of a
    ''' TableDirect command as a table name and opens that table.
    ''' </summary>
    Public Overrides Property CommandType As CommandType = CommandType.Text

    Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
        Get
            Return m_parameters
        End Get
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return m_conn
        End Get
        Set(ByVal value As DbConnection)
            m_conn = DirectCast(value, SqlCeConnection)
        End Set
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return m_tx
        End Get
        Set(ByVal value As DbTransaction)
            m_tx = DirectCast(value, SqlCeTransaction)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return m_inner.Parameters
        End Get
    End Property

    Public Overrides Property CommandTimeout As Integer
        Get
            Return m_inner.CommandTimeout
        End Get
        Set(ByVal value As Integer)
            m_inner.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource

    Public Overrides Sub Cancel()
        m_inner.Cancel()
    End Sub

    ''' <summary>
    ''' Does nothing here; SQL CE's command compiles the statement against its open connection and
    ''' fails when that connection is not open.
    ''' </summary>
    Public Overrides Sub Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return m_inner.CreateParameter()
    End Function

    ' Sets the SQLite command up with the adapted text; tells whether the text changes rows.
    Private Function Ready() As Boolean
        If m_conn Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery: Connection property has not been initialized.")
        If m_conn.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteNonQuery requires an open and available Connection. The connection's current state is closed.")
        m_inner.Connection = m_conn.Inner
        Dim changesRows As Boolean
        m_inner.CommandText = SqlCeSql.Translate(CommandText, m_conn.Inner, changesRows)
        Return changesRows
    End Function

    ' SQL CE answers -1 for statements that change no rows by nature (CREATE, ALTER, DROP …).
    Public Overrides Function ExecuteNonQuery() As Integer
        Try
            Dim changesRows As Boolean = Ready()
            Dim n As Integer = m_inner.ExecuteNonQuery()
            Return If(changesRows, n, -1)
        Catch ex As SqliteException
            Throw New SqlCeException(ex.Message, ex)
        End Try
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Try
            Ready()
            Return m_inner.ExecuteScalar()
        Catch ex As SqliteException
            Throw New SqlCeException(ex.Message, ex)
        End Try
    End Function

    ' SQL CE gives a numeric(p,s) column's values as decimals of s places (64.05000), where SQLite
    ' gives the plain number (64.05); a result holding such columns is read through a table that
    ' gives them their scale.
    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Try
            Ready()
            Dim rdr As SqliteDataReader = m_inner.ExecuteReader(behavior)
            Dim scales(rdr.FieldCount - 1) As Integer
            For i As Integer = 0 To rdr.FieldCount - 1
                Dim m As Match = Regex.Match(rdr.GetDataTypeName(i), "^\s*(?:numeric|decimal)\s*\(\s*\d+\s*,\s*(\d+)\s*\)", RegexOptions.IgnoreCase)
                scales(i) = If(m.Success, CInt(m.Groups(1).Value), -1)
            Next
            If scales.All(Function(s) s < 0) Then Return rdr
            Dim dt As New DataTable
            For i As Integer = 0 To rdr.FieldCount - 1
                Dim name As String = rdr.GetName(i)
                Do While dt.Columns.Contains(name)
                    name &= "1"
                Loop
                dt.Columns.Add(name, rdr.GetFieldType(i))
            Next
            Dim values(rdr.FieldCount - 1) As Object
            Do While rdr.Read()
                rdr.GetValues(values)
                For i As Integer = 0 To values.Length - 1
                    If scales(i) >= 0 AndAlso TypeOf values(i) Is Decimal Then values(i) = Decimal.Round(CDec(values(i)), scales(i)) + New Decimal(0, 0, 0, False, CByte(scales(i)))
                Next
                dt.Rows.Add(values)
            Loop
            rdr.Close()
            Return dt.CreateDataReader()
        Catch ex As SqliteException
            Throw New SqlCeException(ex.Message, ex)
        End Try
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then m_inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
