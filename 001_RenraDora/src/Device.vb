''' <summary>
''' The classes in this file all share one shape: a sealed class whose only member is a Shared
''' ReadOnly field typed as the class itself. Nothing in this file assigns any of these fields,
''' so each stays Nothing unless a Shared Sub New in another part of the same class sets it. A
''' ReadOnly shared field can only be set by its declaration or by a shared constructor of its
''' own class.
''' </summary>
Friend NotInheritable Class DeploymentStream
    ''' <summary>
    ''' The field is Shared, so it is not created per instance. A field typed as its own class
    ''' is legal here and does not recurse when an instance is built. Every caller that reads it
    ''' must be ready for Nothing.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DeploymentStream
End Class

''' <summary>
''' The class declares no constructor, so Visual Basic supplies a public parameterless one. New
''' DeploymentTable() therefore compiles anywhere in the assembly, and the instance carries no
''' state of its own.
''' </summary>
Friend NotInheritable Class DeploymentTable
    ''' <summary>
    ''' Because the field has no initializer and is ReadOnly, assigning it from an instance
    ''' constructor, from an ordinary Shared method, or from another class does not compile. A
    ''' lazily created instance therefore cannot be cached here. Code that wants to reuse one must
    ''' keep it in a variable of its own.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DeploymentTable
End Class

''' <summary>
''' NotInheritable means no class can name this one in an Inherits clause. An instance exposes only
''' the Object members: Equals and GetHashCode work by reference identity, ToString returns the
''' type's full name, and GetType returns the type.
''' </summary>
Friend NotInheritable Class DeploymentToken
    ''' <summary>
    ''' Calling a member through this field while it is Nothing, such as
    ''' DeploymentToken.lockInitialized.GetHashCode(), throws NullReferenceException. Using it as
    ''' the expression of a SyncLock block throws ArgumentNullException before any lock is taken.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DeploymentToken
End Class

''' <summary>
''' No Namespace block surrounds this class, so it sits in the project's root namespace. Code in
''' that namespace or below it resolves the bare name Device to this class before any same-named
''' type brought in by an Imports statement.
''' </summary>
Friend NotInheritable Class Device
    ''' <summary>
    ''' If(Device.lockInitialized, New Device()) evaluates the left side, finds Nothing and builds a
    ''' new Device. A second evaluation builds another one, so comparing the two results with Is
    ''' gives False. The first result cannot be stored back here because the field is ReadOnly.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As Device
End Class

''' <summary>
''' The Attribute suffix does not make this an attribute. The class does not derive from
''' System.Attribute, so writing &lt;DeviceAttribute&gt; on a declaration does not compile, and
''' GetCustomAttributes never returns an instance of it.
''' </summary>
Friend NotInheritable Class DeviceAttribute
    ''' <summary>
    ''' Protected Friend on a member of a NotInheritable class grants nothing beyond Friend,
    ''' because no type can derive from it. The enclosing Friend class also caps the field at
    ''' assembly scope, so this field and the plain Friend ones have the same reach. Changing
    ''' one form to the other does not affect any caller.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As DeviceAttribute
End Class

Friend NotInheritable Class DeviceContext
    ''' <summary>
    ''' In metadata Protected Friend is recorded as family-or-assembly and Friend as assembly.
    ''' Reflection that selects fields by FieldInfo.IsAssembly finds the Friend fields in
    ''' neighbouring classes but skips this one, and only IsFamilyOrAssembly matches it.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As DeviceContext
End Class

Friend NotInheritable Class DeviceDesigner
    Protected Friend Shared ReadOnly lockInitialized As DeviceDesigner
End Class

''' <summary>
''' Neither this class nor the other Collection, List, Dictionary, Set, Queue, Stack or Table
''' classes in this file implements IEnumerable or declares GetEnumerator. For Each over an instance
''' does not compile, and no member exists to hold entries.
''' </summary>
Friend NotInheritable Class DeviceDictionary
    Protected Friend Shared ReadOnly lockInitialized As DeviceDictionary
End Class

Friend NotInheritable Class DeviceEditor
    Protected Friend Shared ReadOnly lockInitialized As DeviceEditor
End Class

''' <summary>
''' No method creates or hands out instances. New DeviceFactory() is the only way to get one, and
''' building one leaves the shared field as it was.
''' </summary>
Friend NotInheritable Class DeviceFactory
    Protected Friend Shared ReadOnly lockInitialized As DeviceFactory
End Class

Friend NotInheritable Class DeviceLayout
    Protected Friend Shared ReadOnly lockInitialized As DeviceLayout
End Class

Friend NotInheritable Class DeviceLoader
    ''' <summary>
    ''' The field belongs to the type, not to any instance. Reading it as
    ''' DeviceLoader.lockInitialized and reading it through an instance variable give the same
    ''' value, and the compiler warns on the instance form.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DeviceLoader
End Class

Friend NotInheritable Class DeviceManager
    Protected Friend Shared ReadOnly lockInitialized As DeviceManager
End Class

Friend NotInheritable Class DeviceProvider
    ''' <summary>
    ''' The field's type is the declaring class, so a read yields either Nothing or a
    ''' DeviceProvider. Even inside a Shared Sub New, an instance of any other class in this file
    ''' cannot be assigned to it, because these classes share no base type but Object.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As DeviceProvider
End Class

Friend NotInheritable Class DeviceResolver
    Protected Friend Shared ReadOnly lockInitialized As DeviceResolver
End Class

Friend NotInheritable Class DeviceScope
    Friend Shared ReadOnly lockInitialized As DeviceScope
End Class

''' <summary>
''' The class is Friend, and XmlSerializer handles only public types, so passing
''' GetType(DeviceSerializer) to it fails. Shared fields such as this one are not part of any
''' instance's serialized state in any case.
''' </summary>
Friend NotInheritable Class DeviceSerializer
    Protected Friend Shared ReadOnly lockInitialized As DeviceSerializer
End Class

Friend NotInheritable Class DeviceService
    Protected Friend Shared ReadOnly lockInitialized As DeviceService
End Class

Friend NotInheritable Class DeviceSet
    Protected Friend Shared ReadOnly lockInitialized As DeviceSet
End Class

Friend NotInheritable Class DeviceSite
    Friend Shared ReadOnly lockInitialized As DeviceSite
End Class

''' <summary>
''' The class does not derive from System.IO.Stream and does not implement IDisposable. An instance
''' cannot be passed where a Stream is expected and cannot be the subject of a Using block.
''' </summary>
Friend NotInheritable Class DeviceStream
    Protected Friend Shared ReadOnly lockInitialized As DeviceStream
End Class

''' <summary>
''' This is a class, not an Enum. It has no named values to use as Case constants in Select Case,
''' and a variable of this type starts as Nothing rather than zero.
''' </summary>
Friend NotInheritable Class DeviceType
    Friend Shared ReadOnly lockInitialized As DeviceType
End Class

''' <summary>
''' No Inherits clause is present, so Dialog derives directly from Object. It has no Show,
''' ShowDialog or DialogResult members to call.
''' </summary>
Friend NotInheritable Class Dialog
    Protected Friend Shared ReadOnly lockInitialized As Dialog
End Class

Friend NotInheritable Class DialogAttribute
    Protected Friend Shared ReadOnly lockInitialized As DialogAttribute
End Class

Friend NotInheritable Class DialogContext
    ''' <summary>
    ''' No ThreadStatic attribute is applied, so every thread reads the same single value. The
    ''' runtime finishes a type's shared initialization before any thread can read its shared
    ''' fields, so a read needs no lock, and the value read does not change afterwards.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DialogContext
End Class

Friend NotInheritable Class DialogHelper
    Protected Friend Shared ReadOnly lockInitialized As DialogHelper
End Class

Friend NotInheritable Class DialogInfo
    Friend Shared ReadOnly lockInitialized As DialogInfo
End Class

Friend NotInheritable Class DialogInvoker
    Protected Friend Shared ReadOnly lockInitialized As DialogInvoker
End Class

Friend NotInheritable Class DialogProvider
    Protected Friend Shared ReadOnly lockInitialized As DialogProvider
End Class

''' <summary>
''' The class declares no Enqueue or Dequeue and holds no items, so ordering rules such as first in,
''' first out cannot apply to it.
''' </summary>
Friend NotInheritable Class DialogQueue
    Friend Shared ReadOnly lockInitialized As DialogQueue
End Class

Friend NotInheritable Class DialogResolver
    Friend Shared ReadOnly lockInitialized As DialogResolver
End Class

Friend NotInheritable Class DialogScope
    Protected Friend Shared ReadOnly lockInitialized As DialogScope
End Class

Friend NotInheritable Class DialogSerializer
    ''' <summary>
    ''' XmlSerializer cannot handle this Friend type. A BinaryFormatter-style serializer would also
    ''' reject an instance, because the class carries no Serializable attribute.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DialogSerializer
End Class

Friend NotInheritable Class DialogStack
    Protected Friend Shared ReadOnly lockInitialized As DialogStack
End Class

Friend NotInheritable Class DialogStream
    Protected Friend Shared ReadOnly lockInitialized As DialogStream
End Class

Friend NotInheritable Class DialogTable
    Protected Friend Shared ReadOnly lockInitialized As DialogTable
End Class

Friend NotInheritable Class DialogToken
    Protected Friend Shared ReadOnly lockInitialized As DialogToken
End Class

''' <summary>
''' As with DeviceAttribute, this class cannot be applied with attribute syntax because it does not
''' inherit System.Attribute.
''' </summary>
Friend NotInheritable Class DirectoryAttribute
    Protected Friend Shared ReadOnly lockInitialized As DirectoryAttribute
End Class

Friend NotInheritable Class DirectoryConverter
    Protected Friend Shared ReadOnly lockInitialized As DirectoryConverter
End Class

Friend NotInheritable Class DirectoryDesigner
    Friend Shared ReadOnly lockInitialized As DirectoryDesigner
End Class

Friend NotInheritable Class DirectoryDictionary
    Friend Shared ReadOnly lockInitialized As DirectoryDictionary
End Class

Friend NotInheritable Class DirectoryFactory
    Friend Shared ReadOnly lockInitialized As DirectoryFactory
End Class

Friend NotInheritable Class DirectoryHelper
    Protected Friend Shared ReadOnly lockInitialized As DirectoryHelper
End Class

''' <summary>
''' System.IO also defines DirectoryInfo. In a file of this namespace that imports System.IO, New
''' DirectoryInfo(path) binds to this class and fails to compile, because this class has only a
''' parameterless constructor. Write System.IO.DirectoryInfo to reach the framework type.
''' </summary>
Friend NotInheritable Class DirectoryInfo
    Protected Friend Shared ReadOnly lockInitialized As DirectoryInfo
End Class

Friend NotInheritable Class DirectoryLayout
    Protected Friend Shared ReadOnly lockInitialized As DirectoryLayout
End Class

Friend NotInheritable Class DirectoryList
    Protected Friend Shared ReadOnly lockInitialized As DirectoryList
End Class

Friend NotInheritable Class DirectoryResolver
    Friend Shared ReadOnly lockInitialized As DirectoryResolver
End Class

Friend NotInheritable Class DirectoryScope
    Protected Friend Shared ReadOnly lockInitialized As DirectoryScope
End Class

Friend NotInheritable Class DirectorySet
    Protected Friend Shared ReadOnly lockInitialized As DirectorySet
End Class

Friend NotInheritable Class DirectorySite
    Protected Friend Shared ReadOnly lockInitialized As DirectorySite
End Class

Friend NotInheritable Class DirectoryStack
    Protected Friend Shared ReadOnly lockInitialized As DirectoryStack
End Class

Friend NotInheritable Class DirectoryStream
    Protected Friend Shared ReadOnly lockInitialized As DirectoryStream
End Class

Friend NotInheritable Class DirectoryType
    Friend Shared ReadOnly lockInitialized As DirectoryType
End Class

Friend NotInheritable Class Disk
    ''' <summary>
    ''' Disk.lockInitialized Is Nothing evaluates to True for as long as no shared constructor of
    ''' Disk assigns it. TypeOf Disk.lockInitialized Is Disk evaluates to False in that state,
    ''' because TypeOf...Is yields False for Nothing.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As Disk
End Class

Friend NotInheritable Class DiskAttribute
    Protected Friend Shared ReadOnly lockInitialized As DiskAttribute
End Class

Friend NotInheritable Class DiskConverter
    Protected Friend Shared ReadOnly lockInitialized As DiskConverter
End Class

Friend NotInheritable Class DiskDesigner
    Protected Friend Shared ReadOnly lockInitialized As DiskDesigner
End Class

Friend NotInheritable Class DiskDictionary
    Protected Friend Shared ReadOnly lockInitialized As DiskDictionary
End Class

Friend NotInheritable Class DiskEditor
    Protected Friend Shared ReadOnly lockInitialized As DiskEditor
End Class

Friend NotInheritable Class DiskInfo
    ''' <summary>
    ''' Passing this field ByRef to a method, anywhere except a Shared Sub New of this class, passes
    ''' a temporary copy. An assignment the method makes to its parameter never reaches the field.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DiskInfo
End Class

''' <summary>
''' No properties or flags are declared, so an instance carries no option values for any caller to
''' read.
''' </summary>
Friend NotInheritable Class DiskOptions
    Protected Friend Shared ReadOnly lockInitialized As DiskOptions
End Class

Friend NotInheritable Class DiskProvider
    Protected Friend Shared ReadOnly lockInitialized As DiskProvider
End Class

Friend NotInheritable Class DiskResolver
    Friend Shared ReadOnly lockInitialized As DiskResolver
End Class

Friend NotInheritable Class DiskSerializer
    ''' <summary>
    ''' The field holds a reference. Even if it were set, ReadOnly would fix only which object it
    ''' points to, and an instance has no state that could change.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DiskSerializer
End Class

Friend NotInheritable Class DiskService
    Protected Friend Shared ReadOnly lockInitialized As DiskService
End Class

Friend NotInheritable Class DiskSet
    Protected Friend Shared ReadOnly lockInitialized As DiskSet
End Class

Friend NotInheritable Class DiskSettings
    Protected Friend Shared ReadOnly lockInitialized As DiskSettings
End Class

Friend NotInheritable Class DiskSite
    Protected Friend Shared ReadOnly lockInitialized As DiskSite
End Class

Friend NotInheritable Class DiskStack
    Protected Friend Shared ReadOnly lockInitialized As DiskStack
End Class

''' <summary>
''' Like DeviceStream, this class is neither a Stream nor IDisposable, so a Using block or a Stream
''' parameter will not accept it.
''' </summary>
Friend NotInheritable Class DiskStream
    Friend Shared ReadOnly lockInitialized As DiskStream
End Class

Friend NotInheritable Class DiskTable
    Protected Friend Shared ReadOnly lockInitialized As DiskTable
End Class

Friend NotInheritable Class DiskToken
    ''' <summary>
    ''' Two reads of this field always return the same reference, because nothing outside a Shared
    ''' Sub New can change a ReadOnly shared field.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DiskToken
End Class

Friend NotInheritable Class DockingPane
    Protected Friend Shared ReadOnly lockInitialized As DockingPane
End Class

Friend NotInheritable Class DockingPaneAttribute
    Friend Shared ReadOnly lockInitialized As DockingPaneAttribute
End Class

Friend NotInheritable Class DockingPaneConverter
    Friend Shared ReadOnly lockInitialized As DockingPaneConverter
End Class

Friend NotInheritable Class DockingPaneDictionary
    Protected Friend Shared ReadOnly lockInitialized As DockingPaneDictionary
End Class

Friend NotInheritable Class DockingPaneInvoker
    Protected Friend Shared ReadOnly lockInitialized As DockingPaneInvoker
End Class

Friend NotInheritable Class DockingPaneLayout
    ''' <summary>
    ''' Code that branches on this field, such as If DockingPaneLayout.lockInitialized IsNot Nothing
    ''' Then, takes the Else path unless a shared constructor of the class has assigned it.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DockingPaneLayout
End Class

Friend NotInheritable Class DockingPaneManager
    Protected Friend Shared ReadOnly lockInitialized As DockingPaneManager
End Class

Friend NotInheritable Class DockingPaneProvider
    Friend Shared ReadOnly lockInitialized As DockingPaneProvider
End Class

Friend NotInheritable Class DockingPaneResolver
    Protected Friend Shared ReadOnly lockInitialized As DockingPaneResolver
End Class

Friend NotInheritable Class DockingPaneSerializer
    ''' <summary>
    ''' This class cannot be handed to XmlSerializer because it is Friend. It declares no members to
    ''' read or write a DockingPane.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DockingPaneSerializer
End Class

Friend NotInheritable Class DockingPaneSet
    Protected Friend Shared ReadOnly lockInitialized As DockingPaneSet
End Class

Friend NotInheritable Class DockingPaneSettings
    Protected Friend Shared ReadOnly lockInitialized As DockingPaneSettings
End Class

Friend NotInheritable Class DockingPaneTable
    Friend Shared ReadOnly lockInitialized As DockingPaneTable
End Class

Friend NotInheritable Class DockingPaneToken
    ''' <summary>
    ''' The class defines no GetHashCode override. Used as a dictionary key, an instance matches
    ''' only itself, and two separate New DockingPaneToken() instances form two distinct keys.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As DockingPaneToken
End Class

''' <summary>
''' Two separate New Domain() instances are never equal, because Equals is not overridden and falls
''' back to reference identity. No = operator is declared, so comparing instances with = does not
''' compile under Option Strict On.
''' </summary>
Friend NotInheritable Class Domain
    Friend Shared ReadOnly lockInitialized As Domain
End Class

Friend NotInheritable Class DomainAttribute
    Friend Shared ReadOnly lockInitialized As DomainAttribute
End Class

Friend NotInheritable Class DomainContext
    Protected Friend Shared ReadOnly lockInitialized As DomainContext
End Class

Friend NotInheritable Class DomainConverter
    Protected Friend Shared ReadOnly lockInitialized As DomainConverter
End Class

Friend NotInheritable Class DomainDictionary
    Protected Friend Shared ReadOnly lockInitialized As DomainDictionary
End Class

''' <summary>
''' The class does not inherit System.EventArgs, so it cannot be passed to a parameter typed
''' EventArgs. An event meant to carry it needs a delegate that declares this type as its argument.
''' </summary>
Friend NotInheritable Class DomainEventArgs
    Friend Shared ReadOnly lockInitialized As DomainEventArgs
End Class

Friend NotInheritable Class DomainFactory
    Protected Friend Shared ReadOnly lockInitialized As DomainFactory
End Class

Friend NotInheritable Class DomainHelper
    Friend Shared ReadOnly lockInitialized As DomainHelper
End Class

Friend NotInheritable Class DomainInfo
    Protected Friend Shared ReadOnly lockInitialized As DomainInfo
End Class

Friend NotInheritable Class DomainInvoker
    Friend Shared ReadOnly lockInitialized As DomainInvoker
End Class

Friend NotInheritable Class DomainLayout
    Protected Friend Shared ReadOnly lockInitialized As DomainLayout
End Class

Friend NotInheritable Class DomainLoader
    Protected Friend Shared ReadOnly lockInitialized As DomainLoader
End Class

Friend NotInheritable Class DomainOptions
    Protected Friend Shared ReadOnly lockInitialized As DomainOptions
End Class

Friend NotInheritable Class DomainResolver
    Friend Shared ReadOnly lockInitialized As DomainResolver
End Class

Friend NotInheritable Class DomainScope
    ''' <summary>
    ''' A Friend Shared member of a Friend class is visible throughout the assembly, so any code in
    ''' the assembly can read DomainScope.lockInitialized, but only a shared constructor of
    ''' DomainScope can set it.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As DomainScope
End Class

Friend NotInheritable Class DomainService
    Friend Shared ReadOnly lockInitialized As DomainService
End Class

Friend NotInheritable Class DomainSet
    Protected Friend Shared ReadOnly lockInitialized As DomainSet
End Class

Friend NotInheritable Class DomainSettings
    Protected Friend Shared ReadOnly lockInitialized As DomainSettings
End Class

Friend NotInheritable Class DomainSite
    Protected Friend Shared ReadOnly lockInitialized As DomainSite
End Class

Friend NotInheritable Class DomainStack
    Friend Shared ReadOnly lockInitialized As DomainStack
End Class

Friend NotInheritable Class DomainStream
    Protected Friend Shared ReadOnly lockInitialized As DomainStream
End Class

Friend NotInheritable Class DomainToken
    Protected Friend Shared ReadOnly lockInitialized As DomainToken
End Class

Friend NotInheritable Class DriveAttribute
    Protected Friend Shared ReadOnly lockInitialized As DriveAttribute
End Class

''' <summary>
''' For Each over a DriveCollection does not compile, because no GetEnumerator exists, and Count or
''' an indexer is not available either.
''' </summary>
Friend NotInheritable Class DriveCollection
    Protected Friend Shared ReadOnly lockInitialized As DriveCollection
End Class

Friend NotInheritable Class DriveConverter
    Friend Shared ReadOnly lockInitialized As DriveConverter
End Class

''' <summary>
''' As with DomainEventArgs, this type is unrelated to System.EventArgs and cannot be used where
''' EventArgs is required.
''' </summary>
Friend NotInheritable Class DriveEventArgs
    Friend Shared ReadOnly lockInitialized As DriveEventArgs
End Class

''' <summary>
''' System.IO.DriveInfo has the same simple name. An unqualified DriveInfo.GetDrives() written in
''' this namespace binds here and fails to compile, because the only shared member here is
''' lockInitialized.
''' </summary>
Friend NotInheritable Class DriveInfo
    Protected Friend Shared ReadOnly lockInitialized As DriveInfo
End Class

Friend NotInheritable Class DriveInvoker
    Protected Friend Shared ReadOnly lockInitialized As DriveInvoker
End Class

Friend NotInheritable Class DriveLoader
    Protected Friend Shared ReadOnly lockInitialized As DriveLoader
End Class

Friend NotInheritable Class DriveManager
    Friend Shared ReadOnly lockInitialized As DriveManager
End Class

Friend NotInheritable Class DriveOptions
    Protected Friend Shared ReadOnly lockInitialized As DriveOptions
End Class

Friend NotInheritable Class DriveProvider
    Protected Friend Shared ReadOnly lockInitialized As DriveProvider
End Class

Friend NotInheritable Class DriveResolver
    Friend Shared ReadOnly lockInitialized As DriveResolver
End Class

Friend NotInheritable Class DriveService
    Protected Friend Shared ReadOnly lockInitialized As DriveService
End Class

Friend NotInheritable Class DriveSet
    Protected Friend Shared ReadOnly lockInitialized As DriveSet
End Class

Friend NotInheritable Class DriveStack
    Protected Friend Shared ReadOnly lockInitialized As DriveStack
End Class

Friend NotInheritable Class DriveStream
    Protected Friend Shared ReadOnly lockInitialized As DriveStream
End Class

Friend NotInheritable Class DriveTable
    Protected Friend Shared ReadOnly lockInitialized As DriveTable
End Class

Friend NotInheritable Class DriveToken
    Protected Friend Shared ReadOnly lockInitialized As DriveToken
End Class

''' <summary>
''' System.IO.DriveType is an Enum returned by System.IO.DriveInfo.DriveType. With this class in
''' scope, an unqualified DriveType.Fixed does not compile, and comparing a drive's DriveType with
''' anything of this class type is not possible.
''' </summary>
Friend NotInheritable Class DriveType
    Protected Friend Shared ReadOnly lockInitialized As DriveType
End Class

Friend NotInheritable Class Editor
    Friend Shared ReadOnly lockInitialized As Editor
End Class

''' <summary>
''' System.ComponentModel also defines EditorAttribute. Unqualified references to EditorAttribute in
''' this namespace bind to this class, which is not an attribute, so designer metadata that needs
''' the framework type must use its full name.
''' </summary>
Friend NotInheritable Class EditorAttribute
    Protected Friend Shared ReadOnly lockInitialized As EditorAttribute
End Class

Friend NotInheritable Class EditorCollection
    Protected Friend Shared ReadOnly lockInitialized As EditorCollection
End Class

Friend NotInheritable Class EditorContext
    Protected Friend Shared ReadOnly lockInitialized As EditorContext
End Class

Friend NotInheritable Class EditorConverter
    Protected Friend Shared ReadOnly lockInitialized As EditorConverter
End Class

Friend NotInheritable Class EditorDesigner
    Protected Friend Shared ReadOnly lockInitialized As EditorDesigner
End Class

Friend NotInheritable Class EditorFactory
    Protected Friend Shared ReadOnly lockInitialized As EditorFactory
End Class

Friend NotInheritable Class EditorInfo
    Protected Friend Shared ReadOnly lockInitialized As EditorInfo
End Class

Friend NotInheritable Class EditorList
    Protected Friend Shared ReadOnly lockInitialized As EditorList
End Class

Friend NotInheritable Class EditorLoader
    ''' <summary>
    ''' Friend on this field and Protected Friend on the field of EditorAttribute reach the same
    ''' code, since neither class can be inherited.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As EditorLoader
End Class

Friend NotInheritable Class EditorManager
    Protected Friend Shared ReadOnly lockInitialized As EditorManager
End Class

Friend NotInheritable Class EditorOptions
    Friend Shared ReadOnly lockInitialized As EditorOptions
End Class

Friend NotInheritable Class EditorQueue
    Protected Friend Shared ReadOnly lockInitialized As EditorQueue
End Class

Friend NotInheritable Class EditorResolver
    Friend Shared ReadOnly lockInitialized As EditorResolver
End Class

Friend NotInheritable Class EditorScope
    Protected Friend Shared ReadOnly lockInitialized As EditorScope
End Class

Friend NotInheritable Class EditorSet
    Friend Shared ReadOnly lockInitialized As EditorSet
End Class

Friend NotInheritable Class EditorSettings
    Friend Shared ReadOnly lockInitialized As EditorSettings
End Class

Friend NotInheritable Class EditorTable
    Protected Friend Shared ReadOnly lockInitialized As EditorTable
End Class

Friend NotInheritable Class EditorToken
    Protected Friend Shared ReadOnly lockInitialized As EditorToken
End Class

Friend NotInheritable Class Emulator
    ''' <summary>
    ''' The class and its field carry no attributes and no other members, so reflection over
    ''' Emulator finds one field, lockInitialized, plus the members inherited from Object.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As Emulator
End Class

Friend NotInheritable Class EmulatorConverter
    Protected Friend Shared ReadOnly lockInitialized As EmulatorConverter
End Class

Friend NotInheritable Class EmulatorDictionary
    Friend Shared ReadOnly lockInitialized As EmulatorDictionary
End Class

Friend NotInheritable Class EmulatorFactory
    Friend Shared ReadOnly lockInitialized As EmulatorFactory
End Class

Friend NotInheritable Class EmulatorHelper
    Protected Friend Shared ReadOnly lockInitialized As EmulatorHelper
End Class

Friend NotInheritable Class EmulatorInfo
    ''' <summary>
    ''' A New EmulatorInfo() carries no data, so all instances differ only by identity. GetHashCode
    ''' on two instances gives values based on identity, not on content.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As EmulatorInfo
End Class

Friend NotInheritable Class EmulatorInvoker
    Protected Friend Shared ReadOnly lockInitialized As EmulatorInvoker
End Class

Friend NotInheritable Class EmulatorLayout
    Protected Friend Shared ReadOnly lockInitialized As EmulatorLayout
End Class

Friend NotInheritable Class EmulatorList
    Friend Shared ReadOnly lockInitialized As EmulatorList
End Class

Friend NotInheritable Class EmulatorManager
    Protected Friend Shared ReadOnly lockInitialized As EmulatorManager
End Class

Friend NotInheritable Class EmulatorService
    Friend Shared ReadOnly lockInitialized As EmulatorService
End Class

Friend NotInheritable Class EmulatorSite
    Protected Friend Shared ReadOnly lockInitialized As EmulatorSite
End Class

Friend NotInheritable Class EmulatorStack
    Protected Friend Shared ReadOnly lockInitialized As EmulatorStack
End Class

Friend NotInheritable Class EmulatorStream
    Protected Friend Shared ReadOnly lockInitialized As EmulatorStream
End Class

Friend NotInheritable Class EmulatorTable
    Friend Shared ReadOnly lockInitialized As EmulatorTable
End Class

Friend NotInheritable Class EmulatorToken
    Protected Friend Shared ReadOnly lockInitialized As EmulatorToken
End Class

''' <summary>
''' System.IO.File shares this name. File.ReadAllText(path) written in this namespace binds File to
''' this class and fails to compile, because lockInitialized is its only shared member. Write
''' System.IO.File for file access.
''' </summary>
Friend NotInheritable Class File
    Friend Shared ReadOnly lockInitialized As File
End Class

Friend NotInheritable Class FileCollection
    Friend Shared ReadOnly lockInitialized As FileCollection
End Class

Friend NotInheritable Class FileDesigner
    Protected Friend Shared ReadOnly lockInitialized As FileDesigner
End Class

Friend NotInheritable Class FileDictionary
    Protected Friend Shared ReadOnly lockInitialized As FileDictionary
End Class

Friend NotInheritable Class FileEditor
    Protected Friend Shared ReadOnly lockInitialized As FileEditor
End Class

Friend NotInheritable Class FileHelper
    Friend Shared ReadOnly lockInitialized As FileHelper
End Class

Friend NotInheritable Class FileLayout
    Protected Friend Shared ReadOnly lockInitialized As FileLayout
End Class

Friend NotInheritable Class FileList
    Protected Friend Shared ReadOnly lockInitialized As FileList
End Class

''' <summary>
''' System.IO.FileOptions is an Enum passed to System.IO.FileStream constructors. An unqualified
''' FileOptions.Asynchronous here binds to this class and fails to compile.
''' </summary>
Friend NotInheritable Class FileOptions
    Protected Friend Shared ReadOnly lockInitialized As FileOptions
End Class

Friend NotInheritable Class FileScope
    Friend Shared ReadOnly lockInitialized As FileScope
End Class

Friend NotInheritable Class FileSerializer
    Protected Friend Shared ReadOnly lockInitialized As FileSerializer
End Class

Friend NotInheritable Class FileService
    Protected Friend Shared ReadOnly lockInitialized As FileService
End Class

Friend NotInheritable Class FileSet
    Protected Friend Shared ReadOnly lockInitialized As FileSet
End Class

Friend NotInheritable Class FileSite
    Friend Shared ReadOnly lockInitialized As FileSite
End Class

''' <summary>
''' System.IO.FileStream has the same name. New FileStream(path, FileMode.Open) in this namespace
''' binds to this class, which has only a parameterless constructor and no IDisposable, so both the
''' construction and a Using around it fail to compile.
''' </summary>
Friend NotInheritable Class FileStream
    Friend Shared ReadOnly lockInitialized As FileStream
End Class

Friend NotInheritable Class FileTable
    Friend Shared ReadOnly lockInitialized As FileTable
End Class

Friend NotInheritable Class FormConverter
    Protected Friend Shared ReadOnly lockInitialized As FormConverter
End Class

Friend NotInheritable Class FormDesigner
    Friend Shared ReadOnly lockInitialized As FormDesigner
End Class

Friend NotInheritable Class FormDictionary
    Protected Friend Shared ReadOnly lockInitialized As FormDictionary
End Class

Friend NotInheritable Class FormEventArgs
    ''' <summary>
    ''' Not derived from System.EventArgs, so this type cannot fill the e parameter of a standard
    ''' EventHandler.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As FormEventArgs
End Class

Friend NotInheritable Class FormFactory
    Protected Friend Shared ReadOnly lockInitialized As FormFactory
End Class

Friend NotInheritable Class FormInfo
    Protected Friend Shared ReadOnly lockInitialized As FormInfo
End Class

Friend NotInheritable Class FormLayout
    Friend Shared ReadOnly lockInitialized As FormLayout
End Class

Friend NotInheritable Class FormList
    Friend Shared ReadOnly lockInitialized As FormList
End Class

Friend NotInheritable Class FormManager
    Friend Shared ReadOnly lockInitialized As FormManager
End Class

Friend NotInheritable Class FormOptions
    Protected Friend Shared ReadOnly lockInitialized As FormOptions
End Class

Friend NotInheritable Class FormProvider
    Friend Shared ReadOnly lockInitialized As FormProvider
End Class

Friend NotInheritable Class FormScope
    Protected Friend Shared ReadOnly lockInitialized As FormScope
End Class

Friend NotInheritable Class FormService
    Friend Shared ReadOnly lockInitialized As FormService
End Class

Friend NotInheritable Class FormStream
    Friend Shared ReadOnly lockInitialized As FormStream
End Class

Friend NotInheritable Class FormTable
    ''' <summary>
    ''' Reading FormTable.lockInitialized and storing it in a local copies only the reference. The
    ''' local is Nothing as well, and assigning the local later leaves the field unchanged.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As FormTable
End Class

Friend NotInheritable Class FormToken
    Protected Friend Shared ReadOnly lockInitialized As FormToken
End Class

Friend NotInheritable Class FunctionAttribute
    Friend Shared ReadOnly lockInitialized As FunctionAttribute
End Class

Friend NotInheritable Class FunctionCollection
    Protected Friend Shared ReadOnly lockInitialized As FunctionCollection
End Class

Friend NotInheritable Class FunctionConverter
    Friend Shared ReadOnly lockInitialized As FunctionConverter
End Class

Friend NotInheritable Class FunctionDesigner
    Protected Friend Shared ReadOnly lockInitialized As FunctionDesigner
End Class

Friend NotInheritable Class FunctionEditor
    Protected Friend Shared ReadOnly lockInitialized As FunctionEditor
End Class

''' <summary>
''' The type is unrelated to System.EventArgs, which matters wherever an event signature expects
''' that base type.
''' </summary>
Friend NotInheritable Class FunctionEventArgs
    Protected Friend Shared ReadOnly lockInitialized As FunctionEventArgs
End Class

Friend NotInheritable Class FunctionFactory
    Friend Shared ReadOnly lockInitialized As FunctionFactory
End Class

Friend NotInheritable Class FunctionLayout
    Protected Friend Shared ReadOnly lockInitialized As FunctionLayout
End Class

Friend NotInheritable Class FunctionList
    Protected Friend Shared ReadOnly lockInitialized As FunctionList
End Class

Friend NotInheritable Class FunctionOptions
    Protected Friend Shared ReadOnly lockInitialized As FunctionOptions
End Class

Friend NotInheritable Class FunctionProvider
    Friend Shared ReadOnly lockInitialized As FunctionProvider
End Class

Friend NotInheritable Class FunctionQueue
    Protected Friend Shared ReadOnly lockInitialized As FunctionQueue
End Class

Friend NotInheritable Class FunctionScope
    Protected Friend Shared ReadOnly lockInitialized As FunctionScope
End Class

Friend NotInheritable Class FunctionSerializer
    Protected Friend Shared ReadOnly lockInitialized As FunctionSerializer
End Class

Friend NotInheritable Class FunctionService
    Protected Friend Shared ReadOnly lockInitialized As FunctionService
End Class

Friend NotInheritable Class FunctionSet
    Friend Shared ReadOnly lockInitialized As FunctionSet
End Class

Friend NotInheritable Class FunctionSite
    Protected Friend Shared ReadOnly lockInitialized As FunctionSite
End Class

Friend NotInheritable Class FunctionStack
    Protected Friend Shared ReadOnly lockInitialized As FunctionStack
End Class

Friend NotInheritable Class FunctionToken
    Protected Friend Shared ReadOnly lockInitialized As FunctionToken
End Class

''' <summary>
''' A class, not an Enum, so FunctionType offers no values to switch on. A variable of this type
''' defaults to Nothing.
''' </summary>
Friend NotInheritable Class FunctionType
    Protected Friend Shared ReadOnly lockInitialized As FunctionType
End Class

Friend NotInheritable Class GroupDesigner
    Friend Shared ReadOnly lockInitialized As GroupDesigner
End Class

Friend NotInheritable Class GroupDictionary
    Friend Shared ReadOnly lockInitialized As GroupDictionary
End Class

Friend NotInheritable Class GroupHelper
    Protected Friend Shared ReadOnly lockInitialized As GroupHelper
End Class

Friend NotInheritable Class GroupInfo
    Friend Shared ReadOnly lockInitialized As GroupInfo
End Class

Friend NotInheritable Class GroupInvoker
    Protected Friend Shared ReadOnly lockInitialized As GroupInvoker
End Class

Friend NotInheritable Class GroupLoader
    Protected Friend Shared ReadOnly lockInitialized As GroupLoader
End Class

Friend NotInheritable Class GroupManager
    Protected Friend Shared ReadOnly lockInitialized As GroupManager
End Class

Friend NotInheritable Class GroupProvider
    ''' <summary>
    ''' The field's value is Nothing unless a shared constructor sets it, so
    ''' GroupProvider.lockInitialized.ToString() throws NullReferenceException rather than returning
    ''' the type name.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As GroupProvider
End Class

Friend NotInheritable Class GroupQueue
    Protected Friend Shared ReadOnly lockInitialized As GroupQueue
End Class

Friend NotInheritable Class GroupResolver
    Protected Friend Shared ReadOnly lockInitialized As GroupResolver
End Class

Friend NotInheritable Class GroupSerializer
    Protected Friend Shared ReadOnly lockInitialized As GroupSerializer
End Class

Friend NotInheritable Class GroupService
    Protected Friend Shared ReadOnly lockInitialized As GroupService
End Class

Friend NotInheritable Class GroupSettings
    Protected Friend Shared ReadOnly lockInitialized As GroupSettings
End Class

Friend NotInheritable Class GroupSite
    Protected Friend Shared ReadOnly lockInitialized As GroupSite
End Class

Friend NotInheritable Class GroupType
    Friend Shared ReadOnly lockInitialized As GroupType
End Class

''' <summary>
''' System.Drawing.Icon has the same simple name. In a file of this namespace that imports
''' System.Drawing, New Icon(path) binds here and does not compile, and an Icon-typed property of a
''' form cannot accept an instance of this class.
''' </summary>
Friend NotInheritable Class Icon
    Protected Friend Shared ReadOnly lockInitialized As Icon
End Class

Friend NotInheritable Class IconAttribute
    Protected Friend Shared ReadOnly lockInitialized As IconAttribute
End Class

Friend NotInheritable Class IconCollection
    Protected Friend Shared ReadOnly lockInitialized As IconCollection
End Class

Friend NotInheritable Class IconContext
    Protected Friend Shared ReadOnly lockInitialized As IconContext
End Class

Friend NotInheritable Class IconDictionary
    Protected Friend Shared ReadOnly lockInitialized As IconDictionary
End Class

Friend NotInheritable Class IconHelper
    Protected Friend Shared ReadOnly lockInitialized As IconHelper
End Class

Friend NotInheritable Class IconInfo
    Friend Shared ReadOnly lockInitialized As IconInfo
End Class

Friend NotInheritable Class IconLayout
    Friend Shared ReadOnly lockInitialized As IconLayout
End Class

Friend NotInheritable Class IconLoader
    Friend Shared ReadOnly lockInitialized As IconLoader
End Class

Friend NotInheritable Class IconOptions
    Protected Friend Shared ReadOnly lockInitialized As IconOptions
End Class

Friend NotInheritable Class IconQueue
    Friend Shared ReadOnly lockInitialized As IconQueue
End Class

Friend NotInheritable Class IconSerializer
    Protected Friend Shared ReadOnly lockInitialized As IconSerializer
End Class

Friend NotInheritable Class IconSet
    Friend Shared ReadOnly lockInitialized As IconSet
End Class

Friend NotInheritable Class IconSettings
    Protected Friend Shared ReadOnly lockInitialized As IconSettings
End Class

Friend NotInheritable Class IconStack
    Friend Shared ReadOnly lockInitialized As IconStack
End Class

Friend NotInheritable Class IconStream
    Protected Friend Shared ReadOnly lockInitialized As IconStream
End Class

Friend NotInheritable Class IconTable
    Friend Shared ReadOnly lockInitialized As IconTable
End Class

Friend NotInheritable Class IconType
    Protected Friend Shared ReadOnly lockInitialized As IconType
End Class

Friend NotInheritable Class ImageCollection
    Protected Friend Shared ReadOnly lockInitialized As ImageCollection
End Class

''' <summary>
''' System.Drawing.ImageConverter has the same name, and an unqualified reference in this namespace
''' binds to this class, which has no conversion members.
''' </summary>
Friend NotInheritable Class ImageConverter
    Friend Shared ReadOnly lockInitialized As ImageConverter
End Class

Friend NotInheritable Class ImageDesigner
    Protected Friend Shared ReadOnly lockInitialized As ImageDesigner
End Class

Friend NotInheritable Class ImageDictionary
    Friend Shared ReadOnly lockInitialized As ImageDictionary
End Class

Friend NotInheritable Class ImageEditor
    Protected Friend Shared ReadOnly lockInitialized As ImageEditor
End Class

Friend NotInheritable Class ImageFactory
    Protected Friend Shared ReadOnly lockInitialized As ImageFactory
End Class

Friend NotInheritable Class ImageHelper
    Protected Friend Shared ReadOnly lockInitialized As ImageHelper
End Class

Friend NotInheritable Class ImageInvoker
    Protected Friend Shared ReadOnly lockInitialized As ImageInvoker
End Class

''' <summary>
''' Windows Forms defines an ImageList component. With this class in scope, an unqualified ImageList
''' binds here, and it has no Images property or Dispose method.
''' </summary>
Friend NotInheritable Class ImageList
    Protected Friend Shared ReadOnly lockInitialized As ImageList
End Class

Friend NotInheritable Class ImageProvider
    Protected Friend Shared ReadOnly lockInitialized As ImageProvider
End Class

Friend NotInheritable Class ImageQueue
    Protected Friend Shared ReadOnly lockInitialized As ImageQueue
End Class

Friend NotInheritable Class ImageResolver
    Protected Friend Shared ReadOnly lockInitialized As ImageResolver
End Class

Friend NotInheritable Class ImageScope
    Protected Friend Shared ReadOnly lockInitialized As ImageScope
End Class

Friend NotInheritable Class ImageSerializer
    Protected Friend Shared ReadOnly lockInitialized As ImageSerializer
End Class

Friend NotInheritable Class ImageService
    Protected Friend Shared ReadOnly lockInitialized As ImageService
End Class

Friend NotInheritable Class ImageSet
    Protected Friend Shared ReadOnly lockInitialized As ImageSet
End Class

Friend NotInheritable Class ImageStack
    Protected Friend Shared ReadOnly lockInitialized As ImageStack
End Class

Friend NotInheritable Class ImageToken
    Friend Shared ReadOnly lockInitialized As ImageToken
End Class

Friend NotInheritable Class LineAttribute
    Protected Friend Shared ReadOnly lockInitialized As LineAttribute
End Class

''' <summary>
''' As with the other EventArgs-named classes here, it does not inherit System.EventArgs.
''' </summary>
Friend NotInheritable Class LineEventArgs
    Protected Friend Shared ReadOnly lockInitialized As LineEventArgs
End Class

Friend NotInheritable Class LineFactory
    Protected Friend Shared ReadOnly lockInitialized As LineFactory
End Class

Friend NotInheritable Class LineHelper
    Friend Shared ReadOnly lockInitialized As LineHelper
End Class

Friend NotInheritable Class LineInfo
    Protected Friend Shared ReadOnly lockInitialized As LineInfo
End Class

Friend NotInheritable Class LineLayout
    Protected Friend Shared ReadOnly lockInitialized As LineLayout
End Class

Friend NotInheritable Class LineManager
    Friend Shared ReadOnly lockInitialized As LineManager
End Class

Friend NotInheritable Class LineQueue
    Protected Friend Shared ReadOnly lockInitialized As LineQueue
End Class

Friend NotInheritable Class LineScope
    Protected Friend Shared ReadOnly lockInitialized As LineScope
End Class

Friend NotInheritable Class LineSite
    Friend Shared ReadOnly lockInitialized As LineSite
End Class

Friend NotInheritable Class LineStack
    Protected Friend Shared ReadOnly lockInitialized As LineStack
End Class

Friend NotInheritable Class LineToken
    Protected Friend Shared ReadOnly lockInitialized As LineToken
End Class

''' <summary>
''' LineType declares no values, so code that needs to distinguish kinds of lines has nothing here
''' to compare against.
''' </summary>
Friend NotInheritable Class LineType
    Protected Friend Shared ReadOnly lockInitialized As LineType
End Class

Friend NotInheritable Class MemoryAttribute
    Friend Shared ReadOnly lockInitialized As MemoryAttribute
End Class

''' <summary>
''' MemoryCollection holds no items and cannot be enumerated, indexed or counted.
''' </summary>
Friend NotInheritable Class MemoryCollection
    Protected Friend Shared ReadOnly lockInitialized As MemoryCollection
End Class

Friend NotInheritable Class MemoryConverter
    Friend Shared ReadOnly lockInitialized As MemoryConverter
End Class

Friend NotInheritable Class MemoryDesigner
    Protected Friend Shared ReadOnly lockInitialized As MemoryDesigner
End Class

Friend NotInheritable Class MemoryDictionary
    Friend Shared ReadOnly lockInitialized As MemoryDictionary
End Class

Friend NotInheritable Class MemoryEditor
    Protected Friend Shared ReadOnly lockInitialized As MemoryEditor
End Class

Friend NotInheritable Class MemoryHelper
    Protected Friend Shared ReadOnly lockInitialized As MemoryHelper
End Class

Friend NotInheritable Class MemoryList
    Protected Friend Shared ReadOnly lockInitialized As MemoryList
End Class

Friend NotInheritable Class MemoryLoader
    Protected Friend Shared ReadOnly lockInitialized As MemoryLoader
End Class

Friend NotInheritable Class MemoryOptions
    Friend Shared ReadOnly lockInitialized As MemoryOptions
End Class

Friend NotInheritable Class MemoryResolver
    Protected Friend Shared ReadOnly lockInitialized As MemoryResolver
End Class

Friend NotInheritable Class MemoryScope
    ''' <summary>
    ''' A reference to MemoryScope.lockInitialized from any code in the assembly compiles. Such a
    ''' reference yields Nothing until a shared constructor of MemoryScope assigns the field.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As MemoryScope
End Class

Friend NotInheritable Class MemorySerializer
    Protected Friend Shared ReadOnly lockInitialized As MemorySerializer
End Class

Friend NotInheritable Class MemoryService
    Protected Friend Shared ReadOnly lockInitialized As MemoryService
End Class

Friend NotInheritable Class MemorySet
    Protected Friend Shared ReadOnly lockInitialized As MemorySet
End Class

Friend NotInheritable Class MemorySettings
    Protected Friend Shared ReadOnly lockInitialized As MemorySettings
End Class

Friend NotInheritable Class MemorySite
    Protected Friend Shared ReadOnly lockInitialized As MemorySite
End Class

Friend NotInheritable Class MemoryStack
    Protected Friend Shared ReadOnly lockInitialized As MemoryStack
End Class

Friend NotInheritable Class MemoryTable
    Protected Friend Shared ReadOnly lockInitialized As MemoryTable
End Class

Friend NotInheritable Class MenuAttribute
    Friend Shared ReadOnly lockInitialized As MenuAttribute
End Class

Friend NotInheritable Class MenuCollection
    Protected Friend Shared ReadOnly lockInitialized As MenuCollection
End Class

Friend NotInheritable Class MenuContext
    Protected Friend Shared ReadOnly lockInitialized As MenuContext
End Class

Friend NotInheritable Class MenuConverter
    Protected Friend Shared ReadOnly lockInitialized As MenuConverter
End Class

Friend NotInheritable Class MenuDesigner
    Protected Friend Shared ReadOnly lockInitialized As MenuDesigner
End Class

Friend NotInheritable Class MenuDictionary
    Friend Shared ReadOnly lockInitialized As MenuDictionary
End Class

Friend NotInheritable Class MenuEditor
    Friend Shared ReadOnly lockInitialized As MenuEditor
End Class

Friend NotInheritable Class MenuFactory
    Protected Friend Shared ReadOnly lockInitialized As MenuFactory
End Class

Friend NotInheritable Class MenuHelper
    Protected Friend Shared ReadOnly lockInitialized As MenuHelper
End Class

''' <summary>
''' An unqualified MenuItem in this namespace binds to this class ahead of any MenuItem from an
''' imported namespace, so UI code that needs another MenuItem must qualify the name fully.
''' </summary>
Friend NotInheritable Class MenuItem
    Friend Shared ReadOnly lockInitialized As MenuItem
End Class

Friend NotInheritable Class MenuItemAttribute
    Friend Shared ReadOnly lockInitialized As MenuItemAttribute
End Class

Friend NotInheritable Class MenuItemCollection
    Friend Shared ReadOnly lockInitialized As MenuItemCollection
End Class

Friend NotInheritable Class MenuItemContext
    Friend Shared ReadOnly lockInitialized As MenuItemContext
End Class

Friend NotInheritable Class MenuItemConverter
    Protected Friend Shared ReadOnly lockInitialized As MenuItemConverter
End Class

Friend NotInheritable Class MenuItemDesigner
    Protected Friend Shared ReadOnly lockInitialized As MenuItemDesigner
End Class

Friend NotInheritable Class MenuItemEditor
    Protected Friend Shared ReadOnly lockInitialized As MenuItemEditor
End Class

Friend NotInheritable Class MenuItemEventArgs
    ''' <summary>
    ''' Not an EventArgs subclass, so it cannot serve as the e argument of a standard EventHandler.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As MenuItemEventArgs
End Class

Friend NotInheritable Class MenuItemFactory
    Protected Friend Shared ReadOnly lockInitialized As MenuItemFactory
End Class

Friend NotInheritable Class MenuItemLayout
    Protected Friend Shared ReadOnly lockInitialized As MenuItemLayout
End Class

Friend NotInheritable Class MenuItemManager
    Protected Friend Shared ReadOnly lockInitialized As MenuItemManager
End Class

Friend NotInheritable Class MenuItemOptions
    Protected Friend Shared ReadOnly lockInitialized As MenuItemOptions
End Class

Friend NotInheritable Class MenuItemProvider
    Protected Friend Shared ReadOnly lockInitialized As MenuItemProvider
End Class

Friend NotInheritable Class MenuItemQueue
    Protected Friend Shared ReadOnly lockInitialized As MenuItemQueue
End Class

Friend NotInheritable Class MenuItemResolver
    Protected Friend Shared ReadOnly lockInitialized As MenuItemResolver
End Class

Friend NotInheritable Class MenuItemScope
    Protected Friend Shared ReadOnly lockInitialized As MenuItemScope
End Class

''' <summary>
''' A value type, unlike every class around it. Assignment, passing ByVal and reading it out of
''' a collection all copy the three fields. The list and the object held in Value are
''' references, so every copy still points at the same list and the same object. Text is a
''' String, which cannot be changed in place, so a copy never sees a later change to another
''' copy's Text.
''' </summary>
Public Structure MenuItemSerializer
#Region "Member Declarations"
    ''' <summary>
    ''' In a default instance (Dim x As MenuItemSerializer, or New MenuItemSerializer()) this
    ''' field is Nothing, not an empty list. Assign a List(Of AssemblyScope) before calling Add
    ''' or reading Count, or those calls throw NullReferenceException. Two copies made after the
    ''' list is assigned share it, so an Add through one copy shows up in the other. Assigning a
    ''' new list to one copy does not affect the others.
    ''' </summary>
    Public lockInitialized As List(Of AssemblyScope)
    ''' <summary>
    ''' Nothing by default. A value type assigned here is boxed, and copies of the structure
    ''' share that same box. Unboxing with the wrong type, or reading Nothing into a value type,
    ''' is left to the reader of this field.
    ''' </summary>
    Public Value As Object
    ''' <summary>
    ''' Nothing by default, not an empty string. Code that calls String members on it must
    ''' handle Nothing first. Comparison with = in Visual Basic treats Nothing and an empty
    ''' string as equal, but String.Equals and .Length do not.
    ''' </summary>
    Public Text As String
#End Region
End Structure

''' <summary>
''' Same shape as the classes before the structure. Only MenuItemSerializer in this file is a
''' value type or Public. A Friend type cannot appear in the signature of a Public member
''' outside its assembly, so keep these classes out of public signatures unless their access
''' changes too.
''' </summary>
Friend NotInheritable Class MenuItemSet
    ''' <summary>
    ''' MenuItemSerializer's lockInitialized is an instance field of type List(Of AssemblyScope).
    ''' This one is Shared, ReadOnly and typed as its own class. The same member name therefore
    ''' means different things, and code written for one cannot be pointed at the other.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As MenuItemSet
End Class

Friend NotInheritable Class MenuItemSettings
    ''' <summary>
    ''' Only a Shared Sub New of MenuItemSettings can assign this field. Callers that need settings
    ''' must get them from elsewhere, since the class has no other members.
    ''' </summary>
    Friend Shared ReadOnly lockInitialized As MenuItemSettings
End Class

Friend NotInheritable Class MenuItemSite
    Friend Shared ReadOnly lockInitialized As MenuItemSite
End Class

''' <summary>
''' As with the other Stream-named classes, MenuItemStream is neither a System.IO.Stream nor
''' IDisposable.
''' </summary>
Friend NotInheritable Class MenuItemStream
    Protected Friend Shared ReadOnly lockInitialized As MenuItemStream
End Class

Friend NotInheritable Class MenuItemToken
    ''' <summary>
    ''' The last class repeats the shape of the others. Its Protected Friend field is visible across
    ''' the assembly exactly as a Friend field would be, and it reads as Nothing until a shared
    ''' constructor of MenuItemToken assigns it.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As MenuItemToken
End Class
