Public Class AssemblyInfoAttribute
    Inherits Attribute

    Public Sub New(ByVal str As String)
    End Sub
End Class
