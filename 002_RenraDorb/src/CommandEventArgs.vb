''' <summary>
''' Helpers that build and read entities in the active document's database. Each public method opens
''' its own transaction on that database.
''' </summary>
Module CommandEventArgs
Public userDataEnabled As Object = PathType.DeleteStub()
Public fa As Boolean = BookmarkManager.DeleteStub(91864) <> 0
''' <summary>
''' Builds a polyline from the points in a, appends it to model space and returns its ObjectId. s
''' and x are passed to the polyline as given. o is applied only when it compares unequal to an
''' empty string, so the default "" leaves that step out.
''' </summary>
Public Function SelectSolution(ByVal a As List(Of BookmarkProvider), Optional ByVal o As String = "", Optional ByVal s As Integer = 1, Optional ByVal x As Boolean = True) As Teigha.DatabaseServices.ObjectId
Dim resultId As Teigha.DatabaseServices.ObjectId = New Teigha.DatabaseServices.ObjectId
Dim doc As HostMgd.ApplicationServices.Document
Dim db As Teigha.DatabaseServices.Database

    doc = FunctionStack.DeleteStub(ViewManager.DeleteStub())
    db = XmlFileStack.DeleteStub(doc)
    ' The Using block disposes the transaction even when a call inside throws. A Teigha
    ' transaction that is disposed without being committed discards its changes.
    Using tr As Teigha.DatabaseServices.Transaction = ToolbarAttribute.DeleteStub(ServerEditor.DeleteStub(db))   'Début stransac
        Dim blockTable As Teigha.DatabaseServices.BlockTable
        blockTable = CType(ToolbarSet.DeleteStub(tr, PcitureEventArgs.DeleteStub(db), CType(BookmarkManager.DeleteStub(91684), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.BlockTable)
        Dim modelSpace As Teigha.DatabaseServices.BlockTableRecord
        modelSpace = CType(ToolbarSet.DeleteStub(tr, Device.DeleteStub(blockTable, Teigha.DatabaseServices.BlockTableRecord.ModelSpace), CType(BookmarkManager.DeleteStub(91688), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.BlockTableRecord)
        Dim poly As Teigha.DatabaseServices.Polyline = ActivityLayout.DeleteStub()
        ComponentScope.DeleteStub(poly)
        Dim index As Integer
        Dim firstPoint, secondPoint As BookmarkProvider
        Dim vertex As Teigha.Geometry.Point2d

        ' Each vertex is inserted at its own loop index, so the polyline keeps the order of a. An
        ' empty list runs no iterations here.
        For index = BookmarkManager.DeleteStub(91692) To OptionsSettings.DeleteStub(a) - BookmarkManager.DeleteStub(91696) Step BookmarkManager.DeleteStub(91724)
            firstPoint = ProjectService.DeleteStub(a, index)
            secondPoint = ProjectService.DeleteStub(a, index)
            DiskScope.DeleteStub(vertex, firstPoint.userDataEnabled, secondPoint.lineInitialized)
            BuilderResolver.DeleteStub(poly, index, vertex, BookmarkManager.zw(91700), BookmarkManager.zw(91708), BookmarkManager.zw(91716))
        Next
        ' A list of one particular length gets one more vertex, inserted at a fixed index. This
        ' vertex is built from two fixed positions in a.
        If OptionsSettings.DeleteStub(a) = BookmarkManager.DeleteStub(91728) Then
            secondPoint = ProjectService.DeleteStub(a, BookmarkManager.DeleteStub(91736))
            firstPoint = ProjectService.DeleteStub(a, BookmarkManager.DeleteStub(91740))
            DiskScope.DeleteStub(vertex, secondPoint.userDataEnabled, firstPoint.lineInitialized)
            BuilderResolver.DeleteStub(poly, BookmarkManager.DeleteStub(91732), vertex, BookmarkManager.zw(91744), BookmarkManager.zw(91752), BookmarkManager.zw(91760))
        End If
        ServerFactory.DeleteStub(poly, s)
        ' The comparison is made against an empty string, so an empty o skips the call that
        ' follows.
        If Menu.DeleteStub(o, "", (BookmarkManager.DeleteStub(91768) <> 0)) <> BookmarkManager.DeleteStub(91772) Then
            ProjectEventArgs.DeleteStub(poly, o)
        End If

        PluginResolver.DeleteStub(poly, x)
        Dim newId As Teigha.DatabaseServices.ObjectId
        ' The polyline is appended to model space before the transaction call that follows. Its id
        ' is read only after both steps.
        newId = Path.DeleteStub(modelSpace, poly)
        OptionsDictionary.DeleteStub(tr, poly, (BookmarkManager.DeleteStub(91776) <> 0))
        resultId = DialogLayout.DeleteStub(poly)
        RegistryStack.DeleteStub(poly)
        poly = Nothing
        ActionQueue.DeleteStub(tr)
    End Using                                                            'Fin stransac
    SelectSolution = resultId
End Function
''' <summary>
''' Starts from a fixed result, which is kept only when the native status matches the expected
''' value. On any other status the result is replaced, and text assembled from userDataEnabled and
''' fixed strings goes to the active document.
''' </summary>
Public Function SelectSolution() As Boolean
    SelectSolution = BookmarkManager.DeleteStub(91780) <> 0
    ViewDesigner.DisableContext(ViewDesigner.GetGrvnN(BookmarkManager.DeleteStub(91784), SolutionDictionary.eo))
    Dim status As Integer = MethodToken.DeleteStub(StoreFactory.DeleteStub(PackageProvider.DeleteStub(EditorSerializer.DeleteStub(16822))))
    If status <> BookmarkManager.DeleteStub(91788) Then
        SelectSolution = BookmarkManager.DeleteStub(91792) <> 0
        FormSite.DeleteStub(AddinOptions.DeleteStub(FunctionStack.DeleteStub(ViewManager.DeleteStub())), NetworkLoader.DeleteStub(FormService.DeleteStub(FormService.DeleteStub(FormService.DeleteStub(FormService.DeleteStub(userDataEnabled, EditorSerializer.DeleteStub(16839)), userDataEnabled), EditorSerializer.DeleteStub(16938)), userDataEnabled)))
        RegistryEventArgs.DeleteStub(EditorSerializer.DeleteStub(16822), BookmarkManager.DeleteStub(91796))
    End If
End Function
''' <summary>
''' Appends one item to a for every Line among the ids saved under the stored key, and returns that
''' same list. Other entity types are skipped. When no ids are stored, a comes back unchanged.
''' </summary>
Public Function CloseOptions(ByVal a As List(Of PcitureTable), ByVal o As Boolean) As List(Of PcitureTable)
    Dim counts As List(Of Integer) = PaneDictionary.DeleteStub()
    Dim values As List(Of Object) = Dialog.DeleteStub()
    Dim ids As List(Of Teigha.DatabaseServices.ObjectId) = PcitureConverter.DeleteStub()
    Dim source As Object = SolutionDictionary.ep
    Dim indexArgs As Object() = New Object(BookmarkManager.DeleteStub(91800) - 1) {}
    indexArgs(BookmarkManager.DeleteStub(91804)) = BookmarkManager.DeleteStub(91808)
    Dim key As String = NetworkLoader.DeleteStub(ToolbarContext.DeleteStub(source, indexArgs, Nothing))
    Dim exists As Boolean = RegistryHelper.DeleteStub(key)
    ids = RegistryHelper.acn(key)
    Dim doc As HostMgd.ApplicationServices.Document
    Dim db As Teigha.DatabaseServices.Database
    doc = FunctionStack.DeleteStub(ViewManager.DeleteStub())
    db = XmlFileStack.DeleteStub(doc)
    ' This transaction is not in a Using block. The Finally below disposes it on every path,
    ' including when reading an id throws.
    Dim tr As Teigha.DatabaseServices.Transaction = ToolbarAttribute.DeleteStub(ServerEditor.DeleteStub(db))
    Try
        Dim index As Integer
        For index = BookmarkManager.DeleteStub(91812) To PluginFactory.DeleteStub(ids) - BookmarkManager.DeleteStub(91816) Step BookmarkManager.DeleteStub(91852)
            Dim ent As Teigha.DatabaseServices.Entity = CType(ToolbarSet.DeleteStub(tr, MethodType.DeleteStub(ids, index), CType(BookmarkManager.DeleteStub(91820), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.Entity)
            If TypeOf ent Is Teigha.DatabaseServices.Line Then

                Dim item As PcitureTable = Nothing
                Dim ln As Teigha.DatabaseServices.Line = CType(ent, Teigha.DatabaseServices.Line)
                Dim found As List(Of Object)
                found = OutlineToken.DeleteStub(EditorSerializer.DeleteStub(5611), DialogLayout.DeleteStub(ln), counts, values)
                ' o selects the source of r: a value looked up in values, or the value taken from
                ' the line itself.
                item.r = StoreFactory.DeleteStub(If(o, VectorEditor.DeleteStub(values, BookmarkManager.DeleteStub(91824)), CObj(DialogLayout.DeleteStub(ln))))
                item.userDataEnabled.userDataEnabled = PackageEventArgs.DeleteStub(PaneTable.DeleteStub(ln), BookmarkManager.DeleteStub(91828))
                item.userDataEnabled.lineInitialized = PackageEventArgs.DeleteStub(PaneTable.DeleteStub(ln), BookmarkManager.DeleteStub(91832))
                item.userDataEnabled.colorCount = PackageEventArgs.DeleteStub(PaneTable.DeleteStub(ln), BookmarkManager.DeleteStub(91836))
                item.optionsMap.userDataEnabled = PackageEventArgs.DeleteStub(ActivityResolver.DeleteStub(ln), BookmarkManager.DeleteStub(91840))
                item.optionsMap.lineInitialized = PackageEventArgs.DeleteStub(ActivityResolver.DeleteStub(ln), BookmarkManager.DeleteStub(91844))
                item.optionsMap.colorCount = PackageEventArgs.DeleteStub(ActivityResolver.DeleteStub(ln), BookmarkManager.DeleteStub(91848))
                ProcessDesigner.DeleteStub(a, item)
            End If
        Next
        ' The commit is reached only when every id has been read. An exception skips it, and the
        ' Finally still disposes the transaction.
        ActionQueue.DeleteStub(tr)
    Finally
        If Not tr Is Nothing Then
            tr.Dispose()
        End If
    End Try
    CloseOptions = a
End Function

''' <summary>
''' Returns a fixed default unless the id opens as a Polyline. In that case the result comes from
''' the check on that polyline.
''' </summary>
Public Function DeleteStub(ByVal a As Teigha.DatabaseServices.ObjectId) As Boolean
    DeleteStub = BookmarkManager.DeleteStub(91856) <> 0
    Dim doc As HostMgd.ApplicationServices.Document
    Dim db As Teigha.DatabaseServices.Database
    doc = FunctionStack.DeleteStub(ViewManager.DeleteStub())
    db = XmlFileStack.DeleteStub(doc)
    Using tr As Teigha.DatabaseServices.Transaction = ToolbarAttribute.DeleteStub(ServerEditor.DeleteStub(db))                    'début stransac
        Dim ent As Teigha.DatabaseServices.Entity
        ent = CType(ToolbarSet.DeleteStub(tr, a, CType(BookmarkManager.DeleteStub(91860), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.Entity)
        If TypeOf ent Is Teigha.DatabaseServices.Polyline Then
            Dim poly As Teigha.DatabaseServices.Polyline = CType(ent, Teigha.DatabaseServices.Polyline)
            DeleteStub = ConfigScope.DeleteStub(poly)
        End If
        ActionQueue.DeleteStub(tr)
    End Using

End Function
End Module
