Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Inside RenraDor.a the bare name Queue binds to this class ahead of System.Collections.Queue. It
''' has no Enqueue or Dequeue.
''' </summary>
Friend NotInheritable Class Queue
    Protected Friend Shared ReadOnly lockInitialized As Queue
End Class
''' <summary>
''' With no Inherits clause it does not derive from System.Attribute, so it cannot decorate a
''' declaration.
''' </summary>
Friend NotInheritable Class QueueAttribute
    Protected Friend Shared ReadOnly lockInitialized As QueueAttribute
End Class
Friend NotInheritable Class QueueConverter
    Protected Friend Shared ReadOnly lockInitialized As QueueConverter
End Class
Friend NotInheritable Class QueueDesigner
    Protected Friend Shared ReadOnly lockInitialized As QueueDesigner
End Class
''' <summary>
''' It is not an EventArgs, so handlers typed As EventArgs cannot receive it.
''' </summary>
Friend NotInheritable Class QueueEventArgs
    Friend Shared ReadOnly lockInitialized As QueueEventArgs
End Class
Friend NotInheritable Class QueueFactory
    Friend Shared ReadOnly lockInitialized As QueueFactory
End Class
Friend NotInheritable Class QueueInfo
    Protected Friend Shared ReadOnly lockInitialized As QueueInfo
End Class
Friend NotInheritable Class QueueInvoker
    Friend Shared ReadOnly lockInitialized As QueueInvoker
End Class
Friend NotInheritable Class QueueLayout
    Protected Friend Shared ReadOnly lockInitialized As QueueLayout
End Class
Friend NotInheritable Class QueueLoader
    Protected Friend Shared ReadOnly lockInitialized As QueueLoader
End Class
Friend NotInheritable Class QueueProvider
    Friend Shared ReadOnly lockInitialized As QueueProvider
End Class
Friend NotInheritable Class QueueQueue
    Friend Shared ReadOnly lockInitialized As QueueQueue
End Class
Friend NotInheritable Class QueueResolver
    Protected Friend Shared ReadOnly lockInitialized As QueueResolver
End Class
Friend NotInheritable Class QueueSet
    Friend Shared ReadOnly lockInitialized As QueueSet
End Class
