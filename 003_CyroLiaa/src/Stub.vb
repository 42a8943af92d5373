''' <summary>
''' Sealed; its Friend Shared ReadOnly field is read as StubDictionary.lockInitialized within
''' this assembly.
''' </summary>
Friend NotInheritable Class StubDictionary
    Friend Shared ReadOnly lockInitialized As StubDictionary
End Class

Friend NotInheritable Class StubFactory
    Friend Shared ReadOnly lockInitialized As StubFactory
End Class

Friend NotInheritable Class StubContext
    ''' <summary>
    ''' Protected Friend is equivalent to Friend here, since no class can derive from
    ''' StubContext.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As StubContext
End Class

Friend NotInheritable Class StubDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StubDatabaseLayout
End Class

Friend NotInheritable Class StubManagerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StubManagerDatabaseLayout
End Class

Friend NotInheritable Class StubProvider
    Friend Shared ReadOnly lockInitialized As StubProvider
End Class

''' <summary>
''' ReadOnly: only the declaration or a Shared constructor of StubService can set this field.
''' Other code can never replace it.
''' </summary>
Friend NotInheritable Class StubService
    Protected Friend Shared ReadOnly lockInitialized As StubService
End Class

Friend NotInheritable Class StubSetDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StubSetDatabaseLayout
End Class

Friend NotInheritable Class StubSiteDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StubSiteDatabaseLayout
End Class

Friend NotInheritable Class StubStack
    Protected Friend Shared ReadOnly lockInitialized As StubStack
End Class

Friend NotInheritable Class StubTableDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StubTableDatabaseLayout
End Class
