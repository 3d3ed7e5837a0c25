Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Text

Partial Public Class QVSConfig

#Region "Variables"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Gets the data relating to a specific property for a named blog element.
    ''' </summary>
    ''' <param name="ParameterName">The edit page parameter name being used for the blog element.</param>
    ''' <param name="IsImage">True if the parameter relates to an image, false otherwise</param>
    ''' <returns>The relevant DataRow from the DataTable or Nothing if there are errors</returns>
    ''' <remarks></remarks>
    Public Function GetBlogElementForName(ByVal ParameterName As String, ByVal IsImage As Boolean) As DataRow
        Dim strParameterDataType As String = "25"
        Dim cmd As SqlCeCommand
        Dim adpt As SqlCeDataAdapter
        Dim dt As DataTable
        Dim dr As DataRow
        Dim selQuery As String = ""
        Dim bnC As Boolean = False 'Not Connected
        Dim Data As Object

        dt = New DataTable
        bnC = False
        dr = Nothing
        Data = Nothing
        adpt = Nothing
        cmd = Nothing
        ' e and m_bHasData are reset first so that they describe this call only.
        e.Clear()
        m_bHasData = False
        If IsImage Then
            strParameterDataType = "26"
        End If

        ' Only the fixed literal "25" or "26" is concatenated into the SQL text. The name goes in
        ' as a command parameter.
        selQuery = "SELECT * FROM ParameterValues WHERE ParameterName = @ParameterName AND " & _
            "ParameterDataType = " & strParameterDataType

        If cnnConfig Is Nothing Then
            CreateNewConnection()
        End If
        ' The connection is opened outside the Try, so a failure to open reaches the caller
        ' instead of being recorded in e. The connection is left open after the call.
        If cnnConfig.State = ConnectionState.Broken Or cnnConfig.State = ConnectionState.Closed Then cnnConfig.Open()
        Try
            'Create a new sql compact adapter
            cmd = New SqlCeCommand(selQuery, cnnConfig)
            cmd.Parameters.AddWithValue("@ParameterName", ParameterName)
            adpt = New SqlCeDataAdapter(cmd)
            adpt.Fill(dt) 'Fill the data table with data
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    m_bHasData = True
                    ' If several rows share this name and type, only the first is returned.
                    dr = dt.Rows(0)
                Else
                    'No ParameterName in database with this ParameterName
                    m_bHasData = False
                End If
            Else
                m_bHasData = False
            End If
        Catch ex As Exception
            eNew = New ClassErrorData(0, 112, "Failed to fill the data row with data for this parameter name [" & ParameterName & "] - " & ex.Message, "5B743A1EE3BCEF91450C", ex.Source, ex.StackTrace)
            e.Add(eNew)
            dr = Nothing
            m_bHasData = False
        End Try

        ' Returns Nothing both when no row matches and when the query fails. m_bHasData is False
        ' in both cases, so only an entry in e tells them apart.
        Return dr
    End Function

    ''' <summary>
    ''' Sets a parameter for a named blog element.
    ''' </summary>
    ''' <param name="PName">The named parameter to set</param>
    ''' <param name="PValue">The parameter value to set it too</param>
    ''' <param name="IsImage">True if the parameter is an image, false otherwise.</param>
    ''' <remarks>This is unusual as only one row table(s) need a ParameterName to be set for them. All other
    ''' tables have ParameterIDs. Also, if the ParameterName or ParameterID does not exist then a new row must be
    ''' created within the table, which is another exception. ParameterValues is the only table that obeys the 
    ''' rule of being able to set data based on the ParameterName rather than the ParameterID.</remarks>
    Public Function SetBlogElementByName(ByVal PName As String, ByVal PValue As String, ByVal IsImage As Boolean) As Boolean
        Dim retCode As Boolean = True 'Default to success
        Dim strInsertCommand As String
        Dim selQuery As String = ""
        Dim SQL As New StringBuilder("")
        Dim strUpdateCommand As String = ""
        Dim strParameterDataType As String = "25"
        Dim nPID As Integer = 0

        e.Clear()
        If IsImage Then
            strParameterDataType = "26"
        End If
        Try
            If cnnConfig Is Nothing Then
                CreateNewConnection()
            End If
            'First check the parameter name exists. If not, add it to the data table ParameterValues if possible.
            If Not ParameterNameExists(PName) Then
                ' The new ID is one above the value stored in row 90000, so if that row holds
                ' 90005 the new row gets 90006. When row 90000 is missing, GetLastUserPID creates
                ' it and returns 90000, so the first user row gets 90001.
                nPID = GetLastUserPID() 'The parameter ID must be accessed from table ParameterValues PID = 90000
                If nPID > 0 Then
                    nPID = nPID + 1
                End If
                ' The new row has empty limits and UsesLimits 0, so later SPFID calls for this ID
                ' skip the limit check.
                strInsertCommand = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES (" & nPID.ToString & "," & _
                    strParameterDataType & ",'" & Replace(PName, "'", "''") & "','" & Replace(PValue, "'", "''") & "','','',0,'User blog parameter value')"
                If Not ExecuteTextQuery(strInsertCommand) Then
                    retCode = False
                End If
                'If the insert worked then we need to adjust the LastUserParameter variable.
                If retCode Then
                    ' The counter is advanced only after the insert succeeds, so a failed insert
                    ' does not use up a number.
                    SetLastUserPID(nPID)
                End If
            Else
                SQL.Append("UPDATE ParameterValues SET ParameterValue = '")
                SQL.Append(Replace(PValue, "'", "''") & "'")
                ' The update matches on name alone, so every row with this name receives the
                ' value, whatever its ParameterDataType.
                SQL.Append(" WHERE ParameterName = '" & Replace(PName, "'", "''") & "'")
                If Not ExecuteTextQuery(SQL.ToString) Then
                    eNew = New ClassErrorData(42, "The update to Parameter named " & PName & " (" & PValue & ") failed.", "5C27DADB6E6DDEE8B264")
                    e.Add(eNew)
                    retCode = False
                End If
            End If

        Catch ex As Exception
            eNew = New ClassErrorData(0, 112, "Failed to set the element [" & PName & "] - " & ex.Message, "5C27DADB6E6DDEE8B264", ex.Source, ex.StackTrace)
            e.Add(eNew)
            Return False
        End Try
        Return retCode
    End Function

    ''' <summary>
    ''' Gets the parameter specified by the ParameterID
    ''' </summary>
    ''' <param name="ParameterID">The unique id of this parameter</param>
    ''' <returns>Datarow containing the parameter data</returns>
    ''' <remarks></remarks>
    Public Function GetParameterRecordForID(ByVal ParameterID As Integer) As DataRow
        Dim dt As New DataTable
        Dim bnC As Boolean = False   'Default Not Connected
        Dim dr As DataRow = Nothing
        Dim selQuery As String = ""

        e.Clear()

        ' cPV is created on first use and shared with SPFID, so this call replaces the record
        ' SPFID will compare against.
        If cPV Is Nothing Then
            cPV = New CParamValues
        End If
        If cnnConfig Is Nothing Then
            CreateNewConnection()
        End If
        Try
            ' On an exception the error is recorded in e and Nothing is returned.
            dr = cPV.FillRow(ParameterID, cnnConfig.ConnectionString)
        Catch ex As Exception
            eNew = New ClassErrorData(0, 112, "Failed to get the parameter record: " & ex.Message, "6EA8EE96E82DF85D7BA3", ex.Source, ex.StackTrace)
            e.Add(eNew)
        End Try

        Return dr
    End Function

    ''' <summary>
    ''' Sets the value of a specific parameter based on it's unique number.
    ''' </summary>
    ''' <param name="ParameterID">The unique ID of the parameter to be set.</param>
    ''' <param name="ParameterValue">The value to be set into the parameter as a string</param>
    ''' <returns>True if success, False if failure.</returns>
    ''' <remarks>This assumes you know exactly what the parameteter should contain. This only set the
    ''' value in memory (the object data table). It does not write it to disk. Only use the CopyFileToFile
    ''' and other file commands to do that.</remarks>
    Public Function SetParameterForID(ByVal ParameterID As EnumSets.PValues, ByVal ParameterValue As String) As Boolean
        ' CreateOnFail is False here, so this overload never creates a missing row.
        Return SPFID(ParameterID, ParameterValue, "", False)
    End Function

    ''' <summary>
    ''' Sets the value of a specific parameter based on it's unique number.
    ''' </summary>
    ''' <param name="ParameterID">The unique ID of the parameter to be set.</param>
    ''' <param name="ParameterValue">The value to be set into the parameter as a string</param>
    ''' <param name="BrowserName">This is a special setting for supporting parameters 3000 to 3010 which contain
    ''' the browser names of the browsers used to access the target sites. They must be provided or the function
    ''' fails.</param>
    ''' <returns>True if success, False if failure.</returns>
    ''' <remarks>This assumes you know exactly what the parameteter should contain. This only set the
    ''' value in memory (the object data table). It does not write it to disk. Only use the CopyFileToFile
    ''' and other file commands to do that.</remarks>
    Public Function SetParameterForID(ByVal ParameterID As EnumSets.PValues, ByVal ParameterValue As String, ByVal BrowserName As String) As Boolean
        ' SPFID's optional CreateIfFails is left at its default of False, so a missing row is not
        ' created.
        Return SPFID(ParameterID, ParameterValue, BrowserName)
    End Function

    ''' <summary>
    ''' Sets the value of a specific parameter based on it's unique number.
    ''' </summary>
    ''' <param name="ParameterID">The unique ID of the parameter to be set.</param>
    ''' <param name="ParameterValue">The value to be set into the parameter as a string</param>
    ''' <param name="BrowserName">This is a special setting for supporting parameters 3000 to 3010 which contain
    ''' the browser names of the browsers used to access the target sites. They must be provided or the function
    ''' fails.</param>
    ''' <param name="CreateOnFail">This enables the PID to be inserted correctly if not present, otherwise the 
    ''' update will simply fail.  This is a special feature for support of editing the mapping parameters.</param>
    ''' <returns>True if success, False if failure.</returns>
    ''' <remarks>This assumes you know exactly what the parameteter should contain. This only set the
    ''' value in memory (the object data table). It does not write it to disk. Only use the CopyFileToFile
    ''' and other file commands to do that.</remarks>
    Public Function SetParameterForID(ByVal ParameterID As EnumSets.PValues, ByVal ParameterValue As String, ByVal BrowserName As String, ByVal CreateOnFail As Boolean) As Boolean
        Return SPFID(ParameterID, ParameterValue, BrowserName, CreateOnFail)
    End Function

    ''' <summary>
    ''' Sets the value of a specific parameter based on it's unique number.
    ''' </summary>
    ''' <param name="PID">The unique ID of the parameter to be set.</param>
    ''' <param name="PValue">The value to be set into the parameter as a string</param>
    ''' <param name="Browser">This is a special setting for supporting parameters 3000 to 3010 which contain
    ''' the browser names of the browsers used to access the target sites. They must be provided or the function
    ''' fails.</param>
    ''' <param name="CreateIfFails">This enables the PID to be inserted correctly if not present, otherwise the 
    ''' update will simply fail.  This is a special feature for support of editing the mapping parameters.</param>
    ''' <returns>True if success, False if failure.</returns>
    ''' <remarks>This assumes you know exactly what the parameteter should contain. This only set the
    ''' value in memory (the object data table). It does not write it to disk. Only use the CopyFileToFile
    ''' and other file commands to do that.</remarks>
    Private Function SPFID(ByVal PID As EnumSets.PValues, ByVal PValue As String, ByVal Browser As String, Optional ByVal CreateIfFails As Boolean = False) As Boolean
        ' Returns False with no entry in e when the row is missing and cannot be created. Limit
        ' failures and update failures do add an entry to e.
        Dim retCode As Boolean = True 'Default to success
        Dim dtLowerDate As String = ""
        Dim dtUpperDate As String = ""
        Dim SQL As New StringBuilder("")
        Dim strInsertCommand As String

        Try
            e.Clear()
            If cPV Is Nothing Then
                cPV = New CParamValues
                If cnnConfig Is Nothing Then
                    CreateNewConnection()
                End If
                ' On the first call cPV is filled here. If the row is missing, only the three IDs
                ' handled in the Select Case below can be created, and only when CreateIfFails is
                ' set. Any other ID returns False.
                If Not cPV.Fill(PID, cnnConfig.ConnectionString) Then
                    If CreateIfFails Then
                        strInsertCommand = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("
                        Select Case PID
                            Case EnumSets.PValues.pppKMLPrivateSide
                                Try
                                    ' The literal ID must equal the enum value of this Case,
                                    ' because the row is reloaded afterwards with cPV.Fill(PID).
                                    ' If they differ, retCode becomes False even though the insert
                                    ' succeeded.
                                    strInsertCommand += "30505,5,'PPKMLLink Private Side','','','',0,'The private side of the translation between the public and private side of kml/kmz files')"
                                    If Not ExecuteTextQuery(strInsertCommand) Then
                                        retCode = False
                                    Else
                                        retCode = cPV.Fill(PID, cnnConfig.ConnectionString)
                                    End If
                                Catch ex As Exception
                                    'Don't write an e stack for this
                                    retCode = False
                                End Try
                            Case EnumSets.PValues.pppKMLPublicSide
                                Try
                                    strInsertCommand += "30506,5,'PPKMLLink Public Side','','','',0,'The public side of the translation between the public and private side of kml/kmz files')"
                                    If Not ExecuteTextQuery(strInsertCommand) Then
                                        retCode = False
                                    Else
                                        retCode = cPV.Fill(PID, cnnConfig.ConnectionString)
                                    End If
                                Catch ex As Exception
                                    retCode = False
                                End Try
                            Case EnumSets.PValues.genDisplayGE
                                Try
                                    strInsertCommand += "605,3,'DisplayGoogleEarth','0','0','1',1,'If ON (1) the Google Earth menus will be dislayed. Default is false.')"
                                    If Not ExecuteTextQuery(strInsertCommand) Then
                                        retCode = False
                                    Else
                                        retCode = cPV.Fill(PID, cnnConfig.ConnectionString)
                                    End If
                                Catch ex As Exception
                                    retCode = False
                                End Try
                            Case Else
                                retCode = False
                        End Select
                    Else
                        retCode = False
                    End If
                End If
            Else
                ' cPV caches the last parameter it loaded. It is refilled only when its ID differs
                ' from PID; otherwise the type and limits come from the cached row.
                If cPV.ParameterID <> PID Then  'The item is not there.
                    If cnnConfig Is Nothing Then
                        CreateNewConnection()
                    End If
                    If Not cPV.Fill(PID, cnnConfig.ConnectionString) Then
                        If CreateIfFails Then
                            strInsertCommand = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("
                            Select Case PID
                                Case EnumSets.PValues.pppKMLPrivateSide
                                    Try
                                        strInsertCommand += "30505,5,'PPKMLLink Private Side','','','',0,'The private side of the translation between the public and private side of kml/kmz files')"
                                        If Not ExecuteTextQuery(strInsertCommand) Then
                                            retCode = False
                                        Else
                                            retCode = cPV.Fill(PID, cnnConfig.ConnectionString)
                                        End If
                                    Catch ex As Exception
                                        retCode = False
                                    End Try
                                Case EnumSets.PValues.pppKMLPublicSide
                                    Try
                                        strInsertCommand += "30506,5,'PPKMLLink Public Side','','','',0,'The public side of the translation between the public and private side of kml/kmz files')"
                                        If Not ExecuteTextQuery(strInsertCommand) Then
                                            retCode = False
                                        Else
                                            retCode = cPV.Fill(PID, cnnConfig.ConnectionString)
                                        End If
                                    Catch ex As Exception
                                        retCode = False
                                    End Try
                                Case EnumSets.PValues.genDisplayGE
                                    Try
                                        strInsertCommand += "605,3,'DisplayGoogleEarth','0','0','1',1,'If ON (1) the Google Earth menus will be dislayed. Default is false.')"
                                        If Not ExecuteTextQuery(strInsertCommand) Then
                                            retCode = False
                                        Else
                                            retCode = cPV.Fill(PID, cnnConfig.ConnectionString)
                                        End If
                                    Catch ex As Exception
                                        retCode = False
                                    End Try
                                Case Else
                                    retCode = False
                            End Select
                        Else
                            retCode = False
                        End If
                    End If
                End If
            End If
            If retCode Then

                If cPV.UsesLimits Then
                    Select Case cPV.ParameterDataType
                        Case EnumSets.ParamDataTypes.usrInteger, EnumSets.ParamDataTypes.usrDecimal, EnumSets.ParamDataTypes.usrBoolean, EnumSets.ParamDataTypes.sysInteger, EnumSets.ParamDataTypes.sysDecimal, EnumSets.ParamDataTypes.sysBoolean
                            ' Limits are inclusive and are compared with Val, which reads only the
                            ' leading number, so "12abc" counts as 12 and "abc" counts as 0. With
                            ' LowerLimit "0" and UpperLimit "1", the value "1" passes and "2" is
                            ' rejected with error 11.
                            If Val(PValue) < Val(cPV.LowerLimit) Or Val(PValue) > Val(cPV.UpperLimit) Then
                                eNew = New ClassErrorData(11, "The data was outside the value limits for the parameter", "5C27DADB6E6DDEE8B264")
                                e.Add(eNew)
                                retCode = False
                            End If
                        Case EnumSets.ParamDataTypes.usrDateTime, EnumSets.ParamDataTypes.sysDateTime
                            dtLowerDate = cPV.LowerLimit
                            dtUpperDate = cPV.UpperLimit
                            If DateValue(PValue) < DateValue(dtLowerDate) Or DateValue(PValue) > DateValue(dtUpperDate) Then
                                eNew = New ClassErrorData(41, "The data was outside the value limits for the parameter", "5C27DADB6E6DDEE8B264")
                                e.Add(eNew)
                                retCode = False

                            ElseIf TimeValue(PValue) < TimeValue(dtLowerDate) Or TimeValue(PValue) > TimeValue(dtUpperDate) Then
                                eNew = New ClassErrorData(42, "The date was OK but the time value was outside the limits for the parameter", "5C27DADB6E6DDEE8B264")
                                e.Add(eNew)
                                retCode = False
                            End If
                    End Select
                End If

                If retCode Then

                    ' The cached value changes before the UPDATE runs and is not restored if the
                    ' update fails.
                    cPV.ParameterValue = PValue
                    SQL.Append("UPDATE ParameterValues SET ParameterValue = '")
                    SQL.Append(Replace(PValue, "'", "''") & "'")
                    ' For IDs 3000 to 3010 inclusive, the row's name is overwritten with Browser
                    ' as well. The two-argument overload passes an empty Browser, so through that
                    ' overload these IDs get an empty name.
                    If PID >= EnumSets.PValues.brwsr01 And PID <= EnumSets.PValues.brwsrSession Then
                        SQL.Append(", ParameterName = '" & Replace(Browser, "'", "''") & "'")
                    End If
                    ' PID is an enum, so its number goes into the SQL text unquoted.
                    SQL.Append(" WHERE ParameterID = " & PID)

                    If Not ExecuteTextQuery(SQL.ToString) Then
                        eNew = New ClassErrorData(44, "The update to Parameter ID " & PID & " (" & PValue & ") failed.", "5C27DADB6E6DDEE8B264")
                        e.Add(eNew)
                        retCode = False
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return retCode
    End Function

    ''' <summary>
    ''' Sets the value of a named parameter
    ''' </summary>
    ''' <param name="ParameterName">The name of the parameter to be changed</param>
    ''' <param name="ParameterValue">The new parameter value</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetParameterByName(ByVal ParameterName As String, ByVal ParameterValue As String) As Boolean
        Return SPBN(ParameterName, ParameterValue, EnumSets.ParamDataTypes.usrString)
    End Function

    ''' <summary>
    ''' Sets the value of a named parameter
    ''' </summary>
    ''' <param name="ParameterName">The name of the parameter to be changed</param>
    ''' <param name="ParameterValue">The new parameter value</param>
    ''' <param name="ParameterValueType">The type of value to be inserted - EnumSets.ParamDataTypes</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetParameterByName(ByVal ParameterName As String, ByVal ParameterValue As String, ByVal ParameterValueType As EnumSets.ParamDataTypes) As Boolean
        Return SPBN(ParameterName, ParameterValue, ParameterValueType)
    End Function

    'If the name does not exist in the ParameterValues table then the following accessing rules apply:
    '   Check that the name is already used.
    '   Check the last user assigned number in the ParameterValues row PID 90000, LastUserParameter 
    '   Add 1 to this number and replace the current last ID number with the new value
    '   Add a new row to the ParameterValues table set the PID to the new number provided the type is Good. (Copy numerics to short.
    Private Function SPBN(ByVal PName As String, ByVal PValue As String, ByVal ParameterValueType As EnumSets.ParamDataTypes) As Boolean
        Dim retCode As Boolean = True 'Default to success
        Dim strInsertCommand As String
        Dim selQuery As String = ""
        Dim SQL As New StringBuilder("")
        Dim strUpdateCommand As String = ""
        Dim nPID As Integer = 0

        ' ParameterNameExists and GetLastUserPID each clear e again. After this call, e holds only
        ' the errors raised from the last of those calls onward.
        e.Clear()
        Try
            If cnnConfig Is Nothing Then
                CreateNewConnection()
            End If
            'First check the parameter name exists. If not, add it to the data table ParameterValues if possible.
            If Not ParameterNameExists(PName) Then
                nPID = GetLastUserPID() 'The parameter ID must be accessed from table ParameterValues PID
                If nPID > 0 Then
                    nPID = nPID + 1
                End If
                strInsertCommand = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES (" & nPID.ToString & "," & _
                    CInt(ParameterValueType).ToString & ",'" & Replace(PName, "'", "''") & "','" & Replace(PValue, "'", "''") & "','','',0,'User custom parameter value')"
                If Not ExecuteTextQuery(strInsertCommand) Then
                    retCode = False
                End If
                'If the insert worked then we need to adjust the LastUserParameter variable.
                If retCode Then
                    ' Advanced only after a successful insert, so a failed insert does not use up
                    ' a number.
                    SetLastUserPID(nPID)
                End If
            Else
                SQL.Append("UPDATE ParameterValues SET ParameterValue = '")
                SQL.Append(Replace(PValue, "'", "''") & "'")
                SQL.Append(" WHERE ParameterName = '" & Replace(PName, "'", "''") & "'")
                If Not ExecuteTextQuery(SQL.ToString) Then
                    eNew = New ClassErrorData(46, "The update to Parameter named " & PName & " (" & PValue & ") failed.", "5C27DADB6E6DDEE8B264")
                    e.Add(eNew)
                    retCode = False
                End If
            End If

        Catch ex As Exception
            ' An exception here returns False without adding an entry to e.
            retCode = False
        End Try
        Return retCode
    End Function

    ''' <summary>
    ''' Checks if the specified parameter name already exists for this data type.
    ''' </summary>
    ''' <param name="PName">The parameter name possibly existing</param>
    ''' <returns>True if the name exists, false if it does not.</returns>
    ''' <remarks></remarks>
    Private Function ParameterNameExists(ByVal PName As String) As Boolean

        Dim selQuery As String = "SELECT * FROM ParameterValues WHERE ParameterName = '" & Replace(PName, "'", "''") & "'"
        Dim dt As New DataTable
        Dim bnC As Boolean = False   'Default Not Connected

        e.Clear()

        If cnnConfig Is Nothing Then
            CreateNewConnection()
        End If
        Try
            ' The answer is taken from m_bHasData after the query, not from the rows in dt. An
            ' exception gives False.
            dt = SelectRowsIntoDataTable(selQuery)
            bnC = m_bHasData
        Catch ex As Exception
            eNew = New ClassErrorData(602263, 112, ex.Message, "FC706C97D163EA884338", ex.Source, ex.StackTrace)
            e.Add(eNew)
        End Try

        Return bnC
    End Function

    ''' <summary>
    ''' Gets the current last ID associated with a user added data entry. This only works if the type
    ''' is scalar or text or the number would be insignificant.
    ''' </summary>
    ''' <returns>An integer containing the last user parameter. Zero if failed.</returns>
    ''' <remarks>If there is no such number then an attempt to create one will be made in the
    ''' program.</remarks>
    Private Function GetLastUserPID() As Integer
        'Get the last programmer ID number from the ParameterValues table.
        Dim selQuery As String = "SELECT * FROM ParameterValues WHERE ParameterID = 90000"
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        Dim sTicks As String = ""
        Dim nID As Integer = 0

        e.Clear()

        If cnnConfig Is Nothing Then
            CreateNewConnection()
        End If
        Try
            dt = SelectRowsIntoDataTable(selQuery)
            ' Whether the counter row exists is taken from m_bHasData, not from the rows in dt.
            If Not m_bHasData Then
                Dim strInsertCommand As String = "INSERT INTO ParameterValues (ParameterID,ParameterDataType,ParameterName,ParameterValue,LowerLimit,UpperLimit,UsesLimits,Description) VALUES ("
                Try
                    ' The counter row starts at 90000 with limits of 90000 to 100000.
                    ' SetLastUserPID advances it with its own UPDATE, so those limits are not
                    ' checked at that point.
                    strInsertCommand += "90000,11,'LastUserParameter','90000','90000','100000',1,'The last user parameter number used. Do NOT change this.')"
                    If Not ExecuteTextQuery(strInsertCommand) Then
                        nID = 0
                    Else
                        nID = 90000
                    End If
                Catch ex As Exception
                    nID = 0
                End Try
            Else
                dr = dt.Rows(0)
                ' Val reads the stored text, so a non-numeric value gives 0.
                nID = Val(dr.Item("ParameterValue").ToString)
            End If
        Catch ex As Exception
            eNew = New ClassErrorData(602304, 112, ex.Message, "FAA7B50595F01A32DB42", ex.Source, ex.StackTrace)
            e.Add(eNew)
            nID = 0
        End Try
        Return nID
    End Function

    ''' <summary>
    ''' Sets the last user parameter into the ParameterValue data table.
    ''' </summary>
    ''' <param name="NextPid">Integer containing the data</param>
    ''' <returns>True if OK, False if not</returns>
    ''' <remarks>Table ParameterValues contains stats defining unique IDs = 90000 to 100000 for 
    ''' user defined data hence setting and reading parameters from it MUST be controlled properly.
    ''' This data is tagged as a Programmers Record and can only be edited in the program or by carefully
    ''' constructed SQL that uses the programmers default parameter name, ID and instructs the user 
    ''' accordingly.</remarks>
    Private Function SetLastUserPID(ByVal NextPid As Integer) As Boolean
        Dim retCode As Boolean = True 'Default to success
        Dim SQL As New StringBuilder("UPDATE ParameterValues SET ParameterValue = '")

        ' The number is stored as quoted text in ParameterValue and read back with Val by
        ' GetLastUserPID.
        SQL.Append(NextPid.ToString & "'")
        SQL.Append(" WHERE ParameterID = 90000")

        If Not ExecuteTextQuery(SQL.ToString) Then
            eNew = New ClassErrorData(2321, _
                                    "The update to Parameter ID 90000 (" & NextPid.ToString & ") failed.", "08ED14216A3345D22ED3")
            e.Add(eNew)
            retCode = False
        End If

        Return retCode
    End Function

    ''' <summary>
    ''' Gets the number of job records in DataJobs
    ''' </summary>
    ''' <returns>The integer number of records</returns>
    ''' <remarks></remarks>
    Public Function DataJobsCount() As Integer
        Dim selQuery As String = "SELECT COUNT(DataClass) AS JobCount FROM DataJobs"
        Dim dt As New DataTable
        Dim NumDJs As Integer = 0

        dt = SelectRowsIntoDataTable(selQuery)
        If m_bHasData Then
            ' COUNT always returns one row, so an empty table reads as 0.
            NumDJs = CInt(dt.Rows(0).Item("JobCount"))
        End If

        Return NumDJs
    End Function

    ''' <summary>
    ''' Checks that the specified data Job already exists in the class data table.
    ''' </summary>
    ''' <param name="DataClass">The data class to be checked for in the table as string</param>
    ''' <returns>True if it exists, false if it is not present.</returns>
    ''' <remarks></remarks>
    Public Function DataJobExists(ByVal DataClass As String) As Boolean
        Dim tblDCs As New DataTable
        Dim selQuery As String = ""

        selQuery = "SELECT DataClass FROM DataJobs WHERE DataClass = '" & Replace(DataClass, "'", "''") & "'"
        tblDCs = SelectRowsIntoDataTable(selQuery)

        ' The result comes from m_bHasData after the query, not from tblDCs.
        Return m_bHasData
    End Function

    ''' <summary>
    ''' Writes one DataJobs row from 31 ordered values. It updates the row for DataClass if one
    ''' exists and inserts a new row otherwise. It returns False if the count is wrong, a numeric
    ''' entry does not parse, or the statement fails.
    ''' </summary>
    Public Function SetDataJobParameter(ByVal DataClass As String, ListOfParams As List(Of String)) As Boolean
        Dim retCode As Boolean = True
        Dim cnt As Integer = 0
        Dim tname As String = "DataJobs"
        Dim SQL As New StringBuilder("")
        Dim suspended As Boolean = True
        Dim initialised As Boolean = False

        e.Clear()

        ' The list must hold exactly 31 values, in the column order of the Case blocks below, with
        ' AddDays first and JobTicks last. DataClass is passed separately. Any other count returns
        ' False without adding an entry to e.
        If ListOfParams.Count <> 31 Then 'Something is not right.
            retCode = False
        End If

        If retCode Then
            'Numeric columns must hold numbers; text columns have their quotes doubled.
            Dim vals As New List(Of String)
            For cnt = 0 To ListOfParams.Count - 1
                Select Case cnt
                    ' These positions are written into the SQL unquoted, so each must parse as a
                    ' number in the invariant culture with Float style. "1.5" and "-2" pass, while
                    ' "1,5" and "" fail. A failure does not stop the loop, but nothing is written
                    ' afterwards.
                    Case 0, 2, 10, 11, 13, 27, 28, 29, 30
                        Dim num As Decimal
                        If Not Decimal.TryParse(ListOfParams(cnt), NumberStyles.Float, CultureInfo.InvariantCulture, num) Then
                            retCode = False
                        End If
                        vals.Add(ListOfParams(cnt))
                    Case Else
                        ' Text values have their quotes doubled once, here. The builders below
                        ' only wrap them in quotes, so doubling them again would store doubled
                        ' quotes.
                        vals.Add(Replace(ListOfParams(cnt), "'", "''"))
                End Select
            Next
            ' From here on ListOfParams refers to the escaped copy, and the caller's list is left
            ' as it was.
            ListOfParams = vals
        End If

        If retCode Then
            ' The existing row is matched by DataClass only.
            If DataJobExists(DataClass) Then
                initialised = True
                If Val(DataJobsParameter(DataClass, EnumSets.DataJobParams.djpInitialised)) <> 0.0 Then
                    suspended = Not (Val(DataJobsParameter(DataClass, EnumSets.DataJobParams.djpSuspended)) = 0.0)
                End If

                SQL.Append("UPDATE " & tname & " SET ")
                ' The loop runs from 0 to ListOfParams.Count, which is 0 to 31. cnt = 31 matches
                ' no Case, so the list is never indexed past its 31 entries.
                For cnt = 0 To ListOfParams.Count
                    Select Case cnt
                        Case 0 'AddDays
                            SQL.Append("AddDays = ")
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 1 'BaseURL
                            SQL.Append("BaseURL = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 2 'DatedDownload
                            SQL.Append("DatedDownload = ")
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 3 'DateFormat
                            SQL.Append("DateFormat = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 4 'IncomingFileName
                            SQL.Append("IncomingFileName = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 5 'IncomingName
                            SQL.Append("IncomingName = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 6 'IncomingExtension
                            SQL.Append("IncomingExtension = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 7 'PartFormat1
                            SQL.Append("PartFormat1 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 8 'PartFormat2
                            SQL.Append("PartFormat2 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 9 'PartFormat3
                            SQL.Append("PartFormat3 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 10 'Initialised
                            SQL.Append("Initialised = ")
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 11 'MasterJob
                            SQL.Append("MasterJob = ")
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 12 'OutputFolder
                            SQL.Append("OutputFolder = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 13 'PhysicalFile
                            SQL.Append("PhysicalFile = ")
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 14 'SecondaryURL
                            SQL.Append("SecondaryURL = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 15 'Seek0
                            SQL.Append("Seek0 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 16 'Seek1
                            SQL.Append("Seek1 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 17 'Seek2
                            SQL.Append("Seek2 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 18 'Seek3
                            SQL.Append("Seek3 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 19 'Seek4
                            SQL.Append("Seek4 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 20 'Seek5
                            SQL.Append("Seek5 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 21 'Seek6
                            SQL.Append("Seek6 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 22 'Seek7
                            SQL.Append("Seek7 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 23 'Seek8
                            SQL.Append("Seek8 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 24 'Seek9
                            SQL.Append("Seek9 = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 25 'SeekTerminator
                            SQL.Append("SeekTerminator = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 26 'StoreUnzipAs
                            SQL.Append("StoreUnzipAs = ")
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 27 'Suspended
                            SQL.Append("Suspended = ")
                            If initialised Then
                                SQL.Append(ListOfParams(cnt) & ", ")
                            Else
                                SQL.Append(CStr(IIf(suspended, "1", "0")) & ", ")
                            End If
                        Case 28 'ZippedFile
                            SQL.Append("ZippedFile = ")
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 29 'ZipType
                            SQL.Append("ZipType = ")
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 30 'JobTicks
                            SQL.Append("JobTicks = ")
                            ' JobTicks is the last column, so it ends with a space and no comma.
                            ' The WHERE clause appended next relies on that space.
                            SQL.Append(ListOfParams(cnt) & " ")
                    End Select
                Next
                SQL.Append("WHERE DataClass = '" & Replace(DataClass, "'", "''") & "'")
            Else
                SQL.Append("INSERT INTO " & tname & " (DataClass,AddDays,BaseURL,DatedDownload,DateFormat,IncomingFileName,IncomingName,IncomingExtension,PartFormat1,PartFormat2,PartFormat3,Initialised,MasterJob,OutputFolder,PhysicalFile,SecondaryURL,Seek0,Seek1,Seek2,Seek3,Seek4,Seek5,Seek6,Seek7,Seek8,Seek9,SeekTerminator,StoreUnzipAs,Suspended,ZippedFile,ZipType,JobTicks) VALUES ('" & Replace(DataClass, "'", "''") & "', ")
                For cnt = 0 To ListOfParams.Count
                    Select Case cnt
                        Case 0 'AddDays
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 1 'BaseURL
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 2 'DatedDownload
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 3 'DateFormat
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 4 'IncomingFileName
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 5 'IncomingName
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 6 'IncomingExtension
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 7 'PartFormat1
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 8 'PartFormat2
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 9 'PartFormat3
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 10 'Initialised
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 11 'MasterJob
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 12 'OutputFolder
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 13 'PhysicalFile
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 14 'SecondaryURL
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 15 'Seek0
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 16 'Seek1
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 17 'Seek2
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 18 'Seek3
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 19 'Seek4
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 20 'Seek5
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 21 'Seek6
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 22 'Seek7
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 23 'Seek8
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 24 'Seek9
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 25 'SeekTerminator
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 26 'StoreUnzipAs
                            SQL.Append("'" & ListOfParams(cnt) & "', ")
                        Case 27 'Suspended
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 28 'ZippedFile
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 29 'ZipType
                            SQL.Append(ListOfParams(cnt) & ", ")
                        Case 30 'JobTicks
                            ' The closing parenthesis ends the VALUES list. The column list in the
                            ' INSERT text above must stay in the same order as these Case blocks.
                            SQL.Append(ListOfParams(cnt) & ")")
                    End Select
                Next
            End If

            If Not ExecuteTextQuery(SQL.ToString) Then
                eNew = New ClassErrorData(2633, _
                                        "The update/insert to the Job Class parameters failed.", "3282CAF997BD2A4972D7")
                e.Add(eNew)
                retCode = False
            End If
        End If
        Return retCode
    End Function

    ''' <summary>
    ''' Sets the value of a parameter for a specific DataClass in the DataJobs table.
    ''' </summary>
    ''' <param name="DataClass">The class name as a string</param>
    ''' <param name="DataJobParameter">The DataJobParameter entry to be set. Use EnumSets.DataJobParams.djp.. to
    ''' ensure no mistakes are made.</param>
    ''' <param name="ParameterValue">The value for the parameter as a string</param>
    ''' <returns>True if success, False if failure</returns>
    ''' <remarks>NB: This has been changed and no longer supports dates and times as they may seg fault</remarks>
    Public Function SetDataJobParameter(ByVal DataClass As String, ByVal DataJobParameter As EnumSets.DataJobParams, ByVal ParameterValue As String) As Boolean
        Return SetDJbParameter(DataClass, DataJobParameter, ParameterValue)
    End Function

#End Region

End Class
