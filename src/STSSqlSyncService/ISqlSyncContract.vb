' Declares the client-side WCF service contract for a sessionful database synchronization service,
' so a proxy can send each operation as a SOAP message with a fixed Action URI. All calls from one
' proxy share a single session, because the contract requires one, and Cleanup is the only
' operation that closes it. The synchronization operations exchange Sync Framework knowledge,
' change batches and statistics. The batch-file operations move serialized data as raw bytes keyed
' by a string id. The four scope operations inspect or change the server's scope provisioning and
' declare a typed fault.
Option Strict On
Option Explicit On


Namespace STSSqlSyncService
    
    ''' <summary>
    ''' SessionMode.Required makes the channel factory reject any binding that cannot carry a
    ''' session, such as plain basicHttpBinding. ConfigurationName is the key that the client
    ''' endpoint's contract attribute in the config file must match. The GeneratedCode attribute
    ''' marks this as output of the System.ServiceModel tooling, so regenerating the reference would
    ''' replace hand edits.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="STSSqlSyncService.ISqlSyncContract", SessionMode:=System.ServiceModel.SessionMode.Required)>  _
    Public Interface ISqlSyncContract
        
        ''' <summary>
        ''' The Action string is what the service dispatches on, so it must match the server's
        ''' operation exactly. These synchronization operations use the IRelationalSyncContract
        ''' namespace path rather than ISqlSyncContract, so renaming the interface must not touch
        ''' these URIs. IsInitiating defaults to True, so this call, like every other operation
        ''' here, can open a session.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/Initialize", ReplyAction:="http://tempuri.org/IRelationalSyncContract/InitializeResponse")>  _
        Sub Initialize(ByVal scopeName As String, ByVal hostName As String)
        
        ''' <summary>
        ''' SyncProviderPosition is a Sync Framework enum, serialized by name, and it travels as the
        ''' only argument of the session start.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/BeginSession", ReplyAction:="http://tempuri.org/IRelationalSyncContract/BeginSessionResponse")>  _
        Sub BeginSession(ByVal position As Microsoft.Synchronization.SyncProviderPosition)
        
        ''' <summary>
        ''' The returned SyncBatchParameters comes from the server's data contract namespace, so its
        ''' shape must match what the service serializes or fields deserialize as defaults.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/GetKnowledge", ReplyAction:="http://tempuri.org/IRelationalSyncContract/GetKnowledgeResponse")>  _
        Function GetKnowledge() As WcfServiceServer.SyncBatchParameters
        
        ''' <summary>
        ''' The long known-type list tells the DataContractSerializer which concrete types may
        ''' appear inside the returned GetChangesParameters, including arrays such as
        ''' DbSyncTableProgress() that it will not infer on its own. A type that reaches the wire
        ''' but is missing here fails deserialization at runtime, not at compile time. batchSize is
        ''' an unsigned 32-bit value, so negative sizes cannot be passed.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/GetChanges", ReplyAction:="http://tempuri.org/IRelationalSyncContract/GetChangesResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ChangeBatch)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncIdFormatGroup)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncKnowledge)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ForgottenKnowledge)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(WcfServiceServer.WebSyncFaultException)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(WcfServiceServer.SyncBatchParameters)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncSessionStatistics)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeProgress)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncContext)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Exception)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.SyncSchema)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(String())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Rule)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ConflictResolutionPolicy)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncProviderPosition))>  _
        Function GetChanges(ByVal batchSize As UInteger, ByVal destinationKnowledge As Microsoft.Synchronization.SyncKnowledge) As WcfServiceServer.GetChangesParameters
        
        ''' <summary>
        ''' changeData is typed As Object, so the serializer can resolve its runtime type only
        ''' through this list. That is why it repeats the GetChanges types and adds
        ''' GetChangesParameters itself. Adding a new payload type means listing it here as well as
        ''' on the server, or the message cannot be read.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/ApplyChanges", ReplyAction:="http://tempuri.org/IRelationalSyncContract/ApplyChangesResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncIdFormatGroup)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncKnowledge)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeProgress)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ForgottenKnowledge)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(WcfServiceServer.WebSyncFaultException)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ConflictResolutionPolicy)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncSessionStatistics)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Rule)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(WcfServiceServer.GetChangesParameters)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ChangeBatch)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncProviderPosition)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(WcfServiceServer.SyncBatchParameters)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Exception)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.SyncSchema)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncContext)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(String()))>  _
        Function ApplyChanges(ByVal resolutionPolicy As Microsoft.Synchronization.ConflictResolutionPolicy, ByVal sourceChanges As Microsoft.Synchronization.ChangeBatch, ByVal changeData As Object) As Microsoft.Synchronization.SyncSessionStatistics
        
        ''' <summary>
        ''' The Boolean answer is keyed by both the batch file id and the remote peer id. A caller
        ''' can ask this first and skip UploadBatchFile for a batch the service already holds from
        ''' that peer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/HasUploadedBatchFile", ReplyAction:="http://tempuri.org/IRelationalSyncContract/HasUploadedBatchFileResponse")>  _
        Function HasUploadedBatchFile(ByVal batchFileid As String, ByVal remotePeerId As String) As Boolean
        
        ''' <summary>
        ''' The whole batch travels as one byte array in a single message, so its size is bounded by
        ''' the binding's maximum received message size and reader quotas on the receiving side.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/UploadBatchFile", ReplyAction:="http://tempuri.org/IRelationalSyncContract/UploadBatchFileResponse")>  _
        Sub UploadBatchFile(ByVal batchFileid As String, ByVal batchFile() As Byte, ByVal remotePeerId As String)
        
        ''' <summary>
        ''' Only the file id is sent, with no peer id, unlike the two upload operations. The full
        ''' file returns as one byte array, so the client binding's message size limit caps it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/DownloadBatchFile", ReplyAction:="http://tempuri.org/IRelationalSyncContract/DownloadBatchFileResponse")>  _
        Function DownloadBatchFile(ByVal batchFileId As String) As Byte()
        
        ''' <summary>
        ''' Unlike Cleanup, this operation is not marked terminating, so the session and its channel
        ''' stay usable after it returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/EndSession", ReplyAction:="http://tempuri.org/IRelationalSyncContract/EndSessionResponse")>  _
        Sub EndSession()
        
        ''' <summary>
        ''' IsTerminating closes the session once the reply arrives. Any further call on the same
        ''' proxy then fails, and a new proxy and session are needed to continue.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(IsTerminating:=true, Action:="http://tempuri.org/IRelationalSyncContract/Cleanup", ReplyAction:="http://tempuri.org/IRelationalSyncContract/CleanupResponse")>  _
        Sub Cleanup()
        
        ''' <summary>
        ''' Only these last four operations declare WebSyncFaultException as a fault contract. Only
        ''' here can a client catch FaultException(Of WebSyncFaultException) with its detail. In the
        ''' operations above, that type appears only as a known type. Name and Namespace must match
        ''' the server's data contract, or the fault detail will not deserialize.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/CreateScopeDescription", ReplyAction:="http://tempuri.org/ISqlSyncContract/CreateScopeDescriptionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WcfServiceServer.WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/CreateScopeDescriptionWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/WcfServiceServer")>  _
        Sub CreateScopeDescription(ByVal scopeDescription As Microsoft.Synchronization.Data.DbSyncScopeDescription)
        
        ''' <summary>
        ''' The scope description is requested by name, independently of the name passed to
        ''' Initialize. The reply is a Sync Framework DbSyncScopeDescription, deserialized with its
        ''' tables and columns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/GetScopeDescription", ReplyAction:="http://tempuri.org/ISqlSyncContract/GetScopeDescriptionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WcfServiceServer.WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/GetScopeDescriptionWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/WcfServiceServer")>  _
        Function GetScopeDescription(ByVal scopeName As String) As Microsoft.Synchronization.Data.DbSyncScopeDescription
        
        ''' <summary>
        ''' Takes no arguments, so the answer depends only on state held on the service side,
        ''' presumably the session set up by earlier calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/NeedsScope", ReplyAction:="http://tempuri.org/ISqlSyncContract/NeedsScopeResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WcfServiceServer.WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/NeedsScopeWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/WcfServiceServer")>  _
        Function NeedsScope() As Boolean
        
        ''' <summary>
        ''' The changed tables are named as a plain string array, and an empty array is a valid
        ''' message. Failures come back as the declared WebSyncFaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/ReProvision", ReplyAction:="http://tempuri.org/ISqlSyncContract/ReProvisionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WcfServiceServer.WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/ReProvisionWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/WcfServiceServer")>  _
        Sub ReProvision(ByVal tablesThatChanged() As String)
        
    End Interface
    
End Namespace
