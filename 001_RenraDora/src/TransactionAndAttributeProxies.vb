' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Class PartitionFactory
    Friend Shared Function ReduceProject(db As Autodesk.AutoCAD.DatabaseServices.Database) As Autodesk.AutoCAD.DatabaseServices.TransactionManager
        Return db.TransactionManager
    End Function
End Class

Partial Class DiskSet
    Friend Shared Function ReduceProject(manager As Autodesk.AutoCAD.DatabaseServices.TransactionManager) As Transaction
        Return manager.StartTransaction()
    End Function
End Class

Partial Class RegistryAttribute
    Friend Shared Sub ReduceProject(tr As Transaction)
        tr.Commit()
    End Sub
End Class

Partial Class LineInfo
    Friend Shared Function ReduceProject(tr As Transaction, id As ObjectId, mode As OpenMode) As DBObject
        Return tr.GetObject(id, mode)
    End Function
End Class

Friend NotInheritable Class AspectProvider
    Friend Shared Function ReduceProject(form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
        Return Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(form)
    End Function
End Class

Friend NotInheritable Class DatabaseDictionary
    Friend Shared Function ReduceProject(attribute As AttributeReference) As String
        Return attribute.Tag
    End Function
End Class

Friend NotInheritable Class AddinManager
    Friend Shared Function ReduceProject(attribute As AttributeReference) As String
        Return attribute.TextString
    End Function
End Class

Friend NotInheritable Class TemplateContext
    Friend Shared Sub ReduceProject(attribute As AttributeReference, text As String)
        attribute.TextString = text
    End Sub
    Friend Shared Sub ReduceProject(attribute As AttributeDefinition, text As String)
        attribute.TextString = text
    End Sub
End Class

Friend NotInheritable Class AddinEditor
    Friend Shared Function ReduceProject(reference As BlockReference) As AttributeCollection
        Return reference.AttributeCollection
    End Function
End Class
