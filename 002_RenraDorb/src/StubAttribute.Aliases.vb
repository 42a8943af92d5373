' StubAttribute's members under the names the licence code calls them by.

Partial Public NotInheritable Class StubAttribute
    Public Function NavigateReference(ByVal plainText As String) As String
        Return Encrypt(plainText)
    End Function

    Public Function CloseToolbox(ByVal cipherText As String) As String
        Return Dencrypt(cipherText)
    End Function
End Class
