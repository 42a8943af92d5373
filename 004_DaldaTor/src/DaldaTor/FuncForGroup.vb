' Creates, edits and queries groups in the active drawing's group dictionary. It adds and removes
' member entities, sets selectability, erases groups or their members, and reads names, ids,
' members and counts. Each routine takes the database of MdiActiveDocument and opens the group
' dictionary in its own transaction, so routines share nothing but the drawing itself. IsGroup,
' CreateAnonymousGroup, CleanAnonymousGroup and GroupSelectable check ConfigStream.OrderFunction
' first, and leave the drawing untouched when it returns False. AddObjsToGrp relies on IsGroup
' committing a missing group before AddObjsToGrp opens its own transaction to append members.
Imports Teigha.DatabaseServices
Imports acaApp = HostMgd.ApplicationServices.Application
Imports CyroLia.c

Namespace DaldaTor
Public Module FuncForGroup

    ''' <summary>
    ''' Despite the name, this also creates a selectable group under grpName when none exists. It
    ''' gives False when SetAt raises, and True on every other path.
    ''' </summary>
    Public Function IsGroup(ByVal grpName As String) As Boolean
        Dim ret As Boolean = False
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim group As Group
        Dim groupId As ObjectId = ObjectId.Null
        Using trans = db.TransactionManager.StartTransaction()
            ' When this check fails the function returns True at once, without looking up or
            ' creating the group.
            If ConfigStream.OrderFunction(ConditionSite.userData) = False Then
                Return True
            End If
            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
            If groupDict.Contains(grpName) Then
                ret = True
            Else
                ' The second constructor argument makes the new group selectable.
                group = New Group(grpName, True)
                ' The dictionary was opened ForRead for the Contains lookup, so it must be
                ' upgraded before SetAt can insert into it.
                groupDict.UpgradeOpen()
                Try
                    groupId = groupDict.SetAt(grpName, group)
                    ' Registering the new group with the transaction lets Commit persist it;
                    ' without this the group would not be tracked by the transaction.
                    trans.AddNewlyCreatedDBObject(group, True)
                Catch ex As Teigha.Runtime.Exception
                    Return False
                End Try
                ret = True
            End If
            groupDict.Dispose()
            groupDict = Nothing
            trans.Commit()
        End Using
        Return ret
    End Function

    ''' <summary>
    ''' Builds an anonymous group from ids. A Nothing or empty list skips all work, so no empty
    ''' group is ever added.
    ''' </summary>
    Public Sub CreateAnonymousGroup(ByVal ids As List(Of ObjectId))
        Dim newGroupCreated As Boolean
        Dim groupId As ObjectId
        If ids IsNot Nothing AndAlso ids.Count > 0 Then
            newGroupCreated = False
            Dim objectIds As List(Of ObjectId)

            objectIds = New List(Of ObjectId)
            If Not (ids Is Nothing) Then
                objectIds.AddRange(ids)
            End If
            Dim doc = acaApp.DocumentManager.MdiActiveDocument
            Dim db = doc.Database
            Dim group As Group
            groupId = ObjectId.Null
            Using trans = db.TransactionManager.StartTransaction
                If ConfigStream.OrderFunction(ConditionSite.userData) = False Then
                    Exit Sub
                End If
                Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)

                group = New Group
                Dim objectId As ObjectId
                Dim ent As Entity
                groupDict.UpgradeOpen()
                Try
                    ' The group is stored under the key from BatchBuildCommand(5882); any Teigha
                    ' exception here is swallowed and execution continues.
                    groupId = groupDict.SetAt(SolutionStream.BatchBuildCommand(5882), group)
                    trans.AddNewlyCreatedDBObject(group, True)
                Catch ex As Teigha.Runtime.Exception
                End Try
                ' The group is marked anonymous only after it has been placed in the dictionary.
                group.SetAnonymous()
                For Each objectId In ids
                    ' Each member is opened ForWrite so group.Has can test the entity object
                    ' itself.
                    ent = CType(trans.GetObject(objectId, OpenMode.ForWrite), Entity)
                    ' Ids repeated in the input are appended once, because later copies already
                    ' pass the Has test.
                    If Not group.Has(ent) Then
                        group.Append(objectId)
                    End If
                Next
                newGroupCreated = True
                groupDict.Dispose()
                groupDict = Nothing
                trans.Commit()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Removes the given entities from every anonymous group and erases any anonymous group left
    ''' with no members. With Nothing or an empty list, no members are removed, but empty anonymous
    ''' groups are still erased.
    ''' </summary>
    Public Sub CleanAnonymousGroup(ByVal ids As List(Of ObjectId))
        Dim ret As Boolean = False
        Dim objectIds As List(Of ObjectId)
        Dim groupId As ObjectId
        objectIds = New List(Of ObjectId)
        If Not (ids Is Nothing) Then
            objectIds.AddRange(ids)
        End If
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim group As Group
        groupId = ObjectId.Null
        Dim ent As Entity

        Using trans = db.TransactionManager.StartTransaction
            If ConfigStream.OrderFunction(ConditionSite.userData) = False Then
                Exit Sub
            End If
            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)

            For Each dentry As DBDictionaryEntry In groupDict
                ' Every dictionary entry is opened ForWrite, including named groups that the
                ' IsAnonymous test then skips.
                group = CType(trans.GetObject(dentry.Value, OpenMode.ForWrite), Group)
                If group.IsAnonymous Then
                    For Each objectid As ObjectId In objectIds
                        ' The third argument lets already-erased entities be opened, so erased ids
                        ' do not throw here.
                        ent = CType(trans.GetObject(objectid, OpenMode.ForWrite, True), Entity)
                        ' Erased entities stay in the group. Because And does not short-circuit,
                        ' both Has and IsErased are always evaluated.
                        If group.Has(ent) And Not ent.IsErased Then
                            group.Remove(objectid)
                        End If
                        ent.Dispose()
                        ent = Nothing
                    Next
                    ' For example, a two-member anonymous group whose two members are both passed
                    ' in ends with zero ids and is erased.
                    If group.GetAllEntityIds.Length = 0 And Not group.IsErased Then
                        group.Erase()
                    End If
                End If
            Next

            groupDict.Dispose()
            groupDict = Nothing
            trans.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Sets the Selectable flag of the named group, or creates the group with that flag when the
    ''' name is absent.
    ''' </summary>
    Public Sub GroupSelectable(ByVal grpName As String, ByVal selectable As Boolean)
        Dim ret As Boolean = False
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim group As Group
        Dim groupId As ObjectId = ObjectId.Null
        Using trans = db.TransactionManager.StartTransaction()
            If ConfigStream.OrderFunction(ConditionSite.userData) = False Then
                Exit Sub
            End If
            ' The dictionary is opened ForWrite up front, so unlike IsGroup no UpgradeOpen is
            ' needed before SetAt.
            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForWrite)
            If groupDict.Contains(grpName) Then
                group = trans.GetObject(CType(groupDict(grpName), ObjectId), OpenMode.ForWrite)
                group.Selectable = selectable
                group.Dispose()
                group = Nothing
            Else
                Dim lgroup = New Group(grpName, selectable)
                Try
                    ' A Teigha exception from SetAt is swallowed, and the transaction is still
                    ' committed.
                    groupId = groupDict.SetAt(grpName, lgroup)
                    trans.AddNewlyCreatedDBObject(lgroup, True)
                Catch ex As Teigha.Runtime.Exception
                End Try
                lgroup.Dispose()
                lgroup = Nothing
            End If
            groupDict.Dispose()
            groupDict = Nothing
            trans.Commit()
        End Using
    End Sub

    'Clean all group
    Public Function CleanAllGroup(ByVal grpName As String, ByVal EraseGroup As Boolean, ByVal EraseElement As Boolean)
        ' Any runtime error jumps to L0, where the function ends without an explicit Return and so
        ' yields the default value of its Object return type.
        On Error GoTo L0
        Dim ret As Boolean = False
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim group As Group
        Dim groupId As ObjectId = ObjectId.Null
        Using trans = db.TransactionManager.StartTransaction()
            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
            If groupDict.Contains(grpName) Then
                group = trans.GetObject(CType(groupDict(grpName), ObjectId), OpenMode.ForWrite)
                ' Member ids are read before anything is erased, so the list stays complete even
                ' when the group is erased afterwards.
                Dim objids() As ObjectId = group.GetAllEntityIds
                If EraseElement Then
                    For Each id As ObjectId In objids
                        Dim ent As Entity = trans.GetObject(id, OpenMode.ForWrite)
                        ent.Erase()
                    Next
                End If
                If EraseGroup Then
                    group.Erase()
                End If
                ' True means only that the group was found, whichever erase flags were passed; a
                ' missing name returns False.
                ret = True
            End If
            trans.Commit()
        End Using
        Return ret
L0:
    End Function

    'Fully delete an object
    Public Function RemoveObjects(Optional ByVal list As List(Of ObjectId) = Nothing, Optional ByVal obj As ObjectId = Nothing)
        ' On any error control jumps to L0 and the function returns its default value.
        On Error GoTo L0
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database

        Using trans = db.TransactionManager.StartTransaction()
            If list Is Nothing Then
                list = New List(Of ObjectId)
            End If
            ' When the caller passes a list, obj is appended to that same list object, so the
            ' caller sees the extra id.
            If Not (obj = Nothing) Then
                list.Add(obj)
            End If

            For Each id As ObjectId In list
                ' Null ids are skipped. Erased entities may still be opened, and the IsErased test
                ' stops them being erased a second time.
                If id = Nothing Then Continue For
                Dim ent As Entity = trans.GetObject(id, OpenMode.ForWrite, True)
                If Not (ent Is Nothing) Then
                    If Not ent.IsErased Then
                        ent.Erase()
                    End If
                End If
            Next
            trans.Commit()
        End Using
L0:
    End Function

    'Remove objects from a group
    Public Sub RemoveObjsFromGrp(ByVal bgroupName As String, ByVal objects As List(Of ObjectId))
        Try
            Dim ids As ObjectIdCollection = New ObjectIdCollection()
            Dim doc = acaApp.DocumentManager.MdiActiveDocument
            Dim db = doc.Database

            Using trans = db.TransactionManager.StartTransaction()
                Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
                For Each dentry As DBDictionaryEntry In groupDict
                    ' Errors for one dictionary entry are swallowed, so the loop moves on to the
                    ' next group.
                    Try
                        If (dentry.Key = NetworkToken.wCmd(25)) Or (dentry.Key = NetworkToken.wCmd(57)) Or (dentry.Key = NetworkToken.wCmd(58)) _
                    Or (dentry.Key = NetworkToken.wCmd(52)) Or (dentry.Key = NetworkToken.wCmd(71)) _
                    Or (dentry.Key = NetworkToken.wCmd(77)) Then

                            If Not (dentry.Key = bgroupName) Then
                                Dim group As Group = trans.GetObject(CType(groupDict(dentry.Key), ObjectId), OpenMode.ForWrite)
                                For Each i In objects
                                    Dim ent As Entity = trans.GetObject(i, OpenMode.ForWrite)
                                    If (group.Has(ent) = True) Then

                                        ' Each match is removed through a one-element
                                        ' ObjectIdCollection. The collection is cleared straight
                                        ' after, so the next match does not carry earlier ids.
                                        Dim n As Integer = ids.Add(i)
                                        group.Remove(ids)
                                        ids.Clear()
                                    End If
                                Next
                            End If
                        End If
                    Catch
                    End Try
                Next
                trans.Commit()
            End Using
        Catch
        End Try
    End Sub

    'Add objects to a group
    Public Sub AddObjsToGrp(ByVal bgroupName As String, Optional ByVal objects As List(Of ObjectId) = Nothing, Optional ByVal id As ObjectId = Nothing)
        Try
            Dim ents As List(Of ObjectId) = New List(Of ObjectId)
            If (objects IsNot Nothing) Then
                ents.AddRange(objects)
            End If
            If Not (id = ObjectId.Null) Then
                If Not (id = Nothing) Then
                    ents.Add(id)
                End If

            End If
            Dim doc = acaApp.DocumentManager.MdiActiveDocument
            Dim db = doc.Database
            ' Runs in its own transaction and commits the group if absent, so the Contains test
            ' below normally succeeds.
            IsGroup(bgroupName)
            Using trans = db.TransactionManager.StartTransaction()
                Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
                If groupDict.Contains(bgroupName) Then
                    Dim group As Group = trans.GetObject(CType(groupDict(bgroupName), ObjectId), OpenMode.ForWrite)
                    For Each e In ents
                        ' Invalid or erased ids are skipped before being opened.
                        If Not e.IsValid OrElse e.IsErased Then Continue For
                        Dim ent As Entity = trans.GetObject(e, OpenMode.ForWrite)
                        ' Ids already in the group, or repeated in the input, are appended only
                        ' once.
                        If group.Has(ent) = False Then
                            group.Append(e)
                        End If
                        ent.Dispose()
                        ent = Nothing
                    Next
                    group.Dispose()
                    group = Nothing

                End If
                groupDict.Dispose()
                groupDict = Nothing
                trans.Commit()
                ' The Using block disposes the transaction again on exit.
                trans.Dispose()
            End Using
        Catch
        End Try
    End Sub

    'Get number of objects in a group
    Public Function GroupCount(ByVal grpName As String) As Long
        Dim ret As Long = 0
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim group As Group

        Using trans = db.TransactionManager.StartTransaction()
            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
            If groupDict.Contains(grpName) Then
                group = trans.GetObject(CType(groupDict(grpName), ObjectId), OpenMode.ForRead)
                Dim objids() As ObjectId = group.GetAllEntityIds
                ret = objids.Count
            End If
            trans.Commit()
        End Using
        Return ret
    End Function


    ''' <summary>
    ''' Lists the Name of every group in the dictionary, in dictionary enumeration order.
    ''' </summary>
    Public Function GetGroupNames() As List(Of String)
        Dim temp As List(Of String) = New List(Of String)
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim trans = db.TransactionManager.StartTransaction()
        Using (trans)

            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
            For Each dentry As DBDictionaryEntry In groupDict
                Dim group As Group = trans.GetObject(dentry.Value, OpenMode.ForRead)
                temp.Add(group.Name)
            Next

            trans.Commit()
        End Using
        Return temp
    End Function

    'Get group name from group id
    Public Function GetGroupNameFromId(ByVal obj As ObjectId, Optional ByVal listgrp As List(Of String) = Nothing) As List(Of String)
        'if object id group is nothing then check all group else check object in group name list
        Dim grp = False
        ' A Nothing or empty listgrp selects a scan of every group. Otherwise only the names given
        ' are checked.
        If listgrp Is Nothing Then grp = True Else If listgrp.Count = 0 Then grp = True

        Dim nlistgrp As List(Of String) = New List(Of String)
        Dim listgrpo = New List(Of String)
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database

        If grp = True Then
            ' Neither branch commits its transaction, since both only read.
            Using trans = db.TransactionManager.StartTransaction()
                Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
                For Each dentry As DBDictionaryEntry In groupDict
                    Dim group As Group = trans.GetObject(dentry.Value, OpenMode.ForRead)
                    Dim objectids() As ObjectId = group.GetAllEntityIds
                    ' Each group containing obj adds its Name, so an entity in three groups yields
                    ' three names.
                    If objectids.Contains(obj) = True Then listgrpo.Add(group.Name)
                Next
            End Using
        Else
            Using trans2 = db.TransactionManager.StartTransaction()
                For Each p In listgrp
                    Dim groupDict As DBDictionary = trans2.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
                    ' Names in listgrp that are not in the dictionary are skipped. A name given
                    ' twice can appear twice in the result.
                    If groupDict.Contains(p) Then
                        Dim group As Group = trans2.GetObject(CType(groupDict(p), ObjectId), OpenMode.ForRead)
                        Dim objectids() As ObjectId = group.GetAllEntityIds
                        If objectids.Contains(obj) = True Then listgrpo.Add(p)
                    End If
                Next
            End Using
        End If
        Return listgrpo
    End Function

    'Get Group element from group name
    Public Function GetGroupSSet(ByVal grpName As String) As List(Of ObjectId)
        Dim ret As List(Of ObjectId) = New List(Of ObjectId)
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Using trans = db.TransactionManager.StartTransaction()
            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
            If groupDict.Contains(grpName) Then

                Dim group As Group = trans.GetObject(CType(groupDict(grpName), ObjectId), OpenMode.ForRead)
                Dim objids() As ObjectId = group.GetAllEntityIds
                ' This returns from inside the Using block, so on this path the transaction is
                ' disposed without Commit.
                Return objids.ToList
            End If
            trans.Commit()
        End Using
        Return ret
    End Function

    'Get Id of Group from group name
    Public Function GetGroupId(ByVal grpName As String) As ObjectId
        Dim ret As ObjectId = ObjectId.Null
        Dim doc = acaApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Using trans = db.TransactionManager.StartTransaction()
            Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
            If groupDict.Contains(grpName) Then
                Dim group As ObjectId = CType(groupDict(grpName), ObjectId)
                ret = group
            End If
            trans.Commit()
        End Using
        Return ret
    End Function
End Module
End Namespace
