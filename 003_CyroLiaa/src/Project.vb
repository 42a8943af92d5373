#Region " Drivers "

''' <summary>
''' If no constructor is declared for ProjectAttribute, VB supplies a Public parameterless one.
''' Code in this assembly can then create instances besides the shared field.
''' </summary>
Friend NotInheritable Class ProjectAttribute
    Friend Shared ReadOnly lockInitialized As ProjectAttribute
End Class

Friend NotInheritable Class ProjectCollectionDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProjectCollectionDatabaseLayout
End Class

''' <summary>
''' The class is Friend, so this field stays invisible outside the assembly whatever its own
''' access keyword says.
''' </summary>
Friend NotInheritable Class ProjectContext
    Protected Friend Shared ReadOnly lockInitialized As ProjectContext
End Class

Friend NotInheritable Class ProjectDesignerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProjectDesignerDatabaseLayout
End Class

Friend NotInheritable Class ProjectDictionary
    Protected Friend Shared ReadOnly lockInitialized As ProjectDictionary
End Class

Friend NotInheritable Class ProjectEditor
    Friend Shared ReadOnly lockInitialized As ProjectEditor
End Class

Friend NotInheritable Class ProjectFactory
    Protected Friend Shared ReadOnly lockInitialized As ProjectFactory
End Class

Friend NotInheritable Class ProjectInfoDatabaseLayout
    Friend Shared ReadOnly lockInitialized As ProjectInfoDatabaseLayout
End Class

''' <summary>
''' A value set in a Shared constructor is assigned once by the runtime before first access, so
''' readers need no lock to see it.
''' </summary>
Friend NotInheritable Class ProjectLoader
    Friend Shared ReadOnly lockInitialized As ProjectLoader
End Class

Friend NotInheritable Class ProjectOptions
    Friend Shared ReadOnly lockInitialized As ProjectOptions
End Class

#End Region

#Region " Wrappers "

''' <summary>
''' If a Shared constructor of ProjectProvider throws, every later access to this type raises
''' TypeInitializationException.
''' </summary>
Friend NotInheritable Class ProjectProvider
    Protected Friend Shared ReadOnly lockInitialized As ProjectProvider
End Class

Friend NotInheritable Class ProjectQueue
    Protected Friend Shared ReadOnly lockInitialized As ProjectQueue
End Class

Friend NotInheritable Class ProjectResolver
    Protected Friend Shared ReadOnly lockInitialized As ProjectResolver
End Class

Friend NotInheritable Class ProjectSerializer
    Protected Friend Shared ReadOnly lockInitialized As ProjectSerializer
End Class

Friend NotInheritable Class ProjectSite
    Friend Shared ReadOnly lockInitialized As ProjectSite
End Class

Friend NotInheritable Class ProjectStack
    Protected Friend Shared ReadOnly lockInitialized As ProjectStack
End Class

Friend NotInheritable Class ProjectTable
    Protected Friend Shared ReadOnly lockInitialized As ProjectTable
End Class

''' <summary>
''' Reading ProjectToken.lockInitialized through an instance variable draws a compiler warning.
''' The instance expression is not evaluated.
''' </summary>
Friend NotInheritable Class ProjectToken
    Protected Friend Shared ReadOnly lockInitialized As ProjectToken
End Class

#End Region
