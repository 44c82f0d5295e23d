' Runs read-only SELECT queries against the PileCheckList table on a connection and transaction
' the caller supplies, and returns the rows in a typed table or data set. The filtered methods
' build the WHERE clause from the SqlParameter objects themselves: each parameter's name, minus
' its "@", is used as the column name, and the conditions are joined with AND. The Like methods
' use LIKE in place of "=" for string values. The Sort methods check the ORDER BY text against a
' column-list pattern before adding it. Any exception other than a thread abort is rethrown as an
' ApplicationException, with the original kept as the inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions


Partial Friend NotInheritable Class clsDBPileCheckList


#Region " GetDataTable "

    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileCheckList

        Try

            Dim lstrParams As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            For Each spParam As SqlParameter In aspParams
                ' Each name must start with "@" because the same text is used both as the SQL
                ' placeholder and, once the "@" is stripped, as the column name. A name without it
                ' would produce an unusable condition.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes every leading and trailing "@". The remaining text goes into the
                ' SQL unchanged between brackets, so it must be an exact column name, or the
                ' server rejects the query. A DBNull value still produces "=", which matches no
                ' row under SQL Server's default ANSI_NULLS setting.
                lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstrParams.Count > 0 Then
                ' Join is the Visual Basic string function. Three parameters give "A = @A AND B =
                ' @B AND C = @C".
                strSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
            End If

            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are attached to this command. Each one
                ' must not already belong to another command's parameter collection, or AddRange
                ' throws.
                sqlComm.Parameters.AddRange(aspParams)

                Using sqlDa As New SqlDataAdapter(sqlComm)
                    Dim dt As New clsDtPileCheckList
                    ' Fill opens the connection if it is closed and closes it again afterwards. A
                    ' query with no matches returns an empty table, not Nothing.
                    sqlDa.Fill(dt)
                    Return dt
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on unchanged, so the general handler below never turns it
            ' into a data error.
            Throw
        Catch ex As Exception
            ' The "@" check and the ORDER BY check throw inside this Try, so their
            ' ApplicationExceptions also arrive wrapped. Callers see this prefixed message, with
            ' the first exception as InnerException.
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileCheckList

        Try

            Dim lstrParams As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
            End If

            ' Only column names, each with an optional ASC or DESC, separated by commas pass. For
            ' example, "[PileNumber] DESC, [CreatedDate]" is accepted, while anything containing
            ' ';', quotes, '-' or parentheses is rejected. The check runs before the command is
            ' created, so a rejected clause never reaches the server.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Nothing skips both the pattern check and the append. A whitespace-only string passes
            ' the pattern, because the whole column list is optional, and then its trimmed length
            ' of zero leaves the query unsorted. Accepted text is appended untrimmed, which SQL
            ' Server ignores.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlComm.Parameters.AddRange(aspParams)

                Using sqlDa As New SqlDataAdapter(sqlComm)
                    Dim dt As New clsDtPileCheckList
                    sqlDa.Fill(dt)
                    Return dt
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileCheckList

        Try

            Dim lstrParams As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value when the call is made. Nothing,
                ' DBNull, Guid, numbers and dates are not String, so they use "=". A string sent
                ' to a non-text column still uses LIKE.
                If TypeOf spParam.Value Is String Then
                    lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
            End If

            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlComm.Parameters.AddRange(aspParams)

                Using sqlDa As New SqlDataAdapter(sqlComm)
                    Dim dt As New clsDtPileCheckList
                    sqlDa.Fill(dt)
                    Return dt
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE/equality filter of GetDataTableLike with the checked ORDER BY of
    ''' GetDataTableSort. The WHERE text is built first, then the sort text is checked and appended,
    ''' and only then is the command created.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileCheckList

        Try

            Dim lstrParams As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
            End If

            ' Uses the same pattern and rules as the check in GetDataTableSort. An order clause
            ' such as "[CreatedDate] DESC, [PileNumber]" passes, and the query runs only if it
            ' does.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Only applied when the text has something besides whitespace, so Nothing or ""
            ' returns the rows in whatever order the server chooses.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlComm.Parameters.AddRange(aspParams)

                Using sqlDa As New SqlDataAdapter(sqlComm)
                    Dim dt As New clsDtPileCheckList
                    sqlDa.Fill(dt)
                    Return dt
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " GetDataTable By Key "

    ''' <summary>
    ''' Looks up rows by a single PileCheckListID value instead of a parameter list. The SQL text is
    ''' fixed, so no name checks are needed. The result is a typed table that may hold zero or more
    ''' rows.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileCheckListID As System.Guid) As clsDtPileCheckList

        Try

            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

            Using CommSP As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the parameter type from the Guid, so the value is sent as a
                ' uniqueidentifier and compared directly with the column.
                CommSP.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)
                Using dsSP As New SqlDataAdapter(CommSP)
                    Dim dt As New clsDtPileCheckList
                    dsSP.Fill(dt)
                    Return dt
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same key lookup as the Guid overload of GetDataTable, with an optional ORDER BY. Here the
    ''' order text is checked before the SQL is built; in the filtered methods it is checked after,
    ''' and in both cases before any command exists.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileCheckListID As System.Guid) As clsDtPileCheckList

        Try

            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"
            ' Blank or Nothing order text leaves the fixed key query unchanged.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using CommSP As New SqlCommand(strSQL, scConnection, stTransaction)
                CommSP.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)
                Using dsSP As New SqlDataAdapter(CommSP)
                    Dim dt As New clsDtPileCheckList
                    dsSP.Fill(dt)
                    Return dt
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " GetDataSet "

    ''' <summary>
    ''' Reads the whole table with no filter and returns it inside the typed data set rather than as
    ''' a standalone table.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPileCheckList

        Try

            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            Using CommSP As New SqlCommand(strSQL, scConnection, stTransaction)
                Using dsSP As New SqlDataAdapter(CommSP)
                    Dim ds As New clsDsPileCheckList
                    ' The source table name makes Fill put the rows into the data set table called
                    ' PileCheckList. Fill adds a table with that name if the data set lacks one.
                    dsSP.Fill(ds, "PileCheckList")
                    Return ds
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Whole-table read into the typed data set, sorted by the checked order text. Nothing or
    ''' whitespace gives the same result as the two-argument GetDataSet.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPileCheckList

        Try

            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"
            ' The ORDER BY clause is appended straight after FROM, because this query has no WHERE
            ' clause.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using CommSP As New SqlCommand(strSQL, scConnection, stTransaction)
                Using dsSP As New SqlDataAdapter(CommSP)
                    Dim ds As New clsDsPileCheckList
                    dsSP.Fill(ds, "PileCheckList")
                    Return ds
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter from the parameter list, returned in the data set. Called with no
    ''' parameters, it produces the same unfiltered query as the two-argument overload.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

        Try

            Dim lstrParams As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Builds the same "[Column] = @Column" conditions as GetDataTable, so the same
                ' naming rule applies: after the "@" is stripped, the name must be a column name.
                lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
            End If

            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlComm.Parameters.AddRange(aspParams)

                Using sqlDa As New SqlDataAdapter(sqlComm)
                    Dim ds As New clsDsPileCheckList
                    sqlDa.Fill(ds, "PileCheckList")
                    ' The data set is returned after the rows are loaded. Disposing the adapter
                    ' and command at the end of the Using blocks does not affect the loaded rows.
                    Return ds
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filtered and sorted data set read. The steps run in this order: equality conditions, then
    ''' the ORDER BY check, then the append, then the command and the Fill. Any error stops the call
    ''' before Fill.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

        Try

            Dim lstrParams As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
            End If

            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Appended after the WHERE clause, so a call with "@LocationID" and "[PileNumber]"
            ' yields "... WHERE [LocationID] = @LocationID ORDER BY [PileNumber]".
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlComm.Parameters.AddRange(aspParams)

                Using sqlDa As New SqlDataAdapter(sqlComm)
                    Dim ds As New clsDsPileCheckList
                    sqlDa.Fill(ds, "PileCheckList")
                    Return ds
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Same wrapping as in the table methods. The inner exception carries the SqlException
            ' or validation error that caused the failure.
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

        Try

            Dim lstrParams As New List(Of String)
            Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The check is on the value's runtime type, as in GetDataTableLike. A numeric
                ' string stays on LIKE, while a boxed number or Guid uses "=".
                If TypeOf spParam.Value Is String Then
                    lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstrParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrParams.ToArray, " AND ")
            End If

            Using sqlComm As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlComm.Parameters.AddRange(aspParams)

                Using sqlDa As New SqlDataAdapter(sqlComm)
                    Dim ds As New clsDsPileCheckList
                    ' Fills the data set table named PileCheckList, as the other data set methods
                    ' do. A call that matches nothing leaves that table empty but still returns
                    ' the data set.
                    sqlDa.Fill(ds, "PileCheckList")
                    Return ds
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)
        End Try

    End Function

#End Region


End Class
