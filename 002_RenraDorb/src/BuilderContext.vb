' Reads and writes named sub-dictionaries and Xrecord entries in the database of the document
' returned by FileService. Each public routine follows the same sequence. It gets the document and
' its database, opens a transaction through AspectSet, fetches the top DBDictionary from
' BookmarkManager via TreeNodeResolver, and then looks up or creates the sub-dictionary named
' dictName. New dictionaries and records are built by WindowOptions or AssemblyQueue, handed to
' DiskQueue under a name, and then passed to DomainStack with the transaction. ResourceEventArgs
' is the last call inside each Try and CommandQueue runs in each Finally, so CommandQueue runs on
' every exit while ResourceEventArgs is skipped whenever an exception or early return leaves the
' block.
Imports Teigha.DatabaseServices


Module BuilderContext
    ''' <summary>
    ''' Returns the sub-dictionary stored under dictName, creating and registering an empty one
    ''' first when ReferenceTable reports that the name is absent, so callers always get a
    ''' dictionary unless an exception propagates.
    ''' </summary>
    Public Function NavigateReference(ByVal dictName As String) As DBDictionary
        Dim acadApp As HostMgd.ApplicationServices.Document = FileService.NavigateReference(MenuInfo.NavigateReference)
        Dim acCurDb As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(acadApp)
        Dim subDict As DBDictionary
        Dim entryId As ObjectId = EmulatorEditor.NavigateReference
        ' acT is a second reference to the same transaction; the Finally block tests it so
        ' CommandQueue is skipped when AspectSet yields Nothing.
        Dim acTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(acCurDb))

        ' Starts the transaction
        Dim acT As Transaction = acTrans
        Try
            Dim namedDict As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, BookmarkManager.NavigateReference(acCurDb), DirectorySet.NavigateReference(90520))
            If Not ReferenceTable.NavigateReference(namedDict, dictName) Then
                subDict = WindowOptions.NavigateReference()

                ' FunctionProvider is applied to the parent before DiskQueue attaches the new
                ' child to it, the same order every creation path in this module uses.
                FunctionProvider.NavigateReference(namedDict)

                Dim newId As ObjectId = DiskQueue.NavigateReference(namedDict, dictName, subDict)

                ' The new dictionary is passed to DomainStack with the transaction only after
                ' DiskQueue has given it an ObjectId under dictName.
                DomainStack.NavigateReference(acTrans, subDict, DirectorySet.NavigateReference(90524))

                entryId = RegistrySettings.NavigateReference(namedDict, dictName)

            Else
                ' The name already exists, so the stored ObjectId from RegistrySettings is opened
                ' through TreeNodeResolver instead of building a new object.
                subDict = TreeNodeResolver.NavigateReference(acTrans, RegistrySettings.NavigateReference(namedDict, dictName), DirectorySet.NavigateReference(90528))
                entryId = RegistrySettings.NavigateReference(namedDict, dictName)
            End If
            ResourceEventArgs.NavigateReference(acTrans)
        Finally
            If acT IsNot Nothing Then
                CommandQueue.NavigateReference(acT)
            End If
        End Try

        Return subDict
    End Function

    ''' <summary>
    ''' Looks up dictName and, only when it exists, opens that sub-dictionary and hands it to
    ''' WindowConverter; a missing name leads straight to ResourceEventArgs with no other change.
    ''' </summary>
    Public Sub acj(ByVal dictName As String)
        Dim acadApp As HostMgd.ApplicationServices.Document = FileService.NavigateReference(MenuInfo.NavigateReference)
        Dim acCurDb As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(acadApp)
        Dim entryId As ObjectId = EmulatorEditor.NavigateReference
        Dim acTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(acCurDb))
        Dim acT As Transaction = acTrans
        Try
            Dim namedDict As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, BookmarkManager.NavigateReference(acCurDb), DirectorySet.NavigateReference(90532))
            If Not ReferenceTable.NavigateReference(namedDict, dictName) Then

            Else
                Dim acLyrTbl As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, RegistrySettings.NavigateReference(namedDict, dictName), DirectorySet.NavigateReference(90536))

                WindowConverter.NavigateReference(acLyrTbl)

            End If
            ResourceEventArgs.NavigateReference(acTrans)
        Finally
            If acT IsNot Nothing Then
                CommandQueue.NavigateReference(acT)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the ObjectId under which dictName sits in the top dictionary, creating an empty
    ''' sub-dictionary first if needed.
    ''' </summary>
    Public Function ack(ByVal dictName As String) As ObjectId
        Dim acadApp As HostMgd.ApplicationServices.Document = FileService.NavigateReference(MenuInfo.NavigateReference)
        Dim acCurDb As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(acadApp)
        Dim entryId As ObjectId = EmulatorEditor.NavigateReference
        Dim acTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(acCurDb))
        Dim acT As Transaction = acTrans
        Try
            ' When ImageResolver.ShowConfig is False, Return Nothing yields the default ObjectId;
            ' Finally still passes the transaction to CommandQueue, but ResourceEventArgs is never
            ' reached.
            If ImageResolver.ShowConfig(RegistryQueue.pathPosition) = False Then
                Return Nothing
            End If
            Dim namedDict As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, BookmarkManager.NavigateReference(acCurDb), DirectorySet.NavigateReference(90540))

            If Not ReferenceTable.NavigateReference(namedDict, dictName) Then
                Dim subDict As DBDictionary = WindowOptions.NavigateReference()

                FunctionProvider.NavigateReference(namedDict)

                Dim newId As ObjectId = DiskQueue.NavigateReference(namedDict, dictName, subDict)

                DomainStack.NavigateReference(acTrans, subDict, DirectorySet.NavigateReference(90544))

                entryId = RegistrySettings.NavigateReference(namedDict, dictName)
            Else
                ' In this branch the existing sub-dictionary is opened, and entryId comes from the
                ' same RegistrySettings lookup as in the creation branch.
                Dim acLyrTbl As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, RegistrySettings.NavigateReference(namedDict, dictName), DirectorySet.NavigateReference(90548))


                entryId = RegistrySettings.NavigateReference(namedDict, dictName)

            End If
            ResourceEventArgs.NavigateReference(acTrans)
        Finally
            If acT IsNot Nothing Then
                CommandQueue.NavigateReference(acT)
            End If
        End Try

        Return entryId
    End Function

    ''' <summary>
    ''' Reads the Xrecord entryName inside sub-dictionary dictName and returns its contents as a
    ''' ResultBuffer, or Nothing when the dictionary, entry or record is missing.
    ''' </summary>
    Public Function NavigateReference(ByVal dictName As String, ByVal entryName As String) As ResultBuffer
        Dim acadApp As HostMgd.ApplicationServices.Document = FileService.NavigateReference(MenuInfo.NavigateReference)
        Dim acCurDb As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(acadApp)
        Dim result As ResultBuffer
        Dim acTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(acCurDb))
        Dim acT As Transaction = acTrans
        Try
            Dim namedDict As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, BookmarkManager.NavigateReference(acCurDb), DirectorySet.NavigateReference(90552))
            If Not ReferenceTable.NavigateReference(namedDict, dictName) Then
                result = Nothing
            Else
                Dim subDict As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, RegistrySettings.NavigateReference(namedDict, dictName), DirectorySet.NavigateReference(90556))
                ' The entry test is turned into 1 when present and 0 when absent, then compared
                ' with the DirectorySet value; VB's Or evaluates both sides, so the entry lookup
                ' runs even when BookmarkList is already True.
                If BookmarkList.NavigateReference(subDict, Nothing) Or (If(ReferenceTable.NavigateReference(subDict, entryName), 1, 0) = DirectorySet.NavigateReference(90560)) Then
                    result = Nothing
                Else

                    ' Access XRecord
                    Dim record As Xrecord = TreeNodeResolver.NavigateReference(acTrans, RegistrySettings.NavigateReference(subDict, entryName), DirectorySet.NavigateReference(90564))

                    ' A record that BookmarkList flags against Nothing gives a Nothing result
                    ' instead of reaching ConnectionEditor.
                    If BookmarkList.NavigateReference(record, Nothing) Then
                        result = Nothing
                    Else
                        ' A failure while reading the record is handled here and not rethrown: the
                        ' exception goes to ResourceLoader, the result falls back to
                        ' BuilderHelper's value, and RegistryLoader is called, so
                        ' ResourceEventArgs still runs afterwards.
                        Try
                            result = ConnectionEditor.NavigateReference(record)
                        Catch Excepcion As System.Exception
                            ResourceLoader.NavigateReference(Excepcion)
                            result = BuilderHelper.NavigateReference
                            RegistryLoader.NavigateReference()
                        End Try
                    End If

                End If
            End If
            ResourceEventArgs.NavigateReference(acTrans)
        Finally
            If acT IsNot Nothing Then
                CommandQueue.NavigateReference(acT)
            End If
        End Try

        ' Return the array object
        Return result
    End Function

    ''' <summary>
    ''' Stores values as an Xrecord named entryName inside sub-dictionary dictName, creating the
    ''' sub-dictionary first when it does not yet exist.
    ''' </summary>
    Public Sub NavigateReference(ByVal dictName As String, ByVal entryName As String, ByVal values As ResultBuffer)
        Dim acadApp As HostMgd.ApplicationServices.Document = FileService.NavigateReference(MenuInfo.NavigateReference)
        Dim acCurDb As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(acadApp)
        Dim acTrans As Transaction = AspectSet.NavigateReference(Component.NavigateReference(acCurDb))
        ' Starts the transaction
        Dim acT As Transaction = acTrans
        Try
            Dim acNOD As DBDictionary = TreeNodeResolver.NavigateReference(acTrans, BookmarkManager.NavigateReference(acCurDb), DirectorySet.NavigateReference(90568))

            Dim acRec As Xrecord
            Dim subDict As DBDictionary
            If ReferenceTable.NavigateReference(acNOD, dictName) Then
                subDict = TreeNodeResolver.NavigateReference(acTrans, RegistrySettings.NavigateReference(acNOD, dictName), DirectorySet.NavigateReference(90572))
            Else
                subDict = WindowOptions.NavigateReference()

                FunctionProvider.NavigateReference(acNOD)

                Dim dictId As ObjectId = DiskQueue.NavigateReference(acNOD, dictName, subDict)

                DomainStack.NavigateReference(acTrans, subDict, DirectorySet.NavigateReference(90576))
            End If


            ' A new record is made from AssemblyQueue on every call, whether or not entryName
            ' already exists in subDict.
            acRec = AssemblyQueue.NavigateReference()

            ' Contains the pairs to store
            PageStream.NavigateReference(acRec, values)

            ' The filled record is attached to subDict under entryName before DomainStack
            ' registers it with the transaction, matching the order used for new dictionaries
            ' above.
            Dim recordId As ObjectId = DiskQueue.NavigateReference(subDict, entryName, acRec)

            DomainStack.NavigateReference(acTrans, acRec, DirectorySet.NavigateReference(90580))

            ResourceEventArgs.NavigateReference(acTrans)
        Finally
            If acT IsNot Nothing Then
                CommandQueue.NavigateReference(acT)
            End If
        End Try
    End Sub

End Module
