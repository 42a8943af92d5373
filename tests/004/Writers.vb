' frmSaveXml's writer path: the XML and ZIP steps read every element, attribute and entry name from the string table (absent), so only its signature step runs here.
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports DaldaTor
Imports Xunit

Namespace Part004
    Public Class SaveXmlSignature
        ' A throw-away self-signed certificate with its key (RSA 1024, CN=test, empty password), made for this test alone.
        Private Const TestPfx As String = "MIIF+QIBAzCCBb8GCSqGSIb3DQEHAaCCBbAEggWsMIIFqDCCAqcGCSqGSIb3DQEHBqCCApgwggKUAgEAMIICjQYJKoZIhvcNAQcBMBwGCiqGSIb3DQEMAQMwDgQI4AxX0eGtrgICAggAgIICYApA91c2DZ+QqFDeEvZZJCWZLeE0cuXsz140h6Y4Q9DRFM8T6g4L+5K3dnS+lvrtE6Ge+cbePcCgx9BNgqW8dXFg0jpBKE5mvNwzxyEiuM1DMtD+D8R72JagqpBGPc5/OUW4EJyXsvjRbZenKCH0+1dXTJ1cryVvoDwGLIihU9J+OKgkG9WIsKNR/ECvMpEDI/NWZfr7VN8kvKCVnyGZKbM7izACv0YGma2GWnYKHW7p5tVWe+tpmAbxKlSiZcjyt0HG0tRnRsg5SS7zd74e+pk1lnEINzfJ8SzE+WX74/2PrGFM+klSegoNKpg9+WRxeEUC6tZ7xcab9mT0HiQZRoqIS8t2wFI/ByC6fbMbEzq/B+52/t29RryMplt3ETQhV1xQF8XilS3PFHnQxVlo+ZZVbmV/KXmojLC94kmFYZhWqqiNwGII9EPWdBs2269XFEXZ4yq9LhLGVPjEmzx74Yy4kxgws+ckYzbh1e3ybJS0ecmj7upZBBkkwcaD1EmL/R/7j7+u6VGvPEiamBI9hiSVP3quHxI237RNQ7dVa5nkl2lGy/apJ99B8HdO19BCAQPHejmQSCd8ga5ZBy9djDPPqjaiCVt4AnnG8xtpgSX/eyN2kWiguOj9U3qSIuCiDvqfQ8tbmm/PWQpSelXssen0IQTiUir/uWW0J5DxmgfJvLqHFAxCs8OR5ukx6+N+t1JGnvML5JbUP/kLamxkIxwhc2ZjddskqT/JDo9+RWpd6khpJQPDV4B87GZ+kQpPGXXyHTnunaGCciKWzuCXGzWPXArJki1qkzZ0UY1jcGJwMIIC+QYJKoZIhvcNAQcBoIIC6gSCAuYwggLiMIIC3gYLKoZIhvcNAQwKAQKgggKmMIICojAcBgoqhkiG9w0BDAEDMA4ECKYGMK6LFGWrAgIIAASCAoDsHwWLBTXHWz+y4GSXKDcvFpbtQMkVGr5TqEMyR8BbmunpRe85SBFVAijIN9e++dK4UQWNNgrPDvffvKmmOFYaAGKne1MVFQQt7y6QdiaJfSlOuRLCgPBr9nXt7B5lcpiyCb6ue/9irOBJ0pE0AtKJVYGABBF8HpljXDWndCIXzqMmLj6WMkx+M8wKOIEqk6IYe1SC+4r0KpqtHw1EtB/lc0l2futzJ//NsWNa6Q4ZZnee3SeLHdgE2dW1dahcZes5QLE4JQhVXGTtqLc14jU3ktoswcBNo9feIUmqck/R6y+Ybz/4CQJkKYvFQXVCObW9BYZz8VNT8Vhb1DM8ncj+ZC5IeQOJvmUqBOY7Kfhqgr68PbZ2ii6rsN4/XD7raCaPmph1lWl6XuZ974huCCAbo90ugFsbkdX8wEgV3yRL3M3/v3xyO7NBVNku7B/XrYMD6VzjWyMvk69Gfb8PsMUw3Go93Qo2RdfXnYdSF0SvPaxcavx91YYeGbT4aFGEbxppUYgIsJ9XtckDrSe3p4LMlAynrZUPyRWkgfnYSputtoyPWh3L2nalpZQlbbu936HkJcDbV5GdXIk+bAPnZKtVh6juVlaJWDLonxWyxLFHxVHkDGzyswVG+dp4h7imapGk2k1YC8EEQeJM7fsP9nsX82sJWVe3dv7iWZ5bPNolUgn8kaizSlQ2Xqo8kVTAySnNE62zNZ8vHa/+cAWVYy7jEa8usQuh25zP7ARTJGt5eFwAKTJ3W+xJBQs5nHn1vivCiTQgZZYg4g/lMVxIaizeoqNd+AOXdYSJC4aYjkqVVznlUjjMi67Vvr5ZZSajiD4o/NckYguBYWs1CfDFKPVKMSUwIwYJKoZIhvcNAQkVMRYEFAWaSGwMQ3SRAPtn0DPft3gV192sMDEwITAJBgUrDgMCGgUABBQpwnaT1Mr8ji7h5LQFmDnoMag/sAQIgf13nD2BD7gCAggA"
        Private Shared ReadOnly Pkcs As Assembly = Assembly.Load("System.Security, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")

        ''' <summary>The signature beside each entry is detached: it checks against the stored bytes and no others.</summary>
        <Fact>
        Public Sub SignatureIsDetachedAndChecksOnlyAgainstTheStoredBytes()
            Dim cert As New X509Certificate2(Convert.FromBase64String(TestPfx), "", X509KeyStorageFlags.Exportable)
            Dim data = System.Text.Encoding.UTF8.GetBytes("<root/>")
            Dim signature As Byte()
            Using form As New frmSaveXml
                signature = CType(GetType(frmSaveXml).GetMethod("SignData", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, New Object() {data, cert}), Byte())
            End Using

            Dim check = Sub(content As Byte())
                            Dim cms As Object = Activator.CreateInstance(Pkcs.GetType("System.Security.Cryptography.Pkcs.SignedCms", True), Activator.CreateInstance(Pkcs.GetType("System.Security.Cryptography.Pkcs.ContentInfo", True), content), True)
                            cms.Decode(signature)
                            cms.CheckSignature(True)
                        End Sub
            check(data)
            Assert.ThrowsAny(Of CryptographicException)(Sub() check(System.Text.Encoding.UTF8.GetBytes("<root />")))
        End Sub
    End Class
End Namespace
