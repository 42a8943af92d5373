' Proxies that stand for framework members: one line each, called as their call sites imply.
Imports System.Collections
Imports System.Xml
Imports Microsoft.VisualBasic.CompilerServices

Friend Class ActionInfo
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.ConcatenateObject(left, right)
    End Function
End Class

Friend Class ActionStack
    Friend Shared Function ReduceProject(ByVal x As Double, ByVal y As Double) As Double
        Return Math.Pow(x, y)
    End Function
End Class

Friend Class ActivatorAttribute
    Friend Shared Function ReduceProject(ByVal value As Double) As Double
        Return Math.Floor(value)
    End Function
End Class

Friend Class ActivatorEventArgs
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class ActivatorStream
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal location As System.Drawing.Point)
        control.Location = location
    End Sub
End Class

Friend Class ActivityDictionaryDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T) As Integer
        Return list.IndexOf(item)
    End Function
End Class

Friend Class ActivityScope
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class AddinAttribute
    Friend Shared Function ReduceProject() As List(Of String)
        Return New List(Of String)()
    End Function
End Class

Friend Class AddinHelper
    Friend Shared Function ReduceProject(ByVal first As String, ByVal second As String, ByVal third As String, ByVal fourth As String) As String
        Return String.Concat(first, second, third, fourth)
    End Function
End Class

Friend Class AddinQueue
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class AddinSet
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal enabled As Boolean)
        control.Enabled = enabled
    End Sub
End Class

Friend Class AddinSiteDatabaseLayout
    Friend Shared Function ReduceProject(ByVal attribute As XmlAttribute) As String
        Return attribute.Value
    End Function
End Class

Friend Class AspectOptions
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Friend Class AspectStack
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class AssemblyAttribute
    Friend Shared Function ReduceProject(ByVal first As String, ByVal second As String, ByVal third As String) As String
        Return String.Concat(first, second, third)
    End Function
End Class

Friend Class AssistantAttribute
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectEqual(left, right, textCompare)
    End Function
End Class

Friend Class AssistantEventArgs
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class BookmarkConverter
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectNotEqual(left, right, textCompare)
    End Function
End Class

Friend Class BookmarkLoader
    Friend Shared Function ReduceProject(ByVal text As String, ByVal index As Integer) As Char
        Return text.Chars(index)
    End Function
End Class

Friend Class BuilderCollection
    Friend Shared Function ReduceProject(ByVal nodes As XmlNodeList) As Integer
        Return nodes.Count
    End Function
End Class

Friend Class BuilderTable
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class ClientInvoker
    Friend Shared Function ReduceProject(ByVal text As String) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text)
    End Function
End Class

Friend Class ClientScope
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class CommandEventArgs
    Friend Shared Function ReduceProject(ByVal box As System.Windows.Forms.ComboBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Friend Class CommandTable
    Friend Shared Function ReduceProject(ByVal value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Friend Class CommandToken
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As XmlNode
        Return node.ParentNode
    End Function
End Class

Friend Class ComponentFactory
    Friend Shared Function ReduceProject(ByVal code As Integer) As Char
        Return Strings.ChrW(code)
    End Function
End Class

Friend Class ComponentSet
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class ComponentToken
    Friend Shared Function ReduceProject(ByVal value As Object) As Boolean
        Return Conversions.ToBoolean(value)
    End Function
End Class

Friend Class ConditionDictionaryDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Friend Class ConditionSettings
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Reverse()
    End Sub
End Class

Friend Class ConditionSite
    Friend Shared Function ReduceProject(ByVal value As Char) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class ConditionStack
    Friend Shared Function ReduceProject(ByVal value As Double, ByVal digits As Integer) As Double
        Return Math.Round(value, digits)
    End Function
End Class

Friend Class ConfigStack
    Friend Shared Function ReduceProject(ByVal instance As Object, ByVal arguments As Object(), ByVal argumentNames As String()) As Object
        Return NewLateBinding.LateIndexGet(instance, arguments, argumentNames)
    End Function
End Class

Friend Class ConnectionEditor
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class ConnectionSite
    Friend Shared Function ReduceProject(ByVal node As XmlNode, ByVal xpath As String) As XmlNodeList
        Return node.SelectNodes(xpath)
    End Function
End Class

Friend Class ContextAttribute
    Friend Shared Function ReduceProject(ByVal box As Object) As Boolean
        Return box.Checked
    End Function
End Class

Friend Class ContextLoader
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal name As String)
        control.Name = name
    End Sub
End Class

Friend Class ControlInvoker
    Friend Shared Function ReduceProject(ByVal text As String, ByVal find As String, ByVal replacement As String) As String
        Return Strings.Replace(text, find, replacement)
    End Function
End Class

Friend Class ControlStack
    Friend Shared Function ReduceProject(ByVal value As String) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class DeploymentSettings
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal index As Integer)
        control.TabIndex = index
    End Sub
End Class

Friend Class DeviceInvokerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Subtract(left, right)
    End Function
End Class

Friend Class DialogFactory
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class DialogService
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.OrObject(left, right)
    End Function
End Class

Friend Class DiskList
    Friend Shared Function ReduceProject(ByVal value As Object) As Double
        Return Conversions.ToDouble(value)
    End Function
End Class

Friend Class DiskManager
    Friend Shared Function ReduceProject(ByVal control As System.Windows.Forms.Control) As System.Windows.Forms.Control.ControlCollection
        Return control.Controls
    End Function
End Class

Friend Class DockingPaneContext
    Friend Shared Function ReduceProject(ByVal items As System.Windows.Forms.ComboBox.ObjectCollection, ByVal item As Object) As Integer
        Return items.Add(item)
    End Function
End Class

Friend Class DockingPaneInfo
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal size As System.Drawing.Size)
        control.Size = size
    End Sub
End Class

Friend Class DomainEventArgsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream) As Long
        Return stream.Length
    End Function
End Class

Friend Class DomainManager
    Friend Shared Function ReduceProject(ByVal left As String, ByVal right As String, ByVal textCompare As Boolean) As Integer
        Return Operators.CompareString(left, right, textCompare)
    End Function
End Class

Friend Class Drive
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class DriveDesigner
    Friend Shared Function ReduceProject(ByVal text As String, ByVal value As String) As Boolean
        Return text.Contains(value)
    End Function
End Class

Friend Class DriveDictionary
    Friend Shared Function ReduceProject() As List(Of WindowSite)
        Return New List(Of WindowSite)()
    End Function
End Class

Friend Class EditorSerializer
    Friend Shared Function ReduceProject(ByVal value As Double) As Double
        Return Math.Abs(value)
    End Function
End Class

Friend Class EditorStack
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Friend Class EmulatorCollection
    Friend Shared Function ReduceProject() As List(Of FileProvider)
        Return New List(Of FileProvider)()
    End Function
End Class

Friend Class EmulatorContext
    Friend Shared Sub ReduceProject(ByVal button As System.Windows.Forms.ButtonBase, ByVal value As Boolean)
        button.UseVisualStyleBackColor = value
    End Sub
End Class

Friend Class EmulatorQueueDatabaseLayout
    Friend Shared Function ReduceProject(ByVal items As System.Windows.Forms.ComboBox.ObjectCollection) As Integer
        Return items.Count
    End Function
End Class

Friend Class FileType
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class FormType
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class FunctionLoader
    Friend Shared Sub ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        dictionary.Add(key, value)
    End Sub
End Class

Friend Class GroupFactory
    Friend Shared Sub ReduceProject(ByVal instance As Object, ByVal type As Type, ByVal memberName As String, ByVal arguments As Object(), ByVal argumentNames As String(), ByVal typeArguments As Type(), ByVal optimisticSet As Boolean, ByVal rValueBase As Boolean)
        NewLateBinding.LateSetComplex(instance, type, memberName, arguments, argumentNames, typeArguments, optimisticSet, rValueBase)
    End Sub
End Class

Friend Class GroupLayoutDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer) As List(Of T)
        Return list.GetRange(index, count)
    End Function
End Class

Friend Class GroupToken
    Friend Shared Function ReduceProject(ByVal text As String) As Double
        Return Conversion.Val(text)
    End Function
End Class

Friend Class IconSite
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Friend Class ImageLayout
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.OrObject(left, right)
    End Function
End Class

Friend Class ImageManager
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form)
        form.Close()
    End Sub
End Class

Friend Class LineDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class LineEditor
    Friend Shared Function ReduceProject(ByVal box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
End Class

Friend Class LineStream
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class MenuItemDictionary
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As String
        Return node.Name
    End Function
End Class

Friend Class MenuItemService
    Friend Shared Function ReduceProject(ByVal value As Double) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class MenuItemTable
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class MethodOptions
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class NetworkLayout
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Friend Class NetworkLoader
    Friend Shared Function OrderBookmark(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class NodeAttribute
    Friend Shared Sub ReduceProject(ByVal box As System.Windows.Forms.ComboBox, ByVal index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Friend Class NodeEventArgs
    Friend Shared Function ReduceProject(ByVal angle As Double) As Double
        Return Math.Sin(angle)
    End Function
End Class

Friend Class NodeHelper
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class NodeInvoker
    Friend Shared Function ReduceProject(ByVal value As Double) As Double
        Return Math.Sqrt(value)
    End Function
End Class

Friend Class NodeList
    Friend Shared Function ReduceProject(ByVal value As Double) As Double
        Return Math.Round(value)
    End Function
End Class

Friend Class NodeResolverDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list.Insert(index, item)
    End Sub
End Class

Friend Class NodeSerializer
    Friend Shared Function ReduceProject(ByVal first As String, ByVal second As String) As String
        Return String.Concat(first, second)
    End Function
End Class

Friend Class PackageConverterDatabaseLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
        Return stream.Read(buffer, offset, count)
    End Function
End Class

Friend Class PackageLoader
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Friend Class PageDictionary
    Friend Shared Function ReduceProject(ByVal node As XmlNode, ByVal xpath As String) As XmlNode
        Return node.SelectSingleNode(xpath)
    End Function
End Class

Friend Class PartitionDesigner
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectEqual(left, right, textCompare)
    End Function
End Class

Friend Class PartitionManager
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class PartitionResolver
    Friend Shared Function ReduceProject(ByVal text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Friend Class PathCollection
    Friend Shared Function ReduceProject(Of T)(ByVal source As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(source)
    End Function
End Class

Friend Class PathList
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Add(left, right)
    End Function
End Class

Friend Class PcitureDesigner
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class PluginConverter
    Friend Shared Function ReduceProject(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class PluginInvoker
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class PluginToken
    Friend Shared Function ReduceProject(ByVal box As System.Windows.Forms.ComboBox) As System.Windows.Forms.ComboBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Class ProcessEventArgs
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class ProjectAttribute
    Friend Shared Function ReduceProject() As List(Of Integer)
        Return New List(Of Integer)()
    End Function
End Class

Partial Class ProjectCollectionDatabaseLayout
    Friend Shared Function ReduceProject(ByVal attributes As XmlAttributeCollection, ByVal name As String) As XmlAttribute
        Return attributes(name)
    End Function
End Class

Partial Class ProjectSerializer
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class QueueContext
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class QueueManager
    Friend Shared Function ReduceProject() As System.Windows.Forms.Button
        Return New System.Windows.Forms.Button()
    End Function
End Class

Partial Class QueueSerializer
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Class ReferenceEventArgs
    Friend Shared Sub ReduceProject(ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal control As System.Windows.Forms.Control)
        controls.Add(control)
    End Sub
End Class

Partial Class ReferenceManager
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As String
        Return node.InnerText
    End Function
End Class

Partial Class Registry
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class RegistryCollection
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class RegistryDesigner
    Friend Shared Function ReduceProject(ByVal text As String, ByVal value As String) As Integer
        Return text.IndexOf(value)
    End Function
End Class

Partial Class RegistryOptionsDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Partial Class RegistryQueue
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Integer
        Return Decimal.Compare(left, right)
    End Function
End Class

Partial Class ResourceLoader
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Class ResourceStack
    Friend Shared Function ReduceProject(ByVal control As System.Windows.Forms.Control) As Boolean
        Return control.Enabled
    End Function
End Class

Partial Class SelectionEventArgs
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Partial Class SelectionInfo
    Friend Shared Function ReduceProject(ByVal instance As Object, ByVal type As Type, ByVal memberName As String, ByVal arguments As Object(), ByVal argumentNames As String(), ByVal typeArguments As Type(), ByVal copyBack As Boolean()) As Object
        Return NewLateBinding.LateGet(instance, type, memberName, arguments, argumentNames, typeArguments, copyBack)
    End Function
End Class

Partial Class SelectionInvoker
    Friend Shared Function ReduceProject(ByVal text As String, ByVal length As Integer) As String
        Return Strings.Right(text, length)
    End Function
End Class

Partial Class SelectionProvider
    Friend Shared Function ReduceProject(ByVal value As Double) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class SelectionSerializer
    Friend Shared Function ReduceProject(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class SelectionToken
    Friend Shared Function ReduceProject() As List(Of FormSerializer)
        Return New List(Of FormSerializer)()
    End Function
End Class

Partial Class SelectionType
    Friend Shared Function ReduceProject() As List(Of Object)
        Return New List(Of Object)()
    End Function
End Class

Partial Class SolutionOptionsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Multiply(left, right)
    End Function
End Class

Partial Class StoreContext
    Friend Shared Function ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey) As TValue
        Return dictionary(key)
    End Function
End Class

Partial Class StreamLayoutDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class StubDatabaseLayout
    Friend Shared Function ReduceProject() As List(Of DialogConverter)
        Return New List(Of DialogConverter)()
    End Function
End Class

Partial Class StubManagerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class StubProvider
    Friend Shared Sub ReduceProject(ByRef size As System.Drawing.Size, ByVal width As Integer, ByVal height As Integer)
        size = New System.Drawing.Size(width, height)
    End Sub
End Class

Partial Class SymbolAttribute
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class SymbolManager
    Friend Shared Sub ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        dictionary.Add(key, value)
    End Sub
End Class

Partial Class SymbolTable
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class SymbolTypeDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal comparison As Comparison(Of T))
        list.Sort(comparison)
    End Sub
End Class

Partial Class TemplateResolver
    Friend Shared Function ReduceProject(ByVal angle As Double) As Double
        Return Math.Cos(angle)
    End Function
End Class

Partial Class TemplateSite
    Friend Shared Sub ReduceProject()
        ProjectData.ClearProjectError()
    End Sub
End Class

Partial Class TemplateStack
    Friend Shared Function ReduceProject(ByVal text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Class TextFileProvider
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Divide(left, right)
    End Function
End Class

Partial Class TextFileSerializer
    Friend Shared Function ReduceProject(ByVal text As String, ByVal start As Integer, ByVal length As Integer) As String
        Return Strings.Mid(text, start, length)
    End Function
End Class

Partial Class TextFileSetDatabaseLayout
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As XmlAttributeCollection
        Return node.Attributes
    End Function
End Class

Friend Class TreeNodeConverter
    Friend Shared Function ReduceProject(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

Friend Class TreeNodeService
    Friend Shared Function ReduceProject(ByVal value As Double) As Double
        Return Math.Atan(value)
    End Function
End Class

Friend Class ViewList
    Friend Shared Function ReduceProject(ByVal text As String) As Double
        Return Conversions.ToDouble(text)
    End Function
End Class

Friend Class ViewOptions
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Friend Class ViewService
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Friend Class ViewSettings
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectEqual(left, right, textCompare)
    End Function
End Class

Friend Class ViewSite
    Friend Shared Function ReduceProject(ByVal text As String, ByVal start As Integer, ByVal length As Integer) As String
        Return text.Substring(start, length)
    End Function
End Class

Friend Class WindowDictionary
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Friend Class WindowManager
    Friend Shared Sub ReduceProject(ByVal ex As Exception)
        ProjectData.SetProjectError(ex)
    End Sub
End Class

Friend Class XmlFile
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class XmlFileLayoutDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal count As Integer)
        list.RemoveRange(index, count)
    End Sub
End Class

Friend Class XmlFileQueue
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.AddObject(left, right)
    End Function
End Class

Friend Class XmlFileType
    Friend Shared Sub ReduceProject(ByRef location As System.Drawing.Point, ByVal x As Integer, ByVal y As Integer)
        location = New System.Drawing.Point(x, y)
    End Sub
End Class
