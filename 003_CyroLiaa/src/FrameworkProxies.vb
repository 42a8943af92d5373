' Proxies for framework members, one line each.
Imports System.Collections
Imports System.Xml
Imports Microsoft.VisualBasic.CompilerServices

Friend Class ActionEditor
    Friend Shared Sub ReduceProject(ByVal request As System.Net.WebRequest, ByVal method As String)
        request.Method = method
    End Sub
End Class

Friend Class ActionEventArgsDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByRef enumerator As List(Of T).Enumerator) As T
        Return enumerator.Current
    End Function
End Class

Friend Class ActionHelperDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend Class ActionInfo
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.ConcatenateObject(left, right)
    End Function
End Class

Friend Class ActionLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream, ByVal encoding As System.Text.Encoding) As IO.StreamReader
        Return New IO.StreamReader(stream, encoding)
    End Function
End Class

Friend Class ActionService
    Friend Shared Function ReduceProject() As System.Reflection.Assembly
        Return System.Reflection.Assembly.GetExecutingAssembly()
    End Function
End Class

Friend Class ActionStack
    Friend Shared Function ReduceProject(ByVal x As Double, ByVal y As Double) As Double
        Return Math.Pow(x, y)
    End Function
End Class

Friend Class ActionTable
    Friend Shared Function ReduceProject() As Object
        Return New Object()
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

Friend Class ActivatorFactory
    Friend Shared Function ReduceProject() As System.Windows.Forms.OpenFileDialog
        Return New System.Windows.Forms.OpenFileDialog()
    End Function
End Class

Friend Class ActivatorQueueDatabaseLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream, ByVal mode As IO.Compression.CompressionMode) As IO.Compression.DeflateStream
        Return New IO.Compression.DeflateStream(stream, mode)
    End Function
End Class

Friend Class ActivatorResolver
    Friend Shared Function ReduceProject(ByVal encoding As System.Text.Encoding, ByVal text As String) As Byte()
        Return encoding.GetBytes(text)
    End Function
End Class

Friend Class ActivatorStream
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal location As System.Drawing.Point)
        control.Location = location
    End Sub
End Class

Friend Class ActivatorType
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Friend Class ActivityCollection
    Friend Shared Function ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm) As System.Security.Cryptography.ICryptoTransform
        Return algorithm.CreateEncryptor()
    End Function
End Class

Friend Class ActivityDatabaseLayout
    Friend Shared Function ReduceProject(ByVal transform As System.Security.Cryptography.ICryptoTransform) As Integer
        Return transform.OutputBlockSize
    End Function
End Class

Friend Class ActivityDictionaryDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T) As Integer
        Return list.IndexOf(item)
    End Function
End Class

Friend Class ActivityFactory
    Friend Shared Function ReduceProject(ByVal input As String, ByVal pattern As String, ByVal options As System.Text.RegularExpressions.RegexOptions) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(input, pattern, options)
    End Function
End Class

Friend Class ActivityOptions
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.ContainerControl, ByVal mode As System.Windows.Forms.AutoScaleMode)
        control.AutoScaleMode = mode
    End Sub
End Class

Friend Class ActivityResolverDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class ActivityScope
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class ActivityType
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Boolean
        Return Object.Equals(left, right)
    End Function
End Class

Friend Class AddinAttribute
    Friend Shared Function ReduceProject() As List(Of String)
        Return New List(Of String)()
    End Function
End Class

Friend Class AddinCollectionDatabaseLayout
    Friend Shared Function ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm) As System.Security.Cryptography.ICryptoTransform
        Return algorithm.CreateDecryptor()
    End Function
End Class

Friend Class AddinHelper
    Friend Shared Function ReduceProject(ByVal first As String, ByVal second As String, ByVal third As String, ByVal fourth As String) As String
        Return String.Concat(first, second, third, fourth)
    End Function
End Class

Friend Class AddinOptions
    Friend Shared Sub ReduceProject(ByVal serializer As System.Web.Script.Serialization.JavaScriptSerializer, ByVal length As Integer)
        serializer.MaxJsonLength = length
    End Sub
End Class

Friend Class AddinQueue
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class AddinSerializer
    Friend Shared Function ReduceProject(ByVal y As Double, ByVal x As Double) As Double
        Return Math.Atan2(y, x)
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

Friend Class AspectListDatabaseLayout
    Friend Shared Sub ReduceProject(ByVal values As Array)
        Array.Reverse(values)
    End Sub
End Class

Friend Class AspectManager
    Friend Shared Function ReduceProject(ByVal left As System.Windows.Rect, ByVal right As System.Windows.Rect) As Boolean
        Return left.Equals(right)
    End Function
End Class

Friend Class AspectOptions
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Friend Class AspectScope
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.Default
    End Function
End Class

Friend Class AspectSet
    Friend Shared Function ReduceProject() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String)()
    End Function
End Class

Friend Class AspectSite
    Friend Shared Function ReduceProject(ByVal color As Integer) As Integer
        Return Information.QBColor(color)
    End Function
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

Friend Class AssemblyOptionsDatabaseLayout
    Friend Shared Function ReduceProject() As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return New System.Security.Cryptography.X509Certificates.X509Certificate2Collection()
    End Function
End Class

Friend Class AssemblyProviderDatabaseLayout
    Friend Shared Function ReduceProject(ByVal assembly As System.Reflection.Assembly) As String
        Return assembly.FullName
    End Function
End Class

Friend Class AssemblyResolver
    Friend Shared Function ReduceProject(ByVal address As String) As System.Net.WebRequest
        Return System.Net.WebRequest.Create(address)
    End Function
End Class

Friend Class AssemblyScopeDatabaseLayout
    Friend Shared Function ReduceProject() As List(Of XmlNode)
        Return New List(Of XmlNode)()
    End Function
End Class

Friend Class AssemblySite
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Friend Class AssistantAttribute
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectEqual(left, right, textCompare)
    End Function
End Class

Friend Class AssistantEditor
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectGreaterEqual(left, right, textCompare)
    End Function
End Class

Friend Class AssistantEventArgs
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class AssistantOptionsDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T)) As List(Of T).Enumerator
        Return list.GetEnumerator()
    End Function
End Class

Friend Class BitmapDictionary
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
        Return stream.Read(buffer, offset, count)
    End Function
End Class

Friend Class BitmapEditor
    Friend Shared Function ReduceProject(ByVal text As String, ByVal length As Integer) As String
        Return Strings.Left(text, length)
    End Function
End Class

Friend Class BitmapServiceDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Boolean
        Return certificate.HasPrivateKey
    End Function
End Class

Friend Class BitmapTable
    Friend Shared Function ReduceProject(ByVal stream As IO.MemoryStream) As Byte()
        Return stream.ToArray()
    End Function
End Class

Friend Class BookmarkConverter
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectNotEqual(left, right, textCompare)
    End Function
End Class

Friend Class BookmarkDictionary
    Friend Shared Function ReduceProject(ByVal text As String) As Byte()
        Return Convert.FromBase64String(text)
    End Function
End Class

Friend Class BookmarkEventArgs
    Friend Shared Function ReduceProject(ByVal left As Date, ByVal right As Date) As Integer
        Return Date.Compare(left, right)
    End Function
End Class

Friend Class BookmarkInfoDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Char) As Boolean
        Return Char.IsDigit(value)
    End Function
End Class

Friend Class BookmarkInvoker
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal size As System.Drawing.Size)
        form.ClientSize = size
    End Sub
End Class

Friend Class BookmarkLayout
    Friend Shared Function ReduceProject(ByVal value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Friend Class BookmarkLoader
    Friend Shared Function ReduceProject(ByVal text As String, ByVal index As Integer) As Object
        Return text.Chars(index)
    End Function
End Class

Friend Class BookmarkTable
    Friend Shared Function ReduceProject() As Date
        Return DateAndTime.Now
    End Function
End Class

Friend Class BuilderCollection
    Friend Shared Function ReduceProject(ByVal nodes As XmlNodeList) As Integer
        Return nodes.Count
    End Function
End Class

Friend Class BuilderEditorDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Date
        Return certificate.NotBefore
    End Function
End Class

Friend Class BuilderFactory
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal disposing As Boolean)
        form.Dispose()
    End Sub
End Class

Friend Class BuilderTable
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class ClientConverter
    Friend Shared Function ReduceProject(ByVal serializer As System.Web.Script.Serialization.JavaScriptSerializer, ByVal value As Object) As String
        Return serializer.Serialize(value)
    End Function
End Class

Friend Class ClientFactoryDatabaseLayout
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As String
        Return node.InnerText
    End Function
End Class

Friend Class ClientInvoker
    Friend Shared Function ReduceProject(ByVal text As String) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text)
    End Function
End Class

Friend Class ClientLayout
    Friend Shared Function ReduceProject(ByVal values As String()) As String
        Return String.Concat(values)
    End Function
End Class

Friend Class ClientScope
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class ClientSet
    Friend Shared Sub ReduceProject()
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class

Friend Class CommandConverter
    Friend Shared Function ReduceProject(ByVal enumerator As IEnumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Friend Class CommandDesigner
    Friend Shared Function ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm) As Byte()
        Return algorithm.Key
    End Function
End Class

Friend Class CommandEventArgs
    Friend Shared Function ReduceProject(ByVal box As System.Windows.Forms.ComboBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Friend Class CommandOptions
    Friend Shared Function ReduceProject(ByVal value As String) As Long
        Return Conversions.ToLong(value)
    End Function
End Class

Friend Class CommandSite
    Friend Shared Sub ReduceProject(ByRef rect As System.Windows.Rect, ByVal first As System.Windows.Point, ByVal second As System.Windows.Point)
        rect = New System.Windows.Rect(first, second)
    End Sub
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

Friend Class ComponentEventArgsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream) As Integer
        Return stream.ReadByte()
    End Function
End Class

Friend Class ComponentFactory
    Friend Shared Function ReduceProject(ByVal code As Integer) As Char
        Return Strings.ChrW(code)
    End Function
End Class

Friend Class ComponentLayoutDatabaseLayout
    Friend Shared Function ReduceProject(Of TKey, TValue)(ByVal pair As KeyValuePair(Of TKey, TValue)) As TKey
        Return pair.Key
    End Function
End Class

Friend Class ComponentQueue
    Friend Shared Function ReduceProject(ByVal value As Object) As Object
        Return Operators.NotObject(value)
    End Function
End Class

Friend Class ComponentSet
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class ComponentSettings
    Friend Shared Function ReduceProject(ByVal value As Char) As Boolean
        Return Char.IsWhiteSpace(value)
    End Function
End Class

Friend Class ComponentStream
    Friend Shared Sub ReduceProject(ByRef size As System.Drawing.SizeF, ByVal width As Single, ByVal height As Single)
        size = New System.Drawing.SizeF(width, height)
    End Sub
End Class

Friend Class ComponentToken
    Friend Shared Function ReduceProject(ByVal value As Object) As Boolean
        Return Conversions.ToBoolean(value)
    End Function
End Class

Friend Class ConditionAttribute
    Friend Shared Sub ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal mode As System.Security.Cryptography.CipherMode)
        algorithm.Mode = mode
    End Sub
End Class

Friend Class ConditionDictionaryDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Friend Class ConditionHelper
    Friend Shared Function ReduceProject(ByVal rect As System.Windows.Rect, ByVal point As System.Windows.Point) As Boolean
        Return rect.Contains(point)
    End Function
End Class

Friend Class ConditionLayout
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Friend Class ConditionResolver
    Friend Shared Function ReduceProject(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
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

Friend Class ConfigProvider
    Friend Shared Sub ReduceProject(ByVal path As String, ByVal time As Date)
        IO.File.SetLastAccessTime(path, time)
    End Sub
End Class

Friend Class ConfigStack
    Friend Shared Function ReduceProject(ByVal instance As Object, ByVal arguments As Object(), ByVal argumentNames As String()) As Object
        Return NewLateBinding.LateIndexGet(instance, arguments, argumentNames)
    End Function
End Class

Friend Class Connection
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal style As System.Windows.Forms.FormBorderStyle)
        form.FormBorderStyle = style
    End Sub
End Class

Friend Class ConnectionDesignerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class ConnectionDictionary
    Friend Shared Function ReduceProject(ByVal text As String, ByVal value As Char) As Integer
        Return text.IndexOf(value)
    End Function
End Class

Friend Class ConnectionEditor
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class ConnectionInfo
    Friend Shared Function ReduceProject(ByVal reader As IO.TextReader) As String
        Return reader.ReadLine()
    End Function
End Class

Friend Class ConnectionQueue
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class ConnectionSet
    Friend Shared Sub ReduceProject(ByVal path As String, ByVal text As String, ByVal encoding As System.Text.Encoding)
        IO.File.WriteAllText(path, text, encoding)
    End Sub
End Class

Friend Class ConnectionSettings
    Friend Shared Function ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey) As TValue
        Return dictionary(key)
    End Function
End Class

Friend Class ConnectionSite
    Friend Shared Function ReduceProject(ByVal node As XmlNode, ByVal xpath As String) As XmlNodeList
        Return node.SelectNodes(xpath)
    End Function
End Class

Friend Class ConnectionTokenDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Date) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class ContextAttribute
    Friend Shared Function ReduceProject(ByVal box As Object) As Boolean
        Return box.Checked
    End Function
End Class

Friend Class ContextCollection
    Friend Shared Function ReduceProject(ByVal text As String) As Boolean
        Return String.IsNullOrEmpty(text)
    End Function
End Class

Friend Class ContextDesigner
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control)
        control.SuspendLayout()
    End Sub
End Class

Friend Class ContextEventArgsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream) As Long
        Return stream.Position
    End Function
End Class

Friend Class ContextHelperDatabaseLayout
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As XmlNode
        Return node.ParentNode
    End Function
End Class

Friend Class ContextLayoutDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Reverse()
    End Sub
End Class

Friend Class ContextLoader
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal name As String)
        control.Name = name
    End Sub
End Class

Friend Class ContextSite
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.MinimizeBox = value
    End Sub
End Class

Friend Class ControlFactory
    Friend Shared Sub ReduceProject(ByVal source As Array, ByVal sourceOffset As Integer, ByVal destination As Array, ByVal destinationOffset As Integer, ByVal count As Integer)
        Buffer.BlockCopy(source, sourceOffset, destination, destinationOffset, count)
    End Sub
End Class

Friend Class ControlHelper
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend Class ControlInvoker
    Friend Shared Function ReduceProject(ByVal text As String, ByVal find As String, ByVal replacement As String) As String
        Return Strings.Replace(text, find, replacement)
    End Function
End Class

Friend Class ControlSet
    Friend Shared Function ReduceProject(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Friend Class ControlStack
    Friend Shared Function ReduceProject(ByVal value As String) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class ControlTableDatabaseLayout
    Friend Shared Function ReduceProject(ByVal request As System.Net.WebRequest) As System.Net.WebHeaderCollection
        Return request.Headers
    End Function
End Class

Friend Class DatabaseDesigner
    Friend Shared Function ReduceProject(ByVal value As Boolean) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class DatabaseLayoutDatabaseLayout
    Friend Shared Sub ReduceProject(ByVal stream As IO.Stream, ByVal position As Long)
        stream.Position = position
    End Sub
End Class

Friend Class DatabaseService
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T) As Boolean
        Return list.Contains(item)
    End Function
End Class

Friend Class DatabaseStream
    Friend Shared Function ReduceProject(ByVal first As String, ByVal second As String) As String
        Return IO.Path.Combine(first, second)
    End Function
End Class

Friend Class DatabaseTable
    Friend Shared Function ReduceProject(ByVal values As Array, ByVal rank As Integer) As Integer
        Return Information.LBound(values, rank)
    End Function
End Class

Friend Class DeploymentConverter
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Divide(left, right)
    End Function
End Class

Friend Class DeploymentDictionary
    Friend Shared Function ReduceProject(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
        Return request.GetResponse()
    End Function
End Class

Friend Class DeploymentLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Friend Class DeploymentManagerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As String) As Decimal
        Return Conversions.ToDecimal(value)
    End Function
End Class

Friend Class DeploymentQueue
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class DeploymentScope
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal match As Predicate(Of T)) As List(Of T)
        Return list.FindAll(match)
    End Function
End Class

Friend Class DeploymentSettings
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal index As Integer)
        control.TabIndex = index
    End Sub
End Class

Friend Class DeviceEventArgs
    Friend Shared Function ReduceProject(ByVal path As String) As String
        Return IO.Path.GetDirectoryName(path)
    End Function
End Class

Friend Class DeviceHelper
    Friend Shared Sub ReduceProject(ByVal stream As IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        stream.Write(buffer, offset, count)
    End Sub
End Class

Friend Class DeviceInvokerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Subtract(left, right)
    End Function
End Class

Friend Class DeviceList
    Friend Shared Function ReduceProject(ByVal path As String) As String
        Return IO.Path.GetExtension(path)
    End Function
End Class

Friend Class DeviceQueue
    Friend Shared Function ReduceProject(ByVal bytes As Byte()) As IO.MemoryStream
        Return New IO.MemoryStream(bytes)
    End Function
End Class

Friend Class DialogCollection
    Friend Shared Function ReduceProject(ByVal value As Char) As Boolean
        Return Char.IsDigit(value)
    End Function
End Class

Friend Class DialogDictionary
    Friend Shared Function ReduceProject(ByVal value As Object) As Object
        Return value
    End Function
End Class

Friend Class DialogEditor
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Friend Class DialogFactory
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class DialogLayout
    Friend Shared Sub ReduceProject(ByVal stream As System.Security.Cryptography.CryptoStream)
        stream.FlushFinalBlock()
    End Sub
End Class

Friend Class DialogOptions
    Friend Shared Function ReduceProject() As IO.MemoryStream
        Return New IO.MemoryStream()
    End Function
End Class

Friend Class DialogService
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.AndObject(left, right)
    End Function
End Class

Friend Class DialogSet
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class DialogSettings
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class DirectoryOptions
    Friend Shared Sub ReduceProject(ByVal obj As IDisposable)
        obj.Dispose()
    End Sub
End Class

Friend Class DirectoryService
    Friend Shared Function ReduceProject(Of T)(ByVal source As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(source)
    End Function
End Class

Friend Class DiskEventArgs
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control)
        control.SuspendLayout()
    End Sub
End Class

Friend Class DiskFactory
    Friend Shared Sub ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal size As Integer)
        algorithm.BlockSize = size
    End Sub
End Class

Friend Class DiskHelper
    Friend Shared Sub ReduceProject(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Minimum = value
    End Sub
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

Friend Class DiskSettingsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate) As String
        Return certificate.Subject
    End Function
End Class

Friend Class DockingPaneContext
    Friend Shared Function ReduceProject(ByVal items As System.Windows.Forms.ComboBox.ObjectCollection, ByVal item As Object) As Integer
        Return items.Add(item)
    End Function
End Class

Friend Class DockingPaneDatabaseLayout
    Friend Shared Function ReduceProject(ByVal text As String) As System.Xml.Linq.XDocument
        Return System.Xml.Linq.XDocument.Parse(text)
    End Function
End Class

Friend Class DockingPaneInfo
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal size As System.Drawing.Size)
        control.Size = size
    End Sub
End Class

Friend Class DockingPaneList
    Friend Shared Sub ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal size As Integer)
        algorithm.KeySize = size
    End Sub
End Class

Friend Class DockingPaneStream
    Friend Shared Function ReduceProject(ByVal encoding As System.Text.Encoding, ByVal bytes As Byte()) As String
        Return encoding.GetString(bytes)
    End Function
End Class

Friend Class DomainDesigner
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Multiply(left, right)
    End Function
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

Friend Class DomainTable
    Friend Shared Function ReduceProject(ByVal type As Type) As Integer
        Return System.Runtime.InteropServices.Marshal.SizeOf(type)
    End Function
End Class

Friend Class DomainType
    Friend Shared Sub ReduceProject(ByVal box As System.Windows.Forms.ComboBox, ByVal style As System.Windows.Forms.ComboBoxStyle)
        box.DropDownStyle = style
    End Sub
End Class

Friend Class Drive
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class DriveContextDatabaseLayout
    Friend Shared Function ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey) As TValue
        Return dictionary(key)
    End Function
End Class

Friend Class DriveDesigner
    Friend Shared Function ReduceProject(ByVal text As String, ByVal value As String) As Boolean
        Return text.Contains(value)
    End Function
End Class

Friend Class DriveFactory
    Friend Shared Function ReduceProject(ByVal text As String, ByVal value As String) As Integer
        Return text.IndexOf(value)
    End Function
End Class

Friend Class DriveInfoDatabaseLayout
    Friend Shared Function ReduceProject(ByVal enumerator As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Return enumerator.Current
    End Function
End Class

Friend Class DriveLayout
    Friend Shared Function ReduceProject() As List(Of Double)
        Return New List(Of Double)()
    End Function
End Class

Friend Class DriveQueueDatabaseLayout
    Friend Shared Function ReduceProject() As Dictionary(Of Integer, Object())
        Return New Dictionary(Of Integer, Object())()
    End Function
End Class

Friend Class EditorEventArgs
    Friend Shared Function ReduceProject(ByVal zip As Ionic.Zip.ZipInputStream) As Ionic.Zip.ZipEntry
        Return zip.GetNextEntry()
    End Function
End Class

Friend Class EditorInvoker
    Friend Shared Function ReduceProject() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object)()
    End Function
End Class

Friend Class EditorLayout
    Friend Shared Function ReduceProject(ByVal value As String) As Char
        Return Conversions.ToChar(value)
    End Function
End Class

Friend Class EditorProvider
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T) As Boolean
        Return list.Remove(item)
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

Friend Class EditorStream
    Friend Shared Sub ReduceProject(ByRef point As System.Windows.Point, ByVal x As Double, ByVal y As Double)
        point = New System.Windows.Point(x, y)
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

Friend Class EmulatorResolver
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal position As System.Windows.Forms.FormStartPosition)
        form.StartPosition = position
    End Sub
End Class

Friend Class EmulatorSet
    Friend Shared Sub ReduceProject(ByVal values As Array, ByVal value As Object, ByVal index As Integer)
        values.SetValue(value, index)
    End Sub
End Class

Friend Class FileFactory
    Friend Shared Function ReduceProject(Of TKey, TValue)(ByVal pair As KeyValuePair(Of TKey, TValue)) As TKey
        Return pair.Key
    End Function
End Class

Friend Class FileManager
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Friend Class FileSettings
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class FileType
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class FormResolver
    Friend Shared Function ReduceProject(ByVal path As String) As IO.FileStream
        Return IO.File.Create(path)
    End Function
End Class

Friend Class FormType
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Friend Class FunctionInfo
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal text As String)
        control.Text = text
    End Sub
End Class

Friend Class FunctionLoader
    Friend Shared Sub ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        dictionary.Add(key, value)
    End Sub
End Class

Friend Class FunctionManager
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Friend Class FunctionSettings
    Friend Shared Function ReduceProject(ByVal text As String, ByVal separators As Char(), ByVal options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Friend Class FunctionSiteDatabaseLayout
    Friend Shared Function ReduceProject(ByVal capacity As Integer) As IO.MemoryStream
        Return New IO.MemoryStream(capacity)
    End Function
End Class

Friend Class GroupContext
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Friend Class GroupConverter
    Friend Shared Function ReduceProject(ByVal text As String, ByVal find As String, ByVal compare As CompareMethod) As Integer
        Return Strings.InStr(text, find, compare)
    End Function
End Class

Friend Class GroupEventArgs
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T)) As T()
        Return list.ToArray()
    End Function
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

Friend Class GroupStream
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class GroupTable
    Friend Shared Sub ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal key As Byte())
        algorithm.Key = key
    End Sub
End Class

Friend Class GroupToken
    Friend Shared Function ReduceProject(ByVal text As String) As Double
        Return Conversion.Val(text)
    End Function
End Class

Friend Class IconDictionaryDatabaseLayout
    Friend Shared Function ReduceProject(ByVal text As String, ByVal style As Globalization.NumberStyles) As Long
        Return Long.Parse(text, style)
    End Function
End Class

Friend Class IconInfoDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Long) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
End Class

Friend Class IconSite
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Friend Class ImageContext
    Friend Shared Function ReduceProject(ByVal handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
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

Friend Class ImageSettings
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class LineCollection
    Friend Shared Function ReduceProject(ByVal path As String, ByVal encoding As System.Text.Encoding) As IO.StreamReader
        Return New IO.StreamReader(path, encoding)
    End Function
End Class

Friend Class LineContextDatabaseLayout
    Friend Shared Function ReduceProject(ByVal left As Integer, ByVal right As Integer) As Integer
        Return Math.Min(left, right)
    End Function
End Class

Friend Class LineDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Friend Class LineDesigner
    Friend Shared Function ReduceProject() As System.Windows.Forms.ComboBox
        Return New System.Windows.Forms.ComboBox()
    End Function
End Class

Friend Class LineEditor
    Friend Shared Function ReduceProject(ByVal box As System.Windows.Forms.CheckBox) As Boolean
        Return box.Checked
    End Function
End Class

Friend Class LineInfoDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificates As System.Security.Cryptography.X509Certificates.X509Certificate2Collection) As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator
        Return certificates.GetEnumerator()
    End Function
End Class

Friend Class LineResolver
    Friend Shared Sub ReduceProject(ByVal path As String, ByVal time As Date)
        IO.File.SetLastWriteTime(path, time)
    End Sub
End Class

Friend Class LineStream
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class MemorySerializerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal name As System.Security.Cryptography.X509Certificates.StoreName, ByVal location As System.Security.Cryptography.X509Certificates.StoreLocation) As System.Security.Cryptography.X509Certificates.X509Store
        Return New System.Security.Cryptography.X509Certificates.X509Store(name, location)
    End Function
End Class

Friend Class MenuEventArgs
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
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

Friend Class MenuResolver
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Friend Class MethodEventArgs
    Friend Shared Function ReduceProject() As String
        Return Environment.NewLine
    End Function
End Class

Friend Class MethodListDatabaseLayout
    Friend Shared Function ReduceProject() As System.Windows.Forms.CheckBox
        Return New System.Windows.Forms.CheckBox()
    End Function
End Class

Friend Class MethodOptions
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Friend Class MethodSerializer
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Friend Class NetworkAttribute
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend Class NetworkDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Decimal
        Return Math.Abs(value)
    End Function
End Class

Friend Class NetworkDictionary
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Friend Class NetworkEditorDatabaseLayout
    Friend Shared Function ReduceProject(ByVal control As System.Windows.Forms.Control) As String
        Return control.Text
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

Friend Class NetworkServiceDatabaseLayout
    Friend Shared Function ReduceProject(Of TKey, TValue)(ByVal pair As KeyValuePair(Of TKey, TValue)) As TValue
        Return pair.Value
    End Function
End Class

Friend Class NodeAttribute
    Friend Shared Sub ReduceProject(ByVal box As System.Windows.Forms.ComboBox, ByVal index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Friend Class NodeCollectionDatabaseLayout
    Friend Shared Function ReduceProject(ByVal values As IList, ByVal index As Integer) As Object
        Return values(index)
    End Function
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

Friend Class NodeOptions
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectLess(left, right, textCompare)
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

Friend Class NodeTypeDatabaseLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream) As Ionic.Zip.ZipInputStream
        Return New Ionic.Zip.ZipInputStream(stream)
    End Function
End Class

Friend Class OptionsSite
    Friend Shared Function ReduceProject(ByVal values As Array, ByVal first As Integer, ByVal second As Integer) As String
        Return Conversions.ToString(values.GetValue(first, second))
    End Function
End Class

Friend Class OptionsTable
    Friend Shared Sub ReduceProject(ByVal node As XmlNode, ByVal text As String)
        node.InnerText = text
    End Sub
End Class

Friend Class OutlineEditorDatabaseLayout
    Friend Shared Sub ReduceProject(ByRef buffer As IO.MemoryStream, ByVal capacity As Integer)
        buffer = New IO.MemoryStream(capacity)
    End Sub
End Class

Friend Class OutlineEventArgs
    Friend Shared Sub ReduceProject(ByVal zip As Ionic.Zip.ZipInputStream, ByVal encoding As System.Text.Encoding)
        zip.ProvisionalAlternateEncoding = encoding
    End Sub
End Class

Friend Class OutlineHelperDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal match As Predicate(Of T)) As Integer
        Return list.FindLastIndex(match)
    End Function
End Class

Friend Class OutlineProviderDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Object) As Decimal
        Return Conversions.ToDecimal(value)
    End Function
End Class

Friend Class PackageConverterDatabaseLayout
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
        Return stream.Read(buffer, offset, count)
    End Function
End Class

Friend Class PackageDictionary
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class PackageLoader
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Friend Class PackageOptions
    Friend Shared Sub ReduceProject(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Value = value
    End Sub
End Class

Friend Class PageDictionary
    Friend Shared Function ReduceProject(ByVal node As XmlNode, ByVal xpath As String) As XmlNode
        Return node.SelectSingleNode(xpath)
    End Function
End Class

Friend Class PageEventArgs
    Friend Shared Sub ReduceProject(ByVal label As System.Windows.Forms.Label, ByVal value As Boolean)
        label.AutoSize = value
    End Sub
End Class

Friend Class PageFactoryDatabaseLayout
    Friend Shared Sub ReduceProject(ByVal store As System.Security.Cryptography.X509Certificates.X509Store, ByVal flags As System.Security.Cryptography.X509Certificates.OpenFlags)
        store.Open(flags)
    End Sub
End Class

Friend Class PageHelper
    Friend Shared Function ReduceProject(ByVal reader As IO.TextReader) As String
        Return reader.ReadToEnd()
    End Function
End Class

Friend Class PageInfo
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.ContainerControl, ByVal dimensions As System.Drawing.SizeF)
        control.AutoScaleDimensions = dimensions
    End Sub
End Class

Friend Class PageListDatabaseLayout
    Friend Shared Function ReduceProject(ByVal values As IEnumerable) As IEnumerator
        Return values.GetEnumerator()
    End Function
End Class

Friend Class PageProvider
    Friend Shared Function ReduceProject(ByVal source As Array, ByVal destination As Array) As Array
        Return Utils.CopyArray(source, destination)
    End Function
End Class

Friend Class PageStack
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream) As IO.StreamReader
        Return New IO.StreamReader(stream)
    End Function
End Class

Friend Class PaneCollectionDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate) As String
        Return certificate.Issuer
    End Function
End Class

Friend Class PaneContext
    Friend Shared Function ReduceProject(ByVal path As String) As Date
        Return IO.File.GetCreationTime(path)
    End Function
End Class

Friend Class PaneDesigner
    Friend Shared Function ReduceProject(ByVal span As TimeSpan) As Integer
        Return span.Days
    End Function
End Class

Friend Class PaneProvider
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.ShowInTaskbar = value
    End Sub
End Class

Friend Class PaneStream
    Friend Shared Function ReduceProject(ByVal text As String, ByVal delimiter As String, ByVal limit As Integer, ByVal compare As CompareMethod) As String()
        Return Strings.Split(text, delimiter, limit, compare)
    End Function
End Class

Friend Class Partition
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Decimal
        Return Decimal.Round(value)
    End Function
End Class

Friend Class PartitionConverter
    Friend Shared Sub ReduceProject(ByVal path As String, ByVal time As Date)
        IO.File.SetCreationTime(path, time)
    End Sub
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

Friend Class PathInfo
    Friend Shared Sub ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        dictionary(key) = value
    End Sub
End Class

Friend Class PathList
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Add(left, right)
    End Function
End Class

Friend Class PathSerializer
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Long
        Return Convert.ToInt64(Math.Truncate(value))
    End Function
End Class

Friend Class PathService
    Friend Shared Function ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal key As Byte(), ByVal iv As Byte()) As System.Security.Cryptography.ICryptoTransform
        Return algorithm.CreateDecryptor(key, iv)
    End Function
End Class

Friend Class PathStack
    Friend Shared Function ReduceProject(Of T)(ByVal source As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(source)
    End Function
End Class

Friend Class Pciture
    Friend Shared Function ReduceProject(ByVal document As XmlDocument) As String
        Return document.OuterXml
    End Function
End Class

Friend Class PcitureAttributeDatabaseLayout
    Friend Shared Function ReduceProject(ByVal text As String, ByVal start As Integer) As String
        Return text.Substring(start)
    End Function
End Class

Friend Class PcitureDesigner
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class PcitureInvoker
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class PcitureProviderDatabaseLayout
    Friend Shared Sub ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        dictionary.Add(key, value)
    End Sub
End Class

Partial Class PcitureQueueDatabaseLayout
    Friend Shared Function ReduceProject(ByVal transform As System.Security.Cryptography.ICryptoTransform) As Integer
        Return transform.InputBlockSize
    End Function
End Class

Partial Class PcitureResolver
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.Visible = value
    End Sub
End Class

Partial Class PcitureSettings
    Friend Shared Function ReduceProject(Of T)(ByVal source As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(source)
    End Function
End Class

Partial Class PluginConverter
    Friend Shared Function ReduceProject(ByVal value As Object) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class PluginDictionary
    Friend Shared Sub ReduceProject(ByVal stream As IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        stream.Write(buffer, offset, count)
    End Sub
End Class

Partial Class PluginEditor
    Friend Shared Function ReduceProject() As Dictionary(Of String, List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId))
        Return New Dictionary(Of String, List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId))()
    End Function
End Class

Partial Class PluginInvoker
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class PluginResolver
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Class

Partial Class PluginTable
    Friend Shared Function ReduceProject(ByVal enumerator As IEnumerator) As Object
        Return enumerator.Current
    End Function
End Class

Partial Class PluginToken
    Friend Shared Function ReduceProject(ByVal box As System.Windows.Forms.ComboBox) As System.Windows.Forms.ComboBox.ObjectCollection
        Return box.Items
    End Function
End Class

Partial Class PluginTypeDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificates As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Integer
        Return certificates.Add(certificate)
    End Function
End Class

Partial Class ProcessDesigner
    Friend Shared Function ReduceProject(ByVal value As String) As Integer
        Return Conversions.ToInteger(value)
    End Function
End Class

Partial Class ProcessEventArgs
    Friend Shared Function ReduceProject(ByVal value As Integer) As String
        Return Conversions.ToString(value)
    End Function
End Class

Partial Class ProcessLayout
    Friend Shared Function ReduceProject(ByVal request As System.Net.WebRequest) As IO.Stream
        Return request.GetRequestStream()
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

Partial Class ProjectDesignerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal transform As System.Security.Cryptography.ICryptoTransform, ByVal input As Byte(), ByVal inputOffset As Integer, ByVal inputCount As Integer) As Byte()
        Return transform.TransformFinalBlock(input, inputOffset, inputCount)
    End Function
End Class

Partial Class ProjectSerializer
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Partial Class ProjectStack
    Friend Shared Function ReduceProject(ByVal text As String, ByVal totalWidth As Integer, ByVal paddingChar As Char) As String
        Return text.PadLeft(totalWidth, paddingChar)
    End Function
End Class

Partial Class QueueContext
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class QueueEditor
    Friend Shared Function ReduceProject(ByVal value As Decimal) As Decimal
        Return Decimal.Round(value)
    End Function
End Class

Partial Class QueueManager
    Friend Shared Function ReduceProject() As System.Windows.Forms.Button
        Return New System.Windows.Forms.Button()
    End Function
End Class

Partial Class QueueOptionsDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal match As Predicate(Of T)) As Integer
        Return list.FindIndex(match)
    End Function
End Class

Partial Class QueueSerializer
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Class QueueSite
    Friend Shared Function ReduceProject(ByVal text As String, ByVal separators As String(), ByVal options As StringSplitOptions) As String()
        Return text.Split(separators, options)
    End Function
End Class

Partial Class ReferenceConverter
    Friend Shared Function ReduceProject(ByVal values As Array, ByVal rank As Integer) As Integer
        Return Information.UBound(values, rank)
    End Function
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

Partial Class ReferenceScopeDatabaseLayout
    Friend Shared Sub ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal iv As Byte())
        algorithm.IV = iv
    End Sub
End Class

Partial Class Registry
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class RegistryAttributeDatabaseLayout
    Friend Shared Function ReduceProject(ByVal value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Partial Class RegistryCollection
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class RegistryConverter
    Friend Shared Function ReduceProject() As List(Of ServerSettings)
        Return New List(Of ServerSettings)()
    End Function
End Class

Partial Class RegistryDesigner
    Friend Shared Function ReduceProject(ByVal text As String, ByVal value As String) As Integer
        Return text.IndexOf(value)
    End Function
End Class

Partial Class RegistryFactoryDatabaseLayout
    Friend Shared Sub ReduceProject(ByVal headers As System.Net.WebHeaderCollection, ByVal name As String, ByVal value As String)
        headers.Add(name, value)
    End Sub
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

Partial Class RegistryScope
    Friend Shared Function ReduceProject(ByVal value As Integer) As Integer
        Return Math.Abs(value)
    End Function
End Class

Partial Class RegistrySerializer
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Operators.CompareObjectLess(left, right, textCompare)
    End Function
End Class

Partial Class RegistryToken
    Friend Shared Function ReduceProject() As System.Windows.Forms.Label
        Return New System.Windows.Forms.Label()
    End Function
End Class

Partial Class RegistryTypeDatabaseLayout
    Friend Shared Function ReduceProject(ByVal enumerator As IEnumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
End Class

Partial Class ResourceInfo
    Friend Shared Function ReduceProject(ByVal response As System.Net.WebResponse) As IO.Stream
        Return response.GetResponseStream()
    End Function
End Class

Partial Class ResourceLoader
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer, ByVal item As T)
        list(index) = item
    End Sub
End Class

Partial Class ResourceQueueDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class ResourceStack
    Friend Shared Function ReduceProject(ByVal control As System.Windows.Forms.Control) As Boolean
        Return control.Enabled
    End Function
End Class

Partial Class ResourceTableDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As Object)
        list.Add(DirectCast(item, T))
    End Sub
End Class

Partial Class SelectionAttributeDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Class SelectionDesignerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal enumerator As IEnumerator) As Object
        Return enumerator.Current
    End Function
End Class

Partial Class SelectionEditorDatabaseLayout
    Friend Shared Function ReduceProject(ByVal enumerator As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator) As Boolean
        Return enumerator.MoveNext()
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

Partial Class SelectionTable
    Friend Shared Sub ReduceProject(ByVal writer As IO.TextWriter, ByVal text As String)
        writer.Write(text)
    End Sub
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

Partial Class ServerAttribute
    Friend Shared Function ReduceProject(ByVal value As Object) As Boolean
        Return Conversions.ToBoolean(value)
    End Function
End Class

Partial Class ServerContext
    Friend Shared Function ReduceProject(ByVal ex As Exception) As String
        Return ex.Message
    End Function
End Class

Partial Class ServerEditor
    Friend Shared Function ReduceProject(ByVal path As String) As Date
        Return IO.File.GetLastAccessTime(path)
    End Function
End Class

Partial Class ServerScope
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class Solution
    Friend Shared Function ReduceProject(ByVal name As String) As String
        Return Environment.GetEnvironmentVariable(name)
    End Function
End Class

Partial Class SolutionDesigner
    Friend Shared Function ReduceProject(ByVal entry As Ionic.Zip.ZipEntry) As String
        Return entry.FileName
    End Function
End Class

Partial Class SolutionEditor
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control, ByVal performLayout As Boolean)
        control.ResumeLayout(performLayout)
    End Sub
End Class

Partial Class SolutionInfo
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class SolutionOptionsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal left As Decimal, ByVal right As Decimal) As Decimal
        Return Decimal.Multiply(left, right)
    End Function
End Class

Partial Class Store
    Friend Shared Sub ReduceProject(ByVal control As System.Windows.Forms.Control)
        control.PerformLayout()
    End Sub
End Class

Partial Class StoreCollection
    Friend Shared Function ReduceProject(ByVal left As Date, ByVal right As Date) As TimeSpan
        Return left.Subtract(right)
    End Function
End Class

Partial Class StoreContext
    Friend Shared Function ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey) As TValue
        Return dictionary(key)
    End Function
End Class

Partial Class StoreService
    Friend Shared Function ReduceProject(ByVal value As Double) As Integer
        Return Math.Sign(value)
    End Function
End Class

Partial Class StoreStackDatabaseLayout
    Friend Shared Function ReduceProject(ByVal path As String) As String
        Return IO.Path.GetExtension(path)
    End Function
End Class

Partial Class StreamLayoutDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class StreamList
    Friend Shared Function ReduceProject(ByVal value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class StreamLoader
    Friend Shared Function ReduceProject(ByVal text As String, ByRef value As Double) As Boolean
        Return Double.TryParse(text, value)
    End Function
End Class

Partial Class StreamServiceDatabaseLayout
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T), ByVal item As T)
        list.Add(item)
    End Sub
End Class

Partial Class StreamStack
    Friend Shared Function ReduceProject(ByVal value As Object, ByVal style As String) As String
        Return Strings.Format(value, style)
    End Function
End Class

Partial Class StubDictionary
    Friend Shared Function ReduceProject() As System.Web.Script.Serialization.JavaScriptSerializer
        Return New System.Web.Script.Serialization.JavaScriptSerializer()
    End Function
End Class

Partial Class StubFactory
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object) As Object
        Return Operators.SubtractObject(left, right)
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

Partial Class StubService
    Friend Shared Sub ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm, ByVal mode As System.Security.Cryptography.PaddingMode)
        algorithm.Padding = mode
    End Sub
End Class

Partial Class SymbolAttribute
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class SymbolLoaderDatabaseLayout
    Friend Shared Function ReduceProject() As System.Security.Cryptography.DESCryptoServiceProvider
        Return New System.Security.Cryptography.DESCryptoServiceProvider()
    End Function
End Class

Partial Class SymbolManager
    Friend Shared Sub ReduceProject(Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        dictionary.Add(key, value)
    End Sub
End Class

Partial Class SymbolOptions
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.Default
    End Function
End Class

Partial Class SymbolScopeDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByRef enumerator As List(Of T).Enumerator) As Boolean
        Return enumerator.MoveNext()
    End Function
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

Partial Class TemplateAttributeDatabaseLayout
    Friend Shared Sub ReduceProject(ByVal button As System.Windows.Forms.ButtonBase, ByVal value As Boolean)
        button.UseVisualStyleBackColor = value
    End Sub
End Class

Partial Class TemplateDictionary
    Friend Shared Sub ReduceProject(ByVal bar As System.Windows.Forms.ProgressBar, ByVal value As Integer)
        bar.Maximum = value
    End Sub
End Class

Partial Class TemplateQueueDatabaseLayout
    Friend Shared Function ReduceProject(Of T)(ByVal source As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(source)
    End Function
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

Partial Class TemplateStream
    Friend Shared Sub ReduceProject(ByVal request As System.Net.WebRequest, ByVal contentType As String)
        request.ContentType = contentType
    End Sub
End Class

Partial Class TemplateTable
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Partial Class TextFileAttribute
    Friend Shared Function ReduceProject(ByVal text As String) As Char()
        Return text.ToCharArray()
    End Function
End Class

Partial Class TextFileList
    Friend Shared Function ReduceProject(ByVal value As Date) As String
        Return Conversions.ToString(value)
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

Partial Class TextFileService
    Friend Shared Function ReduceProject(ByVal algorithm As System.Security.Cryptography.SymmetricAlgorithm) As Byte()
        Return algorithm.IV
    End Function
End Class

Partial Class TextFileSetDatabaseLayout
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As XmlAttributeCollection
        Return node.Attributes
    End Function
End Class

Partial Class TextFileStream
    Friend Shared Sub ReduceProject(ByVal values As Array, ByVal first As Integer, ByVal second As Integer, ByVal text As String)
        values.SetValue(text, first, second)
    End Sub
End Class

Partial Class ToolbarDictionaryDatabaseLayout
    Friend Shared Function ReduceProject(ByVal store As System.Security.Cryptography.X509Certificates.X509Store) As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return store.Certificates
    End Function
End Class

Friend Class ToolbarProviderDatabaseLayout
    Friend Shared Function ReduceProject(ByVal transform As System.Security.Cryptography.ICryptoTransform, ByVal input As Byte(), ByVal inputOffset As Integer, ByVal inputCount As Integer, ByVal output As Byte(), ByVal outputOffset As Integer) As Integer
        Return transform.TransformBlock(input, inputOffset, inputCount, output, outputOffset)
    End Function
End Class

Friend Class ToolbarSerializerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificates As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, ByVal findType As System.Security.Cryptography.X509Certificates.X509FindType, ByVal findValue As Object, ByVal validOnly As Boolean) As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Return certificates.Find(findType, findValue, validOnly)
    End Function
End Class

Friend Class ToolbarSet
    Friend Shared Sub ReduceProject(ByVal stream As IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        stream.Write(buffer, offset, count)
    End Sub
End Class

Friend Class ToolboxConverterDatabaseLayout
    Friend Shared Function ReduceProject(ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As Date
        Return certificate.NotAfter
    End Function
End Class

Friend Class ToolboxEditor
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal value As Boolean)
        form.MaximizeBox = value
    End Sub
End Class

Friend Class ToolboxFactory
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As String
        Return node.LocalName
    End Function
End Class

Friend Class ToolboxHelper
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend Class ToolboxResolver
    Friend Shared Function ReduceProject(ByVal text As String) As String
        Return text.ToLower()
    End Function
End Class

Friend Class ToolboxStack
    Friend Shared Function ReduceProject(ByVal bytes As Byte()) As String
        Return Convert.ToBase64String(bytes)
    End Function
End Class

Friend Class TreeNodeContext
    Friend Shared Function ReduceProject(ByVal left As Double, ByVal right As Double) As Double
        Return Math.Max(left, right)
    End Function
End Class

Friend Class TreeNodeConverter
    Friend Shared Function ReduceProject(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

Friend Class TreeNodeQueue
    Friend Shared Function ReduceProject(Of T)(ByVal source As IEnumerable(Of T)) As List(Of T)
        Return New List(Of T)(source)
    End Function
End Class

Friend Class TreeNodeService
    Friend Shared Function ReduceProject(ByVal value As Double) As Double
        Return Math.Atan(value)
    End Function
End Class

Friend Class VectorOptions
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream) As IO.StreamWriter
        Return New IO.StreamWriter(stream)
    End Function
End Class

Friend Class VectorProvider
    Friend Shared Function ReduceProject(ByVal node As XmlNode) As XmlNode
        Return node.FirstChild
    End Function
End Class

Friend Class VectorSettingsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal node As XmlNode, ByVal name As String) As XmlAttribute
        Return node.Attributes(name)
    End Function
End Class

Friend Class ViewAttribute
    Friend Shared Function ReduceProject(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectGreater(left, right, textCompare)
    End Function
End Class

Friend Class ViewCollectionDatabaseLayout
    Friend Shared Function ReduceProject(ByVal attribute As XmlAttribute) As String
        Return attribute.Value
    End Function
End Class

Friend Class ViewConverter
    Friend Shared Sub ReduceProject(Of T)(ByVal list As List(Of T))
        list.Clear()
    End Sub
End Class

Friend Class ViewDesignerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class ViewFactory
    Friend Shared Function ReduceProject(ByVal path As String) As Date
        Return IO.File.GetLastWriteTime(path)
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

Friend Class WindowScope
    Friend Shared Function ReduceProject(ByVal value As String) As Date
        Return Conversions.ToDate(value)
    End Function
End Class

Friend Class WindowTable
    Friend Shared Function ReduceProject(ByVal stream As IO.Stream, ByVal transform As System.Security.Cryptography.ICryptoTransform, ByVal mode As System.Security.Cryptography.CryptoStreamMode) As System.Security.Cryptography.CryptoStream
        Return New System.Security.Cryptography.CryptoStream(stream, transform, mode)
    End Function
End Class

Friend Class WindowType
    Friend Shared Function ReduceProject(ByVal text As String, ByVal find As String, ByVal replacement As String, ByVal start As Integer, ByVal count As Integer, ByVal compare As CompareMethod) As String
        Return Strings.Replace(text, find, replacement, start, count, compare)
    End Function
End Class

Friend Class XmlFile
    Friend Shared Function ReduceProject(Of T)(ByVal list As List(Of T), ByVal index As Integer) As T
        Return list(index)
    End Function
End Class

Friend Class XmlFileInfo
    Friend Shared Function ReduceProject(ByVal text As String, ByVal format As String, ByVal provider As IFormatProvider, ByVal styles As Globalization.DateTimeStyles, ByRef result As Date) As Boolean
        Return Date.TryParseExact(text, format, provider, styles, result)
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

Friend Class XmlFileToken
    Friend Shared Function ReduceProject(ByVal value As Object) As Integer
        Return Strings.Len(value)
    End Function
End Class

Friend Class XmlFileType
    Friend Shared Sub ReduceProject(ByRef location As System.Drawing.Point, ByVal x As Integer, ByVal y As Integer)
        location = New System.Drawing.Point(x, y)
    End Sub
End Class

' The XML import's first line sets the wait cursor (as 002's twin ConfigList does with ToolbarHelper/BitmapContext).
Friend Class TreeNodeSerializer
    Friend Shared Function ReduceProject() As System.Windows.Forms.Cursor
        Return System.Windows.Forms.Cursors.WaitCursor
    End Function
End Class

Friend Class DeviceInfo
    Friend Shared Sub ReduceProject(ByVal cursor As System.Windows.Forms.Cursor)
        System.Windows.Forms.Cursor.Current = cursor
    End Sub
End Class
