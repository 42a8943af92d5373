' ImageAttribute's erasing of groups and objects, after FuncForGroup.CleanAllGroup and RemoveObjects in part 004.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports autocad = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module ImageAttribute

    ''' <summary>
    ''' Clears the group named name: eraseElements erases its members, eraseGroup erases the group
    ''' itself (NodeCollection passes True first for its "Element" boxes). Gives True when the group
    ''' was found, False when it was not, Nothing on failure.
    ''' </summary>
    Public Function ReduceProject(ByVal name As String, ByVal eraseElements As Boolean, ByVal eraseGroup As Boolean) As Object
        Try
            Dim result As Boolean = False
            Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

            Using trAction As Transaction = db.TransactionManager.StartTransaction
                Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                If groupdict.Contains(name) Then
                    Dim group As Group = CType(trAction.GetObject(CType(groupdict(name), ObjectId), OpenMode.ForWrite), Group)
                    Dim ids() As ObjectId = group.GetAllEntityIds()
                    If eraseElements Then
                        For Each id As ObjectId In ids
                            Dim ent As Entity = CType(trAction.GetObject(id, OpenMode.ForWrite), Entity)
                            ent.Erase()
                        Next
                    End If
                    If eraseGroup Then
                        group.Erase()
                    End If
                    result = True
                End If
                trAction.Commit()
            End Using
            Return result
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Erases the entities of ids and the entity id (Form erases the outline it drew last, passing
    ''' Nothing for ids). Ids that are null or already erased are skipped.
    ''' </summary>
    Public Function ReduceProject(ByVal ids As List(Of ObjectId), ByVal id As ObjectId) As Object
        Try
            Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

            Using trAction As Transaction = db.TransactionManager.StartTransaction
                If ids Is Nothing Then
                    ids = New List(Of ObjectId)
                End If
                If Not (id = Nothing) Then
                    ids.Add(id)
                End If

                For Each item As ObjectId In ids
                    If item = Nothing Then Continue For
                    Dim ent As Entity = CType(trAction.GetObject(item, OpenMode.ForWrite, True), Entity)
                    If ent IsNot Nothing AndAlso Not ent.IsErased Then
                        ent.Erase()
                    End If
                Next
                trAction.Commit()
            End Using
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

End Module
