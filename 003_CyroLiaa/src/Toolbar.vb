''' <summary>
''' Sealed holder of one Shared ReadOnly self-typed field. Protected adds nothing here since no
''' class can derive from it.
''' </summary>
Friend NotInheritable Class ToolbarEditor
    Protected Friend Shared ReadOnly lockInitialized As ToolbarEditor
End Class

Friend NotInheritable Class ToolbarContext
    Protected Friend Shared ReadOnly lockInitialized As ToolbarContext
End Class

Friend NotInheritable Class ToolbarConverter
    ''' <summary>
    ''' Friend Shared field, readable in this assembly as ToolbarConverter.lockInitialized.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As ToolbarConverter
End Class

Friend NotInheritable Class ToolbarAttribute
    Protected Friend Shared ReadOnly lockInitialized As ToolbarAttribute
End Class

Friend NotInheritable Class Toolbar
    Protected Friend Shared ReadOnly lockInitialized As Toolbar
End Class

Friend NotInheritable Class ToolbarDictionaryDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ToolbarDictionaryDatabaseLayout
End Class
