Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' While it holds Nothing, member access through NodeScope.lockInitialized throws
''' NullReferenceException.
''' </summary>
Friend NotInheritable Class NodeScope
    Protected Friend Shared ReadOnly lockInitialized As NodeScope
End Class
''' <summary>
''' Same shape as NodeScope: a sealed class whose only member is a shared field typed as the class
''' itself.
''' </summary>
Friend NotInheritable Class NodeSet
    ''' <summary>
    ''' Plain Friend here, not Protected Friend, but a NotInheritable class has no subclasses, so
    ''' both reach the same code.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As NodeSet
End Class
Friend NotInheritable Class NodeSettings
    Protected Friend Shared ReadOnly lockInitialized As NodeSettings
End Class
Friend NotInheritable Class NodeSite
    Protected Friend Shared ReadOnly lockInitialized As NodeSite
End Class
Friend NotInheritable Class NodeStack
    ''' <summary>
    ''' As a Shared ReadOnly field, only its initializer or a Shared constructor can set it.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As NodeStack
End Class
