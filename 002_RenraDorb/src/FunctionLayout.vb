Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices

''' <summary>
''' Reads and writes a 26-value xdata layout: a 1001 application name, a 1070 integer, then 24 1000
''' strings.
''' </summary>
Module FunctionLayout

#Region "XDATA"
    ''' <summary>
    ''' Grabs the layout of the xData.
    ''' </summary>
    ''' <param name="tableName"></param>
    ''' <param name="setId"></param>
    ''' <returns></returns>
    Public Function GetTableLayout(ByVal tableName As String, ByVal setId As ObjectId,
                                   Optional ByRef GetXDataIndex As List(Of Integer) = Nothing,
                                   Optional ByRef getXdataHeaders As List(Of Object) = Nothing) As List(Of Object)

        Dim returnHeaders As New List(Of Object)
        Dim returnIndex As New List(Of Integer)

        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Using transact As Transaction = database.TransactionManager.StartTransaction()
            'Open the object.
            Dim item = CType(transact.GetObject(setId, OpenMode.ForRead), Entity)
            'Get the data
            Dim set_data As ResultBuffer = item.GetXDataForApplication(tableName)
            'Enumerate these guys.
            If Not set_data Is Nothing Then
                ' Takes every second entry from index 1, skipping the 1001 name at index 0. A
                ' 26-entry buffer gives i = 1, 3, ... 23, which is 12 values.
                For i As Integer = 1 To set_data.AsArray.Count - 2 Step 2
                    returnHeaders.Add(set_data(i).Value)
                    ' A value that does not convert to a number gives an index of 0.
                    Dim number As Double
                    If Double.TryParse(CStr(set_data(i).Value), number) AndAlso number >= Integer.MinValue AndAlso number <= Integer.MaxValue Then
                        returnIndex.Add(CInt(number))
                    Else
                        returnIndex.Add(0)
                    End If
                Next
            End If
            transact.Commit()
        End Using 'transact


        'Update our results.
        GetXDataIndex = returnIndex
        ' Both outputs are replaced with new lists, not appended to. They are empty when the
        ' object has no xdata for this application.
        getXdataHeaders = returnHeaders

        'Return the results.
        Return returnHeaders

    End Function
    ''' <summary>
    ''' gets the layout from the item ID.
    ''' </summary>
    ''' <param name="setId"></param>
    Public Sub GetTableLayout(ByVal setId As ObjectId,
                              ByRef GXDataIndex As List(Of Integer),
                              ByRef getXDataHeaders As List(Of Object))
        Dim returnHeaders As New List(Of Object)
        Dim returnIndex As New List(Of Integer)
        Dim i As Integer

        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Using transact As Transaction = database.TransactionManager.StartTransaction()
            'Open the object.
            Dim item = CType(transact.GetObject(setId, OpenMode.ForRead), Entity)
            'Get the table name of choice.
            Dim set_data As ResultBuffer = item.GetXDataForApplication(DeviceSite.NavigateReference(5611))
            'Enumerate these guys.
            If Not set_data Is Nothing Then
                ' Takes every entry; a buffer without exactly 26 entries gives the blank layout
                ' below.
                For i = 0 To set_data.AsArray.Count - 1
                    returnHeaders.Add(set_data(i).Value)
                    returnIndex.Add(set_data(i).TypeCode)
                Next
            End If
            transact.Commit()
        End Using 'transact

        'Build the layout codes.
        GXDataIndex = New List(Of Integer)
        getXDataHeaders = New List(Of Object)
        ' Group codes in slot order: 1001 application name, 1070 integer, then 24 × 1000 strings,
        ' 26 in all. SetTableLayout pairs code i with value i.
        GXDataIndex.Add(1001)
        GXDataIndex.Add(1070)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)
        GXDataIndex.Add(1000)

        'Use the stored values if we have a full layout, otherwise start a blank one.
        If returnIndex.Count = 26 Then
            ' Copies the values position by position so each stays aligned with its code.
            For i = 0 To returnIndex.Count - 1
                getXDataHeaders.Add(returnHeaders(i))
            Next
        Else
            ' Blank layout: the name fills the 1001 slot, 1 fills the 1070 slot, and i = 2 to 25
            ' adds 24 empty strings, giving 26 values.
            getXDataHeaders.Add(DeviceSite.NavigateReference(5611))
            getXDataHeaders.Add(1)
            For i = 2 To 25
                getXDataHeaders.Add("")
            Next
        End If

    End Sub
    ''' <summary>
    ''' Sets a table layout.
    ''' </summary>
    ''' <param name="setId"></param>
    ''' <param name="xHeaders"></param>
    ''' <param name="xdatas"></param>
    ''' <remarks></remarks>
    Public Sub SetTableLayout(ByVal setId As ObjectId, ByVal xHeaders As List(Of Integer), ByVal xdatas As List(Of Object))
        ' Codes and values are paired by index, so xdatas needs at least as many items as
        ' xHeaders.
        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database

        'Make sure our application is registered.
        If xdatas.Count > 0 Then
            ' Slot 0 is taken as the application name. It is registered in its own committed
            ' transaction before the xdata is written.
            CreateRegApp(CStr(xdatas(0)))
        End If

        Dim i As Integer
        Using transact As Transaction = database.TransactionManager.StartTransaction()
            'Open the object.
            Dim item = CType(transact.GetObject(setId, OpenMode.ForWrite), Entity)
            Dim set_data As New ResultBuffer()
            Dim value As Object
            Try
                For i = 0 To xHeaders.Count - 1
                    ' A Nothing value becomes the empty value for its code: "" for 1000, 0.0 for
                    ' 1040, 0 otherwise.
                    value = ""
                    If xdatas(i) Is Nothing Then
                        If xHeaders(i) = 1000 Then
                            value = ""
                        ElseIf xHeaders(i) = 1040 Then
                            value = 0.0
                        Else
                            value = 0
                        End If
                    ElseIf SolutionScope.CloseToolbox(xdatas(i)) = DeviceSite.NavigateReference(1158) Or SolutionScope.CloseToolbox(xdatas(i)).Replace(DeviceSite.NavigateReference(4436), "") = "" Then
                        ' A value equal to one reserved string, or empty once another is removed,
                        ' gets the same defaults as Nothing.
                        If xHeaders(i) = 1000 Then
                            value = ""
                        ElseIf xHeaders(i) = 1040 Then
                            value = 0.0
                        Else
                            value = 0
                        End If
                    Else
                        value = xdatas(i)
                    End If

                    'Real values have to be stored as numbers.
                    If xHeaders(i) = 1040 And (TypeOf value Is Double) = False Then
                        ' A 1040 slot holding a non-Double is parsed. If parsing fails, the
                        ' original item is stored unchanged.
                        Dim number As Double
                        If Double.TryParse(AddinManager.PublishBuilder(CStr(value)), number) Then
                            value = number
                        Else
                            value = xdatas(i)
                        End If
                    End If

                    ' Entries are added in xHeaders order, which keeps the layout positions.
                    set_data.Add(New TypedValue(xHeaders(i), value))
                Next
            Catch ex As Exception
                Return
            End Try

            ' Any exception in the loop ends the Sub, so nothing is assigned or committed.
            item.XData = set_data
            transact.Commit()
        End Using 'transact

    End Sub
    ''' <summary>
    ''' Registers the application name if it does not exist yet.
    ''' </summary>
    ''' <param name="appName">The application name to register.</param>
    Public Sub CreateRegApp(ByVal appName As String)
        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Using transact As Transaction = database.TransactionManager.StartTransaction()
            ' Returning here disposes the transaction uncommitted, so nothing is registered.
            If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
                Return
            End If

            ' The table is opened for read and upgraded only when a record must be added, so a
            ' repeat call with the same name changes nothing.
            Dim appTable As RegAppTable = CType(transact.GetObject(database.RegAppTableId, OpenMode.ForRead, False), RegAppTable)
            If Not appTable.Has(appName) Then
                appTable.UpgradeOpen()
                Dim appRecord As New RegAppTableRecord()
                appRecord.Name = appName
                appTable.Add(appRecord)
                transact.AddNewlyCreatedDBObject(appRecord, True)
            End If

            transact.Commit()
        End Using 'transact
    End Sub
#End Region


End Module
