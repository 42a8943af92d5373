' Proxies over the part's own types declared in CodeAnalyzer.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class DiskScope
    Friend Shared Function NavigateCondition(Of A, T1, T2)(ByVal compare As ToolboxType(Of A, T1, T2), ByVal first As A, ByVal second As T1) As T2
        Return compare.Invoke(first, second)
    End Function
End Class
