' Defines an exception type that carries only a caller-supplied message.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Class FormCollection
    Inherits Exception


    ''' <summary>
    ''' Hands the message unchanged to the base Exception constructor.
    ''' </summary>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
