' DeploymentLoader's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Public Class DeploymentLoader
    Public Function NavigateReference() As Boolean
        Return NavigateCondition()
    End Function

    Public Function aae() As System.Windows.Forms.Form
        Return aaf()
    End Function
End Class
