' Builds, inserts, reads and updates attributed blocks in the active drawing, and each public
' routine does its work inside a transaction that it gets from that drawing's database. There are
' two builders. The first creates a fixed-name definition holding a circle marker and fourteen
' stacked attribute definitions. The second creates a caller-named definition holding two crossing
' lines and four attribute definitions. Both builders switch a database layer value and may
' restore it afterwards. Three insert overloads find a definition by name, place a reference at an
' AssemblyScope position and fill attribute values by matching fixed OutlineProvider strings.
' Group readers, updaters and a string builder match those same strings, so renaming one in a
' builder means renaming it everywhere.
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors

''' <summary>
''' The module holds no fields. Every routine gets the document, the database and a new transaction
''' on each call, so no state carries from one call to the next.
''' </summary>
Module PcitureCollection

    ''' <summary>
    ''' Creates the attributed definition named by OutlineProvider string 13857, but only when the
    ''' lookup at the start does not find that name. Otherwise it just ends the transaction. The
    ''' fourteen attribute definitions carry the strings that the fourteen-value insert overload and
    ''' the group readers match on, in the same order, so those lists must be kept in step. The
    ''' Boolean returned on the normal path is a fixed DriveQueue comparison, whether or not
    ''' anything was built.
    ''' </summary>
    Public Function ReduceProject(ByVal flag As Boolean) As Boolean
        Dim savedLayerId As ObjectId
        Dim centerPoint As Point3d
        Dim insertPoint As Point3d
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        ' The document comes from ConditionDesigner's value through DeploymentStack, and db is
        ' derived from that same document. So the block table, the layer table and the layer value
        ' saved below all belong to one drawing.
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        ' Everything from the precondition onward runs inside this transaction. The Using block
        ' disposes tr on every exit, including the early Return just below, but only the normal
        ' path reaches RegistryAttribute.
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim blockTable As BlockTable
            Dim marker As Circle
            Dim layerTable As LayerTable
            Dim layer As LayerTableRecord
            Dim attDef As AttributeDefinition
            Dim currentSpace As BlockTableRecord
            Dim blockRef As BlockReference
            Dim blockDef As BlockTableRecord
            Dim textHeight As Double
            Dim colorIndex As Short
            Dim textPos() As Double
            Dim radius As Double
            Dim layerName As String
            Dim textLayerName As String
            Dim lookupArgs As Object()
            Dim attId As ObjectId

            ' Precondition: DiskCollection.EnableBookmark must accept TextFileSet.lockInitialized.
            ' If it does not, the method returns before the block table is read, with a Boolean
            ' from comparing a DriveQueue value against zero.
            If Not DiskCollection.EnableBookmark(TextFileSet.lockInitialized) Then
                Return DriveQueue.ReduceProject(92348) <> 0
            End If
            ' The block table is fetched through LineInfo from tr, the id PageFactory derives from
            ' db, and an OpenMode cast from a DriveQueue value. Every object this module reads
            ' from the database follows this same three-argument pattern.
            blockTable = CType(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(92352), OpenMode)), BlockTable)
            ' The build runs only when PluginDesigner does not report the 13857 name in
            ' blockTable. OrderBookmark applies the same test the other way round and returns
            ' early, so neither builder adds a definition under a name this test already finds.
            If Not PluginDesigner.ReduceProject(blockTable, OutlineProvider.ReduceProject(13857)) Then
                Dim isReady As Boolean = TemplateScope.ReduceProject()
                ' radius, textHeight and layerName are each obtained the same way. A new argument
                ' array, sized by a DriveQueue value, gets one slot filled with another DriveQueue
                ' value and is passed to BuilderToken together with ContextDictionary.fp. The
                ' result is then converted: through ResourceOptions, UnregisterProject and
                ' FormManager for the two numbers, and through ConfigTable.OrderBookmark for the
                ' name.
                lookupArgs = New Object(DriveQueue.ReduceProject(92356) - 1) {}
                lookupArgs(DriveQueue.ReduceProject(92360)) = DriveQueue.ReduceProject(92364)
                ' radius is read before the marker exists because it sizes the circle and also
                ' scales the offset added to the first textPos slot. Changing it moves the
                ' attribute column along with the circle's edge.
                radius = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing))))
                lookupArgs = New Object(DriveQueue.ReduceProject(92368) - 1) {}
                lookupArgs(DriveQueue.ReduceProject(92372)) = DriveQueue.ReduceProject(92376)
                textHeight = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing))))
                lookupArgs = New Object(DriveQueue.ReduceProject(92380) - 1) {}
                lookupArgs(DriveQueue.ReduceProject(92384)) = DriveQueue.ReduceProject(92388)
                layerName = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing))
                ' DeploymentCollection receives each layer name before that name is used for a
                ' StoreDictionary lookup or assigned to an entity. The same ordering is kept for
                ' the marker layer and the text layer below.
                Dim layerCreated As Boolean = DeploymentCollection.ReduceProject(layerName)
                ' The database layer value from ResourceEventArgs is saved before ImageSerializer
                ' changes it to the new layer's id. After the transaction, this saved id is passed
                ' back to ImageSerializer when SolutionSerializer accepts it against
                ' WindowEditor's value.
                savedLayerId = ResourceEventArgs.ReduceProject(db)
                layerTable = CType(LineInfo.ReduceProject(tr, SymbolList.ReduceProject(db), CType(DriveQueue.ReduceProject(92392), OpenMode)), LayerTable)
                ImageSerializer.ReduceProject(db, StoreDictionary.ReduceProject(layerTable, layerName))
                ' The layer record is fetched by name and given to DiskAttribute with a colour
                ' that PathOptions builds from a ColorMethod and a Short index, both cast from
                ' DriveQueue values. The text layer below gets the same treatment with its own
                ' pair of constants.
                layer = CType(LineInfo.ReduceProject(tr, StoreDictionary.ReduceProject(layerTable, layerName), CType(DriveQueue.ReduceProject(92396), OpenMode)), LayerTableRecord)
                DiskAttribute.ReduceProject(layer, PathOptions.ReduceProject(CType(DriveQueue.ReduceProject(92400), ColorMethod), CShort(DriveQueue.ReduceProject(92404))))
                ' A new record from PageContext is named with the 13857 string. TemplateHelper is
                ' then given blockTable, the record is passed to SolutionDictionary (which returns
                ' its ObjectId) and then to DiskSettings with tr. The name has to be set first,
                ' because the record is fetched back by this same name a few steps later.
                blockDef = PageContext.ReduceProject()
                DatabaseScope.ReduceProject(blockDef, OutlineProvider.ReduceProject(13857))
                TemplateHelper.ReduceProject(blockTable)
                Dim blockDefId As ObjectId = SolutionDictionary.ReduceProject(blockTable, blockDef)
                DiskSettings.ReduceProject(tr, blockDef, DriveQueue.ReduceProject(92408) <> 0)
                ' currentSpace and the re-fetched blockDef go through DeploymentToken, which takes
                ' an id and a mode but no transaction, unlike the LineInfo calls used elsewhere in
                ' this method.
                currentSpace = CType(DeploymentToken.ReduceProject(ToolbarDictionary.ReduceProject(db), CType(DriveQueue.ReduceProject(92412), OpenMode)), BlockTableRecord)
                Try
                    ' blockDef is fetched again by its name. If that fetch throws, the exception
                    ' is discarded and blockDef keeps the record created above, so the marker and
                    ' the attribute definitions are added to that object instead.
                    blockDef = CType(DeploymentToken.ReduceProject(StoreDictionary.ReduceProject(blockTable, OutlineProvider.ReduceProject(13857)), CType(DriveQueue.ReduceProject(92416), OpenMode)), BlockTableRecord)
                Catch ex As System.Exception
                End Try
                ' centerPoint is built from three DriveQueue.aaa values. It is both the circle's
                ' centre and the origin of textPos, so moving it moves the marker and all fourteen
                ' attribute positions together.
                ProcessSerializer.ReduceProject(centerPoint, DriveQueue.aaa(92420), DriveQueue.aaa(92428), DriveQueue.aaa(92436))
                lookupArgs = New Object(DriveQueue.ReduceProject(92444) - 1) {}
                lookupArgs(DriveQueue.ReduceProject(92448)) = DriveQueue.ReduceProject(92452)
                ' A second layer name is obtained through the same lookup pattern and passed to
                ' DeploymentCollection. The marker's layer string on the following lines comes
                ' from a separate lookup with different DriveQueue arguments, so the two are not
                ' linked in code.
                Dim markerLayerCreated As Boolean = DeploymentCollection.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing)))
                ' The circle gets ToolboxToken before its specific settings (centre, radius, layer
                ' string and a DriveQueue value through StreamDesigner). Every attribute
                ' definition below keeps the same order. The circle is then passed to blockDef
                ' through DriveInfo and registered with tr.
                marker = NetworkOptions.ReduceProject()
                ToolboxToken.ReduceProject(marker)
                AddinScope.ReduceProject(marker, centerPoint)
                DialogAttribute.ReduceProject(marker, radius)
                lookupArgs = New Object(DriveQueue.ReduceProject(92456) - 1) {}
                lookupArgs(DriveQueue.ReduceProject(92460)) = DriveQueue.ReduceProject(92464)
                TextFileSite.ReduceProject(marker, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing)))
                StreamDesigner.ReduceProject(marker, DriveQueue.ReduceProject(92468))
                Dim markerId As ObjectId = DriveInfo.ReduceProject(blockDef, marker)
                DiskSettings.ReduceProject(tr, marker, DriveQueue.ReduceProject(92472) <> 0)
                lookupArgs = New Object(DriveQueue.ReduceProject(92476) - 1) {}
                lookupArgs(DriveQueue.ReduceProject(92480)) = DriveQueue.ReduceProject(92484)
                ' colorIndex comes from the same lookup pattern, converted through
                ' XmlFileCollection and DiskInfo. CShort then narrows it and throws
                ' OverflowException for anything outside -32768 to 32767. Only the first attribute
                ' definition receives colorIndex.
                colorIndex = CShort(DiskInfo.ReduceProject(XmlFileCollection.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing))))
                lookupArgs = New Object(DriveQueue.ReduceProject(92488) - 1) {}
                lookupArgs(DriveQueue.ReduceProject(92492)) = DriveQueue.ReduceProject(92496)
                ' The text layer is created and coloured, and then made the database layer value
                ' through ImageSerializer, replacing the first layer. The value saved earlier is
                ' still the one from before both switches, so the later restore skips over both.
                textLayerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing))
                Dim textLayerCreated As Boolean = DeploymentCollection.ReduceProject(textLayerName)
                layer = CType(LineInfo.ReduceProject(tr, StoreDictionary.ReduceProject(layerTable, textLayerName), CType(DriveQueue.ReduceProject(92500), OpenMode)), LayerTableRecord)
                DiskAttribute.ReduceProject(layer, PathOptions.ReduceProject(CType(DriveQueue.ReduceProject(92504), ColorMethod), CShort(DriveQueue.ReduceProject(92508))))
                ImageSerializer.ReduceProject(db, StoreDictionary.ReduceProject(layerTable, textLayerName))
                ' textPos holds the coordinates for the first attribute. One slot gets
                ' centerPoint's first coordinate plus a DriveQueue.aaa factor times radius, and
                ' the other two slots copy centerPoint's remaining coordinates. For example, with
                ' a factor of 1.5, radius 4 and a first coordinate of 10, that slot starts at 16.
                textPos = New Double(DriveQueue.ReduceProject(92512) - 1) {}
                textPos(DriveQueue.ReduceProject(92516)) = QueueSet.ReduceProject(centerPoint) + DriveQueue.aaa(92520) * radius
                textPos(DriveQueue.ReduceProject(92528)) = MethodDictionary.ReduceProject(centerPoint)
                textPos(DriveQueue.ReduceProject(92532)) = PcitureToken.ReduceProject(centerPoint)
                ' insertPoint is reused from here on. Each attribute definition rebuilds it from
                ' textPos immediately before passing it to DirectoryAttribute, so its earlier
                ' value never reaches an attribute.
                ProcessSerializer.ReduceProject(insertPoint, DriveQueue.aaa(92536), DriveQueue.aaa(92544), DriveQueue.aaa(92552))
                blockRef = ClientSerializer.ReduceProject(insertPoint, StubQueue.ReduceProject(blockDef))

                ' First attribute definition, string 18503. It gets ToolboxToken, colorIndex,
                ' textHeight, the point built from textPos, and the 18503 string through
                ' BookmarkScope. The group readers copy this attribute's text into au, and the
                ' renumbering routines rewrite it.
                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                StreamDesigner.ReduceProject(attDef, colorIndex)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92560)), textPos(DriveQueue.ReduceProject(92564)), textPos(DriveQueue.ReduceProject(92568)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(18503))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92572) <> 0)
                ' After each definition, a textPos slot is set to a slot's value minus textHeight,
                ' with both indices taken from DriveQueue. When the two indices name the same
                ' slot, the attributes step by textHeight. For example, with textHeight 2.5
                ' starting from 20, the fourteen attributes land at 20, 17.5, 15 and so on down to
                ' -12.5.
                textPos(DriveQueue.ReduceProject(92576)) = textPos(DriveQueue.ReduceProject(92580)) - textHeight

                ' The second through fourteenth definitions follow the same pattern, but they skip
                ' colorIndex and pass a DriveQueue-derived flag to AssistantScope. Their strings
                ' are 14110, 14113, 18531, 18536, 19317, 20823, 20826, 18950, 19308, 18506, 19320,
                ' 19349 and 15213, which is the order the fourteen-value insert overload tests
                ' them in.
                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92584) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92588)), textPos(DriveQueue.ReduceProject(92592)), textPos(DriveQueue.ReduceProject(92596)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(14110))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92600) <> 0)
                textPos(DriveQueue.ReduceProject(92604)) = textPos(DriveQueue.ReduceProject(92608)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92612) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92616)), textPos(DriveQueue.ReduceProject(92620)), textPos(DriveQueue.ReduceProject(92624)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(14113))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92628) <> 0)
                textPos(DriveQueue.ReduceProject(92632)) = textPos(DriveQueue.ReduceProject(92636)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92640) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92644)), textPos(DriveQueue.ReduceProject(92648)), textPos(DriveQueue.ReduceProject(92652)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                ' 18531 is the attribute whose text the group readers convert into logSet when
                ' FormInvoker accepts it. The two-value update routine writes value1 into it.
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(18531))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92656) <> 0)
                textPos(DriveQueue.ReduceProject(92660)) = textPos(DriveQueue.ReduceProject(92664)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92668) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92672)), textPos(DriveQueue.ReduceProject(92676)), textPos(DriveQueue.ReduceProject(92680)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                ' 18536 is read back into outputID by the group readers under the same FormInvoker
                ' test. The two-value update routine writes value2 into it.
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(18536))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92684) <> 0)
                textPos(DriveQueue.ReduceProject(92688)) = textPos(DriveQueue.ReduceProject(92692)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92696) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92700)), textPos(DriveQueue.ReduceProject(92704)), textPos(DriveQueue.ReduceProject(92708)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                ' 19317 is shared more widely than any other string here. The two name-based
                ' insert overloads put value3 into it, the six-value update puts value1 into it,
                ' and the string builder at the end of the module reads it.
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(19317))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92712) <> 0)
                textPos(DriveQueue.ReduceProject(92716)) = textPos(DriveQueue.ReduceProject(92720)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92724) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92728)), textPos(DriveQueue.ReduceProject(92732)), textPos(DriveQueue.ReduceProject(92736)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(20823))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92740) <> 0)
                textPos(DriveQueue.ReduceProject(92744)) = textPos(DriveQueue.ReduceProject(92748)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92752) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92756)), textPos(DriveQueue.ReduceProject(92760)), textPos(DriveQueue.ReduceProject(92764)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(20826))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92768) <> 0)
                textPos(DriveQueue.ReduceProject(92772)) = textPos(DriveQueue.ReduceProject(92776)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92780) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92784)), textPos(DriveQueue.ReduceProject(92788)), textPos(DriveQueue.ReduceProject(92792)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(18950))
                ' This is the first definition given default text through TemplateContext, the
                ' same setter that later writes values into references. Its default is the 10510
                ' string, which is one of the two fixed strings the fourteen-value insert chooses
                ' between for this attribute.
                TemplateContext.ReduceProject(attDef, OutlineProvider.ReduceProject(10510))
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92796) <> 0)
                textPos(DriveQueue.ReduceProject(92800)) = textPos(DriveQueue.ReduceProject(92804)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92808) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92812)), textPos(DriveQueue.ReduceProject(92816)), textPos(DriveQueue.ReduceProject(92820)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(19308))
                ' The five definitions from 19308 onward each get an empty string as their default
                ' text, where the 18950 definition above gets a fixed string.
                TemplateContext.ReduceProject(attDef, "")
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92824) <> 0)
                textPos(DriveQueue.ReduceProject(92828)) = textPos(DriveQueue.ReduceProject(92832)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92836) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92840)), textPos(DriveQueue.ReduceProject(92844)), textPos(DriveQueue.ReduceProject(92848)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                ' The group readers convert 18506's text through MenuScope into aq, but only when
                ' useAlternateTag is False and the text is not empty. The string builder at the
                ' end of the module also reads it.
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(18506))
                TemplateContext.ReduceProject(attDef, "")
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92852) <> 0)
                textPos(DriveQueue.ReduceProject(92856)) = textPos(DriveQueue.ReduceProject(92860)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92864) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92868)), textPos(DriveQueue.ReduceProject(92872)), textPos(DriveQueue.ReduceProject(92876)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(19320))
                TemplateContext.ReduceProject(attDef, "")
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92880) <> 0)
                textPos(DriveQueue.ReduceProject(92884)) = textPos(DriveQueue.ReduceProject(92888)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92892) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92896)), textPos(DriveQueue.ReduceProject(92900)), textPos(DriveQueue.ReduceProject(92904)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(19349))
                TemplateContext.ReduceProject(attDef, "")
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92908) <> 0)
                textPos(DriveQueue.ReduceProject(92912)) = textPos(DriveQueue.ReduceProject(92916)) - textHeight

                attDef = PartitionType.ReduceProject()
                ToolboxToken.ReduceProject(attDef)
                DatabaseConverter.ReduceProject(attDef, textHeight)
                AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(92920) <> 0)
                ProcessSerializer.ReduceProject(insertPoint, textPos(DriveQueue.ReduceProject(92924)), textPos(DriveQueue.ReduceProject(92928)), textPos(DriveQueue.ReduceProject(92932)))
                DirectoryAttribute.ReduceProject(attDef, insertPoint)
                ' Last definition, 15213. No textPos decrement follows it. The group readers copy
                ' its text raw into aw, and the fourteen-value insert fills it only under an extra
                ' rotation condition.
                BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(15213))
                TemplateContext.ReduceProject(attDef, "")
                attId = DriveInfo.ReduceProject(blockDef, attDef)
                DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(92936) <> 0)
            End If
            ' RegistryAttribute ends the transaction whether or not the build ran. The layer
            ' restore follows outside the Using block, after tr has been disposed.
            RegistryAttribute.ReduceProject(tr)
        End Using
        ' The restore uses db, which was assigned before the transaction, so it still works after
        ' tr is disposed. When the build was skipped, savedLayerId was never assigned, and that
        ' unassigned value goes through the same SolutionSerializer test.
        If SolutionSerializer.ReduceProject(savedLayerId, WindowEditor.ReduceProject()) Then
            ImageSerializer.ReduceProject(db, savedLayerId)
        End If
        Return DriveQueue.ReduceProject(92940) <> 0
    End Function


    ''' <summary>
    ''' Inserts a reference to the block named blockName at position's lockInitialized,
    ''' windowCollection and urlInstance values, with rotation and a uniform scale. It then fills
    ''' the attributes matching the 168, 171 and 19317 strings with value1, value2 and value3. It
    ''' returns the reference's id, captured through StubQueue inside the transaction.
    ''' </summary>
    Public Function ReduceProject(ByVal blockName As String, ByVal position As AssemblyScope, ByVal layerName As String, Optional ByVal rotation As Integer = 0, _
                                           Optional ByVal value1 As String = "", _
                                           Optional ByVal value2 As String = "", _
                                           Optional ByVal value3 As String = "", _
                                           Optional ByVal scale As Integer = 1) As ObjectId

        Dim insertPoint As Point3d
        Dim blockScale As Scale3d
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim blockRefId As ObjectId
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim blockTable As BlockTable = CType(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(93480), OpenMode)), BlockTable)
            Dim currentSpace As BlockTableRecord = CType(LineInfo.ReduceProject(tr, ToolbarDictionary.ReduceProject(db), CType(DriveQueue.ReduceProject(93484), OpenMode)), BlockTableRecord)
            Dim attCol As AttributeCollection
            Dim blockRef As BlockReference
            Dim blockDef As BlockTableRecord = Nothing

            ' The search keeps the first record whose AssemblyHelper value matches blockName under
            ' DeviceLoader's comparison, using a DriveQueue flag and expected result. blockDef is
            ' reset to Nothing on every miss, so it is Nothing after the loop when no record
            ' matches.
            For Each defId As ObjectId In blockTable
                blockDef = CType(LineInfo.ReduceProject(tr, defId, CType(DriveQueue.ReduceProject(93488), OpenMode)), BlockTableRecord)
                If DeviceLoader.ReduceProject(AssemblyHelper.ReduceProject(blockDef), blockName, DriveQueue.ReduceProject(93492) <> 0) = DriveQueue.ReduceProject(93496) Then
                    Exit For
                End If
                blockDef = Nothing
            Next
            ' position supplies the three coordinates in the order lockInitialized,
            ' windowCollection, urlInstance. The group readers fill the first two of these from an
            ' existing block's position.
            ProcessSerializer.ReduceProject(insertPoint, position.lockInitialized, position.windowCollection, position.urlInstance)
            blockRef = ClientSerializer.ReduceProject(insertPoint, StubQueue.ReduceProject(blockDef))
            StreamDesigner.ReduceProject(blockRef, rotation)
            ' All three scale factors receive the same Integer, so scale 2 gives (2, 2, 2).
            ' rotation is passed on as the Integer it arrived as, to the block here and to each
            ' matched attribute below, with no conversion in this method.
            BuilderDesigner.ReduceProject(blockScale, scale, scale, scale)
            ConnectionLayout.ReduceProject(blockRef, blockScale)

            '----Mit Blockattributen arbeiten
            Dim refId As ObjectId = DriveInfo.ReduceProject(currentSpace, blockRef)
            ' The reference is handed to currentSpace and registered with tr before its attribute
            ' collection is read, and its id is captured for the return value at this point.
            DiskSettings.ReduceProject(tr, blockRef, DriveQueue.ReduceProject(93500) <> 0)
            attCol = AddinEditor.ReduceProject(blockRef)
            blockRefId = StubQueue.ReduceProject(blockRef)
            ' Each AttributeDefinition in the definition produces one new AttributeReference.
            ' PartitionService initialises it from the definition and from a value AssistantStack
            ' derives from blockRef. Other entity types are passed over.
            For Each entId As ObjectId In blockDef
                Dim ent As Entity
                ent = CType(LineInfo.ReduceProject(tr, entId, CType(DriveQueue.ReduceProject(93504), OpenMode)), Entity)
                If TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = CType(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = LineHelper.ReduceProject()
                    PartitionService.ReduceProject(attRef, attDef, AssistantStack.ReduceProject(blockRef))
                    ' Because the tests form an If/ElseIf chain, a reference gets at most one
                    ' value, from the first string it matches. Each matched branch also applies
                    ' layerName, when its comparison against an empty string passes, and the same
                    ' rotation given to the block.
                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(168), DriveQueue.ReduceProject(93508) <> 0) = DriveQueue.ReduceProject(93512) Then
                        TemplateContext.ReduceProject(attRef, value1)
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93516) <> 0) <> DriveQueue.ReduceProject(93520) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(171), DriveQueue.ReduceProject(93524) <> 0) = DriveQueue.ReduceProject(93528) Then
                        TemplateContext.ReduceProject(attRef, value2)
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93532) <> 0) <> DriveQueue.ReduceProject(93536) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19317), DriveQueue.ReduceProject(93540) <> 0) = DriveQueue.ReduceProject(93544) Then
                        TemplateContext.ReduceProject(attRef, value3)
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93548) <> 0) <> DriveQueue.ReduceProject(93552) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    End If
                    ' After its value is set, each reference goes to MethodType with db and is
                    ' added to attCol through PathSettings. Only then is it passed to
                    ' TreeNodeStack and AspectInvoker, the same two calls blockRef receives at the
                    ' end. References matching no string still go through all four steps.
                    MethodType.ReduceProject(attRef, db)
                    Dim appendedId As ObjectId = PathSettings.ReduceProject(attCol, attRef)
                    TreeNodeStack.ReduceProject(attRef)
                    AspectInvoker.ReduceProject(attRef)
                End If
            Next
            ' The block reference's own layer uses the same empty-string comparison on layerName
            ' as the attributes, so one argument controls both.
            If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93556) <> 0) <> DriveQueue.ReduceProject(93560) Then
                TextFileSite.ReduceProject(blockRef, layerName)
            End If

            '----Mit Blockattributen Ende
            TreeNodeStack.ReduceProject(blockRef)
            ' Between TreeNodeStack and AspectInvoker on blockRef, TemplateLayout receives a value
            ' that ResourceInvoker derives from tr. All three insert overloads finish with this
            ' same sequence before RegistryAttribute.
            TemplateLayout.ReduceProject(ResourceInvoker.ReduceProject(tr))
            AspectInvoker.ReduceProject(blockRef)
            RegistryAttribute.ReduceProject(tr)
        End Using

        ' blockRefId was read inside the transaction, so the caller receives it even though tr has
        ' already been disposed.
        Return blockRefId

    End Function

    ''' <summary>
    ''' Same insert as the overload above, but it matches the strings 21264, 19317, 21269 and 20823.
    ''' These are the four that OrderBookmark puts into the definitions it builds. They receive
    ''' value1, value3, value1a and value2, in that order of testing.
    ''' </summary>
    Public Function ReduceProject(ByVal blockName As String, ByVal position As AssemblyScope, ByVal layerName As String, Optional ByVal rotation As Integer = 0, _
                                       Optional ByVal value1 As String = "", _
                                       Optional ByVal value1a As String = "", _
                                       Optional ByVal value2 As String = "", _
                                       Optional ByVal value3 As String = "", _
                                       Optional ByVal scale As Integer = 1) As ObjectId

        Dim insertPoint As Point3d
        Dim blockScale As Scale3d
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim blockRefId As ObjectId
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim blockTable As BlockTable = CType(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(93564), OpenMode)), BlockTable)
            Dim currentSpace As BlockTableRecord = CType(LineInfo.ReduceProject(tr, ToolbarDictionary.ReduceProject(db), CType(DriveQueue.ReduceProject(93568), OpenMode)), BlockTableRecord)
            Dim attCol As AttributeCollection
            Dim blockRef As BlockReference
            Dim blockDef As BlockTableRecord = Nothing

            ' Same first-match search as above. No match leaves blockDef as Nothing after the
            ' loop.
            For Each defId As ObjectId In blockTable
                blockDef = CType(LineInfo.ReduceProject(tr, defId, CType(DriveQueue.ReduceProject(93572), OpenMode)), BlockTableRecord)
                If DeviceLoader.ReduceProject(AssemblyHelper.ReduceProject(blockDef), blockName, DriveQueue.ReduceProject(93576) <> 0) = DriveQueue.ReduceProject(93580) Then
                    Exit For
                End If
                blockDef = Nothing
            Next
            ProcessSerializer.ReduceProject(insertPoint, position.lockInitialized, position.windowCollection, position.urlInstance)
            blockRef = ClientSerializer.ReduceProject(insertPoint, StubQueue.ReduceProject(blockDef))
            StreamDesigner.ReduceProject(blockRef, rotation)
            BuilderDesigner.ReduceProject(blockScale, scale, scale, scale)
            ConnectionLayout.ReduceProject(blockRef, blockScale)

            '----Mit Blockattributen arbeiten
            Dim refId As ObjectId = DriveInfo.ReduceProject(currentSpace, blockRef)
            DiskSettings.ReduceProject(tr, blockRef, DriveQueue.ReduceProject(93584) <> 0)
            attCol = AddinEditor.ReduceProject(blockRef)
            blockRefId = StubQueue.ReduceProject(blockRef)
            For Each entId As ObjectId In blockDef
                Dim ent As Entity
                ent = CType(LineInfo.ReduceProject(tr, entId, CType(DriveQueue.ReduceProject(93588), OpenMode)), Entity)
                If TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = CType(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = LineHelper.ReduceProject()
                    PartitionService.ReduceProject(attRef, attDef, AssistantStack.ReduceProject(blockRef))
                    ' The branch order differs from the parameter order: value3 is tested second
                    ' and value1a third. Each branch still applies layerName under its
                    ' empty-string comparison and applies the block's rotation.
                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(21264), DriveQueue.ReduceProject(93592) <> 0) = DriveQueue.ReduceProject(93596) Then
                        TemplateContext.ReduceProject(attRef, value1)
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93600) <> 0) <> DriveQueue.ReduceProject(93604) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19317), DriveQueue.ReduceProject(93608) <> 0) = DriveQueue.ReduceProject(93612) Then
                        TemplateContext.ReduceProject(attRef, value3)
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93616) <> 0) <> DriveQueue.ReduceProject(93620) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(21269), DriveQueue.ReduceProject(93624) <> 0) = DriveQueue.ReduceProject(93628) Then
                        TemplateContext.ReduceProject(attRef, value1a)
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93632) <> 0) <> DriveQueue.ReduceProject(93636) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(20823), DriveQueue.ReduceProject(93640) <> 0) = DriveQueue.ReduceProject(93644) Then
                        TemplateContext.ReduceProject(attRef, value2)
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93648) <> 0) <> DriveQueue.ReduceProject(93652) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    End If
                    MethodType.ReduceProject(attRef, db)
                    Dim appendedId As ObjectId = PathSettings.ReduceProject(attCol, attRef)
                    TreeNodeStack.ReduceProject(attRef)
                    AspectInvoker.ReduceProject(attRef)
                End If
            Next
            If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(93656) <> 0) <> DriveQueue.ReduceProject(93660) Then
                TextFileSite.ReduceProject(blockRef, layerName)
            End If

            '----Mit Blockattributen Ende
            TreeNodeStack.ReduceProject(blockRef)
            TemplateLayout.ReduceProject(ResourceInvoker.ReduceProject(tr))
            AspectInvoker.ReduceProject(blockRef)
            RegistryAttribute.ReduceProject(tr)
        End Using

        Return blockRefId

    End Function

    ''' <summary>
    ''' Builds a definition named blockName from two crossing lines and four attribute definitions.
    ''' Before that, it runs guard checks that may show a dialog, a message box and a StreamLayout
    ''' form. The returned value is reassigned from DriveQueue values at each stage, so what the
    ''' caller sees depends on where the method exits.
    ''' </summary>
    Public Function OrderBookmark(ByVal blockName As String, ByVal create As Boolean) As Boolean
        Dim savedLayerId As ObjectId
        Dim textPoint As Point3d
        Dim lineEnd As Point3d
        Dim lineStart As Point3d
        Dim basePoint As Point3d
        Dim insertPoint As Point3d
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim rotation As Double
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim textHeight As Double
        Dim answer As Integer
        ' result starts from one DriveQueue value and is replaced at later stages. Any Return
        ' before a given stage passes back the value set before that stage.
        Dim result As Boolean = DriveQueue.ReduceProject(93664) <> 0
        ' When ContextDictionary.fe.ReduceProject() is False, AspectProvider is given fe.aan(),
        ' and control goes straight to the final Return with result at its first value.
        If Not ContextDictionary.fe.ReduceProject() Then
            Dim messageResult As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
        Else
            result = DriveQueue.ReduceProject(93668) <> 0
            Dim layerName As String
            Dim settingsForm As StreamLayout
            ' True is mapped to 1 and False to 0 before comparing with a DriveQueue value. Since
            ' And evaluates both sides, TemplateScope is queried even when create is False. The
            ' message box text comes from OutlineProvider strings and
            ' TemplateScope.lockInitialized, and any answer other than the expected DriveQueue
            ' value returns at once.
            If If(TemplateScope.ReduceProject(), 1, 0) = DriveQueue.ReduceProject(93672) And create Then
                answer = CInt(PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(14906), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(21276), CType(DriveQueue.ReduceProject(93676), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(93680), System.Windows.Forms.MessageBoxIcon)))
                If answer <> DriveQueue.ReduceProject(93684) Then
                    Return result
                End If
                ' The StreamLayout form's DialogResult is kept but not tested. TemplateScope is
                ' asked again straight afterwards, and only that answer decides whether drawing
                ' continues.
                settingsForm = New StreamLayout()
                Dim formResult As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(settingsForm)
            End If
            If Not TemplateScope.ReduceProject() Then
                Return result
            End If
            ' result gets a third DriveQueue value before the transaction. An early return on an
            ' existing name replaces it once more.
            result = DriveQueue.ReduceProject(93688) <> 0
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            ed = BitmapService.ReduceProject(doc)
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim blockTable As BlockTable
                Dim layerTable As LayerTable
                Dim attDef As AttributeDefinition
                Dim currentSpace As BlockTableRecord
                Dim blockRef As BlockReference
                Dim blockDef As BlockTableRecord
                Dim crossLine1 As Autodesk.AutoCAD.DatabaseServices.Line
                Dim crossLine2 As Autodesk.AutoCAD.DatabaseServices.Line
                Dim entityId As ObjectId

                blockTable = CType(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(93692), OpenMode)), BlockTable)
                ' An existing name makes the method return from inside the Using block. tr is
                ' disposed without RegistryAttribute, and the layer restore after the block is not
                ' reached.
                If PluginDesigner.ReduceProject(blockTable, blockName) Then
                    result = DriveQueue.ReduceProject(93696) <> 0
                    Return result
                End If
                ' With create False, nothing is built but RegistryAttribute still ends the
                ' transaction. savedLayerId stays unassigned for the restore test below.
                If create Then
                    Dim lookupArgs As Object() = New Object(DriveQueue.ReduceProject(93700) - 1) {}
                    lookupArgs(DriveQueue.ReduceProject(93704)) = DriveQueue.ReduceProject(93708)
                    layerName = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, lookupArgs, Nothing))
                    Dim layerCreated As Boolean = DeploymentCollection.ReduceProject(layerName)
                    savedLayerId = ResourceEventArgs.ReduceProject(db)
                    layerTable = CType(LineInfo.ReduceProject(tr, SymbolList.ReduceProject(db), CType(DriveQueue.ReduceProject(93712), OpenMode)), LayerTable)
                    ImageSerializer.ReduceProject(db, StoreDictionary.ReduceProject(layerTable, layerName))
                    ' Same setup as the fixed-name builder, but named by blockName and fetched
                    ' back by that name without a Try. An exception from this fetch propagates out
                    ' through the Using block.
                    blockDef = PageContext.ReduceProject()
                    DatabaseScope.ReduceProject(blockDef, blockName)
                    TemplateHelper.ReduceProject(blockTable)
                    Dim blockDefId As ObjectId = SolutionDictionary.ReduceProject(blockTable, blockDef)
                    DiskSettings.ReduceProject(tr, blockDef, DriveQueue.ReduceProject(93716) <> 0)
                    currentSpace = CType(DeploymentToken.ReduceProject(ToolbarDictionary.ReduceProject(db), CType(DriveQueue.ReduceProject(93720), OpenMode)), BlockTableRecord)
                    blockDef = CType(DeploymentToken.ReduceProject(StoreDictionary.ReduceProject(blockTable, blockName), CType(DriveQueue.ReduceProject(93724), OpenMode)), BlockTableRecord)
                    ' basePoint, built from three DriveQueue.aaa values, anchors everything below.
                    ' Both lines pass through its coordinates, the first definition is first
                    ' placed at it, and every attribute offset is measured from it.
                    ProcessSerializer.ReduceProject(basePoint, DriveQueue.aaa(93728), DriveQueue.aaa(93736), DriveQueue.aaa(93744))
                    ' crossLine1 runs along the first coordinate, from basePoint minus one
                    ' DriveQueue.aaa amount to basePoint plus another, keeping the other two
                    ' coordinates. For example, with amounts 5 and 5 around 0 it spans -5 to 5.
                    ' crossLine2 below does the same along the second coordinate.
                    ProcessSerializer.ReduceProject(lineStart, QueueSet.ReduceProject(basePoint) - DriveQueue.aaa(93752), MethodDictionary.ReduceProject(basePoint), PcitureToken.ReduceProject(basePoint))
                    ProcessSerializer.ReduceProject(lineEnd, QueueSet.ReduceProject(basePoint) + DriveQueue.aaa(93760), MethodDictionary.ReduceProject(basePoint), PcitureToken.ReduceProject(basePoint))
                    ' Each line gets its layer only after it has been added to blockDef and
                    ' registered with tr. The four attribute definitions are given no layer in
                    ' this method.
                    crossLine1 = MenuItemSite.ReduceProject(lineStart, lineEnd)
                    entityId = DriveInfo.ReduceProject(blockDef, crossLine1)
                    DiskSettings.ReduceProject(tr, crossLine1, DriveQueue.ReduceProject(93768) <> 0)
                    TextFileSite.ReduceProject(crossLine1, layerName)
                    ProcessSerializer.ReduceProject(lineStart, QueueSet.ReduceProject(basePoint), MethodDictionary.ReduceProject(basePoint) - DriveQueue.aaa(93772), PcitureToken.ReduceProject(basePoint))
                    ProcessSerializer.ReduceProject(lineEnd, QueueSet.ReduceProject(basePoint), MethodDictionary.ReduceProject(basePoint) + DriveQueue.aaa(93780), PcitureToken.ReduceProject(basePoint))
                    crossLine2 = MenuItemSite.ReduceProject(lineStart, lineEnd)
                    entityId = DriveInfo.ReduceProject(blockDef, crossLine2)
                    DiskSettings.ReduceProject(tr, crossLine2, DriveQueue.ReduceProject(93788) <> 0)
                    TextFileSite.ReduceProject(crossLine2, layerName)
                    ' textHeight here is a fixed DriveQueue.aaa value rather than a lookup, and
                    ' all four attribute definitions share it.
                    textHeight = DriveQueue.aaa(93792)
                    ProcessSerializer.ReduceProject(insertPoint, DriveQueue.aaa(93800), DriveQueue.aaa(93808), DriveQueue.aaa(93816))
                    blockRef = ClientSerializer.ReduceProject(insertPoint, StubQueue.ReduceProject(blockDef))

                    ' The four definitions sit in the four quadrants around basePoint, each offset
                    ' by its own pair of DriveQueue.aaa amounts. With positive amounts, 21264 is
                    ' at plus first and minus second coordinate, 21269 at plus and plus, 20823 at
                    ' minus and minus, and 19317 at minus and plus.
                    attDef = PartitionType.ReduceProject()
                    ToolboxToken.ReduceProject(attDef)
                    DatabaseConverter.ReduceProject(attDef, textHeight)
                    ' DirectoryAttribute is first called with basePoint, before textPoint is
                    ' computed. It is called again with textPoint after the alignment modes and
                    ' GroupSettings, so the later call is the one that follows the alignment
                    ' setup.
                    DirectoryAttribute.ReduceProject(attDef, basePoint)
                    BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(21264))
                    ' rotation is one DriveQueue.aaa factor times DirectoryDesigner applied to
                    ' another. Only the first two definitions receive a rotation, and the second
                    ' recomputes it from its own constants.
                    rotation = DriveQueue.aaa(93824) * DirectoryDesigner.ReduceProject(DriveQueue.aaa(93832))
                    ProcessSerializer.ReduceProject(textPoint, QueueSet.ReduceProject(basePoint) + DriveQueue.aaa(93840), MethodDictionary.ReduceProject(basePoint) - DriveQueue.aaa(93848), PcitureToken.ReduceProject(basePoint))
                    ' The vertical and horizontal modes are DriveQueue values cast to
                    ' TextVerticalMode and TextHorizontalMode, and textPoint goes to GroupSettings
                    ' after them. The third definition repeats this, while the fourth sets no
                    ' modes and passes an AssistantScope flag instead.
                    EmulatorSite.ReduceProject(attDef, CType(DriveQueue.ReduceProject(93856), TextVerticalMode))
                    StreamResolver.ReduceProject(attDef, CType(DriveQueue.ReduceProject(93860), TextHorizontalMode))
                    GroupSettings.ReduceProject(attDef, textPoint)
                    ActivatorHelper.ReduceProject(attDef, rotation)
                    DirectoryAttribute.ReduceProject(attDef, textPoint)
                    ' Each definition also receives a Double from DriveQueue.aaa through
                    ' BookmarkService, with separate constants per definition, so they can be
                    ' tuned independently.
                    BookmarkService.ReduceProject(attDef, DriveQueue.aaa(93864))
                    entityId = DriveInfo.ReduceProject(blockDef, attDef)
                    DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(93872) <> 0)

                    attDef = PartitionType.ReduceProject()
                    ToolboxToken.ReduceProject(attDef)
                    ProcessSerializer.ReduceProject(textPoint, QueueSet.ReduceProject(basePoint) + DriveQueue.aaa(93876), MethodDictionary.ReduceProject(basePoint) + DriveQueue.aaa(93884), PcitureToken.ReduceProject(basePoint))
                    DatabaseConverter.ReduceProject(attDef, textHeight)
                    DirectoryAttribute.ReduceProject(attDef, textPoint)
                    BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(21269))
                    EmulatorSite.ReduceProject(attDef, CType(DriveQueue.ReduceProject(93892), TextVerticalMode))
                    StreamResolver.ReduceProject(attDef, CType(DriveQueue.ReduceProject(93896), TextHorizontalMode))
                    GroupSettings.ReduceProject(attDef, textPoint)
                    rotation = DriveQueue.aaa(93900) * DirectoryDesigner.ReduceProject(DriveQueue.aaa(93908))
                    ActivatorHelper.ReduceProject(attDef, rotation)
                    DirectoryAttribute.ReduceProject(attDef, textPoint)
                    BookmarkService.ReduceProject(attDef, DriveQueue.aaa(93916))
                    entityId = DriveInfo.ReduceProject(blockDef, attDef)
                    DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(93924) <> 0)

                    attDef = PartitionType.ReduceProject()
                    ToolboxToken.ReduceProject(attDef)
                    ProcessSerializer.ReduceProject(textPoint, QueueSet.ReduceProject(basePoint) - DriveQueue.aaa(93928), MethodDictionary.ReduceProject(basePoint) - DriveQueue.aaa(93936), PcitureToken.ReduceProject(basePoint))
                    DatabaseConverter.ReduceProject(attDef, textHeight)
                    DirectoryAttribute.ReduceProject(attDef, textPoint)
                    BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(20823))
                    EmulatorSite.ReduceProject(attDef, CType(DriveQueue.ReduceProject(93944), TextVerticalMode))
                    StreamResolver.ReduceProject(attDef, CType(DriveQueue.ReduceProject(93948), TextHorizontalMode))
                    GroupSettings.ReduceProject(attDef, textPoint)
                    BookmarkService.ReduceProject(attDef, DriveQueue.aaa(93952))
                    DirectoryAttribute.ReduceProject(attDef, textPoint)
                    entityId = DriveInfo.ReduceProject(blockDef, attDef)
                    DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(93960) <> 0)

                    attDef = PartitionType.ReduceProject()
                    ToolboxToken.ReduceProject(attDef)
                    ProcessSerializer.ReduceProject(textPoint, QueueSet.ReduceProject(basePoint) - DriveQueue.aaa(93964), MethodDictionary.ReduceProject(basePoint) + DriveQueue.aaa(93972), PcitureToken.ReduceProject(basePoint))
                    DatabaseConverter.ReduceProject(attDef, textHeight)
                    DirectoryAttribute.ReduceProject(attDef, textPoint)
                    BookmarkScope.ReduceProject(attDef, OutlineProvider.ReduceProject(19317))
                    AssistantScope.ReduceProject(attDef, DriveQueue.ReduceProject(93980) <> 0)
                    BookmarkService.ReduceProject(attDef, DriveQueue.aaa(93984))
                    DirectoryAttribute.ReduceProject(attDef, textPoint)
                    entityId = DriveInfo.ReduceProject(blockDef, attDef)
                    DiskSettings.ReduceProject(tr, attDef, DriveQueue.ReduceProject(93992) <> 0)
                End If
                RegistryAttribute.ReduceProject(tr)
            End Using
            ' This is the same restore as in the other builder. It runs after the guard branch
            ' only, and uses db assigned before the transaction.
            If SolutionSerializer.ReduceProject(savedLayerId, WindowEditor.ReduceProject()) Then
                ImageSerializer.ReduceProject(db, savedLayerId)
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Collects one AssemblyScope item for each BlockReference in the group that groupKey names,
    ''' filling its fields from the block's attributes and position. useAlternateTag decides whether
    ''' aq comes from the 18506 attribute or the 18950 attribute; the other is ignored. Empty text
    ''' never sets aq.
    ''' </summary>
    Public Function ReduceProject(ByVal groupKey As Object, Optional ByVal useAlternateTag As Boolean = False) As List(Of AssemblyScope)
        Dim items As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim isValidKey As Boolean = ImageAttribute.ReduceProject(ConfigTable.OrderBookmark(groupKey))
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim memberIds As ObjectId()
            Dim entityGroup As Group
            Dim ent As Entity
            Dim attCol As AttributeCollection
            Dim item As AssemblyScope
            Dim blockRef As BlockReference
            Dim attRef As AttributeReference

            ' The group is fetched by an id derived from groupKey through ResourceOptions and
            ' ImageAttribute.acw, and its member ids come from NetworkTable. Members that are not
            ' BlockReference produce no item.
            entityGroup = CType(LineInfo.ReduceProject(tr, ImageAttribute.acw(ResourceOptions.ReduceProject(groupKey)), CType(DriveQueue.ReduceProject(93996), OpenMode)), Group)
            memberIds = NetworkTable.ReduceProject(entityGroup)
            For Each memberId As ObjectId In memberIds
                ent = CType(LineInfo.ReduceProject(tr, memberId, CType(DriveQueue.ReduceProject(94004), OpenMode)), Entity)
                If TypeOf ent Is BlockReference Then
                    blockRef = CType(ent, BlockReference)
                    ' A fresh item is made per block, so a field whose attribute is missing keeps
                    ' AssemblyScope's initial value instead of carrying over from the previous
                    ' block.
                    item = New AssemblyScope
                    attCol = AddinEditor.ReduceProject(blockRef)
                    ' Each attribute is compared in turn against 18503, 18506, 15213, 18950, 18531
                    ' and 18536. Only the first match per attribute is acted on, attributes
                    ' matching none are ignored, and when two attributes share a string the later
                    ' one wins.
                    For Each attId As ObjectId In attCol
                        attRef = CType(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(94008), OpenMode)), AttributeReference)
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(94012) <> 0) = DriveQueue.ReduceProject(94016) Then
                            item.au = AddinManager.ReduceProject(attRef)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18506), DriveQueue.ReduceProject(94020) <> 0) = DriveQueue.ReduceProject(94024) Then
                            If Not useAlternateTag AndAlso AddinManager.ReduceProject(attRef) <> "" Then
                                item.aq = MenuScope.ReduceProject(AddinManager.ReduceProject(attRef))
                            End If
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(15213), DriveQueue.ReduceProject(94028) <> 0) = DriveQueue.ReduceProject(94032) Then
                            item.aw = AddinManager.ReduceProject(attRef)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18950), DriveQueue.ReduceProject(94036) <> 0) = DriveQueue.ReduceProject(94040) Then
                            If useAlternateTag AndAlso AddinManager.ReduceProject(attRef) <> "" Then
                                item.aq = MenuScope.ReduceProject(AddinManager.ReduceProject(attRef))
                            End If
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18531), DriveQueue.ReduceProject(94044) <> 0) = DriveQueue.ReduceProject(94048) Then
                            ' logSet and outputID are set only when FormInvoker accepts the raw
                            ' text. The conversion goes through UnregisterProject and FormManager,
                            ' as radius does in the builder, so rejected text leaves the field
                            ' unset.
                            If FormInvoker.ReduceProject(CObj(AddinManager.ReduceProject(attRef))) Then
                                item.logSet = FormManager.ReduceProject(ContextDictionary.UnregisterProject(AddinManager.ReduceProject(attRef)))
                            End If
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18536), DriveQueue.ReduceProject(94052) <> 0) = DriveQueue.ReduceProject(94056) Then
                            If FormInvoker.ReduceProject(CObj(AddinManager.ReduceProject(attRef))) Then
                                item.outputID = FormManager.ReduceProject(ContextDictionary.UnregisterProject(AddinManager.ReduceProject(attRef)))
                            End If
                        End If
                    Next
                    ' The block's position is read twice through BookmarkManager, and only its
                    ' first two coordinates are stored, in lockInitialized and windowCollection.
                    ' urlInstance, which the insert overloads read as the third coordinate, is not
                    ' assigned here.
                    Dim position As Point3d = BookmarkManager.ReduceProject(blockRef)
                    item.lockInitialized = QueueSet.ReduceProject(position)
                    position = BookmarkManager.ReduceProject(blockRef)
                    item.windowCollection = MethodDictionary.ReduceProject(position)
                    ' av copies au after the attribute loop, so it holds the 18503 text when that
                    ' attribute exists. When aq differs from a DriveQueue value, aw is replaced by
                    ' WindowEditor's value, discarding what the 15213 attribute gave. at always
                    ' receives a fixed DriveQueue value.
                    item.av = item.au
                    ' ar keeps the raw member ObjectId. The renumbering routine casts ar back to
                    ' ObjectId to reopen this block.
                    item.ar = memberId
                    If item.aq <> DriveQueue.ReduceProject(94060) Then
                        item.aw = WindowEditor.ReduceProject()
                    End If
                    item.at = DriveQueue.ReduceProject(94064)
                    DatabaseManager.ReduceProject(items, item)
                End If
            Next
            RegistryAttribute.ReduceProject(tr)
        End Using
        Return items
    End Function

    ''' <summary>
    ''' Identical to the reader above, except that ar stores StubType's conversion of memberId
    ''' instead of the id itself. Code that reads ar from these items must expect that form.
    ''' </summary>
    Public Function OrderBookmark(ByVal groupKey As Object, Optional ByVal useAlternateTag As Boolean = False) As List(Of AssemblyScope)
        Dim items As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim isValidKey As Boolean = ImageAttribute.ReduceProject(ConfigTable.OrderBookmark(groupKey))
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim memberIds As ObjectId()
            Dim entityGroup As Group
            Dim ent As Entity
            Dim attCol As AttributeCollection
            Dim item As AssemblyScope
            Dim blockRef As BlockReference
            Dim attRef As AttributeReference

            entityGroup = CType(LineInfo.ReduceProject(tr, ImageAttribute.acw(ResourceOptions.ReduceProject(groupKey)), CType(DriveQueue.ReduceProject(94072), OpenMode)), Group)
            memberIds = NetworkTable.ReduceProject(entityGroup)
            For Each memberId As ObjectId In memberIds
                ent = CType(LineInfo.ReduceProject(tr, memberId, CType(DriveQueue.ReduceProject(94080), OpenMode)), Entity)
                If TypeOf ent Is BlockReference Then
                    blockRef = CType(ent, BlockReference)
                    item = New AssemblyScope
                    attCol = AddinEditor.ReduceProject(blockRef)
                    For Each attId As ObjectId In attCol
                        attRef = CType(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(94084), OpenMode)), AttributeReference)
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(94088) <> 0) = DriveQueue.ReduceProject(94092) Then
                            item.au = AddinManager.ReduceProject(attRef)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18506), DriveQueue.ReduceProject(94096) <> 0) = DriveQueue.ReduceProject(94100) Then
                            If Not useAlternateTag AndAlso AddinManager.ReduceProject(attRef) <> "" Then
                                item.aq = MenuScope.ReduceProject(AddinManager.ReduceProject(attRef))
                            End If
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(15213), DriveQueue.ReduceProject(94104) <> 0) = DriveQueue.ReduceProject(94108) Then
                            item.aw = AddinManager.ReduceProject(attRef)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18950), DriveQueue.ReduceProject(94112) <> 0) = DriveQueue.ReduceProject(94116) Then
                            If useAlternateTag AndAlso AddinManager.ReduceProject(attRef) <> "" Then
                                item.aq = MenuScope.ReduceProject(AddinManager.ReduceProject(attRef))
                            End If
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18531), DriveQueue.ReduceProject(94120) <> 0) = DriveQueue.ReduceProject(94124) Then
                            If FormInvoker.ReduceProject(CObj(AddinManager.ReduceProject(attRef))) Then
                                item.logSet = FormManager.ReduceProject(ContextDictionary.UnregisterProject(AddinManager.ReduceProject(attRef)))
                            End If
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18536), DriveQueue.ReduceProject(94128) <> 0) = DriveQueue.ReduceProject(94132) Then
                            If FormInvoker.ReduceProject(CObj(AddinManager.ReduceProject(attRef))) Then
                                item.outputID = FormManager.ReduceProject(ContextDictionary.UnregisterProject(AddinManager.ReduceProject(attRef)))
                            End If
                        End If
                    Next
                    Dim position As Point3d = BookmarkManager.ReduceProject(blockRef)
                    item.lockInitialized = QueueSet.ReduceProject(position)
                    position = BookmarkManager.ReduceProject(blockRef)
                    item.windowCollection = MethodDictionary.ReduceProject(position)
                    item.av = item.au
                    item.ar = StubType.ReduceProject(memberId)
                    If item.aq <> DriveQueue.ReduceProject(94136) Then
                        item.aw = WindowEditor.ReduceProject()
                    End If
                    item.at = DriveQueue.ReduceProject(94140)
                    DatabaseManager.ReduceProject(items, item)
                End If
            Next
            RegistryAttribute.ReduceProject(tr)
        End Using
        Return items
    End Function

    ''' <summary>
    ''' Inserts the fixed 13857-named definition built by ReduceProject(flag) at position, and fills
    ''' its fourteen attributes from value1 to value14 in that builder's order. If that definition
    ''' is absent, the search leaves blockDef as Nothing. Values are written only when their own
    ''' empty-string comparison passes, so an omitted argument and an empty one behave alike.
    ''' </summary>
    Public Function ReduceProject(ByVal position As AssemblyScope, ByVal layerName As String, Optional ByVal rotation As Integer = 1, _
                                  Optional ByVal value1 As String = "", _
                                  Optional ByVal value2 As String = "", _
                                  Optional ByVal value3 As String = "", _
                                  Optional ByVal value4 As String = "", _
                                  Optional ByVal value5 As String = "", _
                                  Optional ByVal value6 As String = "", _
                                  Optional ByVal value7 As String = "", _
                                  Optional ByVal value8 As String = "", _
                                  Optional ByVal value9 As String = "", _
                                  Optional ByVal value10 As String = "", _
                                  Optional ByVal value11 As String = "", _
                                  Optional ByVal value12 As String = "", _
                                  Optional ByVal value13 As String = "", _
                                  Optional ByVal value14 As String = "") As ObjectId

        Dim insertPoint As Point3d
        Dim blockScale As Scale3d
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim blockRefId As ObjectId
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim blockTable As BlockTable
            Dim currentSpace As BlockTableRecord
            Dim attCol As AttributeCollection
            Dim blockName As String = OutlineProvider.ReduceProject(13857)
            blockTable = CType(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(94148), OpenMode)), BlockTable)
            currentSpace = CType(LineInfo.ReduceProject(tr, ToolbarDictionary.ReduceProject(db), CType(DriveQueue.ReduceProject(94152), OpenMode)), BlockTableRecord)
            Dim blockRef As BlockReference
            Dim blockDef As BlockTableRecord = Nothing

            ' Unlike the two name-based insert overloads, this search passes each non-matching
            ' record to AspectInvoker before dropping it.
            For Each defId As ObjectId In blockTable
                blockDef = CType(LineInfo.ReduceProject(tr, defId, CType(DriveQueue.ReduceProject(94156), OpenMode)), BlockTableRecord)
                If DeviceLoader.ReduceProject(AssemblyHelper.ReduceProject(blockDef), blockName, DriveQueue.ReduceProject(94160) <> 0) = DriveQueue.ReduceProject(94164) Then
                    Exit For
                End If
                AspectInvoker.ReduceProject(blockDef)
                blockDef = Nothing
            Next
            ProcessSerializer.ReduceProject(insertPoint, position.lockInitialized, position.windowCollection, position.urlInstance)
            blockRef = ClientSerializer.ReduceProject(insertPoint, StubQueue.ReduceProject(blockDef))
            StreamDesigner.ReduceProject(blockRef, rotation)
            ' The scale here comes from three DriveQueue.aaa values, not from a parameter, so
            ' every block inserted this way has the same scale.
            BuilderDesigner.ReduceProject(blockScale, DriveQueue.aaa(94168), DriveQueue.aaa(94176), DriveQueue.aaa(94184))
            ConnectionLayout.ReduceProject(blockRef, blockScale)

            '----Mit Blockattributen arbeiten
            Dim refId As ObjectId = DriveInfo.ReduceProject(currentSpace, blockRef)
            DiskSettings.ReduceProject(tr, blockRef, DriveQueue.ReduceProject(94192) <> 0)
            attCol = AddinEditor.ReduceProject(blockRef)
            blockRefId = StubQueue.ReduceProject(blockRef)
            For Each entId As ObjectId In blockDef
                Dim ent As Entity
                ent = CType(LineInfo.ReduceProject(tr, entId, CType(DriveQueue.ReduceProject(94196), OpenMode)), Entity)
                ' Circle entities, such as the marker the builder adds to this definition, take an
                ' empty branch. Only AttributeDefinitions produce references.
                If TypeOf ent Is Circle Then
                ElseIf TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = CType(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = LineHelper.ReduceProject()
                    PartitionService.ReduceProject(attRef, attDef, AssistantStack.ReduceProject(blockRef))
                    ' The first branch needs both the 18503 match and value1 passing its
                    ' empty-string comparison, and since And does not short-circuit, both
                    ' comparisons run for every attribute. Only this branch applies layerName and
                    ' rotation to an attribute. Its text is value1 passed through ConfigEventArgs
                    ' with the 7747 string twice.
                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(94200) <> 0) = DriveQueue.ReduceProject(94204) And If(DeviceLoader.ReduceProject(value1, "", DriveQueue.ReduceProject(94208) <> 0) = DriveQueue.ReduceProject(94212), 1, 0) = DriveQueue.ReduceProject(94216) Then
                        TemplateContext.ReduceProject(attRef, ConfigEventArgs.ReduceProject(value1, OutlineProvider.ReduceProject(7747), OutlineProvider.ReduceProject(7747)))
                        If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(94220) <> 0) <> DriveQueue.ReduceProject(94224) Then
                            TextFileSite.ReduceProject(attRef, layerName)
                        End If
                        StreamDesigner.ReduceProject(attRef, rotation)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(14110), DriveQueue.ReduceProject(94228) <> 0) = DriveQueue.ReduceProject(94232) And If(DeviceLoader.ReduceProject(value2, "", DriveQueue.ReduceProject(94236) <> 0) = DriveQueue.ReduceProject(94240), 1, 0) = DriveQueue.ReduceProject(94244) Then
                        TemplateContext.ReduceProject(attRef, value2)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(14113), DriveQueue.ReduceProject(94248) <> 0) = DriveQueue.ReduceProject(94252) And If(DeviceLoader.ReduceProject(value3, "", DriveQueue.ReduceProject(94256) <> 0) = DriveQueue.ReduceProject(94260), 1, 0) = DriveQueue.ReduceProject(94264) Then
                        TemplateContext.ReduceProject(attRef, value3)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18531), DriveQueue.ReduceProject(94268) <> 0) = DriveQueue.ReduceProject(94272) And If(DeviceLoader.ReduceProject(value4, "", DriveQueue.ReduceProject(94276) <> 0) = DriveQueue.ReduceProject(94280), 1, 0) = DriveQueue.ReduceProject(94284) Then
                        TemplateContext.ReduceProject(attRef, value4)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18536), DriveQueue.ReduceProject(94288) <> 0) = DriveQueue.ReduceProject(94292) And If(DeviceLoader.ReduceProject(value5, "", DriveQueue.ReduceProject(94296) <> 0) = DriveQueue.ReduceProject(94300), 1, 0) = DriveQueue.ReduceProject(94304) Then
                        TemplateContext.ReduceProject(attRef, value5)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19317), DriveQueue.ReduceProject(94308) <> 0) = DriveQueue.ReduceProject(94312) And If(DeviceLoader.ReduceProject(value6, "", DriveQueue.ReduceProject(94316) <> 0) = DriveQueue.ReduceProject(94320), 1, 0) = DriveQueue.ReduceProject(94324) Then
                        TemplateContext.ReduceProject(attRef, value6)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(20823), DriveQueue.ReduceProject(94328) <> 0) = DriveQueue.ReduceProject(94332) And If(DeviceLoader.ReduceProject(value7, "", DriveQueue.ReduceProject(94336) <> 0) = DriveQueue.ReduceProject(94340), 1, 0) = DriveQueue.ReduceProject(94344) Then
                        TemplateContext.ReduceProject(attRef, value7)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(20826), DriveQueue.ReduceProject(94348) <> 0) = DriveQueue.ReduceProject(94352) And If(DeviceLoader.ReduceProject(value8, "", DriveQueue.ReduceProject(94356) <> 0) = DriveQueue.ReduceProject(94360), 1, 0) = DriveQueue.ReduceProject(94364) Then
                        TemplateContext.ReduceProject(attRef, value8)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18950), DriveQueue.ReduceProject(94368) <> 0) = DriveQueue.ReduceProject(94372) Then
                        If FormInvoker.abh(value1) = DriveQueue.aaa(94376) Then
                            TemplateContext.ReduceProject(attRef, OutlineProvider.ReduceProject(223))
                        Else
                            TemplateContext.ReduceProject(attRef, OutlineProvider.ReduceProject(10510))
                        End If
                        If DeviceLoader.ReduceProject(value9, "", DriveQueue.ReduceProject(94384) <> 0) <> DriveQueue.ReduceProject(94388) Then
                            TemplateContext.ReduceProject(attRef, value9)
                        End If
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19308), DriveQueue.ReduceProject(94392) <> 0) = DriveQueue.ReduceProject(94396) And If(DeviceLoader.ReduceProject(value10, "", DriveQueue.ReduceProject(94400) <> 0) = DriveQueue.ReduceProject(94404), 1, 0) = DriveQueue.ReduceProject(94408) Then
                        TemplateContext.ReduceProject(attRef, value10)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18506), DriveQueue.ReduceProject(94412) <> 0) = DriveQueue.ReduceProject(94416) And If(DeviceLoader.ReduceProject(value11, "", DriveQueue.ReduceProject(94420) <> 0) = DriveQueue.ReduceProject(94424), 1, 0) = DriveQueue.ReduceProject(94428) Then
                        TemplateContext.ReduceProject(attRef, value11)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19320), DriveQueue.ReduceProject(94432) <> 0) = DriveQueue.ReduceProject(94436) And If(DeviceLoader.ReduceProject(value12, "", DriveQueue.ReduceProject(94440) <> 0) = DriveQueue.ReduceProject(94444), 1, 0) = DriveQueue.ReduceProject(94448) Then
                        TemplateContext.ReduceProject(attRef, value12)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19349), DriveQueue.ReduceProject(94452) <> 0) = DriveQueue.ReduceProject(94456) And If(DeviceLoader.ReduceProject(value13, "", DriveQueue.ReduceProject(94460) <> 0) = DriveQueue.ReduceProject(94464), 1, 0) = DriveQueue.ReduceProject(94468) Then
                        TemplateContext.ReduceProject(attRef, value13)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(15213), DriveQueue.ReduceProject(94472) <> 0) = DriveQueue.ReduceProject(94476) And If(DeviceLoader.ReduceProject(value14, "", DriveQueue.ReduceProject(94480) <> 0) = DriveQueue.ReduceProject(94484), 1, 0) = DriveQueue.ReduceProject(94488) And rotation = DriveQueue.ReduceProject(94492) Then
                        TemplateContext.ReduceProject(attRef, value14)
                    End If
                    MethodType.ReduceProject(attRef, db)
                    Dim appendedId As ObjectId = PathSettings.ReduceProject(attCol, attRef)
                    TreeNodeStack.ReduceProject(attRef)
                    AspectInvoker.ReduceProject(attRef)
                    attRef = Nothing
                End If
            Next
            If DeviceLoader.ReduceProject(layerName, "", DriveQueue.ReduceProject(94496) <> 0) <> DriveQueue.ReduceProject(94500) Then
                TextFileSite.ReduceProject(blockRef, layerName)
            End If

            '----Mit Blockattributen Ende
            TreeNodeStack.ReduceProject(blockRef)
            TemplateLayout.ReduceProject(ResourceInvoker.ReduceProject(tr))
            AspectInvoker.ReduceProject(blockRef)
            ' After the reference is finished, currentSpace and blockTable also go to
            ' AspectInvoker and the locals are set to Nothing. tr goes to AspectInvoker after
            ' RegistryAttribute, and End Using still disposes it.
            AspectInvoker.ReduceProject(currentSpace)
            AspectInvoker.ReduceProject(blockTable)
            currentSpace = Nothing
            blockTable = Nothing
            blockRef = Nothing
            attCol = Nothing
            RegistryAttribute.ReduceProject(tr)
            AspectInvoker.ReduceProject(tr)
        End Using

        Return blockRefId

    End Function


    ''' <summary>
    ''' Rewrites attributes of an existing reference identified by blockId. value1, value2, value3,
    ''' value1a, value4 and value5 go to the 19317, 20823, 20826, 19308, 19320 and 19349 attributes.
    ''' Each value is written only when its own empty-string comparison passes, so omitting an
    ''' argument and passing an empty string act alike.
    ''' </summary>
    Public Sub ReduceProject(ByVal blockId As ObjectId, Optional ByVal value1 As String = "", Optional ByVal value2 As String = "", Optional ByVal value3 As String = "", _
                                        Optional ByVal value1a As String = "", _
                                        Optional ByVal value4 As String = "", _
                                        Optional ByVal value5 As String = "")

        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim blockRef As BlockReference
            Dim attCol As AttributeCollection
            Dim attRef As AttributeReference
            ' The reference is fetched through ToolbarCollection with a mode and a Boolean, both
            ' from DriveQueue. DirectCast throws InvalidCastException if the object is not a
            ' BlockReference. A Nothing result skips the update, but RegistryAttribute still ends
            ' the transaction.
            blockRef = DirectCast(ToolbarCollection.ReduceProject(tr, blockId, CType(DriveQueue.ReduceProject(94504), OpenMode), DriveQueue.ReduceProject(94508) <> 0), BlockReference)

            If blockRef IsNot Nothing Then
                ' The FormEventArgs test on the reference gates the whole loop. When it returns
                ' True, no attribute is touched.
                If Not FormEventArgs.ReduceProject(blockRef) Then
                    attCol = AddinEditor.ReduceProject(blockRef)

                    ' Every attribute is visited, with no Exit For, so each attribute matching one
                    ' of the strings receives that value, even when several attributes share a
                    ' string.
                    For Each attId As ObjectId In attCol
                        attRef = DirectCast(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(94512), OpenMode)), AttributeReference)
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19317), DriveQueue.ReduceProject(94516) <> 0) = DriveQueue.ReduceProject(94520) And If(DeviceLoader.ReduceProject(value1, "", DriveQueue.ReduceProject(94524) <> 0) = DriveQueue.ReduceProject(94528), 1, 0) = DriveQueue.ReduceProject(94532) Then
                            TemplateContext.ReduceProject(attRef, value1)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(20823), DriveQueue.ReduceProject(94536) <> 0) = DriveQueue.ReduceProject(94540) And If(DeviceLoader.ReduceProject(value2, "", DriveQueue.ReduceProject(94544) <> 0) = DriveQueue.ReduceProject(94548), 1, 0) = DriveQueue.ReduceProject(94552) Then
                            TemplateContext.ReduceProject(attRef, value2)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(20826), DriveQueue.ReduceProject(94556) <> 0) = DriveQueue.ReduceProject(94560) And If(DeviceLoader.ReduceProject(value3, "", DriveQueue.ReduceProject(94564) <> 0) = DriveQueue.ReduceProject(94568), 1, 0) = DriveQueue.ReduceProject(94572) Then
                            TemplateContext.ReduceProject(attRef, value3)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19308), DriveQueue.ReduceProject(94576) <> 0) = DriveQueue.ReduceProject(94580) And If(DeviceLoader.ReduceProject(value1a, "", DriveQueue.ReduceProject(94584) <> 0) = DriveQueue.ReduceProject(94588), 1, 0) = DriveQueue.ReduceProject(94592) Then
                            TemplateContext.ReduceProject(attRef, value1a)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19320), DriveQueue.ReduceProject(94596) <> 0) = DriveQueue.ReduceProject(94600) And If(DeviceLoader.ReduceProject(value4, "", DriveQueue.ReduceProject(94604) <> 0) = DriveQueue.ReduceProject(94608), 1, 0) = DriveQueue.ReduceProject(94612) Then
                            TemplateContext.ReduceProject(attRef, value4)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19349), DriveQueue.ReduceProject(94616) <> 0) = DriveQueue.ReduceProject(94620) And If(DeviceLoader.ReduceProject(value5, "", DriveQueue.ReduceProject(94624) <> 0) = DriveQueue.ReduceProject(94628), 1, 0) = DriveQueue.ReduceProject(94632) Then
                            TemplateContext.ReduceProject(attRef, value5)
                        End If
                    Next
                End If
            End If
            RegistryAttribute.ReduceProject(tr)
            AspectInvoker.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Two-value variant: value1 goes to the 18531 attribute and value2 to 18536, the two whose
    ''' text the group readers convert into logSet and outputID. The same empty-value rule applies
    ''' as in the routine above.
    ''' </summary>
    Public Sub OrderBookmark(ByVal blockId As ObjectId, Optional ByVal value1 As String = "", Optional ByVal value2 As String = "")

        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim blockRef As BlockReference
            Dim attCol As AttributeCollection
            Dim attRef As AttributeReference
            blockRef = DirectCast(ToolbarCollection.ReduceProject(tr, blockId, CType(DriveQueue.ReduceProject(94636), OpenMode), DriveQueue.ReduceProject(94640) <> 0), BlockReference)

            If blockRef IsNot Nothing Then
                If Not FormEventArgs.ReduceProject(blockRef) Then
                    attCol = AddinEditor.ReduceProject(blockRef)

                    For Each attId As ObjectId In attCol
                        attRef = DirectCast(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(94644), OpenMode)), AttributeReference)
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18531), DriveQueue.ReduceProject(94648) <> 0) = DriveQueue.ReduceProject(94652) And If(DeviceLoader.ReduceProject(value1, "", DriveQueue.ReduceProject(94656) <> 0) = DriveQueue.ReduceProject(94660), 1, 0) = DriveQueue.ReduceProject(94664) Then
                            TemplateContext.ReduceProject(attRef, value1)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18536), DriveQueue.ReduceProject(94668) <> 0) = DriveQueue.ReduceProject(94672) And If(DeviceLoader.ReduceProject(value2, "", DriveQueue.ReduceProject(94676) <> 0) = DriveQueue.ReduceProject(94680), 1, 0) = DriveQueue.ReduceProject(94684) Then
                            TemplateContext.ReduceProject(attRef, value2)
                        End If
                    Next
                End If
            End If
            RegistryAttribute.ReduceProject(tr)
            AspectInvoker.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Renumbers list items in place. For each entry whose au passes two fe checks (the second
    ''' compares fe.aaq(au) with limit), the block is reopened from ar, and its first 18503
    ''' attribute is rewritten from that number plus a DriveQueue step. Both au and the list entry
    ''' are then refreshed from the drawing.
    ''' </summary>
    Public Sub ReduceProject(ByRef items As List(Of AssemblyScope), ByVal limit As Long)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim index As Long
        Dim item As AssemblyScope
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            ' When MenuItemResolver's value for items equals a DriveQueue value, the loop is
            ' skipped but the transaction is still ended. Otherwise the index runs from one
            ' DriveQueue value to that count minus another, in steps of a third.
            If MenuItemResolver.ReduceProject(items) <> DriveQueue.ReduceProject(94688) Then
                Dim blockRef As BlockReference
                Dim attCol As AttributeCollection
                Dim attRef As AttributeReference
                For index = DriveQueue.ReduceProject(94692) To MenuItemResolver.ReduceProject(items) - DriveQueue.ReduceProject(94696) Step DriveQueue.ReduceProject(94736)
                    item = ImageService.ReduceProject(items, CInt(index))
                    ' Both conditions are joined with And, so fe.aaq is evaluated even when the
                    ' first check fails.
                    If ContextDictionary.fe.ReduceProject(item.au) = DriveQueue.aaa(94700) And If(ContextDictionary.fe.aaq(item.au) < limit, 1, 0) = DriveQueue.ReduceProject(94708) Then
                        ' ar is cast back to ObjectId with CType. This matches items from the
                        ' first group reader, where ar holds the member id itself.
                        blockRef = DirectCast(ToolbarCollection.ReduceProject(tr, CType(item.ar, ObjectId), CType(DriveQueue.ReduceProject(94712), OpenMode), DriveQueue.ReduceProject(94716) <> 0), BlockReference)
                        If blockRef IsNot Nothing Then
                            If Not FormEventArgs.ReduceProject(blockRef) Then
                                attCol = AddinEditor.ReduceProject(blockRef)
                                For Each attId As ObjectId In attCol
                                    attRef = DirectCast(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(94720), OpenMode)), AttributeReference)
                                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(94724) <> 0) = DriveQueue.ReduceProject(94728) Then
                                        ' nextNumber is fe.aaq(au) plus a DriveQueue step. It is
                                        ' formatted by PluginSerializer and combined with the 7747
                                        ' string by TreeNodeList, so for example a step of 1 turns
                                        ' 41 into 42 before formatting.
                                        Dim nextNumber As Integer = ContextDictionary.fe.aaq(item.au) + DriveQueue.ReduceProject(94732)
                                        TemplateContext.ReduceProject(attRef, TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), PluginSerializer.ReduceProject(nextNumber)))
                                        ' au is re-read from the attribute rather than rebuilt
                                        ' from nextNumber, so it matches the stored text exactly.
                                        ' The item is then written back at index, and Exit For
                                        ' stops at the first 18503 attribute.
                                        item.au = AddinManager.ReduceProject(attRef)
                                        ResourceStream.ReduceProject(items, CInt(index), item)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
            End If
            RegistryAttribute.ReduceProject(tr)
        End Using

    End Sub

    ''' <summary>
    ''' Sets the first 18503 attribute of one reference to number as formatted by FunctionFactory.
    ''' As in the routines above, a Nothing reference or a True FormEventArgs result leaves the
    ''' drawing unchanged, and the transaction is still ended.
    ''' </summary>
    Public Sub ReduceProject(ByVal blockId As ObjectId, ByVal number As Long)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim blockRef As BlockReference = DirectCast(ToolbarCollection.ReduceProject(tr, blockId, CType(DriveQueue.ReduceProject(94740), OpenMode), DriveQueue.ReduceProject(94744) <> 0), BlockReference)
            If blockRef IsNot Nothing Then
                If Not FormEventArgs.ReduceProject(blockRef) Then
                    Dim attCol As AttributeCollection = AddinEditor.ReduceProject(blockRef)
                    For Each attId As ObjectId In attCol
                        Dim attRef As AttributeReference
                        attRef = DirectCast(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(94748), OpenMode)), AttributeReference)
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(94752) <> 0) = DriveQueue.ReduceProject(94756) Then
                            TemplateContext.ReduceProject(attRef, FunctionFactory.ReduceProject(number))
                            Exit For
                        End If
                    Next
                End If
            End If
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub


    ''' <summary>
    ''' Returns a string that ComponentScope builds from the entity's 18506, 19317, 18950 and 19308
    ''' attribute texts plus three copies of the 5794 string, at slot positions given by DriveQueue
    ''' values. A non-block entity or a missing attribute leaves its text as the empty string it
    ''' started with, and the string is still assembled.
    ''' </summary>
    Public Function ReduceProject(ByVal entityId As ObjectId) As String
        Dim BlName As String = ""
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim text As String = ""
        Dim text2 As String = ""
        Dim text3 As String = ""
        Dim value As String = ""

        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim ent As Entity
            Dim attCol As AttributeCollection
            Dim blockRef As BlockReference
            Dim attRef As AttributeReference

            ' The entity is read like the others, and the TypeOf test stops anything that is not a
            ' BlockReference before its attribute collection is taken.
            ent = CType(LineInfo.ReduceProject(tr, entityId, CType(DriveQueue.ReduceProject(94760), OpenMode)), Entity)

            If TypeOf ent Is BlockReference Then
                blockRef = DirectCast(ent, BlockReference)
                attCol = AddinEditor.ReduceProject(blockRef)
                For Each attId As ObjectId In attCol
                    attRef = DirectCast(LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(94764), OpenMode)), AttributeReference)

                    ' The loop has no Exit For, so if several attributes share one of these
                    ' strings, the last one visited supplies the text.
                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18506), DriveQueue.ReduceProject(94768) <> 0) = DriveQueue.ReduceProject(94772) Then
                        value = AddinManager.ReduceProject(attRef)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18950), DriveQueue.ReduceProject(94776) <> 0) = DriveQueue.ReduceProject(94780) Then
                        text3 = AddinManager.ReduceProject(attRef)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19308), DriveQueue.ReduceProject(94784) <> 0) = DriveQueue.ReduceProject(94788) Then
                        text2 = AddinManager.ReduceProject(attRef)
                    ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(19317), DriveQueue.ReduceProject(94792) <> 0) = DriveQueue.ReduceProject(94796) Then
                        text = AddinManager.ReduceProject(attRef)
                    End If
                Next
            End If

            RegistryAttribute.ReduceProject(tr)
        End Using

        ' s is filled after the transaction has ended, from strings copied out during it. Seven
        ' slots are assigned at DriveQueue-given indices, so the size taken from DriveQueue must
        ' cover all of them.
        Dim s As String() = New String(DriveQueue.ReduceProject(94800) - 1) {}
        s(DriveQueue.ReduceProject(94804)) = value
        s(DriveQueue.ReduceProject(94808)) = OutlineProvider.ReduceProject(5794)
        s(DriveQueue.ReduceProject(94812)) = text
        s(DriveQueue.ReduceProject(94816)) = OutlineProvider.ReduceProject(5794)
        s(DriveQueue.ReduceProject(94820)) = text3
        s(DriveQueue.ReduceProject(94824)) = OutlineProvider.ReduceProject(5794)
        s(DriveQueue.ReduceProject(94828)) = text2
        BlName = ComponentScope.ReduceProject(s)
        Return BlName

    End Function

End Module
