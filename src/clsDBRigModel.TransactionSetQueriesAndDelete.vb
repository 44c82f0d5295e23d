Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBRigModel

    ' Names of the table and its columns, as in the SQL of this class.
    Friend Const TABLE_NAME As String = "RigModel"
    Friend Const FLD_RigModelID As String = "RigModelID"
    Friend Const FLD_RigNo As String = "RigNo"
    Friend Const FLD_IsActive As String = "IsActive"

#Region "Table Retrieval"

    ' Retrieves one record specified by the ID
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRigModelID As Guid) As clsDtRigModel

        ' Returns an empty table when no row has this ID. Fill opens a closed connection and
        ' closes it again afterwards. A transaction, when given, must belong to scConnection,
        ' which is then already open.
        Try
            ' Define SQL
            Const SQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel] WHERE [RigModelID] = @RigModelID"

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data table
                    GetDataTable = New clsDtRigModel

                    ' Fill data table
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This catch comes before the general one so a thread abort is rethrown as it is
            ' instead of being wrapped in an ApplicationException. Swapping the two clauses would
            ' let the general catch take it.
            Throw

        Catch ex As Exception
            ' The wrapper names the method and table and keeps the original error as the inner
            ' exception for callers that need the cause.
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves one record specified by the ID and returns it sorted.
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRigModelID As Guid) As clsDtRigModel

        ' The ORDER BY text is checked before it is joined to the SQL, because it cannot be passed
        ' as a parameter. For example "RigNo DESC".
        Try
            ' Define SQL
            Const SQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel] WHERE [RigModelID] = @RigModelID ORDER BY "

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL & CheckOrderBy(strOrderBy), scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data table
                    GetDataTableSort = New clsDtRigModel

                    ' Fill data table
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "DataSet Retrieval (untyped)"

    ' Retrieves all records and returns them unsorted.
    ' Created only for consistency, DataSet or DataView paradigm may be preferred for your application
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsRigModel

        ' Rows are filled into a table named "RigModel" inside the dataset, and every DataSet
        ' method here uses that same table name.
        Try
            ' Define SQL
            Const SQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL, scConnection, stTransaction)
                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetDataSet = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetDataSet, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves all records and returns them sorted.
    ' Created only for consistency, DataSet or DataView paradigm may be preferred for your application
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsRigModel

        ' With no filter, this returns every row in the caller's order, for example "[RigNo] ASC".
        Try
            ' Define SQL
            Const SQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel] ORDER BY "

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL & CheckOrderBy(strOrderBy), scConnection, stTransaction)
                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetDataSetSort = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetDataSetSort, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves all records where the parameters match.
    ' Created only for consisteny, DataSet or DataView paradigm may be prefered for your application
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        ' The parameters are added to this command's collection, and a SqlParameter can belong to
        ' only one collection, so callers must pass new parameter objects for each call.
        Try
            ' Define a generic list of field=value statements
            Dim sonFieldValues As New List(Of String)

            ' Define SQL
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Add the WHERE statements
            For Each spParam As SqlParameter In aspParams
                ' Each parameter name, minus its "@", is used as the column name, so it must match
                ' a RigModel column exactly. For example "@RigNo" becomes "[RigNo] = @RigNo".
                ' Several parameters are joined with AND, and none at all leaves out the WHERE and
                ' returns every row.
                If (spParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes every "@" at either end of the name, not just the first one.
                sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Add the field values (if there are any)
            If (sonFieldValues.Count > 0) Then strSQL &= " WHERE " & Join(sonFieldValues.ToArray(), " AND ")

            ' Setup new command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddRange(aspParams)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetDataSet = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetDataSet, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves all records where the parameters match (and attaches the given ORDER BY).
    ' Created only for consisteny, DataSet or DataView paradigm may be prefered for your application
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        ' Builds the same AND-joined filter as GetDataSet, then appends the checked ORDER BY. The
        ' ORDER BY is added last so it follows the WHERE clause.
        Try
            ' Define a generic list of field=value statements
            Dim sonFieldValues As New List(Of String)

            ' Define SQL
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Add the WHERE statements
            For Each spParam As SqlParameter In aspParams
                If (spParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Add the field values (if there are any)
            If (sonFieldValues.Count > 0) Then strSQL &= " WHERE " & Join(sonFieldValues.ToArray(), " AND ")

            ' Add the order by
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Setup new command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddRange(aspParams)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetDataSetSort = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetDataSetSort, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves all records where the parameters match (using LIKE and wildcards).
    ' Created only for consisteny, DataSet or DataView paradigm may be prefered for your application
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        ' Non-string values are matched exactly. String values need their own wildcards, or LIKE
        ' behaves like an equality test.
        Try
            ' Define a generic list of field=value statements
            Dim sonFieldValues As New List(Of String)

            ' Define SQL
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Add the WHERE statements
            For Each spParam As SqlParameter In aspParams
                If (spParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only String values are compared with LIKE, and the caller supplies any
                ' wildcards. For example a value of "R1%" for "@RigNo" matches every RigNo
                ' starting with "R1". Guid, Boolean and other values are matched with equality.
                If TypeOf spParam.Value Is String Then
                    sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add the field values (if there are any)
            If (sonFieldValues.Count > 0) Then strSQL &= " WHERE " & Join(sonFieldValues.ToArray(), " AND ")

            ' Setup new command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddRange(aspParams)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetDataSetLike = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetDataSetLike, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves all records where the parameters match (using LIKE and wildcards).
    ' Created only for consisteny, DataSet or DataView paradigm may be prefered for your application
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        Try
            ' Define a generic list of field=value statements
            Dim sonFieldValues As New List(Of String)

            ' Define SQL
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Add the WHERE statements
            For Each spParam As SqlParameter In aspParams
                If (spParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add the field values (if there are any)
            If (sonFieldValues.Count > 0) Then strSQL &= " WHERE " & Join(sonFieldValues.ToArray(), " AND ")

            ' Add the order by
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Setup new command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddRange(aspParams)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetDataSetLikeSort = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetDataSetLikeSort, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves one record specified by the ID
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRigModelID As Guid) As clsDsRigModel

        ' Returns a dataset whose "RigModel" table is empty when no row has this ID.
        Try
            ' Define SQL
            Const SQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel] WHERE [RigModelID] = @RigModelID"

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetDataSet = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetDataSet, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "DataSet Retrieval (typed)"

    ' Retrieves one record specified by the ID
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRigModelID As Guid) As clsDsRigModel

        ' This returns the same result as GetDataSet by ID. The dataset's "RigModel" table holds
        ' at most the rows matching this ID.
        Try
            ' Define SQL
            Const SQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel] WHERE [RigModelID] = @RigModelID"

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetRecord = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetRecord, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves all records where the parameters match.
    ' DataView paradigm performs this function much easier - strongly consider using DataView with GetDataSet instead
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        ' Despite the name, this returns every row that matches all the parameters, not just one.
        Try
            ' Define a generic list of field=value statements
            Dim sonFieldValues As New List(Of String)

            ' Define SQL
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Add the WHERE statements
            For Each spParam As SqlParameter In aspParams
                If (spParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Add the field values (if there are any)
            If (sonFieldValues.Count > 0) Then strSQL &= " WHERE " & Join(sonFieldValues.ToArray(), " AND ")

            ' Setup new command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddRange(aspParams)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetRecord = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetRecord, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

    ' Retrieves all records where the parameters match (using LIKE and wildcards).
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        Try
            ' Define a generic list of field=value statements
            Dim sonFieldValues As New List(Of String)

            ' Define SQL
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Add the WHERE statements
            For Each spParam As SqlParameter In aspParams
                If (spParam.ParameterName.StartsWith("@") = False) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    sonFieldValues.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add the field values (if there are any)
            If (sonFieldValues.Count > 0) Then strSQL &= " WHERE " & Join(sonFieldValues.ToArray(), " AND ")

            ' Setup new command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddRange(aspParams)

                ' Setup data adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    ' Setup new data set
                    GetRecordLike = New clsDsRigModel

                    ' Fill dataset
                    daAdapter.Fill(GetRecordLike, "RigModel")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Record Delete"

    ''' <summary>
    ''' Uses its own connection from g_strConnectionString, so it never joins a caller's transaction
    ''' and commits on its own. An ID with no matching row deletes nothing and raises no error,
    ''' because the affected row count is ignored.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidRigModelID As Guid)

        Try
            ' Define SQL
            Const SQL As String = "DELETE FROM [RigModel] WHERE [RigModelID] = @RigModelID"

            ' Setup new connection object
            Using cnConnection As New SqlConnection(g_strConnectionString)
                ' Open database connection
                cnConnection.Open()

                ' Setup new command object
                Using cmdCommand As New SqlCommand(SQL, cnConnection)
                    ' Add parameters
                    cmdCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                    ' Execute
                    cmdCommand.ExecuteNonQuery()
                End Using

                ' Close connection
                cnConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.Delete: Error deleting data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' scConnection must already be open. No transaction is set on the command, so this cannot run
    ''' on a connection with a pending local transaction; SqlCommand raises in that case.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidRigModelID As Guid)

        Try
            ' Define SQL
            Const SQL As String = "DELETE FROM [RigModel] WHERE [RigModelID] = @RigModelID"

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL, scConnection)
                ' Add parameters
                cmdCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                ' Execute
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.Delete: Error deleting data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' The delete runs inside the caller's transaction and only takes effect when the caller
    ''' commits it. A rollback restores the row.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRigModelID As Guid)

        Try
            ' Define SQL
            Const SQL As String = "DELETE FROM [RigModel] WHERE [RigModelID] = @RigModelID"

            ' Setup new command object
            Using cmdCommand As New SqlCommand(SQL, scConnection, stTransaction)
                ' Add parameters
                cmdCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                ' Execute
                cmdCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.Delete: Error deleting data from table """ & TABLE_NAME & """: " & ex.Message, ex)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Builds the drop-down source: active rig models ordered by RigNo, with a "Select..." row on
    ''' top that exists only in memory.
    ''' </summary>
    Friend Shared Function LoadRigNo() As DataTable
        Dim strOrderBy As String = FLD_RigNo & " ASC"
        Dim aspParams(0) As SqlParameter
        ' The parameter name is the column name with a leading "@", giving a filter of IsActive =
        ' True so only active rigs are listed.
        aspParams(0) = New SqlParameter("@" & FLD_IsActive, True)
        Dim dt As DataTable = clsDBRigModel.GetDataTableSort(strOrderBy, aspParams)
        ' NewRow takes the returned table's schema, so the table must hold the RigModelID, RigNo
        ' and IsActive columns set below.
        Dim drRow As DataRow = dt.NewRow()
        ' The prompt row gets a freshly generated ID that matches no stored rig model, so
        ' selecting it never refers to a real record.
        drRow.Item(clsDBRigModel.FLD_RigModelID) = Guid.NewGuid()
        drRow.Item(clsDBRigModel.FLD_RigNo) = "Select..."
        drRow.Item(clsDBRigModel.FLD_IsActive) = True
        ' The prompt row is inserted after the sorted rows are loaded, so it always sits at index
        ' 0 ahead of them. Its RowState is Added, so this table must not be written back through
        ' an adapter update or the prompt would be inserted as a real record.
        dt.Rows.InsertAt(drRow, 0)
        Return dt
    End Function

    ' Accepts only column names, brackets, commas and sort directions in an ORDER BY clause.
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The pattern allows only column names with an optional ASC or DESC, separated by
        ' commas, so "[RigNo] ASC, IsActive DESC" passes while anything with a quote,
        ' semicolon, dash or parenthesis raises before it reaches the SQL text. Nothing skips the
        ' check and is returned as it is.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        Return strOrderBy
    End Function

    Partial Friend Class clsDtRigModel
        Inherits TypedTableBase(Of clsDrRigModel)

        Private m_dcRigModelID As DataColumn
        Private m_dcRigNo As DataColumn
        Private m_dcIsActive As DataColumn

        Public Event RigModelRowChanging As RigModelRowChangeEventHandler
        Public Event RigModelRowChanged As RigModelRowChangeEventHandler
        Public Event RigModelRowDeleting As RigModelRowChangeEventHandler
        Public Event RigModelRowDeleted As RigModelRowChangeEventHandler

    End Class

End Class
