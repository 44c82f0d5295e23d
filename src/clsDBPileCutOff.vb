Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileCutOff

#Region "Insert Statements"

    ''' <summary>
    ''' This function inserts a record into the "PileCutOff" table.
    ''' </summary>
    ''' <param name="guidLocationID">Expression of type Nullable(Of Guid), holding a value for the LocationID column.</param>
    ''' <param name="strPileNumber">Expression of type String, holding a value for the PileNumber column.</param>
    ''' <param name="strCutOffLevelAboveSite">Expression of type String, holding a value for the CutOffLevelAboveSite column.</param>
    ''' <param name="strCutOffLevelAbovePlatform">Expression of type String, holding a value for the CutOffLevelAbovePlatform column.</param>
    ''' <param name="blnMarkedLevelOnPile">Expression of type Nullable(Of Boolean), holding a value for the MarkedLevelOnPile column.</param>
    ''' <param name="strExpectedOffCutLength">Expression of type String, holding a value for the ExpectedOffCutLength column.</param>
    ''' <param name="strActualOffCutLength">Expression of type String, holding a value for the ActualOffCutLength column.</param>
    ''' <param name="blnExpectedNActLengthMatch">Expression of type Nullable(Of Boolean), holding a value for the ExpectedNActLengthMatch column.</param>
    ''' <param name="blnMarkedPileNoOnOffCut">Expression of type Nullable(Of Boolean), holding a value for the MarkedPileNoOnOffCut column.</param>
    ''' <param name="strCutOffBy">Expression of type String, holding a value for the CutOffBy column.</param>
    ''' <param name="dtCutOffDate">Expression of type Nullable(Of DateTime), holding a value for the CutOffDate column.</param>
    ''' <param name="dtCreatedDate">Expression of type Nullable(Of DateTime), holding a value for the CreatedDate column.</param>
    ''' <param name="dtModifiedDate">Expression of type Nullable(Of DateTime), holding a value for the ModifiedDate column.</param>
    ''' <param name="strTypeOfCut">Expression of type String, holding a value for the TypeOfCut column.</param>
    ''' <param name="blnFinalCut">Expression of type Nullable(Of Boolean), holding a value for the FinalCut column.</param>
    ''' <param name="strPlugDepthFromTOL">Expression of type String, holding a value for the PlugDepthFromTOL column.</param>
    ''' <param name="strComment">Expression of type String, holding a value for the Comment column.</param>
    ''' <returns>Expression holding the primary key value of the inserted record.</returns>
    ''' <remarks>
    ''' Function uses a "SqlConnection" instance for connecting to the database,
    ''' and throws an exception if an error occurs - see "clsDBPileCutOff.Insert(scConnection, ...)".
    ''' </remarks>
    Public Overloads Shared Function Insert(ByVal guidLocationID As Nullable(Of Guid), _
                                  ByVal strPileNumber As String, _
                                  ByVal strCutOffLevelAboveSite As String, _
                                  ByVal strCutOffLevelAbovePlatform As String, _
                                  ByVal blnMarkedLevelOnPile As Nullable(Of Boolean), _
                                  ByVal strExpectedOffCutLength As String, _
                                  ByVal strActualOffCutLength As String, _
                                  ByVal blnExpectedNActLengthMatch As Nullable(Of Boolean), _
                                  ByVal blnMarkedPileNoOnOffCut As Nullable(Of Boolean), _
                                  ByVal strCutOffBy As String, _
                                  ByVal dtCutOffDate As Nullable(Of DateTime), _
                                  ByVal dtCreatedDate As Nullable(Of DateTime), _
                                  ByVal dtModifiedDate As Nullable(Of DateTime), _
                                  ByVal strTypeOfCut As String, _
                                  ByVal blnFinalCut As Nullable(Of Boolean), _
                                  ByVal strPlugDepthFromTOL As String, _
                                  ByVal strComment As String) As Guid
        ' The key is made with Guid.NewGuid before the database is touched, so no read-back of the
        ' new row is needed. The caller receives it only if ExecuteNonQuery returned normally,
        ' since every failure leaves by an exception. The Using blocks dispose the command and
        ' connection on every path, including the throw. The ThreadAbortException handler must
        ' stay ahead of the general Exception handler, or an abort would be wrapped in an
        ' ApplicationException.
        Try

            ' Define the SQL statement.
            Dim sqlStatement As String = "INSERT INTO [PileCutOff] ([PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment]) VALUES (@PileCutOffID, @LocationID, @PileNumber, @CutOffLevelAboveSite, @CutOffLevelAbovePlatform, @MarkedLevelOnPile, @ExpectedOffCutLength, @ActualOffCutLength, @ExpectedNActLengthMatch, @MarkedPileNoOnOffCut, @CutOffBy, @CutOffDate, @CreatedDate, @ModifiedDate, @TypeOfCut, @FinalCut, @PlugDepthFromTOL, @Comment)"

            ' Declare a local GUID variable to hold the new primary key value.
            Dim guidPileCutOffID As Guid = Guid.NewGuid()

            ' Create a connection to the database.
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' Open the connection.
                scConnection.Open()

                ' Create a command, with the SQL statement created previously.
                Using scCommand As New SqlCommand(sqlStatement, scConnection)

                    ' Create the parameters and assign them values.
                    scCommand.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID

                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
                    ' statement then fails for a missing parameter. An empty Nullable must
                    ' therefore be sent as DBNull.Value to store NULL.
                    If (guidLocationID.HasValue = False) Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' Boxing a Nullable that has a value yields the plain Guid, which the
                        ' UniqueIdentifier parameter accepts. Parameters are bound by name, so the
                        ' order of these Add calls need not follow the VALUES list, but each name
                        ' must match its placeholder exactly.
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    ' Only Nothing becomes NULL; an empty string is stored as a zero-length
                    ' string, not NULL. No Size is set, so SqlClient takes the parameter length
                    ' from the value itself.
                    If (strPileNumber Is Nothing) Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    ' Levels and lengths are stored as the text given, with no numeric check,
                    ' trimming or rounding, so "1.250" and "1.25" are kept as two different
                    ' strings.
                    If (strCutOffLevelAboveSite Is Nothing) Then
                        scCommand.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = strCutOffLevelAboveSite
                    End If

                    If (strCutOffLevelAbovePlatform Is Nothing) Then
                        scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                    End If

                    ' The Bit column gets three states: True as 1, False as 0, and no value as
                    ' NULL, so a missing answer stays distinct from False.
                    If (blnMarkedLevelOnPile.HasValue = False) Then
                        scCommand.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = blnMarkedLevelOnPile
                    End If

                    If (strExpectedOffCutLength Is Nothing) Then
                        scCommand.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = strExpectedOffCutLength
                    End If

                    If (strActualOffCutLength Is Nothing) Then
                        scCommand.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = strActualOffCutLength
                    End If

                    ' This flag is stored as passed; it is not worked out from the expected and
                    ' actual off-cut lengths, so nothing here keeps the three values consistent.
                    If (blnExpectedNActLengthMatch.HasValue = False) Then
                        scCommand.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = blnExpectedNActLengthMatch
                    End If

                    If (blnMarkedPileNoOnOffCut.HasValue = False) Then
                        scCommand.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = blnMarkedPileNoOnOffCut
                    End If

                    If (strCutOffBy Is Nothing) Then
                        scCommand.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = strCutOffBy
                    End If

                    ' SqlDbType.DateTime keeps time in steps of about 1/300 second, so a value
                    ' read back can differ slightly; for example 10:00:00.001 is saved as
                    ' 10:00:00.000. Values outside the SQL Server datetime range, such as
                    ' DateTime.MinValue, make the insert fail.
                    If (dtCutOffDate.HasValue = False) Then
                        scCommand.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = dtCutOffDate
                    End If

                    ' CreatedDate and ModifiedDate are stored exactly as passed; this method does
                    ' not stamp them, so a caller that leaves them empty sends NULL.
                    If (dtCreatedDate.HasValue = False) Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If (dtModifiedDate.HasValue = False) Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    If (strTypeOfCut Is Nothing) Then
                        scCommand.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = strTypeOfCut
                    End If

                    ' Same three-state mapping as the other flags: no value is sent as NULL, not
                    ' as False.
                    If (blnFinalCut.HasValue = False) Then
                        scCommand.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = blnFinalCut
                    End If

                    If (strPlugDepthFromTOL Is Nothing) Then
                        scCommand.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = strPlugDepthFromTOL
                    End If

                    ' The comment is sent as NVarChar, so Unicode text is passed through
                    ' unchanged.
                    If (strComment Is Nothing) Then
                        scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If

                    ' Execute the query.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Close the connection.
                scConnection.Close()

            End Using

            ' Return the new primary key value.
            Return guidPileCutOffID

        Catch ex As System.Threading.ThreadAbortException

            ' A ThreadAbort is thrown if the user tries to close the application,
            ' i.e. shut down the thread - in this case rethrow the exception up the call-stack!
            Throw

        Catch ex As Exception

            ' Throw an exception...
            Throw New ApplicationException("clsDBPileCutOff.Insert: Error inserting record to table ""PileCutOff"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' This function inserts a record into the "PileCutOff" table.
    ''' </summary>
    ''' <param name="guidPileCutOffID">Parameter of type Guid, holding a value for the PileCutOffID column.</param>
    ''' <param name="guidLocationID">Expression of type Nullable(Of Guid), holding a value for the LocationID column.</param>
    ''' <param name="strPileNumber">Expression of type String, holding a value for the PileNumber column.</param>
    ''' <param name="strCutOffLevelAboveSite">Expression of type String, holding a value for the CutOffLevelAboveSite column.</param>
    ''' <param name="strCutOffLevelAbovePlatform">Expression of type String, holding a value for the CutOffLevelAbovePlatform column.</param>
    ''' <param name="blnMarkedLevelOnPile">Expression of type Nullable(Of Boolean), holding a value for the MarkedLevelOnPile column.</param>
    ''' <param name="strExpectedOffCutLength">Expression of type String, holding a value for the ExpectedOffCutLength column.</param>
    ''' <param name="strActualOffCutLength">Expression of type String, holding a value for the ActualOffCutLength column.</param>
    ''' <param name="blnExpectedNActLengthMatch">Expression of type Nullable(Of Boolean), holding a value for the ExpectedNActLengthMatch column.</param>
    ''' <param name="blnMarkedPileNoOnOffCut">Expression of type Nullable(Of Boolean), holding a value for the MarkedPileNoOnOffCut column.</param>
    ''' <param name="strCutOffBy">Expression of type String, holding a value for the CutOffBy column.</param>
    ''' <param name="dtCutOffDate">Expression of type Nullable(Of DateTime), holding a value for the CutOffDate column.</param>
    ''' <param name="dtCreatedDate">Expression of type Nullable(Of DateTime), holding a value for the CreatedDate column.</param>
    ''' <param name="dtModifiedDate">Expression of type Nullable(Of DateTime), holding a value for the ModifiedDate column.</param>
    ''' <param name="strTypeOfCut">Expression of type String, holding a value for the TypeOfCut column.</param>
    ''' <param name="blnFinalCut">Expression of type Nullable(Of Boolean), holding a value for the FinalCut column.</param>
    ''' <param name="strPlugDepthFromTOL">Expression of type String, holding a value for the PlugDepthFromTOL column.</param>
    ''' <param name="strComment">Expression of type String, holding a value for the Comment column.</param>
    ''' <remarks>
    ''' Function uses a "SqlConnection" instance for connecting to the database,
    ''' and throws an exception if an error occurs - see "clsDBPileCutOff.Insert(scConnection, ...)".
    ''' </remarks>
    Public Overloads Shared Sub Insert(ByVal guidPileCutOffID As Guid, _
                                       ByVal guidLocationID As Nullable(Of Guid), _
                                       ByVal strPileNumber As String, _
                                       ByVal strCutOffLevelAboveSite As String, _
                                       ByVal strCutOffLevelAbovePlatform As String, _
                                       ByVal blnMarkedLevelOnPile As Nullable(Of Boolean), _
                                       ByVal strExpectedOffCutLength As String, _
                                       ByVal strActualOffCutLength As String, _
                                       ByVal blnExpectedNActLengthMatch As Nullable(Of Boolean), _
                                       ByVal blnMarkedPileNoOnOffCut As Nullable(Of Boolean), _
                                       ByVal strCutOffBy As String, _
                                       ByVal dtCutOffDate As Nullable(Of DateTime), _
                                       ByVal dtCreatedDate As Nullable(Of DateTime), _
                                       ByVal dtModifiedDate As Nullable(Of DateTime), _
                                       ByVal strTypeOfCut As String, _
                                       ByVal blnFinalCut As Nullable(Of Boolean), _
                                       ByVal strPlugDepthFromTOL As String, _
                                       ByVal strComment As String)
        ' Here the caller supplies the key, so nothing is returned. A key already in the table
        ' makes the insert fail, and that arrives as an ApplicationException with the database
        ' error as the inner exception. Each call opens and closes its own connection from
        ' g_strConnectionString, so calls share no transaction with each other.
        Try

            ' Define the SQL statement.
            Dim sqlStatement As String = "INSERT INTO [PileCutOff] ([PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment]) VALUES (@PileCutOffID, @LocationID, @PileNumber, @CutOffLevelAboveSite, @CutOffLevelAbovePlatform, @MarkedLevelOnPile, @ExpectedOffCutLength, @ActualOffCutLength, @ExpectedNActLengthMatch, @MarkedPileNoOnOffCut, @CutOffBy, @CutOffDate, @CreatedDate, @ModifiedDate, @TypeOfCut, @FinalCut, @PlugDepthFromTOL, @Comment)"

            ' Create a connection to the database.
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' Open the connection.
                scConnection.Open()

                ' Create a command, with the SQL statement created previously.
                Using scCommand As New SqlCommand(sqlStatement, scConnection)

                    ' Create the parameters and assign them values.
                    scCommand.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID

                    ' Same mapping as the first overload: an empty Nullable goes out as
                    ' DBNull.Value, because a Value of Nothing counts as a missing parameter.
                    If (guidLocationID.HasValue = False) Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    ' Only Nothing becomes NULL; an empty string is stored as given.
                    If (strPileNumber Is Nothing) Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If (strCutOffLevelAboveSite Is Nothing) Then
                        scCommand.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = strCutOffLevelAboveSite
                    End If

                    If (strCutOffLevelAbovePlatform Is Nothing) Then
                        scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                    End If

                    ' No value becomes NULL, kept apart from False.
                    If (blnMarkedLevelOnPile.HasValue = False) Then
                        scCommand.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = blnMarkedLevelOnPile
                    End If

                    If (strExpectedOffCutLength Is Nothing) Then
                        scCommand.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = strExpectedOffCutLength
                    End If

                    If (strActualOffCutLength Is Nothing) Then
                        scCommand.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = strActualOffCutLength
                    End If

                    ' This flag is not derived from the two off-cut lengths; it is stored as
                    ' passed.
                    If (blnExpectedNActLengthMatch.HasValue = False) Then
                        scCommand.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = blnExpectedNActLengthMatch
                    End If

                    If (blnMarkedPileNoOnOffCut.HasValue = False) Then
                        scCommand.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = blnMarkedPileNoOnOffCut
                    End If

                    If (strCutOffBy Is Nothing) Then
                        scCommand.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = strCutOffBy
                    End If

                    ' DateTime precision is about 1/300 second, and values outside the SQL Server
                    ' datetime range fail the insert.
                    If (dtCutOffDate.HasValue = False) Then
                        scCommand.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = dtCutOffDate
                    End If

                    ' These timestamps are not set here; an empty value is stored as NULL.
                    If (dtCreatedDate.HasValue = False) Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If (dtModifiedDate.HasValue = False) Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    If (strTypeOfCut Is Nothing) Then
                        scCommand.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = strTypeOfCut
                    End If

                    If (blnFinalCut.HasValue = False) Then
                        scCommand.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = blnFinalCut
                    End If

                    If (strPlugDepthFromTOL Is Nothing) Then
                        scCommand.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = strPlugDepthFromTOL
                    End If

                    If (strComment Is Nothing) Then
                        scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If

                    ' Execute the query.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Close the connection.
                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A ThreadAbort is thrown if the user tries to close the application,
            ' i.e. shut down the thread - in this case rethrow the exception up the call-stack!
            Throw

        Catch ex As Exception

            ' Throw an exception...
            Throw New ApplicationException("clsDBPileCutOff.Insert: Error inserting record to table ""PileCutOff"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' This function inserts a record into the "PileCutOff" table.
    ''' </summary>
    ''' <param name="scConnection">Parameter of type SqlConnection, for connecting to the database.</param>
    ''' <param name="guidLocationID">Expression of type Nullable(Of Guid), holding a value for the LocationID column.</param>
    ''' <param name="strPileNumber">Expression of type String, holding a value for the PileNumber column.</param>
    ''' <param name="strCutOffLevelAboveSite">Expression of type String, holding a value for the CutOffLevelAboveSite column.</param>
    ''' <param name="strCutOffLevelAbovePlatform">Expression of type String, holding a value for the CutOffLevelAbovePlatform column.</param>
    ''' <param name="blnMarkedLevelOnPile">Expression of type Nullable(Of Boolean), holding a value for the MarkedLevelOnPile column.</param>
    ''' <param name="strExpectedOffCutLength">Expression of type String, holding a value for the ExpectedOffCutLength column.</param>
    ''' <param name="strActualOffCutLength">Expression of type String, holding a value for the ActualOffCutLength column.</param>
    ''' <param name="blnExpectedNActLengthMatch">Expression of type Nullable(Of Boolean), holding a value for the ExpectedNActLengthMatch column.</param>
    ''' <param name="blnMarkedPileNoOnOffCut">Expression of type Nullable(Of Boolean), holding a value for the MarkedPileNoOnOffCut column.</param>
    ''' <param name="strCutOffBy">Expression of type String, holding a value for the CutOffBy column.</param>
    ''' <param name="dtCutOffDate">Expression of type Nullable(Of DateTime), holding a value for the CutOffDate column.</param>
    ''' <param name="dtCreatedDate">Expression of type Nullable(Of DateTime), holding a value for the CreatedDate column.</param>
    ''' <param name="dtModifiedDate">Expression of type Nullable(Of DateTime), holding a value for the ModifiedDate column.</param>
    ''' <param name="strTypeOfCut">Expression of type String, holding a value for the TypeOfCut column.</param>
    ''' <param name="blnFinalCut">Expression of type Nullable(Of Boolean), holding a value for the FinalCut column.</param>
    ''' <param name="strPlugDepthFromTOL">Expression of type String, holding a value for the PlugDepthFromTOL column.</param>
    ''' <param name="strComment">Expression of type String, holding a value for the Comment column.</param>
    ''' <returns>Expression holding the primary key value of the inserted record.</returns>
    ''' <remarks>This function uses a "SqlConnection" instance for connecting to the database. Exceptions are thrown.</remarks>
    Public Overloads Shared Function Insert(ByVal scConnection As SqlConnection, _
                                             ByVal guidLocationID As Nullable(Of Guid), _
                                             ByVal strPileNumber As String, _
                                             ByVal strCutOffLevelAboveSite As String, _
                                             ByVal strCutOffLevelAbovePlatform As String, _
                                             ByVal blnMarkedLevelOnPile As Nullable(Of Boolean), _
                                             ByVal strExpectedOffCutLength As String, _
                                             ByVal strActualOffCutLength As String, _
                                             ByVal blnExpectedNActLengthMatch As Nullable(Of Boolean), _
                                             ByVal blnMarkedPileNoOnOffCut As Nullable(Of Boolean), _
                                             ByVal strCutOffBy As String, _
                                             ByVal dtCutOffDate As Nullable(Of DateTime), _
                                             ByVal dtCreatedDate As Nullable(Of DateTime), _
                                             ByVal dtModifiedDate As Nullable(Of DateTime), _
                                             ByVal strTypeOfCut As String, _
                                             ByVal blnFinalCut As Nullable(Of Boolean), _
                                             ByVal strPlugDepthFromTOL As String, _
                                             ByVal strComment As String) As Guid
        ' This overload uses the caller's connection and never opens, closes or disposes it, so
        ' the connection must already be open. A closed connection makes ExecuteNonQuery throw,
        ' and that error is wrapped like any other. The command is given no transaction, so the
        ' connection must not have a pending local SqlTransaction, or ExecuteNonQuery throws. On
        ' failure the connection stays with the caller in whatever state it was left.
        Try

            ' Define the SQL statement.
            Dim sqlStatement As String = "INSERT INTO [PileCutOff] ([PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment]) VALUES (@PileCutOffID, @LocationID, @PileNumber, @CutOffLevelAboveSite, @CutOffLevelAbovePlatform, @MarkedLevelOnPile, @ExpectedOffCutLength, @ActualOffCutLength, @ExpectedNActLengthMatch, @MarkedPileNoOnOffCut, @CutOffBy, @CutOffDate, @CreatedDate, @ModifiedDate, @TypeOfCut, @FinalCut, @PlugDepthFromTOL, @Comment)"

            ' Declare a local GUID variable to hold the new primary key value.
            Dim guidPileCutOffID As Guid = Guid.NewGuid()

            ' Create a command, with the SQL statement created previously.
            Using scCommand As New SqlCommand(sqlStatement, scConnection)

                ' Create the parameters and assign them values.
                scCommand.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID

                ' Parameters are bound by name, so the Add order need not match the VALUES list.
                ' An empty Nullable goes out as DBNull.Value, because a Value of Nothing counts as
                ' not supplied.
                If (guidLocationID.HasValue = False) Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                ' Only Nothing becomes NULL; an empty string is stored as a zero-length string.
                If (strPileNumber Is Nothing) Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' Level text is stored as given, with no numeric check.
                If (strCutOffLevelAboveSite Is Nothing) Then
                    scCommand.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = strCutOffLevelAboveSite
                End If

                If (strCutOffLevelAbovePlatform Is Nothing) Then
                    scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                End If

                ' No value becomes NULL, which is distinct from False.
                If (blnMarkedLevelOnPile.HasValue = False) Then
                    scCommand.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = blnMarkedLevelOnPile
                End If

                If (strExpectedOffCutLength Is Nothing) Then
                    scCommand.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = strExpectedOffCutLength
                End If

                If (strActualOffCutLength Is Nothing) Then
                    scCommand.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = strActualOffCutLength
                End If

                ' This flag is stored as passed, not worked out from the expected and actual
                ' lengths.
                If (blnExpectedNActLengthMatch.HasValue = False) Then
                    scCommand.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = blnExpectedNActLengthMatch
                End If

                If (blnMarkedPileNoOnOffCut.HasValue = False) Then
                    scCommand.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = blnMarkedPileNoOnOffCut
                End If

                If (strCutOffBy Is Nothing) Then
                    scCommand.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = strCutOffBy
                End If

                ' DateTime precision is about 1/300 second, so 10:00:00.001 is saved as
                ' 10:00:00.000.
                If (dtCutOffDate.HasValue = False) Then
                    scCommand.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = dtCutOffDate
                End If

                ' CreatedDate and ModifiedDate are not stamped here; an empty value is stored as
                ' NULL.
                If (dtCreatedDate.HasValue = False) Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If (dtModifiedDate.HasValue = False) Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If (strTypeOfCut Is Nothing) Then
                    scCommand.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = strTypeOfCut
                End If

                If (blnFinalCut.HasValue = False) Then
                    scCommand.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = blnFinalCut
                End If

                If (strPlugDepthFromTOL Is Nothing) Then
                    scCommand.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = strPlugDepthFromTOL
                End If

                If (strComment Is Nothing) Then
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using

            ' Return the new primary key value.
            Return guidPileCutOffID

        Catch ex As System.Threading.ThreadAbortException

            ' A ThreadAbort is thrown if the user tries to close the application,
            ' i.e. shut down the thread - in this case rethrow the exception up the call-stack!
            Throw

        Catch ex As Exception

            ' Throw an exception...
            Throw New ApplicationException("clsDBPileCutOff.Insert: Error inserting record to table ""PileCutOff"": " + ex.Message, ex)

        End Try

    End Function

#End Region

End Class
