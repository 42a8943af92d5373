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
        record.IsOff = value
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
    Friend Shared Sub FreeView(editor As Autodesk.AutoCAD.EditorInput.Editor, command As Object)
        editor.Command(command)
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
        Return Char.IsDigit(c)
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
