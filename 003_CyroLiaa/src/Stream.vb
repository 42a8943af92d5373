''' <summary>
''' Sealed holder of one Friend Shared ReadOnly field; one value per AppDomain.
''' </summary>
Friend NotInheritable Class StreamHelperDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StreamHelperDatabaseLayout
End Class

Friend NotInheritable Class StreamDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StreamDatabaseLayout
End Class

Friend NotInheritable Class StreamAttributeDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StreamAttributeDatabaseLayout
End Class

Friend NotInheritable Class StreamOptionsDatabaseLayout
    Friend Shared ReadOnly lockInitialized As StreamOptionsDatabaseLayout
End Class

''' <summary>
''' Protected Friend reaches the same code as Friend here, because StreamServiceDatabaseLayout
''' cannot be inherited.
''' </summary>
Friend NotInheritable Class StreamServiceDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StreamServiceDatabaseLayout
End Class

Friend NotInheritable Class StreamSetDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StreamSetDatabaseLayout
End Class
