Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices

Module MenuItemConverter
''' <summary>
''' Returns True only when the layer already existed and was passed to LineStyleInvoker; returns
''' False when no ordering area is chosen or when the layer had to be created.
''' </summary>
Public Function NavigateCondition(ByVal selectedLayer As String) As Boolean
        Dim flag As Boolean = False

        Dim acDoc As Document
        acDoc = Application.DocumentManager.MdiActiveDocument

        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database

        ' Start a transaction
        Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
            ' Open the Layer table for read
            Dim acLyrTbl As LayerTable
            ' Returning here leaves the transaction uncommitted, so disposing it makes no change
            ' to the drawing.
            If Not ThemeConverter.isOrderingArea Then
                'if ordering area has yet to be selected
                Return False
            Else
                acLyrTbl = acTrans.GetObject(acCurDb.LayerTableId, OpenMode.ForRead)

                If acLyrTbl.Has(selectedLayer) = True Then         ' If the layer exists...

                    Dim acLyrTblRec As LayerTableRecord

                    ' Open the layer table record
                    acLyrTblRec = acTrans.GetObject(acLyrTbl(selectedLayer), OpenMode.ForRead)
                    LineStyleInvoker(acLyrTblRec)
                    flag = True
                Else
                    Dim acLyrTblRec As LayerTableRecord = New LayerTableRecord
                    acLyrTblRec.Name = selectedLayer
                    StreamHeader(acLyrTbl)
                    ' The record must be added to the table before it is registered with the
                    ' transaction, and passing True to the transaction makes it own the new
                    ' record.
                    Dim LayerId As ObjectId = acLyrTbl.Add(acLyrTblRec)
                    acTrans.AddNewlyCreatedDBObject(acLyrTblRec, True)
                End If

                acLyrTbl.Dispose()
                ' Without this commit, disposal would discard the new layer.
                acTrans.Commit()
            End If

            ' Dispose of the transaction
        End Using
        Return flag
    End Function
    Public Function GetObject(ByVal selectedLayer As String) As ObjectId
        ' Get the current document and database, and start a transaction
        Dim acDoc As Document
        acDoc = Application.DocumentManager.MdiActiveDocument

        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database
        ' Stays ObjectId.Null when the layer is missing, so callers must check IsNull.
        Dim layerId As ObjectId

        Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
            ' Open the Layer table for read
            Dim acLyrTbl As LayerTable
            acLyrTbl = acTrans.GetObject(acCurDb.LayerTableId, OpenMode.ForRead)

            If acLyrTbl.Has(selectedLayer) = True Then         ' If the layer exists...
                layerId = acLyrTbl(selectedLayer)
            End If

            ' Dispose of the transaction
            acTrans.Commit()
        End Using

        Return layerId
    End Function
    Public Sub SetNotOpen(selectedLayer As String)
        ' Get the current document and database, and start a transaction
        Dim acDoc As Document
        acDoc = Application.DocumentManager.MdiActiveDocument

        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database

        Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
            ' Open the Layer table for read
            Dim acLyrTbl As LayerTable
            acLyrTbl = acTrans.GetObject(acCurDb.LayerTableId, OpenMode.ForRead)

            ' No Has check guards this lookup, so the layer name must already exist.
            ScannerRegisterSettings(acCurDb, acLyrTbl(selectedLayer))
            ' Dispose of the transaction
            acTrans.Commit()
        End Using
    End Sub
End Module
