' Reads and writes rows of the iPiler table in SQL Server through ADO.NET, using only
' parameterized commands, shared methods and no state kept between calls. Three Insert overloads
' write one full row: two open their own connection from g_strConnectionString, and one runs on a
' connection the caller already has open. Two of them create the row key on the client and return
' it, and the other takes the key from the caller. The select methods return the rows as a filled
' table, filtered by caller-supplied parameters, by one pile, or by pile-area patterns. Every
' method wraps a failure in an ApplicationException that names the method and keeps the original
' as InnerException, but lets ThreadAbortException pass through unchanged.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBiPiler


#Region "Insert"

    ''' <summary>
    ''' Inserts a record into the iPiler table
    ''' </summary>
    ''' <returns>The iPilerID of the newly inserted record.</returns>
    Public Shared Function Insert(ByVal strJobNumber As System.String, _
        ByVal strJobName As System.String, _
        ByVal strJobPosition As System.String, _
        ByVal strMachineName As System.String, _
        ByVal strHammerWeight As System.String, _
        ByVal strPileNumber As System.String, _
        ByVal dtStartTme As System.Nullable(Of System.DateTime), _
        ByVal dtPilingTime As System.Nullable(Of System.DateTime), _
        ByVal strLength As System.String, _
        ByVal strDiameter As System.String, _
        ByVal strManufacturer As System.String, _
        ByVal strBlowXMLData As System.String, _
        ByVal strComment As System.String, _
        ByVal strBlowNro As System.String, _
        ByVal strPileLevel As System.String, _
        ByVal strLocCoordsX As System.String, _
        ByVal strLocCoordsY As System.String, _
        ByVal dtCreatedDate As System.Nullable(Of System.DateTime), _
        ByVal dtModifiedDate As System.Nullable(Of System.DateTime), _
        ByVal blnIsActive As System.Boolean) As System.Guid

        ' Builds a fixed INSERT naming all 21 columns, so the statement never depends on column
        ' defaults, then binds one typed parameter per column and runs it once on a private
        ' connection. A Nothing string or a Nullable date without a value becomes a database NULL,
        ' and any other value is written exactly as given.
        Dim strSQL As String
        strSQL = "INSERT INTO [iPiler] ([iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive]) VALUES (@iPilerID, @JobNumber, @JobName, @JobPosition, @MachineName, @HammerWeight, @PileNumber, @StartTme, @PilingTime, @Length, @Diameter, @Manufacturer, @BlowXMLData, @Comment, @BlowNro, @PileLevel, @LocCoordsX, @LocCoordsY, @CreatedDate, @ModifiedDate, @IsActive)"

        Dim newGUID As System.Guid

        Try

            ' The key is created on the client before any connection is opened, so the caller gets
            ' the id without reading it back from the database. If the insert later fails, the
            ' exception escapes and this value is never returned.
            newGUID = System.Guid.NewGuid()

            ' Each call opens and disposes its own connection, so this overload can't join an
            ' outer transaction. The three-argument-connection overload below is used for that.
            Using SQLConnection As New SqlConnection(g_strConnectionString)
                SQLConnection.Open()

                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' The key goes in as UniqueIdentifier, the only parameter here that has no
                    ' Nothing check, because a Guid is a value type and always has a value.
                    SQLCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = newGUID


                    ' Only Nothing maps to NULL. An empty string is stored as an empty string, so
                    ' callers who want NULL must pass Nothing. No size is given for NVarChar, so
                    ' ADO.NET derives it from the length of the value.
                    If strJobNumber Is Nothing Then
                        SQLCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                    End If

                    If strJobName Is Nothing Then
                        SQLCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = strJobName
                    End If

                    If strJobPosition Is Nothing Then
                        SQLCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = strJobPosition
                    End If

                    If strMachineName Is Nothing Then
                        SQLCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = strMachineName
                    End If

                    If strHammerWeight Is Nothing Then
                        SQLCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = strHammerWeight
                    End If

                    If strPileNumber Is Nothing Then
                        SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    ' Dates are checked with HasValue and sent as SQL DateTime, whose range begins
                    ' in the year 1753. A value such as DateTime.MinValue fails when the command
                    ' runs and ends up wrapped in the ApplicationException below.
                    If Not dtStartTme.HasValue Then
                        SQLCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = dtStartTme
                    End If

                    If Not dtPilingTime.HasValue Then
                        SQLCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = dtPilingTime
                    End If

                    If strLength Is Nothing Then
                        SQLCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    End If

                    If strDiameter Is Nothing Then
                        SQLCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = strDiameter
                    End If

                    If strManufacturer Is Nothing Then
                        SQLCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                    End If

                    ' The blow data is bound as plain NVarChar text and is not parsed or checked
                    ' for well-formed XML here. Any string, even a malformed one, is stored as
                    ' given.
                    If strBlowXMLData Is Nothing Then
                        SQLCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = strBlowXMLData
                    End If

                    If strComment Is Nothing Then
                        SQLCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If

                    If strBlowNro Is Nothing Then
                        SQLCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = strBlowNro
                    End If

                    If strPileLevel Is Nothing Then
                        SQLCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = strPileLevel
                    End If

                    If strLocCoordsX Is Nothing Then
                        SQLCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = strLocCoordsX
                    End If

                    If strLocCoordsY Is Nothing Then
                        SQLCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = strLocCoordsY
                    End If

                    If Not dtCreatedDate.HasValue Then
                        SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If Not dtModifiedDate.HasValue Then
                        SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' True is stored as 1 and False as 0. The two Friend queries below read only
                    ' rows with IsActive = 1, so a row inserted with False is seen only through
                    ' GetDataTable.
                    SQLCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' The insert runs as a single statement, so the row is either written whole or
                    ' not at all. A constraint or type error from the server surfaces here as a
                    ' SqlException.
                    SQLCommand.ExecuteNonQuery()

                End Using
                SQLConnection.Close()
            End Using

        Catch tae As System.Threading.ThreadAbortException
            ' Caught separately so that a thread abort is not wrapped in an ApplicationException.
            ' The runtime raises it again at the end of the catch in any case.
            Throw
        Catch Ex As Exception
            ' Every other failure, including connection and constraint errors, becomes one
            ' ApplicationException whose message starts with the method and table name. The
            ' original exception stays available as InnerException.
            Throw New System.ApplicationException("clsDBiPiler.Insert: Error inserting record to table ""iPiler"": " & Ex.Message, Ex)
        End Try

        ' This line is reached only after ExecuteNonQuery has succeeded, so the returned Guid
        ' always identifies a row that was written.
        Return newGUID


    End Function

    ''' <summary>
    ''' Inserts a record into the iPiler table
    ''' </summary>
    Public Shared Sub Insert(ByVal guidiPilerID As System.Guid, _
        ByVal strJobNumber As System.String, _
        ByVal strJobName As System.String, _
        ByVal strJobPosition As System.String, _
        ByVal strMachineName As System.String, _
        ByVal strHammerWeight As System.String, _
        ByVal strPileNumber As System.String, _
        ByVal dtStartTme As System.Nullable(Of System.DateTime), _
        ByVal dtPilingTime As System.Nullable(Of System.DateTime), _
        ByVal strLength As System.String, _
        ByVal strDiameter As System.String, _
        ByVal strManufacturer As System.String, _
        ByVal strBlowXMLData As System.String, _
        ByVal strComment As System.String, _
        ByVal strBlowNro As System.String, _
        ByVal strPileLevel As System.String, _
        ByVal strLocCoordsX As System.String, _
        ByVal strLocCoordsY As System.String, _
        ByVal dtCreatedDate As System.Nullable(Of System.DateTime), _
        ByVal dtModifiedDate As System.Nullable(Of System.DateTime), _
        ByVal blnIsActive As System.Boolean)

        ' Same statement and parameter mapping as the overload above, except that the key comes
        ' from the caller and nothing is returned. This suits rows whose id has to be known before
        ' the insert, for example when it is shared with other data.
        Dim strSQL As String
        strSQL = "INSERT INTO [iPiler] ([iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive]) VALUES (@iPilerID, @JobNumber, @JobName, @JobPosition, @MachineName, @HammerWeight, @PileNumber, @StartTme, @PilingTime, @Length, @Diameter, @Manufacturer, @BlowXMLData, @Comment, @BlowNro, @PileLevel, @LocCoordsX, @LocCoordsY, @CreatedDate, @ModifiedDate, @IsActive)"

        Try

            Using SQLConnection As New SqlConnection(g_strConnectionString)
                SQLConnection.Open()

                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' The caller's id is bound as it is, with no check for an existing row.
                    ' Whether a repeated id is rejected depends on the table's constraints, and
                    ' any rejection arrives as a wrapped exception.
                    SQLCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = guidiPilerID


                    If strJobNumber Is Nothing Then
                        SQLCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                    End If

                    If strJobName Is Nothing Then
                        SQLCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = strJobName
                    End If

                    If strJobPosition Is Nothing Then
                        SQLCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = strJobPosition
                    End If

                    If strMachineName Is Nothing Then
                        SQLCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = strMachineName
                    End If

                    If strHammerWeight Is Nothing Then
                        SQLCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = strHammerWeight
                    End If

                    If strPileNumber Is Nothing Then
                        SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    ' Same rule as the other date parameters: a Nullable without a value becomes
                    ' NULL, and a value outside SQL DateTime's range makes the whole insert fail.
                    If Not dtStartTme.HasValue Then
                        SQLCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = dtStartTme
                    End If

                    If Not dtPilingTime.HasValue Then
                        SQLCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = dtPilingTime
                    End If

                    If strLength Is Nothing Then
                        SQLCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    End If

                    If strDiameter Is Nothing Then
                        SQLCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = strDiameter
                    End If

                    If strManufacturer Is Nothing Then
                        SQLCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                    End If

                    If strBlowXMLData Is Nothing Then
                        SQLCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = strBlowXMLData
                    End If

                    If strComment Is Nothing Then
                        SQLCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If

                    If strBlowNro Is Nothing Then
                        SQLCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = strBlowNro
                    End If

                    If strPileLevel Is Nothing Then
                        SQLCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = strPileLevel
                    End If

                    If strLocCoordsX Is Nothing Then
                        SQLCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = strLocCoordsX
                    End If

                    If strLocCoordsY Is Nothing Then
                        SQLCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = strLocCoordsY
                    End If

                    If Not dtCreatedDate.HasValue Then
                        SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If Not dtModifiedDate.HasValue Then
                        SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' Stored as a Bit, which decides whether GetAllIPilersPerPileNo and
                    ' GetIPilersPerPileArea can see the row.
                    SQLCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' Nothing is read back after the insert. A caller that needs the stored row
                    ' has to select it by the id it passed in.
                    SQLCommand.ExecuteNonQuery()

                End Using
                SQLConnection.Close()
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' The message text is identical in all three Insert overloads, so it does not say
            ' which overload failed. The stack trace of the InnerException does.
            Throw New System.ApplicationException("clsDBiPiler.Insert: Error inserting record to table ""iPiler"": " & Ex.Message, Ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record into the iPiler table
    ''' </summary>
    ''' <returns>The iPilerID of the newly inserted record.</returns>
    ''' <remarks>Alternative version of this method which takes 
    ''' as one of its arguments, a System.Data.SqlClient.SqlConnection
    ''' object that already points to an open database.
    ''' This is useful within a transaction.</remarks>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, _
            ByVal strJobNumber As System.String, _
            ByVal strJobName As System.String, _
            ByVal strJobPosition As System.String, _
            ByVal strMachineName As System.String, _
            ByVal strHammerWeight As System.String, _
            ByVal strPileNumber As System.String, _
            ByVal dtStartTme As System.Nullable(Of System.DateTime), _
            ByVal dtPilingTime As System.Nullable(Of System.DateTime), _
            ByVal strLength As System.String, _
            ByVal strDiameter As System.String, _
            ByVal strManufacturer As System.String, _
            ByVal strBlowXMLData As System.String, _
            ByVal strComment As System.String, _
            ByVal strBlowNro As System.String, _
            ByVal strPileLevel As System.String, _
            ByVal strLocCoordsX As System.String, _
            ByVal strLocCoordsY As System.String, _
            ByVal dtCreatedDate As System.Nullable(Of System.DateTime), _
            ByVal dtModifiedDate As System.Nullable(Of System.DateTime), _
            ByVal blnIsActive As System.Boolean) As System.Guid

        ' Connection-sharing version. It creates its own Guid key like the first overload, but
        ' runs the INSERT on scConnection, so it can be one step in a longer unit of work the
        ' caller controls.
        Dim strSQL As String
        strSQL = "INSERT INTO [iPiler] ([iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive]) VALUES (@iPilerID, @JobNumber, @JobName, @JobPosition, @MachineName, @HammerWeight, @PileNumber, @StartTme, @PilingTime, @Length, @Diameter, @Manufacturer, @BlowXMLData, @Comment, @BlowNro, @PileLevel, @LocCoordsX, @LocCoordsY, @CreatedDate, @ModifiedDate, @IsActive)"

        Dim newGUID As System.Guid

        Try

            ' The key is created before the command is built, so it is already set when the
            ' parameter is bound. On failure it is discarded along with the exception.
            newGUID = System.Guid.NewGuid()

            ' The caller owns scConnection, which must already be open or ExecuteNonQuery throws.
            ' Only the command is disposed here, so the connection is left open, neither closed
            ' nor disposed, for the caller's following steps.
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.Add("@iPilerID", SqlDbType.UniqueIdentifier).Value = newGUID


                If strJobNumber Is Nothing Then
                    SQLCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                End If

                If strJobName Is Nothing Then
                    SQLCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@JobName", SqlDbType.NVarChar).Value = strJobName
                End If

                If strJobPosition Is Nothing Then
                    SQLCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = strJobPosition
                End If

                If strMachineName Is Nothing Then
                    SQLCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@MachineName", SqlDbType.NVarChar).Value = strMachineName
                End If

                If strHammerWeight Is Nothing Then
                    SQLCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@HammerWeight", SqlDbType.NVarChar).Value = strHammerWeight
                End If

                If strPileNumber Is Nothing Then
                    SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' Null handling for dates matches the other overloads, so switching between
                ' overloads does not change what is stored.
                If Not dtStartTme.HasValue Then
                    SQLCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@StartTme", SqlDbType.DateTime).Value = dtStartTme
                End If

                If Not dtPilingTime.HasValue Then
                    SQLCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@PilingTime", SqlDbType.DateTime).Value = dtPilingTime
                End If

                If strLength Is Nothing Then
                    SQLCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If

                If strDiameter Is Nothing Then
                    SQLCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@Diameter", SqlDbType.NVarChar).Value = strDiameter
                End If

                If strManufacturer Is Nothing Then
                    SQLCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@Manufacturer", SqlDbType.NVarChar).Value = strManufacturer
                End If

                If strBlowXMLData Is Nothing Then
                    SQLCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@BlowXMLData", SqlDbType.NVarChar).Value = strBlowXMLData
                End If

                If strComment Is Nothing Then
                    SQLCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If

                If strBlowNro Is Nothing Then
                    SQLCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@BlowNro", SqlDbType.NVarChar).Value = strBlowNro
                End If

                If strPileLevel Is Nothing Then
                    SQLCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@PileLevel", SqlDbType.NVarChar).Value = strPileLevel
                End If

                If strLocCoordsX Is Nothing Then
                    SQLCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@LocCoordsX", SqlDbType.NVarChar).Value = strLocCoordsX
                End If

                If strLocCoordsY Is Nothing Then
                    SQLCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@LocCoordsY", SqlDbType.NVarChar).Value = strLocCoordsY
                End If

                If Not dtCreatedDate.HasValue Then
                    SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not dtModifiedDate.HasValue Then
                    SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                SQLCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Any error here goes to the wrapper below, and the caller's connection stays open
                ' for the caller to roll back or go on.
                SQLCommand.ExecuteNonQuery()

            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' The wrapped exception carries the same message prefix as the self-connecting
            ' overloads.
            Throw New System.ApplicationException("clsDBiPiler.Insert: Error inserting record to table ""iPiler"": " & Ex.Message, Ex)
        End Try

        ' The returned Guid is the key of the row just written on the caller's connection.
        Return newGUID


    End Function

#End Region

#Region "Select"

    ''' <summary>
    ''' Gets the iPiler records matching every supplied parameter, each named "@" + column.
    ''' </summary>
    ''' <returns>A filled <see cref="clsDtiPiler"/>; all records when no parameter is given.</returns>
    Public Overloads Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtiPiler

        ' Starts from an unfiltered SELECT of all 21 columns. A WHERE clause is appended only when
        ' at least one parameter is given.
        Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
        Dim lstWhere As New List(Of String)

        Try
            ' Each parameter name doubles as its column name. "@JobNumber" produces the condition
            ' "[JobNumber] = @JobNumber", so a name that matches no column fails on the server as
            ' an invalid column.
            For Each spParam As SqlParameter In aspParams
                ' Because this check runs inside the Try, the exception it throws is caught below
                ' and reaches the caller wrapped in a second ApplicationException with the
                ' GetDataTable prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends, and square brackets quote the result as a
                ' column name. Only names are placed in the SQL text, while values stay in the
                ' parameters.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions are joined with AND. The parameters @JobNumber and @PileNumber give
            ' "WHERE [JobNumber] = @JobNumber AND [PileNumber] = @PileNumber". With no parameters
            ' there is no WHERE, and every row, active or not, is returned.
            If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using SQLConnection As New SqlConnection(g_strConnectionString)
                SQLConnection.Open()

                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' The caller's SqlParameter objects are attached to this command's collection,
                    ' and ADO.NET allows a parameter in only one collection at a time. A parameter
                    ' whose value is DBNull matches no row, because "=" with NULL is never true in
                    ' SQL.
                    SQLCommand.Parameters.AddRange(aspParams)

                    Using daAdapter As New SqlDataAdapter(SQLCommand)
                        Dim dtiPilerDT As New clsDtiPiler
                        ' Fill creates the rows of a new table for each call. The connection is
                        ' already open, so Fill leaves it open, and the Using blocks dispose
                        ' everything on return.
                        daAdapter.Fill(dtiPilerDT)
                        Return dtiPilerDT
                    End Using
                End Using
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' Server errors, bad column names and the leading-'@' check all arrive here and are
            ' rethrown with the GetDataTable prefix.
            Throw New System.ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table ""iPiler"": " & Ex.Message, Ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets the active iPiler records of one pile in one pile area (the iPiler job position), in
    ''' the order they were driven.
    ''' </summary>
    Friend Shared Function GetAllIPilersPerPileNo(ByVal strPileArea As String, ByVal strPileNumber As String) As DataTable

        ' Returns only the eight columns needed to show a pile's driving history, not the full
        ' row. Only active rows are read. The sort by StartTme, then CreatedDate, keeps the
        ' records in driving order, and rows without a StartTme come first because SQL Server
        ' sorts NULL lowest in ascending order.
        Dim strSQL As String = "SELECT [iPilerID], [JobPosition], [PileNumber], [StartTme], [PilingTime], [BlowXMLData], [BlowNro], [CreatedDate] " & _
            "FROM [iPiler] WHERE [IsActive] = 1 AND [JobPosition] = @JobPosition AND [PileNumber] = @PileNumber ORDER BY [StartTme], [CreatedDate]"

        Try
            Using SQLConnection As New SqlConnection(g_strConnectionString)
                SQLConnection.Open()

                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' The pile area is matched exactly against JobPosition here, with no LIKE
                    ' patterns.
                    SQLCommand.Parameters.Add("@JobPosition", SqlDbType.NVarChar).Value = strPileArea
                    SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber

                    Using daAdapter As New SqlDataAdapter(SQLCommand)
                        ' A plain DataTable named "iPiler" is built, holding just the selected
                        ' columns. No rows give an empty table with those columns, not Nothing.
                        Dim dtiPiler As New DataTable("iPiler")
                        daAdapter.Fill(dtiPiler)
                        Return dtiPiler
                    End Using
                End Using
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' Wraps failures with this method's name so they can be told apart from those of the
            ' other selects.
            Throw New System.ApplicationException("clsDBiPiler.GetAllIPilersPerPileNo: Error retrieving data from table ""iPiler"": " & Ex.Message, Ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets the active iPiler records whose pile area (job position) is LIKE one of the given
    ''' patterns, or of every area when blnAllAreas is True. The latest record of each pile comes
    ''' first.
    ''' </summary>
    Friend Shared Function GetIPilersPerPileArea(ByVal astrPileAreas() As String, ByVal blnAllAreas As Boolean) As DataTable

        ' Starts with the same eight-column, active-only SELECT as GetAllIPilersPerPileNo, then
        ' adds an area filter unless every area is wanted.
        Dim strSQL As String = "SELECT [iPilerID], [JobPosition], [PileNumber], [StartTme], [PilingTime], [BlowXMLData], [BlowNro], [CreatedDate] FROM [iPiler] WHERE [IsActive] = 1"
        Dim lstAreas As New List(Of String)

        Try
            ' When blnAllAreas is True the array is never read, so it may be Nothing. When it is
            ' False, a Nothing array fails on Length and is reported through the wrapper below.
            If Not blnAllAreas Then
                ' One numbered placeholder is made per pattern. For two areas the filter is
                ' "[JobPosition] LIKE @PileArea0 OR [JobPosition] LIKE @PileArea1". Patterns go to
                ' LIKE unchanged, so callers add % or _ wildcards themselves, and a pattern
                ' without wildcards matches only that exact area.
                For i As Integer = 0 To astrPileAreas.Length - 1
                    lstAreas.Add("[JobPosition] LIKE @PileArea" & i)
                Next
                ' No area and not all areas: nothing matches.
                If lstAreas.Count = 0 Then lstAreas.Add("1 = 0")
                ' The parentheses keep the OR alternatives inside the IsActive condition. Because
                ' AND binds tighter than OR, without them an inactive row matching any area after
                ' the first would be returned.
                strSQL &= " AND (" & Join(lstAreas.ToArray, " OR ") & ")"
            End If
            ' Rows of a pile are grouped together with the latest StartTme first. A row with no
            ' StartTme sorts last in its pile under DESC in SQL Server.
            strSQL &= " ORDER BY [PileNumber], [StartTme] DESC"

            Using SQLConnection As New SqlConnection(g_strConnectionString)
                SQLConnection.Open()

                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    If Not blnAllAreas Then
                        ' This loop uses the same index range as the one that built the SQL, so
                        ' @PileArea0, @PileArea1 and so on line up with the placeholders.
                        For i As Integer = 0 To astrPileAreas.Length - 1
                            SQLCommand.Parameters.Add("@PileArea" & i, SqlDbType.NVarChar).Value = astrPileAreas(i)
                        Next
                    End If

                    Using daAdapter As New SqlDataAdapter(SQLCommand)
                        Dim dtiPiler As New DataTable("iPiler")
                        ' Returns a DataTable named "iPiler". When the "1 = 0" filter applies, it
                        ' has the columns but no rows.
                        daAdapter.Fill(dtiPiler)
                        Return dtiPiler
                    End Using
                End Using
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' All failures, including a Nothing area array, reach the caller as an
            ' ApplicationException carrying this method's name.
            Throw New System.ApplicationException("clsDBiPiler.GetIPilersPerPileArea: Error retrieving data from table ""iPiler"": " & Ex.Message, Ex)
        End Try

    End Function

#End Region

End Class
