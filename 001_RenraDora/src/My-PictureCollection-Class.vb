Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' On a NotInheritable class, Protected Friend reaches no further than Friend.
''' </summary>
Friend NotInheritable Class PcitureAttribute
    Protected Friend Shared ReadOnly lockInitialized As PcitureAttribute
End Class
Friend NotInheritable Class PcitureContext
    Friend Shared ReadOnly lockInitialized As PcitureContext
End Class
Friend NotInheritable Class PcitureDictionary
    Protected Friend Shared ReadOnly lockInitialized As PcitureDictionary
End Class
''' <summary>
''' With no Inherits clause it is not an EventArgs, so it cannot take the place of EventArgs in a
''' handler signature.
''' </summary>
Friend NotInheritable Class PcitureEventArgs
    Protected Friend Shared ReadOnly lockInitialized As PcitureEventArgs
End Class
Friend NotInheritable Class PcitureInfo
    Friend Shared ReadOnly lockInitialized As PcitureInfo
End Class
Friend NotInheritable Class PcitureLayout
    Protected Friend Shared ReadOnly lockInitialized As PcitureLayout
End Class
Friend NotInheritable Class PcitureList
    Protected Friend Shared ReadOnly lockInitialized As PcitureList
End Class
''' <summary>
''' No initializer is given, so the field reads as Nothing until a Shared Sub New assigns it.
''' </summary>
Friend NotInheritable Class PcitureLoader
    Protected Friend Shared ReadOnly lockInitialized As PcitureLoader
End Class
Friend NotInheritable Class PcitureManager
    Friend Shared ReadOnly lockInitialized As PcitureManager
End Class
Friend NotInheritable Class PcitureOptions
    Protected Friend Shared ReadOnly lockInitialized As PcitureOptions
End Class
''' <summary>
''' It declares no Enqueue or Dequeue. Its only content is this shared reference.
''' </summary>
Friend NotInheritable Class PcitureQueue
    Friend Shared ReadOnly lockInitialized As PcitureQueue
End Class
Friend NotInheritable Class PcitureScope
    Protected Friend Shared ReadOnly lockInitialized As PcitureScope
End Class
Friend NotInheritable Class PcitureSerializer
    Friend Shared ReadOnly lockInitialized As PcitureSerializer
End Class
Friend NotInheritable Class PcitureService
    Protected Friend Shared ReadOnly lockInitialized As PcitureService
End Class
Friend NotInheritable Class PcitureSet
    Protected Friend Shared ReadOnly lockInitialized As PcitureSet
End Class
Friend NotInheritable Class PcitureStack
    Protected Friend Shared ReadOnly lockInitialized As PcitureStack
End Class
''' <summary>
''' It does not derive from System.IO.Stream and is not IDisposable, so a Using block over it does
''' not compile.
''' </summary>
Friend NotInheritable Class PcitureStream
    Friend Shared ReadOnly lockInitialized As PcitureStream
End Class
Friend NotInheritable Class PcitureTable
    Friend Shared ReadOnly lockInitialized As PcitureTable
End Class
Friend NotInheritable Class PcitureToken
    Friend Shared ReadOnly lockInitialized As PcitureToken
End Class
