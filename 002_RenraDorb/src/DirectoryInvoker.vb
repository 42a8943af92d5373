' Builds two block definitions in the drawing of the document reached through FileService and
' MenuInfo, inserts references to named blocks while copying caller values into attribute
' references matched by key strings, reads attribute values of group members into ConfigStream
' records, and rewrites selected values on existing references. Each procedure fetches document
' and database the same way, does its work in one transaction of its own and commits it at the end
' of its Using block, so nothing is kept between calls. The marker insert routine finds its
' definition by the same DeviceSite name the marker builder uses, so the builder must run first.
' The builders give their attribute definitions DeviceSite key strings, and every other routine
' compares attribute references against those same keys.
Imports Teigha.Colors
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput

''' <summary>
''' The module has no fields. Every procedure starts from the document returned by FileService for
''' MenuInfo and opens a fresh transaction, so one call never sees another call's uncommitted
''' objects. The only order the procedures need between them comes through the drawing itself:
''' definitions built here are later looked up by name, and attributes written here are later
''' matched by key.
''' </summary>
Module DirectoryInvoker

    ''' <summary>
    ''' Creates the marker block definition with its circle and attribute definitions.
    ''' </summary>
    Public Function NavigateReference(ByVal flag As Boolean) As Boolean
        ' The marker builder runs in a fixed order: a guard check, a check of the block table for
        ' the marker name, three lookups for radius, text height and circle layer, layer setup,
        ' creation of an empty definition, the circle, then fourteen attribute definitions stacked
        ' from one start position. Everything is added through the single transaction tr, so none
        ' of it reaches the drawing unless the commit after the If block runs. The parameter flag
        ' is not read anywhere in the body.
        Dim previousLayerId As ObjectId
        Dim centerPt As Point3d
        Dim attPt As Point3d
        Dim db As Teigha.DatabaseServices.Database

        ' Get the current document and database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)
        Dim ed As Editor = DeploymentAttribute.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Dim blkTbl As BlockTable
        Dim markCircle As Circle
        Dim layerTbl As LayerTable
        Dim layerRec As LayerTableRecord
        Dim attDef As AttributeDefinition
        Dim modelSpace As BlockTableRecord
        Dim blkRef As BlockReference
        Dim blkDef As BlockTableRecord
        Dim textHeight As Double
        Dim attColor As Short
        Dim attPos As Double()
        Dim circleRadius As Double
        Dim circleLayer As String, textLayer As String
        Using tr
            ' The whole builder depends on this guard, which ImageResolver.ShowConfig evaluates
            ' for RegistryQueue.pathPosition. When it fails, the function returns a Boolean built
            ' from a DirectorySet entry different from the one used at the normal end, and it
            ' skips both the commit and the layer restore at 289.
            If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
                Return DirectorySet.NavigateReference(88036) <> 0
            End If

            ' Open the block table
            blkTbl = CType(TreeNodeResolver.NavigateReference(tr, DeviceCollection.NavigateReference(db), CType(DirectorySet.NavigateReference(88040), Teigha.DatabaseServices.OpenMode)), BlockTable)
            ' Creation happens only when ActivitySite returns False for the table and the marker
            ' name from DeviceSite, the same name the marker insert routine searches for at 864.
            ' When it returns True, control goes straight to the commit with nothing changed.
            If Not ActivitySite.NavigateReference(blkTbl, DeviceSite.NavigateReference(9232)) Then
                Dim isReady As Boolean = DatabaseStack.NavigateReference()
                Dim settings As Object = AddinManager.ep
                ' Each setting lookup follows one pattern: settings is read again from
                ' AddinManager.ep, a new argument array gets its size and one slot from
                ' DirectorySet, and AddinContext receives settings and args. The result then
                ' passes through NodeConverter, AddinManager.PublishBuilder and ContextEventArgs
                ' and comes out as a Double.
                Dim args As Object() = New Object(DirectorySet.NavigateReference(88044) - 1) {}
                args(DirectorySet.NavigateReference(88048)) = DirectorySet.NavigateReference(88052)
                ' circleRadius sets the circle's radius at 92. It is also the factor that moves
                ' the attribute column sideways at 117, so a larger radius moves the attribute
                ' column along with the larger circle.
                circleRadius = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(NodeConverter.NavigateReference(AddinContext.NavigateReference(settings, args, Nothing))))
                settings = AddinManager.ep
                args = New Object(DirectorySet.NavigateReference(88056) - 1) {}
                args(DirectorySet.NavigateReference(88060)) = DirectorySet.NavigateReference(88064)
                ' textHeight is used twice. It becomes the height of every attribute definition,
                ' and it is also the step subtracted from attPos after each one, so the spacing of
                ' the stacked attributes always equals their height.
                textHeight = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(NodeConverter.NavigateReference(AddinContext.NavigateReference(settings, args, Nothing))))
                settings = AddinManager.ep
                args = New Object(DirectorySet.NavigateReference(88068) - 1) {}
                args(DirectorySet.NavigateReference(88072)) = DirectorySet.NavigateReference(88076)
                ' The circle layer name comes through SolutionScope.CloseToolbox instead of
                ' NodeConverter. The same conversion turns the layer name in the cross builder at
                ' 562 and the group name in both group readers.
                circleLayer = SolutionScope.CloseToolbox(AddinContext.NavigateReference(settings, args, Nothing))
                Dim circleLayerReady As Boolean = ActionTable.TableExists(circleLayer)
                ' The value from ServerContext is captured before PageManager changes the database
                ' at 65, so that 289 can hand the same id back to PageManager afterwards.
                previousLayerId = ServerContext.NavigateReference(db)

                ' Set the circle layer current and colour it
                layerTbl = CType(TreeNodeResolver.NavigateReference(tr, ReferenceScope.NavigateReference(db), CType(DirectorySet.NavigateReference(88080), Teigha.DatabaseServices.OpenMode)), LayerTable)
                ' The circle layer is given to PageManager before the circle exists. PageManager
                ' is the same call that 289 uses to put previousLayerId back, and the text layer
                ' replaces the circle layer through it at 113.
                PageManager.NavigateReference(db, AspectResolver.NavigateReference(layerTbl, circleLayer))
                ' The layer record is opened a second time through AspectResolver by the same
                ' name. StreamResolver then applies the colour that XmlFileAttribute builds from a
                ' ColorMethod value and a Short, both from DirectorySet.
                layerRec = CType(TreeNodeResolver.NavigateReference(tr, AspectResolver.NavigateReference(layerTbl, circleLayer), CType(DirectorySet.NavigateReference(88084), Teigha.DatabaseServices.OpenMode)), LayerTableRecord)
                StreamResolver.NavigateReference(layerRec, XmlFileAttribute.NavigateReference(CType(DirectorySet.NavigateReference(88088), ColorMethod), CShort(DirectorySet.NavigateReference(88092))))

                ' Create the block definition
                blkDef = QueueToken.NavigateReference()
                ClientService.NavigateReference(blkDef, DeviceSite.NavigateReference(9232))
                FunctionProvider.NavigateReference(blkTbl)
                Dim newBlockId As ObjectId = WindowContext.NavigateReference(blkTbl, blkDef)
                DomainStack.NavigateReference(tr, blkDef, DirectorySet.NavigateReference(88096) <> 0)
                ' The id from QueueService is the same one the insert routines open as spaceRec.
                ' Here it is opened through ComponentOptions, which takes no transaction argument.
                Dim recordId As ObjectId = QueueService.NavigateReference(db)
                modelSpace = CType(ComponentOptions.NavigateReference(recordId, CType(DirectorySet.NavigateReference(88100), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
                ' The record is opened again by looking its name up in blkTbl. When the lookup or
                ' the open throws, the empty Catch swallows the exception and blkDef still holds
                ' the record created at 70, so the circle and attributes below still go into the
                ' new definition.
                Try
                    recordId = AspectResolver.NavigateReference(blkTbl, DeviceSite.NavigateReference(9232))
                    blkDef = CType(ComponentOptions.NavigateReference(recordId, CType(DirectorySet.NavigateReference(88104), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
                Catch ex As Exception
                End Try

                ' Marker circle
                FunctionAttribute.NavigateReference(centerPt, DirectorySet.zv(88108), DirectorySet.zv(88116), DirectorySet.zv(88124))
                settings = AddinManager.ep
                args = New Object(DirectorySet.NavigateReference(88132) - 1) {}
                args(DirectorySet.NavigateReference(88136)) = DirectorySet.NavigateReference(88140)
                Dim circleLayerChecked As Boolean = ActionTable.TableExists(NodeConverter.NavigateReference(AddinContext.NavigateReference(settings, args, Nothing)))
                ' Every new entity in this module goes through DirectoryAttribute right after its
                ' helper creates it, before any other property is set. The circle then gets its
                ' centre and radius, a layer name from a lookup, and a colour value from
                ' DirectorySet.
                markCircle = BuilderStream.NavigateReference()
                DirectoryAttribute.NavigateReference(markCircle)
                AspectEditor.NavigateReference(markCircle, centerPt)
                BuilderType.NavigateReference(markCircle, circleRadius)
                settings = AddinManager.ep
                args = New Object(DirectorySet.NavigateReference(88144) - 1) {}
                args(DirectorySet.NavigateReference(88148)) = DirectorySet.NavigateReference(88152)
                ' The layer name for the circle comes from a fresh lookup run through
                ' NodeConverter. It is not circleLayer from 59, although both come from the same
                ' lookup pattern.
                ConnectionProvider.NavigateReference(markCircle, NodeConverter.NavigateReference(AddinContext.NavigateReference(settings, args, Nothing)))
                PluginDictionary.NavigateReference(markCircle, DirectorySet.NavigateReference(88156))
                ' The circle is added to blkDef first and only then registered with tr through
                ' DomainStack. Every entity built in this module follows this add-then-register
                ' order.
                Dim appendedId As ObjectId = ServerType.NavigateReference(blkDef, markCircle)
                DomainStack.NavigateReference(tr, markCircle, DirectorySet.NavigateReference(88160) <> 0)

                ' Attribute colour and text layer
                settings = AddinManager.ep
                args = New Object(DirectorySet.NavigateReference(88164) - 1) {}
                args(DirectorySet.NavigateReference(88168)) = DirectorySet.NavigateReference(88172)
                ' attColor goes through ProcessOptions and AspectAttribute and is then narrowed
                ' with CShort. It is applied only to the first attribute definition at 125. The
                ' other thirteen definitions get no colour call.
                attColor = CShort(AspectAttribute.NavigateReference(ProcessOptions.NavigateReference(AddinContext.NavigateReference(settings, args, Nothing))))
                settings = AddinManager.ep
                args = New Object(DirectorySet.NavigateReference(88176) - 1) {}
                args(DirectorySet.NavigateReference(88180)) = DirectorySet.NavigateReference(88184)
                ' The text layer gets the same treatment as the circle layer: a record opened by
                ' name, a colour applied through StreamResolver, and then PageManager at 113. All
                ' attribute definitions below are therefore created after the text layer has
                ' replaced the circle layer.
                textLayer = NodeConverter.NavigateReference(AddinContext.NavigateReference(settings, args, Nothing))
                Dim textLayerReady As Boolean = ActionTable.TableExists(textLayer)
                layerRec = CType(TreeNodeResolver.NavigateReference(tr, AspectResolver.NavigateReference(layerTbl, textLayer), CType(DirectorySet.NavigateReference(88188), Teigha.DatabaseServices.OpenMode)), LayerTableRecord)
                StreamResolver.NavigateReference(layerRec, XmlFileAttribute.NavigateReference(CType(DirectorySet.NavigateReference(88192), ColorMethod), CShort(DirectorySet.NavigateReference(88196))))
                PageManager.NavigateReference(db, AspectResolver.NavigateReference(layerTbl, textLayer))

                ' Attribute definitions, one below the other
                attPos = New Double(DirectorySet.NavigateReference(88200) - 1) {}
                attPos(DirectorySet.NavigateReference(88204)) = ControlHelper.NavigateReference(centerPt) + DirectorySet.zv(88208) * circleRadius
                attPos(DirectorySet.NavigateReference(88216)) = ImageScope.NavigateReference(centerPt)
                attPos(DirectorySet.NavigateReference(88220)) = DomainSettings.NavigateReference(centerPt)
                ' attPt is set from constants and used to build blkRef through ControlStream
                ' together with the definition's id from PackageProvider. After that, attPt is
                ' reused for each attribute position.
                FunctionAttribute.NavigateReference(attPt, DirectorySet.zv(88224), DirectorySet.zv(88232), DirectorySet.zv(88240))
                blkRef = ControlStream.NavigateReference(attPt, PackageProvider.NavigateReference(blkDef))

                ' The first definition alone gets attColor. It skips the FunctionQueue call that
                ' all thirteen later definitions receive. Like every definition, it gets
                ' textHeight, a position copied from attPos and a DeviceSite key string, and that
                ' key is the one the group readers, renumbering and number writer look for.
                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                PluginDictionary.NavigateReference(attDef, attColor)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88248)), attPos(DirectorySet.NavigateReference(88252)), attPos(DirectorySet.NavigateReference(88256)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(13891))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88260) <> 0)
                ' After each definition, one attPos slot drops by textHeight. With fourteen
                ' definitions there are thirteen drops, since none follows the last, so with a
                ' text height of 2.5 the last definition sits 13 × 2.5 = 32.5 below the first.
                attPos(DirectorySet.NavigateReference(88264)) = attPos(DirectorySet.NavigateReference(88268)) - textHeight

                ' Definitions two through fourteen all follow the same shape: new definition,
                ' DirectoryAttribute, textHeight, the FunctionQueue flag, position from attPos,
                ' key string, add to blkDef, register with tr, step down. The order of these
                ' blocks fixes the top-to-bottom order of the keys, which the marker insert
                ' routine mirrors with value1 to value14.
                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88272) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88276)), attPos(DirectorySet.NavigateReference(88280)), attPos(DirectorySet.NavigateReference(88284)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(9485))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88288) <> 0)
                attPos(DirectorySet.NavigateReference(88292)) = attPos(DirectorySet.NavigateReference(88296)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88300) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88304)), attPos(DirectorySet.NavigateReference(88308)), attPos(DirectorySet.NavigateReference(88312)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(9488))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88316) <> 0)
                attPos(DirectorySet.NavigateReference(88320)) = attPos(DirectorySet.NavigateReference(88324)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88328) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88332)), attPos(DirectorySet.NavigateReference(88336)), attPos(DirectorySet.NavigateReference(88340)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(13919))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88344) <> 0)
                attPos(DirectorySet.NavigateReference(88348)) = attPos(DirectorySet.NavigateReference(88352)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88356) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88360)), attPos(DirectorySet.NavigateReference(88364)), attPos(DirectorySet.NavigateReference(88368)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(13924))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88372) <> 0)
                attPos(DirectorySet.NavigateReference(88376)) = attPos(DirectorySet.NavigateReference(88380)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88384) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88388)), attPos(DirectorySet.NavigateReference(88392)), attPos(DirectorySet.NavigateReference(88396)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(14726))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88400) <> 0)
                attPos(DirectorySet.NavigateReference(88404)) = attPos(DirectorySet.NavigateReference(88408)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88412) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88416)), attPos(DirectorySet.NavigateReference(88420)), attPos(DirectorySet.NavigateReference(88424)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(16239))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88428) <> 0)
                attPos(DirectorySet.NavigateReference(88432)) = attPos(DirectorySet.NavigateReference(88436)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88440) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88444)), attPos(DirectorySet.NavigateReference(88448)), attPos(DirectorySet.NavigateReference(88452)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(16242))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88456) <> 0)
                attPos(DirectorySet.NavigateReference(88460)) = attPos(DirectorySet.NavigateReference(88464)) - textHeight

                ' The ninth definition also gets the DeviceSite(5885) string through
                ' DockingPaneList. The marker insert routine writes that same string at 927 when
                ' its DatabaseDictionary test fails, so definition and reference start out alike
                ' in that case.
                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88468) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88472)), attPos(DirectorySet.NavigateReference(88476)), attPos(DirectorySet.NavigateReference(88480)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(14359))
                DockingPaneList.NavigateReference(attDef, DeviceSite.NavigateReference(5885))
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88484) <> 0)
                attPos(DirectorySet.NavigateReference(88488)) = attPos(DirectorySet.NavigateReference(88492)) - textHeight

                ' From the tenth definition on, DockingPaneList is called with the empty string.
                ' That call uses the same helper the insert routines use to write caller values
                ' into attribute references.
                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88496) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88500)), attPos(DirectorySet.NavigateReference(88504)), attPos(DirectorySet.NavigateReference(88508)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(14717))
                DockingPaneList.NavigateReference(attDef, "")
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88512) <> 0)
                attPos(DirectorySet.NavigateReference(88516)) = attPos(DirectorySet.NavigateReference(88520)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88524) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88528)), attPos(DirectorySet.NavigateReference(88532)), attPos(DirectorySet.NavigateReference(88536)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(13894))
                DockingPaneList.NavigateReference(attDef, "")
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88540) <> 0)
                attPos(DirectorySet.NavigateReference(88544)) = attPos(DirectorySet.NavigateReference(88548)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88552) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88556)), attPos(DirectorySet.NavigateReference(88560)), attPos(DirectorySet.NavigateReference(88564)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(14729))
                DockingPaneList.NavigateReference(attDef, "")
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88568) <> 0)
                attPos(DirectorySet.NavigateReference(88572)) = attPos(DirectorySet.NavigateReference(88576)) - textHeight

                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88580) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88584)), attPos(DirectorySet.NavigateReference(88588)), attPos(DirectorySet.NavigateReference(88592)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(14758))
                DockingPaneList.NavigateReference(attDef, "")
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88596) <> 0)
                attPos(DirectorySet.NavigateReference(88600)) = attPos(DirectorySet.NavigateReference(88604)) - textHeight

                ' The fourteenth definition gets the key that the group readers store in field l.
                ' No attPos step follows it because nothing is placed after it.
                attDef = DirectoryManager.NavigateReference()
                DirectoryAttribute.NavigateReference(attDef)
                DialogSerializer.NavigateReference(attDef, textHeight)
                FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(88608) <> 0)
                FunctionAttribute.NavigateReference(attPt, attPos(DirectorySet.NavigateReference(88612)), attPos(DirectorySet.NavigateReference(88616)), attPos(DirectorySet.NavigateReference(88620)))
                DockingPaneService.NavigateReference(attDef, attPt)
                DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(10601))
                DockingPaneList.NavigateReference(attDef, "")
                appendedId = ServerType.NavigateReference(blkDef, attDef)
                ' The last registration ends the creation branch. The commit at 284 then makes the
                ' definition, circle, attributes and layer colour changes permanent together.
                DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(88624) <> 0)
            End If

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using

        ' Restore the previous current layer
        If ProjectLoader.NavigateReference(previousLayerId, EmulatorEditor.NavigateReference()) Then
            PageManager.NavigateReference(db, previousLayerId)
        End If
        ' The normal end returns a Boolean built from its own DirectorySet entry, separate from
        ' the one used by the early exit at 41.
        Return DirectorySet.NavigateReference(88628) <> 0
    End Function

    ''' <summary>
    ''' Inserts a reference of the named block and fills three of its attributes.
    ''' </summary>
    Public Function NavigateReference(ByVal blkName As String, ByVal values As ConfigStream, ByVal layerName As String, _
                                      Optional ByVal colorIndex As Integer = 0, _
                                      Optional ByVal attValue1 As String = "", _
                                      Optional ByVal attValue2 As String = "", _
                                      Optional ByVal attValue3 As String = "", _
                                      Optional ByVal scale As Integer = 1) As ObjectId
        ' Three-value insert: the routine looks up a definition by blkName, inserts one reference
        ' into the record from QueueService at values' coordinates, scales it uniformly by scale,
        ' and creates one attribute reference per attribute definition. Only references whose key
        ' matches one of three DeviceSite strings receive attValue1, attValue2 or attValue3. Of
        ' these keys, only the third also occurs in this module's builders.
        Dim insertPt As Point3d
        Dim blkScale As Scale3d
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim resultId As ObjectId
        ' Assigning Nothing to a structure gives its default, so resultId starts as the null
        ' ObjectId. That is what the caller gets back when no definition named blkName is found.
        resultId = Nothing

        ' Get the current document and database
        doc = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Using tr
            Dim blkTbl As BlockTable = CType(TreeNodeResolver.NavigateReference(tr, DeviceCollection.NavigateReference(db), CType(DirectorySet.NavigateReference(89168), Teigha.DatabaseServices.OpenMode)), BlockTable)
            ' spaceRec is the container that receives the new reference at 341. Its id comes from
            ' QueueService, the same id the marker builder opens as modelSpace.
            Dim spaceRec As BlockTableRecord = CType(TreeNodeResolver.NavigateReference(tr, QueueService.NavigateReference(db), CType(DirectorySet.NavigateReference(89172), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
            Dim attColl As AttributeCollection
            Dim blkRef As BlockReference
            Dim blkDef As BlockTableRecord = Nothing

            ' Find the block definition
            For Each recId As ObjectId In blkTbl
                blkDef = CType(TreeNodeResolver.NavigateReference(tr, recId, CType(DirectorySet.NavigateReference(89176), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
                If EmulatorSite.NavigateReference(DockingPaneDictionary.NavigateReference(blkDef), blkName, DirectorySet.NavigateReference(89180) <> 0) = DirectorySet.NavigateReference(89184) Then
                    Exit For
                End If
                ' Clearing blkDef after each failed comparison is what makes the check at 331
                ' work. If no record matches, the loop ends with blkDef at Nothing instead of at
                ' the last record scanned.
                blkDef = Nothing
            Next
            If blkDef Is Nothing Then
                Return resultId
            End If

            ' Create the block reference
            FunctionAttribute.NavigateReference(insertPt, values.pathPosition, values.uriCache, values.syncObjectHeader)
            blkRef = ControlStream.NavigateReference(insertPt, PackageProvider.NavigateReference(blkDef))
            PluginDictionary.NavigateReference(blkRef, colorIndex)
            ' Client fills the Scale3d with the same integer on all three axes, so scale 2 gives
            ' (2, 2, 2), and the default of 1 keeps the definition's size.
            Client.NavigateReference(blkScale, scale, scale, scale)
            Toolbar.NavigateReference(blkRef, blkScale)
            ' The reference is added to spaceRec and registered with tr before the attribute
            ' collection is read and before resultId is taken at 344. The returned id is therefore
            ' the one the reference holds after being added.
            Dim appendedId As ObjectId = ServerType.NavigateReference(spaceRec, blkRef)
            DomainStack.NavigateReference(tr, blkRef, DirectorySet.NavigateReference(89188) <> 0)
            attColl = ToolbarInfo.NavigateReference(blkRef)
            resultId = PackageProvider.NavigateReference(blkRef)

            ' Add the attribute references
            For Each entId As ObjectId In blkDef
                Dim ent As Entity
                ent = CType(TreeNodeResolver.NavigateReference(tr, entId, CType(DirectorySet.NavigateReference(89192), Teigha.DatabaseServices.OpenMode)), Entity)
                If TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = CType(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = ConnectionDesigner.NavigateReference()
                    ' ActivityHelper receives the new attribute reference, its definition and the
                    ' value XmlFileContext returns for blkRef. Before the key comparisons below,
                    ' the reference therefore starts from the definition and the inserted
                    ' reference.
                    ActivityHelper.NavigateReference(attRef, attDef, XmlFileContext.NavigateReference(blkRef))
                    ' The key is read from the attribute reference through DriveInvoker. Each
                    ' matched branch writes its value, sets layerName when the layer test at 356
                    ' passes, and always sets colorIndex. Values are written even when they are
                    ' empty, and an attribute whose key matches none of the three gets neither
                    ' layer nor colour here.
                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(2139), DirectorySet.NavigateReference(89196) <> 0) = DirectorySet.NavigateReference(89200) Then
                        DockingPaneList.NavigateReference(attRef, attValue1)
                        ' The layer test compares layerName with the empty string through
                        ' EmulatorSite, and the same test decides at 380 whether the reference
                        ' itself gets the layer. The outcome that lets ConnectionProvider run
                        ' depends on DirectorySet entries.
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89204) <> 0) <> DirectorySet.NavigateReference(89208) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(2142), DirectorySet.NavigateReference(89212) <> 0) = DirectorySet.NavigateReference(89216) Then
                        DockingPaneList.NavigateReference(attRef, attValue2)
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89220) <> 0) <> DirectorySet.NavigateReference(89224) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14726), DirectorySet.NavigateReference(89228) <> 0) = DirectorySet.NavigateReference(89232) Then
                        DockingPaneList.NavigateReference(attRef, attValue3)
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89236) <> 0) <> DirectorySet.NavigateReference(89240) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    End If
                    ' Every attribute reference runs through the same sequence, matched or not:
                    ' PartitionLoader with db, adding to the collection through EmulatorInfo, then
                    ' ActivatorToken and LineService. Because of this, references for unmatched
                    ' keys still exist on the inserted block.
                    PartitionLoader.NavigateReference(attRef, db)
                    Dim attId As ObjectId = EmulatorInfo.NavigateReference(attColl, attRef)
                    ActivatorToken.NavigateReference(attRef)
                    LineService.NavigateReference(attRef)
                End If
            Next

            ' The layer goes onto the block reference only after all attribute references exist.
            ' The reference then goes through ActivatorToken, SymbolAttribute on the value
            ' ToolboxSite returns for tr, and LineService, before the commit.
            If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89244) <> 0) <> DirectorySet.NavigateReference(89248) Then
                ConnectionProvider.NavigateReference(blkRef, layerName)
            End If
            ActivatorToken.NavigateReference(blkRef)
            SymbolAttribute.NavigateReference(ToolboxSite.NavigateReference(tr))
            LineService.NavigateReference(blkRef)

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using
        ' resultId is either the null ObjectId from the failed lookup or the id read at 344. A
        ' caller can tell the two cases apart by comparing with the null ObjectId.
        Return resultId
    End Function

    ''' <summary>
    ''' Inserts a reference of the named block and fills four of its attributes.
    ''' </summary>
    Public Function NavigateReference(ByVal blkName As String, ByVal values As ConfigStream, ByVal layerName As String, _
                                      Optional ByVal colorIndex As Integer = 0, _
                                      Optional ByVal attValue1 As String = "", _
                                      Optional ByVal attValue2 As String = "", _
                                      Optional ByVal attValue3 As String = "", _
                                      Optional ByVal attValue4 As String = "", _
                                      Optional ByVal scale As Integer = 1) As ObjectId
        ' Four-value insert: this routine follows the three-value one, but its four keys are those
        ' of the cross builder's attribute definitions. attValue1, attValue2, attValue3 and
        ' attValue4 go to the cross's first, second, third and fourth definitions, even though the
        ' branches below test them in the order 1, 4, 2, 3.
        Dim insertPt As Point3d
        Dim blkScale As Scale3d
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim resultId As ObjectId
        ' As in the three-value insert, a failed name lookup returns the default, null ObjectId.
        resultId = Nothing

        ' Get the current document and database
        doc = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Using tr
            Dim blkTbl As BlockTable = CType(TreeNodeResolver.NavigateReference(tr, DeviceCollection.NavigateReference(db), CType(DirectorySet.NavigateReference(89252), Teigha.DatabaseServices.OpenMode)), BlockTable)
            Dim spaceRec As BlockTableRecord = CType(TreeNodeResolver.NavigateReference(tr, QueueService.NavigateReference(db), CType(DirectorySet.NavigateReference(89256), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
            Dim attColl As AttributeCollection
            Dim blkRef As BlockReference
            Dim blkDef As BlockTableRecord = Nothing

            ' Find the block definition
            For Each recId As ObjectId In blkTbl
                blkDef = CType(TreeNodeResolver.NavigateReference(tr, recId, CType(DirectorySet.NavigateReference(89260), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
                If EmulatorSite.NavigateReference(DockingPaneDictionary.NavigateReference(blkDef), blkName, DirectorySet.NavigateReference(89264) <> 0) = DirectorySet.NavigateReference(89268) Then
                    Exit For
                End If
                blkDef = Nothing
            Next
            ' The Return happens inside the Using block before anything has been created, so the
            ' transaction is disposed without a commit and the drawing is unchanged.
            If blkDef Is Nothing Then
                Return resultId
            End If

            ' Create the block reference
            FunctionAttribute.NavigateReference(insertPt, values.pathPosition, values.uriCache, values.syncObjectHeader)
            blkRef = ControlStream.NavigateReference(insertPt, PackageProvider.NavigateReference(blkDef))
            PluginDictionary.NavigateReference(blkRef, colorIndex)
            Client.NavigateReference(blkScale, scale, scale, scale)
            Toolbar.NavigateReference(blkRef, blkScale)
            ' Adding to spaceRec and registering with tr come before reading the collection and
            ' the id, which is the same order the three-value insert relies on.
            Dim appendedId As ObjectId = ServerType.NavigateReference(spaceRec, blkRef)
            DomainStack.NavigateReference(tr, blkRef, DirectorySet.NavigateReference(89272) <> 0)
            attColl = ToolbarInfo.NavigateReference(blkRef)
            resultId = PackageProvider.NavigateReference(blkRef)

            ' Add the attribute references
            For Each entId As ObjectId In blkDef
                Dim ent As Entity
                ent = CType(TreeNodeResolver.NavigateReference(tr, entId, CType(DirectorySet.NavigateReference(89276), Teigha.DatabaseServices.OpenMode)), Entity)
                If TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = CType(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = ConnectionDesigner.NavigateReference()
                    ActivityHelper.NavigateReference(attRef, attDef, XmlFileContext.NavigateReference(blkRef))
                    ' The first branch tests the cross builder's first key. The second tests the
                    ' key the cross builder gives to its fourth definition, which is why attValue4
                    ' is written there. Each branch also applies the layer test and colorIndex.
                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(16680), DirectorySet.NavigateReference(89280) <> 0) = DirectorySet.NavigateReference(89284) Then
                        DockingPaneList.NavigateReference(attRef, attValue1)
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89288) <> 0) <> DirectorySet.NavigateReference(89292) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14726), DirectorySet.NavigateReference(89296) <> 0) = DirectorySet.NavigateReference(89300) Then
                        DockingPaneList.NavigateReference(attRef, attValue4)
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89304) <> 0) <> DirectorySet.NavigateReference(89308) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(16685), DirectorySet.NavigateReference(89312) <> 0) = DirectorySet.NavigateReference(89316) Then
                        DockingPaneList.NavigateReference(attRef, attValue2)
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89320) <> 0) <> DirectorySet.NavigateReference(89324) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(16239), DirectorySet.NavigateReference(89328) <> 0) = DirectorySet.NavigateReference(89332) Then
                        DockingPaneList.NavigateReference(attRef, attValue3)
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89336) <> 0) <> DirectorySet.NavigateReference(89340) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    End If
                    ' As in the three-value insert, every attribute reference is added to the
                    ' collection whether or not its key matched.
                    PartitionLoader.NavigateReference(attRef, db)
                    Dim attId As ObjectId = EmulatorInfo.NavigateReference(attColl, attRef)
                    ActivatorToken.NavigateReference(attRef)
                    LineService.NavigateReference(attRef)
                End If
            Next

            ' The block reference takes the layer only after its attributes are in place, followed
            ' by the same three finishing calls and then the commit.
            If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89344) <> 0) <> DirectorySet.NavigateReference(89348) Then
                ConnectionProvider.NavigateReference(blkRef, layerName)
            End If
            ActivatorToken.NavigateReference(blkRef)
            SymbolAttribute.NavigateReference(ToolboxSite.NavigateReference(tr))
            LineService.NavigateReference(blkRef)

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using
        ' The result is the id read after the reference was added, or the null ObjectId when no
        ' definition carried blkName.
        Return resultId
    End Function

    ''' <summary>
    ''' Creates the cross-shaped block definition with four attribute definitions.
    ''' </summary>
    Public Function CloseToolbox(ByVal blkName As String, ByVal createBlock As Boolean) As Boolean
        ' Cross builder: the routine first passes a gate through AddinManager.ee, optionally runs
        ' a confirmation step when createBlock is set, re-checks DatabaseStack, returns early if
        ' blkName already exists in the block table, and only with createBlock True builds two
        ' crossing lines and four attribute definitions on a layer from a setting lookup. result
        ' changes at several points, so each early Return reports the value set just before it.
        Dim previousLayerId As ObjectId
        Dim textPt As Point3d
        Dim lineEnd As Point3d
        Dim lineStart As Point3d
        Dim center As Point3d
        Dim blkRefPt As Point3d
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim textRotation As Double
        Dim ed As Editor
        Dim textHeight As Double
        Dim answer As Integer
        ' result is set three times from DirectorySet before anything is drawn: here, at 519 and
        ' at 535. Each Return reports whichever value was assigned last.
        Dim result As Boolean = DirectorySet.NavigateReference(89352) <> 0
        ' When the call on AddinManager.ee returns False, the only action is passing the value
        ' from AddinManager.ee.aae to DomainResolver. Its DialogResult is stored but not read, and
        ' the function returns the initial result without opening a transaction.
        If Not AddinManager.ee.NavigateReference() Then
            Dim licenseAnswer As System.Windows.Forms.DialogResult = DomainResolver.NavigateReference(AddinManager.ee.aae())
        Else
            result = DirectorySet.NavigateReference(89356) <> 0
            Dim layerName As String
            Dim tr As Transaction
            Dim confirmDialog As XmlFileDictionary
            ' This uses And, so DatabaseStack runs even when createBlock is False. The
            ' confirmation step happens only when createBlock is True and the DatabaseStack
            ' outcome matches the DirectorySet value.
            If If(DatabaseStack.NavigateReference(), 1, 0) = DirectorySet.NavigateReference(89360) And createBlock Then
                ' The message text is built with DockingPaneHelper from DeviceSite strings and
                ' DatabaseStack.pathPosition. The answer is converted to Integer, and any answer
                ' other than the DirectorySet value ends the routine with the result from 519.
                answer = CInt(PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10294), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))), DeviceSite.NavigateReference(16692), CType(DirectorySet.NavigateReference(89364), System.Windows.Forms.MessageBoxButtons), CType(DirectorySet.NavigateReference(89368), System.Windows.Forms.MessageBoxIcon)))
                If answer <> DirectorySet.NavigateReference(89372) Then
                    Return result
                End If
                ' The XmlFileDictionary instance is passed to DomainResolver and disposed right
                ' after, so nothing from it outlives this block apart from whatever DatabaseStack
                ' reports next.
                confirmDialog = New XmlFileDictionary()
                Dim dlgAnswer As System.Windows.Forms.DialogResult = DomainResolver.NavigateReference(confirmDialog)
                confirmDialog.Dispose()
            End If
            ' DatabaseStack is asked again after the optional confirmation step. Only a True
            ' result lets the routine reach the drawing, so the block is made only if the outcome
            ' at this point is True.
            If Not DatabaseStack.NavigateReference() Then
                Return result
            End If
            result = DirectorySet.NavigateReference(89376) <> 0

            ' Get the current document and database
            doc = FileService.NavigateReference(MenuInfo.NavigateReference())
            db = ToolboxQueue.NavigateReference(doc)
            ed = DeploymentAttribute.NavigateReference(doc)

            ' Start a transaction
            tr = AspectSet.NavigateReference(Component.NavigateReference(db))
            Dim blkTbl As BlockTable
            Dim layerTbl As LayerTable
            Dim attDef As AttributeDefinition
            Dim modelSpace As BlockTableRecord
            Dim blkRef As BlockReference
            Dim blkDef As BlockTableRecord
            Dim hLine As Line, vLine As Line
            Using tr
                ' Open the block table
                blkTbl = CType(TreeNodeResolver.NavigateReference(tr, DeviceCollection.NavigateReference(db), CType(DirectorySet.NavigateReference(89380), Teigha.DatabaseServices.OpenMode)), BlockTable)
                ' ActivitySite checks blkName against the table. When it reports True, result
                ' takes its fourth DirectorySet value and the routine stops, so an existing block
                ' of that name is never redefined by this call.
                If ActivitySite.NavigateReference(blkTbl, blkName) Then
                    result = DirectorySet.NavigateReference(89384) <> 0
                    Return result
                End If
                ' When createBlock is False, the transaction commits with nothing created. The
                ' restore at 666 is skipped too, which matters because previousLayerId was never
                ' captured on that path.
                If createBlock Then
                    Dim settings As Object = AddinManager.ep
                    Dim args As Object() = New Object(DirectorySet.NavigateReference(89388) - 1) {}
                    args(DirectorySet.NavigateReference(89392)) = DirectorySet.NavigateReference(89396)
                    ' The layer name goes through the same settings lookup and
                    ' SolutionScope.CloseToolbox conversion that the marker builder uses for its
                    ' circle layer.
                    layerName = SolutionScope.CloseToolbox(AddinContext.NavigateReference(settings, args, Nothing))
                    Dim layerReady As Boolean = ActionTable.TableExists(layerName)
                    ' The value from ServerContext is captured before PageManager changes the
                    ' layer at 566, and 666 hands it back.
                    previousLayerId = ServerContext.NavigateReference(db)
                    layerTbl = CType(TreeNodeResolver.NavigateReference(tr, ReferenceScope.NavigateReference(db), CType(DirectorySet.NavigateReference(89400), Teigha.DatabaseServices.OpenMode)), LayerTable)
                    PageManager.NavigateReference(db, AspectResolver.NavigateReference(layerTbl, layerName))

                    ' Create the block definition
                    blkDef = QueueToken.NavigateReference()
                    ClientService.NavigateReference(blkDef, blkName)
                    FunctionProvider.NavigateReference(blkTbl)
                    Dim newBlockId As ObjectId = WindowContext.NavigateReference(blkTbl, blkDef)
                    DomainStack.NavigateReference(tr, blkDef, DirectorySet.NavigateReference(89404) <> 0)
                    Dim recordId As ObjectId = QueueService.NavigateReference(db)
                    modelSpace = CType(ComponentOptions.NavigateReference(recordId, CType(DirectorySet.NavigateReference(89408), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
                    recordId = AspectResolver.NavigateReference(blkTbl, blkName)
                    blkDef = CType(ComponentOptions.NavigateReference(recordId, CType(DirectorySet.NavigateReference(89412), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)

                    ' Horizontal line of the cross
                    FunctionAttribute.NavigateReference(center, DirectorySet.zv(89416), DirectorySet.zv(89424), DirectorySet.zv(89432))
                    ' The horizontal line keeps the second and third coordinates of center and
                    ' moves only the first, down by one constant and up by another. For example, a
                    ' centre at (0,0,0) with both offsets 1 gives a line from (-1,0,0) to (1,0,0).
                    FunctionAttribute.NavigateReference(lineStart, ControlHelper.NavigateReference(center) - DirectorySet.zv(89440), ImageScope.NavigateReference(center), DomainSettings.NavigateReference(center))
                    FunctionAttribute.NavigateReference(lineEnd, ControlHelper.NavigateReference(center) + DirectorySet.zv(89448), ImageScope.NavigateReference(center), DomainSettings.NavigateReference(center))
                    hLine = PaneProvider.NavigateReference(lineStart, lineEnd)
                    Dim appendedId As ObjectId = ServerType.NavigateReference(blkDef, hLine)
                    DomainStack.NavigateReference(tr, hLine, DirectorySet.NavigateReference(89456) <> 0)
                    ' The layer is applied after the line has been added and registered, and the
                    ' same order holds for the vertical line at 594.
                    ConnectionProvider.NavigateReference(hLine, layerName)

                    ' Vertical line of the cross
                    FunctionAttribute.NavigateReference(lineStart, ControlHelper.NavigateReference(center), ImageScope.NavigateReference(center) - DirectorySet.zv(89460), DomainSettings.NavigateReference(center))
                    FunctionAttribute.NavigateReference(lineEnd, ControlHelper.NavigateReference(center), ImageScope.NavigateReference(center) + DirectorySet.zv(89468), DomainSettings.NavigateReference(center))
                    vLine = PaneProvider.NavigateReference(lineStart, lineEnd)
                    appendedId = ServerType.NavigateReference(blkDef, vLine)
                    DomainStack.NavigateReference(tr, vLine, DirectorySet.NavigateReference(89476) <> 0)
                    ConnectionProvider.NavigateReference(vLine, layerName)

                    ' Here the text height is a fixed DirectorySet constant, unlike the marker
                    ' builder, where it comes from a setting lookup.
                    textHeight = DirectorySet.zv(89480)
                    FunctionAttribute.NavigateReference(blkRefPt, DirectorySet.zv(89488), DirectorySet.zv(89496), DirectorySet.zv(89504))
                    ' The reference is built from blkRefPt and the definition's id. Its
                    ' construction is the same as in the marker builder.
                    blkRef = ControlStream.NavigateReference(blkRefPt, PackageProvider.NavigateReference(blkDef))

                    ' Attribute definitions around the cross
                    attDef = DirectoryManager.NavigateReference()
                    DirectoryAttribute.NavigateReference(attDef)
                    DialogSerializer.NavigateReference(attDef, textHeight)
                    DockingPaneService.NavigateReference(attDef, center)
                    DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(16680))
                    ' The rotation is a DirectorySet constant times OutlineHelper applied to
                    ' another constant. Only the first and second definitions receive a rotation
                    ' through DeploymentFactory.
                    textRotation = DirectorySet.zv(89512) * OutlineHelper.NavigateReference(DirectorySet.zv(89520))
                    FunctionAttribute.NavigateReference(textPt, ControlHelper.NavigateReference(center) + DirectorySet.zv(89528), ImageScope.NavigateReference(center) - DirectorySet.zv(89536), DomainSettings.NavigateReference(center))
                    ' For the first three definitions, the two text modes are set, then GroupList
                    ' receives textPt, then DockingPaneService receives textPt again after the
                    ' modes. The later call repeats the position after the mode changes.
                    ReferenceDesigner.NavigateReference(attDef, CType(DirectorySet.NavigateReference(89544), TextVerticalMode))
                    BitmapService.NavigateReference(attDef, CType(DirectorySet.NavigateReference(89548), TextHorizontalMode))
                    GroupList.NavigateReference(attDef, textPt)
                    DeploymentFactory.NavigateReference(attDef, textRotation)
                    DockingPaneService.NavigateReference(attDef, textPt)
                    ' PcitureDictionary gets a Double constant for each of the four definitions,
                    ' and each definition uses a different DirectorySet entry.
                    PcitureDictionary.NavigateReference(attDef, DirectorySet.zv(89552))
                    appendedId = ServerType.NavigateReference(blkDef, attDef)
                    DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(89560) <> 0)

                    ' The second definition follows the first, except that its position is set
                    ' before its height and it gets its own rotation constant.
                    attDef = DirectoryManager.NavigateReference()
                    DirectoryAttribute.NavigateReference(attDef)
                    FunctionAttribute.NavigateReference(textPt, ControlHelper.NavigateReference(center) + DirectorySet.zv(89564), ImageScope.NavigateReference(center) + DirectorySet.zv(89572), DomainSettings.NavigateReference(center))
                    DialogSerializer.NavigateReference(attDef, textHeight)
                    DockingPaneService.NavigateReference(attDef, textPt)
                    DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(16685))
                    ReferenceDesigner.NavigateReference(attDef, CType(DirectorySet.NavigateReference(89580), TextVerticalMode))
                    BitmapService.NavigateReference(attDef, CType(DirectorySet.NavigateReference(89584), TextHorizontalMode))
                    GroupList.NavigateReference(attDef, textPt)
                    textRotation = DirectorySet.zv(89588) * OutlineHelper.NavigateReference(DirectorySet.zv(89596))
                    DeploymentFactory.NavigateReference(attDef, textRotation)
                    DockingPaneService.NavigateReference(attDef, textPt)
                    PcitureDictionary.NavigateReference(attDef, DirectorySet.zv(89604))
                    appendedId = ServerType.NavigateReference(blkDef, attDef)
                    DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(89612) <> 0)

                    ' The third definition receives modes and a position but no rotation call, so
                    ' it keeps whatever rotation DirectoryManager and DirectoryAttribute leave it
                    ' with.
                    attDef = DirectoryManager.NavigateReference()
                    DirectoryAttribute.NavigateReference(attDef)
                    FunctionAttribute.NavigateReference(textPt, ControlHelper.NavigateReference(center) - DirectorySet.zv(89616), ImageScope.NavigateReference(center) - DirectorySet.zv(89624), DomainSettings.NavigateReference(center))
                    DialogSerializer.NavigateReference(attDef, textHeight)
                    DockingPaneService.NavigateReference(attDef, textPt)
                    DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(16239))
                    ReferenceDesigner.NavigateReference(attDef, CType(DirectorySet.NavigateReference(89632), TextVerticalMode))
                    BitmapService.NavigateReference(attDef, CType(DirectorySet.NavigateReference(89636), TextHorizontalMode))
                    GroupList.NavigateReference(attDef, textPt)
                    PcitureDictionary.NavigateReference(attDef, DirectorySet.zv(89640))
                    DockingPaneService.NavigateReference(attDef, textPt)
                    appendedId = ServerType.NavigateReference(blkDef, attDef)
                    DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(89648) <> 0)

                    ' The fourth definition skips the mode and GroupList calls and gets the
                    ' FunctionQueue flag instead, the same flag the marker builder sets on
                    ' thirteen of its definitions. Its key is also the marker builder's sixth key.
                    attDef = DirectoryManager.NavigateReference()
                    DirectoryAttribute.NavigateReference(attDef)
                    FunctionAttribute.NavigateReference(textPt, ControlHelper.NavigateReference(center) - DirectorySet.zv(89652), ImageScope.NavigateReference(center) + DirectorySet.zv(89660), DomainSettings.NavigateReference(center))
                    DialogSerializer.NavigateReference(attDef, textHeight)
                    DockingPaneService.NavigateReference(attDef, textPt)
                    DomainInfo.NavigateReference(attDef, DeviceSite.NavigateReference(14726))
                    FunctionQueue.NavigateReference(attDef, DirectorySet.NavigateReference(89668) <> 0)
                    PcitureDictionary.NavigateReference(attDef, DirectorySet.zv(89672))
                    DockingPaneService.NavigateReference(attDef, textPt)
                    appendedId = ServerType.NavigateReference(blkDef, attDef)
                    DomainStack.NavigateReference(tr, attDef, DirectorySet.NavigateReference(89680) <> 0)
                End If

                ' Commit the transaction
                ResourceEventArgs.NavigateReference(tr)
            End Using

            ' Restore the previous current layer
            If createBlock Then
                PageManager.NavigateReference(db, previousLayerId)
            End If
        End If
        ' The value from 535 is returned when the build ran or was skipped by createBlock. Earlier
        ' exits return the value set just before them.
        Return result
    End Function

    ''' <summary>
    ''' Reads the attribute data of all block references in a group.
    ''' </summary>
    Public Function NavigateReference(ByVal groupName As Object, Optional ByVal altCode As Boolean = False) As List(Of ConfigStream)
        ' Group reader: every block reference in the group named by groupName becomes one new
        ' ConfigStream, added to items in group order. Other entity types in the group are
        ' skipped. Fields are filled from attributes matched by key, then from the reference's
        ' position, and finally a few fields are fixed or derived. An empty group gives an empty
        ' list.
        Dim items As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        ' AddGroup receives the name converted through SolutionScope.CloseToolbox before the group
        ' is opened. GetGroupId at 696 then receives the name converted through NodeConverter.
        Dim groupExists As Boolean = WindowFactory.AddGroup(SolutionScope.CloseToolbox(groupName))
        Dim db As Teigha.DatabaseServices.Database

        ' Get the current document and database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Dim ids As ObjectId()
        Dim grp As Teigha.DatabaseServices.Group
        Dim entId As ObjectId
        Dim ent As Entity
        Dim attColl As AttributeCollection
        Dim meta As ConfigStream
        Dim blkRef As BlockReference
        Dim attRef As AttributeReference
        Dim attId As ObjectId
        Using tr
            ' The group is opened through the same TreeNodeResolver call as everything else, using
            ' the id from GetGroupId. DirectoryToken then supplies the entity ids walked below.
            grp = CType(TreeNodeResolver.NavigateReference(tr, WindowFactory.GetGroupId(NodeConverter.NavigateReference(groupName)), CType(DirectorySet.NavigateReference(89684), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.Group)
            ids = DirectoryToken.NavigateReference(grp)
            For Each entId In ids
                ent = CType(TreeNodeResolver.NavigateReference(tr, entId, CType(DirectorySet.NavigateReference(89692), Teigha.DatabaseServices.OpenMode)), Entity)
                ' Only block references are read. Any other member of the group is opened and then
                ' ignored, so the list can be shorter than the group.
                If TypeOf ent Is BlockReference Then
                    blkRef = CType(ent, BlockReference)
                    ' A new record is made for each reference, so no field carries over from the
                    ' previous member. A field whose key is missing keeps the value ConfigStream's
                    ' constructor gives it.
                    meta = New ConfigStream()
                    attColl = ToolbarInfo.NavigateReference(blkRef)
                    For Each attId In attColl
                        attRef = CType(TreeNodeResolver.NavigateReference(tr, attId, CType(DirectorySet.NavigateReference(89696), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                        ' Each attribute's key from DriveInvoker is compared with six keys in
                        ' turn, and its text from SelectionEventArgs goes into j, g, l,
                        ' containerSet or variableToken. The comparison flag and the expected
                        ' results come from DirectorySet.
                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(89700) <> 0) = DirectorySet.NavigateReference(89704) Then
                            meta.j = SelectionEventArgs.NavigateReference(attRef)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13894), DirectorySet.NavigateReference(89708) <> 0) = DirectorySet.NavigateReference(89712) Then
                            ' altCode picks which key supplies g. When it is False, g comes from
                            ' the eleventh marker key, and only if that text is not empty. When it
                            ' is True, g comes from the ninth marker key at 716, even if that text
                            ' is empty. Both go through TemplateInvoker.
                            If Not altCode AndAlso SelectionEventArgs.NavigateReference(attRef) <> "" Then
                                meta.g = TemplateInvoker.NavigateReference(SelectionEventArgs.NavigateReference(attRef))
                            End If
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(10601), DirectorySet.NavigateReference(89716) <> 0) = DirectorySet.NavigateReference(89720) Then
                            meta.l = SelectionEventArgs.NavigateReference(attRef)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14359), DirectorySet.NavigateReference(89724) <> 0) = DirectorySet.NavigateReference(89728) Then
                            If altCode Then
                                meta.g = TemplateInvoker.NavigateReference(SelectionEventArgs.NavigateReference(attRef))
                            End If
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13919), DirectorySet.NavigateReference(89732) <> 0) = DirectorySet.NavigateReference(89736) Then
                            ' containerSet and variableToken are set only when DatabaseDictionary
                            ' accepts the text. They are converted through PublishBuilder and
                            ' ContextEventArgs, the same chain the marker builder uses for its
                            ' radius and height, so text that fails the check leaves the field
                            ' untouched.
                            If DatabaseDictionary.NavigateReference(SelectionEventArgs.NavigateReference(attRef)) Then
                                meta.containerSet = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionEventArgs.NavigateReference(attRef)))
                            End If
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13924), DirectorySet.NavigateReference(89740) <> 0) = DirectorySet.NavigateReference(89744) Then
                            If DatabaseDictionary.NavigateReference(SelectionEventArgs.NavigateReference(attRef)) Then
                                meta.variableToken = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionEventArgs.NavigateReference(attRef)))
                            End If
                        End If
                    Next

                    ' Entity position
                    Dim position As Point3d = ProjectSite.NavigateReference(blkRef)
                    meta.pathPosition = ControlHelper.NavigateReference(position)
                    position = ProjectSite.NavigateReference(blkRef)
                    meta.uriCache = ImageScope.NavigateReference(position)
                    ' k copies j only after the attribute loop, so it holds the final j of this
                    ' reference, or the constructor's value if no attribute matched that key.
                    meta.k = meta.j
                    ' h receives the entity id itself. The renumbering routine casts h back to
                    ' ObjectId to reopen the reference.
                    meta.h = entId
                    ' l keeps the text read from the attribute only when g equals the DirectorySet
                    ' value. Otherwise it is replaced by EmulatorEditor's value, so whether l
                    ' survives depends on the g branch chosen through altCode.
                    If meta.g <> DirectorySet.NavigateReference(89748) Then
                        meta.l = EmulatorEditor.NavigateReference()
                    End If
                    meta.i = DirectorySet.NavigateReference(89752)
                    ' The record is added through Connection in the order DirectoryToken returned
                    ' the ids. Entities that are not block references leave no entry.
                    Connection.NavigateReference(items, meta)
                End If
            Next

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using
        ' items is returned after the commit. It holds only copied values and ids, not opened
        ' objects.
        Return items
    End Function

    ''' <summary>
    ''' Reads the attribute data of all block references in a group, keeping the entity handle.
    ''' </summary>
    Public Function CloseToolbox(ByVal groupName As Object, Optional ByVal altCode As Boolean = False) As List(Of ConfigStream)
        ' Reads a group into ConfigStream records in exactly the same steps as the other reader.
        ' The one difference is that h gets the result of AssistantDesigner for the entity id
        ' instead of the id itself.
        Dim items As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        Dim groupExists As Boolean = WindowFactory.AddGroup(SolutionScope.CloseToolbox(groupName))
        Dim db As Teigha.DatabaseServices.Database

        ' Get the current document and database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Dim ids As ObjectId()
        Dim grp As Teigha.DatabaseServices.Group
        Dim entId As ObjectId
        Dim ent As Entity
        Dim attColl As AttributeCollection
        Dim meta As ConfigStream
        Dim blkRef As BlockReference
        Dim attRef As AttributeReference
        Dim attId As ObjectId
        Using tr
            ' The group is resolved the same way: AddGroup with the SolutionScope conversion
            ' first, then GetGroupId with the NodeConverter conversion.
            grp = CType(TreeNodeResolver.NavigateReference(tr, WindowFactory.GetGroupId(NodeConverter.NavigateReference(groupName)), CType(DirectorySet.NavigateReference(89760), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.Group)
            ids = DirectoryToken.NavigateReference(grp)
            For Each entId In ids
                ent = CType(TreeNodeResolver.NavigateReference(tr, entId, CType(DirectorySet.NavigateReference(89768), Teigha.DatabaseServices.OpenMode)), Entity)
                If TypeOf ent Is BlockReference Then
                    blkRef = CType(ent, BlockReference)
                    meta = New ConfigStream()
                    attColl = ToolbarInfo.NavigateReference(blkRef)
                    ' The same six-key mapping as in the other reader. The choice of g still
                    ' depends on altCode, and containerSet and variableToken still depend on the
                    ' DatabaseDictionary check.
                    For Each attId In attColl
                        attRef = CType(TreeNodeResolver.NavigateReference(tr, attId, CType(DirectorySet.NavigateReference(89772), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(89776) <> 0) = DirectorySet.NavigateReference(89780) Then
                            meta.j = SelectionEventArgs.NavigateReference(attRef)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13894), DirectorySet.NavigateReference(89784) <> 0) = DirectorySet.NavigateReference(89788) Then
                            If Not altCode AndAlso SelectionEventArgs.NavigateReference(attRef) <> "" Then
                                meta.g = TemplateInvoker.NavigateReference(SelectionEventArgs.NavigateReference(attRef))
                            End If
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(10601), DirectorySet.NavigateReference(89792) <> 0) = DirectorySet.NavigateReference(89796) Then
                            meta.l = SelectionEventArgs.NavigateReference(attRef)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14359), DirectorySet.NavigateReference(89800) <> 0) = DirectorySet.NavigateReference(89804) Then
                            If altCode Then
                                meta.g = TemplateInvoker.NavigateReference(SelectionEventArgs.NavigateReference(attRef))
                            End If
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13919), DirectorySet.NavigateReference(89808) <> 0) = DirectorySet.NavigateReference(89812) Then
                            If DatabaseDictionary.NavigateReference(SelectionEventArgs.NavigateReference(attRef)) Then
                                meta.containerSet = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionEventArgs.NavigateReference(attRef)))
                            End If
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13924), DirectorySet.NavigateReference(89816) <> 0) = DirectorySet.NavigateReference(89820) Then
                            If DatabaseDictionary.NavigateReference(SelectionEventArgs.NavigateReference(attRef)) Then
                                meta.variableToken = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionEventArgs.NavigateReference(attRef)))
                            End If
                        End If
                    Next

                    ' Entity position
                    Dim position As Point3d = ProjectSite.NavigateReference(blkRef)
                    ' As in the other reader, only the first two coordinates of the reference's
                    ' position are stored. The third insert coordinate is left to the constructor.
                    meta.pathPosition = ControlHelper.NavigateReference(position)
                    position = ProjectSite.NavigateReference(blkRef)
                    meta.uriCache = ImageScope.NavigateReference(position)
                    meta.k = meta.j
                    ' h holds AssistantDesigner's value rather than the id. The renumbering
                    ' routine's CType(item.h, ObjectId) is written for the id the other reader
                    ' stores.
                    meta.h = AssistantDesigner.NavigateReference(entId)
                    ' The same rule as in the other reader: l is replaced unless g equals the
                    ' DirectorySet value.
                    If meta.g <> DirectorySet.NavigateReference(89824) Then
                        meta.l = EmulatorEditor.NavigateReference()
                    End If
                    meta.i = DirectorySet.NavigateReference(89828)
                    Connection.NavigateReference(items, meta)
                End If
            Next

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using
        Return items
    End Function

    ''' <summary>
    ''' Inserts a reference of the marker block and fills its attributes.
    ''' </summary>
    Public Function NavigateReference(ByVal values As ConfigStream, ByVal layerName As String, _
                                      Optional ByVal colorIndex As Integer = 1, _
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
        ' Marker insert: value1 to value14 line up with the marker builder's fourteen definitions
        ' from first to fourteenth. The one exception is the ninth, where a default is written
        ' first and value9 may overwrite it. Apart from that, an attribute reference gets a caller
        ' value only when its key matches and the value passes a comparison with the empty string.
        ' A value that fails the comparison leaves the reference as ActivityHelper made it.
        Dim insertPt As Point3d
        Dim blkScale As Scale3d
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim resultId As ObjectId
        ' resultId starts as the null ObjectId, which is what the caller receives when no marker
        ' definition exists yet.
        resultId = Nothing

        ' Get the current document and database
        doc = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Using tr
            Dim blkTbl As BlockTable
            Dim spaceRec As BlockTableRecord
            Dim attColl As AttributeCollection
            ' The name is the same DeviceSite string the marker builder gives its record, so this
            ' routine only finds definitions that builder created.
            Dim blkName As String = DeviceSite.NavigateReference(9232)
            blkTbl = CType(TreeNodeResolver.NavigateReference(tr, DeviceCollection.NavigateReference(db), CType(DirectorySet.NavigateReference(89836), Teigha.DatabaseServices.OpenMode)), BlockTable)
            spaceRec = CType(TreeNodeResolver.NavigateReference(tr, QueueService.NavigateReference(db), CType(DirectorySet.NavigateReference(89840), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
            Dim blkRef As BlockReference
            Dim blkDef As BlockTableRecord = Nothing

            ' Find the block definition
            For Each recId As ObjectId In blkTbl
                ' The same linear scan by name as in the other insert routines. In this version
                ' each non-matching record is also passed to LineService before the variable is
                ' cleared.
                blkDef = CType(TreeNodeResolver.NavigateReference(tr, recId, CType(DirectorySet.NavigateReference(89844), Teigha.DatabaseServices.OpenMode)), BlockTableRecord)
                If EmulatorSite.NavigateReference(DockingPaneDictionary.NavigateReference(blkDef), blkName, DirectorySet.NavigateReference(89848) <> 0) = DirectorySet.NavigateReference(89852) Then
                    Exit For
                End If
                LineService.NavigateReference(blkDef)
                blkDef = Nothing
            Next
            If blkDef Is Nothing Then
                Return resultId
            End If

            ' Create the block reference
            FunctionAttribute.NavigateReference(insertPt, values.pathPosition, values.uriCache, values.syncObjectHeader)
            blkRef = ControlStream.NavigateReference(insertPt, PackageProvider.NavigateReference(blkDef))
            PluginDictionary.NavigateReference(blkRef, colorIndex)
            ' The scale comes from three DirectorySet constants rather than a parameter. Each axis
            ' has its own entry, so callers cannot change the marker's size here.
            Client.NavigateReference(blkScale, DirectorySet.zv(89856), DirectorySet.zv(89864), DirectorySet.zv(89872))
            Toolbar.NavigateReference(blkRef, blkScale)
            ' As before, the reference is added to spaceRec and registered with tr before the
            ' attribute collection and resultId are read.
            Dim appendedId As ObjectId = ServerType.NavigateReference(spaceRec, blkRef)
            DomainStack.NavigateReference(tr, blkRef, DirectorySet.NavigateReference(89880) <> 0)
            attColl = ToolbarInfo.NavigateReference(blkRef)
            resultId = PackageProvider.NavigateReference(blkRef)

            ' Add the attribute references
            For Each entId As ObjectId In blkDef
                Dim ent As Entity
                ent = CType(TreeNodeResolver.NavigateReference(tr, entId, CType(DirectorySet.NavigateReference(89884), Teigha.DatabaseServices.OpenMode)), Entity)
                ' The circle branch is empty, so the marker's circle is passed over. Only
                ' attribute definitions produce a reference.
                If TypeOf ent Is Circle Then
                ElseIf TypeOf ent Is AttributeDefinition Then
                    Dim attDef As AttributeDefinition = CType(ent, AttributeDefinition)
                    Dim attRef As AttributeReference = ConnectionDesigner.NavigateReference()
                    ActivityHelper.NavigateReference(attRef, attDef, XmlFileContext.NavigateReference(blkRef))
                    ' Each test uses And, so the key comparison and the empty-string comparison of
                    ' the value are both evaluated. If the key matches but the value test fails,
                    ' the remaining ElseIf tests run and find no other match, so that attribute
                    ' keeps its definition-based text.
                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(89888) <> 0) = DirectorySet.NavigateReference(89892) And If(EmulatorSite.NavigateReference(value1, "", DirectorySet.NavigateReference(89896) <> 0) = DirectorySet.NavigateReference(89900), 1, 0) = DirectorySet.NavigateReference(89904) Then
                        ' value1 passes through ResourceConverter with the DeviceSite(3104) string
                        ' as both extra arguments before it is written. The same string is the
                        ' prefix the renumbering routine puts in front of new numbers for this
                        ' key.
                        DockingPaneList.NavigateReference(attRef, ResourceConverter.NavigateReference(value1, DeviceSite.NavigateReference(3104), DeviceSite.NavigateReference(3104)))
                        ' Only the first key's branch applies layerName and colorIndex to its
                        ' attribute reference. All other matched branches write only text.
                        If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(89908) <> 0) <> DirectorySet.NavigateReference(89912) Then
                            ConnectionProvider.NavigateReference(attRef, layerName)
                        End If
                        PluginDictionary.NavigateReference(attRef, colorIndex)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(9485), DirectorySet.NavigateReference(89916) <> 0) = DirectorySet.NavigateReference(89920) And If(EmulatorSite.NavigateReference(value2, "", DirectorySet.NavigateReference(89924) <> 0) = DirectorySet.NavigateReference(89928), 1, 0) = DirectorySet.NavigateReference(89932) Then
                        DockingPaneList.NavigateReference(attRef, value2)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(9488), DirectorySet.NavigateReference(89936) <> 0) = DirectorySet.NavigateReference(89940) And If(EmulatorSite.NavigateReference(value3, "", DirectorySet.NavigateReference(89944) <> 0) = DirectorySet.NavigateReference(89948), 1, 0) = DirectorySet.NavigateReference(89952) Then
                        DockingPaneList.NavigateReference(attRef, value3)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13919), DirectorySet.NavigateReference(89956) <> 0) = DirectorySet.NavigateReference(89960) And If(EmulatorSite.NavigateReference(value4, "", DirectorySet.NavigateReference(89964) <> 0) = DirectorySet.NavigateReference(89968), 1, 0) = DirectorySet.NavigateReference(89972) Then
                        DockingPaneList.NavigateReference(attRef, value4)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13924), DirectorySet.NavigateReference(89976) <> 0) = DirectorySet.NavigateReference(89980) And If(EmulatorSite.NavigateReference(value5, "", DirectorySet.NavigateReference(89984) <> 0) = DirectorySet.NavigateReference(89988), 1, 0) = DirectorySet.NavigateReference(89992) Then
                        DockingPaneList.NavigateReference(attRef, value5)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14726), DirectorySet.NavigateReference(89996) <> 0) = DirectorySet.NavigateReference(90000) And If(EmulatorSite.NavigateReference(value6, "", DirectorySet.NavigateReference(90004) <> 0) = DirectorySet.NavigateReference(90008), 1, 0) = DirectorySet.NavigateReference(90012) Then
                        DockingPaneList.NavigateReference(attRef, value6)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(16239), DirectorySet.NavigateReference(90016) <> 0) = DirectorySet.NavigateReference(90020) And If(EmulatorSite.NavigateReference(value7, "", DirectorySet.NavigateReference(90024) <> 0) = DirectorySet.NavigateReference(90028), 1, 0) = DirectorySet.NavigateReference(90032) Then
                        DockingPaneList.NavigateReference(attRef, value7)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(16242), DirectorySet.NavigateReference(90036) <> 0) = DirectorySet.NavigateReference(90040) And If(EmulatorSite.NavigateReference(value8, "", DirectorySet.NavigateReference(90044) <> 0) = DirectorySet.NavigateReference(90048), 1, 0) = DirectorySet.NavigateReference(90052) Then
                        DockingPaneList.NavigateReference(attRef, value8)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14359), DirectorySet.NavigateReference(90056) <> 0) = DirectorySet.NavigateReference(90060) Then
                        If DatabaseDictionary.aay(value1) = DirectorySet.zv(90064) Then
                            DockingPaneList.NavigateReference(attRef, DeviceSite.NavigateReference(5882))
                        Else
                            DockingPaneList.NavigateReference(attRef, DeviceSite.NavigateReference(5885))
                        End If
                        If EmulatorSite.NavigateReference(value9, "", DirectorySet.NavigateReference(90072) <> 0) <> DirectorySet.NavigateReference(90076) Then
                            DockingPaneList.NavigateReference(attRef, value9)
                        End If
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14717), DirectorySet.NavigateReference(90080) <> 0) = DirectorySet.NavigateReference(90084) And If(EmulatorSite.NavigateReference(value10, "", DirectorySet.NavigateReference(90088) <> 0) = DirectorySet.NavigateReference(90092), 1, 0) = DirectorySet.NavigateReference(90096) Then
                        DockingPaneList.NavigateReference(attRef, value10)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13894), DirectorySet.NavigateReference(90100) <> 0) = DirectorySet.NavigateReference(90104) And If(EmulatorSite.NavigateReference(value11, "", DirectorySet.NavigateReference(90108) <> 0) = DirectorySet.NavigateReference(90112), 1, 0) = DirectorySet.NavigateReference(90116) Then
                        DockingPaneList.NavigateReference(attRef, value11)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14729), DirectorySet.NavigateReference(90120) <> 0) = DirectorySet.NavigateReference(90124) And If(EmulatorSite.NavigateReference(value12, "", DirectorySet.NavigateReference(90128) <> 0) = DirectorySet.NavigateReference(90132), 1, 0) = DirectorySet.NavigateReference(90136) Then
                        DockingPaneList.NavigateReference(attRef, value12)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14758), DirectorySet.NavigateReference(90140) <> 0) = DirectorySet.NavigateReference(90144) And If(EmulatorSite.NavigateReference(value13, "", DirectorySet.NavigateReference(90148) <> 0) = DirectorySet.NavigateReference(90152), 1, 0) = DirectorySet.NavigateReference(90156) Then
                        DockingPaneList.NavigateReference(attRef, value13)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(10601), DirectorySet.NavigateReference(90160) <> 0) = DirectorySet.NavigateReference(90164) And If(EmulatorSite.NavigateReference(value14, "", DirectorySet.NavigateReference(90168) <> 0) = DirectorySet.NavigateReference(90172), 1, 0) = DirectorySet.NavigateReference(90176) And colorIndex = DirectorySet.NavigateReference(90180) Then
                        DockingPaneList.NavigateReference(attRef, value14)
                    End If
                    ' Every attribute reference, matched or not, goes through PartitionLoader with
                    ' db, is added to the collection, and then passes through ActivatorToken and
                    ' LineService. Clearing attRef afterwards drops the last local reference
                    ' before the next definition.
                    PartitionLoader.NavigateReference(attRef, db)
                    Dim attId As ObjectId = EmulatorInfo.NavigateReference(attColl, attRef)
                    ActivatorToken.NavigateReference(attRef)
                    LineService.NavigateReference(attRef)
                    attRef = Nothing
                End If
            Next

            ' As in the other insert routines, the layer is applied to the block reference only
            ' after all its attributes have been added, and only when the layer test on layerName
            ' passes.
            If EmulatorSite.NavigateReference(layerName, "", DirectorySet.NavigateReference(90184) <> 0) <> DirectorySet.NavigateReference(90188) Then
                ConnectionProvider.NavigateReference(blkRef, layerName)
            End If
            ActivatorToken.NavigateReference(blkRef)
            SymbolAttribute.NavigateReference(ToolboxSite.NavigateReference(tr))
            LineService.NavigateReference(blkRef)
            ' spaceRec and blkTbl also go through LineService here. The locals are then set to
            ' Nothing before the commit, and resultId was read at 892, so nothing after the commit
            ' needs these objects.
            LineService.NavigateReference(spaceRec)
            LineService.NavigateReference(blkTbl)
            spaceRec = Nothing
            blkTbl = Nothing
            blkRef = Nothing
            attColl = Nothing

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
            ' LineService is called on tr after the commit and before the Using block disposes it.
            LineService.NavigateReference(tr)
        End Using
        Return resultId
    End Function

    ''' <summary>
    ''' Updates six attribute values of an existing block reference; empty values are skipped.
    ''' </summary>
    Public Sub NavigateReference(ByVal blkRefId As ObjectId, _
                                 Optional ByVal value1 As String = "", _
                                 Optional ByVal value2 As String = "", _
                                 Optional ByVal value3 As String = "", _
                                 Optional ByVal value4 As String = "", _
                                 Optional ByVal value5 As String = "", _
                                 Optional ByVal value6 As String = "")
        ' Six-value update: value1 to value6 go to the marker builder's sixth, seventh, eighth,
        ' tenth, twelfth and thirteenth keys. These are the keys the marker insert routine fills
        ' from value6, value7, value8, value10, value12 and value13. As in that routine, each
        ' value is written only when its empty-string comparison passes. The sixth marker key is
        ' also the cross builder's fourth key, so a cross reference gets value1 there.
        Dim db As Teigha.DatabaseServices.Database

        ' Get the current document and database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Dim blkRef As BlockReference
        Dim attColl As AttributeCollection
        Dim attRef As AttributeReference
        Dim attId As ObjectId
        Using tr
            ' TreeNodeScope takes a fourth Boolean besides the transaction, id and mode, and its
            ' result can be Nothing. The Nothing check covers that case, and the routine then just
            ' commits with no change.
            blkRef = CType(TreeNodeScope.NavigateReference(tr, blkRefId, CType(DirectorySet.NavigateReference(90192), Teigha.DatabaseServices.OpenMode), DirectorySet.NavigateReference(90196) <> 0), BlockReference)
            If blkRef IsNot Nothing Then
                ' Attributes are read and written only when MethodInvoker returns False for the
                ' reference. Otherwise the routine commits without touching it.
                If Not MethodInvoker.NavigateReference(blkRef) Then
                    attColl = ToolbarInfo.NavigateReference(blkRef)
                    For Each attId In attColl
                        attRef = CType(TreeNodeResolver.NavigateReference(tr, attId, CType(DirectorySet.NavigateReference(90200), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                        ' Every attribute of the reference is checked against all six keys. A key
                        ' with a value that fails its test falls through the remaining ElseIf
                        ' tests without any write.
                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14726), DirectorySet.NavigateReference(90204) <> 0) = DirectorySet.NavigateReference(90208) And If(EmulatorSite.NavigateReference(value1, "", DirectorySet.NavigateReference(90212) <> 0) = DirectorySet.NavigateReference(90216), 1, 0) = DirectorySet.NavigateReference(90220) Then
                            DockingPaneList.NavigateReference(attRef, value1)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(16239), DirectorySet.NavigateReference(90224) <> 0) = DirectorySet.NavigateReference(90228) And If(EmulatorSite.NavigateReference(value2, "", DirectorySet.NavigateReference(90232) <> 0) = DirectorySet.NavigateReference(90236), 1, 0) = DirectorySet.NavigateReference(90240) Then
                            DockingPaneList.NavigateReference(attRef, value2)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(16242), DirectorySet.NavigateReference(90244) <> 0) = DirectorySet.NavigateReference(90248) And If(EmulatorSite.NavigateReference(value3, "", DirectorySet.NavigateReference(90252) <> 0) = DirectorySet.NavigateReference(90256), 1, 0) = DirectorySet.NavigateReference(90260) Then
                            DockingPaneList.NavigateReference(attRef, value3)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14717), DirectorySet.NavigateReference(90264) <> 0) = DirectorySet.NavigateReference(90268) And If(EmulatorSite.NavigateReference(value4, "", DirectorySet.NavigateReference(90272) <> 0) = DirectorySet.NavigateReference(90276), 1, 0) = DirectorySet.NavigateReference(90280) Then
                            DockingPaneList.NavigateReference(attRef, value4)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14729), DirectorySet.NavigateReference(90284) <> 0) = DirectorySet.NavigateReference(90288) And If(EmulatorSite.NavigateReference(value5, "", DirectorySet.NavigateReference(90292) <> 0) = DirectorySet.NavigateReference(90296), 1, 0) = DirectorySet.NavigateReference(90300) Then
                            DockingPaneList.NavigateReference(attRef, value5)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14758), DirectorySet.NavigateReference(90304) <> 0) = DirectorySet.NavigateReference(90308) And If(EmulatorSite.NavigateReference(value6, "", DirectorySet.NavigateReference(90312) <> 0) = DirectorySet.NavigateReference(90316), 1, 0) = DirectorySet.NavigateReference(90320) Then
                            DockingPaneList.NavigateReference(attRef, value6)
                        End If
                    Next
                End If
            End If

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
            ' LineService receives tr after the commit and before the Using block disposes it.
            LineService.NavigateReference(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Updates two attribute values of an existing block reference; empty values are skipped.
    ''' </summary>
    Public Sub CloseToolbox(ByVal blkRefId As ObjectId, Optional ByVal value1 As String = "", Optional ByVal value2 As String = "")
        ' Two-value update: value1 and value2 go to the marker builder's fourth and fifth keys.
        ' These are the attributes the group readers convert into containerSet and variableToken,
        ' so a caller can change them without rebuilding the reference. Each value is written only
        ' when it passes the same empty-string comparison used elsewhere.
        Dim db As Teigha.DatabaseServices.Database

        ' Get the current document and database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Dim blkRef As BlockReference
        Dim attColl As AttributeCollection
        Dim attRef As AttributeReference
        Dim attId As ObjectId
        Using tr
            ' The open, the Nothing check and the MethodInvoker guard are the same as in the
            ' six-value update. If either check fails, the routine commits an empty transaction.
            blkRef = CType(TreeNodeScope.NavigateReference(tr, blkRefId, CType(DirectorySet.NavigateReference(90324), Teigha.DatabaseServices.OpenMode), DirectorySet.NavigateReference(90328) <> 0), BlockReference)
            If blkRef IsNot Nothing Then
                If Not MethodInvoker.NavigateReference(blkRef) Then
                    attColl = ToolbarInfo.NavigateReference(blkRef)
                    For Each attId In attColl
                        attRef = CType(TreeNodeResolver.NavigateReference(tr, attId, CType(DirectorySet.NavigateReference(90332), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13919), DirectorySet.NavigateReference(90336) <> 0) = DirectorySet.NavigateReference(90340) And If(EmulatorSite.NavigateReference(value1, "", DirectorySet.NavigateReference(90344) <> 0) = DirectorySet.NavigateReference(90348), 1, 0) = DirectorySet.NavigateReference(90352) Then
                            DockingPaneList.NavigateReference(attRef, value1)
                        ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13924), DirectorySet.NavigateReference(90356) <> 0) = DirectorySet.NavigateReference(90360) And If(EmulatorSite.NavigateReference(value2, "", DirectorySet.NavigateReference(90364) <> 0) = DirectorySet.NavigateReference(90368), 1, 0) = DirectorySet.NavigateReference(90372) Then
                            DockingPaneList.NavigateReference(attRef, value2)
                        End If
                    Next
                End If
            End If

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
            LineService.NavigateReference(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Renumbers the block references whose number lies below the given threshold.
    ''' </summary>
    Public Sub NavigateReference(ByRef items As List(Of ConfigStream), ByVal threshold As Long)
        ' Renumbering: the routine walks items, reopens through the id in h each reference whose j
        ' passes the AddinManager.ee test and whose ee.aah value is below threshold, writes the
        ' DeviceSite(3104) prefix plus that value increased by a constant into the first-key
        ' attribute, and writes the refreshed record back into items. All changes are committed
        ' together at the end.
        Dim db As Teigha.DatabaseServices.Database

        ' Get the current document and database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)
        Dim idx As Long
        Dim item As ConfigStream

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Using tr
            ' The count from PluginProvider is compared with a DirectorySet value before looping.
            ' When they are equal, no record is touched and the empty transaction is still
            ' committed.
            If PluginProvider.NavigateReference(items) <> DirectorySet.NavigateReference(90376) Then
                Dim blkRef As BlockReference
                Dim attColl As AttributeCollection
                Dim attRef As AttributeReference
                Dim attId As ObjectId
                ' The loop bounds and step come from DirectorySet. idx is converted to Integer for
                ' every read through BuilderCollection and every write through QueueManager.
                For idx = DirectorySet.NavigateReference(90380) To PluginProvider.NavigateReference(items) - DirectorySet.NavigateReference(90384) Step DirectorySet.NavigateReference(90424)
                    item = BuilderCollection.NavigateReference(items, CInt(idx))
                    ' The condition uses And, so ee.aah runs on j even when the first test fails.
                    ' Only records passing both tests are reopened. For example, a threshold of 10
                    ' selects a record whose aah value is 4 and leaves one whose value is 12.
                    If AddinManager.ee.NavigateReference(item.j) = DirectorySet.zv(90388) And If(AddinManager.ee.aah(item.j) < threshold, 1, 0) = DirectorySet.NavigateReference(90396) Then
                        ' The record's h is cast to ObjectId, which holds for records from the
                        ' group reader that stores the entity id itself. A reference that cannot
                        ' be opened or that fails the MethodInvoker guard is skipped.
                        blkRef = CType(TreeNodeScope.NavigateReference(tr, CType(item.h, ObjectId), CType(DirectorySet.NavigateReference(90400), Teigha.DatabaseServices.OpenMode), DirectorySet.NavigateReference(90404) <> 0), BlockReference)
                        If blkRef IsNot Nothing Then
                            If Not MethodInvoker.NavigateReference(blkRef) Then
                                attColl = ToolbarInfo.NavigateReference(blkRef)
                                For Each attId In attColl
                                    attRef = CType(TreeNodeResolver.NavigateReference(tr, attId, CType(DirectorySet.NavigateReference(90408), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(90412) <> 0) = DirectorySet.NavigateReference(90416) Then
                                        Dim prefix As String = DeviceSite.NavigateReference(3104)
                                        ' nextNumber is the value ee.aah gives for the old j, plus
                                        ' a DirectorySet constant. For example, an old value of 4
                                        ' and a constant of 1 give 5. That number goes through
                                        ' ContextScope and is joined to the prefix by MenuType.
                                        Dim nextNumber As Integer = AddinManager.ee.aah(item.j) + DirectorySet.NavigateReference(90420)
                                        DockingPaneList.NavigateReference(attRef, MenuType.NavigateReference(prefix, ContextScope.NavigateReference(nextNumber)))
                                        ' j is read back from the attribute instead of being
                                        ' rebuilt from prefix and number, so the record holds
                                        ' exactly the text now stored in the drawing. QueueManager
                                        ' puts the record back at idx.
                                        item.j = SelectionEventArgs.NavigateReference(attRef)
                                        QueueManager.NavigateReference(items, CInt(idx), item)
                                        ' Only the first attribute with the first marker key is
                                        ' renumbered. Exit For stops the scan of that reference's
                                        ' collection.
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
            End If

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Writes a number into the numbering attribute of a block reference.
    ''' </summary>
    Public Sub NavigateReference(ByVal blkRefId As ObjectId, ByVal number As Long)
        ' Number writer: the value of number, formatted by ActivatorHelper, goes into the first
        ' attribute whose key is the marker builder's first key, the same attribute the
        ' renumbering routine rewrites. If the reference cannot be opened, fails the MethodInvoker
        ' guard, or has no such attribute, the routine commits without a change.
        Dim db As Teigha.DatabaseServices.Database

        ' Get the current document and database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        Dim tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
        Using tr
            Dim blkRef As BlockReference = CType(TreeNodeScope.NavigateReference(tr, blkRefId, CType(DirectorySet.NavigateReference(90428), Teigha.DatabaseServices.OpenMode), DirectorySet.NavigateReference(90432) <> 0), BlockReference)
            If blkRef IsNot Nothing Then
                If Not MethodInvoker.NavigateReference(blkRef) Then
                    Dim attColl As AttributeCollection = ToolbarInfo.NavigateReference(blkRef)
                    For Each attId As ObjectId In attColl
                        Dim attRef As AttributeReference
                        attRef = CType(TreeNodeResolver.NavigateReference(tr, attId, CType(DirectorySet.NavigateReference(90436), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(90440) <> 0) = DirectorySet.NavigateReference(90444) Then
                            ' Exit For stops after the first matching attribute, so a reference
                            ' with duplicate keys gets the number only in the first one.
                            DockingPaneList.NavigateReference(attRef, ActivatorHelper.NavigateReference(number))
                            Exit For
                        End If
                    Next
                End If
            End If

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Builds a text from four attribute values of a block reference.
    ''' </summary>
    Public Function NavigateReference(ByVal blkRefId As ObjectId) As String
        ' Text builder: the routine reads four attribute values from one block reference, the
        ' marker builder's eleventh, ninth, tenth and sixth keys, into part1, part3, part4 and
        ' part2, and joins them with the DeviceSite(1142) separator between neighbours. The four
        ' parts start empty, so a missing key leaves an empty slot instead of failing.
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim result As String
        Dim part2 As String = ""
        Dim part4 As String = ""
        Dim tr As Transaction
        Dim part3 As String = ""
        Dim part1 As String = ""

        ' Get the current document and database
        doc = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)

        ' Start a transaction
        tr = AspectSet.NavigateReference(Component.NavigateReference(db))
        Dim ent As Entity
        Dim attColl As AttributeCollection
        Dim blkRef As BlockReference
        Dim attRef As AttributeReference
        Dim attId As ObjectId
        Using tr
            ' The id is opened as a plain Entity through TreeNodeResolver. When it is not a block
            ' reference, no attribute is read and the text is built from empty parts and
            ' separators only.
            ent = CType(TreeNodeResolver.NavigateReference(tr, blkRefId, CType(DirectorySet.NavigateReference(90448), Teigha.DatabaseServices.OpenMode)), Entity)
            If TypeOf ent Is BlockReference Then
                blkRef = CType(ent, BlockReference)
                attColl = ToolbarInfo.NavigateReference(blkRef)
                For Each attId In attColl
                    attRef = CType(TreeNodeResolver.NavigateReference(tr, attId, CType(DirectorySet.NavigateReference(90452), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                    ' The variable names do not follow the order of the tests: part2 gets the
                    ' fourth key tested, and part3 and part4 get the second and third. The order
                    ' of the parts array decides the order in the text.
                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13894), DirectorySet.NavigateReference(90456) <> 0) = DirectorySet.NavigateReference(90460) Then
                        part1 = SelectionEventArgs.NavigateReference(attRef)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14359), DirectorySet.NavigateReference(90464) <> 0) = DirectorySet.NavigateReference(90468) Then
                        part3 = SelectionEventArgs.NavigateReference(attRef)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14717), DirectorySet.NavigateReference(90472) <> 0) = DirectorySet.NavigateReference(90476) Then
                        part4 = SelectionEventArgs.NavigateReference(attRef)
                    ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(14726), DirectorySet.NavigateReference(90480) <> 0) = DirectorySet.NavigateReference(90484) Then
                        part2 = SelectionEventArgs.NavigateReference(attRef)
                    End If
                Next
            End If

            ' Commit the transaction
            ResourceEventArgs.NavigateReference(tr)
        End Using

        ' The array is filled after the transaction has ended, because the parts are plain strings
        ' copied out of the attributes. Seven assignments set the four parts with a separator
        ' between each pair, and the slot indices come from DirectorySet.
        Dim parts As String() = New String(DirectorySet.NavigateReference(90488) - 1) {}
        parts(DirectorySet.NavigateReference(90492)) = part1
        parts(DirectorySet.NavigateReference(90496)) = DeviceSite.NavigateReference(1142)
        parts(DirectorySet.NavigateReference(90500)) = part2
        parts(DirectorySet.NavigateReference(90504)) = DeviceSite.NavigateReference(1142)
        parts(DirectorySet.NavigateReference(90508)) = part3
        parts(DirectorySet.NavigateReference(90512)) = DeviceSite.NavigateReference(1142)
        parts(DirectorySet.NavigateReference(90516)) = part4
        ' DeviceTable turns the filled array into the single string that is returned. With parts
        ' A, B, C and D and a separator s in slots running upward, the slots read A, s, B, s, C,
        ' s, D.
        result = DeviceTable.NavigateReference(parts)
        Return result
    End Function

End Module
