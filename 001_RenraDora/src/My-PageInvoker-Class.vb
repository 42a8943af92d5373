Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
Friend NotInheritable Class PageContext
    Friend Shared ReadOnly lockInitialized As PageContext
End Class
''' <summary>
''' Each class in this file exposes only its shared field of its own type, which is Nothing until a
''' Shared Sub New assigns it.
''' </summary>
Friend NotInheritable Class PageConverter
    Friend Shared ReadOnly lockInitialized As PageConverter
End Class
Friend NotInheritable Class PageFactory
    Protected Friend Shared ReadOnly lockInitialized As PageFactory
End Class
Friend NotInheritable Class PageInvoker
    Protected Friend Shared ReadOnly lockInitialized As PageInvoker
End Class
Friend NotInheritable Class PageLoader
    Friend Shared ReadOnly lockInitialized As PageLoader
End Class
Friend NotInheritable Class PageManager
    Protected Friend Shared ReadOnly lockInitialized As PageManager
End Class
Friend NotInheritable Class PageOptions
    Protected Friend Shared ReadOnly lockInitialized As PageOptions
End Class
Friend NotInheritable Class PageQueue
    Friend Shared ReadOnly lockInitialized As PageQueue
End Class
Friend NotInheritable Class PageService
    Friend Shared ReadOnly lockInitialized As PageService
End Class
Friend NotInheritable Class PageSet
    Protected Friend Shared ReadOnly lockInitialized As PageSet
End Class
''' <summary>
''' Inside RenraDor.a the bare name PageSettings binds to this class, not
''' System.Drawing.Printing.PageSettings, so qualify the latter in full.
''' </summary>
Friend NotInheritable Class PageSettings
    Friend Shared ReadOnly lockInitialized As PageSettings
End Class
Friend NotInheritable Class PageSite
    Protected Friend Shared ReadOnly lockInitialized As PageSite
End Class
Friend NotInheritable Class PageStream
    Protected Friend Shared ReadOnly lockInitialized As PageStream
End Class
Friend NotInheritable Class PageType
    Friend Shared ReadOnly lockInitialized As PageType
End Class
