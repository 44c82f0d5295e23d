' Reads rows of the Welding table into the typed data set clsDsWelding, deletes a row by its GUID
' key, and checks sort text before it is placed in a query. Each reader starts from the same fixed
' column list. It may then append a WHERE clause built from the names of the caller's SqlParameter
' objects and an ORDER BY clause passed through ValidateOrderBy. It then fills the set through a
' SqlDataAdapter on the caller's connection and transaction. Readers wrap every failure except a
' thread abort in an ApplicationException that keeps the original as the inner exception, while
' Delete opens its own connection from g_strConnectionString.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBWelding

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Class to insert, update or select data from database table Welding
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------

#Region "clsWelding"


#Region "GetDataSetSort - DataSet with all data sorted by specified column"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return all data from table Welding
    ''' </summary>
    ''' <param name="strOrderBy">Sort criteria</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsWelding

        ' Holds the full SELECT text; it is built inside the Try, so a rejected sort value is
        ' reported through the same catch as a database error.
        Dim strSQL As String

        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        ' Declared outside the Try so it can be returned after the error handling; the Return is
        ' reached only after a successful fill, because every failure path throws.
        Dim dsData As clsDsWelding

        ' A column name in ORDER BY cannot be sent as a parameter, so the sort text is joined into
        ' the SQL once ValidateOrderBy has accepted it. Example: "PileNumber DESC, StartDate"
        ' yields "... FROM [Welding] ORDER BY PileNumber DESC, StartDate". Nothing, an empty
        ' string or "PileNumber; x" throws here instead.
        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            ' The command is disposed in the finally whether or not the fill succeeds; the
            ' connection and transaction stay open and remain the caller's to manage.
            Try

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                ' Fill opens a closed connection just for this call and closes it again, and it
                ' leaves an open one open. With a non-Nothing stTransaction, the connection must
                ' already be open and belong to that transaction. The name "Welding" picks the
                ' table of clsDsWelding that receives the rows; if no table had that name, Fill
                ' would add one.
                Try

                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    ' Disposing the adapter does not dispose the command it wraps, so the outer
                    ' finally still has to dispose cmd.
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try


        Catch ex1 As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so it is not hidden inside an
            ' ApplicationException; the runtime would raise it again at the end of the catch
            ' anyway.
            Throw

        Catch ex As Exception

            ' Any other failure, including a sort value rejected by ValidateOrderBy, becomes an
            ' ApplicationException with this prefix, and its InnerException keeps the original
            ' error and stack.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        ' Holds every row of Welding in the requested order; an empty table gives a set whose
        ' Welding table has no rows, never Nothing.
        Return dsData

    End Function
#End Region

#Region "GetDataSet - DataSet with all data"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return all data from table Welding
    ''' </summary>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

        Dim strSQL As String
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim dsData As clsDsWelding
        ' Loop variable for the filter; each parameter's name serves both as the SQL placeholder
        ' and, without its @, as the column name.
        Dim aspParam As SqlParameter

        ' Collects one "[Column] = @Column" condition per parameter, in the order the parameters
        ' were passed.
        Dim aWhereConditions As New List(Of String)

        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Add all conditions
            For Each aspParam In aspParams
                ' The name must begin with @ because it becomes the placeholder in the SQL text. A
                ' name without it is rejected before any SQL runs. A Nothing entry in aspParams
                ' fails here with a NullReferenceException, which the catch below wraps.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Example: a parameter named "@PileNumber" with value 12 adds "[PileNumber] =
                ' @PileNumber". Trim removes @ from both ends of the name. Because the test is
                ' equality, a DBNull value matches no rows under default SQL Server NULL handling.
                aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Add WHERE clause
            If aWhereConditions.Count > 0 Then
                ' With no parameters, no WHERE is added and every row is returned. Parameters
                ' "@PileNumber" and "@LocationID" give " WHERE [PileNumber] = @PileNumber AND
                ' [LocationID] = @LocationID".
                strSQL &= " WHERE " & Join(aWhereConditions.ToArray(), " AND ")
            End If

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            ' The caller's parameter objects themselves are attached to this command. A
            ' SqlParameter can belong to only one parameter collection, so each call needs
            ' instances that have not been added to another command.
            Try

                ' Fill command parameters with values
                cmd.Parameters.AddRange(aspParams)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                Try

                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try


        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Also wraps the missing-@ error raised in the loop above, so callers see that message
            ' after this prefix.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        ' Holds only rows that satisfy every condition; no match still returns a set with an empty
        ' Welding table.
        Return dsData

    End Function
#End Region

#Region "GetDataSetSort - DataSet with all data sorted by specified column"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return all data from table Welding
    ''' </summary>
    ''' <param name="strOrderBy">Sort criteria</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

        Dim strSQL As String
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim dsData As clsDsWelding
        Dim aspParam As SqlParameter

        Dim aWhereConditions As New List(Of String)

        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Add all conditions
            For Each aspParam In aspParams
                ' Same name rule as the other parameter-driven readers: the @ name supplies both
                ' the placeholder and the column.
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Conditions here are exact equality only; GetDataSetLikeSort is the variant that
                ' switches to LIKE for string values.
                aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Add WHERE clause
            If aWhereConditions.Count > 0 Then
                ' The WHERE clause must come before the ORDER BY appended next, giving text such
                ' as "... WHERE [LocationID] = @LocationID ORDER BY PileNumber".
                strSQL &= " WHERE " & Join(aWhereConditions.ToArray(), " AND ")
            End If

            ' Add ORDER BY clause
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            ' ValidateOrderBy has already run by this point, so a bad sort value fails before the
            ' command's parameters or the adapter are set up.
            Try

                ' Fill command parameters with values
                cmd.Parameters.AddRange(aspParams)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                Try

                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try


        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Covers parameter-name and sort-text errors as well as database errors, with the
            ' original exception kept as the inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        ' Holds the matching rows in the validated order.
        Return dsData

    End Function
#End Region

#Region "GetDataSetLike - DataSet filtering records with LIKE clause"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return specified record from table Welding
    ''' </summary>
    ''' <param name="aspParams">Parameter array to construct WHERE clause</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetDataSetLike( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

        Dim strSQL As String
        Dim aspParam As SqlParameter
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim aWhereConditions As New List(Of String)

        Dim dsData As clsDsWelding

        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Add all conditions
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Only values whose runtime type is String are compared with LIKE, so the caller
                ' supplies any wildcards. A value of "Sm%" for "@WelderName" matches names that
                ' start with Sm. "Smith" without wildcards matches only Smith, with case
                ' sensitivity set by the column's collation. Numbers, GUIDs, dates, Nothing and
                ' DBNull take the equality branch.
                If TypeOf (aspParam.Value) Is String Then
                    aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' Non-string values keep an exact match, for example a Guid for "@LocationID"
                    ' gives "[LocationID] = @LocationID".
                    aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add WHERE clause
            If aWhereConditions.Count > 0 Then
                ' Mixed conditions are joined with AND, for example " WHERE [WelderName] LIKE
                ' @WelderName AND [IsWet] = @IsWet".
                strSQL &= " WHERE " & Join(aWhereConditions.ToArray(), " AND ")
            End If

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            ' String values are sent unchanged, so characters such as %, _ and [ inside them keep
            ' their LIKE pattern meaning.
            Try

                ' Fill command parameters with values
                cmd.Parameters.AddRange(aspParams)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                Try

                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Failures from building the text, from the parameters or from the database all arrive
            ' here and are wrapped with the original kept.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        ' Holds rows that satisfy every LIKE and equality condition, in the order SQL Server
        ' returns them, since no ORDER BY is added.
        Return dsData

    End Function
#End Region

#Region "GetDataSetLikeSort - DataSet filtering records with LIKE clause, sorted"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return specified record from table Welding
    ''' </summary>
    ''' <param name="aspParams">Parameter array to construct WHERE clause</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetDataSetLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

        Dim strSQL As String
        Dim aspParam As SqlParameter
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim aWhereConditions As New List(Of String)

        Dim dsData As clsDsWelding

        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Add all conditions
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Makes the same LIKE-or-equality choice per parameter as GetDataSetLike, based on
                ' whether the value is a String.
                If TypeOf (aspParam.Value) Is String Then
                    aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add WHERE clause
            If aWhereConditions.Count > 0 Then
                ' Filtering is added before sorting, giving text such as "... WHERE [PileNumber]
                ' LIKE @PileNumber ORDER BY StartDate DESC".
                strSQL &= " WHERE " & Join(aWhereConditions.ToArray(), " AND ")
            End If

            ' Add ORDER BY clause
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            ' The sort text has already been checked, so only the parameters are left to attach
            ' before the fill.
            Try

                ' Fill command parameters with values
                cmd.Parameters.AddRange(aspParams)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                Try

                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try

        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Wrapped like the other readers' errors, including a sort value rejected by
            ' ValidateOrderBy.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        Return dsData

    End Function
#End Region

#Region "GetDataSet - DataSet filtering records by primary key"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return specified record from table Welding
    ''' </summary>
    ''' <param name="guidWeldingID">Search criteria</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetDataSet( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal guidWeldingID As System.Guid) As clsDsWelding

        Dim strSQL As String

        Dim dsData As clsDsWelding
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter

        ' The key is always sent as a parameter, so the SQL text is fixed and only the GUID value
        ' changes between calls.
        Try
            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)


            ' AddWithValue infers the SQL type uniqueidentifier from the System.Guid value.
            Try

                ' Add WHERE parameters
                cmd.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                ' An ID that matches no row gives a set whose Welding table is empty, not an
                ' error.
                Try
                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try


        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Wraps connection, transaction and query errors alike, with the original kept as the
            ' inner exception.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        ' Holds the rows whose WeldingID equals the given GUID, or none.
        Return dsData

    End Function
#End Region

#Region "GetRecord - DataSet filtering records by primary key"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return specified record from table Welding
    ''' </summary>
    ''' <param name="guidWeldingID">Search criteria</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldingID As System.Guid) As clsDsWelding

        Dim strSQL As String

        Dim dsData As clsDsWelding
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter


        ' Runs the same single-key query as the GUID overload of GetDataSet and fills the same
        ' kind of set; only the error prefix differs.
        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                ' Add WHERE parameters
                cmd.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                Try
                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try


        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Errors from this overload carry the GetRecord prefix, with the original kept as the
            ' inner exception.
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        ' Holds the rows whose WeldingID equals the given GUID, or none.
        Return dsData

    End Function
#End Region

#Region "Overload for clsDBWelding.GetRecord: filtering with custom parameters"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return specified record from table Welding
    ''' </summary>
    ''' <param name="aspParams">Parameter array to construct WHERE clause</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetRecord( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

        Dim strSQL As String
        Dim aspParam As SqlParameter
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim aWhereConditions As New List(Of String)

        Dim dsData As clsDsWelding

        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Add all conditions
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Exact-match conditions built as in GetDataSet; the set can hold many rows when
                ' the parameters do not narrow the search to one record.
                aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next

            ' Add WHERE clause
            If aWhereConditions.Count > 0 Then
                ' No parameters means no WHERE clause, so every row of Welding is returned.
                strSQL &= " WHERE " & Join(aWhereConditions.ToArray(), " AND ")
            End If

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                ' Fill command parameters with values
                cmd.Parameters.AddRange(aspParams)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                Try
                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try


        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Also wraps the missing-@ error from the loop above.
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        Return dsData

    End Function
#End Region

#Region "GetRecordLike - DataSet filtering records with LIKE clause"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to return specified record from table Welding
    ''' </summary>
    ''' <param name="aspParams">Parameter array to construct WHERE clause</param>
    ''' <returns>A data set holding table Welding</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function GetRecordLike( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDsWelding

        Dim strSQL As String
        Dim aspParam As SqlParameter
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim aWhereConditions As New List(Of String)

        Dim dsData As clsDsWelding

        Try

            ' Set SQL command
            strSQL = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Add all conditions
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' String values use LIKE, as in GetDataSetLike, so a pattern such as "%12" can
                ' return many rows.
                If TypeOf (aspParam.Value) Is String Then
                    aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    aWhereConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next

            ' Add WHERE clause
            If aWhereConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhereConditions.ToArray(), " AND ")
            End If

            ' Instantiate SQL command
            cmd = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                ' Fill command parameters with values
                cmd.Parameters.AddRange(aspParams)

                ' Instantiate data adapter
                da = New SqlDataAdapter(cmd)

                Try
                    ' Instantiate data set
                    dsData = New clsDsWelding()

                    ' Fill data set with selected data
                    da.Fill(dsData, "Welding")

                Finally
                    If Not da Is Nothing Then
                        da.Dispose()
                    End If

                End Try

            Finally
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                End If

            End Try


        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Wrapped with the GetRecord prefix, like the other record readers.
            Throw New ApplicationException("clsDBWelding.GetRecord: Error retrieving data from table ""Welding"": " & ex.Message, ex)

        End Try

        Return dsData

    End Function
#End Region

#Region "Delete - delete specified record"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to delete specified record
    ''' </summary>
    ''' <param name="guidWeldingID">Search criteria</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Sub Delete(ByVal guidWeldingID As System.Guid)

        Dim strSQL As String


        ' Delete takes no connection or transaction. It opens its own connection from
        ' g_strConnectionString, so the delete commits on its own. A rollback of a transaction the
        ' caller holds on another connection does not undo it.
        Try

            ' Set SQL command
            strSQL = "DELETE FROM [Welding] WHERE [WeldingID] = @WeldingID"

            ' Instantiate SQL connection
            Using CN As New SqlConnection(g_strConnectionString)

                ' Open SQL connection
                CN.Open()

                ' Using disposes the command and then the connection even when ExecuteNonQuery
                ' throws. The affected-row count is discarded, so deleting an ID that does not
                ' exist completes without error.
                Using CM As New SqlCommand(strSQL, CN)

                    ' Add WHERE parameters
                    CM.Parameters.AddWithValue("@WeldingID", guidWeldingID)


                    ' Execute SQL statement
                    CM.ExecuteNonQuery()

                End Using

                ' Close SQL connection
                CN.Close()

            End Using


        Catch ex1 As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception

            ' Connection, command and SQL errors all surface as this ApplicationException, with
            ' the original kept as InnerException.
            Throw New ApplicationException("clsDBWelding.Delete: Error deleting data from table ""Welding"": " & ex.Message, ex)

        End Try

    End Sub
#End Region

#Region "ValidateOrderBy - check sort criteria"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Function to make sure the sort criteria holds only column names and sort directions
    ''' </summary>
    ''' <param name="strOrderBy">Sort criteria</param>
    ''' <returns>The checked sort criteria</returns>
    ''' -----------------------------------------------------------------------------
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

        ' Accepts a comma-separated list of items. Each item is a name of word characters,
        ' optionally in square brackets, optionally followed by a dot and one more such name, then
        ' optionally ASC or DESC, with whitespace allowed around items. Example: "w.[StartDate]
        ' desc , PileNumber" matches. "PileNumber ASC DESC", "[Pile Number]", "LEN(PileNumber)"
        ' and a trailing comma do not.
        Const strPattern As String = "^\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))?(\s+(ASC|DESC))?\s*(,\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))?(\s+(ASC|DESC))?\s*)*$"

        ' Nothing is tested first, so Regex.IsMatch never receives Nothing. An empty or
        ' whitespace-only string fails the pattern because at least one name is required. Names
        ' are not checked against the Welding columns, so a well-formed but unknown name passes
        ' here and fails only when SQL Server runs the query.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, strPattern, RegexOptions.IgnoreCase) Then
            ' The rejected text is echoed in the message; the readers in this class catch it and
            ' wrap it again in their own ApplicationException.
            Throw New ApplicationException("Invalid sort criteria: " & strOrderBy)
        End If

        ' Returned unchanged, including any surrounding spaces and the original letter case, since
        ' matching ignores case.
        Return strOrderBy

    End Function
#End Region

#End Region

End Class
