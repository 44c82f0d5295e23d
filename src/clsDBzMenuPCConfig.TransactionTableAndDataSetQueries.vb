' Reads rows of the zMenuPCConfig table (columns MenuID, MenuConfigID, MenuName, IsActive) into
' new typed DataTable or DataSet objects, using a connection and an optional transaction that the
' caller supplies. Each method builds its SELECT text in the same way and then differs only in
' what it adds. The equality overloads add one "[Column] = @Column" test per SqlParameter, the
' Like overloads use LIKE for string values, the Guid overloads filter on MenuID, and the Sort
' overloads append a caller's ORDER BY text after CheckOrderBy accepts it. Every method runs the
' command through a SqlDataAdapter. It rethrows ThreadAbortException unchanged and wraps any other
' failure in an ApplicationException that keeps the original as its inner exception.
#Region " Imports "

Imports System.Data.SqlClient

#End Region

Partial Friend NotInheritable Class clsDBzMenuPCConfig

#Region " GetDataTable() "

  ''' <summary>
  ''' Returns every row, unfiltered and in no guaranteed order. stTransaction may be Nothing, but if
  ''' the connection has a pending local transaction the command must be given that transaction, and
  ''' a transaction from another connection is rejected when the command runs.
  ''' </summary>
  Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtzMenuPCConfig

    Try
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      ' Returning from inside both Using blocks disposes the command and the adapter on the way
      ' out. The filled table does not depend on either, so the caller can keep it.
      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          ' If the connection is closed, Fill opens it and closes it again afterwards, and it
          ' leaves an open connection open. A connection with a transaction is already open. The
          ' result columns are matched to the typed table's columns by name.
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      ' Rethrown as-is so that it is not wrapped in an ApplicationException like the other
      ' failures.
      Throw
    Catch exp As Exception
      ' Wraps every other failure, including SqlException, the adapter's errors and anything
      ' thrown earlier in the Try. The message names the table and repeats the inner message, and
      ' the original is kept as InnerException for the caller.
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Same query as the unfiltered GetDataTable, with the caller's sort text appended. Passing
  ''' Nothing or "" gives exactly the unsorted query. Whatever CheckOrderBy throws is caught below
  ''' and reaches the caller wrapped in an ApplicationException.
  ''' </summary>
  Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtzMenuPCConfig

    Try
      ' The sort text cannot be passed as a parameter, so it is limited to a list of column
      ' names, each optionally followed by ASC or DESC. For example "[MenuName] DESC, [MenuID]"
      ' passes, while quotes, dashes, semicolons, parentheses and further words are rejected.
      If (Not String.IsNullOrEmpty(strOrderBy)) Then CheckOrderBy(strOrderBy)
      ' The If operator yields "" for an empty sort, so no dangling ORDER BY keyword is emitted.
      ' For "[MenuName] DESC" the text ends in "FROM [zMenuPCConfig] ORDER BY [MenuName] DESC".
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]" & _
             If(String.IsNullOrEmpty(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Builds an equality WHERE clause from the parameters themselves. Each parameter's name, without
  ''' its "@", is taken as a column name, and its value is what that column must equal. All tests
  ''' are combined with AND.
  ''' </summary>
  Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

    Try
      Dim lstSELECTWhereComps As New List(Of String)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      For Each spParam As SqlParameter In aspParams
        ' The name serves both as the SQL placeholder and, once trimmed, as the column name, so a
        ' name without "@" cannot be used. The ApplicationException thrown here is itself caught
        ' below and rewrapped with the table message.
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          ' Trim removes "@" characters from both ends of the name. For example, "@MenuName"
          ' produces "[MenuName] = @MenuName" and "@IsActive" produces "[IsActive] = @IsActive".
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      ' With @MenuName and @IsActive the text gains " WHERE [MenuName] = @MenuName AND [IsActive]
      ' = @IsActive". With no parameters the list is empty, no WHERE is added, and every row is
      ' returned.
      If (lstSELECTWhereComps.Count > 0) Then strSELECTCmd &= " WHERE " & Join(lstSELECTWhereComps.ToArray, " AND ")

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        ' The command's collection takes ownership of these SqlParameter objects, and disposing
        ' the command does not release them. Reusing the same instances in another call's command
        ' fails, so each call needs fresh parameters.
        cmSELECT.Parameters.AddRange(aspParams)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Equality filter plus sort. The sort text passes the same check as the other Sort
  ''' variants.
  ''' </summary>
  Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

    ' The steps run in this order: check the sort text, build the equality tests, append WHERE,
    ' then append ORDER BY. SQL requires ORDER BY to follow the WHERE clause.
    Try
      If (Not String.IsNullOrEmpty(strOrderBy)) Then CheckOrderBy(strOrderBy)
      Dim lstSELECTWhereComps As New List(Of String)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      For Each spParam As SqlParameter In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If (lstSELECTWhereComps.Count > 0) Then strSELECTCmd &= " WHERE " & Join(lstSELECTWhereComps.ToArray, " AND ")
      ' Appended after the optional WHERE, so with no parameters the query is simply sorted. For
      ' example, "... WHERE [IsActive] = @IsActive ORDER BY [MenuName]".
      If (Not String.IsNullOrEmpty(strOrderBy)) Then strSELECTCmd &= " ORDER BY " & strOrderBy

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Like the equality overload, except that each test is chosen per parameter from the runtime
  ''' type of its Value. Parameters of different kinds can be mixed, and all tests are still joined
  ''' with AND.
  ''' </summary>
  Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

    Try
      Dim lstSELECTWhereComps As New List(Of String)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      For Each spParam As SqlParameter In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ElseIf (TypeOf (spParam.Value) Is String) Then
          ' String values are compared with LIKE, so the caller supplies any wildcards in the
          ' value itself. For example, "@MenuName" with "Main%" matches every name starting with
          ' "Main". A value without % or _ matches like equality, apart from bracket patterns.
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          ' Values that are not strings, such as a Guid or a Boolean, keep a plain equality test.
          ' DBNull.Value is not a String, so it takes this branch too.
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If (lstSELECTWhereComps.Count > 0) Then strSELECTCmd &= " WHERE " & Join(lstSELECTWhereComps.ToArray, " AND ")

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Combines the Like filtering with the checked sort text. The sort text is validated before any
  ''' SQL is built, and ORDER BY is appended after the WHERE clause.
  ''' </summary>
  Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuPCConfig

    Try
      If (Not String.IsNullOrEmpty(strOrderBy)) Then CheckOrderBy(strOrderBy)
      Dim lstSELECTWhereComps As New List(Of String)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      For Each spParam As SqlParameter In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ElseIf (TypeOf (spParam.Value) Is String) Then
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If (lstSELECTWhereComps.Count > 0) Then strSELECTCmd &= " WHERE " & Join(lstSELECTWhereComps.ToArray, " AND ")
      If (Not String.IsNullOrEmpty(strOrderBy)) Then strSELECTCmd &= " ORDER BY " & strOrderBy

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Filters on MenuID alone through a fixed placeholder, so no parameter naming rule applies. The
  ''' result holds the matching rows, which may be none.
  ''' </summary>
  Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMenuID As Guid) As clsDtzMenuPCConfig

    Try
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]" & _
             " WHERE [MenuID] = @MenuID"

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        ' AddWithValue infers the uniqueidentifier SQL type from the Guid argument, so no type
        ' needs to be set explicitly.
        cmSELECT.Parameters.AddWithValue("@MenuID", guidMenuID)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Key filter plus sort. The If operator places ORDER BY after the fixed WHERE, or adds nothing
  ''' when the sort text is empty.
  ''' </summary>
  Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMenuID As Guid) As clsDtzMenuPCConfig

    Try
      If (Not String.IsNullOrEmpty(strOrderBy)) Then CheckOrderBy(strOrderBy)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]" & _
             " WHERE [MenuID] = @MenuID" & _
             If(String.IsNullOrEmpty(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        cmSELECT.Parameters.AddWithValue("@MenuID", guidMenuID)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dtzMenuPCConfig As New clsDtzMenuPCConfig
          daTable.Fill(dtzMenuPCConfig)
          Return dtzMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

#End Region

#Region " GetDataSet() "

  ''' <summary>
  ''' DataSet counterpart of the unfiltered GetDataTable. The same query fills a new typed DataSet
  ''' instead of a standalone table.
  ''' </summary>
  Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDszMenuPCConfig

    Try
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dszMenuPCConfig As New clsDszMenuPCConfig
          ' Fill with a table name maps the result to the DataSet table named "zMenuPCConfig",
          ' creating one with that name if the DataSet lacks it. The name must match the typed
          ' table for the rows to land there.
          daTable.Fill(dszMenuPCConfig, "zMenuPCConfig")
          Return dszMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Sorted DataSet read. The sort text is checked by CheckOrderBy exactly as in the DataTable Sort
  ''' variants.
  ''' </summary>
  Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDszMenuPCConfig

    Try
      If (Not String.IsNullOrEmpty(strOrderBy)) Then CheckOrderBy(strOrderBy)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]" & _
             If(String.IsNullOrEmpty(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dszMenuPCConfig As New clsDszMenuPCConfig
          daTable.Fill(dszMenuPCConfig, "zMenuPCConfig")
          Return dszMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered DataSet read. The WHERE clause is built from the parameter names as in the
  ''' DataTable version, and an empty parameter list returns every row.
  ''' </summary>
  Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig

    Try
      Dim lstSELECTWhereComps As New List(Of String)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      For Each spParam As SqlParameter In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If (lstSELECTWhereComps.Count > 0) Then strSELECTCmd &= " WHERE " & Join(lstSELECTWhereComps.ToArray, " AND ")

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dszMenuPCConfig As New clsDszMenuPCConfig
          daTable.Fill(dszMenuPCConfig, "zMenuPCConfig")
          Return dszMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' Equality filter plus checked sort into a DataSet. ORDER BY follows the optional WHERE clause.
  ''' </summary>
  Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig

    Try
      If (Not String.IsNullOrEmpty(strOrderBy)) Then CheckOrderBy(strOrderBy)
      Dim lstSELECTWhereComps As New List(Of String)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      For Each spParam As SqlParameter In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If (lstSELECTWhereComps.Count > 0) Then strSELECTCmd &= " WHERE " & Join(lstSELECTWhereComps.ToArray, " AND ")
      If (Not String.IsNullOrEmpty(strOrderBy)) Then strSELECTCmd &= " ORDER BY " & strOrderBy

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dszMenuPCConfig As New clsDszMenuPCConfig
          daTable.Fill(dszMenuPCConfig, "zMenuPCConfig")
          Return dszMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

  ''' <summary>
  ''' DataSet version of GetDataTableLike. String values use LIKE and every other value uses
  ''' equality, with all tests joined with AND.
  ''' </summary>
  Public Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig

    Try
      Dim lstSELECTWhereComps As New List(Of String)
      Dim strSELECTCmd As String = "SELECT " & _
                  "[MenuID], " & _
                  "[MenuConfigID], " & _
                  "[MenuName], " & _
                  "[IsActive] " & _
             "FROM [zMenuPCConfig]"

      For Each spParam As SqlParameter In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ElseIf (TypeOf (spParam.Value) Is String) Then
          ' The caller's wildcards in the string value decide the match. A value such as "%Config"
          ' matches names ending in "Config".
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSELECTWhereComps.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If (lstSELECTWhereComps.Count > 0) Then strSELECTCmd &= " WHERE " & Join(lstSELECTWhereComps.ToArray, " AND ")

      Using cmSELECT As New SqlCommand(strSELECTCmd, scConnection, stTransaction)
        cmSELECT.Parameters.AddRange(aspParams)
        Using daTable As New SqlDataAdapter(cmSELECT)
          Dim dszMenuPCConfig As New clsDszMenuPCConfig
          daTable.Fill(dszMenuPCConfig, "zMenuPCConfig")
          Return dszMenuPCConfig
        End Using
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New System.ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
                                            "Error retrieving data from table ""zMenuPCConfig"": " & exp.Message, exp)
    End Try
  End Function

#End Region

End Class
