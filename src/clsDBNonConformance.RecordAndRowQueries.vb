Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlDbType
Imports System.Data.SqlClient
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO
Imports Infragistics.Win.UltraWinGrid
Imports System.Net.Mail
Imports System.Collections.Generic

Partial Friend NotInheritable Class clsDBNonConformance

#Region " GetDataSet (One row) "

    ''' <summary>
    ''' Returns every report matching all the given parameters, sorted by strOrderBy. String values
    ''' are matched with LIKE and all other values with equality. Each parameter name, minus its
    ''' '@', is used as the column name.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDsNonConformance

        Dim dsReturn As clsDsNonConformance

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            Dim strWhereClauseItems As New List(Of String)

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlParameter In aspParams
                ' The name does double duty as column and placeholder. Without the '@', the
                ' generated text would not refer to the parameter added to the command.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    ' String values become patterns. "@PileNumber" with value "P1%" gives
                    ' "[PileNumber] LIKE @PileNumber" and matches every pile starting with P1.
                    ' Without a wildcard it behaves like equality, but any % or _ in the value
                    ' still acts as a wildcard.
                    strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values such as Guid or Date use equality. A DBNull value compares
                    ' against NULL and matches no rows.
                    strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With no parameters there is no WHERE clause and the whole table is read. Otherwise
            ' every condition must hold, since they are joined with AND.
            If (strWhereClauseItems.Count > 0) Then strSQL &= " WHERE " & Join(strWhereClauseItems.ToArray, " AND ")

            ' Only a comma-separated list of column names, each optionally followed by ASC or DESC,
            ' is accepted, so "[NCRDate] DESC, [PileNumber]" passes. The ApplicationException
            ' thrown here is caught below and re-wrapped as the inner exception.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, mstrOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' The sort text is appended verbatim. Nothing or an empty string passes the check
            ' above and leaves the rows unsorted.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Create a database connection object using the connection string defined in the Class Code section of this form/report.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open database connection.
                scConnection.Open()

                ' Define a database command to point to the record we want to get.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The caller's SqlParameter objects are added to this command directly. A
                    ' SqlParameter can sit in only one SqlParameterCollection, so pass new
                    ' parameter objects on each call.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Load the record into a database data adapter.
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        ' Populate the dataset object with the dataset data passed from the database data adapter.
                        dsReturn = New clsDsNonConformance()
                        ' Rows go into the "NonConformance" table of the typed dataset. No match
                        ' gives an empty table, not Nothing.
                        sdaDataAdapter.Fill(dsReturn, "NonConformance")

                    End Using

                End Using

                ' Close Connection
                scConnection.Close()
            End Using

        Catch thrEx As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not disguised as a data error by the
            ' catch below.
            Throw
        Catch exAll As Exception
            ' Every other failure, including the validation errors above, reaches the caller as an
            ' ApplicationException with the original kept as InnerException.
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Return dataset object to the calling module.
        Return dsReturn

    End Function

#End Region

#Region " GetDataSet (not sorted) "

    ''' <summary>
    ''' Reads the reports whose NCRID equals the given id on a connection opened and closed here. An
    ''' unknown id gives an empty table.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal guidNCRID As Guid) As clsDsNonConformance

        Dim dsReturn As clsDsNonConformance

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

            ' Create a database connection object using the connection string defined in the Class Code section of this form/report.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open database connection.
                scConnection.Open()

                ' Define a database command to point to the record we want to get.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create parameters for all the variables used in the query.
                    scCommand.Parameters.AddWithValue("@NCRID", guidNCRID)

                    ' Load the record into a database data adapter.
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        ' Populate the dataset object with the dataset data passed from the database data adapter.
                        dsReturn = New clsDsNonConformance()
                        sdaDataAdapter.Fill(dsReturn, "NonConformance")

                    End Using

                End Using

                ' Close Connection
                scConnection.Close()
            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Return dataset object to the calling module.
        Return dsReturn

    End Function

#End Region

#Region " GetDataSet (sorted) "

    ''' <summary>
    ''' Same as GetDataSet, but with an ORDER BY on the result.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidNCRID As Guid) As clsDsNonConformance

        Dim dsReturn As clsDsNonConformance

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            ' The sort text is checked before it is concatenated into the statement. Nothing or
            ' empty leaves the rows unsorted.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, mstrOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Create a database connection object using the connection string defined in the Class Code section of this form/report.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open database connection.
                scConnection.Open()

                ' Define a database command to point to the record we want to get.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create parameters for all the variables used in the query.
                    scCommand.Parameters.AddWithValue("@NCRID", guidNCRID)

                    ' Load the record into a database data adapter.
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        ' Populate the dataset object with the dataset data passed from the database data adapter.
                        dsReturn = New clsDsNonConformance()
                        sdaDataAdapter.Fill(dsReturn, "NonConformance")

                    End Using

                End Using

                ' Close Connection
                scConnection.Close()
            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Return dataset object to the calling module.
        Return dsReturn

    End Function

#End Region

#Region " GetRecord (not sorted) "

    ''' <summary>
    ''' Reads by NCRID exactly as GetDataSet does. Failures are reported under the GetRecord name.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidNCRID As Guid) As clsDsNonConformance

        Dim dsReturn As clsDsNonConformance

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

            ' Create a database connection object using the connection string defined in the Class Code section of this form/report.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open database connection.
                scConnection.Open()

                ' Define a database command to point to the record we want to get.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create parameters for all the variables used in the query.
                    scCommand.Parameters.AddWithValue("@NCRID", guidNCRID)

                    ' Load the record into a database data adapter.
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        ' Populate the dataset object with the dataset data passed from the database data adapter.
                        dsReturn = New clsDsNonConformance()
                        sdaDataAdapter.Fill(dsReturn, "NonConformance")

                    End Using

                End Using

                ' Close Connection
                scConnection.Close()
            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetRecord: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Return dataset object to the calling module.
        Return dsReturn

    End Function

#End Region

#Region " GetRecord (not sorted) "

    ''' <summary>
    ''' Every parameter is matched with equality, strings included. Use GetRecordLike for pattern
    ''' matching.
    ''' </summary>
    Public Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As clsDsNonConformance

        Dim dsReturn As clsDsNonConformance

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            Dim strWhereClauseItems As New List(Of String)

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The column name comes from the parameter name with its '@' removed.
                strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the whole table is returned.
            If (strWhereClauseItems.Count > 0) Then strSQL &= " WHERE " & Join(strWhereClauseItems.ToArray, " AND ")

            ' Create a database connection object using the connection string defined in the Class Code section of this form/report.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open database connection.
                scConnection.Open()

                ' Define a database command to point to the record we want to get.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Load the record into a database data adapter.
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        ' Populate the dataset object with the dataset data passed from the database data adapter.
                        dsReturn = New clsDsNonConformance()
                        sdaDataAdapter.Fill(dsReturn, "NonConformance")

                    End Using

                End Using

                ' Close Connection
                scConnection.Close()
            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetRecord: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Return dataset object to the calling module.
        Return dsReturn

    End Function

    ''' <summary>
    ''' Same filtering as GetDataSetLikeSort, with string values matched by LIKE, but unsorted.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As clsDsNonConformance

        Dim dsReturn As clsDsNonConformance

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            Dim strWhereClauseItems As New List(Of String)

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (strWhereClauseItems.Count > 0) Then strSQL &= " WHERE " & Join(strWhereClauseItems.ToArray, " AND ")

            ' Create a database connection object using the connection string defined in the Class Code section of this form/report.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open database connection.
                scConnection.Open()

                ' Define a database command to point to the record we want to get.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Load the record into a database data adapter.
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        ' Populate the dataset object with the dataset data passed from the database data adapter.
                        dsReturn = New clsDsNonConformance()
                        sdaDataAdapter.Fill(dsReturn, "NonConformance")

                    End Using

                End Using

                ' Close Connection
                scConnection.Close()
            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetRecord: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Return dataset object to the calling module.
        Return dsReturn

    End Function

#End Region

#Region " GetDataRow (first row only) "

    ''' <summary>
    ''' Uses the caller's connection and never opens or closes it itself. The statement has no WHERE
    ''' or ORDER BY, so the row returned is whichever one the server sends first.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDBNonConformance.clsDrNonConformance

        Dim drReturn As clsDBNonConformance.clsDrNonConformance = Nothing

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' Define a database command to point to the record we want to get.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Load the record into a database data adapter.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Define a datatable object to hold the data returned by the database query.
                    Using dtReturn As New clsDBNonConformance.clsDtNonConformance()

                        ' Populate the datatable object with the datatable data passed from the database data adapter.
                        sdaDataAdapter.Fill(dtReturn)

                        ' Return the first and only row from the datatable object.
                        If dtReturn.Rows.Count > 0 Then drReturn = CType(dtReturn.Rows(0), clsDBNonConformance.clsDrNonConformance)

                    End Using

                End Using

            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Nothing when the table is empty.
        Return drReturn

    End Function

#End Region

#Region " GetDataRow (first row only) "

    ''' <summary>
    ''' Like the connection-only overload, but filtered with equality on each parameter. The first
    ''' matching row is returned, in no defined order.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDBNonConformance.clsDrNonConformance

        Dim drReturn As clsDBNonConformance.clsDrNonConformance = Nothing

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            Dim strWhereClauseItems As New List(Of String)

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The parameter name minus its '@' must be a real column, or the query fails and
                ' is wrapped below.
                strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If (strWhereClauseItems.Count > 0) Then strSQL &= " WHERE " & Join(strWhereClauseItems.ToArray, " AND ")

            ' Define a database command to point to the record we want to get.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' These parameter objects join this command's collection, so they cannot be added
                ' to another command afterwards.
                scCommand.Parameters.AddRange(aspParams)

                ' Load the record into a database data adapter.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Define a datatable object to hold the data returned by the database query.
                    Using dtReturn As New clsDBNonConformance.clsDtNonConformance()

                        ' Populate the datatable object with the datatable data passed from the database data adapter.
                        sdaDataAdapter.Fill(dtReturn)

                        ' Return the first and only row from the datatable object.
                        If dtReturn.Rows.Count > 0 Then drReturn = CType(dtReturn.Rows(0), clsDBNonConformance.clsDrNonConformance)

                    End Using

                End Using

            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Nothing when no row matches.
        Return drReturn

    End Function

    ''' <summary>
    ''' String values are matched with LIKE and others with equality. Only the first matching row is
    ''' returned, with no ORDER BY deciding which one.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDBNonConformance.clsDrNonConformance

        Dim drReturn As clsDBNonConformance.clsDrNonConformance = Nothing

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            Dim strWhereClauseItems As New List(Of String)

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A string value with a wildcard, such as "%crack%", can match many rows, and only
                ' one of them comes back.
                If TypeOf spParam.Value Is String Then
                    strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClauseItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (strWhereClauseItems.Count > 0) Then strSQL &= " WHERE " & Join(strWhereClauseItems.ToArray, " AND ")

            ' Define a database command to point to the record we want to get.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Load the record into a database data adapter.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Define a datatable object to hold the data returned by the database query.
                    Using dtReturn As New clsDBNonConformance.clsDtNonConformance()

                        ' Populate the datatable object with the datatable data passed from the database data adapter.
                        sdaDataAdapter.Fill(dtReturn)

                        ' Return the first and only row from the datatable object.
                        If dtReturn.Rows.Count > 0 Then drReturn = CType(dtReturn.Rows(0), clsDBNonConformance.clsDrNonConformance)

                    End Using

                End Using

            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Nothing when no row matches.
        Return drReturn

    End Function

#End Region

#Region " GetDataRow (first row only) "

    ''' <summary>
    ''' Finds the report with the given NCRID on the caller's connection.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidNCRID As Guid) As clsDBNonConformance.clsDrNonConformance

        Dim drReturn As clsDBNonConformance.clsDrNonConformance = Nothing

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

            ' Define a database command to point to the record we want to get.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create parameters for all the variables used in the query.
                scCommand.Parameters.AddWithValue("@NCRID", guidNCRID)

                ' Load the record into a database data adapter.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Define a datatable object to hold the data returned by the database query.
                    Using dtReturn As New clsDBNonConformance.clsDtNonConformance()

                        ' Populate the datatable object with the datatable data passed from the database data adapter.
                        sdaDataAdapter.Fill(dtReturn)

                        ' Return the first and only row from the datatable object.
                        If dtReturn.Rows.Count > 0 Then drReturn = CType(dtReturn.Rows(0), clsDBNonConformance.clsDrNonConformance)

                    End Using

                End Using

            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

        ' Nothing when the id is not in the table.
        Return drReturn

    End Function

#End Region


#Region " GetDataTable "

    ''' <summary>
    ''' Reads the whole table on the caller's connection. The table is returned undisposed, and the
    ''' caller owns it.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As clsDBNonConformance.clsDtNonConformance

        Try

            ' Define a string to point to the records we want to get. (ie. Primary key = value)
            Dim strSQL As String

            strSQL = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' Define a database command to point to the record we want to get.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Load the record into a database data adapter.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Define a datatable object to hold the data returned by the database query.
                    Dim dtReturn As New clsDBNonConformance.clsDtNonConformance()

                    ' Populate the datatable object with the datatable data passed from the database data adapter.
                    sdaDataAdapter.Fill(dtReturn)

                    ' Return datatable object to the calling module.
                    Return dtReturn

                End Using

            End Using

        Catch thrEx As Threading.ThreadAbortException
            Throw
        Catch exAll As Exception
            ' Failures arrive as an ApplicationException with the original exception kept as
            ' InnerException.
            Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & exAll.Message, exAll)

        End Try

    End Function

#End Region

 End Class
