Imports System.IO
Imports System.Reflection

Class AddinInvoker
    Private Shared ReadOnly embeddedAssembly As Assembly

    Shared Sub New()

        ' Hook the resolve events to hand out the embedded assembly
        ' and its resources when they are required

        AddHandler AppDomain.CurrentDomain.ResourceResolve, _
          AddressOf MyCurrentDoMain_ResourceResolve
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, _
          AddressOf MyCurrentDoMain_AssemblyResolve

        ' MyAssembly gets the assembly that this class belongs to

        Dim MyAssembly As Assembly = Assembly.GetExecutingAssembly()

        ' assemblyName gets the name of the embedded assembly
        Dim assemblyName As String = GetResourceName(MyAssembly)
        'load the embeded assembly into memory
        embeddedAssembly = Assembly.Load(assemblyName)

    End Sub

    Friend Shared Sub Test()
    End Sub

    ' this routine looks in the embedded resources
    ' for the packed assembly and loads that into memory

    Private Shared Function MyCurrentDoMain_AssemblyResolve(ByVal sender As Object, _
                                                            ByVal args As ResolveEventArgs) As Assembly

        ' Looking for my embeded assemblies when required
        Dim MyAssembly As Assembly = Assembly.GetExecutingAssembly()
        Dim assemblyName As String = GetResourceName(MyAssembly)

        If (args.Name.Equals(assemblyName)) Then
            Dim inputstream As System.IO.Stream = _
                   MyAssembly.GetManifestResourceStream(assemblyName)
            Dim rawBytes(CInt(inputstream.Length - 1L)) As Byte
            inputstream.Read(rawBytes, 0, CInt(inputstream.Length))
            Return Assembly.Load(rawBytes)
        End If

        Return Nothing

    End Function

    ' Builds the name under which the embedded assembly is stored:
    ' the assembly name without the version info, followed by "&"

    Private Shared Function GetResourceName(ByVal resourceAssembly As Assembly) As String

        Dim assemblyName As String = resourceAssembly.FullName
        Dim commaIndex As Integer
        commaIndex = assemblyName.IndexOf(","c)
        If (commaIndex >= 0) Then
            assemblyName = assemblyName.Substring(0, commaIndex)
        End If
        Return assemblyName & "&"

    End Function

    ' hands out the embedded assembly when one of its resources is requested

    Private Shared Function MyCurrentDoMain_ResourceResolve(ByVal sender As Object, _
                                                            ByVal args As ResolveEventArgs) As Assembly

        If embeddedAssembly IsNot Nothing Then
            For Each resourceName As String In embeddedAssembly.GetManifestResourceNames()
                If String.Equals(resourceName, args.Name) Then
                    Return embeddedAssembly
                End If
            Next
            Return Nothing
        End If
        Return embeddedAssembly

    End Function

End Class
