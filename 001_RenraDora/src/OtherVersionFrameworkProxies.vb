' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Class ToolbarConverter
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class BitmapResolver
    Friend Shared Function FreeView(a As String, b As String, textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(a, b, textCompare)
    End Function
End Class

Partial Class CommandFactory
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class ClientEditor
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class DomainSettings
    Friend Shared Function FreeView(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class PathLoader
    Friend Shared Function DetachTreeNode(value As Object) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class PaneCollection
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class ProjectSerializer
    Friend Shared Function FreeView(value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Partial Class DiskToken
    Friend Shared Function FreeView() As List(Of AssemblyScope)
        Return New List(Of AssemblyScope)()
    End Function
End Class

Friend NotInheritable Class TextFileType
    Friend Shared Function FreeView(value As Double) As Double
        Return Math.Abs(value)
    End Function
End Class

Partial Class PaneStack
    Friend Shared Function FreeView(instance As Object, arguments As Object(), argumentNames As String()) As Object
        Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateIndexGet(instance, arguments, argumentNames)
    End Function
End Class

Partial Class SymbolStack
    Friend Shared Function FreeView(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.AddObject(a, b)
    End Function
End Class

Partial Class PartitionAttribute
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class DiskScope
    Friend Shared Sub FreeView(Of T)(list As List(Of T), items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Class SymbolFactory
    Friend Shared Function FreeView(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Multiply(a, b)
    End Function
End Class

Partial Class ResourceInfo
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class FormHelper
    Friend Shared Function FreeView(a As Object, b As Object, textCompare As Boolean) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(a, b, textCompare)
    End Function
End Class

Partial Class OutlineProvider
    Friend Shared Function FreeView(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.AddObject(a, b)
    End Function
End Class

Partial Class ToolbarSerializer
    Friend Shared Function FreeView(element As System.Xml.Linq.XElement, name As System.Xml.Linq.XName) As System.Xml.Linq.XElement
        Return element.Element(name)
    End Function
End Class

Partial Class ClientStream
    Friend Shared Function FreeView(instance As Object, type As Type, memberName As String, arguments As Object(), argumentNames As String(), typeArguments As Type(), copyBack As Boolean()) As Object
        Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(instance, type, memberName, arguments, argumentNames, typeArguments, copyBack)
    End Function
End Class

Partial Class MenuType
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class ActionInfo
    Friend Shared Function FreeView(cells As System.Windows.Forms.DataGridViewCellCollection, index As Integer) As System.Windows.Forms.DataGridViewCell
        Return cells(index)
    End Function
End Class

Partial Class ToolboxDictionary
    Friend Shared Function FreeView(row As System.Windows.Forms.DataGridViewRow) As System.Windows.Forms.DataGridViewCellCollection
        Return row.Cells
    End Function
End Class

Partial Class EmulatorInvoker
    Friend Shared Function FreeView(name As String) As System.Xml.Linq.XName
        Return System.Xml.Linq.XName.Get(name)
    End Function
End Class

Partial Class TemplateDesigner
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer, count As Integer) As List(Of T)
        Return list.GetRange(index, count)
    End Function
End Class

Friend NotInheritable Class ServerList
    Friend Shared Function FreeView(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Add(a, b)
    End Function
End Class

Partial Class OutlineService
    Friend Shared Sub FreeView(cell As System.Windows.Forms.DataGridViewCell, value As Object)
        cell.Value = value
    End Sub
End Class

Partial Class EmulatorInfo
    Friend Shared Function FreeView() As List(Of Integer)
        Return New List(Of Integer)()
    End Function
End Class

Partial Class IconConverter
    Friend Shared Function FreeView(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class FormAttribute
    Friend Shared Function FreeView(enumerator As IEnumerator) As Object
        Return enumerator.Current
    End Function
End Class

Partial Class DiskType
    Friend Shared Function FreeView() As List(Of Object)
        Return New List(Of Object)()
    End Function
End Class

Partial Class SolutionSettings
    Friend Shared Function FreeView(name As String) As Boolean
        Return ImageAttribute.ReduceProject(name)
    End Function
End Class

Partial Class ProjectTable
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class WindowResolver
    Friend Shared Function FreeView(dictionary As Dictionary(Of String, String), key As String) As String
        Return dictionary(key)
    End Function
End Class

Partial Class PackageConverter
    Friend Shared Function FreeView(pair As KeyValuePair(Of String, String)) As String
        Return pair.Key
    End Function
End Class

Partial Class GroupHelper
    Friend Shared Function FreeView(text As String, value As String) As Boolean
        Return text.Contains(value)
    End Function
End Class

Partial Class FormSet
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer, item As T)
        list(index) = item
    End Sub
End Class

Partial Class ActivatorFactory
    Friend Shared Sub FreeView(array As String(,), i As Integer, j As Integer, value As String)
        array(i, j) = value
    End Sub
End Class

Friend NotInheritable Class SelectionManager
    Friend Shared Sub FreeView(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Partial Class DatabaseSite
    Friend Shared Function FreeView(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.AddObject(a, b)
    End Function
End Class

Partial Class ViewAttribute
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class EditorDictionary
    Friend Shared Function FreeView(text As String, totalWidth As Integer, paddingChar As Char) As String
        Return text.PadLeft(totalWidth, paddingChar)
    End Function
End Class

Friend NotInheritable Class DockingPaneScope
    Friend Shared Function FreeView(value As Integer) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class OptionsQueue
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer, item As T)
        list.Insert(index, item)
    End Sub
End Class

Partial Class CommandDictionary
    Friend Shared Function FreeView(text As String, start As Integer, length As Integer) As String
        Return text.Substring(start, length)
    End Function
End Class

Partial Module LineOptions
    Friend Function FreeView(text As String, find As String) As Integer
        Return text.IndexOf(find)
    End Function
End Module

Partial Class SelectionStream
    Friend Shared Sub FreeView(attribute As System.Xml.Linq.XAttribute, value As Object)
        attribute.SetValue(value)
    End Sub
End Class

Partial Class RegistryAttribute
    Friend Shared Function FreeView(element As System.Xml.Linq.XElement, name As System.Xml.Linq.XName) As System.Xml.Linq.XAttribute
        Return element.Attribute(name)
    End Function
End Class

Partial Class ContextEditor
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ResourceManager
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class PaneOptions
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class MenuItemSettings
    Friend Shared Function FreeView(a As String, b As String, c As String) As String
        Return String.Concat(a, b, c)
    End Function
End Class

Partial Class ComponentToken
    Friend Shared Function FreeView(value As DateTime) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class ActivatorInvoker
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class ConfigService
    Friend Shared Function FreeView(text As String, caption As String, buttons As System.Windows.Forms.MessageBoxButtons, icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

Partial Class DatabaseToken
    Friend Shared Sub FreeView(element As System.Xml.Linq.XElement)
        element.RemoveAll()
    End Sub
End Class

Partial Class OutlineSet
    Friend Shared Function FreeView(value As Long) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class ComponentStack
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class StubList
    Friend Shared Function FreeView(value As Object) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class AssemblyOptions
    Friend Shared Function FreeView(grid As System.Windows.Forms.DataGridView) As System.Windows.Forms.DataGridViewRowCollection
        Return grid.Rows
    End Function
End Class

Partial Class PcitureProvider
    Friend Shared Sub FreeView(bar As System.Windows.Forms.ProgressBar, value As Integer)
        bar.Value = value
    End Sub
End Class

Partial Class DockingPaneFactory
    Friend Shared Sub FreeView(dictionary As Dictionary(Of String, Object), key As String, value As Object)
        dictionary(key) = value
    End Sub
End Class

Partial Class SelectionCollection
    Friend Shared Function FreeView(value As String) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Partial Class BookmarkDictionary
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ProcessInfo
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class DatabaseList
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class DialogScope
    Friend Shared Function FreeView(text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Class XmlFileConverter
    Friend Shared Sub FreeView(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class ServerToken
    Friend Shared Function FreeView(value As Integer) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class ControlList
    Friend Shared Sub FreeView(items As System.Windows.Forms.ComboBox.ObjectCollection)
        items.Clear()
    End Sub
End Class

Partial Class MemoryStack
    Friend Shared Function FreeView(text As String) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text)
    End Function
End Class

Partial Class ActivityLayout
    Friend Shared Function FreeView(ex As Exception) As String
        Return ex.Message
    End Function
End Class

Partial Class EmulatorSite
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class ConditionLoader
    Friend Shared Function FreeView(value As Object) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Partial Class EmulatorSettings
    Friend Shared Function FreeView(element As System.Xml.Linq.XElement, name As System.Xml.Linq.XName) As System.Xml.Linq.XElement
        Return element.Element(name)
    End Function
End Class

Partial Class ClientToken
    Friend Shared Sub FreeView(element As System.Xml.Linq.XElement, value As Object)
        element.SetValue(value)
    End Sub
End Class

Partial Class TemplateStack
    Friend Shared Function FreeView(element As System.Xml.Linq.XElement) As System.Xml.Linq.XElement
        Return New System.Xml.Linq.XElement(element)
    End Function
End Class

Partial Class OutlineEventArgs
    Friend Shared Sub FreeView(parent As System.Xml.Linq.XElement, content As Object)
        parent.Add(content)
    End Sub
End Class

Partial Class ServerEditor
    Friend Shared Function FreeView(value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Friend NotInheritable Class ContextStack
    Friend Shared Sub FreeView(Of T)(list As List(Of T), items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Class PageStream
    Friend Shared Function FreeView(x As Double, y As Double) As Double
        Return Math.Pow(x, y)
    End Function
End Class

Partial Class AddinLayout
    Friend Shared Function FreeView(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Subtract(a, b)
    End Function
End Class

Partial Class PageLayout
    Friend Shared Function FreeView(value As String) As String
        Return value.Trim()
    End Function
End Class

Partial Class IconSite
    Friend Shared Sub FreeView(dictionary As Dictionary(Of String, String), key As String, value As String)
        dictionary(key) = value
    End Sub
End Class

Partial Class PartitionToken
    Friend Shared Function FreeView(a As String, b As String, c As String, d As String) As String
        Return String.Concat(a, b, c, d)
    End Function
End Class

Partial Class PaneEditor
    Friend Shared Function FreeView(value As Object) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(value)
    End Function
End Class

Partial Class StoreStream
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class TreeNodeLayout
    Friend Shared Function FreeView(value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Partial Class Device
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer, value As T)
        list(index) = value
    End Sub
End Class

Partial Class PaneToken
    Friend Shared Sub FreeView(dictionary As Dictionary(Of String, String), key As String, value As String)
        dictionary(key) = value
    End Sub
End Class

Partial Class ViewResolver
    Friend Shared Sub FreeView(value As IDisposable)
        value.Dispose()
    End Sub
End Class

Partial Class ServerProvider
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Friend NotInheritable Class BitmapType
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ImageScope
    Friend Shared Sub FreeView(form As System.Windows.Forms.Form)
        form.Close()
    End Sub
End Class

Partial Class ClientScope
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class ContextSettings
    Friend Shared Function FreeView(document As System.Xml.Linq.XDocument) As System.Xml.Linq.XElement
        Return document.Root
    End Function
End Class

Partial Class MemoryScope
    Friend Shared Function FreeView(value As Double) As Double
        Return Math.Ceiling(value)
    End Function
End Class

Partial Class TemplateTable
    Friend Shared Function FreeView(value As Double) As Double
        Return Math.Floor(value)
    End Function
End Class

Partial Class DeviceEditor
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class PaneSettings
    Friend Shared Function FreeView(value As Double) As Double
        Return Math.Round(value)
    End Function
End Class

Partial Class Domain
    Friend Shared Function FreeView(value As Double) As Double
        Return Math.Abs(value)
    End Function
End Class

Partial Class ActivityType
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer, count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Partial Class ViewFactory
    Friend Shared Function FreeView(dictionary As Dictionary(Of String, Object), key As String) As Object
        Return dictionary(key)
    End Function
End Class

Partial Class OutlineHelper
    Friend Shared Function FreeView(value As Object) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Partial Class CommandService
    Friend Shared Function FreeView() As DateTime
        Return DateTime.Now
    End Function
End Class

Partial Class StubContext
    Friend Shared Sub FreeView(control As System.Windows.Forms.Control, value As Boolean)
        control.Visible = value
    End Sub
End Class

Friend NotInheritable Class VectorSet
    Friend Shared Function FreeView(value As Double, digits As Integer) As Double
        Return Math.Round(value, digits)
    End Function
End Class

Partial Class EditorType
    Friend Shared Function FreeView(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Class DeviceDesigner
    Friend Shared Function FreeView(text As String) As String
        Return text.ToUpper()
    End Function
End Class

Partial Class WindowInfo
    Friend Shared Function FreeView(form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return form.ShowDialog()
    End Function
End Class

Partial Class BuilderLoader
    Friend Shared Function FreeView(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Divide(a, b)
    End Function
End Class

Friend NotInheritable Class StoreQueue
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Friend NotInheritable Class SolutionLayout
    Friend Shared Sub FreeView(Of T)(list As List(Of T), comparison As Comparison(Of T))
        list.Sort(comparison)
    End Sub
End Class

Partial Class ToolbarLoader
    Friend Shared Function FreeView(store As System.Security.Cryptography.X509Certificates.X509Store) As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return store.Certificates
    End Function
End Class

Partial Class Emulator
    Friend Shared Function FreeView(enumerator As IEnumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class DriveList
    Friend Shared Function FreeView() As List(Of MenuItemSerializer)
        Return New List(Of MenuItemSerializer)()
    End Function
End Class

Partial Class ControlInvoker
    Friend Shared Sub FreeView(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Partial Class TextFileList
    Friend Shared Function FreeView(value As Object) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class BitmapQueue
    Friend Shared Sub FreeView(bar As System.Windows.Forms.ProgressBar, value As Integer)
        bar.Minimum = value
    End Sub
End Class

Partial Class DriveDesigner
    Friend Shared Sub FreeView(bar As System.Windows.Forms.ProgressBar, value As Integer)
        bar.Maximum = value
    End Sub
End Class

Partial Class WindowDesigner
    Friend Shared Function FreeView(bar As System.Windows.Forms.ProgressBar) As Integer
        Return bar.Value
    End Function
End Class

Partial Class MethodInfo
    Friend Shared Function FreeView(rows As System.Windows.Forms.DataGridViewRowCollection, index As Integer) As System.Windows.Forms.DataGridViewRow
        Return rows(index)
    End Function
End Class

Partial Class ConnectionResolver
    Friend Shared Function FreeView(rows As System.Windows.Forms.DataGridViewRowCollection) As Integer
        Return rows.Count
    End Function
End Class

Partial Class FunctionInfo
    Friend Shared Function FreeView(rows As System.Windows.Forms.DataGridViewRowCollection) As Integer
        Return rows.Count
    End Function
End Class

Partial Class MenuSite
    Friend Shared Function FreeView(cell As System.Windows.Forms.DataGridViewCell) As Object
        Return cell.Value
    End Function
End Class

Partial Class DirectoryOptions
    Friend Shared Function FreeView(box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
End Class

Partial Class StreamFactory
    Friend Shared Function FreeView(zip As Ionic.Zip.ZipFile, name As String, content As Byte()) As Ionic.Zip.ZipEntry
        Return zip.AddEntry(name, content)
    End Function
End Class

Partial Class DialogEventArgs
    Friend Shared Function FreeView() As List(Of StubTable)
        Return New List(Of StubTable)()
    End Function
End Class

Partial Class DockingPaneSet
    Friend Shared Function FreeView(text As String, separators As String(), options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Friend NotInheritable Class ToolboxSettings
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer, count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Partial Class DomainOptions
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Class NetworkType
    Friend Shared Function FreeView(value As Double) As Double
        Return Math.Sqrt(value)
    End Function
End Class

Partial Class ServerSite
    Friend Shared Function FreeView(a As Decimal, b As Decimal) As Integer
        Return Decimal.Compare(a, b)
    End Function
End Class

Partial Class PluginTable
    Friend Shared Function FreeView(a As Object, b As Object, textCompare As Boolean) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectNotEqual(a, b, textCompare)
    End Function
End Class

Partial Class ControlTable
    Friend Shared Function FreeView(name As System.Security.Cryptography.X509Certificates.StoreName, location As System.Security.Cryptography.X509Certificates.StoreLocation) As System.Security.Cryptography.X509Certificates.X509Store
        Return New System.Security.Cryptography.X509Certificates.X509Store(name, location)
    End Function
End Class

Partial Class Bookmark
    Friend Shared Sub FreeView(store As System.Security.Cryptography.X509Certificates.X509Store, flags As System.Security.Cryptography.X509Certificates.OpenFlags)
        store.Open(flags)
    End Sub
End Class

Partial Class StubType
    Friend Shared Sub FreeView(box As System.Windows.Forms.CheckBox, value As Boolean)
        box.Checked = value
    End Sub
End Class

Partial Class EditorService
    Friend Shared Function FreeView(box As System.Windows.Forms.ListBox) As System.Windows.Forms.ListBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Class PathSettings
    Friend Shared Function FreeView(row As System.Windows.Forms.DataGridViewRow) As Integer
        Return row.Index
    End Function
End Class

Partial Class OptionsScope
    Friend Shared Function FreeView(box As System.Windows.Forms.ComboBox) As System.Windows.Forms.ComboBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Class VectorLayout
    Friend Shared Function FreeView(items As System.Windows.Forms.ComboBox.ObjectCollection, value As Object) As Integer
        Return items.IndexOf(value)
    End Function
End Class

Partial Class Package
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class ReferenceInvoker
    Friend Shared Function FreeView(value As Object) As Short
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToShort(value)
    End Function
End Class

Partial Class ImageInfo
    Friend Shared Function FreeView(values As String()) As String
        Return String.Concat(values)
    End Function
End Class

Partial Class DriveEditor
    Friend Shared Sub FreeView(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class PcitureFactory
    Friend Shared Function FreeView(text As String, length As Integer) As String
        Return Strings.Left(text, length)
    End Function
End Class

Partial Class ContextProvider
    Friend Shared Function FreeView(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.SubtractObject(a, b)
    End Function
End Class

Partial Class MenuItemContext
    Friend Shared Function FreeView(value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Partial Class DeploymentFactory
    Friend Shared Function FreeView(text As String, c As Char) As Integer
        Return text.IndexOf(c)
    End Function
End Class

Partial Class SolutionSerializer
    Friend Shared Sub FreeView(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class EditorInvoker
    Friend Shared Function FreeView(text As String, start As Integer) As String
        Return text.Substring(start)
    End Function
End Class

Partial Class DomainList
    Friend Shared Function FreeView(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection) As Integer
        Return collection.Count
    End Function
End Class

Partial Class ServerAttribute
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Boolean
        Return certificate.HasPrivateKey
    End Function
End Class

Partial Class FunctionResolver
    Friend Shared Function FreeView(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Integer
        Return collection.Add(certificate)
    End Function
End Class

Partial Class NodeResolver
    Friend Shared Function FreeView(items As System.Windows.Forms.ListBox.ObjectCollection, value As Object) As Integer
        Return items.Add(value)
    End Function
End Class

Partial Class ServerConverter
    Friend Shared Sub FreeView(box As System.Windows.Forms.ListBox, index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Partial Class ContextScope
    Friend Shared Function FreeView(a As DateTime, b As DateTime) As Integer
        Return DateTime.Compare(a, b)
    End Function
End Class

Partial Class StreamConverter
    Friend Shared Function FreeView(dialog As System.Windows.Forms.FileDialog) As String
        Return dialog.FileName
    End Function
End Class

Partial Module StoreLayout
    Friend Function FreeView(path As String) As String
        Return System.IO.Path.GetDirectoryName(path)
    End Function
End Module

Partial Class CommandEventArgs
    Friend Shared Function FreeView(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Class ProcessHelper
    Friend Shared Function FreeView(grid As System.Windows.Forms.DataGridView) As System.Windows.Forms.DataGridViewCell
        Return grid.CurrentCell
    End Function
End Class

Partial Class Activator
    Friend Shared Function FreeView(e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As System.Windows.Forms.MouseButtons
        Return e.Button
    End Function
End Class

Partial Structure OptionsOptions
    Friend Shared Function FreeView(e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As Integer
        Return e.RowIndex
    End Function
End Structure

Partial Class EditorConverter
    Friend Shared Function FreeView(value As Double) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class ToolboxSite
    Friend Shared Function FreeView(value As Double) As Double
        Return Math.Atan(value)
    End Function
End Class

Partial Class ActivatorEditor
    Friend Shared Function FreeView(text As String, find As String) As Integer
        Return text.IndexOf(find)
    End Function
End Class

Partial Class ProcessEventArgs
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer, value As T)
        list(index) = value
    End Sub
End Class

Partial Class VectorStream
    Friend Shared Function FreeView(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class FunctionSet
    Friend Shared Function FreeView(handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function
End Class

Partial Class DeviceQueue
    Friend Shared Function FreeView(text As String, separators As Char(), options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Partial Class OptionsList
    Friend Shared Function FreeView(value As Long) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class IconList
    Friend Shared Function FreeView(Of T)(list As List(Of T), item As T) As Boolean
        Return list.Contains(item)
    End Function
End Class

Partial Class ResourceCollection
    Friend Shared Function FreeView() As String
        Return Environment.NewLine
    End Function
End Class

Friend NotInheritable Class ConfigInvoker
    Friend Shared Function FreeView(value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Partial Class QueueCollection
    Friend Shared Function FreeView() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)()
    End Function
End Class

Partial Class ActionDictionary
    Friend Shared Function FreeView(Of TKey, TValue)(dictionary As Dictionary(Of TKey, TValue)) As Integer
        Return dictionary.Count
    End Function
End Class

Partial Class ServerCollection
    Friend Shared Function FreeView(input As String, pattern As String, options As System.Text.RegularExpressions.RegexOptions) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(input, pattern, options)
    End Function
End Class

Partial Class StubStack
    Friend Shared Function FreeView(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, findType As System.Security.Cryptography.X509Certificates.X509FindType, value As Object, validOnly As Boolean) As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return collection.Find(findType, value, validOnly)
    End Function
End Class

Partial Class MemorySite
    Friend Shared Function FreeView() As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return New System.Security.Cryptography.X509Certificates.X509Certificate2Collection()
    End Function
End Class

Partial Class AddinAttribute
    Friend Shared Function FreeView(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection) As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator
        Return collection.GetEnumerator()
    End Function
End Class

Partial Class PluginList
    Friend Shared Function FreeView(enumerator As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class TextFileContext
    Friend Shared Sub FreeView(instance As Object, type As Type, memberName As String, arguments As Object(), argumentNames As String(), typeArguments As Type(), optimisticSet As Boolean, rValueBase As Boolean)
        Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateSetComplex(instance, type, memberName, arguments, argumentNames, typeArguments, optimisticSet, rValueBase)
    End Sub
End Class
