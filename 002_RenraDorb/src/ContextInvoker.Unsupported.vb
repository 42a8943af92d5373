' ContextInvoker's members that it and PageTable call and no file of any part holds, and the INI reader and range
' finder it calls (配置文件, MainFuncs), declared nowhere: each throws NotSupportedException naming itself.

Partial Friend Class ContextInvoker
    Private Function GetAssemblyFile(ByVal name As String) As Boolean
        Throw New NotSupportedException("ContextInvoker.GetAssemblyFile")
    End Function

    Friend Function CloseContext() As Object
        Throw New NotSupportedException("ContextInvoker.CloseContext")
    End Function

    Friend Function SaveTreeNode() As Object
        Throw New NotSupportedException("ContextInvoker.SaveTreeNode")
    End Function
End Class

Friend Class 配置文件
    Friend Shared Function IniReadValue(ByVal section As String, ByVal key As String) As String
        Throw New NotSupportedException("配置文件.IniReadValue")
    End Function
End Class

Friend Class MainFuncs
    Friend Shared Function FindRange() As System.Windows.Rect
        Throw New NotSupportedException("MainFuncs.FindRange")
    End Function
End Class
