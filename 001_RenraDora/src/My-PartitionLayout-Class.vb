Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' It does not derive from System.Attribute, so putting &lt;PaneAttribute&gt; on a declaration does
''' not compile.
''' </summary>
Friend NotInheritable Class PaneAttribute
    Protected Friend Shared ReadOnly lockInitialized As PaneAttribute
End Class
''' <summary>
''' PaneCollection, PaneDictionary and PaneTable declare no enumerator, so For Each over them does
''' not compile.
''' </summary>
Friend NotInheritable Class PaneCollection
    Protected Friend Shared ReadOnly lockInitialized As PaneCollection
End Class
Friend NotInheritable Class PaneConverter
    Protected Friend Shared ReadOnly lockInitialized As PaneConverter
End Class
Friend NotInheritable Class PaneDictionary
    Friend Shared ReadOnly lockInitialized As PaneDictionary
End Class
Friend NotInheritable Class PaneEditor
    Friend Shared ReadOnly lockInitialized As PaneEditor
End Class
''' <summary>
''' With no Inherits clause it cannot be passed where EventArgs is required.
''' </summary>
Friend NotInheritable Class PaneEventArgs
    Protected Friend Shared ReadOnly lockInitialized As PaneEventArgs
End Class
Friend NotInheritable Class PaneHelper
    Protected Friend Shared ReadOnly lockInitialized As PaneHelper
End Class
Friend NotInheritable Class PaneInfo
    Protected Friend Shared ReadOnly lockInitialized As PaneInfo
End Class
Friend NotInheritable Class PaneInvoker
    Protected Friend Shared ReadOnly lockInitialized As PaneInvoker
End Class
''' <summary>
''' The runtime runs a Shared Sub New once per type, even under concurrent first access, so an
''' instance created there is assigned exactly once.
''' </summary>
Friend NotInheritable Class PaneLayout
    Protected Friend Shared ReadOnly lockInitialized As PaneLayout
End Class
Friend NotInheritable Class PaneOptions
    Protected Friend Shared ReadOnly lockInitialized As PaneOptions
End Class
Friend NotInheritable Class PaneQueue
    Protected Friend Shared ReadOnly lockInitialized As PaneQueue
End Class
Friend NotInheritable Class PaneScope
    Friend Shared ReadOnly lockInitialized As PaneScope
End Class
Friend NotInheritable Class PaneSet
    Protected Friend Shared ReadOnly lockInitialized As PaneSet
End Class
Friend NotInheritable Class PaneSite
    Friend Shared ReadOnly lockInitialized As PaneSite
End Class
Friend NotInheritable Class PaneStack
    Friend Shared ReadOnly lockInitialized As PaneStack
End Class
Friend NotInheritable Class PaneTable
    Friend Shared ReadOnly lockInitialized As PaneTable
End Class
''' <summary>
''' On a NotInheritable class, Protected Friend gives no access beyond Friend.
''' </summary>
Friend NotInheritable Class PartitionAttribute
    Protected Friend Shared ReadOnly lockInitialized As PartitionAttribute
End Class
Friend NotInheritable Class PartitionContext
    Friend Shared ReadOnly lockInitialized As PartitionContext
End Class
Friend NotInheritable Class PartitionDictionary
    Protected Friend Shared ReadOnly lockInitialized As PartitionDictionary
End Class
Friend NotInheritable Class PartitionEventArgs
    Protected Friend Shared ReadOnly lockInitialized As PartitionEventArgs
End Class
Friend NotInheritable Class PartitionFactory
    Protected Friend Shared ReadOnly lockInitialized As PartitionFactory
End Class
Friend NotInheritable Class PartitionHelper
    Friend Shared ReadOnly lockInitialized As PartitionHelper
End Class
Friend NotInheritable Class PartitionInfo
    Protected Friend Shared ReadOnly lockInitialized As PartitionInfo
End Class
Friend NotInheritable Class PartitionInvoker
    Friend Shared ReadOnly lockInitialized As PartitionInvoker
End Class
''' <summary>
''' New PartitionLayout() works through the compiler-supplied constructor, but the instance it
''' creates is not stored in the shared field.
''' </summary>
Friend NotInheritable Class PartitionLayout
    Friend Shared ReadOnly lockInitialized As PartitionLayout
End Class
Friend NotInheritable Class PartitionList
    Protected Friend Shared ReadOnly lockInitialized As PartitionList
End Class
Friend NotInheritable Class PartitionOptions
    Friend Shared ReadOnly lockInitialized As PartitionOptions
End Class
Friend NotInheritable Class PartitionProvider
    Protected Friend Shared ReadOnly lockInitialized As PartitionProvider
End Class
Friend NotInheritable Class PartitionQueue
    Friend Shared ReadOnly lockInitialized As PartitionQueue
End Class
Friend NotInheritable Class PartitionScope
    Friend Shared ReadOnly lockInitialized As PartitionScope
End Class
Friend NotInheritable Class PartitionSerializer
    Friend Shared ReadOnly lockInitialized As PartitionSerializer
End Class
Friend NotInheritable Class PartitionService
    Protected Friend Shared ReadOnly lockInitialized As PartitionService
End Class
Friend NotInheritable Class PartitionSet
    Protected Friend Shared ReadOnly lockInitialized As PartitionSet
End Class
Friend NotInheritable Class PartitionSettings
    Friend Shared ReadOnly lockInitialized As PartitionSettings
End Class
Friend NotInheritable Class PartitionSite
    Protected Friend Shared ReadOnly lockInitialized As PartitionSite
End Class
Friend NotInheritable Class PartitionStack
    Protected Friend Shared ReadOnly lockInitialized As PartitionStack
End Class
''' <summary>
''' It is not a Stream and not IDisposable, so it has no Read or Write and a Using block over it
''' does not compile.
''' </summary>
Friend NotInheritable Class PartitionStream
    Protected Friend Shared ReadOnly lockInitialized As PartitionStream
End Class
Friend NotInheritable Class PartitionTable
    Friend Shared ReadOnly lockInitialized As PartitionTable
End Class
Friend NotInheritable Class PartitionType
    Friend Shared ReadOnly lockInitialized As PartitionType
End Class
