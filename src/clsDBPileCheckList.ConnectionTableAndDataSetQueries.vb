' Builds and runs SELECT queries over the fifteen columns of the PileCheckList table, returning
' the rows in a clsDtPileCheckList table or a clsDsPileCheckList data set. Callers pass a
' SqlConnection they own and, optionally, SqlParameters whose names double as column names. Each
' method turns those parameters into a WHERE clause of equality tests joined with AND; the Like
' variants use LIKE instead for string values. The Sort variants add an ORDER BY clause only after
' CheckedOrderBy accepts it, and the Guid overloads filter on PileCheckListID alone. Every public
' method rethrows ThreadAbortException unchanged and wraps any other failure in an
' ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileCheckList


   ''' <summary>
   ''' Returns a populated data table of all records in the PileCheckList table.
   ''' For given set of Params returns DataTable
   ''' </summary>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="aspParams">Value(s) to use in the select statement where clause parameters, 
   ''' in Column Order as defined in PileCheckList table.</parameter>
   Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, 
                                       ByVal ParamArray aspParams As SqlParameter()) As clsDtPileCheckList

      ' The Try also covers the parameter-name check. So the ApplicationException thrown below for
      ' a name without '@' is caught by the general handler and reaches the caller wrapped in a
      ' second ApplicationException, with the first as its inner exception.
      Try
         ' Holds one condition per parameter. It stays empty when the method is called with no
         ' parameters, which leaves the query unfiltered so that every row is returned.
         Dim stlstParams As New List(Of String)

         ' The same fifteen columns are listed in every query of this class. SqlDataAdapter.Fill
         ' matches result columns to the table's columns by name, so a column added to or renamed
         ' in the table has to be changed in every copy of this list.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         ' Each parameter's name also names the column it filters: a parameter @PileNumber with
         ' value "P12" becomes the condition [PileNumber] = @PileNumber. A name that is not a
         ' column of PileCheckList passes this loop and only fails when SQL Server runs the query.
         For Each clnParam As SqlParameter In aspParams
            ' The '@' prefix is required because the same name is written into the SQL text as the
            ' parameter reference. Without it, the text would hold a bare word where a parameter
            ' is expected.
            If Not clnParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & clnParam.ParameterName)
            End If
            ' Trim strips every leading and trailing '@', so '@LocationID' gives the column
            ' LocationID. Only the parameter name enters the SQL text; the value travels
            ' separately as parameter data.
            stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] = " & clnParam.ParameterName)
         Next
         ' The conditions are joined with AND, so a row must satisfy all of them. With @LocationID
         ' and @PileNumber the clause reads WHERE [LocationID] = @LocationID AND [PileNumber] =
         ' @PileNumber.
         If stlstParams.Count > 0 Then strSQL &= " WHERE " & Join(stlstParams.ToArray, " AND ")

         ' The Using blocks dispose the command and the adapter but not the connection. The
         ' connection stays open or closed as the caller left it, and the caller remains
         ' responsible for disposing it.
         Using scmSelect As New SqlCommand(strSQL, scConnection)
            ' The caller's own SqlParameter objects are attached to this command. ADO.NET lets a
            ' SqlParameter belong to only one parameter collection at a time.
            scmSelect.Parameters.AddRange(aspParams)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim dt As New clsDtPileCheckList
               ' If the connection is closed, Fill opens it for the query and closes it
               ' afterwards; an open connection is left open. A query that matches nothing still
               ' returns an empty table rather than Nothing.
               sdaSelect.Fill(dt)
               Return dt
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         ' Thread aborts pass through as they are, instead of being turned into an
         ' ApplicationException like the failures handled below.
         Throw

      Catch exp As Exception
         ' The inner exception keeps the original SqlException or other error, with its type and
         ' stack trace, for callers that need more than the message text.
         Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns a populated data table of all records in the PileCheckList table.
   ''' </summary>
   ''' <param name="strOrderBy">String: Column to order by.</param>
   ''' <param name="scConnection">Connected SqlConnection object.</param>
   ''' <param name="aspParams">Value(s) to use in the where clause parameters, 
   ''' in Column Order as defined in PileCheckList table.</param>
   ''' <returns>DataTable</returns>
   ''' <remarks>For given set of Params returns DataTable</remarks>
   Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, 
                                           ByVal scConnection As SqlConnection, 
                                           ByVal ParamArray aspParams As SqlParameter()) As clsDtPileCheckList

      Try
         Dim stlstParams As New List(Of String)

         ' The query text and filter loop are built exactly as in the unsorted GetDataTable above.
         ' Only the ORDER BY clause added below differs.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         For Each clnParam As SqlParameter In aspParams
            If Not clnParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & clnParam.ParameterName)
            End If
            stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] = " & clnParam.ParameterName)
         Next
         If stlstParams.Count > 0 Then strSQL &= " WHERE " & Join(stlstParams.ToArray, " AND ")

         ' ORDER BY comes after the WHERE clause, as SQL requires. A sort list cannot be sent as a
         ' parameter, so it is written into the SQL text only after CheckedOrderBy accepts it. An
         ' invalid list, or Nothing, throws before any command is created.
         strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)
         Using scmSelect As New SqlCommand(strSQL, scConnection)
            scmSelect.Parameters.AddRange(aspParams)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim dt As New clsDtPileCheckList
               sdaSelect.Fill(dt)
               Return dt
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns a populated data table of all records in the PileCheckList table.
   ''' For given set of Params returns DataTable
   ''' </summary>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="aspParams">Value(s) to use in the select statement where clause parameters, 
   ''' in Column Order as defined in PileCheckList table.</parameter>
   Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, 
                                           ByVal ParamArray aspParams As SqlParameter()) As clsDtPileCheckList

      ' Same flow as GetDataTable, except that the comparison operator is chosen per parameter.
      Try
         Dim stlstParams As New List(Of String)

         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         For Each clnParam As SqlParameter In aspParams
            If Not clnParam.ParameterName.StartsWith("@") Then
               ' The operator depends on the runtime type of each parameter's Value, not on its
               ' SqlDbType.
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & clnParam.ParameterName)
            ElseIf TypeOf clnParam.Value Is String Then
               ' String values use LIKE, so wildcards in the value act as patterns. For example,
               ' @PileNumber = "P1%" matches P1, P10 and P1A, and "_" stands for any single
               ' character.
               stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] LIKE " & clnParam.ParameterName)
            Else
               ' Values of any other type, such as Guid, Integer, Boolean or Date, are compared
               ' with =. DBNull.Value also lands here, and under SQL comparison rules [Column] =
               ' NULL matches no row.
               stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] = " & clnParam.ParameterName)
            End If
         Next
         ' LIKE and = conditions are joined with AND. A string @PileNumber and a Guid @LocationID
         ' give WHERE [PileNumber] LIKE @PileNumber AND [LocationID] = @LocationID.
         If stlstParams.Count > 0 Then strSQL &= " WHERE " & Join(stlstParams.ToArray, " AND ")

         Using scmSelect As New SqlCommand(strSQL, scConnection)
            scmSelect.Parameters.AddRange(aspParams)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim dt As New clsDtPileCheckList
               sdaSelect.Fill(dt)
               Return dt
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns a populated data table of all records in the PileCheckList table.
   ''' For given set of Params returns DataTable
   ''' </summary>
   ''' <parameter name="strOrderBy">String: Column to order by.</parameter>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="aspParams">Value(s) to use in the select statement where clause parameters, 
   ''' in Column Order as defined in PileCheckList table.</parameter>
   Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, 
                                               ByVal scConnection As SqlConnection, 
                                               ByVal ParamArray aspParams As SqlParameter()) As clsDtPileCheckList

      Try
         Dim stlstParams As New List(Of String)

         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         ' Uses the same LIKE or = choice as GetDataTableLike, followed by the checked sort list
         ' below.
         For Each clnParam As SqlParameter In aspParams
            If Not clnParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & clnParam.ParameterName)
            ElseIf TypeOf clnParam.Value Is String Then
               stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] LIKE " & clnParam.ParameterName)
            Else
               stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] = " & clnParam.ParameterName)
            End If
         Next
         If stlstParams.Count > 0 Then strSQL &= " WHERE " & Join(stlstParams.ToArray, " AND ")

         ' The sort list is validated only after the filter loop, so a bad parameter name is
         ' reported before a bad sort list.
         strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)
         Using scmSelect As New SqlCommand(strSQL, scConnection)
            scmSelect.Parameters.AddRange(aspParams)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim dt As New clsDtPileCheckList
               sdaSelect.Fill(dt)
               Return dt
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns a populated data table filled with the data from the given row in the PileCheckList table.
   ''' For given PileCheckListID Args returns single row DataTable 
   ''' </summary>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="guidPileCheckListID">Guid: Value to use in the select statement where clause
   ''' parameter @PileCheckListID.</parameter>
   Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection,
                                       ByVal guidPileCheckListID As Guid) As clsDtPileCheckList

      Try
         ' The WHERE clause is fixed, so only PileCheckListID can be filtered, and the Guid always
         ' travels as a parameter value.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

         Using scmSelect As New SqlCommand(strSQL, scConnection)
            ' AddWithValue infers the SQL type from the Guid, so it is sent as a uniqueidentifier.
            ' If no row has this ID, the returned table is empty.
            scmSelect.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim dt As New clsDtPileCheckList
               sdaSelect.Fill(dt)
               Return dt
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function
   ''' <summary>
   ''' Returns a populated data table filled with the data from the given row in the PileCheckList table.
   ''' For given PileCheckListID Args returns single row DataTable 
   ''' </summary>
   ''' <param name="strOrderBy">String: Column to order by.</param>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="guidPileCheckListID">Guid: Value to use in the select statement where clause
   ''' parameter @PileCheckListID.</parameter>
   Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, 
                                           ByVal scConnection As SqlConnection,
                                           ByVal guidPileCheckListID As Guid) As clsDtPileCheckList

      Try
         ' CheckedOrderBy runs while this string is being built, before any SqlCommand exists. So
         ' an invalid sort list fails without using the connection, and its exception is still
         ' wrapped by the handler below.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID ORDER BY " & CheckedOrderBy(strOrderBy)

         Using scmSelect As New SqlCommand(strSQL, scConnection)
            ' Same single-ID lookup as the unsorted Guid overload; the result is ordered only as
            ' the checked list requires.
            scmSelect.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim dt As New clsDtPileCheckList
               sdaSelect.Fill(dt)
               Return dt
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function
   ''' <summary>
   ''' Returns a populated data set of all records in the PileCheckList table.
   ''' For No Params returns Datasets of all PileChecklists
   ''' </summary>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsPileCheckList

      Try
         ' This query has no WHERE clause, so every row of PileCheckList is returned.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         Using scmSelect As New SqlCommand(strSQL, scConnection)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim ds As New clsDsPileCheckList
               ' Filling with a table name puts the rows into the data set's table called
               ' PileCheckList, creating that table if the data set lacks one. Callers find the
               ' rows in ds.Tables under that name.
               sdaSelect.Fill(ds, "PileCheckList")
               Return ds
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns a populated data set of all records in the PileCheckList table.
   ''' For No Params returns Datasets of all PileChecklists
   ''' </summary>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsPileCheckList

      Try
         ' The sort list is checked inline, as in the Guid GetDataTableSort overload, so an
         ' invalid list throws before the connection is touched.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList] ORDER BY " & CheckedOrderBy(strOrderBy)

         Using scmSelect As New SqlCommand(strSQL, scConnection)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim ds As New clsDsPileCheckList
               ' Rows are added to the table in the order the query returns them, so the requested
               ' ordering carries over into the data set's row order.
               sdaSelect.Fill(ds, "PileCheckList")
               Return ds
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function


   ''' <summary>
   ''' Returns a populated data set of all records in the PileCheckList table.
   ''' For given set of Params returns DataSet
   ''' </summary>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="aspParams">Value(s) to use in the select statement where clause parameters, 
   ''' in Column Order as defined in PileCheckList table.</parameter>
   Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, 
                                     ByVal ParamArray aspParams As SqlParameter()) As clsDsPileCheckList

      Try
         Dim stlstParams As New List(Of String)

         ' The filter is built exactly as in the parameter overload of GetDataTable. Only the
         ' returned container differs: a data set holding a PileCheckList table.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         For Each clnParam As SqlParameter In aspParams
            If Not clnParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & clnParam.ParameterName)
            End If
            stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] = " & clnParam.ParameterName)
         Next
         ' No parameters means no WHERE clause, which makes this overload return the same rows as
         ' the parameterless GetDataSet.
         If stlstParams.Count > 0 Then strSQL &= " WHERE " & Join(stlstParams.ToArray, " AND ")

         Using scmSelect As New SqlCommand(strSQL, scConnection)
            scmSelect.Parameters.AddRange(aspParams)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim ds As New clsDsPileCheckList
               ' The same table name as the other data set methods is used, so callers read the
               ' rows the same way whichever overload filled them.
               sdaSelect.Fill(ds, "PileCheckList")
               Return ds
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns a populated data set of all records in the PileCheckList table.
   ''' For given set of Params returns DataSet
   ''' </summary>
   ''' <parameter name="strOrderBy">String: Column to order by.</parameter>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="aspParams">Value(s) to use in the select statement where clause parameters, 
   ''' in Column Order as defined in PileCheckList table.</parameter>
   Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, 
                                         ByVal scConnection As SqlConnection, 
                                         ByVal ParamArray aspParams As SqlParameter()) As clsDsPileCheckList

      Try
         Dim stlstParams As New List(Of String)

         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         For Each clnParam As SqlParameter In aspParams
            If Not clnParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & clnParam.ParameterName)
            End If
            stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] = " & clnParam.ParameterName)
         Next
         If stlstParams.Count > 0 Then strSQL &= " WHERE " & Join(stlstParams.ToArray, " AND ")

         ' The checked sort list follows the optional WHERE clause. With no parameters, the query
         ' is simply all rows in the requested order.
         strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)
         Using scmSelect As New SqlCommand(strSQL, scConnection)
            scmSelect.Parameters.AddRange(aspParams)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim ds As New clsDsPileCheckList
               sdaSelect.Fill(ds, "PileCheckList")
               Return ds
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns a populated data set of all records in the PileCheckList table.
   ''' For given set of Params returns DataSet
   ''' </summary>
   ''' <parameter name="scConnection">Connected SqlConnection object.</parameter>
   ''' <parameter name="aspParams">Value(s) to use in the select statement where clause parameters, 
   ''' in Column Order as defined in PileCheckList table.</parameter>
   Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, 
                                         ByVal ParamArray aspParams As SqlParameter()) As clsDsPileCheckList

      Try
         Dim stlstParams As New List(Of String)

         ' Combines the LIKE filtering of GetDataTableLike with the data set result of GetDataSet.
         Dim strSQL As String = "SELECT " & _
                             "[PileCheckListID]" & _
                             ", [PipeRecordID]" & _
                             ", [LocationID]" & _
                             ", [PileNumber]" & _
                             ", [IpilerReady]" & _
                             ", [PredrillComplete]" & _
                             ", [OffsetsChecked]" & _
                             ", [VerticalityChecked]" & _
                             ", [CutOffLevelKnown]" & _
                             ", [ExclusionZone]" & _
                             ", [ClampInPlace]" & _
                             ", [HelmetOK]" & _
                             ", [DepthMarkOK]" & _
                             ", [CreatedDate]" & _
                             ", [ModifiedDate]" & _
                             " FROM [PileCheckList]"

         For Each clnParam As SqlParameter In aspParams
            If Not clnParam.ParameterName.StartsWith("@") Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & clnParam.ParameterName)
            ElseIf TypeOf clnParam.Value Is String Then
               ' Same LIKE rule as GetDataTableLike: a string value "%A" matches every value
               ' ending in A, and a value with no wildcard must match in full.
               stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] LIKE " & clnParam.ParameterName)
            Else
               stlstParams.Add("[" & clnParam.ParameterName.Trim("@"c) & "] = " & clnParam.ParameterName)
            End If
         Next
         If stlstParams.Count > 0 Then strSQL &= " WHERE " & Join(stlstParams.ToArray, " AND ")

         Using scmSelect As New SqlCommand(strSQL, scConnection)
            ' The parameters are attached unchanged; only the operator written into the SQL text
            ' depends on each value's type.
            scmSelect.Parameters.AddRange(aspParams)
            Using sdaSelect As New SqlDataAdapter(scmSelect)
               Dim ds As New clsDsPileCheckList
               sdaSelect.Fill(ds, "PileCheckList")
               Return ds
            End Using
         End Using

      Catch exp As Threading.ThreadAbortException
         Throw

      Catch exp As Exception
         ' The inner exception carries the database error, for example an unknown column taken
         ' from a parameter name.
         Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & exp.Message, exp)

      End Try

   End Function

   ''' <summary>
   ''' Returns the given ORDER BY list if it holds only column names, each optionally followed by ASC or DESC.
   ''' </summary>
   ''' <parameter name="strOrderBy">String: Column list to order by.</parameter>
   Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String

      ' The pattern accepts a comma-separated list. Each item is a name of letters, digits,
      ' underscores and dots, optionally in square brackets, optionally followed by ASC or DESC in
      ' any letter case, with spaces allowed around commas. "PileNumber desc, [CreatedDate]"
      ' passes, while "LEN(PileNumber)" and "PileNumber; x" fail. Nothing, an empty string and a
      ' blank string all throw, since at least one name is required.
      If strOrderBy Is Nothing OrElse
         Not Regex.IsMatch(strOrderBy, "^\s*\[?[\w\.]+\]?(\s+(ASC|DESC))?(\s*,\s*\[?[\w\.]+\]?(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
         ' The rejected text is included in the message. Callers reach this through a public
         ' method, so they see it inside that method's wrapping ApplicationException.
         Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      End If
      ' The string is returned unchanged, so brackets, letter case and spacing reach the SQL text
      ' exactly as the caller wrote them. The check only decides whether the string is used at
      ' all.
      Return strOrderBy

   End Function

End Class
