Imports System.Web
Imports System.Security.Permissions
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Every class in this file holds a ReadOnly Shared field of its own type. With no initializer,
''' that field is Nothing until a Shared Sub New sets it.
''' </summary>
Friend NotInheritable Class Plugin
    Protected Friend Shared ReadOnly lockInitialized As Plugin
End Class
''' <summary>
''' With no Inherits clause it does not derive from System.Attribute, so attribute syntax cannot use
''' it.
''' </summary>
Friend NotInheritable Class PluginAttribute
    Protected Friend Shared ReadOnly lockInitialized As PluginAttribute
End Class
''' <summary>
''' It declares no enumerator, so For Each over PluginCollection does not compile.
''' </summary>
Friend NotInheritable Class PluginCollection
    Protected Friend Shared ReadOnly lockInitialized As PluginCollection
End Class
Friend NotInheritable Class PluginDesigner
    Protected Friend Shared ReadOnly lockInitialized As PluginDesigner
End Class
''' <summary>
''' It is not an EventArgs subclass, so handlers typed As EventArgs cannot receive it.
''' </summary>
Friend NotInheritable Class PluginEventArgs
    Protected Friend Shared ReadOnly lockInitialized As PluginEventArgs
End Class
Friend NotInheritable Class PluginHelper
    Protected Friend Shared ReadOnly lockInitialized As PluginHelper
End Class
Friend NotInheritable Class PluginInfo
    Friend Shared ReadOnly lockInitialized As PluginInfo
End Class
Friend NotInheritable Class PluginLayout
    Protected Friend Shared ReadOnly lockInitialized As PluginLayout
End Class
Friend NotInheritable Class PluginList
    Protected Friend Shared ReadOnly lockInitialized As PluginList
End Class
Friend NotInheritable Class PluginScope
    Protected Friend Shared ReadOnly lockInitialized As PluginScope
End Class
Friend NotInheritable Class PluginSerializer
    Friend Shared ReadOnly lockInitialized As PluginSerializer
End Class
Friend NotInheritable Class PluginSet
    Protected Friend Shared ReadOnly lockInitialized As PluginSet
End Class
Friend NotInheritable Class PluginStack
    Protected Friend Shared ReadOnly lockInitialized As PluginStack
End Class
''' <summary>
''' It is neither a System.IO.Stream nor IDisposable, so a Using block over PluginStream does not
''' compile.
''' </summary>
Friend NotInheritable Class PluginStream
    Friend Shared ReadOnly lockInitialized As PluginStream
End Class
Friend NotInheritable Class PluginType
    Protected Friend Shared ReadOnly lockInitialized As PluginType
End Class
''' <summary>
''' Despite the suffix, ProcessAttribute has no Inherits clause and cannot decorate a declaration.
''' </summary>
Friend NotInheritable Class ProcessAttribute
    Friend Shared ReadOnly lockInitialized As ProcessAttribute
End Class
Friend NotInheritable Class ProcessContext
    Friend Shared ReadOnly lockInitialized As ProcessContext
End Class
Friend NotInheritable Class ProcessConverter
    Protected Friend Shared ReadOnly lockInitialized As ProcessConverter
End Class
Friend NotInheritable Class ProcessDictionary
    Protected Friend Shared ReadOnly lockInitialized As ProcessDictionary
End Class
Friend NotInheritable Class ProcessEditor
    Protected Friend Shared ReadOnly lockInitialized As ProcessEditor
End Class
Friend NotInheritable Class ProcessInfo
    Protected Friend Shared ReadOnly lockInitialized As ProcessInfo
End Class
Friend NotInheritable Class ProcessLoader
    Protected Friend Shared ReadOnly lockInitialized As ProcessLoader
End Class
''' <summary>
''' While the field holds Nothing, member access through ProcessManager.lockInitialized throws
''' NullReferenceException.
''' </summary>
Friend NotInheritable Class ProcessManager
    Protected Friend Shared ReadOnly lockInitialized As ProcessManager
End Class
Friend NotInheritable Class ProcessOptions
    Friend Shared ReadOnly lockInitialized As ProcessOptions
End Class
Friend NotInheritable Class ProcessProvider
    Protected Friend Shared ReadOnly lockInitialized As ProcessProvider
End Class
Friend NotInheritable Class ProcessQueue
    Protected Friend Shared ReadOnly lockInitialized As ProcessQueue
End Class
Friend NotInheritable Class ProcessResolver
    Protected Friend Shared ReadOnly lockInitialized As ProcessResolver
End Class
Friend NotInheritable Class ProcessScope
    Protected Friend Shared ReadOnly lockInitialized As ProcessScope
End Class
''' <summary>
''' It declares no serialize or deserialize members. Its only content is the shared field.
''' </summary>
Friend NotInheritable Class ProcessSerializer
    Friend Shared ReadOnly lockInitialized As ProcessSerializer
End Class
Friend NotInheritable Class ProcessSet
    Friend Shared ReadOnly lockInitialized As ProcessSet
End Class
Friend NotInheritable Class ProcessSettings
    Protected Friend Shared ReadOnly lockInitialized As ProcessSettings
End Class
Friend NotInheritable Class ProcessStream
    Protected Friend Shared ReadOnly lockInitialized As ProcessStream
End Class
Friend NotInheritable Class ProcessTable
    Protected Friend Shared ReadOnly lockInitialized As ProcessTable
End Class
Friend NotInheritable Class ProcessToken
    Friend Shared ReadOnly lockInitialized As ProcessToken
End Class
''' <summary>
''' Besides its declaration, a Shared Sub New of Reference is the only place this ReadOnly field can
''' be assigned.
''' </summary>
Friend NotInheritable Class Reference
    Protected Friend Shared ReadOnly lockInitialized As Reference
End Class
''' <summary>
''' It declares no Count, Add or enumerator, so For Each over ReferenceCollection does not compile.
''' </summary>
Friend NotInheritable Class ReferenceCollection
    Protected Friend Shared ReadOnly lockInitialized As ReferenceCollection
End Class
Friend NotInheritable Class ReferenceDesigner
    Protected Friend Shared ReadOnly lockInitialized As ReferenceDesigner
End Class
Friend NotInheritable Class ReferenceEditor
    Protected Friend Shared ReadOnly lockInitialized As ReferenceEditor
End Class
Friend NotInheritable Class ReferenceHelper
    Protected Friend Shared ReadOnly lockInitialized As ReferenceHelper
End Class
''' <summary>
''' This Friend field is visible inside this assembly only and reads as Nothing until assigned.
''' </summary>
Friend NotInheritable Class ReferenceInfo
    Friend Shared ReadOnly lockInitialized As ReferenceInfo
End Class
Friend NotInheritable Class ReferenceLayout
    Friend Shared ReadOnly lockInitialized As ReferenceLayout
End Class
Friend NotInheritable Class ReferenceList
    Friend Shared ReadOnly lockInitialized As ReferenceList
End Class
Friend NotInheritable Class ReferenceLoader
    Friend Shared ReadOnly lockInitialized As ReferenceLoader
End Class
Friend NotInheritable Class ReferenceOptions
    Friend Shared ReadOnly lockInitialized As ReferenceOptions
End Class
Friend NotInheritable Class ReferenceProvider
    Protected Friend Shared ReadOnly lockInitialized As ReferenceProvider
End Class
Friend NotInheritable Class ReferenceQueue
    Protected Friend Shared ReadOnly lockInitialized As ReferenceQueue
End Class
Friend NotInheritable Class ReferenceScope
    Protected Friend Shared ReadOnly lockInitialized As ReferenceScope
End Class
Friend NotInheritable Class ReferenceSettings
    Protected Friend Shared ReadOnly lockInitialized As ReferenceSettings
End Class
Friend NotInheritable Class ReferenceStack
    Friend Shared ReadOnly lockInitialized As ReferenceStack
End Class
Friend NotInheritable Class ReferenceStream
    Protected Friend Shared ReadOnly lockInitialized As ReferenceStream
End Class
Friend NotInheritable Class ReferenceTable
    Protected Friend Shared ReadOnly lockInitialized As ReferenceTable
End Class
Friend NotInheritable Class ReferenceToken
    Friend Shared ReadOnly lockInitialized As ReferenceToken
End Class
''' <summary>
''' It does not derive from System.Attribute, so RegistryAttribute cannot be applied to a
''' declaration.
''' </summary>
Friend NotInheritable Class RegistryAttribute
    Protected Friend Shared ReadOnly lockInitialized As RegistryAttribute
End Class
Friend NotInheritable Class RegistryContext
    Protected Friend Shared ReadOnly lockInitialized As RegistryContext
End Class
Friend NotInheritable Class RegistryDictionary
    Protected Friend Shared ReadOnly lockInitialized As RegistryDictionary
End Class
''' <summary>
''' With no Inherits clause it cannot be passed where EventArgs is expected.
''' </summary>
Friend NotInheritable Class RegistryEventArgs
    Protected Friend Shared ReadOnly lockInitialized As RegistryEventArgs
End Class
Friend NotInheritable Class RegistryHelper
    Friend Shared ReadOnly lockInitialized As RegistryHelper
End Class
Friend NotInheritable Class RegistryInfo
    Friend Shared ReadOnly lockInitialized As RegistryInfo
End Class
Friend NotInheritable Class RegistryInvoker
    Protected Friend Shared ReadOnly lockInitialized As RegistryInvoker
End Class
Friend NotInheritable Class RegistryList
    Friend Shared ReadOnly lockInitialized As RegistryList
End Class
Friend NotInheritable Class RegistryManager
    Protected Friend Shared ReadOnly lockInitialized As RegistryManager
End Class
Friend NotInheritable Class RegistryProvider
    Friend Shared ReadOnly lockInitialized As RegistryProvider
End Class
Friend NotInheritable Class RegistryService
    Protected Friend Shared ReadOnly lockInitialized As RegistryService
End Class
Friend NotInheritable Class RegistrySettings
    Protected Friend Shared ReadOnly lockInitialized As RegistrySettings
End Class
Friend NotInheritable Class RegistrySite
    Protected Friend Shared ReadOnly lockInitialized As RegistrySite
End Class
''' <summary>
''' It is not a Stream, so it cannot be handed to readers, writers or a Using block.
''' </summary>
Friend NotInheritable Class RegistryStream
    Friend Shared ReadOnly lockInitialized As RegistryStream
End Class
Friend NotInheritable Class RegistryTable
    Protected Friend Shared ReadOnly lockInitialized As RegistryTable
End Class
''' <summary>
''' NotInheritable allows no subclass, so this Protected Friend field is in effect Friend.
''' </summary>
Friend NotInheritable Class Resource
    Protected Friend Shared ReadOnly lockInitialized As Resource
End Class
Friend NotInheritable Class ResourceCollection
    Friend Shared ReadOnly lockInitialized As ResourceCollection
End Class
Friend NotInheritable Class ResourceContext
    Friend Shared ReadOnly lockInitialized As ResourceContext
End Class
''' <summary>
''' Inside RenraDor.a the bare name ResourceDictionary binds to this class, ahead of
''' System.Windows.ResourceDictionary if that namespace is imported.
''' </summary>
Friend NotInheritable Class ResourceDictionary
    Protected Friend Shared ReadOnly lockInitialized As ResourceDictionary
End Class
Friend NotInheritable Class ResourceEditor
    Protected Friend Shared ReadOnly lockInitialized As ResourceEditor
End Class
Friend NotInheritable Class ResourceEventArgs
    Protected Friend Shared ReadOnly lockInitialized As ResourceEventArgs
End Class
Friend NotInheritable Class ResourceInvoker
    Protected Friend Shared ReadOnly lockInitialized As ResourceInvoker
End Class
Friend NotInheritable Class ResourceLayout
    Protected Friend Shared ReadOnly lockInitialized As ResourceLayout
End Class
Friend NotInheritable Class ResourceList
    Protected Friend Shared ReadOnly lockInitialized As ResourceList
End Class
Friend NotInheritable Class ResourceOptions
    Friend Shared ReadOnly lockInitialized As ResourceOptions
End Class
''' <summary>
''' Unless another constructor is declared, the compiler supplies a public one. New
''' ResourceProvider() leaves the shared field unchanged.
''' </summary>
Friend NotInheritable Class ResourceProvider
    Friend Shared ReadOnly lockInitialized As ResourceProvider
End Class
Friend NotInheritable Class ResourceResolver
    Friend Shared ReadOnly lockInitialized As ResourceResolver
End Class
Friend NotInheritable Class ResourceScope
    Protected Friend Shared ReadOnly lockInitialized As ResourceScope
End Class
Friend NotInheritable Class ResourceSerializer
    Protected Friend Shared ReadOnly lockInitialized As ResourceSerializer
End Class
Friend NotInheritable Class ResourceSettings
    Protected Friend Shared ReadOnly lockInitialized As ResourceSettings
End Class
Friend NotInheritable Class ResourceStream
    Protected Friend Shared ReadOnly lockInitialized As ResourceStream
End Class
''' <summary>
''' A Shared Sub New runs once per AppDomain even when several threads reach the type first, so an
''' instance created there is published once.
''' </summary>
Friend NotInheritable Class ResourceToken
    Friend Shared ReadOnly lockInitialized As ResourceToken
End Class
Friend NotInheritable Class ResourceType
    Friend Shared ReadOnly lockInitialized As ResourceType
End Class
''' <summary>
''' It declares no Count, Add or enumerator. Its only content is the shared field.
''' </summary>
Friend NotInheritable Class SelectionCollection
    Protected Friend Shared ReadOnly lockInitialized As SelectionCollection
End Class
Friend NotInheritable Class SelectionContext
    Protected Friend Shared ReadOnly lockInitialized As SelectionContext
End Class
''' <summary>
''' With no Inherits clause it is not a TypeConverter and offers no conversion members.
''' </summary>
Friend NotInheritable Class SelectionConverter
    Protected Friend Shared ReadOnly lockInitialized As SelectionConverter
End Class
Friend NotInheritable Class SelectionDictionary
    Friend Shared ReadOnly lockInitialized As SelectionDictionary
End Class
Friend NotInheritable Class SelectionEditor
    Protected Friend Shared ReadOnly lockInitialized As SelectionEditor
End Class
''' <summary>
''' This Friend field is visible within this assembly only. It reads as Nothing until a Shared Sub
''' New of SelectionHelper assigns it.
''' </summary>
Friend NotInheritable Class SelectionHelper
    Friend Shared ReadOnly lockInitialized As SelectionHelper
End Class
Friend NotInheritable Class SelectionLayout
    Protected Friend Shared ReadOnly lockInitialized As SelectionLayout
End Class
