' A strongly typed ADO.NET dataset holding a single table of welder names, each with an optional
' Short sort order. The outer class nests the typed table, its typed row and the row-event
' argument class. The dataset builds the table in InitClass, and InitVars re-reads the cached
' table reference after cloning, deserialization or a table removal. Every row is created through
' NewRowFromBuilder, so each row is a clsDrmWelderName that keeps its own table to reach its
' columns. The table's row-event overrides forward each base event as a typed event carrying the
' typed row.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml

Partial Friend NotInheritable Class clsDBmWelderName
    Partial Friend Class clsDtmWelderName
        Inherits TypedTableBase(Of clsDrmWelderName)

        ''' <summary>
        ''' Signature of the typed row events; the On* overrides below raise them with arguments
        ''' that wrap the typed row and its DataRowAction.
        ''' </summary>
        Public Delegate Sub mWelderNameRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtmWelderNameRowChangeEventArgs)

        ''' <summary>
        ''' Adds a row already made by NewmWelderNameRow; Rows.Add throws if the row belongs to
        ''' another table or is already in this one.
        ''' </summary>
        Public Overloads Sub AddmWelderNameRow(ByVal row As clsDrmWelderName)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values go in by column position, so the array order must match the order InitClass adds
        ''' columns: AddmWelderNameRow("A", 3) gives WelderName "A" and SortOrder 3.
        ''' </summary>
        Public Overloads Function AddmWelderNameRow(ByVal WelderName As String, ByVal SortOrder As Short) As clsDrmWelderName
            ' NewRow goes through NewRowFromBuilder, which is why this cast to the typed row
            ' holds.
            Dim rowmWelderNameRow As clsDrmWelderName = CType(Me.NewRow, clsDrmWelderName)
            Dim columnValuesArray() As Object = New Object() {WelderName, SortOrder}
            rowmWelderNameRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowmWelderNameRow)
            Return rowmWelderNameRow
        End Function

        ''' <summary>
        ''' The base Clone copies only the schema; InitVars then binds the column fields to the
        ''' clone's own columns, so the clone's typed accessors do not point at this table's
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtmWelderName = CType(MyBase.Clone, clsDtmWelderName)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Copies made by the base class are created here, so they stay typed and the cast in Clone
        ''' succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtmWelderName()
        End Function

        ''' <summary>
        ''' Finds the columns by name for tables whose columns already exist; a missing column
        ''' leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcWelderName = Me.Columns("WelderName")
            Me.m_dcSortOrder = Me.Columns("SortOrder")
        End Sub

        ''' <summary>
        ''' The order of Columns.Add fixes the ItemArray positions. WelderName rejects DBNull, so a
        ''' row without a name cannot be added; SortOrder may be null.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcWelderName = New DataColumn("WelderName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcWelderName.AllowDBNull = False
            Me.Columns.Add(Me.m_dcWelderName)
            Me.m_dcSortOrder = New DataColumn("SortOrder", GetType(Short), Nothing, System.Data.MappingType.Element)
            Me.m_dcSortOrder.AllowDBNull = True
            Me.Columns.Add(Me.m_dcSortOrder)
        End Sub

        ''' <summary>
        ''' Returns a detached typed row; fill it in, then pass it to AddmWelderNameRow(row).
        ''' </summary>
        Public Function NewmWelderNameRow() As clsDrmWelderName
            Return CType(Me.NewRow, clsDrmWelderName)
        End Function

        ''' <summary>
        ''' Called for every new row, including rows that arrive by Merge, so each row in the table
        ''' is a clsDrmWelderName.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrmWelderName(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrmWelderName)
        End Function

        ''' <summary>
        ''' The base event runs first, so plain RowChanged handlers see the change before typed
        ''' handlers; the cast holds because NewRowFromBuilder makes every row typed.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent mWelderNameRowChanged(Me, New clsDtmWelderNameRowChangeEventArgs(CType(e.Row, clsDrmWelderName), e.Action))
        End Sub

        ''' <summary>
        ''' An exception thrown by a base RowChanging handler stops the change, and the typed event
        ''' is then not raised.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent mWelderNameRowChanging(Me, New clsDtmWelderNameRowChangeEventArgs(CType(e.Row, clsDrmWelderName), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent mWelderNameRowDeleted(Me, New clsDtmWelderNameRowChangeEventArgs(CType(e.Row, clsDrmWelderName), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent mWelderNameRowDeleting(Me, New clsDtmWelderNameRowChangeEventArgs(CType(e.Row, clsDrmWelderName), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection rather than marking it Deleted.
        ''' </summary>
        Public Sub RemovemWelderNameRow(ByVal row As clsDrmWelderName)
            Me.Rows.Remove(row)
        End Sub

    End Class

    ''' <summary>
    ''' Typed row whose properties reach their columns through the table cached at construction.
    ''' </summary>
    Friend Class clsDrmWelderName
        Inherits DataRow

        ''' <summary>
        ''' Set once in the constructor, so each property looks up its column object rather than a
        ''' column name.
        ''' </summary>
        Private m_dtmWelderName As clsDtmWelderName

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so Me.Table is the typed
            ' table that called NewRowFromBuilder.
            Me.m_dtmWelderName = CType(Me.Table, clsDtmWelderName)
        End Sub

        Public Property WelderName() As String
            Get
                ' A new row with no name set holds DBNull, and this cast then throws
                ' InvalidCastException.
                Return CType(Me(Me.m_dtmWelderName.WelderNameColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtmWelderName.WelderNameColumn) = value
            End Set
        End Property

        Public Property SortOrder() As Short
            Get
                ' A null SortOrder makes the cast throw InvalidCastException, which is rethrown as
                ' StrongTypingException; call IsSortOrderNull first.
                Try
                    Return CType(Me(Me.m_dtmWelderName.SortOrderColumn), Short)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SortOrder' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                ' The Short setter can only store a number; SetSortOrderNull is the way to clear
                ' the value.
                Me(Me.m_dtmWelderName.SortOrderColumn) = value
            End Set
        End Property

        Public Function IsSortOrderNull() As Boolean
            Return Me.IsNull(Me.m_dtmWelderName.SortOrderColumn)
        End Function

        Public Sub SetSortOrderNull()
            ' Convert.DBNull is DBNull.Value, the value IsSortOrderNull tests for.
            Me(Me.m_dtmWelderName.SortOrderColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Holds the row and action of one row event for typed handlers; both are set only in the
    ''' constructor.
    ''' </summary>
    Friend Class clsDtmWelderNameRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrmWelderName
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrmWelderName, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrmWelderName
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class

''' <summary>
''' Typed dataset whose table, named "mWelderName", is reached through the cached field below.
''' </summary>
Friend Class clsDsmWelderName
    Inherits DataSet

    ''' <summary>
    ''' Cached table reference; InitVars rewrites it whenever the table set may have changed.
    ''' </summary>
    Private dtmWelderName As clsDBmWelderName.clsDtmWelderName
    ''' <summary>
    ''' Kept in a private field, which is why Clone copies it by hand.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Sub New()
        ' BeginInit and EndInit bracket the table setup; the handlers let a removed table refresh
        ' the cached field.
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
     Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' Binary streams take a short path: only the table reference is re-read, without rebinding
        ' columns, and the handlers are attached.
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' XML streams carry the schema as a string stored under "XmlSchema".
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With the schema included, it is read into a plain DataSet, its mWelderName table is
        ' rebuilt as the typed table, dataset properties are copied, any other tables are merged
        ' in with MissingSchemaAction.Add, and the cached field is refreshed.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not (ds.Tables("mWelderName") Is Nothing) Then
                Me.Tables.Add(New clsDBmWelderName.clsDtmWelderName(ds.Tables("mWelderName")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data and must follow the schema steps, because the data needs the columns
        ' to exist.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property mWelderName() As clsDBmWelderName.clsDtmWelderName
        Get
            Return Me.dtmWelderName
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(True)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows only changes the designer attributes; the base collection is returned unchanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the schema; InitVars rebinds the cached table and columns to the
        ' clone.
        Dim cln As clsDsmWelderName = CType(MyBase.Clone, clsDsmWelderName)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' Reset empties the set first, because adding a second table named mWelderName would throw
        ' DuplicateNameException. The steps that follow match the deserialization constructor.
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If Not (ds.Tables("mWelderName") Is Nothing) Then
                Me.Tables.Add(New clsDBmWelderName.clsDtmWelderName(ds.Tables("mWelderName")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Reads into the current schema, then refreshes the cached table and columns.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' Writes the schema to memory and then parses it; setting Position to 0 is needed so
        ' reading starts at the start of the stream.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Friend Sub InitVars(ByVal initTable As Boolean)
        Me.dtmWelderName = CType(MyBase.Tables("mWelderName"), clsDBmWelderName.clsDtmWelderName)
        If (initTable = True) Then
            If Not (Me.dtmWelderName Is Nothing) Then
                Me.dtmWelderName.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitClass()
        Me.DataSetName = "mWelderName"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/mWelderName.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        Me.dtmWelderName = New clsDBmWelderName.clsDtmWelderName()
        MyBase.Tables.Add(Me.dtmWelderName)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function ShouldSerializemWelderName() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As clsDsmWelderName = New clsDsmWelderName()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Schemas are compared only when xs already holds one for this target namespace.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas of different lengths cannot be identical, so the byte scan is
                    ' skipped.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Both streams advance together while their bytes match; if s1 reaches its
                        ' end, every byte matched and the schema is already present.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' Finally closes both streams, even after the early Return.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when no identical schema was found, including when the namespace exists with
        ' different content.
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub mWelderNameRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDBmWelderName.clsDtmWelderNameRowChangeEventArgs)

End Class
