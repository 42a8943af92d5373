' Proxies for the other build's files: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Class NodeQueue
    Friend Shared Sub FreeView(record As LayerTableRecord, value As Boolean)
        record.IsLocked = value
    End Sub
End Class

Partial Class ComponentInfo
    Friend Shared Function FreeView() As LayerTableRecord
        Return New LayerTableRecord()
    End Function
End Class

Partial Class ContextSet
    Friend Shared ReadOnly Property uriDisposed() As Boolean
        Get
            Return TextFileSet.lockInitialized
        End Get
    End Property
End Class

Partial Class DialogToken
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Friend NotInheritable Class PathQueue
    Friend Shared Function FreeView(text As String, format As String, provider As IFormatProvider, styles As System.Globalization.DateTimeStyles, ByRef result As DateTime) As Boolean
        Return DateTime.TryParseExact(text, format, provider, styles, result)
    End Function
End Class

Partial Class DeviceSet
    Friend Shared Function FreeView(Of T)(list As List(Of T), match As Predicate(Of T)) As List(Of T)
        Return list.FindAll(match)
    End Function
End Class

Partial Class ActivatorManager
    Friend Shared Function FreeView(items As IEnumerable) As IEnumerator
        Return items.GetEnumerator()
    End Function
End Class

Partial Class DriveEventArgs
    Friend Shared Function FreeView(enumerator As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Return enumerator.Current
    End Function
End Class

Partial Class ServerProvider
    Friend Shared Sub FreeView(points As List(Of AssemblyScope), id As ObjectId)
        DeploymentSerializer.ReduceProject(points, id)
    End Sub
End Class

Partial Class VectorSite
    Friend Shared Sub FreeView(ex As Exception)
        Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)
    End Sub
End Class

Partial Class DriveType
    Friend Shared Sub FreeView()
        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()
    End Sub
End Class

Partial Class View
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As Integer
        Return list.Count
    End Function
End Class

Partial Class PaneLayout
    Friend Shared Function FreeView() As Polyline
        Return New Polyline()
    End Function
End Class

Partial Class ProcessQueue
    Friend Shared Sub FreeView(pline As Polyline, closed As Boolean)
        pline.Closed = closed
    End Sub
End Class

Partial Class PcitureStream
    Friend Shared Function FreeView(name As String) As Object
        Return Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable(name)
    End Function
End Class

Partial Class AssemblyDesigner
    Friend Shared Sub FreeView(editor As Autodesk.AutoCAD.EditorInput.Editor, message As Object)
        editor.WriteMessage(CStr(message))
    End Sub
End Class

Friend NotInheritable Class ControlDictionary
    Friend Shared Sub FreeView(name As String, value As Object)
        Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable(name, value)
    End Sub
End Class

Partial Class XmlFileType
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class SolutionSettings
    Friend Shared Function FreeView() As List(Of String)
        Return ImageAttribute.ReduceProject()
    End Function
    Friend Shared Sub FreeView(name As String, ids As List(Of ObjectId))
        ImageAttribute.ReduceProject(name, ids)
    End Sub
    Friend Shared Sub FreeView(name As String, ids As List(Of ObjectId), id As ObjectId)
        ImageAttribute.ReduceProject(name, ids, id)
    End Sub
End Class

Partial Class EditorFactory
    Friend Shared Function FreeView(items As System.Windows.Forms.ComboBox.ObjectCollection) As Integer
        Return items.Count
    End Function
End Class

Partial Class DeviceFactory
    Friend Shared Sub FreeView(box As System.Windows.Forms.ComboBox, index As Integer)
        box.SelectedIndex = index
    End Sub
End Class

Partial Class ActionList
    Friend Shared Function FreeView(control As System.Windows.Forms.Control) As String
        Return control.Text
    End Function
End Class

Partial Class OutlineStream
    Friend Shared ReadOnly Property ai() As Double
        Get
            Return VectorSettings.ai
        End Get
    End Property
    Friend Shared ReadOnly Property aj() As Double
        Get
            Return VectorSettings.aj
        End Get
    End Property
    Friend Shared Sub FreeView(maxX As Double, minX As Double, maxY As Double, minY As Double)
        VectorSettings.ZoomWindow(maxX, minX, maxY, minY)
    End Sub
End Class

Partial Class FormProvider
    Friend Shared Function FreeView(control As System.Windows.Forms.Control) As Boolean
        Return control.Focus()
    End Function
End Class

Partial Class AssistantOptions
    Friend Shared Sub FreeView(form As System.Windows.Forms.Form)
        form.Close()
    End Sub
End Class

Partial Class OptionsStream
    Friend Shared Function FreeView() As Circle
        Return New Circle()
    End Function
End Class

Friend NotInheritable Class EmulatorQueue
    Friend Shared Sub FreeView(circle As Circle, center As Point3d)
        circle.Center = center
    End Sub
End Class

Partial Class ServerOptions
    Friend Shared Sub FreeView(circle As Circle, radius As Double)
        circle.Radius = radius
    End Sub
End Class

Partial Class DialogType
    Friend Shared Sub FreeView(text As DBText, value As String)
        text.TextString = value
    End Sub
End Class

Partial Class MethodDictionary
    Friend Shared Function FreeView(value As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function
End Class

Partial Class PackageTable
    Friend Shared Function FreeView(text As String, find As String, replacement As String) As String
        Return Strings.Replace(text, find, replacement)
    End Function
End Class

Partial Class ProjectService
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Partial Class AssemblyAttribute
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As T()
        Return list.ToArray()
    End Function
End Class

Partial Class BuilderDictionary
    Friend Shared Function FreeView() As List(Of String)
        Return New List(Of String)()
    End Function
End Class

Partial Class TreeNodeDesigner
    Friend Shared Function FreeView(c As Char) As Boolean
        Return Char.IsWhiteSpace(c)
    End Function
End Class

Partial Class DialogTable
    Friend Shared Function FreeView(value As String) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Partial Class GroupStack
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class VectorStream
    Friend Shared Function FreeView(a As Object, b As Object, textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectLess(a, b, textCompare)
    End Function
End Class

Partial Class ToolboxManager
    Friend Shared Function FreeView(a As Object, b As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.AndObject(a, b)
    End Function
End Class

Partial Class EditorStack
    Friend Shared Sub FreeView(Of T)(list As List(Of T), index As Integer)
        list.RemoveAt(index)
    End Sub
End Class

Partial Class ControlList
    Friend Shared Sub FreeView(Of T)(list As List(Of T))
        list.Reverse()
    End Sub
End Class

Partial Class ToolboxLoader
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class Registry
    Friend Shared Function FreeView(value As Integer) As String
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
    End Function
End Class

Friend NotInheritable Class ConnectionInvoker
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class FormOptions
    Friend Shared Function FreeView() As Point3dCollection
        Return New Point3dCollection()
    End Function
End Class

Partial Class GroupProvider
    Friend Shared Function FreeView(box As System.Windows.Forms.ComboBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Partial Class Control
    Friend Shared Function FreeView(value As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.NotObject(value)
    End Function
End Class

Partial Class TreeNodeContext
    Friend Shared Function FreeView(a As Object, b As Object, textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectEqual(a, b, textCompare)
    End Function
End Class

Partial Class BitmapProvider
    Friend Shared Function FreeView(a As Object, b As Object, textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectEqual(a, b, textCompare)
    End Function
End Class

Partial Class AssemblyType
    Friend Shared Sub FreeView(control As System.Windows.Forms.Control, text As String)
        control.Text = text
    End Sub
End Class

Partial Class ConnectionOptions
    Friend Shared Sub FreeView(form As System.Windows.Forms.Form, text As String)
        form.Text = text
    End Sub
End Class

Partial Class DatabaseSerializer
    Friend Shared Sub FreeView(form As System.Windows.Forms.Form)
        form.Show()
    End Sub
End Class

Partial Class DockingPaneType
    Friend Shared Function FreeView(Of T)(list As List(Of T), item As T) As Boolean
        Return list.Remove(item)
    End Function
End Class

Partial Class CommandInvoker
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
    Friend Shared Sub FreeView(Of T)(list As List(Of T), items As IEnumerable(Of T))
        list.AddRange(items)
    End Sub
End Class

Partial Class ClientHelper
    Friend Shared Function FreeView(extents As Extents3d) As Point3d
        Return extents.MinPoint
    End Function
End Class

Partial Class ImageDictionary
    Friend Shared Function FreeView(extents As Extents3d) As Point3d
        Return extents.MaxPoint
    End Function
End Class

Partial Class ClientStack
    Friend Shared Sub FreeView(entity As Entity)
        entity.Highlight()
    End Sub
End Class

Partial Class PathHelper
    Friend Shared Function FreeView(result As PromptResult) As PromptStatus
        Return result.Status
    End Function
End Class

Friend NotInheritable Class StreamHelper
    Friend Shared Function FreeView(result As PromptPointResult) As Point3d
        Return result.Value
    End Function
End Class

Partial Class PaneList
    Friend Shared Sub FreeView(entity As Entity)
        entity.Unhighlight()
    End Sub
End Class

Partial Class SymbolEditor
    Friend Shared Function FreeView(text As String) As Char()
        Return text.ToCharArray()
    End Function
End Class

Partial Class ConditionSettings
    Friend Shared Function FreeView(text As String) As Integer
        Return Strings.Len(text)
    End Function
End Class

Partial Class PcitureToken
    Friend Shared Function FreeView(text As String, start As Integer, length As Integer) As String
        Return Strings.Mid(text, start, length)
    End Function
End Class

Friend NotInheritable Class XmlFileService
    Friend Shared Function FreeView(text As String) As String
        Return text.Trim()
    End Function
End Class

Partial Class PcitureLayout
    Friend Shared Function FreeView(value As Object) As Boolean
        Return Information.IsNumeric(value)
    End Function
End Class

Partial Class ConnectionDesigner
    Friend Shared Sub FreeView(ids As List(Of ObjectId), count As Integer, points As List(Of AssemblyScope), methods As List(Of MethodProvider), caption As String)
        OptionsSerializer.ReduceProject(ids, count, points, methods, caption)
    End Sub
End Class

Partial Class ConnectionTable
    Friend Shared Sub DetachTreeNode(ByRef minBound As Double(), ByRef maxBound As Double(), x As Double, y As Double)
        EditorHelper.UpdateBounds(minBound, maxBound, x, y)
    End Sub
End Class

Partial Class IconSet
    Friend Shared Function FreeView(points As List(Of AssemblyScope), number As Long) As Boolean
        Return FormInvoker.ReduceProject(points, number)
    End Function
    Friend Shared Function FreeView(points As List(Of AssemblyScope), number As Long, level As Integer) As Boolean
        Return FormInvoker.ReduceProject(points, number, level)
    End Function
    Friend Shared Function HideDatabase(value As Object) As Boolean
        Return FormInvoker.UnregisterProject(value)
    End Function
End Class

Partial Class DiskDictionary
    Friend Shared Function FreeView(stubs As List(Of StubTable)) As Double
        Return ActionCollection.ReduceProject(stubs)
    End Function
    Friend Shared Function DetachTreeNode(stubs As List(Of StubTable)) As Double
        Return ActionCollection.OrderBookmark(stubs)
    End Function
End Class

Partial Class [Function]
    Friend Shared Function FreeView(text As String, find As String, compare As CompareMethod) As Integer
        Return Strings.InStr(text, find, compare)
    End Function
End Class

Partial Class PcitureType
    Friend Shared Sub FreeView(owner As System.Windows.Forms.Form, ids As List(Of ObjectId))
        DriveContext.ReduceProject(owner, ids)
    End Sub
End Class

Partial Class ProcessResolver
    Friend Shared Function FreeView(Of T)(list As List(Of T)) As List(Of T)
        Return New List(Of T)(list)
    End Function
End Class

Partial Class RegistryStack
    Friend Shared Sub FreeView(Of T)(list As List(Of T))
        list.Reverse()
    End Sub
End Class

Partial Class WindowProvider
    Friend Shared Function FreeView(value As Decimal) As Decimal
        Return Math.Abs(value)
    End Function
End Class

Partial Class WindowHelper
    Friend Shared Function FreeView(point As AssemblyScope, lineStart As AssemblyScope, lineEnd As AssemblyScope) As Double
        Return Line.GetDistanceFromlinePoint(point, lineStart, lineEnd)
    End Function
End Class

Partial Class FunctionOptions
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As String
        Return certificate.Issuer
    End Function
End Class

Partial Class DockingPaneHelper
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As String
        Return certificate.Subject
    End Function
End Class

Partial Class ProjectResolver
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotBefore
    End Function
End Class

Partial Class ControlConverter
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotAfter
    End Function
End Class

Partial Class PathTable
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotBefore
    End Function
End Class

Partial Class ClientEventArgs
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As DateTime
        Return certificate.NotAfter
    End Function
End Class

Partial Class RegistryList
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class Vector
    Friend Shared Function FreeView(path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function
End Class

Partial Class ReferenceInfo
    Friend Shared Function FreeView(certificates As System.Security.Cryptography.X509Certificates.X509Certificate2Collection, index As Integer) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Return certificates(index)
    End Function
End Class

Partial Class AssemblyTable
    Friend Shared Function FreeView(box As System.Windows.Forms.ListBox) As Integer
        Return box.SelectedIndex
    End Function
End Class

Partial Class EditorList
    Friend Shared Function FreeView() As Guid
        Return Guid.NewGuid()
    End Function
End Class

Partial Class OptionsAttribute
    Friend Shared Sub FreeView(dialog As System.Windows.Forms.FileDialog, title As String)
        dialog.Title = title
    End Sub
End Class

Partial Class DirectoryEditor
    Friend Shared Sub FreeView(dialog As System.Windows.Forms.FileDialog, fileName As String)
        dialog.FileName = fileName
    End Sub
End Class

Partial Class GroupManager
    Friend Shared Function FreeView(dialog As System.Windows.Forms.CommonDialog) As System.Windows.Forms.DialogResult
        Return dialog.ShowDialog()
    End Function
End Class

Friend NotInheritable Class SolutionTable
    Friend Shared Function FreeView() As Object
        Return PcitureTable.ReduceProject()
    End Function
End Class

Partial Class ActivitySite
    Friend Shared Function FreeView(content As Object) As System.Xml.Linq.XDocument
        Return New System.Xml.Linq.XDocument(content)
    End Function
End Class

Friend NotInheritable Class XmlFileSettings
    Friend Shared Function FreeView(a As String, b As String) As String
        Return String.Concat(a, b)
    End Function
End Class

Partial Class ProcessList
    Friend Shared Function FreeView(path As String) As String
        Return System.IO.Path.GetFileName(path)
    End Function
End Class

Partial Class AssistantToken
    Friend Shared Function FreeView(Of T)(list As List(Of T), index As Integer) As T
        Return list(index)
    End Function
End Class

Partial Class FormResolver
    Friend Shared Function FreeView(codepage As Integer) As System.Text.Encoding
        Return System.Text.Encoding.GetEncoding(codepage)
    End Function
End Class

Partial Class DeviceTable
    Friend Shared Function FreeView(encoding As System.Text.Encoding) As Ionic.Zip.ZipFile
        Return New Ionic.Zip.ZipFile(encoding)
    End Function
End Class

Partial Class DeviceToken
    Friend Shared Function FreeView() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Partial Class ConnectionStack
    Friend Shared Function FreeView(document As System.Xml.Linq.XDocument) As String
        Return document.ToString()
    End Function
End Class

Partial Class MethodSite
    Friend Shared Function FreeView(encoding As System.Text.Encoding, text As String) As Byte()
        Return encoding.GetBytes(text)
    End Function
End Class

Partial Class CommandSite
    Friend Shared Function FreeView(path As String) As Byte()
        Return System.IO.File.ReadAllBytes(path)
    End Function
End Class

Friend NotInheritable Class StreamStream
    Friend Shared Function FreeView(zip As Ionic.Zip.ZipFile, path As String) As Ionic.Zip.ZipEntry
        Return zip.AddFile(path)
    End Function
End Class

Partial Class ServerSerializer
    Friend Shared Sub FreeView(entry As Ionic.Zip.ZipEntry, name As String)
        entry.FileName = name
    End Sub
End Class

Partial Class VectorScope
    Friend Shared Sub FreeView(zip As Ionic.Zip.ZipFile, path As String)
        zip.Save(path)
    End Sub
End Class

Partial Class ActionSettings
    Friend Shared Function FreeView(content As Byte()) As System.Security.Cryptography.Pkcs.ContentInfo
        Return New System.Security.Cryptography.Pkcs.ContentInfo(content)
    End Function
End Class

Partial Class DeviceConverter
    Friend Shared Function FreeView(content As System.Security.Cryptography.Pkcs.ContentInfo, detached As Boolean) As System.Security.Cryptography.Pkcs.SignedCms
        Return New System.Security.Cryptography.Pkcs.SignedCms(content, detached)
    End Function
End Class

Partial Class ProcessSite
    Friend Shared Function FreeView(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2) As System.Security.Cryptography.Pkcs.CmsSigner
        Return New System.Security.Cryptography.Pkcs.CmsSigner(certificate)
    End Function
End Class

Partial Class EditorSerializer
    Friend Shared Function FreeView(signer As System.Security.Cryptography.Pkcs.CmsSigner) As System.Security.Cryptography.CryptographicAttributeObjectCollection
        Return signer.SignedAttributes
    End Function
End Class

Partial Class TextFileInvoker
    Friend Shared Function FreeView() As System.Security.Cryptography.AsnEncodedData
        Return New System.Security.Cryptography.Pkcs.Pkcs9SigningTime()
    End Function
End Class

Partial Class CommandCollection
    Friend Shared Function FreeView(attributes As System.Security.Cryptography.CryptographicAttributeObjectCollection, attribute As System.Security.Cryptography.AsnEncodedData) As Integer
        Return attributes.Add(attribute)
    End Function
End Class

Partial Class XmlFile
    Friend Shared Sub FreeView(signedData As System.Security.Cryptography.Pkcs.SignedCms, signer As System.Security.Cryptography.Pkcs.CmsSigner, silent As Boolean)
        signedData.ComputeSignature(signer, silent)
    End Sub
End Class

Partial Class PcitureSettings
    Friend Shared Function FreeView(signedData As System.Security.Cryptography.Pkcs.SignedCms) As Byte()
        Return signedData.Encode()
    End Function
End Class

Partial Class SelectionSerializer
    Friend Shared Function FreeView(text As String) As String
        Return text.Trim()
    End Function
End Class

Partial Class IconQueue
    Friend Shared Function FreeView(element As System.Xml.Linq.XElement) As System.Xml.Linq.XElement
        Return element.Parent
    End Function
End Class

Partial Class EditorLoader
    Friend Shared Function FreeView() As Boolean
        Return ClientFactory.ReduceProject()
    End Function
End Class

Partial Class SolutionScope
    Friend Shared Function FreeView(form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(form)
    End Function
End Class

Friend NotInheritable Class TextFileStack
    Friend Shared Sub FreeView(items As System.Windows.Forms.ListBox.ObjectCollection)
        items.Clear()
    End Sub
End Class

Friend NotInheritable Class TextFileOptions
    Friend Shared Sub FreeView(control As System.Windows.Forms.Control, value As Boolean)
        control.Enabled = value
    End Sub
End Class

Partial Class IconTable
    Friend Shared Function FreeView(e As System.Windows.Forms.DataGridViewCellMouseEventArgs) As Integer
        Return e.ColumnIndex
    End Function
End Class

Partial Class DomainSite
    Friend Shared Sub FreeView(grid As System.Windows.Forms.DataGridView, cell As System.Windows.Forms.DataGridViewCell)
        grid.CurrentCell = cell
    End Sub
End Class

Partial Class ProcessConverter
    Friend Shared Function FreeView() As System.Drawing.Point
        Return System.Windows.Forms.Cursor.Position
    End Function
End Class

Partial Class OutlineFactory
    Friend Shared Sub FreeView(menu As System.Windows.Forms.ContextMenuStrip, position As System.Drawing.Point, direction As System.Windows.Forms.ToolStripDropDownDirection)
        menu.Show(position, direction)
    End Sub
End Class

Partial Class FileManager
    Friend Shared Function FreeView(cell As System.Windows.Forms.DataGridViewCell) As Integer
        Return cell.RowIndex
    End Function
End Class
