Imports System.Data.SqlClient
Imports System.Globalization

Public Class UpgradeDatabase 'All properties are public to allow calls using: New UpgradeDatabase(SelectVersionSql:= "SELECT VersionNumber FROM Version", UpdateVersionSql:= "UPDATE Version SET VersionNumber = @DatabaseVersion", InsertVersionSql:= "INSERT INTO Version (VersionNumber) VALUES (@DatabaseVersion)", New UpgradeVersion(...), New UpgradeVersion(...))

    Public SelectVersionSql As String
    Public UpdateVersionSql As String
    Public InsertVersionSql As String
    Public Versions As UpgradeVersion()

    Public Sub New(SelectVersionSql As String, UpdateVersionSql As String, InsertVersionSql As String, ParamArray Versions() As UpgradeVersion)
        Me.SelectVersionSql = SelectVersionSql
        Me.UpdateVersionSql = UpdateVersionSql
        Me.InsertVersionSql = InsertVersionSql
        Me.Versions = Versions
    End Sub

End Class


'Each of the following classes are constructs used to define the structure of the UpgradeDatabase class
Public Class UpgradeVersion 'All properties are public to allow calls using: New UpgradeVersion("#.#.#.#", New UpgradeTable(...), New UpgradeProc(... Sub...End Sub ...)

    Public Version As Version
    Public Upgrades As UpgradeEntryVersion()

    Public Sub New(Version As String, ParamArray Upgrades() As UpgradeEntryVersion)
        Me.Version = New Version(Version)
        Me.Upgrades = Upgrades
    End Sub

End Class

''' <summary>
''' A free-form step in a version. It runs in the order it was declared among that version's other
''' entries.
''' </summary>
Public Class UpgradeProc
    Inherits UpgradeEntryVersion

    ''' <summary>
    ''' Runs on the open upgrade connection with no transaction. If a later step fails, the version
    ''' is applied again, so the sub must be able to run twice.
    ''' </summary>
    Delegate Sub UpgradeProcedure(scConnection As SqlConnection) 'Sub shall take exactly one parameter of Type: SqlConnection, which will be the connection to the database

    Private m_dProcedure As UpgradeProcedure

    Public Sub New(Procedure As UpgradeProcedure)
        m_dProcedure = Procedure
    End Sub

    Friend Sub Run(scConnection As SqlConnection)
        m_dProcedure(scConnection)
    End Sub

End Class

''' <summary>
''' If the table is missing, it is created from its fields. Otherwise each field is added or
''' altered. Records are applied after the fields in both cases.
''' </summary>
Public Class UpgradeTable
    Inherits UpgradeEntryVersion

    Public TableName As String
    Public Upgrades As UpgradeEntryTable()

    Public Sub New(TableName As String, ParamArray Upgrades() As UpgradeEntryTable)
        Me.TableName = TableName
        Me.Upgrades = Upgrades
    End Sub

End Class

Public Class UpgradeField
    Inherits UpgradeEntryTable

    Public FieldName As String
    Public FieldType As SqlDbType
    Public Precision As Integer
    Public PrecisionSpecified As Boolean
    Public Scale As Integer
    Public ScaleSpecified As Boolean
    Public IsPrimaryKey As Boolean
    Public IsNullable As Boolean
    Public DefaultValue As Object
    Public IsIdentity As Boolean

    ''' <summary>
    ''' Leaves precision and scale unspecified and the column NOT NULL with no default.
    ''' </summary>
    Public Sub New(FieldName As String, FieldType As SqlDbType)
        Me.FieldName = FieldName
        Me.FieldType = FieldType
        IsPrimaryKey = False
    End Sub

    ''' <summary>
    ''' -1 means "not given" for Precision and Scale, so -1 cannot be used as a real value. For
    ''' example, Precision 18 and Scale 2 on a Decimal field named Amount gives "[Amount]
    ''' DECIMAL(18,2) NOT NULL".
    ''' </summary>
    Public Sub New(FieldName As String, FieldType As SqlDbType, Optional Precision As Integer = -1, Optional Scale As Integer = -1, Optional IsPrimaryKey As Boolean = False, Optional IsNullable As Boolean = False, Optional DefaultValue As Object = Nothing, Optional IsIdentity As Boolean = False)
        Me.FieldName = FieldName
        Me.FieldType = FieldType
        If Precision <> -1 Then
            PrecisionSpecified = True
            Me.Precision = Precision
        End If
        If Scale <> -1 Then
            ScaleSpecified = True
            Me.Scale = Scale
        End If
        Me.IsPrimaryKey = IsPrimaryKey
        Me.IsNullable = IsNullable
        Me.DefaultValue = DefaultValue
        Me.IsIdentity = IsIdentity
    End Sub

    Friend Function GetCreateTableColumnDefinition() As String
        ' The enum name is used as the SQL type, so SqlDbType.NVarChar becomes NVARCHAR.
        Dim strColumnDefinition As String = "[" & FieldName & "] " & If(FieldType = SqlDbType.Variant, "SQL_VARIANT", FieldType.ToString.ToUpper)
        ' Scale without precision is dropped. Precision 50 alone gives NVARCHAR(50).
        If PrecisionSpecified And ScaleSpecified Then
            strColumnDefinition &= "(" & Precision & "," & Scale & ")"
        ElseIf PrecisionSpecified And Not ScaleSpecified Then
            strColumnDefinition &= "(" & Precision & ")"
        End If

        If IsNullable Then
            strColumnDefinition &= " NULL"
        Else
            strColumnDefinition &= " NOT NULL"
        End If
        ' Nothing means no DEFAULT clause at all. Pass DBNull.Value to get DEFAULT NULL.
        If DefaultValue IsNot Nothing Then
            If TypeOf DefaultValue Is DBNull OrElse DefaultValue Is Nothing Then
                strColumnDefinition &= " DEFAULT NULL" 'Not sure why you would have a column that was not nullable, has a default of NULL, and then you overwrite that now to create a non-nullable column... but no harm in being able to create the column definition
            ElseIf TypeOf DefaultValue Is String Then
                ' Quotes are doubled so the text stays one literal: it's becomes 'it''s'.
                strColumnDefinition &= " DEFAULT '" & CStr(DefaultValue).Replace("'", "''") & "'"
            ElseIf TypeOf DefaultValue Is Date Then
                ' Fractional seconds are not written, so milliseconds in the default are lost.
                strColumnDefinition &= " DEFAULT '" & CDate(DefaultValue).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
            ElseIf TypeOf DefaultValue Is Guid Then
                strColumnDefinition &= " DEFAULT NEWID()" 'We assume that if a GUID is passed as default value we wish to generate a unique GUID (if we wanted to set a specific GUID, I'd have to be passed in some format, so I don't wish to decide on that for now, so for GUIDs the only default is NEWID())
            ElseIf TypeOf DefaultValue Is Boolean Then
                If CBool(DefaultValue) = True Then
                    strColumnDefinition &= " DEFAULT 1"
                Else
                    strColumnDefinition &= " DEFAULT 0"
                End If
            ElseIf TypeOf DefaultValue Is Byte OrElse TypeOf DefaultValue Is SByte OrElse TypeOf DefaultValue Is Short OrElse TypeOf DefaultValue Is UShort OrElse TypeOf DefaultValue Is Integer OrElse TypeOf DefaultValue Is UInteger OrElse TypeOf DefaultValue Is Long OrElse TypeOf DefaultValue Is ULong OrElse TypeOf DefaultValue Is Single OrElse TypeOf DefaultValue Is Double OrElse TypeOf DefaultValue Is Decimal Then
                strColumnDefinition &= " DEFAULT " & Convert.ToString(DefaultValue, CultureInfo.InvariantCulture)
            Else
                strColumnDefinition &= " DEFAULT " & CStr(DefaultValue)
            End If

        End If
        If IsIdentity Then
            ' The first row gets 1 and each later row one more.
            strColumnDefinition &= " IDENTITY(1,1)"
        End If
        If IsPrimaryKey Then
            strColumnDefinition &= " PRIMARY KEY"
        End If

        Return strColumnDefinition
    End Function

    ''' <summary>
    ''' Used for both ADD and ALTER COLUMN. Without a default the column is always written NULL,
    ''' whatever IsNullable says.
    ''' </summary>
    Friend Function GetAlterTableColumnDefinition() As String
        Dim strColumnDefinition As String = "[" & FieldName & "] " & If(FieldType = SqlDbType.Variant, "SQL_VARIANT", FieldType.ToString.ToUpper)
        If PrecisionSpecified And ScaleSpecified Then
            strColumnDefinition &= "(" & Precision & "," & Scale & ")"
        ElseIf PrecisionSpecified And Not ScaleSpecified Then
            strColumnDefinition &= "(" & Precision & ")"
        End If

        ' With a default, IsNullable decides. SQL Server fills existing rows with the default, so
        ' a NOT NULL column can be added to a table that already holds rows.
        If DefaultValue IsNot Nothing Then
            If IsNullable Then
                strColumnDefinition &= " NULL"
            Else
                strColumnDefinition &= " NOT NULL"
            End If
        Else
            strColumnDefinition &= " NULL" 'If the column previously didn't provided no default, it meant that it was not nullable. If we now change it to have no default, we need to alter it to be NULL, as a definition of NULL for the field is mandatory (so it can be optional) for TABLE ALTER statements
        End If

        If DefaultValue IsNot Nothing Then
            If TypeOf DefaultValue Is DBNull OrElse DefaultValue Is Nothing Then
                strColumnDefinition &= " DEFAULT NULL" 'Not sure why you would have a column that was not nullable, has a default of NULL, and then you overwrite that now to create a non-nullable column... but no harm in being able to create the column definition
            ElseIf TypeOf DefaultValue Is String Then
                strColumnDefinition &= " DEFAULT '" & CStr(DefaultValue).Replace("'", "''") & "'"
            ElseIf TypeOf DefaultValue Is Date Then
                strColumnDefinition &= " DEFAULT '" & CDate(DefaultValue).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
            ElseIf TypeOf DefaultValue Is Guid Then
                strColumnDefinition &= " DEFAULT NEWID()"
            ElseIf TypeOf DefaultValue Is Boolean Then
                If CBool(DefaultValue) = True Then
                    strColumnDefinition &= " DEFAULT 1"
                Else
                    strColumnDefinition &= " DEFAULT 0"
                End If
            ElseIf TypeOf DefaultValue Is Byte OrElse TypeOf DefaultValue Is SByte OrElse TypeOf DefaultValue Is Short OrElse TypeOf DefaultValue Is UShort OrElse TypeOf DefaultValue Is Integer OrElse TypeOf DefaultValue Is UInteger OrElse TypeOf DefaultValue Is Long OrElse TypeOf DefaultValue Is ULong OrElse TypeOf DefaultValue Is Single OrElse TypeOf DefaultValue Is Double OrElse TypeOf DefaultValue Is Decimal Then
                strColumnDefinition &= " DEFAULT " & Convert.ToString(DefaultValue, CultureInfo.InvariantCulture)
            Else
                strColumnDefinition &= " DEFAULT " & CStr(DefaultValue)
            End If

        End If
        If IsIdentity Then
            strColumnDefinition &= " IDENTITY(1,1)"
        End If
        If IsPrimaryKey Then
            strColumnDefinition &= " PRIMARY KEY"
        End If

        Return strColumnDefinition
    End Function

    ''' <summary>
    ''' Returns False when the existing column (a row from GetTableDescription) differs from this
    ''' definition, which leads to ALTER COLUMN. The default value is not compared, so changing only
    ''' DefaultValue leaves an existing column untouched.
    ''' </summary>
    Friend Function CompareColumn(drColDef As DataRow) As Boolean
        If FieldType = SqlDbType.Variant And CStr(drColDef("datatype")) <> "sql_variant" Then Return False

        ' Enum names are compared lower-cased: SqlDbType.NVarChar matches "nvarchar".
        If FieldType <> SqlDbType.Variant AndAlso CStr(drColDef("datatype")) <> FieldType.ToString.ToLower Then Return False

        Select Case FieldType
            Case SqlDbType.Binary, SqlDbType.Char, SqlDbType.NChar, SqlDbType.NVarChar, _
                 SqlDbType.VarBinary, SqlDbType.VarChar
                ' size holds CHARACTER_MAXIMUM_LENGTH, so Precision must equal the declared
                ' length, e.g. 50 for NVARCHAR(50).
                If Precision <> CInt(drColDef("size")) Then Return False
            Case SqlDbType.Time, SqlDbType.DateTime2, SqlDbType.DateTimeOffset
                ' For these types the fractional-second digits are reported as scale, so
                ' DATETIME2(3) needs Precision 3.
                If Precision <> CInt(drColDef("scale")) Then Return False
            Case SqlDbType.[Decimal]
                ' DECIMAL(18,2) matches only Precision 18 and Scale 2.
                If Precision <> CInt(drColDef("precision")) Or Scale <> CInt(drColDef("scale")) Then Return False
            ' These types carry no length, so only nullability, identity and key are checked.
            Case SqlDbType.BigInt, SqlDbType.Bit, SqlDbType.DateTime, SqlDbType.Float, SqlDbType.Image, _
                 SqlDbType.Int, SqlDbType.Money, SqlDbType.NText, SqlDbType.Real, SqlDbType.UniqueIdentifier, _
                 SqlDbType.SmallDateTime, SqlDbType.SmallInt, SqlDbType.SmallMoney, SqlDbType.Text, _
                 SqlDbType.Timestamp, SqlDbType.TinyInt, SqlDbType.Variant, SqlDbType.Xml, SqlDbType.[Date]
        End Select

        ' Only a NOT NULL column that should become nullable counts as a difference. A nullable
        ' column defined as not nullable is left as it is.
        If Not CBool(drColDef("is_nullable")) And IsNullable Then Return False

        If CBool(drColDef("is_identity")) <> IsIdentity Then Return False
        If CBool(drColDef("is_primary_key")) <> IsPrimaryKey Then Return False

        Return True
    End Function

End Class

''' <summary>
''' With TestField and TestValue set, UpdateField is set on every row where TestField equals
''' TestValue. Without them, the code only checks that UpdateValue exists. Either way a row is
''' inserted when nothing matched and AddIfNotExist is True.
''' </summary>
Public Class UpgradeRecord
    Inherits UpgradeEntryTable

    Public TestField As String
    Public TestValue As Object
    Public UpdateField As String
    Public UpdateValue As Object
    Public AddIfNotExist As Boolean

    Public Sub New(TestField As String, TestValue As Object, UpdateField As String, UpdateValue As Object, AddIfNotExist As Boolean)
        Me.TestField = TestField
        Me.TestValue = TestValue
        Me.UpdateField = UpdateField
        Me.UpdateValue = UpdateValue
        Me.AddIfNotExist = AddIfNotExist
    End Sub

End Class

''' <summary>
''' Common base so UpgradeField and UpgradeRecord can be mixed in one ParamArray. Other subclasses
''' are ignored by the type tests.
''' </summary>
Public MustInherit Class UpgradeEntryTable
End Class

''' <summary>
''' Common base so UpgradeTable and UpgradeProc can be mixed in one ParamArray. Other subclasses are
''' ignored.
''' </summary>
Public MustInherit Class UpgradeEntryVersion
End Class
