' The global module's helper objects under the names the files call them by (in declaration order: ee its DeploymentLoader, ef its AssemblyTable, eg its ControlService, ej its ComponentCollection).

Partial Module AssemblySet
    Public ReadOnly Property ee As DeploymentLoader
        Get
            Return deployLoader
        End Get
    End Property
    Public ReadOnly Property ef As AssemblyTable
        Get
            Return mLeHandle
        End Get
    End Property
    Public ReadOnly Property eg As ControlService
        Get
            Return mLeSym
        End Get
    End Property
    Public ReadOnly Property ej As ComponentCollection
        Get
            Return extMng
        End Get
    End Property
    ''' <summary>The global module's HideTreeNode (the decimal-mark swap before a number parse) under the name the ConfigStream-era files call it by.</summary>
    Public Function PublishBuilder(ByVal text As String) As String
        Return HideTreeNode(text)
    End Function

    Public Function EnableControl(ByVal text As String) As String
        Return HideTreeNode(text)
    End Function
End Module

Partial Module AssemblySet
    ' ClientHelper's spelling of the settings save (004's frmCleanParametr ends with it).
    Public Sub Refresh()
        DatabaseStack.SaveSettings()
    End Sub
End Module
