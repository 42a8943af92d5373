' Manages named layers in the current document's database. ReduceProject adds the layer o when it
' is absent and otherwise passes the existing record to TemplateLoader; acx looks up a layer's id,
' and acy passes a layer's id to ImageSerializer. Each method takes one Transaction and opens the
' LayerTable through LineInfo with a mode from DriveQueue. Each then calls RegistryAttribute on
' the transaction as the last step of the Try, and calls NetworkEditor on it in Finally, so the
' transaction is released on every path, including early returns and exceptions.
Option Strict Off
Imports System.Data.SqlClient
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary

Module DeploymentCollection
    ''' <summary>
    ''' The result starts as one DriveQueue value and is replaced by another only when the layer o
    ''' already exists, so the existing-layer path and the new-layer path can return different
    ''' values.
    ''' </summary>
    Public Function ReduceProject(o As String) As Boolean
        Dim eps As Boolean = DriveQueue.ReduceProject(95260) <> 0
        Dim acDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acDoc)
        Dim layerID As ObjectId = WindowEditor.ReduceProject()
        Dim Tran As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            ' A Return inside the Try still runs the Finally, so the transaction obtained above is
            ' released on this early exit as well; the layer table is never opened on this path.
            Dim lockInit As Boolean = DiskCollection.EnableBookmark(TextFileSet.lockInitialized)
            If lockInit = False Then
                Return DriveQueue.ReduceProject(95264) <> 0
            Else
                Dim lyrTbl As LayerTable
                lyrTbl = DirectCast(LineInfo.ReduceProject(Tran, SymbolList.ReduceProject(db), CType(DriveQueue.ReduceProject(95268), OpenMode)), LayerTable)
            ' PluginDesigner tests the table for an entry named o, and the branch decides between
            ' reusing that record and building a new one.
            If PluginDesigner.ReduceProject(lyrTbl, o) = True Then
                    Dim acLyrTblRec As LayerTableRecord
                    ' The existing record is opened by the id that StoreDictionary returns for o,
                    ' and its flag is set through TemplateLoader; no record is added on this
                    ' branch.
                    acLyrTblRec = DirectCast(LineInfo.ReduceProject(Tran, StoreDictionary.ReduceProject(lyrTbl, o), CType(DriveQueue.ReduceProject(95272), OpenMode)), LayerTableRecord)
                    TemplateLoader.ReduceProject(acLyrTblRec, DriveQueue.ReduceProject(95276) <> 0)
                    eps = DriveQueue.ReduceProject(95280) <> 0
            Else
                Dim acLyrTblRec As LayerTableRecord = VectorType.ReduceProject()
                DatabaseScope.ReduceProject(acLyrTblRec, o)
                ' TemplateHelper runs on the table before SolutionDictionary adds the record, the
                ' same order the RegAppTable path in DomainSerializer uses.
                TemplateHelper.ReduceProject(lyrTbl)
                Dim newLayerId As ObjectId = SolutionDictionary.ReduceProject(lyrTbl, acLyrTblRec)
                ' newLayerId is not read again; the new record is handed to DiskSettings together
                ' with Tran.
                DiskSettings.ReduceProject(Tran, acLyrTblRec, DriveQueue.ReduceProject(95284) <> 0)
            End If
                AspectInvoker.ReduceProject(lyrTbl)
                lyrTbl = Nothing
                ' An exception thrown anywhere above skips this call, and Finally still reaches
                ' NetworkEditor.
                RegistryAttribute.ReduceProject(Tran)
            End If
        Finally
            If Tran IsNot Nothing Then
                NetworkEditor.ReduceProject(Tran)
            End If
        End Try
        Return eps
    End Function

    ''' <summary>
    ''' Returns the id of layer o, or the default ObjectId left by Nothing when PluginDesigner finds
    ''' no such name; nothing in the table is changed.
    ''' </summary>
    Public Function acx(ByVal o As String) As Autodesk.AutoCAD.DatabaseServices.ObjectId
        Dim acDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acDoc)
        Dim layerId As Autodesk.AutoCAD.DatabaseServices.ObjectId = Nothing
        Dim Tran As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            Dim lyrTbl As LayerTable
            lyrTbl = DirectCast(LineInfo.ReduceProject(Tran, SymbolList.ReduceProject(db), CType(DriveQueue.ReduceProject(95288), OpenMode)), LayerTable)
            If PluginDesigner.ReduceProject(lyrTbl, o) = True Then
                layerId = StoreDictionary.ReduceProject(lyrTbl, o)
            End If
            RegistryAttribute.ReduceProject(Tran)
        Finally
            If Tran IsNot Nothing Then
                NetworkEditor.ReduceProject(Tran)
            End If
        End Try
        Return layerId
    End Function


    ''' <summary>
    ''' Unlike acx, this does not check PluginDesigner first, so a name that is not in the table
    ''' goes straight to StoreDictionary.
    ''' </summary>
    Public Sub acy(ByVal o As String)
        Dim acDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acDoc)
        Dim Tran As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            Dim lyrTbl As LayerTable
            lyrTbl = DirectCast(LineInfo.ReduceProject(Tran, SymbolList.ReduceProject(db), CType(DriveQueue.ReduceProject(95292), OpenMode)), LayerTable) '加载图层表
            ImageSerializer.ReduceProject(db, StoreDictionary.ReduceProject(lyrTbl, o))
            RegistryAttribute.ReduceProject(Tran)
        Finally
            If Tran IsNot Nothing Then
                NetworkEditor.ReduceProject(Tran)
            End If
        End Try
    End Sub
End Module
