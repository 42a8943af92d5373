Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Inside RenraDor.a the bare name Path means this class, which hides System.IO.Path. Write
''' System.IO.Path.Combine and similar calls in full.
''' </summary>
Friend NotInheritable Class Path
    Protected Friend Shared ReadOnly lockInitialized As Path
End Class
Friend NotInheritable Class PathAttribute
    Friend Shared ReadOnly lockInitialized As PathAttribute
End Class
Friend NotInheritable Class PathContext
    Friend Shared ReadOnly lockInitialized As PathContext
End Class
''' <summary>
''' It declares no members besides its shared field, so lookups and For Each over PathDictionary do
''' not compile.
''' </summary>
Friend NotInheritable Class PathDictionary
    Protected Friend Shared ReadOnly lockInitialized As PathDictionary
End Class
Friend NotInheritable Class PathFactory
    Protected Friend Shared ReadOnly lockInitialized As PathFactory
End Class
Friend NotInheritable Class PathHelper
    Protected Friend Shared ReadOnly lockInitialized As PathHelper
End Class
Friend NotInheritable Class PathInvoker
    Protected Friend Shared ReadOnly lockInitialized As PathInvoker
End Class
Friend NotInheritable Class PathManager
    Protected Friend Shared ReadOnly lockInitialized As PathManager
End Class
Friend NotInheritable Class PathOptions
    Friend Shared ReadOnly lockInitialized As PathOptions
End Class
Friend NotInheritable Class PathProvider
    Protected Friend Shared ReadOnly lockInitialized As PathProvider
End Class
''' <summary>
''' Only a Shared Sub New of PathResolver can set this ReadOnly field. The runtime runs that
''' initializer once per AppDomain, even when threads touch the type at the same time.
''' </summary>
Friend NotInheritable Class PathResolver
    Friend Shared ReadOnly lockInitialized As PathResolver
End Class
Friend NotInheritable Class PathSet
    Friend Shared ReadOnly lockInitialized As PathSet
End Class
Friend NotInheritable Class PathSettings
    Protected Friend Shared ReadOnly lockInitialized As PathSettings
End Class
Friend NotInheritable Class PathSite
    Protected Friend Shared ReadOnly lockInitialized As PathSite
End Class
Friend NotInheritable Class PathTable
    Protected Friend Shared ReadOnly lockInitialized As PathTable
End Class
Friend NotInheritable Class PathToken
    Protected Friend Shared ReadOnly lockInitialized As PathToken
End Class
Friend NotInheritable Class PathType
    Protected Friend Shared ReadOnly lockInitialized As PathType
End Class
