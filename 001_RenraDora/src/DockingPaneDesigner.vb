Imports System.Security.Cryptography

Public NotInheritable Class DockingPaneDesigner
    Private RM As New RijndaelManaged
    Sub New(ByVal Pass As String)
        ' A key of 32 UTF-8 bytes (for example, 32 ASCII characters) gives the 256-bit key;
        ' shorter Pass values throw here.
        Dim KeyText As String = Pass.Substring(0, 32)
        RM.BlockSize = 128
        RM.KeySize = 256
        RM.Key = System.Text.Encoding.UTF8.GetBytes(KeyText)
        RM.Mode = CipherMode.CBC
    End Sub

End Class
