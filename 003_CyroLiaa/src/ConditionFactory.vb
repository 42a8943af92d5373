' Manages entity groups kept in the active drawing's group dictionary. It creates named and
' unnamed groups, toggles whether they can be selected, adds and removes members, and answers
' queries about names, members and counts. Each method gets the database from MdiActiveDocument,
' opens GroupDictionaryId in its own transaction and commits separately, so a method that calls
' another (the append overload calls the Boolean-returning creator first) sees that call's changes
' already committed. The write paths that start with OptionsInfo.EnableBookmark return without
' change when it is False. Several paths swallow exceptions, so a failure shows only as a False
' result or an unchanged drawing.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application


Public Module ConditionFactory


#Region "item"
    ''' <summary>
    ''' Add single item
    ''' </summary>
    ''' <param name="Name">name of item</param>
    ''' <returns>Status operation</returns>
    Public Function ReduceProject(ByVal Name As String) As Boolean
        Dim lock_status As Boolean = False
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        Dim bookmarkid As ObjectId = ObjectId.Null
        Using trans As Transaction = db.TransactionManager.StartTransaction
            If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then Return False
            Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)
            ' An existing name is left untouched and reported as False, so True means the name was
            ' absent when checked and has been added.
            If BookMark.Contains(Name) Then
                lock_status = False
            Else
                ' The second argument True makes the new group selectable; the overload taking a
                ' Boolean instead sets this flag from its caller.
                Dim grp As Group = New Group(Name, True)
                ControlDesigner.ReduceProject(BookMark)
                Try
                    Dim id As ObjectId = BookMark.SetAt(Name, grp)
                    trans.AddNewlyCreatedDBObject(grp, True)
                    lock_status = True
                Catch ex As System.Exception
                End Try
            End If
            BookMark.Dispose()
            BookMark = Nothing
            trans.Commit()
        End Using
        Return lock_status
    End Function

    ''' <summary>
    ''' Puts the given entities into one new unnamed group; a null or empty list does nothing. The
    ''' dictionary key comes from VectorDesigner.ReduceProject(223). A SetAt failure is swallowed,
    ''' and the member loop still runs on the group. Ids already in the group are skipped by the Has
    ''' test.
    ''' </summary>
    Public Sub ReduceProject(ByVal objectIds As List(Of ObjectId))
        If objectIds IsNot Nothing AndAlso objectIds.Count > 0 Then
            Dim lock_status As Boolean = False
            Dim current_list As New List(Of ObjectId)
            If objectIds IsNot Nothing Then
                current_list.AddRange(objectIds)
            End If

            Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim bookmarkid As ObjectId = ObjectId.Null
            Using trans As Transaction = db.TransactionManager.StartTransaction
                If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then Return
                Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)
                ' The parameterless constructor makes a group without a name, unlike the overloads
                ' that take a name.
                Dim grp As Group = New Group()
                ControlDesigner.ReduceProject(BookMark)
                Try
                    Dim id As ObjectId = BookMark.SetAt(VectorDesigner.ReduceProject(223), grp)
                    trans.AddNewlyCreatedDBObject(grp, True)
                Catch ex As System.Exception
                End Try
                ' Runs after the group is registered with the transaction and before any member is
                ' appended.
                ActivityService.ReduceProject(grp)
                For Each obj As ObjectId In objectIds
                    Dim ent As Entity = DirectCast(trans.GetObject(obj, OpenMode.ForWrite), Entity)
                    If Not grp.Has(ent) Then
                        grp.Append(obj)
                    End If
                Next
                lock_status = True
                BookMark.Dispose()
                BookMark = Nothing
                trans.Commit()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Removes the given entities from every group that ConnectionList.ReduceProject accepts, and
    ''' erases any accepted group left empty. A null list is treated as empty: no members are
    ''' removed, but the emptiness check still runs for each accepted group, so groups that were
    ''' already empty can be erased.
    ''' </summary>
    Public Sub OrderBookmark(ByVal objectIds As List(Of ObjectId))
        Dim lock_status As Boolean = False
        Dim current_list As New List(Of ObjectId)
        If objectIds IsNot Nothing Then
            current_list.AddRange(objectIds)
        End If

        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        Dim bookmarkid As ObjectId = ObjectId.Null
        Using trans As Transaction = db.TransactionManager.StartTransaction
            If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then Return
            ' The dictionary itself is only read; each group is opened for write separately,
            ' because members may be removed or the group erased.
            Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            For Each entry As DBDictionaryEntry In BookMark
                Dim grp As Group = DirectCast(trans.GetObject(entry.Value, OpenMode.ForWrite), Group)
                If ConnectionList.ReduceProject(grp) Then
                    For Each obj_id As ObjectId In current_list
                        ' Erased ids are skipped before GetObject, which fails on erased objects
                        ' unless asked to open them.
                        If obj_id.IsErased Then Continue For
                        Dim ent As Entity = DirectCast(trans.GetObject(obj_id, OpenMode.ForRead), Entity)
                        ' With And, both operands are evaluated, so EditorService.ReduceProject
                        ' runs for every listed entity whether or not it belongs to this group;
                        ' removal needs both to be True.
                        If grp.Has(ent) And EditorService.ReduceProject(ent) = True Then
                            grp.Remove(obj_id)
                        End If
                        ent.Dispose()
                        ent = Nothing
                    Next
                    ' Erasing needs both no members left and EditorService.ReduceProject approving
                    ' the group. For example, a group whose two members were both listed and
                    ' removed reaches Length 0 here.
                    If grp.GetAllEntityIds.Length = 0 And EditorService.ReduceProject(grp) = True Then
                        grp.Erase()
                    End If
                End If
            Next
            BookMark.Dispose()
            BookMark = Nothing
            trans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Sets the Selectable flag of the named group, creating the group with that flag when the name
    ''' is absent. Unlike the Boolean-returning creator, a creation failure is rethrown, so Using
    ''' disposes the transaction without Commit and the dictionary stays unchanged.
    ''' </summary>
    Public Sub ReduceProject(ByVal name As String, ByVal newname As Boolean)
        Dim lock_status As Boolean = False
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        Dim bookmarkid As ObjectId = ObjectId.Null
        Using trans As Transaction = db.TransactionManager.StartTransaction
            If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then Return
            Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)
            If BookMark.Contains(name) Then
                Dim grp As Group = DirectCast(trans.GetObject(CType(BookMark(name), ObjectId), OpenMode.ForWrite), Group)
                grp.Selectable = newname
                grp.Dispose()
                grp = Nothing
            Else
                Dim grp As Group = New Group(name, newname)
                Try
                    Dim id As ObjectId = BookMark.SetAt(name, grp)
                    trans.AddNewlyCreatedDBObject(grp, True)
                Catch ex As System.Exception
                    Throw
                End Try
                grp.Dispose()
                grp = Nothing
            End If
            BookMark.Dispose()
            BookMark = Nothing
            trans.Commit()
        End Using
    End Sub

#End Region

#Region "Multi item"
    ''' <summary>
    ''' Removes each listed entity from the groups whose keys match one of Builder.fp(0) to
    ''' Builder.fp(5), except the group called name, which is left as it is. Groups with other keys
    ''' are not touched, and EnableBookmark is not checked. An error on one dictionary entry is
    ''' caught inside the loop so later entries are still processed; an error outside it abandons
    ''' the call silently.
    ''' </summary>
    Public Sub ReduceProject(ByVal name As String, ByVal objectIds As List(Of ObjectId))
        Try
            Dim objectIds1 As New ObjectIdCollection
            Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Using trans As Transaction = db.TransactionManager.StartTransaction
                Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)
                For Each entry As DBDictionaryEntry In BookMark
                    Try
                        ' Or evaluates all six Builder.fp calls for each entry; a key equal to any
                        ' of them qualifies.
                        If entry.Key = Builder.fp(0) Or entry.Key = Builder.fp(1) Or entry.Key = Builder.fp(2) Or entry.Key = Builder.fp(3) Or entry.Key = Builder.fp(4) Or entry.Key = Builder.fp(5) Then
                            If entry.Key <> name Then
                                Dim book As Group = DirectCast(trans.GetObject(CType(BookMark(entry.Key), ObjectId), OpenMode.ForWrite), Group)
                                For Each obj_id As ObjectId In objectIds
                                    ' An id that cannot be opened throws here, ending work on this
                                    ' group through the inner Catch, so later ids in the list are
                                    ' not removed from it.
                                    Dim entity_a As Entity = DirectCast(trans.GetObject(obj_id, OpenMode.ForWrite), Entity)
                                    If book.Has(entity_a) Then
                                        ' Group.Remove takes an ObjectIdCollection, so the single
                                        ' id goes into a reused collection, which is cleared after
                                        ' each removal so it holds one id at a time.
                                        objectIds1.Add(obj_id)
                                        book.Remove(objectIds1)
                                        objectIds1.Clear()
                                    End If


                                Next
                            End If
                        End If
                    Catch ex As System.Exception
                    End Try

                Next
                trans.Commit()
            End Using
        Catch ex As System.Exception
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Adds the listed ids plus extraId to the group called name. It first creates the group
    ''' through the Boolean-returning overload, in a separate transaction that is already committed.
    ''' If EnableBookmark blocks that creation and the group does not exist, Contains is False and
    ''' nothing is added. All exceptions are swallowed.
    ''' </summary>
    Public Sub ReduceProject(ByVal name As String, Optional ByVal id As List(Of ObjectId) = Nothing, Optional ByVal extraId As ObjectId = Nothing)
        Try
            Dim objectIds As New List(Of ObjectId)
            If id IsNot Nothing Then
                objectIds.AddRange(id)
            End If
            ' An omitted extraId defaults to the null ObjectId, which both comparisons reject, so
            ' only a supplied id is added.
            If extraId <> ObjectId.Null And extraId <> Nothing Then
                objectIds.Add(extraId)
            End If
            Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim bFlag As Boolean = ReduceProject(name)
            Using trans As Transaction = db.TransactionManager.StartTransaction
                Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)
                If BookMark.Contains(name) Then
                    Dim book As Group = DirectCast(trans.GetObject(CType(BookMark(name), ObjectId), OpenMode.ForWrite), Group)
                    For Each obj_id As ObjectId In objectIds
                        ' Invalid or erased ids are skipped, and entities already in the group are
                        ' not appended again.
                        If Not obj_id.IsValid OrElse obj_id.IsErased Then Continue For
                        Dim entity_a As Entity = DirectCast(trans.GetObject(obj_id, OpenMode.ForRead), Entity)
                        If Not book.Has(entity_a) Then
                            book.Append(obj_id)
                        End If
                        entity_a.Dispose()
                        entity_a = Nothing
                    Next
                    book.Dispose()
                    book = Nothing

                End If
                BookMark.Dispose()
                BookMark = Nothing
                trans.Commit()
                trans.Dispose()
            End Using
        Catch ex As System.Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the member count of the named group, or 0 when no group has that name.
    ''' </summary>
    Public Function acu(ByVal name As String) As Long
        Dim c As Long = 0
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim cur_db As Database = doc.Database
        Using trans As Transaction = cur_db.TransactionManager.StartTransaction
            Dim db As DBDictionary = CType(trans.GetObject(cur_db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If db.Contains(name) Then
                Dim g As Group = CType(trans.GetObject(CType(db(name), ObjectId), OpenMode.ForRead), Group)
                Dim objectIds() As ObjectId = g.GetAllEntityIds
                c = objectIds.Count
            End If
            trans.Commit()
        End Using
        Return c
    End Function

    ''' <summary>
    ''' Lists the Name of every group, in the order the dictionary enumerates its entries.
    ''' </summary>
    Public Function ReduceProject() As List(Of String)
        Dim nameCollection As New List(Of String)
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction
            Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            For Each entry As DBDictionaryEntry In BookMark
                Dim grp As Group = DirectCast(trans.GetObject(entry.Value, OpenMode.ForRead), Group)
                nameCollection.Add(grp.Name)
            Next
            trans.Commit()
        End Using
        Return nameCollection
    End Function

    ''' <summary>
    ''' Returns the names of the groups that contain value. A null or empty _names searches every
    ''' group and reports grp.Name. Otherwise only the listed names are checked, in list order, and
    ''' the listed string is reported, so a name given twice appears twice and names absent from the
    ''' dictionary are skipped. Nothing is written, and neither transaction is committed.
    ''' </summary>
    Public Function ReduceProject(ByVal value As ObjectId, Optional ByVal _names As List(Of String) = Nothing) As List(Of String)

        Dim bAll As Boolean = False
        If _names Is Nothing Then
            bAll = True
        ElseIf _names.Count = 0 Then
            bAll = True
        End If

        Dim nameCollection As New List(Of String)
        Dim sameCollection As New List(Of String)
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        If bAll Then
            Using trans As Transaction = db.TransactionManager.StartTransaction
                Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                For Each entry As DBDictionaryEntry In BookMark
                    Dim grp As Group = DirectCast(trans.GetObject(entry.Value, OpenMode.ForRead), Group)
                    Dim dd As ObjectId() = grp.GetAllEntityIds
                    If dd.Contains(value) Then
                        nameCollection.Add(grp.Name)
                    End If
                Next
            End Using
        Else
            Using trans As Transaction = db.TransactionManager.StartTransaction
                For Each item_data As String In _names
                    Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                    If BookMark.Contains(item_data) Then
                        Dim grp As Group = DirectCast(trans.GetObject(CType(BookMark(item_data), ObjectId), OpenMode.ForRead), Group)
                        Dim dd As ObjectId() = grp.GetAllEntityIds
                        If dd.Contains(value) Then
                            nameCollection.Add(item_data)
                        End If
                    End If

                Next
            End Using
        End If

        Return nameCollection
    End Function

    ''' <summary>
    ''' Returns the member ids of the named group, or an empty list when the name is absent. The
    ''' found case returns from inside Using, so that transaction ends without Commit; only reads
    ''' were made.
    ''' </summary>
    Public Function acv(ByVal name As String) As List(Of ObjectId)
        Dim c As New List(Of ObjectId)
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim cur_db As Database = doc.Database
        Using trans As Transaction = cur_db.TransactionManager.StartTransaction
            Dim db As DBDictionary = CType(trans.GetObject(cur_db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If db.Contains(name) Then
                Dim g As Group = CType(trans.GetObject(CType(db(name), ObjectId), OpenMode.ForRead), Group)
                Dim objectIds() As ObjectId = g.GetAllEntityIds
                Return objectIds.ToList
            End If
            trans.Commit()
        End Using
        Return c
    End Function

    ''' <summary>
    ''' Returns the ObjectId stored under name without opening the group; an absent name yields the
    ''' default ObjectId, which equals ObjectId.Null.
    ''' </summary>
    Public Function acw(ByVal name As String) As ObjectId
        Dim id As New ObjectId
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction
            Dim BookMark As DBDictionary = DirectCast(trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If BookMark.Contains(name) Then
                Dim g As ObjectId = CType(BookMark(name), ObjectId)
                id = g
            End If

            trans.Commit()
        End Using
        Return id
    End Function

End Module
