' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module PcitureCollection

    Public Function ReduceProject() As Boolean
        Throw New NotSupportedException("PcitureCollection.ReduceProject(): its body is in no file of this part")
    End Function

End Module
