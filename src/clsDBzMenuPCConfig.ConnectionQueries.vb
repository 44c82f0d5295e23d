' Reads rows from the zMenuPCConfig table into typed row, table and dataset objects, always
' selecting the same four columns, MenuID, MenuConfigID, MenuName and IsActive. Each method builds
' its SQL text from a fixed SELECT, then optionally adds a WHERE clause (from a MenuID Guid or
' from caller-supplied SqlParameters) and an ORDER BY clause (which CheckOrderByKnownColumns
' validates first). The SqlDataAdapter runs the query, opening the connection if it is closed and
' closing it again afterwards. Any failure is rethrown as an ApplicationException that keeps the
' original as its inner exception. ThreadAbortException is the only exception let through
' unwrapped.
Option Compare Binary
Option Explicit On
Option Strict On

Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBzMenuPCConfig

#Region "Select Methods"

  ''' <summary>
  ''' Matches one sort term: one of the four selected column names, with optional square brackets
  ''' and an optional zMenuPCConfig table prefix, then an optional ASC or DESC. The ^ and $ anchors
  ''' leave room for nothing else but surrounding whitespace. IgnoreCase lets "menuname desc" match
  ''' as well as "[zMenuPCConfig].[MenuName] DESC".
  ''' </summary>
  Private Shared ReadOnly rxOrderBy As New Regex( _
    "^\s*(\[?zMenuPCConfig\]?\.)?\[?(MenuID|MenuConfigID|MenuName|IsActive)\]?(\s+(ASC|DESC))?\s*$", _
    RegexOptions.IgnoreCase)

  ''' <summary>
  ''' Splits the ORDER BY text on commas and requires every piece to match rxOrderBy; otherwise it
  ''' throws. The check must run before the text is concatenated into a query. For example,
  ''' "MenuName DESC, [MenuID]" passes because both pieces match. "MenuName DESC, " fails on its
  ''' empty last piece, as does any trailing comma.
  ''' </summary>
  Private Shared Sub CheckOrderByKnownColumns(ByVal strOrderBy As String)
    ' A Nothing argument becomes "", which splits into one empty piece that cannot match, so a
    ' null or empty sort expression always throws rather than producing a bare "ORDER BY".
    For Each strPart As String In If(strOrderBy, "").Split(","c)
      If Not rxOrderBy.IsMatch(strPart) Then _
        Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
    Next strPart
  End Sub

  Public Shared Function GetDataRowLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams As SqlClient.SqlParameter()) _
        As clsDrzMenuPCConfig

    Dim drRow As clsDrzMenuPCConfig = Nothing
    Dim sbCriteria As New List(Of String)
    Dim spParam As SqlClient.SqlParameter

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig]"

      ' The parameter name is both the placeholder and, with the "@" trimmed, the column name, so
      ' a name without "@" could not serve as a placeholder and is rejected up front.
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then _
         Throw New ApplicationException("Parameter name missing leading " & _
            "'@'. Parameter: " & spParam.ParameterName)
        ' String values are compared with LIKE, so the caller puts any wildcards in the value
        ' itself, e.g. "Main%" matches "MainMenu". Every other type (Guid, Boolean and so on) gets
        ' an exact "=" test.
        If TypeOf spParam.Value Is String Then
          sbCriteria.Add( _
            "[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & _
            spParam.ParameterName)
        Else
          sbCriteria.Add( _
            "[" & spParam.ParameterName.Trim("@"c) & "] = " & _
            spParam.ParameterName)
        End If
      Next spParam

      ' Criteria are joined with AND, so two parameters give "WHERE [MenuName] LIKE @MenuName AND
      ' [IsActive] = @IsActive"; with none, the plain SELECT runs unchanged.
      If sbCriteria.Count > 0 Then _
        sqlText &= " WHERE " & Join(sbCriteria.ToArray, " AND ")

      Using sqlcCommand As New SqlClient.SqlCommand( _
          sqlText, scConnection)
        ' The caller's own parameter objects are attached to this command; ADO.NET refuses a
        ' parameter that already belongs to another command's collection, so each call needs
        ' parameter objects not held by another command.
        sqlcCommand.Parameters.AddRange(aspParams)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Using dtTable As New clsDtzMenuPCConfig
            ' Fill loads the rows into the typed table; only the first is kept, and the cast
            ' relies on that table creating clsDrzMenuPCConfig rows.
            sdaAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then _
              drRow = CType(dtTable.Rows(0), clsDrzMenuPCConfig)
          End Using
        End Using
      End Using

    Catch Exp As Threading.ThreadAbortException
      ' Rethrowing keeps a thread abort as its own type instead of letting the general handler
      ' below wrap it in an ApplicationException.
      Throw
    Catch Exp As Exception
      ' Wraps any database or validation error, including the missing-"@" exception thrown above,
      ' and passes the original on as InnerException so its details and stack are kept.
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

    Return drRow

  End Function
  ''' <summary>
  ''' Looks up one row by its MenuID and returns it, or Nothing when no row has that Guid; if more
  ''' than one row matched, only the first is returned.
  ''' </summary>
  Public Shared Overloads Function GetDataRow( _
      ByVal scConnection As SqlClient.SqlConnection, _
      ByVal guidMenuID As System.Guid) _
      As clsDrzMenuPCConfig

    Dim drRow As clsDrzMenuPCConfig = Nothing

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig] " & _
        "WHERE [MenuID] = @MenuID"
      Using sqlcCommand As New SqlClient.SqlCommand(sqlText, scConnection)
        ' AddWithValue infers the SQL type from the Guid, so the parameter is sent as a
        ' uniqueidentifier.
        sqlcCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Using dtTable As New clsDtzMenuPCConfig
            sdaAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then _
              drRow = CType(dtTable.Rows(0), clsDrzMenuPCConfig)
          End Using
        End Using
      End Using
    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

    Return drRow

  End Function

  ''' <summary>
  ''' Loads the whole table with no filter and no ORDER BY, so row order is whatever the server
  ''' returns.
  ''' </summary>
  Public Shared Function GetDataTable( _
      ByVal scConnection As SqlClient.SqlConnection) _
      As clsDtzMenuPCConfig

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig]"
      Using sqlcCommand As New SqlClient.SqlCommand(sqlText, scConnection)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          ' The table is deliberately outside any Using block: it is returned to the caller, who
          ' owns it, while the command and adapter are disposed when the Return leaves their Using
          ' blocks.
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using
    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Returns all rows in the order given by strOrderBy, which must pass CheckOrderByKnownColumns.
  ''' </summary>
  Public Shared Function GetDataTableSort( _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlClient.SqlConnection) _
    As clsDtzMenuPCConfig

    ' The sort text is validated before the SQL string is built, so a rejected expression throws
    ' before any query is sent.
    Try
      CheckOrderByKnownColumns(strOrderBy)
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig] " & _
        "ORDER BY " & strOrderBy
      Using sqlcCommand As New SqlClient.SqlCommand(sqlText, scConnection)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using
    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  Public Shared Function GetDataTable( _
      ByVal scConnection As SqlClient.SqlConnection, _
      ByVal ParamArray aspParams As SqlClient.SqlParameter()) _
      As clsDtzMenuPCConfig

    Dim sbCriteria As New List(Of String)
    Dim spParam As SqlClient.SqlParameter

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then _
         Throw New ApplicationException("Parameter name missing leading " & _
            "'@'. Parameter: " & spParam.ParameterName)
        sbCriteria.Add( _
          "[" & spParam.ParameterName.Trim("@"c) & "] = " & _
          spParam.ParameterName)
      Next spParam

      If sbCriteria.Count > 0 Then _
        sqlText &= " WHERE " & Join(sbCriteria.ToArray, " AND ")

      Using sqlcCommand As New SqlClient.SqlCommand( _
          sqlText, scConnection)
        sqlcCommand.Parameters.AddRange(aspParams)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using

    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Combines the exact-match filter of GetDataTable with a validated sort; the WHERE clause has to
  ''' come before ORDER BY in the SQL text, which is why it is appended first.
  ''' </summary>
  Public Shared Function GetDataTableSort( _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlClient.SqlConnection, _
    ByVal ParamArray aspParams As SqlClient.SqlParameter()) _
    As clsDtzMenuPCConfig

    Dim sbCriteria As New List(Of String)
    Dim spParam As SqlClient.SqlParameter

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
          "FROM [zMenuPCConfig]"
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then _
         Throw New ApplicationException("Parameter name missing leading " & _
            "'@'. Parameter: " & spParam.ParameterName)
        sbCriteria.Add( _
          "[" & spParam.ParameterName.Trim("@"c) & "] = " & _
          spParam.ParameterName)
      Next spParam

      If sbCriteria.Count > 0 Then _
        sqlText &= " WHERE " & Join(sbCriteria.ToArray, " AND ")

      ' The check runs after the criteria are built but before anything executes, so an invalid
      ' sort still fails before any query is sent.
      CheckOrderByKnownColumns(strOrderBy)
      sqlText &= " ORDER BY " & strOrderBy

      Using sqlcCommand As New SqlClient.SqlCommand( _
          sqlText, scConnection)
        sqlcCommand.Parameters.AddRange(aspParams)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using

    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Returns every matching row rather than only the first, using the same rule as GetDataRowLike:
  ''' LIKE for string values, "=" for all others.
  ''' </summary>
  Public Shared Function GetDataTableLike( _
    ByVal scConnection As SqlClient.SqlConnection, _
    ByVal ParamArray aspParams As SqlClient.SqlParameter()) _
    As clsDtzMenuPCConfig

    Dim sbCriteria As New List(Of String)
    Dim spParam As SqlClient.SqlParameter

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then _
         Throw New ApplicationException("Parameter name missing leading " & _
            "'@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          sbCriteria.Add( _
            "[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & _
            spParam.ParameterName)
        Else
          sbCriteria.Add( _
            "[" & spParam.ParameterName.Trim("@"c) & "] = " & _
            spParam.ParameterName)
        End If
      Next spParam

      If sbCriteria.Count > 0 Then _
        sqlText &= " WHERE " & Join(sbCriteria.ToArray, " AND ")

      Using sqlcCommand As New SqlClient.SqlCommand( _
          sqlText, scConnection)
        sqlcCommand.Parameters.AddRange(aspParams)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using

    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Same LIKE/"=" filtering as GetDataTableLike, then the validated ORDER BY is appended after the
  ''' WHERE clause.
  ''' </summary>
  Public Shared Function GetDataTableLikeSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlClient.SqlConnection, _
      ByVal ParamArray aspParams As SqlClient.SqlParameter()) _
      As clsDtzMenuPCConfig

    Dim sbCriteria As New List(Of String)
    Dim spParam As SqlClient.SqlParameter

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then _
         Throw New ApplicationException("Parameter name missing leading " & _
            "'@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          sbCriteria.Add( _
            "[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & _
            spParam.ParameterName)
        Else
          sbCriteria.Add( _
            "[" & spParam.ParameterName.Trim("@"c) & "] = " & _
            spParam.ParameterName)
        End If
      Next spParam

      If sbCriteria.Count > 0 Then _
        sqlText &= " WHERE " & Join(sbCriteria.ToArray, " AND ")

      CheckOrderByKnownColumns(strOrderBy)
      sqlText &= " ORDER BY " & strOrderBy

      Using sqlcCommand As New SqlClient.SqlCommand( _
          sqlText, scConnection)
        sqlcCommand.Parameters.AddRange(aspParams)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using

    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Returns a table holding the zero or more rows whose MenuID equals the Guid. Passing a Guid
  ''' rather than SqlParameters selects this overload instead of the ParamArray one.
  ''' </summary>
  Public Shared Function GetDataTable( _
      ByVal scConnection As SqlClient.SqlConnection, _
      ByVal guidMenuID As System.Guid) _
      As clsDtzMenuPCConfig

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig] " & _
        "WHERE [MenuID] = @MenuID"
      Using sqlcCommand As New SqlClient.SqlCommand(sqlText, scConnection)
        sqlcCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using
    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' MenuID filter plus a validated sort; the ORDER BY only has an effect when more than one row
  ''' shares the Guid.
  ''' </summary>
  Public Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlClient.SqlConnection, _
      ByVal guidMenuID As System.Guid) _
      As clsDtzMenuPCConfig

    Try
      CheckOrderByKnownColumns(strOrderBy)
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig] " & _
        "WHERE [MenuID] = @MenuID " & _
        "ORDER BY " & strOrderBy
      Using sqlcCommand As New SqlClient.SqlCommand(sqlText, scConnection)
        sqlcCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dtTable As New clsDtzMenuPCConfig
          sdaAdapter.Fill(dtTable)
          Return dtTable
        End Using
      End Using
    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataTable: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Loads all rows into a new typed dataset instead of a standalone table.
  ''' </summary>
  Public Shared Overloads Function GetDataSet( _
      ByVal scConnection As SqlClient.SqlConnection) _
      As clsDszMenuPCConfig

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig]"
      Using sqlcCommand As New SqlClient.SqlCommand(sqlText, scConnection)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dsSet As New clsDszMenuPCConfig
          ' The source table name "zMenuPCConfig" decides which DataTable in the dataset receives
          ' the rows; Fill uses a table with that name if the dataset already has one and
          ' otherwise adds a new one.
          sdaAdapter.Fill(dsSet, "zMenuPCConfig")
          Return dsSet
        End Using
      End Using
    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Like GetDataSet, but all rows are ordered by the sort expression, which must pass
  ''' CheckOrderByKnownColumns.
  ''' </summary>
  Public Shared Overloads Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlClient.SqlConnection) _
      As clsDszMenuPCConfig

    Try
      CheckOrderByKnownColumns(strOrderBy)
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig] " & _
        "ORDER BY " & strOrderBy

      Using sqlcCommand As New SqlClient.SqlCommand(sqlText, scConnection)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dsSet As New clsDszMenuPCConfig
          sdaAdapter.Fill(dsSet, "zMenuPCConfig")
          Return dsSet
        End Using
      End Using
    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

  ''' <summary>
  ''' Fills the dataset using an exact "=" test for every parameter, strings included, just as
  ''' GetDataTable with parameters does; it has no LIKE handling.
  ''' </summary>
  Public Shared Overloads Function GetDataSet( _
      ByVal scConnection As SqlClient.SqlConnection, _
      ByVal ParamArray aspParams As SqlClient.SqlParameter()) _
      As clsDszMenuPCConfig

    Dim sbCriteria As New List(Of String)
    Dim spParam As SqlClient.SqlParameter

    Try
      Dim sqlText As String = _
        "SELECT " & _
          "[MenuID], " & _
          "[MenuConfigID], " & _
          "[MenuName], " & _
          "[IsActive] " & _
        "FROM [zMenuPCConfig]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then _
         Throw New ApplicationException("Parameter name missing leading " & _
            "'@'. Parameter: " & spParam.ParameterName)
        sbCriteria.Add( _
          "[" & spParam.ParameterName.Trim("@"c) & "] = " & _
          spParam.ParameterName)
      Next spParam

      If sbCriteria.Count > 0 Then _
        sqlText &= " WHERE " & Join(sbCriteria.ToArray, " AND ")

      Using sqlcCommand As New SqlClient.SqlCommand( _
          sqlText, scConnection)
        sqlcCommand.Parameters.AddRange(aspParams)
        Using sdaAdapter As New SqlClient.SqlDataAdapter(sqlcCommand)
          Dim dsSet As New clsDszMenuPCConfig
          sdaAdapter.Fill(dsSet, "zMenuPCConfig")
          Return dsSet
        End Using
      End Using

    Catch Exp As Threading.ThreadAbortException
      Throw
    Catch Exp As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: " & _
        "Error retrieving data from table ""zMenuPCConfig"": " & Exp.Message, Exp)
    End Try

  End Function

#End Region

End Class
