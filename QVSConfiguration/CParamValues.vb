Imports System.Data.SqlServerCe

''' <summary>
''' Holds one ParameterValues row at a time. Each Fill method calls Clear first, so a failed read
''' never leaves the previous parameter's values in place.
''' </summary>
Public Class CParamValues
  '#The CParamValue class encapsulates the 'ParameterValues' table in the QSConfig database. It holds data only applicable in the current host computer
  Private m_strParameterName As String = ""         '# Parameter name. This should be unique throughout the ParameterValues table
  ''' <summary>
  ''' All types are stored as text. Callers convert using ParameterDataType, and LowerLimit and
  ''' UpperLimit are stored the same way.
  ''' </summary>
  Private m_strParameterValue As String = ""        '# The value of the parameter which is held as a string in all cases.
  Private m_strLowerLimit As String = ""            'If a parameter is numeric (or textual?), the permitted value can be limited.
  Private m_strUpperLimit As String = ""            'If a parameter is numeric (or textual?), the permitted value can be limited.
  Private m_strDescription As String = ""           'A description of the purpose/usage of the parameter
  ''' <summary>
  ''' Remembers the last non-blank connection string passed in. Later calls can pass "" to reuse it.
  ''' </summary>
  Private m_strConnection As String = ""            '# Holds the connection string of the configuration database 
  Private m_intParameterID As Integer = 0           '# The ID of the Last Parameter Object which has been read from the database
  Private m_nshtParameterDataType As Short = 0       '# Used to determine the nature of the contents. Determined by the CParamEnums class   
  Private m_bSystemParameter As Boolean = False      '# This overall parameter is required for the user to work with the application. Must be bounded by dropbox options - not user enterable  
  Private m_bUsesLimits As Boolean = False           '# This parameteter uses its Lower and Upper limits since it is numeric or integer
  Private m_bInitialised As Boolean = False          '# A parameter has been loaded from the database
  ''' <summary>
  ''' Clear leaves this flag alone. It is reset only after GetAndFillData opens the connection, so
  ''' it keeps its earlier value if Open throws or a Fill call has no connection string.
  ''' </summary>
  Private m_bParameterNotFound As Boolean = False    '# Used to determine if a parameter could not be found following a Get method
  '# This is a class which is used to hold the values of parameters which can be held in any number of rows in a database
#Region "Properties"
  Public Property ParameterID() As Integer
    Get
      Return m_intParameterID
    End Get
    Set(ByVal pVal As Integer)
      m_intParameterID = pVal
    End Set
  End Property

  Public Property ParameterDataType() As Short
    Get
      Return m_nshtParameterDataType
    End Get
    Set(ByVal pVal As Short)
      m_nshtParameterDataType = pVal
    End Set
  End Property

  Public Property ParameterName() As String
    Get
      Return m_strParameterName
    End Get
    Set(ByVal pVal As String)
      m_strParameterName = pVal
    End Set
  End Property

  Public Property ParameterValue() As String
    Get
      Return m_strParameterValue
    End Get
    Set(ByVal pval As String)
      m_strParameterValue = pval
    End Set
  End Property

  Public Property LowerLimit() As String
    Get
      Return m_strLowerLimit
    End Get
    Set(ByVal pval As String)
      m_strLowerLimit = pval
    End Set
  End Property

  Public Property UpperLimit() As String
    Get
      Return m_strUpperLimit
    End Get
    Set(ByVal pval As String)
      m_strUpperLimit = pval
    End Set
  End Property

  Public Property UsesLimits() As Boolean
    Get
      Return m_bUsesLimits
    End Get
    Set(ByVal pval As Boolean)
      m_bUsesLimits = pval
    End Set
  End Property

  Public Property Description() As String
    Get
      Return m_strDescription
    End Get
    Set(ByVal pVal As String)
      m_strDescription = pVal
    End Set
  End Property

  Public ReadOnly Property Initialised() As Boolean
    Get
      Return m_bInitialised
    End Get
  End Property

  Public ReadOnly Property MissingParameter() As Boolean
    Get
      Return m_bParameterNotFound
    End Get
  End Property


#End Region
  ''' <summary>
  ''' Keeps m_strConnection and the not-found flag. Only the data fields and Initialised are reset.
  ''' </summary>
  Public Sub Clear()
    '#Clears all the data belonging to the current parameter.
    m_intParameterID = 0
    m_nshtParameterDataType = 0
    m_bSystemParameter = False
    m_strParameterName = ""
    m_strParameterValue = ""
    m_strLowerLimit = ""
    m_strUpperLimit = ""
    m_bUsesLimits = False
    m_strDescription = ""
    m_bInitialised = False
  End Sub
  ''' <summary>
  ''' Returns True only when a row was loaded. Unlike FillByName and FillRow, this query does not
  ''' exclude ParameterDataType 25. The ID is an Integer, so concatenating it yields digits only,
  ''' e.g. 42 gives "WHERE ParameterID = 42".
  ''' </summary>
  Public Function Fill(ByVal ParameterID As Integer, ByVal ConnectionString As String) As Boolean
    '# A Wrapper for the GetAndLoadData(SQLSTatement, ConnectionString)
    Dim strStatement As String = "SELECT * FROM ParameterValues" & _
                                " WHERE ParameterID = " & ParameterID.ToString()    'The sql statement to create a table based on the ID
    Dim bSuccess As Boolean = True
    Dim bFault As Boolean = False
    Clear()    '# Clear any prior values
    ' A Nothing connection string throws NullReferenceException here. Pass "" to fall back to the
    ' stored one.
    If ConnectionString.Trim = "" Then
      '# Check if the internal connection string has been filled. If it has, use that.
      If m_strConnection.Trim > "" Then
        ConnectionString = m_strConnection
      Else
        '# Both the passed string and the internal connection string could not be assigned 
        bFault = True
      End If
    Else
      '# A connection string has been passed, so use it and assign it to the internal connection string
      m_strConnection = ConnectionString
    End If
    ' With no usable connection string the database is never touched and False is returned.
    If Not bFault Then
      bSuccess = GetAndFillData(strStatement, ConnectionString)
    Else
      bSuccess = False
    End If
    Return bSuccess
  End Function
  ''' <summary>
  ''' Same connection-string rules as Fill. The name is bound as a parameter rather than
  ''' concatenated into the SQL.
  ''' </summary>
  Public Function FillByName(ByVal ParameterName As String, ByVal ConnectionString As String) As Boolean
    '# A Wrapper for the GetAndLoadData(SQLSTatement, ConnectionString)
    Dim strStatement As String = "SELECT * FROM ParameterValues" & _
                                " WHERE ParameterName = @ParameterName AND ParameterDataType <> 25"    'The sql statement to create a table based on the name
    Dim bSuccess As Boolean = True
    Dim bFault As Boolean = False
    Clear()    '# Clear any prior values
    If ConnectionString.Trim = "" Then
      '# Check if the internal connection string has been filled. If it has, use that.
      If m_strConnection.Trim > "" Then
        ConnectionString = m_strConnection
      Else
        '# Both the passed string and the internal connection string could not be assigned 
        bFault = True
      End If
    Else
      '# A connection string has been passed, so use it and assign it to the internal connection string
      m_strConnection = ConnectionString
    End If
    If Not bFault Then
      ' A Nothing name becomes "". Otherwise GetAndFillData would skip AddWithValue and leave
      ' @ParameterName unbound.
      bSuccess = GetAndFillData(strStatement, ConnectionString, If(ParameterName, ""))
    Else
      bSuccess = False
    End If
    Return bSuccess
  End Function
  ''' <summary>
  ''' Only SqlCeException is caught and turned into False. Other exceptions reach the caller, such
  ''' as InvalidCastException from CInt, CShort or CBool on a DBNull column.
  ''' </summary>
  Private Function GetAndFillData(ByVal Statement As String, ByVal ConnectionString As String, Optional ByVal NameParameter As String = Nothing) As Boolean
    '# This is used to open the database, create a table, close the database and then, if sucessful,
    '# assign the values to the module level variables  
    Dim tblDataTable As New DataTable
    Dim bSuccess As Boolean = True
    Dim bFault As Boolean = False
    Dim rowParameter As DataRow    '# The Row which will contain the Data Values
    Dim da As New SqlCeDataAdapter
    '# It is possible that  the SqlCeException and the SqlCeExceptionCollection will need 
    '# to be caught here, BUT since we cannot pass a reference as ByRef to these, we will need
    '# to pass the Class's reference to the parent routine for error display.
    Try
      Using cn As New SqlCeConnection(ConnectionString)
        cn.Open()    '# Open the SQL CE database
        ' Reset only once the connection is open, so a failure in Open leaves the flag from the
        ' previous call.
        m_bParameterNotFound = False
        da.SelectCommand = New SqlCeCommand(Statement, cn)    '# Create the data adapter
        If NameParameter IsNot Nothing Then
          da.SelectCommand.Parameters.AddWithValue("@ParameterName", NameParameter)
        End If
        da.Fill(tblDataTable)    '# Use the data adapter to create the table
        If tblDataTable Is Nothing Then
          bSuccess = False
        Else
          ' No matching row: MissingParameter becomes True and Initialised stays False.
          If tblDataTable.Rows.Count = 0 Then
            bSuccess = False
            m_bParameterNotFound = True
          Else
            ' If the name or ID matches several rows, only the first returned is used.
            rowParameter = tblDataTable.Rows(0)
            '# The row needs to be cast in the correct type to be read.
            m_intParameterID = CInt(rowParameter("ParameterID"))
            m_nshtParameterDataType = CShort(rowParameter("ParameterDataType"))
            m_strParameterName = rowParameter("ParameterName").ToString
            m_strParameterValue = rowParameter("ParameterValue").ToString
            m_strLowerLimit = rowParameter("LowerLimit").ToString
            m_strUpperLimit = rowParameter("UpperLimit").ToString
            m_bUsesLimits = CBool(rowParameter("UsesLimits"))
            m_strDescription = rowParameter("Description").ToString
            ' Set only after every column has been read. An exception part-way through leaves some
            ' fields filled while Initialised stays False.
            m_bInitialised = True
            rowParameter = Nothing
          End If
        End If
      End Using
    Catch SQLex As SqlCeException
      '# A Working-with-data exception has occured
      bSuccess = False
    Finally
      '# Dispose of the objects used
      If da.SelectCommand IsNot Nothing Then
        da.SelectCommand.Dispose()
      End If
      da.Dispose()
    End Try
    Return bSuccess
  End Function
  ''' <summary>
  ''' Returns the matching row, or Nothing when there is no connection string, no match or a
  ''' SqlCeException. It still calls Clear and may replace the stored connection string, but it
  ''' never fills the fields or sets Initialised.
  ''' </summary>
  Public Function FillRow(ByVal ParameterID As Integer, ByVal ConnectionString As String) As DataRow
    '# Returns a row instead of filling the values.
    Dim strStatement As String = "SELECT * FROM ParameterValues" & _
                                " WHERE ParameterID = " & ParameterID.ToString() & " AND ParameterDataType <> 25"   'The sql statement to create a table based on the ID
    Dim tblDataTable As New DataTable
    Dim bSuccess As Boolean = True
    Dim bFault As Boolean = False
    Dim da As New SqlCeDataAdapter
    Dim rowParameter As DataRow = Nothing    '# The Row which will contain the Data Values
    ' Clear runs even though nothing is loaded, so callers lose any values from an earlier Fill.
    Clear()    '# Clear any prior values
    If ConnectionString.Trim = "" Then
      '# Check if the internal connection string has been filled. If it has, use that.
      If m_strConnection.Trim > "" Then
        ConnectionString = m_strConnection
      Else
        '# Both the passed string and the internal connection string could not be assigned 
        bFault = True
      End If
    Else
      '# A connection string has been passed, so use it and assign it to the internal connection string
      m_strConnection = ConnectionString
    End If
    If Not bFault Then
      '# It is possible that  the SqlCeException and the SqlCeExceptionCollection will need 
      '# to be caught here, BUT since we cannot pass a reference as ByRef to these, we will need
      '# to pass the Class's reference to the parent routine for error display.
      Try
        Using cn As New SqlCeConnection(ConnectionString)
          cn.Open()    '# Open the SQL CE database
          da.SelectCommand = New SqlCeCommand(strStatement, cn)    '# Create the data adapter
          da.Fill(tblDataTable)    '# Use the data adapter to create the table
          If tblDataTable Is Nothing Then
            bSuccess = False
          Else
            If tblDataTable.Rows.Count = 0 Then
              bSuccess = False
            Else
              ' First row only, as in GetAndFillData.
              rowParameter = tblDataTable.Rows(0)
            End If
          End If
        End Using
      Catch SQLex As SqlCeException
        '# A Working-with-data exception has occured
        bSuccess = False
        rowParameter = Nothing
      Finally
        '# Dispose of the objects used
        tblDataTable.Dispose()
        da.Dispose()
      End Try
    End If
    Return rowParameter
  End Function
End Class
