' Proxies over the part's own types declared in Directory.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class ClientDesigner
    Friend Shared Function NavigateReference(ByVal path As String) As Boolean
        Return System.IO.Directory.Exists(path)
    End Function
End Class

Partial Class OptionsStream
    Friend Shared Function NavigateReference(ByVal path As String) As System.IO.DirectoryInfo
        Return System.IO.Directory.CreateDirectory(path)
    End Function
End Class

Partial Class FormInfo
    Friend Shared Function NavigateCondition(ByVal path As String) As Boolean
        Return System.IO.Directory.Exists(path)
    End Function
End Class

Partial Class SymbolContext
    Friend Shared Function NavigateCondition(ByVal path As String) As System.IO.DirectoryInfo
        Return System.IO.Directory.CreateDirectory(path)
    End Function
End Class
