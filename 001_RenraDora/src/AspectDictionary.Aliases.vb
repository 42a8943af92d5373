' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class AspectDictionary
    Friend Function ReduceProject(ByVal text As String) As String
        Return Encrypt(text)
    End Function
End Class

Partial Public Class AspectDictionary
    Friend Function OrderBookmark(ByVal text As String) As String
        Return Decrypt(text)
    End Function
End Class
