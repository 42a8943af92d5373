' The global module's helper objects under the names the files call them by (ee is its DeploymentLoader, eh its NodeProvider).

Partial Module AssemblySet
    Public ReadOnly Property ee As DeploymentLoader
        Get
            Return deployLoader
        End Get
    End Property
    Public ReadOnly Property eh As NodeProvider
        Get
            Return mLeMng
        End Get
    End Property
End Module
