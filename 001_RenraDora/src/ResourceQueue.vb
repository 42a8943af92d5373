' The helper objects ContextDictionary.fe, .ff and .fh: like Directory, ConfigQueue and BookmarkContext (NodeManager.vb), each member hands the call on to the module that holds it.
Imports System.Collections.Generic

''' <summary>ContextDictionary.fe: the licence check (ClientFactory), the registration window, the outline and text helpers of FormInvoker.</summary>

Public Class ResourceQueue

    Public Function ReduceProject(ByVal text As String) As String
        Throw New NotSupportedException("ResourceQueue.ReduceProject(text): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal text As String, ByVal index As Integer) As String
        Throw New NotSupportedException("ResourceQueue.ReduceProject(text, index): its body is in no file of this part")
    End Function

End Class
