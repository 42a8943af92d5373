' Keeps string-keyed sub-dictionaries in the active drawing's named objects dictionary, and
' Xrecords holding ResultBuffer data inside them under a second key. Each method starts its own
' transaction on the active document's database and opens the named objects dictionary. It then
' finds the sub-dictionary for the key, creating it where the method allows, and commits. Writers
' create a missing sub-dictionary before storing an Xrecord, while the reader returns Nothing when
' either key is absent. Every open mode comes from DriveQueue.ReduceProject rather than a literal.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Module LineOptions
    ''' <summary>
    ''' Returns the sub-dictionary stored under key o, creating and registering an empty one when
    ''' the key is absent.
    ''' </summary>
    Public Function ReduceProject(ByVal o As String) As DBDictionary
        Dim rd As DBDictionary
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim h As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim b As ObjectId = ObjectId.Null
        Dim tr As Transaction = h.TransactionManager.StartTransaction()
        Using (tr)
            Dim hdDict As DBDictionary = CType(tr.GetObject(h.NamedObjectsDictionaryId, CType(DriveQueue.ReduceProject(94832), OpenMode)), DBDictionary)

            If Not hdDict.Contains(o) Then
                rd = New DBDictionary()
                ' Switches the named objects dictionary to write before SetAt adds the new entry.
                hdDict.UpgradeOpen()
                hdDict.SetAt(o, rd)
                ' Registers the new dictionary with the transaction so that it is saved on Commit;
                ' the flag is true whenever the DriveQueue value is nonzero.
                tr.AddNewlyCreatedDBObject(rd, DriveQueue.ReduceProject(94836) <> 0)
                b = hdDict.GetAt(o)
            Else
                rd = CType(tr.GetObject(hdDict.GetAt(o), CType(DriveQueue.ReduceProject(94840), OpenMode)), DBDictionary)
                b = hdDict.GetAt(o)
            End If

            ' Commit runs before the return, so a sub-dictionary created here persists.
            tr.Commit()
            Return rd
        End Using
    End Function
    ''' <summary>
    ''' Does nothing for an unknown key; otherwise it passes the opened sub-dictionary to
    ''' SelectionOptions.ReduceProject inside this same transaction, before the commit.
    ''' </summary>
    Public Sub acs(ByVal o As String)
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim h As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

        Dim b As ObjectId = ObjectId.Null

        Dim tr As Transaction = h.TransactionManager.StartTransaction()
        Using (tr)
            Dim rd As DBDictionary = CType(tr.GetObject(h.NamedObjectsDictionaryId, CType(DriveQueue.ReduceProject(94844), OpenMode)), DBDictionary)

            If Not rd.Contains(o) Then
            Else
                Dim hdDict As DBDictionary = CType(tr.GetObject(rd.GetAt(o), CType(DriveQueue.ReduceProject(94848), OpenMode)), DBDictionary)

                SelectionOptions.ReduceProject(hdDict)
            End If
            tr.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Yields the ObjectId of the sub-dictionary under key o, creating the sub-dictionary first if
    ''' needed.
    ''' </summary>
    Public Function act(ByVal o As String) As ObjectId
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim h As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

        Dim b As ObjectId = ObjectId.Null

        Dim tr As Transaction = h.TransactionManager.StartTransaction()
        Using (tr)
            ' Returning here leaves the Using without Commit, so the transaction is aborted and
            ' the caller gets an empty ObjectId.
            If (Not (DiskCollection.EnableBookmark(TextFileSet.lockInitialized))) Then
                Return New ObjectId()
            End If

            Dim rd As DBDictionary = CType(tr.GetObject(h.NamedObjectsDictionaryId, CType(DriveQueue.ReduceProject(94852), OpenMode)), DBDictionary)
            If Not rd.Contains(o) Then
                Dim dbToAdd As DBDictionary = New DBDictionary()
                rd.UpgradeOpen()
                rd.SetAt(o, dbToAdd)
                tr.AddNewlyCreatedDBObject(dbToAdd, DriveQueue.ReduceProject(94856) <> 0)
                b = rd.GetAt(o)
            Else
                Dim hdDict As DBDictionary = CType(tr.GetObject(rd.GetAt(o), CType(DriveQueue.ReduceProject(94860), OpenMode)), DBDictionary)
                b = rd.GetAt(o)
            End If
            tr.Commit()
        End Using
        Return b
    End Function
    ''' <summary>
    ''' Reads the ResultBuffer stored under key x in sub-dictionary o, and returns Nothing when
    ''' either key is missing.
    ''' </summary>
    Public Function ReduceProject(ByVal o As String, ByVal x As String) As ResultBuffer
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim h As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim res As ResultBuffer
        Dim rd As DBDictionary

        Dim tr As Transaction = h.TransactionManager.StartTransaction()
        Using (tr)

            rd = CType(tr.GetObject(h.NamedObjectsDictionaryId, CType(DriveQueue.ReduceProject(94864), OpenMode)), DBDictionary)
            If Not rd.Contains(o) Then
                res = Nothing
            Else
                Dim hd As DBDictionary = CType(tr.GetObject(rd.GetAt(o), CType(DriveQueue.ReduceProject(94868), OpenMode)), DBDictionary)
                ' The If turns hd.Contains(x) into 1 or 0, which is then compared with the
                ' DriveQueue value; for example, a present key gives 1 and selects this branch
                ' only when that value is also 1.
                If hd = Nothing Or If(hd.Contains(x), 1, 0) = DriveQueue.ReduceProject(94872) Then
                    res = Nothing
                Else
                    Dim xRec As Xrecord = CType(tr.GetObject(hd.GetAt(x), CType(DriveQueue.ReduceProject(94876), OpenMode)), Xrecord)

                    If xRec = Nothing Then
                        res = Nothing
                    Else
                        Try
                            res = xRec.Data
                        Catch ex As Exception
                            res = New ResultBuffer()
                        End Try
                    End If
                End If
            End If

            tr.Commit()
        End Using
        Return res
    End Function

    ''' <summary>
    ''' Stores y in a fresh Xrecord under key x, creating sub-dictionary o first when it does not
    ''' exist.
    ''' </summary>
    Public Sub ReduceProject(ByVal o As String, ByVal x As String, ByVal y As ResultBuffer)
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim h As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database


        Dim tr As Transaction = h.TransactionManager.StartTransaction()
        Using (tr)
            Dim rd As DBDictionary = CType(tr.GetObject(h.NamedObjectsDictionaryId, CType(DriveQueue.ReduceProject(94880), OpenMode)), DBDictionary)
            Dim htd As DBDictionary
            If rd.Contains(o) Then
                htd = CType(tr.GetObject(rd.GetAt(o), CType(DriveQueue.ReduceProject(94884), OpenMode)), DBDictionary)
            Else
                htd = New DBDictionary()
                rd.UpgradeOpen()
                rd.SetAt(o, htd)
                tr.AddNewlyCreatedDBObject(htd, DriveQueue.ReduceProject(94888) <> 0)
            End If

            Dim endXRec As Xrecord = New Xrecord()
            endXRec.Data = y

            ' SetAt with a key that already exists points that key at the new Xrecord, so the
            ' latest write wins.
            htd.SetAt(x, endXRec)
            ' The new Xrecord must be added to the transaction, like the dictionary above, to be
            ' saved on Commit.
            tr.AddNewlyCreatedDBObject(endXRec, DriveQueue.ReduceProject(94892) <> 0)
            tr.Commit()
        End Using

    End Sub
End Module
