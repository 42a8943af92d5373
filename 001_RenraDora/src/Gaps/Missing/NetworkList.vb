' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.

Partial Class NetworkList
    Friend Shared Function ReduceProject() As System.Drawing.Image
        Throw New NotSupportedException("NetworkList.ReduceProject: the picture of the registration window is in no file of this part")
    End Function
End Class
