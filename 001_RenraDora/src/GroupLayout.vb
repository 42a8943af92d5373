' Builds one StubTable for each entity id taken from o and returns them in a list. For each id it
' reads the entity's XData and fetches its vertex entries through TemplateScope.GetVertices. Each
' entry becomes an AssemblyScope tagged with that id and is looked up in the per-entity list Addd.
' If the lookup returns a sentinel value, the entry is looked up in the caller's list x instead.
' Addd is then finished and stored in the new StubTable with the id.
Imports Autodesk.AutoCAD.DatabaseServices

Module GroupLayout
    Friend Function ReduceProject(ByVal o As List(Of ObjectId), ByVal x As List(Of AssemblyScope)) As List(Of StubTable)
        Dim s As ObjectId
        Dim pic As List(Of StubTable) = PaneSite.ReduceProject()
        Dim ude As Long = DriveQueue.ReduceProject(150036)
        Dim bbx As Long
        Dim ttx As Long
        For uix As Long = ude To StreamAttribute.ReduceProject(o) - DriveQueue.ReduceProject(150040) Step DriveQueue.ReduceProject(150084)
            ' s keeps the current id so that every AssemblyScope built in the inner loop gets it
            ' as aw.
            s = BitmapLoader.ReduceProject(o, CInt(uix))
            Dim DATA As List(Of Object) = MemoryAttribute.ReduceProject()
            Dim bufferLayer As New StubTable
            Dim Addd As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            Dim abc As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            Dim i As List(Of Integer) = DeploymentTable.ReduceProject()
            ' DATA is passed to ReadXData here and is read again when bufferLayer.cg is set.
            Dim dNValue As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(o, CInt(uix)), i, DATA)

            abc = TemplateScope.GetVertices(BitmapLoader.ReduceProject(o, CInt(uix)), "", DriveQueue.ReduceProject(150044) <> 0, DriveQueue.ReduceProject(150048))

            Dim upperHase As Long = MenuItemResolver.ReduceProject(abc) - DriveQueue.ReduceProject(150052)
            ClientSite.ReduceProject(Addd)

            For hase As Long = DriveQueue.ReduceProject(150056) To upperHase Step DriveQueue.ReduceProject(150076)
                Dim vders As AssemblyScope = Nothing
                ttx += DriveQueue.ReduceProject(150060)

                ' Only these two fields come from the vertex entry, and urlInstance and aw are the
                ' same for every entry of this entity.
                vders.lockInitialized = ImageService.ReduceProject(abc, CInt(hase)).lockInitialized
                vders.windowCollection = ImageService.ReduceProject(abc, CInt(hase)).windowCollection
                vders.urlInstance = DriveQueue.aaa(150064)
                vders.aw = s

                bbx = ContextDictionary.fe.OrderBookmark(Addd, vders)

                ' Only this sentinel result leads to a search of x, and the index found there
                ' picks the x entry that is handed on with Addd.
                If bbx = DriveQueue.ReduceProject(150072) Then
                    Try
                        bbx = ContextDictionary.fe.OrderBookmark(x, vders)
                        DatabaseManager.ReduceProject(Addd, ImageService.ReduceProject(x, CInt(bbx)))
                    Catch Y As Exception
                        ' Nothing is rethrown here, so the remaining entries and entities are
                        ' still processed.
                        ConditionService.ReduceProject(Y)
                        PartitionOptions.ReduceProject()
                    End Try

                End If
            Next
            Addd = ProcessAttribute.ReduceProject(Addd)
            DeploymentSerializer.ReduceProject(Addd, BitmapLoader.ReduceProject(o, CInt(uix)))

            bufferLayer.ReduceProject(Addd)
            bufferLayer.cg = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(DATA, DriveQueue.ReduceProject(150080)))
            bufferLayer.BoundaryId = BitmapLoader.ReduceProject(o, CInt(uix))
            StubToken.ReduceProject(pic, bufferLayer)
        Next

        Return pic
    End Function

End Module
