' DeploymentLoader's members under the names the files call them by. Its ConfigStream members hand on to DatabaseDictionary, as its AspectContext members hand on to ToolboxEditor.
Imports Teigha.DatabaseServices

Partial Public Class DeploymentLoader
    Public Function NavigateReference() As Boolean
        Return NavigateCondition()
    End Function

    Public Function NavigateReference(ByVal key As String, ByVal handle As String) As Long
        Return NavigateCondition(key, handle)
    End Function

    Public Function CloseToolbox(ByVal key As String, ByVal range As String) As Long
        Return SearchServer(key, range)
    End Function

    Public Function NavigateReference(ByVal text As String) As Integer
        Return DatabaseDictionary.NavigateReference(text)
    End Function

    Public Function NavigateReference(ByVal polygon As List(Of ConfigStream), ByVal point As ConfigStream) As Boolean
        Return DatabaseDictionary.NavigateReference(polygon, point)
    End Function

    Public Function NavigateReference(ByVal polygon() As ConfigStream, ByVal pointX As Double, ByVal pointY As Double) As Boolean
        Return DatabaseDictionary.NavigateReference(polygon, pointX, pointY)
    End Function

    Public Function NavigateReference(ByRef listA As List(Of ConfigStream), ByVal level As Integer) As List(Of ConfigStream)
        Return DatabaseDictionary.NavigateReference(listA, level)
    End Function

    Public Function NavigateReference(ByVal listToSort As IEnumerable(Of OutlineSettings)) As Double
        Return DatabaseDictionary.NavigateReference(New List(Of OutlineSettings)(listToSort))
    End Function

    Public Function NavigateReference(ByRef listA As List(Of OutlineSettings), ByVal sortMode As Integer) As List(Of OutlineSettings)
        Return DatabaseDictionary.NavigateReference(listA, sortMode)
    End Function

    Public Function CloseToolbox(ByVal items As List(Of ConfigStream), ByVal item As ConfigStream) As Integer
        Return DatabaseDictionary.NavigateReference(item, items)
    End Function

    Public Sub NavigateReference(ByRef listB() As Double, ByRef listA() As ConfigStream, ByVal intervalAction As Long, ByVal stepAction As Long)
        DatabaseDictionary.NavigateReference(listB, listA, intervalAction, stepAction)
    End Sub

    Public Function aah(ByVal text As String) As Double
        Return DatabaseDictionary.aay(text)
    End Function

    Public Function NavigateReference(ByVal refItem As ConfigStream, ByVal points As List(Of ConfigStream)) As Integer
        Return DatabaseDictionary.NavigateReference(refItem, points)
    End Function

    Public Function aag(ByVal points As List(Of ConfigStream)) As Double
        Return DatabaseDictionary.aaw(points)
    End Function

    Public Function aae() As System.Windows.Forms.Form
        Return aaf()
    End Function
End Class
