' Proxies the files call on their obfuscated names: each one line over the framework member its call sites imply.

Imports Microsoft.VisualBasic.CompilerServices

Partial Friend Class BuilderCollection
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class EmulatorSite
    Friend Shared Function NavigateReference(ByVal left As String, ByVal right As String, ByVal textCompare As Boolean) As Integer
        Return Operators.CompareString(left, right, textCompare)
    End Function
End Class

Partial Friend Class NodeConverter
    Friend Shared Function NavigateReference(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class PluginProvider
    Friend Shared Function NavigateReference(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Friend Class TemplateQueue
    Friend Shared Function NavigateCondition(ByVal left As String, ByVal right As String, ByVal textCompare As Boolean) As Integer
        Return Operators.CompareString(left, right, textCompare)
    End Function
End Class

Partial Friend Class AddinContext
    Friend Shared Function NavigateReference(ByVal instance As Object, ByVal arguments As Object(), ByVal argumentNames As String()) As Object
        Return NewLateBinding.LateIndexGet(instance, arguments, argumentNames)
    End Function
End Class

Partial Friend Class Symbol
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal name As String)
        control.Name = name
    End Sub
End Class

Partial Class ImageHelper
    Friend Shared Sub NavigateCondition(ByRef size As System.Drawing.Size, ByVal width As Integer, ByVal height As Integer)
        size = New System.Drawing.Size(width, height)
    End Sub
End Class

Partial Friend Class TextFileService
    Friend Shared Sub NavigateCondition(ByRef location As System.Drawing.Point, ByVal x As Integer, ByVal y As Integer)
        location = New System.Drawing.Point(x, y)
    End Sub
End Class

Partial Class ActionStream
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal size As System.Drawing.Size)
        control.Size = size
    End Sub
End Class

Partial Friend Class ComponentSerializer
    Friend Shared Function NavigateCondition(ByVal control As System.Windows.Forms.Control) As System.Windows.Forms.Control.ControlCollection
        Return control.Controls
    End Function
End Class

Partial Friend Class MenuItemManager
    Friend Shared Sub NavigateCondition(ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal child As System.Windows.Forms.Control)
        controls.Add(child)
    End Sub
End Class

Partial Class DockingPaneTable
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal location As System.Drawing.Point)
        control.Location = location
    End Sub
End Class

Partial Class Database
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal index As Integer)
        control.TabIndex = index
    End Sub
End Class

Partial Friend Class CommandAttribute
    Friend Shared Function NavigateReference(Of T)(ByVal items As IList(Of T), ByVal index As Integer) As T
        Return items(index)
    End Function
End Class

Partial Friend Class Assistant
    Friend Shared Function NavigateCondition(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Friend Class Connection
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class ReferenceOptions
    Friend Shared Function NavigateCondition(ByVal instance As Object, ByVal arguments As Object(), ByVal argumentNames As String()) As Object
        Return NewLateBinding.LateIndexGet(instance, arguments, argumentNames)
    End Function
End Class

Partial Friend Class LineSerializer
    Friend Shared Function NavigateReference(ByVal value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Partial Class Emulator
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class FunctionStream
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class MenuType
    Friend Shared Function NavigateReference(ByVal first As String, ByVal second As String) As String
        Return String.Concat(first, second)
    End Function
End Class

Partial Friend Class DeviceLoader
    Friend Shared Function NavigateReference() As List(Of ConfigStream)
        Return New List(Of ConfigStream)()
    End Function
End Class

Partial Friend Class SolutionScope
    Friend Shared Function CloseToolbox(ByVal value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class FileSettings
    Friend Shared Function NavigateCondition(ByVal value As Double) As Double
        Return Math.Abs(value)
    End Function
End Class

Partial Class AspectProvider
    Friend Shared Function NavigateCondition(ByVal x As Double, ByVal y As Double) As Double
        Return Math.Pow(x, y)
    End Function
End Class

Partial Class OptionsCollection
    Friend Shared Function NavigateCondition(ByVal value As Double) As Double
        Return Math.Sqrt(value)
    End Function
End Class

Partial Class ActionProvider
    Friend Shared Function DeleteStub(ByVal x As Double, ByVal y As Double) As Double
        Return Math.Pow(x, y)
    End Function
End Class

Partial Friend Class EmulatorType
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class ServerStream
    Friend Shared Sub NavigateReference(ByRef size As System.Drawing.Size, ByVal width As Integer, ByVal height As Integer)
        size = New System.Drawing.Size(width, height)
    End Sub
End Class

Partial Friend Class DirectoryInfo
    Friend Shared Sub NavigateReference(ByRef location As System.Drawing.Point, ByVal x As Integer, ByVal y As Integer)
        location = New System.Drawing.Point(x, y)
    End Sub
End Class

Partial Friend Class VectorSite
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal name As String)
        control.Name = name
    End Sub
End Class

Partial Friend Class GroupDesigner
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal location As System.Drawing.Point)
        control.Location = location
    End Sub
End Class

Partial Friend Class PaneLayout
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal size As System.Drawing.Size)
        control.Size = size
    End Sub
End Class

Partial Friend Class ConfigManager
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal index As Integer)
        control.TabIndex = index
    End Sub
End Class

Partial Class ActionStack
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class BuilderStack
    Friend Shared Function NavigateReference(ByVal control As System.Windows.Forms.Control) As System.Windows.Forms.Control.ControlCollection
        Return control.Controls
    End Function
End Class

Partial Friend Class ProjectDictionary
    Friend Shared Sub NavigateReference(ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal child As System.Windows.Forms.Control)
        controls.Add(child)
    End Sub
End Class

Partial Friend Class BookmarkEventArgs
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class ConnectionLoader
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class RegistryEventArgs
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.ConcatenateObject(left, right)
    End Function
End Class

Partial Friend Class NetworkSettings
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class CommandList
    Friend Shared Sub NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Friend Class QueueSerializer
    Friend Shared Function NavigateCondition(ByVal box As System.Windows.Forms.ComboBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Partial Friend Class MethodResolver
    Friend Shared Function NavigateCondition(ByVal value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Partial Friend Class ReferenceContext
    Friend Shared Function NavigateCondition(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Add(left, right)
    End Function
End Class

Partial Friend Class OutlineContext
    Friend Shared Function NavigateReference(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Add(left, right)
    End Function
End Class

Partial Friend Class BuilderOptions
    Friend Shared Function NavigateReference(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Subtract(left, right)
    End Function
End Class

Partial Friend Class MenuItemEventArgs
    Friend Shared Function NavigateReference(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Multiply(left, right)
    End Function
End Class

Partial Friend Class Server
    Friend Shared Function NavigateReference(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Friend Class ActivityQueue
    Friend Shared Function NavigateReference(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Friend Class ProcessOptions
    Friend Shared Function NavigateReference(ByVal value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class DiskCollection
    Friend Shared Function SearchServer(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class DomainStream
    Friend Shared Function NavigateReference(ByVal text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Class ConnectionOptions
    Friend Shared Function NavigateCondition(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Class PartitionType
    Friend Shared Function NavigateCondition(ByVal node As System.Xml.XmlNode, ByVal xpath As String) As System.Xml.XmlNode
        Return node.SelectSingleNode(xpath)
    End Function
End Class

Partial Friend Class ImageSettings
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode, ByVal xpath As String) As System.Xml.XmlNode
        Return node.SelectSingleNode(xpath)
    End Function
End Class

Partial Friend Class PcitureService
    Friend Shared Function NavigateCondition(ByVal node As System.Xml.XmlNode) As String
        Return node.InnerText
    End Function
End Class

Partial Friend Class DockingPaneHelper
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.ConcatenateObject(left, right)
    End Function
End Class

Partial Friend Class PluginEventArgs
    Friend Shared Function NavigateReference(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

Partial Friend Class QueueOptions
    Friend Shared Function NavigateReference(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class ActionCollection
    Friend Shared Function NavigateCondition(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Multiply(left, right)
    End Function
End Class

Partial Friend Class WindowType
    Friend Shared Function NavigateReference(ByVal x As Double, ByVal y As Double) As Double
        Return Math.Pow(x, y)
    End Function
End Class

Partial Friend Class ResourceDictionary
    Friend Shared Function NavigateReference(ByVal value As Double) As Double
        Return Math.Sqrt(value)
    End Function
End Class

Partial Friend Class MenuInvoker
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Friend Class PcitureLayout
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Class BookmarkContext
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer) As List(Of T)
        Return list.GetRange(index, count)
    End Function
End Class

Partial Friend Class PcitureResolver
    Friend Shared Function NavigateCondition(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer) As List(Of T)
        Return list.GetRange(index, count)
    End Function
End Class

Partial Friend Class TextFileDesigner
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class MenuItemHelper
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IList(Of T), ByVal index As Integer) As T
        Return items(index)
    End Function
End Class

Partial Friend Class QueueLayout
    Friend Shared Function NavigateCondition(ByVal left As String, ByVal right As String) As String
        Return String.Concat(left, right)
    End Function
End Class

Partial Friend Class FormCollection
    Friend Shared Function NavigateCondition(ByVal first As String, ByVal second As String, ByVal third As String) As String
        Return String.Concat(first, second, third)
    End Function
End Class

Partial Friend Class ImageSet
    Friend Shared Function NavigateReference(ByVal instance As Object, ByVal type As Type, ByVal memberName As String, ByVal arguments As Object(), ByVal argumentNames As String(), ByVal typeArguments As Type(), ByVal copyBack As Boolean()) As Object
        Return NewLateBinding.LateGet(instance, type, memberName, arguments, argumentNames, typeArguments, copyBack)
    End Function
End Class

Partial Friend Class DatabaseResolver
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class QueueManager
    Friend Shared Sub NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Friend Class DomainConverter
    Friend Shared Function NavigateCondition(ByVal first As String, ByVal second As String) As String
        Return String.Concat(first, second)
    End Function
End Class

Partial Friend Class ConnectionType
    Friend Shared Function NavigateReference(ByVal left As Double, ByVal right As Double) As Double
        Return left + right
    End Function
End Class

Partial Friend Class PaneInvoker
    Friend Shared Function NavigateReference(ByVal text As String) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text)
    End Function
End Class

Partial Friend Class AddinInfo
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.ListBox) As System.Windows.Forms.ListBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Friend Class ConnectionAttribute
    Friend Shared Function NavigateReference(ByVal items As System.Collections.IList, ByVal item As Object) As Integer
        Return items.Add(item)
    End Function
End Class

Partial Friend Class File
    Friend Shared Function NavigateReference(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Friend Class ComponentFactory
    Friend Shared Function NavigateReference() As List(Of Integer)
        Return New List(Of Integer)()
    End Function
End Class

Partial Friend Class TreeNodeEditor
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
End Class

Partial Friend Class MemoryCollection
    Friend Shared Function NavigateReference() As List(Of Object)
        Return New List(Of Object)()
    End Function
End Class

Partial Friend Class VectorConverter
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class CommandInvoker
    Friend Shared Function NavigateReference(ByVal value As Double) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class DatabaseManager
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class SymbolSite
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class ActivatorHelper
    Friend Shared Function NavigateReference(ByVal value As Long) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class PackageOptions
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IList(Of T), ByVal index As Integer) As T
        Return items(index)
    End Function
End Class

Partial Friend Class EditorProvider
    Friend Shared Function NavigateReference(ByVal value As Char) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class ToolbarSerializer
    Friend Shared Function NavigateReference(ByVal text As String, ByVal index As Integer) As Char
        Return text.Chars(index)
    End Function
End Class

Partial Friend Class SymbolStack
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class ReferenceLoader
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class TemplateFactory
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class MemoryQueue
    Friend Shared Sub NavigateReference(ByVal button As System.Windows.Forms.ButtonBase, ByVal value As Boolean)
        button.UseVisualStyleBackColor = value
    End Sub
End Class

Partial Friend Class XmlFileScope
    Friend Shared Function NavigateReference(ByVal container As System.Xml.Linq.XContainer, ByVal name As System.Xml.Linq.XName) As System.Xml.Linq.XElement
        Return container.Element(name)
    End Function
End Class

Partial Friend Class ToolbarTable
    Friend Shared Function NavigateReference(ByVal name As String) As System.Xml.Linq.XName
        Return System.Xml.Linq.XName.Get(name)
    End Function
End Class

Partial Friend Class RegistryScope
    Friend Shared Function NavigateReference(ByVal row As System.Windows.Forms.DataGridViewRow) As System.Windows.Forms.DataGridViewCellCollection
        Return row.Cells
    End Function
End Class

Partial Friend Class AssemblyToken
    Friend Shared Function NavigateReference(ByVal cells As System.Windows.Forms.DataGridViewCellCollection, ByVal index As Integer) As System.Windows.Forms.DataGridViewCell
        Return cells(index)
    End Function
End Class

Partial Friend Class ContextEventArgs
    Friend Shared Function NavigateReference(ByVal text As String) As Double
        Return Conversions.ToDouble(text)
    End Function
End Class

Partial Friend Class TemplateInvoker
    Friend Shared Function NavigateReference(ByVal text As String) As Integer
        Return Conversions.ToInteger(text)
    End Function
End Class

Partial Friend Class SelectionOptions
    Friend Shared Function NavigateReference(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Friend Class ClientList
    Friend Shared Function NavigateCondition() As List(Of AspectContext)
        Return New List(Of AspectContext)()
    End Function
End Class

Partial Friend Class PathDesigner
    Friend Shared Function NavigateReference() As System.Windows.Forms.Button
        Return New System.Windows.Forms.Button()
    End Function
End Class

Partial Friend Class Addin
    Friend Shared Function NavigateReference() As System.Windows.Forms.Label
        Return New System.Windows.Forms.Label()
    End Function
End Class

Partial Friend Class StoreSet
    Friend Shared Function NavigateReference(ByVal first As String, ByVal second As String, ByVal third As String) As String
        Return String.Concat(first, second, third)
    End Function
End Class

Partial Friend Class DiskHelper
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Boolean
        Return Operators.ConditionalCompareObjectEqual(left, right, False)
    End Function
End Class

Partial Friend Class ToolboxFactory
    Friend Shared Function NavigateReference(ByVal text As String, ByVal value As String) As Integer
        Return Strings.InStr(text, value)
    End Function
End Class

Partial Friend Class ReferenceCollection
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectLess(left, right, textCompare)
    End Function
End Class

Partial Friend Class ResourceInvoker
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.AndObject(left, right)
    End Function
End Class

Partial Friend Class IconAttribute
    Friend Shared Function NavigateReference(ByVal value As Object) As Boolean
        Return Conversions.ToBoolean(value)
    End Function
End Class

Partial Friend Class DeploymentStream
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class DockingPaneSite
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class XmlFileType
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.OrObject(left, right)
    End Function
End Class

Partial Friend Class ConditionQueue
    Friend Shared Function NavigateReference(ByVal handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function
End Class

Partial Friend Class TreeNodeCollection
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.SubtractObject(left, right)
    End Function
End Class

Partial Friend Class ActivitySettings
    Friend Shared Function NavigateReference(ByVal items As Array, ByVal rank As Integer) As Integer
        Return Information.UBound(items, rank)
    End Function
End Class

Partial Friend Class PartitionService
    Friend Shared Function NavigateCondition(ByVal text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Friend Class ContextScope
    Friend Shared Function NavigateReference(ByVal value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Friend Class ToolboxOptions
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Label, ByVal value As Boolean)
        control.AutoSize = value
    End Sub
End Class

Partial Friend Class Toolbox
    Friend Shared Function NavigateReference(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class IconSettings
    Friend Shared Sub NavigateReference(ByVal cell As System.Windows.Forms.DataGridViewCell, ByVal value As Object)
        cell.Value = value
    End Sub
End Class

Partial Friend Class EditorResolver
    Friend Shared Function NavigateReference(ByVal cell As System.Windows.Forms.DataGridViewCell) As Object
        Return cell.Value
    End Function
End Class

Partial Friend Class OutlineManager
    Friend Shared Function NavigateReference(ByVal text As String, ByVal totalWidth As Integer, ByVal paddingChar As Char) As String
        Return text.PadLeft(totalWidth, paddingChar)
    End Function
End Class

Partial Friend Class ViewFactory
    Friend Shared Function NavigateReference(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class StoreOptions
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode) As System.Xml.XmlNode
        Return node.ParentNode
    End Function
End Class

Partial Friend Class DirectoryService
    Friend Shared Function NavigateReference(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class ActionInfo
    Friend Shared Function NavigateReference(ByVal value As Double) As Double
        Return Math.Round(value)
    End Function
End Class

Partial Module IconSerializer
    Friend Function EnableControl(ByVal node As System.Xml.XmlNode) As String
        Return node.Name
    End Function
End Module

Partial Friend Class DriveAttribute
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.Enabled = value
    End Sub
End Class

Partial Friend Class ActivityProvider
    Friend Shared Function NavigateReference(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Friend Class XmlFileResolver
    Friend Shared Function NavigateCondition(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class MemoryLayout
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class PackageQueue
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list.Insert(index, item)
    End Sub
End Class

Partial Friend Class ActivityTable
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode) As String
        Return node.InnerText
    End Function
End Class

Partial Friend Class BookmarkSite
    Friend Shared Sub NavigateReference(ByVal items As Object, ByVal index1 As Integer, ByVal index2 As Integer, ByVal value As Object)
        NewLateBinding.LateIndexSet(items, New Object() {index1, index2, value}, Nothing)
    End Sub
End Class

Partial Friend Class CommandEditor
    Friend Shared Function NavigateReference(ByVal first As String, ByVal second As String, ByVal third As String, ByVal fourth As String) As String
        Return String.Concat(first, second, third, fourth)
    End Function
End Class

Partial Friend Class AssemblyEventArgs
    Friend Shared Function NavigateReference(ByVal text As String) As Date
        Return Conversions.ToDate(text)
    End Function
End Class

Partial Friend Class ToolbarService
    Friend Shared Function NavigateReference(ByVal text As String) As Long
        Return Conversions.ToLong(text)
    End Function
End Class

Partial Friend Class XmlFileInfo
    Friend Shared Function NavigateReference(ByVal name As String) As String
        Return Environment.GetEnvironmentVariable(name)
    End Function
End Class

Partial Friend Class DialogInfo
    Friend Shared Function NavigateReference() As Date
        Return DateTime.Now
    End Function
End Class

Partial Friend Class AssemblyService
    Friend Shared Function NavigateReference(ByVal later As Date, ByVal earlier As Date) As TimeSpan
        Return later.Subtract(earlier)
    End Function
End Class

Partial Friend Class NetworkOptions
    Friend Shared Function NavigateReference(ByVal span As TimeSpan) As Long
        Return CLng(span.TotalSeconds)
    End Function
End Class

Partial Friend Class DialogCollection
    Friend Shared Function NavigateReference(ByVal first As Date, ByVal second As Date) As Integer
        Return DateTime.Compare(first, second)
    End Function
End Class

Partial Friend Class StoreSite
    Friend Shared Sub NavigateReference(ByVal node As System.Xml.XmlNode, ByVal text As String)
        node.InnerText = text
    End Sub
End Class

Partial Friend Class Activator
    Friend Shared Function NavigateReference(ByVal value As Date) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class OutlineAttribute
    Friend Shared Function NavigateReference(ByVal document As System.Xml.XmlDocument) As String
        Return document.OuterXml
    End Function
End Class

Partial Friend Class OptionsFactory
    Friend Shared Function NavigateReference(ByVal path As String) As Date
        Return System.IO.File.GetCreationTime(path)
    End Function
End Class

Partial Friend Class ActivatorDictionary
    Friend Shared Function NavigateReference(ByVal path As String) As Date
        Return System.IO.File.GetLastWriteTime(path)
    End Function
End Class

Partial Friend Class ReferenceResolver
    Friend Shared Function NavigateReference(ByVal path As String) As Date
        Return System.IO.File.GetLastAccessTime(path)
    End Function
End Class

Partial Friend Class OutlineProvider
    Friend Shared Sub NavigateReference(ByVal path As String, ByVal time As Date)
        System.IO.File.SetCreationTime(path, time)
    End Sub
End Class

Partial Friend Class IconHelper
    Friend Shared Sub NavigateReference(ByVal path As String, ByVal time As Date)
        System.IO.File.SetLastWriteTime(path, time)
    End Sub
End Class

Partial Friend Class AddinSet
    Friend Shared Sub NavigateReference(ByVal path As String, ByVal time As Date)
        System.IO.File.SetLastAccessTime(path, time)
    End Sub
End Class

Partial Friend Class ClientAttribute
    Friend Shared Sub NavigateReference(ByVal path As String, ByVal text As String, ByVal encoding As System.Text.Encoding)
        System.IO.File.WriteAllText(path, text, encoding)
    End Sub
End Class

Partial Friend Class DiskResolver
    Friend Shared Function NavigateReference(ByVal text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Friend Class DriveService
    Friend Shared Function NavigateReference(ByVal text As String, ByVal length As Integer) As String
        Return Strings.Right(text, length)
    End Function
End Class

Partial Friend Class ActivatorSerializer
    Friend Shared Function NavigateReference(ByVal text As String, ByVal length As Integer) As String
        Return Strings.Left(text, length)
    End Function
End Class

Partial Friend Class StreamQueue
    Friend Shared Function NavigateReference() As System.IO.MemoryStream
        Return New System.IO.MemoryStream()
    End Function
End Class

Partial Friend Class AddinSettings
    Friend Shared Function NavigateReference(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm) As System.Security.Cryptography.ICryptoTransform
        Return algorithm.CreateEncryptor()
    End Function
End Class

Partial Friend Class MenuTable
    Friend Shared Sub NavigateReference(ByVal stream As System.IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        stream.Write(buffer, offset, count)
    End Sub
End Class

Partial Friend Class ToolbarSet
    Friend Shared Sub NavigateReference(ByVal stream As System.Security.Cryptography.CryptoStream)
        stream.FlushFinalBlock()
    End Sub
End Class

Partial Class TemplateHelper
    Friend Shared Function NavigateReference(ByVal stream As System.IO.MemoryStream) As Byte()
        Return stream.ToArray()
    End Function
End Class

Partial Friend Class FunctionSerializer
    Friend Shared Function NavigateReference(ByVal bytes As Byte()) As String
        Return Convert.ToBase64String(bytes)
    End Function
End Class

Partial Class DirectoryType
    Friend Shared Function NavigateReference(ByVal text As String) As Byte()
        Return Convert.FromBase64String(text)
    End Function
End Class

Partial Friend Class ViewCollection
    Friend Shared Function NavigateReference(ByVal bytes As Byte()) As System.IO.MemoryStream
        Return New System.IO.MemoryStream(bytes)
    End Function
End Class

Partial Friend Class GroupInfo
    Friend Shared Function NavigateReference(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal key As Byte(), ByVal iv As Byte()) As System.Security.Cryptography.ICryptoTransform
        Return algorithm.CreateDecryptor(key, iv)
    End Function
End Class

Partial Friend Class PcitureManager
    Friend Shared Function NavigateReference(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm) As Byte()
        Return algorithm.Key
    End Function
End Class

Partial Friend Class ServerInvoker
    Friend Shared Function NavigateReference(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm) As Byte()
        Return algorithm.IV
    End Function
End Class

Partial Friend Class StubContext
    Friend Shared Function NavigateReference(ByVal reader As System.IO.TextReader) As String
        Return reader.ReadToEnd()
    End Function
End Class
