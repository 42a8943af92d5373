' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Class DialogQueue
    Friend Shared Function ReduceProject(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.AddObject(a, b)
    End Function
End Class

Partial Class DockingPaneLayout
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(a, b, textCompare)
    End Function
End Class

Partial Class MemorySet
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode, xpath As String) As System.Xml.XmlNode
        Return node.SelectSingleNode(xpath)
    End Function
End Class

Friend NotInheritable Class ConfigScope
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class XmlFileCollection
    Friend Shared Function ReduceProject(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class RegistryDictionary
    Friend Shared Function ReduceProject(box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
    Friend Shared Function ReduceProject(button As System.Windows.Forms.RadioButton) As Boolean
        Return button.Checked
    End Function
End Class

Partial Class LineEventArgs
    Friend Shared Function ReduceProject(box As System.Windows.Forms.ComboBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Partial Class NetworkContext
    Friend Shared Function ReduceProject(a As String, b As String, c As String) As String
        Return String.Concat(a, b, c)
    End Function
End Class

Partial Class PluginSerializer
    Friend Shared Function ReduceProject(value As Integer) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class DirectoryConverter
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, value As T)
        list(index) = value
    End Sub
End Class

Friend NotInheritable Class StubSet
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.Enabled = value
    End Sub
End Class

Partial Class ResourceStream
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, items As IEnumerable(Of T))
        list.InsertRange(index, items)
    End Sub
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, item As T)
        list(index) = item
    End Sub
End Class

Partial Class PackageAttribute
    Friend Shared Function ReduceProject(text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Friend NotInheritable Class AssemblyInvoker
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class ToolbarSerializer
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Friend NotInheritable Class ContextScope
    Friend Shared Function ReduceProject() As System.Windows.Forms.TextBox
        Return New System.Windows.Forms.TextBox()
    End Function
End Class

Partial Class PartitionSettings
    Friend Shared Function ReduceProject(text As String, caption As String, buttons As System.Windows.Forms.MessageBoxButtons, icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

Partial Class MenuLayout
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As String
        Return node.InnerText
    End Function
End Class

Friend NotInheritable Class BitmapResolver
    Friend Shared Function ReduceProject(box As System.Windows.Forms.ComboBox) As System.Windows.Forms.ComboBox.ObjectCollection
        Return box.Items
    End Function
End Class

Friend NotInheritable Class SymbolResolver
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class BookmarkHelper
    Friend Shared Function ReduceProject(cells As System.Windows.Forms.DataGridViewCellCollection, index As Integer) As System.Windows.Forms.DataGridViewCell
        Return cells(index)
    End Function
End Class

Partial Class MenuSerializer
    Friend Shared Function ReduceProject(row As System.Windows.Forms.DataGridViewRow) As System.Windows.Forms.DataGridViewCellCollection
        Return row.Cells
    End Function
End Class

Friend NotInheritable Class BitmapProvider
    Friend Shared Function ReduceProject(value As Double) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class XmlFileConverter
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, performLayout As Boolean)
        control.ResumeLayout(performLayout)
    End Sub
End Class

Partial Class PathAttribute
    Friend Shared Function ReduceProject(text As String) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text)
    End Function
End Class

Partial Class OptionsStream
    Friend Shared Function ReduceProject(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Add(a, b)
    End Function
End Class

Friend NotInheritable Class ToolbarProvider
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Friend NotInheritable Class ActionQueue
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Friend NotInheritable Class ViewInfo
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Friend NotInheritable Class ActivityInvoker
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Partial Class DeviceAttribute
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form)
        form.Close()
    End Sub
End Class

Friend NotInheritable Class AddinService
    Friend Shared Function ReduceProject(items As System.Windows.Forms.ComboBox.ObjectCollection, value As Object) As Integer
        Return items.IndexOf(value)
    End Function
End Class

Partial Class FormManager
    Friend Shared Function ReduceProject(value As String) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Friend NotInheritable Class StoreProvider
    Friend Shared Function ReduceProject(grid As System.Windows.Forms.DataGridView) As System.Windows.Forms.DataGridViewRowCollection
        Return grid.Rows
    End Function
End Class

Partial Class ReferenceTable
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control)
        control.PerformLayout()
    End Sub
End Class

Partial Class DirectoryFactory
    Friend Shared Function ReduceProject(value As Double, digits As Integer) As Double
        Return Math.Round(value, digits)
    End Function
End Class

Partial Class PartitionSet
    Friend Shared Sub ReduceProject(cell As System.Windows.Forms.DataGridViewCell, value As Object)
        cell.Value = value
    End Sub
End Class

Friend NotInheritable Class ConfigLoader
    Friend Shared Function ReduceProject(value As Object) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(value)
    End Function
End Class

Partial Class FormTable
    Friend Shared Function ReduceProject(value As Integer) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class ProcessAttribute
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class FunctionFactory
    Friend Shared Function ReduceProject(value As Long) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class ViewTable
    Friend Shared Function ReduceProject(box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
    Friend Shared Function ReduceProject(button As System.Windows.Forms.RadioButton) As Boolean
        Return button.Checked
    End Function
End Class

Friend NotInheritable Class DeploymentEditor
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class VectorLayout
    Friend Shared Function ReduceProject(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.AndObject(a, b)
    End Function
End Class

Friend NotInheritable Class TextFileCollection
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As System.Xml.XmlNode
        Return node.ParentNode
    End Function
End Class

Friend NotInheritable Class StreamManager
    Friend Shared Function ReduceProject(element As System.Xml.Linq.XElement, name As String) As System.Xml.Linq.XElement
        Return element.Element(name)
    End Function
End Class

Friend NotInheritable Class StoreStream
    Friend Shared Function ReduceProject(text As String, value As String) As Boolean
        Return text.Contains(value)
    End Function
End Class

Friend NotInheritable Class StubOptions
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Round(value)
    End Function
End Class

Partial Class LineType
    Friend Shared Sub ReduceProject(dictionary As Dictionary(Of String, Object), key As String, value As Object)
        dictionary.Add(key, value)
    End Sub
End Class

Partial Class IconCollection
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.TextBox, alignment As System.Windows.Forms.HorizontalAlignment)
        box.TextAlign = alignment
    End Sub
End Class

Friend NotInheritable Class ControlOptions
    Friend Shared Function ReduceProject(text As String, totalWidth As Integer, paddingChar As Char) As String
        Return text.PadLeft(totalWidth, paddingChar)
    End Function
End Class

Partial Class DirectoryScope
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Reverse()
    End Sub
End Class

Friend NotInheritable Class StubToken
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class DockingPaneInvoker
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, item As T)
        list.Insert(index, item)
    End Sub
End Class

Partial Class QueueProvider
    Friend Shared Function ReduceProject() As System.Windows.Forms.GroupBox
        Return New System.Windows.Forms.GroupBox()
    End Function
End Class

Partial Class ReferenceInfo
    Friend Shared Function ReduceProject() As System.Windows.Forms.TabControl
        Return New System.Windows.Forms.TabControl()
    End Function
End Class

Partial Class ReferenceLoader
    Friend Shared Function ReduceProject() As System.Windows.Forms.TabPage
        Return New System.Windows.Forms.TabPage()
    End Function
End Class

Partial Class ResourceType
    Friend Shared Function ReduceProject() As System.Windows.Forms.RadioButton
        Return New System.Windows.Forms.RadioButton()
    End Function
End Class

Partial Class PathContext
    Friend Shared Function ReduceProject() As System.Windows.Forms.Panel
        Return New System.Windows.Forms.Panel()
    End Function
End Class

Partial Class EditorResolver
    Friend Shared Function ReduceProject() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return New System.Windows.Forms.DataGridViewTextBoxColumn()
    End Function
End Class

Partial Class DialogContext
    Friend Shared Function ReduceProject() As System.Windows.Forms.DataGridView
        Return New System.Windows.Forms.DataGridView()
    End Function
End Class

Partial Class ProcessSet
    Friend Shared Function ReduceProject() As System.Windows.Forms.RichTextBox
        Return New System.Windows.Forms.RichTextBox()
    End Function
End Class

Friend NotInheritable Class TreeNodeDesigner
    Friend Shared Function ReduceProject() As System.Windows.Forms.DateTimePicker
        Return New System.Windows.Forms.DateTimePicker()
    End Function
End Class

Friend NotInheritable Class AssistantLayout
    Friend Shared Function ReduceProject() As System.Windows.Forms.OpenFileDialog
        Return New System.Windows.Forms.OpenFileDialog()
    End Function
End Class

Friend NotInheritable Class AssemblyLoader
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class OptionsCollection
    Friend Shared Function ReduceProject(rows As System.Windows.Forms.DataGridViewRowCollection) As Integer
        Return rows.Count
    End Function
End Class

Partial Class EditorConverter
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As Boolean
        Return control.Enabled
    End Function
End Class

Partial Class DirectoryDesigner
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Atan(value)
    End Function
End Class

Partial Class EmulatorInfo
    Friend Shared Function ReduceProject() As String
        Return Environment.NewLine
    End Function
End Class

Partial Class DialogScope
    Friend Shared Function ReduceProject(list As System.Xml.XmlNodeList) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class TemplateService
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Partial Class DriveConverter
    Friend Shared Function ReduceProject(a As Decimal, b As Decimal) As Integer
        Return Decimal.Compare(a, b)
    End Function
End Class

Partial Class MenuSettings
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class AddinStack
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ProcessConverter
    Friend Shared Sub ReduceProject(e As System.Windows.Forms.KeyPressEventArgs, value As Boolean)
        e.Handled = value
    End Sub
End Class

Friend NotInheritable Class BookmarkType
    Friend Shared Sub ReduceProject(ByRef padding As System.Windows.Forms.Padding, all As Integer)
        padding = New System.Windows.Forms.Padding(all)
    End Sub
End Class

Partial Class PackageQueue
    Friend Shared Function ReduceProject(family As String, size As Single, style As System.Drawing.FontStyle, unit As System.Drawing.GraphicsUnit, charset As Byte) As System.Drawing.Font
        Return New System.Drawing.Font(family, size, style, unit, charset)
    End Function
End Class

Friend NotInheritable Class StreamSerializer
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As String
        Return node.Name
    End Function
End Class

Friend NotInheritable Class AspectSerializer
    Friend Shared Function ReduceProject(value As Boolean) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class NodeProvider
    Friend Shared Function ReduceProject(rows As System.Windows.Forms.DataGridViewRowCollection, index As Integer) As System.Windows.Forms.DataGridViewRow
        Return rows(index)
    End Function
End Class

Partial Class NodeDesigner
    Friend Shared Function ReduceProject(value As String) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Partial Class MenuLoader
    Friend Shared Function ReduceProject(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.OrObject(a, b)
    End Function
End Class

Partial Class GroupInfo
    Friend Shared Function ReduceProject() As List(Of String)
        Return New List(Of String)()
    End Function
End Class

Partial Class LineManager
    Friend Shared Function ReduceProject(code As Integer) As Char
        Return Strings.ChrW(code)
    End Function
End Class

Partial Class NetworkStack
    Friend Shared Function ReduceProject(c As Char) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(c)
    End Function
End Class

Partial Class NetworkFactory
    Friend Shared Function ReduceProject() As System.Windows.Forms.DataGridViewCellStyle
        Return New System.Windows.Forms.DataGridViewCellStyle()
    End Function
End Class

Partial Class MethodScope
    Friend Shared Sub ReduceProject(style As System.Windows.Forms.DataGridViewCellStyle, alignment As System.Windows.Forms.DataGridViewContentAlignment)
        style.Alignment = alignment
    End Sub
End Class

Partial Class DomainToken
    Friend Shared Sub ReduceProject(style As System.Windows.Forms.DataGridViewCellStyle, color As System.Drawing.Color)
        style.BackColor = color
    End Sub
End Class

Partial Class LineAttribute
    Friend Shared Sub ReduceProject(style As System.Windows.Forms.DataGridViewCellStyle, font As System.Drawing.Font)
        style.Font = font
    End Sub
End Class

Partial Class DriveAttribute
    Friend Shared Sub ReduceProject(style As System.Windows.Forms.DataGridViewCellStyle, color As System.Drawing.Color)
        style.ForeColor = color
    End Sub
End Class

Friend NotInheritable Class ContextSerializer
    Friend Shared Sub ReduceProject(style As System.Windows.Forms.DataGridViewCellStyle, color As System.Drawing.Color)
        style.SelectionBackColor = color
    End Sub
End Class

Partial Class PcitureLayout
    Friend Shared Sub ReduceProject(style As System.Windows.Forms.DataGridViewCellStyle, color As System.Drawing.Color)
        style.SelectionForeColor = color
    End Sub
End Class

Partial Class DockingPaneConverter
    Friend Shared Function ReduceProject() As System.Drawing.Color
        Return System.Drawing.SystemColors.Highlight
    End Function
End Class

Partial Class PageSettings
    Friend Shared Function ReduceProject() As System.Drawing.Color
        Return System.Drawing.SystemColors.HighlightText
    End Function
End Class

Friend NotInheritable Class ConfigManager
    Friend Shared Function ReduceProject() As System.Drawing.Color
        Return System.Drawing.SystemColors.Window
    End Function
End Class

Friend NotInheritable Class ConfigDictionary
    Friend Shared Function ReduceProject() As System.Drawing.Color
        Return System.Drawing.SystemColors.WindowText
    End Function
End Class

Friend NotInheritable Class TextFileDictionary
    Friend Shared Function ReduceProject() As System.Drawing.Color
        Return System.Drawing.SystemColors.ControlText
    End Function
End Class

Partial Class PluginHelper
    Friend Shared Function ReduceProject(ex As Exception) As String
        Return ex.Message
    End Function
End Class

Friend NotInheritable Class StoreStack
    Friend Shared Function ReduceProject() As DateTime
        Return DateTime.Now
    End Function
End Class

Partial Class MethodAttribute
    Friend Shared Function ReduceProject(element As System.Xml.Linq.XElement) As System.Xml.Linq.XElement
        Return New System.Xml.Linq.XElement(element)
    End Function
End Class

Partial Class ImageCollection
    Friend Shared Sub ReduceProject(parent As System.Xml.Linq.XElement, content As Object)
        parent.Add(content)
    End Sub
End Class

Partial Class PageInvoker
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Class SelectionConverter
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Friend NotInheritable Class BitmapQueue
    Friend Shared Function ReduceProject(value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Friend NotInheritable Class ControlToken
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Friend NotInheritable Class AddinFactory
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Class MenuCollection
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Friend NotInheritable Class ControlLoader
    Friend Shared Function ReduceProject() As Integer
        Return IntPtr.Size
    End Function
End Class

Partial Class MenuItemCollection
    Friend Shared Function ReduceProject(name As String) As System.Xml.Linq.XName
        Return System.Xml.Linq.XName.Get(name)
    End Function
End Class

Friend NotInheritable Class XmlFileDictionary
    Friend Shared Function ReduceProject(element As System.Xml.Linq.XElement, name As System.Xml.Linq.XName) As System.Xml.Linq.XAttribute
        Return element.Attribute(name)
    End Function
End Class

Friend NotInheritable Class ClientHelper
    Friend Shared Sub ReduceProject(attribute As System.Xml.Linq.XAttribute, value As Object)
        attribute.SetValue(value)
    End Sub
End Class

Friend NotInheritable Class WindowSerializer
    Friend Shared Function ReduceProject(value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Partial Class PartitionInfo
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class AssemblySet
    Friend Shared Function ReduceProject(a As String, b As String, c As String, d As String) As String
        Return String.Concat(a, b, c, d)
    End Function
End Class

Partial Class SymbolDesigner
    Friend Shared Function ReduceProject(dictionary As Dictionary(Of String, Object), key As String) As Object
        Return dictionary(key)
    End Function
End Class

Friend NotInheritable Class VectorEventArgs
    Friend Shared Function ReduceProject(e As System.Windows.Forms.KeyPressEventArgs) As Char
        Return e.KeyChar
    End Function
End Class

Friend NotInheritable Class DatabaseOptions
    Friend Shared Function ReduceProject(value As Double) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class NetworkSite
    Friend Shared Function ReduceProject(dictionary As Dictionary(Of String, String), key As String) As String
        Return dictionary(key)
    End Function
End Class

Friend NotInheritable Class DatabaseInfo
    Friend Shared Function ReduceProject(pair As KeyValuePair(Of String, String)) As String
        Return pair.Key
    End Function
End Class

Partial Class ProjectManager
    Friend Shared Function ReduceProject(value As Object) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Partial Class EditorSet
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectEqual(a, b, textCompare)
    End Function
End Class

Friend NotInheritable Class BookmarkToken
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectEqual(a, b, textCompare)
    End Function
End Class

Friend NotInheritable Class ComponentScope
    Friend Shared Function ReduceProject(values As String()) As String
        Return String.Concat(values)
    End Function
End Class

Friend NotInheritable Class ClientSite
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class DriveTable
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode, xpath As String) As System.Xml.XmlNodeList
        Return node.SelectNodes(xpath)
    End Function
End Class

Partial Class NetworkEditor
    Friend Shared Sub ReduceProject(value As IDisposable)
        value.Dispose()
    End Sub
End Class

Partial Class PluginStack
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Class MethodResolver
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectNotEqual(a, b, textCompare)
    End Function
End Class

Friend NotInheritable Class ConditionService
    Friend Shared Sub ReduceProject(ex As Exception)
        Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)
    End Sub
End Class

Partial Class PartitionOptions
    Friend Shared Sub ReduceProject()
        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()
    End Sub
End Class

Partial Class MenuScope
    Friend Shared Function ReduceProject(value As String) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Partial Class PaneSite
    Friend Shared Function ReduceProject() As List(Of StubTable)
        Return New List(Of StubTable)()
    End Function
End Class

Partial Class MenuItemProvider
    Friend Shared Sub ReduceProject(dictionary As Dictionary(Of String, String), key As String, value As String)
        dictionary(key) = value
    End Sub
End Class

Partial Class DomainStack
    Friend Shared Function ReduceProject(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Subtract(a, b)
    End Function
End Class

Partial Class MenuItemSettings
    Friend Shared Function ReduceProject(value As String) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Friend NotInheritable Class ConfigEventArgs
    Friend Shared Function ReduceProject(text As String, find As String, replacement As String) As String
        Return Strings.Replace(text, find, replacement)
    End Function
End Class

Partial Class ProjectType
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class ConnectionManager
    Friend Shared Sub ReduceProject(bar As System.Windows.Forms.ProgressBar, value As Integer)
        bar.Minimum = value
    End Sub
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.Enabled = value
    End Sub
End Class

Friend NotInheritable Class TreeNodeToken
    Friend Shared Sub ReduceProject(bar As System.Windows.Forms.ProgressBar, value As Integer)
        bar.Value = value
    End Sub
End Class

Partial Class ProcessQueue
    Friend Shared Function ReduceProject(bar As System.Windows.Forms.ProgressBar) As Integer
        Return bar.Value
    End Function
End Class

Partial Class PartitionSite
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form, text As String)
        form.Text = text
    End Sub
End Class

Friend NotInheritable Class ToolbarService
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class RegistryService
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Class EmulatorInvoker
    Friend Shared Sub ReduceProject(element As System.Xml.XmlElement, name As String, value As String)
        element.SetAttribute(name, value)
    End Sub
End Class

Friend NotInheritable Class BitmapEventArgs
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), comparison As Comparison(Of T))
        list.Sort(comparison)
    End Sub
End Class

Partial Class FormDesigner
    Friend Shared Function ReduceProject(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Divide(a, b)
    End Function
End Class

Partial Class DeviceService
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class VectorFactory
    Friend Shared Sub ReduceProject(style As System.Windows.Forms.DataGridViewCellStyle, alignment As System.Windows.Forms.DataGridViewContentAlignment)
        style.Alignment = alignment
    End Sub
End Class

Friend NotInheritable Class AddinSettings
    Friend Shared Function ReduceProject(cell As System.Windows.Forms.DataGridViewCell) As System.Windows.Forms.DataGridViewCellStyle
        Return cell.Style
    End Function
End Class

Friend NotInheritable Class SelectionResolver
    Friend Shared Function ReduceProject() As System.Drawing.Color
        Return System.Drawing.SystemColors.Control
    End Function
End Class

Friend NotInheritable Class AssistantContext
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, color As System.Drawing.Color)
        control.BackColor = color
    End Sub
End Class

Partial Class RegistryContext
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.CheckBox, state As System.Windows.Forms.CheckState)
        box.CheckState = state
    End Sub
End Class

Friend NotInheritable Class StubInvoker
    Friend Shared Sub ReduceProject(element As System.Xml.Linq.XElement)
        element.RemoveAll()
    End Sub
End Class

Friend NotInheritable Class ToolbarHelper
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.ComboBox, index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Partial Class FileSerializer
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form)
        form.Close()
    End Sub
End Class

Partial Class FunctionProvider
    Friend Shared Function ReduceProject(value As Double) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class PaneConverter
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), item As T) As Integer
        Return list.IndexOf(item)
    End Function
End Class

Friend NotInheritable Class ViewDesigner
    Friend Shared Sub ReduceProject(Of T)(array As T(), value As T, index As Integer)
        array(index) = value
    End Sub
End Class

Partial Class GroupService
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class DriveManager
    Friend Shared Function ReduceProject(value As Boolean) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class AddinProvider
    Friend Shared Function ReduceProject(element As System.Xml.Linq.XElement, name As System.Xml.Linq.XName) As System.Xml.Linq.XElement
        Return element.Element(name)
    End Function
End Class

Partial Class PackageSite
    Friend Shared Sub ReduceProject(element As System.Xml.Linq.XElement, value As String)
        element.Value = value
    End Sub
End Class

Friend NotInheritable Class ContextEventArgs
    Friend Shared Function ReduceProject(text As String) As Integer
        Return Strings.Len(text)
    End Function
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class BitmapToken
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ImageInvoker
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As System.Xml.XmlAttributeCollection
        Return node.Attributes
    End Function
End Class

Friend NotInheritable Class XmlFileEditor
    Friend Shared Function ReduceProject(attributes As System.Xml.XmlAttributeCollection, name As String) As System.Xml.XmlAttribute
        Return attributes(name)
    End Function
End Class

Friend NotInheritable Class DatabaseEditor
    Friend Shared Function ReduceProject(attribute As System.Xml.XmlAttribute) As String
        Return attribute.Value
    End Function
End Class

Friend NotInheritable Class AddinCollection
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.TextBoxBase, text As String)
        box.AppendText(text)
    End Sub
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class DomainLoader
    Friend Shared Function ReduceProject(cell As System.Windows.Forms.DataGridViewCell) As Object
        Return cell.Value
    End Function
End Class

Partial Class BitmapManager
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class StoreFactory
    Friend Shared Function ReduceProject(value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Partial Class PaneDictionary
    Friend Shared Function ReduceProject(value As Object) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Friend NotInheritable Class WindowCollection
    Friend Shared Function ReduceProject(array As Array, dimension As Integer) As Integer
        Return array.GetUpperBound(dimension)
    End Function
End Class

Partial Class ReferenceList
    Friend Shared Function ReduceProject(value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Friend NotInheritable Class ToolbarList
    Friend Shared Sub ReduceProject(button As System.Windows.Forms.RadioButton, value As Boolean)
        button.Checked = value
    End Sub
End Class

Friend NotInheritable Class StreamConverter
    Friend Shared Sub ReduceProject(page As System.Windows.Forms.TabPage, location As System.Drawing.Point)
        page.Location = location
    End Sub
End Class

Friend NotInheritable Class AssemblyManager
    Friend Shared Sub ReduceProject(page As System.Windows.Forms.TabPage, index As Integer)
        page.TabIndex = index
    End Sub
End Class

Friend NotInheritable Class ToolbarResolver
    Friend Shared Sub ReduceProject(page As System.Windows.Forms.TabPage, text As String)
        page.Text = text
    End Sub
End Class

Partial Class EditorQueue
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.CheckBox, state As System.Windows.Forms.CheckState)
        box.CheckState = state
    End Sub
End Class

Partial Class DockingPaneManager
    Friend Shared Sub ReduceProject(items As System.Windows.Forms.ComboBox.ObjectCollection, values As Object())
        items.AddRange(values)
    End Sub
End Class

Friend NotInheritable Class VectorQueue
    Friend Shared Function ReduceProject(rows As System.Windows.Forms.DataGridViewRowCollection) As Integer
        Return rows.Count
    End Function
End Class

Partial Class IconSerializer
    Friend Shared Function ReduceProject(document As System.Xml.Linq.XDocument) As System.Xml.Linq.XElement
        Return document.Root
    End Function
End Class

Friend NotInheritable Class ToolbarOptions
    Friend Shared Function ReduceProject(text As String, separators As Char(), options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Friend NotInheritable Class TextFileSettings
    Friend Shared Function ReduceProject(text As String) As Char()
        Return text.ToCharArray()
    End Function
End Class

Partial Class OptionsHelper
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Partial Class DiskInfo
    Friend Shared Function ReduceProject(value As Object) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Friend NotInheritable Class SymbolEditor
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, item As T)
        list(index) = item
    End Sub
End Class

Partial Class FunctionList
    Friend Shared Sub ReduceProject(parent As System.Xml.XmlNode, node As System.Xml.XmlNode)
        parent.AppendChild(node)
    End Sub
End Class

Partial Class PaneEditor
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectLess(a, b, textCompare)
    End Function
End Class

Partial Class ResourceContext
    Friend Shared Sub ReduceProject(instance As Object, type As Type, memberName As String, arguments As Object(), argumentNames As String(), typeArguments As Type(), optimisticSet As Boolean, rValueBase As Boolean)
        Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateSetComplex(instance, type, memberName, arguments, argumentNames, typeArguments, optimisticSet, rValueBase)
    End Sub
End Class

Partial Class LineFactory
    Friend Shared Function ReduceProject(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Friend NotInheritable Class ConnectionEventArgs
    Friend Shared Function ReduceProject(value As Object) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class ConnectionResolver
    Friend Shared Sub ReduceProject(dictionary As Dictionary(Of String, String), key As String, value As Object)
        dictionary(key) = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Sub
End Class

Partial Class EmulatorManager
    Friend Shared Sub ReduceProject(bar As System.Windows.Forms.ProgressBar, value As Integer)
        bar.Step = value
    End Sub
End Class

Friend NotInheritable Class ComponentStack
    Friend Shared Function ReduceProject() As Guid
        Return Guid.NewGuid()
    End Function
End Class

Partial Class PaneTable
    Friend Shared Function ReduceProject(handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function
End Class

Partial Class EditorOptions
    Friend Shared Function ReduceProject(value As Integer) As Integer
        Return Math.Abs(value)
    End Function
End Class

Friend NotInheritable Class BuilderManager
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class ReferenceProvider
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), item As T) As Boolean
        Return list.Contains(item)
    End Function
End Class

Partial Class FormToken
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class NodeSite
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As String
        Return node.Name
    End Function
End Class

Partial Class NetworkScope
    Friend Shared Function ReduceProject(document As System.Xml.XmlDocument) As System.Xml.XmlElement
        Return document.DocumentElement
    End Function
End Class

Friend NotInheritable Class ActivityContext
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As System.Xml.XmlDocument
        Return node.OwnerDocument
    End Function
End Class

Friend NotInheritable Class TemplateCollection
    Friend Shared Function ReduceProject(store As System.Security.Cryptography.X509Certificates.X509Store) As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return store.Certificates
    End Function
End Class

Partial Class EmulatorHelper
    Friend Shared Function ReduceProject(zip As Ionic.Zip.ZipFile, name As String, content As Byte()) As Ionic.Zip.ZipEntry
        Return zip.AddEntry(name, content)
    End Function
End Class

Friend NotInheritable Class ActivatorSerializer
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, performLayout As Boolean)
        control.ResumeLayout(performLayout)
    End Sub
End Class

Partial Class DialogResolver
    Friend Shared Function ReduceProject(value As DateTime) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class TreeNodeFactory
    Friend Shared Function ReduceProject(expression As String, find As String, replacement As String, start As Integer, count As Integer, compare As CompareMethod) As String
        Return Strings.Replace(expression, find, replacement, start, count, compare)
    End Function
End Class

Friend NotInheritable Class ConnectionStack
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form)
        form.Show()
    End Sub
End Class

Partial Class FormLayout
    Friend Shared Function ReduceProject() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)()
    End Function
End Class

Friend NotInheritable Class AssemblySerializer
    Friend Shared Function ReduceProject(document As System.Xml.XmlDocument, name As String, namespaceUri As String) As System.Xml.XmlElement
        Return document.CreateElement(name, namespaceUri)
    End Function
End Class

Partial Class PageQueue
    Friend Shared Function ReduceProject(Of TKey, TValue)(pair As KeyValuePair(Of TKey, TValue)) As TValue
        Return pair.Value
    End Function
End Class

Friend NotInheritable Class WindowLoader
    Friend Shared Function ReduceProject(Of TKey, TValue)(pair As KeyValuePair(Of TKey, TValue)) As TKey
        Return pair.Key
    End Function
End Class

Friend NotInheritable Class CommandCollection
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), item As T) As Boolean
        Return list.Remove(item)
    End Function
End Class

Friend NotInheritable Class AddinDictionary
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, value As T)
        list(index) = value
    End Sub
End Class

Partial Class PageType
    Friend Shared Function ReduceProject(code As Integer) As String
        Return Strings.ChrW(code).ToString()
    End Function
End Class

Partial Class PackageProvider
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), item As T) As Boolean
        Return list.Contains(item)
    End Function
End Class

Partial Class OptionsLayout
    Friend Shared Sub ReduceProject(ByRef point As System.Windows.Point, x As Double, y As Double)
        point = New System.Windows.Point(x, y)
    End Sub
End Class

Friend NotInheritable Class ComponentEventArgs
    Friend Shared Function ReduceProject(text As String, separators As String(), options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Friend NotInheritable Class SymbolHelper
    Friend Shared Function ReduceProject(list As ArrayList, index As Integer) As Object
        Return list(index)
    End Function
End Class

Friend NotInheritable Class ConfigAttribute
    Friend Shared Function ReduceProject(name As System.Security.Cryptography.X509Certificates.StoreName, location As System.Security.Cryptography.X509Certificates.StoreLocation) As System.Security.Cryptography.X509Certificates.X509Store
        Return New System.Security.Cryptography.X509Certificates.X509Store(name, location)
    End Function
End Class

Partial Class MenuItemEditor
    Friend Shared Sub ReduceProject(store As System.Security.Cryptography.X509Certificates.X509Store, flags As System.Security.Cryptography.X509Certificates.OpenFlags)
        store.Open(flags)
    End Sub
End Class

Friend NotInheritable Class ConditionToken
    Friend Shared Function ReduceProject(row As System.Windows.Forms.DataGridViewRow) As Integer
        Return row.Index
    End Function
End Class

Partial Class DomainHelper
    Friend Shared Function ReduceProject(a As DateTime, b As DateTime) As Integer
        Return DateTime.Compare(a, b)
    End Function
End Class

Friend NotInheritable Class TreeNodeDictionary
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), match As Predicate(Of T)) As List(Of T)
        Return list.FindAll(match)
    End Function
End Class

Partial Class DeploymentStream
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Truncate(value)
    End Function
End Class

Friend NotInheritable Class StubResolver
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Abs(value)
    End Function
End Class

Partial Class PartitionContext
    Friend Shared Function ReduceProject(value As Object) As Decimal
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDecimal(value)
    End Function
End Class

Friend NotInheritable Class CommandHelper
    Friend Shared Function ReduceProject(pointer As IntPtr) As String
        Return System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pointer)
    End Function
End Class

Partial Class PackageConverter
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class ComponentList
    Friend Shared Function ReduceProject(text As String, ByRef result As Double) As Boolean
        Return Double.TryParse(text, result)
    End Function
End Class

Friend NotInheritable Class StubLoader
    Friend Shared Function ReduceProject() As System.Windows.Forms.FolderBrowserDialog
        Return New System.Windows.Forms.FolderBrowserDialog()
    End Function
End Class

Partial Class EmulatorLayout
    Friend Shared Sub ReduceProject(dialog As System.Windows.Forms.FolderBrowserDialog, text As String)
        dialog.Description = text
    End Sub
End Class

Partial Class PartitionSerializer
    Friend Shared Function ReduceProject() As System.Windows.Forms.SaveFileDialog
        Return New System.Windows.Forms.SaveFileDialog()
    End Function
End Class

Friend NotInheritable Class ComponentCollection
    Friend Shared Sub ReduceProject(dialog As System.Windows.Forms.FileDialog, filter As String)
        dialog.Filter = filter
    End Sub
End Class

Partial Class LineLayout
    Friend Shared Sub ReduceProject(dialog As System.Windows.Forms.FileDialog, value As Boolean)
        dialog.RestoreDirectory = value
    End Sub
End Class

Partial Class PluginAttribute
    Friend Shared Sub ReduceProject(dialog As System.Windows.Forms.FileDialog, title As String)
        dialog.Title = title
    End Sub
End Class

Partial Class PackageSet
    Friend Shared Sub ReduceProject(dialog As System.Windows.Forms.FileDialog, index As Integer)
        dialog.FilterIndex = index
    End Sub
End Class

Partial Class RegistryHelper
    Friend Shared Function ReduceProject(text As String, format As String, provider As IFormatProvider, styles As System.Globalization.DateTimeStyles, ByRef result As DateTime) As Boolean
        Return DateTime.TryParseExact(text, format, provider, styles, result)
    End Function
End Class

Friend NotInheritable Class WindowSettings
    Friend Shared Function ReduceProject(input As String, pattern As String, options As System.Text.RegularExpressions.RegexOptions) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(input, pattern, options)
    End Function
End Class

Friend NotInheritable Class SolutionStream
    Friend Shared Function ReduceProject(Of TKey, TValue)(dictionary As Dictionary(Of TKey, TValue)) As Integer
        Return dictionary.Count
    End Function
End Class

Friend NotInheritable Class StoreList
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend NotInheritable Class TextFileInfo
    Friend Shared Function ReduceProject(text As String) As Boolean
        Return String.IsNullOrEmpty(text)
    End Function
End Class

Friend NotInheritable Class BuilderSerializer
    Friend Shared Function ReduceProject(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class Options
    Friend Shared Function ReduceProject(value As Integer) As Integer
        Return Math.Abs(value)
    End Function
End Class

Friend NotInheritable Class SymbolEventArgs
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.Default
    End Function
End Class

Partial Class DeviceDesigner
    Friend Shared Function ReduceProject(encoding As System.Text.Encoding, text As String) As Byte()
        Return encoding.GetBytes(text)
    End Function
End Class

Partial Class OutlineManager
    Friend Shared Function ReduceProject(bytes As Byte()) As String
        Return Convert.ToBase64String(bytes)
    End Function
End Class

Partial Class DialogStream
    Friend Shared Function ReduceProject(encoding As System.Text.Encoding, bytes As Byte()) As String
        Return encoding.GetString(bytes)
    End Function
End Class

Friend NotInheritable Class XmlFileStack
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class ImageResolver
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Reverse()
    End Sub
End Class

Friend NotInheritable Class BuilderStream
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Abs(value)
    End Function
End Class

Friend NotInheritable Class DatabaseToken
    Friend Shared Function ReduceProject(value As Decimal) As Decimal
        Return Math.Abs(value)
    End Function
End Class

Friend NotInheritable Class ServerProvider
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Friend NotInheritable Class SelectionService
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control)
        control.Focus()
    End Sub
End Class

Partial Class DriveOptions
    Friend Shared Function ReduceProject(items As System.Windows.Forms.ComboBox.ObjectCollection) As Integer
        Return items.Count
    End Function
End Class

Friend NotInheritable Class ToolbarManager
    Friend Shared Function ReduceProject() As List(Of MenuItemSerializer)
        Return New List(Of MenuItemSerializer)()
    End Function
End Class

Partial Class NetworkType
    Friend Shared Function ReduceProject(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.SubtractObject(a, b)
    End Function
End Class

Friend NotInheritable Class TemplateSettings
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.CheckBox, value As Boolean)
        box.Checked = value
    End Sub
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.Enabled = value
    End Sub
    Friend Shared Sub ReduceProject(bar As System.Windows.Forms.ProgressBar, value As Integer)
        bar.Maximum = value
    End Sub
End Class

Friend NotInheritable Class SelectionStream
    Friend Shared Sub ReduceProject(button As System.Windows.Forms.RadioButton, value As Boolean)
        button.Checked = value
    End Sub
End Class

Friend NotInheritable Class ContextQueue
    Friend Shared Sub ReduceProject(page As System.Windows.Forms.TabPage, value As Boolean)
        page.UseVisualStyleBackColor = value
    End Sub
End Class

Partial Class FunctionScope
    Friend Shared Sub ReduceProject(tabs As System.Windows.Forms.TabControl, index As Integer)
        tabs.SelectedIndex = index
    End Sub
End Class

Partial Class PaneSet
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, padding As System.Windows.Forms.Padding)
        control.Padding = padding
    End Sub
End Class

Friend NotInheritable Class TreeNodeSet
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Friend NotInheritable Class VectorStack
    Friend Shared Function ReduceProject(text As String) As DateTime
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(text)
    End Function
End Class

Friend NotInheritable Class TemplateSerializer
    Friend Shared Function ReduceProject(text As String) As Long
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToLong(text)
    End Function
End Class

Partial Class PcitureSerializer
    Friend Shared Function ReduceProject(text As String) As String
        Return Environment.ExpandEnvironmentVariables(text)
    End Function
End Class

Friend NotInheritable Class Command
    Friend Shared Function ReduceProject(a As DateTime, b As DateTime) As TimeSpan
        Return a.Subtract(b)
    End Function
End Class

Friend NotInheritable Class VectorScope
    Friend Shared Function ReduceProject(span As TimeSpan) As Integer
        Return span.Days
    End Function
End Class

Partial Class QueueDesigner
    Friend Shared Sub ReduceProject(node As System.Xml.XmlNode, text As String)
        node.InnerText = text
    End Sub
End Class

Partial Class DiskDictionary
    Friend Shared Function ReduceProject(document As System.Xml.XmlDocument) As String
        Return document.OuterXml
    End Function
End Class

Friend NotInheritable Class TextFile
    Friend Shared Function ReduceProject(path As String) As DateTime
        Return System.IO.File.GetCreationTime(path)
    End Function
End Class

Partial Class IconLayout
    Friend Shared Function ReduceProject(path As String) As DateTime
        Return System.IO.File.GetLastAccessTime(path)
    End Function
End Class

Friend NotInheritable Class CommandStream
    Friend Shared Function ReduceProject(path As String) As DateTime
        Return System.IO.File.GetLastWriteTime(path)
    End Function
End Class

Partial Class DockingPaneTable
    Friend Shared Sub ReduceProject(path As String, text As String, encoding As System.Text.Encoding)
        System.IO.File.WriteAllText(path, text, encoding)
    End Sub
End Class

Partial Class NodeManager
    Friend Shared Sub ReduceProject(path As String, time As DateTime)
        System.IO.File.SetCreationTime(path, time)
    End Sub
End Class

Friend NotInheritable Class ViewStack
    Friend Shared Sub ReduceProject(path As String, time As DateTime)
        System.IO.File.SetLastWriteTime(path, time)
    End Sub
End Class

Friend NotInheritable Class BuilderSite
    Friend Shared Sub ReduceProject(path As String, time As DateTime)
        System.IO.File.SetLastAccessTime(path, time)
    End Sub
End Class

Friend NotInheritable Class AssemblyTable
    Friend Shared Function ReduceProject(value As Object) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value)
    End Function
End Class

Friend NotInheritable Class DatabaseSerializer
    Friend Shared Function ReduceProject(value As Integer) As Integer
        Return Math.Abs(value)
    End Function
End Class

Partial Class DirectoryInfo
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class TreeNodeLayout
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Round(value)
    End Function
End Class

Friend NotInheritable Class XmlFileInvoker
    Friend Shared Function ReduceProject() As List(Of MethodProvider)
        Return New List(Of MethodProvider)()
    End Function
End Class

Partial Class ReferenceScope
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend NotInheritable Class WindowStack
    Friend Shared Function ReduceProject() As List(Of Double)
        Return New List(Of Double)()
    End Function
End Class

Partial Class PaneOptions
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class PluginScope
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Class FormConverter
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend NotInheritable Class TreeNodeScope
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class CommandDictionary
    Friend Shared Function ReduceProject(value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Friend NotInheritable Class WindowInfo
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class PageService
    Friend Shared Function ReduceProject(array As Array, dimension As Integer) As Integer
        Return array.GetLowerBound(dimension)
    End Function
End Class

Partial Class OptionsEventArgs
    Friend Shared Function ReduceProject(y As Double, x As Double) As Double
        Return Math.Atan2(y, x)
    End Function
End Class

Partial Class RegistryStream
    Friend Shared Function ReduceProject(text As String) As String
        Return text.Trim()
    End Function
End Class

Partial Class MenuDictionary
    Friend Shared Function ReduceProject(color As Integer) As Integer
        Return Information.QBColor(color)
    End Function
End Class

Partial Class MemoryDictionary
    Friend Shared Function ReduceProject(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.DivideObject(a, b)
    End Function
End Class

Friend NotInheritable Class StubStream
    Friend Shared Function ReduceProject(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.MultiplyObject(a, b)
    End Function
End Class

Partial Class QueueInvoker
    Friend Shared Function ReduceProject(expression As Object, style As String) As String
        Return Strings.Format(expression, style)
    End Function
End Class

Friend NotInheritable Class StoreConverter
    Friend Shared Function ReduceProject(value As Object) As Integer
        Return Strings.Len(value)
    End Function
End Class

Partial Class ProjectInfo
    Friend Shared Function ReduceProject(path As String, encoding As System.Text.Encoding) As System.IO.StreamReader
        Return New System.IO.StreamReader(path, encoding)
    End Function
End Class

Partial Class PartitionEventArgs
    Friend Shared Function ReduceProject(reader As System.IO.TextReader) As String
        Return reader.ReadLine()
    End Function
End Class

Friend NotInheritable Class WindowList
    Friend Shared Function ReduceProject(expression As String, delimiter As String, limit As Integer, compare As CompareMethod) As String()
        Return Strings.Split(expression, delimiter, limit, compare)
    End Function
End Class

Partial Class FileScope
    Friend Shared Function ReduceProject(a As System.Windows.Rect, b As System.Windows.Rect) As Boolean
        Return System.Windows.Rect.Equals(a, b)
    End Function
End Class

Partial Class IconStack
    Friend Shared Function ReduceProject(rect As System.Windows.Rect, point As System.Windows.Point) As Boolean
        Return rect.Contains(point)
    End Function
End Class

Partial Class ProjectSet
    Friend Shared Function ReduceProject() As Dictionary(Of Integer, Object())
        Return New Dictionary(Of Integer, Object())()
    End Function
End Class

Friend NotInheritable Class DatabaseSettings
    Friend Shared Sub ReduceProject(Of TKey, TValue)(dictionary As Dictionary(Of TKey, TValue), key As TKey, value As TValue)
        dictionary.Add(key, value)
    End Sub
End Class

Friend NotInheritable Class ToolbarStream
    Friend Shared Function ReduceProject(value As String) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Friend NotInheritable Class VectorManager
    Friend Shared Function ReduceProject(Of TKey, TValue)(dictionary As Dictionary(Of TKey, TValue)) As Integer
        Return dictionary.Count
    End Function
End Class

Partial Class PackageType
    Friend Shared Function ReduceProject(value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Friend NotInheritable Class SolutionScope
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class MenuItemSet
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class AssistantService
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class SolutionFactory
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Friend NotInheritable Class TreeNodeEventArgs
    Friend Shared Function ReduceProject(a As Integer, b As Integer) As Integer
        Return Math.Min(a, b)
    End Function
End Class

Partial Class PartitionHelper
    Friend Shared Function ReduceProject(a As Double, b As Double) As Double
        Return Math.Max(a, b)
    End Function
End Class

Partial Class ImageScope
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class DialogToken
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), match As Predicate(Of T)) As Integer
        Return list.FindIndex(match)
    End Function
End Class

Friend NotInheritable Class AddinType
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), match As Predicate(Of T)) As Integer
        Return list.FindLastIndex(match)
    End Function
End Class

Friend NotInheritable Class ActionProvider
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectGreater(a, b, textCompare)
    End Function
End Class

Friend NotInheritable Class ClientTable
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectGreaterEqual(a, b, textCompare)
    End Function
End Class

Partial Class DiskConverter
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Friend NotInheritable Class ControlResolver
    Friend Shared Function ReduceProject() As System.Web.Script.Serialization.JavaScriptSerializer
        Return New System.Web.Script.Serialization.JavaScriptSerializer()
    End Function
End Class

Partial Class PluginCollection
    Friend Shared Sub ReduceProject(serializer As System.Web.Script.Serialization.JavaScriptSerializer, length As Integer)
        serializer.MaxJsonLength = length
    End Sub
End Class

Friend NotInheritable Class StubSite
    Friend Shared Function ReduceProject() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String)()
    End Function
End Class

Friend NotInheritable Class StreamEditor
    Friend Shared Function ReduceProject(name As String) As String
        Return Environment.GetEnvironmentVariable(name)
    End Function
End Class

Partial Class DockingPane
    Friend Shared Function ReduceProject(serializer As System.Web.Script.Serialization.JavaScriptSerializer, value As Object) As String
        Return serializer.Serialize(value)
    End Function
End Class

Friend NotInheritable Class BuilderOptions
    Friend Shared Function ReduceProject(url As String) As System.Net.HttpWebRequest
        Return CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
    End Function
End Class

Partial Class ImageList
    Friend Shared Sub ReduceProject(request As System.Net.HttpWebRequest, method As String)
        request.Method = method
    End Sub
End Class

Partial Class EditorToken
    Friend Shared Function ReduceProject(request As System.Net.HttpWebRequest) As System.Net.WebHeaderCollection
        Return request.Headers
    End Function
End Class

Friend NotInheritable Class ServerType
    Friend Shared Sub ReduceProject(headers As System.Net.WebHeaderCollection, name As String, value As String)
        headers.Add(name, value)
    End Sub
End Class

Friend NotInheritable Class BuilderConverter
    Friend Shared Sub ReduceProject(request As System.Net.HttpWebRequest, contentType As String)
        request.ContentType = contentType
    End Sub
End Class

Friend NotInheritable Class ActivityProvider
    Friend Shared Function ReduceProject(request As System.Net.WebRequest) As System.IO.Stream
        Return request.GetRequestStream()
    End Function
End Class

Friend NotInheritable Class ConfigType
    Friend Shared Function ReduceProject(stream As System.IO.Stream) As System.IO.StreamWriter
        Return New System.IO.StreamWriter(stream)
    End Function
End Class

Partial Class NetworkInfo
    Friend Shared Sub ReduceProject(writer As System.IO.TextWriter, text As String)
        writer.Write(text)
    End Sub
End Class

Friend NotInheritable Class ConfigSerializer
    Friend Shared Function ReduceProject(request As System.Net.WebRequest) As System.Net.WebResponse
        Return request.GetResponse()
    End Function
End Class

Partial Class ProcessEditor
    Friend Shared Function ReduceProject(response As System.Net.WebResponse) As System.IO.Stream
        Return response.GetResponseStream()
    End Function
End Class

Friend NotInheritable Class ActivatorManager
    Friend Shared Function ReduceProject(stream As System.IO.Stream) As System.IO.StreamReader
        Return New System.IO.StreamReader(stream)
    End Function
End Class

Partial Class SelectionLayout
    Friend Shared Function ReduceProject(reader As System.IO.TextReader) As String
        Return reader.ReadToEnd()
    End Function
End Class

Friend NotInheritable Class XmlFileSet
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class MethodConverter
    Friend Shared Function ReduceProject(value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Partial Class PageConverter
    Friend Shared Function ReduceProject(value As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.NotObject(value)
    End Function
End Class

Friend NotInheritable Class ActionAttribute
    Friend Shared Function ReduceProject(text As String, find As String, compare As CompareMethod) As Integer
        Return Strings.InStr(text, find, compare)
    End Function
End Class

Friend NotInheritable Class WindowContext
    Friend Shared Function ReduceProject(value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Friend NotInheritable Class ActivatorList
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class ProjectConverter
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Partial Class DockingPaneSerializer
    Friend Shared Sub ReduceProject()
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class

Partial Class IconLoader
    Friend Shared Sub ReduceProject(ByRef value As DateTime, year As Integer, month As Integer, day As Integer)
        value = New DateTime(year, month, day)
    End Sub
End Class

Friend NotInheritable Class SolutionList
    Friend Shared Function ReduceProject(value As Double) As Integer
        Return Math.Sign(value)
    End Function
End Class

Friend NotInheritable Class VectorConverter
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.Enabled = value
    End Sub
End Class

Friend NotInheritable Class BitmapInvoker
    Friend Shared Function OrderBookmark(a As Object, b As Object) As Boolean
        Return Object.Equals(a, b)
    End Function
End Class

Partial Class ResourceToken
    Friend Shared Function ReduceProject(value As Object) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Partial Class IconContext
    Friend Shared Function ReduceProject(text As String, find As String) As Integer
        Return text.IndexOf(find)
    End Function
End Class

Partial Class FunctionDesigner
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, value As T)
        list(index) = value
    End Sub
End Class

Friend NotInheritable Class SolutionQueue
    Friend Shared Function ReduceProject(c As Char) As Boolean
        Return Char.IsWhiteSpace(c)
    End Function
End Class

Partial Class MenuList
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Partial Class MenuItem
    Friend Shared Function ReduceProject(a As Object, b As Object, textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectLess(a, b, textCompare)
    End Function
End Class

Friend NotInheritable Class TreeNodeSite
    Friend Shared Function ReduceProject(source As Array, destination As Array) As Array
        Return Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(source, destination)
    End Function
End Class

Friend NotInheritable Class VectorInvoker
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Friend NotInheritable Class ContextSet
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class PackageTable
    Friend Shared Sub ReduceProject(array As String(,), i As Integer, j As Integer, value As String)
        array(i, j) = value
    End Sub
End Class

Partial Class ProcessTable
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class Project
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer, item As T)
        list(index) = item
    End Sub
End Class

Friend NotInheritable Class AspectInvoker
    Friend Shared Sub ReduceProject(value As IDisposable)
        value.Dispose()
    End Sub
End Class

Partial Class NodeLoader
    Friend Shared Function ReduceProject(type As Type) As Integer
        Return System.Runtime.InteropServices.Marshal.SizeOf(type)
    End Function
End Class

Partial Class NetworkCollection
    Friend Shared Function ReduceProject(stream As System.IO.Stream) As Ionic.Zip.ZipInputStream
        Return New Ionic.Zip.ZipInputStream(stream)
    End Function
End Class

Friend NotInheritable Class StubAttribute
    Friend Shared Sub ReduceProject(zip As Ionic.Zip.ZipInputStream, encoding As System.Text.Encoding)
        zip.ProvisionalAlternateEncoding = encoding
    End Sub
End Class

Partial Class MenuAttribute
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.Default
    End Function
End Class

Friend NotInheritable Class VectorSite
    Friend Shared Function ReduceProject(zip As Ionic.Zip.ZipInputStream) As Ionic.Zip.ZipEntry
        Return zip.GetNextEntry()
    End Function
End Class

Partial Class PathManager
    Friend Shared Function ReduceProject(entry As Ionic.Zip.ZipEntry) As String
        Return entry.FileName
    End Function
End Class

Friend NotInheritable Class ActionToken
    Friend Shared Function ReduceProject(path As String) As String
        Return System.IO.Path.GetExtension(path)
    End Function
End Class

Partial Class ProcessProvider
    Friend Shared Function ReduceProject(text As String) As String
        Return text.ToLower()
    End Function
End Class

Partial Class QueueFactory
    Friend Shared Function ReduceProject(folder As String, name As String) As String
        Return System.IO.Path.Combine(folder, name)
    End Function
End Class

Friend NotInheritable Class StoreOptions
    Friend Shared Function ReduceProject(path As String) As System.IO.FileStream
        Return System.IO.File.Create(path)
    End Function
End Class

Partial Class MenuItemType
    Friend Shared Function ReduceProject(stream As System.IO.Stream, buffer As Byte(), offset As Integer, count As Integer) As Integer
        Return stream.Read(buffer, offset, count)
    End Function
End Class

Friend NotInheritable Class ContextSettings
    Friend Shared Sub ReduceProject(stream As System.IO.Stream, buffer As Byte(), offset As Integer, count As Integer)
        stream.Write(buffer, offset, count)
    End Sub
End Class

Partial Class DialogInfo
    Friend Shared Function ReduceProject() As System.IO.MemoryStream
        Return New System.IO.MemoryStream()
    End Function
End Class

Friend NotInheritable Class ToolbarLayout
    Friend Shared Function ReduceProject(Of TKey, TValue)(dictionary As Dictionary(Of TKey, TValue), key As TKey) As TValue
        Return dictionary(key)
    End Function
End Class

Partial Class Device
    Friend Shared Function ReduceProject() As System.Windows.Forms.Cursor
        Return System.Windows.Forms.Cursors.WaitCursor
    End Function
End Class

Friend NotInheritable Class StreamCollection
    Friend Shared Sub ReduceProject(cursor As System.Windows.Forms.Cursor)
        System.Windows.Forms.Cursor.Current = cursor
    End Sub
End Class

Partial Class FunctionAttribute
    Friend Shared Function ReduceProject() As List(Of System.Xml.XmlNode)
        Return New List(Of System.Xml.XmlNode)()
    End Function
End Class

Friend NotInheritable Class DeploymentAttribute
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Friend NotInheritable Class SymbolStream
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode, name As String) As System.Xml.XmlElement
        Return node(name)
    End Function
End Class

Friend NotInheritable Class StoreManager
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As String
        Return node.InnerText
    End Function
End Class

Friend NotInheritable Class ActivatorStack
    Friend Shared Function ReduceProject(node As System.Xml.XmlNode) As String
        Return node.InnerText
    End Function
End Class

Friend NotInheritable Class StubType
    Friend Shared Function ReduceProject(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class PackageList
    Friend Shared Function ReduceProject() As System.Windows.Forms.LinkLabel
        Return New System.Windows.Forms.LinkLabel()
    End Function
End Class

Partial Class EmulatorFactory
    Friend Shared Function ReduceProject() As System.Windows.Forms.PictureBox
        Return New System.Windows.Forms.PictureBox()
    End Function
End Class

Friend NotInheritable Class Vector
    Friend Shared Sub ReduceProject(control As System.ComponentModel.ISupportInitialize)
        control.BeginInit()
    End Sub
End Class

Partial Class LineQueue
    Friend Shared Sub ReduceProject(control As System.ComponentModel.ISupportInitialize)
        control.EndInit()
    End Sub
End Class

Partial Class NodeEditor
    Friend Shared Sub ReduceProject(label As System.Windows.Forms.Label, alignment As System.Drawing.ContentAlignment)
        label.TextAlign = alignment
    End Sub
End Class

Friend NotInheritable Class Config
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Class PaneInfo
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Partial Class PageSet
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.TextBoxBase, value As Boolean)
        box.ReadOnly = value
    End Sub
End Class

Friend NotInheritable Class ConnectionAttribute
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.TextBoxBase, length As Integer)
        box.MaxLength = length
    End Sub
End Class

Friend NotInheritable Class ActionResolver
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.PictureBox, image As System.Drawing.Image)
        box.Image = image
    End Sub
End Class

Friend NotInheritable Class ServerHelper
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.PictureBox, mode As System.Windows.Forms.PictureBoxSizeMode)
        box.SizeMode = mode
    End Sub
End Class

Friend NotInheritable Class ToolboxLoader
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, index As Integer)
        control.TabIndex = index
    End Sub
End Class

Friend NotInheritable Class WindowStream
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.TabStop = value
    End Sub
End Class

Friend NotInheritable Class ActivityConverter
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As System.Drawing.Point
        Return control.Location
    End Function
End Class

Partial Class DockingPaneDictionary
    Friend Shared Function ReduceProject(assembly As System.Reflection.Assembly) As String
        Return assembly.Location
    End Function
End Class

Friend NotInheritable Class ActivityList
    Friend Shared Function ReduceProject(path As String) As String
        Return System.IO.Path.GetDirectoryName(path)
    End Function
End Class

Friend NotInheritable Class AspectConverter
    Friend Shared Function ReduceProject(path As String) As String
        Return System.IO.Path.GetFullPath(path)
    End Function
End Class

Partial Class PartitionLayout
    Friend Shared Function ReduceProject(path As String) As String
        Return System.IO.Path.GetDirectoryName(path)
    End Function
End Class

Friend NotInheritable Class StreamSet
    Friend Shared Sub ReduceProject(parent As System.Windows.Forms.Control, url As String, navigator As System.Windows.Forms.HelpNavigator, parameter As Object)
        System.Windows.Forms.Help.ShowHelp(parent, url, navigator, parameter)
    End Sub
End Class

Partial Class ProcessOptions
    Friend Shared Sub ReduceProject(fileName As String)
        System.Diagnostics.Process.Start(fileName)
    End Sub
End Class

Friend NotInheritable Class ComponentInfo
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Class FunctionConverter
    Friend Shared Function ReduceProject() As System.Xml.XmlDocument
        Return New System.Xml.XmlDocument()
    End Function
End Class

Friend NotInheritable Class AssistantDesigner
    Friend Shared Function ReduceProject(document As System.Xml.XmlDocument, target As String, data As String) As System.Xml.XmlProcessingInstruction
        Return document.CreateProcessingInstruction(target, data)
    End Function
End Class

Partial Class ProjectHelper
    Friend Shared Function ReduceProject() As String
        Return Environment.MachineName
    End Function
End Class

Partial Class ProjectSettings
    Friend Shared Function ReduceProject(value As DateTime, format As String) As String
        Return value.ToString(format)
    End Function
End Class

Friend NotInheritable Class ActivatorProvider
    Friend Shared Sub ReduceProject()
        System.Windows.Forms.Clipboard.Clear()
    End Sub
End Class

Partial Class MethodService
    Friend Shared Sub ReduceProject(text As String)
        System.Windows.Forms.Clipboard.SetText(text)
    End Sub
End Class

Partial Class FunctionSet
    Friend Shared Function ReduceProject(path As String) As String
        Return System.IO.Path.GetDirectoryName(path)
    End Function
End Class

Partial Class NodeConverter
    Friend Shared Function ReduceProject(path As String) As String
        Return System.IO.Path.GetFullPath(path)
    End Function
End Class

Partial Class Disk
    Friend Shared Function ReduceProject(path As String) As Boolean
        Return System.IO.Directory.Exists(path)
    End Function
End Class

Partial Class MethodInvoker
    Friend Shared Sub ReduceProject(path As String)
        System.IO.Directory.CreateDirectory(path)
    End Sub
End Class

Friend NotInheritable Class BookmarkSerializer
    Friend Shared Function ReduceProject(path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function
End Class

Partial Class Editor
    Friend Shared Sub ReduceProject(path As String)
        System.IO.File.Delete(path)
    End Sub
End Class

Friend NotInheritable Class AddinInfo
    Friend Shared Function ReduceProject(form As System.Windows.Forms.Form, owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        Return form.ShowDialog(owner)
    End Function
End Class

Friend NotInheritable Class StreamOptions
    Friend Shared Function ReduceProject(form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return form.DialogResult
    End Function
End Class

Partial Class LineStack
    Friend Shared Function ReduceProject(Of TKey, TValue)(dictionary As Dictionary(Of TKey, TValue), key As TKey) As Boolean
        Return dictionary.ContainsKey(key)
    End Function
End Class

Partial Class FileSet
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T))
        list.Sort()
    End Sub
End Class

Friend NotInheritable Class ViewLayout
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form, height As Integer)
        form.Height = height
    End Sub
End Class

Partial Class OptionsDesigner
    Friend Shared Function ReduceProject() As EventArgs
        Return EventArgs.Empty
    End Function
End Class

Partial Class DiskResolver
    Friend Shared Function ReduceProject() As Exception
        Return New Exception()
    End Function
End Class

Friend NotInheritable Class StreamContext
    Friend Shared Function ReduceProject(box As System.Windows.Forms.TextBoxBase) As Integer
        Return box.SelectionStart
    End Function
End Class

Friend NotInheritable Class StubSerializer
    Friend Shared Function ReduceProject(text As String, start As Integer, count As Integer) As String
        Return text.Remove(start, count)
    End Function
End Class

Friend NotInheritable Class Control
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.TextBoxBase, start As Integer)
        box.SelectionStart = start
    End Sub
End Class

Partial Class NetworkSettings
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.TextBoxBase, length As Integer)
        box.SelectionLength = length
    End Sub
End Class

Friend NotInheritable Class ConnectionScope
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Friend NotInheritable Class ConditionSet
    Friend Shared Function ReduceProject(text As String, start As Integer) As String
        Return text.Substring(start)
    End Function
End Class

Partial Class DriveStack
    Friend Shared Function ReduceProject(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection) As Integer
        Return collection.Count
    End Function
End Class

Partial Class EditorInfo
    Friend Shared Function ReduceProject(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, findType As System.Security.Cryptography.X509Certificates.X509FindType, value As Object, validOnly As Boolean) As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return collection.Find(findType, value, validOnly)
    End Function
End Class

Partial Class PcitureInfo
    Friend Shared Function ReduceProject() As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return New System.Security.Cryptography.X509Certificates.X509Certificate2Collection()
    End Function
End Class

Friend NotInheritable Class BuilderDictionary
    Friend Shared Function ReduceProject(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection) As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator
        Return collection.GetEnumerator()
    End Function
End Class

Partial Class PcitureOptions
    Friend Shared Function ReduceProject(enumerator As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class ImageFactory
    Friend Shared Function ReduceProject(enumerator As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Return enumerator.Current
    End Function
End Class

Friend NotInheritable Class ControlStream
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Boolean
        Return certificate.HasPrivateKey
    End Function
End Class

Friend NotInheritable Class XmlFileTable
    Friend Shared Function ReduceProject(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Integer
        Return collection.Add(certificate)
    End Function
End Class

Partial Class EmulatorStream
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Class ReferenceLayout
    Friend Shared Function ReduceProject(value As Double, format As String) As String
        Return value.ToString(format)
    End Function
End Class

Partial Class MemoryLoader
    Friend Shared Function ReduceProject(Of T)(array As T(,), i As Integer, j As Integer) As T
        Return array(i, j)
    End Function
End Class

Partial Class DeviceSite
    Friend Shared Sub ReduceProject(ByRef rect As System.Windows.Rect, a As System.Windows.Point, b As System.Windows.Point)
        rect = New System.Windows.Rect(a, b)
    End Sub
End Class

Partial Class PathType
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As String
        Return certificate.Subject
    End Function
End Class

Friend NotInheritable Class ActivatorEditor
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As String
        Return certificate.Issuer
    End Function
End Class

Friend NotInheritable Class BookmarkDesigner
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotBefore
    End Function
End Class

Partial Class PackageEventArgs
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotAfter
    End Function
End Class

Partial Class PcitureContext
    Friend Shared Function ReduceProject(value As DateTime) As String
        Return value.ToShortDateString()
    End Function
End Class

Partial Class ReferenceStream
    Friend Shared Function ReduceProject(box As System.Windows.Forms.ListBox) As System.Windows.Forms.ListBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Class FunctionCollection
    Friend Shared Function ReduceProject(items As System.Windows.Forms.ListBox.ObjectCollection, item As Object) As Integer
        Return items.Add(item)
    End Function
End Class

Partial Class DriveSet
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.ListBox, index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Friend NotInheritable Class PluginSettings
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class MenuContext
    Friend Shared Function ReduceProject(collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, index As Integer) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Return collection(index)
    End Function
End Class

Friend NotInheritable Class ClientService
    Friend Shared Function ReduceProject(box As System.Windows.Forms.ListBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Partial Class MenuItemFactory
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotBefore
    End Function
End Class

Friend NotInheritable Class ActivatorInfo
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotAfter
    End Function
End Class

Partial Class OptionsSet
    Friend Shared Sub ReduceProject(dialog As System.Windows.Forms.FileDialog, fileName As String)
        dialog.FileName = fileName
    End Sub
End Class

Partial Class DomainStream
    Friend Shared Function ReduceProject(dialog As System.Windows.Forms.CommonDialog) As System.Windows.Forms.DialogResult
        Return dialog.ShowDialog()
    End Function
End Class

Friend NotInheritable Class ServerDesigner
    Friend Shared Function ReduceProject(path As String) As String
        Return System.IO.Path.GetFileName(path)
    End Function
End Class

Friend NotInheritable Class WindowOptions
    Friend Shared Function ReduceProject(dialog As System.Windows.Forms.FileDialog) As String
        Return dialog.FileName
    End Function
End Class

Partial Class GroupDesigner
    Friend Shared Function ReduceProject(codepage As Integer) As System.Text.Encoding
        Return System.Text.Encoding.GetEncoding(codepage)
    End Function
End Class

Partial Class AssemblyStream
    Friend Shared Function ReduceProject(encoding As System.Text.Encoding) As Ionic.Zip.ZipFile
        Return New Ionic.Zip.ZipFile(encoding)
    End Function
End Class

Partial Class OptionsEditor
    Friend Shared Function ReduceProject(document As System.Xml.Linq.XDocument) As String
        Return document.ToString()
    End Function
End Class

Friend NotInheritable Class BitmapSettings
    Friend Shared Function ReduceProject(path As String) As Byte()
        Return System.IO.File.ReadAllBytes(path)
    End Function
End Class

Partial Class DomainSettings
    Friend Shared Function ReduceProject(zip As Ionic.Zip.ZipFile, path As String) As Ionic.Zip.ZipEntry
        Return zip.AddFile(path)
    End Function
End Class

Friend NotInheritable Class BitmapConverter
    Friend Shared Sub ReduceProject(entry As Ionic.Zip.ZipEntry, name As String)
        entry.FileName = name
    End Sub
End Class

Partial Class EditorContext
    Friend Shared Sub ReduceProject(zip As Ionic.Zip.ZipFile, path As String)
        zip.Save(path)
    End Sub
End Class

Partial Class File
    Friend Shared Function ReduceProject(content As Byte()) As System.Security.Cryptography.Pkcs.ContentInfo
        Return New System.Security.Cryptography.Pkcs.ContentInfo(content)
    End Function
End Class

Partial Class PcitureManager
    Friend Shared Function ReduceProject(content As System.Security.Cryptography.Pkcs.ContentInfo, detached As Boolean) As System.Security.Cryptography.Pkcs.SignedCms
        Return New System.Security.Cryptography.Pkcs.SignedCms(content, detached)
    End Function
End Class

Friend NotInheritable Class XmlFileOptions
    Friend Shared Function ReduceProject(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As System.Security.Cryptography.Pkcs.CmsSigner
        Return New System.Security.Cryptography.Pkcs.CmsSigner(certificate)
    End Function
End Class

Partial Class DomainOptions
    Friend Shared Function ReduceProject(signer As System.Security.Cryptography.Pkcs.CmsSigner) As System.Security.Cryptography.CryptographicAttributeObjectCollection
        Return signer.SignedAttributes
    End Function
End Class

Partial Class IconQueue
    Friend Shared Function ReduceProject() As System.Security.Cryptography.Pkcs.Pkcs9SigningTime
        Return New System.Security.Cryptography.Pkcs.Pkcs9SigningTime()
    End Function
End Class

Friend NotInheritable Class VectorStream
    Friend Shared Function ReduceProject(attributes As System.Security.Cryptography.CryptographicAttributeObjectCollection, attribute As System.Security.Cryptography.AsnEncodedData) As Integer
        Return attributes.Add(attribute)
    End Function
End Class

Friend NotInheritable Class ConfigSite
    Friend Shared Sub ReduceProject(cms As System.Security.Cryptography.Pkcs.SignedCms, signer As System.Security.Cryptography.Pkcs.CmsSigner, silent As Boolean)
        cms.ComputeSignature(signer, silent)
    End Sub
End Class

Partial Class EmulatorStack
    Friend Shared Function ReduceProject(cms As System.Security.Cryptography.Pkcs.SignedCms) As Byte()
        Return cms.Encode()
    End Function
End Class

Friend NotInheritable Class SolutionEventArgs
    Friend Shared Function ReduceProject(element As System.Xml.Linq.XElement) As System.Xml.Linq.XElement
        Return element.Parent
    End Function
End Class

Friend NotInheritable Class ActivitySet
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Friend NotInheritable Class StubEventArgs
    Friend Shared Sub ReduceProject(items As System.Windows.Forms.ListBox.ObjectCollection)
        items.Clear()
    End Sub
End Class

Partial Class DirectoryStack
    Friend Shared Function ReduceProject(grid As System.Windows.Forms.DataGridView) As System.Windows.Forms.DataGridViewCell
        Return grid.CurrentCell
    End Function
End Class

Friend NotInheritable Class WindowConverter
    Friend Shared Function ReduceProject(cell As System.Windows.Forms.DataGridViewCell) As Integer
        Return cell.RowIndex
    End Function
End Class

Partial Class MenuItemManager
    Friend Shared Function ReduceProject(e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As System.Windows.Forms.MouseButtons
        Return e.Button
    End Function
End Class

Friend NotInheritable Class BookmarkFactory
    Friend Shared Function ReduceProject(e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As Integer
        Return e.RowIndex
    End Function
End Class

Partial Class MenuItemDesigner
    Friend Shared Function ReduceProject(e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As Integer
        Return e.ColumnIndex
    End Function
End Class

Friend NotInheritable Class SymbolSerializer
    Friend Shared Sub ReduceProject(grid As System.Windows.Forms.DataGridView, cell As System.Windows.Forms.DataGridViewCell)
        grid.CurrentCell = cell
    End Sub
End Class

Partial Class PluginStream
    Friend Shared Function ReduceProject() As System.Drawing.Point
        Return System.Windows.Forms.Cursor.Position
    End Function
End Class

Partial Class FileService
    Friend Shared Sub ReduceProject(menu As System.Windows.Forms.ToolStripDropDown, position As System.Drawing.Point, direction As System.Windows.Forms.ToolStripDropDownDirection)
        menu.Show(position, direction)
    End Sub
End Class

Partial Class DeviceType
    Friend Shared Function ReduceProject(content As Object) As System.Xml.Linq.XDocument
        Return System.Xml.Linq.XDocument.Parse(CStr(content))
    End Function
End Class

Partial Class ProcessTable
    ''' <summary>Appends the items of a list (ContextDictionary's neighbour lists; AddRange in the readable twin).</summary>
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), items As List(Of T))
        list.AddRange(items)
    End Sub
End Class
