Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
Friend NotInheritable Class NodeManager
    Friend Shared ReadOnly lockInitialized As NodeManager
End Class
Friend NotInheritable Class NodeProvider
    Protected Friend Shared ReadOnly lockInitialized As NodeProvider
End Class
''' <summary>
''' It declares no queue operations. Its only content is this shared field, which holds Nothing
''' until it is set.
''' </summary>
Friend NotInheritable Class NodeQueue
    Protected Friend Shared ReadOnly lockInitialized As NodeQueue
End Class
