''' <summary>
''' An exception type that carries only a message, which its constructor passes unchanged to the
''' base Exception constructor.
''' </summary>
Friend Class VectorAttribute
    Inherits Exception

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class
