' Reads and deletes rows of the mManufactoryRecord SQL Server table, and defines the typed
' DataTable that holds those rows. The query methods build a SELECT over the ManufactureRecordID,
' ConnoteNo and MDRReference columns. They may add a WHERE clause built from the names of
' SqlParameter objects the caller passes, run it on the caller's connection and optional
' transaction, and return the rows filled into a new clsDsmManufactoryRecord dataset. The Delete
' overloads remove rows by Guid, either on a connection they open themselves or on the caller's.
' The nested clsDtmManufactoryRecord declares the same three column names, so the SQL text and the
' table schema must change together.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBmManufactoryRecord

#Region "Methods : Public Shared"

    Public Shared Overloads Function GetDataSetLike( _
            ByVal scConnection As sqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                ) As clsDsmManufactoryRecord

        ' ** Arguments **
        '
        '   aspParams
        '       Include the characters "LIKE" in the values of parameters of type string
        '   stTransaction
        '       - Can be Nothing
        '       - If passed, must include a valid connection
        '   scConnection
        '       Specifies the required connection.
        '
        ' ** Remarks **
        '
        '   Each parameter name must be the same as the required field name 
        '   to be used in the WHERE clause of the SQL query

        Try

            ' Holds one condition string per parameter, in the order the parameters were passed.
            Dim listParams As New List(Of String)

            Dim strSQL As String

            strSQL = _
                "SELECT " & _
                "[ManufactureRecordID], " & _
                "[ConnoteNo], " & _
                "[MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add any parameters to the WHERE clause
            For Each param As SqlParameter In aspParams
                ' A name without "@" would not match a placeholder in the SQL text, so it is
                ' rejected before any SQL is built. One bad name aborts the whole call.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' The test is on the runtime type of Value. A Guid, a number, DBNull or Nothing
                ' therefore takes the = branch below.
                If TypeOf param.Value Is String Then
                    'Append LIKE to allow for wild characters in string search parameters
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    ' Trim("@"c) strips "@" from both ends, so "@ManufactureRecordID" yields
                    ' [ManufactureRecordID]. The name is written into the SQL text as a column
                    ' reference, so it must be a real column of the table or the query fails when
                    ' it runs.
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            ' If any list paramaters present, modify the command string appropriately
            If listParams.Count > 0 Then
                ' Join puts " AND " only between conditions: one parameter gives a single bare
                ' condition, and three give two ANDs.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own parameter objects are attached here and supply the values for
                ' the placeholders written into the WHERE clause above.
                sqlCmd.Parameters.AddRange(aspParams)
                ' Fill opens the connection only if it is closed and restores that state
                ' afterwards. An open connection, which a passed transaction needs, is left open.
                Using sqlDA As New SqlClient.SqlDataAdapter(sqlCmd)
                    Dim dsData As New clsDsmManufactoryRecord
                    ' Rows go into the dataset's table named mManufactoryRecord, and result
                    ' columns are matched to that table's columns by name.
                    sqlDA.Fill(dsData, "mManufactoryRecord")
                    Return dsData
                End Using
            End Using

        Catch excT As Threading.ThreadAbortException
            ' Rethrown unchanged so that a thread abort is not reported as a data error by the
            ' wrapper below.
            Throw

        Catch exc As Exception
            ' The original exception is kept as InnerException and its message is appended, so
            ' callers see both the table name and the underlying SQL Server error.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: " & _
                "Error retrieving data from table ""mManufactoryRecord"": " & exc.Message, exc)
        End Try

    End Function

    Public Shared Overloads Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As sqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDsmManufactoryRecord

        ' ** Arguments **
        '
        '   aspParams
        '       Include the characters "LIKE" in the values of parameters of type string
        '   stTransaction
        '       - Can be Nothing
        '       - If passed, must include a valid connection
        '   scConnection
        '       Specifies the required connection.
        '
        ' ** Remarks **
        '
        '   Each parameter name must be the same as the required field name 
        '   to be used in the WHERE clause of the SQL query

        Try

            ' Filled in parameter order, so the WHERE conditions appear in the same order the
            ' caller listed the parameters.
            Dim listParams As New List(Of String)

            Dim strSQL As String

            strSQL = _
                "SELECT " & _
                "[ManufactureRecordID], " & _
                "[ConnoteNo], " & _
                "[MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add any parameters to the WHERE clause
            For Each param As SqlParameter In aspParams
                ' Checked per parameter before the condition is built, so nothing reaches the
                ' server if any name lacks the prefix.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Uses the same LIKE-for-strings, = otherwise split as GetDataSetLike, so both
                ' methods select the same rows for the same parameters and differ only in
                ' ordering.
                If TypeOf param.Value Is String Then
                    'Append LIKE to allow for wild characters in string search parameters
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            ' If any list paramaters present, modify the command string appropriately
            If listParams.Count > 0 Then
                ' The WHERE clause is completed before ORDER BY is appended, because SQL requires
                ' ORDER BY to follow WHERE.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Only column names, commas and sort directions are allowed in the sort clause
            If Not IsSafeOrderBy(strOrderBy) Then
                ' This check runs before the blank test below, so a Nothing or blank strOrderBy is
                ' also handed to IsSafeOrderBy. A rejected expression stops the call before any
                ' query runs.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' Add order by paramter
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then
                ' ORDER BY is added only for a non-blank expression; otherwise the row order is
                ' whatever SQL Server returns.
                strSQL &= " ORDER BY " & strOrderBy
            End If

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Parameters are attached after the SQL text is final, and their names must match
                ' the placeholders built in the loop above.
                sqlCmd.Parameters.AddRange(aspParams)
                Using sqlDA As New SqlClient.SqlDataAdapter(sqlCmd)
                    Dim dsData As New clsDsmManufactoryRecord
                    sqlDA.Fill(dsData, "mManufactoryRecord")
                    ' Returning from inside both Using blocks still disposes the adapter and
                    ' command; the filled dataset stays usable after they are disposed.
                    Return dsData
                End Using
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: " & _
                "Error retrieving data from table ""mManufactoryRecord"": " & exc.Message, exc)
        End Try

    End Function

    ''' <summary>
    ''' Fetches the rows whose ManufactureRecordID equals the given Guid. The result is empty when
    ''' no row matches. The query text is fixed, so no parameter-name checks are needed here.
    ''' </summary>
    Public Shared Overloads Function GetDataSet( _
        ByVal scConnection As sqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal guidManufactureRecordID As System.Guid _
            ) As clsDsmManufactoryRecord

        ' ** Arguments **
        '
        '   stTransaction
        '       - Can be Nothing
        '       - If passed, must include a valid connection
        '   scConnection
        '       Specifies the required connection.
        '
        ' ** Remarks **
        '
        '   None.

        Try
            ' Setup SQL query string
            Dim strSQL As String = _
                "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid value, which gives a
                ' uniqueidentifier parameter matching the placeholder in the fixed query.
                sqlCmd.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                Using sqlDA As New SqlClient.SqlDataAdapter(sqlCmd)
                    Dim dsData As New clsDsmManufactoryRecord
                    ' As in the other readers, the table name passed to Fill decides which table
                    ' of the dataset receives the rows.
                    sqlDA.Fill(dsData, "mManufactoryRecord")
                    Return dsData
                End Using
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: " & _
                "Error retrieving data from table ""mManufactoryRecord"": " & exc.Message, exc)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same query and returns the same result as the Guid overload of GetDataSet; only the
    ''' prefix of the wrapped error message differs.
    ''' </summary>
    Public Shared Overloads Function GetRecord( _
        ByVal scConnection As sqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal guidManufactureRecordID As System.Guid _
            ) As clsDsmManufactoryRecord

        ' ** Arguments **
        '
        '   stTransaction
        '       - Can be Nothing
        '       - If passed, must include a valid connection
        '   scConnection
        '       Specifies the required connection.
        '
        ' ** Remarks **
        '
        '   None.

        Try
            ' Setup SQL query string
            Dim strSQL As String = _
                "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlCmd.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                Using sqlDA As New SqlClient.SqlDataAdapter(sqlCmd)
                    Dim dsData As New clsDsmManufactoryRecord
                    sqlDA.Fill(dsData, "mManufactoryRecord")
                    Return dsData
                End Using
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetRecord: " & _
                "Error retrieving data from table ""mManufactoryRecord"": " & exc.Message, exc)
        End Try

    End Function

    Public Shared Overloads Function GetRecord( _
        ByVal scConnection As sqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDsmManufactoryRecord

        ' ** Arguments **
        '
        '   aspParams
        '       to be compared identically
        '   stTransaction
        '       - Can be Nothing
        '       - If passed, must include a valid connection
        '   scConnection
        '       Specifies the required connection.
        '
        ' ** Remarks **
        '
        '   Each parameter name must be the same as the required field name 
        '   to be used in the WHERE clause of the SQL query

        Try

            Dim listParams As New List(Of String)

            Dim strSQL As String

            strSQL = _
                 "SELECT " & _
                 "[ManufactureRecordID], " & _
                 "[ConnoteNo], " & _
                 "[MDRReference] " & _
                 "FROM [mManufactoryRecord]"

            ' Add any parameters to the WHERE clause
            For Each param As SqlParameter In aspParams
                ' Same prefix rule as the LIKE variants, applied before the condition text is
                ' built.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' No type test is made here, so a string parameter is compared with = and any
                ' wildcard characters in it have no special meaning.
                listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next

            ' If any list paramaters present, modify the command string appropriately
            If listParams.Count > 0 Then
                ' Conditions are ANDed, so every supplied parameter must match for a row to be
                ' returned.
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlCmd.Parameters.AddRange(aspParams)
                Using sqlDA As New SqlClient.SqlDataAdapter(sqlCmd)
                    Dim dsData As New clsDsmManufactoryRecord
                    sqlDA.Fill(dsData, "mManufactoryRecord")
                    Return dsData
                End Using
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetRecord: " & _
                "Error retrieving data from table ""mManufactoryRecord"": " & exc.Message, exc)
        End Try

    End Function

    ''' <summary>
    ''' Filters exactly as GetDataSetLike does: LIKE for string values, = for all others, and the
    ''' whole table when no parameters are given.
    ''' </summary>
    Public Shared Overloads Function GetRecordLike( _
        ByVal scConnection As sqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDsmManufactoryRecord

        ' ** Arguments **
        '
        '   aspParams
        '       Include the characters "LIKE" in the values of parameters of type string
        '   stTransaction
        '       - Can be Nothing
        '       - If passed, must include a valid connection
        '   scConnection
        '       Specifies the required connection.
        '
        ' ** Remarks **
        '
        '   Each parameter name must be the same as the required field name 
        '   to be used in the WHERE clause of the SQL query

        Try

            Dim listParams As New List(Of String)

            Dim strSQL As String

            strSQL = _
                "SELECT " & _
                "[ManufactureRecordID], " & _
                "[ConnoteNo], " & _
                "[MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add any parameters to the WHERE clause
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Because the branch depends on the value's runtime type, a parameter whose value
                ' is a String uses LIKE even if its SqlDbType is set to something else.
                If TypeOf param.Value Is String Then
                    'Append LIKE to allow for wild characters in string search parameters
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    listParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            ' If any list paramaters present, modify the command string appropriately
            If listParams.Count > 0 Then
                strSQL &= " WHERE " & Join(listParams.ToArray, " AND ")
            End If

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameter objects are attached to this command, so their names must match
                ' the placeholders built from them above.
                sqlCmd.Parameters.AddRange(aspParams)
                Using sqlDA As New SqlClient.SqlDataAdapter(sqlCmd)
                    Dim dsData As New clsDsmManufactoryRecord
                    sqlDA.Fill(dsData, "mManufactoryRecord")
                    Return dsData
                End Using
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetRecord: " & _
                "Error retrieving data from table ""mManufactoryRecord"": " & exc.Message, exc)
        End Try

    End Function

    ''' <summary>
    ''' Deletes by ID on a connection it creates from g_strConnectionString. The delete is therefore
    ''' outside any transaction a caller holds and takes effect on its own. The affected-row count
    ''' is discarded, so an ID with no matching row completes silently.
    ''' </summary>
    Public Shared Sub Delete( _
            ByVal guidManufactureRecordID As System.Guid _
            )

        ' ** Arguments **
        '
        '   None.
        '
        ' ** Remarks **
        '
        '   None.

        Try
            ' Setup SQL query string
            Dim strSQL As String = _
                "DELETE " & _
                "FROM [mManufactoryRecord] " & _
                "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Execute query
            Using sqlCn As New SqlClient.SqlConnection(g_strConnectionString)
                ' Opened explicitly because ExecuteNonQuery, unlike an adapter's Fill, does not
                ' open a closed connection.
                sqlCn.Open()
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlCn)
                    sqlCmd.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                    Call sqlCmd.ExecuteNonQuery()

                End Using
                ' Closes the connection explicitly; the end of the Using block would dispose and
                ' close it anyway.
                sqlCn.Close()
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Delete: " & _
                "Error deleting data from table ""mManufactoryRecord"": " & exc.Message, exc)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes on the caller's connection, which must already be open. No transaction is set on the
    ''' command, and SqlClient rejects such a command while a local transaction is pending on that
    ''' connection. Callers inside a transaction need the overload that takes one.
    ''' </summary>
    Public Shared Sub Delete( _
        ByVal scConnection As SqlConnection, _
        ByVal guidManufactureRecordID As System.Guid _
            )

        ' ** Arguments **
        '
        '   None.
        '
        ' ** Remarks **
        '
        '   None.

        Try
            ' Setup SQL query string
            Dim strSQL As String = _
                "DELETE " & _
                "FROM [mManufactoryRecord] " & _
                "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                sqlCmd.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                ' The number of affected rows is not checked, so deleting an ID that is not
                ' present raises no error.
                Call sqlCmd.ExecuteNonQuery()
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Delete: " & _
                "Error deleting data from table ""mManufactoryRecord"": " & exc.Message, exc)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes on the caller's open connection and, when stTransaction is given, inside that
    ''' transaction. The delete then commits or rolls back together with the caller's other work.
    ''' </summary>
    Public Shared Sub Delete( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidManufactureRecordID As System.Guid _
            )

        ' ** Arguments **
        '
        '   None.
        '
        ' ** Remarks **
        '
        '   None.

        Try
            ' Setup SQL query string
            Dim strSQL As String = _
                "DELETE " & _
                "FROM [mManufactoryRecord] " & _
                "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Execute query
            Using sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlCmd.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                ' Runs inside the caller's transaction when one was passed, so the change is
                ' visible only there until the caller commits it.
                Call sqlCmd.ExecuteNonQuery()
            End Using

        Catch excT As Threading.ThreadAbortException
            Throw

        Catch exc As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Delete: " & _
                "Error deleting data from table ""mManufactoryRecord"": " & exc.Message, exc)

        End Try

    End Sub

#End Region

#Region "Nested Class : clsDtmManufactoryRecord : System.Data.TypedTableBase(Of clsDrmManufactoryRecord)"

    Partial Friend Class clsDtmManufactoryRecord
        Inherits System.Data.TypedTableBase(Of clsDrmManufactoryRecord)

#Region "Fields : Private"

        ''' <summary>
        ''' Cached references to the three columns. InitClass sets them when the table builds its
        ''' own columns, and InitVars sets them when the columns already exist; the column
        ''' properties return them.
        ''' </summary>
        Private m_dcManufactureRecordID As DataColumn
        Private m_dcConnoteNo As DataColumn
        Private m_dcMDRReference As DataColumn

#End Region

#Region "Events"

        ''' <summary>
        ''' Typed counterparts of the standard DataTable row events, raised by the OnRow overrides
        ''' below after the base events.
        ''' </summary>
        Public Event mManufactoryRecordRowChanging As mManufactoryRecordRowChangeEventHandler
        Public Event mManufactoryRecordRowChanged As mManufactoryRecordRowChangeEventHandler
        Public Event mManufactoryRecordRowDeleting As mManufactoryRecordRowChangeEventHandler
        Public Event mManufactoryRecordRowDeleted As mManufactoryRecordRowChangeEventHandler

#End Region

#Region "Constructors & Destructors"

        ''' <summary>
        ''' Builds a standalone table named mManufactoryRecord with its three columns. BeginInit and
        ''' EndInit bracket the column setup so that initialization is deferred until all columns
        ''' are in place.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "mManufactoryRecord"
            Me.BeginInit()
            Call InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies settings from an existing table but creates no columns and leaves the column
        ''' fields unset. CaseSensitive, Locale and Namespace are copied only where the source
        ''' differs from its DataSet, so matching values keep following the owning DataSet.
        ''' table.DataSet is read, so the source table must belong to a DataSet.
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
        ''' Used during deserialization: the base constructor restores the columns, then InitVars
        ''' points the column fields at them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Call InitVars()
        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property ManufactureRecordIDColumn() As DataColumn
            Get
                Return Me.m_dcManufactureRecordID
            End Get
        End Property

        Public ReadOnly Property ConnoteNoColumn() As DataColumn
            Get
                Return Me.m_dcConnoteNo
            End Get
        End Property

        Public ReadOnly Property MDRReferenceColumn() As DataColumn
            Get
                Return Me.m_dcMDRReference
            End Get
        End Property

        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The DirectCast holds because NewRowFromBuilder makes every row of this table a
        ''' clsDrmManufactoryRecord. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrmManufactoryRecord
            Get
                Return DirectCast(Me.Rows(index), clsDrmManufactoryRecord)
            End Get
        End Property

#End Region

#Region "Methods : Public"

        ''' <summary>
        ''' The row must come from this table, for example from NewmManufactoryRecordRow, and must
        ''' not already belong to a table.
        ''' </summary>
        Public Sub AddmManufactoryRecordRow(ByVal row As clsDrmManufactoryRecord)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates, fills and adds a row in one call. The array order must match the column order
        ''' from InitClass: ID, then ConnoteNo, then MDRReference. A Nothing string in ItemArray
        ''' sets that column to its default, DBNull here, which both string columns allow.
        ''' </summary>
        Public Function AddmManufactoryRecordRow(ByVal ManufactureRecordID As System.Guid, ByVal ConnoteNo As String, ByVal MDRReference As String) As clsDrmManufactoryRecord
            Dim rowmManufactoryRecordRow As clsDrmManufactoryRecord = DirectCast(Me.NewRow, clsDrmManufactoryRecord)
            Dim columnValuesArray() As Object = New Object() {ManufactureRecordID, ConnoteNo, MDRReference}
            rowmManufactoryRecordRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowmManufactoryRecordRow)
            Return rowmManufactoryRecordRow
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into an instance made by CreateInstance. InitVars then
        ''' re-reads the column fields by name so they refer to the clone's own Columns entries.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As clsDtmManufactoryRecord = DirectCast(MyBase.Clone, clsDtmManufactoryRecord)
            Call cln.InitVars()
            Return cln
        End Function

#End Region

#Region "Methods : Protected"

        ''' <summary>
        ''' Base DataTable methods such as Clone and Copy call this, so their results are of this
        ''' typed class rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New clsDtmManufactoryRecord
        End Function

#End Region

#Region "Methods : Friend"

        ''' <summary>
        ''' The string indexer of Columns returns Nothing for a missing name, so an absent column
        ''' leaves its field Nothing instead of throwing here.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcManufactureRecordID = MyBase.Columns("ManufactureRecordID")
            Me.m_dcConnoteNo = MyBase.Columns("ConnoteNo")
            Me.m_dcMDRReference = MyBase.Columns("MDRReference")
        End Sub

#End Region

#Region "Methods : Private"

        ''' <summary>
        ''' Only ManufactureRecordID rejects DBNull; ConnoteNo and MDRReference accept it.
        ''' MappingType.Element makes each column an XML element when the table is written as XML.
        ''' Columns are added in the order that ItemArray in AddmManufactoryRecordRow relies on.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcManufactureRecordID = New DataColumn("ManufactureRecordID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcManufactureRecordID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcManufactureRecordID)

            Me.m_dcConnoteNo = New DataColumn("ConnoteNo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcConnoteNo.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcConnoteNo)

            Me.m_dcMDRReference = New DataColumn("MDRReference", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcMDRReference.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcMDRReference)
        End Sub

#End Region

#Region "Methods : Public & Protected"

        ''' <summary>
        ''' Returns a detached row with this table's schema; it is not in Rows until it is added
        ''' with AddmManufactoryRecordRow.
        ''' </summary>
        Public Function NewmManufactoryRecordRow() As clsDrmManufactoryRecord
            Return DirectCast(Me.NewRow, clsDrmManufactoryRecord)
        End Function

        ''' <summary>
        ''' DataTable calls this for every new row, including rows created by NewRow and by an
        ''' adapter's Fill, which is why the casts elsewhere in this class succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New clsDrmManufactoryRecord(builder)
        End Function

#End Region

#Region "Methods : Protected"

        ''' <summary>
        ''' Tells the base class which row type this table uses, for example when it builds typed
        ''' row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrmManufactoryRecord)
        End Function

        ''' <summary>
        ''' The base call comes first, so the untyped RowChanged event fires before the typed one.
        ''' The check on the event's hidden backing field skips building the event args when no
        ''' handler is attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.mManufactoryRecordRowChangedEvent) Is Nothing) Then
                RaiseEvent mManufactoryRecordRowChanged(Me, New clsDtmManufactoryRecordRowChangeEventArgs(DirectCast(e.Row, clsDrmManufactoryRecord), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before the change is applied; as with the untyped RowChanging event, a handler
        ''' that throws stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.mManufactoryRecordRowChangingEvent) Is Nothing) Then
                RaiseEvent mManufactoryRecordRowChanging(Me, New clsDtmManufactoryRecordRowChangeEventArgs(DirectCast(e.Row, clsDrmManufactoryRecord), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised after the row has been marked deleted, so handlers receiving e.Row cannot read
        ''' its current values, only its original ones.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.mManufactoryRecordRowDeletedEvent) Is Nothing) Then
                RaiseEvent mManufactoryRecordRowDeleted(Me, New clsDtmManufactoryRecordRowChangeEventArgs(DirectCast(e.Row, clsDrmManufactoryRecord), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before the deletion takes effect, while the row's values are still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.mManufactoryRecordRowDeletingEvent) Is Nothing) Then
                RaiseEvent mManufactoryRecordRowDeleting(Me, New clsDtmManufactoryRecordRowChangeEventArgs(DirectCast(e.Row, clsDrmManufactoryRecord), e.Action))
            End If
        End Sub

#End Region

#Region "Methods : Public"

        ''' <summary>
        ''' Rows.Remove deletes and accepts in one step. The row leaves the table with no pending
        ''' deletion, so an adapter update would not delete it from the database; calling Delete on
        ''' the row instead keeps a pending deletion.
        ''' </summary>
        Public Sub RemovemManufactoryRecordRow(ByVal row As clsDrmManufactoryRecord)
            Me.Rows.Remove(row)
        End Sub

#End Region

    End Class

#End Region

End Class
