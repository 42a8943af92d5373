' Builds AutoCAD block definitions that hold keyed attribute definitions, inserts references to
' them with those attributes filled in, and later reads or rewrites the attribute values. Each
' member that touches the drawing gets a Document through EmulatorAttribute, derives its Database,
' and works inside a Using block around a Transaction built from that database. The key strings
' come from VectorDesigner lookups, and the same lookup ids link the members. Definitions created
' by ReduceProject(Boolean) and OrderBookmark(String, Boolean) are what the insert, fill, update
' and read members later find, by comparing attribute strings through DomainManager.
' FormSerializer instances carry a position and values from the group readers to the insert and
' numbering members. Values are written through BuilderProvider and read through Toolbar, and
' numeric, mode and flag constants come from SolutionSite.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows.Forms

''' <summary>
''' Groups the drawing routines as shared members with no module-level fields, so each call depends
''' only on its arguments, the current drawing and the external lookups it makes.
''' </summary>
Friend Module PageToken

    ''' <summary>
    ''' Makes sure the block definition named by VectorDesigner lookup 13866 exists. When the
    ''' block-table check fails, it reads a radius, a text height, a color index and layer names
    ''' through ConfigStack calls, then builds the definition from one circle and fourteen attribute
    ''' definitions stacked by text height. Each new object is registered with the transaction. Both
    ''' exits return a Boolean from a SolutionSite value, and a failed OptionsInfo check leaves
    ''' before the block table is opened.
    ''' </summary>
    Public Function ReduceProject(ByVal flag As Boolean) As Boolean
        ' Assigned only inside the branch that builds the definition, so it stays the default
        ' ObjectId when the block already exists; the restore after the Using is gated by a
        ' TemplateEditor check of this value against LineList's result.
        Dim savedLayerId As ObjectId
        Dim centerPoint, basePoint As Point3d
        Dim db As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim ed As Editor = ReferenceResolver.ReduceProject(doc)
        ' The transaction is created before the Using takes charge of it, so every exit from the
        ' Using, including the early Return, disposes it.
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim table As BlockTable
        Dim circleEntity As Circle
        Dim layers As LayerTable
        Dim layerRec As LayerTableRecord
        Dim attDef As AttributeDefinition
        Dim space As BlockTableRecord
        Dim insertRef As BlockReference
        Dim blockRecord As BlockTableRecord
        Dim textHeight As Double
        Dim colorIndex As Short
        Dim position As Double()
        Dim radius As Double
        Dim layerName, textLayerName As String
        Using trans
            ' When the OptionsInfo check on ActivityDesigner.lockInitialized fails, the method
            ' returns at once. The ComponentHelper call on trans at the end of the block is
            ' skipped, but End Using still disposes the transaction.
            If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then
                Return SolutionSite.ReduceProject(92356) <> 0
            End If
            ' The table is opened through MethodHelper with the transaction, the id from
            ' DirectorySerializer and an OpenMode taken from SolutionSite. The same table object
            ' is later handed to ControlDesigner and DiskContext when the new record is added.
            table = DirectCast(MethodHelper.ReduceProject(trans, DirectorySerializer.ReduceProject(db), CType(SolutionSite.ReduceProject(92360), OpenMode)), BlockTable)
            ' The definition is built only when the check of the table against the VectorDesigner
            ' 13866 name fails; otherwise control goes straight to the ComponentHelper call and
            ' savedLayerId keeps its default.
            If Not XmlFileDesigner.ReduceProject(table, VectorDesigner.ReduceProject(13866)) Then
                ' MenuInfo.ReduceProject is called and its Boolean result is ignored here, whereas
                ' OrderBookmark(String, Boolean) uses that same result to decide whether to
                ' continue.
                MenuInfo.ReduceProject()
                ' Each ConfigStack call passes Builder.fp and a fresh args array whose size and
                ' single filled slot come from SolutionSite. The result then goes through a chain
                ' that fits the target type. Radius and textHeight use SelectionSerializer,
                ' Builder.UnregisterProject and ViewList. The layer names use
                ' NetworkLoader.OrderBookmark or SelectionSerializer. colorIndex uses
                ' CommandTable, FormType and CShort.
                Dim args As Object() = New Object(SolutionSite.ReduceProject(92364) - 1) {}
                args(SolutionSite.ReduceProject(92368)) = SolutionSite.ReduceProject(92372)
                radius = ViewList.ReduceProject(Builder.UnregisterProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))))
                args = New Object(SolutionSite.ReduceProject(92376) - 1) {}
                args(SolutionSite.ReduceProject(92380)) = SolutionSite.ReduceProject(92384)
                ' textHeight sizes every attribute definition and also sets the step between their
                ' positions, so the value it comes from changes text size and spacing together.
                textHeight = ViewList.ReduceProject(Builder.UnregisterProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))))
                args = New Object(SolutionSite.ReduceProject(92388) - 1) {}
                args(SolutionSite.ReduceProject(92392)) = SolutionSite.ReduceProject(92396)
                layerName = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                ' CreateLayer is called before the layer table is opened, so the ImageSite lookup
                ' of layerName in that table runs after the layer has been requested.
                AssistantCollection.CreateLayer(layerName)
                ' The ObjectId that ConfigFactory reads from db is saved before DialogDesigner is
                ' given the new layer's id. The same DialogDesigner call gives the saved id back
                ' after the Using.
                savedLayerId = ConfigFactory.ReduceProject(db)
                layers = DirectCast(MethodHelper.ReduceProject(trans, StoreInvoker.ReduceProject(db), CType(SolutionSite.ReduceProject(92400), OpenMode)), LayerTable)
                DialogDesigner.ReduceProject(db, ImageSite.ReduceProject(layers, layerName))
                ' The layer record is reopened through the transaction to receive a color.
                ' ImageOptions builds it from a ColorMethod and a Short index, both taken from
                ' SolutionSite, and ClientToken applies it to the record.
                layerRec = DirectCast(MethodHelper.ReduceProject(trans, ImageSite.ReduceProject(layers, layerName), CType(SolutionSite.ReduceProject(92404), OpenMode)), LayerTableRecord)
                ClientToken.ReduceProject(layerRec, ImageOptions.ReduceProject(CType(SolutionSite.ReduceProject(92408), ColorMethod), CShort(SolutionSite.ReduceProject(92412))))
                ' A new BlockTableRecord is named with the VectorDesigner 13866 string.
                ' ControlDesigner is applied to the table before DiskContext adds the record, and
                ' SolutionType then registers it with trans. Every new object in this method goes
                ' through SolutionType right after it is appended to its owner.
                blockRecord = GroupEditor.ReduceProject()
                IconEditor.ReduceProject(blockRecord, VectorDesigner.ReduceProject(13866))
                ControlDesigner.ReduceProject(table)
                DiskContext.ReduceProject(table, blockRecord)
                SolutionType.ReduceProject(trans, blockRecord, SolutionSite.ReduceProject(92416) <> 0)
                Dim spaceId As ObjectId = DirectoryLoader.ReduceProject(db)
                space = DirectCast(DomainProvider.ReduceProject(spaceId, CType(SolutionSite.ReduceProject(92420), OpenMode)), BlockTableRecord)
                ' The definition is reopened through DomainProvider, using the id that ImageSite
                ' finds in the table under the same name. Any exception from that lookup is
                ' dropped. In that case blockRecord stays the record just added, so the circle and
                ' attribute definitions below still target it.
                Try
                    spaceId = ImageSite.ReduceProject(table, VectorDesigner.ReduceProject(13866))
                    blockRecord = DirectCast(DomainProvider.ReduceProject(spaceId, CType(SolutionSite.ReduceProject(92424), OpenMode)), BlockTableRecord)
                Catch ex As Exception
                End Try
                ' centerPoint is filled from three SolutionSite.aaa Doubles through DeviceOptions,
                ' which receives the Point3d variable as its first argument. The same call shape
                ' sets basePoint and every point in OrderBookmark(String, Boolean).
                DeviceOptions.ReduceProject(centerPoint, SolutionSite.aaa(92428), SolutionSite.aaa(92436), SolutionSite.aaa(92444))
                args = New Object(SolutionSite.ReduceProject(92452) - 1) {}
                args(SolutionSite.ReduceProject(92456)) = SolutionSite.ReduceProject(92460)
                ' A further layer is created from another ConfigStack result. The circle's layer
                ' name is read by a separate ConfigStack call, so the two names are obtained
                ' independently.
                AssistantCollection.CreateLayer(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
                ' PluginProvider is applied to the circle first, as it is to every attribute
                ' definition below. Then its center, the radius read earlier, a ConfigStack layer
                ' name and a SolutionSite color are set. The circle is appended to the new
                ' definition, not to the drawing's space.
                circleEntity = ConditionLoader.ReduceProject()
                PluginProvider.ReduceProject(circleEntity)
                PaneLoader.ReduceProject(circleEntity, centerPoint)
                ServerResolver.ReduceProject(circleEntity, radius)
                args = New Object(SolutionSite.ReduceProject(92464) - 1) {}
                args(SolutionSite.ReduceProject(92468)) = SolutionSite.ReduceProject(92472)
                PackageEditor.ReduceProject(circleEntity, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
                AssistantConverter.ReduceProject(circleEntity, SolutionSite.ReduceProject(92476))
                PackageService.ReduceProject(blockRecord, circleEntity)
                SolutionType.ReduceProject(trans, circleEntity, SolutionSite.ReduceProject(92480) <> 0)
                args = New Object(SolutionSite.ReduceProject(92484) - 1) {}
                args(SolutionSite.ReduceProject(92488)) = SolutionSite.ReduceProject(92492)
                ' colorIndex is applied only to the first attribute definition; the other thirteen
                ' get no AssistantConverter call.
                colorIndex = CShort(FormType.ReduceProject(CommandTable.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))))
                args = New Object(SolutionSite.ReduceProject(92496) - 1) {}
                args(SolutionSite.ReduceProject(92500)) = SolutionSite.ReduceProject(92504)
                textLayerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                ' The text layer is created, colored the same way as the first layer, and then
                ' passed to DialogDesigner. Until the restore after the Using, textLayerName, not
                ' layerName, is the layer DialogDesigner last received.
                AssistantCollection.CreateLayer(textLayerName)
                layerRec = DirectCast(MethodHelper.ReduceProject(trans, ImageSite.ReduceProject(layers, textLayerName), CType(SolutionSite.ReduceProject(92508), OpenMode)), LayerTableRecord)
                ClientToken.ReduceProject(layerRec, ImageOptions.ReduceProject(CType(SolutionSite.ReduceProject(92512), ColorMethod), CShort(SolutionSite.ReduceProject(92516))))
                DialogDesigner.ReduceProject(db, ImageSite.ReduceProject(layers, textLayerName))
                ' position holds three coordinates for the first attribute. One entry is the
                ' center's XmlFileStream coordinate plus a SolutionSite.aaa factor times radius,
                ' and the others copy the center's ConditionTable and ResourceDesigner
                ' coordinates. The text therefore starts at a distance that scales with the
                ' circle: with radius 5, a factor of 1.5 would put it 7.5 units from the center
                ' along that axis.
                position = New Double(SolutionSite.ReduceProject(92520) - 1) {}
                position(SolutionSite.ReduceProject(92524)) = XmlFileStream.ReduceProject(centerPoint) + SolutionSite.aaa(92528) * radius
                position(SolutionSite.ReduceProject(92536)) = ConditionTable.ReduceProject(centerPoint)
                position(SolutionSite.ReduceProject(92540)) = ResourceDesigner.ReduceProject(centerPoint)
                DeviceOptions.ReduceProject(basePoint, SolutionSite.aaa(92544), SolutionSite.aaa(92552), SolutionSite.aaa(92560))
                insertRef = FileInvoker.ReduceProject(basePoint, DatabaseProvider.ReduceProject(blockRecord))

                ' The first definition, keyed by VectorDesigner 18512, is the only one given
                ' colorIndex and the only one without a DialogType call. Its point comes from
                ' position through DeviceOptions and SolutionResolver. 18512 is the key the group
                ' readers copy into au and the numbering members rewrite.
                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                AssistantConverter.ReduceProject(attDef, colorIndex)
                XmlFileList.ReduceProject(attDef, textHeight)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92568)), position(SolutionSite.ReduceProject(92572)), position(SolutionSite.ReduceProject(92576)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(18512))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92580) <> 0)
                ' Before each following definition, one entry of position is set to an entry minus
                ' textHeight. When both lookups name the same index, the fourteen definitions form
                ' a column one text height apart. Starting at 20 with textHeight 2.5, they sit at
                ' 20, 17.5, 15 and so on, down to 20 − 13 × 2.5 = −12.5, because the last
                ' definition is not followed by a decrement.
                position(SolutionSite.ReduceProject(92584)) = position(SolutionSite.ReduceProject(92588)) - textHeight

                ' The remaining thirteen definitions share one shape: PluginProvider, textHeight,
                ' a DialogType Boolean from its own SolutionSite id, the current position, and a
                ' VectorDesigner key, then append and register. Only the key differs, and the last
                ' six also receive a BuilderProvider string.
                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92592) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92596)), position(SolutionSite.ReduceProject(92600)), position(SolutionSite.ReduceProject(92604)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                ' Keys 14119 and 14122 are written by value2 and value3 of the fourteen-value fill
                ' member. No reader in this module reads them back.
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(14119))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92608) <> 0)
                position(SolutionSite.ReduceProject(92612)) = position(SolutionSite.ReduceProject(92616)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92620) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92624)), position(SolutionSite.ReduceProject(92628)), position(SolutionSite.ReduceProject(92632)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(14122))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92636) <> 0)
                position(SolutionSite.ReduceProject(92640)) = position(SolutionSite.ReduceProject(92644)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92648) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92652)), position(SolutionSite.ReduceProject(92656)), position(SolutionSite.ReduceProject(92660)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                ' Keys 18540 and 18545 are the pair that OrderBookmark(ObjectId, …) rewrites and
                ' that the group readers turn into logSet and outputID when NodeInfo accepts the
                ' text.
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(18540))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92664) <> 0)
                position(SolutionSite.ReduceProject(92668)) = position(SolutionSite.ReduceProject(92672)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92676) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92680)), position(SolutionSite.ReduceProject(92684)), position(SolutionSite.ReduceProject(92688)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(18545))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92692) <> 0)
                position(SolutionSite.ReduceProject(92696)) = position(SolutionSite.ReduceProject(92700)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92704) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92708)), position(SolutionSite.ReduceProject(92712)), position(SolutionSite.ReduceProject(92716)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                ' Key 19326 is shared with the cross-shaped block from OrderBookmark(String,
                ' Boolean). The panelText of both insert overloads, value6 of the fill member,
                ' value1 of the six-value update and formText of the string reader all address
                ' this key.
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(19326))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92720) <> 0)
                position(SolutionSite.ReduceProject(92724)) = position(SolutionSite.ReduceProject(92728)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92732) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92736)), position(SolutionSite.ReduceProject(92740)), position(SolutionSite.ReduceProject(92744)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                ' Key 20832 takes value7 in the fill member and value2 in the six-value update,
                ' and it is the footerText key of the Integer-scale insert overload.
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(20832))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92748) <> 0)
                position(SolutionSite.ReduceProject(92752)) = position(SolutionSite.ReduceProject(92756)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92760) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92764)), position(SolutionSite.ReduceProject(92768)), position(SolutionSite.ReduceProject(92772)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                ' Key 20835 takes value8 in the fill member and value3 in the six-value update.
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(20835))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92776) <> 0)
                position(SolutionSite.ReduceProject(92780)) = position(SolutionSite.ReduceProject(92784)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92788) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92792)), position(SolutionSite.ReduceProject(92796)), position(SolutionSite.ReduceProject(92800)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(18959))
                ' 18959 is the only key given a non-empty default, the VectorDesigner 10519
                ' string. The fill member writes either that same lookup or VectorDesigner 223
                ' here, and the group readers take aq from it when useAlternate is True.
                BuilderProvider.ReduceProject(attDef, VectorDesigner.ReduceProject(10519))
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92804) <> 0)
                position(SolutionSite.ReduceProject(92808)) = position(SolutionSite.ReduceProject(92812)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92816) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92820)), position(SolutionSite.ReduceProject(92824)), position(SolutionSite.ReduceProject(92828)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(19317))
                ' From here on, each definition is given an empty string through BuilderProvider.
                ' Keys 19317, 18515, 19329, 19358 and 15222 are filled by value10 to value14 of
                ' the fill member, and 18515 also feeds aq in the group readers when useAlternate
                ' is False.
                BuilderProvider.ReduceProject(attDef, "")
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92832) <> 0)
                position(SolutionSite.ReduceProject(92836)) = position(SolutionSite.ReduceProject(92840)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92844) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92848)), position(SolutionSite.ReduceProject(92852)), position(SolutionSite.ReduceProject(92856)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(18515))
                BuilderProvider.ReduceProject(attDef, "")
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92860) <> 0)
                position(SolutionSite.ReduceProject(92864)) = position(SolutionSite.ReduceProject(92868)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92872) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92876)), position(SolutionSite.ReduceProject(92880)), position(SolutionSite.ReduceProject(92884)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(19329))
                BuilderProvider.ReduceProject(attDef, "")
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92888) <> 0)
                position(SolutionSite.ReduceProject(92892)) = position(SolutionSite.ReduceProject(92896)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92900) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92904)), position(SolutionSite.ReduceProject(92908)), position(SolutionSite.ReduceProject(92912)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(19358))
                BuilderProvider.ReduceProject(attDef, "")
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92916) <> 0)
                position(SolutionSite.ReduceProject(92920)) = position(SolutionSite.ReduceProject(92924)) - textHeight

                attDef = ComponentAttribute.ReduceProject()
                PluginProvider.ReduceProject(attDef)
                XmlFileList.ReduceProject(attDef, textHeight)
                DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(92928) <> 0)
                DeviceOptions.ReduceProject(basePoint, position(SolutionSite.ReduceProject(92932)), position(SolutionSite.ReduceProject(92936)), position(SolutionSite.ReduceProject(92940)))
                SolutionResolver.ReduceProject(attDef, basePoint)
                ' 15222 is the last key and the only one not followed by a decrement of position.
                ' The group readers copy it into aw, and the fill member writes value14 here only
                ' when colorIndex also matches a SolutionSite value.
                SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(15222))
                BuilderProvider.ReduceProject(attDef, "")
                PackageService.ReduceProject(blockRecord, attDef)
                SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(92944) <> 0)
            End If
            ' Reached whether or not the definition was built, but not after the early Return.
            ComponentHelper.ReduceProject(trans)
        End Using
        ' The DialogDesigner target is put back only when TemplateEditor accepts savedLayerId
        ' against LineList's result. When the block already existed, savedLayerId is still the
        ' default ObjectId, so that check alone decides.
        If TemplateEditor.ReduceProject(savedLayerId, LineList.ReduceProject()) Then
            DialogDesigner.ReduceProject(db, savedLayerId)
        End If
        ' The result is a SolutionSite value compared with zero and does not reflect whether the
        ' block was created.
        Return SolutionSite.ReduceProject(92948) <> 0
    End Function

    ''' <summary>
    ''' Inserts a reference to the block named blockName at the point held in form, applying a
    ''' uniform scale, colorIndex and, when given, layerName. It builds one attribute reference per
    ''' attribute definition and overrides the text of those keyed 168, 171 and 19326 with
    ''' headerText, footerText and panelText. It returns the new reference's ObjectId, or the
    ''' default ObjectId when no block of that name is found; in that case nothing is added and
    ''' ComponentHelper is not called.
    ''' </summary>
    Public Function ReduceProject(ByVal blockName As String,
                                  ByVal form As FormSerializer,
                                  ByVal layerName As String,
                                  Optional ByVal colorIndex As Integer = 0,
                                  Optional ByVal headerText As String = "",
                                  Optional ByVal footerText As String = "",
                                  Optional ByVal panelText As String = "",
                                  Optional ByVal scale As Double = 1) As ObjectId
        Dim insertPoint As Point3d
        Dim scaleFactors As Scale3d
        Dim db As Database
        Dim doc As Document
        Dim refId As ObjectId
        ' Nothing here is the default ObjectId, which is what callers get when the name lookup
        ' fails.
        refId = Nothing
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Using trans
            Dim table As BlockTable = DirectCast(MethodHelper.ReduceProject(trans, DirectorySerializer.ReduceProject(db), CType(SolutionSite.ReduceProject(93488), OpenMode)), BlockTable)
            ' space is the record that DirectoryLoader names for db, opened through the
            ' transaction. The new reference goes there, unlike the objects built by the
            ' definition members, which go into a block definition.
            Dim space As BlockTableRecord = DirectCast(MethodHelper.ReduceProject(trans, DirectoryLoader.ReduceProject(db), CType(SolutionSite.ReduceProject(93492), OpenMode)), BlockTableRecord)
            Dim attributes As AttributeCollection
            Dim insertRef As BlockReference
            Dim definition As BlockTableRecord = Nothing
            ' Every record is opened in turn, and the loop leaves on the first one whose
            ' NetworkSerializer string compares equal to blockName under DomainManager. definition
            ' is reset to Nothing at the end of each non-matching pass, so after the loop it is
            ' either the match or Nothing, including for an empty table.
            For Each recordId As ObjectId In table
                definition = DirectCast(MethodHelper.ReduceProject(trans, recordId, CType(SolutionSite.ReduceProject(93496), OpenMode)), BlockTableRecord)
                If DomainManager.ReduceProject(NetworkSerializer.ReduceProject(definition), blockName, SolutionSite.ReduceProject(93500) <> 0) = SolutionSite.ReduceProject(93504) Then
                    Exit For
                End If
                definition = Nothing
            Next
            If definition Is Nothing Then Return refId
            ' The insertion point comes from form.lockInitialized, form.windowCollection and
            ' form.urlInstance. The group readers fill only the first two, so a form produced by
            ' them inserts with whatever urlInstance already holds.
            DeviceOptions.ReduceProject(insertPoint, form.lockInitialized, form.windowCollection, form.urlInstance)
            insertRef = FileInvoker.ReduceProject(insertPoint, DatabaseProvider.ReduceProject(definition))
            ' colorIndex goes on the reference and on each of the three keyed attributes; other
            ' attributes are not given it.
            AssistantConverter.ReduceProject(insertRef, colorIndex)
            ' The same scale value goes on all three axes.
            ContextEditor.ReduceProject(scaleFactors, scale, scale, scale)
            AssemblyEventArgs.ReduceProject(insertRef, scaleFactors)
            ' The reference is appended to space and registered before its AttributeCollection is
            ' read and its id taken, so refId is read from an object already added to the drawing.
            PackageService.ReduceProject(space, insertRef)
            SolutionType.ReduceProject(trans, insertRef, SolutionSite.ReduceProject(93508) <> 0)
            attributes = ViewScope.ReduceProject(insertRef)
            refId = DatabaseProvider.ReduceProject(insertRef)
            ' Only AttributeDefinition entities are handled. Circles, lines and other entities in
            ' the definition need no per-reference object.
            For Each entityId As ObjectId In definition
                Dim ent As Entity
                ent = DirectCast(MethodHelper.ReduceProject(trans, entityId, CType(SolutionSite.ReduceProject(93512), OpenMode)), Entity)
                If TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = DirectCast(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = BitmapScope.ReduceProject()
                    LineSettings.ReduceProject(attRef, attDef, CommandLoader.ReduceProject(insertRef))
                    ' Keys are tested in the order 168, 171, 19326 through DomainManager. An
                    ' attribute that matches none of them still gets a reference carrying whatever
                    ' LineSettings set from its definition.
                    If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(168), SolutionSite.ReduceProject(93516) <> 0) = SolutionSite.ReduceProject(93520) Then
                        BuilderProvider.ReduceProject(attRef, headerText)
                        ' layerName is applied only when it differs from the empty string under
                        ' DomainManager, so passing "" skips the PackageEditor calls for the
                        ' attributes and for the reference.
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93524) <> 0) <> SolutionSite.ReduceProject(93528) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(171), SolutionSite.ReduceProject(93532) <> 0) = SolutionSite.ReduceProject(93536) Then
                        BuilderProvider.ReduceProject(attRef, footerText)
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93540) <> 0) <> SolutionSite.ReduceProject(93544) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19326), SolutionSite.ReduceProject(93548) <> 0) = SolutionSite.ReduceProject(93552) Then
                        BuilderProvider.ReduceProject(attRef, panelText)
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93556) <> 0) <> SolutionSite.ReduceProject(93560) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    End If
                    ' Every reference, matched or not, goes through FormHelper with db and is
                    ' added to the collection through ImageType. FormSet and DirectoryOptions are
                    ' then applied before the next entity is read.
                    FormHelper.ReduceProject(attRef, db)
                    ImageType.ReduceProject(attributes, attRef)
                    FormSet.ReduceProject(attRef)
                    DirectoryOptions.ReduceProject(attRef)
                End If
            Next
            ' The reference's own layer is set after all its attributes have been added, under the
            ' same empty-string rule used for each attribute.
            If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93564) <> 0) <> SolutionSite.ReduceProject(93568) Then
                PackageEditor.ReduceProject(insertRef, layerName)
            End If
            FormSet.ReduceProject(insertRef)
            ActivatorConverter.ReduceProject(ProcessCollection.ReduceProject(trans))
            DirectoryOptions.ReduceProject(insertRef)
            ComponentHelper.ReduceProject(trans)
        End Using
        Return refId
    End Function

    ''' <summary>
    ''' Same insert routine as the Double-scale overload, but for the four-attribute block from
    ''' OrderBookmark(String, Boolean). headerText, panelText, secondText and footerText go to keys
    ''' 21273, 19326, 21278 and 20832. scale is an Integer, so only whole-number factors reach the
    ''' three axes.
    ''' </summary>
    Public Function ReduceProject(ByVal blockName As String,
                                  ByVal form As FormSerializer,
                                  ByVal layerName As String,
                                  Optional ByVal colorIndex As Integer = 0,
                                  Optional ByVal headerText As String = "",
                                  Optional ByVal secondText As String = "",
                                  Optional ByVal footerText As String = "",
                                  Optional ByVal panelText As String = "",
                                  Optional ByVal scale As Integer = 1) As ObjectId
        Dim insertPoint As Point3d
        Dim scaleFactors As Scale3d
        Dim db As Database
        Dim doc As Document
        Dim refId As ObjectId
        refId = Nothing
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Using trans
            Dim table As BlockTable = DirectCast(MethodHelper.ReduceProject(trans, DirectorySerializer.ReduceProject(db), CType(SolutionSite.ReduceProject(93572), OpenMode)), BlockTable)
            Dim space As BlockTableRecord = DirectCast(MethodHelper.ReduceProject(trans, DirectoryLoader.ReduceProject(db), CType(SolutionSite.ReduceProject(93576), OpenMode)), BlockTableRecord)
            Dim attributes As AttributeCollection
            Dim insertRef As BlockReference
            Dim definition As BlockTableRecord = Nothing
            ' Same first-match name scan as the other overload: definition ends as the match or
            ' Nothing.
            For Each recordId As ObjectId In table
                definition = DirectCast(MethodHelper.ReduceProject(trans, recordId, CType(SolutionSite.ReduceProject(93580), OpenMode)), BlockTableRecord)
                If DomainManager.ReduceProject(NetworkSerializer.ReduceProject(definition), blockName, SolutionSite.ReduceProject(93584) <> 0) = SolutionSite.ReduceProject(93588) Then
                    Exit For
                End If
                definition = Nothing
            Next
            ' An unknown blockName returns the default ObjectId before anything is created or
            ' registered.
            If definition Is Nothing Then Return refId
            ' The point is taken from the same three form fields as in the Double overload, so
            ' forms from the group readers work with either overload.
            DeviceOptions.ReduceProject(insertPoint, form.lockInitialized, form.windowCollection, form.urlInstance)
            insertRef = FileInvoker.ReduceProject(insertPoint, DatabaseProvider.ReduceProject(definition))
            AssistantConverter.ReduceProject(insertRef, colorIndex)
            ContextEditor.ReduceProject(scaleFactors, scale, scale, scale)
            AssemblyEventArgs.ReduceProject(insertRef, scaleFactors)
            PackageService.ReduceProject(space, insertRef)
            SolutionType.ReduceProject(trans, insertRef, SolutionSite.ReduceProject(93592) <> 0)
            attributes = ViewScope.ReduceProject(insertRef)
            refId = DatabaseProvider.ReduceProject(insertRef)
            For Each entityId As ObjectId In definition
                Dim ent As Entity
                ent = DirectCast(MethodHelper.ReduceProject(trans, entityId, CType(SolutionSite.ReduceProject(93596), OpenMode)), Entity)
                If TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = DirectCast(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = BitmapScope.ReduceProject()
                    LineSettings.ReduceProject(attRef, attDef, CommandLoader.ReduceProject(insertRef))
                    ' Keys are checked in the order 21273, 19326, 21278, 20832. Each matching
                    ' branch sets the text, applies layerName when it is not empty, and applies
                    ' colorIndex.
                    If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(21273), SolutionSite.ReduceProject(93600) <> 0) = SolutionSite.ReduceProject(93604) Then
                        BuilderProvider.ReduceProject(attRef, headerText)
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93608) <> 0) <> SolutionSite.ReduceProject(93612) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19326), SolutionSite.ReduceProject(93616) <> 0) = SolutionSite.ReduceProject(93620) Then
                        BuilderProvider.ReduceProject(attRef, panelText)
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93624) <> 0) <> SolutionSite.ReduceProject(93628) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(21278), SolutionSite.ReduceProject(93632) <> 0) = SolutionSite.ReduceProject(93636) Then
                        BuilderProvider.ReduceProject(attRef, secondText)
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93640) <> 0) <> SolutionSite.ReduceProject(93644) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(20832), SolutionSite.ReduceProject(93648) <> 0) = SolutionSite.ReduceProject(93652) Then
                        BuilderProvider.ReduceProject(attRef, footerText)
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93656) <> 0) <> SolutionSite.ReduceProject(93660) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    End If
                    ' Every attribute reference, matched or not, is added through ImageType before
                    ' the next entity is read.
                    FormHelper.ReduceProject(attRef, db)
                    ImageType.ReduceProject(attributes, attRef)
                    FormSet.ReduceProject(attRef)
                    DirectoryOptions.ReduceProject(attRef)
                End If
            Next
            ' The reference takes layerName only when it is not empty, after its attributes have
            ' been added.
            If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(93664) <> 0) <> SolutionSite.ReduceProject(93668) Then
                PackageEditor.ReduceProject(insertRef, layerName)
            End If
            FormSet.ReduceProject(insertRef)
            ActivatorConverter.ReduceProject(ProcessCollection.ReduceProject(trans))
            DirectoryOptions.ReduceProject(insertRef)
            ComponentHelper.ReduceProject(trans)
        End Using
        Return refId
    End Function

    ''' <summary>
    ''' Creates, on request, the block definition named blockName as a cross of two lines with four
    ''' attribute definitions around it. It leaves early when the Builder.fe check fails, calling
    ''' DeploymentEventArgs instead. It also leaves when the message-box answer differs from a
    ''' SolutionSite value, when MenuInfo reports False on its second evaluation, or when the block
    ''' already exists. The result is the SolutionSite value assigned at the stage where the method
    ''' stopped.
    ''' </summary>
    Public Function OrderBookmark(ByVal blockName As String, ByVal createBlock As Boolean) As Boolean
        Dim savedLayerId As ObjectId
        Dim textPoint, endPoint, startPoint, basePoint, insertPoint As Point3d
        Dim db As Database
        Dim doc As Document
        Dim widthFactor As Double
        Dim ed As Editor
        Dim textHeight As Double
        Dim answer As Integer
        ' result is reassigned from different SolutionSite ids as the method advances, so each
        ' early Return reports the stage it stopped at.
        Dim result As Boolean = SolutionSite.ReduceProject(93672) <> 0
        If Not Builder.fe.ReduceProject() Then
            DeploymentEventArgs.ReduceProject(Builder.fe.aan())
        Else
            result = SolutionSite.ReduceProject(93676) <> 0
            Dim layerName As String
            Dim trans As Transaction
            Dim settingsDialog As ProjectService
            ' If(…, 1, 0) turns MenuInfo's Boolean into 1 or 0 for comparison with a SolutionSite
            ' value. The non-short-circuit And means MenuInfo.ReduceProject runs even when
            ' createBlock is False. Only with createBlock True can the prompt and the
            ' ProjectService call happen.
            If (If(MenuInfo.ReduceProject(), 1, 0) = SolutionSite.ReduceProject(93680)) And createBlock Then
                ' The first string for TreeNodeConverter is built from VectorDesigner 14915,
                ' MenuInfo.lockInitialized and VectorDesigner 14960 through two ActionInfo calls
                ' and SelectionSerializer. VectorDesigner 21285 is the second string, and the
                ' MessageBoxButtons and MessageBoxIcon values are taken from SolutionSite.
                answer = CInt(TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(14915), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(21285), CType(SolutionSite.ReduceProject(93684), MessageBoxButtons), CType(SolutionSite.ReduceProject(93688), MessageBoxIcon)))
                If answer <> SolutionSite.ReduceProject(93692) Then
                    Return result
                End If
                ' The ProjectService instance is passed to DeploymentEventArgs, and MenuInfo is
                ' evaluated again right after. Whatever state that call leaves therefore decides
                ' whether the method goes on.
                settingsDialog = New ProjectService()
                DeploymentEventArgs.ReduceProject(settingsDialog)
            End If
            If Not MenuInfo.ReduceProject() Then
                Return result
            End If
            result = SolutionSite.ReduceProject(93696) <> 0
            doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            db = DeviceCollection.ReduceProject(doc)
            ed = ReferenceResolver.ReduceProject(doc)
            trans = StubContext.ReduceProject(IconManager.ReduceProject(db))
            Dim table As BlockTable
            Dim layers As LayerTable
            Dim attDef As AttributeDefinition
            Dim space As BlockTableRecord
            Dim insertRef As BlockReference
            Dim definition As BlockTableRecord
            Dim line1, line2 As Line
            Using trans
                table = DirectCast(MethodHelper.ReduceProject(trans, DirectorySerializer.ReduceProject(db), CType(SolutionSite.ReduceProject(93700), OpenMode)), BlockTable)
                ' An existing block with this name ends the method with its own result value. The
                ' Using still disposes trans, but ComponentHelper is not called and the layer is
                ' never switched.
                If XmlFileDesigner.ReduceProject(table, blockName) Then
                    result = SolutionSite.ReduceProject(93704) <> 0
                    Return result
                End If
                ' With createBlock False the branch is skipped, and only the ComponentHelper call
                ' on trans runs before the layer check.
                If createBlock Then
                    Dim args As Object() = New Object(SolutionSite.ReduceProject(93708) - 1) {}
                    args(SolutionSite.ReduceProject(93712)) = SolutionSite.ReduceProject(93716)
                    ' As in ReduceProject(Boolean), the layer is requested before the layer-table
                    ' lookup, ConfigFactory's previous id is saved, and DialogDesigner switches to
                    ' the new layer. The saved id is restored after the Using.
                    layerName = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                    AssistantCollection.CreateLayer(layerName)
                    savedLayerId = ConfigFactory.ReduceProject(db)
                    layers = DirectCast(MethodHelper.ReduceProject(trans, StoreInvoker.ReduceProject(db), CType(SolutionSite.ReduceProject(93720), OpenMode)), LayerTable)
                    DialogDesigner.ReduceProject(db, ImageSite.ReduceProject(layers, layerName))
                    ' The new definition is named blockName, added after ControlDesigner is
                    ' applied to the table, registered, and then reopened through DomainProvider
                    ' by the id that ImageSite finds. There is no Try around that reopen, so an
                    ' exception from it leaves the method.
                    definition = GroupEditor.ReduceProject()
                    IconEditor.ReduceProject(definition, blockName)
                    ControlDesigner.ReduceProject(table)
                    DiskContext.ReduceProject(table, definition)
                    SolutionType.ReduceProject(trans, definition, SolutionSite.ReduceProject(93724) <> 0)
                    Dim recordId As ObjectId = DirectoryLoader.ReduceProject(db)
                    space = DirectCast(DomainProvider.ReduceProject(recordId, CType(SolutionSite.ReduceProject(93728), OpenMode)), BlockTableRecord)
                    recordId = ImageSite.ReduceProject(table, blockName)
                    definition = DirectCast(DomainProvider.ReduceProject(recordId, CType(SolutionSite.ReduceProject(93732), OpenMode)), BlockTableRecord)
                    ' basePoint is the middle of the cross and the reference for every text point
                    ' below.
                    DeviceOptions.ReduceProject(basePoint, SolutionSite.aaa(93736), SolutionSite.aaa(93744), SolutionSite.aaa(93752))
                    ' line1 runs from basePoint minus one SolutionSite.aaa amount to basePoint
                    ' plus another along the XmlFileStream coordinate, keeping the other two
                    ' coordinates. With basePoint at the origin and amounts of 10 and 10, it would
                    ' span −10 to 10 on that axis.
                    DeviceOptions.ReduceProject(startPoint, XmlFileStream.ReduceProject(basePoint) - SolutionSite.aaa(93760), ConditionTable.ReduceProject(basePoint), ResourceDesigner.ReduceProject(basePoint))
                    DeviceOptions.ReduceProject(endPoint, XmlFileStream.ReduceProject(basePoint) + SolutionSite.aaa(93768), ConditionTable.ReduceProject(basePoint), ResourceDesigner.ReduceProject(basePoint))
                    line1 = DialogEventArgs.ReduceProject(startPoint, endPoint)
                    PackageService.ReduceProject(definition, line1)
                    SolutionType.ReduceProject(trans, line1, SolutionSite.ReduceProject(93776) <> 0)
                    ' Each line is appended and registered before PackageEditor gives it
                    ' layerName.
                    PackageEditor.ReduceProject(line1, layerName)
                    ' line2 is the same construction along the ConditionTable coordinate, so with
                    ' positive offsets the two lines cross at basePoint.
                    DeviceOptions.ReduceProject(startPoint, XmlFileStream.ReduceProject(basePoint), ConditionTable.ReduceProject(basePoint) - SolutionSite.aaa(93780), ResourceDesigner.ReduceProject(basePoint))
                    DeviceOptions.ReduceProject(endPoint, XmlFileStream.ReduceProject(basePoint), ConditionTable.ReduceProject(basePoint) + SolutionSite.aaa(93788), ResourceDesigner.ReduceProject(basePoint))
                    line2 = DialogEventArgs.ReduceProject(startPoint, endPoint)
                    PackageService.ReduceProject(definition, line2)
                    SolutionType.ReduceProject(trans, line2, SolutionSite.ReduceProject(93796) <> 0)
                    PackageEditor.ReduceProject(line2, layerName)
                    ' textHeight is a single SolutionSite.aaa value shared by all four attribute
                    ' definitions.
                    textHeight = SolutionSite.aaa(93800)
                    DeviceOptions.ReduceProject(insertPoint, SolutionSite.aaa(93808), SolutionSite.aaa(93816), SolutionSite.aaa(93824))
                    insertRef = FileInvoker.ReduceProject(insertPoint, DatabaseProvider.ReduceProject(definition))

                    ' The first definition is keyed 21273. PcitureType and PackageCollection
                    ' receive a TextVerticalMode and a TextHorizontalMode from SolutionSite before
                    ' MemoryInvoker and SolutionResolver are given textPoint.
                    attDef = ComponentAttribute.ReduceProject()
                    PluginProvider.ReduceProject(attDef)
                    XmlFileList.ReduceProject(attDef, textHeight)
                    ' SolutionResolver first receives basePoint and is called again with textPoint
                    ' after the text modes are set. For all four definitions the last point it
                    ' receives is textPoint.
                    SolutionResolver.ReduceProject(attDef, basePoint)
                    SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(21273))
                    ' The rotation (held in widthFactor) is a SolutionSite constant times TreeNodeService of
                    ' another constant. The second field recomputes it from its own pair,
                    ' while the footer and panel fields never set a rotation.
                    widthFactor = SolutionSite.aaa(93832) * TreeNodeService.ReduceProject(SolutionSite.aaa(93840))
                    ' The text points are offset from basePoint by +X,−Y for 21273, +X,+Y for
                    ' 21278, −X,−Y for 20832 and −X,+Y for 19326, in XmlFileStream and
                    ' ConditionTable terms. With positive offsets they fall one per quadrant
                    ' around the cross. These are the keys the Integer-scale insert overload fills
                    ' with headerText, secondText, footerText and panelText.
                    DeviceOptions.ReduceProject(textPoint, XmlFileStream.ReduceProject(basePoint) + SolutionSite.aaa(93848), ConditionTable.ReduceProject(basePoint) - SolutionSite.aaa(93856), ResourceDesigner.ReduceProject(basePoint))
                    PcitureType.ReduceProject(attDef, CType(SolutionSite.ReduceProject(93864), TextVerticalMode))
                    PackageCollection.ReduceProject(attDef, CType(SolutionSite.ReduceProject(93868), TextHorizontalMode))
                    MemoryInvoker.ReduceProject(attDef, textPoint)
                    PathDesigner.ReduceProject(attDef, widthFactor)
                    SolutionResolver.ReduceProject(attDef, textPoint)
                    WindowLayout.ReduceProject(attDef, SolutionSite.aaa(93872))
                    PackageService.ReduceProject(definition, attDef)
                    SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(93880) <> 0)

                    attDef = ComponentAttribute.ReduceProject()
                    PluginProvider.ReduceProject(attDef)
                    DeviceOptions.ReduceProject(textPoint, XmlFileStream.ReduceProject(basePoint) + SolutionSite.aaa(93884), ConditionTable.ReduceProject(basePoint) + SolutionSite.aaa(93892), ResourceDesigner.ReduceProject(basePoint))
                    XmlFileList.ReduceProject(attDef, textHeight)
                    SolutionResolver.ReduceProject(attDef, textPoint)
                    SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(21278))
                    PcitureType.ReduceProject(attDef, CType(SolutionSite.ReduceProject(93900), TextVerticalMode))
                    PackageCollection.ReduceProject(attDef, CType(SolutionSite.ReduceProject(93904), TextHorizontalMode))
                    MemoryInvoker.ReduceProject(attDef, textPoint)
                    widthFactor = SolutionSite.aaa(93908) * TreeNodeService.ReduceProject(SolutionSite.aaa(93916))
                    PathDesigner.ReduceProject(attDef, widthFactor)
                    SolutionResolver.ReduceProject(attDef, textPoint)
                    WindowLayout.ReduceProject(attDef, SolutionSite.aaa(93924))
                    PackageService.ReduceProject(definition, attDef)
                    SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(93932) <> 0)

                    attDef = ComponentAttribute.ReduceProject()
                    PluginProvider.ReduceProject(attDef)
                    DeviceOptions.ReduceProject(textPoint, XmlFileStream.ReduceProject(basePoint) - SolutionSite.aaa(93936), ConditionTable.ReduceProject(basePoint) - SolutionSite.aaa(93944), ResourceDesigner.ReduceProject(basePoint))
                    XmlFileList.ReduceProject(attDef, textHeight)
                    SolutionResolver.ReduceProject(attDef, textPoint)
                    ' The third definition, key 20832, gets both text modes and a WindowLayout
                    ' value but no PathDesigner call.
                    SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(20832))
                    PcitureType.ReduceProject(attDef, CType(SolutionSite.ReduceProject(93952), TextVerticalMode))
                    PackageCollection.ReduceProject(attDef, CType(SolutionSite.ReduceProject(93956), TextHorizontalMode))
                    MemoryInvoker.ReduceProject(attDef, textPoint)
                    WindowLayout.ReduceProject(attDef, SolutionSite.aaa(93960))
                    SolutionResolver.ReduceProject(attDef, textPoint)
                    PackageService.ReduceProject(definition, attDef)
                    SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(93968) <> 0)

                    attDef = ComponentAttribute.ReduceProject()
                    PluginProvider.ReduceProject(attDef)
                    DeviceOptions.ReduceProject(textPoint, XmlFileStream.ReduceProject(basePoint) - SolutionSite.aaa(93972), ConditionTable.ReduceProject(basePoint) + SolutionSite.aaa(93980), ResourceDesigner.ReduceProject(basePoint))
                    XmlFileList.ReduceProject(attDef, textHeight)
                    SolutionResolver.ReduceProject(attDef, textPoint)
                    ' The fourth definition, key 19326, gets a DialogType flag and no text-mode
                    ' calls, unlike the other three.
                    SymbolToken.ReduceProject(attDef, VectorDesigner.ReduceProject(19326))
                    DialogType.ReduceProject(attDef, SolutionSite.ReduceProject(93988) <> 0)
                    WindowLayout.ReduceProject(attDef, SolutionSite.aaa(93992))
                    SolutionResolver.ReduceProject(attDef, textPoint)
                    PackageService.ReduceProject(definition, attDef)
                    SolutionType.ReduceProject(trans, attDef, SolutionSite.ReduceProject(94000) <> 0)
                End If
                ComponentHelper.ReduceProject(trans)
            End Using
            ' The restore runs only when TemplateEditor accepts savedLayerId. When createBlock is
            ' False, savedLayerId was never assigned and holds the default ObjectId.
            If TemplateEditor.ReduceProject(savedLayerId, LineList.ReduceProject()) Then
                DialogDesigner.ReduceProject(db, savedLayerId)
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Collects one FormSerializer per block reference in the group named by groupName. Attributes
    ''' keyed 18512, 18515, 15222, 18959, 18540 and 18545 feed au, aq, aw, logSet and outputID, and
    ''' the insertion position is recorded before the form is added to the returned list. Group
    ''' members that are not BlockReference are skipped, so the list can be shorter than the group,
    ''' and it is empty for a group with none.
    ''' </summary>
    Public Function ReduceProject(ByVal groupName As Object,
                                  Optional ByVal useAlternate As Boolean = False) As List(Of FormSerializer)
        Dim result As List(Of FormSerializer) = SelectionToken.ReduceProject()
        ' ConditionFactory is given groupName converted through NetworkLoader.OrderBookmark before
        ' the transaction exists. The Group itself is then opened through ConditionFactory.acw of
        ' the name converted through SelectionSerializer.
        ConditionFactory.ReduceProject(NetworkLoader.OrderBookmark(groupName))
        Dim db As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim ids As ObjectId()
        Dim grp As Group
        Dim ent As Entity
        Dim attributes As AttributeCollection
        Dim form As FormSerializer
        Dim blockRef As BlockReference
        Dim attRef As AttributeReference
        Using trans
            grp = DirectCast(MethodHelper.ReduceProject(trans, ConditionFactory.acw(SelectionSerializer.ReduceProject(groupName)), CType(SolutionSite.ReduceProject(94004), OpenMode)), Group)
            ' ServerEventArgs yields the member ids as an array, and they are visited in that
            ' array's order, which becomes the order of the returned list.
            ids = ServerEventArgs.ReduceProject(grp)
            For Each id As ObjectId In ids
                ent = DirectCast(MethodHelper.ReduceProject(trans, id, CType(SolutionSite.ReduceProject(94012), OpenMode)), Entity)
                If TypeOf ent Is BlockReference Then
                    blockRef = DirectCast(ent, BlockReference)
                    form = New FormSerializer()
                    attributes = ViewScope.ReduceProject(blockRef)
                    ' When two attributes share a key, the later one wins because each match
                    ' overwrites the field. aq has two sources: 18515 when useAlternate is False
                    ' and 18959 when it is True. An empty attribute text leaves aq as it was.
                    For Each attId As ObjectId In attributes
                        attRef = DirectCast(MethodHelper.ReduceProject(trans, attId, CType(SolutionSite.ReduceProject(94016), OpenMode)), AttributeReference)
                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18512), SolutionSite.ReduceProject(94020) <> 0) = SolutionSite.ReduceProject(94024) Then
                            form.au = Toolbar.ReduceProject(attRef)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18515), SolutionSite.ReduceProject(94028) <> 0) = SolutionSite.ReduceProject(94032) Then
                            If Not useAlternate AndAlso Toolbar.ReduceProject(attRef) <> "" Then
                                form.aq = ControlStack.ReduceProject(Toolbar.ReduceProject(attRef))
                            End If
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(15222), SolutionSite.ReduceProject(94036) <> 0) = SolutionSite.ReduceProject(94040) Then
                            form.aw = Toolbar.ReduceProject(attRef)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18959), SolutionSite.ReduceProject(94044) <> 0) = SolutionSite.ReduceProject(94048) Then
                            If useAlternate AndAlso Toolbar.ReduceProject(attRef) <> "" Then
                                form.aq = ControlStack.ReduceProject(Toolbar.ReduceProject(attRef))
                            End If
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18540), SolutionSite.ReduceProject(94052) <> 0) = SolutionSite.ReduceProject(94056) Then
                            ' logSet and outputID are set only when NodeInfo accepts the text. The
                            ' text then passes through Builder.UnregisterProject and ViewList, the
                            ' same conversion ReduceProject(Boolean) uses for radius and
                            ' textHeight.
                            If NodeInfo.ReduceProject(Toolbar.ReduceProject(attRef)) Then
                                form.logSet = ViewList.ReduceProject(Builder.UnregisterProject(Toolbar.ReduceProject(attRef)))
                            End If
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18545), SolutionSite.ReduceProject(94060) <> 0) = SolutionSite.ReduceProject(94064) Then
                            If NodeInfo.ReduceProject(Toolbar.ReduceProject(attRef)) Then
                                form.outputID = ViewList.ReduceProject(Builder.UnregisterProject(Toolbar.ReduceProject(attRef)))
                            End If
                        End If
                    Next
                    ' ActionDesigner is read once per coordinate. lockInitialized and
                    ' windowCollection take the XmlFileStream and ConditionTable values, the pair
                    ' the insert members pass to DeviceOptions as the first two insertion
                    ' coordinates; urlInstance is not touched.
                    Dim pos As Point3d = ActionDesigner.ReduceProject(blockRef)
                    form.lockInitialized = XmlFileStream.ReduceProject(pos)
                    pos = ActionDesigner.ReduceProject(blockRef)
                    form.windowCollection = ConditionTable.ReduceProject(pos)
                    ' av copies au after the attribute loop, so both start out equal. ar keeps the
                    ' member's ObjectId, which the numbering member casts back to open the
                    ' reference.
                    form.av = form.au
                    form.ar = id
                    ' aw is replaced by LineList's value whenever aq differs from a SolutionSite
                    ' value, discarding any 15222 text read above. at is then set to a
                    ' SolutionSite constant for each form.
                    If form.aq <> SolutionSite.ReduceProject(94068) Then
                        form.aw = LineList.ReduceProject()
                    End If
                    form.at = SolutionSite.ReduceProject(94072)
                    QueueContext.ReduceProject(result, form)
                End If
            Next
            ComponentHelper.ReduceProject(trans)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Same collection as ReduceProject(Object, Boolean), step for step, except that ar receives
    ''' DialogDictionary's value for the member id instead of the ObjectId itself.
    ''' </summary>
    Public Function OrderBookmark(ByVal groupName As Object,
                                  Optional ByVal useAlternate As Boolean = False) As List(Of FormSerializer)
        Dim result As List(Of FormSerializer) = SelectionToken.ReduceProject()
        ConditionFactory.ReduceProject(NetworkLoader.OrderBookmark(groupName))
        Dim db As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim ids As ObjectId()
        Dim grp As Group
        Dim ent As Entity
        Dim attributes As AttributeCollection
        Dim form As FormSerializer
        Dim blockRef As BlockReference
        Dim attRef As AttributeReference
        Using trans
            grp = DirectCast(MethodHelper.ReduceProject(trans, ConditionFactory.acw(SelectionSerializer.ReduceProject(groupName)), CType(SolutionSite.ReduceProject(94080), OpenMode)), Group)
            ids = ServerEventArgs.ReduceProject(grp)
            For Each id As ObjectId In ids
                ent = DirectCast(MethodHelper.ReduceProject(trans, id, CType(SolutionSite.ReduceProject(94088), OpenMode)), Entity)
                If TypeOf ent Is BlockReference Then
                    blockRef = DirectCast(ent, BlockReference)
                    form = New FormSerializer()
                    attributes = ViewScope.ReduceProject(blockRef)
                    For Each attId As ObjectId In attributes
                        attRef = DirectCast(MethodHelper.ReduceProject(trans, attId, CType(SolutionSite.ReduceProject(94092), OpenMode)), AttributeReference)
                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18512), SolutionSite.ReduceProject(94096) <> 0) = SolutionSite.ReduceProject(94100) Then
                            form.au = Toolbar.ReduceProject(attRef)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18515), SolutionSite.ReduceProject(94104) <> 0) = SolutionSite.ReduceProject(94108) Then
                            If Not useAlternate AndAlso Toolbar.ReduceProject(attRef) <> "" Then
                                form.aq = ControlStack.ReduceProject(Toolbar.ReduceProject(attRef))
                            End If
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(15222), SolutionSite.ReduceProject(94112) <> 0) = SolutionSite.ReduceProject(94116) Then
                            form.aw = Toolbar.ReduceProject(attRef)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18959), SolutionSite.ReduceProject(94120) <> 0) = SolutionSite.ReduceProject(94124) Then
                            If useAlternate AndAlso Toolbar.ReduceProject(attRef) <> "" Then
                                form.aq = ControlStack.ReduceProject(Toolbar.ReduceProject(attRef))
                            End If
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18540), SolutionSite.ReduceProject(94128) <> 0) = SolutionSite.ReduceProject(94132) Then
                            If NodeInfo.ReduceProject(Toolbar.ReduceProject(attRef)) Then
                                form.logSet = ViewList.ReduceProject(Builder.UnregisterProject(Toolbar.ReduceProject(attRef)))
                            End If
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18545), SolutionSite.ReduceProject(94136) <> 0) = SolutionSite.ReduceProject(94140) Then
                            If NodeInfo.ReduceProject(Toolbar.ReduceProject(attRef)) Then
                                form.outputID = ViewList.ReduceProject(Builder.UnregisterProject(Toolbar.ReduceProject(attRef)))
                            End If
                        End If
                    Next
                    Dim pos As Point3d = ActionDesigner.ReduceProject(blockRef)
                    form.lockInitialized = XmlFileStream.ReduceProject(pos)
                    pos = ActionDesigner.ReduceProject(blockRef)
                    form.windowCollection = ConditionTable.ReduceProject(pos)
                    form.av = form.au
                    ' This is the only difference from the other reader. The numbering member
                    ' converts ar with CType to ObjectId, which matches what the other reader
                    ' stores.
                    form.ar = DialogDictionary.ReduceProject(id)
                    If form.aq <> SolutionSite.ReduceProject(94144) Then
                        form.aw = LineList.ReduceProject()
                    End If
                    form.at = SolutionSite.ReduceProject(94148)
                    QueueContext.ReduceProject(result, form)
                End If
            Next
            ComponentHelper.ReduceProject(trans)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Inserts a reference to the block built by ReduceProject(Boolean) at the point stored in
    ''' form, with a scale fixed by three SolutionSite.aaa values. It fills the attribute references
    ''' by key from nameValue and value2 to value14. The value parameters follow the order in which
    ''' ReduceProject(Boolean) creates its keyed definitions, nameValue for 18512 first and value14
    ''' for 15222 last. The new reference's ObjectId is returned.
    ''' </summary>
    Public Function ReduceProject(ByVal form As FormSerializer, ByVal layerName As String, Optional ByVal colorIndex As Integer = 1,
                                  Optional ByVal nameValue As String = "",
                                  Optional ByVal value2 As String = "",
                                  Optional ByVal value3 As String = "",
                                  Optional ByVal value4 As String = "",
                                  Optional ByVal value5 As String = "",
                                  Optional ByVal value6 As String = "",
                                  Optional ByVal value7 As String = "",
                                  Optional ByVal value8 As String = "",
                                  Optional ByVal value9 As String = "",
                                  Optional ByVal value10 As String = "",
                                  Optional ByVal value11 As String = "",
                                  Optional ByVal value12 As String = "",
                                  Optional ByVal value13 As String = "",
                                  Optional ByVal value14 As String = "") As ObjectId
        Dim insertPoint As Point3d
        Dim scaleFactors As Scale3d
        Dim db As Database
        Dim doc As Document
        Dim refId As ObjectId
        refId = Nothing
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Using trans
            Dim table As BlockTable
            Dim space As BlockTableRecord
            Dim attributes As AttributeCollection
            ' The block name is fixed to the VectorDesigner 13866 lookup, the same name
            ' ReduceProject(Boolean) creates, so that definition must already exist: the insert
            ' below takes its id directly from what the scan leaves.
            Dim blockName As String = VectorDesigner.ReduceProject(13866)
            table = DirectCast(MethodHelper.ReduceProject(trans, DirectorySerializer.ReduceProject(db), CType(SolutionSite.ReduceProject(94156), OpenMode)), BlockTable)
            space = DirectCast(MethodHelper.ReduceProject(trans, DirectoryLoader.ReduceProject(db), CType(SolutionSite.ReduceProject(94160), OpenMode)), BlockTableRecord)
            Dim insertRef As BlockReference
            Dim definition As BlockTableRecord = Nothing
            ' Each non-matching record goes through DirectoryOptions before definition is cleared;
            ' a match leaves the loop with definition still set.
            For Each recordId As ObjectId In table
                definition = DirectCast(MethodHelper.ReduceProject(trans, recordId, CType(SolutionSite.ReduceProject(94164), OpenMode)), BlockTableRecord)
                If DomainManager.ReduceProject(NetworkSerializer.ReduceProject(definition), blockName, SolutionSite.ReduceProject(94168) <> 0) = SolutionSite.ReduceProject(94172) Then
                    Exit For
                End If
                DirectoryOptions.ReduceProject(definition)
                definition = Nothing
            Next
            DeviceOptions.ReduceProject(insertPoint, form.lockInitialized, form.windowCollection, form.urlInstance)
            insertRef = FileInvoker.ReduceProject(insertPoint, DatabaseProvider.ReduceProject(definition))
            AssistantConverter.ReduceProject(insertRef, colorIndex)
            ' The scale comes from SolutionSite.aaa values instead of a parameter, so every
            ' reference placed here has the same size.
            ContextEditor.ReduceProject(scaleFactors, SolutionSite.aaa(94176), SolutionSite.aaa(94184), SolutionSite.aaa(94192))
            AssemblyEventArgs.ReduceProject(insertRef, scaleFactors)
            PackageService.ReduceProject(space, insertRef)
            SolutionType.ReduceProject(trans, insertRef, SolutionSite.ReduceProject(94200) <> 0)
            attributes = ViewScope.ReduceProject(insertRef)
            refId = DatabaseProvider.ReduceProject(insertRef)
            For Each entityId As ObjectId In definition
                Dim ent As Entity
                ent = DirectCast(MethodHelper.ReduceProject(trans, entityId, CType(SolutionSite.ReduceProject(94204), OpenMode)), Entity)
                ' Circles in the definition fall into the empty branch; only attribute definitions
                ' produce attribute references.
                If TypeOf ent Is Circle Then
                ElseIf TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = DirectCast(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = BitmapScope.ReduceProject()
                    LineSettings.ReduceProject(attRef, attDef, CommandLoader.ReduceProject(insertRef))
                    ' Each branch pairs a key match with a test of its value against the empty
                    ' string, the outcome mapped to 1 or 0 and compared with a SolutionSite value.
                    ' And evaluates both sides every time. When a key matches but its value test
                    ' fails, the chain moves on to keys that cannot match, so that reference keeps
                    ' what LineSettings gave it. Only this nameValue branch also sets the layer
                    ' and colorIndex.
                    If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18512), SolutionSite.ReduceProject(94208) <> 0) = SolutionSite.ReduceProject(94212) And If(DomainManager.ReduceProject(nameValue, "", SolutionSite.ReduceProject(94216) <> 0) = SolutionSite.ReduceProject(94220), 1, 0) = SolutionSite.ReduceProject(94224) Then
                        ' The name text is nameValue passed through ControlInvoker with the
                        ' VectorDesigner 7756 string as both second and third argument. The
                        ' numbering member uses the same lookup as the prefix of the texts it
                        ' writes.
                        BuilderProvider.ReduceProject(attRef, ControlInvoker.ReduceProject(nameValue, VectorDesigner.ReduceProject(7756), VectorDesigner.ReduceProject(7756)))
                        If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(94228) <> 0) <> SolutionSite.ReduceProject(94232) Then
                            PackageEditor.ReduceProject(attRef, layerName)
                        End If
                        AssistantConverter.ReduceProject(attRef, colorIndex)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(14119), SolutionSite.ReduceProject(94236) <> 0) = SolutionSite.ReduceProject(94240) And If(DomainManager.ReduceProject(value2, "", SolutionSite.ReduceProject(94244) <> 0) = SolutionSite.ReduceProject(94248), 1, 0) = SolutionSite.ReduceProject(94252) Then
                        BuilderProvider.ReduceProject(attRef, value2)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(14122), SolutionSite.ReduceProject(94256) <> 0) = SolutionSite.ReduceProject(94260) And If(DomainManager.ReduceProject(value3, "", SolutionSite.ReduceProject(94264) <> 0) = SolutionSite.ReduceProject(94268), 1, 0) = SolutionSite.ReduceProject(94272) Then
                        BuilderProvider.ReduceProject(attRef, value3)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18540), SolutionSite.ReduceProject(94276) <> 0) = SolutionSite.ReduceProject(94280) And If(DomainManager.ReduceProject(value4, "", SolutionSite.ReduceProject(94284) <> 0) = SolutionSite.ReduceProject(94288), 1, 0) = SolutionSite.ReduceProject(94292) Then
                        BuilderProvider.ReduceProject(attRef, value4)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18545), SolutionSite.ReduceProject(94296) <> 0) = SolutionSite.ReduceProject(94300) And If(DomainManager.ReduceProject(value5, "", SolutionSite.ReduceProject(94304) <> 0) = SolutionSite.ReduceProject(94308), 1, 0) = SolutionSite.ReduceProject(94312) Then
                        BuilderProvider.ReduceProject(attRef, value5)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19326), SolutionSite.ReduceProject(94316) <> 0) = SolutionSite.ReduceProject(94320) And If(DomainManager.ReduceProject(value6, "", SolutionSite.ReduceProject(94324) <> 0) = SolutionSite.ReduceProject(94328), 1, 0) = SolutionSite.ReduceProject(94332) Then
                        BuilderProvider.ReduceProject(attRef, value6)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(20832), SolutionSite.ReduceProject(94336) <> 0) = SolutionSite.ReduceProject(94340) And If(DomainManager.ReduceProject(value7, "", SolutionSite.ReduceProject(94344) <> 0) = SolutionSite.ReduceProject(94348), 1, 0) = SolutionSite.ReduceProject(94352) Then
                        BuilderProvider.ReduceProject(attRef, value7)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(20835), SolutionSite.ReduceProject(94356) <> 0) = SolutionSite.ReduceProject(94360) And If(DomainManager.ReduceProject(value8, "", SolutionSite.ReduceProject(94364) <> 0) = SolutionSite.ReduceProject(94368), 1, 0) = SolutionSite.ReduceProject(94372) Then
                        BuilderProvider.ReduceProject(attRef, value8)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18959), SolutionSite.ReduceProject(94376) <> 0) = SolutionSite.ReduceProject(94380) Then
                        If NodeInfo.abh(nameValue) = SolutionSite.aaa(94384) Then
                            BuilderProvider.ReduceProject(attRef, VectorDesigner.ReduceProject(223))
                        Else
                            BuilderProvider.ReduceProject(attRef, VectorDesigner.ReduceProject(10519))
                        End If
                        If DomainManager.ReduceProject(value9, "", SolutionSite.ReduceProject(94392) <> 0) <> SolutionSite.ReduceProject(94396) Then
                            BuilderProvider.ReduceProject(attRef, value9)
                        End If
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19317), SolutionSite.ReduceProject(94400) <> 0) = SolutionSite.ReduceProject(94404) And If(DomainManager.ReduceProject(value10, "", SolutionSite.ReduceProject(94408) <> 0) = SolutionSite.ReduceProject(94412), 1, 0) = SolutionSite.ReduceProject(94416) Then
                        BuilderProvider.ReduceProject(attRef, value10)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18515), SolutionSite.ReduceProject(94420) <> 0) = SolutionSite.ReduceProject(94424) And If(DomainManager.ReduceProject(value11, "", SolutionSite.ReduceProject(94428) <> 0) = SolutionSite.ReduceProject(94432), 1, 0) = SolutionSite.ReduceProject(94436) Then
                        BuilderProvider.ReduceProject(attRef, value11)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19329), SolutionSite.ReduceProject(94440) <> 0) = SolutionSite.ReduceProject(94444) And If(DomainManager.ReduceProject(value12, "", SolutionSite.ReduceProject(94448) <> 0) = SolutionSite.ReduceProject(94452), 1, 0) = SolutionSite.ReduceProject(94456) Then
                        BuilderProvider.ReduceProject(attRef, value12)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19358), SolutionSite.ReduceProject(94460) <> 0) = SolutionSite.ReduceProject(94464) And If(DomainManager.ReduceProject(value13, "", SolutionSite.ReduceProject(94468) <> 0) = SolutionSite.ReduceProject(94472), 1, 0) = SolutionSite.ReduceProject(94476) Then
                        BuilderProvider.ReduceProject(attRef, value13)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(15222), SolutionSite.ReduceProject(94480) <> 0) = SolutionSite.ReduceProject(94484) And If(DomainManager.ReduceProject(value14, "", SolutionSite.ReduceProject(94488) <> 0) = SolutionSite.ReduceProject(94492), 1, 0) = SolutionSite.ReduceProject(94496) And colorIndex = SolutionSite.ReduceProject(94500) Then
                        BuilderProvider.ReduceProject(attRef, value14)
                    End If
                    ' As in the insert overloads, every attribute reference is added to the
                    ' collection whether or not a branch matched.
                    FormHelper.ReduceProject(attRef, db)
                    ImageType.ReduceProject(attributes, attRef)
                    FormSet.ReduceProject(attRef)
                    DirectoryOptions.ReduceProject(attRef)
                    attRef = Nothing
                End If
            Next
            ' The reference takes layerName only when it is not empty.
            If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(94504) <> 0) <> SolutionSite.ReduceProject(94508) Then
                PackageEditor.ReduceProject(insertRef, layerName)
            End If
            FormSet.ReduceProject(insertRef)
            ActivatorConverter.ReduceProject(ProcessCollection.ReduceProject(trans))
            DirectoryOptions.ReduceProject(insertRef)
            DirectoryOptions.ReduceProject(space)
            DirectoryOptions.ReduceProject(table)
            space = Nothing
            table = Nothing
            insertRef = Nothing
            attributes = Nothing
            ComponentHelper.ReduceProject(trans)
            DirectoryOptions.ReduceProject(trans)
        End Using
        Return refId
    End Function

    ''' <summary>
    ''' Rewrites up to six attribute values on an existing reference. value1 to value6 go to keys
    ''' 19326, 20832, 20835, 19317, 19329 and 19358, each only when its empty-string test passes, so
    ''' an omitted argument leaves that attribute as it was. Nothing is written when
    ''' ReferenceSerializer yields Nothing for blockId or when EditorService's check on the
    ''' reference is True.
    ''' </summary>
    Public Sub ReduceProject(ByVal blockId As ObjectId,
                             Optional ByVal value1 As String = "", Optional ByVal value2 As String = "", Optional ByVal value3 As String = "",
                             Optional ByVal value4 As String = "",
                             Optional ByVal value5 As String = "",
                             Optional ByVal value6 As String = "")
        Dim db As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim blockRef As BlockReference
        Dim attributes As AttributeCollection
        Dim attRef As AttributeReference
        Using trans
            ' ReferenceSerializer takes the transaction, the id, an OpenMode and a Boolean, and
            ' its result is tested for Nothing next. DirectCast passes Nothing through, but a
            ' result of another type would throw.
            blockRef = DirectCast(ReferenceSerializer.ReduceProject(trans, blockId, CType(SolutionSite.ReduceProject(94512), OpenMode), SolutionSite.ReduceProject(94516) <> 0), BlockReference)
            If blockRef IsNot Nothing Then
                If Not EditorService.ReduceProject(blockRef) Then
                    attributes = ViewScope.ReduceProject(blockRef)
                    ' Every attribute in the collection is checked with no Exit For, so attributes
                    ' sharing a key all receive the value.
                    For Each attId As ObjectId In attributes
                        attRef = DirectCast(MethodHelper.ReduceProject(trans, attId, CType(SolutionSite.ReduceProject(94520), OpenMode)), AttributeReference)
                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19326), SolutionSite.ReduceProject(94524) <> 0) = SolutionSite.ReduceProject(94528) And If(DomainManager.ReduceProject(value1, "", SolutionSite.ReduceProject(94532) <> 0) = SolutionSite.ReduceProject(94536), 1, 0) = SolutionSite.ReduceProject(94540) Then
                            BuilderProvider.ReduceProject(attRef, value1)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(20832), SolutionSite.ReduceProject(94544) <> 0) = SolutionSite.ReduceProject(94548) And If(DomainManager.ReduceProject(value2, "", SolutionSite.ReduceProject(94552) <> 0) = SolutionSite.ReduceProject(94556), 1, 0) = SolutionSite.ReduceProject(94560) Then
                            BuilderProvider.ReduceProject(attRef, value2)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(20835), SolutionSite.ReduceProject(94564) <> 0) = SolutionSite.ReduceProject(94568) And If(DomainManager.ReduceProject(value3, "", SolutionSite.ReduceProject(94572) <> 0) = SolutionSite.ReduceProject(94576), 1, 0) = SolutionSite.ReduceProject(94580) Then
                            BuilderProvider.ReduceProject(attRef, value3)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19317), SolutionSite.ReduceProject(94584) <> 0) = SolutionSite.ReduceProject(94588) And If(DomainManager.ReduceProject(value4, "", SolutionSite.ReduceProject(94592) <> 0) = SolutionSite.ReduceProject(94596), 1, 0) = SolutionSite.ReduceProject(94600) Then
                            BuilderProvider.ReduceProject(attRef, value4)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19329), SolutionSite.ReduceProject(94604) <> 0) = SolutionSite.ReduceProject(94608) And If(DomainManager.ReduceProject(value5, "", SolutionSite.ReduceProject(94612) <> 0) = SolutionSite.ReduceProject(94616), 1, 0) = SolutionSite.ReduceProject(94620) Then
                            BuilderProvider.ReduceProject(attRef, value5)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19358), SolutionSite.ReduceProject(94624) <> 0) = SolutionSite.ReduceProject(94628) And If(DomainManager.ReduceProject(value6, "", SolutionSite.ReduceProject(94632) <> 0) = SolutionSite.ReduceProject(94636), 1, 0) = SolutionSite.ReduceProject(94640) Then
                            BuilderProvider.ReduceProject(attRef, value6)
                        End If
                    Next
                End If
            End If
            ' ComponentHelper and DirectoryOptions are applied to trans on every path, including
            ' when blockRef is Nothing or the EditorService check is True.
            ComponentHelper.ReduceProject(trans)
            DirectoryOptions.ReduceProject(trans)
        End Using
    End Sub

    ''' <summary>
    ''' Two-value counterpart of the six-value update. It writes value1 to key 18540 and value2 to
    ''' key 18545, the attributes the group readers turn into logSet and outputID, under the same
    ''' Nothing and EditorService guards.
    ''' </summary>
    Public Sub OrderBookmark(ByVal blockId As ObjectId,
                             Optional ByVal value1 As String = "", Optional ByVal value2 As String = "")
        Dim db As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim blockRef As BlockReference
        Dim attributes As AttributeCollection
        Dim attRef As AttributeReference
        Using trans
            blockRef = DirectCast(ReferenceSerializer.ReduceProject(trans, blockId, CType(SolutionSite.ReduceProject(94644), OpenMode), SolutionSite.ReduceProject(94648) <> 0), BlockReference)
            If blockRef IsNot Nothing Then
                If Not EditorService.ReduceProject(blockRef) Then
                    attributes = ViewScope.ReduceProject(blockRef)
                    For Each attId As ObjectId In attributes
                        attRef = DirectCast(MethodHelper.ReduceProject(trans, attId, CType(SolutionSite.ReduceProject(94652), OpenMode)), AttributeReference)
                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18540), SolutionSite.ReduceProject(94656) <> 0) = SolutionSite.ReduceProject(94660) And If(DomainManager.ReduceProject(value1, "", SolutionSite.ReduceProject(94664) <> 0) = SolutionSite.ReduceProject(94668), 1, 0) = SolutionSite.ReduceProject(94672) Then
                            BuilderProvider.ReduceProject(attRef, value1)
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18545), SolutionSite.ReduceProject(94676) <> 0) = SolutionSite.ReduceProject(94680) And If(DomainManager.ReduceProject(value2, "", SolutionSite.ReduceProject(94684) <> 0) = SolutionSite.ReduceProject(94688), 1, 0) = SolutionSite.ReduceProject(94692) Then
                            BuilderProvider.ReduceProject(attRef, value2)
                        End If
                    Next
                End If
            End If
            ComponentHelper.ReduceProject(trans)
            DirectoryOptions.ReduceProject(trans)
        End Using
    End Sub

    ''' <summary>
    ''' Renumbers the 18512 attribute of the references listed in forms whose au passes two
    ''' Builder.fe tests, one comparing fe.aaq(au) with maxNumber. The new text is the
    ''' VectorDesigner 7756 prefix joined through NodeSerializer to FileType of fe.aaq(au) plus a
    ''' SolutionSite step. The stored text is read back into au and the form is written to its slot
    ''' again.
    ''' </summary>
    Public Sub ReduceProject(ByRef forms As List(Of FormSerializer),
                             ByVal maxNumber As Long)
        Dim db As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim index As Long
        Dim form As FormSerializer
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Using trans
            ' When MenuItemTable's count of forms equals a SolutionSite value, the loop is
            ' skipped, but the ComponentHelper call still runs.
            If MenuItemTable.ReduceProject(forms) <> SolutionSite.ReduceProject(94696) Then
                Dim blockRef As BlockReference
                Dim attributes As AttributeCollection
                Dim attRef As AttributeReference
                ' index runs between SolutionSite bounds set relative to MenuItemTable's count,
                ' with a SolutionSite step. AssistantEventArgs reads the form at CInt(index), and
                ' QueueSerializer writes it back to that same slot.
                For index = SolutionSite.ReduceProject(94700) To MenuItemTable.ReduceProject(forms) - SolutionSite.ReduceProject(94704) Step SolutionSite.ReduceProject(94744)
                    form = AssistantEventArgs.ReduceProject(forms, CInt(index))
                    ' And evaluates both Builder.fe calls for each form. The aaq comparison is
                    ' turned into 1 or 0 before being matched to a SolutionSite value. If aaq gave
                    ' 7, maxNumber were 10 and the step were 1, the attribute would become the
                    ' prefix joined to FileType of 8.
                    If Builder.fe.ReduceProject(form.au) = SolutionSite.aaa(94708) And If(Builder.fe.aaq(form.au) < maxNumber, 1, 0) = SolutionSite.ReduceProject(94716) Then
                        ' form.ar is converted with CType to ObjectId, matching what the
                        ' ReduceProject group reader stores. A Nothing result from
                        ' ReferenceSerializer skips the form without changing it.
                        blockRef = DirectCast(ReferenceSerializer.ReduceProject(trans, CType(form.ar, ObjectId), CType(SolutionSite.ReduceProject(94720), OpenMode), SolutionSite.ReduceProject(94724) <> 0), BlockReference)
                        If blockRef IsNot Nothing Then
                            If Not EditorService.ReduceProject(blockRef) Then
                                attributes = ViewScope.ReduceProject(blockRef)
                                For Each attId As ObjectId In attributes
                                    attRef = DirectCast(MethodHelper.ReduceProject(trans, attId, CType(SolutionSite.ReduceProject(94728), OpenMode)), AttributeReference)
                                    If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18512), SolutionSite.ReduceProject(94732) <> 0) = SolutionSite.ReduceProject(94736) Then
                                        Dim prefix As String = VectorDesigner.ReduceProject(7756)
                                        Dim nextNumber As Integer = Builder.fe.aaq(form.au) + SolutionSite.ReduceProject(94740)
                                        BuilderProvider.ReduceProject(attRef, NodeSerializer.ReduceProject(prefix, FileType.ReduceProject(nextNumber)))
                                        ' au is reread after the write so it holds the text as
                                        ' stored, and Exit For stops after the first 18512
                                        ' attribute of the reference.
                                        form.au = Toolbar.ReduceProject(attRef)
                                        QueueSerializer.ReduceProject(forms, CInt(index), form)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
            End If
            ComponentHelper.ReduceProject(trans)
        End Using
    End Sub

    ''' <summary>
    ''' Writes ProcessEventArgs' string for number to the first 18512 attribute of one reference,
    ''' under the same Nothing and EditorService guards as the update members. Other attributes are
    ''' untouched.
    ''' </summary>
    Public Sub ReduceProject(ByVal blockId As ObjectId,
                             ByVal number As Long)
        Dim db As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Using trans
            Dim blockRef As BlockReference = DirectCast(ReferenceSerializer.ReduceProject(trans, blockId, CType(SolutionSite.ReduceProject(94748), OpenMode), SolutionSite.ReduceProject(94752) <> 0), BlockReference)
            If blockRef IsNot Nothing Then
                If Not EditorService.ReduceProject(blockRef) Then
                    Dim attributes As AttributeCollection = ViewScope.ReduceProject(blockRef)
                    For Each attId As ObjectId In attributes
                        Dim attRef As AttributeReference
                        attRef = DirectCast(MethodHelper.ReduceProject(trans, attId, CType(SolutionSite.ReduceProject(94756), OpenMode)), AttributeReference)
                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18512), SolutionSite.ReduceProject(94760) <> 0) = SolutionSite.ReduceProject(94764) Then
                            BuilderProvider.ReduceProject(attRef, ProcessEventArgs.ReduceProject(number))
                            Exit For
                        End If
                    Next
                End If
            End If
            ComponentHelper.ReduceProject(trans)
        End Using
    End Sub

    ''' <summary>
    ''' Reads four attribute values of one reference, keys 18515, 18959, 19317 and 19326, and
    ''' combines them with three copies of the VectorDesigner 5803 string through ClientLayout. Each
    ''' value starts as "", so a missing attribute, or an entity that is not a BlockReference,
    ''' contributes an empty piece.
    ''' </summary>
    Public Function ReduceProject(ByVal blockId As ObjectId) As String
        Dim db As Database
        Dim doc As Document
        Dim result As String
        Dim formText As String = ""
        Dim drawText As String = ""
        Dim trans As Transaction
        Dim boardText As String = ""
        Dim numberText As String = ""
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        trans = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim ent As Entity
        Dim attributes As AttributeCollection
        Dim blockRef As BlockReference
        Dim attRef As AttributeReference
        Using trans
            ' The entity is opened through MethodHelper and tested with TypeOf, so a blockId that
            ' names another entity type leaves the four texts as they started.
            ent = DirectCast(MethodHelper.ReduceProject(trans, blockId, CType(SolutionSite.ReduceProject(94768), OpenMode)), Entity)
            If TypeOf ent Is BlockReference Then
                blockRef = DirectCast(ent, BlockReference)
                attributes = ViewScope.ReduceProject(blockRef)
                For Each attId As ObjectId In attributes
                    attRef = DirectCast(MethodHelper.ReduceProject(trans, attId, CType(SolutionSite.ReduceProject(94772), OpenMode)), AttributeReference)
                    If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18515), SolutionSite.ReduceProject(94776) <> 0) = SolutionSite.ReduceProject(94780) Then
                        numberText = Toolbar.ReduceProject(attRef)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18959), SolutionSite.ReduceProject(94784) <> 0) = SolutionSite.ReduceProject(94788) Then
                        boardText = Toolbar.ReduceProject(attRef)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19317), SolutionSite.ReduceProject(94792) <> 0) = SolutionSite.ReduceProject(94796) Then
                        drawText = Toolbar.ReduceProject(attRef)
                    ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(19326), SolutionSite.ReduceProject(94800) <> 0) = SolutionSite.ReduceProject(94804) Then
                        formText = Toolbar.ReduceProject(attRef)
                    End If
                Next
            End If
            ' The strings are copied out inside the Using, so the array and ClientLayout call
            ' afterwards do not need the transaction.
            ComponentHelper.ReduceProject(trans)
        End Using
        ' Seven slots are assigned, in the order number, separator, form, separator, board,
        ' separator, draw. Which slot each lands in, and the array's size, are given by
        ' SolutionSite ids.
        Dim parts As String() = New String(SolutionSite.ReduceProject(94808) - 1) {}
        parts(SolutionSite.ReduceProject(94812)) = numberText
        parts(SolutionSite.ReduceProject(94816)) = VectorDesigner.ReduceProject(5803)
        parts(SolutionSite.ReduceProject(94820)) = formText
        parts(SolutionSite.ReduceProject(94824)) = VectorDesigner.ReduceProject(5803)
        parts(SolutionSite.ReduceProject(94828)) = boardText
        parts(SolutionSite.ReduceProject(94832)) = VectorDesigner.ReduceProject(5803)
        parts(SolutionSite.ReduceProject(94836)) = drawText
        result = ClientLayout.ReduceProject(parts)
        Return result
    End Function
End Module
