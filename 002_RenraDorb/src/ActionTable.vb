Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices

''' <summary>
''' Layer helpers. Each call opens and commits its own transaction on the active document's
''' database.
''' </summary>
Module ActionTable

#Region "Table"
    ''' <summary>
    ''' Checks to see if the provided table name exists in the current database.
    ''' If it does not exist it is created.
    ''' </summary>
    ''' <param name="tableName">The table name to check for.</param>
    ''' <returns>Returns true if it exists.</returns>
    ''' <remarks></remarks>
    Public Function TableExists(ByVal tableName As String) As Boolean
        ' Stays False when the layer has to be created, so True means the layer existed before
        ' this call.
        Dim returnValue As Boolean = False
        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Using tr As Transaction = database.TransactionManager.StartTransaction()

            ' Returning here disposes the transaction without a commit, so no layer is switched on
            ' or created.
            If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
                Return False
            End If

            'Find the layer table.
            Dim myLayerTable = DirectCast(tr.GetObject(database.LayerTableId, OpenMode.ForRead), LayerTable)

            'Check if the name exists.
            If myLayerTable.Has(tableName) Then
                'Make sure the existing record is switched on.
                Dim myLayerTableRecord = DirectCast(tr.GetObject(myLayerTable(tableName), OpenMode.ForWrite), LayerTableRecord)
                myLayerTableRecord.IsOff = False
                returnValue = True
            Else
                'Add a New record.
                Dim tmpLayerTableRecord As New LayerTableRecord With {.Name = tableName}
                ' The table was opened for read; it must be upgraded to write before Add.
                myLayerTable.UpgradeOpen()
                'Add a new record.
                myLayerTable.Add(tmpLayerTableRecord)
                ' Ties the new record to the transaction so it is written on commit and dropped
                ' otherwise.
                tr.AddNewlyCreatedDBObject(tmpLayerTableRecord, True)
            End If

            'Close the requested table.
            myLayerTable.Dispose()
            myLayerTable = Nothing

            'Close the transaction.
            tr.Commit()

        End Using ' tr
        'Now return our results.
        Return returnValue
    End Function

    ''' <summary>
    ''' Finds the tableObject ID given the name of the table. Works on current database.
    ''' </summary>
    ''' <param name="tableName">Name of the table.</param>
    ''' <returns>ID of the table layer.</returns>
    ''' <remarks></remarks>
    Public Function FindTableId(ByVal tableName As String) As ObjectId
        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Dim myLayerID As ObjectId
        Using tr As Transaction = database.TransactionManager.StartTransaction()

            'Find the layer table.
            Dim myLayerTable = DirectCast(tr.GetObject(database.LayerTableId, OpenMode.ForWrite), LayerTable)

            'Check if the name exists.
            If myLayerTable.Has(tableName) Then
                myLayerID = myLayerTable(tableName)
            End If

            'Close the transaction.
            tr.Commit()

        End Using ' tr
        ' Returns ObjectId.Null when no layer of that name exists, so callers should test IsNull.
        Return myLayerID
    End Function

    ''' <summary>
    ''' Makes the given table the current one in the current database.
    ''' </summary>
    ''' <param name="tableName">The table to make current.</param>
    ''' <remarks></remarks>
    Public Sub SetCurrentTable(ByVal tableName As String)
        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        ' The layer must already exist: the name lookup below does not create it.
        Using tr As Transaction = database.TransactionManager.StartTransaction()

            'Find the layer table.
            Dim myLayerTable = DirectCast(tr.GetObject(database.LayerTableId, OpenMode.ForRead), LayerTable)

            'Set the current table.
            database.Clayer = myLayerTable(tableName)

            'Close the transaction.
            tr.Commit()

        End Using ' tr
    End Sub
#End Region


End Module
