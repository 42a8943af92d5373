''' <summary>
''' Friend Shared field, shared once per AppDomain and read-only after type initialization.
''' </summary>
Friend NotInheritable Class PluginLoader
    Friend Shared ReadOnly lockInitialized As PluginLoader
End Class

Friend NotInheritable Class PluginManager
    Friend Shared ReadOnly lockInitialized As PluginManager
End Class
