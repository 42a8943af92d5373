' Implements several commands for the host CAD application that read and edit database entities
' through Teigha transactions: polylines, circles, lines, block references with their attributes,
' and per-entity table values. The three parameterless commands share a preamble. It checks
' AddinManager.ee, captures an ObjectId from ServerContext in a short transaction, and checks
' DatabaseStack, which may offer the XmlFileDictionary dialog before a second, binding check. Each
' command then goes on only after its own dialogs succeed; two of them end with AddinManager.acb
' and a transaction that hands the captured ObjectId to PageManager. The list-based overloads walk
' the points of each polyline or circle, convert coordinates with ConnectionType, and move the
' matching lines, blocks and vertices. Another routine inserts extra vertices into polylines.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.Geometry
Imports Teigha.DatabaseServices
Imports System.Runtime.InteropServices
Imports Teigha.Runtime

''' <summary>
''' Declares no fields of its own; the commands share data through AddinManager members such as eq,
''' et and ep and through the dialog objects they create and release.
''' </summary>
Module PluginQueue

    ''' <summary>
    ''' Command that, after the shared preamble, shows an XmlFileManager dialog whose values
    ''' RegistryContext applies, then calls AddinManager.acb and PageManager with the ObjectId
    ''' captured at the start.
    ''' </summary>
    Public Sub NavigateReference()

        ' When the AddinManager.ee check fails, the object returned by aae is shown through
        ' DomainResolver and the command ends before any document or transaction is touched.
        If Not AddinManager.ee.NavigateReference() Then
            DomainResolver.NavigateReference(AddinManager.ee.aae())

            Exit Sub
        End If

        Dim oEType As ObjectId
        Dim dVector(DirectorySet.NavigateReference(67168) - 1) As Double

        Dim iSelType(DirectorySet.NavigateReference(67172) - 1) As Integer
        Dim oValue(DirectorySet.NavigateReference(67176) - 1) As Object

        Dim oDb As Teigha.DatabaseServices.Database
        Dim oFile As XmlFileManager

        ' The document is resolved once; its database and editor both come from that same
        ' document, so both transactions below work on one database.
        Dim oDoc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim ed As Editor
        oDb = ToolboxQueue.NavigateReference(oDoc)
        ed = DeploymentAttribute.NavigateReference(oDoc)

        ' This short transaction exists only to read oEType; the value is kept after the
        ' transaction ends and is handed to PageManager at the very end, after all dialog work.
        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))

            oEType = ServerContext.NavigateReference(oDb)

            ResourceEventArgs.NavigateReference(oTrans)
        End Using

        ' When DatabaseStack reports false, the user is asked through PluginEventArgs with a
        ' message built from DeviceSite strings and DatabaseStack.pathPosition; only the answer
        ' equal to the Case value opens XmlFileDictionary, and any other answer ends the command.
        If Not DatabaseStack.NavigateReference() Then

            Try
                Select Case PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))), DeviceSite.NavigateReference(9280), DirectorySet.NavigateReference(67180), DirectorySet.NavigateReference(67184))
                    Case DirectorySet.NavigateReference(67188)
                        ' Using disposes the dialog as soon as DomainResolver returns, whatever
                        ' the user did in it.
                        Using indexDialog As New XmlFileDictionary()
                            DomainResolver.NavigateReference(indexDialog)
                        End Using
                    Case Else
                        Exit Sub
                End Select
            Catch ex As System.Exception
                ' Errors from building the prompt or showing the dialog are passed to
                ' ResourceLoader and followed by RegistryLoader; execution then falls through to
                ' the second check instead of returning.
                ResourceLoader.NavigateReference(ex)
                RegistryLoader.NavigateReference()
            End Try

        End If

        ' AddinManager.acd runs on every path that gets here: after the dialog, after a caught
        ' error, and when DatabaseStack already reported true.
        AddinManager.acd()

        ' This second DatabaseStack check is the real gate: if the dialog above did not change its
        ' result, the command stops here.
        If Not DatabaseStack.NavigateReference() Then
            Exit Sub
        End If

        ' Created only after the gate, so the dialog appears only once DatabaseStack reports true.
        oFile = New XmlFileManager()

        DomainResolver.NavigateReference(oFile)
        ' Only a confirmed dialog (FlagReaded) is applied. The dialog is released on both paths, on the
        ' cancel path before Exit Sub.
        If oFile.FlagReaded Then
            RegistryContext.NavigateReference(oFile)
        Else
            AssemblyProvider.NavigateReference(oFile)
            Exit Sub
        End If

        ' On the confirmed path the dialog is released only after RegistryContext has read it, so
        ' the apply step still sees the dialog's values.
        AssemblyProvider.NavigateReference(oFile)

        ' Abhangshifte loeschen
        AddinManager.acb()

        ' oEType was read before AddinManager.acd and acb ran; PageManager receives that earlier
        ' value, not one re-read from the database now.
        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))

            PageManager.NavigateReference(oDb, oEType)

            ResourceEventArgs.NavigateReference(oTrans)
        End Using

    End Sub

    ''' <summary>
    ''' Command with the same preamble as the parameterless NavigateReference. It then lets the user
    ''' pick entities in a WindowSet dialog, stores the picked list in AddinManager.et, and hands it
    ''' with a confirmed LineInfo dialog to AddinManager.NavigateReference.
    ''' </summary>
    Public Sub CloseToolbox()

        ' A failed AddinManager.ee check shows the aae object and returns before the document is
        ' opened.
        If Not AddinManager.ee.NavigateReference() Then
            DomainResolver.NavigateReference(AddinManager.ee.aae())
            Exit Sub
        End If

        Dim oEType As ObjectId
        Dim dVector(DirectorySet.NavigateReference(67192) - 1) As Double

        Dim iSelType(DirectorySet.NavigateReference(67196) - 1) As Integer
        Dim oValue(DirectorySet.NavigateReference(67200) - 1) As Object

        Dim oDb As Teigha.DatabaseServices.Database
        Dim oDoc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim ed As Editor
        oDb = ToolboxQueue.NavigateReference(oDoc)
        ed = DeploymentAttribute.NavigateReference(oDoc)

        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))
            oEType = ServerContext.NavigateReference(oDb)

            ResourceEventArgs.NavigateReference(oTrans)
        End Using

        If Not DatabaseStack.NavigateReference() Then

            Try
                Select Case PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))), DeviceSite.NavigateReference(9280), DirectorySet.NavigateReference(67204), DirectorySet.NavigateReference(67208))
                    Case DirectorySet.NavigateReference(67212)
                        Using indexDialog As New XmlFileDictionary()
                            DomainResolver.NavigateReference(indexDialog)
                        End Using
                    Case Else
                        Exit Sub
                End Select
            Catch ex As System.Exception
                ResourceLoader.NavigateReference(ex)
                RegistryLoader.NavigateReference()

            End Try

        End If

        AddinManager.acd()

        If Not DatabaseStack.NavigateReference() Then
            Exit Sub
        End If

        ' ResourceResolver prepares the selection dialog with DeviceSite string 9280, the same
        ' string passed to PluginEventArgs in the preamble.
        Dim oSelect As New WindowSet()

        ResourceResolver.NavigateReference(oSelect, DeviceSite.NavigateReference(9280))

        ' wn, SelectCommand and removeitem must be set before DomainResolver shows the dialog.
        oSelect.wn = DirectorySet.NavigateReference(67216)
        oSelect.SelectCommand = DirectorySet.NavigateReference(67220)
        oSelect.removeitem = DirectorySet.NavigateReference(67224)

        DomainResolver.NavigateReference(oSelect)
        ' endleft and dueSet are read before AssemblyProvider releases the dialog.
        AddinManager.eq = oSelect.endleft

        ' oList holds whatever dueSet returned; the variable is kept after AssemblyProvider
        ' releases the dialog and later becomes AddinManager.et.
        Dim oList As List(Of ObjectId) = oSelect.dueSet

        AssemblyProvider.NavigateReference(oSelect)

        ' When the count from Server equals this DirectorySet value the command ends before
        ' LineInfo is shown; a count above the second threshold also calls
        ' AddinManager.EnableControl first.
        If Server.NavigateReference(oList) = DirectorySet.NavigateReference(67228) Then
            Exit Sub
        End If
        If Server.NavigateReference(oList) > DirectorySet.NavigateReference(67232) Then
            AddinManager.EnableControl()
        End If
        ' Assigned before LineInfo is shown, so AddinManager.et holds the selection even when the
        ' user cancels that dialog.
        AddinManager.et = oList


        Dim oAdd As New LineInfo()
        DomainResolver.NavigateReference(oAdd)
        ' Only a confirmed dialog (execution) is applied to the list.
        If oAdd.execution Then
            ' The list and the still-open dialog are passed together, so the apply step reads the
            ' dialog's values before AssemblyProvider releases it below.
            AddinManager.NavigateReference(oList, oAdd)
        Else
            AssemblyProvider.NavigateReference(oAdd)
            Exit Sub
        End If

        AssemblyProvider.NavigateReference(oAdd)

        ' acb and the PageManager transaction run only after a confirmed LineInfo; a cancel leaves
        ' through Exit Sub above and skips both.
        AddinManager.acb()

        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))

            PageManager.NavigateReference(oDb, oEType)

            ResourceEventArgs.NavigateReference(oTrans)
        End Using

    End Sub


    ''' <summary>
    ''' Walks each Polyline or Circle in oList point by point, converting coordinates through
    ''' ConnectionType with nIndex. For each point it moves the Line that oSymbolArray gives for the
    ''' segment and updates a block reference reached through oSymPointArray, and for polylines it
    ''' writes the converted point back as a vertex. All work runs in one transaction closed once
    ''' after the loop; entities of other types are opened and then skipped.
    ''' </summary>
    Public Sub NavigateReference(ByVal oList As List(Of ObjectId), ByVal nIndex As Integer, ByVal oSymPointArray As List(Of ConfigStream), ByVal oSymbolArray As List(Of MenuItemDictionary))

        Dim oBlockId As Object
        Dim oSymbol As MenuItemDictionary
        ' The same two lists go to every GetTableLayout call in the loop, and oValue is read
        ' afterwards to choose the ObjectId stored in oPointCur.l.
        Dim oIndexArray As List(Of Integer) = ComponentFactory.NavigateReference
        Dim oValue As List(Of Object) = MemoryCollection.NavigateReference

        Dim oDb As Teigha.DatabaseServices.Database
        Dim oDoc As Document
        oDoc = FileService.NavigateReference(MenuInfo.NavigateReference())
        oDb = ToolboxQueue.NavigateReference(oDoc)

        ' Replaced for each entity: a polyline gets the list DatabaseStack returns, a circle a
        ' one-element list built from the circle itself.
        Dim oWorkPointArray As List(Of ConfigStream) = DeviceLoader.NavigateReference
        ' oPointFirst survives across passes and entities; it is reassigned only when i equals the
        ' starting index and serves as the end of the closing segment.
        Dim oPointFirst As New ConfigStream
        Dim oPoint As ConfigStream
        Dim oPointCur As New ConfigStream
        Dim dVector() As Double
        Dim oPointPre As ConfigStream
        Dim oPoint3d As Point3d
        Dim oPoint2d As Point2d

        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))
            Dim oEnt As Entity
            Dim oCircFree As Circle
            Dim oFreePoint As ConfigStream
            Dim oLine As Line
            Dim oAttributes As AttributeCollection
            Dim oBlkRef As BlockReference
            Dim oAttRef As AttributeReference
            Dim oAttId As ObjectId
            Dim oPLBase As Polyline
            For Each oNodeId As ObjectId In oList

                oEnt = TreeNodeResolver.NavigateReference(oTrans, oNodeId, DirectorySet.NavigateReference(68564))
                If TypeOf oEnt Is Polyline _
                Or TypeOf oEnt Is Circle Then

                    Dim oUDValues As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), oNodeId, oIndexArray, oValue)

                    If TypeOf oEnt Is Polyline Then
                        ' The point list is read by ObjectId with nIndex; the polyline itself is
                        ' reopened later, once per vertex, for writing.
                        oWorkPointArray = DatabaseStack.NavigateReference(oNodeId, "", DirectorySet.NavigateReference(68568), nIndex)
                    Else
                        ' A circle contributes one point made from three readers applied to
                        ' ClientList's value for the circle. The converted coordinates are written
                        ' back through AspectEditor before the point loop, while the one-element
                        ' work list still holds the unconverted values.
                        oCircFree = CType(oEnt, Circle)
                        FunctionProvider.NavigateReference(oCircFree)
                        oFreePoint = New ConfigStream
                        oFreePoint.pathPosition = ControlHelper.NavigateReference(ClientList.NavigateReference(oCircFree))
                        oFreePoint.uriCache = ImageScope.NavigateReference(ClientList.NavigateReference(oCircFree))
                        oFreePoint.syncObjectHeader = DomainSettings.NavigateReference(ClientList.NavigateReference(oCircFree))
                        oWorkPointArray = DeviceLoader.NavigateReference
                        Connection.NavigateReference(oWorkPointArray, oFreePoint)
                        ' dVector is reallocated here with the size DirectorySet gives for this
                        ' case; its three assigned slots take pathPosition, uriCache and
                        ' syncObjectHeader in turn.
                        ReDim dVector(DirectorySet.NavigateReference(68572) - 1) ' Symbol-Point
                        dVector(DirectorySet.NavigateReference(68576)) = ConnectionType.NavigateReference(oFreePoint.pathPosition, nIndex)
                        dVector(DirectorySet.NavigateReference(68580)) = ConnectionType.NavigateReference(oFreePoint.uriCache, nIndex)
                        dVector(DirectorySet.NavigateReference(68584)) = ConnectionType.NavigateReference(oFreePoint.syncObjectHeader, nIndex)

                        DialogEditor.NavigateReference(oPoint3d, dVector)
                        AspectEditor.NavigateReference(oCircFree, oPoint3d)
                    End If

                    ' The bound is recomputed for each entity from the current work list, so a
                    ' circle's one-element list gives a much shorter loop than a polyline's.
                    Dim nLast As Long = PluginProvider.NavigateReference(oWorkPointArray) - DirectorySet.NavigateReference(68588)

                    For i As Long = DirectorySet.NavigateReference(68592) To nLast Step DirectorySet.NavigateReference(68708)

                        ' AddinManager.acd is called once per point, inside the open transaction.
                        AddinManager.acd()

                        ' Fresh objects on each pass keep fields such as l and h from carrying
                        ' over from the previous point.
                        oPointCur = New ConfigStream
                        oPointPre = New ConfigStream

                        ' oPointCur.l gets this entity's ObjectId only when oValue has entries and
                        ' the value CommandAttribute takes from it passes the DiskHelper test
                        ' against DeviceSite string 598; otherwise it gets EmulatorEditor's value.
                        If File.NavigateReference(oValue) > DirectorySet.NavigateReference(68596) Then
                            If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(oValue, DirectorySet.NavigateReference(68600))), DeviceSite.NavigateReference(598)) Then
                                oPointCur.l = oNodeId
                            Else
                                oPointCur.l = EmulatorEditor.NavigateReference()
                            End If
                        Else
                            oPointCur.l = EmulatorEditor.NavigateReference()
                        End If

                        ' Point i is fetched twice from the same list element, so pathPosition and
                        ' uriCache always come from one point.
                        oPoint = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i))
                        oPointCur.pathPosition = oPoint.pathPosition
                        oPoint = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i))
                        oPointCur.uriCache = oPoint.uriCache


                        ' Chooses the segment end: while a following point exists, the point at i
                        ' plus an offset is used; on the last pass the segment wraps to
                        ' oPointFirst. With points A, B, C and D, the last pass pairs D with A.
                        If i + DirectorySet.NavigateReference(68604) <= PluginProvider.NavigateReference(oWorkPointArray) - DirectorySet.NavigateReference(68608) Then
                            If i = DirectorySet.NavigateReference(68612) Then
                                oPointFirst = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i))
                            End If
                            oPointPre = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i + DirectorySet.NavigateReference(68616)))
                            ' AddinManager.ej looks up the oSymbolArray entry for the two segment
                            ' ends; its r reference is the Line adjusted below.
                            oSymbol = AddinManager.ej.NavigateReference(oSymbolArray, oPointCur.pathPosition, oPointCur.uriCache, oPointPre.pathPosition, oPointPre.uriCache)
                        Else
                            oPointPre = oPointFirst
                            oSymbol = AddinManager.ej.NavigateReference(oSymbolArray, oPointCur.pathPosition, oPointCur.uriCache, oPointFirst.pathPosition, oPointFirst.uriCache)
                        End If

                        ' On a match oPointCur is replaced by the stored oSymPointArray entry, so
                        ' h and the coordinates now come from that entry, and the l value set
                        ' above is dropped with the old object.
                        Dim nSymIndex As Long = AddinManager.ee.CloseToolbox(oSymPointArray, oPointCur)


                        ' Only lookup results other than this DirectorySet value are used as an
                        ' index into oSymPointArray.
                        If nSymIndex <> DirectorySet.NavigateReference(68620) Then
                            oPointCur = BuilderCollection.NavigateReference(oSymPointArray, CInt(nSymIndex))
                        End If

                        ' aufspannende Linien ergaenzen
                        QueueManager.NavigateReference(oWorkPointArray, CInt(i), New ConfigStream With {
                            .pathPosition = ConnectionType.NavigateReference(BuilderCollection.NavigateReference(oWorkPointArray, CInt(i)).pathPosition, nIndex),
                            .uriCache = ConnectionType.NavigateReference(BuilderCollection.NavigateReference(oWorkPointArray, CInt(i)).uriCache, nIndex)})

                        ' The line is updated only when ProjectScope accepts the symbol's r
                        ' reference. Its start takes oPointCur, which may be the matched symbol
                        ' point, and its end takes oPointPre, both converted with nIndex.
                        If ProjectScope.NavigateReference(oSymbol.r, Nothing, DirectorySet.NavigateReference(68624)) Then
                            oLine = CType(TreeNodeResolver.NavigateReference(oTrans, oSymbol.r, DirectorySet.NavigateReference(68628)), Line)
                            ReDim dVector(DirectorySet.NavigateReference(68632) - 1) ' Line-EndPt
                            dVector(DirectorySet.NavigateReference(68636)) = ConnectionType.NavigateReference(oPointCur.pathPosition, nIndex)
                            dVector(DirectorySet.NavigateReference(68640)) = ConnectionType.NavigateReference(oPointCur.uriCache, nIndex)

                            DialogEditor.NavigateReference(oPoint3d, dVector)
                            DiskDesigner.NavigateReference(oLine, oPoint3d)

                            ' dVector is reused for the second endpoint; these two slots are
                            ' overwritten only after DiskDesigner has consumed the first point.
                            dVector(DirectorySet.NavigateReference(68644)) = ConnectionType.NavigateReference(oPointPre.pathPosition, nIndex)
                            dVector(DirectorySet.NavigateReference(68648)) = ConnectionType.NavigateReference(oPointPre.uriCache, nIndex)

                            DialogEditor.NavigateReference(oPoint3d, dVector)
                            EditorConverter.NavigateReference(oLine, oPoint3d)
                        End If

                        ' Attribute Symbolnummer, unteren DM-Text, untere Objektbezeichnung
                        If ProjectLoader.NavigateReference(oPointCur.h, EmulatorEditor.NavigateReference()) And (oPointCur.h Is Nothing) = CBool(DirectorySet.NavigateReference(68652)) Then
                            ' Work point i has already been replaced by QueueManager with
                            ' converted values, so this compares the symbol point's coordinates
                            ' against the converted ones, and the result decides whether the block
                            ' is touched.
                            If (oPointCur.pathPosition = oWorkPointArray(CInt(i)).pathPosition) = CBool(DirectorySet.NavigateReference(68656)) _
                            Or (oPointCur.uriCache = oWorkPointArray(CInt(i)).uriCache) = CBool(DirectorySet.NavigateReference(68660)) Then

                                ' The block is opened from oPointCur.h, which reflects the
                                ' oSymPointArray entry whenever the lookup above matched.
                                oBlkRef = CType(TreeNodeResolver.NavigateReference(oTrans, oPointCur.h, DirectorySet.NavigateReference(68664)), BlockReference)

                                ' The point is built from the converted work point, so the block
                                ' follows the new coordinates; it is boxed into oBlockId so
                                ' ImageSet can read from it by name.
                                FunctionAttribute.NavigateReference(oPoint3d, oWorkPointArray(CInt(i)).pathPosition, oWorkPointArray(CInt(i)).uriCache, DirectorySet.zv(68668))
                                oBlockId = oPoint3d
                                oAttributes = ToolbarInfo.NavigateReference(oBlkRef)
                                For Each oAttId In oAttributes

                                    oAttRef = DirectCast(TreeNodeResolver.NavigateReference(oTrans, oAttId, DirectorySet.NavigateReference(68676)), AttributeReference)
                                    ' Only attributes whose tag from DriveInvoker matches
                                    ' DeviceSite string 9485 or 9488 change. The same string names
                                    ' what ImageSet reads from the boxed point, and that value,
                                    ' converted by SolutionScope.CloseToolbox, is written to the
                                    ' attribute.
                                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(oAttRef), DeviceSite.NavigateReference(9485), DirectorySet.NavigateReference(68680)) = DirectorySet.NavigateReference(68684) Then
                                        DockingPaneList.NavigateReference(oAttRef, SolutionScope.CloseToolbox(ImageSet.NavigateReference(oBlockId, Nothing, DeviceSite.NavigateReference(9485), New Object(DirectorySet.NavigateReference(68688) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(oAttRef), DeviceSite.NavigateReference(9488), DirectorySet.NavigateReference(68692)) = DirectorySet.NavigateReference(68696) Then
                                        DockingPaneList.NavigateReference(oAttRef, SolutionScope.CloseToolbox(ImageSet.NavigateReference(oBlockId, Nothing, DeviceSite.NavigateReference(9488), New Object(DirectorySet.NavigateReference(68700) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                Next
                                ' Runs after the attribute loop, so attribute text and block
                                ' placement are both changed in the same pass.
                                MenuItemStream.NavigateReference(oBlkRef, oBlockId)
                            End If
                        End If

                        ' Circles skip this step because their change was already written through
                        ' AspectEditor before the loop.
                        If TypeOf oEnt Is Polyline Then
                            Try
                                ' The polyline is reopened through the ObjectId PackageProvider
                                ' returns for the entity, and vertex i receives the converted X
                                ' and Y as a Point2d.
                                oPLBase = DirectCast(TreeNodeResolver.NavigateReference(oTrans, PackageProvider.NavigateReference(oEnt), DirectorySet.NavigateReference(68704)), Polyline)

                                AspectLayout.NavigateReference(oPoint2d, oWorkPointArray(CInt(i)).pathPosition, oWorkPointArray(CInt(i)).uriCache)
                                MenuItemStack.NavigateReference(oPLBase, CInt(i), oPoint2d)
                            Catch ex As System.Exception
                                ' A failure on one vertex is reported and the loop moves on, so
                                ' the other vertices and later entities are still updated.
                                ResourceLoader.NavigateReference(ex)
                                RegistryLoader.NavigateReference()
                            End Try
                        End If

                    Next

                End If

            Next

            ' Reached only after every entity has been walked; an exception outside the per-vertex
            ' Try leaves the Using block without this call.
            ResourceEventArgs.NavigateReference(oTrans)
        End Using

    End Sub
    ''' <summary>
    ''' Same point walk as the four-argument overload, plus per-entity progress reporting through
    ''' DiskFactory and a way to stop early.
    ''' </summary>
    Public Sub NavigateReference(ByVal oList As List(Of ObjectId), ByVal nIndex As Integer, ByVal oSymPointArray As List(Of ConfigStream), ByVal oSymbolArray As List(Of MenuItemDictionary), ByVal sLayer As String)

        Dim oBlockId As Object
        Dim oSymbol As MenuItemDictionary
        Dim oIndexArray As List(Of Integer) = ComponentFactory.NavigateReference
        Dim oValue As List(Of Object) = MemoryCollection.NavigateReference

        Dim oDb As Teigha.DatabaseServices.Database
        Dim oDoc As Document
        oDoc = FileService.NavigateReference(MenuInfo.NavigateReference())
        oDb = ToolboxQueue.NavigateReference(oDoc)

        Dim oWorkPointArray As List(Of ConfigStream) = DeviceLoader.NavigateReference
        Dim oPointFirst As New ConfigStream
        Dim oPoint As ConfigStream
        Dim oPointCur As New ConfigStream
        Dim dVector() As Double
        Dim oPointPre As ConfigStream
        Dim oPoint3d As Point3d
        Dim oPoint2d As Point2d

        ' nProgres starts at a DirectorySet value and grows by a fixed step per entity, so it
        ' counts entities handed to DiskFactory.
        Dim nProgres As Integer = DirectorySet.NavigateReference(68712)

        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))
            Dim oEnt As Entity
            Dim oCircFree As Circle
            Dim oFreePoint As ConfigStream
            Dim oLine As Line
            Dim oAttributes As AttributeCollection
            Dim oBlkRef As BlockReference
            Dim oAttRef As AttributeReference
            Dim oAttId As ObjectId
            Dim oPLBase As Polyline
            For Each oNodeId As ObjectId In oList

                oEnt = TreeNodeResolver.NavigateReference(oTrans, oNodeId, DirectorySet.NavigateReference(68716))

                ' DiskFactory receives sLayer, an upper bound derived from oList's count, and the
                ' counter; it is called before the type test, so skipped entities count as well.
                DiskFactory.NavigateReference(sLayer, DirectorySet.NavigateReference(68720), Server.NavigateReference(oList) - DirectorySet.NavigateReference(68724), nProgres)
                nProgres = nProgres + DirectorySet.NavigateReference(68728)

                ' When DiskFactory.ez signals a stop, the method returns inside the Using block:
                ' the ResourceEventArgs call after the loop is skipped and only disposal of the
                ' transaction runs.
                If EmulatorType.NavigateReference(DiskFactory.ez, CBool(DirectorySet.NavigateReference(68732)), DirectorySet.NavigateReference(68736)) Then

                    Exit Sub
                End If

                If TypeOf oEnt Is Polyline _
                Or TypeOf oEnt Is Circle Then

                    Dim oUDValues As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), oNodeId, oIndexArray, oValue)

                    If TypeOf oEnt Is Polyline Then
                        ' Polylines read their points with nIndex; the circle branch below builds
                        ' a single point and moves the circle before any line or block work.
                        oWorkPointArray = DatabaseStack.NavigateReference(oNodeId, "", DirectorySet.NavigateReference(68740), nIndex)
                    Else
                        oCircFree = CType(oEnt, Circle)
                        FunctionProvider.NavigateReference(oCircFree)
                        oFreePoint = New ConfigStream
                        oFreePoint.pathPosition = ControlHelper.NavigateReference(ClientList.NavigateReference(oCircFree))
                        oFreePoint.uriCache = ImageScope.NavigateReference(ClientList.NavigateReference(oCircFree))
                        oFreePoint.syncObjectHeader = DomainSettings.NavigateReference(ClientList.NavigateReference(oCircFree))
                        oWorkPointArray = DeviceLoader.NavigateReference
                        Connection.NavigateReference(oWorkPointArray, oFreePoint)
                        ReDim dVector(DirectorySet.NavigateReference(68744) - 1) ' Symbol-Point
                        dVector(DirectorySet.NavigateReference(68748)) = ConnectionType.NavigateReference(oFreePoint.pathPosition, nIndex)
                        dVector(DirectorySet.NavigateReference(68752)) = ConnectionType.NavigateReference(oFreePoint.uriCache, nIndex)
                        dVector(DirectorySet.NavigateReference(68756)) = ConnectionType.NavigateReference(oFreePoint.syncObjectHeader, nIndex)

                        DialogEditor.NavigateReference(oPoint3d, dVector)
                        AspectEditor.NavigateReference(oCircFree, oPoint3d)
                    End If

                    ' QueueManager replaces element i as the loop advances, so each pass reads an
                    ' unconverted next point, while oPointFirst keeps the object fetched before
                    ' its element was replaced.
                    Dim nLast As Long = PluginProvider.NavigateReference(oWorkPointArray) - DirectorySet.NavigateReference(68760)

                    For i As Long = DirectorySet.NavigateReference(68764) To nLast Step DirectorySet.NavigateReference(68880)

                        AddinManager.acd()

                        oPointCur = New ConfigStream
                        oPointPre = New ConfigStream

                        ' The choice of oPointCur.l follows the same oValue test as the other
                        ' overload and may again be dropped when a symbol point replaces
                        ' oPointCur.
                        If File.NavigateReference(oValue) > DirectorySet.NavigateReference(68768) Then
                            If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(oValue, DirectorySet.NavigateReference(68772))), DeviceSite.NavigateReference(598)) Then
                                oPointCur.l = oNodeId
                            Else
                                oPointCur.l = EmulatorEditor.NavigateReference()
                            End If
                        Else
                            oPointCur.l = EmulatorEditor.NavigateReference()
                        End If

                        oPoint = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i))
                        oPointCur.pathPosition = oPoint.pathPosition
                        oPoint = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i))
                        oPointCur.uriCache = oPoint.uriCache


                        If i + DirectorySet.NavigateReference(68776) <= PluginProvider.NavigateReference(oWorkPointArray) - DirectorySet.NavigateReference(68780) Then
                            If i = DirectorySet.NavigateReference(68784) Then
                                oPointFirst = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i))
                            End If
                            oPointPre = BuilderCollection.NavigateReference(oWorkPointArray, CInt(i + DirectorySet.NavigateReference(68788)))
                            oSymbol = AddinManager.ej.NavigateReference(oSymbolArray, oPointCur.pathPosition, oPointCur.uriCache, oPointPre.pathPosition, oPointPre.uriCache)
                        Else
                            oPointPre = oPointFirst
                            oSymbol = AddinManager.ej.NavigateReference(oSymbolArray, oPointCur.pathPosition, oPointCur.uriCache, oPointFirst.pathPosition, oPointFirst.uriCache)
                        End If

                        ' A hit in oSymPointArray swaps in the stored entry, whose h decides below
                        ' whether a block reference is updated.
                        Dim nSymIndex As Long = AddinManager.ee.CloseToolbox(oSymPointArray, oPointCur)


                        If nSymIndex <> DirectorySet.NavigateReference(68792) Then
                            oPointCur = BuilderCollection.NavigateReference(oSymPointArray, CInt(nSymIndex))
                        End If

                        ' aufspannende Linien ergaenzen
                        QueueManager.NavigateReference(oWorkPointArray, CInt(i), New ConfigStream With {
                            .pathPosition = ConnectionType.NavigateReference(BuilderCollection.NavigateReference(oWorkPointArray, CInt(i)).pathPosition, nIndex),
                            .uriCache = ConnectionType.NavigateReference(BuilderCollection.NavigateReference(oWorkPointArray, CInt(i)).uriCache, nIndex)})

                        ' The Line's two endpoints are set from oPointCur and oPointPre after
                        ' conversion, in the same order as in the other overload.
                        If ProjectScope.NavigateReference(oSymbol.r, Nothing, DirectorySet.NavigateReference(68796)) Then
                            oLine = CType(TreeNodeResolver.NavigateReference(oTrans, oSymbol.r, DirectorySet.NavigateReference(68800)), Line)
                            ReDim dVector(DirectorySet.NavigateReference(68804) - 1) ' Line-EndPt
                            dVector(DirectorySet.NavigateReference(68808)) = ConnectionType.NavigateReference(oPointCur.pathPosition, nIndex)
                            dVector(DirectorySet.NavigateReference(68812)) = ConnectionType.NavigateReference(oPointCur.uriCache, nIndex)

                            DialogEditor.NavigateReference(oPoint3d, dVector)
                            DiskDesigner.NavigateReference(oLine, oPoint3d)

                            dVector(DirectorySet.NavigateReference(68816)) = ConnectionType.NavigateReference(oPointPre.pathPosition, nIndex)
                            dVector(DirectorySet.NavigateReference(68820)) = ConnectionType.NavigateReference(oPointPre.uriCache, nIndex)

                            DialogEditor.NavigateReference(oPoint3d, dVector)
                            EditorConverter.NavigateReference(oLine, oPoint3d)
                        End If

                        ' Attribute Symbolnummer, unteren DM-Text, untere Objektbezeichnung
                        If ProjectLoader.NavigateReference(oPointCur.h, EmulatorEditor.NavigateReference()) And (oPointCur.h Is Nothing) = CBool(DirectorySet.NavigateReference(68824)) Then
                            If (oPointCur.pathPosition = oWorkPointArray(CInt(i)).pathPosition) = CBool(DirectorySet.NavigateReference(68828)) _
                            Or (oPointCur.uriCache = oWorkPointArray(CInt(i)).uriCache) = CBool(DirectorySet.NavigateReference(68832)) Then

                                ' The block is positioned from the converted work point and its
                                ' matching attributes are refreshed from the same boxed point.
                                oBlkRef = CType(TreeNodeResolver.NavigateReference(oTrans, oPointCur.h, DirectorySet.NavigateReference(68836)), BlockReference)

                                FunctionAttribute.NavigateReference(oPoint3d, oWorkPointArray(CInt(i)).pathPosition, oWorkPointArray(CInt(i)).uriCache, DirectorySet.zv(68840))
                                oBlockId = oPoint3d
                                oAttributes = ToolbarInfo.NavigateReference(oBlkRef)
                                For Each oAttId In oAttributes

                                    oAttRef = DirectCast(TreeNodeResolver.NavigateReference(oTrans, oAttId, DirectorySet.NavigateReference(68848)), AttributeReference)
                                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(oAttRef), DeviceSite.NavigateReference(9485), DirectorySet.NavigateReference(68852)) = DirectorySet.NavigateReference(68856) Then
                                        DockingPaneList.NavigateReference(oAttRef, SolutionScope.CloseToolbox(ImageSet.NavigateReference(oBlockId, Nothing, DeviceSite.NavigateReference(9485), New Object(DirectorySet.NavigateReference(68860) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                    If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(oAttRef), DeviceSite.NavigateReference(9488), DirectorySet.NavigateReference(68864)) = DirectorySet.NavigateReference(68868) Then
                                        DockingPaneList.NavigateReference(oAttRef, SolutionScope.CloseToolbox(ImageSet.NavigateReference(oBlockId, Nothing, DeviceSite.NavigateReference(9488), New Object(DirectorySet.NavigateReference(68872) - 1) {}, Nothing, Nothing, Nothing)))
                                    End If
                                Next
                                MenuItemStream.NavigateReference(oBlkRef, oBlockId)
                            End If
                        End If

                        If TypeOf oEnt Is Polyline Then
                            Try
                                ' Per-vertex failures are reported and skipped, so one bad vertex
                                ' neither stops progress reporting nor ends the transaction.
                                oPLBase = DirectCast(TreeNodeResolver.NavigateReference(oTrans, PackageProvider.NavigateReference(oEnt), DirectorySet.NavigateReference(68876)), Polyline)

                                AspectLayout.NavigateReference(oPoint2d, oWorkPointArray(CInt(i)).pathPosition, oWorkPointArray(CInt(i)).uriCache)
                                MenuItemStack.NavigateReference(oPLBase, CInt(i), oPoint2d)
                            Catch ex As System.Exception
                                ResourceLoader.NavigateReference(ex)
                                RegistryLoader.NavigateReference()
                            End Try
                        End If

                    Next

                End If

            Next

            ' Skipped when the stop signal above ends the method early.
            ResourceEventArgs.NavigateReference(oTrans)
        End Using

    End Sub

    ''' <summary>
    ''' Thins a flat array of coordinate pairs. Each pair k is compared with the reference pair
    ''' nIndexLast by combining both coordinate differences through WindowType and testing the sum
    ''' against WindowType of nDist. Pairs for which bDoAdd is set are appended to oNewArr. When the
    ''' result is longer than a DirectorySet threshold, oPoints is replaced, a flag is returned and
    ''' nRetVal gets a count derived from both lengths; otherwise oPoints and nRetVal are left
    ''' alone.
    ''' </summary>
    Private Function NavigateReference(ByRef oPoints() As Double, ByRef nDist As Double, ByRef nRetVal As Long) As Boolean
        Dim bDoAdd As Boolean
        Dim nLast As Integer = oPoints.Length - DirectorySet.NavigateReference(69124)
        Dim i As Integer = DirectorySet.NavigateReference(69128)
        Dim nIndexLast As Integer = DirectorySet.NavigateReference(69132)
        ' oNewArr starts with two values copied from oPoints, so the leading pair is kept whatever
        ' the distance test says.
        Dim oNewArr() As Double = New Double(DirectorySet.NavigateReference(69136) - 1) {}
        oNewArr(DirectorySet.NavigateReference(69140)) = oPoints(DirectorySet.NavigateReference(69144))
        oNewArr(DirectorySet.NavigateReference(69148)) = oPoints(DirectorySet.NavigateReference(69152))
        For k As Integer = DirectorySet.NavigateReference(69156) To nLast Step DirectorySet.NavigateReference(69224)
            ' Whenever the test fails, k becomes the new reference, so later distances are
            ' measured from the latest pair that failed the test.
            If WindowType.NavigateReference(oPoints(nIndexLast) - oPoints(k), DirectorySet.zv(69160)) + WindowType.NavigateReference(oPoints(nIndexLast + DirectorySet.NavigateReference(69168)) - oPoints(k + DirectorySet.NavigateReference(69172)), DirectorySet.zv(69176)) < WindowType.NavigateReference(nDist, DirectorySet.zv(69184)) Then
                bDoAdd = DirectorySet.NavigateReference(69192)
            Else
                bDoAdd = DirectorySet.NavigateReference(69196)
                nIndexLast = k
            End If
            If bDoAdd Then
                ' Growing through BuilderService keeps the values already copied; each append
                ' makes a full copy of the array, one pair longer.
                oNewArr = BuilderService.NavigateReference(oNewArr, New Double(i + DirectorySet.NavigateReference(69200) + DirectorySet.NavigateReference(69204) - 1) {})
                oNewArr(i) = oPoints(k)
                oNewArr(i + DirectorySet.NavigateReference(69208)) = oPoints(k + DirectorySet.NavigateReference(69212))
                i += DirectorySet.NavigateReference(69216)
            End If
            ' Besides the For bound, the loop also stops once k comes within a DirectorySet
            ' distance of nLast.
            If k >= nLast - DirectorySet.NavigateReference(69220) Then Exit For
        Next
        If oNewArr.Length > DirectorySet.NavigateReference(69228) Then
            ReDim oPoints(oNewArr.Length - DirectorySet.NavigateReference(69232) + DirectorySet.NavigateReference(69236) - 1)
            ' oPoints is ByRef, so after this assignment the caller's variable refers to oNewArr
            ' itself.
            oPoints = oNewArr
            NavigateReference = DirectorySet.NavigateReference(69240)
            ' nRetVal is ActionInfo applied to the original length term minus the new length term,
            ' each scaled by a DirectorySet.zv factor; nDist is never changed despite being ByRef.
            nRetVal = ActionInfo.NavigateReference((nLast + DirectorySet.NavigateReference(69244)) / DirectorySet.zv(69248) - oNewArr.Length / DirectorySet.zv(69256))
        Else
            NavigateReference = DirectorySet.NavigateReference(69264)
        End If
    End Function

    ''' <summary>
    ''' For every group member of sLayer whose stored values do not exclude it, walks the segments
    ''' of its point list. AddinManager.ee finds candidate points along each segment using oDistance
    ''' and nDist, and candidates not yet in the outline are inserted as polyline vertices at a
    ''' running index. All inserts happen in one transaction closed after the last entity.
    ''' </summary>
    Private Sub NavigateReference(ByVal sLayer As String, ByVal oSymPointArray As List(Of ConfigStream), ByVal oDistance As List(Of Double))
        Dim oPLPts() As ConfigStream = Nothing
        Dim dDist() As Double = Nothing
        Dim oPoints As List(Of ConfigStream) = DeviceLoader.NavigateReference
        Dim opt(DirectorySet.NavigateReference(69268) - 1) As Double
        Dim oPoint2d As Point2d
        Dim oArgs(DirectorySet.NavigateReference(69272) - 1) As Object
        ' AddinManager.ep is queried twice through AddinContext with a one-element argument array:
        ' the first answer becomes nPoint, the integer used for coordinate conversion, the second
        ' the distance nDist; oArgs is reallocated between the calls, so no argument carries over.
        oArgs(DirectorySet.NavigateReference(69276)) = DirectorySet.NavigateReference(69280)
        Dim nPoint As Integer = AspectAttribute.NavigateReference(ProcessOptions.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, oArgs, Nothing)))
        ReDim oArgs(DirectorySet.NavigateReference(69284) - 1)
        oArgs(DirectorySet.NavigateReference(69288)) = DirectorySet.NavigateReference(69292)
        Dim nDist As Double = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, oArgs, Nothing))))

        ' The list from StoreTable is replaced straight away by the group members of sLayer.
        Dim oEntList As List(Of ObjectId) = StoreTable.NavigateReference
        oEntList = WindowFactory.GetGroupMembers(sLayer)
        Dim oDoc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim oDb As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(oDoc)

        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))
            For iList As Long = DirectorySet.NavigateReference(69296) To Server.NavigateReference(oEntList) - DirectorySet.NavigateReference(69300) Step DirectorySet.NavigateReference(69448)
                Dim oValue As List(Of Object) = MemoryCollection.NavigateReference
                Dim oIndex As List(Of Integer) = ComponentFactory.NavigateReference
                Dim ud As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(oEntList, CInt(iList)), oIndex, oValue)

                ' Entities whose stored value, taken by CommandAttribute at a DirectorySet index,
                ' passes the EmulatorType test are skipped entirely.
                If File.NavigateReference(oValue) > DirectorySet.NavigateReference(69304) Then
                    If EmulatorType.NavigateReference(CommandAttribute.NavigateReference(oValue, DirectorySet.NavigateReference(69308)), DirectorySet.NavigateReference(69312), DirectorySet.NavigateReference(69316)) Then
                        Continue For
                    End If
                End If

                Dim oPLBase As Entity = TreeNodeResolver.NavigateReference(oTrans, BookmarkEventArgs.NavigateReference(oEntList, CInt(iList)), DirectorySet.NavigateReference(69320))

                ' Reassigning the ByVal parameter only changes the local reference; the caller's
                ' list stays as it was. oPoints gets Toolbox's result from it and serves as the
                ' list candidates are checked against.
                oSymPointArray = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(oEntList, CInt(iList)), "", DirectorySet.NavigateReference(69324), DirectorySet.NavigateReference(69328))
                oPoints = Toolbox.NavigateReference(oSymPointArray)
                Dim oClose As Boolean = DirectorySet.NavigateReference(69332)

                ' For a polyline, oClose comes from IconEditor, and oPoints gets one of its own
                ' points appended again so that the reference list also holds the wrap-around
                ' point.
                If TypeOf oPLBase Is Polyline Then
                    Dim oPoly As Polyline = CType(oPLBase, Polyline)
                    oClose = IconEditor.NavigateReference(oPoly)
                    Connection.NavigateReference(oPoints, BuilderCollection.NavigateReference(oPoints, DirectorySet.NavigateReference(69336)))
                End If

                Dim nLast As Long
                Dim opt2 As ConfigStream
                ' A closed outline gets one more segment than an open one, which is why nLast
                ' differs by a DirectorySet offset.
                If oClose Then
                    nLast = PluginProvider.NavigateReference(oSymPointArray)
                Else
                    nLast = PluginProvider.NavigateReference(oSymPointArray) - DirectorySet.NavigateReference(69340)
                End If

                Dim nVertex As Long = DirectorySet.NavigateReference(69344)

                For j As Long = DirectorySet.NavigateReference(69348) To nLast - DirectorySet.NavigateReference(69352) Step DirectorySet.NavigateReference(69444)
                    Dim prev As ConfigStream
                    ' Depending on j's position and oClose, prev is either the point at j plus an
                    ' offset or the point at a fixed index, the latter serving as the wrap-around
                    ' end of a closed outline.
                    If (j = nLast - DirectorySet.NavigateReference(69356)) = CBool(DirectorySet.NavigateReference(69360)) Or oClose = CBool(DirectorySet.NavigateReference(69364)) Then
                        prev = BuilderCollection.NavigateReference(oSymPointArray, CInt(j + DirectorySet.NavigateReference(69368)))
                    Else
                        prev = BuilderCollection.NavigateReference(oSymPointArray, DirectorySet.NavigateReference(69372))
                    End If

                    opt2 = BuilderCollection.NavigateReference(oSymPointArray, CInt(j))
                    ' nVertex advances one step per segment here and one more per inserted point
                    ' below, so later insertions land after earlier ones; a segment that receives
                    ' two points pushes the next segment's start two extra steps along.
                    nVertex = DirectorySet.NavigateReference(69376) + nVertex
                    ' oPLPts and dDist are read after this call for the segment from opt2 to prev,
                    ' computed with oDistance and nDist.
                    AddinManager.ee.NavigateReference(oDistance, oPLPts, dDist, nDist, opt2, prev)

                    If oPLPts IsNot Nothing Then
                        If oPLPts.Length <> DirectorySet.NavigateReference(69380) Then
                            ' Both arrays are handed to AddinManager.ee with an index range before
                            ' the points are walked in order.
                            AddinManager.ee.NavigateReference(dDist, oPLPts, DirectorySet.NavigateReference(69384), oPLPts.Length - DirectorySet.NavigateReference(69388))
                            Dim nPtLast As Long = oPLPts.Length - DirectorySet.NavigateReference(69392)
                            For k As Long = DirectorySet.NavigateReference(69396) To nPtLast Step DirectorySet.NavigateReference(69440)
                                Dim oPLPt As ConfigStream = oPLPts(CInt(k))
                                ' Each candidate is converted with nPoint, the value read from
                                ' AddinManager.ep, not with a caller-supplied index.
                                opt(DirectorySet.NavigateReference(69400)) = ConnectionType.NavigateReference(oPLPt.pathPosition, nPoint)
                                opt(DirectorySet.NavigateReference(69404)) = ConnectionType.NavigateReference(oPLPt.uriCache, nPoint)
                                Try
                                    ' A candidate is inserted only when the lookup in oPoints
                                    ' returns the DirectorySet value compared here; oPoints is not
                                    ' extended by insertions, so the test sees only the entity's
                                    ' original points.
                                    If AddinManager.ee.NavigateReference(oPoints, oPLPt) = DirectorySet.NavigateReference(69408) Then
                                        Dim oPLEdit As Polyline = CType(oPLBase, Polyline)
                                        FunctionProvider.NavigateReference(oPLBase)
                                        PageStack.NavigateReference(oPoint2d, opt)
                                        ' TemplateContext receives the running vertex index, the
                                        ' Point2d and three DirectorySet.zv values; nVertex is
                                        ' raised afterwards so the next insertion goes after this
                                        ' one.
                                        TemplateContext.NavigateReference(oPLEdit, CInt(nVertex), oPoint2d, DirectorySet.zv(69412), DirectorySet.zv(69420), DirectorySet.zv(69428))
                                        nVertex = nVertex + DirectorySet.NavigateReference(69436)
                                    End If
                                Catch ex As System.Exception
                                    ' A failed insertion is reported and the next candidate is
                                    ' tried; nVertex is not raised for it because the increment
                                    ' sits after the call.
                                    ResourceLoader.NavigateReference(ex)
                                    RegistryLoader.NavigateReference()
                                End Try
                            Next
                        End If
                        ' Cleared so that a segment for which AddinManager.ee leaves these unset
                        ' does not reuse the previous segment's points.
                        oPLPts = Nothing
                        dDist = Nothing
                    End If

                Next  'j

            Next  'iList

            ' Reached after all group members; an exception outside the per-candidate Try leaves
            ' the Using block without this call.
            ResourceEventArgs.NavigateReference(oTrans)
        End Using 'oTrans

    End Sub

    ''' <summary>
    ''' Command that, after the shared preamble and a WindowSet selection, looks up every point of
    ''' each selected entity in a list built from AddinManager.ep and writes per-point values into
    ''' the entity through FunctionLayout.SetTableLayout. A point with no match stops the command
    ''' with a message.
    ''' </summary>
    Public Sub ReduceSelection()
        Dim oPoint3d As Point3d

        ' A failed AddinManager.ee check shows the aae object and returns before the document is
        ' opened.
        If Not AddinManager.ee.NavigateReference() Then
            DomainResolver.NavigateReference(AddinManager.ee.aae())
            Exit Sub
        End If

        Dim oEType As ObjectId
        Dim dVector(DirectorySet.NavigateReference(69908) - 1) As Double

        Dim iSelType(DirectorySet.NavigateReference(69912) - 1) As Integer
        Dim oValue(DirectorySet.NavigateReference(69916) - 1) As Object

        Dim oDb As Teigha.DatabaseServices.Database
        Dim oDoc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim ed As Editor
        oDb = ToolboxQueue.NavigateReference(oDoc)
        ed = DeploymentAttribute.NavigateReference(oDoc)

        Dim oDeleteList As List(Of ConfigStream)

        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))
            oEType = ServerContext.NavigateReference(oDb)

            ResourceEventArgs.NavigateReference(oTrans)
        End Using

        ' Same DatabaseStack gate as the other commands: the XmlFileDictionary dialog is offered
        ' and a second check decides whether to go on.
        If Not DatabaseStack.NavigateReference() Then

            Try
                Select Case PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))), DeviceSite.NavigateReference(9280), DirectorySet.NavigateReference(69920), DirectorySet.NavigateReference(69924))
                    Case DirectorySet.NavigateReference(69928)
                        Using indexDialog As New XmlFileDictionary()
                            DomainResolver.NavigateReference(indexDialog)
                        End Using
                    Case Else
                        Exit Sub
                End Select

            Catch ex As System.Exception
                ResourceLoader.NavigateReference(ex)
                RegistryLoader.NavigateReference()

            End Try

        End If

        AddinManager.acd()

        If Not DatabaseStack.NavigateReference() Then
            Exit Sub
        End If

        Dim oSelect As New WindowSet()

        ResourceResolver.NavigateReference(oSelect, DeviceSite.NavigateReference(9280))

        oSelect.wn = DirectorySet.NavigateReference(69932)
        oSelect.SelectCommand = DirectorySet.NavigateReference(69936)
        oSelect.removeitem = DirectorySet.NavigateReference(69940)

        DomainResolver.NavigateReference(oSelect)
        ' endleft goes to AddinManager.eq as in CloseToolbox, but the picked list is kept locally
        ' rather than stored in AddinManager.et.
        AddinManager.eq = oSelect.endleft

        Dim oListInput As List(Of ObjectId) = oSelect.dueSet

        AssemblyProvider.NavigateReference(oSelect)

        ' When Server reports this count for the picked list, nothing is written.
        If Server.NavigateReference(oListInput) = DirectorySet.NavigateReference(69944) Then
            Exit Sub
        End If

        Dim oArgs(DirectorySet.NavigateReference(69948) - 1) As Object
        oArgs(DirectorySet.NavigateReference(69952)) = DirectorySet.NavigateReference(69956)
        ' oDeleteList is built by DirectoryInvoker from what AddinManager.ep returns, with a flag
        ' given by comparing a DirectorySet value with zero.
        oDeleteList = DirectoryInvoker.CloseToolbox(ProcessOptions.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, oArgs, Nothing)), DirectorySet.NavigateReference(69960) <> 0)

        Using oTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(oDb))

            For i As Integer = DirectorySet.NavigateReference(69964) To Server.NavigateReference(oListInput) - DirectorySet.NavigateReference(69968) Step DirectorySet.NavigateReference(70020)

                ' Fresh index and value lists per entity; they start with one pair whose value is
                ' DeviceSite string 11441, and each point then adds three more pairs.
                Dim oValues As List(Of Object) = MemoryCollection.NavigateReference
                Dim oIndex As List(Of Integer) = ComponentFactory.NavigateReference
                NetworkSettings.NavigateReference(oIndex, DirectorySet.NavigateReference(69972))
                SymbolStack.NavigateReference(oValues, DeviceSite.NavigateReference(11441))
                Dim oPoints As List(Of ConfigStream) = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(oListInput, i), "", DirectorySet.NavigateReference(69976), DirectorySet.NavigateReference(69980))

                For j As Integer = DirectorySet.NavigateReference(69984) To PluginProvider.NavigateReference(oPoints) - DirectorySet.NavigateReference(69988) Step DirectorySet.NavigateReference(70016)
                    Dim pt As ConfigStream = BuilderCollection.NavigateReference(oPoints, j)
                    Dim nIndex As Integer = AddinManager.ee.CloseToolbox(oDeleteList, pt)
                    ' A point with no match shows DeviceSite message 11458, calls ReferenceSet on
                    ' the open transaction and returns at once; entities earlier in the loop have
                    ' already had SetTableLayout called in this transaction.
                    If nIndex = DirectorySet.NavigateReference(69992) Then
                        PaneInvoker.NavigateReference(DeviceSite.NavigateReference(11458))
                        ReferenceSet.NavigateReference(oTrans)
                        Exit Sub
                    End If
                    ' The three pairs come from the matched entry: its h converted through
                    ' ProcessOptions, its j, and a Point3d from its coordinates with a
                    ' DirectorySet.zv third value.
                    Dim pt2 As ConfigStream = BuilderCollection.NavigateReference(oDeleteList, nIndex)
                    NetworkSettings.NavigateReference(oIndex, DirectorySet.NavigateReference(69996))
                    SymbolStack.NavigateReference(oValues, ProcessOptions.NavigateReference(pt2.h))
                    NetworkSettings.NavigateReference(oIndex, DirectorySet.NavigateReference(70000))
                    SymbolStack.NavigateReference(oValues, pt2.j)
                    NetworkSettings.NavigateReference(oIndex, DirectorySet.NavigateReference(70004))
                    FunctionAttribute.NavigateReference(oPoint3d, pt2.pathPosition, pt2.uriCache, DirectorySet.zv(70008))
                    SymbolStack.NavigateReference(oValues, oPoint3d)
                Next

                ' Written once per entity after all its points matched, so a failing entity never
                ' gets a partial list.
                FunctionLayout.SetTableLayout(BookmarkEventArgs.NavigateReference(oListInput, i), oIndex, oValues)
            Next

            ' Reached only when every point of every selected entity found a match.
            ResourceEventArgs.NavigateReference(oTrans)
        End Using


    End Sub


End Module
