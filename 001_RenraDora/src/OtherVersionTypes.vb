' Types that the files of another build (and the forms nothing opens) use and no file declares.

''' <summary>The other build's summary pane: this build's report window (RegistryType) under the other build's member names.</summary>
Public Class DockingPaneList
    Inherits RegistryType
    Public Function ResolveComponent() As System.Windows.Forms.TextBox
        Return UncheckView()
    End Function
    Public Function FreeView() As System.Windows.Forms.Label
        Return ReduceProject()
    End Function
End Class

''' <summary>The other build's confirmation window.</summary>
Public Class ConnectionType
    Inherits System.Windows.Forms.Form
End Class

''' <summary>Licence window of another program's forms (Network).</summary>
Public Class mainLic
    Inherits System.Windows.Forms.Form
End Class

''' <summary>Registration window of another program's forms (SolutionOptions).</summary>
Public Class RegisterForm
    Inherits System.Windows.Forms.Form
End Class

''' <summary>Drawing-open window of another program's forms (TemplateDictionary).</summary>
Public Class OpenDrawingForm
    Inherits System.Windows.Forms.Form
End Class
