' Keeps keyed data in the active drawing's named objects dictionary, where each key names a
' sub-dictionary that holds Xrecords under a second key. The BatchBuildCommand overloads get or
' create that sub-dictionary, read an Xrecord's ResultBuffer, or write a new Xrecord. OnValue does
' the same get-or-create only when OrderFunction accepts ConditionSite.userData, and
' EraseDictionary removes a sub-dictionary. Each routine opens and commits its own transaction on
' whichever document is active at call time.
Imports HostMgd
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha
Imports Teigha.DatabaseServices
Imports Teigha.Runtime

Imports Teigha.Geometry
Imports Teigha.Colors

Namespace CyroLia.c
Module DomainLayout

    ''' <summary>
    ''' Returns the ObjectId of the sub-dictionary stored under userData, first creating an empty
    ''' one if the key is absent.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As String) As ObjectId

        Dim userDataid As ObjectId
        Dim ucs As DBDictionary
        Dim db As Database
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ent As DBDictionary

        userDataid = ObjectId.Null

        Using tr As Transaction = db.TransactionManager.StartTransaction()
            ent = CType(tr.GetObject(db.NamedObjectsDictionaryId, _
             OpenMode.ForRead), DBDictionary)

            If Not ent.Contains(userData) Then
                ucs = New DBDictionary()
                ' The root dictionary was opened for read, so it must be upgraded to write before
                ' SetAt can add the entry.
                ent.UpgradeOpen()
                userDataid = ent.SetAt(userData, ucs)
                ' Registers the new dictionary with the transaction so that it is saved when the
                ' transaction commits.
                tr.AddNewlyCreatedDBObject(ucs, True)

                userDataid = ent.GetAt(userData)
            Else
                ucs = CType(tr.GetObject(ent.GetAt(userData), OpenMode.ForRead), DBDictionary)
                userDataid = ent.GetAt(userData)

            End If

                tr.Commit()
        End Using

        Return userDataid

    End Function

    ''' <summary>
    ''' Erases the sub-dictionary stored under userData; when the key is absent, the transaction
    ''' commits with no change.
    ''' </summary>
    Public Sub EraseDictionary(ByVal userData As String)

        Dim userDataid As ObjectId
        Dim ucs As DBDictionary
        Dim db As Database
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ent As DBDictionary

        userDataid = ObjectId.Null

        Using tr As Transaction = db.TransactionManager.StartTransaction()
            ent = CType(tr.GetObject(db.NamedObjectsDictionaryId, _
             OpenMode.ForRead), DBDictionary)

            If Not ent.Contains(userData) Then
            Else
                ' Opened for write because Erase needs write access to the object.
                ucs = CType(tr.GetObject(ent.GetAt(userData), OpenMode.ForWrite), DBDictionary)
                ucs.Erase()
            End If
            tr.Commit()

        End Using

    End Sub

    ''' <summary>
    ''' Does the same get-or-create as the one-argument BatchBuildCommand, but only when
    ''' OrderFunction(ConditionSite.userData) returns true.
    ''' </summary>
    Public Function OnValue(ByVal userData As String) As ObjectId

        Dim userDataid As ObjectId
        Dim ucs As DBDictionary
        Dim db As Database
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ent As DBDictionary

        userDataid = ObjectId.Null
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            If (Not OrderFunction(ConditionSite.userData)) Then

                ' Returning inside the Using block disposes the transaction without committing it,
                ' and Nothing becomes the default ObjectId value.
                Return Nothing
            End If
            ent = CType(tr.GetObject(db.NamedObjectsDictionaryId, _
             OpenMode.ForRead), DBDictionary)

            If Not ent.Contains(userData) Then
                ucs = New DBDictionary()
                ent.UpgradeOpen()
                ent.SetAt(userData, ucs)
                tr.AddNewlyCreatedDBObject(ucs, True)

                userDataid = ent.GetAt(userData)
            Else

                ucs = CType(tr.GetObject(ent.GetAt(userData), OpenMode.ForRead), DBDictionary)
                userDataid = ent.GetAt(userData)

            End If

            tr.Commit()
        End Using

        Return userDataid

    End Function
    ''' <summary>
    ''' Reads the ResultBuffer of the Xrecord reached through userData and then pathDisposed, and
    ''' returns Nothing when either key is missing.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As String) As ResultBuffer
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim data As ResultBuffer
        Using tr = db.TransactionManager.StartTransaction

            Dim ndb = DirectCast(tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)
            If Not ndb.Contains(userData) Then

                data = Nothing

            Else
                Dim udd = DirectCast(tr.GetObject(ndb.GetAt(userData), OpenMode.ForRead), DBDictionary)
                If udd = Nothing Or Not udd.Contains(pathDisposed) Then

                    data = Nothing
                Else
                    Dim xre = DirectCast(tr.GetObject(udd.GetAt(pathDisposed), OpenMode.ForRead), Xrecord)
                    If xre = Nothing Then

                        data = Nothing
                    Else
                        Try

                            data = xre.Data

                        Catch ex As System.Exception

                            ' If reading Data throws, the caller gets an empty buffer instead of
                            ' Nothing, so a failed read can be told apart from a missing key.
                            data = New ResultBuffer
                        End Try
                    End If
                End If
            End If
            tr.Commit()
        End Using
        Return data
    End Function
    ''' <summary>
    ''' Stores syncObjectSet in a new Xrecord under userData and then pathDisposed, creating the
    ''' sub-dictionary if it does not exist yet.
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As String, ByVal syncObjectSet As ResultBuffer)

        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Using tr = db.TransactionManager.StartTransaction

            Dim ndb = DirectCast(tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)
            Dim udd As DBDictionary
            If ndb.Contains(userData) Then
                ' Opened for write directly because the Xrecord is added to it below.
                udd = DirectCast(tr.GetObject(ndb.GetAt(userData), OpenMode.ForWrite), DBDictionary)
            Else
                udd = New DBDictionary
                ndb.UpgradeOpen()
                ndb.SetAt(userData, udd)
                tr.AddNewlyCreatedDBObject(udd, True)
            End If
            Dim xre = New Xrecord
            xre.Data = syncObjectSet
            ' SetAt replaces any entry already stored under pathDisposed, so each write overwrites
            ' the previous record for that key.
            udd.SetAt(pathDisposed, xre)
            ' The Xrecord must be added to the transaction as well, or it would not be saved along
            ' with the dictionary entry.
            tr.AddNewlyCreatedDBObject(xre, True)
            tr.Commit()
        End Using
    End Sub
End Module
End Namespace
