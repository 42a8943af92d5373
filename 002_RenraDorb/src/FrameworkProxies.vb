' Proxies the files call on their obfuscated names: each one line over the framework member its call sites imply.

Imports Microsoft.VisualBasic.CompilerServices

Partial Friend Class BuilderCollection
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form, ByVal style As System.Windows.Forms.FormBorderStyle)
        form.FormBorderStyle = style
    End Sub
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
    Friend Shared Function NavigateCondition(ByVal text As String) As String
        Return Strings.Trim(text)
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
    Friend Shared Function NavigateReference(ByVal text As String, ByVal start As Integer, ByVal length As Integer) As String
        Return Strings.Mid(text, start, length)
    End Function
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
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.ContainerControl, ByVal mode As System.Windows.Forms.AutoScaleMode)
        control.AutoScaleMode = mode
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
    Friend Shared Function rstn(Of T)(ByVal items As IList(Of T), ByVal index As Integer) As T
        Return items(index)
    End Function
End Class

Partial Friend Class Assistant
    Friend Shared Function NavigateCondition(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
    Friend Shared Function NavigateReference(ByVal type As Type) As Integer
        Return System.Runtime.InteropServices.Marshal.SizeOf(type)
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

Partial Class LineSerializer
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

Partial Class SolutionScope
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

Partial Friend Class Component
    Friend Shared Sub NavigateCondition(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Value = value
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
        Return Operators.AddObject(left, right)
    End Function
End Class

Partial Friend Class NetworkSettings
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.ContainerControl, ByVal mode As System.Windows.Forms.AutoScaleMode)
        control.AutoScaleMode = mode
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
    Friend Shared Sub NavigateReference(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        items(key) = value
    End Sub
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
        Return Decimal.Subtract(left, right)
    End Function
End Class

Partial Friend Class BuilderOptions
    Friend Shared Function NavigateReference(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Add(left, right)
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

Partial Class DomainStream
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
    Friend Shared Function NavigateCondition(ByVal path As String) As String
        Return System.IO.Path.GetFullPath(path)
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
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Date
        Return certificate.NotBefore
    End Function
End Class

Partial Friend Class FormCollection
    Friend Shared Function NavigateCondition(ByVal first As String, ByVal second As String, ByVal third As String) As String
        Return String.Concat(first, second, third)
    End Function
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Date
        Return certificate.NotAfter
    End Function
End Class

Partial Friend Class ImageSet
    Friend Shared Function NavigateReference(ByVal instance As Object, ByVal type As Type, ByVal memberName As String, ByVal arguments As Object(), ByVal argumentNames As String(), ByVal typeArguments As Type(), ByVal copyBack As Boolean()) As Object
        Return NewLateBinding.LateGet(instance, type, memberName, arguments, argumentNames, typeArguments, copyBack)
    End Function
End Class

Partial Friend Class BuilderSettings
    Friend Shared Function NavigateReference() As System.Windows.Forms.GroupBox
        Return New System.Windows.Forms.GroupBox()
    End Function
End Class

Partial Friend Class DatabaseResolver
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class QueueManager
    Friend Shared Sub NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
    Friend Shared ReadOnly pathHeader As QueueManager
End Class

Partial Friend Class DomainConverter
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.AddObject(left, right)
    End Function
End Class

Partial Friend Class AssemblyProvider
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form)
        form.Dispose()
    End Sub
End Class

Partial Friend Class ConnectionType
    Friend Shared Function NavigateReference(ByVal value As Double, ByVal digits As Integer) As Double
        Return Math.Round(value, digits)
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

Partial Friend Class CommandQueue
    Friend Shared Sub NavigateReference(ByVal item As IDisposable)
        item.Dispose()
    End Sub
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
    Friend Shared Function NavigateReference(ByVal value As Object) As Double
        Return Conversions.ToDouble(value)
    End Function
End Class

Partial Friend Class TemplateFactory
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class DockingPaneService
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectLess(left, right, textCompare)
    End Function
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

Partial Class ToolbarTable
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
    Friend Shared Function NavigateCondition(ByVal text As String) As Char
        Return Conversions.ToChar(text)
    End Function
End Class

Partial Friend Class DiskHelper
    Friend Shared Function NavigateReference(ByVal text As String, ByVal value As String) As Boolean
        Return text.Contains(value)
    End Function
End Class

Partial Friend Class ToolboxFactory
    Friend Shared Function NavigateReference(ByVal text As String, ByVal value As String) As Integer
        Return Strings.InStr(text, value)
    End Function
    Friend Shared Function NavigateCondition(ByVal text As String) As Decimal
        Return Conversions.ToDecimal(text)
    End Function
End Class

Partial Friend Class ReferenceCollection
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectLess(left, right, textCompare)
    End Function
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form, ByVal size As System.Drawing.Size)
        form.ClientSize = size
    End Sub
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
    Friend Shared Sub NavigateCondition(ByVal request As System.Net.WebRequest, ByVal method As String)
        request.Method = method
    End Sub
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
    Friend Shared Function NavigateCondition(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Add(left, right)
    End Function
End Class

Partial Friend Class DirectoryAttribute
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.PictureBox, ByVal mode As System.Windows.Forms.PictureBoxSizeMode)
        box.SizeMode = mode
    End Sub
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
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.Enabled = value
    End Sub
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

Partial Class OutlineDictionary
    Friend Shared Sub NavigateCondition(ByVal item As IDisposable)
        item.Dispose()
    End Sub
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
    Friend Shared Function NavigateCondition() As String
        Return Environment.NewLine
    End Function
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
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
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
    Friend Shared Sub NavigateCondition(ByVal items As Dictionary(Of String, String), ByVal key As String, ByVal value As String)
        items.Add(key, value)
    End Sub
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
    Friend Shared Sub NavigateCondition(ByVal item As IDisposable)
        item.Dispose()
    End Sub
End Class

Partial Friend Class StubContext
    Friend Shared Function NavigateReference(ByVal reader As System.IO.TextReader) As String
        Return reader.ReadToEnd()
    End Function
End Class

Partial Friend Class DirectoryLayout
    Friend Shared Function NavigateReference() As System.ComponentModel.Container
        Return New System.ComponentModel.Container()
    End Function
End Class

Partial Friend Class ActionLayout
    Friend Shared Function NavigateReference() As System.Windows.Forms.DataGridView
        Return New System.Windows.Forms.DataGridView()
    End Function
End Class

Partial Friend Class QueueHelper
    Friend Shared Function NavigateReference(ByVal container As System.ComponentModel.IContainer) As System.Windows.Forms.ContextMenuStrip
        Return New System.Windows.Forms.ContextMenuStrip(container)
    End Function
End Class

Partial Friend Class PluginInvoker
    Friend Shared Function NavigateReference() As System.Windows.Forms.ToolStripMenuItem
        Return New System.Windows.Forms.ToolStripMenuItem()
    End Function
End Class

Partial Friend Class BuilderInvoker
    Friend Shared Function NavigateReference() As System.Windows.Forms.ListBox
        Return New System.Windows.Forms.ListBox()
    End Function
End Class

Partial Friend Class DeploymentService
    Friend Shared Function NavigateReference() As System.Windows.Forms.Panel
        Return New System.Windows.Forms.Panel()
    End Function
End Class

Partial Friend Class VectorScope
    Friend Shared Function NavigateReference() As System.Windows.Forms.CheckBox
        Return New System.Windows.Forms.CheckBox()
    End Function
End Class

Partial Friend Class DialogStack
    Friend Shared Function NavigateReference() As System.Windows.Forms.ProgressBar
        Return New System.Windows.Forms.ProgressBar()
    End Function
End Class

Partial Friend Class StreamDictionary
    Friend Shared Function NavigateReference() As System.Windows.Forms.DataGridViewCheckBoxColumn
        Return New System.Windows.Forms.DataGridViewCheckBoxColumn()
    End Function
End Class

Partial Friend Class TextFileList
    Friend Shared Function NavigateReference() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return New System.Windows.Forms.DataGridViewTextBoxColumn()
    End Function
End Class

Partial Friend Class VectorAttribute
    Friend Shared Function NavigateReference() As System.Windows.Forms.DataGridViewButtonColumn
        Return New System.Windows.Forms.DataGridViewButtonColumn()
    End Function
End Class

Partial Friend Class ActivatorType
    Friend Shared Sub NavigateReference(ByVal component As System.ComponentModel.ISupportInitialize)
        component.BeginInit()
    End Sub
End Class

Partial Friend Class RegistryType
    Friend Shared Sub NavigateReference(ByVal component As System.ComponentModel.ISupportInitialize)
        component.EndInit()
    End Sub
End Class

Partial Friend Class DialogContext
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control)
        control.SuspendLayout()
    End Sub
End Class

Partial Friend Class BitmapSite
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal performLayout As Boolean)
        control.ResumeLayout(performLayout)
    End Sub
    Friend Shared Function NavigateCondition(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Partial Friend Class ViewTable
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control)
        control.PerformLayout()
    End Sub
End Class

Partial Friend Class NodeTable
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As Boolean)
        grid.AllowUserToAddRows = value
    End Sub
End Class

Partial Friend Class NetworkDesigner
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As Boolean)
        grid.AllowUserToDeleteRows = value
    End Sub
End Class

Partial Friend Class StubInfo
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As Boolean)
        grid.AllowUserToResizeColumns = value
    End Sub
End Class

Partial Friend Class ClientInvoker
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As Boolean)
        grid.AllowUserToResizeRows = value
    End Sub
End Class

Partial Friend Class PackageSerializer
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As System.Windows.Forms.BorderStyle)
        grid.BorderStyle = value
    End Sub
    Friend Shared Function NavigateCondition(Of TKey, TValue)(ByVal pair As KeyValuePair(Of TKey, TValue)) As TKey
        Return pair.Key
    End Function
End Class

Partial Friend Class ConditionCollection
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As System.Windows.Forms.DataGridViewHeaderBorderStyle)
        grid.ColumnHeadersBorderStyle = value
    End Sub
End Class

Partial Friend Class ToolbarConverter
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        grid.ColumnHeadersHeightSizeMode = value
    End Sub
End Class

Partial Friend Class NodeCollection
    Friend Shared Function NavigateReference(ByVal grid As System.Windows.Forms.DataGridView) As System.Windows.Forms.DataGridViewColumnCollection
        Return grid.Columns
    End Function
End Class

Partial Friend Class PackageContext
    Friend Shared Sub NavigateReference(ByVal columns As System.Windows.Forms.DataGridViewColumnCollection, ByVal items As System.Windows.Forms.DataGridViewColumn())
        columns.AddRange(items)
    End Sub
End Class

Partial Friend Class NetworkHelper
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As System.Windows.Forms.DataGridViewHeaderBorderStyle)
        grid.RowHeadersBorderStyle = value
    End Sub
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class VectorEventArgs
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As Boolean)
        grid.RowHeadersVisible = value
    End Sub
End Class

Partial Friend Class AspectList
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode)
        grid.RowHeadersWidthSizeMode = value
    End Sub
End Class

Partial Friend Class StreamManager
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal value As System.Windows.Forms.DataGridViewSelectionMode)
        grid.SelectionMode = value
    End Sub
    Friend Shared Function NavigateCondition() As System.Windows.Forms.OpenFileDialog
        Return New System.Windows.Forms.OpenFileDialog()
    End Function
End Class

Partial Friend Class OptionsScope
    Friend Shared Function NavigateReference(ByVal strip As System.Windows.Forms.ToolStrip) As System.Windows.Forms.ToolStripItemCollection
        Return strip.Items
    End Function
End Class

Partial Friend Class NetworkContext
    Friend Shared Sub NavigateReference(ByVal items As System.Windows.Forms.ToolStripItemCollection, ByVal values As System.Windows.Forms.ToolStripItem())
        items.AddRange(values)
    End Sub
    Friend Shared Function NavigateCondition(ByVal path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function
End Class

Partial Friend Class ResourceTable
    Friend Shared Sub NavigateReference(ByVal item As System.Windows.Forms.ToolStripItem, ByVal name As String)
        item.Name = name
    End Sub
End Class

Partial Friend Class FileSet
    Friend Shared Sub NavigateReference(ByVal item As System.Windows.Forms.ToolStripItem, ByVal size As System.Drawing.Size)
        item.Size = size
    End Sub
    Friend Shared Function NavigateCondition() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String)()
    End Function
End Class

Partial Friend Class ImageConverter
    Friend Shared Sub NavigateReference(ByVal item As System.Windows.Forms.ToolStripItem, ByVal text As String)
        item.Text = text
    End Sub
End Class

Partial Friend Class SelectionDesigner
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.ListControl, ByVal value As Boolean)
        box.FormattingEnabled = value
    End Sub
End Class

Partial Friend Class TextFileSerializer
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Friend Class DiskAttribute
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class Template
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.AutoSize = value
    End Sub
End Class

Partial Class ViewProvider
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.CheckBox, ByVal value As Boolean)
        box.Checked = value
    End Sub
End Class

Partial Friend Class TextFileManager
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.CheckBox, ByVal value As System.Windows.Forms.CheckState)
        box.CheckState = value
    End Sub
End Class

Partial Friend Class DatabaseSet
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.Visible = value
    End Sub
End Class

Partial Friend Class DialogScope
    Friend Shared Sub NavigateReference(ByVal label As System.Windows.Forms.Label, ByVal value As System.Drawing.ContentAlignment)
        label.TextAlign = value
    End Sub
End Class

Partial Friend Class ActivatorCollection
    Friend Shared Sub NavigateReference(ByVal column As System.Windows.Forms.DataGridViewColumn, ByVal value As Boolean)
        column.Frozen = value
    End Sub
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class AspectEventArgs
    Friend Shared Sub NavigateReference(ByVal column As System.Windows.Forms.DataGridViewColumn, ByVal text As String)
        column.HeaderText = text
    End Sub
End Class

Partial Class ProcessHelper
    Friend Shared Sub NavigateReference(ByVal column As System.Windows.Forms.DataGridViewColumn, ByVal name As String)
        column.Name = name
    End Sub
End Class

Partial Friend Class DirectoryScope
    Friend Shared Sub NavigateReference(ByVal column As System.Windows.Forms.DataGridViewColumn, ByVal value As Boolean)
        column.ReadOnly = value
    End Sub
End Class

Partial Friend Class StubList
    Friend Shared Sub NavigateReference(ByVal column As System.Windows.Forms.DataGridViewColumn, ByVal value As System.Windows.Forms.DataGridViewTriState)
        column.Resizable = value
    End Sub
End Class

Partial Friend Class WindowToken
    Friend Shared Sub NavigateReference(ByVal column As System.Windows.Forms.DataGridViewColumn, ByVal value As System.Windows.Forms.DataGridViewColumnSortMode)
        column.SortMode = value
    End Sub
End Class

Partial Friend Class FunctionManager
    Friend Shared Sub NavigateReference(ByVal column As System.Windows.Forms.DataGridViewColumn, ByVal width As Integer)
        column.Width = width
    End Sub
End Class

Partial Friend Class TreeNodeEventArgs
    Friend Shared Sub NavigateReference(ByRef size As System.Drawing.SizeF, ByVal width As Single, ByVal height As Single)
        size = New System.Drawing.SizeF(width, height)
    End Sub
End Class

Partial Friend Class ClientManager
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.ContainerControl, ByVal size As System.Drawing.SizeF)
        control.AutoScaleDimensions = size
    End Sub
End Class

Partial Friend Class ActionSettings
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal size As System.Drawing.Size)
        form.ClientSize = size
    End Sub
End Class

Partial Friend Class FormDictionary
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal style As System.Windows.Forms.FormBorderStyle)
        form.FormBorderStyle = style
    End Sub
End Class

Partial Friend Class ConfigAttribute
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.MaximizeBox = value
    End Sub
End Class

Partial Friend Class Path
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.MinimizeBox = value
    End Sub
End Class

Partial Class PageAttribute
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.ShowIcon = value
    End Sub
End Class

Partial Friend Class ContextStream
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal position As System.Windows.Forms.FormStartPosition)
        form.StartPosition = position
    End Sub
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal index As Integer)
        control.TabIndex = index
    End Sub
End Class

Partial Friend Class ResourceResolver
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class ProcessProvider
    Friend Shared Function NavigateReference(ByVal name As System.Security.Cryptography.X509Certificates.StoreName, ByVal location As System.Security.Cryptography.X509Certificates.StoreLocation) As System.Security.Cryptography.X509Certificates.X509Store
        Return New System.Security.Cryptography.X509Certificates.X509Store(name, location)
    End Function
End Class

Partial Friend Class FormStream
    Friend Shared Sub NavigateReference(ByVal store As System.Security.Cryptography.X509Certificates.X509Store, ByVal flags As System.Security.Cryptography.X509Certificates.OpenFlags)
        store.Open(flags)
    End Sub
End Class

Partial Friend Class ResourceQueue
    Friend Shared Function NavigateReference(ByVal store As System.Security.Cryptography.X509Certificates.X509Store) As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return store.Certificates
    End Function
End Class

Partial Friend Class ActivityResolver
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class BuilderManager
    Friend Shared Function NavigateReference(ByVal first As String, ByVal second As String, ByVal third As String, ByVal fourth As String) As String
        Return String.Concat(first, second, third, fourth)
    End Function
    Friend Shared Function NavigateReference() As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return New System.Security.Cryptography.X509Certificates.X509Certificate2Collection()
    End Function
End Class

Partial Friend Class AssemblyFactory
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As String
        Return certificate.Subject
    End Function
End Class

Partial Friend Class PartitionLayout
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As String
        Return certificate.Issuer
    End Function
End Class

Partial Friend Class PaneList
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Date
        Return certificate.NotBefore
    End Function
End Class

Partial Friend Class Action
    Friend Shared Function NavigateReference(ByVal value As Date) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class SymbolEventArgs
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Date
        Return certificate.NotAfter
    End Function
End Class

Partial Friend Class LineProvider
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Boolean
        Return certificate.Verify()
    End Function
End Class

Partial Friend Class NodeStream
    Friend Shared Function NavigateReference(ByVal items As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, ByVal index As Integer) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Return items(index)
    End Function
End Class

Partial Friend Class ProjectQueue
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.ListControl) As Integer
        Return box.SelectedIndex
    End Function
End Class

Partial Friend Class RegistryService
    Friend Shared Function NavigateReference(ByVal items As System.Windows.Forms.ListBox.ObjectCollection, ByVal item As Object) As Integer
        Return items.Add(item)
    End Function
End Class

Partial Friend Class DriveScope
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.ListBox) As System.Windows.Forms.ListBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Friend Class FileTable
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.ListControl, ByVal index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Partial Friend Class ControlAttribute
    Friend Shared Function NavigateReference(ByVal items As Dictionary(Of String, String), ByVal key As String) As String
        Return items(key)
    End Function
End Class

Partial Friend Class OptionsSettings
    Friend Shared Function NavigateReference(ByVal value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
    Friend Shared Function DeleteStub(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
    Friend Shared Function NavigateCondition(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Friend Class DirectoryHelper
    Friend Shared Function NavigateReference(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class ServerSerializer
    Friend Shared Function NavigateReference(ByVal pair As KeyValuePair(Of String, String)) As String
        Return pair.Key
    End Function
End Class

Partial Friend Class ReferenceInvoker
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class XmlFileEditor
    Friend Shared Sub NavigateReference(ByVal items As Dictionary(Of String, String), ByVal key As String, ByVal value As String)
        items.Add(key, value)
    End Sub
    Friend Shared Function NavigateCondition(ByVal value As Integer) As Integer
        Return Math.Abs(value)
    End Function
End Class

Partial Friend Class DeploymentOptions
    Friend Shared Function NavigateCondition(ByVal text As Object) As Boolean
        Return Information.IsNumeric(text)
    End Function
End Class

Partial Friend Class MethodList
    Friend Shared Function NavigateReference(ByVal grid As System.Windows.Forms.DataGridView) As System.Windows.Forms.DataGridViewRowCollection
        Return grid.Rows
    End Function
End Class

Partial Friend Class PageInvoker
    Friend Shared Function NavigateReference(ByVal rows As System.Windows.Forms.DataGridViewRowCollection) As Integer
        Return rows.Add()
    End Function
End Class

Partial Friend Class SelectionQueue
    Friend Shared Function NavigateReference(ByVal rows As System.Windows.Forms.DataGridViewRowCollection) As Integer
        Return rows.Count
    End Function
End Class

Partial Friend Class TemplateDictionary
    Friend Shared Function NavigateReference(ByVal rows As System.Windows.Forms.DataGridViewRowCollection, ByVal index As Integer) As System.Windows.Forms.DataGridViewRow
        Return rows(index)
    End Function
End Class

Partial Friend Class MemoryEditor
    Friend Shared Function NavigateReference(ByVal row As System.Windows.Forms.DataGridViewRow) As Integer
        Return row.Index
    End Function
End Class

Partial Friend Class IconSite
    Friend Shared Sub NavigateReference(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Maximum = value
    End Sub
End Class

Partial Friend Class DeviceQueue
    Friend Shared Sub NavigateReference(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Minimum = value
    End Sub
End Class

Partial Friend Class XmlFileStream
    Friend Shared Sub NavigateReference(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Value = value
    End Sub
End Class

Partial Friend Class DriveSite
    Friend Shared Function NavigateReference(ByVal bar As System.Windows.Forms.ProgressBar) As Integer
        Return bar.Value
    End Function
End Class

Partial Class BuilderLoader
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class MenuItemInvoker
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class ToolbarEditor
    Friend Shared Function NavigateReference(Of T)(ByVal items As IList(Of T), ByVal index As Integer) As T
        Return items(index)
    End Function
End Class

Partial Class DatabaseEventArgs
    Friend Shared Sub NavigateReference(Of T)(ByVal items As List(Of T), ByVal item As T)
        items.Add(item)
    End Sub
End Class

Partial Friend Class XmlFileInvoker
    Friend Shared Function NavigateReference(ByVal path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function
End Class

Partial Friend Class TemplateStack
    Friend Shared Function NavigateReference() As Guid
        Return Guid.NewGuid()
    End Function
End Class

Partial Friend Class DeploymentProvider
    Friend Shared Sub NavigateReference(ByVal dialog As System.Windows.Forms.FileDialog, ByVal fileName As String)
        dialog.FileName = fileName
    End Sub
End Class

Partial Friend Class OptionsInfo
    Friend Shared Function NavigateReference(ByVal dialog As System.Windows.Forms.CommonDialog) As System.Windows.Forms.DialogResult
        Return dialog.ShowDialog()
    End Function
End Class

Partial Friend Class WindowQueue
    Friend Shared Function NavigateReference(ByVal text As String) As System.Xml.Linq.XDocument
        Return System.Xml.Linq.XDocument.Parse(text)
    End Function
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control)
        control.SuspendLayout()
    End Sub
End Class

Partial Friend Class StreamOptions
    Friend Shared Function NavigateReference(ByVal document As System.Xml.Linq.XDocument) As System.Xml.Linq.XElement
        Return document.Root
    End Function
    Friend Shared Function NavigateCondition(ByVal angle As Double) As Double
        Return Math.Cos(angle)
    End Function
End Class

Partial Friend Class DialogStream
    Friend Shared Function NavigateReference(ByVal element As System.Xml.Linq.XElement, ByVal name As System.Xml.Linq.XName) As System.Xml.Linq.XAttribute
        Return element.Attribute(name)
    End Function
End Class

Partial Friend Class StubManager
    Friend Shared Sub NavigateReference(ByVal attribute As System.Xml.Linq.XAttribute, ByVal value As String)
        attribute.Value = value
    End Sub
End Class

Partial Friend Class DialogProvider
    Friend Shared Function NavigateReference(ByVal element As System.Xml.Linq.XContainer, ByVal name As System.Xml.Linq.XName) As System.Xml.Linq.XElement
        Return element.Element(name)
    End Function
End Class

Partial Friend Class DomainToken
    Friend Shared Sub NavigateReference(ByVal element As System.Xml.Linq.XElement, ByVal value As String)
        element.Value = value
    End Sub
End Class

Partial Friend Class ConditionEventArgs
    Friend Shared Function NavigateReference(ByVal element As System.Xml.Linq.XElement) As System.Xml.Linq.XElement
        Return New System.Xml.Linq.XElement(element)
    End Function
End Class

Partial Friend Class ComponentDictionary
    Friend Shared Sub NavigateReference(ByVal parent As System.Xml.Linq.XContainer, ByVal child As Object)
        parent.Add(child)
    End Sub
End Class

Partial Friend Class FunctionService
    Friend Shared Sub NavigateReference(ByVal node As System.Xml.Linq.XNode)
        node.Remove()
    End Sub
End Class

Partial Friend Class EditorContext
    Friend Shared Function NavigateReference(ByVal first As String, ByVal second As String) As String
        Return System.IO.Path.Combine(first, second)
    End Function
End Class

Partial Friend Class DatabaseFactory
    Friend Shared Function NavigateReference(ByVal path As String) As String
        Return System.IO.Path.GetFileName(path)
    End Function
    Friend Shared Sub NavigateCondition(Of T)(ByVal items As T(), ByVal item As T, ByVal index As Integer)
        items(index) = item
    End Sub
End Class

Partial Friend Class TemplateLoader
    Friend Shared Function NavigateReference(Of T)(ByVal items As IList(Of T), ByVal index As Integer) As T
        Return items(index)
    End Function
    Friend Shared Function NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T) As Boolean
        Return list.Contains(item)
    End Function
End Class

Partial Friend Class ControlScope
    Friend Shared Function NavigateReference(ByVal dialog As System.Windows.Forms.FileDialog) As String
        Return dialog.FileName
    End Function
End Class

Partial Friend Class FormSerializer
    Friend Shared Function NavigateReference(ByVal path As String) As String
        Return System.IO.Path.GetFileName(path)
    End Function
End Class

Partial Friend Class ResourceSettings
    Friend Shared Function NavigateReference(ByVal codePage As Integer) As System.Text.Encoding
        Return System.Text.Encoding.GetEncoding(codePage)
    End Function
End Class

Partial Friend Class GroupResolver
    Friend Shared Function NavigateReference(ByVal encoding As System.Text.Encoding) As Ionic.Zip.ZipFile
        Return New Ionic.Zip.ZipFile(encoding)
    End Function
End Class

Partial Friend Class AddinList
    Friend Shared Function NavigateReference(ByVal document As System.Xml.Linq.XDocument) As String
        Return document.ToString()
    End Function
End Class

Partial Friend Class CommandHelper
    Friend Shared Function NavigateReference(ByVal zip As Ionic.Zip.ZipFile, ByVal entryName As String, ByVal content As Byte()) As Ionic.Zip.ZipEntry
        Return zip.AddEntry(entryName, content)
    End Function
    Friend Shared Function NavigateCondition(ByVal document As System.Xml.XmlDocument, ByVal target As String, ByVal data As String) As System.Xml.XmlProcessingInstruction
        Return document.CreateProcessingInstruction(target, data)
    End Function
End Class

Partial Friend Class NetworkManager
    Friend Shared Function NavigateReference(ByVal path As String) As Byte()
        Return System.IO.File.ReadAllBytes(path)
    End Function
End Class

Partial Friend Class DockingPaneLayout
    Friend Shared Function NavigateReference(ByVal zip As Ionic.Zip.ZipFile, ByVal path As String) As Ionic.Zip.ZipEntry
        Return zip.AddFile(path)
    End Function
End Class

Partial Friend Class BitmapOptions
    Friend Shared Sub NavigateReference(ByVal entry As Ionic.Zip.ZipEntry, ByVal name As String)
        entry.FileName = name
    End Sub
End Class

Partial Class SolutionDictionary
    Friend Shared Sub NavigateReference(ByVal zip As Ionic.Zip.ZipFile, ByVal path As String)
        zip.Save(path)
    End Sub
End Class

Partial Friend Class ActivatorOptions
    Friend Shared Function NavigateReference(ByVal data As Byte()) As System.Security.Cryptography.Pkcs.ContentInfo
        Return New System.Security.Cryptography.Pkcs.ContentInfo(data)
    End Function
    Friend Shared Sub NavigateCondition(ByVal label As System.Windows.Forms.Label, ByVal value As System.Drawing.ContentAlignment)
        label.TextAlign = value
    End Sub
End Class

Partial Friend Class ContextLayout
    Friend Shared Function NavigateReference(ByVal content As System.Security.Cryptography.Pkcs.ContentInfo, ByVal detached As Boolean) As System.Security.Cryptography.Pkcs.SignedCms
        Return New System.Security.Cryptography.Pkcs.SignedCms(content, detached)
    End Function
End Class

Partial Friend Class TemplateEventArgs
    Friend Shared Function NavigateReference(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As System.Security.Cryptography.Pkcs.CmsSigner
        Return New System.Security.Cryptography.Pkcs.CmsSigner(certificate)
    End Function
End Class

Partial Friend Class ServerList
    Friend Shared Function NavigateReference(ByVal signer As System.Security.Cryptography.Pkcs.CmsSigner) As System.Security.Cryptography.CryptographicAttributeObjectCollection
        Return signer.SignedAttributes
    End Function
End Class

Partial Friend Class AssistantStack
    Friend Shared Function NavigateReference() As System.Security.Cryptography.Pkcs.Pkcs9SigningTime
        Return New System.Security.Cryptography.Pkcs.Pkcs9SigningTime()
    End Function
End Class

Partial Friend Class PageScope
    Friend Shared Function NavigateReference(ByVal items As System.Security.Cryptography.CryptographicAttributeObjectCollection, ByVal item As System.Security.Cryptography.AsnEncodedData) As Integer
        Return items.Add(item)
    End Function
    Friend Shared Function NavigateCondition() As Guid
        Return Guid.NewGuid()
    End Function
End Class

Partial Friend Class PackageResolver
    Friend Shared Sub NavigateReference(ByVal cms As System.Security.Cryptography.Pkcs.SignedCms, ByVal signer As System.Security.Cryptography.Pkcs.CmsSigner, ByVal silent As Boolean)
        cms.ComputeSignature(signer, silent)
    End Sub
End Class

Partial Friend Class DialogHelper
    Friend Shared Function NavigateReference(ByVal cms As System.Security.Cryptography.Pkcs.SignedCms) As Byte()
        Return cms.Encode()
    End Function
End Class

Partial Friend Class FileContext
    Friend Shared Function NavigateReference() As Integer
        Return IntPtr.Size
    End Function
End Class

Partial Friend Class CommandManager
    Friend Shared Function NavigateReference(ByVal pointer As IntPtr) As String
        Return System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pointer)
    End Function
End Class

Partial Friend Class ReferenceEditor
    Friend Shared Function NavigateReference() As List(Of OutlineSettings)
        Return New List(Of OutlineSettings)()
    End Function
End Class

Partial Friend Class RegistryLoader
    Friend Shared Sub NavigateReference()
        ProjectData.ClearProjectError()
    End Sub
End Class

Partial Friend Class DeviceTable
    Friend Shared Function NavigateReference(ByVal parts As String()) As String
        Return String.Concat(parts)
    End Function
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As T()
        Return items.ToArray()
    End Function
End Class

Partial Friend Class MenuQueue
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class IconCollection
    Friend Shared Sub NavigateReference(Of T)(ByVal items As T(), ByVal item As T, ByVal index As Integer)
        items(index) = item
    End Sub
End Class

Partial Friend Class DockingPaneOptions
    Friend Shared Function NavigateCondition(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Partial Friend Class ProjectLoader
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Boolean
        Return Not Object.Equals(left, right)
    End Function
End Class

Partial Friend Class ProjectScope
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectNotEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class BuilderService
    Friend Shared Function NavigateReference(ByVal source As Array, ByVal destination As Array) As Array
        Return Utils.CopyArray(source, destination)
    End Function
End Class

Partial Friend Class AspectAttribute
    Friend Shared Function NavigateReference(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Partial Friend Class PageStack
    Friend Shared Function NavigateCondition(ByVal y As Double, ByVal x As Double) As Double
        Return Math.Atan2(y, x)
    End Function
End Class

Partial Friend Class PathScope
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class AddinResolver
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Friend Class StubCollection
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class ActivatorAttribute
    Friend Shared Function NavigateReference(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Friend Class AspectResolver
    Friend Shared Function NavigateCondition(ByVal file As System.IO.FileInfo) As String
        Return file.DirectoryName
    End Function
End Class

Partial Friend Class TreeNodeQueue
    Friend Shared Function NavigateReference(Of T)(ByVal items As IEnumerable(Of T)) As T()
        Return items.ToArray()
    End Function
End Class

Partial Friend Class QueueScope
    Friend Shared Function NavigateReference() As System.Web.Script.Serialization.JavaScriptSerializer
        Return New System.Web.Script.Serialization.JavaScriptSerializer()
    End Function
End Class

Partial Friend Class NodeDictionary
    Friend Shared Sub NavigateReference(ByVal serializer As System.Web.Script.Serialization.JavaScriptSerializer, ByVal length As Integer)
        serializer.MaxJsonLength = length
    End Sub
End Class

Partial Friend Class AddinStack
    Friend Shared Function NavigateReference() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String)()
    End Function
End Class

Partial Friend Class NodeAttribute
    Friend Shared Function NavigateReference(ByVal serializer As System.Web.Script.Serialization.JavaScriptSerializer, ByVal value As Object) As String
        Return serializer.Serialize(value)
    End Function
End Class

Partial Friend Class MemorySettings
    Friend Shared Function NavigateReference(ByVal url As String) As System.Net.WebRequest
        Return System.Net.WebRequest.Create(url)
    End Function
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.ListControl, ByVal value As Boolean)
        box.FormattingEnabled = value
    End Sub
End Class

Partial Friend Class ProcessList
    Friend Shared Sub NavigateReference(ByVal request As System.Net.WebRequest, ByVal method As String)
        request.Method = method
    End Sub
End Class

Partial Friend Class NetworkService
    Friend Shared Function NavigateReference(ByVal request As System.Net.WebRequest) As System.Net.WebHeaderCollection
        Return request.Headers
    End Function
End Class

Partial Friend Class ViewEditor
    Friend Shared Sub NavigateReference(ByVal headers As System.Net.WebHeaderCollection, ByVal name As String, ByVal value As String)
        headers.Add(name, value)
    End Sub
End Class

Partial Friend Class StoreEditor
    Friend Shared Sub NavigateReference(ByVal request As System.Net.WebRequest, ByVal contentType As String)
        request.ContentType = contentType
    End Sub
End Class

Partial Friend Class ImageContext
    Friend Shared Function NavigateReference(ByVal request As System.Net.WebRequest) As System.IO.Stream
        Return request.GetRequestStream()
    End Function
    Friend Shared Function NavigateCondition(Of TKey, TValue)(ByVal pair As KeyValuePair(Of TKey, TValue)) As TValue
        Return pair.Value
    End Function
End Class

Partial Friend Class BookmarkQueue
    Friend Shared Function NavigateReference(ByVal stream As System.IO.Stream) As System.IO.StreamWriter
        Return New System.IO.StreamWriter(stream)
    End Function
End Class

Partial Friend Class ControlInvoker
    Friend Shared Sub NavigateReference(ByVal writer As System.IO.TextWriter, ByVal text As String)
        writer.Write(text)
    End Sub
End Class

Partial Friend Class AssemblyResolver
    Friend Shared Function NavigateReference(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
        Return request.GetResponse()
    End Function
End Class

Partial Friend Class OutlineStream
    Friend Shared Function NavigateReference(ByVal response As System.Net.WebResponse) As System.IO.Stream
        Return response.GetResponseStream()
    End Function
End Class

Partial Friend Class ConditionStream
    Friend Shared Function NavigateReference(ByVal stream As System.IO.Stream) As System.IO.StreamReader
        Return New System.IO.StreamReader(stream)
    End Function
    Friend Shared Function NavigateCondition(ByVal value As Decimal) As Long
        Return Decimal.ToInt64(value)
    End Function
End Class

Partial Friend Class NetworkSerializer
    Friend Shared Function NavigateReference(ByVal items As Dictionary(Of String, Object), ByVal key As String) As Object
        Return items(key)
    End Function
End Class

Partial Friend Class BookmarkDictionary
    Friend Shared Function NavigateReference(ByVal items As Object, ByVal index As Integer) As Object
        Return NewLateBinding.LateIndexGet(items, New Object() {index}, Nothing)
    End Function
End Class

Partial Friend Class EmulatorHelper
    Friend Shared Function NavigateReference(ByVal text As String) As String
        Return System.Web.HttpUtility.UrlEncode(text)
    End Function
End Class

Partial Friend Class PageFactory
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T), ByVal match As Predicate(Of T)) As Integer
        Return list.FindIndex(match)
    End Function
End Class

Partial Friend Class LineStream
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T), ByVal match As Predicate(Of T)) As Integer
        Return list.FindIndex(match)
    End Function
    Friend Shared Sub NavigateCondition(ByVal element As System.Xml.XmlElement, ByVal name As String, ByVal value As String)
        element.SetAttribute(name, value)
    End Sub
End Class

Partial Friend Class ContextHelper
    Friend Shared Function NavigateReference(ByVal value As Object) As Double
        Return Conversions.ToDouble(value)
    End Function
End Class

Partial Friend Class ProjectOptions
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T) As Boolean
        Return list.Remove(item)
    End Function
End Class

Partial Friend Class BookmarkType
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Friend Class DeploymentStack
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class DialogLayout
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form)
        form.Show()
    End Sub
End Class

Partial Friend Class PluginLoader
    Friend Shared Function NavigateReference(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class PackageSettings
    Friend Shared Function NavigateReference(ByVal text As String) As Integer
        Return Conversions.ToInteger(text)
    End Function
End Class

Partial Friend Class NodeSettings
    Friend Shared Function NavigateReference() As Dictionary(Of Integer, Object())
        Return New Dictionary(Of Integer, Object())()
    End Function
End Class

Partial Friend Class ClientDictionary
    Friend Shared Function NavigateReference(ByVal value As Integer) As Integer
        Return Math.Abs(value)
    End Function
End Class

Partial Friend Class PaneAttribute
    Friend Shared Function NavigateReference(ByVal text As String) As Decimal
        Return Conversions.ToDecimal(text)
    End Function
End Class

Partial Friend Class OptionsProvider
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class ConnectionResolver
    Friend Shared Function NavigateReference(Of TKey, TValue)(ByVal pair As KeyValuePair(Of TKey, TValue)) As TValue
        Return pair.Value
    End Function
End Class

Partial Class MethodQueue
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.MultiplyObject(left, right)
    End Function
End Class

Partial Friend Class ControlCollection
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.DivideObject(left, right)
    End Function
End Class

Partial Friend Class ConfigProvider
    Friend Shared Function NavigateReference(ByVal value As Object) As Decimal
        Return Conversions.ToDecimal(value)
    End Function
End Class

Partial Friend Class SolutionFactory
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class MenuService
    Friend Shared Sub NavigateCondition(ByVal path As String)
        System.IO.File.Delete(path)
    End Sub
End Class

Partial Friend Class ResourceHelper
    Friend Shared Function NavigateReference(ByVal angle As Double) As Double
        Return Math.Cos(angle)
    End Function
End Class

Partial Friend Class Method
    Friend Shared Function NavigateReference(ByVal angle As Double) As Double
        Return Math.Sin(angle)
    End Function
End Class

Partial Friend Class AddinLayout
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class ActivatorDesigner
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Reverse()
    End Sub
End Class

Partial Friend Class EmulatorContext
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Reverse()
    End Sub
End Class

Partial Friend Class GroupCollection
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Friend Class ConfigInfo
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Friend Class ProjectService
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
    Friend Shared Function DeleteStub(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class ImageLayout
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class NetworkToken
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class MemorySet
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T) As Integer
        Return list.IndexOf(item)
    End Function
End Class

Partial Friend Class TextFileStream
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer)
        list.RemoveRange(index, count)
    End Sub
    Friend Shared Function NavigateCondition(ByVal path As String) As String
        Return System.IO.Path.GetDirectoryName(path)
    End Function
End Class

Partial Friend Class PathDictionary
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Partial Friend Class DeviceProvider
    Friend Shared Function NavigateReference(ByVal value As Decimal) As Long
        Return Decimal.ToInt64(value)
    End Function
    Friend Shared Function NavigateCondition(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey) As Boolean
        Return items.ContainsKey(key)
    End Function
End Class

Partial Friend Class ComponentSet
    Friend Shared Function NavigateReference(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Divide(left, right)
    End Function
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class ClientInfo
    Friend Shared Function NavigateReference(ByVal value As Decimal) As Decimal
        Return Math.Abs(value)
    End Function
End Class

Partial Friend Class DialogDesigner
    Friend Shared Function NavigateReference(ByVal left As Decimal, ByVal right As Decimal) As Integer
        Return Decimal.Compare(left, right)
    End Function
End Class

Partial Friend Class ActivatorConverter
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Friend Class EmulatorSet
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class StubDictionary
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal comparison As Comparison(Of T))
        list.Sort(comparison)
    End Sub
End Class

Partial Friend Class AddinHelper
    Friend Shared Function NavigateReference(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class PackageAttribute
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.ComboBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Partial Friend Class ActivityStream
    Friend Shared Function NavigateReference(ByVal text As String) As String
        Return Strings.Trim(text)
    End Function
End Class

Partial Friend Class ClientSettings
    Friend Shared Function NavigateReference(ByVal node As System.Xml.Linq.XObject) As System.Xml.Linq.XElement
        Return node.Parent
    End Function
End Class

Partial Friend Class ImageProvider
    Friend Shared Function NavigateReference(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Friend Class DeviceLayout
    Friend Shared Sub NavigateReference(ByVal items As System.Collections.IList)
        items.Clear()
    End Sub
End Class

Partial Friend Class BitmapQueue
    Friend Shared Function NavigateReference(ByVal grid As System.Windows.Forms.DataGridView) As System.Windows.Forms.DataGridViewCell
        Return grid.CurrentCell
    End Function
End Class

Partial Friend Class DockingPaneManager
    Friend Shared Function NavigateReference(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As System.Windows.Forms.MouseButtons
        Return e.Button
    End Function
End Class

Partial Friend Class DeploymentSerializer
    Friend Shared Function NavigateReference(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As Integer
        Return e.RowIndex
    End Function
End Class

Partial Friend Class NetworkEditor
    Friend Shared Function NavigateReference(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As Integer
        Return e.ColumnIndex
    End Function
End Class

Partial Friend Class SymbolResolver
    Friend Shared Sub NavigateReference(ByVal grid As System.Windows.Forms.DataGridView, ByVal cell As System.Windows.Forms.DataGridViewCell)
        grid.CurrentCell = cell
    End Sub
End Class

Partial Friend Class TemplateSettings
    Friend Shared Sub NavigateReference(ByVal strip As System.Windows.Forms.ToolStripDropDown, ByVal position As System.Drawing.Point, ByVal direction As System.Windows.Forms.ToolStripDropDownDirection)
        strip.Show(position, direction)
    End Sub
End Class

Partial Friend Class AddinLoader
    Friend Shared Function NavigateReference() As System.Drawing.Point
        Return System.Windows.Forms.Cursor.Position
    End Function
End Class

Partial Friend Class MethodManager
    Friend Shared Function NavigateReference(ByVal cell As System.Windows.Forms.DataGridViewCell) As Integer
        Return cell.RowIndex
    End Function
End Class

Partial Friend Class MemoryStream
    Friend Shared Function NavigateReference(Of TKey, TValue)(ByVal pair As KeyValuePair(Of TKey, TValue)) As TKey
        Return pair.Key
    End Function
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class ContextEditor
    Friend Shared Function NavigateReference(ByVal value As Double) As Double
        Return Math.Round(value)
    End Function
End Class

Partial Friend Class PackageCollection
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class TextFileInvoker
    Friend Shared Function NavigateCondition(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ToolbarToken
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Friend Class DeviceHelper
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal start As Integer, ByVal length As Integer) As String
        Return text.Substring(start, length)
    End Function
End Class

Partial Class OutlineFactory
    Friend Shared Function NavigateCondition(ByVal value As Object) As Boolean
        Return Conversions.ToBoolean(value)
    End Function
End Class

Partial Friend Class TreeNodeDesigner
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.OrObject(left, right)
    End Function
End Class

Partial Class CommandType
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.OrObject(left, right)
    End Function
End Class

Partial Class ClientLoader
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class Window
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class SelectionStack
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class TextFileConverter
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal find As String, ByVal replacement As String) As String
        Return Strings.Replace(text, find, replacement)
    End Function
End Class

Partial Class BuilderInfo
    Friend Shared Function NavigateCondition(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class SelectionCollection
    Friend Shared Function NavigateCondition(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey) As TValue
        Return items(key)
    End Function
End Class

Partial Friend Class OutlineDesigner
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class DockingPaneContext
    Friend Shared Function NavigateCondition(ByVal text As Object) As Integer
        Return Conversions.ToInteger(text)
    End Function
End Class

Partial Friend Class DeploymentDesigner
    Friend Shared Function NavigateCondition(ByVal box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function

    Friend Shared Function NavigateCondition(ByVal box As System.Windows.Forms.RadioButton) As Boolean
        Return box.Checked
    End Function
End Class

Partial Class MethodInfo
    Friend Shared Function NavigateCondition(ByVal box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
End Class

Partial Class StubOptions
    Friend Shared Function NavigateCondition(ByVal control As System.Windows.Forms.Control) As Boolean
        Return control.Enabled
    End Function
    Friend Shared Function DeleteStub() As Integer
        Return IntPtr.Size
    End Function
    Friend Shared Sub NavigateReference(ByVal stream As System.IO.Stream, ByVal position As Long)
        stream.Position = position
    End Sub
End Class

Partial Friend Class VectorToken
    Friend Shared Function NavigateCondition(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Partial Class DeviceContext
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class PathLoader
    Friend Shared Function NavigateCondition(ByVal first As String, ByVal second As String) As String
        Return String.Concat(first, second)
    End Function
End Class

Partial Friend Class PageSettings
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
    Friend Shared Sub NavigateReference(ByVal instance As Object, ByVal type As Type, ByVal memberName As String, ByVal arguments As Object(), ByVal argumentNames As String(), ByVal typeArguments As Type(), ByVal optimisticSet As Boolean, ByVal rValueBase As Boolean)
        NewLateBinding.LateSetComplex(instance, type, memberName, arguments, argumentNames, typeArguments, optimisticSet, rValueBase)
    End Sub
End Class

Partial Friend Class SymbolOptions
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Friend Class PaneTable
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

Partial Class PageToken
    Friend Shared Function NavigateCondition(ByVal parts As String()) As String
        Return String.Concat(parts)
    End Function
End Class

Partial Class FunctionHelper
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class ClientStream
    Friend Shared Function NavigateCondition(ByVal first As String, ByVal second As String) As String
        Return String.Concat(first, second)
    End Function
End Class

Partial Class StreamInvoker
    Friend Shared Function OrderGroup(ByVal value As Object) As Boolean
        Return Not Object.ReferenceEquals(value, Nothing)
    End Function
    Friend Shared Sub NavigateReference(ByVal text As String)
        System.Windows.Forms.Clipboard.SetText(text)
    End Sub
End Class

Partial Friend Class BuilderHelper
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectNotEqual(left, right, textCompare)
    End Function
End Class

Partial Friend Class WindowScope
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal start As Integer, ByVal length As Integer) As String
        Return Strings.Mid(text, start, length)
    End Function
End Class

Partial Friend Class TemplateConverter
    Friend Shared Function NavigateCondition(ByVal text As Object) As Integer
        Return Strings.Len(Conversions.ToString(text))
    End Function
End Class

Partial Class DiskSettings
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class ContextCollection
    Friend Shared Function NavigateCondition(ByVal value As Object) As Double
        Return Conversions.ToDouble(value)
    End Function
End Class

Partial Class DeviceStream
    Friend Shared Function NavigateCondition(ByVal first As String, ByVal second As String, ByVal third As String, ByVal fourth As String) As String
        Return String.Concat(first, second, third, fourth)
    End Function
End Class

Partial Class ActionList
    Friend Shared Function NavigateCondition() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)()
    End Function
End Class

Partial Friend Class EmulatorConverter
    Friend Shared Function NavigateCondition() As List(Of Object)
        Return New List(Of Object)()
    End Function
End Class

Partial Class AddinInvoker
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Reverse()
    End Sub
End Class

Partial Class PathType
    Friend Shared Function DeleteStub() As Object
        Return Environment.NewLine
    End Function
End Class

Partial Friend Class ActionSet
    Friend Shared Function NavigateReference(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class PaneLoader
    Friend Shared Function NavigateCondition(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Class MemoryManager
    Friend Shared Function NavigateCondition(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class OutlineScope
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Friend Class DatabaseToken
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
    Friend Shared Function NavigateReference() As System.Windows.Forms.PictureBox
        Return New System.Windows.Forms.PictureBox()
    End Function
End Class

Partial Friend Class DirectoryManager
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As T()
        Return items.ToArray()
    End Function
End Class

Partial Friend Class BitmapDesigner
    Friend Shared Function NavigateReference(ByVal attribute As System.Xml.XmlAttribute) As String
        Return attribute.Value
    End Function
End Class

Partial Friend Class VectorEditor
    Friend Shared Function DeleteStub(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class DialogType
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class RegistryLayout
    Friend Shared Sub NavigateReference(ByVal stream As System.IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        stream.Write(buffer, offset, count)
    End Sub
End Class

Partial Class MenuAttribute
    Friend Shared Function NavigateCondition(ByVal value As Object) As Double
        Return Conversions.ToDouble(value)
    End Function
End Class

Partial Friend Class ViewStream
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class TextFileInfo
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class XmlFileHelper
    Friend Shared Function NavigateCondition(ByVal text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Friend Class ConditionScope
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal length As Integer) As String
        Return Strings.Right(text, length)
    End Function
    Friend Shared Function NavigateReference(ByVal nodes As System.Xml.XmlNodeList) As Integer
        Return nodes.Count
    End Function
End Class

Partial Friend Class VectorOptions
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal find As String, ByVal replacement As String, ByVal start As Integer, ByVal count As Integer, ByVal compare As CompareMethod) As String
        Return Strings.Replace(text, find, replacement, start, count, compare)
    End Function
End Class

Partial Class DeviceService
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class EditorLoader
    Friend Shared Function NavigateCondition(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class SolutionEditor
    Friend Shared Function NavigateCondition(ByVal items As Array, ByVal rank As Integer) As Integer
        Return Information.UBound(items, rank)
    End Function
End Class

Partial Friend Class RegistryCollection
    Friend Shared Function NavigateCondition(ByVal items As Array, ByVal rank As Integer) As Integer
        Return Information.LBound(items, rank)
    End Function
    Friend Shared Function NavigateReference(ByVal encoding As System.Text.Encoding, ByVal bytes As Byte()) As String
        Return encoding.GetString(bytes)
    End Function
End Class

Partial Class ActivityInfo
    Friend Shared Function NavigateCondition(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Friend Class EditorInfo
    Friend Shared Function NavigateCondition(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class AddinConverter
    Friend Shared Function NavigateCondition(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Class FileDesigner
    Friend Shared Function NavigateCondition(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class DialogDictionary
    Friend Shared Function NavigateCondition(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Partial Friend Class StreamSettings
    Friend Shared Function NavigateCondition(ByVal value As Double) As Double
        Return Math.Atan(value)
    End Function
    Friend Shared Function NavigateReference(ByVal reader As System.IO.StreamReader) As String
        Return reader.ReadLine()
    End Function
End Class

Partial Friend Class RegistrySettings
    Friend Shared Function NavigateCondition(ByVal value As Double) As Integer
        Return Math.Sign(value)
    End Function
End Class

Partial Friend Class SolutionProvider
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal index As Integer) As Char
        Return text.Chars(index)
    End Function
End Class

Partial Friend Class ViewList
    Friend Shared Function NavigateCondition(ByVal value As Char) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class PartitionSerializer
    Friend Shared Function NavigateCondition(ByVal value As Char) As Boolean
        Return Char.IsDigit(value)
    End Function
End Class

Partial Friend Class RegistryDesigner
    Friend Shared Function NavigateCondition() As List(Of Double)
        Return New List(Of Double)()
    End Function
End Class

Partial Friend Class PluginTable
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class TreeNodeSet
    Friend Shared Function NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T) As Boolean
        Return list.Remove(item)
    End Function
End Class

Partial Class MenuItemToken
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class DeviceFactory
    Friend Shared Function NavigateCondition(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ContextToken
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Friend Class GroupList
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Friend Class DeploymentList
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Sort()
    End Sub
End Class

Partial Friend Class StoreConverter
    Friend Shared Function NavigateCondition(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
    Friend Shared Function NavigateReference() As System.Windows.Forms.TextBox
        Return New System.Windows.Forms.TextBox()
    End Function
End Class

Partial Friend Class ViewAttribute
    Friend Shared Sub NavigateCondition(ByVal list As System.Collections.IList, ByVal item As Object)
        list.Add(item)
    End Sub
    Friend Shared Function GetListBox(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
    Friend Shared Function NavigateReference(ByVal value As Object) As Double
        Return Conversions.ToDouble(value)
    End Function
End Class

Partial Class PageConverter
    Friend Shared Function NavigateCondition() As List(Of ReferenceDictionary)
        Return New List(Of ReferenceDictionary)()
    End Function
End Class

Partial Friend Class StoreAttribute
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
    Friend Shared Function NavigateReference(ByVal text As String) As Char()
        Return text.ToCharArray()
    End Function
End Class

Partial Friend Class NetworkQueue
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form)
        form.Show()
    End Sub
End Class

Partial Friend Class TemplateScope
    Friend Shared Function NavigateCondition() As List(Of FunctionSet)
        Return New List(Of FunctionSet)()
    End Function
End Class

Partial Friend Class DirectoryList
    Friend Shared Sub NavigateCondition(ByRef value As Date, ByVal year As Integer, ByVal month As Integer, ByVal day As Integer)
        value = New Date(year, month, day)
    End Sub
End Class

Partial Class DockingPaneConverter
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list.Insert(index, item)
    End Sub
End Class

Partial Friend Class ToolbarInvoker
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class ConfigType
    Friend Shared Function NavigateCondition(ByVal instance As Object, ByVal type As Type, ByVal memberName As String, ByVal arguments As Object(), ByVal argumentNames As String(), ByVal typeArguments As Type(), ByVal copyBack As Boolean()) As Object
        Return NewLateBinding.LateGet(instance, type, memberName, arguments, argumentNames, typeArguments, copyBack)
    End Function
End Class

Partial Friend Class FunctionScope
    Friend Shared Function NavigateCondition(ByVal text As Object) As Integer
        Return Conversions.ToInteger(text)
    End Function
    Friend Shared Function NavigateReference(ByVal y As Double, ByVal x As Double) As Double
        Return Math.Atan2(y, x)
    End Function
End Class

Partial Class LineInfo
    Friend Shared Function NavigateCondition(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Partial Class DatabaseTable
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal find As String, ByVal compare As CompareMethod) As Integer
        Return Strings.InStr(text, find, compare)
    End Function
End Class

Partial Class EditorDesigner
    Friend Shared Function NavigateCondition() As System.Windows.Forms.Label
        Return New System.Windows.Forms.Label()
    End Function
End Class

Partial Friend Class PluginSet
    Friend Shared Function NavigateCondition() As System.Windows.Forms.GroupBox
        Return New System.Windows.Forms.GroupBox()
    End Function
End Class

Partial Friend Class ViewSet
    Friend Shared Function NavigateCondition() As System.Windows.Forms.Button
        Return New System.Windows.Forms.Button()
    End Function
End Class

Partial Friend Class ServerService
    Friend Shared Function NavigateCondition() As System.Windows.Forms.LinkLabel
        Return New System.Windows.Forms.LinkLabel()
    End Function
End Class

Partial Friend Class TextFileLayout
    Friend Shared Function NavigateCondition() As System.Windows.Forms.TextBox
        Return New System.Windows.Forms.TextBox()
    End Function
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode) As String
        Return node.Name
    End Function
End Class

Partial Class ConditionType
    Friend Shared Function NavigateCondition() As System.Windows.Forms.PictureBox
        Return New System.Windows.Forms.PictureBox()
    End Function
End Class

Partial Class MenuContext
    Friend Shared Sub NavigateCondition(ByVal component As System.ComponentModel.ISupportInitialize)
        component.BeginInit()
    End Sub
End Class

Partial Friend Class ProjectStack
    Friend Shared Sub NavigateCondition(ByVal component As System.ComponentModel.ISupportInitialize)
        component.EndInit()
    End Sub
End Class

Partial Class DockingPaneScope
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal performLayout As Boolean)
        control.ResumeLayout(performLayout)
    End Sub
End Class

Partial Friend Class TextFileProvider
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control)
        control.PerformLayout()
    End Sub
End Class

Partial Class DeviceResolver
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.AutoSize = value
    End Sub
End Class

Partial Friend Class TemplateAttribute
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class StreamEventArgs
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Class MenuScope
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class WindowSettings
    Friend Shared Sub NavigateCondition(ByVal button As System.Windows.Forms.ButtonBase, ByVal value As Boolean)
        button.UseVisualStyleBackColor = value
    End Sub
End Class

Partial Friend Class ProjectSet
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Friend Class View
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.TextBoxBase, ByVal value As Boolean)
        box.Multiline = value
    End Sub
End Class

Partial Class ClientStack
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.TextBox, ByVal value As System.Windows.Forms.ScrollBars)
        box.ScrollBars = value
    End Sub
End Class

Partial Class ConnectionQueue
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Friend Class SolutionSerializer
    Friend Shared Sub NavigateCondition(ByRef size As System.Drawing.SizeF, ByVal width As Single, ByVal height As Single)
        size = New System.Drawing.SizeF(width, height)
    End Sub
End Class

Partial Friend Class TemplateManager
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.ContainerControl, ByVal size As System.Drawing.SizeF)
        control.AutoScaleDimensions = size
    End Sub
End Class

Partial Friend Class AspectStream
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.MaximizeBox = value
    End Sub
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Structure MenuItemDictionary
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form, ByVal position As System.Windows.Forms.FormStartPosition)
        form.StartPosition = position
    End Sub
End Structure

Partial Friend Class MenuDesigner
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.PictureBox, ByVal image As System.Drawing.Image)
        box.Image = image
    End Sub
    Friend Shared Function NavigateReference(ByVal value As Double, ByVal format As String) As String
        Return Strings.Format(value, format)
    End Function
End Class

Partial Class LineHelper
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.PictureBox, ByVal image As System.Drawing.Image)
        box.InitialImage = image
    End Sub
    Friend Shared Function DeleteStub() As System.Text.Encoding
        Return System.Text.Encoding.ASCII
    End Function
End Class

Partial Friend Class NodeEventArgs
    Friend Shared Function NavigateReference(ByVal value As Double) As Double
        Return Math.Floor(value)
    End Function
End Class

Partial Friend Class DomainHelper
    Friend Shared Function NavigateReference(ByVal value As Double) As Double
        Return Math.Floor(value)
    End Function
End Class

Partial Friend Class PackageHelper
    Friend Shared Function NavigateReference(ByVal code As Integer) As Char
        Return Strings.ChrW(code)
    End Function
End Class

Partial Friend Class OutlineHelper
    Friend Shared Function NavigateReference(ByVal value As Double) As Double
        Return Math.Atan(value)
    End Function
End Class

Partial Friend Class ActivatorList
    Friend Shared Function NavigateReference(ByVal value As Double) As Decimal
        Return Convert.ToDecimal(value)
    End Function
End Class

Partial Friend Class RegistryDictionary
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form)
        form.Dispose()
    End Sub
End Class

Partial Friend Class AspectSettings
    Friend Shared Sub NavigateCondition(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Maximum = value
    End Sub
End Class

Partial Friend Class DriveResolver
    Friend Shared Sub NavigateCondition(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Minimum = value
    End Sub
End Class

Partial Friend Class CommandProvider
    Friend Shared Sub NavigateCondition()
        ProjectData.ClearProjectError()
    End Sub
End Class

Partial Friend Class DomainAttribute
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T), ByVal match As Predicate(Of T)) As List(Of T)
        Return list.FindAll(match)
    End Function
End Class

Partial Friend Class XmlFileSettings
    Friend Shared Function NavigateReference(ByVal text As String) As Integer
        Return Conversions.ToInteger(text)
    End Function
End Class

Partial Friend Class AspectHelper
    Friend Shared Function NavigateReference() As List(Of Double)
        Return New List(Of Double)()
    End Function
End Class

Partial Friend Class MenuManager
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class LineLayout
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class Drive
    Friend Shared Sub NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Class StreamToken
    Friend Shared Sub NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Friend Class DomainSite
    Friend Shared Function NavigateReference(ByVal text As String, ByVal find As String, ByVal replacement As String, ByVal start As Integer, ByVal count As Integer, ByVal compare As CompareMethod) As String
        Return Strings.Replace(text, find, replacement, start, count, compare)
    End Function
End Class

Partial Friend Class SolutionDesigner
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Sort()
    End Sub
End Class

Partial Friend Class AssistantInvoker
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class ConfigEditor
    Friend Shared Function NavigateReference(ByVal value As Char) As Boolean
        Return Char.IsDigit(value)
    End Function
End Class

Partial Friend Class FunctionTable
    Friend Shared Function NavigateReference(ByVal text As String) As Char
        Return Conversions.ToChar(text)
    End Function
End Class

Partial Friend Class ClientConverter
    Friend Shared Function NavigateReference(ByVal value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Partial Friend Class TextFileAttribute
    Friend Shared Function NavigateReference(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class MenuSite
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectLess(left, right, textCompare)
    End Function
End Class

Partial Friend Class TreeNodeContext
    Friend Shared Function NavigateReference(ByVal items As Array, ByVal rank As Integer) As Integer
        Return Information.LBound(items, rank)
    End Function
End Class

Partial Friend Class PluginContext
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class QueueTable
    Friend Shared Function NavigateReference(ByVal value As Double) As Integer
        Return Math.Sign(value)
    End Function
End Class

Partial Class NodeContext
    Friend Shared Function NavigateReference(ByVal text As String, ByVal value As Char) As Integer
        Return text.IndexOf(value)
    End Function
End Class

Partial Friend Class RegistryConverter
    Friend Shared Sub NavigateReference(ByVal items As Dictionary(Of String, String), ByVal key As String, ByVal value As String)
        items(key) = value
    End Sub
End Class

Partial Friend Class MenuLoader
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class ImageOptions
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class VectorFactory
    Friend Shared Function NavigateReference(ByVal text As String, ByVal format As String, ByVal provider As IFormatProvider, ByVal style As System.Globalization.DateTimeStyles, ByRef result As Date) As Boolean
        Return Date.TryParseExact(text, format, provider, style, result)
    End Function
    Friend Shared Function NavigateCondition(ByVal text As String) As String
        Return System.Web.HttpUtility.UrlEncode(text)
    End Function
End Class

Partial Friend Class DeploymentSettings
    Friend Shared Function NavigateReference(ByVal input As String, ByVal pattern As String, ByVal options As System.Text.RegularExpressions.RegexOptions) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(input, pattern, options)
    End Function
End Class

Partial Friend Class DeviceEventArgs
    Friend Shared Sub NavigateReference(ByVal element As System.Xml.XmlElement, ByVal name As String, ByVal value As String)
        element.SetAttribute(name, value)
    End Sub
End Class

Partial Friend Class ResourceConverter
    Friend Shared Function NavigateReference(ByVal text As String, ByVal find As String, ByVal replacement As String) As String
        Return Strings.Replace(text, find, replacement)
    End Function
End Class

Partial Friend Class LineEditor
    Friend Shared Function NavigateReference() As String
        Return Environment.NewLine
    End Function
End Class

Partial Friend Class ConditionSite
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
End Class

Partial Friend Class BookmarkAttribute
    Friend Shared Function NavigateReference() As System.Windows.Forms.LinkLabel
        Return New System.Windows.Forms.LinkLabel()
    End Function
End Class

Partial Friend Class ToolboxSettings
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.PictureBox, ByVal image As System.Drawing.Image)
        box.Image = image
    End Sub
End Class

Partial Friend Class ComponentResolver
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.PictureBox, ByVal image As System.Drawing.Image)
        box.InitialImage = image
    End Sub
End Class

Partial Friend Class ActivatorSettings
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.PictureBox, ByVal mode As System.Windows.Forms.PictureBoxSizeMode)
        box.SizeMode = mode
    End Sub
End Class

Partial Friend Class DriveQueue
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal index As Integer)
        control.TabIndex = index
    End Sub
End Class

Partial Friend Class IconStream
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.TextBoxBase, ByVal value As Boolean)
        box.Multiline = value
    End Sub
End Class

Partial Friend Class DirectorySite
    Friend Shared Sub NavigateReference(ByVal box As System.Windows.Forms.TextBox, ByVal value As System.Windows.Forms.ScrollBars)
        box.ScrollBars = value
    End Sub
End Class

Partial Friend Class EmulatorOptions
    Friend Shared Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Module WindowEditor
    Friend Sub NavigateReference(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Module

Partial Friend Class BookmarkList
    Friend Shared Function NavigateReference(ByVal left As Object, ByVal right As Object) As Boolean
        Return Object.ReferenceEquals(left, right)
    End Function
End Class

Partial Friend Class BookmarkSettings
    Friend Shared Function NavigateReference(ByVal parent As System.Xml.XmlNode, ByVal child As System.Xml.XmlNode) As System.Xml.XmlNode
        Return parent.AppendChild(child)
    End Function
End Class

Partial Friend Class AddinOptions
    Friend Shared Function NavigateReference(ByVal document As System.Xml.XmlDocument, ByVal name As String, ByVal namespaceUri As String) As System.Xml.XmlElement
        Return document.CreateElement(name, namespaceUri)
    End Function
End Class

Partial Friend Class ContextAttribute
    Friend Shared Function NavigateReference(ByVal document As System.Xml.XmlDocument, ByVal target As String, ByVal data As String) As System.Xml.XmlProcessingInstruction
        Return document.CreateProcessingInstruction(target, data)
    End Function
End Class

Partial Friend Class ToolbarType
    Friend Shared Function NavigateReference() As System.Xml.XmlDocument
        Return New System.Xml.XmlDocument()
    End Function
End Class

Partial Friend Class DeviceStack
    Friend Shared Function NavigateReference(ByVal text As String, ByVal separators As Char(), ByVal options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Partial Friend Class EmulatorTable
    Friend Shared Function NavigateReference(ByVal fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start(fileName)
    End Function
End Class

Partial Friend Class PartitionSettings
    Friend Shared Function NavigateReference(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Friend Class PathCollection
    Friend Shared Function NavigateReference(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey) As Boolean
        Return items.ContainsKey(key)
    End Function
End Class

Partial Friend Class ServerEditor
    Friend Shared Function NavigateReference() As String
        Return Environment.MachineName
    End Function
End Class

Partial Friend Class ViewConverter
    Friend Shared Function NavigateReference(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format)
    End Function
End Class

Partial Friend Class PcitureConverter
    Friend Shared Sub NavigateReference()
        System.Windows.Forms.Clipboard.Clear()
    End Sub
End Class

Partial Class ProcessLoader
    Friend Shared Function NavigateReference(ByVal path As String) As String
        Return System.IO.Path.GetFullPath(path)
    End Function
End Class

Partial Friend Class ActivityAttribute
    Friend Shared Function NavigateReference(ByVal path As String) As String
        Return System.IO.Path.GetDirectoryName(path)
    End Function
End Class

Partial Class ClientDesigner
    Friend Shared Function NavigateCondition(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class DirectoryStream
    Friend Shared Sub NavigateReference(ByVal path As String)
        System.IO.File.Delete(path)
    End Sub
End Class

Partial Friend Class ConditionDesigner
    Friend Shared Function NavigateReference(ByVal control As System.Windows.Forms.Control) As System.Drawing.Point
        Return control.Location
    End Function
End Class

Partial Friend Class DiskConverter
    Friend Shared Function NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        Return form.ShowDialog(owner)
    End Function
End Class

Partial Friend Class FunctionInvoker
    Friend Shared Function NavigateReference(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return form.DialogResult
    End Function
End Class

Partial Class ProcessLayout
    Friend Shared Function NavigateReference() As System.Reflection.Assembly
        Return System.Reflection.Assembly.GetExecutingAssembly()
    End Function
End Class

Partial Friend Class TemplateSet
    Friend Shared Function NavigateReference(ByVal asm As System.Reflection.Assembly) As String
        Return asm.Location
    End Function
End Class

Partial Friend Class TemplateProvider
    Friend Shared Function NavigateReference(ByVal path As String) As System.IO.FileInfo
        Return New System.IO.FileInfo(path)
    End Function
End Class

Partial Friend Class TemplateList
    Friend Shared Function NavigateReference(ByVal file As System.IO.FileInfo) As String
        Return file.DirectoryName
    End Function
End Class

Partial Friend Class ResourceFactory
    Friend Shared Sub NavigateReference(ByVal parent As System.Windows.Forms.Control, ByVal url As String, ByVal navigator As System.Windows.Forms.HelpNavigator, ByVal parameter As Object)
        System.Windows.Forms.Help.ShowHelp(parent, url, navigator, parameter)
    End Sub
End Class

Partial Class GroupSite
    Friend Shared Function NavigateCondition(ByVal text As String) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text)
    End Function
End Class

Partial Friend Class ProcessDesigner
    Friend Shared Sub DeleteStub(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class ViewSite
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Friend Class ConnectionDesigner
    Friend Shared Sub NavigateCondition(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        items(key) = value
    End Sub
End Class

Partial Friend Class LineService
    Friend Shared Sub NavigateReference(ByVal item As IDisposable)
        item.Dispose()
    End Sub
End Class

Partial Friend Class SymbolAttribute
    Friend Shared Function NavigateCondition(ByVal path As String) As System.IO.FileInfo
        Return New System.IO.FileInfo(path)
    End Function
End Class

Partial Friend Class ReferenceScope
    Friend Shared Function NavigateCondition(ByVal value As Object, ByVal format As String) As String
        Return Strings.Format(value, format)
    End Function
End Class

Partial Friend Class StubSettings
    Friend Shared Function NavigateCondition(ByVal angle As Double) As Double
        Return Math.Sin(angle)
    End Function
    Friend Shared Function NavigateReference(ByVal value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Partial Friend Class FormEventArgs
    Friend Shared Function NavigateCondition(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Divide(left, right)
    End Function
End Class

Partial Class PackageConverter
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list.Insert(index, item)
    End Sub
End Class

Partial Friend Class ToolboxResolver
    Friend Shared Function NavigateCondition(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class ConditionInfo
    Friend Shared Function NavigateCondition(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Class ConfigHelper
    Friend Shared Function NavigateCondition(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class AddinDictionary
    Friend Shared Function NavigateCondition(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Partial Class EditorOptions
    Friend Shared Function NavigateCondition(ByVal items As System.Collections.IEnumerable) As System.Collections.IEnumerator
        Return items.GetEnumerator()
    End Function
End Class

Partial Friend Class PluginCollection
    Friend Shared Function NavigateCondition(ByVal enumerator As System.Collections.IEnumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class LineManager
    Friend Shared Function NavigateCondition(ByVal enumerator As System.Collections.IEnumerator) As Object
        Return enumerator.Current
    End Function
End Class

Partial Friend Class ProjectToken
    Friend Shared Function NavigateCondition() As Dictionary(Of Integer, Object())
        Return New Dictionary(Of Integer, Object())()
    End Function
End Class

Partial Friend Class OptionsConverter
    Friend Shared Function NavigateCondition(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class PcitureInfo
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.MultiplyObject(left, right)
    End Function
End Class

Partial Friend Class TemplateTable
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.DivideObject(left, right)
    End Function
End Class

Partial Class LineDictionary
    Friend Shared Function NavigateCondition(ByVal value As Object) As Decimal
        Return Conversions.ToDecimal(value)
    End Function
End Class

Partial Class AspectSerializer
    Friend Shared Function NavigateCondition(ByVal left As Decimal, ByVal right As Decimal) As Integer
        Return Decimal.Compare(left, right)
    End Function
End Class

Partial Friend Class FunctionOptions
    Friend Shared Sub NavigateReference(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        items(key) = value
    End Sub
End Class

Partial Friend Class PageSet
    Friend Shared Function NavigateReference() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)()
    End Function
End Class

Partial Class ClientEventArgs
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class OutlineEditor
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T) As Boolean
        Return list.Contains(item)
    End Function
End Class

Partial Friend Class DeviceList
    Friend Shared Function NavigateReference(ByVal value As Char) As Boolean
        Return Char.IsNumber(value)
    End Function
End Class

Partial Class DialogAttribute
    Friend Shared Function NavigateReference(ByVal text As String, ByVal value As String) As Integer
        Return Strings.InStr(text, value)
    End Function
End Class

Partial Friend Class IconScope
    Friend Shared Function NavigateReference(ByVal items As System.Collections.ICollection) As Integer
        Return items.Count
    End Function
End Class

Partial Friend Class PluginStack
    Friend Shared Function NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Structure PcitureTable
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Structure

Partial Friend Class DiskInvoker
    Friend Shared Function NavigateReference(ByVal text As String, ByVal separators As String(), ByVal options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Partial Friend Class PageSite
    Friend Shared Function NavigateReference() As List(Of ActivityDesigner)
        Return New List(Of ActivityDesigner)()
    End Function
End Class

Partial Friend Class SymbolStream
    Friend Shared Function NavigateReference(ByVal value As Object) As Object
        Return Operators.NotObject(value)
    End Function
End Class

Partial Class FileCollection
    Friend Shared Function NavigateReference(ByVal text As String, ByVal find As String, ByVal compare As CompareMethod) As Integer
        Return Strings.InStr(text, find, compare)
    End Function
End Class

Partial Friend Class ServerScope
    Friend Shared Function NavigateReference(ByVal value As Boolean) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class BitmapStack
    Friend Shared Function NavigateReference(ByVal control As System.Windows.Forms.Control) As Boolean
        Return control.Enabled
    End Function
End Class

Partial Class IconTable
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class MethodAttribute
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class DirectorySerializer
    Friend Shared Function NavigateReference(Of T)(ByVal items As IEnumerable(Of T)) As T()
        Return items.ToArray()
    End Function
End Class

Partial Friend Class StubType
    Friend Shared Function NavigateCondition() As System.Windows.Forms.ComboBox
        Return New System.Windows.Forms.ComboBox()
    End Function
End Class

Partial Friend Class SolutionStream
    Friend Shared Sub NavigateReference(ByRef rect As Rectangle, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
        rect = New Rectangle(x, y, width, height)
    End Sub
End Class

Partial Friend Class ControlStack
    Friend Shared Function NavigateReference(ByVal data As String(,), ByVal column As Integer, ByVal row As Integer) As String
        Return data(column, row)
    End Function
End Class

Partial Friend Class ActivityToken
    Friend Shared Sub NavigateReference(ByRef point As System.Windows.Point, ByVal x As Double, ByVal y As Double)
        point = New System.Windows.Point(x, y)
    End Sub
End Class

Partial Friend Class XmlFileLayout
    Friend Shared Sub NavigateReference(ByRef rect As System.Windows.Rect, ByVal first As System.Windows.Point, ByVal second As System.Windows.Point)
        rect = New System.Windows.Rect(first, second)
    End Sub
End Class

Partial Friend Class ToolboxHelper
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal handler As EventHandler)
        AddHandler form.Load, handler
    End Sub
End Class

Partial Friend Class DeviceConverter
    Friend Shared Function NavigateCondition() As System.Text.Encoding
        Return System.Text.Encoding.Default
    End Function
End Class

Partial Class IconStack
    Friend Shared Function NavigateCondition(ByVal path As String, ByVal encoding As System.Text.Encoding) As System.IO.StreamReader
        Return New System.IO.StreamReader(path, encoding)
    End Function
End Class

Partial Class MemoryToken
    Friend Shared Function NavigateCondition(ByVal reader As System.IO.StreamReader) As String
        Return reader.ReadLine()
    End Function
End Class

Partial Friend Class PcitureLoader
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal delimiter As String, ByVal limit As Integer, ByVal compare As CompareMethod) As String()
        Return Strings.Split(text, delimiter, limit, compare)
    End Function
End Class

Partial Friend Class AssistantList
    Friend Shared Sub NavigateReference(ByVal form As System.Windows.Forms.Form)
        form.Activate()
    End Sub
End Class

Partial Class Config
    Friend Shared Function NavigateReference() As List(Of String)
        Return New List(Of String)()
    End Function
End Class

Partial Friend Class PartitionEditor
    Friend Shared Function NavigateReference(ByVal ch As Char) As Boolean
        Return Char.IsLetter(ch)
    End Function
End Class

Partial Friend Class ReferenceSite
    Friend Shared Function NavigateReference(ByVal list As List(Of String)) As String()
        Return list.ToArray()
    End Function
End Class

Partial Friend Class ProjectFactory
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Partial Friend Class FileInfo
    Friend Shared Function NavigateReference(ByVal text As String) As Double
        Return Conversions.ToDouble(text)
    End Function
End Class

Partial Friend Class TextFileHelper
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Friend Class ProjectStream
    Friend Shared Sub NavigateReference(Of T)(ByVal list As IList(Of T), ByVal index As Integer, ByVal value As T)
        list(index) = value
    End Sub
End Class

Partial Class PluginEditor
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class ConfigInvoker
    Friend Shared Function NavigateCondition() As System.Windows.Forms.CheckBox
        Return New System.Windows.Forms.CheckBox()
    End Function
End Class

Partial Class PaneCollection
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.ComboBox, ByVal style As System.Windows.Forms.ComboBoxStyle)
        box.DropDownStyle = style
    End Sub
End Class

Partial Friend Class SelectionInvoker
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.AutoSize = value
    End Sub
End Class

Partial Friend Class GroupFactory
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.MinimizeBox = value
    End Sub
End Class

Partial Class PaneEventArgs
    Friend Shared Sub NavigateCondition(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.ShowInTaskbar = value
    End Sub
End Class

Partial Friend Class ContextLoader
    Friend Shared Function NavigateReference() As System.Windows.Forms.OpenFileDialog
        Return New System.Windows.Forms.OpenFileDialog()
    End Function
End Class

Partial Friend Class OutlineOptions
    Friend Shared Function NavigateReference() As System.Text.Encoding
        Return System.Text.Encoding.Default
    End Function
End Class

Partial Friend Class GroupSerializer
    Friend Shared Function NavigateReference(ByVal path As String, ByVal encoding As System.Text.Encoding) As System.IO.StreamReader
        Return New System.IO.StreamReader(path, encoding)
    End Function
End Class

Partial Friend Class NodeStack
    Friend Shared Function NavigateReference(ByVal text As String, ByVal delimiter As String, ByVal limit As Integer, ByVal compare As CompareMethod) As String()
        Return Strings.Split(text, delimiter, limit, compare)
    End Function
End Class

Partial Friend Class AddinFactory
    Friend Shared Function NavigateReference(ByVal first As System.Windows.Rect, ByVal second As System.Windows.Rect) As Boolean
        Return first = second
    End Function
End Class

Partial Friend Class Selection
    Friend Shared Function NavigateReference(ByVal area As System.Windows.Rect, ByVal point As System.Windows.Point) As Boolean
        Return area.Contains(point)
    End Function
End Class

Partial Friend Class EditorEventArgs
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
    Friend Shared Function NavigateCondition(ByVal parent As System.Xml.XmlNode, ByVal child As System.Xml.XmlNode) As System.Xml.XmlNode
        Return parent.AppendChild(child)
    End Function
End Class

Partial Friend Class ToolbarManager
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class PcitureDesigner
    Friend Shared Function NavigateCondition(ByVal first As System.Windows.Rect, ByVal second As System.Windows.Rect) As Boolean
        Return first = second
    End Function
End Class

Partial Class ActionFactory
    Friend Shared Function NavigateCondition(ByVal area As System.Windows.Rect, ByVal point As System.Windows.Point) As Boolean
        Return area.Contains(point)
    End Function
End Class

Partial Friend Class TreeNode
    Friend Shared Sub NavigateCondition(ByRef point As System.Windows.Point, ByVal x As Double, ByVal y As Double)
        point = New System.Windows.Point(x, y)
    End Sub
End Class

Partial Class IconService
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class AssistantToken
    Friend Shared Function NavigateCondition(ByVal document As System.Xml.XmlDocument, ByVal name As String, ByVal namespaceUri As String) As System.Xml.XmlElement
        Return document.CreateElement(name, namespaceUri)
    End Function
End Class

Partial Class CommandSet
    Friend Shared Function NavigateCondition(ByVal items As Dictionary(Of String, String), ByVal key As String) As String
        Return items(key)
    End Function
End Class

Partial Friend Class Plugin
    Friend Shared Function NavigateCondition() As Date
        Return DateTime.Now
    End Function
End Class

Partial Class LineSite
    Friend Shared Function NavigateCondition() As System.Xml.XmlDocument
        Return New System.Xml.XmlDocument()
    End Function
End Class

Partial Friend Class XmlFileConverter
    Friend Shared Function NavigateCondition() As String
        Return Environment.MachineName
    End Function
End Class

Partial Class IconManager
    Friend Shared Function NavigateCondition(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format)
    End Function
End Class

Partial Class Node
    Friend Shared Function NavigateCondition(ByVal document As System.Xml.XmlDocument) As String
        Return document.OuterXml
    End Function
End Class

Partial Class DriveFactory
    Friend Shared Function NavigateCondition(ByVal name As String) As String
        Return Environment.GetEnvironmentVariable(name)
    End Function
End Class

Partial Class PageList
    Friend Shared Function NavigateCondition(ByVal path As String) As String
        Return System.IO.Path.GetFileName(path)
    End Function
End Class

Partial Friend Class OptionsService
    Friend Shared Sub NavigateCondition()
        System.Windows.Forms.Clipboard.Clear()
    End Sub
End Class

Partial Friend Class DockingPaneLoader
    Friend Shared Sub NavigateCondition(ByVal path As String, ByVal text As String, ByVal encoding As System.Text.Encoding)
        System.IO.File.WriteAllText(path, text, encoding)
    End Sub
End Class

Partial Class PartitionCollection
    Friend Shared Function NavigateCondition(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return form.DialogResult
    End Function
End Class

Partial Class OutlineSettings
    Friend Shared Function NavigateCondition() As System.Web.Script.Serialization.JavaScriptSerializer
        Return New System.Web.Script.Serialization.JavaScriptSerializer()
    End Function
End Class

Partial Friend Class Solution
    Friend Shared Sub NavigateCondition(ByVal serializer As System.Web.Script.Serialization.JavaScriptSerializer, ByVal length As Integer)
        serializer.MaxJsonLength = length
    End Sub
End Class

Partial Friend Class StoreLayout
    Friend Shared Function NavigateCondition(ByVal serializer As System.Web.Script.Serialization.JavaScriptSerializer, ByVal value As Object) As String
        Return serializer.Serialize(value)
    End Function
End Class

Partial Class MethodContext
    Friend Shared Sub NavigateCondition(ByVal request As System.Net.WebRequest, ByVal contentType As String)
        request.ContentType = contentType
    End Sub
End Class

Partial Friend Class PathSite
    Friend Shared Sub NavigateCondition(ByVal writer As System.IO.TextWriter, ByVal text As String)
        writer.Write(text)
    End Sub
End Class

Partial Friend Class ServerFactory
    Friend Shared Function NavigateCondition(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
        Return request.GetResponse()
    End Function
End Class

Partial Class FileLayout
    Friend Shared Function NavigateCondition(ByVal response As System.Net.WebResponse) As System.IO.Stream
        Return response.GetResponseStream()
    End Function
End Class

Partial Friend Class ViewSettings
    Friend Shared Function NavigateCondition(ByVal stream As System.IO.Stream) As System.IO.StreamReader
        Return New System.IO.StreamReader(stream)
    End Function
End Class

Partial Friend Class TextFileContext
    Friend Shared Function NavigateCondition(ByVal reader As System.IO.TextReader) As String
        Return reader.ReadToEnd()
    End Function
End Class

Partial Friend Class ConnectionSet
    Friend Shared Function NavigateCondition(ByVal value As Date) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class SelectionLayout
    Friend Shared Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.Visible = value
    End Sub
End Class

Partial Friend Class StubLayout
    Friend Shared Function NavigateCondition(ByVal control As System.Windows.Forms.Control) As System.Drawing.Point
        Return control.Location
    End Function
End Class

Partial Friend Class PageContext
    Friend Shared Function NavigateCondition(ByVal text As String) As Char()
        Return text.ToCharArray()
    End Function
End Class

Partial Friend Class DockingPaneType
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal separators As Char(), ByVal options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Partial Class Icon
    Friend Shared Function NavigateCondition() As System.Reflection.Assembly
        Return System.Reflection.Assembly.GetExecutingAssembly()
    End Function
End Class

Partial Class OptionsInvoker
    Friend Shared Function NavigateCondition(ByVal asm As System.Reflection.Assembly) As String
        Return asm.Location
    End Function
End Class

Partial Class DriveConverter
    Friend Shared Sub NavigateCondition(ByVal parent As System.Windows.Forms.Control, ByVal url As String, ByVal navigator As System.Windows.Forms.HelpNavigator, ByVal parameter As Object)
        System.Windows.Forms.Help.ShowHelp(parent, url, navigator, parameter)
    End Sub
End Class

Partial Class EditorStack
    Friend Shared Function NavigateCondition(ByVal fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start(fileName)
    End Function
End Class

Partial Class MenuItemStream
    Friend Shared Function NavigateCondition(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Module WindowFactory
    Friend Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Module

Partial Class PageDesigner
    Friend Shared Sub NavigateCondition(ByVal text As String)
        System.Windows.Forms.Clipboard.SetText(text)
    End Sub
End Class

Partial Friend Class PartitionHelper
    Friend Shared Function NavigateCondition() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Partial Class Dialog
    Friend Shared Function NavigateCondition(ByVal url As String) As System.Net.WebRequest
        Return System.Net.WebRequest.Create(url)
    End Function
    Friend Shared Function DeleteStub() As List(Of Object)
        Return New List(Of Object)()
    End Function
End Class

Partial Class AssistantSite
    Friend Shared Function NavigateCondition(ByVal request As System.Net.WebRequest) As System.IO.Stream
        Return request.GetRequestStream()
    End Function
End Class

Partial Friend Class SymbolSet
    Friend Shared Function NavigateCondition(ByVal stream As System.IO.Stream) As System.IO.StreamWriter
        Return New System.IO.StreamWriter(stream)
    End Function
End Class

Partial Class ComponentInfo
    Friend Shared Function NavigateCondition(ByVal form As System.Windows.Forms.Form, ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        Return form.ShowDialog(owner)
    End Function
End Class

Partial Friend Class TemplateToken
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Friend Class StreamType
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class PageEditor
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As T()
        Return items.ToArray()
    End Function
End Class

Partial Friend Class WindowDesigner
    Friend Shared Function NavigateReference(ByVal value As Double) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Friend Class TreeNodeProvider
    Friend Shared Function NavigateCondition(ByVal color As Integer) As Integer
        Return Information.QBColor(color)
    End Function
End Class

Partial Friend Class StoreContext
    Friend Shared Function NavigateCondition(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Partial Class MenuCollection
    Friend Shared Function NavigateCondition(ByVal handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function
End Class

Partial Friend Class ViewContext
    Friend Shared Function NavigateCondition(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.SubtractObject(left, right)
    End Function
End Class

Partial Friend Class PluginScope
    Friend Shared Function DeleteStub(ByVal angle As Double) As Double
        Return Math.Sin(angle)
    End Function
End Class

Partial Friend Class TemplateEditor
    Friend Shared Function DeleteStub(ByVal angle As Double) As Double
        Return Math.Cos(angle)
    End Function
End Class

Partial Class DeploymentInfo
    Friend Shared Function DeleteStub(ByVal value As Double) As Double
        Return Math.Sqrt(value)
    End Function
End Class

Partial Class ConfigQueue
    Friend Shared Function DeleteStub(ByVal text As String, ByVal start As Integer, ByVal length As Integer) As String
        Return Strings.Mid(text, start, length)
    End Function
End Class

Partial Friend Class AssemblyDesigner
    Friend Shared Sub DeleteStub(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal size As Integer)
        algorithm.KeySize = size
    End Sub
End Class

Partial Class Builder
    Friend Shared Sub DeleteStub(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal size As Integer)
        algorithm.BlockSize = size
    End Sub
End Class

Partial Class ToolbarStream
    Friend Shared Function DeleteStub(ByVal encoding As System.Text.Encoding, ByVal text As String) As Byte()
        Return encoding.GetBytes(text)
    End Function
End Class

Partial Class LineSet
    Friend Shared Sub DeleteStub(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal key As Byte())
        algorithm.Key = key
    End Sub
End Class

Partial Class CommandStream
    Friend Shared Sub DeleteStub(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal mode As System.Security.Cryptography.CipherMode)
        algorithm.Mode = mode
    End Sub
End Class

Partial Friend Class ToolboxList
    Friend Shared Function DeleteStub(ByVal pointer As IntPtr) As String
        Return System.Runtime.InteropServices.Marshal.PtrToStringUni(pointer)
    End Function
End Class

Partial Friend Class FunctionStack
    Friend Shared Function NavigateReference(ByVal entry As Ionic.Zip.ZipEntry) As String
        Return entry.FileName
    End Function
End Class

Partial Friend Class Menu
    Friend Shared Function DeleteStub(ByVal left As String, ByVal right As String, ByVal textCompare As Boolean) As Integer
        Return Operators.CompareString(left, right, textCompare)
    End Function
End Class

Partial Friend Class StoreFactory
    Friend Shared Function DeleteStub(ByVal value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class MethodToken
    Friend Shared Function DeleteStub(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Partial Class NetworkLoader
    Friend Shared Function DeleteStub(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class FormService
    Friend Shared Function DeleteStub(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.ConcatenateObject(left, right)
    End Function
End Class

Partial Class PaneDictionary
    Friend Shared Function DeleteStub() As List(Of Integer)
        Return New List(Of Integer)()
    End Function
End Class

Partial Class ToolbarContext
    Friend Shared Function DeleteStub(ByVal instance As Object, ByVal arguments As Object(), ByVal argumentNames As String()) As Object
        Return NewLateBinding.LateIndexGet(instance, arguments, argumentNames)
    End Function
End Class

Partial Class PluginFactory
    Friend Shared Function DeleteStub(ByVal list As System.Collections.ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class MethodType
    Friend Shared Function DeleteStub(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Friend Class PackageEventArgs
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode, ByVal name As String) As System.Xml.XmlAttribute
        Return node.Attributes(name)
    End Function
End Class

Partial Friend Class VectorResolver
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode, ByVal xpath As String) As System.Xml.XmlNodeList
        Return node.SelectNodes(xpath)
    End Function
End Class

Partial Friend Class ResourceContext
    Friend Shared Sub NavigateReference(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Friend Class WindowStack
    Friend Shared Function NavigateReference(ByVal nodes As System.Xml.XmlNodeList) As System.Collections.IEnumerator
        Return nodes.GetEnumerator()
    End Function
End Class

Partial Friend Class SelectionAttribute
    Friend Shared Function NavigateReference(ByVal enumerator As System.Collections.IEnumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class DeploymentResolver
    Friend Shared Function NavigateReference(ByVal enumerator As System.Collections.IEnumerator) As Object
        Return enumerator.Current
    End Function
End Class

Partial Friend Class FormAttribute
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Friend Class EmulatorDesigner
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Friend Class TemplateLayout
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Partial Friend Class SymbolScope
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Friend Class FormList
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Friend Class DirectoryLoader
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Partial Friend Class EditorSite
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode) As System.Xml.XmlDocument
        Return node.OwnerDocument
    End Function
End Class

Partial Friend Class Resource
    Friend Shared Function NavigateReference(ByVal document As System.Xml.XmlDocument) As System.Xml.XmlElement
        Return document.DocumentElement
    End Function
End Class

Partial Friend Class Memory
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode) As String
        Return node.Name
    End Function
End Class

Partial Friend Class ProcessManager
    Friend Shared Function NavigateReference(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey) As TValue
        Return items(key)
    End Function
End Class

Partial Friend Class VectorProvider
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode) As System.Xml.XmlAttributeCollection
        Return node.Attributes
    End Function
End Class

Partial Class Network
    Friend Shared Function NavigateReference(ByVal attributes As System.Xml.XmlAttributeCollection, ByVal name As String) As System.Xml.XmlAttribute
        Return attributes(name)
    End Function
End Class

Partial Friend Class StubStack
    Friend Shared Function NavigateReference(ByVal attribute As System.Xml.XmlAttribute) As String
        Return attribute.Value
    End Function
End Class

Partial Friend Class MethodFactory
    Friend Shared Function NavigateReference(ByVal node As System.Xml.XmlNode) As String
        Return node.InnerText
    End Function
End Class

Partial Friend Class ToolboxStream
    Friend Shared Function NavigateReference(ByVal value As Object) As Long
        Return Conversions.ToLong(value)
    End Function
End Class

Partial Friend Class EditorCollection
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Friend Class VectorLayout
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Friend Class MemoryDesigner
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Partial Class PcitureType
    Friend Shared Function NavigateReference() As System.Text.Encoding
        Return System.Text.Encoding.Unicode
    End Function
End Class

Partial Class TreeNodeFactory
    Friend Shared Sub NavigateReference(ByVal source As Array, ByVal sourceOffset As Integer, ByVal destination As Array, ByVal destinationOffset As Integer, ByVal count As Integer)
        Buffer.BlockCopy(source, sourceOffset, destination, destinationOffset, count)
    End Sub
End Class

Partial Friend Class MemoryService
    Friend Shared Function NavigateReference(ByVal stream As System.IO.Stream) As Ionic.Zip.ZipInputStream
        Return New Ionic.Zip.ZipInputStream(stream)
    End Function
End Class

Partial Friend Class ConnectionCollection
    Friend Shared Function NavigateReference() As System.Text.Encoding
        Return System.Text.Encoding.Default
    End Function
End Class

Partial Friend Class SolutionSet
    Friend Shared Sub NavigateReference(ByVal zip As Ionic.Zip.ZipInputStream, ByVal encoding As System.Text.Encoding)
        zip.ProvisionalAlternateEncoding = encoding
    End Sub
End Class

Partial Friend Class GroupLayout
    Friend Shared Function NavigateReference(ByVal zip As Ionic.Zip.ZipInputStream) As Ionic.Zip.ZipEntry
        Return zip.GetNextEntry()
    End Function
End Class

Partial Friend Class VectorService
    Friend Shared Function NavigateReference(ByVal path As String) As String
        Return System.IO.Path.GetExtension(path)
    End Function
End Class

Partial Friend Class IconLayout
    Friend Shared Function NavigateReference(ByVal path As String) As System.IO.FileStream
        Return System.IO.File.Create(path)
    End Function
End Class

Partial Friend Class ImageCollection
    Friend Shared Function NavigateReference(ByVal stream As System.IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
        Return stream.Read(buffer, offset, count)
    End Function
End Class

Partial Class TextFileStack
    Friend Shared Sub NavigateReference(ByVal stream As System.IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        stream.Write(buffer, offset, count)
    End Sub
End Class

Partial Friend Class DatabaseProvider
    Friend Shared Function NavigateReference(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Partial Friend Class ControlType
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Friend Class DriveDictionary
    Friend Shared Function NavigateReference(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Partial Friend Class ToolbarHelper
    Friend Shared Function NavigateReference() As System.Windows.Forms.Cursor
        Return System.Windows.Forms.Cursors.WaitCursor
    End Function
End Class

Partial Friend Class BitmapContext
    Friend Shared Sub NavigateReference(ByVal cursor As System.Windows.Forms.Cursor)
        System.Windows.Forms.Cursor.Current = cursor
    End Sub
End Class

Partial Friend Class DatabaseOptions
    Friend Shared Function NavigateReference() As List(Of System.Xml.XmlNode)
        Return New List(Of System.Xml.XmlNode)()
    End Function
End Class

Partial Class Group
    Friend Shared Function NavigateCondition(ByVal box As System.Windows.Forms.ComboBox) As System.Windows.Forms.ComboBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Friend Class QueueLoader
    Friend Shared Function NavigateCondition(ByVal items As System.Windows.Forms.ComboBox.ObjectCollection, ByVal item As Object) As Integer
        Return items.Add(item)
    End Function
End Class

Partial Class ControlSerializer
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.ListControl, ByVal index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Partial Friend Class ResourceCollection
    Friend Shared Function NavigateCondition(ByVal text As String, ByVal totalWidth As Integer, ByVal paddingChar As Char) As String
        Return text.PadLeft(totalWidth, paddingChar)
    End Function
End Class

Partial Friend Class TemplateStream
    Friend Shared Sub NavigateCondition(ByVal box As System.Windows.Forms.CheckBox, ByVal value As Boolean)
        box.Checked = value
    End Sub
End Class

Partial Class FileOptions
    Friend Shared Function NavigateCondition(ByVal first As String, ByVal second As String) As Integer
        Return String.Compare(first, second)
    End Function
End Class

Partial Class ControlTable
    Friend Shared Function NavigateCondition(Of T)(ByVal list As IList(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class GroupHelper
    Friend Shared Function NavigateCondition(Of T)(ByVal list As List(Of T), ByVal item As T) As Integer
        Return list.IndexOf(item)
    End Function
End Class

Partial Friend Class Pane
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Partial Friend Class ResourceScope
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Partial Friend Class OptionsType
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T))
        list.Reverse()
    End Sub
End Class

Partial Class PaneSerializer
    Friend Shared Function NavigateCondition(ByVal value As Decimal) As Decimal
        Return Math.Abs(value)
    End Function
End Class

Partial Friend Class SolutionAttribute
    Friend Shared Function NavigateCondition(Of T)(ByVal items As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(items)
    End Function
End Class

Partial Friend Class QueueResolver
    Friend Shared Sub NavigateCondition(Of T)(ByVal list As List(Of T), ByVal comparison As Comparison(Of T))
        list.Sort(comparison)
    End Sub
End Class
