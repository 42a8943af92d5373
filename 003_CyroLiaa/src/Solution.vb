''' <summary>
''' Sealed; its Friend Shared ReadOnly field is read as Solution.lockInitialized.
''' </summary>
Friend NotInheritable Class Solution
    Friend Shared ReadOnly lockInitialized As Solution
End Class
