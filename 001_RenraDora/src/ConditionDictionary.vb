Imports System.Security.Cryptography.X509Certificates

Friend Module ConditionDictionary

    ''' <summary>
    ''' Runs the same shaping steps on source and then on extra, and joins the two results with the
    ''' start and end dates placed between them; any exception is passed to ConditionService,
    ''' followed by PartitionOptions, and an empty string is returned.
    ''' </summary>
    Friend Function ReduceProject(ByVal extra As String, ByVal source As String, ByVal startDate As Date, ByVal endDate As Date) As String
        Dim output As String
        Try
            Dim result As String
            Dim part As String = source
            result = ConditionSet.ReduceProject(part, DatabaseSite.ReduceProject(part, OutlineProvider.ReduceProject(37566)) + DriveQueue.ReduceProject(128384))

            ' The NetworkManager step runs only when the StoreStream check passes; otherwise
            ' result keeps its earlier value.
            If StoreStream.ReduceProject(result, OutlineProvider.ReduceProject(12900)) Then
                result = NetworkManager.ReduceProject(result, DriveQueue.ReduceProject(128388), DatabaseSite.ReduceProject(result, OutlineProvider.ReduceProject(12900)))
            End If

            ' The start date is inserted before the end date, so swapping these two lines changes
            ' the order in the output.
            result = NetworkContext.ReduceProject(result, OutlineProvider.ReduceProject(37573), DialogResolver.ReduceProject(startDate))
            result = AssemblySet.ReduceProject(result, OutlineProvider.ReduceProject(5787), DialogResolver.ReduceProject(endDate), OutlineProvider.ReduceProject(13881))

            ' The source result is already held in result, so part can be reused for extra.
            part = extra

            part = ConditionSet.ReduceProject(part, DatabaseSite.ReduceProject(part, OutlineProvider.ReduceProject(37566)) + DriveQueue.ReduceProject(128392))

            If StoreStream.ReduceProject(part, OutlineProvider.ReduceProject(12900)) Then
                part = NetworkManager.ReduceProject(part, DriveQueue.ReduceProject(128396), DatabaseSite.ReduceProject(part, OutlineProvider.ReduceProject(12900)))
            End If
            ' The final string is result, then a separator, then the shaped extra, then a closing
            ' value.
            output = AssemblySet.ReduceProject(result, OutlineProvider.ReduceProject(37573), part, OutlineProvider.ReduceProject(13881))

        Catch ex As Exception
            ConditionService.ReduceProject(ex)
            ' Callers get an empty string rather than Nothing when any step fails.
            output = ""
            PartitionOptions.ReduceProject()
        End Try
        Return output
    End Function

    ''' <summary>
    ''' There is no Catch here, so errors propagate to the caller, unlike the string function
    ''' above.
    ''' </summary>
    Friend Function ReduceProject() As X509Certificate2Collection
        Dim certificates As X509Certificate2Collection
        ' The Finally block closes this store on every exit path, including exceptions.
        Dim store As X509Store = ConfigAttribute.ReduceProject(DriveQueue.ReduceProject(128400), DriveQueue.ReduceProject(128404))
        Try

        MenuItemEditor.ReduceProject(store, DriveQueue.ReduceProject(128408))

        certificates = TemplateCollection.ReduceProject(store)

        ' When the count from DriveStack is above the threshold, the collection is rebuilt by
        ' EditorInfo from a fresh TemplateCollection read of the store.
        If DriveStack.ReduceProject(certificates) > DriveQueue.ReduceProject(128412) Then
            certificates = EditorInfo.ReduceProject(TemplateCollection.ReduceProject(store), DriveQueue.ReduceProject(128416), StoreStack.ReduceProject(), DriveQueue.ReduceProject(128420))
        End If

        ' Only certificates for which ControlStream returns True are added to this collection.
        Dim selected As X509Certificate2Collection = PcitureInfo.ReduceProject()

        Dim certificate As X509Certificate2

        Dim enumerator As X509Certificate2Enumerator = BuilderDictionary.ReduceProject(certificates)

        While PcitureOptions.ReduceProject(enumerator)

            certificate = ImageFactory.ReduceProject(enumerator)

            If ControlStream.ReduceProject(certificate) Then
                Dim index As Integer = XmlFileTable.ReduceProject(selected, certificate)
            End If

        End While

        ' The return value is fixed before Finally closes the store.
        Return selected
        Finally
            store.Close()
        End Try
    End Function
End Module
