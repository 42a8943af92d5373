' Proxies the files call on their obfuscated names: each one line over the host member its call sites imply.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Friend Class TreeNodeResolver
    Friend Shared Function NavigateReference(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return tr.GetObject(id, mode)
    End Function
End Class

Partial Class MenuType
    Friend Shared Sub NavigateCondition(ByVal text As DBText, ByVal mode As TextVerticalMode)
        text.VerticalMode = mode
    End Sub
End Class

Partial Friend Class DriveInvoker
    Friend Shared Function NavigateReference(ByVal attribute As AttributeReference) As String
        Return attribute.Tag
    End Function
    Friend Shared Function NavigateReference(ByVal attribute As AttributeDefinition) As String
        Return attribute.Tag
    End Function
End Class

Partial Friend Class DomainType
    Friend Shared Function NavigateCondition(ByVal attribute As AttributeReference) As String
        Return attribute.Tag
    End Function
    Friend Shared Function NavigateCondition(ByVal attribute As AttributeDefinition) As String
        Return attribute.Tag
    End Function
End Class

Partial Friend Class DockingPaneList
    Friend Shared Sub NavigateReference(ByVal attribute As DBText, ByVal text As String)
        attribute.TextString = text
    End Sub
End Class

Partial Friend Class AspectSet
    Friend Shared Function NavigateReference(ByVal tm As Teigha.DatabaseServices.TransactionManager) As Transaction
        Return tm.StartTransaction()
    End Function
End Class

Partial Friend Class Component
    Friend Shared Function NavigateReference(ByVal db As Teigha.DatabaseServices.Database) As Teigha.DatabaseServices.TransactionManager
        Return db.TransactionManager
    End Function
End Class

Partial Friend Class MenuInfo
    Friend Shared Function NavigateReference() As DocumentCollection
        Return Application.DocumentManager
    End Function
End Class

Partial Class FileService
    Friend Shared Function NavigateReference(ByVal documents As DocumentCollection) As Document
        Return documents.MdiActiveDocument
    End Function
End Class

Partial Friend Class ToolboxQueue
    Friend Shared Function NavigateReference(ByVal doc As Document) As Teigha.DatabaseServices.Database
        Return doc.Database
    End Function
End Class

Partial Friend Class RegistryEventArgs
    Friend Shared Sub DeleteStub(ByVal name As String, ByVal value As Object)
        Application.SetSystemVariable(name, value)
    End Sub
End Class

Partial Friend Class ResourceEventArgs
    Friend Shared Sub NavigateReference(ByVal tr As Transaction)
        tr.Commit()
    End Sub
End Class

Partial Friend Class TextFileQueue
    Friend Shared Function NavigateCondition(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return tr.GetObject(id, mode)
    End Function
End Class

Partial Friend Class MenuItemEventArgs
    Friend Shared Function NavigateCondition() As ObjectId
        Return ObjectId.Null
    End Function
End Class

Partial Friend Class Server
    Friend Shared Function NavigateCondition(ByVal line As Line) As Point3d
        Return line.StartPoint
    End Function
End Class

Partial Class LineFactory
    Friend Shared Function NavigateCondition(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Partial Friend Class DirectoryToken
    Friend Shared Sub NavigateCondition(ByVal attribute As DBText, ByVal text As String)
        attribute.TextString = text
    End Sub
    Friend Shared Function NavigateReference(ByVal group As Teigha.DatabaseServices.Group) As ObjectId()
        Return group.GetAllEntityIds()
    End Function
End Class

Partial Friend Class ProjectLayout
    Friend Shared Function NavigateReference(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Partial Friend Class PluginEventArgs
    Friend Shared Function NavigateCondition(ByVal tm As Teigha.DatabaseServices.TransactionManager) As Transaction
        Return tm.StartTransaction()
    End Function
End Class

Partial Friend Class FunctionAttribute
    Friend Shared Sub NavigateReference(ByRef point As Point3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        point = New Point3d(x, y, z)
    End Sub
    Friend Shared Sub NavigateCondition(ByRef point As Multicad.Geometry.Point3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        point = New Multicad.Geometry.Point3d(x, y, z)
    End Sub
End Class

Partial Class DeploymentEventArgs
    Friend Shared Sub NavigateCondition(ByRef point As Point3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        point = New Point3d(x, y, z)
    End Sub
End Class

Partial Friend Class DomainStack
    Friend Shared Sub NavigateReference(ByVal tr As Transaction, ByVal obj As DBObject, ByVal add As Boolean)
        tr.AddNewlyCreatedDBObject(obj, add)
    End Sub
End Class

Partial Friend Class BuilderSettings
    Friend Shared Sub NavigateCondition(ByVal tr As Transaction, ByVal obj As DBObject, ByVal add As Boolean)
        tr.AddNewlyCreatedDBObject(obj, add)
    End Sub
End Class

Partial Friend Class DatabaseResolver
    Friend Shared Sub NavigateCondition(ByVal obj As DBObject)
        obj.Erase()
    End Sub
End Class

Partial Friend Class MemoryCollection
    Friend Shared Function NavigateCondition(ByVal left As ObjectId, ByVal right As ObjectId) As Boolean
        Return left <> right
    End Function
End Class

Partial Friend Class SelectionEventArgs
    Friend Shared Function NavigateReference(ByVal attribute As DBText) As String
        Return attribute.TextString
    End Function
End Class

Partial Friend Class StoreTable
    Friend Shared Function NavigateReference() As List(Of ObjectId)
        Return New List(Of ObjectId)()
    End Function
End Class

Partial Friend Class ProcessAttribute
    Friend Shared Function NavigateCondition(ByVal db As Teigha.DatabaseServices.Database) As Teigha.DatabaseServices.TransactionManager
        Return db.TransactionManager
    End Function
End Class

Partial Friend Class XmlFileCollection
    Friend Shared Function NavigateCondition(ByVal documents As DocumentCollection) As Document
        Return documents.MdiActiveDocument
    End Function
End Class

Partial Friend Class BitmapLoader
    Friend Shared Function NavigateCondition() As DocumentCollection
        Return Application.DocumentManager
    End Function
    Friend Shared Function NavigateReference() As Dictionary(Of String, List(Of ObjectId))
        Return New Dictionary(Of String, List(Of ObjectId))()
    End Function
End Class

Partial Class PartitionScope
    Friend Shared Function NavigateCondition(ByVal doc As Document) As Teigha.DatabaseServices.Database
        Return doc.Database
    End Function
End Class

Partial Friend Class ServerType
    Friend Shared Function NavigateReference(ByVal owner As BlockTableRecord, ByVal entity As Entity) As ObjectId
        Return owner.AppendEntity(entity)
    End Function
End Class

Partial Class PaneHelper
    Friend Shared Function NavigateCondition(ByVal owner As BlockTableRecord, ByVal entity As Entity) As ObjectId
        Return owner.AppendEntity(entity)
    End Function
End Class

Partial Class DomainResolver
    Friend Shared Function NavigateReference(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Partial Friend Class DriveSerializer
    Friend Shared Sub NavigateCondition(ByVal tr As Transaction)
        tr.Commit()
    End Sub
End Class

Partial Friend Class DockingPaneService
    Friend Shared Sub NavigateReference(ByVal attribute As AttributeDefinition, ByVal position As Point3d)
        attribute.Position = position
    End Sub
End Class

Partial Friend Class DockingPaneSerializer
    Friend Shared Sub NavigateCondition(ByVal attribute As AttributeDefinition, ByVal position As Point3d)
        attribute.Position = position
    End Sub
End Class

Partial Friend Class ImageScope
    Friend Shared Function NavigateReference(ByVal point As Point3d) As Double
        Return point.Y
    End Function
End Class

Partial Friend Class ControlHelper
    Friend Shared Function NavigateReference(ByVal point As Point3d) As Double
        Return point.X
    End Function
End Class

Partial Friend Class DomainSettings
    Friend Shared Function NavigateReference(ByVal point As Point3d) As Double
        Return point.Z
    End Function
End Class

Partial Friend Class NodeLayout
    Friend Shared Function NavigateCondition(ByVal attribute As DBText) As String
        Return attribute.TextString
    End Function
End Class

Partial Friend Class SelectionOptions
    Friend Shared Sub NavigateCondition(ByRef scale As Scale3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        scale = New Scale3d(x, y, z)
    End Sub
End Class

Partial Class ClientList
    Friend Shared Function NavigateReference(ByVal circle As Circle) As Point3d
        Return circle.Center
    End Function
End Class

Partial Friend Class EmulatorEditor
    Friend Shared Function NavigateReference() As ObjectId
        Return ObjectId.Null
    End Function
End Class

Partial Class MenuItemOptions
    Friend Shared Function NavigateCondition() As List(Of ObjectId)
        Return New List(Of ObjectId)()
    End Function
End Class

Partial Friend Class PathDesigner
    Friend Shared Function NavigateCondition(ByVal obj As DBObject) As ObjectId
        Return obj.ObjectId
    End Function
End Class

Partial Friend Class DirectoryAttribute
    Friend Shared Sub NavigateReference(ByVal entity As Entity)
        entity.SetDatabaseDefaults()
    End Sub
End Class

Partial Friend Class PackageProvider
    Friend Shared Function NavigateReference(ByVal obj As DBObject) As ObjectId
        Return obj.ObjectId
    End Function
    Friend Shared Function DeleteStub(ByVal name As String) As Object
        Return Application.GetSystemVariable(name)
    End Function
End Class

Partial Friend Class ToolbarInfo
    Friend Shared Function NavigateReference(ByVal reference As BlockReference) As AttributeCollection
        Return reference.AttributeCollection
    End Function
End Class

Partial Module BuilderContext
    Friend Sub ShowMessage(ByVal text As String)
        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(text)
    End Sub
End Module

Partial Friend Class AssemblyService
    Friend Shared Sub NavigateCondition(ByVal jig As Multicad.DatabaseServices.InputJig, ByVal id As Multicad.McObjectId)
        jig.ExcludeObject(id)
    End Sub
End Class

Partial Friend Class FunctionEventArgs
    Friend Shared Function NavigateReference(ByVal ex As Exception) As String
        Return ex.Message
    End Function
End Class

Partial Friend Class ToolbarSet
    Friend Shared Function DeleteStub(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return tr.GetObject(id, mode)
    End Function
End Class

Partial Friend Class DirectoryLayout
    Friend Shared Function NavigateCondition(ByVal vector As Vector3d) As Matrix3d
        Return Matrix3d.Displacement(vector)
    End Function
End Class

Partial Friend Class DeploymentService
    Friend Shared Sub NavigateCondition(ByVal circle As Circle, ByVal center As Point3d)
        circle.Center = center
    End Sub
End Class

Partial Friend Class DatabaseSet
    Friend Shared Sub NavigateCondition(ByVal text As DBText, ByVal mode As TextHorizontalMode)
        text.HorizontalMode = mode
    End Sub
End Class

Partial Friend Class DirectoryScope
    Friend Shared Function NavigateCondition(ByVal item As SelectedObject) As ObjectId
        Return item.ObjectId
    End Function
End Class

Partial Friend Class Path
    Friend Shared Function DeleteStub(ByVal owner As BlockTableRecord, ByVal entity As Entity) As ObjectId
        Return owner.AppendEntity(entity)
    End Function
End Class

Partial Friend Class ActivityResolver
    Friend Shared Function DeleteStub(ByVal line As Line) As Point3d
        Return line.EndPoint
    End Function
End Class

Partial Friend Class AssemblyFactory
    Friend Shared Function NavigateCondition(ByVal point As Point3d, ByVal index As Integer) As Double
        Return point(index)
    End Function
End Class

Partial Friend Class LineProvider
    Friend Shared Function NavigateCondition(ByVal id As ObjectId) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(id)
    End Function
End Class

Partial Friend Class DeploymentOptions
    Friend Shared Sub NavigateReference(ByVal buffer As ResultBuffer, ByVal value As TypedValue)
        buffer.Add(value)
    End Sub
End Class

Partial Friend Class ActivityLayout
    Friend Shared Function NavigateReference(ByVal buffer As ResultBuffer) As TypedValue()
        Return buffer.AsArray()
    End Function
    Friend Shared Function DeleteStub() As Polyline
        Return New Polyline()
    End Function
End Class

Partial Friend Class DialogStream
    Friend Shared Function NavigateCondition(ByVal entity As Multicad.DatabaseServices.McEntity) As Boolean
        Return entity.Update()
    End Function
End Class

Partial Friend Class FormSerializer
    Friend Shared Sub NavigateCondition()
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class

Partial Friend Class ResourceSettings
    Friend Shared Sub NavigateCondition(ByVal obj As DBObject)
        obj.DowngradeOpen()
    End Sub
End Class

Partial Friend Class GroupResolver
    Friend Shared Sub NavigateCondition(ByVal text As DBText, ByVal scale As Double)
        text.LinetypeScale = scale
    End Sub
End Class

Partial Friend Class PackageResolver
    Friend Shared Function NavigateCondition(ByVal e As Multicad.DatabaseServices.InputEventArgs) As Multicad.Geometry.Point3d
        Return e.Point
    End Function
End Class

Partial Friend Class DeploymentAttribute
    Friend Shared Function NavigateReference(ByVal doc As Document) As Editor
        Return doc.Editor
    End Function
End Class

Partial Friend Class ResourceLoader
    Friend Shared Sub NavigateReference(ByVal ex As Exception)
        ProjectData.SetProjectError(ex)
    End Sub
End Class

Partial Friend Class AssistantScope
    Friend Shared Sub NavigateReference(ByRef value As TypedValue, ByVal code As Integer, ByVal data As Object)
        value = New TypedValue(code, data)
    End Sub
End Class

Partial Friend Class DockingPaneOptions
    Friend Shared Function NavigateReference(ByVal values As TypedValue()) As SelectionFilter
        Return New SelectionFilter(values)
    End Function
End Class

Partial Friend Class SolutionTable
    Friend Shared Function NavigateReference() As PromptSelectionOptions
        Return New PromptSelectionOptions()
    End Function
End Class

Partial Friend Class LineOptions
    Friend Shared Sub NavigateReference(ByVal options As PromptSelectionOptions, ByVal message As String)
        options.MessageForAdding = message
    End Sub
    Friend Shared Function NavigateCondition(ByVal target As Point3d, ByVal origin As Point3d) As Vector3d
        Return origin.GetVectorTo(target)
    End Function
End Class

Partial Friend Class ConditionManager
    Friend Shared Function NavigateReference(ByVal ed As Editor, ByVal options As PromptSelectionOptions, ByVal filter As SelectionFilter) As PromptSelectionResult
        Return ed.GetSelection(options, filter)
    End Function
End Class

Partial Friend Class ResourceLayout
    Friend Shared Function NavigateReference(ByVal result As PromptSelectionResult) As PromptStatus
        Return result.Status
    End Function
End Class

Partial Friend Class OutlineResolver
    Friend Shared Function NavigateReference(ByVal item As SelectedObject) As ObjectId
        Return item.ObjectId
    End Function
End Class

Partial Friend Class ProjectLoader
    Friend Shared Sub NavigateCondition(ByVal tm As Teigha.DatabaseServices.TransactionManager)
        tm.QueueForGraphicsFlush()
    End Sub
End Class

Partial Friend Class IconEditor
    Friend Shared Function NavigateReference(ByVal line As Polyline) As Boolean
        Return line.Closed
    End Function
End Class

Partial Friend Class FunctionProvider
    Friend Shared Sub NavigateReference(ByVal obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Partial Friend Class DialogEditor
    Friend Shared Sub NavigateReference(ByRef point As Point3d, ByVal coordinates As Double())
        point = New Point3d(coordinates)
    End Sub
End Class

Partial Friend Class AspectEditor
    Friend Shared Sub NavigateReference(ByVal circle As Circle, ByVal center As Point3d)
        circle.Center = center
    End Sub
End Class

Partial Friend Class DiskDesigner
    Friend Shared Sub NavigateReference(ByVal line As Line, ByVal point As Point3d)
        line.StartPoint = point
    End Sub
End Class

Partial Friend Class EditorConverter
    Friend Shared Sub NavigateReference(ByVal line As Line, ByVal point As Point3d)
        line.EndPoint = point
    End Sub
End Class

Partial Friend Class AspectLayout
    Friend Shared Sub NavigateReference(ByRef point As Point2d, ByVal x As Double, ByVal y As Double)
        point = New Point2d(x, y)
    End Sub
End Class

Partial Friend Class MenuItemStack
    Friend Shared Sub NavigateReference(ByVal line As Polyline, ByVal index As Integer, ByVal point As Point2d)
        line.SetPointAt(index, point)
    End Sub
End Class

Partial Friend Class BuilderService
    Friend Shared Sub NavigateCondition(ByVal text As DBText, ByVal height As Double)
        text.Height = height
    End Sub
End Class

Partial Friend Class PageStack
    Friend Shared Sub NavigateReference(ByRef point As Point2d, ByVal coordinates As Double())
        point = New Point2d(coordinates)
    End Sub
End Class

Partial Friend Class TemplateContext
    Friend Shared Sub NavigateReference(ByVal line As Polyline, ByVal index As Integer, ByVal point As Point2d, ByVal bulge As Double, ByVal startWidth As Double, ByVal endWidth As Double)
        line.AddVertexAt(index, point, bulge, startWidth, endWidth)
    End Sub
End Class

Partial Class ReferenceSet
    Friend Shared Sub NavigateReference(ByVal tr As Transaction)
        tr.Abort()
    End Sub
End Class

Partial Friend Class ConfigOptions
    Friend Shared Function NavigateReference(ByVal entity As Entity) As Extents3d
        Return entity.GeometricExtents
    End Function
    Friend Shared Function NavigateCondition(ByVal entity As Entity) As String
        Return entity.Layer
    End Function
End Class

Partial Friend Class ToolboxInvoker
    Friend Shared Function NavigateReference(ByVal extents As Extents3d) As Point3d
        Return extents.MinPoint
    End Function
End Class

Partial Friend Class PluginToken
    Friend Shared Function NavigateReference(ByVal extents As Extents3d) As Point3d
        Return extents.MaxPoint
    End Function
End Class

Partial Friend Class NetworkCollection
    Friend Shared Function NavigateReference(ByVal point As Point3d, ByVal index As Integer) As Double
        Return point(index)
    End Function
    Friend Shared Function NavigateCondition() As AttributeReference
        Return New AttributeReference()
    End Function
End Class

Partial Class MenuItemInfo
    Friend Shared Function NavigateReference() As MText
        Return New MText()
    End Function
End Class

Partial Class SymbolManager
    Friend Shared Sub NavigateReference(ByVal text As MText, ByVal location As Point3d)
        text.Location = location
    End Sub
End Class

Partial Friend Class NetworkLayout
    Friend Shared Sub NavigateReference(ByVal text As MText, ByVal height As Double)
        text.TextHeight = height
    End Sub
End Class

Partial Friend Class StubProvider
    Friend Shared Sub NavigateReference(ByVal text As MText, ByVal contents As String)
        text.Contents = contents
    End Sub
End Class

Partial Friend Class FileStream
    Friend Shared Sub NavigateReference(ByVal text As MText, ByVal value As Boolean)
        text.BackgroundFill = value
    End Sub
End Class

Partial Friend Class BookmarkInvoker
    Friend Shared Sub NavigateReference(ByVal text As MText, ByVal width As Double)
        text.Width = width
    End Sub
End Class

Partial Friend Class ConnectionProvider
    Friend Shared Sub NavigateReference(ByVal entity As Entity, ByVal layer As String)
        entity.Layer = layer
    End Sub
End Class

Partial Friend Class ProcessFactory
    Friend Shared Sub NavigateReference(ByVal text As MText, ByVal attachment As AttachmentPoint)
        text.Attachment = attachment
    End Sub
End Class

Partial Friend Class DeviceCollection
    Friend Shared Function NavigateReference(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.BlockTableId
    End Function
End Class

Partial Friend Class AspectResolver
    Friend Shared Function NavigateReference(ByVal table As SymbolTable, ByVal name As String) As ObjectId
        Return table(name)
    End Function
End Class

Partial Friend Class ServerContext
    Friend Shared Function NavigateReference(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.Clayer
    End Function
End Class

Partial Friend Class DialogLayout
    Friend Shared Function DeleteStub(ByVal obj As DBObject) As ObjectId
        Return obj.ObjectId
    End Function
End Class

Partial Friend Class ProjectSite
    Friend Shared Function NavigateReference(ByVal reference As BlockReference) As Point3d
        Return reference.Position
    End Function
End Class

Partial Friend Class SolutionFactory
    Friend Shared Function NavigateReference(ByVal left As ObjectId, ByVal right As ObjectId) As Boolean
        Return left = right
    End Function
End Class

Partial Friend Class FileHelper
    Friend Shared Function NavigateReference(ByVal target As Point3d, ByVal origin As Point3d) As Vector3d
        Return origin.GetVectorTo(target)
    End Function
    Friend Shared Function NavigateCondition(ByVal point As Point3d) As Double
        Return point.Y
    End Function
End Class

Partial Friend Class PathEditor
    Friend Shared Function NavigateReference(ByVal vector As Vector3d) As Matrix3d
        Return Matrix3d.Displacement(vector)
    End Function
End Class

Partial Friend Class MenuService
    Friend Shared Sub NavigateReference(ByVal entity As Entity, ByVal transform As Matrix3d)
        entity.TransformBy(transform)
    End Sub
End Class

Partial Friend Class PathDictionary
    Friend Shared Function NavigateCondition(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder, ByVal points As Multicad.Geometry.Point3d(), ByVal width As Double) As Boolean
        Return draw.DrawPolyline(points, width)
    End Function
End Class

Partial Friend Class StubDictionary
    Friend Shared Function NavigateCondition(ByVal entity As Multicad.DatabaseServices.McEntity) As Boolean
        Return entity.Update()
    End Function
End Class

Partial Friend Class DockingPaneManager
    Friend Shared Sub NavigateCondition(ByVal entity As Entity, ByVal layer As String)
        entity.Layer = layer
    End Sub
End Class

Partial Class ToolbarToken
    Friend Shared Sub NavigateCondition(ByVal entity As Entity, ByVal colorIndex As Integer)
        entity.ColorIndex = colorIndex
    End Sub
End Class

Partial Class ActivatorFactory
    Friend Shared Function NavigateCondition(ByVal reference As BlockReference) As AttributeCollection
        Return reference.AttributeCollection
    End Function
End Class

Partial Class DriveLayout
    Friend Shared Function NavigateCondition(ByVal point As Point3d) As Double
        Return point.X
    End Function
    Friend Shared Function StartUserInteraction(ByVal form As System.Windows.Forms.Form) As EditorUserInteraction
        Return HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(CType(form, System.Windows.Forms.Control))
    End Function
End Class

Partial Friend Class ToolbarLoader
    Friend Shared Function NavigateCondition(ByVal line As Polyline) As Boolean
        Return line.Closed
    End Function
End Class

Partial Friend Class DeploymentDesigner
    Friend Shared Function NavigateReference(ByVal rows As Multicad.Symbols.Tables.McTable.RowsCollection, ByVal index As Integer) As Multicad.Symbols.Tables.McTable.Row
        Return rows(index)
    End Function
End Class

Partial Class FormSettings
    Friend Shared Function NavigateCondition(ByVal table As SymbolTable, ByVal name As String) As ObjectId
        Return table(name)
    End Function
End Class

Partial Friend Class PcitureProvider
    Friend Shared Function NavigateCondition(ByVal left As ObjectId, ByVal right As ObjectId) As Boolean
        Return left <> right
    End Function
End Class

Partial Friend Class PaneTable
    Friend Shared Function DeleteStub(ByVal line As Line) As Point3d
        Return line.StartPoint
    End Function
End Class

Partial Friend Class DeviceScope
    Friend Shared Function NavigateCondition(ByVal doc As Document) As Editor
        Return doc.Editor
    End Function
End Class

Partial Friend Class ControlManager
    Friend Shared Function NavigateCondition(ByVal ed As Editor, ByVal filter As SelectionFilter) As PromptSelectionResult
        Return ed.SelectAll(filter)
    End Function
End Class

Partial Friend Class NodeManager
    Friend Shared Function NavigateCondition(ByVal reference As BlockReference) As Point3d
        Return reference.Position
    End Function
End Class

Partial Class DockingPaneSet
    Friend Shared Function NavigateCondition(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.BlockTableId
    End Function
End Class

Partial Friend Class BuilderHelper
    Friend Shared Function NavigateReference() As ResultBuffer
        Return New ResultBuffer()
    End Function
End Class

Partial Class AssemblyStack
    Friend Shared Function NavigateCondition(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode, ByVal openErased As Boolean) As DBObject
        Return tr.GetObject(id, mode, openErased)
    End Function
End Class

Partial Friend Class StoreToken
    Friend Shared Function NavigateCondition(ByVal obj As DBObject) As Boolean
        Return obj.IsErased
    End Function
End Class

Partial Class PathType
    Friend Shared Sub NavigateCondition(ByRef value As TypedValue, ByVal code As Integer, ByVal data As Object)
        value = New TypedValue(code, data)
    End Sub
End Class

Partial Class FormLayout
    Friend Shared Function NavigateCondition(ByVal values As TypedValue()) As SelectionFilter
        Return New SelectionFilter(values)
    End Function
End Class

Partial Friend Class ActionSet
    Friend Shared Function NavigateCondition(ByVal result As PromptSelectionResult) As PromptStatus
        Return result.Status
    End Function
End Class

Partial Friend Class ToolboxStack
    Friend Shared Function NavigateCondition(ByVal group As Teigha.DatabaseServices.Group, ByVal entity As Entity) As Boolean
        Return group.Has(entity)
    End Function
End Class

Partial Friend Class ImageInfo
    Friend Shared Sub NavigateCondition(ByVal group As Teigha.DatabaseServices.Group, ByVal id As ObjectId)
        group.Append(id)
    End Sub
    Friend Shared Sub NavigateReference(ByVal entity As Multicad.DatabaseServices.McEntity, ByVal layer As String)
        entity.Layer = layer
    End Sub
End Class

Partial Friend Class SymbolLayout
    Friend Shared Sub NavigateCondition(ByVal obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Partial Class XmlFileDictionary
    Friend Shared Function NavigateCondition(ByVal record As BlockTableRecord) As ObjectId
        Return record.DrawOrderTableId
    End Function
End Class

Partial Class ComponentLayout
    Friend Shared Sub NavigateCondition(ByVal table As DrawOrderTable, ByVal ids As ObjectIdCollection)
        table.MoveToTop(ids)
    End Sub
End Class

Partial Friend Class PaneSite
    Friend Shared Function NavigateCondition(ByVal ids As ObjectId()) As ObjectIdCollection
        Return New ObjectIdCollection(ids)
    End Function
    Friend Shared Function NavigateReference(ByVal table As Multicad.Symbols.Tables.McTable) As Multicad.Symbols.Tables.McTable.ColumnsCollection
        Return table.Columns
    End Function
End Class

Partial Friend Class DirectoryManager
    Friend Shared Function NavigateReference() As AttributeDefinition
        Return New AttributeDefinition()
    End Function
End Class

Partial Friend Class ServerLoader
    Friend Shared Function NavigateCondition(ByVal entity As Entity) As Extents3d
        Return entity.GeometricExtents
    End Function
End Class

Partial Friend Class BitmapDesigner
    Friend Shared Function NavigateCondition(ByVal extents As Extents3d) As Point3d
        Return extents.MinPoint
    End Function
End Class

Partial Friend Class ProjectTable
    Friend Shared Function NavigateCondition(ByVal extents As Extents3d) As Point3d
        Return extents.MaxPoint
    End Function
End Class

Partial Friend Class ClientService
    Friend Shared Sub NavigateCondition(ByVal obj As DBObject)
        obj.UpgradeOpen()
    End Sub
    Friend Shared Sub NavigateReference(ByVal record As SymbolTableRecord, ByVal name As String)
        record.Name = name
    End Sub
End Class

Partial Friend Class ToolbarList
    Friend Shared Function NavigateCondition(ByVal result As PromptPointResult) As PromptStatus
        Return result.Status
    End Function
    Friend Shared Function NavigateReference(ByVal doc As Multicad.DatabaseServices.McDocument) As Multicad.AplicationServices.NativeView
        Return doc.ActiveView
    End Function
End Class

Partial Friend Class FunctionDesigner
    Friend Shared Function NavigateCondition(ByVal result As PromptPointResult) As Point3d
        Return result.Value
    End Function
End Class

Partial Friend Class VectorEditor
    Friend Shared Sub NavigateCondition(ByRef point As Point2d, ByVal x As Double, ByVal y As Double)
        point = New Point2d(x, y)
    End Sub
End Class

Partial Class NodeResolver
    Friend Shared Sub NavigateCondition(ByVal line As Polyline, ByVal index As Integer, ByVal point As Point2d)
        line.SetPointAt(index, point)
    End Sub
End Class

Partial Friend Class ReferenceAttribute
    Friend Shared Function NavigateCondition(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.GroupDictionaryId
    End Function
End Class

Partial Class OutlineLayout
    Friend Shared Function NavigateCondition(ByVal dictionary As DBDictionary, ByVal name As String) As Boolean
        Return dictionary.Contains(name)
    End Function
End Class

Partial Class BookmarkSerializer
    Friend Shared Function NavigateCondition(ByVal dictionary As DBDictionary, ByVal name As String) As ObjectId
        Return dictionary.GetAt(name)
    End Function
End Class

Partial Friend Class RegistryFactory
    Friend Shared Function NavigateCondition(ByVal group As Teigha.DatabaseServices.Group) As ObjectId()
        Return group.GetAllEntityIds()
    End Function
End Class

Partial Friend Class RegistryLayout
    Friend Shared Function NavigateCondition(ByVal line As Line) As Point3d
        Return line.EndPoint
    End Function
End Class

Partial Class AssemblyInfo
    Friend Shared Sub NavigateCondition(ByVal ed As Editor)
        ed.Regen()
    End Sub
End Class

Partial Friend Class RegistrySettings
    Friend Shared Function NavigateReference(ByVal dictionary As DBDictionary, ByVal name As String) As ObjectId
        Return dictionary.GetAt(name)
    End Function
End Class

Partial Friend Class GroupList
    Friend Shared Sub NavigateReference(ByVal text As DBText, ByVal point As Point3d)
        text.AlignmentPoint = point
    End Sub
End Class

Partial Class SelectionTable
    Friend Shared Function NavigateCondition() As Point3dCollection
        Return New Point3dCollection()
    End Function
End Class

Partial Friend Class NetworkQueue
    Friend Shared Function NavigateReference(ByVal columns As Multicad.Symbols.Tables.McTable.ColumnsCollection, ByVal index As Integer, ByVal count As Integer) As Boolean
        Return columns.AddRange(index, count)
    End Function
End Class

Partial Friend Class TemplateScope
    Friend Shared Sub NavigateReference(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.AllowDuplicates = value
    End Sub
End Class

Partial Friend Class View
    Friend Shared Function NavigateReference(ByVal result As Multicad.DatabaseServices.InputResult) As Multicad.DatabaseServices.InputResult.ResultCode
        Return result.Result
    End Function
End Class

Partial Friend Class OutlineQueue
    Friend Shared Sub NavigateCondition(ByVal ex As Exception)
        ProjectData.SetProjectError(ex)
    End Sub
End Class

Partial Class CadUtils
    Friend Shared Function RegisterEventHandler(ByVal form As System.Windows.Forms.Control) As EditorUserInteraction
        Return Application.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(form)
    End Function
End Class

Partial Friend Class TreeNodeScope
    Friend Shared Function NavigateReference(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode, ByVal openErased As Boolean) As DBObject
        Return tr.GetObject(id, mode, openErased)
    End Function
End Class

Partial Class MethodInvoker
    Friend Shared Function NavigateReference(ByVal obj As DBObject) As Boolean
        Return obj.IsErased
    End Function
End Class

Partial Friend Class BitmapManager
    Friend Shared Sub NavigateReference(ByVal obj As DBObject, ByVal data As ResultBuffer)
        obj.XData = data
    End Sub
End Class

Partial Friend Class AssistantHelper
    Friend Shared Function NavigateReference(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.RegAppTableId
    End Function
End Class

Partial Friend Class ActivitySite
    Friend Shared Function NavigateReference(ByVal table As SymbolTable, ByVal name As String) As Boolean
        Return table.Has(name)
    End Function
End Class

Partial Friend Class PackageStream
    Friend Shared Function NavigateReference() As RegAppTableRecord
        Return New RegAppTableRecord()
    End Function
    Friend Shared Sub NavigateCondition(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder, ByVal width As Integer)
        draw.LineWidth = width
    End Sub
End Class

Partial Friend Class WindowContext
    Friend Shared Function NavigateReference(ByVal table As SymbolTable, ByVal record As SymbolTableRecord) As ObjectId
        Return table.Add(record)
    End Function
End Class

Partial Friend Class DeviceEventArgs
    Friend Shared Function NavigateCondition(ByVal ex As Exception) As String
        Return ex.Message
    End Function
End Class

Partial Friend Class ReferenceTable
    Friend Shared Function NavigateReference(ByVal dictionary As DBDictionary, ByVal name As String) As Boolean
        Return dictionary.Contains(name)
    End Function
End Class

Partial Class BookmarkManager
    Friend Shared Function NavigateReference(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.NamedObjectsDictionaryId
    End Function
End Class

Partial Friend Class DiskQueue
    Friend Shared Function NavigateReference(ByVal dictionary As DBDictionary, ByVal name As String, ByVal value As DBObject) As ObjectId
        Return dictionary.SetAt(name, value)
    End Function
End Class

Partial Friend Class WindowOptions
    Friend Shared Function NavigateReference() As DBDictionary
        Return New DBDictionary()
    End Function
End Class

Partial Friend Class ConnectionEditor
    Friend Shared Function NavigateReference(ByVal record As Xrecord) As ResultBuffer
        Return record.Data
    End Function
End Class

Partial Friend Class AssemblyQueue
    Friend Shared Function NavigateReference() As Xrecord
        Return New Xrecord()
    End Function
End Class

Partial Friend Class PageStream
    Friend Shared Sub NavigateReference(ByVal record As Xrecord, ByVal values As ResultBuffer)
        record.Data = values
    End Sub
End Class

Partial Friend Class WindowConverter
    Friend Shared Sub NavigateReference(ByVal obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Partial Friend Class AddinOptions
    Friend Shared Function DeleteStub(ByVal doc As Document) As Editor
        Return doc.Editor
    End Function
End Class

Partial Friend Class EmulatorTable
    Friend Shared Sub NavigateCondition(ByVal record As LayerTableRecord, ByVal color As Teigha.Colors.Color)
        record.Color = color
    End Sub
End Class

Partial Friend Class ServerEditor
    Friend Shared Function DeleteStub(ByVal db As Teigha.DatabaseServices.Database) As Teigha.DatabaseServices.TransactionManager
        Return db.TransactionManager
    End Function
End Class

Partial Friend Class PcitureConverter
    Friend Shared Function DeleteStub() As List(Of ObjectId)
        Return New List(Of ObjectId)()
    End Function
End Class

Partial Class DirectoryOptions
    Friend Shared Sub NavigateCondition(ByVal entity As Entity)
        entity.SetDatabaseDefaults()
    End Sub
End Class

Partial Friend Class PaneQueue
    Friend Shared Sub NavigateCondition(ByVal circle As Circle, ByVal radius As Double)
        circle.Radius = radius
    End Sub
End Class

Partial Friend Class DiskSite
    Friend Shared Function NavigateCondition() As Circle
        Return New Circle()
    End Function
End Class

Partial Friend Class BuilderStream
    Friend Shared Function NavigateReference() As Circle
        Return New Circle()
    End Function
End Class

Partial Friend Class BuilderType
    Friend Shared Sub NavigateReference(ByVal circle As Circle, ByVal radius As Double)
        circle.Radius = radius
    End Sub
End Class

Partial Class ContextQueue
    Friend Shared Function NavigateCondition() As AttributeDefinition
        Return New AttributeDefinition()
    End Function
End Class

Partial Friend Class DialogSerializer
    Friend Shared Sub NavigateReference(ByVal text As DBText, ByVal height As Double)
        text.Height = height
    End Sub
End Class

Partial Friend Class DomainInfo
    Friend Shared Sub NavigateReference(ByVal attribute As AttributeDefinition, ByVal tag As String)
        attribute.Tag = tag
    End Sub
End Class

Partial Friend Class ProcessDesigner
    Friend Shared Sub NavigateCondition(ByVal attribute As AttributeDefinition, ByVal tag As String)
        attribute.Tag = tag
    End Sub
End Class

Partial Friend Class FunctionQueue
    Friend Shared Sub NavigateReference(ByVal attribute As AttributeDefinition, ByVal value As Boolean)
        attribute.Invisible = value
    End Sub
End Class

Partial Class MethodService
    Friend Shared Sub NavigateCondition(ByVal attribute As AttributeDefinition, ByVal value As Boolean)
        attribute.Invisible = value
    End Sub
End Class

Partial Friend Class PcitureDictionary
    Friend Shared Sub NavigateReference(ByVal text As DBText, ByVal height As Double)
        text.Height = height
    End Sub
End Class

Partial Friend Class ReferenceDesigner
    Friend Shared Sub NavigateReference(ByVal text As DBText, ByVal mode As TextVerticalMode)
        text.VerticalMode = mode
    End Sub
End Class

Partial Friend Class BitmapService
    Friend Shared Sub NavigateReference(ByVal text As DBText, ByVal mode As TextHorizontalMode)
        text.HorizontalMode = mode
    End Sub
End Class

Partial Friend Class AddinSerializer
    Friend Shared Sub NavigateCondition(ByVal text As DBText, ByVal point As Point3d)
        text.AlignmentPoint = point
    End Sub
End Class

Partial Friend Class DeploymentFactory
    Friend Shared Sub NavigateReference(ByVal text As DBText, ByVal rotation As Double)
        text.Rotation = rotation
    End Sub
End Class

Partial Class PathProvider
    Friend Shared Sub NavigateCondition(ByVal text As DBText, ByVal rotation As Double)
        text.Rotation = rotation
    End Sub
End Class

Partial Friend Class PluginDictionary
    Friend Shared Sub NavigateReference(ByVal entity As Entity, ByVal colorIndex As Integer)
        entity.ColorIndex = colorIndex
    End Sub
End Class

Partial Friend Class ControlStream
    Friend Shared Function NavigateReference(ByVal position As Point3d, ByVal blockId As ObjectId) As BlockReference
        Return New BlockReference(position, blockId)
    End Function
End Class

Partial Friend Class ViewSite
    Friend Shared Function NavigateCondition(ByVal position As Point3d, ByVal blockId As ObjectId) As BlockReference
        Return New BlockReference(position, blockId)
    End Function
End Class

Partial Friend Class QueueService
    Friend Shared Function NavigateReference(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.CurrentSpaceId
    End Function
End Class

Partial Friend Class StoreType
    Friend Shared Function NavigateCondition(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.CurrentSpaceId
    End Function
End Class

Partial Friend Class Client
    Friend Shared Sub NavigateReference(ByRef scale As Scale3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        scale = New Scale3d(x, y, z)
    End Sub
End Class

Partial Friend Class Toolbar
    Friend Shared Sub NavigateReference(ByVal reference As BlockReference, ByVal scale As Scale3d)
        reference.ScaleFactors = scale
    End Sub
End Class

Partial Friend Class ToolbarFactory
    Friend Shared Sub NavigateCondition(ByVal reference As BlockReference, ByVal scale As Scale3d)
        reference.ScaleFactors = scale
    End Sub
End Class

Partial Friend Class ConnectionDesigner
    Friend Shared Function NavigateReference() As AttributeReference
        Return New AttributeReference()
    End Function
End Class

Partial Friend Class ActivityHelper
    Friend Shared Sub NavigateReference(ByVal attribute As AttributeReference, ByVal definition As AttributeDefinition, ByVal transform As Matrix3d)
        attribute.SetAttributeFromBlock(definition, transform)
    End Sub
End Class

Partial Class ComponentEventArgs
    Friend Shared Sub NavigateCondition(ByVal attribute As AttributeReference, ByVal definition As AttributeDefinition, ByVal transform As Matrix3d)
        attribute.SetAttributeFromBlock(definition, transform)
    End Sub
End Class

Partial Friend Class XmlFileContext
    Friend Shared Function NavigateReference(ByVal reference As BlockReference) As Matrix3d
        Return reference.BlockTransform
    End Function
End Class

Partial Class DatabaseQueue
    Friend Shared Function NavigateCondition(ByVal reference As BlockReference) As Matrix3d
        Return reference.BlockTransform
    End Function
End Class

Partial Friend Class PartitionLoader
    Friend Shared Sub NavigateReference(ByVal text As DBText, ByVal db As Teigha.DatabaseServices.Database)
        text.AdjustAlignment(db)
    End Sub
End Class

Partial Friend Class MethodStream
    Friend Shared Sub NavigateCondition(ByVal text As DBText, ByVal db As Teigha.DatabaseServices.Database)
        text.AdjustAlignment(db)
    End Sub
End Class

Partial Class EmulatorInfo
    Friend Shared Function NavigateReference(ByVal attributes As AttributeCollection, ByVal attribute As AttributeReference) As ObjectId
        Return attributes.AppendAttribute(attribute)
    End Function
End Class

Partial Friend Class AssemblySerializer
    Friend Shared Function NavigateCondition(ByVal attributes As AttributeCollection, ByVal attribute As AttributeReference) As ObjectId
        Return attributes.AppendAttribute(attribute)
    End Function
    Friend Shared Sub NavigateReference(ByVal entity As Entity)
        entity.Highlight()
    End Sub
End Class

Partial Friend Class ActivatorToken
    Friend Shared Sub NavigateReference(ByVal obj As DBObject)
        obj.DowngradeOpen()
    End Sub
End Class

Partial Friend Class LineService
    Friend Shared Sub NavigateReference(ByVal obj As DBObject)
        obj.Dispose()
    End Sub
End Class

Partial Friend Class ToolboxSite
    Friend Shared Function NavigateReference(ByVal tr As Transaction) As Teigha.DatabaseServices.TransactionManager
        Return tr.TransactionManager
    End Function
End Class

Partial Friend Class StoreInfo
    Friend Shared Function NavigateCondition(ByVal tr As Transaction) As Teigha.DatabaseServices.TransactionManager
        Return tr.TransactionManager
    End Function
End Class

Partial Friend Class SymbolAttribute
    Friend Shared Sub NavigateReference(ByVal tm As Teigha.DatabaseServices.TransactionManager)
        tm.QueueForGraphicsFlush()
    End Sub
End Class

Partial Friend Class DockingPaneDictionary
    Friend Shared Function NavigateReference(ByVal record As SymbolTableRecord) As String
        Return record.Name
    End Function
    Friend Shared Function NavigateReference(ByVal layer As LayerTableRecord) As String
        Return layer.Name
    End Function
End Class

Partial Friend Class EditorType
    Friend Shared Function NavigateCondition(ByVal record As SymbolTableRecord) As String
        Return record.Name
    End Function
    Friend Shared Function NavigateReference(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Multicad.hresult
        Return custom.PlaceObject()
    End Function
End Class

Partial Friend Class ComponentOptions
    Friend Shared Function NavigateReference(ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return id.GetObject(mode)
    End Function
End Class

Partial Friend Class ReferenceScope
    Friend Shared Function NavigateReference(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.LayerTableId
    End Function
End Class

Partial Class PackageToken
    Friend Shared Function NavigateCondition(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.LayerTableId
    End Function
End Class

Partial Friend Class AddinStream
    Friend Shared Function NavigateCondition(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.Clayer
    End Function
End Class

Partial Friend Class QueueToken
    Friend Shared Function NavigateReference() As BlockTableRecord
        Return New BlockTableRecord()
    End Function
End Class

Partial Friend Class StoreInvoker
    Friend Shared Function NavigateCondition() As BlockTableRecord
        Return New BlockTableRecord()
    End Function
End Class

Partial Class DockingPaneEditor
    Friend Shared Sub NavigateCondition(ByVal record As SymbolTableRecord, ByVal name As String)
        record.Name = name
    End Sub
End Class

Partial Friend Class Stub
    Friend Shared Sub NavigateCondition(ByVal obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Partial Class DockingPaneCollection
    Friend Shared Function NavigateCondition(ByVal table As SymbolTable, ByVal record As SymbolTableRecord) As ObjectId
        Return table.Add(record)
    End Function
End Class

Partial Friend Class SymbolType
    Friend Shared Function NavigateCondition(ByVal table As SymbolTable, ByVal name As String) As Boolean
        Return table.Has(name)
    End Function
End Class

Partial Friend Class PaneProvider
    Friend Shared Function NavigateReference(ByVal startPoint As Point3d, ByVal endPoint As Point3d) As Line
        Return New Line(startPoint, endPoint)
    End Function
End Class

Partial Class Package
    Friend Shared Function NavigateCondition(ByVal startPoint As Point3d, ByVal endPoint As Point3d) As Line
        Return New Line(startPoint, endPoint)
    End Function
End Class

Partial Friend Class StreamResolver
    Friend Shared Sub NavigateReference(ByVal entity As Entity, ByVal color As Teigha.Colors.Color)
        entity.Color = color
    End Sub
    Friend Shared Sub NavigateReference(ByVal record As LayerTableRecord, ByVal color As Teigha.Colors.Color)
        record.Color = color
    End Sub
End Class

Partial Friend Class XmlFileAttribute
    Friend Shared Function NavigateReference(ByVal method As Teigha.Colors.ColorMethod, ByVal index As Short) As Teigha.Colors.Color
        Return Teigha.Colors.Color.FromColorIndex(method, index)
    End Function
End Class

Partial Friend Class ServerTable
    Friend Shared Sub NavigateCondition(ByVal db As Teigha.DatabaseServices.Database, ByVal layerId As ObjectId)
        db.Clayer = layerId
    End Sub
End Class

Partial Friend Class AssistantSerializer
    Friend Shared Sub NavigateCondition(ByVal entity As Entity, ByVal transform As Matrix3d)
        entity.TransformBy(transform)
    End Sub
End Class

Partial Class XmlFileManager
    Friend Shared Function NavigateCondition(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Partial Class ClientToken
    Friend Shared Function NavigateReference() As Point3dCollection
        Return New Point3dCollection()
    End Function
End Class

Partial Friend Class RegistrySite
    Friend Shared Function NavigateReference(ByVal result As PromptPointResult) As PromptStatus
        Return result.Status
    End Function
End Class

Partial Friend Class NetworkAttribute
    Friend Shared Function NavigateReference(ByVal result As PromptPointResult) As Point3d
        Return result.Value
    End Function
End Class

Partial Friend Class AssistantDesigner
    Friend Shared Function NavigateReference(ByVal id As ObjectId) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(id)
    End Function
End Class

Partial Class ActionOptions
    Friend Shared Function NavigateCondition(ByVal point As Point3d) As Double
        Return point.Z
    End Function
End Class

Partial Friend Class ToolboxInfo
    Friend Shared Function NavigateCondition(ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return id.GetObject(mode)
    End Function
End Class

Partial Friend Class ActionInvoker
    Friend Shared Sub NavigateReference(ByVal entity As Entity)
        entity.Unhighlight()
    End Sub
End Class

Partial Friend Class PcitureList
    Friend Shared Function NavigateReference(ByVal circle As Circle) As Double
        Return circle.Area
    End Function
End Class

Partial Friend Class ComponentQueue
    Friend Shared Sub NavigateReference(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder)
        draw.Clear()
    End Sub
End Class

Partial Friend Class ContextDictionary
    Friend Shared Sub NavigateReference(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder, ByVal color As System.Drawing.Color)
        draw.Color = color
    End Sub
End Class

Partial Friend Class EditorFactory
    Friend Shared Sub NavigateReference(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder, ByVal width As Integer)
        draw.LineWidth = width
    End Sub
End Class

Partial Friend Class EditorSet
    Friend Shared Function NavigateReference(ByVal point As Multicad.Geometry.Point3d) As Double
        Return point.X
    End Function
End Class

Partial Friend Class ServerHelper
    Friend Shared Function NavigateReference(ByVal point As Multicad.Geometry.Point3d) As Double
        Return point.Y
    End Function
End Class

Partial Friend Class NodeHelper
    Friend Shared Sub NavigateReference(ByRef point As Multicad.Geometry.Point3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        point = New Multicad.Geometry.Point3d(x, y, z)
    End Sub
End Class

Partial Friend Class EditorInvoker
    Friend Shared Function NavigateReference(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder, ByVal points As Multicad.Geometry.Point3d(), ByVal width As Double) As Boolean
        Return draw.DrawPolyline(points, width)
    End Function
End Class

Partial Friend Class WindowService
    Friend Shared Function NavigateReference() As Multicad.DatabaseServices.InputJig
        Return New Multicad.DatabaseServices.InputJig()
    End Function
End Class

Partial Friend Class DirectoryProvider
    Friend Shared Function NavigateReference(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Multicad.DatabaseServices.McEntity
        Return custom.DbEntity
    End Function
    Friend Shared Function NavigateReference(ByVal table As Multicad.Symbols.Tables.McTable) As Multicad.DatabaseServices.McEntity
        Return table.DbEntity
    End Function
End Class

Partial Friend Class FileSite
    Friend Shared Function NavigateReference(ByVal entity As Multicad.DatabaseServices.McEntity) As Boolean
        Return entity.AddToCurrentDocument()
    End Function
End Class

Partial Friend Class StubType
    Friend Shared Function NavigateReference(ByVal entity As Multicad.DatabaseServices.McEntity) As Boolean
        Return entity.Update()
    End Function
End Class

Partial Friend Class TreeNodeLayout
    Friend Shared Function NavigateReference(ByVal entity As Multicad.DatabaseServices.McEntity) As Boolean
        Return entity.Update()
    End Function
End Class

Partial Friend Class MenuFactory
    Friend Shared Function NavigateReference(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Boolean
        Return custom.TryModify()
    End Function
End Class

Partial Friend Class PageResolver
    Friend Shared Sub NavigateReference(ByVal jig As Multicad.DatabaseServices.InputJig, ByVal id As Multicad.McObjectId)
        jig.ExcludeObject(id)
    End Sub
End Class

Partial Class DiskService
    Friend Shared Function NavigateReference(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Multicad.McObjectId
        Return custom.ID
    End Function
End Class

Partial Friend Class DiskLoader
    Friend Shared Function NavigateReference(ByVal first As Multicad.Geometry.Point3d, ByVal second As Multicad.Geometry.Point3d) As Boolean
        Return Not first.Equals(second)
    End Function
End Class

Partial Friend Class BookmarkTable
    Friend Shared Function NavigateReference(ByVal e As Multicad.DatabaseServices.InputEventArgs) As Multicad.Geometry.Point3d
        Return e.Point
    End Function
End Class

Partial Friend Class ToolbarLayout
    Friend Shared Function NavigateReference(ByVal jig As Multicad.DatabaseServices.InputJig, ByVal prompt As String) As Multicad.DatabaseServices.InputResult
        Return jig.GetPoint(prompt)
    End Function
End Class

Partial Friend Class BookmarkToken
    Friend Shared Function NavigateReference() As Multicad.Symbols.Tables.McTable
        Return New Multicad.Symbols.Tables.McTable()
    End Function
End Class

Partial Friend Class PartitionDesigner
    Friend Shared Function NavigateReference(ByVal table As Multicad.Symbols.Tables.McTable) As Multicad.Symbols.Tables.McTable.PagesTable
        Return table.Pages
    End Function
End Class

Partial Friend Class NodeList
    Friend Shared Function NavigateReference(ByVal pages As Multicad.Symbols.Tables.McTable.PagesTable, ByVal index As Integer, ByVal origin As Multicad.Geometry.Point3d) As Boolean
        Return pages.SetOriginPage(index, origin)
    End Function
End Class

Partial Friend Class DockingPaneInfo
    Friend Shared Function NavigateReference(ByVal table As Multicad.Symbols.Tables.McTable) As Multicad.Symbols.Tables.McTable.Cell
        Return table.DefaultCell
    End Function
End Class

Partial Friend Class ControlOptions
    Friend Shared Sub NavigateReference(ByVal cell As Multicad.Symbols.Tables.McTable.Cell, ByVal height As Double)
        cell.TextHeight = height
    End Sub
End Class

Partial Friend Class MenuResolver
    Friend Shared Sub NavigateReference(ByVal cell As Multicad.Symbols.Tables.McTable.Cell, ByVal value As Integer)
        cell.HorzFits = CType(value, Multicad.Symbols.Tables.HorizontalFitsEnum)
    End Sub
End Class

Partial Class TreeNodeAttribute
    Friend Shared Sub NavigateReference(ByVal cell As Multicad.Symbols.Tables.McTable.Cell, ByVal value As Integer)
        cell.HorizontalTextAlign = CType(value, Multicad.Geometry.HorizTextAlign)
    End Sub
End Class

Partial Friend Class ViewStack
    Friend Shared Sub NavigateReference(ByVal cell As Multicad.Symbols.Tables.McTable.Cell, ByVal value As Integer)
        cell.VerticalTextAlign = CType(value, Multicad.Geometry.VertTextAlign)
    End Sub
End Class

Partial Class DialogManager
    Friend Shared Sub NavigateReference(ByVal cell As Multicad.Symbols.Tables.McTable.Cell, ByVal value As Double)
        cell.TextIndent = value
    End Sub
End Class

Partial Friend Class VectorSerializer
    Friend Shared Function NavigateReference(ByVal table As Multicad.Symbols.Tables.McTable) As Multicad.Symbols.Tables.McTable.RowsCollection
        Return table.Rows
    End Function
End Class

Partial Friend Class ViewDictionary
    Friend Shared Function NavigateReference(ByVal rows As Multicad.Symbols.Tables.McTable.RowsCollection, ByVal index As Integer, ByVal count As Integer) As Boolean
        Return rows.AddRange(index, count)
    End Function
End Class

Partial Friend Class DatabaseConverter
    Friend Shared Function NavigateReference(ByVal columns As Multicad.Symbols.Tables.McTable.ColumnsCollection, ByVal index As Integer) As Multicad.Symbols.Tables.McTable.Column
        Return columns(index)
    End Function
End Class

Partial Friend Class SolutionInvoker
    Friend Shared Sub NavigateReference(ByVal column As Multicad.Symbols.Tables.McTable.Column, ByVal width As Double)
        column.Width = width
    End Sub
End Class

Partial Friend Class ResourceEditor
    Friend Shared Function NavigateReference(ByVal column As Multicad.Symbols.Tables.McTable.Column) As Double
        Return column.Width
    End Function
End Class

Partial Friend Class AspectManager
    Friend Shared Sub NavigateReference(ByVal row As Multicad.Symbols.Tables.McTable.Row, ByVal height As Double)
        row.Height = height
    End Sub
End Class

Partial Friend Class EditorDictionary
    Friend Shared Function NavigateReference(ByVal table As Multicad.Symbols.Tables.McTable, ByVal range As Rectangle) As Boolean
        Return table.Merge(range)
    End Function
End Class

Partial Friend Class RegistryOptions
    Friend Shared Function NavigateReference(ByVal row As Multicad.Symbols.Tables.McTable.Row) As Multicad.Symbols.Tables.McTable.Row
        Return row
    End Function
End Class

Partial Friend Class ComponentTable
    Friend Shared Function NavigateReference(ByVal row As Multicad.Symbols.Tables.McTable.Row, ByVal index As Integer) As Multicad.Symbols.Tables.McTable.Cell
        Return row.Cells(index)
    End Function
End Class

Partial Friend Class ConditionLoader
    Friend Shared Sub NavigateReference(ByVal cell As Multicad.Symbols.Tables.McTable.Cell, ByVal value As Object)
        cell.Value = value
    End Sub
End Class

Partial Friend Class ProcessContext
    Friend Shared Sub NavigateReference(ByVal cell As Multicad.Symbols.Tables.McTable.Cell, ByVal value As Integer)
        cell.Type = CType(value, Multicad.Symbols.Tables.CellFormatEnum)
    End Sub
End Class

Partial Friend Class ToolboxLoader
    Friend Shared Function NavigateReference() As Color
        Return Color.Black
    End Function
End Class

Partial Friend Class ProcessSerializer
    Friend Shared Sub NavigateReference(ByVal entity As Multicad.DatabaseServices.McEntity, ByVal value As Color)
        entity.Color = value
    End Sub
End Class

Partial Friend Class ConfigConverter
    Friend Shared Function NavigateReference(ByVal ed As Editor, ByVal filter As SelectionFilter) As PromptSelectionResult
        Return ed.GetSelection(filter)
    End Function
End Class

Partial Friend Class IconDesigner
    Friend Shared Function NavigateReference(ByVal entity As Entity, ByVal application As String) As ResultBuffer
        Return entity.GetXDataForApplication(application)
    End Function
End Class

Partial Friend Class ConditionSet
    Friend Shared Sub NavigateReference(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.AllowSubSelections = value
    End Sub
End Class

Partial Friend Class EmulatorToken
    Friend Shared Sub NavigateReference(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.SingleOnly = value
    End Sub
End Class

Partial Friend Class DiskEventArgs
    Friend Shared Sub NavigateReference(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.SelectEverythingInAperture = value
    End Sub
End Class

Partial Friend Class AssistantTable
    Friend Shared Function NavigateReference(ByVal ed As Editor) As ViewTableRecord
        Return ed.GetCurrentView()
    End Function
End Class

Partial Friend Class TextFileEditor
    Friend Shared Function NavigateReference() As Multicad.DatabaseServices.McDocument
        Return Multicad.DatabaseServices.McDocumentsManager.GetActiveDoc()
    End Function
End Class

Partial Class DatabaseEditor
    Friend Shared Function NavigateReference(ByVal view As Multicad.AplicationServices.NativeView, ByRef target As Multicad.Geometry.Point3d, ByRef position As Multicad.Geometry.Point3d, ByRef upDirection As Multicad.Geometry.Vector3d, ByRef isPerspective As Boolean, ByRef lensLength As Double) As Boolean
        Return view.GetCamera(target, position, upDirection, isPerspective, lensLength)
    End Function
End Class

Partial Friend Class ConfigTable
    Friend Shared Function NavigateReference(ByVal view As ViewTableRecord) As Double
        Return view.Height
    End Function
End Class

Partial Friend Class XmlFile
    Friend Shared Function NavigateReference(ByVal view As ViewTableRecord) As Double
        Return view.Width
    End Function
End Class

Partial Friend Class ActivityToken
    Friend Shared Function NavigateCondition(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Multicad.DatabaseServices.McEntity
        Return custom.DbEntity
    End Function
End Class

Partial Friend Class ServerFactory
    Friend Shared Sub DeleteStub(ByVal entity As Entity, ByVal color As Integer)
        entity.ColorIndex = color
    End Sub
End Class

Partial Class DockingPaneDesigner
    Friend Shared Function NavigateCondition(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Multicad.McObjectId
        Return custom.ID
    End Function
End Class

Partial Class DomainDesigner
    Friend Shared Function NavigateCondition(ByVal first As Multicad.Geometry.Point3d, ByVal second As Multicad.Geometry.Point3d) As Boolean
        Return Not first.Equals(second)
    End Function
End Class

Partial Class EmulatorManager
    Friend Shared Function NavigateCondition(ByVal result As Multicad.DatabaseServices.InputResult) As Multicad.DatabaseServices.InputResult.ResultCode
        Return result.Result
    End Function
End Class

Partial Friend Class StreamLoader
    Friend Shared Sub NavigateCondition(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder)
        draw.Clear()
    End Sub
End Class

Partial Friend Class TextFileSite
    Friend Shared Sub NavigateCondition(ByVal draw As Multicad.CustomObjectBase.GeometryBuilder, ByVal color As System.Drawing.Color)
        draw.Color = color
    End Sub
End Class

Partial Friend Class Store
    Friend Shared Function NavigateCondition(ByVal point As Multicad.Geometry.Point3d) As Double
        Return point.X
    End Function
End Class

Partial Class ToolbarResolver
    Friend Shared Function NavigateCondition(ByVal point As Multicad.Geometry.Point3d) As Double
        Return point.Y
    End Function
End Class

Partial Friend Class WindowDesigner
    Friend Shared Function NavigateCondition() As Multicad.DatabaseServices.InputJig
        Return New Multicad.DatabaseServices.InputJig()
    End Function
End Class

Partial Class DirectoryCollection
    Friend Shared Function NavigateCondition(ByVal entity As Multicad.DatabaseServices.McEntity) As Boolean
        Return entity.AddToCurrentDocument()
    End Function
End Class

Partial Friend Class ProjectManager
    Friend Shared Function NavigateCondition(ByVal custom As Multicad.CustomObjectBase.McCustomBase) As Boolean
        Return custom.TryModify()
    End Function
End Class

Partial Class DatabaseLayout
    Friend Shared Function NavigateCondition(ByVal jig As Multicad.DatabaseServices.InputJig, ByVal prompt As String) As Multicad.DatabaseServices.InputResult
        Return jig.GetPoint(prompt)
    End Function
End Class

Partial Friend Class GroupStack
    Friend Shared Function DeleteStub(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return HostMgd.ApplicationServices.Application.ShowModalDialog(form)
    End Function
End Class

Partial Friend Class ViewManager
    Friend Shared Function DeleteStub() As DocumentCollection
        Return Application.DocumentManager
    End Function
End Class

Partial Friend Class FunctionStack
    Friend Shared Function DeleteStub(ByVal manager As DocumentCollection) As Document
        Return manager.MdiActiveDocument
    End Function
End Class

Partial Friend Class XmlFileStack
    Friend Shared Function DeleteStub(ByVal doc As Document) As Teigha.DatabaseServices.Database
        Return doc.Database
    End Function
End Class

Partial Friend Class ToolbarAttribute
    Friend Shared Function DeleteStub(ByVal manager As Teigha.DatabaseServices.TransactionManager) As Transaction
        Return manager.StartTransaction()
    End Function
End Class

Partial Friend Class PcitureEventArgs
    Friend Shared Function DeleteStub(ByVal db As Teigha.DatabaseServices.Database) As ObjectId
        Return db.BlockTableId
    End Function
End Class

Partial Friend Class Device
    Friend Shared Function DeleteStub(ByVal table As BlockTable, ByVal name As String) As ObjectId
        Return table(name)
    End Function
End Class

Partial Class ComponentScope
    Friend Shared Sub DeleteStub(ByVal entity As Entity)
        entity.SetDatabaseDefaults()
    End Sub
End Class

Partial Class DiskScope
    Friend Shared Sub DeleteStub(ByRef vertex As Point2d, ByVal x As Double, ByVal y As Double)
        vertex = New Point2d(x, y)
    End Sub
End Class

Partial Class BuilderResolver
    Friend Shared Sub DeleteStub(ByVal poly As Polyline, ByVal index As Integer, ByVal vertex As Point2d, ByVal bulge As Double, ByVal startWidth As Double, ByVal endWidth As Double)
        poly.AddVertexAt(index, vertex, bulge, startWidth, endWidth)
    End Sub
End Class

Partial Class ProjectEventArgs
    Friend Shared Sub DeleteStub(ByVal entity As Entity, ByVal layer As String)
        entity.Layer = layer
    End Sub
End Class

Partial Friend Class PluginResolver
    Friend Shared Sub DeleteStub(ByVal poly As Polyline, ByVal closed As Boolean)
        poly.Closed = closed
    End Sub
End Class

Partial Class OptionsDictionary
    Friend Shared Sub DeleteStub(ByVal tr As Transaction, ByVal obj As DBObject, ByVal add As Boolean)
        tr.AddNewlyCreatedDBObject(obj, add)
    End Sub
End Class

Partial Friend Class RegistryStack
    Friend Shared Sub DeleteStub(ByVal obj As DBObject)
        obj.Dispose()
    End Sub
End Class

Partial Class ActionQueue
    Friend Shared Sub DeleteStub(ByVal tr As Transaction)
        tr.Commit()
    End Sub
End Class

Partial Class FormSite
    Friend Shared Sub DeleteStub(ByVal ed As Editor, ByVal message As String)
        ed.WriteMessage(message)
    End Sub
End Class

Partial Friend Class PackageEventArgs
    Friend Shared Function DeleteStub(ByVal point As Point3d, ByVal index As Integer) As Double
        Return point(index)
    End Function
End Class

Partial Friend Class ConfigScope
    Friend Shared Function DeleteStub(ByVal poly As Polyline) As Boolean
        Return poly.Closed
    End Function
End Class

Partial Friend Class ConfigDesigner
    Friend Shared Function NavigateReference(ByVal attributes As AttributeCollection) As System.Collections.IEnumerator
        Return attributes.GetEnumerator()
    End Function
End Class
