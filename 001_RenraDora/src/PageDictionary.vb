' Turns selected block ids into block records and flattens those records back into one list of
' view points. FreeView with SelView and ViewPool extracts data for the selected ids, builds view
' points for each id, and reuses entries already in ViewPool. It appends one MenuItemSerializer
' per pass to its result. ContainsBlock matches a record against a list by its bo id. FreeView
' with Layout gathers the view points stored in the records and leaves out those whose au marks
' them.
Imports Autodesk.AutoCAD.DatabaseServices

Module PageDictionary


    ''' <summary>
    ''' Builds one MenuItemSerializer per selected id, holding that block's view points and the selected
    ''' id, and returns them in View.
    ''' </summary>
    Public Function FreeView(ByVal SelView As List(Of ObjectId), ByVal ViewPool As List(Of AssemblyScope)) As List(Of MenuItemSerializer)
        Dim LastIndex, Index, i As Long
        Dim Counter As Long = 0
        ' View is the returned list and gains one record per pass of the outer loop.
        Dim View As List(Of MenuItemSerializer) = DriveList.FreeView()
        'Extract Blocks
        For x As Long = PackageScope.FreeView(91112) To ResourceInfo.FreeView(SelView) - PackageScope.FreeView(91116) Step PackageScope.FreeView(91168)
            Dim Source As List(Of Object) = DiskType.FreeView()
            Dim Block As New MenuItemSerializer
            Dim ProjectPath As List(Of AssemblyScope) = DiskToken.FreeView()
            Dim ViewList As List(Of AssemblyScope) = DiskToken.FreeView()
            Dim DkList As List(Of Integer) = EmulatorInfo.FreeView()

            ' Source is filled from the id at position x, and its contents decide which id the new
            ' view points carry and supply the record's Text.
            Dim Extracted As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), PartitionAttribute.FreeView(SelView, CInt(x)), DkList, Source)
            Dim BlckID As New ObjectId
            ' The selected id is kept only when Source holds more entries than the threshold and
            ' the checked entry matches the expected key; otherwise BlckID takes the value from
            ' BookmarkService.
            If (MenuType.FreeView(Source) > PackageScope.FreeView(91120)) Then
                If GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(Source, PackageScope.FreeView(91124))), NodeEventArgs.FreeView(5375)) Then
                    BlckID = PartitionAttribute.FreeView(SelView, CInt(x))
                Else
                    BlckID = BookmarkService.FreeView()
                End If
            Else
                BlckID = BookmarkService.FreeView()
            End If
            ' ViewList holds the raw view points for the same id, and only their uriDisposed and
            ' uriLength are carried into the new entries.
            ViewList = ComponentInvoker.FreeView(PartitionAttribute.FreeView(SelView, CInt(x)), "", PackageScope.FreeView(91128) <> 0, PackageScope.FreeView(91132))
            LastIndex = CommandFactory.FreeView(ViewList) - PackageScope.FreeView(91136)
            XmlFileConverter.FreeView(ProjectPath)
            For i = PackageScope.FreeView(91140) To LastIndex Step PackageScope.FreeView(91160)
                Dim N As New AssemblyScope
                Counter = Counter + PackageScope.FreeView(91144)
                N.uriDisposed = ToolbarConverter.FreeView(ViewList, CInt(i)).uriDisposed
                N.uriLength = ToolbarConverter.FreeView(ViewList, CInt(i)).uriLength
                N.userDataCache = PackageScope.aaa(91148)
                N.aw = BlckID
                ' ProjectPath is created fresh for each selected id, so this lookup finds
                ' duplicates only within the current block.
                Index = ContextDictionary.fe.DetachTreeNode(ProjectPath, N)
                If Index = PackageScope.FreeView(91156) Then 'New View Points Must be saved for Division
                    Try
                        ' The entry found in ViewPool is appended rather than N itself, so the
                        ' block shares the pool's object.
                        Index = ContextDictionary.fe.DetachTreeNode(ViewPool, N)
                        PaneCollection.FreeView(ProjectPath, ToolbarConverter.FreeView(ViewPool, CInt(Index)))

                    Catch ex As Exception
                        ' If the pool lookup or indexing throws, the error goes to VectorSite and
                        ' N is added instead, marked through au.
                        VectorSite.FreeView(ex)
                        N.au = NodeEventArgs.FreeView(21223)
                        PaneCollection.FreeView(ProjectPath, N)
                        DriveType.FreeView()
                    End Try

                End If
            Next

            ' Block stores the list returned here, and that same list is then passed with the id
            ' to ServerProvider.
            ProjectPath = ActivatorInvoker.FreeView(ProjectPath)
            ServerProvider.FreeView(ProjectPath, PartitionAttribute.FreeView(SelView, CInt(x)))
            Block.uriDisposed = ProjectPath
            Block.Text = DomainSettings.FreeView(ClientEditor.FreeView(Source, PackageScope.FreeView(91164)))
            Block.bo = PartitionAttribute.FreeView(SelView, CInt(x))

            DeploymentSite.FreeView(View, Block)
        Next
        Return View
    End Function


    ''' <summary>
    ''' Returns as soon as one entry's bo matches ToBeCheckedBlock.bo under FormHelper's comparison;
    ''' the value after the loop is returned only when no entry matched.
    ''' </summary>
    Friend Function ContainsBlock(ByVal Blocks As List(Of MenuItemSerializer), ByVal ToBeCheckedBlock As MenuItemSerializer) As Boolean
        'This Function Check whether Block Pont it refferes to a Unique Block
        For x As Integer = PackageScope.FreeView(91756) To View.FreeView(Blocks) - PackageScope.FreeView(91760) Step PackageScope.FreeView(91772)

            If FormHelper.FreeView(BitmapType.FreeView(Blocks, x).bo, ToBeCheckedBlock.bo, PackageScope.FreeView(91764) <> 0) Then

                Return PackageScope.FreeView(91768) <> 0
            End If
        Next

        Return PackageScope.FreeView(91776) <> 0
    End Function

    Friend Function FreeView(ByVal Layout As List(Of MenuItemSerializer)) As List(Of AssemblyScope)
        'Creates All Windows's LIFO Stack
        Dim Page As List(Of AssemblyScope) = DiskToken.FreeView()
        For x As Integer = PackageScope.FreeView(91780) To View.FreeView(Layout) - PackageScope.FreeView(91784) Step PackageScope.FreeView(91800)

            Dim WinCollect As MenuItemSerializer = BitmapType.FreeView(Layout, x)
            For j As Integer = PackageScope.FreeView(91788) To CommandFactory.FreeView(WinCollect.uriDisposed) - PackageScope.FreeView(91792) Step PackageScope.FreeView(91796)
                Dim LiFoView As AssemblyScope = ToolbarConverter.FreeView(WinCollect.uriDisposed, j)
                ' Entries whose au matches this key are skipped, so marked view points never reach
                ' Page.
                If Not GroupHelper.FreeView(LiFoView.au, NodeEventArgs.FreeView(7827)) Then
                    PaneCollection.FreeView(Page, LiFoView)
                End If
            Next
        Next
        Return Page
    End Function
End Module
