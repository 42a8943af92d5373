Namespace CyroLia.c
Module StoreScope
    ''' <summary>
    ''' Builds the text as: the extracted field of the second argument, both dates as short dates,
    ''' then the extracted field of the first argument. Any exception yields the fixed fallback text
    ''' instead.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As String,
                                           ByVal pathDisposed As String,
                                           ByVal syncObjectSet As System.DateTime,
                                           ByVal pathCache As System.DateTime) As String
        Try
            Dim mainString As String
            mainString = pathDisposed
            ' Keeps the text from three characters past where the marker starts, so anything
            ' before the marker is dropped.
            mainString = mainString.Substring(mainString.IndexOf(SolutionStream.BatchBuildCommand(37679)) + 3)
            ' Cuts at the first separator so only one field value remains.
            If mainString.Contains(SolutionStream.BatchBuildCommand(8275)) Then mainString = mainString.Substring(0, mainString.IndexOf(SolutionStream.BatchBuildCommand(8275)))
            mainString = mainString & SolutionStream.BatchBuildCommand(37686) & syncObjectSet.ToShortDateString
            mainString = mainString & SolutionStream.BatchBuildCommand(1135) & pathCache.ToShortDateString & SolutionStream.BatchBuildCommand(9256)
            Dim XX As String = userData
            XX = XX.Substring(XX.IndexOf(SolutionStream.BatchBuildCommand(37679)) + 3)
            If XX.Contains(SolutionStream.BatchBuildCommand(8275)) Then XX = XX.Substring(0, XX.IndexOf(SolutionStream.BatchBuildCommand(8275)))

            Return mainString & SolutionStream.BatchBuildCommand(37686) & XX & SolutionStream.BatchBuildCommand(9256)
        Catch
            Return SolutionStream.BatchBuildCommand(7011)
        End Try
    End Function
    ''' <summary>
    ''' Lists the current user's personal store certificates that are time-valid and have a private
    ''' key.
    ''' </summary>
    Friend Function BatchBuildCommand() As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        Dim A1 As New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreName.My, System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        A1.Open(System.Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)
        Dim col As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        col = A1.Certificates
        If col.Count > 0 Then
            ' With validOnly True, certificates that fail chain validation are also dropped.
            col = A1.Certificates.Find(System.Security.Cryptography.X509Certificates.X509FindType.FindByTimeValid, Date.Now, True)
        End If

        Dim colReturn As New System.Security.Cryptography.X509Certificates.X509Certificate2Collection

        For Each x As System.Security.Cryptography.X509Certificates.X509Certificate2 In col
            If x.HasPrivateKey Then
                colReturn.Add(x)
            End If
        Next
        A1.Close()

        Return colReturn
    End Function
End Module
End Namespace
