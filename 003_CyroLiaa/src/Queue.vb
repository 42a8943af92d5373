''' <summary>
''' The members here share one pattern: a NotInheritable class holding a single Shared ReadOnly
''' field of its own type.
''' </summary>
Friend NotInheritable Class QueueCollection
    ''' <summary>
    ''' Without an initializer, this is Nothing until a Shared constructor of QueueCollection
    ''' sets it. Member access through it before then throws NullReferenceException.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As QueueCollection
End Class

Friend NotInheritable Class QueueContext
    Protected Friend Shared ReadOnly lockInitialized As QueueContext
End Class

Friend NotInheritable Class QueueConverterDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As QueueConverterDatabaseLayout
End Class

''' <summary>
''' Friend rather than Protected Friend. With the class sealed, both reach the same code.
''' </summary>
Friend NotInheritable Class QueueEditor
    Friend Shared ReadOnly lockInitialized As QueueEditor
End Class

Friend NotInheritable Class QueueHelper
    Protected Friend Shared ReadOnly lockInitialized As QueueHelper
End Class

Friend NotInheritable Class QueueList
    Friend Shared ReadOnly lockInitialized As QueueList
End Class

''' <summary>
''' If QueueManager declares no constructor, VB adds a Public parameterless one, so further
''' instances can be created in this assembly.
''' </summary>
Friend NotInheritable Class QueueManager
    Friend Shared ReadOnly lockInitialized As QueueManager
End Class

Friend NotInheritable Class QueueOptionsDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As QueueOptionsDatabaseLayout
End Class

Friend NotInheritable Class QueueProviderDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As QueueProviderDatabaseLayout
End Class

Friend NotInheritable Class QueueScopeDatabaseLayout
    Friend Shared ReadOnly lockInitialized As QueueScopeDatabaseLayout
End Class

Friend NotInheritable Class QueueSerializer
    Protected Friend Shared ReadOnly lockInitialized As QueueSerializer
End Class

''' <summary>
''' A Shared constructor, if one assigns this field, runs once before first access, and the
''' runtime serializes it across threads.
''' </summary>
Friend NotInheritable Class QueueService
    Friend Shared ReadOnly lockInitialized As QueueService
End Class

Friend NotInheritable Class QueueSetDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As QueueSetDatabaseLayout
End Class

Friend NotInheritable Class QueueSettings
    Protected Friend Shared ReadOnly lockInitialized As QueueSettings
End Class

Friend NotInheritable Class QueueSite
    Protected Friend Shared ReadOnly lockInitialized As QueueSite
End Class

Friend NotInheritable Class QueueStack
    Protected Friend Shared ReadOnly lockInitialized As QueueStack
End Class

''' <summary>
''' QueueTable is Friend, so this field is out of reach of other assemblies whatever its own
''' modifier.
''' </summary>
Friend NotInheritable Class QueueTable
    Friend Shared ReadOnly lockInitialized As QueueTable
End Class

Friend NotInheritable Class QueueToken
    Protected Friend Shared ReadOnly lockInitialized As QueueToken
End Class

''' <summary>
''' A Shared constructor of QueueType that throws leaves the type unusable: later accesses raise
''' TypeInitializationException.
''' </summary>
Friend NotInheritable Class QueueType
    Protected Friend Shared ReadOnly lockInitialized As QueueType
End Class
