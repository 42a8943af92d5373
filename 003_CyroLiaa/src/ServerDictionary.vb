' Numbers and measures a tree of WindowSite elements and stores the results on the drawing
' entities that the id in each element's lockInitialized field points to. Most writes follow one
' pattern: FormQueue.ReduceProject reads an entity's stored code and value lists,
' ResourceLoader.ReduceProject changes slots by index, and FormQueue.WriteXData puts both lists
' back. The labelling sub gets numbers from the two counter functions that take a name and the
' editor, and totals from the two functions that sum circle and polyline values. Each of those
' four functions opens its own transaction on the active document's database and ends it in a
' Finally block. Several members walk ChildList recursively, and the last sub merges point entries
' of entities into a caller-owned list while reporting progress through SymbolInvoker.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Partial Module ServerDictionary

    ''' <summary>
    ''' Writes a label onto every element of timerElements, and for one sortBy value also
    ''' measurements, then recurses into children. The label prefix strMaxLine is built from
    ''' editor.TypeParcel only when sortBy passes the first test; for any other sortBy it is
    ''' functionString. Each element's path starts from that prefix, receives a number and is stored
    ''' with space in front. A child call gets the element's finished path as functionString and a
    ''' sortBy moved by a fixed SolutionSite value, so children build their labels on their
    ''' parent's.
    ''' </summary>
    Public Sub ReduceProject(ByRef timerElements As List(Of WindowSite), ByVal sortBy As Long, ByVal functionString As String, ByVal editor As PartitionEditor)
        Dim lower As Double
        Dim upper As Double
        Dim notUsed1 As Double
        Dim space As String
        Dim strMaxLine As String
        Dim long1 As Long
        Dim funk1Delete As Integer
        Dim notUsed2 As Double
        Dim Line1 As New WindowSite
        ' maxLine is an array sized from a SolutionSite value, with one slot holding a fresh
        ' WindowSite. The measuring branch stores the current element in it and hands the whole
        ' array to Builder.fe.ReduceProject and, as a list, to OrderBookmark, so that total also
        ' takes in the children of the elements held there.
        Dim maxLine(SolutionSite.ReduceProject(67984) - 1) As WindowSite
        maxLine(SolutionSite.ReduceProject(67988)) = New WindowSite
        strMaxLine = ""
        ' space is the editor.TextBox2 text as returned by ControlSet.ReduceProject. It goes in
        ' front of path in every stored label, and with rbtExistXdata set it also forms the name
        ' passed to the counter functions.
        space = ControlSet.ReduceProject(editor.TextBox2)
        Dim funk1DeleteSelection As Long
        Dim path As String
        Dim funk1CheckboxSelection As Long
        Dim funk1CopySelection As String
        Dim funk1CheckboxEditSelection As Long
        ' Only a sortBy that passes this test rebuilds the prefix from the editor controls. Every
        ' other value, including whatever a recursive call passes, takes functionString unchanged
        ' in the Else branch, and funk1Delete then keeps its Integer default of zero, so every
        ' later funk1Delete test compares against zero.
        If sortBy = SolutionSite.ReduceProject(67992) Then
            OrderBookmark(timerElements, editor)
            ' funk1Delete is read once here from editor.TypeParcel and chooses which text
            ' the branches below add to strMaxLine. Later steps test it again, and it is rewritten
            ' at 70, 75 and 77.
            funk1Delete = CommandEventArgs.ReduceProject(editor.TypeParcel)
            ' The If/ElseIf chain runs at most one append, so strMaxLine, still empty here, ends
            ' with at most one suffix. Each append is guarded: SelectionInvoker.ReduceProject cuts
            ' a piece from strMaxLine, DomainManager.ReduceProject compares it with a
            ' VectorDesigner text, and the suffix is added only when that comparison result
            ' differs from a SolutionSite value.
            If funk1Delete = SolutionSite.ReduceProject(67996) Or funk1Delete = SolutionSite.ReduceProject(68000) Then
                If ContextAttribute.ReduceProject(editor.rbtExistXdata) Then
                    ' With rbtExistXdata set, this first pair of funk1Delete values adds its
                    ' suffix only when chkWithoutNumer is checked and funk1Delete equals the value
                    ' tested here; otherwise the prefix stays empty on this path.
                    If LineEditor.ReduceProject(editor.chkWithoutNumer) And funk1Delete = SolutionSite.ReduceProject(68004) Then
                        If DomainManager.ReduceProject(SelectionInvoker.ReduceProject(strMaxLine, SolutionSite.ReduceProject(68008)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(68012) <> 0) <> SolutionSite.ReduceProject(68016) Then
                            strMaxLine = NodeSerializer.ReduceProject(strMaxLine, VectorDesigner.ReduceProject(8408))
                        End If
                    End If
                ElseIf DomainManager.ReduceProject(SelectionInvoker.ReduceProject(strMaxLine, SolutionSite.ReduceProject(68020)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(68024) <> 0) <> SolutionSite.ReduceProject(68028) Then
                    strMaxLine = NodeSerializer.ReduceProject(strMaxLine, VectorDesigner.ReduceProject(13395))
                End If
            ElseIf funk1Delete = SolutionSite.ReduceProject(68032) Then
                If DomainManager.ReduceProject(SelectionInvoker.ReduceProject(strMaxLine, SolutionSite.ReduceProject(68036)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(68040) <> 0) <> SolutionSite.ReduceProject(68044) Then
                    strMaxLine = NodeSerializer.ReduceProject(strMaxLine, VectorDesigner.ReduceProject(13386))
                End If
            ElseIf funk1Delete = SolutionSite.ReduceProject(68048) Then
                If DomainManager.ReduceProject(SelectionInvoker.ReduceProject(strMaxLine, SolutionSite.ReduceProject(68052)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(68056) <> 0) <> SolutionSite.ReduceProject(68060) Then
                    strMaxLine = NodeSerializer.ReduceProject(strMaxLine, VectorDesigner.ReduceProject(13411))
                End If
            ElseIf funk1Delete = SolutionSite.ReduceProject(68064) Or funk1Delete = SolutionSite.ReduceProject(68068) Then
                ' The second pair adds the VectorDesigner.ReduceProject(8414) text when
                ' rbtExistXdata is set and the VectorDesigner.ReduceProject(13402) text otherwise,
                ' each under the same kind of guard as the first pair.
                If ContextAttribute.ReduceProject(editor.rbtExistXdata) Then
                    If DomainManager.ReduceProject(SelectionInvoker.ReduceProject(strMaxLine, SolutionSite.ReduceProject(68072)), VectorDesigner.ReduceProject(8414), SolutionSite.ReduceProject(68076) <> 0) <> SolutionSite.ReduceProject(68080) Then
                        strMaxLine = NodeSerializer.ReduceProject(strMaxLine, VectorDesigner.ReduceProject(8414))
                    End If
                ElseIf DomainManager.ReduceProject(SelectionInvoker.ReduceProject(strMaxLine, SolutionSite.ReduceProject(68084)), VectorDesigner.ReduceProject(8414), SolutionSite.ReduceProject(68088) <> 0) <> SolutionSite.ReduceProject(68092) Then
                    strMaxLine = NodeSerializer.ReduceProject(strMaxLine, VectorDesigner.ReduceProject(13402))
                End If
            End If
            ' funk1DeleteSelection is the running number for this call. It starts from the
            ' editor.cboNumbers value plus a fixed offset and is stepped at 153 and 156 for
            ' each numbered element. It is a local, so each recursive call starts its own count
            ' here instead of continuing the parent's.
            funk1DeleteSelection = CommandEventArgs.ReduceProject(editor.cboNumbers) + SolutionSite.ReduceProject(68096)
            ' When cboNumbers passes the ResourceStack check and both the funk1Delete and sortBy
            ' tests hold, a nested call of this method runs before the loop, with the start number
            ' as its sortBy and the finished prefix as its functionString. The start number is
            ' passed by value, so the loop below still begins from the same number.
            If ResourceStack.ReduceProject(editor.cboNumbers) And If(funk1Delete = SolutionSite.ReduceProject(68100), 1, 0) = SolutionSite.ReduceProject(68104) And sortBy = SolutionSite.ReduceProject(68108) Then
                funk1CheckboxEditSelection = funk1DeleteSelection
                funk1CopySelection = strMaxLine

                ReduceProject(PluginInvoker.ReduceProject(timerElements), funk1DeleteSelection, strMaxLine, editor)
            End If
            ' For these funk1Delete values the start number, formatted by
            ' MethodOptions.ReduceProject, is appended to the prefix once, before the loop, so
            ' every element of this call shares that number in its path rather than each getting
            ' its own.
            If (funk1Delete = SolutionSite.ReduceProject(68112) Or funk1Delete = SolutionSite.ReduceProject(68116)) And sortBy = SolutionSite.ReduceProject(68120) Then
                strMaxLine = NodeSerializer.ReduceProject(strMaxLine, MethodOptions.ReduceProject(funk1DeleteSelection))
            End If
            ' These reassignments, and those in the next block, happen after the prefix is final,
            ' so they cannot change the suffix chosen above. They only steer the later funk1Delete
            ' tests that seed lower and upper, pick the numbering branch and choose how notUsed1
            ' is processed before storing.
            If funk1Delete = SolutionSite.ReduceProject(68124) And sortBy = SolutionSite.ReduceProject(68128) Then
                funk1Delete = SolutionSite.ReduceProject(68132)
            End If
            If funk1Delete = SolutionSite.ReduceProject(68136) And sortBy = SolutionSite.ReduceProject(68140) Then
                ' If the count of timerElements differs from the SolutionSite value, the start
                ' number is appended and funk1Delete switches to one value; otherwise funk1Delete
                ' switches to another and the prefix stays as it is.
                If PluginInvoker.ReduceProject(timerElements) <> SolutionSite.ReduceProject(68144) Then
                    strMaxLine = NodeSerializer.ReduceProject(strMaxLine, MethodOptions.ReduceProject(funk1DeleteSelection))
                    funk1Delete = SolutionSite.ReduceProject(68148)
                Else
                    funk1Delete = SolutionSite.ReduceProject(68152)
                End If
            End If
        Else
            strMaxLine = functionString
        End If
        ' lower and upper are seeded once for the whole list: lower from the Double ReduceProject,
        ' which sums this level only, and upper from the Double OrderBookmark, which also adds
        ' every child list. For two circles where one has a child circle, lower covers two circles
        ' and upper all three. For other funk1Delete values both stay at zero here.
        If funk1Delete = SolutionSite.ReduceProject(68156) Or funk1Delete = SolutionSite.ReduceProject(68160) Then
            lower = ReduceProject(timerElements)
            upper = OrderBookmark(timerElements)
        End If

        Dim buff1, buff3 As List(Of Object)
        Dim buff1Int, buff3Int As List(Of Integer)
        Dim MyActiveDWG As Database
        Dim MyDocument As Document
        Dim Trans1 As Transaction
        Dim counter As Integer
        Dim oneLine As Entity
        Dim maxLineEntityCircle As Object
        Dim maxLineEntityPolyline As Polyline
        Dim buff5 As List(Of Object)

        ' One pass per element at this level, with bounds and step from SolutionSite values and
        ' the upper bound derived from the element count. An exception inside the Try lets the
        ' Finally end that element's transaction, and the exception then leaves the method, so
        ' later elements are not processed.
        For long1 = SolutionSite.ReduceProject(68164) To PluginInvoker.ReduceProject(timerElements) - SolutionSite.ReduceProject(68168) Step SolutionSite.ReduceProject(68848)

            ' New lists for every element, so codes and values of the previous element never reach
            ' this element's write; buff1 and buff1Int are built from scratch, while buff3 and
            ' buff3Int receive the element's stored data.
            buff1Int = ProjectAttribute.ReduceProject()
            buff1 = SelectionType.ReduceProject()
            buff3Int = ProjectAttribute.ReduceProject()
            buff3 = SelectionType.ReduceProject()

            path = strMaxLine
            ' Line1 is the element at this position; its id is used for the stored-data read and
            ' write, and its ChildList for the recursion at the end of the pass.
            Line1 = LineStream.ReduceProject(timerElements, CInt(long1))
            ' buff3Int and buff3 receive whatever is already stored on the element's entity. Later
            ' steps check the count of buff3 to decide whether to update that data in place or to
            ' write the fresh buff1 layout instead.
            FormQueue.ReduceProject(Line1.lockInitialized, buff3Int, buff3)
            ' notUsed1 and notUsed2 are reset from SolutionSite.aaa for each element, so an
            ' element that skips the measuring branch stores these values instead of the previous
            ' element's measurements.
            notUsed1 = SolutionSite.aaa(68172)
            notUsed2 = SolutionSite.aaa(68180)
            ' buff1Int receives 26 codes in a fixed order and buff1 its first values, and both
            ' lists go together to FormQueue.WriteXData. The fixed indexes used with
            ' ResourceLoader further down address slots in this layout, so inserting or moving an
            ' entry here shifts what each of those writes lands on.
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68188))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68192))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68196))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68200))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68204))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68208))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68212))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68216))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68220))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68224))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68228))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68232))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68236))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68240))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68244))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68248))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68252))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68256))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68260))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68264))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68268))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68272))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68276))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68280))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68284))
            ClientScope.ReduceProject(buff1Int, SolutionSite.ReduceProject(68288))
            ' After two fixed values, the loop appends empty strings as placeholders, so the later
            ' ResourceLoader writes by index find an existing slot to replace.
            Drive.ReduceProject(buff1, VectorDesigner.ReduceProject(195))
            Drive.ReduceProject(buff1, SolutionSite.ReduceProject(68292))

            For counter = SolutionSite.ReduceProject(68296) To SolutionSite.ReduceProject(68304) Step SolutionSite.ReduceProject(68300)
                Drive.ReduceProject(buff1, "")
            Next
            ' For these funk1Delete and sortBy pairs, the number placed in path comes from the
            ' counter lookup OrderBookmark(String, editor). Its name is built from space when
            ' rbtExistXdata is set and from path otherwise. The other two pairs use the running
            ' funk1DeleteSelection instead.
            If funk1Delete = SolutionSite.ReduceProject(68308) And sortBy = SolutionSite.ReduceProject(68312) Then
                If ContextAttribute.ReduceProject(editor.rbtExistXdata) Then
                    ' With rbtExistXdata set the new path is built by AssemblyAttribute from the
                    ' VectorDesigner.ReduceProject(10531) text, the formatted number and the
                    ' VectorDesigner.ReduceProject(13890) text, dropping the prefix; without it
                    ' AddinHelper keeps path in front of the same three pieces.
                    path = AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(10531), ProcessEventArgs.ReduceProject(OrderBookmark(NodeSerializer.ReduceProject(space, VectorDesigner.ReduceProject(10531)), editor)), VectorDesigner.ReduceProject(13890))
                Else
                    path = AddinHelper.ReduceProject(path, VectorDesigner.ReduceProject(10531), ProcessEventArgs.ReduceProject(OrderBookmark(NodeSerializer.ReduceProject(path, VectorDesigner.ReduceProject(10531)), editor)), VectorDesigner.ReduceProject(13890))
                End If
            ElseIf funk1Delete = SolutionSite.ReduceProject(68316) And sortBy = SolutionSite.ReduceProject(68320) Then
                ' The number is appended only without rbtExistXdata, but funk1DeleteSelection
                ' advances for every element either way, so each number matches the element's
                ' position: starting from n with step s, the third element of this call gets n +
                ' 2s.
                If Not ContextAttribute.ReduceProject(editor.rbtExistXdata) Then
                    path = NodeSerializer.ReduceProject(path, ProcessEventArgs.ReduceProject(funk1DeleteSelection))
                End If
                funk1DeleteSelection += SolutionSite.ReduceProject(68324)
            ElseIf funk1Delete = SolutionSite.ReduceProject(68328) And sortBy = SolutionSite.ReduceProject(68332) Then
                ' Unlike the branch above, this one appends the running number for every element
                ' regardless of rbtExistXdata, then advances it.
                path = NodeSerializer.ReduceProject(path, ProcessEventArgs.ReduceProject(funk1DeleteSelection))
                funk1DeleteSelection += SolutionSite.ReduceProject(68336)
            ElseIf funk1Delete = SolutionSite.ReduceProject(68340) And sortBy = SolutionSite.ReduceProject(68344) Then
                If ContextAttribute.ReduceProject(editor.rbtExistXdata) Then
                    path = AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(10531), ProcessEventArgs.ReduceProject(OrderBookmark(NodeSerializer.ReduceProject(space, VectorDesigner.ReduceProject(10531)), editor)), VectorDesigner.ReduceProject(13890))
                Else
                    path = AddinHelper.ReduceProject(path, VectorDesigner.ReduceProject(10531), ProcessEventArgs.ReduceProject(OrderBookmark(NodeSerializer.ReduceProject(path, VectorDesigner.ReduceProject(10531)), editor)), VectorDesigner.ReduceProject(13890))
                End If
            End If
            ' The active document, its database and a new transaction are fetched for every
            ' element, so each element's entity is read in a transaction of its own.
            MyDocument = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            MyActiveDWG = DeviceCollection.ReduceProject(MyDocument)
            Trans1 = StubContext.ReduceProject(IconManager.ReduceProject(MyActiveDWG))

            Try

                ' Only this sortBy value measures the entity. For every other value the Else
                ' branches below just extend path with a number, and notUsed1, notUsed2, lower and
                ' upper are not touched inside the Try.
                If sortBy = SolutionSite.ReduceProject(68348) Then

                    ' The element stored in maxLine here is the same one fetched into Line1 at the
                    ' start of the pass, taken again by position.
                    maxLine(SolutionSite.ReduceProject(68352)) = LineStream.ReduceProject(timerElements, CInt(long1))

                    ' The entity behind the element's id is fetched through Trans1 with an
                    ' OpenMode converted from a SolutionSite value. Only Circle and Polyline are
                    ' measured; any other entity type leaves the reset values in notUsed1 and
                    ' notUsed2.
                    oneLine = MethodHelper.ReduceProject(Trans1, maxLine(SolutionSite.ReduceProject(68356)).lockInitialized, CType(SolutionSite.ReduceProject(68360), OpenMode))
                    If TypeOf oneLine Is Circle Then
                        maxLineEntityCircle = oneLine
                        ' For a circle, notUsed1 is the VectorDesigner.ReduceProject(14459) member
                        ' of the circle, read by name through SelectionInfo.ReduceProject and
                        ' passed through IconSite.ReduceProject.
                        notUsed1 = IconSite.ReduceProject(SelectionInfo.ReduceProject(maxLineEntityCircle, Nothing, VectorDesigner.ReduceProject(14459), New Object(SolutionSite.ReduceProject(68364) - 1) {}, Nothing, Nothing, Nothing))
                        ' When OptionsDictionary.ai and aj both equal their SolutionSite.aaa
                        ' values, notUsed2 combines two calls of the same member on the circle;
                        ' otherwise it is the single VectorDesigner.ReduceProject(14551) member.
                        If OptionsDictionary.ai = SolutionSite.aaa(68368) And OptionsDictionary.aj = SolutionSite.aaa(68376) Then
                            ' The VectorDesigner.ReduceProject(14468) member is called on the
                            ' circle with one argument, the current value of its
                            ' VectorDesigner.ReduceProject(14513) member. copyBack1 marks that
                            ' argument for copy-back; when the call leaves the flag set, the
                            ' possibly changed argument is written back to the 14513 member
                            ' through GroupFactory.ReduceProject.
                            Dim owner1 As Object = maxLineEntityCircle
                            Dim memberName1 As String = VectorDesigner.ReduceProject(14468)
                            Dim arguments1 As Object() = New Object(SolutionSite.ReduceProject(68384) - 1) {}
                            Dim argumentOwner1 As Object = maxLineEntityCircle
                            arguments1(SolutionSite.ReduceProject(68388)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(argumentOwner1, Nothing, VectorDesigner.ReduceProject(14513), New Object(SolutionSite.ReduceProject(68392) - 1) {}, Nothing, Nothing, Nothing))
                            Dim copyBack1 As Boolean() = New Boolean(SolutionSite.ReduceProject(68396) - 1) {}
                            copyBack1(SolutionSite.ReduceProject(68400)) = SolutionSite.ReduceProject(68404) <> 0
                            Dim result1 As Object = SelectionInfo.ReduceProject(owner1, Nothing, memberName1, arguments1, Nothing, Nothing, copyBack1)
                            If copyBack1(SolutionSite.ReduceProject(68408)) Then
                                Dim setArguments1 As Object() = New Object(SolutionSite.ReduceProject(68412) - 1) {}
                                setArguments1(SolutionSite.ReduceProject(68416)) = CommandTable.ReduceProject(arguments1(SolutionSite.ReduceProject(68420)))
                                GroupFactory.ReduceProject(argumentOwner1, Nothing, VectorDesigner.ReduceProject(14513), setArguments1, Nothing, Nothing, SolutionSite.ReduceProject(68424) <> 0, SolutionSite.ReduceProject(68428) <> 0)
                            End If

                            ' The same call is repeated with the
                            ' VectorDesigner.ReduceProject(14530) member as argument and copy-back
                            ' target; result1 and result2 are the two return values.
                            Dim owner2 As Object = maxLineEntityCircle
                            Dim memberName2 As String = VectorDesigner.ReduceProject(14468)
                            Dim arguments2 As Object() = New Object(SolutionSite.ReduceProject(68432) - 1) {}
                            Dim argumentOwner2 As Object = maxLineEntityCircle
                            arguments2(SolutionSite.ReduceProject(68436)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(argumentOwner2, Nothing, VectorDesigner.ReduceProject(14530), New Object(SolutionSite.ReduceProject(68440) - 1) {}, Nothing, Nothing, Nothing))
                            Dim copyBack2 As Boolean() = New Boolean(SolutionSite.ReduceProject(68444) - 1) {}
                            copyBack2(SolutionSite.ReduceProject(68448)) = SolutionSite.ReduceProject(68452) <> 0
                            Dim result2 As Object = SelectionInfo.ReduceProject(owner2, Nothing, memberName2, arguments2, Nothing, Nothing, copyBack2)
                            If copyBack2(SolutionSite.ReduceProject(68456)) Then
                                Dim setArguments2 As Object() = New Object(SolutionSite.ReduceProject(68460) - 1) {}
                                setArguments2(SolutionSite.ReduceProject(68464)) = CommandTable.ReduceProject(arguments2(SolutionSite.ReduceProject(68468)))
                                GroupFactory.ReduceProject(argumentOwner2, Nothing, VectorDesigner.ReduceProject(14530), setArguments2, Nothing, Nothing, SolutionSite.ReduceProject(68472) <> 0, SolutionSite.ReduceProject(68476) <> 0)
                            End If

                            ' Here notUsed2 is StubFactory.ReduceProject of result1 and result2
                            ' for this circle alone; the Double OrderBookmark makes the same two
                            ' calls but folds them into a running total over the list.
                            notUsed2 = IconSite.ReduceProject(StubFactory.ReduceProject(result1, result2))
                        Else
                            notUsed2 = IconSite.ReduceProject(SelectionInfo.ReduceProject(maxLineEntityCircle, Nothing, VectorDesigner.ReduceProject(14551), New Object(SolutionSite.ReduceProject(68480) - 1) {}, Nothing, Nothing, Nothing))
                        End If

                    ElseIf TypeOf oneLine Is Polyline Then
                        maxLineEntityPolyline = oneLine
                        ' For a polyline, notUsed1 is set only when LineDictionary.ReduceProject
                        ' accepts it and otherwise keeps the reset value, while notUsed2 is always
                        ' the OrderBookmark total over maxLine.
                        If LineDictionary.ReduceProject(maxLineEntityPolyline) Then
                            notUsed1 = Builder.fe.ReduceProject(maxLine)
                        End If
                        notUsed2 = OrderBookmark(maxLine.ToList())

                    End If

                    ' Only when both funk1Delete tests give their SolutionSite values do this
                    ' element's measurements replace the lower and upper seeded before the loop;
                    ' otherwise the list-wide values from that seeding are stored with every
                    ' element.
                    If If(funk1Delete = SolutionSite.ReduceProject(68484), 1, 0) = SolutionSite.ReduceProject(68488) And If(funk1Delete = SolutionSite.ReduceProject(68492), 1, 0) = SolutionSite.ReduceProject(68496) Then
                        lower = notUsed1
                        upper = notUsed2
                    End If
                    path = path
                ElseIf ContextAttribute.ReduceProject(editor.rbtExistXdata) Then
                    ' Outside the measuring branch, path gets a number from the counter lookup
                    ' ReduceProject(String, editor). The lookup name is built from space and path
                    ' when rbtExistXdata is set, and from path alone otherwise.
                    path = AssemblyAttribute.ReduceProject(path, VectorDesigner.ReduceProject(7753), ProcessEventArgs.ReduceProject(ReduceProject(AssemblyAttribute.ReduceProject(space, path, VectorDesigner.ReduceProject(7753)), editor)))
                Else
                    ' As in the branch above, the counter function opens a second transaction on
                    ' the same database while Trans1 is still open; its result is formatted by
                    ' ProcessEventArgs before AssemblyAttribute joins path, the
                    ' VectorDesigner.ReduceProject(7753) text and the number.
                    path = AssemblyAttribute.ReduceProject(path, VectorDesigner.ReduceProject(7753), ProcessEventArgs.ReduceProject(ReduceProject(NodeSerializer.ReduceProject(path, VectorDesigner.ReduceProject(7753)), editor)))
                End If
                ' ComponentHelper.ReduceProject runs only when the body completes without an
                ' exception, while the Finally runs in every case, so Trans1 reaches
                ' PageTable.ReduceProject whenever it exists, before the next element opens a new
                ' transaction.
                ComponentHelper.ReduceProject(Trans1)
            Finally
                If Trans1 IsNot Nothing Then
                    PageTable.ReduceProject(Trans1)
                End If

            End Try
            ' When the stored data has more entries than the SolutionSite threshold, its entry at
            ' one index is passed through NetworkLoader.OrderBookmark and
            ' ControlInvoker.ReduceProject with the VectorDesigner.ReduceProject(1) text and empty
            ' text, then compared with empty text. If that comparison differs from the
            ' SolutionSite value, path is replaced by the text stored at another index, so the
            ' stored text wins over the path computed above.
            If AspectStack.ReduceProject(buff3) > SolutionSite.ReduceProject(68500) Then
                If DomainManager.ReduceProject(ControlInvoker.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68504))), VectorDesigner.ReduceProject(1), ""), "", SolutionSite.ReduceProject(68508) <> 0) <> SolutionSite.ReduceProject(68512) Then
                    path = SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68516)))
                End If
            End If
            ' Twelve slots of buff1 are set to fixed SolutionSite values by index, after the label
            ' work and before the measurement slots, so these values are part of every write that
            ' uses buff1.
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68520), SolutionSite.ReduceProject(68524))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68528), SolutionSite.ReduceProject(68532))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68536), SolutionSite.ReduceProject(68540))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68544), SolutionSite.ReduceProject(68548))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68552), SolutionSite.ReduceProject(68556))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68560), SolutionSite.ReduceProject(68564))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68568), SolutionSite.ReduceProject(68572))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68576), SolutionSite.ReduceProject(68580))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68584), SolutionSite.ReduceProject(68588))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68592), SolutionSite.ReduceProject(68596))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68600), SolutionSite.ReduceProject(68604))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68608), SolutionSite.ReduceProject(68612))

            ' notUsed1 goes through ConditionStack.ReduceProject with a SolutionSite argument for
            ' these two funk1Delete values and through NodeList.ReduceProject otherwise, while
            ' lower always goes through NodeList; notUsed2 and upper go through ConditionStack.
            ' This happens before any store below, so only the processed values reach the entity.
            If funk1Delete = SolutionSite.ReduceProject(68616) Or funk1Delete = SolutionSite.ReduceProject(68620) Then

                notUsed1 = ConditionStack.ReduceProject(notUsed1, SolutionSite.ReduceProject(68624))
                lower = NodeList.ReduceProject(lower)
            Else
                notUsed1 = NodeList.ReduceProject(notUsed1)
                lower = NodeList.ReduceProject(lower)
            End If
            notUsed2 = ConditionStack.ReduceProject(notUsed2, SolutionSite.ReduceProject(68628))
            upper = ConditionStack.ReduceProject(upper, SolutionSite.ReduceProject(68632))
            ' For this sortBy the store reached through TextFileQueue.lockInitialized is updated
            ' too: if it returns more entries than the SolutionSite threshold for the element's
            ' id, one slot takes lower through SelectionProvider.ReduceProject and the list is
            ' written back; otherwise nothing is written there.
            If sortBy = SolutionSite.ReduceProject(68636) Then
                buff5 = TextFileQueue.lockInitialized.acp(Line1.lockInitialized)
                If AspectStack.ReduceProject(buff5) > SolutionSite.ReduceProject(68640) Then
                    ResourceLoader.ReduceProject(buff5, SolutionSite.ReduceProject(68644), SelectionProvider.ReduceProject(lower))
                    TextFileQueue.lockInitialized.ReduceProject(Line1.lockInitialized, buff5)
                End If
            End If
            ' With editor.rbtNewXdata set, the element is written from buff3 if buff3 has
            ' entries, and from buff1 otherwise. Without it, existing buff3 data is updated only
            ' as far as the checks at 299 and 304 allow.
            If ContextAttribute.ReduceProject(editor.rbtNewXdata) Then
                If AspectStack.ReduceProject(buff3) > SolutionSite.ReduceProject(68648) Then
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68652), NodeSerializer.ReduceProject(space, path))
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68656), NodeSerializer.ReduceProject(space, path))
                    If sortBy = SolutionSite.ReduceProject(68660) Then
                        ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68664), notUsed1)
                        ' This slot takes notUsed1 only when its stored entry passes the
                        ' AssistantAttribute.ReduceProject test against a SolutionSite value;
                        ' otherwise the stored entry is put back through
                        ' CommandTable.ReduceProject. The other four measurement slots are
                        ' overwritten here.
                        ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68668), CommandTable.ReduceProject(If(AssistantAttribute.ReduceProject(NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68672)), SolutionSite.ReduceProject(68676), SolutionSite.ReduceProject(68680) <> 0), notUsed1, NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68684)))))
                        ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68688), notUsed2)
                        ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68692), upper)
                        ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68696), lower)
                    End If
                    FormQueue.WriteXData(Line1.lockInitialized, buff3Int, buff3)
                Else
                    ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68700), NodeSerializer.ReduceProject(space, path))
                    ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68704), NodeSerializer.ReduceProject(space, path))
                    If sortBy = SolutionSite.ReduceProject(68708) Then
                        ' A fresh buff1 has no earlier entries to keep, so both of these slots
                        ' take notUsed1, unlike the buff3 branch above where the second may keep a
                        ' stored value.
                        ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68712), notUsed1)
                        ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68716), notUsed1)
                        ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68720), notUsed2)
                        ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68724), upper)
                        ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68728), lower)
                    End If
                    FormQueue.WriteXData(Line1.lockInitialized, buff1Int, buff1)
                End If
            ElseIf AspectStack.ReduceProject(buff3) > SolutionSite.ReduceProject(68732) Then

                ' Without rbtNewXdata the stored data is updated rather than replaced: the space
                ' slot and the two label slots are filled only when the entry at the tested index
                ' passes the AssistantAttribute check against empty text; otherwise the label
                ' slots keep their stored text.
                If AssistantAttribute.ReduceProject(NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68736)), "", SolutionSite.ReduceProject(68740) <> 0) Then
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68744), space)
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68748), NodeSerializer.ReduceProject(space, path))
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68752), NodeSerializer.ReduceProject(space, path))
                End If
                ' The measurement slots are refreshed only when the stored entry at another index,
                ' passed through PartitionDesigner, DialogService and ComponentToken together with
                ' the sortBy test, gives True; buff3 is written back in both cases.
                If ComponentToken.ReduceProject(DialogService.ReduceProject(PartitionDesigner.ReduceProject(NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68756)), SolutionSite.ReduceProject(68760), SolutionSite.ReduceProject(68764) <> 0), sortBy = SolutionSite.ReduceProject(68768))) Then
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68772), notUsed1)
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68776), CommandTable.ReduceProject(If(AssistantAttribute.ReduceProject(NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68780)), SolutionSite.ReduceProject(68784), SolutionSite.ReduceProject(68788) <> 0), notUsed1, NodeHelper.ReduceProject(buff3, SolutionSite.ReduceProject(68792)))))
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68796), notUsed2)
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68800), upper)
                    ResourceLoader.ReduceProject(buff3, SolutionSite.ReduceProject(68804), lower)
                End If
                FormQueue.WriteXData(Line1.lockInitialized, buff3Int, buff3)
            Else

                ' With no stored data and no rbtNewXdata, the fresh layout is filled the same way
                ' as in the rbtNewXdata case without stored data, both label slots taking space
                ' followed by path.
                ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68808), NodeSerializer.ReduceProject(space, path))
                ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68812), NodeSerializer.ReduceProject(space, path))

                If sortBy = SolutionSite.ReduceProject(68816) Then
                    ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68820), notUsed1)
                    ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68824), notUsed1)
                    ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68828), notUsed2)
                    ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68832), upper)
                    ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68836), lower)
                End If
                FormQueue.WriteXData(Line1.lockInitialized, buff1Int, buff1)
            End If
            ' Children are handled after this element's data is written, so the child call sees
            ' the final path as its functionString. The child list goes through a local because
            ' the parameter is ByRef, and any list the call assigns to it is stored back on
            ' Line1.ChildList.
            If PluginInvoker.ReduceProject(Line1.ChildList) > SolutionSite.ReduceProject(68840) Then
                ' The child call's sortBy is this call's sortBy plus a SolutionSite value, so each
                ' depth of the tree gets its own sortBy and only a depth whose value passes a
                ' given sortBy test takes the branch tied to it.
                funk1CheckboxSelection = sortBy + SolutionSite.ReduceProject(68844)
                Dim children As List(Of WindowSite) = Line1.ChildList
                ReduceProject(children, funk1CheckboxSelection, path, editor)
                Line1.ChildList = children
            End If

        Next

    End Sub

    ''' <summary>
    ''' Stores on every element of the tree a text built from Builder.timerPosition and the editor's
    ''' rbtExistXdata and CheckBox2 flags, together with the element's cm value, then recurses
    ''' into the children.
    ''' </summary>
    Public Sub ReduceProject(ByVal timerElements As List(Of WindowSite), ByVal editor As PartitionEditor)

        ' buff1 and buff1Int are created once per call and reused for every element at this level;
        ' each element's read fills them before its slots are set and written, and each recursive
        ' call makes its own pair.
        Dim buff1 As List(Of Object) = SelectionType.ReduceProject()
        Dim buff1Int As List(Of Integer) = ProjectAttribute.ReduceProject()

        Dim long1 As Integer

        ' Bounds and step come from SolutionSite values, with the upper bound derived from the
        ' list count; the element is fetched by position through LineStream.ReduceProject at each
        ' use rather than held in a local.
        For long1 = SolutionSite.ReduceProject(68864) To PluginInvoker.ReduceProject(timerElements) - SolutionSite.ReduceProject(68868) Step SolutionSite.ReduceProject(68908)

            FormQueue.ReduceProject(LineStream.ReduceProject(timerElements, long1).lockInitialized, buff1Int, buff1)
            ' parts combines Builder.timerPosition with the rbtExistXdata and CheckBox2 flags
            ' and two copies of VectorDesigner.ReduceProject(5803), joined by
            ' ClientLayout.ReduceProject. The stored text therefore changes whenever either flag
            ' changes.
            Dim parts(SolutionSite.ReduceProject(68876) - 1) As String
            parts(SolutionSite.ReduceProject(68880)) = FileType.ReduceProject(Builder.timerPosition)
            parts(SolutionSite.ReduceProject(68884)) = VectorDesigner.ReduceProject(5803)
            parts(SolutionSite.ReduceProject(68888)) = DatabaseDesigner.ReduceProject(ContextAttribute.ReduceProject(editor.rbtExistXdata))
            parts(SolutionSite.ReduceProject(68892)) = VectorDesigner.ReduceProject(5803)
            parts(SolutionSite.ReduceProject(68896)) = DatabaseDesigner.ReduceProject(LineEditor.ReduceProject(editor.CheckBox2))
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68872), ClientLayout.ReduceProject(parts))
            ' The next slot takes the element's cm value as it stands; only the parts text above
            ' depends on the editor and Builder.timerPosition.
            ResourceLoader.ReduceProject(buff1, SolutionSite.ReduceProject(68900), LineStream.ReduceProject(timerElements, long1).cm)

            ' The lists read for this element go back to the id they were read from, with only the
            ' two slots above set by this method.
            FormQueue.WriteXData(LineStream.ReduceProject(timerElements, long1).lockInitialized, buff1Int, buff1)

            ' The count tested comes from the element's own ReduceProject(), while the recursive
            ' call takes its ChildList; the editor is passed on, so every depth uses the same
            ' editor flags.
            If PluginInvoker.ReduceProject(LineStream.ReduceProject(timerElements, long1).ReduceProject()) > SolutionSite.ReduceProject(68904) Then

                ReduceProject(LineStream.ReduceProject(timerElements, long1).ChildList, editor)

            End If

        Next
    End Sub

    ''' <summary>
    ''' Splits each element's stored label around marker texts, writes a rebuilt label back and
    ''' recurses into children. Three scans of the stored text start from a position derived from
    ''' its length: nodeFilter collects pieces up to and including the
    ''' VectorDesigner.ReduceProject(10531) text, String7 up to the
    ''' VectorDesigner.ReduceProject(7753) text, and nodeLoad takes a piece cut where the
    ''' VectorDesigner.ReduceProject(8408) text is found. mode, the found flags and nodeLoad then
    ''' choose which combination is stored.
    ''' </summary>
    Public Sub ReduceProject(ByRef elements As List(Of WindowSite), ByRef depth As Long, ByVal mode As Long)
        Dim buff4 As List(Of Object)
        Dim buff4Int As List(Of Integer)
        Dim longText As Long
        Dim longText2 As Long
        Dim status As Boolean
        Dim status1 As Boolean
        Dim nodeLoad As String
        Dim timerElements1 As New WindowSite
        ' buff4Int and buff4 are created once per call and shared by all elements at this level;
        ' each element's read fills them again before its scans.
        buff4Int = ProjectAttribute.ReduceProject()
        buff4 = SelectionType.ReduceProject()
        Dim nodeFilter As String
        Dim String7 As String = ""
        Dim var1 As String
        For longText = SolutionSite.ReduceProject(68912) To PluginInvoker.ReduceProject(elements) - SolutionSite.ReduceProject(68916) Step SolutionSite.ReduceProject(69100)
            nodeLoad = ""
            nodeFilter = ""
            String7 = ""
            ' status and status1 start from SolutionSite values for each element and change only
            ' when the matching scan finds its marker, so a flag from the previous element never
            ' chooses this element's branch.
            status = SolutionSite.ReduceProject(68920) <> 0
            status1 = SolutionSite.ReduceProject(68924) <> 0
            timerElements1 = LineStream.ReduceProject(elements, CInt(longText))

            FormQueue.ReduceProject(timerElements1.lockInitialized, buff4Int, buff4)

            ' The scan starts at a position derived from the stored text's length and ends at a
            ' SolutionSite value. Each piece var1 is prepended to nodeFilter, so pieces keep their
            ' original order: if pieces are single characters and M stands for the marker, stored
            ' text "abM12" gives "2", "12", then "M12", and the loop stops with status set. With
            ' no marker, nodeFilter holds the whole scanned range.
            For longText2 = TemplateStack.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(buff4, SolutionSite.ReduceProject(68928)))) - SolutionSite.ReduceProject(68932) To SolutionSite.ReduceProject(68960) Step SolutionSite.ReduceProject(68956)
                var1 = TextFileSerializer.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(buff4, SolutionSite.ReduceProject(68936))), CInt(longText2), SolutionSite.ReduceProject(68940))
                If DomainManager.ReduceProject(var1, VectorDesigner.ReduceProject(10531), SolutionSite.ReduceProject(68944) <> 0) = SolutionSite.ReduceProject(68948) Then
                    nodeFilter = NodeSerializer.ReduceProject(var1, nodeFilter)
                    status = SolutionSite.ReduceProject(68952) <> 0
                    Exit For
                End If
                nodeFilter = NodeSerializer.ReduceProject(var1, nodeFilter)
            Next

            ' Same scan for the VectorDesigner.ReduceProject(7753) text, collected in String7 with
            ' status1 as its flag. String7 is cleared for every element together with nodeLoad
            ' and nodeFilter, so pieces from earlier elements do not stay in it.
            For longText2 = TemplateStack.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(buff4, SolutionSite.ReduceProject(68964)))) - SolutionSite.ReduceProject(68968) To SolutionSite.ReduceProject(68996) Step SolutionSite.ReduceProject(68992)

                var1 = TextFileSerializer.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(buff4, SolutionSite.ReduceProject(68972))), CInt(longText2), SolutionSite.ReduceProject(68976))
                If DomainManager.ReduceProject(var1, VectorDesigner.ReduceProject(7753), SolutionSite.ReduceProject(68980) <> 0) = SolutionSite.ReduceProject(68984) Then
                    String7 = NodeSerializer.ReduceProject(var1, String7)
                    status1 = SolutionSite.ReduceProject(68988) <> 0
                    Exit For
                End If
                String7 = NodeSerializer.ReduceProject(var1, String7)
            Next

            ' Unlike the two scans above, this one collects no pieces: it only looks for the
            ' VectorDesigner.ReduceProject(8408) text, and nodeLoad stays empty when it is not
            ' found.
            For longText2 = TemplateStack.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(buff4, SolutionSite.ReduceProject(69000)))) - SolutionSite.ReduceProject(69004) To SolutionSite.ReduceProject(69036) Step SolutionSite.ReduceProject(69032)

                var1 = TextFileSerializer.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(buff4, SolutionSite.ReduceProject(69008))), CInt(longText2), SolutionSite.ReduceProject(69012))
                If DomainManager.ReduceProject(var1, VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(69016) <> 0) = SolutionSite.ReduceProject(69020) Then
                    ' nodeLoad is what BitmapEditor.ReduceProject returns for the stored text and
                    ' the match position moved back by a SolutionSite value.
                    nodeLoad = BitmapEditor.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(buff4, SolutionSite.ReduceProject(69024))), CInt(longText2 - SolutionSite.ReduceProject(69028)))
                    Exit For
                End If
            Next

            ' One slot of buff4, whose index differs per branch, gets one of four texts. Without
            ' the 10531 marker it is nodeLoad followed by the whole scanned range; with it, mode,
            ' status1 and whether nodeLoad compares equal to empty text choose nodeLoad alone,
            ' nodeLoad followed by String7, or nodeFilter alone.
            If Not status Then
                ResourceLoader.ReduceProject(buff4, SolutionSite.ReduceProject(69040), NodeSerializer.ReduceProject(nodeLoad, nodeFilter))
            ElseIf mode = SolutionSite.ReduceProject(69044) And If(status1, 1, 0) = SolutionSite.ReduceProject(69048) And If(DomainManager.ReduceProject(nodeLoad, "", SolutionSite.ReduceProject(69052) <> 0) = SolutionSite.ReduceProject(69056), 1, 0) = SolutionSite.ReduceProject(69060) Then
                ResourceLoader.ReduceProject(buff4, SolutionSite.ReduceProject(69064), nodeLoad)
            ElseIf status1 And mode = SolutionSite.ReduceProject(69068) And If(DomainManager.ReduceProject(nodeLoad, "", SolutionSite.ReduceProject(69072) <> 0) = SolutionSite.ReduceProject(69076), 1, 0) = SolutionSite.ReduceProject(69080) Then
                ResourceLoader.ReduceProject(buff4, SolutionSite.ReduceProject(69084), NodeSerializer.ReduceProject(nodeLoad, String7))
            Else
                ResourceLoader.ReduceProject(buff4, SolutionSite.ReduceProject(69088), nodeFilter)
            End If

            FormQueue.WriteXData(timerElements1.lockInitialized, buff4Int, buff4)
            If PluginInvoker.ReduceProject(timerElements1.ChildList) > SolutionSite.ReduceProject(69092) Then
                ' depth rises once for each element that has children, and because it is ByRef the
                ' raises made inside the recursive call come back as well, so it counts such
                ' elements over the whole walk rather than giving the current depth. With A having
                ' child A1, and B having child B1 that has child B1a, depth grows by three steps.
                depth += SolutionSite.ReduceProject(69096)
                Dim children As List(Of WindowSite) = timerElements1.ChildList
                ReduceProject(children, depth, mode)
                timerElements1.ChildList = children
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the number the labelling sub formats into path for the name methodName. A text is
    ''' taken from Builder.fp by ConfigStack.ReduceProject with an argument chosen by
    ''' editor.TypeParcel, ConditionFactory.acv gives the ids for that text, and each id whose
    ''' stored text DriveDesigner.ReduceProject accepts for methodName adds one FormSerializer. The
    ''' result is Builder.fe.ReduceProject over the collected list with fixed SolutionSite
    ''' arguments.
    ''' </summary>
    Public Function ReduceProject(ByVal methodName As String, ByVal editor As PartitionEditor) As Long
        Dim idArray As List(Of ObjectId)
        Dim path As String
        Dim IntegerBuffer As List(Of Object)
        Dim intbuff2 As List(Of Integer)
        Dim db As Database
        Dim doc As Document
        intbuff2 = ProjectAttribute.ReduceProject()
        IntegerBuffer = SelectionType.ReduceProject()
        Dim Integer1 As Integer
        Dim PathElements As List(Of FormSerializer)
        Dim long1 As Long = SolutionSite.ReduceProject(69240)
        Dim settings As Object = Builder.fp
        Dim entryText As String
        Dim long2 As Long
        Dim trans As Transaction
        Dim oneLine As Entity
        ' arguments is the argument array ConfigStack.ReduceProject receives with Builder.fp; each
        ' TypeParcel block below builds a new one before its own call, so the default text is used
        ' only when no block matches.
        Dim arguments As Object() = New Object(SolutionSite.ReduceProject(69244) - 1) {}
        arguments(SolutionSite.ReduceProject(69248)) = SolutionSite.ReduceProject(69252)
        ' path starts from the default settings lookup and may be replaced below according to
        ' editor.TypeParcel.
        path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        ' These are four separate If blocks, not ElseIf. editor.TypeParcel is read
        ' again for each one, and if more than one matched, the last would decide path.
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69256) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69260) - 1) {}
            arguments(SolutionSite.ReduceProject(69264)) = SolutionSite.ReduceProject(69268)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69272) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69276) - 1) {}
            arguments(SolutionSite.ReduceProject(69280)) = SolutionSite.ReduceProject(69284)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69288) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69292) - 1) {}
            arguments(SolutionSite.ReduceProject(69296)) = SolutionSite.ReduceProject(69300)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69304) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69308) - 1) {}
            arguments(SolutionSite.ReduceProject(69312)) = SolutionSite.ReduceProject(69316)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If


        Dim status As Boolean = ConditionFactory.ReduceProject(path)


        idArray = AssemblyDesigner.ReduceProject()
        ' idArray from ConditionFactory.acv(path) replaces the list from
        ' AssemblyDesigner.ReduceProject, and its count through ConnectionEditor sets the loop
        ' bound.
        idArray = ConditionFactory.acv(path)
        PathElements = SelectionToken.ReduceProject()
        Integer1 = SolutionSite.ReduceProject(69320)


        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)


        trans = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Try

            ' One transaction covers every id; the entity is fetched through it, while the stored
            ' data is read by id with FormQueue.ReduceProject.
            For Integer1 = SolutionSite.ReduceProject(69324) To ConnectionEditor.ReduceProject(idArray) - SolutionSite.ReduceProject(69328) Step SolutionSite.ReduceProject(69352)

                oneLine = MethodHelper.ReduceProject(trans, XmlFile.ReduceProject(idArray, Integer1), CType(SolutionSite.ReduceProject(69332), OpenMode))

                FormQueue.ReduceProject(XmlFile.ReduceProject(idArray, Integer1), intbuff2, IntegerBuffer)
                ' Ids whose code list is not longer than the SolutionSite threshold are skipped,
                ' so entities without stored data add nothing to the result.
                If ProjectSerializer.ReduceProject(intbuff2) > SolutionSite.ReduceProject(69336) Then

                    entryText = SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(IntegerBuffer, SolutionSite.ReduceProject(69340)))


                    ' Only texts that DriveDesigner.ReduceProject accepts for methodName count;
                    ' when none does, PathElements stays as SelectionToken.ReduceProject returned
                    ' it and that list alone decides the result.
                    If DriveDesigner.ReduceProject(entryText, methodName) Then

                        Dim formSerializer1 As New FormSerializer
                        ' long2 is Builder.fe.ReduceProject of the text and the name, less a
                        ' SolutionSite value, and MethodOptions.ReduceProject turns it into au; aq
                        ' gets a fixed value. This is the one computation where this function and
                        ' OrderBookmark(String, editor) differ, as the other uses
                        ' Builder.fe.OrderBookmark here.
                        long2 = Builder.fe.ReduceProject(entryText, methodName) - SolutionSite.ReduceProject(69344)
                        formSerializer1.au = MethodOptions.ReduceProject(long2)
                        formSerializer1.aq = SolutionSite.ReduceProject(69348)
                        QueueContext.ReduceProject(PathElements, formSerializer1)
                    End If
                End If
            Next
            ComponentHelper.ReduceProject(trans)

        Finally
            If trans IsNot Nothing Then
                PageTable.ReduceProject(trans)
            End If

        End Try
        ' The result is computed after the Finally has run, from every entry collected during the
        ' loop.
        long1 = Builder.fe.ReduceProject(PathElements, SolutionSite.ReduceProject(69356), SolutionSite.ReduceProject(69360) <> 0, SolutionSite.ReduceProject(69364), SolutionSite.ReduceProject(69368) <> 0)
        ReduceProject = long1

    End Function

    ''' <summary>
    ''' Follows the same steps as ReduceProject(String, editor), but each entry's au comes from
    ''' Builder.fe.OrderBookmark. The labelling sub calls this function where the counter name is
    ''' built with the VectorDesigner.ReduceProject(10531) text, and the other one where it is built
    ''' with the VectorDesigner.ReduceProject(7753) text.
    ''' </summary>
    Public Function OrderBookmark(ByVal methodName As String, ByVal editor As PartitionEditor) As Long
        Dim idArray As List(Of ObjectId)
        Dim path As String
        Dim IntegerBuffer As List(Of Object)
        Dim intBuff2 As List(Of Integer)
        Dim db As Database
        Dim doc As Document
        intBuff2 = ProjectAttribute.ReduceProject()
        IntegerBuffer = SelectionType.ReduceProject()
        Dim Integer1 As Integer
        Dim PathElements1 As List(Of FormSerializer)
        Dim long1 As Long = SolutionSite.ReduceProject(69380)
        Dim settings As Object = Builder.fp
        Dim entryText As String
        Dim long2 As Long
        Dim trans2 As Transaction
        Dim oneLine As Entity
        Dim arguments As Object() = New Object(SolutionSite.ReduceProject(69384) - 1) {}
        arguments(SolutionSite.ReduceProject(69388)) = SolutionSite.ReduceProject(69392)
        path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        ' A TypeParcel value that matches none of these blocks leaves the default text chosen
        ' above as the source of the ids.
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69396) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69400) - 1) {}
            arguments(SolutionSite.ReduceProject(69404)) = SolutionSite.ReduceProject(69408)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69412) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69416) - 1) {}
            arguments(SolutionSite.ReduceProject(69420)) = SolutionSite.ReduceProject(69424)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69428) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69432) - 1) {}
            arguments(SolutionSite.ReduceProject(69436)) = SolutionSite.ReduceProject(69440)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69444) Then
            settings = Builder.fp
            arguments = New Object(SolutionSite.ReduceProject(69448) - 1) {}
            arguments(SolutionSite.ReduceProject(69452)) = SolutionSite.ReduceProject(69456)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(settings, arguments, Nothing))
        End If

        Dim status As Boolean = ConditionFactory.ReduceProject(path)


        idArray = AssemblyDesigner.ReduceProject()
        idArray = ConditionFactory.acv(path)


        PathElements1 = SelectionToken.ReduceProject()


        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)


        trans2 = StubContext.ReduceProject(IconManager.ReduceProject(db))

        Try

            For Integer1 = SolutionSite.ReduceProject(69460) To ConnectionEditor.ReduceProject(idArray) - SolutionSite.ReduceProject(69464) Step SolutionSite.ReduceProject(69488)

                oneLine = MethodHelper.ReduceProject(trans2, XmlFile.ReduceProject(idArray, Integer1), CType(SolutionSite.ReduceProject(69468), OpenMode))

                FormQueue.ReduceProject(XmlFile.ReduceProject(idArray, Integer1), intBuff2, IntegerBuffer)
                If ProjectSerializer.ReduceProject(intBuff2) > SolutionSite.ReduceProject(69472) Then

                    entryText = SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(IntegerBuffer, SolutionSite.ReduceProject(69476)))


                    If DriveDesigner.ReduceProject(entryText, methodName) Then


                        Dim formSerializer1 As New FormSerializer
                        long2 = Builder.fe.OrderBookmark(entryText, methodName) - SolutionSite.ReduceProject(69480)
                        formSerializer1.au = MethodOptions.ReduceProject(long2)
                        formSerializer1.aq = SolutionSite.ReduceProject(69484)


                        QueueContext.ReduceProject(PathElements1, formSerializer1)
                    End If
                End If
            Next
            ComponentHelper.ReduceProject(trans2)

        Finally
            If trans2 IsNot Nothing Then
                PageTable.ReduceProject(trans2)
            End If

        End Try


        long1 = Builder.fe.ReduceProject(PathElements1, SolutionSite.ReduceProject(69492), SolutionSite.ReduceProject(69496) <> 0, SolutionSite.ReduceProject(69500), SolutionSite.ReduceProject(69504) <> 0)


        OrderBookmark = long1
    End Function

    ''' <summary>
    ''' Sums a value over the entities of one list level without visiting children: a circle adds
    ''' ProjectToken.ReduceProject of itself, and a polyline adds Builder.fe.ReduceProject of the
    ''' timerElements array only when LineDictionary.ReduceProject accepts it. Other entity types
    ''' add nothing, and a list with no such entities returns 0, the default of x1.
    ''' </summary>
    Public Function ReduceProject(ByVal elements As List(Of WindowSite)) As Double
        Dim x As Double
        Dim x1 As Double
        ' The array slot is overwritten for each element, so Builder.fe.ReduceProject sees the
        ' array as it is right after the current element is stored.
        Dim timerElements(SolutionSite.ReduceProject(69888) - 1) As WindowSite
        timerElements(SolutionSite.ReduceProject(69892)) = New WindowSite
        Dim MyActiveDWG As Database
        Dim MyDocument As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        MyActiveDWG = DeviceCollection.ReduceProject(MyDocument)
        Dim long1 As Long
        Dim Trans1 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(MyActiveDWG))
        Dim oneLine As Entity
        Dim oneCircle As Circle
        Dim onePoly As Polyline

        Try

            ' x1 accumulates across the loop; an exception ends the Try, the Finally ends the
            ' transaction, and the exception leaves the function without a result.
            For long1 = SolutionSite.ReduceProject(69896) To PluginInvoker.ReduceProject(elements) - SolutionSite.ReduceProject(69900) Step SolutionSite.ReduceProject(69916)

                timerElements(SolutionSite.ReduceProject(69904)) = LineStream.ReduceProject(elements, CInt(long1))
                oneLine = MethodHelper.ReduceProject(Trans1, timerElements(SolutionSite.ReduceProject(69908)).lockInitialized, CType(SolutionSite.ReduceProject(69912), OpenMode))

                If TypeOf oneLine Is Circle Then

                    oneCircle = oneLine
                    x1 += ProjectToken.ReduceProject(oneCircle)
                ElseIf TypeOf oneLine Is Polyline Then

                    onePoly = oneLine
                    If LineDictionary.ReduceProject(onePoly) Then
                        x1 += Builder.fe.ReduceProject(timerElements)
                    End If
                End If
            Next
            ' x is set from x1 before ComponentHelper.ReduceProject and returned after the
            ' Finally.
            x = x1
            ComponentHelper.ReduceProject(Trans1)

        Finally
            If Trans1 IsNot Nothing Then
                PageTable.ReduceProject(Trans1)
            End If

        End Try

        ReduceProject = x

    End Function

    ''' <summary>
    ''' Sums a value over a list and all its descendants. Each circle or polyline folds a value into
    ''' temp1; then, if the element has children, the child list's own total is added through a
    ''' recursive call, which opens its own transaction while this one is still open.
    ''' </summary>
    Public Function OrderBookmark(ByVal elements As List(Of WindowSite)) As Double
        Dim x As Double
        Dim temp1 As Double
        Dim timerElements(SolutionSite.ReduceProject(69920) - 1) As WindowSite
        timerElements(SolutionSite.ReduceProject(69924)) = New WindowSite
        Dim MyActiveDWG As Database
        Dim MyDocument As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        MyActiveDWG = DeviceCollection.ReduceProject(MyDocument)
        Dim long1 As Long
        Dim Trans1 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(MyActiveDWG))
        Dim oneLine As Entity
        Dim oneCirlce As Object
        Dim onePoly As Object
        Try

            For long1 = SolutionSite.ReduceProject(69928) To PluginInvoker.ReduceProject(elements) - SolutionSite.ReduceProject(69932) Step SolutionSite.ReduceProject(70192)

                timerElements(SolutionSite.ReduceProject(69936)) = LineStream.ReduceProject(elements, CInt(long1))

                oneLine = MethodHelper.ReduceProject(Trans1, timerElements(SolutionSite.ReduceProject(69940)).lockInitialized, CType(SolutionSite.ReduceProject(69944), OpenMode))

                If TypeOf oneLine Is Circle Then

                    oneCirlce = oneLine
                    ' With both OptionsDictionary tests passing, previous, a boxed copy of temp1
                    ' taken before either call, is combined with result1 through
                    ' XmlFileQueue.ReduceProject, and that with result2 through
                    ' StubFactory.ReduceProject. Otherwise the total is combined through
                    ' XmlFileQueue with the single VectorDesigner.ReduceProject(14551) member.
                    If OptionsDictionary.ai = SolutionSite.aaa(69948) And OptionsDictionary.aj = SolutionSite.aaa(69956) Then

                        Dim previous As Object = temp1
                        Dim owner1 As Object = oneCirlce
                        Dim memberName1 As String = VectorDesigner.ReduceProject(14468)
                        Dim arguments1 As Object() = New Object(SolutionSite.ReduceProject(69964) - 1) {}
                        Dim argumentOwner1 As Object = oneCirlce
                        arguments1(SolutionSite.ReduceProject(69968)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(argumentOwner1, Nothing, VectorDesigner.ReduceProject(14513), New Object(SolutionSite.ReduceProject(69972) - 1) {}, Nothing, Nothing, Nothing))
                        Dim copyBack1 As Boolean() = New Boolean(SolutionSite.ReduceProject(69976) - 1) {}
                        copyBack1(SolutionSite.ReduceProject(69980)) = SolutionSite.ReduceProject(69984) <> 0
                        Dim result1 As Object = SelectionInfo.ReduceProject(owner1, Nothing, memberName1, arguments1, Nothing, Nothing, copyBack1)
                        If copyBack1(SolutionSite.ReduceProject(69988)) Then
                            Dim setArguments1 As Object() = New Object(SolutionSite.ReduceProject(69992) - 1) {}
                            setArguments1(SolutionSite.ReduceProject(69996)) = CommandTable.ReduceProject(arguments1(SolutionSite.ReduceProject(70000)))
                            GroupFactory.ReduceProject(argumentOwner1, Nothing, VectorDesigner.ReduceProject(14513), setArguments1, Nothing, Nothing, SolutionSite.ReduceProject(70004) <> 0, SolutionSite.ReduceProject(70008) <> 0)
                        End If
                        Dim combined1 As Object = XmlFileQueue.ReduceProject(previous, result1)

                        Dim owner2 As Object = oneCirlce
                        Dim memberName2 As String = VectorDesigner.ReduceProject(14468)
                        Dim arguments2 As Object() = New Object(SolutionSite.ReduceProject(70012) - 1) {}
                        Dim argumentOwner2 As Object = oneCirlce
                        arguments2(SolutionSite.ReduceProject(70016)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(argumentOwner2, Nothing, VectorDesigner.ReduceProject(14530), New Object(SolutionSite.ReduceProject(70020) - 1) {}, Nothing, Nothing, Nothing))
                        Dim copyBack2 As Boolean() = New Boolean(SolutionSite.ReduceProject(70024) - 1) {}
                        copyBack2(SolutionSite.ReduceProject(70028)) = SolutionSite.ReduceProject(70032) <> 0
                        Dim result2 As Object = SelectionInfo.ReduceProject(owner2, Nothing, memberName2, arguments2, Nothing, Nothing, copyBack2)
                        If copyBack2(SolutionSite.ReduceProject(70036)) Then
                            Dim setArguments2 As Object() = New Object(SolutionSite.ReduceProject(70040) - 1) {}
                            setArguments2(SolutionSite.ReduceProject(70044)) = CommandTable.ReduceProject(arguments2(SolutionSite.ReduceProject(70048)))
                            GroupFactory.ReduceProject(argumentOwner2, Nothing, VectorDesigner.ReduceProject(14530), setArguments2, Nothing, Nothing, SolutionSite.ReduceProject(70052) <> 0, SolutionSite.ReduceProject(70056) <> 0)
                        End If

                        temp1 = IconSite.ReduceProject(StubFactory.ReduceProject(combined1, result2))
                    Else
                        temp1 = IconSite.ReduceProject(XmlFileQueue.ReduceProject(temp1, SelectionInfo.ReduceProject(oneCirlce, Nothing, VectorDesigner.ReduceProject(14551), New Object(SolutionSite.ReduceProject(70060) - 1) {}, Nothing, Nothing, Nothing)))
                    End If


                ElseIf TypeOf oneLine Is Polyline Then

                    onePoly = oneLine
                    ' Polylines use the same two-call path as circles when the OptionsDictionary
                    ' tests pass; otherwise the VectorDesigner.ReduceProject(5806) member is used
                    ' instead of the circle's VectorDesigner.ReduceProject(14551). Unlike the
                    ' Double ReduceProject, no LineDictionary check limits which polylines count.
                    If OptionsDictionary.ai = SolutionSite.aaa(70064) And OptionsDictionary.aj = SolutionSite.aaa(70072) Then

                        Dim owner1 As Object = onePoly
                        Dim memberName1 As String = VectorDesigner.ReduceProject(14468)
                        Dim arguments1 As Object() = New Object(SolutionSite.ReduceProject(70080) - 1) {}
                        Dim argumentOwner1 As Object = onePoly
                        arguments1(SolutionSite.ReduceProject(70084)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(argumentOwner1, Nothing, VectorDesigner.ReduceProject(14513), New Object(SolutionSite.ReduceProject(70088) - 1) {}, Nothing, Nothing, Nothing))
                        Dim copyBack1 As Boolean() = New Boolean(SolutionSite.ReduceProject(70092) - 1) {}
                        copyBack1(SolutionSite.ReduceProject(70096)) = SolutionSite.ReduceProject(70100) <> 0
                        Dim result1 As Object = SelectionInfo.ReduceProject(owner1, Nothing, memberName1, arguments1, Nothing, Nothing, copyBack1)
                        If copyBack1(SolutionSite.ReduceProject(70104)) Then
                            Dim setArguments1 As Object() = New Object(SolutionSite.ReduceProject(70108) - 1) {}
                            setArguments1(SolutionSite.ReduceProject(70112)) = CommandTable.ReduceProject(arguments1(SolutionSite.ReduceProject(70116)))
                            GroupFactory.ReduceProject(argumentOwner1, Nothing, VectorDesigner.ReduceProject(14513), setArguments1, Nothing, Nothing, SolutionSite.ReduceProject(70120) <> 0, SolutionSite.ReduceProject(70124) <> 0)
                        End If

                        Dim owner2 As Object = onePoly
                        Dim memberName2 As String = VectorDesigner.ReduceProject(14468)
                        Dim arguments2 As Object() = New Object(SolutionSite.ReduceProject(70128) - 1) {}
                        Dim argumentOwner2 As Object = onePoly
                        arguments2(SolutionSite.ReduceProject(70132)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(argumentOwner2, Nothing, VectorDesigner.ReduceProject(14530), New Object(SolutionSite.ReduceProject(70136) - 1) {}, Nothing, Nothing, Nothing))
                        Dim copyBack2 As Boolean() = New Boolean(SolutionSite.ReduceProject(70140) - 1) {}
                        copyBack2(SolutionSite.ReduceProject(70144)) = SolutionSite.ReduceProject(70148) <> 0
                        Dim result2 As Object = SelectionInfo.ReduceProject(owner2, Nothing, memberName2, arguments2, Nothing, Nothing, copyBack2)
                        If copyBack2(SolutionSite.ReduceProject(70152)) Then
                            Dim setArguments2 As Object() = New Object(SolutionSite.ReduceProject(70156) - 1) {}
                            setArguments2(SolutionSite.ReduceProject(70160)) = CommandTable.ReduceProject(arguments2(SolutionSite.ReduceProject(70164)))
                            GroupFactory.ReduceProject(argumentOwner2, Nothing, VectorDesigner.ReduceProject(14530), setArguments2, Nothing, Nothing, SolutionSite.ReduceProject(70168) <> 0, SolutionSite.ReduceProject(70172) <> 0)
                        End If

                        temp1 = IconSite.ReduceProject(StubFactory.ReduceProject(XmlFileQueue.ReduceProject(temp1, result1), result2))
                    Else
                        temp1 = IconSite.ReduceProject(XmlFileQueue.ReduceProject(temp1, SelectionInfo.ReduceProject(onePoly, Nothing, VectorDesigner.ReduceProject(5806), New Object(SolutionSite.ReduceProject(70176) - 1) {}, Nothing, Nothing, Nothing)))
                    End If

                End If
                ' The child total is added after this element's own value, whatever its entity
                ' type, so an element that is neither a circle nor a polyline still passes on its
                ' children's values. With one circle whose child is a polyline, temp1 first gets
                ' the circle's value, then the child list's total.
                If PluginInvoker.ReduceProject(timerElements(SolutionSite.ReduceProject(70180)).ReduceProject()) > SolutionSite.ReduceProject(70184) Then

                    temp1 += OrderBookmark(timerElements(SolutionSite.ReduceProject(70188)).ChildList)
                End If


            Next


            x = temp1
            ComponentHelper.ReduceProject(Trans1)

        Finally
            If Trans1 IsNot Nothing Then
                PageTable.ReduceProject(Trans1)
            End If

        End Try

        OrderBookmark = x

    End Function

    ''' <summary>
    ''' Merges the point entries of the entities in ids into points, which the caller keeps between
    ''' calls, and counts them in pointCount. For each id the entries from MenuInfo.ReduceProject
    ''' are examined around the one Builder.fh.ReduceProject picks, a line test sets newRectangle,
    ''' and Builder.fh or ConditionSettings is applied to the list accordingly. Then each entry that
    ''' matches no stored point under the tolerance test is copied into points.
    ''' </summary>
    Public Sub ReduceProject(ByRef ids As List(Of ObjectId), ByRef points As List(Of FormSerializer), ByRef pointCount As Long)
        Dim IntegerBuffer As List(Of Object)
        Dim intbuff2 As List(Of Integer)
        Dim db As Database
        Dim elemche As Double
        Dim doc As Document
        Dim min1, rectBottom, rectTop, max1, rectLeft, rectRight As Double
        Dim j As Integer
        Dim isNewPoint As Boolean
        Dim lflaeche As Double
        Dim z, min1int, count As Integer
        Dim abc As Double
        Dim searchStr As String
        Dim max1int As Integer
        Dim elemente As List(Of FormSerializer) = SelectionToken.ReduceProject()
        Dim newRectangle As Boolean
        ' x2 holds two values taken from Line1 through AspectContext.ReduceProject; one slot is
        ' passed on to Builder.fh.ReduceProject to pick min1int.
        Dim x2(SolutionSite.ReduceProject(70196) - 1) As Double
        intbuff2 = ProjectAttribute.ReduceProject()
        IntegerBuffer = SelectionType.ReduceProject()
        searchStr = VectorDesigner.ReduceProject(13640)

        ' A stop found in SymbolInvoker.fz before starting returns without opening a transaction
        ' and without the closing SymbolInvoker.Finish() call at 956.
        If AssistantAttribute.ReduceProject(SymbolInvoker.fz, SolutionSite.ReduceProject(70200) <> 0, SolutionSite.ReduceProject(70204) <> 0) Then
            Return
        End If
        ' Progress runs from a SolutionSite value up to the id count less a SolutionSite value,
        ' with the VectorDesigner.ReduceProject(13640) text in searchStr as its text; it advances
        ' once per id.
        SymbolInvoker.Start(searchStr, SolutionSite.ReduceProject(70208), ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(70212))
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)

        Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim Line1 As Entity
        Dim obje As FormSerializer
        Dim s As FormSerializer
        Try

            For j = SolutionSite.ReduceProject(70216) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(70220) Step SolutionSite.ReduceProject(70432)

                ' elemente is replaced by the entries MenuInfo.ReduceProject returns for this id;
                ' max1int is their count less a SolutionSite value, and min1int is the index
                ' Builder.fh.ReduceProject returns for that list.
                elemente = MenuInfo.ReduceProject(XmlFile.ReduceProject(ids, j), "", SolutionSite.ReduceProject(70224) <> 0, SolutionSite.ReduceProject(70228))
                Line1 = MethodHelper.ReduceProject(trans, XmlFile.ReduceProject(ids, j), CType(SolutionSite.ReduceProject(70232), OpenMode))
                x2(SolutionSite.ReduceProject(70236)) = XmlFileStream.ReduceProject(IconResolver.ReduceProject(AspectContext.ReduceProject(Line1)))
                x2(SolutionSite.ReduceProject(70240)) = ConditionTable.ReduceProject(DatabaseInvoker.ReduceProject(AspectContext.ReduceProject(Line1)))
                max1int = MenuItemTable.ReduceProject(elemente) - SolutionSite.ReduceProject(70244)
                min1int = Builder.fh.ReduceProject(elemente, max1int, x2(SolutionSite.ReduceProject(70248)))
                s = AssistantEventArgs.ReduceProject(elemente, min1int)
                ' min1 and max1 are the two fields of the same entry at min1int, min1 from
                ' lockInitialized and max1 from windowCollection, not a smallest and a largest
                ' value.
                min1 = s.lockInitialized
                s = AssistantEventArgs.ReduceProject(elemente, min1int)
                max1 = s.windowCollection
                newRectangle = SolutionSite.ReduceProject(70252) <> 0

                ' Picks the entries on either side of min1int: rectRight and rectTop from the
                ' entry after it, rectLeft and rectBottom from the entry before it, each at a
                ' SolutionSite offset. An interior index uses both neighbours directly; the first
                ' index takes its earlier neighbour relative to max1int, and the last index takes
                ' its later neighbour from a fixed index, treating elemente as a closed sequence.
                If If(min1int - SolutionSite.ReduceProject(70256) < SolutionSite.ReduceProject(70260), 1, 0) = SolutionSite.ReduceProject(70264) And min1int + SolutionSite.ReduceProject(70268) < max1int Then
                    s = AssistantEventArgs.ReduceProject(elemente, min1int + SolutionSite.ReduceProject(70272))
                    rectRight = s.windowCollection
                    s = AssistantEventArgs.ReduceProject(elemente, min1int - SolutionSite.ReduceProject(70276))
                    rectLeft = s.windowCollection
                    s = AssistantEventArgs.ReduceProject(elemente, min1int + SolutionSite.ReduceProject(70280))
                    rectTop = s.lockInitialized
                    s = AssistantEventArgs.ReduceProject(elemente, min1int - SolutionSite.ReduceProject(70284))
                    rectBottom = s.lockInitialized
                ElseIf min1int = SolutionSite.ReduceProject(70288) Then
                    s = AssistantEventArgs.ReduceProject(elemente, min1int + SolutionSite.ReduceProject(70292))
                    rectRight = s.windowCollection
                    s = AssistantEventArgs.ReduceProject(elemente, max1int - SolutionSite.ReduceProject(70296))
                    rectLeft = s.windowCollection
                    s = AssistantEventArgs.ReduceProject(elemente, min1int + SolutionSite.ReduceProject(70300))
                    rectTop = s.lockInitialized
                    s = AssistantEventArgs.ReduceProject(elemente, max1int - SolutionSite.ReduceProject(70304))
                    rectBottom = s.lockInitialized
                ElseIf min1int = max1int - SolutionSite.ReduceProject(70308) Then
                    s = AssistantEventArgs.ReduceProject(elemente, SolutionSite.ReduceProject(70312))
                    rectRight = s.windowCollection
                    s = AssistantEventArgs.ReduceProject(elemente, min1int - SolutionSite.ReduceProject(70316))
                    rectLeft = s.windowCollection
                    s = AssistantEventArgs.ReduceProject(elemente, SolutionSite.ReduceProject(70320))
                    rectTop = s.lockInitialized
                    s = AssistantEventArgs.ReduceProject(elemente, min1int - SolutionSite.ReduceProject(70324))
                    rectBottom = s.lockInitialized
                End If
                ' If none of the three cases above matched, the four rect values still hold the
                ' previous id's values, since they are declared outside the loop and not reset.
                ' The comparisons here decide which neighbour's lockInitialized is used as abc.
                If rectBottom < rectTop Then
                    abc = rectBottom
                    ' lflaeche is the windowCollection value on the straight line from the min1int
                    ' entry (min1, max1) to the later neighbour (rectTop, rectRight), taken at
                    ' abc. With min1 = 0, max1 = 0, rectTop = 10, rectRight = 4 and abc = 5,
                    ' lflaeche = 0 + 5 / 10 * 4 = 2; with rectLeft = 1 the test holds and
                    ' newRectangle takes its SolutionSite value.
                    lflaeche = max1 + (abc - min1) / (rectTop - min1) * (rectRight - max1)
                    If lflaeche > rectLeft Then
                        newRectangle = SolutionSite.ReduceProject(70328) <> 0
                    End If
                ElseIf rectBottom > rectTop Then
                    abc = rectTop
                    ' The mirror case uses the earlier neighbour (rectBottom, rectLeft) as the far
                    ' end of the line and compares the result with rectRight. When that
                    ' neighbour's lockInitialized equals min1 the Double division gives an
                    ' infinite or NaN value instead of an exception, and any comparison with NaN
                    ' is false.
                    lflaeche = max1 + (abc - min1) / (rectBottom - min1) * (rectLeft - max1)
                    If rectRight > lflaeche Then
                        newRectangle = SolutionSite.ReduceProject(70332) <> 0
                    End If
                ElseIf rectRight > rectLeft Then
                    newRectangle = SolutionSite.ReduceProject(70336) <> 0
                End If

                ' newRectangle chooses the treatment of elemente before collecting:
                ' Builder.fh.ReduceProject with max1int and min1int when min1int is above a
                ' SolutionSite value, or else Builder.fh.OrderBookmark with max1int and max1int
                ' less a SolutionSite value less min1int, followed by
                ' ConditionSettings.ReduceProject on the list.
                If newRectangle Then
                    If min1int > SolutionSite.ReduceProject(70340) Then
                        Builder.fh.ReduceProject(elemente, max1int, min1int)
                    End If
                Else
                    If min1int < max1int - SolutionSite.ReduceProject(70344) Then
                        Builder.fh.OrderBookmark(elemente, max1int, max1int - SolutionSite.ReduceProject(70348) - min1int)
                    End If

                    ConditionSettings.ReduceProject(elemente)
                End If

                ' The tolerance elemche is read from SolutionSite.aaa again for every id.
                elemche = SolutionSite.aaa(70352)

                ' When points has the SolutionSite count, the entry of elemente at a fixed index
                ' is added and pointCount is set to a fixed value; this seed is the list's own
                ' object, whereas the entries added below are new FormSerializer copies.
                If MenuItemTable.ReduceProject(points) = SolutionSite.ReduceProject(70360) Then
                    QueueContext.ReduceProject(points, AssistantEventArgs.ReduceProject(elemente, SolutionSite.ReduceProject(70364)))
                    pointCount = SolutionSite.ReduceProject(70368)
                End If

                ' Every entry of elemente is checked against every point collected so far,
                ' including points added earlier in this same loop, so an entry matching one just
                ' added is treated like one from an earlier id; the work grows with the product of
                ' the two counts.
                For z = SolutionSite.ReduceProject(70372) To MenuItemTable.ReduceProject(elemente) - SolutionSite.ReduceProject(70376) Step SolutionSite.ReduceProject(70412)
                    isNewPoint = SolutionSite.ReduceProject(70380) <> 0
                    For count = SolutionSite.ReduceProject(70384) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(70388) Step SolutionSite.ReduceProject(70404)

                        s = AssistantEventArgs.ReduceProject(elemente, z)
                        ' Both field differences, each passed through
                        ' EditorSerializer.ReduceProject, are compared with elemche; a stored
                        ' point counts as a match only when both tests give their SolutionSite
                        ' values, and the first match ends the inner loop.
                        If If(Not (EditorSerializer.ReduceProject(s.lockInitialized - AssistantEventArgs.ReduceProject(points, count).lockInitialized) <= elemche), 1, 0) = SolutionSite.ReduceProject(70392) And
                            If(Not (EditorSerializer.ReduceProject(AssistantEventArgs.ReduceProject(elemente, z).windowCollection - AssistantEventArgs.ReduceProject(points, count).windowCollection) <= elemche), 1, 0) = SolutionSite.ReduceProject(70396) Then

                            isNewPoint = SolutionSite.ReduceProject(70400) <> 0
                            Exit For
                        End If

                    Next
                    ' An entry with no match is copied into a new FormSerializer, so later changes
                    ' to elemente do not reach points, and pointCount rises by a SolutionSite step
                    ' for each copy.
                    If isNewPoint Then
                        obje = New FormSerializer
                        obje.lockInitialized = AssistantEventArgs.ReduceProject(elemente, z).lockInitialized
                        obje.windowCollection = AssistantEventArgs.ReduceProject(elemente, z).windowCollection
                        pointCount += SolutionSite.ReduceProject(70408)
                        QueueContext.ReduceProject(points, obje)
                    End If
                Next

                ' Progress advances with the index j after this id's entries are merged and before
                ' the stop check below.
                SymbolInvoker.Update(searchStr, SolutionSite.ReduceProject(70416), ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(70420), j)
                ' A stop requested through SymbolInvoker.fz closes the progress window and returns.
                ' The Finally still runs PageTable.ReduceProject on trans, but
                ' ComponentHelper.ReduceProject at 946 is skipped, and points keeps whatever was
                ' added so far.
                If AssistantAttribute.ReduceProject(SymbolInvoker.fz, SolutionSite.ReduceProject(70424) <> 0, SolutionSite.ReduceProject(70428) <> 0) Then
                    SymbolInvoker.Finish()
                    Return
                End If
            Next
            ComponentHelper.ReduceProject(trans)

        Finally

            If trans IsNot Nothing Then
                PageTable.ReduceProject(trans)
            End If

        End Try

        ' This Finish runs only on normal completion; an exception leaving the Try skips it, while
        ' the return for a requested stop calls Finish itself.
        SymbolInvoker.Finish()
    End Sub

End Module
