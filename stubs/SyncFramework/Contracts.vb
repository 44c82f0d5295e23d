' Stand-in for the Sync Framework and sync service types that the program's WCF client
' (STSSqlSyncService) only names as contract parameters and known types; nothing calls them.
Namespace Microsoft.Synchronization
    Public Class ChangeBatch
    End Class
    Public Class ConflictResolutionPolicy
    End Class
    Public Class ForgottenKnowledge
    End Class
    Public Class SyncIdFormatGroup
    End Class
    Public Class SyncKnowledge
    End Class
    Public Class SyncProviderPosition
    End Class
    Public Class SyncSessionStatistics
    End Class
End Namespace

Namespace Microsoft.Synchronization.Data
    Public Class DbSyncColumnDescription
    End Class
    Public Class DbSyncContext
    End Class
    Public Class DbSyncForeignKeyConstraint
    End Class
    Public Class DbSyncScopeDescription
    End Class
    Public Class DbSyncScopeProgress
    End Class
    Public Class DbSyncTableDescription
    End Class
    Public Class DbSyncTableProgress
    End Class
    Public Class SyncSchema
    End Class
End Namespace

Namespace WcfServiceServer
    Public Class SyncBatchParameters
    End Class
    Public Class GetChangesParameters
    End Class
    Public Class WebSyncFaultException
        Inherits Exception
    End Class
End Namespace
