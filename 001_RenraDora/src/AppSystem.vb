''' <summary>
''' Declares a flat set of sealed, assembly-private classes, each holding one Shared ReadOnly slot
''' typed as the class itself, alongside a few structures, enumerations and one generic delegate. No
''' class here has a constructor, a method or an initializer, so nothing in this file moves data or
''' passes control at run time. A slot reads Nothing until an initializer or a Shared Sub New of its
''' own class assigns it. The structures nest: FunctionInvoker holds arrays of AddinOptions and
''' ControlType. Enum members take implicit values counting up from 0, and no call order is needed
''' because nothing here executes.
''' </summary>
Friend NotInheritable Class ActionConverter
    ''' <summary>
    ''' Protected Friend on a member of a NotInheritable class reaches exactly the code that Friend
    ''' reaches, because no class can inherit from this one to use the Protected half. Being
    ''' ReadOnly and Shared, the field can be set only by an initializer on this declaration or by a
    ''' Shared Sub New in ActionConverter; reading it before that gives Nothing.
    ''' </summary>
    Protected Friend Shared ReadOnly uriDisposed As ActionConverter
End Class

''' <summary>
''' With no declared constructor, Visual Basic supplies a Public parameterless Sub New, so any code
''' in this assembly can write New ActionDictionary(). The Friend modifier on the class keeps other
''' assemblies from naming the type at all.
''' </summary>
Friend NotInheritable Class ActionDictionary
    Protected Friend Shared ReadOnly uriDisposed As ActionDictionary
End Class

Friend NotInheritable Class ActionEditor
    Protected Friend Shared ReadOnly uriDisposed As ActionEditor
End Class

''' <summary>
''' Derives only from Object, so code that expects a System.EventArgs cannot accept an instance of
''' this class.
''' </summary>
Friend NotInheritable Class ActionEventArgs
    ''' <summary>
    ''' Plain Friend here, unlike the Protected Friend slots above. In a NotInheritable class both
    ''' give the same reach, so switching one for the other changes nothing for callers in this
    ''' assembly.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As ActionEventArgs
End Class

Friend NotInheritable Class ActionInfo
    Protected Friend Shared ReadOnly uriDisposed As ActionInfo
End Class

Friend NotInheritable Class ActionList
    Protected Friend Shared ReadOnly uriDisposed As ActionList
End Class

Friend NotInheritable Class ActionScope
    Protected Friend Shared ReadOnly uriDisposed As ActionScope
End Class

Friend NotInheritable Class ActionSerializer
    Protected Friend Shared ReadOnly uriDisposed As ActionSerializer
End Class

Friend NotInheritable Class ActionSettings
    Friend Shared ReadOnly uriDisposed As ActionSettings
End Class

Friend NotInheritable Class ActionStack
    Friend Shared ReadOnly uriDisposed As ActionStack
End Class

Friend NotInheritable Class ActionTable
    Friend Shared ReadOnly uriDisposed As ActionTable
End Class

''' <summary>
''' Shares its simple name with System.Activator. In code of this root namespace, an unqualified
''' Activator binds to this class before imported namespaces are searched, so
''' Activator.CreateInstance(...) there fails to compile and must be written as
''' System.Activator.CreateInstance(...).
''' </summary>
Friend NotInheritable Class Activator
    Protected Friend Shared ReadOnly uriDisposed As Activator
End Class

Friend NotInheritable Class ActivatorConverter
    Friend Shared ReadOnly uriDisposed As ActivatorConverter
End Class

Friend NotInheritable Class ActivatorFactory
    Protected Friend Shared ReadOnly uriDisposed As ActivatorFactory
End Class

Friend NotInheritable Class ActivatorOptions
    Protected Friend Shared ReadOnly uriDisposed As ActivatorOptions
End Class

Friend NotInheritable Class ActivatorResolver
    Protected Friend Shared ReadOnly uriDisposed As ActivatorResolver
End Class

Friend NotInheritable Class ActivatorSet
    Friend Shared ReadOnly uriDisposed As ActivatorSet
End Class

Friend NotInheritable Class ActivatorTable
    Protected Friend Shared ReadOnly uriDisposed As ActivatorTable
End Class

Friend NotInheritable Class ActivityDesigner
    Protected Friend Shared ReadOnly uriDisposed As ActivityDesigner
End Class

Friend NotInheritable Class ActivityEditor
    Protected Friend Shared ReadOnly uriDisposed As ActivityEditor
End Class

Friend NotInheritable Class ActivityFactory
    Protected Friend Shared ReadOnly uriDisposed As ActivityFactory
End Class

Friend NotInheritable Class ActivityHelper
    Friend Shared ReadOnly uriDisposed As ActivityHelper
End Class

Friend NotInheritable Class ActivityLayout
    Protected Friend Shared ReadOnly uriDisposed As ActivityLayout
End Class

Friend NotInheritable Class ActivityOptions
    Friend Shared ReadOnly uriDisposed As ActivityOptions
End Class

Friend NotInheritable Class ActivityService
    Protected Friend Shared ReadOnly uriDisposed As ActivityService
End Class

Friend NotInheritable Class ActivitySite
    Friend Shared ReadOnly uriDisposed As ActivitySite
End Class

Friend NotInheritable Class ActivityStack
    Protected Friend Shared ReadOnly uriDisposed As ActivityStack
End Class

Friend NotInheritable Class ActivityType
    Protected Friend Shared ReadOnly uriDisposed As ActivityType
End Class

Friend NotInheritable Class AddinAttribute
    Protected Friend Shared ReadOnly uriDisposed As AddinAttribute
End Class

Friend NotInheritable Class AddinContext
    Protected Friend Shared ReadOnly uriDisposed As AddinContext
End Class

Friend NotInheritable Class AddinLoader
    Friend Shared ReadOnly uriDisposed As AddinLoader
End Class

''' <summary>
''' A Public value type. Assigning it to a variable, passing it ByVal or taking it from a For Each
''' loop copies every field, so writes to that copy never reach the original; to change an element
''' of an array in place, index it directly, as in arr(i).thirdIndex = 5. Because the structure is
''' Public while most classes here are Friend, each type its fields use must also be Public for it
''' to compile.
''' </summary>
Public Structure AddinOptions
    ''' <summary>
    ''' A 64-bit Long that defaults to 0. Narrowing it into an Integer such as thirdIndex throws
    ''' OverflowException for values above 2,147,483,647 when the project's overflow checks are on.
    ''' </summary>
    Public uriDisposed As Long
    Public uriAvailable As MethodType
    Public idList As MethodType
    ''' <summary>
    ''' Assigning this Double to thirdIndex needs CInt, because Option Strict On rejects the
    ''' implicit narrowing. CInt rounds halves to even: 2.5 becomes 2 and 3.5 becomes 4, and values
    ''' outside the Integer range throw OverflowException.
    ''' </summary>
    Public firstIndex As Double
    ''' <summary>
    ''' Double division by zero gives Infinity or NaN instead of throwing. NaN compares unequal even
    ''' to itself, so secondIndex = secondIndex is False for NaN, and Double.IsNaN is the test to
    ''' use.
    ''' </summary>
    Public secondIndex As Double
    ''' <summary>
    ''' A 32-bit signed Integer ranging from -2,147,483,648 to 2,147,483,647. Arithmetic that passes
    ''' those bounds throws OverflowException unless integer overflow checks are turned off.
    ''' </summary>
    Public thirdIndex As Integer
    ''' <summary>
    ''' Double equality is exact. 0.1 + 0.2 stored here becomes 0.30000000000000004 and compares
    ''' unequal to 0.3, so any comparison against this field needs a tolerance.
    ''' </summary>
    Public uriLength As Double
End Structure

Friend NotInheritable Class AddinStream
    Protected Friend Shared ReadOnly uriDisposed As AddinStream
End Class

Friend NotInheritable Class AspectDesigner
    Friend Shared ReadOnly uriDisposed As AspectDesigner
End Class

Friend NotInheritable Class AspectEventArgs
    Friend Shared ReadOnly uriDisposed As AspectEventArgs
End Class

Friend NotInheritable Class AspectFactory
    Protected Friend Shared ReadOnly uriDisposed As AspectFactory
End Class

Friend NotInheritable Class AspectManager
    Friend Shared ReadOnly uriDisposed As AspectManager
End Class

Friend NotInheritable Class AspectSettings
    Protected Friend Shared ReadOnly uriDisposed As AspectSettings
End Class

Friend NotInheritable Class AspectSite
    Friend Shared ReadOnly uriDisposed As AspectSite
End Class

Friend NotInheritable Class AspectStack
    Friend Shared ReadOnly uriDisposed As AspectStack
End Class

Friend NotInheritable Class AspectStream
    Friend Shared ReadOnly uriDisposed As AspectStream
End Class

Friend NotInheritable Class AspectTable
    Friend Shared ReadOnly uriDisposed As AspectTable
End Class

Friend NotInheritable Class AspectType
    Protected Friend Shared ReadOnly uriDisposed As AspectType
End Class

Friend NotInheritable Class AssemblyAttribute
    Protected Friend Shared ReadOnly uriDisposed As AssemblyAttribute
End Class

Friend NotInheritable Class AssemblyDesigner
    Protected Friend Shared ReadOnly uriDisposed As AssemblyDesigner
End Class

Friend NotInheritable Class AssemblySettings
    Protected Friend Shared ReadOnly uriDisposed As AssemblySettings
End Class

Friend NotInheritable Class AssemblyStack
    Friend Shared ReadOnly uriDisposed As AssemblyStack
End Class

Friend NotInheritable Class AssemblyType
    Protected Friend Shared ReadOnly uriDisposed As AssemblyType
End Class

Friend NotInheritable Class AssistantCollection
    Protected Friend Shared ReadOnly uriDisposed As AssistantCollection
End Class

Friend NotInheritable Class AssistantEditor
    Friend Shared ReadOnly uriDisposed As AssistantEditor
End Class

Friend NotInheritable Class AssistantEventArgs
    Friend Shared ReadOnly uriDisposed As AssistantEventArgs
End Class

Friend NotInheritable Class AssistantOptions
    Protected Friend Shared ReadOnly uriDisposed As AssistantOptions
End Class

Friend NotInheritable Class AssistantSettings
    Friend Shared ReadOnly uriDisposed As AssistantSettings
End Class

Friend NotInheritable Class AssistantToken
    Protected Friend Shared ReadOnly uriDisposed As AssistantToken
End Class

Friend NotInheritable Class AssistantType
    Friend Shared ReadOnly uriDisposed As AssistantType
End Class

Friend NotInheritable Class BitmapDictionary
    Protected Friend Shared ReadOnly uriDisposed As BitmapDictionary
End Class

Friend NotInheritable Class BitmapEditor
    Protected Friend Shared ReadOnly uriDisposed As BitmapEditor
End Class

Friend NotInheritable Class BitmapFactory
    Friend Shared ReadOnly uriDisposed As BitmapFactory
End Class

Friend NotInheritable Class BitmapManager
    Friend Shared ReadOnly uriDisposed As BitmapManager
End Class

Friend NotInheritable Class BitmapOptions
    Protected Friend Shared ReadOnly uriDisposed As BitmapOptions
End Class

Friend NotInheritable Class BitmapStack
    Protected Friend Shared ReadOnly uriDisposed As BitmapStack
End Class

''' <summary>
''' Use Bookmark.uriDisposed Is Nothing to test whether the slot has been set. Writing = Nothing
''' does not compile for a class that declares no = operator.
''' </summary>
Friend NotInheritable Class Bookmark
    Protected Friend Shared ReadOnly uriDisposed As Bookmark
End Class

Friend NotInheritable Class BookmarkConverter
    Protected Friend Shared ReadOnly uriDisposed As BookmarkConverter
End Class

Friend NotInheritable Class BookmarkDictionary
    Protected Friend Shared ReadOnly uriDisposed As BookmarkDictionary
End Class

Friend NotInheritable Class BookmarkLoader
    Friend Shared ReadOnly uriDisposed As BookmarkLoader
End Class

Friend NotInheritable Class BookmarkResolver
    Protected Friend Shared ReadOnly uriDisposed As BookmarkResolver
End Class

Friend NotInheritable Class BookmarkSettings
    Protected Friend Shared ReadOnly uriDisposed As BookmarkSettings
End Class

Friend NotInheritable Class BookmarkStack
    Friend Shared ReadOnly uriDisposed As BookmarkStack
End Class

Friend NotInheritable Class BookmarkTable
    Protected Friend Shared ReadOnly uriDisposed As BookmarkTable
End Class

''' <summary>
''' Because the field's type is the class itself, BuilderCollection.uriDisposed.uriDisposed compiles
''' and names the same Shared field again. Visual Basic warns when a Shared member is reached
''' through an instance and does not evaluate that qualifying expression, so this does not throw
''' even while the slot is Nothing.
''' </summary>
Friend NotInheritable Class BuilderCollection
    Friend Shared ReadOnly uriDisposed As BuilderCollection
End Class

Friend NotInheritable Class BuilderFactory
    Protected Friend Shared ReadOnly uriDisposed As BuilderFactory
End Class

Friend NotInheritable Class BuilderLayout
    Friend Shared ReadOnly uriDisposed As BuilderLayout
End Class

Friend NotInheritable Class BuilderLoader
    Friend Shared ReadOnly uriDisposed As BuilderLoader
End Class

Friend NotInheritable Class BuilderProvider
    Friend Shared ReadOnly uriDisposed As BuilderProvider
End Class

Friend NotInheritable Class BuilderResolver
    Protected Friend Shared ReadOnly uriDisposed As BuilderResolver
End Class

''' <summary>
''' Assignment from outside the class is rejected at compile time. ClientCollection.uriDisposed =
''' New ClientCollection() written anywhere but in this class's initializer or Shared Sub New does
''' not compile.
''' </summary>
Friend NotInheritable Class ClientCollection
    Friend Shared ReadOnly uriDisposed As ClientCollection
End Class

Friend NotInheritable Class ClientContext
    Protected Friend Shared ReadOnly uriDisposed As ClientContext
End Class

Friend NotInheritable Class ClientConverter
    Protected Friend Shared ReadOnly uriDisposed As ClientConverter
End Class

Friend NotInheritable Class ClientDictionary
    Protected Friend Shared ReadOnly uriDisposed As ClientDictionary
End Class

Friend NotInheritable Class ClientInvoker
    Protected Friend Shared ReadOnly uriDisposed As ClientInvoker
End Class

Friend NotInheritable Class ClientLayout
    Friend Shared ReadOnly uriDisposed As ClientLayout
End Class

Friend NotInheritable Class ClientProvider
    Protected Friend Shared ReadOnly uriDisposed As ClientProvider
End Class

Friend NotInheritable Class ClientScope
    Protected Friend Shared ReadOnly uriDisposed As ClientScope
End Class

Friend NotInheritable Class ClientStack
    Protected Friend Shared ReadOnly uriDisposed As ClientStack
End Class

Friend NotInheritable Class ClientStream
    Friend Shared ReadOnly uriDisposed As ClientStream
End Class

Friend NotInheritable Class ClientToken
    Protected Friend Shared ReadOnly uriDisposed As ClientToken
End Class

Friend NotInheritable Class CommandEditor
    Protected Friend Shared ReadOnly uriDisposed As CommandEditor
End Class

Friend NotInheritable Class CommandEventArgs
    Protected Friend Shared ReadOnly uriDisposed As CommandEventArgs
End Class

Friend NotInheritable Class CommandFactory
    Protected Friend Shared ReadOnly uriDisposed As CommandFactory
End Class

Friend NotInheritable Class CommandInvoker
    Protected Friend Shared ReadOnly uriDisposed As CommandInvoker
End Class

Friend NotInheritable Class CommandProvider
    Protected Friend Shared ReadOnly uriDisposed As CommandProvider
End Class

Friend NotInheritable Class CommandService
    Friend Shared ReadOnly uriDisposed As CommandService
End Class

Friend NotInheritable Class CommandSite
    Friend Shared ReadOnly uriDisposed As CommandSite
End Class

Friend NotInheritable Class CommandTable
    Friend Shared ReadOnly uriDisposed As CommandTable
End Class

Friend NotInheritable Class CommandToken
    Friend Shared ReadOnly uriDisposed As CommandToken
End Class

''' <summary>
''' ComponentDesigner shares its name with System.ComponentModel.Design.ComponentDesigner. Code in
''' this root namespace that imports that namespace gets this class for the unqualified name and
''' must fully qualify the framework type.
''' </summary>
Friend NotInheritable Class ComponentDesigner
    Protected Friend Shared ReadOnly uriDisposed As ComponentDesigner
End Class

Friend NotInheritable Class ComponentEditor
    Friend Shared ReadOnly uriDisposed As ComponentEditor
End Class

Friend NotInheritable Class ComponentHelper
    Protected Friend Shared ReadOnly uriDisposed As ComponentHelper
End Class

Friend NotInheritable Class ComponentOptions
    Friend Shared ReadOnly uriDisposed As ComponentOptions
End Class

Friend NotInheritable Class ComponentQueue
    Protected Friend Shared ReadOnly uriDisposed As ComponentQueue
End Class

Friend NotInheritable Class ComponentSerializer
    Friend Shared ReadOnly uriDisposed As ComponentSerializer
End Class

Friend NotInheritable Class ComponentSet
    Protected Friend Shared ReadOnly uriDisposed As ComponentSet
End Class

''' <summary>
''' Members take implicit Integer values in declaration order: uriDisposed = 0 and idList = 1. A
''' variable of this type defaults to 0, which is uriDisposed. A cast such as CType(7,
''' ComponentStream) is legal even though no member has the value 7. Inserting a member above idList
''' would change idList's number.
''' </summary>
Friend Enum ComponentStream
    uriDisposed
    idList
End Enum

Friend NotInheritable Class ComponentTable
    Protected Friend Shared ReadOnly uriDisposed As ComponentTable
End Class

Friend NotInheritable Class ComponentToken
    Friend Shared ReadOnly uriDisposed As ComponentToken
End Class

Friend NotInheritable Class Condition
    Protected Friend Shared ReadOnly uriDisposed As Condition
End Class

Friend NotInheritable Class ConditionHelper
    Friend Shared ReadOnly uriDisposed As ConditionHelper
End Class

Friend NotInheritable Class ConditionLoader
    Friend Shared ReadOnly uriDisposed As ConditionLoader
End Class

Friend NotInheritable Class ConditionResolver
    Protected Friend Shared ReadOnly uriDisposed As ConditionResolver
End Class

Friend NotInheritable Class ConditionSettings
    Friend Shared ReadOnly uriDisposed As ConditionSettings
End Class

Friend NotInheritable Class ConditionType
    Protected Friend Shared ReadOnly uriDisposed As ConditionType
End Class

Friend NotInheritable Class ConfigInfo
    Friend Shared ReadOnly uriDisposed As ConfigInfo
End Class

Friend NotInheritable Class ConfigResolver
    Friend Shared ReadOnly uriDisposed As ConfigResolver
End Class

Friend NotInheritable Class ConfigService
    Friend Shared ReadOnly uriDisposed As ConfigService
End Class

Friend NotInheritable Class ConfigStream
    Protected Friend Shared ReadOnly uriDisposed As ConfigStream
End Class

Friend NotInheritable Class ConnectionDictionary
    Protected Friend Shared ReadOnly uriDisposed As ConnectionDictionary
End Class

Friend NotInheritable Class ConnectionEditor
    Protected Friend Shared ReadOnly uriDisposed As ConnectionEditor
End Class

Friend NotInheritable Class ConnectionHelper
    Friend Shared ReadOnly uriDisposed As ConnectionHelper
End Class

Friend NotInheritable Class ConnectionInfo
    Protected Friend Shared ReadOnly uriDisposed As ConnectionInfo
End Class

Friend NotInheritable Class ConnectionQueue
    Protected Friend Shared ReadOnly uriDisposed As ConnectionQueue
End Class

Friend NotInheritable Class ConnectionService
    Friend Shared ReadOnly uriDisposed As ConnectionService
End Class

Friend NotInheritable Class ConnectionSet
    Protected Friend Shared ReadOnly uriDisposed As ConnectionSet
End Class

Friend NotInheritable Class ConnectionSettings
    Protected Friend Shared ReadOnly uriDisposed As ConnectionSettings
End Class

Friend NotInheritable Class ContextDesigner
    Protected Friend Shared ReadOnly uriDisposed As ContextDesigner
End Class

Friend NotInheritable Class ContextEditor
    Protected Friend Shared ReadOnly uriDisposed As ContextEditor
End Class

Friend NotInheritable Class ContextFactory
    Protected Friend Shared ReadOnly uriDisposed As ContextFactory
End Class

Friend NotInheritable Class ContextLoader
    Friend Shared ReadOnly uriDisposed As ContextLoader
End Class

Friend NotInheritable Class ContextManager
    Friend Shared ReadOnly uriDisposed As ContextManager
End Class

Friend NotInheritable Class ContextProvider
    Friend Shared ReadOnly uriDisposed As ContextProvider
End Class

''' <summary>
''' Uses the same 0 and 1 numbering as ComponentStream, but the two enums are separate types, so
''' moving a value between them goes through its Integer value. This one is Public, so it may appear
''' in Public signatures and in Public structure fields.
''' </summary>
Public Enum ContextResolver
    uriDisposed
    idList
End Enum

Friend NotInheritable Class ControlConverter
    Protected Friend Shared ReadOnly uriDisposed As ControlConverter
End Class

Friend NotInheritable Class ControlDesigner
    Protected Friend Shared ReadOnly uriDisposed As ControlDesigner
End Class

''' <summary>
''' Windows Forms also defines ControlEventArgs. Where System.Windows.Forms is imported, the
''' unqualified name still binds to this class first, because members of the enclosing namespace are
''' found before imported ones.
''' </summary>
Friend NotInheritable Class ControlEventArgs
    Protected Friend Shared ReadOnly uriDisposed As ControlEventArgs
End Class

Friend NotInheritable Class ControlFactory
    Protected Friend Shared ReadOnly uriDisposed As ControlFactory
End Class

Friend NotInheritable Class ControlHelper
    Protected Friend Shared ReadOnly uriDisposed As ControlHelper
End Class

Friend NotInheritable Class ControlInvoker
    Protected Friend Shared ReadOnly uriDisposed As ControlInvoker
End Class

Friend NotInheritable Class ControlList
    Protected Friend Shared ReadOnly uriDisposed As ControlList
End Class

Friend NotInheritable Class ControlSet
    Protected Friend Shared ReadOnly uriDisposed As ControlSet
End Class

Friend NotInheritable Class ControlSettings
    Protected Friend Shared ReadOnly uriDisposed As ControlSettings
End Class

''' <summary>
''' A single As Object clause gives all ten names in the list below the type Object. Every field
''' defaults to Nothing, and each holds only a reference.
''' </summary>
Public Structure ControlType
    ''' <summary>
    ''' Storing a value type such as the Integer 5 in logHeader boxes a copy, so later changes to
    ''' the source don't show through the field. Reading it back with DirectCast(logHeader, Integer)
    ''' throws InvalidCastException if the box holds another type, such as a Long, while CInt
    ''' converts across numeric types.
    ''' </summary>
    Public uriDisposed, idList, uriLength, logHeader, userDataCache, versionHeader, generatorDisposed, wrapperCollection, fontInstance, uriAvailable As Object
End Structure

''' <summary>
''' If a Shared Sub New is added to set this slot, the runtime runs it once per type, before the
''' first access to a Shared member, and only one thread runs it.
''' </summary>
Friend NotInheritable Class Database
    Friend Shared ReadOnly uriDisposed As Database
End Class

Friend NotInheritable Class DatabaseEventArgs
    Friend Shared ReadOnly uriDisposed As DatabaseEventArgs
End Class

Friend NotInheritable Class DatabaseInvoker
    Protected Friend Shared ReadOnly uriDisposed As DatabaseInvoker
End Class

Friend NotInheritable Class DatabaseProvider
    Protected Friend Shared ReadOnly uriDisposed As DatabaseProvider
End Class

Friend NotInheritable Class DatabaseResolver
    Protected Friend Shared ReadOnly uriDisposed As DatabaseResolver
End Class

Friend NotInheritable Class DatabaseService
    Protected Friend Shared ReadOnly uriDisposed As DatabaseService
End Class

Friend NotInheritable Class DatabaseSet
    Protected Friend Shared ReadOnly uriDisposed As DatabaseSet
End Class

Friend NotInheritable Class DatabaseTable
    Friend Shared ReadOnly uriDisposed As DatabaseTable
End Class

Friend NotInheritable Class DeploymentDesigner
    Protected Friend Shared ReadOnly uriDisposed As DeploymentDesigner
End Class

Friend NotInheritable Class DeploymentDictionary
    Protected Friend Shared ReadOnly uriDisposed As DeploymentDictionary
End Class

Friend NotInheritable Class DeploymentEventArgs
    Protected Friend Shared ReadOnly uriDisposed As DeploymentEventArgs
End Class

Friend NotInheritable Class DeploymentLayout
    Protected Friend Shared ReadOnly uriDisposed As DeploymentLayout
End Class

Friend NotInheritable Class DeploymentQueue
    Protected Friend Shared ReadOnly uriDisposed As DeploymentQueue
End Class

Friend NotInheritable Class DeploymentResolver
    Protected Friend Shared ReadOnly uriDisposed As DeploymentResolver
End Class

Friend NotInheritable Class DeploymentScope
    Friend Shared ReadOnly uriDisposed As DeploymentScope
End Class

Friend NotInheritable Class DeploymentSet
    Protected Friend Shared ReadOnly uriDisposed As DeploymentSet
End Class

Friend NotInheritable Class DeploymentSite
    Protected Friend Shared ReadOnly uriDisposed As DeploymentSite
End Class

Friend NotInheritable Class DeviceCollection
    Friend Shared ReadOnly uriDisposed As DeviceCollection
End Class

Friend NotInheritable Class DeviceConverter
    Friend Shared ReadOnly uriDisposed As DeviceConverter
End Class

Friend NotInheritable Class DeviceHelper
    Friend Shared ReadOnly uriDisposed As DeviceHelper
End Class

Friend NotInheritable Class DeviceList
    Friend Shared ReadOnly uriDisposed As DeviceList
End Class

Friend NotInheritable Class DeviceQueue
    Protected Friend Shared ReadOnly uriDisposed As DeviceQueue
End Class

Friend NotInheritable Class DeviceSettings
    Protected Friend Shared ReadOnly uriDisposed As DeviceSettings
End Class

Friend NotInheritable Class DeviceTable
    Friend Shared ReadOnly uriDisposed As DeviceTable
End Class

Friend NotInheritable Class DeviceToken
    Friend Shared ReadOnly uriDisposed As DeviceToken
End Class

Friend NotInheritable Class DialogCollection
    Protected Friend Shared ReadOnly uriDisposed As DialogCollection
End Class

Friend NotInheritable Class DialogDictionary
    Protected Friend Shared ReadOnly uriDisposed As DialogDictionary
End Class

Friend NotInheritable Class DialogEditor
    Protected Friend Shared ReadOnly uriDisposed As DialogEditor
End Class

Friend NotInheritable Class DialogEventArgs
    Friend Shared ReadOnly uriDisposed As DialogEventArgs
End Class

Friend NotInheritable Class DialogLayout
    Protected Friend Shared ReadOnly uriDisposed As DialogLayout
End Class

Friend NotInheritable Class DialogList
    Protected Friend Shared ReadOnly uriDisposed As DialogList
End Class

Friend NotInheritable Class DialogManager
    Friend Shared ReadOnly uriDisposed As DialogManager
End Class

Friend NotInheritable Class DialogService
    Protected Friend Shared ReadOnly uriDisposed As DialogService
End Class

Friend NotInheritable Class DialogSettings
    Protected Friend Shared ReadOnly uriDisposed As DialogSettings
End Class

Friend NotInheritable Class DialogSite
    Friend Shared ReadOnly uriDisposed As DialogSite
End Class

Friend NotInheritable Class DialogType
    Protected Friend Shared ReadOnly uriDisposed As DialogType
End Class

Friend NotInheritable Class DirectoryContext
    Friend Shared ReadOnly uriDisposed As DirectoryContext
End Class

Friend NotInheritable Class DirectoryEditor
    Protected Friend Shared ReadOnly uriDisposed As DirectoryEditor
End Class

Friend NotInheritable Class DirectoryEventArgs
    Protected Friend Shared ReadOnly uriDisposed As DirectoryEventArgs
End Class

Friend NotInheritable Class DirectoryOptions
    Protected Friend Shared ReadOnly uriDisposed As DirectoryOptions
End Class

Friend NotInheritable Class DirectoryTable
    Protected Friend Shared ReadOnly uriDisposed As DirectoryTable
End Class

Friend NotInheritable Class DirectoryToken
    Protected Friend Shared ReadOnly uriDisposed As DirectoryToken
End Class

Friend NotInheritable Class DiskEventArgs
    Friend Shared ReadOnly uriDisposed As DiskEventArgs
End Class

Friend NotInheritable Class DiskList
    Protected Friend Shared ReadOnly uriDisposed As DiskList
End Class

Friend NotInheritable Class DiskScope
    Protected Friend Shared ReadOnly uriDisposed As DiskScope
End Class

Friend NotInheritable Class DiskType
    Friend Shared ReadOnly uriDisposed As DiskType
End Class

Friend NotInheritable Class DockingPaneCollection
    Protected Friend Shared ReadOnly uriDisposed As DockingPaneCollection
End Class

Friend NotInheritable Class DockingPaneEditor
    Protected Friend Shared ReadOnly uriDisposed As DockingPaneEditor
End Class

Friend NotInheritable Class DockingPaneFactory
    Protected Friend Shared ReadOnly uriDisposed As DockingPaneFactory
End Class

Friend NotInheritable Class DockingPaneHelper
    Protected Friend Shared ReadOnly uriDisposed As DockingPaneHelper
End Class

Friend NotInheritable Class DockingPaneSite
    Protected Friend Shared ReadOnly uriDisposed As DockingPaneSite
End Class

Friend NotInheritable Class DockingPaneType
    Protected Friend Shared ReadOnly uriDisposed As DockingPaneType
End Class

Friend NotInheritable Class DomainCollection
    Protected Friend Shared ReadOnly uriDisposed As DomainCollection
End Class

Friend NotInheritable Class DomainDesigner
    Protected Friend Shared ReadOnly uriDisposed As DomainDesigner
End Class

Friend NotInheritable Class DomainEditor
    Protected Friend Shared ReadOnly uriDisposed As DomainEditor
End Class

Friend NotInheritable Class DomainList
    Protected Friend Shared ReadOnly uriDisposed As DomainList
End Class

Friend NotInheritable Class DomainQueue
    Protected Friend Shared ReadOnly uriDisposed As DomainQueue
End Class

Friend NotInheritable Class DomainType
    Protected Friend Shared ReadOnly uriDisposed As DomainType
End Class

Friend NotInheritable Class DriveDesigner
    Protected Friend Shared ReadOnly uriDisposed As DriveDesigner
End Class

Friend NotInheritable Class DriveDictionary
    Friend Shared ReadOnly uriDisposed As DriveDictionary
End Class

Friend NotInheritable Class DriveEditor
    Protected Friend Shared ReadOnly uriDisposed As DriveEditor
End Class

Friend NotInheritable Class DriveLayout
    Friend Shared ReadOnly uriDisposed As DriveLayout
End Class

Friend NotInheritable Class DriveList
    Friend Shared ReadOnly uriDisposed As DriveList
End Class

Friend NotInheritable Class DriveScope
    Protected Friend Shared ReadOnly uriDisposed As DriveScope
End Class

Friend NotInheritable Class EditorDictionary
    Protected Friend Shared ReadOnly uriDisposed As EditorDictionary
End Class

Friend NotInheritable Class EditorInvoker
    Protected Friend Shared ReadOnly uriDisposed As EditorInvoker
End Class

Friend NotInheritable Class EditorLayout
    Protected Friend Shared ReadOnly uriDisposed As EditorLayout
End Class

Friend NotInheritable Class EditorProvider
    Protected Friend Shared ReadOnly uriDisposed As EditorProvider
End Class

Friend NotInheritable Class EditorSerializer
    Protected Friend Shared ReadOnly uriDisposed As EditorSerializer
End Class

Friend NotInheritable Class EditorService
    Protected Friend Shared ReadOnly uriDisposed As EditorService
End Class

Friend NotInheritable Class EditorSite
    Protected Friend Shared ReadOnly uriDisposed As EditorSite
End Class

Friend NotInheritable Class EditorStack
    Protected Friend Shared ReadOnly uriDisposed As EditorStack
End Class

Friend NotInheritable Class EditorType
    Protected Friend Shared ReadOnly uriDisposed As EditorType
End Class

Friend NotInheritable Class EmulatorAttribute
    Protected Friend Shared ReadOnly uriDisposed As EmulatorAttribute
End Class

Friend NotInheritable Class EmulatorCollection
    Protected Friend Shared ReadOnly uriDisposed As EmulatorCollection
End Class

Friend NotInheritable Class EmulatorContext
    Friend Shared ReadOnly uriDisposed As EmulatorContext
End Class

Friend NotInheritable Class EmulatorDesigner
    Friend Shared ReadOnly uriDisposed As EmulatorDesigner
End Class

Friend NotInheritable Class EmulatorLoader
    Protected Friend Shared ReadOnly uriDisposed As EmulatorLoader
End Class

Friend NotInheritable Class EmulatorScope
    Protected Friend Shared ReadOnly uriDisposed As EmulatorScope
End Class

Friend NotInheritable Class EmulatorSet
    Protected Friend Shared ReadOnly uriDisposed As EmulatorSet
End Class

Friend NotInheritable Class EmulatorSettings
    Protected Friend Shared ReadOnly uriDisposed As EmulatorSettings
End Class

Friend NotInheritable Class FileAttribute
    Protected Friend Shared ReadOnly uriDisposed As FileAttribute
End Class

Friend NotInheritable Class FileContext
    Protected Friend Shared ReadOnly uriDisposed As FileContext
End Class

Friend NotInheritable Class FileFactory
    Protected Friend Shared ReadOnly uriDisposed As FileFactory
End Class

Friend NotInheritable Class FileInvoker
    Friend Shared ReadOnly uriDisposed As FileInvoker
End Class

Friend NotInheritable Class FileManager
    Protected Friend Shared ReadOnly uriDisposed As FileManager
End Class

Friend NotInheritable Class FileResolver
    Protected Friend Shared ReadOnly uriDisposed As FileResolver
End Class

Friend NotInheritable Class FileSettings
    Protected Friend Shared ReadOnly uriDisposed As FileSettings
End Class

Friend NotInheritable Class FileToken
    Protected Friend Shared ReadOnly uriDisposed As FileToken
End Class

Friend NotInheritable Class FormAttribute
    Protected Friend Shared ReadOnly uriDisposed As FormAttribute
End Class

Friend NotInheritable Class FormEditor
    Friend Shared ReadOnly uriDisposed As FormEditor
End Class

Friend NotInheritable Class FormHelper
    Friend Shared ReadOnly uriDisposed As FormHelper
End Class

Friend NotInheritable Class FormLoader
    Protected Friend Shared ReadOnly uriDisposed As FormLoader
End Class

Friend NotInheritable Class FormResolver
    Friend Shared ReadOnly uriDisposed As FormResolver
End Class

Friend NotInheritable Class FormSet
    Protected Friend Shared ReadOnly uriDisposed As FormSet
End Class

''' <summary>
''' Values run from 0 to 4 in declaration order: uriDisposed 0, idList 1, uriLength 2, logHeader 3,
''' userDataCache 4, so [Enum].GetValues returns five entries. A cast Integer outside 0 to 4 is
''' still a legal value, so a Select Case over this type needs a Case Else to catch it.
''' </summary>
Public Enum FormSettings
    uriDisposed
    idList
    uriLength
    logHeader
    userDataCache
End Enum

Friend NotInheritable Class FormSite
    Protected Friend Shared ReadOnly uriDisposed As FormSite
End Class

Friend NotInheritable Class FormStack
    Friend Shared ReadOnly uriDisposed As FormStack
End Class

''' <summary>
''' Square brackets escape the keyword Function so that it can name the class. Every reference to
''' the type, including the field below, must keep the brackets.
''' </summary>
Friend NotInheritable Class [Function]
    Friend Shared ReadOnly uriDisposed As [Function]
End Class

Friend NotInheritable Class FunctionInfo
    Protected Friend Shared ReadOnly uriDisposed As FunctionInfo
End Class

''' <summary>
''' Holds a String, an Object and two arrays. Copying the structure copies the array references, so
''' the copy and the original share the same AddinOptions and ControlType elements. For example,
''' changing copy.addins(0).thirdIndex changes it for both, but assigning a new array to copy.addins
''' affects only the copy.
''' </summary>
Public Structure FunctionInvoker
    ''' <summary>
    ''' Defaults to Nothing. Calling an instance member such as .Length on it then throws
    ''' NullReferenceException, while the Visual Basic Len function returns 0 for it.
    ''' </summary>
    Public uriDisposed As String
    Public value As Object
    ''' <summary>
    ''' Nothing until an array is assigned, so addins.Length throws until then; check with IsNothing
    ''' first. Array elements of a structure type are stored inline, so addins(i).firstIndex = 1.5
    ''' writes the element itself and not a copy.
    ''' </summary>
    Public addins As AddinOptions()
    ''' <summary>
    ''' ControlType elements are also stored inline, but each of their Object fields points to
    ''' separately held data. ReDim Preserve controls(4) on a three-element array keeps indexes 0 to
    ''' 2 and adds indexes 3 and 4 with every field set to Nothing.
    ''' </summary>
    Public controls As ControlType()
End Structure

Friend NotInheritable Class FunctionLoader
    Protected Friend Shared ReadOnly uriDisposed As FunctionLoader
End Class

Friend NotInheritable Class FunctionManager
    Friend Shared ReadOnly uriDisposed As FunctionManager
End Class

''' <summary>
''' A generic delegate for any function with parameters of types T0 and T1 that returns T2. For
''' example, FunctionProvider(Of Integer, Integer, Long) fits a function that takes two Integers and
''' returns a Long. DebuggerDisplay changes only the value and type text a debugger shows for an
''' instance and has no effect at run time. Invoking a variable of this type that holds Nothing
''' throws NullReferenceException.
''' </summary>
<DebuggerDisplay("<generated method>", Type:="<generated method>")> _
Friend Delegate Function FunctionProvider(Of T0, T1, T2)(ByVal x As T0, ByVal y As T1) As T2

Friend NotInheritable Class FunctionResolver
    Protected Friend Shared ReadOnly uriDisposed As FunctionResolver
End Class

Friend NotInheritable Class FunctionTable
    Friend Shared ReadOnly uriDisposed As FunctionTable
End Class

Friend NotInheritable Class GroupContext
    Friend Shared ReadOnly uriDisposed As GroupContext
End Class

Friend NotInheritable Class GroupConverter
    Protected Friend Shared ReadOnly uriDisposed As GroupConverter
End Class

Friend NotInheritable Class GroupEditor
    Protected Friend Shared ReadOnly uriDisposed As GroupEditor
End Class

Friend NotInheritable Class GroupFactory
    Friend Shared ReadOnly uriDisposed As GroupFactory
End Class

Friend NotInheritable Class GroupSet
    Protected Friend Shared ReadOnly uriDisposed As GroupSet
End Class

Friend NotInheritable Class GroupStack
    Friend Shared ReadOnly uriDisposed As GroupStack
End Class

Friend NotInheritable Class GroupStream
    Friend Shared ReadOnly uriDisposed As GroupStream
End Class

Friend NotInheritable Class GroupTable
    Friend Shared ReadOnly uriDisposed As GroupTable
End Class

Friend NotInheritable Class GroupToken
    Friend Shared ReadOnly uriDisposed As GroupToken
End Class

''' <summary>
''' System.Drawing also has an IconConverter. Where System.Drawing is imported, the unqualified name
''' resolves to this class, and the framework converter needs its full name.
''' </summary>
Friend NotInheritable Class IconConverter
    Friend Shared ReadOnly uriDisposed As IconConverter
End Class

Friend NotInheritable Class IconInvoker
    Protected Friend Shared ReadOnly uriDisposed As IconInvoker
End Class

Friend NotInheritable Class IconManager
    Friend Shared ReadOnly uriDisposed As IconManager
End Class

Friend NotInheritable Class IconResolver
    Protected Friend Shared ReadOnly uriDisposed As IconResolver
End Class

Friend NotInheritable Class IconScope
    Friend Shared ReadOnly uriDisposed As IconScope
End Class

Friend NotInheritable Class IconService
    Friend Shared ReadOnly uriDisposed As IconService
End Class

Friend NotInheritable Class IconSite
    Protected Friend Shared ReadOnly uriDisposed As IconSite
End Class

Friend NotInheritable Class IconToken
    Protected Friend Shared ReadOnly uriDisposed As IconToken
End Class

Friend NotInheritable Class ImageContext
    Protected Friend Shared ReadOnly uriDisposed As ImageContext
End Class

Friend NotInheritable Class ImageEventArgs
    Protected Friend Shared ReadOnly uriDisposed As ImageEventArgs
End Class

Friend NotInheritable Class ImageInfo
    Friend Shared ReadOnly uriDisposed As ImageInfo
End Class

''' <summary>
''' Windows Forms has an ImageLayout enum with the same simple name. In code of this root namespace,
''' this class wins the unqualified lookup, so the enum must be written as
''' System.Windows.Forms.ImageLayout.
''' </summary>
Friend NotInheritable Class ImageLayout
    Protected Friend Shared ReadOnly uriDisposed As ImageLayout
End Class

Friend NotInheritable Class ImageManager
    Friend Shared ReadOnly uriDisposed As ImageManager
End Class

Friend NotInheritable Class ImageStream
    Protected Friend Shared ReadOnly uriDisposed As ImageStream
End Class

Friend NotInheritable Class ImageType
    Protected Friend Shared ReadOnly uriDisposed As ImageType
End Class

Friend NotInheritable Class LineConverter
    Protected Friend Shared ReadOnly uriDisposed As LineConverter
End Class

Friend NotInheritable Class LineDesigner
    Protected Friend Shared ReadOnly uriDisposed As LineDesigner
End Class

Friend NotInheritable Class LineEditor
    Protected Friend Shared ReadOnly uriDisposed As LineEditor
End Class

Friend NotInheritable Class LineInvoker
    Protected Friend Shared ReadOnly uriDisposed As LineInvoker
End Class

Friend NotInheritable Class LineList
    Protected Friend Shared ReadOnly uriDisposed As LineList
End Class

Friend NotInheritable Class LineStream
    Protected Friend Shared ReadOnly uriDisposed As LineStream
End Class

Friend NotInheritable Class LineTable
    Protected Friend Shared ReadOnly uriDisposed As LineTable
End Class

Friend NotInheritable Class Memory
    Protected Friend Shared ReadOnly uriDisposed As Memory
End Class

Friend NotInheritable Class MemoryFactory
    Protected Friend Shared ReadOnly uriDisposed As MemoryFactory
End Class

Friend NotInheritable Class MemoryLayout
    Protected Friend Shared ReadOnly uriDisposed As MemoryLayout
End Class

Friend NotInheritable Class MemoryQueue
    Protected Friend Shared ReadOnly uriDisposed As MemoryQueue
End Class

''' <summary>
''' Shares its name with System.IO.MemoryStream. With Imports System.IO, an unqualified New
''' MemoryStream() in this root namespace creates this empty class and not a stream, so stream code
''' must write System.IO.MemoryStream.
''' </summary>
Friend NotInheritable Class MemoryStream
    Protected Friend Shared ReadOnly uriDisposed As MemoryStream
End Class

Friend NotInheritable Class MenuItemHelper
    Protected Friend Shared ReadOnly uriDisposed As MenuItemHelper
End Class

Friend NotInheritable Class MenuItemService
    Protected Friend Shared ReadOnly uriDisposed As MenuItemService
End Class

Friend NotInheritable Class MenuItemTable
    Protected Friend Shared ReadOnly uriDisposed As MenuItemTable
End Class

Friend NotInheritable Class MenuManager
    Protected Friend Shared ReadOnly uriDisposed As MenuManager
End Class

Friend NotInheritable Class MenuQueue
    Friend Shared ReadOnly uriDisposed As MenuQueue
End Class

Friend NotInheritable Class MenuResolver
    Protected Friend Shared ReadOnly uriDisposed As MenuResolver
End Class

Friend NotInheritable Class MenuToken
    Protected Friend Shared ReadOnly uriDisposed As MenuToken
End Class

Friend NotInheritable Class MenuType
    Protected Friend Shared ReadOnly uriDisposed As MenuType
End Class

Friend NotInheritable Class MethodContext
    Friend Shared ReadOnly uriDisposed As MethodContext
End Class

Friend NotInheritable Class MethodDesigner
    Friend Shared ReadOnly uriDisposed As MethodDesigner
End Class

Friend NotInheritable Class MethodOptions
    Protected Friend Shared ReadOnly uriDisposed As MethodOptions
End Class

Friend NotInheritable Class MethodSet
    Friend Shared ReadOnly uriDisposed As MethodSet
End Class

Friend NotInheritable Class MethodSite
    Protected Friend Shared ReadOnly uriDisposed As MethodSite
End Class

Friend NotInheritable Class MethodTable
    Friend Shared ReadOnly uriDisposed As MethodTable
End Class

Friend NotInheritable Class NetworkAttribute
    Protected Friend Shared ReadOnly uriDisposed As NetworkAttribute
End Class

Friend NotInheritable Class NetworkConverter
    Protected Friend Shared ReadOnly uriDisposed As NetworkConverter
End Class

Friend NotInheritable Class NetworkDictionary
    Protected Friend Shared ReadOnly uriDisposed As NetworkDictionary
End Class

Friend NotInheritable Class NetworkLayout
    Protected Friend Shared ReadOnly uriDisposed As NetworkLayout
End Class

Friend NotInheritable Class NetworkProvider
    Friend Shared ReadOnly uriDisposed As NetworkProvider
End Class

Friend NotInheritable Class NetworkResolver
    Protected Friend Shared ReadOnly uriDisposed As NetworkResolver
End Class

Friend NotInheritable Class NetworkSerializer
    Protected Friend Shared ReadOnly uriDisposed As NetworkSerializer
End Class

Friend NotInheritable Class NetworkService
    Protected Friend Shared ReadOnly uriDisposed As NetworkService
End Class

''' <summary>
''' As declared here, an instance carries no instance fields, so each New Node() differs from
''' another only by reference identity. Two instances compare unequal with Is, and Equals, which
''' falls back to reference equality, returns False for them as well.
''' </summary>
Friend NotInheritable Class Node
    Protected Friend Shared ReadOnly uriDisposed As Node
End Class

Friend NotInheritable Class NodeDictionary
    Friend Shared ReadOnly uriDisposed As NodeDictionary
End Class

Friend NotInheritable Class NodeFactory
    Friend Shared ReadOnly uriDisposed As NodeFactory
End Class

Friend NotInheritable Class NodeInfo
    Friend Shared ReadOnly uriDisposed As NodeInfo
End Class

Friend NotInheritable Class NodeInvoker
    Protected Friend Shared ReadOnly uriDisposed As NodeInvoker
End Class

Friend NotInheritable Class NodeOptions
    Protected Friend Shared ReadOnly uriDisposed As NodeOptions
End Class

''' <summary>
''' Reflection finds this slot with GetType(NodeSerializer).GetField("uriDisposed",
''' BindingFlags.Static Or BindingFlags.NonPublic). Both Friend and Protected Friend fields count as
''' NonPublic for that search.
''' </summary>
Friend NotInheritable Class NodeSerializer
    Protected Friend Shared ReadOnly uriDisposed As NodeSerializer
End Class

Friend NotInheritable Class NodeService
    Protected Friend Shared ReadOnly uriDisposed As NodeService
End Class

''' <summary>
''' These types sit in no Namespace block, so they belong to the project's root namespace and are
''' reached by simple name from code in that namespace.
''' </summary>
Friend NotInheritable Class OptionsContext
    Protected Friend Shared ReadOnly uriDisposed As OptionsContext
End Class

Friend NotInheritable Class OptionsFactory
    Protected Friend Shared ReadOnly uriDisposed As OptionsFactory
End Class

Friend NotInheritable Class OptionsList
    Friend Shared ReadOnly uriDisposed As OptionsList
End Class

Friend NotInheritable Class OptionsManager
    Protected Friend Shared ReadOnly uriDisposed As OptionsManager
End Class

Friend NotInheritable Class OptionsProvider
    Protected Friend Shared ReadOnly uriDisposed As OptionsProvider
End Class

Friend NotInheritable Class OptionsResolver
    Protected Friend Shared ReadOnly uriDisposed As OptionsResolver
End Class

Friend NotInheritable Class OptionsScope
    Protected Friend Shared ReadOnly uriDisposed As OptionsScope
End Class

Friend NotInheritable Class OptionsService
    Protected Friend Shared ReadOnly uriDisposed As OptionsService
End Class
