' Writes one existing row of the iPiler table, picked by its iPilerID key, through five overloads
' of Update. The overloads differ in who owns the connection: one opens and closes its own
' connection from g_strConnectionString, others run on an open connection the caller supplies, and
' one also enlists in the caller's transaction. They also differ in which columns are written: the
' long-signature forms overwrite all twenty data columns, mapping Nothing or an empty Nullable to
' SQL NULL, while the ParamArray forms build the SET list from the names of the SqlParameter
' objects passed in. Any failure comes back as an ApplicationException that wraps the original
' error, except a thread abort, which passes through unchanged.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDBiPiler
  
  
  
  ''' <summary>
  ''' Self-contained form: it opens its own connection, sends one UPDATE that assigns every data
  ''' column from the arguments, and closes the connection again. It cannot join a caller's
  ''' transaction. Use the ParamArray overload when only some columns should change, because here an
  ''' omitted value is written as NULL rather than left alone.
  ''' </summary>
  Public Shared Sub Update(ByVal guidiPilerID As Guid, ByVal strJobNumber As String, ByVal strJobName As String, ByVal strJobPosition As String, ByVal strMachineName As String, ByVal strHammerWeight As String, ByVal strPileNumber As String, ByVal dtStartTme As Nullable(Of DateTime), ByVal dtPilingTime As Nullable(Of DateTime), ByVal strLength As String, ByVal strDiameter As String, ByVal strManufacturer As String, ByVal strBlowXMLData As String, ByVal strComment As String, ByVal strBlowNro As String, ByVal strPileLevel As String, ByVal strLocCoordsX As String, ByVal strLocCoordsY As String, ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime), ByVal blnIsActive As Boolean)
    Try
      ' All twenty columns appear in the SET list, so each call replaces the whole row. For
      ' example, passing Nothing for strComment and no value for dtCreatedDate clears both Comment
      ' and CreatedDate in the stored row, even if the caller only meant to change JobName.
      Dim strSQLQuery As String = "UPDATE [iPiler] SET [JobNumber] = @JobNumber, [JobName] = @JobName, [JobPosition] = @JobPosition, [MachineName] = @MachineName, [HammerWeight] = @HammerWeight, [PileNumber] = @PileNumber, [StartTme] = @StartTme, [PilingTime] = @PilingTime, [Length] = @Length, [Diameter] = @Diameter, [Manufacturer] = @Manufacturer, [BlowXMLData] = @BlowXMLData, [Comment] = @Comment, [BlowNro] = @BlowNro, [PileLevel] = @PileLevel, [LocCoordsX] = @LocCoordsX, [LocCoordsY] = @LocCoordsY, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [IsActive] = @IsActive WHERE [iPilerID] = @iPilerID"
      ' A fresh connection is opened for each call, so the update commits on its own as soon as
      ' ExecuteNonQuery returns.
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQLQuery, scConnection)
          ' SqlClient binds parameters by name, so the order of the Add calls does not have to
          ' match the placeholders' order in the SQL text. The key goes in first only for
          ' readability.
          scCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = guidiPilerID
          ' Only Nothing becomes NULL. An empty string "" is stored as an empty string, so callers
          ' who want a cleared column must pass Nothing.
          If (strJobNumber Is Nothing) Then
            ' No size is given for NVarChar, so SqlClient sizes the parameter from the assigned
            ' value. Long text such as BlowXMLData is therefore not truncated on the client side.
            scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
          End If
          If (strJobName Is Nothing) Then
            scCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = strJobName
          End If
          If (strJobPosition Is Nothing) Then
            scCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = strJobPosition
          End If
          If (strMachineName Is Nothing) Then
            scCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = strMachineName
          End If
          If (strHammerWeight Is Nothing) Then
            scCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = strHammerWeight
          End If
          If (strPileNumber Is Nothing) Then
            scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
          End If
          ' A Nullable DateTime without a value is sent as NULL. A value outside the SQL datetime
          ' range, which starts in 1753, makes the command fail, and that failure is wrapped by
          ' the catch below.
          If (Not dtStartTme.HasValue) Then
            scCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = DBNull.Value
          Else
            ' Assigning a Nullable that has a value boxes the underlying DateTime, so the
            ' parameter receives a plain DateTime rather than the Nullable wrapper.
            scCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = dtStartTme
          End If
          If (Not dtPilingTime.HasValue) Then
            scCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = dtPilingTime
          End If
          If (strLength Is Nothing) Then
            scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
          End If
          If (strDiameter Is Nothing) Then
            scCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = strDiameter
          End If
          If (strManufacturer Is Nothing) Then
            scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
          End If
          ' The XML text is passed through as an ordinary NVarChar string. Nothing here parses or
          ' validates it.
          If (strBlowXMLData Is Nothing) Then
            scCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = strBlowXMLData
          End If
          If (strComment Is Nothing) Then
            scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
          End If
          If (strBlowNro Is Nothing) Then
            scCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = strBlowNro
          End If
          If (strPileLevel Is Nothing) Then
            scCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = strPileLevel
          End If
          If (strLocCoordsX Is Nothing) Then
            scCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = strLocCoordsX
          End If
          If (strLocCoordsY Is Nothing) Then
            scCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = strLocCoordsY
          End If
          ' CreatedDate is rewritten on every update, so callers must pass the row's original
          ' creation time to keep it.
          If (Not dtCreatedDate.HasValue) Then
            scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
          End If
          If (Not dtModifiedDate.HasValue) Then
            scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
          Else
            scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
          End If
          ' IsActive is a non-nullable Boolean sent as bit 1 or 0, so this column can never be set
          ' to NULL through this overload.
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
          ' The count of affected rows is discarded, so an iPilerID that matches no row completes
          ' silently and raises no error.
          scCommand.ExecuteNonQuery()
        End Using
        ' Close only runs on success. On an exception, leaving the Using block disposes the
        ' connection, which also closes it.
        scConnection.Close()
      End Using
    Catch exError As Threading.ThreadAbortException
      ' This clause comes before the general Exception clause because Catch clauses are tried in
      ' order. A thread abort is rethrown as is instead of being wrapped.
      Throw
    Catch exError As Exception
      ' The original exception is kept as InnerException, and its message is appended so the table
      ' and operation appear in logs.
      Throw New ApplicationException("clsDBiPiler.Update: Error updating record in table ""iPiler"": " & exError.Message, exError)
    End Try
  End Sub
  ''' <summary>Updates a record in the "iPiler" table in the database.</summary>
  ''' <param name="guidiPilerID">Corresponds to database field "iPilerID" of type "uniqueidentifier" in table "iPiler".</param>
  ''' <param name="aspParams">The values of the parameters correspond to the respective database fields in table "iPiler".</param>
  Public Shared Sub Update(ByVal guidiPilerID As Guid, ByVal ParamArray aspParams() As SqlParameter)
    ' Partial-update form: only the columns named by the given parameters are changed, and all
    ' other columns keep their stored values.
    Try
      ' Collects one "[Column] = @Column" assignment per parameter. These are joined into the SET
      ' clause below.
      Dim listFieldsSQL As New List(Of String)()
      ' The column name comes straight from each parameter's name, so every ParameterName must be
      ' "@" followed by an existing column name of iPiler.
      For Each oParam As SqlParameter In aspParams
        ' This throw is inside the Try, so it is caught below and rewrapped. The caller then sees
        ' the message "clsDBiPiler.Update: Error updating record in table "iPiler": Parameter name
        ' missing leading '@'. Parameter: Comment".
        If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
        ' TrimStart removes every leading "@", so "@Comment" yields "[Comment] = @Comment". The
        ' bracket quoting lets column names that clash with SQL keywords, such as Length, be used.
        listFieldsSQL.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
      Next
      ' With parameters @Comment and @IsActive, the text becomes "UPDATE [iPiler] SET [Comment] =
      ' @Comment, [IsActive] = @IsActive WHERE [iPilerID] = @iPilerID". With an empty aspParams,
      ' the SET clause is empty, the server rejects the statement, and the error is wrapped below.
      Dim strSQLQuery As String = "UPDATE [iPiler] SET " & String.Join(", ", listFieldsSQL.ToArray()) & " WHERE [iPilerID] = @iPilerID"
      Using scConnection As New SqlConnection(g_strConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQLQuery, scConnection)
          ' The key parameter is added separately from the caller's list. It feeds only the WHERE
          ' clause.
          scCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = guidiPilerID
          ' The caller's SqlParameter objects are attached as given, including their type and
          ' value. Unlike the long form, nothing maps Nothing to NULL here: a parameter whose
          ' Value is Nothing is treated by SqlClient as not supplied, so callers must set
          ' DBNull.Value to store NULL.
          scCommand.Parameters.AddRange(aspParams)
          ' As in the other overloads, the affected-row count is ignored, so a missing ID is not
          ' reported.
          scCommand.ExecuteNonQuery()
        End Using
        scConnection.Close()
      End Using
    Catch exError As Threading.ThreadAbortException
      Throw
    Catch exError As Exception
      Throw New ApplicationException("clsDBiPiler.Update: Error updating record in table ""iPiler"": " & exError.Message, exError)
    End Try
  End Sub
  
  
  
  ''' <summary>
  ''' Same full-row update as the first overload, but it runs on a connection the caller already
  ''' opened. This lets several calls share one connection without reopening it each time.
  ''' </summary>
  Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidiPilerID As Guid, ByVal strJobNumber As String, ByVal strJobName As String, ByVal strJobPosition As String, ByVal strMachineName As String, ByVal strHammerWeight As String, ByVal strPileNumber As String, ByVal dtStartTme As Nullable(Of DateTime), ByVal dtPilingTime As Nullable(Of DateTime), ByVal strLength As String, ByVal strDiameter As String, ByVal strManufacturer As String, ByVal strBlowXMLData As String, ByVal strComment As String, ByVal strBlowNro As String, ByVal strPileLevel As String, ByVal strLocCoordsX As String, ByVal strLocCoordsY As String, ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime), ByVal blnIsActive As Boolean)
    Try
      Dim strSQLQuery As String = "UPDATE [iPiler] SET [JobNumber] = @JobNumber, [JobName] = @JobName, [JobPosition] = @JobPosition, [MachineName] = @MachineName, [HammerWeight] = @HammerWeight, [PileNumber] = @PileNumber, [StartTme] = @StartTme, [PilingTime] = @PilingTime, [Length] = @Length, [Diameter] = @Diameter, [Manufacturer] = @Manufacturer, [BlowXMLData] = @BlowXMLData, [Comment] = @Comment, [BlowNro] = @BlowNro, [PileLevel] = @PileLevel, [LocCoordsX] = @LocCoordsX, [LocCoordsY] = @LocCoordsY, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [IsActive] = @IsActive WHERE [iPilerID] = @iPilerID"
      ' The connection is neither opened nor closed here, so ownership stays with the caller. If
      ' that connection has a pending local transaction, SqlClient refuses a command without a
      ' Transaction set, so use the transaction overload in that case.
      Using scCommand As New SqlCommand(strSQLQuery, scConnection)
        ' Parameters are bound by name, exactly as in the self-contained overload above.
        scCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = guidiPilerID
        If (strJobNumber Is Nothing) Then
          scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
        End If
        If (strJobName Is Nothing) Then
          scCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = strJobName
        End If
        If (strJobPosition Is Nothing) Then
          scCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = strJobPosition
        End If
        If (strMachineName Is Nothing) Then
          scCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = strMachineName
        End If
        If (strHammerWeight Is Nothing) Then
          scCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = strHammerWeight
        End If
        If (strPileNumber Is Nothing) Then
          scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
        End If
        ' Same NULL mapping for dates: an empty Nullable becomes NULL, and a value before the SQL
        ' datetime range fails at execution.
        If (Not dtStartTme.HasValue) Then
          scCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = dtStartTme
        End If
        If (Not dtPilingTime.HasValue) Then
          scCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = dtPilingTime
        End If
        If (strLength Is Nothing) Then
          scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
        End If
        If (strDiameter Is Nothing) Then
          scCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = strDiameter
        End If
        If (strManufacturer Is Nothing) Then
          scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
        End If
        If (strBlowXMLData Is Nothing) Then
          scCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = strBlowXMLData
        End If
        If (strComment Is Nothing) Then
          scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
        End If
        If (strBlowNro Is Nothing) Then
          scCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = strBlowNro
        End If
        If (strPileLevel Is Nothing) Then
          scCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = strPileLevel
        End If
        If (strLocCoordsX Is Nothing) Then
          scCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = strLocCoordsX
        End If
        If (strLocCoordsY Is Nothing) Then
          scCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = strLocCoordsY
        End If
        If (Not dtCreatedDate.HasValue) Then
          scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
        End If
        If (Not dtModifiedDate.HasValue) Then
          scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
        End If
        ' The Boolean is sent as bit. It has no NULL case.
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        ' The connection is left open after the update so the caller can keep using it.
        scCommand.ExecuteNonQuery()
      End Using
    Catch exError As Threading.ThreadAbortException
      ' The thread abort passes through before the general handler can wrap it.
      Throw
    Catch exError As Exception
      ' The wrapped error carries the original as InnerException. The caller's connection is left
      ' in whatever state the failure produced.
      Throw New ApplicationException("clsDBiPiler.Update: Error updating record in table ""iPiler"": " & exError.Message, exError)
    End Try
  End Sub
  ''' <summary>Updates a record in the "iPiler" table in the database.</summary>
  ''' <param name="scConnection">A connection to the database that must already be open.</param>
  ''' <param name="guidiPilerID">Corresponds to database field "iPilerID" of type "uniqueidentifier" in table "iPiler".</param>
  ''' <param name="aspParams">The values of the parameters correspond to the respective database fields in table "iPiler".</param>
  Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidiPilerID As Guid, ByVal ParamArray aspParams() As SqlParameter)
    ' Partial-update form on a caller-owned, already open connection. It builds the SET list
    ' exactly as the self-contained ParamArray overload does.
    Try
      Dim listFieldsSQL As New List(Of String)()
      For Each oParam As SqlParameter In aspParams
        ' A missing "@" prefix is reported through the same wrapping catch, so it arrives as an
        ' ApplicationException.
        If Not oParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
        ' Each parameter name, with its leading "@" characters removed, is used as the bracketed
        ' column name.
        listFieldsSQL.Add("[" & oParam.ParameterName.TrimStart("@"c) & "] = " & oParam.ParameterName)
      Next
      ' Only the listed columns change. If aspParams is empty, the statement has no assignments
      ' and fails on the server.
      Dim strSQLQuery As String = "UPDATE [iPiler] SET " & String.Join(", ", listFieldsSQL.ToArray()) & " WHERE [iPilerID] = @iPilerID"
      Using scCommand As New SqlCommand(strSQLQuery, scConnection)
        scCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = guidiPilerID
        ' Caller parameters are attached as-is, so a NULL must be supplied as DBNull.Value, not
        ' Nothing.
        scCommand.Parameters.AddRange(aspParams)
        ' Runs on the caller's connection without any transaction, and the row count is not
        ' checked.
        scCommand.ExecuteNonQuery()
      End Using
    Catch exError As Threading.ThreadAbortException
      Throw
    Catch exError As Exception
      Throw New ApplicationException("clsDBiPiler.Update: Error updating record in table ""iPiler"": " & exError.Message, exError)
    End Try
  End Sub
  
  ''' <summary>
  ''' Full-row update enlisted in the caller's transaction: the change becomes permanent only when
  ''' the caller commits, and disappears on rollback. The connection must be the one the transaction
  ''' was started on, and it must be open.
  ''' </summary>
  Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidiPilerID As Guid, ByVal strJobNumber As String, ByVal strJobName As String, ByVal strJobPosition As String, ByVal strMachineName As String, ByVal strHammerWeight As String, ByVal strPileNumber As String, ByVal dtStartTme As Nullable(Of DateTime), ByVal dtPilingTime As Nullable(Of DateTime), ByVal strLength As String, ByVal strDiameter As String, ByVal strManufacturer As String, ByVal strBlowXMLData As String, ByVal strComment As String, ByVal strBlowNro As String, ByVal strPileLevel As String, ByVal strLocCoordsX As String, ByVal strLocCoordsY As String, ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime), ByVal blnIsActive As Boolean)
    Try
      Dim strSQLQuery As String = "UPDATE [iPiler] SET [JobNumber] = @JobNumber, [JobName] = @JobName, [JobPosition] = @JobPosition, [MachineName] = @MachineName, [HammerWeight] = @HammerWeight, [PileNumber] = @PileNumber, [StartTme] = @StartTme, [PilingTime] = @PilingTime, [Length] = @Length, [Diameter] = @Diameter, [Manufacturer] = @Manufacturer, [BlowXMLData] = @BlowXMLData, [Comment] = @Comment, [BlowNro] = @BlowNro, [PileLevel] = @PileLevel, [LocCoordsX] = @LocCoordsX, [LocCoordsY] = @LocCoordsY, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [IsActive] = @IsActive WHERE [iPilerID] = @iPilerID"
      ' The three-argument constructor sets Command.Transaction. SqlClient needs this whenever the
      ' connection has a pending local transaction.
      Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
        ' The key is bound by name, just like the other parameters.
        scCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = guidiPilerID
        If (strJobNumber Is Nothing) Then
          scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
        End If
        If (strJobName Is Nothing) Then
          scCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = strJobName
        End If
        If (strJobPosition Is Nothing) Then
          scCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = strJobPosition
        End If
        If (strMachineName Is Nothing) Then
          scCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = strMachineName
        End If
        If (strHammerWeight Is Nothing) Then
          scCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = strHammerWeight
        End If
        If (strPileNumber Is Nothing) Then
          scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
        End If
        ' Start time: an empty Nullable is written as NULL, and a present value must fall in the
        ' SQL datetime range.
        If (Not dtStartTme.HasValue) Then
          scCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = dtStartTme
        End If
        If (Not dtPilingTime.HasValue) Then
          scCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = dtPilingTime
        End If
        If (strLength Is Nothing) Then
          scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
        End If
        If (strDiameter Is Nothing) Then
          scCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = strDiameter
        End If
        If (strManufacturer Is Nothing) Then
          scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
        End If
        If (strBlowXMLData Is Nothing) Then
          scCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = strBlowXMLData
        End If
        If (strComment Is Nothing) Then
          scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
        End If
        If (strBlowNro Is Nothing) Then
          scCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = strBlowNro
        End If
        If (strPileLevel Is Nothing) Then
          scCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = strPileLevel
        End If
        If (strLocCoordsX Is Nothing) Then
          scCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = strLocCoordsX
        End If
        If (strLocCoordsY Is Nothing) Then
          scCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = strLocCoordsY
        End If
        ' As in the other long-form overloads, CreatedDate is always overwritten, so the original
        ' value must be passed in to preserve it.
        If (Not dtCreatedDate.HasValue) Then
          scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
        End If
        If (Not dtModifiedDate.HasValue) Then
          scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
        Else
          scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
        End If
        ' IsActive is sent as a non-nullable bit.
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        ' The statement runs inside the transaction, so other sessions may not see the new values
        ' until the caller commits.
        scCommand.ExecuteNonQuery()
      End Using
    Catch exError As Threading.ThreadAbortException
      ' A thread abort is rethrown unwrapped. The transaction is left for the caller to handle.
      Throw
    Catch exError As Exception
      ' Errors are only wrapped here; nothing is rolled back. Committing or rolling back the
      ' transaction after a failure remains the caller's job.
      Throw New ApplicationException("clsDBiPiler.Update: Error updating record in table ""iPiler"": " & exError.Message, exError)
    End Try
  End Sub
End Class
