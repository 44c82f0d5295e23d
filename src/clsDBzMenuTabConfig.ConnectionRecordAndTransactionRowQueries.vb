Option Strict Off
Option Explicit On

Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzMenuTabConfig

#Region "Data Access Methods"

    '================================================================================
    ' GetDataSet
    '================================================================================

    ''' <summary>
    ''' Gets a data set containing all records in the zMenuTabConfig table sorted by the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">String containing a valid ORDER BY clause on the zMenuTabConfig table.</param>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="aspParams">Optional list of parameters to match in the WHERE clause.</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuTabConfig
        Try
            Dim lstrWhereClauses As New List(Of String)

            ' Start Select Statement
            Dim strSelect As String = _
                    "SELECT " & _
                            "[MenuID], " & _
                            "[MenuConfigID], " & _
                            "[MenuName], " & _
                            "[IsActive] " & _
                        "FROM [zMenuTabConfig]"


            ' Parse Parameters for WHERE Clause
            For Each p As SqlParameter In aspParams
                ' Each parameter name doubles as the column name, so it must start with '@'. This
                ' throw happens inside the Try, so the caller gets it wrapped by the general
                ' handler below.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                                    "Parameter name missing leading '@'. Parameter: " _
                                            & p.ParameterName)
                End If
                ' The column is the parameter name with '@' trimmed. For example, "@MenuName"
                ' gives "[MenuName] = @MenuName", so every name must match a column of
                ' zMenuTabConfig.
                lstrWhereClauses.Add( _
                        "[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            ' Finish Select Statement
            If lstrWhereClauses.Count > 0 Then
                ' With no parameters there is no WHERE and every row is returned. Several
                ' parameters are joined with AND, so each extra one narrows the result.
                strSelect += " WHERE " + Join(lstrWhereClauses.ToArray, " AND ")
            End If
            ' strOrderBy is appended right after the keyword, so pass only the column list, e.g.
            ' "[MenuName], [IsActive] DESC". An empty string leaves a bare ORDER BY and the query
            ' fails.
            strSelect += " ORDER BY " + strOrderBy

            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                ' The caller's SqlParameter objects are attached to this command. An SqlParameter
                ' can belong to only one parameter collection at a time.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    ' Giving the table name makes Fill load the data set's zMenuTabConfig table
                    ' instead of adding a new one. Fill opens a closed connection and closes it
                    ' again, and leaves an open connection open.
                    adpData.Fill(dstReturn, _
                            "zMenuTabConfig")
                    ' Leaving the Using blocks disposes the adapter and command but not the data
                    ' set, which now belongs to the caller.
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not reported as a data access error.
            Throw

        Catch ex As Exception
            ' Every other failure, including the missing '@' check, reaches the caller as
            ' ApplicationException with the original as InnerException.
            Throw New ApplicationException(
                    "clsDBzMenuTabConfig.GetDataSet: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a data set containing all records in the zMenuTabConfig table based on the 
    ''' paramterized "LIKE" filter.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="aspParams"> List of parameters to match in the WHERE clause. 
    ''' These will use a LIKE comparison if the values are strings, and an equality 
    ''' comparison otherwise</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetDataSetLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuTabConfig
        Try
            Dim lstrWhereClauses As New List(Of String)

            ' Start Select Statement
            Dim strSelect As String = _
                    "SELECT " & _
                            "[MenuID], " & _
                            "[MenuConfigID], " & _
                            "[MenuName], " & _
                            "[IsActive] " & _
                        "FROM [zMenuTabConfig]"

            ' Parse Parameters for WHERE Clause
            For Each p As SqlParameter In aspParams
                ' Same naming rule as the exact-match methods: the name without '@' is the column.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                                    "Parameter name missing leading '@'. Parameter: " _
                                            & p.ParameterName)
                End If
                ' Only String values use LIKE, so % and _ in the value act as wildcards. For
                ' example, "Pile%" matches every name starting with "Pile", and a string without
                ' wildcards behaves like equality. Nothing, DBNull.Value and non-string values
                ' fall to the "=" branch.
                If TypeOf p.Value Is String Then
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            ' Finish Select Statement
            If lstrWhereClauses.Count > 0 Then
                ' No ORDER BY is added, so the row order is whatever the server returns.
                strSelect += " WHERE " + Join(lstrWhereClauses.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    adpData.Fill(dstReturn, _
                            "zMenuTabConfig")
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not wrapped as a data access error.
            Throw

        Catch ex As Exception
            ' Other failures are wrapped with the original kept as InnerException.
            Throw New ApplicationException(
                    "clsDBzMenuTabConfig.GetDataSet: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a data set containing all records in the zMenuTabConfig table based on the
    ''' paramterized "LIKE" filter and sorted by the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">String containing a valid ORDER BY clause on the zMenuTabConfig table.</param>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="aspParams"> List of parameters to match in the WHERE clause. 
    ''' These will use a LIKE comparison if the values are strings, and an equality 
    ''' comparison otherwise</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetDataSetLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuTabConfig
        Try
            Dim lstrWhereClauses As New List(Of String)

            ' Start Select Statement
            Dim strSelect As String = _
                    "SELECT " & _
                            "[MenuID], " & _
                            "[MenuConfigID], " & _
                            "[MenuName], " & _
                            "[IsActive] " & _
                        "FROM [zMenuTabConfig]"

            ' Parse Parameters for WHERE Clause
            For Each p As SqlParameter In aspParams
                ' The name without '@' becomes the column in the WHERE clause.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                                    "Parameter name missing leading '@'. Parameter: " _
                                            & p.ParameterName)
                End If
                ' Strings compare with LIKE, so wildcards in the value apply. Any other value,
                ' including DBNull.Value, compares with "=".
                If TypeOf p.Value Is String Then
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            ' Finish Select Statement
            If lstrWhereClauses.Count > 0 Then
                strSelect += " WHERE " + Join(lstrWhereClauses.ToArray, " AND ")
            End If
            ' The sort follows the WHERE clause. strOrderBy must hold only the column list,
            ' without the ORDER BY keyword.
            strSelect += " ORDER BY " + strOrderBy

            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                ' The same parameter objects that built the WHERE text supply the values, so names
                ' and placeholders always agree.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    ' Loads the typed zMenuTabConfig table of the data set by name.
                    adpData.Fill(dstReturn, _
                            "zMenuTabConfig")
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDBzMenuTabConfig.GetDataSet: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a data set containing records in the zMenuTabConfig table on primary key(s).
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="guidMenuID">[Guid]</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetDataSet( _
            ByVal scConnection As SqlConnection, _
            ByVal guidMenuID As Guid _
            ) As clsDszMenuTabConfig
        Try
            Dim strSelect As String = _
                    "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                    "FROM [zMenuTabConfig] " & _
                    "WHERE [MenuID] = @MenuID"
            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                ' AddWithValue infers UniqueIdentifier from the Guid argument.
                cmdSelect.Parameters.AddWithValue("@MenuID", guidMenuID)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    ' If no row has this MenuID, the data set comes back with an empty table, not
                    ' Nothing.
                    adpData.Fill(dstReturn, "zMenuTabConfig")
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDBzMenuTabConfig.GetDataSet: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a data set containing records in the zMenuTabConfig table on primary key(s).
    ''' </summary>
    ''' <param name="strOrderBy">String containing a valid ORDER BY clause on the zMenuTabConfig table.</param>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="guidMenuID">[Guid]</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal guidMenuID As Guid _
            ) As clsDszMenuTabConfig
        Try
            ' strOrderBy follows the key filter. It only changes the result when more than one row
            ' shares the MenuID.
            Dim strSelect As String = _
                    "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                    "FROM [zMenuTabConfig] " & _
                    "WHERE [MenuID] = @MenuID ORDER BY " & strOrderBy
            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                ' AddWithValue infers UniqueIdentifier from the Guid argument.
                cmdSelect.Parameters.AddWithValue("@MenuID", guidMenuID)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    ' An unmatched MenuID yields an empty table, not Nothing.
                    adpData.Fill(dstReturn, "zMenuTabConfig")
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDBzMenuTabConfig.GetDataSet: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function


    
    '================================================================================
    ' GetRecord
    '================================================================================

    ''' <summary>
    ''' Gets a data set containing a single record in the zMenuTabConfig table on primary
    ''' key(s).
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="guidMenuID">[Guid]</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetRecord( _
            ByVal scConnection As SqlConnection, _
            ByVal guidMenuID As Guid _
            ) As clsDszMenuTabConfig
        Try
            Dim strSelect As String = _
                    "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                    "FROM [zMenuTabConfig] " & _
                    "WHERE [MenuID] = @MenuID"
            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                ' AddWithValue infers UniqueIdentifier from the Guid argument.
                cmdSelect.Parameters.AddWithValue("@MenuID", guidMenuID)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    ' The row count is not checked. Callers read the table and must handle zero
                    ' rows.
                    adpData.Fill(dstReturn, "zMenuTabConfig")
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDBzMenuTabConfig.GetRecord: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a data set containing a single record in the zMenuTabConfig table on 
    ''' parameterized filter(s).
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="aspParams">Array of parameters to match in the WHERE clause.</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetRecord( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuTabConfig
        Try
            Dim lstrWhereClauses As New List(Of String)

            ' Start Select Statement
            Dim strSelect As String = _
                    "SELECT " & _
                            "[MenuID], " & _
                            "[MenuConfigID], " & _
                            "[MenuName], " & _
                            "[IsActive] " & _
                        "FROM [zMenuTabConfig]"


            ' Parse Parameters for WHERE Clause
            For Each p As SqlParameter In aspParams
                ' The name without '@' becomes the column in the WHERE clause.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                                    "Parameter name missing leading '@'. Parameter: " _
                                            & p.ParameterName)
                End If
                ' Despite the single-record name, every matching row is loaded. With no parameters
                ' that is the whole table.
                lstrWhereClauses.Add( _
                        "[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            ' Finish Select Statement
            If lstrWhereClauses.Count > 0 Then
                strSelect += " WHERE " + Join(lstrWhereClauses.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                ' The same parameter objects that built the WHERE text supply the values.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    adpData.Fill(dstReturn, _
                            "zMenuTabConfig")
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDBzMenuTabConfig.GetRecord: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a data set containing a single record in the zMenuTabConfig table on 
    ''' like-based parameterized filter(s).
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="aspParams">Array of parameters to match in the WHERE clause. 
    ''' These will use a LIKE comparison if the values are strings, and an equality
    ''' comparison otherwise.</param>
    ''' <returns>clsDszMenuTabConfig</returns>
    Public Shared Function GetRecordLike( _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuTabConfig
        Try
            Dim lstrWhereClauses As New List(Of String)

            ' Start Select Statement
            Dim strSelect As String = _
                    "SELECT " & _
                            "[MenuID], " & _
                            "[MenuConfigID], " & _
                            "[MenuName], " & _
                            "[IsActive] " & _
                        "FROM [zMenuTabConfig]"

            ' Parse Parameters for WHERE Clause
            For Each p As SqlParameter In aspParams
                ' The name without '@' becomes the column in the WHERE clause.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                                    "Parameter name missing leading '@'. Parameter: " _
                                            & p.ParameterName)
                End If
                ' Strings compare with LIKE, so a pattern can match many rows, and all of them are
                ' loaded. Other values compare with "=".
                If TypeOf p.Value Is String Then
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            ' Finish Select Statement
            If lstrWhereClauses.Count > 0 Then
                strSelect += " WHERE " + Join(lstrWhereClauses.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelect, scConnection)
                ' The parameter objects are attached to this command's collection.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Dim dstReturn As New clsDszMenuTabConfig
                    adpData.Fill(dstReturn, _
                            "zMenuTabConfig")
                    Return dstReturn
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException(
                    "clsDBzMenuTabConfig.GetRecord: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
    End Function



    '================================================================================
    ' GetDataRow
    '================================================================================

    ''' <summary>
    ''' Gets the first record in the zMenuTabConfig table as a data row.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="stTransaction">SqlTransaction to be used for the retrieval.</param>
    ''' <returns>clsDrzMenuTabConfig, or Nothing if no record was found.</returns>
    Public Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As clsDrzMenuTabConfig
        ' Declared outside the Try so the single Return below yields Nothing when no row is found.
        Dim drReturn As clsDrzMenuTabConfig = Nothing
        Try
            Dim strSelect As String = _
                    "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                    "FROM [zMenuTabConfig]"
            ' The transaction must be passed when the connection has one open. stTransaction may
            ' be Nothing when none is pending.
            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Using dtbReturn As New clsDtzMenuTabConfig
                        ' Fill without a table name loads directly into the typed table.
                        adpData.Fill(dtbReturn)
                        ' Without WHERE or ORDER BY, "first" is whichever row the server returns
                        ' first, not a fixed record.
                        If dtbReturn.Rows.Count > 0 Then
                            drReturn = DirectCast(dtbReturn.Rows(0), clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            ' Wrapped failures skip the Return below, so Nothing means only that no row was found.
            Throw New ApplicationException( _
                    "clsDBzMenuTabConfig.GetDataRow: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
        Return drReturn
    End Function

    ''' <summary>
    ''' Gets the first record in the zMenuTabConfig table matching the parameterized
    ''' filter(s) as a data row.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="stTransaction">SqlTransaction to be used for the retrieval.</param>
    ''' <param name="aspParams">Array of parameters to match in the WHERE clause.</param>
    ''' <returns>clsDrzMenuTabConfig, or Nothing if no record was found.</returns>
    Public Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuTabConfig
        ' Declared outside the Try so the Return below yields Nothing when nothing matches.
        Dim drReturn As clsDrzMenuTabConfig = Nothing
        Try
            Dim lstrWhereClauses As New List(Of String)

            ' Start Select Statement
            Dim strSelect As String = _
                    "SELECT " & _
                            "[MenuID], " & _
                            "[MenuConfigID], " & _
                            "[MenuName], " & _
                            "[IsActive] " & _
                        "FROM [zMenuTabConfig]"

            ' Parse Parameters for WHERE Clause
            For Each p As SqlParameter In aspParams
                ' The name without '@' becomes the column in the WHERE clause.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                                    "Parameter name missing leading '@'. Parameter: " _
                                            & p.ParameterName)
                End If
                ' Equality only. With no parameters, this returns the first row of the whole
                ' table.
                lstrWhereClauses.Add( _
                        "[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            ' Finish Select Statement
            If lstrWhereClauses.Count > 0 Then
                strSelect += " WHERE " + Join(lstrWhereClauses.ToArray, " AND ")
            End If

            ' The command joins the caller's transaction, so rows written earlier in that
            ' transaction are visible here.
            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Using dtbReturn As New clsDtzMenuTabConfig
                        adpData.Fill(dtbReturn)
                        ' Further matching rows are loaded but ignored. With no ORDER BY, which
                        ' row comes first is not fixed.
                        If dtbReturn.Rows.Count > 0 Then
                            drReturn = DirectCast(dtbReturn.Rows(0), clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDBzMenuTabConfig.GetDataRow: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
        Return drReturn
    End Function

    ''' <summary>
    ''' Gets the first record in the zMenuTabConfig table matching the like-based
    ''' parameterized filter(s) as a data row.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="stTransaction">SqlTransaction to be used for the retrieval.</param>
    ''' <param name="aspParams">Array of parameters to match in the WHERE clause. 
    ''' These will use a LIKE comparison if the values are strings, and an equality
    ''' comparison otherwise.</param>
    ''' <returns>clsDrzMenuTabConfig, or Nothing if no record was found.</returns>
    Public Shared Function GetDataRowLike( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuTabConfig
        ' Declared outside the Try so the Return below yields Nothing when nothing matches.
        Dim drReturn As clsDrzMenuTabConfig = Nothing
        Try
            Dim lstrWhereClauses As New List(Of String)

            ' Start Select Statement
            Dim strSelect As String = _
                    "SELECT " & _
                            "[MenuID], " & _
                            "[MenuConfigID], " & _
                            "[MenuName], " & _
                            "[IsActive] " & _
                        "FROM [zMenuTabConfig]"

            ' Parse Parameters for WHERE Clause
            For Each p As SqlParameter In aspParams
                ' The name without '@' becomes the column in the WHERE clause.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New _
                            ApplicationException( _
                                    "Parameter name missing leading '@'. Parameter: " _
                                            & p.ParameterName)
                End If
                ' Strings use LIKE, so a pattern such as "Pile%" can match many rows. Only the
                ' first is returned.
                If TypeOf p.Value Is String Then
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstrWhereClauses.Add( _
                            "[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            ' Finish Select Statement
            If lstrWhereClauses.Count > 0 Then
                strSelect += " WHERE " + Join(lstrWhereClauses.ToArray, " AND ")
            End If

            ' Runs inside the caller's transaction when one is given.
            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Using dtbReturn As New clsDtzMenuTabConfig
                        adpData.Fill(dtbReturn)
                        ' Zero rows leaves drReturn as Nothing. When several rows match, their
                        ' order is not fixed.
                        If dtbReturn.Rows.Count > 0 Then
                            drReturn = DirectCast(dtbReturn.Rows(0), clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDBzMenuTabConfig.GetDataRow: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
        Return drReturn
    End Function

    ''' <summary>
    ''' Gets a single record in the zMenuTabConfig table on primary key(s) as a data row.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to be used for the retrieval.</param>
    ''' <param name="stTransaction">SqlTransaction to be used for the retrieval.</param>
    ''' <param name="guidMenuID">[Guid]</param>
    ''' <returns>clsDrzMenuTabConfig, or Nothing if no record was found.</returns>
    Public Shared Function GetDataRow( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal guidMenuID As Guid _
            ) As clsDrzMenuTabConfig
        ' Declared outside the Try so the Return below yields Nothing for an unknown MenuID.
        Dim drReturn As clsDrzMenuTabConfig = Nothing
        Try
            Dim strSelect As String = _
                    "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                    "FROM [zMenuTabConfig] " & _
                    "WHERE [MenuID] = @MenuID"
            ' Runs inside the caller's transaction when one is given.
            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                ' AddWithValue infers UniqueIdentifier from the Guid argument.
                cmdSelect.Parameters.AddWithValue("@MenuID", guidMenuID)
                Using adpData As New SqlDataAdapter(cmdSelect)
                    Using dtbReturn As New clsDtzMenuTabConfig
                        adpData.Fill(dtbReturn)
                        ' Zero rows leaves drReturn as Nothing. Otherwise the first row for this
                        ' MenuID is returned.
                        If dtbReturn.Rows.Count > 0 Then
                            drReturn = DirectCast(dtbReturn.Rows(0), clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException( _
                    "clsDBzMenuTabConfig.GetDataRow: Error retrieving data from " & _
                            "table ""zMenuTabConfig" & _
                            """: " & ex.Message, ex)
        End Try
        Return drReturn
    End Function

#End Region

End Class
