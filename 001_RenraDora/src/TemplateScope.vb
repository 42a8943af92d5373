' Works on the active AutoCAD document's database: it builds a polyline in model space from a
' point list, collects Line entities returned by a selection query into MethodProvider records,
' and tests an existing polyline by its ObjectId. The three database methods share one pattern:
' each gets a transaction from the current document's database, works inside Try, makes a closing
' call on the transaction on success, and releases it in Finally. There is no Catch, so any
' exception reaches the caller after that release. The parameterless OrderBookmark reads a stored
' integer and, on a mismatch, writes a message to the document and stores a new value.
Imports RenraDor.d
Imports RenraDor.g
Imports RenraDor.k
Imports RenraDor.c
Imports RenraDor.b
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices

Module TemplateScope

#Region "addPlineBookmark"
    ''' <summary>
    ''' Module-level state, set when the module is first used; the parameterless OrderBookmark
    ''' builds its message text around this object.
    ''' </summary>
    Public lockInitialized As Object = EmulatorInfo.ReduceProject()
    Public ga As Boolean = DriveQueue.ReduceProject(96176) <> 0

    'Создание полилинии
    Function OrderBookmark(ByVal points As List(Of AssemblyScope), Optional ByVal layerName As String = "", Optional ByVal colorIndex As Integer = 1, Optional ByVal closed As Boolean = True) As Autodesk.AutoCAD.DatabaseServices.ObjectId
        ' Assigned from the polyline only after it has been appended and added to the transaction;
        ' if a step fails, the exception leaves the function before this value is returned.
        Dim result As ObjectId = Nothing
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
        Dim tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim point As Point2d = Nothing

        Try
            Dim blockTable As BlockTable = LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), DriveQueue.ReduceProject(95996))
            Dim modelSpace As BlockTableRecord = LineInfo.ReduceProject(tr, StoreDictionary.ReduceProject(blockTable, BlockTableRecord.ModelSpace), DriveQueue.ReduceProject(96000))
            Dim pline As Polyline = IconSet.ReduceProject()
            ToolboxToken.ReduceProject(pline)

            Dim index As Integer
            ' Walks the list with start, offset and step taken from constants. Each element
            ' supplies two coordinates, lockInitialized and windowCollection, which fill the
            ' reused point before that point goes to the polyline.
            For index = DriveQueue.ReduceProject(96004) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(96008) Step DriveQueue.ReduceProject(96036)
                EmulatorTable.ReduceProject(point, ImageService.ReduceProject(points, index).lockInitialized, ImageService.ReduceProject(points, index).windowCollection)
                ' Passes the loop index as the vertex position, together with the point and three
                ' further numeric constants.
                FunctionLayout.ReduceProject(pline, index, point, DriveQueue.aaa(96012), DriveQueue.aaa(96020), DriveQueue.aaa(96028))
            Next

            ' When the point count equals one specific constant, one extra vertex is added. It
            ' takes its first coordinate from one element and its second from another, both chosen
            ' by constants.
            If MenuItemResolver.ReduceProject(points) = DriveQueue.ReduceProject(96040) Then
                EmulatorTable.ReduceProject(point, ImageService.ReduceProject(points, DriveQueue.ReduceProject(96048)).lockInitialized, ImageService.ReduceProject(points, DriveQueue.ReduceProject(96052)).windowCollection)
                FunctionLayout.ReduceProject(pline, DriveQueue.ReduceProject(96044), point, DriveQueue.aaa(96056), DriveQueue.aaa(96064), DriveQueue.aaa(96072))
            End If
            ' The colour index defaults to 1 when the caller gives none.
            StreamDesigner.ReduceProject(pline, colorIndex)
            ' The layer is set only when comparing layerName with the empty string does not give
            ' the constant result. With the default argument, the polyline keeps whatever layer it
            ' had after creation.
            If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(96080) <> 0) <> DriveQueue.ReduceProject(96084) Then TextFileSite.ReduceProject(pline, layerName)
            ' Closed defaults to True, so callers get a closed outline unless they pass False.
            WindowSet.ReduceProject(pline, closed)

            ' The entity must be in model space before it is added to the transaction and before
            ' its id is read.
            Dim appendedId As ObjectId = DriveInfo.ReduceProject(modelSpace, pline)
            DiskSettings.ReduceProject(tr, pline, DriveQueue.ReduceProject(96088) <> 0)
            result = StubQueue.ReduceProject(pline)
            AspectInvoker.ReduceProject(pline)

            ' Drops the local reference so the entity is reached after this point only through the
            ' id in result.
            pline = Nothing

            RegistryAttribute.ReduceProject(tr)
        Finally
            If Not tr Is Nothing Then NetworkEditor.ReduceProject(tr)
        End Try


        Return result
    End Function

#End Region

    Function OrderBookmark() As Boolean
        Dim resp As Boolean = DriveQueue.ReduceProject(96092) <> 0
        DiskCollection.CloneMemory(DiskCollection.zx(DriveQueue.ReduceProject(96096), ContextDictionary.fo))
        ' Reads a stored value under a fixed key and converts it to an integer. The same key is
        ' written again below when the value does not match.
        Dim tbb As Integer = (DiskInfo.ReduceProject(XmlFileCollection.ReduceProject(ControlSite.ReduceProject(OutlineProvider.ReduceProject(21406)))))
        If Not tbb = (DriveQueue.ReduceProject(96100)) Then

            resp = DriveQueue.ReduceProject(96104) <> 0
            ' Writes a message to the current document. The text is built by joining fixed strings
            ' around the module field lockInitialized.
            TreeNodeOptions.ReduceProject(BitmapService.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())), ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(lockInitialized, OutlineProvider.ReduceProject(21423)), lockInitialized), OutlineProvider.ReduceProject(21522)), lockInitialized)))
            ControlQueue.ReduceProject(OutlineProvider.ReduceProject(21406), (DriveQueue.ReduceProject(96108)))
        End If
        Return resp
    End Function

#Region "extractParams"
    ''' <summary>
    ''' Returns the same items list that was passed in, after each matching line has been handed to
    ''' it. Entities that are not Line objects are skipped.
    ''' </summary>
    Function UnregisterProject(ByVal items As List(Of MethodProvider), ByVal useLinkedData As Boolean) As List(Of MethodProvider)
        Dim intValues As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim dataValues As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim ids As List(Of ObjectId) = FileSite.ReduceProject()

        Dim args(DriveQueue.ReduceProject(96112) - 1) As Object
        args(DriveQueue.ReduceProject(96116)) = DriveQueue.ReduceProject(96120)
        ' Fills a template with an argument array whose size and single set entry come from
        ' constants. The result becomes the selection query.
        Dim query As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        Dim found As Boolean = ImageAttribute.ReduceProject(query)
        ' Replaces the list created above with the ids the query returns.
        ids = ImageAttribute.acv(query)

        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
        Dim tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))


        Try
            Dim index As Integer
            For index = DriveQueue.ReduceProject(96124) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(96128) Step DriveQueue.ReduceProject(96164)

                Dim ent As Entity = LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(ids, index), DriveQueue.ReduceProject(96132))
                If TypeOf ent Is Autodesk.AutoCAD.DatabaseServices.Line Then

                    Dim tx As New MethodProvider, acLine As Autodesk.AutoCAD.DatabaseServices.Line = ent
                    ' Reads the line's XData under a fixed application name into the two lists,
                    ' which are shared across every iteration.
                    DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), StubQueue.ReduceProject(acLine), intValues, dataValues)
                    ' With useLinkedData, extraValue comes from one XData entry; otherwise it
                    ' comes from the line's own id. Either way the value is converted with the
                    ' same call.
                    tx.extraValue = XmlFileCollection.ReduceProject(If(useLinkedData, ReferenceDesigner.ReduceProject(dataValues, DriveQueue.ReduceProject(96136)), CObj(StubQueue.ReduceProject(acLine))))
                    ' The three lockInitialized fields come from one point-valued property of the
                    ' line, and the three logSet fields below come from another. Each value is
                    ' rounded or formatted with a constant.
                    tx.lockInitialized.lockInitialized = DriveResolver.ReduceProject(Icon.ReduceProject(acLine), DriveQueue.ReduceProject(96140))
                    tx.lockInitialized.windowCollection = DriveResolver.ReduceProject(Icon.ReduceProject(acLine), DriveQueue.ReduceProject(96144))
                    tx.lockInitialized.urlInstance = DriveResolver.ReduceProject(Icon.ReduceProject(acLine), DriveQueue.ReduceProject(96148))
                    tx.logSet.lockInitialized = DriveResolver.ReduceProject(StoreAttribute.ReduceProject(acLine), DriveQueue.ReduceProject(96152))
                    tx.logSet.windowCollection = DriveResolver.ReduceProject(StoreAttribute.ReduceProject(acLine), DriveQueue.ReduceProject(96156))
                    tx.logSet.urlInstance = DriveResolver.ReduceProject(StoreAttribute.ReduceProject(acLine), DriveQueue.ReduceProject(96160))

                    BuilderManager.ReduceProject(items, tx)

                End If

            Next

            RegistryAttribute.ReduceProject(tr)
        Finally
            If Not tr Is Nothing Then NetworkEditor.ReduceProject(tr)
        End Try

        Return items
    End Function
#End Region

#Region "PolyData"
    ''' <summary>
    ''' Returns the test result for a polyline. For any other entity type, the constant-derived
    ''' default set below is returned unchanged.
    ''' </summary>
    Function ReduceProject(ByVal polylineId As ObjectId) As Boolean
        Dim result As Boolean = DriveQueue.ReduceProject(96168) <> 0
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
        Dim tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))

        Try
            Dim ent As Entity = LineInfo.ReduceProject(tr, polylineId, DriveQueue.ReduceProject(96172))
            If TypeOf ent Is Polyline Then

                Dim pline As Polyline = ent
                ' The result comes only from MenuItemLayout, working on the opened polyline.
                result = MenuItemLayout.ReduceProject(pline)

            End If

            RegistryAttribute.ReduceProject(tr)
        Finally
            If Not tr Is Nothing Then NetworkEditor.ReduceProject(tr)
        End Try

        Return result
    End Function
#End Region

End Module
