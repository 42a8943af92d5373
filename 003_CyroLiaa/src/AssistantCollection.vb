' Creates, looks up and hands on layers of the active document's database by name. Each method
' gets the document and its Database the same way, opens its own transaction, reads the LayerTable
' through it and ends with the same call on the transaction before Using disposes it. CreateLayer
' first passes ActivityDesigner.lockInitialized to OptionsInfo.EnableBookmark. When that check
' fails, it returns before the table is touched and without reaching that closing call.
Imports System
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices

Module AssistantCollection
    Public Function CreateLayer(ByVal layerName As String) As Boolean
        Dim capa As Database
        Dim doc As Document
        ' result keeps this starting value unless the layer already exists, so a newly created
        ' layer returns it unchanged.
        Dim result As Boolean = SolutionSite.ReduceProject(95268) <> 0
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)
        Dim acLayerId As ObjectId = LineList.ReduceProject()
        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then
                Return SolutionSite.ReduceProject(95272) <> 0
            End If

            Dim acLyrTbl As LayerTable = DirectCast(MethodHelper.ReduceProject(acTrans, StoreInvoker.ReduceProject(capa), CType(SolutionSite.ReduceProject(95276), OpenMode)), LayerTable)
            ' A name that passes this test on the table takes the existing-record branch, where
            ' the record is opened by that name; any other name gets a new record.
            If XmlFileDesigner.ReduceProject(acLyrTbl, layerName) Then
                ' The existing record is opened through the same transaction and passed to
                ' ResourceManager with a Boolean, and only after that is result replaced.
                Dim acLyrTblRec As LayerTableRecord = DirectCast(MethodHelper.ReduceProject(acTrans, ImageSite.ReduceProject(acLyrTbl, layerName), CType(SolutionSite.ReduceProject(95280), OpenMode)), LayerTableRecord)
                ResourceManager.ReduceProject(acLyrTblRec, SolutionSite.ReduceProject(95284) <> 0)
                result = SolutionSite.ReduceProject(95288) <> 0
            Else
                ' The new record is named before it is added to the table, ControlDesigner runs on
                ' the table ahead of the add, and SolutionType then receives the transaction
                ' together with the record already in the table.
                Dim acNewLyrTblRec As LayerTableRecord = OutlineInvoker.ReduceProject()
                IconEditor.ReduceProject(acNewLyrTblRec, layerName)
                ControlDesigner.ReduceProject(acLyrTbl)
                Dim acObjectId As ObjectId = DiskContext.ReduceProject(acLyrTbl, acNewLyrTblRec)
                SolutionType.ReduceProject(acTrans, acNewLyrTblRec, SolutionSite.ReduceProject(95292) <> 0)
            End If

            DirectoryOptions.ReduceProject(acLyrTbl)
            acLyrTbl = Nothing
            ComponentHelper.ReduceProject(acTrans)
        End Using

        Return result
    End Function

    ''' <summary>
    ''' When the name fails the table test, acLayerId is never assigned and the default ObjectId is
    ''' returned, which callers can detect with IsNull.
    ''' </summary>
    Public Function GetLayerId(ByVal layerName As String) As ObjectId
        Dim capa As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)
        Dim acLayerId As ObjectId
        Using acTrans As Autodesk.AutoCAD.DatabaseServices.Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            Dim acLyrTbl As LayerTable = DirectCast(MethodHelper.ReduceProject(acTrans, StoreInvoker.ReduceProject(capa), CType(SolutionSite.ReduceProject(95296), OpenMode)), LayerTable)
            If XmlFileDesigner.ReduceProject(acLyrTbl, layerName) Then
                acLayerId = ImageSite.ReduceProject(acLyrTbl, layerName)
            End If
            ComponentHelper.ReduceProject(acTrans)
        End Using

        Return acLayerId
    End Function

    Public Sub acy(ByVal layerName As String)
        Dim capa As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)
        Using acTrans As Autodesk.AutoCAD.DatabaseServices.Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            Dim acLyrTbl As LayerTable = DirectCast(MethodHelper.ReduceProject(acTrans, StoreInvoker.ReduceProject(capa), CType(SolutionSite.ReduceProject(95300), OpenMode)), LayerTable)
            ' No test on the name precedes this lookup, unlike GetLayerId.
            DialogDesigner.ReduceProject(capa, ImageSite.ReduceProject(acLyrTbl, layerName))
            ComponentHelper.ReduceProject(acTrans)
        End Using
    End Sub
End Module
