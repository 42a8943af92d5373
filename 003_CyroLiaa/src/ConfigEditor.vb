Imports System.Runtime.InteropServices
Imports System.Environment
Imports System.Security.Permissions
Imports System.Reflection
Imports Microsoft.Win32
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Module ConfigEditor

    ''' <summary>
    ''' Filter for the update pass. It holds the label and type code that items must match.
    ''' </summary>
    Class CommandEditor
        Public lockInitialized As String

        Public typeCode As Integer


        ''' <summary>
        ''' VB evaluates both sides of And and Or, so item.au and item.aq are always read, even when
        ''' the label comparison has already failed.
        ''' </summary>
        Public Function ReduceProject(ByVal item As FormSerializer) As Boolean
            Return DomainManager.ReduceProject(item.au, lockInitialized, SolutionSite.ReduceProject(157896) <> 0) = SolutionSite.ReduceProject(157900) And (item.aq = typeCode Or item.aq = SolutionSite.ReduceProject(157904))
        End Function

    End Class

    ''' <summary>
    ''' Uses only the first item that lies within tolerance of the point, and reads the label and
    ''' number attributes of its block reference. When nothing matches, the ByRef arguments keep the
    ''' caller's values.
    ''' </summary>
    Function FindBlockAtPoint(point As Double(), items As List(Of FormSerializer),
                       ByRef blockId As ObjectId, ByRef tagValue As String, Optional ByRef number As Integer = 0) As Boolean

        Dim attributeEntry As Object
        Dim coordinates As Double() = New Double(SolutionSite.ReduceProject(79904) - 1) {}
        Dim db As Database
        Dim doc As Document
        Dim found As Boolean = CType((SolutionSite.ReduceProject(79908) <> 0), Boolean)

        found = CType((SolutionSite.ReduceProject(79912) <> 0), Boolean)

        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())

        db = DeviceCollection.ReduceProject(doc)

        ' Every object below is opened through this transaction and must not be used after the
        ' Using block ends.
        Using joinedLine As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))

            For i As Long = SolutionSite.ReduceProject(79916) To MenuItemTable.ReduceProject(items) - SolutionSite.ReduceProject(79920) Step SolutionSite.ReduceProject(79996)

                Dim entry As FormSerializer = AssistantEventArgs.ReduceProject(items, CInt(i))

                ' Each axis is checked separately, so the accepted area is a square around the
                ' point. A distance exactly equal to the tolerance still counts as a match.
                If If(EditorSerializer.ReduceProject(entry.lockInitialized - point(SolutionSite.ReduceProject(79924))) <= SolutionSite.aaa(79928), 0, 1) = SolutionSite.ReduceProject(79936) And If(EditorSerializer.ReduceProject(entry.windowCollection - point(SolutionSite.ReduceProject(79940))) <= SolutionSite.aaa(79944), 0, 1) = SolutionSite.ReduceProject(79952) Then

                    blockId = CType(entry.ar, ObjectId)

                    Dim objBlkRef As BlockReference = CType(MethodHelper.ReduceProject(joinedLine, blockId, SolutionSite.ReduceProject(79956)), BlockReference)

                    Dim objAttrColl As AttributeCollection = objBlkRef.AttributeCollection

                    For Each attributeEntry In objAttrColl

                        Dim attDef As AttributeReference = CType(MethodHelper.ReduceProject(joinedLine, CType(attributeEntry, ObjectId), SolutionSite.ReduceProject(79960)), AttributeReference)

                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attDef), VectorDesigner.ReduceProject(18512), SolutionSite.ReduceProject(79964) <> 0) = SolutionSite.ReduceProject(79968) Then

                            tagValue = Toolbar.ReduceProject(attDef)

                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attDef), VectorDesigner.ReduceProject(18515), SolutionSite.ReduceProject(79972) <> 0) = SolutionSite.ReduceProject(79976) Then

                            ' An empty number attribute gives a fixed default instead of being
                            ' converted.
                            number = If(DomainManager.ReduceProject(Toolbar.ReduceProject(attDef), "", SolutionSite.ReduceProject(79980) <> 0) = SolutionSite.ReduceProject(79984), SolutionSite.ReduceProject(79988), ProcessDesigner.ReduceProject(Toolbar.ReduceProject(attDef)))

                        End If

                    Next

                    found = CType((SolutionSite.ReduceProject(79992) <> 0), Boolean)

                    ' Only the first matching item is used; later items at the same point are
                    ' ignored.
                    Exit For

                End If

            Next

            ' This runs before the Using block disposes the transaction.
            ComponentHelper.ReduceProject(joinedLine)

        End Using

        Return CBool(found)

    End Function

    ''' <summary>
    ''' Writes the stored coordinates of each item that passes the label and type-code filter into
    ''' the attributes of the block given by blockId. Returns the status set by the last branch that
    ''' ran, or the starting value if no branch ran.
    ''' </summary>
    Function UpdateBlockAttributes(point As Double(), items As List(Of FormSerializer),
                       blockId As ObjectId, tagValue As String, number As Integer) As Integer

        Dim filter As New CommandEditor
        filter.typeCode = number
        filter.lockInitialized = tagValue

        Dim matches As List(Of FormSerializer)
        Dim coordinates As Double() = New Double(SolutionSite.ReduceProject(80000) - 1) {}
        Dim db As Database
        Dim doc As Document
        Dim isMatch As Boolean = CType((SolutionSite.ReduceProject(80004) <> 0), Boolean)
        Dim temp As Integer

        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())

        db = DeviceCollection.ReduceProject(doc)

        Using joinedLine As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))

            ' Keeps only the items that CommandEditor.ReduceProject accepts.
            matches = DeploymentScope.ReduceProject(items, New Predicate(Of FormSerializer)(AddressOf filter.ReduceProject))

            temp = SolutionSite.ReduceProject(80008)
            For i As Long = SolutionSite.ReduceProject(80012) To MenuItemTable.ReduceProject(matches) - SolutionSite.ReduceProject(80016) Step SolutionSite.ReduceProject(80112)

                isMatch = CType((SolutionSite.ReduceProject(80020) <> 0), Boolean)

                Dim entry As FormSerializer = AssistantEventArgs.ReduceProject(matches, CInt(i))

                If DomainManager.ReduceProject(filter.lockInitialized, entry.au, SolutionSite.ReduceProject(80024) <> 0) = SolutionSite.ReduceProject(80028) Then
                    isMatch = CType((SolutionSite.ReduceProject(80032) <> 0), Boolean)
                End If

                If isMatch Then
                    ' This always opens blockId, not the item's own object, so every qualifying
                    ' item writes into the same attributes and the last one wins.
                    Dim objBlkRef As BlockReference = CType(MethodHelper.ReduceProject(joinedLine, blockId, SolutionSite.ReduceProject(80036)), BlockReference)

                    Dim objAttrColl As AttributeCollection = objBlkRef.AttributeCollection

                    If TemplateEditor.ReduceProject(CType(entry.ar, ObjectId), blockId) And (entry.aq = SolutionSite.ReduceProject(80040) Or entry.aq = SolutionSite.ReduceProject(80044)) Then

                        temp = SolutionSite.ReduceProject(80048)

                        For Each attributeEntry As Object In objAttrColl

                            Dim attDef As AttributeReference = CType(MethodHelper.ReduceProject(joinedLine, CType(attributeEntry, ObjectId), SolutionSite.ReduceProject(80052)), AttributeReference)

                            If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attDef), VectorDesigner.ReduceProject(18540), SolutionSite.ReduceProject(80056) <> 0) = SolutionSite.ReduceProject(80060) Then
                                BuilderProvider.ReduceProject(attDef, SelectionProvider.ReduceProject(entry.lockInitialized))
                            ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attDef), VectorDesigner.ReduceProject(18545), SolutionSite.ReduceProject(80064) <> 0) = SolutionSite.ReduceProject(80068) Then
                                BuilderProvider.ReduceProject(attDef, SelectionProvider.ReduceProject(entry.windowCollection))
                            End If

                        Next

                    ElseIf MethodSettings.ReduceProject(CType(entry.ar, ObjectId), blockId) And (If(NodeInfo.abh(filter.lockInitialized) = SolutionSite.aaa(80072), 1, 0) = SolutionSite.ReduceProject(80080) And MenuItemTable.ReduceProject(matches) = SolutionSite.ReduceProject(80084)) Then

                        ' This branch applies only when the filter label passes a fixed test and a
                        ' fixed number of items passed the filter.
                        temp = SolutionSite.ReduceProject(80088)

                        For Each attributeEntry As Object In objAttrColl

                            Dim attDef As AttributeReference = CType(MethodHelper.ReduceProject(joinedLine, CType(attributeEntry, ObjectId), SolutionSite.ReduceProject(80092)), AttributeReference)

                            If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attDef), VectorDesigner.ReduceProject(18540), SolutionSite.ReduceProject(80096) <> 0) = SolutionSite.ReduceProject(80100) Then
                                BuilderProvider.ReduceProject(attDef, SelectionProvider.ReduceProject(entry.lockInitialized))
                            ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attDef), VectorDesigner.ReduceProject(18545), SolutionSite.ReduceProject(80104) <> 0) = SolutionSite.ReduceProject(80108) Then
                                BuilderProvider.ReduceProject(attDef, SelectionProvider.ReduceProject(entry.windowCollection))
                            End If

                        Next
                    End If
                End If

            Next

            ComponentHelper.ReduceProject(joinedLine)

        End Using

        Return CInt(temp)

    End Function
    ''' <summary>
    ''' Unlike the point test in FindBlockAtPoint, this uses a strict less-than, so a distance
    ''' exactly equal to the tolerance does not match.
    ''' </summary>
    Private Function ReduceProject(first As FormSerializer, second As FormSerializer) As Boolean

        Dim tolerance As Double = SolutionSite.aaa(83272)

        If EditorSerializer.ReduceProject(first.lockInitialized - second.lockInitialized) < tolerance And EditorSerializer.ReduceProject(first.windowCollection - second.windowCollection) < tolerance Then
            Return SolutionSite.ReduceProject(83280) <> 0
        Else
            Return SolutionSite.ReduceProject(83284) <> 0
        End If

    End Function

    ''' <summary>
    ''' Collects attribute values over several objects. While gotDefaults is set, a pass copies the
    ''' values directly. Otherwise a slot keeps its value only where it agrees with the current
    ''' object, and is blanked where it does not. With no objects, values stays full of Nothing and
    ''' flags stays all zeros.
    ''' </summary>
    Private Sub ReduceProject(ByVal objectIds As Object, ByRef flags As Integer(), ByRef values As Object())

        Dim attributeIndexes As List(Of Integer)
        Dim attributeValues As List(Of Object)

        attributeIndexes = ProjectAttribute.ReduceProject()
        attributeValues = SelectionType.ReduceProject()
        values = New Object(SolutionSite.ReduceProject(83288) - 1) {}
        flags = New Integer(SolutionSite.ReduceProject(83292) - 1) {}

        Dim gotDefaults As Boolean = CType((SolutionSite.ReduceProject(83296) <> 0), Boolean)
        Dim n, s As Integer

        ' objectIds is enumerated late-bound, so any element that is not an ObjectId throws an
        ' InvalidCastException.
        For Each attId As ObjectId In objectIds

            Dim result As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), attId, attributeIndexes, attributeValues)

            ' These flags get the same fixed values for every object, so their final content does
            ' not depend on the objects.
            flags(SolutionSite.ReduceProject(83300)) = SolutionSite.ReduceProject(83304)
            flags(SolutionSite.ReduceProject(83308)) = SolutionSite.ReduceProject(83312)
            flags(SolutionSite.ReduceProject(83316)) = SolutionSite.ReduceProject(83320)
            flags(SolutionSite.ReduceProject(83324)) = SolutionSite.ReduceProject(83328)
            flags(SolutionSite.ReduceProject(83332)) = SolutionSite.ReduceProject(83336)
            flags(SolutionSite.ReduceProject(83340)) = SolutionSite.ReduceProject(83344)
            flags(SolutionSite.ReduceProject(83348)) = SolutionSite.ReduceProject(83352)
            flags(SolutionSite.ReduceProject(83356)) = SolutionSite.ReduceProject(83360)
            flags(SolutionSite.ReduceProject(83364)) = SolutionSite.ReduceProject(83368)

            If gotDefaults Then

                For s = SolutionSite.ReduceProject(83372) To SolutionSite.ReduceProject(83380) Step SolutionSite.ReduceProject(83376)

                    values(s) = NodeHelper.ReduceProject(attributeValues, s)

                Next

                gotDefaults = CType((SolutionSite.ReduceProject(83384) <> 0), Boolean)
            Else

                For n = SolutionSite.ReduceProject(83388) To SolutionSite.ReduceProject(83400) Step SolutionSite.ReduceProject(83396)

                    values(n) = If(AssistantAttribute.ReduceProject(values(n), NodeHelper.ReduceProject(attributeValues, n), SolutionSite.ReduceProject(83392) <> 0), NodeHelper.ReduceProject(attributeValues, n), "")

                Next

            End If

        Next

    End Sub

End Module
