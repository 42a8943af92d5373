''' <summary>
''' Sealed holder of one Friend Shared field of its own type, readable as
''' ReferenceAttribute.lockInitialized anywhere in this assembly.
''' </summary>
Friend NotInheritable Class ReferenceAttribute
    Friend Shared ReadOnly lockInitialized As ReferenceAttribute
End Class

Friend NotInheritable Class ReferenceContextDatabaseLayout
    ''' <summary>
    ''' Protected Friend on a NotInheritable class reaches exactly what Friend reaches, since no
    ''' derived class can exist.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As ReferenceContextDatabaseLayout
End Class

Friend NotInheritable Class ReferenceConverter
    Friend Shared ReadOnly lockInitialized As ReferenceConverter
End Class

Friend NotInheritable Class ReferenceDesignerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ReferenceDesignerDatabaseLayout
End Class

Friend NotInheritable Class ReferenceDictionary
    Protected Friend Shared ReadOnly lockInitialized As ReferenceDictionary
End Class

Friend NotInheritable Class ReferenceEventArgs
    Protected Friend Shared ReadOnly lockInitialized As ReferenceEventArgs
End Class

Friend NotInheritable Class ReferenceHelperDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ReferenceHelperDatabaseLayout
End Class

Friend NotInheritable Class ReferenceInvoker
    Protected Friend Shared ReadOnly lockInitialized As ReferenceInvoker
End Class

''' <summary>
''' The field is ReadOnly, so ReferenceManager.lockInitialized cannot be reassigned outside this
''' class's declaration or Shared constructor.
''' </summary>
Friend NotInheritable Class ReferenceManager
    Protected Friend Shared ReadOnly lockInitialized As ReferenceManager
End Class

Friend NotInheritable Class ReferenceResolver
    Protected Friend Shared ReadOnly lockInitialized As ReferenceResolver
End Class

Friend NotInheritable Class ReferenceScopeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ReferenceScopeDatabaseLayout
End Class

Friend NotInheritable Class ReferenceSerializer
    Protected Friend Shared ReadOnly lockInitialized As ReferenceSerializer
End Class

Friend NotInheritable Class ReferenceService
    Protected Friend Shared ReadOnly lockInitialized As ReferenceService
End Class

''' <summary>
''' As a reference type, the field holds a reference, not a copy. All readers see the same
''' object, or Nothing if none is assigned.
''' </summary>
Friend NotInheritable Class ReferenceSet
    Protected Friend Shared ReadOnly lockInitialized As ReferenceSet
End Class

Friend NotInheritable Class ReferenceSiteDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ReferenceSiteDatabaseLayout
End Class

Friend NotInheritable Class ReferenceStackDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ReferenceStackDatabaseLayout
End Class

''' <summary>
''' Being Shared, the field lives once per AppDomain. Separate AppDomains each hold their own
''' value.
''' </summary>
Friend NotInheritable Class ReferenceTableDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ReferenceTableDatabaseLayout
End Class
