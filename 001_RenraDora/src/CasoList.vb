' Matches line records against point coordinates and moves data between those records and the
' attributes of AutoCAD block references. GetLineData scans a list for the first record whose two
' coordinates lie within tolerance of the given points, and reads label and size attributes from
' that record's block. UpdateLines takes an ID, label and size of the same kind, filters the list
' through StoreHelper.IsMatch, and writes the records' coordinates into that one block's
' attributes. Both functions open the active document's database through a transaction that a
' Using block disposes. SortPoints separately folds XData read from a selection into a per-slot
' array.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Module CasoList

    ' reads the label and size attributes of the line whose start and end points match
    Public Function GetLineData(ByVal pointArray() As Double, ByVal lineList As List(Of AssemblyScope), ByRef blockId As ObjectId, ByRef lineLabel As String, Optional ByRef lineSize As Integer = 0) As Boolean
        ' blockId and lineLabel are assigned only inside a match, so when no record matches the
        ' caller's values come back unchanged and the result is the second value given to isMatch
        ' before the loop. lineSize likewise keeps its incoming value unless a size attribute is
        ' found.
        Dim item As Object
        Dim tolerance(DriveQueue.ReduceProject(79896) - 1) As Double
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim dwg As Document
        Dim isMatch As Boolean = DriveQueue.ReduceProject(79900) <> 0
        isMatch = DriveQueue.ReduceProject(79904) <> 0
        dwg = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(dwg)
        Dim lineIndex As Long
        Dim lineSoftware As AssemblyScope
        Dim attributeReferences As AttributeCollection
        Dim blockRef As BlockReference
        Dim attRef As AttributeReference
        Using trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            ' VB evaluates the For bounds once, so the upper bound is fixed from
            ' MenuItemResolver.ReduceProject(lineList) when the loop starts.
            For lineIndex = DriveQueue.ReduceProject(79908) To MenuItemResolver.ReduceProject(lineList) - DriveQueue.ReduceProject(79912) Step DriveQueue.ReduceProject(79988)
                lineSoftware = ImageService.ReduceProject(lineList, CInt(lineIndex))

                ' Each coordinate test turns a <= tolerance comparison into 1 or 0 and compares
                ' that integer with a constant. VB's And is not short-circuiting, so both
                ' differences are always computed. The test uses its own DriveQueue.aaa values,
                ' and unlike CheckIsMatch it accepts a difference exactly equal to the tolerance.
                If If(Not (ClientDesigner.ReduceProject(lineSoftware.lockInitialized - pointArray(DriveQueue.ReduceProject(79916))) <= DriveQueue.aaa(79920)), 1, 0) = DriveQueue.ReduceProject(79928) And If(Not (ClientDesigner.ReduceProject(lineSoftware.windowCollection - pointArray(DriveQueue.ReduceProject(79932))) <= DriveQueue.aaa(79936)), 1, 0) = DriveQueue.ReduceProject(79944) Then
                    ' ar is stored in the ByRef blockId before the block is opened, so the caller
                    ' gets the ID even if opening the block or reading its attributes then throws.
                    blockId = CType(lineSoftware.ar, ObjectId)
                    blockRef = CType(LineInfo.ReduceProject(trans, blockId, CType(DriveQueue.ReduceProject(79948), OpenMode)), BlockReference)
                    attributeReferences = AddinEditor.ReduceProject(blockRef)

                    ' Each attribute is opened from its ObjectId and routed by its tag, compared
                    ' through DeviceLoader.ReduceProject, to either the label or the size output.
                    ' Tags matching neither are skipped, and if a tag occurs twice the later
                    ' attribute wins.
                    For Each item In attributeReferences
                        attRef = CType(LineInfo.ReduceProject(trans, CType(item, ObjectId), CType(DriveQueue.ReduceProject(79952), OpenMode)), AttributeReference)
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(79956) <> 0) = DriveQueue.ReduceProject(79960) Then
                            lineLabel = AddinManager.ReduceProject(attRef)
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18506), DriveQueue.ReduceProject(79964) <> 0) = DriveQueue.ReduceProject(79968) Then
                            ' Empty size text is given a fixed value and never goes through
                            ' MenuItemSettings.ReduceProject.
                            If DeviceLoader.ReduceProject(AddinManager.ReduceProject(attRef), "", DriveQueue.ReduceProject(79972) <> 0) = DriveQueue.ReduceProject(79976) Then
                                lineSize = DriveQueue.ReduceProject(79980)
                            Else
                                lineSize = MenuItemSettings.ReduceProject(AddinManager.ReduceProject(attRef))
                            End If
                        End If
                    Next
                    ' if code has got this far then it means lines are a match
                    isMatch = DriveQueue.ReduceProject(79984) <> 0
                    ' Exit For stops at the first record within tolerance, so later records at the
                    ' same points are never read.
                    Exit For
                End If
            Next
            RegistryAttribute.ReduceProject(trans)
        End Using
        Return isMatch
    End Function

    ' writes the start and end values into the attributes of the matching block
    Public Function UpdateLines(ByVal pointArray() As Double, ByVal lineList As List(Of AssemblyScope), ByVal blockId As ObjectId, ByVal lineLabel As String, ByVal lineSize As Integer) As Integer
        ' The label and size are kept on a StoreHelper because a Predicate(Of AssemblyScope)
        ' receives only the record; the bound IsMatch method reads them from the instance.
        Dim helper As New StoreHelper
        helper.TargetLabel = lineLabel
        helper.TargetSize = lineSize

        Dim removeList As List(Of AssemblyScope)
        Dim tolerance(DriveQueue.ReduceProject(79992) - 1) As Double
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim dwg As Document
        Dim isLabelMatch As Boolean = CByte(DriveQueue.ReduceProject(79996)) <> 0
        dwg = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(dwg)
        Dim lineIndex As Long
        Dim note As Integer
        Dim lineSoftware As AssemblyScope
        ' The transaction starts here and is handed to the Using block below, which disposes it
        ' when the loop ends.
        Dim trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))

        ' The loop walks only this filtered list, never lineList itself.
        removeList = TreeNodeDictionary.ReduceProject(lineList, New Predicate(Of AssemblyScope)(AddressOf helper.IsMatch))

        ' note starts at a default, and each write branch overwrites it. With several records, the
        ' branch taken for the last one decides the value returned.
        note = DriveQueue.ReduceProject(80000)
        Dim attributeReferences As AttributeCollection
        Dim blockRef As BlockReference
        Dim item As Object
        Dim attRef As AttributeReference
        Using trans
            For lineIndex = DriveQueue.ReduceProject(80004) To MenuItemResolver.ReduceProject(removeList) - DriveQueue.ReduceProject(80008) Step DriveQueue.ReduceProject(80104)
                ' isLabelMatch is reset on every pass, so a label match on one record cannot carry
                ' over to the next.
                isLabelMatch = CByte(DriveQueue.ReduceProject(80012)) <> 0
                lineSoftware = ImageService.ReduceProject(removeList, CInt(lineIndex))
                If DeviceLoader.ReduceProject(helper.TargetLabel, lineSoftware.au, DriveQueue.ReduceProject(80016) <> 0) = DriveQueue.ReduceProject(80020) Then
                    isLabelMatch = CByte(DriveQueue.ReduceProject(80024)) <> 0
                End If

                If isLabelMatch Then
                    ' The block opened here is always the caller's blockId, not the record's own
                    ' ar. Every write below therefore lands in the same block, which is reopened
                    ' on each pass that passes the label test.
                    blockRef = CType(LineInfo.ReduceProject(trans, blockId, CType(DriveQueue.ReduceProject(80028), OpenMode)), BlockReference)
                    attributeReferences = AddinEditor.ReduceProject(blockRef)

                    ' In the first branch, the record's ar is compared with blockId through
                    ' SolutionSerializer.ReduceProject, and aq must equal one of two constants.
                    ' And and Or evaluate all operands here.
                    If SolutionSerializer.ReduceProject(CType(lineSoftware.ar, ObjectId), blockId) And (lineSoftware.aq = DriveQueue.ReduceProject(80032) Or lineSoftware.aq = DriveQueue.ReduceProject(80036)) Then
                        note = DriveQueue.ReduceProject(80040)
                        For Each item In attributeReferences
                            attRef = CType(LineInfo.ReduceProject(trans, CType(item, ObjectId), CType(DriveQueue.ReduceProject(80044), OpenMode)), AttributeReference)
                            ' lockInitialized goes into one tag and windowCollection into the
                            ' other, each converted by BitmapProvider.ReduceProject before
                            ' TemplateContext.ReduceProject writes it.
                            If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18531), DriveQueue.ReduceProject(80048) <> 0) = DriveQueue.ReduceProject(80052) Then
                                TemplateContext.ReduceProject(attRef, BitmapProvider.ReduceProject(lineSoftware.lockInitialized))
                            ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18536), DriveQueue.ReduceProject(80056) <> 0) = DriveQueue.ReduceProject(80060) Then
                                TemplateContext.ReduceProject(attRef, BitmapProvider.ReduceProject(lineSoftware.windowCollection))
                            End If
                        Next
                        ' Continue For skips the second branch, so one record never triggers both
                        ' writes.
                        Continue For
                    End If

                    ' The second branch compares ar and blockId through ServerTable.ReduceProject
                    ' instead. It also needs FormInvoker.abh of the label to equal a
                    ' DriveQueue.aaa value and the filtered list to have a set count, so it
                    ' depends on the whole removeList and not just this record.
                    If ServerTable.ReduceProject(CType(lineSoftware.ar, ObjectId), blockId) And (If(FormInvoker.abh(helper.TargetLabel) = DriveQueue.aaa(80064), 1, 0) = DriveQueue.ReduceProject(80072) And MenuItemResolver.ReduceProject(removeList) = DriveQueue.ReduceProject(80076)) Then
                        note = DriveQueue.ReduceProject(80080)
                        For Each item In attributeReferences
                            attRef = CType(LineInfo.ReduceProject(trans, CType(item, ObjectId), CType(DriveQueue.ReduceProject(80084), OpenMode)), AttributeReference)
                            If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18531), DriveQueue.ReduceProject(80088) <> 0) = DriveQueue.ReduceProject(80092) Then
                                TemplateContext.ReduceProject(attRef, BitmapProvider.ReduceProject(lineSoftware.lockInitialized))
                            ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18536), DriveQueue.ReduceProject(80096) <> 0) = DriveQueue.ReduceProject(80100) Then
                                TemplateContext.ReduceProject(attRef, BitmapProvider.ReduceProject(lineSoftware.windowCollection))
                            End If
                        Next
                    End If
                End If
            Next
            RegistryAttribute.ReduceProject(trans)
        End Using
        Return note
    End Function

    ' Returns true if start points and end points lie within the tolerance
    Private Function CheckIsMatch(ByVal line1 As AssemblyScope, ByVal line2 As AssemblyScope) As Boolean
        ' Both coordinate differences must be strictly below the tolerance. Failing either one is
        ' enough to return the second constant, and a difference exactly equal to the tolerance
        ' fails.
        Dim defaultToTolerance As Double = DriveQueue.aaa(83264)
        If ClientDesigner.ReduceProject(line1.lockInitialized - line2.lockInitialized) < defaultToTolerance And ClientDesigner.ReduceProject(line1.windowCollection - line2.windowCollection) < defaultToTolerance Then
            Return DriveQueue.ReduceProject(83272) <> 0
        Else
            Return DriveQueue.ReduceProject(83276) <> 0
        End If
    End Function

    ''' <summary>
    ''' pt and objectIds are replaced with newly sized arrays, so arrays passed in by the caller are
    ''' not written to. Each element of selection must convert to ObjectId, or the For Each throws.
    ''' </summary>
    Private Sub SortPoints(ByVal selection As Object, ByRef pt() As Integer, ByRef objectIds() As Object)
        Dim firstPass As Boolean
        Dim entList As List(Of Object)
        Dim tempLines As List(Of Integer) = DeploymentTable.ReduceProject()
        entList = MemoryAttribute.ReduceProject()

        objectIds = New Object(DriveQueue.ReduceProject(83280) - 1) {}
        pt = New Integer(DriveQueue.ReduceProject(83284) - 1) {}

        firstPass = CByte(DriveQueue.ReduceProject(83288)) <> 0
        Dim index As Integer
        Dim entityId As ObjectId
        For Each entityId In CType(selection, IEnumerable)
            ' tempLines and entList are created once and passed to ReadXData for every entity; the
            ' slot loops below read entList after each call.
            Dim lineObject As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), entityId, tempLines, entList)

            ' pt is reset to the same fixed entries for every entity, so only the last pass's
            ' values remain.
            pt(DriveQueue.ReduceProject(83292)) = DriveQueue.ReduceProject(83296)
            pt(DriveQueue.ReduceProject(83300)) = DriveQueue.ReduceProject(83304)
            pt(DriveQueue.ReduceProject(83308)) = DriveQueue.ReduceProject(83312)
            pt(DriveQueue.ReduceProject(83316)) = DriveQueue.ReduceProject(83320)
            pt(DriveQueue.ReduceProject(83324)) = DriveQueue.ReduceProject(83328)
            pt(DriveQueue.ReduceProject(83332)) = DriveQueue.ReduceProject(83336)
            pt(DriveQueue.ReduceProject(83340)) = DriveQueue.ReduceProject(83344)
            pt(DriveQueue.ReduceProject(83348)) = DriveQueue.ReduceProject(83352)
            pt(DriveQueue.ReduceProject(83356)) = DriveQueue.ReduceProject(83360)

            ' The first entity seeds objectIds straight from entList. The flag is then reassigned,
            ' and while it is false later entities go through the merge branch.
            If firstPass Then
                For index = DriveQueue.ReduceProject(83364) To DriveQueue.ReduceProject(83372) Step DriveQueue.ReduceProject(83368)
                    objectIds(index) = ReferenceDesigner.ReduceProject(entList, index)
                Next
                firstPass = CByte(DriveQueue.ReduceProject(83376)) <> 0
            Else
                For index = DriveQueue.ReduceProject(83380) To DriveQueue.ReduceProject(83392) Step DriveQueue.ReduceProject(83388)
                    ' A slot keeps the current entity's entry only when
                    ' DockingPaneLayout.ReduceProject accepts it against what the slot already
                    ' holds. Otherwise it becomes an empty string, and later passes compare
                    ' against that.
                    objectIds(index) = If(DockingPaneLayout.ReduceProject(objectIds(index), ReferenceDesigner.ReduceProject(entList, index), DriveQueue.ReduceProject(83384) <> 0), ReferenceDesigner.ReduceProject(entList, index), "")
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The public fields are read each time IsMatch runs, so changing them between filter calls
    ''' changes which records match.
    ''' </summary>
    Friend Class StoreHelper
        Public TargetLabel As String
        Public TargetSize As Integer

        Public Function IsMatch(ByVal line As AssemblyScope) As Boolean
            ' A record matches when DeviceLoader.ReduceProject reports its au equal to TargetLabel
            ' and its aq equals TargetSize or one fixed constant; all operands are evaluated.
            Return DeviceLoader.ReduceProject(line.au, TargetLabel, DriveQueue.ReduceProject(157888) <> 0) = DriveQueue.ReduceProject(157892) And (line.aq = TargetSize Or line.aq = DriveQueue.ReduceProject(157896))
        End Function
    End Class

End Module
