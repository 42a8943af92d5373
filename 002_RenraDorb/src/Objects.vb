' Declares a long run of sealed, assembly-internal classes whose only declared members are one or
' two shared read-only fields typed as the class itself, plus one Integer enum and three public
' structures that group fields. None of the classes holds instance data or has methods, and none
' refers to another class. Each is therefore an independent type, and its shared field reads as
' Nothing unless an initializer or that class's own shared constructor assigns it. The structures
' are the only types here that carry per-value data: EditorLayout embeds arrays of FormHelper, and
' FunctionSet holds a list reference. Nothing here runs code, so no order of calls is required.
#Region "Relative Objects"

#Region "Switch"

''' <summary>
''' Being NotInheritable, the class cannot serve as a base. With no constructor declared it gets the
''' implicit public parameterless one, so New ContextToken() compiles but yields an object with no
''' instance state; all the type carries is its shared field.
''' </summary>
Friend NotInheritable Class ContextToken
    ''' <summary>
    ''' Protected Friend adds nothing beyond Friend here, because no class can derive from a
    ''' NotInheritable one, so the field is reachable from anywhere in the assembly and nowhere
    ''' outside it. Declared ReadOnly with no initializer, it can be assigned only in a Shared Sub
    ''' New of ContextToken. Absent that, ContextToken.pathHeader Is Nothing evaluates to True, and
    ''' dereferencing it throws NullReferenceException.
    ''' </summary>
    Protected Friend Shared ReadOnly pathHeader As ContextToken
End Class
''' <summary>
''' ContextQueue and ContextToken share only a name prefix. Neither field refers to the other class,
''' so changing one leaves the other untouched.
''' </summary>
Friend NotInheritable Class ContextQueue
    ''' <summary>
    ''' Plain Friend access gives the same reach in VB code as the Protected Friend fields elsewhere
    ''' here, so switching between the two modifiers on these sealed classes changes no caller that
    ''' names the field directly.
    ''' </summary>
    Friend Shared ReadOnly pathHeader As ContextQueue
End Class
''' <summary>
''' Grouping under the Switch and Relative Objects regions is editor folding only. Moving a class
''' out of a region changes neither its accessibility nor how its name resolves.
''' </summary>
Friend NotInheritable Class ConnectionQueue
    ''' <summary>
    ''' Each class has its own shared storage: ConnectionQueue.pathHeader and
    ''' ContextQueue.pathHeader are distinct fields, one per class in the running application, not
    ''' one slot shared across the file.
    ''' </summary>
    Protected Friend Shared ReadOnly pathHeader As ConnectionQueue
End Class
''' <summary>
''' Because the field's type is OptionsCollection itself, the only values it can hold are an
''' OptionsCollection instance or Nothing. Assigning an instance of any other class declared here is
''' a compile-time error under either Option Strict setting, since no conversion exists between
''' unrelated classes.
''' </summary>
Friend NotInheritable Class OptionsCollection
    Friend Shared ReadOnly pathHeader As OptionsCollection
End Class
#End Region
#End Region
#Region "Layer Objects"

#Region "Stable"


''' <summary>
''' ComponentInfo opens the Stable region nested inside Layer Objects. The nesting exists for
''' folding only, and the region name places no rule the compiler checks.
''' </summary>
Friend NotInheritable Class ComponentInfo
    ''' <summary>
    ''' Reading this field needs no instance. Code outside the class must qualify it as
    ''' ComponentInfo.pathHeader, while code inside ComponentInfo may write pathHeader alone.
    ''' </summary>
    Protected Friend Shared ReadOnly pathHeader As ComponentInfo
End Class

''' <summary>
''' Editor-suffixed classes such as MenuEditor and ActionEditor are separate sealed types with no
''' common base besides Object. Code cannot handle them through a shared type or interface.
''' </summary>
Friend NotInheritable Class MenuEditor
    Protected Friend Shared ReadOnly pathHeader As MenuEditor
End Class
Friend NotInheritable Class ActionEditor
    ''' <summary>
    ''' Through reflection this field reports IsFamilyOrAssembly, whereas a Friend-only field such
    ''' as ContextQueue.pathHeader reports IsAssembly. Reflective lookups that filter on those flags
    ''' therefore separate the two groups, even though VB code reaches both alike.
    ''' </summary>
    Protected Friend Shared ReadOnly pathHeader As ActionEditor
End Class

#End Region

#End Region


#Region "Unstable"
''' <summary>
''' The Unstable region sits outside Layer Objects, after both of its regions have closed.
''' ControlContext, OptionsAttribute and ContextFactory are the only declarations inside it.
''' </summary>
Friend NotInheritable Class ControlContext
    ''' <summary>
    ''' Passing this ReadOnly field ByRef outside a shared constructor hands the callee a temporary
    ''' copy. Whatever the callee stores is discarded, and ControlContext.pathHeader keeps its prior
    ''' value.
    ''' </summary>
    Friend Shared ReadOnly pathHeader As ControlContext
End Class

Friend NotInheritable Class OptionsAttribute
    ''' <summary>
    ''' TypeOf OptionsAttribute.pathHeader Is OptionsAttribute returns False while the field is
    ''' Nothing, because TypeOf tests the runtime object and a null reference has none.
    ''' </summary>
    Protected Friend Shared ReadOnly pathHeader As OptionsAttribute
End Class

''' <summary>
''' The enum is Integer-backed, so a ContextFactory variable that is never assigned holds 0, which
''' is pathHeader. Code testing for an unset value cannot tell it apart from an explicit pathHeader.
''' </summary>
Friend Enum ContextFactory As Integer
    ''' <summary>
    ''' These members share names with the shared fields on DiskCollection and MethodType, but each
    ''' lives in its own type's scope. ContextFactory.pathHeader is the constant 0, while
    ''' DiskCollection.pathHeader is a field, and an unqualified use inside a class resolves to that
    ''' class's own member.
    ''' </summary>
    pathHeader = 0
    ''' <summary>
    ''' CInt(ContextFactory.uriLength) gives 1. Converting any other Integer, say CType(2,
    ''' ContextFactory), compiles and runs without error, yielding a value that matches neither
    ''' name. [Enum].IsDefined(GetType(ContextFactory), 2) returns False, so it is the check that
    ''' tells such a value apart.
    ''' </summary>
    uriLength = 1
End Enum

#End Region

''' <summary>
''' From ActionCollection onward the classes lie outside every region, so collapsing the regions
''' above does not hide them. They follow the same shape: a sealed class with a single self-typed
''' shared field.
''' </summary>
Friend NotInheritable Class ActionCollection
    Friend Shared ReadOnly pathHeader As ActionCollection
End Class
Friend NotInheritable Class ActionFactory
    Friend Shared ReadOnly pathHeader As ActionFactory
End Class
Friend NotInheritable Class ActionOptions
    Friend Shared ReadOnly pathHeader As ActionOptions
End Class
''' <summary>
''' Each New ActionService() is a separate object compared by reference, so New ActionService() Is
''' New ActionService() is False. With no overrides, Equals and GetHashCode also follow reference
''' identity.
''' </summary>
Friend NotInheritable Class ActionService
    Protected Friend Shared ReadOnly pathHeader As ActionService
End Class
''' <summary>
''' Stack-suffixed classes such as ActionStack declare no storage beyond the shared reference. They
''' offer no push or pop, and the reference reads Nothing until the class assigns it.
''' </summary>
Friend NotInheritable Class ActionStack
    Protected Friend Shared ReadOnly pathHeader As ActionStack
End Class
Friend NotInheritable Class ActionStream
    Protected Friend Shared ReadOnly pathHeader As ActionStream
End Class
''' <summary>
''' The five Activator-prefixed classes starting here are unrelated types apart from the prefix.
''' None declares a member that touches another.
''' </summary>
Friend NotInheritable Class ActivatorContext
    Protected Friend Shared ReadOnly pathHeader As ActivatorContext
End Class
Friend NotInheritable Class ActivatorEditor
    Protected Friend Shared ReadOnly pathHeader As ActivatorEditor
End Class
Friend NotInheritable Class ActivatorFactory
    Protected Friend Shared ReadOnly pathHeader As ActivatorFactory
End Class
Friend NotInheritable Class ActivatorInvoker
    Protected Friend Shared ReadOnly pathHeader As ActivatorInvoker
End Class
Friend NotInheritable Class ActivatorProvider
    Friend Shared ReadOnly pathHeader As ActivatorProvider
End Class
Friend NotInheritable Class ActivityInfo
    Protected Friend Shared ReadOnly pathHeader As ActivityInfo
End Class
Friend NotInheritable Class ActivityLoader
    Protected Friend Shared ReadOnly pathHeader As ActivityLoader
End Class
Friend NotInheritable Class ActivityScope
    Protected Friend Shared ReadOnly pathHeader As ActivityScope
End Class
Friend NotInheritable Class ActivitySerializer
    Protected Friend Shared ReadOnly pathHeader As ActivitySerializer
End Class
Friend NotInheritable Class ActivitySet
    Protected Friend Shared ReadOnly pathHeader As ActivitySet
End Class
Friend NotInheritable Class AddinAttribute
    Protected Friend Shared ReadOnly pathHeader As AddinAttribute
End Class
Friend NotInheritable Class AddinConverter
    Protected Friend Shared ReadOnly pathHeader As AddinConverter
End Class
Friend NotInheritable Class AddinDictionary
    Friend Shared ReadOnly pathHeader As AddinDictionary
End Class
Friend NotInheritable Class AddinEditor
    Friend Shared ReadOnly pathHeader As AddinEditor
End Class
Friend NotInheritable Class AddinInvoker
    Protected Friend Shared ReadOnly pathHeader As AddinInvoker
End Class
Friend NotInheritable Class AddinToken
    Protected Friend Shared ReadOnly pathHeader As AddinToken
End Class
Friend NotInheritable Class AspectCollection
    Friend Shared ReadOnly pathHeader As AspectCollection
End Class
Friend NotInheritable Class AspectInfo
    Friend Shared ReadOnly pathHeader As AspectInfo
End Class
Friend NotInheritable Class AspectLoader
    Protected Friend Shared ReadOnly pathHeader As AspectLoader
End Class
Friend NotInheritable Class AspectProvider
    Friend Shared ReadOnly pathHeader As AspectProvider
End Class
Friend NotInheritable Class AspectScope
    Friend Shared ReadOnly pathHeader As AspectScope
End Class
Friend NotInheritable Class AspectSite
    Protected Friend Shared ReadOnly pathHeader As AspectSite
End Class
Friend NotInheritable Class AspectTable
    Protected Friend Shared ReadOnly pathHeader As AspectTable
End Class
''' <summary>
''' AssemblyInfo here is an ordinary sealed class. It declares no assembly-level attributes and
''' holds only its shared field.
''' </summary>
Friend NotInheritable Class AssemblyInfo
    Protected Friend Shared ReadOnly pathHeader As AssemblyInfo
End Class
Friend NotInheritable Class AssemblyList
    Friend Shared ReadOnly pathHeader As AssemblyList
End Class
Friend NotInheritable Class AssemblyStack
    Protected Friend Shared ReadOnly pathHeader As AssemblyStack
End Class
Friend NotInheritable Class AssistantConverter
    Protected Friend Shared ReadOnly pathHeader As AssistantConverter
End Class
Friend NotInheritable Class AssistantInfo
    Protected Friend Shared ReadOnly pathHeader As AssistantInfo
End Class
Friend NotInheritable Class AssistantLoader
    Friend Shared ReadOnly pathHeader As AssistantLoader
End Class
Friend NotInheritable Class AssistantSite
    Protected Friend Shared ReadOnly pathHeader As AssistantSite
End Class
Friend NotInheritable Class BitmapSerializer
    Friend Shared ReadOnly pathHeader As BitmapSerializer
End Class
Friend NotInheritable Class BitmapToken
    Protected Friend Shared ReadOnly pathHeader As BitmapToken
End Class
Friend NotInheritable Class BookmarkDesigner
    Friend Shared ReadOnly pathHeader As BookmarkDesigner
End Class
Friend NotInheritable Class BookmarkEditor
    Friend Shared ReadOnly pathHeader As BookmarkEditor
End Class
Friend NotInheritable Class BookmarkSerializer
    Protected Friend Shared ReadOnly pathHeader As BookmarkSerializer
End Class
''' <summary>
''' The single-word class Builder is distinct from BuilderConverter, BuilderInfo and BuilderSet.
''' None of the four references another, and each pathHeader is typed to its own class.
''' </summary>
Friend NotInheritable Class Builder
    Friend Shared ReadOnly pathHeader As Builder
End Class
Friend NotInheritable Class BuilderConverter
    Protected Friend Shared ReadOnly pathHeader As BuilderConverter
End Class
Friend NotInheritable Class BuilderInfo
    Protected Friend Shared ReadOnly pathHeader As BuilderInfo
End Class
Friend NotInheritable Class BuilderSet
    Protected Friend Shared ReadOnly pathHeader As BuilderSet
End Class
Friend NotInheritable Class ClientLayout
    Friend Shared ReadOnly pathHeader As ClientLayout
End Class
Friend NotInheritable Class ClientLoader
    Friend Shared ReadOnly pathHeader As ClientLoader
End Class
Friend NotInheritable Class ClientSerializer
    Protected Friend Shared ReadOnly pathHeader As ClientSerializer
End Class
Friend NotInheritable Class ClientStack
    Protected Friend Shared ReadOnly pathHeader As ClientStack
End Class
Friend NotInheritable Class ClientTable
    Protected Friend Shared ReadOnly pathHeader As ClientTable
End Class
Friend NotInheritable Class CommandSet
    Protected Friend Shared ReadOnly pathHeader As CommandSet
End Class
Friend NotInheritable Class CommandStream
    Protected Friend Shared ReadOnly pathHeader As CommandStream
End Class
Friend NotInheritable Class CommandTable
    Protected Friend Shared ReadOnly pathHeader As CommandTable
End Class
''' <summary>
''' Code in the same namespace that writes CommandType unqualified gets this class, not
''' System.Data.CommandType. VB resolves names in the enclosing namespace before imported ones, so
''' reaching the framework enum takes a qualified name or an import alias.
''' </summary>
Friend NotInheritable Class CommandType
    Friend Shared ReadOnly pathHeader As CommandType
End Class
Friend NotInheritable Class ComponentAttribute
    Friend Shared ReadOnly pathHeader As ComponentAttribute
End Class
''' <summary>
''' Unqualified ComponentEventArgs in this namespace binds to this class ahead of
''' System.ComponentModel.Design.ComponentEventArgs, for the same resolution-order reason. Event
''' handlers that need the framework type must qualify it.
''' </summary>
Friend NotInheritable Class ComponentEventArgs
    Protected Friend Shared ReadOnly pathHeader As ComponentEventArgs
End Class
Friend NotInheritable Class ComponentLayout
    Protected Friend Shared ReadOnly pathHeader As ComponentLayout
End Class
Friend NotInheritable Class ComponentSite
    Friend Shared ReadOnly pathHeader As ComponentSite
End Class
Friend NotInheritable Class ComponentStream
    Protected Friend Shared ReadOnly pathHeader As ComponentStream
End Class
Friend NotInheritable Class ComponentToken
    Protected Friend Shared ReadOnly pathHeader As ComponentToken
End Class
''' <summary>
''' Reading Condition.pathHeader from several threads needs no lock. A ReadOnly shared field can
''' change only during type initialization, which the runtime completes before any other thread
''' observes the type.
''' </summary>
Friend NotInheritable Class Condition
    Protected Friend Shared ReadOnly pathHeader As Condition
End Class
Friend NotInheritable Class ConditionDictionary
    Protected Friend Shared ReadOnly pathHeader As ConditionDictionary
End Class
Friend NotInheritable Class ConditionEditor
    Protected Friend Shared ReadOnly pathHeader As ConditionEditor
End Class
Friend NotInheritable Class ConditionProvider
    Protected Friend Shared ReadOnly pathHeader As ConditionProvider
End Class
Friend NotInheritable Class ConditionSerializer
    Friend Shared ReadOnly pathHeader As ConditionSerializer
End Class
Friend NotInheritable Class ConditionStack
    Protected Friend Shared ReadOnly pathHeader As ConditionStack
End Class
Friend NotInheritable Class ConditionType
    Friend Shared ReadOnly pathHeader As ConditionType
End Class
Friend NotInheritable Class ConfigEventArgs
    Protected Friend Shared ReadOnly pathHeader As ConfigEventArgs
End Class
Friend NotInheritable Class ConfigInvoker
    Friend Shared ReadOnly pathHeader As ConfigInvoker
End Class
Friend NotInheritable Class ConfigQueue
    Friend Shared ReadOnly pathHeader As ConfigQueue
End Class
Friend NotInheritable Class ConfigResolver
    Friend Shared ReadOnly pathHeader As ConfigResolver
End Class
Friend NotInheritable Class ConfigToken
    Protected Friend Shared ReadOnly pathHeader As ConfigToken
End Class
Friend NotInheritable Class ConfigType
    Friend Shared ReadOnly pathHeader As ConfigType
End Class
Friend NotInheritable Class ConnectionDictionary
    Protected Friend Shared ReadOnly pathHeader As ConnectionDictionary
End Class
Friend NotInheritable Class ConnectionOptions
    Protected Friend Shared ReadOnly pathHeader As ConnectionOptions
End Class
Friend NotInheritable Class ConnectionService
    Protected Friend Shared ReadOnly pathHeader As ConnectionService
End Class
Friend NotInheritable Class ConnectionSettings
    Protected Friend Shared ReadOnly pathHeader As ConnectionSettings
End Class
Friend NotInheritable Class ConnectionToken
    Protected Friend Shared ReadOnly pathHeader As ConnectionToken
End Class
Friend NotInheritable Class Context
    Protected Friend Shared ReadOnly pathHeader As Context
End Class
Friend NotInheritable Class ContextCollection
    Friend Shared ReadOnly pathHeader As ContextCollection
End Class
Friend NotInheritable Class ContextDesigner
    Protected Friend Shared ReadOnly pathHeader As ContextDesigner
End Class
Friend NotInheritable Class ContextService
    Protected Friend Shared ReadOnly pathHeader As ContextService
End Class
Friend NotInheritable Class ControlConverter
    Protected Friend Shared ReadOnly pathHeader As ControlConverter
End Class
Friend NotInheritable Class ControlInfo
    Protected Friend Shared ReadOnly pathHeader As ControlInfo
End Class
Friend NotInheritable Class ControlLoader
    Protected Friend Shared ReadOnly pathHeader As ControlLoader
End Class
Friend NotInheritable Class ControlResolver
    Friend Shared ReadOnly pathHeader As ControlResolver
End Class
Friend NotInheritable Class ControlSerializer
    Protected Friend Shared ReadOnly pathHeader As ControlSerializer
End Class
Friend NotInheritable Class ControlTable
    Protected Friend Shared ReadOnly pathHeader As ControlTable
End Class
''' <summary>
''' GetType(Database).IsSealed returns True, as it does for each class declared here.
''' </summary>
Friend NotInheritable Class Database
    Protected Friend Shared ReadOnly pathHeader As Database
End Class
Friend NotInheritable Class DatabaseCollection
    Friend Shared ReadOnly pathHeader As DatabaseCollection
End Class
Friend NotInheritable Class DatabaseDesigner
    Protected Friend Shared ReadOnly pathHeader As DatabaseDesigner
End Class
Friend NotInheritable Class DatabaseInfo
    Protected Friend Shared ReadOnly pathHeader As DatabaseInfo
End Class
Friend NotInheritable Class DatabaseLoader
    Protected Friend Shared ReadOnly pathHeader As DatabaseLoader
End Class
Friend NotInheritable Class DatabaseQueue
    Protected Friend Shared ReadOnly pathHeader As DatabaseQueue
End Class
Friend NotInheritable Class DatabaseSerializer
    Protected Friend Shared ReadOnly pathHeader As DatabaseSerializer
End Class
Friend NotInheritable Class DatabaseService
    Friend Shared ReadOnly pathHeader As DatabaseService
End Class
Friend NotInheritable Class DatabaseSettings
    Friend Shared ReadOnly pathHeader As DatabaseSettings
End Class
Friend NotInheritable Class DatabaseSite
    Protected Friend Shared ReadOnly pathHeader As DatabaseSite
End Class
Friend NotInheritable Class DatabaseTable
    Friend Shared ReadOnly pathHeader As DatabaseTable
End Class
Friend NotInheritable Class DeploymentEventArgs
    Friend Shared ReadOnly pathHeader As DeploymentEventArgs
End Class
Friend NotInheritable Class DeploymentInfo
    Protected Friend Shared ReadOnly pathHeader As DeploymentInfo
End Class
Friend NotInheritable Class DeploymentManager
    Friend Shared ReadOnly pathHeader As DeploymentManager
End Class
Friend NotInheritable Class DeploymentSite
    Friend Shared ReadOnly pathHeader As DeploymentSite
End Class
Friend NotInheritable Class DeploymentTable
    Friend Shared ReadOnly pathHeader As DeploymentTable
End Class
Friend NotInheritable Class DeviceContext
    Protected Friend Shared ReadOnly pathHeader As DeviceContext
End Class
Friend NotInheritable Class DeviceDictionary
    Protected Friend Shared ReadOnly pathHeader As DeviceDictionary
End Class
Friend NotInheritable Class DeviceEditor
    Friend Shared ReadOnly pathHeader As DeviceEditor
End Class
Friend NotInheritable Class DeviceInfo
    Protected Friend Shared ReadOnly pathHeader As DeviceInfo
End Class
Friend NotInheritable Class DeviceManager
    Protected Friend Shared ReadOnly pathHeader As DeviceManager
End Class
Friend NotInheritable Class DeviceOptions
    Friend Shared ReadOnly pathHeader As DeviceOptions
End Class
Friend NotInheritable Class DeviceResolver
    Protected Friend Shared ReadOnly pathHeader As DeviceResolver
End Class
Friend NotInheritable Class DeviceService
    Friend Shared ReadOnly pathHeader As DeviceService
End Class
Friend NotInheritable Class DeviceStream
    Friend Shared ReadOnly pathHeader As DeviceStream
End Class
Friend NotInheritable Class DialogDictionary
    Friend Shared ReadOnly pathHeader As DialogDictionary
End Class
Friend NotInheritable Class DialogEventArgs
    Protected Friend Shared ReadOnly pathHeader As DialogEventArgs
End Class
Friend NotInheritable Class DialogList
    Protected Friend Shared ReadOnly pathHeader As DialogList
End Class
Friend NotInheritable Class DialogResolver
    Protected Friend Shared ReadOnly pathHeader As DialogResolver
End Class
Friend NotInheritable Class DialogSettings
    Protected Friend Shared ReadOnly pathHeader As DialogSettings
End Class
Friend NotInheritable Class DialogSite
    Protected Friend Shared ReadOnly pathHeader As DialogSite
End Class
Friend NotInheritable Class DirectoryCollection
    Protected Friend Shared ReadOnly pathHeader As DirectoryCollection
End Class
Friend NotInheritable Class DirectoryFactory
    Friend Shared ReadOnly pathHeader As DirectoryFactory
End Class
Friend NotInheritable Class DirectoryOptions
    Protected Friend Shared ReadOnly pathHeader As DirectoryOptions
End Class
Friend NotInheritable Class DirectoryStack
    Friend Shared ReadOnly pathHeader As DirectoryStack
End Class
Friend NotInheritable Class DirectoryTable
    Protected Friend Shared ReadOnly pathHeader As DirectoryTable
End Class
''' <summary>
''' DiskCollection is one of two classes here with a second shared field. Both fields are typed as
''' DiskCollection, so they may reference different instances or the same one, and each reads
''' Nothing until assigned.
''' </summary>
Friend NotInheritable Class DiskCollection
    Friend Shared ReadOnly pathHeader As DiskCollection
    ''' <summary>
    ''' The two fields differ in access modifier only. Since the class is sealed, both are reachable
    ''' from the whole assembly and from no other.
    ''' </summary>
    Protected Friend Shared ReadOnly uriLength As DiskCollection
End Class
Friend NotInheritable Class DiskScope
    Protected Friend Shared ReadOnly pathHeader As DiskScope
End Class
Friend NotInheritable Class DiskSettings
    Friend Shared ReadOnly pathHeader As DiskSettings
End Class
Friend NotInheritable Class DiskStack
    Protected Friend Shared ReadOnly pathHeader As DiskStack
End Class
Friend NotInheritable Class DockingPaneCollection
    Protected Friend Shared ReadOnly pathHeader As DockingPaneCollection
End Class
Friend NotInheritable Class DockingPaneContext
    Friend Shared ReadOnly pathHeader As DockingPaneContext
End Class
Friend NotInheritable Class DockingPaneConverter
    Protected Friend Shared ReadOnly pathHeader As DockingPaneConverter
End Class
Friend NotInheritable Class DockingPaneDesigner
    Protected Friend Shared ReadOnly pathHeader As DockingPaneDesigner
End Class
Friend NotInheritable Class DockingPaneEditor
    Protected Friend Shared ReadOnly pathHeader As DockingPaneEditor
End Class
Friend NotInheritable Class DockingPaneProvider
    Protected Friend Shared ReadOnly pathHeader As DockingPaneProvider
End Class
Friend NotInheritable Class DockingPaneScope
    Protected Friend Shared ReadOnly pathHeader As DockingPaneScope
End Class
Friend NotInheritable Class DockingPaneSet
    Protected Friend Shared ReadOnly pathHeader As DockingPaneSet
End Class
Friend NotInheritable Class DomainContext
    Protected Friend Shared ReadOnly pathHeader As DomainContext
End Class
Friend NotInheritable Class DomainDesigner
    Friend Shared ReadOnly pathHeader As DomainDesigner
End Class
Friend NotInheritable Class DomainLayout
    Protected Friend Shared ReadOnly pathHeader As DomainLayout
End Class
Friend NotInheritable Class DomainOptions
    Friend Shared ReadOnly pathHeader As DomainOptions
End Class
Friend NotInheritable Class DomainScope
    Protected Friend Shared ReadOnly pathHeader As DomainScope
End Class
Friend NotInheritable Class DomainSet
    Friend Shared ReadOnly pathHeader As DomainSet
End Class
Friend NotInheritable Class DomainTable
    Friend Shared ReadOnly pathHeader As DomainTable
End Class
Friend NotInheritable Class DriveConverter
    Friend Shared ReadOnly pathHeader As DriveConverter
End Class
Friend NotInheritable Class DriveFactory
    Friend Shared ReadOnly pathHeader As DriveFactory
End Class
Friend NotInheritable Class DriveLoader
    Protected Friend Shared ReadOnly pathHeader As DriveLoader
End Class
Friend NotInheritable Class DriveManager
    Friend Shared ReadOnly pathHeader As DriveManager
End Class
Friend NotInheritable Class DriveOptions
    Protected Friend Shared ReadOnly pathHeader As DriveOptions
End Class
Friend NotInheritable Class DriveProvider
    Friend Shared ReadOnly pathHeader As DriveProvider
End Class
Friend NotInheritable Class DriveStream
    Protected Friend Shared ReadOnly pathHeader As DriveStream
End Class
Friend NotInheritable Class DriveTable
    Friend Shared ReadOnly pathHeader As DriveTable
End Class
''' <summary>
''' Unqualified EditorAttribute in this namespace binds to this class rather than
''' System.ComponentModel.EditorAttribute, because names in the enclosing namespace win over
''' imported ones.
''' </summary>
Friend NotInheritable Class EditorAttribute
    Friend Shared ReadOnly pathHeader As EditorAttribute
End Class
Friend NotInheritable Class EditorDesigner
    Friend Shared ReadOnly pathHeader As EditorDesigner
End Class
''' <summary>
''' Unlike the classes, this is a value type: Dim x As EditorLayout already holds a usable value
''' with every field Nothing, and no New is needed. Assignment copies the four fields as a unit.
''' </summary>
Public Structure EditorLayout
    ''' <summary>
    ''' This pathHeader is an instance String, not a shared field, so every EditorLayout value
    ''' carries its own. It starts as Nothing, so Len(x.pathHeader) returns 0, yet
    ''' x.pathHeader.Length throws NullReferenceException.
    ''' </summary>
    Public pathHeader As String
    Public eb As Object
    ''' <summary>
    ''' Array fields start as Nothing and must be assigned or ReDim'd before indexing. Copying an
    ''' EditorLayout copies the array references, not the elements, so after b = a a write through
    ''' b.ed(0).pathHeader is read back through a.ed(0).pathHeader.
    ''' </summary>
    Public ec As ReferenceSet()
    Public ed As FormHelper()
End Structure
Friend NotInheritable Class EditorOptions
    Protected Friend Shared ReadOnly pathHeader As EditorOptions
End Class
Friend NotInheritable Class EditorQueue
    Protected Friend Shared ReadOnly pathHeader As EditorQueue
End Class
Friend NotInheritable Class EditorStack
    Friend Shared ReadOnly pathHeader As EditorStack
End Class
Friend NotInheritable Class EditorTable
    Friend Shared ReadOnly pathHeader As EditorTable
End Class
Friend NotInheritable Class Emulator
    Friend Shared ReadOnly pathHeader As Emulator
End Class
Friend NotInheritable Class EmulatorCollection
    Protected Friend Shared ReadOnly pathHeader As EmulatorCollection
End Class
Friend NotInheritable Class EmulatorEventArgs
    Protected Friend Shared ReadOnly pathHeader As EmulatorEventArgs
End Class
Friend NotInheritable Class EmulatorFactory
    Protected Friend Shared ReadOnly pathHeader As EmulatorFactory
End Class
Friend NotInheritable Class EmulatorInvoker
    Protected Friend Shared ReadOnly pathHeader As EmulatorInvoker
End Class
Friend NotInheritable Class EmulatorManager
    Protected Friend Shared ReadOnly pathHeader As EmulatorManager
End Class
Friend NotInheritable Class EmulatorScope
    Friend Shared ReadOnly pathHeader As EmulatorScope
End Class
Friend NotInheritable Class EmulatorSettings
    Protected Friend Shared ReadOnly pathHeader As EmulatorSettings
End Class
Friend NotInheritable Class FileConverter
    Friend Shared ReadOnly pathHeader As FileConverter
End Class
Friend NotInheritable Class FileDesigner
    Friend Shared ReadOnly pathHeader As FileDesigner
End Class
Friend NotInheritable Class FileInvoker
    Friend Shared ReadOnly pathHeader As FileInvoker
End Class
Friend NotInheritable Class FileLayout
    Protected Friend Shared ReadOnly pathHeader As FileLayout
End Class
''' <summary>
''' Unqualified FileOptions in this namespace means this class, not System.IO.FileOptions.
''' File-opening calls that need the framework enum must qualify it.
''' </summary>
Friend NotInheritable Class FileOptions
    Protected Friend Shared ReadOnly pathHeader As FileOptions
End Class
Friend NotInheritable Class FileProvider
    Friend Shared ReadOnly pathHeader As FileProvider
End Class
Friend NotInheritable Class FileSettings
    Friend Shared ReadOnly pathHeader As FileSettings
End Class
''' <summary>
''' Unqualified Form resolves to this class ahead of System.Windows.Forms.Form for code in the same
''' namespace. Windows Forms code there must qualify the framework type.
''' </summary>
Friend NotInheritable Class Form
    Protected Friend Shared ReadOnly pathHeader As Form
End Class
''' <summary>
''' All ten fields are Object, so a value type stored in one is boxed, and reading it back needs a
''' conversion. Storing the Integer 5 and then calling DirectCast(h.uriLength, Long) throws
''' InvalidCastException, while CLng(h.uriLength) returns 5.
''' </summary>
Public Structure FormHelper
    Public pathHeader As Object
    Public uriLength As Object
    Public messageEnabled As Object
    Public line As Object
    Public lockSet As Object
    Public urlID As Object
    Public nodeHandle As Object
    Public propStore As Object
    Public cancelCache As Object
    ''' <summary>
    ''' The = operator is not defined for this structure, so comparing two values that way fails to
    ''' compile. Equals compares field by field using each field's own Equals, so a boxed Integer 1
    ''' in one value and a boxed Long 1 in the same field of another make them unequal.
    ''' </summary>
    Public userDataID As Object
End Structure
Friend NotInheritable Class FormInfo
    Friend Shared ReadOnly pathHeader As FormInfo
End Class
Friend NotInheritable Class FormLayout
    Friend Shared ReadOnly pathHeader As FormLayout
End Class
Friend NotInheritable Class FormOptions
    Protected Friend Shared ReadOnly pathHeader As FormOptions
End Class
Friend NotInheritable Class FormProvider
    Protected Friend Shared ReadOnly pathHeader As FormProvider
End Class
Friend NotInheritable Class FormResolver
    Protected Friend Shared ReadOnly pathHeader As FormResolver
End Class
Friend NotInheritable Class FormSettings
    Protected Friend Shared ReadOnly pathHeader As FormSettings
End Class
Friend NotInheritable Class FormToken
    Protected Friend Shared ReadOnly pathHeader As FormToken
End Class
Friend NotInheritable Class FunctionHelper
    Protected Friend Shared ReadOnly pathHeader As FunctionHelper
End Class
Friend NotInheritable Class FunctionList
    Protected Friend Shared ReadOnly pathHeader As FunctionList
End Class
Friend NotInheritable Class FunctionResolver
    Protected Friend Shared ReadOnly pathHeader As FunctionResolver
End Class
''' <summary>
''' In a fresh FunctionSet the list field is Nothing, so calling Add throws until a New List(Of
''' AspectContext) is assigned. Copying a FunctionSet copies only the list reference, so items added
''' through one copy appear in the other.
''' </summary>
Public Structure FunctionSet
    Public pathHeader As List(Of AspectContext)
    Public ak As Object
    Public al As String
End Structure
Friend NotInheritable Class FunctionSettings
    Protected Friend Shared ReadOnly pathHeader As FunctionSettings
End Class
Friend NotInheritable Class FunctionStream
    Protected Friend Shared ReadOnly pathHeader As FunctionStream
End Class
Friend NotInheritable Class FunctionToken
    Friend Shared ReadOnly pathHeader As FunctionToken
End Class
Friend NotInheritable Class Group
    Protected Friend Shared ReadOnly pathHeader As Group
End Class
Friend NotInheritable Class GroupAttribute
    Friend Shared ReadOnly pathHeader As GroupAttribute
End Class
Friend NotInheritable Class GroupDictionary
    Friend Shared ReadOnly pathHeader As GroupDictionary
End Class
Friend NotInheritable Class GroupHelper
    Protected Friend Shared ReadOnly pathHeader As GroupHelper
End Class
Friend NotInheritable Class GroupLoader
    Protected Friend Shared ReadOnly pathHeader As GroupLoader
End Class
Friend NotInheritable Class GroupService
    Protected Friend Shared ReadOnly pathHeader As GroupService
End Class
Friend NotInheritable Class GroupSite
    Friend Shared ReadOnly pathHeader As GroupSite
End Class
Friend NotInheritable Class GroupTable
    Friend Shared ReadOnly pathHeader As GroupTable
End Class
''' <summary>
''' Unqualified Icon in this namespace binds to this class before System.Drawing.Icon. Drawing code
''' there must qualify the framework type.
''' </summary>
Friend NotInheritable Class Icon
    Friend Shared ReadOnly pathHeader As Icon
End Class
Friend NotInheritable Class IconContext
    Friend Shared ReadOnly pathHeader As IconContext
End Class
Friend NotInheritable Class IconConverter
    Friend Shared ReadOnly pathHeader As IconConverter
End Class
Friend NotInheritable Class IconList
    Friend Shared ReadOnly pathHeader As IconList
End Class
Friend NotInheritable Class IconManager
    Friend Shared ReadOnly pathHeader As IconManager
End Class
Friend NotInheritable Class IconService
    Protected Friend Shared ReadOnly pathHeader As IconService
End Class
Friend NotInheritable Class IconStack
    Friend Shared ReadOnly pathHeader As IconStack
End Class
Friend NotInheritable Class IconType
    Protected Friend Shared ReadOnly pathHeader As IconType
End Class
Friend NotInheritable Class ImageDesigner
    Friend Shared ReadOnly pathHeader As ImageDesigner
End Class
Friend NotInheritable Class ImageDictionary
    Protected Friend Shared ReadOnly pathHeader As ImageDictionary
End Class
Friend NotInheritable Class ImageFactory
    Protected Friend Shared ReadOnly pathHeader As ImageFactory
End Class
Friend NotInheritable Class ImageHelper
    Friend Shared ReadOnly pathHeader As ImageHelper
End Class
Friend NotInheritable Class ImageSite
    Protected Friend Shared ReadOnly pathHeader As ImageSite
End Class
Friend NotInheritable Class ImageTable
    Protected Friend Shared ReadOnly pathHeader As ImageTable
End Class
Friend NotInheritable Class ImageType
    Protected Friend Shared ReadOnly pathHeader As ImageType
End Class
Friend NotInheritable Class LineConverter
    Protected Friend Shared ReadOnly pathHeader As LineConverter
End Class
Friend NotInheritable Class LineDictionary
    Friend Shared ReadOnly pathHeader As LineDictionary
End Class
Friend NotInheritable Class LineFactory
    Protected Friend Shared ReadOnly pathHeader As LineFactory
End Class
Friend NotInheritable Class LineHelper
    Protected Friend Shared ReadOnly pathHeader As LineHelper
End Class
Friend NotInheritable Class LineManager
    Protected Friend Shared ReadOnly pathHeader As LineManager
End Class
Friend NotInheritable Class LineScope
    Friend Shared ReadOnly pathHeader As LineScope
End Class
Friend NotInheritable Class LineSet
    Friend Shared ReadOnly pathHeader As LineSet
End Class
Friend NotInheritable Class LineSite
    Friend Shared ReadOnly pathHeader As LineSite
End Class
Friend NotInheritable Class MemoryConverter
    Protected Friend Shared ReadOnly pathHeader As MemoryConverter
End Class
Friend NotInheritable Class MemoryInfo
    Protected Friend Shared ReadOnly pathHeader As MemoryInfo
End Class
Friend NotInheritable Class MemoryLayout
    Protected Friend Shared ReadOnly pathHeader As MemoryLayout
End Class
Friend NotInheritable Class MemoryLoader
    Protected Friend Shared ReadOnly pathHeader As MemoryLoader
End Class
Friend NotInheritable Class MemoryManager
    Protected Friend Shared ReadOnly pathHeader As MemoryManager
End Class
Friend NotInheritable Class MemorySite
    Protected Friend Shared ReadOnly pathHeader As MemorySite
End Class
Friend NotInheritable Class MemoryToken
    Protected Friend Shared ReadOnly pathHeader As MemoryToken
End Class
Friend NotInheritable Class MenuAttribute
    Friend Shared ReadOnly pathHeader As MenuAttribute
End Class
Friend NotInheritable Class MenuCollection
    Friend Shared ReadOnly pathHeader As MenuCollection
End Class
Friend NotInheritable Class MenuContext
    Protected Friend Shared ReadOnly pathHeader As MenuContext
End Class
Friend NotInheritable Class MenuEventArgs
    Protected Friend Shared ReadOnly pathHeader As MenuEventArgs
End Class
Friend NotInheritable Class MenuItemDesigner
    Protected Friend Shared ReadOnly pathHeader As MenuItemDesigner
End Class
Friend NotInheritable Class MenuItemLayout
    Friend Shared ReadOnly pathHeader As MenuItemLayout
End Class
Friend NotInheritable Class MenuItemOptions
    Friend Shared ReadOnly pathHeader As MenuItemOptions
End Class
Friend NotInheritable Class MenuItemSerializer
    Friend Shared ReadOnly pathHeader As MenuItemSerializer
End Class
Friend NotInheritable Class MenuItemSet
    Friend Shared ReadOnly pathHeader As MenuItemSet
End Class
Friend NotInheritable Class MenuItemToken
    Protected Friend Shared ReadOnly pathHeader As MenuItemToken
End Class
Friend NotInheritable Class MenuOptions
    Protected Friend Shared ReadOnly pathHeader As MenuOptions
End Class
Friend NotInheritable Class MenuProvider
    Protected Friend Shared ReadOnly pathHeader As MenuProvider
End Class
Friend NotInheritable Class MenuScope
    Protected Friend Shared ReadOnly pathHeader As MenuScope
End Class
Friend NotInheritable Class MenuSerializer
    Protected Friend Shared ReadOnly pathHeader As MenuSerializer
End Class
Friend NotInheritable Class MethodContext
    Protected Friend Shared ReadOnly pathHeader As MethodContext
End Class
Friend NotInheritable Class MethodConverter
    Protected Friend Shared ReadOnly pathHeader As MethodConverter
End Class
Friend NotInheritable Class MethodDesigner
    Protected Friend Shared ReadOnly pathHeader As MethodDesigner
End Class
Friend NotInheritable Class MethodDictionary
    Protected Friend Shared ReadOnly pathHeader As MethodDictionary
End Class
''' <summary>
''' Unqualified MethodInfo here names this class, not System.Reflection.MethodInfo. Reflection code
''' in the same namespace must qualify the framework type, or the result of GetMethod will not
''' convert to it.
''' </summary>
Friend NotInheritable Class MethodInfo
    Protected Friend Shared ReadOnly pathHeader As MethodInfo
End Class
Friend NotInheritable Class MethodProvider
    Friend Shared ReadOnly pathHeader As MethodProvider
End Class
Friend NotInheritable Class MethodScope
    Friend Shared ReadOnly pathHeader As MethodScope
End Class
Friend NotInheritable Class MethodService
    Protected Friend Shared ReadOnly pathHeader As MethodService
End Class
Friend NotInheritable Class MethodSettings
    Protected Friend Shared ReadOnly pathHeader As MethodSettings
End Class
Friend NotInheritable Class MethodSite
    Protected Friend Shared ReadOnly pathHeader As MethodSite
End Class
''' <summary>
''' MethodType is the other class with two shared fields. Both are self-typed and start as Nothing,
''' and like DiskCollection's they differ only in access modifier, which gives no practical
''' difference in reach on a sealed class.
''' </summary>
Friend NotInheritable Class MethodType
    Friend Shared ReadOnly pathHeader As MethodType
    Protected Friend Shared ReadOnly uriLength As MethodType
End Class
Friend NotInheritable Class NetworkConverter
    Protected Friend Shared ReadOnly pathHeader As NetworkConverter
End Class
Friend NotInheritable Class NetworkEventArgs
    Protected Friend Shared ReadOnly pathHeader As NetworkEventArgs
End Class
Friend NotInheritable Class NetworkLoader
    Protected Friend Shared ReadOnly pathHeader As NetworkLoader
End Class
Friend NotInheritable Class NetworkType
    Protected Friend Shared ReadOnly pathHeader As NetworkType
End Class
Friend NotInheritable Class NodeResolver
    Protected Friend Shared ReadOnly pathHeader As NodeResolver
End Class
Friend NotInheritable Class NodeSerializer
    Protected Friend Shared ReadOnly pathHeader As NodeSerializer
End Class
Friend NotInheritable Class NodeSite
    Friend Shared ReadOnly pathHeader As NodeSite
End Class
Friend NotInheritable Class OptionsInvoker
    Protected Friend Shared ReadOnly pathHeader As OptionsInvoker
End Class
Friend NotInheritable Class OptionsList
    Protected Friend Shared ReadOnly pathHeader As OptionsList
End Class
Friend NotInheritable Class OptionsQueue
    Friend Shared ReadOnly pathHeader As OptionsQueue
End Class
Friend NotInheritable Class OptionsToken
    Protected Friend Shared ReadOnly pathHeader As OptionsToken
End Class
Friend NotInheritable Class OutlineDictionary
    Protected Friend Shared ReadOnly pathHeader As OutlineDictionary
End Class
Friend NotInheritable Class OutlineFactory
    Friend Shared ReadOnly pathHeader As OutlineFactory
End Class
Friend NotInheritable Class OutlineInfo
    Protected Friend Shared ReadOnly pathHeader As OutlineInfo
End Class
Friend NotInheritable Class OutlineLayout
    Protected Friend Shared ReadOnly pathHeader As OutlineLayout
End Class
Friend NotInheritable Class OutlineScope
    Protected Friend Shared ReadOnly pathHeader As OutlineScope
End Class
Friend NotInheritable Class OutlineService
    Protected Friend Shared ReadOnly pathHeader As OutlineService
End Class
Friend NotInheritable Class OutlineSet
    Protected Friend Shared ReadOnly pathHeader As OutlineSet
End Class
Friend NotInheritable Class OutlineToken
    Protected Friend Shared ReadOnly pathHeader As OutlineToken
End Class
Friend NotInheritable Class OutlineType
    Friend Shared ReadOnly pathHeader As OutlineType
End Class
Friend NotInheritable Class Package
    Friend Shared ReadOnly pathHeader As Package
End Class
Friend NotInheritable Class PackageConverter
    Protected Friend Shared ReadOnly pathHeader As PackageConverter
End Class
Friend NotInheritable Class PackageEditor
    Protected Friend Shared ReadOnly pathHeader As PackageEditor
End Class
Friend NotInheritable Class PackageLayout
    Friend Shared ReadOnly pathHeader As PackageLayout
End Class
Friend NotInheritable Class PackageOptions
    Protected Friend Shared ReadOnly pathHeader As PackageOptions
End Class
Friend NotInheritable Class PackageScope
    Protected Friend Shared ReadOnly pathHeader As PackageScope
End Class
Friend NotInheritable Class PackageSite
    Friend Shared ReadOnly pathHeader As PackageSite
End Class
Friend NotInheritable Class PackageStack
    Friend Shared ReadOnly pathHeader As PackageStack
End Class
Friend NotInheritable Class PackageToken
    Protected Friend Shared ReadOnly pathHeader As PackageToken
End Class
Friend NotInheritable Class PageConverter
    Friend Shared ReadOnly pathHeader As PageConverter
End Class
Friend NotInheritable Class PageDesigner
    Friend Shared ReadOnly pathHeader As PageDesigner
End Class
Friend NotInheritable Class PageDictionary
    Protected Friend Shared ReadOnly pathHeader As PageDictionary
End Class
Friend NotInheritable Class PageEditor
    Protected Friend Shared ReadOnly pathHeader As PageEditor
End Class
Friend NotInheritable Class PageList
    Friend Shared ReadOnly pathHeader As PageList
End Class
Friend NotInheritable Class PageLoader
    Protected Friend Shared ReadOnly pathHeader As PageLoader
End Class
Friend NotInheritable Class PageProvider
    Friend Shared ReadOnly pathHeader As PageProvider
End Class
Friend NotInheritable Class PageService
    Protected Friend Shared ReadOnly pathHeader As PageService
End Class
Friend NotInheritable Class PageToken
    Friend Shared ReadOnly pathHeader As PageToken
End Class
Friend NotInheritable Class PaneCollection
    Protected Friend Shared ReadOnly pathHeader As PaneCollection
End Class
Friend NotInheritable Class PaneConverter
    Protected Friend Shared ReadOnly pathHeader As PaneConverter
End Class
Friend NotInheritable Class PaneEditor
    Protected Friend Shared ReadOnly pathHeader As PaneEditor
End Class
Friend NotInheritable Class PaneEventArgs
    Protected Friend Shared ReadOnly pathHeader As PaneEventArgs
End Class
Friend NotInheritable Class PaneFactory
    Friend Shared ReadOnly pathHeader As PaneFactory
End Class
Friend NotInheritable Class PaneHelper
    Protected Friend Shared ReadOnly pathHeader As PaneHelper
End Class
Friend NotInheritable Class PaneInfo
    Friend Shared ReadOnly pathHeader As PaneInfo
End Class
Friend NotInheritable Class PaneOptions
    Protected Friend Shared ReadOnly pathHeader As PaneOptions
End Class
Friend NotInheritable Class PaneResolver
    Protected Friend Shared ReadOnly pathHeader As PaneResolver
End Class
Friend NotInheritable Class PaneSerializer
    Friend Shared ReadOnly pathHeader As PaneSerializer
End Class
Friend NotInheritable Class PaneType
    Protected Friend Shared ReadOnly pathHeader As PaneType
End Class
Friend NotInheritable Class PartitionCollection
    Protected Friend Shared ReadOnly pathHeader As PartitionCollection
End Class
Friend NotInheritable Class PartitionInfo
    Protected Friend Shared ReadOnly pathHeader As PartitionInfo
End Class
Friend NotInheritable Class PartitionInvoker
    Protected Friend Shared ReadOnly pathHeader As PartitionInvoker
End Class
Friend NotInheritable Class PartitionManager
    Protected Friend Shared ReadOnly pathHeader As PartitionManager
End Class
Friend NotInheritable Class PartitionScope
    Protected Friend Shared ReadOnly pathHeader As PartitionScope
End Class
Friend NotInheritable Class PartitionSerializer
    Friend Shared ReadOnly pathHeader As PartitionSerializer
End Class
Friend NotInheritable Class PartitionSite
    Friend Shared ReadOnly pathHeader As PartitionSite
End Class
Friend NotInheritable Class PartitionStack
    Friend Shared ReadOnly pathHeader As PartitionStack
End Class
Friend NotInheritable Class PathConverter
    Protected Friend Shared ReadOnly pathHeader As PathConverter
End Class
Friend NotInheritable Class PathInfo
    Protected Friend Shared ReadOnly pathHeader As PathInfo
End Class
Friend NotInheritable Class PathLayout
    Protected Friend Shared ReadOnly pathHeader As PathLayout
End Class
Friend NotInheritable Class PathProvider
    Protected Friend Shared ReadOnly pathHeader As PathProvider
End Class
Friend NotInheritable Class PathSettings
    Friend Shared ReadOnly pathHeader As PathSettings
End Class
Friend NotInheritable Class PathStack
    Protected Friend Shared ReadOnly pathHeader As PathStack
End Class
Friend NotInheritable Class PathToken
    Protected Friend Shared ReadOnly pathHeader As PathToken
End Class
Friend NotInheritable Class PathType
    Friend Shared ReadOnly pathHeader As PathType
End Class
''' <summary>
''' PcitureDesigner opens the last pair of classes. Like the rest it is sealed and Friend, and holds
''' one shared reference that reads Nothing until its own class assigns it.
''' </summary>
Friend NotInheritable Class PcitureDesigner
    Friend Shared ReadOnly pathHeader As PcitureDesigner
End Class
Friend NotInheritable Class PcitureEditor
    Protected Friend Shared ReadOnly pathHeader As PcitureEditor
End Class
