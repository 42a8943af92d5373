''' <summary>
''' These marker types share one shape. Each is a sealed Friend class with no members except a
''' Shared ReadOnly field of its own type, and it has no behaviour. Without a declared
''' constructor VB supplies a public parameterless one, so code in this assembly can still
''' create instances with New. Code outside the assembly cannot see the type at all.
''' </summary>
Friend NotInheritable Class OptionsSite

    ''' <summary>
    ''' No initializer or Shared Sub New assigns this field, so reading it always gives Nothing.
    ''' Because it is ReadOnly, only an initializer or shared constructor inside this class
    ''' could set it. An assignment from any other type will not compile, so a caller that needs
    ''' a non-Nothing instance has to create one itself.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As OptionsSite

End Class

''' <summary>
''' OptionsStack is NotInheritable, so a class that writes Inherits OptionsStack will not compile.
''' Any state or behaviour meant for it has to be added to this class directly, and every such
''' addition is seen by all code in the assembly that already names it.
''' </summary>
Friend NotInheritable Class OptionsStack

    ''' <summary>
    ''' The field is typed as its own class, so OptionsStack.uriDisposed.uriDisposed compiles.
    ''' Visual Basic reads a Shared member reached through an instance without evaluating the
    ''' qualifying expression and only warns about it. That chain therefore returns Nothing again
    ''' instead of throwing NullReferenceException on the first Nothing.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As OptionsStack

End Class

''' <summary>
''' OptionsToken has no Shared Sub New and no field initializer, so first use of the class runs no
''' initialization code. The order in which these classes are first touched cannot change any value
''' they hold.
''' </summary>
Friend NotInheritable Class OptionsToken

    ''' <summary>
    ''' Besides a Shared Sub New, adding "= New OptionsToken()" here is the one way to make this
    ''' field non-Nothing. Every check of the form OptionsToken.uriDisposed Is Nothing elsewhere
    ''' would then flip from True to False.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As OptionsToken

End Class

Friend NotInheritable Class OutlineDesigner

    ''' <summary>
    ''' Protected Friend on a NotInheritable class grants nothing beyond Friend, because no
    ''' subclass can exist to use the Protected part. Both spellings of this field in the file
    ''' therefore give the same assembly-wide access.
    ''' </summary>
    Protected Friend Shared ReadOnly uriDisposed As OutlineDesigner

End Class

''' <summary>
''' OutlineDictionary declares no storage, indexer or methods, so nothing can be added to or looked
''' up in it. Its only other members are those inherited from Object, such as Equals, GetHashCode,
''' ToString and GetType.
''' </summary>
Friend NotInheritable Class OutlineDictionary

    ''' <summary>
    ''' Each class has exactly one uriDisposed slot, shared by all its instances. Two objects made
    ''' with New OutlineDictionary() do not get their own copies, and reading
    ''' OutlineDictionary.uriDisposed gives the same Nothing however many instances exist.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As OutlineDictionary

End Class

''' <summary>
''' No Inherits clause appears, so OutlineEventArgs derives straight from Object, not from
''' System.EventArgs. The same holds for every class here whose name ends in EventArgs. None can be
''' passed as the e argument of an EventHandler, or to any parameter typed EventArgs, without a
''' compile error.
''' </summary>
Friend NotInheritable Class OutlineEventArgs

    Protected Friend Shared ReadOnly uriDisposed As OutlineEventArgs

End Class

''' <summary>
''' Object.ToString is not overridden, so ToString on an instance returns the full type name,
''' namespace included. Renaming the class or its namespace changes any text built from that result.
''' </summary>
Friend NotInheritable Class OutlineHelper

    ''' <summary>
    ''' Friend compiles to assembly visibility, which reflection counts as non-public.
    ''' GetType(OutlineHelper).GetField("uriDisposed") with no flags returns Nothing, and
    ''' BindingFlags.Static Or BindingFlags.NonPublic is needed to find the field.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As OutlineHelper

End Class

Friend NotInheritable Class OutlineInfo

    ''' <summary>
    ''' Protected Friend compiles to family-or-assembly access, which reflection also treats as
    ''' non-public. A lookup here needs the same NonPublic flag as the Friend fields, so the two
    ''' spellings do not change how reflection code has to be written.
    ''' </summary>
    Protected Friend Shared ReadOnly uriDisposed As OutlineInfo

End Class

''' <summary>
''' Equals and GetHashCode are not overridden, so instances compare by reference. New
''' OutlineLayout() Is New OutlineLayout() is False, and a dictionary keyed by these instances
''' treats each one as a distinct key.
''' </summary>
Friend NotInheritable Class OutlineLayout

    Friend Shared ReadOnly uriDisposed As OutlineLayout

End Class

Friend NotInheritable Class OutlineResolver

    Protected Friend Shared ReadOnly uriDisposed As OutlineResolver

End Class

Friend NotInheritable Class OutlineScope

    Friend Shared ReadOnly uriDisposed As OutlineScope

End Class

Friend NotInheritable Class OutlineType

    Friend Shared ReadOnly uriDisposed As OutlineType

End Class

''' <summary>
''' The implicit constructor takes no parameters, so passing any argument to New PackageDictionary
''' fails to compile. Activator.CreateInstance(GetType(PackageDictionary)) with no arguments
''' succeeds because that constructor is public.
''' </summary>
Friend NotInheritable Class PackageDictionary

    Protected Friend Shared ReadOnly uriDisposed As PackageDictionary

End Class

Friend NotInheritable Class PackageHelper

    Friend Shared ReadOnly uriDisposed As PackageHelper

End Class

Friend NotInheritable Class PackageInvoker

    Friend Shared ReadOnly uriDisposed As PackageInvoker

End Class

Friend NotInheritable Class PackageOptions

    Protected Friend Shared ReadOnly uriDisposed As PackageOptions

End Class

Friend NotInheritable Class PackageSerializer

    Protected Friend Shared ReadOnly uriDisposed As PackageSerializer

End Class

Friend NotInheritable Class PackageSettings

    Protected Friend Shared ReadOnly uriDisposed As PackageSettings

End Class

Friend NotInheritable Class Page

    Protected Friend Shared ReadOnly uriDisposed As Page

End Class

Friend NotInheritable Class PageDesigner

    Protected Friend Shared ReadOnly uriDisposed As PageDesigner

End Class

Friend NotInheritable Class PageEditor

    Protected Friend Shared ReadOnly uriDisposed As PageEditor

End Class

Friend NotInheritable Class PageEventArgs

    Protected Friend Shared ReadOnly uriDisposed As PageEventArgs

End Class

Friend NotInheritable Class PageInfo

    Protected Friend Shared ReadOnly uriDisposed As PageInfo

End Class

Friend NotInheritable Class PageLayout

    Protected Friend Shared ReadOnly uriDisposed As PageLayout

End Class

''' <summary>
''' This enum and ToolboxDesigner are the only Public types here. Unlike the Friend classes,
''' they can be referenced from other assemblies. Renaming or renumbering their members can
''' therefore break code outside this project as well as inside it.
''' </summary>
Public Enum PageResolver As Integer
    ''' <summary>
    ''' Zero is what an unassigned PageResolver field or a freshly sized PageResolver array
    ''' holds. That makes uriDisposed the implicit starting state for every such variable.
    ''' Giving a different member the value 0 would silently change that default.
    ''' </summary>
    uriDisposed = 0
    ''' <summary>
    ''' PageResolver has no Flags attribute, yet Or still combines its values. For example idList Or
    ''' uriLength gives 1 Or 2 = 3, which is exactly logHeader, so a combined value cannot be told
    ''' apart from that member.
    ''' </summary>
    idList = 1
    ''' <summary>
    ''' ToString on a named value returns its member name, so uriLength.ToString() gives
    ''' "uriLength", and [Enum].Parse(GetType(PageResolver), "uriLength") returns 2.
    ''' [Enum].IsDefined returns True for 0 through 3 and False for an unnamed value such as 7,
    ''' whose ToString gives "7".
    ''' </summary>
    uriLength = 2
    ''' <summary>
    ''' The named values run from 0 to 3 with no gaps. Converting an Integer outside that range,
    ''' for example CType(7, PageResolver), does not throw. It yields a value that matches no
    ''' member, so a Select Case over the four names falls through to Case Else, or does nothing
    ''' if there is none.
    ''' </summary>
    logHeader = 3
End Enum

''' <summary>
''' Because the class is NotInheritable, TypeOf x Is PageSerializer is True exactly when x.GetType()
''' Is GetType(PageSerializer). No derived type can make the two tests disagree.
''' </summary>
Friend NotInheritable Class PageSerializer

    ''' <summary>
    ''' Because this field is Nothing, PageSerializer.uriDisposed.ToString() throws
    ''' NullReferenceException. Unlike a Shared member reached through it, an instance method call
    ''' does evaluate the Nothing reference.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As PageSerializer

End Class

Friend NotInheritable Class PaneDesigner

    Friend Shared ReadOnly uriDisposed As PaneDesigner

End Class

Friend NotInheritable Class PaneFactory

    Protected Friend Shared ReadOnly uriDisposed As PaneFactory

End Class

Friend NotInheritable Class PaneList

    Protected Friend Shared ReadOnly uriDisposed As PaneList

End Class

Friend NotInheritable Class PaneManager

    Friend Shared ReadOnly uriDisposed As PaneManager

End Class

Friend NotInheritable Class PaneResolver

    Friend Shared ReadOnly uriDisposed As PaneResolver

End Class

Friend NotInheritable Class PaneSettings

    Friend Shared ReadOnly uriDisposed As PaneSettings

End Class

Friend NotInheritable Class PaneToken

    Protected Friend Shared ReadOnly uriDisposed As PaneToken

End Class

Friend NotInheritable Class Partition

    Protected Friend Shared ReadOnly uriDisposed As Partition

End Class

Friend NotInheritable Class PartitionConverter

    Protected Friend Shared ReadOnly uriDisposed As PartitionConverter

End Class

Friend NotInheritable Class PartitionEditor

    Protected Friend Shared ReadOnly uriDisposed As PartitionEditor

End Class

Friend NotInheritable Class PartitionLoader

    Protected Friend Shared ReadOnly uriDisposed As PartitionLoader

End Class

Friend NotInheritable Class PartitionManager

    Protected Friend Shared ReadOnly uriDisposed As PartitionManager

End Class

Friend NotInheritable Class PartitionToken

    Friend Shared ReadOnly uriDisposed As PartitionToken

End Class

Friend NotInheritable Class PathDesigner

    Protected Friend Shared ReadOnly uriDisposed As PathDesigner

End Class

Friend NotInheritable Class PathEventArgs

    Friend Shared ReadOnly uriDisposed As PathEventArgs

End Class

Friend NotInheritable Class PathInfo

    Friend Shared ReadOnly uriDisposed As PathInfo

End Class

Friend NotInheritable Class PathList

    Friend Shared ReadOnly uriDisposed As PathList

End Class

Friend NotInheritable Class PathService

    Protected Friend Shared ReadOnly uriDisposed As PathService

End Class

Friend NotInheritable Class PcitureFactory

    ''' <summary>
    ''' ReadOnly fixes only the reference the field holds. If an initializer ever stored an instance
    ''' here, that instance's own fields could still change; only the reference would stay fixed
    ''' once the type initializer had finished.
    ''' </summary>
    Friend Shared ReadOnly uriDisposed As PcitureFactory

End Class

Friend NotInheritable Class PcitureSettings

    Protected Friend Shared ReadOnly uriDisposed As PcitureSettings

End Class

Friend NotInheritable Class PcitureSite

    Friend Shared ReadOnly uriDisposed As PcitureSite

End Class

Friend NotInheritable Class PluginConverter

    Protected Friend Shared ReadOnly uriDisposed As PluginConverter

End Class

Friend NotInheritable Class PluginFactory

    Friend Shared ReadOnly uriDisposed As PluginFactory

End Class

Friend NotInheritable Class PluginManager

    Protected Friend Shared ReadOnly uriDisposed As PluginManager

End Class

Friend NotInheritable Class PluginProvider

    Protected Friend Shared ReadOnly uriDisposed As PluginProvider

End Class

Friend NotInheritable Class PluginQueue

    Protected Friend Shared ReadOnly uriDisposed As PluginQueue

End Class

Friend NotInheritable Class PluginResolver

    Protected Friend Shared ReadOnly uriDisposed As PluginResolver

End Class

Friend NotInheritable Class PluginService

    Protected Friend Shared ReadOnly uriDisposed As PluginService

End Class

Friend NotInheritable Class PluginTable

    Friend Shared ReadOnly uriDisposed As PluginTable

End Class

''' <summary>
''' Process, Registry, ResourceManager, Window, View and Page in this namespace share names with
''' well-known framework types. Code inside RenraDor.a that writes one of these names
''' unqualified binds to the class here, not to the one brought in by an Imports statement. To
''' reach System.Diagnostics.Process or Microsoft.Win32.Registry from this namespace, write the
''' full name or use an import alias.
''' </summary>
Friend NotInheritable Class Process

    ''' <summary>
    ''' Inside this namespace, an unqualified Process.GetCurrentProcess() binds to this class and
    ''' fails to compile, since the class declares no such method.
    ''' </summary>
    Protected Friend Shared ReadOnly uriDisposed As Process

End Class

''' <summary>
''' ProcessCollection neither implements IEnumerable nor has a GetEnumerator method. For Each over
''' an instance of it, or of any other class here named as a collection, list, set or table, fails
''' to compile.
''' </summary>
Friend NotInheritable Class ProcessCollection

    Protected Friend Shared ReadOnly uriDisposed As ProcessCollection

End Class

Friend NotInheritable Class ProcessEventArgs

    Protected Friend Shared ReadOnly uriDisposed As ProcessEventArgs

End Class

Friend NotInheritable Class ProcessFactory

    Protected Friend Shared ReadOnly uriDisposed As ProcessFactory

End Class

Friend NotInheritable Class ProcessHelper

    Protected Friend Shared ReadOnly uriDisposed As ProcessHelper

End Class

Friend NotInheritable Class ProcessLayout

    Protected Friend Shared ReadOnly uriDisposed As ProcessLayout

End Class

Friend NotInheritable Class ProcessList

    Friend Shared ReadOnly uriDisposed As ProcessList

End Class

Friend NotInheritable Class ProcessSite

    Friend Shared ReadOnly uriDisposed As ProcessSite

End Class

''' <summary>
''' No class here inherits System.Attribute, so applying &lt;ProjectAttribute&gt; or &lt;Project&gt;
''' to a declaration fails to compile. The same holds for every class here whose name ends in
''' Attribute; the suffix alone does not make a class usable as an attribute.
''' </summary>
Friend NotInheritable Class ProjectAttribute

    Protected Friend Shared ReadOnly uriDisposed As ProjectAttribute

End Class

Friend NotInheritable Class ProjectFactory

    Friend Shared ReadOnly uriDisposed As ProjectFactory

End Class

Friend NotInheritable Class ProjectLoader

    Friend Shared ReadOnly uriDisposed As ProjectLoader

End Class

Friend NotInheritable Class ProjectQueue

    Protected Friend Shared ReadOnly uriDisposed As ProjectQueue

End Class

Friend NotInheritable Class ProjectResolver

    Protected Friend Shared ReadOnly uriDisposed As ProjectResolver

End Class

Friend NotInheritable Class ProjectSerializer

    Friend Shared ReadOnly uriDisposed As ProjectSerializer

End Class

Friend NotInheritable Class ProjectService

    Protected Friend Shared ReadOnly uriDisposed As ProjectService

End Class

Friend NotInheritable Class ProjectStack

    Protected Friend Shared ReadOnly uriDisposed As ProjectStack

End Class

Friend NotInheritable Class ProjectTable

    Protected Friend Shared ReadOnly uriDisposed As ProjectTable

End Class

Friend NotInheritable Class QueueCollection

    Friend Shared ReadOnly uriDisposed As QueueCollection

End Class

Friend NotInheritable Class QueueContext

    Friend Shared ReadOnly uriDisposed As QueueContext

End Class

Friend NotInheritable Class QueueManager

    Protected Friend Shared ReadOnly uriDisposed As QueueManager

End Class

Friend NotInheritable Class QueueService

    Protected Friend Shared ReadOnly uriDisposed As QueueService

End Class

Friend NotInheritable Class QueueSettings

    Friend Shared ReadOnly uriDisposed As QueueSettings

End Class

Friend NotInheritable Class QueueToken

    Friend Shared ReadOnly uriDisposed As QueueToken

End Class

Friend NotInheritable Class ReferenceAttribute

    Friend Shared ReadOnly uriDisposed As ReferenceAttribute

End Class

Friend NotInheritable Class ReferenceInvoker

    Friend Shared ReadOnly uriDisposed As ReferenceInvoker

End Class

Friend NotInheritable Class ReferenceManager

    Friend Shared ReadOnly uriDisposed As ReferenceManager

End Class

Friend NotInheritable Class ReferenceService

    Protected Friend Shared ReadOnly uriDisposed As ReferenceService

End Class

Friend NotInheritable Class ReferenceSet

    Protected Friend Shared ReadOnly uriDisposed As ReferenceSet

End Class

Friend NotInheritable Class ReferenceType

    Protected Friend Shared ReadOnly uriDisposed As ReferenceType

End Class

''' <summary>
''' An unqualified Registry.CurrentUser written here resolves to this class and is a compile error.
''' The Microsoft.Win32 registry keys are reachable only through the full name or an alias.
''' </summary>
Friend NotInheritable Class Registry

    Friend Shared ReadOnly uriDisposed As Registry

End Class

Friend NotInheritable Class RegistryLayout

    Friend Shared ReadOnly uriDisposed As RegistryLayout

End Class

Friend NotInheritable Class RegistrySet

    Friend Shared ReadOnly uriDisposed As RegistrySet

End Class

Friend NotInheritable Class RegistryStack

    Protected Friend Shared ReadOnly uriDisposed As RegistryStack

End Class

Friend NotInheritable Class RegistryToken

    Protected Friend Shared ReadOnly uriDisposed As RegistryToken

End Class

Friend NotInheritable Class ResourceConverter

    Protected Friend Shared ReadOnly uriDisposed As ResourceConverter

End Class

Friend NotInheritable Class ResourceDesigner

    Protected Friend Shared ReadOnly uriDisposed As ResourceDesigner

End Class

Friend NotInheritable Class ResourceFactory

    Protected Friend Shared ReadOnly uriDisposed As ResourceFactory

End Class

Friend NotInheritable Class ResourceHelper

    Friend Shared ReadOnly uriDisposed As ResourceHelper

End Class

Friend NotInheritable Class ResourceInfo

    Protected Friend Shared ReadOnly uriDisposed As ResourceInfo

End Class

''' <summary>
''' New ResourceManager(baseName, assembly) written unqualified here binds to this class. Its only
''' constructor takes no arguments, so that call does not compile.
''' </summary>
Friend NotInheritable Class ResourceManager

    Protected Friend Shared ReadOnly uriDisposed As ResourceManager

End Class

Friend NotInheritable Class ResourceService

    Protected Friend Shared ReadOnly uriDisposed As ResourceService

End Class

''' <summary>
''' ResourceSet also matches a framework type, System.Resources.ResourceSet, although it is not in
''' the list above. The same binding rule applies: an unqualified ResourceSet here means this empty
''' class.
''' </summary>
Friend NotInheritable Class ResourceSet

    Protected Friend Shared ReadOnly uriDisposed As ResourceSet

End Class

Friend NotInheritable Class ResourceSite

    Friend Shared ReadOnly uriDisposed As ResourceSite

End Class

Friend NotInheritable Class SelectionFactory

    Protected Friend Shared ReadOnly uriDisposed As SelectionFactory

End Class

Friend NotInheritable Class SelectionInvoker

    Friend Shared ReadOnly uriDisposed As SelectionInvoker

End Class

Friend NotInheritable Class SelectionProvider

    Protected Friend Shared ReadOnly uriDisposed As SelectionProvider

End Class

Friend NotInheritable Class SelectionSerializer

    Protected Friend Shared ReadOnly uriDisposed As SelectionSerializer

End Class

Friend NotInheritable Class SelectionStack

    Protected Friend Shared ReadOnly uriDisposed As SelectionStack

End Class

Friend NotInheritable Class ServerAttribute

    Protected Friend Shared ReadOnly uriDisposed As ServerAttribute

End Class

Friend NotInheritable Class ServerCollection

    Friend Shared ReadOnly uriDisposed As ServerCollection

End Class

Friend NotInheritable Class ServerDictionary

    Protected Friend Shared ReadOnly uriDisposed As ServerDictionary

End Class

Friend NotInheritable Class ServerEditor

    Friend Shared ReadOnly uriDisposed As ServerEditor

End Class

Friend NotInheritable Class ServerLoader

    Protected Friend Shared ReadOnly uriDisposed As ServerLoader

End Class

Friend NotInheritable Class ServerQueue

    Friend Shared ReadOnly uriDisposed As ServerQueue

End Class

Friend NotInheritable Class ServerSerializer

    Protected Friend Shared ReadOnly uriDisposed As ServerSerializer

End Class

Friend NotInheritable Class ServerSet

    Protected Friend Shared ReadOnly uriDisposed As ServerSet

End Class

Friend NotInheritable Class ServerSettings

    Protected Friend Shared ReadOnly uriDisposed As ServerSettings

End Class

Friend NotInheritable Class ServerSite

    Friend Shared ReadOnly uriDisposed As ServerSite

End Class

Friend NotInheritable Class ServerToken

    Friend Shared ReadOnly uriDisposed As ServerToken

End Class

Friend NotInheritable Class Solution

    Friend Shared ReadOnly uriDisposed As Solution

End Class

Friend NotInheritable Class SolutionInfo

    Friend Shared ReadOnly uriDisposed As SolutionInfo

End Class

Friend NotInheritable Class SolutionResolver

    Protected Friend Shared ReadOnly uriDisposed As SolutionResolver

End Class

Friend NotInheritable Class SolutionStack

    Protected Friend Shared ReadOnly uriDisposed As SolutionStack

End Class

Friend NotInheritable Class SolutionType

    Protected Friend Shared ReadOnly uriDisposed As SolutionType

End Class

''' <summary>
''' Instances carry no state, so any two differ only by reference. A collection that holds one Store
''' answers Contains(New Store()) with False, because default equality finds no match.
''' </summary>
Friend NotInheritable Class Store

    Friend Shared ReadOnly uriDisposed As Store

End Class

Friend NotInheritable Class StoreCollection

    Protected Friend Shared ReadOnly uriDisposed As StoreCollection

End Class

Friend NotInheritable Class StoreContext

    Protected Friend Shared ReadOnly uriDisposed As StoreContext

End Class

Friend NotInheritable Class StoreDesigner

    Friend Shared ReadOnly uriDisposed As StoreDesigner

End Class

Friend NotInheritable Class StoreHelper

    Friend Shared ReadOnly uriDisposed As StoreHelper

End Class

Friend NotInheritable Class StoreSet

    Protected Friend Shared ReadOnly uriDisposed As StoreSet

End Class

Friend NotInheritable Class StoreSettings

    Friend Shared ReadOnly uriDisposed As StoreSettings

End Class

Friend NotInheritable Class StoreTable

    Protected Friend Shared ReadOnly uriDisposed As StoreTable

End Class

Friend NotInheritable Class StoreType

    Friend Shared ReadOnly uriDisposed As StoreType

End Class

Friend NotInheritable Class StreamFactory

    Protected Friend Shared ReadOnly uriDisposed As StreamFactory

End Class

Friend NotInheritable Class StreamInvoker

    Friend Shared ReadOnly uriDisposed As StreamInvoker

End Class

Friend NotInheritable Class StreamList

    Friend Shared ReadOnly uriDisposed As StreamList

End Class

Friend NotInheritable Class StreamLoader

    Protected Friend Shared ReadOnly uriDisposed As StreamLoader

End Class

Friend NotInheritable Class StreamStack

    Protected Friend Shared ReadOnly uriDisposed As StreamStack

End Class

Friend NotInheritable Class StreamToken

    Protected Friend Shared ReadOnly uriDisposed As StreamToken

End Class

Friend NotInheritable Class StubContext

    Protected Friend Shared ReadOnly uriDisposed As StubContext

End Class

Friend NotInheritable Class StubDictionary

    Friend Shared ReadOnly uriDisposed As StubDictionary

End Class

Friend NotInheritable Class StubFactory

    Friend Shared ReadOnly uriDisposed As StubFactory

End Class

Friend NotInheritable Class StubHelper

    Protected Friend Shared ReadOnly uriDisposed As StubHelper

End Class

Friend NotInheritable Class StubList

    Friend Shared ReadOnly uriDisposed As StubList

End Class

Friend NotInheritable Class StubProvider

    Friend Shared ReadOnly uriDisposed As StubProvider

End Class

Friend NotInheritable Class StubStack

    Protected Friend Shared ReadOnly uriDisposed As StubStack

End Class

Friend NotInheritable Class SymbolAttribute

    Protected Friend Shared ReadOnly uriDisposed As SymbolAttribute

End Class

Friend NotInheritable Class SymbolCollection

    Protected Friend Shared ReadOnly uriDisposed As SymbolCollection

End Class

Friend NotInheritable Class SymbolContext

    Protected Friend Shared ReadOnly uriDisposed As SymbolContext

End Class

Friend NotInheritable Class SymbolConverter

    Protected Friend Shared ReadOnly uriDisposed As SymbolConverter

End Class

Friend NotInheritable Class SymbolInfo

    Protected Friend Shared ReadOnly uriDisposed As SymbolInfo

End Class

Friend NotInheritable Class SymbolManager

    Protected Friend Shared ReadOnly uriDisposed As SymbolManager

End Class

Friend NotInheritable Class SymbolOptions

    Protected Friend Shared ReadOnly uriDisposed As SymbolOptions

End Class

Friend NotInheritable Class TemplateConverter

    Protected Friend Shared ReadOnly uriDisposed As TemplateConverter

End Class

Friend NotInheritable Class TemplateDesigner

    Protected Friend Shared ReadOnly uriDisposed As TemplateDesigner

End Class

Friend NotInheritable Class TemplateEditor

    Friend Shared ReadOnly uriDisposed As TemplateEditor

End Class

Friend NotInheritable Class TemplateFactory

    Protected Friend Shared ReadOnly uriDisposed As TemplateFactory

End Class

Friend NotInheritable Class TemplateProvider

    Protected Friend Shared ReadOnly uriDisposed As TemplateProvider

End Class

Friend NotInheritable Class TemplateSite

    Friend Shared ReadOnly uriDisposed As TemplateSite

End Class

Friend NotInheritable Class TemplateStack

    Friend Shared ReadOnly uriDisposed As TemplateStack

End Class

Friend NotInheritable Class TemplateTable

    Friend Shared ReadOnly uriDisposed As TemplateTable

End Class

Friend NotInheritable Class TextFileDesigner

    Protected Friend Shared ReadOnly uriDisposed As TextFileDesigner

End Class

Friend NotInheritable Class TextFileEditor

    Friend Shared ReadOnly uriDisposed As TextFileEditor

End Class

Friend NotInheritable Class TextFileInvoker

    Friend Shared ReadOnly uriDisposed As TextFileInvoker

End Class

Friend NotInheritable Class TextFileList

    Friend Shared ReadOnly uriDisposed As TextFileList

End Class

Friend NotInheritable Class TextFileProvider

    Protected Friend Shared ReadOnly uriDisposed As TextFileProvider

End Class

Friend NotInheritable Class TextFileQueue

    Protected Friend Shared ReadOnly uriDisposed As TextFileQueue

End Class

Friend NotInheritable Class TextFileSerializer

    Protected Friend Shared ReadOnly uriDisposed As TextFileSerializer

End Class

Friend NotInheritable Class TextFileService

    Protected Friend Shared ReadOnly uriDisposed As TextFileService

End Class

Friend NotInheritable Class TextFileToken

    Protected Friend Shared ReadOnly uriDisposed As TextFileToken

End Class

Friend NotInheritable Class ToolbarConverter

    Protected Friend Shared ReadOnly uriDisposed As ToolbarConverter

End Class

Friend NotInheritable Class ToolbarEditor

    Protected Friend Shared ReadOnly uriDisposed As ToolbarEditor

End Class

Friend NotInheritable Class ToolbarSite

    Protected Friend Shared ReadOnly uriDisposed As ToolbarSite

End Class

Friend NotInheritable Class ToolbarToken

    Protected Friend Shared ReadOnly uriDisposed As ToolbarToken

End Class

''' <summary>
''' This is a value type, so assigning it to another variable or passing it ByVal copies both
''' fields. The copy duplicates the array reference, not the array. Two copies therefore see the
''' same elements, and writing items(0) through one is visible through the other. Replacing the
''' whole array on one copy leaves the other untouched.
''' </summary>
Public Structure ToolboxDesigner
    ''' <summary>
    ''' Starts as Nothing in a new or default ToolboxDesigner, and nothing here assigns it.
    ''' Readers must allow for Nothing before using it.
    ''' </summary>
    Public uriDisposed As Object
    ''' <summary>
    ''' A default ToolboxDesigner holds Nothing here, not an empty array. Calling Length or
    ''' running For Each over it before an array is assigned throws NullReferenceException. Code
    ''' that wants "no items" to read as zero should check for Nothing first or assign an empty
    ''' array when it builds the value.
    ''' </summary>
    Public items() As Object
End Structure

''' <summary>
''' A Public member of another type cannot expose ToolboxDictionary, or any other Friend class here,
''' in its signature; such a declaration fails to compile. Only the Public types may appear in
''' Public signatures.
''' </summary>
Friend NotInheritable Class ToolboxDictionary

    Protected Friend Shared ReadOnly uriDisposed As ToolboxDictionary

End Class

Friend NotInheritable Class ToolboxFactory

    Protected Friend Shared ReadOnly uriDisposed As ToolboxFactory

End Class

Friend NotInheritable Class ToolboxHelper

    Protected Friend Shared ReadOnly uriDisposed As ToolboxHelper

End Class

''' <summary>
''' The Public ToolboxDesigner structure has Object fields that can hold instances of Friend classes
''' such as ToolboxManager. Code in another assembly then sees them only as Object and cannot cast
''' to a type it cannot name.
''' </summary>
Friend NotInheritable Class ToolboxManager

    Friend Shared ReadOnly uriDisposed As ToolboxManager

End Class

Friend NotInheritable Class ToolboxProvider

    Friend Shared ReadOnly uriDisposed As ToolboxProvider

End Class

Friend NotInheritable Class ToolboxQueue

    Protected Friend Shared ReadOnly uriDisposed As ToolboxQueue

End Class

Friend NotInheritable Class ToolboxResolver

    Friend Shared ReadOnly uriDisposed As ToolboxResolver

End Class

Friend NotInheritable Class ToolboxService

    Protected Friend Shared ReadOnly uriDisposed As ToolboxService

End Class

Friend NotInheritable Class ToolboxSite

    Friend Shared ReadOnly uriDisposed As ToolboxSite

End Class

Friend NotInheritable Class ToolboxStack

    Protected Friend Shared ReadOnly uriDisposed As ToolboxStack

End Class

''' <summary>
''' ToolboxStream, ViewStream and XmlFileStream do not derive from System.IO.Stream or implement
''' IDisposable. Passing one where a Stream is expected, or writing Using on one, fails to compile.
''' </summary>
Friend NotInheritable Class ToolboxStream

    Friend Shared ReadOnly uriDisposed As ToolboxStream

End Class

Friend NotInheritable Class TreeNodeContext

    Friend Shared ReadOnly uriDisposed As TreeNodeContext

End Class

Friend NotInheritable Class TreeNodeEditor

    Protected Friend Shared ReadOnly uriDisposed As TreeNodeEditor

End Class

Friend NotInheritable Class TreeNodeManager

    Friend Shared ReadOnly uriDisposed As TreeNodeManager

End Class

Friend NotInheritable Class TreeNodeQueue

    Friend Shared ReadOnly uriDisposed As TreeNodeQueue

End Class

''' <summary>
''' TreeNodeType is an ordinary class, not a System.Type. GetType(TreeNodeType) yields a Type that
''' describes it, but an instance cannot be passed where a Type is expected.
''' </summary>
Friend NotInheritable Class TreeNodeType

    Protected Friend Shared ReadOnly uriDisposed As TreeNodeType

End Class

Friend NotInheritable Class VectorAttribute

    Friend Shared ReadOnly uriDisposed As VectorAttribute

End Class

Friend NotInheritable Class VectorEditor

    Protected Friend Shared ReadOnly uriDisposed As VectorEditor

End Class

Friend NotInheritable Class VectorInfo

    Protected Friend Shared ReadOnly uriDisposed As VectorInfo

End Class

Friend NotInheritable Class VectorOptions

    Protected Friend Shared ReadOnly uriDisposed As VectorOptions

End Class

Friend NotInheritable Class VectorSerializer

    Protected Friend Shared ReadOnly uriDisposed As VectorSerializer

End Class

Friend NotInheritable Class VectorTable

    Friend Shared ReadOnly uriDisposed As VectorTable

End Class

Friend NotInheritable Class VectorToken

    Protected Friend Shared ReadOnly uriDisposed As VectorToken

End Class

Friend NotInheritable Class View

    Protected Friend Shared ReadOnly uriDisposed As View

End Class

Friend NotInheritable Class ViewAttribute

    Protected Friend Shared ReadOnly uriDisposed As ViewAttribute

End Class

Friend NotInheritable Class ViewConverter

    Friend Shared ReadOnly uriDisposed As ViewConverter

End Class

Friend NotInheritable Class ViewEditor

    Protected Friend Shared ReadOnly uriDisposed As ViewEditor

End Class

Friend NotInheritable Class ViewFactory

    Protected Friend Shared ReadOnly uriDisposed As ViewFactory

End Class

Friend NotInheritable Class ViewLoader

    Friend Shared ReadOnly uriDisposed As ViewLoader

End Class

Friend NotInheritable Class ViewOptions

    Protected Friend Shared ReadOnly uriDisposed As ViewOptions

End Class

Friend NotInheritable Class ViewResolver

    Protected Friend Shared ReadOnly uriDisposed As ViewResolver

End Class

Friend NotInheritable Class ViewSerializer

    Protected Friend Shared ReadOnly uriDisposed As ViewSerializer

End Class

Friend NotInheritable Class ViewService

    Friend Shared ReadOnly uriDisposed As ViewService

End Class

Friend NotInheritable Class ViewSite

    Protected Friend Shared ReadOnly uriDisposed As ViewSite

End Class

Friend NotInheritable Class ViewStream

    Protected Friend Shared ReadOnly uriDisposed As ViewStream

End Class

''' <summary>
''' Unlike the failing calls above, New Window() written unqualified here compiles silently and
''' builds this empty class. A following Show or ShowDialog call on that instance then fails to
''' compile because the class declares neither method.
''' </summary>
Friend NotInheritable Class Window

    Protected Friend Shared ReadOnly uriDisposed As Window

End Class

Friend NotInheritable Class WindowAttribute

    Friend Shared ReadOnly uriDisposed As WindowAttribute

End Class

Friend NotInheritable Class WindowLayout

    Protected Friend Shared ReadOnly uriDisposed As WindowLayout

End Class

Friend NotInheritable Class WindowProvider

    Friend Shared ReadOnly uriDisposed As WindowProvider

End Class

Friend NotInheritable Class WindowResolver

    Protected Friend Shared ReadOnly uriDisposed As WindowResolver

End Class

Friend NotInheritable Class WindowTable

    Protected Friend Shared ReadOnly uriDisposed As WindowTable

End Class

''' <summary>
''' XmlFile has no members that read, parse or write XML or any file. Any such work has to be done
''' by other code that only names this type.
''' </summary>
Friend NotInheritable Class XmlFile

    Protected Friend Shared ReadOnly uriDisposed As XmlFile

End Class

Friend NotInheritable Class XmlFileInfo

    Protected Friend Shared ReadOnly uriDisposed As XmlFileInfo

End Class

Friend NotInheritable Class XmlFileManager

    Protected Friend Shared ReadOnly uriDisposed As XmlFileManager

End Class

Friend NotInheritable Class XmlFileStream

    Protected Friend Shared ReadOnly uriDisposed As XmlFileStream

End Class

Friend NotInheritable Class XmlFileToken

    Protected Friend Shared ReadOnly uriDisposed As XmlFileToken

End Class

Friend NotInheritable Class XmlFileType

    ''' <summary>
    ''' Checks against this field, as against every uriDisposed field here, must use Is Nothing or
    ''' IsNot Nothing. The class defines no = operator, so XmlFileType.uriDisposed = Nothing does
    ''' not compile.
    ''' </summary>
    Protected Friend Shared ReadOnly uriDisposed As XmlFileType

End Class
