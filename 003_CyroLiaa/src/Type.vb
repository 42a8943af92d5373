''' <summary>
''' Protected Friend here is no wider than Friend, since no class can derive from this one.
''' </summary>
Friend NotInheritable Class PluginTypeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PluginTypeDatabaseLayout
End Class

Friend NotInheritable Class PluginTable
    Protected Friend Shared ReadOnly lockInitialized As PluginTable
End Class

Friend NotInheritable Class PluginToken
    Protected Friend Shared ReadOnly lockInitialized As PluginToken
End Class
