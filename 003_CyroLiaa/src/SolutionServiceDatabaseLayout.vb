''' <summary>
''' Friend Shared ReadOnly field of its own type; it is Nothing until this class's Shared
''' constructor, if any, sets it.
''' </summary>
Friend NotInheritable Class SolutionProvider
    Friend Shared ReadOnly lockInitialized As SolutionProvider
End Class

Friend NotInheritable Class SolutionHelper
    Protected Friend Shared ReadOnly lockInitialized As SolutionHelper
End Class

Friend NotInheritable Class SolutionTokenDatabaseLayout
    Friend Shared ReadOnly lockInitialized As SolutionTokenDatabaseLayout
End Class

''' <summary>
''' The file name matches this class, but the file holds several sealed classes of the same
''' shape.
''' </summary>
Friend NotInheritable Class SolutionServiceDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SolutionServiceDatabaseLayout
End Class

Friend NotInheritable Class SolutionResolver
    Protected Friend Shared ReadOnly lockInitialized As SolutionResolver
End Class

Friend NotInheritable Class SolutionDesigner
    Protected Friend Shared ReadOnly lockInitialized As SolutionDesigner
End Class

Friend NotInheritable Class SolutionAttributeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As SolutionAttributeDatabaseLayout
End Class
