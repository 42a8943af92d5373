''' <summary>
''' Sealed with one Shared ReadOnly field. Protected Friend reaches no further than Friend here.
''' </summary>
Friend NotInheritable Class SolutionEditor
    Protected Friend Shared ReadOnly lockInitialized As SolutionEditor
End Class

Friend NotInheritable Class SolutionStack
    Protected Friend Shared ReadOnly lockInitialized As SolutionStack
End Class

Friend NotInheritable Class SolutionSet
    ''' <summary>
    ''' Shared once per AppDomain. Callers read SolutionSet.lockInitialized but cannot replace
    ''' it.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As SolutionSet
End Class

Friend NotInheritable Class SolutionSerializerDatabaseLayout
    Friend Shared ReadOnly lockInitialized As SolutionSerializerDatabaseLayout
End Class

Friend NotInheritable Class SolutionInfo
    Protected Friend Shared ReadOnly lockInitialized As SolutionInfo
End Class

Friend NotInheritable Class SolutionType
    Protected Friend Shared ReadOnly lockInitialized As SolutionType
End Class

Friend NotInheritable Class SolutionOptionsDatabaseLayout
    Friend Shared ReadOnly lockInitialized As SolutionOptionsDatabaseLayout
End Class
