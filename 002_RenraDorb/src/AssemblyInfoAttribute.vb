''' <summary>
''' Attribute that takes a string, but its constructor keeps nothing, so reflection cannot read the
''' value back.
''' </summary>
Public Class AssemblyInfoAttribute
    Inherits Attribute

    Public Sub New(ByVal str As String)
    End Sub

End Class
