' BitmapTable's layer members MenuItemQueue calls and no file of any part holds (BitmapTable.vb works on
' groups): each throws NotSupportedException naming itself.
Imports Teigha.DatabaseServices

Partial Public Module BitmapTable
    Friend Function CheckLayer(ByVal layerName As String) As Boolean
        Throw New NotSupportedException("BitmapTable.CheckLayer")
    End Function

    Friend Function GetLayerObjects(ByVal layerName As String) As List(Of ObjectId)
        Throw New NotSupportedException("BitmapTable.GetLayerObjects")
    End Function
End Module

Partial Public Module BitmapTable
    Friend Function SelectOnLayer(ByVal layerName As String) As List(Of ObjectId)
        Throw New NotSupportedException("BitmapTable.SelectOnLayer")
    End Function
End Module
