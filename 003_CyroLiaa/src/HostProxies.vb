' Proxies for host (CAD) members, one line each.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Friend Class ActionDesigner
    Friend Shared Function ReduceProject(ByVal reference As BlockReference) As Point3d
        Return reference.Position
    End Function
End Class

Friend Class ActionDictionary
    Friend Shared Function ReduceProject(ByVal record As Xrecord) As ResultBuffer
        Return record.Data
    End Function
End Class

Friend Class ActionScope
    Friend Shared Sub ReduceProject(ByVal text As MText, ByVal width As Double)
        text.Width = width
    End Sub
End Class

Friend Class ActionSerializer
    Friend Shared Function ReduceProject(ByVal dictionary As DBDictionary, ByVal key As String) As ObjectId
        Return dictionary.GetAt(key)
    End Function
End Class

Friend Class Activator
    Friend Shared Sub ReduceProject(ByVal table As DrawOrderTable, ByVal ids As ObjectIdCollection)
        table.MoveToTop(ids)
    End Sub
End Class

Friend Class ActivatorConverter
    Friend Shared Sub ReduceProject(ByVal manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager)
        manager.QueueForGraphicsFlush()
    End Sub
End Class

Friend Class ActivatorSettings
    Friend Shared Sub ReduceProject(ByVal line As Line, ByVal point As Point3d)
        line.EndPoint = point
    End Sub
End Class

Friend Class ActivatorTable
    Friend Shared Sub ReduceProject(ByRef point As Point2d, ByVal x As Double, ByVal y As Double)
        point = New Point2d(x, y)
    End Sub
End Class

Friend Class ActivityManager
    Friend Shared Sub ReduceProject(ByVal obj As DBObject, ByVal data As ResultBuffer)
        obj.XData = data
    End Sub
End Class

Friend Class ActivityService
    Friend Shared Sub ReduceProject(ByVal obj As Group)
        obj.SetAnonymous()
    End Sub
End Class

Friend Class ActivitySite
    Friend Shared Function ReduceProject() As JigPromptPointOptions
        Return New JigPromptPointOptions()
    End Function
End Class

Friend Class ActivityStack
    Friend Shared Sub ReduceProject(ByVal text As MText, ByVal height As Double)
        text.TextHeight = height
    End Sub
End Class

Friend Class ActivityTable
    Friend Shared Function ReduceProject(ByVal point As Point3d, ByVal index As Integer) As Double
        Return point(index)
    End Function
End Class

Friend Class AddinResolver
    Friend Shared Sub ReduceProject(ByVal text As MText, ByVal attachment As AttachmentPoint)
        text.Attachment = attachment
    End Sub
End Class

Friend Class AspectContext
    Friend Shared Function ReduceProject(ByVal entity As Entity) As Extents3d
        Return entity.GeometricExtents
    End Function
End Class

Friend Class AspectType
    Friend Shared Function ReduceProject() As DocumentCollection
        Return Application.DocumentManager
    End Function
End Class

Friend Class AssemblyDesigner
    Friend Shared Function ReduceProject() As List(Of ObjectId)
        Return New List(Of ObjectId)()
    End Function
End Class

Friend Class AssemblyEventArgs
    Friend Shared Sub ReduceProject(ByVal reference As BlockReference, ByVal scale As Scale3d)
        reference.ScaleFactors = scale
    End Sub
End Class

Friend Class AssemblyStack
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal layer As ObjectId)
        entity.LayerId = layer
    End Sub
End Class

Friend Class AssistantConverter
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal colorIndex As Integer)
        entity.ColorIndex = colorIndex
    End Sub
End Class

Friend Class BitmapScope
    Friend Shared Function ReduceProject() As AttributeReference
        Return New AttributeReference()
    End Function
End Class

Friend Class BuilderLayout
    Friend Shared Function ReduceProject(ByVal name As String) As Object
        Return Application.GetSystemVariable(name)
    End Function
End Class

Friend Class BuilderProvider
    Friend Shared Sub ReduceProject(ByVal attribute As AttributeReference, ByVal text As String)
        attribute.TextString = text
    End Sub
    Friend Shared Sub ReduceProject(ByVal definition As AttributeDefinition, ByVal text As String)
        definition.TextString = text
    End Sub
End Class

Friend Class BuilderResolver
    Friend Shared Sub ReduceProject(ByVal tr As Transaction)
        tr.Abort()
    End Sub
End Class

Friend Class ClientContext
    Friend Shared Sub ReduceProject(ByVal options As JigPromptOptions, ByVal controls As UserInputControls)
        options.UserInputControls = controls
    End Sub
End Class

Friend Class ClientList
    Friend Shared Function ReduceProject(ByVal dictionary As DBDictionary, ByVal key As String, ByVal value As DBObject) As ObjectId
        Return dictionary.SetAt(key, value)
    End Function
End Class

Friend Class ClientToken
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal color As Color)
        entity.Color = color
    End Sub
    Friend Shared Sub ReduceProject(ByVal record As LayerTableRecord, ByVal color As Color)
        record.Color = color
    End Sub
End Class

Friend Class CommandInvokerDatabaseLayout
    Friend Shared Function ReduceProject(ByVal obj As DBObject) As Object
        Return obj.Clone()
    End Function
End Class

Friend Class CommandLoader
    Friend Shared Function ReduceProject(ByVal reference As BlockReference) As Matrix3d
        Return reference.BlockTransform
    End Function
End Class

Friend Class CommandStack
    Friend Shared Sub ReduceProject(ByVal group As Group, ByVal id As ObjectId)
        group.Append(id)
    End Sub
End Class

Friend Class Component
    Friend Shared Function ReduceProject(ByVal view As ViewTableRecord) As Point2d
        Return view.CenterPoint
    End Function
End Class

Friend Class ComponentAttribute
    Friend Shared Function ReduceProject() As AttributeDefinition
        Return New AttributeDefinition()
    End Function
End Class

Friend Class ComponentHelper
    Friend Shared Sub ReduceProject(ByVal tr As Transaction)
        tr.Commit()
    End Sub
End Class

Friend Class ComponentInvoker
    Friend Shared Function ReduceProject(ByVal doc As Document) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return doc.TransactionManager
    End Function
End Class

Friend Class ComponentLoader
    Friend Shared Function ReduceProject(ByVal editor As Editor, ByVal filter As SelectionFilter) As PromptSelectionResult
        Return editor.GetSelection(filter)
    End Function
End Class

Friend Class ConditionEventArgs
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal transform As Matrix3d)
        entity.TransformBy(transform)
    End Sub
End Class

Friend Class ConditionLoader
    Friend Shared Function ReduceProject() As Circle
        Return New Circle()
    End Function
End Class

Friend Class ConditionTable
    Friend Shared Function ReduceProject(ByVal point As Point3d) As Double
        Return point.Y
    End Function
End Class

Friend Class ConditionType
    Friend Shared Function ReduceProject() As MText
        Return New MText()
    End Function
End Class

Friend Class ConfigFactory
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.Clayer
    End Function
End Class

Friend Class ConfigInfo
    Friend Shared Function ReduceProject(ByVal view As ViewTableRecord) As Double
        Return view.Height
    End Function
End Class

Friend Class ConnectionList
    Friend Shared Function ReduceProject(ByVal obj As Group) As Boolean
        Return obj.IsAnonymous
    End Function
End Class

Friend Class ContextContextDatabaseLayout
    Friend Shared Function ReduceProject(ByVal list As ICollection) As Integer
        Return list.Count
    End Function
End Class

Friend Class ContextEditor
    Friend Shared Sub ReduceProject(ByRef scale As Scale3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        scale = New Scale3d(x, y, z)
    End Sub
End Class

Friend Class ContextInfo
    Friend Shared Sub ReduceProject(ByRef point As Point2d, ByVal coordinates As Double())
        point = New Point2d(coordinates)
    End Sub
End Class

Friend Class ContextManager
    Friend Shared Function ReduceProject(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Friend Class ContextToken
    Friend Shared Function ReduceProject(ByVal point As Point2d) As Double
        Return point.Y
    End Function
End Class

Friend Class ControlDesigner
    Friend Shared Sub ReduceProject(ByVal obj As DBObject)
        obj.UpgradeOpen()
    End Sub
End Class

Friend Class DatabaseInvoker
    Friend Shared Function ReduceProject(ByVal extents As Extents3d) As Point3d
        Return extents.MaxPoint
    End Function
End Class

Friend Class DatabaseProvider
    Friend Shared Function ReduceProject(ByVal obj As DBObject) As ObjectId
        Return obj.ObjectId
    End Function
End Class

Friend Class DeploymentEventArgs
    Friend Shared Function ReduceProject(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Friend Class DeploymentLoader
    Friend Shared Function ReduceProject(ByVal result As PromptResult) As PromptStatus
        Return result.Status
    End Function
End Class

Friend Class DeploymentResolver
    Friend Shared Function ReduceProject(ByVal result As PromptResult) As PromptStatus
        Return result.Status
    End Function
    Friend Shared Function ReduceProject(ByVal result As PromptSelectionResult) As PromptStatus
        Return result.Status
    End Function
End Class

Friend Class DeploymentSet
    Friend Shared Sub ReduceProject(ByVal editor As Editor)
        editor.Regen()
    End Sub
End Class

Friend Class DeploymentSite
    Friend Shared Function ReduceProject(ByVal selection As SelectionSet) As IEnumerator
        Return selection.GetEnumerator()
    End Function
End Class

Friend Class DeviceCollection
    Friend Shared Function ReduceProject(ByVal doc As Document) As Database
        Return doc.Database
    End Function
End Class

Friend Class DeviceOptions
    Friend Shared Sub ReduceProject(ByRef point As Point3d, ByVal x As Double, ByVal y As Double, ByVal z As Double)
        point = New Point3d(x, y, z)
    End Sub
End Class

Friend Class DeviceTable
    Friend Shared Function ReduceProject(ByVal curve As Curve) As Point3d
        Return curve.EndPoint
    End Function
End Class

Friend Class DialogDesigner
    Friend Shared Sub ReduceProject(ByVal db As Database, ByVal layer As ObjectId)
        db.Clayer = layer
    End Sub
End Class

Friend Class DialogEventArgs
    Friend Shared Function ReduceProject(ByVal startPoint As Point3d, ByVal endPoint As Point3d) As Line
        Return New Line(startPoint, endPoint)
    End Function
End Class

Friend Class DialogType
    Friend Shared Sub ReduceProject(ByVal definition As AttributeDefinition, ByVal value As Boolean)
        definition.Invisible = value
    End Sub
End Class

Friend Class DirectoryLoader
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.CurrentSpaceId
    End Function
End Class

Friend Class DirectoryManager
    Friend Shared Sub ReduceProject(ByVal record As Xrecord, ByVal data As ResultBuffer)
        record.Data = data
    End Sub
End Class

Friend Class DirectorySerializer
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.BlockTableId
    End Function
End Class

Friend Class DirectorySettings
    Friend Shared Sub ReduceProject(ByVal obj As Entity)
        obj.Unhighlight()
    End Sub
End Class

Friend Class DiskContext
    Friend Shared Function ReduceProject(ByVal table As Autodesk.AutoCAD.DatabaseServices.SymbolTable, ByVal record As SymbolTableRecord) As ObjectId
        Return table.Add(record)
    End Function
End Class

Friend Class DiskQueue
    Friend Shared Sub ReduceProject(ByVal line As Line, ByVal point As Point3d)
        line.StartPoint = point
    End Sub
End Class

Friend Class DockingPaneOptions
    Friend Shared Function ReduceProject(ByVal entity As Entity) As String
        Return entity.Layer
    End Function
End Class

Friend Class DomainCollection
    Friend Shared Sub ReduceProject(ByVal pline As Polyline, ByVal index As Integer, ByVal point As Point2d)
        pline.SetPointAt(index, point)
    End Sub
End Class

Friend Class DomainProvider
    Friend Shared Function ReduceProject(ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return id.GetObject(mode)
    End Function
End Class

Friend Class DriveEditor
    Friend Shared Function ReduceProject(ByVal circle As Circle) As Point3d
        Return circle.Center
    End Function
End Class

Friend Class DriveSettingsDatabaseLayout
    Friend Shared Function ReduceProject(ByVal text As MText) As Point3d
        Return text.Location
    End Function
End Class

Friend Class EditorService
    Friend Shared Function ReduceProject(ByVal obj As DBObject) As Boolean
        Return obj.IsErased
    End Function
End Class

Friend Class EmulatorAttribute
    Friend Shared Function ReduceProject(ByVal documents As DocumentCollection) As Document
        Return documents.MdiActiveDocument
    End Function
End Class

Friend Class FileAttribute
    Friend Shared Function ReduceProject(ByVal geometry As Autodesk.AutoCAD.GraphicsInterface.WorldGeometry, ByVal entity As Entity) As Boolean
        Return geometry.Draw(entity)
    End Function
End Class

Friend Class FileInvoker
    Friend Shared Function ReduceProject(ByVal position As Point3d, ByVal blockId As ObjectId) As BlockReference
        Return New BlockReference(position, blockId)
    End Function
End Class

Friend Class FormEditor
    Friend Shared Sub ReduceProject(ByRef value As TypedValue, ByVal typeCode As Integer, ByVal data As Object)
        value = New TypedValue(typeCode, data)
    End Sub
End Class

Friend Class FormHelper
    Friend Shared Sub ReduceProject(ByVal text As DBText, ByVal db As Database)
        text.AdjustAlignment(db)
    End Sub
End Class

Friend Class FormSet
    Friend Shared Sub ReduceProject(ByVal obj As DBObject)
        obj.DowngradeOpen()
    End Sub
End Class

Friend Class FormSettings
    Friend Shared Function ReduceProject() As DBDictionary
        Return New DBDictionary()
    End Function
End Class

Friend Class FormStack
    Friend Shared Function ReduceProject(ByVal values As TypedValue()) As SelectionFilter
        Return New SelectionFilter(values)
    End Function
End Class

Friend Class GroupEditor
    Friend Shared Function ReduceProject() As BlockTableRecord
        Return New BlockTableRecord()
    End Function
End Class

Friend Class GroupOptions
    Friend Shared Function ReduceProject(ByVal ids As ObjectId()) As ObjectIdCollection
        Return New ObjectIdCollection(ids)
    End Function
End Class

Friend Class IconConverter
    Friend Shared Sub ReduceProject(ByVal text As MText, ByVal value As Boolean)
        text.BackgroundFill = value
    End Sub
End Class

Friend Class IconEditor
    Friend Shared Sub ReduceProject(ByVal record As SymbolTableRecord, ByVal name As String)
        record.Name = name
    End Sub
End Class

Friend Class IconManager
    Friend Shared Function ReduceProject(ByVal db As Database) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return db.TransactionManager
    End Function
End Class

Friend Class IconProvider
    Friend Shared Function ReduceProject(ByVal dictionary As DBDictionary, ByVal key As String) As Boolean
        Return dictionary.Contains(key)
    End Function
End Class

Friend Class IconResolver
    Friend Shared Function ReduceProject(ByVal extents As Extents3d) As Point3d
        Return extents.MinPoint
    End Function
End Class

Friend Class ImageOptions
    Friend Shared Function ReduceProject(ByVal method As ColorMethod, ByVal index As Short) As Color
        Return Color.FromColorIndex(method, index)
    End Function
End Class

Friend Class ImageSite
    Friend Shared Function ReduceProject(ByVal table As Autodesk.AutoCAD.DatabaseServices.SymbolTable, ByVal name As String) As ObjectId
        Return table(name)
    End Function
End Class

Friend Class ImageType
    Friend Shared Function ReduceProject(ByVal attributes As AttributeCollection, ByVal reference As AttributeReference) As ObjectId
        Return attributes.AppendAttribute(reference)
    End Function
End Class

Friend Class LineDictionary
    Friend Shared Function ReduceProject(ByVal pline As Polyline) As Boolean
        Return pline.Closed
    End Function
End Class

Friend Class LineList
    Friend Shared Function ReduceProject() As ObjectId
        Return ObjectId.Null
    End Function
End Class

Friend Class LineSettings
    Friend Shared Sub ReduceProject(ByVal reference As AttributeReference, ByVal definition As AttributeDefinition, ByVal transform As Matrix3d)
        reference.SetAttributeFromBlock(definition, transform)
    End Sub
End Class

Friend Class MemoryInvoker
    Friend Shared Sub ReduceProject(ByVal text As DBText, ByVal point As Point3d)
        text.AlignmentPoint = point
    End Sub
End Class

Friend Class MemoryManager
    Friend Shared Function ReduceProject(ByVal point As Point2d) As Double
        Return point.X
    End Function
End Class

Friend Class MemoryStream
    Friend Shared Function ReduceProject(ByVal result As PromptSelectionResult) As SelectionSet
        Return result.Value
    End Function
End Class

Friend Class MenuStream
    Friend Shared Function ReduceProject(ByVal pline As Polyline) As Integer
        Return pline.NumberOfVertices
    End Function
End Class

Friend Class MethodHelper
    Friend Shared Function ReduceProject(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return tr.GetObject(id, mode)
    End Function
End Class

Friend Class MethodSettings
    Friend Shared Function ReduceProject(ByVal left As ObjectId, ByVal right As ObjectId) As Boolean
        Return left = right
    End Function
End Class

Friend Class MethodSite
    Friend Shared Sub ReduceProject(ByVal buffer As ResultBuffer, ByVal value As TypedValue)
        buffer.Add(value)
    End Sub
End Class

Friend Class NetworkConverter
    Friend Shared Function ReduceProject(ByVal editor As Editor, ByVal filter As SelectionFilter) As PromptSelectionResult
        Return editor.SelectAll(filter)
    End Function
End Class

Friend Class NetworkSerializer
    Friend Shared Function ReduceProject(ByVal record As SymbolTableRecord) As String
        Return record.Name
    End Function
End Class

Friend Class NodeStream
    Friend Shared Function ReduceProject(ByVal editor As Editor, ByVal options As PromptSelectionOptions, ByVal filter As SelectionFilter) As PromptSelectionResult
        Return editor.GetSelection(options, filter)
    End Function
End Class

Friend Class NodeTable
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.GroupDictionaryId
    End Function
End Class

Friend Class OptionsDictionary
    Friend Shared Function ReduceProject(ByVal form As System.Windows.Forms.Form) As EditorUserInteraction
        Return Application.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(form)
    End Function
End Class

Friend Class OptionsManager
    Friend Shared Sub ReduceProject(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.AllowDuplicates = value
    End Sub
End Class

Friend Class OutlineInvoker
    Friend Shared Function ReduceProject() As LayerTableRecord
        Return New LayerTableRecord()
    End Function
End Class

Friend Class OutlineList
    Friend Shared Function ReduceProject(ByVal buffer As ResultBuffer) As TypedValue()
        Return buffer.AsArray()
    End Function
End Class

Friend Class OutlineScope
    Friend Shared Function ReduceProject(ByVal target As Point3d, ByVal origin As Point3d) As Vector3d
        Return target - origin
    End Function
End Class

Friend Class PackageCollection
    Friend Shared Sub ReduceProject(ByVal text As DBText, ByVal mode As TextHorizontalMode)
        text.HorizontalMode = mode
    End Sub
End Class

Friend Class PackageEditor
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal layer As String)
        entity.Layer = layer
    End Sub
End Class

Friend Class PackageResolver
    Friend Shared Sub ReduceProject(ByVal obj As Entity)
        obj.Highlight()
    End Sub
End Class

Friend Class PackageService
    Friend Shared Function ReduceProject(ByVal owner As BlockTableRecord, ByVal entity As Entity) As ObjectId
        Return owner.AppendEntity(entity)
    End Function
End Class

Friend Class PageAttribute
    Friend Shared Function ReduceProject() As ResultBuffer
        Return New ResultBuffer()
    End Function
End Class

Friend Class PageCollection
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.Tablestyle
    End Function
End Class

Friend Class PageTable
    Friend Shared Sub ReduceProject(ByVal tr As Transaction)
        tr.Dispose()
    End Sub
End Class

Friend Class PaneLoader
    Friend Shared Sub ReduceProject(ByVal circle As Circle, ByVal center As Point3d)
        circle.Center = center
    End Sub
End Class

Friend Class PathDesigner
    Friend Shared Sub ReduceProject(ByVal text As DBText, ByVal rotation As Double)
        text.Rotation = rotation
    End Sub
End Class

Friend Class PathScope
    Friend Shared Sub ReduceProject(ByVal text As MText, ByVal location As Point3d)
        text.Location = location
    End Sub
End Class

Partial Class PcitureType
    Friend Shared Sub ReduceProject(ByVal text As DBText, ByVal mode As TextVerticalMode)
        text.VerticalMode = mode
    End Sub
End Class

Partial Class PluginContext
    Friend Shared Function ReduceProject(ByVal record As BlockTableRecord) As ObjectId
        Return record.DrawOrderTableId
    End Function
End Class

Partial Class PluginFactory
    Friend Shared Function ReduceProject(ByVal curve As Curve) As Point3d
        Return curve.StartPoint
    End Function
End Class

Partial Class PluginProvider
    Friend Shared Sub ReduceProject(ByVal entity As Entity)
        entity.SetDatabaseDefaults()
    End Sub
End Class

Partial Class ProcessCollection
    Friend Shared Function ReduceProject(ByVal tr As Transaction) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return tr.TransactionManager
    End Function
End Class

Partial Class ProjectContext
    Friend Shared Sub ReduceProject(ByVal obj As DBObject)
        obj.Erase()
    End Sub
End Class

Partial Class ProjectDictionary
    Friend Shared Function ReduceProject(ByVal obj As DBObject, ByVal appName As String) As ResultBuffer
        Return obj.GetXDataForApplication(appName)
    End Function
End Class

Partial Class ProjectOptions
    Friend Shared Sub ReduceProject(ByRef point As Point3d, ByVal coordinates As Double())
        point = New Point3d(coordinates)
    End Sub
End Class

Partial Class ProjectSite
    Friend Shared Function ReduceProject() As RegAppTableRecord
        Return New RegAppTableRecord()
    End Function
End Class

Partial Class ProjectToken
    Friend Shared Function ReduceProject(ByVal circle As Circle) As Double
        Return circle.Center.X
    End Function
End Class

Partial Class QueueCollection
    Friend Shared Sub ReduceProject(ByVal reference As BlockReference, ByVal position As Point3d)
        reference.Position = position
    End Sub
End Class

Partial Class QueueService
    Friend Shared Function ReduceProject() As PromptSelectionOptions
        Return New PromptSelectionOptions()
    End Function
End Class

Partial Class QueueSettings
    Friend Shared Sub ReduceProject(ByVal text As MText, ByVal contents As String)
        text.Contents = contents
    End Sub
End Class

Partial Class ReferenceResolver
    Friend Shared Function ReduceProject(ByVal doc As Document) As Editor
        Return doc.Editor
    End Function
End Class

Partial Class ReferenceSerializer
    Friend Shared Function ReduceProject(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode, ByVal openErased As Boolean) As DBObject
        Return tr.GetObject(id, mode, openErased)
    End Function
End Class

Partial Class ResourceDesigner
    Friend Shared Function ReduceProject(ByVal point As Point3d) As Double
        Return point.Z
    End Function
End Class

Partial Class ResourceManager
    Friend Shared Sub ReduceProject(ByVal record As LayerTableRecord, ByVal value As Boolean)
        record.IsLocked = value
    End Sub
End Class

Partial Class SelectionList
    Friend Shared Function ReduceProject(ByVal vector As Vector3d) As Matrix3d
        Return Matrix3d.Displacement(vector)
    End Function
End Class

Partial Class ServerEventArgs
    Friend Shared Function ReduceProject(ByVal group As Group) As ObjectId()
        Return group.GetAllEntityIds()
    End Function
End Class

Partial Class ServerInfo
    Friend Shared Sub ReduceProject(ByVal options As PromptOptions, ByVal message As String)
        options.Message = message
    End Sub
End Class

Partial Class ServerResolver
    Friend Shared Sub ReduceProject(ByVal circle As Circle, ByVal radius As Double)
        circle.Radius = radius
    End Sub
End Class

Partial Class SolutionResolver
    Friend Shared Sub ReduceProject(ByVal definition As DBText, ByVal position As Point3d)
        definition.Position = position
    End Sub
End Class

Partial Class SolutionType
    Friend Shared Sub ReduceProject(ByVal tr As Transaction, ByVal obj As DBObject, ByVal add As Boolean)
        tr.AddNewlyCreatedDBObject(obj, add)
    End Sub
End Class

Partial Class StoreInvoker
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.LayerTableId
    End Function
End Class

Partial Class StoreSet
    Friend Shared Sub ReduceProject(ByVal pline As Polyline, ByVal index As Integer, ByVal point As Point2d, ByVal bulge As Double, ByVal startWidth As Double, ByVal endWidth As Double)
        pline.AddVertexAt(index, point, bulge, startWidth, endWidth)
    End Sub
End Class

Partial Class StoreTable
    Friend Shared Function ReduceProject(ByVal selected As SelectedObject) As ObjectId
        Return selected.ObjectId
    End Function
End Class

Partial Class StreamProvider
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.RegAppTableId
    End Function
End Class

Partial Class StubContext
    Friend Shared Function ReduceProject(ByVal manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager) As Transaction
        Return manager.StartTransaction()
    End Function
End Class

Partial Class StubEditor
    Friend Shared Function ReduceProject(ByVal manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager) As Transaction
        Return manager.StartTransaction()
    End Function
End Class

Partial Class StubStack
    Friend Shared Function ReduceProject(ByVal editor As Editor) As ViewTableRecord
        Return editor.GetCurrentView()
    End Function
End Class

Partial Class Symbol
    Friend Shared Sub ReduceProject(ByVal name As String, ByVal value As Object)
        Application.SetSystemVariable(name, value)
    End Sub
End Class

Partial Class SymbolLayout
    Friend Shared Sub ReduceProject(ByVal editor As Editor, ByVal message As String)
        editor.WriteMessage(message)
    End Sub
End Class

Partial Class SymbolToken
    Friend Shared Sub ReduceProject(ByVal definition As AttributeDefinition, ByVal tag As String)
        definition.Tag = tag
    End Sub
End Class

Partial Class TemplateEditor
    Friend Shared Function ReduceProject(ByVal left As ObjectId, ByVal right As ObjectId) As Boolean
        Return left <> right
    End Function
End Class

Partial Class TemplateFactory
    Friend Shared Function ReduceProject(ByVal view As ViewTableRecord) As Double
        Return view.Width
    End Function
End Class

Partial Class TemplateSet
    Friend Shared Function ReduceProject(ByVal result As PromptPointResult) As Point3d
        Return result.Value
    End Function
End Class

Partial Class TextFileEditor
    Friend Shared Sub ReduceProject(ByVal pline As Polyline, ByVal closed As Boolean)
        pline.Closed = closed
    End Sub
End Class

Partial Class TextFileHelperDatabaseLayout
    Friend Shared Function ReduceProject(ByVal text As MText) As String
        Return text.Contents
    End Function
End Class

Partial Class Toolbar
    Friend Shared Function ReduceProject(ByVal definition As AttributeDefinition) As String
        Return definition.Tag
    End Function
    Friend Shared Function ReduceProject(ByVal reference As AttributeReference) As String
        Return reference.TextString
    End Function
End Class

Partial Class ToolbarContext
    Friend Shared Function ReduceProject(ByVal group As Group, ByVal entity As Entity) As Boolean
        Return group.Has(entity)
    End Function
End Class

Partial Class ToolbarConverter
    Friend Shared Function ReduceProject(ByVal left As Point3d, ByVal right As Point3d) As Boolean
        Return left = right
    End Function
End Class

Friend Class ToolbarInfo
    Friend Shared Sub ReduceProject(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.SelectEverythingInAperture = value
    End Sub
End Class

Friend Class ToolbarScope
    Friend Shared Function ReduceProject(ByVal editor As Editor, ByVal jig As Jig) As PromptResult
        Return editor.Drag(jig)
    End Function
End Class

Friend Class ToolboxDictionary
    Friend Shared Sub ReduceProject(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.AllowSubSelections = value
    End Sub
End Class

Friend Class ToolboxQueue
    Friend Shared Function ReduceProject(ByVal attribute As AttributeReference) As String
        Return attribute.Tag
    End Function
End Class

Friend Class TreeNodeLoader
    Friend Shared Function ReduceProject(ByVal prompts As JigPrompts, ByVal options As JigPromptPointOptions) As PromptPointResult
        Return prompts.AcquirePoint(options)
    End Function
End Class

Friend Class VectorCollection
    Friend Shared Function ReduceProject(ByVal draw As Autodesk.AutoCAD.GraphicsInterface.WorldDraw) As Autodesk.AutoCAD.GraphicsInterface.WorldGeometry
        Return draw.Geometry
    End Function
End Class

Friend Class VectorInfo
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.NamedObjectsDictionaryId
    End Function
End Class

Friend Class ViewScope
    Friend Shared Function ReduceProject(ByVal reference As BlockReference) As AttributeCollection
        Return reference.AttributeCollection
    End Function
End Class

Friend Class ViewSerializer
    Friend Shared Function ReduceProject() As Xrecord
        Return New Xrecord()
    End Function
End Class

Friend Class Window
    Friend Shared Function ReduceProject() As Point3dCollection
        Return New Point3dCollection()
    End Function
End Class

Friend Class WindowAttribute
    Friend Shared Sub ReduceProject(ByVal options As PromptSelectionOptions, ByVal value As Boolean)
        options.SingleOnly = value
    End Sub
End Class

Friend Class WindowLayout
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal scale As Double)
        entity.LinetypeScale = scale
    End Sub
End Class

Friend Class WindowProvider
    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form)
        Application.ShowModelessDialog(form)
    End Sub
End Class

Friend Class WindowQueue
    Friend Shared Function ReduceProject(ByVal dictionary As DBDictionary, ByVal key As String) As ObjectId
        Return dictionary.GetAt(key)
    End Function
End Class

Friend Class WindowService
    Friend Shared Function ReduceProject() As Polyline
        Return New Polyline()
    End Function
End Class

Friend Class XmlFileDesigner
    Friend Shared Function ReduceProject(ByVal table As Autodesk.AutoCAD.DatabaseServices.SymbolTable, ByVal name As String) As Boolean
        Return table.Has(name)
    End Function
End Class

Friend Class XmlFileFactory
    Friend Shared Sub ReduceProject(ByVal options As PromptSelectionOptions, ByVal message As String)
        options.MessageForAdding = message
    End Sub
End Class

Friend Class XmlFileList
    Friend Shared Sub ReduceProject(ByVal text As DBText, ByVal height As Double)
        text.Height = height
    End Sub
End Class

Friend Class XmlFileStream
    Friend Shared Function ReduceProject(ByVal point As Point3d) As Double
        Return point.X
    End Function
End Class
