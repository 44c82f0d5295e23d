Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Friend NotInheritable Class clsDBPileInstallationRecord
    Inherits Object

    '---------------------------------------------------------------------------------------
    ' Procedure : GetPileInstallationRecord
    ' Purpose   : Returns the records from the table "PileInstallationRecord"
    '             
    ' Variables : guidLocation      : the ID of the location
    '             pileNumber        : the pile number
    '
    ' Returns   : A data table
    '         
    '---------------------------------------------------------------------------------------
    '
    Friend Shared Function GetPileInstallationRecord(ByVal guidLocation As Guid, ByVal pileNumber As String) As DataTable

        Dim strSQL As String
        Dim dbDataSet As DataTable

        Try
            'set the command text (SQL) to retrieve the data
            If guidLocation = Nothing Then
                ' A Guid of Nothing equals Guid.Empty. In that case the location is ignored and
                ' records of this pile number from every location are returned, newest first.
                strSQL = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], " & _
                    "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], " & _
                    "[Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], " & _
                    "[RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], " & _
                    "[CreatedDate] FROM [PileInstallationRecord] Where [PileNumber] = @PileNumber ORDER BY [CreatedDate] DESC"
            Else
                strSQL = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], " & _
                    "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], " & _
                    "[Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], " & _
                    "[RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], " & _
                    "[CreatedDate] FROM [PileInstallationRecord] Where [LocationID] = @LocationID AND [PileNumber] = @PileNumber ORDER BY [CreatedDate] DESC"
            End If


            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    With SQLCommand
                        'add command parameters
                        If guidLocation <> Nothing Then
                            .Parameters.Add(New SqlParameter("@LocationID", guidLocation))
                        End If

                        .Parameters.Add(New SqlParameter("@PileNumber", pileNumber))
                    End With

                    'create a new data adapter based on the command object
                    Using SDA As New SqlDataAdapter(SQLCommand)

                        'create a new dataset to fill
                        dbDataSet = New DataTable("PileInstallationRecord")

                        'fill the dataset
                        SDA.Fill(dbDataSet)

                    End Using

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            ' The original exception is kept as InnerException, and callers only see
            ' ApplicationException.
            Throw New ApplicationException("clsDBPileInstallationRecord.GetPileInstallationRecord: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'return the dataset
        Return dbDataSet

    End Function


    ''' <summary>
    ''' Returns only original pipe rows for this location and pile, newest first, with four columns.
    ''' Unlike the other lookups there is no Guid.Empty branch, so an empty location matches only
    ''' rows stored with the empty ID.
    ''' </summary>
    Friend Shared Function GetFirstPileInstallationRecord(ByVal guidLocation As Guid, ByVal pileNumber As String) As DataTable

        Dim strSQL As String
        Dim dbDataSet As DataTable

        Try
            'set the command text (SQL) to retrieve the data
            strSQL = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber] FROM [PileInstallationRecord]" & _
                        " Where [IsOriginalPipe]=@IsOriginalPipe AND  [LocationID] = @LocationID AND [PileNumber] = @PileNumber ORDER BY [CreatedDate] DESC"

            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    With SQLCommand
                        'add command parameters
                        .Parameters.Add(New SqlParameter("@IsOriginalPipe", True))

                        .Parameters.Add(New SqlParameter("@LocationID", guidLocation))

                        .Parameters.Add(New SqlParameter("@PileNumber", pileNumber))
                    End With

                    'create a new data adapter based on the command object
                    Using SDA As New SqlDataAdapter(SQLCommand)

                        'create a new dataset to fill
                        dbDataSet = New DataTable("PileInstallationRecord")

                        'fill the dataset
                        SDA.Fill(dbDataSet)

                    End Using

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.GetPileInstallationRecord: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'return the dataset
        Return dbDataSet

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : GetPileInstallationRecord
    ' Purpose   : Returns the records from the table "PileInstallationRecord"
    '             
    ' Variables : guidID            : the ID of the pipe record
    '
    ' Returns   : A data table
    '         
    '---------------------------------------------------------------------------------------
    '
    Friend Shared Function GetPileInstallationRecord(ByVal guidID As Guid) As DataTable

        Dim strSQL As String
        Dim dbDataSet As DataTable

        Try
            'set the command text (SQL) to retrieve the data


            '<ComboItem ID="1" Name="Default" />
            '<ComboItem ID="2" Name="Valtatia (+ steel pile)" />
            '<ComboItem ID="3" Name="Stadium (+ rail beam)" />

            Select Case g_DPSConfiguration.DPSVersionID
                ' The column set depends on the version. The steel pile branch adds the section
                ' columns and PileLayoutDrawing, so code that reads those must check the version
                ' first.
                Case DPSVERSION.Valtatia 'Default

                    strSQL = "SELECT pir.[PipeRecordID], pir.[Zone] as [Area], pir.[PileNumber], pir.[PipeNumber], " & _
                         "pir.[CreatedDate], pir.[PipeLength], pir.[DrivenLength], pir.[RigPlantNumber], " & _
                         "pir.[PlatformRL], pir.[FinalSet], pir.[FinalSetPer10Blows], pir.[HammerDrop], pir.[VerticalityX], pir.[VerticalityY], " & _
                         "pir.[PipeOffsetX], pir.[PipeOffsetY], pir.[TerminationComment], pir.[Comment], " & _
                         "pir.[DepthToTopOfSoil], pir.[OperatorName], pir.[Signature], pir.[TempCompression], " & _
                         "ps.[PileDiameter], " & _
                         "ps.[PilingPlatformLevel], ps.[PileCutOffLevel], ps.[PredrillRequired], ps.[PileLoad], ps.[TargetDepth] " & _
                         "FROM [PileInstallationRecord] as pir "

                    ' The record's pile number has '-RD' removed before it is matched to the
                    ' schedule, so "17-RD" reads the schedule row of pile "17". REPLACE removes
                    ' every '-RD' in the text, not only a trailing one. Because this is an INNER
                    ' JOIN, a record with no active schedule row in the same zone gives an empty
                    ' table.
                    strSQL += " INNER JOIN PileSchedule as ps ON ps.[PileID] = (Select TOP 1 PileID FROM PileSchedule WHERE IsActive=1 AND Zone=pir.[Zone] AND PileNumber = REPLACE(pir.[PileNumber],'-RD','') )"
                    strSQL += " WHERE pir.[IsActive] = 1 AND pir.[PipeRecordID] = @PipeRecordID"


                Case DPSVERSION.Valtatia_Plus_Steel_Pile
                    strSQL = "SELECT pir.[PipeRecordID], pir.[Zone] as [Area], pir.[PileNumber], pir.[PipeNumber], " & _
                             "pir.[CreatedDate], pir.[PipeLength], pir.[DrivenLength], pir.[RigPlantNumber], " & _
                             "pir.[PlatformRL], pir.[FinalSet], pir.[FinalSetPer10Blows], pir.[HammerDrop], pir.[VerticalityX], pir.[VerticalityY], " & _
                             "pir.[PipeOffsetX], pir.[PipeOffsetY], pir.[TerminationComment], pir.[Comment], " & _
                             "pir.[DepthToTopOfSoil], pir.[OperatorName], pir.[Signature], pir.[SectionNo], " & _
                             "pir.[PitchedLength], pir.[SectionCastDate], pir.[SectionNo2], pir.[PitchedLength2], pir.[SectionCastDate2], pir.[SectionNo3], pir.[PitchedLength3], pir.[SectionCastDate3], pir.[TempCompression], " & _
                             "ps.[PileDiameter], " & _
                             "ps.[PilingPlatformLevel], ps.[PileCutOffLevel], ps.[PredrillRequired], ps.[PileLoad], ps.[TargetDepth], ps.[PileLayoutDrawing] " & _
                             "FROM [PileInstallationRecord] as pir "
                    ' Same schedule match as the other version, so a record with no active
                    ' schedule row in its zone also gives an empty table here.
                    strSQL += " INNER JOIN PileSchedule as ps ON ps.[PileID] = (Select TOP 1 PileID FROM PileSchedule WHERE IsActive=1 AND Zone=pir.[Zone] AND PileNumber = REPLACE(pir.[PileNumber],'-RD','') )"
                    strSQL += " WHERE pir.[IsActive] = 1 AND pir.[PipeRecordID] = @PipeRecordID"

            End Select



            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    ' The record ID only matches a row with IsActive = 1, so an inactive record
                    ' gives an empty table.
                    With SQLCommand
                        'add command parameters
                        .Parameters.Add(New SqlParameter("@PipeRecordID", guidID))
                    End With

                    'create a new data adapter based on the command object
                    Using SDA As New SqlDataAdapter(SQLCommand)

                        'create a new dataset to fill
                        dbDataSet = New DataTable("PileInstallationRecord")

                        'fill the dataset
                        SDA.Fill(dbDataSet)

                    End Using

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.GetPileInstallationRecord: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'return the dataset
        Return dbDataSet

    End Function


    '---------------------------------------------------------------------------------------
    ' Procedure : GetLatestPileInstallationRecord
    ' Purpose   : Returns the completed records from the table "PileInstallationRecord"
    '             
    ' Variables : guidLocation      : the ID of the location
    '             pileNumber        : the pile number
    '
    ' Returns   : A data table
    '         
    '---------------------------------------------------------------------------------------
    '
    Friend Shared Function GetLatestPileInstallationRecord(ByVal guidLocation As Guid, ByVal pileNumber As String) As DataTable

        Dim strSQL As String
        Dim dbDataSet As DataTable

        Try
            'set the command text (SQL) to retrieve the data
            If guidLocation = Nothing Then
                ' Only completed records are returned, newest first, so row 0 is the latest
                ' completed record and an empty table means none has been completed.
                strSQL = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], " & _
                    "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], " & _
                    "[Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], " & _
                    "[RigPlantNumber], [PlatformRL], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], " & _
                    "[CreatedDate] FROM [PileInstallationRecord] Where [IsCompleted]=@IsCompleted AND [PileNumber] = @PileNumber ORDER BY [CreatedDate] DESC"
            Else
                strSQL = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], " & _
                    "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], " & _
                    "[Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], " & _
                    "[RigPlantNumber], [PlatformRL], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], " & _
                    "[CreatedDate] FROM [PileInstallationRecord] Where [IsCompleted]=@IsCompleted AND [LocationID] = @LocationID AND [PileNumber] = @PileNumber ORDER BY [CreatedDate] DESC"
            End If


            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    With SQLCommand
                        'add command parameters
                        If guidLocation <> Nothing Then
                            .Parameters.Add(New SqlParameter("@LocationID", guidLocation))
                        End If

                        .Parameters.Add(New SqlParameter("@PileNumber", pileNumber))
                        ' Both SQL texts use @IsCompleted, so it is added for either branch.
                        .Parameters.Add(New SqlParameter("@IsCompleted", True))

                    End With

                    'create a new data adapter based on the command object
                    Using SDA As New SqlDataAdapter(SQLCommand)

                        'create a new dataset to fill
                        dbDataSet = New DataTable("PileInstallationRecord")

                        'fill the dataset
                        SDA.Fill(dbDataSet)

                    End Using

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.GetPileInstallationRecord: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'return the dataset
        Return dbDataSet

    End Function

    ''' <summary>
    ''' The record ID is made in .NET before the insert, so the caller gets it without reading the
    ''' row back. IsActive and Zone are not written here, while the record-ID lookup and the driven
    ''' lists filter on IsActive = 1 and match on Zone.
    ''' </summary>
    Public Shared Function InsertPreData(ByVal guidLocationID As System.Nullable(Of Guid), _
                                         ByVal strPipeNumber As String, _
                                         ByVal strPileNumber As String, _
                                         ByVal blnIsOriginalPipe As System.Nullable(Of Boolean), _
                                         ByVal dtCreatedDate As System.Nullable(Of Date), _
                                         ByVal strSignature As String) As Guid
        'returns the ID for the record added
        'appends to the table "PileInstallationRecord"

        Dim strSQL As String
        ' The ID is returned only after ExecuteNonQuery succeeds. Any failure throws, so a caller
        ' never gets an ID for a row that was not saved.
        Dim guidRecordID As Guid

        Try
            'set the command text (SQL) to insert the specified details to the table
            strSQL = "INSERT INTO [PileInstallationRecord] " & _
                "([PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [IsOriginalPipe], [CreatedDate], [Signature]) " & _
                "VALUES (@PipeRecordID, @LocationID, @PipeNumber, @PileNumber, @IsOriginalPipe, @CreatedDate, @Signature)"

            'generate a new ID for the record
            guidRecordID = Guid.NewGuid

            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    With SQLCommand
                        'add command parameters
                        .Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                        ' A parameter whose Value is Nothing counts as not supplied and the
                        ' command fails, so each empty input is sent as DBNull.Value to store
                        ' NULL.
                        If guidLocationID Is Nothing Then
                            .Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                        Else
                            .Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                        End If
                        If strPipeNumber Is Nothing Then
                            .Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                        End If
                        If strPileNumber Is Nothing Then
                            .Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                        End If
                        If blnIsOriginalPipe Is Nothing Then
                            .Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = DBNull.Value
                        Else
                            .Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                        End If
                        If dtCreatedDate Is Nothing Then
                            .Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            .Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                        End If
                        If strSignature Is Nothing Then
                            .Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                        End If

                        'execute the statement
                        .ExecuteNonQuery()

                    End With

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.Insert: Error inserting record to table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'return record id
        Return guidRecordID

    End Function


    ''' <summary>
    ''' Same as InsertPreData, plus the first section's fields, Zone and IsActive. Only the first
    ''' set of section columns is written; SectionNo2, SectionNo3 and their lengths and dates are
    ''' left to the table.
    ''' </summary>
    Public Shared Function InsertPreDataStadiumRail(ByVal guidLocationID As System.Nullable(Of Guid), _
                                         ByVal strPipeNumber As String, _
                                         ByVal strPileNumber As String, _
                                         ByVal blnIsOriginalPipe As System.Nullable(Of Boolean), _
                                         ByVal dtCreatedDate As System.Nullable(Of Date), _
                                         ByVal strSignature As String, _
                                         ByVal strSectionNo As String, _
                                         ByVal strSectionLength As String, _
                                         ByVal dtSectionCastDate As System.Nullable(Of Date), _
                                         ByVal strZone As String, _
                                         ByVal blnIsActive As System.Nullable(Of Boolean)) As Guid
        'returns the ID for the record added
        'appends to the table "PileInstallationRecord"

        Dim strSQL As String
        Dim guidRecordID As Guid

        Try
            'set the command text (SQL) to insert the specified details to the table
            strSQL = "INSERT INTO [PileInstallationRecord] " & _
                "([PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [IsOriginalPipe], [CreatedDate], [Signature], [SectionNo], [SectionCastDate], [PitchedLength], [Zone], [IsActive]) " & _
                "VALUES (@PipeRecordID, @LocationID, @PipeNumber, @PileNumber, @IsOriginalPipe, @CreatedDate, @Signature, @SectionNo, @SectionCastDate, @PitchedLength, @Zone, @IsActive)"

            'generate a new ID for the record
            guidRecordID = Guid.NewGuid

            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    With SQLCommand
                        'add command parameters
                        .Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidRecordID
                        If guidLocationID Is Nothing Then
                            .Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                        Else
                            .Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                        End If
                        If strPipeNumber Is Nothing Then
                            .Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                        End If
                        If strPileNumber Is Nothing Then
                            .Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                        End If
                        If blnIsOriginalPipe Is Nothing Then
                            .Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = DBNull.Value
                        Else
                            .Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                        End If
                        If dtCreatedDate Is Nothing Then
                            .Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            .Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                        End If
                        If strSignature Is Nothing Then
                            .Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                        End If
                        ' strSectionLength is stored in the [PitchedLength] column.
                        If strSectionLength Is Nothing Then
                            .Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = strSectionLength
                        End If

                        If strSectionNo Is Nothing Then
                            .Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = strSectionNo
                        End If

                        If dtSectionCastDate Is Nothing Then
                            .Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            .Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = dtSectionCastDate

                        End If

                        ' Zone is matched against the schedule in the record-ID lookup and in the
                        ' steel pile driven list, so a NULL zone leaves this record out of both.
                        If strZone Is Nothing Then
                            .Parameters.Add("@Zone", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                        End If

                        ' A value of False or Nothing keeps the record out of every lookup here
                        ' that requires IsActive = 1.
                        If blnIsActive Is Nothing Then
                            .Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                        Else
                            .Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                        End If

                        'execute the statement
                        .ExecuteNonQuery()

                    End With

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.InsertPreDataStadiumRail: Error inserting record to table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        'return record id
        Return guidRecordID

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : GetPileDrivenArea
    ' Purpose   : Returns the records from the table "PileInstallationRecord"
    '             PileDriven area
    ' Variables : 
    '         
    '---------------------------------------------------------------------------------------
    '
    Friend Shared Function GetPileDrivenArea() As DataTable

        Dim strSQL As String
        Dim dbDataSet As DataTable

        Try
            ' The area is the text before the first '-' of the pile number. The pile number is
            ' reversed, each '-' becomes '.', PARSENAME part 1 takes the last part of the reversed
            ' text, and that part is reversed back. Example: "B2-17" becomes "71-2B", then
            ' "71.2B"; part 1 is "2B", so the area is "B2". A number with no '-' comes back whole.
            ' PARSENAME returns NULL for more than four parts, so a pile number with more than
            ' three '-' gives a NULL area, and DISTINCT folds all such rows into one NULL row.
            strSQL = "SELECT DISTINCT REVERSE(PARSENAME(REPLACE(REVERSE([PileNumber]), '-', '.'), " & _
                     "1)) as [PileArea] FROM [PileInstallationRecord] ORDER BY [PileArea]"

            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    'create a new data adapter based on the command object
                    Using SDA As New SqlDataAdapter(SQLCommand)

                        'create a new dataset to fill
                        dbDataSet = New DataTable("PileInstallationRecord")

                        'fill the dataset
                        SDA.Fill(dbDataSet)

                    End Using

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetPileArea: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

        'return the dataset
        Return dbDataSet

    End Function


    '---------------------------------------------------------------------------------------
    ' Procedure : GetPileDrivenList
    ' Purpose   : Returns the records from the table "PileSchedule" AND PileInstallationRecord
    '             
    ' Variables : .
    '         
    '---------------------------------------------------------------------------------------
    '
    '
    Friend Shared Function GetPileDrivenList(ByVal pileNumber As String) As DataTable

        Dim strSQL As String
        Dim dbDataSet As DataTable

        Try

            ' The pile number is compared with LIKE, so the caller supplies any wildcards such as
            ' "%". Without them the match is exact. The INNER JOIN on pile number alone drops
            ' records with no schedule row. DISTINCT gives one row per pile and schedule
            ' combination, so several schedule rows for one pile number give several rows.
            strSQL = "SELECT DISTINCT p.[PileNumber] as [Pile Number], ps.[PileDiameter] as [Pile Diameter], ps.[WallThickness] as [Wall Thickness], ps.[Length] " & _
                     "FROM PileInstallationRecord as p INNER JOIN [PileSchedule] as ps ON p.[PileNumber] = ps.[PileNumber] " & _
                     "WHERE p.[PileNumber] LIKE @PileNumber ORDER BY p.[PileNumber]"


            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    With SQLCommand
                        'add command parameters
                        .Parameters.Add(New SqlParameter("@PileNumber", pileNumber))
                    End With

                    'create a new data adapter based on the command object
                    Using SDA As New SqlDataAdapter(SQLCommand)

                        'create a new dataset to fill
                        dbDataSet = New DataTable("PileInstallationRecord")

                        'fill the dataset
                        SDA.Fill(dbDataSet)

                    End Using

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBSurveys.GetPileList: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

        'return the dataset
        Return dbDataSet

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : GetPileDrivenList
    ' Purpose   : Returns the records from the table "PileInstallationRecord" AND "PileSchedule"
    '             
    ' Variables : .
    '         
    '---------------------------------------------------------------------------------------
    '
    '
    Friend Shared Function GetPileDrivenList(ByVal strPileNumber As String, ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable

        Dim strSQL As String
        Dim dbDataSet As DataTable

        Try
            '<ComboItem ID="1" Name="Default" />
            '<ComboItem ID="2" Name="Valtatia (+ steel pile)" />
            '<ComboItem ID="3" Name="Stadium (+ rail beam)" />
            Select Case g_DPSConfiguration.DPSVersionID
                Case DPSVERSION.Valtatia 'Default

                    ' [PileNo] is the text after the last '-', so "B2-17" gives "17" and a number
                    ' with no '-' gives the whole string. More than three '-' gives NULL. The
                    ' value is text, so ORDER BY [PileNo] sorts by characters and "100" comes
                    ' before "17".
                    strSQL = "SELECT DISTINCT p.[PileNumber] as [Pile Number], PARSENAME(REPLACE(p.[PileNumber], '-', '.'), 1) as [PileNo], ps.[PileDiameter] as [Pile Diameter], ps.[WallThickness] as [Wall Thickness], ps.[Length] FROM PileInstallationRecord as p"
                    ' TOP 1 keeps at most one schedule row per record, so the join cannot multiply
                    ' records. The LEFT JOIN keeps records that have no active schedule row, with
                    ' NULL schedule columns.
                    strSQL += " LEFT JOIN PileSchedule as ps ON ps.[PileID] = (Select TOP 1 PileID FROM PileSchedule WHERE IsActive=1 AND PileNumber = p.[PileNumber])"
                    strSQL += " WHERE p.[IsActive] =1 AND p.[PileNumber] LIKE @PileNumber"

                Case DPSVERSION.Valtatia_Plus_Steel_Pile
                    ' In this version [PileNo] is Zone + '-' + PileNumber, so zone "B2" and pile
                    ' "17" give "B2-17". The @PileNumber parameter is matched against Zone here,
                    ' not against the pile number, so callers pass a zone pattern.
                    strSQL = "SELECT DISTINCT p.[PileNumber] as [Pile Number], ( p.[Zone] + '-' + p.[PileNumber]) as [PileNo], ps.[PileDiameter] as [Pile Diameter], ps.[Length] FROM PileInstallationRecord as p "
                    strSQL += " LEFT JOIN PileSchedule as ps ON ps.[PileID] = (Select TOP 1 PileID FROM PileSchedule WHERE IsActive=1 AND Zone=p.[Zone] AND PileNumber = p.[PileNumber])"
                    strSQL += " WHERE p.[IsActive] =1 AND p.[Zone] LIKE @PileNumber"

            End Select


            ' In VB a Nothing string compares equal to "", so both Nothing and "" leave out the
            ' diameter filter. When the filter is applied, rows with NULL schedule columns from
            ' the LEFT JOIN drop out, because NULL never equals a value.
            If strPileDiameter <> "" Then
                strSQL += " AND ps.[PileDiameter] = @PileDiameter"
            End If

            ' A Date of Nothing is Date.MinValue, which is below the SQL Server datetime range, so
            ' Nothing means no date range and the date parameters are not sent. BETWEEN includes
            ' both ends, so an endDate at midnight leaves out records created later that day.
            ' endDate is only read when startDate is set.
            If startDate <> Nothing Then
                strSQL += " AND p.[CreatedDate] BETWEEN @StartDate AND @EndDate"
            End If

            strSQL += " ORDER BY [PileNo] ASC"


            'create a new connection to the database
            Using SQLConnection As New SqlConnection(g_strConnectionString)

                'open the connection
                SQLConnection.Open()

                'create a new instance of a command object
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)

                    With SQLCommand
                        'add command parameters

                        .Parameters.Add(New SqlParameter("@PileNumber", strPileNumber))
                        ' Each parameter here must be added under the same condition as its clause
                        ' above; a placeholder in the SQL with no matching parameter fails when
                        ' the command runs.
                        If strPileDiameter <> "" Then
                            .Parameters.Add(New SqlParameter("@PileDiameter", strPileDiameter))
                        End If
                        If startDate <> Nothing Then
                            .Parameters.Add(New SqlParameter("@StartDate", startDate))
                            .Parameters.Add(New SqlParameter("@EndDate", endDate))
                        End If

                    End With

                    'create a new data adapter based on the command object
                    Using SDA As New SqlDataAdapter(SQLCommand)

                        'create a new dataset to fill
                        dbDataSet = New DataTable("PileInstallationRecord")

                        'fill the dataset
                        SDA.Fill(dbDataSet)

                    End Using

                End Using

                SQLConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBSurveys.GetPileList: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

        'return the dataset
        Return dbDataSet

    End Function

End Class
