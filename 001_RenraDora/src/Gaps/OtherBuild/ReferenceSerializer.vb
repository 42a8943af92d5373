' Members the other build's callers reach in ReferenceSerializer under names its file does not declare: each hands the call on.

Partial Module ReferenceSerializer

    ''' <summary>Block check (blockName, doCreate), declared as DetachTreeNode.</summary>
    Public Function FreeView(ByVal blockName As String, ByVal doCreate As Boolean) As Boolean
        Return DetachTreeNode(blockName, doCreate)
    End Function

End Module
