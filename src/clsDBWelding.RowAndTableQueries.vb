Partial Friend NotInheritable Class clsDBWelding

#Region "Table Adapter Code"


#Region "GetDataRowLike"

#Region "GetDataRowLike(ParamArray aspParams() As SqlParameter)"

    ''' <summary>
    ''' Retrieves a single row of data from table "Welding" by matching a record kept in a 
    ''' SqlParameter array.  Column names are enclosed in square brackets (e.g. [ColumnName]), 
    ''' parameter names must be the same as the column names, prefixed with an @ (e.g. @ColumnName).  
    ''' 
    ''' LIKE is used for string comparisons and = is used for every other data type.  If any parameter
    ''' does not begin with an @, an ApplicationException will be thrown.
    ''' </summary>
    ''' <param name="aspParams">SQL parameters for which rows to retrieve.</param>
    ''' <returns>If a row was found, a clsDrWelding.  If no rows were found, Nothing is returned.</returns>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDrWelding
        ' Assume no rows will be returned
        Dim drWelding As clsDrWelding = Nothing

        Try
            ' Create a generic list object to hold our where clause
            Dim aWhere As New List(Of String)
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Loop through all parameters and add them to the where clause
            For Each sp As System.Data.SqlClient.SqlParameter In aspParams
                ' Check the parameter name
                If Not sp.ParameterName.StartsWith("@") Then
                    ' This check runs before any connection is opened. The throw is inside the
                    ' Try, so the general Catch wraps it, and callers receive an
                    ' ApplicationException whose InnerException carries this message.
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & sp.ParameterName)
                End If

                ' Add this where clause
                If TypeOf (sp.Value) Is String Then
                    ' The choice between LIKE and = depends on the runtime type of Value, not on
                    ' SqlDbType. A String value is treated as a pattern, so the caller supplies
                    ' any % or _ wildcards, and a string with no wildcards matches only the whole
                    ' value. The column name is the parameter name with @ trimmed from both ends,
                    ' so "@PileNumber" gives "[PileNumber] LIKE @PileNumber". A name that is not a
                    ' Welding column fails at the server and is reported through the Catch below.
                    aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                        & "] LIKE " & sp.ParameterName)
                Else
                    ' DBNull.Value is not a String, so it produces "= @Name". Under SQL Server's
                    ' default ANSI_NULLS setting, that condition matches no rows, including rows
                    ' where the column is NULL.
                    aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                        & "] = " & sp.ParameterName)
                End If
            Next

            ' Add the WHERE clause
            If aWhere.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every parameter. With no
                ' parameters there is no WHERE clause and the whole table is searched.
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' A new connection is opened for each call, and Using releases it even when Fill
            ' throws, so nothing is held between calls.
            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                ' The caller's SqlParameter objects are added to this command below. A
                ' SqlParameter can belong to only one parameter collection, so each call needs
                ' fresh parameter objects and cannot take ones already added to another command.
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)

                    ' Add all parameters
                    cmSel.Parameters.AddRange(aspParams)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Using dt As New clsDtWelding
                            ' Fill maps result columns to the typed table by name. The SELECT list
                            ' must keep the same column names as clsDtWelding, or a missing column
                            ' is added as an extra untyped column instead of failing.
                            daSel.Fill(dt)

                            ' Save the row if it was found
                            If dt.Rows.Count > 0 Then
                                ' Only the first row is kept. With LIKE patterns several rows can
                                ' match, and since there is no ORDER BY, which row comes first is
                                ' not defined. The cast needs clsDtWelding to create clsDrWelding
                                ' rows; otherwise InvalidCastException is thrown and wrapped
                                ' below.
                                drWelding = CType(dt.Rows(0), clsDrWelding)
                            End If
                        End Using
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so a thread abort is not disguised as a
            ' data error. Every other exception is wrapped below with the original kept as
            ' InnerException.
            Throw
        Catch ex As Exception
            ' Driver, connection and SQL errors all surface as ApplicationException with the
            ' underlying message appended. Callers that need the SqlException must read
            ' InnerException.
            Throw New ApplicationException( _
                "clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try

        ' This is Nothing when no row matched; it is never an empty row.
        Return drWelding
    End Function

#End Region

#End Region


#Region "GetDataRow"

#Region "GetDataRow(guidWeldingID As Guid)"

    ''' <summary>
    ''' Retrieves a single row of data from table "Welding" where [WeldingID] is equal to the 
    ''' parameter value.
    ''' </summary>
    ''' <param name="guidWeldingID">Value for the [WeldingID] column.</param>
    ''' <returns>If a row was found, a clsDrWelding.  If no rows were found, Nothing is returned.</returns>
    Public Shared Function GetDataRow( _
        ByVal guidWeldingID As System.Guid _
    ) As clsDrWelding
        ' Assume no rows will be returned
        Dim drWelding As clsDrWelding = Nothing

        Try
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)
                    ' Add the where parameters
                    cmSel.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Using dt As New clsDtWelding
                            daSel.Fill(dt)

                            ' Save the row if it was found
                            If dt.Rows.Count > 0 Then
                                ' If more than one row arrives for this WeldingID, only the first
                                ' is kept.
                                drWelding = CType(dt.Rows(0), clsDrWelding)
                            End If
                        End Using
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try

        ' This is Nothing when no row has this WeldingID.
        Return drWelding

    End Function

#End Region

#End Region


#Region "GetDataTable"

#Region "GetDataTable()"

    ''' <summary>
    ''' Retrieves data from table "Welding" and returns the results in a clsDtWelding object.
    ''' </summary>
    ''' <returns>A clsDtWelding containing the resulting data.</returns>
    Public Shared Function GetDataTable() As clsDtWelding

        Try
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        ' dt is not in a Using block because it is returned. The caller owns the
                        ' table and should dispose it.
                        Dim dt As New clsDtWelding
                        daSel.Fill(dt)
                        ' Return the table
                        Return dt
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try
    End Function

#End Region

    ' Columns of table "Welding" that may appear in an ORDER BY clause
    Private Shared ReadOnly m_astrOrderColumns As String() = { _
        "WeldingID", "PileNumber", "PipeNumber", _
        "LocationID", "IsVerticalitySquare", "IsSunny", _
        "IsOvercast", "IsCold", "IsWet", _
        "IsRaining", "IsCleanWithBrush", "IsCleanUseGrinder", _
        "IsSandBlast", "IsPreheat", "IsOther", _
        "PileSurfaceOther", "WeldProcedure", "WelderName", _
        "WeldDescription", "WeldVisuallyInspected", "WeldMeetInspection", _
        "InspectionComment", "StartDate", "WelderSignature", _
        "WelderSignDate", "InspectorSignature", "InspectorSignDate", _
        "CreatedDate", "ModifiedDate", "WeldBatchNo", _
        "WeldVerticalityH", "WeldVerticalityV", "WeldWithInToleranceH", _
        "WeldWithInToleranceV", "SpliceVerticalityH", "SpliceVerticalityV", _
        "SpliceWithInToleranceH", "SpliceWithInToleranceV", "IsWeldInspected", _
        "PipeExtensionID", "PileLength", "PileDiameter"}

    ' Builds the ORDER BY list from column names of table "Welding", each optionally followed by ASC or DESC
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        Dim aOrder As New List(Of String)
        ' A comma inside a term cannot be escaped, because every comma starts a new term.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splitting on spaces and tabs with RemoveEmptyEntries allows extra whitespace, as in
            ' "PileNumber   DESC". A name containing a space, such as "Pile Number", splits into
            ' two words and fails as an invalid direction.
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Each comma-separated term must hold one or two words: a column name and an optional
            ' direction. An empty term has no words and throws, so an empty strOrderBy, a trailing
            ' comma or a doubled comma is rejected. A null strOrderBy fails in Split, and the
            ' caller's Catch wraps that too.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid ORDER BY term: " & strTerm)
            End If
            ' Brackets are removed wherever they appear, so "[PileNumber]" and
            ' "[Welding].[PileNumber]" are both accepted.
            Dim strColumn As String = astrParts(0).Replace("[", "").Replace("]", "")
            ' Only the "Welding." qualifier is stripped. Other qualifiers, such as a schema name,
            ' are left in place and fail the column lookup.
            If strColumn.StartsWith("Welding.", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("Welding.".Length)
            End If
            ' The lookup ignores case; the canonical casing from the array is what is emitted.
            Dim intIndex As Integer = Array.FindIndex(m_astrOrderColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If intIndex < 0 Then
                Throw New ApplicationException("Invalid ORDER BY column: " & astrParts(0))
            End If
            ' With no direction, the term is emitted bare and SQL Server sorts it ascending.
            Dim strDirection As String = ""
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ApplicationException("Invalid ORDER BY direction: " & astrParts(1))
                End If
            End If
            ' Only the spelling stored in m_astrOrderColumns reaches the SQL, never the caller's
            ' text. For example, "pilenumber desc, [Welding].[StartDate]" becomes "[PileNumber]
            ' DESC, [StartDate]".
            aOrder.Add("[" & m_astrOrderColumns(intIndex) & "]" & strDirection)
        Next
        ' Terms keep the caller's order, so the first term is the primary sort key.
        Return Join(aOrder.ToArray, ", ")
    End Function

#Region "GetDataTableSort(strOrderBy As String)"

    ''' <summary>
    ''' Retrieves data from table "Welding" and returns the results in a strongly-typed 
    ''' DataTable.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which the records of the returned table should 
    ''' be sorted; a comma-separated list of column names, each optionally followed by ASC or DESC.</param>
    ''' <returns>A clsDtWelding containing the resulting data.</returns>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtWelding

        ' BuildOrderBy runs while strSQL is built, inside this Try and before any connection
        ' opens. Its ApplicationException is caught by the general Catch and wrapped again, so the
        ' validation message reaches the caller inside the outer message and as InnerException.
        Try
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Dim dt As New clsDtWelding
                        daSel.Fill(dt)
                        ' Return the table
                        Return dt
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "GetDataTable(ParamArray aspParams() As SqlParameter)"

    ''' <summary>
    ''' Retrieves a set of rows from table "Welding" by matching a record kept in a 
    ''' SqlParameter array.  Column names are enclosed in square brackets (e.g. [ColumnName]), 
    ''' parameter names must be the same as the column names, prefixed with an @ (e.g. @ColumnName).  
    ''' If any parameter does not begin with an @, an ApplicationException 
    ''' will be thrown.
    ''' </summary>
    ''' <param name="aspParams">SQL parameters for which rows to retrieve.</param>
    ''' <returns>A clsDtWelding containing the resulting data.</returns>
    Public Shared Function GetDataTable( _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
    ) As clsDtWelding

        Try
            ' Create a generic list object to hold our where clause
            Dim aWhere As New List(Of String)
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Loop through all parameters and add them to the where clause
            For Each sp As System.Data.SqlClient.SqlParameter In aspParams
                ' Check the parameter name
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & sp.ParameterName)
                End If
                ' Add this where clause
                aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                    & "] = " & sp.ParameterName)
            Next

            ' Add the WHERE clause
            If aWhere.Count > 0 Then
                ' Unlike the Like variants, every parameter uses =, so % and _ in a string value
                ' match only themselves. Conditions are joined with AND, and with no parameters
                ' every row is returned.
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                ' These parameter objects become owned by this command's collection, so the caller
                ' must not pass the same instances to a later call.
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)

                    ' Add all parameters
                    cmSel.Parameters.AddRange(aspParams)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Dim dt As New clsDtWelding
                        daSel.Fill(dt)
                        ' Return the table
                        Return dt
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter)"

    ''' <summary>
    ''' Retrieves a set of rows from table "Welding" by matching a record kept in a 
    ''' SqlParameter array.  Column names are enclosed in square brackets (e.g. [ColumnName]), 
    ''' parameter names must be the same as the column names, prefixed with an @ (e.g. @ColumnName).  
    ''' If any parameter does not begin with an @, an ApplicationException 
    ''' will be thrown.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which the records of the returned table should 
    ''' be sorted; a comma-separated list of column names, each optionally followed by ASC or DESC.</param>
    ''' <param name="aspParams">SQL parameters for which rows to retrieve.</param>   
    ''' <returns>A clsDtWelding containing the resulting data.</returns>
    Public Shared Overloads Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
    ) As clsDtWelding

        Try
            ' Create a generic list object to hold our where clause
            Dim aWhere As New List(Of String)
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Loop through all parameters and add them to the where clause
            For Each sp As System.Data.SqlClient.SqlParameter In aspParams
                ' Check the parameter name
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & sp.ParameterName)
                End If
                ' Add this where clause
                aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                    & "] = " & sp.ParameterName)
            Next

            ' Add the WHERE clause
            If aWhere.Count > 0 Then
                ' SQL requires ORDER BY after WHERE, so the sort is appended only once the filter
                ' is complete. Strings are compared with = here, so % and _ in a value match only
                ' themselves.
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Add the ORDER BY clause
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                ' These parameter objects become owned by this command's collection, so the caller
                ' must pass fresh instances on every call.
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)

                    ' Add all parameters
                    cmSel.Parameters.AddRange(aspParams)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Dim dt As New clsDtWelding
                        daSel.Fill(dt)
                        ' Return the table
                        Return dt
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try
    End Function

#End Region

#End Region


#Region "GetDataTableLike"

#Region "GetDataTableLike(ParamArray aspParams() As SqlParameter)"

    ''' <summary>
    ''' Retrieves a set of rows from table "Welding" by matching a record kept in a 
    ''' SqlParameter array.  Column names are enclosed in square brackets (e.g. [ColumnName]), 
    ''' parameter names must be the same as the column names, prefixed with an @ (e.g. @ColumnName).  
    ''' 
    ''' LIKE is used for string comparisons and = is used for every other data type.  If any parameter
    ''' does not begin with an @, an ApplicationException will be thrown.
    ''' </summary>
    ''' <param name="aspParams">SQL parameters for which rows to retrieve.</param>
    ''' <returns>A clsDtWelding containing the resulting data.</returns>
    Public Shared Function GetDataTableLike( _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
    ) As clsDtWelding

        Try
            ' Create a generic list object to hold our where clause
            Dim aWhere As New List(Of String)
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Loop through all parameters and add them to the where clause
            For Each sp As System.Data.SqlClient.SqlParameter In aspParams
                ' Check the parameter name
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & sp.ParameterName)
                End If

                ' Add this where clause
                If TypeOf (sp.Value) Is String Then
                    ' String values become LIKE patterns and all other values use =. DBNull.Value
                    ' therefore produces "= @Name", which matches no rows under the default
                    ' ANSI_NULLS setting.
                    aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                        & "] LIKE " & sp.ParameterName)
                Else
                    aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                        & "] = " & sp.ParameterName)
                End If
            Next

            ' Add the WHERE clause
            If aWhere.Count > 0 Then
                ' With no parameters the WHERE clause is omitted and every row is returned,
                ' unfiltered.
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                ' These parameter objects become owned by this command's collection, so they
                ' cannot be reused in another call.
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)

                    ' Add all parameters
                    cmSel.Parameters.AddRange(aspParams)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Dim dt As New clsDtWelding
                        daSel.Fill(dt)
                        ' Return the table
                        Return dt
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter)"

    ''' <summary>
    ''' Retrieves a set of rows from table "Welding" by matching a record kept in a 
    ''' SqlParameter array.  Column names are enclosed in square brackets (e.g. [ColumnName]), 
    ''' parameter names must be the same as the column names, prefixed with an @ (e.g. @ColumnName).  
    ''' 
    ''' LIKE is used for string comparisons and = is used for every other data type.  If any parameter
    ''' does not begin with an @, an ApplicationException will be thrown.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which the records of the returned table should 
    ''' be sorted; a comma-separated list of column names, each optionally followed by ASC or DESC.</param>
    ''' <param name="aspParams">SQL parameters for which rows to retrieve.</param>   
    ''' <returns>A clsDtWelding containing the resulting data.</returns>
    Public Shared Function GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
    ) As clsDtWelding

        Try
            ' Create a generic list object to hold our where clause
            Dim aWhere As New List(Of String)
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Loop through all parameters and add them to the where clause
            For Each sp As System.Data.SqlClient.SqlParameter In aspParams
                ' Check the parameter name
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & sp.ParameterName)
                End If

                ' Add this where clause
                If TypeOf (sp.Value) Is String Then
                    ' String values become LIKE patterns, so the caller must add the wildcards; a
                    ' plain string matches only the whole value.
                    aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                        & "] LIKE " & sp.ParameterName)
                Else
                    aWhere.Add("[" & sp.ParameterName.Trim("@"c) _
                        & "] = " & sp.ParameterName)
                End If
            Next

            ' Add the WHERE clause
            If aWhere.Count > 0 Then
                ' SQL requires ORDER BY after WHERE, so the sort is appended once the filter is
                ' complete. An invalid sort throws before any connection opens.
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Add the ORDER BY clause
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)

                    ' Add all parameters
                    cmSel.Parameters.AddRange(aspParams)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Dim dt As New clsDtWelding
                        daSel.Fill(dt)
                        ' Return the table
                        Return dt
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "GetDataTable(guidWeldingID As Guid)"

    ''' <summary>
    ''' Retrieves a set of rows from table "Welding" where [WeldingID] is equal to the parameter 
    ''' value.
    ''' </summary>
    ''' <param name="guidWeldingID">Value for the [WeldingID] column in WHERE clause.</param>
    ''' <returns>A clsDtWelding containing the resulting data.</returns>
    Public Shared Function GetDataTable( _
        ByVal guidWeldingID As System.Guid _
    ) As clsDtWelding
        ' Unlike GetDataRow, this returns a table even when nothing matches; the table is then
        ' empty rather than Nothing.
        Try
            ' Start the string off with the select command
            Dim strSQL As String = "SELECT [WeldingID], [PileNumber], [PipeNumber]" & _
            ", [LocationID], [IsVerticalitySquare], [IsSunny]" & _
            ", [IsOvercast], [IsCold], [IsWet]" & _
            ", [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder]" & _
            ", [IsSandBlast], [IsPreheat], [IsOther]" & _
            ", [PileSurfaceOther], [WeldProcedure], [WelderName]" & _
            ", [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection]" & _
            ", [InspectionComment], [StartDate], [WelderSignature]" & _
            ", [WelderSignDate], [InspectorSignature], [InspectorSignDate]" & _
            ", [CreatedDate], [ModifiedDate], [WeldBatchNo]" & _
            ", [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH]" & _
            ", [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV]" & _
            ", [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected]" & _
            ", [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

            Using cnSel As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                cnSel.Open()
                Using cmSel As New System.Data.SqlClient.SqlCommand(strSQL, cnSel)
                    ' Add the where parameters
                    cmSel.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                    ' Fill the DataTable
                    Using daSel As New System.Data.SqlClient.SqlDataAdapter(cmSel)
                        Dim dt As New clsDtWelding
                        daSel.Fill(dt)
                        ' Return the table
                        Return dt
                    End Using
                End Using
                cnSel.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " _
                & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

#End Region
End Class
