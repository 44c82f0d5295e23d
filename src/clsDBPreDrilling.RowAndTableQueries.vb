Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPreDrilling


    ''' <summary>
    ''' Reject sort expressions that contain anything but column names, brackets, commas and spaces.
    ''' </summary>
    ''' <param name="strOrderBy">Field to sort by.</param>
    ''' <returns></returns>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Only column names with an optional ASC or DESC, separated by commas, may appear. "[Zone]
        ' DESC, PileNumber" passes, but any semicolon, quote, dash or parenthesis is rejected.
        ' Nothing is not checked and is returned as is.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
            ' Callers invoke this inside their Try, so this exception reaches them wrapped in the
            ' general catch's ApplicationException, with this one as the inner exception.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        Return strOrderBy
    End Function


    ''' <summary>
    ''' Return single data row with easy variable access.
    ''' </summary>
    ''' <param name="aspParams">Parameters for WHERE clause LIKE operator.</param>
    ''' <returns></returns>
    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As clsDrPreDrilling

        Dim drAnswer As clsDrPreDrilling = Nothing

        Try

            ' Build list of WHERE parameters.
            Dim lstWhere As New List(Of String)
            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                ' The parameter name doubles as the column name once the '@' is trimmed. For
                ' example "@PileNumber" becomes "[PileNumber] LIKE @PileNumber", so the name must
                ' match a column of PreDrilling exactly.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try as well, so the caller sees it wrapped by the
                    ' general catch below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a String value gets LIKE, so the caller puts any % or _ wildcards in the
                ' value itself. Any other type, a Guid or number for example, is compared with =,
                ' and a string without wildcards matches like an equality test.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With no parameters there is no WHERE clause, and every row of PreDrilling is
            ' selected. In GetDataRowLike that means an arbitrary first row.
            If lstWhere.Count > 0 Then
                ' All conditions must hold. For example, two parameters give "WHERE [Zone] LIKE
                ' @Zone AND [RigNo] = @RigNo".
                strQuery &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                ' The caller's SqlParameter objects are attached to this command as they are.
                ' ADO.NET refuses an instance that already belongs to another command's
                ' collection, so each call needs freshly created parameters.
                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        Using dt As New clsDtPreDrilling
                            objAdapter.Fill(dt)
                            ' No match leaves drAnswer as Nothing, and callers must test for that.
                            If dt.Rows.Count > 0 Then
                                ' Only the first row is kept and any further matches are dropped.
                                ' The query has no ORDER BY, so when several rows match, which one
                                ' comes first is up to the server. The cast relies on
                                ' clsDtPreDrilling creating rows of type clsDrPreDrilling.
                                drAnswer = CType(dt.Rows(0), clsDrPreDrilling)
                            End If
                        End Using
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            ' This is caught before the general handler so it is not wrapped in
            ' ApplicationException. The runtime raises a thread abort again at the end of any
            ' catch block in any case.
            Throw ' Not a real error.
        Catch pEx As Exception
            ' The original exception is kept as InnerException. Every failure, including bad
            ' parameter names and sort expressions, leaves this method as an ApplicationException.
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return data row.
        Return drAnswer

    End Function


    ''' <summary>
    ''' Return single data row with easy variable access.
    ''' </summary>
    ''' <param name="guidPreDrillingID">Key from this table.</param>
    ''' <returns></returns>
    Public Shared Overloads Function GetDataRow(ByVal guidPreDrillingID As Guid) As clsDrPreDrilling

        Dim drAnswer As clsDrPreDrilling = Nothing

        Try

            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                ' PreDrillingID is the lookup column, so at most the first matching row is
                ' returned.
                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        Using dt As New clsDtPreDrilling
                            objAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                drAnswer = CType(dt.Rows(0), clsDrPreDrilling)
                            End If
                        End Using
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return data row.
        Return drAnswer

    End Function


    ''' <summary>
    ''' Return all rows as a data table.
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetDataTable() As clsDtPreDrilling

        ' This is assigned only inside the Try. Every failure leaves by an exception, so the
        ' Return below never sees it unset.
        Dim dtAnswer As clsDtPreDrilling

        Try

            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)
                    Using objAdapter As New SqlDataAdapter(objCommand)

                        ' Fill data table.
                        dtAnswer = New clsDtPreDrilling
                        ' An empty result gives an empty table, not Nothing.
                        objAdapter.Fill(dtAnswer)

                    End Using
                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return rows sorted as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">Field to sort by.</param>
    ''' <returns></returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPreDrilling

        Dim dtAnswer As clsDtPreDrilling

        Try

            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)
                    Using objAdapter As New SqlDataAdapter(objCommand)

                        ' Fill data table.
                        dtAnswer = New clsDtPreDrilling
                        objAdapter.Fill(dtAnswer)

                    End Using
                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return rows based on WHERE clause parameters as a data table.
    ''' </summary>
    ''' <param name="aspParams">Parameters for a WHERE clause equality.</param>
    ''' <returns></returns>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling

        Dim dtAnswer As clsDtPreDrilling

        Try

            ' Build list of WHERE parameters.
            Dim lstWhere As New List(Of String)
            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Every value is compared with =, strings included, so a % in a string value is
                ' matched literally rather than as a wildcard.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strQuery &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        dtAnswer = New clsDtPreDrilling
                        objAdapter.Fill(dtAnswer)
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return rows sorted based on WHERE clause parameters as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">Field to sort by.</param>
    ''' <param name="aspParams">Parameters for a WHERE clause equality.</param>
    ''' <returns></returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling

        Dim dtAnswer As clsDtPreDrilling

        Try

            ' Build list of WHERE parameters.
            Dim lstWhere As New List(Of String)
            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strQuery &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY must follow the WHERE clause, so it is appended only after the conditions
            ' are joined.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        dtAnswer = New clsDtPreDrilling
                        objAdapter.Fill(dtAnswer)
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return rows based on WHERE clause parameters as a data table.
    ''' </summary>
    ''' <param name="aspParams">Parameters for a WHERE clause LIKE operator.</param>
    ''' <returns></returns>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling

        Dim dtAnswer As clsDtPreDrilling

        Try

            ' Build list of WHERE parameters.
            Dim lstWhere As New List(Of String)
            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' This is the same rule as in GetDataRowLike: String values use LIKE and all other
                ' values use =.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strQuery &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        dtAnswer = New clsDtPreDrilling
                        objAdapter.Fill(dtAnswer)
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return rows sorted based on WHERE clause parameters as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">Field to sort by.</param>
    ''' <param name="aspParams">Parameters for a WHERE clause LIKE operator.</param>
    ''' <returns></returns>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
        ByVal ParamArray aspParams As SqlParameter()) As clsDtPreDrilling

        Dim dtAnswer As clsDtPreDrilling

        Try

            ' Build list of WHERE parameters.
            Dim lstWhere As New List(Of String)
            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' This is the same rule as in GetDataRowLike: String values use LIKE and all other
                ' values use =.
                If TypeOf (spParam.Value) Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strQuery &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The sort is appended after the WHERE clause and validated by CheckOrderBy first.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        dtAnswer = New clsDtPreDrilling
                        objAdapter.Fill(dtAnswer)
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return related rows as a data table.
    ''' </summary>
    ''' <param name="guidPreDrillingID">Key from this table.</param>
    ''' <returns></returns>
    Public Shared Function GetDataTable(ByVal guidPreDrillingID As Guid) As clsDtPreDrilling

        ' This returns the same selection as GetDataRow, but as a table, which is empty when the
        ' key is not found.
        Dim dtAnswer As clsDtPreDrilling

        Try

            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        dtAnswer = New clsDtPreDrilling
                        objAdapter.Fill(dtAnswer)
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return related rows sorted as a data table.
    ''' </summary>
    ''' <param name="strOrderBy">Field to sort by.</param>
    ''' <param name="guidPreDrillingID">Key from this table.</param>
    ''' <returns></returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidPreDrillingID As Guid) As clsDtPreDrilling

        Dim dtAnswer As clsDtPreDrilling

        Try

            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)

                    ' Add parameters and fill data table.
                    objCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        dtAnswer = New clsDtPreDrilling
                        objAdapter.Fill(dtAnswer)
                    End Using

                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dtAnswer

    End Function


    ''' <summary>
    ''' Return records as a strongly-typed data set.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() As clsDsPreDrilling

        Dim dsAnswer As clsDsPreDrilling

        Try

            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)
                    Using objAdapter As New SqlDataAdapter(objCommand)

                        ' Fill data set.
                        dsAnswer = New clsDsPreDrilling
                        ' The name chooses which table inside the data set is filled. If
                        ' clsDsPreDrilling has no table of that name, the adapter adds a plain
                        ' DataTable named PreDrilling instead.
                        objAdapter.Fill(dsAnswer, "PreDrilling")

                    End Using
                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dsAnswer

    End Function


    ''' <summary>
    ''' Return records as a strongly-typed data set.
    ''' </summary>
    ''' <param name="strOrderBy">Column to sort by.</param>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPreDrilling

        Dim dsAnswer As clsDsPreDrilling

        Try

            ' SQL command.
            Dim strQuery As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strQuery &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Create objects.
            Using objConnection As New SqlConnection(g_strConnectionString)

                ' Open connection.
                objConnection.Open()

                Using objCommand As New SqlCommand(strQuery, objConnection)
                    Using objAdapter As New SqlDataAdapter(objCommand)

                        ' Fill data set.
                        dsAnswer = New clsDsPreDrilling
                        ' The table name must match the one used in GetDataSet so that both
                        ' methods fill the same typed table.
                        objAdapter.Fill(dsAnswer, "PreDrilling")

                    End Using
                End Using

                ' Close connection.
                objConnection.Close()

            End Using

        Catch pEx As Threading.ThreadAbortException
            Throw ' Not a real error.
        Catch pEx As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & pEx.Message, pEx)
        End Try

        ' Return answer.
        Return dsAnswer

    End Function


End Class
