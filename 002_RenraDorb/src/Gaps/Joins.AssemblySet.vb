' The global module's helper objects under the names the files call them by (ee is its DeploymentLoader, ej its ComponentCollection).

Partial Module AssemblySet
    Public ReadOnly Property ee As DeploymentLoader
        Get
            Return deployLoader
        End Get
    End Property
    Public ReadOnly Property ej As ComponentCollection
        Get
            Return extMng
        End Get
    End Property
End Module
