' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.

Partial Class NetworkList
    Friend Shared Function ReduceProject() As System.Drawing.Image
        Throw New NotSupportedException("NetworkList.ReduceProject: the picture of the registration window is in no file of this part")
    End Function
End Class
