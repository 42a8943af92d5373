' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Class ComponentEventArgs
    Friend Shared Function FreeView(attribute As AttributeReference) As String
        Return attribute.Tag
    End Function
End Class

Partial Class ControlQueue
    Friend Shared Function FreeView(tr As Transaction, id As ObjectId, mode As OpenMode) As DBObject
        Return tr.GetObject(id, mode)
    End Function
End Class

Partial Class DialogType
    Friend Shared Sub FreeView(attribute As AttributeReference, text As String)
        attribute.TextString = text
    End Sub
End Class

Partial Class DriveStream
    Friend Shared Function FreeView(documents As Autodesk.AutoCAD.ApplicationServices.DocumentCollection) As Autodesk.AutoCAD.ApplicationServices.Document
        Return documents.MdiActiveDocument
    End Function
End Class

Partial Class AssistantEventArgs
    Friend Shared Function FreeView() As Autodesk.AutoCAD.ApplicationServices.DocumentCollection
        Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager
    End Function
End Class

Partial Class ImageInvoker
    Friend Shared Function FreeView(doc As Autodesk.AutoCAD.ApplicationServices.Document) As Autodesk.AutoCAD.DatabaseServices.Database
        Return doc.Database
    End Function
End Class

Partial Class NetworkResolver
    Friend Shared Function FreeView(db As Autodesk.AutoCAD.DatabaseServices.Database) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return db.TransactionManager
    End Function
End Class

Partial Class ImageType
    Friend Shared Function FreeView(manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager) As Transaction
        Return manager.StartTransaction()
    End Function
End Class

Partial Class DiskInfo
    Friend Shared Sub FreeView(tr As Transaction)
        tr.Commit()
    End Sub
End Class

Partial Class DialogHelper
    Friend Shared Sub FreeView(tr As Transaction, obj As DBObject, add As Boolean)
        tr.AddNewlyCreatedDBObject(obj, add)
    End Sub
End Class

Partial Class FunctionDesigner
    Friend Shared Sub FreeView(ByRef point As Point3d, x As Double, y As Double, z As Double)
        point = New Point3d(x, y, z)
    End Sub
End Class

Partial Class SymbolStream
    Friend Shared Function FreeView(record As BlockTableRecord, entity As Entity) As ObjectId
        Return record.AppendEntity(entity)
    End Function
End Class

Partial Class DirectoryDesigner
    Friend Shared Function FreeView(attribute As AttributeReference) As String
        Return attribute.TextString
    End Function
End Class

Partial Class ControlStream
    Friend Shared Sub FreeView(attribute As AttributeDefinition, point As Point3d)
        attribute.Position = point
    End Sub
End Class

Partial Class AssistantService
    Friend Shared Sub FreeView(entity As Entity)
        entity.SetDatabaseDefaults()
    End Sub
End Class

Partial Class TextFileToken
    Friend Shared Function FreeView(record As DBObject) As ObjectId
        Return record.ObjectId
    End Function
End Class

Friend NotInheritable Class SymbolSet
    Friend Shared Function FreeView() As List(Of AssemblyScope)
        Return New List(Of AssemblyScope)()
    End Function
End Class

Friend NotInheritable Class AspectService
    Friend Shared Function FreeView() As AttributeDefinition
        Return New AttributeDefinition()
    End Function
End Class

Partial Class PackageOptions
    Friend Shared Sub FreeView(attribute As AttributeDefinition, height As Double)
        attribute.Height = height
    End Sub
End Class

Friend NotInheritable Class BuilderService
    Friend Shared Sub FreeView(attribute As AttributeDefinition, tag As String)
        attribute.Tag = tag
    End Sub
End Class

Partial Class ToolbarProvider
    Friend Shared Sub FreeView(entity As Entity, colorIndex As Integer)
        entity.ColorIndex = colorIndex
    End Sub
End Class

Partial Class ConditionDesigner
    Friend Shared Sub FreeView(entity As Entity, layer As String)
        entity.Layer = layer
    End Sub
End Class

Partial Class ReferenceManager
    Friend Shared Function FreeView() As List(Of ObjectId)
        Return New List(Of ObjectId)()
    End Function
End Class

Partial Class MemoryQueue
    Friend Shared Sub FreeView(attribute As AttributeDefinition, value As Boolean)
        attribute.Invisible = value
    End Sub
End Class

Partial Class ContextDesigner
    Friend Shared Sub FreeView(value As IDisposable)
        value.Dispose()
    End Sub
End Class

Partial Class SelectionScope
    Friend Shared Function FreeView(reference As BlockReference) As AttributeCollection
        Return reference.AttributeCollection
    End Function
End Class

Partial Class BookmarkService
    Friend Shared Function FreeView() As ObjectId
        Return ObjectId.Null
    End Function
End Class

Partial Class GroupStream
    Friend Shared Function FreeView(point As Point3d) As Double
        Return point.X
    End Function
End Class

Partial Class PartitionType
    Friend Shared Function FreeView(point As Point3d) As Double
        Return point.Y
    End Function
End Class

Partial Class FunctionManager
    Friend Shared Function FreeView(point As Point3d) As Double
        Return point.Z
    End Function
End Class

Partial Class PluginManager
    Friend Shared Function FreeView(table As SymbolTable, name As String) As ObjectId
        Return table(name)
    End Function
End Class

Partial Class DriveInvoker
    Friend Shared Sub FreeView(db As Autodesk.AutoCAD.DatabaseServices.Database, layerId As ObjectId)
        db.Clayer = layerId
    End Sub
End Class

Partial Class NodeOptions
    Friend Shared Function FreeView(pline As Polyline) As Boolean
        Return pline.Closed
    End Function
End Class

Partial Class OutlineSite
    Friend Shared Function FreeView(tr As Transaction, id As ObjectId, mode As OpenMode, openErased As Boolean) As DBObject
        Return tr.GetObject(id, mode, openErased)
    End Function
End Class

Friend NotInheritable Class TreeNode
    Friend Shared Function FreeView(obj As DBObject) As Boolean
        Return obj.IsErased
    End Function
End Class

Partial Class ContextQueue
    Friend Shared Sub FreeView(obj As DBObject)
        obj.DowngradeOpen()
    End Sub
End Class

Partial Class StoreCollection
    Friend Shared Function FreeView(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.BlockTableId
    End Function
End Class

Partial Class DiskSerializer
    Friend Shared Function FreeView(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.LayerTableId
    End Function
End Class

Partial Class BookmarkResolver
    Friend Shared Function FreeView(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.CurrentSpaceId
    End Function
End Class

Partial Class DiskSet
    Friend Shared Function FreeView(position As Point3d, blockId As ObjectId) As BlockReference
        Return New BlockReference(position, blockId)
    End Function
End Class

Partial Class MenuItemHelper
    Friend Shared Function FreeView(table As SymbolTable, name As String) As Boolean
        Return table.Has(name)
    End Function
End Class

Partial Class RegistryProvider
    Friend Shared Sub FreeView(buffer As ResultBuffer, value As TypedValue)
        buffer.Add(value)
    End Sub
End Class

Partial Class MenuItemService
    Friend Shared Function FreeView(line As Autodesk.AutoCAD.DatabaseServices.Line) As Point3d
        Return line.StartPoint
    End Function
End Class

Partial Class PathEventArgs
    Friend Shared Function FreeView(point As Point3d, index As Integer) As Double
        Return point(index)
    End Function
End Class

Partial Class DeploymentSite
    Friend Shared Sub FreeView(Of T)(list As List(Of T), item As T)
        list.Add(item)
    End Sub
End Class

Partial Class PageSite
    Friend Shared Function FreeView(buffer As ResultBuffer) As TypedValue()
        Return buffer.AsArray()
    End Function
End Class

Partial Class SymbolList
    Friend Shared Function FreeView() As ResultBuffer
        Return New ResultBuffer()
    End Function
End Class

Partial Class AddinLoader
    Friend Shared Sub FreeView(ByRef value As TypedValue, code As Integer, data As Object)
        value = New TypedValue(code, data)
    End Sub
End Class

Partial Class ClientContext
    Friend Shared Sub FreeView(obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Partial Class DomainResolver
    Friend Shared Sub FreeView(record As SymbolTableRecord, name As String)
        record.Name = name
    End Sub
End Class

Partial Class ComponentScope
    Friend Shared Function FreeView(table As SymbolTable, record As SymbolTableRecord) As ObjectId
        Return table.Add(record)
    End Function
End Class

Partial Class LineLayout
    Friend Shared Function FreeView(record As SymbolTableRecord) As String
        Return record.Name
    End Function
End Class

Friend NotInheritable Class ConditionContext
    Friend Shared Function FreeView(doc As Autodesk.AutoCAD.ApplicationServices.Document) As Autodesk.AutoCAD.EditorInput.Editor
        Return doc.Editor
    End Function
End Class

Partial Class FunctionScope
    Friend Shared Function FreeView(id As ObjectId, mode As OpenMode) As DBObject
        Return id.GetObject(mode)
    End Function
End Class

Partial Class PageDesigner
    Friend Shared Sub FreeView(attribute As AttributeDefinition, scale As Double)
        attribute.LinetypeScale = scale
    End Sub
End Class

Partial Class LineStream
    Friend Shared Function FreeView(reference As BlockReference) As Point3d
        Return reference.Position
    End Function
End Class

Partial Class ResourceProvider
    Friend Shared Function FreeView(attributes As AttributeCollection) As IEnumerator
        Return attributes.GetEnumerator()
    End Function
End Class

Partial Class SymbolProvider
    Friend Shared Sub FreeView(ByRef scale As Scale3d, x As Double, y As Double, z As Double)
        scale = New Scale3d(x, y, z)
    End Sub
End Class

Partial Class DialogList
    Friend Shared Sub FreeView(reference As BlockReference, scale As Scale3d)
        reference.ScaleFactors = scale
    End Sub
End Class

Friend NotInheritable Class Selection
    Friend Shared Function FreeView() As AttributeReference
        Return New AttributeReference()
    End Function
End Class

Partial Class MenuItemFactory
    Friend Shared Function FreeView(reference As BlockReference) As Matrix3d
        Return reference.BlockTransform
    End Function
End Class

Partial Class PartitionManager
    Friend Shared Sub FreeView(attribute As AttributeReference, definition As AttributeDefinition, transform As Matrix3d)
        attribute.SetAttributeFromBlock(definition, transform)
    End Sub
End Class

Partial Class DatabaseSettings
    Friend Shared Sub FreeView(attribute As AttributeReference, db As Autodesk.AutoCAD.DatabaseServices.Database)
        attribute.AdjustAlignment(db)
    End Sub
End Class

Partial Class WindowLayout
    Friend Shared Function FreeView(collection As AttributeCollection, attribute As AttributeReference) As ObjectId
        Return collection.AppendAttribute(attribute)
    End Function
End Class

Partial Class ConnectionEditor
    Friend Shared Function FreeView(tr As Transaction) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return tr.TransactionManager
    End Function
End Class

Friend NotInheritable Class StreamDictionary
    Friend Shared Sub FreeView(manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager)
        manager.QueueForGraphicsFlush()
    End Sub
End Class

Partial Class ActivityEventArgs
    Friend Shared Sub FreeView(attribute As AttributeDefinition, mode As TextVerticalMode)
        attribute.VerticalMode = mode
    End Sub
End Class

Partial Class PathOptions
    Friend Shared Sub FreeView(attribute As AttributeDefinition, mode As TextHorizontalMode)
        attribute.HorizontalMode = mode
    End Sub
End Class

Partial Class BookmarkFactory
    Friend Shared Sub FreeView(attribute As AttributeDefinition, point As Point3d)
        attribute.AlignmentPoint = point
    End Sub
End Class

Partial Class BitmapToken
    Friend Shared Function FreeView(line As Autodesk.AutoCAD.DatabaseServices.Line) As Point3d
        Return line.EndPoint
    End Function
End Class

Partial Class PluginHelper
    Friend Shared Function FreeView(a As ObjectId, b As ObjectId) As Boolean
        Return a <> b
    End Function
End Class

Partial Class StubToken
    Friend Shared Function FreeView(a As ObjectId, b As ObjectId) As Boolean
        Return a = b
    End Function
End Class

Partial Class OutlineStream
    Friend Shared Function FreeView(form As System.Windows.Forms.Form) As EditorUserInteraction
        Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(form)
    End Function
End Class

Partial Class ActivityDesigner
    Friend Shared Function FreeView(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.Clayer
    End Function
End Class

Partial Class MenuManager
    Friend Shared Sub FreeView(record As LayerTableRecord, color As Autodesk.AutoCAD.Colors.Color)
        record.Color = color
    End Sub
End Class

Partial Class DriveQueue
    Friend Shared Function FreeView(method As Autodesk.AutoCAD.Colors.ColorMethod, index As Short) As Autodesk.AutoCAD.Colors.Color
        Return Autodesk.AutoCAD.Colors.Color.FromColorIndex(method, index)
    End Function
End Class

Partial Class ToolboxProvider
    Friend Shared Function FreeView() As BlockTableRecord
        Return New BlockTableRecord()
    End Function
End Class

Partial Class PluginStream
    Friend Shared Function FreeView(a As Point3d, b As Point3d) As Autodesk.AutoCAD.DatabaseServices.Line
        Return New Autodesk.AutoCAD.DatabaseServices.Line(a, b)
    End Function
End Class

Partial Class DockingPaneSerializer
    Friend Shared Sub FreeView(attribute As AttributeDefinition, rotation As Double)
        attribute.Rotation = rotation
    End Sub
End Class

Partial Class NetworkConverter
    Friend Shared Function FreeView(group As Group) As ObjectId()
        Return group.GetAllEntityIds()
    End Function
End Class

Partial Class XmlFileStream
    Friend Shared Function FreeView(entity As Entity) As Extents3d
        Return entity.GeometricExtents
    End Function
End Class

Partial Class DirectoryProvider
    Friend Shared Sub FreeView(ByRef point As Point2d, x As Double, y As Double)
        point = New Point2d(x, y)
    End Sub
End Class

Partial Class MenuTable
    Friend Shared Sub FreeView(pline As Polyline, index As Integer, point As Point2d, bulge As Double, startWidth As Double, endWidth As Double)
        pline.AddVertexAt(index, point, bulge, startWidth, endWidth)
    End Sub
End Class

Friend NotInheritable Class ComponentProvider
    Friend Shared Sub FreeView(obj As DBObject, buffer As ResultBuffer)
        obj.XData = buffer
    End Sub
End Class

Partial Class ViewOptions
    Friend Shared Function FreeView(db As Autodesk.AutoCAD.DatabaseServices.Database) As ObjectId
        Return db.RegAppTableId
    End Function
End Class

Partial Class DriveDictionary
    Friend Shared Function FreeView() As RegAppTableRecord
        Return New RegAppTableRecord()
    End Function
End Class
