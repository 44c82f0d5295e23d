' Reads, filters and deletes rows of the PileCheckList SQL Server table through ADO.NET, and
' defines the typed DataTable that holds the results. Each query method starts from the same fixed
' column list and may add a WHERE clause built from the names of the caller's SqlParameter
' objects, using either = or LIKE. It then attaches those same parameters and fills a new
' clsDsPileCheckList under the table name "PileCheckList". The Delete overloads either open their
' own connection from g_strConnectionString or run on a connection, and optionally a transaction,
' supplied by the caller. Every query and delete method rethrows ThreadAbortException unchanged
' and wraps any other failure in an ApplicationException that keeps the original as its inner
' exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DigitalPilingSystem.clsDsPileCheckList

Partial Friend NotInheritable Class clsDBPileCheckList

    ''' <summary>
    ''' Gets a DataSet containing all the PileCheckList records matching the given filter, sorted by the given order
    ''' </summary>
    ''' 
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

        Try

            Dim strSQL As String
            ' Holds one predicate per parameter. They are joined with AND, so a row is returned
            ' only when every filter matches.
            Dim alstParams As New List(Of String)

            ' The columns are named explicitly, so Fill maps each result column onto the typed
            ' table column with the same name.
            strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            ' loop through the parameter gathering the SQL into alstParams and 
            ' merging the SQL into the main statement.
            For Each spParameter As SqlParameter In aspParams
                ' Compare using LIKE not =

                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' The column name is the parameter name with '@' trimmed, so each parameter name
                ' must be an exact column name. For example, "@PileNumber" with the value "P1%"
                ' becomes "[PileNumber] LIKE @PileNumber" and matches every pile number starting
                ' with P1. Wildcards come only from the value itself.
                If TypeOf spParameter.Value Is String Then
                    alstParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Non-string values such as Guid, Boolean or Date use equality. For example,
                    ' "@PipeRecordID" holding a Guid becomes "[PipeRecordID] = @PipeRecordID". A
                    ' DBNull value compares as "= NULL", which matches no rows while ANSI_NULLS is
                    ' on.
                    alstParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If

            Next spParameter

            ' When no parameters are passed, the WHERE clause is left out and every row in the
            ' table is returned.
            If alstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            End If

            ' The sort clause cannot be passed as a parameter, so only column lists are accepted
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)

            ' The pattern check above only accepts comma-separated column names, which may be
            ' bracketed or dotted, each with an optional ASC or DESC. For example, "PileNumber
            ' DESC, [CreatedDate]" passes, but any text containing ';', quotes or parentheses is
            ' rejected. A Nothing strOrderBy makes Regex.IsMatch throw ArgumentNullException,
            ' which the caller receives wrapped in an ApplicationException.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            ' stTransaction may be Nothing when the connection has no pending local transaction.
            ' If the connection does have one, SqlCommand requires this argument to be that same
            ' transaction, or execution throws InvalidOperationException.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The caller's parameter objects are attached as they are, so their names must
                ' match the placeholders written into the WHERE clause. AddRange throws if any
                ' parameter already belongs to another command's collection.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the table. The table name in the database is [PileCheckList], but is mapped to a DataTable named "PileCheckList"
                    Dim dsResult As New clsDsPileCheckList

                    ' Fill opens a closed connection and closes it again afterwards, but leaves an
                    ' already open connection open. The result rows go into the dataset's
                    ' "PileCheckList" table.
                    sdaAdapter.Fill(dsResult, "PileCheckList")

                    ' Returning from inside the Using blocks still disposes the adapter and the
                    ' command before control leaves the method.
                    Return dsResult
                End Using

            End Using ' command

        Catch Ex As System.Threading.ThreadAbortException
            ' Rethrown as it is so that callers still see a thread abort by its own type rather
            ' than a wrapped ApplicationException.
            Throw

        Catch Ex As Exception
            ' The original exception, for example a SqlException, is kept as InnerException, and
            ' its message is appended for logging.
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error " & _
                "retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets a DataSet containing the PileCheckList record with the given ID
    ''' </summary>
    ''' 
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPileCheckListID As Guid) As clsDsPileCheckList

        Try

            Dim strSQL As String
            ' Filters on the single ID column. When no row has that ID, the returned table is
            ' empty rather than an error being raised.
            strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' AddWithValue infers the uniqueidentifier SQL type from the Guid argument.
                scCommand.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the table. The table name in the database is [PileCheckList], but is mapped to a DataTable named "PileCheckList"
                    Dim dsResult As New clsDsPileCheckList

                    sdaAdapter.Fill(dsResult, "PileCheckList")

                    Return dsResult
                End Using

            End Using ' command

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error " & _
                "retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Runs a query and returns the record with the given ID
    ''' </summary>
    ''' 
    Friend Shared Overloads Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPileCheckListID As Guid) As clsDsPileCheckList

        Try

            Dim strSQL As String
            ' Runs the same statement as GetDataSet by ID and returns the same shape of result.
            ' Only the method name in the error message differs.
            strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the table. The table name in the database is [PileCheckList], but is mapped to a DataTable named "PileCheckList"
                    Dim dsResult As New clsDsPileCheckList

                    sdaAdapter.Fill(dsResult, "PileCheckList")

                    Return dsResult
                End Using

            End Using ' command

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error " & _
                "retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Runs a query and returns all the records matching the given filter
    ''' </summary>
    ''' 
    Friend Shared Overloads Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

        Try

            Dim strSQL As String
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            ' loop through the parameter gathering the SQL into alstParams and 
            ' merging the SQL into the main statement.
            For Each spParameter As SqlParameter In aspParams
                ' Compare using = not LIKE

                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' Always uses equality, even for strings. For example, "@PileNumber" = "P1%"
                ' matches only a pile number that is literally P1%, not every value starting with
                ' P1.
                alstParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next spParameter

            ' Without parameters, this overload returns the whole table, and in no particular
            ' order, because no ORDER BY is added.
            If alstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            End If


            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the table. The table name in the database is [PileCheckList], but is mapped to a DataTable named "PileCheckList"
                    Dim dsResult As New clsDsPileCheckList

                    sdaAdapter.Fill(dsResult, "PileCheckList")

                    Return dsResult
                End Using

            End Using ' command

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error " & _
                "retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Runs a query and returns all the records matching the given filter
    ''' </summary>
    ''' 
    Friend Shared Overloads Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

        Try

            Dim strSQL As String
            Dim alstParams As New List(Of String)

            ' Builds the same filter as GetDataSetLikeSort but adds no ORDER BY, so the row order
            ' is whatever the server returns.
            strSQL = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

            ' loop through the parameter gathering the SQL into alstParams and 
            ' merging the SQL into the main statement.
            For Each spParameter As SqlParameter In aspParams
                ' Compare using LIKE not =

                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)

                ' String values become LIKE comparisons. For example, "@PileNumber" = "%7" matches
                ' pile numbers ending in 7. Every other type is compared with =.
                If TypeOf spParameter.Value Is String Then
                    alstParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    alstParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If

            Next spParameter

            If alstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            End If


            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The placeholders written above depend on these parameter names, so renaming a
                ' parameter after building the SQL would break the binding.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the table. The table name in the database is [PileCheckList], but is mapped to a DataTable named "PileCheckList"
                    Dim dsResult As New clsDsPileCheckList

                    sdaAdapter.Fill(dsResult, "PileCheckList")

                    Return dsResult
                End Using

            End Using ' command

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error " & _
                "retrieving data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Deletes a record from the PileCheckList table by its primary key
    ''' </summary>
    ''' 
    Friend Shared Sub Delete(ByVal guidPileCheckListID As Guid)

        Try

            Dim strSQL As String
            strSQL = "DELETE FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

            ' Opens a new connection of its own, so this delete is not part of any transaction the
            ' caller may have open.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

                    ' The affected-row count is ignored, so deleting an ID that does not exist
                    ' completes without error.
                    scCommand.ExecuteNonQuery()

                End Using 'command

                ' End Using would also close the connection. This call only makes the close
                ' explicit before disposal.
                scConnection.Close()
            End Using ' connection

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.Delete: Error " & _
                "deleting data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record from the PileCheckList table by its primary key
    ''' </summary>
    ''' 
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidPileCheckListID As Guid)

        Try

            Dim strSQL As String
            strSQL = "DELETE FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

            ' No transaction is set here, so the connection must already be open and must have no
            ' pending local transaction, or ExecuteNonQuery throws InvalidOperationException. The
            ' three-argument overload below covers the transactional case.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

                scCommand.ExecuteNonQuery()

            End Using 'command

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.Delete: Error " & _
                "deleting data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record from the PileCheckList table by its primary key
    ''' </summary>
    ''' 
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileCheckListID As Guid)

        Try

            Dim strSQL As String
            strSQL = "DELETE FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

            ' The command is enlisted in stTransaction, so the delete commits or rolls back
            ' together with the caller's other work on that transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

                scCommand.ExecuteNonQuery()

            End Using 'command

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDBPileCheckList.Delete: Error " & _
                "deleting data from table ""PileCheckList"": " & Ex.Message, Ex)

        End Try

    End Sub


    ''' <summary>
    ''' Represents the strongly typed DataTable class.
    ''' </summary>
    Partial Friend Class clsDtPileCheckList
        Inherits TypedTableBase(Of clsDrPileCheckList)

        ''' <summary>
        ''' These fields cache the table's DataColumn objects so the column properties avoid a
        ''' lookup by name on every call. They stay Nothing until InitVars assigns them.
        ''' </summary>
        Private m_dcPileCheckListID As DataColumn
        Private m_dcPipeRecordID As DataColumn
        Private m_dcLocationID As DataColumn
        Private m_dcPileNumber As DataColumn
        Private m_dcIpilerReady As DataColumn
        Private m_dcPredrillComplete As DataColumn
        Private m_dcOffsetsChecked As DataColumn
        Private m_dcVerticalityChecked As DataColumn
        Private m_dcCutOffLevelKnown As DataColumn
        Private m_dcExclusionZone As DataColumn
        Private m_dcClampInPlace As DataColumn
        Private m_dcHelmetOK As DataColumn
        Private m_dcDepthMarkOK As DataColumn
        Private m_dcCreatedDate As DataColumn
        Private m_dcModifiedDate As DataColumn

        ''' <summary>
        ''' BeginInit and EndInit bracket the schema setup, so work that depends on initialization
        ''' is deferred until all columns exist.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "PileCheckList"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies CaseSensitive, Locale and Namespace only when they differ from the source table's
        ''' DataSet, so values inherited from the DataSet stay inherited. table.DataSet must not be
        ''' Nothing, or these comparisons throw. No columns are created here, so the column fields
        ''' stay Nothing.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from the serialized data, and InitVars then
        ''' points the cached fields at those restored columns.
        ''' </summary>
        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

#Region " Columns "

        ''' <summary>
        ''' Each of these properties returns the cached column. If InitVars has not run, the
        ''' property returns Nothing.
        ''' </summary>
        Public ReadOnly Property PileCheckListIDColumn() As DataColumn
            Get
                Return Me.m_dcPileCheckListID
            End Get
        End Property

        Public ReadOnly Property PipeRecordIDColumn() As DataColumn
            Get
                Return Me.m_dcPipeRecordID
            End Get
        End Property

        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return Me.m_dcLocationID
            End Get
        End Property

        Public ReadOnly Property PileNumberColumn() As DataColumn
            Get
                Return Me.m_dcPileNumber
            End Get
        End Property

        Public ReadOnly Property IpilerReadyColumn() As DataColumn
            Get
                Return Me.m_dcIpilerReady
            End Get
        End Property

        Public ReadOnly Property PredrillCompleteColumn() As DataColumn
            Get
                Return Me.m_dcPredrillComplete
            End Get
        End Property

        Public ReadOnly Property OffsetsCheckedColumn() As DataColumn
            Get
                Return Me.m_dcOffsetsChecked
            End Get
        End Property

        Public ReadOnly Property VerticalityCheckedColumn() As DataColumn
            Get
                Return Me.m_dcVerticalityChecked
            End Get
        End Property

        Public ReadOnly Property CutOffLevelKnownColumn() As DataColumn
            Get
                Return Me.m_dcCutOffLevelKnown
            End Get
        End Property

        Public ReadOnly Property ExclusionZoneColumn() As DataColumn
            Get
                Return Me.m_dcExclusionZone
            End Get
        End Property

        Public ReadOnly Property ClampInPlaceColumn() As DataColumn
            Get
                Return Me.m_dcClampInPlace
            End Get
        End Property

        Public ReadOnly Property HelmetOKColumn() As DataColumn
            Get
                Return Me.m_dcHelmetOK
            End Get
        End Property

        Public ReadOnly Property DepthMarkOKColumn() As DataColumn
            Get
                Return Me.m_dcDepthMarkOK
            End Get
        End Property

        Public ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return Me.m_dcCreatedDate
            End Get
        End Property

        Public ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return Me.m_dcModifiedDate
            End Get
        End Property

#End Region ' Columns

        ''' <summary>
        ''' Rows.Count includes rows marked Deleted until AcceptChanges removes them.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Throws IndexOutOfRangeException for a bad index, and InvalidCastException if a row in
        ''' the collection is not a clsDrPileCheckList.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrPileCheckList
            Get
                Return CType(Me.Rows(index), clsDrPileCheckList)
            End Get
        End Property

        Public Event PileCheckListRowChanging As PileCheckListRowChangeEventHandler

        Public Event PileCheckListRowChanged As PileCheckListRowChangeEventHandler

        Public Event PileCheckListRowDeleting As PileCheckListRowChangeEventHandler

        Public Event PileCheckListRowDeleted As PileCheckListRowChangeEventHandler

        Public Overloads Sub AddPileCheckListRow(ByVal row As clsDrPileCheckList)
            ' The row must come from this table's NewRow and must not already belong to a table.
            ' DataRowCollection.Add throws ArgumentException otherwise.
            Me.Rows.Add(CType(row, DataRow))
        End Sub

        Public Overloads Function AddPileCheckListRow( _
                    ByVal PileCheckListID As System.Guid, _
                    ByVal PipeRecordID As System.Guid, _
                    ByVal LocationID As System.Guid, _
                    ByVal PileNumber As String, _
                    ByVal IpilerReady As Boolean, _
                    ByVal PredrillComplete As Boolean, _
                    ByVal OffsetsChecked As Boolean, _
                    ByVal VerticalityChecked As Boolean, _
                    ByVal CutOffLevelKnown As Boolean, _
                    ByVal ExclusionZone As Boolean, _
                    ByVal ClampInPlace As Boolean, _
                    ByVal HelmetOK As Boolean, _
                    ByVal DepthMarkOK As Boolean, _
                    ByVal CreatedDate As Date, _
                    ByVal ModifiedDate As Date) As clsDrPileCheckList
            Dim rowclsDrPileCheckList As clsDrPileCheckList = CType(Me.NewRow, clsDrPileCheckList)
            ' ItemArray assigns values by position, so this array must list its 15 values in the
            ' same order as the table's columns. A reordered column would silently receive the
            ' wrong value.
            Dim columnValuesArray() As Object = New Object() {PileCheckListID, PipeRecordID, LocationID, PileNumber, IpilerReady, PredrillComplete, OffsetsChecked, VerticalityChecked, CutOffLevelKnown, ExclusionZone, ClampInPlace, HelmetOK, DepthMarkOK, CreatedDate, ModifiedDate}
            rowclsDrPileCheckList.ItemArray = columnValuesArray
            ' Adding the row fires the table's row-changing and row-changed notifications. Any
            ' constraint failure on the new values throws here, after the row object has already
            ' been created.
            Me.Rows.Add(rowclsDrPileCheckList)
            Return rowclsDrPileCheckList
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone copies the schema into a new instance created through CreateInstance.
            ' InitVars is then called so the clone's cached fields refer to its own columns rather
            ' than the original table's.
            Dim cln As clsDtPileCheckList = CType(MyBase.Clone, clsDtPileCheckList)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' The base class calls this method from Clone and Copy to create the derived type,
            ' which makes the cast in Clone valid.
            Return New clsDtPileCheckList
        End Function

        Friend Sub InitVars()
            ' Looks up each column by name. If a name is missing, the lookup returns Nothing, and
            ' the matching property then returns Nothing as well.
            Me.m_dcPileCheckListID = MyBase.Columns("PileCheckListID")
            Me.m_dcPipeRecordID = MyBase.Columns("PipeRecordID")
            Me.m_dcLocationID = MyBase.Columns("LocationID")
            Me.m_dcPileNumber = MyBase.Columns("PileNumber")
            Me.m_dcIpilerReady = MyBase.Columns("IpilerReady")
            Me.m_dcPredrillComplete = MyBase.Columns("PredrillComplete")
            Me.m_dcOffsetsChecked = MyBase.Columns("OffsetsChecked")
            Me.m_dcVerticalityChecked = MyBase.Columns("VerticalityChecked")
            Me.m_dcCutOffLevelKnown = MyBase.Columns("CutOffLevelKnown")
            Me.m_dcExclusionZone = MyBase.Columns("ExclusionZone")
            Me.m_dcClampInPlace = MyBase.Columns("ClampInPlace")
            Me.m_dcHelmetOK = MyBase.Columns("HelmetOK")
            Me.m_dcDepthMarkOK = MyBase.Columns("DepthMarkOK")
            Me.m_dcCreatedDate = MyBase.Columns("CreatedDate")
            Me.m_dcModifiedDate = MyBase.Columns("ModifiedDate")
        End Sub


    End Class ' clsDtPileCheckList

End Class
