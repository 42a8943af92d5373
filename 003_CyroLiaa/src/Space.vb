''' <summary>
''' Sealed; its Friend Shared ReadOnly field is read as StreamList.lockInitialized and is shared
''' per AppDomain.
''' </summary>
Friend NotInheritable Class StreamList
    Friend Shared ReadOnly lockInitialized As StreamList
End Class

Friend NotInheritable Class StreamStack
    Friend Shared ReadOnly lockInitialized As StreamStack
End Class

Friend NotInheritable Class StreamToken
    Friend Shared ReadOnly lockInitialized As StreamToken
End Class

Friend NotInheritable Class StreamLoader
    Friend Shared ReadOnly lockInitialized As StreamLoader
End Class
