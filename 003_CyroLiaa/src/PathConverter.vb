' Labels each outline the user picks with an MText added to model space. OrderBookmark checks
' preconditions and reads settings through Builder.fp, collects ObjectIds from frmSelObjProperty,
' and handles each one in turn. For each ObjectId it gets an anchor point from
' ReduceProject(ObjectId, Boolean), builds text from values that FormQueue.ReduceProject supplies,
' and commits the MText in its own transaction. The anchor comes from GetBasePoint, or from the
' outline's extents refined by GetLabelPoint. GetLabelPoint intersects vertical probe lines with
' every edge using the four-point ReduceProject. acq and ControlLayout hold further
' two-dimensional tests on the same coordinate pairs.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows.Forms

''' <summary>
''' Keeps no module-level state. Each method that touches the drawing fetches the current document
''' and database again, and opens and disposes its own transaction.
''' </summary>
Module PathConverter
    ''' <summary>
    ''' Drives the whole labelling command. It runs guard checks and dialogs first, then settings
    ''' reads, then selection, then a per-object loop with a progress display that the user can
    ''' cancel. A summary message is shown at the end.
    ''' </summary>
    Public Sub OrderBookmark()
        Dim spaceid As ObjectId = Nothing
        Dim newpos As Point3d = Nothing
        ' Gate that runs before anything else. When it fails, a dialog built from Builder.fe is
        ' shown and the command ends without touching the drawing.
        If Not Builder.fe.ReduceProject() Then
            Dim Acd As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
            Exit Sub
        End If

        Dim LayName As String
        Dim httok As Boolean
        Dim acCurDb As Database
        Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim bb As Integer
        Dim tlw As Double
        Dim sl As Integer
        Dim dr As DialogResult
        Dim sysa, MeNum, val, bvff As String
        ' Placeholder list only; ReturnClass is replaced by the dialog's selSet further down.
        Dim ReturnClass As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        ' Fixed-size buffer, sized from a setting constant. It receives each object's elist values
        ' by index and is reused for every object in the loop.
        Dim StrName(SolutionSite.ReduceProject(78368) - 1) As Object
        Dim EnOK As List(Of Integer) = ProjectAttribute.ReduceProject()
        Dim elist As List(Of Object) = SelectionType.ReduceProject()
        Dim mt As MText = Nothing

        ' When this condition does not hold, the user is asked a question. Only the expected
        ' answer leads on to the ProjectService dialog; any other answer ends the command.
        If Not MenuInfo.ReduceProject() Then
            dr = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(15723), SolutionSite.ReduceProject(78376), SolutionSite.ReduceProject(78380))
            If dr <> SolutionSite.ReduceProject(78384) Then Exit Sub
            Dim SetResult As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService())
        End If

        ' The same condition is tested again after the ProjectService dialog, so the command
        ' continues only if that dialog made it true.
        If Not MenuInfo.ReduceProject() Then
            Exit Sub
        End If

        Dim Scepr As Double
        Dim CP As FormSerializer
        Dim acTrans1 As Transaction
        Dim acBlkTbl As BlockTable
        Dim acBlkTblRec As BlockTableRecord
        Dim GhostTab As Double
        Dim e As System.Exception
        ' Settings reads follow one pattern. A fresh keyArgs array holds a single key and is
        ' passed with Builder.fp to ConfigStack.ReduceProject. The result is then converted for
        ' its use: text through SelectionSerializer, a number through ViewList and
        ' UnregisterProject.
        Dim keyArgs As Object() = New Object(SolutionSite.ReduceProject(78388) - 1) {}

        keyArgs(SolutionSite.ReduceProject(78392)) = SolutionSite.ReduceProject(78396)
        ' sysa is kept for the closing summary message built after the loop.
        sysa = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing))

        keyArgs = New Object(SolutionSite.ReduceProject(78400) - 1) {}
        keyArgs(SolutionSite.ReduceProject(78404)) = SolutionSite.ReduceProject(78408)
        ' tlw is read once and shared by every label. It is passed to ActivityStack.ReduceProject
        ' and also scales Scepr before the result goes to ActionScope.ReduceProject.
        tlw = ViewList.ReduceProject(Builder.UnregisterProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing))))

        Dim DSdialog As New frmSelObjProperty

        ' The dialog is configured before it is shown: its caption text, then the OK, IsCmdDiesel
        ' and IsCmdPlusbuss flags.
        SelectionEventArgs.ReduceProject(DSdialog, VectorDesigner.ReduceProject(17531))
        DSdialog.OK = SolutionSite.ReduceProject(78412)
        DSdialog.IsCmdDiesel = SolutionSite.ReduceProject(78416)
        DSdialog.IsCmdPlusbuss = SolutionSite.ReduceProject(78420)

        Dim Visiable As DialogResult = DeploymentEventArgs.ReduceProject(DSdialog)
        ' selSet is read before the dialog is handed to ImageManager.ReduceProject on the next
        ' step. Reversing these two steps would mean reading from a form that had already been
        ' released.
        ReturnClass = DSdialog.selSet

        ImageManager.ReduceProject(DSdialog)

        ' Stops early depending on how many ObjectIds were picked, so no transaction or progress
        ' display is ever started.
        If ConnectionEditor.ReduceProject(ReturnClass) = SolutionSite.ReduceProject(78424) Then Exit Sub

        ' A second question to the user. Its answer only sets httok, which each object passes as
        ' the CW argument to ReduceProject(ObjectId, Boolean).
        dr = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(17600), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(17679)), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(17768)), MenuInfo.lockInitialized), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(17833)), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(17900))), VectorDesigner.ReduceProject(17987), SolutionSite.ReduceProject(78428), SolutionSite.ReduceProject(78432))

        If dr = SolutionSite.ReduceProject(78436) Then
            httok = SolutionSite.ReduceProject(78440)
        Else
            httok = SolutionSite.ReduceProject(78444)
        End If

        acDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        acCurDb = DeviceCollection.ReduceProject(acDoc)

        keyArgs = New Object(SolutionSite.ReduceProject(78448) - 1) {}
        keyArgs(SolutionSite.ReduceProject(78452)) = SolutionSite.ReduceProject(78456)
        ' MeNum comes from settings and is later given to PackageEditor.ReduceProject for every
        ' MText. AssistantCollection.CreateLayer is called with it once, before the loop.
        MeNum = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing))

        Dim CanAdd As Boolean = AssistantCollection.CreateLayer(MeNum)

        ' A cancel check on SymbolInvoker.fz that runs before the progress display is started.
        If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(78460)), SolutionSite.ReduceProject(78464)) Then Exit Sub

        ' The progress display's upper value is derived from the selection count, matching the
        ' loop bound below.
        SymbolInvoker.Start(VectorDesigner.ReduceProject(18078), SolutionSite.ReduceProject(78468), ConnectionEditor.ReduceProject(ReturnClass) - SolutionSite.ReduceProject(78472))

        keyArgs = New Object(SolutionSite.ReduceProject(78476) - 1) {}
        keyArgs(SolutionSite.ReduceProject(78480)) = SolutionSite.ReduceProject(78484)
        ' LayName is used twice: once before the loop, and again after each object with the
        ' ObjectId of the new MText.
        LayName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing))

        Dim IsTrue As Boolean = ConditionFactory.ReduceProject(LayName)

        ' A failure inside one item is reported by the Catch block below. The progress
        ' update and the cancel check still run, and the loop moves on to the next outline.
        For bb = SolutionSite.ReduceProject(78488) To ConnectionEditor.ReduceProject(ReturnClass) - SolutionSite.ReduceProject(78492) Step SolutionSite.ReduceProject(78752)
            Try
                ' CP is computed before anything else for the object. If the geometry call throws,
                ' the object gets no text and the outer Catch reports the error.
                CP = ReduceProject(XmlFile.ReduceProject(ReturnClass, bb), httok)

                ' EnOK's count and elist's entries are read straight afterwards, so this call is
                ' what supplies the current object's data to them.
                FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(ReturnClass, bb), EnOK, elist)

                ' Copies one converted elist entry into StrName for each entry that EnOK reports.
                For sl = SolutionSite.ReduceProject(78496) To ProjectSerializer.ReduceProject(EnOK) - SolutionSite.ReduceProject(78500) Step SolutionSite.ReduceProject(78504)
                    StrName(sl) = CommandTable.ReduceProject(NodeHelper.ReduceProject(elist, sl))
                Next

                ' sl still holds the value that ended the inner For, so this gate depends on how
                ' many entries EnOK held for this object.
                If sl >= SolutionSite.ReduceProject(78508) Then

                    ' The comparison on one StrName slot decides which of two slots provides the
                    ' starting text.
                    If AssistantAttribute.ReduceProject(StrName(SolutionSite.ReduceProject(78512)), SolutionSite.ReduceProject(78516), SolutionSite.ReduceProject(78520)) Then
                        val = SelectionSerializer.ReduceProject(StrName(SolutionSite.ReduceProject(78524)))
                    Else
                        val = SelectionSerializer.ReduceProject(StrName(SolutionSite.ReduceProject(78528)))
                    End If

                    keyArgs = New Object(SolutionSite.ReduceProject(78532) - 1) {}
                    keyArgs(SolutionSite.ReduceProject(78536)) = SolutionSite.ReduceProject(78540)
                    ' val is replaced by a call that takes the current val together with a value
                    ' read from settings.
                    val = Builder.ff.ReduceProject(val, DialogSet.ReduceProject(ServerAttribute.ReduceProject(CommandTable.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)))))

                    ' Scepr starts from a measure of val, shifted by a constant. Later branches
                    ' can only raise it, and it ends up multiplied by tlw.
                    Scepr = TemplateStack.ReduceProject(val) - SolutionSite.ReduceProject(78544)
                    ' Reset for every object so that the check after the transaction only fires
                    ' for text added during this object.
                    spaceid = Nothing

                    ' Each object gets its own transaction from acCurDb. A failure on one object
                    ' therefore cannot undo labels already committed for earlier objects.
                    acTrans1 = StubContext.ReduceProject(IconManager.ReduceProject(acCurDb))
                    Try
                        ' This inner Catch passes on any error raised while building the text.
                        ' ComponentHelper.ReduceProject is then not called on acTrans1, so
                        ' nothing done before the error is kept.
                        Try
                            ' A comparison of val with an empty string decides whether any text is
                            ' created. When no text is created, the transaction is still committed
                            ' with nothing added and spaceid stays null.
                            If DomainManager.ReduceProject(val, "", SolutionSite.ReduceProject(78548)) <> SolutionSite.ReduceProject(78552) Then

                                ' The block table and then its model space record are opened
                                ' through acTrans1. The MText is appended to that record.
                                acBlkTbl = CType(MethodHelper.ReduceProject(acTrans1, DirectorySerializer.ReduceProject(acCurDb), SolutionSite.ReduceProject(78556)), BlockTable)

                                acBlkTblRec = CType(MethodHelper.ReduceProject(acTrans1, ImageSite.ReduceProject(acBlkTbl, BlockTableRecord.ModelSpace), SolutionSite.ReduceProject(78560)), BlockTableRecord)

                                ' GhostTab is a number taken from one of two StrName slots, chosen
                                ' by a comparison on the first slot.
                                GhostTab = IconSite.ReduceProject(If(AssistantAttribute.ReduceProject(StrName(SolutionSite.ReduceProject(78564)), SolutionSite.aaa(78568), SolutionSite.ReduceProject(78576)), StrName(SolutionSite.ReduceProject(78584)), StrName(SolutionSite.ReduceProject(78580))))

                                keyArgs = New Object(SolutionSite.ReduceProject(78588) - 1) {}
                                keyArgs(SolutionSite.ReduceProject(78592)) = SolutionSite.ReduceProject(78596)

                                ' A setting and a StrName-derived test together decide whether val
                                ' gains the extra suffix text. When this test fails, val keeps its
                                ' current form.
                                If ComponentToken.ReduceProject(DialogService.ReduceProject(PartitionDesigner.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing), CBool(SolutionSite.ReduceProject(78600)), SolutionSite.ReduceProject(78604)), ImageLayout.ReduceProject(ViewSettings.ReduceProject(StrName(SolutionSite.ReduceProject(78608)), SolutionSite.ReduceProject(78612), SolutionSite.ReduceProject(78616)), If(GhostTab = SolutionSite.aaa(78620), 1, 0) = SolutionSite.ReduceProject(78628)))) Then

                                    ' Both marker strings must occur in val for the seven-part
                                    ' form. With only one marker, or none, the four-part form in
                                    ' the Else branch is used.
                                    If DriveDesigner.ReduceProject(val, VectorDesigner.ReduceProject(10531)) And DriveDesigner.ReduceProject(val, VectorDesigner.ReduceProject(13890)) Then

                                        ' Seven pieces, joined in order by
                                        ' ClientLayout.ReduceProject: a prefix, val, a separator,
                                        ' a converted StrName value, the first marker, the
                                        ' formatted GhostTab, and the second marker.
                                        Dim parts As String() = New String(SolutionSite.ReduceProject(78632) - 1) {}
                                        parts(SolutionSite.ReduceProject(78636)) = VectorDesigner.ReduceProject(18149)
                                        parts(SolutionSite.ReduceProject(78640)) = val
                                        parts(SolutionSite.ReduceProject(78644)) = VectorDesigner.ReduceProject(18156)
                                        parts(SolutionSite.ReduceProject(78648)) = NetworkLoader.OrderBookmark(StrName(SolutionSite.ReduceProject(78652)))
                                        parts(SolutionSite.ReduceProject(78656)) = VectorDesigner.ReduceProject(10531)
                                        parts(SolutionSite.ReduceProject(78660)) = SelectionProvider.ReduceProject(NodeList.ReduceProject(GhostTab))
                                        parts(SolutionSite.ReduceProject(78664)) = VectorDesigner.ReduceProject(13890)
                                        val = ClientLayout.ReduceProject(parts)

                                        ' Raises Scepr to at least the combined measure of the
                                        ' appended StrName value and the formatted GhostTab, so
                                        ' the width keeps pace with the longer text.
                                        If Scepr < TemplateStack.ReduceProject(NetworkLoader.OrderBookmark(StrName(SolutionSite.ReduceProject(78668)))) - SolutionSite.ReduceProject(78672) + (TemplateStack.ReduceProject(SelectionProvider.ReduceProject(NodeList.ReduceProject(GhostTab))) - SolutionSite.ReduceProject(78676)) + SolutionSite.ReduceProject(78680) Then

                                            Scepr = TemplateStack.ReduceProject(NetworkLoader.OrderBookmark(StrName(SolutionSite.ReduceProject(78684)))) - SolutionSite.ReduceProject(78688) + (TemplateStack.ReduceProject(SelectionProvider.ReduceProject(NodeList.ReduceProject(GhostTab))) - SolutionSite.ReduceProject(78692)) + SolutionSite.ReduceProject(78696)
                                        End If
                                    Else

                                        ' Four-part form: the prefix, val, the separator, and
                                        ' GhostTab formatted by SelectionProvider.ReduceProject.
                                        val = AddinHelper.ReduceProject(VectorDesigner.ReduceProject(18149),
                                                          val,
                                                          VectorDesigner.ReduceProject(18156),
                                                          SelectionProvider.ReduceProject(GhostTab))

                                        ' Same idea as the seven-part branch, but only the
                                        ' formatted GhostTab is measured here.
                                        If Scepr < TemplateStack.ReduceProject(SelectionProvider.ReduceProject(GhostTab)) - SolutionSite.ReduceProject(78700) Then Scepr = TemplateStack.ReduceProject(SelectionProvider.ReduceProject(GhostTab)) - SolutionSite.ReduceProject(78704)

                                    End If

                                End If
                                ' The MText is created and given its defaults before any property
                                ' is set, so the later calls override those defaults.
                                mt = ConditionType.ReduceProject()
                                PluginProvider.ReduceProject(mt)

                                ' DeviceOptions.ReduceProject receives newpos together with CP's
                                ' two coordinates and a constant. newpos is then applied to mt as
                                ' its location.
                                DeviceOptions.ReduceProject(newpos, CP.lockInitialized, CP.windowCollection, SolutionSite.aaa(78708))
                                PathScope.ReduceProject(mt, newpos)

                                ' tlw is passed once on its own and once as the factor on Scepr.
                                ' Changing the tlw setting therefore changes both values together.
                                ActivityStack.ReduceProject(mt, tlw)
                                QueueSettings.ReduceProject(mt, val)

                                keyArgs = New Object(SolutionSite.ReduceProject(78716) - 1) {}
                                keyArgs(SolutionSite.ReduceProject(78720)) = SolutionSite.ReduceProject(78724)
                                ' Another setting, read the same way, is applied to mt before its
                                ' width and its MeNum-based property are set.
                                IconConverter.ReduceProject(mt, ComponentToken.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)))
                                ActionScope.ReduceProject(mt, Scepr * tlw)
                                PackageEditor.ReduceProject(mt, MeNum)
                                AddinResolver.ReduceProject(mt, SolutionSite.ReduceProject(78728))

                                ' mt is appended to model space first and then registered with
                                ' acTrans1. Its ObjectId is read only after both steps, which is
                                ' why spaceid is taken last.
                                PackageService.ReduceProject(acBlkTblRec, mt)
                                SolutionType.ReduceProject(acTrans1, mt, SolutionSite.ReduceProject(78732))
                                spaceid = DatabaseProvider.ReduceProject(mt)
                            End If
                        Catch ex As System.Exception
                            Throw
                        End Try
                        ' Commit point. It is reached only when the inner Try finished without
                        ' throwing.
                        ComponentHelper.ReduceProject(acTrans1)
                    Finally
                        ' Runs whether or not the commit was reached, so the transaction is always
                        ' released before the next object starts.
                        If Not acTrans1 Is Nothing Then
                            PageTable.ReduceProject(acTrans1)
                        End If
                    End Try

                    ' Runs once per item after the transaction has been released, using
                    ' spaceid from the text just added; an item that added no text is skipped.
                    If Not spaceid.IsNull Then ConditionFactory.ReduceProject(LayName, Nothing, spaceid)
                End If

            Catch e
                ' Reports the message on the editor's command line and continues with the next
                ' ObjectId instead of ending the command.
                acDoc.Editor.WriteMessage(Environment.NewLine & e.Message)
            End Try
            ' The progress update receives bb, so it advances even for objects that failed or
            ' produced no text.
            SymbolInvoker.Update(VectorDesigner.ReduceProject(18078), SolutionSite.ReduceProject(78736), ConnectionEditor.ReduceProject(ReturnClass) - SolutionSite.ReduceProject(78740), bb)
            ' On cancel, the progress display is finished before leaving. The summary message is
            ' skipped.
            If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(78744)), SolutionSite.ReduceProject(78748)) Then SymbolInvoker.Finish() : Exit Sub
        Next

        SymbolInvoker.Finish()
        ' Once the For has run to the end, bb holds the value one step past the last index. Both
        ' that converted count and sysa go into the summary text.
        bvff = SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(15468), ActivityScope.ReduceProject(bb)), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(17465)), sysa))

        ' Shows the summary built from bvff. SymbolInvoker.Finish is called both before and after
        ' it.
        Dim Finished As DialogResult = TreeNodeConverter.ReduceProject(bvff, VectorDesigner.ReduceProject(16484), SolutionSite.ReduceProject(78756), SolutionSite.ReduceProject(78760))

        SymbolInvoker.Finish()
    End Sub

    ''' <summary>
    ''' Returns the anchor point for one outline. GetBasePoint is used directly when CW is set or
    ''' when there are too few vertices. Otherwise a point from the extents is refined by
    ''' GetLabelPoint along the edges built here.
    ''' </summary>
    Public Function ReduceProject(ByVal PlineID As ObjectId, ByVal CW As Boolean) As FormSerializer
        Dim tt As FormSerializer
        Dim BasePolylinePts As List(Of ServerSettings)
        Dim db As Database
        Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim PtType As Boolean
        Dim plinept As List(Of FormSerializer) = SelectionToken.ReduceProject()
        BasePolylinePts = RegistryConverter.ReduceProject()
        ' plinept receives the outline's vertices as coordinate pairs. GetBasePoint reads the same
        ' vertices through an identical call.
        plinept = MenuInfo.ReduceProject(PlineID, "", SolutionSite.ReduceProject(78764), SolutionSite.ReduceProject(78768))
        tt = GetBasePoint(PlineID, CW)
        ' PtType tests the base point against the vertex list. GetLabelPoint later uses it to
        ' choose between its two ways of computing the result.
        PtType = Builder.fe.ReduceProject(GroupEventArgs.ReduceProject(plinept), tt.lockInitialized, tt.windowCollection)
        ' Short-circuit return, skipping the extents transaction and the edge list entirely.
        If CW = True Or MenuItemTable.ReduceProject(plinept) < SolutionSite.ReduceProject(78772) Then Return tt

        Dim dd As Integer
        Dim acTrans1 As Transaction
        Dim acEnt As Entity
        Dim PtMax, PtMin As Point3d

        ' Compares the first and last vertices coordinate by coordinate. Depending on the result,
        ' the first vertex is appended so that the edge loop below can include an edge closing
        ' back to the start.
        If If(AssistantEventArgs.ReduceProject(plinept, SolutionSite.ReduceProject(78776)).lockInitialized = AssistantEventArgs.ReduceProject(plinept, MenuItemTable.ReduceProject(plinept) - SolutionSite.ReduceProject(78780)).lockInitialized, 1, 0) = SolutionSite.ReduceProject(78784) Or _
           If(AssistantEventArgs.ReduceProject(plinept, SolutionSite.ReduceProject(78788)).windowCollection = AssistantEventArgs.ReduceProject(plinept, MenuItemTable.ReduceProject(plinept) - SolutionSite.ReduceProject(78792)).windowCollection, 1, 0) = SolutionSite.ReduceProject(78796) Then
            QueueContext.ReduceProject(plinept, AssistantEventArgs.ReduceProject(plinept, SolutionSite.ReduceProject(78800)))
        End If
        ' Each ServerSettings edge pairs vertex dd with the vertex a fixed offset later. The
        ' loop's upper bound is reduced so that the later index stays inside plinept.
        For dd = SolutionSite.ReduceProject(78804) To MenuItemTable.ReduceProject(plinept) - SolutionSite.ReduceProject(78808) Step SolutionSite.ReduceProject(78816)
            FileSettings.ReduceProject(BasePolylinePts, New ServerSettings With {.lockInitialized = AssistantEventArgs.ReduceProject(plinept, dd),
                                                                                 .logSet = AssistantEventArgs.ReduceProject(plinept, dd + SolutionSite.ReduceProject(78812))})
        Next

        Dim MidPt As FormSerializer = Nothing
        acDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(acDoc)
        ' This transaction only reads the entity's extents. It is committed before GetLabelPoint
        ' opens its own transaction.
        acTrans1 = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Try

            acEnt = CType(MethodHelper.ReduceProject(acTrans1, PlineID, SolutionSite.ReduceProject(78820)), Entity)

            ' The extents are read once for the lower corner and again for the upper corner, with
            ' IconResolver and DatabaseInvoker each reading one corner.
            Dim ExtPlanet As Extents3d = AspectContext.ReduceProject(acEnt)

            PtMin = IconResolver.ReduceProject(ExtPlanet)
            ExtPlanet = AspectContext.ReduceProject(acEnt)

            PtMax = DatabaseInvoker.ReduceProject(ExtPlanet)
            ' Combines the two corners coordinate by coordinate, scaling each sum by a
            ' SolutionSite.aaa constant. The result is the starting point passed to GetLabelPoint.
            MidPt = New FormSerializer With {.lockInitialized = (XmlFileStream.ReduceProject(PtMax) + XmlFileStream.ReduceProject(PtMin)) / SolutionSite.aaa(78824),
                                             .windowCollection = (ConditionTable.ReduceProject(PtMax) + ConditionTable.ReduceProject(PtMin)) / SolutionSite.aaa(78832)}
            ComponentHelper.ReduceProject(acTrans1)

        Finally
            If Not acTrans1 Is Nothing Then
                PageTable.ReduceProject(acTrans1)
            End If
        End Try
        MidPt = GetLabelPoint(BasePolylinePts, PlineID, MidPt, PtType)
        Return MidPt
    End Function

    ''' <summary>
    ''' Refines MidPt along the vertical line through it. Probe lines above and below MidPt are
    ''' intersected with every edge, and the nearest crossings on each side set the returned
    ''' coordinate, while the horizontal coordinate stays that of MidPt.
    ''' </summary>
    Private Function GetLabelPoint(ByVal Segments As List(Of ServerSettings), ByVal PlineID As ObjectId, ByVal MidPt As FormSerializer, ByVal PtType As Boolean) As FormSerializer
        Dim BasePolylineMin, BasePolylineMax As List(Of FormSerializer)
        Dim db As Database
        Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(acDoc)
        Dim TPlinePtMin, TPlinePtMax As FormSerializer
        Dim UpperLine As ServerSettings = Nothing
        Dim LowerLine As ServerSettings = Nothing
        Dim MaxDis As Double
        Dim Mark As Integer
        Dim acTrans1 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim acEnt As Entity
        Dim TopPt, BottomPt As FormSerializer
        Dim PtMax, PtMin As Point3d
        Dim Cross As FormSerializer
        Dim e As Integer
        Try
            acEnt = CType(MethodHelper.ReduceProject(acTrans1, PlineID, SolutionSite.ReduceProject(78840)), Entity)
            Dim ExtPlanet As Extents3d = AspectContext.ReduceProject(acEnt)
            PtMin = IconResolver.ReduceProject(ExtPlanet)
            ExtPlanet = AspectContext.ReduceProject(acEnt)
            PtMax = DatabaseInvoker.ReduceProject(ExtPlanet)

            ' TopPt lies a constant distance above the extents' upper edge and BottomPt the same
            ' way below the lower edge. Both probe lines therefore reach past every edge of the
            ' outline.
            TopPt = New FormSerializer With {.lockInitialized = MidPt.lockInitialized,
                                             .windowCollection = ConditionTable.ReduceProject(PtMax) + SolutionSite.aaa(78844)}
            BottomPt = New FormSerializer With {.lockInitialized = MidPt.lockInitialized,
                                                .windowCollection = ConditionTable.ReduceProject(PtMin) - SolutionSite.aaa(78852)}
            ' UpperLine runs from MidPt up to TopPt and LowerLine from BottomPt up to MidPt, so
            ' each crossing is recorded on one side of MidPt.
            UpperLine = New ServerSettings With {.lockInitialized = MidPt, .logSet = TopPt}
            LowerLine = New ServerSettings With {.lockInitialized = BottomPt, .logSet = MidPt}
            ComponentHelper.ReduceProject(acTrans1)
        Finally
            If Not acTrans1 Is Nothing Then
                PageTable.ReduceProject(acTrans1)
            End If
        End Try

        BasePolylineMin = SelectionToken.ReduceProject()
        BasePolylineMax = SelectionToken.ReduceProject()

        For e = SolutionSite.ReduceProject(78860) To PackageDictionary.ReduceProject(Segments) - SolutionSite.ReduceProject(78864) Step SolutionSite.ReduceProject(78892)
            ' A crossing is kept only when the intersection helper set its urlInstance flag.
            ' Builder.fe's test on the list decides whether the crossing is added, so repeated
            ' points are filtered by that test.
            Cross = ReduceProject(UpperLine.lockInitialized, UpperLine.logSet, PcitureDesigner.ReduceProject(Segments, e).lockInitialized, PcitureDesigner.ReduceProject(Segments, e).logSet)
            If Cross.urlInstance = SolutionSite.aaa(78868) Then
                If Builder.fe.ReduceProject(BasePolylineMin, Cross) = SolutionSite.ReduceProject(78876) Then
                    QueueContext.ReduceProject(BasePolylineMin, Cross)
                End If
            End If

            Cross = ReduceProject(LowerLine.lockInitialized, LowerLine.logSet, PcitureDesigner.ReduceProject(Segments, e).lockInitialized, PcitureDesigner.ReduceProject(Segments, e).logSet)
            If Cross.urlInstance = SolutionSite.aaa(78880) Then
                If Builder.fe.ReduceProject(BasePolylineMax, Cross) = SolutionSite.ReduceProject(78888) Then
                    QueueContext.ReduceProject(BasePolylineMax, Cross)
                End If
            End If
        Next

        Mark = SolutionSite.ReduceProject(78896)
        TPlinePtMin = Nothing
        TPlinePtMax = Nothing

        If MenuItemTable.ReduceProject(BasePolylineMin) > SolutionSite.ReduceProject(78900) Then
            TPlinePtMin = AssistantEventArgs.ReduceProject(BasePolylineMin, SolutionSite.ReduceProject(78904))
            ' Finds the crossing whose vertical coordinate is nearest to MidPt's, using
            ' EditorSerializer.ReduceProject on the difference. Ties keep the earlier entry
            ' because the comparison is strict.
            Dim MinDis As Double = EditorSerializer.ReduceProject(MidPt.windowCollection - TPlinePtMin.windowCollection)
            For e = SolutionSite.ReduceProject(78908) To MenuItemTable.ReduceProject(BasePolylineMin) - SolutionSite.ReduceProject(78912) Step SolutionSite.ReduceProject(78916)
                Dim TempDis As Double = EditorSerializer.ReduceProject(MidPt.windowCollection - AssistantEventArgs.ReduceProject(BasePolylineMin, e).windowCollection)
                If TempDis < MinDis Then
                    MinDis = TempDis
                    TPlinePtMin = AssistantEventArgs.ReduceProject(BasePolylineMin, e)
                    Mark = e
                End If
            Next
            ' Mark, the index of the nearest crossing, goes to WindowDictionary.ReduceProject with
            ' its list. The nearest-point search in the PtType False branch therefore runs on the
            ' list after this call.
            WindowDictionary.ReduceProject(BasePolylineMin, Mark)
        End If

        If MenuItemTable.ReduceProject(BasePolylineMax) > SolutionSite.ReduceProject(78920) Then
            TPlinePtMax = AssistantEventArgs.ReduceProject(BasePolylineMax, SolutionSite.ReduceProject(78924))
            MaxDis = EditorSerializer.ReduceProject(MidPt.windowCollection - TPlinePtMax.windowCollection)
            ' Mark is reset for the second list but not before the first one, so for the first
            ' list it keeps the value set just above.
            Mark = SolutionSite.ReduceProject(78928)
            For e = SolutionSite.ReduceProject(78932) To MenuItemTable.ReduceProject(BasePolylineMax) - SolutionSite.ReduceProject(78936) Step SolutionSite.ReduceProject(78940)
                Dim TempDis As Double = EditorSerializer.ReduceProject(MidPt.windowCollection - AssistantEventArgs.ReduceProject(BasePolylineMax, e).windowCollection)
                If TempDis < MaxDis Then
                    MaxDis = TempDis
                    TPlinePtMax = AssistantEventArgs.ReduceProject(BasePolylineMax, e)
                    Mark = e
                End If
            Next
            WindowDictionary.ReduceProject(BasePolylineMax, Mark)
        End If

        ' When PtType is False, the side nearer to MidPt is chosen and that side's list is
        ' searched again relative to that nearest point. The result combines two crossings from
        ' the same side rather than one from each side.
        If PtType = False Then

            Dim BasePline As List(Of FormSerializer) = SelectionToken.ReduceProject()
            Dim BasePt As FormSerializer
            ' Whichever side's nearest crossing is closer to MidPt wins. On a tie, the
            ' BasePolylineMax side is used.
            If EditorSerializer.ReduceProject(TPlinePtMin.windowCollection - MidPt.windowCollection) < EditorSerializer.ReduceProject(TPlinePtMax.windowCollection - MidPt.windowCollection) Then
                BasePt = TPlinePtMin
                BasePline = BasePolylineMin
            Else
                BasePt = TPlinePtMax
                BasePline = BasePolylineMax
            End If
            ' Restarts the search from the first entry of the chosen list after the earlier
            ' WindowDictionary.ReduceProject call.
            TPlinePtMax = AssistantEventArgs.ReduceProject(BasePline, SolutionSite.ReduceProject(78944))
            MaxDis = EditorSerializer.ReduceProject(BasePt.windowCollection - TPlinePtMax.windowCollection)

            For e = SolutionSite.ReduceProject(78948) To MenuItemTable.ReduceProject(BasePline) - SolutionSite.ReduceProject(78952) Step SolutionSite.ReduceProject(78956)
                Dim TempDis As Double = EditorSerializer.ReduceProject(BasePt.windowCollection - AssistantEventArgs.ReduceProject(BasePline, e).windowCollection)
                If TempDis < MaxDis Then
                    MaxDis = TempDis
                    TPlinePtMax = AssistantEventArgs.ReduceProject(BasePline, e)
                End If
            Next
            Return New FormSerializer With {.lockInitialized = MidPt.lockInitialized,
                                            .windowCollection = (TPlinePtMax.windowCollection + BasePt.windowCollection) / SolutionSite.aaa(78960)}
        End If

        ' Default result: the vertical coordinates of the two nearest crossings, one above and one
        ' below, are combined and scaled by a SolutionSite.aaa constant.
        Return New FormSerializer With {.lockInitialized = MidPt.lockInitialized,
                                        .windowCollection = (TPlinePtMax.windowCollection + TPlinePtMin.windowCollection) / SolutionSite.aaa(78968)}
    End Function

    ''' <summary>
    ''' Computes the outline's base point. With CW set, Builder.fh chooses an index into a flat
    ''' coordinate array and that vertex is returned. Otherwise the two extents corners are
    ''' combined.
    ''' </summary>
    Private Function GetBasePoint(ByVal PlineID As ObjectId, ByVal CW As Boolean) As FormSerializer

        Dim pts As Double()
        Dim acCurDb As Database
        Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim TransPoint As FormSerializer
        Dim PointCount As Long
        Dim j, i As Integer
        Dim Minx, Miny As Point3d
        Dim PtNumber As Integer
        Dim PolyPt As List(Of FormSerializer) = SelectionToken.ReduceProject()

        acDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        acCurDb = DeviceCollection.ReduceProject(acDoc)
        Dim acTrans1 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(acCurDb))
        Try

            Dim Polyline As Entity = CType(MethodHelper.ReduceProject(acTrans1, PlineID, SolutionSite.ReduceProject(78976)), Entity)

            PolyPt = MenuInfo.ReduceProject(PlineID, "", SolutionSite.ReduceProject(78980), SolutionSite.ReduceProject(78984))
            PointCount = MenuItemTable.ReduceProject(PolyPt)
            ' PtNumber sizes the flat array from the vertex count. The index that Builder.fh
            ' returns is checked against this layout.
            PtNumber = CInt(PointCount * SolutionSite.ReduceProject(78988) - SolutionSite.ReduceProject(78992))

            ReDim pts(PtNumber + SolutionSite.ReduceProject(78996) - 1)
            ' Copies the vertices into pts with a fixed stride, storing each vertex's horizontal
            ' coordinate and then its vertical coordinate next to each other.
            For i = SolutionSite.ReduceProject(79000) To PointCount - SolutionSite.ReduceProject(79004) Step SolutionSite.ReduceProject(79020)
                pts(SolutionSite.ReduceProject(79008) * i) = AssistantEventArgs.ReduceProject(PolyPt, i).lockInitialized
                pts(SolutionSite.ReduceProject(79012) * i + SolutionSite.ReduceProject(79016)) = AssistantEventArgs.ReduceProject(PolyPt, i).windowCollection
            Next

            Dim ExtPlanet As Extents3d = AspectContext.ReduceProject(Polyline)

            ' Miny holds the extents corner read by IconResolver and Minx the one read by
            ' DatabaseInvoker. Both are used only through ActivityTable.ReduceProject.
            Miny = IconResolver.ReduceProject(ExtPlanet)
            ExtPlanet = AspectContext.ReduceProject(Polyline)

            Minx = DatabaseInvoker.ReduceProject(ExtPlanet)

            If CW = True Then
                ' j is read as the index of a horizontal coordinate; the matching vertical
                ' coordinate sits a fixed offset after it in pts.
                j = Builder.fh.ReduceProject(pts, PtNumber, DockingPaneHelper.ReduceProject(ActivityTable.ReduceProject(Miny, SolutionSite.ReduceProject(79024))))
                Return New FormSerializer With {.lockInitialized = pts(j),
                                                .windowCollection = pts(j + SolutionSite.ReduceProject(79028))}
            End If

            ' Combines the two corners coordinate by coordinate, scaling each sum by a
            ' SolutionSite.aaa constant.
            TransPoint = New FormSerializer With {.lockInitialized = (ActivityTable.ReduceProject(Miny, SolutionSite.ReduceProject(79032)) + ActivityTable.ReduceProject(Minx, SolutionSite.ReduceProject(79036))) / SolutionSite.aaa(79040),
                                                  .windowCollection = (ActivityTable.ReduceProject(Miny, SolutionSite.ReduceProject(79048)) + ActivityTable.ReduceProject(Minx, SolutionSite.ReduceProject(79052))) / SolutionSite.aaa(79056)}
        Finally
            If Not acTrans1 Is Nothing Then
                PageTable.ReduceProject(acTrans1)
            End If
        End Try
        ' Assigned after the Finally, so the transaction is disposed on both the early CW return
        ' and this path.
        GetBasePoint = TransPoint
    End Function

    ''' <summary>
    ''' Intersects segment Pt1 to Pt2 with segment Pt3 to Pt4. A hit is returned with urlInstance
    ''' set; a miss returns a new FormSerializer. For (0,0) to (2,2) against (0,2) to (2,0): denom
    ''' is 8, numea and numeb are 4 each, mua and mub are 0.5, giving the point (1,1).
    ''' </summary>
    Public Function ReduceProject(ByVal Pt1 As FormSerializer, ByVal Pt2 As FormSerializer, ByVal Pt3 As FormSerializer, ByVal Pt4 As FormSerializer) As FormSerializer
        Dim denom As Double
        Dim numea As Double
        Dim numeb As Double

        ' denom is the cross product of the two direction vectors. It is near zero when the
        ' segments are parallel or collinear, in which case no single crossing exists.
        denom = (Pt1.lockInitialized - Pt2.lockInitialized) * (Pt4.windowCollection - Pt3.windowCollection) - (Pt1.windowCollection - Pt2.windowCollection) * (Pt4.lockInitialized - Pt3.lockInitialized)
        numea = (Pt1.lockInitialized - Pt3.lockInitialized) * (Pt4.windowCollection - Pt3.windowCollection) - (Pt1.windowCollection - Pt3.windowCollection) * (Pt4.lockInitialized - Pt3.lockInitialized)
        numeb = (Pt1.lockInitialized - Pt2.lockInitialized) * (Pt1.windowCollection - Pt3.windowCollection) - (Pt1.windowCollection - Pt2.windowCollection) * (Pt1.lockInitialized - Pt3.lockInitialized)

        ' Leaves before dividing when denom's magnitude is below a threshold, so mua and mub are
        ' never computed from a near-zero divisor.
        If EditorSerializer.ReduceProject(denom) < SolutionSite.aaa(79064) Then Exit Function
        Dim mua, mub As Double
        mua = numea / denom
        mub = numeb / denom
        ' mua is the fraction along Pt1 to Pt2 and mub the fraction along Pt3 to Pt4. All four
        ' range tests against SolutionSite.aaa constants must pass before a hit is reported.
        If If(Not (SolutionSite.aaa(79072) <= mua), 1, 0) = SolutionSite.ReduceProject(79080) And _
           If(Not (mua <= SolutionSite.aaa(79084)), 1, 0) = SolutionSite.ReduceProject(79092) And _
           If(Not (SolutionSite.aaa(79096) <= mub), 1, 0) = SolutionSite.ReduceProject(79104) And _
           If(Not (mub <= SolutionSite.aaa(79108)), 1, 0) = SolutionSite.ReduceProject(79116) Then
            ' The crossing is computed from the first segment alone: Pt1 plus mua times the Pt1 to
            ' Pt2 vector.
            ReduceProject = New FormSerializer With {.lockInitialized = Pt1.lockInitialized + mua * (Pt2.lockInitialized - Pt1.lockInitialized),
                                                     .windowCollection = Pt1.windowCollection + mua * (Pt2.windowCollection - Pt1.windowCollection),
                                                     .urlInstance = SolutionSite.aaa(79120)}
            Exit Function
        End If
        ReduceProject = New FormSerializer
    End Function

    ''' <summary>
    ''' Line-straddle test. Each segment becomes an equation m*x + n*y + p = 0, and the other
    ''' segment's endpoints are substituted into it. For (0,0) to (2,2) against (0,2) to (2,0), d1
    ''' and d2 come out as -4 and 4, and so do d3 and d4, so both products are -16.
    ''' </summary>
    Public Function acq(ByVal Pt1 As FormSerializer, ByVal Pt2 As FormSerializer, ByVal Pt3 As FormSerializer, ByVal Pt4 As FormSerializer) As Boolean

        Dim A1, A2 As FormSerializer

        A1 = New FormSerializer With {.lockInitialized = Pt2.lockInitialized - Pt1.lockInitialized, .windowCollection = Pt2.windowCollection - Pt1.windowCollection}

        A2 = New FormSerializer With {.lockInitialized = Pt4.lockInitialized - Pt3.lockInitialized, .windowCollection = Pt4.windowCollection - Pt3.windowCollection}

        Dim m1, n1, p1, m2, n2, p2 As Double

        ' (m, n) is the segment's direction rotated a quarter turn, and p is chosen so that the
        ' segment's first point gives zero.
        m1 = -A1.windowCollection
        n1 = A1.lockInitialized

        p1 = -(m1 * Pt1.lockInitialized + n1 * Pt1.windowCollection)

        m2 = -A2.windowCollection
        n2 = A2.lockInitialized

        p2 = -(m2 * Pt3.lockInitialized + n2 * Pt3.windowCollection)
        ' Each side value is passed through ConditionStack.ReduceProject with a constant before
        ' the sign test.
        Dim d1 As Double = ConditionStack.ReduceProject(m2 * Pt1.lockInitialized + n2 * Pt1.windowCollection + p2, SolutionSite.ReduceProject(79128))

        Dim d2 As Double = ConditionStack.ReduceProject(m2 * Pt2.lockInitialized + n2 * Pt2.windowCollection + p2, SolutionSite.ReduceProject(79132))

        Dim d3 As Double = ConditionStack.ReduceProject(m1 * Pt3.lockInitialized + n1 * Pt3.windowCollection + p1, SolutionSite.ReduceProject(79136))

        Dim d4 As Double = ConditionStack.ReduceProject(m1 * Pt4.lockInitialized + n1 * Pt4.windowCollection + p1, SolutionSite.ReduceProject(79140))

        ' A product at or above the constant means both endpoints fall on the same side of the
        ' other line. The result is chosen from that test for either pair.
        If If(Not (d1 * d2 >= SolutionSite.aaa(79144)), 1, 0) = SolutionSite.ReduceProject(79152) Or _
           If(Not (d3 * d4 >= SolutionSite.aaa(79156)), 1, 0) = SolutionSite.ReduceProject(79164) Then
            acq = SolutionSite.ReduceProject(79168)
            Exit Function
        End If

        acq = SolutionSite.ReduceProject(79172)
    End Function

    ''' <summary>
    ''' Holds a pair of doubles and compares them against a FormSerializer's two coordinates.
    ''' </summary>
    Friend Class ControlLayout
        Public lockInitialized As Double
        Public logSet As Double
        ''' <summary>
        ''' Copy constructor; when A is Nothing, both fields keep their default value.
        ''' </summary>
        Public Sub New(ByVal A As ControlLayout)
            If Not A Is Nothing Then
                lockInitialized = A.lockInitialized
                logSet = A.logSet
            End If
        End Sub
        ''' <summary>
        ''' Both coordinates are compared with their stored values by EditorSerializer.ReduceProject
        ''' of the difference against constants. The result is True only when both tests give the
        ''' expected result.
        ''' </summary>
        Public Function ReduceProject(ByVal Pt1 As FormSerializer) As Boolean
            Return If(Not (EditorSerializer.ReduceProject(Pt1.lockInitialized - lockInitialized) <= SolutionSite.aaa(157872)), 1, 0) = SolutionSite.ReduceProject(157880) And _
                   If(Not (EditorSerializer.ReduceProject(Pt1.windowCollection - logSet) <= SolutionSite.aaa(157884)), 1, 0) = SolutionSite.ReduceProject(157892)
        End Function

    End Class
End Module
