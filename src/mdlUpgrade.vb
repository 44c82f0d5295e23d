' Brings a SQL Server database up to the newest schema described by an UpgradeDatabase.
' DoUpgradeDatabase opens one SqlConnection, reads the stored version and applies each
' UpgradeVersion numbered above it, lowest first, writing the new version after each one.
' ApplyUpgradeUpgrade handles a version's entries in their given order: UpgradeTable entries
' create a missing table or add and alter columns that differ from the catalog, then apply their
' UpgradeRecord rows, and UpgradeProc entries run their delegate. Every helper shares that one
' open connection, and only the version write runs inside an explicit transaction.
Imports System.Data.SqlClient

Public Module mdlUpgrade

#Region "Database Upgrade"

    ''' <summary>
    ''' Because the stored version is written after each version applies, an exception leaves the
    ''' database at the last version that finished, and a later call starts from the next one.
    ''' Exceptions from the upgrades themselves are not caught here, so they propagate once the
    ''' Using has closed the connection.
    ''' </summary>
    Public Sub DoUpgradeDatabase(ByVal strConnectionString As String, ByVal udDatabase As UpgradeDatabase)
        Dim scConnection As New SqlConnection(strConnectionString)
        Using scConnection

            scConnection.Open()
            Dim vDatabaseVersion As Version
            Try
                vDatabaseVersion = GetDatabaseVersion(scConnection, udDatabase)
            Catch ex As Exception 'Assume that when checking for version, if the version doesn't exist, just hits an error, then the version is the base of 0.0.0.0
                vDatabaseVersion = New Version(0, 0, 0, 0)
            End Try
            For Each uvVersion In From item In udDatabase.Versions Order By item.Version 'Linq can be used on For Each loops, to allow the collection to be sorted
                If uvVersion.Version > vDatabaseVersion Then
                    ApplyUpgradeUpgrade(scConnection, uvVersion)
                    vDatabaseVersion = uvVersion.Version
                    SetDatabaseVersion(scConnection, udDatabase, vDatabaseVersion)
                End If
            Next
            scConnection.Close()

        End Using
    End Sub

    Private Function GetDatabaseVersion(scConnection As SqlConnection, udDatabase As UpgradeDatabase) As Version
        Using cmdScript As New SqlCommand(udDatabase.SelectVersionSql, scConnection)

            Dim strVersion As Object = cmdScript.ExecuteScalar
            If strVersion Is Nothing OrElse TypeOf strVersion Is DBNull Then
                Return New Version(0, 0, 0, 0)
            Else
                Return New Version(CStr(strVersion))
            End If

        End Using
    End Function

    ''' <summary>
    ''' UpdateVersionSql runs first, and InsertVersionSql runs only when the update touched no rows,
    ''' so the version row is created on first use and updated after that. Both run in one
    ''' transaction; leaving the Using without reaching Commit disposes the transaction uncommitted,
    ''' which rolls it back.
    ''' </summary>
    Private Sub SetDatabaseVersion(scConnection As SqlConnection, udDatabase As UpgradeDatabase, vVersion As Version)
        Dim intReturnedValue As Integer
        Dim trTransaction As SqlTransaction = scConnection.BeginTransaction

        Using trTransaction

            Using cmdUpdate As New SqlCommand(udDatabase.UpdateVersionSql, scConnection, trTransaction)
                cmdUpdate.Parameters.AddWithValue("@DatabaseVersion", vVersion.ToString)
                intReturnedValue = cmdUpdate.ExecuteNonQuery
            End Using

            If intReturnedValue = 0 Then
                Using cmdInsert As New SqlCommand(udDatabase.InsertVersionSql, scConnection, trTransaction)
                    cmdInsert.Parameters.AddWithValue("@DatabaseVersion", vVersion.ToString)
                    cmdInsert.Parameters.AddWithValue("@DPSVersionID", g_AppSettings.DPSVersionID)
                    intReturnedValue = cmdInsert.ExecuteNonQuery
                End Using
            End If

            trTransaction.Commit()

        End Using
    End Sub

    ''' <summary>
    ''' Table names are read once per version, before any entry runs, so tables created by this
    ''' version's entries are not in lTables.
    ''' </summary>
    Private Sub ApplyUpgradeUpgrade(scConnection As SqlConnection, uvVersion As UpgradeVersion)
        Dim lTables As List(Of String) = GetListOfTables(scConnection)
        For Each equEntry As UpgradeEntryVersion In uvVersion.Upgrades
            If TypeOf equEntry Is UpgradeTable Then
                Dim utTable As UpgradeTable = DirectCast(equEntry, UpgradeTable)
                If lTables.Contains(utTable.TableName) Then
                    'Modify Table:

                    Dim dtDataTable As DataTable = GetTableDescription(scConnection, utTable.TableName)
                    ' Each UpgradeField is matched to its catalog row by name: it is left alone
                    ' when CompareColumn agrees, altered when it differs and added when no row
                    ' matches.
                    For Each eteEntry As UpgradeEntryTable In utTable.Upgrades
                        If TypeOf eteEntry Is UpgradeField Then
                            Dim ufField As UpgradeField = DirectCast(eteEntry, UpgradeField)
                            Dim drColumnDefinition As DataRow()
                            ' This is a DataTable.Select filter expression on the name column
                            ' returned by GetTableDescription.
                            Dim strSelect As String = "name = '" & ufField.FieldName & "'"
                            drColumnDefinition = dtDataTable.Select(strSelect)
                            If drColumnDefinition IsNot Nothing AndAlso drColumnDefinition.Count > 0 Then
                                If Not ufField.CompareColumn(drColumnDefinition(0)) Then
                                    'Column already exists, but doesn't match description, so alter it
                                    AlterTableField(scConnection, utTable.TableName, ufField)
                                End If
                            Else
                                'Column doesn't exist
                                AddTableField(scConnection, utTable.TableName, ufField)
                            End If
                        End If
                    Next
                Else
                    'Add table:
                    AddTable(scConnection, utTable)
                End If
                ' Record entries run only after all column work or AddTable, so the columns they
                ' write already exist. They run for new and existing tables alike.
                For Each eteEntry As UpgradeEntryTable In utTable.Upgrades
                    If TypeOf eteEntry Is UpgradeRecord Then
                        Dim urValue As UpgradeRecord = DirectCast(eteEntry, UpgradeRecord)
                        AlterTableValue(scConnection, utTable.TableName, urValue)
                    End If
                Next
            ElseIf TypeOf equEntry Is UpgradeProc Then
                Dim upProc As UpgradeProc = DirectCast(equEntry, UpgradeProc)
                ' The delegate gets the shared open connection with no transaction attached.
                upProc.Run(scConnection)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists the user tables (xtype 'U') from sysobjects in the connection's current database.
    ''' </summary>
    Private Function GetListOfTables(scConnection As SqlConnection) As List(Of String)
        Dim lTables As New List(Of String)
        Dim strScript As String = "SELECT name FROM sysobjects WHERE xtype='U'"
        Dim scCommand As New SqlCommand(strScript, scConnection)
        Using scCommand
            Dim dReader As SqlDataReader = scCommand.ExecuteReader

            If dReader.HasRows Then
                While dReader.Read
                    lTables.Add(CStr(dReader(0)))
                End While
            End If

            dReader.Close()
        End Using

        Return lTables
    End Function

    ''' <summary>
    ''' Returns one row per column of strTableName, using the names CompareColumn reads: datatype
    ''' from INFORMATION_SCHEMA, size as CHARACTER_MAXIMUM_LENGTH, precision and scale from
    ''' sys.columns. is_primary_key becomes 0 through ISNULL when the LEFT JOIN finds no primary-key
    ''' index on the column.
    ''' </summary>
    Private Function GetTableDescription(scConnection As SqlConnection, strTableName As String) As DataTable
        Dim strScript As String = "SELECT c.[name], " & _
                "c.[precision], " & _
                "c.[scale], " & _
                "isc.[CHARACTER_MAXIMUM_LENGTH] AS size, " & _
                "c.[is_nullable], " & _
                "c.[is_identity], " & _
                "ISNULL(i.[is_primary_key], 0) AS is_primary_key, " & _
                "isc.[DATA_TYPE] AS datatype, " & _
                "isc.[COLUMN_DEFAULT] AS [default] " & _
                "FROM sys.columns c " & _
                "INNER JOIN INFORMATION_SCHEMA.COLUMNS isc ON isc.[TABLE_NAME] = @TableName AND isc.[COLUMN_NAME] = c.[name] " & _
                "LEFT JOIN (sys.index_columns ic INNER JOIN sys.indexes i ON i.[object_id] = ic.[object_id] AND i.[index_id] = ic.[index_id] AND i.[is_primary_key] = 1) " & _
                "ON ic.[object_id] = c.[object_id] AND ic.[column_id] = c.[column_id] " & _
                "WHERE c.[object_id] = OBJECT_ID(@TableName)"

        Using scCommand As New SqlCommand(strScript, scConnection)

            scCommand.CommandTimeout = 30
            scCommand.Parameters.AddWithValue("@TableName", strTableName)

            Using daAdapter As New SqlDataAdapter(scCommand)

                Dim dtDataTable As New DataTable
                daAdapter.Fill(dtDataTable)

                Return dtDataTable

            End Using

        End Using
    End Function

    ''' <summary>
    ''' Builds one CREATE TABLE from the create definitions of every UpgradeField, joined by commas.
    ''' For example, Id Int with IsPrimaryKey and IsIdentity plus Name NVarChar with precision 50
    ''' give CREATE TABLE [T] ([Id] INT NOT NULL IDENTITY(1,1) PRIMARY KEY,[Name] NVARCHAR(50) NOT
    ''' NULL).
    ''' </summary>
    Private Sub AddTable(scConnection As SqlConnection, utTable As UpgradeTable)
        Dim lColumns As New List(Of String)
        For Each entData As UpgradeEntryTable In utTable.Upgrades
            If TypeOf entData Is UpgradeField Then
                Dim ufField As UpgradeField = DirectCast(entData, UpgradeField)
                lColumns.Add(ufField.GetCreateTableColumnDefinition)
            End If
            'Other types won't be processed when creating the table, as at this stage there is no table to perform any updates to
        Next
        Dim strScript As String = "CREATE TABLE [" & utTable.TableName & "] (" & String.Join(",", lColumns.ToArray) & ")"
        Using cmdCommand As New SqlCommand(strScript, scConnection)
            cmdCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' This uses the ALTER form of the definition, where a field with no DefaultValue is written as
    ''' NULL whatever IsNullable says. For example, Name NVarChar(50) becomes ALTER TABLE [T] ADD
    ''' [Name] NVARCHAR(50) NULL.
    ''' </summary>
    Private Sub AddTableField(scConnection As SqlConnection, strTable As String, ufField As UpgradeField)
        Dim strScript As String = "ALTER TABLE [" & strTable & "] ADD " & ufField.GetAlterTableColumnDefinition
        Using cmdCommand As New SqlCommand(strScript, scConnection)
            cmdCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Reached only when CompareColumn reports a mismatch. The column is redefined with the same
    ''' ALTER definition that AddTableField uses.
    ''' </summary>
    Private Sub AlterTableField(scConnection As SqlConnection, strTable As String, ufField As UpgradeField)
        Dim strScript As String = "ALTER TABLE [" & strTable & "] ALTER COLUMN " & ufField.GetAlterTableColumnDefinition
        Using cmdCommand As New SqlCommand(strScript, scConnection)
            cmdCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' There are two modes. With no test field or no test value, it counts the rows whose
    ''' UpdateField equals UpdateValue and inserts a one-column row when none exist and
    ''' AddIfNotExist is set. Otherwise it sets UpdateField on every row whose TestField equals
    ''' TestValue, and inserts a TestField/UpdateField row only when no row was updated and
    ''' AddIfNotExist is set.
    ''' </summary>
    Private Sub AlterTableValue(scConnection As SqlConnection, strTable As String, urRecord As UpgradeRecord)
        If urRecord.TestField Is Nothing OrElse urRecord.TestValue Is Nothing OrElse urRecord.TestField.Length = 0 Then 'If no test field specified or no test value specified, then only test against the updating field
            Dim strScript As String = "SELECT COUNT(*) FROM [" & strTable & "] WHERE [" & urRecord.UpdateField & "] = @Value"
            Dim intRecords As Integer
            Using cmdSelect As New SqlCommand(strScript, scConnection)
                cmdSelect.Parameters.AddWithValue("@Value", urRecord.UpdateValue)
                intRecords = CInt(cmdSelect.ExecuteScalar)
            End Using
            ' This branch never changes existing rows; with AddIfNotExist False it only counts
            ' them.
            If intRecords = 0 AndAlso urRecord.AddIfNotExist Then 'New record is required
                strScript = "INSERT INTO [" & strTable & "] ([" & urRecord.UpdateField & "]) VALUES (@UpdateValue)"
                Using cmdUpdate As New SqlCommand(strScript, scConnection)
                    cmdUpdate.Parameters.AddWithValue("@UpdateValue", urRecord.UpdateValue)
                    intRecords = cmdUpdate.ExecuteNonQuery()
                End Using
            End If
        Else
            ' Every matching row is updated, and the affected-row count from ExecuteNonQuery
            ' decides whether the insert below runs.
            Dim strScript As String = "UPDATE [" & strTable & "] SET [" & urRecord.UpdateField & "] = @Value WHERE [" & urRecord.TestField & "] = @Entry"
            Dim intRecords As Integer
            Using cmdSelect As New SqlCommand(strScript, scConnection)
                cmdSelect.Parameters.AddWithValue("@Entry", urRecord.TestValue)
                cmdSelect.Parameters.AddWithValue("@Value", urRecord.UpdateValue)
                intRecords = cmdSelect.ExecuteNonQuery()
            End Using
            If intRecords = 0 AndAlso urRecord.AddIfNotExist Then 'New record is required
                strScript = "INSERT INTO [" & strTable & "] ([" & urRecord.TestField & "], [" & urRecord.UpdateField & "]) VALUES (@TestField, @UpdateValue)"
                Using cmdUpdate As New SqlCommand(strScript, scConnection)
                    cmdUpdate.Parameters.AddWithValue("@TestField", urRecord.TestValue)
                    cmdUpdate.Parameters.AddWithValue("@UpdateValue", urRecord.UpdateValue)
                    intRecords = cmdUpdate.ExecuteNonQuery()
                End Using
            End If
        End If
    End Sub

#End Region

End Module
