' Reads rows of the PipeExtension table into a data set or data table. Each method opens its own
' connection, builds a SELECT over the same twelve columns, runs it through a SqlDataAdapter and
' closes the connection before returning. The filtered variants turn caller-supplied SqlParameter
' objects into an AND-joined WHERE clause, taking each column name from the parameter name, and
' the Like variants use LIKE for string values. The sorted variants append an ORDER BY built by
' OrderByClause. Both helpers check every column name against the fixed m_astrColumns list, so
' identifiers in the SQL text come from that list and values travel only as parameters.
Imports DigitalPilingSystem.mdlDeclaration
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports Infragistics.Win.UltraWinGrid

Partial Friend NotInheritable Class clsDBPipeExtension

#Region "Select Statements"

    'Comment: Select statements that return the records of the table,
    'ordered by the specified values where a sort is asked for.

    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
     ByVal guidPipeExtensionID As System.Guid _
    ) As clsDtPipeExtension
        ' The sort text becomes a checked ORDER BY list here, before the Try. An empty sort or an
        ' unknown column therefore throws OrderByClause's ApplicationException directly rather
        ' than the wrapped one below. The ID value itself stays a parameter.
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
            "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
            "[OperatorName], [FirstPipeNumber] FROM [PipeExtension] " & _
            "WHERE [PipeExtensionID] = @PipeExtensionID " & _
            "ORDER BY " & OrderByClause(strOrderBy)
        Try
            ' Each call gets a new connection, opened here and released by the Using blocks even
            ' when Fill throws. Calls share nothing but the connection string.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    ' AddWithValue infers the SQL type from the Guid, giving a uniqueidentifier
                    ' parameter that fills the @PipeExtensionID placeholder in strSql.
                    sqlCmd.Parameters.AddWithValue( _
                        "@PipeExtensionID", guidPipeExtensionID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        ' The result is assigned to the function name before Fill, so it becomes
                        ' the return value once Fill succeeds. If Fill throws, the Catch below
                        ' turns the outcome into an exception, and no partly filled table reaches
                        ' the caller.
                        GetDataTableSort = New clsDtPipeExtension
                        sqlAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any other error is wrapped with a fixed message prefix, and ex is kept as
            ' InnerException. Callers catch one exception type while the SqlException or other
            ' cause stays available.
            Throw New System.ApplicationException( _
                "clsDBPipeExtension.GetDataTable: Error retrieving " & _
                "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads every row with no filter and no sort. A call with no arguments binds to this overload
    ''' rather than to the ParamArray GetDataSet.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() As clsDsPipeExtension
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
            "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
            "[OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
        Try
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSet = New clsDsPipeExtension
                        ' Fill with a source table name maps the result into the table named
                        ' PipeExtension in the returned set, creating that table if the set lacks
                        ' one. Row order is whatever the server returns, since there is no ORDER
                        ' BY.
                        sqlAdapter.Fill(GetDataSet, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
                "clsDBPipeExtension.GetDataSet: Error retrieving " & _
                "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads all rows, sorted. strOrderBy must hold at least one valid term, e.g. "Length DESC". An
    ''' empty string throws from OrderByClause before any connection is opened.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPipeExtension
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
            "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
            "[OperatorName], [FirstPipeNumber] FROM [PipeExtension] " & _
            "ORDER BY " & OrderByClause(strOrderBy)
        Try
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSetSort = New clsDsPipeExtension
                        sqlAdapter.Fill(GetDataSetSort, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
                "clsDBPipeExtension.GetDataSet: Error retrieving " & _
                "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    'Comment: Select statement that allows for passing in an
    'array of parameters so that you can alter the WHERE clause

    Public Shared Overloads Function GetDataSet( _
     ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsPipeExtension
        ' Each supplied parameter adds one equality condition to this list, which is joined after
        ' the loop.
        Dim aslstWhere As New List(Of String)
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
            "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
            "[OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
        Try
            ' Every parameter name must start with @, because the same name serves as the
            ' placeholder in the SQL text and, with @ removed, as the column name.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & _
                     spParam.ParameterName)
                End If

                ' Trim removes @ from both ends. ColumnName matches case-insensitively and returns
                ' the stored spelling, so @pilenumber yields "[PileNumber] = @pilenumber". An
                ' unknown name throws here, inside the Try, and is wrapped below.
                aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                    "@"c)) & "] = " & spParam.ParameterName)
            Next spParam

            ' With no parameters no WHERE is added and every row is returned. Two parameters,
            ' @PileNumber and @LocationID, give " WHERE [PileNumber] = @PileNumber AND
            ' [LocationID] = @LocationID".
            If aslstWhere.Count > 0 Then
                strSql &= " WHERE " & String.Join( _
                    " AND ", aslstWhere.ToArray)
            End If

            Using sqlConn As New SqlConnection( _
             g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    ' The caller's SqlParameter objects are attached as they are, so their values,
                    ' types and sizes carry into the query unchanged. The placeholders built above
                    ' use their names exactly.
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSet = New clsDsPipeExtension
                        sqlAdapter.Fill(GetDataSet, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
             "clsDBPipeExtension.GetDataSet: Error retrieving " & _
             "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the WHERE clause as the ParamArray GetDataSet does, then adds ORDER BY. Here
    ''' OrderByClause runs inside the Try, so an invalid sort term or column is wrapped in this
    ''' method's ApplicationException.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort( _
    ByVal strOrderBy As String, _
    ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsPipeExtension
        Dim aslstWhere As New List(Of String)
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
            "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
            "[OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & _
                     spParam.ParameterName)
                End If

                aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                    "@"c)) & "] = " & spParam.ParameterName)
            Next spParam

            If aslstWhere.Count > 0 Then
                strSql &= " WHERE " & String.Join( _
                    " AND ", aslstWhere.ToArray)
            End If

            ' ORDER BY must follow WHERE in the SQL text, so it is appended only after the
            ' conditions are in place.
            strSql &= " ORDER BY " & OrderByClause(strOrderBy)

            Using sqlConn As New SqlConnection( _
             g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSetSort = New clsDsPipeExtension
                        sqlAdapter.Fill(GetDataSetSort, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
             "clsDBPipeExtension.GetDataSet: Error retrieving " & _
             "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    'Comment: Select statement that allows for passing in an
    'array of parameters so that you can alter the WHERE clause.
    'String parameters are matched with LIKE, all others with =.
    'IMPORTANT NOTE: string values should be in the form of "%" & VALUE & "%"
    'in the array to match partial values.

    Public Shared Overloads Function GetDataSetLike( _
     ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsPipeExtension
        ' Works like the ParamArray GetDataSet, except that the operator for each condition
        ' depends on the runtime type of that parameter's Value.
        Dim aslstWhere As New List(Of String)
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
            "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
            "[OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & _
                     spParam.ParameterName)
                End If

                ' Only a Value of type String selects LIKE, while Nothing, DBNull, numbers, dates
                ' and Guids use =. A Value of "%12%" on @PipeNumber gives "[PipeNumber] LIKE
                ' @PipeNumber" and matches any number containing 12. A string with no wildcard has
                ' to match the whole value.
                If TypeOf spParam.Value Is String Then 'for Like parameters
                    aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                         "@"c)) & "] LIKE " & spParam.ParameterName)
                Else 'for equal to parameters
                    aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                         "@"c)) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            If aslstWhere.Count > 0 Then
                ' Mixed conditions are joined the same way, e.g. " WHERE [OperatorName] LIKE
                ' @OperatorName AND [LocationID] = @LocationID".
                strSql &= " WHERE " & String.Join( _
                    " AND ", aslstWhere.ToArray)
            End If

            Using sqlConn As New SqlConnection( _
             g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSetLike = New clsDsPipeExtension
                        sqlAdapter.Fill(GetDataSetLike, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
             "clsDBPipeExtension.GetDataSet: Error retrieving " & _
             "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE-or-equals filter of GetDataSetLike with an ORDER BY from OrderByClause.
    ''' The sort is built inside the Try, so its errors are wrapped.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort( _
    ByVal strOrderBy As String, _
    ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsPipeExtension
        Dim aslstWhere As New List(Of String)
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
            "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
            "[OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & _
                     spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then 'for Like parameters
                    aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                         "@"c)) & "] LIKE " & spParam.ParameterName)
                Else 'for equal to parameters
                    aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                         "@"c)) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            If aslstWhere.Count > 0 Then
                strSql &= " WHERE " & String.Join( _
                    " AND ", aslstWhere.ToArray)
            End If

            strSql &= " ORDER BY " & OrderByClause(strOrderBy)

            Using sqlConn As New SqlConnection( _
             g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSetLikeSort = New clsDsPipeExtension
                        sqlAdapter.Fill(GetDataSetLikeSort, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
             "clsDBPipeExtension.GetDataSet: Error retrieving " & _
             "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads a single row by key into the data set. When no row has that ID, the result is an empty
    ''' PipeExtension table rather than an error.
    ''' </summary>
    Public Shared Overloads Function GetDataSet( _
     ByVal guidPipeExtensionID As System.Guid _
    ) As clsDsPipeExtension
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
                "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
                "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
                "[OperatorName], [FirstPipeNumber] FROM [PipeExtension] " & _
                "WHERE [PipeExtensionID] = @PipeExtensionID"
        Try
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddWithValue( _
                        "@PipeExtensionID", guidPipeExtensionID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSet = New clsDsPipeExtension
                        sqlAdapter.Fill(GetDataSet, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
                "clsDBPipeExtension.GetDataSet: Error retrieving " & _
                "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up a key and adds ORDER BY. As in the other sorted overloads with a fixed WHERE, the
    ''' sort text is checked before the Try and its errors are not wrapped.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort( _
    ByVal strOrderBy As String, _
    ByVal guidPipeExtensionID As System.Guid _
    ) As clsDsPipeExtension
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
                "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
                "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
                "[OperatorName], [FirstPipeNumber] FROM [PipeExtension] " & _
                "WHERE [PipeExtensionID] = @PipeExtensionID " & _
                "ORDER BY " & OrderByClause(strOrderBy)
        Try
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddWithValue( _
                        "@PipeExtensionID", guidPipeExtensionID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetDataSetSort = New clsDsPipeExtension
                        sqlAdapter.Fill(GetDataSetSort, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
                "clsDBPipeExtension.GetDataSet: Error retrieving " & _
                "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function


#Region "Retrieve Records only"

    ''' <summary>
    ''' Runs the same query and returns the same shape as GetDataSet(Guid). The only difference is
    ''' the GetRecord prefix on wrapped errors.
    ''' </summary>
    Public Shared Function GetRecord( _
     ByVal guidPipeExtensionID As System.Guid _
    ) As clsDsPipeExtension
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
                "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
                "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
                "[OperatorName], [FirstPipeNumber] FROM [PipeExtension] " & _
                "WHERE [PipeExtensionID] = @PipeExtensionID"
        Try
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddWithValue( _
                        "@PipeExtensionID", guidPipeExtensionID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetRecord = New clsDsPipeExtension
                        sqlAdapter.Fill(GetRecord, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
                "clsDBPipeExtension.GetRecord: Error retrieving " & _
                "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters by equality as the ParamArray GetDataSet does. Called with no arguments it binds
    ''' here, since GetRecord has no parameterless overload, and it then returns every row.
    ''' </summary>
    Public Shared Function GetRecord( _
    ByVal ParamArray aspParams() As SqlParameter _
   ) As clsDsPipeExtension
        Dim aslstWhere As New List(Of String)
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
                "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
                "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
                "[OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & _
                     spParam.ParameterName)
                End If

                aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                    "@"c)) & "] = " & spParam.ParameterName)
            Next spParam

            If aslstWhere.Count > 0 Then
                strSql &= " WHERE " & String.Join( _
                    " AND ", aslstWhere.ToArray)
            End If

            Using sqlConn As New SqlConnection( _
             g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetRecord = New clsDsPipeExtension
                        sqlAdapter.Fill(GetRecord, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
             "clsDBPipeExtension.GetRecord: Error retrieving " & _
             "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Applies the LIKE-or-equals filter of GetDataSetLike under the GetRecord error prefix, with
    ''' no sort.
    ''' </summary>
    Public Shared Function GetRecordLike( _
    ByVal ParamArray aspParams() As SqlParameter _
   ) As clsDsPipeExtension
        Dim aslstWhere As New List(Of String)
        Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], " & _
                "[PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " & _
                "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], " & _
                "[OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                     "Parameter name missing leading '@'. Parameter: " & _
                     spParam.ParameterName)
                End If

                ' The same String test as in GetDataSetLike, so a Guid or numeric key given here
                ' is still compared with =.
                If TypeOf spParam.Value Is String Then 'for Like parameters
                    aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                         "@"c)) & "] LIKE " & spParam.ParameterName)
                Else 'for equal to parameters
                    aslstWhere.Add("[" & ColumnName(spParam.ParameterName.Trim( _
                         "@"c)) & "] = " & spParam.ParameterName)
                End If

            Next spParam

            If aslstWhere.Count > 0 Then
                strSql &= " WHERE " & String.Join( _
                    " AND ", aslstWhere.ToArray)
            End If

            Using sqlConn As New SqlConnection( _
             g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSql, sqlConn)
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        GetRecordLike = New clsDsPipeExtension
                        sqlAdapter.Fill(GetRecordLike, "PipeExtension")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException( _
             "clsDBPipeExtension.GetRecord: Error retrieving " & _
             "data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

#End Region
#End Region

    ''' <summary>
    ''' Holds the twelve column names in their stored spelling, matching the SELECT lists above.
    ''' ColumnName and OrderByClause put only entries from this array into SQL text. A column added
    ''' to the queries must also be added here before it can be filtered or sorted on.
    ''' </summary>
    Private Shared ReadOnly m_astrColumns() As String = New String() { _
        "PipeExtensionID", "PipeRecordID", "PileNumber", "PipeNumber", _
        "LocationID", "Length", "Signature", "CreatedDate", "ModifiedDate", _
        "LengthTrimmedForWeldPrep", "OperatorName", "FirstPipeNumber"}

    ''' <summary>
    ''' Does a linear, case-insensitive ordinal lookup that returns the stored spelling, e.g.
    ''' "locationid" returns "LocationID". Text with a leftover @ or bracket does not match, which
    ''' is why callers strip those first. A miss throws an ApplicationException naming the table and
    ''' the rejected text.
    ''' </summary>
    Private Shared Function ColumnName(ByVal strName As String) As String
        For Each strColumn As String In m_astrColumns
            If String.Equals(strColumn, strName, StringComparison.OrdinalIgnoreCase) Then
                Return strColumn
            End If
        Next strColumn
        Throw New System.ApplicationException( _
            "Unknown column in table ""PipeExtension"": " & strName)
    End Function

    ''' <summary>
    ''' Rebuilds the caller's sort text term by term into a bracketed, validated ORDER BY list. For
    ''' example, "pilenumber desc, [Length]" splits at the comma. The first term gives "[PileNumber]
    ''' DESC", the second loses its brackets and gives "[Length]", and the result is "[PileNumber]
    ''' DESC, [Length]".
    ''' </summary>
    Private Shared Function OrderByClause(ByVal strOrderBy As String) As String
        Dim aslstTerms As New List(Of String)
        ' Nothing is treated as an empty string, which still yields one empty term and so throws
        ' below. A trailing comma, as in "Length,", also leaves an empty term and fails.
        For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
            ' Spaces, tabs and line breaks all separate the column from the direction, and
            ' RemoveEmptyEntries collapses runs of them.
            Dim astrParts() As String = strTerm.Split( _
                New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, _
                StringSplitOptions.RemoveEmptyEntries)
            ' Each term must be a column alone or a column plus one direction word. "Length DESC
            ' x" has three parts and an empty term has none, so both are rejected with the whole
            ' original text in the message.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New System.ApplicationException( _
                    "Invalid sort expression: " & strOrderBy)
            End If
            ' Any leading [ and trailing ] are removed before the lookup and the name is bracketed
            ' again on output. "[Length]" and "Length" therefore give the same term.
            Dim strColumn As String = ColumnName( _
                astrParts(0).TrimStart("["c).TrimEnd("]"c))
            Dim strDirection As String = String.Empty
            If astrParts.Length = 2 Then
                ' The direction is compared in upper case, so desc and Desc are accepted and
                ' written as DESC. Any other word fails.
                strDirection = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New System.ApplicationException( _
                        "Invalid sort expression: " & strOrderBy)
                End If
                ' A term with no direction word is emitted bare and takes SQL Server's default
                ' ascending order.
                strDirection = " " & strDirection
            End If
            aslstTerms.Add("[" & strColumn & "]" & strDirection)
        Next strTerm
        ' The terms are joined with ", " in the order given, so the first term is the primary sort
        ' key.
        Return String.Join(", ", aslstTerms.ToArray)
    End Function

End Class
