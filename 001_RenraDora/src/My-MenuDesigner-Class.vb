Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
Friend NotInheritable Class NetworkCollection
    Friend Shared ReadOnly lockInitialized As NetworkCollection
End Class
Friend NotInheritable Class NetworkContext
    Friend Shared ReadOnly lockInitialized As NetworkContext
End Class
''' <summary>
''' A Friend field is visible only inside this assembly. It holds Nothing until a Shared Sub New of
''' NetworkDesigner sets it.
''' </summary>
Friend NotInheritable Class NetworkDesigner
    Friend Shared ReadOnly lockInitialized As NetworkDesigner
End Class
''' <summary>
''' NotInheritable means Protected adds nothing beyond Friend here.
''' </summary>
Friend NotInheritable Class NetworkEditor
    Protected Friend Shared ReadOnly lockInitialized As NetworkEditor
End Class
''' <summary>
''' With no Inherits clause it is not an EventArgs, so it cannot be passed where a handler expects
''' EventArgs.
''' </summary>
Friend NotInheritable Class NetworkEventArgs
    Friend Shared ReadOnly lockInitialized As NetworkEventArgs
End Class
Friend NotInheritable Class NetworkFactory
    Friend Shared ReadOnly lockInitialized As NetworkFactory
End Class
Friend NotInheritable Class NetworkHelper
    Protected Friend Shared ReadOnly lockInitialized As NetworkHelper
End Class
Friend NotInheritable Class NetworkInfo
    Protected Friend Shared ReadOnly lockInitialized As NetworkInfo
End Class
Friend NotInheritable Class NetworkInvoker
    Friend Shared ReadOnly lockInitialized As NetworkInvoker
End Class
Friend NotInheritable Class NetworkList
    Friend Shared ReadOnly lockInitialized As NetworkList
End Class
Friend NotInheritable Class NetworkManager
    Protected Friend Shared ReadOnly lockInitialized As NetworkManager
End Class
Friend NotInheritable Class NetworkOptions
    Friend Shared ReadOnly lockInitialized As NetworkOptions
End Class
Friend NotInheritable Class NetworkScope
    Protected Friend Shared ReadOnly lockInitialized As NetworkScope
End Class
Friend NotInheritable Class NetworkSet
    Protected Friend Shared ReadOnly lockInitialized As NetworkSet
End Class
Friend NotInheritable Class NetworkSettings
    Protected Friend Shared ReadOnly lockInitialized As NetworkSettings
End Class
Friend NotInheritable Class NetworkSite
    Protected Friend Shared ReadOnly lockInitialized As NetworkSite
End Class
Friend NotInheritable Class NetworkStack
    Friend Shared ReadOnly lockInitialized As NetworkStack
End Class
''' <summary>
''' Inside RenraDor.a the bare name NetworkStream binds to this class, not
''' System.Net.Sockets.NetworkStream. It has no Read or Write.
''' </summary>
Friend NotInheritable Class NetworkStream
    Protected Friend Shared ReadOnly lockInitialized As NetworkStream
End Class
Friend NotInheritable Class NetworkTable
    Protected Friend Shared ReadOnly lockInitialized As NetworkTable
End Class
Friend NotInheritable Class NetworkToken
    Friend Shared ReadOnly lockInitialized As NetworkToken
End Class
Friend NotInheritable Class NetworkType
    Friend Shared ReadOnly lockInitialized As NetworkType
End Class
