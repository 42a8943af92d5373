' Places one MText label per selected drawing object and puts each label on a settings-defined
' layer. CloseToolbox is the command: it checks prerequisites, reads settings through AddinContext
' lookups, and asks for a selection and a placement mode. It then loops over the objects with a
' progress display and shows a summary at the end. For each object, the public
' NavigateReference(ObjectId, Boolean) picks the label position. It starts either from the
' entity's extents or from a vertex, and can refine that start by casting vertical rays through
' the outline segments, using the four-point intersection routine. Each geometry step opens its
' own transaction and hands it to CommandQueue in a Finally block.
Imports System.Windows.Forms
Imports Teigha.DatabaseServices
Imports Teigha.Geometry

Module OptionsResolver
    ''' <summary>
    ''' Runs the whole labelling command. Any failed check, declined prompt, empty selection or
    ''' cancel exits early. When the user cancels inside the loop, the final summary message and the
    ''' closing DiskFactory calls are skipped.
    ''' </summary>
    Public Sub CloseToolbox()
        Dim textId As ObjectId
        Dim insertPoint As Point3d
        ' When AddinManager.ee reports failure, a dialog built from AddinManager.ee.aae() is
        ' shown, and the command ends whatever the user answers.
        If Not AddinManager.ee.NavigateReference() Then
            Dim licenseResult As DialogResult = DomainResolver.NavigateReference(AddinManager.ee.aae())
            Exit Sub
        End If
        Dim isoLayer As String
        Dim objExploded As Boolean
        Dim arrComponentSpec() As Object
        Dim lstCollec As List(Of Object)
        Dim arrConnectedComponentSpecIndex() As Integer
        Dim lstConnected As List(Of Integer)
        Dim cdb As Teigha.DatabaseServices.Database
        Dim curDoc As HostMgd.ApplicationServices.Document
        Dim counter As Integer
        Dim arrIsoNumber() As Object
        Dim arrConnectedElevationIndex() As Integer
        Dim wndOptions As WindowSet
        Dim textScale As Double
        Dim i As Integer
        Dim arlPrevBuild() As Double
        Dim opt As DialogResult
        Dim holeCell, sizerImageInfo, holeString, unit As String
        ' ssAll gets an initial list here but is replaced by the selection dialog's dueSet before
        ' it is used.
        Dim ssAll As List(Of ObjectId) = StoreTable.NavigateReference()
        ' ReDim with an upper bound of n - 1 gives each array exactly n elements, where n is the
        ' count DirectorySet returns for that array.
        ReDim arrConnectedElevationIndex(DirectorySet.NavigateReference(74036) - 1)
        ReDim arrIsoNumber(DirectorySet.NavigateReference(74040) - 1)
        ReDim arrConnectedComponentSpecIndex(DirectorySet.NavigateReference(74044) - 1)
        ReDim arrComponentSpec(DirectorySet.NavigateReference(74048) - 1)
        lstConnected = ComponentFactory.NavigateReference()
        lstCollec = MemoryCollection.NavigateReference()
        ReDim arlPrevBuild(DirectorySet.NavigateReference(74052) - 1)
        Dim textSample As MText = Nothing
        ' When DatabaseStack reports a missing prerequisite, a message box asks the user. Only the
        ' one expected answer leads to the XmlFileDictionary dialog; any other answer ends the
        ' command.
        If Not DatabaseStack.NavigateReference() Then
            opt = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))),
                                                    DeviceSite.NavigateReference(11102),
                                                    CType(DirectorySet.NavigateReference(74056), MessageBoxButtons),
                                                    CType(DirectorySet.NavigateReference(74060), MessageBoxIcon))
            If opt <> DirectorySet.NavigateReference(74064) Then
                Exit Sub
            End If
            Using indexDialog As New XmlFileDictionary()
                Dim settingsResult As DialogResult = DomainResolver.NavigateReference(indexDialog)
            End Using
        End If
        ' The prerequisite is checked again because the dialog above may or may not have fixed it.
        ' If it still fails, the command stops without showing more prompts.
        If Not DatabaseStack.NavigateReference() Then Exit Sub

        Dim distDir As Double
        Dim MainXData As ConfigStream
        Dim objTran As Transaction
        Dim record As BlockTable
        Dim objB As BlockTableRecord
        Dim objHeight As Double
        ' Each settings read uses the same pattern: a fresh Object array is sized and a key is put
        ' in one slot, then the array goes to AddinContext.NavigateReference with AddinManager.ep.
        ' A new array is built for every lookup so no earlier key remains in it.
        Dim lookupArgs(DirectorySet.NavigateReference(74068) - 1) As Object
        lookupArgs(DirectorySet.NavigateReference(74072)) = DirectorySet.NavigateReference(74076)
        ' sizerImageInfo is read here only so it can go into the final summary text after the
        ' loop.
        sizerImageInfo = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, lookupArgs, Nothing))
        lookupArgs = New Object(DirectorySet.NavigateReference(74080) - 1) {}
        lookupArgs(DirectorySet.NavigateReference(74084)) = DirectorySet.NavigateReference(74088)
        ' textScale scales the label through NetworkLayout and also multiplies distDir before it
        ' is applied to each MText.
        textScale = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, lookupArgs, Nothing))))
        ' The three flags are set on the selection window before it is shown. After it closes, its
        ' dueSet becomes the working selection and the window is passed to AssemblyProvider.
        wndOptions = New WindowSet
        ResourceResolver.NavigateReference(wndOptions, DeviceSite.NavigateReference(12910))
        wndOptions.wn = DirectorySet.NavigateReference(74092) <> 0
        wndOptions.SelectCommand = DirectorySet.NavigateReference(74096) <> 0
        wndOptions.removeitem = DirectorySet.NavigateReference(74100) <> 0
        Dim selectResult As DialogResult = DomainResolver.NavigateReference(wndOptions)
        ssAll = wndOptions.dueSet
        AssemblyProvider.NavigateReference(wndOptions)
        ' The command stops when the selection count from Server equals a fixed value, before any
        ' prompt, progress or database work.
        If Server.NavigateReference(ssAll) = DirectorySet.NavigateReference(74104) Then Exit Sub
        ' The message text is joined from DeviceSite strings with DatabaseStack.pathPosition
        ' between them. The answer decides objExploded below.
        opt = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(
            DockingPaneHelper.NavigateReference(
                DockingPaneHelper.NavigateReference(
                    DockingPaneHelper.NavigateReference(
                        DockingPaneHelper.NavigateReference(
                            DockingPaneHelper.NavigateReference(
                                DockingPaneHelper.NavigateReference(
                                    DockingPaneHelper.NavigateReference(
                                        DockingPaneHelper.NavigateReference(
                                            DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(12979), DatabaseStack.pathPosition),
                                            DeviceSite.NavigateReference(13058)),
                                        DatabaseStack.pathPosition),
                                    DeviceSite.NavigateReference(13147)),
                                DatabaseStack.pathPosition),
                            DatabaseStack.pathPosition),
                        DeviceSite.NavigateReference(13212)),
                    DatabaseStack.pathPosition),
                DeviceSite.NavigateReference(13279))),
            DeviceSite.NavigateReference(13366),
            CType(DirectorySet.NavigateReference(74108), MessageBoxButtons),
            CType(DirectorySet.NavigateReference(74112), MessageBoxIcon))
        ' objExploded chooses how each label's start point is found. With one choice, the
        ' per-object routine takes a vertex and returns it at once. With the other, it uses the
        ' extents center and may refine it with the ray search.
        If opt = DirectorySet.NavigateReference(74116) Then
            objExploded = DirectorySet.NavigateReference(74120) <> 0
        Else
            objExploded = DirectorySet.NavigateReference(74124) <> 0
        End If
        ' The active document and its database are resolved once and shared by every transaction
        ' in the loop.
        curDoc = FileService.NavigateReference(MenuInfo.NavigateReference())
        cdb = ToolboxQueue.NavigateReference(curDoc)
        lookupArgs = New Object(DirectorySet.NavigateReference(74128) - 1) {}
        lookupArgs(DirectorySet.NavigateReference(74132)) = DirectorySet.NavigateReference(74136)
        ' holeString is the style value that ConnectionProvider later applies to every MText.
        ' ActionTable.TableExists is checked for it before any label is created.
        holeString = SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, lookupArgs, Nothing))
        Dim styleReady As Boolean = ActionTable.TableExists(holeString)
        ' The cancel state in DiskFactory.ez is checked before the progress display starts, so an
        ' earlier cancel ends the command here.
        If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(74140) <> 0, DirectorySet.NavigateReference(74144) <> 0) Then
            Exit Sub
        End If
        ' The progress display is given the selection size from Server, adjusted by a constant, as
        ' its range.
        DiskFactory.NavigateReference(DeviceSite.NavigateReference(13457), DirectorySet.NavigateReference(74148), CLng(Server.NavigateReference(ssAll) - DirectorySet.NavigateReference(74152)))
        lookupArgs = New Object(DirectorySet.NavigateReference(74156) - 1) {}
        lookupArgs(DirectorySet.NavigateReference(74160)) = DirectorySet.NavigateReference(74164)
        ' isoLayer is read from settings and prepared through WindowFactory.AddGroup. Each created
        ' label is later moved onto it with MoveToGroup.
        isoLayer = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, lookupArgs, Nothing))
        Dim layerReady As Boolean = WindowFactory.AddGroup(isoLayer)
        ' counter runs over the selection indexes. It is still in scope after the loop and goes
        ' into the summary message.
        For counter = DirectorySet.NavigateReference(74168) To Server.NavigateReference(ssAll) - DirectorySet.NavigateReference(74172) Step DirectorySet.NavigateReference(74432)
            ' The Catch below handles only Teigha.Runtime.Exception for one object. A drawing
            ' error on one entity skips that label, and the loop still updates progress and goes
            ' on to the next object.
            Try
                ' MainXData is the label anchor returned by the public NavigateReference, which
                ' receives the object and the placement mode. Its pathPosition and uriCache become
                ' the MText insertion point.
                MainXData = NavigateReference(BookmarkEventArgs.NavigateReference(ssAll, counter), objExploded)
                ' GetTableLayout fills the shared lstConnected and lstCollec lists for this
                ' object. The copy loop below reads from those lists, not from the returned list.
                Dim arrListComponentSpec As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(ssAll, counter), lstConnected, lstCollec)
                ' The number of copies comes from lstConnected, and the values come from lstCollec
                ' at the same index through ProcessOptions. Entries in arrComponentSpec past that
                ' count keep values from earlier objects.
                For i = DirectorySet.NavigateReference(74176) To ActivityProvider.NavigateReference(lstConnected) - DirectorySet.NavigateReference(74180) Step DirectorySet.NavigateReference(74184)
                    arrComponentSpec(i) = ProcessOptions.NavigateReference(CommandAttribute.NavigateReference(lstCollec, i))
                Next i
                ' After a VB For loop ends, i holds the first value past the range. This test
                ' therefore depends on how many spec entries were just copied. If too few were
                ' copied, no label is made for this object.
                If i >= DirectorySet.NavigateReference(74188) Then
                    ' The label text starts from one of two spec entries, chosen by EmulatorType's
                    ' test on another entry.
                    If EmulatorType.NavigateReference(arrComponentSpec(DirectorySet.NavigateReference(74192)), DirectorySet.NavigateReference(74196), DirectorySet.NavigateReference(74200) <> 0) Then
                        unit = NodeConverter.NavigateReference(arrComponentSpec(DirectorySet.NavigateReference(74204)))
                    Else
                        unit = NodeConverter.NavigateReference(arrComponentSpec(DirectorySet.NavigateReference(74208)))
                    End If
                    lookupArgs = New Object(DirectorySet.NavigateReference(74212) - 1) {}
                    lookupArgs(DirectorySet.NavigateReference(74216)) = DirectorySet.NavigateReference(74220)
                    ' The chosen text is formatted by AddinManager.ef, using a setting read
                    ' through AddinContext and converted by ProcessOptions, PluginLoader and
                    ' PackageSettings.
                    unit = AddinManager.ef.NavigateReference(unit, PackageSettings.NavigateReference(PluginLoader.NavigateReference(ProcessOptions.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, lookupArgs, Nothing)))))
                    ' distDir starts from DomainStream of the formatted text minus a constant. The
                    ' branches below may only increase it.
                    distDir = DomainStream.NavigateReference(unit) - DirectorySet.NavigateReference(74224)
                    ' textId is reset for every object, so a label from an earlier iteration is
                    ' never moved again at the end of this one.
                    textId = ObjectId.Null
                    ' One transaction covers the lookup, the creation and the adding of this
                    ' object's MText. The Finally passes it to CommandQueue even when the inner
                    ' Catch has run.
                    objTran = AspectSet.NavigateReference(Component.NavigateReference(cdb))
                    Try
                        Try
                            ' A label is built only when EmulatorSite's test on unit differs from
                            ' the constant. Otherwise no MText is created, textId stays Null and
                            ' the layer move is skipped.
                            If EmulatorSite.NavigateReference(unit, "", DirectorySet.NavigateReference(74228) <> 0) <> DirectorySet.NavigateReference(74232) Then
                                ' The block table and then its model space record are opened. objB
                                ' receives the new MText through ServerType.
                                record = CType(TreeNodeResolver.NavigateReference(objTran, DeviceCollection.NavigateReference(cdb), CType(DirectorySet.NavigateReference(74236), OpenMode)), BlockTable)
                                objB = CType(TreeNodeResolver.NavigateReference(objTran, AspectResolver.NavigateReference(record, BlockTableRecord.ModelSpace), CType(DirectorySet.NavigateReference(74240), OpenMode)), BlockTableRecord)
                                ' objHeight comes from one of two spec entries, chosen by
                                ' comparing a third entry with a DirectorySet.zv value.
                                objHeight = ContextHelper.NavigateReference(
                                    If(EmulatorType.NavigateReference(arrComponentSpec(DirectorySet.NavigateReference(74244)), DirectorySet.zv(74248), DirectorySet.NavigateReference(74256) <> 0),
                                       arrComponentSpec(DirectorySet.NavigateReference(74264)),
                                       arrComponentSpec(DirectorySet.NavigateReference(74260))))
                                lookupArgs = New Object(DirectorySet.NavigateReference(74268) - 1) {}
                                lookupArgs(DirectorySet.NavigateReference(74272)) = DirectorySet.NavigateReference(74276)
                                ' This condition combines a settings lookup with a test on a spec
                                ' entry and a test on whether objHeight equals a DirectorySet.zv
                                ' value. Only when IconAttribute accepts the result is the height
                                ' added to the label text.
                                If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(
                                    DockingPaneSite.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, lookupArgs, Nothing), DirectorySet.NavigateReference(74280) <> 0, DirectorySet.NavigateReference(74284) <> 0),
                                    XmlFileType.NavigateReference(
                                        DeploymentStream.NavigateReference(arrComponentSpec(DirectorySet.NavigateReference(74288)), DirectorySet.NavigateReference(74292), DirectorySet.NavigateReference(74296) <> 0),
                                        If(objHeight = DirectorySet.zv(74300), 1, 0) = DirectorySet.NavigateReference(74308)))) Then
                                    ' The two DeviceSite strings tested here are the same ones
                                    ' that later wrap the formatted height in textParts. The
                                    ' result decides whether the spec value and height are added
                                    ' as separate parts or through CommandEditor.
                                    If DiskHelper.NavigateReference(unit, DeviceSite.NavigateReference(5897)) And DiskHelper.NavigateReference(unit, DeviceSite.NavigateReference(9256)) Then
                                        ' textParts is filled in order: a prefix string, unit, a
                                        ' separator string, a spec entry, a delimiter, the
                                        ' formatted height and a closing delimiter. DeviceTable
                                        ' then builds the new unit from them.
                                        Dim textParts(DirectorySet.NavigateReference(74312) - 1) As String
                                        textParts(DirectorySet.NavigateReference(74316)) = DeviceSite.NavigateReference(13528)
                                        textParts(DirectorySet.NavigateReference(74320)) = unit
                                        textParts(DirectorySet.NavigateReference(74324)) = DeviceSite.NavigateReference(13535)
                                        textParts(DirectorySet.NavigateReference(74328)) = SolutionScope.CloseToolbox(arrComponentSpec(DirectorySet.NavigateReference(74332)))
                                        textParts(DirectorySet.NavigateReference(74336)) = DeviceSite.NavigateReference(5897)
                                        textParts(DirectorySet.NavigateReference(74340)) = CommandInvoker.NavigateReference(ActionInfo.NavigateReference(objHeight))
                                        textParts(DirectorySet.NavigateReference(74344)) = DeviceSite.NavigateReference(9256)
                                        unit = DeviceTable.NavigateReference(textParts)
                                        ' distDir is raised to at least a width made from the spec
                                        ' text and the height text, each measured by DomainStream,
                                        ' plus a constant. For example, if distDir were 5 and that
                                        ' bound 8, distDir becomes 8; if distDir were 10, it stays
                                        ' 10.
                                        If distDir < DomainStream.NavigateReference(SolutionScope.CloseToolbox(arrComponentSpec(DirectorySet.NavigateReference(74348)))) - DirectorySet.NavigateReference(74352) +
                                            (DomainStream.NavigateReference(CommandInvoker.NavigateReference(ActionInfo.NavigateReference(objHeight))) - DirectorySet.NavigateReference(74356)) + DirectorySet.NavigateReference(74360) Then
                                            distDir = DomainStream.NavigateReference(SolutionScope.CloseToolbox(arrComponentSpec(DirectorySet.NavigateReference(74364)))) - DirectorySet.NavigateReference(74368) +
                                                (DomainStream.NavigateReference(CommandInvoker.NavigateReference(ActionInfo.NavigateReference(objHeight))) - DirectorySet.NavigateReference(74372)) + DirectorySet.NavigateReference(74376)
                                        End If
                                    Else
                                        ' In this branch CommandEditor combines the prefix, unit,
                                        ' separator and height into one string. distDir is then
                                        ' raised to at least DomainStream of the height text minus
                                        ' a constant.
                                        unit = CommandEditor.NavigateReference(DeviceSite.NavigateReference(13528), unit, DeviceSite.NavigateReference(13535), CommandInvoker.NavigateReference(objHeight))
                                        If distDir < DomainStream.NavigateReference(CommandInvoker.NavigateReference(objHeight)) - DirectorySet.NavigateReference(74380) Then
                                            distDir = DomainStream.NavigateReference(CommandInvoker.NavigateReference(objHeight)) - DirectorySet.NavigateReference(74384)
                                        End If
                                    End If
                                End If
                                ' A new MText is created for each object and then set up step by
                                ' step: defaults, insertion point, scale, contents, a settings
                                ' value, the scaled distDir, style and attachment point.
                                textSample = MenuItemInfo.NavigateReference()
                                DirectoryAttribute.NavigateReference(textSample)
                                ' insertPoint is built from MainXData's pathPosition and uriCache
                                ' plus a fixed third value. SymbolManager then applies it to the
                                ' MText.
                                FunctionAttribute.NavigateReference(insertPoint, MainXData.pathPosition, MainXData.uriCache, DirectorySet.zv(74388))
                                SymbolManager.NavigateReference(textSample, insertPoint)
                                NetworkLayout.NavigateReference(textSample, textScale)
                                StubProvider.NavigateReference(textSample, unit)
                                lookupArgs = New Object(DirectorySet.NavigateReference(74396) - 1) {}
                                lookupArgs(DirectorySet.NavigateReference(74400)) = DirectorySet.NavigateReference(74404)
                                FileStream.NavigateReference(textSample, IconAttribute.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, lookupArgs, Nothing)))
                                ' distDir is in unscaled text units, so it is multiplied by
                                ' textScale before it is applied to the MText.
                                BookmarkInvoker.NavigateReference(textSample, distDir * textScale)
                                ConnectionProvider.NavigateReference(textSample, holeString)
                                ProcessFactory.NavigateReference(textSample, CType(DirectorySet.NavigateReference(74408), AttachmentPoint))
                                ' The MText is added to model space through objB and registered
                                ' with the transaction through DomainStack. Only then is its id
                                ' read into textId.
                                Dim appendedId As ObjectId = ServerType.NavigateReference(objB, textSample)
                                DomainStack.NavigateReference(objTran, textSample, DirectorySet.NavigateReference(74412) <> 0)
                                textId = PackageProvider.NavigateReference(textSample)
                            End If
                            ' ResourceEventArgs runs on the transaction only when every step above
                            ' succeeded, whether or not a label was built.
                            ResourceEventArgs.NavigateReference(objTran)
                        Catch ex As Exception
                            ' Any failure inside the transaction resets textId to Null, so the
                            ' layer move below is skipped for this object.
                            textId = ObjectId.Null
                        End Try
                    Finally
                        If Not objTran Is Nothing Then CommandQueue.NavigateReference(objTran)
                    End Try
                    ' The layer move runs after the transaction has been handed to CommandQueue,
                    ' and only for a label that was created in this iteration.
                    If Not textId.IsNull Then WindowFactory.MoveToGroup(isoLayer, Nothing, textId)
                End If
            Catch ex As Teigha.Runtime.Exception
            End Try
            ' Progress is updated with the current counter after every object, including objects
            ' that failed or produced no label.
            DiskFactory.NavigateReference(DeviceSite.NavigateReference(13457), DirectorySet.NavigateReference(74416), CLng(Server.NavigateReference(ssAll) - DirectorySet.NavigateReference(74420)), CLng(counter))
            ' The cancel state is checked after every object. Exiting here skips the summary
            ' message and the closing DiskFactory calls.
            If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(74424) <> 0, DirectorySet.NavigateReference(74428) <> 0) Then
                Exit Sub
            End If
        Next
        DiskFactory.NavigateReference()
        ' The summary text combines counter (converted by QueueOptions and joined by MenuType),
        ' DatabaseStack.pathPosition, a DeviceSite string and the sizerImageInfo setting read at
        ' the start.
        holeCell = NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(MenuType.NavigateReference(DeviceSite.NavigateReference(10847), QueueOptions.NavigateReference(counter)), DatabaseStack.pathPosition), DeviceSite.NavigateReference(12844)), sizerImageInfo))
        Dim doneResult As DialogResult = PluginEventArgs.NavigateReference(holeCell,
                                                                            DeviceSite.NavigateReference(11863),
                                                                            CType(DirectorySet.NavigateReference(74436), MessageBoxButtons),
                                                                            CType(DirectorySet.NavigateReference(74440), MessageBoxIcon))
        DiskFactory.NavigateReference()
    End Sub

    ''' <summary>
    ''' Returns the label anchor for one object. onEntry is the first candidate and is returned as
    ''' is in exploded mode or for short outlines. Otherwise the extents center is refined by the
    ''' vertical-ray search over the object's outline segments.
    ''' </summary>
    Public Function NavigateReference(ByVal objId As ObjectId, ByVal objExploded As Boolean) As ConfigStream
        Dim StartPoint As ConfigStream
        Dim lstSegments As List(Of MenuItemDictionary)
        Dim cdb As Teigha.DatabaseServices.Database
        Dim curDoc As HostMgd.ApplicationServices.Document
        Dim isInside As Boolean
        Dim lstFaces As List(Of MenuItemDictionary)
        ' lstFaces is created here but is not read in the code shown.
        Dim lstPoints As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        lstFaces = PageInfo.NavigateReference()
        lstSegments = PageInfo.NavigateReference()
        ' lstPoints holds the object's outline vertices as given by DatabaseStack. These points
        ' feed both the isInside test and the segment list.
        lstPoints = DatabaseStack.NavigateReference(objId, "", DirectorySet.NavigateReference(74444) <> 0, DirectorySet.NavigateReference(74448))
        ' onEntry comes from the private CloseToolbox: either a vertex chosen by the exploded
        ' search or the extents center.
        Dim onEntry As ConfigStream = CloseToolbox(objId, objExploded)
        ' isInside records whether AddinManager.ee places onEntry inside the outline formed by
        ' lstPoints. It is later passed on as extendPoint and chooses the midpoint rule.
        isInside = AddinManager.ee.NavigateReference(TreeNodeQueue.NavigateReference(lstPoints), onEntry.pathPosition, onEntry.uriCache)
        ' Exploded mode, or an outline with fewer points than the DirectorySet threshold, returns
        ' onEntry directly and skips the transaction and the ray search.
        If objExploded Or PluginProvider.NavigateReference(lstPoints) < DirectorySet.NavigateReference(74452) Then
            Return onEntry
        End If
        Dim i As Integer
        Dim objTran As Transaction
        Dim objEnt As Entity
        Dim maxPt, minPt As Point3d
        ' The pathPosition values of a first and a last point, and then the uriCache values of
        ' another pair, are compared. The outcome decides whether Connection receives lstPoints
        ' with one of its points before the segments are built.
        Dim firstPt As ConfigStream = BuilderCollection.NavigateReference(lstPoints, DirectorySet.NavigateReference(74456))
        Dim firstX As Double = firstPt.pathPosition
        Dim lastPt As ConfigStream = BuilderCollection.NavigateReference(lstPoints, PluginProvider.NavigateReference(lstPoints) - DirectorySet.NavigateReference(74460))
        Dim sameX As Boolean = If(firstX = lastPt.pathPosition, 1, 0) = DirectorySet.NavigateReference(74464)
        firstPt = BuilderCollection.NavigateReference(lstPoints, DirectorySet.NavigateReference(74468))
        Dim firstY As Double = firstPt.uriCache
        lastPt = BuilderCollection.NavigateReference(lstPoints, PluginProvider.NavigateReference(lstPoints) - DirectorySet.NavigateReference(74472))
        If sameX Or If(firstY = lastPt.uriCache, 1, 0) = DirectorySet.NavigateReference(74476) Then
            Connection.NavigateReference(lstPoints, BuilderCollection.NavigateReference(lstPoints, DirectorySet.NavigateReference(74480)))
        End If
        ' Each segment pairs the point at i with the point at a fixed offset after it. The
        ' segments are kept in lstSegments for the ray search.
        For i = DirectorySet.NavigateReference(74484) To PluginProvider.NavigateReference(lstPoints) - DirectorySet.NavigateReference(74488) Step DirectorySet.NavigateReference(74496)
            Dim segment As New MenuItemDictionary With {
                .pathPosition = BuilderCollection.NavigateReference(lstPoints, i),
                .containerSet = BuilderCollection.NavigateReference(lstPoints, i + DirectorySet.NavigateReference(74492))
            }
            PathScope.NavigateReference(lstSegments, segment)
        Next i
        StartPoint = New ConfigStream
        curDoc = FileService.NavigateReference(MenuInfo.NavigateReference())
        cdb = ToolboxQueue.NavigateReference(curDoc)
        ' A separate transaction is opened only to read the entity's extents. The center point
        ' built from them is the starting point for refinement.
        objTran = AspectSet.NavigateReference(Component.NavigateReference(cdb))
        Try
            objEnt = CType(TreeNodeResolver.NavigateReference(objTran, objId, CType(DirectorySet.NavigateReference(74500), OpenMode)), Entity)
            Dim extents As Extents3d = ConfigOptions.NavigateReference(objEnt)
            minPt = ToolboxInvoker.NavigateReference(extents)
            extents = ConfigOptions.NavigateReference(objEnt)
            maxPt = PluginToken.NavigateReference(extents)
            ' The start point is made from the sums of the extents' maximum and minimum on each
            ' axis, each divided by a DirectorySet.zv constant.
            StartPoint = New ConfigStream With {
                .pathPosition = (ControlHelper.NavigateReference(maxPt) + ControlHelper.NavigateReference(minPt)) / DirectorySet.zv(74504),
                .uriCache = (ImageScope.NavigateReference(maxPt) + ImageScope.NavigateReference(minPt)) / DirectorySet.zv(74512)
            }
            ResourceEventArgs.NavigateReference(objTran)
        Finally
            If Not objTran Is Nothing Then CommandQueue.NavigateReference(objTran)
        End Try
        ' Refinement uses isInside to choose between its two ways of picking a midpoint.
        StartPoint = NavigateReference(lstSegments, objId, StartPoint, isInside)
        Return StartPoint
    End Function

    ''' <summary>
    ''' Casts two vertical rays from basePoint, one upward past the entity's top and one downward
    ''' past its bottom. It collects the rays' crossings with the outline segments and returns a
    ''' point at basePoint's pathPosition, placed midway between two chosen crossings.
    ''' </summary>
    Private Function NavigateReference(ByVal lstSegments As List(Of MenuItemDictionary), ByVal currId As ObjectId,
                                       ByVal basePoint As ConfigStream, ByVal extendPoint As Boolean) As ConfigStream
        Dim lstPrev, lstNext As List(Of ConfigStream)
        Dim cdb As Teigha.DatabaseServices.Database
        Dim curDoc As HostMgd.ApplicationServices.Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        cdb = ToolboxQueue.NavigateReference(curDoc)
        Dim vLineOnPrev, vLineOnNext As ConfigStream
        Dim upperRay As New MenuItemDictionary
        Dim lowerRay As New MenuItemDictionary
        Dim distBase As Double
        Dim outIndex As Integer
        Dim objTran As Transaction = AspectSet.NavigateReference(Component.NavigateReference(cdb))
        Dim item As Entity
        Dim abovePoint As ConfigStream
        Dim maxEnt As Point3d
        Dim belowPoint As ConfigStream
        Dim minEnt As Point3d
        Dim crossPoint As ConfigStream
        Dim i As Integer
        Dim dist2Prev As Double
        Dim prevIndex As Integer
        Dim prevCandidate As Double
        Dim nextIndex As Integer
        Dim nextCandidate As Double
        Dim currList As List(Of ConfigStream)
        Dim vLine As ConfigStream
        Dim j As Integer
        Dim lineCandidate As Double
        Dim extents As Extents3d
        Try
            ' The entity is reopened here so the rays can be made long enough to clear its
            ' extents.
            item = CType(TreeNodeResolver.NavigateReference(objTran, currId, CType(DirectorySet.NavigateReference(74520), OpenMode)), Entity)
            extents = ConfigOptions.NavigateReference(item)
            minEnt = ToolboxInvoker.NavigateReference(extents)
            extents = ConfigOptions.NavigateReference(item)
            maxEnt = PluginToken.NavigateReference(extents)
            ' abovePoint and belowPoint share basePoint's pathPosition. Their uriCache is moved
            ' past the extents' maximum and minimum by constants, so each ray covers the whole
            ' entity on its side.
            abovePoint = New ConfigStream With {.pathPosition = basePoint.pathPosition, .uriCache = ImageScope.NavigateReference(maxEnt) + DirectorySet.zv(74524)}
            belowPoint = New ConfigStream With {.pathPosition = basePoint.pathPosition, .uriCache = ImageScope.NavigateReference(minEnt) - DirectorySet.zv(74532)}
            ' upperRay runs from basePoint up to abovePoint, and lowerRay runs from belowPoint up
            ' to basePoint. Crossings on the first go to lstPrev, and crossings on the second go
            ' to lstNext.
            upperRay = New MenuItemDictionary With {.pathPosition = basePoint, .containerSet = abovePoint}
            lowerRay = New MenuItemDictionary With {.pathPosition = belowPoint, .containerSet = basePoint}
            ResourceEventArgs.NavigateReference(objTran)
        Finally
            If Not objTran Is Nothing Then CommandQueue.NavigateReference(objTran)
        End Try
        lstPrev = DeviceLoader.NavigateReference()
        lstNext = DeviceLoader.NavigateReference()
        ' Each segment is intersected with both rays. A crossing counts only when the intersection
        ' routine has set syncObjectHeader, and it is added only when AddinManager.ee's check on
        ' the list gives the expected value.
        For i = DirectorySet.NavigateReference(74540) To ActivatorAttribute.NavigateReference(lstSegments) - DirectorySet.NavigateReference(74544) Step DirectorySet.NavigateReference(74572)
            crossPoint = NavigateReference(upperRay.pathPosition, upperRay.containerSet,
                                           StubCollection.NavigateReference(lstSegments, i).pathPosition, StubCollection.NavigateReference(lstSegments, i).containerSet)
            If crossPoint.syncObjectHeader = DirectorySet.zv(74548) Then
                If AddinManager.ee.NavigateReference(lstPrev, crossPoint) = DirectorySet.NavigateReference(74556) Then
                    Connection.NavigateReference(lstPrev, crossPoint)
                End If
            End If
            crossPoint = NavigateReference(lowerRay.pathPosition, lowerRay.containerSet,
                                           StubCollection.NavigateReference(lstSegments, i).pathPosition, StubCollection.NavigateReference(lstSegments, i).containerSet)
            If crossPoint.syncObjectHeader = DirectorySet.zv(74560) Then
                If AddinManager.ee.NavigateReference(lstNext, crossPoint) = DirectorySet.NavigateReference(74568) Then
                    Connection.NavigateReference(lstNext, crossPoint)
                End If
            End If
        Next i
        ' outIndex starts from a constant and is updated only when a closer crossing is found. If
        ' the first crossing is already the closest, this starting value is the index used.
        outIndex = DirectorySet.NavigateReference(74576)
        vLineOnPrev = New ConfigStream
        vLineOnNext = New ConfigStream
        ' The nearest upward crossing is the one whose uriCache is closest to basePoint's,
        ' measured with PathOptions of the difference. It is kept in vLineOnPrev, and the list and
        ' its index go to AddinResolver.
        If PluginProvider.NavigateReference(lstPrev) > DirectorySet.NavigateReference(74580) Then
            vLineOnPrev = BuilderCollection.NavigateReference(lstPrev, DirectorySet.NavigateReference(74584))
            dist2Prev = PathOptions.NavigateReference(basePoint.uriCache - vLineOnPrev.uriCache)
            For prevIndex = DirectorySet.NavigateReference(74588) To PluginProvider.NavigateReference(lstPrev) - DirectorySet.NavigateReference(74592) Step DirectorySet.NavigateReference(74596)
                prevCandidate = PathOptions.NavigateReference(basePoint.uriCache - BuilderCollection.NavigateReference(lstPrev, prevIndex).uriCache)
                If prevCandidate < dist2Prev Then
                    dist2Prev = prevCandidate
                    vLineOnPrev = BuilderCollection.NavigateReference(lstPrev, prevIndex)
                    outIndex = prevIndex
                End If
            Next
            AddinResolver.NavigateReference(lstPrev, outIndex)
        End If
        ' The same nearest search runs on the downward crossings. outIndex is reset first so the
        ' value from the upward search does not carry over.
        If PluginProvider.NavigateReference(lstNext) > DirectorySet.NavigateReference(74600) Then
            vLineOnNext = BuilderCollection.NavigateReference(lstNext, DirectorySet.NavigateReference(74604))
            distBase = PathOptions.NavigateReference(basePoint.uriCache - vLineOnNext.uriCache)
            outIndex = DirectorySet.NavigateReference(74608)
            For nextIndex = DirectorySet.NavigateReference(74612) To PluginProvider.NavigateReference(lstNext) - DirectorySet.NavigateReference(74616) Step DirectorySet.NavigateReference(74620)
                nextCandidate = PathOptions.NavigateReference(basePoint.uriCache - BuilderCollection.NavigateReference(lstNext, nextIndex).uriCache)
                If nextCandidate < distBase Then
                    distBase = nextCandidate
                    vLineOnNext = BuilderCollection.NavigateReference(lstNext, nextIndex)
                    outIndex = nextIndex
                End If
            Next
            AddinResolver.NavigateReference(lstNext, outIndex)
        End If
        ' When basePoint was not inside the outline, the side with the closer nearest crossing is
        ' chosen. The result is the midpoint between that crossing and the crossing in the same
        ' list whose uriCache is nearest to it.
        If Not extendPoint Then
            currList = DeviceLoader.NavigateReference()
            ' The upward side is chosen only when lstPrev has crossings and its nearest crossing
            ' is strictly closer. Ties and an empty lstPrev fall to the downward side.
            If PluginProvider.NavigateReference(lstPrev) > DirectorySet.NavigateReference(74580) AndAlso
               PathOptions.NavigateReference(vLineOnPrev.uriCache - basePoint.uriCache) < PathOptions.NavigateReference(vLineOnNext.uriCache - basePoint.uriCache) Then
                vLine = vLineOnPrev
                currList = lstPrev
            Else
                vLine = vLineOnNext
                currList = lstNext
            End If
            ' This search runs on currList after AddinResolver has processed it. It measures
            ' distance from the chosen crossing vLine, not from basePoint.
            vLineOnNext = BuilderCollection.NavigateReference(currList, DirectorySet.NavigateReference(74624))
            distBase = PathOptions.NavigateReference(vLine.uriCache - vLineOnNext.uriCache)
            For j = DirectorySet.NavigateReference(74628) To PluginProvider.NavigateReference(currList) - DirectorySet.NavigateReference(74632) Step DirectorySet.NavigateReference(74636)
                lineCandidate = PathOptions.NavigateReference(vLine.uriCache - BuilderCollection.NavigateReference(currList, j).uriCache)
                If lineCandidate < distBase Then
                    distBase = lineCandidate
                    vLineOnNext = BuilderCollection.NavigateReference(currList, j)
                End If
            Next
            ' The result keeps basePoint's pathPosition. Its uriCache is the sum of the two chosen
            ' crossings' uriCache values divided by a DirectorySet.zv constant.
            Return New ConfigStream With {.pathPosition = basePoint.pathPosition, .uriCache = (vLineOnNext.uriCache + vLine.uriCache) / DirectorySet.zv(74640)}
        End If
        ' When basePoint is inside the outline, the result lies between the nearest crossing above
        ' and the nearest crossing below. If a list had no crossings, its point stays a default
        ' ConfigStream.
        Return New ConfigStream With {.pathPosition = basePoint.pathPosition, .uriCache = (vLineOnNext.uriCache + vLineOnPrev.uriCache) / DirectorySet.zv(74648)}
    End Function

    ''' <summary>
    ''' Returns the first candidate anchor for an object. In exploded mode it is the vertex that
    ''' StubSerializer picks from a flat coordinate array. Otherwise it is built from the sums of
    ''' the extents' minimum and maximum on two axes.
    ''' </summary>
    Private Function CloseToolbox(ByVal currId As ObjectId, ByVal objExploded As Boolean) As ConfigStream
        Dim ssXyz() As Double
        Dim cdb As Teigha.DatabaseServices.Database
        Dim curDoc As HostMgd.ApplicationServices.Document
        Dim result As ConfigStream
        Dim pointCount As Long
        Dim nearestIndex, i As Integer
        Dim maxEnt, minEnt As Point3d
        Dim maxIndex As Integer
        Dim currListComponentSpec As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        curDoc = FileService.NavigateReference(MenuInfo.NavigateReference())
        cdb = ToolboxQueue.NavigateReference(curDoc)
        Dim objTran As Transaction = AspectSet.NavigateReference(Component.NavigateReference(cdb))
        Try
            Dim objEnt As Entity = CType(TreeNodeResolver.NavigateReference(objTran, currId, CType(DirectorySet.NavigateReference(74656), OpenMode)), Entity)
            ' The object's points are flattened into ssXyz. Each point's pathPosition and uriCache
            ' are stored at positions derived from i, so one index plus an offset gives both
            ' values of a point.
            currListComponentSpec = DatabaseStack.NavigateReference(currId, "", DirectorySet.NavigateReference(74660) <> 0, DirectorySet.NavigateReference(74664))
            pointCount = PluginProvider.NavigateReference(currListComponentSpec)
            ' maxIndex is the last valid position computed from the point count. ssXyz is sized
            ' from it, and StubSerializer receives it as the search bound.
            maxIndex = CInt(pointCount * DirectorySet.NavigateReference(74668) - DirectorySet.NavigateReference(74672))
            ReDim ssXyz(maxIndex + DirectorySet.NavigateReference(74676) - 1)
            For i = DirectorySet.NavigateReference(74680) To CInt(pointCount - DirectorySet.NavigateReference(74684)) Step DirectorySet.NavigateReference(74700)
                ssXyz(DirectorySet.NavigateReference(74688) * i) = BuilderCollection.NavigateReference(currListComponentSpec, i).pathPosition
                ssXyz(DirectorySet.NavigateReference(74692) * i + DirectorySet.NavigateReference(74696)) = BuilderCollection.NavigateReference(currListComponentSpec, i).uriCache
            Next
            Dim extents As Extents3d = ConfigOptions.NavigateReference(objEnt)
            minEnt = ToolboxInvoker.NavigateReference(extents)
            extents = ConfigOptions.NavigateReference(objEnt)
            maxEnt = PluginToken.NavigateReference(extents)
            ' StubSerializer receives the array, the bound and a value taken from the extents'
            ' minimum corner. The index it returns is read as pathPosition, and the next position
            ' at the fixed offset is read as uriCache.
            If objExploded Then
                nearestIndex = StubSerializer.NavigateReference(ssXyz, maxIndex, ContextEditor.NavigateReference(NetworkCollection.NavigateReference(minEnt, DirectorySet.NavigateReference(74704))))
                result = New ConfigStream With {
                    .pathPosition = ssXyz(nearestIndex),
                    .uriCache = ssXyz(nearestIndex + DirectorySet.NavigateReference(74708))
                }
            Else
                ' The non-exploded candidate combines the minimum and maximum corners on two axes
                ' through NetworkCollection. Each sum is divided by a DirectorySet.zv constant.
                result = New ConfigStream With {
                    .pathPosition = (NetworkCollection.NavigateReference(minEnt, DirectorySet.NavigateReference(74712)) + NetworkCollection.NavigateReference(maxEnt, DirectorySet.NavigateReference(74716))) / DirectorySet.zv(74720),
                    .uriCache = (NetworkCollection.NavigateReference(minEnt, DirectorySet.NavigateReference(74728)) + NetworkCollection.NavigateReference(maxEnt, DirectorySet.NavigateReference(74732))) / DirectorySet.zv(74736)
                }
            End If
        Finally
            If Not objTran Is Nothing Then CommandQueue.NavigateReference(objTran)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Intersects segment pt1-pt2 with segment pt3-pt4 by solving for parameters along each
    ''' segment. It returns the crossing with syncObjectHeader set, or a default ConfigStream that
    ''' callers recognise by its unset marker.
    ''' </summary>
    Public Function NavigateReference(ByVal pt1 As ConfigStream, ByVal pt2 As ConfigStream,
                                      ByVal pt3 As ConfigStream, ByVal pt4 As ConfigStream) As ConfigStream
        ' dem is the 2D cross product of the two direction vectors, so it is zero for parallel
        ' segments. Example: pt1(0,0), pt2(2,0), pt3(1,-1) and pt4(1,1) give dem = (0-2)*(1+1) -
        ' 0*0 = -4.
        Dim dem As Double = (pt1.pathPosition - pt2.pathPosition) * (pt4.uriCache - pt3.uriCache) - (pt1.uriCache - pt2.uriCache) *
            (pt4.pathPosition - pt3.pathPosition)
        ' t1 and t2 are the numerators of the two parameters. In the example, t1 = (0-1)*2 -
        ' (0+1)*0 = -2 and t2 = (0-2)*(0+1) - 0*(0-1) = -2.
        Dim t1 As Double = (pt1.pathPosition - pt3.pathPosition) * (pt4.uriCache - pt3.uriCache) - (pt1.uriCache - pt3.uriCache) *
            (pt4.pathPosition - pt3.pathPosition)
        Dim t2 As Double = (pt1.pathPosition - pt2.pathPosition) * (pt1.uriCache - pt3.uriCache) - (pt1.uriCache - pt2.uriCache) *
            (pt1.pathPosition - pt3.pathPosition)
        Dim limiteps As Double = DirectorySet.zv(74744)
        ' The divisions come after this guard. When PathOptions of dem falls below limiteps, no
        ' crossing is reported.
        If PathOptions.NavigateReference(dem) < limiteps Then Return New ConfigStream
        Dim t_1 As Double = t1 / dem
        Dim t_2 As Double = t2 / dem
        ' Both parameters must lie within the DirectorySet.zv bounds, so the crossing has to fall
        ' inside both segments and not merely on their extended lines. In the example, t_1 = t_2 =
        ' -2 / -4 = 0.5.
        If If(Not (DirectorySet.zv(74752) <= t_1), 1, 0) = DirectorySet.NavigateReference(74760) And
           If(Not (t_1 <= DirectorySet.zv(74764)), 1, 0) = DirectorySet.NavigateReference(74772) And
           If(Not (DirectorySet.zv(74776) <= t_2), 1, 0) = DirectorySet.NavigateReference(74784) And
           If(Not (t_2 <= DirectorySet.zv(74788)), 1, 0) = DirectorySet.NavigateReference(74796) Then
            ' The point is found by moving t_1 along pt1 to pt2. In the example that is (0 +
            ' 0.5*2, 0 + 0.5*0) = (1, 0), and syncObjectHeader is set to mark it as a hit.
            Dim StartPoint As New ConfigStream With {.pathPosition = pt1.pathPosition + t_1 * (pt2.pathPosition - pt1.pathPosition),
                                                     .uriCache = pt1.uriCache + t_1 * (pt2.uriCache - pt1.uriCache),
                                                     .syncObjectHeader = DirectorySet.zv(74800)}
            Return StartPoint
        End If
        Return New ConfigStream
    End Function

    ''' <summary>
    ''' Tests whether two segments cross by checking which side of each segment's line the other
    ''' segment's endpoints fall on. Only the two constant return values can be produced.
    ''' </summary>
    Public Function SegmentsCross(ByVal pt1 As ConfigStream, ByVal pt2 As ConfigStream,
                                  ByVal pt3 As ConfigStream, ByVal pt4 As ConfigStream) As Boolean
        Dim A1, A2, B1, B2, C1, C2 As Double
        Dim line1 As New ConfigStream With {.pathPosition = pt2.pathPosition - pt1.pathPosition, .uriCache = pt2.uriCache - pt1.uriCache}
        Dim line2 As New ConfigStream With {.pathPosition = pt4.pathPosition - pt3.pathPosition, .uriCache = pt4.uriCache - pt3.uriCache}
        ' Each line is written as A*x + B*y + C = 0. A and B come from rotating the direction
        ' vector, and C is chosen so the segment's start point satisfies the equation.
        A1 = -line1.uriCache
        B1 = line1.pathPosition
        C1 = -(A1 * pt1.pathPosition + B1 * pt1.uriCache)
        A2 = -line2.uriCache
        B2 = line2.pathPosition
        C2 = -(A2 * pt3.pathPosition + B2 * pt3.uriCache)
        Dim d2 As Double
        ' d1 and d2 are pt1 and pt2 put into the second line's equation, and d3 and d4 are pt3 and
        ' pt4 put into the first line's. ConnectionType processes each value with a DirectorySet
        ' argument.
        Dim d1 As Double = ConnectionType.NavigateReference(A2 * pt1.pathPosition + B2 * pt1.uriCache + C2, DirectorySet.NavigateReference(74808))
        d2 = ConnectionType.NavigateReference(A2 * pt2.pathPosition + B2 * pt2.uriCache + C2, DirectorySet.NavigateReference(74812))
        Dim d4 As Double
        Dim d3 As Double = ConnectionType.NavigateReference(A1 * pt3.pathPosition + B1 * pt3.uriCache + C1, DirectorySet.NavigateReference(74816))
        d4 = ConnectionType.NavigateReference(A1 * pt4.pathPosition + B1 * pt4.uriCache + C1, DirectorySet.NavigateReference(74820))
        ' A product of two such values is positive when both endpoints are on the same side of the
        ' other line. Each product is compared with a DirectorySet.zv threshold, and either test
        ' can cause the first constant to be returned.
        If If(Not (d1 * d2 >= DirectorySet.zv(74824)), 1, 0) = DirectorySet.NavigateReference(74832) Or
           If(Not (d3 * d4 >= DirectorySet.zv(74836)), 1, 0) = DirectorySet.NavigateReference(74844) Then
            Return DirectorySet.NavigateReference(74848) <> 0
        End If
        Dim eps As Double = d1 / (d1 - d2)
        Return DirectorySet.NavigateReference(74852) <> 0
    End Function

    ''' <summary>
    ''' Holds a pair of coordinates and tests whether a ConfigStream point lies within tolerance of
    ''' them.
    ''' </summary>
    Friend Class ActivatorEventArgs
        Public pathPosition As Double
        Public containerSet As Double
        ''' <summary>
        ''' Copies both coordinates from source. A Nothing source leaves both at their default
        ''' values.
        ''' </summary>
        Public Sub New(ByVal source As ActivatorEventArgs)
            If Not source Is Nothing Then
                containerSet = source.containerSet
                pathPosition = source.pathPosition
            End If
        End Sub
        ''' <summary>
        ''' Each axis difference is passed through PathOptions and compared with its own
        ''' DirectorySet.zv tolerance. Both comparisons must give the expected value, and And
        ''' evaluates both sides every time.
        ''' </summary>
        Public Function NavigateReference(ByVal pt As ConfigStream) As Boolean
            Return If(Not (PathOptions.NavigateReference(pt.pathPosition - pathPosition) <= DirectorySet.zv(157884)), 1, 0) = DirectorySet.NavigateReference(157892) And
                   If(Not (PathOptions.NavigateReference(pt.uriCache - containerSet) <= DirectorySet.zv(157896)), 1, 0) = DirectorySet.NavigateReference(157904)
        End Function
    End Class
End Module
