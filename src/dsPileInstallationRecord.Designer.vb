'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsPileInstallationRecord"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsPileInstallationRecord
    Inherits Global.System.Data.DataSet
    
    Private tablePileInstallationRecord As PileInstallationRecordDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("PileInstallationRecord")) Is Nothing) Then
                MyBase.Tables.Add(New PileInstallationRecordDataTable(ds.Tables("PileInstallationRecord")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PileInstallationRecord() As PileInstallationRecordDataTable
        Get
            Return Me.tablePileInstallationRecord
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsPileInstallationRecord = CType(MyBase.Clone,dsPileInstallationRecord)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("PileInstallationRecord")) Is Nothing) Then
                MyBase.Tables.Add(New PileInstallationRecordDataTable(ds.Tables("PileInstallationRecord")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablePileInstallationRecord = CType(MyBase.Tables("PileInstallationRecord"),PileInstallationRecordDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePileInstallationRecord) Is Nothing) Then
                Me.tablePileInstallationRecord.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsPileInstallationRecord"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsPileInstallationRecord.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablePileInstallationRecord = New PileInstallationRecordDataTable()
        MyBase.Tables.Add(Me.tablePileInstallationRecord)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializePileInstallationRecord() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsPileInstallationRecord = New dsPileInstallationRecord()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub PileInstallationRecordRowChangeEventHandler(ByVal sender As Object, ByVal e As PileInstallationRecordRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PileInstallationRecordDataTable
        Inherits Global.System.Data.TypedTableBase(Of PileInstallationRecordRow)
        
        Private columnNo As Global.System.Data.DataColumn
        
        Private columnPipeNumber As Global.System.Data.DataColumn
        
        Private columnPileNumber As Global.System.Data.DataColumn
        
        Private columnPileDiameter As Global.System.Data.DataColumn
        
        Private columnInstallationDate As Global.System.Data.DataColumn
        
        Private columnPilingRigNo As Global.System.Data.DataColumn
        
        Private columnHammerEnegery As Global.System.Data.DataColumn
        
        Private columnHammerModel As Global.System.Data.DataColumn
        
        Private columnWeight As Global.System.Data.DataColumn
        
        Private columnPreDrill As Global.System.Data.DataColumn
        
        Private columnPreDrillDate As Global.System.Data.DataColumn
        
        Private columnPreDrillDiameter As Global.System.Data.DataColumn
        
        Private columnPreDrillDepth As Global.System.Data.DataColumn
        
        Private columnPitchedLength As Global.System.Data.DataColumn
        
        Private columnPitchedLength2 As Global.System.Data.DataColumn
        
        Private columnPitchedLength3 As Global.System.Data.DataColumn
        
        Private columnDrivenLength As Global.System.Data.DataColumn
        
        Private columnPlatformRL As Global.System.Data.DataColumn
        
        Private columnPileCutOffRL As Global.System.Data.DataColumn
        
        Private columnPileToeRL As Global.System.Data.DataColumn
        
        Private columnFinalSet As Global.System.Data.DataColumn
        
        Private columnFinalDropHeight As Global.System.Data.DataColumn
        
        Private columnVerticalityX As Global.System.Data.DataColumn
        
        Private columnVerticalityY As Global.System.Data.DataColumn
        
        Private columnPileOffSetX As Global.System.Data.DataColumn
        
        Private columnPileOffSetY As Global.System.Data.DataColumn
        
        Private columnPileHeave As Global.System.Data.DataColumn
        
        Private columnGroundHeave As Global.System.Data.DataColumn
        
        Private columnTopOfPlug As Global.System.Data.DataColumn
        
        Private columnPileDrilledOut As Global.System.Data.DataColumn
        
        Private columnLengthCutOffPile As Global.System.Data.DataColumn
        
        Private columnPileSpliced As Global.System.Data.DataColumn
        
        Private columnSpliceSectionLength As Global.System.Data.DataColumn
        
        Private columnSpliceBarcode As Global.System.Data.DataColumn
        
        Private columnSpliceDepth As Global.System.Data.DataColumn
        
        Private columnSpliceDate As Global.System.Data.DataColumn
        
        Private columnReStrike As Global.System.Data.DataColumn
        
        Private columnReStrikeDate As Global.System.Data.DataColumn
        
        Private columnReStrikeLenDriven As Global.System.Data.DataColumn
        
        Private columnReStrikeSet As Global.System.Data.DataColumn
        
        Private columnReStrikeDropHeight As Global.System.Data.DataColumn
        
        Private columnComments As Global.System.Data.DataColumn
        
        Private columnPilingEngineerName As Global.System.Data.DataColumn
        
        Private columnPilingEngineerSignature As Global.System.Data.DataColumn
        
        Private columnPilingEngineerName2 As Global.System.Data.DataColumn
        
        Private columnPilingEngineerSignature2 As Global.System.Data.DataColumn
        
        Private columnInspectorName As Global.System.Data.DataColumn
        
        Private columnInspectorSignature As Global.System.Data.DataColumn
        
        Private columnReDriveDate As Global.System.Data.DataColumn
        
        Private columnTotalLengthDriven As Global.System.Data.DataColumn
        
        Private columnReDriveFinalSet As Global.System.Data.DataColumn
        
        Private columnReDriveDropHeight As Global.System.Data.DataColumn
        
        Private columnReDriveRigNo As Global.System.Data.DataColumn
        
        Private columnReDriveToeRL As Global.System.Data.DataColumn
        
        Private columnPileSize As Global.System.Data.DataColumn
        
        Private columnPileLoad As Global.System.Data.DataColumn
        
        Private columnTargetDepth As Global.System.Data.DataColumn
        
        Private columnSectionCastDate As Global.System.Data.DataColumn
        
        Private columnSectionCastDate2 As Global.System.Data.DataColumn
        
        Private columnSectionCastDate3 As Global.System.Data.DataColumn
        
        Private columnSectionNo As Global.System.Data.DataColumn
        
        Private columnSectionNo2 As Global.System.Data.DataColumn
        
        Private columnSectionNo3 As Global.System.Data.DataColumn
        
        Private columnTempCompression As Global.System.Data.DataColumn
        
        Private columnPileLayoutDrawing As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "PileInstallationRecord"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PipeNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPipeNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileDiameterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileDiameter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InstallationDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInstallationDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PilingRigNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPilingRigNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HammerEnegeryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHammerEnegery
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HammerModelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHammerModel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PreDrillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreDrill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PreDrillDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreDrillDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PreDrillDiameterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreDrillDiameter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PreDrillDepthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreDrillDepth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PitchedLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPitchedLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PitchedLength2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPitchedLength2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PitchedLength3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPitchedLength3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DrivenLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDrivenLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PlatformRLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlatformRL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileCutOffRLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileCutOffRL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileToeRLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileToeRL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FinalSetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFinalSet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FinalDropHeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFinalDropHeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VerticalityXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVerticalityX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VerticalityYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVerticalityY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileOffSetXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileOffSetX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileOffSetYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileOffSetY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileHeaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileHeave
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GroundHeaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroundHeave
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TopOfPlugColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTopOfPlug
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileDrilledOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileDrilledOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LengthCutOffPileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLengthCutOffPile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileSplicedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileSpliced
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SpliceSectionLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpliceSectionLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SpliceBarcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpliceBarcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SpliceDepthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpliceDepth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SpliceDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpliceDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReStrikeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReStrike
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReStrikeDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReStrikeDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReStrikeLenDrivenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReStrikeLenDriven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReStrikeSetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReStrikeSet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReStrikeDropHeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReStrikeDropHeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CommentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PilingEngineerNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPilingEngineerName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PilingEngineerSignatureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPilingEngineerSignature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PilingEngineerName2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPilingEngineerName2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PilingEngineerSignature2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPilingEngineerSignature2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InspectorNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInspectorName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InspectorSignatureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInspectorSignature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReDriveDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReDriveDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalLengthDrivenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalLengthDriven
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReDriveFinalSetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReDriveFinalSet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReDriveDropHeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReDriveDropHeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReDriveRigNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReDriveRigNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReDriveToeRLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReDriveToeRL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileSize
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileLoad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TargetDepthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTargetDepth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SectionCastDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionCastDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SectionCastDate2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionCastDate2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SectionCastDate3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionCastDate3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SectionNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SectionNo2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionNo2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SectionNo3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSectionNo3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TempCompressionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTempCompression
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PileLayoutDrawingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPileLayoutDrawing
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PileInstallationRecordRow
            Get
                Return CType(Me.Rows(index),PileInstallationRecordRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PileInstallationRecordRowChanging As PileInstallationRecordRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PileInstallationRecordRowChanged As PileInstallationRecordRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PileInstallationRecordRowDeleting As PileInstallationRecordRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PileInstallationRecordRowDeleted As PileInstallationRecordRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddPileInstallationRecordRow(ByVal row As PileInstallationRecordRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddPileInstallationRecordRow( _
                    ByVal PipeNumber As String,  _
                    ByVal PileNumber As String,  _
                    ByVal PileDiameter As String,  _
                    ByVal InstallationDate As String,  _
                    ByVal PilingRigNo As String,  _
                    ByVal HammerEnegery As String,  _
                    ByVal HammerModel As String,  _
                    ByVal Weight As String,  _
                    ByVal PreDrill As String,  _
                    ByVal PreDrillDate As String,  _
                    ByVal PreDrillDiameter As String,  _
                    ByVal PreDrillDepth As String,  _
                    ByVal PitchedLength As String,  _
                    ByVal PitchedLength2 As String,  _
                    ByVal PitchedLength3 As String,  _
                    ByVal DrivenLength As String,  _
                    ByVal PlatformRL As String,  _
                    ByVal PileCutOffRL As String,  _
                    ByVal PileToeRL As String,  _
                    ByVal FinalSet As String,  _
                    ByVal FinalDropHeight As String,  _
                    ByVal VerticalityX As String,  _
                    ByVal VerticalityY As String,  _
                    ByVal PileOffSetX As String,  _
                    ByVal PileOffSetY As String,  _
                    ByVal PileHeave As String,  _
                    ByVal GroundHeave As String,  _
                    ByVal TopOfPlug As String,  _
                    ByVal PileDrilledOut As String,  _
                    ByVal LengthCutOffPile As String,  _
                    ByVal PileSpliced As String,  _
                    ByVal SpliceSectionLength As String,  _
                    ByVal SpliceBarcode As String,  _
                    ByVal SpliceDepth As String,  _
                    ByVal SpliceDate As String,  _
                    ByVal ReStrike As String,  _
                    ByVal ReStrikeDate As String,  _
                    ByVal ReStrikeLenDriven As String,  _
                    ByVal ReStrikeSet As String,  _
                    ByVal ReStrikeDropHeight As String,  _
                    ByVal Comments As String,  _
                    ByVal PilingEngineerName As String,  _
                    ByVal PilingEngineerSignature As String,  _
                    ByVal PilingEngineerName2 As String,  _
                    ByVal PilingEngineerSignature2 As String,  _
                    ByVal InspectorName As String,  _
                    ByVal InspectorSignature As String,  _
                    ByVal ReDriveDate As String,  _
                    ByVal TotalLengthDriven As String,  _
                    ByVal ReDriveFinalSet As String,  _
                    ByVal ReDriveDropHeight As String,  _
                    ByVal ReDriveRigNo As String,  _
                    ByVal ReDriveToeRL As String,  _
                    ByVal PileSize As String,  _
                    ByVal PileLoad As String,  _
                    ByVal TargetDepth As String,  _
                    ByVal SectionCastDate As String,  _
                    ByVal SectionCastDate2 As String,  _
                    ByVal SectionCastDate3 As String,  _
                    ByVal SectionNo As String,  _
                    ByVal SectionNo2 As String,  _
                    ByVal SectionNo3 As String,  _
                    ByVal TempCompression As String,  _
                    ByVal PileLayoutDrawing As String) As PileInstallationRecordRow
            Dim rowPileInstallationRecordRow As PileInstallationRecordRow = CType(Me.NewRow,PileInstallationRecordRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, PipeNumber, PileNumber, PileDiameter, InstallationDate, PilingRigNo, HammerEnegery, HammerModel, Weight, PreDrill, PreDrillDate, PreDrillDiameter, PreDrillDepth, PitchedLength, PitchedLength2, PitchedLength3, DrivenLength, PlatformRL, PileCutOffRL, PileToeRL, FinalSet, FinalDropHeight, VerticalityX, VerticalityY, PileOffSetX, PileOffSetY, PileHeave, GroundHeave, TopOfPlug, PileDrilledOut, LengthCutOffPile, PileSpliced, SpliceSectionLength, SpliceBarcode, SpliceDepth, SpliceDate, ReStrike, ReStrikeDate, ReStrikeLenDriven, ReStrikeSet, ReStrikeDropHeight, Comments, PilingEngineerName, PilingEngineerSignature, PilingEngineerName2, PilingEngineerSignature2, InspectorName, InspectorSignature, ReDriveDate, TotalLengthDriven, ReDriveFinalSet, ReDriveDropHeight, ReDriveRigNo, ReDriveToeRL, PileSize, PileLoad, TargetDepth, SectionCastDate, SectionCastDate2, SectionCastDate3, SectionNo, SectionNo2, SectionNo3, TempCompression, PileLayoutDrawing}
            rowPileInstallationRecordRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPileInstallationRecordRow)
            Return rowPileInstallationRecordRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByNo(ByVal No As Integer) As PileInstallationRecordRow
            Return CType(Me.Rows.Find(New Object() {No}),PileInstallationRecordRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PileInstallationRecordDataTable = CType(MyBase.Clone,PileInstallationRecordDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PileInstallationRecordDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnNo = MyBase.Columns("No")
            Me.columnPipeNumber = MyBase.Columns("PipeNumber")
            Me.columnPileNumber = MyBase.Columns("PileNumber")
            Me.columnPileDiameter = MyBase.Columns("PileDiameter")
            Me.columnInstallationDate = MyBase.Columns("InstallationDate")
            Me.columnPilingRigNo = MyBase.Columns("PilingRigNo")
            Me.columnHammerEnegery = MyBase.Columns("HammerEnegery")
            Me.columnHammerModel = MyBase.Columns("HammerModel")
            Me.columnWeight = MyBase.Columns("Weight")
            Me.columnPreDrill = MyBase.Columns("PreDrill")
            Me.columnPreDrillDate = MyBase.Columns("PreDrillDate")
            Me.columnPreDrillDiameter = MyBase.Columns("PreDrillDiameter")
            Me.columnPreDrillDepth = MyBase.Columns("PreDrillDepth")
            Me.columnPitchedLength = MyBase.Columns("PitchedLength")
            Me.columnPitchedLength2 = MyBase.Columns("PitchedLength2")
            Me.columnPitchedLength3 = MyBase.Columns("PitchedLength3")
            Me.columnDrivenLength = MyBase.Columns("DrivenLength")
            Me.columnPlatformRL = MyBase.Columns("PlatformRL")
            Me.columnPileCutOffRL = MyBase.Columns("PileCutOffRL")
            Me.columnPileToeRL = MyBase.Columns("PileToeRL")
            Me.columnFinalSet = MyBase.Columns("FinalSet")
            Me.columnFinalDropHeight = MyBase.Columns("FinalDropHeight")
            Me.columnVerticalityX = MyBase.Columns("VerticalityX")
            Me.columnVerticalityY = MyBase.Columns("VerticalityY")
            Me.columnPileOffSetX = MyBase.Columns("PileOffSetX")
            Me.columnPileOffSetY = MyBase.Columns("PileOffSetY")
            Me.columnPileHeave = MyBase.Columns("PileHeave")
            Me.columnGroundHeave = MyBase.Columns("GroundHeave")
            Me.columnTopOfPlug = MyBase.Columns("TopOfPlug")
            Me.columnPileDrilledOut = MyBase.Columns("PileDrilledOut")
            Me.columnLengthCutOffPile = MyBase.Columns("LengthCutOffPile")
            Me.columnPileSpliced = MyBase.Columns("PileSpliced")
            Me.columnSpliceSectionLength = MyBase.Columns("SpliceSectionLength")
            Me.columnSpliceBarcode = MyBase.Columns("SpliceBarcode")
            Me.columnSpliceDepth = MyBase.Columns("SpliceDepth")
            Me.columnSpliceDate = MyBase.Columns("SpliceDate")
            Me.columnReStrike = MyBase.Columns("ReStrike")
            Me.columnReStrikeDate = MyBase.Columns("ReStrikeDate")
            Me.columnReStrikeLenDriven = MyBase.Columns("ReStrikeLenDriven")
            Me.columnReStrikeSet = MyBase.Columns("ReStrikeSet")
            Me.columnReStrikeDropHeight = MyBase.Columns("ReStrikeDropHeight")
            Me.columnComments = MyBase.Columns("Comments")
            Me.columnPilingEngineerName = MyBase.Columns("PilingEngineerName")
            Me.columnPilingEngineerSignature = MyBase.Columns("PilingEngineerSignature")
            Me.columnPilingEngineerName2 = MyBase.Columns("PilingEngineerName2")
            Me.columnPilingEngineerSignature2 = MyBase.Columns("PilingEngineerSignature2")
            Me.columnInspectorName = MyBase.Columns("InspectorName")
            Me.columnInspectorSignature = MyBase.Columns("InspectorSignature")
            Me.columnReDriveDate = MyBase.Columns("ReDriveDate")
            Me.columnTotalLengthDriven = MyBase.Columns("TotalLengthDriven")
            Me.columnReDriveFinalSet = MyBase.Columns("ReDriveFinalSet")
            Me.columnReDriveDropHeight = MyBase.Columns("ReDriveDropHeight")
            Me.columnReDriveRigNo = MyBase.Columns("ReDriveRigNo")
            Me.columnReDriveToeRL = MyBase.Columns("ReDriveToeRL")
            Me.columnPileSize = MyBase.Columns("PileSize")
            Me.columnPileLoad = MyBase.Columns("PileLoad")
            Me.columnTargetDepth = MyBase.Columns("TargetDepth")
            Me.columnSectionCastDate = MyBase.Columns("SectionCastDate")
            Me.columnSectionCastDate2 = MyBase.Columns("SectionCastDate2")
            Me.columnSectionCastDate3 = MyBase.Columns("SectionCastDate3")
            Me.columnSectionNo = MyBase.Columns("SectionNo")
            Me.columnSectionNo2 = MyBase.Columns("SectionNo2")
            Me.columnSectionNo3 = MyBase.Columns("SectionNo3")
            Me.columnTempCompression = MyBase.Columns("TempCompression")
            Me.columnPileLayoutDrawing = MyBase.Columns("PileLayoutDrawing")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnNo = New Global.System.Data.DataColumn("No", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNo)
            Me.columnPipeNumber = New Global.System.Data.DataColumn("PipeNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPipeNumber)
            Me.columnPileNumber = New Global.System.Data.DataColumn("PileNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileNumber)
            Me.columnPileDiameter = New Global.System.Data.DataColumn("PileDiameter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileDiameter)
            Me.columnInstallationDate = New Global.System.Data.DataColumn("InstallationDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstallationDate)
            Me.columnPilingRigNo = New Global.System.Data.DataColumn("PilingRigNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPilingRigNo)
            Me.columnHammerEnegery = New Global.System.Data.DataColumn("HammerEnegery", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHammerEnegery)
            Me.columnHammerModel = New Global.System.Data.DataColumn("HammerModel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHammerModel)
            Me.columnWeight = New Global.System.Data.DataColumn("Weight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeight)
            Me.columnPreDrill = New Global.System.Data.DataColumn("PreDrill", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreDrill)
            Me.columnPreDrillDate = New Global.System.Data.DataColumn("PreDrillDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreDrillDate)
            Me.columnPreDrillDiameter = New Global.System.Data.DataColumn("PreDrillDiameter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreDrillDiameter)
            Me.columnPreDrillDepth = New Global.System.Data.DataColumn("PreDrillDepth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreDrillDepth)
            Me.columnPitchedLength = New Global.System.Data.DataColumn("PitchedLength", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPitchedLength)
            Me.columnPitchedLength2 = New Global.System.Data.DataColumn("PitchedLength2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPitchedLength2)
            Me.columnPitchedLength3 = New Global.System.Data.DataColumn("PitchedLength3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPitchedLength3)
            Me.columnDrivenLength = New Global.System.Data.DataColumn("DrivenLength", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDrivenLength)
            Me.columnPlatformRL = New Global.System.Data.DataColumn("PlatformRL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlatformRL)
            Me.columnPileCutOffRL = New Global.System.Data.DataColumn("PileCutOffRL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileCutOffRL)
            Me.columnPileToeRL = New Global.System.Data.DataColumn("PileToeRL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileToeRL)
            Me.columnFinalSet = New Global.System.Data.DataColumn("FinalSet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinalSet)
            Me.columnFinalDropHeight = New Global.System.Data.DataColumn("FinalDropHeight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinalDropHeight)
            Me.columnVerticalityX = New Global.System.Data.DataColumn("VerticalityX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVerticalityX)
            Me.columnVerticalityY = New Global.System.Data.DataColumn("VerticalityY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVerticalityY)
            Me.columnPileOffSetX = New Global.System.Data.DataColumn("PileOffSetX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileOffSetX)
            Me.columnPileOffSetY = New Global.System.Data.DataColumn("PileOffSetY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileOffSetY)
            Me.columnPileHeave = New Global.System.Data.DataColumn("PileHeave", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileHeave)
            Me.columnGroundHeave = New Global.System.Data.DataColumn("GroundHeave", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroundHeave)
            Me.columnTopOfPlug = New Global.System.Data.DataColumn("TopOfPlug", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTopOfPlug)
            Me.columnPileDrilledOut = New Global.System.Data.DataColumn("PileDrilledOut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileDrilledOut)
            Me.columnLengthCutOffPile = New Global.System.Data.DataColumn("LengthCutOffPile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLengthCutOffPile)
            Me.columnPileSpliced = New Global.System.Data.DataColumn("PileSpliced", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileSpliced)
            Me.columnSpliceSectionLength = New Global.System.Data.DataColumn("SpliceSectionLength", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpliceSectionLength)
            Me.columnSpliceBarcode = New Global.System.Data.DataColumn("SpliceBarcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpliceBarcode)
            Me.columnSpliceDepth = New Global.System.Data.DataColumn("SpliceDepth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpliceDepth)
            Me.columnSpliceDate = New Global.System.Data.DataColumn("SpliceDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpliceDate)
            Me.columnReStrike = New Global.System.Data.DataColumn("ReStrike", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReStrike)
            Me.columnReStrikeDate = New Global.System.Data.DataColumn("ReStrikeDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReStrikeDate)
            Me.columnReStrikeLenDriven = New Global.System.Data.DataColumn("ReStrikeLenDriven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReStrikeLenDriven)
            Me.columnReStrikeSet = New Global.System.Data.DataColumn("ReStrikeSet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReStrikeSet)
            Me.columnReStrikeDropHeight = New Global.System.Data.DataColumn("ReStrikeDropHeight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReStrikeDropHeight)
            Me.columnComments = New Global.System.Data.DataColumn("Comments", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments)
            Me.columnPilingEngineerName = New Global.System.Data.DataColumn("PilingEngineerName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPilingEngineerName)
            Me.columnPilingEngineerSignature = New Global.System.Data.DataColumn("PilingEngineerSignature", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPilingEngineerSignature)
            Me.columnPilingEngineerName2 = New Global.System.Data.DataColumn("PilingEngineerName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPilingEngineerName2)
            Me.columnPilingEngineerSignature2 = New Global.System.Data.DataColumn("PilingEngineerSignature2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPilingEngineerSignature2)
            Me.columnInspectorName = New Global.System.Data.DataColumn("InspectorName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInspectorName)
            Me.columnInspectorSignature = New Global.System.Data.DataColumn("InspectorSignature", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInspectorSignature)
            Me.columnReDriveDate = New Global.System.Data.DataColumn("ReDriveDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReDriveDate)
            Me.columnTotalLengthDriven = New Global.System.Data.DataColumn("TotalLengthDriven", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalLengthDriven)
            Me.columnReDriveFinalSet = New Global.System.Data.DataColumn("ReDriveFinalSet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReDriveFinalSet)
            Me.columnReDriveDropHeight = New Global.System.Data.DataColumn("ReDriveDropHeight", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReDriveDropHeight)
            Me.columnReDriveRigNo = New Global.System.Data.DataColumn("ReDriveRigNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReDriveRigNo)
            Me.columnReDriveToeRL = New Global.System.Data.DataColumn("ReDriveToeRL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReDriveToeRL)
            Me.columnPileSize = New Global.System.Data.DataColumn("PileSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileSize)
            Me.columnPileLoad = New Global.System.Data.DataColumn("PileLoad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileLoad)
            Me.columnTargetDepth = New Global.System.Data.DataColumn("TargetDepth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTargetDepth)
            Me.columnSectionCastDate = New Global.System.Data.DataColumn("SectionCastDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionCastDate)
            Me.columnSectionCastDate2 = New Global.System.Data.DataColumn("SectionCastDate2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionCastDate2)
            Me.columnSectionCastDate3 = New Global.System.Data.DataColumn("SectionCastDate3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionCastDate3)
            Me.columnSectionNo = New Global.System.Data.DataColumn("SectionNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionNo)
            Me.columnSectionNo2 = New Global.System.Data.DataColumn("SectionNo2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionNo2)
            Me.columnSectionNo3 = New Global.System.Data.DataColumn("SectionNo3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSectionNo3)
            Me.columnTempCompression = New Global.System.Data.DataColumn("TempCompression", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTempCompression)
            Me.columnPileLayoutDrawing = New Global.System.Data.DataColumn("PileLayoutDrawing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileLayoutDrawing)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnNo}, true))
            Me.columnNo.AutoIncrement = true
            Me.columnNo.AutoIncrementSeed = 1
            Me.columnNo.AllowDBNull = false
            Me.columnNo.Unique = true
            Me.columnPitchedLength2.DefaultValue = CType("",String)
            Me.columnPitchedLength3.DefaultValue = CType("",String)
            Me.columnPileSize.DefaultValue = CType("",String)
            Me.columnPileLoad.DefaultValue = CType("",String)
            Me.columnTargetDepth.DefaultValue = CType("",String)
            Me.columnSectionCastDate.DefaultValue = CType("",String)
            Me.columnSectionCastDate2.DefaultValue = CType("",String)
            Me.columnSectionCastDate3.DefaultValue = CType("",String)
            Me.columnTempCompression.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewPileInstallationRecordRow() As PileInstallationRecordRow
            Return CType(Me.NewRow,PileInstallationRecordRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PileInstallationRecordRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PileInstallationRecordRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PileInstallationRecordRowChangedEvent) Is Nothing) Then
                RaiseEvent PileInstallationRecordRowChanged(Me, New PileInstallationRecordRowChangeEvent(CType(e.Row,PileInstallationRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PileInstallationRecordRowChangingEvent) Is Nothing) Then
                RaiseEvent PileInstallationRecordRowChanging(Me, New PileInstallationRecordRowChangeEvent(CType(e.Row,PileInstallationRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PileInstallationRecordRowDeletedEvent) Is Nothing) Then
                RaiseEvent PileInstallationRecordRowDeleted(Me, New PileInstallationRecordRowChangeEvent(CType(e.Row,PileInstallationRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PileInstallationRecordRowDeletingEvent) Is Nothing) Then
                RaiseEvent PileInstallationRecordRowDeleting(Me, New PileInstallationRecordRowChangeEvent(CType(e.Row,PileInstallationRecordRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemovePileInstallationRecordRow(ByVal row As PileInstallationRecordRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsPileInstallationRecord = New dsPileInstallationRecord()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PileInstallationRecordDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class PileInstallationRecordRow
        Inherits Global.System.Data.DataRow
        
        Private tablePileInstallationRecord As PileInstallationRecordDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePileInstallationRecord = CType(Me.Table,PileInstallationRecordDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property No() As Integer
            Get
                Return CType(Me(Me.tablePileInstallationRecord.NoColumn),Integer)
            End Get
            Set
                Me(Me.tablePileInstallationRecord.NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PipeNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PipeNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PipeNumber' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PipeNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileNumber' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileDiameter() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileDiameterColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileDiameter' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileDiameterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InstallationDate() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.InstallationDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstallationDate' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.InstallationDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PilingRigNo() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PilingRigNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PilingRigNo' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PilingRigNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HammerEnegery() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.HammerEnegeryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HammerEnegery' in table 'PileInstallationRecord' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.HammerEnegeryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HammerModel() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.HammerModelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HammerModel' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.HammerModelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Weight() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.WeightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Weight' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.WeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreDrill() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PreDrillColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreDrill' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PreDrillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreDrillDate() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PreDrillDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreDrillDate' in table 'PileInstallationRecord' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PreDrillDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreDrillDiameter() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PreDrillDiameterColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreDrillDiameter' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PreDrillDiameterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreDrillDepth() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PreDrillDepthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreDrillDepth' in table 'PileInstallationRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PreDrillDepthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PitchedLength() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PitchedLengthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PitchedLength' in table 'PileInstallationRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PitchedLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PitchedLength2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PitchedLength2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PitchedLength2' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PitchedLength2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PitchedLength3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PitchedLength3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PitchedLength3' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PitchedLength3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DrivenLength() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.DrivenLengthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DrivenLength' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.DrivenLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PlatformRL() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PlatformRLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PlatformRL' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PlatformRLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileCutOffRL() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileCutOffRLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileCutOffRL' in table 'PileInstallationRecord' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileCutOffRLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileToeRL() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileToeRLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileToeRL' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileToeRLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FinalSet() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.FinalSetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FinalSet' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.FinalSetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FinalDropHeight() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.FinalDropHeightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FinalDropHeight' in table 'PileInstallationRecord' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.FinalDropHeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VerticalityX() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.VerticalityXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VerticalityX' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.VerticalityXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VerticalityY() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.VerticalityYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VerticalityY' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.VerticalityYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileOffSetX() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileOffSetXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileOffSetX' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileOffSetXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileOffSetY() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileOffSetYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileOffSetY' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileOffSetYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileHeave() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileHeaveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileHeave' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileHeaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GroundHeave() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.GroundHeaveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroundHeave' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.GroundHeaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TopOfPlug() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.TopOfPlugColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TopOfPlug' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.TopOfPlugColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileDrilledOut() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileDrilledOutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileDrilledOut' in table 'PileInstallationRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileDrilledOutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LengthCutOffPile() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.LengthCutOffPileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LengthCutOffPile' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.LengthCutOffPileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileSpliced() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileSplicedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileSpliced' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileSplicedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpliceSectionLength() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SpliceSectionLengthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpliceSectionLength' in table 'PileInstallationRecord' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SpliceSectionLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpliceBarcode() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SpliceBarcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpliceBarcode' in table 'PileInstallationRecord' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SpliceBarcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpliceDepth() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SpliceDepthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpliceDepth' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SpliceDepthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpliceDate() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SpliceDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpliceDate' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SpliceDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReStrike() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReStrikeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReStrike' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReStrikeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReStrikeDate() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReStrikeDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReStrikeDate' in table 'PileInstallationRecord' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReStrikeDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReStrikeLenDriven() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReStrikeLenDrivenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReStrikeLenDriven' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReStrikeLenDrivenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReStrikeSet() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReStrikeSetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReStrikeSet' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReStrikeSetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReStrikeDropHeight() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReStrikeDropHeightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReStrikeDropHeight' in table 'PileInstallationRecord' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReStrikeDropHeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Comments() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.CommentsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comments' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.CommentsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PilingEngineerName() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PilingEngineerNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PilingEngineerName' in table 'PileInstallationRecord' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PilingEngineerNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PilingEngineerSignature() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PilingEngineerSignatureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PilingEngineerSignature' in table 'PileInstallationRecord'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PilingEngineerSignatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PilingEngineerName2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PilingEngineerName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PilingEngineerName2' in table 'PileInstallationRecord' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PilingEngineerName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PilingEngineerSignature2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PilingEngineerSignature2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PilingEngineerSignature2' in table 'PileInstallationRecord'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PilingEngineerSignature2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectorName() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.InspectorNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectorName' in table 'PileInstallationRecord' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.InspectorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InspectorSignature() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.InspectorSignatureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InspectorSignature' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.InspectorSignatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReDriveDate() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReDriveDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReDriveDate' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReDriveDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalLengthDriven() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.TotalLengthDrivenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalLengthDriven' in table 'PileInstallationRecord' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.TotalLengthDrivenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReDriveFinalSet() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReDriveFinalSetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReDriveFinalSet' in table 'PileInstallationRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReDriveFinalSetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReDriveDropHeight() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReDriveDropHeightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReDriveDropHeight' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReDriveDropHeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReDriveRigNo() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReDriveRigNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReDriveRigNo' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReDriveRigNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReDriveToeRL() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.ReDriveToeRLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReDriveToeRL' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.ReDriveToeRLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileSize() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileSizeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileSize' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileLoad() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileLoadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileLoad' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileLoadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TargetDepth() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.TargetDepthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TargetDepth' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.TargetDepthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectionCastDate() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SectionCastDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionCastDate' in table 'PileInstallationRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SectionCastDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectionCastDate2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SectionCastDate2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionCastDate2' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SectionCastDate2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectionCastDate3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SectionCastDate3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionCastDate3' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SectionCastDate3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectionNo() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SectionNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionNo' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SectionNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectionNo2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SectionNo2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionNo2' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SectionNo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectionNo3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.SectionNo3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectionNo3' in table 'PileInstallationRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.SectionNo3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TempCompression() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.TempCompressionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TempCompression' in table 'PileInstallationRecord' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.TempCompressionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PileLayoutDrawing() As String
            Get
                Try 
                    Return CType(Me(Me.tablePileInstallationRecord.PileLayoutDrawingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PileLayoutDrawing' in table 'PileInstallationRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablePileInstallationRecord.PileLayoutDrawingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPipeNumberNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PipeNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPipeNumberNull()
            Me(Me.tablePileInstallationRecord.PipeNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileNumberNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileNumberNull()
            Me(Me.tablePileInstallationRecord.PileNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileDiameterNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileDiameterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileDiameterNull()
            Me(Me.tablePileInstallationRecord.PileDiameterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInstallationDateNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.InstallationDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInstallationDateNull()
            Me(Me.tablePileInstallationRecord.InstallationDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPilingRigNoNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PilingRigNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPilingRigNoNull()
            Me(Me.tablePileInstallationRecord.PilingRigNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHammerEnegeryNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.HammerEnegeryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHammerEnegeryNull()
            Me(Me.tablePileInstallationRecord.HammerEnegeryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHammerModelNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.HammerModelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHammerModelNull()
            Me(Me.tablePileInstallationRecord.HammerModelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWeightNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.WeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWeightNull()
            Me(Me.tablePileInstallationRecord.WeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPreDrillNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PreDrillColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPreDrillNull()
            Me(Me.tablePileInstallationRecord.PreDrillColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPreDrillDateNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PreDrillDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPreDrillDateNull()
            Me(Me.tablePileInstallationRecord.PreDrillDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPreDrillDiameterNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PreDrillDiameterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPreDrillDiameterNull()
            Me(Me.tablePileInstallationRecord.PreDrillDiameterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPreDrillDepthNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PreDrillDepthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPreDrillDepthNull()
            Me(Me.tablePileInstallationRecord.PreDrillDepthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPitchedLengthNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PitchedLengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPitchedLengthNull()
            Me(Me.tablePileInstallationRecord.PitchedLengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPitchedLength2Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PitchedLength2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPitchedLength2Null()
            Me(Me.tablePileInstallationRecord.PitchedLength2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPitchedLength3Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PitchedLength3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPitchedLength3Null()
            Me(Me.tablePileInstallationRecord.PitchedLength3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDrivenLengthNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.DrivenLengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDrivenLengthNull()
            Me(Me.tablePileInstallationRecord.DrivenLengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPlatformRLNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PlatformRLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPlatformRLNull()
            Me(Me.tablePileInstallationRecord.PlatformRLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileCutOffRLNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileCutOffRLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileCutOffRLNull()
            Me(Me.tablePileInstallationRecord.PileCutOffRLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileToeRLNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileToeRLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileToeRLNull()
            Me(Me.tablePileInstallationRecord.PileToeRLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFinalSetNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.FinalSetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFinalSetNull()
            Me(Me.tablePileInstallationRecord.FinalSetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFinalDropHeightNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.FinalDropHeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFinalDropHeightNull()
            Me(Me.tablePileInstallationRecord.FinalDropHeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsVerticalityXNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.VerticalityXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetVerticalityXNull()
            Me(Me.tablePileInstallationRecord.VerticalityXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsVerticalityYNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.VerticalityYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetVerticalityYNull()
            Me(Me.tablePileInstallationRecord.VerticalityYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileOffSetXNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileOffSetXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileOffSetXNull()
            Me(Me.tablePileInstallationRecord.PileOffSetXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileOffSetYNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileOffSetYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileOffSetYNull()
            Me(Me.tablePileInstallationRecord.PileOffSetYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileHeaveNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileHeaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileHeaveNull()
            Me(Me.tablePileInstallationRecord.PileHeaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGroundHeaveNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.GroundHeaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGroundHeaveNull()
            Me(Me.tablePileInstallationRecord.GroundHeaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTopOfPlugNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.TopOfPlugColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTopOfPlugNull()
            Me(Me.tablePileInstallationRecord.TopOfPlugColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileDrilledOutNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileDrilledOutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileDrilledOutNull()
            Me(Me.tablePileInstallationRecord.PileDrilledOutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLengthCutOffPileNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.LengthCutOffPileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLengthCutOffPileNull()
            Me(Me.tablePileInstallationRecord.LengthCutOffPileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileSplicedNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileSplicedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileSplicedNull()
            Me(Me.tablePileInstallationRecord.PileSplicedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpliceSectionLengthNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SpliceSectionLengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSpliceSectionLengthNull()
            Me(Me.tablePileInstallationRecord.SpliceSectionLengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpliceBarcodeNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SpliceBarcodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSpliceBarcodeNull()
            Me(Me.tablePileInstallationRecord.SpliceBarcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpliceDepthNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SpliceDepthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSpliceDepthNull()
            Me(Me.tablePileInstallationRecord.SpliceDepthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpliceDateNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SpliceDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSpliceDateNull()
            Me(Me.tablePileInstallationRecord.SpliceDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReStrikeNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReStrikeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReStrikeNull()
            Me(Me.tablePileInstallationRecord.ReStrikeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReStrikeDateNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReStrikeDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReStrikeDateNull()
            Me(Me.tablePileInstallationRecord.ReStrikeDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReStrikeLenDrivenNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReStrikeLenDrivenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReStrikeLenDrivenNull()
            Me(Me.tablePileInstallationRecord.ReStrikeLenDrivenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReStrikeSetNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReStrikeSetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReStrikeSetNull()
            Me(Me.tablePileInstallationRecord.ReStrikeSetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReStrikeDropHeightNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReStrikeDropHeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReStrikeDropHeightNull()
            Me(Me.tablePileInstallationRecord.ReStrikeDropHeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCommentsNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.CommentsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCommentsNull()
            Me(Me.tablePileInstallationRecord.CommentsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPilingEngineerNameNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PilingEngineerNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPilingEngineerNameNull()
            Me(Me.tablePileInstallationRecord.PilingEngineerNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPilingEngineerSignatureNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PilingEngineerSignatureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPilingEngineerSignatureNull()
            Me(Me.tablePileInstallationRecord.PilingEngineerSignatureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPilingEngineerName2Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PilingEngineerName2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPilingEngineerName2Null()
            Me(Me.tablePileInstallationRecord.PilingEngineerName2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPilingEngineerSignature2Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PilingEngineerSignature2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPilingEngineerSignature2Null()
            Me(Me.tablePileInstallationRecord.PilingEngineerSignature2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInspectorNameNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.InspectorNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInspectorNameNull()
            Me(Me.tablePileInstallationRecord.InspectorNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInspectorSignatureNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.InspectorSignatureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInspectorSignatureNull()
            Me(Me.tablePileInstallationRecord.InspectorSignatureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReDriveDateNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReDriveDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReDriveDateNull()
            Me(Me.tablePileInstallationRecord.ReDriveDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTotalLengthDrivenNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.TotalLengthDrivenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTotalLengthDrivenNull()
            Me(Me.tablePileInstallationRecord.TotalLengthDrivenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReDriveFinalSetNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReDriveFinalSetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReDriveFinalSetNull()
            Me(Me.tablePileInstallationRecord.ReDriveFinalSetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReDriveDropHeightNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReDriveDropHeightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReDriveDropHeightNull()
            Me(Me.tablePileInstallationRecord.ReDriveDropHeightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReDriveRigNoNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReDriveRigNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReDriveRigNoNull()
            Me(Me.tablePileInstallationRecord.ReDriveRigNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReDriveToeRLNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.ReDriveToeRLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReDriveToeRLNull()
            Me(Me.tablePileInstallationRecord.ReDriveToeRLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileSizeNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileSizeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileSizeNull()
            Me(Me.tablePileInstallationRecord.PileSizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileLoadNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileLoadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileLoadNull()
            Me(Me.tablePileInstallationRecord.PileLoadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTargetDepthNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.TargetDepthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTargetDepthNull()
            Me(Me.tablePileInstallationRecord.TargetDepthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSectionCastDateNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SectionCastDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSectionCastDateNull()
            Me(Me.tablePileInstallationRecord.SectionCastDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSectionCastDate2Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SectionCastDate2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSectionCastDate2Null()
            Me(Me.tablePileInstallationRecord.SectionCastDate2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSectionCastDate3Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SectionCastDate3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSectionCastDate3Null()
            Me(Me.tablePileInstallationRecord.SectionCastDate3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSectionNoNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SectionNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSectionNoNull()
            Me(Me.tablePileInstallationRecord.SectionNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSectionNo2Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SectionNo2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSectionNo2Null()
            Me(Me.tablePileInstallationRecord.SectionNo2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSectionNo3Null() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.SectionNo3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSectionNo3Null()
            Me(Me.tablePileInstallationRecord.SectionNo3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTempCompressionNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.TempCompressionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTempCompressionNull()
            Me(Me.tablePileInstallationRecord.TempCompressionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPileLayoutDrawingNull() As Boolean
            Return Me.IsNull(Me.tablePileInstallationRecord.PileLayoutDrawingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPileLayoutDrawingNull()
            Me(Me.tablePileInstallationRecord.PileLayoutDrawingColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class PileInstallationRecordRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PileInstallationRecordRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As PileInstallationRecordRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As PileInstallationRecordRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
