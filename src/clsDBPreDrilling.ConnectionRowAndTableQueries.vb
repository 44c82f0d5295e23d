' Supplies shared read queries for the PreDrilling table, all returning the same twelve columns
' into typed row, table or dataset objects. Each public method builds its SELECT text, optionally
' adds a WHERE clause derived from the caller's SqlParameter names, and optionally adds an ORDER
' BY produced by BuildOrderByFromSortColumns. It then runs the command through a SqlDataAdapter on
' the caller's connection. A parameter name doubles as a column name, so "@Zone" becomes the
' condition on [Zone]. Failures other than thread aborts come back as an ApplicationException that
' keeps the original exception as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPreDrilling

#Region "Public Methods - Get Data Row"

	Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, _
	 ByVal ParamArray aspParams As SqlParameter()) As clsDrPreDrilling
 
		Dim drReturn As clsDrPreDrilling = Nothing	

		Try
	
			Dim saWhere As New List(Of String)
			Dim spParam As SqlParameter
        
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
			For Each spParam In aspParams
				' The name serves both as the placeholder in the SQL and, with the "@" trimmed, as
				' the bracketed column name, so it must carry the prefix. This throw sits inside
				' the Try and is rewrapped by the generic Catch below.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 spParam.ParameterName)
				
				End If
					' Only a String value switches to LIKE; Nothing, DBNull and non-string values
					' all take the equality branch.
					If TypeOf spParam.Value Is String Then
						' Trim removes "@" from both ends of the name, so "@RigNo" becomes
						' "[RigNo] LIKE @RigNo"; the column name is not checked against
						' astrSortColumns.
						saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
			Next
        
			If saWhere.Count > 0 Then
				' Two parameters, @Zone (a string) and @IsActive, give " WHERE [Zone] LIKE @Zone
				' AND [IsActive] = @IsActive"; every condition must hold.
				strSelect += " WHERE " & Join(saWhere.ToArray, " AND ")
			End If
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				' The caller's own parameter objects are attached, so their names must match the
				' placeholders written into the WHERE text above.
				scmdTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					Using dtTemp As New clsDtPreDrilling
						sdaTemp.Fill(dtTemp)
						If dtTemp.Rows.Count > 0 Then
							' The cast relies on clsDtPreDrilling creating clsDrPreDrilling rows;
							' any other row type raises InvalidCastException, which is wrapped
							' below.
							drReturn = DirectCast(dtTemp.Rows(0), clsDrPreDrilling)
						End If
					End Using
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			' Rethrown as is so a thread abort is not turned into an ApplicationException by the
			' next Catch.
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try

		Return drReturn
	End Function

	''' <summary>
	''' Looks up one row by its PreDrillingID key with exact equality and returns Nothing when no
	''' row has that key. AddWithValue types the parameter from the Guid argument.
	''' </summary>
	Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPreDrillingID As System.Guid) As clsDrPreDrilling
		Dim drReturn As clsDrPreDrilling = Nothing
        
		Try
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					Using dtTemp As New clsDtPreDrilling
						sdaTemp.Fill(dtTemp)
						If dtTemp.Rows.Count > 0 Then
							drReturn = DirectCast(dtTemp.Rows(0), clsDrPreDrilling)
						End If
					End Using
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return drReturn
	End Function
    

#End Region

#Region "Public Methods - Get Data Table"

#Region "Get All Rows"

    ''' <summary>
    ''' Returns every row with no ORDER BY, so row order is whatever the server produces.
    ''' SqlDataAdapter.Fill opens a closed connection for the call and closes it again, and it
    ''' leaves an already open connection open.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
		Try
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return dtReturn
	End Function
    
    ''' <summary>
    ''' strOrderBy never reaches the SQL directly; it is rebuilt by BuildOrderByFromSortColumns. For
    ''' example, "Zone desc, PileNumber" becomes "[Zone] DESC, [PileNumber]". An invalid or empty
    ''' sort raises ArgumentException inside the Try, so the caller receives it wrapped in
    ''' ApplicationException.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
		Try
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] ORDER BY " & BuildOrderByFromSortColumns(strOrderBy)
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return dtReturn
	End Function
    
    ''' <summary>
    ''' Same WHERE construction as GetDataRowLike, except that every condition uses = even for
    ''' string values, so no wildcard matching happens here.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
		Try
	
			Dim saWhere As New List(Of String)
			Dim spParam As SqlParameter
        
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 spParam.ParameterName)
				
				End If
                    
					saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            
			Next
        
			If saWhere.Count > 0 Then
				strSelect += " WHERE " & Join(saWhere.ToArray, " AND ")
			End If
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return dtReturn
	End Function
    
    ''' <summary>
    ''' Combines the equality filter of GetDataTable with a validated sort, and returns all matching
    ''' rows in the requested order.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
		Try
	
			Dim saWhere As New List(Of String)
			Dim spParam As SqlParameter
        
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 spParam.ParameterName)
				
				End If
                    
					saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            
			Next
        
			If saWhere.Count > 0 Then
				strSelect += " WHERE " & Join(saWhere.ToArray, " AND ")
			End If        
			' ORDER BY has to come after the WHERE clause for valid SQL. Because it is always
			' appended, an empty strOrderBy makes the validator throw instead of producing an
			' unsorted query.
			strSelect += " ORDER BY " & BuildOrderByFromSortColumns(strOrderBy)
        
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return dtReturn
	End Function
    
    ''' <summary>
    ''' Returns every row the LIKE/equality conditions accept, rather than only the first as
    ''' GetDataRowLike does; with no parameters it returns the whole table.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
		Try
	
			Dim saWhere As New List(Of String)
			Dim spParam As SqlParameter
        
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 spParam.ParameterName)
				
				End If
					If TypeOf spParam.Value Is String Then
						saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
			Next
        
			If saWhere.Count > 0 Then
				strSelect += " WHERE " & Join(saWhere.ToArray, " AND ")
			End If
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return dtReturn
	End Function
    
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
		Try
	
			Dim saWhere As New List(Of String)
			Dim spParam As SqlParameter
        
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 spParam.ParameterName)
				
				End If
					If TypeOf spParam.Value Is String Then
						saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
			Next
        
			If saWhere.Count > 0 Then
				strSelect += " WHERE " & Join(saWhere.ToArray, " AND ")
			End If        
			strSelect += " ORDER BY " & BuildOrderByFromSortColumns(strOrderBy)
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return dtReturn
	End Function
    

    
    ''' <summary>
    ''' Table form of the key lookup. It returns the rows whose PreDrillingID equals the argument,
    ''' and an empty table rather than Nothing when there is no match.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPreDrillingID As System.Guid) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
        Try
            Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
        Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
        Return dtReturn
    End Function
    
    ''' <summary>
    ''' Key lookup with a validated ORDER BY appended after the WHERE clause.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidPreDrillingID As System.Guid) As clsDtPreDrilling
        Dim dtReturn As clsDtPreDrilling
        
        Try
            Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID ORDER BY " & BuildOrderByFromSortColumns(strOrderBy)
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dtReturn = New clsDtPreDrilling()
					sdaTemp.Fill(dtReturn)
				End Using
			End Using
        Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
        Return dtReturn
    End Function
    

#End Region

#End Region

#Region "Public Methods - Get Data Set"

    ''' <summary>
    ''' Fill with the source table name "PreDrilling" maps the results onto the dataset's table of
    ''' that name. If the dataset has no such table, the adapter creates one with that name.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDsPreDrilling
        Dim dsReturn As clsDsPreDrilling
        
        Try
            Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
                Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
                    dsReturn = New clsDsPreDrilling()
                    sdaTemp.Fill(dsReturn, "PreDrilling")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
        Return dsReturn
    End Function
    
    ''' <summary>
    ''' All rows with the validated sort, loaded into the dataset's "PreDrilling" table.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDsPreDrilling
        Dim dsReturn As clsDsPreDrilling
        
        Try
            Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] ORDER BY " & BuildOrderByFromSortColumns(strOrderBy)
        
            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
                Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
                    dsReturn = New clsDsPreDrilling()
                    sdaTemp.Fill(dsReturn, "PreDrilling")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
        Return dsReturn
    End Function
    
    ''' <summary>
    ''' Equality-only filter, as in GetDataTable with parameters, but loaded into a dataset; no
    ''' parameters means every row.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPreDrilling
        Dim dsReturn As clsDsPreDrilling
        
		Try
	
			Dim saWhere As New List(Of String)
			Dim spParam As SqlParameter
        
			Dim strSelect As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
        
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
					 "Parameter name missing leading '@'. Parameter: " & _
					 spParam.ParameterName)
				
				End If
                    
					saWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            
			Next
        
			If saWhere.Count > 0 Then
				strSelect += " WHERE " & Join(saWhere.ToArray, " AND ")
			End If
        
			Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection)
				scmdTemp.Parameters.AddRange(aspParams)
				Using sdaTemp As New SqlClient.SqlDataAdapter(scmdTemp)
					dsReturn = New clsDsPreDrilling()
					sdaTemp.Fill(dsReturn, "PreDrilling")
				End Using
			End Using
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As System.Exception
			Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & exp.Message, exp)
		End Try
        
		Return dsReturn
	End Function
    
#End Region

	''' <summary>
	''' These are the only names BuildOrderByFromSortColumns accepts. A column added to the SELECT lists can only
	''' be sorted on after it is added here too.
	''' </summary>
	Private Shared ReadOnly astrSortColumns As String() = {"PreDrillingID", "LocationID", "PileNumber", "RigNo", "TargetDepth", "ActualDepth", "AugerDiameter", "Spoil", "CreatedDate", "ModifiedDate", "Zone", "IsActive"}

	''' <summary>
	''' Turns a caller's sort text into SQL that contains only names from astrSortColumns and the
	''' keywords ASC or DESC, and throws ArgumentException for anything else. Trace of "[zone] Desc,
	''' rigno": the first item splits into "[zone]" and "Desc"; the brackets are stripped and "zone"
	''' matches "Zone", giving "[Zone] DESC". The second item gives "[RigNo]". The result is "[Zone]
	''' DESC, [RigNo]".
	''' </summary>
	Private Shared Function BuildOrderByFromSortColumns(ByVal strOrderBy As String) As String
		Dim saItems As New List(Of String)
		' An empty string, a doubled comma or a trailing comma produces an empty item, which fails
		' the part count check below.
		For Each strItem As String In strOrderBy.Split(","c)
			' RemoveEmptyEntries lets runs of spaces or tabs separate a column from its direction,
			' so "Zone   DESC" still gives exactly two parts.
			Dim astrParts As String() = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
			' Zero parts (an empty item) or three or more parts (for example "Zone DESC X") are
			' rejected.
			If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
				Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
			End If
			Dim strColumn As String = astrParts(0)
			' The length check excludes a lone "[", which satisfies both StartsWith and EndsWith
			' and would make the Substring length negative. "[]" strips to an empty name and then
			' fails the lookup below.
			If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If
			' The comparison ignores case, and the match is the list's own spelling, so the output
			' casing comes from astrSortColumns, never from the caller.
			Dim strMatch As String = Array.Find(astrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
			If strMatch Is Nothing Then
				Throw New ArgumentException("Invalid sort column: " & astrParts(0))
			End If
			' The item is rebuilt from the list entry, so none of the caller's characters other
			' than the direction keyword are carried into the SQL.
			Dim strItemSql As String = "[" & strMatch & "]"
			' With no direction word, nothing is appended and the server's default ascending order
			' applies.
			If astrParts.Length = 2 Then
				If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
					strItemSql += " ASC"
				ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
					strItemSql += " DESC"
				Else
					Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
				End If
			End If
			saItems.Add(strItemSql)
		Next
		' Items keep the caller's order, so the first one is the primary sort key.
		Return Join(saItems.ToArray, ", ")
	End Function
End Class
