' Manages drawing groups in the active document's database: it creates named or anonymous groups,
' moves entities into and out of them, toggles selectability and answers queries about names,
' members and counts. Every method fetches the active document's database, opens the group
' dictionary inside its own transaction, and commits before returning, so no state is shared
' between calls except the drawing itself. AddGroup, GroupEntities, RemoveFromGroups and
' SetGroupSelectable first call ImageResolver.ShowConfig(RegistryQueue.pathPosition) and leave the
' Using block uncommitted when it is False. MoveToGroup depends on AddGroup committing its own
' transaction first, so the group it then looks up already exists.
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices

Public Module WindowFactory

    ''' <summary>
    ''' Returns True whenever the group already exists or a new one was added. It returns False
    ''' when the ShowConfig check fails or the new name cannot be added, and then nothing is
    ''' written.
    ''' </summary>
    Public Function AddGroup(ByVal groupName As String) As Boolean
        Dim mQuaberiaResult As Boolean = False

        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = acadDoc.Database
        Dim acglMSRumbin As ObjectId = ObjectId.Null

        ' The check runs after the transaction starts, so a False result leaves through the Using
        ' block, which disposes the transaction without Commit.
        Using myTrans As Transaction = db.TransactionManager.StartTransaction()
            If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
                Return False
            End If
            ' The dictionary is opened for read and upgraded only in the branch that adds an
            ' entry, so an existing name causes no write open.
            Dim doLayDict As DBDictionary = CType(myTrans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If doLayDict.Contains(groupName) Then
                mQuaberiaResult = True
            Else
                ' Create new group if name does not exist
                Dim mGroup As Teigha.DatabaseServices.Group = New Teigha.DatabaseServices.Group(groupName, True)
                ' Add new group to group dictionary
                doLayDict.UpgradeOpen()
                Try
                    ' SetAt is where an invalid or clashing name raises a Teigha exception;
                    ' AddNewlyCreatedDBObject then registers the group with the transaction so
                    ' that Commit stores it.
                    Dim groupID As ObjectId = doLayDict.SetAt(groupName, mGroup)
                    myTrans.AddNewlyCreatedDBObject(mGroup, True)
                Catch ex As Teigha.Runtime.Exception
                    Return False
                End Try
                mQuaberiaResult = True
            End If

            doLayDict.Dispose()
            doLayDict = Nothing
            myTrans.Commit()
        End Using
        Return mQuaberiaResult
    End Function

    ''' <summary>
    ''' Puts every listed entity into one new anonymous group; a Nothing or empty list does nothing
    ''' and opens no transaction.
    ''' </summary>
    Public Sub GroupEntities(ByVal groupNames As List(Of ObjectId))
        If groupNames IsNot Nothing AndAlso groupNames.Count > 0 Then
            Dim createCommand As Boolean = False

            Dim cacheItemList As List(Of ObjectId) = New List(Of ObjectId)
            If groupNames IsNot Nothing Then cacheItemList.AddRange(groupNames)

            Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Teigha.DatabaseServices.Database = acadDoc.Database
            Dim acglMSRumbin As ObjectId = ObjectId.Null

            Using myTrans As Transaction = db.TransactionManager.StartTransaction()
                If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
                    Return
                End If

                Dim doLayDict As DBDictionary = CType(myTrans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                ' Create new group
                Dim mGroup As Teigha.DatabaseServices.Group = New Teigha.DatabaseServices.Group()
                ' Add new group to group dictionary
                doLayDict.UpgradeOpen()
                Try
                    ' The group is keyed under an unused "Group"-based key only to insert it
                    ' and is then marked anonymous. RemoveFromGroups looks only at anonymous
                    ' groups, so those are the groups it later empties and erases.
                    Dim tempKey As String = "Group"
                    ' Worked example: if "Group" and "Group1" are taken but "Group2" is not, the
                    ' loop stops at keySuffix 2 and the group is stored under "Group2".
                    Dim keySuffix As Integer = 0
                    While doLayDict.Contains(tempKey)
                        keySuffix += 1
                        tempKey = "Group" & keySuffix
                    End While
                    Dim groupID As ObjectId = doLayDict.SetAt(tempKey, mGroup)
                    myTrans.AddNewlyCreatedDBObject(mGroup, True)
                Catch ex As Teigha.Runtime.Exception
                End Try
                ' SetAnonymous comes after the group is added to the dictionary, so the temporary
                ' key is only needed for the insert.
                mGroup.SetAnonymous()

                ' Cycle through list of entities and add them to our new group
                For Each groupMember As ObjectId In groupNames
                    ' Each entity is opened for read only to test membership with Has, so an id
                    ' that appears twice in the list is appended once.
                    Dim member As Entity = CType(myTrans.GetObject(groupMember, OpenMode.ForRead), Entity)
                    If Not mGroup.Has(member) Then
                        mGroup.Append(groupMember)
                    End If
                Next

                createCommand = True
                doLayDict.Dispose()
                doLayDict = Nothing
                ' Commit stores the new group and its members together, so on any later failure
                ' the group is not left half filled.
                myTrans.Commit()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Removes the listed entities from every anonymous group and then erases each anonymous group
    ''' that is left with no members; named groups are not changed.
    ''' </summary>
    Public Sub RemoveFromGroups(ByVal groupNames As List(Of ObjectId))
        Dim mQuaberiaResult As Boolean = False
        Dim cacheItemList As List(Of ObjectId) = New List(Of ObjectId)

        ' Working from a copy means a Nothing argument becomes an empty list, so the loops below
        ' run with nothing to remove.
        If groupNames IsNot Nothing Then cacheItemList.AddRange(groupNames)

        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = acadDoc.Database
        Dim acglMSRumbin As ObjectId = ObjectId.Null

        Using myTrans As Transaction = db.TransactionManager.StartTransaction()
            If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
                Return
            End If
            Dim doLayDict As DBDictionary = CType(myTrans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            For Each skey As DBDictionaryEntry In doLayDict
                ' Each group is opened for write before its anonymous flag is tested, because the
                ' same open object is used for Remove and Erase.
                Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(skey.Value, OpenMode.ForWrite), Teigha.DatabaseServices.Group)
                If doGroup.IsAnonymous Then
                    For Each groupMember As ObjectId In cacheItemList
                        ' The third argument opens erased entities too, so an id whose entity was
                        ' erased still yields an object here instead of failing.
                        Dim member As Entity = CType(myTrans.GetObject(groupMember, OpenMode.ForRead, True), Entity)
                        ' Members that are already erased are skipped. And evaluates both sides,
                        ' so IsErased is read even when Has is False.
                        If doGroup.Has(member) And member.IsErased = False Then
                            doGroup.Remove(groupMember)
                        End If
                        member.Dispose()
                        member = Nothing
                    Next
                    ' Only erase group if it is empty
                    If doGroup.GetAllEntityIds().Length = 0 And doGroup.IsErased = False Then
                        doGroup.Erase()
                    End If
                End If
            Next
            doLayDict.Dispose()
            doLayDict = Nothing
            myTrans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Sets the Selectable flag of the named group, or creates the group with that flag when the
    ''' name is not in the dictionary yet.
    ''' </summary>
    Public Sub SetGroupSelectable(ByVal groupName As String, ByVal selectable As Boolean)
        Dim entSelected As Boolean = False
        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = acadDoc.Database
        Dim acglMSRumbin As ObjectId = ObjectId.Null

        Using myTrans As Transaction = db.TransactionManager.StartTransaction()
            If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
                Return
            End If
            ' Opened for write at once because either branch may change it, unlike AddGroup which
            ' upgrades only when it adds.
            Dim doLayDict As DBDictionary = CType(myTrans.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)
            If doLayDict.Contains(groupName) Then
                Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(doLayDict.GetAt(groupName), OpenMode.ForWrite), Teigha.DatabaseServices.Group)
                doGroup.Selectable = selectable
                doGroup.Dispose()
                doGroup = Nothing
            Else
                ' Add new group since it doesn't exist
                Dim newGroup As Teigha.DatabaseServices.Group = New Teigha.DatabaseServices.Group(groupName, selectable)
                Try
                    Dim groupID As ObjectId = doLayDict.SetAt(groupName, newGroup)
                    myTrans.AddNewlyCreatedDBObject(newGroup, True)
                Catch ex As Teigha.Runtime.Exception
                    newGroup.Dispose()
                    Return
                End Try
                ' After AddNewlyCreatedDBObject the transaction holds the group, and Commit still
                ' writes it after this Dispose.
                newGroup.Dispose()
                newGroup = Nothing
            End If
            doLayDict.Dispose()
            doLayDict = Nothing
            myTrans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Takes the listed entities out of each group whose key matches one of the six values
    ''' AddinManager.ep(0) to ep(5), except the group named groupName.
    ''' </summary>
    Public Sub RemoveFromReservedGroups(ByVal groupName As String, ByVal groupList As List(Of ObjectId))
        Dim acadDoc As Document
        Dim Db As Teigha.DatabaseServices.Database
        Dim mTrans As Transaction
        Try
            Dim removeIds As ObjectIdCollection = New ObjectIdCollection()
            acadDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Db = acadDoc.Database

            mTrans = Db.TransactionManager.StartTransaction()

            Using myTrans As Transaction = mTrans
                Dim doLayDict As DBDictionary = CType(myTrans.GetObject(Db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                For Each skey As DBDictionaryEntry In doLayDict
                    ' Each dictionary entry has its own Try, so a failure in one group does not
                    ' stop the others; the outer Try also swallows a failure to start or commit.
                    Try
                        ' Or does not short-circuit, so all six comparisons run for every entry;
                        ' an index missing from ep throws and is caught by the Try per entry,
                        ' which skips that entry.
                        If skey.Key = AddinManager.ep(0) Or skey.Key = AddinManager.ep(1) Or skey.Key = AddinManager.ep(2) Or skey.Key = AddinManager.ep(3) Or skey.Key = AddinManager.ep(4) Or skey.Key = AddinManager.ep(5) Then
                            If skey.Key <> groupName Then
                                Dim innerGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(doLayDict.GetAt(skey.Key), OpenMode.ForWrite), Teigha.DatabaseServices.Group)
                                ' Remove the entities from the other group
                                For Each groupMember As ObjectId In groupList
                                    Dim member As Entity = CType(myTrans.GetObject(groupMember, OpenMode.ForRead), Entity)
                                    If innerGroup.Has(member) Then
                                        ' removeIds is a one-element collection that is filled,
                                        ' passed to Remove and cleared for each member found, so
                                        ' it is always empty when the next member is tested.
                                        Dim il As Integer = removeIds.Add(groupMember)
                                        innerGroup.Remove(removeIds)
                                        removeIds.Clear()
                                    End If
                                Next
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next

                myTrans.Commit()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds entities to the named group, creating the group first through AddGroup; entities may
    ''' come from the list, from the single id, or from both.
    ''' </summary>
    Public Sub MoveToGroup(ByVal groupName As String,
                           Optional ByVal entitiesInList As List(Of ObjectId) = Nothing,
                           Optional ByVal entityToAdd As ObjectId = Nothing)
        Try
            ' List of entities to be moved
            Dim cacheItemList As List(Of ObjectId) = New List(Of ObjectId)
            If entitiesInList IsNot Nothing Then
                cacheItemList.AddRange(entitiesInList)
            End If

            ' The single id is appended after the list, so it is handled last, and it is added
            ' only when it is set.
            If entityToAdd <> ObjectId.Null And entityToAdd <> Nothing Then
                cacheItemList.Add(entityToAdd)
            End If

            Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Teigha.DatabaseServices.Database = acadDoc.Database
            ' AddGroup commits in its own transaction, so the new group is visible to the
            ' transaction opened next; if AddGroup returns False the Contains test below fails and
            ' nothing is added.
            Dim groupReady As Boolean = AddGroup(groupName)
            Using myTrans As Transaction = db.TransactionManager.StartTransaction()
                Dim doLayDict As DBDictionary = CType(myTrans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                If doLayDict.Contains(groupName) Then
                    Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(doLayDict.GetAt(groupName), OpenMode.ForWrite), Teigha.DatabaseServices.Group)

                    ' Cycle through list of entities and add them to the group
                    For Each groupMember As ObjectId In cacheItemList
                        ' Invalid or erased ids are skipped before GetObject, which would throw
                        ' for them and, through the outer Try, end the whole move without a
                        ' commit.
                        If Not groupMember.IsValid OrElse groupMember.IsErased Then Continue For
                        Dim member As Entity = CType(myTrans.GetObject(groupMember, OpenMode.ForRead), Entity)
                        ' The Has test keeps an entity from being appended twice, whether it was
                        ' in the group already or appears twice in the input.
                        If Not doGroup.Has(member) Then
                            doGroup.Append(groupMember)
                        End If
                        member.Dispose()
                        member = Nothing
                    Next
                    doGroup.Dispose()
                    doGroup = Nothing
                End If
                doLayDict.Dispose()
                doLayDict = Nothing
                myTrans.Commit()
                myTrans.Dispose()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of entities in the named group, or 0 when no such group exists.
    ''' </summary>
    Public Function GetGroupQuantity(ByVal groupName As String) As Long
        ' Get total number of entities in the group
        Dim layerQuantity As Long = 0
        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim Db As Teigha.DatabaseServices.Database = acadDoc.Database

        Using myTrans As Transaction = Db.TransactionManager.StartTransaction()
            Dim doLayDict As DBDictionary = CType(myTrans.GetObject(Db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            If doLayDict.Contains(groupName) Then
                Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(doLayDict.GetAt(groupName), OpenMode.ForRead), Teigha.DatabaseServices.Group)
                Dim groupMembers As ObjectId() = doGroup.GetAllEntityIds()

                ' GetAllEntityIds returns an array, so Count here is its length widened to Long.
                layerQuantity = groupMembers.Count()
            End If
            myTrans.Commit()
        End Using
        Return layerQuantity
    End Function

    ''' <summary>
    ''' Returns the Name of every group in the dictionary, anonymous ones included, in dictionary
    ''' order.
    ''' </summary>
    Public Function GetGroupNames() As List(Of String)
        Dim layerList As List(Of String) = New List(Of String)

        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim Db As Teigha.DatabaseServices.Database = acadDoc.Database

        Using myTrans As Transaction = Db.TransactionManager.StartTransaction()
            Dim doLayDict As DBDictionary = CType(myTrans.GetObject(Db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            For Each group As DBDictionaryEntry In doLayDict
                Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(group.Value, OpenMode.ForRead), Teigha.DatabaseServices.Group)
                layerList.Add(doGroup.Name)
            Next
            myTrans.Commit()
        End Using
        Return layerList
    End Function

    Public Function GetGroupsContaining(ByVal id As ObjectId, Optional ByVal layerList As List(Of String) = Nothing) As List(Of String)
        Dim searchAllGroups As Boolean = False
        ' A Nothing list and an empty list are treated alike, so both search the whole dictionary.
        If layerList Is Nothing Then
            searchAllGroups = True
        ElseIf layerList.Count = 0 Then
            searchAllGroups = True
        End If

        Dim newLayerList As List(Of String) = New List(Of String)
        Dim layerCopy As List(Of String) = New List(Of String)

        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim Db As Teigha.DatabaseServices.Database = acadDoc.Database

        If searchAllGroups Then
            ' Check every group for the entity
            Using myTrans As Transaction = Db.TransactionManager.StartTransaction()
                Dim doLayDict As DBDictionary = CType(myTrans.GetObject(Db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                For Each group As DBDictionaryEntry In doLayDict
                    Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(group.Value, OpenMode.ForRead), Teigha.DatabaseServices.Group)
                    Dim groupChecked As ObjectId() = doGroup.GetAllEntityIds()
                    ' Worked example: if id is a member of groups "A" and "C" only, the result is
                    ' {"A", "C"}, using each group's Name property.
                    If groupChecked.Contains(id) Then
                        newLayerList.Add(doGroup.Name)
                    End If
                Next
            End Using
        Else
            ' Check only the groups passed by the caller
            Using myTrans As Transaction = Db.TransactionManager.StartTransaction()
                For Each groupName As String In layerList
                    ' The dictionary is fetched again for each name inside the same transaction.
                    ' Names not in the dictionary are skipped, and the output keeps the caller's
                    ' order and any repeated names.
                    Dim doLayDict As DBDictionary = CType(myTrans.GetObject(Db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                    If doLayDict.Contains(groupName) Then
                        Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(doLayDict.GetAt(groupName), OpenMode.ForRead), Teigha.DatabaseServices.Group)
                        Dim groupChecked As ObjectId() = doGroup.GetAllEntityIds()
                        If groupChecked.Contains(id) Then
                            newLayerList.Add(groupName)
                        End If
                    End If
                Next
            End Using
        End If
        Return newLayerList
    End Function

    ''' <summary>
    ''' Returns the ids of the named group's members as a new list, or an empty list when the group
    ''' does not exist.
    ''' </summary>
    Public Function GetGroupMembers(ByVal groupName As String) As List(Of ObjectId)
        Dim memberList As List(Of ObjectId) = New List(Of ObjectId)
        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim Db As Teigha.DatabaseServices.Database = acadDoc.Database

        Using myTrans As Transaction = Db.TransactionManager.StartTransaction()
            Dim doLayDict As DBDictionary = CType(myTrans.GetObject(Db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If doLayDict.Contains(groupName) Then
                Dim doGroup As Teigha.DatabaseServices.Group = CType(myTrans.GetObject(doLayDict.GetAt(groupName), OpenMode.ForRead), Teigha.DatabaseServices.Group)
                Dim groupMembers As ObjectId() = doGroup.GetAllEntityIds()
                ' Returning from inside the Using block disposes the transaction before Commit
                ' runs; the transaction only read data.
                Return groupMembers.ToList()
            End If
            myTrans.Commit()
        End Using
        Return memberList
    End Function

    ''' <summary>
    ''' Returns the dictionary id of the named group; if the name is absent the result stays the
    ''' default ObjectId, which equals ObjectId.Null.
    ''' </summary>
    Public Function GetGroupId(ByVal groupName As String) As ObjectId
        Dim groupId As ObjectId = Nothing
        Dim acadDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim Db As Teigha.DatabaseServices.Database = acadDoc.Database

        Using myTrans As Transaction = Db.TransactionManager.StartTransaction()
            Dim doLayDict As DBDictionary = CType(myTrans.GetObject(Db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If doLayDict.Contains(groupName) Then
                groupId = doLayDict.GetAt(groupName)
            End If
            myTrans.Commit()
        End Using
        Return groupId
    End Function

End Module
