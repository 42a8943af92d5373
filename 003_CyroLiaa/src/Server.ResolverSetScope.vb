''' <summary>
''' Sealed; Protected Friend on this field reaches no further than Friend.
''' </summary>
Friend NotInheritable Class ServerResolver
    Protected Friend Shared ReadOnly lockInitialized As ServerResolver
End Class

Friend NotInheritable Class ServerSet
    Protected Friend Shared ReadOnly lockInitialized As ServerSet
End Class

Friend NotInheritable Class ServerScope
    Protected Friend Shared ReadOnly lockInitialized As ServerScope
End Class
