' Writes rows of the SQL Server table NonConformance through parameterised commands and returns
' nothing to the caller. Two Update overloads take every column and write all of them, turning
' Nothing into NULL. Two take a caller-built array of SqlParameter objects and build the SET
' clause from their names, so only the named columns change. Each shape has one version that opens
' and closes its own connection from g_strConnectionString and one that runs on a connection
' passed in and leaves it open. Insert writes the first group of columns and Delete removes a row
' by NCRID; every method rethrows ThreadAbortException unchanged and wraps any other failure in an
' ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBNonConformance

#Region " Update methods "

    ''' <summary>
    ''' Overwrites every column except NCRID on the row whose NCRID matches, on a connection it
    ''' owns, so an argument passed as Nothing clears that column to NULL rather than keeping its
    ''' stored value. Callers that want to change only some columns need the ParamArray overload
    ''' instead; when no row matches, nothing is written and no error is raised.
    ''' </summary>
    Public Overloads Shared Sub Update(ByVal guidNCRID As System.Guid,
                                        ByVal guidLocationID As System.Nullable(Of System.Guid),
                                        ByVal strPileNumber As String,
                                        ByVal strNCRRefPre As String,
                                        ByVal strNCRRefSuf As String,
                                        ByVal strNCRCategory As String,
                                        ByVal strNCRDescription As String,
                                        ByVal strNCRPhotoPath As String,
                                        ByVal strRemedialType As String,
                                        ByVal strRemedialDetails As String,
                                        ByVal strRootCause As String,
                                        ByVal strPreventativeDetails As String,
                                        ByVal strNCRBy As String,
                                        ByVal strNCRSignature As String,
                                        ByVal dtNCRDate As System.Nullable(Of System.DateTime),
                                        ByVal strNCRCloseOutBy As String,
                                        ByVal strNCRCloseOutSignature As String,
                                        ByVal dtNCRCloseOutDate As System.Nullable(Of System.DateTime),
                                        ByVal dtCreatedDate As System.Nullable(Of System.DateTime),
                                        ByVal dtModifiedDate As System.Nullable(Of System.DateTime)
        )

        ' Update existing record in database table
        Try
            ' Each placeholder here must have a parameter of the same name added below, or SQL
            ' Server rejects the command; adding a column means editing the SET list, the
            ' signature and the parameter block together.
            Dim strSQL As String =
            "UPDATE [NonConformance] SET " &
            "[LocationID] = @LocationID, " &
            "[PileNumber] = @PileNumber, " &
            "[NCRRefPre] = @NCRRefPre, " &
            "[NCRRefSuf] = @NCRRefSuf, " &
            "[NCRCategory] = @NCRCategory, " &
            "[NCRDescription] = @NCRDescription, " &
            "[NCRPhotoPath] = @NCRPhotoPath, " &
            "[RemedialType] = @RemedialType, " &
            "[RemedialDetails] = @RemedialDetails, " &
            "[RootCause] = @RootCause, " &
            "[PreventativeDetails] = @PreventativeDetails, " &
            "[NCRBy] = @NCRBy, " &
            "[NCRSignature] = @NCRSignature, " &
            "[NCRDate] = @NCRDate, " &
            "[NCRCloseOutBy] = @NCRCloseOutBy, " &
            "[NCRCloseOutSignature] = @NCRCloseOutSignature, " &
            "[NCRCloseOutDate] = @NCRCloseOutDate, " &
            "[CreatedDate] = @CreatedDate, " &
            "[ModifiedDate] = @ModifiedDate " &
            "WHERE [NCRID] = @NCRID"

            ' The connection belongs to this call only; the Using block disposes it even when
            ' opening or executing throws, and the Catch below then wraps that failure.
            Using cnDB As New SqlConnection(g_strConnectionString)
                cnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnDB)
                    ' NCRID is a non-nullable Guid, so it is always bound directly and is the only
                    ' key the WHERE clause uses.
                    cmdDB.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                    ' A Nullable(Of Guid) without a value tests as Nothing here; DBNull.Value is
                    ' needed because a SqlParameter whose Value is Nothing is treated as not
                    ' supplied and the command fails instead of writing NULL.
                    If guidLocationID Is Nothing Then
                        cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        ' Boxing a Nullable that has a value gives the plain Guid, which the
                        ' UniqueIdentifier parameter accepts.
                        cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' The same pattern repeats for each string column: only Nothing becomes NULL,
                    ' and any other string is stored exactly as passed.
                    If strPileNumber Is Nothing Then
                        ' NVarChar is added without a size, so SqlClient takes the size from the
                        ' value's length at execution time.
                        cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strNCRRefPre Is Nothing Then
                        cmdDB.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = strNCRRefPre
                    End If
                    If strNCRRefSuf Is Nothing Then
                        cmdDB.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = strNCRRefSuf
                    End If
                    If strNCRCategory Is Nothing Then
                        cmdDB.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = strNCRCategory
                    End If
                    If strNCRDescription Is Nothing Then
                        cmdDB.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = strNCRDescription
                    End If
                    If strNCRPhotoPath Is Nothing Then
                        cmdDB.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = strNCRPhotoPath
                    End If
                    If strRemedialType Is Nothing Then
                        cmdDB.Parameters.Add("@RemedialType", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@RemedialType", SqlDbType.NVarChar).Value = strRemedialType
                    End If
                    If strRemedialDetails Is Nothing Then
                        cmdDB.Parameters.Add("@RemedialDetails", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@RemedialDetails", SqlDbType.NVarChar).Value = strRemedialDetails
                    End If
                    If strRootCause Is Nothing Then
                        cmdDB.Parameters.Add("@RootCause", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@RootCause", SqlDbType.NVarChar).Value = strRootCause
                    End If
                    If strPreventativeDetails Is Nothing Then
                        cmdDB.Parameters.Add("@PreventativeDetails", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@PreventativeDetails", SqlDbType.NVarChar).Value = strPreventativeDetails
                    End If
                    If strNCRBy Is Nothing Then
                        cmdDB.Parameters.Add("@NCRBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRBy", SqlDbType.NVarChar).Value = strNCRBy
                    End If
                    If strNCRSignature Is Nothing Then
                        cmdDB.Parameters.Add("@NCRSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRSignature", SqlDbType.NVarChar).Value = strNCRSignature
                    End If
                    ' Dates go as SqlDbType.DateTime, whose range starts in 1753; a DateTime
                    ' earlier than that, such as DateTime.MinValue, fails with an overflow that
                    ' the Catch wraps.
                    If dtNCRDate Is Nothing Then
                        cmdDB.Parameters.Add("@NCRDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRDate", SqlDbType.DateTime).Value = dtNCRDate
                    End If
                    If strNCRCloseOutBy Is Nothing Then
                        cmdDB.Parameters.Add("@NCRCloseOutBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRCloseOutBy", SqlDbType.NVarChar).Value = strNCRCloseOutBy
                    End If
                    If strNCRCloseOutSignature Is Nothing Then
                        cmdDB.Parameters.Add("@NCRCloseOutSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRCloseOutSignature", SqlDbType.NVarChar).Value = strNCRCloseOutSignature
                    End If
                    If dtNCRCloseOutDate Is Nothing Then
                        cmdDB.Parameters.Add("@NCRCloseOutDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRCloseOutDate", SqlDbType.DateTime).Value = dtNCRCloseOutDate
                    End If
                    ' CreatedDate is rewritten too, so a caller must pass the stored creation date
                    ' back in; passing Nothing erases it.
                    If dtCreatedDate Is Nothing Then
                        cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate Is Nothing Then
                        cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' The affected-row count is discarded, so an NCRID that matches no row
                    ' completes silently with nothing changed.
                    cmdDB.ExecuteNonQuery()
                End Using ' cmdDB
                ' Closing returns the connection to the pool at once; on the error path the End
                ' Using disposal closes it instead.
                cnDB.Close()
            End Using ' cnDB

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Re-throw ThreadAbortException
            Throw

        Catch ex As System.Exception
            ' Error updating record
            Throw New System.ApplicationException("clsDBNonConformance.Update: Error updating record in table ""NonConformance"": " & ex.Message, ex)

        End Try

    End Sub

    Public Overloads Shared Sub Update(ByVal guidNCRID As System.Guid,
                                        ByVal ParamArray aspParams() As SqlParameter
    )

        ' Collects one "[column] = @name" clause per parameter, in the order the caller passed
        ' them.
        Dim astrSetClauses As New System.Collections.Generic.List(Of String)

        ' Update existing record in database table
        Try
            ' A Nothing element in the array throws NullReferenceException when its name is read,
            ' and the generic Catch wraps it.
            For Each spParam As SqlParameter In aspParams
                ' This ApplicationException is raised inside the Try, so the generic Catch wraps
                ' it once more; the caller sees the "Update:" prefix followed by this message.
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' Parameter name missing required leading "@"
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                    spParam.ParameterName)
                End If
                ' The parameter name doubles as the column name, so it must spell a NonConformance
                ' column exactly after the leading "@" is trimmed, or SQL Server reports an
                ' invalid column.
                astrSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Only @NCRID selects the row; it is bound separately below and does not come from the
            ' caller's array.
            Dim strSQL As String = _
               "UPDATE [NonConformance]" & _
               " SET " & String.Join(", ", astrSetClauses.ToArray) & _
               " WHERE [NCRID] = @NCRID"

            Using cnDB As New SqlConnection(g_strConnectionString)
                cnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnDB)
                    ' The key parameter is added before the caller's parameters; SQL Server binds
                    ' by name, so this order does not affect the statement.
                    cmdDB.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                    ' Add the parameters
                    cmdDB.Parameters.AddRange(aspParams)
                    ' AddRange attaches the caller's SqlParameter objects to this command's
                    ' collection, and SqlClient refuses to add a parameter that already belongs to
                    ' another collection, so callers need fresh instances for each call. The
                    ' returned row count is discarded here too.
                    cmdDB.ExecuteNonQuery()
                End Using ' cmdDB
                ' Returns the connection to the pool; the End Using covers the error path.
                cnDB.Close()
            End Using ' cnDB

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Re-throw ThreadAbortException
            Throw

        Catch ex As System.Exception
            ' Error updating record
            Throw New System.ApplicationException("clsDBNonConformance.Update: Error updating record in table ""NonConformance"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same full-column overwrite as the first overload, but it runs on a connection the caller
    ''' supplies. That connection must already be open for ExecuteNonQuery to run, and it is left
    ''' open, so the caller can issue several writes on it and then close it.
    ''' </summary>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlConnection,
                                        ByVal guidNCRID As System.Guid,
                                        ByVal guidLocationID As System.Nullable(Of System.Guid),
                                        ByVal strPileNumber As String,
                                        ByVal strNCRRefPre As String,
                                        ByVal strNCRRefSuf As String,
                                        ByVal strNCRCategory As String,
                                        ByVal strNCRDescription As String,
                                        ByVal strNCRPhotoPath As String,
                                        ByVal strRemedialType As String,
                                        ByVal strRemedialDetails As String,
                                        ByVal strRootCause As String,
                                        ByVal strPreventativeDetails As String,
                                        ByVal strNCRBy As String,
                                        ByVal strNCRSignature As String,
                                        ByVal dtNCRDate As System.Nullable(Of System.DateTime),
                                        ByVal strNCRCloseOutBy As String,
                                        ByVal strNCRCloseOutSignature As String,
                                        ByVal dtNCRCloseOutDate As System.Nullable(Of System.DateTime),
                                        ByVal dtCreatedDate As System.Nullable(Of System.DateTime),
                                        ByVal dtModifiedDate As System.Nullable(Of System.DateTime)
    )

        ' Update existing record in database table
        Try
            ' The statement text matches the first overload's, so a column change must be made in
            ' both places.
            Dim strSQL As String =
            "UPDATE [NonConformance] SET " &
            "[LocationID] = @LocationID, " &
            "[PileNumber] = @PileNumber, " &
            "[NCRRefPre] = @NCRRefPre, " &
            "[NCRRefSuf] = @NCRRefSuf, " &
            "[NCRCategory] = @NCRCategory, " &
            "[NCRDescription] = @NCRDescription, " &
            "[NCRPhotoPath] = @NCRPhotoPath, " &
            "[RemedialType] = @RemedialType, " &
            "[RemedialDetails] = @RemedialDetails, " &
            "[RootCause] = @RootCause, " &
            "[PreventativeDetails] = @PreventativeDetails, " &
            "[NCRBy] = @NCRBy, " &
            "[NCRSignature] = @NCRSignature, " &
            "[NCRDate] = @NCRDate, " &
            "[NCRCloseOutBy] = @NCRCloseOutBy, " &
            "[NCRCloseOutSignature] = @NCRCloseOutSignature, " &
            "[NCRCloseOutDate] = @NCRCloseOutDate, " &
            "[CreatedDate] = @CreatedDate, " &
            "[ModifiedDate] = @ModifiedDate " &
            "WHERE [NCRID] = @NCRID"

            ' Only the command is disposed here; scConnection is neither opened nor closed, and
            ' its lifetime stays with the caller.
            Using cmdDB As New SqlCommand(strSQL, scConnection)
                cmdDB.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                ' Nothing becomes DBNull for the same reason as in the first overload, because a
                ' parameter with a null Value counts as missing.
                If guidLocationID Is Nothing Then
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPileNumber Is Nothing Then
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strNCRRefPre Is Nothing Then
                    cmdDB.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = strNCRRefPre
                End If
                If strNCRRefSuf Is Nothing Then
                    cmdDB.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = strNCRRefSuf
                End If
                If strNCRCategory Is Nothing Then
                    cmdDB.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = strNCRCategory
                End If
                If strNCRDescription Is Nothing Then
                    cmdDB.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = strNCRDescription
                End If
                If strNCRPhotoPath Is Nothing Then
                    cmdDB.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = strNCRPhotoPath
                End If
                If strRemedialType Is Nothing Then
                    cmdDB.Parameters.Add("@RemedialType", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@RemedialType", SqlDbType.NVarChar).Value = strRemedialType
                End If
                If strRemedialDetails Is Nothing Then
                    cmdDB.Parameters.Add("@RemedialDetails", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@RemedialDetails", SqlDbType.NVarChar).Value = strRemedialDetails
                End If
                If strRootCause Is Nothing Then
                    cmdDB.Parameters.Add("@RootCause", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@RootCause", SqlDbType.NVarChar).Value = strRootCause
                End If
                If strPreventativeDetails Is Nothing Then
                    cmdDB.Parameters.Add("@PreventativeDetails", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@PreventativeDetails", SqlDbType.NVarChar).Value = strPreventativeDetails
                End If
                If strNCRBy Is Nothing Then
                    cmdDB.Parameters.Add("@NCRBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRBy", SqlDbType.NVarChar).Value = strNCRBy
                End If
                If strNCRSignature Is Nothing Then
                    cmdDB.Parameters.Add("@NCRSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRSignature", SqlDbType.NVarChar).Value = strNCRSignature
                End If
                ' The DateTime range limit from 1753 applies here as well.
                If dtNCRDate Is Nothing Then
                    cmdDB.Parameters.Add("@NCRDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRDate", SqlDbType.DateTime).Value = dtNCRDate
                End If
                If strNCRCloseOutBy Is Nothing Then
                    cmdDB.Parameters.Add("@NCRCloseOutBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRCloseOutBy", SqlDbType.NVarChar).Value = strNCRCloseOutBy
                End If
                If strNCRCloseOutSignature Is Nothing Then
                    cmdDB.Parameters.Add("@NCRCloseOutSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRCloseOutSignature", SqlDbType.NVarChar).Value = strNCRCloseOutSignature
                End If
                If dtNCRCloseOutDate Is Nothing Then
                    cmdDB.Parameters.Add("@NCRCloseOutDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@NCRCloseOutDate", SqlDbType.DateTime).Value = dtNCRCloseOutDate
                End If
                ' CreatedDate is overwritten as in the first overload, so the stored value has to
                ' be passed back in to keep it.
                If dtCreatedDate Is Nothing Then
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdDB.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' The row count is ignored, so a missing NCRID is not reported.
                cmdDB.ExecuteNonQuery()
            End Using ' cmdDB

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Re-throw ThreadAbortException
            Throw

        Catch ex As System.Exception
            ' Error updating record
            Throw New System.ApplicationException("clsDBNonConformance.Update: Error updating record in table ""NonConformance"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' The ParamArray column-subset update again, run on a caller-owned connection that must be
    ''' open and that stays open afterwards.
    ''' </summary>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlConnection,
                                        ByVal guidNCRID As System.Guid,
                                        ByVal ParamArray aspParams() As SqlParameter
    )

        ' Holds the SET clauses built from the parameter names, as in the first ParamArray
        ' overload.
        Dim astrSetClauses As New System.Collections.Generic.List(Of String)

        ' Unlike the other overloads, no comment marks this Try, but it wraps failures the same
        ' way.
        Try
            ' An empty array produces an empty SET clause and a syntax error, which comes back
            ' wrapped.
            For Each spParam As SqlParameter In aspParams
                ' The name check throws inside the Try, so its message ends up inside the wrapping
                ' "Update:" exception.
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' Parameter name missing required leading "@"
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                    spParam.ParameterName)
                End If
                ' The trimmed name must match a NonConformance column, for example "@PileNumber"
                ' gives "[PileNumber] = @PileNumber".
                astrSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The statement combines the caller's clauses with the fixed WHERE on @NCRID.
            Dim strSQL As String = _
               "UPDATE [NonConformance]" & _
               " SET " & String.Join(", ", astrSetClauses.ToArray) & _
               " WHERE [NCRID] = @NCRID"

            ' The command is created on the caller's connection; disposing it at End Using leaves
            ' that connection untouched.
            Using cmdDB As New SqlCommand(strSQL, scConnection)
                ' The key is bound here and never taken from aspParams.
                cmdDB.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                ' Add the parameters
                cmdDB.Parameters.AddRange(aspParams)
                ' The caller's parameter objects now belong to this command's collection, so they
                ' cannot be reused in another command; the row count is discarded.
                cmdDB.ExecuteNonQuery()
            End Using ' cmdDB

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Re-throw ThreadAbortException
            Throw

        Catch ex As System.Exception
            ' Error updating record
            Throw New System.ApplicationException("clsDBNonConformance.Update: Error updating record in table ""NonConformance"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region " Insert and Delete methods "

    ''' <summary>
    ''' Inserts the first page of a report under the NCRID chosen by the caller, on a connection
    ''' opened and closed here. The remaining columns stay NULL until the report is updated.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidNCRID As System.Guid,
                             ByVal guidLocationID As System.Guid,
                             ByVal strPileNumber As String,
                             ByVal strNCRRefPre As String,
                             ByVal strNCRRefSuf As String,
                             ByVal strNCRCategory As String,
                             ByVal strNCRDescription As String,
                             ByVal strNCRPhotoPath As String,
                             ByVal dtCreatedDate As System.DateTime
        )

        ' Insert new record in database table
        Try
            ' The column list and the VALUES list pair up by position, so both must change
            ' together; columns not listed are left to the table's own defaults or NULL.
            Dim strSQL As String =
            "INSERT INTO [NonConformance] ([NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], " &
            "[NCRCategory], [NCRDescription], [NCRPhotoPath], [CreatedDate]) " &
            "VALUES (@NCRID, @LocationID, @PileNumber, @NCRRefPre, @NCRRefSuf, " &
            "@NCRCategory, @NCRDescription, @NCRPhotoPath, @CreatedDate)"

            ' The connection is local to this call and disposed by the Using block on every path.
            Using cnDB As New SqlConnection(g_strConnectionString)
                cnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnDB)
                    ' The key is chosen by the caller; an NCRID that already exists fails on the
                    ' table's key and comes back as a wrapped SqlException.
                    cmdDB.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                    ' LocationID is a plain Guid here, unlike the nullable one in Update, so
                    ' Insert always writes a value for it.
                    cmdDB.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' The string columns follow the Update rule: Nothing becomes NULL, and any
                    ' other string is stored as given.
                    If strPileNumber Is Nothing Then
                        cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strNCRRefPre Is Nothing Then
                        cmdDB.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = strNCRRefPre
                    End If
                    If strNCRRefSuf Is Nothing Then
                        cmdDB.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = strNCRRefSuf
                    End If
                    If strNCRCategory Is Nothing Then
                        cmdDB.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = strNCRCategory
                    End If
                    If strNCRDescription Is Nothing Then
                        cmdDB.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = strNCRDescription
                    End If
                    If strNCRPhotoPath Is Nothing Then
                        cmdDB.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdDB.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = strNCRPhotoPath
                    End If
                    ' CreatedDate is required and non-nullable, and it must fall within the SQL
                    ' datetime range starting in 1753; ModifiedDate is not written, so it stays at
                    ' the table's default.
                    cmdDB.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    ' No row count is checked; success means only that no exception was raised.
                    cmdDB.ExecuteNonQuery()
                End Using ' cmdDB
                ' Returns the connection to the pool before disposal.
                cnDB.Close()
            End Using ' cnDB

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Re-throw ThreadAbortException
            Throw

        Catch ex As System.Exception
            ' Error inserting record
            Throw New System.ApplicationException("clsDBNonConformance.Insert: Error inserting record to table ""NonConformance"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the row whose NCRID matches, on a connection opened and closed here.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidNCRID As System.Guid)

        ' Delete record from database table
        Try
            ' Only the NCRID match decides which row goes; the key is unique, so at most one row
            ' is removed.
            Dim strSQL As String = "DELETE FROM [NonConformance] WHERE [NCRID] = @NCRID"

            ' The connection is owned and disposed here.
            Using cnDB As New SqlConnection(g_strConnectionString)
                cnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnDB)
                    ' The Guid is bound as UniqueIdentifier, so it matches the key column's type
                    ' exactly.
                    cmdDB.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                    ' Deleting an NCRID that does not exist removes nothing and raises no error,
                    ' since the row count is ignored; a row that other tables still reference, if
                    ' the schema enforces that, fails and is wrapped.
                    cmdDB.ExecuteNonQuery()
                End Using ' cmdDB
                ' Closes and returns the connection to the pool; End Using handles the failure
                ' path.
                cnDB.Close()
            End Using ' cnDB

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Re-throw ThreadAbortException
            Throw

        Catch ex As System.Exception
            ' Error deleting record
            Throw New System.ApplicationException("clsDBNonConformance.Delete: Error deleting data from table ""NonConformance"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

End Class
