''' <summary>
''' Sealed holder of one Shared ReadOnly self-typed field, with one value per AppDomain.
''' </summary>
Friend NotInheritable Class PluginProvider
    Protected Friend Shared ReadOnly lockInitialized As PluginProvider
End Class

''' <summary>
''' Friend rather than Protected Friend, with the same reach while the class is NotInheritable.
''' </summary>
Friend NotInheritable Class PluginHelperDatabaseLayout
    Friend Shared ReadOnly lockInitialized As PluginHelperDatabaseLayout
End Class

Friend NotInheritable Class PluginSiteDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PluginSiteDatabaseLayout
End Class

Friend NotInheritable Class PluginService
    Protected Friend Shared ReadOnly lockInitialized As PluginService
End Class

Friend NotInheritable Class PluginResolver
    Protected Friend Shared ReadOnly lockInitialized As PluginResolver
End Class

Friend NotInheritable Class PluginSerializerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PluginSerializerDatabaseLayout
End Class

Friend NotInheritable Class PluginInvoker
    Protected Friend Shared ReadOnly lockInitialized As PluginInvoker
End Class

''' <summary>
''' A failing Shared constructor of PluginQueue would make every later access raise
''' TypeInitializationException.
''' </summary>
Friend NotInheritable Class PluginQueue
    Friend Shared ReadOnly lockInitialized As PluginQueue
End Class
