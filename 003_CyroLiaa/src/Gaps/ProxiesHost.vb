' Proxies that stand for host (CAD) members: one line each, called as their call sites imply.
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

Friend Class ActionSerializer
    Friend Shared Function ReduceProject(ByVal dictionary As DBDictionary, ByVal key As String) As ObjectId
        Return dictionary.GetAt(key)
    End Function
End Class

Friend Class ActivatorTable
    Friend Shared Sub ReduceProject(ByRef point As Point2d, ByVal x As Double, ByVal y As Double)
        point = New Point2d(x, y)
    End Sub
End Class

Friend Class ActivityTable
    Friend Shared Function ReduceProject(ByVal point As Point3d, ByVal index As Integer) As Double
        Return point(index)
    End Function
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

Friend Class AssistantConverter
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal colorIndex As Integer)
        entity.ColorIndex = colorIndex
    End Sub
End Class

Friend Class BuilderProvider
    Friend Shared Sub ReduceProject(ByVal attribute As AttributeReference, ByVal text As String)
        attribute.TextString = text
    End Sub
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

Friend Class ConditionTable
    Friend Shared Function ReduceProject(ByVal point As Point3d) As Double
        Return point.Y
    End Function
End Class

Friend Class ContextManager
    Friend Shared Function ReduceProject(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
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

Friend Class DeploymentResolver
    Friend Shared Function ReduceProject(ByVal result As PromptResult) As PromptStatus
        Return result.Status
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

Friend Class DirectoryLoader
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return SymbolUtilityServices.GetBlockModelSpaceId(db)
    End Function
End Class

Friend Class DirectorySerializer
    Friend Shared Function ReduceProject(ByVal db As Database) As ObjectId
        Return db.BlockTableId
    End Function
End Class

Friend Class DomainCollection
    Friend Shared Sub ReduceProject(ByVal pline As Polyline, ByVal index As Integer, ByVal point As Point2d)
        pline.SetPointAt(index, point)
    End Sub
End Class

Friend Class EmulatorAttribute
    Friend Shared Function ReduceProject(ByVal documents As DocumentCollection) As Document
        Return documents.MdiActiveDocument
    End Function
End Class

Friend Class FormStack
    Friend Shared Function ReduceProject(ByVal values As TypedValue()) As SelectionFilter
        Return New SelectionFilter(values)
    End Function
End Class

Friend Class IconManager
    Friend Shared Function ReduceProject(ByVal db As Database) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return db.TransactionManager
    End Function
End Class

Friend Class IconResolver
    Friend Shared Function ReduceProject(ByVal extents As Extents3d) As Point3d
        Return extents.MinPoint
    End Function
End Class

Friend Class ImageSite
    Friend Shared Function ReduceProject(ByVal table As SymbolTable, ByVal name As String) As ObjectId
        Return table(name)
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

Friend Class MemoryStream
    Friend Shared Function ReduceProject(ByVal result As PromptSelectionResult) As SelectionSet
        Return result.Value
    End Function
End Class

Friend Class MethodContext
    Friend Shared Sub ReduceProject(ByVal table As Table, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        table.Cells(row, column).TextString = text
    End Sub
End Class

Friend Class MethodHelper
    Friend Shared Function ReduceProject(ByVal tr As Transaction, ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
        Return tr.GetObject(id, mode)
    End Function
End Class

Friend Class MethodSite
    Friend Shared Sub ReduceProject(ByVal buffer As ResultBuffer, ByVal value As TypedValue)
        buffer.Add(value)
    End Sub
End Class

Friend Class OptionsDictionary
    Friend Shared Function ReduceProject(ByVal form As System.Windows.Forms.Form) As EditorUserInteraction
        Return Application.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(form)
    End Function
End Class

Friend Class OutlineList
    Friend Shared Function ReduceProject(ByVal buffer As ResultBuffer) As TypedValue()
        Return buffer.AsArray()
    End Function
End Class

Friend Class PackageEditor
    Friend Shared Sub ReduceProject(ByVal entity As Entity, ByVal layer As String)
        entity.Layer = layer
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

Friend Class PageTable
    Friend Shared Sub ReduceProject(ByVal tr As Transaction)
        tr.Dispose()
    End Sub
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

Partial Class StoreTable
    Friend Shared Function ReduceProject(ByVal selected As SelectedObject) As ObjectId
        Return selected.ObjectId
    End Function
End Class

Partial Class StubContext
    Friend Shared Function ReduceProject(ByVal manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager) As Transaction
        Return manager.StartTransaction()
    End Function
End Class

Partial Class SymbolToken
    Friend Shared Sub ReduceProject(ByVal definition As AttributeDefinition, ByVal tag As String)
        definition.Tag = tag
    End Sub
End Class

Partial Class TemplateEditor
    Friend Shared Function ReduceProject(ByVal left As ObjectId, ByVal right As ObjectId) As Boolean
        Return left = right
    End Function
End Class

Partial Class Toolbar
    Friend Shared Function ReduceProject(ByVal definition As AttributeDefinition) As String
        Return definition.Tag
    End Function
End Class

Friend Class ToolboxQueue
    Friend Shared Function ReduceProject(ByVal attribute As AttributeReference) As String
        Return attribute.Tag
    End Function
End Class

Friend Class ViewScope
    Friend Shared Function ReduceProject(ByVal reference As BlockReference) As AttributeCollection
        Return reference.AttributeCollection
    End Function
End Class

Friend Class XmlFileDesigner
    Friend Shared Function ReduceProject(ByVal table As SymbolTable, ByVal name As String) As Boolean
        Return table.Has(name)
    End Function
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
