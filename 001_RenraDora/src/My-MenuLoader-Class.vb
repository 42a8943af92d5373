Imports System.Web
Imports Ionic.Zip
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Protected Friend here gives no more access than Friend, because NotInheritable rules out the
''' derived class that Protected would serve.
''' </summary>
Friend NotInheritable Class MenuItemType
    ''' <summary>
    ''' With no initializer this holds Nothing. A ReadOnly Shared field can be set only in its
    ''' declaration or in a Shared Sub New of this class.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As MenuItemType
End Class
Friend NotInheritable Class MenuLayout
    Protected Friend Shared ReadOnly lockInitialized As MenuLayout
End Class
Friend NotInheritable Class MenuList
    Protected Friend Shared ReadOnly lockInitialized As MenuList
End Class
Friend NotInheritable Class MenuLoader
    Friend Shared ReadOnly lockInitialized As MenuLoader
End Class
Friend NotInheritable Class MenuOptions
    Protected Friend Shared ReadOnly lockInitialized As MenuOptions
End Class
Friend NotInheritable Class MenuProvider
    Protected Friend Shared ReadOnly lockInitialized As MenuProvider
End Class
Friend NotInheritable Class MenuScope
    Friend Shared ReadOnly lockInitialized As MenuScope
End Class
Friend NotInheritable Class MenuSerializer
    Protected Friend Shared ReadOnly lockInitialized As MenuSerializer
End Class
Friend NotInheritable Class MenuService
    Protected Friend Shared ReadOnly lockInitialized As MenuService
End Class
Friend NotInheritable Class MenuSettings
    Protected Friend Shared ReadOnly lockInitialized As MenuSettings
End Class
Friend NotInheritable Class MenuSite
    Protected Friend Shared ReadOnly lockInitialized As MenuSite
End Class
Friend NotInheritable Class MenuStack
    Protected Friend Shared ReadOnly lockInitialized As MenuStack
End Class
