Namespace CyroLia.c
Module AssemblyQueue
    ''' <summary>
    ''' 建置圖層
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As String) As Boolean
        ' Returns True only when the named layer already existed and its lock was cleared; a newly
        ' created layer yields False. When ConfigStream.OrderFunction rejects
        ' ConditionSite.userData, the result is also True although the table is untouched, so
        ' callers cannot tell that case from an existing layer.
        Dim du As HostMgd.ApplicationServices.Document, db As Teigha.DatabaseServices.Database
        Dim orderNumber As Boolean = False
        du = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = du.Database
        Dim cN As Teigha.DatabaseServices.ObjectId = Teigha.DatabaseServices.ObjectId.Null
        Using secureB As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
            ' Returning inside Using disposes the transaction without Commit, so nothing is
            ' written on this path.
            If ConfigStream.OrderFunction(ConditionSite.userData) = False Then
                Return True
            End If
            Dim layerT As Teigha.DatabaseServices.LayerTable = secureB.GetObject(db.LayerTableId, Teigha.DatabaseServices.OpenMode.ForRead)
            If layerT.Has(userData) Then
                ' Only the lock flag changes; every other setting of the existing layer stays as
                ' it was.
                Dim layerTR As Teigha.DatabaseServices.LayerTableRecord = secureB.GetObject(layerT(userData), Teigha.DatabaseServices.OpenMode.ForWrite)
                layerTR.IsLocked = False
                orderNumber = True
            Else
                ' The new record gets only its name, so its other settings keep the defaults of a
                ' fresh LayerTableRecord.
                Dim layerTR As New Teigha.DatabaseServices.LayerTableRecord
                layerTR.Name = userData
                ' The table was opened ForRead, so it must be upgraded to write before Add accepts
                ' the record.
                layerT.UpgradeOpen()
                layerT.Add(layerTR)
                ' Registering the record with the transaction lets the commit below keep it along
                ' with the table change.
                secureB.AddNewlyCreatedDBObject(layerTR, True)
            End If
            layerT.Dispose()
            layerT = Nothing
            ' Without Commit, the unlock or the new layer would be discarded when the transaction
            ' is disposed.
            secureB.Commit()
        End Using
        Return orderNumber
    End Function

    ''' <summary>
    ''' 尋找圖層
    ''' </summary>
    Public Function GetLayerId(ByVal userData As String) As Teigha.DatabaseServices.ObjectId
        ' Framework is never assigned when the name is absent, so the default ObjectId, which is
        ' Null, comes back; callers should test IsNull before using it.
        Dim du As HostMgd.ApplicationServices.Document, db As Teigha.DatabaseServices.Database
        du = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = du.Database
        Dim Framework As Teigha.DatabaseServices.ObjectId
        Using netWork As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
            Dim layerT As Teigha.DatabaseServices.LayerTable = netWork.GetObject(db.LayerTableId, Teigha.DatabaseServices.OpenMode.ForRead)
            If layerT.Has(userData) Then
                Framework = layerT(userData)
            End If
            netWork.Commit()
        End Using
        Return Framework
    End Function
    ''' <summary>
    ''' 設定目前圖層
    ''' </summary>
    Public Sub yn(ByVal userData As String)
        ' The name goes through the table indexer with no Has check, so the layer must already
        ' exist, for example after BatchBuildCommand in this module created it.
        Dim du As HostMgd.ApplicationServices.Document, db As Teigha.DatabaseServices.Database
        du = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = du.Database
        Using LevelFunction As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
            Dim layerT As Teigha.DatabaseServices.LayerTable = LevelFunction.GetObject(db.LayerTableId, Teigha.DatabaseServices.OpenMode.ForRead)
            db.Clayer = layerT(userData)
            LevelFunction.Commit()
        End Using
    End Sub

End Module
End Namespace
