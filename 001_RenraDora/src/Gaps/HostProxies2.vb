' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Friend NotInheritable Class ConfigDesigner
    Friend Shared Function ReduceProject(form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(form)
    End Function
End Class

Partial Class FileSite
    Friend Shared Function ReduceProject() As List(Of ObjectId)
        Return New List(Of ObjectId)()
    End Function
End Class

Partial Class MethodDictionary
    Friend Shared Function ReduceProject(point As Point3d) As Double
        Return point.Y
    End Function
End Class

Partial Class QueueSet
    Friend Shared Function ReduceProject(point As Point3d) As Double
        Return point.X
    End Function
End Class

Friend NotInheritable Class StubQueue
    Friend Shared Function ReduceProject(entity As DBObject) As ObjectId
        Return entity.ObjectId
    End Function
End Class

Partial Class DiskSettings
    Friend Shared Sub ReduceProject(tr As Transaction, obj As DBObject, add As Boolean)
        tr.AddNewlyCreatedDBObject(obj, add)
    End Sub
End Class

Partial Class ProcessSerializer
    Friend Shared Sub ReduceProject(ByRef point As Point3d, x As Double, y As Double, z As Double)
        point = New Point3d(x, y, z)
    End Sub
End Class

Partial Class DriveInfo
    Friend Shared Function ReduceProject(record As BlockTableRecord, entity As Entity) As ObjectId
        Return record.AppendEntity(entity)
    End Function
End Class

Friend NotInheritable Class WindowEditor
    Friend Shared Function ReduceProject() As ObjectId
        Return ObjectId.Null
    End Function
End Class

Partial Class DriveResolver
    Friend Shared Function ReduceProject(point As Point3d, index As Integer) As Double
        Return point(index)
    End Function
End Class

Friend NotInheritable Class ToolboxToken
    Friend Shared Sub ReduceProject(entity As Entity)
        entity.SetDatabaseDefaults()
    End Sub
End Class

Friend NotInheritable Class StreamDesigner
    Friend Shared Sub ReduceProject(entity As Entity, colorIndex As Integer)
        entity.ColorIndex = colorIndex
    End Sub
End Class

Partial Class MenuItemLayout
    Friend Shared Function ReduceProject(pline As Polyline) As Boolean
        Return pline.Closed
    End Function
End Class

Partial Class DirectoryAttribute
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, point As Point3d)
        attribute.Position = point
    End Sub
End Class

Friend NotInheritable Class ActivityLoader
    Friend Shared Function ReduceProject(extents As Extents3d) As Point3d
        Return extents.MinPoint
    End Function
End Class

Partial Class DeviceScope
    Friend Shared Function ReduceProject(extents As Extents3d) As Point3d
        Return extents.MaxPoint
    End Function
End Class

Partial Class ProcessResolver
    Friend Shared Function ReduceProject(result As PromptResult) As PromptStatus
        Return result.Status
    End Function
End Class

Friend NotInheritable Class BookmarkAttribute
    Friend Shared Function ReduceProject(result As PromptPointResult) As Point3d
        Return result.Value
    End Function
End Class

Partial Class PcitureToken
    Friend Shared Function ReduceProject(point As Point3d) As Double
        Return point.Z
    End Function
End Class

Friend NotInheritable Class ToolbarCollection
    Friend Shared Function ReduceProject(tr As Transaction, id As ObjectId, mode As OpenMode, openErased As Boolean) As DBObject
        Return tr.GetObject(id, mode, openErased)
    End Function
End Class

Partial Class EmulatorTable
    Friend Shared Sub ReduceProject(ByRef point As Point2d, x As Double, y As Double)
        point = New Point2d(x, y)
    End Sub
End Class

Partial Class DiskProvider
    Friend Shared Function ReduceProject(circle As Circle) As Point3d
        Return circle.Center
    End Function
End Class

Friend NotInheritable Class BookmarkManager
    Friend Shared Function ReduceProject(reference As BlockReference) As Point3d
        Return reference.Position
    End Function
End Class

Friend NotInheritable Class SelectionScope
    Friend Shared Sub ReduceProject(pline As Polyline, index As Integer, point As Point2d)
        pline.SetPointAt(index, point)
    End Sub
End Class

Partial Class OutlineSite
    Friend Shared Function ReduceProject(selected As SelectedObject) As ObjectId
        Return selected.ObjectId
    End Function
End Class

Partial Class GroupResolver
    Friend Shared Sub ReduceProject(entity As Entity)
        entity.Erase()
    End Sub
End Class

Friend NotInheritable Class TextFileSite
    Friend Shared Sub ReduceProject(entity As Entity, layer As String)
        entity.Layer = layer
    End Sub
End Class

Partial Class PartitionType
    Friend Shared Function ReduceProject() As AttributeDefinition
        Return New AttributeDefinition()
    End Function
End Class

Friend NotInheritable Class DatabaseConverter
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, height As Double)
        attribute.Height = height
    End Sub
End Class

Friend NotInheritable Class BookmarkScope
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, tag As String)
        attribute.Tag = tag
    End Sub
End Class

Friend NotInheritable Class AssistantScope
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, value As Boolean)
        attribute.Invisible = value
    End Sub
End Class

Partial Class ReferenceStack
    Friend Shared Sub ReduceProject(ByRef value As TypedValue, code As Integer, data As Object)
        value = New TypedValue(code, data)
    End Sub
End Class

Friend NotInheritable Class StoreDictionary
    Friend Shared Function ReduceProject(table As SymbolTable, name As String) As ObjectId
        Return table(name)
    End Function
End Class

Friend NotInheritable Class AspectInvoker
    Friend Shared Sub ReduceProject(obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Partial Class QueueInfo
    Friend Shared Function ReduceProject(entity As Entity) As Extents3d
        Return entity.GeometricExtents
    End Function
End Class

Partial Class ProcessScope
    Friend Shared Function ReduceProject(buffer As ResultBuffer) As TypedValue()
        Return buffer.AsArray()
    End Function
End Class

Partial Class ResourceEventArgs
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.Clayer
    End Function
End Class

Partial Class ImageSerializer
    Friend Shared Sub ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database, layerId As ObjectId)
        db.Clayer = layerId
    End Sub
End Class

Friend NotInheritable Class ToolbarDictionary
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.CurrentSpaceId
    End Function
End Class

Partial Class PageFactory
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.BlockTableId
    End Function
End Class

Friend NotInheritable Class Template
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, options As PromptPointOptions) As PromptPointResult
        Return editor.GetPoint(options)
    End Function
End Class

Friend NotInheritable Class SolutionSerializer
    Friend Shared Function ReduceProject(a As ObjectId, b As ObjectId) As Boolean
        Return a = b
    End Function
End Class

Partial Class FormEventArgs
    Friend Shared Function ReduceProject(obj As DBObject) As Boolean
        Return obj.IsErased
    End Function
End Class

Friend NotInheritable Class AssemblyOptions
    Friend Shared Function ReduceProject(values As TypedValue()) As SelectionFilter
        Return New SelectionFilter(values)
    End Function
End Class

Partial Class PcitureAttribute
    Friend Shared Function ReduceProject(result As PromptResult) As PromptStatus
        Return result.Status
    End Function
End Class

Partial Class MemoryStack
    Friend Shared Function ReduceProject(result As PromptSelectionResult) As SelectionSet
        Return result.Value
    End Function
End Class

Friend NotInheritable Class StreamScope
    Friend Shared Sub ReduceProject(buffer As ResultBuffer, value As TypedValue)
        buffer.Add(value)
    End Sub
End Class

Partial Class FunctionLayout
    Friend Shared Sub ReduceProject(pline As Polyline, index As Integer, point As Point2d, bulge As Double, startWidth As Double, endWidth As Double)
        pline.AddVertexAt(index, point, bulge, startWidth, endWidth)
    End Sub
End Class

Partial Class DomainInvoker
    Friend Shared Function ReduceProject() As ResultBuffer
        Return New ResultBuffer()
    End Function
End Class

Friend NotInheritable Class DatabaseScope
    Friend Shared Sub ReduceProject(record As SymbolTableRecord, name As String)
        record.Name = name
    End Sub
End Class

Friend NotInheritable Class SolutionDictionary
    Friend Shared Function ReduceProject(table As SymbolTable, record As SymbolTableRecord) As ObjectId
        Return table.Add(record)
    End Function
End Class

Friend NotInheritable Class TemplateHelper
    Friend Shared Sub ReduceProject(obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Partial Class PluginDesigner
    Friend Shared Function ReduceProject(table As SymbolTable, name As String) As Boolean
        Return table.Has(name)
    End Function
End Class

Partial Class Icon
    Friend Shared Function ReduceProject(line As Autodesk.AutoCAD.DatabaseServices.Line) As Point3d
        Return line.StartPoint
    End Function
End Class

Friend NotInheritable Class StoreAttribute
    Friend Shared Function ReduceProject(line As Autodesk.AutoCAD.DatabaseServices.Line) As Point3d
        Return line.EndPoint
    End Function
End Class

Partial Class DeploymentToken
    Friend Shared Function ReduceProject(id As ObjectId, mode As OpenMode) As DBObject
        Return id.GetObject(mode)
    End Function
End Class
