''' <summary>
''' The field is ReadOnly and Shared. Only its declaration or a Shared constructor of
''' SymbolManager can set it, and that happens once per AppDomain.
''' </summary>
Friend NotInheritable Class SymbolManager
    Protected Friend Shared ReadOnly lockInitialized As SymbolManager
End Class

Friend NotInheritable Class SymbolDictionaryDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SymbolDictionaryDatabaseLayout
End Class

Friend NotInheritable Class SymbolTypeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SymbolTypeDatabaseLayout
End Class

Friend NotInheritable Class SymbolTable
    Protected Friend Shared ReadOnly lockInitialized As SymbolTable
End Class

Friend NotInheritable Class SymbolCollection
    Protected Friend Shared ReadOnly lockInitialized As SymbolCollection
End Class

Friend NotInheritable Class SymbolToken
    Protected Friend Shared ReadOnly lockInitialized As SymbolToken
End Class

''' <summary>
''' Friend access only: readable anywhere in this assembly as Symbol.lockInitialized, hidden
''' from others because the class itself is Friend.
''' </summary>
Friend NotInheritable Class Symbol
    Friend Shared ReadOnly lockInitialized As Symbol
End Class

Friend NotInheritable Class SymbolAttribute
    Protected Friend Shared ReadOnly lockInitialized As SymbolAttribute
End Class

Friend NotInheritable Class SymbolConverter
    Friend Shared ReadOnly lockInitialized As SymbolConverter
End Class
