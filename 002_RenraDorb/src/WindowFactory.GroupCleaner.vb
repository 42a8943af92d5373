' The group cleaner ClientHelper (Rumb_clean_param's dialog) calls on the group module. This part's copy of the
' group module has every group routine but this one, so it is written here: it looks the group up by name, erases
' its member entities when asked, then the group itself when asked, and answers whether the group was found
' (Nothing when the drawing cannot be changed).
Imports Teigha.DatabaseServices

Partial Module WindowFactory
    Public Function DeleteParameter(ByVal groupName As String, ByVal eraseGroup As Boolean, ByVal eraseMembers As Boolean) As Object
        Dim found As Boolean = False
        Try
            Dim db As Teigha.DatabaseServices.Database = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim groups As DBDictionary = CType(tr.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                If groups.Contains(groupName) Then
                    Dim grp As Teigha.DatabaseServices.Group = CType(tr.GetObject(groups.GetAt(groupName), OpenMode.ForWrite), Teigha.DatabaseServices.Group)
                    ' Member ids are read before anything is erased.
                    Dim memberIds As ObjectId() = grp.GetAllEntityIds()
                    If eraseMembers Then
                        For Each id As ObjectId In memberIds
                            tr.GetObject(id, OpenMode.ForWrite).Erase()
                        Next
                    End If
                    If eraseGroup Then
                        grp.Erase()
                    End If
                    found = True
                End If
                tr.Commit()
            End Using
        Catch ex As System.Exception
            Return Nothing
        End Try
        Return found
    End Function
End Module
