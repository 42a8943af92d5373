''' <summary>
''' Sealed, with a single Shared ReadOnly field of its own type that only its declaration or
''' Shared constructor can set.
''' </summary>
Friend NotInheritable Class SymbolLayout
    Protected Friend Shared ReadOnly lockInitialized As SymbolLayout
End Class

''' <summary>
''' Friend rather than Protected Friend, which makes no difference while the class cannot be
''' inherited.
''' </summary>
Friend NotInheritable Class SymbolOptions
    Friend Shared ReadOnly lockInitialized As SymbolOptions
End Class

Friend NotInheritable Class SymbolQueueDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SymbolQueueDatabaseLayout
End Class

Friend NotInheritable Class SymbolScopeDatabaseLayout
    Friend Shared ReadOnly lockInitialized As SymbolScopeDatabaseLayout
End Class

Friend NotInheritable Class SymbolSiteDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SymbolSiteDatabaseLayout
End Class
