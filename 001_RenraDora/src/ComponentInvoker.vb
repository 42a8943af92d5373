' Creates and reads AutoCAD geometry in the active document's database. Each function fetches the
' document and database itself and works inside its own transaction, which ends with
' DiskInfo.FreeView before the Using block disposes it. DetachTreeNode with arguments turns a list
' of AssemblyScope values into a Polyline stored through model space and returns its ObjectId.
' HideDatabase reads Line entities from ids obtained for a key and copies their coordinates into
' MethodProvider records added to the caller's list. FreeView checks an entity by id and, for a
' polyline, passes it to NodeOptions. Most modes, bounds and flags come from PackageScope.FreeView
' rather than literals.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry

Module ComponentInvoker

    ''' <summary>
    ''' uriDisposed is computed once when the module initializes and is reused by the parameterless
    ''' DetachTreeNode, which places it between each text piece of the message it builds.
    ''' </summary>
    Public uriDisposed As Object = ResourceCollection.FreeView()
    Public ga As Boolean = PackageScope.FreeView(96200) <> 0

#Region "Прорисовка ломаной"
    ''' <summary>
    ''' Builds a Polyline whose vertices come from o, applies y, [as] and, subject to the check
    ''' below, x, then stores it through the model-space record and returns its ObjectId. by starts
    ''' as Nothing, which for the ObjectId structure is its default value; if a step throws, no id
    ''' is returned.
    ''' </summary>
    Function DetachTreeNode(ByVal o As List(Of AssemblyScope), Optional ByVal x As String = "", Optional ByVal y As Integer = 1, Optional ByVal [as] As Boolean = True) As ObjectId
        Dim by As ObjectId = Nothing

        Dim docCur As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim dbCur As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(docCur)

        Using acTrans As Transaction = ImageType.FreeView(NetworkResolver.FreeView(dbCur))

            ' Открытие таблицы блоков и пространства Model
            Dim acBlkTbl As BlockTable
            ' The block table and then model space are opened with modes read from PackageScope,
            ' and model space is looked up by the BlockTableRecord.ModelSpace name through
            ' PluginManager.
            acBlkTbl = ControlQueue.FreeView(acTrans, StoreCollection.FreeView(dbCur), CType(PackageScope.FreeView(96020), OpenMode))

            Dim acBlkTblRec As BlockTableRecord
            acBlkTblRec = ControlQueue.FreeView(acTrans, PluginManager.FreeView(acBlkTbl, BlockTableRecord.ModelSpace), CType(PackageScope.FreeView(96024), OpenMode))

            Dim newPline As Polyline
            newPline = PaneLayout.FreeView()
            AssistantService.FreeView(newPline)

            ' Циклическое добавление вершин в полилинию
            Dim i As Integer
            Dim pt As Point2d = Nothing
            ' The bounds and step both come from PackageScope, so which elements of o become
            ' vertices depends on those values. The loop index doubles as the vertex index, so
            ' vertices are added in list order.
            For i = PackageScope.FreeView(96028) To CommandFactory.FreeView(o) - PackageScope.FreeView(96032) Step PackageScope.FreeView(96060)

                Dim c As AssemblyScope = ToolbarConverter.FreeView(o, i)
                Dim d As Double = c.uriDisposed
                ' c and c1 fetch the same element i, so each vertex is built from uriDisposed and
                ' uriLength of a single AssemblyScope. pt is passed to DirectoryProvider with
                ' those two values before each vertex is added.
                Dim c1 As AssemblyScope = ToolbarConverter.FreeView(o, i)

                DirectoryProvider.FreeView(pt, d, c1.uriLength)
                MenuTable.FreeView(newPline, i, pt, PackageScope.aaa(96036), PackageScope.aaa(96044), PackageScope.aaa(96052))
            Next

            ' Добавление конечной точки в полилинию
            If CommandFactory.FreeView(o) = PackageScope.FreeView(96064) Then
                Dim vertexIndex As Integer = PackageScope.FreeView(96068)
                Dim c As AssemblyScope = ToolbarConverter.FreeView(o, PackageScope.FreeView(96072))
                Dim d As Double = c.uriDisposed
                Dim c1 As AssemblyScope = ToolbarConverter.FreeView(o, PackageScope.FreeView(96076))
                DirectoryProvider.FreeView(pt, d, c1.uriLength)
                MenuTable.FreeView(newPline, vertexIndex, pt, PackageScope.aaa(96080), PackageScope.aaa(96088), PackageScope.aaa(96096))
            End If

            ToolbarProvider.FreeView(newPline, y)

            ' ConditionDesigner receives x only when BitmapResolver, comparing x with an empty
            ' string, yields a value other than the one read from PackageScope.
            If BitmapResolver.FreeView(x, "", PackageScope.FreeView(96104) <> 0) <> PackageScope.FreeView(96108) Then
                ConditionDesigner.FreeView(newPline, x)
            End If

            ProcessQueue.FreeView(newPline, [as])

            ' Добавление новой полилинии в базу данных чертежа
            Dim idNewPline As ObjectId = SymbolStream.FreeView(acBlkTblRec, newPline)

            ' Добавление новой полилинии в транзакцию
            DialogHelper.FreeView(acTrans, newPline, PackageScope.FreeView(96112) <> 0)
            ' The id is read only after SymbolStream and DialogHelper have received the polyline,
            ' and it is the value the function returns.
            by = TextFileToken.FreeView(newPline)

            ' The polyline is passed to ContextDesigner and the local reference is cleared before
            ' DiskInfo is called on the transaction and the Using block disposes it.
            ContextDesigner.FreeView(newPline)
            newPline = Nothing
            DiskInfo.FreeView(acTrans)
        End Using
        Return by
    End Function

    ''' <summary>
    ''' After FormDesigner.DeleteLine, this overload reads a value stored under the key from
    ''' NodeEventArgs.FreeView(21486), converted through IconConverter and ReferenceInvoker to an
    ''' Integer. When that value differs from a PackageScope value, the result flag changes. A
    ''' message joined from uriDisposed and two NodeEventArgs strings then goes to AssemblyDesigner
    ''' for the active document, and ControlDictionary writes a new value under the same key.
    ''' Otherwise the initial flag is returned.
    ''' </summary>
    Function DetachTreeNode() As Boolean
        Dim result As Boolean = PackageScope.FreeView(96116) <> 0

        FormDesigner.DeleteLine(FormDesigner.zx(PackageScope.FreeView(96120), ContextDictionary.fo))
        Dim varValue As Integer = ReferenceInvoker.FreeView(IconConverter.FreeView(PcitureStream.FreeView(NodeEventArgs.FreeView(21486))))

        If varValue <> PackageScope.FreeView(96124) Then
            result = PackageScope.FreeView(96128) <> 0
            AssemblyDesigner.FreeView(ConditionContext.FreeView(DriveStream.FreeView(AssistantEventArgs.FreeView())), DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(uriDisposed, NodeEventArgs.FreeView(21503)), uriDisposed), NodeEventArgs.FreeView(21602)), uriDisposed)))
            ControlDictionary.FreeView(NodeEventArgs.FreeView(21486), CObj(PackageScope.FreeView(96132)))
        End If

        Return result
    End Function

    ''' <summary>
    ''' For each Line in the ids returned for userKey, appends one MethodProvider to o and returns
    ''' that same list. Entities of other types are skipped. o must not be Nothing.
    ''' </summary>
    Function HideDatabase(ByVal o As List(Of MethodProvider), ByVal x As Boolean) As List(Of MethodProvider)
        Dim ids As List(Of ObjectId)
        Dim userKey As String
        Dim by As List(Of Object)
        Dim as1 As List(Of Integer) = EmulatorInfo.FreeView()
        by = DiskType.FreeView()
        ids = ReferenceManager.FreeView()
        Dim source As Object = ContextDictionary.fp
        Dim args As Object() = New Object(PackageScope.FreeView(96136) - 1) {}
        args(PackageScope.FreeView(96140)) = PackageScope.FreeView(96144)
        ' userKey is the string result of invoking PaneStack on ContextDictionary.fp with the args
        ' array, in which only the slot at a PackageScope index is filled.
        userKey = DomainSettings.FreeView(PaneStack.FreeView(source, args, Nothing))
        Dim newSel As Boolean = SolutionSettings.FreeView(userKey)

        ' The ids list from ReferenceManager is replaced here by the ids SolutionSettings.acv
        ' gives for userKey, so this list alone drives the loop below.
        ids = SolutionSettings.acv(userKey)
        Dim docCur As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim dbCur As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(docCur)
        Using acTrans As Transaction = ImageType.FreeView(NetworkResolver.FreeView(dbCur))

            Dim i As Integer
            ' ResourceInfo supplies the element count, while the start, end offset and step come
            ' from PackageScope. Each visited id is opened with a PackageScope mode inside the one
            ' transaction.
            For i = PackageScope.FreeView(96148) To ResourceInfo.FreeView(ids) - PackageScope.FreeView(96152) Step PackageScope.FreeView(96188)
                Dim acEnt As Entity = ControlQueue.FreeView(acTrans, PartitionAttribute.FreeView(ids, i), CType(PackageScope.FreeView(96156), OpenMode))
                If TypeOf acEnt Is Autodesk.AutoCAD.DatabaseServices.Line Then
                    Dim polyline1 As New MethodProvider
                    Dim acLn As Autodesk.AutoCAD.DatabaseServices.Line = DirectCast(acEnt, Autodesk.AutoCAD.DatabaseServices.Line)
                    Dim by1 As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), TextFileToken.FreeView(acLn), as1, by)
                    ' When x is True, extraValue comes from the by list filled on the line above.
                    ' Otherwise it comes from the line's own id.
                    polyline1.extraValue = IconConverter.FreeView(If(x, ClientEditor.FreeView(by, PackageScope.FreeView(96160)), CObj(TextFileToken.FreeView(acLn))))
                    ' One end point of the line goes into lockInitialized and the other into logSet (the
                    ' other build's uriDisposed and idList), each as three coordinates.
                    polyline1.lockInitialized.uriDisposed = PathEventArgs.FreeView(MenuItemService.FreeView(acLn), PackageScope.FreeView(96164))
                    polyline1.lockInitialized.uriLength = PathEventArgs.FreeView(MenuItemService.FreeView(acLn), PackageScope.FreeView(96168))
                    polyline1.lockInitialized.userDataCache = PathEventArgs.FreeView(MenuItemService.FreeView(acLn), PackageScope.FreeView(96172))
                    polyline1.logSet.uriDisposed = PathEventArgs.FreeView(BitmapToken.FreeView(acLn), PackageScope.FreeView(96176))
                    polyline1.logSet.uriLength = PathEventArgs.FreeView(BitmapToken.FreeView(acLn), PackageScope.FreeView(96180))
                    polyline1.logSet.userDataCache = PathEventArgs.FreeView(BitmapToken.FreeView(acLn), PackageScope.FreeView(96184))

                    ' Добавление ломаной в список polyline 
                    XmlFileType.FreeView(o, polyline1)
                End If
            Next

            DiskInfo.FreeView(acTrans)
        End Using
        Return o
    End Function

    ''' <summary>
    ''' Opens the entity o with a PackageScope mode. Only when it is a Polyline does the result come
    ''' from NodeOptions; any other entity type returns the initial PackageScope flag.
    ''' </summary>
    Function FreeView(ByVal o As ObjectId) As Boolean
        Dim bx As Boolean = PackageScope.FreeView(96192) <> 0

        Dim docCur As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim dbCur As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(docCur)
        Using acTrans As Transaction = ImageType.FreeView(NetworkResolver.FreeView(dbCur))
            Dim acEnt As Entity = ControlQueue.FreeView(acTrans, o, CType(PackageScope.FreeView(96196), OpenMode))
            If TypeOf acEnt Is Polyline Then
                Dim acPline As Polyline = DirectCast(acEnt, Polyline)

                bx = NodeOptions.FreeView(acPline)
            End If
            DiskInfo.FreeView(acTrans)
        End Using
        Return bx
    End Function

#End Region
End Module
