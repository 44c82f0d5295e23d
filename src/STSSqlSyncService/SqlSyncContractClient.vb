' A client proxy that exposes the sync contract as ordinary methods and forwards every call
' unchanged to a WCF channel held by its ClientBase base class. The constructors only decide where
' the channel's binding and address come from: either the application configuration or objects
' passed in. No member keeps state of its own, so whatever session or scope state the calls rely
' on lives behind the channel. The proxy enforces no call order, so callers must follow the
' sequence the service expects. Faults and communication failures reach the caller as exceptions
' raised by the channel call.
Option Strict On
Option Explicit On


Namespace STSSqlSyncService
    
    ''' <summary>
    ''' The debugger attribute makes step-into skip these one-line forwarding members, so stepping
    ''' goes straight past the proxy.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SqlSyncContractClient
        Inherits System.ServiceModel.ClientBase(Of DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract)
        Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract
        
        ''' <summary>
        ''' Takes the binding and address from the single client endpoint configured for this
        ''' contract; ClientBase throws if no endpoint or several endpoints match.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a configured endpoint by its name, which is needed when the configuration holds
        ''' more than one endpoint for the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The string is turned into an endpoint address that replaces the configured address,
        ''' while the named endpoint's binding is kept.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the channel from code alone, so no configuration entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Sub Initialize(ByVal scopeName As String, ByVal hostName As String) Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.Initialize
            ' Channel is the inner channel owned by ClientBase; the first call through it opens
            ' the connection if it is not yet open.
            MyBase.Channel.Initialize(scopeName, hostName)
        End Sub
        
        Public Sub BeginSession(ByVal position As Microsoft.Synchronization.SyncProviderPosition) Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.BeginSession
            MyBase.Channel.BeginSession(position)
        End Sub
        
        Public Function GetKnowledge() As WcfServiceServer.SyncBatchParameters Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.GetKnowledge
            Return MyBase.Channel.GetKnowledge
        End Function
        
        ''' <summary>
        ''' batchSize is unsigned, so a negative size cannot be passed; the value goes to the
        ''' service without any check here.
        ''' </summary>
        Public Function GetChanges(ByVal batchSize As UInteger, ByVal destinationKnowledge As Microsoft.Synchronization.SyncKnowledge) As WcfServiceServer.GetChangesParameters Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.GetChanges
            Return MyBase.Channel.GetChanges(batchSize, destinationKnowledge)
        End Function
        
        ''' <summary>
        ''' changeData is typed Object, so the object passed must be serializable under the contract
        ''' for the call to succeed.
        ''' </summary>
        Public Function ApplyChanges(ByVal resolutionPolicy As Microsoft.Synchronization.ConflictResolutionPolicy, ByVal sourceChanges As Microsoft.Synchronization.ChangeBatch, ByVal changeData As Object) As Microsoft.Synchronization.SyncSessionStatistics Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.ApplyChanges
            Return MyBase.Channel.ApplyChanges(resolutionPolicy, sourceChanges, changeData)
        End Function
        
        Public Function HasUploadedBatchFile(ByVal batchFileid As String, ByVal remotePeerId As String) As Boolean Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.HasUploadedBatchFile
            Return MyBase.Channel.HasUploadedBatchFile(batchFileid, remotePeerId)
        End Function
        
        ''' <summary>
        ''' The whole batch file travels as one byte array inside the message, so its size is
        ''' bounded by the binding's message size limits.
        ''' </summary>
        Public Sub UploadBatchFile(ByVal batchFileid As String, ByVal batchFile() As Byte, ByVal remotePeerId As String) Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.UploadBatchFile
            MyBase.Channel.UploadBatchFile(batchFileid, batchFile, remotePeerId)
        End Sub
        
        Public Function DownloadBatchFile(ByVal batchFileId As String) As Byte() Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.DownloadBatchFile
            Return MyBase.Channel.DownloadBatchFile(batchFileId)
        End Function
        
        Public Sub EndSession() Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.EndSession
            MyBase.Channel.EndSession
        End Sub
        
        Public Sub Cleanup() Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.Cleanup
            MyBase.Channel.Cleanup
        End Sub
        
        Public Sub CreateScopeDescription(ByVal scopeDescription As Microsoft.Synchronization.Data.DbSyncScopeDescription) Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.CreateScopeDescription
            MyBase.Channel.CreateScopeDescription(scopeDescription)
        End Sub
        
        Public Function GetScopeDescription(ByVal scopeName As String) As Microsoft.Synchronization.Data.DbSyncScopeDescription Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.GetScopeDescription
            Return MyBase.Channel.GetScopeDescription(scopeName)
        End Function
        
        Public Function NeedsScope() As Boolean Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.NeedsScope
            Return MyBase.Channel.NeedsScope
        End Function
        
        ''' <summary>
        ''' The array of table names is passed as it stands; an empty array or Nothing is sent
        ''' without any check on this side.
        ''' </summary>
        Public Sub ReProvision(ByVal tablesThatChanged() As String) Implements DigitalPilingSystem.STSSqlSyncService.ISqlSyncContract.ReProvision
            MyBase.Channel.ReProvision(tablesThatChanged)
        End Sub
    End Class
End Namespace
