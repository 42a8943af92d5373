''' <summary>
''' Sealed; Protected Friend here reaches the same code as Friend.
''' </summary>
Friend NotInheritable Class SymbolEventArgsDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SymbolEventArgsDatabaseLayout
End Class

''' <summary>
''' Friend Shared ReadOnly, with one value per AppDomain.
''' </summary>
Friend NotInheritable Class SymbolLoaderDatabaseLayout
    Friend Shared ReadOnly lockInitialized As SymbolLoaderDatabaseLayout
End Class

Friend NotInheritable Class SymbolServiceDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SymbolServiceDatabaseLayout
End Class
