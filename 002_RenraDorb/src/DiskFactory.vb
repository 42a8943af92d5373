' DiskFactory's members under the names the files call them by (the progress window's start, step, close and its cancel flag).

Partial Module DiskFactory
    Public ReadOnly Property ez As Object
        Get
            Return componentFlag
        End Get
    End Property

    Public Sub NavigateReference(ByVal a As String, ByVal o As Integer, ByVal s As Long)
        InitComponent(a, o, s)
    End Sub

    Public Sub NavigateReference(ByVal a As String, ByVal o As Integer, ByVal s As Long, ByVal x As Long)
        UpdateComponent(a, o, s, x)
    End Sub

    Public Sub NavigateReference()
        AssemblyProvider.NavigateReference(activeComponent)
    End Sub
End Module
