''' <summary>
''' Declares a long run of sealed, assembly-private classes, each holding only a shared read-only
''' field typed as the class itself, plus two small enums and one public structure. None of these
''' classes has methods, and none of the shared fields gets an initializer in these declarations.
''' Each field therefore reads as Nothing unless a shared constructor of its own class assigns it,
''' and calling a member through it throws NullReferenceException. Several class names match common
''' framework types and take precedence over imports inside the namespace. The TemplateCollection
''' structure is the only type here whose instances carry data.
''' </summary>
Friend NotInheritable Class ActionDictionary
    ''' <summary>
    ''' Shared means one slot for the whole class, read as ActionDictionary.userDataEnabled rather
    ''' than through an instance. With no initializer it starts as Nothing, and ReadOnly lets only
    ''' this class's own initializer or Shared Sub New assign it, so other code in the assembly can
    ''' read the slot but never replace it.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As ActionDictionary
End Class
Friend NotInheritable Class ActionHelper
    ''' <summary>
    ''' Protected Friend on a NotInheritable class grants nothing beyond Friend, because no class
    ''' can derive from it. This field is reachable from exactly the same code as the plain Friend
    ''' fields beside it, so switching between the two modifiers changes nothing for callers.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As ActionHelper
End Class
Friend NotInheritable Class ActionManager
    ''' <summary>
    ''' A field whose type is its own class is legal here because it stores only a reference; a
    ''' structure could not hold a field of its own type. If no other constructor is declared, VB
    ''' supplies a public parameterless one, which a shared constructor could use to fill this slot.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As ActionManager
End Class
Friend NotInheritable Class ActionProvider
    ''' <summary>
    ''' Any member call made through this field while it is Nothing throws NullReferenceException. A
    ''' reader can guard with a test such as If ActionProvider.userDataEnabled IsNot Nothing Then
    ''' before touching it.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As ActionProvider
End Class
Friend NotInheritable Class ActionQueue
    ''' <summary>
    ''' If a Shared Sub New assigns this field, the runtime runs that constructor once, before the
    ''' field is first read, so every later reader on every thread sees the same single reference.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As ActionQueue
End Class
Friend NotInheritable Class ActivatorInfo
    ''' <summary>
    ''' Because the class is NotInheritable, the declared type pins the runtime type: a non-Nothing
    ''' value here can only be exactly an ActivatorInfo, never an instance of a derived class.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As ActivatorInfo
End Class
Friend NotInheritable Class ActivatorQueue
    Protected Friend Shared ReadOnly userDataEnabled As ActivatorQueue
End Class
Friend NotInheritable Class ActivatorScope
    Protected Friend Shared ReadOnly userDataEnabled As ActivatorScope
End Class
Friend NotInheritable Class ActivityCollection
    ''' <summary>
    ''' Reading a shared member through an instance variable, rather than through the class name,
    ''' compiles in VB but raises a warning, and the instance expression is not used to pick the
    ''' value.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As ActivityCollection
End Class
Friend NotInheritable Class AddinCollection
    Protected Friend Shared ReadOnly userDataEnabled As AddinCollection
End Class
Friend NotInheritable Class AddinService
    Protected Friend Shared ReadOnly userDataEnabled As AddinService
End Class
Friend NotInheritable Class AspectDesigner
    Friend Shared ReadOnly userDataEnabled As AspectDesigner
End Class
Friend NotInheritable Class AspectDictionary
    Protected Friend Shared ReadOnly userDataEnabled As AspectDictionary
End Class
Friend NotInheritable Class AspectService
    Friend Shared ReadOnly userDataEnabled As AspectService
End Class
Friend NotInheritable Class AssemblyCollection
    ''' <summary>
    ''' These classes declare no = operator, so two references of the same class are compared with
    ''' Is or IsNot; writing = between two AssemblyCollection values does not compile.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As AssemblyCollection
End Class
Friend NotInheritable Class AssemblyEditor
    Protected Friend Shared ReadOnly userDataEnabled As AssemblyEditor
End Class
Friend NotInheritable Class AssemblyLayout
    Friend Shared ReadOnly userDataEnabled As AssemblyLayout
End Class
Friend NotInheritable Class AssemblySettings
    Protected Friend Shared ReadOnly userDataEnabled As AssemblySettings
End Class
Friend NotInheritable Class AssemblySite
    Protected Friend Shared ReadOnly userDataEnabled As AssemblySite
End Class
Friend NotInheritable Class AssemblyStream
    Friend Shared ReadOnly userDataEnabled As AssemblyStream
End Class
Friend NotInheritable Class AssemblyType
    ''' <summary>
    ''' TypeOf AssemblyType.userDataEnabled Is AssemblyType evaluates to False while the field is
    ''' Nothing, even though the declared type matches, because a type test on Nothing never
    ''' succeeds.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As AssemblyType
End Class
Friend NotInheritable Class AssistantCollection
    Friend Shared ReadOnly userDataEnabled As AssistantCollection
End Class
Friend NotInheritable Class AssistantFactory
    Protected Friend Shared ReadOnly userDataEnabled As AssistantFactory
End Class
Friend NotInheritable Class AssistantOptions
    Protected Friend Shared ReadOnly userDataEnabled As AssistantOptions
End Class
Friend NotInheritable Class AssistantProvider
    Friend Shared ReadOnly userDataEnabled As AssistantProvider
End Class
Friend NotInheritable Class AssistantService
    Protected Friend Shared ReadOnly userDataEnabled As AssistantService
End Class
''' <summary>
''' Inside RenraDor.b, an unqualified Bitmap resolves to this class before any imported
''' System.Drawing.Bitmap. Write the full name when the drawing type is meant.
''' </summary>
Friend NotInheritable Class Bitmap
    ''' <summary>
    ''' Inside this class, As Bitmap binds to the enclosing class itself, so this field can never
    ''' hold a System.Drawing.Bitmap, and assigning one to it is a type error.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As Bitmap
End Class
Friend NotInheritable Class BitmapCollection
    Protected Friend Shared ReadOnly userDataEnabled As BitmapCollection
End Class
Friend NotInheritable Class BitmapHelper
    Protected Friend Shared ReadOnly userDataEnabled As BitmapHelper
End Class
Friend NotInheritable Class BitmapList
    Protected Friend Shared ReadOnly userDataEnabled As BitmapList
End Class
Friend NotInheritable Class BitmapScope
    Protected Friend Shared ReadOnly userDataEnabled As BitmapScope
End Class
Friend NotInheritable Class BitmapStream
    Friend Shared ReadOnly userDataEnabled As BitmapStream
End Class
Friend NotInheritable Class BookmarkInfo
    Protected Friend Shared ReadOnly userDataEnabled As BookmarkInfo
End Class
Friend NotInheritable Class BookmarkSet
    Protected Friend Shared ReadOnly userDataEnabled As BookmarkSet
End Class
Friend NotInheritable Class BookmarkStack
    Protected Friend Shared ReadOnly userDataEnabled As BookmarkStack
End Class
Friend NotInheritable Class BookmarkStream
    Friend Shared ReadOnly userDataEnabled As BookmarkStream
End Class
Friend NotInheritable Class BuilderDesigner
    ''' <summary>
    ''' Nothing assigned to a variable of this class type and this field's unset value are
    ''' indistinguishable: both are the null reference, and BuilderDesigner.userDataEnabled Is
    ''' Nothing is True until an assignment happens.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As BuilderDesigner
End Class
Friend NotInheritable Class BuilderResolver
    Protected Friend Shared ReadOnly userDataEnabled As BuilderResolver
End Class
Friend NotInheritable Class BuilderSite
    Protected Friend Shared ReadOnly userDataEnabled As BuilderSite
End Class
Friend NotInheritable Class CommandConverter
    Protected Friend Shared ReadOnly userDataEnabled As CommandConverter
End Class
Friend NotInheritable Class CommandOptions
    Protected Friend Shared ReadOnly userDataEnabled As CommandOptions
End Class
Friend NotInheritable Class CommandResolver
    Protected Friend Shared ReadOnly userDataEnabled As CommandResolver
End Class
Friend NotInheritable Class CommandService
    Protected Friend Shared ReadOnly userDataEnabled As CommandService
End Class
Friend NotInheritable Class ComponentConverter
    Protected Friend Shared ReadOnly userDataEnabled As ComponentConverter
End Class
Friend NotInheritable Class ComponentLoader
    Friend Shared ReadOnly userDataEnabled As ComponentLoader
    ''' <summary>
    ''' A second, independent shared slot of the same type sits beside userDataEnabled. While
    ''' neither is set, ComponentLoader.userDataEnabled Is ComponentLoader.optionsMap is True, since
    ''' Nothing Is Nothing holds; once both are assigned, the test is True only if they hold the
    ''' very same instance.
    ''' </summary>
    Protected Friend Shared ReadOnly optionsMap As ComponentLoader
End Class
Friend NotInheritable Class ComponentScope
    Protected Friend Shared ReadOnly userDataEnabled As ComponentScope
End Class
Friend NotInheritable Class ComponentService
    Protected Friend Shared ReadOnly userDataEnabled As ComponentService
End Class
Friend NotInheritable Class ConditionHelper
    Protected Friend Shared ReadOnly userDataEnabled As ConditionHelper
End Class
Friend NotInheritable Class ConditionService
    Protected Friend Shared ReadOnly userDataEnabled As ConditionService
End Class
Friend NotInheritable Class ConfigDictionary
    Protected Friend Shared ReadOnly userDataEnabled As ConfigDictionary
End Class
Friend NotInheritable Class ConfigLayout
    Friend Shared ReadOnly userDataEnabled As ConfigLayout
End Class
Friend NotInheritable Class ConnectionContext
    Protected Friend Shared ReadOnly userDataEnabled As ConnectionContext
End Class
Friend NotInheritable Class ConnectionConverter
    Protected Friend Shared ReadOnly userDataEnabled As ConnectionConverter
End Class
Friend NotInheritable Class ConnectionFactory
    Friend Shared ReadOnly userDataEnabled As ConnectionFactory
End Class
Friend NotInheritable Class ConnectionInvoker
    Protected Friend Shared ReadOnly userDataEnabled As ConnectionInvoker
End Class
Friend NotInheritable Class ConnectionLayout
    Protected Friend Shared ReadOnly userDataEnabled As ConnectionLayout
End Class
Friend NotInheritable Class ConnectionScope
    Protected Friend Shared ReadOnly userDataEnabled As ConnectionScope
End Class
Friend NotInheritable Class ConnectionSite
    Protected Friend Shared ReadOnly userDataEnabled As ConnectionSite
End Class
''' <summary>
''' Inside RenraDor.b, an unqualified Control names this class and not System.Windows.Forms.Control.
''' Controls declared in this namespace need the full Windows Forms name.
''' </summary>
Friend NotInheritable Class Control
    ''' <summary>
    ''' The field's type resolves to the enclosing Control class, so a Windows Forms control cannot
    ''' be assigned to it, and Windows Forms members such as Controls or Text are not available
    ''' through it.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As Control
End Class
Friend NotInheritable Class ControlDesigner
    Friend Shared ReadOnly userDataEnabled As ControlDesigner
End Class
Friend NotInheritable Class ControlList
    Protected Friend Shared ReadOnly userDataEnabled As ControlList
End Class
Friend NotInheritable Class ControlQueue
    Friend Shared ReadOnly userDataEnabled As ControlQueue
End Class
Friend NotInheritable Class DatabaseEventArgs
    Protected Friend Shared ReadOnly userDataEnabled As DatabaseEventArgs
End Class
Friend NotInheritable Class DatabaseStream
    Protected Friend Shared ReadOnly userDataEnabled As DatabaseStream
End Class
Friend NotInheritable Class DatabaseType
    Protected Friend Shared ReadOnly userDataEnabled As DatabaseType
End Class
Friend NotInheritable Class DeploymentContext
    Protected Friend Shared ReadOnly userDataEnabled As DeploymentContext
End Class
Friend NotInheritable Class DeploymentEditor
    Friend Shared ReadOnly userDataEnabled As DeploymentEditor
End Class
Friend NotInheritable Class DeploymentScope
    Protected Friend Shared ReadOnly userDataEnabled As DeploymentScope
End Class
Friend NotInheritable Class DeploymentSet
    Protected Friend Shared ReadOnly userDataEnabled As DeploymentSet
End Class
Friend NotInheritable Class DirectoryQueue
    Friend Shared ReadOnly userDataEnabled As DirectoryQueue
End Class
Friend NotInheritable Class DirectorySettings
    Friend Shared ReadOnly userDataEnabled As DirectorySettings
End Class
Friend NotInheritable Class Disk
    ''' <summary>
    ''' Disk is one of the few single-word class names here; any namespace-level code that imports a
    ''' type with the same simple name gets this class when it writes Disk without qualification.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As Disk
End Class
Friend NotInheritable Class DiskEditor
    Protected Friend Shared ReadOnly userDataEnabled As DiskEditor
End Class
Friend NotInheritable Class DiskProvider
    Protected Friend Shared ReadOnly userDataEnabled As DiskProvider
End Class
Friend NotInheritable Class DiskSerializer
    Friend Shared ReadOnly userDataEnabled As DiskSerializer
End Class
Friend NotInheritable Class DiskTable
    Friend Shared ReadOnly userDataEnabled As DiskTable
End Class
Friend NotInheritable Class DockingPaneQueue
    Friend Shared ReadOnly userDataEnabled As DockingPaneQueue
End Class
Friend NotInheritable Class DockingPaneResolver
    Protected Friend Shared ReadOnly userDataEnabled As DockingPaneResolver
End Class
Friend NotInheritable Class DomainProvider
    Friend Shared ReadOnly userDataEnabled As DomainProvider
End Class
Friend NotInheritable Class DriveContext
    Protected Friend Shared ReadOnly userDataEnabled As DriveContext
End Class
Friend NotInheritable Class DriveDesigner
    Friend Shared ReadOnly userDataEnabled As DriveDesigner
End Class
Friend NotInheritable Class DriveHelper
    Protected Friend Shared ReadOnly userDataEnabled As DriveHelper
End Class
Friend NotInheritable Class DriveList
    Protected Friend Shared ReadOnly userDataEnabled As DriveList
End Class
Friend NotInheritable Class DriveToken
    Protected Friend Shared ReadOnly userDataEnabled As DriveToken
End Class
''' <summary>
''' Within RenraDor.b, an unqualified DriveType means this class, not the System.IO.DriveType enum.
''' Comparisons against drive kinds need the full System.IO name.
''' </summary>
Friend NotInheritable Class DriveType
    ''' <summary>
    ''' Because the enclosing class hides the System.IO enum, this field is a class reference that
    ''' defaults to Nothing rather than an enum's zero value. An expression such as DriveType.Fixed
    ''' does not compile here, because this class declares no such member.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As DriveType
End Class
Friend NotInheritable Class EditorManager
    Friend Shared ReadOnly userDataEnabled As EditorManager
End Class
Friend NotInheritable Class EmulatorStream
    Friend Shared ReadOnly userDataEnabled As EmulatorStream
End Class
Friend NotInheritable Class FileDictionary
    Protected Friend Shared ReadOnly userDataEnabled As FileDictionary
End Class
Friend NotInheritable Class FileFactory
    Friend Shared ReadOnly userDataEnabled As FileFactory
End Class
Friend NotInheritable Class FileList
    Friend Shared ReadOnly userDataEnabled As FileList
End Class
Friend NotInheritable Class FileManager
    Protected Friend Shared ReadOnly userDataEnabled As FileManager
End Class
Friend NotInheritable Class FileType
    Friend Shared ReadOnly userDataEnabled As FileType
End Class
Friend NotInheritable Class FormManager
    Friend Shared ReadOnly userDataEnabled As FormManager
End Class
Friend NotInheritable Class FormSite
    Protected Friend Shared ReadOnly userDataEnabled As FormSite
End Class
Friend NotInheritable Class FormStack
    Protected Friend Shared ReadOnly userDataEnabled As FormStack
End Class
Friend NotInheritable Class [Function]
    ''' <summary>
    ''' Function is a reserved word, so the brackets are required both in the declaration and in
    ''' every reference, as in [Function].userDataEnabled. Without them the parser reads the start
    ''' of a Function block.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As [Function]
End Class
Friend NotInheritable Class FunctionCollection
    Protected Friend Shared ReadOnly userDataEnabled As FunctionCollection
End Class
Friend NotInheritable Class FunctionEditor
    Protected Friend Shared ReadOnly userDataEnabled As FunctionEditor
End Class
Friend NotInheritable Class GroupOptions
    Friend Shared ReadOnly userDataEnabled As GroupOptions
End Class
Friend NotInheritable Class GroupSet
    Protected Friend Shared ReadOnly userDataEnabled As GroupSet
End Class
Friend NotInheritable Class IconEventArgs
    Protected Friend Shared ReadOnly userDataEnabled As IconEventArgs
End Class
Friend NotInheritable Class IconFactory
    Protected Friend Shared ReadOnly userDataEnabled As IconFactory
End Class
Friend NotInheritable Class IconResolver
    Protected Friend Shared ReadOnly userDataEnabled As IconResolver
End Class
Friend NotInheritable Class IconToken
    Friend Shared ReadOnly userDataEnabled As IconToken
End Class
''' <summary>
''' Inside RenraDor.b, this class comes before an imported System.Drawing.Image. Code using images
''' here must qualify the name.
''' </summary>
Friend NotInheritable Class Image
    ''' <summary>
    ''' As Image resolves to the enclosing class, so drawing methods that expect
    ''' System.Drawing.Image will not accept this field's value.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As Image
End Class
Friend NotInheritable Class ImageAttribute
    Protected Friend Shared ReadOnly userDataEnabled As ImageAttribute
End Class
Friend NotInheritable Class ImageSerializer
    Protected Friend Shared ReadOnly userDataEnabled As ImageSerializer
End Class
Friend NotInheritable Class LineContext
    Protected Friend Shared ReadOnly userDataEnabled As LineContext
End Class
Friend NotInheritable Class LineEventArgs
    Protected Friend Shared ReadOnly userDataEnabled As LineEventArgs
End Class
Friend NotInheritable Class LineInvoker
    Protected Friend Shared ReadOnly userDataEnabled As LineInvoker
End Class
Friend NotInheritable Class LineResolver
    Friend Shared ReadOnly userDataEnabled As LineResolver
End Class
Friend NotInheritable Class MemoryDictionary
    Protected Friend Shared ReadOnly userDataEnabled As MemoryDictionary
End Class
Friend NotInheritable Class MemoryEventArgs
    Friend Shared ReadOnly userDataEnabled As MemoryEventArgs
End Class
Friend NotInheritable Class MemoryHelper
    Friend Shared ReadOnly userDataEnabled As MemoryHelper
End Class
Friend NotInheritable Class MemoryList
    Protected Friend Shared ReadOnly userDataEnabled As MemoryList
End Class
Friend NotInheritable Class MemoryProvider
    Protected Friend Shared ReadOnly userDataEnabled As MemoryProvider
End Class
Friend NotInheritable Class MemoryResolver
    Protected Friend Shared ReadOnly userDataEnabled As MemoryResolver
End Class
Friend NotInheritable Class MenuConverter
    Protected Friend Shared ReadOnly userDataEnabled As MenuConverter
End Class
Friend NotInheritable Class MenuItemCollection
    Protected Friend Shared ReadOnly userDataEnabled As MenuItemCollection
End Class
Friend NotInheritable Class MenuItemEditor
    Protected Friend Shared ReadOnly userDataEnabled As MenuItemEditor
End Class
Friend NotInheritable Class MenuItemList
    Protected Friend Shared ReadOnly userDataEnabled As MenuItemList
End Class
Friend NotInheritable Class MenuItemLoader
    Friend Shared ReadOnly userDataEnabled As MenuItemLoader
End Class
Friend NotInheritable Class MenuItemSite
    Protected Friend Shared ReadOnly userDataEnabled As MenuItemSite
End Class
Friend NotInheritable Class MenuLayout
    Protected Friend Shared ReadOnly userDataEnabled As MenuLayout
End Class
Friend NotInheritable Class MenuList
    Protected Friend Shared ReadOnly userDataEnabled As MenuList
End Class
Friend NotInheritable Class MenuStack
    Protected Friend Shared ReadOnly userDataEnabled As MenuStack
End Class
Friend NotInheritable Class MethodHelper
    Friend Shared ReadOnly userDataEnabled As MethodHelper
End Class
Friend NotInheritable Class MethodToken
    Friend Shared ReadOnly userDataEnabled As MethodToken
End Class
Friend NotInheritable Class NetworkInfo
    Protected Friend Shared ReadOnly userDataEnabled As NetworkInfo
End Class
Friend NotInheritable Class NetworkSet
    Protected Friend Shared ReadOnly userDataEnabled As NetworkSet
End Class
''' <summary>
''' This class takes precedence over an imported System.Net.Sockets.NetworkStream within RenraDor.b.
''' </summary>
Friend NotInheritable Class NetworkStream
    ''' <summary>
    ''' Typed as the enclosing class, this field has none of the socket stream's Read or Write
    ''' members, so code written against the framework NetworkStream will not compile against it.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As NetworkStream
End Class
Friend NotInheritable Class NodeInvoker
    Friend Shared ReadOnly userDataEnabled As NodeInvoker
End Class
Friend NotInheritable Class NodeOptions
    Protected Friend Shared ReadOnly userDataEnabled As NodeOptions
End Class
Friend NotInheritable Class NodeType
    Friend Shared ReadOnly userDataEnabled As NodeType
End Class
Friend NotInheritable Class OptionsContext
    Friend Shared ReadOnly userDataEnabled As OptionsContext
End Class
Friend NotInheritable Class OptionsDesigner
    Protected Friend Shared ReadOnly userDataEnabled As OptionsDesigner
End Class
Friend NotInheritable Class OptionsDictionary
    Protected Friend Shared ReadOnly userDataEnabled As OptionsDictionary
End Class
Friend NotInheritable Class OptionsManager
    Protected Friend Shared ReadOnly userDataEnabled As OptionsManager
End Class
Friend NotInheritable Class OptionsSerializer
    Friend Shared ReadOnly userDataEnabled As OptionsSerializer
End Class
Friend NotInheritable Class OptionsStack
    Protected Friend Shared ReadOnly userDataEnabled As OptionsStack
End Class
Friend NotInheritable Class OutlineCollection
    Protected Friend Shared ReadOnly userDataEnabled As OutlineCollection
End Class
Friend NotInheritable Class OutlineConverter
    Friend Shared ReadOnly userDataEnabled As OutlineConverter
End Class
Friend NotInheritable Class PackageDesigner
    Protected Friend Shared ReadOnly userDataEnabled As PackageDesigner
End Class
Friend NotInheritable Class PackageDictionary
    Friend Shared ReadOnly userDataEnabled As PackageDictionary
End Class
Friend NotInheritable Class PackageInfo
    Protected Friend Shared ReadOnly userDataEnabled As PackageInfo
End Class
Friend NotInheritable Class Page
    ''' <summary>
    ''' Like every class in this file, Page declares no members beyond its shared slot, so an
    ''' instance created with New Page carries no per-instance state at all.
    ''' </summary>
    Protected Friend Shared ReadOnly userDataEnabled As Page
End Class
Friend NotInheritable Class PageOptions
    Friend Shared ReadOnly userDataEnabled As PageOptions
End Class
Friend NotInheritable Class PageQueue
    Protected Friend Shared ReadOnly userDataEnabled As PageQueue
End Class
Friend NotInheritable Class PaneContext
    Protected Friend Shared ReadOnly userDataEnabled As PaneContext
End Class
Friend NotInheritable Class PaneDictionary
    Friend Shared ReadOnly userDataEnabled As PaneDictionary
End Class
Friend NotInheritable Class PaneSet
    Friend Shared ReadOnly userDataEnabled As PaneSet
End Class
Friend NotInheritable Class PaneSettings
    Protected Friend Shared ReadOnly userDataEnabled As PaneSettings
End Class
Friend NotInheritable Class PaneStream
    Protected Friend Shared ReadOnly userDataEnabled As PaneStream
End Class
Friend NotInheritable Class PartitionDictionary
    Friend Shared ReadOnly userDataEnabled As PartitionDictionary
End Class
Friend NotInheritable Class PartitionOptions
    Protected Friend Shared ReadOnly userDataEnabled As PartitionOptions
End Class
Friend NotInheritable Class PartitionProvider
    Protected Friend Shared ReadOnly userDataEnabled As PartitionProvider
End Class
Friend NotInheritable Class PartitionQueue
    Protected Friend Shared ReadOnly userDataEnabled As PartitionQueue
End Class
Friend NotInheritable Class PathQueue
    Friend Shared ReadOnly userDataEnabled As PathQueue
End Class
Friend NotInheritable Class PathResolver
    Protected Friend Shared ReadOnly userDataEnabled As PathResolver
End Class
Friend NotInheritable Class PathService
    Friend Shared ReadOnly userDataEnabled As PathService
End Class
Friend NotInheritable Class PathSet
    Friend Shared ReadOnly userDataEnabled As PathSet
    ''' <summary>
    ''' As with ComponentLoader, the optionsMap slot is separate storage from userDataEnabled, and
    ''' it can be set only from within PathSet's initializers or its shared constructor.
    ''' </summary>
    Protected Friend Shared ReadOnly optionsMap As PathSet
End Class
Friend NotInheritable Class PathStream
    Friend Shared ReadOnly userDataEnabled As PathStream
End Class
Friend NotInheritable Class PcitureCollection
    Protected Friend Shared ReadOnly userDataEnabled As PcitureCollection
End Class
Friend NotInheritable Class PcitureScope
    Protected Friend Shared ReadOnly userDataEnabled As PcitureScope
End Class
Friend NotInheritable Class PcitureSettings
    Friend Shared ReadOnly userDataEnabled As PcitureSettings
End Class
Friend NotInheritable Class PcitureSite
    Friend Shared ReadOnly userDataEnabled As PcitureSite
End Class
Friend NotInheritable Class PluginDesigner
    Protected Friend Shared ReadOnly userDataEnabled As PluginDesigner
End Class
Friend NotInheritable Class PluginFactory
    Protected Friend Shared ReadOnly userDataEnabled As PluginFactory
End Class
Friend NotInheritable Class PluginService
    Friend Shared ReadOnly userDataEnabled As PluginService
End Class
Friend NotInheritable Class ProcessQueue
    Protected Friend Shared ReadOnly userDataEnabled As ProcessQueue
End Class
Friend NotInheritable Class ProcessScope
    Friend Shared ReadOnly userDataEnabled As ProcessScope
End Class
Friend NotInheritable Class ProcessToken
    Protected Friend Shared ReadOnly userDataEnabled As ProcessToken
End Class
Friend NotInheritable Class ProjectCollection
    Friend Shared ReadOnly userDataEnabled As ProjectCollection
End Class
Friend NotInheritable Class ProjectEventArgs
    Protected Friend Shared ReadOnly userDataEnabled As ProjectEventArgs
End Class
Friend NotInheritable Class ProjectProvider
    Protected Friend Shared ReadOnly userDataEnabled As ProjectProvider
End Class
Friend NotInheritable Class ProjectResolver
    Protected Friend Shared ReadOnly userDataEnabled As ProjectResolver
End Class
Friend NotInheritable Class ProjectType
    Protected Friend Shared ReadOnly userDataEnabled As ProjectType
End Class
Friend NotInheritable Class ReferenceSettings
    Protected Friend Shared ReadOnly userDataEnabled As ReferenceSettings
End Class
Friend NotInheritable Class ReferenceType
    Friend Shared ReadOnly userDataEnabled As ReferenceType
End Class
Friend NotInheritable Class RegistryEditor
    Friend Shared ReadOnly userDataEnabled As RegistryEditor
End Class
Friend NotInheritable Class RegistryManager
    Protected Friend Shared ReadOnly userDataEnabled As RegistryManager
End Class
Friend NotInheritable Class RegistryResolver
    Protected Friend Shared ReadOnly userDataEnabled As RegistryResolver
End Class
Friend NotInheritable Class ResourceAttribute
    Protected Friend Shared ReadOnly userDataEnabled As ResourceAttribute
End Class
''' <summary>
''' Within RenraDor.b, this class comes before an imported System.Resources.ResourceManager.
''' Resource lookups in this namespace need the full name.
''' </summary>
Friend NotInheritable Class ResourceManager
    ''' <summary>
    ''' The field holds a reference to this local class, not to System.Resources.ResourceManager, so
    ''' it offers no GetString or GetObject lookups.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As ResourceManager
End Class
''' <summary>
''' Within RenraDor.b, this class comes before an imported System.Resources.ResourceSet.
''' </summary>
Friend NotInheritable Class ResourceSet
    ''' <summary>
    ''' The same binding rule applies to this field: its value is a local ResourceSet or Nothing,
    ''' never the framework resource set.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As ResourceSet
End Class
Friend NotInheritable Class SelectionList
    Protected Friend Shared ReadOnly userDataEnabled As SelectionList
End Class
Friend NotInheritable Class ServerConverter
    Protected Friend Shared ReadOnly userDataEnabled As ServerConverter
End Class
Friend NotInheritable Class ServerSet
    Friend Shared ReadOnly userDataEnabled As ServerSet
End Class
Friend NotInheritable Class ServerStack
    Friend Shared ReadOnly userDataEnabled As ServerStack
End Class
Friend NotInheritable Class StoreHelper
    Protected Friend Shared ReadOnly userDataEnabled As StoreHelper
End Class
Friend NotInheritable Class StoreList
    Protected Friend Shared ReadOnly userDataEnabled As StoreList
End Class
Friend NotInheritable Class StoreLoader
    Protected Friend Shared ReadOnly userDataEnabled As StoreLoader
End Class
Friend NotInheritable Class StoreResolver
    Protected Friend Shared ReadOnly userDataEnabled As StoreResolver
End Class
Friend NotInheritable Class StoreScope
    Friend Shared ReadOnly userDataEnabled As StoreScope
End Class
''' <summary>
''' Inside RenraDor.b, an unqualified Stream resolves here instead of System.IO.Stream. File and
''' memory stream code in this namespace must qualify it.
''' </summary>
Friend NotInheritable Class Stream
    ''' <summary>
    ''' Because this field is typed as the enclosing class rather than System.IO.Stream, passing it
    ''' to any API parameter declared as System.IO.Stream is a compile error.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As Stream
End Class
Friend NotInheritable Class StreamCollection
    Protected Friend Shared ReadOnly userDataEnabled As StreamCollection
End Class
Friend NotInheritable Class StreamFactory
    Protected Friend Shared ReadOnly userDataEnabled As StreamFactory
End Class
Friend NotInheritable Class StreamStack
    Protected Friend Shared ReadOnly userDataEnabled As StreamStack
End Class
Friend NotInheritable Class StubLoader
    ''' <summary>
    ''' Each class owns its own slot: StubLoader.userDataEnabled and StubQueue.userDataEnabled share
    ''' a name but are unrelated fields of unrelated types, and assigning one never affects the
    ''' other.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As StubLoader
End Class
Friend NotInheritable Class StubQueue
    Friend Shared ReadOnly userDataEnabled As StubQueue
End Class
Friend NotInheritable Class StubSite
    Friend Shared ReadOnly userDataEnabled As StubSite
End Class
Friend NotInheritable Class StubStream
    Protected Friend Shared ReadOnly userDataEnabled As StubStream
End Class
Friend NotInheritable Class StubTable
    Protected Friend Shared ReadOnly userDataEnabled As StubTable
End Class
Friend NotInheritable Class SymbolConverter
    Protected Friend Shared ReadOnly userDataEnabled As SymbolConverter
End Class
Friend NotInheritable Class SymbolDesigner
    Protected Friend Shared ReadOnly userDataEnabled As SymbolDesigner
End Class
Friend NotInheritable Class SymbolDictionary
    Friend Shared ReadOnly userDataEnabled As SymbolDictionary
End Class
Friend NotInheritable Class SymbolService
    Protected Friend Shared ReadOnly userDataEnabled As SymbolService
End Class
''' <summary>
''' As a value type, this structure is copied in full whenever it is assigned or passed ByVal. The
''' copied userDataEnabled still points to the same List, so an Add through either copy shows in
''' both, while setting dataText on one copy leaves the other unchanged. A field cannot be set on a
''' TemplateCollection returned from a property or function, because VB treats that result as a
''' value.
''' </summary>
Public Structure TemplateCollection
    ''' <summary>
    ''' In a new TemplateCollection this field is Nothing, so calling Add before assigning New
    ''' List(Of BookmarkProvider) throws NullReferenceException.
    ''' </summary>
    Public userDataEnabled As List(Of BookmarkProvider)
    ''' <summary>
    ''' Value types stored here are boxed, and reading them back needs an exact conversion. For
    ''' example, DirectCast to Long of a boxed Integer throws InvalidCastException, while CLng
    ''' converts it.
    ''' </summary>
    Public dataObject As Object
    ''' <summary>
    ''' The default is Nothing, not an empty string. String.IsNullOrEmpty treats both alike, but
    ''' dataText.Length throws on the default value.
    ''' </summary>
    Public dataText As String
End Structure
Friend NotInheritable Class TemplateSerializer
    Protected Friend Shared ReadOnly userDataEnabled As TemplateSerializer
End Class
Friend NotInheritable Class TextFileCollection
    Protected Friend Shared ReadOnly userDataEnabled As TextFileCollection
End Class
Friend NotInheritable Class TextFileLoader
    Friend Shared ReadOnly userDataEnabled As TextFileLoader
End Class
Friend NotInheritable Class TextFileSet
    Protected Friend Shared ReadOnly userDataEnabled As TextFileSet
End Class
Friend NotInheritable Class TextFileSettings
    Protected Friend Shared ReadOnly userDataEnabled As TextFileSettings
End Class
Friend NotInheritable Class ToolbarContext
    Friend Shared ReadOnly userDataEnabled As ToolbarContext
End Class
Friend NotInheritable Class ToolbarStack
    Protected Friend Shared ReadOnly userDataEnabled As ToolbarStack
End Class
Friend NotInheritable Class ToolboxDictionary
    Protected Friend Shared ReadOnly userDataEnabled As ToolboxDictionary
End Class
Friend NotInheritable Class ToolboxEventArgs
    Friend Shared ReadOnly userDataEnabled As ToolboxEventArgs
End Class
Friend NotInheritable Class ToolboxProvider
    Friend Shared ReadOnly userDataEnabled As ToolboxProvider
End Class
Friend NotInheritable Class ToolboxSet
    Protected Friend Shared ReadOnly userDataEnabled As ToolboxSet
End Class
Friend NotInheritable Class ToolboxToken
    Protected Friend Shared ReadOnly userDataEnabled As ToolboxToken
End Class
Friend NotInheritable Class TreeNodeInfo
    Protected Friend Shared ReadOnly userDataEnabled As TreeNodeInfo
End Class
''' <summary>
''' With no underlying type given, the enum uses Integer. A TreeNodeList variable that is never
''' assigned holds 0, which is userDataEnabled, so that member also serves as the default. CType(5,
''' TreeNodeList) compiles and runs without error even though no member has the value 5, so a Select
''' Case over this enum meets such a value only in Case Else.
''' </summary>
Friend Enum TreeNodeList
    ''' <summary>
    ''' The explicit 0 matches what VB would give the first member anyway; writing it out keeps the
    ''' number fixed if the members are reordered.
    ''' </summary>
    userDataEnabled = 0
    ''' <summary>
    ''' The member names repeat field names used in the classes, but enum members are always reached
    ''' through the type name, as TreeNodeList.optionsMap, so the names never clash.
    ''' </summary>
    optionsMap = 1
End Enum
Friend NotInheritable Class TreeNodeOptions
    Protected Friend Shared ReadOnly userDataEnabled As TreeNodeOptions
End Class
Friend NotInheritable Class TreeNodeStack
    Friend Shared ReadOnly userDataEnabled As TreeNodeStack
End Class
Friend NotInheritable Class VectorSet
    Protected Friend Shared ReadOnly userDataEnabled As VectorSet
End Class
Friend NotInheritable Class ViewType
    Friend Shared ReadOnly userDataEnabled As ViewType
End Class
Friend NotInheritable Class WindowEventArgs
    Protected Friend Shared ReadOnly userDataEnabled As WindowEventArgs
End Class
''' <summary>
''' This enum mirrors TreeNodeList member for member, yet the two are distinct types. Under Option
''' Strict On, assigning a TreeNodeList value to an XmlFileLoader variable needs an explicit CType,
''' even though both optionsMap members equal 1.
''' </summary>
Friend Enum XmlFileLoader
    userDataEnabled = 0
    optionsMap = 1
End Enum
Friend NotInheritable Class XmlFileQueue
    ''' <summary>
    ''' Like the other slots, this one can be reassigned by nothing outside XmlFileQueue's own
    ''' shared initialization, so its value is fixed for the life of the application domain once the
    ''' type has been initialized.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As XmlFileQueue
End Class
Friend NotInheritable Class XmlFileService
    Friend Shared ReadOnly userDataEnabled As XmlFileService
End Class
Friend NotInheritable Class XmlFileSite
    Protected Friend Shared ReadOnly userDataEnabled As XmlFileSite
End Class
Friend NotInheritable Class XmlFileTable
    ''' <summary>
    ''' The last slot follows the same rules as the rest: read through the class name, Nothing until
    ''' the class's own shared initialization assigns it, and visible only inside this assembly.
    ''' </summary>
    Friend Shared ReadOnly userDataEnabled As XmlFileTable
End Class
