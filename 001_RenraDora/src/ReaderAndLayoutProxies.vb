' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Friend NotInheritable Class DatabaseContext
    Friend Shared Function ReduceProject(text As String) As Byte()
        Return Convert.FromBase64String(text)
    End Function
End Class

Friend NotInheritable Class ToolbarFactory
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Partial Class DirectoryDictionary
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Friend NotInheritable Class SymbolFactory
    Friend Shared Function ReduceProject(encoding As System.Text.Encoding, bytes As Byte(), index As Integer, count As Integer) As String
        Return encoding.GetString(bytes, index, count)
    End Function
End Class

Partial Class DirectoryResolver
    Friend Shared Function ReduceProject() As [Assembly]
        Return [Assembly].GetExecutingAssembly()
    End Function
End Class

Partial Class PackageStream
    Friend Shared Function ReduceProject(asm As [Assembly], name As String) As System.IO.Stream
        Return asm.GetManifestResourceStream(name)
    End Function
End Class

Partial Class FormProvider
    Friend Shared Function ReduceProject(text As String) As String
        Return String.Intern(text)
    End Function
End Class

Friend NotInheritable Class ViewToken
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Integer
        Return BitConverter.ToInt32(bytes, offset)
    End Function
End Class

Friend NotInheritable Class SolutionCollection
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Long
        Return BitConverter.ToInt64(bytes, offset)
    End Function
End Class

Friend NotInheritable Class ConfigSettings
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Single
        Return BitConverter.ToSingle(bytes, offset)
    End Function
End Class

Partial Class FileCollection
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Double
        Return BitConverter.ToDouble(bytes, offset)
    End Function
End Class

Friend NotInheritable Class ToolboxLayout
    Friend Shared Sub ReduceProject(source As Array, sourceIndex As Integer, target As Array, targetIndex As Integer, count As Integer)
        Buffer.BlockCopy(source, sourceIndex, target, targetIndex, count)
    End Sub
End Class

Partial Class PartitionScope
    Friend Shared Function ReduceProject(capacity As Integer) As System.IO.MemoryStream
        Return New System.IO.MemoryStream(capacity)
    End Function
End Class

Friend NotInheritable Class ConnectionOptions
    Friend Shared Function ReduceProject() As Object
        Return New Object()
    End Function
End Class

Partial Class PluginLayout
    Friend Shared Function ReduceProject(asm As [Assembly]) As String
        Return asm.FullName
    End Function
End Class

Friend NotInheritable Class CommandList
    Friend Shared Function ReduceProject(text As String, c As Char) As Integer
        Return text.IndexOf(c)
    End Function
End Class

Partial Class NetworkManager
    Friend Shared Function ReduceProject(text As String, start As Integer, length As Integer) As String
        Return text.Substring(start, length)
    End Function
End Class

Friend NotInheritable Class DatabaseSite
    Friend Shared Function ReduceProject(text As String, value As String) As Integer
        Return text.IndexOf(value)
    End Function
End Class

Partial Class ImageProvider
    Friend Shared Function ReduceProject(text As String, index As Integer) As Char
        Return text.Chars(index)
    End Function
End Class

Partial Class GroupType
    Friend Shared Function ReduceProject(text As String, style As System.Globalization.NumberStyles) As Long
        Return Long.Parse(text, style)
    End Function
End Class

Friend NotInheritable Class TemplateInvoker
    Friend Shared Function ReduceProject(value As Long) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
End Class

Friend NotInheritable Class StubScope
    Friend Shared Sub ReduceProject(bytes As Array)
        Array.Reverse(bytes)
    End Sub
End Class

Friend NotInheritable Class ToolboxSerializer
    Friend Shared Function ReduceProject(s As System.IO.Stream) As Integer
        Return s.ReadByte()
    End Function
End Class

Friend NotInheritable Class AssistantList
    Friend Shared Function ReduceProject() As DESCryptoServiceProvider
        Return New DESCryptoServiceProvider()
    End Function
End Class

Friend NotInheritable Class ActivityQueue
    Friend Shared Function ReduceProject(s As System.IO.Stream, buffer As Byte(), offset As Integer, count As Integer) As Integer
        Return s.Read(buffer, offset, count)
    End Function
End Class

Friend NotInheritable Class ContextConverter
    Friend Shared Sub ReduceProject(alg As SymmetricAlgorithm, iv As Byte())
        alg.IV = iv
    End Sub
End Class

Partial Class DirectorySite
    Friend Shared Sub ReduceProject(alg As SymmetricAlgorithm, key As Byte())
        alg.Key = key
    End Sub
End Class

Partial Class DiskDesigner
    Friend Shared Sub ReduceProject(ByRef s As System.IO.MemoryStream, capacity As Integer)
        s = New System.IO.MemoryStream(capacity)
    End Sub
End Class

Partial Class DirectoryHelper
    Friend Shared Function ReduceProject(s As System.IO.Stream) As Long
        Return s.Length
    End Function
End Class

Partial Class DialogProvider
    Friend Shared Function ReduceProject(s As System.IO.Stream) As Long
        Return s.Position
    End Function
End Class

Friend NotInheritable Class ViewSet
    Friend Shared Sub ReduceProject(s As System.IO.Stream, position As Long)
        s.Position = position
    End Sub
End Class

Partial Class MenuItemScope
    Friend Shared Function ReduceProject(alg As SymmetricAlgorithm) As ICryptoTransform
        Return alg.CreateDecryptor()
    End Function
End Class

Friend NotInheritable Class ComponentService
    Friend Shared Function ReduceProject(t As ICryptoTransform) As Integer
        Return t.InputBlockSize
    End Function
End Class

Friend NotInheritable Class ConnectionCollection
    Friend Shared Function ReduceProject(t As ICryptoTransform) As Integer
        Return t.OutputBlockSize
    End Function
End Class

Partial Class PcitureList
    Friend Shared Function ReduceProject(t As ICryptoTransform, input As Byte(), inputOffset As Integer, inputCount As Integer, output As Byte(), outputOffset As Integer) As Integer
        Return t.TransformBlock(input, inputOffset, inputCount, output, outputOffset)
    End Function
End Class

Partial Class MemoryTable
    Friend Shared Function ReduceProject(t As ICryptoTransform, input As Byte(), inputOffset As Integer, inputCount As Integer) As Byte()
        Return t.TransformFinalBlock(input, inputOffset, inputCount)
    End Function
End Class

Partial Class FunctionToken
    Friend Shared Sub ReduceProject(s As System.IO.Stream, buffer As Byte(), offset As Integer, count As Integer)
        s.Write(buffer, offset, count)
    End Sub
End Class

Partial Class GroupDictionary
    Friend Shared Function ReduceProject(s As System.IO.Stream, mode As CompressionMode) As DeflateStream
        Return New DeflateStream(s, mode)
    End Function
End Class

Partial Class MenuDesigner
    Friend Shared Function ReduceProject(s As System.IO.MemoryStream) As Byte()
        Return s.ToArray()
    End Function
End Class

Partial Class ImageService
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Friend NotInheritable Class BitmapLoader
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class ReferenceDesigner
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class MenuItemResolver
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class PcitureLoader
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class StreamAttribute
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class AssemblyCollection
    Friend Shared Function ReduceProject(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Friend NotInheritable Class DatabaseManager
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class FormOptions
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Friend NotInheritable Class BuilderQueue
    Friend Shared Sub ReduceProject(Of T)(list As List(Of T), items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Class EditorList
    Friend Shared Function ReduceProject(Of T)(list As List(Of T), index As Integer, count As Integer) As List(Of T)
        Return list.GetRange(index, count)
    End Function
End Class

Partial Class SelectionDictionary
    Friend Shared Function ReduceProject() As List(Of AssemblyScope)
        Return New List(Of AssemblyScope)()
    End Function
End Class

Partial Class DeploymentTable
    Friend Shared Function ReduceProject() As List(Of Integer)
        Return New List(Of Integer)()
    End Function
End Class

Partial Class MemoryAttribute
    Friend Shared Function ReduceProject() As List(Of Object)
        Return New List(Of Object)()
    End Function
End Class

Partial Class DeviceLoader
    Friend Shared Function ReduceProject(a As String, b As String, ignoreCase As Boolean) As Integer
        Return String.Compare(a, b, ignoreCase)
    End Function
End Class

Friend NotInheritable Class XmlFileLoader
    Friend Shared Function ReduceProject(text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Class PcitureStream
    Friend Shared Function ReduceProject(text As String, start As Integer, length As Integer) As String
        Return Strings.Mid(text, start, length)
    End Function
End Class

Friend NotInheritable Class XmlFileSite
    Friend Shared Function ReduceProject(text As String, length As Integer) As String
        Return Strings.Left(text, length)
    End Function
End Class

Friend NotInheritable Class TextFileContext
    Friend Shared Function ReduceProject(text As String, length As Integer) As String
        Return Strings.Right(text, length)
    End Function
End Class

Friend NotInheritable Class TreeNodeList
    Friend Shared Function ReduceProject(a As String, b As String) As String
        Return String.Concat(a, b)
    End Function
End Class

Friend NotInheritable Class AddinLayout
    Friend Shared Function ReduceProject(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConcatenateObject(a, b)
    End Function
End Class

Partial Class ResourceOptions
    Friend Shared Function ReduceProject(value As Object) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class ConfigTable
    Friend Shared Function OrderBookmark(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Friend NotInheritable Class BuilderToken
    Friend Shared Function ReduceProject(instance As Object, arguments As Object(), argumentNames As String()) As Object
        Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateIndexGet(instance, arguments, argumentNames)
    End Function
End Class

Friend NotInheritable Class BitmapInfo
    Friend Shared Sub ReduceProject(instance As Object, arguments As Object(), argumentNames As String())
        Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateIndexSet(instance, arguments, argumentNames)
    End Sub
End Class

Friend NotInheritable Class Activity
    Friend Shared Function ReduceProject(instance As Object, type As Type, memberName As String, arguments As Object(), argumentNames As String(), typeArguments As Type(), copyBack As Boolean()) As Object
        Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(instance, type, memberName, arguments, argumentNames, typeArguments, copyBack)
    End Function
End Class

Friend NotInheritable Class ClientDesigner
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Abs(value)
    End Function
End Class

Friend NotInheritable Class ActivityAttribute
    Friend Shared Function ReduceProject(value As Decimal) As Double
        Return Convert.ToDouble(value)
    End Function
End Class

Friend NotInheritable Class AssistantQueue
    Friend Shared Function ReduceProject(angle As Double) As Double
        Return Math.Cos(angle)
    End Function
End Class

Partial Class ResourceResolver
    Friend Shared Function ReduceProject(angle As Double) As Double
        Return Math.Sin(angle)
    End Function
End Class

Friend NotInheritable Class ConditionScope
    Friend Shared Function ReduceProject(a As Decimal, b As Decimal) As Decimal
        Return Decimal.Multiply(a, b)
    End Function
End Class

Friend NotInheritable Class VectorLoader
    Friend Shared Function ReduceProject(x As Double, y As Double) As Double
        Return Math.Pow(x, y)
    End Function
End Class

Friend NotInheritable Class BuilderContext
    Friend Shared Function ReduceProject(value As Double) As Double
        Return Math.Sqrt(value)
    End Function
End Class

Partial Class ReferenceHelper
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Class MenuStack
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Friend NotInheritable Class ConditionDesigner
    Friend Shared Function ReduceProject() As DocumentCollection
        Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager
    End Function
End Class

Friend NotInheritable Class DeploymentStack
    Friend Shared Function ReduceProject(documents As DocumentCollection) As Document
        Return documents.MdiActiveDocument
    End Function
End Class

Partial Class SelectionEditor
    Friend Shared Function ReduceProject(doc As Document) As Autodesk.AutoCAD.DatabaseServices.Database
        Return doc.Database
    End Function
End Class

Friend NotInheritable Class BitmapService
    Friend Shared Function ReduceProject(doc As Document) As Autodesk.AutoCAD.EditorInput.Editor
        Return doc.Editor
    End Function
End Class

Partial Class PageSerializer
    Friend Shared Function FreeView() As Global.RenraDor.a.My.MySettings
        Return Global.RenraDor.a.My.MySettings.Default
    End Function
End Class

Friend NotInheritable Class ToolboxContext
    Friend Shared Function ReduceProject() As System.Windows.Forms.ComboBox
        Return New System.Windows.Forms.ComboBox()
    End Function
End Class

Friend NotInheritable Class BitmapSerializer
    Friend Shared Function ReduceProject() As System.Windows.Forms.Label
        Return New System.Windows.Forms.Label()
    End Function
End Class

Partial Class PartitionTable
    Friend Shared Function ReduceProject() As System.Windows.Forms.Button
        Return New System.Windows.Forms.Button()
    End Function
End Class

Partial Class FileTable
    Friend Shared Function ReduceProject() As System.Windows.Forms.CheckBox
        Return New System.Windows.Forms.CheckBox()
    End Function
End Class

Partial Class PathProvider
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control)
        control.SuspendLayout()
    End Sub
End Class

Friend NotInheritable Class ActivatorCollection
    Friend Shared Sub ReduceProject(box As System.Windows.Forms.ComboBox, style As System.Windows.Forms.ComboBoxStyle)
        box.DropDownStyle = style
    End Sub
End Class

Partial Class ResourceSettings
    Friend Shared Sub ReduceProject(list As System.Windows.Forms.ListControl, value As Boolean)
        list.FormattingEnabled = value
    End Sub
End Class

Partial Class DriveEventArgs
    Friend Shared Sub ReduceProject(ByRef location As System.Drawing.Point, x As Integer, y As Integer)
        location = New System.Drawing.Point(x, y)
    End Sub
End Class

Friend NotInheritable Class AssistantTable
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, location As System.Drawing.Point)
        control.Location = location
    End Sub
End Class

Partial Class NodeSettings
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, name As String)
        control.Name = name
    End Sub
End Class

Friend NotInheritable Class ToolbarLoader
    Friend Shared Sub ReduceProject(ByRef size As System.Drawing.Size, width As Integer, height As Integer)
        size = New System.Drawing.Size(width, height)
    End Sub
End Class

Friend NotInheritable Class Stream
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, size As System.Drawing.Size)
        control.Size = size
    End Sub
End Class

Partial Class MenuHelper
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, index As Integer)
        control.TabIndex = index
    End Sub
End Class

Partial Class MenuItemOptions
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.AutoSize = value
    End Sub
End Class

Friend NotInheritable Class SymbolProvider
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, value As Boolean)
        control.AutoSize = value
    End Sub
End Class

Friend NotInheritable Class SolutionService
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Partial Class DomainContext
    Friend Shared Sub ReduceProject(button As System.Windows.Forms.ButtonBase, value As Boolean)
        button.UseVisualStyleBackColor = value
    End Sub
End Class

Friend NotInheritable Class ActivatorLoader
    Friend Shared Sub ReduceProject(ByRef size As System.Drawing.SizeF, width As Single, height As Single)
        size = New System.Drawing.SizeF(width, height)
    End Sub
End Class

Friend NotInheritable Class AssemblyFactory
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.ContainerControl, size As System.Drawing.SizeF)
        control.AutoScaleDimensions = size
    End Sub
End Class

Friend NotInheritable Class DatabaseStack
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.ContainerControl, mode As System.Windows.Forms.AutoScaleMode)
        control.AutoScaleMode = mode
    End Sub
End Class

Partial Class QueueConverter
    Friend Shared Sub ReduceProject(control As System.Windows.Forms.Control, size As System.Drawing.Size)
        control.ClientSize = size
    End Sub
End Class

Partial Class Resource
    Friend Shared Function ReduceProject(control As System.Windows.Forms.Control) As System.Windows.Forms.Control.ControlCollection
        Return control.Controls
    End Function
End Class

Partial Class DomainSet
    Friend Shared Sub ReduceProject(controls As System.Windows.Forms.Control.ControlCollection, control As System.Windows.Forms.Control)
        controls.Add(control)
    End Sub
End Class

Friend NotInheritable Class SolutionAttribute
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form, style As System.Windows.Forms.FormBorderStyle)
        form.FormBorderStyle = style
    End Sub
End Class

Partial Class FileEditor
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form, value As Boolean)
        form.MaximizeBox = value
    End Sub
End Class

Friend NotInheritable Class CommandScope
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form, value As Boolean)
        form.MinimizeBox = value
    End Sub
End Class

Friend NotInheritable Class BuilderType
    Friend Shared Sub ReduceProject(form As System.Windows.Forms.Form, position As System.Windows.Forms.FormStartPosition)
        form.StartPosition = position
    End Sub
End Class
