' The constant-table accessor spellings the code calls, each handing on to DirectorySet's or DeviceSite's reader.

Partial Class DirectorySet
    Friend Shared Function NavigateReference(ByVal index As Integer) As Integer
        Return getIntItem(index)
    End Function
    Friend Shared Function GetInt32(ByVal index As Integer) As Integer
        Return getIntItem(index)
    End Function
    Friend Shared Function zu(ByVal index As Integer) As Single
        Return getSingleItem(index)
    End Function
    Friend Shared Function GetSingle(ByVal index As Integer) As Single
        Return getSingleItem(index)
    End Function
    Friend Shared Function zv(ByVal index As Integer) As Double
        Return getDoubleItem(index)
    End Function
End Class

Partial Friend Class ConditionFactory
    Friend Shared Function NavigateCondition(ByVal index As Integer) As Integer
        Return DirectorySet.getIntItem(index)
    End Function
    Friend Shared Function zv(ByVal index As Integer) As Single
        Return DirectorySet.getSingleItem(index)
    End Function
    Friend Shared Function zw(ByVal index As Integer) As Double
        Return DirectorySet.getDoubleItem(index)
    End Function
End Class

Partial Friend Class BookmarkManager
    Friend Shared Function DeleteStub(ByVal index As Integer) As Integer
        Return DirectorySet.getIntItem(index)
    End Function
    Friend Shared Function zv(ByVal index As Integer) As Single
        Return DirectorySet.getSingleItem(index)
    End Function
    Friend Shared Function zw(ByVal index As Integer) As Double
        Return DirectorySet.getDoubleItem(index)
    End Function
End Class

Partial Friend Class EditorSerializer
    Friend Shared Function DeleteStub(ByVal index As Integer) As String
        Return DeviceSite.ConnectResourceString(index)
    End Function
    Friend Shared Function GetString(ByVal index As Integer) As String
        Return DeviceSite.ConnectResourceString(index)
    End Function
End Class

Partial Class DeviceSite
    Public Shared Function NavigateReference(ByVal index As Integer) As String
        Return ConnectResourceString(index)
    End Function
    Public Shared Function GetString(ByVal index As Integer) As String
        Return ConnectResourceString(index)
    End Function
End Class

Partial Friend Class TreeNodeSerializer
    Friend Shared Function NavigateCondition(ByVal index As Integer) As String
        Return DeviceSite.ConnectResourceString(index)
    End Function
End Class
