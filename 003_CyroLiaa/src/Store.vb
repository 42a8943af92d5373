Friend NotInheritable Class StoreHelperDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StoreHelperDatabaseLayout
End Class

''' <summary>
''' Same sealed pattern, with a single Shared ReadOnly field of the class's own type.
''' </summary>
Friend NotInheritable Class StoreCollection
    Friend Shared ReadOnly lockInitialized As StoreCollection
End Class

''' <summary>
''' Shared, so one reference per AppDomain, and Nothing until a Shared constructor of Store
''' assigns it.
''' </summary>
Friend NotInheritable Class Store
    Protected Friend Shared ReadOnly lockInitialized As Store
End Class

Friend NotInheritable Class StoreContext
    Protected Friend Shared ReadOnly lockInitialized As StoreContext
End Class

Friend NotInheritable Class StoreDesigner
    Protected Friend Shared ReadOnly lockInitialized As StoreDesigner
End Class

''' <summary>
''' NotInheritable, so no further argument type can derive from StoreEventArgs.
''' </summary>
Friend NotInheritable Class StoreEventArgs
    Protected Friend Shared ReadOnly lockInitialized As StoreEventArgs
End Class

Friend NotInheritable Class StoreInvoker
    Protected Friend Shared ReadOnly lockInitialized As StoreInvoker
End Class

Friend NotInheritable Class StoreLayoutDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StoreLayoutDatabaseLayout
End Class

Friend NotInheritable Class StoreResolver
    Protected Friend Shared ReadOnly lockInitialized As StoreResolver
End Class

Friend NotInheritable Class StoreSerializer
    Protected Friend Shared ReadOnly lockInitialized As StoreSerializer
End Class

''' <summary>
''' If a Shared constructor of StoreService throws, every later access to the type raises
''' TypeInitializationException.
''' </summary>
Friend NotInheritable Class StoreService
    Friend Shared ReadOnly lockInitialized As StoreService
End Class

Friend NotInheritable Class StoreSet
    Protected Friend Shared ReadOnly lockInitialized As StoreSet
End Class

Friend NotInheritable Class StoreSiteDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StoreSiteDatabaseLayout
End Class

Friend NotInheritable Class StoreStackDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StoreStackDatabaseLayout
End Class

Friend NotInheritable Class StoreTable
    Protected Friend Shared ReadOnly lockInitialized As StoreTable
End Class

''' <summary>
''' If no constructor is declared, VB adds a Public parameterless one, so instances other than
''' this field's can exist.
''' </summary>
Friend NotInheritable Class StoreType
    Friend Shared ReadOnly lockInitialized As StoreType
End Class
