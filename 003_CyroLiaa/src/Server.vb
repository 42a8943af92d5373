''' <summary>
''' Same sealed shape as the other classes here, with one Shared ReadOnly field of its own type.
''' </summary>
Friend NotInheritable Class ServerLoader
    Protected Friend Shared ReadOnly lockInitialized As ServerLoader
End Class

Friend NotInheritable Class ServerQueue
    Friend Shared ReadOnly lockInitialized As ServerQueue
End Class

Friend NotInheritable Class ServerDatabaseLayout
    Friend Shared ReadOnly lockInitialized As ServerDatabaseLayout
End Class

Friend NotInheritable Class ServerToken
    Friend Shared ReadOnly lockInitialized As ServerToken
End Class

Friend NotInheritable Class ServerContext
    Protected Friend Shared ReadOnly lockInitialized As ServerContext
End Class

Friend NotInheritable Class ServerInfo
    Protected Friend Shared ReadOnly lockInitialized As ServerInfo
End Class

''' <summary>
''' A value type: assigning or passing a ServerSettings copies all three fields, so a change
''' made to a copy does not reach the original.
''' </summary>
Public Structure ServerSettings
    ''' <summary>
    ''' In a New or default ServerSettings, both FormSerializer fields start at that type's
    ''' default value.
    ''' </summary>
    Public lockInitialized As FormSerializer
    Public logSet As FormSerializer
    ''' <summary>
    ''' bb is Object, so copies of a ServerSettings point at the same object. A value type
    ''' stored here is boxed. The default is Nothing.
    ''' </summary>
    Public bb As Object
End Structure

Friend NotInheritable Class ServerSite
    Protected Friend Shared ReadOnly lockInitialized As ServerSite
End Class

Friend NotInheritable Class ServerAttribute
    Friend Shared ReadOnly lockInitialized As ServerAttribute
End Class

Friend NotInheritable Class ServerOptionsDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ServerOptionsDatabaseLayout
End Class

Friend NotInheritable Class ServerEditor
    Friend Shared ReadOnly lockInitialized As ServerEditor
End Class

Friend NotInheritable Class ServerEventArgs
    Protected Friend Shared ReadOnly lockInitialized As ServerEventArgs
End Class

Friend NotInheritable Class ServerHelperDatabaseLayout
    Friend Shared ReadOnly lockInitialized As ServerHelperDatabaseLayout
End Class

Friend NotInheritable Class ServerSerializer
    Protected Friend Shared ReadOnly lockInitialized As ServerSerializer
End Class
