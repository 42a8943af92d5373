' PcitureCollection's block erase, after DatabaseQueue.BatchBuildCommand() in part 004.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports autocad = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module PcitureCollection

    ''' <summary>
    ''' Erases the block definition that ReduceProject(flag) builds (named by
    ''' OutlineProvider.ReduceProject(13857)); a failing step is skipped. Always True.
    ''' </summary>
    Public Function ReduceProject() As Boolean
        Try
            Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim blockTable As BlockTable = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                For Each recordId As ObjectId In blockTable
                    Dim record As BlockTableRecord = CType(tr.GetObject(recordId, OpenMode.ForRead, True), BlockTableRecord)
                    If record.Name = OutlineProvider.ReduceProject(13857) Then
                        record.UpgradeOpen()
                        record.Erase()
                    End If
                Next
                tr.Commit()
            End Using
        Catch ex As Exception
        End Try
        Return True
    End Function

End Module
