Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBCleanOutBackfill
#Region "Get Data Table"
  ''' <summary>
  ''' Retrieves Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="aspParams">Search parameters. Leave blank to return all records.</param>
  ''' <returns>Table of records in Data Table</returns>
  ''' <remarks>
  ''' Returned DataTable is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
    Try
      Dim aryWhere As New List(Of String)
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      For Each spParam As SqlParameter In aspParams
        ' Checked before any SQL is built. A name without '@' would give a column reference with
        ' no matching placeholder in the query text.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' The column name is taken from the parameter name with the '@' removed, so "@PileNumber"
        ' becomes "[PileNumber] = @PileNumber". Each name must match a column of CleanOutBackfill
        ' exactly, or the server rejects the query. Trim also strips any trailing '@'.
        aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next
      ' Conditions are combined with AND only, so two parameters give "WHERE [PileNumber] =
      ' @PileNumber AND [LocationID] = @LocationID". With no parameters the WHERE clause is left
      ' off and every row is returned.
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        ' The same SqlParameter objects that named the columns are bound here, so the text and the
        ' bound values line up one to one. A parameter object can belong to only one command's
        ' collection, so callers need fresh parameter objects for each call.
        cmSELECT.Parameters.AddRange(aspParams)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          ' The typed table's predefined columns receive the result columns by matching name.
          Dim dt As New clsDtCleanOutBackfill
          ' Fill opens a closed connection and closes it again afterwards, and leaves an already
          ' open connection open. When the connection has a pending local transaction,
          ' stTransaction must be that transaction or the command fails.
          daCleanOutBackfill.Fill(dt)
          Return dt
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      ' Caught first so a thread abort propagates as itself instead of being wrapped by the
      ' general handler below.
      Throw
    Catch ex As Exception
      ' The original exception is kept as InnerException and its message is appended, so the
      ' database error text reaches the caller.
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Retrieves Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="strOrderBy">ORDER BY statement to be used for sorting.</param>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="aspParams">Search parameters. Leave blank to return all records.</param>
  ''' <returns>Table of records in Data Table</returns>
  ''' <remarks>
  ''' Returned DataTable is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
    Try
      Dim aryWhere As New List(Of String)
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      For Each spParam As SqlParameter In aspParams
        ' Same rule as the unsorted overload: every name needs the leading '@' to serve as both
        ' column and placeholder.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next
      ' WHERE is added only when at least one parameter was given, before the ORDER BY below.
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
      ' ORDER BY must follow WHERE. The clause is spliced into the SQL verbatim once
      ' ValidatedOrderBy accepts it, because column names cannot be passed as parameters.
      If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim dt As New clsDtCleanOutBackfill
          daCleanOutBackfill.Fill(dt)
          Return dt
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Retrieves Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="aspParams">Search parameters. Leave blank to return all records.</param>
  ''' <returns>Table of records in Data Table</returns>
  ''' <remarks>
  ''' Returned DataTable is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
    Try
      Dim aryWhere As New List(Of String)
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Only String values switch to LIKE. The value is sent as given, so the caller supplies
        ' any % or _ wildcards, and a string without them matches exactly. All other values,
        ' including Nothing and DBNull, keep the equality test.
        If TypeOf spParam.Value Is String Then
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim dt As New clsDtCleanOutBackfill
          ' Fill applies the same connection and transaction rules as the equality overloads.
          daCleanOutBackfill.Fill(dt)
          Return dt
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Retrieves Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="strOrderBy">ORDER BY statement to be used for sorting.</param>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="aspParams">Search parameters. Leave blank to return all records.</param>
  ''' <returns>Table of records in Data Table</returns>
  ''' <remarks>
  ''' Returned DataTable is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
    Try
      Dim aryWhere As New List(Of String)
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      ' The same column naming and '@' rule as the other overloads applies here.
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Strings use LIKE with caller-supplied wildcards; every other value is compared with
        ' equality.
        If TypeOf spParam.Value Is String Then
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
      ' Sorting is applied after the mixed LIKE and equality conditions.
      If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim dt As New clsDtCleanOutBackfill
          daCleanOutBackfill.Fill(dt)
          Return dt
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function


  '*******************************************************

  ''' <summary>
  ''' Retrieves 1 Record from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="guidCleanOutBackfillID">Search parameter CleanOutBackfillID</param>
  ''' <returns>Table of records in Data Table</returns>
  ''' <remarks>
  ''' Returned DataTable is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCleanOutBackfillID As Guid) As clsDtCleanOutBackfill
    Try
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]" & _
                " WHERE [CleanOutBackfillID] = @CleanOutBackfillID"
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        ' AddWithValue infers the SQL type from the Guid, so the value is sent as
        ' uniqueidentifier.
        cmSELECT.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim dt As New clsDtCleanOutBackfill
          daCleanOutBackfill.Fill(dt)
          Return dt
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Retrieves 1 Record from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="strOrderBy">ORDER BY statement to be used for sorting.</param>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="guidCleanOutBackfillID">Search parameter CleanOutBackfillID</param>
  ''' <returns>Table of records in Data Table</returns>
  ''' <remarks>
  ''' Returned DataTable is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCleanOutBackfillID As Guid) As clsDtCleanOutBackfill
    Try
      ' The same ORDER BY check applies even though this query filters on a single identifier.
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]" & _
                " WHERE [CleanOutBackfillID] = @CleanOutBackfillID"
      If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        cmSELECT.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim dt As New clsDtCleanOutBackfill
          daCleanOutBackfill.Fill(dt)
          Return dt
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function


#End Region

#Region "Get Data Set"

  ''' <summary>
  ''' Retrieves all Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <returns>Table of records in Data Set</returns>
  ''' <remarks>
  ''' Returned DataSet is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsCleanOutBackfill
    ' No filter, so every row of the table is loaded into memory.
    Try
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim ds As New clsDsCleanOutBackfill
          ' The source table name maps the rows onto the typed dataset's table of the same name.
          ' If no table with that name existed, Fill would add a new untyped one instead.
          daCleanOutBackfill.Fill(ds, "CleanOutBackfill")
          Return ds
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Retrieves all Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="strOrderBy">ORDER BY statement to be used for sorting.</param>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <returns>Table of records in Data Set</returns>
  ''' <remarks>
  ''' Returned DataSet is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsCleanOutBackfill
    Try
      ' Sorting applies to the whole table because this overload takes no filter.
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim ds As New clsDsCleanOutBackfill
          ' The sorted rows land in the typed table named CleanOutBackfill, in the order the
          ' server returned them.
          daCleanOutBackfill.Fill(ds, "CleanOutBackfill")
          Return ds
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Retrieves Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="aspParams">Search parameters. Leave blank to return all records.</param>
  ''' <returns>Table of records in Data Set</returns>
  ''' <remarks>
  ''' Returned DataSet is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill
    Try
      Dim aryWhere As New List(Of String)
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      For Each spParam As SqlParameter In aspParams
        ' A name without '@' is refused before the command is created.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        ' Bound after the text is built. Each parameter object must not already belong to another
        ' command.
        cmSELECT.Parameters.AddRange(aspParams)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim ds As New clsDsCleanOutBackfill
          ' Rows go into the typed table named CleanOutBackfill inside the dataset.
          daCleanOutBackfill.Fill(ds, "CleanOutBackfill")
          Return ds
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Retrieves Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="strOrderBy">ORDER BY statement to be used for sorting.</param>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="aspParams">Search parameters. Leave blank to return all records.</param>
  ''' <returns>Table of records in Data Set</returns>
  ''' <remarks>
  ''' Returned DataSet is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill
    Try
      Dim aryWhere As New List(Of String)
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")
      ' The validated sort clause follows the WHERE conditions.
      If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim ds As New clsDsCleanOutBackfill
          daCleanOutBackfill.Fill(ds, "CleanOutBackfill")
          Return ds
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function

  ''' <summary>
  ''' Retrieves Records from the "CleanOutBackfill" table
  ''' </summary>
  ''' <param name="scConnection">Connection to be used for the search</param>
  ''' <param name="stTransaction">Transaction to be used (Can be Nothing)</param>
  ''' <param name="aspParams">Search parameters. Leave blank to return all records.</param>
  ''' <returns>Table of records in Data Set</returns>
  ''' <remarks>
  ''' Returned DataSet is ready to use. No need to call Fill method
  ''' </remarks>
  Public Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill
    Try
      Dim aryWhere As New List(Of String)
      Dim strSQL As String = "SELECT" & _
                " [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment]" & _
                " FROM [CleanOutBackfill]"
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' String values use LIKE and keep any wildcards exactly as the caller wrote them.
        If TypeOf spParam.Value Is String Then
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

      Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
        ' The same parameter objects are bound, so placeholders and values match by name.
        cmSELECT.Parameters.AddRange(aspParams)
        Using daCleanOutBackfill As New SqlDataAdapter(cmSELECT)
          Dim ds As New clsDsCleanOutBackfill
          daCleanOutBackfill.Fill(ds, "CleanOutBackfill")
          Return ds
        End Using
      End Using
    Catch thrda As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
    End Try

  End Function


#End Region

  ''' <summary>
  ''' Accepts only column names, brackets, commas, dots and sort keywords in an ORDER BY clause
  ''' </summary>
  Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String
    ' Nothing skips the check and is returned unchanged, and an empty string also matches because
    ' the pattern allows zero items. Otherwise only a comma-separated list of column names (plain
    ' or bracketed, optionally dotted), each optionally followed by ASC or DESC, is admitted.
    ' "[ProcessDate] DESC, [PileNumber]" passes, while anything with quotes, parentheses,
    ' semicolons, dashes or further words, such as "ISNULL([Spoil], 0)", is rejected.
    Dim strName As String = "(?:\[[\w\s]*\]|\w+)"
    Dim strItem As String = strName & "(?:\." & strName & ")*(?:\s+(?:ASC|DESC))?"
    If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^\s*(?:" & strItem & "(?:\s*,\s*" & strItem & ")*)?\s*$", RegexOptions.IgnoreCase) Then
      Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
    End If
    Return strOrderBy
  End Function

End Class
