''' <summary>
''' Classes in this file share one shape: NotInheritable, with one Shared ReadOnly field of the
''' class's own type.
''' </summary>
Friend NotInheritable Class TemplateDictionary
    ''' <summary>
    ''' Without an initializer, this holds Nothing until a Shared constructor of
    ''' TemplateDictionary assigns it.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As TemplateDictionary
End Class

Friend NotInheritable Class TemplateListDatabaseLayout
    Friend Shared ReadOnly lockInitialized As TemplateListDatabaseLayout
End Class

Friend NotInheritable Class TemplateScopeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As TemplateScopeDatabaseLayout
End Class

Friend NotInheritable Class TemplateQueueDatabaseLayout
    Friend Shared ReadOnly lockInitialized As TemplateQueueDatabaseLayout
End Class

Friend NotInheritable Class TemplateStack
    Protected Friend Shared ReadOnly lockInitialized As TemplateStack
End Class

Friend NotInheritable Class TemplateAttributeDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As TemplateAttributeDatabaseLayout
End Class

''' <summary>
''' A value set by a Shared constructor is assigned once before first access, and the runtime
''' makes that safe across threads.
''' </summary>
Friend NotInheritable Class TemplateConverter
    Friend Shared ReadOnly lockInitialized As TemplateConverter
End Class

Friend NotInheritable Class TemplateEditor
    Friend Shared ReadOnly lockInitialized As TemplateEditor
End Class

Friend NotInheritable Class TemplateFactory
    Protected Friend Shared ReadOnly lockInitialized As TemplateFactory
End Class

''' <summary>
''' Friend access, limited to this assembly because the class is Friend.
''' </summary>
Friend NotInheritable Class TemplateResolver
    Friend Shared ReadOnly lockInitialized As TemplateResolver
End Class

Friend NotInheritable Class TemplateSet
    Protected Friend Shared ReadOnly lockInitialized As TemplateSet
End Class

Friend NotInheritable Class TemplateSite
    Friend Shared ReadOnly lockInitialized As TemplateSite
End Class

Friend NotInheritable Class TemplateStream
    Protected Friend Shared ReadOnly lockInitialized As TemplateStream
End Class

''' <summary>
''' If TemplateTable declares no constructor, VB supplies a Public parameterless one.
''' </summary>
Friend NotInheritable Class TemplateTable
    Protected Friend Shared ReadOnly lockInitialized As TemplateTable
End Class
