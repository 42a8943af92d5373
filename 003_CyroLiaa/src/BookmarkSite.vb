' Reads templates, periods and a certificate store through helper calls, and returns either a
' combined file name or a chosen set of certificates. The string function builds two names in
' turn: the delivery name, which takes both periods, then the control name, and joins them into
' one result. The certificate function opens a store, may narrow its certificates, then copies
' those that pass a check into a new collection. It always closes the store before returning.
Imports System.Security.Cryptography.X509Certificates

Friend Module BookmarkSite

    '========================================================================
    'Function ReduceProject As String
    'Builds the file names for the delivery and the control file from their
    'templates and the periods, and returns the combined name.
    '=======================================================================
    Friend Function ReduceProject(ByVal strAssbly2Control As String,
                                  ByVal strAssbly1Delivery As String,
                                  ByVal dtmPeriod2Control As Date,
                                  ByVal dtmPeriod1Delivery As Date) As String
        Try
            'Start of the file validation
            Dim strTempFileName As String

            ' strTempFileName2 first holds the delivery template, then is reused for the control
            ' name from the assignment below onward.
            Dim strTempFileName2 As String
            strTempFileName2 = strAssbly1Delivery
            strTempFileName = PcitureAttributeDatabaseLayout.ReduceProject(strTempFileName2, RegistryDesigner.ReduceProject(strTempFileName2, VectorDesigner.ReduceProject(37575)) + SolutionSite.ReduceProject(128392))
            ' The rewrite on the next line runs only when this check passes; otherwise the name
            ' stays as built so far. The control name follows the same pattern.
            If DriveDesigner.ReduceProject(strTempFileName, VectorDesigner.ReduceProject(12909)) Then
                strTempFileName = ViewSite.ReduceProject(strTempFileName, SolutionSite.ReduceProject(128396), RegistryDesigner.ReduceProject(strTempFileName, VectorDesigner.ReduceProject(12909)))
            End If
            ' Both periods go into the delivery name only; the control name built below gets no
            ' date.
            strTempFileName = AssemblyAttribute.ReduceProject(strTempFileName, VectorDesigner.ReduceProject(37582), TextFileList.ReduceProject(dtmPeriod2Control))
            strTempFileName = AddinHelper.ReduceProject(strTempFileName, VectorDesigner.ReduceProject(5796), TextFileList.ReduceProject(dtmPeriod1Delivery), VectorDesigner.ReduceProject(13890))

            strTempFileName2 = strAssbly2Control
            strTempFileName2 = PcitureAttributeDatabaseLayout.ReduceProject(strTempFileName2, RegistryDesigner.ReduceProject(strTempFileName2, VectorDesigner.ReduceProject(37575)) + SolutionSite.ReduceProject(128400))
            If DriveDesigner.ReduceProject(strTempFileName2, VectorDesigner.ReduceProject(12909)) Then
                strTempFileName2 = ViewSite.ReduceProject(strTempFileName2, SolutionSite.ReduceProject(128404), RegistryDesigner.ReduceProject(strTempFileName2, VectorDesigner.ReduceProject(12909)))
            End If

            'End of the file validation

            Return AddinHelper.ReduceProject(strTempFileName, VectorDesigner.ReduceProject(37582), strTempFileName2, VectorDesigner.ReduceProject(13890))
        Catch ex As Exception
            ' Any exception from any helper ends here, so the caller gets an empty string
            ' whichever step failed.
            Return ""
        End Try
    End Function

    'Section to read the certificates store.
    'Returns the certificates of the store that pass the check.
    Friend Function ReduceProject() As X509Certificate2Collection
        ' Unlike the function above, there is no Catch here, so failures reach the caller.
        Dim vCertCollection As X509Certificate2Collection
        Dim objStoreX509 As X509Store
        ' The store is created before the Try, so if this call throws, the Finally block does not
        ' run and there is nothing to close.
        objStoreX509 = MemorySerializerDatabaseLayout.ReduceProject(SolutionSite.ReduceProject(128408), SolutionSite.ReduceProject(128412))
        Try
        PageFactoryDatabaseLayout.ReduceProject(objStoreX509, SolutionSite.ReduceProject(128416))
        vCertCollection = ToolbarDictionaryDatabaseLayout.ReduceProject(objStoreX509)
        ' Narrowing happens only when the helper's value for the collection is greater than the
        ' configured value; the narrowed set is read again from the store rather than taken from
        ' vCertCollection.
        If ViewDesignerDatabaseLayout.ReduceProject(vCertCollection) > SolutionSite.ReduceProject(128420) Then
            vCertCollection = ToolbarSerializerDatabaseLayout.ReduceProject(ToolbarDictionaryDatabaseLayout.ReduceProject(objStoreX509), SolutionSite.ReduceProject(128424), BookmarkTable.ReduceProject(), SolutionSite.ReduceProject(128428) <> 0)
        End If
        ' The result starts as its own new collection, and certificates reach it only through the
        ' loop below.
        Dim vCertCollectionResult As X509Certificate2Collection = AssemblyOptionsDatabaseLayout.ReduceProject()
        Dim vCertificate2 As X509Certificate2
        Dim vClientCertCollectionEnumerator As X509Certificate2Enumerator
        vClientCertCollectionEnumerator = LineInfoDatabaseLayout.ReduceProject(vCertCollection)
        While SelectionEditorDatabaseLayout.ReduceProject(vClientCertCollectionEnumerator)
            vCertificate2 = DriveInfoDatabaseLayout.ReduceProject(vClientCertCollectionEnumerator)
            ' Certificates that fail this check are left out of the result.
            If BitmapServiceDatabaseLayout.ReduceProject(vCertificate2) Then
                Dim intResult As Integer = PluginTypeDatabaseLayout.ReduceProject(vCertCollectionResult, vCertificate2)
            End If
        End While
        Return vCertCollectionResult
        Finally
            If objStoreX509 IsNot Nothing Then
                objStoreX509.Close()
            End If
        End Try
    End Function

End Module
