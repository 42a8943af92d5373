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
    Friend Shared Function ReduceProject(result As PromptSelectionResult) As PromptStatus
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
        entity.Unhighlight()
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
        Return a <> b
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
    Friend Shared Function ReduceProject(result As PromptSelectionResult) As PromptStatus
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

Friend NotInheritable Class SymbolList
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.LayerTableId
    End Function
End Class

Friend NotInheritable Class ServerTable
    Friend Shared Function ReduceProject(a As ObjectId, b As ObjectId) As Boolean
        Return a = b
    End Function
End Class

Friend NotInheritable Class ClientSerializer
    Friend Shared Function ReduceProject(position As Point3d, blockId As ObjectId) As BlockReference
        Return New BlockReference(position, blockId)
    End Function
End Class

Friend NotInheritable Class TreeNodeInvoker
    Friend Shared Function ReduceProject(message As String) As PromptPointOptions
        Return New PromptPointOptions(message)
    End Function
End Class

Partial Class OutlineSerializer
    Friend Shared Sub ReduceProject(options As PromptPointOptions, value As Boolean)
        options.AllowNone = value
    End Sub
End Class

Partial Class GroupSerializer
    Friend Shared Function ReduceProject(pline As Polyline) As Integer
        Return pline.NumberOfVertices
    End Function
End Class

Friend NotInheritable Class AssemblyHelper
    Friend Shared Function ReduceProject(record As SymbolTableRecord) As String
        Return record.Name
    End Function
End Class

Friend NotInheritable Class ServerOptions
    Friend Shared Function ReduceProject() As PromptSelectionOptions
        Return New PromptSelectionOptions()
    End Function
End Class

Friend NotInheritable Class ActivityEventArgs
    Friend Shared Sub ReduceProject(options As PromptSelectionOptions, message As String)
        options.MessageForAdding = message
    End Sub
End Class

Partial Class PathHelper
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, options As PromptSelectionOptions, filter As SelectionFilter) As PromptSelectionResult
        Return editor.GetSelection(options, filter)
    End Function
End Class

Friend NotInheritable Class BookmarkService
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, scale As Double)
        attribute.LinetypeScale = scale
    End Sub
End Class

Partial Class ProcessStream
    Friend Shared Function ReduceProject(curve As Curve) As Double
        Return curve.GetDistanceAtParameter(curve.EndParam)
    End Function
End Class

Partial Class IconSet
    Friend Shared Function ReduceProject() As Polyline
        Return New Polyline()
    End Function
End Class

Friend NotInheritable Class CommandContext
    Friend Shared Sub ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor)
        editor.Regen()
    End Sub
End Class

Partial Class GroupQueue
    Friend Shared Sub ReduceProject(table As Table, range As CellRange)
        table.MergeCells(range)
    End Sub
End Class

Friend NotInheritable Class SymbolQueue
    Friend Shared Sub ReduceProject(options As JigPromptOptions, message As String)
        options.Message = message
    End Sub
    Friend Shared Sub ReduceProject(options As PromptOptions, message As String)
        options.Message = message
    End Sub
End Class

Partial Class ProcessManager
    Friend Shared Sub ReduceProject(entity As Entity)
        entity.Highlight()
    End Sub
End Class

Partial Class DriveLoader
    Friend Shared Sub ReduceProject(table As Table, row As Integer, column As Integer, text As String)
        table.Cells(row, column).TextString = text
    End Sub
End Class

Friend NotInheritable Class TemplateLoader
    Friend Shared Sub ReduceProject(record As LayerTableRecord, value As Boolean)
        record.IsLocked = value
    End Sub
End Class

Friend NotInheritable Class VectorType
    Friend Shared Function ReduceProject() As LayerTableRecord
        Return New LayerTableRecord()
    End Function
End Class

Partial Class PaneQueue
    Friend Shared Function ReduceProject(obj As DBObject, applicationName As String) As ResultBuffer
        Return obj.GetXDataForApplication(applicationName)
    End Function
End Class

Friend NotInheritable Class CommandQueue
    Friend Shared Sub ReduceProject(obj As DBObject, buffer As ResultBuffer)
        obj.XData = buffer
    End Sub
End Class

Partial Class DiskSite
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.RegAppTableId
    End Function
End Class

Friend NotInheritable Class ControlScope
    Friend Shared Function ReduceProject() As RegAppTableRecord
        Return New RegAppTableRecord()
    End Function
End Class

Friend NotInheritable Class SelectionOptions
    Friend Shared Sub ReduceProject(obj As DBObject)
        obj.Erase()
    End Sub
End Class

Friend NotInheritable Class WindowSet
    Friend Shared Sub ReduceProject(pline As Polyline, closed As Boolean)
        pline.Closed = closed
    End Sub
End Class

Friend NotInheritable Class ControlSite
    Friend Shared Function ReduceProject(name As String) As Object
        Return Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable(name)
    End Function
End Class

Friend NotInheritable Class ControlQueue
    Friend Shared Sub ReduceProject(name As String, value As Object)
        Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable(name, value)
    End Sub
End Class

Friend NotInheritable Class TreeNodeOptions
    Friend Shared Sub ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, message As String)
        editor.WriteMessage(message)
    End Sub
End Class

Partial Class PageSite
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor) As ViewTableRecord
        Return editor.GetCurrentView()
    End Function
End Class

Partial Class FunctionSite
    Friend Shared Sub ReduceProject(view As ViewTableRecord, center As Point2d)
        view.CenterPoint = center
    End Sub
End Class

Partial Class ImageSet
    Friend Shared Sub ReduceProject(view As ViewTableRecord, width As Double)
        view.Width = width
    End Sub
End Class

Friend NotInheritable Class ToolbarSettings
    Friend Shared Sub ReduceProject(view As ViewTableRecord, height As Double)
        view.Height = height
    End Sub
End Class

Friend NotInheritable Class DeploymentFactory
    Friend Shared Sub ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, view As ViewTableRecord)
        editor.SetCurrentView(view)
    End Sub
End Class

Friend NotInheritable Class AssemblyProvider
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, form As System.Windows.Forms.Control) As EditorUserInteraction
        Return editor.StartUserInteraction(form)
    End Function
End Class

Partial Class DialogSerializer
    Friend Shared Function ReduceProject() As MText
        Return New MText()
    End Function
End Class

Friend NotInheritable Class ConfigLayout
    Friend Shared Sub ReduceProject(text As MText, location As Point3d)
        text.Location = location
    End Sub
End Class

Partial Class EmulatorToken
    Friend Shared Sub ReduceProject(text As MText, height As Double)
        text.TextHeight = height
    End Sub
End Class

Friend NotInheritable Class TemplateToken
    Friend Shared Sub ReduceProject(text As MText, contents As String)
        text.Contents = contents
    End Sub
End Class

Partial Class PcitureEventArgs
    Friend Shared Sub ReduceProject(text As MText, value As Boolean)
        text.BackgroundFill = value
    End Sub
End Class

Partial Class FunctionStack
    Friend Shared Sub ReduceProject(text As MText, width As Double)
        text.Width = width
    End Sub
End Class

Partial Class QueueAttribute
    Friend Shared Sub ReduceProject(text As MText, attachment As AttachmentPoint)
        text.Attachment = attachment
    End Sub
End Class

Friend NotInheritable Class ConnectionConverter
    Friend Shared Sub ReduceProject(ByRef point As Point3d, coordinates As Double())
        point = New Point3d(coordinates)
    End Sub
End Class

Friend NotInheritable Class AddinScope
    Friend Shared Sub ReduceProject(circle As Circle, center As Point3d)
        circle.Center = center
    End Sub
End Class

Partial Class PartitionProvider
    Friend Shared Sub ReduceProject(line As Autodesk.AutoCAD.DatabaseServices.Line, point As Point3d)
        line.StartPoint = point
    End Sub
End Class

Friend NotInheritable Class StubCollection
    Friend Shared Sub ReduceProject(line As Autodesk.AutoCAD.DatabaseServices.Line, point As Point3d)
        line.EndPoint = point
    End Sub
End Class

Partial Class FileOptions
    Friend Shared Sub ReduceProject(reference As BlockReference, position As Point3d)
        reference.Position = position
    End Sub
End Class

Partial Class GroupProvider
    Friend Shared Sub ReduceProject(ByRef point As Point2d, coordinates As Double())
        point = New Point2d(coordinates)
    End Sub
End Class

Partial Class OutlineService
    Friend Shared Sub ReduceProject(tr As Transaction)
        tr.Abort()
    End Sub
End Class

Friend NotInheritable Class ServerConverter
    Friend Shared Function ReduceProject(vector As Vector3d) As Matrix3d
        Return Matrix3d.Displacement(vector)
    End Function
End Class

Partial Class DiskStream
    Friend Shared Function ReduceProject(a As Point3d, b As Point3d) As Vector3d
        Return a - b
    End Function
End Class

Partial Class MenuItemQueue
    Friend Shared Sub ReduceProject(entity As Entity, transform As Matrix3d)
        entity.TransformBy(transform)
    End Sub
End Class

Partial Class ImageStack
    Friend Shared Function ReduceProject(text As MText) As String
        Return text.Text
    End Function
End Class

Partial Class DeviceManager
    Friend Shared Function ReduceProject(text As MText) As Point3d
        Return text.Location
    End Function
End Class

Friend NotInheritable Class ConditionManager
    Friend Shared Function ReduceProject(obj As DBObject) As Object
        Return obj.Clone()
    End Function
End Class

Friend NotInheritable Class TextFileEventArgs
    Friend Shared Function ReduceProject() As Point3dCollection
        Return New Point3dCollection()
    End Function
End Class

Partial Class GroupInvoker
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.GroupDictionaryId
    End Function
End Class

Partial Class PcitureSet
    Friend Shared Function ReduceProject(dictionary As DBDictionary, name As String) As Boolean
        Return dictionary.Contains(name)
    End Function
End Class

Friend NotInheritable Class VectorResolver
    Friend Shared Function ReduceProject(dictionary As DBDictionary, name As String) As ObjectId
        Return dictionary.GetAt(name)
    End Function
End Class

Partial Class NetworkTable
    Friend Shared Function ReduceProject(group As Group) As ObjectId()
        Return group.GetAllEntityIds()
    End Function
End Class

Partial Class PathTable
    Friend Shared Function ReduceProject(entity As Entity) As String
        Return entity.Layer
    End Function
End Class

Partial Class FunctionSerializer
    Friend Shared Sub ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor)
        editor.Regen()
    End Sub
End Class

Partial Class RegistrySettings
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, filter As SelectionFilter) As PromptSelectionResult
        Return editor.SelectAll(filter)
    End Function
End Class

Friend NotInheritable Class DeploymentContext
    Friend Shared Function ReduceProject(group As Group, entity As Entity) As Boolean
        Return group.Has(entity)
    End Function
End Class

Friend NotInheritable Class BitmapHelper
    Friend Shared Sub ReduceProject(group As Group, id As ObjectId)
        group.Append(id)
    End Sub
End Class

Partial Class PartitionStream
    Friend Shared Function ReduceProject(record As BlockTableRecord) As ObjectId
        Return record.DrawOrderTableId
    End Function
End Class

Friend NotInheritable Class SymbolStack
    Friend Shared Sub ReduceProject(table As DrawOrderTable, ids As ObjectIdCollection)
        table.MoveToTop(ids)
    End Sub
End Class

Friend NotInheritable Class BuilderInfo
    Friend Shared Function ReduceProject(ids As ObjectId()) As ObjectIdCollection
        Return New ObjectIdCollection(ids)
    End Function
End Class

Partial Class DirectoryType
    Friend Shared Function ReduceProject() As Dictionary(Of String, List(Of ObjectId))
        Return New Dictionary(Of String, List(Of ObjectId))()
    End Function
End Class

Friend NotInheritable Class TreeNodeStack
    Friend Shared Sub ReduceProject(entity As Entity)
        entity.DowngradeOpen()
    End Sub
End Class

Partial Class ResourceInvoker
    Friend Shared Function ReduceProject(tr As Transaction) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return tr.TransactionManager
    End Function
End Class

Friend NotInheritable Class TemplateLayout
    Friend Shared Sub ReduceProject(manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager)
        manager.QueueForGraphicsFlush()
    End Sub
End Class

Partial Class DiskAttribute
    Friend Shared Sub ReduceProject(record As LayerTableRecord, color As Autodesk.AutoCAD.Colors.Color)
        record.Color = color
    End Sub
End Class

Partial Class PathOptions
    Friend Shared Function ReduceProject(method As Autodesk.AutoCAD.Colors.ColorMethod, index As Short) As Autodesk.AutoCAD.Colors.Color
        Return Autodesk.AutoCAD.Colors.Color.FromColorIndex(method, index)
    End Function
End Class

Partial Class PageContext
    Friend Shared Function ReduceProject() As BlockTableRecord
        Return New BlockTableRecord()
    End Function
End Class

Partial Class NetworkOptions
    Friend Shared Function ReduceProject() As Circle
        Return New Circle()
    End Function
End Class

Partial Class DialogAttribute
    Friend Shared Sub ReduceProject(circle As Circle, radius As Double)
        circle.Radius = radius
    End Sub
End Class

Friend NotInheritable Class BuilderDesigner
    Friend Shared Sub ReduceProject(ByRef scale As Scale3d, x As Double, y As Double, z As Double)
        scale = New Scale3d(x, y, z)
    End Sub
End Class

Friend NotInheritable Class ConnectionLayout
    Friend Shared Sub ReduceProject(reference As BlockReference, scale As Scale3d)
        reference.ScaleFactors = scale
    End Sub
End Class

Partial Class LineHelper
    Friend Shared Function ReduceProject() As AttributeReference
        Return New AttributeReference()
    End Function
End Class

Friend NotInheritable Class AssistantStack
    Friend Shared Function ReduceProject(reference As BlockReference) As Matrix3d
        Return reference.BlockTransform
    End Function
End Class

Partial Class PartitionService
    Friend Shared Sub ReduceProject(attribute As AttributeReference, definition As AttributeDefinition, transform As Matrix3d)
        attribute.SetAttributeFromBlock(definition, transform)
    End Sub
End Class

Partial Class MethodType
    Friend Shared Sub ReduceProject(attribute As AttributeReference, db As Autodesk.AutoCAD.DatabaseServices.Database)
        attribute.AdjustAlignment(db)
    End Sub
End Class

Partial Class PathSettings
    Friend Shared Function ReduceProject(collection As AttributeCollection, attribute As AttributeReference) As ObjectId
        Return collection.AppendAttribute(attribute)
    End Function
End Class

Partial Class MenuItemSite
    Friend Shared Function ReduceProject(a As Point3d, b As Point3d) As Autodesk.AutoCAD.DatabaseServices.Line
        Return New Autodesk.AutoCAD.DatabaseServices.Line(a, b)
    End Function
End Class

Partial Class EmulatorSite
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, mode As TextVerticalMode)
        attribute.VerticalMode = mode
    End Sub
End Class

Friend NotInheritable Class StreamResolver
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, mode As TextHorizontalMode)
        attribute.HorizontalMode = mode
    End Sub
End Class

Partial Class GroupSettings
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, point As Point3d)
        attribute.AlignmentPoint = point
    End Sub
End Class

Friend NotInheritable Class ActivatorHelper
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, rotation As Double)
        attribute.Rotation = rotation
    End Sub
End Class

Partial Class MemoryConverter
    Friend Shared Function ReduceProject(message As String) As PromptAngleOptions
        Return New PromptAngleOptions(message)
    End Function
End Class

Friend NotInheritable Class TreeNodeSettings
    Friend Shared Sub ReduceProject(options As PromptAngleOptions, value As Boolean)
        options.AllowNone = value
    End Sub
End Class

Friend NotInheritable Class WindowDesigner
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, options As PromptAngleOptions) As PromptDoubleResult
        Return editor.GetAngle(options)
    End Function
End Class

Friend NotInheritable Class Aspect
    Friend Shared Function ReduceProject(result As PromptDoubleResult) As Double
        Return result.Value
    End Function
End Class

Partial Class GroupHelper
    Friend Shared Sub ReduceProject(options As PromptPointOptions, value As Boolean)
        options.AllowNone = value
    End Sub
End Class

Partial Class OutlineLoader
    Friend Shared Sub ReduceProject(options As PromptPointOptions, point As Point3d)
        options.BasePoint = point
    End Sub
End Class

Friend NotInheritable Class SolutionSettings
    Friend Shared Sub ReduceProject(options As PromptPointOptions, value As Boolean)
        options.UseBasePoint = value
    End Sub
End Class

Friend NotInheritable Class ToolbarDesigner
    Friend Shared Function ReduceProject(points As Point3dCollection, point As Point3d) As Integer
        Return points.IndexOf(point)
    End Function
End Class

Partial Class DeviceEditor
    Friend Shared Function ReduceProject(points As Point3dCollection) As Integer
        Return points.Count
    End Function
End Class

Partial Class NodeScope
    Friend Shared Sub ReduceProject(pline As Polyline, index As Integer)
        pline.RemoveVertexAt(index)
    End Sub
End Class

Friend NotInheritable Class BookmarkCollection
    Friend Shared Function ReduceProject() As JigPromptPointOptions
        Return New JigPromptPointOptions()
    End Function
End Class

Partial Class MemoryService
    Friend Shared Sub ReduceProject(options As JigPromptOptions, controls As UserInputControls)
        options.UserInputControls = controls
    End Sub
End Class

Partial Class PaneHelper
    Friend Shared Sub ReduceProject(options As JigPromptPointOptions, point As Point3d)
        options.BasePoint = point
    End Sub
End Class

Partial Class OptionsAttribute
    Friend Shared Function ReduceProject(points As Point3dCollection, index As Integer) As Point3d
        Return points(index)
    End Function
End Class

Friend NotInheritable Class ActionType
    Friend Shared Sub ReduceProject(options As JigPromptPointOptions, value As Boolean)
        options.UseBasePoint = value
    End Sub
End Class

Partial Class ProcessDictionary
    Friend Shared Function ReduceProject(prompts As JigPrompts, options As JigPromptPointOptions) As PromptPointResult
        Return prompts.AcquirePoint(options)
    End Function
End Class

Partial Class EmulatorService
    Friend Shared Function ReduceProject(a As Point3d, b As Point3d) As Boolean
        Return a.IsEqualTo(b)
    End Function
End Class

Friend NotInheritable Class ConnectionTable
    Friend Shared Function ReduceProject() As Table
        Return New Table()
    End Function
End Class

Partial Class ProcessLoader
    Friend Shared Sub ReduceProject(table As Table, styleId As ObjectId)
        table.TableStyle = styleId
    End Sub
End Class

Friend NotInheritable Class ClientEditor
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.Tablestyle
    End Function
End Class

Friend NotInheritable Class ActionInvoker
    Friend Shared Sub ReduceProject(table As Table, rows As Integer, columns As Integer)
        table.SetSize(rows, columns)
    End Sub
End Class

Partial Class MenuTable
    Friend Shared Sub ReduceProject(table As Table, value As Boolean)
        table.IsTitleSuppressed = value
    End Sub
End Class

Partial Class MemorySettings
    Friend Shared Sub ReduceProject(table As Table, row As Integer, height As Double)
        table.SetRowHeight(row, height)
    End Sub
End Class

Partial Class MemorySerializer
    Friend Shared Function ReduceProject(table As Table, row As Integer) As Double
        Return table.RowHeight(row)
    End Function
End Class

Friend NotInheritable Class CommandType
    Friend Shared Sub ReduceProject(ByRef range As CellRange, topRow As Integer, leftColumn As Integer, bottomRow As Integer, rightColumn As Integer)
        range = CellRange.Create(Nothing, topRow, leftColumn, bottomRow, rightColumn)
    End Sub
End Class

Friend NotInheritable Class BookmarkQueue
    Friend Shared Sub ReduceProject(table As Table, column As Integer, width As Double)
        table.SetColumnWidth(column, width)
    End Sub
End Class

Friend NotInheritable Class TemplateList
    Friend Shared Sub ReduceProject(table As Table)
        table.GenerateLayout()
    End Sub
End Class

Partial Class DeviceContext
    Friend Shared Function ReduceProject(doc As Autodesk.AutoCAD.ApplicationServices.Document) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return doc.TransactionManager
    End Function
End Class

Friend NotInheritable Class StoreSite
    Friend Shared Function ReduceProject(manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager) As Transaction
        Return manager.StartTransaction()
    End Function
End Class

Partial Class PaneCollection
    Friend Shared Sub ReduceProject(table As Table, row As Integer, column As Integer, alignment As CellAlignment)
        table.SetAlignment(row, column, alignment)
    End Sub
End Class

Friend NotInheritable Class BuilderEditor
    Friend Shared Sub ReduceProject(table As Table, row As Integer, column As Integer, height As Double)
        table.SetTextHeight(row, column, height)
    End Sub
End Class

Friend NotInheritable Class ToolboxConverter
    Friend Shared Sub ReduceProject(table As Table, height As Double)
        table.SetRowHeight(height)
    End Sub
End Class

Friend NotInheritable Class ConnectionToken
    Friend Shared Sub ReduceProject(table As Table, width As Double)
        table.SetColumnWidth(width)
    End Sub
End Class

Friend NotInheritable Class BookmarkInfo
    Friend Shared Sub ReduceProject(entity As Entity, layerId As ObjectId)
        entity.LayerId = layerId
    End Sub
End Class

Partial Class PluginType
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, filter As SelectionFilter) As PromptSelectionResult
        Return editor.GetSelection(filter)
    End Function
End Class

Friend NotInheritable Class SymbolSite
    Friend Shared Function ReduceProject(view As ViewTableRecord) As Point2d
        Return view.CenterPoint
    End Function
End Class

Friend NotInheritable Class DatabaseList
    Friend Shared Function ReduceProject(view As ViewTableRecord) As Double
        Return view.Height
    End Function
End Class

Partial Class PageOptions
    Friend Shared Function ReduceProject(view As ViewTableRecord) As Double
        Return view.Width
    End Function
End Class

Partial Class MenuEditor
    Friend Shared Function ReduceProject(point As Point2d) As Double
        Return point.X
    End Function
End Class

Friend NotInheritable Class ConfigHelper
    Friend Shared Function ReduceProject(point As Point2d) As Double
        Return point.Y
    End Function
End Class

Friend NotInheritable Class TreeNodeTable
    Friend Shared Sub ReduceProject(options As PromptSelectionOptions, value As Boolean)
        options.AllowDuplicates = value
    End Sub
End Class

Friend NotInheritable Class DeploymentInfo
    Friend Shared Sub ReduceProject(options As PromptSelectionOptions, value As Boolean)
        options.AllowSubSelections = value
    End Sub
End Class

Friend NotInheritable Class AspectHelper
    Friend Shared Sub ReduceProject(options As PromptSelectionOptions, value As Boolean)
        options.SingleOnly = value
    End Sub
End Class

Friend NotInheritable Class AspectCollection
    Friend Shared Sub ReduceProject(options As PromptSelectionOptions, value As Boolean)
        options.SelectEverythingInAperture = value
    End Sub
End Class

Partial Class FormDictionary
    Friend Shared Function ReduceProject(draw As Autodesk.AutoCAD.GraphicsInterface.WorldDraw) As Autodesk.AutoCAD.GraphicsInterface.WorldGeometry
        Return draw.Geometry
    End Function
End Class

Partial Class MenuService
    Friend Shared Function ReduceProject(geometry As Autodesk.AutoCAD.GraphicsInterface.WorldGeometry, entity As Object) As Boolean
        Return geometry.Draw(entity)
    End Function
End Class

Partial Class NetworkSet
    Friend Shared Function ReduceProject(editor As Autodesk.AutoCAD.EditorInput.Editor, jig As Jig) As PromptResult
        Return editor.Drag(jig)
    End Function
End Class
