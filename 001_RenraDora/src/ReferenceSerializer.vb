' Builds and edits AutoCAD block definitions and block references whose attribute tags carry the
' program's data, always working on the database of the active document. Each method opens its own
' transaction, works on the block table, layer table, a group or a single reference, and ends with
' DiskInfo.FreeView(t); early returns leave before that call. Definitions are made first: either a
' circle with a column of attribute definitions, or two crossing lines with four attribute
' definitions. References are then inserted by block name and their attribute references filled by
' tag. Readers turn the references of a group back into AssemblyScope entries, and updaters
' rewrite chosen tags on an existing reference.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Module ReferenceSerializer
    ''' <summary>
    ''' Creates the block definition named NodeEventArgs.FreeView(13937) when the block table does
    ''' not have it yet. The definition is a circle plus fourteen attribute definitions stacked in a
    ''' column to its side, and it is the definition the fourteen-text insertion method looks for by
    ''' the same name. When the definition already exists, nothing is added and only the
    ''' transaction's closing step runs. The Boolean result comes from PackageScope.FreeView, with
    ''' separate values for the early exit and the normal end.
    ''' </summary>
    Public Function FreeView(o As Boolean) As Boolean
        Dim RimFunI As ObjectId
        Dim StartRim As Point3d
        Dim ObjStart As Point3d
        ' ThisDrawing, db and ed are taken from the active document at each call, so the method
        ' always acts on whichever drawing is current when it runs.
        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = ConditionContext.FreeView(ThisDrawing)

        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
            ' This guard runs before any table is opened. When
            ' FormDesigner.Insert(ContextSet.uriDisposed) fails, the method returns from inside
            ' the Using. DiskInfo.FreeView(t) is therefore skipped, and so is the RimFunI restore
            ' placed after the Using.
            If Not FormDesigner.Insert(ContextSet.uriDisposed) Then
                Return PackageScope.FreeView(92372) <> 0
            End If

            Dim acBlkTbl As BlockTable

            acBlkTbl = ControlQueue.FreeView(t, StoreCollection.FreeView(db), CType(PackageScope.FreeView(92376), OpenMode))

            ' The whole build happens only when the block table has no entry named
            ' NodeEventArgs.FreeView(13937). If the entry exists, the definition is left exactly
            ' as it is, and later insertions use it unchanged.
            If Not MenuItemHelper.FreeView(acBlkTbl, NodeEventArgs.FreeView(13937)) Then
                ComponentInvoker.FreeView()
                Dim Args As Object()
                Args = New Object(PackageScope.FreeView(92380) - 1) {}
                Args(PackageScope.FreeView(92384)) = PackageScope.FreeView(92388)
                ' FunNum, TxtHei and LayerName are each read by calling PaneStack.FreeView on
                ' ContextDictionary.fp with a fresh argument array. The array's size and its one
                ' filled slot come from PackageScope.FreeView. FunNum becomes the circle radius
                ' and scales the column offset. TxtHei is the attribute height and also the step
                ' between rows.
                Dim FunNum As Double = ServerEditor.FreeView(ContextDictionary.HideDatabase(DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing))))
                Args = New Object(PackageScope.FreeView(92392) - 1) {}
                Args(PackageScope.FreeView(92396)) = PackageScope.FreeView(92400)
                Dim TxtHei As Double = ServerEditor.FreeView(ContextDictionary.HideDatabase(DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing))))
                Args = New Object(PackageScope.FreeView(92404) - 1) {}
                Args(PackageScope.FreeView(92408)) = PackageScope.FreeView(92412)
                Dim LayerName As String = PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing))
                ' SelectionToken.CreateLayer is given every layer name before that name is looked up
                ' in the layer table below. Keep the call ahead of the lookup.
                SelectionToken.CreateLayer(LayerName)

                ' RimFunI keeps what ActivityDesigner.FreeView(db) returns before
                ' DriveInvoker.FreeView(db, ...) is given layer ids. After the transaction ends,
                ' RimFunI is handed back to that same call, so the value in place before the build
                ' can be put back.
                RimFunI = ActivityDesigner.FreeView(db)

                Dim acLyrTbl As LayerTable
                acLyrTbl = ControlQueue.FreeView(t, DiskSerializer.FreeView(db), CType(PackageScope.FreeView(92416), OpenMode))
                ' Passes the id of LayerName to DriveInvoker.FreeView with db. This is the same
                ' call that later restores RimFunI, so from here on the build runs with this layer
                ' id in place of the saved one.
                DriveInvoker.FreeView(db, PluginManager.FreeView(acLyrTbl, LayerName))

                Dim acLyrTblRec As LayerTableRecord
                acLyrTblRec = ControlQueue.FreeView(t, PluginManager.FreeView(acLyrTbl, LayerName), CType(PackageScope.FreeView(92420), OpenMode))
                ' Gives the LayerName record a color made by DriveQueue.FreeView from a
                ' ColorMethod and a Short color index, both taken from PackageScope.FreeView.
                MenuManager.FreeView(acLyrTblRec, DriveQueue.FreeView(CType(PackageScope.FreeView(92424), Autodesk.AutoCAD.Colors.ColorMethod), CShort(PackageScope.FreeView(92428))))

                Dim acBlkTblRec As BlockTableRecord
                ' The new record is named before ClientContext.FreeView(acBlkTbl) runs and before
                ' ComponentScope.FreeView adds it to the table. Only then does
                ' DialogHelper.FreeView register it with t. The name must be set first because
                ' every later lookup searches the table by that name.
                acBlkTblRec = ToolboxProvider.FreeView()
                DomainResolver.FreeView(acBlkTblRec, NodeEventArgs.FreeView(13937))
                ClientContext.FreeView(acBlkTbl)

                Dim CirId As ObjectId
                CirId = ComponentScope.FreeView(acBlkTbl, acBlkTblRec)

                DialogHelper.FreeView(t, acBlkTblRec, PackageScope.FreeView(92432) <> 0)


                'SW
                Dim ObtId As ObjectId
                ' acBlkTblRecOrigin is opened through FunctionScope.FreeView from the id that
                ' BookmarkResolver.FreeView(db) gives. No transaction is passed to this call,
                ' unlike the calls made through ControlQueue.FreeView.
                ObtId = BookmarkResolver.FreeView(db)
                Dim acBlkTblRecOrigin As BlockTableRecord
                acBlkTblRecOrigin = FunctionScope.FreeView(ObtId, CType(PackageScope.FreeView(92436), OpenMode))
                Try
                    ' Looks the new record up again by name. If the lookup throws, the empty Catch
                    ' leaves acBlkTblRec pointing at the record built above, so the circle and the
                    ' attribute definitions still go into that record.
                    ObtId = PluginManager.FreeView(acBlkTbl, NodeEventArgs.FreeView(13937))
                    acBlkTblRec = FunctionScope.FreeView(ObtId, CType(PackageScope.FreeView(92440), OpenMode))
                Catch ex As Exception
                End Try

                ' StartRim is set from three PackageScope.aaa doubles. It becomes the circle
                ' centre inside the definition, and the attribute column is measured from it.
                FunctionDesigner.FreeView(StartRim, PackageScope.aaa(92444), PackageScope.aaa(92452), PackageScope.aaa(92460))
                Args = New Object(PackageScope.FreeView(92468) - 1) {}
                Args(PackageScope.FreeView(92472)) = PackageScope.FreeView(92476)
                ' One more name is fetched through PaneStack.FreeView and passed to
                ' SelectionToken.CreateLayer without being kept. This name is not looked up in the
                ' layer table here.
                SelectionToken.CreateLayer(DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing)))

                'Circle
                Dim acCirc As Circle

                ' AssistantService.FreeView runs on the new circle before any property is set, as
                ' it does for every attribute definition below. The centre (StartRim), radius
                ' (FunNum), layer and color are then set in that order. The layer name is fetched
                ' the same way as LayerName.
                acCirc = OptionsStream.FreeView()
                AssistantService.FreeView(acCirc)
                EmulatorQueue.FreeView(acCirc, StartRim)
                ServerOptions.FreeView(acCirc, FunNum)
                Args = New Object(PackageScope.FreeView(92480) - 1) {}
                Args(PackageScope.FreeView(92484)) = PackageScope.FreeView(92488)
                ConditionDesigner.FreeView(acCirc, DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing)))
                ToolbarProvider.FreeView(acCirc, PackageScope.FreeView(92492))

                ' SymbolStream.FreeView appends the circle to acBlkTblRec, and CirId is replaced
                ' by the id it returns. The record id that CirId held before is not used again.
                CirId = SymbolStream.FreeView(acBlkTblRec, acCirc)

                DialogHelper.FreeView(t, acCirc, PackageScope.FreeView(92496) <> 0)

                Args = New Object(PackageScope.FreeView(92500) - 1) {}
                Args(PackageScope.FreeView(92504)) = PackageScope.FreeView(92508)
                ' ColorIdx passes through ReferenceInvoker.FreeView and then CShort, so the
                ' fetched value must fit in a Short. Of the attribute definitions, only the first
                ' one is given this color.
                Dim ColorIdx As Short = CShort(ReferenceInvoker.FreeView(IconConverter.FreeView(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing))))
                Args = New Object(PackageScope.FreeView(92512) - 1) {}
                Args(PackageScope.FreeView(92516)) = PackageScope.FreeView(92520)
                Dim AttLayerName As String = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing))
                ' AttLayerName follows the same order as LayerName: it goes to
                ' SelectionToken.CreateLayer first, and only then is it looked up in acLyrTbl.
                ' Note that acLyrTbl was opened before this name was passed to CreateLayer.
                SelectionToken.CreateLayer(AttLayerName)

                'SW
                acLyrTblRec = ControlQueue.FreeView(t, PluginManager.FreeView(acLyrTbl, AttLayerName), CType(PackageScope.FreeView(92524), OpenMode))
                ' After the AttLayerName record is colored, DriveInvoker.FreeView is given its id,
                ' replacing LayerName's id. All the attribute definitions that follow are
                ' therefore built while AttLayerName's id is in place.
                MenuManager.FreeView(acLyrTblRec, DriveQueue.FreeView(CType(PackageScope.FreeView(92528), Autodesk.AutoCAD.Colors.ColorMethod), CShort(PackageScope.FreeView(92532))))
                DriveInvoker.FreeView(db, PluginManager.FreeView(acLyrTbl, AttLayerName))

                Dim Pos As Double()
                Pos = New Double(PackageScope.FreeView(92536) - 1) {}
                ' Pos holds the running position of the attribute column. One slot takes
                ' StartRim's GroupStream.FreeView coordinate plus FunNum times a PackageScope.aaa
                ' factor; the other two take its PartitionType.FreeView and
                ' FunctionManager.FreeView coordinates. For example, with a factor k and FunNum 5,
                ' the column starts 5k from the centre, so a larger circle pushes the text further
                ' out.
                Pos(PackageScope.FreeView(92540)) = GroupStream.FreeView(StartRim) + PackageScope.aaa(92544) * FunNum
                Pos(PackageScope.FreeView(92552)) = PartitionType.FreeView(StartRim)
                Pos(PackageScope.FreeView(92556)) = FunctionManager.FreeView(StartRim)

                'Object
                FunctionDesigner.FreeView(ObjStart, PackageScope.aaa(92560), PackageScope.aaa(92568), PackageScope.aaa(92576))
                Dim acBlkRef As BlockReference

                acBlkRef = DiskSet.FreeView(ObjStart, TextFileToken.FreeView(acBlkTblRec))
                ' The first attribute definition is tagged NodeEventArgs.FreeView(18583) and is
                ' the only one given ColorIdx. The group readers load this tag into au, and the
                ' renumbering methods rewrite it.
                Dim acAttfT As AttributeDefinition = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                ToolbarProvider.FreeView(acAttfT, ColorIdx)
                PackageOptions.FreeView(acAttfT, TxtHei)
                ' ObjStart is rebuilt from Pos just before each definition is positioned. Each
                ' definition therefore sits at the current Pos, not at the fixed point ObjStart
                ' received earlier.
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92584)), Pos(PackageScope.FreeView(92588)), Pos(PackageScope.FreeView(92592)))
                ControlStream.FreeView(acAttfT, ObjStart)
                ' The fourteen tags used here are, in order, the tags the fourteen-text insertion
                ' method fills from text1 to text14. A tag changed here must also be changed
                ' there, in the group readers and in the updaters.
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(18583))

                Dim ObjtidAtt As ObjectId = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92596) <> 0)

                'SW
                Pos(PackageScope.FreeView(92600)) = Pos(PackageScope.FreeView(92604)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                ' From the second definition onward, MemoryQueue.FreeView applies a flag from
                ' PackageScope.FreeView to each definition. The first definition never receives
                ' this call.
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92608) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92612)), Pos(PackageScope.FreeView(92616)), Pos(PackageScope.FreeView(92620)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(14190))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92624) <> 0)

                Pos(PackageScope.FreeView(92628)) = Pos(PackageScope.FreeView(92632)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92636) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92640)), Pos(PackageScope.FreeView(92644)), Pos(PackageScope.FreeView(92648)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(14193))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92652) <> 0)

                Pos(PackageScope.FreeView(92656)) = Pos(PackageScope.FreeView(92660)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92664) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92668)), Pos(PackageScope.FreeView(92672)), Pos(PackageScope.FreeView(92676)))
                ControlStream.FreeView(acAttfT, ObjStart)
                ' The definitions tagged NodeEventArgs.FreeView(18611) and (18616) hold the texts
                ' the group readers parse into idList and logHeader. The two-text updater rewrites
                ' these same two tags.
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(18611))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92680) <> 0)

                Pos(PackageScope.FreeView(92684)) = Pos(PackageScope.FreeView(92688)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92692) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92696)), Pos(PackageScope.FreeView(92700)), Pos(PackageScope.FreeView(92704)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(18616))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92708) <> 0)

                Pos(PackageScope.FreeView(92712)) = Pos(PackageScope.FreeView(92716)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92720) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92724)), Pos(PackageScope.FreeView(92728)), Pos(PackageScope.FreeView(92732)))
                ControlStream.FreeView(acAttfT, ObjStart)
                ' NodeEventArgs.FreeView(19397) appears in every definition this module builds.
                ' All three insertion methods write it, the six-text updater fills it from text1,
                ' and the single-string reader reads it.
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(19397))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92736) <> 0)

                Pos(PackageScope.FreeView(92740)) = Pos(PackageScope.FreeView(92744)) - TxtHei


                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92748) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92752)), Pos(PackageScope.FreeView(92756)), Pos(PackageScope.FreeView(92760)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(20903))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92764) <> 0)

                Pos(PackageScope.FreeView(92768)) = Pos(PackageScope.FreeView(92772)) - TxtHei


                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92776) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92780)), Pos(PackageScope.FreeView(92784)), Pos(PackageScope.FreeView(92788)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(20906))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92792) <> 0)

                Pos(PackageScope.FreeView(92796)) = Pos(PackageScope.FreeView(92800)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92804) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92808)), Pos(PackageScope.FreeView(92812)), Pos(PackageScope.FreeView(92816)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(19030))
                ' Only this definition is given the default text NodeEventArgs.FreeView(10590). On
                ' insertion, its tag (19030) is always rewritten with either (223) or (10590),
                ' depending on IconSet.abh(text1), and a non-empty text9 then replaces that
                ' choice.
                DialogType.FreeView(acAttfT, NodeEventArgs.FreeView(10590))
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92820) <> 0)

                Pos(PackageScope.FreeView(92824)) = Pos(PackageScope.FreeView(92828)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92832) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92836)), Pos(PackageScope.FreeView(92840)), Pos(PackageScope.FreeView(92844)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(19388))
                ' The remaining definitions from here on are each given an explicit empty default
                ' text through DialogType.FreeView.
                DialogType.FreeView(acAttfT, "")
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92848) <> 0)

                Pos(PackageScope.FreeView(92852)) = Pos(PackageScope.FreeView(92856)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92860) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92864)), Pos(PackageScope.FreeView(92868)), Pos(PackageScope.FreeView(92872)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(18586))
                DialogType.FreeView(acAttfT, "")
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92876) <> 0)

                Pos(PackageScope.FreeView(92880)) = Pos(PackageScope.FreeView(92884)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92888) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92892)), Pos(PackageScope.FreeView(92896)), Pos(PackageScope.FreeView(92900)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(19400))
                DialogType.FreeView(acAttfT, "")
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92904) <> 0)

                Pos(PackageScope.FreeView(92908)) = Pos(PackageScope.FreeView(92912)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92916) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92920)), Pos(PackageScope.FreeView(92924)), Pos(PackageScope.FreeView(92928)))
                ControlStream.FreeView(acAttfT, ObjStart)
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(19429))
                DialogType.FreeView(acAttfT, "")
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92932) <> 0)

                Pos(PackageScope.FreeView(92936)) = Pos(PackageScope.FreeView(92940)) - TxtHei

                acAttfT = AspectService.FreeView()
                AssistantService.FreeView(acAttfT)
                PackageOptions.FreeView(acAttfT, TxtHei)
                MemoryQueue.FreeView(acAttfT, PackageScope.FreeView(92944) <> 0)
                FunctionDesigner.FreeView(ObjStart, Pos(PackageScope.FreeView(92948)), Pos(PackageScope.FreeView(92952)), Pos(PackageScope.FreeView(92956)))
                ControlStream.FreeView(acAttfT, ObjStart)
                ' The last tag, NodeEventArgs.FreeView(15293), is read back into aw. On insertion
                ' it is written only when colorIndex equals a PackageScope value as well.
                BuilderService.FreeView(acAttfT, NodeEventArgs.FreeView(15293))
                DialogType.FreeView(acAttfT, "")
                ObjtidAtt = SymbolStream.FreeView(acBlkTblRec, acAttfT)
                DialogHelper.FreeView(t, acAttfT, PackageScope.FreeView(92960) <> 0)
            End If

            'SW
            DiskInfo.FreeView(t)
        End Using
        ' RimFunI is restored only when PluginHelper.FreeView(RimFunI, BookmarkService.FreeView())
        ' holds. When the definition already existed, RimFunI was never assigned, and this test
        ' receives its default ObjectId.
        If PluginHelper.FreeView(RimFunI, BookmarkService.FreeView()) Then
            DriveInvoker.FreeView(db, RimFunI)
        End If
        Return PackageScope.FreeView(92964) <> 0

    End Function

    ''' <summary>
    ''' Inserts a reference to the definition named blockName at the point (uriDisposed, uriLength,
    ''' userDataCache) taken from view, and applies colorIndex and a uniform scale. It fills the
    ''' attributes tagged NodeEventArgs.FreeView(168), (171) and (19397) from text1 to text3.
    ''' layerName and colorIndex go to each attribute that gets a text, and layerName also goes to
    ''' the reference itself. The id of the new reference is returned.
    ''' </summary>
    Public Function FreeView(blockName As String, view As AssemblyScope, layerName As String, Optional colorIndex As Integer = 0, Optional text1 As String = "", Optional text2 As String = "", Optional text3 As String = "", Optional scale As Double = 1) As ObjectId
        Dim Objtid As ObjectId = Nothing
        Dim sPos As Point3d
        Dim blkScale As Scale3d
        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
            Dim acBlkTbl As BlockTable = ControlQueue.FreeView(t, StoreCollection.FreeView(db), CType(PackageScope.FreeView(93504), OpenMode))
            ' acBlkTblRecOrigin comes from BookmarkResolver.FreeView(db). It is the record the new
            ' reference is appended to, separate from the definition being referenced.
            Dim acBlkTblRecOrigin As BlockTableRecord = ControlQueue.FreeView(t, BookmarkResolver.FreeView(db), CType(PackageScope.FreeView(93508), OpenMode))
            Dim attrs As AttributeCollection
            Dim acBlkRef As BlockReference
            Dim acBlkTblRec As BlockTableRecord = Nothing

            ' The search does not report a miss. If no name matches, acBlkTblRec is Nothing
            ' and the insert fails before a reference is added. blockName must name an existing definition.
            For Each ObtId As ObjectId In acBlkTbl
                ' Table records are opened one by one and compared with blockName through
                ' BitmapResolver.FreeView, using a flag from PackageScope. The loop stops at the
                ' first match, and a record that does not match is dropped before the next one is
                ' read.
                acBlkTblRec = ControlQueue.FreeView(t, ObtId, CType(PackageScope.FreeView(93512), OpenMode))

                If BitmapResolver.FreeView(LineLayout.FreeView(acBlkTblRec), blockName, PackageScope.FreeView(93516) <> 0) = PackageScope.FreeView(93520) Then
                    Exit For
                End If
                acBlkTblRec = Nothing
            Next

            ' The insertion point is read field by field from view. This uses the same fields,
            ' uriDisposed and uriLength, that the group readers fill from a reference's position.
            FunctionDesigner.FreeView(sPos, view.uriDisposed, view.uriLength, view.userDataCache)
            acBlkRef = DiskSet.FreeView(sPos, TextFileToken.FreeView(acBlkTblRec))
            ToolbarProvider.FreeView(acBlkRef, colorIndex)
            ' The same scale value goes to all three axes of blkScale, so the reference is always
            ' scaled uniformly; the default of 1 keeps the definition's size.
            SymbolProvider.FreeView(blkScale, scale, scale, scale)
            DialogList.FreeView(acBlkRef, blkScale)

            ' The reference is appended and registered with t before its attributes are built.
            ' Both the AttributeCollection and MenuItemFactory.FreeView(acBlkRef), used for each
            ' attribute, are read only after this point. Objtid is also taken from the reference
            ' once it has been appended.
            Dim objtidring As ObjectId = SymbolStream.FreeView(acBlkTblRecOrigin, acBlkRef)
            DialogHelper.FreeView(t, acBlkRef, PackageScope.FreeView(93524) <> 0)

            attrs = SelectionScope.FreeView(acBlkRef)
            Objtid = TextFileToken.FreeView(acBlkRef)

            ' Walks every entity in the definition. Only AttributeDefinition entries produce an
            ' AttributeReference, so the lines or circles of the definition are left out of the
            ' reference's attributes.
            For Each attrid As ObjectId In acBlkTblRec
                Dim acEnt As Entity = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(93528), OpenMode))

                If TypeOf acEnt Is AttributeDefinition Then
                    Dim acAttr As AttributeDefinition = acEnt
                    Dim acAttfT As AttributeReference = Selection.FreeView()
                    PartitionManager.FreeView(acAttfT, acAttr, MenuItemFactory.FreeView(acBlkRef))
                    ' For each attribute, only the first tag branch that matches runs. An
                    ' attribute whose tag matches none of the three is still appended, but it
                    ' keeps what PartitionManager.FreeView gave it and receives no text, layer or
                    ' color here.
                    If BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(168), PackageScope.FreeView(93532) <> 0) = PackageScope.FreeView(93536) Then
                        DialogType.FreeView(acAttfT, text1)
                        ' layerName is applied only when the BitmapResolver test against the empty
                        ' string passes. When the test fails, the attribute keeps the layer it was
                        ' built with.
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93540) <> 0) <> PackageScope.FreeView(93544) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(171), PackageScope.FreeView(93548) <> 0) = PackageScope.FreeView(93552) Then
                        DialogType.FreeView(acAttfT, text2)
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93556) <> 0) <> PackageScope.FreeView(93560) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(19397), PackageScope.FreeView(93564) <> 0) = PackageScope.FreeView(93568) Then
                        DialogType.FreeView(acAttfT, text3)
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93572) <> 0) <> PackageScope.FreeView(93576) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    End If
                    ' The steps for each attribute run in a fixed order. DatabaseSettings.FreeView
                    ' is called with db, WindowLayout.FreeView adds the attribute to attrs, and
                    ' then ContextQueue.FreeView and ContextDesigner.FreeView run on it.
                    DatabaseSettings.FreeView(acAttfT, db)
                    Dim attid As ObjectId = WindowLayout.FreeView(attrs, acAttfT)
                    ContextQueue.FreeView(acAttfT)
                    ContextDesigner.FreeView(acAttfT)
                End If
            Next

            ' The reference itself receives layerName last, after all of its attributes, using the
            ' same empty-string test.
            If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93580) <> 0) <> PackageScope.FreeView(93584) Then
                ConditionDesigner.FreeView(acBlkRef, layerName)
            End If

            ' ContextQueue.FreeView on the reference and StreamDictionary.FreeView on
            ' ConnectionEditor.FreeView(t) run while the transaction is still open, before
            ' DiskInfo.FreeView(t).
            ContextQueue.FreeView(acBlkRef)
            StreamDictionary.FreeView(ConnectionEditor.FreeView(t))
            ContextDesigner.FreeView(acBlkRef)

            DiskInfo.FreeView(t)
        End Using

        Return Objtid
    End Function

    ''' <summary>
    ''' Follows the same steps as the three-text overload, for definitions built by the
    ''' crossing-line method. Four tags are filled: NodeEventArgs.FreeView(21344), (19397), (21349)
    ''' and (20903) take text1, text4, text2 and text3. Here scale is an Integer and is widened into
    ''' blkScale.
    ''' </summary>
    Public Function FreeView(blockName As String, view As AssemblyScope, layerName As String, Optional colorIndex As Integer = 0, Optional text1 As String = "", Optional text2 As String = "", Optional text3 As String = "", Optional text4 As String = "", Optional scale As Integer = 1) As ObjectId
        Dim Objtid As ObjectId = Nothing
        Dim sPos As Point3d
        Dim blkScale As Scale3d
        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
            Dim acBlkTbl As BlockTable = ControlQueue.FreeView(t, StoreCollection.FreeView(db), CType(PackageScope.FreeView(93588), OpenMode))
            Dim acBlkTblRecOrigin As BlockTableRecord = ControlQueue.FreeView(t, BookmarkResolver.FreeView(db), CType(PackageScope.FreeView(93592), OpenMode))
            Dim attrs As AttributeCollection
            Dim acBlkRef As BlockReference
            Dim acBlkTblRec As BlockTableRecord = Nothing

            For Each ObtId As ObjectId In acBlkTbl
                acBlkTblRec = ControlQueue.FreeView(t, ObtId, CType(PackageScope.FreeView(93596), OpenMode))

                If BitmapResolver.FreeView(LineLayout.FreeView(acBlkTblRec), blockName, PackageScope.FreeView(93600) <> 0) = PackageScope.FreeView(93604) Then
                    Exit For
                End If
                acBlkTblRec = Nothing
            Next

            FunctionDesigner.FreeView(sPos, view.uriDisposed, view.uriLength, view.userDataCache)
            acBlkRef = DiskSet.FreeView(sPos, TextFileToken.FreeView(acBlkTblRec))
            ToolbarProvider.FreeView(acBlkRef, colorIndex)
            SymbolProvider.FreeView(blkScale, scale, scale, scale)
            DialogList.FreeView(acBlkRef, blkScale)

            Dim objtidring As ObjectId = SymbolStream.FreeView(acBlkTblRecOrigin, acBlkRef)
            DialogHelper.FreeView(t, acBlkRef, PackageScope.FreeView(93608) <> 0)

            attrs = SelectionScope.FreeView(acBlkRef)
            Objtid = TextFileToken.FreeView(acBlkRef)

            For Each attrid As ObjectId In acBlkTblRec
                Dim acEnt As Entity = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(93612), OpenMode))

                If TypeOf acEnt Is AttributeDefinition Then
                    Dim acAttr As AttributeDefinition = acEnt
                    Dim acAttfT As AttributeReference = Selection.FreeView()
                    PartitionManager.FreeView(acAttfT, acAttr, MenuItemFactory.FreeView(acBlkRef))
                    ' The branch order does not follow the parameter order. The second branch, tag
                    ' (19397), takes text4, and texts 2 and 3 go to the branches after it.
                    If BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(21344), PackageScope.FreeView(93616) <> 0) = PackageScope.FreeView(93620) Then
                        DialogType.FreeView(acAttfT, text1)
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93624) <> 0) <> PackageScope.FreeView(93628) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(19397), PackageScope.FreeView(93632) <> 0) = PackageScope.FreeView(93636) Then
                        DialogType.FreeView(acAttfT, text4)
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93640) <> 0) <> PackageScope.FreeView(93644) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(21349), PackageScope.FreeView(93648) <> 0) = PackageScope.FreeView(93652) Then
                        DialogType.FreeView(acAttfT, text2)
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93656) <> 0) <> PackageScope.FreeView(93660) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(20903), PackageScope.FreeView(93664) <> 0) = PackageScope.FreeView(93668) Then
                        DialogType.FreeView(acAttfT, text3)
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93672) <> 0) <> PackageScope.FreeView(93676) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    End If
                    DatabaseSettings.FreeView(acAttfT, db)
                    Dim attid As ObjectId = WindowLayout.FreeView(attrs, acAttfT)
                    ContextQueue.FreeView(acAttfT)
                    ContextDesigner.FreeView(acAttfT)
                End If
            Next

            ' As in the three-text overload, the reference takes layerName only after all of its
            ' attributes have been appended.
            If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(93680) <> 0) <> PackageScope.FreeView(93684) Then
                ConditionDesigner.FreeView(acBlkRef, layerName)
            End If

            ContextQueue.FreeView(acBlkRef)
            StreamDictionary.FreeView(ConnectionEditor.FreeView(t))
            ContextDesigner.FreeView(acBlkRef)

            DiskInfo.FreeView(t)
        End Using

        Return Objtid
    End Function

    ''' <summary>
    ''' When doCreate is set and blockName is not yet in the block table, creates a definition of
    ''' two lines crossing at sPos, drawn on layer ksname. Around the crossing it places four
    ''' attribute definitions tagged (21344), (21349), (20903) and (19397), which are the tags the
    ''' four-text insertion fills. Before any drawing work, it checks
    ''' ContextDictionary.fe.FreeView() and ComponentInvoker.FreeView(), and it may ask the user and
    ''' show a ConnectionType form. result is reassigned from PackageScope at each stage, so its
    ''' value tells how far the method got.
    ''' </summary>
    Public Function DetachTreeNode(blockName As String, doCreate As Boolean) As Boolean
        Dim RimFunI As ObjectId
        Dim TxtPos As Point3d
        Dim SecPos As Point3d
        Dim FirPos As Point3d
        Dim sPos As Point3d
        Dim ObjStart As Point3d
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim ThisDrawing As Document
        Dim WFac As Double
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim FunNumTxtHei As Double
        Dim answer As Integer
        ' result starts with the value returned when ContextDictionary.fe.FreeView() fails. It is
        ' overwritten once that check passes and again once ComponentInvoker.FreeView() passes.
        Dim result As Boolean = PackageScope.FreeView(93688) <> 0

        ' When ContextDictionary.fe.FreeView() fails, only WindowInfo is shown. result keeps its
        ' first value, and no drawing is touched.
        If Not ContextDictionary.fe.FreeView() Then
            WindowInfo.FreeView(ContextDictionary.fe.aan())
        Else
            result = PackageScope.FreeView(93692) <> 0
            ' The prompt appears only when ComponentInvoker.FreeView(), taken as 1 or 0, equals a
            ' PackageScope value and doCreate is true; both sides of And are evaluated. Any answer
            ' other than the expected one returns before a transaction opens. Otherwise, a new
            ' ConnectionType form is passed to WindowInfo.FreeView.
            If If(ComponentInvoker.FreeView(), 1, 0) = PackageScope.FreeView(93696) And doCreate Then
                answer = CInt(ConfigService.FreeView(DomainSettings.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(NodeEventArgs.FreeView(14986), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(15031))), NodeEventArgs.FreeView(21356), CType(PackageScope.FreeView(93700), System.Windows.Forms.MessageBoxButtons), CType(PackageScope.FreeView(93704), System.Windows.Forms.MessageBoxIcon)))
                If answer <> PackageScope.FreeView(93708) Then
                    Return result
                End If
                Dim frm As New ConnectionType()
                WindowInfo.FreeView(frm)
            End If
            ' ComponentInvoker.FreeView() is checked again after the prompt branch. If it still
            ' fails, no transaction is opened, and result keeps the value set after the first
            ' check.
            If Not ComponentInvoker.FreeView() Then
                Return result
            End If
            result = PackageScope.FreeView(93712) <> 0

            ThisDrawing = DriveStream.FreeView(AssistantEventArgs.FreeView())
            db = ImageInvoker.FreeView(ThisDrawing)
            ed = ConditionContext.FreeView(ThisDrawing)

            Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
                Dim acBlkTbl As BlockTable

                acBlkTbl = ControlQueue.FreeView(t, StoreCollection.FreeView(db), CType(PackageScope.FreeView(93716), OpenMode))

                ' An existing blockName returns at once from inside the Using. This skips
                ' DiskInfo.FreeView(t) and the RimFunI restore. When doCreate is false and no such
                ' block exists, the transaction runs but nothing is added.
                If MenuItemHelper.FreeView(acBlkTbl, blockName) Then
                    Return PackageScope.FreeView(93720) <> 0
                End If

                If doCreate Then
                    Dim Args As Object() = New Object(PackageScope.FreeView(93724) - 1) {}
                    Args(PackageScope.FreeView(93728)) = PackageScope.FreeView(93732)
                    ' ksname is read the same way as the layer names in the circle builder. It is
                    ' the layer both lines are put on, and its id is given to
                    ' DriveInvoker.FreeView during the build.
                    Dim ksname As String = PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, Args, Nothing))
                    SelectionToken.CreateLayer(ksname)

                    ' RimFunI saves ActivityDesigner.FreeView(db) before ksname's id is given to
                    ' DriveInvoker.FreeView. It is restored after the Using whenever doCreate is
                    ' set.
                    RimFunI = ActivityDesigner.FreeView(db)

                    Dim acLyrTbl As LayerTable
                    acLyrTbl = ControlQueue.FreeView(t, DiskSerializer.FreeView(db), CType(PackageScope.FreeView(93736), OpenMode))

                    ' ksname is looked up here only after SelectionToken.CreateLayer has been given
                    ' it.
                    DriveInvoker.FreeView(db, PluginManager.FreeView(acLyrTbl, ksname))


                    Dim acBlkTblRec As BlockTableRecord
                    acBlkTblRec = ToolboxProvider.FreeView()
                    DomainResolver.FreeView(acBlkTblRec, blockName)
                    ClientContext.FreeView(acBlkTbl)

                    Dim CirId As ObjectId
                    CirId = ComponentScope.FreeView(acBlkTbl, acBlkTblRec)
                    DialogHelper.FreeView(t, acBlkTblRec, PackageScope.FreeView(93740) <> 0)


                    'SW
                    Dim ObtId As ObjectId
                    ' After being added to the table, the new record is opened again by blockName
                    ' through FunctionScope.FreeView, so the lines and attribute definitions go
                    ' into the record now stored under that name.
                    ObtId = BookmarkResolver.FreeView(db)
                    Dim acBlkTblRecOrigin As BlockTableRecord
                    acBlkTblRecOrigin = FunctionScope.FreeView(ObtId, CType(PackageScope.FreeView(93744), OpenMode))

                    ObtId = PluginManager.FreeView(acBlkTbl, blockName)

                    acBlkTblRec = FunctionScope.FreeView(ObtId, CType(PackageScope.FreeView(93748), OpenMode))

                    FunctionDesigner.FreeView(sPos, PackageScope.aaa(93752), PackageScope.aaa(93760), PackageScope.aaa(93768))


                    ' FirPos and SecPos take sPos's GroupStream.FreeView coordinate minus one
                    ' offset and plus another, and leave the other two coordinates as in sPos. The
                    ' second pair does the same on the PartitionType.FreeView coordinate, so the
                    ' two lines cross at sPos. For example, with sPos at the origin and offsets a
                    ' and b, the first line runs from (-a,0,0) to (b,0,0).
                    FunctionDesigner.FreeView(FirPos, GroupStream.FreeView(sPos) - PackageScope.aaa(93776), PartitionType.FreeView(sPos), FunctionManager.FreeView(sPos))
                    FunctionDesigner.FreeView(SecPos, GroupStream.FreeView(sPos) + PackageScope.aaa(93784), PartitionType.FreeView(sPos), FunctionManager.FreeView(sPos))

                    Dim OriLine1 As Autodesk.AutoCAD.DatabaseServices.Line = PluginStream.FreeView(FirPos, SecPos)
                    Dim OriL1Id As ObjectId = SymbolStream.FreeView(acBlkTblRec, OriLine1)
                    DialogHelper.FreeView(t, OriLine1, PackageScope.FreeView(93792) <> 0)
                    ' Each line is given ksname only after it has been appended to the record and
                    ' registered with t.
                    ConditionDesigner.FreeView(OriLine1, ksname)

                    FunctionDesigner.FreeView(FirPos, GroupStream.FreeView(sPos), PartitionType.FreeView(sPos) - PackageScope.aaa(93796), FunctionManager.FreeView(sPos))
                    FunctionDesigner.FreeView(SecPos, GroupStream.FreeView(sPos), PartitionType.FreeView(sPos) + PackageScope.aaa(93804), FunctionManager.FreeView(sPos))
                    Dim OriLine2 As Autodesk.AutoCAD.DatabaseServices.Line = PluginStream.FreeView(FirPos, SecPos)
                    Dim OriL2Id As ObjectId = SymbolStream.FreeView(acBlkTblRec, OriLine2)
                    DialogHelper.FreeView(t, OriLine2, PackageScope.FreeView(93812) <> 0)
                    ConditionDesigner.FreeView(OriLine2, ksname)


                    ' FunNumTxtHei is one fixed PackageScope.aaa height shared by all four
                    ' attribute definitions, unlike the circle builder, which takes its height
                    ' from TxtHei.
                    FunNumTxtHei = PackageScope.aaa(93816)

                    FunctionDesigner.FreeView(ObjStart, PackageScope.aaa(93824), PackageScope.aaa(93832), PackageScope.aaa(93840))
                    Dim FunNumTxt As BlockReference = DiskSet.FreeView(ObjStart, TextFileToken.FreeView(acBlkTblRec))
                    Dim acat1 As AttributeDefinition = AspectService.FreeView()
                    AssistantService.FreeView(acat1)
                    PackageOptions.FreeView(acat1, FunNumTxtHei)
                    ControlStream.FreeView(acat1, sPos)
                    BuilderService.FreeView(acat1, NodeEventArgs.FreeView(21344))

                    ' WFac is a PackageScope.aaa factor multiplied by ToolboxSite.FreeView of
                    ' another constant. It is computed again with other constants for the second
                    ' definition.
                    WFac = PackageScope.aaa(93848) * ToolboxSite.FreeView(PackageScope.aaa(93856))

                    ' The four definitions are placed in the four quadrants around sPos. Relative
                    ' to sPos, they sit at plus/minus, plus/plus, minus/minus and minus/plus on
                    ' the GroupStream.FreeView and PartitionType.FreeView coordinates, and each
                    ' offset is its own PackageScope.aaa value.
                    FunctionDesigner.FreeView(TxtPos, GroupStream.FreeView(sPos) + PackageScope.aaa(93864), PartitionType.FreeView(sPos) - PackageScope.aaa(93872), FunctionManager.FreeView(sPos))
                    ' The vertical and horizontal text modes are set before
                    ' BookmarkFactory.FreeView and the second ControlStream.FreeView call take
                    ' TxtPos. The earlier ControlStream.FreeView call with sPos comes before the
                    ' modes are set.
                    ActivityEventArgs.FreeView(acat1, CType(PackageScope.FreeView(93880), TextVerticalMode))
                    PathOptions.FreeView(acat1, CType(PackageScope.FreeView(93884), TextHorizontalMode))
                    BookmarkFactory.FreeView(acat1, TxtPos)
                    ' Only the first two definitions get a rotation. The third and fourth keep
                    ' their defaults.
                    DockingPaneSerializer.FreeView(acat1, WFac)
                    ControlStream.FreeView(acat1, TxtPos)
                    PageDesigner.FreeView(acat1, PackageScope.aaa(93888))

                    Dim TxtIdHandle As ObjectId
                    TxtIdHandle = SymbolStream.FreeView(acBlkTblRec, acat1)

                    DialogHelper.FreeView(t, acat1, PackageScope.FreeView(93896) <> 0)

                    acat1 = AspectService.FreeView()
                    AssistantService.FreeView(acat1)
                    FunctionDesigner.FreeView(TxtPos, GroupStream.FreeView(sPos) + PackageScope.aaa(93900), PartitionType.FreeView(sPos) + PackageScope.aaa(93908), FunctionManager.FreeView(sPos))
                    PackageOptions.FreeView(acat1, FunNumTxtHei)
                    ControlStream.FreeView(acat1, TxtPos)
                    BuilderService.FreeView(acat1, NodeEventArgs.FreeView(21349))
                    ActivityEventArgs.FreeView(acat1, CType(PackageScope.FreeView(93916), TextVerticalMode))
                    PathOptions.FreeView(acat1, CType(PackageScope.FreeView(93920), TextHorizontalMode))
                    BookmarkFactory.FreeView(acat1, TxtPos)
                    WFac = PackageScope.aaa(93924) * ToolboxSite.FreeView(PackageScope.aaa(93932))
                    DockingPaneSerializer.FreeView(acat1, WFac)
                    ControlStream.FreeView(acat1, TxtPos)
                    PageDesigner.FreeView(acat1, PackageScope.aaa(93940))
                    TxtIdHandle = SymbolStream.FreeView(acBlkTblRec, acat1)

                    DialogHelper.FreeView(t, acat1, PackageScope.FreeView(93948) <> 0)

                    acat1 = AspectService.FreeView()
                    AssistantService.FreeView(acat1)
                    FunctionDesigner.FreeView(TxtPos, GroupStream.FreeView(sPos) - PackageScope.aaa(93952), PartitionType.FreeView(sPos) - PackageScope.aaa(93960), FunctionManager.FreeView(sPos))
                    PackageOptions.FreeView(acat1, FunNumTxtHei)
                    ControlStream.FreeView(acat1, TxtPos)
                    BuilderService.FreeView(acat1, NodeEventArgs.FreeView(20903))
                    ActivityEventArgs.FreeView(acat1, CType(PackageScope.FreeView(93968), TextVerticalMode))
                    PathOptions.FreeView(acat1, CType(PackageScope.FreeView(93972), TextHorizontalMode))
                    BookmarkFactory.FreeView(acat1, TxtPos)
                    PageDesigner.FreeView(acat1, PackageScope.aaa(93976))
                    ControlStream.FreeView(acat1, TxtPos)
                    TxtIdHandle = SymbolStream.FreeView(acBlkTblRec, acat1)

                    DialogHelper.FreeView(t, acat1, PackageScope.FreeView(93984) <> 0)

                    acat1 = AspectService.FreeView()
                    AssistantService.FreeView(acat1)
                    FunctionDesigner.FreeView(TxtPos, GroupStream.FreeView(sPos) - PackageScope.aaa(93988), PartitionType.FreeView(sPos) + PackageScope.aaa(93996), FunctionManager.FreeView(sPos))
                    PackageOptions.FreeView(acat1, FunNumTxtHei)
                    ControlStream.FreeView(acat1, TxtPos)
                    BuilderService.FreeView(acat1, NodeEventArgs.FreeView(19397))
                    ' Of the four definitions, only the fourth is given the MemoryQueue.FreeView
                    ' flag.
                    MemoryQueue.FreeView(acat1, PackageScope.FreeView(94004) <> 0)
                    PageDesigner.FreeView(acat1, PackageScope.aaa(94008))
                    ControlStream.FreeView(acat1, TxtPos)
                    TxtIdHandle = SymbolStream.FreeView(acBlkTblRec, acat1)

                    DialogHelper.FreeView(t, acat1, PackageScope.FreeView(94016) <> 0)
                End If

                'SW
                DiskInfo.FreeView(t)
            End Using

            ' RimFunI is handed back whenever doCreate is set, without the PluginHelper.FreeView
            ' test that the circle builder applies before its restore.
            If doCreate Then
                DriveInvoker.FreeView(db, RimFunI)
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds one AssemblyScope for each block reference in the group named by groupKey, loading
    ''' fields from the reference's attribute tags; entities that are not block references are
    ''' skipped. altNumber selects which tag fills aq: (18586) when it is false, (19030) when it is
    ''' true, and an empty value leaves aq unset. The DetachTreeNode overload with the same
    ''' parameters repeats this, except for what it stores in ar.
    ''' </summary>
    Public Function FreeView(groupKey As Object, Optional altNumber As Boolean = False) As List(Of AssemblyScope)

        Dim acViews As List(Of AssemblyScope) = DiskToken.FreeView()
        Dim GroupViewError As Boolean = SolutionSettings.FreeView(PathLoader.DetachTreeNode(groupKey))
        Dim LineAO As AssemblyScope

        'SW
        Dim acDoc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim acdb As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(acDoc)

        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(acdb))
            Dim acFun As Group
            Dim Ids As ObjectId()

            ' The group is opened through the id that SolutionSettings.acw gives for
            ' DomainSettings.FreeView(groupKey). NetworkConverter.FreeView then yields its member
            ' ids in the order they are walked below.
            acFun = ControlQueue.FreeView(t, SolutionSettings.acw(DomainSettings.FreeView(groupKey)), CType(PackageScope.FreeView(94020), OpenMode))
            Ids = NetworkConverter.FreeView(acFun)

            Dim fid As ObjectId
            For Each fid In Ids
                Dim Fun As Entity = ControlQueue.FreeView(t, fid, CType(PackageScope.FreeView(94028), OpenMode))
                If TypeOf Fun Is BlockReference Then
                    Dim bld As BlockReference = Fun
                    LineAO = New AssemblyScope
                    Dim Atts As AttributeCollection = SelectionScope.FreeView(bld)
                    Dim ArId As ObjectId
                    ' Each attribute fills at most one field through the If chain. A repeated tag
                    ' overwrites the earlier value, and tags outside the chain are ignored.
                    For Each ArId In Atts
                        Dim Ar As AttributeReference = ControlQueue.FreeView(t, ArId, CType(PackageScope.FreeView(94032), OpenMode))
                        If BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18583), PackageScope.FreeView(94036) <> 0) = PackageScope.FreeView(94040) Then
                            LineAO.au = DirectoryDesigner.FreeView(Ar)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18586), PackageScope.FreeView(94044) <> 0) = PackageScope.FreeView(94048) Then
                            If Not altNumber AndAlso DirectoryDesigner.FreeView(Ar) <> "" Then
                                LineAO.aq = SelectionCollection.FreeView(DirectoryDesigner.FreeView(Ar))
                            End If
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(15293), PackageScope.FreeView(94052) <> 0) = PackageScope.FreeView(94056) Then
                            LineAO.aw = DirectoryDesigner.FreeView(Ar)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(19030), PackageScope.FreeView(94060) <> 0) = PackageScope.FreeView(94064) Then
                            If altNumber AndAlso DirectoryDesigner.FreeView(Ar) <> "" Then
                                LineAO.aq = SelectionCollection.FreeView(DirectoryDesigner.FreeView(Ar))
                            End If
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18611), PackageScope.FreeView(94068) <> 0) = PackageScope.FreeView(94072) Then
                            ' idList and logHeader are set only when IconSet.FreeView accepts the
                            ' text; the text is then parsed through ContextDictionary.HideDatabase
                            ' and ServerEditor.FreeView. Otherwise they keep the values a new
                            ' AssemblyScope starts with.
                            If IconSet.FreeView(DirectoryDesigner.FreeView(Ar)) Then
                                LineAO.idList = ServerEditor.FreeView(ContextDictionary.HideDatabase(DirectoryDesigner.FreeView(Ar)))
                            End If
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18616), PackageScope.FreeView(94076) <> 0) = PackageScope.FreeView(94080) Then
                            If IconSet.FreeView(DirectoryDesigner.FreeView(Ar)) Then
                                LineAO.logHeader = ServerEditor.FreeView(ContextDictionary.HideDatabase(DirectoryDesigner.FreeView(Ar)))
                            End If
                        End If

                    Next
                    ' The reference's position fills uriDisposed and uriLength, the fields the
                    ' insertion methods use for placement. userDataCache is not set here.
                    Dim blkPos As Point3d = LineStream.FreeView(bld)
                    LineAO.uriDisposed = GroupStream.FreeView(blkPos)
                    blkPos = LineStream.FreeView(bld)
                    LineAO.uriLength = PartitionType.FreeView(blkPos)
                    ' av keeps au as it was read here. The list renumbering method later rewrites
                    ' only au, so av still shows the earlier value.
                    LineAO.av = LineAO.au
                    LineAO.ar = fid
                    ' Once aq differs from a PackageScope value, aw is replaced by
                    ' BookmarkService.FreeView(), which discards any (15293) text read above.
                    ' Every entry gets the same fixed at value.
                    If LineAO.aq <> PackageScope.FreeView(94084) Then
                        LineAO.aw = BookmarkService.FreeView()
                    End If
                    LineAO.at = PackageScope.FreeView(94088)


                    ' Entries are appended in the order the group returns its ids, one per block
                    ' reference.
                    PaneCollection.FreeView(acViews, LineAO)
                End If
            Next

            DiskInfo.FreeView(t)
        End Using

        Return acViews
    End Function

    ''' <summary>
    ''' Reads the group exactly as the FreeView overload with the same parameters does; it differs
    ''' only in the value stored in ar.
    ''' </summary>
    Public Function DetachTreeNode(groupKey As Object, Optional altNumber As Boolean = False) As List(Of AssemblyScope)

        Dim acViews As List(Of AssemblyScope) = DiskToken.FreeView()
        Dim GroupViewError As Boolean = SolutionSettings.FreeView(PathLoader.DetachTreeNode(groupKey))
        Dim LineAO As AssemblyScope

        'SW
        Dim acDoc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim acdb As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(acDoc)

        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(acdb))
            Dim acFun As Group
            Dim Ids As ObjectId()

            acFun = ControlQueue.FreeView(t, SolutionSettings.acw(DomainSettings.FreeView(groupKey)), CType(PackageScope.FreeView(94096), OpenMode))
            Ids = NetworkConverter.FreeView(acFun)

            Dim fid As ObjectId
            For Each fid In Ids
                Dim Fun As Entity = ControlQueue.FreeView(t, fid, CType(PackageScope.FreeView(94104), OpenMode))
                If TypeOf Fun Is BlockReference Then
                    Dim bld As BlockReference = Fun
                    LineAO = New AssemblyScope
                    Dim Atts As AttributeCollection = SelectionScope.FreeView(bld)
                    Dim ArId As ObjectId
                    For Each ArId In Atts
                        Dim Ar As AttributeReference = ControlQueue.FreeView(t, ArId, CType(PackageScope.FreeView(94108), OpenMode))
                        If BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18583), PackageScope.FreeView(94112) <> 0) = PackageScope.FreeView(94116) Then
                            LineAO.au = DirectoryDesigner.FreeView(Ar)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18586), PackageScope.FreeView(94120) <> 0) = PackageScope.FreeView(94124) Then
                            If Not altNumber AndAlso DirectoryDesigner.FreeView(Ar) <> "" Then
                                LineAO.aq = SelectionCollection.FreeView(DirectoryDesigner.FreeView(Ar))
                            End If
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(15293), PackageScope.FreeView(94128) <> 0) = PackageScope.FreeView(94132) Then
                            LineAO.aw = DirectoryDesigner.FreeView(Ar)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(19030), PackageScope.FreeView(94136) <> 0) = PackageScope.FreeView(94140) Then
                            If altNumber AndAlso DirectoryDesigner.FreeView(Ar) <> "" Then
                                LineAO.aq = SelectionCollection.FreeView(DirectoryDesigner.FreeView(Ar))
                            End If
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18611), PackageScope.FreeView(94144) <> 0) = PackageScope.FreeView(94148) Then
                            If IconSet.FreeView(DirectoryDesigner.FreeView(Ar)) Then
                                LineAO.idList = ServerEditor.FreeView(ContextDictionary.HideDatabase(DirectoryDesigner.FreeView(Ar)))
                            End If
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(Ar), NodeEventArgs.FreeView(18616), PackageScope.FreeView(94152) <> 0) = PackageScope.FreeView(94156) Then
                            If IconSet.FreeView(DirectoryDesigner.FreeView(Ar)) Then
                                LineAO.logHeader = ServerEditor.FreeView(ContextDictionary.HideDatabase(DirectoryDesigner.FreeView(Ar)))
                            End If
                        End If

                    Next
                    Dim blkPos As Point3d = LineStream.FreeView(bld)
                    LineAO.uriDisposed = GroupStream.FreeView(blkPos)
                    blkPos = LineStream.FreeView(bld)
                    LineAO.uriLength = PartitionType.FreeView(blkPos)
                    LineAO.av = LineAO.au
                    ' ar is given MethodDictionary.FreeView(fid), not fid itself as in the twin
                    ' reader. The list renumbering method casts ar to ObjectId.
                    LineAO.ar = MethodDictionary.FreeView(fid)
                    If LineAO.aq <> PackageScope.FreeView(94160) Then
                        LineAO.aw = BookmarkService.FreeView()
                    End If
                    LineAO.at = PackageScope.FreeView(94164)


                    PaneCollection.FreeView(acViews, LineAO)
                End If
            Next

            DiskInfo.FreeView(t)
        End Using

        Return acViews
    End Function

    ''' <summary>
    ''' Inserts a reference to the definition named NodeEventArgs.FreeView(13937), which the circle
    ''' builder creates, at view's point with a fixed scale from PackageScope.aaa. It fills the
    ''' fourteen tags from text1 to text14, in the order the definitions were made. A text is
    ''' written only when the BitmapResolver test finds it non-empty. Otherwise the attribute stays
    ''' as PartitionManager.FreeView built it. The id of the new reference is returned.
    ''' </summary>
    Public Function FreeView(view As AssemblyScope, layerName As String, Optional colorIndex As Integer = 1, Optional text1 As String = "", Optional text2 As String = "", Optional text3 As String = "", Optional text4 As String = "", Optional text5 As String = "", Optional text6 As String = "", Optional text7 As String = "", Optional text8 As String = "", Optional text9 As String = "", Optional ByVal text10 As String = "", Optional ByVal text11 As String = "", Optional ByVal text12 As String = "", Optional ByVal text13 As String = "", Optional ByVal text14 As String = "") As ObjectId
        Dim Objtid As ObjectId = Nothing
        Dim sPos As Point3d
        Dim arotationing As Scale3d
        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
            Dim acBlkTbl As BlockTable
            Dim acBlkTblRecOrigin As BlockTableRecord
            Dim attrs As AttributeCollection
            Dim fun As String = NodeEventArgs.FreeView(13937)
            acBlkTbl = ControlQueue.FreeView(t, StoreCollection.FreeView(db), CType(PackageScope.FreeView(94172), OpenMode))

            acBlkTblRecOrigin = ControlQueue.FreeView(t, BookmarkResolver.FreeView(db), CType(PackageScope.FreeView(94176), OpenMode))

            Dim acBlkRef As BlockReference
            Dim acBlkTblRec As BlockTableRecord = Nothing

            Dim ObtId As ObjectId
            ' Unlike the other insertion methods, this one passes each non-matching record to
            ' ContextDesigner.FreeView before dropping it.
            For Each ObtId In acBlkTbl
                acBlkTblRec = ControlQueue.FreeView(t, ObtId, CType(PackageScope.FreeView(94180), OpenMode))

                If BitmapResolver.FreeView(LineLayout.FreeView(acBlkTblRec), fun, PackageScope.FreeView(94184) <> 0) = PackageScope.FreeView(94188) Then
                    Exit For
                End If
                ContextDesigner.FreeView(acBlkTblRec)
                acBlkTblRec = Nothing
            Next

            FunctionDesigner.FreeView(sPos, view.uriDisposed, view.uriLength, view.userDataCache)

            acBlkRef = DiskSet.FreeView(sPos, TextFileToken.FreeView(acBlkTblRec))
            ToolbarProvider.FreeView(acBlkRef, colorIndex)

            ' The scale comes from three PackageScope.aaa constants, not from a parameter, so
            ' callers cannot resize this block.
            SymbolProvider.FreeView(arotationing, PackageScope.aaa(94192), PackageScope.aaa(94200), PackageScope.aaa(94208))
            DialogList.FreeView(acBlkRef, arotationing)

            Dim objtidring As ObjectId = SymbolStream.FreeView(acBlkTblRecOrigin, acBlkRef)

            DialogHelper.FreeView(t, acBlkRef, PackageScope.FreeView(94216) <> 0)

            attrs = SelectionScope.FreeView(acBlkRef)

            Objtid = TextFileToken.FreeView(acBlkRef)
            Dim attrid As ObjectId

            For Each attrid In acBlkTblRec
                Dim acEnt As Entity = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(94220), OpenMode))

                ' Circle entities are passed over explicitly, and any other entity that is not an
                ' attribute definition is skipped as well. Only attribute definitions lead to
                ' attribute references.
                If TypeOf acEnt Is Circle Then
                ElseIf TypeOf acEnt Is AttributeDefinition Then
                    Dim acAttr As AttributeDefinition = acEnt
                    Dim acAttfT As AttributeReference = Selection.FreeView()
                    PartitionManager.FreeView(acAttfT, acAttr, MenuItemFactory.FreeView(acBlkRef))
                    ' The first branch also requires text1 to be non-empty. The value written is
                    ' text1 passed through PackageTable.FreeView with NodeEventArgs.FreeView(7827)
                    ' as both extra arguments. Among the attributes, only this one receives
                    ' layerName and colorIndex.
                    If BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(18583), PackageScope.FreeView(94224) <> 0) = PackageScope.FreeView(94228) And If(BitmapResolver.FreeView(text1, "", PackageScope.FreeView(94232) <> 0) = PackageScope.FreeView(94236), 1, 0) = PackageScope.FreeView(94240) Then
                        DialogType.FreeView(acAttfT, PackageTable.FreeView(text1, NodeEventArgs.FreeView(7827), NodeEventArgs.FreeView(7827)))
                        If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(94244) <> 0) <> PackageScope.FreeView(94248) Then
                            ConditionDesigner.FreeView(acAttfT, layerName)
                        End If
                        ToolbarProvider.FreeView(acAttfT, colorIndex)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(14190), PackageScope.FreeView(94252) <> 0) = PackageScope.FreeView(94256) And If(BitmapResolver.FreeView(text2, "", PackageScope.FreeView(94260) <> 0) = PackageScope.FreeView(94264), 1, 0) = PackageScope.FreeView(94268) Then
                        DialogType.FreeView(acAttfT, text2)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(14193), PackageScope.FreeView(94272) <> 0) = PackageScope.FreeView(94276) And If(BitmapResolver.FreeView(text3, "", PackageScope.FreeView(94280) <> 0) = PackageScope.FreeView(94284), 1, 0) = PackageScope.FreeView(94288) Then
                        DialogType.FreeView(acAttfT, text3)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(18611), PackageScope.FreeView(94292) <> 0) = PackageScope.FreeView(94296) And If(BitmapResolver.FreeView(text4, "", PackageScope.FreeView(94300) <> 0) = PackageScope.FreeView(94304), 1, 0) = PackageScope.FreeView(94308) Then
                        DialogType.FreeView(acAttfT, text4)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(18616), PackageScope.FreeView(94312) <> 0) = PackageScope.FreeView(94316) And If(BitmapResolver.FreeView(text5, "", PackageScope.FreeView(94320) <> 0) = PackageScope.FreeView(94324), 1, 0) = PackageScope.FreeView(94328) Then
                        DialogType.FreeView(acAttfT, text5)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(19397), PackageScope.FreeView(94332) <> 0) = PackageScope.FreeView(94336) And If(BitmapResolver.FreeView(text6, "", PackageScope.FreeView(94340) <> 0) = PackageScope.FreeView(94344), 1, 0) = PackageScope.FreeView(94348) Then
                        DialogType.FreeView(acAttfT, text6)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(20903), PackageScope.FreeView(94352) <> 0) = PackageScope.FreeView(94356) And If(BitmapResolver.FreeView(text7, "", PackageScope.FreeView(94360) <> 0) = PackageScope.FreeView(94364), 1, 0) = PackageScope.FreeView(94368) Then
                        DialogType.FreeView(acAttfT, text7)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(20906), PackageScope.FreeView(94372) <> 0) = PackageScope.FreeView(94376) And If(BitmapResolver.FreeView(text8, "", PackageScope.FreeView(94380) <> 0) = PackageScope.FreeView(94384), 1, 0) = PackageScope.FreeView(94388) Then
                        DialogType.FreeView(acAttfT, text8)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(19030), PackageScope.FreeView(94392) <> 0) = PackageScope.FreeView(94396) Then
                        ' Tag (19030) is always written, even when text9 is empty. Comparing
                        ' IconSet.abh(text1) with a PackageScope.aaa value picks (223) or (10590),
                        ' and then a non-empty text9 replaces that choice.
                        If IconSet.abh(text1) = PackageScope.aaa(94400) Then
                            DialogType.FreeView(acAttfT, NodeEventArgs.FreeView(223))
                        Else
                            DialogType.FreeView(acAttfT, NodeEventArgs.FreeView(10590))
                        End If
                        If BitmapResolver.FreeView(text9, "", PackageScope.FreeView(94408) <> 0) <> PackageScope.FreeView(94412) Then
                            DialogType.FreeView(acAttfT, text9)
                        End If
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(19388), PackageScope.FreeView(94416) <> 0) = PackageScope.FreeView(94420) And If(BitmapResolver.FreeView(text10, "", PackageScope.FreeView(94424) <> 0) = PackageScope.FreeView(94428), 1, 0) = PackageScope.FreeView(94432) Then
                        DialogType.FreeView(acAttfT, text10)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(18586), PackageScope.FreeView(94436) <> 0) = PackageScope.FreeView(94440) And If(BitmapResolver.FreeView(text11, "", PackageScope.FreeView(94444) <> 0) = PackageScope.FreeView(94448), 1, 0) = PackageScope.FreeView(94452) Then
                        DialogType.FreeView(acAttfT, text11)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(19400), PackageScope.FreeView(94456) <> 0) = PackageScope.FreeView(94460) And If(BitmapResolver.FreeView(text12, "", PackageScope.FreeView(94464) <> 0) = PackageScope.FreeView(94468), 1, 0) = PackageScope.FreeView(94472) Then
                        DialogType.FreeView(acAttfT, text12)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(19429), PackageScope.FreeView(94476) <> 0) = PackageScope.FreeView(94480) And If(BitmapResolver.FreeView(text13, "", PackageScope.FreeView(94484) <> 0) = PackageScope.FreeView(94488), 1, 0) = PackageScope.FreeView(94492) Then
                        DialogType.FreeView(acAttfT, text13)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(acAttfT), NodeEventArgs.FreeView(15293), PackageScope.FreeView(94496) <> 0) = PackageScope.FreeView(94500) And If(BitmapResolver.FreeView(text14, "", PackageScope.FreeView(94504) <> 0) = PackageScope.FreeView(94508), 1, 0) = PackageScope.FreeView(94512) And colorIndex = PackageScope.FreeView(94516) Then
                        DialogType.FreeView(acAttfT, text14)
                    End If
                    ' Add the AttributeReference to the BlockReference
                    DatabaseSettings.FreeView(acAttfT, db)
                    Dim attid As ObjectId = WindowLayout.FreeView(attrs, acAttfT)
                    ContextQueue.FreeView(acAttfT)
                    ContextDesigner.FreeView(acAttfT)
                    acAttfT = Nothing


                End If
            Next

            If BitmapResolver.FreeView(layerName, "", PackageScope.FreeView(94520) <> 0) <> PackageScope.FreeView(94524) Then
                ConditionDesigner.FreeView(acBlkRef, layerName)
            End If

            ContextQueue.FreeView(acBlkRef)
            StreamDictionary.FreeView(ConnectionEditor.FreeView(t))

            ContextDesigner.FreeView(acBlkRef)
            ' After the flush step, the origin record and block table are passed to
            ' ContextDesigner.FreeView together with the reference, and the locals are cleared.
            ' All of this happens before DiskInfo.FreeView(t).
            ContextDesigner.FreeView(acBlkTblRecOrigin)
            ContextDesigner.FreeView(acBlkTbl)
            acBlkTblRecOrigin = Nothing
            acBlkTbl = Nothing
            acBlkRef = Nothing
            attrs = Nothing

            ' Commit changes and dispose of the transaction

            DiskInfo.FreeView(t)
            ' ContextDesigner.FreeView(t) runs after DiskInfo.FreeView(t) but still inside the
            ' Using, which ends with t being disposed on exit.
            ContextDesigner.FreeView(t)
        End Using

        Return Objtid
    End Function

    ''' <summary>
    ''' Rewrites up to six attributes of an existing reference by tag: (19397), (20903), (20906),
    ''' (19388), (19400) and (19429) take text1 to text6, each only when its text is non-empty.
    ''' Nothing is written when the reference cannot be obtained or when TreeNode.FreeView reports
    ''' true for it, and the transaction still ends with DiskInfo.FreeView(t).
    ''' </summary>
    Public Sub FreeView(blockId As ObjectId, Optional text1 As String = "", Optional text2 As String = "", Optional text3 As String = "", Optional text4 As String = "", Optional text5 As String = "", Optional text6 As String = "")

        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))

            Dim acBlkRef As BlockReference
            ' OutlineSite.FreeView is given a mode and a flag from PackageScope and may return
            ' Nothing, which the next test covers.
            acBlkRef = OutlineSite.FreeView(t, blockId, CType(PackageScope.FreeView(94528), OpenMode), PackageScope.FreeView(94532) <> 0)

            If Not acBlkRef Is Nothing Then

                If Not TreeNode.FreeView(acBlkRef) Then

                    Dim attrs As AttributeCollection = SelectionScope.FreeView(acBlkRef)

                    Dim attrid As ObjectId
                    For Each attrid In attrs
                        Dim attef As AttributeReference = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(94536), OpenMode))
                        ' Each attribute takes at most one text: the one from the first branch
                        ' where both the tag and the non-empty test pass. Attributes with other
                        ' tags are left as they are.
                        If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(19397), PackageScope.FreeView(94540) <> 0) = PackageScope.FreeView(94544) And If(BitmapResolver.FreeView(text1, "", PackageScope.FreeView(94548) <> 0) = PackageScope.FreeView(94552), 1, 0) = PackageScope.FreeView(94556) Then
                            DialogType.FreeView(attef, text1)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(20903), PackageScope.FreeView(94560) <> 0) = PackageScope.FreeView(94564) And If(BitmapResolver.FreeView(text2, "", PackageScope.FreeView(94568) <> 0) = PackageScope.FreeView(94572), 1, 0) = PackageScope.FreeView(94576) Then
                            DialogType.FreeView(attef, text2)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(20906), PackageScope.FreeView(94580) <> 0) = PackageScope.FreeView(94584) And If(BitmapResolver.FreeView(text3, "", PackageScope.FreeView(94588) <> 0) = PackageScope.FreeView(94592), 1, 0) = PackageScope.FreeView(94596) Then
                            DialogType.FreeView(attef, text3)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(19388), PackageScope.FreeView(94600) <> 0) = PackageScope.FreeView(94604) And If(BitmapResolver.FreeView(text4, "", PackageScope.FreeView(94608) <> 0) = PackageScope.FreeView(94612), 1, 0) = PackageScope.FreeView(94616) Then
                            DialogType.FreeView(attef, text4)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(19400), PackageScope.FreeView(94620) <> 0) = PackageScope.FreeView(94624) And If(BitmapResolver.FreeView(text5, "", PackageScope.FreeView(94628) <> 0) = PackageScope.FreeView(94632), 1, 0) = PackageScope.FreeView(94636) Then
                            DialogType.FreeView(attef, text5)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(19429), PackageScope.FreeView(94640) <> 0) = PackageScope.FreeView(94644) And If(BitmapResolver.FreeView(text6, "", PackageScope.FreeView(94648) <> 0) = PackageScope.FreeView(94652), 1, 0) = PackageScope.FreeView(94656) Then
                            DialogType.FreeView(attef, text6)
                        End If
                    Next
                End If
            End If
            DiskInfo.FreeView(t)
            ContextDesigner.FreeView(t)
        End Using

    End Sub

    ''' <summary>
    ''' Works the same way as the six-text updater, but only for tags (18611) and (18616), filled
    ''' from text1 and text2. The group readers parse these two tags into idList and logHeader.
    ''' </summary>
    Public Sub DetachTreeNode(blockId As ObjectId, Optional text1 As String = "", Optional text2 As String = "")

        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))

            Dim acBlkRef As BlockReference
            acBlkRef = OutlineSite.FreeView(t, blockId, CType(PackageScope.FreeView(94660), OpenMode), PackageScope.FreeView(94664) <> 0)

            If Not acBlkRef Is Nothing Then

                If Not TreeNode.FreeView(acBlkRef) Then
                    Dim attrs As AttributeCollection = SelectionScope.FreeView(acBlkRef)

                    Dim attrid As ObjectId
                    For Each attrid In attrs
                        Dim attef As AttributeReference = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(94668), OpenMode))
                        If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(18611), PackageScope.FreeView(94672) <> 0) = PackageScope.FreeView(94676) And If(BitmapResolver.FreeView(text1, "", PackageScope.FreeView(94680) <> 0) = PackageScope.FreeView(94684), 1, 0) = PackageScope.FreeView(94688) Then
                            DialogType.FreeView(attef, text1)
                        ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(18616), PackageScope.FreeView(94692) <> 0) = PackageScope.FreeView(94696) And If(BitmapResolver.FreeView(text2, "", PackageScope.FreeView(94700) <> 0) = PackageScope.FreeView(94704), 1, 0) = PackageScope.FreeView(94708) Then
                            DialogType.FreeView(attef, text2)
                        End If
                    Next
                End If
            End If
            DiskInfo.FreeView(t)
            ContextDesigner.FreeView(t)
        End Using

    End Sub

    ''' <summary>
    ''' Renumbers entries of views whose au passes ContextDictionary.fe.FreeView and whose fe.aaq
    ''' value is below maxNumber. For each such entry, fe.aaq(au) plus a fixed step is written into
    ''' the NodeEventArgs.FreeView(18583) attribute of the block in ar. Entries at or above
    ''' maxNumber are left alone.
    ''' </summary>
    Public Sub FreeView(ByRef views As List(Of AssemblyScope), maxNumber As Long)
        Dim LineAO As AssemblyScope
        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))

            ' The loop's start, end offset and step come from PackageScope.FreeView, with the end
            ' tied to CommandFactory.FreeView(views). When that count equals the guard value, the
            ' transaction only runs DiskInfo.FreeView(t).
            If CommandFactory.FreeView(views) <> PackageScope.FreeView(94712) Then
                For index As Long = PackageScope.FreeView(94716) To CommandFactory.FreeView(views) - PackageScope.FreeView(94720) Step PackageScope.FreeView(94760)
                    LineAO = ToolbarConverter.FreeView(views, CInt(index))
                    ' For example, with maxNumber 10, an entry whose fe.aaq(au) is 7 is
                    ' renumbered, while one at 12 is skipped; fe.FreeView(au) must also equal a
                    ' PackageScope.aaa value. Both sides of And are evaluated, so fe.aaq is called
                    ' even when the first test fails.
                    If ContextDictionary.fe.FreeView(LineAO.au) = PackageScope.aaa(94724) And If(ContextDictionary.fe.aaq(LineAO.au) < maxNumber, 1, 0) = PackageScope.FreeView(94732) Then
                        Dim acBlkRef As BlockReference
                        ' ar is cast to ObjectId, so it must hold a value that converts to one.
                        ' The group reader that stores fid directly produces such entries.
                        acBlkRef = OutlineSite.FreeView(t, CType(LineAO.ar, ObjectId), CType(PackageScope.FreeView(94736), OpenMode), PackageScope.FreeView(94740) <> 0)

                        If Not acBlkRef Is Nothing Then

                            If Not TreeNode.FreeView(acBlkRef) Then
                                Dim attrs As AttributeCollection = SelectionScope.FreeView(acBlkRef)

                                Dim attrid As ObjectId
                                For Each attrid In attrs
                                    Dim attef As AttributeReference = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(94744), OpenMode))
                                    If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(18583), PackageScope.FreeView(94748) <> 0) = PackageScope.FreeView(94752) Then
                                        ' nextNum is declared Integer, so fe.aaq(au) plus the step
                                        ' is narrowed to that range. It is formatted by
                                        ' ServerToken.FreeView and combined with
                                        ' NodeEventArgs.FreeView(7827) through
                                        ' OutlineProvider.FreeView before being written.
                                        Dim nextNum As Integer = ContextDictionary.fe.aaq(LineAO.au) + PackageScope.FreeView(94756)
                                        DialogType.FreeView(attef, OutlineProvider.FreeView(NodeEventArgs.FreeView(7827), ServerToken.FreeView(nextNum)))
                                        ' au is read back from the attribute just written, and the
                                        ' changed entry is stored into views at the same index
                                        ' through FormSet.FreeView, so the list holds the new
                                        ' text. Exit For stops at the first (18583) attribute.
                                        LineAO.au = DirectoryDesigner.FreeView(attef)
                                        FormSet.FreeView(views, CInt(index), LineAO)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
            End If

            DiskInfo.FreeView(t)
        End Using
    End Sub

    ''' <summary>
    ''' Writes number, formatted by OutlineSet.FreeView, into the first (18583) attribute of a
    ''' single reference. Unlike the list renumbering, it checks no bound and does not touch views.
    ''' </summary>
    Public Sub FreeView(blockId As ObjectId, number As Long)
        Dim ThisDrawing As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(ThisDrawing)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
            Dim acBlkRef As BlockReference
            acBlkRef = OutlineSite.FreeView(t, blockId, CType(PackageScope.FreeView(94764), OpenMode), PackageScope.FreeView(94768) <> 0)

            If Not acBlkRef Is Nothing Then

                If Not TreeNode.FreeView(acBlkRef) Then
                    Dim attrs As AttributeCollection = SelectionScope.FreeView(acBlkRef)

                    Dim attrid As ObjectId
                    For Each attrid In attrs
                        Dim attef As AttributeReference = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(94772), OpenMode))
                        If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(18583), PackageScope.FreeView(94776) <> 0) = PackageScope.FreeView(94780) Then
                            DialogType.FreeView(attef, OutlineSet.FreeView(number))
                            Exit For
                        End If
                    Next
                End If
            End If
            DiskInfo.FreeView(t)
        End Using
    End Sub

    ''' <summary>
    ''' Reads the tags (18586), (19397), (19030) and (19388) from one reference and joins them with
    ''' the separator NodeEventArgs.FreeView(5874) through ImageInfo.FreeView. The parts start as
    ''' empty strings, so a missing tag, or a blockId that is not a block reference, leaves its part
    ''' empty instead of failing.
    ''' </summary>
    Public Function FreeView(ByVal blockId As ObjectId) As String
        Dim Fundwgtitle2 As String = ""
        Dim Funname As String
        Dim fun As String = ""
        Dim Funym As String = ""
        Dim Funjb As String = ""
        Dim Fundwgtitle1 As String = ""
        'SW
        Dim acDoc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim acdb As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(acDoc)
        Using t As Transaction = ImageType.FreeView(NetworkResolver.FreeView(acdb))
            Dim ent As Entity = ControlQueue.FreeView(t, blockId, CType(PackageScope.FreeView(94784), OpenMode))
            If TypeOf ent Is BlockReference Then

                Dim bld As BlockReference = ent

                Dim atts As AttributeCollection = SelectionScope.FreeView(bld)

                Dim attrid As ObjectId
                For Each attrid In atts
                    Dim attef As AttributeReference = ControlQueue.FreeView(t, attrid, CType(PackageScope.FreeView(94788), OpenMode))
                    If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(18586), PackageScope.FreeView(94792) <> 0) = PackageScope.FreeView(94796) Then
                        Fundwgtitle1 = DirectoryDesigner.FreeView(attef)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(19030), PackageScope.FreeView(94800) <> 0) = PackageScope.FreeView(94804) Then
                        Funjb = DirectoryDesigner.FreeView(attef)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(19388), PackageScope.FreeView(94808) <> 0) = PackageScope.FreeView(94812) Then
                        Funym = DirectoryDesigner.FreeView(attef)
                    ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(attef), NodeEventArgs.FreeView(19397), PackageScope.FreeView(94816) <> 0) = PackageScope.FreeView(94820) Then
                        fun = DirectoryDesigner.FreeView(attef)
                    End If
                Next
            End If
            DiskInfo.FreeView(t)
        End Using
        ' The array is filled after the transaction has closed, by seven assignments that
        ' alternate a value and the separator. The slot indices come from PackageScope.FreeView.
        Dim FunnameR As String() = New String(PackageScope.FreeView(94824) - 1) {}
        FunnameR(PackageScope.FreeView(94828)) = Fundwgtitle1
        FunnameR(PackageScope.FreeView(94832)) = NodeEventArgs.FreeView(5874)
        FunnameR(PackageScope.FreeView(94836)) = fun
        FunnameR(PackageScope.FreeView(94840)) = NodeEventArgs.FreeView(5874)
        FunnameR(PackageScope.FreeView(94844)) = Funjb
        FunnameR(PackageScope.FreeView(94848)) = NodeEventArgs.FreeView(5874)
        FunnameR(PackageScope.FreeView(94852)) = Funym
        Funname = ImageInfo.FreeView(FunnameR)
        Return Funname
    End Function

End Module
