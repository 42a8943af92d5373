''' <summary>
''' Classes in this file are sealed, and each holds one Shared ReadOnly field of its own type,
''' shared across the AppDomain.
''' </summary>
Friend NotInheritable Class RegistryToken
    ''' <summary>
    ''' This holds Nothing until a Shared constructor of RegistryToken assigns it. Member access
    ''' through it before then throws NullReferenceException.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As RegistryToken
End Class

Friend NotInheritable Class RegistryQueue
    Friend Shared ReadOnly lockInitialized As RegistryQueue
End Class

Friend NotInheritable Class RegistryStack
    Friend Shared ReadOnly lockInitialized As RegistryStack
End Class

Friend NotInheritable Class RegistryEditor
    Friend Shared ReadOnly lockInitialized As RegistryEditor
End Class

Friend NotInheritable Class RegistryCollection
    ''' <summary>
    ''' Protected Friend and Friend give the same reach here, because no class can derive from
    ''' RegistryCollection.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As RegistryCollection
End Class

Friend NotInheritable Class RegistryScope
    Friend Shared ReadOnly lockInitialized As RegistryScope
End Class

Friend NotInheritable Class RegistryResolver
    Protected Friend Shared ReadOnly lockInitialized As RegistryResolver
End Class

Friend NotInheritable Class RegistryLoader
    Protected Friend Shared ReadOnly lockInitialized As RegistryLoader
End Class

Friend NotInheritable Class RegistryDesigner
    Protected Friend Shared ReadOnly lockInitialized As RegistryDesigner
End Class

''' <summary>
''' ReadOnly: only the declaration or a Shared constructor of RegistrySerializer can set this
''' field.
''' </summary>
Friend NotInheritable Class RegistrySerializer
    Friend Shared ReadOnly lockInitialized As RegistrySerializer
End Class

Friend NotInheritable Class RegistryConverter
    Friend Shared ReadOnly lockInitialized As RegistryConverter
End Class

''' <summary>
''' If no constructor is declared, VB gives Registry a Public parameterless one, so other
''' instances can be created in this assembly.
''' </summary>
Friend NotInheritable Class Registry
    Protected Friend Shared ReadOnly lockInitialized As Registry
End Class

Friend NotInheritable Class RegistryAttributeDatabaseLayout
    Friend Shared ReadOnly lockInitialized As RegistryAttributeDatabaseLayout
End Class

Friend NotInheritable Class RegistryFactoryDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As RegistryFactoryDatabaseLayout
End Class

Friend NotInheritable Class RegistryOptionsDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As RegistryOptionsDatabaseLayout
End Class

''' <summary>
''' Reading this through an instance instead of the type name draws a compiler warning, and the
''' instance expression is not evaluated.
''' </summary>
Friend NotInheritable Class RegistryTypeDatabaseLayout
    Friend Shared ReadOnly lockInitialized As RegistryTypeDatabaseLayout
End Class
