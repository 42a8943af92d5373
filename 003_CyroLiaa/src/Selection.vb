''' <summary>
''' Each class in this file is sealed and holds one Shared ReadOnly field of its own type,
''' shared across the AppDomain.
''' </summary>
Friend NotInheritable Class SelectionList
    ''' <summary>
    ''' Without an initializer, this stays Nothing until a Shared constructor of SelectionList
    ''' assigns it.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As SelectionList
End Class

Friend NotInheritable Class SelectionDesignerDatabaseLayout
    Friend Shared ReadOnly lockInitialized As SelectionDesignerDatabaseLayout
End Class

Friend NotInheritable Class SelectionEditorDatabaseLayout
    ''' <summary>
    ''' Protected Friend gives no more reach than Friend while the class is NotInheritable.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As SelectionEditorDatabaseLayout
End Class

Friend NotInheritable Class SelectionProvider
    Friend Shared ReadOnly lockInitialized As SelectionProvider
End Class

Friend NotInheritable Class SelectionStack
    Protected Friend Shared ReadOnly lockInitialized As SelectionStack
End Class

Friend NotInheritable Class SelectionTable
    Protected Friend Shared ReadOnly lockInitialized As SelectionTable
End Class

Friend NotInheritable Class SelectionScopeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SelectionScopeDatabaseLayout
End Class

Friend NotInheritable Class SelectionSerializer
    Friend Shared ReadOnly lockInitialized As SelectionSerializer
End Class

Friend NotInheritable Class SelectionToken
    Friend Shared ReadOnly lockInitialized As SelectionToken
End Class

Friend NotInheritable Class SelectionFactory
    Protected Friend Shared ReadOnly lockInitialized As SelectionFactory
End Class

Friend NotInheritable Class SelectionAttributeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SelectionAttributeDatabaseLayout
End Class

Friend NotInheritable Class SelectionDatabaseLayout
    Friend Shared ReadOnly lockInitialized As SelectionDatabaseLayout
End Class

''' <summary>
''' NotInheritable, so SelectionEventArgs cannot be a base for other argument types.
''' </summary>
Friend NotInheritable Class SelectionEventArgs
    Protected Friend Shared ReadOnly lockInitialized As SelectionEventArgs
End Class

Friend NotInheritable Class SelectionInfo
    Friend Shared ReadOnly lockInitialized As SelectionInfo
End Class

''' <summary>
''' A value assigned in a Shared constructor is set once by the runtime before first use, with
''' no lock needed by readers.
''' </summary>
Friend NotInheritable Class SelectionInvoker
    Friend Shared ReadOnly lockInitialized As SelectionInvoker
End Class

Friend NotInheritable Class SelectionLayoutDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SelectionLayoutDatabaseLayout
End Class

Friend NotInheritable Class SelectionType
    ''' <summary>
    ''' Reading this field through an instance rather than the type name gives a compiler
    ''' warning, and the instance expression is not evaluated.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As SelectionType
End Class
