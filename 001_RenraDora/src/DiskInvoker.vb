' Builds a combined string from two serial strings and an activation and expiry date, and
' separately gathers a filtered set of certificates from a certificate store. The string builder
' runs the same transform on each serial, then joins the results with the formatted dates through
' helper calls. The certificate method opens a store, narrows its certificates only when there are
' more than a threshold count, and then keeps each certificate that passes a per-item check.
Imports System.Security.Cryptography.X509Certificates

Friend Module DiskInvoker

    ''' <summary>
    ''' Any exception raised by a helper call is caught, and the function then returns an empty
    ''' string instead of a partial result.
    ''' </summary>
    Friend Function FreeView(ByVal eSer As String, ByVal cSer As String, ByVal act As DateTime, ByVal exp As DateTime) As String

        Dim Signers As String

        Try

            Dim Signed As String
            Dim Serial = cSer
            Signed = EditorInvoker.FreeView(Serial, LineOptions.FreeView(Serial, NodeEventArgs.FreeView(37646)) + PackageScope.FreeView(128408))

            ' The replacement step runs only when the check on the intermediate string succeeds;
            ' otherwise the string is kept unchanged.
            If GroupHelper.FreeView(Signed, NodeEventArgs.FreeView(12980)) Then
                Signed = CommandDictionary.FreeView(Signed, PackageScope.FreeView(128412), LineOptions.FreeView(Signed, NodeEventArgs.FreeView(12980)))
            End If

            ' The formatted act and exp dates are folded into the cSer result before eSer is
            ' processed.
            Signed = MenuItemSettings.FreeView(Signed, NodeEventArgs.FreeView(37653), ComponentToken.FreeView(act))
            Signed = PartitionToken.FreeView(Signed, NodeEventArgs.FreeView(5867), ComponentToken.FreeView(exp), NodeEventArgs.FreeView(13961))

            ' eSer goes through the same steps as cSer, but with different PackageScope keys.
            Serial = eSer
            Serial = EditorInvoker.FreeView(Serial, LineOptions.FreeView(Serial, NodeEventArgs.FreeView(37646)) + PackageScope.FreeView(128416))

            If GroupHelper.FreeView(Serial, NodeEventArgs.FreeView(12980)) Then
                Serial = CommandDictionary.FreeView(Serial, PackageScope.FreeView(128420), LineOptions.FreeView(Serial, NodeEventArgs.FreeView(12980)))
            End If

            ' The final result joins the cSer-and-dates string with the transformed eSer.
            Signers = PartitionToken.FreeView(Signed, NodeEventArgs.FreeView(37653), Serial, NodeEventArgs.FreeView(13961))

        Catch
            Signers = ""
        End Try

        Return Signers

    End Function

    Friend Function FreeView() As X509Certificate2Collection

        Dim Store = ControlTable.FreeView(CType(PackageScope.FreeView(128424), StoreName), CType(PackageScope.FreeView(128428), StoreLocation))
        ' The store is opened before its certificates are read.
        Bookmark.FreeView(Store, CType(PackageScope.FreeView(128432), OpenFlags))
        Dim Certs = ToolbarLoader.FreeView(Store)

        ' When the count is at or below the threshold, all certificates skip the Find-style
        ' narrowing and go straight to the per-item check.
        If DomainList.FreeView(Certs) > PackageScope.FreeView(128436) Then

            Certs = StubStack.FreeView(ToolbarLoader.FreeView(Store), CType(PackageScope.FreeView(128440), X509FindType),
            CommandService.FreeView(), CBool(PackageScope.FreeView(128444)))

        End If

        Dim SringCerts = MemorySite.FreeView()
        Dim Cert As X509Certificate2
        Dim CertEnum = AddinAttribute.FreeView(Certs)
        ' Every remaining certificate is tested, and only those for which ServerAttribute.FreeView
        ' returns True are added to the collection that is returned.
        While PluginList.FreeView(CertEnum)
            Cert = DriveEventArgs.FreeView(CertEnum)
            If ServerAttribute.FreeView(Cert) Then FunctionResolver.FreeView(SringCerts, Cert)
        End While

        Return SringCerts

    End Function

End Module
