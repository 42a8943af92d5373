' Types that the files of another build (and the forms nothing opens) use and no file declares.

''' <summary>Settings handed to DeploymentLoader.FreeView.</summary>
Public Class DatabaseHelper
End Class

''' <summary>The other build's summary pane.</summary>
Public Class DockingPaneList
    Inherits System.Windows.Forms.Form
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
