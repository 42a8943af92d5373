Partial Module SymbolInvoker

    Private lockInitialized As Long = SolutionSite.ReduceProject(79896)

    Private currentContext As SymbolContext

    Public fz As Object = SolutionSite.ReduceProject(79900) <> 0

    ''' <summary>
    ''' Releases any previous context before building a new one, so at most one context is held at a
    ''' time.
    ''' </summary>
    Public Sub Start(ByVal name As String, ByVal value As Integer, ByVal size As Long)

        If currentContext IsNot Nothing Then
            ImageManager.ReduceProject(currentContext)
        End If

        currentContext = New SymbolContext()
        SelectionEventArgs.ReduceProject(currentContext, name)
        currentContext.ve = SolutionSite.ReduceProject(79844) <> 0
        fz = SolutionSite.ReduceProject(79848) <> 0
        PackageOptions.ReduceProject(currentContext.CloneMemory(), SolutionSite.ReduceProject(79852))
        DiskHelper.ReduceProject(currentContext.CloneMemory(), value)
        TemplateDictionary.ReduceProject(currentContext.CloneMemory(), CInt(size))
        WindowProvider.ReduceProject(currentContext)

    End Sub

    ''' <summary>
    ''' Needs a context created by Start. Without one, CloneMemory throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub Update(ByVal name As String, ByVal value As Integer, ByVal size As Long, ByVal limit As Long)

        SelectionEventArgs.ReduceProject(currentContext, name)
        TemplateDictionary.ReduceProject(currentContext.CloneMemory(), CInt(size))

        ' If applying limit throws any exception, size is applied instead.
        Try
            PackageOptions.ReduceProject(currentContext.CloneMemory(), CInt(limit))
        Catch ex As Exception
            PackageOptions.ReduceProject(currentContext.CloneMemory(), CInt(size))
        End Try

        If currentContext.ve Then
            fz = SolutionSite.ReduceProject(79892) <> 0
        End If

        Builder.acm()

    End Sub

End Module
