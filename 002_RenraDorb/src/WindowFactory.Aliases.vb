' WindowFactory's hand-on of a list of outline ids to BitmapTable's group builder.

Partial Module WindowFactory
    ' ClientOptions hands its collected outline ids on once, where its twin reader (PageTable) calls BitmapTable's group builder.
    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId))
        BitmapTable.NavigateCondition(ids)
    End Sub
End Module
