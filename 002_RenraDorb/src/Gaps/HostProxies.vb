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

Partial Class LineFactory
    Friend Shared Function NavigateCondition(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Partial Friend Class DirectoryToken
    Friend Shared Sub NavigateCondition(ByVal attribute As DBText, ByVal text As String)
        attribute.TextString = text
    End Sub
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

Partial Friend Class AssemblyProvider
    Friend Shared Function NavigateReference(ByVal form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Application.ShowModalDialog(form)
    End Function
End Class

Partial Friend Class SelectionEventArgs
    Friend Shared Function NavigateReference(ByVal attribute As DBText) As String
        Return attribute.TextString
    End Function
End Class

Partial Friend Class CommandQueue
    Friend Shared Sub NavigateReference(ByVal tr As Transaction)
        tr.Dispose()
    End Sub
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
    Friend Shared Sub NavigateReference(ByVal obj As DBObject)
        obj.Dispose()
    End Sub
End Class

Partial Friend Class PackageProvider
    Friend Shared Function NavigateReference(ByVal obj As DBObject) As ObjectId
        Return obj.ObjectId
    End Function
End Class

Partial Friend Class ToolbarInfo
    Friend Shared Function NavigateReference(ByVal reference As BlockReference) As AttributeCollection
        Return reference.AttributeCollection
    End Function
End Class

Partial Class OutlineDictionary
    Friend Shared Sub NavigateCondition(ByVal tr As Transaction)
        tr.Dispose()
    End Sub
End Class

Partial Module BuilderContext
    Friend Sub ShowMessage(ByVal text As String)
        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(text)
    End Sub
End Module

Partial Friend Class FunctionEventArgs
    Friend Shared Function NavigateReference(ByVal ex As Exception) As String
        Return ex.Message
    End Function
End Class
