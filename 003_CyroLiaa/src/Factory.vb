''' <summary>
''' One Shared ReadOnly self-typed field. It can be written only in its declaration or a Shared
''' constructor of PluginFactory.
''' </summary>
Friend NotInheritable Class PluginFactory
    Protected Friend Shared ReadOnly lockInitialized As PluginFactory
End Class

Friend NotInheritable Class PluginCollectionDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PluginCollectionDatabaseLayout
End Class

Friend NotInheritable Class PluginContext
    Protected Friend Shared ReadOnly lockInitialized As PluginContext
End Class

Friend NotInheritable Class PluginConverter
    Protected Friend Shared ReadOnly lockInitialized As PluginConverter
End Class

''' <summary>
''' Protected Friend gives no wider reach than Friend while PluginDictionary stays
''' NotInheritable.
''' </summary>
Friend NotInheritable Class PluginDictionary
    Protected Friend Shared ReadOnly lockInitialized As PluginDictionary
End Class

Friend NotInheritable Class PluginOptions
    Protected Friend Shared ReadOnly lockInitialized As PluginOptions
End Class
