' Reads and writes extended data (XData) on entities of the active document's database as two
' parallel lists, one of type codes and one of values. The Function overload copies the
' ResultBuffer stored under a given app name into those lists. The Sub overload reads entries
' under one fixed app name and builds a fresh template from them. WriteXData packs the two lists
' back into a new ResultBuffer on the entity. It calls RegisterApp before opening its own
' transaction, so the app name is added to the RegAppTable in a separate, earlier transaction.
' RegisterApp leaves early when the OptionsInfo.EnableBookmark check fails.
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime

Module FormQueue

    ''' <summary>
    ''' Item i of the buffer yields entry i of both lists, keeping them aligned by position. The
    ''' ByRef arguments are overwritten with the new lists at the end rather than appended to, and
    ''' the returned list is the same instance as values. When the entity holds nothing for appName,
    ''' both lists come back exactly as created at the start.
    ''' </summary>
    Public Function ReduceProject(ByVal appName As String, ByVal entityId As ObjectId,
                              Optional ByRef typeCodes As List(Of Integer) = Nothing,
                              Optional ByRef values As List(Of Object) = Nothing) As List(Of Object)
        Dim capa As Database
        Dim doc As Document
        Dim index As Integer
        Dim valueList As List(Of Object) = SelectionType.ReduceProject()
        Dim codeList As List(Of Integer) = ProjectAttribute.ReduceProject()
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)

        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))

            Dim acEnt As Entity = DirectCast(MethodHelper.ReduceProject(acTrans, entityId, CType(SolutionSite.ReduceProject(95304), OpenMode)), Entity)
            Dim rb As ResultBuffer = ProjectDictionary.ReduceProject(acEnt, appName)

            If rb IsNot Nothing Then
                ' Each pass reads two members, named by VectorDesigner, of one buffer item through
                ' SelectionInfo: one is converted into valueList, the other into codeList.
                ' ElementAtOrDefault enumerates the buffer again from its first item on every call
                ' and gives Nothing past the end.
                For index = SolutionSite.ReduceProject(95308) To OutlineList.ReduceProject(rb).Count - SolutionSite.ReduceProject(95312) Step SolutionSite.ReduceProject(95324)
                    Drive.ReduceProject(valueList, CommandTable.ReduceProject(SelectionInfo.ReduceProject(rb.Cast(Of Object)().ElementAtOrDefault(index), Nothing, VectorDesigner.ReduceProject(8044), New Object(SolutionSite.ReduceProject(95316) - 1) {}, Nothing, Nothing, Nothing)))
                    ClientScope.ReduceProject(codeList, AddinQueue.ReduceProject(SelectionInfo.ReduceProject(rb.Cast(Of Object)().ElementAtOrDefault(index), Nothing, VectorDesigner.ReduceProject(21368), New Object(SolutionSite.ReduceProject(95320) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If

            ComponentHelper.ReduceProject(acTrans)
        End Using

        typeCodes = codeList
        values = valueList

        Return valueList
    End Function

    ''' <summary>
    ''' Replaces typeCodes and values with a template for the entity's data under the fixed app
    ''' name; the lists the caller passed in are discarded. Stored entries are read into layerNames
    ''' and layerCodes as in the Function overload, except that the value member is converted to
    ''' String. typeCodes always receives the same 26 codes in the same order, whatever the entity
    ''' holds, while the content of values depends on how many entries were stored.
    ''' </summary>
    Public Sub ReduceProject(ByVal entityId As ObjectId, ByRef typeCodes As List(Of Integer), ByRef values As List(Of Object))
        Dim capa As Database
        Dim doc As Document
        Dim index As Integer
        Dim layerNames As List(Of String) = AddinAttribute.ReduceProject()
        Dim layerCodes As List(Of Integer) = ProjectAttribute.ReduceProject()
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)

        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))

            Dim acEnt As Entity = DirectCast(MethodHelper.ReduceProject(acTrans, entityId, CType(SolutionSite.ReduceProject(95328), OpenMode)), Entity)
            Dim rb As ResultBuffer = ProjectDictionary.ReduceProject(acEnt, VectorDesigner.ReduceProject(10248))

            If rb IsNot Nothing Then
                For index = SolutionSite.ReduceProject(95332) To OutlineList.ReduceProject(rb).Count - SolutionSite.ReduceProject(95336) Step SolutionSite.ReduceProject(95348)
                    ConnectionQueue.ReduceProject(layerNames, SelectionSerializer.ReduceProject(SelectionInfo.ReduceProject(rb.Cast(Of Object)().ElementAtOrDefault(index), Nothing, VectorDesigner.ReduceProject(8044), New Object(SolutionSite.ReduceProject(95340) - 1) {}, Nothing, Nothing, Nothing)))
                    ClientScope.ReduceProject(layerCodes, AddinQueue.ReduceProject(SelectionInfo.ReduceProject(rb.Cast(Of Object)().ElementAtOrDefault(index), Nothing, VectorDesigner.ReduceProject(21368), New Object(SolutionSite.ReduceProject(95344) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If

            ComponentHelper.ReduceProject(acTrans)
        End Using

        ' The order of these appends fixes each field's position. values built below must follow
        ' that order, since WriteXData pairs the two lists index by index.
        typeCodes = ProjectAttribute.ReduceProject()
        values = SelectionType.ReduceProject()

        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95352))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95356))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95360))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95364))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95368))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95372))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95376))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95380))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95384))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95388))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95392))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95396))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95400))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95404))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95408))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95412))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95416))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95420))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95424))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95428))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95432))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95436))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95440))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95444))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95448))
        ClientScope.ReduceProject(typeCodes, SolutionSite.ReduceProject(95452))

        ' When the number of stored entries equals a constant, the stored names are copied into
        ' values in their original order, reusing the existing configuration. Otherwise values
        ' starts with the fixed app name and a constant, followed by empty strings.
        If ProjectSerializer.ReduceProject(layerCodes) = SolutionSite.ReduceProject(95456) Then

            'Asignar a configuracion existente

            For index = SolutionSite.ReduceProject(95460) To ProjectSerializer.ReduceProject(layerCodes) - SolutionSite.ReduceProject(95464) Step SolutionSite.ReduceProject(95468)
                Drive.ReduceProject(values, ServerScope.ReduceProject(layerNames, index))
            Next

        Else
            Drive.ReduceProject(values, VectorDesigner.ReduceProject(10248))

            Drive.ReduceProject(values, CType(SolutionSite.ReduceProject(95472), Object))

            ' One empty string is added per pass; the number of passes comes from the loop's
            ' constant bounds.
            For index = SolutionSite.ReduceProject(95476) To SolutionSite.ReduceProject(95484) Step SolutionSite.ReduceProject(95480)

                Drive.ReduceProject(values, "")
            Next
        End If

    End Sub

    ''' <summary>
    ''' typeCodes and values must be parallel, because the loop runs over typeCodes and reads values
    ''' at the same index. Each value gets a default picked by type code when it is Nothing or
    ''' matches either string test, may then be converted to Double for one type code, and is
    ''' finally packed into a TypedValue appended to rb. The app name to register is the string form
    ''' of one element of values, and it is used only when values holds more entries than a
    ''' constant.
    ''' </summary>
    Public Sub WriteXData(ByVal entityId As ObjectId, ByVal typeCodes As List(Of Integer), ByVal values As List(Of Object))
        Dim capa As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)

        If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(95488) Then
            RegisterApp(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(95492))))
        End If

        Dim index As Integer
        Dim tv As TypedValue

        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            Dim acEnt As Entity = DirectCast(MethodHelper.ReduceProject(acTrans, entityId, CType(SolutionSite.ReduceProject(95496), OpenMode)), Entity)
            Dim rb As ResultBuffer = PageAttribute.ReduceProject()

            ' Any exception inside the loop ends it and the Sub, so nothing is attached to the
            ' entity or committed.
            Try
                For index = SolutionSite.ReduceProject(95500) To ProjectSerializer.ReduceProject(typeCodes) - SolutionSite.ReduceProject(95504) Step SolutionSite.ReduceProject(95572)
                    Dim aCad_capavalue0 As Object = ""
                    'LA CONDICION AMPLIADA
                    If NodeHelper.ReduceProject(values, index) Is Nothing Then

                        If ComponentSet.ReduceProject(typeCodes, index) = SolutionSite.ReduceProject(95508) Then
                            aCad_capavalue0 = ""
                        ElseIf ComponentSet.ReduceProject(typeCodes, index) = SolutionSite.ReduceProject(95512) Then
                            aCad_capavalue0 = SolutionSite.aaa(95516)
                        Else
                            aCad_capavalue0 = SolutionSite.ReduceProject(95524)
                        End If
                    ElseIf DomainManager.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, index)), VectorDesigner.ReduceProject(226), SolutionSite.ReduceProject(95528) <> 0) = SolutionSite.ReduceProject(95532) Or DomainManager.ReduceProject(ControlInvoker.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, index)), VectorDesigner.ReduceProject(1), ""), "", SolutionSite.ReduceProject(95536) <> 0) = SolutionSite.ReduceProject(95540) Then
                        'Asignacion de valores del Array predefinido
                        If ComponentSet.ReduceProject(typeCodes, index) = SolutionSite.ReduceProject(95544) Then
                            ' A value matching either string test on the ElseIf above receives the
                            ' same per-type-code defaults as a missing one.
                            aCad_capavalue0 = ""
                        ElseIf ComponentSet.ReduceProject(typeCodes, index) = SolutionSite.ReduceProject(95548) Then
                            aCad_capavalue0 = SolutionSite.aaa(95552)
                        Else
                            aCad_capavalue0 = SolutionSite.ReduceProject(95560)
                        End If
                    Else
                        aCad_capavalue0 = CommandTable.ReduceProject(NodeHelper.ReduceProject(values, index))
                    End If

                    'CONVERTIR DATOS ENTEROS A DOUBLE
                    If ComponentSet.ReduceProject(typeCodes, index) = SolutionSite.ReduceProject(95564) And If(TypeOf aCad_capavalue0 Is Double, 1, 0) = SolutionSite.ReduceProject(95568) Then
                        Dim valueText As String = Builder.UnregisterProject(SelectionSerializer.ReduceProject(aCad_capavalue0))
                        If StreamLoader.ReduceProject(valueText, aCad_capavalue0) = False Then aCad_capavalue0 = CommandTable.ReduceProject(NodeHelper.ReduceProject(values, index))
                    End If

                    ' tv is declared outside the loop and rebuilt from the type code and the value
                    ' on every pass before being appended, so rb holds its entries in typeCodes
                    ' order.
                    FormEditor.ReduceProject(tv, ComponentSet.ReduceProject(typeCodes, index), CommandTable.ReduceProject(aCad_capavalue0))
                    MethodSite.ReduceProject(rb, tv)
                Next

            Catch ex As System.Exception
                Return
            End Try

            ' acEnt was opened before the loop with a mode given by a constant, and the whole
            ' buffer reaches it in this single call.
            ActivityManager.ReduceProject(acEnt, rb)

            ComponentHelper.ReduceProject(acTrans)
        End Using

    End Sub

    ''' <summary>
    ''' Adds a RegAppTable record for appName only when the name fails the table test; a name that
    ''' passes is left as it is. As in CreateLayer, the record is named before the add and
    ''' ControlDesigner runs on the table first. When the OptionsInfo.EnableBookmark check fails,
    ''' Exit Sub leaves from inside Using, so the transaction is disposed without reaching the
    ''' closing call.
    ''' </summary>
    Public Sub RegisterApp(ByVal appName As String)
        Dim capa As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)

        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            If OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) = False Then

                Exit Sub
            Else

                Dim acRegAppTbl As RegAppTable = DirectCast(ReferenceSerializer.ReduceProject(acTrans, StreamProvider.ReduceProject(capa), CType(SolutionSite.ReduceProject(95576), OpenMode), SolutionSite.ReduceProject(95580) <> 0), RegAppTable)

                If XmlFileDesigner.ReduceProject(acRegAppTbl, appName) = False Then
                    ControlDesigner.ReduceProject(acRegAppTbl)

                    Dim acRegAppTblRec As RegAppTableRecord = ProjectSite.ReduceProject()
                    IconEditor.ReduceProject(acRegAppTblRec, appName)
                    Dim acObjectId As ObjectId = DiskContext.ReduceProject(acRegAppTbl, acRegAppTblRec)
                    SolutionType.ReduceProject(acTrans, acRegAppTblRec, SolutionSite.ReduceProject(95584) <> 0)
                End If
            End If

            ComponentHelper.ReduceProject(acTrans)
        End Using

    End Sub
End Module
