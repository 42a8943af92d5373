''' <summary>
''' Turns each AutoCAD ObjectId in nec into a StubTable. The id's AssemblyScope entries are rebuilt
''' with the id attached and looked up in blanko. Where that lookup gives the checked result, the
''' matching lovCut entry is passed with blanko to PaneCollection.FreeView. After further passes
''' over blanko, the StubTable gets that list, a cg value derived from a1sDispose, and the id
''' itself.
''' </summary>
Module AspectContext
    ''' <summary>
    ''' Builds one StubTable per id in nec, in the order of nec, and returns them in lov.
    ''' </summary>
    Friend Function FreeView(ByVal nec As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId), ByVal lovCut As List(Of AssemblyScope)) As List(Of StubTable)

        Dim lov As List(Of StubTable) = DialogEventArgs.FreeView()
        Dim schdoTesns As Long
        ' The loop index is a Long, but every use converts it with CInt, so an index above
        ' Int32.MaxValue raises OverflowException.
        For gbglov As Long = PackageScope.FreeView(150060) To ResourceInfo.FreeView(nec) - PackageScope.FreeView(150064) Step PackageScope.FreeView(150108)

            Dim a1sDispose As New List(Of Object)
            Dim xas As New StubTable
            Dim blanko As New List(Of AssemblyScope)
            Dim unre As New List(Of AssemblyScope)
            Dim wurschtList As New List(Of Integer)

            ' a1sDispose and wurschtList are created fresh for each id before this call, so
            ' nothing carries over between ids; a1sDispose is what xas.cg is later derived from.
            Dim newVal As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), nec(CInt(gbglov)), wurschtList, a1sDispose)
            unre = ComponentInvoker.FreeView(nec(CInt(gbglov)), "", PackageScope.FreeView(150068) <> 0, PackageScope.FreeView(150072))

            Dim urieinTesns As Long = CommandFactory.FreeView(unre) - PackageScope.FreeView(150076)
            XmlFileConverter.FreeView(blanko)
            For h As Long = PackageScope.FreeView(150080) To urieinTesns Step PackageScope.FreeView(150100)
                Dim ch As New AssemblyScope
                schdoTesns = schdoTesns + PackageScope.FreeView(150084)
                Dim eineZuDoa As Long
                ' Only uriDisposed and uriLength are copied from the entry at h; userDataCache is
                ' replaced and aw is set to the current id, so the lookups compare this rebuilt
                ' entry rather than the original.
                ch.uriDisposed = ToolbarConverter.FreeView(unre, CInt(h)).uriDisposed
                ch.uriLength = ToolbarConverter.FreeView(unre, CInt(h)).uriLength
                ch.userDataCache = PackageScope.aaa(150088)
                ch.aw = nec(CInt(gbglov))

                eineZuDoa = ContextDictionary.fe.DetachTreeNode(blanko, ch)

                ' The lovCut lookup runs only when the blanko lookup returns this value, and its
                ' own result is then reused as the index into lovCut.
                If eineZuDoa = PackageScope.FreeView(150096) Then

                    ' Any exception from the lovCut lookup, from indexing lovCut with its result
                    ' or from PaneCollection.FreeView is discarded, so that entry is skipped and
                    ' the inner loop goes on.
                    Try
                        eineZuDoa = ContextDictionary.fe.DetachTreeNode(lovCut, ch)
                        PaneCollection.FreeView(blanko, ToolbarConverter.FreeView(lovCut, CInt(eineZuDoa)))
                    Catch ex As Exception
                    End Try
                End If

            Next

            ' blanko is replaced by the returned list, so the calls below and xas work on that
            ' list.
            blanko = ActivatorInvoker.FreeView(blanko)

            ServerProvider.FreeView(blanko, nec(CInt(gbglov)))

            xas.FreeView(blanko)

            xas.cg = DomainSettings.FreeView(ClientEditor.FreeView(a1sDispose, PackageScope.FreeView(150104)))
            xas.uriDisposed = nec(CInt(gbglov))

            Package.FreeView(lov, xas)

        Next

        ' When the outer loop makes no passes, lov is returned exactly as
        ' DialogEventArgs.FreeView() produced it.
        Return lov

    End Function
End Module
