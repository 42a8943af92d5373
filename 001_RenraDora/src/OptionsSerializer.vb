' Holds drawing-editor commands and the routines they call, all working on the active document's
' database. Each public command runs the same guard on ContextDictionary.fe and captures an
' ObjectId in a short transaction. When TemplateScope.ReduceProject() is false it may show a
' StreamLayout form, then tests TemplateScope again after ContextDictionary.acm(). It then shows
' forms and reads their fields. The two ReduceProject overloads walk a list of entity ids in one
' transaction, reading each Polyline or Circle and updating linked Lines, block attributes and
' polyline vertices. CloneMemory instead writes one XData list per entity, and state carried
' between steps lives in ContextDictionary fields such as fq, ft, fp, fe and fj.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports ACSM = Autodesk.AutoCAD.ApplicationServices

''' <summary>
''' The module has no fields of its own, so anything a later call needs, such as the selection or
''' the settings source, is passed as an argument or kept in ContextDictionary.
''' </summary>
Module OptionsSerializer

    ''' <summary>
    ''' Command that checks the add-in may run, captures id, and shows the SymbolService form.
    ''' RegistryFactory does the work only when the form reports bolDoDuplicate.
    ''' </summary>
    Public Sub ReduceProject()
        ' If the check on ContextDictionary.fe fails, the object returned by fe.aan() is handed to
        ' AspectProvider and the command returns before any document or transaction is touched.
        If Not ContextDictionary.fe.ReduceProject() Then
            AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Exit Sub
        End If
        Dim id As ObjectId
        Dim ss(DriveQueue.ReduceProject(71480) - 1) As Double
        Dim vr(DriveQueue.ReduceProject(71484) - 1) As Integer
        Dim oj(DriveQueue.ReduceProject(71488) - 1) As Object
        ' db and ed both come from this one document, so the transactions opened later in the
        ' command all run against the same database.
        Dim adokum As ACSM.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(adokum)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(adokum)
        Dim rev As Integer
        ' This transaction exists only to obtain id from ResourceEventArgs. RegistryAttribute is
        ' called on it before the Using block disposes it, and the same id is passed to
        ' ImageSerializer at the end of the command.
        Using doctrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            id = ResourceEventArgs.ReduceProject(db)
            RegistryAttribute.ReduceProject(doctrans)
        End Using
        ' Runs only when TemplateScope.ReduceProject() is false. A match with the DriveQueue value
        ' shows a StreamLayout form, and any other value ends the command. An exception anywhere
        ' in the Try is swallowed, so a failure here falls through to the second TemplateScope
        ' test.
        If Not TemplateScope.ReduceProject() Then
            Try
                ' The first argument combines TemplateScope.lockInitialized with two
                ' OutlineProvider values through AddinLayout and ResourceOptions.
                ' PartitionSettings turns it, with one more OutlineProvider value and two
                ' DriveQueue values, into the integer tested next.
                rev = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905), DriveQueue.ReduceProject(71492), DriveQueue.ReduceProject(71496))
                If rev = DriveQueue.ReduceProject(71500) Then
                    AspectProvider.ReduceProject(New StreamLayout)
                Else
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If
        ' acm() runs before TemplateScope is tested again, so this second test sees any change
        ' made while the StreamLayout form was open; if it is still false, nothing further
        ' happens.
        ContextDictionary.acm()
        If Not TemplateScope.ReduceProject() Then Exit Sub
        ' aff is handed to AspectProvider, and its bolDoDuplicate field is read only after that
        ' call returns.
        Dim aff As New SymbolService
        AspectProvider.ReduceProject(aff)
        ' RegistryFactory receives the same form instance, so it runs before DeviceAttribute is
        ' called on aff; DeviceAttribute is reached on both branches.
        If aff.bolDoDuplicate Then
            RegistryFactory.ReduceProject(aff)
        Else
            DeviceAttribute.ReduceProject(aff)
            Exit Sub
        End If
        ' ack() and the final ImageSerializer step are reached only on the bolDoDuplicate path,
        ' using the id captured in the first transaction.
        DeviceAttribute.ReduceProject(aff)
        ContextDictionary.ack()
        Using doctrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            ImageSerializer.ReduceProject(db, id)
            RegistryAttribute.ReduceProject(doctrans)
        End Using
    End Sub

    ''' <summary>
    ''' Command with the same guard, id capture and StreamLayout gate as ReduceProject(). It asks a
    ''' DeviceInvoker form for a list of ObjectIds, stores that list in ContextDictionary.ft, and
    ''' hands it with a SolutionToken form to ContextDictionary.ReduceProject.
    ''' </summary>
    Public Sub OrderBookmark()
        If Not ContextDictionary.fe.ReduceProject() Then
            AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Exit Sub
        End If
        Dim id As ObjectId
        Dim ss(DriveQueue.ReduceProject(71504) - 1) As Double
        Dim vr(DriveQueue.ReduceProject(71508) - 1) As Integer
        Dim oj(DriveQueue.ReduceProject(71512) - 1) As Object
        Dim adokum As ACSM.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(adokum)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(adokum)
        ' Like the other commands, this first transaction only captures id for the ImageSerializer
        ' call at the end.
        Using doctrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            id = ResourceEventArgs.ReduceProject(db)
            RegistryAttribute.ReduceProject(doctrans)
        End Using
        Dim rev As Integer
        ' Same StreamLayout gate as in ReduceProject(); a swallowed exception leaves rev at its
        ' default and continues to the acm() call.
        If Not TemplateScope.ReduceProject() Then
            Try
                rev = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905), DriveQueue.ReduceProject(71516), DriveQueue.ReduceProject(71520))
                If rev = DriveQueue.ReduceProject(71524) Then
                    AspectProvider.ReduceProject(New StreamLayout)
                Else
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If
        ContextDictionary.acm()
        If Not TemplateScope.ReduceProject() Then Exit Sub
        ' The form is set up before it is shown: PartitionSite receives the same OutlineProvider
        ' value used in the gate, and myBool, idx and idxa are set from DriveQueue.
        Dim parsmod As New DeviceInvoker
        PartitionSite.ReduceProject(parsmod, OutlineProvider.ReduceProject(13905))
        parsmod.myBool = DriveQueue.ReduceProject(71528)
        parsmod.idx = DriveQueue.ReduceProject(71532)
        parsmod.idxa = DriveQueue.ReduceProject(71536)
        AspectProvider.ReduceProject(parsmod)
        ' myString and myIntsNumbers must be read before DeviceAttribute releases parsmod.
        ContextDictionary.fq = parsmod.myString
        Dim lopoin As List(Of ObjectId) = parsmod.myIntsNumbers
        DeviceAttribute.ReduceProject(parsmod)
        ' StreamAttribute gives the size of lopoin. A size equal to the first DriveQueue value
        ' ends the command, and a size above the second calls ContextDictionary.DisposeAspect()
        ' before the list is stored.
        If StreamAttribute.ReduceProject(lopoin) = DriveQueue.ReduceProject(71540) Then Exit Sub
        If StreamAttribute.ReduceProject(lopoin) > DriveQueue.ReduceProject(71544) Then ContextDictionary.DisposeAspect()
        ' ft holds the selection on ContextDictionary beyond this method, and it is assigned
        ' before the SolutionToken form is shown.
        ContextDictionary.ft = lopoin
        Dim aff As New SolutionToken
        AspectProvider.ReduceProject(aff)
        ' zf decides whether ContextDictionary.ReduceProject processes lopoin with the form's
        ' settings. Otherwise the form goes to DeviceAttribute and the command returns without
        ' touching the drawing again.
        If aff.zf Then
            ContextDictionary.ReduceProject(lopoin, aff)
        Else
            DeviceAttribute.ReduceProject(aff)
            Exit Sub
        End If
        DeviceAttribute.ReduceProject(aff)
        ContextDictionary.ack()
        ' Same closing step as ReduceProject(): a fresh transaction passes db and the id captured
        ' at the start to ImageSerializer.
        Using doctrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            ImageSerializer.ReduceProject(db, id)
            RegistryAttribute.ReduceProject(doctrans)
        End Using
    End Sub

    ''' <summary>
    ''' Walks every id in lopoin inside one transaction. For each Polyline or Circle it builds mscl,
    ''' a list of AssemblyScope points, and for each point updates a connected Line, the attributes
    ''' of a linked block reference, and the matching polyline vertex. noip goes to GetVertices and
    ''' to every DirectoryFactory call. dim_ is searched for a matching point, and unit is searched
    ''' for the MethodProvider between two points.
    ''' </summary>
    Public Sub ReduceProject(ByVal lopoin As List(Of ObjectId), _
                                        ByVal noip As Integer, _
                                        ByVal dim_ As List(Of AssemblyScope), _
                                        ByVal unit As List(Of MethodProvider))
        ' fz and labz are created once and passed to ReadXData for every entity, so the labz test
        ' inside the point loop works on whatever the latest ReadXData call left in it.
        Dim fz As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim labz As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As ACSM.Document
        Dim j1 As Long
        Dim line_ As AssemblyScope
        Dim line2 As MethodProvider
        Dim mscl As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim oo As Object
        ' spjn1 is declared outside both loops and is set only when i1 equals a DriveQueue value.
        ' The last-point branch pairs with it, so that branch relies on an earlier iteration,
        ' possibly for an earlier entity, having set it.
        Dim spj As AssemblyScope = Nothing
        Dim spjn1 As AssemblyScope = Nothing
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using tx As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For Each id As ObjectId In lopoin
                ' Each id is opened through LineInfo in the shared transaction tx. Entities that
                ' are neither Polyline nor Circle are skipped without any message.
                Dim en As Entity = LineInfo.ReduceProject(tx, id, DriveQueue.ReduceProject(72876))
                If TypeOf en Is Polyline Or TypeOf en Is Circle Then
                    Dim tmpspl As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), id, fz, labz)
                    Dim mscl2 As AssemblyScope
                    If TypeOf en Is Polyline Then
                        ' A polyline rebuilds mscl from its own points. A circle instead makes
                        ' mscl one entry, built from three of its values.
                        mscl = TemplateScope.GetVertices(id, "", DriveQueue.ReduceProject(72880) <> 0, noip)
                    Else
                        ' The assignment from Entity to Circle relies on the TypeOf test above,
                        ' since the Polyline case has already been taken.
                        Dim enc As Circle = en
                        TemplateHelper.ReduceProject(enc)
                        mscl2 = New AssemblyScope With {.lockInitialized = QueueSet.ReduceProject(DiskProvider.ReduceProject(enc)), .windowCollection = MethodDictionary.ReduceProject(DiskProvider.ReduceProject(enc)), .urlInstance = PcitureToken.ReduceProject(DiskProvider.ReduceProject(enc))}
                        mscl = SelectionDictionary.ReduceProject()
                        DatabaseManager.ReduceProject(mscl, mscl2)
                        ' The circle's three coordinates are passed through DirectoryFactory with
                        ' noip and written back as its new centre through AddinScope. A circle is
                        ' therefore moved here, not only read.
                        Dim spjn As Double() = New Double(DriveQueue.ReduceProject(72884) - 1) {}
                        spjn(DriveQueue.ReduceProject(72888)) = DirectoryFactory.ReduceProject(mscl2.lockInitialized, noip)
                        spjn(DriveQueue.ReduceProject(72892)) = DirectoryFactory.ReduceProject(mscl2.windowCollection, noip)
                        spjn(DriveQueue.ReduceProject(72896)) = DirectoryFactory.ReduceProject(mscl2.urlInstance, noip)
                        Dim newCenter As Point3d
                        ConnectionConverter.ReduceProject(newCenter, spjn)
                        AddinScope.ReduceProject(enc, newCenter)
                    End If

                    ' NumbOfPl2 is mscl's size from MenuItemResolver minus a DriveQueue value. The
                    ' start and step of the loop also come from DriveQueue, so the range of i1
                    ' depends entirely on those values.
                    Dim NumbOfPl2 As Long = (MenuItemResolver.ReduceProject(mscl) - DriveQueue.ReduceProject(72900))
                    For i1 As Long = DriveQueue.ReduceProject(72904) To NumbOfPl2 Step DriveQueue.ReduceProject(73020)
                        ' acm() is called once per point, inside the transaction, before any point
                        ' is changed.
                        ContextDictionary.acm()
                        spj = New AssemblyScope
                        line_ = New AssemblyScope

                        ' spj.aw becomes this entity's id only when labz is above the size
                        ' threshold and the selected labz entry, converted by
                        ' ConfigTable.OrderBookmark, passes the StoreStream test with an
                        ' OutlineProvider value. Both other paths use
                        ' WindowEditor.ReduceProject().
                        If (SymbolResolver.ReduceProject(labz)) > DriveQueue.ReduceProject(72908) Then
                            If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(labz, DriveQueue.ReduceProject(72912))), OutlineProvider.ReduceProject(5295)) Then
                                spj.aw = id
                            Else
                                spj.aw = WindowEditor.ReduceProject()
                            End If
                        Else
                            spj.aw = WindowEditor.ReduceProject()
                        End If

                        ' spj copies only lockInitialized and windowCollection from point i1, so
                        ' urlInstance from a circle's point is not carried into spj.
                        spj.lockInitialized = ImageService.ReduceProject(mscl, i1).lockInitialized
                        spj.windowCollection = ImageService.ReduceProject(mscl, i1).windowCollection
                        ' While i1 plus an offset still lies within mscl, the partner is a later
                        ' point. Otherwise the point pairs with spjn1, which closes the chain back
                        ' to the saved point. fj then looks in unit for the MethodProvider between
                        ' the two coordinate pairs.
                        If i1 + DriveQueue.ReduceProject(72916) <= MenuItemResolver.ReduceProject(mscl) - DriveQueue.ReduceProject(72920) Then
                            If i1 = DriveQueue.ReduceProject(72924) Then spjn1 = ImageService.ReduceProject(mscl, i1)
                            line_ = ImageService.ReduceProject(mscl, i1 + DriveQueue.ReduceProject(72928))
                            line2 = ContextDictionary.fj.ReduceProject(unit, spj.lockInitialized, spj.windowCollection, line_.lockInitialized, line_.windowCollection)
                        Else
                            line_ = spjn1
                            line2 = ContextDictionary.fj.ReduceProject(unit, spj.lockInitialized, spj.windowCollection, spjn1.lockInitialized, spjn1.windowCollection)
                        End If
                        ' When dim_ holds a match, spj is replaced by that entry. This discards
                        ' the aw set above and brings in the entry's own ar for the block step
                        ' below.
                        j1 = ContextDictionary.fe.OrderBookmark(dim_, spj)
                        If j1 <> DriveQueue.ReduceProject(72932) Then
                            spj = ImageService.ReduceProject(dim_, j1)
                        End If
                        ' Point i1 in mscl is overwritten with its coordinates passed through
                        ' DirectoryFactory and noip. spj took the unconverted values first, so the
                        ' comparison at the block step compares spj with the rewritten point.
                        ResourceStream.ReduceProject(mscl, i1, New AssemblyScope With {.lockInitialized = DirectoryFactory.ReduceProject(ImageService.ReduceProject(mscl, i1).lockInitialized, noip), .windowCollection = DirectoryFactory.ReduceProject(ImageService.ReduceProject(mscl, i1).windowCollection, noip)})
                        ' The Line named by line2.extraValue is changed only when MethodResolver
                        ' accepts it. Its start comes from spj and its end from line_, each pair
                        ' converted through DirectoryFactory with noip.
                        If MethodResolver.ReduceProject(line2.extraValue, Nothing, DriveQueue.ReduceProject(72936) <> 0) Then
                            Dim ln As Autodesk.AutoCAD.DatabaseServices.Line = LineInfo.ReduceProject(tx, line2.extraValue, DriveQueue.ReduceProject(72940))
                            Dim mls As Double() = New Double(DriveQueue.ReduceProject(72944) - 1) {}
                            mls(DriveQueue.ReduceProject(72948)) = DirectoryFactory.ReduceProject(spj.lockInitialized, noip)
                            mls(DriveQueue.ReduceProject(72952)) = DirectoryFactory.ReduceProject(spj.windowCollection, noip)
                            Dim lineStart As Point3d
                            ConnectionConverter.ReduceProject(lineStart, mls)
                            PartitionProvider.ReduceProject(ln, lineStart)
                            ' mls is refilled for the end point, so any slot not written again
                            ' keeps its value from the start point.
                            mls(DriveQueue.ReduceProject(72956)) = DirectoryFactory.ReduceProject(line_.lockInitialized, noip)
                            mls(DriveQueue.ReduceProject(72960)) = DirectoryFactory.ReduceProject(line_.windowCollection, noip)
                            Dim lineEnd As Point3d
                            ConnectionConverter.ReduceProject(lineEnd, mls)
                            StubCollection.ReduceProject(ln, lineEnd)
                        End If
                        ' VB's And evaluates both sides, so SolutionSerializer and the Is Nothing
                        ' test always both run. Comparing each test with DriveQueue(...) <> 0
                        ' makes the required outcome come from the value table.
                        If SolutionSerializer.ReduceProject(spj.ar, WindowEditor.ReduceProject()) And spj.ar Is Nothing = (DriveQueue.ReduceProject(72964) <> 0) Then
                            ' A chained = parses as (a = b) = flag, so each side compares an
                            ' equality result with a Boolean from DriveQueue. Or evaluates both
                            ' sides.
                            If spj.lockInitialized = ImageService.ReduceProject(mscl, i1).lockInitialized = (DriveQueue.ReduceProject(72968) <> 0) Or spj.windowCollection = ImageService.ReduceProject(mscl, i1).windowCollection = (DriveQueue.ReduceProject(72972) <> 0) Then
                                ' The block reference spj.ar is opened, and colID is built from
                                ' point i1 of mscl, which now holds the converted coordinates. It
                                ' is stored in oo and passed to Activity together with an
                                ' OutlineProvider name and a fresh argument array.
                                Dim ob As BlockReference = LineInfo.ReduceProject(tx, spj.ar, DriveQueue.ReduceProject(72976))

                                Dim colID As Point3d
                                ProcessSerializer.ReduceProject(colID, ImageService.ReduceProject(mscl, i1).lockInitialized, ImageService.ReduceProject(mscl, i1).windowCollection, DriveQueue.aaa(72980))
                                oo = colID
                                Dim att As AttributeCollection = AddinEditor.ReduceProject(ob)
                                ' Both name tests run for every attribute, so an attribute whose
                                ' DatabaseDictionary value satisfies both DeviceLoader comparisons
                                ' is written twice, and the second text wins.
                                For Each idd As ObjectId In att
                                    Dim attr As AttributeReference = CType(LineInfo.ReduceProject(tx, idd, DriveQueue.ReduceProject(72988)), AttributeReference)
                                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attr), OutlineProvider.ReduceProject(14110), DriveQueue.ReduceProject(72992) <> 0) = DriveQueue.ReduceProject(72996) Then
                                        TemplateContext.ReduceProject(attr, ConfigTable.OrderBookmark(Activity.ReduceProject(oo, Nothing, OutlineProvider.ReduceProject(14110), New Object(DriveQueue.ReduceProject(73000) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attr), OutlineProvider.ReduceProject(14113), DriveQueue.ReduceProject(73004) <> 0) = DriveQueue.ReduceProject(73008) Then
                                        TemplateContext.ReduceProject(attr, ConfigTable.OrderBookmark(Activity.ReduceProject(oo, Nothing, OutlineProvider.ReduceProject(14113), New Object(DriveQueue.ReduceProject(73012) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                Next
                                ' FileOptions receives the block reference and the same colID
                                ' value after all its attributes have been handled.
                                FileOptions.ReduceProject(ob, oo)

                            End If
                        End If
                        ' For polylines, vertex i1 of the polyline opened from StubQueue(en) is
                        ' set from point i1 of mscl, which by now holds converted coordinates. Any
                        ' exception is swallowed, so the remaining points are still processed.
                        If TypeOf en Is Polyline Then
                            Try
                                Dim plv2s As Polyline = LineInfo.ReduceProject(tx, StubQueue.ReduceProject(en), DriveQueue.ReduceProject(73016))
                                Dim vertex As Point2d
                                EmulatorTable.ReduceProject(vertex, ImageService.ReduceProject(mscl, i1).lockInitialized, ImageService.ReduceProject(mscl, i1).windowCollection)
                                SelectionScope.ReduceProject(plv2s, i1, vertex)
                            Catch ex As Exception
                            End Try
                        End If
                    Next

                End If
            Next
            ' RegistryAttribute runs once, after every id, so the changes from all entities share
            ' this single transaction.
            RegistryAttribute.ReduceProject(tx)
        End Using

    End Sub

    ''' <summary>
    ''' Does the same per-entity work as the four-argument overload. It also reports progress
    ''' through LineLoader with the text exre and the counter iEn, and can stop early when
    ''' DockingPaneLayout accepts LineLoader.fz.
    ''' </summary>
    Public Sub ReduceProject(ByVal lopoin As List(Of ObjectId), _
                                        ByVal noip As Integer, _
                                        ByVal dim_ As List(Of AssemblyScope), _
                                        ByVal unit As List(Of MethodProvider), ByVal exre As String)
        Dim fz As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim labz As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As ACSM.Document
        Dim j1 As Long
        Dim iEn As Integer
        Dim line_ As AssemblyScope
        Dim line2 As MethodProvider
        Dim mscl As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim spj As AssemblyScope = Nothing
        Dim spjn1 As AssemblyScope = Nothing
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        ' iEn starts at a DriveQueue value and is advanced by another after each entity, so it
        ' tracks the position of the current id in lopoin.
        iEn = DriveQueue.ReduceProject(73024)
        Using tx As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For Each id As ObjectId In lopoin

                Dim en As Entity = LineInfo.ReduceProject(tx, id, DriveQueue.ReduceProject(73028))
                ' LineLoader receives exre, a start value, the size of lopoin minus a DriveQueue
                ' value, and the current iEn. This runs before the type test, so entities that are
                ' skipped still advance the progress.
                LineLoader.ReduceProject(exre, DriveQueue.ReduceProject(73032), StreamAttribute.ReduceProject(lopoin) - DriveQueue.ReduceProject(73036), iEn)
                iEn += DriveQueue.ReduceProject(73040)


                ' Exit Sub inside the Using leaves without reaching the RegistryAttribute call at
                ' the end, so the transaction is disposed without that call, even for entities
                ' already changed.
                If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(73044) <> 0, DriveQueue.ReduceProject(73048) <> 0) Then

                    Exit Sub
                End If
                If TypeOf en Is Polyline Or TypeOf en Is Circle Then
                    Dim tmpspl As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), id, fz, labz)
                    Dim mscl2 As AssemblyScope
                    If TypeOf en Is Polyline Then
                        ' Polyline points come from GetVertices with noip. A circle instead gets a
                        ' one-entry mscl and a new centre, exactly as in the four-argument
                        ' overload.
                        mscl = TemplateScope.GetVertices(id, "", DriveQueue.ReduceProject(73052) <> 0, noip)
                    Else
                        Dim enc As Circle = en
                        TemplateHelper.ReduceProject(enc)

                        mscl2 = New AssemblyScope With {.lockInitialized = QueueSet.ReduceProject(DiskProvider.ReduceProject(enc)), .windowCollection = MethodDictionary.ReduceProject(DiskProvider.ReduceProject(enc)), .urlInstance = PcitureToken.ReduceProject(DiskProvider.ReduceProject(enc))}
                        mscl = SelectionDictionary.ReduceProject()
                        DatabaseManager.ReduceProject(mscl, mscl2)
                        Dim spjn As Double() = New Double(DriveQueue.ReduceProject(73056) - 1) {}
                        spjn(DriveQueue.ReduceProject(73060)) = DirectoryFactory.ReduceProject(mscl2.lockInitialized, noip)
                        spjn(DriveQueue.ReduceProject(73064)) = DirectoryFactory.ReduceProject(mscl2.windowCollection, noip)
                        spjn(DriveQueue.ReduceProject(73068)) = DirectoryFactory.ReduceProject(mscl2.urlInstance, noip)
                        Dim newCenter As Point3d
                        ConnectionConverter.ReduceProject(newCenter, spjn)
                        AddinScope.ReduceProject(enc, newCenter)
                    End If

                    Dim NumbOfPl2 As Long = (MenuItemResolver.ReduceProject(mscl) - DriveQueue.ReduceProject(73072))
                    ' The loop range and step here come from their own DriveQueue entries, not
                    ' from those used in the four-argument overload.
                    For i1 As Long = DriveQueue.ReduceProject(73076) To NumbOfPl2 Step DriveQueue.ReduceProject(73192)
                        ContextDictionary.acm()
                        spj = New AssemblyScope
                        line_ = New AssemblyScope

                        ' Same test for aw as above: the entity id is used only when labz is large
                        ' enough and its selected entry passes StoreStream.
                        If (SymbolResolver.ReduceProject(labz)) > DriveQueue.ReduceProject(73080) Then
                            If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(labz, DriveQueue.ReduceProject(73084))), OutlineProvider.ReduceProject(5295)) Then
                                spj.aw = id
                            Else
                                spj.aw = WindowEditor.ReduceProject()
                            End If
                        Else
                            spj.aw = WindowEditor.ReduceProject()
                        End If

                        spj.lockInitialized = ImageService.ReduceProject(mscl, i1).lockInitialized
                        spj.windowCollection = ImageService.ReduceProject(mscl, i1).windowCollection
                        ' The last point again pairs with spjn1, which is kept from an earlier
                        ' iteration or an earlier entity.
                        If i1 + DriveQueue.ReduceProject(73088) <= MenuItemResolver.ReduceProject(mscl) - DriveQueue.ReduceProject(73092) Then
                            If i1 = DriveQueue.ReduceProject(73096) Then spjn1 = ImageService.ReduceProject(mscl, i1)
                            line_ = ImageService.ReduceProject(mscl, i1 + DriveQueue.ReduceProject(73100))
                            line2 = ContextDictionary.fj.ReduceProject(unit, spj.lockInitialized, spj.windowCollection, line_.lockInitialized, line_.windowCollection)
                        Else
                            line_ = spjn1
                            line2 = ContextDictionary.fj.ReduceProject(unit, spj.lockInitialized, spj.windowCollection, spjn1.lockInitialized, spjn1.windowCollection)
                        End If
                        j1 = ContextDictionary.fe.OrderBookmark(dim_, spj)
                        If j1 <> DriveQueue.ReduceProject(73104) Then
                            spj = ImageService.ReduceProject(dim_, j1)
                        End If
                        ' The conversion of point i1 happens after spj is filled and before the
                        ' Line and block steps, as in the four-argument overload.
                        ResourceStream.ReduceProject(mscl, i1, New AssemblyScope With {.lockInitialized = DirectoryFactory.ReduceProject(ImageService.ReduceProject(mscl, i1).lockInitialized, noip), .windowCollection = DirectoryFactory.ReduceProject(ImageService.ReduceProject(mscl, i1).windowCollection, noip)})

                        If MethodResolver.ReduceProject(line2.extraValue, Nothing, DriveQueue.ReduceProject(73108) <> 0) Then
                            Dim ln As Autodesk.AutoCAD.DatabaseServices.Line = LineInfo.ReduceProject(tx, line2.extraValue, DriveQueue.ReduceProject(73112))
                            Dim mls As Double() = New Double(DriveQueue.ReduceProject(73116) - 1) {}
                            mls(DriveQueue.ReduceProject(73120)) = DirectoryFactory.ReduceProject(spj.lockInitialized, noip)
                            mls(DriveQueue.ReduceProject(73124)) = DirectoryFactory.ReduceProject(spj.windowCollection, noip)
                            Dim lineStart As Point3d
                            ConnectionConverter.ReduceProject(lineStart, mls)
                            PartitionProvider.ReduceProject(ln, lineStart)
                            mls(DriveQueue.ReduceProject(73128)) = DirectoryFactory.ReduceProject(line_.lockInitialized, noip)
                            mls(DriveQueue.ReduceProject(73132)) = DirectoryFactory.ReduceProject(line_.windowCollection, noip)
                            Dim lineEnd As Point3d
                            ConnectionConverter.ReduceProject(lineEnd, mls)
                            StubCollection.ReduceProject(ln, lineEnd)

                        End If

                        ' As above, And and Or evaluate both operands, and each equality is
                        ' compared with a Boolean taken from DriveQueue.
                        If SolutionSerializer.ReduceProject(spj.ar, WindowEditor.ReduceProject()) And spj.ar Is Nothing = (DriveQueue.ReduceProject(73136) <> 0) Then
                            If spj.lockInitialized = ImageService.ReduceProject(mscl, i1).lockInitialized = (DriveQueue.ReduceProject(73140) <> 0) Or spj.windowCollection = ImageService.ReduceProject(mscl, i1).windowCollection = (DriveQueue.ReduceProject(73144) <> 0) Then
                                Dim ob As BlockReference = LineInfo.ReduceProject(tx, spj.ar, DriveQueue.ReduceProject(73148))

                                Dim colID As Point3d
                                ' colID goes straight to Activity and FileOptions here, where the
                                ' four-argument overload first copies it into oo.
                                ProcessSerializer.ReduceProject(colID, ImageService.ReduceProject(mscl, i1).lockInitialized, ImageService.ReduceProject(mscl, i1).windowCollection, DriveQueue.aaa(73152))

                                Dim att As AttributeCollection = AddinEditor.ReduceProject(ob)
                                For Each idd As ObjectId In att
                                    Dim attr As AttributeReference = CType(LineInfo.ReduceProject(tx, idd, DriveQueue.ReduceProject(73160)), AttributeReference)
                                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attr), OutlineProvider.ReduceProject(14110), DriveQueue.ReduceProject(73164) <> 0) = DriveQueue.ReduceProject(73168) Then
                                        TemplateContext.ReduceProject(attr, ConfigTable.OrderBookmark(Activity.ReduceProject(colID, Nothing, OutlineProvider.ReduceProject(14110), New Object(DriveQueue.ReduceProject(73172) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                    If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attr), OutlineProvider.ReduceProject(14113), DriveQueue.ReduceProject(73176) <> 0) = DriveQueue.ReduceProject(73180) Then
                                        TemplateContext.ReduceProject(attr, ConfigTable.OrderBookmark(Activity.ReduceProject(colID, Nothing, OutlineProvider.ReduceProject(14113), New Object(DriveQueue.ReduceProject(73184) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                Next
                                FileOptions.ReduceProject(ob, colID)

                            End If
                        End If

                        ' Errors while setting vertex i1 are swallowed, so one bad vertex does not
                        ' stop the other points or entities.
                        If TypeOf en Is Polyline Then
                            Try
                                Dim plv2s As Polyline = LineInfo.ReduceProject(tx, StubQueue.ReduceProject(en), DriveQueue.ReduceProject(73188))
                                Dim vertex As Point2d
                                EmulatorTable.ReduceProject(vertex, ImageService.ReduceProject(mscl, i1).lockInitialized, ImageService.ReduceProject(mscl, i1).windowCollection)
                                SelectionScope.ReduceProject(plv2s, i1, vertex)
                            Catch ex As Exception
                            End Try
                        End If
                    Next

                End If
            Next
            RegistryAttribute.ReduceProject(tx)
        End Using
    End Sub

    ''' <summary>
    ''' Builds a reduced copy SSnew of ss. SSnew starts with two values taken from ss; then, for
    ''' each i, the VectorLoader sum of differences from anchor J1 is compared with
    ''' VectorLoader(opip). One outcome sets fail from one DriveQueue value. The other sets fail
    ''' from another and moves J1 to i. Whenever fail is true, ss(i) and its offset partner are
    ''' appended.
    ''' </summary>
    Private Function ReduceProject(ByRef ss As Double(), ByRef opip As Double, ByRef nj As Long) As Boolean
        Dim i As Integer
        Dim fail As Boolean
        ' lastindex is the length of ss minus a DriveQueue value. Both the For limit and the early
        ' exit below are measured from it.
        Dim lastindex As Integer = ss.Length - DriveQueue.ReduceProject(73436)
        Dim i1 As Integer = DriveQueue.ReduceProject(73440)
        Dim J1 As Integer = DriveQueue.ReduceProject(73444)
        Dim SSnew(DriveQueue.ReduceProject(73448) - 1) As Double
        SSnew(DriveQueue.ReduceProject(73452)) = ss(DriveQueue.ReduceProject(73456))
        SSnew(DriveQueue.ReduceProject(73460)) = ss(DriveQueue.ReduceProject(73464))
        ' The loop also leaves once i reaches lastindex minus a DriveQueue value. Reads of ss at i
        ' plus an offset therefore stop short of the For limit.
        For i = DriveQueue.ReduceProject(73468) To lastindex Step DriveQueue.ReduceProject(73536)
            If VectorLoader.ReduceProject(ss(J1) - ss(i), DriveQueue.aaa(73472)) + VectorLoader.ReduceProject(ss(J1 + DriveQueue.ReduceProject(73480)) - ss(i + DriveQueue.ReduceProject(73484)), DriveQueue.aaa(73488)) < VectorLoader.ReduceProject(opip, DriveQueue.aaa(73496)) Then
                fail = DriveQueue.ReduceProject(73504)
            Else
                fail = DriveQueue.ReduceProject(73508)
                J1 = i
            End If
            If fail Then
                ' Each kept pair grows SSnew with ReDim Preserve, and i1 then advances, so i1
                ' always marks the next free slot.
                ReDim Preserve SSnew(i1 + DriveQueue.ReduceProject(73512) + DriveQueue.ReduceProject(73516) - 1)
                SSnew(i1) = ss(i)
                SSnew(i1 + DriveQueue.ReduceProject(73520)) = ss(i + DriveQueue.ReduceProject(73524))
                i1 += DriveQueue.ReduceProject(73528)
            End If
            If i >= lastindex - DriveQueue.ReduceProject(73532) Then Exit For
        Next
        ' If SSnew ends longer than the threshold, the caller's ss now refers to SSnew and nj gets
        ' StubOptions of the old count minus the new one, both divided by the same DriveQueue.aaa
        ' value. For example, 12 and 8 with a divisor of 2 give 6 − 4 = 2. Otherwise ss and nj
        ' keep the caller's values.
        If SSnew.Length > DriveQueue.ReduceProject(73540) Then
            ReDim ss(SSnew.Length - DriveQueue.ReduceProject(73544) + DriveQueue.ReduceProject(73548) - 1)
            ss = SSnew
            ReduceProject = DriveQueue.ReduceProject(73552)
            nj = StubOptions.ReduceProject((lastindex + DriveQueue.ReduceProject(73556)) / DriveQueue.aaa(73560) - SSnew.Length / DriveQueue.aaa(73568))
        Else
            ReduceProject = DriveQueue.ReduceProject(73576)
        End If
    End Function

    ''' <summary>
    ''' For each id that ImageAttribute.acv returns for exre, this reads the entity's points, builds
    ''' splScale from them, and visits each segment between consecutive points. fe.ReduceProject
    ''' fills mscl_arr and splLL for the segment from splLineLength, step1 and the two end points.
    ''' Each returned point that passes the splScale test is inserted into the polyline at index k
    ''' through FunctionLayout.
    ''' </summary>
    Private Sub ReduceProject(ByVal exre As String, _
                     ByVal mscl As List(Of AssemblyScope), ByVal splLineLength As List(Of Double))

        Dim bul(DriveQueue.ReduceProject(73580) - 1) As Double

        Dim j As Long
        Dim k As Long
        Dim mscl_arr As AssemblyScope()

        Dim splLL As Double()

        Dim splScale As New List(Of AssemblyScope)
        Dim mscl2 As AssemblyScope
        Dim line_ As AssemblyScope

        Dim opls As List(Of Object)
        Dim akt As List(Of Integer)
        Dim lateArgs(DriveQueue.ReduceProject(73584) - 1) As Object
        lateArgs(DriveQueue.ReduceProject(73588)) = DriveQueue.ReduceProject(73592)
        ' bulnum and step1 are both read from ContextDictionary.fp through BuilderToken, each call
        ' with its own new argument array. bulnum is the second DirectoryFactory argument for
        ' inserted points, and step1 goes to fe.ReduceProject.
        Dim bulnum As Integer = DiskInfo.ReduceProject(XmlFileCollection.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lateArgs, Nothing)))
        lateArgs = New Object(DriveQueue.ReduceProject(73596) - 1) {}
        lateArgs(DriveQueue.ReduceProject(73600)) = DriveQueue.ReduceProject(73604)
        Dim step1 As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lateArgs, Nothing))))
        Dim listbul As List(Of ObjectId) = FileSite.ReduceProject()

        listbul = ImageAttribute.acv(exre)
        Dim adokum As ACSM.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(adokum)

        Using tx As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))

            For j = DriveQueue.ReduceProject(73608) To StreamAttribute.ReduceProject(listbul) - DriveQueue.ReduceProject(73612) Step DriveQueue.ReduceProject(73760)


                opls = MemoryAttribute.ReduceProject()
                akt = DeploymentTable.ReduceProject()

                Dim tmpspl As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(listbul, j), akt, opls)

                ' An id is skipped when its XData, read into opls and akt, has enough entries and
                ' the selected entry passes DockingPaneLayout.
                If SymbolResolver.ReduceProject(opls) > DriveQueue.ReduceProject(73616) Then
                    If DockingPaneLayout.ReduceProject(ReferenceDesigner.ReduceProject(opls, DriveQueue.ReduceProject(73620)), DriveQueue.ReduceProject(73624), DriveQueue.ReduceProject(73628) <> 0) Then
                        Continue For
                    End If
                End If

                Dim splLayer As Entity = LineInfo.ReduceProject(tx, BitmapLoader.ReduceProject(listbul, j), DriveQueue.ReduceProject(73632))
                ' The mscl parameter is overwritten here for every id, so each polyline works only
                ' on its own points from GetVertices.
                mscl = TemplateScope.GetVertices(BitmapLoader.ReduceProject(listbul, j), "", DriveQueue.ReduceProject(73636) <> 0, DriveQueue.ReduceProject(73640))


                ' splScale is rebuilt from mscl for every id. For polylines, DatabaseManager
                ' receives one of splScale's own entries, the same call that put a circle's point
                ' into a fresh mscl above.
                splScale = ProcessAttribute.ReduceProject(mscl)

                ' flagCircle starts from a DriveQueue value and is replaced by MenuItemLayout only
                ' for polylines.
                Dim flagCircle As Boolean = DriveQueue.ReduceProject(73644)
                If TypeOf splLayer Is Polyline Then
                    Dim plCl As Polyline = CType(splLayer, Polyline)
                    flagCircle = MenuItemLayout.ReduceProject(plCl)

                    DatabaseManager.ReduceProject(splScale, ImageService.ReduceProject(splScale, DriveQueue.ReduceProject(73648)))
                End If
                ' ndf is mscl's size when flagCircle is true and that size minus a DriveQueue
                ' value otherwise, so the flag changes how many segments the loop below visits.
                Dim ndf As Long
                If flagCircle Then ndf = MenuItemResolver.ReduceProject(mscl)
                If flagCircle = False Then ndf = MenuItemResolver.ReduceProject(mscl) - DriveQueue.ReduceProject(73652)
                ' k is the insertion index, reset for each polyline. It advances once per segment
                ' and once per inserted vertex, so later inserts land past the earlier ones.
                k = DriveQueue.ReduceProject(73656)
                For i1 As Long = DriveQueue.ReduceProject(73660) To ndf - DriveQueue.ReduceProject(73664) Step DriveQueue.ReduceProject(73756)

                    ' line_, the far end of the segment, is a later point unless this test fails,
                    ' in which case it wraps to a fixed index set by DriveQueue.
                    If (i1 = ndf - DriveQueue.ReduceProject(73668)) = (DriveQueue.ReduceProject(73672) <> 0) Or flagCircle = (DriveQueue.ReduceProject(73676) <> 0) Then
                        line_ = ImageService.ReduceProject(mscl, i1 + DriveQueue.ReduceProject(73680))
                    Else
                        line_ = ImageService.ReduceProject(mscl, DriveQueue.ReduceProject(73684))
                    End If
                    mscl2 = ImageService.ReduceProject(mscl, i1)

                    k = DriveQueue.ReduceProject(73688) + k
                    ' mscl_arr and splLL are tested after this call and cleared at the end of each
                    ' segment. A segment whose call leaves mscl_arr as Nothing adds nothing, and
                    ' results from an earlier segment are never reused.
                    ContextDictionary.fe.ReduceProject(splLineLength, mscl_arr, splLL, step1, mscl2, line_)
                    If mscl_arr IsNot Nothing Then

                        If mscl_arr.Length <> DriveQueue.ReduceProject(73692) Then
                            ' The other fe.ReduceProject overload is called with splLL, mscl_arr
                            ' and an index range over mscl_arr before the points are walked.
                            ContextDictionary.fe.ReduceProject(splLL, mscl_arr, DriveQueue.ReduceProject(73696), (mscl_arr.Length - DriveQueue.ReduceProject(73700)))
                            For j1 As Long = DriveQueue.ReduceProject(73708) To (mscl_arr.Length - DriveQueue.ReduceProject(73704)) Step DriveQueue.ReduceProject(73752)
                                mscl2 = mscl_arr(j1)
                                bul(DriveQueue.ReduceProject(73712)) = DirectoryFactory.ReduceProject(mscl2.lockInitialized, bulnum)
                                bul(DriveQueue.ReduceProject(73716)) = DirectoryFactory.ReduceProject(mscl2.windowCollection, bulnum)
                                Try
                                    ' Each candidate point is checked against splScale. The Try
                                    ' swallows an error from one point, so the remaining points of
                                    ' the segment are still tried.
                                    If ContextDictionary.fe.ReduceProject(splScale, mscl2) = DriveQueue.ReduceProject(73720) Then
                                        Dim plv2 As Polyline = CType(splLayer, Polyline)
                                        TemplateHelper.ReduceProject(splLayer)
                                        Dim vertex As Point2d
                                        GroupProvider.ReduceProject(vertex, bul)
                                        ' The vertex from bul is inserted at index k with three
                                        ' DriveQueue.aaa values, and k then moves past it.
                                        FunctionLayout.ReduceProject(plv2, k, vertex, DriveQueue.aaa(73724), DriveQueue.aaa(73732), DriveQueue.aaa(73740))
                                        k = k + DriveQueue.ReduceProject(73748)
                                    End If
                                Catch ex As Exception
                                End Try
                            Next
                        End If

                        mscl_arr = Nothing
                        splLL = Nothing
                    End If
                Next


            Next
            ' All inserts from every polyline are in this one transaction, which RegistryAttribute
            ' handles once at the end.
            RegistryAttribute.ReduceProject(tx)
        End Using

    End Sub

    ''' <summary>
    ''' Command with the same guard and StreamLayout gate, taking its ids from a DeviceInvoker form.
    ''' Each vertex of each entity must match an entry in mscl, which is built from
    ''' ContextDictionary.fp. For every matched vertex the entry's ar, au and a point made from its
    ''' coordinates are collected, and one XData list per entity is written through
    ''' DomainSerializer.OrderBookmark.
    ''' </summary>
    Public Sub CloneMemory()
        ' copyopip lives outside the loops and is overwritten by ProcessSerializer for every
        ' matched vertex before it is passed on.
        Dim copyopip As Point3d
        If Not ContextDictionary.fe.ReduceProject() Then
            AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Exit Sub
        End If
        Dim id As ObjectId
        Dim ss(DriveQueue.ReduceProject(74220) - 1) As Double
        Dim vr(DriveQueue.ReduceProject(74224) - 1) As Integer
        Dim oj(DriveQueue.ReduceProject(74228) - 1) As Object
        Dim adokum As ACSM.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(adokum)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(adokum)
        Dim azw As Integer
        Using doctrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            id = ResourceEventArgs.ReduceProject(db)
            RegistryAttribute.ReduceProject(doctrans)
        End Using
        If Not TemplateScope.ReduceProject() Then
            Try
                azw = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905), DriveQueue.ReduceProject(74232), DriveQueue.ReduceProject(74236))
                If azw = DriveQueue.ReduceProject(74240) Then
                    AspectProvider.ReduceProject(New StreamLayout)
                Else
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If
        ContextDictionary.acm()
        If Not TemplateScope.ReduceProject() Then Exit Sub
        Dim parsmod As New DeviceInvoker
        PartitionSite.ReduceProject(parsmod, OutlineProvider.ReduceProject(13905))
        parsmod.myBool = DriveQueue.ReduceProject(74244)
        parsmod.idx = DriveQueue.ReduceProject(74248)
        parsmod.idxa = DriveQueue.ReduceProject(74252)
        AspectProvider.ReduceProject(parsmod)
        ContextDictionary.fq = parsmod.myString
        Dim lopoin As List(Of ObjectId) = parsmod.myIntsNumbers
        DeviceAttribute.ReduceProject(parsmod)
        ' The command returns when the size of the returned list equals the DriveQueue value.
        If StreamAttribute.ReduceProject(lopoin) = DriveQueue.ReduceProject(74256) Then Exit Sub
        Dim lateArgs(DriveQueue.ReduceProject(74260) - 1) As Object
        lateArgs(DriveQueue.ReduceProject(74264)) = DriveQueue.ReduceProject(74268)
        ' mscl is built once from the value BuilderToken reads from fp and is searched for every
        ' vertex of every entity.
        Dim mscl As List(Of AssemblyScope) = PcitureCollection.OrderBookmark(XmlFileCollection.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, lateArgs, Nothing)), DriveQueue.ReduceProject(74272) <> 0)
        Using doctrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For j1 As Integer = DriveQueue.ReduceProject(74276) To StreamAttribute.ReduceProject(lopoin) - DriveQueue.ReduceProject(74280) Step DriveQueue.ReduceProject(74332)
                ' akt and opls are new for each entity, so each XData record holds only that
                ' entity's entries. Each FormOptions call on akt is followed by a ToolbarProvider
                ' call on opls, so the two lists advance in step.
                Dim opls As List(Of Object) = MemoryAttribute.ReduceProject()
                Dim akt As List(Of Integer) = DeploymentTable.ReduceProject()
                FormOptions.ReduceProject(akt, DriveQueue.ReduceProject(74284))
                ToolbarProvider.ReduceProject(opls, OutlineProvider.ReduceProject(16053))
                Dim msc2 As List(Of AssemblyScope) = TemplateScope.GetVertices(BitmapLoader.ReduceProject(lopoin, j1), "", DriveQueue.ReduceProject(74288) <> 0, DriveQueue.ReduceProject(74292))
                For i1 As Integer = DriveQueue.ReduceProject(74296) To MenuItemResolver.ReduceProject(msc2) - DriveQueue.ReduceProject(74300) Step DriveQueue.ReduceProject(74328)
                    Dim line_ As AssemblyScope = ImageService.ReduceProject(msc2, i1)
                    Dim j As Integer = ContextDictionary.fe.OrderBookmark(mscl, line_)
                    ' A vertex with no match in mscl shows an OutlineProvider message and calls
                    ' OutlineService on the transaction. The command then returns from inside the
                    ' Using without reaching RegistryAttribute, even if earlier entities were
                    ' already written.
                    If j = DriveQueue.ReduceProject(74304) Then
                        Dim dr As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(16070))
                        OutlineService.ReduceProject(doctrans)
                        Exit Sub

                    End If
                    ' Three pairs are added for a matched entry: ar converted through
                    ' XmlFileCollection, au as it stands, and copyopip built from lockInitialized
                    ' and windowCollection.
                    Dim picas As AssemblyScope = ImageService.ReduceProject(mscl, j)
                    FormOptions.ReduceProject(akt, DriveQueue.ReduceProject(74308))
                    ToolbarProvider.ReduceProject(opls, XmlFileCollection.ReduceProject(picas.ar))
                    FormOptions.ReduceProject(akt, DriveQueue.ReduceProject(74312))
                    ToolbarProvider.ReduceProject(opls, picas.au)
                    FormOptions.ReduceProject(akt, DriveQueue.ReduceProject(74316))
                    ProcessSerializer.ReduceProject(copyopip, picas.lockInitialized, picas.windowCollection, DriveQueue.aaa(74320))
                    ToolbarProvider.ReduceProject(opls, copyopip)
                Next
                ' The XData for entity j1 is written only after all its vertices have matched, so
                ' an entity that stops partway gets no record.
                DomainSerializer.OrderBookmark(BitmapLoader.ReduceProject(lopoin, j1), akt, opls)
            Next


            ' RegistryAttribute is reached only when every vertex of every entity found a match.
            RegistryAttribute.ReduceProject(doctrans)
        End Using
    End Sub

End Module
