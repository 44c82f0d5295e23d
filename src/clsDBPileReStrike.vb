Option Strict Off
Option Explicit On

Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileReStrike

#Region " Data Access Methods "

    ''' <summary>
    ''' Opens its own connection from g_strConnectionString, writes one PileReStrike row under a
    ''' newly generated key and returns that key. String and Nullable arguments left as Nothing are
    ''' stored as NULL.
    ''' </summary>
    Public Shared Function Insert(
            ByVal strPileNumber As String _
            , ByVal guidLocationID As System.Nullable(Of Guid) _
            , ByVal strRigPlantNumber As String _
            , ByVal strHammerDrop As String _
            , ByVal strTotalDropCount As String _
            , ByVal strReStrikeMovement As String _
            , ByVal strOperatorName As String _
            , ByVal dtOperationDate As System.Nullable(Of DateTime) _
            , ByVal dtCreatedDate As System.Nullable(Of DateTime) _
            , ByVal dtModifiedDate As System.Nullable(Of DateTime) _
            , ByVal strZone As String _
            , ByVal blnIsActive As Boolean _
        ) As Guid

        ' The same column list and parameter set is repeated in all five overloads, so a column
        ' change has to be made in each of them. Values reach the statement only as parameters,
        ' never by joining them into this text.
        Dim strSQL As String
        ' The column list and the VALUES list each name thirteen items and are paired by position,
        ' so the third column, LocationID, receives @LocationID. Adding a column means extending
        ' both lists in the same place and adding a parameter with the matching name below.
        strSQL = "INSERT INTO [PileReStrike] ([PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileReStrikeID, @PileNumber, @LocationID, @RigPlantNumber, @HammerDrop, @TotalDropCount, @ReStrikeMovement, @OperatorName, @OperationDate, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' The key is made before anything touches the database, so it can be bound as a parameter
        ' and returned without reading it back. If the insert throws, this value is simply dropped
        ' and a later call makes a new one.
        Dim guidPileReStrikeID As Guid = Guid.NewGuid()
        ' The key is created above, outside this Try, and Guid.NewGuid never touches the database.
        ' Everything that can fail against the server is inside it: the connection constructor,
        ' Open, parameter binding and the execute. The caller therefore sees the single
        ' ApplicationException type for all of these failures.
        Try
            ' With SqlClient's default pooling, unless the connection string turns it off, opening
            ' usually reuses a pooled physical connection and disposing it hands that connection
            ' back. That keeps one connection per call cheap.
            Using scConnection As _
                    New SqlClient.SqlConnection( _
                    g_strConnectionString)
                ' A new SqlConnection starts closed and SqlCommand will not open it, so it is
                ' opened here before the command is built.
                scConnection.Open()
                ' The command's Using is nested inside the connection's, so the command is
                ' disposed before the connection. Both are disposed whether ExecuteNonQuery
                ' succeeds or throws.
                Using scCommand As _
                        New SqlClient.SqlCommand( _
                        strSQL, _
                        scConnection)
                    ' SqlClient binds parameters by name, so the order of these Add calls need not
                    ' follow the column list, but each name must match a placeholder in strSQL
                    ' exactly. No Size is set, so each NVarChar parameter is sized from the value
                    ' it carries and length limits are left to the column.
                    scCommand.Parameters.Add( _
                            "@PileReStrikeID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            guidPileReStrikeID
                    ' Only Nothing becomes NULL. An empty string is stored as an empty string, so
                    ' a caller wanting NULL must pass Nothing.
                    If strPileNumber Is Nothing Then
                        ' SqlClient sends DBNull.Value as SQL NULL. A parameter whose Value is
                        ' left as Nothing is treated as not supplied, which is why each null
                        ' branch assigns DBNull.Value explicitly.
                        scCommand.Parameters.Add( _
                                "@PileNumber", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    ' A Nullable with no value is written as NULL, not as a default Guid.
                    If guidLocationID Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@LocationID", _
                                SqlDbType.UniqueIdentifier).Value = _
                                DBNull.Value
                    Else
                        ' Assigning a Nullable that has a value boxes its inner Guid, so the
                        ' parameter's Value holds a plain Guid. For example, a caller passing New
                        ' Guid?(g) binds g itself, while an unset Nullable took the branch above.
                        scCommand.Parameters.Add( _
                                "@LocationID", _
                                SqlDbType.UniqueIdentifier).Value = _
                                guidLocationID
                    End If
                    ' RigPlantNumber follows the same Nothing-to-NULL rule as PileNumber. Text
                    ' that is only spaces, such as " ", is neither trimmed nor rejected and is
                    ' stored exactly as passed.
                    If strRigPlantNumber Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@RigPlantNumber", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@RigPlantNumber", _
                                SqlDbType.NVarChar).Value = _
                                strRigPlantNumber
                    End If
                    ' The drop figures are sent as NVarChar text, so nothing here checks that they
                    ' are numeric. "12" and "12 blows" both reach the server unchanged, and any
                    ' conversion or rejection depends on the column's type.
                    If strHammerDrop Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@HammerDrop", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                    End If
                    If strTotalDropCount Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@TotalDropCount", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@TotalDropCount", _
                                SqlDbType.NVarChar).Value = _
                                strTotalDropCount
                    End If
                    ' ReStrikeMovement is the value GetReStrikeRecord later returns under the
                    ' alias [Re-Strike Set]. Whatever text is stored here appears in that column
                    ' of the report table.
                    If strReStrikeMovement Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@ReStrikeMovement", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@ReStrikeMovement", _
                                SqlDbType.NVarChar).Value = _
                                strReStrikeMovement
                    End If
                    If strOperatorName Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@OperatorName", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        ' OperatorName is free text with no length or content check at this level.
                        ' Its limit is whatever the column allows, and a value over that limit
                        ' fails at execute time.
                        scCommand.Parameters.Add( _
                                "@OperatorName", _
                                SqlDbType.NVarChar).Value = _
                                strOperatorName
                    End If
                    ' SQL Server datetime holds a narrower range than .NET DateTime, so a value
                    ' such as DateTime.MinValue fails at execute time and reaches the caller as
                    ' the wrapped ApplicationException. Stored times are rounded to steps of about
                    ' 3 ms, e.g. .001 becomes .000 and .005 becomes .007, so a value read back may
                    ' not equal the one passed in.
                    If dtOperationDate Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@OperationDate", _
                                SqlDbType.DateTime).Value = _
                                DBNull.Value
                    Else
                        ' SqlDbType.DateTime carries no time zone or DateTime.Kind. A UTC value
                        ' and a local value showing the same clock reading are stored identically,
                        ' so every caller writing these columns has to use one convention.
                        scCommand.Parameters.Add( _
                                "@OperationDate", _
                                SqlDbType.DateTime).Value = _
                                dtOperationDate
                    End If
                    ' CreatedDate is not stamped by this method; the caller supplies it. Because
                    ' the column is named in the INSERT list, passing Nothing writes an explicit
                    ' NULL, and a default defined on the table column does not replace it.
                    If dtCreatedDate Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@CreatedDate", _
                                SqlDbType.DateTime).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@CreatedDate", _
                                SqlDbType.DateTime).Value = _
                                dtCreatedDate
                    End If
                    ' ModifiedDate also comes only from the caller. A new row can therefore carry
                    ' a ModifiedDate that differs from CreatedDate, or is NULL while CreatedDate
                    ' is set.
                    If dtModifiedDate Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@ModifiedDate", _
                                SqlDbType.DateTime).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@ModifiedDate", _
                                SqlDbType.DateTime).Value = _
                                dtModifiedDate
                    End If
                    ' Zone has no Nothing branch, unlike the strings above, so it is never mapped
                    ' to DBNull here. Callers supply a value for it in every overload.
                    scCommand.Parameters.Add( _
                            "@Zone", _
                            SqlDbType.NVarChar).Value = _
                            strZone
                    ' IsActive is a plain Boolean, so this column is never written as NULL by any
                    ' overload.
                    scCommand.Parameters.Add( _
                            "@IsActive", _
                            SqlDbType.Bit).Value = _
                            blnIsActive
                    ' One row per call. The affected-row count is not checked, and any server
                    ' error surfaces as an exception caught below.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Leaving the Using block disposes the connection, which also closes it when an
                ' exception skips this line.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on unwrapped so callers still see an abort and not a
            ' database error. The runtime would raise it again at the end of the handler anyway,
            ' so wrapping it would only change its type.
            Throw
        Catch ex As Exception
            ' Every other failure, from opening the connection, binding or the server, is wrapped
            ' with the method and table name. The original exception is kept as InnerException,
            ' which is where SqlException details such as the error number remain. All five
            ' overloads use the same text, so the message alone does not say which overload
            ' failed.
            Throw New _
                ApplicationException( _
                "clsDBPileReStrike.Insert: Error inserting " & _
                "record to table ""PileReStrike"": " & _
                ex.Message, ex)
        End Try

        ' Reached only when ExecuteNonQuery returned without throwing, so the caller never
        ' receives a key for a row that was not written. No explicit transaction is used here, so
        ' under the server's default autocommit the row is already stored.
        Return guidPileReStrikeID

    End Function

    ''' <summary>
    ''' Same as the generated-key overload on its own connection, but writes the caller's
    ''' guidPileReStrikeID as given. Nothing here checks it against existing rows, so whether a
    ''' repeated key fails is left to the table.
    ''' </summary>
    Public Shared Sub Insert( _
            ByVal guidPileReStrikeID As Guid, _
            ByVal strPileNumber As String, _
            ByVal guidLocationID As System.Nullable(Of Guid), _
            ByVal strRigPlantNumber As String, _
            ByVal strHammerDrop As String, _
            ByVal strTotalDropCount As String, _
            ByVal strReStrikeMovement As String, _
            ByVal strOperatorName As String, _
            ByVal dtOperationDate As System.Nullable(Of DateTime), _
            ByVal dtCreatedDate As System.Nullable(Of DateTime), _
            ByVal dtModifiedDate As System.Nullable(Of DateTime), _
            ByVal strZone As String, _
            ByVal blnIsActive As Boolean)

        ' This Sub binds the same thirteen parameters as the generated-key Function. The only
        ' difference is that @PileReStrikeID comes from the caller and no key is returned.
        Dim strSQL As String
        ' The key column is named in the INSERT list, so any default defined for PileReStrikeID on
        ' the table is never used by this statement. The value passed in is always the one
        ' written.
        strSQL = "INSERT INTO [PileReStrike] ([PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileReStrikeID, @PileNumber, @LocationID, @RigPlantNumber, @HammerDrop, @TotalDropCount, @ReStrikeMovement, @OperatorName, @OperationDate, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' No key is generated here, so a failed insert leaves nothing to discard. The caller still
        ' holds its key and can pass it again if the row was not written.
        Try
            Using scConnection As _
                    New SqlClient.SqlConnection( _
                    g_strConnectionString)
                ' The connection constructor and Open both run inside the Try. A malformed
                ' connection string or an unreachable server is therefore wrapped like any other
                ' failure instead of escaping as a raw exception.
                scConnection.Open()
                ' No CommandTimeout is set, so SqlCommand's default of 30 seconds applies. A
                ' timed-out insert surfaces through the same wrapped ApplicationException as any
                ' other server error.
                Using scCommand As _
                        New SqlClient.SqlCommand( _
                        strSQL, _
                        scConnection)
                    ' The caller's key goes in unchanged. This overload returns nothing, so the
                    ' caller already holds the only copy of the key.
                    scCommand.Parameters.Add( _
                            "@PileReStrikeID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            guidPileReStrikeID
                    ' A new command, and so a fresh parameter collection, is built on every call.
                    ' No parameter values carry over between calls or between overloads.
                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@PileNumber", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    ' In VB, Is Nothing on a Nullable(Of Guid) tests whether it has a value. A
                    ' Nullable holding any Guid goes to the Else branch and is written as that
                    ' Guid.
                    If guidLocationID Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@LocationID", _
                                SqlDbType.UniqueIdentifier).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@LocationID", _
                                SqlDbType.UniqueIdentifier).Value = _
                                guidLocationID
                    End If
                    If strRigPlantNumber Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@RigPlantNumber", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@RigPlantNumber", _
                                SqlDbType.NVarChar).Value = _
                                strRigPlantNumber
                    End If
                    If strHammerDrop Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@HammerDrop", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                    End If
                    If strTotalDropCount Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@TotalDropCount", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        ' As in the generated-key overload, the drop count travels as text.
                        ' Whether a non-numeric value is accepted is decided by the column when
                        ' ExecuteNonQuery runs.
                        scCommand.Parameters.Add( _
                                "@TotalDropCount", _
                                SqlDbType.NVarChar).Value = _
                                strTotalDropCount
                    End If
                    If strReStrikeMovement Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@ReStrikeMovement", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@ReStrikeMovement", _
                                SqlDbType.NVarChar).Value = _
                                strReStrikeMovement
                    End If
                    If strOperatorName Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@OperatorName", _
                                SqlDbType.NVarChar).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@OperatorName", _
                                SqlDbType.NVarChar).Value = _
                                strOperatorName
                    End If
                    If dtOperationDate Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@OperationDate", _
                                SqlDbType.DateTime).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@OperationDate", _
                                SqlDbType.DateTime).Value = _
                                dtOperationDate
                    End If
                    If dtCreatedDate Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@CreatedDate", _
                                SqlDbType.DateTime).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@CreatedDate", _
                                SqlDbType.DateTime).Value = _
                                dtCreatedDate
                    End If
                    ' A caller-supplied ModifiedDate earlier than CreatedDate is accepted here. No
                    ' date in this method is compared with another.
                    If dtModifiedDate Is Nothing Then
                        scCommand.Parameters.Add( _
                                "@ModifiedDate", _
                                SqlDbType.DateTime).Value = _
                                DBNull.Value
                    Else
                        scCommand.Parameters.Add( _
                                "@ModifiedDate", _
                                SqlDbType.DateTime).Value = _
                                dtModifiedDate
                    End If
                    scCommand.Parameters.Add( _
                            "@Zone", _
                            SqlDbType.NVarChar).Value = _
                            strZone
                    scCommand.Parameters.Add( _
                            "@IsActive", _
                            SqlDbType.Bit).Value = _
                            blnIsActive
                    ' If the table rejects the caller's key, the error is raised here and no part
                    ' of this row is written, because a single INSERT statement is atomic.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Throw with no operand rethrows the same exception object and keeps its original
            ' stack trace, which Throw ex would reset.
            Throw
        Catch ex As Exception
            ' ex.Message is copied into the new message, so server text such as a constraint name
            ' appears both in the wrapper's Message and in its InnerException.
            Throw New _
                ApplicationException( _
                "clsDBPileReStrike.Insert: Error inserting " & _
                "record to table ""PileReStrike"": " & _
                ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the caller's connection and returns a newly generated key. Ownership of the connection
    ''' stays with the caller throughout.
    ''' </summary>
    Public Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal strPileNumber As String, _
            ByVal guidLocationID As System.Nullable(Of Guid), _
            ByVal strRigPlantNumber As String, _
            ByVal strHammerDrop As String, _
            ByVal strTotalDropCount As String, _
            ByVal strReStrikeMovement As String, _
            ByVal strOperatorName As String, _
            ByVal dtOperationDate As System.Nullable(Of DateTime), _
            ByVal dtCreatedDate As System.Nullable(Of DateTime), _
            ByVal dtModifiedDate As System.Nullable(Of DateTime), _
            ByVal strZone As String, _
            ByVal blnIsActive As Boolean) As Guid

        ' Because the connection belongs to the caller, several inserts can share one open
        ' physical connection. With no transaction attached, each of them still commits on its
        ' own.
        Dim strSQL As String
        strSQL = "INSERT INTO [PileReStrike] ([PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileReStrikeID, @PileNumber, @LocationID, @RigPlantNumber, @HammerDrop, @TotalDropCount, @ReStrikeMovement, @OperatorName, @OperationDate, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' As in the first overload, the key exists before execution and is lost if the insert
        ' throws.
        Dim guidPileReStrikeID As Guid = Guid.NewGuid()
        ' The Try covers only the command. If scConnection is Nothing or closed, SqlClient throws
        ' InvalidOperationException at ExecuteNonQuery, and that exception is wrapped the same way
        ' as a server error.
        Try
            ' The command runs on the caller's connection, which must already be open, because
            ' nothing here opens, closes or disposes it. If that connection has a pending local
            ' transaction, SqlClient refuses to run a command with no transaction set, so callers
            ' inside a transaction must use the overload that takes one.
            Using scCommand As _
                   New SqlClient.SqlCommand( _
                   strSQL, _
                   scConnection)
                ' Guid.NewGuid keys are random rather than sequential, so they say nothing about
                ' insert order. GetReStrikeRecord sorts by the date columns, not by this key.
                scCommand.Parameters.Add( _
                        "@PileReStrikeID", _
                        SqlDbType.UniqueIdentifier).Value = _
                        guidPileReStrikeID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@PileNumber", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@PileNumber", _
                            SqlDbType.NVarChar).Value = _
                            strPileNumber
                End If
                If guidLocationID Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@LocationID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@LocationID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            guidLocationID
                End If
                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@RigPlantNumber", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@RigPlantNumber", _
                            SqlDbType.NVarChar).Value = _
                            strRigPlantNumber
                End If
                ' An empty HammerDrop is stored as empty text, not NULL. GetReStrikeRecord later
                ' returns it as an empty string rather than DBNull.
                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@HammerDrop", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@HammerDrop", _
                            SqlDbType.NVarChar).Value = _
                            strHammerDrop
                End If
                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@TotalDropCount", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@TotalDropCount", _
                            SqlDbType.NVarChar).Value = _
                            strTotalDropCount
                End If
                If strReStrikeMovement Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@ReStrikeMovement", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@ReStrikeMovement", _
                            SqlDbType.NVarChar).Value = _
                            strReStrikeMovement
                End If
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@OperatorName", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@OperatorName", _
                            SqlDbType.NVarChar).Value = _
                            strOperatorName
                End If
                ' A Nothing OperationDate stores NULL. SQL Server places NULL before all other
                ' values in ascending order, so such rows come first in GetReStrikeRecord.
                If dtOperationDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@OperationDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@OperationDate", _
                            SqlDbType.DateTime).Value = _
                            dtOperationDate
                End If
                ' The caller's clock, not the server's, supplies CreatedDate. Rows inserted
                ' through different machines can therefore be stamped on different clocks.
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@CreatedDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@CreatedDate", _
                            SqlDbType.DateTime).Value = _
                            dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@ModifiedDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@ModifiedDate", _
                            SqlDbType.DateTime).Value = _
                            dtModifiedDate
                End If
                scCommand.Parameters.Add( _
                        "@Zone", _
                        SqlDbType.NVarChar).Value = _
                        strZone
                scCommand.Parameters.Add( _
                        "@IsActive", _
                        SqlDbType.Bit).Value = _
                        blnIsActive
                ' On failure the exception leaves the Using block first, so the command is
                ' disposed. The caller's connection is not closed or disposed here, on success or
                ' on failure.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New _
                ApplicationException( _
                "clsDBPileReStrike.Insert: Error inserting " & _
                "record to table ""PileReStrike"": " & _
                ex.Message, ex)
        End Try

        ' Returned only after a successful execute. With no transaction set on the command, the
        ' caller cannot roll this row back.
        Return guidPileReStrikeID

    End Function

    ''' <summary>
    ''' Caller's connection and caller's key. This follows the connection rules of the other
    ''' connection overloads and writes the key unchecked, like the key-taking overload.
    ''' </summary>
    Public Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidPileReStrikeID As Guid, _
            ByVal strPileNumber As String, _
            ByVal guidLocationID As System.Nullable(Of Guid), _
            ByVal strRigPlantNumber As String, _
            ByVal strHammerDrop As String, _
            ByVal strTotalDropCount As String, _
            ByVal strReStrikeMovement As String, _
            ByVal strOperatorName As String, _
            ByVal dtOperationDate As System.Nullable(Of DateTime), _
            ByVal dtCreatedDate As System.Nullable(Of DateTime), _
            ByVal dtModifiedDate As System.Nullable(Of DateTime), _
            ByVal strZone As String, _
            ByVal blnIsActive As Boolean)

        ' With both the connection and the key coming from the caller, this overload does no setup
        ' of its own: it generates no key and does no Open or Close.
        Dim strSQL As String
        strSQL = "INSERT INTO [PileReStrike] ([PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileReStrikeID, @PileNumber, @LocationID, @RigPlantNumber, @HammerDrop, @TotalDropCount, @ReStrikeMovement, @OperatorName, @OperationDate, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' Nothing runs after the Try. A normal return from this Sub therefore means the single
        ' INSERT completed.
        Try
            ' Same preconditions as the other connection overloads: the connection is open and has
            ' no pending local transaction.
            Using scCommand As _
                   New SqlClient.SqlCommand( _
                   strSQL, _
                   scConnection)
                scCommand.Parameters.Add( _
                        "@PileReStrikeID", _
                        SqlDbType.UniqueIdentifier).Value = _
                        guidPileReStrikeID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@PileNumber", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@PileNumber", _
                            SqlDbType.NVarChar).Value = _
                            strPileNumber
                End If
                If guidLocationID Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@LocationID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@LocationID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            guidLocationID
                End If
                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@RigPlantNumber", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@RigPlantNumber", _
                            SqlDbType.NVarChar).Value = _
                            strRigPlantNumber
                End If
                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@HammerDrop", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@HammerDrop", _
                            SqlDbType.NVarChar).Value = _
                            strHammerDrop
                End If
                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@TotalDropCount", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@TotalDropCount", _
                            SqlDbType.NVarChar).Value = _
                            strTotalDropCount
                End If
                ' The field mapping in this overload mirrors the other four, so a row written here
                ' reads back through GetReStrikeRecord exactly like one from any other overload.
                If strReStrikeMovement Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@ReStrikeMovement", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@ReStrikeMovement", _
                            SqlDbType.NVarChar).Value = _
                            strReStrikeMovement
                End If
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@OperatorName", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@OperatorName", _
                            SqlDbType.NVarChar).Value = _
                            strOperatorName
                End If
                If dtOperationDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@OperationDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@OperationDate", _
                            SqlDbType.DateTime).Value = _
                            dtOperationDate
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@CreatedDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@CreatedDate", _
                            SqlDbType.DateTime).Value = _
                            dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@ModifiedDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@ModifiedDate", _
                            SqlDbType.DateTime).Value = _
                            dtModifiedDate
                End If
                ' Zone is bound as given, as in every other overload.
                scCommand.Parameters.Add( _
                        "@Zone", _
                        SqlDbType.NVarChar).Value = _
                        strZone
                scCommand.Parameters.Add( _
                        "@IsActive", _
                        SqlDbType.Bit).Value = _
                        blnIsActive
                ' A duplicate key, a closed connection and a pending local transaction all surface
                ' from this call. They reach the caller as the same ApplicationException and can
                ' be told apart only through InnerException.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New _
                ApplicationException( _
                "clsDBPileReStrike.Insert: Error inserting " & _
                "record to table ""PileReStrike"": " & _
                ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Enlists in the caller's transaction and generates its key like the first overload. The
    ''' connection is used as given and must already be open.
    ''' </summary>
    Public Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal strPileNumber As String, _
            ByVal guidLocationID As System.Nullable(Of Guid), _
            ByVal strRigPlantNumber As String, _
            ByVal strHammerDrop As String, _
            ByVal strTotalDropCount As String, _
            ByVal strReStrikeMovement As String, _
            ByVal strOperatorName As String, _
            ByVal dtOperationDate As System.Nullable(Of DateTime), _
            ByVal dtCreatedDate As System.Nullable(Of DateTime), _
            ByVal dtModifiedDate As System.Nullable(Of DateTime), _
            ByVal strZone As String, _
            ByVal blnIsActive As Boolean) As Guid

        ' This is the only overload that attaches a transaction, so it is the one whose insert can
        ' be undone together with the caller's other work on the same connection.
        Dim strSQL As String
        strSQL = "INSERT INTO [PileReStrike] ([PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileReStrikeID, @PileNumber, @LocationID, @RigPlantNumber, @HammerDrop, @TotalDropCount, @ReStrikeMovement, @OperatorName, @OperationDate, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' The key exists before the execute and is returned right after it. Within the same
        ' transaction, the caller can write other rows that refer to it before committing.
        Dim guidPileReStrikeID As Guid = Guid.NewGuid()
        ' If stTransaction is Nothing, the command has no transaction and behaves like the
        ' connection-only overload. That includes being refused on a connection that has a pending
        ' local transaction.
        Try
            ' The transaction must belong to scConnection, or SqlClient rejects the command.
            ' Commit and rollback stay with the caller, so the row written here disappears if the
            ' caller rolls back.
            Using scCommand As _
                   New SqlClient.SqlCommand( _
                   strSQL, _
                   scConnection, _
                   stTransaction)
                scCommand.Parameters.Add( _
                        "@PileReStrikeID", _
                        SqlDbType.UniqueIdentifier).Value = _
                        guidPileReStrikeID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@PileNumber", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@PileNumber", _
                            SqlDbType.NVarChar).Value = _
                            strPileNumber
                End If
                If guidLocationID Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@LocationID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@LocationID", _
                            SqlDbType.UniqueIdentifier).Value = _
                            guidLocationID
                End If
                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@RigPlantNumber", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@RigPlantNumber", _
                            SqlDbType.NVarChar).Value = _
                            strRigPlantNumber
                End If
                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@HammerDrop", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@HammerDrop", _
                            SqlDbType.NVarChar).Value = _
                            strHammerDrop
                End If
                ' Values bound inside the transaction follow the same Nothing-to-NULL rules as the
                ' other overloads. Only when the row becomes permanent depends on the caller.
                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@TotalDropCount", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@TotalDropCount", _
                            SqlDbType.NVarChar).Value = _
                            strTotalDropCount
                End If
                If strReStrikeMovement Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@ReStrikeMovement", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@ReStrikeMovement", _
                            SqlDbType.NVarChar).Value = _
                            strReStrikeMovement
                End If
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@OperatorName", _
                            SqlDbType.NVarChar).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@OperatorName", _
                            SqlDbType.NVarChar).Value = _
                            strOperatorName
                End If
                If dtOperationDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@OperationDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@OperationDate", _
                            SqlDbType.DateTime).Value = _
                            dtOperationDate
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@CreatedDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@CreatedDate", _
                            SqlDbType.DateTime).Value = _
                            dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add( _
                            "@ModifiedDate", _
                            SqlDbType.DateTime).Value = _
                            DBNull.Value
                Else
                    scCommand.Parameters.Add( _
                            "@ModifiedDate", _
                            SqlDbType.DateTime).Value = _
                            dtModifiedDate
                End If
                ' Zone is bound without a Nothing branch here as well.
                scCommand.Parameters.Add( _
                        "@Zone", _
                        SqlDbType.NVarChar).Value = _
                        strZone
                scCommand.Parameters.Add( _
                        "@IsActive", _
                        SqlDbType.Bit).Value = _
                        blnIsActive
                ' A failure here does not roll back the caller's transaction. The wrapper is
                ' thrown, and the caller decides whether to roll back or continue.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Callers that catch this in order to roll back must catch ApplicationException,
            ' because the SqlException only appears as its InnerException.
            Throw New _
                ApplicationException( _
                "clsDBPileReStrike.Insert: Error inserting " & _
                "record to table ""PileReStrike"": " & _
                ex.Message, ex)
        End Try

        ' The key is returned before the caller commits, so it names a stored row only once the
        ' caller's transaction commits.
        Return guidPileReStrikeID

    End Function

#End Region

#Region " Report Methods "

    ''' <summary>
    ''' Returns the active re-strikes of a pile, oldest first, so the last row is the latest one.
    ''' The set is returned as [Re-Strike Set], the name the history grid and the pile reports read.
    ''' </summary>
    Friend Shared Function GetReStrikeRecord(ByVal strPileNumber As String) As DataTable

        ' Nine columns are returned. LocationID, CreatedDate, ModifiedDate and IsActive are not
        ' among them, even though CreatedDate and IsActive are used by the query itself.
        Dim strSQL As String
        ' Rows are ordered by OperationDate, with CreatedDate breaking ties. For example, two
        ' re-strikes both dated 10:00 and created at 10:02 and 10:05 come back with the 10:02 row
        ' first. Rows with equal values in both columns have no fixed order. The hyphen and spaces
        ' in the alias require brackets, and readers must use the exact name.
        strSQL = "SELECT [PileReStrikeID], [PileNumber], [OperationDate], [ReStrikeMovement] AS [Re-Strike Set], " & _
            "[HammerDrop], [TotalDropCount], [RigPlantNumber], [OperatorName], [Zone] FROM [PileReStrike] " & _
            "WHERE [PileNumber] = @PileNumber AND [IsActive] = 1 ORDER BY [OperationDate], [CreatedDate]"

        ' The pile number is compared with = on the server, so the match follows the column's
        ' collation. Whether "p-1" matches "P-1" is decided there, not here.
        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                ' IsActive = 1 leaves out every row inserted with blnIsActive False, so only rows
                ' marked active by their insert appear.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    ' Fill opens the connection only if it is closed and otherwise leaves it as it
                    ' found it. Here it is already open, and it stays open until the outer Using
                    ' ends.
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The table is named PileReStrike rather than after the alias, so code
                        ' that looks it up by name in a DataSet uses that name.
                        Dim dtReStrike As New DataTable("PileReStrike")
                        ' When no row matches, Fill still adds the nine columns from the result
                        ' schema. The table comes back empty, not Nothing, so callers can bind it
                        ' without a null check.
                        daAdapter.Fill(dtReStrike)
                        ' Returning from inside the Using blocks still disposes the adapter, the
                        ' command and then the connection. The filled DataTable is disconnected
                        ' and stays usable after they are closed.
                        Return dtReStrike
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message names GetReStrikeRecord, so a read failure can be told apart from insert
            ' failures by its text. The underlying exception stays in InnerException.
            Throw New ApplicationException("clsDBPileReStrike.GetReStrikeRecord: Error retrieving data " & _
                "from table ""PileReStrike"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
