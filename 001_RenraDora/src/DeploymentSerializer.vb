' Creates one MText label for each entity picked in a form. The label text is built from values
' read from the entity's extended data, and the label is placed at a point computed from the
' entity's vertex list and two points read through QueueInfo. The Sub OrderBookmark runs the whole
' command: gates, prompts, the picking form, a per-entity loop with a cancellable progress
' display, and a closing message. For each entity it asks the public ReduceProject(ObjectId,
' Boolean) for a position. That function starts from the private OrderBookmark and, unless told to
' return at once, passes the entity's edges to the private ray overload, which uses the four-point
' ReduceProject to find crossings. Each routine that reads the drawing opens its own transaction
' on the active document's database, and the module keeps no fields, so values pass only through
' arguments and return values.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows.Forms

Friend Module DeploymentSerializer

    ''' <summary>
    ''' Runs the labeling command. Two gates can end it before anything is read. A form then
    ''' supplies the entity IDs, and a message box answer stored in srotje chooses how each position
    ''' is computed. Each ID then gets one pass that either adds a label or reports an error and
    ''' moves on. The closing message is shown only when the loop was not cancelled through the
    ''' progress check.
    ''' </summary>
    Public Sub OrderBookmark()
        Dim targetID As ObjectId = Nothing
        Dim targetPoint As Point3d = Nothing

        ' When the first gate returns False, a dialog built from ContextDictionary.fe.aan() is
        ' shown and the command ends before any prompt or drawing access. The dialog's result is
        ' not used.
        If ContextDictionary.fe.ReduceProject() = False Then
            Dim loginPrompt As DialogResult = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Exit Sub
        End If

        Dim polyIDTable As List(Of ObjectId) = FileSite.ReduceProject()

        Dim ptIDTable(0 To DriveQueue.ReduceProject(78348) - 1) As Integer
        Dim ptObjectTable(0 To DriveQueue.ReduceProject(78352) - 1) As Object
        Dim columnNumberTable(0 To DriveQueue.ReduceProject(78356) - 1) As Integer
        Dim columnObjectTable(0 To DriveQueue.ReduceProject(78360) - 1) As Object
        ' Both lists go to DomainSerializer.ReadXData for every entity. The inner loop then walks
        ' columnTable's count and reads controlLineTable at the same index, so controlLineTable
        ' needs at least as many items as columnTable after each call.
        Dim columnTable As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim controlLineTable As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim parameterArray(0 To DriveQueue.ReduceProject(78364) - 1) As Double
        Dim menuText As MText = Nothing
        ' If the second gate fails, a message box is built from texts joined with
        ' TemplateScope.lockInitialized. Only the answer matching a DriveQueue constant goes on to
        ' show a StreamLayout form; any other answer ends the command.
        If TemplateScope.ReduceProject() = False Then
            Dim openVBE As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(15714), CType(DriveQueue.ReduceProject(78368), MessageBoxButtons), CType(DriveQueue.ReduceProject(78372), MessageBoxIcon))
            If openVBE <> DriveQueue.ReduceProject(78376) Then Exit Sub
            Dim function1 As DialogResult = AspectProvider.ReduceProject(New StreamLayout())
        End If
        ' The gate is read again after the StreamLayout form has closed, so the command goes on
        ' only if the gate passes at this point.
        If TemplateScope.ReduceProject() = False Then Exit Sub
        ' Every value read below follows the same pattern. An argument array sized and filled from
        ' DriveQueue constants is passed with ContextDictionary.fp to BuilderToken, and the result
        ' is converted. A fresh array is built before each such read.
        Dim indexArgs As Object() = New Object(DriveQueue.ReduceProject(78380) - 1) {}
        indexArgs(DriveQueue.ReduceProject(78384)) = DriveQueue.ReduceProject(78388)
        Dim maxLengthText As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, indexArgs, Nothing))
        indexArgs = New Object(DriveQueue.ReduceProject(78392) - 1) {}
        indexArgs(DriveQueue.ReduceProject(78396)) = DriveQueue.ReduceProject(78400)
        ' LenghtText is given to EmulatorToken for each MText and is also the factor applied to
        ' curObjectNum for FunctionStack. For example, a curObjectNum of 6 with a LenghtText of
        ' 2.5 passes 15, and a LenghtText of 0 makes that value 0 for every label.
        Dim LenghtText As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, indexArgs, Nothing))))

        ' ATT is the picking form. Its title comes from an OutlineProvider text, and its three
        ' Boolean fields are set from constants before AspectProvider shows it.
        Dim ATT As New DeviceInvoker
        PartitionSite.ReduceProject(ATT, OutlineProvider.ReduceProject(17522))

        ATT.myBool = (DriveQueue.ReduceProject(78404) <> 0)
        ATT.idx = (DriveQueue.ReduceProject(78408) <> 0)
        ATT.idxa = (DriveQueue.ReduceProject(78412) <> 0)
        Dim openForm As DialogResult = AspectProvider.ReduceProject(ATT)
        ' The picked IDs come from the form's myIntsNumbers list and replace the list made earlier. They are
        ' read before the form is passed to DeviceAttribute.ReduceProject.
        polyIDTable = ATT.myIntsNumbers
        DeviceAttribute.ReduceProject(ATT)

        ' The command ends when StreamAttribute's number for the picked list equals a constant.
        ' The same number bounds the loop below and the progress range.
        If StreamAttribute.ReduceProject(polyIDTable) = DriveQueue.ReduceProject(78416) Then Exit Sub
        ' srotje is later passed as returnSerializer for every entity. One answer takes each
        ' position straight from the private OrderBookmark, and the other sends it through the ray
        ' search.
        Dim closePrompt As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(17591), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(17670)), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(17759)), TemplateScope.lockInitialized), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(17824)), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(17891))), OutlineProvider.ReduceProject(17978), CType(DriveQueue.ReduceProject(78420), MessageBoxButtons), CType(DriveQueue.ReduceProject(78424), MessageBoxIcon))
        Dim srotje As Boolean
        If closePrompt = DriveQueue.ReduceProject(78428) Then
            srotje = (DriveQueue.ReduceProject(78432) <> 0)
        Else
            srotje = (DriveQueue.ReduceProject(78436) <> 0)
        End If
        Dim adoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(adoc)
        indexArgs = New Object(DriveQueue.ReduceProject(78440) - 1) {}
        indexArgs(DriveQueue.ReduceProject(78444)) = DriveQueue.ReduceProject(78448)
        ' ptSampleName is read once and given to TextFileSite with each new MText, so every label
        ' made in this run gets the same value.
        Dim ptSampleName As String = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, indexArgs, Nothing))
        Dim printSample As Boolean = DeploymentCollection.ReduceProject(ptSampleName)
        ' A check on LineLoader.fz before the progress display starts lets the command stop before
        ' any label is created.
        If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(78452) <> 0, DriveQueue.ReduceProject(78456) <> 0) = True Then
            Exit Sub
        End If
        ' The progress range runs from a constant up to the picked count less a constant. Each
        ' pass later reports maxPt against that same range.
        LineLoader.ReduceProject(OutlineProvider.ReduceProject(18069), DriveQueue.ReduceProject(78460), StreamAttribute.ReduceProject(polyIDTable) - DriveQueue.ReduceProject(78464))
        indexArgs = New Object(DriveQueue.ReduceProject(78468) - 1) {}
        indexArgs(DriveQueue.ReduceProject(78472)) = DriveQueue.ReduceProject(78476)
        ' maxTitle is read once and handed to ImageAttribute with each new label's ObjectId, after
        ' that label's transaction has been released.
        Dim maxTitle As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, indexArgs, Nothing))
        Dim maxPrint As Boolean = ImageAttribute.ReduceProject(maxTitle)
        Dim maxPt As Integer
        Dim i As Integer
        ' One pass per picked ID, with maxPt indexing polyIDTable through BitmapLoader. An
        ' exception anywhere in a pass is reported by the outer Catch, and the loop continues with
        ' the next ID.
        For maxPt = DriveQueue.ReduceProject(78480) To StreamAttribute.ReduceProject(polyIDTable) - DriveQueue.ReduceProject(78484) Step DriveQueue.ReduceProject(78744)
            Try
                ' curTableRec is the anchor for this entity. Its lockInitialized and
                ' windowCollection are later passed to ProcessSerializer while targetPoint is
                ' prepared.
                Dim curTableRec As AssemblyScope = ReduceProject(BitmapLoader.ReduceProject(polyIDTable, maxPt), srotje)
                ' ReadXData receives an OutlineProvider name, this entity's ID and the two lists,
                ' which the loop below then reads for this entity.
                Dim ptTable As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(polyIDTable, maxPt), columnTable, controlLineTable)
                ' Items are copied into columnObjectTable by position. The array is not cleared
                ' between entities, so a slot that this entity's columns do not reach keeps the
                ' value from an earlier entity.
                For i = DriveQueue.ReduceProject(78488) To PcitureLoader.ReduceProject(columnTable) - DriveQueue.ReduceProject(78492) Step DriveQueue.ReduceProject(78496)
                    columnObjectTable(i) = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(controlLineTable, i))
                Next
                ' After a completed For loop, i holds one step past the last index visited, or the
                ' start value when columnTable is empty. This test is therefore a check on how
                ' many columns were read. An entity that fails it gets no label and no
                ' transaction.
                If i >= DriveQueue.ReduceProject(78500) Then
                    Dim ptObjectName As String
                    ' A DockingPaneLayout test on one column decides which of two column slots
                    ' supplies the starting text of ptObjectName.
                    If DockingPaneLayout.ReduceProject(columnObjectTable(DriveQueue.ReduceProject(78504)), DriveQueue.ReduceProject(78508), DriveQueue.ReduceProject(78512) <> 0) Then
                        ptObjectName = ResourceOptions.ReduceProject(columnObjectTable(DriveQueue.ReduceProject(78516)))
                    Else
                        ptObjectName = ResourceOptions.ReduceProject(columnObjectTable(DriveQueue.ReduceProject(78520)))
                    End If
                    indexArgs = New Object(DriveQueue.ReduceProject(78524) - 1) {}
                    indexArgs(DriveQueue.ReduceProject(78528)) = DriveQueue.ReduceProject(78532)
                    ' ptObjectName is passed through ContextDictionary.ff together with a value
                    ' read through fp and converted by three calls. curObjectNum is derived from
                    ' the result, so it reflects the text after this step.
                    ptObjectName = ContextDictionary.ff.ReduceProject(ptObjectName, DatabaseSerializer.ReduceProject(AssemblyTable.ReduceProject(XmlFileCollection.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, indexArgs, Nothing)))))
                    ' curObjectNum starts as PackageAttribute's number for the text less a
                    ' constant. The branches below can only raise it, never lower it.
                    Dim curObjectNum As Double = PackageAttribute.ReduceProject(ptObjectName) - DriveQueue.ReduceProject(78536)
                    targetID = Nothing
                    ' Each entity gets its own transaction. The inner Catch reports an error but
                    ' still lets RegistryAttribute run on acadT, and the Finally passes acadT to
                    ' NetworkEditor whenever it is not Nothing.
                    Dim acadT As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                    Try
                        Try
                            ' The label is created only when DeviceLoader's result for
                            ' ptObjectName differs from a constant. Otherwise the transaction
                            ' closes with nothing added and targetID stays Null.
                            If DeviceLoader.ReduceProject(ptObjectName, String.Empty, DriveQueue.ReduceProject(78540) <> 0) <> DriveQueue.ReduceProject(78544) Then

                                ' The block table and then its model space record are opened, each
                                ' with a mode taken from a DriveQueue constant. The new MText is
                                ' later handed to DriveInfo together with acadMS.
                                Dim acadBT As BlockTable = LineInfo.ReduceProject(acadT, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(78548), OpenMode))
                                Dim acadMS As BlockTableRecord = LineInfo.ReduceProject(acadT, StoreDictionary.ReduceProject(acadBT, BlockTableRecord.ModelSpace), CType(DriveQueue.ReduceProject(78552), OpenMode))
                                ' ptObjectLevel takes its number from one of two columns, chosen
                                ' by a DockingPaneLayout test. It feeds both the text added to the
                                ' name and the later raising of curObjectNum.
                                Dim ptObjectLevel As Double = WindowSerializer.ReduceProject(If(DockingPaneLayout.ReduceProject(columnObjectTable(DriveQueue.ReduceProject(78556)), DriveQueue.aaa(78560), DriveQueue.ReduceProject(78568) <> 0), columnObjectTable(DriveQueue.ReduceProject(78576)), columnObjectTable(DriveQueue.ReduceProject(78572))))

                                indexArgs = New Object(DriveQueue.ReduceProject(78580) - 1) {}
                                indexArgs(DriveQueue.ReduceProject(78584)) = DriveQueue.ReduceProject(78588)
                                ' The name is changed only when this combined test passes. The
                                ' test joins a value read through fp, a test on another column,
                                ' and whether ptObjectLevel equals a constant.
                                If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(EditorSet.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, indexArgs, Nothing), DriveQueue.ReduceProject(78592) <> 0, DriveQueue.ReduceProject(78596) <> 0), MenuLoader.ReduceProject(BookmarkToken.ReduceProject(columnObjectTable(DriveQueue.ReduceProject(78600)), DriveQueue.ReduceProject(78604), DriveQueue.ReduceProject(78608) <> 0), If(ptObjectLevel = DriveQueue.aaa(78612), 1, 0) = DriveQueue.ReduceProject(78620)))) Then
                                    ' `And` here evaluates both StoreStream calls. When both
                                    ' return True, the name is rebuilt from seven parts in this
                                    ' order: an OutlineProvider text, the name, a second
                                    ' OutlineProvider text, a column value, the first marker, the
                                    ' formatted level, and the second marker.
                                    If StoreStream.ReduceProject(ptObjectName, OutlineProvider.ReduceProject(10522)) And StoreStream.ReduceProject(ptObjectName, OutlineProvider.ReduceProject(13881)) Then
                                        Dim nameParts As String() = New String(DriveQueue.ReduceProject(78624) - 1) {}
                                        nameParts(DriveQueue.ReduceProject(78628)) = OutlineProvider.ReduceProject(18140)
                                        nameParts(DriveQueue.ReduceProject(78632)) = ptObjectName
                                        nameParts(DriveQueue.ReduceProject(78636)) = OutlineProvider.ReduceProject(18147)
                                        nameParts(DriveQueue.ReduceProject(78640)) = ConfigTable.OrderBookmark(columnObjectTable(DriveQueue.ReduceProject(78644)))
                                        nameParts(DriveQueue.ReduceProject(78648)) = OutlineProvider.ReduceProject(10522)
                                        nameParts(DriveQueue.ReduceProject(78652)) = BitmapProvider.ReduceProject(StubOptions.ReduceProject(ptObjectLevel))
                                        nameParts(DriveQueue.ReduceProject(78656)) = OutlineProvider.ReduceProject(13881)
                                        ptObjectName = ComponentScope.ReduceProject(nameParts)
                                        ' The threshold adds PackageAttribute's numbers for the
                                        ' column value and for the formatted level, each less a
                                        ' constant, plus another constant. curObjectNum is raised
                                        ' to that threshold only when it is below it.
                                        If curObjectNum < PackageAttribute.ReduceProject(ConfigTable.OrderBookmark(columnObjectTable(DriveQueue.ReduceProject(78660)))) - DriveQueue.ReduceProject(78664) + PackageAttribute.ReduceProject(BitmapProvider.ReduceProject(StubOptions.ReduceProject(ptObjectLevel))) - DriveQueue.ReduceProject(78668) + DriveQueue.ReduceProject(78672) Then
                                            curObjectNum = PackageAttribute.ReduceProject(ConfigTable.OrderBookmark(columnObjectTable(DriveQueue.ReduceProject(78676)))) - DriveQueue.ReduceProject(78680) + PackageAttribute.ReduceProject(BitmapProvider.ReduceProject(StubOptions.ReduceProject(ptObjectLevel))) - DriveQueue.ReduceProject(78684) + DriveQueue.ReduceProject(78688)
                                        End If
                                    Else
                                        ' Otherwise AssemblySet builds the name from the same two
                                        ' OutlineProvider texts and the level formatted by
                                        ' BitmapProvider alone. curObjectNum is raised only to
                                        ' that level text's number less a constant.
                                        Dim newType As String = AssemblySet.ReduceProject(OutlineProvider.ReduceProject(18140), ptObjectName, OutlineProvider.ReduceProject(18147), BitmapProvider.ReduceProject(ptObjectLevel))
                                        ptObjectName = newType
                                        If curObjectNum < PackageAttribute.ReduceProject(BitmapProvider.ReduceProject(ptObjectLevel)) - DriveQueue.ReduceProject(78692) Then curObjectNum = PackageAttribute.ReduceProject(BitmapProvider.ReduceProject(ptObjectLevel)) - DriveQueue.ReduceProject(78696)
                                    End If
                                End If
                                ' The MText is made and prepared first, and each property is set
                                ' before it is handed to model space. targetPoint goes through
                                ' ProcessSerializer with curTableRec's two coordinates before
                                ' ConfigLayout receives it.
                                menuText = DialogSerializer.ReduceProject()
                                ToolboxToken.ReduceProject(menuText)
                                ProcessSerializer.ReduceProject(targetPoint, curTableRec.lockInitialized, curTableRec.windowCollection, DriveQueue.aaa(78700))
                                ConfigLayout.ReduceProject(menuText, targetPoint)
                                EmulatorToken.ReduceProject(menuText, LenghtText)
                                TemplateToken.ReduceProject(menuText, ptObjectName)
                                indexArgs = New Object(DriveQueue.ReduceProject(78708) - 1) {}
                                indexArgs(DriveQueue.ReduceProject(78712)) = DriveQueue.ReduceProject(78716)
                                PcitureEventArgs.ReduceProject(menuText, ConfigLoader.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, indexArgs, Nothing)))
                                FunctionStack.ReduceProject(menuText, curObjectNum * LenghtText)
                                TextFileSite.ReduceProject(menuText, ptSampleName)
                                QueueAttribute.ReduceProject(menuText, CType(DriveQueue.ReduceProject(78720), AttachmentPoint))

                                ' DriveInfo gets model space and the MText and returns an
                                ' ObjectId. DiskSettings then gets acadT, the MText and a flag.
                                ' targetID is read only after both succeed, so a throw in either
                                ' leaves it Null.
                                Dim acadCursor As ObjectId = DriveInfo.ReduceProject(acadMS, menuText)
                                DiskSettings.ReduceProject(acadT, menuText, DriveQueue.ReduceProject(78724) <> 0)
                                targetID = StubQueue.ReduceProject(menuText)

                            End If
                        Catch ex As System.Exception
                            ' After the report and PartitionOptions, control falls through to
                            ' RegistryAttribute on acadT, so a failed label leaves through the
                            ' same path as a good one.
                            ConditionService.ReduceProject(ex)
                            PartitionOptions.ReduceProject()
                        End Try
                        RegistryAttribute.ReduceProject(acadT)
                    Finally
                        If (acadT IsNot Nothing) Then NetworkEditor.ReduceProject(acadT)
                    End Try
                    ' targetID is reset for each polyline, so only an ID assigned in this pass is
                    ' passed on.
                    If Not targetID.IsNull Then ImageAttribute.ReduceProject(maxTitle, Nothing, targetID)
                End If
            Catch ex As System.Exception
                ' The outer Catch covers failures outside the transaction, such as ReadXData or
                ' the position calculation. The progress update below still runs for that pass.
                ConditionService.ReduceProject(ex)
                PartitionOptions.ReduceProject()
            End Try
            ' Progress is reported after every pass, including failed ones, with maxPt as the
            ' current position.
            LineLoader.ReduceProject(OutlineProvider.ReduceProject(18069), DriveQueue.ReduceProject(78728), StreamAttribute.ReduceProject(polyIDTable) - DriveQueue.ReduceProject(78732), maxPt)
            ' The check on LineLoader.fz is repeated every pass. A True result closes the progress
            ' display and ends the command without the closing message.
            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(78736) <> 0, DriveQueue.ReduceProject(78740) <> 0) = True Then
                LineLoader.ReduceProject()
                Exit Sub
            End If
        Next

        LineLoader.ReduceProject()
        ' The closing message joins an OutlineProvider text, maxPt formatted by FormTable, a
        ' TemplateScope.lockInitialized separator, another text, and maxLengthText read at the
        ' start. Because the loop ran to its end, maxPt holds one step past its last index.
        Dim TItle As String = ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(15459), FormTable.ReduceProject(maxPt)), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(17456)), maxLengthText))
        Dim EndPrompt As DialogResult = PartitionSettings.ReduceProject(TItle, OutlineProvider.ReduceProject(16475), CType(DriveQueue.ReduceProject(78748), MessageBoxButtons), CType(DriveQueue.ReduceProject(78752), MessageBoxIcon))
        LineLoader.ReduceProject()
    End Sub
    ''' <summary>
    ''' Returns the label position for one entity. The private OrderBookmark supplies the first
    ''' answer, which is returned unchanged when returnSerializer is True or the vertex list is
    ''' short. Otherwise the vertex list becomes a list of consecutive segments, a start point pt0
    ''' is built from two points read from the entity, and both go to the private ray overload
    ''' together with hasCollision.
    ''' </summary>
    Public Function ReduceProject(ByVal id As ObjectId, ByVal returnSerializer As Boolean) As AssemblyScope
        Dim actualSerializer As List(Of MethodProvider)
        Dim workingSerializer As List(Of MethodProvider)
        Dim firstSerializer As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        workingSerializer = XmlFileInvoker.ReduceProject()
        actualSerializer = XmlFileInvoker.ReduceProject()
        ' The vertex list comes from GetVertices with options from DriveQueue constants, the same
        ' call the private OrderBookmark makes.
        firstSerializer = TemplateScope.GetVertices(id, String.Empty, DriveQueue.ReduceProject(78756) <> 0, DriveQueue.ReduceProject(78760))
        Dim hasCollision As Boolean

        Dim result As AssemblyScope = OrderBookmark(id, returnSerializer)
        ' hasCollision is ContextDictionary.fe's answer for the converted vertex list and the
        ' first position. It matters only past the early return, where it picks the private
        ' overload's final branch.
        hasCollision = ContextDictionary.fe.ReduceProject(OptionsHelper.ReduceProject(firstSerializer), result.lockInitialized, result.windowCollection)

        ' `Or` evaluates both sides, so MenuItemResolver runs even when returnSerializer is True.
        If returnSerializer Or MenuItemResolver.ReduceProject(firstSerializer) < DriveQueue.ReduceProject(78764) Then Return result
        ' The first and last vertices are compared on each coordinate. When either test passes,
        ' DatabaseManager gets the list and the vertex at a constant index, the same call used
        ' later to add crossings, before the segments are built.
        Dim ct1 As AssemblyScope = ImageService.ReduceProject(firstSerializer, DriveQueue.ReduceProject(78768))
        Dim xcode1 As Double = ct1.lockInitialized
        Dim ct1end As AssemblyScope = ImageService.ReduceProject(firstSerializer, MenuItemResolver.ReduceProject(firstSerializer) - DriveQueue.ReduceProject(78772))
        Dim xcode1end As Boolean = If(xcode1 = ct1end.lockInitialized, 1, 0) = DriveQueue.ReduceProject(78776)
        Dim ct2 As AssemblyScope = ImageService.ReduceProject(firstSerializer, DriveQueue.ReduceProject(78780))
        Dim xcode2 As Double = ct2.windowCollection
        Dim ct2end As AssemblyScope = ImageService.ReduceProject(firstSerializer, MenuItemResolver.ReduceProject(firstSerializer) - DriveQueue.ReduceProject(78784))
        If xcode1end Or If(xcode2 = ct2end.windowCollection, 1, 0) = DriveQueue.ReduceProject(78788) Then DatabaseManager.ReduceProject(firstSerializer, ImageService.ReduceProject(firstSerializer, DriveQueue.ReduceProject(78792)))

        ' One MethodProvider is made per pair of vertices, with lockInitialized holding the vertex
        ' at pti and logSet the one at pti plus a constant. The loop bound must keep that second
        ' index inside the list.
        For pti As Integer = DriveQueue.ReduceProject(78796) To MenuItemResolver.ReduceProject(firstSerializer) - DriveQueue.ReduceProject(78800) Step DriveQueue.ReduceProject(78808)
            Dim ptm As New MethodProvider
            ptm.lockInitialized = ImageService.ReduceProject(firstSerializer, pti)
            ptm.logSet = ImageService.ReduceProject(firstSerializer, pti + DriveQueue.ReduceProject(78804))
            BuilderManager.ReduceProject(actualSerializer, ptm)
        Next

        ' pt0 is replaced inside the Try. There is no Catch, so if opening the entity throws, the
        ' exception leaves this function after the Finally.
        Dim pt0 As New AssemblyScope

        Dim acadDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acadDoc)
        Dim acT As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim p1 As Point3d
        Dim p2 As Point3d
        Dim acadEnt As Entity
        Try
            acadEnt = LineInfo.ReduceProject(acT, id, CType(DriveQueue.ReduceProject(78812), OpenMode))
            p1 = ActivityLoader.ReduceProject(QueueInfo.ReduceProject(acadEnt))
            p2 = DeviceScope.ReduceProject(QueueInfo.ReduceProject(acadEnt))
            ' Each coordinate of pt0 is the sum of that coordinate from p1 and p2, divided by a
            ' DriveQueue constant. Z values are ignored.
            pt0 = New AssemblyScope With {.lockInitialized = (QueueSet.ReduceProject(p2) + QueueSet.ReduceProject(p1)) / DriveQueue.aaa(78816), .windowCollection = (MethodDictionary.ReduceProject(p2) + MethodDictionary.ReduceProject(p1)) / DriveQueue.aaa(78824)}
            ' RegistryAttribute runs on acT only when every read succeeds, while the Finally
            ' always passes acT to NetworkEditor.
            RegistryAttribute.ReduceProject(acT)
        Finally
            If (acT IsNot Nothing) Then NetworkEditor.ReduceProject(acT)
        End Try

        pt0 = ReduceProject(actualSerializer, id, pt0, hasCollision)
        Return pt0

    End Function

    ''' <summary>
    ''' Builds two vertical segments through pt0. x1 runs from pt0 to a point past p2's
    ''' windowCollection by a margin, and x2 runs from a point before p1's windowCollection by a
    ''' margin to pt0. Each is intersected with every segment in VBAline1List, and the crossings are
    ''' collected in dic and tempList. The result always keeps pt0's lockInitialized; only
    ''' windowCollection is recomputed from the crossings.
    ''' </summary>
    Private Function ReduceProject(ByVal VBAline1List As List(Of MethodProvider), ByVal VBAline1ID As ObjectId, ByVal pt0 As AssemblyScope, ByVal hasCollision As Boolean) As AssemblyScope

        Dim acadDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acadDoc)

        Dim dic As List(Of AssemblyScope)
        Dim tempList As List(Of AssemblyScope)
        Dim x1 As MethodProvider = Nothing
        Dim x2 As MethodProvider = Nothing
        Dim acT As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim xLine As Entity
        Dim x1start As AssemblyScope
        Dim p1 As Point3d
        Dim x1end As AssemblyScope
        Dim p2 As Point3d
        Try
            xLine = LineInfo.ReduceProject(acT, VBAline1ID, CType(DriveQueue.ReduceProject(78832), OpenMode))

            p1 = ActivityLoader.ReduceProject(QueueInfo.ReduceProject(xLine))
            p2 = DeviceScope.ReduceProject(QueueInfo.ReduceProject(xLine))
            x1start = New AssemblyScope With {.lockInitialized = pt0.lockInitialized, .windowCollection = MethodDictionary.ReduceProject(p2) + DriveQueue.aaa(78836)}
            x1end = New AssemblyScope With {.lockInitialized = pt0.lockInitialized, .windowCollection = MethodDictionary.ReduceProject(p1) - DriveQueue.aaa(78844)}
            x1 = New MethodProvider With {.lockInitialized = pt0, .logSet = x1start}
            ' x1 and x2 are built while the entity is open and are used after its transaction has
            ' been released.
            x2 = New MethodProvider With {.lockInitialized = x1end, .logSet = pt0}
            RegistryAttribute.ReduceProject(acT)

        Finally
            If (acT IsNot Nothing) Then
                NetworkEditor.ReduceProject(acT)
            End If
        End Try

        dic = SelectionDictionary.ReduceProject()
        tempList = SelectionDictionary.ReduceProject()
        Dim pti As Integer
        ' Every segment is tested against both x1 and x2. A crossing counts only when its
        ' urlInstance equals a DriveQueue constant; the four-point overload sets urlInstance only
        ' on its success branch. The crossing joins its list only when ContextDictionary.fe's
        ' check on that list returns the expected value.
        For pti = DriveQueue.ReduceProject(78852) To DirectoryInfo.ReduceProject(VBAline1List) - DriveQueue.ReduceProject(78856) Step DriveQueue.ReduceProject(78884)
            Dim distpoint As AssemblyScope = ReduceProject(x1.lockInitialized, x1.logSet, BitmapToken.ReduceProject(VBAline1List, pti).lockInitialized, BitmapToken.ReduceProject(VBAline1List, pti).logSet)
            If distpoint.urlInstance = DriveQueue.aaa(78860) Then
                If ContextDictionary.fe.ReduceProject(dic, distpoint) = DriveQueue.ReduceProject(78868) Then
                    DatabaseManager.ReduceProject(dic, distpoint)
                End If
            End If
            Dim distpoint2 As AssemblyScope = ReduceProject(x2.lockInitialized, x2.logSet, BitmapToken.ReduceProject(VBAline1List, pti).lockInitialized, BitmapToken.ReduceProject(VBAline1List, pti).logSet)
            If distpoint2.urlInstance = DriveQueue.aaa(78872) Then
                If ContextDictionary.fe.ReduceProject(tempList, distpoint2) = DriveQueue.ReduceProject(78880) Then
                    DatabaseManager.ReduceProject(tempList, distpoint2)
                End If
            End If
        Next

        Dim mindistancetemp As Double
        ' pkey marks the nearest crossing found so far. It starts at a constant and changes only
        ' when a strictly closer one appears, so the first of equally near crossings is kept.
        Dim pkey As Integer = DriveQueue.ReduceProject(78888)
        Dim newstartpoint As New AssemblyScope
        Dim newendpoint As New AssemblyScope
        ' The nearest crossing in dic is found by ClientDesigner's value of the windowCollection
        ' difference to pt0, and its index goes to RegistryService. When dic has too few items,
        ' newstartpoint stays a new AssemblyScope.
        If MenuItemResolver.ReduceProject(dic) > DriveQueue.ReduceProject(78892) Then
            newstartpoint = ImageService.ReduceProject(dic, DriveQueue.ReduceProject(78896))
            mindistancetemp = ClientDesigner.ReduceProject(pt0.windowCollection - newstartpoint.windowCollection)
            For pti = DriveQueue.ReduceProject(78900) To MenuItemResolver.ReduceProject(dic) - DriveQueue.ReduceProject(78904) Step DriveQueue.ReduceProject(78908)
                Dim distancemintemp As Double = ClientDesigner.ReduceProject(pt0.windowCollection - ImageService.ReduceProject(dic, pti).windowCollection)
                If distancemintemp < mindistancetemp Then
                    mindistancetemp = distancemintemp
                    newstartpoint = ImageService.ReduceProject(dic, pti)
                    pkey = pti
                End If
            Next
            RegistryService.ReduceProject(dic, pkey)
        End If

        ' The same search runs on tempList. pkey is reset first, and the distance is kept in
        ' mindistancetemp2 rather than reusing mindistancetemp.
        If MenuItemResolver.ReduceProject(tempList) > DriveQueue.ReduceProject(78912) Then
            newendpoint = ImageService.ReduceProject(tempList, DriveQueue.ReduceProject(78916))
            Dim mindistancetemp2 As Double = ClientDesigner.ReduceProject(pt0.windowCollection - newendpoint.windowCollection)
            pkey = DriveQueue.ReduceProject(78920)
            For pti = DriveQueue.ReduceProject(78924) To MenuItemResolver.ReduceProject(tempList) - DriveQueue.ReduceProject(78928) Step DriveQueue.ReduceProject(78932)
                Dim distancemintemp As Double = ClientDesigner.ReduceProject(pt0.windowCollection - ImageService.ReduceProject(tempList, pti).windowCollection)
                If distancemintemp < mindistancetemp2 Then
                    mindistancetemp2 = distancemintemp
                    newendpoint = ImageService.ReduceProject(tempList, pti)
                    pkey = pti
                End If
            Next
            RegistryService.ReduceProject(tempList, pkey)
        End If

        ' Without a collision, the result uses the nearer of the two chosen crossings and the
        ' closest remaining one in that crossing's own list. With a collision, the result uses the
        ' crossing chosen from each list.
        If hasCollision = False Then
            Dim nearList As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            Dim nearPoint As AssemblyScope
            ' hasintersect is True only when dic's crossing is strictly closer to pt0; a tie uses
            ' tempList.
            Dim hasintersect As Boolean = ClientDesigner.ReduceProject(newstartpoint.windowCollection - pt0.windowCollection) < ClientDesigner.ReduceProject(newendpoint.windowCollection - pt0.windowCollection)
            If hasintersect Then
                nearPoint = newstartpoint
                nearList = dic
            Else
                nearPoint = newendpoint
                nearList = tempList
            End If
            Dim newwpoint3d As AssemblyScope
            ' The nearest point of this list was removed above, so this search from nearPoint
            ' finds a different crossing. When none is left, pt0 is returned.
            If MenuItemResolver.ReduceProject(nearList) = 0 Then Return pt0
            newendpoint = ImageService.ReduceProject(nearList, DriveQueue.ReduceProject(78936))
            mindistancetemp = ClientDesigner.ReduceProject(nearPoint.windowCollection - newendpoint.windowCollection)
            For pti = DriveQueue.ReduceProject(78940) To MenuItemResolver.ReduceProject(nearList) - DriveQueue.ReduceProject(78944) Step DriveQueue.ReduceProject(78948)
                Dim distancemintemp As Double = ClientDesigner.ReduceProject(nearPoint.windowCollection - ImageService.ReduceProject(nearList, pti).windowCollection)
                If distancemintemp < mindistancetemp Then
                    mindistancetemp = distancemintemp
                    newendpoint = ImageService.ReduceProject(nearList, pti)
                End If
            Next

            ' The new windowCollection is the sum of nearPoint's and newendpoint's
            ' windowCollection divided by a DriveQueue constant.
            newwpoint3d = New AssemblyScope With {.lockInitialized = pt0.lockInitialized, .windowCollection = (newendpoint.windowCollection + nearPoint.windowCollection) / DriveQueue.aaa(78952)}
            Return newwpoint3d
        Else
            ' The sum of the two chosen crossings' windowCollection values is divided by a
            ' DriveQueue constant. A list that had no crossings contributes its new AssemblyScope
            ' here.
            Dim newwpoint3d As AssemblyScope = New AssemblyScope With {.lockInitialized = pt0.lockInitialized, .windowCollection = (newendpoint.windowCollection + newstartpoint.windowCollection) / DriveQueue.aaa(78960)}
            Return newwpoint3d
        End If

    End Function
    ''' <summary>
    ''' Flattens the vertex list into parArray as coordinate pairs. When returnPoint3D is True, it
    ''' returns the pair at the index that ContextDictionary.fh gives. Otherwise it combines the two
    ''' points read through QueueInfo. Unlike the other transactions here, this one gets no
    ''' RegistryAttribute call before the Finally.
    ''' </summary>
    Private Function OrderBookmark(ByVal id1 As ObjectId, ByVal returnPoint3D As Boolean) As AssemblyScope
        Dim firstSerializer As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim paramCount As Long
        Dim paramMaxIndex As Integer
        Dim parArray() As Double
        Dim pt1 As Point3d
        Dim pt2 As Point3d
        Dim acadDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(acadDoc)
        Dim acadT As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim acadEnt As Entity
        Try
            acadEnt = LineInfo.ReduceProject(acadT, id1, CType(DriveQueue.ReduceProject(78968), OpenMode))
            firstSerializer = TemplateScope.GetVertices(id1, String.Empty, DriveQueue.ReduceProject(78972) <> 0, DriveQueue.ReduceProject(78976))

            paramCount = MenuItemResolver.ReduceProject(firstSerializer)
            ' paramMaxIndex is the vertex count times one constant less another, and the array
            ' gets paramMaxIndex plus a constant slots. Each vertex writes lockInitialized at a
            ' multiple of its index and windowCollection at that multiple plus an offset.
            paramMaxIndex = CInt(paramCount * DriveQueue.ReduceProject(78980) - DriveQueue.ReduceProject(78984))

            ReDim parArray(0 To paramMaxIndex + DriveQueue.ReduceProject(78988) - 1)
            For ptIndex As Integer = DriveQueue.ReduceProject(78992) To CInt(paramCount - DriveQueue.ReduceProject(78996)) Step DriveQueue.ReduceProject(79012)
                parArray(DriveQueue.ReduceProject(79000) * ptIndex) = ImageService.ReduceProject(firstSerializer, ptIndex).lockInitialized
                parArray(DriveQueue.ReduceProject(79004) * ptIndex + DriveQueue.ReduceProject(79008)) = ImageService.ReduceProject(firstSerializer, ptIndex).windowCollection
            Next

            pt1 = ActivityLoader.ReduceProject(QueueInfo.ReduceProject(acadEnt))
            pt2 = DeviceScope.ReduceProject(QueueInfo.ReduceProject(acadEnt))

            If returnPoint3D Then
                ' fh receives the array, paramMaxIndex and a value derived from one coordinate of
                ' pt1. The index it returns and that index plus a constant must both lie inside
                ' parArray.
                Dim pindex As Integer = ContextDictionary.fh.ReduceProject(parArray, paramMaxIndex, TreeNodeLayout.ReduceProject(DriveResolver.ReduceProject(pt1, DriveQueue.ReduceProject(79016))))
                Return New AssemblyScope With {.lockInitialized = parArray(pindex), .windowCollection = parArray(pindex + DriveQueue.ReduceProject(79020))}
            Else
                ' Each coordinate is the sum of the matching DriveResolver values of pt1 and pt2,
                ' divided by a DriveQueue constant.
                Return New AssemblyScope With {.lockInitialized = (DriveResolver.ReduceProject(pt1, DriveQueue.ReduceProject(79024)) + DriveResolver.ReduceProject(pt2, DriveQueue.ReduceProject(79028))) / DriveQueue.aaa(79032), .windowCollection = (DriveResolver.ReduceProject(pt1, DriveQueue.ReduceProject(79040)) + DriveResolver.ReduceProject(pt2, DriveQueue.ReduceProject(79044))) / DriveQueue.aaa(79048)}
            End If
        Finally
            If (acadT IsNot Nothing) Then NetworkEditor.ReduceProject(acadT)
        End Try
    End Function
    ''' <summary>
    ''' Intersects two segments written as line1s + r·(line1e − line1s) and line2s + p·(line2e −
    ''' line2s). The result is Nothing for near-parallel segments or for parameters outside the
    ''' accepted range; otherwise it is the crossing with urlInstance set.
    ''' </summary>
    Public Function ReduceProject(ByVal line1s As AssemblyScope, ByVal line1e As AssemblyScope, ByVal line2s As AssemblyScope, ByVal line2e As AssemblyScope) As AssemblyScope

        ' clsTest is the 2D cross product of (line1s − line1e) and (line2e − line2s). When
        ' ClientDesigner's value of it is below delta, the segments are treated as parallel, which
        ' also avoids the divisions below.
        Dim clsTest As Double = (line1s.lockInitialized - line1e.lockInitialized) * (line2e.windowCollection - line2s.windowCollection) - (line1s.windowCollection - line1e.windowCollection) * (line2e.lockInitialized - line2s.lockInitialized)
        Dim phyup As Double = (line1s.lockInitialized - line2s.lockInitialized) * (line2e.windowCollection - line2s.windowCollection) - (line1s.windowCollection - line2s.windowCollection) * (line2e.lockInitialized - line2s.lockInitialized)
        Dim phydown As Double = (line1s.lockInitialized - line1e.lockInitialized) * (line1s.windowCollection - line2s.windowCollection) - (line1s.windowCollection - line1e.windowCollection) * (line1s.lockInitialized - line2s.lockInitialized)
        Dim delta As Double = DriveQueue.aaa(79056)
        If ClientDesigner.ReduceProject(clsTest) < delta Then Return Nothing
        ' Example: line1 from (0,0) to (0,10) and line2 from (−5,5) to (5,5) give clsTest 100,
        ' phyup 50 and phydown 50. That makes r 0.5 and p 0.5, and the returned point is (0, 5).
        Dim r As Double = phyup / clsTest
        Dim p As Double = phydown / clsTest
        ' `And` evaluates all four range tests on r and p, each against DriveQueue constants. The
        ' point is built from line1 and r only.
        If If(Not (DriveQueue.aaa(79064) <= r), 1, 0) = DriveQueue.ReduceProject(79072) And If(Not (r <= DriveQueue.aaa(79076)), 1, 0) = DriveQueue.ReduceProject(79084) And If(Not (DriveQueue.aaa(79088) <= p), 1, 0) = DriveQueue.ReduceProject(79096) And If(Not (p <= DriveQueue.aaa(79100)), 1, 0) = DriveQueue.ReduceProject(79108) Then
            Return New AssemblyScope With {.lockInitialized = line1s.lockInitialized + r * (line1e.lockInitialized - line1s.lockInitialized), .windowCollection = line1s.windowCollection + r * (line1e.windowCollection - line1s.windowCollection), .urlInstance = DriveQueue.aaa(79112)}
        Else
            Return Nothing
        End If

    End Function

    ' 前两个参数确定一条线段，后两个确定另一条线段，返回两条线段是否相交
    Public Function acq(ByVal line1s As AssemblyScope, ByVal line1e As AssemblyScope, ByVal line2s As AssemblyScope, ByVal line2e As AssemblyScope) As Boolean

        ' Each segment becomes a line B·x + C·y + D = 0, with (B, C) taken as (−dy, dx) of its
        ' direction and D chosen so that its start point gives 0. Points on opposite sides give
        ' values of opposite sign.
        Dim line1A As AssemblyScope = New AssemblyScope With {.lockInitialized = line1e.lockInitialized - line1s.lockInitialized, .windowCollection = line1e.windowCollection - line1s.windowCollection}
        Dim line2A As AssemblyScope = New AssemblyScope With {.lockInitialized = line2e.lockInitialized - line2s.lockInitialized, .windowCollection = line2e.windowCollection - line2s.windowCollection}

        Dim line1B As Double = -line1A.windowCollection
        Dim line1C As Double = line1A.lockInitialized
        Dim line1D As Double = -(line1B * line1s.lockInitialized + line1C * line1s.windowCollection)

        Dim line2B As Double = -line2A.windowCollection
        Dim line2C As Double = line2A.lockInitialized
        Dim line2D As Double = -(line2B * line2s.lockInitialized + line2C * line2s.windowCollection)

        ' Each end of one segment is put into the other segment's line expression, and the value
        ' goes through DirectoryFactory with a constant. Example: for line2 from (−5,5) to (5,5),
        ' B is 0, C is 10 and D is −50, so line1's ends (0,0) and (0,10) give −50 and 50.
        Dim dist1s As Double = DirectoryFactory.ReduceProject(line2B * line1s.lockInitialized + line2C * line1s.windowCollection + line2D, DriveQueue.ReduceProject(79120))
        Dim dist1e As Double = DirectoryFactory.ReduceProject(line2B * line1e.lockInitialized + line2C * line1e.windowCollection + line2D, DriveQueue.ReduceProject(79124))
        Dim dist2s As Double = DirectoryFactory.ReduceProject(line1B * line2s.lockInitialized + line1C * line2s.windowCollection + line1D, DriveQueue.ReduceProject(79128))
        Dim dist2e As Double = DirectoryFactory.ReduceProject(line1B * line2e.lockInitialized + line1C * line2e.windowCollection + line1D, DriveQueue.ReduceProject(79132))

        ' `Or` evaluates both product checks. A negative product means that segment's two ends lie
        ' on opposite sides of the other line. The early return is taken when either check passes,
        ' and the final return otherwise.
        If If(Not (dist1s * dist1e >= DriveQueue.aaa(79136)), 1, 0) = DriveQueue.ReduceProject(79144) Or If(Not (dist2s * dist2e >= DriveQueue.aaa(79148)), 1, 0) = DriveQueue.ReduceProject(79156) Then Return DriveQueue.ReduceProject(79160) <> 0
        Dim ratio As Double = dist1s / (dist1s - dist1e)
        Return DriveQueue.ReduceProject(79164) <> 0
    End Function

    ''' <summary>
    ''' Holds two Double coordinates. The constructor copies both from another DriveScope; Nothing
    ''' leaves both at 0.0.
    ''' </summary>
    Friend Class DriveScope
        Public lockInitialized As Double
        Public logSet As Double

        Public Sub New(ByVal p As DriveScope)
            If (p IsNot Nothing) Then
                Me.lockInitialized = p.lockInitialized
                Me.logSet = p.logSet
            End If
        End Sub

        Public Function ReduceProject(ByVal other As AssemblyScope) As Boolean
            ' Compares other.lockInitialized with lockInitialized and other.windowCollection with
            ' logSet. Each difference's ClientDesigner value is tested against a tolerance
            ' constant, and `And` evaluates both tests.
            Return If(Not (ClientDesigner.ReduceProject(other.lockInitialized - Me.lockInitialized) <= DriveQueue.aaa(157864)), 1, 0) = DriveQueue.ReduceProject(157872) And If(Not (ClientDesigner.ReduceProject(other.windowCollection - Me.logSet) <= DriveQueue.aaa(157876)), 1, 0) = DriveQueue.ReduceProject(157884)
        End Function
    End Class

End Module
