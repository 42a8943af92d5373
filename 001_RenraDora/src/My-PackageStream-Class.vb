Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Inside RenraDor.a the bare name Package resolves to this class, ahead of
''' System.IO.Packaging.Package, even in files that import that namespace.
''' </summary>
Friend NotInheritable Class Package
    Protected Friend Shared ReadOnly lockInitialized As Package
End Class
Friend NotInheritable Class PackageAttribute
    Protected Friend Shared ReadOnly lockInitialized As PackageAttribute
End Class
Friend NotInheritable Class PackageConverter
    Protected Friend Shared ReadOnly lockInitialized As PackageConverter
End Class
Friend NotInheritable Class PackageEventArgs
    Protected Friend Shared ReadOnly lockInitialized As PackageEventArgs
End Class
Friend NotInheritable Class PackageList
    Friend Shared ReadOnly lockInitialized As PackageList
End Class
Friend NotInheritable Class PackageProvider
    Protected Friend Shared ReadOnly lockInitialized As PackageProvider
End Class
Friend NotInheritable Class PackageQueue
    Friend Shared ReadOnly lockInitialized As PackageQueue
End Class
Friend NotInheritable Class PackageSet
    Protected Friend Shared ReadOnly lockInitialized As PackageSet
End Class
Friend NotInheritable Class PackageSite
    Protected Friend Shared ReadOnly lockInitialized As PackageSite
End Class
''' <summary>
''' With no Inherits clause, PackageStream has no Stream members such as Read or Write.
''' </summary>
Friend NotInheritable Class PackageStream
    Protected Friend Shared ReadOnly lockInitialized As PackageStream
End Class
Friend NotInheritable Class PackageTable
    Protected Friend Shared ReadOnly lockInitialized As PackageTable
End Class
Friend NotInheritable Class PackageType
    Friend Shared ReadOnly lockInitialized As PackageType
End Class
