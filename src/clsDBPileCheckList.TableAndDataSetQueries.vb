' Reads rows of the PileCheckList table into a new typed DataTable (clsDtPileCheckList) or typed
' DataSet (clsDsPileCheckList), selecting the same fifteen columns in every query. Filters come
' either from one Guid matched against PileCheckListID, or from SqlParameter arrays whose names,
' minus the '@', become the column names of an AND-joined WHERE clause. The Like variants compare
' String values with LIKE and all other values with '='. The Sort variants append the caller's
' text after ORDER BY. Each call opens its own connection from g_strConnectionString and wraps any
' failure except a thread abort in an ApplicationException that keeps the original as
' InnerException.
Partial Friend NotInheritable Class clsDBPileCheckList

#Region "GetDataTable..."

#Region "Get Data Table from List in the order specified"
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileCheckList.clsDtPileCheckList
        Try
            Dim lstWhereClauses As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            ' Append WHERE Clauses
            For Each asp As SqlClient.SqlParameter In aspParams
                ' Only the leading '@' is checked, before any connection is opened. A name such as
                ' 'LocationID' throws here, and the Catch below wraps that exception again with
                ' the table message.
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                ' Trim(Chr(64)) strips '@' from both ends of the name, so '@PileNumber' yields
                ' '[PileNumber] = @PileNumber'. The placeholder keeps its '@' so it binds to the
                ' same parameter object that is added to the command below.
                lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] = " & asp.ParameterName)
            Next asp
            If lstWhereClauses.Count > 0 Then
                ' Join puts ' AND ' between clauses, so every filter must hold. For example,
                ' @LocationID and @PileNumber give ' WHERE [LocationID] = @LocationID AND
                ' [PileNumber] = @PileNumber'. A name passed twice produces two clauses on the
                ' same column.
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            ' Append ORDER BY Clause
            strSQL &= " ORDER BY " & strOrderBy
            ' strOrderBy is appended as raw SQL text, such as '[PileNumber] DESC', so it must be a
            ' valid ORDER BY list. An empty string leaves a bare ORDER BY, which the server
            ' rejects, and the caller receives the wrapped ApplicationException.
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened here, so Fill uses it as it is instead of opening and
                ' closing it itself.
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.AddRange(aspParams)
                    ' Fill DataTable
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim dt As New clsDBPileCheckList.clsDtPileCheckList
                        ' Fill maps the result columns into the typed table by name. When no row
                        ' matches, it leaves the table empty rather than failing.
                        da.Fill(dt)
                        ' Returning from inside the Using blocks disposes the adapter, command and
                        ' connection on the way out, and disposing the connection closes it.
                        Return dt
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so it is not wrapped like the other errors
            ' below.
            Throw
        Catch ex As Exception
            ' Every other failure becomes an ApplicationException whose InnerException keeps the
            ' original error. This includes the '@' check above, open and SQL errors, and fill
            ' errors.
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Get Data Table from List"
    ''' <summary>
    ''' Same filter building as GetDataSetLike, but the result is a clsDtPileCheckList. No ORDER BY
    ''' is added, so row order is whatever the server returns.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileCheckList.clsDtPileCheckList
        Try
            Dim lstWhereClauses As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            ' Append WHERE Clauses
            For Each asp As SqlClient.SqlParameter In aspParams
                ' The missing-'@' error thrown here is caught and rewrapped by the outer Catch,
                ' like any other failure.
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                ' The choice depends on the runtime type of Value. A String such as 'P1%' gives
                ' '[PileNumber] LIKE @PileNumber', so SQL Server's LIKE pattern characters apply.
                ' A Guid, Boolean or date, or a Nothing or DBNull value, is not a String and gets
                ' '='.
                If TypeOf asp.Value Is String Then
                    lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] LIKE " & asp.ParameterName)
                Else
                    lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] = " & asp.ParameterName)
                End If
            Next asp
            If lstWhereClauses.Count > 0 Then
                ' Mixed clauses join the same way, e.g. '[PileNumber] LIKE @PileNumber AND
                ' [LocationID] = @LocationID'.
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.AddRange(aspParams)
                    ' Fill DataTable
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim dt As New clsDBPileCheckList.clsDtPileCheckList
                        da.Fill(dt)
                        ' The returned table is new on every call and is disconnected once the
                        ' Using blocks close the connection.
                        Return dt
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Get Data Table from List in the order specified"
    ''' <summary>
    ''' Combines the LIKE-or-'=' choice of GetDataTableLike with the caller-supplied ORDER BY of
    ''' GetDataTableSort.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileCheckList.clsDtPileCheckList
        Try
            Dim lstWhereClauses As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            ' Append WHERE Clauses
            For Each asp As SqlClient.SqlParameter In aspParams
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                ' String values use LIKE and every other value uses '='. A String with no pattern
                ' characters therefore still matches only that exact text.
                If TypeOf asp.Value Is String Then
                    lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] LIKE " & asp.ParameterName)
                Else
                    lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] = " & asp.ParameterName)
                End If
            Next asp
            If lstWhereClauses.Count > 0 Then
                ' The WHERE clause must come before the ORDER BY appended next; the statement is
                ' built in that order.
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            ' Append ORDER BY Clause
            strSQL &= " ORDER BY " & strOrderBy
            ' strOrderBy is concatenated after the filters as SQL text, so an empty value fails at
            ' the server and is reported through the wrapped exception.
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.AddRange(aspParams)
                    ' Fill DataTable
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim dt As New clsDBPileCheckList.clsDtPileCheckList
                        da.Fill(dt)
                        Return dt
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

    ' DataTable with a where clause
    Public Shared Overloads Function GetDataTable(ByVal guidPileCheckListID As System.Guid) As clsDBPileCheckList.clsDtPileCheckList
        ' Looks up rows by one Guid. AddWithValue infers the parameter type from the Guid value,
        ' and a Guid with no matching row yields an empty table rather than an error.
        Try
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    ' The parameter name here must match the @PileCheckListID placeholder written
                    ' into strSQL above.
                    cmd.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim dt As New clsDBPileCheckList.clsDtPileCheckList
                        da.Fill(dt)
                        Return dt
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Get Data Table from List in the order specified"
    ''' <summary>
    ''' Same single-Guid lookup as GetDataTable, with strOrderBy appended after the WHERE clause. A
    ''' call with a String and a Guid binds to this overload rather than the ParamArray one.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidPileCheckListID As System.Guid) As clsDBPileCheckList.clsDtPileCheckList
        Try
            ' The sort text follows the fixed WHERE clause directly, e.g. '... WHERE
            ' [PileCheckListID] = @PileCheckListID ORDER BY [CreatedDate]'.
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID ORDER BY " & strOrderBy
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    cmd.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim dt As New clsDBPileCheckList.clsDtPileCheckList
                        da.Fill(dt)
                        Return dt
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Get Data Set from the List of all records"
    ''' <summary>
    ''' Returns every row with no filter and no guaranteed order.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() As clsDsPileCheckList
        Try
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim ds As New clsDsPileCheckList
                        ' Passing the name "PileCheckList" makes Fill load the rows into the
                        ' DataSet table of that name, creating the table if the DataSet has none
                        ' by that name.
                        da.Fill(ds, "PileCheckList")
                        Return ds
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Get Data Set from the List in the order specified"
    ''' <summary>
    ''' Reads all rows unfiltered in the caller's order. The sort text is concatenated straight into
    ''' the fixed SELECT.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPileCheckList
        Try
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] ORDER BY " & strOrderBy
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim ds As New clsDsPileCheckList
                        ' The rows land in the "PileCheckList" table of the new DataSet, the same
                        ' table the other DataSet methods fill.
                        da.Fill(ds, "PileCheckList")
                        Return ds
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Get Data Set from List passing sql params"
    ''' <summary>
    ''' Equality-only filtered read into the DataSet. A String value is compared with '=', so '%' in
    ''' it matches a literal percent sign, unlike in GetDataSetLike. Zero parameters produce the
    ''' same query as the parameterless GetDataSet.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCheckList
        Try
            Dim lstWhereClauses As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            ' Append WHERE Clauses
            For Each asp As SqlClient.SqlParameter In aspParams
                ' Each name is checked before any SQL runs, so a bad name never reaches the
                ' server.
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] = " & asp.ParameterName)
            Next asp
            If lstWhereClauses.Count > 0 Then
                ' All clauses are AND-ed together, so adding a parameter can only narrow the
                ' result.
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.AddRange(aspParams)
                    ' Fill DataSet
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim ds As New clsDsPileCheckList
                        ' The filtered rows go into the "PileCheckList" table, and the DataSet is
                        ' returned after the Using blocks have disposed the connection.
                        da.Fill(ds, "PileCheckList")
                        Return ds
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Get Data Set from List passing sql params in the order specified"
    ''' <summary>
    ''' Equality filters followed by the caller's ORDER BY, returned as a DataSet. This is the
    ''' DataSet counterpart of the ParamArray GetDataTableSort.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCheckList
        Try
            Dim lstWhereClauses As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            ' Append WHere Clauses
            For Each asp As SqlClient.SqlParameter In aspParams
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                ' As in the other builders, the column name comes from the parameter name, e.g.
                ' '@HelmetOK' gives '[HelmetOK] = @HelmetOK'.
                lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] = " & asp.ParameterName)
            Next asp
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            ' Apend ORDER BY Clause
            strSQL &= " ORDER BY " & strOrderBy
            ' By this point strSQL ends with ' ORDER BY ' plus strOrderBy, which must name valid
            ' columns or expressions for the statement to run.
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.AddRange(aspParams)
                    ' Fill DataSet
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim ds As New clsDsPileCheckList
                        da.Fill(ds, "PileCheckList")
                        Return ds
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Get Data Set from List passing sql params with support for Like"
    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike: String values are compared with LIKE, other values
    ''' with '=', and no ORDER BY is added.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCheckList
        Try
            Dim lstWhereClauses As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            ' Append WHERE Clauses
            For Each asp As SqlClient.SqlParameter In aspParams
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                ' TypeOf is evaluated per parameter, so one call can mix LIKE and '=' clauses
                ' depending on each value's runtime type.
                If TypeOf asp.Value Is String Then
                    lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] LIKE " & asp.ParameterName)
                Else
                    lstWhereClauses.Add("[" & asp.ParameterName.Trim(Chr(64)) & "] = " & asp.ParameterName)
                End If
            Next asp
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray(), " AND ")
            End If
            Using cn As New SqlClient.SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.AddRange(aspParams)
                    ' Fill DataSet
                    Using da As New SqlClient.SqlDataAdapter(cmd)
                        Dim ds As New clsDsPileCheckList
                        da.Fill(ds, "PileCheckList")
                        ' The DataSet's "PileCheckList" table holds only rows that satisfy every
                        ' LIKE and '=' clause; if none qualify, the table is empty.
                        Return ds
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try
    End Function
#End Region

End Class
